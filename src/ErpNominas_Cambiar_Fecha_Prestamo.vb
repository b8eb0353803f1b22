Imports System.Data.SqlClient

'=============================================================================================
'//  Cambia la fecha de un descuento programado (Nom_Deducciones) de un prestamo, Infonavit  ====
'//  o Fonacot. Quien la abre llena los datos actuales (TxtPrestamo = movimiento,           ====
'//  TxtCodEmpleado, TxtNombreEmpleado, TxtDescuento, DpFecha) y los nuevos (*New,          ====
'//  DpFechaNueva); aqui solo se elige la nueva fecha                                        ====
'=============================================================================================
Public Class ErpNominas_Cambiar_Fecha_Prestamo

    ''' <summary>
    ''' Moves one scheduled deduction from DpFecha to DpFechaNueva, and any runtime error jumps to
    ''' Errores, whose message leaves the form open.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        On Error GoTo Errores
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Update Nom_Deducciones        "
        Sql = Sql & " Set    fecha       = @fecha_nueva, "
        Sql = Sql & "        fum         = @fum,         "
        Sql = Sql & "        id_usuario  = @id_usuario   "
        ' The row is matched by employee, movement, its current date and company, so if DpFecha no
        ' longer equals a stored date, nothing changes.
        Sql = Sql & " Where  id_empleado = @id_empleado  "
        Sql = Sql & " And    movimiento  = @movimiento   "
        Sql = Sql & " And    fecha       = @fecha        "
        Sql = Sql & " And    id_empresa  = @id_empresa   "

        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer())
        ' Both dates pass through .Date, so the time of day from the pickers never enters the new
        ' value or the match.
        Cmd.Parameters.AddWithValue("@fecha_nueva", DpFechaNueva.Value.Date)
        Cmd.Parameters.AddWithValue("@fum", Date.Now)
        Cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleado.Text))
        Cmd.Parameters.AddWithValue("@movimiento", Trim(TxtPrestamo.Text))
        Cmd.Parameters.AddWithValue("@fecha", DpFecha.Value.Date)
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ' ExecuteNonQuery returns the number of rows changed; zero means the deduction was not
        ' found, and several matches would all move under one message.
        Dim Registros As Integer = Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        If Registros >= 1 Then
            MsgBox("El descuento del dia " & Format(DpFecha.Value, "dd/MM/yyyy") & " se cambio al dia " & Format(DpFechaNueva.Value, "dd/MM/yyyy"), MsgBoxStyle.Information, "Fecha de descuento cambiada")
            ' The form closes only on success, so after a miss the user can pick another date and
            ' retry.
            Me.Close()
        Else
            MsgBox("El descuento seleccionado no se localizo, refresca los datos e intenta de nuevo", MsgBoxStyle.Critical, "Descuento no localizado")
        End If
        ' Exit Sub stops the success path from falling through into the error handler label.
        Exit Sub
Errores:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cambiar la fecha del descuento")
    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

End Class

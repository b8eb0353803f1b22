' Fills the employee loan form's employee and wage fields, computes suggested loan amounts, and
' inserts, updates or deletes rows of Nom_Prestamos. Leaving the employee code or the day count,
' or picking an employee in the search dialog, copies glb_ variables into the form. Each of these
' paths then reruns the same calculation: the daily wage above the minimum, 30% of it over a week,
' times 10 or 5 or the requested periods. The three write methods read the form controls directly
' and bind them as SQL parameters. Insert first takes a new loan number, while update and delete
' key on a given number plus the current company.
Imports System.Data.SqlClient

Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    Private Sub TxtCodEmpleado_LostFocus(sender As Object, e As EventArgs) Handles TxtCodEmpleado.LostFocus

        ' A blank code clears the name and stops, so no lookup or recalculation runs on an empty
        ' field.
        If Trim(TxtCodEmpleado.Text) = "" Then
            TxtNombreEmpleado.Text = ""
            Exit Sub
        End If

        ' Only the name comes from this return value; the remaining fields below are read from the
        ' glb_ variables.
        TxtNombreEmpleado.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleado.Text), True)

        ' When there is no employee type and the name reads "NO LOCALIZADO", the search dialog
        ' opens, filtered by the typed code. The length test on the code always holds here,
        ' because blank codes left earlier.
        If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleado.Text) >= 1 And Trim(TxtNombreEmpleado.Text) = "NO LOCALIZADO" Then
            ' The dialog handler overwrites the code with the chosen employee. This handler then
            ' carries on, so the loan check and the calculation below run again for that choice.
            Me.CmdBuscaEmpleado_Click(sender, e)
        End If

        ' The check applies only when the code matches an employee linked with Estatus 1 to the
        ' current company; Valor_Int turns the code into a number for the comparison.
        If ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on  " &
                            " ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & LiteralSql(NetVariables.Glb_Id_Empresa) & "' and r.Estatus=1",
                            "ne.id_empleado = '" & Valor_Int(TxtCodEmpleado.Text) & "' ", Nothing) = 1 Then
            ' When ChecaPrestamoCaptura counts one or more loans, the handler exits before any
            ' wage field is filled, so those fields keep their previous values.
            If ChecaPrestamoCaptura(Trim(TxtCodEmpleado.Text)) >= 1 Then
                MsgBox("El empleado con codigo : " & Trim(TxtCodEmpleado.Text) & " actualmente tiene registrada" & Chr(13) & "1 solicitud de prestamo en estatus CAPTURA O AUTORIZADO" & Chr(13) & "no es posible realizar otra solicitud, cancela o elimina" & Chr(13) & "la solicitud anterior de prestamo para continuar", MsgBoxStyle.Critical, "Prestamo Cancelado")
                Exit Sub
            End If
        End If

        Me.TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        Me.TxtEstatusEmpleado.Text = Trim(glb_estatus_empleado)
        Me.TxtDepartamento.Text = Trim(glb_departamento_empleado)
        Me.TxtNombreDepartamento.Text = glb_nombre_departamento_empleado
        ' The loan type follows the department's payment frequency, and that value picks the
        ' multiplier below.
        Me.CmbTipoPrestamo.Text = DameValorTabla("Nom_Departamentos", "cve_depto = '" & LiteralSql(Me.TxtDepartamento.Text) & "'", "frecuencia_pago", Nothing)
        Me.TxtPuesto.Text = Trim(glb_puesto_empleado)
        Me.TxtSDI.Text = Trim(glb_SueldoReal_empleado)
        Me.TxtFechaIngreso.Text = Trim(glb_fecha_ingreso_empleado)

        ' The Text operands are converted with Valor, as in the day-count handler. This handler
        ' has no error trap.
        Me.TxtSueldo.Text = FormatNumber(Valor(TxtSDI.Text) * Valor(CmbDias.Text), 2)

        ' Worked example: SDI 200 and 7 days give a wage of 1,400.00. With a minimum of 100, the
        ' daily excess is 100, and 30% of it over 7 days is 210. SEMANAL then gives 2,100.00 and
        ' any other type gives 1,050.00.
        If Trim(CmbTipoPrestamo.Text) = "SEMANAL" Then
            TxtPeriodoNormal.Text = FormatNumber((((Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * 10, 2)
        Else
            TxtPeriodoNormal.Text = FormatNumber((((Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * 5, 2)
        End If
        ' The requested amount uses the same weekly figure times TxtPeriodos, so 4 periods in the
        ' example give 840.00. A wage at or below the minimum makes every result zero or negative.
        TxtPeriodoSolicitado.Text = FormatNumber((((Valor(TxtSueldo.Text) / 7) - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * Valor(TxtPeriodos.Text), 2)

    End Sub

    ''' <summary>
    ''' Trims the text and doubles each single quote so it can sit inside a quoted SQL literal; for
    ''' example " A'B " becomes A''B.
    ''' </summary>
    Private Shared Function LiteralSql(ByVal Texto As String) As String
        Return Trim(Texto).Replace("'", "''")
    End Function

    Private Sub CmdBuscaEmpleado_Click(sender As Object, e As EventArgs) Handles CmdBuscaEmpleado.Click
        ' Any runtime error jumps to MyError and shows the message, leaving every field after the
        ' failing line unchanged.
        On Error GoTo MyError

        ' The typed code becomes the dialog's filter, and the selection is read back through
        ' glb_empleado and the other glb_ variables after the modal dialog closes.
        Erp_Sel_Empleado.TxtFiltro.Text = Trim(Me.TxtCodEmpleado.Text)
        Erp_Sel_Empleado.ShowDialog()

        Me.TxtCodEmpleado.Text = Trim(glb_empleado)
        Me.TxtTipoEmpleado.Text = Trim(glb_tipo_empleado)
        Me.TxtEstatusEmpleado.Text = Trim(glb_estatus_empleado)
        Me.TxtDepartamento.Text = Trim(glb_departamento_empleado)
        Me.TxtNombreDepartamento.Text = glb_nombre_departamento_empleado
        Me.CmbTipoPrestamo.Text = DameValorTabla("Nom_Departamentos", "cve_depto = '" & LiteralSql(Me.TxtDepartamento.Text) & "'", "frecuencia_pago", Nothing)
        Me.TxtPuesto.Text = Trim(glb_puesto_empleado)
        Me.TxtSDI.Text = Trim(glb_SueldoReal_empleado)
        Me.TxtFechaIngreso.Text = Trim(glb_fecha_ingreso_empleado)

        ' Here the Text operands are converted implicitly, so an empty or non-numeric SDI, day
        ' count, minimum or period count raises a conversion error.
        Me.TxtSueldo.Text = FormatNumber(TxtSDI.Text * CmbDias.Text, 2)

        If Trim(CmbTipoPrestamo.Text) = "SEMANAL" Then
            TxtPeriodoNormal.Text = FormatNumber((((TxtSueldo.Text / 7) - TxtSalarioMinimo.Text) * 0.3 * 7) * 10, 2)
        Else
            TxtPeriodoNormal.Text = FormatNumber((((TxtSueldo.Text / 7) - TxtSalarioMinimo.Text) * 0.3 * 7) * 5, 2)
        End If
        TxtPeriodoSolicitado.Text = FormatNumber((((TxtSueldo.Text / 7) - TxtSalarioMinimo.Text) * 0.3 * 7) * TxtPeriodos.Text, 2)
        Exit Sub
MyError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer el nombre del empleado")
    End Sub

    ''' <summary>
    ''' Recomputes the wage and both loan amounts whenever the day count loses focus, with the same
    ''' formula as the employee-code handler.
    ''' </summary>
    Private Sub CmbDias_LostFocus(sender As Object, e As EventArgs) Handles CmbDias.LostFocus

        Me.TxtSueldo.Text = FormatNumber(Valor(TxtSDI.Text) * Valor(CmbDias.Text), 2)
        If Trim(CmbTipoPrestamo.Text) = "SEMANAL" Then
            TxtPeriodoNormal.Text = FormatNumber(((Valor(TxtSueldo.Text) / 7 - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * 10, 2)
        Else
            TxtPeriodoNormal.Text = FormatNumber(((Valor(TxtSueldo.Text) / 7 - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * 5, 2)
        End If
        TxtPeriodoSolicitado.Text = FormatNumber(((Valor(TxtSueldo.Text) / 7 - Valor(TxtSalarioMinimo.Text)) * 0.3 * 7) * Valor(TxtPeriodos.Text), 2)
    End Sub

    ''' <summary>
    ''' Returns the rows inserted as reported by ExecuteNonQuery, or 0 when no loan number was
    ''' obtained. With no error trap, database and conversion errors reach the caller.
    ''' </summary>
    Private Function Inserta_nominas_prestamos() As Integer
        Dim Sql As String
        Sql = ""
        Sql = Sql & " Insert Into        "
        Sql = Sql & " Nom_Prestamos  "
        Sql = Sql & " ( prestamo,        "
        Sql = Sql & " fecha,             "
        Sql = Sql & " id_empresa,        "
        Sql = Sql & " id_empleado,          "
        Sql = Sql & " dias,              "
        Sql = Sql & " sueldo_diario,     "
        Sql = Sql & " sueldo,            "
        Sql = Sql & " adeudo_anterior,   "
        Sql = Sql & " descuento_actual,  "
        Sql = Sql & " periodo_normal,    "
        Sql = Sql & " periodo_solicitado,"
        Sql = Sql & " tipo_prestamo,     "
        Sql = Sql & " importe,           "
        Sql = Sql & " descuento,         "
        Sql = Sql & " periodos,          "
        Sql = Sql & " glb_nombre_equipo_pc,  "
        Sql = Sql & " estatus,           "
        Sql = Sql & " fum,               "
        Sql = Sql & " id_usuario )       "
        Sql = Sql & " Values     (       "
        ' The next number is requested with a filter on the current company and kept in Prestamo,
        ' so the caller can read the number that was used.
        Prestamo = DameSiguiente_____("prestamo", "Nom_Prestamos", "id_empresa = '" & LiteralSql(NetVariables.Glb_Id_Empresa) & "'", Nothing)
        ' Returning here means no command is built and no row is written.
        If Prestamo.Trim.Length <= 0 Then
            Return 0
        End If
        Sql = Sql & "@prestamo,                   "
        Sql = Sql & "@fecha, "

        Sql = Sql & "@id_empresa,         "
        Sql = Sql & "@id_empleado,        "
        Sql = Sql & "@dias,          "
        Sql = Sql & "@sueldo_diario,               "
        Sql = Sql & "@sueldo,            "
        Sql = Sql & "@adeudo_anterior,    "
        Sql = Sql & "@descuento_actual,   "
        Sql = Sql & "@periodo_normal,     "
        Sql = Sql & "@periodo_solicitado, "
        Sql = Sql & "@tipo_prestamo,       "
        Sql = Sql & "@importe,           "
        Sql = Sql & "@descuento,         "
        Sql = Sql & "@periodos,      "
        Sql = Sql & "@glb_nombre_equipo_pc,       "
        Sql = Sql & "@estatus,            "
        Sql = Sql & "@fum, "
        Sql = Sql & " @id_usuario)                "

        ' Values go in as parameters, so quotes in text fields need no escaping. AddWithValue
        ' takes each type from the value: strings for text and dates, numbers from Valor and
        ' Valor_Int.
        Dim Cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@prestamo", Trim(Prestamo))
        ' Dates are sent as formatted strings, the loan date without time and fum with hour and
        ' minute.
        Cmd.Parameters.AddWithValue("@fecha", Format(DpFecha.Value, "yyyy/MM/dd"))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(txtId_Empresa.Text))
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleado.Text))
        Cmd.Parameters.AddWithValue("@dias", Valor_Int(CmbDias.Text))
        Cmd.Parameters.AddWithValue("@sueldo_diario", Valor(TxtSDI.Text))
        Cmd.Parameters.AddWithValue("@sueldo", Valor(TxtSueldo.Text))
        Cmd.Parameters.AddWithValue("@adeudo_anterior", Valor(TxtAdeudoAnterior.Text))
        Cmd.Parameters.AddWithValue("@descuento_actual", Valor(TxtDescuentoActual.Text))
        Cmd.Parameters.AddWithValue("@periodo_normal", Valor(TxtPeriodoNormal.Text))
        Cmd.Parameters.AddWithValue("@periodo_solicitado", Valor(TxtPeriodoSolicitado.Text))
        Cmd.Parameters.AddWithValue("@tipo_prestamo", Trim(CmbTipoPrestamo.Text))
        Cmd.Parameters.AddWithValue("@importe", Valor(TxtImportePrestamo.Text))
        Cmd.Parameters.AddWithValue("@descuento", Valor(TxtDescuento.Text))
        Cmd.Parameters.AddWithValue("@periodos", Valor_Int(TxtPeriodos.Text))
        Cmd.Parameters.AddWithValue("@glb_nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Cmd.Parameters.AddWithValue("@estatus", Trim(CmbEstatusPrestamo.Text))
        Cmd.Parameters.AddWithValue("@fum", Format(Date.Now, "yyyy/MM/dd HH:mm"))
        Cmd.Parameters.AddWithValue("@id_usuario", Trim(NetVariables.Glb_Id_Usuario))
        Inserta_nominas_prestamos = Cmd.ExecuteNonQuery()
        Cmd.Dispose()

    End Function
    ''' <summary>
    ''' Rewrites the amounts, date, type and audit columns of one loan, matched by number and
    ''' current company; status and employee stay as stored. Returns the rows changed, 0 when none
    ''' matched, or -1 after showing an error.
    ''' </summary>
    Private Function Modifica_nominas_prestamos(ByVal VarPrestamo As String) As Integer
        On Error GoTo MyError

        Dim Sql As String
        Sql = ""
        Sql = Sql & " Update Nom_Prestamos      "
        Sql = Sql & " Set "
        Sql = Sql & " fecha            = @fecha,  "
        Sql = Sql & " sueldo           = @sueldo,        "
        Sql = Sql & " sueldo_diario    = @sueldo_diario,           "
        Sql = Sql & " dias             = @dias,          "
        Sql = Sql & " adeudo_anterior  = @adeudo_anterior,"
        Sql = Sql & " descuento_actual = @descuento_actual,       "
        Sql = Sql & " periodo_normal   = @periodo_normal, "
        Sql = Sql & " periodo_solicitado = @periodo_solicitado,    "
        Sql = Sql & " tipo_prestamo    = @tipo_prestamo,   "
        Sql = Sql & " importe          = @importe,       "
        Sql = Sql & " descuento        = @descuento,     "
        Sql = Sql & " periodos         = @periodos,       "
        Sql = Sql & " glb_nombre_equipo_pc= @glb_nombre_equipo_pc,"
        Sql = Sql & " fum              = @fum, "
        Sql = Sql & " id_usuario       = @id_usuario          "
        Sql = Sql & " Where prestamo   = @prestamo             "
        Sql = Sql & " And id_empresa = @id_empresa"

        Dim Cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@fecha", Format(DpFecha.Value, "yyyy/MM/dd"))
        Cmd.Parameters.AddWithValue("@sueldo", Valor(TxtSueldo.Text))
        Cmd.Parameters.AddWithValue("@sueldo_diario", Valor(TxtSDI.Text))
        Cmd.Parameters.AddWithValue("@dias", Valor(CmbDias.Text))
        Cmd.Parameters.AddWithValue("@adeudo_anterior", Valor(TxtAdeudoAnterior.Text))
        Cmd.Parameters.AddWithValue("@descuento_actual", Valor(TxtDescuentoActual.Text))
        Cmd.Parameters.AddWithValue("@periodo_normal", Valor(TxtPeriodoNormal.Text))
        ' CDbl and CInt raise an error on an empty or non-numeric field, which jumps to MyError
        ' and makes the method return -1.
        Cmd.Parameters.AddWithValue("@periodo_solicitado", CDbl(TxtPeriodoSolicitado.Text))
        Cmd.Parameters.AddWithValue("@tipo_prestamo", Trim(CmbTipoPrestamo.Text))
        Cmd.Parameters.AddWithValue("@importe", Valor(TxtImportePrestamo.Text))
        Cmd.Parameters.AddWithValue("@descuento", Valor(TxtDescuento.Text))
        Cmd.Parameters.AddWithValue("@periodos", CInt(TxtPeriodos.Text))
        Cmd.Parameters.AddWithValue("@glb_nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Cmd.Parameters.AddWithValue("@fum", Format(Date.Now, "yyyy/MM/dd HH:mm"))
        Cmd.Parameters.AddWithValue("@id_usuario", Trim(NetVariables.Glb_Id_Usuario))
        Cmd.Parameters.AddWithValue("@prestamo", Trim(VarPrestamo))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        Modifica_nominas_prestamos = Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Exit Function
MyError:
        Modifica_nominas_prestamos = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al modificar el prestamo de nomina")
    End Function

    ''' <summary>
    ''' Deletes one loan matched by number and current company. Returns the rows removed, 0 if none
    ''' matched, or -1 after showing the error message.
    ''' </summary>
    Private Function Elimina_nominas_prestamos(ByVal VarPrestamo As String) As Integer
        On Error GoTo MyError

        Dim Sql As String

        Sql = ""
        Sql = Sql & " Delete from Nom_Prestamos   "
        Sql = Sql & " Where  prestamo = @prestamo "
        Sql = Sql & " And    id_empresa = @id_empresa"

        Dim Cmd As New SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@prestamo", Trim(VarPrestamo))
        Cmd.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))
        Elimina_nominas_prestamos = Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Exit Function
MyError:
        Elimina_nominas_prestamos = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al eliminar el prestamo de nomina")
    End Function

End Class

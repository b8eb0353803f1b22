' A form that lists and edits one user's column visibility settings, read from the
' usuarios_grids_vistas table, for one form and grid under the current hosting user. The list can
' be narrowed by a comma-separated column filter. On load it formats the grid, seeds the filter
' columns with ActualizaColumnas and then fills the grid through EstableceSql and RellenaGrid.
' Saving runs ActualizaColumnas and one Conexiones.ActualizaVistaColumnas call per row inside a
' single transaction on the shared Glb_cnnServer connection. EstableceSql and RellenaGrid split
' the filter text the same way, so every @colN placeholder has a bound parameter.
Imports System.Data.SqlClient
Public Class Erp_Grid_Vistas

    ''' <summary>
    ''' Centers the Vista and Orden columns and sets the font and selection colours; any failure is
    ''' shown in a message box and is not raised to the caller.
    ''' </summary>
    Private Sub FormateaGrid()

        On Error GoTo L0

        Grid.Columns("ColVista").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColOrden").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( formatea grid )")

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdRefrescar.Click

        RellenaGrid()

    End Sub

    Private Sub ErpGridVistas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error GoTo L0

        DoubleBuffered = True
        FormateaGrid()

        TxtId_UsuarioConsulta.Text = Trim(Glb_Id_Usuario)

        ' ActualizaColumnas runs before RellenaGrid, so the rows it writes for the filter columns
        ' are already stored when the grid is queried. Passing Nothing runs its commands outside
        ' any transaction.
        ActualizaColumnas(False, Nothing)
        RellenaGrid()

        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al cargar valores iniciales")

    End Sub

    Private Sub Erp_Grid_Vistas_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        On Error Resume Next

        ' Keeps the grid above the bottom panel, e.g. a 600-pixel form with an 80-pixel panel
        ' gives a 480-pixel grid; Resume Next ignores a failed assignment when the form becomes
        ' too small.
        Grid.Height = Me.Height - Panel_Inferior.Height - 40

    End Sub

    ''' <summary>
    ''' Only the placeholder names are joined into the SQL text; RellenaGrid binds the filter values
    ''' themselves, so no user text goes into the query.
    ''' </summary>
    Private Function EstableceSql() As String

        Dim Sql As String
        Dim Columnas() As String
        Dim Lista As String
        Dim i As Integer
        Sql = ""

        Sql = Sql & " Select "
        Sql = Sql & " ugv.formulario,  "
        Sql = Sql & " ugv.columna,     "
        Sql = Sql & " ugv.grid ,       "
        Sql = Sql & " ugv.descripcion, "
        Sql = Sql & " ugv.valor,       "
        Sql = Sql & " ugv.orden,       "
        Sql = Sql & " ugv.id_usuario   "
        Sql = Sql & " From  usuarios_grids_vistas ugv  "
        Sql = Sql & " Where ugv.id_usuario   = @id_usuario"
        Sql = Sql & " And   ugv.formulario   = @formulario"
        Sql = Sql & " And   ugv.grid         = @grid      "
        Sql = Sql & " And   ugv.glb_usuario_hosting = @usuario_hosting"

        If Trim(TxtFiltroColumnas.Text) <> "" Then
            Columnas = Split(Trim(TxtFiltroColumnas.Text), ",")
            Lista = ""
            ' UBound gives the last index, so a filter "A, B,C" produces "@col0, @col1, @col2",
            ' and a filter with no comma produces the single placeholder @col0.
            For i = 0 To UBound(Columnas, 1)
                If i > 0 Then Lista = Lista & ", "
                Lista = Lista & "@col" & i
            Next
            Sql = Sql & " And ugv.columna In    (" & Lista & ")   "
        End If

        ' Rows come back sorted by their stored order first, which is the position BtnGuardar
        ' writes for each row.
        Sql = Sql & " Order By ugv.orden Asc, ugv.formulario Asc, ugv.columna Asc        "

        EstableceSql = Sql

    End Function

    ''' <summary>
    ''' Clears the grid and reloads it from the current query fields, counting the loaded rows in
    ''' glb_contador for the title, e.g. 12 rows give "(12) COLUMNAS".
    ''' </summary>
    Private Sub RellenaGrid()

        On Error GoTo L0

        Dim Sql As String
        Dim Mostrar As Boolean
        Dim Columnas() As String
        Dim i As Integer

        Sql = EstableceSql()

        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        Mostrar = False

        glb_contador = 0

        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim dr As SqlClient.SqlDataReader

        Comando.Parameters.AddWithValue("@id_usuario", Trim(TxtId_UsuarioConsulta.Text))
        Comando.Parameters.AddWithValue("@formulario", Trim(TxtFormularioConsulta.Text))
        Comando.Parameters.AddWithValue("@grid", Trim(TxtGridConsulta.Text))
        Comando.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        If Trim(TxtFiltroColumnas.Text) <> "" Then
            Columnas = Split(Trim(TxtFiltroColumnas.Text), ",")
            For i = 0 To UBound(Columnas, 1)
                ' Each value is trimmed and stripped of apostrophes, the same way
                ' ActualizaColumnas stores column names, so the IN list compares against the same
                ' text.
                Comando.Parameters.AddWithValue("@col" & i, Replace(Trim(Columnas(i)), "'", ""))
            Next
        End If

        dr = Comando.ExecuteReader
        If dr.HasRows Then
            Do While dr.Read
                ' Only a stored value of exactly "SI" (after trimming) checks the Vista box; any
                ' other value leaves it unchecked.
                If Trim(dr("valor")) = "SI" Then
                    Mostrar = True
                Else
                    Mostrar = False
                End If
                ' The values are positional and must follow the grid's column order. Grid and
                ' column names are shown in upper case.
                Grid.Rows.Add({
                    dr("formulario"),
                    Trim(UCase(dr("grid"))),
                    Trim(UCase(dr("columna"))),
                    Trim(dr("descripcion")),
                    Mostrar,
                    Trim(dr("orden")),
                    Trim(dr("id_usuario"))
                })
                glb_contador = glb_contador + 1
            Loop
        End If
        dr.Close()
        Comando.Dispose()

        ' Makes the grid editable and marks the editable Descripcion and Vista columns in green;
        ' BtnGuardar reverses both after a successful commit.
        Grid.EditMode = DataGridViewEditMode.EditOnKeystroke
        Grid.Columns("ColDescripcion").DefaultCellStyle.BackColor = Color.LightGreen
        Grid.Columns("ColVista").DefaultCellStyle.BackColor = Color.LightGreen
        Me.Text = "(" & Trim(glb_contador) & ") COLUMNAS"

        Cursor = Cursors.Default

        Exit Sub
L0:
        Cursor = Cursors.Default
        ' Closes an open reader on error, because the shared connection cannot run later commands
        ' while a reader is still open on it.
        If dr IsNot Nothing Then dr.Close()
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( RellenaGrid )")
        Exit Sub

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Rewrites the filter columns and then every grid row in one transaction, and commits only if
    ''' glb_actualiza_vista_columnas_todos is still True after the loop.
    ''' </summary>
    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click

        On Error GoTo L0

        Dim Trans_Sql As SqlClient.SqlTransaction

        Dim Fila As Integer
        Dim FormularioActual As String
        Dim NomColumnaActual As String
        Dim Id_UsuarioActual As String
        Dim VistaActual As String
        Dim DescripcionActual As String

        Cursor = Cursors.WaitCursor
        glb_actualiza_vista_columnas_todos = True

        Fila = 0
        Trans_Sql = Glb_cnnServer.BeginTransaction
        ActualizaColumnas(False, Trans_Sql)

        Do While Fila < Grid.Rows.Count

            FormularioActual = Trim(Grid.Rows(Fila).Cells("ColFormulario").Value.ToString)
            NomColumnaActual = Trim(Grid.Rows(Fila).Cells("ColNombreColumna").Value.ToString)
            ' The user id comes from the query field for every row, not from the row's own
            ' id_usuario cell.
            Id_UsuarioActual = Trim(TxtId_UsuarioConsulta.Text)
            VistaActual = Trim(Grid.Rows(Fila).Cells("ColVista").Value.ToString)
            DescripcionActual = Trim(Grid.Rows(Fila).Cells("ColDescripcion").Value.ToString)

            ' A checkbox cell's Value.ToString gives "True" or "False", which is stored as "SI" or
            ' "NO".
            If UCase(VistaActual) = "TRUE" Then
                VistaActual = "SI"
            Else
                VistaActual = "NO"
            End If

            ' Fila is incremented before the call, so the stored order starts at 1: the first grid
            ' row is saved with order 1.
            Fila = Fila + 1

            Conexiones.ActualizaVistaColumnas(FormularioActual,
                                              NomColumnaActual,
                                              Id_UsuarioActual,
                                              VistaActual,
                                              Fila,
                                              DescripcionActual,
                                              Trans_Sql)

        Loop

        If glb_actualiza_vista_columnas_todos = True Then

            Trans_Sql.Commit()
            MsgBox("Los cambios en las columnas se actualizaron correctamente", vbInformation + vbOKOnly, "Columnas Actualizadas")

        Else

            Trans_Sql.Rollback()
            MsgBox("Error al actualizar columnas, transaccion cancelada por completo", vbCritical + vbOKOnly, "Edicion Cancelada")
            Cursor = Cursors.Default
            Exit Sub

        End If

        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Columns("ColDescripcion").DefaultCellStyle.BackColor = Color.White
        Grid.Columns("ColVista").DefaultCellStyle.BackColor = Color.White

        Cursor = Cursors.Default
        Me.Close()

        Exit Sub
L0:
        Cursor = Cursors.Default
        ' After a commit or rollback the transaction's Connection is Nothing, so this check
        ' prevents a second rollback of a finished transaction.
        If Trans_Sql IsNot Nothing AndAlso Trans_Sql.Connection IsNot Nothing Then Trans_Sql.Rollback()
        If Trans_Sql IsNot Nothing Then Trans_Sql.Dispose()
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( ActualizarColumnas )")

    End Sub

    ''' <summary>
    ''' Deletes this user's "SI" rows for the form and grid, then inserts each non-empty filter
    ''' column as a visible row, using the name as its description and its list index as its order.
    ''' A success is counted each time InsertaColumna returns True. The delete uses Glb_Id_Usuario,
    ''' not the query field. Errors are reported only when MostrarMensaje is set; otherwise they
    ''' return silently to the caller.
    ''' </summary>
    Private Sub ActualizaColumnas(ByVal MostrarMensaje As Boolean, ByVal TransaSql As SqlClient.SqlTransaction)

        On Error GoTo L0

        Dim i As Integer
        Dim contador As Integer
        Dim Columnas() As String

        i = 0
        contador = 0

        Columnas = Split(TxtFiltroColumnas.Text, ",")
        Cursor = Cursors.WaitCursor

        Dim Sql_Del As String
        Sql_Del = ""
        ' The delete removes every "SI" row of this user under the hosting user for this form and
        ' grid only.
        Sql_Del &= " Delete from usuarios_grids_vistas "
        Sql_Del &= " Where id_usuario = @id_usuario "
        Sql_Del &= " And   formulario = @formulario "
        Sql_Del &= " And   grid = @grid "
        Sql_Del &= " And   glb_usuario_hosting = @usuario_hosting"
        Sql_Del &= " And   valor = 'SI' "

        Dim Comando As New SqlClient.SqlCommand(Sql_Del, Conexiones.Glb_cnnServer, TransaSql)
        Comando.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        Comando.Parameters.AddWithValue("@formulario", Trim(TxtFormularioConsulta.Text))
        Comando.Parameters.AddWithValue("@grid", Trim(TxtGridConsulta.Text))
        Comando.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        For i = 0 To UBound(Columnas, 1)
            ' AndAlso skips InsertaColumna for empty entries, and the index still counts them, so
            ' "A,,B" inserts A with order 0 and B with order 2.
            If Replace(Trim(Columnas(i)), "'", "") <> "" AndAlso Conexiones.InsertaColumna(Trim(TxtFormularioConsulta.Text),
                                         Replace(Trim(Columnas(i)), "'", ""),
                                         Replace(Trim(Columnas(i)), "'", ""),
                                         Trim(TxtGridConsulta.Text),
                                         "SI",
                                         Trim(Glb_Id_Usuario),
                                         i,
                                         TransaSql) = True Then

                contador = contador + 1

            End If
        Next
        Cursor = Cursors.Default

        ' The count is shown only on request; both callers in this form pass False.
        If MostrarMensaje Then
            MsgBox("Se agregraron un total de : " & contador & " columnas", vbInformation + vbOKOnly, "Columnas Agregadas")
        Else

            Exit Sub

        End If

        Exit Sub
L0:
        If MostrarMensaje Then
            MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al actualizar la lista de columnas")
        End If

    End Sub

End Class

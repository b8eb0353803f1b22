' Windows form for listing, adding, viewing, editing and deleting employee incident rows in
' NomEmpleados_incidencias over the shared connection Glb_cnnServer. RellenaGrid runs the query
' built by EstableceSql to fill the grid. The Agregar, Modificar, Consultar and Eliminar buttons
' set a mode in AccionIncidencias and, except for Agregar, load the selected row's key into
' CveIncidencia and its data into the capture tab through TraerDatosIncidencia. CmdAceptar then
' dispatches on that mode to insert, update or delete, and CmdCancela leaves it. Both return the
' form to the browse tab. Each method closes its data reader before returning, so the next command
' can run on the same connection.
Imports System.Data.SqlClient
Public Class ErpNominas_Abc_Empleados_Incidencias
    ''' <summary>
    ''' Current mode of the capture tab: 1 add, 2 modify, 3 consult, 4 delete. It is set by the
    ''' action buttons and read by CmdAceptar and CmdCancela to choose what to do.
    ''' </summary>
    Private AccionIncidencias As Integer
    ''' <summary>
    ''' Key of the incident being modified, viewed or deleted, taken from the ColIncidencia cell of
    ''' the current grid row, which RellenaGrid fills with incidencia_id. It is passed to the update
    ''' and delete functions.
    ''' </summary>
    Private CveIncidencia As String

    'Revisado 3 de enero 2023
    Private Sub FormateaGrid()
        On Error GoTo HayError
        ' Only the font is changed here; columns and other styles keep their designer settings.
        Grid.DefaultCellStyle.Font = New Font("Calibri", 8.25, FontStyle.Regular)
        Exit Sub
HayError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al formatear grid")
    End Sub
    'Revisado 3 de enero 2023
    Private Sub ActivaControles()
        ' Only the incident type and comments can be edited; the employee is chosen through
        ' CmdBuscaEmpleado.
        cmbTipoIncidencia.Enabled = True
        TxtComentarios.Enabled = True
    End Sub
    Private Sub DesActivaControles()
        cmbTipoIncidencia.Enabled = False
        TxtComentarios.Enabled = False
    End Sub
    'Revisado 3 de enero 2023
    Private Sub ActivaAcciones()
        CmdAgregar.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
    End Sub
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
    End Sub
    Private Sub DesActivaAcciones()
        CmdAgregar.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdEliminar.Enabled = False
    End Sub

    'Revisado 3 de enero 2023
    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub
    'Revisado 3 de enero 2023
    Private Sub Limpiar_valores()
        ' The employee key and name boxes are not cleared here, so they keep the last employee
        ' shown or chosen.
        cmbTipoIncidencia.Text = ""
        TxtComentarios.Text = ""

        ' Shows the current time as a preview of the last-modified stamp. The insert and update
        ' write their own Now value, not this text.
        TxtFum.Text = Format(Now, "dd/MM/yyyy HH:mm:ss")
        TxtId_Usuario.Text = Trim(Glb_Id_Usuario)
    End Sub
    'Revisado 3 de enero 2023
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    'Revisado 3 de enero 2023
    Private Sub CmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAgregar.Click
        ' Add mode needs no existing row, so no key is read and nothing is loaded from the
        ' database.
        AccionIncidencias = 1
        Call Limpiar_valores()
        DesActivaAcciones()
        ActivaOpciones()

        ActivaControles()
        SSTab.SelectedTab = TabCaptura
        Me.Text = " ( Nueva incidencoa de empleado ) "
    End Sub
    'Revisado 3 de enero 2023
    Private Sub FrmAbcIncidencias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' EvaluarAcciones is called only for the INCLUYENTE profile, with the form's name and the
        ' four action buttons. Other profiles keep the buttons as designed.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Name, CmdAgregar, CmdModificar, CmdConsultar, CmdEliminar)
        End If
        Me.DoubleBuffered = True
        Call FormateaGrid()
    End Sub
    'Revisado 27 de dic 2022
    Private Sub FrmAbcIncidencias_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error from the size arithmetic below is ignored. For example, with a 600-pixel form
        ' and an 80-pixel bottom panel, the tab becomes 465 pixels high.
        On Error Resume Next
        SSTab.Height = Me.Height - Panel_inferior.Height - 55
        Grid.Height = SSTab.Height - Panel_consultas.Height - 40
    End Sub
    'Revisado 27 de dic 2022
    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click
        ' After RellenaGrid the grid always ends in a blank yellow row, so this check passes even
        ' when no incidents were found. That row's empty key then fails the lookup below.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionIncidencias = 2
        ' Reads the key from the row holding the current cell, not from a separate selection.
        CveIncidencia = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColIncidencia").Value.ToString
        If TraerDatosIncidencia(CveIncidencia) = True Then
            Call ActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            ' The type stays locked in modify mode because the update never writes
            ' tipo_incidencia. It also decides whether causa_de_la_baja is updated.
            cmbTipoIncidencia.Enabled = False
            SSTab.SelectedTab = TabCaptura
            Me.Text = " ( Modificar incidencia de empleado )"
        Else
            MsgBox("La incidencia seleccionada no se localizo, refresca datos e intenta de nuevo", vbCritical, "Incidencia de empleado no localizada")
        End If
    End Sub
    'Revisado 27 de dic 2022
    Private Sub CmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConsultar.Click
        ' Uses <= 1, so a grid holding only the blank trailing row is refused. One incident plus
        ' the blank row gives a count of 2 and passes.
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionIncidencias = 3
        CveIncidencia = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("Colincidencia").Value.ToString
        If (TraerDatosIncidencia(CveIncidencia) = True) Then
            ' View mode loads the same data as modify mode but keeps the inputs disabled. Aceptar
            ' then only returns to the browse tab.
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = " ( Consultando Incidencias de empleado )"
        Else
            MsgBox("La incidencia seleccionada no se localizo, refresca datos e intenta de nuevo", vbCritical, "Incidencia de empleado no localizada")
        End If
    End Sub
    'Revisado 27 de dic 2022
    Private Sub CmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEliminar.Click
        If (Me.Grid.Rows.Count < 1) Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionIncidencias = 4
        CveIncidencia = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("colIncidencia").Value.ToString()
        If (TraerDatosIncidencia(CveIncidencia) = True) Then
            ' Inputs are disabled so the user confirms the deletion of the row exactly as loaded.
            ' The delete itself runs from CmdAceptar after a yes/no prompt.
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = " ( Eliminar Incidencia de empleado )"
        Else
            MsgBox("La incidencia seleccionada no se localizo, refresca datos e intenta de nuevo", vbCritical, "Incidencia de empleado no localizada")
        End If
    End Sub
    'Revisado 27 de dic 2022
    Private Function EstableceSql() As String
        EstableceSql = ""
        Dim Sql As String = ""

        Sql += " Select             "
        Sql += " incidencia_id,     "
        Sql += " cve_empleado,      "
        Sql += " tipo_incidencia,   "
        Sql += " fecha, fecha_alta, "
        Sql += " causa_de_la_baja,  "
        Sql += " comentarios,       "
        Sql += " fum, id_usuario,   "
        ' Correlated lookup of the employee's name. Coalesce turns a missing employee into an
        ' empty string so the Trim in RellenaGrid gets text.
        Sql += " Coalesce((Select ne.nombre From Nom_Empleados ne Where ne.id_empleado = cve_empleado), '') As nombre_empleado "
        Sql += " From NomEmpleados_incidencias  "
        Sql += " Where incidencia_id <> 0 "
        ' The length of trimmed text is never negative, so the Like clause is always added. An
        ' empty filter becomes '%%' in RellenaGrid, which matches any non-null value.
        If Len(Trim(TxtFiltro.Text)) >= 0 Then
            Sql += " And (tipo_incidencia Like @Filtro "
            Sql += " Or cve_empleado Like @Filtro) "
        End If
        Sql += " Order By incidencia_id  "
        EstableceSql = Sql
    End Function

    'Revisado 27 de dic 2022
    Private Sub RellenaGrid()
        On Error GoTo Hay_Error
        Dim Sql As String

        Sql = EstableceSql()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        ' One parameter serves both Like comparisons. The trimmed filter is wrapped in % so it
        ' matches anywhere in the type or employee key.
        Cmd.Parameters.AddWithValue("@Filtro", "%" & Trim(TxtFiltro.Text) & "%")
        Dim DtsCondigos As SqlDataReader

        DtsCondigos = Cmd.ExecuteReader()
        Cursor = Cursors.WaitCursor
        ' The grid is rebuilt from scratch, so rows added or removed locally are replaced by the
        ' current database contents.
        Grid.Rows.Clear()

        ' glb_contador counts only rows read from the database, so the caption below excludes the
        ' blank trailing row.
        glb_contador = 0
        If DtsCondigos.HasRows Then
            While DtsCondigos.Read()
                ' Values are added in grid column order: key, type, employee key, name, the two
                ' dates, comments, last-modified stamp and user. causa_de_la_baja is read but not
                ' shown.
                Grid.Rows.Add(Trim(DtsCondigos("incidencia_id")),
                              Trim(DtsCondigos("tipo_incidencia")),
                              Trim(DtsCondigos("cve_empleado")),
                              Trim(DtsCondigos("nombre_empleado")),
                              Format(DtsCondigos("fecha"), "dd/MM/yyyy"),
                              Format(DtsCondigos("fecha_alta"), "dd/MM/yyyy"),
                              Trim(DtsCondigos("comentarios")),
                              Format(DtsCondigos("fum"), "dd/MM/yyyy HH:mm"),
                              Trim(DtsCondigos("id_usuario")))

                glb_contador = glb_contador + 1
            End While
        End If
        DtsCondigos.Close()
        Cmd.Dispose()
        Me.Text = " ( " & glb_contador & " Incidencias de empleados encontradss)"
        Cursor = Cursors.Default
        ' A blank, yellow row is always appended as the last grid row. The row-count checks in the
        ' action buttons depend on it.
        Grid.Rows.Add("", "", "", "", "", "", "", "", "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Exit Sub

Hay_Error:
        ' Rows already added stay in the grid, and the blank trailing row is not appended. The
        ' reader is closed so it does not stay open on the shared connection.
        Cursor = Cursors.Default
        If Not DtsCondigos Is Nothing AndAlso Not DtsCondigos.IsClosed Then DtsCondigos.Close()
        DtsCondigos = Nothing
        Cmd = Nothing
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Returns True and fills the capture controls when a row with incidencia_id equal to the given
    ''' key exists. Returns False when none is found or on error, after showing the message.
    ''' </summary>
    Public Function TraerDatosIncidencia(ByVal VarIncidenciaId As String) As Boolean
        On Error GoTo Hayerror
        Dim Sql As String
        Sql = ""
        Sql += " Select         "
        Sql += " incidencia,    "
        Sql += " cve_empleado,  "
        Sql += " tipo_incidencia,   "
        Sql += " causa_de_la_baja,  "
        Sql += " fecha,         "
        Sql += " fecha_alta,    "
        Sql += " comentarios,   "
        Sql += " fum ,          "
        Sql += " id_usuario     "
        Sql += " From NomEmpleados_incidencias "
        Sql += " Where incidencia_id = @IncidenciaId  "
        Sql += " Order By incidencia      "
        Dim Cmm As New SqlCommand(Sql, Glb_cnnServer)
        ' An empty key, as read from the blank trailing row, is sent as is. It returns no rows
        ' unless a matching incidencia_id exists.
        Cmm.Parameters.AddWithValue("@IncidenciaId", Trim(VarIncidenciaId))
        Dim Dts As SqlDataReader

        Dts = Cmm.ExecuteReader
        ' On no rows the reader is closed before returning, so the shared connection stays usable
        ' for the next command.
        If Dts.HasRows = False Then
            Dts.Close()
            Cmm.Dispose()
            Return False
        End If
        ' Only the first row is read. The type, comments, employee key, stamp and user are copied
        ' into the capture tab; the dates and causa_de_la_baja are not shown.
        Dts.Read()
        cmbTipoIncidencia.Text = Trim(Dts("tipo_incidencia"))
        TxtComentarios.Text = Trim(Dts("comentarios"))
        TxtClaveEmpleado.Text = Trim(Dts("cve_empleado"))
        TxtFum.Text = Format(Dts("fum"), "dd/MM/yyyy HH:mm:ss")
        TxtId_Usuario.Text = Trim(Dts("id_usuario"))
        Dts.Close()
        Cmm.Dispose()
        Return True
Hayerror:
        TraerDatosIncidencia = False
        If Not Dts Is Nothing AndAlso Not Dts.IsClosed Then Dts.Close()
        MsgBox(Err.Description, vbCritical, "Error ( TraerDatosIncidencia )")
    End Function
    'Revisado 27 de dic 2022
    Private Function Inserta_NomEmpleados_incidencias() As Integer
        On Error GoTo Hayerror
        Dim Sql As String
        Dim Cmd As SqlCommand
        Sql = ""
        Sql += " Insert Into        "
        Sql += " NomEmpleados_incidencias     "
        Sql += " ( tipo_incidencia, "
        Sql += " empleado,          "
        Sql += " fecha,             "
        Sql += " fecha_alta,        "
        Sql += " causa_de_la_baja,  "
        Sql += " comentarios,       "
        Sql += " fum,               "
        Sql += " id_usuario )       "
        Sql += " Values     (       "
        Sql += " @TipoIncidencia,    "
        Sql += " @ClaveEmpleado,     "
        ' The incident date and the timestamps are written as yyyy/MM/dd text literals in the SQL,
        ' while user-typed values go through parameters.
        Sql += " '" & Format(dpFechaIncidencia.Value, "yyyy/MM/dd") & "',   "
        ' Date.Today has no time part, so fecha_alta always gets 00:00:00 on the current day.
        Sql += " '" & Format(Date.Today, "yyyy/MM/dd HH:mm:ss ") & "',     "
        ' Only a BAJA type stores the chosen cause. Other types store an empty string, and the
        ' @CausaDeLaBaja parameter added below then goes unused.
        If Trim(UCase(cmbTipoIncidencia.Text)) = "BAJA" Then
            Sql += " @CausaDeLaBaja,                 "
        Else
            Sql += " '',"
        End If
        Sql += " @Comentarios,                       "
        Sql += " '" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',         "
        Sql += " @IdUsuario)      "
        Cmd = New SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@TipoIncidencia", Trim(cmbTipoIncidencia.Text))
        Cmd.Parameters.AddWithValue("@ClaveEmpleado", Trim(TxtClaveEmpleado.Text))
        Cmd.Parameters.AddWithValue("@CausaDeLaBaja", Trim(cmbCausaDeLaBaja.Text))
        Cmd.Parameters.AddWithValue("@Comentarios", Trim(TxtComentarios.Text))
        Cmd.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Id_Usuario))
        Inserta_NomEmpleados_incidencias = Cmd.ExecuteNonQuery
        Cmd.Dispose()
        Exit Function
Hayerror:
        Inserta_NomEmpleados_incidencias = -1
        MsgBox(Err.Description, vbCritical, "Error ( InsertaIncidencia )")
    End Function

    ''' <summary>
    ''' Updates comments, last-modified stamp and user for one incident. Returns the row count,
    ''' normally 1, or -1 after showing the error.
    ''' </summary>
    Private Function Modifica_NomEmpleados_incidencias(ByVal VarIncidencia As String) As Integer
        On Error GoTo Hayerror
        Dim Sql As String
        Dim Cmm As SqlCommand

        Sql = ""
        Sql += " Update NomEmpleados_incidencias "
        Sql += " Set comentarios        = @Comentarios,  "
        ' The cause is rewritten only for BAJA incidents. Because the type combo is locked in
        ' modify mode, this follows the type loaded from the database.
        If Trim(UCase(cmbTipoIncidencia.Text)) = "BAJA" Then
            Sql += " causa_de_la_baja   = @CausaDeLaBaja,"
        End If

        Sql += " fum                    = '" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
        Sql += " id_usuario             = @IdUsuario        "
        Sql += " Where incidencia    = @Incidencia            "
        ' The update also requires the glb_usuario_hosting column to equal the global value. A row
        ' stored under a different value is not touched and returns 0.
        Sql += " And glb_usuario_hosting = @UsuarioHosting  "
        Cmm = New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Comentarios", Trim(TxtComentarios.Text))
        Cmm.Parameters.AddWithValue("@CausaDeLaBaja", Trim(cmbCausaDeLaBaja.Text))
        Cmm.Parameters.AddWithValue("@IdUsuario", Trim(Glb_Id_Usuario))
        Cmm.Parameters.AddWithValue("@Incidencia", Trim(VarIncidencia))
        Cmm.Parameters.AddWithValue("@UsuarioHosting", Trim(glb_usuario_hosting))
        Modifica_NomEmpleados_incidencias = Cmm.ExecuteNonQuery 'Regresa uno cuando modifica
        Cmm.Dispose()
        Exit Function
Hayerror:
        Modifica_NomEmpleados_incidencias = -1
        MsgBox(Err.Description, vbCritical, "Error al modificar la incidencia del empleado")
    End Function

    ''' <summary>
    ''' Deletes one incident filtered by the same key and glb_usuario_hosting pair as the update.
    ''' Returns the row count, or -1 after showing the error.
    ''' </summary>
    Private Function Elimina_NomEmpleados_incidencias(ByVal VarIncidenciaId As String) As Integer
        On Error GoTo Hayerror
        Dim Sql As String
        Dim Cmm As SqlCommand
        Sql = ""
        Sql += " Delete from NomEmpleados_incidencias "
        Sql += " Where  incidencia = @Incidencia "
        Sql += " And    glb_usuario_hosting = @UsuarioHosting"
        Cmm = New SqlCommand(Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Incidencia", Trim(VarIncidenciaId))
        Cmm.Parameters.AddWithValue("@UsuarioHosting", Trim(glb_usuario_hosting))
        Elimina_NomEmpleados_incidencias = Cmm.ExecuteNonQuery
        Cmm.Dispose()
        Exit Function
Hayerror:
        Elimina_NomEmpleados_incidencias = -1
        MsgBox(Err.Description, vbCritical, "Error ( EliminaIncidencias )")
    End Function
    'Revisado 27 de dic 2022
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        'Revisado 25 de Agosto 2023
        If AccionIncidencias = 1 AndAlso Len(Trim(cmbTipoIncidencia.Text)) < 1 Then
            MsgBox("El tipo de incidencia de nomina es obligatorio, verifica clave", vbCritical, "Falta elegir el tipo de incidencia")
            Exit Sub
        End If
        Select Case AccionIncidencias
            Case 1
                ' Only a count of exactly 1 leaves the capture tab. On 0 or -1 the form stays in
                ' the same mode so the user can retry or cancel.
                If Inserta_NomEmpleados_incidencias() = 1 Then
                    MsgBox("La incidencia de tipo : " & Trim(cmbTipoIncidencia.Text) & " se registro correctamente", vbInformation, "Incidencia de empleado registrada correctamente")
                    Call Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If
            Case 2
                If Modifica_NomEmpleados_incidencias(CveIncidencia) = 1 Then
                    MsgBox("La incidencia del empleado se modifico correctamente", vbInformation, "Incidencia modificada correctamente")
                    Call Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If
            Case 3
                ' View mode writes nothing; Aceptar behaves like Cancel without the message.
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
            Case 4
                If (MsgBox("Deseas eliminar la incidencia del empleado de tipo : " & Trim(cmbTipoIncidencia.Text) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar") = vbYes) Then
                    If Elimina_NomEmpleados_incidencias(CveIncidencia) = 1 Then
                        Limpiar_valores()
                        ' The deleted row is removed from the grid directly instead of reloading
                        ' it. This relies on the current cell still being on the row whose key was
                        ' deleted.
                        Grid.Rows.RemoveAt(Me.Grid.CurrentCell.RowIndex)
                        SSTab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()
                    End If
                End If
        End Select
        ' The caption is reset in every mode, even when the save or delete failed and the capture
        ' tab is still shown.
        Me.Text = My.Application.Info.ProductName
    End Sub
    'Revisado 27 de dic 2022
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        Select Case AccionIncidencias
            ' Every mode except view shows the cancel message first. View mode returns silently.
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
            Case 3
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
        End Select
        Me.Text = My.Application.Info.ProductName
    End Sub
    '// Elegir el empleado de la incidencia en Erp_Sel_Empleado
    Private Sub CmdBuscaEmpleado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBuscaEmpleado.Click
        ' The selector dialog reports its choice through glb_empleado and glb_nomEmpleadoSelmodal.
        ' An empty glb_empleado after it closes leaves the current employee in place.
        Erp_Sel_Empleado.ShowDialog()
        If Trim(glb_empleado) <> "" Then
            TxtClaveEmpleado.Text = Trim(glb_empleado)
            TxtNombreEmpleado.Text = Trim(glb_nomEmpleadoSelmodal)
        End If
    End Sub
    'Revisado 26 de Agosto 2023
    Private Sub BtnExportarAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExportarAExcel.Click
        If (MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exportar a Excel") = vbYes) Then
            Me.Cursor = Cursors.WaitCursor
            ' Exports the grid as currently shown, including the blank trailing row and any local
            ' removals made since the last refresh.
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class

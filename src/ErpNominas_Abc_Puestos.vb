' Windows form for adding, editing, viewing and soft-deleting payroll positions in Nom_Puestos. It
' has a grid tab for browsing and a capture tab for a single record. RellenaGrid fills the grid
' from the query that EstableceSql builds, counting each position's active employees for the
' current company and ending with a yellow totals row. The action buttons set the module-level
' AccionPuestos code (1 add, 2 modify, 3 view, 4 delete), load the chosen row through
' TraerDatos_Nom_Puestos and switch to the capture tab. CmdAceptar_Click then dispatches on that
' code to the insert, update or delete routine and patches the grid in place instead of reloading
' it.
Imports System.Data.SqlClient

Public Class ErpNominas_Abc_Puestos

    '---------------------------------------------------------------------------------------
    ' pROGRAMA PARA PODER REALIZAR EL PROCESO DE -ALTAS BAJAS Y CONSULTAS- PARA EL PUESTO / 
    '---------------------------------------------------------------------------------------

    'CAMPOS DE LA TABLA NOMINA PUESTOS : 
    ' DESCRIPCION DEL PUESTO 
    ' SALARIO BASE DIARIO 
    ' ESTATUS DEL PUESTO 

    'DECLARACION DE VARIABLES PARA LOS DIFERENTES MOVIMIENTOS
    Dim AccionPuestos As Integer
    ''' <summary>
    ''' Id of the position taken from the ColId_Puesto cell of the current grid row by the modify,
    ''' view and delete buttons. AccionPuestos, declared just above, holds the pending action code
    ''' that CmdAceptar_Click and CmdCancela_Click branch on.
    ''' </summary>
    Dim Puesto As String


    Private Sub FormateaGrid()

        On Error GoTo L0
        ' Columns are looked up by designer name, so renaming a grid column makes this throw, and
        ' the handler below reports it.
        Grid.Columns("ColEmpleados").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSueldoDiario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub

    Private Sub ErpAbcNom_Puestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then

            '-----------------------------------------------
            'Evalua las acciones que puede hacer en el form
            '-----------------------------------------------
            EvaluarAcciones(Name, CmdAgregar, CmdModificar, CmdConsultar, CmdEliminar)
        End If

        'Ahora cargamos las opciones iniciales del grid
        On Error GoTo L0
        'Formateamos grid
        FormateaGrid()
        ' Double buffering reduces flicker while RellenaGrid adds rows one by one.
        Me.DoubleBuffered = True
        Barra.Value = Barra.Maximum
        'Precargamos con todos
        CboEstatusConsulta.SelectedIndex = 0
        'cargamos los datos
        RellenaGrid()
        'ocultar barra de progreso
        Barra.Value = Barra.Maximum
        Exit Sub
L0:
        MsgBox(Err.Description, vbCritical, "Error al cargar los valores iniciales")
    End Sub

    Private Sub ErpAbcNom_Puestos_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Any error in a resize step is ignored, so a failed height assignment does not show a
        ' message on every size change.
        On Error Resume Next
        SSTab.Height = Me.Height - Panel_inferior.Height
        ' The grid takes the tab height minus the filter panel, with 35 pixels left over for the
        ' tab headers and margins.
        Grid.Height = SSTab.Height - Panel_consultas.Height - 35
    End Sub

    Private Sub BtnExportarAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then

            Me.Cursor = Cursors.WaitCursor
            ' Exporta_a_Excel receives the grid itself, so it works on the rows currently shown,
            ' including the totals row.
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub BtnChecarVistaColumnas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChecarVistaColumnas.Click
        On Error Resume Next
        'Llenamos el filtro del formulario erp_abc_grid_vistas con los elementos seleccionados en el grid
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)

        'Mandamos la id_formulario para saber el molde en el que baamos a configuar
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        ' The form and grid names are written into the dialog before ShowDialog, so the dialog can
        ' find the saved view for this grid when it opens.
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
        Erp_Grid_Vistas.ShowDialog()

        'Aplicamos cambio de vista
        If glb_actualiza_vista_columnas_todos Then
            ' Column visibility is reapplied only when the dialog has set the global
            ' glb_actualiza_vista_columnas_todos flag.
            ChecaColumnas(Grid, Name)
        End If
    End Sub

    Private Sub SubMenuPersonalizarVista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuPersonalizarVista.Click
        BtnChecarVistaColumnas_Click(sender, e)
    End Sub

    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        BtnExportarAExcel_Click(sender, e)
    End Sub

    Private Sub SubMenuSeleccionPorCelda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuSeleccionPorCelda.Click
        ' The two selection-mode menu items are kept mutually exclusive by setting both Checked
        ' flags on every click.
        Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = False
        SubMenuSeleccionPorCelda.Checked = True
    End Sub

    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionPorCelda.Checked = False
    End Sub

    Private Sub ActivaControles()
        ' Only the three editable fields are enabled here; the audit fields TxtFum and
        ' TxtId_Usuario, which DesActivaControles turns off, are not turned back on.
        TxtPuesto.Enabled = True
        CmbEstatus.Enabled = True
        NumSalarioDiario.Enabled = True
    End Sub

    Private Sub DesActivaControles()
        TxtPuesto.Enabled = False
        CmbEstatus.Enabled = False
        NumSalarioDiario.Enabled = False
        TxtFum.Enabled = False
        TxtId_Usuario.Enabled = False
    End Sub

    Private Sub ActivaAcciones()
        ' Browse mode enables these action buttons; capture mode enables Aceptar/Cancela instead,
        ' and every handler switches the two groups together.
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
    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub


    Private Sub Limpiar_valores()
        TxtPuesto.Text = ""
        TxtId_Puesto.Text = ""
        ' The string "0.00" is converted implicitly to the control's numeric Value.
        NumSalarioDiario.Value = "0.00"
        ' A newly cleared record defaults to ACTIVO, which is also the status that RellenaGrid
        ' leaves uncoloured.
        CmbEstatus.Text = "ACTIVO"
        TxtGlb_Nombre_Equipo_Pc.Text = ""
        TxtFum.Text = ""
        TxtId_Usuario.Text = ""
    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAgregar.Click
        ' 1 marks an add; CmdAceptar_Click and TxtPuesto_LostFocus both check this code.
        AccionPuestos = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()

        ' Clearing comes first so the machine name, timestamp and user id set next are not wiped
        ' out.
        Limpiar_valores()
        TxtGlb_Nombre_Equipo_Pc.Text = Trim(glb_nombre_equipo_pc)
        TxtFum.Text = Format(Date.Now, "dd/MM/yyyy HH:mm")
        TxtId_Usuario.Text = Trim(Glb_Id_Usuario)

        SSTab.SelectedTab = TabCaptura
        Me.Text = "AGREGAR PUESTO DE NOMINA"
    End Sub

    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionPuestos = 2
        ' The id comes from the row holding the current cell, so the whole row counts as selected
        ' even in cell-selection mode.
        Puesto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Puesto").Value.ToString
        ' The record is loaded from the database rather than from the grid cells, so the capture
        ' tab shows the stored values even if the grid is stale.
        If TraerDatos_Nom_Puestos(Puesto) Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = "MODIFICAR PUESTO DE NOMINA"
        Else
            MsgBox("El puesto seleccionado no se localizo, refresca datos e intenta de nuevo", vbCritical, "Puesto no localizado")
        End If
    End Sub

    Private Sub CmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConsultar.Click
        ' RellenaGrid always appends a totals row, so a count of 1 means the grid holds no
        ' positions.
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionPuestos = 3
        Puesto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Puesto").Value.ToString
        If TraerDatos_Nom_Puestos(Puesto) Then
            ' View mode loads the same record as modify but leaves every field disabled; Aceptar
            ' then only returns to the grid.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = "CONSULTAR PUESTO DE NOMINA"
        Else
            MsgBox("El puesto seleccionado no se localizo, refresca los datos e intenta de nuevo", vbCritical, "Puesto no localizado")
        End If
    End Sub

    Private Sub CmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEliminar.Click

        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionPuestos = 4
        Puesto = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Puesto").Value.ToString
        If TraerDatos_Nom_Puestos(Puesto) Then
            ' Delete skips the capture tab and calls the accept handler directly, where case 4
            ' asks for confirmation. The title set next is overwritten by the row count at the end
            ' of that handler.
            DesActivaControles()
            Me.Text = "ELIMINAR PUESTO DE NOMINA"
            CmdAceptar_Click(sender, e)
        Else
            MsgBox("El puesto seleccionado no se localizo, refresca los datos e intenta de nuevo", vbCritical, "Puesto no localizado")
        End If


    End Sub

    Private Sub RellenaGrid()

        Dim TotalEmpleados As Integer
        On Error GoTo L0

        Dim Sqlstmt As String
        ' EstableceSql decides which WHERE clauses appear; the three parameters below are always
        ' added even if a clause does not use them.
        Sqlstmt = EstableceSql()
        Dim sqlCmd As New SqlCommand(Sqlstmt, Glb_cnnServer)
        sqlCmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        sqlCmd.Parameters.AddWithValue("@Filtro", Trim(TxtFiltro.Text))
        sqlCmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        Dim Registro As SqlDataReader
        ' The reader stays open until Close further down, so no other command can run on
        ' Glb_cnnServer while the grid is being filled.
        Registro = sqlCmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' The grid, the counter and the progress bar's maximum are reset together, so each refill
        ' starts from zero rather than adding to the previous run.
        Grid.Rows.Clear()
        glb_contador = 0
        Barra.Maximum = 0

        If Registro.HasRows Then
            While Registro.Read
                'Agregamos un nuevo renglon al grid con los datos
                Grid.Rows.Add(Trim(Registro!id_puesto), _
                              Trim(Registro!descripcion), _
                              Trim(Registro!empleados), _
                              FormatNumber(Registro!sueldo_diario, 2), _
                              Trim(Registro!estatus), _
                              Format(Registro!fum, "dd/MM/yyyy HH:mm"), _
                              Trim(Registro!id_usuario))

                'Checa estatus para dar color a la fila
                If Trim(Registro!estatus) <> "ACTIVO" Then
                    ' Any status other than ACTIVO, such as the 'Eliminado' value written by
                    ' Elimina_Nom_Puestos, turns the row pink.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                glb_contador += 1
                ' Maximum is raised before Value on every row, so Value never goes past Maximum
                ' and never raises an out-of-range error.
                Barra.Maximum += 1
                Barra.Value += 1

                ' Running sum for the totals row: for example, positions with 2, 0 and 5 active
                ' employees give 7.
                TotalEmpleados = TotalEmpleados + Valor(Registro!empleados)
            End While
        End If
        Registro.Close()
        sqlCmd.Dispose()
        ' With no rows the maximum would still be 0, so it is set to 1 and the bar shows as full.
        If Barra.Maximum = 0 Then Barra.Maximum = 1
        Barra.Value = Barra.Maximum

        Text = "(" & Trim(glb_contador) & ") PUESTOS DE NOMINA"
        Me.Cursor = Cursors.Default

        ' The totals row is blank except for the employee column, and stays the last grid row
        ' until the next refill.
        Grid.Rows.Add("", "", FormatNumber(TotalEmpleados, 0), "", "", "", "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub
L0:
        ' The reader is closed on error so that later commands on the shared connection are not
        ' blocked by an open reader.
        If Registro IsNot Nothing AndAlso Not Registro.IsClosed Then Registro.Close()
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
    End Sub

    Private Function EstableceSql()

        Dim Sqlstmt As String = ""
        ' The column aliases read by RellenaGrid (id_puesto, descripcion, empleados,
        ' sueldo_diario, estatus, fum, id_usuario) must match the names selected here.
        Sqlstmt += " Select np.id_puesto, "
        Sqlstmt += " np.sueldo_diario, "
        Sqlstmt += " np.estatus,       "
        Sqlstmt += " np.descripcion,      "
        Sqlstmt += " np.fum, np.id_usuario,        "
        ' Correlated subquery: it counts only ACTIVO employees of this position whose link to the
        ' current company in Nom_Rel_Emp_Emp has Estatus 1.
        Sqlstmt += " (Select Coalesce(Count(*),0)  "
        Sqlstmt += " From  Nom_Empleados ne    "
        Sqlstmt += " Inner Join Nom_Rel_Emp_Emp R ON ne.Id_Empleado  =R.Id_Empleado  "
        Sqlstmt += " AND R.Id_Empresa =@Id_Empresa and R.Estatus=1"
        Sqlstmt += " Where ne.id_puesto   = np.id_puesto"
        Sqlstmt += " And   ne.estatus  = 'ACTIVO'  ) As empleados "
        Sqlstmt += " From  Nom_Puestos np     "
        ' Rows with id_puesto -1 are always left out of the list.
        Sqlstmt += " Where np.id_puesto <>-1 "

        'filtros
        If Len(Trim(TxtFiltro.Text)) >= 0 Then
            Sqlstmt += " And np.descripcion Like '%' + @Filtro + '%'     "
        End If

        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sqlstmt += " And  np.estatus = @Estatus "
        End If

        Sqlstmt += " Order by np.id_puesto asc "

        ' The result is returned through the function name, with no declared type, so callers
        ' receive an Object that holds the SQL string.
        EstableceSql = Sqlstmt
    End Function

    Public Function TraerDatos_Nom_Puestos(ByVal VarPuesto As String) As Boolean

        On Error GoTo L0
        Dim Sqlstmt As String = ""
        Sqlstmt += " Select           "
        Sqlstmt += " np.id_puesto,       "
        Sqlstmt += " np.sueldo_diario,"
        Sqlstmt += " np.descripcion,   "
        Sqlstmt += " np.estatus,      "
        Sqlstmt += " np.fum,          "
        Sqlstmt += " np.id_usuario    "
        Sqlstmt += " From  Nom_Puestos np   "
        ' The id is passed as a parameter, so the string taken from the grid cell is never spliced
        ' into the SQL text.
        Sqlstmt += " Where np.id_puesto  = @Id_Puesto"
        Sqlstmt += " Order by np.id_puesto         "


        Dim sqlCmd As New SqlCommand(Sqlstmt, Glb_cnnServer)
        sqlCmd.Parameters.AddWithValue("@Id_Puesto", Trim(VarPuesto))
        Dim Registro As SqlDataReader
        Registro = sqlCmd.ExecuteReader
        ' The result is set to False before any row is read, so the early exit on an empty result
        ' reports 'not found' to the calling button.
        TraerDatos_Nom_Puestos = False

        If Registro.HasRows = False Then
            Registro.Close()
            sqlCmd.Dispose()
            Exit Function
        End If

        ' Only the first row is read; the filter on the id means at most one is expected.
        Registro.Read()

        TxtId_Puesto.Text = Trim(Registro!id_puesto)
        TxtPuesto.Text = Trim(Registro!descripcion)
        ' The value is written through Text rather than Value, so the numeric control parses the
        ' two-decimal formatted string.
        NumSalarioDiario.Text = FormatNumber(Registro!sueldo_diario, 2)
        CmbEstatus.Text = Trim(Registro!estatus)
        TxtFum.Text = Format(Registro!fum, "dd/MM/yyyy HH:mm:ss")
        TxtId_Usuario.Text = Trim(Registro!id_usuario)

        Registro.Close()
        sqlCmd.Dispose()
        Return True
L0:
        ' On error the reader is closed, the function returns False, and the caller then shows its
        ' own 'not found' message after this one.
        If Registro IsNot Nothing AndAlso Not Registro.IsClosed Then Registro.Close()
        TraerDatos_Nom_Puestos = False
        MsgBox(Err.Description, vbCritical, "Error al traer los datos del puesto")

    End Function

    Private Function Inserta_Nom_Puestos() As Integer

        On Error GoTo L0
        Dim Sqlstmt As String = ""
        Dim IntAfectados As Integer

        Sqlstmt += " Insert Into     "
        Sqlstmt += " Nom_Puestos "
        Sqlstmt += " ( "
        Sqlstmt += " descripcion, "
        Sqlstmt += " sueldo_diario,  "
        Sqlstmt += " fecha_alta,     "
        Sqlstmt += " estatus,        "
        Sqlstmt += " fum  ,          "
        Sqlstmt += " id_usuario )    "
        Sqlstmt += " Values     (    "
        Sqlstmt += " @Descripcion,            "
        Sqlstmt += " @Sueldo_Diario,   "
        ' The high-date and last-change dates are built from the client clock as literals in the
        ' SQL text, not as parameters.
        Sqlstmt += " '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "',"
        Sqlstmt += " @Estatus,           "
        Sqlstmt += " '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "',"
        Sqlstmt += " @Id_Usuario)            "
        ' SCOPE_IDENTITY returns the identity created by this insert in this scope, and the
        ' @Id_Puesto output parameter carries it back.
        Sqlstmt += " ; Set @Id_Puesto = SCOPE_IDENTITY() "

        Dim sqlCmd As New SqlCommand(Sqlstmt, Glb_cnnServer)
        sqlCmd.Parameters.AddWithValue("@Descripcion", Trim(TxtPuesto.Text))
        sqlCmd.Parameters.AddWithValue("@Sueldo_Diario", Valor(NumSalarioDiario.Value))
        sqlCmd.Parameters.AddWithValue("@Estatus", Trim(CmbEstatus.Text))
        sqlCmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        ' The output parameter must be declared before ExecuteNonQuery for its value to be
        ' readable afterwards.
        sqlCmd.Parameters.Add("@Id_Puesto", System.Data.SqlDbType.BigInt).Direction = System.Data.ParameterDirection.Output
        ' ExecuteNonQuery returns the insert's row count, so a successful insert gives 1, which is
        ' the value CmdAceptar_Click checks for.
        IntAfectados = sqlCmd.ExecuteNonQuery()
        TxtId_Puesto.Text = Trim(sqlCmd.Parameters("@Id_Puesto").Value.ToString)
        sqlCmd.Dispose()
        Return IntAfectados
L0:

        ' On error the function returns -1, which is never 1, so the caller skips all grid and
        ' screen updates.
        Inserta_Nom_Puestos = -1
        MsgBox(Err.Description, vbCritical, "Error al insertar el puesto de la nomina")
    End Function

    Private Function Modifica_Nom_Puestos(ByVal VarPuestoOriginal As String, ByVal TransaSql As SqlClient.SqlTransaction) As Integer
        On Error GoTo L0
        Dim Sqlstmt As String = ""
        Dim IntAfectados As Integer

        Sqlstmt += " Update Nom_Puestos "
        Sqlstmt += " Set    descripcion = @Descripcion,                    "
        Sqlstmt += " sueldo_diario = @Sueldo_Diario,           "
        Sqlstmt += " estatus       = @Estatus,                   "
        Sqlstmt += " fum           = '" & Format(Date.Now, "yyyy/MM/dd HH:mm") & "',    "
        Sqlstmt += " id_usuario    = @Id_Usuario                     "
        Sqlstmt += " Where  id_puesto = @Id_Puesto"

        ' The command is enlisted in the caller's transaction, so the caller decides whether to
        ' commit or roll back from the returned count.
        Dim sqlCmd As New SqlCommand(Sqlstmt, Glb_cnnServer, TransaSql)
        sqlCmd.Parameters.AddWithValue("@Descripcion", Trim(TxtPuesto.Text))
        sqlCmd.Parameters.AddWithValue("@Sueldo_Diario", Valor(NumSalarioDiario.Value))
        sqlCmd.Parameters.AddWithValue("@Estatus", Trim(CmbEstatus.Text))
        sqlCmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        ' The WHERE uses the id loaded into TxtId_Puesto, not the grid cell, so only the record
        ' shown on the capture tab is updated.
        sqlCmd.Parameters.AddWithValue("@Id_Puesto", Trim(VarPuestoOriginal))
        IntAfectados = sqlCmd.ExecuteNonQuery()
        sqlCmd.Dispose()

        Return IntAfectados
L0:

        Modifica_Nom_Puestos = -1
        MsgBox(Err.Description, vbCritical, "Error al modificar puestos de nomina ")

    End Function

    Private Function Elimina_Nom_Puestos(ByVal VarPuesto As String, ByVal TransaSql As SqlClient.SqlTransaction) As Integer
        On Error GoTo L0
        Dim Sqlstmt As String = ""
        Dim IntAfectados As Integer

        ' The row is not removed: its status becomes 'Eliminado', which takes it out of any list
        ' filtered to ACTIVO.
        Sqlstmt += " update Nom_Puestos   set estatus='Eliminado', id_usuario=@Id_Usuario "
        Sqlstmt += " Where  id_puesto              = @Id_Puesto"

        Dim sqlCmd As New SqlCommand(Sqlstmt, Glb_cnnServer, TransaSql)
        sqlCmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        sqlCmd.Parameters.AddWithValue("@Id_Puesto", Trim(VarPuesto))
        IntAfectados = sqlCmd.ExecuteNonQuery()
        sqlCmd.Dispose()

        Return IntAfectados
L0:

        Elimina_Nom_Puestos = -1
        MsgBox(Err.Description, vbCritical, "Error al eliminar puesto de nomina)")

    End Function
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click

        Dim tran As SqlClient.SqlTransaction

        If AccionPuestos = 1 Then
            ' A description is required only when adding; modify mode goes straight to the update,
            ' even with an empty field.
            If Len(Trim(TxtPuesto.Text)) < 1 Then
                MsgBox("La clave del puesto es obligatoria, verifica la clave", vbCritical, "Falta la clave del puesto")
                Exit Sub
            End If
        End If

        Select Case AccionPuestos
            Case 1
                ' Only a count of exactly 1 counts as success, so both a failed insert (-1) and an
                ' unexpected count leave the capture tab open.
                If Inserta_Nom_Puestos() = 1 Then
                    MsgBox("El puesto : " & Trim(TxtId_Puesto.Text) & " se registro en el sistema correctamente", vbInformation, "El puesto fue registrado correctamente")

                    ' The new row starts with 0 employees and the local time, rather than
                    ' re-reading the database.
                    Grid.Rows.Add(Trim(TxtId_Puesto.Text), _
                                  Trim(TxtPuesto.Text), _
                                  "0", _
                                  FormatNumber(Valor(NumSalarioDiario.Value), 2), _
                                  Trim(CmbEstatus.Text), _
                                  Format(Date.Now, "dd/MM/yyyy HH:mm"), _
                                  Trim(Glb_Usuario))

                    Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()
                End If
            Case 2

                Glb_cnnServer.Dispose()

                tran = Glb_cnnServer.BeginTransaction

                If Modifica_Nom_Puestos(Trim(TxtId_Puesto.Text), tran) = 1 Then

                    tran.Commit()

                    ' The update is applied to the row that holds the current cell, so this
                    ' assumes the selection has not moved since CmdModificar_Click.
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPuesto").Value = Trim(TxtPuesto.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColSueldoDiario").Value = FormatNumber(Valor(NumSalarioDiario.Value), 2)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim(CmbEstatus.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "dd/MM/yyyy HH:mm")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Usuario)

                    Limpiar_valores()
                    SSTab.SelectedTab = TabConsulta
                    ActivaAcciones()
                    DesActivaOpciones()

                Else
                    ' Any count other than 1, including -1 from an error, rolls the transaction
                    ' back, so no partial change is kept.
                    tran.Rollback()
                    MsgBox("Ocurrio un error al modificar el puesto especificado", vbCritical, "Error al modificar el puesto")
                End If


            Case 3 'Consultar
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()


            Case 4 'Eliminar
                ' The confirmation happens here rather than in CmdEliminar_Click; answering No
                ' leaves the record loaded, with the action buttons still enabled.
                If MsgBox("Deseas eliminar la informacion del puesto : " & Trim(TxtPuesto.Text) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar eliminacion del puesto") = MsgBoxResult.Yes Then

                    Glb_cnnServer.Dispose()
                    tran = Glb_cnnServer.BeginTransaction

                    If Elimina_Nom_Puestos(Trim(TxtId_Puesto.Text), tran) = 1 Then
                        tran.Commit()
                        ' The row disappears from the grid at once, even though the database row
                        ' is only flagged as deleted.
                        Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
                        Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        ActivaAcciones()
                        DesActivaOpciones()
                    Else
                        tran.Rollback()
                        MsgBox("Ocurrio un error al eliminar el puesto especificado", vbCritical, "Error al eliminar el puesto")
                    End If
                End If
        End Select

        ' The title counts every grid row, including the totals row.
        Text = "(" & Trim(Grid.Rows.Count) & ") PUESTOS DE NOMINA"

    End Sub

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        Select Case AccionPuestos
            ' All non-view actions share one branch that warns the user before clearing; view mode
            ' returns to the grid without a message.
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", vbExclamation, "Cancelar")
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()

            Case 3 ' Consulta
                Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()

        End Select

        Text = "(" & Trim(Grid.Rows.Count) & ") PUESTOS DE NOMINA"

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The action code is reset before closing, so no pending action survives the form.
        AccionPuestos = 0
        Me.Close()
    End Sub

    Private Sub TxtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFiltro.GotFocus
        pubResalta(TxtFiltro)
    End Sub

    Private Sub Numero_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumSalarioDiario.Enter
        ' NombreNumero is a variable defined outside this form; selecting all of the text lets the
        ' user overwrite the salary by typing.
        NombreNumero = sender
        NombreNumero.Select(0, NombreNumero.Text.Length)
    End Sub

    Private Sub TxtPuesto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPuesto.LostFocus

        If AccionPuestos = 1 Then
            ' Single quotes are doubled because the condition is built as literal SQL text; for
            ' example, O'Neil becomes 'O''Neil'.
            If ExisteValorTabla("Nom_Puestos", "descripcion = '" & Replace(Trim(TxtPuesto.Text), "'", "''") & "' ", Nothing) >= 1 Then
                MsgBox("El puesto : " & Trim(TxtPuesto.Text) & " ya existe en la base de datos", vbCritical, "No puedes registrar puestos con el mismo nombre")
                ' A duplicate name is cleared and focus is returned, so the user must type another
                ' name before saving.
                TxtPuesto.Text = ""
                TxtPuesto.Focus()
            End If
        End If

    End Sub

End Class

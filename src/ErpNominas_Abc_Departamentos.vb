' Keeps the payroll departments of Nom_Departamentos in a grid, and lets the user add, modify,
' view or soft-delete one through a capture tab. The action buttons record the chosen mode in
' AccionDepartamentos and the selected grid key in Departamento. CmdAceptar_Click and
' CmdCancela_Click later read that mode to decide what to run. RellenaGrid runs the query text
' from EstableceSql with parameters taken from the filter controls, then fills the grid and ends
' it with a totals row. Modify and delete run inside a transaction on the shared Glb_cnnServer
' connection and commit only when exactly one row is affected; after each confirmed action the
' grid row is edited in place instead of being reloaded.
Imports System.Data.SqlClient

Public Class ErpNominas_Abc_Departamentos
    ''' <summary>
    ''' Current mode of the form: 1 add, 2 modify, 3 view, 4 delete, and 0 once closing.
    ''' CmdAceptar_Click and CmdCancela_Click branch on it, so every action button must set it
    ''' before either of them runs.
    ''' </summary>
    Dim AccionDepartamentos As Integer
    ''' <summary>
    ''' Key read from the current grid row by the modify, view and delete buttons; it is the value
    ''' TraerDatos_Nom_Departamentos loads, while the later save and delete take the key from
    ''' NumDepartamento instead.
    ''' </summary>
    Dim Departamento As String
    ''' <summary>
    ''' Columns are looked up by name, so renaming a grid column in the designer raises an error
    ''' here; the handler then shows it and the rest of the formatting lines are skipped.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0

        Grid.Columns("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColPercep").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColAnti").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColLimiteEmpleados").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEmpFijos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColEmpEventuales").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Set on the grid's default style, so it reaches every cell, including the totals row that
        ' RellenaGrid appends.
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)

        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
' Shared exit for any formatting error: the message shows and the form keeps loading with whatever
' style was already applied.
L0:     : MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al formatear el grid")
    End Sub

    Private Sub ErpNominas_Abc_Departamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The profile check runs before the error handler below is armed, so an error raised
        ' inside EvaluarAcciones is not routed to L0.
        If UCase(Trim(Glb_TipoPerfil)) = "INCLUYENTE" Then
            Call EvaluarAcciones(Me.Name, CmdAgregar, CmdModificar, CmdConsultar, CmdEliminar)
        End If

        On Error GoTo L0

        Call FormateaGrid()

        Me.DoubleBuffered = True

        ' Each filter list starts on its first item, so the first RellenaGrid call filters and
        ' sorts by whatever those items hold; setting index 0 on an empty list raises an error and
        ' jumps to L0.
        CmbFrecuenciasPagoConsulta.SelectedIndex = 0
        CboOrdenConsulta.SelectedIndex = 0
        CboEstatusConsulta.SelectedIndex = 0

        Call RellenaGrid()

        ' Leaves the progress bar shown as full once the initial load has finished.
        Barra.Value = Barra.Maximum

        Exit Sub
L0:     : MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los valores iniciales")
    End Sub

    Private Sub ErpNominas_Abc_Departamentos_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Resize errors are ignored so that dragging the form never pops up a message.
        On Error Resume Next

        ' The tab control takes the form height minus the actions frame, and the grid takes that
        ' minus the filter frame and a 35-pixel margin; for example a 600 form with an 80 frame
        ' gives a 520 tab, and a 100 filter frame then gives a 385 grid.
        SSTab.Height = Me.Height - FrameAcciones.Height
        Grid.Height = SSTab.Height - FrameConsultas.Height - 35

    End Sub

    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        ' Export runs only after a Yes answer, with the wait cursor shown for the whole time
        ' Exporta_a_Excel takes.
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    'Gestion de las vistas guardadas
    Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs) Handles BtnChecarVistaColumnas.Click
        ' Any failure while preparing or showing the views dialog is skipped and execution
        ' continues with the next line.
        On Error Resume Next

        ' The views form receives this grid's current column filter and the names of this form and
        ' grid, which identify the saved view.
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)

        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
        ' ShowDialog blocks until the views form closes, so the global flag checked below already
        ' holds the dialog's outcome.
        Erp_Grid_Vistas.ShowDialog()

        ' ChecaColumnas reapplies the column layout to this grid only when the dialog left the
        ' global flag set.
        If glb_actualiza_vista_columnas_todos = True Then
            Call ChecaColumnas(Grid, Me.Name)
        End If
    End Sub
    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        ' The context-menu entry reuses the button handler, so both paths behave the same.
        Call BtnChecarVistaColumnas_Click(sender, e)
    End Sub
    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        ' Same export path as the button, including the Yes/No question.
        Call BtnExportarAExcel_Click(sender, e)
    End Sub
    Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
        ' The two selection-mode menu items are kept mutually exclusive by setting both check
        ' marks on every click.
        Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = False
        SubMenuSeleccionPorCelda.Checked = True
    End Sub
    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        ' Full-row selection mode; the check marks are swapped to match.
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionPorCelda.Checked = False
    End Sub


    ''' <summary>
    ''' Unlocks every capture field; the modify path disables NumDepartamento again right after this
    ''' call because the key must not change.
    ''' </summary>
    Private Sub ActivaControles()
        NumDepartamento.Enabled = True
        TxtLimiteEmpleados.Enabled = True
        TxtLimitePercepciones.Enabled = True
        TxtObservaciones.Enabled = True
        CmbFrecuenciaPago.Enabled = True
        CmbEstatus.Enabled = True
        TxtNombre.Enabled = True
        CmbAnticipos.Enabled = True
    End Sub
    ''' <summary>
    ''' Makes the capture fields read-only, which view and delete rely on to show a loaded
    ''' department without letting it be edited.
    ''' </summary>
    Private Sub DesActivaControles()
        NumDepartamento.Enabled = False
        TxtLimiteEmpleados.Enabled = False
        TxtLimitePercepciones.Enabled = False
        TxtObservaciones.Enabled = False
        CmbFrecuenciaPago.Enabled = False
        CmbEstatus.Enabled = False
        TxtNombre.Enabled = False
        CmbAnticipos.Enabled = False
    End Sub
    ''' <summary>
    ''' The action buttons and the accept/cancel pair are switched in opposite pairs by every
    ''' handler, so only one set is usable at a time.
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdAgregar.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdEliminar.Enabled = True
    End Sub
    ''' <summary>
    ''' Accept and cancel become usable only while an action is in progress.
    ''' </summary>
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

    ''' <summary>
    ''' These defaults (zero limits, QUINCENAL, ACTIVO, NO) become the inserted values if the user
    ''' saves a new department without changing them.
    ''' </summary>
    Private Sub Limpiar_valores()
        NumDepartamento.Text = ""
        TxtLimiteEmpleados.Text = "0"
        TxtLimitePercepciones.Text = "0"
        TxtObservaciones.Text = ""
        CmbFrecuenciaPago.Text = "QUINCENAL"
        CmbEstatus.Text = "ACTIVO"
        TxtNombre.Text = ""
        CmbAnticipos.Text = "NO"
        ' The display-only audit fields are also cleared; the add button refills them right after
        ' calling this.
        TxtGlb_Nombre_Equipo_Pc.Text = ""
        TxtFum.Text = ""
        TxtId_Usuario.Text = ""
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        ' Rebuilds the grid from the database with the current filters, dropping any rows that
        ' were added or edited in place.
        Call RellenaGrid()
    End Sub

    ''' <summary>
    ''' Returns only SQL text with placeholders; RellenaGrid binds the values. Two correlated
    ''' subqueries count the active employees of each department who are linked to the current
    ''' company through Nom_Rel_Emp_Emp with Estatus 1, split into tipo FIJO and every other tipo.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim Sql As String = ""

        Sql = Sql & " Select     "
        Sql = Sql & " nd.cve_depto,"
        Sql = Sql & " nd.descripcion, "
        Sql = Sql & " nd.limite_empleados,               "
        Sql = Sql & " nd.limite_percepciones,            "
        Sql = Sql & " nd.limite_percepciones_eventuales, "
        ' COUNT never yields NULL, so each department shows 0 when it has no matching employees.
        Sql = Sql & " (Select CoalEsce(Count(*),0)       "
        Sql = Sql & " From   Nom_Empleados ne        "
        Sql = Sql & " Inner Join Nom_Rel_Emp_Emp R ON ne.Id_Empleado  =R.Id_Empleado  "
        Sql = Sql & " AND R.Id_Empresa = @Id_Empresa and R.Estatus=1"
        Sql = Sql & " Where  ne.cve_depto = nd.cve_depto   "
        Sql = Sql & " And    ne.estatus = 'ACTIVO'       "
        Sql = Sql & " And    ne.tipo = 'FIJO')           "
        Sql = Sql & " As empleados_fijos,                "
        Sql = Sql & " (Select CoalEsce(Count(*),0)       "
        Sql = Sql & " From   Nom_Empleados ne        "
        Sql = Sql & " Inner Join Nom_Rel_Emp_Emp R ON ne.Id_Empleado  =R.Id_Empleado  "
        Sql = Sql & " AND R.Id_Empresa = @Id_Empresa and R.Estatus=1"
        Sql = Sql & " Where  ne.cve_depto= nd.cve_depto "
        Sql = Sql & " And    ne.estatus = 'ACTIVO'       "
        Sql = Sql & " And    ne.tipo <> 'FIJO')  "
        Sql = Sql & " As empleados_eventuales,   "
        Sql = Sql & " nd.anticipos,              "
        Sql = Sql & " nd.frecuencia_pago,        "
        Sql = Sql & " nd.observaciones,          "
        Sql = Sql & " nd.estatus,                "
        Sql = Sql & " nd.fum, nd.id_usuario      "
        Sql = Sql & " From  Nom_Departamentos nd     "

        'Comprobamos que filtro nos solicita el usuario
        Sql = Sql & " Where nd.cve_depto <> '' "


        'Comprobamos si usamos el filtro de nombre de departamento
        If Len(Trim(TxtFiltro.Text)) >= 1 Then
            ' The name filter is added only when the trimmed text is not empty. RellenaGrid binds
            ' all four parameters anyway, and any that the text does not reference are simply
            ' unused.
            Sql = Sql & " And nd.descripcion Like @Filtro     "
        End If

        'Comprobamos si usamos el filtro de la frecuencia de pago del dpto
        If Trim(CmbFrecuenciasPagoConsulta.Text) <> "" And Trim(CmbFrecuenciasPagoConsulta.Text) <> "TODOS" And Trim(CmbFrecuenciasPagoConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And nd.frecuencia_pago = @FrecuenciaPago"
        End If

        'Comprobamos si usamos el filtro del estatus del dpto
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And nd.estatus = @Estatus"
        End If

        'Definimos el tipo de orden para este query
        If Trim(CboOrdenConsulta.Text) = "NOMBRE" Then
            ' Any order choice other than NOMBRE, a blank one included, sorts by department key.
            Sql = Sql & " Order By nd.descripcion   "
        Else
            Sql = Sql & " Order By nd.cve_depto  "
        End If

        'Entregamos el sql de consulta de departamentos de nomina
        Return Sql

    End Function

    ''' <summary>
    ''' Rows are added one per department, non-ACTIVO rows are tinted pink, the employee limits and
    ''' counts are summed, and a totals row is appended last. A successful load therefore always
    ''' leaves at least one row, which is why the action buttons treat a count of one as an empty
    ''' list.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0

        Dim Sql As String = EstableceSql()
        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer)
        ' Concatenating with an empty string turns the company id into text and turns Nothing into
        ' an empty string.
        Consulta.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        ' Wildcards on both sides make this a contains match: typing ventas searches for %ventas%.
        Consulta.Parameters.AddWithValue("@Filtro", "%" & Trim(TxtFiltro.Text) & "%")
        Consulta.Parameters.AddWithValue("@FrecuenciaPago", Trim(CmbFrecuenciasPagoConsulta.Text))
        Consulta.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        ' The reader keeps the shared connection busy until it is closed, so it is closed both on
        ' the normal path and in the error handler before any other command can use that
        ' connection.
        Dim PLector As SqlDataReader = Consulta.ExecuteReader

        Dim total_limite_empleados As Integer
        Dim total_empleados_fijos As Integer
        Dim total_empleados_eventuales As Integer

        Me.Cursor = Cursors.WaitCursor
        ' The old rows are removed only after the query has executed, so a failing query leaves
        ' the previous contents in the grid.
        Grid.Rows.Clear()

        glb_contador = 0
        Barra.Value = 0
        If PLector.HasRows Then
            While PLector.Read

                ' The values must follow the grid's column order: key, name, employee limit,
                ' fixed, eventual, perceptions limit, advances, frequency, status, last change and
                ' user.
                Grid.Rows.Add( _
                              Trim(PLector!cve_depto), _
                              Trim(PLector!descripcion), _
                              FormatNumber(PLector!limite_empleados, 0), _
                              Trim(PLector!empleados_fijos), _
                              Trim(PLector!empleados_eventuales), _
                              FormatNumber(PLector!limite_percepciones, 0), _
                              Trim(PLector!anticipos), _
                              Trim(PLector!frecuencia_pago), _
                              Trim(PLector!estatus), _
                              Format(PLector!fum, "dd/MM/yyyy HH:mm"), _
                              Trim(PLector!id_usuario))
                ' Any status other than ACTIVO, such as ELIMINADO after a soft delete, is
                ' highlighted in pink.
                If Trim(PLector!estatus) <> "ACTIVO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If

                ' Only the employee limit and the two head counts are totalled; the perceptions
                ' limit has no total.
                total_limite_empleados = total_limite_empleados + PLector!limite_empleados
                total_empleados_fijos = total_empleados_fijos + PLector!empleados_fijos
                total_empleados_eventuales = total_empleados_eventuales + PLector!empleados_eventuales

                glb_contador = glb_contador + 1
                ' The row count is not known in advance, so Maximum is raised one step ahead of
                ' Value on each row; after three rows both equal 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1

            End While
        End If
        Barra.Value = Barra.Maximum

        PLector.Close()
        Consulta.Dispose()

        ' The title carries the number of department rows read, for example (12) DEPARTAMENTOS DE
        ' NOMINA, and excludes the totals row.
        Me.Text = "(" & Trim(glb_contador) & ") DEPARTAMENTOS DE NOMINA"

        Me.Cursor = Cursors.Default

        'Anexamos fila espacio
        Grid.Rows.Add("", "", FormatNumber(total_limite_empleados, 0), FormatNumber(total_empleados_fijos, 0), FormatNumber(total_empleados_eventuales, 0), "", "", "", "")
        ' The light blue tint tells the totals row apart from the department rows.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue

        Exit Sub
' On error the cursor is restored and the reader is closed if it is still open, so the shared
' connection stays usable for the next command.
L0:     : Me.Cursor = Cursors.Default
        If PLector IsNot Nothing AndAlso Not PLector.IsClosed Then PLector.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid de departamentos de nomina")
    End Sub

    ''' <summary>
    ''' Loads one department by key into the capture controls. It returns True when the row exists,
    ''' and returns False when there is no row or an error occurs.
    ''' </summary>
    Public Function TraerDatos_Nom_Departamentos(ByVal VarDepartamento As String) As Boolean
        On Error GoTo L0

        Dim Sql As String = ""

        Sql = Sql & " Select             "
        Sql = Sql & " nd.cve_depto,   "
        Sql = Sql & " nd.descripcion,         "
        Sql = Sql & " nd.limite_empleados,      "
        Sql = Sql & " nd.limite_horas_extras,   "
        Sql = Sql & " nd.anticipos,      "
        Sql = Sql & " nd.limite_percepciones,   "
        Sql = Sql & " nd.limite_percepciones_eventuales,    "
        Sql = Sql & " nd.frecuencia_pago,       "
        Sql = Sql & " nd.observaciones,  "
        Sql = Sql & " nd.estatus,        "
        Sql = Sql & " nd.fum,            "
        Sql = Sql & " nd.id_usuario      "
        Sql = Sql & " From   Nom_Departamentos nd "
        Sql = Sql & " Where  nd.cve_depto            = @cve_depto"
        Sql = Sql & " Order  By nd.cve_depto       "

        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer)
        Consulta.Parameters.AddWithValue("@cve_depto", Trim(VarDepartamento))
        Dim Rs As SqlDataReader = Consulta.ExecuteReader
        ' The function starts out as False, so leaving through any path that assigns nothing also
        ' reports not found.
        TraerDatos_Nom_Departamentos = False
        ' No matching row makes modify, view and delete show their not-located message.
        If Not Rs.HasRows Then
            Rs.Close()
            Consulta.Dispose()
            Return False
        Else
            ' Only the first row is read; the key condition is expected to match a single
            ' department.
            Rs.Read()
            NumDepartamento.Text = Rs!cve_depto
            TxtNombre.Text = Trim(Rs!descripcion)
            TxtLimiteEmpleados.Text = Trim(Rs!limite_empleados)
            ' The perceptions limit is shown rounded to a whole number in the regional number
            ' format.
            TxtLimitePercepciones.Text = FormatNumber(Rs!limite_percepciones, 0)
            CmbAnticipos.Text = Trim(Rs!anticipos)
            CmbEstatus.Text = Trim(Rs!estatus)
            CmbFrecuenciaPago.Text = Trim(Rs!frecuencia_pago)
            TxtObservaciones.Text = Trim(Rs!observaciones)
            ' The last-change stamp is shown as day/month/year with hours and minutes.
            TxtFum.Text = Format(Rs!fum, "dd/MM/yyyy HH:mm")
            TxtId_Usuario.Text = Trim(Rs!id_usuario)
            Rs.Close()
            Consulta.Dispose()

            Return True
        End If

' Reached only on an error, because both branches above return first; the reader is closed here if
' it is still open.
L0:     : TraerDatos_Nom_Departamentos = False
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer los datos del departamento")
    End Function

    ''' <summary>
    ''' Inserts the capture fields as a new department and returns the number of rows affected. A
    ''' blank key returns the Integer default of 0 without running anything, and an error returns 0
    ''' too, so CmdAceptar_Click updates the grid only on 1.
    ''' </summary>
    Private Function Inserta_Nom_Departamentos() As Integer
        On Error GoTo L0

        If Len(Trim(NumDepartamento.Text)) < 1 Then
            MsgBox("La Clave del Departamento es Obligatorio, Verifica ", vbCritical, "Falta Clave Departamento")
            Exit Function
        End If

        Dim Sql As String = ""

        Sql = Sql & " Insert Into           "
        Sql = Sql & " Nom_Departamentos "
        Sql = Sql & " ("
        Sql = Sql & " cve_depto,        "
        Sql = Sql & " descripcion,          "
        Sql = Sql & " observaciones,        "
        Sql = Sql & " limite_empleados,     "
        Sql = Sql & " anticipos,            "
        Sql = Sql & " limite_percepciones,  "
        Sql = Sql & " frecuencia_pago,      "
        Sql = Sql & " glb_nombre_equipo_pc, "
        Sql = Sql & " glb_usuario_hosting,  "
        Sql = Sql & " estatus,              "
        Sql = Sql & " fum,                  "
        Sql = Sql & " id_usuario  )         "
        Sql = Sql & " Values      (         "

        Sql = Sql & " @cve_depto,  "
        Sql = Sql & " @nombre,         "
        Sql = Sql & " @observaciones,  "
        Sql = Sql & " @limite_empleados,"
        Sql = Sql & " @anticipos,      "
        Sql = Sql & " @limite_percepciones,"
        Sql = Sql & " @frecuencia_pago, "
        Sql = Sql & " @glb_nombre_equipo_pc,      "
        Sql = Sql & " @glb_usuario_hosting,       "
        Sql = Sql & " @estatus,        "
        Sql = Sql & " @fum,  "
        Sql = Sql & " @id_usuario)                  "

        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer)
        ' Every value is trimmed; the two limits are passed as the text typed, and the server
        ' converts them to the column types.
        Consulta.Parameters.AddWithValue("@cve_depto", Trim(NumDepartamento.Text))
        Consulta.Parameters.AddWithValue("@nombre", Trim(TxtNombre.Text))
        Consulta.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        Consulta.Parameters.AddWithValue("@limite_empleados", Trim(TxtLimiteEmpleados.Text))
        Consulta.Parameters.AddWithValue("@anticipos", Trim(CmbAnticipos.Text))
        Consulta.Parameters.AddWithValue("@limite_percepciones", Trim(TxtLimitePercepciones.Text))
        Consulta.Parameters.AddWithValue("@frecuencia_pago", Trim(CmbFrecuenciaPago.Text))
        ' The machine name and hosting user come from globals and are stored with the new row for
        ' auditing.
        Consulta.Parameters.AddWithValue("@glb_nombre_equipo_pc", Trim(glb_nombre_equipo_pc))
        Consulta.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        Consulta.Parameters.AddWithValue("@estatus", Trim(CmbEstatus.Text))
        ' The change stamp is sent as year/month/day text with hours and minutes, and the server
        ' converts it.
        Consulta.Parameters.AddWithValue("@fum", Format(Date.Now, "yyyy/MM/dd HH:mm"))
        Consulta.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        ' ExecuteNonQuery returns the number of inserted rows, which becomes the function result.
        Inserta_Nom_Departamentos = Consulta.ExecuteNonQuery

        Consulta.Dispose()

        Exit Function
' On error the result is 0, so the caller leaves the form in capture mode with the entered values
' kept.
L0:     : Inserta_Nom_Departamentos = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al insertar el departamento de nomina")
    End Function

    ''' <summary>
    ''' Updates every editable field except the key. It runs inside the caller's transaction and
    ''' returns the affected row count, or -1 on error, so the caller commits only on exactly 1.
    ''' </summary>
    Private Function Modifica_Nom_Departamentos(ByVal VarDepartamento As String, ByVal TransaSql As SqlTransaction) As Integer
        On Error GoTo L0

        Dim Sql As String = ""

        Sql = Sql & " Update Nom_Departamentos Set "
        Sql = Sql & " descripcion             = @descripcion,            "
        Sql = Sql & " observaciones      = @observaciones,            "
        Sql = Sql & " limite_empleados   = @limite_empleados,   "
        Sql = Sql & " anticipos          = @anticipos,         "
        Sql = Sql & " limite_percepciones= @limite_percepciones,"
        Sql = Sql & " frecuencia_pago    = @frecuencia_pago,    "
        Sql = Sql & " estatus                = @estatus,       "
        Sql = Sql & " fum = @fum,           "
        Sql = Sql & " id_usuario         = @id_usuario                "
        Sql = Sql & " Where departamento = @departamento               "

        ' The transaction has to be attached to the command because the shared connection holds an
        ' open transaction, and SqlClient refuses to run a command on it without one.
        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer, TransaSql)
        Consulta.Parameters.AddWithValue("@descripcion", Trim(TxtNombre.Text))
        Consulta.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        Consulta.Parameters.AddWithValue("@limite_empleados", Trim(TxtLimiteEmpleados.Text))
        Consulta.Parameters.AddWithValue("@anticipos", Trim(CmbAnticipos.Text))
        Consulta.Parameters.AddWithValue("@limite_percepciones", Trim(TxtLimitePercepciones.Text))
        Consulta.Parameters.AddWithValue("@frecuencia_pago", Trim(CmbFrecuenciaPago.Text))
        Consulta.Parameters.AddWithValue("@estatus", Trim(CmbEstatus.Text))
        ' The stamp here also carries seconds.
        Consulta.Parameters.AddWithValue("@fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Consulta.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        Consulta.Parameters.AddWithValue("@departamento", Trim(VarDepartamento))
        Modifica_Nom_Departamentos = Consulta.ExecuteNonQuery
        Consulta.Dispose()

        Exit Function
L0:     : Modifica_Nom_Departamentos = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al modificar el departamento de nomina")
    End Function

    ''' <summary>
    ''' Soft delete: the row is kept and only its status becomes ELIMINADO. It returns the affected
    ''' row count, or -1 on error.
    ''' </summary>
    Private Function Elimina_Nom_Departamentos(ByVal VarDepartamento As String, ByVal TransaSql As SqlTransaction) As Integer
        On Error GoTo L0

        Dim Sql As String = ""

        Sql = Sql & " Update  Nom_Departamentos Set estatus='ELIMINADO'"
        Sql = Sql & " Where  departamento = @departamento "

        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer, TransaSql)
        Consulta.Parameters.AddWithValue("@departamento", Trim(VarDepartamento))
        ' The caller commits only when exactly one row changed.
        Elimina_Nom_Departamentos = Consulta.ExecuteNonQuery()
        Consulta.Dispose()

        Exit Function
L0:     : Elimina_Nom_Departamentos = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al eliminar el departamento de nomina")
    End Function

#Region "BOTONES GUARDAR, ELIMINAR, AGREGAR"
    ' AGREGAR NUEVO DEPARTAMENTO
    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAgregar.Click
        ' Add mode: the action buttons are locked, the capture fields opened and cleared, and the
        ' audit fields prefilled for display only.
        AccionDepartamentos = 1
        Call DesActivaAcciones()
        Call ActivaOpciones()
        Call ActivaControles()

        Call Limpiar_valores()
        TxtGlb_Nombre_Equipo_Pc.Text = Trim(glb_nombre_equipo_pc)
        ' The time shown here is only informative; the insert stamps its own time when it runs.
        TxtFum.Text = Format(Date.Now, "dd/MM/yyyy HH:mm")
        TxtId_Usuario.Text = Trim(Glb_Id_Usuario)

        'Mandamos a la pestaña de captura de info y mostramos la info necesaria
        SSTab.SelectedTab = TabCaptura
        Me.Text = "AGREGAR DEPARTAMENTO DE NOMINAS"
    End Sub
    'MODIFICAR DEPARTAMENTO DE NOMINA
    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click

        ' RellenaGrid always leaves a totals row, so a count of 1 or less means there are no
        ' departments to act on.
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda invalida")
            Exit Sub
        End If

        ' Modify mode; the key taken from the current row is what gets loaded into the form.
        AccionDepartamentos = 2
        Departamento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString

        If TraerDatos_Nom_Departamentos(Departamento) = True Then
            Call ActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            ' The key stays locked because the update uses it to find the row.
            NumDepartamento.Enabled = False
            SSTab.SelectedTab = TabCaptura
            Me.Text = "MODIFICAR DEPARTAMENTO DE NOMINAS"
        Else
            MsgBox("El departamento de nomina seleccionado no se localizo," & Chr(13) & _
                               " refresca datos e intenta de nuevo", MsgBoxStyle.Critical, "Departamento de nomina no localizado")
        End If

    End Sub

    ' DAR INFORMACION DE UN DEPARTAMENTO SELECCIONADO
    Private Sub CmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConsultar.Click

        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' View mode: the data is loaded with the fields disabled, and accepting only logs the
        ' consultation.
        AccionDepartamentos = 3
        Departamento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString

        If TraerDatos_Nom_Departamentos(Departamento) = True Then
            Call DesActivaControles()
            Call ActivaOpciones()
            Call DesActivaAcciones()
            SSTab.SelectedTab = TabCaptura
            Me.Text = "CONSULTAR DEPARTAMENTO DE NOMINAS"
        Else
            MsgBox("El departamento de nomina seleccionado no se localizo," & Chr(13) & _
                                " refresca datos e intenta de nuevo", MsgBoxStyle.Critical, "Departamento de nomina no localizado")
        End If

    End Sub

    'ELIMINAR DEPARTAMENTO DE NOMINA
    Private Sub CmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEliminar.Click

        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If

        ' Delete mode skips the accept/cancel toggling: it checks that no employees remain, loads
        ' the department, and calls the accept handler directly, which asks for confirmation.
        AccionDepartamentos = 4
        Departamento = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString

        If DepartamentoSePuedeEliminar(Trim(Departamento)) = True Then

            If TraerDatos_Nom_Departamentos(Departamento) = True Then
                Call DesActivaControles()
                Me.Text = "ELIMINAR DEPARTAMENTO DE NOMINAS"
                ' Passing the same sender and arguments lets the accept handler run its case 4
                ' branch right away.
                Call CmdAceptar_Click(sender, e)
            Else
                MsgBox("El departamento de nomina seleccionado no se localizo," & Chr(13) & _
                                    " refresca datos e intenta de nuevo", MsgBoxStyle.Critical, "Departamento de nomina no localizado")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Counts the employees assigned to the department for the current hosting user. One or more
    ''' blocks the delete and shows the count, zero returns True, and an error returns False.
    ''' </summary>
    Private Function DepartamentoSePuedeEliminar(ByVal VarDepartamento As String) As Boolean
        On Error GoTo L0

        Dim total_empleados As Integer
        Dim Sql As String = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As registros   "
        Sql = Sql & " From   Nom_Empleados                   "
        Sql = Sql & " Where  departamento = @departamento    "
        Sql = Sql & " And    glb_usuario_hosting = @glb_usuario_hosting"

        Dim Consulta As New SqlCommand(Sql, Glb_cnnServer)
        Consulta.Parameters.AddWithValue("@departamento", VarDepartamento & "")
        Consulta.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        ' The scalar count is converted to Integer implicitly.
        total_empleados = Consulta.ExecuteScalar
        Consulta.Dispose()

        If total_empleados >= 1 Then
            DepartamentoSePuedeEliminar = False
            MsgBox("No se puede eliminar el departamento, tiene " & total_empleados & " empleados registrados", MsgBoxStyle.Critical, Me.Text)

            Exit Function
        End If

        Return True

L0:     : DepartamentoSePuedeEliminar = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al verificar si se puede eliminar el departamento")
    End Function

    ' GUARDAR CAMBIOS 
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click

        ' The duplicate checks run only for a new department. ExisteValorTabla receives a literal
        ' condition, so single quotes are doubled first; O'Brien becomes O''Brien.
        If AccionDepartamentos = 1 Then
            'VALIDAR QUE LA CLAVE DEL DEPARTAMENTO NO EXISTA EN EL MODULO actual
            If ExisteValorTabla("Nom_Departamentos", "departamento = '" & Replace(Trim(NumDepartamento.Text), "'", "''") & "'") <> 0 Then
                MsgBox("La clave del departamento especificada ya existe en la base" & Chr(13) & _
                      "de datos del sistema, por cuestiones de integridad de la" & Chr(13) & _
                      "informacion registrada, no es posible registrar dos o mas" & Chr(13) & _
                      "departamentos de nomina con la misma clave, para continuar" & Chr(13) & _
                      "deberas de corregir la clave del departamento de nomina.", MsgBoxStyle.Critical, "Ya existe la clave del departamento de nomina que deseas crear")
                Exit Sub
            End If
            'VALIDAR QUE EL NOMBRE DEL DEPARTAMENTO NO EXISTA EN EL MODULO actual
            If ExisteValorTabla("Nom_Departamentos", "nombre = '" & Replace(Trim(TxtNombre.Text), "'", "''") & "' ") <> 0 Then
                MsgBox("El nombre de departamento especificado ya existe en la base" & Chr(13) & _
                      "de datos del sistema, por cuestiones de integridad de la" & Chr(13) & _
                      "informacion registrada, no es posible registrar dos o mas" & Chr(13) & _
                      "departamentos de nomina con la misma clave, para continuar" & Chr(13) & _
                      "deberas de corregir la clave del departamento de nomina.", MsgBoxStyle.Critical, "Ya existe el nombre del departamento de nomina que deseas crear")
                Exit Sub
            End If
        End If

        'EJECUTAR LA ACCION SOLICITADA SOBRE EL DEPARTAMENTO
        Select Case AccionDepartamentos
            Case 1 'AGREGAR DEPARTAMENTO

                ' The grid changes only when exactly one row was inserted; on any other result the
                ' form stays in capture mode.
                If Inserta_Nom_Departamentos() = 1 Then
                    'AGREGAR EL REGISTRO AL GRID
                    Grid.Rows.Add("", "", "", "", "", "", "", "", "", "", "")
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColClave").Value = Trim(NumDepartamento.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColNombre").Value = Trim(TxtNombre.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColLimiteEmpleados").Value = Trim(TxtLimiteEmpleados.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEmpFijos").Value = "0"
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEmpEventuales").Value = "0"
                    ' Here the perceptions limit is shown with two decimals.
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColPercep").Value = FormatNumber(Valor(TxtLimitePercepciones.Text), 2)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColAnti").Value = Trim(CmbAnticipos.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFrecuenciaPago").Value = Trim(CmbFrecuenciaPago.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColEstatus").Value = Trim(CmbEstatus.Text)
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColFum").Value = Format(Date.Now, "dd/MM/yyyy HH:mm")
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)

                    'LIMPIAR VALORES PARA LA SIGUIENTE ACCION
                    Call Limpiar_valores()

                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                End If

            Case 2 'MODIFICAR DEPARTAMENTO

                ' The transaction is opened on the shared connection; any result other than 1,
                ' including 0 rows or the -1 error value, rolls it back.
                Dim TransaSql As SqlTransaction = Glb_cnnServer.BeginTransaction
                If Modifica_Nom_Departamentos(NumDepartamento.Text, TransaSql) = 1 Then
                    TransaSql.Commit()
                    ' The event log is written only after the commit, so it records a change that
                    ' is already saved.
                    RegistraEvento(Trim(Glb_Id_Usuario), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), "SE MODIFICO UN DEPARTAMENTO DE NOMINA CON NOMBRE " & Trim(TxtNombre.Text), "MODIFICAR", Trim(My.Application.Info.ProductName), Trim(glb_nombre_equipo_pc), Trim(My.Application.Info.ProductName), glb_usuario_hosting)

                    'Modificamos el registo del grid con la informacion del nuevo registro
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColNombre").Value = Trim(TxtNombre.Text)
                    ' The grid row edited is the current cell's row, which is still the one the
                    ' modify button read, since the form did not reload in between.
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColLimiteEmpleados").Value = Trim(TxtLimiteEmpleados.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPercep").Value = FormatNumber(Valor(TxtLimitePercepciones.Text), 2)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColAnti").Value = Trim(CmbAnticipos.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFrecuenciaPago").Value = Trim(CmbFrecuenciaPago.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value = Trim(CmbEstatus.Text)
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColFum").Value = Format(Date.Now, "dd/MM/yyyy HH:mm")
                    Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Usuario").Value = Trim(Glb_Id_Usuario)

                    'LIMPIAR VALORES PARA LA SIGUIENTE ACCION
                    Call Limpiar_valores()

                    SSTab.SelectedTab = TabConsulta
                    Call ActivaAcciones()
                    Call DesActivaOpciones()
                Else
                    ' On rollback a failure event is logged and the form stays in capture mode, so
                    ' the user can retry or cancel.
                    TransaSql.Rollback()
                    RegistraEvento(Trim(Glb_Id_Usuario), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), "OCURRIO UN ERROR AL MODIFICAR EL DEPARTAMENTO DE NOMINA CON NOMBRE : " & Trim(TxtNombre.Text), "CONSULTAR", Trim(My.Application.Info.ProductName), Trim(glb_nombre_equipo_pc), Trim(My.Application.Info.ProductName), glb_usuario_hosting)
                    MsgBox("Ocurrio un error al modificar el departamento especificado", MsgBoxStyle.Critical, "Error al modificar el departamento")
                End If

            ' Viewing changes no data; it only logs the consultation and returns to the list.
            Case 3 'DESPLEGAR DEPARTAMENTO

                'REGISTRAR EVENTO DE CONSULTA
                RegistraEvento(Trim(Glb_Id_Usuario), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), "SE CONSULTO UN DEPARTAMENTO DE NOMINA CON NOMBRE : " & Trim(TxtNombre.Text), "CONSULTAR", Trim(My.Application.Info.ProductName), Trim(glb_nombre_equipo_pc), Trim(My.Application.Info.ProductName), glb_usuario_hosting)

                'LIMPIAR VALORES PARA LA SIGUIENTE ACCION
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()

            Case 4 'ELIMINAR DEPARTAMENTO
                ' Answering No leaves the database untouched and leaves the loaded values in the
                ' capture controls.
                If MsgBox("Deseas eliminar el departamento : " & Trim(NumDepartamento.Text) & " de la base de datos ?" & Chr(13) & "¡¡¡ Atencion, esta accion no se podra deshacer ¡¡¡", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar la eliminacion del departamento") = vbYes Then
                    Dim TransaSql As SqlTransaction = Glb_cnnServer.BeginTransaction
                    ' The key is taken from NumDepartamento, which TraerDatos_Nom_Departamentos
                    ' filled from the selected row.
                    If Elimina_Nom_Departamentos(Trim(NumDepartamento.Text), TransaSql) = 1 Then
                        TransaSql.Commit()
                        RegistraEvento(Trim(Glb_Id_Usuario), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), "SE ELIMINO UN DEPARTAMENTO DE NOMINA CON NOMBRE : " & Trim(TxtNombre.Text), "CONSULTAR", Trim(My.Application.Info.ProductName), Trim(glb_nombre_equipo_pc), Trim(My.Application.Info.ProductName), glb_usuario_hosting)

                        'LIMPIAR VALORES PARA LA SIGUIENTE ACCION
                        Call Limpiar_valores()
                        SSTab.SelectedTab = TabConsulta
                        Call ActivaAcciones()
                        Call DesActivaOpciones()

                        'ELIMINAR EL RENGLON SELECCIONADO
                        Grid.Rows.RemoveAt(Grid.CurrentCell.RowIndex)
                    Else
                        TransaSql.Rollback()
                        RegistraEvento(Trim(Glb_Id_Usuario), Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), "OCURRIO UN ERROR AL ELIMINAR EL DEPARTAMENTO DE NOMINA CON NOMBRE : " & Trim(TxtNombre.Text), "CONSULTAR", Trim(My.Application.Info.ProductName), Trim(glb_nombre_equipo_pc), Trim(My.Application.Info.ProductName), glb_usuario_hosting)
                        MsgBox("Ocurrio un error al eliminar el departamento especificado", MsgBoxStyle.Critical, "Error al eliminar el departamento")
                    End If
                End If

        End Select

        ' This counts every grid row, the totals row included: five departments show (6).
        Me.Text = "(" & Grid.Rows.Count & ") DEPARTAMENTOS NOMINAS"

    End Sub

    'CANCELA ACCION EN TURNO
    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click

        ' Modes 1, 2 and 4 show a cancel message before returning to the list; view mode returns
        ' silently. Any other value, such as 0, only resets the title.
        Select Case AccionDepartamentos
            Case 1, 2, 4, 5, 6, 7 'Si estamos insertando, modificando o eliminando
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()

            Case 3 ' Si estamos consultando, no es necesario cancelar
                Call Limpiar_valores()
                SSTab.SelectedTab = TabConsulta
                Call ActivaAcciones()
                Call DesActivaOpciones()
                Call DesActivaControles()

        End Select

        ' Same row count as after accepting, so it includes the totals row.
        Me.Text = "(" & Grid.Rows.Count & ") DEPARTAMENTOS NOMINAS"

    End Sub


    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The mode is reset to 0 before the form closes.
        AccionDepartamentos = 0
        Me.Close()
    End Sub
#End Region

    Private Sub TxtLimiteEmpleados_GotFocus(sender As Object, e As EventArgs) Handles TxtLimiteEmpleados.GotFocus
        ' pubResalta runs each time the field gains focus.
        pubResalta(TxtLimiteEmpleados)
    End Sub

    Private Sub TxtLimitePercepciones_GotFocus(sender As Object, e As EventArgs) Handles TxtLimitePercepciones.GotFocus
        ' Same focus behavior for the perceptions limit.
        pubResalta(TxtLimitePercepciones)
    End Sub

    Private Sub TxtNombre_GotFocus(sender As Object, e As EventArgs) Handles TxtNombre.GotFocus
        ' Same focus behavior for the name field.
        pubResalta(TxtNombre)
    End Sub

End Class

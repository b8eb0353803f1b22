''' <summary>
''' Windows Forms screen that records payroll deductions for active employees of the current company
''' and lists the stored ones for a date range and filters. On load it formats the grid, fills the
''' selectors and runs RellenaGridDeducciones, which writes one row per Nom_Deducciones entry
''' followed by a yellow totals row. An employee code is resolved to name, status and department
''' through shared globals. Accepting checks the code and amount, inserts a row with movement "0"
''' and places it above the totals row without reloading. Double-clicking a row asks for
''' confirmation, deletes the matching entries and reloads the grid.
''' </summary>
Public Class ErpNominas_Agregar_Deducciones

    ''' <summary>
    ''' Employee name taken from the double-clicked row; it is used only in the confirmation
    ''' message.
    ''' </summary>
    Dim Nom_Empleado As String

    ''' <summary>
    ''' FechaIni holds the selected row's date rearranged into yyyy/MM/dd for the delete filter,
    ''' while FechaIni1 keeps the dd/MM/yyyy text shown in the grid and the message.
    ''' </summary>
    Dim FechaIni As String
    Dim FechaIni1 As String
    ''' <summary>
    ''' Amount text of the double-clicked row; it is set there but takes no part in the delete
    ''' filter.
    ''' </summary>
    Dim Descuento As String

    ''' <summary>
    ''' Columns are found by name. RowTemplate styles only apply to rows added later, so Load calls
    ''' this before the grid is filled. Any error, such as a missing column name, shows a message
    ''' and skips the remaining settings.
    ''' </summary>
    Private Sub FormateaGrid()

        On Error GoTo L0

        GridDeducciones.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridDeducciones.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridDeducciones.Columns("ColDeduccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDeducciones.Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridDeducciones.Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        GridDeducciones.RowTemplate.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular)
        GridDeducciones.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Khaki
        GridDeducciones.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub

L0:     MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al formatear grid")

    End Sub

    ''' <summary>
    ''' Fills the branch, department, type and concept selectors. Load calls this before
    ''' RellenaGridDeducciones because the query built by EstableceSqlDeducciones reads
    ''' CboTipoConsulta, CboConceptoConsulta and LstDeptos.
    ''' </summary>
    Public Sub MuestraCbos()

        Call pubRellenarCboSucursales(CmbId_SucursalConsulta, True, New String() {})
        If (CmbId_SucursalConsulta.Items.Count >= 1) Then CmbId_SucursalConsulta.SelectedIndex = 0

        Call Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        ' Setting index 0 raises an error if the list is empty, which sends Load to its error
        ' message before the grid is filled.
        CboTipoConsulta.SelectedIndex = 0

        '*|  Concepto
        Call Rellenar_lista_tabla_valor(CmbConcepto, "Nom_Conceptos", "concepto", False, "ACTIVO", "tipo = 'DEDUCCION' ", "asc", 250, "", False, "orden")
        Call Rellenar_lista_tabla_valor(CboConceptoConsulta, "Nom_Conceptos", "concepto", True, "ACTIVO", "tipo = 'DEDUCCION' ", "asc", 250, "", False, "orden")
        If CmbConcepto.Items.Count >= 1 Then
            ' The first concept is picked only when nothing is shown, so a concept already chosen
            ' survives when MuestraCbos runs again.
            If Trim(CmbConcepto.Text) = "" Then CmbConcepto.SelectedIndex = 0

        End If
        CboConceptoConsulta.SelectedIndex = 0
        '*| Fin Concepto

    End Sub

    ''' <summary>
    ''' The order matters: styles are set first, then the selectors that feed the query, and then
    ''' the grid. The progress bar is left full.
    ''' </summary>
    Private Sub ErpNominas_Agregar_Deducciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0

        Me.DoubleBuffered = True
        Call FormateaGrid()
        Me.Opacity = 0.95

        Call MuestraCbos()

        Call RellenaGridDeducciones()

        Barra.Value = Barra.Maximum

        Exit Sub

L0:     MsgBox(Err.Description, MsgBoxStyle.Critical, "Ocurrio un error al cargar los valores iniciales")

    End Sub

    Private Sub ErpNominas_Agregar_Deducciones_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        On Error Resume Next

        Me.Height = Me.Height

    End Sub

    Private Sub TxtCodEmpleadoDeducciones_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodEmpleadoDeducciones.LostFocus

        On Error GoTo L0

        If Trim(TxtCodEmpleadoDeducciones.Text) = "" Then Exit Sub

        ' The name comes from the return value, and status and department are read from globals
        ' afterwards, so these reads must follow the call.
        TxtNombreEmpleadoDeducciones.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleadoDeducciones.Text), True)
        TxtEstatusDeducciones.Text = Trim(glb_estatus_empleado)

        TxtDepartamentoDeducciones.Text = Trim(glb_departamento_empleado)
        ' The department description is looked up again by key, with quotes escaped through
        ' LiteralSql.
        TxtNombreDepartamentoDeducciones.Text = DameValorTabla("Nom_Departamentos", "cve_depto = '" & LiteralSql(Trim(glb_departamento_empleado)) & "'", "descripcion", Nothing)


        ' Runs when glb_tipo_empleado is empty, a code is typed and it is not an active
        ' (Estatus=1) employee of the current company. The search dialog opens prefilled with the
        ' typed text. If the code it leaves does exist, the handler calls itself once more to load
        ' that employee's data. For example, typing 999 for a code that isn't registered opens the
        ' dialog, and choosing employee 15 puts 15 in the box and reloads the name and department.
        ' If the code is still unknown, the handler falls through to the date focus.
        If Len(glb_tipo_empleado) <= 0 And Len(TxtCodEmpleadoDeducciones.Text) >= 1 And (ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoDeducciones.Text) & "' ", Nothing) = 1) = False Then

            Call CmdBuscaEmpleadoDeducciones_Click(sender, e)

            If (ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoDeducciones.Text) & "' ", Nothing) = 1) = True Then
                Call TxtCodEmpleadoDeducciones_LostFocus(sender, e)
            End If

        End If

        DpFechaIniDeducciones.Focus()
        Exit Sub

L0:     MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los datos del empleado")

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click

        Call RellenaGridDeducciones()

    End Sub

    ''' <summary>
    ''' Clears the lookup results and the globals that Traer_datos_nominas_empleado left behind. The
    ''' employee code, concept, date and observations are kept. Setting the amount to "0" means
    ''' Accept refuses to save until a new positive amount is typed.
    ''' </summary>
    Private Sub ResetDeducciones()

        TxtNombreEmpleadoDeducciones.Text = ""
        TxtDepartamentoDeducciones.Text = ""
        TxtNombreDepartamentoDeducciones.Text = ""
        glb_departamento_empleado = ""
        glb_estatus_empleado = ""
        glb_puesto_empleado = ""

        TxtImporteDeducciones.Text = "0"

    End Sub

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancelarDeducciones.Click

        Call ResetDeducciones()
        Me.TxtCodEmpleadoDeducciones.Focus()

    End Sub

    Private Sub TxtCodEmpleado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodEmpleadoDeducciones.GotFocus

        pubResalta(TxtCodEmpleadoDeducciones)

    End Sub

    ''' <summary>
    ''' Checks run in order: the employee must be active in the current company, the amount must be
    ''' numeric, and then it must be above zero. Each failure shows a message and exits before
    ''' anything is written. There is no error handler here, so an error raised by the grid update
    ''' is not caught locally.
    ''' </summary>
    Private Sub CmdAceptarDeducciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptarDeducciones.Click

        If (ExisteValorTabla("Nom_Empleados ne Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  And  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1", "ne.id_empleado = '" & Valor_Int(TxtCodEmpleadoDeducciones.Text) & "' ", Nothing)) <= 0 Then
            MsgBox("La clave del empleado no existe en la base de datos", MsgBoxStyle.Information, "Empleado no existe")
            Exit Sub
        End If

        If IsNumeric(TxtImporteDeducciones.Text) = False Then
            MsgBox("El importe a registrar es incorrecto, verifica el importe", MsgBoxStyle.Information, "Importe Incorrecto")
            Exit Sub
        End If

        If CDbl(TxtImporteDeducciones.Text) <= 0 Then
            MsgBox("El importe no puede ser menor o igual a 0", MsgBoxStyle.Information, "Importe Incorrecto")
            Exit Sub
        End If

        If Inserta_nominas_Deducciones() = True Then
            ' Places the saved entry locally above the totals row with movement "0", matching the
            ' value the insert writes, instead of reloading from the database.
            Dim FilaTot As Integer = GridDeducciones.Rows.Count - 1
            ' Falls back to "SIN_DEPTO" as the list query's Coalesce does, so a row added here
            ' reads like a reloaded one.
            Dim NomDepto As String = Trim(DameValorTabla("Nom_Departamentos", "cve_depto = '" & LiteralSql(Trim(TxtDepartamentoDeducciones.Text)) & "'", "descripcion", Nothing) & "")
            If NomDepto = "" Then NomDepto = "SIN_DEPTO"
            ' The totals row is recognised by its empty date cell. When it is found, the new row
            ' is inserted at its index, which pushes the totals to FilaTot + 1, and the amount is
            ' added to the total. For example, with two entries and the totals at index 2 showing
            ' 300.00, saving 50 puts the entry at index 2 and the totals at index 3 showing
            ' 350.00. Otherwise the row is appended and no total is updated.
            If FilaTot >= 0 AndAlso Trim(GridDeducciones.Rows(FilaTot).Cells("ColFecha").Value & "") = "" Then
                GridDeducciones.Rows.Insert(FilaTot, Format(DpFechaIniDeducciones.Value, "dd/MM/yyyy"), Trim(TxtCodEmpleadoDeducciones.Text), Trim(TxtNombreEmpleadoDeducciones.Text), Trim(CmbConcepto.Text), NomDepto, FormatNumber(CDbl(TxtImporteDeducciones.Text), 2), "0", "Borrar")
                GridDeducciones.Rows(FilaTot + 1).Cells("ColDeduccion").Value = FormatNumber(CDbl(GridDeducciones.Rows(FilaTot + 1).Cells("ColDeduccion").Value) + CDbl(TxtImporteDeducciones.Text), 2)
            Else
                GridDeducciones.Rows.Add(Format(DpFechaIniDeducciones.Value, "dd/MM/yyyy"), Trim(TxtCodEmpleadoDeducciones.Text), Trim(TxtNombreEmpleadoDeducciones.Text), Trim(CmbConcepto.Text), NomDepto, FormatNumber(CDbl(TxtImporteDeducciones.Text), 2), "0", "Borrar")
            End If
        End If

        ' Runs whether or not the insert succeeded; on failure Inserta_nominas_Deducciones has
        ' already shown its message.
        Call ResetDeducciones()
        Me.TxtCodEmpleadoDeducciones.Focus()

    End Sub

    ''' <summary>
    ''' Returns the base limite_Deducciones of the employee's department plus the sum of
    ''' Nom_Limites_departamentos amounts whose date range contains the entry date. For example, a
    ''' base of 1000 plus increases of 200 and 300 gives 1500. The employee id is a parameter, while
    ''' the company and date are concatenated. It returns 0 when no row comes back or on any error.
    ''' </summary>
    Private Function ChecaLimiteDisponible() As Double

        On Error GoTo L0

        Dim Cmd As SqlClient.SqlCommand
        Dim DtsLimite As SqlClient.SqlDataReader
        Dim SqlStr As String = ""

        SqlStr = SqlStr & " Select limite_Deducciones As limite_Deducciones, "
        SqlStr = SqlStr & " (Select Coalesce(Sum(limite_Deducciones),0)       "
        SqlStr = SqlStr & " From Nom_Limites_departamentos nld             "
        SqlStr = SqlStr & " Where  nld.cve_depto = nd.cve_depto "
        SqlStr = SqlStr & " And    nld.id_empresa = '" & Glb_Id_Empresa & "'"
        SqlStr = SqlStr & " And '" & Format(DpFechaIniDeducciones.Value, "yyyy/MM/dd") & "'    "
        SqlStr = SqlStr & " Between  fecha_inicial And fecha_final) As Deducciones_aumentos    "
        SqlStr = SqlStr & " From   Nom_Departamentos nd       "
        SqlStr = SqlStr & " Where  nd.cve_depto = (Select cve_depto From Nom_Empleados ne    "
        SqlStr = SqlStr & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SqlStr = SqlStr & " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        SqlStr = SqlStr & " Where  ne.id_empleado  = @id_empleado)     "


        Cmd = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleadoDeducciones.Text))
        DtsLimite = Cmd.ExecuteReader()
        ChecaLimiteDisponible = 0

        ' There is no row when the employee is not active in the company or their department has
        ' no Nom_Departamentos record.
        If DtsLimite.HasRows() = True Then

            DtsLimite.Read()

            ChecaLimiteDisponible = CDbl(DtsLimite.Item("limite_Deducciones")) + DtsLimite.Item("Deducciones_aumentos")

        End If

        DtsLimite.Close()
        Cmd.Dispose()

        Exit Function

L0:     ChecaLimiteDisponible = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ChecaLimiteDisponible )")

    End Function

    ''' <summary>
    ''' Sums the deductions of every active employee of the company on the entry date, with no
    ''' filter by employee or department. Coalesce guarantees one row, so the result is 0 when
    ''' nothing is stored. It also returns 0 on error, after a message.
    ''' </summary>
    Private Function ChecaLimiteUsado() As Double

        On Error GoTo L0

        Dim Cmd As SqlClient.SqlCommand
        Dim DtsLimite As SqlClient.SqlDataReader
        Dim SqlStr As String = ""

        SqlStr = SqlStr & " Select CoalEsce(sum(Deduccion),0) As usado "
        SqlStr = SqlStr & " From Nom_Empleados ne     "
        SqlStr = SqlStr & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SqlStr = SqlStr & " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        SqlStr = SqlStr & " Inner Join Nom_Deducciones np on ne.id_empleado = np.id_empleado "
        SqlStr = SqlStr & " And np.id_empresa = r.id_empresa "
        SqlStr = SqlStr & " Where np.fecha = '" & Format(DpFechaIniDeducciones.Value, "yyyy/MM/dd") & "'"

        Cmd = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        DtsLimite = Cmd.ExecuteReader()
        ChecaLimiteUsado = 0

        If DtsLimite.HasRows() = True Then

            DtsLimite.Read()

            ChecaLimiteUsado = DtsLimite.Item("usado")

        End If

        DtsLimite.Close()
        Cmd.Dispose()

        Exit Function

L0:     ChecaLimiteUsado = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar el limite de Deducciones usado")

    End Function

    ''' <summary>
    ''' The employee id, concept and observations are sent as parameters, while the date, amount,
    ''' computer name, company and user are concatenated as quoted text. fecha_alta and fum both get
    ''' the current time to the minute. Movement is written as '0', the same value the grid shows
    ''' for a newly added row. It returns False after showing the error number and text, so the
    ''' caller leaves the grid untouched.
    ''' </summary>
    Private Function Inserta_nominas_Deducciones() As Boolean

        On Error GoTo L0

        Dim Cmd As SqlClient.SqlCommand
        Dim Sql As String = ""

        Sql = Sql & " Insert into    "
        Sql = Sql & " Nom_Deducciones   "
        Sql = Sql & " ( id_empleado,    "
        Sql = Sql & " concepto,      "
        Sql = Sql & " fecha,         "
        Sql = Sql & " deduccion,    "
        Sql = Sql & " movimiento,    "
        Sql = Sql & " observaciones, "
        Sql = Sql & " fecha_alta,    "
        Sql = Sql & " glb_nombre_equipo_pc,  "
        Sql = Sql & " id_empresa,   "
        Sql = Sql & " fum,           "
        Sql = Sql & " id_usuario )   "
        Sql = Sql & " Values     (   "
        Sql = Sql & "@id_empleado,    "
        Sql = Sql & "@concepto,                   "
        Sql = Sql & "'" & Format(DpFechaIniDeducciones.Value, "yyyy/MM/dd") & "', "
        Sql = Sql & "'" & Trim(TxtImporteDeducciones.Value) & "',       "
        Sql = Sql & "'0', "
        Sql = Sql & "@observaciones,              "
        Sql = Sql & "'" & Format(Now, "yyyy/MM/dd HH:mm") & "',     "
        Sql = Sql & "'" & Trim(glb_nombre_equipo_pc) & "',               "
        Sql = Sql & "'" & Trim(Glb_Id_Empresa) & "',                "
        Sql = Sql & "'" & Format(Now, "yyyy/MM/dd HH:mm") & "',     "
        Sql = Sql & "'" & Trim(Glb_Id_Usuario) & "')                     "

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@id_empleado", Trim(TxtCodEmpleadoDeducciones.Text))
        Cmd.Parameters.AddWithValue("@concepto", Trim(CmbConcepto.Text))
        Cmd.Parameters.AddWithValue("@observaciones", Trim(TxtObservaciones.Text))
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Inserta_nominas_Deducciones = True
        Exit Function

L0:     Inserta_nominas_Deducciones = False
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, "Error al insertae el movimiento de nomina")

    End Function

    Private Function EstableceSqlDeducciones() As String

        Dim SqlStr As String = ""

        SqlStr = SqlStr & " Select           "
        SqlStr = SqlStr & " nd.concepto,     "
        SqlStr = SqlStr & " nd.id_empleado,     "
        SqlStr = SqlStr & " nd.fecha,        "
        SqlStr = SqlStr & " nd.deduccion,    "
        SqlStr = SqlStr & " nd.dias_pago,    "
        SqlStr = SqlStr & " ne.nombre,       "
        SqlStr = SqlStr & " ne.cve_depto, "
        SqlStr = SqlStr & " Coalesce((Select descripcion From Nom_Departamentos nd  Where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"


        SqlStr = SqlStr & " nd.movimiento    "

        SqlStr = SqlStr & " From   Nom_Empleados ne    "
        SqlStr = SqlStr & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SqlStr = SqlStr & " and  r.id_empresa = '" & Trim(Glb_Id_Empresa) & "' and r.Estatus=1"
        SqlStr = SqlStr & " Inner Join Nom_Deducciones nd on nd.id_empleado = ne.id_empleado    "
        SqlStr = SqlStr & " And nd.id_empresa = r.id_empresa "
        SqlStr = SqlStr & " Where nd.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'   "
        SqlStr = SqlStr & " And nd.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "'   "

        ' The code comparison uses LIKE with the text as typed, so it matches only that exact code
        ' unless the user types wildcards. The name comparison matches anywhere in the name; for
        ' example, ANA finds every name containing ANA.
        If Trim(TxtCodEmpleadoConsulta.Text) <> "" Then
            SqlStr = SqlStr & " And (ne.id_empleado like (@filtro)    "
            SqlStr = SqlStr & " Or   ne.nombre   like ('%' + @filtro + '%')) "
        End If

        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            SqlStr = SqlStr & " And ne.tipo = @tipo"
        End If

        SqlStr = SqlStr & Crear_filtro_nominas_departamentos(LstDeptos)

        ' The caller adds all three parameters every time, whether or not these optional clauses
        ' reference them.
        If Trim(CboConceptoConsulta.Text) <> "TODOS" Then SqlStr = SqlStr & " And nd.concepto = @concepto_consulta"


        SqlStr = SqlStr & " Order By nd.fecha, ne.nombre       "

        EstableceSqlDeducciones = SqlStr

    End Function

    ''' <summary>
    ''' Runs the filtered query and rebuilds the grid from scratch. The reader is opened before the
    ''' rows are cleared, so a query error leaves the old rows in place.
    ''' </summary>
    Private Sub RellenaGridDeducciones()

        On Error GoTo L0

        Dim SqlStr As String
        Dim Cmd As SqlClient.SqlCommand
        Dim DtsFiltro As SqlClient.SqlDataReader
        Dim TotalDev As Decimal

        SqlStr = EstableceSqlDeducciones()

        Cmd = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@filtro", Trim(TxtCodEmpleadoConsulta.Text))
        Cmd.Parameters.AddWithValue("@tipo", Trim(CboTipoConsulta.Text))
        Cmd.Parameters.AddWithValue("@concepto_consulta", Trim(CboConceptoConsulta.Text))
        DtsFiltro = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        GridDeducciones.Rows.Clear()

        Barra.Value = 0
        glb_contador = 0
        TotalDev = 0

        If DtsFiltro.HasRows() = True Then

            Do While DtsFiltro.Read()

                ' The row values follow the grid's column order: date, employee, name, concept,
                ' department, amount, movement and the Borrar label.
                GridDeducciones.Rows.Add(Format(DtsFiltro.Item("fecha"), "dd/MM/yyyy"), Trim(DtsFiltro.Item("id_empleado")), Trim(DtsFiltro.Item("nombre")), Trim(DtsFiltro.Item("concepto")), Trim(DtsFiltro.Item("departamento")), FormatNumber(DtsFiltro.Item("deduccion"), 2), Trim(DtsFiltro.Item("movimiento")), "Borrar")

                glb_contador = glb_contador + 1
                TotalDev = TotalDev + DtsFiltro("Deduccion")
                ' Barra.Maximum grows by one per row and is never reset, so it keeps growing
                ' across refreshes; the bar only reports progress within one fill.
                Barra.Maximum = Barra.Maximum + 1
                Barra.Value = Barra.Value + 1

            Loop

        End If

        DtsFiltro.Close()
        Cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default

        'Totales de la consulta
        GridDeducciones.Rows.Add("", "", "", "", "", FormatNumber(TotalDev, 2), "", "")
        GridDeducciones.Rows(GridDeducciones.Rows.Count() - 1).DefaultCellStyle.BackColor = Color.Yellow

        ' The count in the title excludes the totals row.
        Me.Text = "(" & Trim(glb_contador) & ") REGISTRAR DEDUCCIONES"

        Exit Sub

L0:     Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid de Deducciones")

    End Sub

    ''' <summary>
    ''' Reads the clicked row's key fields into globals and fields, asks for confirmation, and
    ''' deletes through Elimina_TablaOFI. The grid is reloaded only on a return of 1; otherwise the
    ''' row stays on screen.
    ''' </summary>
    Private Sub GridDeducciones_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridDeducciones.CellContentDoubleClick

        Dim Mov As MsgBoxResult

        If (GridDeducciones.Rows.Count > 0) Then

            glb_concepto = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColConcepto").Value.ToString)
            glb_empleado = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)

            Nom_Empleado = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColNombre").Value.ToString)

            FechaIni1 = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColFecha").Value.ToString)
            ' Takes characters 7–10 as the year, 4–5 as the month and 1–2 as the day, which relies
            ' on the grid text being dd/MM/yyyy as RellenaGridDeducciones and the accept handler
            ' write it.
            FechaIni = Mid(FechaIni1, 7, 4) & "/" & Mid(FechaIni1, 4, 2) & "/" & Mid(FechaIni1, 1, 2)

            glb_movimiento = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColMovimiento").Value.ToString)

            Descuento = Trim(GridDeducciones.Rows(GridDeducciones.CurrentCell.RowIndex).Cells("ColDeduccion").Value.ToString)

            If IsNumeric(CDbl(Descuento)) Then
                Descuento = Descuento
            Else
                Descuento = 0
            End If

            Mov = MsgBox("Eliminar movimiento : ( " & Trim(glb_concepto) & " ) a : " & Nom_Empleado & vbCr & "Del dia : " & Trim(FechaIni1), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar la deduccion del empleado")
            If Mov = MsgBoxResult.Yes Then

                ' The filter has no amount. Every entry of that employee, concept, date and movement
                ' in the company is removed. The grid reloads only when the call returns 1.
                If Elimina_TablaOFI("Nom_Deducciones", "id_empleado = '" & LiteralSql(Trim(glb_empleado)) & "' and id_empresa='" & LiteralSql(Glb_Id_Empresa) & "' And concepto = '" & LiteralSql(Trim(glb_concepto)) & "' And fecha = '" & LiteralSql(Trim(FechaIni)) & "' And id_empresa = '" & LiteralSql(Trim(Glb_Id_Empresa)) & "' And movimiento = '" & LiteralSql(Trim(glb_movimiento)) & "'", Nothing) = 1 Then
                    Call RellenaGridDeducciones()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The code box takes whatever glb_empleado holds after the dialog closes, and the grid's
    ''' double-click handler also writes that global. Unlike the LostFocus path, this does not
    ''' refresh the status or the department description.
    ''' </summary>
    Private Sub CmdBuscaEmpleadoDeducciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBuscaEmpleadoDeducciones.Click

        On Error GoTo L0

        Erp_Sel_Empleado.TxtFiltro.Text = Trim(TxtCodEmpleadoDeducciones.Text)

        Erp_Sel_Empleado.ShowDialog()

        TxtCodEmpleadoDeducciones.Text = Trim(glb_empleado)
        TxtNombreEmpleadoDeducciones.Text = Traer_datos_nominas_empleado(Trim(TxtCodEmpleadoDeducciones.Text), True)

        TxtDepartamentoDeducciones.Text = Trim(glb_departamento_empleado)

        CmbConcepto.Focus()

        Exit Sub

L0:     Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar el grid de Deducciones")

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub DpFechaIniDeducciones_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIniDeducciones.KeyDown

        ' Passes +1 for PageDown and -1 for PageUp. The result is formatted as dd/MM/yyyy text and
        ' converted back to a date on assignment, so that conversion depends on the current
        ' culture reading the pattern correctly. The two consultation date pickers below do the
        ' same.
        If e.KeyCode = Keys.PageDown Then DpFechaIniDeducciones.Value = Format(Funcion_Incrementa_fecha(DpFechaIniDeducciones.Value, 1), "dd/MM/yyyy")
        If e.KeyCode = Keys.PageUp Then DpFechaIniDeducciones.Value = Format(Funcion_Incrementa_fecha(DpFechaIniDeducciones.Value, -1), "dd/MM/yyyy")

    End Sub

    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIniConsulta.KeyDown

        If e.KeyCode = Keys.PageDown Then DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        If e.KeyCode = Keys.PageUp Then DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")

    End Sub

    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DpFechaFinConsulta.KeyDown

        If e.KeyCode = Keys.PageDown Then DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        If e.KeyCode = Keys.PageUp Then DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")

    End Sub

    ''' <summary>
    ''' Stores the box in the shared NombreNumero and selects all of its text, so typing replaces
    ''' the amount, for example the "0" left by ResetDeducciones.
    ''' </summary>
    Private Sub Numero_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtImporteDeducciones.Enter

        NombreNumero = sender

        NombreNumero.Select(0, NombreNumero.Text.Length)
    End Sub

    Private Sub CmbId_EmpresaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs)

        Call MuestraCbos()

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: it's becomes
    ''' it''s.
    ''' </summary>
    Private Function LiteralSql(ByVal valor As String) As String

        Return Replace(CStr(valor), "'", "''")

    End Function

End Class

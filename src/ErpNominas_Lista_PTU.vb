' Lists the current company's employees with their PTU amount for the date range chosen on the
' form, and feeds the same employee query into Crystal report tables and payment layout grids.
' EstableceSql turns the filter controls into one SQL text and AgregaParametrosConsulta binds its
' parameters. Each consumer then reads the result with a SqlDataReader on the shared Glb_cnnServer
' connection: RellenaGrid fills the on-screen grid, and the Genera* functions fill typed
' DataTables held in form fields or the grids of the layout forms. Button handlers ask for
' confirmation, call the matching Genera* function, and load a report or show a layout form only
' when it returns True. The globals glb_objeto_reporte, glb_nombre_reporte_crystal and
' glb_contador are shared, so each report or layout run overwrites what the previous one left in
' them.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class ErpNominas_Lista_PTU
    ''' <summary>
    ''' Form-level transaction reference. DiasTrabajados declares a parameter with the same name, so
    ''' inside that function the parameter, not this field, is handed to the command.
    ''' </summary>
    Dim Transa As SqlClient.SqlTransaction
    ''' <summary>
    ''' Typed tables behind the Crystal reports. They are form fields, so their rows survive between
    ''' runs until a Genera* function clears the one it fills, which happens right after its query
    ''' starts reading.
    ''' </summary>
    Private DtrptListaRayas As New Erp_Data_Set_Nominas.rptListaRayasDataTable
    Private DtrptListaRayasRes As New Erp_Data_Set_Nominas.rptListaRayasResDataTable
    Private DtrptListaBancos As New Erp_Data_Set_Nominas.rptListaBancosDataTable
    Private DtrptListaMicrosip As New Erp_Data_Set_Nominas.rptListaRayasMicrosipDataTable
    Private DtrptReciboNomina As New Erp_Data_Set_Nominas.rptReciboNominaDataTable
    ''' <summary>
    ''' Scratch row shared by all the Genera* loops. Each iteration replaces it with a fresh NewRow
    ''' from the table being filled, so values from one employee never carry over to the next.
    ''' </summary>
    Private rowTemp As System.Data.DataRow
    ''' <summary>
    ''' Sets column alignment, font and selection colours for Grid, finding columns by name. A name
    ''' missing from Grid raises an error that jumps to L0, so every styling line after it is
    ''' skipped and a message box shows the error instead.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        Grid.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:     MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub
    Private Sub ErpNominas_Lista_PTU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Me.DoubleBuffered = True
        If Trim(CboPeriodoNominaConsulta.Text) = "" Then CboPeriodoNominaConsulta.Text = "TODOS"
        ' pubRellenarCboSucursales fills the branch combo with the RH branch type. Index 0 is
        ' chosen only when at least one item exists, which avoids an out-of-range error on an
        ' empty list.
        pubRellenarCboSucursales(CmbId_SucursalConsulta, True, Glb_TipoSucursales_RH)
        If CmbId_SucursalConsulta.Items.Count >= 1 Then CmbId_SucursalConsulta.SelectedIndex = 0
        ' Fills LstDeptos for every period and then clears the selection. EstableceSql passes this
        ' list to Crear_filtro_nominas_departamentos, so the first query starts with no department
        ' picked.
        Rellenar_lista_nominas_departamentos(LstDeptos, "TODOS", "TODOS")
        LstDeptos.SelectedItems.Clear()
        CboTipoConsulta.SelectedIndex = 0
        CboTipoPago.SelectedIndex = 0
        CboBancoConsulta.SelectedIndex = 0
        CboOrdenConsulta.SelectedIndex = 0
        ' The bar starts full so it looks idle until RellenaGrid resets it to 0.
        Barra.Value = Barra.Maximum
        Exit Sub
L0:     MsgBox(Err.Description, vbCritical, "Error al cargar valores iniciales")
    End Sub
    Private Sub ErpNominas_Lista_PTU_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Any error raised while resizing is ignored, so a resize cannot open a message box.
        On Error Resume Next
        ' Grid gets the form height left after the filter frame and the bottom panel, less 3
        ' pixels. For example, a form 700 high with a 200 frame and a 60 panel gives a grid height
        ' of 437.
        Grid.Height = Me.Height - FrameConsultas.Height - Panel_inferior.Height - 3
    End Sub
    ''' <summary>
    ''' Refresh reruns the whole query with the current filter values. Nothing from an earlier run
    ''' is reused.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub
    ''' <summary>
    ''' Counts the distinct dates on which the employee has Nom_Movimientos rows inside the form's
    ''' date range, for the current company and only while the employee's company relation has
    ''' Estatus 1. Any error shows a message box and returns 0, so an error and an employee with no
    ''' movements give the same result.
    ''' </summary>
    Public Function DiasTrabajados(ByVal Var_Cve_Empleado As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo L0
        Dim SQL As String
        SQL = ""
        SQL = SQL & " Select Count(Distinct(fecha)) As dias_trabajados       "
        SQL = SQL & " From Nom_Empleados ne  "
        SQL = SQL & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SQL = SQL & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        SQL = SQL & " Inner Join  Nom_Movimientos nm  on nm.id_empleado = ne.id_empleado and nm.id_empresa = ne.id_empresa "
        SQL = SQL & " Where  "
        SQL = SQL & " nm.id_empleado = @id_empleado  "
        ' The range runs from the first day at 00:00 to the last day at 23:59, so both chosen days
        ' count. The dates go into the text as formatted strings, while the ids are parameters.
        SQL = SQL & " And    nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd 00:00") & "'"
        SQL = SQL & " And    nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd 23:59") & "'"
        ' The command joins the caller's transaction, so that transaction must belong to
        ' Glb_cnnServer for the command to run.
        Dim Comando As New SqlCommand(SQL, Glb_cnnServer, Transa)
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@id_empleado", Trim(Var_Cve_Empleado))
        ' Count always yields one row, so an employee without movements gives 0 rather than NULL.
        ' The object from ExecuteScalar is converted to Integer when it is assigned to the return
        ' value.
        DiasTrabajados = Comando.ExecuteScalar
        Comando.Dispose()
        Exit Function
L0:     DiasTrabajados = 0
        MsgBox(Err.Description, vbCritical, "Error ( DiasTrabajados )")
    End Function
    Private Function EstableceSql() As String
        Dim SQL As String
        SQL = " Select          "
        SQL = SQL & " ne.id_empleado,   "
        SQL = SQL & " r.id_empresa, "
        SQL = SQL & " ne.id_sucursal,"
        SQL = SQL & " coalesce(ne.rfc,'')rfc ,       "
        ' DT is the number of distinct movement dates for the employee and company in the range,
        ' taken from a correlated subquery. Coalesce turns a missing result into 0, so DT is 0 for
        ' someone with no movements.
        SQL = SQL & " Coalesce((Select Count(Distinct(fecha)) As dias_trabajados       "
        SQL = SQL & " From   Nom_Movimientos nm  "
        SQL = SQL & " Where  nm.id_empleado = ne.id_empleado                       "
        SQL = SQL & " And    nm.id_empresa = r.id_empresa"
        SQL = SQL & " And    nm.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd 00:00") & "'"
        SQL = SQL & " And    nm.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd 23:59") & "' ),0) as DT,"
        SQL = SQL & " ne.id_puesto,"
        ' Puesto falls back to SIN_PUESTO when no description exists for the position id. The
        ' department-of-expense name falls back to SIN_DEPTOGASTO in the same way.
        SQL = SQL & " Coalesce((Select descripcion From Nom_Puestos np where np.id_puesto=ne.id_puesto),'SIN_PUESTO') Puesto,"
        SQL = SQL & " ne.cve_depto,"
        ' This fallback applies only to a NULL description. The inner join below already drops
        ' employees whose cve_depto has no row in Nom_Departamentos.
        SQL = SQL & " Coalesce(nd.descripcion ,'SIN_DEPTO') nombre_departamento,"
        SQL = SQL & " ne.cve_deptoGasto,"
        SQL = SQL & " Coalesce((Select descripcion From nom_deptogastos ndg where ndg.cve_depto=ne.cve_deptogasto),'SIN_DEPTOGASTO') nombre_departamentogasto,"
        SQL = SQL & " ne.tipo,       "
        SQL = SQL & " ne.estatus,    "
        SQL = SQL & " ne.nombre ,    "
        ' Payment text columns are coalesced to empty strings. A missing tarjeta therefore reaches
        ' the readers as a zero-length value, which the bank functions report as SIN TARJETA and
        ' SIN BANCO.
        SQL = SQL & " coalesce(ne.tipo_pago,'') tipo_pago,  "
        SQL = SQL & " coalesce(ne.banco,'') banco,      "
        SQL = SQL & " coalesce(ne.tarjeta,'') tarjeta,    "
        SQL = SQL & " coalesce(ne.cuenta,'') cuenta,     "
        SQL = SQL & " coalesce(ne.clabe,'') clabe,      "
        SQL = SQL & " ne.SueldoReal,     "
        ' ptu sums the percepcion rows whose concepto is PTU for the employee and company in the
        ' range, or gives 0 when there are none. For example, PTU rows of 1500 and 500 give 2000.
        SQL = SQL & " (Select CoalEsce(Sum(percepcion),0) "
        SQL = SQL & " From   Nom_Percepciones np      "
        SQL = SQL & " Where  np.id_empleado = ne.id_empleado    "
        SQL = SQL & " And    np.id_empresa = r.id_empresa "
        SQL = SQL & " And    np.concepto in ( 'PTU' )  "
        ' These bounds compare np.fecha with the bare dates, while the DT subquery adds 00:00 and
        ' 23:59.
        SQL = SQL & " And    np.fecha >= '" & Format(DpFechaIniConsulta.Value, "yyyy/MM/dd") & "'  "
        SQL = SQL & " And    np.fecha <= '" & Format(DpFechaFinConsulta.Value, "yyyy/MM/dd") & "') as ptu,    "
        ' These five columns are constant zeros. The report functions read them by name, so every
        ' amount they build from these columns uses 0, and renaming or removing a column changes
        ' what those reads find.
        SQL = SQL & " 0 as gratificaciones, "
        SQL = SQL & " 0 as vacaciones,      "
        SQL = SQL & " 0 as prima_vacacional, "
        SQL = SQL & " 0 as deducciones,      "
        SQL = SQL & " 0 as pension           "
        SQL = SQL & " From Nom_Empleados ne     "
        ' Only employees whose relation to the company in @id_empresa (bound from Glb_Id_Empresa)
        ' has Estatus 1 are returned.
        SQL = SQL & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        SQL = SQL & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        SQL = SQL & " Inner Join Nom_Departamentos nd on ne.cve_depto = nd.cve_depto"
        ' An employee is listed only when EstatusOpe, after trimming and upper-casing, equals
        ' ACTIVO.
        SQL = SQL & " Where TRIM(UPPER(ne.EstatusOpe))  = 'ACTIVO' "
        If Trim(CmbId_SucursalConsulta.Text) <> "" And Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then SQL = SQL & " And ne.id_sucursal = @id_sucursal"
        ' The period choice filters through the department's frecuencia_pago. The period therefore
        ' decides which departments qualify, and through them which employees.
        If Trim(CboPeriodoNominaConsulta.Text) <> "" And Trim(CboPeriodoNominaConsulta.Text) <> "TODOS" And Trim(CboPeriodoNominaConsulta.Text) <> "TODAS" Then SQL = SQL & " And nd.frecuencia_pago = @frecuencia_pago"
        If Trim(CboTipoPago.Text) <> "TODOS" Then
            If Trim(CboTipoPago.Text) = "BANCO" Then
                SQL = SQL & " And ne.tipo_pago <> 'EFECTIVO'  "
            Else
                SQL = SQL & " And ne.tipo_pago = 'EFECTIVO'   "
            End If
        End If
        If Trim(CboTipoConsulta.Text) <> "TODOS" And Len(Trim(CboTipoConsulta.Text)) >= 1 Then SQL = SQL & " And ne.tipo = @tipo  "
        ' The name filter is a substring match. The % wildcards are added when the parameter is
        ' bound, not here.
        If Trim(TxtFiltroEmpleado.Text) <> "" Then SQL = SQL & " And  ne.nombre like @nombre "
        If Trim(CboBancoConsulta.Text) <> "" And Trim(CboBancoConsulta.Text) <> "TODOS" And Trim(CboBancoConsulta.Text) <> "TODAS" Then SQL = SQL & " And ne.banco = @banco"
        ' The text returned for LstDeptos is inserted as-is between the Where conditions and Group
        ' By.
        SQL = SQL & Crear_filtro_nominas_departamentos(LstDeptos)
        ' The Group By must list every plain column in the Select, so a column added above must be
        ' added here too. The subquery columns are computed per row and need no entry.
        SQL = SQL & " Group By         r.id_empresa,     ne.id_sucursal,    "
        SQL = SQL & " ne.id_empleado,  ne.rfc,            ne.cve_depto, nd.descripcion ,  ne.cve_DeptoGasto,     "
        SQL = SQL & " ne.tipo,         ne.estatus,        ne.nombre,         ne.id_puesto,              "
        SQL = SQL & " ne.tipo_pago,    ne.banco,          ne.tarjeta,        ne.cuenta,              "
        SQL = SQL & " ne.clabe,        ne.SueldoReal    "
        ' EMPLEADO sorts by employee id with name second. Any other choice sorts by name first.
        If Trim(CboOrdenConsulta.Text) = "EMPLEADO" Then
            SQL = SQL & " Order By     ne.id_empleado,       ne.nombre          "
        Else
            SQL = SQL & " Order By     ne.nombre,         ne.id_empleado        "
        End If
        EstableceSql = SQL
    End Function
    ''' <summary>
    ''' Binds all six parameters on every call, including those whose clause EstableceSql left out.
    ''' SqlClient accepts parameters that the command text does not use.
    ''' </summary>
    Private Sub AgregaParametrosConsulta(ByVal Comando As SqlCommand)
        Comando.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Comando.Parameters.AddWithValue("@id_sucursal", Trim(CmbId_SucursalConsulta.Text))
        Comando.Parameters.AddWithValue("@frecuencia_pago", Trim(CboPeriodoNominaConsulta.Text))
        Comando.Parameters.AddWithValue("@tipo", Trim(CboTipoConsulta.Text))
        ' A filter of abc is sent as %abc%, so the like clause matches it anywhere in the name.
        Comando.Parameters.AddWithValue("@nombre", "%" & Trim(TxtFiltroEmpleado.Text) & "%")
        Comando.Parameters.AddWithValue("@banco", Trim(CboBancoConsulta.Text))
    End Sub
    ''' <summary>
    ''' Runs the query and fills Grid with one row per employee, then adds a yellow totals row. DT
    ''' and ptu come straight from the reader, and the PTU amount appears twice, raw and rounded to
    ''' 2 places. The two count labels, glb_contador and the form title all end up holding the
    ''' number of rows read. Any error restores the cursor and shows a message box.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim SQL As String = EstableceSql()
        Me.Cursor = Cursors.WaitCursor
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        Dim Fila As Integer
        Dim DiasTrabajados As Integer
        Dim SueldoReal As Decimal
        Dim Percepciones As Decimal
        Dim Deducciones As Decimal
        Dim TotalPagar As Decimal
        Dim vacaciones As Decimal
        Dim Prima_vacacional As Decimal
        Dim Guatificaciones As Decimal
        Dim Faltas As Decimal
        Dim Sueldo As Decimal
        Dim Colaboradores As Integer
        Dim Listados As Integer
        Dim Total_Percepciones As Decimal
        ' ExecuteReader runs before the grid is cleared. A query failure therefore jumps to L0 and
        ' leaves the previous rows on screen.
        DReader = Comando_eventuales.ExecuteReader
        ' glb_contador is global and is also used by the layout functions to number folios. Here
        ' it counts listed employees for the title.
        glb_contador = 0

        Grid.Rows.Clear()
        ' The bar is reset before the loop, and each row then raises Maximum and Value together.
        Barra.Value = 0
        If DReader.HasRows = True Then
            Dim Row As String()
            Fila = 0
            DiasTrabajados = 0
            Sueldo = 0.0
            Percepciones = 0.0
            Total_Percepciones = 0.0
            While DReader.Read
                Colaboradores = Colaboradores + 1
                SueldoReal = Math.Round(IIf(SueldoReal = 0, DReader.Item("SueldoReal") / 8, SueldoReal), 2)
                DiasTrabajados = DReader.Item("DT")
                ' Guatificaciones holds ptu rounded to 2 places. It fills the seventh column and
                ' feeds the pink-row test below.
                Guatificaciones = Math.Round(DReader.Item("ptu"), 2)
                Fila = Fila + DiasTrabajados
                Sueldo = Sueldo + (DiasTrabajados * DReader.Item("SueldoReal"))
                Percepciones = Percepciones + DReader.Item("ptu")
                Total_Percepciones = Total_Percepciones + DReader.Item("ptu")
                ' The 14 values are positional and must follow Grid's column order. The eighth
                ' value is the fixed text Percep.
                Grid.Rows.Add( _
                                Trim(DReader.Item("id_empleado")), _
                                Trim(DReader.Item("nombre")), _
                                Trim(DReader.Item("nombre_departamento")), _
                                Trim(DReader.Item("nombre_departamentoGasto")), _
                                Trim(DReader.Item("puesto")), _
                                FormatNumber(DReader.Item("ptu"), 2, , , ), _
                                FormatNumber(Guatificaciones, 2, , , ), _
                                "Percep", _
                                Trim(DReader.Item("tipo")), _
                                Trim(DReader.Item("tipo_pago")), _
                                Trim(DReader.Item("banco")), _
                                Trim(DReader.Item("estatus")), _
                                Trim(DReader.Item("id_empresa")), _
                                Trim(DReader.Item("id_sucursal")) _
                )
                ' A row turns pink when its rounded PTU is zero or negative, or when the employee
                ' has no movement dates. For example, DT 5 with ptu 0 is pink, and so is DT 0 with
                ' ptu 1500.
                If Guatificaciones <= 0 Or DiasTrabajados = 0 Then Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                ' Raising Maximum to Value + 1 before stepping keeps Value in range without
                ' knowing the row count in advance, so the bar reads full after each row.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = Barra.Value + 1
                Listados = Listados + 1
                glb_contador = glb_contador + 1
            End While
        End If
        DReader.Close()
        Comando_eventuales.Dispose()
        Barra.Value = Barra.Maximum
        Crear_filtro_nominas_departamentos(LstDeptos)
        LblActivos.Text = Colaboradores
        LblListados.Text = Listados
        ' The totals row shows the PTU sum under both PTU columns. For example, rows of 1000.50
        ' and 2000 show 3000.50, formatted to two decimals, in each column.
        Grid.Rows.Add("", "", "", "TOTALES:", "", FormatNumber(Percepciones, 2, , , ), FormatNumber(Total_Percepciones, 2, , , ), "", "", "", "", "", "", "")

        ' The title shows the number of employees read, in parentheses.
        Me.Text = "(" & Trim(glb_contador) & ") LISTA DE RAYAS"
        Me.Cursor = Cursors.Default
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Exit Sub
' The error path restores the cursor, but rows added before the failure stay in the grid.
L0:     Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
    End Sub
    ''' <summary>
    ''' Asks for confirmation and fills DtrptListaRayas. It then loads rptListaRayas.rpt from
    ''' GlbRutaAccesoReportes plus the application title folder into a new ReportDocument, binds the
    ''' table, sets two formula fields and shows the report maximized in a viewer form.
    ''' </summary>
    Private Sub BtnReporteRayas_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de RAYAS NORMAL del tipo : " + Trim(CboPeriodoNominaConsulta.Text) + " ? ", vbQuestion + vbYesNo, "Generar reporte de rayas del periodo seleccionado") = vbYes Then
            If GeneraListaRayas() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "Periodo semanal : " & Periodo
                ' A new ReportDocument replaces whatever glb_objeto_reporte held. A viewer opened
                ' earlier keeps its own reference to the old object.
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaRayas.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ", TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaRayas)
                ' Crystal formula text has to be a string literal, so the detail text is wrapped
                ' in single quotes.
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & GlbDetalleReporte & "'"
                ' Departamentos shows the department filter text. Its single quotes are stripped
                ' first so they cannot end the surrounding literal early.
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "Reporte de RAYAS NORMAL por departamento"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the shared query and builds one DtrptListaRayas row per employee for the rayas reports.
    ''' It returns True only when the query produced rows. An error restores the cursor, returns
    ''' False and shows the message.
    ''' </summary>
    Private Function GeneraListaRayas() As Boolean
        On Error GoTo L0
        Dim SQL As String = EstableceSql()
        ' False is set first so that any exit before the end, including through L0, reports
        ' failure.
        GeneraListaRayas = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' The table is cleared only after ExecuteReader succeeds, so a failing query leaves the
        ' previous rows in place.
        DtrptListaRayas.Rows.Clear()
        ' With no rows the function returns False, and the calling button shows no report.
        If DReader.HasRows = True Then
            While DReader.Read
                rowTemp = DtrptListaRayas.NewRow()
                Dim DT As Integer = DReader.Item("DT")
                Dim Sueldo As Double = DT * DReader.Item("SueldoReal")
                Dim TotalPagar As Double = Sueldo + DReader.Item("percepciones") - DReader.Item("deducciones") - DReader.Item("pension")
                rowTemp("Depto") = Trim(DReader.Item("cve_Depto"))
                rowTemp("Tipo") = Trim(DReader.Item("tipo"))
                rowTemp("Encargado") = Trim(DReader.Item("puesto"))
                rowTemp("SubDepto") = Trim(DReader.Item("nombre_departamentoGasto"))
                rowTemp("DescripcionDepto") = Trim(DReader.Item("nombre_departamento"))
                rowTemp("Cve_Empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DReader.Item("nombre"))
                rowTemp("DiasT") = Trim(DT)
                rowTemp("CveSdi") = Trim(DReader.Item("SueldoReal"))
                rowTemp("Sueldo") = FormatNumber(Sueldo, 2, , , )
                rowTemp("Percepciones") = FormatNumber(DReader.Item("percepciones"), 2, , , )
                rowTemp("Deducciones") = FormatNumber(DReader.Item("deducciones"), 2, , , )
                rowTemp("Pension") = FormatNumber(DReader.Item("pension"), 2, , , )
                rowTemp("TotalaPagar") = FormatNumber(TotalPagar, 2, , , )
            End While
            GeneraListaRayas = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L0:     Me.Cursor = Cursors.Default
        GeneraListaRayas = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraListaRayas )")
    End Function
    ''' <summary>
    ''' Builds bank-list rows in DtrptListaBancos. Each row holds amounts, department, whether the
    ''' employee has a card, and a bank name taken from the card's first letter. Rows are added only
    ''' for employees with DT above 0. The True result is set once the loop finishes, whether or not
    ''' any row passed that test.
    ''' </summary>
    Private Function GeneraListaBancos() As Boolean
        On Error GoTo L5
        Dim SQL As String = EstableceSql()

        GeneraListaBancos = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' GeneraListaBancosDet fills this same table. Each function clears it, so only the last
        ' one run supplies the bank reports.
        DtrptListaBancos.Rows.Clear()
        If DReader.HasRows = True Then
            Dim Percepciones As Double
            Dim TotalaPagar As Double
            Dim DT As Integer
            While DReader.Read
                rowTemp = DtrptListaBancos.NewRow()
                DT = DReader.Item("DT")
                TotalaPagar = ((DT * DReader.Item("SueldoReal")) + DReader.Item("percepciones") - DReader.Item("deducciones") - DReader.Item("gratificaciones") - DReader.Item("pension"))
                Percepciones = DReader.Item("gratificaciones")
                Dim TotalRecibir As Double = TotalaPagar + Percepciones
                rowTemp("Cve_Empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DReader.Item("nombre"))
                rowTemp("Tipo") = Trim(DReader.Item("tipo"))
                rowTemp("Tarjeta") = Trim(DReader.Item("tarjeta"))
                rowTemp("Sueldo") = FormatNumber(TotalaPagar, 2, , , )
                rowTemp("Percepciones") = FormatNumber(Percepciones, 2, , , )
                rowTemp("TotalaPagar") = FormatNumber(TotalRecibir, 2, , , )
                rowTemp("Depto") = Trim(DReader.Item("cve_depto"))
                rowTemp("DescripcionDepto") = Trim(DReader.Item("nombre_departamento"))
                Dim TieneTarjeta As String
                ' TieneTarjeta depends only on whether the trimmed card text is empty. An empty
                ' card gives SIN TARJETA.
                If Len(Trim(DReader.Item("Tarjeta"))) >= 1 Then
                    TieneTarjeta = "CON TARJETA"
                Else
                    TieneTarjeta = "SIN TARJETA"
                End If
                rowTemp("TieneTarjeta") = Trim(TieneTarjeta)
                Dim Banco As String
                ' The first character of the trimmed card text selects the bank name, with the
                ' letters B, I, H and N each mapping to one name. An empty card gives an empty Mid
                ' result and falls to SIN BANCO, as does any other character.
                Select Case Mid(Trim(DReader.Item("Tarjeta")), 1, 1)
                    Case "B"
                        Banco = "BANCOMER"
                    Case "I"
                        Banco = "INVERLAT"
                    Case "H"
                        Banco = "HSBC"
                    Case "N"
                        Banco = "BANAMEX"
                    Case Else
                        Banco = "SIN BANCO"
                End Select
                rowTemp("Banco") = Trim(Banco)
                ' Rows for employees with no movement dates are built but never added to the
                ' table.
                If DT > 0 Then DtrptListaBancos.Rows.Add(rowTemp)
            End While
            GeneraListaBancos = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L5:     GeneraListaBancos = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraListaBancos )")
    End Function
    ''' <summary>
    ''' Fills the same DtrptListaBancos table as GeneraListaBancos, for the detailed bank report.
    ''' The two functions overwrite each other's rows, so whichever ran last supplies the next
    ''' report bound to that table.
    ''' </summary>
    Private Function GeneraListaBancosDet() As Boolean
        On Error GoTo L5
        Dim SQL As String = EstableceSql()

        GeneraListaBancosDet = False
        Dim Comando_eventuales As New SqlClient.SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlClient.SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        DtrptListaBancos.Rows.Clear()
        If DReader.HasRows = True Then
            Dim SueldoReal As Double
            Dim Percepciones As Double
            Dim Sueldo As Double
            Dim DT As Integer
            Dim Total_deducciones As Double
            Dim Total_suma As Double
            Dim deducciones As Double
            While DReader.Read
                rowTemp = DtrptListaBancos.NewRow()
                DT = DReader.Item("id_empleado")
                SueldoReal = ((DT * DReader.Item("SueldoReal")) + DReader.Item("percepciones") - DReader.Item("gratificaciones") - DReader.Item("pension"))
                Percepciones = DReader.Item("gratificaciones")
                deducciones = (SueldoReal + Percepciones) - DReader.Item("deducciones")
                rowTemp("Cve_Empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DReader.Item("nombre"))
                rowTemp("Encargado") = Trim(DReader.Item("puesto"))
                rowTemp("Tipo") = Trim(DReader.Item("tipo"))
                rowTemp("Tarjeta") = Trim(DReader.Item("tarjeta"))
                rowTemp("Sueldo") = FormatNumber(SueldoReal, 2, , , )
                rowTemp("Percepciones") = FormatNumber(Percepciones, 2, , , )
                rowTemp("Deducciones") = FormatNumber(DReader.Item("deducciones"), 2, , , )
                rowTemp("TotalaPagar") = FormatNumber(deducciones, 2, , , )
                rowTemp("Depto") = Trim(DReader.Item("departamento"))
                rowTemp("DescripcionDepto") = Trim(DReader.Item("nombre_departamento"))
                Dim TieneTarjeta As String
                If Len(Trim(DReader.Item("Tarjeta"))) >= 1 Then
                    TieneTarjeta = "CON TARJETA"
                Else
                    TieneTarjeta = "SIN TARJETA"
                End If
                rowTemp("TieneTarjeta") = Trim(TieneTarjeta)
                Dim Banco As String
                ' This is the same first-letter bank mapping as in GeneraListaBancos. A change to
                ' one should be made in the other as well.
                Select Case Mid(Trim(DReader.Item("Tarjeta")), 1, 1)
                    Case "B"
                        Banco = "BANCOMER"
                    Case "I"
                        Banco = "INVERLAT"
                    Case "H"
                        Banco = "HSBC"
                    Case "N"
                        Banco = "BANAMEX"
                    Case Else
                        Banco = "SIN BANCO"
                End Select
                rowTemp("Banco") = Trim(Banco)
                If DT > 0 Then DtrptListaBancos.Rows.Add(rowTemp)
            End While
            GeneraListaBancosDet = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        DReader = Nothing
        Exit Function
L5:     DReader = Nothing
        GeneraListaBancosDet = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraListaBancosDet )")
    End Function
    ''' <summary>
    ''' Fills the grid of ErpNominas_Layout_Bancomer with one payment row per employee who has
    ''' movement dates. Each row gets a sequential folio, and a yellow total row follows the last
    ''' one. The function stops at the first employee whose account text fails the length check,
    ''' showing that employee's name and returning False.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINABANCOMER() As Boolean
        On Error GoTo L4
        Dim SQL As String = EstableceSql()

        GeneraLAYOUTNOMINABANCOMER = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        ' Folio numbering starts at 1 and advances only for rows actually added, so folios stay
        ' consecutive.
        glb_contador = 1
        Dim Sueldo As Double
        Dim Total_Importe_Pagos As Double
        Dim DT As Integer
        Dim Folio As String
        Dim Cuenta As String = ""
        Dim NombreEmpleado As String = ""
        Dim LongCuenta As Integer = 0
        Dim ImportePago As Double = 0
        Total_Importe_Pagos = 0.0
        ' The layout form is reached through its default instance. Its grid is cleared here before
        ' filling and keeps its rows after this function ends.
        ErpNominas_Layout_Bancomer.Grid.Rows.Clear()
        If DReader.HasRows = True Then
            While DReader.Read
                DT = DReader.Item("DT")
                Sueldo = ((DT * DReader.Item("SueldoReal")) + DReader.Item("percepciones") - DReader.Item("deducciones") - DReader.Item("gratificaciones") - DReader.Item("pension"))
                ' The folio is the prefix FormatoNumFolio returns for the counter's digit count,
                ' followed by the counter itself. For example, counter 12 calls FormatoNumFolio(2)
                ' and appends 12.
                Folio = FormatoNumFolio(Len(Trim(glb_contador))) & Trim(glb_contador)
                Dim TipoPago As String = Trim(UCase(DReader.Item("tipo_pago")))
                Select Case TipoPago
                    Case "CUENTA"
                        Cuenta = Trim(DReader.Item("cuenta"))
                        LongCuenta = 10
                    Case "TARJETA"
                        Cuenta = Trim(DReader.Item("tarjeta"))
                        LongCuenta = 16
                    Case "CLABE"
                        Cuenta = Trim(DReader.Item("clabe"))
                        LongCuenta = 18
                        Dim NombreBanco As String = Funcion_nombre_banco_cuenta_clabe(Mid(Trim(DReader.Item("clabe")), 1, 3))
                    Case Else
                        Cuenta = Trim(DReader.Item("cuenta"))
                        LongCuenta = 10
                End Select
                Cuenta = Trim(DReader.Item("tarjeta"))
                LongCuenta = 10
                ' The length check runs before the DT filter. An employee with no movement dates
                ' still stops the whole layout when the account length does not match.
                If Len(Trim(Cuenta)) <> LongCuenta Then
                    NombreEmpleado = Trim(DReader.Item("nombre"))
                    ' The reader is closed before the message box so the shared connection is free
                    ' while the message is open. Rows already added stay in the layout grid, and
                    ' the function returns False.
                    DReader.Close()
                    DReader = Nothing
                    Comando_eventuales = Nothing
                    MsgBox("El empleado con el nombre : " & Trim(NombreEmpleado) & vbCr & "tiene asignado un numero de cuenta invalido en base al" & vbCr & "tipo de pago seleccionado para el empleado : " & vbCr & "Verifica que la informacion del tipo de cuenta y pago" & vbCr & "( CUENTA = 11 Pos, TARJETA = 16 Pos, CLABE = 18 Pos).", vbCritical, "Numero de cuenta incorrecto en base al tipo de pago")
                    Me.Cursor = Cursors.Default
                    Exit Function
                End If
                ' Only employees with movement dates get a payment row and count toward the total.
                If DT > 0 Then
                    Dim Percepcion As Double = DReader.Item("gratificaciones")
                    ErpNominas_Layout_Bancomer.Grid.Rows.Add(DReader.Item("empleado"), Folio, "                ", "99", Trim(Cuenta), FormatNumber(Sueldo, 2, , , ), DReader.Item("nombre"), "001", "001")
                    glb_contador = glb_contador + 1
                    Total_Importe_Pagos = Total_Importe_Pagos + Sueldo
                End If
            End While
            ' The total row carries the summed amounts in the sixth column, under the per-row
            ' amounts. It is added only when the query returned rows.
            ErpNominas_Layout_Bancomer.Grid.Rows.Add("", "", "", "", "", FormatNumber(Total_Importe_Pagos, 2, , , ))
            ErpNominas_Layout_Bancomer.Grid.Rows(ErpNominas_Layout_Bancomer.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

            GeneraLAYOUTNOMINABANCOMER = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L4:     GeneraLAYOUTNOMINABANCOMER = False
        MsgBox(Err.Description, vbCritical, "Error al generar el LAYOUT DE DISPERSION DE NOMINA BANCOMER")
    End Function
    ''' <summary>
    ''' Fills the grid of ErpNominas_Layout_Scotiabank with one fixed-format payment row per
    ''' employee whose PTU amount is above 0, then sets the form's import total and appends a yellow
    ''' total row. The account source, expected length, payment-method label and bank name all
    ''' follow the employee's tipo_pago. A length mismatch stops the whole layout with a message
    ''' naming the employee.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINASCOTIABANK() As Boolean
        On Error GoTo L4
        Dim SQL As String = EstableceSql()

        GeneraLAYOUTNOMINASCOTIABANK = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        Dim Folio As String
        Dim Cuenta As String = ""
        Dim LongCuenta As Integer = 0
        Dim NombreBanco As String = ""
        Dim Metodo_pago As String = ""
        Dim NombreEmpleado As String = ""
        Dim LongCuenta1 As Integer = 0
        Dim Percepcion As Double
        ' The counter starts at 1 and advances only for added rows. It supplies both the folio and
        ' the zero-padded 16-digit reference.
        glb_contador = 1
        Dim Total_Importe_Pagos As Decimal = 0.0
        ErpNominas_Layout_Scotiabank.Grid.Rows.Clear()
        If DReader.HasRows = True Then
            While DReader.Read
                Dim ImportePago As Double
                Dim DT As Integer = DReader.Item("DT")
                ' The folio is computed for every row. A row skipped by the PTU test does not
                ' advance the counter, so the next paid row receives the same number.
                Folio = FormatoNumFolio(Len(Trim(glb_contador))) & Trim(glb_contador)
                ImportePago = DReader.Item("ptu")
                ' Employees with zero or negative PTU are left out of the layout, and their
                ' account length is never checked.
                If ImportePago > 0 Then
                    Percepcion = DReader.Item("ptu")
                    ' tipo_pago is upper-cased before matching, so tarjeta and TARJETA pick the
                    ' same branch. An unknown or empty value takes the CUENTA settings.
                    Dim TipoPago As String = Trim(UCase(DReader.Item("tipo_pago")))
                    Select Case TipoPago
                        Case "CUENTA"
                            Cuenta = Trim(DReader.Item("cuenta"))
                            LongCuenta = 11
                            Metodo_pago = "1-Cuenta de CHEQUES"
                            NombreBanco = "044-Scotiabank Inverlat"
                        Case "TARJETA"
                            Cuenta = Trim(DReader.Item("tarjeta"))
                            LongCuenta = 16
                            Metodo_pago = "3-Tarjeta de DEBITO"
                            NombreBanco = "044-Scotiabank Inverlat"
                        ' For CLABE, the bank name comes from Funcion_nombre_banco_cuenta_clabe,
                        ' given the first three characters of the clabe. The other branches use
                        ' the fixed 044 bank text.
                        Case "CLABE"
                            Cuenta = Trim(DReader.Item("clabe"))
                            LongCuenta = 18
                            Metodo_pago = "9-Cuenta de Cheques CLABE"
                            NombreBanco = Funcion_nombre_banco_cuenta_clabe(Mid(Trim(DReader.Item("clabe")), 1, 3))
                        Case Else
                            Cuenta = Trim(DReader.Item("cuenta"))
                            LongCuenta = 11
                            Metodo_pago = "1-Cuenta de CHEQUES"
                            NombreBanco = "044-Scotiabank Inverlat"
                    End Select
                    ' The expected lengths are 11 for cuenta, 16 for tarjeta and 18 for clabe. For
                    ' example, a TARJETA employee whose card has 15 characters stops the layout
                    ' here. The reader and command are released before the message, and rows
                    ' already added stay in the grid.
                    If Len(Trim(Cuenta)) <> LongCuenta Then
                        NombreEmpleado = Trim(DReader.Item("nombre"))
                        DReader.Close()
                        Comando_eventuales.Dispose()
                        MsgBox("El empleado con el nombre : " & Trim(NombreEmpleado) & vbCr & "tiene asignado un numero de cuenta invalido en base al" & vbCr & "tipo de pago seleccionado para el empleado : " & vbCr & "Verifica que la informacion del tipo de cuenta y pago" & vbCr & "( CUENTA = 11 Pos, TARJETA = 16 Pos, CLABE = 18 Pos).", vbCritical, "Numero de cuenta incorrecto en base al tipo de pago")
                        Me.Cursor = Cursors.Default
                        Exit Function
                    End If
                    ' The values are positional and must match the layout grid's column order. For
                    ' example, glb_contador 7 becomes the reference 0000000000000007, and the
                    ' account is written trimmed.
                    ErpNominas_Layout_Scotiabank.Grid.Rows.Add("EE", "DA", "04-Abono en cuenta", FormatNumber(ImportePago, 2, , , ), "01-Nomina", Trim(DReader.Item("id_empleado")), Trim(DReader.Item("rfc")), DReader.Item("nombre"), glb_contador.ToString.PadLeft(16, "0"c), "00000", "00000", Trim(Cuenta), "00000", "                                        ", Trim(Metodo_pago), " ", "00000", "044-ScotiaBank Inverlat", Trim(NombreBanco), "001", "PAGO DE NOMINA", "                    ", "                    ", "                    ", "000", "0", "000", "00000000", "00000", "00000", "                ", "      ")
                    glb_contador = glb_contador + 1
                    Total_Importe_Pagos = Total_Importe_Pagos + ImportePago
                End If
            End While
            ' The import total goes both into the form's TxtImportePagos and into the fourth cell
            ' of the total row, the same column as each row's amount.
            ErpNominas_Layout_Scotiabank.TxtImportePagos.Text = FormatNumber(Total_Importe_Pagos, 2, , , )
            ErpNominas_Layout_Scotiabank.Grid.Rows.Add("", "", "", FormatNumber(Total_Importe_Pagos, 2, , , ), "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            ErpNominas_Layout_Scotiabank.Grid.Rows(ErpNominas_Layout_Scotiabank.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
            GeneraLAYOUTNOMINASCOTIABANK = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L4:     Me.Cursor = Cursors.Default
        GeneraLAYOUTNOMINASCOTIABANK = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraLAYOUTNOMINASCOTIABANK )")
    End Function
    ''' <summary>
    ''' Builds receipt rows in DtrptReciboNomina for rptReciboNominaFijos. Each row holds the
    ''' employee, the end date of the range, the gratificaciones amount and that amount in words. A
    ''' row is added only when DT and the amount are both above 0.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINA() As Boolean
        On Error GoTo L0
        Dim SQL As String = EstableceSql()

        GeneraListaRECIBOSNOMINA = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' DtrptReciboNomina is shared with GeneraListaRECIBOSNOMINATOTAL. Each function clears it,
        ' so the table holds only the rows of whichever ran last.
        DtrptReciboNomina.Rows.Clear()
        If DReader.HasRows = True Then
            Dim TotalNeto As Double
            Dim DT As Integer
            Dim Total_Gratificacion As Double
            Dim Percepciones As Double
            Dim TotalRecibir As Double
            While DReader.Read
                rowTemp = DtrptReciboNomina.NewRow()
                DT = DReader.Item("DT")
                TotalNeto = (DT * DReader.Item("SueldoReal")) - DReader.Item("deducciones")
                Total_Gratificacion = DReader.Item("gratificaciones")
                TotalRecibir = TotalNeto + Total_Gratificacion
                ' Decimales holds the fractional part rounded to 2 places. For example, 1234.56
                ' gives Fix 1234 and a fraction of 0.56.
                Dim Decimales As Double = FormatNumber(Total_Gratificacion - Fix(Total_Gratificacion), 2, , , )
                rowTemp("cve_empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("nombre") = Trim(DReader.Item("nombre"))
                ' The receipt date is the end of the chosen range, written as dd/MM/yyyy text.
                rowTemp("fecha") = Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp("cantidad") = FormatNumber(Total_Gratificacion, 2, , , )
                ' The words come from NumeroToLetra applied to the whole-peso part only, and the
                ' cents are the fraction's digits after 0. For 1234.56 that is the words for 1234,
                ' then PESOS 56/100. A whole amount gives 0/100.
                rowTemp("cantidad_letra") = "' Es la cantidad de : " & NumeroToLetra(CLng(Fix(Total_Gratificacion))) & " PESOS " & Replace(Decimales, "0.", "") & "/100') "
                If DT > 0 And Total_Gratificacion > 0 Then DtrptReciboNomina.Rows.Add(rowTemp)
            End While
            GeneraListaRECIBOSNOMINA = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L0:     GeneraListaRECIBOSNOMINA = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraListaRECIBOSNOMINA )")
    End Function
    ''' <summary>
    ''' Builds the same kind of receipt as GeneraListaRECIBOSNOMINA, but on a full total: DT times
    ''' SueldoReal, less deducciones, plus gratificaciones, vacaciones and prima_vacacional. Each
    ''' row also carries department and position, and is added only when DT and the total are above
    ''' 0.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINATOTAL() As Boolean
        On Error GoTo L0
        Dim SQL As String = EstableceSql()

        GeneraListaRECIBOSNOMINATOTAL = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        DtrptReciboNomina.Rows.Clear()
        If DReader.HasRows = True Then
            Dim TotalNeto As Double
            Dim DT As Integer
            Dim Total_Gratificacion As Double
            Dim TotalRecibir As Double
            Dim Percepciones As Double
            While DReader.Read
                rowTemp = DtrptReciboNomina.NewRow()
                DT = DReader.Item("DT")
                TotalNeto = (DT * DReader.Item("SueldoReal")) - DReader.Item("deducciones")
                Total_Gratificacion = DReader.Item("gratificaciones")
                ' For example, DT 6 and SueldoReal 300, with the zero columns from EstableceSql,
                ' give 1800. The amount in words is then the words for 1800 followed by PESOS
                ' 0/100.
                TotalRecibir = TotalNeto + Total_Gratificacion + DReader.Item("vacaciones") + DReader.Item("prima_vacacional")
                Dim Decimales As Double = FormatNumber(TotalRecibir - Fix(TotalRecibir), 2, , , )
                rowTemp("Cve_Empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DReader.Item("nombre"))
                rowTemp("Depto") = Trim(DReader.Item("nombre_departamento"))
                rowTemp("Actividad") = Trim(DReader.Item("puesto"))
                rowTemp("Fecha") = Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp("Cantidad") = FormatNumber(TotalRecibir, 2, , , )
                rowTemp("Cantidad_Letra") = "' Es la cantidad de : " & NumeroToLetra(CLng(Fix(TotalRecibir))) & " PESOS " & Replace(Decimales, "0.", "") & "/100') "
                If DT > 0 And TotalRecibir > 0 Then DtrptReciboNomina.Rows.Add(rowTemp)
            End While
            GeneraListaRECIBOSNOMINATOTAL = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L0:     GeneraListaRECIBOSNOMINATOTAL = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraListaRECIBOSNOMINATOTAL )")
    End Function
    ''' <summary>
    ''' Builds DtrptListaMicrosip rows for employees with DT above 0. Each row holds days, nominal
    ''' salary, the salary amount, the gratificaciones amount, combined deductions and the total to
    ''' pay.
    ''' </summary>
    Private Function GeneraListaMicrosip() As Boolean
        On Error GoTo L0
        Dim SQL As String = EstableceSql()

        GeneraListaMicrosip = False
        Dim Comando_eventuales As New SqlCommand(SQL, Glb_cnnServer)
        AgregaParametrosConsulta(Comando_eventuales)
        Dim DReader As SqlDataReader
        DReader = Comando_eventuales.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        DtrptListaMicrosip.Rows.Clear()
        If DReader.HasRows = True Then
            Dim TotalaPagar As Double
            Dim Percepciones As Double
            Dim DT As Integer
            While DReader.Read
                rowTemp = DtrptListaMicrosip.NewRow()
                DT = DReader.Item("DT")
                TotalaPagar = (DT * DReader.Item("SueldoReal")) + DReader.Item("percepciones") - DReader.Item("deducciones") - DReader.Item("gratificaciones") - DReader.Item("pension")
                Percepciones = DReader.Item("gratificaciones")
                Dim TOTALPAGAR2 As Double = TotalaPagar + Percepciones
                rowTemp("Cve_Empleado") = Trim(DReader.Item("id_empleado"))
                rowTemp("Nombre") = Trim(DReader.Item("nombre"))
                rowTemp("Tipo") = Trim(DReader.Item("tipo"))
                rowTemp("Tarjeta") = Trim(DReader.Item("tarjeta"))
                rowTemp("Sueldo") = FormatNumber(TotalaPagar, 2, , , )
                rowTemp("Percepciones") = FormatNumber(Percepciones, 2, , , )
                rowTemp("TotalaPagar") = FormatNumber(TOTALPAGAR2, 2, , , )
                rowTemp("Depto") = Trim(DReader.Item("cve_depto"))
                rowTemp("DescripcionDepto") = Trim(DReader.Item("nombre_departamento"))
                rowTemp("Encargado") = Trim(DReader.Item("puesto"))
                rowTemp("Diast") = Trim(DT)
                rowTemp("SueldoNominal") = FormatNumber(DReader.Item("SueldoReal"), 2, , , )
                rowTemp("Sueldo") = FormatNumber(TotalaPagar, 2, , , )
                rowTemp("Percepciones") = FormatNumber(Percepciones, 2, , , )
                ' This column shows deducciones and pension added together.
                rowTemp("Deducciones") = FormatNumber(DReader.Item("deducciones") + DReader.Item("pension"), 2, , , )
                rowTemp("TotalaPagar") = FormatNumber(TOTALPAGAR2, 2, , , )
                If DT > 0 Then DtrptListaMicrosip.Rows.Add(rowTemp)
            End While
            GeneraListaMicrosip = True
        End If
        Me.Cursor = Cursors.Default
        DReader.Close()
        Comando_eventuales.Dispose()
        Exit Function
L0:     Me.Cursor = Cursors.Default
        GeneraListaMicrosip = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GenerarListaRayasMicrosip )")
    End Function
    ''' <summary>
    ''' Asks for confirmation, runs GeneraListaRayas and shows rptListaRayasRes.rpt. No new
    ''' ReportDocument is created here, so glb_objeto_reporte must already hold one from an earlier
    ''' report run.
    ''' </summary>
    Private Sub BtnReporteResumenNomina_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de rayas resumido por departamento ? ", vbQuestion + vbYesNo, "Generar reporte de rayas resumido por departamento") = vbYes Then
            If GeneraListaRayas() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "PERIODO SEMANAL : " & Trim(Periodo)
                glb_nombre_reporte_crystal = "rptListaRayasRes.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = Crear_filtro_nominas_departamentos(LstDeptos)
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "Reporte de rayas por departamento"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    Private Sub BtnRespaldar_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Confirms, fills DtrptListaBancos through GeneraListaBancos and shows rptListaBancos.rpt. The
    ''' report is loaded from the same folder pattern as the rayas report, and its detail and
    ''' department formulas are set the same way.
    ''' </summary>
    Private Sub BtnReporteBancos_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL del tipo : " + Trim(CboPeriodoNominaConsulta.Text) + " ? ", vbQuestion + vbYesNo, "Generar reporte de BANCO RAYAS NORMAL") = vbYes Then
            If GeneraListaBancos() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "PERIODO SEMANAL : " & Trim(Periodo)
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaBancos.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ",  TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaBancos)
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & GlbDetalleReporte & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "Reporte de BANCOS RAYAS NORMAL ( REPORTE BANCOS )"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same report flow for rptListaRayasMicrosip.rpt, bound to DtrptListaMicrosip.
    ''' This handler also calls Refresh on the report before handing it to the viewer.
    ''' </summary>
    Private Sub BtnReporteMicrosip_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de RAYAS NORMAL para MICROSIP del tipo : " + Trim(CboPeriodoNominaConsulta.Text) + " ? ", vbQuestion + vbYesNo, "Generar reporte de rayas del periodo seleccionado") = vbYes Then
            If GeneraListaMicrosip() Then
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaRayasMicrosip.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ",  TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaMicrosip)
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & GlbDetalleReporte & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                glb_objeto_reporte.Refresh()
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "Reporte de rayas por departamento (Reporte MICROSIP)"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite its name it handles CellContentClick, so a single click on a content cell triggers
    ''' it. The clicked column's name, upper-cased, decides whether it opens
    ''' ErpNominas_Agregar_General, ErpNominas_Agregar_Percepciones or
    ''' ErpNominas_Agregar_Deducciones, each seeded with the form's date range and the row's
    ''' employee id. The RowIndex &lt; Rows.Count - 1 test keeps the last grid row from opening a
    ''' dialog.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick
        Dim SQL As String = ""
        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERASISTENCIAS" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            ' The id is read from the ColEmpleado cell of the current cell's row, not from
            ' e.RowIndex, so the current cell decides which employee is opened.
            Dim ID_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
            ErpNominas_Agregar_General.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_General.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_General.DpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_General.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_General.TxtCodEmpleadoConsulta.Text = Trim(ID_Empleado)
            ErpNominas_Agregar_General.TxtCodEmpleadoAsistencias.Text = Trim(ID_Empleado)
            ' ShowDialog blocks until the dialog closes. The grid is not reloaded afterwards, so
            ' changes made there appear only after CmdRefrescar.
            ErpNominas_Agregar_General.ShowDialog()
        End If
        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERPERCEPCIONES" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            Dim ID_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
            ErpNominas_Agregar_Percepciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Percepciones.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_Percepciones.dpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_Percepciones.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoConsulta.Text = Trim(ID_Empleado)
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoPercepciones.Text = Trim(ID_Empleado)
            ErpNominas_Agregar_Percepciones.ShowDialog()
        End If
        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERDEDUCCIONES" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            Dim ID_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString)
            ErpNominas_Agregar_Deducciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Deducciones.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_Deducciones.DpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_Deducciones.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_Deducciones.TxtCodEmpleadoConsulta.Text = Trim(ID_Empleado)
            ErpNominas_Agregar_Deducciones.TxtCodEmpleadoDeducciones.Text = Trim(ID_Empleado)
            ErpNominas_Agregar_Deducciones.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Confirms, fills DtrptReciboNomina through GeneraListaRECIBOSNOMINA and shows
    ''' rptReciboNominaFijos.rpt. No formula fields are set for this report.
    ''' </summary>
    Private Sub BtnReciboNominaGratificaciones_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el recibo de complemento de gratificacion ? ", vbQuestion + vbYesNo, "Generar recibo de complemento") = vbYes Then
            If GeneraListaRECIBOSNOMINA() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "PERIODO SEMANAL : " & Trim(Periodo)
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptReciboNominaFijos.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ",  TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptReciboNomina)
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "REPORTE DE COMPLEMENTO POR GRATIFICACION"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' PageDown moves the start date one step forward through Funcion_Incrementa_fecha and PageUp
    ''' moves it one step back. The result passes through a dd/MM/yyyy string before it is assigned
    ''' back to Value.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.PageDown Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If


    End Sub
    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If


    End Sub

    ''' <summary>
    ''' Has the same body as DpFechaIniConsulta_KeyDown and is bound to the start-date picker's
    ''' KeyDown event.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown1(sender As Object, e As KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Steps the end date the same way: PageDown forward one step, PageUp back one step, passing
    ''' through a dd/MM/yyyy string.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown1(sender As Object, e As KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            DpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Confirms, fills DtrptReciboNomina through GeneraListaRECIBOSNOMINATOTAL and shows
    ''' rptReciboNomina.rpt bound to that table. Its confirmation text and window title are the same
    ''' as those of the other receipt button.
    ''' </summary>
    Private Sub BtnReciboNominaEventuales_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el recibo de complemento de gratificacion ? ", vbQuestion + vbYesNo, "Generar recibo de complemento") = vbYes Then
            If GeneraListaRECIBOSNOMINATOTAL() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "PERIODO SEMANAL : " & Trim(Periodo)
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptReciboNomina.rpt"
                Dim VReporte As New Erp_Visor_Reportes
                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ",  TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title + "\" + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptReciboNomina)
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "REPORTE DE COMPLEMENTO POR GRATIFICACION"
                VReporte.WindowState = FormWindowState.Maximized
                VReporte.Show()
            End If
        End If
    End Sub
    Private Sub CboPeriodoNominaConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboPeriodoNominaConsulta.SelectedIndexChanged
        If Trim(CboPeriodoNominaConsulta.Text) = "" Then CboPeriodoNominaConsulta.Text = "TODOS"
        Rellenar_lista_nominas_departamentos(LstDeptos, Trim(CboPeriodoNominaConsulta.Text), "")
        LstDeptos.SelectedItems.Clear()
    End Sub
    ''' <summary>
    ''' Opens Erp_Grid_Vistas modally with the grid's current column filter and the form and grid
    ''' names. After the dialog closes, ChecaColumnas reapplies the column settings only when
    ''' glb_actualiza_vista_columnas_todos is True.
    ''' </summary>
    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
        Erp_Grid_Vistas.ShowDialog()
        If glb_actualiza_vista_columnas_todos = True Then
            ChecaColumnas(Grid, Me.Name)
        End If
    End Sub
    ''' <summary>
    ''' Fills DtrptListaBancos through GeneraListaBancosDet and loads rptListaBancosDetallado.rpt.
    ''' The path here is glb_ruta_reportes plus the file name, while the other reports build their
    ''' path from GlbRutaAccesoReportes and the application title.
    ''' </summary>
    Private Sub BtnReporteBancosDetalle_Click(sender As Object, e As EventArgs)
        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL DETALLADO del tipo : " + Trim(CboPeriodoNominaConsulta.Text) + " ? ", vbQuestion + vbYesNo, "Generar reporte de BANCO RAYAS NORMAL DETALLADO") = vbYes Then
            If GeneraListaBancosDet() Then
                Dim Periodo As String = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim TituloFecha As String = "PERIODO SEMANAL : " & Trim(Periodo)
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                glb_nombre_reporte_crystal = "rptListaBancosDetallado.rpt"
                Dim VReporte As New Erp_Visor_Reportes

                Dim GlbDetalleReporte As String = "REPORTE DE PERIODO SEMANAL : " + Trim(Periodo) + ",  TIPO : " + Trim(CboTipoConsulta.Text) + ""
                glb_objeto_reporte.Load(glb_ruta_reportes + glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaBancos)
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & GlbDetalleReporte & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'(" & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                VReporte.Visor.ReportSource = glb_objeto_reporte
                VReporte.Text = "Reporte de BANCOS RAYAS NORMAL DETALLADO Por Departamento (REPORTE BANCOS)"
                VReporte.WindowState = FormWindowState.Maximized

                VReporte.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hands Grid to Exporta_a_Excel, with a wait cursor shown during the call.
    ''' </summary>
    Private Sub MenuExportarAExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Requires the BANCO payment filter, because EstableceSql then excludes EFECTIVO employees.
    ''' The user may switch the combo here, and the new text takes effect in the query built right
    ''' after.
    ''' </summary>
    Private Sub BtnGenLayoutBancomer_Click(sender As Object, e As EventArgs)
        If Not Trim(CboTipoPago.Text) = "BANCO" Then
            If MsgBox("Para generar LAYOUT de nomina IMPORTACION BANCOMER" & vbCr & "es necesario seleccionar la opcion de tipo de pago en BANCO" & vbCr & "deseas modificar la opcion a pago en BANCO para continuar?", vbQuestion + vbYesNo, "Forma de pago incorrecta para generar LAYOUT") = vbYes Then
                CboTipoPago.Text = "BANCO"
            Else
                Exit Sub
            End If
        End If
        If MsgBox("Deseas generar el LAYOUT DE LA NOMINA PARA BANCOMER ? ", vbQuestion + vbYesNo, "Generar LAYOUT DE NOMINA PARA BANCOMER") = vbYes Then
            If GeneraLAYOUTNOMINABANCOMER() Then
                ErpNominas_Layout_Bancomer.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Bancomer.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the other layout button, for ErpNominas_Layout_Scotiabank. The form is shown
    ''' maximized only when GeneraLAYOUTNOMINASCOTIABANK returns True.
    ''' </summary>
    Private Sub BtnGenLayoutScotia_Click(sender As Object, e As EventArgs) Handles BtnGenLayoutScotiabank.Click
        If Not Trim(CboTipoPago.Text) = "BANCO" Then
            If MsgBox("Para generar LAYOUT nomina via IMPORTACION SCOTIABANK" & vbCr & "es necesario seleccionar la opcion de tipo de pago en BANCO" & vbCr & "deseas modificar la opcion pago por TARJETA para continuar?", vbQuestion + vbYesNo, "Forma de pago incorrecta para generar LAYOUT") = vbYes Then
                CboTipoPago.Text = "BANCO"
            Else
                Exit Sub
            End If
        End If
        If MsgBox("Deseas generar el LAYOUT DE LA NOMINA PARA SCOTIA BANK?", vbQuestion + vbYesNo, "Generar LAYOUT DE NOMINA PARA SCOTIA BANK") = vbYes Then
            If GeneraLAYOUTNOMINASCOTIABANK() Then
                ErpNominas_Layout_Scotiabank.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Scotiabank.Show()
            End If
        End If
    End Sub
End Class

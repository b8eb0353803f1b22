' Builds one filtered employee query from the form's period, payment-type, employee-type, name and
' department controls, then reads it row by row to fill the on-screen grid, several report data
' tables, a bank layout grid on another form, or backup rows in nominas_respaldos_rayas.
' EstableceSql is the only source of that query, so every consumer sees the same employees and the
' same date window from dpFechaIniConsulta and dpFechaFinConsulta. Inside each read loop,
' DiasTrabajados runs a second command on the shared Glb_cnnServer while the first reader is still
' open. Each consumer then recomputes pay from SueldoReal, worked days, overtime hours and the
' summed concepts, each with its own split of the same figures.
Imports System.Data.SqlClient

Public Class ErpLista_Nominas_Rayas_Detallados
    ''' <summary>
    ''' Set only by GeneraRespaldoRayas, as yyyy/MM/dd text taken from the two date pickers, and
    ''' written unchanged into the fechaini and fechafin columns of each backup row.
    ''' </summary>
    Dim Fechaini As String
    Dim FechaFin As String
    ''' <summary>
    ''' Every DiasTrabajados call in this class passes this field. While GeneraRespaldoRayas holds a
    ''' transaction open here, the worked-day counts therefore run inside it on the same connection.
    ''' </summary>
    Dim Transa As SqlTransaction
    ''' <summary>
    ''' Filled by GeneraListaRayas and bound as the data source by three report buttons: the normal
    ''' list, the summarized list and the department summary.
    ''' </summary>
    Dim DtrptListaRayas As New Erp_Data_Set_Nominas.rptListaRayasDataTable
    Dim DtrptListaRayasRes As New Erp_Data_Set_Nominas.rptListaRayasResDataTable
    ''' <summary>
    ''' Shared by GeneraListaBancos and GeneraListaBancosDet. Each clears it before filling, so it
    ''' only holds the rows of whichever one ran last.
    ''' </summary>
    Dim DtrptListaBancos As New Erp_Data_Set_Nominas.rptListaBancosDataTable
    Dim DtrptListaMicrosip As New Erp_Data_Set_Nominas.rptListaRayasMicrosipDataTable
    ''' <summary>
    ''' Shared by both receipt builders. Each clears it first, so the receipt amounts it holds
    ''' depend on which builder ran last.
    ''' </summary>
    Dim DtrptReciboNomina As New Erp_Data_Set_Nominas.rptReciboNominaDataTable
    Dim DtrptListaBancosComplemento As Erp_Data_Set_Nominas.rptListaBancosComplementoDataTable
    ''' <summary>
    ''' Scratch row reused by every table-filling loop. Each iteration replaces it with a fresh
    ''' NewRow, and a row that fails its loop's inclusion test is never added to the table.
    ''' </summary>
    Dim rowTemp As DataRow
    ''' <summary>
    ''' Applies alignment, font and selection colors to Grid. Columns are looked up by name, so if
    ''' any named column is missing the error jumps to L0. Every setting after that point, including
    ''' the font and selection colors, is then left unapplied.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        Grid.Columns("ColClave").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColDiasTrab").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColSalDia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSueldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColPercepciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, 16, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' The order matters here. The grid is styled and its saved column view restored first. The
    ''' period combo gets a default before the department list is filled from it. Both filter combos
    ''' get a selection before RellenaGrid, because EstableceSql reads all of them through their
    ''' Text.
    ''' </summary>
    Private Sub ErpLista_Nominas_Rayas_Detallados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FormateaGrid()
        ChecaColumnas(Grid, Me.Name)
        If Trim(CboPeriodoNominaConsulta.Text) = "" Then CboPeriodoNominaConsulta.Text = "TODOS"
        Rellenar_lista_nominas_departamentos(LstDeptos, Trim(CboPeriodoNominaConsulta.Text), "")
        LstDeptos.SelectedItems.Clear()
        CboTipoConsulta.SelectedIndex = 0
        CboTipoPago.SelectedIndex = 0
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Keeps the grid filling the form height above the actions frame. Any error raised while
    ''' resizing is ignored rather than shown.
    ''' </summary>
    Private Sub ErpLista_Nominas_RayasDetallados_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        Grid.Height = Me.Height - FrameAcciones.Height
    End Sub

    ''' <summary>
    ''' MsgBox style 4 + 32 asks Yes/No with a question icon, and 6 is the Yes result. The wait
    ''' cursor covers the spreadsheet export of the rows Grid currently holds.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", 4 + 32, "Exportar a Excel") = 6 Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared column-view dialog modally, handing it the current column filter, this
    ''' form's name and the grid's name. The saved view is reapplied to Grid only when the dialog
    ''' sets glb_actualiza_vista_columnas_todos. Errors anywhere in this sequence are ignored.
    ''' </summary>
    Private Sub BtnChecarVistaColumnas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)
        Erp_Grid_Vistas.ShowDialog()
        If glb_actualiza_vista_columnas_todos Then
            ChecaColumnas(Grid, Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' The column-view and export button handlers carry no Handles clause, so these menu items call
    ''' them directly, passing their own sender and arguments.
    ''' </summary>
    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        BtnChecarVistaColumnas_Click(sender, e)
    End Sub

    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        BtnExportarAExcel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Switches to single-cell selection. Setting both checks keeps the two selection menu items
    ''' mutually exclusive.
    ''' </summary>
    Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
        Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = False
        SubMenuSeleccionPorCelda.Checked = True
    End Sub

    ''' <summary>
    ''' Full-row counterpart of the cell-selection item. Both handlers set both checks, so the menu
    ''' never shows two modes at once.
    ''' </summary>
    Private Sub SubMenuSeleccionarPorFilaCompleta_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionarPorFilaCompleta.Click
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionPorCelda.Checked = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the current filter controls; nothing is cached between runs.
    ''' </summary>
    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Counts the distinct dates on which the employee has movements in nominas_movimientos for the
    ''' current company, between the two pickers inclusive. Several movements on one day count once:
    ''' movements on days 3, 3 and 5 give 2. The join to NomEmpleados means an employee missing
    ''' there counts 0. The command runs on Glb_cnnServer inside the given transaction. On any error
    ''' it shows a message and returns 0, which every caller then uses as a day count of zero.
    ''' </summary>
    Public Function DiasTrabajados(ByVal Var_Cve_Empleado As String, ByVal Transa As SqlTransaction) As Integer
        Dim cmd As SqlCommand
        Dim sSql As String
        On Error GoTo L0
        sSql = ""
        sSql = sSql & " Select Count(Distinct(fecha)) As diastrabajados    "
        sSql = sSql & " From  nominas_movimientos nm, NomEmpleados ne "
        sSql = sSql & " Where nm.id_empleado = ne.id_empleado  "
        ' Quotes in the key are doubled so the value stays inside its SQL string literal.
        sSql = sSql & " And   nm.id_empleado   = '" & Replace(Trim(Var_Cve_Empleado), "'", "''") & "'     "
        ' Dates go in as yyyy/MM/dd text, and both ends of the range are inclusive.
        sSql = sSql & " And   nm.fecha >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "'"
        sSql = sSql & " And   nm.fecha <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'"
        ' Restricts the count to the company held in Glb_Id_Empresa, with its quotes doubled like
        ' the key.
        sSql = sSql & " And   nm.id_empresa = '" & Replace(Trim(Glb_Id_Empresa), "'", "''") & "'         "
        cmd = New SqlCommand(sSql, Glb_cnnServer, Transa)
        ' Count never returns NULL, so the scalar always converts to an Integer; no matching rows
        ' gives 0.
        DiasTrabajados = cmd.ExecuteScalar
        cmd.Dispose()
        Exit Function
L0:
        DiasTrabajados = 0
        MsgBox(Err.Description, 16, "Error ( DiasTrabajados )")
    End Function

    ''' <summary>
    ''' Returns the SQL text that every list, report, layout and backup in this class runs. It
    ''' selects one row per active employee in an active department. Correlated subqueries supply
    ''' the position and cost-department descriptions, overtime hours in the picker range, and sums
    ''' of payroll concepts. Optional filters for period, payment type, employee type, name and
    ''' departments are appended in that order, followed by Group By and Order By. The pickers are
    ''' read at call time, so the range is whatever they show when a button is pressed.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sSql As String

        sSql = "Select ne.id_empleado, "
        sSql = sSql & " ne.cve_depto departamento , "
        sSql = sSql & " nd.nombre As nombre_departamento, "
        sSql = sSql & " ne.id_puesto, "
        ' Coalesce turns a missing position description into an empty string, so callers can Trim
        ' the column without a DBNull check.
        sSql = sSql & " Coalesce((Select np.descripcion From nominas_puestos np "
        sSql = sSql & " Where np.id_empleado = ne.id_empleado"
        sSql = sSql & " And np.id_puesto = ne.id_puesto"
        sSql = sSql & " And np.id_empresa = ne.id_empresa ),'') as Puesto, "
        sSql = sSql & " ne.cve_deptoGasto, "
        sSql = sSql & " Coalesce((Select ng.descripcion From nominas_DeptoGastos ng "
        sSql = sSql & " Where ng.id_empleado = ne.id_empleado"
        sSql = sSql & " And ng.cve_deptoGasto = ne.cve_deptoGasto"
        sSql = sSql & " And ng.id_empresa = ne.id_empresa ),'') as nombre_departamentoGasto,"
        sSql = sSql & " ne.tipo , "
        sSql = sSql & " ne.estatus, "
        sSql = sSql & " ne.nombre , "
        sSql = sSql & " ne.tarjeta, "
        sSql = sSql & " ne.SueldoReal, "
        sSql = sSql & " ne.SueldoNominal As sueldo_nominal, "
        ' Overtime hours in the range. Coalesce makes an employee with no overtime read as 0, so
        ' multiplying by the hourly rate stays numeric.
        sSql = sSql & " (Select CoalEsce(Sum(horas),0) From nominas_horas_extra nhe "
        sSql = sSql & " Where nhe.id_empleado = ne.id_empleado "
        sSql = sSql & " And fecha >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fecha <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "') As horasextra, "
        ' Perceptions are concepts whose first letter is P, except the exact concept AGUINALDO. A
        ' movement counts when it spans the start date (fecha on or before it and fechafin on or
        ' after it) or when fecha falls inside the range. With a range from day 10 to 16, a
        ' movement from day 8 to 12 passes the first test and one starting on day 14 passes the
        ' second. One from day 5 to 9 passes neither.
        sSql = sSql & " (Select CoalEsce(Sum(importe),0) "
        sSql = sSql & " From nominas_movimientos_nomina nmn "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado "
        sSql = sSql & " And SubString (concepto,1,1) = 'P' "
        sSql = sSql & " And Not concepto = 'AGUINALDO' "
        sSql = sSql & " And ((fecha  <= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fechafin >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "') "
        sSql = sSql & " Or (fecha    >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And Fecha    <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'))) As percepciones,  "

        ' Gratificaciones uses the same P prefix and date window, limited to names containing
        ' GRATIFICACION, so every amount counted here is also inside percepciones above. The bank
        ' and export lists subtract it from the salary part and add it back in the complement;
        ' because of this overlap, that only moves it between columns.
        sSql = sSql & " (Select CoalEsce(Sum(importe),0) "
        sSql = sSql & " From nominas_movimientos_nomina nmn "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado "
        sSql = sSql & " And SubString (concepto,1,1) = 'P' "
        sSql = sSql & " And concepto Like '%GRATIFICACION%' "
        sSql = sSql & " And ((fecha  <= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fechafin >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "') "
        sSql = sSql & " Or (fecha    >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fecha    <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'))) As gratificaciones,   "

        ' Vacation amount for the exact concept VACACIONES under the same P prefix and window;
        ' only the total-receipt builder reads it.
        sSql = sSql & " (Select CoalEsce(Sum(importe),0) From nominas_movimientos_nomina nmn "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado "
        sSql = sSql & " And Substring(concepto,1,1) = 'P' "
        sSql = sSql & " And concepto    = 'VACACIONES' "
        sSql = sSql & " And ((fecha    <= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fechafin   >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "') "
        sSql = sSql & " Or (fecha      >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fecha      <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'))) As vacaciones,  "

        ' Same window for concepts containing PRIMA VACACIONAL under the P prefix; like
        ' vacaciones, it is read only by the total-receipt builder.
        sSql = sSql & " (Select CoalEsce(Sum(importe),0) From nominas_movimientos_nomina nmn "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado  "
        sSql = sSql & " And Substring(concepto,1,1) = 'P' "
        sSql = sSql & " And concepto     Like '%PRIMA VACACIONAL%' "
        sSql = sSql & " And ((fecha     <= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fechafin    >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "') "
        sSql = sSql & " Or (fecha       >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fecha       <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'))) As primavacacional, "

        ' Deductions are every concept starting with D in the same window, summed with no
        ' exceptions.
        sSql = sSql & " (Select CoalEsce(Sum(importe),0) From nominas_movimientos_nomina nmn "
        sSql = sSql & " Where nmn.id_empleado = ne.id_empleado "
        sSql = sSql & " And Substring  (concepto, 1, 1) = 'D' "
        sSql = sSql & " And ((fecha    <= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fechafin   >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "') "
        sSql = sSql & " Or (fecha      >= '" & Format(dpFechaIniConsulta.Value, "yyyy/MM/dd") & "' "
        sSql = sSql & " And fecha      <= '" & Format(dpFechaFinConsulta.Value, "yyyy/MM/dd") & "'))) As deducciones   "

        ' Comma join on cve_depto. An employee is listed only when both the employee and its
        ' department are ACTIVO.
        sSql = sSql & " From NomEmpleados ne, nominas_departamentos nd"
        sSql = sSql & " Where ne.estatus       = 'ACTIVO' "
        sSql = sSql & " And   nd.estatus       = 'ACTIVO' "
        sSql = sSql & " And   ne.cve_depto  = nd.cve_depto"

        If (Trim(CboPeriodoNominaConsulta.Text) <> "" And Trim(CboPeriodoNominaConsulta.Text) <> "TODOS" And Trim(CboPeriodoNominaConsulta.Text) <> "TODAS") Then
            sSql = sSql & " And nd.frecuencia_pago = '" & Trim(CboPeriodoNominaConsulta.Text) & "'"
        End If

        If Trim(CboTipoPago.Text) <> "TODOS" Then
            If Trim(CboTipoPago.Text) = "TARJETA" Then
                'Activo Con Tarjeta
                sSql = sSql & " And RTrim (Len(ne.tarjeta)) >= 1    "
            Else
                'Activo Sin Tarjeta
                sSql = sSql & " And RTrim (Len(ne.tarjeta))  = 0    "
            End If
        End If

        If (Trim(CboTipoConsulta.Text) <> "TODOS" And Len(Trim(CboTipoConsulta.Text)) >= 1) Then
            sSql = sSql & " And ne.tipo = '" & Trim(CboTipoConsulta.Text) & "'  "
        End If

        If Trim(TxtFiltroEmpleado.Text) <> "" Then
            ' Substring match on the name. The guard tests the trimmed text, but the pattern uses
            ' the text as typed, so surrounding spaces become part of the match; quotes are
            ' doubled.
            sSql = sSql & " And ne.nombre like ('%" & Replace(TxtFiltroEmpleado.Text, "'", "''") & "%')"
        End If

        ' The department filter text is appended raw between the other conditions and Group By, so
        ' it has to be valid SQL continuing the Where clause.
        sSql = sSql & Crear_filtro_nominas_departamentos(LstDeptos)

        ' Lists every plain selected column, as SQL Server requires next to the subqueries.
        ' ne.id_empresa is included because the description subqueries reference it, even though
        ' it is not selected.
        sSql = sSql & " Group By           "
        sSql = sSql & " ne.id_empleado,     ne.cve_depto,      ne.cve_deptoGasto, "
        sSql = sSql & " ne.tipo,         ne.estatus,           ne.nombre,          "
        sSql = sSql & " ne.id_puesto,       ne.SueldoReal,            ne.tarjeta,         "
        sSql = sSql & " nd.nombre,         ne.id_empresa,    ne.SueldoNominal     "

        ' This order, card first, decides the order of grid rows, report rows, layout folios and
        ' backup inserts; an empty card sorts ahead of any card number.
        sSql = sSql & " Order By         ne.tarjeta ,          ne.tipo,            "
        sSql = sSql & " ne.cve_depto, ne.cve_deptoGasto,   ne.id_empleado,        "
        sSql = sSql & " ne.nombre      "
        EstableceSql = sSql
    End Function
    ''' <summary>
    ''' Runs EstableceSql and adds one grid row per employee with worked days, pay, perceptions and
    ''' net. It tints problem rows pink and appends a yellow totals row. The reader stays open while
    ''' DiasTrabajados runs for each row. On error the cursor is restored and a message shown, and
    ''' the grid keeps whatever rows were already added.
    ''' </summary>
    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim dias_trabajados As Integer
        Dim num_pagos As Decimal
        Dim sSql As String
        Dim Acumula_activos As Integer
        Dim Acumula_listados As Integer
        Dim Acumula_sueldo As Double
        Dim Acumula_sueldo_bruto As Double
        Dim Acumula_horas_extra As Double
        Dim Acumula_pago_horas As Double
        Dim Acumula_sueldo_deduccion As Double
        Dim Acumula_deduccion As Double
        Dim Acumula_percepcion As Double
        Dim dr_Lector As SqlDataReader
        Dim cmd As SqlCommand
        Dim Sumador_de_pulsos As Integer
        Dim Percepcion_oculta As Double
        Dim Deduccion_oculta As Double

        sSql = EstableceSql()
        Me.Cursor = Cursors.WaitCursor
        'CREAMOS EL COMANDO SQL
        cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = cmd.ExecuteReader()
        ' glb_contador counts every row read, shown or not, and ends up in the form title. The
        ' grid and progress bar are reset before reading, so a new run never mixes with the last.
        glb_contador = 0
        Grid.Rows.Clear()
        Barra.Value = 0

        ' Running totals are reset only when rows exist. With none, they keep their zero defaults
        ' and the totals row shows zeros.
        If dr_Lector.HasRows Then
            Acumula_listados = 0
            Acumula_sueldo = 0.0
            Acumula_sueldo_bruto = 0.0
            Acumula_horas_extra = 0.0
            Acumula_pago_horas = 0.0
            Acumula_percepcion = 0.0
            Acumula_deduccion = 0.0
            Acumula_sueldo_deduccion = 0.0
            Deduccion_oculta = 0.0

            While dr_Lector.Read
                ' Counts every employee the query returns, including those hidden for having no
                ' worked days, so lblActivos can exceed LblListados.
                Acumula_activos = Acumula_activos + 1
                ' The hourly rate is each employee's own SueldoReal / 8, e.g. 400 gives 50.
                num_pagos = dr_Lector.Item("SueldoReal") / 8
                'Dias trabajados
                dias_trabajados = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                ' Perceptions plus overtime pay, shown in the perceptions column. Example:
                ' percepciones 300, 4 overtime hours and SueldoReal 400 give 300 + 4 × 50 = 500.
                Percepcion_oculta = dr_Lector.Item("percepciones") + (dr_Lector.Item("horasextra") * num_pagos)
                ' Holds the net amount: perceptions plus day pay plus overtime pay minus
                ' deductions. Continuing the example with 5 days and deductions 150: 300 + 2000 +
                ' 200 − 150 = 2350, which fills the column after perceptions.
                Deduccion_oculta = dr_Lector.Item("percepciones") + (dias_trabajados * dr_Lector.Item("SueldoReal")) + (dr_Lector.Item("horasextra") * num_pagos) - dr_Lector.Item("deducciones")

                ' Checked shows every employee, including zero-day ones; unchecked shows only
                ' employees with worked days. The two branches repeat the same calculations, so a
                ' formula change has to be made in both.
                If ChkMostrarActivosSinDiasT.Checked Then
                    ' Sums worked days rather than employees and fills the days column of the
                    ' totals row. Employees with 5, 6 and 0 days give 11.
                    Acumula_listados += dias_trabajados

                    Acumula_sueldo += dr_Lector.Item("SueldoReal")
                    Acumula_sueldo_bruto += ((dias_trabajados * dr_Lector.Item("SueldoReal")) - dr_Lector.Item("deducciones"))
                    Acumula_horas_extra += dr_Lector.Item("horasextra")
                    Acumula_pago_horas += (dr_Lector.Item("horasextra") * num_pagos)
                    ' Day pay minus deductions. In the example, 5 × 400 − 150 = 1850, shown in the
                    ' column after the daily salary.
                    Dim Sueldo_bruto As Decimal = (dias_trabajados * dr_Lector.Item("SueldoReal")) - dr_Lector.Item("deducciones")
                    Acumula_percepcion += Percepcion_oculta

                    Acumula_deduccion += dr_Lector.Item("deducciones")
                    ' The same net as Deduccion_oculta, accumulated for the last column of the
                    ' totals row.
                    Acumula_sueldo_deduccion += (dr_Lector.Item("percepciones") + (dias_trabajados * dr_Lector.Item("SueldoReal")) + (dr_Lector.Item("horasextra") * num_pagos)) - dr_Lector.Item("deducciones")

                    Grid.Rows.Add(Trim(dr_Lector.Item("id_empleado")), Trim(dr_Lector.Item("nombre")), Trim(dr_Lector.Item("departamento")), Trim(dr_Lector.Item("nombre_departamento")), Trim(dr_Lector.Item("nombre_departamentoGasto")), Trim(dr_Lector.Item("puesto")), dias_trabajados, FormatNumber(dr_Lector.Item("SueldoReal"), 2), FormatNumber(Sueldo_bruto, 2), FormatNumber(Percepcion_oculta, 2), FormatNumber(Deduccion_oculta, 2), Trim(dr_Lector.Item("tipo")))

                    ' Pink marks a net of zero or less, or no worked days.
                    If Deduccion_oculta <= 0 Or dias_trabajados = 0 Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                    ' Pink also marks day pay below deductions, e.g. 2 days × 400 = 800 against
                    ' 900 in deductions. SqlDataReader falls back to a case-insensitive name
                    ' match, so Deducciones reads the deducciones column.
                    If (dias_trabajados * dr_Lector.Item("SueldoReal")) < dr_Lector.Item("Deducciones") Then
                        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    End If
                    ' Maximum is raised one step ahead of Value, so the assignment stays in range
                    ' without knowing the row count in advance. As a result the bar reads full
                    ' after every row.
                    Barra.Maximum = Barra.Value + 1
                    Barra.Value = Barra.Value + 1
                    Sumador_de_pulsos += 1
                    glb_contador += 1
                Else
                    ' Unchecked branch. It does the same work as above, but only when the employee
                    ' has at least one worked day; glb_contador still counts every row.
                    If dias_trabajados > 0 Then
                        Acumula_listados += dias_trabajados

                        Acumula_sueldo += dr_Lector.Item("SueldoReal")
                        Acumula_sueldo_bruto += ((dias_trabajados * dr_Lector.Item("SueldoReal")) - dr_Lector.Item("deducciones"))
                        Acumula_horas_extra += dr_Lector.Item("horasextra")
                        Acumula_pago_horas += (dr_Lector.Item("horasextra") * num_pagos)
                        Dim Sueldo_bruto As Decimal = (dias_trabajados * dr_Lector.Item("SueldoReal")) - dr_Lector.Item("deducciones")
                        Acumula_percepcion += Percepcion_oculta

                        Acumula_deduccion += dr_Lector.Item("deducciones")
                        Acumula_sueldo_deduccion += (dr_Lector.Item("percepciones") + (dias_trabajados * dr_Lector.Item("SueldoReal")) + (dr_Lector.Item("horasextra") * num_pagos)) - dr_Lector.Item("deducciones")

                        Grid.Rows.Add(Trim(dr_Lector.Item("id_empleado")), Trim(dr_Lector.Item("nombre")), Trim(dr_Lector.Item("departamento")), Trim(dr_Lector.Item("nombre_departamento")), Trim(dr_Lector.Item("nombre_departamentoGasto")), Trim(dr_Lector.Item("puesto")), dias_trabajados, FormatNumber(dr_Lector.Item("SueldoReal"), 2), FormatNumber(Sueldo_bruto, 2), FormatNumber(Percepcion_oculta, 2), FormatNumber(Deduccion_oculta, 2), Trim(dr_Lector.Item("tipo")))

                        If Deduccion_oculta <= 0 Or dias_trabajados = 0 Then
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                        End If
                        If (dias_trabajados * dr_Lector.Item("SueldoReal")) < dr_Lector.Item("deducciones") Then
                            Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                        End If
                        Barra.Maximum = Barra.Value + 1
                        Barra.Value = Barra.Value + 1
                        Sumador_de_pulsos += 1
                    End If
                    glb_contador += 1
                End If

            End While
        End If
        ' The reader is closed before anything else uses the shared connection.
        dr_Lector.Close()
        cmd.Dispose()
        Barra.Value = Barra.Maximum

        Crear_filtro_nominas_departamentos(LstDeptos)

        ' lblActivos shows rows read, and LblListados shows rows actually added to the grid.
        lblActivos.Text = Acumula_activos
        LblListados.Text = Sumador_de_pulsos
        ' The totals row puts its label in the position column and the day sum under days. Gross,
        ' perceptions and net totals go under their own columns, while the daily-salary and type
        ' cells stay empty.
        Grid.Rows.Add("", "", "", "", "", "TOTALES: ", Acumula_listados, "", FormatNumber(Acumula_sueldo_bruto, 2), FormatNumber(Acumula_percepcion, 2), FormatNumber(Acumula_sueldo_deduccion, 2))

        ' The title count includes hidden zero-day employees, so it matches lblActivos rather than
        ' the number of visible rows.
        Me.Text = " ( " & glb_contador & " registros encontrados )"
        Me.Cursor = Cursors.Default
        ' Colors the row just added, which is the totals row, so this line has to stay after that
        ' Add.
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Exit Sub
' On error the cursor is restored, and the grid keeps whatever rows were added before the failure.
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, 16, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Asks for confirmation and fills DtrptListaRayas. Only if that succeeds does it load
    ''' rptListaRayas.rpt, bind the table and open it in a new maximized viewer. GeneraListaRayas
    ''' returns False on an empty result or an error, and then no report opens.
    ''' </summary>
    Private Sub BtnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporte.Click
        Dim Periodo As String
        Dim str_Detalle_reporte As String

        If MsgBox("Deseas generar el reporte de RAYAS NORMAL del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", 4 + 32, "Generar reporte de rayas del periodo seleccionado") = 6 Then
            If Not GeneraListaRayas() Then
                Exit Sub
            End If
            Periodo = " Del : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
            Dim Cadena = "Periodo semanal : " & Periodo
            glb_nombre_reporte_crystal = "rptListaRayas.rpt"
            Dim Forma As New Erp_Visor_Reportes
            str_Detalle_reporte = "REPORTE DE PERIODO SEMANAL : " & Trim(Periodo) & ", TIPO : " & Trim(CboTipoConsulta.Text) & ""

            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' The report path is GlbRutaAccesoReportes, then a folder named after the application
            ' title, then the file name held in glb_nombre_reporte_crystal.
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptListaRayas)
            ' Formula text is wrapped in single quotes so the report reads it as a string literal.
            glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & str_Detalle_reporte & "'"
            ' Single quotes are stripped from the department filter so they cannot end that
            ' literal early; the opening parenthesis prefix is added as written.
            glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
            Forma.Visor.ReportSource = glb_objeto_reporte
            Forma.Text = "Reporte de RAYAS NORMAL por departamento"
            Forma.WindowState = FormWindowState.Maximized
            Forma.Show()
        End If
    End Sub
    ''' <summary>
    ''' Backs up the current list into nominas_respaldos_rayas within one transaction on the shared
    ''' connection. The query, every worked-day count and every insert run in Transa and are
    ''' committed together. Only employees with worked days get a row. It returns True after the
    ''' commit. With no rows it rolls back and returns False without a message; on an exception
    ''' inside the Try it rolls back, shows the message and returns False.
    ''' </summary>
    Private Function GeneraRespaldoRayas() As Boolean
        Dim Dias_trabajados As Integer
        Dim sSql As String
        Dim dr_lector As SqlDataReader
        Dim Cmd As SqlCommand
        Dim Num_pagos As Double
        Dim Horas_por_extra_a_pagar As Double
        Dim Sueldo_a_pagar As Double
        Dim Total_a_pagar As Double
        Dim Descripcion As String

        sSql = EstableceSql()

        GeneraRespaldoRayas = False
        'ahora insertamos en la tablas de nominas_movs todos los pagos de las horas extras
        Transa = Glb_cnnServer.BeginTransaction

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        ' SqlClient requires a command on a connection with an open local transaction to be
        ' enlisted in it; without this line ExecuteReader would throw.
        Cmd.Transaction = Transa

        dr_lector = Cmd.ExecuteReader

        Me.Cursor = Cursors.WaitCursor

        Dim Periodo As String
        Periodo = " Del : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
        ' The class-level date strings are refreshed here for the inserts below.
        Fechaini = Format(dpFechaIniConsulta.Value, "yyyy/MM/dd")
        FechaFin = Format(dpFechaFinConsulta.Value, "yyyy/MM/dd")
        ' InputBox returns an empty string on Cancel. That empty text becomes the description, and
        ' the backup still goes ahead.
        Descripcion = InputBox("Escribe una Breve Descripcion del Respaldo", "Descripcion Respaldo", "RESPALDO TIPO : " & CboTipoConsulta.Text & ", Periodo : " & Trim(Periodo))

        Me.Cursor = Cursors.WaitCursor
        'PROCESO DE RESPALDOS DE RAYAS

        Try

            If dr_lector.HasRows Then

                While dr_lector.Read
                    sSql = ""
                    sSql = sSql & " Insert into  "
                    sSql = sSql & " nominas_respaldos_rayas ( "
                    sSql = sSql & " descripcion, "
                    sSql = sSql & " fechaini,    "
                    sSql = sSql & " fechafin,    "
                    sSql = sSql & " tipo,        "
                    sSql = sSql & " cve_depto,"
                    sSql = sSql & " cve_deptoGasto,     "
                    sSql = sSql & " nombre_departamento, "
                    sSql = sSql & " id_empleado,    "
                    sSql = sSql & " nombre,      "
                    sSql = sSql & " id_puesto,      "
                    sSql = sSql & " diast,       "
                    sSql = sSql & " SueldoReal,      "
                    sSql = sSql & " sueldo,      "
                    sSql = sSql & " horasextra,  "
                    sSql = sSql & " pagohoras,   "
                    sSql = sSql & " percepciones,"
                    sSql = sSql & " deducciones, "
                    sSql = sSql & " totalapagar, "
                    sSql = sSql & " fum,         "
                    sSql = sSql & " id_usuario)  "
                    ' DiasTrabajados shares the transaction. If it fails, it shows its own message
                    ' and returns 0, so only that employee is skipped rather than the whole backup
                    ' rolling back.
                    Dias_trabajados = DiasTrabajados(Trim(dr_lector.Item("id_empleado")), Transa)
                    Sueldo_a_pagar = Dias_trabajados * dr_lector.Item("SueldoReal")
                    Num_pagos = CDbl(dr_lector.Item("SueldoReal")) / 8
                    Horas_por_extra_a_pagar = Num_pagos * CDbl(dr_lector.Item("horasextra"))
                    ' Net total, matching the grid's net. With 5 days, SueldoReal 400, 4 overtime
                    ' hours, percepciones 300 and deducciones 150, it is 2000 + 200 + 300 − 150 =
                    ' 2350.
                    Total_a_pagar = Sueldo_a_pagar + Horas_por_extra_a_pagar + CDbl(dr_lector.Item("percepciones")) - CDbl(dr_lector.Item("deducciones"))

                    sSql = sSql & " Values ("
                    sSql = sSql & "'" & Replace(Trim(Descripcion), "'", "''") & "', "
                    sSql = sSql & "'" & Trim(Fechaini) & "', "
                    sSql = sSql & "'" & Trim(FechaFin) & "', "
                    sSql = sSql & "'" & Replace(Trim(CboTipoConsulta.Text), "'", "''") & "', "
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("departamento")), "'", "''") & "', "
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("cve_deptoGasto")), "'", "''") & "', "
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("nombre_departamento")), "'", "''") & "', "
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("id_empleado")), "'", "''") & "',"
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("nombre")), "'", "''") & "', "
                    sSql = sSql & "'" & Replace(Trim(dr_lector.Item("id_puesto")), "'", "''") & "', "
                    ' Every value, numeric ones included, is embedded in the statement as quoted
                    ' text.
                    sSql = sSql & "'" & Trim(Dias_trabajados) & "', "
                    sSql = sSql & "'" & Trim(dr_lector.Item("SueldoReal")) & "', "

                    sSql = sSql & "'" & Sueldo_a_pagar & "', "
                    sSql = sSql & "'" & Trim(dr_lector.Item("horasextra")) & "', "
                    sSql = sSql & "'" & Trim(Horas_por_extra_a_pagar) & "', "
                    sSql = sSql & "'" & Trim(dr_lector.Item("percepciones")) & "',"
                    sSql = sSql & "'" & Trim(dr_lector.Item("deducciones")) & "', "
                    sSql = sSql & "'" & Total_a_pagar & "', "

                    ' Date.Today carries no time of day, so fum always stores midnight of the
                    ' current day.
                    sSql = sSql & "'" & Format(Date.Today, "yyyy/MM/dd HH:mm:ss") & "',"
                    sSql = sSql & "'" & Replace(Trim(Glb_Id_Usuario), "'", "''") & "')   "

                    Dim cmd2 As SqlCommand
                    cmd2 = New SqlCommand(sSql, Glb_cnnServer, Transa)
                    ' The insert is built for every employee but executed only when the employee
                    ' has worked days.
                    If Dias_trabajados > 0 Then
                        cmd2.ExecuteNonQuery()
                    End If
                    cmd2.Dispose()
                End While

                Me.Cursor = Cursors.Default
                dr_lector.Close()
                Cmd.Dispose()
                ' The result is set before Commit. If Commit throws, the Catch resets it to False.
                GeneraRespaldoRayas = True
                Transa.Commit()
            Else
                ' The reader and the transaction are released even with nothing to back up;
                ' otherwise every later command on the shared connection fails.
                dr_lector.Close()
                Transa.Rollback()
            End If

        Catch ex As Exception
            ' Any failure while reading or inserting inside the Try rolls back every insert made
            ' so far.
            Me.Cursor = Cursors.Default
            GeneraRespaldoRayas = False
            Transa.Rollback()
            MsgBox(ex.Message, 16, "Error al generar el respaldo de la nomina")
        End Try
    End Function
    ''' <summary>
    ''' Refills DtrptListaRayas with one row per employee holding day pay, overtime pay,
    ''' perceptions, deductions and net, all as formatted text. Zero-day employees are kept only
    ''' when ChkMostrarActivosSinDiasT is checked, as in the grid. It returns True whenever the
    ''' query had rows, even if none passed the filter. It returns False on an empty result or any
    ''' error.
    ''' </summary>
    Private Function GeneraListaRayas() As Boolean
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Horas_por_extra_a_pagar As Double
        Dim Sueldo_a_pagar As Double
        Dim Percepcion_oculta As Double

        On Error GoTo L0

        sSql = EstableceSql()

        GeneraListaRayas = False
        'CREAMOS EL COMANDO SQL

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        ' Cleared before reading so rows from an earlier run never mix with this one.
        DtrptListaRayas.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptListaRayas.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                ' Day pay, e.g. 5 days × 400 = 2000.
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal")
                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8
                Horas_por_extra_a_pagar = Num_pagos * CDbl(dr_Lector.Item("horasextra"))

                ' Unlike the grid's perceptions column, this sum also includes day pay: 300 + 200
                ' + 2000 = 2500. TotalaPagar below therefore gives the same 2350 net as the grid.
                Percepcion_oculta = dr_Lector.Item("percepciones") + Horas_por_extra_a_pagar + Sueldo_a_pagar

                rowTemp.Item("Depto") = Trim(dr_Lector.Item("departamento"))
                rowTemp.Item("Tipo") = Trim(dr_Lector.Item("tipo"))
                ' Encargado receives the position code, not its description.
                rowTemp.Item("Encargado") = Trim(dr_Lector.Item("id_puesto"))
                rowTemp.Item("SubDepto") = Trim(dr_Lector.Item("cve_deptoGasto"))
                rowTemp.Item("DescripcionDepto") = Trim(dr_Lector.Item("nombre_departamento"))
                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("DiasT") = Trim(Pulsos)
                rowTemp.Item("CveSdi") = Trim(dr_Lector.Item("SueldoReal"))
                ' FormatNumber with two decimals applies the regional digit grouping, so these
                ' table columns hold display text rather than numbers.
                rowTemp.Item("Sueldo") = FormatNumber(Sueldo_a_pagar, 2)
                rowTemp.Item("HorasExtra") = FormatNumber(dr_Lector.Item("horasextra"), 2)
                rowTemp.Item("PagoHoras") = FormatNumber(Horas_por_extra_a_pagar, 2)
                rowTemp.Item("Percepciones") = FormatNumber(dr_Lector.Item("percepciones"), 2)
                rowTemp.Item("Deducciones") = FormatNumber(dr_Lector.Item("deducciones"), 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Percepcion_oculta - dr_Lector.Item("deducciones"), 2)

                ' Same inclusion rule as the grid: checked keeps every employee, unchecked only
                ' those with worked days.
                If ChkMostrarActivosSinDiasT.Checked Then
                    DtrptListaRayas.Rows.Add(rowTemp)
                Else
                    If Pulsos > 0 Then
                        DtrptListaRayas.Rows.Add(rowTemp)
                    End If
                End If

            End While

            GeneraListaRayas = True
        End If

        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()

        Exit Function
L0:
        Me.Cursor = Cursors.Default
        GeneraListaRayas = False
        MsgBox(Err.Description, 0, "Error ( GeneraListaRayas )")
    End Function

    ''' <summary>
    ''' Refills DtrptListaBancos with one row per employee with worked days, splitting pay into a
    ''' salary part and a complement. Salary is day pay plus perceptions minus deductions minus
    ''' gratificaciones; the complement is gratificaciones plus overtime pay, so the total equals
    ''' the grid net. Example: 2000 + 300 − 150 − 100 = 2050 salary, 100 + 200 = 300 complement,
    ''' 2350 total. Each row is also labeled by card presence and by the first letter of the card.
    ''' </summary>
    Private Function GeneraListaBancos() As Boolean
        'generaremos las listas de rayas para bancomer , banamex y para inverlat ( scotia bank )
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Sueldo_a_pagar As Double
        Dim Es_Con_Tarjeta As String
        Dim Tipo_banco As String
        Dim Pago_horas As Double
        Dim Complemento As Double
        Dim Total_a_pagar As Double

        On Error GoTo L5

        sSql = EstableceSql()

        GeneraListaBancos = False

        'CREAMOS EL COMANDO SQL

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        DtrptListaBancos.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptListaBancos.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") + dr_Lector.Item("percepciones") - dr_Lector.Item("deducciones") - dr_Lector.Item("gratificaciones")

                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8

                Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))
                'al proceso de Complemento le sumamos la Gratificacion

                Complemento = dr_Lector.Item("gratificaciones") + Pago_horas

                Total_a_pagar = Sueldo_a_pagar + Complemento

                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("Tipo") = Trim(dr_Lector.Item("tipo"))
                rowTemp.Item("Tarjeta") = Trim(dr_Lector.Item("tarjeta"))
                rowTemp.Item("Sueldo") = FormatNumber(Sueldo_a_pagar, 2)

                rowTemp.Item("Percepciones") = FormatNumber(Complemento, 2)

                rowTemp.Item("TotalaPagar") = FormatNumber(Total_a_pagar, 2)
                rowTemp.Item("Depto") = Trim(dr_Lector.Item("departamento"))
                rowTemp.Item("DescripcionDepto") = Trim(dr_Lector.Item("nombre_departamento"))

                ' Card presence uses the trimmed value, so a card made only of blanks counts as
                ' none.
                If Len(Trim(dr_Lector.Item("tarjeta"))) >= 1 Then
                    Es_Con_Tarjeta = "CON TARJETA"
                Else
                    Es_Con_Tarjeta = "SIN TARJETA"
                End If
                rowTemp.Item("TieneTarjeta") = Trim(Es_Con_Tarjeta)

                ' The first letter of the trimmed card picks a bank label. Any other letter, or an
                ' empty card, gets the no-bank label.
                Select Case Mid(Trim(dr_Lector.Item("Tarjeta")), 1, 1)
                    Case "B"
                        Tipo_banco = "BANCOMER"
                    Case "I"
                        Tipo_banco = "INVERLAT"
                    Case "H"
                        Tipo_banco = "HSBC"
                    Case "N"
                        Tipo_banco = "BANAMEX"
                    Case Else
                        Tipo_banco = "SIN BANCO"
                End Select
                rowTemp.Item("Banco") = Trim(Tipo_banco)

                ' Rows are added only for employees with worked days, whatever
                ' ChkMostrarActivosSinDiasT says.
                If Pulsos > 0 Then
                    DtrptListaBancos.Rows.Add(rowTemp)
                End If
            End While

            GeneraListaBancos = True
        End If
        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()

        Exit Function
L5:
        GeneraListaBancos = False
        MsgBox(Err.Description, 16, "Error ( GeneraListaBancos )")
    End Function

    ''' <summary>
    ''' Detailed counterpart of GeneraListaBancos that fills the same table. Deductions come out of
    ''' the total instead of the salary part and are also stored in their own column, and the
    ''' position code goes to Encargado. Example: salary 2000 + 300 − 100 = 2200, complement 300,
    ''' total 2200 + 300 − 150 = 2350, the same net as before.
    ''' </summary>
    Private Function GeneraListaBancosDet() As Boolean
        'generaremos las listas de rayas para bancomer , banamex y para inverlat ( scotia bank )
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Sueldo_a_pagar As Double
        Dim Es_Con_Tarjeta As String
        Dim Tipo_banco As String
        Dim Pago_horas As Double
        Dim Complemento As Double
        Dim Total_a_pagar As Double

        On Error GoTo L5

        sSql = EstableceSql()

        GeneraListaBancosDet = False

        'CREAMOS EL COMANDO SQL

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        DtrptListaBancos.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptListaBancos.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") + dr_Lector.Item("percepciones") - dr_Lector.Item("gratificaciones")

                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8
                Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))

                'al proceso de Complemento le sumamos la Gratificacion
                Complemento = dr_Lector.Item("gratificaciones") + Pago_horas

                Total_a_pagar = Sueldo_a_pagar + Complemento - dr_Lector.Item("deducciones")
                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("Encargado") = Trim(dr_Lector.Item("id_puesto"))
                rowTemp.Item("Tipo") = Trim(dr_Lector.Item("tipo"))
                rowTemp.Item("Tarjeta") = Trim(dr_Lector.Item("tarjeta"))
                rowTemp.Item("Sueldo") = FormatNumber(Sueldo_a_pagar, 2)
                rowTemp.Item("Percepciones") = FormatNumber(Complemento, 2)
                rowTemp.Item("Deducciones") = FormatNumber(dr_Lector.Item("deducciones"), 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Total_a_pagar, 2)
                rowTemp.Item("Depto") = Trim(dr_Lector.Item("departamento"))
                rowTemp.Item("DescripcionDepto") = Trim(dr_Lector.Item("nombre_departamento"))

                If Len(Trim(dr_Lector.Item("tarjeta"))) >= 1 Then
                    Es_Con_Tarjeta = "CON TARJETA"
                Else
                    Es_Con_Tarjeta = "SIN TARJETA"
                End If
                rowTemp.Item("TieneTarjeta") = Trim(Es_Con_Tarjeta)


                Select Case Mid(Trim(dr_Lector.Item("tarjeta")), 1, 1)
                    Case "B"
                        Tipo_banco = "BANCOMER"
                    Case "I"
                        Tipo_banco = "INVERLAT"
                    Case "H"
                        Tipo_banco = "HSBC"
                    Case "N"
                        Tipo_banco = "BANAMEX"
                    Case Else
                        Tipo_banco = "SIN BANCO"
                End Select
                rowTemp.Item("Banco") = Trim(Tipo_banco)

                ' As in the plain bank list, zero-day employees are always left out.
                If Pulsos > 0 Then
                    DtrptListaBancos.Rows.Add(rowTemp)
                End If

            End While

            GeneraListaBancosDet = True
        End If
        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()

        Exit Function
L5:
        Cmd = Nothing
        dr_Lector = Nothing
        GeneraListaBancosDet = False
        MsgBox(Err.Description, 16, "Error ( GeneraListaBancosDet )")
    End Function
    ''' <summary>
    ''' Fills the layout form's grid with one payment row per employee with worked days, then adds a
    ''' yellow totals row. Each row holds a folio, the card number stripped of letters and dashes,
    ''' the salary amount and fixed code values. The first card that is not exactly 10 characters
    ''' after stripping stops the run with a message and a False result.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINABANCOMER() As Boolean
        'generaremos las listas de rayas para bancomer , banamex y para inverlat ( scotia bank )
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Pago_horas As Double
        Dim Horas_por_extra_a_pagar As Double
        Dim Sueldo_a_pagar As Double
        Dim Total_a_pagar As Double
        Dim Folio As String
        Dim numero_de_tarjeta As String

        On Error GoTo L0

        sSql = EstableceSql()

        GeneraLAYOUTNOMINABANCOMER = False

        'CREAMOS EL COMANDO SQL

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        ' glb_contador starts at 1 and grows only when a row is added, so folios run consecutively
        ' over the paid employees.
        glb_contador = 1
        Total_a_pagar = 0.0

        ' The layout grid is cleared before reading, even if a later check aborts the run.
        ErpNominas_Layout_Bancomer.Grid.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                ' Amount paid in the layout: day pay plus perceptions minus deductions and
                ' gratificaciones, e.g. 2000 + 300 − 150 − 100 = 2050. Overtime pay is not part of
                ' this amount.
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") + dr_Lector.Item("percepciones") - dr_Lector.Item("deducciones") - dr_Lector.Item("gratificaciones")
                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8

                ' The folio is the prefix FormatoNumFolio returns for the counter's digit count,
                ' followed by the counter itself.
                Folio = FormatoNumFolio(Len(Trim(glb_contador))) & Trim(glb_contador)
                ' Removes the B- prefix, then any remaining B, then every dash, so B-12345-67890
                ' becomes 1234567890.
                numero_de_tarjeta = Replace(dr_Lector.Item("tarjeta"), "B-", "")
                numero_de_tarjeta = Replace(numero_de_tarjeta, "B", "")
                numero_de_tarjeta = Replace(numero_de_tarjeta, "-", "")
                If Pulsos > 0 Then
                    Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))
                    Horas_por_extra_a_pagar = dr_Lector.Item("gratificaciones") + Pago_horas
                    ' A length other than 10 ends the function at once. Rows already added stay in
                    ' the layout grid, no totals row is added, and the result is False.
                    If Len(Trim(numero_de_tarjeta)) <> 10 Then
                        MsgBox("El Empleado : " & Trim(dr_Lector.Item("nombre") & ", Tiene Asignado un Numero de Cuenta Invalido, Verifica Empleado"), 16, "Numero de Cuenta Incorrecto")
                        Exit Function
                    End If
                    ' The filler spaces and the fixed 99 and 001 values are passed exactly as
                    ' given; the amount is the sixth value.
                    ErpNominas_Layout_Bancomer.Grid.Rows.Add(dr_Lector.Item("id_empleado"), Folio, "                ", "99", Trim(numero_de_tarjeta), FormatNumber(Sueldo_a_pagar, 2), Trim(dr_Lector.Item("nombre")), "001", "001")
                    glb_contador += 1
                    Total_a_pagar = Total_a_pagar + Sueldo_a_pagar
                End If
            End While
            ' The totals row carries only the amount, summed over the rows added and placed in the
            ' same sixth column.
            ErpNominas_Layout_Bancomer.Grid.Rows.Add("", "", "", "", "", FormatNumber(Total_a_pagar, 2))
            ErpNominas_Layout_Bancomer.Grid.Rows(ErpNominas_Layout_Bancomer.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
            GeneraLAYOUTNOMINABANCOMER = True
        End If

        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()

        Exit Function
L0:
        GeneraLAYOUTNOMINABANCOMER = False
        MsgBox(Err.Description, 0, "Error al generar el layout de nomina de bancomer")
    End Function
    ''' <summary>
    ''' Refills DtrptReciboNomina with receipts dated at the end picker. Each amount is the
    ''' gratificaciones plus overtime pay, e.g. 100 + 200 = 300, and is also written out in words. A
    ''' receipt is added only when there are worked days and a positive amount. On error the
    ''' function returns False with a message.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINA() As Boolean
        'generaremos las listas de recibos de nomina para imprimir
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Pago_horas As Double
        Dim Horas_por_extra_a_pagar As Double
        Dim Sueldo_a_pagar As Double
        Dim Total_a_pagar As Double
        Dim Fraccion As Double
        Dim Sueldo_por_pagar As String

        On Error GoTo L0

        sSql = EstableceSql()

        GeneraListaRECIBOSNOMINA = False

        'CREAMOS EL COMANDO SQL
        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor

        DtrptReciboNomina.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptReciboNomina.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)

                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") - dr_Lector.Item("deducciones")
                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8

                Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))
                'se le suma al incentivo el pago por horas extras
                Horas_por_extra_a_pagar = dr_Lector.Item("gratificaciones") + Pago_horas

                Total_a_pagar = Sueldo_a_pagar + Horas_por_extra_a_pagar

                ' Cents for the written amount: 300.45 gives Fix 300 and a fraction that
                ' FormatNumber rounds to 0.45. Removing 0. leaves 45, so the text ends in PESOS
                ' 45/100.
                Fraccion = Horas_por_extra_a_pagar - Fix(Horas_por_extra_a_pagar)

                Sueldo_por_pagar = FormatNumber(Fraccion, 2)
                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("Fecha") = Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp.Item("Cantidad") = FormatNumber(Horas_por_extra_a_pagar, 2)
                ' NumeroToLetra receives only the whole-peso part; the quote and parenthesis
                ' characters around the text are stored as written.
                rowTemp.Item("Cantidad_Letra") = "' Es la Cantidad de : " & NumeroToLetra(CLng(Fix(Horas_por_extra_a_pagar))) & " PESOS " & Replace(Sueldo_por_pagar, "0.", "") & "/100') "

                ' Receipts are kept only when there are worked days and the amount is above zero.
                If Pulsos > 0 And Horas_por_extra_a_pagar > 0 Then
                    DtrptReciboNomina.Rows.Add(rowTemp)
                End If
            End While

            GeneraListaRECIBOSNOMINA = True
        End If
        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        dr_Lector = Nothing
        Exit Function
L0:
        dr_Lector = Nothing
        GeneraListaRECIBOSNOMINA = False
        MsgBox(Err.Description, 0, "Error ( GeneraListaRECIBOSNOMINA )")
    End Function
    ''' <summary>
    ''' Total-receipt version that fills the same table. The amount is day pay minus deductions plus
    ''' gratificaciones, overtime pay, vacaciones and primavacacional. Example with no vacation
    ''' amounts: 2000 − 150 + 100 + 200 = 2150; other perceptions are not added. Each receipt also
    ''' carries the department and position code, and is kept only when there are worked days and a
    ''' positive total.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINATOTAL() As Boolean
        'generaremos las listas de recibos de nomina para imprimir
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Pago_horas As Double
        Dim Horas_por_extra_a_pagar As Double
        Dim Sueldo_a_pagar As Double
        Dim Total_a_pagar As Double
        Dim Fraccion As Double
        Dim Sueldo_por_pagar As String

        On Error GoTo L0

        sSql = EstableceSql()

        GeneraListaRECIBOSNOMINATOTAL = False

        'CREAMOS EL COMANDO SQL
        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        DtrptReciboNomina.Rows.Clear()

        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptReciboNomina.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") - dr_Lector.Item("Deducciones")
                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8
                Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))
                Horas_por_extra_a_pagar = dr_Lector.Item("gratificaciones") + Pago_horas
                Total_a_pagar = Sueldo_a_pagar + Horas_por_extra_a_pagar + dr_Lector.Item("vacaciones") + dr_Lector.Item("primavacacional")
                ' The fraction of the total supplies the cents in the written amount, as in the
                ' gratification receipts.
                Fraccion = Total_a_pagar - Fix(Total_a_pagar)
                Sueldo_por_pagar = FormatNumber(Fraccion, 2)
                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("Depto") = Trim(dr_Lector.Item("departamento"))
                rowTemp.Item("Actividad") = Trim(dr_Lector.Item("id_puesto"))
                rowTemp.Item("Fecha") = Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp.Item("Cantidad") = FormatNumber(Total_a_pagar, 2)
                rowTemp.Item("Cantidad_Letra") = "' Es la cantidad de : " & NumeroToLetra(CLng(Fix(Total_a_pagar))) & " PESOS " & Replace(Sueldo_por_pagar, "0.", "") & "/100') "

                If Pulsos > 0 And Total_a_pagar > 0 Then
                    DtrptReciboNomina.Rows.Add(rowTemp)
                End If
            End While

            GeneraListaRECIBOSNOMINATOTAL = True
        End If
        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()
        Exit Function
L0:
        GeneraListaRECIBOSNOMINATOTAL = False
        MsgBox(Err.Description, 16, "Error ( GeneraListaRECIBOSNOMINATOTAL )")
    End Function
    ''' <summary>
    ''' Refills the export-list table using the same salary and complement split as
    ''' GeneraListaBancos, so the total equals the grid net. Each row adds worked days, daily and
    ''' nominal salary, overtime hours and deductions. Encargado here gets the position description
    ''' rather than the code. Only employees with worked days are added, whatever
    ''' ChkMostrarActivosSinDiasT says.
    ''' </summary>
    Private Function GeneraListaMicrosip() As Boolean
        'generaremos las listas de rayas para bancomer , banamex y para inverlat ( scotia bank )
        Dim Pulsos As Integer
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim dr_Lector As SqlDataReader
        Dim Num_pagos As Double
        Dim Sueldo_a_pagar As Double
        Dim Pago_horas As Double
        Dim Complemento As Double
        Dim Total_a_pagar As Double

        On Error GoTo L0

        sSql = EstableceSql()

        GeneraListaMicrosip = False

        'CREAMOS EL COMANDO SQL

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        dr_Lector = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        DtrptListaMicrosip.Rows.Clear()
        If dr_Lector.HasRows Then
            'ahora consultamos todos los empleados desde fecha inicio hasta fin
            While dr_Lector.Read
                rowTemp = DtrptListaMicrosip.NewRow()
                Pulsos = DiasTrabajados(Trim(dr_Lector.Item("id_empleado")), Transa)
                Sueldo_a_pagar = Pulsos * dr_Lector.Item("SueldoReal") + dr_Lector.Item("Percepciones") - dr_Lector.Item("Deducciones") - dr_Lector.Item("Gratificaciones")

                Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8
                If Num_pagos = 0 Then Num_pagos = CDbl(dr_Lector.Item("SueldoReal")) / 8

                Pago_horas = Num_pagos * CDbl(dr_Lector.Item("horasextra"))

                'al proceso de Complemento le sumamos la Gratificacion
                Complemento = dr_Lector.Item("gratificaciones") + Pago_horas

                Total_a_pagar = Sueldo_a_pagar + Complemento
                rowTemp.Item("Cve_Empleado") = Trim(dr_Lector.Item("id_empleado"))
                rowTemp.Item("Nombre") = Trim(dr_Lector.Item("nombre"))
                rowTemp.Item("Tipo") = Trim(dr_Lector.Item("tipo"))
                rowTemp.Item("Tarjeta") = Trim(dr_Lector.Item("tarjeta"))
                rowTemp.Item("Sueldo") = FormatNumber(Sueldo_a_pagar, 2)
                rowTemp.Item("Percepciones") = FormatNumber(Complemento, 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Total_a_pagar, 2)
                rowTemp.Item("Depto") = Trim(dr_Lector.Item("departamento"))
                rowTemp.Item("DescripcionDepto") = Trim(dr_Lector.Item("nombre_departamento"))
                rowTemp.Item("Encargado") = Trim(dr_Lector.Item("puesto"))
                rowTemp.Item("Diast") = Trim(Pulsos)
                rowTemp.Item("CveSdi") = FormatNumber(dr_Lector.Item("SueldoReal"), 2)
                rowTemp.Item("SueldoNominal") = FormatNumber(dr_Lector.Item("sueldo_nominal"), 2)
                rowTemp.Item("Sueldo") = FormatNumber(Sueldo_a_pagar, 2)
                rowTemp.Item("HorasExtra") = FormatNumber(dr_Lector.Item("HorasExtra"), 2)
                rowTemp.Item("Percepciones") = FormatNumber(Complemento, 2)
                rowTemp.Item("Deducciones") = FormatNumber(dr_Lector.Item("Deducciones"), 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Total_a_pagar, 2)
                If Pulsos > 0 Then
                    DtrptListaMicrosip.Rows.Add(rowTemp)
                End If
            End While
            GeneraListaMicrosip = True
        End If
        Me.Cursor = Cursors.Default
        dr_Lector.Close()
        Cmd.Dispose()
        Exit Function
L0:
        GeneraListaMicrosip = False
        MsgBox(Err.Description, 0, "Error ( GenerarListaRayasMicrosip )")
    End Function
    ''' <summary>
    ''' Same flow as the normal list report, but it opens rptListaRayasRes.rpt and sets only the
    ''' department formula; it has no Handles clause of its own.
    ''' </summary>
    Private Sub BtnReporteRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Periodo As String
        If MsgBox("Deseas Generar el Reporte Rayas Resumido Por Departamento ? ", 4 + 32, "Generar Reporte de Rayas") = 6 Then
            If Not GeneraListaRayas() Then
                Exit Sub
            End If

            Periodo = " Del : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
            Dim str_Detalle_reporte = "PERIODO SEMANAL : " & Trim(Periodo)

            glb_nombre_reporte_crystal = "rptListaRayasRes.rpt"
            Dim Forma As New Erp_Visor_Reportes

            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptListaRayas)
            glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
            Forma.Visor.ReportSource = glb_objeto_reporte
            Forma.Text = "Reporte de Rayas Por Departamento"
            Forma.WindowState = FormWindowState.Maximized
            Forma.Show()
        End If
    End Sub
    ''' <summary>
    ''' Success is announced only on True. A backup that throws has already shown its own error,
    ''' while an empty result returns False without any message.
    ''' </summary>
    Private Sub BtnRespaldar_Click(sender As Object, e As EventArgs) Handles BtnRespaldar.Click
        If MsgBox("Deseas Generar el respaldo de rayas tipo : " & Trim(CboTipoConsulta.Text) & " resumido por departamento ? ", 4 + 32, "Generar el respaldo de rayas") = 6 Then
            If GeneraRespaldoRayas() Then
                MsgBox("El respaldo de la raya se genero de forma correcta", 64, "Respaldo generado correctamente")
            End If
        End If
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Bank list report: fills DtrptListaBancos through GeneraListaBancos and binds it to
    ''' rptListaBancos.rpt, with the same detail and department formulas as the normal list report.
    ''' </summary>
    Private Sub BtnReporteBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporteBancos.Click
        Dim Periodo As String
        Dim str_Detalle_reporte As String

        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", 4 + 32, "Generar reporte de BANCO RAYAS NORMAL") = 6 Then
            If Not GeneraListaBancos() Then
                Exit Sub
            End If
            Periodo = " Del : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
            Dim Cadena = "PERIODO SEMANAL : " & Trim(Periodo)
            glb_nombre_reporte_crystal = "rptListaBancos.rpt"
            Dim Forma As New Erp_Visor_Reportes
            str_Detalle_reporte = "REPORTE DE PERIODO SEMANAL : " & Trim(Periodo) & ",  TIPO : " & Trim(CboTipoConsulta.Text) & ""

            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptListaBancos)
            glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & str_Detalle_reporte & "'"
            glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
            Forma.Visor.ReportSource = glb_objeto_reporte
            Forma.Text = "Reporte de BANCOS RAYAS NORMAL ( REPORTE BANCOS )"
            Forma.WindowState = FormWindowState.Maximized
            Forma.Show()
        End If
    End Sub
    ''' <summary>
    ''' Each of the three action columns opens the same ErpNominas_Agregar_Percepciones dialog,
    ''' preloaded with the picker range and the clicked row's employee key in both key boxes.
    ''' RowIndex &lt; Rows.Count − 1 keeps the last row, the totals row, from opening it. And
    ''' evaluates every part of each condition.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim str_Cve_Empleado As String
        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERASISTENCIAS" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            str_Cve_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString)
            ErpNominas_Agregar_Percepciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Percepciones.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_Percepciones.dpFechaIniConsulta.Value = dpFechaIniConsulta.Value
            ErpNominas_Agregar_Percepciones.DpFechaFinConsulta.Value = dpFechaFinConsulta.Value
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoConsulta.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoPercepciones.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.ShowDialog()
        End If

        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERPERCEPCIONES" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            str_Cve_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString)
            ErpNominas_Agregar_Percepciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Percepciones.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_Percepciones.dpFechaIniConsulta.Value = dpFechaIniConsulta.Value
            ErpNominas_Agregar_Percepciones.DpFechaFinConsulta.Value = dpFechaFinConsulta.Value
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoConsulta.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoPercepciones.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.ShowDialog()
        End If


        If UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERHORASEXTRAS" And Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 And Grid.Rows.Count >= 1 Then
            str_Cve_Empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString)
            ErpNominas_Agregar_Percepciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Percepciones.WindowState = FormWindowState.Normal
            ErpNominas_Agregar_Percepciones.dpFechaIniConsulta.Value = dpFechaIniConsulta.Value
            ErpNominas_Agregar_Percepciones.DpFechaFinConsulta.Value = dpFechaFinConsulta.Value
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoConsulta.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoPercepciones.Text = Trim(str_Cve_Empleado)
            ErpNominas_Agregar_Percepciones.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Department summary: fills DtrptListaRayas through GeneraListaRayas and opens
    ''' rptListaRayasRES.rpt with the detail and department formulas.
    ''' </summary>
    Private Sub BtnResumenNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResumenNomina.Click
        Dim Periodo As String
        If MsgBox("Deseas Generar el RESUMEN DE RAYAS NORMAL POR DEPARTAMENTO ? ", 4 + 32, "Generar resumen de LISTA DE RAYAS NORMAL POR DEPARTAMENTO") = 6 Then
            If Not GeneraListaRayas() Then
                Exit Sub
            End If
            Periodo = " DEL : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
            Dim Cadena = "Periodo semanal : " & Periodo
            glb_nombre_reporte_crystal = "rptListaRayasRES.rpt"
            Dim Forma As New Erp_Visor_Reportes
            Dim str_Detalle_reporte As String
            str_Detalle_reporte = "REPORTE PERIODO " & Trim(Periodo) & ",  TIPO : " & Trim(CboTipoConsulta.Text) & ""

            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptListaRayas)
            glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & str_Detalle_reporte & "'"
            glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
            Forma.Visor.ReportSource = glb_objeto_reporte
            Forma.Text = "RESUMEN DE LISTA DE RAYAS NORMAL POR DEPARTAMENTO"
            Forma.WindowState = FormWindowState.Maximized
            Forma.Show()
        End If
    End Sub

    ''' <summary>
    ''' PageDown moves the start date one step forward through Funcion_Incrementa_fecha, and PageUp
    ''' moves it one step back. The dd/MM/yyyy text is converted back to a Date on assignment, which
    ''' drops any time part. This copy has no Handles clause; DpFechaIniConsulta_KeyDown1 is the one
    ''' bound to the picker.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.PageDown Then
            dpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' End-date copy of the same key handling, also without a Handles clause;
    ''' DpFechaFinConsulta_KeyDown1 is the bound one.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.PageDown Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If

    End Sub

    ''' <summary>
    ''' Bound handler for the start picker: PageDown moves one step forward and PageUp one step
    ''' back.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown1(sender As Object, e As KeyEventArgs) Handles dpFechaIniConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaIniConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Bound handler for the end picker, using the same keys as the start picker.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown1(sender As Object, e As KeyEventArgs) Handles dpFechaFinConsulta.KeyDown
        If e.KeyCode = Keys.PageDown Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If
        If e.KeyCode = Keys.PageUp Then
            dpFechaFinConsulta.Value = Format(Funcion_Incrementa_fecha(dpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Changing the period rebuilds the department list for that period and clears its selection.
    ''' The grid is not refreshed until cmdRefrescar is pressed.
    ''' </summary>
    Private Sub CboPeriodoNominaConsulta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboPeriodoNominaConsulta.SelectedIndexChanged
        If Trim(CboPeriodoNominaConsulta.Text) = "" Then CboPeriodoNominaConsulta.Text = "TODOS"
        Rellenar_lista_nominas_departamentos(LstDeptos, Trim(CboPeriodoNominaConsulta.Text), "")
        LstDeptos.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Detailed bank report: fills DtrptListaBancos through GeneraListaBancosDet and opens
    ''' rptListaBancosDetallado.rpt. It shares the table with the plain bank report, and each button
    ''' refills it first.
    ''' </summary>
    Private Sub BtnReporteBancosDet_Click(sender As Object, e As EventArgs) Handles BtnReporteBancosDet.Click
        Dim Periodo As String
        Dim str_Detalle_reporte As String
        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL DETALLADO del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", 4 + 32, "Generar reporte de BANCO RAYAS NORMAL DETALLADO") = 6 Then
            If Not GeneraListaBancosDet() Then
                Exit Sub
            End If
            Periodo = " Del : " & Format(dpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(dpFechaFinConsulta.Value, "dd/MM/yyyy")
            Dim Cadena = "PERIODO SEMANAL : " & Trim(Periodo)
            glb_nombre_reporte_crystal = "rptListaBancosDetallado.rpt"
            Dim Forma As New Erp_Visor_Reportes
            str_Detalle_reporte = "REPORTE DE PERIODO SEMANAL : " & Trim(Periodo) & ",  TIPO : " & Trim(CboTipoConsulta.Text) & ""
            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptListaBancos)
            glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & str_Detalle_reporte & "'"
            glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
            Forma.Visor.ReportSource = glb_objeto_reporte
            Forma.Text = "Reporte de BANCOS RAYAS NORMAL DETALLADO Por Departamento (REPORTE BANCOS)"
            Forma.WindowState = FormWindowState.Maximized
            Forma.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation and spreadsheet export as the button handler above; it also has no Handles
    ''' clause.
    ''' </summary>
    Private Sub MenuExportarAExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", 4 + 32, "Exportar a Excel") = 6 Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default

        End If
    End Sub
End Class

' Builds a monthly KPI and commission dashboard. The user picks regions, zones and employees in
' list boxes, and each selection is mirrored into a one-column DataTable; a year and a period are
' picked in combo boxes. Refresh runs CargarDatos, which reads one KPI row per employee through
' Conexiones. It sums seven percentage columns into an efficiency score, maps that score to a
' commission multiplier, and fills dgGral and the running totals. It then calls
' CargarDatos_ventas, which binds a second sales result to DatagridData, and three summary boxes
' are totalled from that grid. The aminlb flag keeps the list box handlers and the "select all"
' checkbox handlers from triggering each other.
Imports System.Data.SqlClient
Imports System.Reflection

Public Class frmComisiones_KpiDash
    Dim _modalInicio As New frm_modalCargando
    Dim opc As Integer
    ''' <summary>
    ''' Each dtVts table holds one row per selected list item in its "valor" column. The list
    ''' handlers rebuild these tables, and they are passed to Conexiones as query filters.
    ''' </summary>
    Dim dtVtsRegiones As DataTable = Nothing 'Tabla tempoal pata consultar las ventas
    Dim dtVtsZonas As DataTable = Nothing 'Tabla tempoal pata consultar las ventas
    Dim dtVtsSucursales As DataTable = Nothing 'Tabla tempoal pata consultar las ventas
    Dim dtVtsEmpleados As DataTable = Nothing
    Dim miBackWorker As New miBackWorker
    Dim totalRow As DataGridViewRow = Nothing
    Private totalEficienciaGral As Double
    Private totalEficienciaCredito As Double
    Dim cpbGral As New CircularProgressBar

    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")
    Dim iSelectTab As Integer

    Public Sub New()
        Try
            InitializeComponent()
            ' The form can set its own protected DoubleBuffered property directly; dgGral's
            ' property has to be set through reflection in SetDoubleBuffered.
            Me.DoubleBuffered = True
            SetDoubleBuffered(dgGral)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "Sin inner"))
        End Try
    End Sub

    Private Sub SetDoubleBuffered(ByVal ctrl As Control)
        ' Control.DoubleBuffered is protected, so it is looked up with NonPublic instance binding
        ' flags. If the lookup returns Nothing, nothing is set and no error is raised.
        Dim p = ctrl.GetType().GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        If p IsNot Nothing Then p.SetValue(ctrl, True, Nothing)
    End Sub

    Private Sub frmComisiones_KpiDash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pnlCabeceraGrid.Height = 40
        '//PARCHE PARA LA COLUMNA NOMBRE CONGELADA
        Try
            opc = 1

            ' Columns 1 and 2 receive the Nombre and Clasificacion values in CargarDatos; freezing
            ' them keeps them visible during horizontal scrolling. The header panel is then
            ' repainted against the new layout.
            Me.dgGral.Columns(1).Frozen = True
            Me.dgGral.Columns(2).Frozen = True
            Me.pnlCabeceraGrid.Invalidate()
            '' fin parche
            CambioTab(1)
            ' The temp tables must exist before the region list is filled and fully selected.
            ' Changing the selection raises lbRegion_SelectedIndexChanged, which clears these
            ' tables and writes into them.
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            VOficina.CrearDtTempString(dtVtsRegiones)
            dtVtsZonas = New DataTable("dtVtsZonas")
            VOficina.CrearDtTempString(dtVtsZonas)
            dtVtsSucursales = New DataTable("dtVtsSucursales")
            VOficina.CrearDtTempString(dtVtsSucursales)
            dtVtsEmpleados = New DataTable("dtVtsEmpleados")
            VOficina.CrearDtTempString(dtVtsEmpleados)
            Conexiones.RellenarListaRegiones(lbRegion, Nothing)
            VOficina.seleccionarTodo(lbRegion)
            VOficina.seleccionarTodo(lbZonas)
            VOficina.seleccionarTodo(lbEmpleados)
            CargarFechas()
            AgregaCircularBar()

        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "Sin inner"))
        End Try
    End Sub

    Private Sub CargarFechas()
        Dim var_fecha As Date = Date.Now
        Dim agnoHasta As Integer = Microsoft.VisualBasic.Year(var_fecha)
        Dim agnoDesde As Integer = 2023

        Dim mesActual As Integer = Microsoft.VisualBasic.Month(var_fecha)
        mesActual -= 1
        ' The year combo lists every year from 2023 through the current one, and the current year
        ' is then set as its text.
        For agno As Integer = agnoDesde To agnoHasta
            cmb_Ejercicio_Obj.Items.Add(agno.ToString())
        Next
        ' mesActual is decremented before the index is computed, so the selected index is the
        ' current month minus two. In May (5) it is 3, the fourth item; in January it is -1, which
        ' leaves nothing selected.
        cmb_Perido_Obj.SelectedIndex = mesActual - 1
        cmb_Ejercicio_Obj.Text = agnoHasta.ToString()
    End Sub

    Sub AgregaCircularBar()
    End Sub

    Private Sub dgGral_Scroll(sender As Object, e As ScrollEventArgs) Handles dgGral.Scroll
        ' Forces pnlCabeceraGrid to repaint on every grid scroll, as Load does after freezing
        ' columns.
        Me.pnlCabeceraGrid.Invalidate()
    End Sub

    Public Sub FormateaGrid()
        ' The three passes run in order, so a column named in a later pass keeps that pass's
        ' format. Amount and retribution columns get currency "C", volume columns get "N2", and
        ' every other column except Nombre and Posicion gets "0.##".
        For Each column As DataGridViewColumn In Me.dgGral.Columns
            If column.Name <> "Nombre" And column.Name <> "Posicion" Then
                column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                column.DefaultCellStyle.Format = "0.##"
            End If
        Next

        For Each column As DataGridViewColumn In Me.dgGral.Columns
            If column.Name = "ImporteVtaTotal" Or column.Name = "ImporteCobTotal" Or
                column.Name = "CtaPropia_ImporteVta" Or column.Name = "CtaPropia_ImporteCob" Or
                column.Name = "CtaCaptada_ImporteVta" Or column.Name = "CtaCaptada_ImporteCob" Or
                column.Name = "CtaAsignada_ImporteVta" Or column.Name = "CtaAsignada_ImporteCob" Or
                column.Name = "RetribucionTotal" Or column.Name = "RetribucionCtaPropia" Or
                column.Name = "RetribucionCtaCaptada" Or column.Name = "RetribucionCtaAsignada" Then
                column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                column.DefaultCellStyle.Format = "C"
            End If
        Next

        For Each column As DataGridViewColumn In Me.dgGral.Columns
            If column.Name = "VolumenVtaTotal" Or column.Name = "VolumenCobTotal" Or
               column.Name = "CtaPropia_VolumenVta" Or column.Name = "CtaPropia_VolumenCob" Or
               column.Name = "CtaCaptada_VolumenVta" Or column.Name = "CtaAsignada_VolumenVta" Or
               column.Name = "CtaCaptada_VolumenCob" Or column.Name = "CtaAsignada_VolumenCob" Then
                column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                column.DefaultCellStyle.Format = "N2"
            End If
        Next

        ' Columns are looked up by name, so all fifteen names below must exist in dgGral;
        ' otherwise the lookup yields Nothing and setting the style throws. Propia columns are
        ' tinted Azure, Captada Honeydew and Asignada AntiqueWhite.
        Me.dgGral.Columns("CtaPropia_VolumenVta").DefaultCellStyle.BackColor = Color.Azure
        Me.dgGral.Columns("CtaPropia_VolumenCob").DefaultCellStyle.BackColor = Color.Azure
        Me.dgGral.Columns("CtaPropia_ImporteVta").DefaultCellStyle.BackColor = Color.Azure
        Me.dgGral.Columns("CtaPropia_ImporteCob").DefaultCellStyle.BackColor = Color.Azure
        Me.dgGral.Columns("RetribucionCtaPropia").DefaultCellStyle.BackColor = Color.Azure

        Me.dgGral.Columns("CtaCaptada_VolumenVta").DefaultCellStyle.BackColor = Color.Honeydew
        Me.dgGral.Columns("CtaCaptada_VolumenCob").DefaultCellStyle.BackColor = Color.Honeydew
        Me.dgGral.Columns("CtaCaptada_ImporteVta").DefaultCellStyle.BackColor = Color.Honeydew
        Me.dgGral.Columns("CtaCaptada_ImporteCob").DefaultCellStyle.BackColor = Color.Honeydew
        Me.dgGral.Columns("RetribucionCtaCaptada").DefaultCellStyle.BackColor = Color.Honeydew

        Me.dgGral.Columns("CtaAsignada_VolumenVta").DefaultCellStyle.BackColor = Color.AntiqueWhite
        Me.dgGral.Columns("CtaAsignada_VolumenCob").DefaultCellStyle.BackColor = Color.AntiqueWhite
        Me.dgGral.Columns("CtaAsignada_ImporteVta").DefaultCellStyle.BackColor = Color.AntiqueWhite
        Me.dgGral.Columns("CtaAsignada_ImporteCob").DefaultCellStyle.BackColor = Color.AntiqueWhite
        Me.dgGral.Columns("RetribucionCtaAsignada").DefaultCellStyle.BackColor = Color.AntiqueWhite


    End Sub

    Private Sub CambioTab(tab As Integer)
        ' Tab 1 selects the first page and enables FrameConsultas; tab 2 selects the second page
        ' and disables it. Any other value changes nothing.
        Select Case tab
            Case 1
                iSelectTab = 1
                SSTab.SelectedIndex = 0
                FrameConsultas.Enabled = True
                Exit Sub
            Case 2
                iSelectTab = 1
                SSTab.SelectedIndex = 1
                FrameConsultas.Enabled = False
                Exit Sub
        End Select
    End Sub

    Private Sub btn_Salir_Click(sender As Object, e As EventArgs)
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        Dim oFormaExcel As New clase_FormatosExcel
        Dim nombreArchivo As String = ""
        If dgGral.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = vbYes Then
                ' On Error is armed only after a Yes answer. L0 is reached on error and also by
                ' falling through after a successful export or a No answer. So CancelarModal runs
                ' in every case, and the message appears only when Err.Number is non-zero.
                On Error GoTo L0
                miBackWorker.IniciarModal(2)
                oFormaExcel.ExportarGridAExcelConFormaTabla(dgGral)
                miBackWorker.CancelarModal()
            End If
L0:
            miBackWorker.CancelarModal()
            If Err.Number <> 0 Then MsgBox("No se pudo exportar a Excel: " & Err.Description, MsgBoxStyle.Exclamation, "Exportar a Excel")
        End If
    End Sub

    ' combos
    Private aminlb As Boolean = False
    Private RowTemDetalle As DataRow
    Private clase_FormatosExcel As New clase_FormatosExcel

    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged

        ' aminlb is raised while the checkbox is synced to the list, so ChkRegiones_CheckedChanged
        ' ignores these programmatic changes instead of re-selecting or clearing the list. The box
        ' ends checked only when every item is selected; no selection or a partial one leaves it
        ' unchecked.
        aminlb = True
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then
            ChkRegiones.Checked = False
        End If
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If
        ' The region, zone and branch tables are cleared first. The zone and employee lists are
        ' refilled from the new region rows, and the zone table is then rebuilt from whatever
        ' lbZonas has selected after the refill.
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        Conexiones.RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        Conexiones.RellenarListaVendedoresxRegion(lbEmpleados, dtVtsRegiones)
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        aminlb = False
        ' This runs after aminlb is reset. If ChkZonas was checked, unchecking it raises
        ' ChkZonas_CheckedChanged, which clears the zone selection.
        ChkZonas.Checked = False

    End Sub

    Private Sub lbEmpleados_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbEmpleados.SelectedIndexChanged
        ' Same guard pattern as the region list. dtVtsEmpleados is the table that CargarDatos
        ' requires to be non-empty and sends to the KPI query.
        aminlb = True
        chkEmpleados.Checked = False
        If lbEmpleados.SelectedItems.Count = 0 Then
            chkEmpleados.Checked = False
        End If
        If lbEmpleados.Items.Count = lbEmpleados.SelectedItems.Count Then
            chkEmpleados.Checked = True
        End If
        dtVtsEmpleados.Rows.Clear()
        ValoresSelecciones(dtVtsEmpleados, lbEmpleados, 0, 2)
        aminlb = False

    End Sub

    ''' <summary>
    ''' With opt = 0 and a positive nLen, each selected string is reduced to its leading digits: "12
    ''' - Norte" gives "12", and a string with no leading digit is stored whole. nLen is only tested
    ''' for being positive. Any other opt adds a row without setting valor. Returns True when at
    ''' least one item was selected.
    ''' </summary>
    Private Function ValoresSelecciones(ByVal dt As DataTable, ByVal lista As ListBox, ByVal opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim bret As Boolean = False
        Dim row As DataRow
        For Each ls As String In lista.SelectedItems
            row = dt.NewRow()
            If opt = 0 Then
                If nLen > 0 Then
                    Dim numero As String = ""
                    For i As Integer = 0 To ls.Length - 1
                        If Char.IsDigit(ls(i)) Then
                            numero &= ls(i)
                        Else
                            Exit For ' Detenerse cuando encuentre un carácter no numérico
                        End If
                    Next
                    If numero.Length > 0 Then
                        row("valor") = numero
                    Else
                        row("valor") = ls
                    End If
                Else
                    row("valor") = ls
                End If
            End If
            dt.Rows.Add(row)
            bret = True
        Next
        Return bret
    End Function

    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        ' Acts only on user clicks. Checking selects every region and unchecking clears the
        ' selection. Either way the zone checkbox is unchecked, which with the guard down also
        ' clears the zone selection if it was checked.
        If aminlb = False Then
            If ChkRegiones.Checked = True Then
                VOficina.seleccionarTodo(lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ChkZonas.Checked = False
        End If
    End Sub

    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged

        If aminlb = False Then
            ' Checking selects every zone and unchecking clears them; lbZonas_SelectedIndexChanged
            ' then rebuilds dtVtsZonas from the result.
            If ChkZonas.Checked = True Then
                VOficina.seleccionarTodo(lbZonas)
            Else
                lbZonas.ClearSelected()
            End If

        End If
    End Sub

    Private Sub ChkSucursales_CheckedChanged(sender As Object, e As EventArgs)
        If aminlb = False Then
        End If
    End Sub

    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        ' Clears the branch table as well, then rebuilds the zone table from the current
        ' selection. The checkbox ends checked only when every zone is selected.
        aminlb = True
        ChkZonas.Checked = False
        If lbZonas.SelectedItems.Count = 0 Then
            ChkZonas.Checked = False
        End If

        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        aminlb = False
    End Sub

    Private Sub chkEmpleados_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmpleados.CheckedChanged
        If aminlb = False Then
            ' On a user click, selects or clears every employee; the list's own handler then
            ' rebuilds dtVtsEmpleados.
            If chkEmpleados.Checked = True Then
                VOficina.seleccionarTodo(lbEmpleados)
            Else
                lbEmpleados.ClearSelected()
            End If

        End If
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        CargarDatos()
    End Sub
    ''' <summary>
    ''' Loads one KPI row per employee in dtVtsEmpleados for the chosen year and period, then fills
    ''' dgGral and the summary boxes. With no employees selected it shows a message and stops before
    ''' touching the grid.
    ''' </summary>
    Public Sub CargarDatos()
        Dim anio As Integer = 0

        If dtVtsEmpleados.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Empleados", MsgBoxStyle.Information, "Atencion!!")
            Exit Sub
        End If
        If cmb_Ejercicio_Obj.Text.Length <= 0 Then
            ' An empty year defaults to the current year, and an empty period to the current
            ' month's index. The year text is then converted implicitly to Integer, so a
            ' non-numeric year throws before the Try block.
            cmb_Ejercicio_Obj.Text = Date.Now.Year
        End If
        If cmb_Perido_Obj.Text.Length <= 0 Then
            cmb_Perido_Obj.SelectedIndex = Date.Now.Month - 1
        End If
        anio = cmb_Ejercicio_Obj.Text
        Dim mes As Integer = Conexiones.NumMes(UCase(cmb_Perido_Obj.Text))
        Dim dtr As SqlDataReader = Nothing
        Try
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        ' The reader stays open through the row loop. The Finally closes it, hides the modal and
        ' re-enables the button, even when a conversion inside the loop throws.
        dtr = Conexiones.COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis(dtVtsEmpleados, anio, mes)
        Dim tot As Integer = 0


        ' Declaración de variables
        Dim costoAcumulado As Decimal = 0
        Dim retribucionAcumulada As Decimal = 0
        Dim sueldoRealAcumulado As Decimal = 0

        Dim listaFacEfi As New List(Of Decimal)


        ' Limpieza del DataGridView
        dgGral.Rows.Clear()

        Dim porcAgn As Decimal, porcCenso As Decimal, porcCtrlInfo As Decimal
        Dim porcLts As Decimal, porcPrc As Decimal, porcPago As Decimal, porcCapacit As Decimal

        If dtr.HasRows = True Then

            Dim factorComision As Double, costoFila As Double, retribucionFila As Double

            While dtr.Read()
                Dim cumplimientoTexto As String
                ' Reiniciar la eficiencia total de la fila
                Dim eficienciaFila As Decimal = 0

                ' Extracción y limpieza de los porcentajes
                Dim porcAgnStr = dtr("Porcentaje Calendario").ToString.Replace("%", "").Trim()
                Dim porcCensoStr = dtr("Porcentaje Censos").ToString.Replace("%", "").Trim()
                Dim porcCtrlInfoStr = dtr("Porcentaje Control info.").ToString.Replace("%", "").Trim()
                Dim porcLtsStr = dtr("Porcentaje LitrosCotizados").ToString.Replace("%", "").Trim()
                Dim porcPrcStr = dtr("Porcentaje Precios").ToString.Replace("%", "").Trim()
                Dim porcPagoStr = dtr("Porcentaje Dias Pago").ToString.Replace("%", "").Trim()
                Dim porcCapacitStr = dtr("Porcentaje Capacitaciones").ToString.Replace("%", "").Trim()

                ' Conversión y suma de la eficiencia
                If Double.TryParse(porcCtrlInfoStr, porcCtrlInfo) Then eficienciaFila += porcCtrlInfo Else porcCtrlInfo = 0
                If Double.TryParse(porcPagoStr, porcPago) Then eficienciaFila += porcPago Else porcPago = 0
                If Double.TryParse(porcAgnStr, porcAgn) Then eficienciaFila += porcAgn Else porcAgn = 0
                If Double.TryParse(porcCensoStr, porcCenso) Then eficienciaFila += porcCenso Else porcCenso = 0
                If Double.TryParse(porcLtsStr, porcLts) Then eficienciaFila += porcLts Else porcLts = 0
                If Double.TryParse(porcPrcStr, porcPrc) Then eficienciaFila += porcPrc Else porcPrc = 0
                If Double.TryParse(porcCapacitStr, porcCapacit) Then eficienciaFila += porcCapacit Else porcCapacit = 0

                ' CInt rounds the score to a whole number for display, so 80.6 shows as "81%". The
                ' unrounded value is kept for the multiplier and the average.
                cumplimientoTexto = CInt(eficienciaFila).ToString("N0") & "%"

                ' Factor de comisión, costo y retribución
                factorComision = 1.0

                ' Cases are tried top down and the first match wins, so the thresholds must stay
                ' in descending order. Both 80 and 85 get 1.7, and anything under 10, including
                ' negatives, keeps 1.0.
                Select Case eficienciaFila
                    Case >= 100 : factorComision = 2.0 ' Bono del 100%
                    Case >= 90 : factorComision = 1.85 ' Bono del 90%
                    Case >= 80 : factorComision = 1.7 ' Bono del 80%
                    Case >= 70 : factorComision = 1.6 ' Bono del 70%
                    Case >= 60 : factorComision = 1.5 ' Bono del 60%
                    Case >= 50 : factorComision = 1.4 ' Bono del 50%
                    Case >= 40 : factorComision = 1.3 ' Bono del 40%
                    Case >= 30 : factorComision = 1.2 ' Bono del 30%
                    Case >= 20 : factorComision = 1.1 ' Bono del 20%
                    Case >= 10 : factorComision = 1.05 ' Bono del 10%
                    Case Else : factorComision = 1.0
                End Select

                ' The multiplier scales ComisionTotal, and adding SueldoReal gives the
                ' retribution. With ComisionTotal 1000 and efficiency 80 the cost is 1700, and a
                ' SueldoReal of 5000 makes 6700. A null in either column makes Double.Parse throw,
                ' which ends the load through the Finally.
                costoFila = 0.0
                costoFila = factorComision * Double.Parse(dtr("ComisionTotal").ToString)

                retribucionFila = 0.0
                retribucionFila = costoFila + Double.Parse(dtr("SueldoReal").ToString)

                ' Values are passed in dgGral's column order. Id_Empleado comes first and is read
                ' back as cell 0 on double-click. Next come objective, actual and percentage for
                ' each of the seven KPIs. The row ends with collected volume and amount, the
                ' efficiency text, the multiplier, commission, cost, salary and retribution,
                ' mostly as pre-formatted "N2" strings.
                Me.dgGral.Rows.Add(dtr("Id_Empleado"),
                                   Trim(dtr("Nombre")),
                                   Trim(dtr("Clasificacion")),
                                   CDbl(dtr("Horas Objetivo")),
                                   CDbl(dtr("Horas Mensuales")),
                                   dtr("Porcentaje Calendario").ToString,
                                   CDbl(dtr("Censos Objetivo")),
                                   CDbl(dtr("Censos Mensuales")),
                                   dtr("Porcentaje Censos").ToString,
                                   CDbl(dtr("Cumplimiento Informacion Objetivo")),
                                   CDbl(dtr("Cumplimiento Informacion Real")),
                                   dtr("Porcentaje Control info.").ToString,
                                   CDbl(dtr("LitrosCotizados Objetivo")),
                                   CDbl(dtr("LitrosCotizados Mensuales")),
                                   dtr("Porcentaje LitrosCotizados").ToString,
                                   CDbl(dtr("Dias Objetivo")),
                                   CDbl(dtr("Dias Pago Promedio")),
                                   dtr("Porcentaje Dias Pago").ToString,
                                   CDbl(dtr("Precios Objetivo")),
                                   CDbl(dtr("Precios Mensuales")),
                                   dtr("Porcentaje Precios").ToString,
                                   CDbl(dtr("Cumplimiento Capacitacion Objetivo")),
                                   CDbl(dtr("Cumplimiento Capacitacion Real")),
                                   dtr("Porcentaje Capacitaciones").ToString,
                                       CDbl(dtr("VolumenLtsCobTotal")).ToString("N2"),
                                       CDbl(dtr("ImporteCobTotal")).ToString("N2"),
                                       cumplimientoTexto,
                                       factorComision,
                                       CDbl(dtr("ComisionTotal")).ToString("N2"),
                                       costoFila.ToString("N2"),
                                       CDbl(dtr("SueldoReal")).ToString("N2"),
                                       retribucionFila.ToString("N2"))

                ' The running totals feed the summary boxes below; the efficiencies are kept in a
                ' list so their average can be shown.
                costoAcumulado += costoFila
                retribucionAcumulada += retribucionFila
                listaFacEfi.Add(eficienciaFila)
                sueldoRealAcumulado += CDbl(dtr("SueldoReal"))
                tot += 1
            End While
            ' The reader is closed before CargarDatos_ventas opens its own query; the second Close
            ' in the Finally has no effect on an already closed reader.
            dtr.Close()
            CargarDatos_ventas()
            ' These three totals are summed from DatagridData, which CargarDatos_ventas has just
            ' bound, so that call must come first. The remaining boxes use the accumulators from
            ' the loop.
            txtVolumenTotal.Text = CalcularTotalesTabla("VolumenLtsCobTotal").ToString("N2")
            txtImporteTotal.Text = CalcularTotalesTabla("ImporteCobTotal").ToString("N2")
            txtVolumenCtaPropia.Text = CalcularTotalesTabla("ComisionTotal").ToString("N2")
            txtVolumenCtaCaptada.Text = costoAcumulado.ToString("N2")
            txtVolumenCtaAsignada.Text = sueldoRealAcumulado.ToString("N2")
            RetTotal.Text = retribucionAcumulada.ToString("N2")
            ' The list cannot be empty here: HasRows guarantees at least one successful Read, so
            ' Average has values to work on.
            PromCumpli.Text = listaFacEfi.Average().ToString("N2") & "%"
        Else
            txtVolumenTotal.Text = "0.00"
            txtImporteTotal.Text = "0.00"
            txtVolumenCtaPropia.Text = "0.00"
            txtVolumenCtaCaptada.Text = "0.00"
            txtVolumenCtaAsignada.Text = "0.00"
            RetTotal.Text = "0.00"
            PromCumpli.Text = "0.00"
        End If


        ' This runs after CargarDatos_ventas, which also writes the title, so the count of KPI
        ' rows read here is the one left showing.
        Me.Text = My.Application.Info.ProductName & " (" & tot & ") Registros Encontrados "

        Finally
        ' Finalizar progreso y habilitar botón
        If dtr IsNot Nothing Then dtr.Close()
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Sums the named column over the DatagridData rows, skipping empty and non-numeric cells;
    ''' cells of 10.5, empty and 4 give 14.5. A missing column shows a message and returns 0.
    ''' </summary>
    Private Function CalcularTotalesTabla(ByVal col As String) As Decimal
        Dim totalImporte As Decimal = 0D

        ' columna existe
        If DatagridData.Columns.Contains(col) Then
            For Each row As DataGridViewRow In DatagridData.Rows
                ' Verificar si la celda no está vacía y si tiene un valor numérico
                If row.Cells(col).Value IsNot Nothing AndAlso IsNumeric(row.Cells(col).Value) Then
                    totalImporte += Convert.ToDecimal(row.Cells(col).Value)
                End If
            Next
        Else
            ' Mensaje de error si la columna no existe
            MessageBox.Show($"La columna '{col}' no fue encontrada. Revisa el nombre.", "Error de Columna")
        End If
        Return totalImporte
    End Function
    ''' <summary>
    ''' Queries the general sales result for the same employees, year and period, and binds it to
    ''' DatagridData. It repeats CargarDatos' checks so it can also run on its own. It shows and
    ''' hides the modal and re-enables the button itself, before CargarDatos reaches its Finally.
    ''' </summary>
    Public Sub CargarDatos_ventas()
        Dim anio As Integer = 0

        If dtVtsEmpleados.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Empleados", MsgBoxStyle.Information, "Atencion!!")
            Exit Sub
        End If


        If cmb_Ejercicio_Obj.Text.Length <= 0 Then
            cmb_Ejercicio_Obj.Text = Date.Now.Year
        End If
        If cmb_Perido_Obj.Text.Length <= 0 Then
            ' Unlike CargarDatos, an empty period gets the month number as text rather than a
            ' selected index, and that text is what NumMes receives.
            cmb_Perido_Obj.Text = Date.Now.Month
        End If
        anio = cmb_Ejercicio_Obj.Text
        Dim mes As Integer = Conexiones.NumMes(UCase(cmb_Perido_Obj.Text))
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)
        Dim dtr As SqlDataReader = Conexiones.COM_SPR_Comisiones_VtasPorAgente_Gral(dtVtsEmpleados, anio, mes)

        Dim tot As Integer = 0


        ' DataSource is cleared before Rows.Clear because a DataGridView does not allow its rows
        ' to be cleared while it is data-bound.
        DatagridData.DataSource = Nothing
        DatagridData.Rows.Clear()
        Dim dtVentas As New DataTable
        If dtr.HasRows = True Then

            ' DataTable.Load takes its columns from the reader. So DatagridData's columns, and the
            ' names CalcularTotalesTabla looks for, come from the query's result.
            dtVentas.Load(dtr)
            DatagridData.DataSource = Nothing
            DatagridData.Rows.Clear()
            DatagridData.DataSource = dtVentas

        Else
            dtr.Close()
            DatagridData.DataSource = Nothing
            DatagridData.Rows.Clear()
        End If


        ' Convert.ToInt32 rounds the Double to the nearest integer, sending halves to the even
        ' value.
        cpbGral.Value = Convert.ToInt32(totalEficienciaGral)

        ' tot is not incremented in this method, so the title reads (0) here until CargarDatos
        ' overwrites it.
        Me.Text = My.Application.Info.ProductName & " (" & tot & ") Registros Encontrados "

        ' Finalizar progreso y habilitar botón
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
    End Sub

    Private Sub dgGral_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgGral.CellDoubleClick
        ' Header clicks arrive with row index -1 and are ignored. Cell 0 holds Id_Empleado, and
        ' the dialog gets the same month and year numbers the query used. The dialog is disposed
        ' explicitly because ShowDialog does not dispose a form when it closes.
        If e.RowIndex >= 0 Then
            Dim objValue = dgGral.Rows.Item(e.RowIndex).Cells(0).Value
            Dim Obj As New frmComision_modalDash()
            Obj.idEmpleado = objValue
            Obj.Mes = Conexiones.NumMes(UCase(cmb_Perido_Obj.Text))
            Obj.Anio = cmb_Ejercicio_Obj.Text
            Obj.ShowDialog()
            Obj.Dispose()
        End If

    End Sub

    Private Sub btn_Congelar_Click(sender As Object, e As EventArgs) Handles btn_Congelar.Click

        ' Asks for confirmation using the period and year text. On Yes, it shows a completion
        ' message naming the same month and year.
        Dim mensaje As String = "¿Estás seguro de que deseas congelar la comision para el mes de " + cmb_Perido_Obj.Text + " del ejercicio " + cmb_Ejercicio_Obj.Text + "?" & vbCrLf & "Esta acción no se puede deshacer."
        Dim titulo As String = "Confirmar Acción"
        Dim botones As MessageBoxButtons = MessageBoxButtons.YesNo
        Dim icono As MessageBoxIcon = MessageBoxIcon.Question

        Dim resultado As DialogResult = MessageBox.Show(mensaje, titulo, botones, icono)

        If resultado = DialogResult.Yes Then
            MsgBox("Comisión congelada correctamente para el mes de " + cmb_Perido_Obj.Text + " del ejercicio " + cmb_Ejercicio_Obj.Text + ".", MsgBoxStyle.Information, "Acción Completada")
        End If
    End Sub
End Class

' Shows a monthly report of sales, collections and retribution for the chosen employees, split by
' account type, with a drill-down into one employee's detail. Region, zone and employee list boxes
' are mirrored into shared DataTables, which hold the chosen values. The refresh button passes the
' employee table, year and month to a query, binds the result to dgGral and fills total and
' percentage boxes from column sums. A second one-row grid, GridHeader, acts as a grouped header
' above dgGral; its column widths come from dgGral's widths, and it follows dgGral's horizontal
' scroll. Double-clicking a row loads that employee's detail into dgDetalle and switches to the
' detail tab, where the filter frame is disabled until the user returns.
Partial Public Class frmComisiones_VentasAgente
    Inherits System.Windows.Forms.Form

    Dim _modalInicio As New frm_modalCargando()

    Private miBackWorker As New miBackWorker
    Dim cpbGral As New CircularProgressBar() 'objeto del control circularProgressBar
    Dim dtObjPorSucursal As New DataTable("dtObjPorSucursal")
    ''' <summary>
    ''' Set to True while a list box handler adjusts its "select all" check box, so the
    ''' CheckedChanged handlers skip re-selecting or clearing the list in response.
    ''' </summary>
    Dim aminlb As Boolean = False

    Public Sub New()
        Try
            InitializeComponent()

            '  estas dos líneas son para que no titile. Cuestiones de programación
            Me.DoubleBuffered = True
            ' DataGridView keeps DoubleBuffered protected, so it is set through reflection rather
            ' than directly.
            SetDoubleBuffered(dgGral)
        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException?.Message, "Sin inner"))
        End Try
    End Sub

    Private Sub SetDoubleBuffered(ctrl As Control)
        ' Looks up the non-public instance property by name on the control's runtime type; when
        ' the type has no such property, p is Nothing and the control is left unchanged.
        Dim p = ctrl.GetType().GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If p IsNot Nothing Then
            p.SetValue(ctrl, True, Nothing)
        End If
    End Sub


    Private Sub frmComisiones_VentasAgente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pnlCabeceraGrid.Height = 40
        Try
            ' Formatting runs before the grouped header is sized; ConfigurarEncabezadoAgrupado
            ' returns early unless dgGral already has at least 18 columns.
            FormateaGrid()
            ConfigurarEncabezadoAgrupado()

            opc = 1
            PorcComCP.Text = "0 %"
            PorcComCC.Text = "0 %"
            PorcComCA.Text = "0 %"
            Call CambioTab(1)
            ' The four selection tables must exist before the list boxes are filled and selected,
            ' because seleccionarTodo raises SelectedIndexChanged and those handlers clear and
            ' refill these tables.
            dtVtsRegiones = New DataTable("dtVtsRegiones")
            CrearDtTempString(dtVtsRegiones)
            dtVtsZonas = New DataTable("dtVtsZonas")
            CrearDtTempString(dtVtsZonas)
            dtVtsSucursales = New DataTable("dtVtsSucursales")
            CrearDtTempString(dtVtsSucursales)
            dtVtsEmpleados = New DataTable("dtVtsEmpleados")
            CrearDtTempString(dtVtsEmpleados)


            ' Filling regions and selecting all of them cascades through
            ' lbRegion_SelectedIndexChanged, which loads zones and employees for the selected
            ' regions before they in turn are selected.
            RellenarListaRegiones(lbRegion, Nothing)
            seleccionarTodo(lbRegion)
            seleccionarTodo(lbZonas)
            seleccionarTodo(lbEmpleados)
            CargarFechas()

        Catch ex As Exception
            MessageBox.Show("Error en New(): " & ex.Message & vbCrLf & "Inner: " & If(ex.InnerException?.Message, "Sin inner"))
        End Try
    End Sub


    Private Sub CargarFechas()
        ' Llena los meses de forma dinámica

        Dim Year_maxima As Integer = Year(DateTime.Now)
        ' Holds the current month number minus one; the period index below subtracts one more. For
        ' example, in May (5) the index set is 3.
        Dim Month_maxima As Integer = Month(DateTime.Now) - 1
        ' Año/s Ejercicio Objetivos
        For i As Integer = 2023 To Year_maxima
            cmb_Ejercicio_Obj.Items.Add(i.ToString())
        Next

        ' Mes Objetivos
        cmb_Perido_Obj.SelectedIndex = Month_maxima - 1
        cmb_Ejercicio_Obj.Text = Year_maxima.ToString()
    End Sub


    Private Sub ConfigurarEncabezadoAgrupado()

        ' The header layout reads columns 0 to 17 by index, so a grid with fewer columns is left
        ' without a grouped header.
        If dgGral Is Nothing OrElse dgGral.Columns.Count < 18 Then
            Return
        End If
        Dim grids As DataGridView = dgGral
        ' GridHeader needs exactly one row to carry the group captions; it is created on the first
        ' call only.
        If GridHeader.Rows.Count = 0 Then
            GridHeader.Rows.Add()
        End If

        Dim i, w As Integer

        Dim style0 As New DataGridViewCellStyle
        style0.Font = New Font(GridHeader.DefaultCellStyle.Font.FontFamily, GridHeader.DefaultCellStyle.Font.Size, FontStyle.Bold)
        style0.ForeColor = Color.Blue
        style0.Alignment = DataGridViewContentAlignment.MiddleCenter

        GridHeader.Rows(0).DefaultCellStyle = style0

        ' A) Columnas 0 y 1
        ' -------------------------------------------
        w = grids.Columns(0).Width + grids.Columns(1).Width
        ColEnBlanco.Width = w
        ColEnBlanco.Visible = True

        GridHeader.Rows(0).Cells("ColEnBlanco").Value = " "
        GridHeader.Rows(0).Cells("ColEnBlanco").Style.BackColor = Color.White

        ' B) Columnas 2 a 5 (Totales)
        ' -----------------------------------------------------
        w = grids.Columns(2).Width + grids.Columns(3).Width + grids.Columns(4).Width + grids.Columns(5).Width
        ColTotales.Width = w

        GridHeader.Rows(0).Cells("ColTotales").Value = "Totales"
        GridHeader.Rows(0).Cells("ColTotales").Style.BackColor = Color.White

        ' C) Columnas 6 a 9 (Cuentas Propias)
        ' -----------------------------------------------------
        w = grids.Columns(6).Width + grids.Columns(7).Width + grids.Columns(8).Width + grids.Columns(9).Width
        ColCtasPropias.Width = w

        GridHeader.Rows(0).Cells("ColCtasPropias").Value = "Cuentas Propias"
        GridHeader.Rows(0).Cells("ColCtasPropias").Style.BackColor = Color.Azure

        ' D) Columnas 10 a 13 (Cuentas Captadas)
        ' -----------------------------------------------------
        w = grids.Columns(10).Width + grids.Columns(11).Width + grids.Columns(12).Width + grids.Columns(13).Width
        ColCtasCaptadas.Width = w
        GridHeader.Rows(0).Cells("ColCtasCaptadas").Value = "Cuentas Captadas"
        GridHeader.Rows(0).Cells("ColCtasCaptadas").Style.BackColor = Color.Honeydew

        ' E) Columnas 14 a 17 (Cuentas Asignadas)
        ' -----------------------------------------------------
        w = grids.Columns(14).Width + grids.Columns(15).Width + grids.Columns(16).Width + grids.Columns(17).Width
        ColCtasAsignadas.Width = w
        GridHeader.Rows(0).Cells("ColCtasAsignadas").Value = "Cuentas Asignadas"
        GridHeader.Rows(0).Cells("ColCtasAsignadas").Style.BackColor = Color.AntiqueWhite

        ' F) Columnas desde índice 18 hasta la última (Retribuciones)
        ' -----------------------------------------------------
        w = 0
        For i = 18 To grids.Columns.Count - 1
            w += grids.Columns(i).Width
        Next
        ColRetribuciones.Width = w

        GridHeader.Rows(0).Cells("ColRetribuciones").Value = "Retribuciones"
        GridHeader.Rows(0).Cells("ColRetribuciones").Style.BackColor = Color.Khaki
    End Sub

    Private Sub dgGral_Scroll(sender As Object, e As ScrollEventArgs) Handles dgGral.Scroll
        ' Only horizontal scrolling is copied, which keeps each group caption lined up over its
        ' columns; vertical scrolling does not affect the single header row.
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            GridHeader.HorizontalScrollingOffset = dgGral.HorizontalScrollingOffset
        End If
    End Sub

    Public Sub FormateaGrid()
        GridHeader.ReadOnly = True
        GridHeader.MultiSelect = False
        GridHeader.EnableHeadersVisualStyles = False ' Desactivar estilos predeterminados
        If GridHeader.Rows.Count > 0 Then
            GridHeader.Rows(0).Selected = False
        End If

        ' Every column except the two text columns first gets right alignment and the "0.##"
        ' format. For example, 3.456 shows as "3.46" and 3 shows as "3". The loops below override
        ' the format for amount and volume columns.
        For Each columna As DataGridViewColumn In dgGral.Columns
            If columna.Name <> "Nombre" And columna.Name <> "Posicion" Then ' Columnas estringificadas
                columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                columna.DefaultCellStyle.Format = "0.##"
            End If
        Next

        For Each columna As DataGridViewColumn In dgGral.Columns
            ' Amount and retribution columns use the currency format "C", so the symbol and
            ' separators follow the current culture.
            If (columna.Name = "ImporteVtaTotal" Or columna.Name = "ImporteCobTotal" _
                                 Or columna.Name = "CtaPropia_ImporteVta" _
                                 Or columna.Name = "CtaPropia_ImporteCob" _
                                 Or columna.Name = "CtaCaptada_ImporteVta" _
                                 Or columna.Name = "CtaCaptada_ImporteCob" _
                                 Or columna.Name = "CtaAsignada_ImporteVta" Or columna.Name = "CtaAsignada_ImporteCob" _
                                 Or columna.Name = "RetribucionTotal" _
                                 Or columna.Name = "RetribucionCtaPropia" _
                                 Or columna.Name = "RetribucionCtaCaptada" Or columna.Name = "RetribucionCtaAsignada") Then
                columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                columna.DefaultCellStyle.Format = "C" ' 'C' es para formato de moneda  - Currency
            End If
        Next
        For Each columna As DataGridViewColumn In dgGral.Columns
            ' Volume columns are shown with two decimals. For example, 1234.5 shows as "1,234.50"
            ' under a culture that uses comma group separators.
            If (columna.Name = "VolumenVtaTotal" Or columna.Name = "VolumenCobTotal" Or columna.Name = "CtaPropia_VolumenVta" _
                                 Or columna.Name = "CtaPropia_VolumenCob" _
                                 Or columna.Name = "CtaCaptada_VolumenVta" _
                                 Or columna.Name = "CtaAsignada_VolumenVta" Or columna.Name = "CtaCaptada_VolumenCob" Or columna.Name = "CtaAsignada_VolumenCob") Then
                columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                columna.DefaultCellStyle.Format = "N2" 'En decimal con dos decimales
            End If
        Next
        ' These background colours match the group header colours set in
        ' ConfigurarEncabezadoAgrupado, so each column's colour ties it visually to its group
        ' caption.
        dgGral.Columns("Nombre").DefaultCellStyle.BackColor = Color.Azure
        dgGral.Columns("Posicion").DefaultCellStyle.BackColor = Color.Azure
        '------------------------- CUENTAS PROPIAS COLOR AZUL -----------------------------
        dgGral.Columns("CtaPropia_VolumenVta").DefaultCellStyle.BackColor = Color.Azure
        dgGral.Columns("CtaPropia_VolumenCob").DefaultCellStyle.BackColor = Color.Azure
        dgGral.Columns("CtaPropia_ImporteVta").DefaultCellStyle.BackColor = Color.Azure
        dgGral.Columns("CtaPropia_ImporteCob").DefaultCellStyle.BackColor = Color.Azure
        dgGral.Columns("RetribucionCtaPropia").DefaultCellStyle.BackColor = Color.Azure

        '------------------------- CUENTAS CAPTADAS COLOR VERDE -----------------------------
        dgGral.Columns("CtaCaptada_VolumenVta").DefaultCellStyle.BackColor = Color.Honeydew
        dgGral.Columns("CtaCaptada_VolumenCob").DefaultCellStyle.BackColor = Color.Honeydew
        dgGral.Columns("CtaCaptada_ImporteVta").DefaultCellStyle.BackColor = Color.Honeydew
        dgGral.Columns("CtaCaptada_ImporteCob").DefaultCellStyle.BackColor = Color.Honeydew
        dgGral.Columns("RetribucionCtaCaptada").DefaultCellStyle.BackColor = Color.Honeydew

        '------------------------- CUENTAS ASIGNADAS COLOR CAFÉ -----------------------------
        dgGral.Columns("CtaAsignada_VolumenVta").DefaultCellStyle.BackColor = Color.AntiqueWhite
        dgGral.Columns("CtaAsignada_VolumenCob").DefaultCellStyle.BackColor = Color.AntiqueWhite
        dgGral.Columns("CtaAsignada_ImporteVta").DefaultCellStyle.BackColor = Color.AntiqueWhite
        dgGral.Columns("CtaAsignada_ImporteCob").DefaultCellStyle.BackColor = Color.AntiqueWhite
        dgGral.Columns("RetribucionCtaAsignada").DefaultCellStyle.BackColor = Color.AntiqueWhite


        ' FORMATO PARA EL GRID DE DETALLE
        '-----------------------------------------------------------------------------
        dgDetalle.Columns("Empresa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("Sucursal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("IdCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("NombreDet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("TipoCuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgDetalle.Columns("VolumenLtsVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ImporteVenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("ImporteCobrado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgDetalle.Columns("VolumenLtsVenta").DefaultCellStyle.Format = "N2"
        dgDetalle.Columns("ImporteVenta").DefaultCellStyle.Format = "N2"
        dgDetalle.Columns("ImporteCobrado").DefaultCellStyle.Format = "N2"

    End Sub

    ''' <summary>
    ''' Switches between the general tab (1) and the detail tab (2). On the detail tab the filter
    ''' frame is disabled, so the selection cannot change while one employee's detail is on screen.
    ''' Any other value does nothing.
    ''' </summary>
    Private Sub CambioTab(tab As Integer)
        Select Case tab
            Case 1 'tab General
                iSelectTab = 1
                SSTab.SelectedIndex = 0
                ' The detail tab's caption is cleared whenever the view returns to the general
                ' tab.
                TabPage2.Text = ""
                FrameConsultas.Enabled = True
                Exit Sub
            Case 2 'tab Detalle
                iSelectTab = 1
                SSTab.SelectedIndex = 1
                FrameConsultas.Enabled = False
                Exit Sub


        End Select
    End Sub

    Private Sub btn_Salir_Click(sender As Object, e As EventArgs)
        Dispose() 'elimina de la memoria al formulario
        Me.Close()
    End Sub


    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        If Me.dgGral.Rows.Count > 0 Then
            ' The confirmation is shown only when the grid has rows; an empty grid exits silently.
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
                ' Any runtime error during the export jumps to err_, where the modal is closed.
                On Error GoTo err_
                miBackWorker.IniciarModal(2)
                Exporta_a_Excel(dgGral)
                miBackWorker.CancelarModal()
            End If
' The label sits inside the outer If, so this call runs on every path through it: after a
' successful export (following the call above), after an error, and when the user answers No.
err_:
            miBackWorker.CancelarModal()
        End If

    End Sub

    Private Sub lbRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbRegion.SelectedIndexChanged
        ' While the flag is set, setting ChkRegiones below raises CheckedChanged without
        ' re-selecting or clearing lbRegion.
        aminlb = True
        ' aunque cambien las lb de lista los Check de todos si se deben quedar seleccionados y despues se desemarcan conforme se va seleccionando 
        ChkRegiones.Checked = False
        If lbRegion.SelectedItems.Count = 0 Then ChkRegiones.Checked = False
        ' The check box ends up checked only when every region is selected. An empty list with no
        ' selection also counts as all selected, since both counts are zero.
        If lbRegion.Items.Count = lbRegion.SelectedItems.Count Then
            ChkRegiones.Checked = True
        End If
        ' Changing regions discards the chosen zones and branches, because the zone list is
        ' rebuilt from the newly selected regions.
        dtVtsRegiones.Rows.Clear()
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ' Region and zone values keep only the first two characters of each selected item.
        ValoresSelecciones(dtVtsRegiones, lbRegion, 0, 2)
        RellenarListaZonas(lbZonas, dtVtsRegiones, Nothing)
        RellenarListaVendedoresxRegion(lbEmpleados, dtVtsRegiones)
        ' The zone table is refilled from whatever zones remain selected after RellenarListaZonas
        ' rebuilds lbZonas.
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        ' The flag is cleared before ChkZonas is reset. If ChkZonas was checked, its handler
        ' therefore runs and clears the zone selection, which in turn triggers
        ' lbZonas_SelectedIndexChanged.
        aminlb = False
        ChkZonas.Checked = False
    End Sub


    Private Sub lbEmpleados_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbEmpleados.SelectedIndexChanged
        aminlb = True
        chkEmpleados.Checked = False
        If lbEmpleados.SelectedItems.Count = 0 Then chkEmpleados.Checked = False
        If lbEmpleados.Items.Count = lbEmpleados.SelectedItems.Count Then
            chkEmpleados.Checked = True
        End If
        dtVtsEmpleados.Rows.Clear()
        ' Employee values keep the first four characters of each selected item. cmdRefrescar
        ' requires this table to be non-empty.
        ValoresSelecciones(dtVtsEmpleados, lbEmpleados, 0, 4)
        aminlb = False
    End Sub

    ''' <summary>
    ''' Adds one row to dt for each selected item in the list and returns True if at least one row
    ''' was added. Each selected item is cast to String. With opt = 0 and nLen &gt; 0, "valor" takes
    ''' the first nLen characters (for example, "AB-Norte" with nLen 2 gives "AB"). With nLen 0 it
    ''' takes the whole text. With any other opt, a row is still added but "valor" is left unset.
    ''' </summary>
    Private Function ValoresSelecciones(dt As DataTable, lista As ListBox, opt As Integer, Optional nLen As Integer = 0) As Boolean
        Dim hayRegistro As Boolean = False
        For Each itmSelected As String In lista.SelectedItems
            ' RowTemDetalle is a shared variable reused for each new row; every row is added to dt
            ' right after it is filled.
            RowTemDetalle = dt.NewRow()
            If opt = 0 Then
                If nLen > 0 Then
                    RowTemDetalle("valor") = Mid(itmSelected, 1, nLen)
                Else
                    RowTemDetalle("valor") = itmSelected
                End If

            End If
            dt.Rows.Add(RowTemDetalle)
            hayRegistro = True
        Next
        Return hayRegistro
    End Function

    Private Sub ChkRegiones_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRegiones.CheckedChanged
        ' Reacts only to changes the user makes on the check box. Changes made from the list box
        ' handlers happen while aminlb is True and are ignored here.
        If aminlb = False Then
            If ChkRegiones.Checked = True Then
                seleccionarTodo(lbRegion)
            Else
                lbRegion.ClearSelected()
            End If
            ' Selecting or clearing all regions also resets the zone check box, since the set of
            ' zones changes with the regions.
            ChkZonas.Checked = False
        End If
    End Sub

    Private Sub ChkZonas_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZonas.CheckedChanged
        If aminlb = False Then
            If ChkZonas.Checked = True Then
                seleccionarTodo(lbZonas)
            Else
                lbZonas.ClearSelected()
            End If
        End If
    End Sub

    Private Sub chkEmpleados_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmpleados.CheckedChanged
        If aminlb = False Then
            If chkEmpleados.Checked = True Then
                seleccionarTodo(lbEmpleados)
            Else
                lbEmpleados.ClearSelected()
            End If
        End If
    End Sub

    Private Sub lbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbZonas.SelectedIndexChanged
        aminlb = True
        ChkZonas.Checked = False
        ' As with regions, the check box reflects whether every zone is selected. Clearing the
        ' zone table also clears the branch table, which holds values derived from the zone
        ' choice.
        If lbZonas.Items.Count = lbZonas.SelectedItems.Count Then
            ChkZonas.Checked = True
        End If
        dtVtsZonas.Rows.Clear()
        dtVtsSucursales.Rows.Clear()
        ValoresSelecciones(dtVtsZonas, lbZonas, 0, 2)
        aminlb = False
    End Sub

    '// Ventas, cobranza y retribucion del mes de los vendedores elegidos, con sus totales por tipo de cuenta
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        ' The query is driven only by the employee table; the region and zone tables serve to
        ' narrow down the employee list.
        If dtVtsEmpleados.Rows.Count <= 0 Then
            MsgBox("Debes especificar al menos una Empleados", MsgBoxStyle.Information, "Atencion!!")
            Exit Sub
        End If
        ' Empty combos fall back to the current year and month before the text is converted.
        ' Non-numeric year text would fail the Integer conversion.
        If cmb_Ejercicio_Obj.Text.Length <= 0 Then cmb_Ejercicio_Obj.Text = Date.Now.Year
        If cmb_Perido_Obj.Text.Length <= 0 Then cmb_Perido_Obj.Text = Date.Now.Month
        Dim anio As Integer = cmb_Ejercicio_Obj.Text
        Dim mes As Integer = NumMes(UCase(cmb_Perido_Obj.Text))
        cmdRefrescar.Enabled = False
        miBackWorker.IniciarModal(2)

        Dim dtVentas As New DataTable
        ' The reader returned by the query is loaded into a new table on each refresh, so earlier
        ' results are replaced rather than merged.
        dtVentas.Load(COM_SPR_Comisiones_VtasPorAgente_Gral(dtVtsEmpleados, anio, mes))
        ' Solo las columnas del diseñador, llenas por su DataPropertyName
        dgGral.AutoGenerateColumns = False
        dgGral.DataSource = dtVentas

        ' Sums one result column with DataTable.Compute. On an empty result Compute returns
        ' DBNull, and the value is passed through Valor before being formatted.
        Dim Total = Function(col As String) Valor(dtVentas.Compute("Sum(" & col & ")", ""))
        txtVolumenTotal.Text = Total("VolumenVtaTotal").ToString("N2")
        txtImporteTotal.Text = Total("ImporteVtaTotal").ToString("N2")
        txtVolumenCobTotal.Text = Total("VolumenCobTotal").ToString("N2")
        txtTotalCobrado.Text = Total("ImporteCobTotal").ToString("N2")
        txtRetribucionTotal.Text = Total("RetribucionTotal").ToString("N2")
        txtVolumenVtaCtaPropia.Text = Total("CtaPropia_VolumenVta").ToString("N2")
        txtImporteCtaPropia.Text = Total("CtaPropia_ImporteVta").ToString("N2")
        txtVolumenCobCtaPropia.Text = Total("CtaPropia_VolumenCob").ToString("N2")
        txtCobradoCtaPropia.Text = Total("CtaPropia_ImporteCob").ToString("N2")
        txtRetribucionCtaPropia.Text = Total("RetribucionCtaPropia").ToString("N2")
        txtVolumenVtaCtaCaptada.Text = Total("CtaCaptada_VolumenVta").ToString("N2")
        txtImporteCtaCaptada.Text = Total("CtaCaptada_ImporteVta").ToString("N2")
        txtVolumenCobCtaCaptada.Text = Total("CtaCaptada_VolumenCob").ToString("N2")
        txtCobradoCtaCaptada.Text = Total("CtaCaptada_ImporteCob").ToString("N2")
        txtRetribucionCtaCaptada.Text = Total("RetribucionCtaCaptada").ToString("N2")
        txtVolumenVtaCtaAsignada.Text = Total("CtaAsignada_VolumenVta").ToString("N2")
        txtImporteCtaAsignada.Text = Total("CtaAsignada_ImporteVta").ToString("N2")
        txtVolumenCobCtaAsignada.Text = Total("CtaAsignada_VolumenCob").ToString("N2")
        txtCobradoCtaAsignada.Text = Total("CtaAsignada_ImporteCob").ToString("N2")
        txtRetribucionCtaAsignada.Text = Total("RetribucionCtaAsignada").ToString("N2")

        ' Distribucion de la retribucion por tipo de cuenta
        Dim retribucion As Decimal = Total("RetribucionTotal")
        PorcComCP.Text = If(retribucion = 0, 0, Total("RetribucionCtaPropia") * 100 / retribucion).ToString("N0") & " %"
        PorcComCC.Text = If(retribucion = 0, 0, Total("RetribucionCtaCaptada") * 100 / retribucion).ToString("N0") & " %"
        PorcComCA.Text = If(retribucion = 0, 0, Total("RetribucionCtaAsignada") * 100 / retribucion).ToString("N0") & " %"

        ' The window title shows the number of rows returned by the query.
        Me.Text = My.Application.Info.ProductName & " (" & dtVentas.Rows.Count & ") Registros Encontrados "
        miBackWorker.CancelarModal()
        cmdRefrescar.Enabled = True
    End Sub

    '// Detalle de facturas y pagos del vendedor del renglon
    Private Sub dgGral_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgGral.CellContentDoubleClick
        ' A negative row index means the header row was double-clicked, so no detail is loaded.
        If e.RowIndex < 0 Then Exit Sub
        Dim fila As DataGridViewRow = dgGral.Rows(e.RowIndex)
        ' Year and month are read from the combos at the time of the click, so the detail follows
        ' the period currently selected.
        Dim anio As Integer = cmb_Ejercicio_Obj.Text
        Dim mes As Integer = NumMes(UCase(cmb_Perido_Obj.Text))

        Dim dtDetalle As New DataTable
        ' The employee id comes from the row's Id_Empleado cell and is passed with the period to
        ' the detail query.
        dtDetalle.Load(COM_SPR_Comisiones_VtasPorAgente_Det(fila.Cells("Id_Empleado").Value, anio, mes))
        dgDetalle.AutoGenerateColumns = False
        dgDetalle.DataSource = dtDetalle

        txtVendedor.Text = fila.Cells("Nombre").Value
        ' The summary boxes on the detail tab are copied from the clicked row of dgGral rather
        ' than recomputed from the detail rows.
        txtDetVolumenVta.Text = Valor(fila.Cells("VolumenVtaTotal").Value).ToString("N2")
        txtDetImporteVta.Text = Valor(fila.Cells("ImporteVtaTotal").Value).ToString("N2")
        txtDetVolumenCob.Text = Valor(fila.Cells("VolumenCobTotal").Value).ToString("N2")
        txtDetImporteCob.Text = Valor(fila.Cells("ImporteCobTotal").Value).ToString("N2")
        txtDetRetribucion.Text = Valor(fila.Cells("RetribucionTotal").Value).ToString("N2")
        txtDetVolumenVtaCP.Text = Valor(fila.Cells("CtaPropia_VolumenVta").Value).ToString("N2")
        txtDetImporteVtaCP.Text = Valor(fila.Cells("CtaPropia_ImporteVta").Value).ToString("N2")
        txtDetVolumenCobCP.Text = Valor(fila.Cells("CtaPropia_VolumenCob").Value).ToString("N2")
        txtDetImporteCobCP.Text = Valor(fila.Cells("CtaPropia_ImporteCob").Value).ToString("N2")
        txtDetRetribucionCP.Text = Valor(fila.Cells("RetribucionCtaPropia").Value).ToString("N2")
        txtDetVolumenVtaCC.Text = Valor(fila.Cells("CtaCaptada_VolumenVta").Value).ToString("N2")
        txtDetImporteVtaCC.Text = Valor(fila.Cells("CtaCaptada_ImporteVta").Value).ToString("N2")
        txtDetVolumenCobCC.Text = Valor(fila.Cells("CtaCaptada_VolumenCob").Value).ToString("N2")
        txtDetImporteCobCC.Text = Valor(fila.Cells("CtaCaptada_ImporteCob").Value).ToString("N2")
        txtDetRetribucionCC.Text = Valor(fila.Cells("RetribucionCtaCaptada").Value).ToString("N2")
        txtDetVolumenVtaCA.Text = Valor(fila.Cells("CtaAsignada_VolumenVta").Value).ToString("N2")
        txtDetImporteVtaCA.Text = Valor(fila.Cells("CtaAsignada_ImporteVta").Value).ToString("N2")
        txtDetVolumenCobCA.Text = Valor(fila.Cells("CtaAsignada_VolumenCob").Value).ToString("N2")
        txtDetImporteCobCA.Text = Valor(fila.Cells("CtaAsignada_ImporteCob").Value).ToString("N2")
        txtDetRetribucionCA.Text = Valor(fila.Cells("RetribucionCtaAsignada").Value).ToString("N2")
        ' Switching to the detail tab disables the filter frame; CmdRegresar switches back and
        ' re-enables it.
        CambioTab(2)
    End Sub

    Private Sub CmdRegresar_Click(sender As Object, e As EventArgs) Handles CmdRegresar.Click
        CambioTab(1)
    End Sub

    Private Sub Btn_ExportaDet_Excel_Click(sender As Object, e As EventArgs) Handles Btn_ExportaDet_Excel.Click
        ' Same flow as the general export, applied to the detail grid: ask only when there are
        ' rows, and on any runtime error jump to err_.
        If Me.dgDetalle.Rows.Count > 0 Then
            If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
                On Error GoTo err_
                miBackWorker.IniciarModal(2)
                Exporta_a_Excel(dgDetalle)
                miBackWorker.CancelarModal()
            End If
' This call is reached after success, after an error, and after a No answer alike, because the
' label follows the inner If.
err_:
            miBackWorker.CancelarModal()
        End If
    End Sub

End Class

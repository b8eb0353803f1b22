' Shows one employee's monthly commission dashboard: it fetches a single KPI row for the selected
' year and month, fills the indicator boxes, sums the seven compliance percentages and turns that
' total into a multiplier on the base commission. Load picks the view from whether the caller set
' idEmpleado, fills the period combos, snapshots every control's bounds and font for proportional
' resizing, then builds the one-row employee table the query needs. Changing either combo reloads
' the data, and clicking an indicator row opens its detail dialog. Confirming the freeze action
' renders the form into a one-page PDF with a header, notes, a watermark and signature lines.
Imports System.Data.SqlClient
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp

Public Class frmComision_modalDash
    ''' <summary>
    ''' Set by the caller before the form loads. When it is left as Nothing, the form shows the
    ''' logged-in employee with the period combos enabled. When a value is given, the period combos
    ''' are hidden and the action buttons are shown.
    ''' </summary>
    Public idEmpleado As Integer?
    ''' <summary>
    ''' Month number 1 to 12. CargarDatos overwrites it from the period combo, so after loading it
    ''' always reflects the month on screen.
    ''' </summary>
    Public Mes As Integer?
    Public Anio As Integer?
    ''' <summary>
    ''' A one-row table holding the employee id, built in Load after ConsultarVendedor has resolved
    ''' that id. Both CargarDatos and the Excel export pass it to the query wrapper.
    ''' </summary>
    Private dtVtsEmpleados As DataTable = Nothing
    Private _claseGenericaExcel As New clase_FormatosExcel

    ''' <summary>
    ''' While False, widths and heights scale independently on each axis during Resize. When True,
    ''' both use the smaller of the two ratios, which keeps each control's aspect ratio.
    ''' </summary>
    Private usarEscaladoUniforme As Boolean = False

    ''' <summary>
    ''' Snapshot of each control's bounds and font size at load time. Resize always scales from
    ''' these originals, so repeated resizes never compound rounding or drift.
    ''' </summary>
    Private originalControlProps As New Dictionary(Of Control, ControlProperties)
    ''' <summary>
    ''' Reference size for the resize ratios. It is captured after the combos are filled and before
    ''' the control snapshot is taken.
    ''' </summary>
    Private originalFormSize As Size
    Private Sub frmComision_modalDash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller-supplied case shows the freeze, export, close and expand buttons and hides
        ' the period pickers. The self-view case does the opposite.
        If idEmpleado Is Nothing Then
            btn_Congelar.Visible = False
            BtnExporta_a_Excel.Visible = False
            brtn_Cerrar.Visible = False
            btnExpand.Visible = False
        Else
            Label30.Visible = False
            cmb_Ejercicio_Obj.Visible = False
            Label29.Visible = False
            cmb_Perido_Obj.Visible = False
        End If

        CargarFechas()

        ' Taken here, after the form has reached its initial size, so that the resize ratios start
        ' at exactly 1.
        originalFormSize = Me.Size

        For Each c As Control In GetAllControls(Me)
            ' Dictionary.Add throws on a duplicate key, so the check keeps a repeated control from
            ' aborting Load.
            If Not originalControlProps.ContainsKey(c) Then
                originalControlProps.Add(c, New ControlProperties With {
                    .OriginalBounds = c.Bounds,
                    .OriginalFontSize = c.Font.Size
                })
            End If
        Next

        ' Must run before the table row is added below, because in self-view it replaces the
        ' Nothing id with the logged-in employee's id.
        ConsultarVendedor()

        dtVtsEmpleados = New DataTable("dtVtsEmpleados")
        VOficina.CrearDtTempString(dtVtsEmpleados)
        ' The single row carries the resolved employee id, which is the only key the query
        ' receives besides year and month.
        dtVtsEmpleados.Rows.Add(idEmpleado)

        CargarDatos()
    End Sub

    Private Sub CargarFechas()
        ' mesAnterior and the default year both come from the date one month back. In January, for
        ' example, the month is 12 and the year is the previous year, so the pair always names the
        ' same period.
        Dim anioHoy As Integer = Year(DateTime.Now)
        Dim mesAnterior As Integer = Month(DateAdd(DateInterval.Month, -1, DateTime.Now))
        ' Lists every year from the first listed year up to and including the current year as
        ' strings, which CargarDatos later reads back as Anio.
        For i As Integer = 2023 To anioHoy
            cmb_Ejercicio_Obj.Items.Add(i.ToString())
        Next
        If Mes Is Nothing Then
            Mes = mesAnterior
        End If
        If Anio Is Nothing Then
            Anio = Year(DateAdd(DateInterval.Month, -1, DateTime.Now))
        End If

        ' Maps month 1 to index 0, so the period combo's items are expected in calendar order.
        ' CargarDatos turns the selected text back into a number through Conexiones.NumMes.
        cmb_Perido_Obj.SelectedIndex = Mes - 1
        cmb_Ejercicio_Obj.Text = Anio.ToString

        BtnExporta_a_Excel.Select()
    End Sub
    Private Sub ConsultarVendedor()
        ' Self-view always shows the previous month, overwriting any Mes or Anio set earlier.
        If idEmpleado Is Nothing Then
            idEmpleado = Glb_Id_Empleado_Logueado
            Mes = Month(DateAdd(DateInterval.Month, -1, DateTime.Now))
            Anio = Year(DateAdd(DateInterval.Month, -1, DateTime.Now))
        End If
    End Sub

    ''' <summary>
    ''' Adds up the seven compliance boxes after stripping "%" from each one. Any box that fails to
    ''' parse counts as 0 instead of stopping the sum. The result is a plain sum, not an average,
    ''' and CargarDatos reads it back to pick the commission multiplier.
    ''' </summary>
    Private Sub CalcularPorcentajes()

        Dim cenCumpl As Decimal
        Dim cotCumpl As Decimal
        Dim precCumpl As Decimal
        Dim cobCumpl As Decimal
        Dim infCumpl As Decimal
        Dim capCumpl As Decimal
        Dim cumpAgenda As Decimal
        Dim totalCumplimientos As Decimal = 0
        Dim str_cumpAgenda As String = txtCumplimientoAgenda.Text.Replace("%", "").Trim()
        Dim str_cenCumpl As String = TxtCenCumpl.Text.Replace("%", "").Trim()
        Dim str_CotCumpl As String = TxtCotCumpl.Text.Replace("%", "").Trim()
        Dim str_PrecCumpl As String = TxtPrecCumpl.Text.Replace("%", "").Trim()
        Dim str_CobCumpl As String = TxtCobCumpl.Text.Replace("%", "").Trim()
        Dim str_InfCumpl As String = TxtCInfCumpl.Text.Replace("%", "").Trim()
        Dim str_CapCumpl As String = TxtCapCumpl.Text.Replace("%", "").Trim()

        ' Double.TryParse follows the current culture's decimal separator. The Double result is
        ' converted into the Decimal variable when the call returns.
        If Double.TryParse(str_cumpAgenda, cumpAgenda) Then
            totalCumplimientos += cumpAgenda
        Else
            cumpAgenda = 0
        End If
        If Double.TryParse(str_cenCumpl, cenCumpl) Then
            totalCumplimientos += cenCumpl
        Else
            cenCumpl = 0
        End If
        If Double.TryParse(str_CotCumpl, cotCumpl) Then
            totalCumplimientos += cotCumpl
        Else
            cotCumpl = 0
        End If
        If Double.TryParse(str_InfCumpl, infCumpl) Then
            totalCumplimientos += infCumpl
        Else
            infCumpl = 0
        End If
        If Double.TryParse(str_PrecCumpl, precCumpl) Then
            totalCumplimientos += precCumpl
        Else
            precCumpl = 0
        End If
        If Double.TryParse(str_CobCumpl, cobCumpl) Then
            totalCumplimientos += cobCumpl
        Else
            cobCumpl = 0
        End If
        If Double.TryParse(str_CapCumpl, capCumpl) Then
            totalCumplimientos += capCumpl
        Else
            capCumpl = 0
        End If
        ' Convert.ToInt32 on a Decimal rounds half to even. For example, 10.5 + 20.25 + 15 + 0 + 5
        ' + 8 + 2 = 60.75 shows as "61%", and a total of 72.5 would show as "72%".
        txtTotalCumplimiento.Text = Convert.ToInt32(totalCumplimientos).ToString("N0") & "%"
    End Sub

    ''' <summary>
    ''' Returns the Spanish month name for 1 to 12. Any other number falls through to the
    ''' invalid-month text instead of throwing.
    ''' </summary>
    Function ObtenerNombreMes(numeroMes As Integer) As String
        Select Case numeroMes
            Case 1 : ObtenerNombreMes = "Enero"
            Case 2 : ObtenerNombreMes = "Febrero"
            Case 3 : ObtenerNombreMes = "Marzo"
            Case 4 : ObtenerNombreMes = "Abril"
            Case 5 : ObtenerNombreMes = "Mayo"
            Case 6 : ObtenerNombreMes = "Junio"
            Case 7 : ObtenerNombreMes = "Julio"
            Case 8 : ObtenerNombreMes = "Agosto"
            Case 9 : ObtenerNombreMes = "Septiembre"
            Case 10 : ObtenerNombreMes = "Octubre"
            Case 11 : ObtenerNombreMes = "Noviembre"
            Case 12 : ObtenerNombreMes = "Diciembre"
            Case Else : ObtenerNombreMes = "Mes inválido"
        End Select
    End Function

    ''' <summary>
    ''' Reloads the whole dashboard for the period currently in the combos. It is called from Load
    ''' and from both combo change handlers.
    ''' </summary>
    Public Sub CargarDatos()
        ' If a combo is empty, it is given a fallback value first so the conversions below have
        ' text to work on. The period fallback is the current month number written as text.
        If cmb_Ejercicio_Obj.Text.Length <= 0 Then
            cmb_Ejercicio_Obj.Text = Anio.ToString
        End If
        If cmb_Perido_Obj.Text.Length <= 0 Then
            cmb_Perido_Obj.Text = DateTime.Now.Month
        End If

        ' Converted implicitly from the combo text. Text that is not a number raises a cast
        ' exception here.
        Anio = cmb_Ejercicio_Obj.Text
        Mes = Conexiones.NumMes(UCase(cmb_Perido_Obj.Text))
        txtNombreMes.Text = ObtenerNombreMes(Mes)

        ' Only the first row of the result is used for every box. The same columns are later sent
        ' whole to Excel by the export button.
        Dim dtrVtsEjecutivos As SqlDataReader = Conexiones.COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis(dtVtsEmpleados, Anio, Mes)
        Dim dtdatos As New DataTable

        If dtrVtsEjecutivos.HasRows Then
            dtdatos.Load(dtrVtsEjecutivos)
            txtAgente.Text = dtdatos.Rows(0).Item("Nombre").ToString()
            txtZona.Text = dtdatos.Rows(0).Item("Zona").ToString()
            txtPosicion.Text = dtdatos.Rows(0).Item("Clasificacion").ToString()
            ' Hours use CDbl with default formatting rather than N2, so 12.5 is shown as "12.5
            ' Hrs.".
            txtRealAgenda.Text = CDbl(dtdatos.Rows(0).Item("Horas Mensuales").ToString()) & " Hrs."
            TxtObjAgenda.Text = CDbl(dtdatos.Rows(0).Item("Horas Objetivo").ToString()) & " Hrs."
            ' Percentage columns are copied as text. CalcularPorcentajes later reads them back
            ' after removing "%", so whatever format they use must still parse as a number.
            txtCumplimientoAgenda.Text = dtdatos.Rows(0).Item("Porcentaje Calendario").ToString()

            TxtCenObj.Text = CDbl(dtdatos.Rows(0).Item("Censos Objetivo")).ToString("N2") & " Ctas."
            TxtCenReal.Text = CDbl(dtdatos.Rows(0).Item("Censos Mensuales")).ToString("N2") & " Ctas."
            TxtCenCumpl.Text = dtdatos.Rows(0).Item("Porcentaje Censos").ToString()

            TxtCotObj.Text = CDbl(dtdatos.Rows(0).Item("LitrosCotizados Objetivo")).ToString("N2") & " Lts."
            TxtCotReal.Text = CDbl(dtdatos.Rows(0).Item("LitrosCotizados Mensuales")).ToString("N2") & " Lts."
            TxtCotCumpl.Text = dtdatos.Rows(0).Item("Porcentaje LitrosCotizados").ToString()

            TxtPrecObj.Text = "$ " & CDbl(dtdatos.Rows(0).Item("Precios Objetivo")).ToString("N2")
            TxtPrecReal.Text = "$ " & CDbl(dtdatos.Rows(0).Item("Precios Mensuales")).ToString("N2")
            TxtPrecCumpl.Text = dtdatos.Rows(0).Item("Porcentaje Precios").ToString()

            TxtCobObj.Text = CDbl(dtdatos.Rows(0).Item("Dias Objetivo")).ToString("N2") & " d."
            TxtCobReal.Text = CDbl(dtdatos.Rows(0).Item("Dias Pago Promedio")).ToString("N2") & " d."
            TxtCobCumpl.Text = dtdatos.Rows(0).Item("Porcentaje Dias Pago").ToString()

            TxtCInfObj.Text = CDbl(dtdatos.Rows(0).Item("Cumplimiento Informacion Objetivo")).ToString("N2") & " Inf."
            TxtCInfReal.Text = CDbl(dtdatos.Rows(0).Item("Cumplimiento Informacion Real")).ToString("N2") & " Inf."
            TxtCInfCumpl.Text = dtdatos.Rows(0).Item("Porcentaje Control info.").ToString()

            TxtCapObj.Text = CDbl(dtdatos.Rows(0).Item("Cumplimiento Capacitacion Objetivo")).ToString("N2") & " Caps."
            TxtCapReal.Text = CDbl(dtdatos.Rows(0).Item("Cumplimiento Capacitacion Real")).ToString("N2") & " Caps."
            TxtCapCumpl.Text = dtdatos.Rows(0).Item("Porcentaje Capacitaciones").ToString()

            txtVolumenTotal.Text = CDbl(dtdatos.Rows(0).Item("VolumenLtsCobTotal")).ToString("N2") & " Lts"
            txtImporteTotal.Text = "$ " & CDbl(dtdatos.Rows(0).Item("ImporteCobTotal")).ToString("N2")
            txtLtsAsignado.Text = CDbl(dtdatos.Rows(0).Item("VolumenLtsCobCtaAsignada")).ToString("N2") & " Lts"
            txtLtsPropio.Text = CDbl(dtdatos.Rows(0).Item("VolumenLtsCobCtaPropia")).ToString("N2") & " Lts"
            txtLtsCaptado.Text = CDbl(dtdatos.Rows(0).Item("VolumenLtsCobCtaCaptada")).ToString("N2") & " Lts"
            TxtImpAsignada.Text = "$ " & CDbl(dtdatos.Rows(0).Item("ImporteCobCtaAsignada")).ToString("N2")
            TxtImpPropia.Text = "$ " & CDbl(dtdatos.Rows(0).Item("ImporteCobCtaPropia")).ToString("N2")
            TxtImpCaptada.Text = "$ " & CDbl(dtdatos.Rows(0).Item("ImporteCobCtaCaptada")).ToString("N2")

            txtSueldoFijo.Text = "$ " & CDbl(dtdatos.Rows(0).Item("SueldoReal")).ToString("N2")
            ' Has to run after all seven compliance boxes are filled and before
            ' txtTotalCumplimiento is read just below.
            CalcularPorcentajes()

            Dim CosisionBase As Decimal = dtdatos.Rows(0).Item("ComisionTotal")
            Dim kpi As Integer
            Dim Kpi_Texto As String = txtTotalCumplimiento.Text.Trim("%"c).Trim()
            Dim ResultadoConsicionAdicional As Decimal

            ' If the total cannot be parsed, kpi stays 0, which both empties the progress bar and
            ' selects the lowest multiplier.
            If Integer.TryParse(Kpi_Texto, kpi) Then
                Cpb_Kpi.Value = kpi
            Else
                Cpb_Kpi.Value = 0
            End If

            Dim factor As Double = 1.0 ' Valor por defecto si no hay un rango cumplido
            ' Select Case takes the first matching branch, so the thresholds must stay in
            ' descending order. For example, kpi 73 matches ">= 70" and gives 1.6, while kpi 9
            ' falls to 1.0.
            Select Case kpi
                Case Is >= 100
                    factor = 2.0
                Case Is >= 90
                    factor = 1.85
                Case Is >= 80
                    factor = 1.7
                Case Is >= 70
                    factor = 1.6
                Case Is >= 60
                    factor = 1.5
                Case Is >= 50
                    factor = 1.4
                Case Is >= 40
                    factor = 1.3
                Case Is >= 30
                    factor = 1.2
                Case Is >= 20
                    factor = 1.1
                Case Is >= 10
                    factor = 1.05
                Case Else
                    factor = 1.0
            End Select

            ' For example, a ComisionTotal of 10,000 with kpi 73 becomes 16,000.
            ResultadoConsicionAdicional = CosisionBase * factor
            TxtComisionBase.Text = "$ " & ResultadoConsicionAdicional.ToString("N2")

            ' Total pay is the multiplied commission plus SueldoReal. With a salary of 8,000, the
            ' example above gives 24,000.
            TxtRetribucionTot.Text = "$ " & (Convert.ToDouble(ResultadoConsicionAdicional) + CDbl(dtdatos.Rows(0).Item("SueldoReal"))).ToString("N2")
            ' Shows the multiplier with default formatting, such as "x1.85" or "x2".
            lbl_boost.Text = "x" & factor.ToString()
        Else
            ' With no row for the period, every figure is reset to zero and the multiplier to
            ' "x1", so values from a previously shown period do not remain on screen.
            TextBox5.Text = "-"
            txtRealAgenda.Text = "0"
            TxtObjAgenda.Text = "0"
            txtCumplimientoAgenda.Text = "0%"

            TxtCenReal.Text = "0"
            TxtCenObj.Text = "0"
            TxtCenCumpl.Text = "0%"

            TxtCotReal.Text = "0"
            TxtCotObj.Text = "0"
            TxtCotCumpl.Text = "0%"

            TxtCInfReal.Text = "0"
            TxtCInfObj.Text = "0"
            TxtCInfCumpl.Text = "0%"

            TxtPrecReal.Text = "0"
            TxtPrecObj.Text = "0"
            TxtPrecCumpl.Text = "0%"

            TxtCobReal.Text = "0"
            TxtCobObj.Text = "0"
            TxtCobCumpl.Text = "0%"

            txtVolumenTotal.Text = "0"
            txtImporteTotal.Text = "0"
            txtLtsAsignado.Text = "0"
            txtLtsPropio.Text = "0"
            txtLtsCaptado.Text = "0"
            TxtImpAsignada.Text = "0"
            TxtImpPropia.Text = "0"
            TxtImpCaptada.Text = "0"

            txtSueldoFijo.Text = "0"

            txtTotalCumplimiento.Text = "0%"
            TxtComisionBase.Text = "0"
            TxtRetribucionTot.Text = "0"
            Cpb_Kpi.Value = 0
            Cpb_Volumen.Value = 0
            lbl_boost.Text = "x1"


            TxtCapReal.Text = "0"
            TxtCapObj.Text = "0"
            TxtCapCumpl.Text = "0%"

        End If
        BtnExporta_a_Excel.Select()
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs) Handles BtnExporta_a_Excel.Click
        ' By the time this button is usable, CargarDatos has filled the Mes and Anio fields from
        ' the combos, so the export covers the period on screen. The query is run again rather
        ' than reusing the displayed values.
        Dim Anio As Integer = Me.Anio
        Dim Mes As Integer = Me.Mes
        Dim dtrVtsEjecutivos As SqlDataReader = Conexiones.COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis(dtVtsEmpleados, Anio, Mes)
        Dim dtdatos As New DataTable

        ' When the period has no rows, nothing is exported and no message is shown.
        If dtrVtsEjecutivos.HasRows Then
            dtdatos.Load(dtrVtsEjecutivos)
            _claseGenericaExcel.ExportarDataTableAExcel(dtdatos)
        End If
    End Sub

    Private Sub frmComision_modalDash_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Skipped while minimized, because the reduced window size would squeeze every control
        ' toward zero.
        If WindowState = FormWindowState.Minimized Then Return

        ' Each ratio compares the current size to the size at load. For example, going from
        ' 800×600 to 1200×600 gives 1.5 wide, 1 high and a minimum of 1. A control at X 100 with
        ' width 200 moves to X 150 with width 300, and its font stays the same.
        Dim ratioAncho As Single = CSng(Me.Width) / CSng(originalFormSize.Width)
        Dim ratioAlto As Single = CSng(Me.Height) / CSng(originalFormSize.Height)
        ' Fonts always use the smaller ratio, so text grows only as much as the tighter dimension
        ' allows and does not overflow the shorter side.
        Dim ratioPromedio As Single = Math.Min(ratioAncho, ratioAlto)

        For Each kvp In originalControlProps
            Dim ctl As Control = kvp.Key
            Dim props As ControlProperties = kvp.Value

            ' --- Ajuste de Posición y Tamaño ---
            Dim newX As Integer = CInt(props.OriginalBounds.X * ratioAncho)
            ' Nested controls keep their positions relative to their parent, but because every
            ' parent is scaled by the same ratios, the layout stays proportional.
            Dim newY As Integer = CInt(props.OriginalBounds.Y * ratioAlto)

            ' Ajuste de ancho/alto condicional
            Dim escalaParaAncho As Single = If(usarEscaladoUniforme, ratioPromedio, ratioAncho)
            Dim escalaParaAlto As Single = If(usarEscaladoUniforme, ratioPromedio, ratioAlto)

            Dim newWidth As Integer = CInt(props.OriginalBounds.Width * escalaParaAncho)
            Dim newHeight As Integer = CInt(props.OriginalBounds.Height * escalaParaAlto)

            ctl.Bounds = New Rectangle(newX, newY, newWidth, newHeight)

            ' --- Ajuste de Fuente ---
            Dim newFontSize As Single = props.OriginalFontSize * ratioPromedio
            If newFontSize > 0 Then
                Try
                    ' A new Font is built from the original size on every pass, so the size never
                    ' accumulates. Any failure leaves the current font in place.
                    ctl.Font = New Font(ctl.Font.FontFamily, newFontSize, ctl.Font.Style)
                Catch ex As Exception
                    ' Ignorar errores al aplicar la fuente
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first and lists each parent just before its descendants. Load
    ''' uses this to take its snapshot, and the PDF capture uses it to paint controls in order.
    ''' </summary>
    Private Function GetAllControls(container As Control) As IEnumerable(Of Control)
        Dim listaControles As New List(Of Control)
        For Each child As Control In container.Controls
            listaControles.Add(child)
            If child.HasChildren Then
                listaControles.AddRange(GetAllControls(child))
            End If
        Next
        Return listaControles
    End Function

    ''' <summary>
    ''' Opens the detail dialog modally for one indicator, passing the Mes and Anio fields of the
    ''' month shown. The label and the three boxes of each row pass the same option.
    ''' </summary>
    Private Sub abrirDetale(opc As Integer)
        Dim frm As New frmDetalleKPI
        frm.idEmpleado = idEmpleado
        frm.Mes = Mes
        frm.Anio = Anio
        frm.Opcion = opc
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each indicator row passes one option to the detail dialog: agenda 1, census 2, quoted litres
    ''' 3, prices 5, collection days 6, information control 7, and training 8.
    ''' </summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        abrirDetale(1)
    End Sub
    Private Sub txtRealAgenda_Click(sender As Object, e As EventArgs) Handles txtRealAgenda.Click
        abrirDetale(1)
    End Sub
    Private Sub TxtObjAgenda_Click(sender As Object, e As EventArgs) Handles TxtObjAgenda.Click
        abrirDetale(1)
    End Sub
    Private Sub txtCumplimientoAgenda_Click(sender As Object, e As EventArgs) Handles txtCumplimientoAgenda.Click
        abrirDetale(1)
    End Sub
    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        abrirDetale(2)
    End Sub
    Private Sub TxtCenReal_Click(sender As Object, e As EventArgs) Handles TxtCenReal.Click
        abrirDetale(2)
    End Sub
    Private Sub TxtCenObj_Click(sender As Object, e As EventArgs) Handles TxtCenObj.Click
        abrirDetale(2)
    End Sub
    Private Sub TxtCenCumpl_Click(sender As Object, e As EventArgs) Handles TxtCenCumpl.Click
        abrirDetale(2)
    End Sub
    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        abrirDetale(3)
    End Sub
    Private Sub TxtCotReal_Click(sender As Object, e As EventArgs) Handles TxtCotReal.Click
        abrirDetale(3)
    End Sub
    Private Sub TxtCotObj_Click(sender As Object, e As EventArgs) Handles TxtCotObj.Click
        abrirDetale(3)
    End Sub
    Private Sub TxtCotCumpl_Click(sender As Object, e As EventArgs) Handles TxtCotCumpl.Click
        abrirDetale(3)
    End Sub
    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        abrirDetale(5)
    End Sub
    Private Sub TxtPrecReal_Click(sender As Object, e As EventArgs) Handles TxtPrecReal.Click
        abrirDetale(5)
    End Sub
    Private Sub TxtPrecObj_Click(sender As Object, e As EventArgs) Handles TxtPrecObj.Click
        abrirDetale(5)
    End Sub
    Private Sub TxtPrecCumpl_Click(sender As Object, e As EventArgs) Handles TxtPrecCumpl.Click
        abrirDetale(5)
    End Sub
    Private Sub TxtCobReal_Click(sender As Object, e As EventArgs) Handles TxtCobReal.Click
        abrirDetale(6)
    End Sub
    Private Sub TxtCobObj_Click(sender As Object, e As EventArgs) Handles TxtCobObj.Click
        abrirDetale(6)
    End Sub
    Private Sub TxtCobCumpl_Click(sender As Object, e As EventArgs) Handles TxtCobCumpl.Click
        abrirDetale(6)
    End Sub
    Private Sub TxtCInfReal_Click(sender As Object, e As EventArgs) Handles TxtCInfReal.Click
        abrirDetale(7)
    End Sub
    Private Sub TxtCInfObj_Click(sender As Object, e As EventArgs) Handles TxtCInfObj.Click
        abrirDetale(7)
    End Sub
    Private Sub TxtCInfCumpl_Click(sender As Object, e As EventArgs) Handles TxtCInfCumpl.Click
        abrirDetale(7)
    End Sub
    Private Sub TxtCapReal_Click(sender As Object, e As EventArgs) Handles TxtCapReal.Click
        abrirDetale(8)
    End Sub
    Private Sub TxtCapObj_Click(sender As Object, e As EventArgs) Handles TxtCapObj.Click
        abrirDetale(8)
    End Sub
    Private Sub TxtCapCumpl_Click(sender As Object, e As EventArgs) Handles TxtCapCumpl.Click
        abrirDetale(8)
    End Sub

    ''' <summary>
    ''' A change to either combo reloads the dashboard for the new period, because CargarDatos reads
    ''' both combos every time.
    ''' </summary>
    Private Sub cmb_Ejercicio_Obj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Ejercicio_Obj.SelectedIndexChanged
        CargarDatos()
    End Sub

    Private Sub cmb_Perido_Obj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Perido_Obj.SelectedIndexChanged
        CargarDatos()
    End Sub

    Private Sub btn_Congelar_Click(sender As Object, e As EventArgs) Handles btn_Congelar.Click
        ' The confirmation text uses the combo texts, so it names the period currently shown.
        Dim Mensaje As String = "¿Estás seguro de que deseas generar el estado de cuenta para el mes de " & cmb_Perido_Obj.Text &
                            " del ejercicio " & cmb_Ejercicio_Obj.Text & "?" & vbCrLf &
                            "Esto generara la hoja a firmar para el asesor."
        Dim Titulo As String = "Confirmar Acción"
        Dim Botones As MessageBoxButtons = MessageBoxButtons.YesNo
        Dim Icono As MessageBoxIcon = MessageBoxIcon.Question

        Dim Reto As DialogResult = MessageBox.Show(Mensaje, Titulo, Botones, Icono)
        If Reto = DialogResult.Yes Then
            ' The action buttons and the panel border are hidden before the capture so they do not
            ' appear in the PDF. GenerarPdfRetribucion handles all of its own exceptions, so the
            ' lines that restore them always run afterwards.
            btn_Congelar.Visible = False
            BtnExporta_a_Excel.Visible = False
            brtn_Cerrar.Visible = False
            btnExpand.Visible = False
            PnlBase.BorderStyle = BorderStyle.None
            GenerarPdfRetribucion()
            btn_Congelar.Visible = True
            BtnExporta_a_Excel.Visible = True
            brtn_Cerrar.Visible = True
            btnExpand.Visible = True
            PnlBase.BorderStyle = BorderStyle.FixedSingle
            MsgBox("Estado de cuenta generado correctamente para el mes de " & cmb_Perido_Obj.Text &
                   " del ejercicio " & cmb_Ejercicio_Obj.Text & ".", MsgBoxStyle.Information, "Acción Completada")
        End If
    End Sub

    ''' <summary>
    ''' Captures the client area as a bitmap and places it scaled on a Letter page. It then draws
    ''' the header, the text blocks, the notes box, a rotated watermark and three signature lines,
    ''' and finally asks where to save the file. Every section is wrapped in its own Try, so a
    ''' failure in one section does not stop the others from drawing.
    ''' </summary>
    Private Sub GenerarPdfRetribucion()
        Try
            ' Fuentes de respaldo donde no esta Arial (Linux)
            ResolvedorFuentesPdf.Registrar()
            ' Quitar el foco del control activo para evitar el recuadro de selección
            Me.ActiveControl = Nothing
            ' Creamos un Bitmap del tamaño de la ventana
            Dim bmp As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            ' Obtenemos la imagen de la ventana
            Me.DrawToBitmap(bmp, Me.ClientRectangle)
            ' Mono's DrawToBitmap paints only the form itself, so each visible control is painted
            ' over it in its place, parents before children.
            For Each c As Control In GetAllControls(Me).Where(Function(x) x.Visible)
                ' A control's Location is relative to its parent. Converting through screen
                ' coordinates gives its position in form client coordinates, so a control at
                ' (10,5) inside a panel whose client area starts at (100,50) is painted at
                ' (110,55).
                c.DrawToBitmap(bmp, New Rectangle(Me.PointToClient(c.Parent.PointToScreen(c.Location)), c.Size))
            Next

            ' Guardamos la imagen en un MemoryStream
            Dim ms As New MemoryStream()
            bmp.Save(ms, Imaging.ImageFormat.Png)
            ' Rewound so that XImage reads the PNG from its first byte.
            ms.Seek(0, SeekOrigin.Begin)

            ' Generamos el PDF usando PdfSharp
            Using document As New PdfDocument()
                document.Info.Title = "Retribucion Comercial"
                Dim page As PdfPage = document.AddPage()
                ' A Letter page is 612 by 792 points, so the margins below leave a 540 by 648 area
                ' for the capture.
                page.Size = PdfSharp.PageSize.Letter

                ' Cargamos la imagen para el PDF
                Using imgCaptura As XImage = XImage.FromStream(ms)

                    ' Escalar la imagen manteniendo la proporción
                    Dim margenIzquierdo As Double = 36 ' Margen izquierdo de 36 puntos (~1.27 cm)
                    Dim margenSuperior As Double = 72 ' Margen superior de 72 puntos (~2.54 cm)
                    Dim maxWidth As Double = page.Width - (margenIzquierdo * 2) ' Ancho máximo considerando márgenes
                    Dim maxHeight As Double = page.Height - (margenSuperior * 2) ' Alto máximo considerando márgenes

                    Dim imageWidth As Double = imgCaptura.PixelWidth
                    Dim imageHeight As Double = imgCaptura.PixelHeight

                    ' Calcular la escala para mantener la proporción
                    Dim scaleX As Double = maxWidth / imageWidth
                    Dim scaleY As Double = maxHeight / imageHeight
                    ' Using the smaller scale makes the whole capture fit. For example, a 1000×800
                    ' pixel capture gives scaleX 0.54 and scaleY 0.81, so it is drawn at 540 by
                    ' 432 points.
                    Dim escala As Double = Math.Min(scaleX, scaleY) ' Elegir la escala más pequeña para ajustar la imagen

                    Dim newWidth As Double = imageWidth * escala
                    Dim newHeight As Double = imageHeight * escala

                    ' Ajustamos las coordenadas para el margen espacial y dejamos el espacio para el encabezado
                    Dim xPosition As Double = margenIzquierdo
                    Dim yPosition As Double = margenSuperior

                    Using gfx As XGraphics = XGraphics.FromPdfPage(page)

                        ' --- INICIO DE LA INTEGRACIÓN DEL ENCABEZADO PDFSHARP ---

                        ' --- 1. Manejo del Logo ---
                        Dim logoWidth As Double = 0 ' Ancho final del logo en puntos PDF
                        Dim logoHeight As Double = 0 ' Alto final del logo en puntos PDF
                        Dim logoPdfSharpX As Double = 0 ' Posición X para dibujar el logo
                        Dim logoPdfSharpY As Double = 0 ' Posición Y para dibujar el logo

                        Try
                            ' CARGAR EL LOGO COMO RECURSO DESDE MY.RESOURCES
                            ' Usamos Using para asegurar que el Bitmap se libere de inmediato.
                            Using bmpLogo As Bitmap = My.Resources.zalberix ' Carga el recurso "zalberix" como Bitmap

                                ' Creamos un MemoryStream para el logo
                                Using msLogo As New MemoryStream()
                                    bmpLogo.Save(msLogo, Imaging.ImageFormat.Png)
                                    msLogo.Seek(0, SeekOrigin.Begin)

                                    Using xLogo As XImage = XImage.FromStream(msLogo)
                                        ' Calculamos la escala para un ALTO DESEADO.
                                        Dim desiredLogoHeight As Double = 60
                                        Dim originalLogoWidth As Double = xLogo.PixelWidth
                                        Dim originalLogoHeight As Double = xLogo.PixelHeight
                                        Dim scaleLogo As Double = desiredLogoHeight / originalLogoHeight

                                        logoHeight = desiredLogoHeight
                                        logoWidth = originalLogoWidth * scaleLogo

                                        ' Centrar verticalmente el logo dentro del margen superior
                                        logoPdfSharpX = margenIzquierdo
                                        ' A logo 60 points high centred in the 72-point top margin
                                        ' is drawn at Y 6.
                                        logoPdfSharpY = (margenSuperior - logoHeight) / 2

                                        gfx.DrawImage(xLogo, logoPdfSharpX, logoPdfSharpY, logoWidth, logoHeight)
                                    End Using
                                End Using
                            End Using

                        Catch ex As Exception
                            ' A logo failure only warns, and logoWidth and logoHeight stay 0, so
                            ' the header text below starts at the left margin and Y 12.
                            MessageBox.Show("Advertencia: Ocurrió un error al procesar el logo." & Environment.NewLine & ex.Message, "Error de Recurso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                        Try

                            ' --- 2. Bloque de Texto del Encabezado ---
                            Dim instituteText As String = "Zalberix de la Laguna" ' Nombre de la empresa
                            Dim argumentationText As String = "Retribución Comercial del año " & Anio.ToString & " al mes de " & txtNombreMes.Text
                            Dim generationDateText As String = DateTime.Now.ToString("dd/MM/yyyy HH:mm") ' Fecha y hora actual

                            ' Fuentes: Arial para instituto y argumentación, dejar la de fecha con Arial 9
                            Dim xFontInstitute As New XFont("Arial", 14, XFontStyleEx.Bold)
                            Dim xFontArgumentation As New XFont("Arial", 10, XFontStyleEx.Regular)
                            Dim xFontDate As New XFont("Arial", 9, XFontStyleEx.Regular)

                            ' Pinceles para las fuentes
                            Dim brushEncabezado As XBrush = XBrushes.Black

                            ' Calcular posición para el bloque de texto (al lado del logo)
                            Dim textStartY As Double = logoPdfSharpY + 12
                            ' The text starts 10 points to the right of the logo and 12 points
                            ' below the logo's top edge.
                            Dim textStartX As Double = margenIzquierdo + logoWidth + 10

                            ' Dibujar el nombre del Instituto (Negrita)
                            gfx.DrawString(instituteText, xFontInstitute, brushEncabezado, New XPoint(textStartX, textStartY), XStringFormats.TopLeft)

                            ' Dibujar la argumentación (debajo del instituto)
                            Dim argumentationY As Double = textStartY + xFontArgumentation.GetHeight() + 6
                            gfx.DrawString(argumentationText, xFontArgumentation, brushEncabezado, New XPoint(textStartX, argumentationY), XStringFormats.TopLeft)

                            ' Dibujar la fecha y hora de generación (Arial 9)
                            Dim dateSize As XSize = gfx.MeasureString(generationDateText, xFontDate)
                            ' Alinear la fecha a la derecha, a la altura del nombre del instituto
                            Dim dateX As Double = page.Width - margenIzquierdo - dateSize.Width
                            gfx.DrawString(generationDateText, xFontDate, brushEncabezado, New XPoint(dateX, textStartY), XStringFormats.TopLeft)

                        Catch ex As Exception

                        End Try
                        'FIN of encabezado

                        gfx.DrawImage(imgCaptura, xPosition, yPosition, newWidth, newHeight)

                        ' --- INICIO DE LA CAJA DE TEXTO ---
                        Try

                            ' Fuente para el texto
                            Dim xFontTexto As New XFont("Arial", 10, XFontStyleEx.Regular)
                            Dim xFontNegrit As New XFont("Arial", 10, XFontStyleEx.Bold)
                            Dim xBrushTexto As XBrush = XBrushes.Black

                            ' Configuración del XTextFormatter para manejar el ajuste de línea y el área de dibujo
                            Dim formateadorTexto As New PdfSharp.Drawing.Layout.XTextFormatter(gfx)

                            ' Calculamos la posición y tamaño para el texto debajo de la imagen
                            Dim textYPosition As Double = yPosition + newHeight + 20 ' 20 puntos debajo de la imagen

                            ' Subtracting 60 leaves a fixed gap above the signature lines. In the
                            ' example, the text starts at 72 + 432 + 20 = 524, which gives 136
                            ' points of text area, and the notes box ends at 660, 60 points above
                            ' the signature line at 720.
                            Dim areaTextoHeight As Double = (page.Height - margenSuperior - textYPosition) - 60

                            ' --- Dibujar Texto Directamente ---
                            Dim textoPersonalizado As String = String.Format("Por medio del presente se comunica a: {0} el resultado obtenido en el mes correspondiente, con base en los indicadores definidos en su esquema de retribución variable.", txtAgente.Text)
                            Dim textoPorcentaje As String = String.Format("En este periodo, se destaca un alcance a su meta del {0}.", txtTotalCumplimiento.Text)
                            Dim textoPeguana1 As String = "Asimismo, se le invita a registrar los compromisos y acciones que llevará a cabo para fortalecer su desempeño y alcanzar los objetivos establecidos para el siguiente periodo."
                            Dim textoPeguana2 As String = "El presente documento servirá como referencia del seguimiento y comunicación de resultados, así como de los acuerdos establecidos entre el colaborador y su líder inmediato:"

                            ' The five block shares (0.15, 0.10, 0.15, 0.15 and 0.45) add up to 1,
                            ' so the blocks fill the text area exactly. With 136 points, that is
                            ' 20.4, 13.6, 20.4, 20.4 and 61.2.
                            Dim alturaBloque1 As Double = areaTextoHeight * 0.15

                            Dim alturaBloque2 As Double = areaTextoHeight * 0.1

                            Dim alturaBloque3 As Double = areaTextoHeight * 0.15

                            Dim alturaBloque4 As Double = areaTextoHeight * 0.15

                            Dim alturaBloque5 As Double = areaTextoHeight * 0.45
                            'Bloque de texto 01
                            Dim bloque1 As New XRect(margenIzquierdo, textYPosition, maxWidth, alturaBloque1 - 2)

                            formateadorTexto.DrawString(textoPersonalizado, xFontTexto, xBrushTexto, bloque1, XStringFormats.TopLeft)

                            'Bloque de texto extra 01
                            'Iniciamos posicion de texto inferior
                            Dim posY0 As Double = textYPosition + alturaBloque1
                            Dim bloque2 As New XRect(margenIzquierdo, posY0, maxWidth, alturaBloque2 - 2)
                            formateadorTexto.DrawString(textoPorcentaje, xFontNegrit, xBrushTexto, bloque2, XStringFormats.TopLeft)

                            Dim posY1 As Double = posY0 + alturaBloque2
                            'Bloque de texto extra 01
                            Dim bloque3 As New XRect(margenIzquierdo, posY1, maxWidth, alturaBloque3 - 2)
                            formateadorTexto.DrawString(textoPeguana1, xFontTexto, xBrushTexto, bloque3, XStringFormats.TopLeft)

                            'Bloque de texto extra 02
                            Dim posY2 As Double = posY1 + alturaBloque3
                            Dim bloque4 As New XRect(margenIzquierdo, posY2, maxWidth, alturaBloque4 - 2)
                            formateadorTexto.DrawString(textoPeguana2, xFontTexto, xBrushTexto, bloque4, XStringFormats.TopLeft)

                            ' --- Añadir la caja de texto (recuadro) para observaciones ---
                            Dim posY3 As Double = posY2 + alturaBloque4
                            Dim bloque5 As New XRect(margenIzquierdo, posY3, maxWidth, alturaBloque5)
                            ' Only the outline and its heading are drawn, leaving the box empty to
                            ' be filled in by hand.
                            gfx.DrawRectangle(XPens.Gray, bloque5)
                            Dim brushGris As XBrush = XBrushes.Gray
                            Dim fontSize2 As Double = 9
                            Dim xFoniHead As New XFont("Arial", fontSize2, XFontStyleEx.Italic)
                            gfx.DrawString("Observaciones y Acuerdos:", xFoniHead, brushGris, bloque5.X + 5, bloque5.Y + 5, XStringFormats.TopLeft)
                        Catch ex As Exception
                            ' Manejo de error si el texto no se puede dibujar
                        End Try

                        ' --- FIN DE LA CAJA DE TEXTO ---


                        ' --- INICIO DE LA MARCA DE AGUA ("CONFIDENCIAL") ---
                        Try

                            Dim marcaAguaTexto As String = "CONFIDENCIAL"

                            ' Fuente y Color para la marca de agua
                            Dim xFontMarcaAgua As New XFont("Arial", 80, XFontStyleEx.Bold) ' Fuente más grande y negrita
                            ' An alpha of 40 out of 255 keeps the watermark faint. It is drawn
                            ' after the capture and the text, so it lies over them.
                            Dim colorMarcaAgua As XColor = XColor.FromArgb(40, XColors.Gray) ' Color gris muy transparente
                            Dim xBrushMarcaAgua As New XSolidBrush(colorMarcaAgua)

                            ' Calcular el tamaño del texto para centrarlo y rotarlo
                            Dim textSize As XSize = gfx.MeasureString(marcaAguaTexto, xFontMarcaAgua)

                            ' Guardar el estado actual del gráfico antes de rotar
                            Dim gfxState As XGraphicsState = gfx.Save()

                            ' Trasladar el origen al centro de la página
                            gfx.TranslateTransform(page.Width / 2, page.Height / 2)

                            ' Rotar el sistema de coordenadas (ej: -45 grados)
                            gfx.RotateTransform(-45)

                            ' Dibujar el texto centrado en el origen trasladado y rotado
                            ' Necesitamos restar la mitad del tamaño del texto para centrarlo
                            gfx.DrawString(marcaAguaTexto, xFontMarcaAgua, xBrushMarcaAgua,
                                   New XPoint(-textSize.Width / 2, -textSize.Height / 2), XStringFormats.Default)

                            ' Restaurar el estado gráfico (deshacer traslación y rotación)
                            gfx.Restore(gfxState)
                        Catch ex As Exception

                        End Try


                        ' --- FIN DE LA MARCA DE AGUA ---

                        ' --- INICIO DE LOS ESPACIOS PARA FIRMAS ---

                        Try


                            Dim firmaFont As New XFont("Arial", 9, XFontStyleEx.Regular)
                            Dim firmaBrush As XBrush = XBrushes.Black
                            Dim firmaPen As XPen = XPens.Black ' Lápiz para dibujar la línea
                            ' Márgenes y dimensiones para las firmas
                            ' Definimos el ancho disponible para los 3 espacios considerando los márgenes y un espacio entre ellos
                            Dim separacionFirmas As Double = 25 ' Espacio entre cada campo de firma
                            ' Calcular el ancho disponible para cada firma
                            Dim anchoDisponibleFirma As Double = (maxWidth - (separacionFirmas * 2)) / 3
                            ' Posición Y fija para TODAS las líneas de firma (definimos cerca del borde inferior)
                            Dim yFirmaLinea As Double = page.Height - (margenSuperior)
                            ' Posición Y para los textos informativos (ligeramente debajo de la línea)
                            Dim yFirmaTexto As Double = yFirmaLinea + 4
                            ' 1. Definir la posición del primer campo de firma
                            Dim xFirma1Start As Double = margenIzquierdo
                            Dim xFirma1End As Double = xFirma1Start + anchoDisponibleFirma
                            ' Dibujar línea y texto para el primer campo de firma
                            Dim text1 As String = "Nombre y firma del Asesor comercial"
                            Dim textSize1 As XSize = gfx.MeasureString(text1, firmaFont)
                            ' Centrar el texto debajo de la primera línea
                            Dim textX1 As Double = xFirma1Start + ((anchoDisponibleFirma - textSize1.Width) / 2)
                            ' Dibujar la primera línea y texto
                            gfx.DrawLine(firmaPen, xFirma1Start, yFirmaLinea, xFirma1End, yFirmaLinea)
                            gfx.DrawString(text1, firmaFont, firmaBrush, New XPoint(textX1, yFirmaTexto), XStringFormats.TopLeft)
                            ' 2. Definir la posición del segundo campo de firma
                            ' Inicia después del primer campo y el espacio separador
                            Dim xFirma2Start As Double = xFirma1End + separacionFirmas
                            Dim xFirma2End As Double = xFirma2Start + anchoDisponibleFirma
                            ' Dibujar línea y texto para el segundo campo de firma
                            Dim text2 As String = "Nombre y firma de Jefe directo"
                            Dim textSize2 As XSize = gfx.MeasureString(text2, firmaFont)
                            ' Centrar el texto debajo de la segunda línea
                            Dim textX2 As Double = xFirma2Start + ((anchoDisponibleFirma - textSize2.Width) / 2)
                            ' Dibujar la segunda línea y texto
                            gfx.DrawLine(firmaPen, xFirma2Start, yFirmaLinea, xFirma2End, yFirmaLinea)
                            gfx.DrawString(text2, firmaFont, firmaBrush, New XPoint(textX2, yFirmaTexto), XStringFormats.TopLeft)
                            ' 3. Definir la posición del tercer campo de firma
                            ' Inicia después del segundo campo y el espacio separador
                            Dim xFirma3Start As Double = xFirma2End + separacionFirmas
                            Dim xFirma3End As Double = xFirma3Start + anchoDisponibleFirma
                            ' Dibujar línea y texto para el tercer campo de firma
                            Dim text3 As String = "Nombre y firma de RRHH"
                            Dim textSize3 As XSize = gfx.MeasureString(text3, firmaFont)
                            ' Centrar el texto debajo de la tercera línea
                            Dim textX3 As Double = xFirma3Start + ((anchoDisponibleFirma - textSize3.Width) / 2)
                            ' Dibujar la tercera línea y texto
                            gfx.DrawLine(firmaPen, xFirma3Start, yFirmaLinea, xFirma3End, yFirmaLinea)
                            gfx.DrawString(text3, firmaFont, firmaBrush, New XPoint(textX3, yFirmaTexto), XStringFormats.TopLeft)

                        Catch ex As Exception

                        End Try

                        ' --- FIN DE LOS ESPACIOS PARA FIRMAS ---

                    End Using

                End Using

                ' Guardamos el archivo PDF
                Dim nombreArchivo As String = ""
                Using sfd As New SaveFileDialog()
                    sfd.Title = "Guardar captura como PDF"
                    sfd.Filter = "Archivos PDF (*.pdf)|*.pdf"
                    sfd.DefaultExt = "pdf"
                    sfd.AddExtension = True
                    ' The document is written only when the dialog returns OK. It is then opened
                    ' with the file's default application. On cancel, the generated page is
                    ' discarded.
                    If sfd.ShowDialog() = DialogResult.OK Then
                        nombreArchivo = sfd.FileName
                        document.Save(nombreArchivo)
                        Process.Start(nombreArchivo)
                    End If
                End Using

            End Using
            ' Disposed only after the PDF is finished, because XImage read its data from ms.
            bmp.Dispose()
            ms.Close()


        Catch ex As Exception
            MessageBox.Show("Error al generar el PDF: " & ex.Message)
        End Try
    End Sub

    Private Sub brtn_Cerrar_Click(sender As Object, e As EventArgs) Handles brtn_Cerrar.Click
        Me.Close()
    End Sub

    Private Sub btnExpand_Click(sender As Object, e As EventArgs) Handles btnExpand.Click
        ' Toggles between maximized and normal. The size change raises Resize, which rescales
        ' every control from its original snapshot.
        Me.WindowState = If(Me.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
    End Sub

    ''' <summary>
    ''' Holds the load-time bounds and font size of one control. Resize scales each control from
    ''' this snapshot.
    ''' </summary>
    Private Class ControlProperties
        Public OriginalBounds As Rectangle
        Public OriginalFontSize As Single
    End Class
End Class

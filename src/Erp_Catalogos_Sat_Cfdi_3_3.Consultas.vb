Imports System.IO                               ' Para trabajar con ficheros
Imports System.Data.OleDb
Imports ThoughtWorks.QRCode
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits Form

    ''' <summary>
    ''' Styles every catalog grid in turn by looking up columns by name, so each name here must
    ''' match a column defined on that grid. If a name is not found, Columns returns Nothing and the
    ''' next member access raises an error.
    ''' </summary>
    Private Sub FormateaGrid()

        ' On any error, control jumps to the handler at the end, so styling stops at the failing
        ' line and grids further down keep their default look.
        On Error GoTo Err_Renamed

        ' Prepara las columnas
        Gridc_Aduana.Columns("Colc_Aduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Code and validity-date columns are centered, while description-style columns keep their
        ' default alignment because they are not listed.
        Gridc_Aduana.Columns("ColFechaInicioDeVigenciac_Aduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Aduana.Columns("ColFechaFinDeVigenciac_Aduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' ----------------------------------------------------------------------------------------------------------------------------
        Gridc_Aduana.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        ' Selected rows show black text on khaki, and every grid below repeats these two lines so
        ' selection looks the same on all tabs.
        Gridc_Aduana.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_Aduana.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_ClaveUnidad.Columns("Colc_ClaveUnidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_ClaveUnidad.Columns("ColFechaInicioDeVigenciac_ClaveUnidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_ClaveUnidad.Columns("ColFechaFinDeVigenciac_ClaveUnidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' This column only shows a flag, so it is centered like the code columns.
        Gridc_ClaveUnidad.Columns("ColBasicoClaveUnidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_ClaveUnidad.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_ClaveUnidad.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_ClaveUnidad.DefaultCellStyle.SelectionForeColor = Color.Black

        ' -------------------------------
        Gridc_CodigoPostal.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        ' The postal-code grid gets only font and selection colors, with no per-column alignment.
        Gridc_CodigoPostal.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_CodigoPostal.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_FormaPago.Columns("Colc_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Flag and pattern columns of the payment-form grid are centered along with the code so
        ' short values line up under their headers.
        Gridc_FormaPago.Columns("ColBancarizadoc_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColNumeroDeOperacionc_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColCuentaOrdenantec_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColPatronParaCuentaOrdenantec_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColRfcDelEmisorCuentaDeBeneficiario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColCuentaDeBeneficiatrio_c_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColPatronParaCuentaBeneficiariac_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColTipoCadenaPagoc_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColNombreDelBancoEmisorDeLaCuentac_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColFechaInicioDeVigenciac_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_FormaPago.Columns("ColFechaFinDeVigenciac_FormaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_FormaPago.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_FormaPago.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_FormaPago.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_Impuesto.Columns("Colc_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColRetencionc_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColTrasladoc_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColLocalOFederalc_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColEntidadEnLaQueAplicac_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColFechaInicioDeVigenciac_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Impuesto.Columns("ColFechaFinDeVigenciac_Impuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_Impuesto.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_Impuesto.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_Impuesto.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_MetodoPago.Columns("Colc_MetodoPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_MetodoPago.Columns("ColFechaInicioDeVigenciac_MetodoPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_MetodoPago.Columns("ColFechaFinDeVigenciac_MetodoPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_MetodoPago.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_MetodoPago.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_MetodoPago.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_Moneda.Columns("Colc_Moneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Moneda.Columns("ColDecimalesc_Moneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Moneda.Columns("ColPorcentajeVariacionc_Moneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The basic-flag column is centered here as it is in the unit-key grid.
        Gridc_Moneda.Columns("ColBasicoMoneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Moneda.Columns("ColFechaInicioDeVigenciac_Moneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Moneda.Columns("ColFechaFinDeVigenciac_Moneda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_Moneda.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_Moneda.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_Moneda.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_NumPedimentoAduana.Columns("Colc_Aduanac_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColCantidadc_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColPatentec_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColEjercicioc_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColCantidadc_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColFechaInicioDeVigenciac_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_NumPedimentoAduana.Columns("ColFechaFinDeVigenciac_NumPedimentoAduana").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_NumPedimentoAduana.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_NumPedimentoAduana.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_NumPedimentoAduana.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_Pais.Columns("Colc_Pais").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Pais.Columns("ColFormatoDeCodigoPostalc_Pais").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_Pais.Columns("ColFormatoDeRegistroDeIdentidadTributariac_Pais").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_Pais.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_Pais.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_Pais.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_RegimenFiscal.Columns("Colc_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_RegimenFiscal.Columns("ColFisicac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_RegimenFiscal.Columns("ColMoralc_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_RegimenFiscal.Columns("ColFechaInicioDeVigenciac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_RegimenFiscal.Columns("ColFechaFinDeVigenciac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_RegimenFiscal.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_RegimenFiscal.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_RegimenFiscal.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_TipoDeComprobante.Columns("Colc_TipoDeComprobante").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TipoDeComprobante.Columns("ColFechaInicioDeVigenciac_TipoDeComprobante").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TipoDeComprobante.Columns("ColFechaFinDeVigenciac_TipoDeComprobante").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_TipoDeComprobante.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_TipoDeComprobante.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_TipoDeComprobante.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_TasaOCuota.Columns("ColValorMInimoc_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Gridc_TasaOCuota.Columns("ColValorMaximoc_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Gridc_TasaOCuota.Columns("colImpuestoTasaoCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TasaOCuota.Columns("ColTrasladoc_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TasaOCuota.Columns("ColRetencionc_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TasaOCuota.Columns("ColFechaInicioDeVigenciac_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TasaOCuota.Columns("ColFechaFinDeVigenciac_TasaOCuota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_TasaOCuota.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_TasaOCuota.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_TasaOCuota.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_TipoRelacion.Columns("Colc_TipoRelacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TipoRelacion.Columns("ColFechaInicioDeVigenciac_TipoRelacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_TipoRelacion.Columns("ColFechaFinDeVigenciac_TipoRelacion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_TipoRelacion.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_TipoRelacion.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_TipoRelacion.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_TipoFactor.Columns("colc_TipoFactor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_TipoFactor.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_TipoFactor.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_TipoFactor.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_PatenteAduanal.Columns("colc_PatenteAduanal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_PatenteAduanal.Columns("ColFechaInicioDeVigenciac_PatenteAduanal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_PatenteAduanal.Columns("ColFechaFinDeVigenciac_PatenteAduanal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_PatenteAduanal.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_PatenteAduanal.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_PatenteAduanal.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Prepara las columnas
        Gridc_UsoCfdi.Columns("Colc_UsoCfdi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_UsoCfdi.Columns("ColFisicac_UsoCfdi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_UsoCfdi.Columns("ColMoralc_UsoCfdi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_UsoCfdi.Columns("ColFechaInicioDeVigenciac_UsoCfdi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Gridc_UsoCfdi.Columns("ColFechaFinDeVigenciac_UsoCfdi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Gridc_UsoCfdi.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Gridc_UsoCfdi.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Gridc_UsoCfdi.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Leaves before the label so a successful run never reaches the error message.
        Exit Sub

Err_Renamed:
        ' Shows the error text in a critical message box whose title names this routine, then the
        ' Sub ends.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")

    End Sub

    ''' <summary>
    ''' Resizes the tab control to fill the client area minus the bottom panel. For example, a
    ''' client height of 600 and a panel height of 50 give a tab height of 550. Any error raised
    ''' while setting the height is ignored, so resizing never shows a message.
    ''' </summary>
    Private Sub Erp_Catalogos_Sat_Cfdi_3_3_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SsTab.Height = Me.ClientSize.Height - Panel_Inferior.Height
    End Sub

    Private Sub MenuExportarTablaAExcel_Click(sender As Object, e As EventArgs) Handles MenuExportarTablaAExcel.Click
        ' Passes the menu's own sender and event args on to the export button handler, so both
        ' entry points run the same export code.
        BtnExportarAExcel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reloads only the catalog on the selected tab. Each case number is tied to a tab position, so
    ''' reordering the tabs means reordering these cases to match.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        ' SelectedIndex is zero-based, so adding 1 makes the first tab Case 1. With no tab
        ' selected the index is -1, the value becomes 0, no case matches, and nothing is loaded.
        Select Case SsTab.SelectedIndex + 1

            Case 1
                RellenaGridc_Aduana()
                Exit Sub

            Case 2
                RellenaGridc_ClaveUnidad()
                Exit Sub

            Case 3

                If Trim(txtFiltrosCatalogos.Text) = "" Then
                    If MsgBox("!!! Atencion !!! el catalogo de codigos postales que deseas" & Chr(13) &
                              "consultar, tiene una cantidad de 95777 registros, por lo cual" & Chr(13) &
                              "te recomendamos que especifiques un filtro o bien elijas una" & Chr(13) &
                              "cantidad maxima de resultados a mostrar, ya que por la cantidad" & Chr(13) &
                              "de registros a consultar, el tiempo de espera se puede eleVar" & Chr(13) &
                              "de forma considerable, ¿ deseas continuar con esta consulta ? ",
                              MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Confirma la consulta de todos los codigos postales") = MsgBoxResult.Yes Then
                        ' The load runs only on Yes; answering No leaves the grid as it was.
                        RellenaGridc_CodigoPostal()
                    End If
                Else
                    ' With a filter present the query is narrower, so the load runs without
                    ' asking.
                    RellenaGridc_CodigoPostal()
                End If

                Exit Sub

            Case 4
                RellenaGridc_FormaPago()
                Exit Sub

            Case 5
                RellenaGridc_Impuesto()
                Exit Sub

            Case 6
                RellenaGridc_MetodoPago()
                Exit Sub

            Case 7
                RellenaGridc_Moneda()
                Exit Sub

            Case 8
                RellenaGridc_NumPedimentoAduana()
                Exit Sub

            Case 9
                RellenaGridc_Pais()
                Exit Sub

            Case 10
                RellenaGridc_PatenteAduanal()
                Exit Sub

            Case 11
                RellenaGridc_RegimenFiscal()
                Exit Sub

            Case 12
                RellenaGridc_TasaOCuota()
                Exit Sub

            Case 13
                RellenaGridc_TipoDeComprobante()
                Exit Sub

            Case 14
                RellenaGridc_TipoFactor()
                Exit Sub

            Case 15
                RellenaGridc_TipoRelacion()
                Exit Sub

            Case 16
                RellenaGridc_UsoCfdi()
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Builds the customs-office query. With filter text "24" the statement gains Where c_aduana
    ''' Like ('%24%') Or descripcion Like ('%24%'), so a match anywhere in either column returns the
    ''' row.
    ''' </summary>
    Private Function EstableceSqlc_Aduana() As String

        Dim Sql As String = ""

        Sql = Sql & " Select        "
        Sql = Sql & " c_aduana,     "
        Sql = Sql & " descripcion,  "
        Sql = Sql & " fecha_inicio_de_vigencia,  "
        Sql = Sql & " fecha_fin_de_vigencia      "
        Sql = Sql & " From c_aduana "

        ' Trim is applied before each comparison, so a box holding only spaces counts as empty and
        ' adds no Where clause.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Replace doubles each single quote, so text like O'BRIEN becomes O''BRIEN and the
            ' quote stays inside the SQL string literal.
            Sql = Sql & " Where c_aduana Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If

        ' Rows always come back ordered by code, whether or not a filter was added.
        Sql = Sql & " Order By c_aduana          "

        Return Sql

    End Function

    ''' <summary>
    ''' Builds the unit-key query, searching code, name and symbol, and can keep only rows marked as
    ''' basic.
    ''' </summary>
    Private Function EstableceSqlc_ClaveUnidad() As String

        Dim Sql As String = ""

        Sql = Sql & " Select         "
        Sql = Sql & " c_claveunidad,"
        Sql = Sql & " nombre,       "
        Sql = Sql & " descripcion,  "
        Sql = Sql & " nota,         "
        Sql = Sql & " fecha_inicio_de_vigencia, "
        Sql = Sql & " fecha_fin_de_vigencia,    "
        Sql = Sql & " simbolo       "
        Sql = Sql & " From c_claveunidad        "
        ' A fixed first condition gives the statement a Where, so both optional filters below can
        ' begin with And whether or not the other one was added.
        Sql = Sql & " Where c_claveunidad <> '' "

        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The three Like tests are grouped in parentheses because And binds tighter than Or.
            ' Without them, the basic-only And would attach only to the symbol test, and rows
            ' matching on code or name would skip it.
            Sql = Sql & " And ( c_claveunidad Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%') "
            Sql = Sql & " Or nombre Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')           "
            Sql = Sql & " Or simbolo Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%'))         "
        End If

        If ChkMostrarSoloBasicas.Checked = True Then
            ' Adds a basic-only condition when the check box is ticked, and it works with or
            ' without a text filter.
            Sql = Sql & " And basico = 'SI'     "
        End If

        Sql = Sql & " Order By c_claveunidad    "

        Return Sql

    End Function

    ''' <summary>
    ''' Builds the postal-code query. Top limits the result to at most 100000 rows even when no
    ''' filter is given.
    ''' </summary>
    Private Function EstableceSqlc_CodigoPostal() As String

        Dim Sql As String = ""

        Sql = Sql & " Select        "
        Sql = Sql & " Top 100000    "
        Sql = Sql & " c_codigopostal,   "
        Sql = Sql & " c_estado,     "
        Sql = Sql & " c_municipio,  "
        Sql = Sql & " c_localidad   "
        Sql = Sql & " From c_codigopostal "

        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Only the postal code and state columns are searched; a filter never matches the
            ' municipality or locality columns.
            Sql = Sql & " Where c_codigopostal Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sql = Sql & " Or c_estado Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%') "
        End If

        ' The Order By is applied before Top takes its rows, so the limit keeps the lowest postal
        ' codes.
        Sql = Sql & " Order By c_codigopostal   "

        Return Sql

    End Function

    ''' <summary>
    ''' Builds the payment-form query, returning every account-validation column plus the basic flag
    ''' and validity dates.
    ''' </summary>
    Private Function EstableceSqlc_FormaPago() As String
        Dim Sql As String = ""

        Sql = Sql & " Select        "
        Sql = Sql & " c_formapago,  "
        Sql = Sql & " descripcion,  "
        Sql = Sql & " bancarizado,  "
        Sql = Sql & " numerodeoperacion,         "
        Sql = Sql & " rfcdelemisordelacuentaordenante,      "
        Sql = Sql & " cuentaordenante,           "
        Sql = Sql & " patronparacuentaordenante, "
        Sql = Sql & " rfcdelemisorcuentadebeneficiario,     "
        Sql = Sql & " cuentadebeneficiario,      "
        Sql = Sql & " patronparacuentabeneficiaria,         "
        Sql = Sql & " tipocadenapago,            "
        Sql = Sql & " nombredelbancoemisordelacuentaordenante,       "
        Sql = Sql & " basico,                    "
        Sql = Sql & " fecha_inicio_de_vigencia,  "
        Sql = Sql & " fecha_fin_de_vigencia      "
        Sql = Sql & " From c_formapago           "
        ' As in the unit-key query, a fixed condition lets the text filter and the basic-only
        ' filter each start with And.
        Sql = Sql & " Where c_formapago <> ''    "

        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Code and description tests sit inside parentheses so that an added basic-only
            ' condition applies to both of them.
            Sql = Sql & " And (c_formaPago Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')    "
            Sql = Sql & " Or   descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%'))   "
        End If

        If ChkMostrarSoloBasicas.Checked = True Then
            ' Same basic-only rule as the unit-key query. Only these two builders read the check
            ' box.
            Sql = Sql & " And basico =  'SI'    "
        End If

        Sql = Sql & " Order By c_formapago      "

        Return Sql

    End Function

    ''' <summary>
    ''' Builds the tax query. It has no basic-only option, so a bare Where is enough when filter
    ''' text is present, and no Where is added otherwise.
    ''' </summary>
    Private Function EstableceSqlc_Impuesto() As String

        Dim Sql As String = ""

        Sql = Sql & " Select        "
        Sql = Sql & " c_impuesto,   "
        Sql = Sql & " descripcion,  "
        Sql = Sql & " retencion,    "
        Sql = Sql & " traslado,     "
        Sql = Sql & " localofederal,"
        Sql = Sql & " entidadenlaqueaplica,      "
        Sql = Sql & " fecha_inicio_de_vigencia,  "
        Sql = Sql & " fecha_fin_de_vigencia      "
        Sql = Sql & " From c_impuesto            "

        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Without parentheses, code or description may match. No further conditions follow, so
            ' the Or cannot mix with an And here.
            Sql = Sql & " Where c_impuesto Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If

        ' Orders by tax code so the grid lists taxes in code order.
        Sql = Sql & " Order By c_impuesto   "

        Return Sql

    End Function


End Class

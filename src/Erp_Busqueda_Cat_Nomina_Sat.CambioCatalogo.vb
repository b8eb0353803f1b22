' Keeps the catalog selector combo box and the tab strip pointing at the same SAT payroll catalog,
' and routes the export menu item to the export button's handler. Choosing a catalog in the combo
' moves the tab control to that catalog's page and resets the row limit and the filter text.
' Switching tabs writes the catalog's lowercase name back into the combo and shows the "basic
' only" checkbox just for some catalogs. Each handler sets a property that the other one listens
' to, so either may run again as a result of the other.
Imports OfficeOpenXml

Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

    Private Sub CboTipoCatalogoConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoCatalogoConsulta.SelectedIndexChanged

        ' The text is trimmed and upper-cased, so the ordinal and the catalog name both match in
        ' any case. For example, " c_Estado" becomes "C_ESTADO", as does "3", and both go to tab
        ' index 2. Text matching no case leaves the tab, the limit and the filter unchanged.
        Select Case Trim(UCase(cboTipoCatalogoConsulta.Text))
            Case "1", "C_BANCO" : SsTab.SelectedIndex = 0 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "2", "C_CODIGOPOSTAL" : SsTab.SelectedIndex = 1 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "3", "C_ESTADO" : SsTab.SelectedIndex = 2 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "4", "C_PERIODICIDADPAGO" : SsTab.SelectedIndex = 3 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "5", "C_TIPOPERCEPCION" : SsTab.SelectedIndex = 4 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "6", "C_TIPODEDUCCION" : SsTab.SelectedIndex = 5 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "7", "C_TIPONOMINA" : SsTab.SelectedIndex = 6 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "8", "C_ORIGENRECURSO" : SsTab.SelectedIndex = 7 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "9", "C_TIPOREGIMEN" : SsTab.SelectedIndex = 8 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "10", "C_TIPOHORAS" : SsTab.SelectedIndex = 9 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "11", "C_REGIMENFISCAL" : SsTab.SelectedIndex = 10 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "12", "C_TIPOJORNADA" : SsTab.SelectedIndex = 11 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "13", "C_TIPOOTROPAGO" : SsTab.SelectedIndex = 12 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "14", "C_RIESGOPUESTO" : SsTab.SelectedIndex = 13 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "15", "C_TIPOINCAPACIDAD" : SsTab.SelectedIndex = 14 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
            Case "16", "C_TIPOCONTRATO" : SsTab.SelectedIndex = 15 : CboLimiteValoresConsulta.Text = "TODOS" : txtFiltrosCatalogos.Text = ""
        End Select
    End Sub

    Private Sub SsTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SsTab.SelectedIndexChanged
        ' One is added so the cases use the same 1-based numbering as the combo's ordinals. For
        ' example, SelectedIndex 3 gives case 4, which writes "c_periodicidadpago" and shows the
        ' checkbox.
        Select Case SsTab.SelectedIndex + 1
            ' The checkbox is shown only for cases 2, 4, 7 and 9 and hidden for all the others.
            ' The lowercase names written here still match the combo handler's cases after it
            ' upper-cases them.
            Case 1 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_banco"
            Case 2 : chkMostrarSoloBasicas.Visible = True : cboTipoCatalogoConsulta.Text = "c_codigopostal"
            Case 3 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_estado"
            Case 4 : chkMostrarSoloBasicas.Visible = True : cboTipoCatalogoConsulta.Text = "c_periodicidadpago"
            Case 5 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipopercepcion"
            Case 6 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipodeduccion"
            Case 7 : chkMostrarSoloBasicas.Visible = True : cboTipoCatalogoConsulta.Text = "c_tiponomina"
            Case 8 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_origenrecurso"
            Case 9 : chkMostrarSoloBasicas.Visible = True : cboTipoCatalogoConsulta.Text = "c_tiporegimen"
            Case 10 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipohoras"
            Case 11 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_regimenfiscal"
            Case 12 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipojornada"
            Case 13 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipootropago"
            Case 14 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_riesgopuesto"
            Case 15 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipoincapacidad"
            Case 16 : chkMostrarSoloBasicas.Visible = False : cboTipoCatalogoConsulta.Text = "c_tipocontrato"
        End Select
    End Sub

    Private Sub MenuExportarTablaAExcel_Click(sender As Object, e As EventArgs) Handles MenuExportarTablaAExcel.Click
        ' Passes on the menu's own sender and event arguments, so the export runs exactly as if
        ' the button had been clicked.
        BtnExportarAExcel_Click(sender, e)
    End Sub

End Class

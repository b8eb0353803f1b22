' Loads SAT catalog tables into the form's grids, exports the grid on the current tab to Excel,
' and keeps the catalog tab control and the catalog combo box pointing at the same catalog. Each
' fill routine gets its SQL text from an EstableceSql method and runs it on the shared connection
' Glb_cnnServer. It then reads the rows into the grid, blanking placeholder end dates, and tracks
' progress in Barra and the shared counter glb_contador, which ends up in the window caption. Tab
' positions 1 to 16 map to the same catalogs in the export, combo and tab handlers.
Imports System.Data.SqlClient

Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Gridc_TasaOCuota from the c_tasaocuota query. It needs Glb_cnnServer to be open
    ''' already; if it is closed, ExecuteReader raises an error, which goes to the handler below.
    ''' </summary>
    Private Sub RellenaGridc_TasaOCuota()
        ' Any runtime error jumps to the label at the end. That code closes whatever was opened,
        ' restores the cursor, fills the bar and shows the error text.
        On Error GoTo Error_Al_Consultar_Datos

        ' glb_contador is shared form state that counts loaded rows; it must start at zero because
        ' the caption reports its final value.
        glb_contador = 0
        Dim Consulta_sql As String = ""
        Dim Reg As SqlDataReader = Nothing
        Dim cmd As SqlCommand = Nothing

        Me.Cursor = Cursors.WaitCursor

        Consulta_sql = EstableceSqlc_TasaOCuota()

        ' The grid is cleared before the query runs, so reloading does not duplicate rows, and a
        ' failed query leaves the grid empty rather than stale.
        Gridc_TasaOCuota.Rows.Clear()

        cmd = New SqlCommand(Consulta_sql, Glb_cnnServer)
        Reg = cmd.ExecuteReader

        If Reg.HasRows = True Then
            Do While Reg.Read
                ' An end date that is empty or equals either 1900 placeholder text shown here is
                ' displayed as blank; any other value is formatted as day/month/year. Because VB
                ' Or does not short-circuit, all three comparisons are always evaluated.
                If Trim(Reg("fecha_fin_de_vigencia")) = "" _
                    Or Trim(Reg("fecha_fin_de_vigencia")) = "01/01/1900" _
                    Or Trim(Reg("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reg("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' The values are positional, so this order must match the grid's column order:
                ' range or fixed, minimum, maximum, tax, factor, transfer, withholding, start
                ' date, end date.
                Gridc_TasaOCuota.Rows.Add(Trim(Reg("rangoofijo")),
                                          Trim(Reg("valorminimo")),
                                          Trim(Reg("valormaximo")),
                                          Trim(Reg("impuesto")),
                                          Trim(Reg("factor")),
                                          Trim(Reg("traslado")),
                                          Trim(Reg("retencion")),
                                          Format(Reg("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                          Trim(FechaFinVigencia)
                                         )
                ' Maximum is set one above the counter before Value is assigned, so Value never
                ' exceeds Maximum, which would throw. For example, after three rows Maximum is 4
                ' and Value is 3.
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If

        Reg.Close()
        cmd.Dispose()

        ' This fills the bar once reading ends. With no rows, Maximum keeps whatever it had from
        ' the previous load, and the bar still shows full.
        Barra.Value = Barra.Maximum

        Me.Cursor = Cursors.Default
        ' The caption ends with the row count, so loading 12 rows shows "(12)".
        Me.Text = "Consultar catalogo de tipos de Tasa O Cuota ( c_tasaocuota ) (" & glb_contador & ")"


        ' Exit Sub keeps the normal path from falling through into the error label.
        Exit Sub
Error_Al_Consultar_Datos:
        ' The reader and command can still be Nothing if the error came before they were created,
        ' which is why each is tested before it is released.
        If Not Reg Is Nothing Then Reg.Close()
        If Not cmd Is Nothing Then cmd.Dispose()
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGridc_tasaocuota )")

    End Sub

    ''' <summary>
    ''' Fills Gridc_RegimenFiscal with the same read, blank-date and progress pattern as the
    ''' c_tasaocuota loader, and uses the same shared counter and bar.
    ''' </summary>
    Private Sub RellenaGridc_RegimenFiscal()
        On Error GoTo Error_Al_Consultar_Datos

        glb_contador = 0
        Dim Consulta_sql As String = ""
        Dim Reg As SqlDataReader = Nothing
        Dim cmd As SqlCommand = Nothing

        Me.Cursor = Cursors.WaitCursor

        Consulta_sql = EstableceSqlc_RegimenFiscal()

        Gridc_RegimenFiscal.Rows.Clear()

        cmd = New SqlCommand(Consulta_sql, Glb_cnnServer)
        Reg = cmd.ExecuteReader

        If Reg.HasRows = True Then
            Do While Reg.Read
                If Trim(Reg("fecha_fin_de_vigencia")) = "" _
                    Or Trim(Reg("fecha_fin_de_vigencia")) = "01/01/1900" _
                    Or Trim(Reg("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reg("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' The columns are, in order: regime code, description, the fisica and moral flags,
                ' start date and end date; they must match the grid's column order.
                Gridc_RegimenFiscal.Rows.Add(Trim(Reg("c_regimenfiscal")),
                                             Trim(Reg("descripcion")),
                                             Trim(Reg("fisica")),
                                             Trim(Reg("moral")),
                                             Format(Reg("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                             Trim(FechaFinVigencia)
                                            )
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If

        Reg.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum

        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de relacion de Cfdi ( c_regimenfiscal ) (" & glb_contador & ")"


        Exit Sub
' This handler does the same cleanup as the c_tasaocuota loader, so a failure still releases the
' reader and command and resets the cursor and bar.
Error_Al_Consultar_Datos:
        If Not Reg Is Nothing Then Reg.Close()
        If Not cmd Is Nothing Then cmd.Dispose()
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGridc_regimenfiscal )")
    End Sub


    ''' <summary>
    ''' Closing the form ends this catalog screen.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a Yes answer, the grid for the active tab is passed to Exporta_a_Excel. The case
    ''' numbers must follow the same tab order as the combo and tab handlers below.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        'Exportar el grid actual que esta visualizando a excel
        If MsgBox("Deseas que el sistema exporte la informacion que se muestra" & vbCr &
               "en pantalla al programa de Microsoft Office Excel ?.",
               vbQuestion + vbYesNo + vbDefaultButton1,
               "Exportar la tabla que se muestra en pantalla a microsoft Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor

            ' SelectedIndex is zero-based, so adding 1 gives 1 to 16. An index of -1, when no tab
            ' is selected, becomes 0, matches no case, and nothing is exported.
            Select Case SsTab.SelectedIndex + 1
                Case 1
                    Exporta_a_Excel(Gridc_Aduana)
                Case 2
                    Exporta_a_Excel(Gridc_ClaveUnidad)
                Case 3
                    Exporta_a_Excel(Gridc_CodigoPostal)
                Case 4
                    Exporta_a_Excel(Gridc_FormaPago)
                Case 5
                    Exporta_a_Excel(Gridc_Impuesto)
                Case 6
                    Exporta_a_Excel(Gridc_MetodoPago)
                Case 7
                    Exporta_a_Excel(Gridc_Moneda)
                Case 8
                    Exporta_a_Excel(Gridc_NumPedimentoAduana)
                Case 9
                    Exporta_a_Excel(Gridc_Pais)
                Case 10
                    Exporta_a_Excel(Gridc_PatenteAduanal)
                Case 11
                    Exporta_a_Excel(Gridc_RegimenFiscal)
                Case 12
                    Exporta_a_Excel(Gridc_TasaOCuota)
                Case 13
                    Exporta_a_Excel(Gridc_TipoDeComprobante)
                Case 14
                    Exporta_a_Excel(Gridc_TipoFactor)
                Case 15
                    Exporta_a_Excel(Gridc_TipoRelacion)
                Case 16
                    Exporta_a_Excel(Gridc_UsoCfdi)
            End Select

            ' The cursor is restored here after the export call returns.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles _
    Gridc_MetodoPago.CellContentDoubleClick
        Dim Reng_Sel As Integer = 0, Total_rows As Integer = 0

        Total_rows = Gridc_MetodoPago.Rows.Count
    End Sub

    ''' <summary>
    ''' Trims and uppercases the combo text, then accepts either the catalog name or its 1-based
    ''' number. For example, "c_moneda" and "7" both select tab index 6. The filter box is cleared
    ''' on every match, and unmatched text changes nothing.
    ''' </summary>
    Private Sub CboTipoCatalogoConsulta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoCatalogoConsulta.SelectedIndexChanged
        Dim SSelect As String = ""
        SSelect = Trim(UCase(cboTipoCatalogoConsulta.Text))

        Select Case SSelect
            Case "C_ADUANA", "1"
                SsTab.SelectedIndex = 0
                txtFiltrosCatalogos.Text = ""
            Case "C_CLAVEUNIDAD", "2"
                SsTab.SelectedIndex = 1
                txtFiltrosCatalogos.Text = ""
            Case "C_CODIGOPOSTAL", "3"
                SsTab.SelectedIndex = 2
                txtFiltrosCatalogos.Text = ""
            Case "C_FORMAPAGO", "4"
                SsTab.SelectedIndex = 3
                txtFiltrosCatalogos.Text = ""
            Case "C_IMPUESTO", "5"
                SsTab.SelectedIndex = 4
                txtFiltrosCatalogos.Text = ""
            Case "C_METODOPAGO", "6"
                SsTab.SelectedIndex = 5
                txtFiltrosCatalogos.Text = ""
            Case "C_MONEDA", "7"
                SsTab.SelectedIndex = 6
                txtFiltrosCatalogos.Text = ""
            Case "C_NUMPEDIMENTOADUANA", "8"
                SsTab.SelectedIndex = 7
                txtFiltrosCatalogos.Text = ""
            Case "C_PAIS", "9"
                SsTab.SelectedIndex = 8
                txtFiltrosCatalogos.Text = ""
            Case "C_PATENTEADUANAL", "10"
                SsTab.SelectedIndex = 9
                txtFiltrosCatalogos.Text = ""
            Case "C_REGIMENFISCAL", "11"
                SsTab.SelectedIndex = 10
                txtFiltrosCatalogos.Text = ""
            Case "C_TASAOCUOTA", "12"
                SsTab.SelectedIndex = 11
                txtFiltrosCatalogos.Text = ""
            Case "C_TIPODECOMPROBANTE", "13"
                SsTab.SelectedIndex = 12
                txtFiltrosCatalogos.Text = ""
            Case "C_TIPOFACTOR", "14"
                SsTab.SelectedIndex = 13
                txtFiltrosCatalogos.Text = ""
            Case "C_TIPORELACION", "15"
                SsTab.SelectedIndex = 14
                txtFiltrosCatalogos.Text = ""
            Case "C_USOCFDI", "16"
                SsTab.SelectedIndex = 15
                txtFiltrosCatalogos.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Does the reverse of the combo handler: it writes the catalog name for the selected tab into
    ''' the combo. ChkMostrarSoloBasicas is shown only on tabs 2, 4, 7 and 9 (clave unidad, forma
    ''' pago, moneda, pais). The mixed capitals in the names written to the combo do not affect
    ''' matching, because the combo handler uppercases its text.
    ''' </summary>
    Private Sub SsTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SsTab.SelectedIndexChanged
        Select Case SsTab.SelectedIndex + 1
            Case 1
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_Aduana"
            Case 2
                ChkMostrarSoloBasicas.Visible = True
                cboTipoCatalogoConsulta.Text = "c_ClaveUnidad"
            Case 3
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_CodigoPostal"
            Case 4
                ChkMostrarSoloBasicas.Visible = True
                cboTipoCatalogoConsulta.Text = "c_FormaPago"
            Case 5
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_Impuesto"
            Case 6
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "C_MetodoPago"
            Case 7
                ChkMostrarSoloBasicas.Visible = True
                cboTipoCatalogoConsulta.Text = "c_Moneda"
            Case 8
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "C_NumPedimentoAduana"
            Case 9
                ChkMostrarSoloBasicas.Visible = True
                cboTipoCatalogoConsulta.Text = "c_Pais"
            Case 10
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_PatenteAduanal"
            Case 11
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_RegimenFiscal"
            Case 12
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_TasaOCuota"
            Case 13
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_TipoDeComprobante"
            Case 14
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_TipoFactor"
            Case 15
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_TipoRelacion"
            Case 16
                ChkMostrarSoloBasicas.Visible = False
                cboTipoCatalogoConsulta.Text = "c_UsoCfdi"
        End Select
    End Sub

End Class

' Handles the clicks and keys of the payroll list form. Link cells in the grid open modal detail
' dialogs for the selected employee. Each report button asks for confirmation and runs a Genera…
' builder. Only when the builder returns True does it load a Crystal Reports file, bind it to a
' data table and show it in a maximized viewer. The two bank layout buttons first require the
' payment type to be BANCO. The date pickers feed both the dialogs and the report period text, and
' every report reuses the shared glb_objeto_reporte and glb_nombre_reporte_crystal fields.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler is attached to CellContentClick, so a single click on cell content fires it. The
    ''' three If blocks each match one link column by its trimmed, upper-cased name, so a given
    ''' click opens at most one dialog.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' VB's And does not short-circuit, so all three conditions are evaluated. The row test
        ' rejects the last grid row: with 5 rows only indexes 0 to 3 open a dialog. The row comes
        ' from Grid.CurrentCell, not from e.RowIndex.
        If (Microsoft.VisualBasic.UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERASISTENCIAS") And (Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1)) And (Grid.Rows.Count >= 1) Then


            Dim glb_codigo_empleado As String
            ' ToString is called directly on the ColEmpleado value, so that cell must hold a value
            ' for the dialog to open.
            glb_codigo_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString())

            ErpNominas_Agregar_General.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_General.WindowState = FormWindowState.Normal

            ' The query dates and employee code are copied onto the dialog before ShowDialog, so
            ' the dialog already has them when it loads.
            ErpNominas_Agregar_General.DpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_General.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_General.TxtCodEmpleadoConsulta.Text = Trim(glb_codigo_empleado)

            ErpNominas_Agregar_General.TxtCodEmpleadoAsistencias.Text = Trim(glb_codigo_empleado)

            ' ShowDialog blocks this handler until the attendance dialog is closed.
            ErpNominas_Agregar_General.ShowDialog()
        End If

        ' Same flow as the attendance block, but for the percepciones dialog and its own employee
        ' text box.
        If (Microsoft.VisualBasic.UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERPERCEPCIONES") And (Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1)) And (Grid.Rows.Count >= 1) Then

            Dim glb_codigo_empleado As String
            glb_codigo_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString())

            ErpNominas_Agregar_Percepciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Percepciones.WindowState = FormWindowState.Normal

            ErpNominas_Agregar_Percepciones.dpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_Percepciones.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoConsulta.Text = Trim(glb_codigo_empleado)

            ErpNominas_Agregar_Percepciones.TxtCodEmpleadoPercepciones.Text = Trim(glb_codigo_empleado)

            ErpNominas_Agregar_Percepciones.ShowDialog()

        End If

        ' Same flow again, for the deducciones dialog.
        If (Microsoft.VisualBasic.UCase(Trim(Grid.Columns(e.ColumnIndex).Name)) = "COLVERDEDUCCIONES") And (Grid.CurrentCell.RowIndex < (Grid.Rows.Count - 1)) And (Grid.Rows.Count >= 1) Then

            Dim glb_codigo_empleado As String
            glb_codigo_empleado = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString())

            ErpNominas_Agregar_Deducciones.StartPosition = FormStartPosition.CenterScreen
            ErpNominas_Agregar_Deducciones.WindowState = FormWindowState.Normal

            ErpNominas_Agregar_Deducciones.DpFechaIniConsulta.Value = DpFechaIniConsulta.Value
            ErpNominas_Agregar_Deducciones.DpFechaFinConsulta.Value = DpFechaFinConsulta.Value
            ErpNominas_Agregar_Deducciones.TxtCodEmpleadoConsulta.Text = Trim(glb_codigo_empleado)

            ErpNominas_Agregar_Deducciones.TxtCodEmpleadoDeducciones.Text = Trim(glb_codigo_empleado)

            ErpNominas_Agregar_Deducciones.ShowDialog()

        End If

    End Sub
    ''' <summary>
    ''' Runs only if the user answers Yes and GeneraListaRECIBOSNOMINA returns True. It then loads
    ''' rptReciboNominaFijos.rpt and binds it to DtrptReciboNomina, which that builder is expected
    ''' to fill.
    ''' </summary>
    Private Sub BtnReciboNominaGratificaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReciboNominaGratificaciones.Click
        Dim strParameters As String
        If MsgBox("Deseas generar el recibo de complemento de gratificacion ? ", vbQuestion + vbYesNo, "Generar recibo de complemento") = vbYes Then
            If GeneraListaRECIBOSNOMINA() Then
                ' Gives " Del : <start> Al <end>", with both dates formatted as dd/MM/yyyy.
                strParameters = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")

                Dim strDetalleReporte As String
                strDetalleReporte = "PERIODO SEMANAL : " & Trim(strParameters)

                glb_objeto_reporte = New ReportDocument
                glb_nombre_reporte_crystal = "rptReciboNominaFijos.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim strTitulo As String
                strTitulo = "REPORTE DE PERIODO SEMANAL : " & Trim(strParameters) & ",  TIPO : " & Trim(CboTipoConsulta.Text)


                ' The report path is GlbRutaAccesoReportes, then a folder named after the
                ' application title, then the .rpt file name.
                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptReciboNomina)
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = ("REPORTE DE COMPLEMENTO POR GRATIFICACION")
                Visor.WindowState = FormWindowState.Maximized
                ' Show is not modal, so several viewers can stay open. Each viewer keeps its own
                ' ReportSource even after glb_objeto_reporte is replaced by the next report.
                Visor.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the department summary from DtrptListaRayas once GeneraListaRayas succeeds. It also
    ''' fills the DetalleReporte and Departamentos formula fields of the report.
    ''' </summary>
    Private Sub BtnResumenNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporteResumenNomina.Click
        Dim strParameters As String

        If MsgBox("Deseas generar el RESUMEN DE RAYAS NORMAL POR DEPARTAMENTO ? ", vbQuestion + vbYesNo, "Generar resumen de LISTA DE RAYAS NORMAL POR DEPARTAMENTO") = vbYes Then
            If GeneraListaRayas() Then
                strParameters = " DEL : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")

                Dim strDetalleReporte As String
                strDetalleReporte = "Periodo semanal : " & strParameters

                glb_objeto_reporte = New ReportDocument
                glb_nombre_reporte_crystal = "rptListaRayasRES.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim strTitulo As String
                strTitulo = "REPORTE PERIODO " & Trim(strParameters) & ",  TIPO : " & Trim(CboTipoConsulta.Text)

                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaRayas)

                ' Wrapping the title in single quotes makes the formula a Crystal string literal
                ' rather than an expression.
                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & strTitulo & "'"
                ' All single quotes are stripped from the department filter so the text can sit
                ' inside one quoted literal. A "'( " prefix and a closing quote are then added
                ' around it.
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'( " & Replace(Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"

                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = ("RESUMEN DE LISTA DE RAYAS NORMAL POR DEPARTAMENTO")
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()

            End If
        End If
    End Sub
    Private Sub DpFechaIniConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Next Then
            DpFechaIniConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Prior Then
            DpFechaIniConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    Private Sub DpFechaFinConsulta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Next Then
            DpFechaFinConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Prior Then
            DpFechaFinConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' PageDown (Keys.Next) shifts the start date by +1 and PageUp (Keys.Prior) by -1 through
    ''' Funcion_Incrementa_fecha. The result is formatted as a dd/MM/yyyy string and converted back
    ''' to a Date on assignment, which drops any time part.
    ''' </summary>
    Private Sub DpFechaIniConsulta_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIniConsulta.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Next Then
            DpFechaIniConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Prior Then
            DpFechaIniConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaIniConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Same PageDown/PageUp stepping as the start date, applied to the end date picker.
    ''' </summary>
    Private Sub DpFechaFinConsulta_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DpFechaFinConsulta.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Next Then
            DpFechaFinConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, 1), "dd/MM/yyyy")
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Prior Then
            DpFechaFinConsulta.Value = Format(Erp_Nominas.Funcion_Incrementa_fecha(DpFechaFinConsulta.Value, -1), "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the gratificacion receipt, but it is built by GeneraListaRECIBOSNOMINATOTAL and
    ''' shown with rptReciboNomina.rpt. The data table is the same DtrptReciboNomina.
    ''' </summary>
    Private Sub BtnReciboNominaEventuales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReciboNominaEventuales.Click
        Dim strParameters As String
        If MsgBox("Deseas generar el recibo de complemento de gratificacion ? ", vbQuestion + vbYesNo, "Generar recibo de complemento") = vbYes Then
            If GeneraListaRECIBOSNOMINATOTAL() Then
                strParameters = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")

                Dim strDetalleReporte As String
                strDetalleReporte = "PERIODO SEMANAL : " & Trim(strParameters)

                glb_objeto_reporte = New ReportDocument
                glb_nombre_reporte_crystal = "rptReciboNomina.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim strTitulo As String
                strTitulo = "REPORTE DE PERIODO SEMANAL : " & Trim(strParameters) & ",  TIPO : " & Trim(CboTipoConsulta.Text)

                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptReciboNomina)
                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = ("REPORTE DE COMPLEMENTO POR GRATIFICACION")
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    Private Sub CboPeriodoNominaConsulta_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboPeriodoNominaConsulta.SelectedIndexChanged
        If Trim(CboPeriodoNominaConsulta.Text) = "" Then
            CboPeriodoNominaConsulta.Text = "TODOS"
        End If
        Erp_Nominas.Rellenar_lista_nominas_departamentos(LstDeptos, Trim(CboPeriodoNominaConsulta.Text), "")
        LstDeptos.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Passes the grid's column filter, this form's name and the grid's name to the view dialog.
    ''' After the dialog closes, the column view is reapplied only when
    ''' glb_actualiza_vista_columnas_todos is True.
    ''' </summary>
    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As System.EventArgs) Handles SubMenuPersonalizarVista.Click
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
    ''' The confirmation message shows the payroll period selection, while the report title uses
    ''' CboTipoConsulta. The report is bound to DtrptListaBancos once GeneraListaBancosDet succeeds.
    ''' </summary>
    Private Sub BtnReporteBancosDetalle_Click(sender As System.Object, e As System.EventArgs) Handles BtnReporteBancosDetalle.Click
        Dim strParameters As String
        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL DETALLADO del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", vbQuestion + vbYesNo, "Generar reporte de BANCO RAYAS NORMAL DETALLADO") = vbYes Then
            If GeneraListaBancosDet() Then
                strParameters = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                Dim strDetalleReporte As String
                strDetalleReporte = "PERIODO SEMANAL : " & Trim(strParameters)
                glb_objeto_reporte = New ReportDocument
                glb_nombre_reporte_crystal = "rptListaBancosDetallado.rpt"
                Dim Visor As New Erp_Visor_Reportes
                Dim strTitulo As String
                strTitulo = "REPORTE DE PERIODO SEMANAL : " & Trim(strParameters) & ",  TIPO : " & Trim(CboTipoConsulta.Text)

                ' Unlike the other reports, this path is glb_ruta_reportes joined directly to the
                ' file name, with no separator or application-title folder added.
                glb_objeto_reporte.Load(glb_ruta_reportes & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaBancos)

                glb_objeto_reporte.DataDefinition.FormulaFields("DetalleReporte").Text = "'" & strTitulo & "'"
                ' Same quote stripping as the summary report, but the prefix here is "'(" with no
                ' space after the parenthesis.
                glb_objeto_reporte.DataDefinition.FormulaFields("Departamentos").Text = "'(" & Replace(Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"

                Visor.Visor.ReportSource = glb_objeto_reporte
                Visor.Text = ("Reporte de BANCOS RAYAS NORMAL DETALLADO Por Departamento (REPORTE BANCOS)")
                Visor.WindowState = FormWindowState.Maximized
                Visor.Show()
            End If
        End If
    End Sub
    Private Sub MenuExportarAExcel_Click(sender As System.Object, e As System.EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", vbQuestion + vbYesNo, "Exportar a Excel") = vbYes Then
            ' The wait cursor stays up for the whole export and is reset to Default afterwards.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' The Bancomer layout needs the payment type BANCO. If the user agrees, it is switched to
    ''' BANCO; otherwise the handler exits with no layout generated.
    ''' </summary>
    Private Sub BtnGenLayoutBancomer_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenLayoutBancomer.Click
        ' BANCOMER GENERAR LAYOUT
        If Trim(CboTipoPago.Text) <> "BANCO" Then
            If MsgBox("Para generar LAYOUT de nomina IMPORTACION BANCOMER" & Chr(13) & "es necesario seleccionar la opcion de tipo de pago en BANCO" & Chr(13) & "deseas modificar la opcion a pago en BANCO para continuar?", vbQuestion + vbYesNo, "Forma de pago incorrecta para generar LAYOUT") = vbYes Then
                CboTipoPago.Text = "BANCO"
            Else
                Exit Sub
            End If
        End If

        ' The layout form opens, maximized and non-modal, only when GeneraLAYOUTNOMINABANCOMER
        ' returns True.
        If MsgBox("Deseas generar el LAYOUT DE LA NOMINA PARA BANCOMER ? ", vbQuestion + vbYesNo, "Generar LAYOUT DE NOMINA PARA BANCOMER") = vbYes Then
            If GeneraLAYOUTNOMINABANCOMER() Then
                ErpNominas_Layout_Bancomer.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Bancomer.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule for Scotiabank: a payment type other than BANCO is switched to BANCO on Yes, or
    ''' the handler exits on No.
    ''' </summary>
    Private Sub BtnGenLayoutScotia_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenLayoutScotiabank.Click
        ' SCOTIABANK GENERAR LAYOUT
        If Trim(CboTipoPago.Text) <> "BANCO" Then
            If MsgBox("Para generar LAYOUT nomina via IMPORTACION SCOTIABANK" & Chr(13) & "es necesario seleccionar la opcion de tipo de pago en BANCO" & Chr(13) & "deseas modificar la opcion pago por TARJETA para continuar?", vbQuestion + vbYesNo, "Forma de pago incorrecta para generar LAYOUT") = vbYes Then
                CboTipoPago.Text = "BANCO"
            Else
                Exit Sub
            End If
        End If

        If MsgBox("Deseas generar el LAYOUT DE LA NOMINA PARA SCOTIA BANK?", vbQuestion + vbYesNo, "Generar LAYOUT DE NOMINA PARA SCOTIA BANK") = vbYes Then
            ' The Scotiabank layout form opens, maximized and non-modal, only after
            ' GeneraLAYOUTNOMINASCOTIABANK returns True.
            If GeneraLAYOUTNOMINASCOTIABANK() Then
                ErpNominas_Layout_Scotiabank.WindowState = FormWindowState.Maximized
                ErpNominas_Layout_Scotiabank.Show()
            End If
        End If
    End Sub
End Class

' Builds and shows the pedido reports for this form. The per-pedido print (GenerarReporte) reads
' the selected grid row, blocks printing for a future-dated pedido or one whose status is not
' ACTUALIZAD, and asks for supervisor permission on a reprint. It then loads a Crystal report over
' dtTempPedidosSinInv and marks the row as printed. The summary report runs the filter query from
' EstableceSqlReporte, inserts each row into rpt_RepPedidosConInv, and only opens the viewer if
' that step returns True. State moves through form-level and shared globals such as Pedido,
' Supervisor, Reporte and NombreReporteCrystal, and the lookup buttons read back globals set by
' the dialogs they open.
Imports System.Drawing.Drawing2D

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports Microsoft.Office.Interop
Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    Private Function GeneraReportePedidosSinInventariar() As Boolean
        ' Any runtime error in the query or the row loop jumps to MError, which resets the cursor,
        ' closes the reader, returns False and shows the error text.
        On Error GoTo MError
        Dim strSQL As string
        Dim dr As SqlDataReader
        ' Starts as False, so only the branch that finds rows can return True.
        GeneraReportePedidosSinInventariar = False
        strSQL = EstableceSqlReporte()
        Dim cmd As New SqlCommand(strSQL, Conexiones.Glb_cnnServer)
        dr = cmd.ExecuteReader
        ' Set after ExecuteReader has returned, so if the query itself fails the handler still
        ' restores the default cursor.
        Me.Cursor = Cursors.WaitCursor
        ' With no matching rows the function returns False and DatosEmpresa is not called.
        If dr.HasRows Then
            Do While dr.Read
                strSQL = ""
                ' The statement text is rebuilt from empty for each row. The column list order
                ' must match the order of the Values entries below, one per column.
                strSQL = strSQL & " Insert Into                           "
                strSQL = strSQL & " RptPedidosSinInvViajes (              "
                strSQL = strSQL & " id_Empresa,                           "
                strSQL = strSQL & " id_Sucursal,                          "
                strSQL = strSQL & " LimiteCompras,                        "
                strSQL = strSQL & " Pedido,                               "
                strSQL = strSQL & " Fecha,                                "
                strSQL = strSQL & " Solicita,                             "
                strSQL = strSQL & " Proveedor,                            "
                strSQL = strSQL & " NomProveedor,                         "
                strSQL = strSQL & " CentroGastos,                         "
                strSQL = strSQL & " Observ1,                              "
                strSQL = strSQL & " Observ2,                              "
                strSQL = strSQL & " Concepto,                             "
                strSQL = strSQL & " Pedida,                               "
                strSQL = strSQL & " Costo,                                "
                strSQL = strSQL & " ImpIva,                               "
                strSQL = strSQL & " SubTotalArt,                          "
                strSQL = strSQL & " ImpIvaTotal,                          "
                strSQL = strSQL & " SubTotal,                             "
                strSQL = strSQL & " Total )                               "
                strSQL = strSQL & " Values  (                             "
                ' Every value is wrapped in single quotes, and text columns are trimmed first.
                strSQL = strSQL & "'" & Trim(dr("id_Empresa")) & "',      "                                                   '  ID_EMPRESA
                strSQL = strSQL & "'" & Trim(dr("id_Sucursal")) & "',     "                                                     '  ID_SUCURSAL
                strSQL = strSQL & "'" & Trim(dr("LimiteCompras")) & "',   "                                                   '  LIMTE_COMPRAS
                strSQL = strSQL & "'" & Trim(dr("Pedido")) & "',          "                                                        '  PEDIDO
                ' Dates go out as year, month, day text, matching the pattern EstableceSqlReporte
                ' uses for its date range.
                strSQL = strSQL & "'" & Format(dr("Fecha"), "yyyy/MM/dd") & "',"                                              '  FECHA
                strSQL = strSQL & "'" & Trim(dr("Solicita")) & "',       "                                                      '  SOLICITA
                strSQL = strSQL & "'" & Trim(dr("Proveedor")) & "',       "                                                     '  PROVEEDOR
                strSQL = strSQL & "'" & Trim(dr("NomProveedor")) & "',    "                                                    '  NOMPROVEEDOR
                strSQL = strSQL & "'" & Trim(dr("CentroGastos")) & "',    "                                                    '  CENTROGASTOS
                strSQL = strSQL & "'" & Trim(dr("Observ1")) & "',         "                                                         '  OBSERV1
                strSQL = strSQL & "'" & Trim(dr("Observ2")) & "',         "                                                         '  OBSERV2
                strSQL = strSQL & "'" & Trim(dr("Concepto")) & "',        "                                                        '  CONCEPTO
                ' Numbers are formatted to two decimals before quoting. For example, a Pedida of 3
                ' becomes '3.00'.
                strSQL = strSQL & "'" & FormatNumber(dr("Pedida"), 2) & "',       "                                         '  PEDIDA
                strSQL = strSQL & "'" & FormatNumber(dr("Costo"), 2) & "',        "                                                           '  COSTO
                strSQL = strSQL & "'" & FormatNumber(dr("ImpIva"), 2) & "',       "                                    '  IMPORTE
                strSQL = strSQL & "'" & FormatNumber(dr("SubTotalArt"), 2) & "',  "
                strSQL = strSQL & "'" & FormatNumber(dr("ImpIvaTotal"), 2) & "',  "
                strSQL = strSQL & "'" & FormatNumber(dr("SubTotal"), 2) & "',     "                                           '  SUBTOTAL
                strSQL = strSQL & "'" & FormatNumber(dr("Total"), 2) & "')        "                                                       '  TOTAL
            Loop
            ' Called once after the loop ends, with the trimmed company id.
            Conexiones.DatosEmpresa(Trim(Glb_Id_Empresa))
            GeneraReportePedidosSinInventariar = True
        End If
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        Exit Function
MError:
        Me.Cursor = Cursors.Default
        ' dr is still Nothing if the error came before ExecuteReader returned, so it is only
        ' closed when it was opened.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        GeneraReportePedidosSinInventariar = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraReportePedidosSinInventariar )")
    End Function

    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click
        ' All print logic lives in GenerarReporte, so it can also be reached without the button.
        GenerarReporte()
    End Sub
    Private Sub GenerarReporte()
        ' Cleared first, so the grid's print status is only changed when this run updates the
        ' pedido's print status.
        RefrescaEstatusImpresionPedidoNew = False
        ' Does nothing, with no message, unless the grid holds more than one row.
        If Grid.Rows.Count > 1 Then
            ' Pedido, TipoPedido, DeptoPedido and Id_Autorizacion are taken from the row of the
            ' current cell. They are kept in form-level fields that the calls below use.
            Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
            TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
            DeptoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepartamento").Value.ToString)
            Id_Autorizacion = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Autorizacion").Value.ToString)
            ' Called before the company globals are copied into the report's formula fields
            ' further down.
            Conexiones.DatosEmpresa(Glb_Id_Empresa)
            ' Compares the pedido date with today's date as year/month/day text. A pedido dated
            ' after today cannot be printed.
            If Conexiones.DameFechaPedido(Trim(Pedido)) > Format(Date.Today, "yyyy/MM/dd") Then
                MsgBox("No Tiene Permiso Para Imprimir el Pedido por Revision de Presupuesto.", vbCritical, "Imposible Imprimir Pedido")
                Exit Sub
            End If
            ' Compared in upper case, so the stored status must read ACTUALIZAD in any letter case
            ' before printing is allowed.
            If UCase(Conexiones.DameValorPedido(Trim(Pedido), "ESTATUS")) <> "ACTUALIZAD" Then
                MsgBox("El Pedido No Presenta un Estatus De 'Actualizad', No es Posible Imprimir el Pedido", vbCritical, "Estatus de Pedido Incorrecto")
                Exit Sub
            End If
            ' Any print status other than NO counts as a reprint. It needs the REIMP_PEDSININV
            ' permission through the modal supervisor dialog.
            If Conexiones.DameValorPedido(Trim(Pedido), "ESTATUSIMP") <> "NO" Then
                frmSupervisor.txtPermisoAutorizacion.Text = "REIMP_PEDSININV"
                frmSupervisor.ShowDialog()
                ' The dialog reports its result through the shared Supervisor value; anything
                ' other than SI cancels.
                If Supervisor <> "SI" Then
                    MsgBox("No Tienes Permiso de Realizar Esta Operacion (Reimpresion de Pedidos Sin Inventariar) ", vbCritical, "Permiso Denegado")
                    Exit Sub
                End If
                ' Reset after a granted permission, so the next reprint has to ask again.
                Supervisor = "NO"
            End If
            If MsgBox("Deseas Generar El Reporte del Pedido : " & Pedido, vbQuestion + vbYesNo, "Generar Reporte") = MsgBoxResult.Yes Then
                ' The viewer is only opened when GeneraReportePedidoSinInv returns True for the
                ' trimmed pedido and type.
                If GeneraReportePedidoSinInv(Trim(Pedido), Trim(TipoPedido)) = True Then
                    Dim ventana As New FrmReporte
                    ' The report file name carries the global prefix, for example
                    ' rptPedidosSinInv_ plus Glb_Prefijo_Reporte plus .rpt. It is loaded from the
                    ' module's subfolder under the report path.
                    NombreReporteCrystal = "rptPedidosSinInv_" & Glb_Prefijo_Reporte & ".rpt"
                    Reporte.Load(GlbRutaAccesoReportes & "\" & Glb_Modulo & "\" & NombreReporteCrystal)
                    Reporte.SetDataSource(dtTempPedidosSinInv)
                    ' Each formula value is wrapped in single quotes so the report reads it as a
                    ' string literal.
                    Reporte.DataDefinition.FormulaFields("NombreEmpresa").Text = "'" & Trim(GLb_NombreEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("CiudadEmpresa").Text = "'" & Trim(Glb_CiudadEdoPaisEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("DireccionEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("RFCEmpresa").Text = "'" & Trim(Glb_Rfc_Empresa) & "'"
                    Reporte.DataDefinition.FormulaFields("TelefonoEmpresa").Text = "'" & Trim(Glb_TelefonoEmpresa) & "'"

                    ' The report object is shared, so it is fully set up before it becomes the
                    ' viewer's source.
                    ventana.Visor.ReportSource = Reporte
                    ventana.WindowState = FormWindowState.Maximized
                    ventana.Show()

                    ' The grid's ColEstatusImp cell is set to SI only when the print status update
                    ' reports success. This means a later print of the same row counts as a
                    ' reprint.
                    If Conexiones.ActualizaEstatusImpresionPedido(Pedido) = True Then
                        RefrescaEstatusImpresionPedidoNew = True
                        ventana.Show()
                        If RefrescaEstatusImpresionPedidoNew Then
                            Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatusImp").Value = "SI"
                        End If
                    End If

                End If
            End If
        End If

    End Sub
    Private Sub TxtConcepto_GotFocus(sender As Object, e As EventArgs) Handles TxtConcepto.GotFocus
        ' Hands the concept text box to Conexiones.pubResalta each time it gains focus.
        Conexiones.pubResalta(TxtConcepto)
    End Sub

    ''' <summary>
    ''' Same pattern as the per-pedido version, with summary columns, except that each row's insert
    ''' is run into rpt_RepPedidosConInv, the table the summary report reads. It returns True only
    ''' when rows exist and False on any error.
    ''' </summary>
    Private Function GeneraReportePedidosResumido() As Boolean
        ' Any error, including a failed insert partway through the loop, jumps to MError. Rows
        ' inserted before the failure stay in the table.
        On Error GoTo MError
        Dim strSQL As string
        Dim dr As SqlDataReader
        ' False unless at least one row is read. The caller then shows no report.
        GeneraReportePedidosResumido = False
        strSQL = EstableceSqlReporte()
        Dim cmd As New SqlCommand(strSQL, Conexiones.Glb_cnnServer)
        ' The reader stays open while the inserts below run on the same shared connection.
        dr = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor
        If dr.HasRows Then
            Do While dr.Read
                strSQL = ""
                strSQL = strSQL & " Insert Into                           "
                strSQL = strSQL & " rpt_RepPedidosConInv (                "
                strSQL = strSQL & " id_Empresa,                           "
                strSQL = strSQL & " id_Sucursal,                          "
                strSQL = strSQL & " LimiteCompras,                        "
                strSQL = strSQL & " Fecha,                                "
                strSQL = strSQL & " Pedido,                               "
                strSQL = strSQL & " Estatus,                              "
                strSQL = strSQL & " Depto,                                "
                strSQL = strSQL & " CentroGastos,                         "
                strSQL = strSQL & " Proveedor,                            "
                strSQL = strSQL & " NomProveedor,                         "
                strSQL = strSQL & " Observ1,                              "
                strSQL = strSQL & " Observ2,                              "
                strSQL = strSQL & " Cantidad,                             "
                strSQL = strSQL & " ImpIva,                               "
                strSQL = strSQL & " SubTotal,                             "
                strSQL = strSQL & " Total)                                "
                strSQL = strSQL & " Values  (                             "
                ' Values are quoted in the same order as the column list above, and text columns
                ' are trimmed.
                strSQL = strSQL & "'" & Trim(dr("id_Empresa")) & "',      "                                                   '  ID_EMPRESA
                strSQL = strSQL & "'" & Trim(dr("id_Sucursal")) & "',     "                                                     '  ID_SUCURSAL
                strSQL = strSQL & "'" & Trim(dr("LimiteCompras")) & "',   "                                                   '  LIMTE_COMPRAS
                ' Fecha is written as year/month/day text.
                strSQL = strSQL & "'" & Format(dr("Fecha"), "yyyy/MM/dd") & "',"                                              '  FECHA
                strSQL = strSQL & "'" & Trim(dr("Pedido")) & "',          "                                                        '  PEDIDO
                strSQL = strSQL & "'" & Trim(dr("Estatus")) & "',         "                                                           '  ESTATUS
                strSQL = strSQL & "'" & Trim(dr("Depto")) & "',           "                                                             '  DEPTO
                strSQL = strSQL & "'" & Trim(dr("CentroGastos")) & "',    "                                                    '  CENTROGASTOS
                strSQL = strSQL & "'" & Trim(dr("Proveedor")) & "',       "                                                     '  PROVEEDOR
                strSQL = strSQL & "'" & Trim(dr("NomProveedor")) & "',    "                                                    '  NOMPROVEEDOR
                strSQL = strSQL & "'" & Trim(dr("Observ1")) & "',         "                                                         '  OBSERV1
                strSQL = strSQL & "'" & Trim(dr("Observ2")) & "',         "                                                         '  OBSERV2
                ' Each amount is formatted to two decimals before quoting.
                strSQL = strSQL & "'" & FormatNumber(dr("Cantidad"), 2) & "',"                                                               '   CANTIDAD
                strSQL = strSQL & "'" & FormatNumber(dr("ImpIva"), 2) & "',  "                                    '  importe
                ' SubTotal receives the query's SubTotal, which is P.costo.
                strSQL = strSQL & "'" & FormatNumber(dr("SubTotal"), 2) & "',"                                           '  SUBTOTAL
                ' Total receives Importe, which is costo plus impiva. For example, costo 100 and
                ' impiva 16 give SubTotal '100.00', ImpIva '16.00' and Total '116.00'.
                strSQL = strSQL & "'" & FormatNumber(dr("Importe"), 2) & "') "                                                       '  TOTAL
                Dim cmdInserta As New SqlCommand(strSQL, Conexiones.Glb_cnnServer)
                ' Each row is inserted as soon as it is read, one command per row.
                cmdInserta.ExecuteNonQuery()
            Loop

            ' Reached only after every row has been inserted without error.
            GeneraReportePedidosResumido = True
        End If
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
        Exit Function
MError:
        Me.Cursor = Cursors.Default
        ' The reader is closed only if it was opened before the error.
        If dr IsNot Nothing Then dr.Close()
        dr = Nothing
        GeneraReportePedidosResumido = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraReportePedidosResumido )")
    End Function

    Private Sub BtnReporteResumido_Click(sender As Object, e As EventArgs) Handles BtnReporteResumido.Click
        ' Asks for confirmation before any rows are written to the report table.
        If MsgBox("Deseas Generar El Reporte Resumido de los Pedidos de Compras Con los Parametros Seleccionados : " & Pedido, vbQuestion + vbYesNo, "Generar Reporte de Pedidos De Compras") = MsgBoxResult.Yes Then
            If GeneraReportePedidosResumido() = True Then
                Dim ventana As New FrmReporte
                ' This report is loaded straight from GlbRutaAccesoReportes, without the module
                ' subfolder the per-pedido report uses.
                NombreReporteCrystal = "rpt_RepPedidos.rpt"
                ventana.Text = "Reporte de Pedidos Sin Inventario Resumido"
                ' No data source is set here; only the formula fields below are filled in.
                Reporte.Load(GlbRutaAccesoReportes & NombreReporteCrystal)
                Reporte.DataDefinition.FormulaFields("Titulo").Text = "'Sistema NetVOficina ( Reporte Resumido de Pedidos de Compras Sin Inventariar )'"
                ' The period heading shows the picker dates as day/month/year, while the query
                ' filters with year/month/day.
                Reporte.DataDefinition.FormulaFields("Periodo").Text = "'Periodo Del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & "'"
                Reporte.DataDefinition.FormulaFields("Estatus").Text = "'" & Trim(CboEstatusConsulta.Text) & "'"
                ' Each formula value is wrapped in single quotes so the report reads it as a
                ' string literal.
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
                Reporte.DataDefinition.FormulaFields("Sucursal").Text = "'" & Trim(CboSucursalConsulta.Text) & "'"
                ' LimiteCompra is set to an empty formula text.
                Reporte.DataDefinition.FormulaFields("LimiteCompra").Text = ""

                ' The report is refreshed before it is given to the viewer.
                Reporte.Refresh()
                ventana.Visor.ReportSource = Reporte
                ventana.WindowState = FormWindowState.Maximized
                ' Pauses the UI thread for half a second before the viewer window is shown.
                Thread.Sleep(500)
                ventana.Show()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Both report functions get their query here, so any change to the selected columns must still
    ''' supply every field they read by name.
    ''' </summary>
    Private Function EstableceSqlReporte() As String
        EstableceSqlReporte = ""
        Dim strsql As String = ""
        ' The select list provides both the column names the inserts read and the derived ones:
        ' NomProveedor from the supplier join, SubTotal from costo, and Importe.
        strsql = strsql & " Select P.Fecha,       "
        strsql = strsql & " P.id_Empresa,         "
        strsql = strsql & " P.id_Sucursal,        "
        strsql = strsql & " P.Pedido,             "
        strsql = strsql & " P.Centrogastos,       "
        strsql = strsql & " P.Proveedor,          "
        strsql = strsql & " PR.Nombre As NomProveedor , "
        strsql = strsql & " P.Depto,              "
        strsql = strsql & " P.LimiteCompras,      "
        strsql = strsql & " P.Estatus,            "
        strsql = strsql & " P.Cantidad,           "
        strsql = strsql & " P.Observ1,            "
        strsql = strsql & " P.Observ2,            "
        strsql = strsql & " P.cantidad,           "
        strsql = strsql & " P.costo As SubTotal,  "
        strsql = strsql & " P.impiva,             "
        strsql = strsql & " (P.costo+P.impiva) As Importe         "
        ' The tables are joined by listing them with commas and matching them in the Where clause:
        ' each pedido to its store row and to its supplier.
        strsql = strsql & " From Pedidos P,                       "
        strsql = strsql & " PedidosTienda PT, Proveedores PR      "
        strsql = strsql & " Where PT.pedido = P.pedido            "
        strsql = strsql & " And P.Proveedor = PR.Proveedor        "
        ' Both date limits are inclusive and written as year/month/day text taken from the two
        ' date pickers.
        strsql = strsql & " And Fecha  >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'"
        strsql = strsql & " And Fecha  <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'"
        ' Only pedidos of type SININVENT that have a CentroGastos are included.
        strsql = strsql & " And P.Tipo  = 'SININVENT'                                    "
        strsql = strsql & " And CentroGastos is not null                                  "

        If Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboEstatusConsulta.Text))) >= 1 Then
            ' Single quotes in the combo text are doubled, so a value like O'Neil is sent as
            ' O''Neil.
            strsql = strsql & " And P.Estatus = '" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "'"
        End If
        ' The company filter is always applied, with quotes doubled the same way.
        strsql = strsql & " And P.id_Empresa = '" & Replace(Trim(Glb_Id_Empresa), "'", "''") & "'"
        If Trim(UCase(CboSucursalConsulta.Text)) <> "TODAS" And Trim(UCase(CboSucursalConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboSucursalConsulta.Text))) >= 1 Then
            strsql = strsql & " And P.Id_Sucursal = '" & Replace(Trim(CboSucursalConsulta.Text), "'", "''") & "'"
        End If
        ' The supplier filter is added only when the text box holds something other than blanks.
        If Len(Trim(txtProveedor.Text)) > 0 Then
            strsql = strsql & " And P.Proveedor = '" & Replace(Trim(txtProveedor.Text), "'", "''") & "'"
        End If
        If Trim(UCase(CboCompradorConsulta.Text)) <> "TODAS" And Trim(UCase(CboCompradorConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboCompradorConsulta.Text))) >= 1 Then
            strsql = strsql & " And Id_Comprador = '" & Replace(Trim(CboCompradorConsulta.Text), "'", "''") & "'"
        End If
        If Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODAS" And Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboDepartamentoConsulta.Text))) >= 1 Then
            strsql = strsql & " And P.Depto = '" & Replace(Trim(CboDepartamentoConsulta.Text), "'", "''") & "'"
        End If
        ' Rows are sorted by company, branch, date and pedido, so the summary report receives them
        ' already grouped in that order.
        strsql = strsql & " Order By P.Id_empresa Asc, P.id_sucursal Asc, P.Fecha Asc, P.Pedido Asc   "
        EstableceSqlReporte = strsql
    End Function

    Private Sub BtnBuscarEmpleado_Click(sender As Object, e As EventArgs) Handles BtnBuscarEmpleado.Click
        ' With Resume Next, any error in this handler is skipped silently and the next line runs.
        On Error Resume Next
        ' The current department is passed to the employee dialog before it opens modally.
        frmSelEmpleado_ctatctb.txtDepto.Text = CmbDepartamento.Text
        frmSelEmpleado_ctatctb.ShowDialog()
        ' The selected employee comes back through globals. An id equal to Nothing shows as an
        ' empty text box.
        txt_Id_Empleado.Text = IIf(Glb_Id_Empleado = Nothing, "", Glb_Id_Empleado)
        txtNomEmpleado.Text = Glb_Nombre_Empleado
        txtCtaCtbEmpleado.Text = Glb_Ctactb_Empleado
    End Sub

    Private Sub BtnBuscarConcepto_Click(sender As Object, e As EventArgs) Handles BtnBuscarConcepto.Click
        ' Errors are skipped here too, so a failed dialog setup still lets the rest of the handler
        ' run.
        On Error Resume Next
        FrmSelCtaCtbConceptos.txtClaveDepto.Text = CmbDepartamento.Text
        ' With the sublibro option checked, the employee id goes to the concept dialog. It may
        ' stay blank only if Glb_Ctactb_Gastos has a value.
        If chkSublibro.Checked Then
            FrmSelCtaCtbConceptos.txt_Id_Empleado.Text = txt_Id_Empleado.Text
            If Len(Trim(txt_Id_Empleado.Text)) <= 0 Then
                If Len(Trim(Glb_Ctactb_Gastos)) <= 0 Then
                    MsgBox("Debes especificar el Empleado para Agrega un Concepto de Gastos ", vbExclamation, "Informacion Incompleta")
                    Exit Sub
                End If
            End If
        Else
            ' With the option unchecked, the dialog gets no employee.
            FrmSelCtaCtbConceptos.txt_Id_Empleado.Text = ""
        End If
        ' The dialog also receives the document type from lblTipoDocto.
        FrmSelCtaCtbConceptos.txtTipoPedido.Text = lblTipoDocto.Text
        FrmSelCtaCtbConceptos.ShowDialog()
        ' The account and concept are copied back only when NumCuentaContable is non-blank after
        ' the dialog closes. Focus then moves to the account box.
        If Trim(NumCuentaContable) <> "" Then
            TxtCtactb_Concepto.Text = NumCuentaContable
            txtConceptoDetalle.Text = NomConceptoDetalle
            TxtCtactb_Concepto.Focus()
        End If
    End Sub

End Class

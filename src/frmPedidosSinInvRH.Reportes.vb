' Builds the reports for purchase orders of type SININVENT and checks the employee picked on this
' form. EstableceSqlReporte turns the date pickers and the status, branch, supplier, buyer and
' department controls into one filter query. The two row-copying functions both read that query
' through a data reader on Glb_cnnServer. The single-order report checks the selected grid row
' first: its date, its status, and its print status, which needs a supervisor override for a
' reprint. It then binds dtTempPedidosSinInv to a Crystal Reports document and marks the order
' printed. The employee button checks the employee's status and can regenerate expense accounts
' for an employee who is not active.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form


    'Generando El Reporte 
    Private Function GeneraReportePedidosSinInventariar() As Boolean
        ' Any runtime error jumps to L0, which restores the cursor, closes the reader if it was
        ' opened, returns False and shows Err.Description.
        On Error GoTo L0
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim Dr As SqlDataReader

        ' The query is built from whatever the filter controls hold at call time, so changing a
        ' combo before clicking changes which orders are read.
        sSql = EstableceSqlReporte()

        ' The result starts as False and only becomes True after the loop, so an empty result set
        ' reports False to the caller.
        GeneraReportePedidosSinInventariar = False

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        ' The reader keeps Glb_cnnServer busy until Dr.Close further down, and both the normal
        ' exit and L0 release it.
        Dr = Cmd.ExecuteReader

        ' The wait cursor is set after the query has already run, so it only covers the row loop.
        Cursor = Cursors.WaitCursor

        ' HasRows guards the loop and the company lookup, so neither runs when no order matches
        ' the filters.
        If Dr.HasRows Then

            Do While Dr.Read

                'Insertando en la Tabla del Reportes Temporal ---------------------------------------------------------------------------
                sSql = ""
                sSql = sSql & " Insert Into                           "
                sSql = sSql & " RptPedidosSinInvViajes (              "
                sSql = sSql & " id_Empresa,                           "
                sSql = sSql & " id_Sucursal,                          "
                sSql = sSql & " LimiteCompras,                        "
                sSql = sSql & " Pedido,                               "
                sSql = sSql & " Fecha,                                "
                sSql = sSql & " Solicita,                             "
                sSql = sSql & " Proveedor,                            "
                sSql = sSql & " NomProveedor,                         "
                sSql = sSql & " CentroGastos,                         "
                sSql = sSql & " Observ1,                              "
                sSql = sSql & " Observ2,                              "
                sSql = sSql & " Concepto,                             "
                sSql = sSql & " Pedida,                               "
                sSql = sSql & " Costo,                                "
                sSql = sSql & " ImpIva,                               "
                sSql = sSql & " SubTotalArt,                          "
                sSql = sSql & " ImpIvaTotal,                          "
                sSql = sSql & " SubTotal,                             "
                sSql = sSql & " Total )                               "
                sSql = sSql & " Values  (                             "


                ' Every value, numbers included, is wrapped in single quotes as text, and Trim
                ' drops the surrounding spaces the reader returns.
                sSql = sSql & "'" & Trim(Dr("id_Empresa")) & "',      "
                sSql = sSql & "'" & Trim(Dr("id_Sucursal")) & "',     "
                sSql = sSql & "'" & Trim(Dr("LimiteCompras")) & "',   "
                sSql = sSql & "'" & Trim(Dr("Pedido")) & "',          "
                ' Fecha is written as four-digit year, two-digit month and two-digit day separated
                ' by slashes, the same shape EstableceSqlReporte uses for its date bounds.
                sSql = sSql & "'" & Format(Dr("Fecha"), "yyyy/MM/dd") & "',"
                sSql = sSql & "'" & Trim(Dr("Solicita")) & "',       "
                sSql = sSql & "'" & Trim(Dr("Proveedor")) & "',       "
                sSql = sSql & "'" & Trim(Dr("NomProveedor")) & "',    "
                sSql = sSql & "'" & Trim(Dr("CentroGastos")) & "',    "
                sSql = sSql & "'" & Trim(Dr("Observ1")) & "',         "
                sSql = sSql & "'" & Trim(Dr("Observ2")) & "',         "
                sSql = sSql & "'" & Trim(Dr("Concepto")) & "',        "
                ' FormatNumber rounds to two decimals and adds the current culture's group
                ' separator, so 1234.5 becomes "1,234.50" under a comma-grouping culture.
                sSql = sSql & "'" & FormatNumber(Dr("Pedida"), 2) & "',       "
                sSql = sSql & "'" & FormatNumber(Dr("Costo"), 2) & "',        "
                sSql = sSql & "'" & FormatNumber(Dr("ImpIva"), 2) & "',       "
                sSql = sSql & "'" & FormatNumber(Dr("SubTotalArt"), 2) & "',  "
                sSql = sSql & "'" & FormatNumber(Dr("ImpIvaTotal"), 2) & "',  "
                sSql = sSql & "'" & FormatNumber(Dr("SubTotal"), 2) & "',     "
                sSql = sSql & "'" & FormatNumber(Dr("Total"), 2) & "')        "


            Loop

            ' Runs once after all rows are read, and only when the query returned rows.
            DatosEmpresa(Trim(Glb_Id_Empresa))
            GeneraReportePedidosSinInventariar = True

        End If

        ' Normal exit: restore the cursor first, then close the reader so the shared connection
        ' can run other commands.
        Cursor = Cursors.Default

        Dr.Close()
        Dr = Nothing
        Exit Function
L0:
        Cursor = Cursors.Default
        ' Dr is still Nothing when the failure happened before ExecuteReader returned, so the
        ' Close is guarded.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        GeneraReportePedidosSinInventariar = False
        ' The caption names the function, so the user can tell which report step failed.
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraReportePedidosSinInventariar )")

        Exit Function

    End Function

    'Generar Reporte de Pedidos Sin Inventariar 
    Private Sub CmdReporte_Click(sender As Object, e As EventArgs) Handles CmdReporte.Click

        ' All the validation lives in GenerarReporte, which keeps the button handler to this one
        ' call.
        GenerarReporte()

    End Sub

    ''' <summary>
    ''' Prints the order in the grid's current row. It stops with a message when the order is dated
    ''' in the future, when its status is not ACTUALIZAD, or when a reprint is refused by the
    ''' supervisor check.
    ''' </summary>
    Private Sub GenerarReporte()

        Dim FechaConsult As Date

        ' The flag is cleared on every run, so the grid's print column is only updated when this
        ' run succeeds in marking the order printed.
        RefrescaEstatusImpresionPedidoNew = False

        ' Needs more than one grid row; with zero or one row the whole routine does nothing.
        If Grid.Rows.Count > 1 Then
            ' The selected row's order, type, department and authorization are kept in form-level
            ' fields, and the summary button's confirmation text reuses Pedido.
            Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
            TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
            DeptoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColDepartamento").Value.ToString)
            Id_Autorizacion = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColId_Autorizacion").Value.ToString)

            DatosEmpresa(Glb_Id_Empresa)

            ' CDate(Format(Today)) gives today at midnight, so an order dated today can print and
            ' only one dated after today is blocked.
            FechaConsult = DameFechaPedido(Trim(Pedido))
            If FechaConsult > CDate(Format(Date.Today, "yyyy/MM/dd")) Then
                MsgBox("No Tiene Permiso Para Imprimir el Pedido por Revision de Presupuesto.", MsgBoxStyle.Critical, "Imposible Imprimir Pedido")
                Exit Sub
            End If

            'Verificamos el Estatus del Pedido Primero
            If UCase(DameValorPedido(Trim(Pedido), "ESTATUS")) <> "ACTUALIZAD" Then
                MsgBox("El Pedido No Presenta un Estatus De 'Actualizad', No es Posible Imprimir el Pedido", MsgBoxStyle.Critical, "Estatus de Pedido Incorrecto")
                Exit Sub
            End If

            ' Any ESTATUSIMP value other than exactly "NO" counts as already printed and needs
            ' supervisor approval for a reprint.
            If DameValorPedido(Trim(Pedido), "ESTATUSIMP") <> "NO" Then
                ' The permission key has to be placed in the supervisor form before ShowDialog;
                ' the result is then read from the global Supervisor value.
                frmSupervisor.txtPermisoAutorizacion.Text = "REIMP_PEDSININV"
                frmSupervisor.ShowDialog()
                If Supervisor <> "SI" Then
                    MsgBox("No Tienes Permiso de Realizar Esta Operacion (Reimpresion de Pedidos Sin Inventariar) ", MsgBoxStyle.Critical, "Permiso Denegado")
                    Exit Sub
                Else
                    ' Supervisor is put back to "NO" so one approval is not reused by the next
                    ' reprint.
                    Supervisor = "NO"
                End If
            End If

            If MsgBox("Deseas Generar El Reporte del Pedido : " & Pedido, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Reporte") = MsgBoxResult.Yes Then
                ' The report is only loaded when GeneraReportePedidoSinInv returns True; otherwise
                ' the routine ends silently.
                If GeneraReportePedidoSinInv(Trim(Pedido), Trim(TipoPedido)) Then
                    Dim NF As New FrmReporte

                    ' The file name carries Glb_Prefijo_Reporte, so a prefix of A loads
                    ' rptPedidosSinInv_A.rpt from the module folder under GlbRutaAccesoReportes.
                    NombreReporteCrystal = "rptPedidosSinInv_" & Glb_Prefijo_Reporte & ".rpt"

                    Reporte.Load(GlbRutaAccesoReportes & "\" & Glb_Modulo & "\" & NombreReporteCrystal)

                    ' The report reads its rows from dtTempPedidosSinInv, the table
                    ' GeneraReportePedidoSinInv is expected to have filled.
                    Reporte.SetDataSource(dtTempPedidosSinInv)

                    ' Formula field text is Crystal formula syntax, so each company value is
                    ' wrapped in single quotes to become a string literal.
                    Reporte.DataDefinition.FormulaFields("NombreEmpresa").Text = "'" & Trim(GLb_NombreEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("CiudadEmpresa").Text = "'" & Trim(Glb_CiudadEdoPaisEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("DireccionEmpresa").Text = "'" & Trim(Glb_DomicilioEmpresa) & "'"
                    Reporte.DataDefinition.FormulaFields("RFCEmpresa").Text = "'" & Trim(Glb_Rfc_Empresa) & "'"
                    Reporte.DataDefinition.FormulaFields("TelefonoEmpresa").Text = "'" & Trim(Glb_TelefonoEmpresa) & "'"

                    ' The viewer is shown before the print status is updated, so the user sees the
                    ' report even if the update below fails.
                    NF.Visor.ReportSource = Reporte
                    NF.WindowState = FormWindowState.Maximized
                    NF.Show()

                    ' Only when ActualizaEstatusImpresionPedido returns True does the grid show
                    ' "SI", which makes the next click on this order take the reprint path.
                    If ActualizaEstatusImpresionPedido(Pedido) Then
                        RefrescaEstatusImpresionPedidoNew = True
                        NF.Show()
                        If RefrescaEstatusImpresionPedidoNew = True Then
                            Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatusImp").Value = "SI"
                        End If
                    End If

                End If

            End If
        End If

    End Sub


    Private Sub TxtConcepto_GotFocus(sender As Object, e As EventArgs) Handles TxtConcepto.GotFocus
        ' Calls pubResalta on the concept box whenever it gains focus.
        pubResalta(TxtConcepto)
    End Sub


#Region "Reporte Resumido de los Pedidos Sin Inventariar"

    ''' <summary>
    ''' Runs the same filter query as GeneraReportePedidosSinInventariar but inserts one row per
    ''' order into rpt_RepPedidosConInv. The query's computed Importe goes into the Total column and
    ''' its SubTotal alias, taken from costo, goes into SubTotal.
    ''' </summary>
    Private Function GeneraReportePedidosResumido() As Boolean
        On Error GoTo L0
        Dim sSql As String
        Dim Cmd As SqlCommand
        Dim Dr As SqlDataReader

        ' Shares EstableceSqlReporte with the detailed report, so both reports always cover the
        ' same orders for the same filters.
        sSql = EstableceSqlReporte()

        GeneraReportePedidosResumido = False

        Cmd = New SqlCommand(sSql, Glb_cnnServer)
        Dr = Cmd.ExecuteReader

        ' As in the detailed report, the wait cursor covers only the insert loop.
        Cursor = Cursors.WaitCursor

        If Dr.HasRows Then

            Do While Dr.Read

                'Insertando en la Tabla del Reportes Temporal ---------------------------------------------------------------------------
                sSql = ""
                sSql = sSql & " Insert Into                           "
                sSql = sSql & " rpt_RepPedidosConInv (                "
                sSql = sSql & " id_Empresa,                           "
                sSql = sSql & " id_Sucursal,                          "
                sSql = sSql & " LimiteCompras,                        "
                sSql = sSql & " Fecha,                                "
                sSql = sSql & " Pedido,                               "
                sSql = sSql & " Estatus,                              "
                sSql = sSql & " Depto,                                "
                sSql = sSql & " CentroGastos,                         "
                sSql = sSql & " Proveedor,                            "
                sSql = sSql & " NomProveedor,                         "
                sSql = sSql & " Observ1,                              "
                sSql = sSql & " Observ2,                              "
                sSql = sSql & " Cantidad,                             "
                sSql = sSql & " ImpIva,                               "
                sSql = sSql & " SubTotal,                             "
                sSql = sSql & " Total)                                "
                sSql = sSql & " Values  (                             "

                sSql = sSql & "'" & Trim(Dr("id_Empresa")) & "',      "
                sSql = sSql & "'" & Trim(Dr("id_Sucursal")) & "',     "
                sSql = sSql & "'" & Trim(Dr("LimiteCompras")) & "',   "
                sSql = sSql & "'" & Format(Dr("Fecha"), "yyyy/MM/dd") & "',"
                sSql = sSql & "'" & Trim(Dr("Pedido")) & "',          "
                sSql = sSql & "'" & Trim(Dr("Estatus")) & "',         "
                sSql = sSql & "'" & Trim(Dr("Depto")) & "',           "
                sSql = sSql & "'" & Trim(Dr("CentroGastos")) & "',    "
                sSql = sSql & "'" & Trim(Dr("Proveedor")) & "',       "
                sSql = sSql & "'" & Trim(Dr("NomProveedor")) & "',    "
                sSql = sSql & "'" & Trim(Dr("Observ1")) & "',         "
                sSql = sSql & "'" & Trim(Dr("Observ2")) & "',         "
                sSql = sSql & "'" & FormatNumber(Dr("Cantidad"), 2) & "',"
                sSql = sSql & "'" & FormatNumber(Dr("ImpIva"), 2) & "',  "
                sSql = sSql & "'" & FormatNumber(Dr("SubTotal"), 2) & "',"
                sSql = sSql & "'" & FormatNumber(Dr("Importe"), 2) & "') "
                ' A new command is built for each row and runs on Glb_cnnServer while Dr is still
                ' open on it. This depends on that connection allowing a second active command.
                Dim CmdInserta As New SqlCommand(sSql, Glb_cnnServer)
                CmdInserta.ExecuteNonQuery()

            Loop

            ' Set only when at least one row was copied; an empty result returns False and the
            ' viewer is not opened.
            GeneraReportePedidosResumido = True

        End If

        Cursor = Cursors.Default

        Dr.Close()
        Dr = Nothing
        Exit Function
L0:
        Cursor = Cursors.Default
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        GeneraReportePedidosResumido = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraReportePedidosResumido )")
    
        Exit Function
    End Function

    'Boton Reporte Resumido 
    Private Sub BtnReporteResumido_Click(sender As Object, e As EventArgs) Handles BtnReporteResumido.Click

        ' The confirmation text ends with Pedido, the last order picked in the grid, even though
        ' the report uses the filter controls and not that order.
        If MsgBox("Deseas Generar El Reporte Resumido de los Pedidos de Compras Con los Parametros Seleccionados : " & Pedido, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar Reporte de Pedidos De Compras") = MsgBoxResult.Yes Then
            If GeneraReportePedidosResumido() Then
                Dim NF As New FrmReporte

                ' Unlike the single-order report, this file name has no prefix and no module
                ' folder.
                NombreReporteCrystal = "rpt_RepPedidos.rpt"
                NF.Text = "Reporte de Pedidos Sin Inventario Resumido"

                ' The name is appended straight to GlbRutaAccesoReportes with no separator, so
                ' that path must already end in one.
                Reporte.Load(GlbRutaAccesoReportes & NombreReporteCrystal)

                ' Each header value is quoted as a Crystal string literal, as in the single-order
                ' report.
                Reporte.DataDefinition.FormulaFields("Titulo").Text = "'Sistema NetVOficina ( Reporte Resumido de Pedidos de Compras Sin Inventariar )'"
                ' The period is shown day-first for reading, while the query filtered with
                ' year-first text built from the same two pickers.
                Reporte.DataDefinition.FormulaFields("Periodo").Text = "'Periodo Del : " & Format(DpFechaIni.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFin.Value, "dd/MM/yyyy") & "'"
                Reporte.DataDefinition.FormulaFields("Estatus").Text = "'" & Trim(CboEstatusConsulta.Text) & "'"
                Reporte.DataDefinition.FormulaFields("Empresa").Text = "'" & Trim(Glb_Id_Empresa) & "'"
                Reporte.DataDefinition.FormulaFields("Sucursal").Text = "'" & Trim(CboSucursalConsulta.Text) & "'"
                ' LimiteCompra gets empty formula text, so the report receives no value for it.
                Reporte.DataDefinition.FormulaFields("LimiteCompra").Text = ""

                Reporte.Refresh()
                NF.Visor.ReportSource = Reporte
                NF.WindowState = FormWindowState.Maximized
                ' Blocks the UI thread for half a second between preparing the viewer and showing
                ' it.
                Thread.Sleep(500)
                NF.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Joins Pedidos to PedidosTienda and Proveedores through the WHERE clause, so an order with no
    ''' matching store or supplier row is left out. It always limits the result to SININVENT orders
    ''' with a CentroGastos and to the current company.
    ''' </summary>
    Private Function EstableceSqlReporte() As String
        Dim sSql As String

        sSql = ""
        sSql = sSql & " Select P.Fecha,       "
        sSql = sSql & " P.id_Empresa,         "
        sSql = sSql & " P.id_Sucursal,        "
        sSql = sSql & " P.Pedido,             "
        sSql = sSql & " P.Centrogastos,       "
        sSql = sSql & " P.Proveedor,          "
        sSql = sSql & " PR.Nombre As NomProveedor , "
        sSql = sSql & " P.Depto,              "
        sSql = sSql & " P.LimiteCompras,      "
        sSql = sSql & " P.Estatus,            "
        sSql = sSql & " P.Cantidad,           "
        sSql = sSql & " P.Observ1,            "
        sSql = sSql & " P.Observ2,            "
        sSql = sSql & " P.cantidad,           "
        sSql = sSql & " P.costo As SubTotal,  "
        sSql = sSql & " P.impiva,             "
        sSql = sSql & " (P.costo+P.impiva) As Importe         "
        sSql = sSql & " From Pedidos P,                       "
        sSql = sSql & " PedidosTienda PT, Proveedores PR      "
        sSql = sSql & " Where PT.pedido = P.pedido            "
        sSql = sSql & " And P.Proveedor = PR.Proveedor        "
        ' Both date bounds are inclusive and are compared as year/month/day text.
        sSql = sSql & " And Fecha  >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "'"
        sSql = sSql & " And Fecha  <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "'"

        sSql = sSql & " And P.Tipo  = 'SININVENT'                                    "
        sSql = sSql & " And CentroGastos is not null                                  "

        If Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboEstatusConsulta.Text))) >= 1 Then
            ' Doubling single quotes keeps the literal closed, so an input a'b becomes 'a''b'.
            sSql = sSql & " And P.Estatus = '" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "'"
        End If

        ' The company filter has no "all" option; it always uses Glb_Id_Empresa.
        sSql = sSql & " And P.id_Empresa = '" & Replace(Trim(Glb_Id_Empresa), "'", "''") & "'"

        If Trim(UCase(CboSucursalConsulta.Text)) <> "TODAS" And Trim(UCase(CboSucursalConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboSucursalConsulta.Text))) >= 1 Then
            sSql = sSql & " And P.Id_Sucursal = '" & Replace(Trim(CboSucursalConsulta.Text), "'", "''") & "'"
        End If

        ' The supplier filter applies whenever the box holds anything besides spaces.
        If Len(Trim(txtProveedor.Text)) > 0 Then
            sSql = sSql & " And P.Proveedor = '" & Replace(Trim(txtProveedor.Text), "'", "''") & "'"
        End If


        If Trim(UCase(CboCompradorConsulta.Text)) <> "TODAS" And Trim(UCase(CboCompradorConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboCompradorConsulta.Text))) >= 1 Then
            ' Id_Comprador is not qualified with a table alias, so the database resolves it from
            ' whichever joined table has that column.
            sSql = sSql & " And Id_Comprador = '" & Replace(Trim(CboCompradorConsulta.Text), "'", "''") & "'"
        End If

        If Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODAS" And Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODOS" And Len(Trim(UCase(CboDepartamentoConsulta.Text))) >= 1 Then
            sSql = sSql & " And P.Depto = '" & Replace(Trim(CboDepartamentoConsulta.Text), "'", "''") & "'"
        End If

        ' Rows come back grouped by company, branch, date and order, the order both reports
        ' receive them in.
        sSql = sSql & " Order By P.Id_empresa Asc, P.id_sucursal Asc, P.Fecha Asc, P.Pedido Asc   "

        EstableceSqlReporte = sSql
    End Function

#End Region

    ''' <summary>
    ''' Obtiene el estatus actual de un empleado en Nom_Empleados.
    ''' </summary>
    Private Function DameEstatusEmpleado(sIdEmpleado As String) As String
        ' Returns the trimmed Estatus of the employee. It returns "" when the employee is not
        ' found, when the status is NULL (through Coalesce), or when an error is shown.
        Dim Dr As SqlDataReader
        Dim sSql As String
        Dim Cmd As SqlCommand
        DameEstatusEmpleado = ""
        Try
            sSql = ""
            sSql = sSql & " Select Coalesce(ne.Estatus,'') as Estatus "
            sSql = sSql & " From Nom_Empleados ne "
            sSql = sSql & " Where ne.Id_Empleado = @IdEmpleado"
            Cmd = New SqlCommand(sSql, Glb_cnnServer)
            ' The id is passed as a parameter after trimming, so quotes in it need no escaping.
            Cmd.Parameters.AddWithValue("@IdEmpleado", Trim(sIdEmpleado))
            Dr = Cmd.ExecuteReader
            ' Only the first row is read; extra rows for the same id are ignored.
            If Dr.HasRows Then
                Dr.Read()
                DameEstatusEmpleado = Trim(Dr("Estatus").ToString)
            End If
            Dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( DameEstatusEmpleado )")
        End Try
    End Function

    ''' <summary>
    ''' Retorna empleados con estatus distinto a "ACTIVO" que estan en pedidoservicios.
    ''' </summary>
    Private Function DameEmpleadosBajaPedido(sPedido As String) As String
        ' Lists the employees tied to an order's service lines whose status is not ACTIVO, as "id
        ' - name" entries joined by "; ". It returns "" when there are none or on error.
        Dim Dr As SqlDataReader
        Dim sSql As String
        Dim Cmd As SqlCommand
        DameEmpleadosBajaPedido = ""
        Try
            sSql = ""
            sSql = sSql & " Select Distinct ne.Id_Empleado, ne.Nombre "
            sSql = sSql & " From PedidoServicios ps "
            ' Try_Cast yields NULL for a SubLibro that is not numeric, so those service lines find
            ' no employee and drop out of the inner join.
            sSql = sSql & " Inner Join Nom_Empleados ne On Try_Cast(ps.SubLibro as bigint) = ne.Id_Empleado "
            sSql = sSql & " Where ps.Pedido = @Pedido"
            ' UPPER and RTRIM make "activo " count as active; an employee with a NULL Estatus
            ' fails the <> test and is not listed.
            sSql = sSql & " And UPPER(RTRIM(ne.Estatus)) <> 'ACTIVO'"
            Cmd = New SqlCommand(sSql, Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Pedido", Trim(sPedido))
            Dr = Cmd.ExecuteReader
            Do While Dr.Read
                ' The separator is only added before the second and later entries, giving "12 - A;
                ' 15 - B" rather than a leading "; ".
                If DameEmpleadosBajaPedido.Length > 0 Then DameEmpleadosBajaPedido += "; "
                DameEmpleadosBajaPedido += Trim(Dr("Id_Empleado").ToString) & " - " & Trim(Dr("Nombre").ToString)
            Loop
            Dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( DameEmpleadosBajaPedido )")
        End Try
    End Function

    ''' <summary>
    ''' Fills the employee boxes from the selection dialog. If the employee is not active, it offers
    ''' to regenerate their expense accounts.
    ''' </summary>
    Private Sub BtnBuscarEmpleado_Click(sender As Object, e As EventArgs) Handles BtnBuscarEmpleado.Click
        ' On Error Resume Next skips any failing statement and carries on with the next one, so
        ' errors here are never reported.
        On Error Resume Next
        Dim sEstatusEmp As String
        Dim iResp As Integer = 0
        ' The department is handed to the selection form before it opens; the chosen employee
        ' comes back through the Glb_ employee globals.
        frmSelEmpleado_ctatctb.txtDepto.Text = CmbDepartamento.Text
        frmSelEmpleado_ctatctb.ShowDialog()
        frmSelEmpleado_ctatctb.Dispose()
        ' An id of 0 means nothing was selected, so the box is left blank and the status check
        ' below is skipped.
        txt_Id_Empleado.Text = IIf(Glb_Id_Empleado = 0, "", Glb_Id_Empleado)
        txtNomEmpleado.Text = Glb_Nombre_Empleado
        txtCtaCtbEmpleado.Text = Glb_Ctactb_Empleado

        If Len(Trim(txt_Id_Empleado.Text)) > 0 Then
            sEstatusEmp = DameEstatusEmpleado(txt_Id_Empleado.Text)
            ' An empty status, from a missing employee or a lookup error, skips the warning
            ' entirely.
            If Len(sEstatusEmp) > 0 Then
                If UCase(Trim(sEstatusEmp)) <> "ACTIVO" Then
                    If MsgBox("El empleado : " & Trim(txt_Id_Empleado.Text) & " - " & Trim(txtNomEmpleado.Text) &
                               " esta dado de BAJA." & vbCr &
                               "Podras registrar el gasto, pero al enviar el pedido a autorizar sera obligatorio capturar el motivo." & vbCr & vbCr &
                               "Deseas regenerar sus cuentas contables de gastos depuradas para poder seleccionarlas?",
                               MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                               "Empleado dado de baja") = vbYes Then
                        ' The message reports iResp after the call, so the regeneration routine is
                        ' expected to set it to the number of accounts created.
                        If NOM_SP_RegeneraCuentasGtosEmpleado(CLng(txt_Id_Empleado.Text), iResp) Then
                            MsgBox("Se regeneraron " & iResp & " cuenta(s) contable(s) de gastos del empleado",
                                   MsgBoxStyle.Information, "Cuentas regeneradas")
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class

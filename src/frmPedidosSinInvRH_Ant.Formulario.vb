' Lists and edits payroll-type orders ("NOMINA") that carry no inventory, on a two-tab form. The
' index tab is filled by RellenaGrid from the SQL that EstableceSql builds. The detail tab shows
' one order's header, service lines and taxes through TraerDatosPedido, RellenaGridArti and
' RellenaGridImpuestos. Each toolbar button stores an action code in AccionPedidosSinInv, and
' CmdAceptar_Click and CmdCancela_Click later branch on that code. Load must run
' CrearDtDetalleArticulos before any detail fill, because the detail tables get their columns only
' there. Header values are shared with the saving routines through globals such as Pedido,
' Glb_Id_Empresa and EstatusPedido.
Imports System.Data.SqlClient
Imports System.Threading

' Las rutinas del indice, del encabezado y del detalle que esta copia de la forma llama y solo
' tenia frmPedidosSinInvRH (la forma vigente): las mismas, sin los botones de nomina de Microsip
' y prorrateo, que esta copia no tiene.
Partial Public Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    ' Accion en curso (1 nuevo, 2 modificar, 3 consultar, 5 cancelar, 6 actualizar) y renglon del indice
    Private AccionPedidosSinInv As Integer
    ''' <summary>
    ''' Index row of the order chosen by modificar or consultar; cancel and update later restyle
    ''' this row in place instead of reloading the grid.
    ''' </summary>
    Private Fila As Integer
    Private Columna As Integer
    Private NumPedido As String
    ''' <summary>
    ''' Set to True only after ModificaPedidoSinInv saves both header and detail.
    ''' </summary>
    Private Refresca As Boolean
    ''' <summary>
    ''' Status text written into the ColEstatus cell of row Fila after a cancel or an update;
    ''' BtnActualiza sets it to "Actualizad".
    ''' </summary>
    Private EstatusPedidoNew As String
    Private FormatoPedidoNew As String
    Private RefrescaEstatusPedidoNew As Boolean
    Private RefrescaEstatusImpresionPedidoNew As Boolean
    Private NombreReporteCrystal As String

    ''' <summary>
    ''' GridArti is aligned by column position and Grid by column name, so GridArti depends on its
    ''' column order. Under On Error GoTo, the first missing column or index jumps to the message
    ''' and skips every later line, including both font assignments.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo ErrorHandler
        GridArti.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridArti.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridArti.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Grid and GridArti get the same Arial 8.25 regular font.
        GridArti.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        Grid.Columns("ColEstatusImp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColAutorizado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColPedido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoDocto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColRfc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColProveedor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.Columns("ColArticulos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColCantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColSubTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpuestos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("ColImpuestosRet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub

    ''' <summary>
    ''' Builds the in-memory schemas for the order lines (dtDetallePedido and a copy with the same
    ''' 15 columns, dtDetallePedidoTempo) and for the taxes (dtImpuestos). Columns.Add throws on a
    ''' duplicate name, so this runs only once, from Load. Reset clears rows but keeps these
    ''' columns. RellenaGridArti and the Excel import write to names such as "ctactb_Concepto" and
    ''' "Sucursal", which differ in case from the names here. DataColumnCollection resolves them
    ''' through its case-insensitive lookup.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        dtDetallePedido.Columns.Add("Pedido", GetType(String))
        dtDetallePedido.Columns.Add("Renglon", GetType(Integer))
        dtDetallePedido.Columns.Add("ctactb_concepto", GetType(String))
        dtDetallePedido.Columns.Add("sucursal", GetType(String))
        dtDetallePedido.Columns.Add("departamento", GetType(String))
        dtDetallePedido.Columns.Add("concepto", GetType(String))
        dtDetallePedido.Columns.Add("Importe", GetType(Double))
        dtDetallePedido.Columns.Add("Impuestos", GetType(Double))
        dtDetallePedido.Columns.Add("Retenciones", GetType(Double))
        dtDetallePedido.Columns.Add("Subtotal", GetType(Double))
        dtDetallePedido.Columns.Add("Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("ctactb_Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("Nombre_Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("Aplica_Imp", GetType(String))
        dtDetallePedido.Columns.Add("Aplica_Ret", GetType(String))


        ' Has the same columns and types as dtDetallePedido, so rows can move between the two
        ' tables.
        dtDetallePedidoTempo.Columns.Add("Pedido", GetType(String))
        dtDetallePedidoTempo.Columns.Add("Renglon", GetType(Integer))
        dtDetallePedidoTempo.Columns.Add("ctactb_concepto", GetType(String))
        dtDetallePedidoTempo.Columns.Add("sucursal", GetType(String))
        dtDetallePedidoTempo.Columns.Add("departamento", GetType(String))
        dtDetallePedidoTempo.Columns.Add("concepto", GetType(String))
        dtDetallePedidoTempo.Columns.Add("Importe", GetType(Double))
        dtDetallePedidoTempo.Columns.Add("Impuestos", GetType(Double))
        dtDetallePedidoTempo.Columns.Add("Retenciones", GetType(Double))
        dtDetallePedidoTempo.Columns.Add("Subtotal", GetType(Double))
        dtDetallePedidoTempo.Columns.Add("Sublibro", GetType(String))
        dtDetallePedidoTempo.Columns.Add("ctactb_Sublibro", GetType(String))
        dtDetallePedidoTempo.Columns.Add("Nombre_Sublibro", GetType(String))
        dtDetallePedidoTempo.Columns.Add("Aplica_Imp", GetType(String))
        dtDetallePedidoTempo.Columns.Add("Aplica_Ret", GetType(String))

        ' Tax rows per order; only Porc_Impuesto is numeric (Decimal), and it is filled from the
        ' Porc_Imp column in RellenaGridImpuestos.
        dtImpuestos.Columns.Add("Pedido", GetType(String))
        dtImpuestos.Columns.Add("ctactb_Imp", GetType(String))
        dtImpuestos.Columns.Add("Tipo", GetType(String))
        dtImpuestos.Columns.Add("Concepto", GetType(String))
        dtImpuestos.Columns.Add("Porc_Impuesto", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Enables the index toolbar. Every return to the index pairs it with DesActivaOpciones.
    ''' </summary>
    Private Sub ActivaAcciones()
        CmdNuevo.Enabled = True
        CmdModificar.Enabled = True
        CmdConsultar.Enabled = True
        CmdCancelar.Enabled = True
        CmdActualizar.Enabled = True
        CmdRefrescar.Enabled = True
        CmdReporte.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables the accept/cancel pair for the open detail; CmdSalir is turned on here but
    ''' DesActivaOpciones never turns it off.
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
        CmdSalir.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks the index toolbar while a detail action is open, so the action code can't change
    ''' before Aceptar or Cancela runs.
    ''' </summary>
    Private Sub DesActivaAcciones()
        CmdNuevo.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdCancelar.Enabled = False
        CmdActualizar.Enabled = False
        CmdReporte.Enabled = False
        CmdRefrescar.Enabled = False
    End Sub

    ''' <summary>
    ''' CmdSalir is left as it is.
    ''' </summary>
    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub

    ''' <summary>
    ''' Empties the detail tab without touching any Enabled state. Rows.Clear keeps the table
    ''' schemas, and the grids are unbound so they don't show stale rows. CmbMoneda.SelectedIndex =
    ''' 0 throws if the currency combo has no items.
    ''' </summary>
    Private Sub Reset()
        cboSuc.SelectedIndex = -1
        dtDetallePedido.Rows.Clear()
        dtDetallePedidoTempo.Rows.Clear()
        GridArti.DataSource = Nothing
        dtImpuestos.Rows.Clear()
        gridImpuestos.DataSource = Nothing
        TxtPedido.Text = ""
        TxtRenglones.Text = ""
        TxtSubtotal.Text = ""
        TxtTotal.Text = ""
        TxtEstatus.Text = ""
        ' Today's date is assigned directly, so it reads the same under any culture.
        DpFecha.Value = DateTime.Today
        TxtCodProveedor.Text = ""
        TxtNomProveedor.Text = ""
        CmbMoneda.SelectedIndex = 0
        TxtConcepto.Text = ""

    End Sub

    ''' <summary>
    ''' "MODIFICAR" locks branch and currency because the order already exists, and opens the tax
    ''' and concept groups for editing. Any other value, such as "NUEVO" from CmdNuevo, unlocks
    ''' branch and currency and keeps both groups closed. CmdAceptar opens them only after the
    ''' header is inserted.
    ''' </summary>
    Private Sub ActivaControles(ByVal Opcion As String)
        If Opcion = "MODIFICAR" Then
            cboSuc.Enabled = False
            CmbMoneda.Enabled = False
            gpImp.Enabled = True
            gpConceptos.Enabled = True
        Else
            gpImp.Enabled = False
            gpConceptos.Enabled = False
            cboSuc.Enabled = True
            CmbMoneda.Enabled = True
        End If

        ' Date, supplier and concept stay editable in both modes.
        DpFecha.Enabled = True
        TxtCodProveedor.Enabled = True
        BtnBuscaProv.Enabled = True
        TxtConcepto.Enabled = True
    End Sub

    ''' <summary>
    ''' Leaves gpImp and gpConceptos as they are; the callers that need them closed set them on
    ''' their own.
    ''' </summary>
    Private Sub DesActivaControles()
        cboSuc.Enabled = False
        DpFecha.Enabled = False
        TxtCodProveedor.Enabled = False
        BtnBuscaProv.Enabled = False
        CmbMoneda.Enabled = False
        TxtConcepto.Enabled = False
    End Sub

    ''' <summary>
    ''' The permission check runs before On Error is set, so an error inside EvaluarAcciones isn't
    ''' caught by this handler.
    ''' </summary>
    Private Sub frmPedidosSinInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Me.Name, CmdNuevo, CmdModificar, CmdConsultar, CmdCancelar)
        End If

        ' From here on, any error jumps to the handler. Every later step is then skipped,
        ' including CrearDtDetalleArticulos.
        On Error GoTo ErrorHandler
        FormateaGrid()

        NetVariables.BtnCancelar = False

        pubRellenarCboSucursales(cboSuc, False, Glb_TipoSucursales_RH)
        pubRellenarCboSucursales(cboSucDet, False, Glb_TipoSucursales_RH)
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_RH)
        CargaDeptosPedidos_SinInventariar(CboDepartamentoConsulta, True, "NOMINA")
        CargaDeptosPedidos_SinInventariar(CmbDepartamento, False, "NOMINA")
        CboEstatusConsulta.SelectedIndex = 0
        CboEstatusAutorizacionConsulta.SelectedIndex = 0
        CboConsultaPedidoCheque.SelectedIndex = 0
        If CboDepartamentoConsulta.Items.Count > 0 Then
            CboDepartamentoConsulta.Text = "TODOS"
        End If
        CboTipoProv.Text = "PROVEEDOR"
        CboTipoProvAcr.Text = "PROVEEDOR"
        ' Runs last, so the detail tables have columns only if every earlier step succeeded.
        CrearDtDetalleArticulos()
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbCritical, "Error ( Carga Valores ) ")
    End Sub

    ''' <summary>
    ''' Fits the tab, index grid and detail grid to the form height. For example, a form 700 high
    ''' with a 60-high FrameOpciones gives SSTab 600, and a 120-high FrameConsultas then leaves Grid
    ''' 440. Any error while resizing is ignored.
    ''' </summary>
    Private Sub frmPedidosSinInv_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameOpciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - Fra_Pedidos.Height - 60
    End Sub

    ''' <summary>
    ''' Saves the header through PRO_SP_ModificaPedidosCompras with a 47-slot string array built
    ''' from the form controls. It then saves the lines and taxes with
    ''' PRO_SP_ModificaDetallePedidosSinInv. Returns True only when both steps succeed. The header
    ''' call reports failure as a non-zero first element, and in that case the detail step isn't
    ''' attempted.
    ''' </summary>
    Private Function ModificaPedidoSinInv(ByVal Empresa As String, ByVal Sucursal As String, ByVal Pedido As String) As Boolean
        Dim DtsExiste As DataSet
        Dim DtsSql2 As DataSet
        Dim Sql2 As String
        Dim Insertados As Boolean
        Dim estCancelado As Boolean
        Dim sqlDelRelPedidoCheque As String

        ' Sized here, then replaced by the array the stored-procedure wrapper returns.
        Dim Pro_Sp_ModificaPedidosCompras(29) As String
        Dim Parametro(46) As String
        Dim Valores(4) As String

        Try
            ' The date goes out through the shared dpFechaMovto string, not as a Date value.
            dpFechaMovto = Pub_FechayHora_Str(DpFecha.Value, 0)

            Parametro(00) = Glb_Id_Empresa.Trim
            Parametro(01) = cboSuc.Text.Trim
            Parametro(02) = TxtCodProveedor.Text.Trim
            Parametro(03) = ""
            Parametro(04) = dpFechaMovto
            Parametro(05) = "GENERAL"
            Parametro(06) = Glb_Id_Usuario
            Parametro(07) = ""

            ' Numeric zeros stored in this String array become the text "0".
            Parametro(08) = 0
            Parametro(09) = TxtConcepto.Text.Trim

            Parametro(10) = ""
            Parametro(11) = ""
            Parametro(12) = ""
            Parametro(13) = ""
            Parametro(14) = CmbMoneda.Text
            ' Len returns the number of characters and Trim turns it into text, which is compared
            ' numerically with 0. An empty exchange-rate box therefore sends 0, and any other text
            ' is passed through unchanged.
            Parametro(15) = IIf(Trim(Len(txtTC.Text)) = 0, 0, txtTC.Text)

            Parametro(16) = 0
            Parametro(17) = 0
            Parametro(18) = 0
            Parametro(19) = 0
            Parametro(20) = 0
            Parametro(21) = 0
            Parametro(22) = 0
            Parametro(23) = 0
            Parametro(24) = 0
            Parametro(25) = 0
            Parametro(26) = 0
            Parametro(27) = 0
            Parametro(28) = 0

            ' The order number in slot 29 selects which order the procedure updates.
            Parametro(29) = TxtPedido.Text
            Parametro(30) = 0
            Parametro(31) = 0
            Parametro(32) = 0
            Parametro(33) = 0
            Parametro(34) = 0
            Parametro(35) = 0
            Parametro(36) = 0
            Parametro(37) = 0
            Parametro(38) = 0
            Parametro(39) = 0
            Parametro(40) = 0
            Parametro(41) = 0
            Parametro(42) = 0
            Parametro(43) = 0
            Parametro(44) = 0
            Parametro(45) = 0
            Parametro(46) = 0

            Pro_Sp_ModificaPedidosCompras = Conexiones.PRO_SP_ModificaPedidosCompras(Parametro)
            ' Val reads the leading number of the first element, so an empty or non-numeric code
            ' counts as 0, which is success.
            If Val(Pro_Sp_ModificaPedidosCompras(0)) <> 0 Then
                MsgBox("El Pedido  no pudo actualizarse Correctamente, verifique informacion e intente nuevamente ", vbInformation, "Pedido De Compras")
                ModificaPedidoSinInv = False
                Exit Function
            End If

            'Revisamos detalle de pedidos gastos

            If PRO_SP_ModificaDetallePedidosSinInv(dtDetallePedido, dtImpuestos, Trim(TxtPedido.Text)) Then
                ' Detail saved; the jump goes straight to the label below.
                ModificaPedidoSinInv = True
                GoTo Refrescar
            Else
                ModificaPedidoSinInv = False
                Exit Function
            End If

' Reached only when both saves succeed.
Refrescar:
            Refresca = True
            ModificaPedidoSinInv = True

        Catch ex As Exception
            ' Any exception, including one from the detail save, shows a message and returns
            ' False.
            MsgBox(Err.Description, vbCritical, "Error ( ModificaPedidoSinInv )")
            ModificaPedidoSinInv = False
        End Try

    End Function

    ''' <summary>
    ''' Returns one SQL text that joins two halves with UNION ALL. The first half, Cons, has every
    ''' non-CAPTURA order that matches the filters and the DpFechaIni–DpFechaFin range. The second
    ''' half, Pend, has the CAPTURA orders with the same filters but no date limit, so unfinished
    ''' orders always appear. Every text taken from the form has its single quotes doubled before it
    ''' is placed in the SQL.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sql As String
        Dim Cons As String
        Dim Pend As String
        Dim Ordn As String

        sql = ""
        Cons = ""
        Pend = ""
        Ordn = ""

        Cons = ""
        Cons &= " Select                                                        "
        Cons &= " Pe.Fecha,                                                     "
        Cons &= " Pe.Pedido,                                                    "
        Cons &= " Pe.id_empresa,                                                "
        Cons &= " Pe.id_Sucursal,                                               "
        ' Joins each payment linked through RelPedidoPagos as formapago-folio, separated by ", ".
        ' STUFF removes the leading separator, so two payments CH-10 and TR-7 give "CH-10, TR-7".
        ' An order with no payments gets ''.
        Cons &= " Coalesce((Select STUFF(( "
        Cons &= " SELECT ', ' + S.formapago +'-'+ S.folio "
        Cons &= " From solpago S"
        Cons &= " INNER Join RelPedidoPagos R ON R.Movimiento =S.movimiento "
        Cons &= " WHERE R.PEDIDO = Pe.Pedido "
        Cons &= " FOR XML PATH ('')),"
        Cons &= " 1,2,'')),'') RelPago, "
        Cons &= " coalesce(Pe.concepto_gasto,'') concepto_gasto ,               "
        Cons &= " Pe.Depto,                                                     "
        Cons &= " Coalesce(Pe.Poliza,'') Poliza ,  Coalesce(Pe.CPoliza,'') CPoliza, "
        Cons &= " Pe.Tipo,                                                      "
        Cons &= " Pe.Formato,                                                   "
        Cons &= " Pe.Proveedor,                                                 "
        Cons &= " PR.Nombre as NomProv,                                         "
        Cons &= " PR.Rfc,                                                       "
        ' Coalesce yields '' instead of NULL, so RellenaGrid can pass these columns to Trim
        ' without a DBNull.
        Cons &= " Coalesce(Pe.TempAccion,'') as Accion,Coalesce(Pe.TempAutorizado,'') as Autorizado, "
        Cons &= " Pe.CentroGastos,                                              "
        Cons &= " coalesce(Pe.Confirmo,0) as Confirmo,   "
        Cons &= " Coalesce((Select nombre From Gob_Usuarios N Where N.Id= Pe.id_comprador),'') as Comprador,                                              "
        Cons &= " Pe.Solicita,                                                  "
        Cons &= " Pe.Observ1,                                                   "
        Cons &= " Pe.id_autorizacion,                                                   "
        Cons &= " Pe.Estatus,                                                   "
        Cons &= " Pe.EstatusImp,                                                "
        Cons &= " Pe.Fum,                                                       "
        Cons &= " Pe.id_Usuario,                                                "
        Cons &= " Pe.Articulos,                                                 "
        ' Fixed zero columns keep the result shape without querying any receipt data.
        Cons &= " 0 As Boletas,       "
        Cons &= " 0 As PesoBoletas,"
        Cons &= " Pe.Cantidad,                                                  "
        Cons &= " Pe.Subtotal,                                                     "
        Cons &= " Pe.Impuestos,coalesce(Pe.impuestos_ret,0) impuestos_ret,                                                      "
        Cons &= " Pe.Total                                "
        ' With the inner join, an order whose supplier has no Proveedores row in the same company
        ' is left out.
        Cons &= " From Pedidos Pe inner join Proveedores PR on Pe.Proveedor=PR.Proveedor"
        Cons &= " And Pe.Id_Empresa = PR.Id_Empresa "
        Cons &= " Where Pe.Tipo  = 'NOMINA'  and Pe.Estatus <> 'Eliminado' "

        ' A text filter replaces all other filters. It matches any order number containing the
        ' text, without the company, branch or date conditions.
        If TxtFiltro.Text.Trim.Length > 0 Then
            Cons = Cons & "  AND Pe.Pedido like '%" & TxtFiltro.Text.Trim.Replace("'", "''") & "%'"
            ' Pend becomes a copy of the filtered Cons, so both halves have the same conditions
            ' apart from status.
            Pend &= Cons
        Else

            If Trim(UCase(CboEstatusConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusConsulta.Text)) <> "TODOS" And
                 Len(Trim(UCase(CboEstatusConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.estatus     = '" + Trim(CboEstatusConsulta.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboEstatusAutorizacionConsulta.Text)) <> "TODAS" And Trim(UCase(CboEstatusAutorizacionConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboEstatusAutorizacionConsulta.Text))) >= 1 Then
                ' Confirmo is compared as quoted text with whatever the combo shows.
                Cons = Cons & " And Pe.Confirmo    = '" + Trim(CboEstatusAutorizacionConsulta.Text).Replace("'", "''") + "'"
            End If

            Cons = Cons & " And Pe.id_empresa  = '" + Trim(Glb_Id_Empresa).Replace("'", "''") + "'"

            If Trim(UCase(CboSucursalConsulta.Text)) <> "TODAS" And Trim(UCase(CboSucursalConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboSucursalConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.Id_sucursal = '" + Trim(CboSucursalConsulta.Text).Replace("'", "''") + "'"
            End If

            If Len(Trim(txtProveedor.Text)) > 0 Then
                Cons = Cons & " And Pe.Proveedor   = '" + Trim(txtProveedor.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboCompradorConsulta.Text)) <> "TODAS" And Trim(UCase(CboCompradorConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboCompradorConsulta.Text))) >= 1 Then
                ' Id_Comprador is compared with the buyer combo's display text.
                Cons = Cons & " And Id_Comprador   = '" + Trim(CboCompradorConsulta.Text).Replace("'", "''") + "'"
            End If

            If Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODAS" And Trim(UCase(CboDepartamentoConsulta.Text)) <> "TODOS" And
             Len(Trim(UCase(CboDepartamentoConsulta.Text))) >= 1 Then
                Cons = Cons & " And Pe.Depto = '" + Trim(CboDepartamentoConsulta.Text).Replace("'", "''") + "'"
            End If

            ' This is the only filter that isn't uppercased first. "PAGADAS" keeps orders listed
            ' in RelPedidoCheque, and any other non-blank text keeps the rest.
            If Trim(CboConsultaPedidoCheque.Text) <> "TODOS" And Trim(CboConsultaPedidoCheque.Text) <> "TODAS" And
             Trim(CboConsultaPedidoCheque.Text) <> "" Then
                If Trim(CboConsultaPedidoCheque.Text) = "PAGADAS" Then
                    Cons = Cons & " And Pedido in (Select Pedido From RelPedidoCheque)        "
                Else
                    Cons = Cons & " And Pedido Not in (Select Pedido From RelPedidoCheque)    "
                End If
            End If

            ' Pend is copied before the date conditions are added, so CAPTURA orders aren't
            ' limited by date.
            Pend = Pend & Cons

            Cons = Cons & " And Fecha >= '" & Format(DpFechaIni.Value, "yyyy/MM/dd") & "' "
            Cons = Cons & " And Fecha <= '" & Format(DpFechaFin.Value, "yyyy/MM/dd") & "' "
        End If

        ' Final status split: Cons excludes CAPTURA and Pend keeps only CAPTURA, so no order shows
        ' up in both halves.
        Cons = Cons & " and Pe.estatus<>'CAPTURA'"

        Pend = Pend & " and Pe.estatus='CAPTURA'"

        ' Sorts by the outer alias x, newest date and highest order number first within each
        ' company and branch.
        Ordn = " Order By id_empresa, id_sucursal, Fecha Desc, Pedido Desc "

        sql = "Select * from (" & Cons

        ' The CAPTURA part is always added. With a specific status other than CAPTURA, the pending
        ' part asks for two statuses at once and returns no rows.
        sql = sql & " UNION ALL " & Pend

        sql = sql & " ) x " & Ordn

        EstableceSql = sql


    End Function

    ''' <summary>
    ''' Runs EstableceSql and adds one Grid row per record, with 27 values in Grid's column order.
    ''' It colors each row by status, authorization and print state, and moves the progress bar as
    ''' it goes. The quantity and amount totals include every row read, cancelled ones too. A final
    ''' cyan row shows those totals, and the caption shows the number of data rows.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim TotAnti As Decimal
        Dim TotImpAn As Decimal
        Dim TotRel As Decimal
        Dim TotImpReal As Decimal
        Dim TotSald As Decimal

        Dim TotCan As Decimal
        Dim TotSub As Decimal
        Dim TotImp As Decimal
        Dim TotRet As Decimal
        Dim TotTot As Decimal

        On Error GoTo Err_Return
        Dim autoriza As String = ""
        Dim accepta As String = ""
        Dim Sql As String = ""

        Sql = EstableceSql()

        ' ExecuteReader needs the connection from Glb_cnnserver to be open already.
        Dim Cm As New SqlCommand(Sql, Glb_cnnserver)
        Dim Dr As SqlDataReader

        Dim X As Integer = 0


        Dr = Cm.ExecuteReader
        ' The bar restarts at 0 on each refresh.
        Barra.Value = 0

        Me.Cursor = Cursors.WaitCursor
        With Grid
            .Rows.Clear()
            If Dr.HasRows Then
                While Dr.Read
                    ' Uppercased so it matches the upper-case Case labels below, including
                    ' "ACTUALIZAD".
                    Dim Status As String = UCase(Trim(Dr.Item("Estatus")))

                    autoriza = Trim(Dr.Item("Autorizado"))
                    accepta = Trim(Dr.Item("Accion"))


                    ' The values are positional and must follow Grid's column order. Trim on a
                    ' column that comes back NULL throws, which jumps to Err_Return and leaves the
                    ' rows added so far in the grid.
                    .Rows.Add(Trim(accepta),
                              autoriza,
                               Trim(Dr.Item("EstatusImp")),
                               Trim(Dr.Item("Pedido")),
                               Trim(Dr.Item("id_autorizacion")),
                               Trim(Dr.Item("RelPago")),
                               Trim(Dr.Item("id_sucursal")),
                               Format(Dr.Item("fecha"), "dd/MM/yyyy"),
                               Trim(Dr.Item("Poliza")),
                               Trim(Dr.Item("CPoliza")),
                               Trim(Dr.Item("Tipo")),
                               Trim(Dr.Item("Formato")),
                              Trim(
                              Dr.Item("Depto")),
                              Trim(Dr.Item("Estatus")),
                              Trim(Dr.Item("Proveedor")),
                              Trim(Dr.Item("Nomprov")),
                              Trim(Dr.Item("Rfc")),
                              FormatNumber(Dr.Item("Articulos"), 2),
                              FormatNumber(Dr.Item("Cantidad"), 2),
                              FormatNumber(Dr.Item("Subtotal"), 2),
                              FormatNumber(Dr.Item("Impuestos"), 2),
                              FormatNumber(Dr.Item("Impuestos_Ret"), 2),
                              FormatNumber(Dr.Item("Total"), 2),
                              Trim(Dr.Item("Observ1")),
                              Trim(Dr.Item("Comprador")),
                             Format(Dr.Item("fum"), "dd/MM/yyyy HH:mm:ss"),
                             Trim(Dr.Item("Id_Usuario")))

                    ' Every row is added to the totals, whatever its status.
                    TotCan = TotCan + CDec(Dr.Item("Cantidad"))
                    TotSub = TotSub + CDec(Dr.Item("Subtotal"))
                    TotImp = TotImp + CDec(Dr.Item("Impuestos"))
                    TotRet = TotRet + CDec(Dr.Item("Impuestos_Ret"))
                    TotTot = TotTot + CDec(Dr.Item("Total"))


                    ' Cancelled orders (CANCELADO, CANCPOS) are only tinted pink. Other statuses
                    ' are colored by the Select below, and unknown statuses keep the default
                    ' style.
                    If Status <> "CANCELADO" And Status <> "CANCPOS" Then

                        Select Case Status
                            ' A CAPTURA row is gray. Its Pedido cell then shows authorization:
                            ' green for "SI", salmon for "NO" and gray otherwise.
                            Case "CAPTURA"
                                .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                                .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue

                                Select Case UCase(Trim(Dr.Item("Autorizado")))
                                    Case "SI"
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.LightGreen
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.DarkBlue

                                    Case "NO"
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.Salmon
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.Maroon
                                    Case Else
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.BackColor = Color.LightGray
                                        .Rows(.Rows.Count - 1).Cells("ColPedido").Style.ForeColor = Color.DarkBlue
                                End Select

                                ' The trimmed text is compared with the number 0, so VB converts
                                ' it to a number; "12" gives True and "0" gives False. A yellow
                                ' row marks an authorization request. The Pedido cell keeps its
                                ' own color because a cell Style takes precedence over the row's
                                ' DefaultCellStyle.
                                If UCase(Trim(Dr.Item("Id_Autorizacion"))) > 0 Then
                                    .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
                                    .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue

                                End If
                            ' "Actualizad" as saved by BtnActualiza matches here once uppercased,
                            ' and the row turns white.
                            Case "ACTUALIZAD"
                                .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                                .Rows(.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkBlue
                            Case Else
                        End Select

                    Else
                        .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    End If


                    ' Back and fore colors are the same red for "SI", so the cell reads as a solid
                    ' mark instead of text; any other value shows gold.
                    If UCase(Trim(Dr.Item("EstatusImp"))) = "SI" Then
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.BackColor = Color.Red
                        .Rows(.Rows.Count - 1).Cells("colEstatusImp").Style.ForeColor = Color.Red
                    Else
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.BackColor = Color.Gold
                        .Rows(.Rows.Count - 1).Cells("ColEstatusImp").Style.ForeColor = Color.LightYellow
                    End If

                    ' Maximum is kept one above the count so Value never exceeds it, because
                    ' ProgressBar throws when Value is above Maximum. With X = 3, Maximum is 4 and
                    ' Value is 3.
                    X = X + 1
                    Barra.Maximum = X + 1
                    Barra.Value = X
                End While
            End If
            ' Filling the bar marks the end, even when no rows came back.
            Barra.Value = Barra.Maximum

            ' Totals row: 26 empty strings and a "." in the 27th position, then the amount cells
            ' are overwritten by name. It is added even when nothing was found, so Grid always has
            ' at least one row.
            .Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ".")
            .Rows(.Rows.Count - 1).Cells("ColCantidad").Value = FormatNumber(TotCan, 2)
            .Rows(.Rows.Count - 1).Cells("ColImpuestos").Value = FormatNumber(TotImp, 2)
            .Rows(.Rows.Count - 1).Cells("ColImpuestosRet").Value = FormatNumber(TotRet, 2)
            .Rows(.Rows.Count - 1).Cells("ColSubtotal").Value = FormatNumber(TotSub, 2)
            .Rows(.Rows.Count - 1).Cells("ColTotal").Value = FormatNumber(TotTot, 2)

            .Rows(.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
            ' X counts only data rows, not the totals row.
            Text = My.Application.Info.ProductName + " (" & X & ") Pedidos Sin Inventariar Encontrados "

        End With
        Me.Cursor = Cursors.Default
        Dr.Close()
        Dr = Nothing
        Exit Sub
' The reader is closed when it was opened, and the cursor and bar are restored before the message.
Err_Return:
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub CmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()

    End Sub

    ''' <summary>
    ''' Order of steps: the action code and button states are set, then Reset empties the detail.
    ''' Reset doesn't change Enabled, so the controls opened by ActivaControles stay open.
    ''' </summary>
    Private Sub CmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNuevo.Click
        AccionPedidosSinInv = 1

        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles("NUEVO")
        Reset()
        SSTab.SelectedTab = TabPedidos

        Glb_Id_Empresa = Trim(Glb_Id_Empresa)

        ' Only the label is set here; the saved status comes from the insert procedure.
        TxtEstatus.Text = "Captura"

        Text = " ( Nuevo Pedido Sin Inventario ) "


    End Sub

    ''' <summary>
    ''' A non-numeric code clears both supplier fields. A numeric code is looked up, and the
    ''' supplier is rejected unless Glb_EstatusProveedor starts with "NORM". The check reads that
    ''' global right after TraeProveedor, so it depends on the global matching the code just looked
    ''' up.
    ''' </summary>
    Private Sub TxtCodProveedor_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCodProveedor.LostFocus

        On Error Resume Next
        If IsNumeric(TxtCodProveedor.Text) = False Then
            TxtCodProveedor.Text = ""
            TxtNomProveedor.Text = ""

        Else
            TxtNomProveedor.Text = TraeProveedor(Trim(TxtCodProveedor.Text), "", Trim(CboTipoProvAcr.Text))


            ' The first four characters are compared, so "NORMAL" passes and "SUSPENDIDO" is
            ' rejected.
            If Mid(UCase(Trim(Glb_EstatusProveedor)), 1, 4) <> "NORM" Then
                Beep()
                MsgBox("El Proveedor : " & Trim(TxtCodProveedor.Text) & " - " & Trim(TxtNomProveedor.Text) & " No Presenta un Estatus NORMAL", vbCritical, "Proveedor no Valido")
                TxtCodProveedor.Text = ""
                TxtNomProveedor.Text = ""
                TxtCodProveedor.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The selection dialog hands back its choice through Glb_Proveedor. Any error in this sequence
    ''' is ignored.
    ''' </summary>
    Private Sub BtnBuscaProv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscaProv.Click
        On Error Resume Next
        frmSelProveedor.CboTipo.Text = CboTipoProvAcr.Text
        frmSelProveedor.ShowDialog()
        TxtCodProveedor.Text = Glb_Proveedor
        TxtNomProveedor.Text = TraeProveedor(Trim(TxtCodProveedor.Text), "", Trim(CboTipoProvAcr.Text))
        TxtCodProveedor.Focus()
    End Sub

    ''' <summary>
    ''' Loads one order, matched by number and type, into the header controls, then fills its lines
    ''' and taxes. Returns True when at least one row matched; if more than one matched, the last
    ''' one read stays on screen. It also overwrites Glb_Id_Empresa and EstatusPedido, which the
    ''' detail queries and CmdModificar_Click read.
    ''' </summary>
    Private Function TraerDatosPedido(ByVal Pedido1 As String, ByVal Tipo As String) As Boolean
        On Error GoTo L0
        Dim Buscar As String = ""
        Buscar = Buscar & " Select        "
        Buscar = Buscar & " P.id_empresa,   "
        Buscar = Buscar & " P.id_sucursal, S.Id_Sucursal as Id_Suc, "
        Buscar = Buscar & " Coalesce(P.concepto_gasto,'') concepto_gasto,"
        Buscar = Buscar & " Pedido,       "
        Buscar = Buscar & " Tipo,         "
        Buscar = Buscar & " Fecha,        "
        Buscar = Buscar & " proveedor,    "
        Buscar = Buscar & " id_Cliente,   "
        Buscar = Buscar & " Solicita,     "
        Buscar = Buscar & " depto,        "
        Buscar = Buscar & " P.Estatus,      "
        Buscar = Buscar & " id_comprador, "
        Buscar = Buscar & " observ1,      "
        Buscar = Buscar & " observ2,      "
        Buscar = Buscar & " formato,      "
        Buscar = Buscar & " moneda,       "
        Buscar = Buscar & " autonumsuc,   "
        Buscar = Buscar & " P.fum,          "
        Buscar = Buscar & " P.id_usuario,   "
        Buscar = Buscar & " EstatusImp,   "
        Buscar = Buscar & " centrogastos, "
        Buscar = Buscar & " Articulos,    "
        Buscar = Buscar & " RecArticulos, "
        Buscar = Buscar & " Cantidad,     "
        Buscar = Buscar & " RecCantidad,  "
        Buscar = Buscar & " Subtotal,         "
        Buscar = Buscar & " Total,"
        Buscar = Buscar & " RecNeto,      "
        Buscar = Buscar & " RecCosto      "
        ' The left join gives Id_Suc as NULL when the branch has no Gob_Rel_DirEmpSuc row.
        ' Assigning that DBNull to the String SucId then fails, which jumps to L0 and returns
        ' False.
        Buscar = Buscar & " From Pedidos P Left join Gob_Rel_DirEmpSuc S on P.Id_Sucursal= S.id_sucursal and P.Id_Empresa=S.Id_Empresa "
        Buscar = Buscar & " Where Pedido = @Pedido"
        Buscar = Buscar & " And Tipo     = @Tipo"
        Dim cmd As New SqlCommand(Buscar, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Pedido", Trim(Pedido1))
        cmd.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim NumRegistros As Integer = 0
        Dim SucId As String
        If dr.HasRows Then
            Do While dr.Read
                NumRegistros = NumRegistros + 1
                DpFecha.Value = CDate(Format(dr.Item("Fecha"), "dd/MM/yyyy"))
                ' The company comes from the order itself, so RellenaGridArti and later saves use
                ' the order's company.
                Glb_Id_Empresa = Trim(dr.Item("id_empresa"))
                SucId = dr.Item("Id_Suc")
                cboSuc.Text = SucId
                ' Both SelectedText and Text are set, so the department shows even if it isn't one
                ' of the combo items.
                CmbDepartamento.SelectedText = Trim(dr.Item("Depto"))
                CmbDepartamento.Text = Trim(dr.Item("Depto"))
                TxtPedido.Text = Trim(dr.Item("Pedido"))
                DpFecha.Value = Format(DpFecha.Value, "dd/MM/yyyy")
                TxtCodProveedor.Text = Trim(dr.Item("Proveedor"))
                TxtNomProveedor.Text = TraeProveedor(CStr(Trim(dr.Item("Proveedor"))), "", Trim(dr.Item("Tipo")))
                CmbMoneda.Text = Trim(dr.Item("Moneda"))
                TxtEstatus.Text = Trim(dr.Item("Estatus"))
                TxtConcepto.Text = Trim(dr.Item("Observ1"))
                TxtRenglones.Text = FormatNumber(dr.Item("cantidad"), 2)
                TxtSubtotal.Text = FormatNumber(dr.Item("Total"), 2)
                TxtTotal.Text = FormatNumber(dr.Item("Subtotal"), 2)
                ' CmdModificar_Click reads this global to decide whether the order can still be
                ' edited.
                EstatusPedido = Trim(dr.Item("Estatus"))
            Loop
            TraerDatosPedido = True
            ' The lines are loaded after the header because RellenaGridArti filters by
            ' TxtPedido.Text and Glb_Id_Empresa, both set just above.
            RellenaGridArti()
            RellenaGridImpuestos()
        Else
            TraerDatosPedido = False
        End If
        dr.Close()
        dr = Nothing
        Exit Function
' Any error returns False after a message, so callers treat it as an order that wasn't found.
L0:
        dr = Nothing
        TraerDatosPedido = False
        MsgBox(Err.Description, vbOKOnly, "Error (TraerDatosPedido)")
    End Function

    ''' <summary>
    ''' Creates the order header through PRO_SP_InsertaPedidosCompras with a 26-slot array. A few
    ''' slots come from the form, and the rest are fixed texts, zeros or Nothing. Element 2 of the
    ''' result is the error code, and element 0 is the new order number. On success the number goes
    ''' to both the global Pedido and TxtPedido.
    ''' </summary>
    Private Function InsertaPedidoSinInv() As Boolean
        Try
            dpFechaMovto = Pub_FechayHora_Str(DpFecha.Value, 0)
            Dim DatosP(25) As String
            DatosP(0) = Trim(Glb_Id_Empresa)
            DatosP(1) = Trim(cboSuc.Text)
            DatosP(2) = Trim(lblTipoDocto.Text)
            DatosP(3) = dpFechaMovto
            DatosP(4) = Trim(TxtCodProveedor.Text)
            DatosP(5) = "000000"
            ' Numbers assigned to this String array are stored as text, for example "0" and "1".
            DatosP(6) = 0
            DatosP(7) = "GENERAL"
            DatosP(8) = Glb_Id_Usuario
            DatosP(9) = ""
            DatosP(10) = "ORDEN"
            DatosP(11) = Trim(TxtConcepto.Text)
            DatosP(12) = ""
            DatosP(13) = Trim(CmbMoneda.Text)
            DatosP(14) = 1
            DatosP(15) = 0
            DatosP(16) = "XXXXXXXXXX"
            DatosP(17) = "000000000000"
            DatosP(18) = ""
            DatosP(19) = ""
            DatosP(20) = ""
            DatosP(21) = ""
            DatosP(22) = ""
            DatosP(23) = Nothing
            DatosP(24) = Nothing
            DatosP(25) = Nothing
            Dim MId(4) As String
            MId = PRO_SP_InsertaPedidosCompras(DatosP)
            ' Val of an empty or Nothing code is 0, so a missing code is taken as success.
            If Val(MId(2)) = 0 Then
                Pedido = MId(0)
                TxtPedido.Text = MId(0)
                InsertaPedidoSinInv = True
            Else
                MsgBox("El Pedido  no pudo actualizarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Pedido De Compras")
                InsertaPedidoSinInv = False
            End If
        Catch ex As Exception
            InsertaPedidoSinInv = False
            MsgBox(Err.Description, vbOKOnly, "Error ( InsertaPedidoSinInv )")
        End Try
    End Function

    ''' <summary>
    ''' The count check passes even when Grid holds only the totals row. Choosing that row gives an
    ''' empty order number, so TraerDatosPedido finds nothing and the "not found" message appears.
    ''' </summary>
    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidosSinInv = 2
        Pedido = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColTipo").Value.ToString)
        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        ' opcion drops to 0 when the status isn't exactly "Captura" or the order is already
        ' confirmed; either case needs supervisor approval before editing.
        Dim opcion As Integer = 1
        If TraerDatosPedido(Pedido, TipoPedido) Then
            ' Trimmed, case-sensitive comparison with the status text loaded by TraerDatosPedido.
            If Trim(EstatusPedido) <> "Captura" Then
                MsgBox("El pedido seleccionado : " & Pedido & " no presenta un estatus de captura, no es posible modificarlo", vbCritical, "Estatus Incorrecto")
                opcion = 0
            End If
            If Trim(EstatusConfirmoPedido) = "SI" Then
                MsgBox("El Pedido Seleccionado : " & Pedido & " Ya Fue Autorizado, no es Posible Modificarlo", vbCritical, "Estatus Incorrecto")
                opcion = 0
            End If
            If opcion = 0 Then
                ' The supervisor form gets the permission key, and its answer comes back in the
                ' global Supervisor. Setting it back to "NO" makes the next edit ask for approval
                ' again.
                frmSupervisor.txtPermisoAutorizacion.Text = "MODIFICA_PEDSININV"
                frmSupervisor.ShowDialog()
                If Supervisor <> "SI" Then
                    MsgBox("No tienes permiso de realizar esta operacion en el sistema NetVOficina " & Chr(13) & "( Modificaion de pedidos sin inventariae ya autorizados ) ", vbCritical, "Permiso Denegado De Modificacion")
                    ' A denied edit clears the detail and exits, leaving the index buttons as they
                    ' were.
                    Reset()
                    Exit Sub
                Else
                    Supervisor = "NO"
                End If
            End If

            ' Unlike consultar, modificar opens the line and tax groups.
            gpConceptos.Enabled = True
            gpImp.Enabled = True
            ActivaControles("MODIFICAR")
            SSTab.SelectedTab = TabPedidos
            ActivaOpciones()
            DesActivaAcciones()
            OcultaColumnas()

            Me.Text = My.Application.Info.ProductName & "( Modificar Pedido : " & Pedido & " )"
        Else
            MsgBox("El pedido : " & Trim(Pedido) & " no ha sido localizado, refresca los datos", vbCritical, "Pedido no Localizado")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the supplier filter from the selection dialog; the name is shown with a leading space.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub cmdBuscaProvConsulta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscaProvConsulta.Click
        On Error Resume Next
        frmSelProveedor.CboTipo.Text = CboTipoProv.Text
        frmSelProveedor.ShowDialog()
        txtProveedor.Text = Glb_Proveedor
        txtProveedorConsulta.Text = " " & TraeProveedor(Trim(txtProveedor.Text), "", Trim(CboTipoProv.Text))
        txtProveedor.Text = Glb_Proveedor
        CmdRefrescar.Focus()
    End Sub

    ''' <summary>
    ''' Checks company, branch, supplier and department only for a new order (action 1), then runs
    ''' the step that matches the pending action code.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click

        RefrescaEstatusPedidoNew = False

        If AccionPedidosSinInv = 1 Then
            ' Or evaluates both sides, so ExisteEmpresa runs even when the company id is empty.
            If Len(Glb_Id_Empresa) <= 0 Or ExisteEmpresa(Trim(Glb_Id_Empresa)) <= 0 Then
                MsgBox("La Empresa Es obligatoria Para Realizar el Pedido, Verifica que Exista La Empresa Seleccionada", vbInformation, "Empresa Incorrecta")
                Exit Sub
            End If
            If Len(cboSuc.Text) <= 0 Or ExisteSucursal(Trim(Glb_Id_Empresa), Trim(cboSuc.Text)) <= 0 Then
                MsgBox("La Sucursal es obligatoria Para Realizar el pedido, verifica sucursal " & Pedido, vbInformation, "Sucursal Incorrecta")
                Exit Sub
            End If
            If Len(Trim(TxtCodProveedor.Text)) <= 0 Or ExisteProveedor(Trim(TxtCodProveedor.Text)) <= 0 Then
                MsgBox("El proveedor Especificado no existe en la base de datos para Realizar el Pedido, Verifica Proveedor " & Pedido, vbInformation, "Proveedor Incorrecto")
                Exit Sub
            End If
            ' The department is checked only when it exists in the lookup; its combo may be empty.
            If ExisteDeptoCompra(Trim(CmbDepartamento.Text)) <= 0 Then
                MsgBox("El Departamento Especificado no existe en la base de datos para Realizar el Pedido, Verifica Departamento " & Pedido, vbInformation, "Departamento Incorrecto")
                Exit Sub
            End If
        End If

        Select Case AccionPedidosSinInv
            ' After the header is inserted, the action switches to 2, so the next Aceptar saves
            ' changes instead of inserting a second order. The line and tax groups open only now.
            Case 1
                If InsertaPedidoSinInv() = False Then Exit Sub
                AccionPedidosSinInv = 2
                TxtPedido.Text = Trim(Pedido)
                MsgBox("El pedido de compra sin inventariar : " & Trim(Pedido) & " fue creado correctamente " & Pedido, vbInformation, "Pedido : " & Trim(Pedido) & " creado correctamente")
                Cursor = Cursors.Default
                ' The line-entry branch starts with the header's branch.
                cboSucDet.SelectedText = cboSuc.Text
                gpConceptos.Enabled = True
                gpImp.Enabled = True
            ' After asking for confirmation, it saves the header and lines, then returns to a
            ' refreshed index.
            Case 2
                If MsgBox("Deseas modificar el pedido sin inventariar: " & Trim(TxtPedido.Text) & " ?", MsgBoxStyle.YesNo + vbQuestion, "Confirmar modificacion de pedido") = MsgBoxResult.No Then Exit Sub
                If ModificaPedidoSinInv(Trim(Glb_Id_Empresa), Trim(cboSuc.Text), Trim(TxtPedido.Text)) = False Then
                    Exit Sub
                End If
                MsgBox("El pedido sin inventariar: " & Trim(Pedido) & ", de la empresa : " & Trim(Glb_Id_Empresa) & " ha sido modificado ", vbInformation, "Pedido ")
                Reset()
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
                SSTab.SelectedTab = TabIndice
                RellenaGrid()
                Exit Sub
            ' Consult mode has nothing to save, so it only returns to the index.
            Case 3
                Reset()
                SSTab.SelectedTab = TabIndice
                ActivaAcciones()
                DesActivaOpciones()
                DesActivaControles()
            Case 4
                Exit Sub
            ' Cancels with the global Sucursal and Pedido. A zero code in element 0 means success,
            ' and the row at Fila is restyled pink. On failure, element 1 is shown as the message.
            Case 5
                Dim MId(4) As String
                MId = PRO_SP_CancelaPedidosCompras(Trim(Glb_Id_Empresa), Trim(Sucursal), Trim(Pedido))
                If Val(MId(0)) = 0 Then
                    MsgBox("El Pedido de Compra : " & Trim(Pedido) & " Ha Sido Cancelado", vbInformation, "Pedido Cancelado")
                    Grid.Rows.Item(Fila).Cells("ColEstatus").Value = EstatusPedidoNew & ""
                    Grid.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.LightPink
                    Pedido = ""
                Else
                    MsgBox(MId(1), vbInformation, "Pedido De Compras")
                End If
            ' The update runs through BtnActualiza, which asks for its own confirmation.
            Case 6
                BtnActualiza()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the update stored procedure while procesoLoading shows progress on its own thread. The
    ''' box is closed on both outcomes (TerminarHilo), so no path leaves the thread running.
    ''' </summary>
    Private Sub BtnActualiza()
        ' The loading box thread starts before the stored procedure runs, and TerminarHilo closes
        ' it on both results before any message box.
        If MsgBox("Deseas actualizar el pedido de compra  : " & Trim(TxtPedido.Text), vbQuestion + vbYesNo, "Actualizar Pedido") = vbNo Then Exit Sub
        hiloLoading = New Thread(procesoLoading)
        hiloLoading.Start()
        If PRO_SP_ActualizaPedidosComprasSinInv(Glb_Id_Empresa, cboSuc.Text, Trim(TxtPedido.Text)) = True Then
            TerminarHilo()
            MsgBox("El pedido de compra se actualizo satisfactoriamente ", MsgBoxStyle.Information, "Pedido de compra actualizado")
            ' Stored as "Actualizad" so it matches what RellenaGrid colors white after
            ' uppercasing.
            EstatusPedidoNew = "Actualizad"
            FormatoPedidoNew = "ORDEN"
            Reset()
            SSTab.SelectedTab = TabIndice
            DesActivaControles()
            ActivaAcciones()
            DesActivaOpciones()
            ' ColAccion is cleared on the current cell's row, while the status and document cells
            ' are written on Fila.
            Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("ColAccion").Value = ""
            Grid.Rows.Item(Fila).Cells("ColEstatus").Value = EstatusPedidoNew & ""
            Grid.Rows.Item(Fila).Cells("ColTipoDocto").Value = FormatoPedidoNew & ""
            Grid.Rows.Item(Fila).DefaultCellStyle.BackColor = Color.White
        Else
            TerminarHilo()
        End If
    End Sub

    ''' <summary>
    ''' Loads the order's service lines into dtDetallePedido, matched by company and order number,
    ''' and binds it to GridArti. The query aliases columns to the names used by the detail table,
    ''' for example Costo as importe and CostoNeto as Subtotal. NULLs are turned into '' or 0,
    ''' except for Renglon, Concepto, Aplica_Imp and Aplica_Ret.
    ''' </summary>
    Private Sub RellenaGridArti()
        On Error GoTo L0
        Dim Sql As String
        Dim CmdTimeout As Integer
        ' A CommandTimeout of 0 makes the command wait with no time limit.
        CmdTimeout = 0
        Glb_cnnServer.Dispose()
        Sql = ""
        Sql = Sql & "  Select Pedido,Renglon, Concepto,coalesce(ctactb_concepto,'')as ctactb_concepto,"
        Sql = Sql & " Id_Sucursal as Sucursal,Coalesce(Depto,'') as Depto,"
        Sql = Sql & " Costo as importe ,CostoNeto as Subtotal,  Coalesce(impuestos ,0) as Impuestos,"
        Sql = Sql & " Coalesce(retenciones,0) as Retenciones, "
        Sql = Sql & " Coalesce(Sublibro,'') as Sublibro,Coalesce(ctactb_Sublibro,'') as ctactb_Sublibro,"
        Sql = Sql & " Coalesce(Nombre_Sublibro,'') Nombre_Sublibro,Aplica_Imp,Aplica_Ret "
        Sql = Sql & " From PedidoServicios  "
        Sql = Sql & " Where id_empresa = @IdEmpresa"
        Sql = Sql & " And Pedido = @Pedido       "
        Sql = Sql & " Order By Renglon Asc"
        Cursor = Cursors.WaitCursor
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.CommandTimeout = CmdTimeout
        cmd.Parameters.AddWithValue("@IdEmpresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@Pedido", Trim(TxtPedido.Text))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Dim NumRegistros As Integer = 0
        Cursor = Cursors.WaitCursor
        ' Cleared before reading, so a reload doesn't duplicate lines.
        dtDetallePedido.Rows.Clear()
        If dr.HasRows Then
            Do While dr.Read
                RowTemDetalle = dtDetallePedido.NewRow()
                RowTemDetalle("Pedido") = Trim(dr.Item("Pedido"))
                RowTemDetalle("Renglon") = dr.Item("Renglon")
                RowTemDetalle("ctactb_Concepto") = dr.Item("ctactb_Concepto").ToString.Trim
                RowTemDetalle("Sucursal") = dr.Item("Sucursal").ToString.Trim
                RowTemDetalle("Departamento") = dr.Item("Depto").ToString.Trim
                RowTemDetalle("Concepto") = dr.Item("Concepto").ToString.Trim
                RowTemDetalle("ctactb_Sublibro") = dr.Item("ctactb_Sublibro")
                RowTemDetalle("Sublibro") = dr.Item("Sublibro")
                RowTemDetalle("Nombre_Sublibro") = dr.Item("Nombre_Sublibro")
                RowTemDetalle("Importe") = dr.Item("Importe")
                RowTemDetalle("Impuestos") = dr.Item("Impuestos")
                RowTemDetalle("Retenciones") = dr.Item("Retenciones")
                RowTemDetalle("Subtotal") = dr.Item("Subtotal")
                RowTemDetalle("Aplica_Imp") = dr.Item("Aplica_Imp")
                RowTemDetalle("Aplica_Ret") = dr.Item("Aplica_Ret")
                dtDetallePedido.Rows.Add(RowTemDetalle)
            Loop
        End If
        TotalesDetalle()
        Cursor = Cursors.Default
        ' Bound only after the table is filled.
        GridArti.DataSource = dtDetallePedido
        NumRegistros = dtDetallePedido.Rows.Count
        Barra.Value = Barra.Maximum
        Me.Text = My.Application.Info.ProductName & " (" & NumRegistros & ") Renglones "
        dr.Close()
        dr = Nothing
        Exit Sub
' An error shows a message and restores the cursor; any lines already read stay in the table.
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridArti )")
    End Sub

    ''' <summary>
    ''' Loads the order's tax rows into dtImpuestos and binds gridImpuestos. Unlike the lines, these
    ''' are matched by order number only, not by company. Tipo_Imp and Porc_Imp go into the table's
    ''' Tipo and Porc_Impuesto columns.
    ''' </summary>
    Private Sub RellenaGridImpuestos()
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & "  Select Pedido,Coalesce(ctactb_Imp,'') as ctactb_Imp,"
        Sql = Sql & " Coalesce(Tipo_Imp,'') as Tipo_Imp,Coalesce(Concepto,'') as Concepto,Coalesce(Porc_Imp,0) as Porc_Imp"
        Sql = Sql & " From pedidosimpuestos  "
        Sql = Sql & " Where Pedido = @Pedido       "
        Sql = Sql & " Order By Tipo_Imp,Ctactb_Imp Asc"
        Cursor = Cursors.WaitCursor
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Pedido", Trim(TxtPedido.Text))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Cursor = Cursors.WaitCursor
        dtImpuestos.Rows.Clear()
        If dr.HasRows Then
            Do While dr.Read
                RowTemDetalle = dtImpuestos.NewRow()
                RowTemDetalle("Pedido") = dr.Item("Pedido")
                RowTemDetalle("ctactb_Imp") = dr.Item("ctactb_Imp")
                RowTemDetalle("Tipo") = dr.Item("Tipo_Imp")
                RowTemDetalle("Concepto") = dr.Item("Concepto")
                RowTemDetalle("Porc_Impuesto") = dr.Item("Porc_Imp")
                dtImpuestos.Rows.Add(RowTemDetalle)
            Loop
        End If
        TotalesDetalle()
        Cursor = Cursors.Default
        gridImpuestos.DataSource = dtImpuestos
        dr.Close()
        dr = Nothing
        Exit Sub
L0:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGridImp )")
    End Sub

    ''' <summary>
    ''' Every action code goes back to the index with a reload. AccionPedidosSinInv keeps its value
    ''' until the next button sets it.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click

        Select Case AccionPedidosSinInv
            Case 1, 2, 4, 5, 6, 7
                MsgBox("Accion Cancelada", MsgBoxStyle.Exclamation, "Cancelar")
                Reset()
                ActivaAcciones()
                DesActivaOpciones()
            Case 3
                Reset()
                SSTab.SelectedTab = TabIndice
                ActivaAcciones()
                DesActivaOpciones()
        End Select

        Me.Text = My.Application.Info.ProductName
        DesActivaControles()
        SSTab.SelectedTab = TabIndice
        RellenaGrid()
    End Sub

    ''' <summary>
    ''' Clears the action code, then Dispose closes and releases the form.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        AccionPedidosSinInv = 0
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The query supplier filter takes only numeric codes; anything else clears the code and the
    ''' name shown.
    ''' </summary>
    Private Sub txtProveedor_LostFocus(sender As Object, e As EventArgs) Handles txtProveedor.LostFocus

        On Error Resume Next
        If IsNumeric(txtProveedor.Text) = False Then
            txtProveedor.Text = ""
            txtProveedorConsulta.Text = ""
        Else
            txtProveedorConsulta.Text = TraeProveedor(Trim(txtProveedor.Text), "", Trim(CboTipoProv.Text))
        End If

    End Sub

    ''' <summary>
    ''' The check needs more than one row because the totals row is always present, so a grid with
    ''' no orders is refused.
    ''' </summary>
    Private Sub CmdConsultar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdConsultar.Click
        If Grid.Rows.Count <= 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", MsgBoxStyle.Information, "Celda Invalida")
            Exit Sub
        End If
        AccionPedidosSinInv = 3
        Pedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColPedido").Value.ToString)
        TipoPedido = Trim(Grid.Rows(Grid.CurrentCell.RowIndex).Cells.Item("ColTipo").Value.ToString)

        Fila = Grid.CurrentCell.RowIndex
        Columna = Grid.CurrentCell.ColumnIndex
        If TraerDatosPedido(Pedido, TipoPedido) = True Then
            DesActivaControles()
            SSTab.SelectedTab = TabPedidos
            ActivaOpciones()
            DesActivaAcciones()
            ' Consult mode locks the line and tax groups, so the detail is read-only.
            gpConceptos.Enabled = False
            gpImp.Enabled = False
            OcultaColumnas()
            Me.Text = My.Application.Info.ProductName & "( Consultando Pedido " & Trim(Pedido) & " )"
        Else
            MsgBox("El Pedido : " & Trim(Pedido) & " No Ha Sido Localizado, Refresca Los Datos", MsgBoxStyle.Critical, "Pedido no Localizado")
        End If
    End Sub

    ''' <summary>
    ''' Replaces dtDetallePedido with the rows of the first sheet of an Excel workbook, reading
    ''' columns 1 to 15 from row 2 down. Reading stops at the first row whose column 2 is empty: j
    ''' moves on only after a filled row, so that empty row is checked until i passes 3, which is
    ''' four times. With rows 2 to 5 filled and row 6 empty, four lines are loaded. The index Grid
    ''' is also cleared.
    ''' </summary>
    Private Sub ImportExcellToDataGridView(ByVal nombre As String)
        Me.Cursor = Cursors.WaitCursor
        Dim i As Int16 = 0
        Dim j As Int32 = 2

        Try
            XlApp = New Microsoft.Office.Interop.Excel.Application
            Grid.Rows.Clear()
            xlWorkBook = XlApp.Workbooks.Open(Trim(nombre))
            XlApp.ScreenUpdating = False
            xlWorkSheet = xlWorkBook.Worksheets(1)
            xlWorkSheet.Select()
            dtDetallePedido.Rows.Clear()

            ' i counts checks of the same empty row, not separate rows.
            While i <= 3
                If Len(Trim(xlWorkSheet.Cells(j, 2).Value)) = 0 Then
                    i = i + 1
                Else

                    RowTemDetalle = dtDetallePedido.NewRow
                    RowTemDetalle.Item("Pedido") = Trim(xlWorkSheet.Cells(j, 1).Value)
                    ' Renglon goes into an Integer column, so non-numeric text throws and the
                    ' message names row j.
                    RowTemDetalle.Item("Renglon") = Trim(xlWorkSheet.Cells(j, 2).Value)
                    RowTemDetalle.Item("ctactb_Concepto") = Trim(xlWorkSheet.Cells(j, 3).Value)
                    RowTemDetalle.Item("Sucursal") = Trim(xlWorkSheet.Cells(j, 4).Value)
                    RowTemDetalle.Item("Departamento") = Trim(xlWorkSheet.Cells(j, 5).Value)
                    RowTemDetalle.Item("Concepto") = Trim(xlWorkSheet.Cells(j, 6).Value)
                    RowTemDetalle.Item("ctactb_Sublibro") = Trim(xlWorkSheet.Cells(j, 12).Value)
                    RowTemDetalle.Item("Sublibro") = Trim(xlWorkSheet.Cells(j, 11).Value)
                    RowTemDetalle.Item("Nombre_Sublibro") = Trim(xlWorkSheet.Cells(j, 13).Value)
                    ' Val reads only the leading number with a period as decimal point, so "1,500"
                    ' gives 1 and empty text gives 0.
                    RowTemDetalle.Item("Importe") = Val(Trim(xlWorkSheet.Cells(j, 7).Value))
                    RowTemDetalle.Item("Impuestos") = Val(Trim(xlWorkSheet.Cells(j, 8).Value))
                    RowTemDetalle.Item("Retenciones") = Val(Trim(xlWorkSheet.Cells(j, 9).Value))
                    RowTemDetalle.Item("Subtotal") = Val(Trim(xlWorkSheet.Cells(j, 10).Value))
                    RowTemDetalle.Item("Aplica_Imp") = Trim(xlWorkSheet.Cells(j, 14).Value)
                    RowTemDetalle.Item("Aplica_Ret") = Trim(xlWorkSheet.Cells(j, 15).Value)

                    dtDetallePedido.Rows.Add(RowTemDetalle)

                    j = j + 1

                End If
            End While

            GridArti.DataSource = dtDetallePedido
            TotalesDetalle()
            resetArticulo()
            TxtCtactb_Concepto.Focus()

            ' Excel is closed and released on success, and in the Catch only when a workbook was
            ' opened.
            releaseObject()
            Me.Cursor = Cursors.Default
        Catch ex As Exception

            If xlWorkBook Is Nothing <> True Then
                releaseObject()
            End If
            Me.Cursor = Cursors.Default
            MsgBox("Error al importar el archivo (fila " & j & " del Excel): " & ex.Message, MsgBoxStyle.Critical, "Importar Excel")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the workbook, quits Excel, releases each COM object that is still set, and clears the
    ''' fields. If Close or Quit throws, the release calls are skipped but the fields are still
    ''' cleared. GC.Collect runs in Finally in both cases.
    ''' </summary>
    Private Sub releaseObject()
        Try
            xlWorkBook.Close()
            XlApp.Quit()

            If Not xlWorkSheet Is Nothing Then LiberaObjetoCom(xlWorkSheet)
            If Not xlWorkBook Is Nothing Then LiberaObjetoCom(xlWorkBook)
            If Not XlApp Is Nothing Then LiberaObjetoCom(XlApp)
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing

        Catch ex As Exception
            xlWorkBook = Nothing
            XlApp = Nothing
            xlWorkSheet = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub OcultaColumnas()
        Try
            GridArti.Columns("ColPedidoDet").Visible = False
            GridArti.Columns("ColCtaCtb_Concepto").Visible = False
            GridArti.Columns("Colctactb_Sublibro").Visible = False
        Catch ex As Exception
            GridArti.Columns("Pedido").Visible = False
            GridArti.Columns("CtaCtb_Concepto").Visible = False
            GridArti.Columns("ctactb_Sublibro").Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the department clears the concept fields. UsarSublibroEmpleado decides the final
    ''' state of chkSublibro; when it returns False, Glb_Ctactb_Gastos is also emptied.
    ''' </summary>
    Private Sub CmbDepartamento_LostFocus(sender As Object, e As System.EventArgs) Handles CmbDepartamento.LostFocus

        If Len(Trim(CmbDepartamento.Text)) > 0 Then
            chkSublibro.Checked = False
        End If
        TxtCtactb_Concepto.Text = ""
        txtConceptoDetalle.Text = ""

        If Conexiones.UsarSublibroEmpleado(CmbDepartamento.Text) Then
            chkSublibro.Checked = True
        Else
            Glb_Ctactb_Gastos = ""
            chkSublibro.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Set on the loading thread inside MostrarBoxLoading, not on the form's thread.
    ''' </summary>
    Private CajaLoading As Form
    ''' <summary>
    ''' Application.Run gives the box its own message loop on the calling thread and blocks until
    ''' the box is closed.
    ''' </summary>
    Private Sub MostrarBoxLoading()
        CajaLoading = New frmIntroSistema()
        Application.Run(CajaLoading)
    End Sub

    ''' <summary>
    ''' The box is passed as a lambda, so the field is read when the close happens. It may be set by
    ''' the other thread after this call has started.
    ''' </summary>
    Private Sub TerminarHilo()
        CierraCajaEnSuHilo(hiloLoading, Function() CajaLoading)
    End Sub

    ''' <summary>
    ''' Retorna empleados con estatus distinto a "ACTIVO" que estan en pedidoservicios.
    ''' </summary>
    Private Function DameEmpleadosBajaPedido(sPedido As String) As String
        ' Lists the employees linked to an order whose status isn't "ACTIVO", as "id - name" pairs
        ' joined by "; ", for example "12 - ANA; 15 - LUIS". SubLibro is matched to Id_Empleado
        ' through Try_Cast, so lines with a non-numeric SubLibro are left out. Returns "" when
        ' there are none, or after showing an error.
        Dim Dr As SqlDataReader
        Dim sSql As String
        Dim Cmd As SqlCommand
        DameEmpleadosBajaPedido = ""
        Try
            sSql = ""
            sSql = sSql & " Select Distinct ne.Id_Empleado, ne.Nombre "
            sSql = sSql & " From PedidoServicios ps "
            sSql = sSql & " Inner Join Nom_Empleados ne On Try_Cast(ps.SubLibro as bigint) = ne.Id_Empleado "
            sSql = sSql & " Where ps.Pedido = @Pedido"
            sSql = sSql & " And UPPER(RTRIM(ne.Estatus)) <> 'ACTIVO'"
            Cmd = New SqlCommand(sSql, Glb_cnnServer)
            Cmd.Parameters.AddWithValue("@Pedido", Trim(sPedido))
            Dr = Cmd.ExecuteReader
            Do While Dr.Read
                ' A separator is added only before the second and later entries, so the text never
                ' starts with "; ".
                If DameEmpleadosBajaPedido.Length > 0 Then DameEmpleadosBajaPedido += "; "
                DameEmpleadosBajaPedido += Trim(Dr("Id_Empleado").ToString) & " - " & Trim(Dr("Nombre").ToString)
            Loop
            Dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( DameEmpleadosBajaPedido )")
        End Try
    End Function

    ''' <summary>
    ''' Obtiene el estatus actual de un empleado en Nom_Empleados.
    ''' </summary>
    Private Function DameEstatusEmpleado(sIdEmpleado As String) As String
        ' Returns the first status found for the employee, "" when there is no such employee or
        ' the status is NULL, and "" after an error message.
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
            Cmd.Parameters.AddWithValue("@IdEmpleado", Trim(sIdEmpleado))
            Dr = Cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DameEstatusEmpleado = Trim(Dr("Estatus").ToString)
            End If
            Dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( DameEstatusEmpleado )")
        End Try
    End Function
End Class

' Sets up and drives the screen for entering and browsing orders that carry no inventory. At load
' it fills the branch and department combos, formats both grids and builds the empty schemas of
' three in-memory tables: order detail lines, a temporary copy with the same columns, and tax
' rates. Two button groups are switched against each other: the browse actions, and the
' accept/cancel options used while an order is being edited. Reset clears the entry fields and
' tables between orders. ActivaControles and DesActivaControles gate which header fields can be
' edited.
Imports ThoughtWorks.QRCode
Imports GrabarLogOperaciones
Imports System.Data.Odbc
Imports System.Math
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Management
Imports System.Security.Cryptography


Partial Public Class frmPedidosSinInvRH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses elsewhere in the class can bind to their events.
    ''' </summary>
    Private WithEvents BtnExportarAExcel As Button
    Private WithEvents CmdActualizar As Button
    Private WithEvents CmdConsultar As Button
    Private WithEvents CmdCancelar As Button
    Private WithEvents CmdNuevo As Button
    Private WithEvents CmdModificar As Button
    Private WithEvents cmdCargarNomina As System.Windows.Forms.Button
    Private WithEvents cmdProrratear As System.Windows.Forms.Button
    Private WithEvents Button1 As Button

    ''' <summary>
    ''' GridArti is addressed by position, so it needs at least ten columns. On the first failing
    ''' line, control jumps to the message box and the remaining alignments and fonts are not
    ''' applied.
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
        GridArti.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

        ' Grid columns are looked up by name, so a renamed column makes this line fail and stops
        ' the rest of the formatting.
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
    ''' The detail and temporary tables get the same 15 columns in the same order. Adding a column
    ''' name that already exists throws, so this must run only once per form instance; Load calls it
    ''' last.
    ''' </summary>
    Public Sub CrearDtDetalleArticulos()
        dtDetallePedido.Columns.Add("Pedido", GetType(String))
        dtDetallePedido.Columns.Add("Renglon", GetType(Integer))
        dtDetallePedido.Columns.Add("ctactb_concepto", GetType(String))
        dtDetallePedido.Columns.Add("sucursal", GetType(String))
        dtDetallePedido.Columns.Add("departamento", GetType(String))
        dtDetallePedido.Columns.Add("concepto", GetType(String))
        ' Amounts are Double here, while the tax percentage in dtImpuestos below is Decimal.
        dtDetallePedido.Columns.Add("Importe", GetType(Double))
        dtDetallePedido.Columns.Add("Impuestos", GetType(Double))
        dtDetallePedido.Columns.Add("Retenciones", GetType(Double))
        dtDetallePedido.Columns.Add("Subtotal", GetType(Double))
        dtDetallePedido.Columns.Add("Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("ctactb_Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("Nombre_Sublibro", GetType(String))
        dtDetallePedido.Columns.Add("Aplica_Imp", GetType(String))
        dtDetallePedido.Columns.Add("Aplica_Ret", GetType(String))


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

        dtImpuestos.Columns.Add("Pedido", GetType(String))
        dtImpuestos.Columns.Add("ctactb_Imp", GetType(String))
        dtImpuestos.Columns.Add("Tipo", GetType(String))
        dtImpuestos.Columns.Add("Concepto", GetType(String))
        dtImpuestos.Columns.Add("Porc_Impuesto", GetType(Decimal))
    End Sub


    ''' <summary>
    ''' Mirrors DesActivaAcciones; the two are meant to flip the browse buttons as a set.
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
    ''' CmdSalir is enabled here but DesActivaOpciones leaves it untouched, so exit stays available
    ''' after the options are disabled.
    ''' </summary>
    Private Sub ActivaOpciones()
        CmdAceptar.Enabled = True
        CmdCancela.Enabled = True
        CmdSalir.Enabled = True
    End Sub
    Private Sub DesActivaAcciones()
        CmdNuevo.Enabled = False
        CmdModificar.Enabled = False
        CmdConsultar.Enabled = False
        CmdCancelar.Enabled = False
        CmdActualizar.Enabled = False
        CmdReporte.Enabled = False
        CmdRefrescar.Enabled = False
    End Sub
    Private Sub DesActivaOpciones()
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
    End Sub
    ''' <summary>
    ''' Empties the three tables and unbinds the grids. Setting SelectedIndex to 0 on CmbMoneda
    ''' needs at least one item in that combo, or the call throws.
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
    ''' The check is case-sensitive: only "MODIFICAR" opens the tax and concept groups and locks the
    ''' branch and currency. In the other branch cmdCargarNomina and cmdProrratear keep whatever
    ''' state they already had.
    ''' </summary>
    Private Sub ActivaControles(ByVal Opcion As String)
        If Opcion = "MODIFICAR" Then
            cboSuc.Enabled = False
            CmbMoneda.Enabled = False
            gpImp.Enabled = True
            gpConceptos.Enabled = True
            cmdCargarNomina.Enabled = True
            cmdProrratear.Enabled = True
        Else
            gpImp.Enabled = False
            gpConceptos.Enabled = False
            cboSuc.Enabled = True
            CmbMoneda.Enabled = True
        End If

        ' These header fields become editable in either mode.
        DpFecha.Enabled = True
        TxtCodProveedor.Enabled = True
        BtnBuscaProv.Enabled = True
        TxtConcepto.Enabled = True
    End Sub

    ''' <summary>
    ''' It disables cmdCargarNomina and cmdProrratear, but it does not touch gpImp or gpConceptos.
    ''' </summary>
    Private Sub DesActivaControles()
        cboSuc.Enabled = False
        DpFecha.Enabled = False
        TxtCodProveedor.Enabled = False
        cmdCargarNomina.Enabled = False
        cmdProrratear.Enabled = False
        BtnBuscaProv.Enabled = False
        CmbMoneda.Enabled = False
        TxtConcepto.Enabled = False
    End Sub
    Private Sub frmPedidosSinInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button permissions are evaluated only for the "INCLUYENTE" profile, compared after
        ' trimming and upper-casing. The call sits before the error handler is set, so errors
        ' raised here are not routed to the message box below.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Me.Name, CmdNuevo, CmdModificar, CmdConsultar, CmdCancelar)
        End If

        On Error GoTo ErrorHandler
        FormateaGrid()

        NetVariables.BtnCancelar = False

        ' The branch lists come from Glb_TipoSucursales_RH. Only the consultation combo is loaded
        ' with True.
        pubRellenarCboSucursales(cboSuc, False, Glb_TipoSucursales_RH)
        pubRellenarCboSucursales(cboSucDet, False, Glb_TipoSucursales_RH)
        pubRellenarCboSucursales(CboSucursalConsulta, True, Glb_TipoSucursales_RH)
        ' Both department combos are loaded with the "NOMINA" filter.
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
        ' Runs after the combos are loaded. If any earlier step fails, control jumps to the
        ' handler and the tables are left without columns.
        CrearDtDetalleArticulos()
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbCritical, "Error ( Carga Valores ) ")
    End Sub
    ''' <summary>
    ''' Each height is computed from the one above it. For example, a 600-pixel form with a
    ''' 100-pixel FrameOpciones gives an SSTab of 460. A 120-pixel FrameConsultas then gives a Grid
    ''' of 300, and a 200-pixel Fra_Pedidos gives a GridArti of 200. Resume Next lets a failing
    ''' assignment be skipped while the rest still run.
    ''' </summary>
    Private Sub frmPedidosSinInv_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        SSTab.Height = Me.Height - FrameOpciones.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40
        GridArti.Height = SSTab.Height - Fra_Pedidos.Height - 60
    End Sub
End Class

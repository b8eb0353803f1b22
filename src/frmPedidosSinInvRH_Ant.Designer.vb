Partial Class frmPedidosSinInvRH_Ant
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabIndice = New System.Windows.Forms.TabPage()
        Me.TabPedidos = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboSucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboEstatusAutorizacionConsulta = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CboConsultaPedidoCheque = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CboDepartamentoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.CboCompradorConsulta = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CboTipoProv = New System.Windows.Forms.ComboBox()
        Me.txtProveedor = New System.Windows.Forms.TextBox()
        Me.cmdBuscaProvConsulta = New System.Windows.Forms.Button()
        Me.txtProveedorConsulta = New System.Windows.Forms.TextBox()
        Me.CmdNuevo = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdCancelar = New System.Windows.Forms.Button()
        Me.CmdActualizar = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdReporte = New System.Windows.Forms.Button()
        Me.BtnReporteResumido = New System.Windows.Forms.Button()
        Me.BtnReporteDetallado = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Fra_Pedidos = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtPedido = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSuc = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtEstatus = New System.Windows.Forms.TextBox()
        Me.lblTipoDocto = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CboTipoProvAcr = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtCodProveedor = New System.Windows.Forms.TextBox()
        Me.BtnBuscaProv = New System.Windows.Forms.Button()
        Me.TxtNomProveedor = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.gpConceptos = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboSucDet = New System.Windows.Forms.ComboBox()
        Me.chkSublibro = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_Id_Empleado = New System.Windows.Forms.TextBox()
        Me.BtnBuscarEmpleado = New System.Windows.Forms.Button()
        Me.txtNomEmpleado = New System.Windows.Forms.TextBox()
        Me.txtCtaCtbEmpleado = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtCtactb_Concepto = New System.Windows.Forms.TextBox()
        Me.BtnBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtConceptoDetalle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.chk_Apl_Imp = New System.Windows.Forms.CheckBox()
        Me.chk_Apl_Ret = New System.Windows.Forms.CheckBox()
        Me.cmdAgregarDet = New System.Windows.Forms.Button()
        Me.cmdQuitarDet = New System.Windows.Forms.Button()
        Me.gpImp = New System.Windows.Forms.GroupBox()
        Me.rbtnImpuestos = New System.Windows.Forms.RadioButton()
        Me.rbtnRetenciones = New System.Windows.Forms.RadioButton()
        Me.txt_CtactbImpuesto = New System.Windows.Forms.TextBox()
        Me.btnBuscarImpuesto = New System.Windows.Forms.Button()
        Me.txtConceptoImpuesto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_PorcImp = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.gridImpuestos = New System.Windows.Forms.DataGridView()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtRenglones = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSubtotal = New System.Windows.Forms.TextBox()
        Me.txtImpuestos = New System.Windows.Forms.TextBox()
        Me.txtRetenciones = New System.Windows.Forms.TextBox()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.GridArti = New System.Windows.Forms.DataGridView()
        Me.FrameOpciones = New System.Windows.Forms.GroupBox()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.ColAccion = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColAutorizado = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColEstatusImp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Autorizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRelPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCPoliza = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoDocto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreProveedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColArticulos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubtotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImpuestos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImpuestosRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comprador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPedidoImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColctactbImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImpuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorcImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPedidoDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRenglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCtaCtb_Concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSublibro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colctactb_Sublibro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreSublibro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubtotalDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Apl_Imp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Apl_Ret = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridImpuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab.SuspendLayout()
        Me.TabIndice.SuspendLayout()
        Me.TabPedidos.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.Fra_Pedidos.SuspendLayout()
        Me.gpConceptos.SuspendLayout()
        Me.gpImp.SuspendLayout()
        Me.FrameOpciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabIndice)
        Me.SSTab.Controls.Add(Me.TabPedidos)
        Me.SSTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.Size = New System.Drawing.Size(1000, 672)
        Me.SSTab.TabIndex = 0
        '
        'TabIndice
        '
        Me.TabIndice.Controls.Add(Me.Grid)
        Me.TabIndice.Controls.Add(Me.FrameConsultas)
        Me.TabIndice.Text = "Indice"
        Me.TabIndice.UseVisualStyleBackColor = True
        Me.TabIndice.Location = New System.Drawing.Point(4, 22)
        Me.TabIndice.Name = "TabIndice"
        Me.TabIndice.Size = New System.Drawing.Size(992, 646)
        Me.TabIndice.TabIndex = 1
        '
        'TabPedidos
        '
        Me.TabPedidos.Controls.Add(Me.GridArti)
        Me.TabPedidos.Controls.Add(Me.Fra_Pedidos)
        Me.TabPedidos.Text = "Pedido"
        Me.TabPedidos.UseVisualStyleBackColor = True
        Me.TabPedidos.Location = New System.Drawing.Point(4, 22)
        Me.TabPedidos.Name = "TabPedidos"
        Me.TabPedidos.Size = New System.Drawing.Size(992, 646)
        Me.TabPedidos.TabIndex = 2
        '
        'FrameConsultas
        '
        Me.FrameConsultas.Controls.Add(Me.BtnReporteDetallado)
        Me.FrameConsultas.Controls.Add(Me.BtnReporteResumido)
        Me.FrameConsultas.Controls.Add(Me.CmdReporte)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.CmdActualizar)
        Me.FrameConsultas.Controls.Add(Me.CmdCancelar)
        Me.FrameConsultas.Controls.Add(Me.CmdConsultar)
        Me.FrameConsultas.Controls.Add(Me.CmdModificar)
        Me.FrameConsultas.Controls.Add(Me.CmdNuevo)
        Me.FrameConsultas.Controls.Add(Me.txtProveedorConsulta)
        Me.FrameConsultas.Controls.Add(Me.cmdBuscaProvConsulta)
        Me.FrameConsultas.Controls.Add(Me.txtProveedor)
        Me.FrameConsultas.Controls.Add(Me.CboTipoProv)
        Me.FrameConsultas.Controls.Add(Me.Label51)
        Me.FrameConsultas.Controls.Add(Me.CboCompradorConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label50)
        Me.FrameConsultas.Controls.Add(Me.CboDepartamentoConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label49)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltro)
        Me.FrameConsultas.Controls.Add(Me.Label33)
        Me.FrameConsultas.Controls.Add(Me.CboConsultaPedidoCheque)
        Me.FrameConsultas.Controls.Add(Me.Label43)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusAutorizacionConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.CboSucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFin)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIni)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Text = "Consulta"
        Me.FrameConsultas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 3)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(982, 120)
        Me.FrameConsultas.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Del"
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'DpFechaIni
        '
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaIni.Location = New System.Drawing.Point(40, 18)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaIni.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Al"
        Me.Label1.Location = New System.Drawing.Point(150, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 6
        '
        'DpFechaFin
        '
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaFin.Location = New System.Drawing.Point(175, 18)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaFin.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Sucursal"
        Me.Label4.Location = New System.Drawing.Point(290, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        '
        'CboSucursalConsulta
        '
        Me.CboSucursalConsulta.Location = New System.Drawing.Point(345, 18)
        Me.CboSucursalConsulta.Name = "CboSucursalConsulta"
        Me.CboSucursalConsulta.Size = New System.Drawing.Size(90, 21)
        Me.CboSucursalConsulta.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Estatus"
        Me.Label5.Location = New System.Drawing.Point(445, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "Captura", "Actualizad", "Cancelado"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(495, 18)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(110, 21)
        Me.CboEstatusConsulta.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Autorizado"
        Me.Label9.Location = New System.Drawing.Point(615, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 12
        '
        'CboEstatusAutorizacionConsulta
        '
        Me.CboEstatusAutorizacionConsulta.Items.AddRange(New Object() {"TODOS", "SI", "NO", "PENDIENTE"})
        Me.CboEstatusAutorizacionConsulta.Location = New System.Drawing.Point(680, 18)
        Me.CboEstatusAutorizacionConsulta.Name = "CboEstatusAutorizacionConsulta"
        Me.CboEstatusAutorizacionConsulta.Size = New System.Drawing.Size(100, 21)
        Me.CboEstatusAutorizacionConsulta.TabIndex = 13
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Text = "Pagos"
        Me.Label43.Location = New System.Drawing.Point(790, 21)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 14
        '
        'CboConsultaPedidoCheque
        '
        Me.CboConsultaPedidoCheque.Items.AddRange(New Object() {"TODOS", "PAGADAS", "NO PAGADAS"})
        Me.CboConsultaPedidoCheque.Location = New System.Drawing.Point(835, 18)
        Me.CboConsultaPedidoCheque.Name = "CboConsultaPedidoCheque"
        Me.CboConsultaPedidoCheque.Size = New System.Drawing.Size(140, 21)
        Me.CboConsultaPedidoCheque.TabIndex = 15
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Text = "Pedido"
        Me.Label33.Location = New System.Drawing.Point(845, 51)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 16
        '
        'TxtFiltro
        '
        Me.TxtFiltro.Location = New System.Drawing.Point(895, 48)
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.Size = New System.Drawing.Size(80, 20)
        Me.TxtFiltro.TabIndex = 17
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Text = "Depto"
        Me.Label49.Location = New System.Drawing.Point(8, 51)
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 18
        '
        'CboDepartamentoConsulta
        '
        Me.CboDepartamentoConsulta.Location = New System.Drawing.Point(50, 48)
        Me.CboDepartamentoConsulta.Name = "CboDepartamentoConsulta"
        Me.CboDepartamentoConsulta.Size = New System.Drawing.Size(120, 21)
        Me.CboDepartamentoConsulta.TabIndex = 19
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Text = "Comprador"
        Me.Label50.Location = New System.Drawing.Point(180, 51)
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 20
        '
        'CboCompradorConsulta
        '
        Me.CboCompradorConsulta.Items.AddRange(New Object() {"TODOS"})
        Me.CboCompradorConsulta.Location = New System.Drawing.Point(245, 48)
        Me.CboCompradorConsulta.Name = "CboCompradorConsulta"
        Me.CboCompradorConsulta.Size = New System.Drawing.Size(140, 21)
        Me.CboCompradorConsulta.TabIndex = 21
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Text = "Tipo"
        Me.Label51.Location = New System.Drawing.Point(395, 51)
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 22
        '
        'CboTipoProv
        '
        Me.CboTipoProv.Items.AddRange(New Object() {"PROVEEDOR", "ACREEDOR"})
        Me.CboTipoProv.Location = New System.Drawing.Point(430, 48)
        Me.CboTipoProv.Name = "CboTipoProv"
        Me.CboTipoProv.Size = New System.Drawing.Size(110, 21)
        Me.CboTipoProv.TabIndex = 23
        '
        'txtProveedor
        '
        Me.txtProveedor.Location = New System.Drawing.Point(550, 48)
        Me.txtProveedor.Name = "txtProveedor"
        Me.txtProveedor.Size = New System.Drawing.Size(70, 20)
        Me.txtProveedor.TabIndex = 24
        '
        'cmdBuscaProvConsulta
        '
        Me.cmdBuscaProvConsulta.Text = "..."
        Me.cmdBuscaProvConsulta.UseVisualStyleBackColor = True
        Me.cmdBuscaProvConsulta.Location = New System.Drawing.Point(623, 47)
        Me.cmdBuscaProvConsulta.Name = "cmdBuscaProvConsulta"
        Me.cmdBuscaProvConsulta.Size = New System.Drawing.Size(28, 23)
        Me.cmdBuscaProvConsulta.TabIndex = 25
        '
        'txtProveedorConsulta
        '
        Me.txtProveedorConsulta.ReadOnly = True
        Me.txtProveedorConsulta.Location = New System.Drawing.Point(655, 48)
        Me.txtProveedorConsulta.Name = "txtProveedorConsulta"
        Me.txtProveedorConsulta.Size = New System.Drawing.Size(180, 20)
        Me.txtProveedorConsulta.TabIndex = 26
        '
        'CmdNuevo
        '
        Me.CmdNuevo.Text = "&Nuevo"
        Me.CmdNuevo.UseVisualStyleBackColor = True
        Me.CmdNuevo.Location = New System.Drawing.Point(8, 80)
        Me.CmdNuevo.Name = "CmdNuevo"
        Me.CmdNuevo.Size = New System.Drawing.Size(100, 30)
        Me.CmdNuevo.TabIndex = 27
        '
        'CmdModificar
        '
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.UseVisualStyleBackColor = True
        Me.CmdModificar.Location = New System.Drawing.Point(113, 80)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(100, 30)
        Me.CmdModificar.TabIndex = 28
        '
        'CmdConsultar
        '
        Me.CmdConsultar.Text = "C&onsultar"
        Me.CmdConsultar.UseVisualStyleBackColor = True
        Me.CmdConsultar.Location = New System.Drawing.Point(218, 80)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(100, 30)
        Me.CmdConsultar.TabIndex = 29
        '
        'CmdCancelar
        '
        Me.CmdCancelar.Text = "Ca&ncelar"
        Me.CmdCancelar.UseVisualStyleBackColor = True
        Me.CmdCancelar.Location = New System.Drawing.Point(323, 80)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(100, 30)
        Me.CmdCancelar.TabIndex = 30
        '
        'CmdActualizar
        '
        Me.CmdActualizar.Text = "Ac&tualizar"
        Me.CmdActualizar.UseVisualStyleBackColor = True
        Me.CmdActualizar.Location = New System.Drawing.Point(428, 80)
        Me.CmdActualizar.Name = "CmdActualizar"
        Me.CmdActualizar.Size = New System.Drawing.Size(100, 30)
        Me.CmdActualizar.TabIndex = 31
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.UseVisualStyleBackColor = True
        Me.CmdRefrescar.Location = New System.Drawing.Point(533, 80)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(100, 30)
        Me.CmdRefrescar.TabIndex = 32
        '
        'CmdReporte
        '
        Me.CmdReporte.Text = "Im&primir"
        Me.CmdReporte.UseVisualStyleBackColor = True
        Me.CmdReporte.Location = New System.Drawing.Point(638, 80)
        Me.CmdReporte.Name = "CmdReporte"
        Me.CmdReporte.Size = New System.Drawing.Size(100, 30)
        Me.CmdReporte.TabIndex = 33
        '
        'BtnReporteResumido
        '
        Me.BtnReporteResumido.Text = "Rep. Resumido"
        Me.BtnReporteResumido.UseVisualStyleBackColor = True
        Me.BtnReporteResumido.Location = New System.Drawing.Point(743, 80)
        Me.BtnReporteResumido.Name = "BtnReporteResumido"
        Me.BtnReporteResumido.Size = New System.Drawing.Size(100, 30)
        Me.BtnReporteResumido.TabIndex = 34
        '
        'BtnReporteDetallado
        '
        Me.BtnReporteDetallado.Text = "Rep. Detallado"
        Me.BtnReporteDetallado.UseVisualStyleBackColor = True
        Me.BtnReporteDetallado.Location = New System.Drawing.Point(848, 80)
        Me.BtnReporteDetallado.Name = "BtnReporteDetallado"
        Me.BtnReporteDetallado.Size = New System.Drawing.Size(100, 30)
        Me.BtnReporteDetallado.TabIndex = 35
        '
        'Grid
        '
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccion, Me.ColAutorizado, Me.ColEstatusImp, Me.ColPedido, Me.ColId_Autorizacion, Me.ColRelPago, Me.ColSucursal, Me.ColFecha, Me.ColPoliza, Me.ColCPoliza, Me.ColTipo, Me.ColTipoDocto, Me.ColDepartamento, Me.ColEstatus, Me.ColProveedor, Me.ColNombreProveedor, Me.ColRfc, Me.ColArticulos, Me.ColCantidad, Me.ColSubtotal, Me.ColImpuestos, Me.ColImpuestosRet, Me.ColTotal, Me.Comentarios, Me.Comprador, Me.ColFum, Me.ColUsuario})
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ReadOnly = True
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.Location = New System.Drawing.Point(3, 128)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(982, 510)
        Me.Grid.TabIndex = 36
        '
        'Fra_Pedidos
        '
        Me.Fra_Pedidos.Controls.Add(Me.TxtTotal)
        Me.Fra_Pedidos.Controls.Add(Me.txtRetenciones)
        Me.Fra_Pedidos.Controls.Add(Me.txtImpuestos)
        Me.Fra_Pedidos.Controls.Add(Me.TxtSubtotal)
        Me.Fra_Pedidos.Controls.Add(Me.Label11)
        Me.Fra_Pedidos.Controls.Add(Me.TxtRenglones)
        Me.Fra_Pedidos.Controls.Add(Me.Label8)
        Me.Fra_Pedidos.Controls.Add(Me.BtnExportarAExcel)
        Me.Fra_Pedidos.Controls.Add(Me.gpImp)
        Me.Fra_Pedidos.Controls.Add(Me.gpConceptos)
        Me.Fra_Pedidos.Controls.Add(Me.TxtConcepto)
        Me.Fra_Pedidos.Controls.Add(Me.CmbDepartamento)
        Me.Fra_Pedidos.Controls.Add(Me.Label29)
        Me.Fra_Pedidos.Controls.Add(Me.Label28)
        Me.Fra_Pedidos.Controls.Add(Me.TxtNomProveedor)
        Me.Fra_Pedidos.Controls.Add(Me.BtnBuscaProv)
        Me.Fra_Pedidos.Controls.Add(Me.TxtCodProveedor)
        Me.Fra_Pedidos.Controls.Add(Me.Label26)
        Me.Fra_Pedidos.Controls.Add(Me.CboTipoProvAcr)
        Me.Fra_Pedidos.Controls.Add(Me.Label23)
        Me.Fra_Pedidos.Controls.Add(Me.lblTipoDocto)
        Me.Fra_Pedidos.Controls.Add(Me.TxtEstatus)
        Me.Fra_Pedidos.Controls.Add(Me.Label19)
        Me.Fra_Pedidos.Controls.Add(Me.txtTC)
        Me.Fra_Pedidos.Controls.Add(Me.Label56)
        Me.Fra_Pedidos.Controls.Add(Me.CmbMoneda)
        Me.Fra_Pedidos.Controls.Add(Me.Label17)
        Me.Fra_Pedidos.Controls.Add(Me.cboSuc)
        Me.Fra_Pedidos.Controls.Add(Me.Label16)
        Me.Fra_Pedidos.Controls.Add(Me.DpFecha)
        Me.Fra_Pedidos.Controls.Add(Me.Label10)
        Me.Fra_Pedidos.Controls.Add(Me.TxtPedido)
        Me.Fra_Pedidos.Controls.Add(Me.Label13)
        Me.Fra_Pedidos.Text = "Pedido sin inventario de nomina"
        Me.Fra_Pedidos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fra_Pedidos.Location = New System.Drawing.Point(3, 3)
        Me.Fra_Pedidos.Name = "Fra_Pedidos"
        Me.Fra_Pedidos.Size = New System.Drawing.Size(982, 295)
        Me.Fra_Pedidos.TabIndex = 37
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Pedido"
        Me.Label13.Location = New System.Drawing.Point(8, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 38
        '
        'TxtPedido
        '
        Me.TxtPedido.ReadOnly = True
        Me.TxtPedido.Location = New System.Drawing.Point(60, 18)
        Me.TxtPedido.Name = "TxtPedido"
        Me.TxtPedido.Size = New System.Drawing.Size(100, 20)
        Me.TxtPedido.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Fecha"
        Me.Label10.Location = New System.Drawing.Point(170, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 40
        '
        'DpFecha
        '
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFecha.Location = New System.Drawing.Point(215, 18)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(100, 20)
        Me.DpFecha.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Sucursal"
        Me.Label16.Location = New System.Drawing.Point(325, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 42
        '
        'cboSuc
        '
        Me.cboSuc.Location = New System.Drawing.Point(385, 18)
        Me.cboSuc.Name = "cboSuc"
        Me.cboSuc.Size = New System.Drawing.Size(80, 21)
        Me.cboSuc.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Moneda"
        Me.Label17.Location = New System.Drawing.Point(475, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 44
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Items.AddRange(New Object() {"PESOS", "DOLARES"})
        Me.CmbMoneda.Location = New System.Drawing.Point(530, 18)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(90, 21)
        Me.CmbMoneda.TabIndex = 45
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Text = "T.C."
        Me.Label56.Location = New System.Drawing.Point(630, 21)
        Me.Label56.Name = "Label56"
        Me.Label56.TabIndex = 46
        '
        'txtTC
        '
        Me.txtTC.Location = New System.Drawing.Point(665, 18)
        Me.txtTC.Name = "txtTC"
        Me.txtTC.Size = New System.Drawing.Size(60, 20)
        Me.txtTC.TabIndex = 47
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Estatus"
        Me.Label19.Location = New System.Drawing.Point(735, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 48
        '
        'TxtEstatus
        '
        Me.TxtEstatus.ReadOnly = True
        Me.TxtEstatus.Location = New System.Drawing.Point(790, 18)
        Me.TxtEstatus.Name = "TxtEstatus"
        Me.TxtEstatus.Size = New System.Drawing.Size(100, 20)
        Me.TxtEstatus.TabIndex = 49
        '
        'lblTipoDocto
        '
        Me.lblTipoDocto.AutoSize = True
        Me.lblTipoDocto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTipoDocto.Text = "NOMINA"
        Me.lblTipoDocto.Location = New System.Drawing.Point(900, 21)
        Me.lblTipoDocto.Name = "lblTipoDocto"
        Me.lblTipoDocto.TabIndex = 50
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Tipo"
        Me.Label23.Location = New System.Drawing.Point(8, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 51
        '
        'CboTipoProvAcr
        '
        Me.CboTipoProvAcr.Items.AddRange(New Object() {"PROVEEDOR", "ACREEDOR"})
        Me.CboTipoProvAcr.Location = New System.Drawing.Point(60, 46)
        Me.CboTipoProvAcr.Name = "CboTipoProvAcr"
        Me.CboTipoProvAcr.Size = New System.Drawing.Size(100, 21)
        Me.CboTipoProvAcr.TabIndex = 52
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Text = "Proveedor"
        Me.Label26.Location = New System.Drawing.Point(170, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 53
        '
        'TxtCodProveedor
        '
        Me.TxtCodProveedor.Location = New System.Drawing.Point(235, 46)
        Me.TxtCodProveedor.Name = "TxtCodProveedor"
        Me.TxtCodProveedor.Size = New System.Drawing.Size(70, 20)
        Me.TxtCodProveedor.TabIndex = 54
        '
        'BtnBuscaProv
        '
        Me.BtnBuscaProv.Text = "..."
        Me.BtnBuscaProv.UseVisualStyleBackColor = True
        Me.BtnBuscaProv.Location = New System.Drawing.Point(308, 45)
        Me.BtnBuscaProv.Name = "BtnBuscaProv"
        Me.BtnBuscaProv.Size = New System.Drawing.Size(28, 23)
        Me.BtnBuscaProv.TabIndex = 55
        '
        'TxtNomProveedor
        '
        Me.TxtNomProveedor.ReadOnly = True
        Me.TxtNomProveedor.Location = New System.Drawing.Point(340, 46)
        Me.TxtNomProveedor.Name = "TxtNomProveedor"
        Me.TxtNomProveedor.Size = New System.Drawing.Size(190, 20)
        Me.TxtNomProveedor.TabIndex = 56
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Text = "Concepto"
        Me.Label28.Location = New System.Drawing.Point(700, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 57
        '
        'TxtConcepto
        '
        Me.TxtConcepto.Location = New System.Drawing.Point(760, 46)
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(212, 20)
        Me.TxtConcepto.TabIndex = 58
        '
        'gpConceptos
        '
        Me.gpConceptos.Controls.Add(Me.cmdQuitarDet)
        Me.gpConceptos.Controls.Add(Me.cmdAgregarDet)
        Me.gpConceptos.Controls.Add(Me.chk_Apl_Ret)
        Me.gpConceptos.Controls.Add(Me.chk_Apl_Imp)
        Me.gpConceptos.Controls.Add(Me.txtImporte)
        Me.gpConceptos.Controls.Add(Me.Label2)
        Me.gpConceptos.Controls.Add(Me.txtConceptoDetalle)
        Me.gpConceptos.Controls.Add(Me.BtnBuscarConcepto)
        Me.gpConceptos.Controls.Add(Me.TxtCtactb_Concepto)
        Me.gpConceptos.Controls.Add(Me.Label36)
        Me.gpConceptos.Controls.Add(Me.txtCtaCtbEmpleado)
        Me.gpConceptos.Controls.Add(Me.txtNomEmpleado)
        Me.gpConceptos.Controls.Add(Me.BtnBuscarEmpleado)
        Me.gpConceptos.Controls.Add(Me.txt_Id_Empleado)
        Me.gpConceptos.Controls.Add(Me.Label14)
        Me.gpConceptos.Controls.Add(Me.chkSublibro)
        Me.gpConceptos.Controls.Add(Me.cboSucDet)
        Me.gpConceptos.Controls.Add(Me.Label6)
        Me.gpConceptos.Text = "Conceptos de gasto"
        Me.gpConceptos.Enabled = False
        Me.gpConceptos.Location = New System.Drawing.Point(8, 74)
        Me.gpConceptos.Name = "gpConceptos"
        Me.gpConceptos.Size = New System.Drawing.Size(600, 140)
        Me.gpConceptos.TabIndex = 59
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Text = "Depto"
        Me.Label29.Location = New System.Drawing.Point(540, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 60
        '
        'CmbDepartamento
        '
        Me.CmbDepartamento.Location = New System.Drawing.Point(580, 46)
        Me.CmbDepartamento.Name = "CmbDepartamento"
        Me.CmbDepartamento.Size = New System.Drawing.Size(110, 21)
        Me.CmbDepartamento.TabIndex = 61
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Sucursal"
        Me.Label6.Location = New System.Drawing.Point(8, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 62
        '
        'cboSucDet
        '
        Me.cboSucDet.Location = New System.Drawing.Point(70, 18)
        Me.cboSucDet.Name = "cboSucDet"
        Me.cboSucDet.Size = New System.Drawing.Size(80, 21)
        Me.cboSucDet.TabIndex = 63
        '
        'chkSublibro
        '
        Me.chkSublibro.Text = "Sublibro empleado"
        Me.chkSublibro.UseVisualStyleBackColor = True
        Me.chkSublibro.Location = New System.Drawing.Point(165, 18)
        Me.chkSublibro.Name = "chkSublibro"
        Me.chkSublibro.Size = New System.Drawing.Size(150, 20)
        Me.chkSublibro.TabIndex = 64
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Empleado"
        Me.Label14.Location = New System.Drawing.Point(8, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 65
        '
        'txt_Id_Empleado
        '
        Me.txt_Id_Empleado.Location = New System.Drawing.Point(70, 46)
        Me.txt_Id_Empleado.Name = "txt_Id_Empleado"
        Me.txt_Id_Empleado.Size = New System.Drawing.Size(60, 20)
        Me.txt_Id_Empleado.TabIndex = 66
        '
        'BtnBuscarEmpleado
        '
        Me.BtnBuscarEmpleado.Text = "..."
        Me.BtnBuscarEmpleado.UseVisualStyleBackColor = True
        Me.BtnBuscarEmpleado.Location = New System.Drawing.Point(133, 45)
        Me.BtnBuscarEmpleado.Name = "BtnBuscarEmpleado"
        Me.BtnBuscarEmpleado.Size = New System.Drawing.Size(28, 23)
        Me.BtnBuscarEmpleado.TabIndex = 67
        '
        'txtNomEmpleado
        '
        Me.txtNomEmpleado.ReadOnly = True
        Me.txtNomEmpleado.Location = New System.Drawing.Point(165, 46)
        Me.txtNomEmpleado.Name = "txtNomEmpleado"
        Me.txtNomEmpleado.Size = New System.Drawing.Size(260, 20)
        Me.txtNomEmpleado.TabIndex = 68
        '
        'txtCtaCtbEmpleado
        '
        Me.txtCtaCtbEmpleado.ReadOnly = True
        Me.txtCtaCtbEmpleado.Location = New System.Drawing.Point(430, 46)
        Me.txtCtaCtbEmpleado.Name = "txtCtaCtbEmpleado"
        Me.txtCtaCtbEmpleado.Size = New System.Drawing.Size(160, 20)
        Me.txtCtaCtbEmpleado.TabIndex = 69
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Text = "Concepto"
        Me.Label36.Location = New System.Drawing.Point(8, 77)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 70
        '
        'TxtCtactb_Concepto
        '
        Me.TxtCtactb_Concepto.Location = New System.Drawing.Point(70, 74)
        Me.TxtCtactb_Concepto.Name = "TxtCtactb_Concepto"
        Me.TxtCtactb_Concepto.Size = New System.Drawing.Size(150, 20)
        Me.TxtCtactb_Concepto.TabIndex = 71
        '
        'BtnBuscarConcepto
        '
        Me.BtnBuscarConcepto.Text = "..."
        Me.BtnBuscarConcepto.UseVisualStyleBackColor = True
        Me.BtnBuscarConcepto.Location = New System.Drawing.Point(223, 73)
        Me.BtnBuscarConcepto.Name = "BtnBuscarConcepto"
        Me.BtnBuscarConcepto.Size = New System.Drawing.Size(28, 23)
        Me.BtnBuscarConcepto.TabIndex = 72
        '
        'txtConceptoDetalle
        '
        Me.txtConceptoDetalle.ReadOnly = True
        Me.txtConceptoDetalle.Location = New System.Drawing.Point(255, 74)
        Me.txtConceptoDetalle.Name = "txtConceptoDetalle"
        Me.txtConceptoDetalle.Size = New System.Drawing.Size(335, 20)
        Me.txtConceptoDetalle.TabIndex = 73
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Importe"
        Me.Label2.Location = New System.Drawing.Point(8, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 74
        '
        'txtImporte
        '
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImporte.Location = New System.Drawing.Point(70, 102)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(100, 20)
        Me.txtImporte.TabIndex = 75
        '
        'chk_Apl_Imp
        '
        Me.chk_Apl_Imp.Text = "Aplica Imp."
        Me.chk_Apl_Imp.Checked = True
        Me.chk_Apl_Imp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Apl_Imp.UseVisualStyleBackColor = True
        Me.chk_Apl_Imp.Location = New System.Drawing.Point(180, 102)
        Me.chk_Apl_Imp.Name = "chk_Apl_Imp"
        Me.chk_Apl_Imp.Size = New System.Drawing.Size(95, 20)
        Me.chk_Apl_Imp.TabIndex = 76
        '
        'chk_Apl_Ret
        '
        Me.chk_Apl_Ret.Text = "Aplica Ret."
        Me.chk_Apl_Ret.UseVisualStyleBackColor = True
        Me.chk_Apl_Ret.Location = New System.Drawing.Point(280, 102)
        Me.chk_Apl_Ret.Name = "chk_Apl_Ret"
        Me.chk_Apl_Ret.Size = New System.Drawing.Size(95, 20)
        Me.chk_Apl_Ret.TabIndex = 77
        '
        'cmdAgregarDet
        '
        Me.cmdAgregarDet.Text = "Agregar"
        Me.cmdAgregarDet.UseVisualStyleBackColor = True
        Me.cmdAgregarDet.Location = New System.Drawing.Point(410, 98)
        Me.cmdAgregarDet.Name = "cmdAgregarDet"
        Me.cmdAgregarDet.Size = New System.Drawing.Size(85, 28)
        Me.cmdAgregarDet.TabIndex = 78
        '
        'cmdQuitarDet
        '
        Me.cmdQuitarDet.Text = "Quitar"
        Me.cmdQuitarDet.UseVisualStyleBackColor = True
        Me.cmdQuitarDet.Location = New System.Drawing.Point(500, 98)
        Me.cmdQuitarDet.Name = "cmdQuitarDet"
        Me.cmdQuitarDet.Size = New System.Drawing.Size(85, 28)
        Me.cmdQuitarDet.TabIndex = 79
        '
        'gpImp
        '
        Me.gpImp.Controls.Add(Me.gridImpuestos)
        Me.gpImp.Controls.Add(Me.btnDel)
        Me.gpImp.Controls.Add(Me.btnAdd)
        Me.gpImp.Controls.Add(Me.txt_PorcImp)
        Me.gpImp.Controls.Add(Me.Label7)
        Me.gpImp.Controls.Add(Me.txtConceptoImpuesto)
        Me.gpImp.Controls.Add(Me.btnBuscarImpuesto)
        Me.gpImp.Controls.Add(Me.txt_CtactbImpuesto)
        Me.gpImp.Controls.Add(Me.rbtnRetenciones)
        Me.gpImp.Controls.Add(Me.rbtnImpuestos)
        Me.gpImp.Text = "Impuestos y retenciones"
        Me.gpImp.Enabled = False
        Me.gpImp.Location = New System.Drawing.Point(614, 74)
        Me.gpImp.Name = "gpImp"
        Me.gpImp.Size = New System.Drawing.Size(360, 210)
        Me.gpImp.TabIndex = 80
        '
        'rbtnImpuestos
        '
        Me.rbtnImpuestos.Text = "Impuestos"
        Me.rbtnImpuestos.Checked = True
        Me.rbtnImpuestos.UseVisualStyleBackColor = True
        Me.rbtnImpuestos.Location = New System.Drawing.Point(8, 18)
        Me.rbtnImpuestos.Name = "rbtnImpuestos"
        Me.rbtnImpuestos.Size = New System.Drawing.Size(90, 20)
        Me.rbtnImpuestos.TabIndex = 81
        '
        'rbtnRetenciones
        '
        Me.rbtnRetenciones.Text = "Retenciones"
        Me.rbtnRetenciones.UseVisualStyleBackColor = True
        Me.rbtnRetenciones.Location = New System.Drawing.Point(100, 18)
        Me.rbtnRetenciones.Name = "rbtnRetenciones"
        Me.rbtnRetenciones.Size = New System.Drawing.Size(100, 20)
        Me.rbtnRetenciones.TabIndex = 82
        '
        'txt_CtactbImpuesto
        '
        Me.txt_CtactbImpuesto.Location = New System.Drawing.Point(8, 44)
        Me.txt_CtactbImpuesto.Name = "txt_CtactbImpuesto"
        Me.txt_CtactbImpuesto.Size = New System.Drawing.Size(120, 20)
        Me.txt_CtactbImpuesto.TabIndex = 83
        '
        'btnBuscarImpuesto
        '
        Me.btnBuscarImpuesto.Text = "..."
        Me.btnBuscarImpuesto.UseVisualStyleBackColor = True
        Me.btnBuscarImpuesto.Location = New System.Drawing.Point(131, 43)
        Me.btnBuscarImpuesto.Name = "btnBuscarImpuesto"
        Me.btnBuscarImpuesto.Size = New System.Drawing.Size(28, 23)
        Me.btnBuscarImpuesto.TabIndex = 84
        '
        'txtConceptoImpuesto
        '
        Me.txtConceptoImpuesto.ReadOnly = True
        Me.txtConceptoImpuesto.Location = New System.Drawing.Point(163, 44)
        Me.txtConceptoImpuesto.Name = "txtConceptoImpuesto"
        Me.txtConceptoImpuesto.Size = New System.Drawing.Size(188, 20)
        Me.txtConceptoImpuesto.TabIndex = 85
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Tasa %"
        Me.Label7.Location = New System.Drawing.Point(8, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 86
        '
        'txt_PorcImp
        '
        Me.txt_PorcImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PorcImp.Location = New System.Drawing.Point(60, 72)
        Me.txt_PorcImp.Name = "txt_PorcImp"
        Me.txt_PorcImp.Size = New System.Drawing.Size(60, 20)
        Me.txt_PorcImp.TabIndex = 87
        '
        'btnAdd
        '
        Me.btnAdd.Text = "Agregar"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Location = New System.Drawing.Point(130, 68)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 28)
        Me.btnAdd.TabIndex = 88
        '
        'btnDel
        '
        Me.btnDel.Text = "Quitar"
        Me.btnDel.UseVisualStyleBackColor = True
        Me.btnDel.Location = New System.Drawing.Point(215, 68)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(80, 28)
        Me.btnDel.TabIndex = 89
        '
        'gridImpuestos
        '
        Me.gridImpuestos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPedidoImp, Me.ColctactbImp, Me.ColTipoImp, Me.ColImpuesto, Me.ColPorcImp})
        Me.gridImpuestos.AllowUserToAddRows = False
        Me.gridImpuestos.AllowUserToDeleteRows = False
        Me.gridImpuestos.ReadOnly = True
        Me.gridImpuestos.AutoGenerateColumns = False
        Me.gridImpuestos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridImpuestos.RowHeadersWidth = 25
        Me.gridImpuestos.Location = New System.Drawing.Point(8, 100)
        Me.gridImpuestos.Name = "gridImpuestos"
        Me.gridImpuestos.Size = New System.Drawing.Size(344, 102)
        Me.gridImpuestos.TabIndex = 90
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.Text = "Importar Excel"
        Me.BtnExportarAExcel.UseVisualStyleBackColor = True
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(258, 222)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(130, 28)
        Me.BtnExportarAExcel.TabIndex = 93
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Renglones"
        Me.Label8.Location = New System.Drawing.Point(8, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 95
        '
        'TxtRenglones
        '
        Me.TxtRenglones.ReadOnly = True
        Me.TxtRenglones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtRenglones.Location = New System.Drawing.Point(70, 258)
        Me.TxtRenglones.Name = "TxtRenglones"
        Me.TxtRenglones.Size = New System.Drawing.Size(60, 20)
        Me.TxtRenglones.TabIndex = 96
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Importe / Imp. / Ret. / Total"
        Me.Label11.Location = New System.Drawing.Point(140, 261)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 97
        '
        'TxtSubtotal
        '
        Me.TxtSubtotal.ReadOnly = True
        Me.TxtSubtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSubtotal.Location = New System.Drawing.Point(300, 258)
        Me.TxtSubtotal.Name = "TxtSubtotal"
        Me.TxtSubtotal.Size = New System.Drawing.Size(75, 20)
        Me.TxtSubtotal.TabIndex = 98
        '
        'txtImpuestos
        '
        Me.txtImpuestos.ReadOnly = True
        Me.txtImpuestos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImpuestos.Location = New System.Drawing.Point(378, 258)
        Me.txtImpuestos.Name = "txtImpuestos"
        Me.txtImpuestos.Size = New System.Drawing.Size(75, 20)
        Me.txtImpuestos.TabIndex = 99
        '
        'txtRetenciones
        '
        Me.txtRetenciones.ReadOnly = True
        Me.txtRetenciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRetenciones.Location = New System.Drawing.Point(456, 258)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(75, 20)
        Me.txtRetenciones.TabIndex = 100
        '
        'TxtTotal
        '
        Me.TxtTotal.ReadOnly = True
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotal.Location = New System.Drawing.Point(534, 258)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.Size = New System.Drawing.Size(75, 20)
        Me.TxtTotal.TabIndex = 101
        '
        'GridArti
        '
        Me.GridArti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPedidoDet, Me.ColRenglon, Me.ColDepto, Me.ColSucDet, Me.ColCtaCtb_Concepto, Me.ColDescripcion, Me.ColSublibro, Me.Colctactb_Sublibro, Me.ColNombreSublibro, Me.ColImporte, Me.ColImp, Me.ColRet, Me.ColSubtotalDet, Me.Col_Apl_Imp, Me.Col_Apl_Ret})
        Me.GridArti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridArti.AllowUserToAddRows = False
        Me.GridArti.AllowUserToDeleteRows = False
        Me.GridArti.ReadOnly = True
        Me.GridArti.AutoGenerateColumns = False
        Me.GridArti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridArti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridArti.RowHeadersWidth = 25
        Me.GridArti.Location = New System.Drawing.Point(3, 302)
        Me.GridArti.Name = "GridArti"
        Me.GridArti.Size = New System.Drawing.Size(982, 336)
        Me.GridArti.TabIndex = 102
        '
        'FrameOpciones
        '
        Me.FrameOpciones.Controls.Add(Me.Barra)
        Me.FrameOpciones.Controls.Add(Me.CmdSalir)
        Me.FrameOpciones.Controls.Add(Me.CmdCancela)
        Me.FrameOpciones.Controls.Add(Me.CmdAceptar)
        Me.FrameOpciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameOpciones.Name = "FrameOpciones"
        Me.FrameOpciones.Size = New System.Drawing.Size(1000, 60)
        Me.FrameOpciones.TabIndex = 104
        '
        'CmdAceptar
        '
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.UseVisualStyleBackColor = True
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.Location = New System.Drawing.Point(8, 18)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(100, 32)
        Me.CmdAceptar.TabIndex = 105
        '
        'CmdCancela
        '
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.UseVisualStyleBackColor = True
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.Location = New System.Drawing.Point(113, 18)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(100, 32)
        Me.CmdCancela.TabIndex = 106
        '
        'CmdSalir
        '
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.UseVisualStyleBackColor = True
        Me.CmdSalir.Location = New System.Drawing.Point(218, 18)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(100, 32)
        Me.CmdSalir.TabIndex = 107
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(330, 24)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(300, 20)
        Me.Barra.TabIndex = 108
        '
        'ColAccion
        '
        Me.ColAccion.HeaderText = "Accion"
        Me.ColAccion.Name = "ColAccion"
        Me.ColAccion.Width = 60
        '
        'ColAutorizado
        '
        Me.ColAutorizado.HeaderText = "Autorizado"
        Me.ColAutorizado.Name = "ColAutorizado"
        Me.ColAutorizado.Width = 70
        '
        'ColEstatusImp
        '
        Me.ColEstatusImp.HeaderText = "Imp."
        Me.ColEstatusImp.Name = "ColEstatusImp"
        Me.ColEstatusImp.Width = 45
        '
        'ColPedido
        '
        Me.ColPedido.HeaderText = "Pedido"
        Me.ColPedido.Name = "ColPedido"
        Me.ColPedido.Width = 80
        '
        'ColId_Autorizacion
        '
        Me.ColId_Autorizacion.HeaderText = "Id Aut."
        Me.ColId_Autorizacion.Name = "ColId_Autorizacion"
        Me.ColId_Autorizacion.Width = 55
        '
        'ColRelPago
        '
        Me.ColRelPago.HeaderText = "Pagos"
        Me.ColRelPago.Name = "ColRelPago"
        Me.ColRelPago.Width = 90
        '
        'ColSucursal
        '
        Me.ColSucursal.HeaderText = "Suc."
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.Width = 45
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 75
        '
        'ColPoliza
        '
        Me.ColPoliza.HeaderText = "Poliza"
        Me.ColPoliza.Name = "ColPoliza"
        Me.ColPoliza.Width = 70
        '
        'ColCPoliza
        '
        Me.ColCPoliza.HeaderText = "Pol. Canc."
        Me.ColCPoliza.Name = "ColCPoliza"
        Me.ColCPoliza.Width = 70
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 65
        '
        'ColTipoDocto
        '
        Me.ColTipoDocto.HeaderText = "Docto."
        Me.ColTipoDocto.Name = "ColTipoDocto"
        Me.ColTipoDocto.Width = 60
        '
        'ColDepartamento
        '
        Me.ColDepartamento.HeaderText = "Depto"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 80
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 75
        '
        'ColProveedor
        '
        Me.ColProveedor.HeaderText = "Prov."
        Me.ColProveedor.Name = "ColProveedor"
        Me.ColProveedor.Width = 55
        '
        'ColNombreProveedor
        '
        Me.ColNombreProveedor.HeaderText = "Nombre Proveedor"
        Me.ColNombreProveedor.Name = "ColNombreProveedor"
        Me.ColNombreProveedor.Width = 180
        '
        'ColRfc
        '
        Me.ColRfc.HeaderText = "RFC"
        Me.ColRfc.Name = "ColRfc"
        Me.ColRfc.Width = 100
        '
        'ColArticulos
        '
        Me.ColArticulos.HeaderText = "Renglones"
        Me.ColArticulos.Name = "ColArticulos"
        Me.ColArticulos.Width = 65
        '
        'ColCantidad
        '
        Me.ColCantidad.HeaderText = "Cantidad"
        Me.ColCantidad.Name = "ColCantidad"
        Me.ColCantidad.Width = 70
        '
        'ColSubtotal
        '
        Me.ColSubtotal.HeaderText = "Subtotal"
        Me.ColSubtotal.Name = "ColSubTotal"
        Me.ColSubtotal.Width = 85
        '
        'ColImpuestos
        '
        Me.ColImpuestos.HeaderText = "Impuestos"
        Me.ColImpuestos.Name = "ColImpuestos"
        Me.ColImpuestos.Width = 80
        '
        'ColImpuestosRet
        '
        Me.ColImpuestosRet.HeaderText = "Retenciones"
        Me.ColImpuestosRet.Name = "ColImpuestosRet"
        Me.ColImpuestosRet.Width = 80
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 90
        '
        'Comentarios
        '
        Me.Comentarios.HeaderText = "Concepto"
        Me.Comentarios.Name = "Comentarios"
        Me.Comentarios.Width = 200
        '
        'Comprador
        '
        Me.Comprador.HeaderText = "Comprador"
        Me.Comprador.Name = "Comprador"
        Me.Comprador.Width = 120
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 120
        '
        'ColUsuario
        '
        Me.ColUsuario.HeaderText = "Usuario"
        Me.ColUsuario.Name = "ColUsuario"
        Me.ColUsuario.Width = 60
        '
        'ColPedidoImp
        '
        Me.ColPedidoImp.DataPropertyName = "Pedido"
        Me.ColPedidoImp.HeaderText = "Pedido"
        Me.ColPedidoImp.Name = "ColPedidoImp"
        Me.ColPedidoImp.Width = 70
        '
        'ColctactbImp
        '
        Me.ColctactbImp.DataPropertyName = "ctactb_Imp"
        Me.ColctactbImp.HeaderText = "Cuenta"
        Me.ColctactbImp.Name = "ColctactbImp"
        Me.ColctactbImp.Width = 90
        '
        'ColTipoImp
        '
        Me.ColTipoImp.DataPropertyName = "Tipo"
        Me.ColTipoImp.HeaderText = "Tipo"
        Me.ColTipoImp.Name = "ColTipoImp"
        Me.ColTipoImp.Width = 40
        '
        'ColImpuesto
        '
        Me.ColImpuesto.DataPropertyName = "Concepto"
        Me.ColImpuesto.HeaderText = "Concepto"
        Me.ColImpuesto.Name = "ColImpuesto"
        Me.ColImpuesto.Width = 80
        '
        'ColPorcImp
        '
        Me.ColPorcImp.DataPropertyName = "Porc_Impuesto"
        Me.ColPorcImp.HeaderText = "%"
        Me.ColPorcImp.Name = "ColPorcImp"
        Me.ColPorcImp.Width = 50
        '
        'ColPedidoDet
        '
        Me.ColPedidoDet.DataPropertyName = "Pedido"
        Me.ColPedidoDet.HeaderText = "Pedido"
        Me.ColPedidoDet.Name = "ColPedidoDet"
        Me.ColPedidoDet.Width = 70
        '
        'ColRenglon
        '
        Me.ColRenglon.DataPropertyName = "Renglon"
        Me.ColRenglon.HeaderText = "Ren."
        Me.ColRenglon.Name = "ColRenglon"
        Me.ColRenglon.Width = 40
        '
        'ColDepto
        '
        Me.ColDepto.DataPropertyName = "departamento"
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 80
        '
        'ColSucDet
        '
        Me.ColSucDet.DataPropertyName = "sucursal"
        Me.ColSucDet.HeaderText = "Suc."
        Me.ColSucDet.Name = "ColSucDet"
        Me.ColSucDet.Width = 45
        '
        'ColCtaCtb_Concepto
        '
        Me.ColCtaCtb_Concepto.DataPropertyName = "ctactb_concepto"
        Me.ColCtaCtb_Concepto.HeaderText = "Cuenta"
        Me.ColCtaCtb_Concepto.Name = "ColCtaCtb_Concepto"
        Me.ColCtaCtb_Concepto.Width = 120
        '
        'ColDescripcion
        '
        Me.ColDescripcion.DataPropertyName = "concepto"
        Me.ColDescripcion.HeaderText = "Concepto"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.Width = 220
        '
        'ColSublibro
        '
        Me.ColSublibro.DataPropertyName = "Sublibro"
        Me.ColSublibro.HeaderText = "Empleado"
        Me.ColSublibro.Name = "ColSublibro"
        Me.ColSublibro.Width = 65
        '
        'Colctactb_Sublibro
        '
        Me.Colctactb_Sublibro.DataPropertyName = "ctactb_Sublibro"
        Me.Colctactb_Sublibro.HeaderText = "Cta. Empleado"
        Me.Colctactb_Sublibro.Name = "Colctactb_Sublibro"
        Me.Colctactb_Sublibro.Width = 110
        '
        'ColNombreSublibro
        '
        Me.ColNombreSublibro.DataPropertyName = "Nombre_Sublibro"
        Me.ColNombreSublibro.HeaderText = "Nombre"
        Me.ColNombreSublibro.Name = "ColNombreSublibro"
        Me.ColNombreSublibro.Width = 200
        '
        'ColImporte
        '
        Me.ColImporte.DataPropertyName = "Importe"
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 90
        '
        'ColImp
        '
        Me.ColImp.DataPropertyName = "Impuestos"
        Me.ColImp.HeaderText = "Impuestos"
        Me.ColImp.Name = "ColImp"
        Me.ColImp.Width = 80
        '
        'ColRet
        '
        Me.ColRet.DataPropertyName = "Retenciones"
        Me.ColRet.HeaderText = "Retenciones"
        Me.ColRet.Name = "ColRet"
        Me.ColRet.Width = 80
        '
        'ColSubtotalDet
        '
        Me.ColSubtotalDet.DataPropertyName = "Subtotal"
        Me.ColSubtotalDet.HeaderText = "Subtotal"
        Me.ColSubtotalDet.Name = "ColSubtotalDet"
        Me.ColSubtotalDet.Width = 90
        '
        'Col_Apl_Imp
        '
        Me.Col_Apl_Imp.DataPropertyName = "Aplica_Imp"
        Me.Col_Apl_Imp.HeaderText = "Apl. Imp."
        Me.Col_Apl_Imp.Name = "Col_Apl_Imp"
        Me.Col_Apl_Imp.Width = 55
        '
        'Col_Apl_Ret
        '
        Me.Col_Apl_Ret.DataPropertyName = "Aplica_Ret"
        Me.Col_Apl_Ret.HeaderText = "Apl. Ret."
        Me.Col_Apl_Ret.Name = "Col_Apl_Ret"
        Me.Col_Apl_Ret.Width = 55
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        '
        'frmPedidosSinInvRH_Ant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 732)
        Me.Controls.Add(Me.SSTab)
        Me.Controls.Add(Me.FrameOpciones)
        Me.Name = "frmPedidosSinInvRH_Ant"
        Me.Text = "Pedidos sin inventario de nomina (anterior)"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridImpuestos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridArti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameOpciones.ResumeLayout(False)
        Me.FrameOpciones.PerformLayout()
        Me.gpImp.ResumeLayout(False)
        Me.gpImp.PerformLayout()
        Me.gpConceptos.ResumeLayout(False)
        Me.gpConceptos.PerformLayout()
        Me.Fra_Pedidos.ResumeLayout(False)
        Me.Fra_Pedidos.PerformLayout()
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.TabPedidos.ResumeLayout(False)
        Me.TabIndice.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrameOpciones As System.Windows.Forms.GroupBox
    Private WithEvents CmdCancela As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabIndice As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.GroupBox
    Friend WithEvents DpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIni As System.Windows.Forms.DateTimePicker
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Private WithEvents CmdReporte As System.Windows.Forms.Button
    Friend WithEvents CboCompradorConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboSucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboEstatusConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents TabPedidos As System.Windows.Forms.TabPage
    Friend WithEvents Fra_Pedidos As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtEstatus As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscaProv As System.Windows.Forms.Button
    Friend WithEvents TxtCodProveedor As System.Windows.Forms.TextBox
    Friend WithEvents TxtNomProveedor As System.Windows.Forms.TextBox
    Friend WithEvents cboSuc As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents DpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtPedido As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBuscaProvConsulta As System.Windows.Forms.Button
    Friend WithEvents txtProveedorConsulta As System.Windows.Forms.TextBox
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents TxtRenglones As System.Windows.Forms.TextBox
    Friend WithEvents TxtSubtotal As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CboDepartamentoConsulta As System.Windows.Forms.ComboBox
    Private WithEvents BtnReporteDetallado As System.Windows.Forms.Button
    Private WithEvents BtnReporteResumido As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents CboConsultaPedidoCheque As System.Windows.Forms.ComboBox
    Friend WithEvents CboEstatusAutorizacionConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoProv As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipoProvAcr As System.Windows.Forms.ComboBox
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFiltro As System.Windows.Forms.TextBox
End Class

Partial Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Erp_Busqueda_Cat_Nomina_Sat))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkMostrarSoloBasicas = New System.Windows.Forms.CheckBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.LblTextoRegistros = New System.Windows.Forms.Label()
        Me.CboLimiteValoresConsulta = New System.Windows.Forms.ComboBox()
        Me.txtFiltrosCatalogos = New System.Windows.Forms.TextBox()
        Me.cboTipoCatalogoConsulta = New System.Windows.Forms.ComboBox()
        Me.LblTextoBusqueda = New System.Windows.Forms.Label()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.SsTab = New System.Windows.Forms.TabControl()
        Me.Tabc_banco = New System.Windows.Forms.TabPage()
        Me.Gridc_banco = New System.Windows.Forms.DataGridView()
        Me.Colc_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreoRazonSocialc_bancos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_CodigoPostal = New System.Windows.Forms.TabPage()
        Me.Gridc_CodigoPostal = New System.Windows.Forms.DataGridView()
        Me.Colc_CodigoPostal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMunicipio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_Localidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_estado = New System.Windows.Forms.TabPage()
        Me.Gridc_estado = New System.Windows.Forms.DataGridView()
        Me.Colc_estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_paisEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_periodicidadpago = New System.Windows.Forms.TabPage()
        Me.Gridc_periodicidadpago = New System.Windows.Forms.DataGridView()
        Me.Colc_periodicidadpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_periodicidadpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_periodicidadpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_periodicidadPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipopercepcion = New System.Windows.Forms.TabPage()
        Me.Gridc_tipopercepcion = New System.Windows.Forms.DataGridView()
        Me.Colc_tipopercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipopercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_tipopercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_tipopercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipodeduccion = New System.Windows.Forms.TabPage()
        Me.Gridc_tipodeduccion = New System.Windows.Forms.DataGridView()
        Me.Colc_tipodeduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipodeduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_tipodeduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_tipodeduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tiponomina = New System.Windows.Forms.TabPage()
        Me.Gridc_tiponomina = New System.Windows.Forms.DataGridView()
        Me.Colc_tiponomina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tiponomina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_origenrecurso = New System.Windows.Forms.TabPage()
        Me.Gridc_origenrecurso = New System.Windows.Forms.DataGridView()
        Me.Colc_origenrecurso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_origenrecurso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tiporegimen = New System.Windows.Forms.TabPage()
        Me.Gridc_tiporegimen = New System.Windows.Forms.DataGridView()
        Me.Colc_tiporegimen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tiporegimen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_tiporegimen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_tiporegimen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipohoras = New System.Windows.Forms.TabPage()
        Me.Gridc_tipohoras = New System.Windows.Forms.DataGridView()
        Me.colc_tipohoras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipohoras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_regimenfiscal = New System.Windows.Forms.TabPage()
        Me.Gridc_RegimenFiscal = New System.Windows.Forms.DataGridView()
        Me.Colc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFisicac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoralc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipojornada = New System.Windows.Forms.TabPage()
        Me.Gridc_tipojornada = New System.Windows.Forms.DataGridView()
        Me.Colc_tipojornada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipojornada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipootropago = New System.Windows.Forms.TabPage()
        Me.Gridc_tipootropago = New System.Windows.Forms.DataGridView()
        Me.Colc_tipootropago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipootropago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_tipootropago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_tipootropago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_riesgopuesto = New System.Windows.Forms.TabPage()
        Me.Gridc_riesgopuesto = New System.Windows.Forms.DataGridView()
        Me.colc_riesgopuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_riesgopuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_riesgopuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_riesgopuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipoincapacidad = New System.Windows.Forms.TabPage()
        Me.Gridc_tipoincapacidad = New System.Windows.Forms.DataGridView()
        Me.Colc_tipoincapacidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipoincapacidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipocontrato = New System.Windows.Forms.TabPage()
        Me.Gridc_tipocontrato = New System.Windows.Forms.DataGridView()
        Me.Colc_tipocontrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_tipocontrato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExportarTablaAExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SsTab.SuspendLayout()
        Me.Tabc_banco.SuspendLayout()
        CType(Me.Gridc_banco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_CodigoPostal.SuspendLayout()
        CType(Me.Gridc_CodigoPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_estado.SuspendLayout()
        CType(Me.Gridc_estado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_periodicidadpago.SuspendLayout()
        CType(Me.Gridc_periodicidadpago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipopercepcion.SuspendLayout()
        CType(Me.Gridc_tipopercepcion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipodeduccion.SuspendLayout()
        CType(Me.Gridc_tipodeduccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tiponomina.SuspendLayout()
        CType(Me.Gridc_tiponomina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_origenrecurso.SuspendLayout()
        CType(Me.Gridc_origenrecurso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tiporegimen.SuspendLayout()
        CType(Me.Gridc_tiporegimen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipohoras.SuspendLayout()
        CType(Me.Gridc_tipohoras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_regimenfiscal.SuspendLayout()
        CType(Me.Gridc_RegimenFiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipojornada.SuspendLayout()
        CType(Me.Gridc_tipojornada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipootropago.SuspendLayout()
        CType(Me.Gridc_tipootropago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_riesgopuesto.SuspendLayout()
        CType(Me.Gridc_riesgopuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipoincapacidad.SuspendLayout()
        CType(Me.Gridc_tipoincapacidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipocontrato.SuspendLayout()
        CType(Me.Gridc_tipocontrato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(778, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 482
        Me.Label1.Text = "Maximos"
        '
        'chkMostrarSoloBasicas
        '
        Me.chkMostrarSoloBasicas.AutoSize = True
        Me.chkMostrarSoloBasicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMostrarSoloBasicas.Location = New System.Drawing.Point(573, 6)
        Me.chkMostrarSoloBasicas.Name = "chkMostrarSoloBasicas"
        Me.chkMostrarSoloBasicas.Size = New System.Drawing.Size(209, 17)
        Me.chkMostrarSoloBasicas.TabIndex = 481
        Me.chkMostrarSoloBasicas.Text = "Mostrar solo las claves recomendadas."
        Me.chkMostrarSoloBasicas.UseVisualStyleBackColor = True
        Me.chkMostrarSoloBasicas.Visible = False
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 83)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1182, 20)
        Me.Barra.TabIndex = 480
        '
        'LblTextoRegistros
        '
        Me.LblTextoRegistros.BackColor = System.Drawing.Color.Transparent
        Me.LblTextoRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTextoRegistros.Location = New System.Drawing.Point(10, 49)
        Me.LblTextoRegistros.Name = "LblTextoRegistros"
        Me.LblTextoRegistros.Size = New System.Drawing.Size(550, 30)
        Me.LblTextoRegistros.TabIndex = 479
        Me.LblTextoRegistros.Text = resources.GetString("LblTextoRegistros.Text")
        '
        'CboLimiteValoresConsulta
        '
        Me.CboLimiteValoresConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLimiteValoresConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboLimiteValoresConsulta.FormattingEnabled = True
        Me.CboLimiteValoresConsulta.Items.AddRange(New Object() {"TODOS", "100", "500", "1000", "2000", "3000", "5000", "10000", "20000", "30000", "40000", "50000"})
        Me.CboLimiteValoresConsulta.Location = New System.Drawing.Point(774, 58)
        Me.CboLimiteValoresConsulta.Name = "CboLimiteValoresConsulta"
        Me.CboLimiteValoresConsulta.Size = New System.Drawing.Size(55, 21)
        Me.CboLimiteValoresConsulta.TabIndex = 478
        '
        'txtFiltrosCatalogos
        '
        Me.txtFiltrosCatalogos.AcceptsReturn = True
        Me.txtFiltrosCatalogos.BackColor = System.Drawing.Color.LightBlue
        Me.txtFiltrosCatalogos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFiltrosCatalogos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFiltrosCatalogos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltrosCatalogos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFiltrosCatalogos.Location = New System.Drawing.Point(567, 58)
        Me.txtFiltrosCatalogos.MaxLength = 30
        Me.txtFiltrosCatalogos.Name = "txtFiltrosCatalogos"
        Me.txtFiltrosCatalogos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFiltrosCatalogos.Size = New System.Drawing.Size(205, 20)
        Me.txtFiltrosCatalogos.TabIndex = 477
        '
        'cboTipoCatalogoConsulta
        '
        Me.cboTipoCatalogoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoCatalogoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoCatalogoConsulta.FormattingEnabled = True
        Me.cboTipoCatalogoConsulta.Items.AddRange(New Object() {"c_banco", "c_codigopostal", "c_estado", "c_periodicidadpago", "c_tipopercepcion", "c_tipodeduccion", "c_tiponomina", "c_origenrecurso", "c_tiporegimen", "c_tipohoras", "c_regimenfiscal", "c_tipojornada", "c_tipootropago", "c_riesgopuesto", "c_tipoincapacidad", "c_tipocontrato"})
        Me.cboTipoCatalogoConsulta.Location = New System.Drawing.Point(836, 5)
        Me.cboTipoCatalogoConsulta.Name = "cboTipoCatalogoConsulta"
        Me.cboTipoCatalogoConsulta.Size = New System.Drawing.Size(334, 21)
        Me.cboTipoCatalogoConsulta.TabIndex = 476
        '
        'LblTextoBusqueda
        '
        Me.LblTextoBusqueda.BackColor = System.Drawing.Color.Transparent
        Me.LblTextoBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTextoBusqueda.Location = New System.Drawing.Point(10, 6)
        Me.LblTextoBusqueda.Name = "LblTextoBusqueda"
        Me.LblTextoBusqueda.Size = New System.Drawing.Size(550, 31)
        Me.LblTextoBusqueda.TabIndex = 475
        Me.LblTextoBusqueda.Text = resources.GetString("LblTextoBusqueda.Text")
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.BackColor = System.Drawing.Color.White
        Me.BtnExportarAExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnExportarAExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExportarAExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExportarAExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExportarAExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExportarAExcel.Image = CType(resources.GetObject("BtnExportarAExcel.Image"), System.Drawing.Image)
        Me.BtnExportarAExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(948, 29)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(110, 50)
        Me.BtnExportarAExcel.TabIndex = 22
        Me.BtnExportarAExcel.Text = "&Exportar a Excel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(836, 29)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.cmdRefrescar.TabIndex = 21
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1060, 29)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(110, 50)
        Me.CmdSalir.TabIndex = 23
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'SsTab
        '
        Me.SsTab.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.SsTab.Controls.Add(Me.Tabc_banco)
        Me.SsTab.Controls.Add(Me.Tabc_CodigoPostal)
        Me.SsTab.Controls.Add(Me.Tabc_estado)
        Me.SsTab.Controls.Add(Me.Tabc_periodicidadpago)
        Me.SsTab.Controls.Add(Me.Tabc_tipopercepcion)
        Me.SsTab.Controls.Add(Me.Tabc_tipodeduccion)
        Me.SsTab.Controls.Add(Me.Tabc_tiponomina)
        Me.SsTab.Controls.Add(Me.Tabc_origenrecurso)
        Me.SsTab.Controls.Add(Me.Tabc_tiporegimen)
        Me.SsTab.Controls.Add(Me.Tabc_tipohoras)
        Me.SsTab.Controls.Add(Me.Tabc_regimenfiscal)
        Me.SsTab.Controls.Add(Me.Tabc_tipojornada)
        Me.SsTab.Controls.Add(Me.Tabc_tipootropago)
        Me.SsTab.Controls.Add(Me.Tabc_riesgopuesto)
        Me.SsTab.Controls.Add(Me.Tabc_tipoincapacidad)
        Me.SsTab.Controls.Add(Me.Tabc_tipocontrato)
        Me.SsTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SsTab.Location = New System.Drawing.Point(0, 0)
        Me.SsTab.Name = "SsTab"
        Me.SsTab.SelectedIndex = 0
        Me.SsTab.Size = New System.Drawing.Size(1184, 453)
        Me.SsTab.TabIndex = 5
        '
        'Tabc_banco
        '
        Me.Tabc_banco.Controls.Add(Me.Gridc_banco)
        Me.Tabc_banco.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_banco.Name = "Tabc_banco"
        Me.Tabc_banco.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_banco.TabIndex = 14
        Me.Tabc_banco.Text = "c_banco"
        Me.Tabc_banco.UseVisualStyleBackColor = True
        '
        'Gridc_banco
        '
        Me.Gridc_banco.AllowUserToAddRows = False
        Me.Gridc_banco.AllowUserToDeleteRows = False
        Me.Gridc_banco.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_banco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_banco.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Gridc_banco.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_banco.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_banco, Me.ColDescripcionc_banco, Me.ColNombreoRazonSocialc_bancos, Me.ColFechaInicioDeVigenciac_banco, Me.ColFechaFinDeVigenciac_banco})
        Me.Gridc_banco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_banco.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_banco.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_banco.Name = "Gridc_banco"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_banco.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Gridc_banco.RowHeadersWidth = 25
        Me.Gridc_banco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_banco.Size = New System.Drawing.Size(1176, 424)
        Me.Gridc_banco.StandardTab = True
        Me.Gridc_banco.TabIndex = 3
        '
        'Colc_banco
        '
        Me.Colc_banco.HeaderText = "c_banco"
        Me.Colc_banco.Name = "Colc_banco"
        '
        'ColDescripcionc_banco
        '
        Me.ColDescripcionc_banco.HeaderText = "Descripcion"
        Me.ColDescripcionc_banco.Name = "ColDescripcionc_banco"
        Me.ColDescripcionc_banco.Width = 200
        '
        'ColNombreoRazonSocialc_bancos
        '
        Me.ColNombreoRazonSocialc_bancos.HeaderText = "Nombre_o_razon_social"
        Me.ColNombreoRazonSocialc_bancos.Name = "ColNombreoRazonSocialc_bancos"
        Me.ColNombreoRazonSocialc_bancos.Width = 600
        '
        'ColFechaInicioDeVigenciac_banco
        '
        Me.ColFechaInicioDeVigenciac_banco.HeaderText = "fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_banco.Name = "ColFechaInicioDeVigenciac_banco"
        Me.ColFechaInicioDeVigenciac_banco.Width = 150
        '
        'ColFechaFinDeVigenciac_banco
        '
        Me.ColFechaFinDeVigenciac_banco.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_banco.Name = "ColFechaFinDeVigenciac_banco"
        Me.ColFechaFinDeVigenciac_banco.Width = 150
        '
        'Tabc_CodigoPostal
        '
        Me.Tabc_CodigoPostal.Controls.Add(Me.Gridc_CodigoPostal)
        Me.Tabc_CodigoPostal.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_CodigoPostal.Name = "Tabc_CodigoPostal"
        Me.Tabc_CodigoPostal.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_CodigoPostal.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_CodigoPostal.TabIndex = 1
        Me.Tabc_CodigoPostal.Text = "c_CodigoPostal"
        Me.Tabc_CodigoPostal.UseVisualStyleBackColor = True
        '
        'Gridc_CodigoPostal
        '
        Me.Gridc_CodigoPostal.AllowUserToAddRows = False
        Me.Gridc_CodigoPostal.AllowUserToDeleteRows = False
        Me.Gridc_CodigoPostal.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_CodigoPostal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_CodigoPostal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Gridc_CodigoPostal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_CodigoPostal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_CodigoPostal, Me.ColEstado, Me.ColMunicipio, Me.Colc_Localidad})
        Me.Gridc_CodigoPostal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_CodigoPostal.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_CodigoPostal.Name = "Gridc_CodigoPostal"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_CodigoPostal.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Gridc_CodigoPostal.RowHeadersWidth = 25
        Me.Gridc_CodigoPostal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_CodigoPostal.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_CodigoPostal.StandardTab = True
        Me.Gridc_CodigoPostal.TabIndex = 2
        '
        'Colc_CodigoPostal
        '
        Me.Colc_CodigoPostal.HeaderText = "c_codigopostal"
        Me.Colc_CodigoPostal.Name = "Colc_CodigoPostal"
        Me.Colc_CodigoPostal.Width = 90
        '
        'ColEstado
        '
        Me.ColEstado.HeaderText = "c_estado"
        Me.ColEstado.Name = "ColEstado"
        Me.ColEstado.Width = 60
        '
        'ColMunicipio
        '
        Me.ColMunicipio.HeaderText = "c_municipio"
        Me.ColMunicipio.Name = "ColMunicipio"
        Me.ColMunicipio.Width = 75
        '
        'Colc_Localidad
        '
        Me.Colc_Localidad.HeaderText = "c_localidad"
        Me.Colc_Localidad.Name = "Colc_Localidad"
        '
        'Tabc_estado
        '
        Me.Tabc_estado.Controls.Add(Me.Gridc_estado)
        Me.Tabc_estado.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_estado.Name = "Tabc_estado"
        Me.Tabc_estado.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_estado.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_estado.TabIndex = 12
        Me.Tabc_estado.Text = "c_estado"
        Me.Tabc_estado.UseVisualStyleBackColor = True
        '
        'Gridc_estado
        '
        Me.Gridc_estado.AllowUserToAddRows = False
        Me.Gridc_estado.AllowUserToDeleteRows = False
        Me.Gridc_estado.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_estado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_estado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.Gridc_estado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_estado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_estado, Me.Colc_paisEstado, Me.ColDescripcionc_ClaveUnidad})
        Me.Gridc_estado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_estado.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_estado.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_estado.Name = "Gridc_estado"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_estado.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.Gridc_estado.RowHeadersWidth = 25
        Me.Gridc_estado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_estado.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_estado.StandardTab = True
        Me.Gridc_estado.TabIndex = 3
        '
        'Colc_estado
        '
        Me.Colc_estado.HeaderText = "c_estado"
        Me.Colc_estado.Name = "Colc_estado"
        '
        'Colc_paisEstado
        '
        Me.Colc_paisEstado.HeaderText = "c_pais"
        Me.Colc_paisEstado.Name = "Colc_paisEstado"
        '
        'ColDescripcionc_ClaveUnidad
        '
        Me.ColDescripcionc_ClaveUnidad.HeaderText = "nombre_del_estado"
        Me.ColDescripcionc_ClaveUnidad.Name = "ColDescripcionc_ClaveUnidad"
        Me.ColDescripcionc_ClaveUnidad.Width = 500
        '
        'Tabc_periodicidadpago
        '
        Me.Tabc_periodicidadpago.Controls.Add(Me.Gridc_periodicidadpago)
        Me.Tabc_periodicidadpago.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_periodicidadpago.Name = "Tabc_periodicidadpago"
        Me.Tabc_periodicidadpago.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_periodicidadpago.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_periodicidadpago.TabIndex = 3
        Me.Tabc_periodicidadpago.Text = "c_periodicidadpago"
        Me.Tabc_periodicidadpago.UseVisualStyleBackColor = True
        '
        'Gridc_periodicidadpago
        '
        Me.Gridc_periodicidadpago.AllowUserToAddRows = False
        Me.Gridc_periodicidadpago.AllowUserToDeleteRows = False
        Me.Gridc_periodicidadpago.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_periodicidadpago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_periodicidadpago.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.Gridc_periodicidadpago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_periodicidadpago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_periodicidadpago, Me.ColDescripcionc_periodicidadpago, Me.ColFechaInicioDeVigenciac_periodicidadpago, Me.ColFechaFinDeVigenciac_periodicidadPago})
        Me.Gridc_periodicidadpago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_periodicidadpago.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_periodicidadpago.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_periodicidadpago.Name = "Gridc_periodicidadpago"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_periodicidadpago.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Gridc_periodicidadpago.RowHeadersWidth = 25
        Me.Gridc_periodicidadpago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_periodicidadpago.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_periodicidadpago.StandardTab = True
        Me.Gridc_periodicidadpago.TabIndex = 4
        '
        'Colc_periodicidadpago
        '
        Me.Colc_periodicidadpago.HeaderText = "c_periodicidadpago"
        Me.Colc_periodicidadpago.Name = "Colc_periodicidadpago"
        Me.Colc_periodicidadpago.Width = 115
        '
        'ColDescripcionc_periodicidadpago
        '
        Me.ColDescripcionc_periodicidadpago.HeaderText = "Descripcion"
        Me.ColDescripcionc_periodicidadpago.Name = "ColDescripcionc_periodicidadpago"
        Me.ColDescripcionc_periodicidadpago.Width = 250
        '
        'ColFechaInicioDeVigenciac_periodicidadpago
        '
        Me.ColFechaInicioDeVigenciac_periodicidadpago.HeaderText = "Fecha Inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_periodicidadpago.Name = "ColFechaInicioDeVigenciac_periodicidadpago"
        Me.ColFechaInicioDeVigenciac_periodicidadpago.Width = 150
        '
        'ColFechaFinDeVigenciac_periodicidadPago
        '
        Me.ColFechaFinDeVigenciac_periodicidadPago.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_periodicidadPago.Name = "ColFechaFinDeVigenciac_periodicidadPago"
        Me.ColFechaFinDeVigenciac_periodicidadPago.Width = 150
        '
        'Tabc_tipopercepcion
        '
        Me.Tabc_tipopercepcion.Controls.Add(Me.Gridc_tipopercepcion)
        Me.Tabc_tipopercepcion.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipopercepcion.Name = "Tabc_tipopercepcion"
        Me.Tabc_tipopercepcion.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipopercepcion.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipopercepcion.TabIndex = 8
        Me.Tabc_tipopercepcion.Text = "c_tipopercepcion"
        Me.Tabc_tipopercepcion.UseVisualStyleBackColor = True
        '
        'Gridc_tipopercepcion
        '
        Me.Gridc_tipopercepcion.AllowUserToAddRows = False
        Me.Gridc_tipopercepcion.AllowUserToDeleteRows = False
        Me.Gridc_tipopercepcion.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipopercepcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipopercepcion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.Gridc_tipopercepcion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipopercepcion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipopercepcion, Me.ColDescripcionc_tipopercepcion, Me.ColFechaInicioDeVigenciac_tipopercepcion, Me.ColFechaFinDeVigenciac_tipopercepcion})
        Me.Gridc_tipopercepcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipopercepcion.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipopercepcion.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipopercepcion.Name = "Gridc_tipopercepcion"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipopercepcion.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.Gridc_tipopercepcion.RowHeadersWidth = 25
        Me.Gridc_tipopercepcion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipopercepcion.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipopercepcion.StandardTab = True
        Me.Gridc_tipopercepcion.TabIndex = 7
        '
        'Colc_tipopercepcion
        '
        Me.Colc_tipopercepcion.HeaderText = "c_tipopercepcion"
        Me.Colc_tipopercepcion.Name = "Colc_tipopercepcion"
        '
        'ColDescripcionc_tipopercepcion
        '
        Me.ColDescripcionc_tipopercepcion.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipopercepcion.Name = "ColDescripcionc_tipopercepcion"
        Me.ColDescripcionc_tipopercepcion.Width = 400
        '
        'ColFechaInicioDeVigenciac_tipopercepcion
        '
        Me.ColFechaInicioDeVigenciac_tipopercepcion.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_tipopercepcion.Name = "ColFechaInicioDeVigenciac_tipopercepcion"
        Me.ColFechaInicioDeVigenciac_tipopercepcion.Width = 150
        '
        'ColFechaFinDeVigenciac_tipopercepcion
        '
        Me.ColFechaFinDeVigenciac_tipopercepcion.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_tipopercepcion.Name = "ColFechaFinDeVigenciac_tipopercepcion"
        Me.ColFechaFinDeVigenciac_tipopercepcion.Width = 150
        '
        'Tabc_tipodeduccion
        '
        Me.Tabc_tipodeduccion.Controls.Add(Me.Gridc_tipodeduccion)
        Me.Tabc_tipodeduccion.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipodeduccion.Name = "Tabc_tipodeduccion"
        Me.Tabc_tipodeduccion.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipodeduccion.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipodeduccion.TabIndex = 0
        Me.Tabc_tipodeduccion.Text = "c_tipodeduccion"
        Me.Tabc_tipodeduccion.UseVisualStyleBackColor = True
        '
        'Gridc_tipodeduccion
        '
        Me.Gridc_tipodeduccion.AllowUserToAddRows = False
        Me.Gridc_tipodeduccion.AllowUserToDeleteRows = False
        Me.Gridc_tipodeduccion.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipodeduccion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipodeduccion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.Gridc_tipodeduccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipodeduccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipodeduccion, Me.ColDescripcionc_tipodeduccion, Me.ColFechaInicioDeVigenciac_tipodeduccion, Me.ColFechaFinDeVigenciac_tipodeduccion})
        Me.Gridc_tipodeduccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipodeduccion.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipodeduccion.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipodeduccion.Name = "Gridc_tipodeduccion"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipodeduccion.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.Gridc_tipodeduccion.RowHeadersWidth = 25
        Me.Gridc_tipodeduccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipodeduccion.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipodeduccion.StandardTab = True
        Me.Gridc_tipodeduccion.TabIndex = 1
        '
        'Colc_tipodeduccion
        '
        Me.Colc_tipodeduccion.HeaderText = "c_tipodeduccion"
        Me.Colc_tipodeduccion.Name = "Colc_tipodeduccion"
        '
        'ColDescripcionc_tipodeduccion
        '
        Me.ColDescripcionc_tipodeduccion.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipodeduccion.Name = "ColDescripcionc_tipodeduccion"
        Me.ColDescripcionc_tipodeduccion.Width = 400
        '
        'ColFechaInicioDeVigenciac_tipodeduccion
        '
        Me.ColFechaInicioDeVigenciac_tipodeduccion.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_tipodeduccion.Name = "ColFechaInicioDeVigenciac_tipodeduccion"
        Me.ColFechaInicioDeVigenciac_tipodeduccion.Width = 150
        '
        'ColFechaFinDeVigenciac_tipodeduccion
        '
        Me.ColFechaFinDeVigenciac_tipodeduccion.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_tipodeduccion.Name = "ColFechaFinDeVigenciac_tipodeduccion"
        Me.ColFechaFinDeVigenciac_tipodeduccion.Width = 150
        '
        'Tabc_tiponomina
        '
        Me.Tabc_tiponomina.Controls.Add(Me.Gridc_tiponomina)
        Me.Tabc_tiponomina.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tiponomina.Name = "Tabc_tiponomina"
        Me.Tabc_tiponomina.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tiponomina.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tiponomina.TabIndex = 5
        Me.Tabc_tiponomina.Text = "c_tiponomina"
        Me.Tabc_tiponomina.UseVisualStyleBackColor = True
        '
        'Gridc_tiponomina
        '
        Me.Gridc_tiponomina.AllowUserToAddRows = False
        Me.Gridc_tiponomina.AllowUserToDeleteRows = False
        Me.Gridc_tiponomina.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tiponomina.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tiponomina.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.Gridc_tiponomina.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tiponomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tiponomina, Me.ColDescripcionc_tiponomina})
        Me.Gridc_tiponomina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tiponomina.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tiponomina.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tiponomina.Name = "Gridc_tiponomina"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tiponomina.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.Gridc_tiponomina.RowHeadersWidth = 25
        Me.Gridc_tiponomina.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tiponomina.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tiponomina.StandardTab = True
        Me.Gridc_tiponomina.TabIndex = 4
        '
        'Colc_tiponomina
        '
        Me.Colc_tiponomina.HeaderText = "c_tiponomina"
        Me.Colc_tiponomina.Name = "Colc_tiponomina"
        '
        'ColDescripcionc_tiponomina
        '
        Me.ColDescripcionc_tiponomina.HeaderText = "Descripcion"
        Me.ColDescripcionc_tiponomina.Name = "ColDescripcionc_tiponomina"
        Me.ColDescripcionc_tiponomina.Width = 350
        '
        'Tabc_origenrecurso
        '
        Me.Tabc_origenrecurso.Controls.Add(Me.Gridc_origenrecurso)
        Me.Tabc_origenrecurso.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_origenrecurso.Name = "Tabc_origenrecurso"
        Me.Tabc_origenrecurso.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_origenrecurso.TabIndex = 15
        Me.Tabc_origenrecurso.Text = "c_origenrecurso"
        Me.Tabc_origenrecurso.UseVisualStyleBackColor = True
        '
        'Gridc_origenrecurso
        '
        Me.Gridc_origenrecurso.AllowUserToAddRows = False
        Me.Gridc_origenrecurso.AllowUserToDeleteRows = False
        Me.Gridc_origenrecurso.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_origenrecurso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_origenrecurso.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.Gridc_origenrecurso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_origenrecurso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_origenrecurso, Me.ColDescripcionc_origenrecurso})
        Me.Gridc_origenrecurso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_origenrecurso.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_origenrecurso.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_origenrecurso.Name = "Gridc_origenrecurso"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_origenrecurso.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.Gridc_origenrecurso.RowHeadersWidth = 25
        Me.Gridc_origenrecurso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_origenrecurso.Size = New System.Drawing.Size(1176, 424)
        Me.Gridc_origenrecurso.StandardTab = True
        Me.Gridc_origenrecurso.TabIndex = 5
        '
        'Colc_origenrecurso
        '
        Me.Colc_origenrecurso.HeaderText = "c_origenrecurso"
        Me.Colc_origenrecurso.Name = "Colc_origenrecurso"
        Me.Colc_origenrecurso.Width = 150
        '
        'ColDescripcionc_origenrecurso
        '
        Me.ColDescripcionc_origenrecurso.HeaderText = "Descripcion"
        Me.ColDescripcionc_origenrecurso.Name = "ColDescripcionc_origenrecurso"
        Me.ColDescripcionc_origenrecurso.Width = 400
        '
        'Tabc_tiporegimen
        '
        Me.Tabc_tiporegimen.Controls.Add(Me.Gridc_tiporegimen)
        Me.Tabc_tiporegimen.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tiporegimen.Name = "Tabc_tiporegimen"
        Me.Tabc_tiporegimen.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tiporegimen.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tiporegimen.TabIndex = 2
        Me.Tabc_tiporegimen.Text = "c_tiporegimen"
        Me.Tabc_tiporegimen.UseVisualStyleBackColor = True
        '
        'Gridc_tiporegimen
        '
        Me.Gridc_tiporegimen.AllowUserToAddRows = False
        Me.Gridc_tiporegimen.AllowUserToDeleteRows = False
        Me.Gridc_tiporegimen.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tiporegimen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tiporegimen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.Gridc_tiporegimen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tiporegimen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tiporegimen, Me.ColDescripcionc_tiporegimen, Me.ColFechaInicioDeVigenciac_tiporegimen, Me.ColFechaFinDeVigenciac_tiporegimen})
        Me.Gridc_tiporegimen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tiporegimen.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tiporegimen.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tiporegimen.Name = "Gridc_tiporegimen"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tiporegimen.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Gridc_tiporegimen.RowHeadersWidth = 25
        Me.Gridc_tiporegimen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Gridc_tiporegimen.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tiporegimen.StandardTab = True
        Me.Gridc_tiporegimen.TabIndex = 3
        '
        'Colc_tiporegimen
        '
        Me.Colc_tiporegimen.HeaderText = "c_tiporegimen"
        Me.Colc_tiporegimen.Name = "Colc_tiporegimen"
        '
        'ColDescripcionc_tiporegimen
        '
        Me.ColDescripcionc_tiporegimen.HeaderText = "Descripcion"
        Me.ColDescripcionc_tiporegimen.Name = "ColDescripcionc_tiporegimen"
        Me.ColDescripcionc_tiporegimen.Width = 250
        '
        'ColFechaInicioDeVigenciac_tiporegimen
        '
        Me.ColFechaInicioDeVigenciac_tiporegimen.HeaderText = "Fecha_de_inicio_de_vigencia"
        Me.ColFechaInicioDeVigenciac_tiporegimen.Name = "ColFechaInicioDeVigenciac_tiporegimen"
        Me.ColFechaInicioDeVigenciac_tiporegimen.Width = 175
        '
        'ColFechaFinDeVigenciac_tiporegimen
        '
        Me.ColFechaFinDeVigenciac_tiporegimen.HeaderText = "Fecha_fin_de_vigencia"
        Me.ColFechaFinDeVigenciac_tiporegimen.Name = "ColFechaFinDeVigenciac_tiporegimen"
        Me.ColFechaFinDeVigenciac_tiporegimen.Width = 175
        '
        'Tabc_tipohoras
        '
        Me.Tabc_tipohoras.Controls.Add(Me.Gridc_tipohoras)
        Me.Tabc_tipohoras.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipohoras.Name = "Tabc_tipohoras"
        Me.Tabc_tipohoras.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipohoras.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipohoras.TabIndex = 10
        Me.Tabc_tipohoras.Text = "c_tipohoras"
        Me.Tabc_tipohoras.UseVisualStyleBackColor = True
        '
        'Gridc_tipohoras
        '
        Me.Gridc_tipohoras.AllowUserToAddRows = False
        Me.Gridc_tipohoras.AllowUserToDeleteRows = False
        Me.Gridc_tipohoras.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipohoras.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipohoras.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.Gridc_tipohoras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipohoras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colc_tipohoras, Me.ColDescripcionc_tipohoras})
        Me.Gridc_tipohoras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipohoras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipohoras.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipohoras.Name = "Gridc_tipohoras"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipohoras.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.Gridc_tipohoras.RowHeadersWidth = 25
        Me.Gridc_tipohoras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipohoras.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipohoras.StandardTab = True
        Me.Gridc_tipohoras.TabIndex = 9
        '
        'colc_tipohoras
        '
        Me.colc_tipohoras.HeaderText = "c_tipohoras"
        Me.colc_tipohoras.Name = "colc_tipohoras"
        '
        'ColDescripcionc_tipohoras
        '
        Me.ColDescripcionc_tipohoras.HeaderText = "tipo_horas"
        Me.ColDescripcionc_tipohoras.Name = "ColDescripcionc_tipohoras"
        '
        'Tabc_regimenfiscal
        '
        Me.Tabc_regimenfiscal.Controls.Add(Me.Gridc_RegimenFiscal)
        Me.Tabc_regimenfiscal.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_regimenfiscal.Name = "Tabc_regimenfiscal"
        Me.Tabc_regimenfiscal.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_regimenfiscal.TabIndex = 16
        Me.Tabc_regimenfiscal.Text = "c_regimenfiscal"
        Me.Tabc_regimenfiscal.UseVisualStyleBackColor = True
        '
        'Gridc_RegimenFiscal
        '
        Me.Gridc_RegimenFiscal.AllowUserToAddRows = False
        Me.Gridc_RegimenFiscal.AllowUserToDeleteRows = False
        Me.Gridc_RegimenFiscal.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_RegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_RegimenFiscal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.Gridc_RegimenFiscal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_RegimenFiscal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_RegimenFiscal, Me.ColDescripcionc_RegimenFiscal, Me.ColFisicac_RegimenFiscal, Me.ColMoralc_RegimenFiscal, Me.ColFechaInicioDeVigenciac_RegimenFiscal, Me.ColFechaFinDeVigenciac_RegimenFiscal})
        Me.Gridc_RegimenFiscal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_RegimenFiscal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_RegimenFiscal.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_RegimenFiscal.Name = "Gridc_RegimenFiscal"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_RegimenFiscal.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.Gridc_RegimenFiscal.RowHeadersWidth = 25
        Me.Gridc_RegimenFiscal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_RegimenFiscal.Size = New System.Drawing.Size(1176, 424)
        Me.Gridc_RegimenFiscal.StandardTab = True
        Me.Gridc_RegimenFiscal.TabIndex = 10
        '
        'Colc_RegimenFiscal
        '
        Me.Colc_RegimenFiscal.HeaderText = "c_RegimenFiscal"
        Me.Colc_RegimenFiscal.Name = "Colc_RegimenFiscal"
        '
        'ColDescripcionc_RegimenFiscal
        '
        Me.ColDescripcionc_RegimenFiscal.HeaderText = "Descripcion"
        Me.ColDescripcionc_RegimenFiscal.Name = "ColDescripcionc_RegimenFiscal"
        Me.ColDescripcionc_RegimenFiscal.Width = 500
        '
        'ColFisicac_RegimenFiscal
        '
        Me.ColFisicac_RegimenFiscal.HeaderText = "Fisica"
        Me.ColFisicac_RegimenFiscal.Name = "ColFisicac_RegimenFiscal"
        Me.ColFisicac_RegimenFiscal.Width = 50
        '
        'ColMoralc_RegimenFiscal
        '
        Me.ColMoralc_RegimenFiscal.HeaderText = "Moral"
        Me.ColMoralc_RegimenFiscal.Name = "ColMoralc_RegimenFiscal"
        Me.ColMoralc_RegimenFiscal.Width = 50
        '
        'ColFechaInicioDeVigenciac_RegimenFiscal
        '
        Me.ColFechaInicioDeVigenciac_RegimenFiscal.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_RegimenFiscal.Name = "ColFechaInicioDeVigenciac_RegimenFiscal"
        Me.ColFechaInicioDeVigenciac_RegimenFiscal.Width = 150
        '
        'ColFechaFinDeVigenciac_RegimenFiscal
        '
        Me.ColFechaFinDeVigenciac_RegimenFiscal.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_RegimenFiscal.Name = "ColFechaFinDeVigenciac_RegimenFiscal"
        Me.ColFechaFinDeVigenciac_RegimenFiscal.Width = 150
        '
        'Tabc_tipojornada
        '
        Me.Tabc_tipojornada.Controls.Add(Me.Gridc_tipojornada)
        Me.Tabc_tipojornada.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipojornada.Name = "Tabc_tipojornada"
        Me.Tabc_tipojornada.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipojornada.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipojornada.TabIndex = 9
        Me.Tabc_tipojornada.Text = "c_tipojornada"
        Me.Tabc_tipojornada.UseVisualStyleBackColor = True
        '
        'Gridc_tipojornada
        '
        Me.Gridc_tipojornada.AllowUserToAddRows = False
        Me.Gridc_tipojornada.AllowUserToDeleteRows = False
        Me.Gridc_tipojornada.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipojornada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipojornada.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.Gridc_tipojornada.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipojornada.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipojornada, Me.ColDescripcionc_tipojornada})
        Me.Gridc_tipojornada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipojornada.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipojornada.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipojornada.Name = "Gridc_tipojornada"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipojornada.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.Gridc_tipojornada.RowHeadersWidth = 25
        Me.Gridc_tipojornada.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipojornada.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipojornada.StandardTab = True
        Me.Gridc_tipojornada.TabIndex = 8
        '
        'Colc_tipojornada
        '
        Me.Colc_tipojornada.HeaderText = "c_tipojornada"
        Me.Colc_tipojornada.Name = "Colc_tipojornada"
        '
        'ColDescripcionc_tipojornada
        '
        Me.ColDescripcionc_tipojornada.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipojornada.Name = "ColDescripcionc_tipojornada"
        Me.ColDescripcionc_tipojornada.Width = 400
        '
        'Tabc_tipootropago
        '
        Me.Tabc_tipootropago.Controls.Add(Me.Gridc_tipootropago)
        Me.Tabc_tipootropago.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipootropago.Name = "Tabc_tipootropago"
        Me.Tabc_tipootropago.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipootropago.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipootropago.TabIndex = 7
        Me.Tabc_tipootropago.Text = "c_tipootropago"
        Me.Tabc_tipootropago.UseVisualStyleBackColor = True
        '
        'Gridc_tipootropago
        '
        Me.Gridc_tipootropago.AllowUserToAddRows = False
        Me.Gridc_tipootropago.AllowUserToDeleteRows = False
        Me.Gridc_tipootropago.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipootropago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipootropago.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.Gridc_tipootropago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipootropago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipootropago, Me.ColDescripcionc_tipootropago, Me.ColFechaInicioDeVigenciac_tipootropago, Me.ColFechaFinDeVigenciac_tipootropago})
        Me.Gridc_tipootropago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipootropago.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipootropago.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipootropago.Name = "Gridc_tipootropago"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipootropago.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.Gridc_tipootropago.RowHeadersWidth = 25
        Me.Gridc_tipootropago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipootropago.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipootropago.StandardTab = True
        Me.Gridc_tipootropago.TabIndex = 6
        '
        'Colc_tipootropago
        '
        Me.Colc_tipootropago.HeaderText = "c_TipoDeComprobante"
        Me.Colc_tipootropago.Name = "Colc_tipootropago"
        Me.Colc_tipootropago.Width = 125
        '
        'ColDescripcionc_tipootropago
        '
        Me.ColDescripcionc_tipootropago.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipootropago.Name = "ColDescripcionc_tipootropago"
        Me.ColDescripcionc_tipootropago.Width = 500
        '
        'ColFechaInicioDeVigenciac_tipootropago
        '
        Me.ColFechaInicioDeVigenciac_tipootropago.HeaderText = "Fecha Inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_tipootropago.Name = "ColFechaInicioDeVigenciac_tipootropago"
        Me.ColFechaInicioDeVigenciac_tipootropago.Width = 150
        '
        'ColFechaFinDeVigenciac_tipootropago
        '
        Me.ColFechaFinDeVigenciac_tipootropago.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_tipootropago.Name = "ColFechaFinDeVigenciac_tipootropago"
        Me.ColFechaFinDeVigenciac_tipootropago.Width = 135
        '
        'Tabc_riesgopuesto
        '
        Me.Tabc_riesgopuesto.Controls.Add(Me.Gridc_riesgopuesto)
        Me.Tabc_riesgopuesto.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_riesgopuesto.Name = "Tabc_riesgopuesto"
        Me.Tabc_riesgopuesto.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_riesgopuesto.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_riesgopuesto.TabIndex = 13
        Me.Tabc_riesgopuesto.Text = "c_riesgopuesto"
        Me.Tabc_riesgopuesto.UseVisualStyleBackColor = True
        '
        'Gridc_riesgopuesto
        '
        Me.Gridc_riesgopuesto.AllowUserToAddRows = False
        Me.Gridc_riesgopuesto.AllowUserToDeleteRows = False
        Me.Gridc_riesgopuesto.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_riesgopuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_riesgopuesto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.Gridc_riesgopuesto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_riesgopuesto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colc_riesgopuesto, Me.ColDescripcionc_riesgopuesto, Me.ColFechaInicioDeVigenciac_riesgopuesto, Me.ColFechaFinDeVigenciac_riesgopuesto})
        Me.Gridc_riesgopuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_riesgopuesto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_riesgopuesto.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_riesgopuesto.Name = "Gridc_riesgopuesto"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_riesgopuesto.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.Gridc_riesgopuesto.RowHeadersWidth = 25
        Me.Gridc_riesgopuesto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_riesgopuesto.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_riesgopuesto.StandardTab = True
        Me.Gridc_riesgopuesto.TabIndex = 4
        '
        'colc_riesgopuesto
        '
        Me.colc_riesgopuesto.HeaderText = "c_riesgopuesto"
        Me.colc_riesgopuesto.Name = "colc_riesgopuesto"
        '
        'ColDescripcionc_riesgopuesto
        '
        Me.ColDescripcionc_riesgopuesto.HeaderText = "Descripcion"
        Me.ColDescripcionc_riesgopuesto.Name = "ColDescripcionc_riesgopuesto"
        Me.ColDescripcionc_riesgopuesto.Width = 400
        '
        'ColFechaInicioDeVigenciac_riesgopuesto
        '
        Me.ColFechaInicioDeVigenciac_riesgopuesto.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_riesgopuesto.Name = "ColFechaInicioDeVigenciac_riesgopuesto"
        Me.ColFechaInicioDeVigenciac_riesgopuesto.Width = 200
        '
        'ColFechaFinDeVigenciac_riesgopuesto
        '
        Me.ColFechaFinDeVigenciac_riesgopuesto.HeaderText = "Fecha de fin de vigencia "
        Me.ColFechaFinDeVigenciac_riesgopuesto.Name = "ColFechaFinDeVigenciac_riesgopuesto"
        Me.ColFechaFinDeVigenciac_riesgopuesto.Width = 200
        '
        'Tabc_tipoincapacidad
        '
        Me.Tabc_tipoincapacidad.Controls.Add(Me.Gridc_tipoincapacidad)
        Me.Tabc_tipoincapacidad.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipoincapacidad.Name = "Tabc_tipoincapacidad"
        Me.Tabc_tipoincapacidad.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipoincapacidad.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipoincapacidad.TabIndex = 6
        Me.Tabc_tipoincapacidad.Text = "c_tipoincapacidad"
        Me.Tabc_tipoincapacidad.UseVisualStyleBackColor = True
        '
        'Gridc_tipoincapacidad
        '
        Me.Gridc_tipoincapacidad.AllowUserToAddRows = False
        Me.Gridc_tipoincapacidad.AllowUserToDeleteRows = False
        Me.Gridc_tipoincapacidad.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipoincapacidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipoincapacidad.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.Gridc_tipoincapacidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipoincapacidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipoincapacidad, Me.ColDescripcionc_tipoincapacidad})
        Me.Gridc_tipoincapacidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipoincapacidad.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipoincapacidad.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipoincapacidad.Name = "Gridc_tipoincapacidad"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipoincapacidad.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.Gridc_tipoincapacidad.RowHeadersWidth = 25
        Me.Gridc_tipoincapacidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipoincapacidad.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipoincapacidad.StandardTab = True
        Me.Gridc_tipoincapacidad.TabIndex = 5
        '
        'Colc_tipoincapacidad
        '
        Me.Colc_tipoincapacidad.HeaderText = "c_tipoincapacidad"
        Me.Colc_tipoincapacidad.Name = "Colc_tipoincapacidad"
        '
        'ColDescripcionc_tipoincapacidad
        '
        Me.ColDescripcionc_tipoincapacidad.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipoincapacidad.Name = "ColDescripcionc_tipoincapacidad"
        Me.ColDescripcionc_tipoincapacidad.Width = 300
        '
        'Tabc_tipocontrato
        '
        Me.Tabc_tipocontrato.Controls.Add(Me.Gridc_tipocontrato)
        Me.Tabc_tipocontrato.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipocontrato.Name = "Tabc_tipocontrato"
        Me.Tabc_tipocontrato.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipocontrato.Size = New System.Drawing.Size(1176, 424)
        Me.Tabc_tipocontrato.TabIndex = 4
        Me.Tabc_tipocontrato.Text = "c_tipocontrato"
        Me.Tabc_tipocontrato.UseVisualStyleBackColor = True
        '
        'Gridc_tipocontrato
        '
        Me.Gridc_tipocontrato.AllowUserToAddRows = False
        Me.Gridc_tipocontrato.AllowUserToDeleteRows = False
        Me.Gridc_tipocontrato.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_tipocontrato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipocontrato.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.Gridc_tipocontrato.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_tipocontrato.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_tipocontrato, Me.ColDescripcionc_tipocontrato})
        Me.Gridc_tipocontrato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_tipocontrato.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_tipocontrato.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_tipocontrato.Name = "Gridc_tipocontrato"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_tipocontrato.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.Gridc_tipocontrato.RowHeadersWidth = 25
        Me.Gridc_tipocontrato.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_tipocontrato.Size = New System.Drawing.Size(1170, 418)
        Me.Gridc_tipocontrato.StandardTab = True
        Me.Gridc_tipocontrato.TabIndex = 3
        '
        'Colc_tipocontrato
        '
        Me.Colc_tipocontrato.HeaderText = "c_tipocontrato"
        Me.Colc_tipocontrato.Name = "Colc_tipocontrato"
        Me.Colc_tipocontrato.Width = 150
        '
        'ColDescripcionc_tipocontrato
        '
        Me.ColDescripcionc_tipocontrato.HeaderText = "Descripcion"
        Me.ColDescripcionc_tipocontrato.Name = "ColDescripcionc_tipocontrato"
        Me.ColDescripcionc_tipocontrato.Width = 500
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.MenuExportarTablaAExcel})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(187, 48)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(186, 22)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista"
        '
        'MenuExportarTablaAExcel
        '
        Me.MenuExportarTablaAExcel.Image = CType(resources.GetObject("MenuExportarTablaAExcel.Image"), System.Drawing.Image)
        Me.MenuExportarTablaAExcel.Name = "MenuExportarTablaAExcel"
        Me.MenuExportarTablaAExcel.Size = New System.Drawing.Size(186, 22)
        Me.MenuExportarTablaAExcel.Text = "Exportar tabla a excel"
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.Label1)
        Me.FrameAcciones.Controls.Add(Me.LblTextoBusqueda)
        Me.FrameAcciones.Controls.Add(Me.chkMostrarSoloBasicas)
        Me.FrameAcciones.Controls.Add(Me.CmdSalir)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.LblTextoRegistros)
        Me.FrameAcciones.Controls.Add(Me.BtnExportarAExcel)
        Me.FrameAcciones.Controls.Add(Me.CboLimiteValoresConsulta)
        Me.FrameAcciones.Controls.Add(Me.cboTipoCatalogoConsulta)
        Me.FrameAcciones.Controls.Add(Me.txtFiltrosCatalogos)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 456)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1184, 105)
        Me.FrameAcciones.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(570, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 13)
        Me.Label2.TabIndex = 483
        Me.Label2.Text = "Selecciona la tabla que deseas consultar"
        '
        'Erp_Busqueda_Cat_Nomina_Sat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 561)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SsTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Erp_Busqueda_Cat_Nomina_Sat"
        Me.Text = "CATALOGOS SAT NOMINAS"
        Me.SsTab.ResumeLayout(False)
        Me.Tabc_banco.ResumeLayout(False)
        CType(Me.Gridc_banco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_CodigoPostal.ResumeLayout(False)
        CType(Me.Gridc_CodigoPostal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_estado.ResumeLayout(False)
        CType(Me.Gridc_estado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_periodicidadpago.ResumeLayout(False)
        CType(Me.Gridc_periodicidadpago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipopercepcion.ResumeLayout(False)
        CType(Me.Gridc_tipopercepcion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipodeduccion.ResumeLayout(False)
        CType(Me.Gridc_tipodeduccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tiponomina.ResumeLayout(False)
        CType(Me.Gridc_tiponomina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_origenrecurso.ResumeLayout(False)
        CType(Me.Gridc_origenrecurso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tiporegimen.ResumeLayout(False)
        CType(Me.Gridc_tiporegimen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipohoras.ResumeLayout(False)
        CType(Me.Gridc_tipohoras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_regimenfiscal.ResumeLayout(False)
        CType(Me.Gridc_RegimenFiscal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipojornada.ResumeLayout(False)
        CType(Me.Gridc_tipojornada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipootropago.ResumeLayout(False)
        CType(Me.Gridc_tipootropago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_riesgopuesto.ResumeLayout(False)
        CType(Me.Gridc_riesgopuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipoincapacidad.ResumeLayout(False)
        CType(Me.Gridc_tipoincapacidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipocontrato.ResumeLayout(False)
        CType(Me.Gridc_tipocontrato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

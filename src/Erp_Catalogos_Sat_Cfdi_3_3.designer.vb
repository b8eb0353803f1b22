Partial Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Erp_Catalogos_Sat_Cfdi_3_3))
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ChkMostrarSoloBasicas = New System.Windows.Forms.CheckBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.txtFiltrosCatalogos = New System.Windows.Forms.TextBox()
        Me.cboTipoCatalogoConsulta = New System.Windows.Forms.ComboBox()
        Me.LblTextoBusqueda = New System.Windows.Forms.Label()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.SsTab = New System.Windows.Forms.TabControl()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExportarTablaAExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabc_Aduana = New System.Windows.Forms.TabPage()
        Me.Gridc_Aduana = New System.Windows.Forms.DataGridView()
        Me.Colc_Aduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_Aduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_Aduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_Aduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_ClaveUnidad = New System.Windows.Forms.TabPage()
        Me.Gridc_ClaveUnidad = New System.Windows.Forms.DataGridView()
        Me.Colc_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombrec_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNotac_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSimboloc_ClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBasicoClaveUnidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_CodigoPostal = New System.Windows.Forms.TabPage()
        Me.Gridc_CodigoPostal = New System.Windows.Forms.DataGridView()
        Me.Colc_CodigoPostal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMunicipio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colc_Localidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_FormaPago = New System.Windows.Forms.TabPage()
        Me.Gridc_FormaPago = New System.Windows.Forms.DataGridView()
        Me.Colc_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBancarizadoc_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumeroDeOperacionc_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuentaOrdenantec_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronParaCuentaOrdenantec_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfcDelEmisorCuentaDeBeneficiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuentaDeBeneficiatrio_c_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatronParaCuentaBeneficiariac_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCadenaPagoc_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBasicoFormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_FormaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_Impuesto = New System.Windows.Forms.TabPage()
        Me.Gridc_Impuesto = New System.Windows.Forms.DataGridView()
        Me.Colc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRetencionc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTrasladoc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLocalOFederalc_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEntidadEnLaQueAplicac_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_MetodoPago = New System.Windows.Forms.TabPage()
        Me.Gridc_MetodoPago = New System.Windows.Forms.DataGridView()
        Me.Colc_MetodoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_TipoRelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_MetodoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_MetodoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_Moneda = New System.Windows.Forms.TabPage()
        Me.Gridc_Moneda = New System.Windows.Forms.DataGridView()
        Me.Colc_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDecimalesc_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPorcentajeVariacionc_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBasicoMoneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_Moneda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_NumPedimentoAduana = New System.Windows.Forms.TabPage()
        Me.Gridc_NumPedimentoAduana = New System.Windows.Forms.DataGridView()
        Me.Colc_Aduanac_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPatentec_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEjercicioc_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCantidadc_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_NumPedimentoAduana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_Pais = New System.Windows.Forms.TabPage()
        Me.Gridc_Pais = New System.Windows.Forms.DataGridView()
        Me.Colc_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFormatoDeCodigoPostalc_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFormatoDeRegistroDeIdentidadTributariac_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValidacionDelRegistroDeidentidadTributariac_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAgrupacionesc_Pais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_PatenteAduanal = New System.Windows.Forms.TabPage()
        Me.Gridc_PatenteAduanal = New System.Windows.Forms.DataGridView()
        Me.colc_PatenteAduanal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_PatenteAduanal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_PatenteAduanal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_RegimenFiscal = New System.Windows.Forms.TabPage()
        Me.Gridc_RegimenFiscal = New System.Windows.Forms.DataGridView()
        Me.Colc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFisicac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoralc_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_RegimenFiscal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_TasaOCuota = New System.Windows.Forms.TabPage()
        Me.Gridc_TasaOCuota = New System.Windows.Forms.DataGridView()
        Me.ColRangoOFijoc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValorMInimoc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValorMaximoc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImpuestoTasaoCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFactorc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTrasladoc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRetencionc_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_TasaOCuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_tipoDeComprobante = New System.Windows.Forms.TabPage()
        Me.Gridc_TipoDeComprobante = New System.Windows.Forms.DataGridView()
        Me.Colc_TipoDeComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_TipoDeComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_TipoDeComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_TipoDeComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_TipoFactor = New System.Windows.Forms.TabPage()
        Me.Gridc_TipoFactor = New System.Windows.Forms.DataGridView()
        Me.colc_TipoFactor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_TipoRelacion = New System.Windows.Forms.TabPage()
        Me.Gridc_TipoRelacion = New System.Windows.Forms.DataGridView()
        Me.Colc_TipoRelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_TipoRelacionB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_TipoRelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_TipoRelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabc_UsoCfdi = New System.Windows.Forms.TabPage()
        Me.Gridc_UsoCfdi = New System.Windows.Forms.DataGridView()
        Me.Colc_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcionc_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFisicac_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMoralc_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaInicioDeVigenciac_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFinDeVigenciac_UsoCfdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Inferior = New System.Windows.Forms.Panel()
        Me.SsTab.SuspendLayout()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.Tabc_Aduana.SuspendLayout()
        CType(Me.Gridc_Aduana, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_ClaveUnidad.SuspendLayout()
        CType(Me.Gridc_ClaveUnidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_CodigoPostal.SuspendLayout()
        CType(Me.Gridc_CodigoPostal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_FormaPago.SuspendLayout()
        CType(Me.Gridc_FormaPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_Impuesto.SuspendLayout()
        CType(Me.Gridc_Impuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_MetodoPago.SuspendLayout()
        CType(Me.Gridc_MetodoPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_Moneda.SuspendLayout()
        CType(Me.Gridc_Moneda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_NumPedimentoAduana.SuspendLayout()
        CType(Me.Gridc_NumPedimentoAduana, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_Pais.SuspendLayout()
        CType(Me.Gridc_Pais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_PatenteAduanal.SuspendLayout()
        CType(Me.Gridc_PatenteAduanal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_RegimenFiscal.SuspendLayout()
        CType(Me.Gridc_RegimenFiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_TasaOCuota.SuspendLayout()
        CType(Me.Gridc_TasaOCuota, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_tipoDeComprobante.SuspendLayout()
        CType(Me.Gridc_TipoDeComprobante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_TipoFactor.SuspendLayout()
        CType(Me.Gridc_TipoFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_TipoRelacion.SuspendLayout()
        CType(Me.Gridc_TipoRelacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabc_UsoCfdi.SuspendLayout()
        CType(Me.Gridc_UsoCfdi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Inferior.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkMostrarSoloBasicas
        '
        Me.ChkMostrarSoloBasicas.AutoSize = True
        Me.ChkMostrarSoloBasicas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMostrarSoloBasicas.Location = New System.Drawing.Point(13, 35)
        Me.ChkMostrarSoloBasicas.Name = "ChkMostrarSoloBasicas"
        Me.ChkMostrarSoloBasicas.Size = New System.Drawing.Size(409, 20)
        Me.ChkMostrarSoloBasicas.TabIndex = 481
        Me.ChkMostrarSoloBasicas.Text = "Mostrar solo las claves recomendadas o de usos mas comunes"
        Me.ChkMostrarSoloBasicas.UseVisualStyleBackColor = True
        Me.ChkMostrarSoloBasicas.Visible = False
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 58)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1182, 20)
        Me.Barra.TabIndex = 480
        '
        'txtFiltrosCatalogos
        '
        Me.txtFiltrosCatalogos.AcceptsReturn = True
        Me.txtFiltrosCatalogos.BackColor = System.Drawing.Color.LightBlue
        Me.txtFiltrosCatalogos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFiltrosCatalogos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFiltrosCatalogos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltrosCatalogos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFiltrosCatalogos.Location = New System.Drawing.Point(722, 33)
        Me.txtFiltrosCatalogos.MaxLength = 30
        Me.txtFiltrosCatalogos.Name = "txtFiltrosCatalogos"
        Me.txtFiltrosCatalogos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFiltrosCatalogos.Size = New System.Drawing.Size(141, 20)
        Me.txtFiltrosCatalogos.TabIndex = 477
        '
        'cboTipoCatalogoConsulta
        '
        Me.cboTipoCatalogoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoCatalogoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoCatalogoConsulta.FormattingEnabled = True
        Me.cboTipoCatalogoConsulta.Items.AddRange(New Object() {"c_Aduana", "c_ClaveUnidad", "c_CodigoPostal", "c_FormaPago", "c_Impuesto", "c_MetodoPago", "c_Moneda", "c_NumPedimentoAduana", "c_Pais", "c_PatenteAduanal", "c_RegimenFiscal", "c_TasaOCuota", "c_TipoDeComprobante", "c_TipoFactor", "c_TipoRelacion", "c_UsoCfdi"})
        Me.cboTipoCatalogoConsulta.Location = New System.Drawing.Point(723, 7)
        Me.cboTipoCatalogoConsulta.Name = "cboTipoCatalogoConsulta"
        Me.cboTipoCatalogoConsulta.Size = New System.Drawing.Size(140, 21)
        Me.cboTipoCatalogoConsulta.TabIndex = 476
        '
        'LblTextoBusqueda
        '
        Me.LblTextoBusqueda.BackColor = System.Drawing.Color.Transparent
        Me.LblTextoBusqueda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTextoBusqueda.Location = New System.Drawing.Point(10, 5)
        Me.LblTextoBusqueda.Name = "LblTextoBusqueda"
        Me.LblTextoBusqueda.Size = New System.Drawing.Size(707, 27)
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(968, 5)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(100, 50)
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(866, 5)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(100, 50)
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
        Me.CmdSalir.Location = New System.Drawing.Point(1070, 5)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(100, 50)
        Me.CmdSalir.TabIndex = 23
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'SsTab
        '
        Me.SsTab.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.SsTab.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.SsTab.Controls.Add(Me.Tabc_Aduana)
        Me.SsTab.Controls.Add(Me.Tabc_ClaveUnidad)
        Me.SsTab.Controls.Add(Me.Tabc_CodigoPostal)
        Me.SsTab.Controls.Add(Me.Tabc_FormaPago)
        Me.SsTab.Controls.Add(Me.Tabc_Impuesto)
        Me.SsTab.Controls.Add(Me.Tabc_MetodoPago)
        Me.SsTab.Controls.Add(Me.Tabc_Moneda)
        Me.SsTab.Controls.Add(Me.Tabc_NumPedimentoAduana)
        Me.SsTab.Controls.Add(Me.Tabc_Pais)
        Me.SsTab.Controls.Add(Me.Tabc_PatenteAduanal)
        Me.SsTab.Controls.Add(Me.Tabc_RegimenFiscal)
        Me.SsTab.Controls.Add(Me.Tabc_TasaOCuota)
        Me.SsTab.Controls.Add(Me.Tabc_tipoDeComprobante)
        Me.SsTab.Controls.Add(Me.Tabc_TipoFactor)
        Me.SsTab.Controls.Add(Me.Tabc_TipoRelacion)
        Me.SsTab.Controls.Add(Me.Tabc_UsoCfdi)
        Me.SsTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SsTab.Location = New System.Drawing.Point(0, 0)
        Me.SsTab.Name = "SsTab"
        Me.SsTab.SelectedIndex = 0
        Me.SsTab.Size = New System.Drawing.Size(1184, 476)
        Me.SsTab.TabIndex = 3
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
        'Tabc_Aduana
        '
        Me.Tabc_Aduana.Controls.Add(Me.Gridc_Aduana)
        Me.Tabc_Aduana.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_Aduana.Name = "Tabc_Aduana"
        Me.Tabc_Aduana.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_Aduana.TabIndex = 14
        Me.Tabc_Aduana.Text = "c_Aduana"
        Me.Tabc_Aduana.UseVisualStyleBackColor = True
        '
        'Gridc_Aduana
        '
        Me.Gridc_Aduana.AllowUserToAddRows = False
        Me.Gridc_Aduana.AllowUserToDeleteRows = False
        Me.Gridc_Aduana.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_Aduana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Aduana.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.Gridc_Aduana.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_Aduana.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_Aduana, Me.ColDescripcionc_Aduana, Me.ColFechaInicioDeVigenciac_Aduana, Me.ColFechaFinDeVigenciac_Aduana})
        Me.Gridc_Aduana.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_Aduana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_Aduana.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_Aduana.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_Aduana.Name = "Gridc_Aduana"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Aduana.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.Gridc_Aduana.RowHeadersWidth = 25
        Me.Gridc_Aduana.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_Aduana.Size = New System.Drawing.Size(1176, 447)
        Me.Gridc_Aduana.StandardTab = True
        Me.Gridc_Aduana.TabIndex = 3
        '
        'Colc_Aduana
        '
        Me.Colc_Aduana.HeaderText = "c_Aduana"
        Me.Colc_Aduana.Name = "Colc_Aduana"
        '
        'ColDescripcionc_Aduana
        '
        Me.ColDescripcionc_Aduana.HeaderText = "Descripcion"
        Me.ColDescripcionc_Aduana.Name = "ColDescripcionc_Aduana"
        Me.ColDescripcionc_Aduana.Width = 500
        '
        'ColFechaInicioDeVigenciac_Aduana
        '
        Me.ColFechaInicioDeVigenciac_Aduana.HeaderText = "fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_Aduana.Name = "ColFechaInicioDeVigenciac_Aduana"
        Me.ColFechaInicioDeVigenciac_Aduana.Width = 150
        '
        'ColFechaFinDeVigenciac_Aduana
        '
        Me.ColFechaFinDeVigenciac_Aduana.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_Aduana.Name = "ColFechaFinDeVigenciac_Aduana"
        Me.ColFechaFinDeVigenciac_Aduana.Width = 150
        '
        'Tabc_ClaveUnidad
        '
        Me.Tabc_ClaveUnidad.Controls.Add(Me.Gridc_ClaveUnidad)
        Me.Tabc_ClaveUnidad.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_ClaveUnidad.Name = "Tabc_ClaveUnidad"
        Me.Tabc_ClaveUnidad.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_ClaveUnidad.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_ClaveUnidad.TabIndex = 12
        Me.Tabc_ClaveUnidad.Text = "c_ClaveUnidad"
        Me.Tabc_ClaveUnidad.UseVisualStyleBackColor = True
        '
        'Gridc_ClaveUnidad
        '
        Me.Gridc_ClaveUnidad.AllowUserToAddRows = False
        Me.Gridc_ClaveUnidad.AllowUserToDeleteRows = False
        Me.Gridc_ClaveUnidad.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_ClaveUnidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_ClaveUnidad.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.Gridc_ClaveUnidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_ClaveUnidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_ClaveUnidad, Me.ColNombrec_ClaveUnidad, Me.ColDescripcionc_ClaveUnidad, Me.ColNotac_ClaveUnidad, Me.ColFechaInicioDeVigenciac_ClaveUnidad, Me.ColFechaFinDeVigenciac_ClaveUnidad, Me.ColSimboloc_ClaveUnidad, Me.ColBasicoClaveUnidad})
        Me.Gridc_ClaveUnidad.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_ClaveUnidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_ClaveUnidad.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_ClaveUnidad.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_ClaveUnidad.Name = "Gridc_ClaveUnidad"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_ClaveUnidad.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.Gridc_ClaveUnidad.RowHeadersWidth = 25
        Me.Gridc_ClaveUnidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_ClaveUnidad.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_ClaveUnidad.StandardTab = True
        Me.Gridc_ClaveUnidad.TabIndex = 3
        '
        'Colc_ClaveUnidad
        '
        Me.Colc_ClaveUnidad.HeaderText = "c_ClaveUnidad"
        Me.Colc_ClaveUnidad.Name = "Colc_ClaveUnidad"
        Me.Colc_ClaveUnidad.Width = 90
        '
        'ColNombrec_ClaveUnidad
        '
        Me.ColNombrec_ClaveUnidad.HeaderText = "Nombre"
        Me.ColNombrec_ClaveUnidad.Name = "ColNombrec_ClaveUnidad"
        Me.ColNombrec_ClaveUnidad.Width = 350
        '
        'ColDescripcionc_ClaveUnidad
        '
        Me.ColDescripcionc_ClaveUnidad.HeaderText = "Descripcion"
        Me.ColDescripcionc_ClaveUnidad.Name = "ColDescripcionc_ClaveUnidad"
        Me.ColDescripcionc_ClaveUnidad.Width = 325
        '
        'ColNotac_ClaveUnidad
        '
        Me.ColNotac_ClaveUnidad.HeaderText = "Nota : "
        Me.ColNotac_ClaveUnidad.Name = "ColNotac_ClaveUnidad"
        Me.ColNotac_ClaveUnidad.Width = 400
        '
        'ColFechaInicioDeVigenciac_ClaveUnidad
        '
        Me.ColFechaInicioDeVigenciac_ClaveUnidad.HeaderText = "FechaInicioVigencia"
        Me.ColFechaInicioDeVigenciac_ClaveUnidad.Name = "ColFechaInicioDeVigenciac_ClaveUnidad"
        Me.ColFechaInicioDeVigenciac_ClaveUnidad.Width = 115
        '
        'ColFechaFinDeVigenciac_ClaveUnidad
        '
        Me.ColFechaFinDeVigenciac_ClaveUnidad.HeaderText = "FechaFinVigencia"
        Me.ColFechaFinDeVigenciac_ClaveUnidad.Name = "ColFechaFinDeVigenciac_ClaveUnidad"
        Me.ColFechaFinDeVigenciac_ClaveUnidad.Width = 110
        '
        'ColSimboloc_ClaveUnidad
        '
        Me.ColSimboloc_ClaveUnidad.HeaderText = "Simbolo"
        Me.ColSimboloc_ClaveUnidad.Name = "ColSimboloc_ClaveUnidad"
        Me.ColSimboloc_ClaveUnidad.Width = 90
        '
        'ColBasicoClaveUnidad
        '
        Me.ColBasicoClaveUnidad.HeaderText = "Basico?"
        Me.ColBasicoClaveUnidad.Name = "ColBasicoClaveUnidad"
        Me.ColBasicoClaveUnidad.Width = 55
        '
        'Tabc_CodigoPostal
        '
        Me.Tabc_CodigoPostal.Controls.Add(Me.Gridc_CodigoPostal)
        Me.Tabc_CodigoPostal.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_CodigoPostal.Name = "Tabc_CodigoPostal"
        Me.Tabc_CodigoPostal.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_CodigoPostal.Size = New System.Drawing.Size(1176, 447)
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
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_CodigoPostal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.Gridc_CodigoPostal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_CodigoPostal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_CodigoPostal, Me.ColEstado, Me.ColMunicipio, Me.Colc_Localidad})
        Me.Gridc_CodigoPostal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_CodigoPostal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_CodigoPostal.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_CodigoPostal.Name = "Gridc_CodigoPostal"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_CodigoPostal.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.Gridc_CodigoPostal.RowHeadersWidth = 25
        Me.Gridc_CodigoPostal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_CodigoPostal.Size = New System.Drawing.Size(1170, 441)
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
        'Tabc_FormaPago
        '
        Me.Tabc_FormaPago.Controls.Add(Me.Gridc_FormaPago)
        Me.Tabc_FormaPago.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_FormaPago.Name = "Tabc_FormaPago"
        Me.Tabc_FormaPago.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_FormaPago.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_FormaPago.TabIndex = 3
        Me.Tabc_FormaPago.Text = "c_FormaPago"
        Me.Tabc_FormaPago.UseVisualStyleBackColor = True
        '
        'Gridc_FormaPago
        '
        Me.Gridc_FormaPago.AllowUserToAddRows = False
        Me.Gridc_FormaPago.AllowUserToDeleteRows = False
        Me.Gridc_FormaPago.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_FormaPago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_FormaPago.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.Gridc_FormaPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_FormaPago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_FormaPago, Me.ColDescripcionc_FormaPago, Me.ColBancarizadoc_FormaPago, Me.ColNumeroDeOperacionc_FormaPago, Me.ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago, Me.ColCuentaOrdenantec_FormaPago, Me.ColPatronParaCuentaOrdenantec_FormaPago, Me.ColRfcDelEmisorCuentaDeBeneficiario, Me.ColCuentaDeBeneficiatrio_c_FormaPago, Me.ColPatronParaCuentaBeneficiariac_FormaPago, Me.ColTipoCadenaPagoc_FormaPago, Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago, Me.ColBasicoFormaPago, Me.ColFechaInicioDeVigenciac_FormaPago, Me.ColFechaFinDeVigenciac_FormaPago})
        Me.Gridc_FormaPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_FormaPago.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_FormaPago.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_FormaPago.Name = "Gridc_FormaPago"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_FormaPago.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.Gridc_FormaPago.RowHeadersWidth = 25
        Me.Gridc_FormaPago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_FormaPago.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_FormaPago.StandardTab = True
        Me.Gridc_FormaPago.TabIndex = 4
        '
        'Colc_FormaPago
        '
        Me.Colc_FormaPago.HeaderText = "c_FormaPago"
        Me.Colc_FormaPago.Name = "Colc_FormaPago"
        Me.Colc_FormaPago.Width = 80
        '
        'ColDescripcionc_FormaPago
        '
        Me.ColDescripcionc_FormaPago.HeaderText = "Descripcion"
        Me.ColDescripcionc_FormaPago.Name = "ColDescripcionc_FormaPago"
        Me.ColDescripcionc_FormaPago.Width = 250
        '
        'ColBancarizadoc_FormaPago
        '
        Me.ColBancarizadoc_FormaPago.HeaderText = "Bancarizado"
        Me.ColBancarizadoc_FormaPago.Name = "ColBancarizadoc_FormaPago"
        Me.ColBancarizadoc_FormaPago.Width = 75
        '
        'ColNumeroDeOperacionc_FormaPago
        '
        Me.ColNumeroDeOperacionc_FormaPago.HeaderText = "Numero de Operacion"
        Me.ColNumeroDeOperacionc_FormaPago.Name = "ColNumeroDeOperacionc_FormaPago"
        Me.ColNumeroDeOperacionc_FormaPago.Width = 75
        '
        'ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago
        '
        Me.ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago.HeaderText = "Rfc del emisor de la cuenta ordenante"
        Me.ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago.Name = "ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago"
        Me.ColRfcDelEmisorDeLaCuentaOrdenantec_FormaPago.Width = 150
        '
        'ColCuentaOrdenantec_FormaPago
        '
        Me.ColCuentaOrdenantec_FormaPago.HeaderText = "Cuenta Ordenante"
        Me.ColCuentaOrdenantec_FormaPago.Name = "ColCuentaOrdenantec_FormaPago"
        Me.ColCuentaOrdenantec_FormaPago.Width = 80
        '
        'ColPatronParaCuentaOrdenantec_FormaPago
        '
        Me.ColPatronParaCuentaOrdenantec_FormaPago.HeaderText = "Patron para cuenta ordenante"
        Me.ColPatronParaCuentaOrdenantec_FormaPago.Name = "ColPatronParaCuentaOrdenantec_FormaPago"
        Me.ColPatronParaCuentaOrdenantec_FormaPago.Width = 325
        '
        'ColRfcDelEmisorCuentaDeBeneficiario
        '
        Me.ColRfcDelEmisorCuentaDeBeneficiario.HeaderText = "Rfc Del Emisor Cuenta De Beneficiario"
        Me.ColRfcDelEmisorCuentaDeBeneficiario.Name = "ColRfcDelEmisorCuentaDeBeneficiario"
        Me.ColRfcDelEmisorCuentaDeBeneficiario.Width = 90
        '
        'ColCuentaDeBeneficiatrio_c_FormaPago
        '
        Me.ColCuentaDeBeneficiatrio_c_FormaPago.HeaderText = "Cuenta de beneficiario"
        Me.ColCuentaDeBeneficiatrio_c_FormaPago.Name = "ColCuentaDeBeneficiatrio_c_FormaPago"
        Me.ColCuentaDeBeneficiatrio_c_FormaPago.Width = 90
        '
        'ColPatronParaCuentaBeneficiariac_FormaPago
        '
        Me.ColPatronParaCuentaBeneficiariac_FormaPago.HeaderText = "Patron para cuenta beneficiaria"
        Me.ColPatronParaCuentaBeneficiariac_FormaPago.Name = "ColPatronParaCuentaBeneficiariac_FormaPago"
        Me.ColPatronParaCuentaBeneficiariac_FormaPago.Width = 325
        '
        'ColTipoCadenaPagoc_FormaPago
        '
        Me.ColTipoCadenaPagoc_FormaPago.HeaderText = "Tipo Cadena Pago"
        Me.ColTipoCadenaPagoc_FormaPago.Name = "ColTipoCadenaPagoc_FormaPago"
        Me.ColTipoCadenaPagoc_FormaPago.Width = 85
        '
        'ColNombreDelBancoEmisorDeLaCuentac_FormaPago
        '
        Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago.HeaderText = "Nombre de banco emisor de la cuenta"
        Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago.Name = "ColNombreDelBancoEmisorDeLaCuentac_FormaPago"
        Me.ColNombreDelBancoEmisorDeLaCuentac_FormaPago.Width = 140
        '
        'ColBasicoFormaPago
        '
        Me.ColBasicoFormaPago.HeaderText = "Basico?"
        Me.ColBasicoFormaPago.Name = "ColBasicoFormaPago"
        Me.ColBasicoFormaPago.Width = 55
        '
        'ColFechaInicioDeVigenciac_FormaPago
        '
        Me.ColFechaInicioDeVigenciac_FormaPago.HeaderText = "Fecha Inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_FormaPago.Name = "ColFechaInicioDeVigenciac_FormaPago"
        '
        'ColFechaFinDeVigenciac_FormaPago
        '
        Me.ColFechaFinDeVigenciac_FormaPago.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_FormaPago.Name = "ColFechaFinDeVigenciac_FormaPago"
        '
        'Tabc_Impuesto
        '
        Me.Tabc_Impuesto.Controls.Add(Me.Gridc_Impuesto)
        Me.Tabc_Impuesto.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_Impuesto.Name = "Tabc_Impuesto"
        Me.Tabc_Impuesto.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_Impuesto.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_Impuesto.TabIndex = 8
        Me.Tabc_Impuesto.Text = "c_Impuesto"
        Me.Tabc_Impuesto.UseVisualStyleBackColor = True
        '
        'Gridc_Impuesto
        '
        Me.Gridc_Impuesto.AllowUserToAddRows = False
        Me.Gridc_Impuesto.AllowUserToDeleteRows = False
        Me.Gridc_Impuesto.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_Impuesto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Impuesto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.Gridc_Impuesto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_Impuesto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_Impuesto, Me.ColDescripcionc_Impuesto, Me.ColRetencionc_Impuesto, Me.ColTrasladoc_Impuesto, Me.ColLocalOFederalc_Impuesto, Me.ColEntidadEnLaQueAplicac_Impuesto, Me.ColFechaInicioDeVigenciac_Impuesto, Me.ColFechaFinDeVigenciac_Impuesto})
        Me.Gridc_Impuesto.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_Impuesto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_Impuesto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_Impuesto.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_Impuesto.Name = "Gridc_Impuesto"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Impuesto.RowHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.Gridc_Impuesto.RowHeadersWidth = 25
        Me.Gridc_Impuesto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_Impuesto.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_Impuesto.StandardTab = True
        Me.Gridc_Impuesto.TabIndex = 7
        '
        'Colc_Impuesto
        '
        Me.Colc_Impuesto.HeaderText = "c_Impuesto"
        Me.Colc_Impuesto.Name = "Colc_Impuesto"
        '
        'ColDescripcionc_Impuesto
        '
        Me.ColDescripcionc_Impuesto.HeaderText = "Descripcion"
        Me.ColDescripcionc_Impuesto.Name = "ColDescripcionc_Impuesto"
        '
        'ColRetencionc_Impuesto
        '
        Me.ColRetencionc_Impuesto.HeaderText = "Retencion"
        Me.ColRetencionc_Impuesto.Name = "ColRetencionc_Impuesto"
        '
        'ColTrasladoc_Impuesto
        '
        Me.ColTrasladoc_Impuesto.HeaderText = "Traslado"
        Me.ColTrasladoc_Impuesto.Name = "ColTrasladoc_Impuesto"
        '
        'ColLocalOFederalc_Impuesto
        '
        Me.ColLocalOFederalc_Impuesto.HeaderText = "Local o Federal"
        Me.ColLocalOFederalc_Impuesto.Name = "ColLocalOFederalc_Impuesto"
        Me.ColLocalOFederalc_Impuesto.Width = 125
        '
        'ColEntidadEnLaQueAplicac_Impuesto
        '
        Me.ColEntidadEnLaQueAplicac_Impuesto.HeaderText = "Entidad en la que aplica"
        Me.ColEntidadEnLaQueAplicac_Impuesto.Name = "ColEntidadEnLaQueAplicac_Impuesto"
        Me.ColEntidadEnLaQueAplicac_Impuesto.Width = 150
        '
        'ColFechaInicioDeVigenciac_Impuesto
        '
        Me.ColFechaInicioDeVigenciac_Impuesto.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_Impuesto.Name = "ColFechaInicioDeVigenciac_Impuesto"
        Me.ColFechaInicioDeVigenciac_Impuesto.Width = 150
        '
        'ColFechaFinDeVigenciac_Impuesto
        '
        Me.ColFechaFinDeVigenciac_Impuesto.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_Impuesto.Name = "ColFechaFinDeVigenciac_Impuesto"
        Me.ColFechaFinDeVigenciac_Impuesto.Width = 150
        '
        'Tabc_MetodoPago
        '
        Me.Tabc_MetodoPago.Controls.Add(Me.Gridc_MetodoPago)
        Me.Tabc_MetodoPago.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_MetodoPago.Name = "Tabc_MetodoPago"
        Me.Tabc_MetodoPago.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_MetodoPago.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_MetodoPago.TabIndex = 0
        Me.Tabc_MetodoPago.Text = "c_MetodoPago"
        Me.Tabc_MetodoPago.UseVisualStyleBackColor = True
        '
        'Gridc_MetodoPago
        '
        Me.Gridc_MetodoPago.AllowUserToAddRows = False
        Me.Gridc_MetodoPago.AllowUserToDeleteRows = False
        Me.Gridc_MetodoPago.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_MetodoPago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_MetodoPago.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.Gridc_MetodoPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_MetodoPago.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_MetodoPago, Me.ColDescripcionc_TipoRelacion, Me.ColFechaInicioDeVigenciac_MetodoPago, Me.ColFechaFinDeVigenciac_MetodoPago})
        Me.Gridc_MetodoPago.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_MetodoPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_MetodoPago.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_MetodoPago.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_MetodoPago.Name = "Gridc_MetodoPago"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_MetodoPago.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.Gridc_MetodoPago.RowHeadersWidth = 25
        Me.Gridc_MetodoPago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_MetodoPago.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_MetodoPago.StandardTab = True
        Me.Gridc_MetodoPago.TabIndex = 1
        '
        'Colc_MetodoPago
        '
        Me.Colc_MetodoPago.HeaderText = "c_MetodoPago"
        Me.Colc_MetodoPago.Name = "Colc_MetodoPago"
        Me.Colc_MetodoPago.Width = 90
        '
        'ColDescripcionc_TipoRelacion
        '
        Me.ColDescripcionc_TipoRelacion.HeaderText = "Descripcion"
        Me.ColDescripcionc_TipoRelacion.Name = "ColDescripcionc_TipoRelacion"
        Me.ColDescripcionc_TipoRelacion.Width = 300
        '
        'ColFechaInicioDeVigenciac_MetodoPago
        '
        Me.ColFechaInicioDeVigenciac_MetodoPago.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_MetodoPago.Name = "ColFechaInicioDeVigenciac_MetodoPago"
        Me.ColFechaInicioDeVigenciac_MetodoPago.Width = 200
        '
        'ColFechaFinDeVigenciac_MetodoPago
        '
        Me.ColFechaFinDeVigenciac_MetodoPago.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_MetodoPago.Name = "ColFechaFinDeVigenciac_MetodoPago"
        Me.ColFechaFinDeVigenciac_MetodoPago.Width = 200
        '
        'Tabc_Moneda
        '
        Me.Tabc_Moneda.Controls.Add(Me.Gridc_Moneda)
        Me.Tabc_Moneda.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_Moneda.Name = "Tabc_Moneda"
        Me.Tabc_Moneda.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_Moneda.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_Moneda.TabIndex = 5
        Me.Tabc_Moneda.Text = "c_Moneda"
        Me.Tabc_Moneda.UseVisualStyleBackColor = True
        '
        'Gridc_Moneda
        '
        Me.Gridc_Moneda.AllowUserToAddRows = False
        Me.Gridc_Moneda.AllowUserToDeleteRows = False
        Me.Gridc_Moneda.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_Moneda.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle40.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Moneda.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.Gridc_Moneda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_Moneda.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_Moneda, Me.ColDescripcionc_Moneda, Me.ColDecimalesc_Moneda, Me.ColPorcentajeVariacionc_Moneda, Me.ColBasicoMoneda, Me.ColFechaInicioDeVigenciac_Moneda, Me.ColFechaFinDeVigenciac_Moneda})
        Me.Gridc_Moneda.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_Moneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_Moneda.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_Moneda.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_Moneda.Name = "Gridc_Moneda"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Moneda.RowHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.Gridc_Moneda.RowHeadersWidth = 25
        Me.Gridc_Moneda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_Moneda.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_Moneda.StandardTab = True
        Me.Gridc_Moneda.TabIndex = 4
        '
        'Colc_Moneda
        '
        Me.Colc_Moneda.HeaderText = "c_Moneda"
        Me.Colc_Moneda.Name = "Colc_Moneda"
        '
        'ColDescripcionc_Moneda
        '
        Me.ColDescripcionc_Moneda.HeaderText = "Descripcion"
        Me.ColDescripcionc_Moneda.Name = "ColDescripcionc_Moneda"
        Me.ColDescripcionc_Moneda.Width = 350
        '
        'ColDecimalesc_Moneda
        '
        Me.ColDecimalesc_Moneda.HeaderText = "Decimales"
        Me.ColDecimalesc_Moneda.Name = "ColDecimalesc_Moneda"
        '
        'ColPorcentajeVariacionc_Moneda
        '
        Me.ColPorcentajeVariacionc_Moneda.HeaderText = "% Variacion"
        Me.ColPorcentajeVariacionc_Moneda.Name = "ColPorcentajeVariacionc_Moneda"
        '
        'ColBasicoMoneda
        '
        Me.ColBasicoMoneda.HeaderText = "Basico?"
        Me.ColBasicoMoneda.Name = "ColBasicoMoneda"
        Me.ColBasicoMoneda.Width = 55
        '
        'ColFechaInicioDeVigenciac_Moneda
        '
        Me.ColFechaInicioDeVigenciac_Moneda.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_Moneda.Name = "ColFechaInicioDeVigenciac_Moneda"
        Me.ColFechaInicioDeVigenciac_Moneda.Width = 150
        '
        'ColFechaFinDeVigenciac_Moneda
        '
        Me.ColFechaFinDeVigenciac_Moneda.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_Moneda.Name = "ColFechaFinDeVigenciac_Moneda"
        Me.ColFechaFinDeVigenciac_Moneda.Width = 150
        '
        'Tabc_NumPedimentoAduana
        '
        Me.Tabc_NumPedimentoAduana.Controls.Add(Me.Gridc_NumPedimentoAduana)
        Me.Tabc_NumPedimentoAduana.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_NumPedimentoAduana.Name = "Tabc_NumPedimentoAduana"
        Me.Tabc_NumPedimentoAduana.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_NumPedimentoAduana.TabIndex = 15
        Me.Tabc_NumPedimentoAduana.Text = "c_NumPedimentoAduana"
        Me.Tabc_NumPedimentoAduana.UseVisualStyleBackColor = True
        '
        'Gridc_NumPedimentoAduana
        '
        Me.Gridc_NumPedimentoAduana.AllowUserToAddRows = False
        Me.Gridc_NumPedimentoAduana.AllowUserToDeleteRows = False
        Me.Gridc_NumPedimentoAduana.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_NumPedimentoAduana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_NumPedimentoAduana.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.Gridc_NumPedimentoAduana.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_NumPedimentoAduana.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_Aduanac_NumPedimentoAduana, Me.ColPatentec_NumPedimentoAduana, Me.ColEjercicioc_NumPedimentoAduana, Me.ColCantidadc_NumPedimentoAduana, Me.ColFechaInicioDeVigenciac_NumPedimentoAduana, Me.ColFechaFinDeVigenciac_NumPedimentoAduana})
        Me.Gridc_NumPedimentoAduana.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_NumPedimentoAduana.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_NumPedimentoAduana.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_NumPedimentoAduana.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_NumPedimentoAduana.Name = "Gridc_NumPedimentoAduana"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_NumPedimentoAduana.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.Gridc_NumPedimentoAduana.RowHeadersWidth = 25
        Me.Gridc_NumPedimentoAduana.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_NumPedimentoAduana.Size = New System.Drawing.Size(1176, 447)
        Me.Gridc_NumPedimentoAduana.StandardTab = True
        Me.Gridc_NumPedimentoAduana.TabIndex = 5
        '
        'Colc_Aduanac_NumPedimentoAduana
        '
        Me.Colc_Aduanac_NumPedimentoAduana.HeaderText = "c_NumPedimentoAduana"
        Me.Colc_Aduanac_NumPedimentoAduana.Name = "Colc_Aduanac_NumPedimentoAduana"
        Me.Colc_Aduanac_NumPedimentoAduana.Width = 150
        '
        'ColPatentec_NumPedimentoAduana
        '
        Me.ColPatentec_NumPedimentoAduana.HeaderText = "Patente"
        Me.ColPatentec_NumPedimentoAduana.Name = "ColPatentec_NumPedimentoAduana"
        Me.ColPatentec_NumPedimentoAduana.Width = 60
        '
        'ColEjercicioc_NumPedimentoAduana
        '
        Me.ColEjercicioc_NumPedimentoAduana.HeaderText = "Ejercicio"
        Me.ColEjercicioc_NumPedimentoAduana.Name = "ColEjercicioc_NumPedimentoAduana"
        Me.ColEjercicioc_NumPedimentoAduana.Width = 60
        '
        'ColCantidadc_NumPedimentoAduana
        '
        Me.ColCantidadc_NumPedimentoAduana.HeaderText = "Cantidad"
        Me.ColCantidadc_NumPedimentoAduana.Name = "ColCantidadc_NumPedimentoAduana"
        Me.ColCantidadc_NumPedimentoAduana.Width = 85
        '
        'ColFechaInicioDeVigenciac_NumPedimentoAduana
        '
        Me.ColFechaInicioDeVigenciac_NumPedimentoAduana.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_NumPedimentoAduana.Name = "ColFechaInicioDeVigenciac_NumPedimentoAduana"
        Me.ColFechaInicioDeVigenciac_NumPedimentoAduana.Width = 150
        '
        'ColFechaFinDeVigenciac_NumPedimentoAduana
        '
        Me.ColFechaFinDeVigenciac_NumPedimentoAduana.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_NumPedimentoAduana.Name = "ColFechaFinDeVigenciac_NumPedimentoAduana"
        Me.ColFechaFinDeVigenciac_NumPedimentoAduana.Width = 150
        '
        'Tabc_Pais
        '
        Me.Tabc_Pais.Controls.Add(Me.Gridc_Pais)
        Me.Tabc_Pais.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_Pais.Name = "Tabc_Pais"
        Me.Tabc_Pais.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_Pais.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_Pais.TabIndex = 2
        Me.Tabc_Pais.Text = "c_Pais"
        Me.Tabc_Pais.UseVisualStyleBackColor = True
        '
        'Gridc_Pais
        '
        Me.Gridc_Pais.AllowUserToAddRows = False
        Me.Gridc_Pais.AllowUserToDeleteRows = False
        Me.Gridc_Pais.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_Pais.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Pais.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.Gridc_Pais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_Pais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_Pais, Me.ColDescripcionc_Pais, Me.ColFormatoDeCodigoPostalc_Pais, Me.ColFormatoDeRegistroDeIdentidadTributariac_Pais, Me.ColValidacionDelRegistroDeidentidadTributariac_Pais, Me.ColAgrupacionesc_Pais})
        Me.Gridc_Pais.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_Pais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_Pais.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_Pais.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_Pais.Name = "Gridc_Pais"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_Pais.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.Gridc_Pais.RowHeadersWidth = 25
        Me.Gridc_Pais.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_Pais.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_Pais.StandardTab = True
        Me.Gridc_Pais.TabIndex = 3
        '
        'Colc_Pais
        '
        Me.Colc_Pais.HeaderText = "c_Pais"
        Me.Colc_Pais.Name = "Colc_Pais"
        Me.Colc_Pais.Width = 60
        '
        'ColDescripcionc_Pais
        '
        Me.ColDescripcionc_Pais.HeaderText = "Descripcion"
        Me.ColDescripcionc_Pais.Name = "ColDescripcionc_Pais"
        Me.ColDescripcionc_Pais.Width = 250
        '
        'ColFormatoDeCodigoPostalc_Pais
        '
        Me.ColFormatoDeCodigoPostalc_Pais.HeaderText = "Formato de codigo postal"
        Me.ColFormatoDeCodigoPostalc_Pais.Name = "ColFormatoDeCodigoPostalc_Pais"
        Me.ColFormatoDeCodigoPostalc_Pais.Width = 150
        '
        'ColFormatoDeRegistroDeIdentidadTributariac_Pais
        '
        Me.ColFormatoDeRegistroDeIdentidadTributariac_Pais.HeaderText = "Formato de registro de identidad tributaria"
        Me.ColFormatoDeRegistroDeIdentidadTributariac_Pais.Name = "ColFormatoDeRegistroDeIdentidadTributariac_Pais"
        Me.ColFormatoDeRegistroDeIdentidadTributariac_Pais.Width = 300
        '
        'ColValidacionDelRegistroDeidentidadTributariac_Pais
        '
        Me.ColValidacionDelRegistroDeidentidadTributariac_Pais.HeaderText = "Validacion del registro de identidad tributaria"
        Me.ColValidacionDelRegistroDeidentidadTributariac_Pais.Name = "ColValidacionDelRegistroDeidentidadTributariac_Pais"
        Me.ColValidacionDelRegistroDeidentidadTributariac_Pais.Width = 250
        '
        'ColAgrupacionesc_Pais
        '
        Me.ColAgrupacionesc_Pais.HeaderText = "Agrupaciones"
        Me.ColAgrupacionesc_Pais.Name = "ColAgrupacionesc_Pais"
        '
        'Tabc_PatenteAduanal
        '
        Me.Tabc_PatenteAduanal.Controls.Add(Me.Gridc_PatenteAduanal)
        Me.Tabc_PatenteAduanal.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_PatenteAduanal.Name = "Tabc_PatenteAduanal"
        Me.Tabc_PatenteAduanal.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_PatenteAduanal.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_PatenteAduanal.TabIndex = 10
        Me.Tabc_PatenteAduanal.Text = "c_PatenteAduanal"
        Me.Tabc_PatenteAduanal.UseVisualStyleBackColor = True
        '
        'Gridc_PatenteAduanal
        '
        Me.Gridc_PatenteAduanal.AllowUserToAddRows = False
        Me.Gridc_PatenteAduanal.AllowUserToDeleteRows = False
        Me.Gridc_PatenteAduanal.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_PatenteAduanal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_PatenteAduanal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.Gridc_PatenteAduanal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_PatenteAduanal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colc_PatenteAduanal, Me.ColFechaInicioDeVigenciac_PatenteAduanal, Me.ColFechaFinDeVigenciac_PatenteAduanal})
        Me.Gridc_PatenteAduanal.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_PatenteAduanal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_PatenteAduanal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_PatenteAduanal.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_PatenteAduanal.Name = "Gridc_PatenteAduanal"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_PatenteAduanal.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Gridc_PatenteAduanal.RowHeadersWidth = 25
        Me.Gridc_PatenteAduanal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_PatenteAduanal.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_PatenteAduanal.StandardTab = True
        Me.Gridc_PatenteAduanal.TabIndex = 9
        '
        'colc_PatenteAduanal
        '
        Me.colc_PatenteAduanal.HeaderText = "c_Patente"
        Me.colc_PatenteAduanal.Name = "colc_PatenteAduanal"
        '
        'ColFechaInicioDeVigenciac_PatenteAduanal
        '
        Me.ColFechaInicioDeVigenciac_PatenteAduanal.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_PatenteAduanal.Name = "ColFechaInicioDeVigenciac_PatenteAduanal"
        Me.ColFechaInicioDeVigenciac_PatenteAduanal.Width = 175
        '
        'ColFechaFinDeVigenciac_PatenteAduanal
        '
        Me.ColFechaFinDeVigenciac_PatenteAduanal.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_PatenteAduanal.Name = "ColFechaFinDeVigenciac_PatenteAduanal"
        Me.ColFechaFinDeVigenciac_PatenteAduanal.Width = 175
        '
        'Tabc_RegimenFiscal
        '
        Me.Tabc_RegimenFiscal.Controls.Add(Me.Gridc_RegimenFiscal)
        Me.Tabc_RegimenFiscal.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_RegimenFiscal.Name = "Tabc_RegimenFiscal"
        Me.Tabc_RegimenFiscal.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_RegimenFiscal.TabIndex = 16
        Me.Tabc_RegimenFiscal.Text = "c_RegimenFiscal"
        Me.Tabc_RegimenFiscal.UseVisualStyleBackColor = True
        '
        'Gridc_RegimenFiscal
        '
        Me.Gridc_RegimenFiscal.AllowUserToAddRows = False
        Me.Gridc_RegimenFiscal.AllowUserToDeleteRows = False
        Me.Gridc_RegimenFiscal.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_RegimenFiscal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_RegimenFiscal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.Gridc_RegimenFiscal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_RegimenFiscal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_RegimenFiscal, Me.ColDescripcionc_RegimenFiscal, Me.ColFisicac_RegimenFiscal, Me.ColMoralc_RegimenFiscal, Me.ColFechaInicioDeVigenciac_RegimenFiscal, Me.ColFechaFinDeVigenciac_RegimenFiscal})
        Me.Gridc_RegimenFiscal.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_RegimenFiscal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_RegimenFiscal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_RegimenFiscal.Location = New System.Drawing.Point(0, 0)
        Me.Gridc_RegimenFiscal.Name = "Gridc_RegimenFiscal"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_RegimenFiscal.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.Gridc_RegimenFiscal.RowHeadersWidth = 25
        Me.Gridc_RegimenFiscal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_RegimenFiscal.Size = New System.Drawing.Size(1176, 447)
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
        Me.ColDescripcionc_RegimenFiscal.Width = 300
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
        'Tabc_TasaOCuota
        '
        Me.Tabc_TasaOCuota.Controls.Add(Me.Gridc_TasaOCuota)
        Me.Tabc_TasaOCuota.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_TasaOCuota.Name = "Tabc_TasaOCuota"
        Me.Tabc_TasaOCuota.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_TasaOCuota.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_TasaOCuota.TabIndex = 9
        Me.Tabc_TasaOCuota.Text = "c_TasaOCuota"
        Me.Tabc_TasaOCuota.UseVisualStyleBackColor = True
        '
        'Gridc_TasaOCuota
        '
        Me.Gridc_TasaOCuota.AllowUserToAddRows = False
        Me.Gridc_TasaOCuota.AllowUserToDeleteRows = False
        Me.Gridc_TasaOCuota.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_TasaOCuota.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Gridc_TasaOCuota.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_TasaOCuota.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRangoOFijoc_TasaOCuota, Me.ColValorMInimoc_TasaOCuota, Me.ColValorMaximoc_TasaOCuota, Me.colImpuestoTasaoCuota, Me.ColFactorc_TasaOCuota, Me.ColTrasladoc_TasaOCuota, Me.ColRetencionc_TasaOCuota, Me.ColFechaInicioDeVigenciac_TasaOCuota, Me.ColFechaFinDeVigenciac_TasaOCuota})
        Me.Gridc_TasaOCuota.ContextMenuStrip = Me.MenuAuxiliarGrid
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Gridc_TasaOCuota.DefaultCellStyle = DataGridViewCellStyle21
        Me.Gridc_TasaOCuota.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_TasaOCuota.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_TasaOCuota.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_TasaOCuota.Name = "Gridc_TasaOCuota"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TasaOCuota.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.Gridc_TasaOCuota.RowHeadersWidth = 25
        Me.Gridc_TasaOCuota.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_TasaOCuota.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_TasaOCuota.StandardTab = True
        Me.Gridc_TasaOCuota.TabIndex = 8
        '
        'ColRangoOFijoc_TasaOCuota
        '
        Me.ColRangoOFijoc_TasaOCuota.HeaderText = "Rango_O_Fijo"
        Me.ColRangoOFijoc_TasaOCuota.Name = "ColRangoOFijoc_TasaOCuota"
        '
        'ColValorMInimoc_TasaOCuota
        '
        Me.ColValorMInimoc_TasaOCuota.HeaderText = "Valor Minimo"
        Me.ColValorMInimoc_TasaOCuota.Name = "ColValorMInimoc_TasaOCuota"
        '
        'ColValorMaximoc_TasaOCuota
        '
        Me.ColValorMaximoc_TasaOCuota.HeaderText = "Valor maximo"
        Me.ColValorMaximoc_TasaOCuota.Name = "ColValorMaximoc_TasaOCuota"
        '
        'colImpuestoTasaoCuota
        '
        Me.colImpuestoTasaoCuota.HeaderText = "Impuesto"
        Me.colImpuestoTasaoCuota.Name = "colImpuestoTasaoCuota"
        Me.colImpuestoTasaoCuota.Width = 60
        '
        'ColFactorc_TasaOCuota
        '
        Me.ColFactorc_TasaOCuota.HeaderText = "Factor"
        Me.ColFactorc_TasaOCuota.Name = "ColFactorc_TasaOCuota"
        Me.ColFactorc_TasaOCuota.Width = 75
        '
        'ColTrasladoc_TasaOCuota
        '
        Me.ColTrasladoc_TasaOCuota.HeaderText = "Traslado"
        Me.ColTrasladoc_TasaOCuota.Name = "ColTrasladoc_TasaOCuota"
        Me.ColTrasladoc_TasaOCuota.Width = 60
        '
        'ColRetencionc_TasaOCuota
        '
        Me.ColRetencionc_TasaOCuota.HeaderText = "Retencion"
        Me.ColRetencionc_TasaOCuota.Name = "ColRetencionc_TasaOCuota"
        Me.ColRetencionc_TasaOCuota.Width = 60
        '
        'ColFechaInicioDeVigenciac_TasaOCuota
        '
        Me.ColFechaInicioDeVigenciac_TasaOCuota.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_TasaOCuota.Name = "ColFechaInicioDeVigenciac_TasaOCuota"
        Me.ColFechaInicioDeVigenciac_TasaOCuota.Width = 150
        '
        'ColFechaFinDeVigenciac_TasaOCuota
        '
        Me.ColFechaFinDeVigenciac_TasaOCuota.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_TasaOCuota.Name = "ColFechaFinDeVigenciac_TasaOCuota"
        Me.ColFechaFinDeVigenciac_TasaOCuota.Width = 150
        '
        'Tabc_tipoDeComprobante
        '
        Me.Tabc_tipoDeComprobante.Controls.Add(Me.Gridc_TipoDeComprobante)
        Me.Tabc_tipoDeComprobante.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_tipoDeComprobante.Name = "Tabc_tipoDeComprobante"
        Me.Tabc_tipoDeComprobante.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_tipoDeComprobante.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_tipoDeComprobante.TabIndex = 7
        Me.Tabc_tipoDeComprobante.Text = "c_TipoDeComprobante"
        Me.Tabc_tipoDeComprobante.UseVisualStyleBackColor = True
        '
        'Gridc_TipoDeComprobante
        '
        Me.Gridc_TipoDeComprobante.AllowUserToAddRows = False
        Me.Gridc_TipoDeComprobante.AllowUserToDeleteRows = False
        Me.Gridc_TipoDeComprobante.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_TipoDeComprobante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoDeComprobante.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.Gridc_TipoDeComprobante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_TipoDeComprobante.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_TipoDeComprobante, Me.ColDescripcionc_TipoDeComprobante, Me.ColFechaInicioDeVigenciac_TipoDeComprobante, Me.ColFechaFinDeVigenciac_TipoDeComprobante})
        Me.Gridc_TipoDeComprobante.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_TipoDeComprobante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_TipoDeComprobante.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_TipoDeComprobante.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_TipoDeComprobante.Name = "Gridc_TipoDeComprobante"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoDeComprobante.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.Gridc_TipoDeComprobante.RowHeadersWidth = 25
        Me.Gridc_TipoDeComprobante.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_TipoDeComprobante.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_TipoDeComprobante.StandardTab = True
        Me.Gridc_TipoDeComprobante.TabIndex = 6
        '
        'Colc_TipoDeComprobante
        '
        Me.Colc_TipoDeComprobante.HeaderText = "c_TipoDeComprobante"
        Me.Colc_TipoDeComprobante.Name = "Colc_TipoDeComprobante"
        Me.Colc_TipoDeComprobante.Width = 125
        '
        'ColDescripcionc_TipoDeComprobante
        '
        Me.ColDescripcionc_TipoDeComprobante.HeaderText = "Descripcion"
        Me.ColDescripcionc_TipoDeComprobante.Name = "ColDescripcionc_TipoDeComprobante"
        Me.ColDescripcionc_TipoDeComprobante.Width = 325
        '
        'ColFechaInicioDeVigenciac_TipoDeComprobante
        '
        Me.ColFechaInicioDeVigenciac_TipoDeComprobante.HeaderText = "Fecha Inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_TipoDeComprobante.Name = "ColFechaInicioDeVigenciac_TipoDeComprobante"
        Me.ColFechaInicioDeVigenciac_TipoDeComprobante.Width = 150
        '
        'ColFechaFinDeVigenciac_TipoDeComprobante
        '
        Me.ColFechaFinDeVigenciac_TipoDeComprobante.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_TipoDeComprobante.Name = "ColFechaFinDeVigenciac_TipoDeComprobante"
        Me.ColFechaFinDeVigenciac_TipoDeComprobante.Width = 135
        '
        'Tabc_TipoFactor
        '
        Me.Tabc_TipoFactor.Controls.Add(Me.Gridc_TipoFactor)
        Me.Tabc_TipoFactor.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_TipoFactor.Name = "Tabc_TipoFactor"
        Me.Tabc_TipoFactor.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_TipoFactor.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_TipoFactor.TabIndex = 13
        Me.Tabc_TipoFactor.Text = "c_TipoFactor"
        Me.Tabc_TipoFactor.UseVisualStyleBackColor = True
        '
        'Gridc_TipoFactor
        '
        Me.Gridc_TipoFactor.AllowUserToAddRows = False
        Me.Gridc_TipoFactor.AllowUserToDeleteRows = False
        Me.Gridc_TipoFactor.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_TipoFactor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoFactor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.Gridc_TipoFactor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_TipoFactor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colc_TipoFactor})
        Me.Gridc_TipoFactor.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_TipoFactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_TipoFactor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_TipoFactor.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_TipoFactor.Name = "Gridc_TipoFactor"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoFactor.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.Gridc_TipoFactor.RowHeadersWidth = 25
        Me.Gridc_TipoFactor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_TipoFactor.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_TipoFactor.StandardTab = True
        Me.Gridc_TipoFactor.TabIndex = 4
        '
        'colc_TipoFactor
        '
        Me.colc_TipoFactor.HeaderText = "c_TipoFactor"
        Me.colc_TipoFactor.Name = "colc_TipoFactor"
        '
        'Tabc_TipoRelacion
        '
        Me.Tabc_TipoRelacion.Controls.Add(Me.Gridc_TipoRelacion)
        Me.Tabc_TipoRelacion.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_TipoRelacion.Name = "Tabc_TipoRelacion"
        Me.Tabc_TipoRelacion.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_TipoRelacion.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_TipoRelacion.TabIndex = 6
        Me.Tabc_TipoRelacion.Text = "c_TipoRelacion"
        Me.Tabc_TipoRelacion.UseVisualStyleBackColor = True
        '
        'Gridc_TipoRelacion
        '
        Me.Gridc_TipoRelacion.AllowUserToAddRows = False
        Me.Gridc_TipoRelacion.AllowUserToDeleteRows = False
        Me.Gridc_TipoRelacion.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_TipoRelacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoRelacion.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.Gridc_TipoRelacion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_TipoRelacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_TipoRelacion, Me.ColDescripcionc_TipoRelacionB, Me.ColFechaInicioDeVigenciac_TipoRelacion, Me.ColFechaFinDeVigenciac_TipoRelacion})
        Me.Gridc_TipoRelacion.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_TipoRelacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_TipoRelacion.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_TipoRelacion.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_TipoRelacion.Name = "Gridc_TipoRelacion"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_TipoRelacion.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.Gridc_TipoRelacion.RowHeadersWidth = 25
        Me.Gridc_TipoRelacion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_TipoRelacion.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_TipoRelacion.StandardTab = True
        Me.Gridc_TipoRelacion.TabIndex = 5
        '
        'Colc_TipoRelacion
        '
        Me.Colc_TipoRelacion.HeaderText = "c_TipoRelacion"
        Me.Colc_TipoRelacion.Name = "Colc_TipoRelacion"
        '
        'ColDescripcionc_TipoRelacionB
        '
        Me.ColDescripcionc_TipoRelacionB.HeaderText = "Descripcion"
        Me.ColDescripcionc_TipoRelacionB.Name = "ColDescripcionc_TipoRelacionB"
        Me.ColDescripcionc_TipoRelacionB.Width = 300
        '
        'ColFechaInicioDeVigenciac_TipoRelacion
        '
        Me.ColFechaInicioDeVigenciac_TipoRelacion.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_TipoRelacion.Name = "ColFechaInicioDeVigenciac_TipoRelacion"
        Me.ColFechaInicioDeVigenciac_TipoRelacion.Width = 150
        '
        'ColFechaFinDeVigenciac_TipoRelacion
        '
        Me.ColFechaFinDeVigenciac_TipoRelacion.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_TipoRelacion.Name = "ColFechaFinDeVigenciac_TipoRelacion"
        Me.ColFechaFinDeVigenciac_TipoRelacion.Width = 150
        '
        'Tabc_UsoCfdi
        '
        Me.Tabc_UsoCfdi.Controls.Add(Me.Gridc_UsoCfdi)
        Me.Tabc_UsoCfdi.Location = New System.Drawing.Point(4, 25)
        Me.Tabc_UsoCfdi.Name = "Tabc_UsoCfdi"
        Me.Tabc_UsoCfdi.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabc_UsoCfdi.Size = New System.Drawing.Size(1176, 447)
        Me.Tabc_UsoCfdi.TabIndex = 4
        Me.Tabc_UsoCfdi.Text = "c_UsoCfdi"
        Me.Tabc_UsoCfdi.UseVisualStyleBackColor = True
        '
        'Gridc_UsoCfdi
        '
        Me.Gridc_UsoCfdi.AllowUserToAddRows = False
        Me.Gridc_UsoCfdi.AllowUserToDeleteRows = False
        Me.Gridc_UsoCfdi.BackgroundColor = System.Drawing.Color.White
        Me.Gridc_UsoCfdi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_UsoCfdi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Gridc_UsoCfdi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridc_UsoCfdi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colc_UsoCfdi, Me.ColDescripcionc_UsoCfdi, Me.ColFisicac_UsoCfdi, Me.ColMoralc_UsoCfdi, Me.ColFechaInicioDeVigenciac_UsoCfdi, Me.ColFechaFinDeVigenciac_UsoCfdi})
        Me.Gridc_UsoCfdi.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Gridc_UsoCfdi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gridc_UsoCfdi.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Gridc_UsoCfdi.Location = New System.Drawing.Point(3, 3)
        Me.Gridc_UsoCfdi.Name = "Gridc_UsoCfdi"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gridc_UsoCfdi.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.Gridc_UsoCfdi.RowHeadersWidth = 25
        Me.Gridc_UsoCfdi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Gridc_UsoCfdi.Size = New System.Drawing.Size(1170, 441)
        Me.Gridc_UsoCfdi.StandardTab = True
        Me.Gridc_UsoCfdi.TabIndex = 3
        '
        'Colc_UsoCfdi
        '
        Me.Colc_UsoCfdi.HeaderText = "c_UsoCfdi"
        Me.Colc_UsoCfdi.Name = "Colc_UsoCfdi"
        Me.Colc_UsoCfdi.Width = 75
        '
        'ColDescripcionc_UsoCfdi
        '
        Me.ColDescripcionc_UsoCfdi.HeaderText = "Descripcion"
        Me.ColDescripcionc_UsoCfdi.Name = "ColDescripcionc_UsoCfdi"
        Me.ColDescripcionc_UsoCfdi.Width = 390
        '
        'ColFisicac_UsoCfdi
        '
        Me.ColFisicac_UsoCfdi.HeaderText = "Fisica"
        Me.ColFisicac_UsoCfdi.Name = "ColFisicac_UsoCfdi"
        Me.ColFisicac_UsoCfdi.Width = 50
        '
        'ColMoralc_UsoCfdi
        '
        Me.ColMoralc_UsoCfdi.HeaderText = "Moral"
        Me.ColMoralc_UsoCfdi.Name = "ColMoralc_UsoCfdi"
        Me.ColMoralc_UsoCfdi.Width = 50
        '
        'ColFechaInicioDeVigenciac_UsoCfdi
        '
        Me.ColFechaInicioDeVigenciac_UsoCfdi.HeaderText = "Fecha inicio de vigencia"
        Me.ColFechaInicioDeVigenciac_UsoCfdi.Name = "ColFechaInicioDeVigenciac_UsoCfdi"
        Me.ColFechaInicioDeVigenciac_UsoCfdi.Width = 145
        '
        'ColFechaFinDeVigenciac_UsoCfdi
        '
        Me.ColFechaFinDeVigenciac_UsoCfdi.HeaderText = "Fecha fin de vigencia"
        Me.ColFechaFinDeVigenciac_UsoCfdi.Name = "ColFechaFinDeVigenciac_UsoCfdi"
        Me.ColFechaFinDeVigenciac_UsoCfdi.Width = 145
        '
        'Panel_Inferior
        '
        Me.Panel_Inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Inferior.Controls.Add(Me.ChkMostrarSoloBasicas)
        Me.Panel_Inferior.Controls.Add(Me.Barra)
        Me.Panel_Inferior.Controls.Add(Me.LblTextoBusqueda)
        Me.Panel_Inferior.Controls.Add(Me.CmdSalir)
        Me.Panel_Inferior.Controls.Add(Me.txtFiltrosCatalogos)
        Me.Panel_Inferior.Controls.Add(Me.cmdRefrescar)
        Me.Panel_Inferior.Controls.Add(Me.cboTipoCatalogoConsulta)
        Me.Panel_Inferior.Controls.Add(Me.BtnExportarAExcel)
        Me.Panel_Inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Inferior.Location = New System.Drawing.Point(0, 481)
        Me.Panel_Inferior.Name = "Panel_Inferior"
        Me.Panel_Inferior.Size = New System.Drawing.Size(1184, 80)
        Me.Panel_Inferior.TabIndex = 4
        '
        'Erp_Catalogos_Sat_Cfdi_3_3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 561)
        Me.Controls.Add(Me.Panel_Inferior)
        Me.Controls.Add(Me.SsTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Erp_Catalogos_Sat_Cfdi_3_3"
        Me.Text = "CATALOGOS SAT PARA NOMINAS"
        Me.SsTab.ResumeLayout(False)
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.Tabc_Aduana.ResumeLayout(False)
        CType(Me.Gridc_Aduana, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_ClaveUnidad.ResumeLayout(False)
        CType(Me.Gridc_ClaveUnidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_CodigoPostal.ResumeLayout(False)
        CType(Me.Gridc_CodigoPostal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_FormaPago.ResumeLayout(False)
        CType(Me.Gridc_FormaPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_Impuesto.ResumeLayout(False)
        CType(Me.Gridc_Impuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_MetodoPago.ResumeLayout(False)
        CType(Me.Gridc_MetodoPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_Moneda.ResumeLayout(False)
        CType(Me.Gridc_Moneda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_NumPedimentoAduana.ResumeLayout(False)
        CType(Me.Gridc_NumPedimentoAduana, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_Pais.ResumeLayout(False)
        CType(Me.Gridc_Pais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_PatenteAduanal.ResumeLayout(False)
        CType(Me.Gridc_PatenteAduanal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_RegimenFiscal.ResumeLayout(False)
        CType(Me.Gridc_RegimenFiscal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_TasaOCuota.ResumeLayout(False)
        CType(Me.Gridc_TasaOCuota, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_tipoDeComprobante.ResumeLayout(False)
        CType(Me.Gridc_TipoDeComprobante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_TipoFactor.ResumeLayout(False)
        CType(Me.Gridc_TipoFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_TipoRelacion.ResumeLayout(False)
        CType(Me.Gridc_TipoRelacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabc_UsoCfdi.ResumeLayout(False)
        CType(Me.Gridc_UsoCfdi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Inferior.ResumeLayout(False)
        Me.Panel_Inferior.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

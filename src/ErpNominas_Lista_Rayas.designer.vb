Partial Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Lista_Rayas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnReciboNominaGratificaciones = New System.Windows.Forms.Button()
        Me.BtnReciboNominaEventuales = New System.Windows.Forms.Button()
        Me.BtnReporteRayas = New System.Windows.Forms.Button()
        Me.BtnReporteResumenNomina = New System.Windows.Forms.Button()
        Me.BtnReporteBancos = New System.Windows.Forms.Button()
        Me.BtnReporteBancosDetalle = New System.Windows.Forms.Button()
        Me.BtnReporteMicrosip = New System.Windows.Forms.Button()
        Me.BtnGenLayoutBancomer = New System.Windows.Forms.Button()
        Me.BtnGenLayoutScotiabank = New System.Windows.Forms.Button()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.FrameConsultas = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.LblListados = New System.Windows.Forms.TextBox()
        Me.LblActivos = New System.Windows.Forms.TextBox()
        Me.CboOrdenConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboBancoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboPeriodoNominaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChkMostrarActivosSinDiasT = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboTipoPago = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubdepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasTrab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSalDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSueldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeducciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVerAsistencias = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColVerPercepciones = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColVerDeducciones = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.Panel_inferior.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRefrescar.Location = New System.Drawing.Point(766, 4)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(82, 38)
        Me.CmdRefrescar.TabIndex = 30
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEmpleado, Me.ColNombre, Me.ColDepto, Me.ColSubdepartamento, Me.ColPuesto, Me.ColDiasTrab, Me.ColSalDia, Me.ColSueldo, Me.ColPercepciones, Me.ColDeducciones, Me.ColTotal, Me.ColVerAsistencias, Me.ColVerPercepciones, Me.ColVerDeducciones, Me.ColTipo, Me.ColTipoPago, Me.ColBanco, Me.ColEstatus, Me.ColId_empresa, Me.ColId_Sucursal})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle5
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.Height = 23
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(940, 306)
        Me.Grid.TabIndex = 0
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.SubMenuExportarTablaAMicrosoftExcel, Me.ModoDeSeleccionDeRegistrosToolStripMenuItem})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(245, 82)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(244, 26)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        '
        'SubMenuExportarTablaAMicrosoftExcel
        '
        Me.SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), System.Drawing.Image)
        Me.SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        Me.SubMenuExportarTablaAMicrosoftExcel.Size = New System.Drawing.Size(244, 26)
        Me.SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        '
        'ModoDeSeleccionDeRegistrosToolStripMenuItem
        '
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuSeleccionPorCelda, Me.SubMenuSeleccionarPorFilaCompleta})
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New System.Drawing.Size(244, 26)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Text = "Modo de seleccion de registros"
        '
        'SubMenuSeleccionPorCelda
        '
        Me.SubMenuSeleccionPorCelda.Image = CType(resources.GetObject("SubMenuSeleccionPorCelda.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionPorCelda.Name = "SubMenuSeleccionPorCelda"
        Me.SubMenuSeleccionPorCelda.Size = New System.Drawing.Size(227, 22)
        Me.SubMenuSeleccionPorCelda.Text = "Seleccionar por celda libre"
        '
        'SubMenuSeleccionarPorFilaCompleta
        '
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = True
        Me.SubMenuSeleccionarPorFilaCompleta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SubMenuSeleccionarPorFilaCompleta.Image = CType(resources.GetObject("SubMenuSeleccionarPorFilaCompleta.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionarPorFilaCompleta.Name = "SubMenuSeleccionarPorFilaCompleta"
        Me.SubMenuSeleccionarPorFilaCompleta.Size = New System.Drawing.Size(227, 22)
        Me.SubMenuSeleccionarPorFilaCompleta.Text = "Seleccionar por fila completa"
        '
        'BtnReciboNominaGratificaciones
        '
        Me.BtnReciboNominaGratificaciones.BackColor = System.Drawing.Color.White
        Me.BtnReciboNominaGratificaciones.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReciboNominaGratificaciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReciboNominaGratificaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReciboNominaGratificaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReciboNominaGratificaciones.Image = CType(resources.GetObject("BtnReciboNominaGratificaciones.Image"), System.Drawing.Image)
        Me.BtnReciboNominaGratificaciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReciboNominaGratificaciones.Location = New System.Drawing.Point(595, 4)
        Me.BtnReciboNominaGratificaciones.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReciboNominaGratificaciones.Name = "BtnReciboNominaGratificaciones"
        Me.BtnReciboNominaGratificaciones.Size = New System.Drawing.Size(86, 38)
        Me.BtnReciboNominaGratificaciones.TabIndex = 28
        Me.BtnReciboNominaGratificaciones.Text = "&Recibo Gratificacion"
        Me.BtnReciboNominaGratificaciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReciboNominaGratificaciones.UseVisualStyleBackColor = False
        '
        'BtnReciboNominaEventuales
        '
        Me.BtnReciboNominaEventuales.BackColor = System.Drawing.Color.White
        Me.BtnReciboNominaEventuales.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReciboNominaEventuales.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReciboNominaEventuales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReciboNominaEventuales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReciboNominaEventuales.Image = CType(resources.GetObject("BtnReciboNominaEventuales.Image"), System.Drawing.Image)
        Me.BtnReciboNominaEventuales.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReciboNominaEventuales.Location = New System.Drawing.Point(682, 4)
        Me.BtnReciboNominaEventuales.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReciboNominaEventuales.Name = "BtnReciboNominaEventuales"
        Me.BtnReciboNominaEventuales.Size = New System.Drawing.Size(82, 38)
        Me.BtnReciboNominaEventuales.TabIndex = 29
        Me.BtnReciboNominaEventuales.Text = "&Recibo Eventuales"
        Me.BtnReciboNominaEventuales.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtnReciboNominaEventuales.UseVisualStyleBackColor = False
        '
        'BtnReporteRayas
        '
        Me.BtnReporteRayas.BackColor = System.Drawing.Color.White
        Me.BtnReporteRayas.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteRayas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteRayas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteRayas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteRayas.Image = CType(resources.GetObject("BtnReporteRayas.Image"), System.Drawing.Image)
        Me.BtnReporteRayas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteRayas.Location = New System.Drawing.Point(8, 4)
        Me.BtnReporteRayas.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReporteRayas.Name = "BtnReporteRayas"
        Me.BtnReporteRayas.Size = New System.Drawing.Size(82, 38)
        Me.BtnReporteRayas.TabIndex = 21
        Me.BtnReporteRayas.Text = "Lista &Rayas"
        Me.BtnReporteRayas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteRayas.UseVisualStyleBackColor = False
        '
        'BtnReporteResumenNomina
        '
        Me.BtnReporteResumenNomina.BackColor = System.Drawing.Color.White
        Me.BtnReporteResumenNomina.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteResumenNomina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteResumenNomina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteResumenNomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteResumenNomina.Image = CType(resources.GetObject("BtnReporteResumenNomina.Image"), System.Drawing.Image)
        Me.BtnReporteResumenNomina.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteResumenNomina.Location = New System.Drawing.Point(92, 4)
        Me.BtnReporteResumenNomina.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReporteResumenNomina.Name = "BtnReporteResumenNomina"
        Me.BtnReporteResumenNomina.Size = New System.Drawing.Size(82, 38)
        Me.BtnReporteResumenNomina.TabIndex = 22
        Me.BtnReporteResumenNomina.Text = "&Resumen Nomina"
        Me.BtnReporteResumenNomina.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteResumenNomina.UseVisualStyleBackColor = False
        '
        'BtnReporteBancos
        '
        Me.BtnReporteBancos.BackColor = System.Drawing.Color.White
        Me.BtnReporteBancos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteBancos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteBancos.Image = CType(resources.GetObject("BtnReporteBancos.Image"), System.Drawing.Image)
        Me.BtnReporteBancos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteBancos.Location = New System.Drawing.Point(176, 4)
        Me.BtnReporteBancos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReporteBancos.Name = "BtnReporteBancos"
        Me.BtnReporteBancos.Size = New System.Drawing.Size(82, 38)
        Me.BtnReporteBancos.TabIndex = 23
        Me.BtnReporteBancos.Text = "Resumen &Bancos"
        Me.BtnReporteBancos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteBancos.UseVisualStyleBackColor = False
        '
        'BtnReporteBancosDetalle
        '
        Me.BtnReporteBancosDetalle.BackColor = System.Drawing.Color.White
        Me.BtnReporteBancosDetalle.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteBancosDetalle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteBancosDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteBancosDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteBancosDetalle.Image = CType(resources.GetObject("BtnReporteBancosDetalle.Image"), System.Drawing.Image)
        Me.BtnReporteBancosDetalle.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteBancosDetalle.Location = New System.Drawing.Point(260, 4)
        Me.BtnReporteBancosDetalle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReporteBancosDetalle.Name = "BtnReporteBancosDetalle"
        Me.BtnReporteBancosDetalle.Size = New System.Drawing.Size(82, 38)
        Me.BtnReporteBancosDetalle.TabIndex = 24
        Me.BtnReporteBancosDetalle.Text = "Bancos &Detallado"
        Me.BtnReporteBancosDetalle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteBancosDetalle.UseVisualStyleBackColor = False
        '
        'BtnReporteMicrosip
        '
        Me.BtnReporteMicrosip.BackColor = System.Drawing.Color.White
        Me.BtnReporteMicrosip.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteMicrosip.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteMicrosip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteMicrosip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteMicrosip.Image = CType(resources.GetObject("BtnReporteMicrosip.Image"), System.Drawing.Image)
        Me.BtnReporteMicrosip.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteMicrosip.Location = New System.Drawing.Point(344, 4)
        Me.BtnReporteMicrosip.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnReporteMicrosip.Name = "BtnReporteMicrosip"
        Me.BtnReporteMicrosip.Size = New System.Drawing.Size(82, 38)
        Me.BtnReporteMicrosip.TabIndex = 25
        Me.BtnReporteMicrosip.Text = "Reporte MICROSIP"
        Me.BtnReporteMicrosip.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteMicrosip.UseVisualStyleBackColor = False
        '
        'BtnGenLayoutBancomer
        '
        Me.BtnGenLayoutBancomer.BackColor = System.Drawing.Color.White
        Me.BtnGenLayoutBancomer.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenLayoutBancomer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenLayoutBancomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenLayoutBancomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenLayoutBancomer.Image = CType(resources.GetObject("BtnGenLayoutBancomer.Image"), System.Drawing.Image)
        Me.BtnGenLayoutBancomer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenLayoutBancomer.Location = New System.Drawing.Point(428, 4)
        Me.BtnGenLayoutBancomer.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnGenLayoutBancomer.Name = "BtnGenLayoutBancomer"
        Me.BtnGenLayoutBancomer.Size = New System.Drawing.Size(82, 38)
        Me.BtnGenLayoutBancomer.TabIndex = 26
        Me.BtnGenLayoutBancomer.Text = "Layout Bancomer"
        Me.BtnGenLayoutBancomer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenLayoutBancomer.UseVisualStyleBackColor = False
        '
        'BtnGenLayoutScotiabank
        '
        Me.BtnGenLayoutScotiabank.BackColor = System.Drawing.Color.White
        Me.BtnGenLayoutScotiabank.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenLayoutScotiabank.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenLayoutScotiabank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenLayoutScotiabank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenLayoutScotiabank.Image = CType(resources.GetObject("BtnGenLayoutScotiabank.Image"), System.Drawing.Image)
        Me.BtnGenLayoutScotiabank.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenLayoutScotiabank.Location = New System.Drawing.Point(511, 4)
        Me.BtnGenLayoutScotiabank.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.BtnGenLayoutScotiabank.Name = "BtnGenLayoutScotiabank"
        Me.BtnGenLayoutScotiabank.Size = New System.Drawing.Size(82, 38)
        Me.BtnGenLayoutScotiabank.TabIndex = 27
        Me.BtnGenLayoutScotiabank.Text = "Layout Scotiabank"
        Me.BtnGenLayoutScotiabank.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenLayoutScotiabank.UseVisualStyleBackColor = False
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.BtnGenLayoutScotiabank)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteMicrosip)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteBancosDetalle)
        Me.Panel_inferior.Controls.Add(Me.BtnGenLayoutBancomer)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteBancos)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.BtnReciboNominaGratificaciones)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteResumenNomina)
        Me.Panel_inferior.Controls.Add(Me.BtnReciboNominaEventuales)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteRayas)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 367)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(940, 62)
        Me.Panel_inferior.TabIndex = 20
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 45)
        Me.Barra.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(938, 15)
        Me.Barra.TabIndex = 34
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameConsultas.Controls.Add(Me.Label28)
        Me.FrameConsultas.Controls.Add(Me.CboTipoConsulta)
        Me.FrameConsultas.Controls.Add(Me.LblListados)
        Me.FrameConsultas.Controls.Add(Me.LblActivos)
        Me.FrameConsultas.Controls.Add(Me.CboOrdenConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Label26)
        Me.FrameConsultas.Controls.Add(Me.LstDeptos)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.CboBancoConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIniConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFinConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltroEmpleado)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.CboPeriodoNominaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.ChkMostrarActivosSinDiasT)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CboTipoPago)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 305)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(940, 62)
        Me.FrameConsultas.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(430, 25)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 13)
        Me.Label28.TabIndex = 515
        Me.Label28.Text = "Tipo de empleado:"
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(527, 17)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(64, 21)
        Me.CboTipoConsulta.TabIndex = 10
        '
        'LblListados
        '
        Me.LblListados.AcceptsReturn = True
        Me.LblListados.BackColor = System.Drawing.Color.White
        Me.LblListados.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LblListados.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblListados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblListados.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblListados.Location = New System.Drawing.Point(896, 41)
        Me.LblListados.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LblListados.MaxLength = 100
        Me.LblListados.Name = "LblListados"
        Me.LblListados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblListados.Size = New System.Drawing.Size(38, 20)
        Me.LblListados.TabIndex = 18
        Me.LblListados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblActivos
        '
        Me.LblActivos.AcceptsReturn = True
        Me.LblActivos.BackColor = System.Drawing.Color.White
        Me.LblActivos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LblActivos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblActivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblActivos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblActivos.Location = New System.Drawing.Point(814, 41)
        Me.LblActivos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LblActivos.MaxLength = 100
        Me.LblActivos.Name = "LblActivos"
        Me.LblActivos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblActivos.Size = New System.Drawing.Size(36, 21)
        Me.LblActivos.TabIndex = 17
        Me.LblActivos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboOrdenConsulta
        '
        Me.CboOrdenConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboOrdenConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboOrdenConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOrdenConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboOrdenConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboOrdenConsulta.Items.AddRange(New Object() {"NOMBRE", "EMPLEADO"})
        Me.CboOrdenConsulta.Location = New System.Drawing.Point(525, 39)
        Me.CboOrdenConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboOrdenConsulta.Name = "CboOrdenConsulta"
        Me.CboOrdenConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboOrdenConsulta.Size = New System.Drawing.Size(66, 21)
        Me.CboOrdenConsulta.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(344, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 518
        Me.Label2.Text = "Periodo de la nomina"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(430, 44)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 13)
        Me.Label26.TabIndex = 517
        Me.Label26.Text = "Orden empleados    :"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.Location = New System.Drawing.Point(176, 4)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(168, 43)
        Me.LstDeptos.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(597, 44)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 509
        Me.Label10.Text = "Filtrar por el BANCO :"
        '
        'CboBancoConsulta
        '
        Me.CboBancoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboBancoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboBancoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBancoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboBancoConsulta.Items.AddRange(New Object() {"TODOS", "BANCOMER", "SCOTIABANK"})
        Me.CboBancoConsulta.Location = New System.Drawing.Point(682, 41)
        Me.CboBancoConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboBancoConsulta.Name = "CboBancoConsulta"
        Me.CboBancoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboBancoConsulta.Size = New System.Drawing.Size(84, 21)
        Me.CboBancoConsulta.TabIndex = 15
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(344, 22)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(84, 20)
        Me.DpFechaIniConsulta.TabIndex = 8
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(344, 41)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(84, 20)
        Me.DpFechaFinConsulta.TabIndex = 9
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(682, 4)
        Me.TxtFiltroEmpleado.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(84, 21)
        Me.TxtFiltroEmpleado.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(597, 7)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 480
        Me.Label4.Text = "Busqueda general     :"
        '
        'CboPeriodoNominaConsulta
        '
        Me.CboPeriodoNominaConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboPeriodoNominaConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPeriodoNominaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoNominaConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPeriodoNominaConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPeriodoNominaConsulta.Items.AddRange(New Object() {"TODOS", "SEMANAL", "QUINCENAL"})
        Me.CboPeriodoNominaConsulta.Location = New System.Drawing.Point(70, 41)
        Me.CboPeriodoNominaConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboPeriodoNominaConsulta.Name = "CboPeriodoNominaConsulta"
        Me.CboPeriodoNominaConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPeriodoNominaConsulta.Size = New System.Drawing.Size(104, 21)
        Me.CboPeriodoNominaConsulta.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(852, 44)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 483
        Me.Label5.Text = "Listados  :"
        '
        'ChkMostrarActivosSinDiasT
        '
        Me.ChkMostrarActivosSinDiasT.Checked = True
        Me.ChkMostrarActivosSinDiasT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMostrarActivosSinDiasT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMostrarActivosSinDiasT.Location = New System.Drawing.Point(769, 6)
        Me.ChkMostrarActivosSinDiasT.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ChkMostrarActivosSinDiasT.Name = "ChkMostrarActivosSinDiasT"
        Me.ChkMostrarActivosSinDiasT.Size = New System.Drawing.Size(162, 28)
        Me.ChkMostrarActivosSinDiasT.TabIndex = 16
        Me.ChkMostrarActivosSinDiasT.Text = "Mostrar a los empleados ACTIVOS sin registro de dias trabajados"
        Me.ChkMostrarActivosSinDiasT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkMostrarActivosSinDiasT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(597, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Forma de pago :"
        '
        'CboTipoPago
        '
        Me.CboTipoPago.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoPago.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoPago.Items.AddRange(New Object() {"TODOS", "EFECTIVO", "BANCO"})
        Me.CboTipoPago.Location = New System.Drawing.Point(682, 22)
        Me.CboTipoPago.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CboTipoPago.Name = "CboTipoPago"
        Me.CboTipoPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoPago.Size = New System.Drawing.Size(84, 21)
        Me.CboTipoPago.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(769, 44)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 482
        Me.Label3.Text = "Activos   :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.FormattingEnabled = True
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(53, 22)
        Me.CmbId_SucursalConsulta.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(122, 21)
        Me.CmbId_SucursalConsulta.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 25)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 564
        Me.Label7.Text = "Sucursal  :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(2, 43)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 490
        Me.Label6.Text = "Frecuencia :"
        '
        'ColEmpleado
        '
        Me.ColEmpleado.Frozen = True
        Me.ColEmpleado.HeaderText = "Empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.Width = 65
        '
        'ColNombre
        '
        Me.ColNombre.Frozen = True
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 225
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 40
        '
        'ColSubdepartamento
        '
        Me.ColSubdepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubdepartamento.HeaderText = "Sub_Departamento"
        Me.ColSubdepartamento.Name = "ColSubdepartamento"
        Me.ColSubdepartamento.Width = 124
        '
        'ColPuesto
        '
        Me.ColPuesto.HeaderText = "Puesto actual"
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 150
        '
        'ColDiasTrab
        '
        Me.ColDiasTrab.HeaderText = "DT"
        Me.ColDiasTrab.Name = "ColDiasTrab"
        Me.ColDiasTrab.Width = 30
        '
        'ColSalDia
        '
        Me.ColSalDia.HeaderText = "Sal_Diario"
        Me.ColSalDia.Name = "ColSalDia"
        Me.ColSalDia.Width = 60
        '
        'ColSueldo
        '
        Me.ColSueldo.HeaderText = "Sueldo"
        Me.ColSueldo.Name = "ColSueldo"
        Me.ColSueldo.Width = 80
        '
        'ColPercepciones
        '
        Me.ColPercepciones.HeaderText = "Percepciones"
        Me.ColPercepciones.Name = "ColPercepciones"
        Me.ColPercepciones.Width = 80
        '
        'ColDeducciones
        '
        Me.ColDeducciones.HeaderText = "Deducciones"
        Me.ColDeducciones.Name = "ColDeducciones"
        Me.ColDeducciones.Width = 80
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total_Pagar"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 80
        '
        'ColVerAsistencias
        '
        Me.ColVerAsistencias.HeaderText = "Asist"
        Me.ColVerAsistencias.Name = "ColVerAsistencias"
        Me.ColVerAsistencias.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVerAsistencias.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColVerAsistencias.Width = 55
        '
        'ColVerPercepciones
        '
        Me.ColVerPercepciones.HeaderText = "VPerce"
        Me.ColVerPercepciones.Name = "ColVerPercepciones"
        Me.ColVerPercepciones.Width = 55
        '
        'ColVerDeducciones
        '
        Me.ColVerDeducciones.HeaderText = "VDeduc"
        Me.ColVerDeducciones.Name = "ColVerDeducciones"
        Me.ColVerDeducciones.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVerDeducciones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColVerDeducciones.Width = 55
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo_emp"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 70
        '
        'ColTipoPago
        '
        Me.ColTipoPago.HeaderText = "Tipo_pago"
        Me.ColTipoPago.Name = "ColTipoPago"
        Me.ColTipoPago.Width = 75
        '
        'ColBanco
        '
        Me.ColBanco.HeaderText = "Banco"
        Me.ColBanco.Name = "ColBanco"
        Me.ColBanco.Width = 80
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Visible = False
        Me.ColEstatus.Width = 80
        '
        'ColId_empresa
        '
        Me.ColId_empresa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_empresa.HeaderText = "Id_empresa"
        Me.ColId_empresa.Name = "ColId_empresa"
        Me.ColId_empresa.Width = 87
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 88
        '
        'ErpNominas_Lista_Rayas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(940, 429)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.Grid)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "ErpNominas_Lista_Rayas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LISTA DE RAYAS"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.Panel_inferior.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ErpNominas_Abc_Prestamos_Empleados))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        CmdDesactualizar = New Button()
        CmdCancela = New Button()
        CmdAceptar = New Button()
        CmdEliminar = New Button()
        CmdConsultar = New Button()
        CmdModificar = New Button()
        CmdAgregar = New Button()
        SSTab = New TabControl()
        TabConsulta = New TabPage()
        FrameConsultas = New Panel()
        Label21 = New Label()
        Label12 = New Label()
        CmdRefrescar = New Button()
        DpFechaFinConsulta = New DateTimePicker()
        TxtNombreConsulta = New TextBox()
        DpFechaIniConsulta = New DateTimePicker()
        CboTipoConsulta = New ComboBox()
        Label28 = New Label()
        CboEstatusConsulta = New ComboBox()
        Label16 = New Label()
        Label10 = New Label()
        CmdProgramarPago = New Button()
        BtnReporte = New Button()
        Grid = New DataGridView()
        ColAutorizar = New DataGridViewButtonColumn()
        ColMovimiento = New DataGridViewButtonColumn()
        ColFecha = New DataGridViewTextBoxColumn()
        ColId_Empresa = New DataGridViewTextBoxColumn()
        ColClaveEmpleado = New DataGridViewTextBoxColumn()
        ColNombre = New DataGridViewTextBoxColumn()
        ColTipo_Prestamo = New DataGridViewTextBoxColumn()
        ColDepartamento = New DataGridViewTextBoxColumn()
        ColNombreDepartamento = New DataGridViewTextBoxColumn()
        ColSueldo = New DataGridViewTextBoxColumn()
        ColPeriodoNormal = New DataGridViewTextBoxColumn()
        ColPeriodoSolicitado = New DataGridViewTextBoxColumn()
        ColImporte = New DataGridViewTextBoxColumn()
        ColDescuento = New DataGridViewTextBoxColumn()
        ColPeriodos = New DataGridViewTextBoxColumn()
        ColEstatus = New DataGridViewTextBoxColumn()
        ColGlbNombre_Equipo_Pc = New DataGridViewTextBoxColumn()
        ColFum = New DataGridViewTextBoxColumn()
        ColId_Usuario = New DataGridViewTextBoxColumn()
        MenuAuxiliarGrid = New ContextMenuStrip(components)
        SubMenuPersonalizarVista = New ToolStripMenuItem()
        SubMenuExportarTablaAMicrosoftExcel = New ToolStripMenuItem()
        ModoDeSeleccionDeRegistrosToolStripMenuItem = New ToolStripMenuItem()
        SubMenuSeleccionPorCelda = New ToolStripMenuItem()
        SubMenuSeleccionarPorFilaCompleta = New ToolStripMenuItem()
        TabCaptura = New TabPage()
        txtId_Empresa = New TextBox()
        CmdBuscaEmpleado = New Button()
        Label32 = New Label()
        TxtNombreDepartamento = New TextBox()
        Label6 = New Label()
        Label27 = New Label()
        TxtPuesto = New TextBox()
        TxtFechaIngreso = New TextBox()
        Label1 = New Label()
        TxtDepartamento = New TextBox()
        Label17 = New Label()
        TxtSalarioMinimo = New TextBox()
        Label15 = New Label()
        Label14 = New Label()
        Label13 = New Label()
        CmbDias = New ComboBox()
        Label11 = New Label()
        CmbTipoPrestamo = New ComboBox()
        Label2 = New Label()
        Label7 = New Label()
        TxtSueldo = New TextBox()
        TxtSDI = New TextBox()
        Label24 = New Label()
        TxtEstatusEmpleado = New TextBox()
        Label25 = New Label()
        TxtTipoEmpleado = New TextBox()
        DpFecha = New DateTimePicker()
        TxtNombreEmpleado = New TextBox()
        Label26 = New Label()
        TxtCodEmpleado = New TextBox()
        Label8 = New Label()
        Label20 = New Label()
        TxtPrestamo = New TextBox()
        FramePrestamo = New GroupBox()
        TxtAdeudoAnterior = New NumericUpDown()
        TxtDescuentoActual = New NumericUpDown()
        TxtImportePrestamo = New NumericUpDown()
        TxtPeriodos = New NumericUpDown()
        Label31 = New Label()
        TxtFum = New TextBox()
        Label23 = New Label()
        Label22 = New Label()
        TxtId_Usuario = New TextBox()
        CmbEstatusPrestamo = New ComboBox()
        Label30 = New Label()
        TxtDescuento = New TextBox()
        Label29 = New Label()
        Label9 = New Label()
        TxtPeriodoNormal = New TextBox()
        Label19 = New Label()
        Label18 = New Label()
        TxtPeriodoSolicitado = New TextBox()
        Label5 = New Label()
        Label4 = New Label()
        Label3 = New Label()
        Barra = New ProgressBar()
        FrameAcciones = New Panel()
        SSTab.SuspendLayout()
        TabConsulta.SuspendLayout()
        FrameConsultas.SuspendLayout()
        CType(Grid, ComponentModel.ISupportInitialize).BeginInit()
        MenuAuxiliarGrid.SuspendLayout()
        TabCaptura.SuspendLayout()
        FramePrestamo.SuspendLayout()
        CType(TxtAdeudoAnterior, ComponentModel.ISupportInitialize).BeginInit()
        CType(TxtDescuentoActual, ComponentModel.ISupportInitialize).BeginInit()
        CType(TxtImportePrestamo, ComponentModel.ISupportInitialize).BeginInit()
        CType(TxtPeriodos, ComponentModel.ISupportInitialize).BeginInit()
        FrameAcciones.SuspendLayout()
        SuspendLayout()
        ' 
        ' CmdDesactualizar
        ' 
        CmdDesactualizar.BackColor = Color.White
        CmdDesactualizar.FlatAppearance.BorderColor = Color.Silver
        CmdDesactualizar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdDesactualizar.FlatStyle = FlatStyle.Flat
        CmdDesactualizar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdDesactualizar.ForeColor = Color.Black
        CmdDesactualizar.Image = CType(resources.GetObject("CmdDesactualizar.Image"), Image)
        CmdDesactualizar.ImageAlign = ContentAlignment.TopCenter
        CmdDesactualizar.Location = New Point(524, 5)
        CmdDesactualizar.Name = "CmdDesactualizar"
        CmdDesactualizar.Size = New Size(110, 50)
        CmdDesactualizar.TabIndex = 21
        CmdDesactualizar.Text = "Roll Back"
        CmdDesactualizar.TextAlign = ContentAlignment.BottomCenter
        CmdDesactualizar.UseVisualStyleBackColor = False
        ' 
        ' CmdCancela
        ' 
        CmdCancela.BackColor = Color.White
        CmdCancela.Enabled = False
        CmdCancela.FlatAppearance.BorderColor = Color.Silver
        CmdCancela.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdCancela.FlatStyle = FlatStyle.Flat
        CmdCancela.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdCancela.ForeColor = Color.Black
        CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), Image)
        CmdCancela.ImageAlign = ContentAlignment.TopCenter
        CmdCancela.Location = New Point(748, 5)
        CmdCancela.Name = "CmdCancela"
        CmdCancela.Size = New Size(110, 50)
        CmdCancela.TabIndex = 23
        CmdCancela.Text = "Cancelar"
        CmdCancela.TextAlign = ContentAlignment.BottomCenter
        CmdCancela.UseVisualStyleBackColor = False
        ' 
        ' CmdAceptar
        ' 
        CmdAceptar.BackColor = Color.White
        CmdAceptar.Enabled = False
        CmdAceptar.FlatAppearance.BorderColor = Color.Silver
        CmdAceptar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdAceptar.FlatStyle = FlatStyle.Flat
        CmdAceptar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdAceptar.ForeColor = Color.Black
        CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), Image)
        CmdAceptar.ImageAlign = ContentAlignment.TopCenter
        CmdAceptar.Location = New Point(636, 5)
        CmdAceptar.Name = "CmdAceptar"
        CmdAceptar.Size = New Size(110, 50)
        CmdAceptar.TabIndex = 22
        CmdAceptar.Text = "&Aceptar"
        CmdAceptar.TextAlign = ContentAlignment.BottomCenter
        CmdAceptar.UseVisualStyleBackColor = False
        ' 
        ' CmdEliminar
        ' 
        CmdEliminar.BackColor = Color.White
        CmdEliminar.BackgroundImageLayout = ImageLayout.None
        CmdEliminar.FlatAppearance.BorderColor = Color.Silver
        CmdEliminar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdEliminar.FlatStyle = FlatStyle.Flat
        CmdEliminar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdEliminar.ForeColor = Color.Black
        CmdEliminar.Image = CType(resources.GetObject("CmdEliminar.Image"), Image)
        CmdEliminar.ImageAlign = ContentAlignment.TopCenter
        CmdEliminar.Location = New Point(351, 5)
        CmdEliminar.Name = "CmdEliminar"
        CmdEliminar.Size = New Size(110, 50)
        CmdEliminar.TabIndex = 18
        CmdEliminar.Text = "&Eliminar"
        CmdEliminar.TextAlign = ContentAlignment.BottomCenter
        CmdEliminar.UseVisualStyleBackColor = False
        ' 
        ' CmdConsultar
        ' 
        CmdConsultar.BackColor = Color.White
        CmdConsultar.FlatAppearance.BorderColor = Color.Silver
        CmdConsultar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdConsultar.FlatStyle = FlatStyle.Flat
        CmdConsultar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdConsultar.ForeColor = Color.Black
        CmdConsultar.Image = CType(resources.GetObject("CmdConsultar.Image"), Image)
        CmdConsultar.ImageAlign = ContentAlignment.TopCenter
        CmdConsultar.Location = New Point(239, 5)
        CmdConsultar.Name = "CmdConsultar"
        CmdConsultar.Size = New Size(110, 50)
        CmdConsultar.TabIndex = 17
        CmdConsultar.Text = "&Consultar"
        CmdConsultar.TextAlign = ContentAlignment.BottomCenter
        CmdConsultar.UseVisualStyleBackColor = False
        ' 
        ' CmdModificar
        ' 
        CmdModificar.BackColor = Color.White
        CmdModificar.FlatAppearance.BorderColor = Color.Silver
        CmdModificar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdModificar.FlatStyle = FlatStyle.Flat
        CmdModificar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdModificar.ForeColor = Color.Black
        CmdModificar.Image = CType(resources.GetObject("CmdModificar.Image"), Image)
        CmdModificar.ImageAlign = ContentAlignment.TopCenter
        CmdModificar.Location = New Point(127, 5)
        CmdModificar.Name = "CmdModificar"
        CmdModificar.Size = New Size(110, 50)
        CmdModificar.TabIndex = 16
        CmdModificar.Text = "&Modificar"
        CmdModificar.TextAlign = ContentAlignment.BottomCenter
        CmdModificar.UseVisualStyleBackColor = False
        ' 
        ' CmdAgregar
        ' 
        CmdAgregar.BackColor = Color.White
        CmdAgregar.FlatAppearance.BorderColor = Color.Silver
        CmdAgregar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdAgregar.FlatStyle = FlatStyle.Flat
        CmdAgregar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdAgregar.ForeColor = Color.Black
        CmdAgregar.Image = CType(resources.GetObject("CmdAgregar.Image"), Image)
        CmdAgregar.ImageAlign = ContentAlignment.TopCenter
        CmdAgregar.Location = New Point(15, 5)
        CmdAgregar.Name = "CmdAgregar"
        CmdAgregar.Size = New Size(110, 50)
        CmdAgregar.TabIndex = 15
        CmdAgregar.Text = "AG&regar"
        CmdAgregar.TextAlign = ContentAlignment.BottomCenter
        CmdAgregar.UseVisualStyleBackColor = False
        ' 
        ' SSTab
        ' 
        SSTab.Controls.Add(TabConsulta)
        SSTab.Controls.Add(TabCaptura)
        SSTab.Dock = DockStyle.Top
        SSTab.Location = New Point(0, 0)
        SSTab.Name = "SSTab"
        SSTab.SelectedIndex = 0
        SSTab.Size = New Size(1152, 480)
        SSTab.TabIndex = 15
        ' 
        ' TabConsulta
        ' 
        TabConsulta.BackColor = Color.White
        TabConsulta.Controls.Add(FrameConsultas)
        TabConsulta.Controls.Add(Grid)
        TabConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TabConsulta.Location = New Point(4, 26)
        TabConsulta.Name = "TabConsulta"
        TabConsulta.Padding = New Padding(3)
        TabConsulta.Size = New Size(1144, 450)
        TabConsulta.TabIndex = 0
        TabConsulta.Text = "Consulta de Informacion"
        ' 
        ' FrameConsultas
        ' 
        FrameConsultas.BorderStyle = BorderStyle.FixedSingle
        FrameConsultas.Controls.Add(Label21)
        FrameConsultas.Controls.Add(Label12)
        FrameConsultas.Controls.Add(CmdRefrescar)
        FrameConsultas.Controls.Add(DpFechaFinConsulta)
        FrameConsultas.Controls.Add(TxtNombreConsulta)
        FrameConsultas.Controls.Add(DpFechaIniConsulta)
        FrameConsultas.Controls.Add(CboTipoConsulta)
        FrameConsultas.Controls.Add(Label28)
        FrameConsultas.Controls.Add(CboEstatusConsulta)
        FrameConsultas.Controls.Add(Label16)
        FrameConsultas.Controls.Add(Label10)
        FrameConsultas.Controls.Add(CmdProgramarPago)
        FrameConsultas.Controls.Add(BtnReporte)
        FrameConsultas.Dock = DockStyle.Bottom
        FrameConsultas.Location = New Point(3, 387)
        FrameConsultas.Name = "FrameConsultas"
        FrameConsultas.Size = New Size(1138, 60)
        FrameConsultas.TabIndex = 3
        ' 
        ' Label21
        ' 
        Label21.AutoSize = True
        Label21.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label21.Location = New Point(10, 38)
        Label21.Name = "Label21"
        Label21.Size = New Size(70, 17)
        Label21.TabIndex = 501
        Label21.Text = "Fecha Fin"
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label12.Location = New Point(10, 9)
        Label12.Name = "Label12"
        Label12.Size = New Size(83, 17)
        Label12.TabIndex = 500
        Label12.Text = "Fecha Inicio"
        ' 
        ' CmdRefrescar
        ' 
        CmdRefrescar.BackColor = Color.White
        CmdRefrescar.FlatAppearance.BorderColor = Color.Silver
        CmdRefrescar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdRefrescar.FlatStyle = FlatStyle.Flat
        CmdRefrescar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), Image)
        CmdRefrescar.ImageAlign = ContentAlignment.TopCenter
        CmdRefrescar.Location = New Point(807, 2)
        CmdRefrescar.Name = "CmdRefrescar"
        CmdRefrescar.Size = New Size(110, 50)
        CmdRefrescar.TabIndex = 11
        CmdRefrescar.Text = "&Refrescar"
        CmdRefrescar.TextAlign = ContentAlignment.BottomCenter
        CmdRefrescar.UseVisualStyleBackColor = False
        ' 
        ' DpFechaFinConsulta
        ' 
        DpFechaFinConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DpFechaFinConsulta.Format = DateTimePickerFormat.[Short]
        DpFechaFinConsulta.Location = New Point(120, 34)
        DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        DpFechaFinConsulta.Size = New Size(110, 23)
        DpFechaFinConsulta.TabIndex = 7
        ' 
        ' TxtNombreConsulta
        ' 
        TxtNombreConsulta.AcceptsReturn = True
        TxtNombreConsulta.BackColor = Color.LightBlue
        TxtNombreConsulta.CharacterCasing = CharacterCasing.Upper
        TxtNombreConsulta.Cursor = Cursors.IBeam
        TxtNombreConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtNombreConsulta.ForeColor = SystemColors.WindowText
        TxtNombreConsulta.Location = New Point(232, 34)
        TxtNombreConsulta.MaxLength = 50
        TxtNombreConsulta.Name = "TxtNombreConsulta"
        TxtNombreConsulta.RightToLeft = RightToLeft.No
        TxtNombreConsulta.Size = New Size(222, 23)
        TxtNombreConsulta.TabIndex = 4
        ' 
        ' DpFechaIniConsulta
        ' 
        DpFechaIniConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DpFechaIniConsulta.Format = DateTimePickerFormat.[Short]
        DpFechaIniConsulta.Location = New Point(120, 5)
        DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        DpFechaIniConsulta.Size = New Size(110, 23)
        DpFechaIniConsulta.TabIndex = 6
        ' 
        ' CboTipoConsulta
        ' 
        CboTipoConsulta.BackColor = Color.LightBlue
        CboTipoConsulta.Cursor = Cursors.Default
        CboTipoConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CboTipoConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CboTipoConsulta.ForeColor = SystemColors.WindowText
        CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "SEMANAL", "QUINCENAL"})
        CboTipoConsulta.Location = New Point(570, 31)
        CboTipoConsulta.Name = "CboTipoConsulta"
        CboTipoConsulta.RightToLeft = RightToLeft.No
        CboTipoConsulta.Size = New Size(110, 25)
        CboTipoConsulta.TabIndex = 10
        ' 
        ' Label28
        ' 
        Label28.AutoSize = True
        Label28.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label28.Location = New Point(480, 6)
        Label28.Name = "Label28"
        Label28.Size = New Size(71, 17)
        Label28.TabIndex = 411
        Label28.Text = "Estatus   :"
        ' 
        ' CboEstatusConsulta
        ' 
        CboEstatusConsulta.BackColor = Color.LightBlue
        CboEstatusConsulta.Cursor = Cursors.Default
        CboEstatusConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CboEstatusConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CboEstatusConsulta.ForeColor = SystemColors.WindowText
        CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "CAPTURA", "CANCELADO", "PROGRAMADO", "AUTORIZADO"})
        CboEstatusConsulta.Location = New Point(570, 2)
        CboEstatusConsulta.Name = "CboEstatusConsulta"
        CboEstatusConsulta.RightToLeft = RightToLeft.No
        CboEstatusConsulta.Size = New Size(110, 25)
        CboEstatusConsulta.TabIndex = 9
        ' 
        ' Label16
        ' 
        Label16.AutoSize = True
        Label16.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label16.Location = New Point(480, 35)
        Label16.Name = "Label16"
        Label16.Size = New Size(72, 17)
        Label16.TabIndex = 410
        Label16.Text = "Tipo        :"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label10.Location = New Point(234, 9)
        Label10.Name = "Label10"
        Label10.Size = New Size(293, 17)
        Label10.TabIndex = 66
        Label10.Text = "Filtrar por el nombre del empleado                :"
        ' 
        ' CmdProgramarPago
        ' 
        CmdProgramarPago.BackColor = Color.White
        CmdProgramarPago.FlatAppearance.BorderColor = Color.Silver
        CmdProgramarPago.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdProgramarPago.FlatStyle = FlatStyle.Flat
        CmdProgramarPago.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdProgramarPago.Image = CType(resources.GetObject("CmdProgramarPago.Image"), Image)
        CmdProgramarPago.ImageAlign = ContentAlignment.TopCenter
        CmdProgramarPago.Location = New Point(1031, 2)
        CmdProgramarPago.Name = "CmdProgramarPago"
        CmdProgramarPago.Size = New Size(110, 50)
        CmdProgramarPago.TabIndex = 13
        CmdProgramarPago.Text = "&Descontar"
        CmdProgramarPago.TextAlign = ContentAlignment.BottomCenter
        CmdProgramarPago.UseVisualStyleBackColor = False
        ' 
        ' BtnReporte
        ' 
        BtnReporte.BackColor = Color.White
        BtnReporte.FlatAppearance.BorderColor = Color.Silver
        BtnReporte.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BtnReporte.FlatStyle = FlatStyle.Flat
        BtnReporte.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        BtnReporte.Image = CType(resources.GetObject("BtnReporte.Image"), Image)
        BtnReporte.ImageAlign = ContentAlignment.TopCenter
        BtnReporte.Location = New Point(919, 2)
        BtnReporte.Name = "BtnReporte"
        BtnReporte.Size = New Size(110, 50)
        BtnReporte.TabIndex = 12
        BtnReporte.Text = "&Solicitud"
        BtnReporte.TextAlign = ContentAlignment.BottomCenter
        BtnReporte.UseVisualStyleBackColor = False
        ' 
        ' Grid
        ' 
        Grid.AllowUserToAddRows = False
        Grid.AllowUserToDeleteRows = False
        Grid.BackgroundColor = Color.White
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.[True]
        Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Grid.Columns.AddRange(New DataGridViewColumn() {ColAutorizar, ColMovimiento, ColFecha, ColId_Empresa, ColClaveEmpleado, ColNombre, ColTipo_Prestamo, ColDepartamento, ColNombreDepartamento, ColSueldo, ColPeriodoNormal, ColPeriodoSolicitado, ColImporte, ColDescuento, ColPeriodos, ColEstatus, ColGlbNombre_Equipo_Pc, ColFum, ColId_Usuario})
        Grid.ContextMenuStrip = MenuAuxiliarGrid
        Grid.Dock = DockStyle.Top
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Location = New Point(3, 3)
        Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.[True]
        Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Grid.RowHeadersWidth = 25
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid.Size = New Size(1138, 386)
        Grid.StandardTab = True
        Grid.TabIndex = 1
        ' 
        ' ColAutorizar
        ' 
        ColAutorizar.HeaderText = "Autorizar"
        ColAutorizar.Name = "ColAutorizar"
        ColAutorizar.Resizable = DataGridViewTriState.[True]
        ColAutorizar.SortMode = DataGridViewColumnSortMode.Automatic
        ColAutorizar.Width = 80
        ' 
        ' ColMovimiento
        ' 
        ColMovimiento.HeaderText = "Prestamo"
        ColMovimiento.Name = "ColMovimiento"
        ColMovimiento.Resizable = DataGridViewTriState.[True]
        ColMovimiento.SortMode = DataGridViewColumnSortMode.Automatic
        ColMovimiento.Width = 65
        ' 
        ' ColFecha
        ' 
        ColFecha.HeaderText = "Fecha"
        ColFecha.Name = "ColFecha"
        ColFecha.Width = 90
        ' 
        ' ColId_Empresa
        ' 
        ColId_Empresa.HeaderText = "Empresa"
        ColId_Empresa.Name = "ColId_Empresa"
        ColId_Empresa.Width = 115
        ' 
        ' ColClaveEmpleado
        ' 
        ColClaveEmpleado.HeaderText = "Cve_Emp"
        ColClaveEmpleado.Name = "ColClaveEmpleado"
        ColClaveEmpleado.Width = 70
        ' 
        ' ColNombre
        ' 
        ColNombre.HeaderText = "Nombre completo del empleado"
        ColNombre.Name = "ColNombre"
        ColNombre.Width = 275
        ' 
        ' ColTipo_Prestamo
        ' 
        ColTipo_Prestamo.HeaderText = "Tipo_Prestamo"
        ColTipo_Prestamo.Name = "ColTipo_Prestamo"
        ' 
        ' ColDepartamento
        ' 
        ColDepartamento.HeaderText = "Depto"
        ColDepartamento.Name = "ColDepartamento"
        ColDepartamento.Width = 50
        ' 
        ' ColNombreDepartamento
        ' 
        ColNombreDepartamento.HeaderText = "Nombre del departamento"
        ColNombreDepartamento.Name = "ColNombreDepartamento"
        ColNombreDepartamento.Width = 175
        ' 
        ' ColSueldo
        ' 
        ColSueldo.HeaderText = "Sueldo"
        ColSueldo.Name = "ColSueldo"
        ColSueldo.Width = 70
        ' 
        ' ColPeriodoNormal
        ' 
        ColPeriodoNormal.HeaderText = "P_Normal"
        ColPeriodoNormal.Name = "ColPeriodoNormal"
        ColPeriodoNormal.Width = 70
        ' 
        ' ColPeriodoSolicitado
        ' 
        ColPeriodoSolicitado.HeaderText = "P_Solicita"
        ColPeriodoSolicitado.Name = "ColPeriodoSolicitado"
        ColPeriodoSolicitado.Width = 70
        ' 
        ' ColImporte
        ' 
        ColImporte.HeaderText = "Prestamo"
        ColImporte.Name = "ColImporte"
        ColImporte.Width = 70
        ' 
        ' ColDescuento
        ' 
        ColDescuento.HeaderText = "Descuento"
        ColDescuento.Name = "ColDescuento"
        ColDescuento.Width = 70
        ' 
        ' ColPeriodos
        ' 
        ColPeriodos.HeaderText = "Periodos"
        ColPeriodos.Name = "ColPeriodos"
        ColPeriodos.Width = 60
        ' 
        ' ColEstatus
        ' 
        ColEstatus.HeaderText = "Estatus"
        ColEstatus.Name = "ColEstatus"
        ' 
        ' ColGlbNombre_Equipo_Pc
        ' 
        ColGlbNombre_Equipo_Pc.HeaderText = "Nombre_equipo pc"
        ColGlbNombre_Equipo_Pc.Name = "ColGlbNombre_Equipo_Pc"
        ColGlbNombre_Equipo_Pc.Width = 125
        ' 
        ' ColFum
        ' 
        ColFum.HeaderText = "Fum"
        ColFum.Name = "ColFum"
        ColFum.Width = 110
        ' 
        ' ColId_Usuario
        ' 
        ColId_Usuario.HeaderText = "Id Usuario"
        ColId_Usuario.Name = "ColId_Usuario"
        ColId_Usuario.Width = 150
        ' 
        ' MenuAuxiliarGrid
        ' 
        MenuAuxiliarGrid.ImageScalingSize = New Size(20, 20)
        MenuAuxiliarGrid.Items.AddRange(New ToolStripItem() {SubMenuPersonalizarVista, SubMenuExportarTablaAMicrosoftExcel, ModoDeSeleccionDeRegistrosToolStripMenuItem})
        MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        MenuAuxiliarGrid.Size = New Size(294, 82)
        ' 
        ' SubMenuPersonalizarVista
        ' 
        SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), Image)
        SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        SubMenuPersonalizarVista.Size = New Size(293, 26)
        SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        ' 
        ' SubMenuExportarTablaAMicrosoftExcel
        ' 
        SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), Image)
        SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        SubMenuExportarTablaAMicrosoftExcel.Size = New Size(293, 26)
        SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        ' 
        ' ModoDeSeleccionDeRegistrosToolStripMenuItem
        ' 
        ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {SubMenuSeleccionPorCelda, SubMenuSeleccionarPorFilaCompleta})
        ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), Image)
        ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New Size(293, 26)
        ModoDeSeleccionDeRegistrosToolStripMenuItem.Text = "Modo de seleccion de registros"
        ' 
        ' SubMenuSeleccionPorCelda
        ' 
        SubMenuSeleccionPorCelda.Image = CType(resources.GetObject("SubMenuSeleccionPorCelda.Image"), Image)
        SubMenuSeleccionPorCelda.Name = "SubMenuSeleccionPorCelda"
        SubMenuSeleccionPorCelda.Size = New Size(279, 26)
        SubMenuSeleccionPorCelda.Text = "Seleccionar por celda libre"
        ' 
        ' SubMenuSeleccionarPorFilaCompleta
        ' 
        SubMenuSeleccionarPorFilaCompleta.Checked = True
        SubMenuSeleccionarPorFilaCompleta.CheckState = CheckState.Checked
        SubMenuSeleccionarPorFilaCompleta.Image = CType(resources.GetObject("SubMenuSeleccionarPorFilaCompleta.Image"), Image)
        SubMenuSeleccionarPorFilaCompleta.Name = "SubMenuSeleccionarPorFilaCompleta"
        SubMenuSeleccionarPorFilaCompleta.Size = New Size(279, 26)
        SubMenuSeleccionarPorFilaCompleta.Text = "Seleccionar por fila completa"
        ' 
        ' TabCaptura
        ' 
        TabCaptura.BackColor = Color.White
        TabCaptura.Controls.Add(txtId_Empresa)
        TabCaptura.Controls.Add(CmdBuscaEmpleado)
        TabCaptura.Controls.Add(Label32)
        TabCaptura.Controls.Add(TxtNombreDepartamento)
        TabCaptura.Controls.Add(Label6)
        TabCaptura.Controls.Add(Label27)
        TabCaptura.Controls.Add(TxtPuesto)
        TabCaptura.Controls.Add(TxtFechaIngreso)
        TabCaptura.Controls.Add(Label1)
        TabCaptura.Controls.Add(TxtDepartamento)
        TabCaptura.Controls.Add(Label17)
        TabCaptura.Controls.Add(TxtSalarioMinimo)
        TabCaptura.Controls.Add(Label15)
        TabCaptura.Controls.Add(Label14)
        TabCaptura.Controls.Add(Label13)
        TabCaptura.Controls.Add(CmbDias)
        TabCaptura.Controls.Add(Label11)
        TabCaptura.Controls.Add(CmbTipoPrestamo)
        TabCaptura.Controls.Add(Label2)
        TabCaptura.Controls.Add(Label7)
        TabCaptura.Controls.Add(TxtSueldo)
        TabCaptura.Controls.Add(TxtSDI)
        TabCaptura.Controls.Add(Label24)
        TabCaptura.Controls.Add(TxtEstatusEmpleado)
        TabCaptura.Controls.Add(Label25)
        TabCaptura.Controls.Add(TxtTipoEmpleado)
        TabCaptura.Controls.Add(DpFecha)
        TabCaptura.Controls.Add(TxtNombreEmpleado)
        TabCaptura.Controls.Add(Label26)
        TabCaptura.Controls.Add(TxtCodEmpleado)
        TabCaptura.Controls.Add(Label8)
        TabCaptura.Controls.Add(Label20)
        TabCaptura.Controls.Add(TxtPrestamo)
        TabCaptura.Controls.Add(FramePrestamo)
        TabCaptura.Location = New Point(4, 26)
        TabCaptura.Name = "TabCaptura"
        TabCaptura.Padding = New Padding(3)
        TabCaptura.Size = New Size(1144, 450)
        TabCaptura.TabIndex = 1
        TabCaptura.Text = "Captura de Informacion"
        ' 
        ' txtId_Empresa
        ' 
        txtId_Empresa.AcceptsReturn = True
        txtId_Empresa.BackColor = Color.LightBlue
        txtId_Empresa.CharacterCasing = CharacterCasing.Upper
        txtId_Empresa.Cursor = Cursors.IBeam
        txtId_Empresa.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtId_Empresa.ForeColor = SystemColors.WindowText
        txtId_Empresa.Location = New Point(20, 89)
        txtId_Empresa.MaxLength = 100
        txtId_Empresa.Name = "txtId_Empresa"
        txtId_Empresa.RightToLeft = RightToLeft.No
        txtId_Empresa.Size = New Size(189, 23)
        txtId_Empresa.TabIndex = 432
        txtId_Empresa.TextAlign = HorizontalAlignment.Center
        ' 
        ' CmdBuscaEmpleado
        ' 
        CmdBuscaEmpleado.BackColor = Color.White
        CmdBuscaEmpleado.FlatAppearance.BorderColor = Color.Silver
        CmdBuscaEmpleado.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdBuscaEmpleado.FlatStyle = FlatStyle.Flat
        CmdBuscaEmpleado.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdBuscaEmpleado.Image = CType(resources.GetObject("CmdBuscaEmpleado.Image"), Image)
        CmdBuscaEmpleado.ImageAlign = ContentAlignment.MiddleRight
        CmdBuscaEmpleado.Location = New Point(236, 37)
        CmdBuscaEmpleado.Name = "CmdBuscaEmpleado"
        CmdBuscaEmpleado.Size = New Size(110, 22)
        CmdBuscaEmpleado.TabIndex = 27
        CmdBuscaEmpleado.Text = "Find empleado"
        CmdBuscaEmpleado.UseVisualStyleBackColor = False
        ' 
        ' Label32
        ' 
        Label32.AutoSize = True
        Label32.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label32.Location = New Point(524, 121)
        Label32.Name = "Label32"
        Label32.Size = New Size(262, 17)
        Label32.TabIndex = 431
        Label32.Text = "Nombre completo del departamento      :"
        ' 
        ' TxtNombreDepartamento
        ' 
        TxtNombreDepartamento.AcceptsReturn = True
        TxtNombreDepartamento.BackColor = Color.White
        TxtNombreDepartamento.CharacterCasing = CharacterCasing.Upper
        TxtNombreDepartamento.Cursor = Cursors.IBeam
        TxtNombreDepartamento.Enabled = False
        TxtNombreDepartamento.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtNombreDepartamento.ForeColor = SystemColors.WindowText
        TxtNombreDepartamento.Location = New Point(521, 140)
        TxtNombreDepartamento.MaxLength = 100
        TxtNombreDepartamento.Name = "TxtNombreDepartamento"
        TxtNombreDepartamento.RightToLeft = RightToLeft.No
        TxtNombreDepartamento.Size = New Size(446, 24)
        TxtNombreDepartamento.TabIndex = 42
        TxtNombreDepartamento.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label6.Location = New Point(127, 20)
        Label6.Name = "Label6"
        Label6.Size = New Size(136, 17)
        Label6.TabIndex = 429
        Label6.Text = "Clave del empleado:"
        ' 
        ' Label27
        ' 
        Label27.AutoSize = True
        Label27.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label27.Location = New Point(748, 73)
        Label27.Name = "Label27"
        Label27.Size = New Size(284, 17)
        Label27.TabIndex = 428
        Label27.Text = "Puesto que ocupa actualmente                   :"
        ' 
        ' TxtPuesto
        ' 
        TxtPuesto.AcceptsReturn = True
        TxtPuesto.BackColor = Color.White
        TxtPuesto.CharacterCasing = CharacterCasing.Upper
        TxtPuesto.Cursor = Cursors.IBeam
        TxtPuesto.Enabled = False
        TxtPuesto.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtPuesto.ForeColor = SystemColors.WindowText
        TxtPuesto.Location = New Point(745, 90)
        TxtPuesto.MaxLength = 100
        TxtPuesto.Name = "TxtPuesto"
        TxtPuesto.RightToLeft = RightToLeft.No
        TxtPuesto.Size = New Size(222, 24)
        TxtPuesto.TabIndex = 37
        TxtPuesto.TextAlign = HorizontalAlignment.Center
        ' 
        ' TxtFechaIngreso
        ' 
        TxtFechaIngreso.AcceptsReturn = True
        TxtFechaIngreso.BackColor = Color.White
        TxtFechaIngreso.CharacterCasing = CharacterCasing.Upper
        TxtFechaIngreso.Cursor = Cursors.IBeam
        TxtFechaIngreso.Enabled = False
        TxtFechaIngreso.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtFechaIngreso.ForeColor = SystemColors.WindowText
        TxtFechaIngreso.Location = New Point(236, 90)
        TxtFechaIngreso.MaxLength = 100
        TxtFechaIngreso.Name = "TxtFechaIngreso"
        TxtFechaIngreso.RightToLeft = RightToLeft.No
        TxtFechaIngreso.Size = New Size(110, 23)
        TxtFechaIngreso.TabIndex = 32
        TxtFechaIngreso.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(464, 120)
        Label1.Name = "Label1"
        Label1.Size = New Size(66, 17)
        Label1.TabIndex = 425
        Label1.Text = "Depto    :"
        ' 
        ' TxtDepartamento
        ' 
        TxtDepartamento.AcceptsReturn = True
        TxtDepartamento.BackColor = Color.White
        TxtDepartamento.CharacterCasing = CharacterCasing.Upper
        TxtDepartamento.Cursor = Cursors.IBeam
        TxtDepartamento.Enabled = False
        TxtDepartamento.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtDepartamento.ForeColor = SystemColors.WindowText
        TxtDepartamento.Location = New Point(461, 140)
        TxtDepartamento.MaxLength = 100
        TxtDepartamento.Name = "TxtDepartamento"
        TxtDepartamento.RightToLeft = RightToLeft.No
        TxtDepartamento.Size = New Size(57, 24)
        TxtDepartamento.TabIndex = 41
        TxtDepartamento.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label17
        ' 
        Label17.AutoSize = True
        Label17.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label17.Location = New Point(15, 120)
        Label17.Name = "Label17"
        Label17.Size = New Size(140, 17)
        Label17.TabIndex = 423
        Label17.Text = "Salario minimo         :"
        ' 
        ' TxtSalarioMinimo
        ' 
        TxtSalarioMinimo.AcceptsReturn = True
        TxtSalarioMinimo.BackColor = Color.White
        TxtSalarioMinimo.CharacterCasing = CharacterCasing.Upper
        TxtSalarioMinimo.Cursor = Cursors.IBeam
        TxtSalarioMinimo.Enabled = False
        TxtSalarioMinimo.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtSalarioMinimo.ForeColor = SystemColors.WindowText
        TxtSalarioMinimo.Location = New Point(12, 139)
        TxtSalarioMinimo.MaxLength = 100
        TxtSalarioMinimo.Name = "TxtSalarioMinimo"
        TxtSalarioMinimo.RightToLeft = RightToLeft.No
        TxtSalarioMinimo.Size = New Size(110, 26)
        TxtSalarioMinimo.TabIndex = 38
        TxtSalarioMinimo.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label15.Location = New Point(239, 120)
        Label15.Name = "Label15"
        Label15.Size = New Size(138, 17)
        Label15.TabIndex = 421
        Label15.Text = "Sueldo de empleado"
        ' 
        ' Label14
        ' 
        Label14.AutoSize = True
        Label14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label14.Location = New Point(127, 120)
        Label14.Name = "Label14"
        Label14.Size = New Size(139, 17)
        Label14.TabIndex = 420
        Label14.Text = "Salario diario           :"
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label13.Location = New Point(464, 72)
        Label13.Name = "Label13"
        Label13.Size = New Size(56, 17)
        Label13.TabIndex = 419
        Label13.Text = "# Dias :"
        ' 
        ' CmbDias
        ' 
        CmbDias.BackColor = Color.LightBlue
        CmbDias.DropDownStyle = ComboBoxStyle.DropDownList
        CmbDias.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmbDias.FormattingEnabled = True
        CmbDias.Items.AddRange(New Object() {"6", "7", "15"})
        CmbDias.Location = New Point(461, 89)
        CmbDias.Name = "CmbDias"
        CmbDias.Size = New Size(57, 25)
        CmbDias.TabIndex = 34
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label11.Location = New Point(17, 72)
        Label11.Name = "Label11"
        Label11.Size = New Size(68, 17)
        Label11.TabIndex = 417
        Label11.Text = "Empresa:"
        ' 
        ' CmbTipoPrestamo
        ' 
        CmbTipoPrestamo.BackColor = Color.LightBlue
        CmbTipoPrestamo.DropDownStyle = ComboBoxStyle.DropDownList
        CmbTipoPrestamo.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmbTipoPrestamo.FormattingEnabled = True
        CmbTipoPrestamo.Items.AddRange(New Object() {"SEMANAL", "QUINCENAL"})
        CmbTipoPrestamo.Location = New Point(521, 89)
        CmbTipoPrestamo.Name = "CmbTipoPrestamo"
        CmbTipoPrestamo.Size = New Size(110, 25)
        CmbTipoPrestamo.TabIndex = 35
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(524, 72)
        Label2.Name = "Label2"
        Label2.Size = New Size(139, 17)
        Label2.TabIndex = 415
        Label2.Text = "Tipo de prestamo    :"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label7.Location = New Point(238, 72)
        Label7.Name = "Label7"
        Label7.Size = New Size(138, 17)
        Label7.TabIndex = 413
        Label7.Text = "Fecha de ingreso    :"
        ' 
        ' TxtSueldo
        ' 
        TxtSueldo.AcceptsReturn = True
        TxtSueldo.BackColor = Color.White
        TxtSueldo.CharacterCasing = CharacterCasing.Upper
        TxtSueldo.Cursor = Cursors.IBeam
        TxtSueldo.Enabled = False
        TxtSueldo.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtSueldo.ForeColor = SystemColors.WindowText
        TxtSueldo.Location = New Point(236, 139)
        TxtSueldo.MaxLength = 100
        TxtSueldo.Name = "TxtSueldo"
        TxtSueldo.RightToLeft = RightToLeft.No
        TxtSueldo.Size = New Size(110, 26)
        TxtSueldo.TabIndex = 40
        TxtSueldo.TextAlign = HorizontalAlignment.Center
        ' 
        ' TxtSDI
        ' 
        TxtSDI.AcceptsReturn = True
        TxtSDI.BackColor = Color.White
        TxtSDI.CharacterCasing = CharacterCasing.Upper
        TxtSDI.Cursor = Cursors.IBeam
        TxtSDI.Enabled = False
        TxtSDI.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtSDI.ForeColor = SystemColors.WindowText
        TxtSDI.Location = New Point(124, 139)
        TxtSDI.MaxLength = 100
        TxtSDI.Name = "TxtSDI"
        TxtSDI.RightToLeft = RightToLeft.No
        TxtSDI.Size = New Size(110, 26)
        TxtSDI.TabIndex = 39
        TxtSDI.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label24
        ' 
        Label24.AutoSize = True
        Label24.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label24.Location = New Point(637, 73)
        Label24.Name = "Label24"
        Label24.Size = New Size(141, 17)
        Label24.TabIndex = 408
        Label24.Text = "Estatus del prestamo"
        ' 
        ' TxtEstatusEmpleado
        ' 
        TxtEstatusEmpleado.AcceptsReturn = True
        TxtEstatusEmpleado.BackColor = Color.White
        TxtEstatusEmpleado.CharacterCasing = CharacterCasing.Upper
        TxtEstatusEmpleado.Cursor = Cursors.IBeam
        TxtEstatusEmpleado.Enabled = False
        TxtEstatusEmpleado.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtEstatusEmpleado.ForeColor = SystemColors.WindowText
        TxtEstatusEmpleado.Location = New Point(633, 90)
        TxtEstatusEmpleado.MaxLength = 100
        TxtEstatusEmpleado.Name = "TxtEstatusEmpleado"
        TxtEstatusEmpleado.RightToLeft = RightToLeft.No
        TxtEstatusEmpleado.Size = New Size(110, 24)
        TxtEstatusEmpleado.TabIndex = 36
        ' 
        ' Label25
        ' 
        Label25.AutoSize = True
        Label25.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label25.Location = New Point(861, 20)
        Label25.Name = "Label25"
        Label25.Size = New Size(138, 17)
        Label25.TabIndex = 406
        Label25.Text = "Tipo de empleado   :"
        ' 
        ' TxtTipoEmpleado
        ' 
        TxtTipoEmpleado.AcceptsReturn = True
        TxtTipoEmpleado.BackColor = Color.White
        TxtTipoEmpleado.CharacterCasing = CharacterCasing.Upper
        TxtTipoEmpleado.Cursor = Cursors.IBeam
        TxtTipoEmpleado.Enabled = False
        TxtTipoEmpleado.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtTipoEmpleado.ForeColor = SystemColors.WindowText
        TxtTipoEmpleado.Location = New Point(857, 37)
        TxtTipoEmpleado.MaxLength = 100
        TxtTipoEmpleado.Name = "TxtTipoEmpleado"
        TxtTipoEmpleado.RightToLeft = RightToLeft.No
        TxtTipoEmpleado.Size = New Size(110, 23)
        TxtTipoEmpleado.TabIndex = 29
        ' 
        ' DpFecha
        ' 
        DpFecha.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DpFecha.Format = DateTimePickerFormat.[Short]
        DpFecha.Location = New Point(348, 90)
        DpFecha.Name = "DpFecha"
        DpFecha.Size = New Size(110, 23)
        DpFecha.TabIndex = 33
        ' 
        ' TxtNombreEmpleado
        ' 
        TxtNombreEmpleado.AcceptsReturn = True
        TxtNombreEmpleado.BackColor = Color.White
        TxtNombreEmpleado.CharacterCasing = CharacterCasing.Upper
        TxtNombreEmpleado.Cursor = Cursors.IBeam
        TxtNombreEmpleado.Enabled = False
        TxtNombreEmpleado.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtNombreEmpleado.ForeColor = SystemColors.WindowText
        TxtNombreEmpleado.Location = New Point(348, 37)
        TxtNombreEmpleado.MaxLength = 100
        TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        TxtNombreEmpleado.RightToLeft = RightToLeft.No
        TxtNombreEmpleado.Size = New Size(507, 23)
        TxtNombreEmpleado.TabIndex = 28
        ' 
        ' Label26
        ' 
        Label26.AutoSize = True
        Label26.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label26.Location = New Point(351, 72)
        Label26.Name = "Label26"
        Label26.Size = New Size(130, 17)
        Label26.TabIndex = 404
        Label26.Text = "Fecha de prestamo"
        ' 
        ' TxtCodEmpleado
        ' 
        TxtCodEmpleado.AcceptsReturn = True
        TxtCodEmpleado.BackColor = Color.LightBlue
        TxtCodEmpleado.CharacterCasing = CharacterCasing.Upper
        TxtCodEmpleado.Cursor = Cursors.IBeam
        TxtCodEmpleado.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtCodEmpleado.ForeColor = SystemColors.WindowText
        TxtCodEmpleado.Location = New Point(124, 37)
        TxtCodEmpleado.MaxLength = 100
        TxtCodEmpleado.Name = "TxtCodEmpleado"
        TxtCodEmpleado.RightToLeft = RightToLeft.No
        TxtCodEmpleado.Size = New Size(110, 23)
        TxtCodEmpleado.TabIndex = 26
        TxtCodEmpleado.TextAlign = HorizontalAlignment.Center
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label8.Location = New Point(351, 20)
        Label8.Name = "Label8"
        Label8.Size = New Size(368, 17)
        Label8.TabIndex = 399
        Label8.Text = "Nombre completo del empleado                                       :"
        ' 
        ' Label20
        ' 
        Label20.AutoSize = True
        Label20.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label20.Location = New Point(15, 20)
        Label20.Name = "Label20"
        Label20.Size = New Size(141, 17)
        Label20.TabIndex = 393
        Label20.Text = "Clave del prestamo  :"
        ' 
        ' TxtPrestamo
        ' 
        TxtPrestamo.BackColor = Color.White
        TxtPrestamo.Enabled = False
        TxtPrestamo.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtPrestamo.Location = New Point(12, 37)
        TxtPrestamo.Name = "TxtPrestamo"
        TxtPrestamo.Size = New Size(110, 23)
        TxtPrestamo.TabIndex = 25
        TxtPrestamo.TextAlign = HorizontalAlignment.Center
        ' 
        ' FramePrestamo
        ' 
        FramePrestamo.Controls.Add(TxtAdeudoAnterior)
        FramePrestamo.Controls.Add(TxtDescuentoActual)
        FramePrestamo.Controls.Add(TxtImportePrestamo)
        FramePrestamo.Controls.Add(TxtPeriodos)
        FramePrestamo.Controls.Add(Label31)
        FramePrestamo.Controls.Add(TxtFum)
        FramePrestamo.Controls.Add(Label23)
        FramePrestamo.Controls.Add(Label22)
        FramePrestamo.Controls.Add(TxtId_Usuario)
        FramePrestamo.Controls.Add(CmbEstatusPrestamo)
        FramePrestamo.Controls.Add(Label30)
        FramePrestamo.Controls.Add(TxtDescuento)
        FramePrestamo.Controls.Add(Label29)
        FramePrestamo.Controls.Add(Label9)
        FramePrestamo.Controls.Add(TxtPeriodoNormal)
        FramePrestamo.Controls.Add(Label19)
        FramePrestamo.Controls.Add(Label18)
        FramePrestamo.Controls.Add(TxtPeriodoSolicitado)
        FramePrestamo.Controls.Add(Label5)
        FramePrestamo.Controls.Add(Label4)
        FramePrestamo.Controls.Add(Label3)
        FramePrestamo.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FramePrestamo.Location = New Point(7, 174)
        FramePrestamo.Name = "FramePrestamo"
        FramePrestamo.Size = New Size(963, 157)
        FramePrestamo.TabIndex = 50
        FramePrestamo.TabStop = False
        FramePrestamo.Text = "Detalle del prestamo :"
        ' 
        ' TxtAdeudoAnterior
        ' 
        TxtAdeudoAnterior.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtAdeudoAnterior.Location = New Point(117, 44)
        TxtAdeudoAnterior.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        TxtAdeudoAnterior.Name = "TxtAdeudoAnterior"
        TxtAdeudoAnterior.Size = New Size(110, 30)
        TxtAdeudoAnterior.TabIndex = 51
        TxtAdeudoAnterior.TextAlign = HorizontalAlignment.Right
        ' 
        ' TxtDescuentoActual
        ' 
        TxtDescuentoActual.DecimalPlaces = 2
        TxtDescuentoActual.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtDescuentoActual.Location = New Point(229, 44)
        TxtDescuentoActual.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        TxtDescuentoActual.Name = "TxtDescuentoActual"
        TxtDescuentoActual.Size = New Size(110, 30)
        TxtDescuentoActual.TabIndex = 52
        TxtDescuentoActual.TextAlign = HorizontalAlignment.Right
        ' 
        ' TxtImportePrestamo
        ' 
        TxtImportePrestamo.DecimalPlaces = 2
        TxtImportePrestamo.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtImportePrestamo.Location = New Point(341, 44)
        TxtImportePrestamo.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        TxtImportePrestamo.Name = "TxtImportePrestamo"
        TxtImportePrestamo.Size = New Size(110, 30)
        TxtImportePrestamo.TabIndex = 53
        TxtImportePrestamo.TextAlign = HorizontalAlignment.Right
        ' 
        ' TxtPeriodos
        ' 
        TxtPeriodos.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtPeriodos.Location = New Point(454, 44)
        TxtPeriodos.Name = "TxtPeriodos"
        TxtPeriodos.Size = New Size(57, 30)
        TxtPeriodos.TabIndex = 54
        TxtPeriodos.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label31
        ' 
        Label31.AutoSize = True
        Label31.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label31.Location = New Point(344, 25)
        Label31.Name = "Label31"
        Label31.Size = New Size(135, 17)
        Label31.TabIndex = 435
        Label31.Text = "Cantidad prestamo :"
        ' 
        ' TxtFum
        ' 
        TxtFum.BackColor = Color.White
        TxtFum.Enabled = False
        TxtFum.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtFum.Location = New Point(117, 85)
        TxtFum.Name = "TxtFum"
        TxtFum.Size = New Size(222, 26)
        TxtFum.TabIndex = 58
        ' 
        ' Label23
        ' 
        Label23.AutoSize = True
        Label23.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label23.Location = New Point(10, 125)
        Label23.Name = "Label23"
        Label23.Size = New Size(140, 17)
        Label23.TabIndex = 434
        Label23.Text = "Usuario ultimo movto"
        ' 
        ' Label22
        ' 
        Label22.AutoSize = True
        Label22.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label22.Location = New Point(10, 90)
        Label22.Name = "Label22"
        Label22.Size = New Size(138, 17)
        Label22.TabIndex = 433
        Label22.Text = "Fecha ultimo movto :"
        ' 
        ' TxtId_Usuario
        ' 
        TxtId_Usuario.BackColor = Color.White
        TxtId_Usuario.Enabled = False
        TxtId_Usuario.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtId_Usuario.Location = New Point(117, 120)
        TxtId_Usuario.Name = "TxtId_Usuario"
        TxtId_Usuario.Size = New Size(222, 26)
        TxtId_Usuario.TabIndex = 59
        ' 
        ' CmbEstatusPrestamo
        ' 
        CmbEstatusPrestamo.BackColor = Color.LightBlue
        CmbEstatusPrestamo.Cursor = Cursors.Default
        CmbEstatusPrestamo.DropDownStyle = ComboBoxStyle.DropDownList
        CmbEstatusPrestamo.Enabled = False
        CmbEstatusPrestamo.Font = New Font("Microsoft Sans Serif", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmbEstatusPrestamo.ForeColor = SystemColors.WindowText
        CmbEstatusPrestamo.Items.AddRange(New Object() {"ACTIVO", "CAPTURA", "CANCELADO", "LIQUIDADO", "SUSPENDIDO"})
        CmbEstatusPrestamo.Location = New Point(738, 44)
        CmbEstatusPrestamo.Name = "CmbEstatusPrestamo"
        CmbEstatusPrestamo.RightToLeft = RightToLeft.No
        CmbEstatusPrestamo.Size = New Size(110, 32)
        CmbEstatusPrestamo.TabIndex = 57
        ' 
        ' Label30
        ' 
        Label30.AutoSize = True
        Label30.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label30.Location = New Point(853, 25)
        Label30.Name = "Label30"
        Label30.Size = New Size(137, 17)
        Label30.TabIndex = 426
        Label30.Text = "Cantidad a pagar    :"
        ' 
        ' TxtDescuento
        ' 
        TxtDescuento.AcceptsReturn = True
        TxtDescuento.BackColor = Color.White
        TxtDescuento.CharacterCasing = CharacterCasing.Upper
        TxtDescuento.Cursor = Cursors.IBeam
        TxtDescuento.Enabled = False
        TxtDescuento.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtDescuento.ForeColor = SystemColors.WindowText
        TxtDescuento.Location = New Point(850, 44)
        TxtDescuento.MaxLength = 100
        TxtDescuento.Name = "TxtDescuento"
        TxtDescuento.RightToLeft = RightToLeft.No
        TxtDescuento.Size = New Size(110, 30)
        TxtDescuento.TabIndex = 58
        TxtDescuento.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label29
        ' 
        Label29.AutoSize = True
        Label29.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label29.Location = New Point(517, 25)
        Label29.Name = "Label29"
        Label29.Size = New Size(140, 17)
        Label29.TabIndex = 411
        Label29.Text = "Periodo normal        :"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label9.Location = New Point(333, -16)
        Label9.Name = "Label9"
        Label9.Size = New Size(106, 17)
        Label9.TabIndex = 410
        Label9.Text = "Departamento :"
        ' 
        ' TxtPeriodoNormal
        ' 
        TxtPeriodoNormal.BackColor = Color.White
        TxtPeriodoNormal.Enabled = False
        TxtPeriodoNormal.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtPeriodoNormal.Location = New Point(514, 44)
        TxtPeriodoNormal.Name = "TxtPeriodoNormal"
        TxtPeriodoNormal.Size = New Size(110, 30)
        TxtPeriodoNormal.TabIndex = 55
        TxtPeriodoNormal.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label19
        ' 
        Label19.AutoSize = True
        Label19.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label19.Location = New Point(740, 25)
        Label19.Name = "Label19"
        Label19.Size = New Size(141, 17)
        Label19.TabIndex = 64
        Label19.Text = "Estatus del prestamo"
        ' 
        ' Label18
        ' 
        Label18.AutoSize = True
        Label18.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label18.Location = New Point(628, 25)
        Label18.Name = "Label18"
        Label18.Size = New Size(140, 17)
        Label18.TabIndex = 62
        Label18.Text = "Periodo solicitado    :"
        ' 
        ' TxtPeriodoSolicitado
        ' 
        TxtPeriodoSolicitado.BackColor = Color.White
        TxtPeriodoSolicitado.Enabled = False
        TxtPeriodoSolicitado.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtPeriodoSolicitado.Location = New Point(626, 44)
        TxtPeriodoSolicitado.Name = "TxtPeriodoSolicitado"
        TxtPeriodoSolicitado.Size = New Size(110, 30)
        TxtPeriodoSolicitado.TabIndex = 56
        TxtPeriodoSolicitado.TextAlign = HorizontalAlignment.Right
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label5.Location = New Point(120, 25)
        Label5.Name = "Label5"
        Label5.Size = New Size(138, 17)
        Label5.TabIndex = 18
        Label5.Text = "Adeudo anterior      :"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label4.Location = New Point(231, 25)
        Label4.Name = "Label4"
        Label4.Size = New Size(130, 17)
        Label4.TabIndex = 16
        Label4.Text = "Descuento actual  :"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(457, 25)
        Label3.Name = "Label3"
        Label3.Size = New Size(64, 17)
        Label3.TabIndex = 12
        Label3.Text = "Periodos"
        ' 
        ' Barra
        ' 
        Barra.Dock = DockStyle.Bottom
        Barra.Location = New Point(0, 58)
        Barra.Name = "Barra"
        Barra.Size = New Size(1150, 20)
        Barra.TabIndex = 8
        ' 
        ' FrameAcciones
        ' 
        FrameAcciones.BackColor = Color.White
        FrameAcciones.BorderStyle = BorderStyle.FixedSingle
        FrameAcciones.Controls.Add(CmdDesactualizar)
        FrameAcciones.Controls.Add(Barra)
        FrameAcciones.Controls.Add(CmdAgregar)
        FrameAcciones.Controls.Add(CmdCancela)
        FrameAcciones.Controls.Add(CmdModificar)
        FrameAcciones.Controls.Add(CmdAceptar)
        FrameAcciones.Controls.Add(CmdConsultar)
        FrameAcciones.Controls.Add(CmdEliminar)
        FrameAcciones.Dock = DockStyle.Bottom
        FrameAcciones.Location = New Point(0, 481)
        FrameAcciones.Name = "FrameAcciones"
        FrameAcciones.Size = New Size(1152, 80)
        FrameAcciones.TabIndex = 16
        ' 
        ' ErpNominas_Abc_Prestamos_Empleados
        ' 
        AutoScaleDimensions = New SizeF(8F, 17F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(1152, 561)
        Controls.Add(FrameAcciones)
        Controls.Add(SSTab)
        Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "ErpNominas_Abc_Prestamos_Empleados"
        Text = "PRESTAMOS DE NOMINA"
        SSTab.ResumeLayout(False)
        TabConsulta.ResumeLayout(False)
        FrameConsultas.ResumeLayout(False)
        FrameConsultas.PerformLayout()
        CType(Grid, ComponentModel.ISupportInitialize).EndInit()
        MenuAuxiliarGrid.ResumeLayout(False)
        TabCaptura.ResumeLayout(False)
        TabCaptura.PerformLayout()
        FramePrestamo.ResumeLayout(False)
        FramePrestamo.PerformLayout()
        CType(TxtAdeudoAnterior, ComponentModel.ISupportInitialize).EndInit()
        CType(TxtDescuentoActual, ComponentModel.ISupportInitialize).EndInit()
        CType(TxtImportePrestamo, ComponentModel.ISupportInitialize).EndInit()
        CType(TxtPeriodos, ComponentModel.ISupportInitialize).EndInit()
        FrameAcciones.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class

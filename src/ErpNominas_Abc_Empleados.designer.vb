Partial Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Abc_Empleados))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.CmdAgregar = New System.Windows.Forms.Button()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.Panel()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbDeptoGastoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.BtnReporteAsistencias = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNombreConsulta = New System.Windows.Forms.TextBox()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.CboPuestoConsulta = New System.Windows.Forms.ComboBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColAsignado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColAsistencia = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGlb_Nombre_Equipo_Pc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalConceptos = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Total_Sucursales = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaNacimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNSS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSalarioDiario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FumAdministrativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatusOp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FumOperativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.btn_img = New System.Windows.Forms.Button()
        Me.pic_Logo = New System.Windows.Forms.PictureBox()
        Me.dtp_Administrativo = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.dtp_Operativo = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbColonia = New System.Windows.Forms.ComboBox()
        Me.cmbPais = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboTieneLicencia = New System.Windows.Forms.ComboBox()
        Me.cboTipoLicencia = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtLicencia = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CboDepartamento = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NumSalDiarioNom = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dpFechaBaja = New System.Windows.Forms.DateTimePicker()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtAPM = New System.Windows.Forms.TextBox()
        Me.txtAPP = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.NumSalDiarioInt = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChkOtrosDocumentos = New System.Windows.Forms.CheckBox()
        Me.ChkComprobante = New System.Windows.Forms.CheckBox()
        Me.ChkIFE = New System.Windows.Forms.CheckBox()
        Me.ChkCURP = New System.Windows.Forms.CheckBox()
        Me.ChkACTA = New System.Windows.Forms.CheckBox()
        Me.NumSalDiarioReal = New System.Windows.Forms.NumericUpDown()
        Me.CmbSucursal = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OptEfectivo = New System.Windows.Forms.RadioButton()
        Me.optClabe = New System.Windows.Forms.RadioButton()
        Me.optTarjeta = New System.Windows.Forms.RadioButton()
        Me.OptCuenta = New System.Windows.Forms.RadioButton()
        Me.TxtClabe = New System.Windows.Forms.TextBox()
        Me.TxtTarjeta = New System.Windows.Forms.TextBox()
        Me.CmbDeptoGasto = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DpFechaNacimiento = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtIMSS = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDireccion = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TxtCorreoElectronico = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CmbCiudad = New System.Windows.Forms.ComboBox()
        Me.TxtTelCelular = New System.Windows.Forms.TextBox()
        Me.TxtTelOficina = New System.Windows.Forms.TextBox()
        Me.TxtCodigoPostal = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.CmbEstado = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TxtCurp = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TxtRFC = New System.Windows.Forms.TextBox()
        Me.CmbBanco = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFum = New System.Windows.Forms.TextBox()
        Me.TxtId_Usuario = New System.Windows.Forms.TextBox()
        Me.TxtCuentaBanco = New System.Windows.Forms.TextBox()
        Me.DpFechaIngreso = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CboPuesto = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CboTipo = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbEstatus = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtId_Empleado = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboSexo = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Lbl_FechasEmpleado = New System.Windows.Forms.Label()
        Me.RepNuevoEmpleado = New System.Windows.Forms.Button()
        Me.BtnReporteAguinaldos = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.TabCaptura.SuspendLayout()
        CType(Me.pic_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSalDiarioNom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSalDiarioInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSalDiarioReal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.Enabled = False
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(948, 5)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(110, 51)
        Me.CmdCancela.TabIndex = 28
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(836, 5)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(110, 51)
        Me.CmdAceptar.TabIndex = 27
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdEliminar
        '
        Me.CmdEliminar.BackColor = System.Drawing.Color.White
        Me.CmdEliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.CmdEliminar.Image = CType(resources.GetObject("CmdEliminar.Image"), System.Drawing.Image)
        Me.CmdEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEliminar.Location = New System.Drawing.Point(355, 5)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(133, 24)
        Me.CmdEliminar.TabIndex = 24
        Me.CmdEliminar.Text = "↓ Administrativa ↓"
        Me.CmdEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdEliminar.UseVisualStyleBackColor = False
        '
        'CmdConsultar
        '
        Me.CmdConsultar.BackColor = System.Drawing.Color.White
        Me.CmdConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdConsultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdConsultar.ForeColor = System.Drawing.Color.Black
        Me.CmdConsultar.Image = CType(resources.GetObject("CmdConsultar.Image"), System.Drawing.Image)
        Me.CmdConsultar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdConsultar.Location = New System.Drawing.Point(239, 5)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(110, 51)
        Me.CmdConsultar.TabIndex = 23
        Me.CmdConsultar.Text = "Co&Nsultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdConsultar.UseVisualStyleBackColor = False
        '
        'CmdModificar
        '
        Me.CmdModificar.BackColor = System.Drawing.Color.White
        Me.CmdModificar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdModificar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdModificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdModificar.ForeColor = System.Drawing.Color.Black
        Me.CmdModificar.Image = CType(resources.GetObject("CmdModificar.Image"), System.Drawing.Image)
        Me.CmdModificar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdModificar.Location = New System.Drawing.Point(127, 5)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(110, 51)
        Me.CmdModificar.TabIndex = 22
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdModificar.UseVisualStyleBackColor = False
        '
        'CmdAgregar
        '
        Me.CmdAgregar.BackColor = System.Drawing.Color.White
        Me.CmdAgregar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAgregar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAgregar.ForeColor = System.Drawing.Color.Black
        Me.CmdAgregar.Image = CType(resources.GetObject("CmdAgregar.Image"), System.Drawing.Image)
        Me.CmdAgregar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAgregar.Location = New System.Drawing.Point(15, 5)
        Me.CmdAgregar.Name = "CmdAgregar"
        Me.CmdAgregar.Size = New System.Drawing.Size(110, 51)
        Me.CmdAgregar.TabIndex = 21
        Me.CmdAgregar.Text = "&Agregar"
        Me.CmdAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAgregar.UseVisualStyleBackColor = False
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1184, 562)
        Me.SSTab.TabIndex = 0
        '
        'TabConsulta
        '
        Me.TabConsulta.BackColor = System.Drawing.Color.White
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabConsulta.Location = New System.Drawing.Point(4, 22)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConsulta.Size = New System.Drawing.Size(1176, 536)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameConsultas.Controls.Add(Me.chkTodos)
        Me.FrameConsultas.Controls.Add(Me.Label21)
        Me.FrameConsultas.Controls.Add(Me.CmbDeptoGastoConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label27)
        Me.FrameConsultas.Controls.Add(Me.Label11)
        Me.FrameConsultas.Controls.Add(Me.LstDeptos)
        Me.FrameConsultas.Controls.Add(Me.Label29)
        Me.FrameConsultas.Controls.Add(Me.BtnReporteAsistencias)
        Me.FrameConsultas.Controls.Add(Me.Label28)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.BtnReporte)
        Me.FrameConsultas.Controls.Add(Me.Label26)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboTipoConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboPuestoConsulta)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 443)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1170, 90)
        Me.FrameConsultas.TabIndex = 2
        '
        'chkTodos
        '
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Location = New System.Drawing.Point(3, 8)
        Me.chkTodos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(207, 17)
        Me.chkTodos.TabIndex = 564
        Me.chkTodos.Text = "Mostrar Todos (Asignados/SinAsignar)"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(328, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 13)
        Me.Label21.TabIndex = 563
        Me.Label21.Text = "Filtrar por Depto Gasto"
        '
        'CmbDeptoGastoConsulta
        '
        Me.CmbDeptoGastoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbDeptoGastoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDeptoGastoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDeptoGastoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDeptoGastoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDeptoGastoConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CmbDeptoGastoConsulta.Location = New System.Drawing.Point(486, 4)
        Me.CmbDeptoGastoConsulta.Name = "CmbDeptoGastoConsulta"
        Me.CmbDeptoGastoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDeptoGastoConsulta.Size = New System.Drawing.Size(112, 21)
        Me.CmbDeptoGastoConsulta.TabIndex = 562
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(0, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 13)
        Me.Label27.TabIndex = 561
        Me.Label27.Text = "Filtrar por estatus"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(328, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Filtrar por puesto"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.Location = New System.Drawing.Point(602, 1)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(222, 69)
        Me.LstDeptos.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(9, 58)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(10, 13)
        Me.Label29.TabIndex = 73
        Me.Label29.Text = "."
        '
        'BtnReporteAsistencias
        '
        Me.BtnReporteAsistencias.BackColor = System.Drawing.Color.White
        Me.BtnReporteAsistencias.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteAsistencias.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteAsistencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteAsistencias.Image = CType(resources.GetObject("BtnReporteAsistencias.Image"), System.Drawing.Image)
        Me.BtnReporteAsistencias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteAsistencias.Location = New System.Drawing.Point(941, 35)
        Me.BtnReporteAsistencias.Name = "BtnReporteAsistencias"
        Me.BtnReporteAsistencias.Size = New System.Drawing.Size(110, 51)
        Me.BtnReporteAsistencias.TabIndex = 15
        Me.BtnReporteAsistencias.Text = "&Asistencias"
        Me.BtnReporteAsistencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteAsistencias.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(0, 35)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(92, 13)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "Tipo de empleado"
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(829, 35)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 51)
        Me.CmdRefrescar.TabIndex = 14
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'BtnReporte
        '
        Me.BtnReporte.BackColor = System.Drawing.Color.White
        Me.BtnReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporte.Image = CType(resources.GetObject("BtnReporte.Image"), System.Drawing.Image)
        Me.BtnReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporte.Location = New System.Drawing.Point(1053, 35)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(110, 51)
        Me.BtnReporte.TabIndex = 16
        Me.BtnReporte.Text = "&Rep General"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(328, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 13)
        Me.Label26.TabIndex = 560
        Me.Label26.Text = "Filtrar por sucursal "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(828, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Buscar empleado:"
        '
        'TxtNombreConsulta
        '
        Me.TxtNombreConsulta.AcceptsReturn = True
        Me.TxtNombreConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtNombreConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreConsulta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreConsulta.Location = New System.Drawing.Point(829, 14)
        Me.TxtNombreConsulta.MaxLength = 50
        Me.TxtNombreConsulta.Name = "TxtNombreConsulta"
        Me.TxtNombreConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreConsulta.Size = New System.Drawing.Size(334, 20)
        Me.TxtNombreConsulta.TabIndex = 13
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(125, 33)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(110, 21)
        Me.CboTipoConsulta.TabIndex = 3
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboEstatusConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(125, 62)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(110, 21)
        Me.CboEstatusConsulta.TabIndex = 4
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.FormattingEnabled = True
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(437, 31)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(161, 21)
        Me.CmbId_SucursalConsulta.TabIndex = 7
        '
        'CboPuestoConsulta
        '
        Me.CboPuestoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboPuestoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPuestoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPuestoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPuestoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPuestoConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboPuestoConsulta.Location = New System.Drawing.Point(437, 60)
        Me.CboPuestoConsulta.Name = "CboPuestoConsulta"
        Me.CboPuestoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPuestoConsulta.Size = New System.Drawing.Size(161, 21)
        Me.CboPuestoConsulta.TabIndex = 8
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAsignado, Me.ColAsistencia, Me.ColEmpleado, Me.ColSubDepartamento, Me.ColNombre, Me.ColId_Sucursal, Me.ColGlb_Nombre_Equipo_Pc, Me.totalConceptos, Me.Total_Sucursales, Me.ColDepartamento, Me.ColNombreDepartamento, Me.ColTipo, Me.ColPuesto, Me.ColFechaNacimiento, Me.ColNSS, Me.ColRfc, Me.ColCurp, Me.ColFechaIngreso, Me.ColSalarioDiario, Me.ColEstatus, Me.FumAdministrativo, Me.ColEstatusOp, Me.FumOperativo, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1170, 434)
        Me.Grid.TabIndex = 1
        '
        'ColAsignado
        '
        Me.ColAsignado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAsignado.HeaderText = "Asignado"
        Me.ColAsignado.MinimumWidth = 8
        Me.ColAsignado.Name = "ColAsignado"
        Me.ColAsignado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAsignado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAsignado.Width = 76
        '
        'ColAsistencia
        '
        Me.ColAsistencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColAsistencia.HeaderText = "Asistencia"
        Me.ColAsistencia.Name = "ColAsistencia"
        Me.ColAsistencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAsistencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAsistencia.Width = 80
        '
        'ColEmpleado
        '
        Me.ColEmpleado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ColEmpleado.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColEmpleado.HeaderText = "Id_Empleado"
        Me.ColEmpleado.MaxInputLength = 8
        Me.ColEmpleado.MinimumWidth = 8
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.Width = 94
        '
        'ColSubDepartamento
        '
        Me.ColSubDepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubDepartamento.HeaderText = "CtaCtb_Empleado"
        Me.ColSubDepartamento.MinimumWidth = 8
        Me.ColSubDepartamento.Name = "ColSubDepartamento"
        Me.ColSubDepartamento.Width = 117
        '
        'ColNombre
        '
        Me.ColNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombre.HeaderText = "Nombre "
        Me.ColNombre.MinimumWidth = 200
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 200
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.MinimumWidth = 8
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 88
        '
        'ColGlb_Nombre_Equipo_Pc
        '
        Me.ColGlb_Nombre_Equipo_Pc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColGlb_Nombre_Equipo_Pc.HeaderText = "CtaGastos"
        Me.ColGlb_Nombre_Equipo_Pc.MinimumWidth = 8
        Me.ColGlb_Nombre_Equipo_Pc.Name = "ColGlb_Nombre_Equipo_Pc"
        Me.ColGlb_Nombre_Equipo_Pc.Width = 81
        '
        'totalConceptos
        '
        Me.totalConceptos.HeaderText = "Total_Conceptos"
        Me.totalConceptos.MinimumWidth = 8
        Me.totalConceptos.Name = "totalConceptos"
        Me.totalConceptos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.totalConceptos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.totalConceptos.Width = 150
        '
        'Total_Sucursales
        '
        Me.Total_Sucursales.HeaderText = "Total_Sucursales"
        Me.Total_Sucursales.Name = "Total_Sucursales"
        '
        'ColDepartamento
        '
        Me.ColDepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDepartamento.HeaderText = "Depto Gasto"
        Me.ColDepartamento.MinimumWidth = 8
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 85
        '
        'ColNombreDepartamento
        '
        Me.ColNombreDepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreDepartamento.HeaderText = "Departamento"
        Me.ColNombreDepartamento.MinimumWidth = 8
        Me.ColNombreDepartamento.Name = "ColNombreDepartamento"
        Me.ColNombreDepartamento.Width = 99
        '
        'ColTipo
        '
        Me.ColTipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipo.HeaderText = "Tipo_empleado"
        Me.ColTipo.MinimumWidth = 8
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 105
        '
        'ColPuesto
        '
        Me.ColPuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPuesto.HeaderText = "Puesto"
        Me.ColPuesto.MinimumWidth = 8
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 65
        '
        'ColFechaNacimiento
        '
        Me.ColFechaNacimiento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaNacimiento.HeaderText = "Fecha_Nac"
        Me.ColFechaNacimiento.MinimumWidth = 8
        Me.ColFechaNacimiento.Name = "ColFechaNacimiento"
        Me.ColFechaNacimiento.Width = 88
        '
        'ColNSS
        '
        Me.ColNSS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNSS.HeaderText = "NSS"
        Me.ColNSS.MinimumWidth = 8
        Me.ColNSS.Name = "ColNSS"
        Me.ColNSS.Width = 54
        '
        'ColRfc
        '
        Me.ColRfc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColRfc.HeaderText = "RFC"
        Me.ColRfc.MinimumWidth = 8
        Me.ColRfc.Name = "ColRfc"
        Me.ColRfc.Width = 53
        '
        'ColCurp
        '
        Me.ColCurp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColCurp.HeaderText = "Curp"
        Me.ColCurp.MinimumWidth = 8
        Me.ColCurp.Name = "ColCurp"
        Me.ColCurp.Width = 54
        '
        'ColFechaIngreso
        '
        Me.ColFechaIngreso.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColFechaIngreso.HeaderText = "Fecha_Ingreso"
        Me.ColFechaIngreso.MinimumWidth = 8
        Me.ColFechaIngreso.Name = "ColFechaIngreso"
        Me.ColFechaIngreso.Width = 103
        '
        'ColSalarioDiario
        '
        Me.ColSalarioDiario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSalarioDiario.HeaderText = "Salario_D"
        Me.ColSalarioDiario.MinimumWidth = 8
        Me.ColSalarioDiario.Name = "ColSalarioDiario"
        Me.ColSalarioDiario.Width = 78
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus Administrativo"
        Me.ColEstatus.MinimumWidth = 8
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 124
        '
        'FumAdministrativo
        '
        Me.FumAdministrativo.HeaderText = "Fum Administrativo"
        Me.FumAdministrativo.Name = "FumAdministrativo"
        '
        'ColEstatusOp
        '
        Me.ColEstatusOp.HeaderText = "Estatus Operativo"
        Me.ColEstatusOp.Name = "ColEstatusOp"
        '
        'FumOperativo
        '
        Me.FumOperativo.HeaderText = "Fum Operativo"
        Me.FumOperativo.Name = "FumOperativo"
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.MinimumWidth = 8
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 110
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.HeaderText = "Id Usuario"
        Me.ColId_Usuario.MinimumWidth = 8
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 130
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.SubMenuExportarTablaAMicrosoftExcel, Me.ModoDeSeleccionDeRegistrosToolStripMenuItem})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(243, 82)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(242, 26)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        '
        'SubMenuExportarTablaAMicrosoftExcel
        '
        Me.SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), System.Drawing.Image)
        Me.SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        Me.SubMenuExportarTablaAMicrosoftExcel.Size = New System.Drawing.Size(242, 26)
        Me.SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        '
        'ModoDeSeleccionDeRegistrosToolStripMenuItem
        '
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuSeleccionPorCelda, Me.SubMenuSeleccionarPorFilaCompleta})
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New System.Drawing.Size(242, 26)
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
        'TabCaptura
        '
        Me.TabCaptura.BackColor = System.Drawing.Color.White
        Me.TabCaptura.Controls.Add(Me.btn_img)
        Me.TabCaptura.Controls.Add(Me.pic_Logo)
        Me.TabCaptura.Controls.Add(Me.dtp_Administrativo)
        Me.TabCaptura.Controls.Add(Me.Label37)
        Me.TabCaptura.Controls.Add(Me.dtp_Operativo)
        Me.TabCaptura.Controls.Add(Me.Label36)
        Me.TabCaptura.Controls.Add(Me.cmbColonia)
        Me.TabCaptura.Controls.Add(Me.cmbPais)
        Me.TabCaptura.Controls.Add(Me.Label23)
        Me.TabCaptura.Controls.Add(Me.Label35)
        Me.TabCaptura.Controls.Add(Me.cboTieneLicencia)
        Me.TabCaptura.Controls.Add(Me.cboTipoLicencia)
        Me.TabCaptura.Controls.Add(Me.Label34)
        Me.TabCaptura.Controls.Add(Me.txtLicencia)
        Me.TabCaptura.Controls.Add(Me.Label33)
        Me.TabCaptura.Controls.Add(Me.CboDepartamento)
        Me.TabCaptura.Controls.Add(Me.Label32)
        Me.TabCaptura.Controls.Add(Me.Label31)
        Me.TabCaptura.Controls.Add(Me.NumSalDiarioNom)
        Me.TabCaptura.Controls.Add(Me.Label4)
        Me.TabCaptura.Controls.Add(Me.dpFechaBaja)
        Me.TabCaptura.Controls.Add(Me.Label25)
        Me.TabCaptura.Controls.Add(Me.txtAPM)
        Me.TabCaptura.Controls.Add(Me.txtAPP)
        Me.TabCaptura.Controls.Add(Me.txtNombre)
        Me.TabCaptura.Controls.Add(Me.NumSalDiarioInt)
        Me.TabCaptura.Controls.Add(Me.Label16)
        Me.TabCaptura.Controls.Add(Me.Label22)
        Me.TabCaptura.Controls.Add(Me.Label7)
        Me.TabCaptura.Controls.Add(Me.ChkOtrosDocumentos)
        Me.TabCaptura.Controls.Add(Me.ChkComprobante)
        Me.TabCaptura.Controls.Add(Me.ChkIFE)
        Me.TabCaptura.Controls.Add(Me.ChkCURP)
        Me.TabCaptura.Controls.Add(Me.ChkACTA)
        Me.TabCaptura.Controls.Add(Me.NumSalDiarioReal)
        Me.TabCaptura.Controls.Add(Me.CmbSucursal)
        Me.TabCaptura.Controls.Add(Me.Label24)
        Me.TabCaptura.Controls.Add(Me.Label19)
        Me.TabCaptura.Controls.Add(Me.Label8)
        Me.TabCaptura.Controls.Add(Me.Label15)
        Me.TabCaptura.Controls.Add(Me.OptEfectivo)
        Me.TabCaptura.Controls.Add(Me.optClabe)
        Me.TabCaptura.Controls.Add(Me.optTarjeta)
        Me.TabCaptura.Controls.Add(Me.OptCuenta)
        Me.TabCaptura.Controls.Add(Me.TxtClabe)
        Me.TabCaptura.Controls.Add(Me.TxtTarjeta)
        Me.TabCaptura.Controls.Add(Me.CmbDeptoGasto)
        Me.TabCaptura.Controls.Add(Me.Label18)
        Me.TabCaptura.Controls.Add(Me.DpFechaNacimiento)
        Me.TabCaptura.Controls.Add(Me.Label12)
        Me.TabCaptura.Controls.Add(Me.Label6)
        Me.TabCaptura.Controls.Add(Me.TxtIMSS)
        Me.TabCaptura.Controls.Add(Me.Label5)
        Me.TabCaptura.Controls.Add(Me.TxtDireccion)
        Me.TabCaptura.Controls.Add(Me.Label57)
        Me.TabCaptura.Controls.Add(Me.TxtCorreoElectronico)
        Me.TabCaptura.Controls.Add(Me.Label62)
        Me.TabCaptura.Controls.Add(Me.CmbCiudad)
        Me.TabCaptura.Controls.Add(Me.TxtTelCelular)
        Me.TabCaptura.Controls.Add(Me.TxtTelOficina)
        Me.TabCaptura.Controls.Add(Me.TxtCodigoPostal)
        Me.TabCaptura.Controls.Add(Me.Label56)
        Me.TabCaptura.Controls.Add(Me.Label46)
        Me.TabCaptura.Controls.Add(Me.Label48)
        Me.TabCaptura.Controls.Add(Me.CmbEstado)
        Me.TabCaptura.Controls.Add(Me.Label50)
        Me.TabCaptura.Controls.Add(Me.Label51)
        Me.TabCaptura.Controls.Add(Me.Label54)
        Me.TabCaptura.Controls.Add(Me.TxtCurp)
        Me.TabCaptura.Controls.Add(Me.Label59)
        Me.TabCaptura.Controls.Add(Me.Label60)
        Me.TabCaptura.Controls.Add(Me.TxtRFC)
        Me.TabCaptura.Controls.Add(Me.CmbBanco)
        Me.TabCaptura.Controls.Add(Me.Label3)
        Me.TabCaptura.Controls.Add(Me.TxtFum)
        Me.TabCaptura.Controls.Add(Me.TxtId_Usuario)
        Me.TabCaptura.Controls.Add(Me.TxtCuentaBanco)
        Me.TabCaptura.Controls.Add(Me.DpFechaIngreso)
        Me.TabCaptura.Controls.Add(Me.Label17)
        Me.TabCaptura.Controls.Add(Me.CboPuesto)
        Me.TabCaptura.Controls.Add(Me.Label13)
        Me.TabCaptura.Controls.Add(Me.Label14)
        Me.TabCaptura.Controls.Add(Me.CboTipo)
        Me.TabCaptura.Controls.Add(Me.Label9)
        Me.TabCaptura.Controls.Add(Me.CmbEstatus)
        Me.TabCaptura.Controls.Add(Me.Label20)
        Me.TabCaptura.Controls.Add(Me.Label2)
        Me.TabCaptura.Controls.Add(Me.txtId_Empleado)
        Me.TabCaptura.Controls.Add(Me.Label1)
        Me.TabCaptura.Controls.Add(Me.CboSexo)
        Me.TabCaptura.Controls.Add(Me.Label30)
        Me.TabCaptura.Controls.Add(Me.Lbl_FechasEmpleado)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 22)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCaptura.Size = New System.Drawing.Size(1176, 536)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        '
        'btn_img
        '
        Me.btn_img.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_img.Location = New System.Drawing.Point(992, 227)
        Me.btn_img.Name = "btn_img"
        Me.btn_img.Size = New System.Drawing.Size(150, 36)
        Me.btn_img.TabIndex = 664
        Me.btn_img.Text = "Cargar"
        Me.btn_img.UseVisualStyleBackColor = True
        '
        'pic_Logo
        '
        Me.pic_Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_Logo.Location = New System.Drawing.Point(992, 70)
        Me.pic_Logo.Name = "pic_Logo"
        Me.pic_Logo.Size = New System.Drawing.Size(150, 150)
        Me.pic_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_Logo.TabIndex = 663
        Me.pic_Logo.TabStop = False
        '
        'dtp_Administrativo
        '
        Me.dtp_Administrativo.CalendarForeColor = System.Drawing.Color.Maroon
        Me.dtp_Administrativo.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtp_Administrativo.Enabled = False
        Me.dtp_Administrativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp_Administrativo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Administrativo.Location = New System.Drawing.Point(421, 465)
        Me.dtp_Administrativo.Name = "dtp_Administrativo"
        Me.dtp_Administrativo.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Administrativo.TabIndex = 662
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(271, 468)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(147, 13)
        Me.Label37.TabIndex = 661
        Me.Label37.Text = "Fecha de Baja Administrativa:"
        '
        'dtp_Operativo
        '
        Me.dtp_Operativo.CalendarForeColor = System.Drawing.Color.Maroon
        Me.dtp_Operativo.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtp_Operativo.Enabled = False
        Me.dtp_Operativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp_Operativo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Operativo.Location = New System.Drawing.Point(135, 465)
        Me.dtp_Operativo.Name = "dtp_Operativo"
        Me.dtp_Operativo.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Operativo.TabIndex = 660
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 468)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(128, 13)
        Me.Label36.TabIndex = 659
        Me.Label36.Text = "Fecha de Baja Operativa:"
        '
        'cmbColonia
        '
        Me.cmbColonia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbColonia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbColonia.BackColor = System.Drawing.Color.LightBlue
        Me.cmbColonia.Enabled = False
        Me.cmbColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColonia.FormattingEnabled = True
        Me.cmbColonia.Location = New System.Drawing.Point(134, 225)
        Me.cmbColonia.Name = "cmbColonia"
        Me.cmbColonia.Size = New System.Drawing.Size(222, 24)
        Me.cmbColonia.TabIndex = 640
        '
        'cmbPais
        '
        Me.cmbPais.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbPais.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPais.BackColor = System.Drawing.Color.LightBlue
        Me.cmbPais.Enabled = False
        Me.cmbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Location = New System.Drawing.Point(134, 140)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(222, 24)
        Me.cmbPais.TabIndex = 636
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(19, 144)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 13)
        Me.Label23.TabIndex = 649
        Me.Label23.Text = "Seleccionar pais   :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(817, 236)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 647
        Me.Label35.Text = "Tipo :"
        '
        'cboTieneLicencia
        '
        Me.cboTieneLicencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTieneLicencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTieneLicencia.BackColor = System.Drawing.Color.Azure
        Me.cboTieneLicencia.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTieneLicencia.Enabled = False
        Me.cboTieneLicencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTieneLicencia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTieneLicencia.Items.AddRange(New Object() {"SI", "NO"})
        Me.cboTieneLicencia.Location = New System.Drawing.Point(739, 232)
        Me.cboTieneLicencia.MaxLength = 15
        Me.cboTieneLicencia.Name = "cboTieneLicencia"
        Me.cboTieneLicencia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTieneLicencia.Size = New System.Drawing.Size(73, 24)
        Me.cboTieneLicencia.TabIndex = 656
        '
        'cboTipoLicencia
        '
        Me.cboTipoLicencia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipoLicencia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoLicencia.BackColor = System.Drawing.Color.Azure
        Me.cboTipoLicencia.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTipoLicencia.Enabled = False
        Me.cboTipoLicencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoLicencia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTipoLicencia.Items.AddRange(New Object() {"A", "B", "C", "D", "F"})
        Me.cboTipoLicencia.Location = New System.Drawing.Point(867, 232)
        Me.cboTipoLicencia.MaxLength = 15
        Me.cboTipoLicencia.Name = "cboTipoLicencia"
        Me.cboTipoLicencia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTipoLicencia.Size = New System.Drawing.Size(94, 24)
        Me.cboTipoLicencia.TabIndex = 657
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(612, 239)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 13)
        Me.Label34.TabIndex = 644
        Me.Label34.Text = "Tiene Licencia :"
        '
        'txtLicencia
        '
        Me.txtLicencia.BackColor = System.Drawing.Color.Azure
        Me.txtLicencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicencia.Enabled = False
        Me.txtLicencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicencia.Location = New System.Drawing.Point(739, 259)
        Me.txtLicencia.MaxLength = 20
        Me.txtLicencia.Name = "txtLicencia"
        Me.txtLicencia.Size = New System.Drawing.Size(222, 22)
        Me.txtLicencia.TabIndex = 658
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(612, 266)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 13)
        Me.Label33.TabIndex = 642
        Me.Label33.Text = "Licencia :"
        '
        'CboDepartamento
        '
        Me.CboDepartamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboDepartamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboDepartamento.BackColor = System.Drawing.Color.LightBlue
        Me.CboDepartamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDepartamento.Enabled = False
        Me.CboDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboDepartamento.Location = New System.Drawing.Point(739, 85)
        Me.CboDepartamento.MaxLength = 15
        Me.CboDepartamento.Name = "CboDepartamento"
        Me.CboDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboDepartamento.Size = New System.Drawing.Size(222, 24)
        Me.CboDepartamento.TabIndex = 651
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(611, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(80, 13)
        Me.Label32.TabIndex = 639
        Me.Label32.Text = "Departamento :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(611, 411)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(51, 13)
        Me.Label31.TabIndex = 637
        Me.Label31.Text = "Nominal :"
        '
        'NumSalDiarioNom
        '
        Me.NumSalDiarioNom.DecimalPlaces = 2
        Me.NumSalDiarioNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumSalDiarioNom.Location = New System.Drawing.Point(665, 407)
        Me.NumSalDiarioNom.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumSalDiarioNom.Name = "NumSalDiarioNom"
        Me.NumSalDiarioNom.Size = New System.Drawing.Size(110, 26)
        Me.NumSalDiarioNom.TabIndex = 636
        Me.NumSalDiarioNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(612, 385)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 635
        Me.Label4.Text = "Integral :"
        '
        'dpFechaBaja
        '
        Me.dpFechaBaja.CalendarForeColor = System.Drawing.Color.Maroon
        Me.dpFechaBaja.CalendarMonthBackground = System.Drawing.Color.White
        Me.dpFechaBaja.Enabled = False
        Me.dpFechaBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaBaja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaBaja.Location = New System.Drawing.Point(473, 281)
        Me.dpFechaBaja.Name = "dpFechaBaja"
        Me.dpFechaBaja.Size = New System.Drawing.Size(110, 20)
        Me.dpFechaBaja.TabIndex = 646
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(366, 286)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 634
        Me.Label25.Text = "Fecha de Baja    :"
        '
        'txtAPM
        '
        Me.txtAPM.AcceptsReturn = True
        Me.txtAPM.BackColor = System.Drawing.Color.LightBlue
        Me.txtAPM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAPM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPM.Enabled = False
        Me.txtAPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAPM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPM.Location = New System.Drawing.Point(297, 27)
        Me.txtAPM.MaxLength = 0
        Me.txtAPM.Name = "txtAPM"
        Me.txtAPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPM.Size = New System.Drawing.Size(110, 22)
        Me.txtAPM.TabIndex = 632
        '
        'txtAPP
        '
        Me.txtAPP.AcceptsReturn = True
        Me.txtAPP.BackColor = System.Drawing.Color.LightBlue
        Me.txtAPP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPP.Enabled = False
        Me.txtAPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtAPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPP.Location = New System.Drawing.Point(193, 27)
        Me.txtAPP.MaxLength = 0
        Me.txtAPP.Name = "txtAPP"
        Me.txtAPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPP.Size = New System.Drawing.Size(98, 22)
        Me.txtAPP.TabIndex = 631
        '
        'txtNombre
        '
        Me.txtNombre.AcceptsReturn = True
        Me.txtNombre.BackColor = System.Drawing.Color.LightBlue
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombre.Enabled = False
        Me.txtNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombre.Location = New System.Drawing.Point(413, 27)
        Me.txtNombre.MaxLength = 0
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombre.Size = New System.Drawing.Size(170, 22)
        Me.txtNombre.TabIndex = 633
        '
        'NumSalDiarioInt
        '
        Me.NumSalDiarioInt.DecimalPlaces = 2
        Me.NumSalDiarioInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumSalDiarioInt.Location = New System.Drawing.Point(665, 378)
        Me.NumSalDiarioInt.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumSalDiarioInt.Name = "NumSalDiarioInt"
        Me.NumSalDiarioInt.Size = New System.Drawing.Size(110, 26)
        Me.NumSalDiarioInt.TabIndex = 629
        Me.NumSalDiarioInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(612, 357)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 628
        Me.Label16.Text = "Real :"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(930, 308)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(195, 142)
        Me.Label22.TabIndex = 627
        Me.Label22.Text = "Marca las opciones de los" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "documentos entregados" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "por el trabajador para la " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "elaboracion fisica del " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "expediente laboral. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Documentos necesarios" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para el seguro social" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(832, 293)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(294, 13)
        Me.Label7.TabIndex = 626
        Me.Label7.Text = "Papeleria entregada por el trabajador para expediente laboral"
        '
        'ChkOtrosDocumentos
        '
        Me.ChkOtrosDocumentos.AutoSize = True
        Me.ChkOtrosDocumentos.Location = New System.Drawing.Point(802, 429)
        Me.ChkOtrosDocumentos.Name = "ChkOtrosDocumentos"
        Me.ChkOtrosDocumentos.Size = New System.Drawing.Size(112, 17)
        Me.ChkOtrosDocumentos.TabIndex = 94
        Me.ChkOtrosDocumentos.Text = "Otros documentos"
        Me.ChkOtrosDocumentos.UseVisualStyleBackColor = True
        '
        'ChkComprobante
        '
        Me.ChkComprobante.AutoSize = True
        Me.ChkComprobante.Location = New System.Drawing.Point(802, 403)
        Me.ChkComprobante.Name = "ChkComprobante"
        Me.ChkComprobante.Size = New System.Drawing.Size(135, 17)
        Me.ChkComprobante.TabIndex = 93
        Me.ChkComprobante.Text = "Comprobante domicilio."
        Me.ChkComprobante.UseVisualStyleBackColor = True
        '
        'ChkIFE
        '
        Me.ChkIFE.AutoSize = True
        Me.ChkIFE.Location = New System.Drawing.Point(802, 374)
        Me.ChkIFE.Name = "ChkIFE"
        Me.ChkIFE.Size = New System.Drawing.Size(119, 17)
        Me.ChkIFE.TabIndex = 92
        Me.ChkIFE.Text = "Identificacion oficial"
        Me.ChkIFE.UseVisualStyleBackColor = True
        '
        'ChkCURP
        '
        Me.ChkCURP.AutoSize = True
        Me.ChkCURP.Location = New System.Drawing.Point(802, 347)
        Me.ChkCURP.Name = "ChkCURP"
        Me.ChkCURP.Size = New System.Drawing.Size(126, 17)
        Me.ChkCURP.TabIndex = 91
        Me.ChkCURP.Text = "Formato de la CURP "
        Me.ChkCURP.UseVisualStyleBackColor = True
        '
        'ChkACTA
        '
        Me.ChkACTA.AutoSize = True
        Me.ChkACTA.Location = New System.Drawing.Point(802, 318)
        Me.ChkACTA.Name = "ChkACTA"
        Me.ChkACTA.Size = New System.Drawing.Size(117, 17)
        Me.ChkACTA.TabIndex = 90
        Me.ChkACTA.Text = "Acta de nacimiento"
        Me.ChkACTA.UseVisualStyleBackColor = True
        '
        'NumSalDiarioReal
        '
        Me.NumSalDiarioReal.DecimalPlaces = 2
        Me.NumSalDiarioReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumSalDiarioReal.Location = New System.Drawing.Point(665, 351)
        Me.NumSalDiarioReal.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumSalDiarioReal.Name = "NumSalDiarioReal"
        Me.NumSalDiarioReal.Size = New System.Drawing.Size(110, 26)
        Me.NumSalDiarioReal.TabIndex = 84
        Me.NumSalDiarioReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbSucursal
        '
        Me.CmbSucursal.BackColor = System.Drawing.Color.LightBlue
        Me.CmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSucursal.Enabled = False
        Me.CmbSucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSucursal.FormattingEnabled = True
        Me.CmbSucursal.Location = New System.Drawing.Point(135, 81)
        Me.CmbSucursal.Name = "CmbSucursal"
        Me.CmbSucursal.Size = New System.Drawing.Size(181, 21)
        Me.CmbSucursal.TabIndex = 634
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(21, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(87, 13)
        Me.Label24.TabIndex = 619
        Me.Label24.Text = "Sucursal Base   :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(799, 491)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 609
        Me.Label19.Text = "User ultimo movto"
        Me.Label19.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(371, 309)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(216, 13)
        Me.Label8.TabIndex = 608
        Me.Label8.Text = "Ultimos movimientos registrados                   :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(799, 463)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(93, 13)
        Me.Label15.TabIndex = 607
        Me.Label15.Text = "Fecha ultimo mov:"
        Me.Label15.Visible = False
        '
        'OptEfectivo
        '
        Me.OptEfectivo.AutoSize = True
        Me.OptEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEfectivo.Location = New System.Drawing.Point(22, 344)
        Me.OptEfectivo.Name = "OptEfectivo"
        Me.OptEfectivo.Size = New System.Drawing.Size(102, 17)
        Me.OptEfectivo.TabIndex = 80
        Me.OptEfectivo.TabStop = True
        Me.OptEfectivo.Text = "Nomina efectivo"
        Me.OptEfectivo.UseVisualStyleBackColor = True
        '
        'optClabe
        '
        Me.optClabe.AutoSize = True
        Me.optClabe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optClabe.Location = New System.Drawing.Point(22, 430)
        Me.optClabe.Name = "optClabe"
        Me.optClabe.Size = New System.Drawing.Size(109, 17)
        Me.optClabe.TabIndex = 83
        Me.optClabe.TabStop = True
        Me.optClabe.Text = "Num Cta CLABE :"
        Me.optClabe.UseVisualStyleBackColor = True
        '
        'optTarjeta
        '
        Me.optTarjeta.AutoSize = True
        Me.optTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTarjeta.Location = New System.Drawing.Point(22, 402)
        Me.optTarjeta.Name = "optTarjeta"
        Me.optTarjeta.Size = New System.Drawing.Size(109, 17)
        Me.optTarjeta.TabIndex = 82
        Me.optTarjeta.TabStop = True
        Me.optTarjeta.Text = "Numero de tarjeta"
        Me.optTarjeta.UseVisualStyleBackColor = True
        '
        'OptCuenta
        '
        Me.OptCuenta.AutoSize = True
        Me.OptCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCuenta.Location = New System.Drawing.Point(22, 373)
        Me.OptCuenta.Name = "OptCuenta"
        Me.OptCuenta.Size = New System.Drawing.Size(110, 17)
        Me.OptCuenta.TabIndex = 81
        Me.OptCuenta.TabStop = True
        Me.OptCuenta.Text = "Numero cuenta   :"
        Me.OptCuenta.UseVisualStyleBackColor = True
        '
        'TxtClabe
        '
        Me.TxtClabe.AcceptsReturn = True
        Me.TxtClabe.BackColor = System.Drawing.Color.LightBlue
        Me.TxtClabe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClabe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtClabe.Enabled = False
        Me.TxtClabe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClabe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtClabe.Location = New System.Drawing.Point(134, 426)
        Me.TxtClabe.MaxLength = 18
        Me.TxtClabe.Name = "TxtClabe"
        Me.TxtClabe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtClabe.Size = New System.Drawing.Size(222, 22)
        Me.TxtClabe.TabIndex = 87
        '
        'TxtTarjeta
        '
        Me.TxtTarjeta.AcceptsReturn = True
        Me.TxtTarjeta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtTarjeta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTarjeta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTarjeta.Enabled = False
        Me.TxtTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTarjeta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTarjeta.Location = New System.Drawing.Point(134, 399)
        Me.TxtTarjeta.MaxLength = 16
        Me.TxtTarjeta.Name = "TxtTarjeta"
        Me.TxtTarjeta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTarjeta.Size = New System.Drawing.Size(222, 22)
        Me.TxtTarjeta.TabIndex = 86
        '
        'CmbDeptoGasto
        '
        Me.CmbDeptoGasto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbDeptoGasto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDeptoGasto.BackColor = System.Drawing.Color.LightBlue
        Me.CmbDeptoGasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDeptoGasto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDeptoGasto.Enabled = False
        Me.CmbDeptoGasto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDeptoGasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDeptoGasto.Location = New System.Drawing.Point(739, 55)
        Me.CmbDeptoGasto.MaxLength = 15
        Me.CmbDeptoGasto.Name = "CmbDeptoGasto"
        Me.CmbDeptoGasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDeptoGasto.Size = New System.Drawing.Size(222, 24)
        Me.CmbDeptoGasto.TabIndex = 650
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(611, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 589
        Me.Label18.Text = "Depto Gasto :"
        '
        'DpFechaNacimiento
        '
        Me.DpFechaNacimiento.Enabled = False
        Me.DpFechaNacimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaNacimiento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaNacimiento.Location = New System.Drawing.Point(473, 228)
        Me.DpFechaNacimiento.Name = "DpFechaNacimiento"
        Me.DpFechaNacimiento.ShowCheckBox = True
        Me.DpFechaNacimiento.Size = New System.Drawing.Size(110, 20)
        Me.DpFechaNacimiento.TabIndex = 644
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(365, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(106, 13)
        Me.Label12.TabIndex = 586
        Me.Label12.Text = "Fecha de nacimiento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(792, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 583
        Me.Label6.Text = "Sexo del empleado :"
        '
        'TxtIMSS
        '
        Me.TxtIMSS.BackColor = System.Drawing.Color.LightBlue
        Me.TxtIMSS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIMSS.Enabled = False
        Me.TxtIMSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIMSS.Location = New System.Drawing.Point(739, 203)
        Me.TxtIMSS.MaxLength = 20
        Me.TxtIMSS.Name = "TxtIMSS"
        Me.TxtIMSS.Size = New System.Drawing.Size(222, 22)
        Me.TxtIMSS.TabIndex = 655
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(612, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 582
        Me.Label5.Text = "NSS :"
        '
        'TxtDireccion
        '
        Me.TxtDireccion.BackColor = System.Drawing.Color.LightBlue
        Me.TxtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDireccion.Enabled = False
        Me.TxtDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDireccion.Location = New System.Drawing.Point(134, 112)
        Me.TxtDireccion.MaxLength = 100
        Me.TxtDireccion.Name = "TxtDireccion"
        Me.TxtDireccion.Size = New System.Drawing.Size(449, 22)
        Me.TxtDireccion.TabIndex = 635
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(19, 116)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(110, 13)
        Me.Label57.TabIndex = 574
        Me.Label57.Text = "Direccion empleado  :"
        '
        'TxtCorreoElectronico
        '
        Me.TxtCorreoElectronico.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCorreoElectronico.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtCorreoElectronico.Enabled = False
        Me.TxtCorreoElectronico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCorreoElectronico.Location = New System.Drawing.Point(134, 253)
        Me.TxtCorreoElectronico.MaxLength = 75
        Me.TxtCorreoElectronico.Name = "TxtCorreoElectronico"
        Me.TxtCorreoElectronico.Size = New System.Drawing.Size(222, 22)
        Me.TxtCorreoElectronico.TabIndex = 641
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(23, 257)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(111, 13)
        Me.Label62.TabIndex = 572
        Me.Label62.Text = "Correo electronico     :"
        '
        'CmbCiudad
        '
        Me.CmbCiudad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCiudad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbCiudad.BackColor = System.Drawing.Color.LightBlue
        Me.CmbCiudad.Enabled = False
        Me.CmbCiudad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCiudad.FormattingEnabled = True
        Me.CmbCiudad.Location = New System.Drawing.Point(134, 196)
        Me.CmbCiudad.Name = "CmbCiudad"
        Me.CmbCiudad.Size = New System.Drawing.Size(222, 24)
        Me.CmbCiudad.TabIndex = 639
        '
        'TxtTelCelular
        '
        Me.TxtTelCelular.BackColor = System.Drawing.Color.LightBlue
        Me.TxtTelCelular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTelCelular.Enabled = False
        Me.TxtTelCelular.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTelCelular.Location = New System.Drawing.Point(473, 199)
        Me.TxtTelCelular.MaxLength = 20
        Me.TxtTelCelular.Name = "TxtTelCelular"
        Me.TxtTelCelular.Size = New System.Drawing.Size(110, 22)
        Me.TxtTelCelular.TabIndex = 643
        Me.TxtTelCelular.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTelOficina
        '
        Me.TxtTelOficina.BackColor = System.Drawing.Color.LightBlue
        Me.TxtTelOficina.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTelOficina.Enabled = False
        Me.TxtTelOficina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTelOficina.Location = New System.Drawing.Point(473, 172)
        Me.TxtTelOficina.MaxLength = 20
        Me.TxtTelOficina.Name = "TxtTelOficina"
        Me.TxtTelOficina.Size = New System.Drawing.Size(110, 22)
        Me.TxtTelOficina.TabIndex = 642
        Me.TxtTelOficina.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCodigoPostal
        '
        Me.TxtCodigoPostal.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodigoPostal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodigoPostal.Enabled = False
        Me.TxtCodigoPostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodigoPostal.Location = New System.Drawing.Point(473, 142)
        Me.TxtCodigoPostal.MaxLength = 6
        Me.TxtCodigoPostal.Name = "TxtCodigoPostal"
        Me.TxtCodigoPostal.Size = New System.Drawing.Size(110, 22)
        Me.TxtCodigoPostal.TabIndex = 637
        Me.TxtCodigoPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(365, 204)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(107, 13)
        Me.Label56.TabIndex = 570
        Me.Label56.Text = "Telefono celular       :"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(365, 176)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(107, 13)
        Me.Label46.TabIndex = 569
        Me.Label46.Text = "Telefono de oficina  :"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(365, 146)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(107, 13)
        Me.Label48.TabIndex = 568
        Me.Label48.Text = "Codigo postal           :"
        '
        'CmbEstado
        '
        Me.CmbEstado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbEstado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbEstado.BackColor = System.Drawing.Color.LightBlue
        Me.CmbEstado.Enabled = False
        Me.CmbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstado.FormattingEnabled = True
        Me.CmbEstado.Location = New System.Drawing.Point(134, 170)
        Me.CmbEstado.Name = "CmbEstado"
        Me.CmbEstado.Size = New System.Drawing.Size(222, 24)
        Me.CmbEstado.TabIndex = 638
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(19, 175)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(110, 13)
        Me.Label50.TabIndex = 567
        Me.Label50.Text = "Seleccionar estado   :"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(19, 203)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(111, 13)
        Me.Label51.TabIndex = 566
        Me.Label51.Text = "Ciudad o municipio    :"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(19, 233)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(110, 13)
        Me.Label54.TabIndex = 565
        Me.Label54.Text = "Nombre de la colonia:"
        '
        'TxtCurp
        '
        Me.TxtCurp.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCurp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCurp.Enabled = False
        Me.TxtCurp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCurp.Location = New System.Drawing.Point(739, 175)
        Me.TxtCurp.MaxLength = 20
        Me.TxtCurp.Name = "TxtCurp"
        Me.TxtCurp.Size = New System.Drawing.Size(222, 22)
        Me.TxtCurp.TabIndex = 654
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(612, 180)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(105, 13)
        Me.Label59.TabIndex = 558
        Me.Label59.Text = "Curp                 :"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(612, 151)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(31, 13)
        Me.Label60.TabIndex = 557
        Me.Label60.Text = "RFC"
        '
        'TxtRFC
        '
        Me.TxtRFC.BackColor = System.Drawing.Color.LightBlue
        Me.TxtRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRFC.Enabled = False
        Me.TxtRFC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRFC.Location = New System.Drawing.Point(739, 146)
        Me.TxtRFC.MaxLength = 14
        Me.TxtRFC.Name = "TxtRFC"
        Me.TxtRFC.Size = New System.Drawing.Size(222, 22)
        Me.TxtRFC.TabIndex = 653
        '
        'CmbBanco
        '
        Me.CmbBanco.BackColor = System.Drawing.Color.LightBlue
        Me.CmbBanco.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBanco.Enabled = False
        Me.CmbBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBanco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbBanco.Items.AddRange(New Object() {"BANAMEX", "BANCOMER", "BANORTE", "HSBC", "SCOTIABANK"})
        Me.CmbBanco.Location = New System.Drawing.Point(134, 286)
        Me.CmbBanco.Name = "CmbBanco"
        Me.CmbBanco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbBanco.Size = New System.Drawing.Size(222, 21)
        Me.CmbBanco.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 290)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Banco de NOMINA   :"
        '
        'TxtFum
        '
        Me.TxtFum.BackColor = System.Drawing.Color.White
        Me.TxtFum.Enabled = False
        Me.TxtFum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFum.Location = New System.Drawing.Point(895, 459)
        Me.TxtFum.Name = "TxtFum"
        Me.TxtFum.Size = New System.Drawing.Size(222, 22)
        Me.TxtFum.TabIndex = 101
        Me.TxtFum.Visible = False
        '
        'TxtId_Usuario
        '
        Me.TxtId_Usuario.BackColor = System.Drawing.Color.White
        Me.TxtId_Usuario.Enabled = False
        Me.TxtId_Usuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_Usuario.Location = New System.Drawing.Point(895, 487)
        Me.TxtId_Usuario.Name = "TxtId_Usuario"
        Me.TxtId_Usuario.Size = New System.Drawing.Size(222, 22)
        Me.TxtId_Usuario.TabIndex = 102
        Me.TxtId_Usuario.Visible = False
        '
        'TxtCuentaBanco
        '
        Me.TxtCuentaBanco.AcceptsReturn = True
        Me.TxtCuentaBanco.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCuentaBanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCuentaBanco.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCuentaBanco.Enabled = False
        Me.TxtCuentaBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCuentaBanco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCuentaBanco.Location = New System.Drawing.Point(134, 370)
        Me.TxtCuentaBanco.MaxLength = 13
        Me.TxtCuentaBanco.Name = "TxtCuentaBanco"
        Me.TxtCuentaBanco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCuentaBanco.Size = New System.Drawing.Size(222, 22)
        Me.TxtCuentaBanco.TabIndex = 85
        '
        'DpFechaIngreso
        '
        Me.DpFechaIngreso.Enabled = False
        Me.DpFechaIngreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIngreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIngreso.Location = New System.Drawing.Point(473, 257)
        Me.DpFechaIngreso.Name = "DpFechaIngreso"
        Me.DpFechaIngreso.Size = New System.Drawing.Size(110, 20)
        Me.DpFechaIngreso.TabIndex = 645
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(365, 261)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(105, 13)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Fecha de Ingreso    :"
        '
        'CboPuesto
        '
        Me.CboPuesto.BackColor = System.Drawing.Color.LightBlue
        Me.CboPuesto.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPuesto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPuesto.Enabled = False
        Me.CboPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPuesto.Location = New System.Drawing.Point(739, 118)
        Me.CboPuesto.MaxLength = 9
        Me.CboPuesto.Name = "CboPuesto"
        Me.CboPuesto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPuesto.Size = New System.Drawing.Size(222, 21)
        Me.CboPuesto.TabIndex = 652
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(612, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(91, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Puesto Interno    :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(683, 329)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 68
        Me.Label14.Text = "Salario Diario"
        '
        'CboTipo
        '
        Me.CboTipo.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipo.Enabled = False
        Me.CboTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipo.Items.AddRange(New Object() {"EVENTUAL", "FIJO"})
        Me.CboTipo.Location = New System.Drawing.Point(677, 28)
        Me.CboTipo.Name = "CboTipo"
        Me.CboTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipo.Size = New System.Drawing.Size(110, 21)
        Me.CboTipo.TabIndex = 647
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(680, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Tag = " "
        Me.Label9.Text = "Tipo de empleado   :"
        '
        'CmbEstatus
        '
        Me.CmbEstatus.BackColor = System.Drawing.Color.LightBlue
        Me.CmbEstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstatus.Enabled = False
        Me.CmbEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEstatus.Items.AddRange(New Object() {"ACTIVO", "INACTIVO", "LIQUIDADO"})
        Me.CmbEstatus.Location = New System.Drawing.Point(901, 28)
        Me.CmbEstatus.Name = "CmbEstatus"
        Me.CmbEstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEstatus.Size = New System.Drawing.Size(110, 21)
        Me.CmbEstatus.TabIndex = 649
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(903, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(106, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "Estatus de empleado"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(198, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(308, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Apellido Paterno           Apellido Materno                         Nombre"
        '
        'txtId_Empleado
        '
        Me.txtId_Empleado.AcceptsReturn = True
        Me.txtId_Empleado.BackColor = System.Drawing.Color.LightBlue
        Me.txtId_Empleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Empleado.Enabled = False
        Me.txtId_Empleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Empleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Empleado.Location = New System.Drawing.Point(134, 27)
        Me.txtId_Empleado.MaxLength = 0
        Me.txtId_Empleado.Name = "txtId_Empleado"
        Me.txtId_Empleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Empleado.Size = New System.Drawing.Size(55, 22)
        Me.txtId_Empleado.TabIndex = 30
        Me.txtId_Empleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(21, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Id del empleado  :"
        '
        'CboSexo
        '
        Me.CboSexo.BackColor = System.Drawing.Color.LightBlue
        Me.CboSexo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSexo.Enabled = False
        Me.CboSexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboSexo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboSexo.Items.AddRange(New Object() {"M", "F"})
        Me.CboSexo.Location = New System.Drawing.Point(789, 28)
        Me.CboSexo.MaxLength = 9
        Me.CboSexo.Name = "CboSexo"
        Me.CboSexo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboSexo.Size = New System.Drawing.Size(110, 21)
        Me.CboSexo.TabIndex = 648
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(5, 315)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(334, 13)
        Me.Label30.TabIndex = 605
        Me.Label30.Text = "Debes seleccionar la forma en que se realizara el pago al empleado  :"
        '
        'Lbl_FechasEmpleado
        '
        Me.Lbl_FechasEmpleado.BackColor = System.Drawing.Color.White
        Me.Lbl_FechasEmpleado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_FechasEmpleado.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_FechasEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_FechasEmpleado.ForeColor = System.Drawing.Color.Black
        Me.Lbl_FechasEmpleado.Location = New System.Drawing.Point(368, 329)
        Me.Lbl_FechasEmpleado.Name = "Lbl_FechasEmpleado"
        Me.Lbl_FechasEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_FechasEmpleado.Size = New System.Drawing.Size(222, 126)
        Me.Lbl_FechasEmpleado.TabIndex = 77
        Me.Lbl_FechasEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RepNuevoEmpleado
        '
        Me.RepNuevoEmpleado.BackColor = System.Drawing.Color.White
        Me.RepNuevoEmpleado.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.RepNuevoEmpleado.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RepNuevoEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RepNuevoEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepNuevoEmpleado.Image = CType(resources.GetObject("RepNuevoEmpleado.Image"), System.Drawing.Image)
        Me.RepNuevoEmpleado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.RepNuevoEmpleado.Location = New System.Drawing.Point(694, 5)
        Me.RepNuevoEmpleado.Name = "RepNuevoEmpleado"
        Me.RepNuevoEmpleado.Size = New System.Drawing.Size(110, 51)
        Me.RepNuevoEmpleado.TabIndex = 26
        Me.RepNuevoEmpleado.Text = "Rep Ingresos"
        Me.RepNuevoEmpleado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RepNuevoEmpleado.UseVisualStyleBackColor = False
        Me.RepNuevoEmpleado.Visible = False
        '
        'BtnReporteAguinaldos
        '
        Me.BtnReporteAguinaldos.BackColor = System.Drawing.Color.White
        Me.BtnReporteAguinaldos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteAguinaldos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteAguinaldos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteAguinaldos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteAguinaldos.Image = CType(resources.GetObject("BtnReporteAguinaldos.Image"), System.Drawing.Image)
        Me.BtnReporteAguinaldos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteAguinaldos.Location = New System.Drawing.Point(582, 5)
        Me.BtnReporteAguinaldos.Name = "BtnReporteAguinaldos"
        Me.BtnReporteAguinaldos.Size = New System.Drawing.Size(110, 51)
        Me.BtnReporteAguinaldos.TabIndex = 25
        Me.BtnReporteAguinaldos.Text = "Aguinaldos"
        Me.BtnReporteAguinaldos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteAguinaldos.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.ForeColor = System.Drawing.Color.LightBlue
        Me.Barra.Location = New System.Drawing.Point(0, 58)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1182, 20)
        Me.Barra.TabIndex = 15
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BackColor = System.Drawing.Color.White
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.Button1)
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.RepNuevoEmpleado)
        Me.FrameAcciones.Controls.Add(Me.CmdAgregar)
        Me.FrameAcciones.Controls.Add(Me.CmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.CmdModificar)
        Me.FrameAcciones.Controls.Add(Me.CmdConsultar)
        Me.FrameAcciones.Controls.Add(Me.BtnReporteAguinaldos)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 562)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1184, 80)
        Me.FrameAcciones.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(355, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 24)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = " ↓    Operativa    ↓"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ErpNominas_Abc_Empleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 642)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ErpNominas_Abc_Empleados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LISTA DE EMPLEADOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.TabCaptura.ResumeLayout(False)
        Me.TabCaptura.PerformLayout()
        CType(Me.pic_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSalDiarioNom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSalDiarioInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSalDiarioReal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class ErpNominas_Abc_Pagos_Vacaciones
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Abc_Pagos_Vacaciones))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtPuestoInterno = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtGlb_Nombre_Equipo_Pc = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DpFechaPrestamo = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbEstatus = New System.Windows.Forms.ComboBox()
        Me.TxtAñosLaborales = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtMovto = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtNombreDepartamento = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtDepartamento = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtEstatus = New System.Windows.Forms.TextBox()
        Me.TxtTipoEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtFum = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtId_Usuario = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbDias = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbAños = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DpFechaIngreso = New System.Windows.Forms.DateTimePicker()
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.BtnBuscaEmpleado = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCodEmpleado = New System.Windows.Forms.TextBox()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.Panel()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.CboEstatusConsultaPeriodo = New System.Windows.Forms.ComboBox()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.ChkDias = New System.Windows.Forms.CheckBox()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColMovto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaIng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha_Base = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaIni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaFin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAños = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasTom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasPag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDIneroPagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasRest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGlb_Nombre_Equipo_Pc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.CmdAgregar = New System.Windows.Forms.Button()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        Me.TabCaptura.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.SSTab.SuspendLayout()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabCaptura
        '
        Me.TabCaptura.BackColor = System.Drawing.Color.White
        Me.TabCaptura.Controls.Add(Me.Label16)
        Me.TabCaptura.Controls.Add(Me.TxtPuestoInterno)
        Me.TabCaptura.Controls.Add(Me.Label28)
        Me.TabCaptura.Controls.Add(Me.TxtGlb_Nombre_Equipo_Pc)
        Me.TabCaptura.Controls.Add(Me.Label25)
        Me.TabCaptura.Controls.Add(Me.Label27)
        Me.TabCaptura.Controls.Add(Me.Label26)
        Me.TabCaptura.Controls.Add(Me.DpFechaPrestamo)
        Me.TabCaptura.Controls.Add(Me.Label24)
        Me.TabCaptura.Controls.Add(Me.Label4)
        Me.TabCaptura.Controls.Add(Me.Label15)
        Me.TabCaptura.Controls.Add(Me.CmbEstatus)
        Me.TabCaptura.Controls.Add(Me.TxtAñosLaborales)
        Me.TabCaptura.Controls.Add(Me.Label13)
        Me.TabCaptura.Controls.Add(Me.TxtMovto)
        Me.TabCaptura.Controls.Add(Me.Label12)
        Me.TabCaptura.Controls.Add(Me.TxtNombreDepartamento)
        Me.TabCaptura.Controls.Add(Me.Label10)
        Me.TabCaptura.Controls.Add(Me.TxtDepartamento)
        Me.TabCaptura.Controls.Add(Me.Label11)
        Me.TabCaptura.Controls.Add(Me.TxtEstatus)
        Me.TabCaptura.Controls.Add(Me.TxtTipoEmpleado)
        Me.TabCaptura.Controls.Add(Me.TxtFum)
        Me.TabCaptura.Controls.Add(Me.Label23)
        Me.TabCaptura.Controls.Add(Me.Label22)
        Me.TabCaptura.Controls.Add(Me.TxtId_Usuario)
        Me.TabCaptura.Controls.Add(Me.Label9)
        Me.TabCaptura.Controls.Add(Me.TxtObservaciones)
        Me.TabCaptura.Controls.Add(Me.Label8)
        Me.TabCaptura.Controls.Add(Me.DpFechaFin)
        Me.TabCaptura.Controls.Add(Me.Label7)
        Me.TabCaptura.Controls.Add(Me.CmbDias)
        Me.TabCaptura.Controls.Add(Me.Label6)
        Me.TabCaptura.Controls.Add(Me.CmbAños)
        Me.TabCaptura.Controls.Add(Me.Label3)
        Me.TabCaptura.Controls.Add(Me.DpFechaIni)
        Me.TabCaptura.Controls.Add(Me.Label2)
        Me.TabCaptura.Controls.Add(Me.DpFechaIngreso)
        Me.TabCaptura.Controls.Add(Me.TxtNombreEmpleado)
        Me.TabCaptura.Controls.Add(Me.BtnBuscaEmpleado)
        Me.TabCaptura.Controls.Add(Me.Label1)
        Me.TabCaptura.Controls.Add(Me.TxtCodEmpleado)
        Me.TabCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4)
        Me.TabCaptura.Size = New System.Drawing.Size(1304, 562)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(167, 210)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(144, 17)
        Me.Label16.TabIndex = 151
        Me.Label16.Text = "Puesto interno          :"
        '
        'TxtPuestoInterno
        '
        Me.TxtPuestoInterno.AcceptsReturn = True
        Me.TxtPuestoInterno.BackColor = System.Drawing.Color.White
        Me.TxtPuestoInterno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPuestoInterno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPuestoInterno.Enabled = False
        Me.TxtPuestoInterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPuestoInterno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPuestoInterno.Location = New System.Drawing.Point(315, 206)
        Me.TxtPuestoInterno.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPuestoInterno.MaxLength = 100
        Me.TxtPuestoInterno.Name = "TxtPuestoInterno"
        Me.TxtPuestoInterno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPuestoInterno.Size = New System.Drawing.Size(295, 24)
        Me.TxtPuestoInterno.TabIndex = 150
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(617, 43)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(368, 17)
        Me.Label28.TabIndex = 149
        Me.Label28.Text = "Nombre completo del empleado                                       :"
        '
        'TxtGlb_Nombre_Equipo_Pc
        '
        Me.TxtGlb_Nombre_Equipo_Pc.BackColor = System.Drawing.Color.White
        Me.TxtGlb_Nombre_Equipo_Pc.Enabled = False
        Me.TxtGlb_Nombre_Equipo_Pc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGlb_Nombre_Equipo_Pc.Location = New System.Drawing.Point(315, 351)
        Me.TxtGlb_Nombre_Equipo_Pc.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtGlb_Nombre_Equipo_Pc.Name = "TxtGlb_Nombre_Equipo_Pc"
        Me.TxtGlb_Nombre_Equipo_Pc.Size = New System.Drawing.Size(295, 26)
        Me.TxtGlb_Nombre_Equipo_Pc.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(167, 356)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(143, 17)
        Me.Label25.TabIndex = 148
        Me.Label25.Text = "Nombre equipo PC   :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(167, 149)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(142, 17)
        Me.Label27.TabIndex = 146
        Me.Label27.Text = "Fecha base periodo :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(153, 135)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(0, 17)
        Me.Label26.TabIndex = 145
        '
        'DpFechaPrestamo
        '
        Me.DpFechaPrestamo.Enabled = False
        Me.DpFechaPrestamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaPrestamo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaPrestamo.Location = New System.Drawing.Point(315, 144)
        Me.DpFechaPrestamo.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaPrestamo.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.DpFechaPrestamo.Name = "DpFechaPrestamo"
        Me.DpFechaPrestamo.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaPrestamo.TabIndex = 28
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(537, 123)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(298, 17)
        Me.Label24.TabIndex = 143
        Me.Label24.Text = "Descripcion completa del departamento         :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(847, 123)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 17)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Tipo de empleado   :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1147, 185)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 17)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "Estatus del periodo :"
        '
        'CmbEstatus
        '
        Me.CmbEstatus.BackColor = System.Drawing.Color.LightBlue
        Me.CmbEstatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstatus.Enabled = False
        Me.CmbEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbEstatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmbEstatus.Items.AddRange(New Object() {"ACTIVO", "INACTIVO"})
        Me.CmbEstatus.Location = New System.Drawing.Point(1143, 206)
        Me.CmbEstatus.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbEstatus.Name = "CmbEstatus"
        Me.CmbEstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbEstatus.Size = New System.Drawing.Size(145, 25)
        Me.CmbEstatus.TabIndex = 37
        '
        'TxtAñosLaborales
        '
        Me.TxtAñosLaborales.AcceptsReturn = True
        Me.TxtAñosLaborales.BackColor = System.Drawing.Color.LightBlue
        Me.TxtAñosLaborales.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAñosLaborales.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAñosLaborales.Enabled = False
        Me.TxtAñosLaborales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAñosLaborales.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAñosLaborales.Location = New System.Drawing.Point(1143, 64)
        Me.TxtAñosLaborales.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtAñosLaborales.MaxLength = 100
        Me.TxtAñosLaborales.Name = "TxtAñosLaborales"
        Me.TxtAñosLaborales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAñosLaborales.Size = New System.Drawing.Size(145, 23)
        Me.TxtAñosLaborales.TabIndex = 27
        Me.TxtAñosLaborales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(1147, 43)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(136, 17)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Años de Antiguedad"
        '
        'TxtMovto
        '
        Me.TxtMovto.AcceptsReturn = True
        Me.TxtMovto.BackColor = System.Drawing.Color.LightBlue
        Me.TxtMovto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMovto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMovto.Enabled = False
        Me.TxtMovto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMovto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMovto.Location = New System.Drawing.Point(1143, 144)
        Me.TxtMovto.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMovto.MaxLength = 100
        Me.TxtMovto.Name = "TxtMovto"
        Me.TxtMovto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMovto.Size = New System.Drawing.Size(145, 24)
        Me.TxtMovto.TabIndex = 38
        Me.TxtMovto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(1147, 123)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(136, 17)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "Num de movimiento:"
        '
        'TxtNombreDepartamento
        '
        Me.TxtNombreDepartamento.AcceptsReturn = True
        Me.TxtNombreDepartamento.BackColor = System.Drawing.Color.White
        Me.TxtNombreDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreDepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreDepartamento.Enabled = False
        Me.TxtNombreDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreDepartamento.Location = New System.Drawing.Point(533, 144)
        Me.TxtNombreDepartamento.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreDepartamento.MaxLength = 100
        Me.TxtNombreDepartamento.Name = "TxtNombreDepartamento"
        Me.TxtNombreDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreDepartamento.Size = New System.Drawing.Size(307, 24)
        Me.TxtNombreDepartamento.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(468, 123)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 17)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Depto :"
        '
        'TxtDepartamento
        '
        Me.TxtDepartamento.AcceptsReturn = True
        Me.TxtDepartamento.BackColor = System.Drawing.Color.White
        Me.TxtDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamento.Enabled = False
        Me.TxtDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamento.Location = New System.Drawing.Point(464, 144)
        Me.TxtDepartamento.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDepartamento.MaxLength = 100
        Me.TxtDepartamento.Name = "TxtDepartamento"
        Me.TxtDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamento.Size = New System.Drawing.Size(65, 24)
        Me.TxtDepartamento.TabIndex = 29
        Me.TxtDepartamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(997, 123)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 17)
        Me.Label11.TabIndex = 131
        Me.Label11.Text = "Estatus de empleado"
        '
        'TxtEstatus
        '
        Me.TxtEstatus.AcceptsReturn = True
        Me.TxtEstatus.BackColor = System.Drawing.Color.White
        Me.TxtEstatus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatus.Enabled = False
        Me.TxtEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatus.Location = New System.Drawing.Point(993, 144)
        Me.TxtEstatus.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEstatus.MaxLength = 100
        Me.TxtEstatus.Name = "TxtEstatus"
        Me.TxtEstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatus.Size = New System.Drawing.Size(145, 24)
        Me.TxtEstatus.TabIndex = 32
        '
        'TxtTipoEmpleado
        '
        Me.TxtTipoEmpleado.AcceptsReturn = True
        Me.TxtTipoEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtTipoEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTipoEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTipoEmpleado.Enabled = False
        Me.TxtTipoEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTipoEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTipoEmpleado.Location = New System.Drawing.Point(844, 144)
        Me.TxtTipoEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTipoEmpleado.MaxLength = 100
        Me.TxtTipoEmpleado.Name = "TxtTipoEmpleado"
        Me.TxtTipoEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTipoEmpleado.Size = New System.Drawing.Size(145, 24)
        Me.TxtTipoEmpleado.TabIndex = 31
        '
        'TxtFum
        '
        Me.TxtFum.BackColor = System.Drawing.Color.White
        Me.TxtFum.Enabled = False
        Me.TxtFum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFum.Location = New System.Drawing.Point(315, 406)
        Me.TxtFum.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFum.Name = "TxtFum"
        Me.TxtFum.Size = New System.Drawing.Size(295, 26)
        Me.TxtFum.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(167, 466)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(144, 17)
        Me.Label23.TabIndex = 128
        Me.Label23.Text = "Usuario ultimo movto:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(167, 411)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(142, 17)
        Me.Label22.TabIndex = 127
        Me.Label22.Text = "Fecha ultimo movto  :"
        '
        'TxtId_Usuario
        '
        Me.TxtId_Usuario.BackColor = System.Drawing.Color.White
        Me.TxtId_Usuario.Enabled = False
        Me.TxtId_Usuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_Usuario.Location = New System.Drawing.Point(315, 462)
        Me.TxtId_Usuario.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtId_Usuario.Name = "TxtId_Usuario"
        Me.TxtId_Usuario.Size = New System.Drawing.Size(295, 26)
        Me.TxtId_Usuario.TabIndex = 42
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(167, 270)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(143, 17)
        Me.Label9.TabIndex = 124
        Me.Label9.Text = "Comentarios             :"
        '
        'TxtObservaciones
        '
        Me.TxtObservaciones.AcceptsReturn = True
        Me.TxtObservaciones.BackColor = System.Drawing.Color.LightBlue
        Me.TxtObservaciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtObservaciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtObservaciones.Enabled = False
        Me.TxtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObservaciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtObservaciones.Location = New System.Drawing.Point(315, 266)
        Me.TxtObservaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtObservaciones.MaxLength = 100
        Me.TxtObservaciones.Multiline = True
        Me.TxtObservaciones.Name = "TxtObservaciones"
        Me.TxtObservaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtObservaciones.Size = New System.Drawing.Size(972, 48)
        Me.TxtObservaciones.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(997, 186)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(112, 17)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "Fecha del Final :"
        '
        'DpFechaFin
        '
        Me.DpFechaFin.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFin.Enabled = False
        Me.DpFechaFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFin.Location = New System.Drawing.Point(993, 207)
        Me.DpFechaFin.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFin.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DpFechaFin.Name = "DpFechaFin"
        Me.DpFechaFin.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaFin.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(773, 185)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(64, 17)
        Me.Label7.TabIndex = 120
        Me.Label7.Text = "Dias      :"
        '
        'CmbDias
        '
        Me.CmbDias.BackColor = System.Drawing.Color.White
        Me.CmbDias.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbDias.Enabled = False
        Me.CmbDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbDias.Items.AddRange(New Object() {"00"})
        Me.CmbDias.Location = New System.Drawing.Point(769, 206)
        Me.CmbDias.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbDias.Name = "CmbDias"
        Me.CmbDias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbDias.Size = New System.Drawing.Size(71, 24)
        Me.CmbDias.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(699, 185)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "Años     :"
        '
        'CmbAños
        '
        Me.CmbAños.BackColor = System.Drawing.Color.White
        Me.CmbAños.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbAños.Enabled = False
        Me.CmbAños.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbAños.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbAños.Items.AddRange(New Object() {"00"})
        Me.CmbAños.Location = New System.Drawing.Point(693, 206)
        Me.CmbAños.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbAños.Name = "CmbAños"
        Me.CmbAños.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbAños.Size = New System.Drawing.Size(72, 24)
        Me.CmbAños.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(848, 186)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(134, 17)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = "Fecha del Inicio      :"
        '
        'DpFechaIni
        '
        Me.DpFechaIni.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIni.Enabled = False
        Me.DpFechaIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIni.Location = New System.Drawing.Point(844, 207)
        Me.DpFechaIni.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIni.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DpFechaIni.Name = "DpFechaIni"
        Me.DpFechaIni.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaIni.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(997, 43)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(138, 17)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Fecha de Ingreso    :"
        '
        'DpFechaIngreso
        '
        Me.DpFechaIngreso.Enabled = False
        Me.DpFechaIngreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIngreso.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIngreso.Location = New System.Drawing.Point(993, 64)
        Me.DpFechaIngreso.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIngreso.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.DpFechaIngreso.Name = "DpFechaIngreso"
        Me.DpFechaIngreso.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaIngreso.TabIndex = 26
        '
        'TxtNombreEmpleado
        '
        Me.TxtNombreEmpleado.AcceptsReturn = True
        Me.TxtNombreEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleado.Enabled = False
        Me.TxtNombreEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(613, 64)
        Me.TxtNombreEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreEmpleado.MaxLength = 100
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(376, 23)
        Me.TxtNombreEmpleado.TabIndex = 25
        '
        'BtnBuscaEmpleado
        '
        Me.BtnBuscaEmpleado.Enabled = False
        Me.BtnBuscaEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBuscaEmpleado.Image = CType(resources.GetObject("BtnBuscaEmpleado.Image"), System.Drawing.Image)
        Me.BtnBuscaEmpleado.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscaEmpleado.Location = New System.Drawing.Point(464, 64)
        Me.BtnBuscaEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaEmpleado.Name = "BtnBuscaEmpleado"
        Me.BtnBuscaEmpleado.Size = New System.Drawing.Size(147, 26)
        Me.BtnBuscaEmpleado.TabIndex = 24
        Me.BtnBuscaEmpleado.Text = "Buscar empleado"
        Me.BtnBuscaEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBuscaEmpleado.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(167, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(144, 17)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "Clave del empleado  :"
        '
        'TxtCodEmpleado
        '
        Me.TxtCodEmpleado.AcceptsReturn = True
        Me.TxtCodEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleado.Location = New System.Drawing.Point(315, 64)
        Me.TxtCodEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCodEmpleado.MaxLength = 100
        Me.TxtCodEmpleado.Name = "TxtCodEmpleado"
        Me.TxtCodEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleado.Size = New System.Drawing.Size(145, 23)
        Me.TxtCodEmpleado.TabIndex = 23
        Me.TxtCodEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabConsulta
        '
        Me.TabConsulta.BackColor = System.Drawing.Color.White
        Me.TabConsulta.Controls.Add(Me.FrameConsultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4)
        Me.TabConsulta.Size = New System.Drawing.Size(1304, 562)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Informacion"
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameConsultas.Controls.Add(Me.cmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltro)
        Me.FrameConsultas.Controls.Add(Me.BtnReporte)
        Me.FrameConsultas.Controls.Add(Me.CboTipoConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label21)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameConsultas.Controls.Add(Me.LstDeptos)
        Me.FrameConsultas.Controls.Add(Me.CboEstatusConsultaPeriodo)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFinConsulta)
        Me.FrameConsultas.Controls.Add(Me.ChkDias)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIniConsulta)
        Me.FrameConsultas.Controls.Add(Me.BtnExportarAExcel)
        Me.FrameConsultas.Controls.Add(Me.Label19)
        Me.FrameConsultas.Controls.Add(Me.Label17)
        Me.FrameConsultas.Controls.Add(Me.Label20)
        Me.FrameConsultas.Controls.Add(Me.Label18)
        Me.FrameConsultas.Controls.Add(Me.Label14)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(4, 448)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1296, 110)
        Me.FrameConsultas.TabIndex = 3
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
        Me.cmdRefrescar.Location = New System.Drawing.Point(839, 39)
        Me.cmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.cmdRefrescar.TabIndex = 12
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'TxtFiltro
        '
        Me.TxtFiltro.AcceptsReturn = True
        Me.TxtFiltro.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltro.Location = New System.Drawing.Point(703, 5)
        Me.TxtFiltro.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFiltro.MaxLength = 100
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltro.Size = New System.Drawing.Size(132, 24)
        Me.TxtFiltro.TabIndex = 7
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
        Me.BtnReporte.Location = New System.Drawing.Point(988, 39)
        Me.BtnReporte.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(147, 62)
        Me.BtnReporte.TabIndex = 13
        Me.BtnReporte.Text = "&Reporte"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(703, 41)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(132, 25)
        Me.CboTipoConsulta.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(609, 11)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(91, 17)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Filtro general"
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboEstatusConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(703, 75)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(132, 25)
        Me.CboEstatusConsulta.TabIndex = 9
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(11, 5)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(295, 106)
        Me.LstDeptos.TabIndex = 3
        '
        'CboEstatusConsultaPeriodo
        '
        Me.CboEstatusConsultaPeriodo.BackColor = System.Drawing.Color.LightBlue
        Me.CboEstatusConsultaPeriodo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboEstatusConsultaPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsultaPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsultaPeriodo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboEstatusConsultaPeriodo.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboEstatusConsultaPeriodo.Location = New System.Drawing.Point(459, 75)
        Me.CboEstatusConsultaPeriodo.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEstatusConsultaPeriodo.Name = "CboEstatusConsultaPeriodo"
        Me.CboEstatusConsultaPeriodo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboEstatusConsultaPeriodo.Size = New System.Drawing.Size(145, 25)
        Me.CboEstatusConsultaPeriodo.TabIndex = 6
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(459, 41)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaFinConsulta.TabIndex = 5
        '
        'ChkDias
        '
        Me.ChkDias.AutoSize = True
        Me.ChkDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDias.Location = New System.Drawing.Point(843, 9)
        Me.ChkDias.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDias.Name = "ChkDias"
        Me.ChkDias.Size = New System.Drawing.Size(434, 21)
        Me.ChkDias.TabIndex = 10
        Me.ChkDias.Text = "Mostra solo empleados con dias vacionales restantes mayor a 0"
        Me.ChkDias.UseVisualStyleBackColor = True
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(459, 6)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaIniConsulta.TabIndex = 4
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.BackColor = System.Drawing.Color.White
        Me.BtnExportarAExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExportarAExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExportarAExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExportarAExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExportarAExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExportarAExcel.Image = CType(resources.GetObject("BtnExportarAExcel.Image"), System.Drawing.Image)
        Me.BtnExportarAExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1137, 39)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(147, 62)
        Me.BtnExportarAExcel.TabIndex = 14
        Me.BtnExportarAExcel.Text = "&Exportar a Excel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(313, 46)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(140, 17)
        Me.Label19.TabIndex = 95
        Me.Label19.Text = "Fecha final base      :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(609, 80)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(90, 17)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Estatus emp:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(313, 10)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(137, 17)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Fecha Inicial base   :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(611, 46)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(87, 17)
        Me.Label18.TabIndex = 89
        Me.Label18.Text = "Tipo de emp"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(313, 80)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(142, 17)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "Estatus del periodo  :"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMovto, Me.ColClave, Me.ColNombre, Me.ColFechaIng, Me.ColFecha_Base, Me.ColFechaIni, Me.ColFechaFin, Me.ColAños, Me.ColDias, Me.ColObservaciones, Me.ColDiasTom, Me.ColDiasPag, Me.ColDIneroPagado, Me.ColDiasRest, Me.ColDepto, Me.ColEstatus, Me.ColGlb_Nombre_Equipo_Pc, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1296, 438)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 1
        '
        'ColMovto
        '
        Me.ColMovto.Frozen = True
        Me.ColMovto.HeaderText = "Movto"
        Me.ColMovto.Name = "ColMovto"
        Me.ColMovto.Width = 50
        '
        'ColClave
        '
        Me.ColClave.Frozen = True
        Me.ColClave.HeaderText = "Clave"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.Width = 50
        '
        'ColNombre
        '
        Me.ColNombre.Frozen = True
        Me.ColNombre.HeaderText = "Nombre del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 250
        '
        'ColFechaIng
        '
        Me.ColFechaIng.HeaderText = "Fecha_Ing"
        Me.ColFechaIng.Name = "ColFechaIng"
        Me.ColFechaIng.Width = 85
        '
        'ColFecha_Base
        '
        Me.ColFecha_Base.HeaderText = "Fecha_Base"
        Me.ColFecha_Base.Name = "ColFecha_Base"
        Me.ColFecha_Base.Width = 90
        '
        'ColFechaIni
        '
        Me.ColFechaIni.HeaderText = "Fecha_Inicial"
        Me.ColFechaIni.Name = "ColFechaIni"
        Me.ColFechaIni.Width = 85
        '
        'ColFechaFin
        '
        Me.ColFechaFin.HeaderText = "Fecha_Final"
        Me.ColFechaFin.Name = "ColFechaFin"
        Me.ColFechaFin.Width = 85
        '
        'ColAños
        '
        Me.ColAños.HeaderText = "Años"
        Me.ColAños.Name = "ColAños"
        Me.ColAños.Width = 40
        '
        'ColDias
        '
        Me.ColDias.HeaderText = "Dias"
        Me.ColDias.Name = "ColDias"
        Me.ColDias.Width = 38
        '
        'ColObservaciones
        '
        Me.ColObservaciones.HeaderText = "Comentarios"
        Me.ColObservaciones.Name = "ColObservaciones"
        Me.ColObservaciones.Width = 175
        '
        'ColDiasTom
        '
        Me.ColDiasTom.HeaderText = "DTom"
        Me.ColDiasTom.Name = "ColDiasTom"
        Me.ColDiasTom.Width = 45
        '
        'ColDiasPag
        '
        Me.ColDiasPag.HeaderText = "DPag"
        Me.ColDiasPag.Name = "ColDiasPag"
        Me.ColDiasPag.Width = 45
        '
        'ColDIneroPagado
        '
        Me.ColDIneroPagado.HeaderText = "DineroPag"
        Me.ColDIneroPagado.Name = "ColDIneroPagado"
        Me.ColDIneroPagado.Width = 70
        '
        'ColDiasRest
        '
        Me.ColDiasRest.HeaderText = "DRest"
        Me.ColDiasRest.Name = "ColDiasRest"
        Me.ColDiasRest.Width = 45
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 45
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 65
        '
        'ColGlb_Nombre_Equipo_Pc
        '
        Me.ColGlb_Nombre_Equipo_Pc.HeaderText = "Nombre_equipo_PC"
        Me.ColGlb_Nombre_Equipo_Pc.Name = "ColGlb_Nombre_Equipo_Pc"
        Me.ColGlb_Nombre_Equipo_Pc.Width = 125
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 110
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.HeaderText = "Id_usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 150
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.SubMenuExportarTablaAMicrosoftExcel, Me.ModoDeSeleccionDeRegistrosToolStripMenuItem})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(294, 82)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(293, 26)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        '
        'SubMenuExportarTablaAMicrosoftExcel
        '
        Me.SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), System.Drawing.Image)
        Me.SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        Me.SubMenuExportarTablaAMicrosoftExcel.Size = New System.Drawing.Size(293, 26)
        Me.SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        '
        'ModoDeSeleccionDeRegistrosToolStripMenuItem
        '
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuSeleccionPorCelda, Me.SubMenuSeleccionarPorFilaCompleta})
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Text = "Modo de seleccion de registros"
        '
        'SubMenuSeleccionPorCelda
        '
        Me.SubMenuSeleccionPorCelda.Image = CType(resources.GetObject("SubMenuSeleccionPorCelda.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionPorCelda.Name = "SubMenuSeleccionPorCelda"
        Me.SubMenuSeleccionPorCelda.Size = New System.Drawing.Size(279, 26)
        Me.SubMenuSeleccionPorCelda.Text = "Seleccionar por celda libre"
        '
        'SubMenuSeleccionarPorFilaCompleta
        '
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = True
        Me.SubMenuSeleccionarPorFilaCompleta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SubMenuSeleccionarPorFilaCompleta.Image = CType(resources.GetObject("SubMenuSeleccionarPorFilaCompleta.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionarPorFilaCompleta.Name = "SubMenuSeleccionarPorFilaCompleta"
        Me.SubMenuSeleccionarPorFilaCompleta.Size = New System.Drawing.Size(279, 26)
        Me.SubMenuSeleccionarPorFilaCompleta.Text = "Seleccionar por fila completa"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 71)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1310, 25)
        Me.Barra.TabIndex = 11
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1312, 591)
        Me.SSTab.TabIndex = 0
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
        Me.CmdCancela.Location = New System.Drawing.Point(997, 6)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(147, 62)
        Me.CmdCancela.TabIndex = 26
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
        Me.CmdAceptar.Location = New System.Drawing.Point(848, 6)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(147, 62)
        Me.CmdAceptar.TabIndex = 25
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
        Me.CmdEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdEliminar.Location = New System.Drawing.Point(468, 6)
        Me.CmdEliminar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(147, 62)
        Me.CmdEliminar.TabIndex = 24
        Me.CmdEliminar.Text = "&Eliminar"
        Me.CmdEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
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
        Me.CmdConsultar.Location = New System.Drawing.Point(319, 6)
        Me.CmdConsultar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(147, 62)
        Me.CmdConsultar.TabIndex = 23
        Me.CmdConsultar.Text = "&Consultar"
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
        Me.CmdModificar.Location = New System.Drawing.Point(169, 6)
        Me.CmdModificar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(147, 62)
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
        Me.CmdAgregar.Location = New System.Drawing.Point(20, 6)
        Me.CmdAgregar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAgregar.Name = "CmdAgregar"
        Me.CmdAgregar.Size = New System.Drawing.Size(147, 62)
        Me.CmdAgregar.TabIndex = 21
        Me.CmdAgregar.Text = "A&Gregar"
        Me.CmdAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAgregar.UseVisualStyleBackColor = False
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.CmdCancela)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.CmdAceptar)
        Me.FrameAcciones.Controls.Add(Me.CmdAgregar)
        Me.FrameAcciones.Controls.Add(Me.CmdEliminar)
        Me.FrameAcciones.Controls.Add(Me.CmdModificar)
        Me.FrameAcciones.Controls.Add(Me.CmdConsultar)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 592)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1312, 98)
        Me.FrameAcciones.TabIndex = 20
        '
        'ErpNominas_Abc_Pagos_Vacaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ErpNominas_Abc_Pagos_Vacaciones"
        Me.Text = "PERIODOS VACACIONALES"
        Me.TabCaptura.ResumeLayout(False)
        Me.TabCaptura.PerformLayout()
        Me.TabConsulta.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.SSTab.ResumeLayout(False)
        Me.FrameAcciones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

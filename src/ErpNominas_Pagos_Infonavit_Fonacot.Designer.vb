<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Pagos_Infonavit_Fonacot
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Pagos_Infonavit_Fonacot))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel_superior = New System.Windows.Forms.Panel()
        Me.NumImporte = New System.Windows.Forms.NumericUpDown()
        Me.TxtMovto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbConcepto = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbPeriodos = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtEncargado = New System.Windows.Forms.TextBox()
        Me.dpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.TxtDepartamento = New System.Windows.Forms.TextBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmbTipoPago = New System.Windows.Forms.ComboBox()
        Me.TxtEstatus = New System.Windows.Forms.TextBox()
        Me.TxtCodEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtTipoEmpleado = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.CmdBuscaEmpleado = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_superior.SuspendLayout()
        CType(Me.NumImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_superior
        '
        Me.Panel_superior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_superior.Controls.Add(Me.NumImporte)
        Me.Panel_superior.Controls.Add(Me.TxtMovto)
        Me.Panel_superior.Controls.Add(Me.Label1)
        Me.Panel_superior.Controls.Add(Me.CmbConcepto)
        Me.Panel_superior.Controls.Add(Me.Label20)
        Me.Panel_superior.Controls.Add(Me.Label8)
        Me.Panel_superior.Controls.Add(Me.CmbPeriodos)
        Me.Panel_superior.Controls.Add(Me.Label4)
        Me.Panel_superior.Controls.Add(Me.TxtEncargado)
        Me.Panel_superior.Controls.Add(Me.dpFecha)
        Me.Panel_superior.Controls.Add(Me.Label5)
        Me.Panel_superior.Controls.Add(Me.CmdAceptar)
        Me.Panel_superior.Controls.Add(Me.TxtDepartamento)
        Me.Panel_superior.Controls.Add(Me.CmdCancela)
        Me.Panel_superior.Controls.Add(Me.CmbTipoPago)
        Me.Panel_superior.Controls.Add(Me.TxtEstatus)
        Me.Panel_superior.Controls.Add(Me.TxtCodEmpleado)
        Me.Panel_superior.Controls.Add(Me.TxtTipoEmpleado)
        Me.Panel_superior.Controls.Add(Me.Label9)
        Me.Panel_superior.Controls.Add(Me.TxtNombreEmpleado)
        Me.Panel_superior.Controls.Add(Me.CmdBuscaEmpleado)
        Me.Panel_superior.Controls.Add(Me.Label6)
        Me.Panel_superior.Controls.Add(Me.Label21)
        Me.Panel_superior.Controls.Add(Me.Label2)
        Me.Panel_superior.Controls.Add(Me.Label3)
        Me.Panel_superior.Controls.Add(Me.Label30)
        Me.Panel_superior.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_superior.Location = New System.Drawing.Point(0, 0)
        Me.Panel_superior.Name = "Panel_superior"
        Me.Panel_superior.Size = New System.Drawing.Size(1016, 95)
        Me.Panel_superior.TabIndex = 457
        '
        'NumImporte
        '
        Me.NumImporte.DecimalPlaces = 2
        Me.NumImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumImporte.Location = New System.Drawing.Point(542, 26)
        Me.NumImporte.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumImporte.Name = "NumImporte"
        Me.NumImporte.Size = New System.Drawing.Size(73, 24)
        Me.NumImporte.TabIndex = 7
        Me.NumImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMovto
        '
        Me.TxtMovto.BackColor = System.Drawing.Color.White
        Me.TxtMovto.Enabled = False
        Me.TxtMovto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMovto.Location = New System.Drawing.Point(7, 26)
        Me.TxtMovto.Name = "TxtMovto"
        Me.TxtMovto.Size = New System.Drawing.Size(39, 23)
        Me.TxtMovto.TabIndex = 1
        Me.TxtMovto.Text = "0"
        Me.TxtMovto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(291, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Concepto deduccion"
        '
        'CmbConcepto
        '
        Me.CmbConcepto.BackColor = System.Drawing.Color.LightBlue
        Me.CmbConcepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbConcepto.FormattingEnabled = True
        Me.CmbConcepto.Items.AddRange(New Object() {"INFONAVIT", "FONACOT"})
        Me.CmbConcepto.Location = New System.Drawing.Point(542, 54)
        Me.CmbConcepto.Name = "CmbConcepto"
        Me.CmbConcepto.Size = New System.Drawing.Size(120, 25)
        Me.CmbConcepto.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 17)
        Me.Label20.TabIndex = 460
        Me.Label20.Text = "Movto"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(136, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 17)
        Me.Label8.TabIndex = 461
        Me.Label8.Text = "Nombre completo empleado  :"
        '
        'CmbPeriodos
        '
        Me.CmbPeriodos.BackColor = System.Drawing.Color.LightBlue
        Me.CmbPeriodos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPeriodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPeriodos.FormattingEnabled = True
        Me.CmbPeriodos.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CmbPeriodos.Location = New System.Drawing.Point(617, 26)
        Me.CmbPeriodos.Name = "CmbPeriodos"
        Me.CmbPeriodos.Size = New System.Drawing.Size(45, 25)
        Me.CmbPeriodos.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(403, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 17)
        Me.Label4.TabIndex = 468
        Me.Label4.Text = "Fecha inicio de pago"
        '
        'TxtEncargado
        '
        Me.TxtEncargado.AcceptsReturn = True
        Me.TxtEncargado.BackColor = System.Drawing.Color.White
        Me.TxtEncargado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEncargado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEncargado.Enabled = False
        Me.TxtEncargado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEncargado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEncargado.Location = New System.Drawing.Point(110, 55)
        Me.TxtEncargado.MaxLength = 100
        Me.TxtEncargado.Name = "TxtEncargado"
        Me.TxtEncargado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEncargado.Size = New System.Drawing.Size(92, 23)
        Me.TxtEncargado.TabIndex = 10
        '
        'dpFecha
        '
        Me.dpFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFecha.Location = New System.Drawing.Point(401, 26)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(110, 23)
        Me.dpFecha.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 17)
        Me.Label5.TabIndex = 485
        Me.Label5.Text = "Depto"
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(673, 26)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(110, 50)
        Me.CmdAceptar.TabIndex = 15
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'TxtDepartamento
        '
        Me.TxtDepartamento.AcceptsReturn = True
        Me.TxtDepartamento.BackColor = System.Drawing.Color.White
        Me.TxtDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamento.Enabled = False
        Me.TxtDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamento.Location = New System.Drawing.Point(48, 55)
        Me.TxtDepartamento.MaxLength = 100
        Me.TxtDepartamento.Name = "TxtDepartamento"
        Me.TxtDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamento.Size = New System.Drawing.Size(60, 23)
        Me.TxtDepartamento.TabIndex = 9
        Me.TxtDepartamento.TabStop = False
        Me.TxtDepartamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancela.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancela.ForeColor = System.Drawing.Color.Black
        Me.CmdCancela.Image = CType(resources.GetObject("CmdCancela.Image"), System.Drawing.Image)
        Me.CmdCancela.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancela.Location = New System.Drawing.Point(785, 26)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(110, 50)
        Me.CmdCancela.TabIndex = 16
        Me.CmdCancela.Text = "Reset"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'CmbTipoPago
        '
        Me.CmbTipoPago.BackColor = System.Drawing.Color.LightBlue
        Me.CmbTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoPago.FormattingEnabled = True
        Me.CmbTipoPago.Items.AddRange(New Object() {"SEMANAL", "QUINCENAL"})
        Me.CmbTipoPago.Location = New System.Drawing.Point(289, 54)
        Me.CmbTipoPago.Name = "CmbTipoPago"
        Me.CmbTipoPago.Size = New System.Drawing.Size(110, 25)
        Me.CmbTipoPago.TabIndex = 13
        '
        'TxtEstatus
        '
        Me.TxtEstatus.AcceptsReturn = True
        Me.TxtEstatus.BackColor = System.Drawing.Color.White
        Me.TxtEstatus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatus.Enabled = False
        Me.TxtEstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatus.Location = New System.Drawing.Point(660, 2)
        Me.TxtEstatus.MaxLength = 100
        Me.TxtEstatus.Name = "TxtEstatus"
        Me.TxtEstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatus.Size = New System.Drawing.Size(110, 23)
        Me.TxtEstatus.TabIndex = 11
        '
        'TxtCodEmpleado
        '
        Me.TxtCodEmpleado.AcceptsReturn = True
        Me.TxtCodEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleado.Location = New System.Drawing.Point(48, 26)
        Me.TxtCodEmpleado.MaxLength = 100
        Me.TxtCodEmpleado.Name = "TxtCodEmpleado"
        Me.TxtCodEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleado.Size = New System.Drawing.Size(60, 24)
        Me.TxtCodEmpleado.TabIndex = 2
        Me.TxtCodEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtTipoEmpleado
        '
        Me.TxtTipoEmpleado.AcceptsReturn = True
        Me.TxtTipoEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtTipoEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTipoEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTipoEmpleado.Enabled = False
        Me.TxtTipoEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTipoEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTipoEmpleado.Location = New System.Drawing.Point(898, 2)
        Me.TxtTipoEmpleado.MaxLength = 100
        Me.TxtTipoEmpleado.Name = "TxtTipoEmpleado"
        Me.TxtTipoEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTipoEmpleado.Size = New System.Drawing.Size(110, 23)
        Me.TxtTipoEmpleado.TabIndex = 12
        Me.TxtTipoEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(51, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(75, 17)
        Me.Label9.TabIndex = 480
        Me.Label9.Text = "Empleado:"
        '
        'TxtNombreEmpleado
        '
        Me.TxtNombreEmpleado.AcceptsReturn = True
        Me.TxtNombreEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleado.Enabled = False
        Me.TxtNombreEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(133, 26)
        Me.TxtNombreEmpleado.MaxLength = 100
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(266, 24)
        Me.TxtNombreEmpleado.TabIndex = 4
        '
        'CmdBuscaEmpleado
        '
        Me.CmdBuscaEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBuscaEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBuscaEmpleado.Image = CType(resources.GetObject("CmdBuscaEmpleado.Image"), System.Drawing.Image)
        Me.CmdBuscaEmpleado.Location = New System.Drawing.Point(110, 26)
        Me.CmdBuscaEmpleado.Name = "CmdBuscaEmpleado"
        Me.CmdBuscaEmpleado.Size = New System.Drawing.Size(21, 22)
        Me.CmdBuscaEmpleado.TabIndex = 3
        Me.CmdBuscaEmpleado.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(773, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 17)
        Me.Label6.TabIndex = 489
        Me.Label6.Text = "Tipo de empleado   :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(614, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 459
        Me.Label21.Text = "Pagos:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 17)
        Me.Label2.TabIndex = 488
        Me.Label2.Text = "Tipo de pago  :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(402, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 17)
        Me.Label3.TabIndex = 490
        Me.Label3.Text = "Concepto deduccion:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(543, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 17)
        Me.Label30.TabIndex = 462
        Me.Label30.Text = "$ Importe    :"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColConcepto, Me.ColFecha, Me.ColClave, Me.ColNombre, Me.ColDepto, Me.ColImporte, Me.ColMovto})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 95)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1016, 480)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 458
        '
        'ColConcepto
        '
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.ReadOnly = True
        Me.ColConcepto.Width = 75
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        '
        'ColClave
        '
        Me.ColClave.HeaderText = "Cve_Emp"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.ReadOnly = True
        Me.ColClave.Width = 85
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 500
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 50
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 70
        '
        'ColMovto
        '
        Me.ColMovto.HeaderText = "Movto"
        Me.ColMovto.Name = "ColMovto"
        Me.ColMovto.Width = 50
        '
        'ErpNominas_Pagos_Infonavit_Fonacot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 561)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel_superior)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ErpNominas_Pagos_Infonavit_Fonacot"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PROGRAMAR PAGOS INFONAVIT"
        Me.Panel_superior.ResumeLayout(False)
        Me.Panel_superior.PerformLayout()
        CType(Me.NumImporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_superior As Panel
    Friend WithEvents NumImporte As NumericUpDown
    Friend WithEvents TxtMovto As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents CmbConcepto As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbPeriodos As ComboBox
    Friend WithEvents Label4 As Label
    Public WithEvents TxtEncargado As TextBox
    Friend WithEvents dpFecha As DateTimePicker
    Friend WithEvents Label5 As Label
    Private WithEvents CmdAceptar As Button
    Public WithEvents TxtDepartamento As TextBox
    Private WithEvents CmdCancela As Button
    Friend WithEvents CmbTipoPago As ComboBox
    Public WithEvents TxtEstatus As TextBox
    Public WithEvents TxtCodEmpleado As TextBox
    Public WithEvents TxtTipoEmpleado As TextBox
    Public WithEvents Label9 As Label
    Public WithEvents TxtNombreEmpleado As TextBox
    Friend WithEvents CmdBuscaEmpleado As Button
    Friend WithEvents Grid As DataGridView
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColClave As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColMovto As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
End Class

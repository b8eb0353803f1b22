<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Checadores_Copiar_Empleados_Detalle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Checadores_Copiar_Empleados_Detalle))
        Me.TxtPasswordOrigen = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbTipoEmpleadoChecadorOrigen = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumClaveEnChecadorOrigen = New System.Windows.Forms.NumericUpDown()
        Me.NumChecadorOrigen = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNombreEmpleadoOrigen = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtNombreEmpleadoRelacionadoOrigen = New System.Windows.Forms.TextBox()
        Me.TxtEmpleadoRelacionadoOrigen = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CmbNumeroChecadorOrigen = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDatosHuellaOrigen = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumHuellaOrigen = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtNombreEmpleadoRelacionadoDestino = New System.Windows.Forms.TextBox()
        Me.TxtEmpleadoRelacionadoDestino = New System.Windows.Forms.TextBox()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmbNumeroChecadorDestino = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtDatosHuellaDestino = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumHuellaDestino = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtPasswordDestino = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNombreEmpleadoDestino = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumChecadorDestino = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumClaveEnChecadorDestino = New System.Windows.Forms.NumericUpDown()
        Me.CmbTipoEmpleadoChecadorDestino = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbId_EmpresaConsulta = New System.Windows.Forms.ComboBox()
        CType(Me.NumClaveEnChecadorOrigen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumChecadorOrigen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumHuellaOrigen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumHuellaDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumChecadorDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumClaveEnChecadorDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtPasswordOrigen
        '
        Me.TxtPasswordOrigen.AcceptsReturn = True
        Me.TxtPasswordOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.TxtPasswordOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPasswordOrigen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPasswordOrigen.Enabled = False
        Me.TxtPasswordOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPasswordOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPasswordOrigen.Location = New System.Drawing.Point(393, 228)
        Me.TxtPasswordOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtPasswordOrigen.MaxLength = 4
        Me.TxtPasswordOrigen.Name = "TxtPasswordOrigen"
        Me.TxtPasswordOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPasswordOrigen.Size = New System.Drawing.Size(79, 26)
        Me.TxtPasswordOrigen.TabIndex = 6
        Me.TxtPasswordOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(9, 234)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(383, 17)
        Me.Label14.TabIndex = 153
        Me.Label14.Text = "Contraseña de acceso opcional para registro de asistencia:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(172, 171)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(294, 17)
        Me.Label13.TabIndex = 152
        Me.Label13.Text = "Permisos para acceder a los datos checador."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 198)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(154, 17)
        Me.Label12.TabIndex = 151
        Me.Label12.Text = "Tipo de empleado       :"
        '
        'CmbTipoEmpleadoChecadorOrigen
        '
        Me.CmbTipoEmpleadoChecadorOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.CmbTipoEmpleadoChecadorOrigen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTipoEmpleadoChecadorOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoEmpleadoChecadorOrigen.Enabled = False
        Me.CmbTipoEmpleadoChecadorOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoEmpleadoChecadorOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTipoEmpleadoChecadorOrigen.Items.AddRange(New Object() {"0-USUARIO", "3-ADMINISTRADOR"})
        Me.CmbTipoEmpleadoChecadorOrigen.Location = New System.Drawing.Point(167, 192)
        Me.CmbTipoEmpleadoChecadorOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbTipoEmpleadoChecadorOrigen.Name = "CmbTipoEmpleadoChecadorOrigen"
        Me.CmbTipoEmpleadoChecadorOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTipoEmpleadoChecadorOrigen.Size = New System.Drawing.Size(305, 28)
        Me.CmbTipoEmpleadoChecadorOrigen.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(171, 121)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(296, 17)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "Como aparecera en la pantalla del checador :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 91)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(149, 17)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "Clave en el checador :"
        '
        'NumClaveEnChecadorOrigen
        '
        Me.NumClaveEnChecadorOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.NumClaveEnChecadorOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumClaveEnChecadorOrigen.Location = New System.Drawing.Point(167, 84)
        Me.NumClaveEnChecadorOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumClaveEnChecadorOrigen.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumClaveEnChecadorOrigen.Name = "NumClaveEnChecadorOrigen"
        Me.NumClaveEnChecadorOrigen.Size = New System.Drawing.Size(73, 30)
        Me.NumClaveEnChecadorOrigen.TabIndex = 2
        Me.NumClaveEnChecadorOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumChecadorOrigen
        '
        Me.NumChecadorOrigen.Enabled = False
        Me.NumChecadorOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumChecadorOrigen.Location = New System.Drawing.Point(393, 81)
        Me.NumChecadorOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumChecadorOrigen.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumChecadorOrigen.Name = "NumChecadorOrigen"
        Me.NumChecadorOrigen.Size = New System.Drawing.Size(80, 30)
        Me.NumChecadorOrigen.TabIndex = 3
        Me.NumChecadorOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(319, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 17)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Checador"
        '
        'TxtNombreEmpleadoOrigen
        '
        Me.TxtNombreEmpleadoOrigen.AcceptsReturn = True
        Me.TxtNombreEmpleadoOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.TxtNombreEmpleadoOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoOrigen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoOrigen.Enabled = False
        Me.TxtNombreEmpleadoOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoOrigen.Location = New System.Drawing.Point(167, 141)
        Me.TxtNombreEmpleadoOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreEmpleadoOrigen.MaxLength = 24
        Me.TxtNombreEmpleadoOrigen.Name = "TxtNombreEmpleadoOrigen"
        Me.TxtNombreEmpleadoOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoOrigen.Size = New System.Drawing.Size(305, 23)
        Me.TxtNombreEmpleadoOrigen.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 146)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(155, 17)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "Nombre del empleado :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.CmbId_EmpresaConsulta)
        Me.GroupBox1.Controls.Add(Me.TxtNombreEmpleadoRelacionadoOrigen)
        Me.GroupBox1.Controls.Add(Me.TxtEmpleadoRelacionadoOrigen)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.CmbNumeroChecadorOrigen)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtDatosHuellaOrigen)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.NumHuellaOrigen)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtPasswordOrigen)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNombreEmpleadoOrigen)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.NumChecadorOrigen)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.NumClaveEnChecadorOrigen)
        Me.GroupBox1.Controls.Add(Me.CmbTipoEmpleadoChecadorOrigen)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(480, 721)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DATOS DE LA HUELLA EMPLEADO EN EL CHECADOR DE ORIGEN"
        '
        'TxtNombreEmpleadoRelacionadoOrigen
        '
        Me.TxtNombreEmpleadoRelacionadoOrigen.AcceptsReturn = True
        Me.TxtNombreEmpleadoRelacionadoOrigen.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleadoRelacionadoOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoRelacionadoOrigen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoRelacionadoOrigen.Enabled = False
        Me.TxtNombreEmpleadoRelacionadoOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoRelacionadoOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoRelacionadoOrigen.Location = New System.Drawing.Point(243, 260)
        Me.TxtNombreEmpleadoRelacionadoOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreEmpleadoRelacionadoOrigen.MaxLength = 100
        Me.TxtNombreEmpleadoRelacionadoOrigen.Name = "TxtNombreEmpleadoRelacionadoOrigen"
        Me.TxtNombreEmpleadoRelacionadoOrigen.ReadOnly = True
        Me.TxtNombreEmpleadoRelacionadoOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoRelacionadoOrigen.Size = New System.Drawing.Size(229, 23)
        Me.TxtNombreEmpleadoRelacionadoOrigen.TabIndex = 162
        '
        'TxtEmpleadoRelacionadoOrigen
        '
        Me.TxtEmpleadoRelacionadoOrigen.AcceptsReturn = True
        Me.TxtEmpleadoRelacionadoOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.TxtEmpleadoRelacionadoOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpleadoRelacionadoOrigen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEmpleadoRelacionadoOrigen.Enabled = False
        Me.TxtEmpleadoRelacionadoOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpleadoRelacionadoOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEmpleadoRelacionadoOrigen.Location = New System.Drawing.Point(167, 258)
        Me.TxtEmpleadoRelacionadoOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtEmpleadoRelacionadoOrigen.MaxLength = 10
        Me.TxtEmpleadoRelacionadoOrigen.Name = "TxtEmpleadoRelacionadoOrigen"
        Me.TxtEmpleadoRelacionadoOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEmpleadoRelacionadoOrigen.Size = New System.Drawing.Size(72, 26)
        Me.TxtEmpleadoRelacionadoOrigen.TabIndex = 160
        Me.TxtEmpleadoRelacionadoOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(9, 265)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(153, 17)
        Me.Label20.TabIndex = 163
        Me.Label20.Text = "Empleado relacionado:"
        '
        'CmbNumeroChecadorOrigen
        '
        Me.CmbNumeroChecadorOrigen.BackColor = System.Drawing.Color.LightBlue
        Me.CmbNumeroChecadorOrigen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNumeroChecadorOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNumeroChecadorOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbNumeroChecadorOrigen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbNumeroChecadorOrigen.Items.AddRange(New Object() {"001-CHECADOR OFICINA", "002-CHECADOR BODEGA", "003-CHECADOR ESTABLO"})
        Me.CmbNumeroChecadorOrigen.Location = New System.Drawing.Point(7, 51)
        Me.CmbNumeroChecadorOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbNumeroChecadorOrigen.Name = "CmbNumeroChecadorOrigen"
        Me.CmbNumeroChecadorOrigen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbNumeroChecadorOrigen.Size = New System.Drawing.Size(465, 25)
        Me.CmbNumeroChecadorOrigen.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 329)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(460, 154)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 157
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 489)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(467, 42)
        Me.Label6.TabIndex = 159
        Me.Label6.Text = "Datos cifrada de la huella dactilar del empleado del " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "checador de" & _
    " or" & _
    "igen que se va copiar al hecador destino"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtDatosHuellaOrigen
        '
        Me.TxtDatosHuellaOrigen.Location = New System.Drawing.Point(4, 548)
        Me.TxtDatosHuellaOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtDatosHuellaOrigen.Multiline = True
        Me.TxtDatosHuellaOrigen.Name = "TxtDatosHuellaOrigen"
        Me.TxtDatosHuellaOrigen.ReadOnly = True
        Me.TxtDatosHuellaOrigen.Size = New System.Drawing.Size(471, 170)
        Me.TxtDatosHuellaOrigen.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 298)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(380, 17)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "Numero de huella dactilar que se va copiar del empleado  :"
        '
        'NumHuellaOrigen
        '
        Me.NumHuellaOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumHuellaOrigen.Location = New System.Drawing.Point(393, 289)
        Me.NumHuellaOrigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumHuellaOrigen.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumHuellaOrigen.Name = "NumHuellaOrigen"
        Me.NumHuellaOrigen.Size = New System.Drawing.Size(80, 30)
        Me.NumHuellaOrigen.TabIndex = 7
        Me.NumHuellaOrigen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(480, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1245, 721)
        Me.Panel1.TabIndex = 158
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(0, 0)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(765, 721)
        Me.TextBox5.TabIndex = 15
        Me.TextBox5.Text = resources.GetString("TextBox5.Text")
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtNombreEmpleadoRelacionadoDestino)
        Me.GroupBox2.Controls.Add(Me.TxtEmpleadoRelacionadoDestino)
        Me.GroupBox2.Controls.Add(Me.CmdCancela)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.CmdAceptar)
        Me.GroupBox2.Controls.Add(Me.CmbNumeroChecadorDestino)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtDatosHuellaDestino)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.NumHuellaDestino)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxtPasswordDestino)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtNombreEmpleadoDestino)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.NumChecadorDestino)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.NumClaveEnChecadorDestino)
        Me.GroupBox2.Controls.Add(Me.CmbTipoEmpleadoChecadorDestino)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(765, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(480, 721)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DATOS DE LA HUELLA EMPLEADO EN EL CHECADOR DE ORIGEN"
        '
        'TxtNombreEmpleadoRelacionadoDestino
        '
        Me.TxtNombreEmpleadoRelacionadoDestino.AcceptsReturn = True
        Me.TxtNombreEmpleadoRelacionadoDestino.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleadoRelacionadoDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoRelacionadoDestino.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoRelacionadoDestino.Enabled = False
        Me.TxtNombreEmpleadoRelacionadoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoRelacionadoDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoRelacionadoDestino.Location = New System.Drawing.Point(243, 233)
        Me.TxtNombreEmpleadoRelacionadoDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreEmpleadoRelacionadoDestino.MaxLength = 100
        Me.TxtNombreEmpleadoRelacionadoDestino.Name = "TxtNombreEmpleadoRelacionadoDestino"
        Me.TxtNombreEmpleadoRelacionadoDestino.ReadOnly = True
        Me.TxtNombreEmpleadoRelacionadoDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoRelacionadoDestino.Size = New System.Drawing.Size(229, 23)
        Me.TxtNombreEmpleadoRelacionadoDestino.TabIndex = 165
        '
        'TxtEmpleadoRelacionadoDestino
        '
        Me.TxtEmpleadoRelacionadoDestino.AcceptsReturn = True
        Me.TxtEmpleadoRelacionadoDestino.BackColor = System.Drawing.Color.LightBlue
        Me.TxtEmpleadoRelacionadoDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpleadoRelacionadoDestino.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEmpleadoRelacionadoDestino.Enabled = False
        Me.TxtEmpleadoRelacionadoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpleadoRelacionadoDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEmpleadoRelacionadoDestino.Location = New System.Drawing.Point(167, 231)
        Me.TxtEmpleadoRelacionadoDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtEmpleadoRelacionadoDestino.MaxLength = 10
        Me.TxtEmpleadoRelacionadoDestino.Name = "TxtEmpleadoRelacionadoDestino"
        Me.TxtEmpleadoRelacionadoDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEmpleadoRelacionadoDestino.Size = New System.Drawing.Size(72, 26)
        Me.TxtEmpleadoRelacionadoDestino.TabIndex = 164
        Me.TxtEmpleadoRelacionadoDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.CmdCancela.Location = New System.Drawing.Point(324, 652)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(152, 62)
        Me.CmdCancela.TabIndex = 162
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(9, 238)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(153, 17)
        Me.Label19.TabIndex = 166
        Me.Label19.Text = "Empleado relacionado:"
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
        Me.CmdAceptar.Location = New System.Drawing.Point(169, 652)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(152, 62)
        Me.CmdAceptar.TabIndex = 161
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmbNumeroChecadorDestino
        '
        Me.CmbNumeroChecadorDestino.BackColor = System.Drawing.Color.LightBlue
        Me.CmbNumeroChecadorDestino.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNumeroChecadorDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNumeroChecadorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbNumeroChecadorDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbNumeroChecadorDestino.Items.AddRange(New Object() {"001-CHECADOR OFICINA", "002-CHECADOR BODEGA", "003-CHECADOR ESTABLO"})
        Me.CmbNumeroChecadorDestino.Location = New System.Drawing.Point(13, 23)
        Me.CmbNumeroChecadorDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbNumeroChecadorDestino.Name = "CmbNumeroChecadorDestino"
        Me.CmbNumeroChecadorDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbNumeroChecadorDestino.Size = New System.Drawing.Size(459, 25)
        Me.CmbNumeroChecadorDestino.TabIndex = 21
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(13, 302)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(460, 154)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 157
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(7, 462)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(467, 42)
        Me.Label7.TabIndex = 159
        Me.Label7.Text = "Datos cifrada de la huella dactilar del empleado del " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "checador de" & _
    " or" & _
    "igen que se va copiar al hecador destino"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtDatosHuellaDestino
        '
        Me.TxtDatosHuellaDestino.Location = New System.Drawing.Point(13, 510)
        Me.TxtDatosHuellaDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtDatosHuellaDestino.Multiline = True
        Me.TxtDatosHuellaDestino.Name = "TxtDatosHuellaDestino"
        Me.TxtDatosHuellaDestino.ReadOnly = True
        Me.TxtDatosHuellaDestino.Size = New System.Drawing.Size(459, 139)
        Me.TxtDatosHuellaDestino.TabIndex = 158
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 271)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(380, 17)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "Numero de huella dactilar que se va copiar del empleado  :"
        '
        'NumHuellaDestino
        '
        Me.NumHuellaDestino.Enabled = False
        Me.NumHuellaDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumHuellaDestino.Location = New System.Drawing.Point(393, 262)
        Me.NumHuellaDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumHuellaDestino.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumHuellaDestino.Name = "NumHuellaDestino"
        Me.NumHuellaDestino.Size = New System.Drawing.Size(80, 30)
        Me.NumHuellaDestino.TabIndex = 27
        Me.NumHuellaDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 64)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(149, 17)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Clave en el checador :"
        '
        'TxtPasswordDestino
        '
        Me.TxtPasswordDestino.AcceptsReturn = True
        Me.TxtPasswordDestino.BackColor = System.Drawing.Color.LightBlue
        Me.TxtPasswordDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPasswordDestino.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPasswordDestino.Enabled = False
        Me.TxtPasswordDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPasswordDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPasswordDestino.Location = New System.Drawing.Point(393, 201)
        Me.TxtPasswordDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtPasswordDestino.MaxLength = 4
        Me.TxtPasswordDestino.Name = "TxtPasswordDestino"
        Me.TxtPasswordDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPasswordDestino.Size = New System.Drawing.Size(79, 26)
        Me.TxtPasswordDestino.TabIndex = 26
        Me.TxtPasswordDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 118)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(155, 17)
        Me.Label10.TabIndex = 147
        Me.Label10.Text = "Nombre del empleado :"
        '
        'TxtNombreEmpleadoDestino
        '
        Me.TxtNombreEmpleadoDestino.AcceptsReturn = True
        Me.TxtNombreEmpleadoDestino.BackColor = System.Drawing.Color.LightBlue
        Me.TxtNombreEmpleadoDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoDestino.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoDestino.Enabled = False
        Me.TxtNombreEmpleadoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoDestino.Location = New System.Drawing.Point(167, 114)
        Me.TxtNombreEmpleadoDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreEmpleadoDestino.MaxLength = 24
        Me.TxtNombreEmpleadoDestino.Name = "TxtNombreEmpleadoDestino"
        Me.TxtNombreEmpleadoDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoDestino.Size = New System.Drawing.Size(305, 23)
        Me.TxtNombreEmpleadoDestino.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(319, 64)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(69, 17)
        Me.Label11.TabIndex = 148
        Me.Label11.Text = "Checador"
        '
        'NumChecadorDestino
        '
        Me.NumChecadorDestino.Enabled = False
        Me.NumChecadorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumChecadorDestino.Location = New System.Drawing.Point(393, 54)
        Me.NumChecadorDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumChecadorDestino.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumChecadorDestino.Name = "NumChecadorDestino"
        Me.NumChecadorDestino.Size = New System.Drawing.Size(80, 30)
        Me.NumChecadorDestino.TabIndex = 23
        Me.NumChecadorDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 207)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(383, 17)
        Me.Label15.TabIndex = 153
        Me.Label15.Text = "Contraseña de acceso opcional para registro de asistencia:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(172, 144)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(294, 17)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "Permisos para acceder a los datos checador."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(9, 171)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(154, 17)
        Me.Label17.TabIndex = 151
        Me.Label17.Text = "Tipo de empleado       :"
        '
        'NumClaveEnChecadorDestino
        '
        Me.NumClaveEnChecadorDestino.BackColor = System.Drawing.Color.LightBlue
        Me.NumClaveEnChecadorDestino.Enabled = False
        Me.NumClaveEnChecadorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumClaveEnChecadorDestino.Location = New System.Drawing.Point(167, 57)
        Me.NumClaveEnChecadorDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NumClaveEnChecadorDestino.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumClaveEnChecadorDestino.Name = "NumClaveEnChecadorDestino"
        Me.NumClaveEnChecadorDestino.Size = New System.Drawing.Size(73, 30)
        Me.NumClaveEnChecadorDestino.TabIndex = 22
        Me.NumClaveEnChecadorDestino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbTipoEmpleadoChecadorDestino
        '
        Me.CmbTipoEmpleadoChecadorDestino.BackColor = System.Drawing.Color.LightBlue
        Me.CmbTipoEmpleadoChecadorDestino.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTipoEmpleadoChecadorDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoEmpleadoChecadorDestino.Enabled = False
        Me.CmbTipoEmpleadoChecadorDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoEmpleadoChecadorDestino.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTipoEmpleadoChecadorDestino.Items.AddRange(New Object() {"0-USUARIO", "3-ADMINISTRADOR"})
        Me.CmbTipoEmpleadoChecadorDestino.Location = New System.Drawing.Point(167, 165)
        Me.CmbTipoEmpleadoChecadorDestino.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbTipoEmpleadoChecadorDestino.Name = "CmbTipoEmpleadoChecadorDestino"
        Me.CmbTipoEmpleadoChecadorDestino.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTipoEmpleadoChecadorDestino.Size = New System.Drawing.Size(305, 28)
        Me.CmbTipoEmpleadoChecadorDestino.TabIndex = 25
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(171, 94)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(296, 17)
        Me.Label18.TabIndex = 150
        Me.Label18.Text = "Como aparecera en la pantalla del checador :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(5, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(68, 17)
        Me.Label21.TabIndex = 453
        Me.Label21.Text = "Empresa:"
        '
        'CmbId_EmpresaConsulta
        '
        Me.CmbId_EmpresaConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_EmpresaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_EmpresaConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_EmpresaConsulta.FormattingEnabled = True
        Me.CmbId_EmpresaConsulta.Location = New System.Drawing.Point(73, 21)
        Me.CmbId_EmpresaConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbId_EmpresaConsulta.Name = "CmbId_EmpresaConsulta"
        Me.CmbId_EmpresaConsulta.Size = New System.Drawing.Size(213, 25)
        Me.CmbId_EmpresaConsulta.TabIndex = 452
        '
        'ErpNominas_Checadores_Copiar_Empleados_Detalle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1725, 721)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Checadores_Copiar_Empleados_Detalle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COPIAR EMPLEADO DE UN CHECADOR A OTRO POR HUELLA DACTILAR"
        CType(Me.NumClaveEnChecadorOrigen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumChecadorOrigen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumHuellaOrigen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumHuellaDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumChecadorDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumClaveEnChecadorDestino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TxtPasswordOrigen As Global.System.Windows.Forms.TextBox
    Public WithEvents Label14 As Global.System.Windows.Forms.Label
    Public WithEvents Label13 As Global.System.Windows.Forms.Label
    Public WithEvents Label12 As Global.System.Windows.Forms.Label
    Public WithEvents CmbTipoEmpleadoChecadorOrigen As Global.System.Windows.Forms.ComboBox
    Public WithEvents Label2 As Global.System.Windows.Forms.Label
    Public WithEvents Label4 As Global.System.Windows.Forms.Label
    Friend WithEvents NumClaveEnChecadorOrigen As Global.System.Windows.Forms.NumericUpDown
    Friend WithEvents NumChecadorOrigen As Global.System.Windows.Forms.NumericUpDown
    Public WithEvents Label3 As Global.System.Windows.Forms.Label
    Public WithEvents TxtNombreEmpleadoOrigen As Global.System.Windows.Forms.TextBox
    Public WithEvents Label1 As Global.System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As Global.System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As Global.System.Windows.Forms.PictureBox
    Public WithEvents Label6 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtDatosHuellaOrigen As Global.System.Windows.Forms.TextBox
    Public WithEvents Label5 As Global.System.Windows.Forms.Label
    Friend WithEvents NumHuellaOrigen As Global.System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As Global.System.Windows.Forms.Panel
    Public WithEvents CmbNumeroChecadorOrigen As Global.System.Windows.Forms.ComboBox
    Friend WithEvents TextBox5 As Global.System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As Global.System.Windows.Forms.GroupBox
    Public WithEvents CmbNumeroChecadorDestino As Global.System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As Global.System.Windows.Forms.PictureBox
    Public WithEvents Label7 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtDatosHuellaDestino As Global.System.Windows.Forms.TextBox
    Public WithEvents Label8 As Global.System.Windows.Forms.Label
    Friend WithEvents NumHuellaDestino As Global.System.Windows.Forms.NumericUpDown
    Public WithEvents Label9 As Global.System.Windows.Forms.Label
    Public WithEvents TxtPasswordDestino As Global.System.Windows.Forms.TextBox
    Public WithEvents Label10 As Global.System.Windows.Forms.Label
    Public WithEvents TxtNombreEmpleadoDestino As Global.System.Windows.Forms.TextBox
    Public WithEvents Label11 As Global.System.Windows.Forms.Label
    Friend WithEvents NumChecadorDestino As Global.System.Windows.Forms.NumericUpDown
    Public WithEvents Label15 As Global.System.Windows.Forms.Label
    Public WithEvents Label16 As Global.System.Windows.Forms.Label
    Public WithEvents Label17 As Global.System.Windows.Forms.Label
    Friend WithEvents NumClaveEnChecadorDestino As Global.System.Windows.Forms.NumericUpDown
    Public WithEvents CmbTipoEmpleadoChecadorDestino As Global.System.Windows.Forms.ComboBox
    Public WithEvents Label18 As Global.System.Windows.Forms.Label
    Private WithEvents CmdCancela As Global.System.Windows.Forms.Button
    Private WithEvents CmdAceptar As Global.System.Windows.Forms.Button
    Public WithEvents TxtNombreEmpleadoRelacionadoOrigen As Global.System.Windows.Forms.TextBox
    Public WithEvents TxtEmpleadoRelacionadoOrigen As Global.System.Windows.Forms.TextBox
    Public WithEvents Label20 As Global.System.Windows.Forms.Label
    Public WithEvents TxtNombreEmpleadoRelacionadoDestino As Global.System.Windows.Forms.TextBox
    Public WithEvents TxtEmpleadoRelacionadoDestino As Global.System.Windows.Forms.TextBox
    Public WithEvents Label19 As Global.System.Windows.Forms.Label
    Public WithEvents Label21 As Global.System.Windows.Forms.Label
    Friend WithEvents CmbId_EmpresaConsulta As Global.System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Agregar_Empleado_Checador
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Agregar_Empleado_Checador))
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumChecador = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.NumClaveEnChecador = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTipoEmpleado = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDepartamento = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNombreDepartamento = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtEstatusEmpleado = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtPuesto = New System.Windows.Forms.TextBox()
        Me.TxtId_EmpresaEmpleado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtId_SucursalEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtOrigenRelacion = New System.Windows.Forms.TextBox()
        Me.TxtEmpleado = New System.Windows.Forms.TextBox()
        Me.BtnBuscaEmpleado = New System.Windows.Forms.Button()
        Me.txtAccion = New System.Windows.Forms.TextBox()
        CType(Me.NumChecador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumClaveEnChecador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(173, 94)
        Me.TxtNombreEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreEmpleado.MaxLength = 100
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.ReadOnly = True
        Me.TxtNombreEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(296, 23)
        Me.TxtNombreEmpleado.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 100)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(147, 17)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Nombre del empleado"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 62)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(148, 17)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Clave del empleado   :"
        '
        'NumChecador
        '
        Me.NumChecador.Enabled = False
        Me.NumChecador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumChecador.Location = New System.Drawing.Point(404, 12)
        Me.NumChecador.Margin = New System.Windows.Forms.Padding(4)
        Me.NumChecador.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumChecador.Name = "NumChecador"
        Me.NumChecador.Size = New System.Drawing.Size(67, 30)
        Me.NumChecador.TabIndex = 1
        Me.NumChecador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(325, 21)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Checador:"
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
        Me.CmdCancela.Location = New System.Drawing.Point(324, 314)
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(147, 62)
        Me.CmdCancela.TabIndex = 13
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.UseVisualStyleBackColor = False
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
        Me.CmdAceptar.Location = New System.Drawing.Point(173, 314)
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(147, 62)
        Me.CmdAceptar.TabIndex = 12
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'NumClaveEnChecador
        '
        Me.NumClaveEnChecador.BackColor = System.Drawing.Color.LightBlue
        Me.NumClaveEnChecador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumClaveEnChecador.Location = New System.Drawing.Point(173, 12)
        Me.NumClaveEnChecador.Margin = New System.Windows.Forms.Padding(4)
        Me.NumClaveEnChecador.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumClaveEnChecador.Name = "NumClaveEnChecador"
        Me.NumClaveEnChecador.Size = New System.Drawing.Size(73, 30)
        Me.NumClaveEnChecador.TabIndex = 0
        Me.NumClaveEnChecador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(145, 17)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Clave en el checador:"
        '
        'TxtTipoEmpleado
        '
        Me.TxtTipoEmpleado.AcceptsReturn = True
        Me.TxtTipoEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtTipoEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTipoEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTipoEmpleado.Enabled = False
        Me.TxtTipoEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTipoEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTipoEmpleado.Location = New System.Drawing.Point(173, 203)
        Me.TxtTipoEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTipoEmpleado.MaxLength = 100
        Me.TxtTipoEmpleado.Name = "TxtTipoEmpleado"
        Me.TxtTipoEmpleado.ReadOnly = True
        Me.TxtTipoEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTipoEmpleado.Size = New System.Drawing.Size(145, 26)
        Me.TxtTipoEmpleado.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(20, 209)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(150, 17)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Tipo de empleado      :"
        '
        'TxtDepartamento
        '
        Me.TxtDepartamento.AcceptsReturn = True
        Me.TxtDepartamento.BackColor = System.Drawing.Color.White
        Me.TxtDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamento.Enabled = False
        Me.TxtDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamento.Location = New System.Drawing.Point(404, 203)
        Me.TxtDepartamento.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDepartamento.MaxLength = 100
        Me.TxtDepartamento.Name = "TxtDepartamento"
        Me.TxtDepartamento.ReadOnly = True
        Me.TxtDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamento.Size = New System.Drawing.Size(65, 26)
        Me.TxtDepartamento.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(327, 209)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Depto     :"
        '
        'TxtNombreDepartamento
        '
        Me.TxtNombreDepartamento.AcceptsReturn = True
        Me.TxtNombreDepartamento.BackColor = System.Drawing.Color.White
        Me.TxtNombreDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreDepartamento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreDepartamento.Enabled = False
        Me.TxtNombreDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreDepartamento.Location = New System.Drawing.Point(173, 240)
        Me.TxtNombreDepartamento.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreDepartamento.MaxLength = 100
        Me.TxtNombreDepartamento.Name = "TxtNombreDepartamento"
        Me.TxtNombreDepartamento.ReadOnly = True
        Me.TxtNombreDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreDepartamento.Size = New System.Drawing.Size(296, 26)
        Me.TxtNombreDepartamento.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 245)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(150, 17)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Nombre departamento"
        '
        'TxtEstatusEmpleado
        '
        Me.TxtEstatusEmpleado.AcceptsReturn = True
        Me.TxtEstatusEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtEstatusEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatusEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatusEmpleado.Enabled = False
        Me.TxtEstatusEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatusEmpleado.Location = New System.Drawing.Point(20, 348)
        Me.TxtEstatusEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEstatusEmpleado.MaxLength = 100
        Me.TxtEstatusEmpleado.Name = "TxtEstatusEmpleado"
        Me.TxtEstatusEmpleado.ReadOnly = True
        Me.TxtEstatusEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatusEmpleado.Size = New System.Drawing.Size(145, 26)
        Me.TxtEstatusEmpleado.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(20, 325)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(141, 17)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "Estatus de empleado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(20, 283)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(146, 17)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Puesto actual            :"
        '
        'TxtPuesto
        '
        Me.TxtPuesto.AcceptsReturn = True
        Me.TxtPuesto.BackColor = System.Drawing.Color.White
        Me.TxtPuesto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPuesto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPuesto.Enabled = False
        Me.TxtPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPuesto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPuesto.Location = New System.Drawing.Point(173, 277)
        Me.TxtPuesto.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPuesto.MaxLength = 100
        Me.TxtPuesto.Name = "TxtPuesto"
        Me.TxtPuesto.ReadOnly = True
        Me.TxtPuesto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPuesto.Size = New System.Drawing.Size(296, 26)
        Me.TxtPuesto.TabIndex = 10
        '
        'TxtId_EmpresaEmpleado
        '
        Me.TxtId_EmpresaEmpleado.AcceptsReturn = True
        Me.TxtId_EmpresaEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtId_EmpresaEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtId_EmpresaEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtId_EmpresaEmpleado.Enabled = False
        Me.TxtId_EmpresaEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_EmpresaEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtId_EmpresaEmpleado.Location = New System.Drawing.Point(173, 129)
        Me.TxtId_EmpresaEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtId_EmpresaEmpleado.MaxLength = 100
        Me.TxtId_EmpresaEmpleado.Name = "TxtId_EmpresaEmpleado"
        Me.TxtId_EmpresaEmpleado.ReadOnly = True
        Me.TxtId_EmpresaEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtId_EmpresaEmpleado.Size = New System.Drawing.Size(296, 26)
        Me.TxtId_EmpresaEmpleado.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(20, 135)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(150, 17)
        Me.Label10.TabIndex = 96
        Me.Label10.Text = "Empresa relacionada :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(20, 172)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(149, 17)
        Me.Label11.TabIndex = 98
        Me.Label11.Text = "Sucursal relacionada :"
        '
        'TxtId_SucursalEmpleado
        '
        Me.TxtId_SucursalEmpleado.AcceptsReturn = True
        Me.TxtId_SucursalEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtId_SucursalEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtId_SucursalEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtId_SucursalEmpleado.Enabled = False
        Me.TxtId_SucursalEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_SucursalEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtId_SucursalEmpleado.Location = New System.Drawing.Point(173, 166)
        Me.TxtId_SucursalEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtId_SucursalEmpleado.MaxLength = 100
        Me.TxtId_SucursalEmpleado.Name = "TxtId_SucursalEmpleado"
        Me.TxtId_SucursalEmpleado.ReadOnly = True
        Me.TxtId_SucursalEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtId_SucursalEmpleado.Size = New System.Drawing.Size(296, 26)
        Me.TxtId_SucursalEmpleado.TabIndex = 6
        '
        'TxtOrigenRelacion
        '
        Me.TxtOrigenRelacion.AcceptsReturn = True
        Me.TxtOrigenRelacion.BackColor = System.Drawing.Color.White
        Me.TxtOrigenRelacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOrigenRelacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOrigenRelacion.Enabled = False
        Me.TxtOrigenRelacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOrigenRelacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOrigenRelacion.Location = New System.Drawing.Point(20, 277)
        Me.TxtOrigenRelacion.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtOrigenRelacion.MaxLength = 100
        Me.TxtOrigenRelacion.Name = "TxtOrigenRelacion"
        Me.TxtOrigenRelacion.ReadOnly = True
        Me.TxtOrigenRelacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOrigenRelacion.Size = New System.Drawing.Size(145, 26)
        Me.TxtOrigenRelacion.TabIndex = 99
        Me.TxtOrigenRelacion.Text = "NORMAL"
        '
        'TxtEmpleado
        '
        Me.TxtEmpleado.AcceptsReturn = True
        Me.TxtEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEmpleado.Location = New System.Drawing.Point(173, 55)
        Me.TxtEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEmpleado.MaxLength = 10
        Me.TxtEmpleado.Name = "TxtEmpleado"
        Me.TxtEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEmpleado.Size = New System.Drawing.Size(145, 26)
        Me.TxtEmpleado.TabIndex = 2
        Me.TxtEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnBuscaEmpleado
        '
        Me.BtnBuscaEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscaEmpleado.Image = CType(resources.GetObject("BtnBuscaEmpleado.Image"), System.Drawing.Image)
        Me.BtnBuscaEmpleado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBuscaEmpleado.Location = New System.Drawing.Point(324, 55)
        Me.BtnBuscaEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBuscaEmpleado.Name = "BtnBuscaEmpleado"
        Me.BtnBuscaEmpleado.Size = New System.Drawing.Size(147, 27)
        Me.BtnBuscaEmpleado.TabIndex = 3
        Me.BtnBuscaEmpleado.Text = "Find empleado"
        Me.BtnBuscaEmpleado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBuscaEmpleado.UseVisualStyleBackColor = True
        '
        'txtAccion
        '
        Me.txtAccion.AcceptsReturn = True
        Me.txtAccion.BackColor = System.Drawing.Color.White
        Me.txtAccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccion.Enabled = False
        Me.txtAccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccion.Location = New System.Drawing.Point(249, 12)
        Me.txtAccion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAccion.MaxLength = 100
        Me.txtAccion.Name = "txtAccion"
        Me.txtAccion.ReadOnly = True
        Me.txtAccion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccion.Size = New System.Drawing.Size(69, 26)
        Me.txtAccion.TabIndex = 100
        Me.txtAccion.Visible = False
        '
        'ErpNominas_Agregar_Empleado_Checador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(485, 383)
        Me.Controls.Add(Me.txtAccion)
        Me.Controls.Add(Me.TxtOrigenRelacion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtId_SucursalEmpleado)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtId_EmpresaEmpleado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtPuesto)
        Me.Controls.Add(Me.TxtEstatusEmpleado)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtNombreDepartamento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtDepartamento)
        Me.Controls.Add(Me.TxtTipoEmpleado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumClaveEnChecador)
        Me.Controls.Add(Me.BtnBuscaEmpleado)
        Me.Controls.Add(Me.CmdCancela)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.NumChecador)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNombreEmpleado)
        Me.Controls.Add(Me.TxtEmpleado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Agregar_Empleado_Checador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RELACIONAR EMPLEADOS CHECADOR DE ASISTENCIA"
        CType(Me.NumChecador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumClaveEnChecador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents TxtNombreEmpleado As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Friend WithEvents NumChecador As NumericUpDown
    Public WithEvents Label3 As Label
    Private WithEvents CmdCancela As Button
    Private WithEvents CmdAceptar As Button
    Friend WithEvents NumClaveEnChecador As NumericUpDown
    Public WithEvents Label4 As Label
    Public WithEvents TxtTipoEmpleado As TextBox
    Public WithEvents Label5 As Label
    Public WithEvents TxtDepartamento As TextBox
    Public WithEvents Label6 As Label
    Public WithEvents TxtNombreDepartamento As TextBox
    Public WithEvents Label7 As Label
    Public WithEvents TxtEstatusEmpleado As TextBox
    Public WithEvents Label8 As Label
    Public WithEvents Label9 As Label
    Public WithEvents TxtPuesto As TextBox
    Public WithEvents TxtId_EmpresaEmpleado As TextBox
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents TxtId_SucursalEmpleado As TextBox
    Public WithEvents TxtOrigenRelacion As TextBox
    Public WithEvents TxtEmpleado As TextBox
    Friend WithEvents BtnBuscaEmpleado As Button
    Public WithEvents txtAccion As TextBox
End Class

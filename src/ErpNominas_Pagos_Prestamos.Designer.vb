<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ErpNominas_Pagos_Prestamos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Pagos_Prestamos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameConsultas = New System.Windows.Forms.GroupBox()
        Me.TxtPeriodos = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtEstatusPrestamo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTipoPrestamo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.dpFechaInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTotalDescuento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dpFecha = New System.Windows.Forms.DateTimePicker()
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtCodEmpleado = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtPrestamo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtDescuento = New System.Windows.Forms.TextBox()
        Me.TxtImportePrestamo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.TxtPeriodos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.Controls.Add(Me.Label9)
        Me.FrameConsultas.Controls.Add(Me.TxtPeriodos)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.TxtEstatusPrestamo)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.cmbTipoPrestamo)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CmdCancela)
        Me.FrameConsultas.Controls.Add(Me.CmdAceptar)
        Me.FrameConsultas.Controls.Add(Me.dpFechaInicio)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.TxtTotalDescuento)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Controls.Add(Me.dpFecha)
        Me.FrameConsultas.Controls.Add(Me.TxtNombreEmpleado)
        Me.FrameConsultas.Controls.Add(Me.TxtCodEmpleado)
        Me.FrameConsultas.Controls.Add(Me.Label8)
        Me.FrameConsultas.Controls.Add(Me.Label20)
        Me.FrameConsultas.Controls.Add(Me.TxtPrestamo)
        Me.FrameConsultas.Controls.Add(Me.Label30)
        Me.FrameConsultas.Controls.Add(Me.TxtDescuento)
        Me.FrameConsultas.Controls.Add(Me.TxtImportePrestamo)
        Me.FrameConsultas.Controls.Add(Me.Label21)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameConsultas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConsultas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 0)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameConsultas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConsultas.Size = New System.Drawing.Size(1003, 108)
        Me.FrameConsultas.TabIndex = 0
        Me.FrameConsultas.TabStop = False
        '
        'TxtPeriodos
        '
        Me.TxtPeriodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPeriodos.Location = New System.Drawing.Point(766, 28)
        Me.TxtPeriodos.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.TxtPeriodos.Name = "TxtPeriodos"
        Me.TxtPeriodos.Size = New System.Drawing.Size(40, 26)
        Me.TxtPeriodos.TabIndex = 5
        Me.TxtPeriodos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(222, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(548, 17)
        Me.Label9.TabIndex = 477
        Me.Label9.Text = "Se descontaran en pagos iguales y un peque;o ajuste de decimales en el ultimo pag" &
    "o"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(872, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 17)
        Me.Label7.TabIndex = 476
        Me.Label7.Text = "Estatus prestamo:"
        '
        'TxtEstatusPrestamo
        '
        Me.TxtEstatusPrestamo.AcceptsReturn = True
        Me.TxtEstatusPrestamo.BackColor = System.Drawing.Color.White
        Me.TxtEstatusPrestamo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatusPrestamo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatusPrestamo.Enabled = False
        Me.TxtEstatusPrestamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusPrestamo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatusPrestamo.Location = New System.Drawing.Point(889, 28)
        Me.TxtEstatusPrestamo.MaxLength = 100
        Me.TxtEstatusPrestamo.Name = "TxtEstatusPrestamo"
        Me.TxtEstatusPrestamo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatusPrestamo.Size = New System.Drawing.Size(100, 26)
        Me.TxtEstatusPrestamo.TabIndex = 7
        Me.TxtEstatusPrestamo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(534, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 17)
        Me.Label5.TabIndex = 474
        Me.Label5.Text = "Total a descontar :"
        '
        'cmbTipoPrestamo
        '
        Me.cmbTipoPrestamo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbTipoPrestamo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPrestamo.Enabled = False
        Me.cmbTipoPrestamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPrestamo.FormattingEnabled = True
        Me.cmbTipoPrestamo.Items.AddRange(New Object() {"SEMANAL", "QUINCENAL"})
        Me.cmbTipoPrestamo.Location = New System.Drawing.Point(242, 82)
        Me.cmbTipoPrestamo.Name = "cmbTipoPrestamo"
        Me.cmbTipoPrestamo.Size = New System.Drawing.Size(100, 25)
        Me.cmbTipoPrestamo.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(236, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 17)
        Me.Label1.TabIndex = 473
        Me.Label1.Text = "Tipo de prestamo :"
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
        Me.CmdCancela.Location = New System.Drawing.Point(890, 52)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(100, 51)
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
        Me.CmdAceptar.Location = New System.Drawing.Point(784, 52)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(102, 51)
        Me.CmdAceptar.TabIndex = 12
        Me.CmdAceptar.Text = "Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'dpFechaInicio
        '
        Me.dpFechaInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaInicio.Location = New System.Drawing.Point(131, 82)
        Me.dpFechaInicio.Name = "dpFechaInicio"
        Me.dpFechaInicio.Size = New System.Drawing.Size(100, 23)
        Me.dpFechaInicio.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(115, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 17)
        Me.Label4.TabIndex = 468
        Me.Label4.Text = "Fecha Inicia pago"
        '
        'TxtTotalDescuento
        '
        Me.TxtTotalDescuento.AcceptsReturn = True
        Me.TxtTotalDescuento.BackColor = System.Drawing.Color.White
        Me.TxtTotalDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTotalDescuento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTotalDescuento.Enabled = False
        Me.TxtTotalDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotalDescuento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTotalDescuento.Location = New System.Drawing.Point(664, 76)
        Me.TxtTotalDescuento.MaxLength = 100
        Me.TxtTotalDescuento.Name = "TxtTotalDescuento"
        Me.TxtTotalDescuento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTotalDescuento.Size = New System.Drawing.Size(100, 30)
        Me.TxtTotalDescuento.TabIndex = 11
        Me.TxtTotalDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(810, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 466
        Me.Label2.Text = "Descuento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(117, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 17)
        Me.Label6.TabIndex = 464
        Me.Label6.Text = "Empleado"
        '
        'dpFecha
        '
        Me.dpFecha.Enabled = False
        Me.dpFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFecha.Location = New System.Drawing.Point(10, 82)
        Me.dpFecha.Name = "dpFecha"
        Me.dpFecha.Size = New System.Drawing.Size(100, 23)
        Me.dpFecha.TabIndex = 8
        '
        'TxtNombreEmpleado
        '
        Me.TxtNombreEmpleado.AcceptsReturn = True
        Me.TxtNombreEmpleado.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleado.Enabled = False
        Me.TxtNombreEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(214, 27)
        Me.TxtNombreEmpleado.MaxLength = 100
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(448, 26)
        Me.TxtNombreEmpleado.TabIndex = 3
        '
        'TxtCodEmpleado
        '
        Me.TxtCodEmpleado.AcceptsReturn = True
        Me.TxtCodEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleado.Enabled = False
        Me.TxtCodEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleado.Location = New System.Drawing.Point(112, 27)
        Me.TxtCodEmpleado.MaxLength = 100
        Me.TxtCodEmpleado.Name = "TxtCodEmpleado"
        Me.TxtCodEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleado.Size = New System.Drawing.Size(100, 26)
        Me.TxtCodEmpleado.TabIndex = 2
        Me.TxtCodEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(221, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 17)
        Me.Label8.TabIndex = 461
        Me.Label8.Text = "Nombre completo del empleado :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(13, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 17)
        Me.Label20.TabIndex = 460
        Me.Label20.Text = "Prestamo :"
        '
        'TxtPrestamo
        '
        Me.TxtPrestamo.BackColor = System.Drawing.Color.White
        Me.TxtPrestamo.Enabled = False
        Me.TxtPrestamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrestamo.Location = New System.Drawing.Point(10, 27)
        Me.TxtPrestamo.Name = "TxtPrestamo"
        Me.TxtPrestamo.Size = New System.Drawing.Size(100, 26)
        Me.TxtPrestamo.TabIndex = 1
        Me.TxtPrestamo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(642, 10)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 17)
        Me.Label30.TabIndex = 462
        Me.Label30.Text = "Cantidad a pagar :"
        '
        'TxtDescuento
        '
        Me.TxtDescuento.AcceptsReturn = True
        Me.TxtDescuento.BackColor = System.Drawing.Color.White
        Me.TxtDescuento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescuento.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDescuento.Enabled = False
        Me.TxtDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescuento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDescuento.Location = New System.Drawing.Point(817, 27)
        Me.TxtDescuento.MaxLength = 100
        Me.TxtDescuento.Name = "TxtDescuento"
        Me.TxtDescuento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDescuento.Size = New System.Drawing.Size(60, 26)
        Me.TxtDescuento.TabIndex = 6
        Me.TxtDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtImportePrestamo
        '
        Me.TxtImportePrestamo.BackColor = System.Drawing.Color.LightBlue
        Me.TxtImportePrestamo.Enabled = False
        Me.TxtImportePrestamo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImportePrestamo.Location = New System.Drawing.Point(664, 27)
        Me.TxtImportePrestamo.Name = "TxtImportePrestamo"
        Me.TxtImportePrestamo.Size = New System.Drawing.Size(100, 26)
        Me.TxtImportePrestamo.TabIndex = 4
        Me.TxtImportePrestamo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(765, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 17)
        Me.Label21.TabIndex = 459
        Me.Label21.Text = "Pagos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-2, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 17)
        Me.Label3.TabIndex = 456
        Me.Label3.Text = "Fecha de solicitud :"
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColConcepto, Me.ColFecha, Me.ColClave, Me.ColNombre, Me.ColDepto, Me.ColImporte, Me.ColMovimiento})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 108)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1003, 453)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 453
        '
        'ColConcepto
        '
        Me.ColConcepto.HeaderText = "Concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.ReadOnly = True
        Me.ColConcepto.Width = 65
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha_Movto"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 90
        '
        'ColClave
        '
        Me.ColClave.HeaderText = "Cve_Emp"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.ReadOnly = True
        Me.ColClave.Width = 70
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
        Me.ColDepto.Width = 60
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 75
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movimiento"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 70
        '
        'ErpNominas_Pagos_Prestamos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1003, 561)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Pagos_Prestamos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PROGRAMACION DE PAGOS DE PRESTAMOS"
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.TxtPeriodos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents FrameConsultas As GroupBox
    Public WithEvents TxtTotalDescuento As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents dpFecha As DateTimePicker
    Public WithEvents TxtNombreEmpleado As TextBox
    Public WithEvents TxtCodEmpleado As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtPrestamo As TextBox
    Friend WithEvents Label30 As Label
    Public WithEvents TxtDescuento As TextBox
    Friend WithEvents TxtImportePrestamo As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents dpFechaInicio As DateTimePicker
    Friend WithEvents Label4 As Label
    Private WithEvents CmdCancela As Button
    Private WithEvents CmdAceptar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbTipoPrestamo As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label7 As Label
    Public WithEvents TxtEstatusPrestamo As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ColConcepto As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColClave As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents TxtPeriodos As NumericUpDown
End Class

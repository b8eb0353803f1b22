<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Agregar_Deducciones
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Agregar_Deducciones))
        Me.GridDeducciones = New System.Windows.Forms.DataGridView()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeduccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrarPecepciones = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboConceptoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.TxtCodEmpleadoConsulta = New System.Windows.Forms.TextBox()
        Me.Panel_superior = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtImporteDeducciones = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmdCancelarDeducciones = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtNombreDepartamentoDeducciones = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtCodEmpleadoDeducciones = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbConcepto = New System.Windows.Forms.ComboBox()
        Me.CmdBuscaEmpleadoDeducciones = New System.Windows.Forms.Button()
        Me.TxtNombreEmpleadoDeducciones = New System.Windows.Forms.TextBox()
        Me.CmdAceptarDeducciones = New System.Windows.Forms.Button()
        Me.DpFechaIniDeducciones = New System.Windows.Forms.DateTimePicker()
        Me.TxtDepartamentoDeducciones = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtEstatusDeducciones = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.GridDeducciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_inferior.SuspendLayout()
        Me.Panel_superior.SuspendLayout()
        CType(Me.TxtImporteDeducciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridDeducciones
        '
        Me.GridDeducciones.AllowUserToAddRows = False
        Me.GridDeducciones.AllowUserToDeleteRows = False
        Me.GridDeducciones.BackgroundColor = System.Drawing.Color.White
        Me.GridDeducciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridDeducciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridDeducciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridDeducciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFecha, Me.ColEmpleado, Me.ColNombre, Me.ColConcepto, Me.ColDepartamento, Me.ColDeduccion, Me.ColMovimiento, Me.ColBorrarPecepciones})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridDeducciones.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridDeducciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDeducciones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridDeducciones.Location = New System.Drawing.Point(0, 125)
        Me.GridDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.GridDeducciones.Name = "GridDeducciones"
        Me.GridDeducciones.RowHeadersWidth = 25
        Me.GridDeducciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDeducciones.Size = New System.Drawing.Size(1312, 439)
        Me.GridDeducciones.StandardTab = True
        Me.GridDeducciones.TabIndex = 62
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        '
        'ColEmpleado
        '
        Me.ColEmpleado.HeaderText = "Clave_empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.ReadOnly = True
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 305
        '
        'ColConcepto
        '
        Me.ColConcepto.HeaderText = "Clave_unica_del_concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.ReadOnly = True
        Me.ColConcepto.Width = 185
        '
        'ColDepartamento
        '
        Me.ColDepartamento.HeaderText = "Depto"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 50
        '
        'ColDeduccion
        '
        Me.ColDeduccion.HeaderText = "Deduccion"
        Me.ColDeduccion.Name = "ColDeduccion"
        Me.ColDeduccion.Width = 85
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movto"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 50
        '
        'ColBorrarPecepciones
        '
        Me.ColBorrarPecepciones.HeaderText = "Borrar"
        Me.ColBorrarPecepciones.Name = "ColBorrarPecepciones"
        Me.ColBorrarPecepciones.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBorrarPecepciones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColBorrarPecepciones.Width = 55
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BackColor = System.Drawing.Color.White
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.Label4)
        Me.Panel_inferior.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.Label3)
        Me.Panel_inferior.Controls.Add(Me.LstDeptos)
        Me.Panel_inferior.Controls.Add(Me.Label8)
        Me.Panel_inferior.Controls.Add(Me.Label10)
        Me.Panel_inferior.Controls.Add(Me.CboTipoConsulta)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.DpFechaIniConsulta)
        Me.Panel_inferior.Controls.Add(Me.Label23)
        Me.Panel_inferior.Controls.Add(Me.Label7)
        Me.Panel_inferior.Controls.Add(Me.CboConceptoConsulta)
        Me.Panel_inferior.Controls.Add(Me.DpFechaFinConsulta)
        Me.Panel_inferior.Controls.Add(Me.TxtCodEmpleadoConsulta)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 564)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1312, 126)
        Me.Panel_inferior.TabIndex = 61
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 71)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(149, 17)
        Me.Label4.TabIndex = 511
        Me.Label4.Text = "Filtrar por la sucursal :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(163, 66)
        Me.CmbId_SucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(199, 25)
        Me.CmbId_SucursalConsulta.TabIndex = 509
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 99)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1310, 25)
        Me.Barra.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(697, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(144, 17)
        Me.Label3.TabIndex = 488
        Me.Label3.Text = "Busqueda general    :"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(367, 7)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(325, 72)
        Me.LstDeptos.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(697, 42)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(143, 17)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Fecha inicial consulta"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(1001, 10)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(137, 17)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Tipo de empleados :"
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(1147, 5)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(145, 25)
        Me.CboTipoConsulta.TabIndex = 26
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(997, 34)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.CmdRefrescar.TabIndex = 35
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(847, 37)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaIniConsulta.TabIndex = 24
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(13, 38)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(144, 17)
        Me.Label23.TabIndex = 479
        Me.Label23.Text = "Tipo de deducciones:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(697, 71)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 17)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Fecha final consulta :"
        '
        'CboConceptoConsulta
        '
        Me.CboConceptoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboConceptoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboConceptoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboConceptoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConceptoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboConceptoConsulta.Location = New System.Drawing.Point(163, 33)
        Me.CboConceptoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboConceptoConsulta.Name = "CboConceptoConsulta"
        Me.CboConceptoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboConceptoConsulta.Size = New System.Drawing.Size(199, 25)
        Me.CboConceptoConsulta.TabIndex = 27
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(847, 68)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaFinConsulta.TabIndex = 25
        '
        'TxtCodEmpleadoConsulta
        '
        Me.TxtCodEmpleadoConsulta.AcceptsReturn = True
        Me.TxtCodEmpleadoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoConsulta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoConsulta.Location = New System.Drawing.Point(847, 5)
        Me.TxtCodEmpleadoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCodEmpleadoConsulta.MaxLength = 100
        Me.TxtCodEmpleadoConsulta.Name = "TxtCodEmpleadoConsulta"
        Me.TxtCodEmpleadoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoConsulta.Size = New System.Drawing.Size(145, 23)
        Me.TxtCodEmpleadoConsulta.TabIndex = 23
        Me.TxtCodEmpleadoConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_superior
        '
        Me.Panel_superior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_superior.Controls.Add(Me.Label1)
        Me.Panel_superior.Controls.Add(Me.TxtObservaciones)
        Me.Panel_superior.Controls.Add(Me.Label13)
        Me.Panel_superior.Controls.Add(Me.TxtImporteDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label16)
        Me.Panel_superior.Controls.Add(Me.CmdCancelarDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label15)
        Me.Panel_superior.Controls.Add(Me.TxtNombreDepartamentoDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label18)
        Me.Panel_superior.Controls.Add(Me.TxtCodEmpleadoDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label11)
        Me.Panel_superior.Controls.Add(Me.CmbConcepto)
        Me.Panel_superior.Controls.Add(Me.CmdBuscaEmpleadoDeducciones)
        Me.Panel_superior.Controls.Add(Me.TxtNombreEmpleadoDeducciones)
        Me.Panel_superior.Controls.Add(Me.CmdAceptarDeducciones)
        Me.Panel_superior.Controls.Add(Me.DpFechaIniDeducciones)
        Me.Panel_superior.Controls.Add(Me.TxtDepartamentoDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label2)
        Me.Panel_superior.Controls.Add(Me.TxtEstatusDeducciones)
        Me.Panel_superior.Controls.Add(Me.Label9)
        Me.Panel_superior.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_superior.Location = New System.Drawing.Point(0, 0)
        Me.Panel_superior.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_superior.Name = "Panel_superior"
        Me.Panel_superior.Size = New System.Drawing.Size(1312, 125)
        Me.Panel_superior.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(369, 69)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(466, 17)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "Observaciones sobre el movimiento de deduccion                                   :"
        '
        'TxtObservaciones
        '
        Me.TxtObservaciones.AcceptsReturn = True
        Me.TxtObservaciones.BackColor = System.Drawing.Color.LightBlue
        Me.TxtObservaciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtObservaciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObservaciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtObservaciones.Location = New System.Drawing.Point(367, 92)
        Me.TxtObservaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtObservaciones.MaxLength = 100
        Me.TxtObservaciones.Name = "TxtObservaciones"
        Me.TxtObservaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtObservaciones.Size = New System.Drawing.Size(475, 23)
        Me.TxtObservaciones.TabIndex = 198
        Me.TxtObservaciones.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1000, 6)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(282, 17)
        Me.Label13.TabIndex = 217
        Me.Label13.Text = "Selecciona el concepto de la deduccion     :"
        '
        'TxtImporteDeducciones
        '
        Me.TxtImporteDeducciones.DecimalPlaces = 2
        Me.TxtImporteDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImporteDeducciones.Location = New System.Drawing.Point(847, 91)
        Me.TxtImporteDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtImporteDeducciones.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.TxtImporteDeducciones.Name = "TxtImporteDeducciones"
        Me.TxtImporteDeducciones.Size = New System.Drawing.Size(147, 26)
        Me.TxtImporteDeducciones.TabIndex = 203
        Me.TxtImporteDeducciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(17, 70)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 17)
        Me.Label16.TabIndex = 216
        Me.Label16.Text = "Departamento"
        '
        'CmdCancelarDeducciones
        '
        Me.CmdCancelarDeducciones.BackColor = System.Drawing.Color.White
        Me.CmdCancelarDeducciones.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancelarDeducciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancelarDeducciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancelarDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancelarDeducciones.ForeColor = System.Drawing.Color.Black
        Me.CmdCancelarDeducciones.Image = CType(resources.GetObject("CmdCancelarDeducciones.Image"), System.Drawing.Image)
        Me.CmdCancelarDeducciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancelarDeducciones.Location = New System.Drawing.Point(1147, 57)
        Me.CmdCancelarDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdCancelarDeducciones.Name = "CmdCancelarDeducciones"
        Me.CmdCancelarDeducciones.Size = New System.Drawing.Size(147, 62)
        Me.CmdCancelarDeducciones.TabIndex = 205
        Me.CmdCancelarDeducciones.Text = "Cancelar"
        Me.CmdCancelarDeducciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancelarDeducciones.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(167, 6)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(191, 17)
        Me.Label15.TabIndex = 215
        Me.Label15.Text = "Nombre del empleado          :"
        '
        'TxtNombreDepartamentoDeducciones
        '
        Me.TxtNombreDepartamentoDeducciones.AcceptsReturn = True
        Me.TxtNombreDepartamentoDeducciones.BackColor = System.Drawing.Color.White
        Me.TxtNombreDepartamentoDeducciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreDepartamentoDeducciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreDepartamentoDeducciones.Enabled = False
        Me.TxtNombreDepartamentoDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreDepartamentoDeducciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreDepartamentoDeducciones.Location = New System.Drawing.Point(163, 92)
        Me.TxtNombreDepartamentoDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreDepartamentoDeducciones.MaxLength = 100
        Me.TxtNombreDepartamentoDeducciones.Name = "TxtNombreDepartamentoDeducciones"
        Me.TxtNombreDepartamentoDeducciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreDepartamentoDeducciones.Size = New System.Drawing.Size(199, 23)
        Me.TxtNombreDepartamentoDeducciones.TabIndex = 198
        Me.TxtNombreDepartamentoDeducciones.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(697, 6)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(141, 17)
        Me.Label18.TabIndex = 214
        Me.Label18.Text = "Estatus de empleado"
        '
        'TxtCodEmpleadoDeducciones
        '
        Me.TxtCodEmpleadoDeducciones.AcceptsReturn = True
        Me.TxtCodEmpleadoDeducciones.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoDeducciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoDeducciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoDeducciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoDeducciones.Location = New System.Drawing.Point(9, 27)
        Me.TxtCodEmpleadoDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCodEmpleadoDeducciones.MaxLength = 100
        Me.TxtCodEmpleadoDeducciones.Name = "TxtCodEmpleadoDeducciones"
        Me.TxtCodEmpleadoDeducciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoDeducciones.Size = New System.Drawing.Size(112, 26)
        Me.TxtCodEmpleadoDeducciones.TabIndex = 188
        Me.TxtCodEmpleadoDeducciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(167, 70)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(193, 17)
        Me.Label11.TabIndex = 213
        Me.Label11.Text = "Nombre del departamento    :"
        '
        'CmbConcepto
        '
        Me.CmbConcepto.BackColor = System.Drawing.Color.LightBlue
        Me.CmbConcepto.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbConcepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbConcepto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbConcepto.Location = New System.Drawing.Point(997, 27)
        Me.CmbConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbConcepto.Name = "CmbConcepto"
        Me.CmbConcepto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbConcepto.Size = New System.Drawing.Size(295, 25)
        Me.CmbConcepto.TabIndex = 192
        '
        'CmdBuscaEmpleadoDeducciones
        '
        Me.CmdBuscaEmpleadoDeducciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBuscaEmpleadoDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBuscaEmpleadoDeducciones.Image = CType(resources.GetObject("CmdBuscaEmpleadoDeducciones.Image"), System.Drawing.Image)
        Me.CmdBuscaEmpleadoDeducciones.Location = New System.Drawing.Point(125, 26)
        Me.CmdBuscaEmpleadoDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBuscaEmpleadoDeducciones.Name = "CmdBuscaEmpleadoDeducciones"
        Me.CmdBuscaEmpleadoDeducciones.Size = New System.Drawing.Size(35, 28)
        Me.CmdBuscaEmpleadoDeducciones.TabIndex = 189
        Me.CmdBuscaEmpleadoDeducciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdBuscaEmpleadoDeducciones.UseVisualStyleBackColor = True
        '
        'TxtNombreEmpleadoDeducciones
        '
        Me.TxtNombreEmpleadoDeducciones.AcceptsReturn = True
        Me.TxtNombreEmpleadoDeducciones.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleadoDeducciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoDeducciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoDeducciones.Enabled = False
        Me.TxtNombreEmpleadoDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoDeducciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoDeducciones.Location = New System.Drawing.Point(163, 27)
        Me.TxtNombreEmpleadoDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreEmpleadoDeducciones.MaxLength = 100
        Me.TxtNombreEmpleadoDeducciones.Name = "TxtNombreEmpleadoDeducciones"
        Me.TxtNombreEmpleadoDeducciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoDeducciones.Size = New System.Drawing.Size(529, 26)
        Me.TxtNombreEmpleadoDeducciones.TabIndex = 190
        '
        'CmdAceptarDeducciones
        '
        Me.CmdAceptarDeducciones.BackColor = System.Drawing.Color.White
        Me.CmdAceptarDeducciones.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptarDeducciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptarDeducciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptarDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptarDeducciones.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptarDeducciones.Image = CType(resources.GetObject("CmdAceptarDeducciones.Image"), System.Drawing.Image)
        Me.CmdAceptarDeducciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptarDeducciones.Location = New System.Drawing.Point(997, 57)
        Me.CmdAceptarDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdAceptarDeducciones.Name = "CmdAceptarDeducciones"
        Me.CmdAceptarDeducciones.Size = New System.Drawing.Size(147, 62)
        Me.CmdAceptarDeducciones.TabIndex = 204
        Me.CmdAceptarDeducciones.Text = "Aceptar"
        Me.CmdAceptarDeducciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptarDeducciones.UseVisualStyleBackColor = False
        '
        'DpFechaIniDeducciones
        '
        Me.DpFechaIniDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniDeducciones.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniDeducciones.Location = New System.Drawing.Point(847, 27)
        Me.DpFechaIniDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniDeducciones.Name = "DpFechaIniDeducciones"
        Me.DpFechaIniDeducciones.Size = New System.Drawing.Size(145, 26)
        Me.DpFechaIniDeducciones.TabIndex = 191
        '
        'TxtDepartamentoDeducciones
        '
        Me.TxtDepartamentoDeducciones.AcceptsReturn = True
        Me.TxtDepartamentoDeducciones.BackColor = System.Drawing.Color.White
        Me.TxtDepartamentoDeducciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamentoDeducciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamentoDeducciones.Enabled = False
        Me.TxtDepartamentoDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamentoDeducciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamentoDeducciones.Location = New System.Drawing.Point(9, 92)
        Me.TxtDepartamentoDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDepartamentoDeducciones.MaxLength = 100
        Me.TxtDepartamentoDeducciones.Name = "TxtDepartamentoDeducciones"
        Me.TxtDepartamentoDeducciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamentoDeducciones.Size = New System.Drawing.Size(112, 23)
        Me.TxtDepartamentoDeducciones.TabIndex = 197
        Me.TxtDepartamentoDeducciones.TabStop = False
        Me.TxtDepartamentoDeducciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(851, 69)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 17)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Total Deduccion     :"
        '
        'TxtEstatusDeducciones
        '
        Me.TxtEstatusDeducciones.AcceptsReturn = True
        Me.TxtEstatusDeducciones.BackColor = System.Drawing.Color.White
        Me.TxtEstatusDeducciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatusDeducciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatusDeducciones.Enabled = False
        Me.TxtEstatusDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusDeducciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatusDeducciones.Location = New System.Drawing.Point(696, 27)
        Me.TxtEstatusDeducciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEstatusDeducciones.MaxLength = 100
        Me.TxtEstatusDeducciones.Name = "TxtEstatusDeducciones"
        Me.TxtEstatusDeducciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatusDeducciones.Size = New System.Drawing.Size(145, 26)
        Me.TxtEstatusDeducciones.TabIndex = 199
        Me.TxtEstatusDeducciones.TabStop = False
        Me.TxtEstatusDeducciones.Text = " "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(109, 17)
        Me.Label9.TabIndex = 206
        Me.Label9.Text = "Clave empleado"
        '
        'ErpNominas_Agregar_Deducciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.GridDeducciones)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.Panel_superior)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ErpNominas_Agregar_Deducciones"
        Me.Text = "REGISTRAR DEDUCCIONES"
        CType(Me.GridDeducciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_inferior.ResumeLayout(False)
        Me.Panel_inferior.PerformLayout()
        Me.Panel_superior.ResumeLayout(False)
        Me.Panel_superior.PerformLayout()
        CType(Me.TxtImporteDeducciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridDeducciones As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_inferior As System.Windows.Forms.Panel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents CmbId_SucursalConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LstDeptos As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CboTipoConsulta As System.Windows.Forms.ComboBox
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents DpFechaIniConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents CboConceptoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents DpFechaFinConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtCodEmpleadoConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Panel_superior As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TxtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtImporteDeducciones As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents CmdCancelarDeducciones As System.Windows.Forms.Button
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents TxtNombreDepartamentoDeducciones As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents TxtCodEmpleadoDeducciones As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents CmbConcepto As System.Windows.Forms.ComboBox
    Friend WithEvents CmdBuscaEmpleadoDeducciones As System.Windows.Forms.Button
    Public WithEvents TxtNombreEmpleadoDeducciones As System.Windows.Forms.TextBox
    Private WithEvents CmdAceptarDeducciones As System.Windows.Forms.Button
    Friend WithEvents DpFechaIniDeducciones As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtDepartamentoDeducciones As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtEstatusDeducciones As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDeduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrarPecepciones As System.Windows.Forms.DataGridViewButtonColumn
End Class

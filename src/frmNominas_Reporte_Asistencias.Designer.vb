<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNominas_Reporte_Asistencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNominas_Reporte_Asistencias))
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.PanelInferior = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_Retardos = New System.Windows.Forms.RadioButton()
        Me.rb_faltas = New System.Windows.Forms.RadioButton()
        Me.rb_Todos = New System.Windows.Forms.RadioButton()
        Me.ChkPuestos = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbPuestos = New System.Windows.Forms.ListBox()
        Me.lbDeptos = New System.Windows.Forms.ListBox()
        Me.ChkDeptos = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkSucursales = New System.Windows.Forms.CheckBox()
        Me.la2 = New System.Windows.Forms.Label()
        Me.lbSucursal = New System.Windows.Forms.ListBox()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInferior.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 121)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1100, 8)
        Me.Barra.TabIndex = 5
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(571, 44)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaFinConsulta.TabIndex = 16
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(571, 17)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaIniConsulta.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(455, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Fecha final consulta   :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(455, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "Fecha Inicial consulta:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(456, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Filtrar por empleado    :"
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(457, 92)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(215, 20)
        Me.TxtFiltroEmpleado.TabIndex = 13
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightBlue
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.MidnightBlue
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1102, 428)
        Me.Grid.TabIndex = 3
        '
        'PanelInferior
        '
        Me.PanelInferior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelInferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInferior.Controls.Add(Me.Button1)
        Me.PanelInferior.Controls.Add(Me.GroupBox1)
        Me.PanelInferior.Controls.Add(Me.ChkPuestos)
        Me.PanelInferior.Controls.Add(Me.Label3)
        Me.PanelInferior.Controls.Add(Me.lbPuestos)
        Me.PanelInferior.Controls.Add(Me.lbDeptos)
        Me.PanelInferior.Controls.Add(Me.ChkDeptos)
        Me.PanelInferior.Controls.Add(Me.Label2)
        Me.PanelInferior.Controls.Add(Me.ChkSucursales)
        Me.PanelInferior.Controls.Add(Me.la2)
        Me.PanelInferior.Controls.Add(Me.lbSucursal)
        Me.PanelInferior.Controls.Add(Me.BtnExportarAExcel)
        Me.PanelInferior.Controls.Add(Me.CmdRefrescar)
        Me.PanelInferior.Controls.Add(Me.TxtFiltroEmpleado)
        Me.PanelInferior.Controls.Add(Me.Label4)
        Me.PanelInferior.Controls.Add(Me.Label6)
        Me.PanelInferior.Controls.Add(Me.Label5)
        Me.PanelInferior.Controls.Add(Me.DpFechaIniConsulta)
        Me.PanelInferior.Controls.Add(Me.DpFechaFinConsulta)
        Me.PanelInferior.Controls.Add(Me.Barra)
        Me.PanelInferior.Location = New System.Drawing.Point(0, 429)
        Me.PanelInferior.Name = "PanelInferior"
        Me.PanelInferior.Size = New System.Drawing.Size(1102, 131)
        Me.PanelInferior.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.route_icon_1293
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(987, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 51)
        Me.Button1.TabIndex = 648
        Me.Button1.Text = "Zonas Horarias"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_Retardos)
        Me.GroupBox1.Controls.Add(Me.rb_faltas)
        Me.GroupBox1.Controls.Add(Me.rb_Todos)
        Me.GroupBox1.Location = New System.Drawing.Point(679, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 100)
        Me.GroupBox1.TabIndex = 647
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtros"
        '
        'rb_Retardos
        '
        Me.rb_Retardos.AutoSize = True
        Me.rb_Retardos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_Retardos.Location = New System.Drawing.Point(6, 69)
        Me.rb_Retardos.Name = "rb_Retardos"
        Me.rb_Retardos.Size = New System.Drawing.Size(98, 19)
        Me.rb_Retardos.TabIndex = 2
        Me.rb_Retardos.Text = "Solo retardos"
        Me.rb_Retardos.UseVisualStyleBackColor = True
        '
        'rb_faltas
        '
        Me.rb_faltas.AutoSize = True
        Me.rb_faltas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_faltas.Location = New System.Drawing.Point(6, 44)
        Me.rb_faltas.Name = "rb_faltas"
        Me.rb_faltas.Size = New System.Drawing.Size(82, 19)
        Me.rb_faltas.TabIndex = 1
        Me.rb_faltas.Text = "Solo faltas"
        Me.rb_faltas.UseVisualStyleBackColor = True
        '
        'rb_Todos
        '
        Me.rb_Todos.AutoSize = True
        Me.rb_Todos.Checked = True
        Me.rb_Todos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb_Todos.Location = New System.Drawing.Point(6, 19)
        Me.rb_Todos.Name = "rb_Todos"
        Me.rb_Todos.Size = New System.Drawing.Size(59, 19)
        Me.rb_Todos.TabIndex = 0
        Me.rb_Todos.TabStop = True
        Me.rb_Todos.Text = "Todos"
        Me.rb_Todos.UseVisualStyleBackColor = True
        '
        'ChkPuestos
        '
        Me.ChkPuestos.AutoSize = True
        Me.ChkPuestos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPuestos.Location = New System.Drawing.Point(295, 4)
        Me.ChkPuestos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkPuestos.Name = "ChkPuestos"
        Me.ChkPuestos.Size = New System.Drawing.Size(15, 14)
        Me.ChkPuestos.TabIndex = 646
        Me.ChkPuestos.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(319, 1)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 17)
        Me.Label3.TabIndex = 645
        Me.Label3.Text = "Puestos"
        '
        'lbPuestos
        '
        Me.lbPuestos.FormattingEnabled = True
        Me.lbPuestos.Location = New System.Drawing.Point(295, 21)
        Me.lbPuestos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbPuestos.Name = "lbPuestos"
        Me.lbPuestos.ScrollAlwaysVisible = True
        Me.lbPuestos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbPuestos.Size = New System.Drawing.Size(155, 95)
        Me.lbPuestos.TabIndex = 644
        '
        'lbDeptos
        '
        Me.lbDeptos.FormattingEnabled = True
        Me.lbDeptos.Location = New System.Drawing.Point(138, 21)
        Me.lbDeptos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbDeptos.Name = "lbDeptos"
        Me.lbDeptos.ScrollAlwaysVisible = True
        Me.lbDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbDeptos.Size = New System.Drawing.Size(153, 95)
        Me.lbDeptos.TabIndex = 643
        '
        'ChkDeptos
        '
        Me.ChkDeptos.AutoSize = True
        Me.ChkDeptos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkDeptos.Location = New System.Drawing.Point(138, 3)
        Me.ChkDeptos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkDeptos.Name = "ChkDeptos"
        Me.ChkDeptos.Size = New System.Drawing.Size(15, 14)
        Me.ChkDeptos.TabIndex = 642
        Me.ChkDeptos.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(152, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 641
        Me.Label2.Text = "Departamento"
        '
        'ChkSucursales
        '
        Me.ChkSucursales.AutoSize = True
        Me.ChkSucursales.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSucursales.Location = New System.Drawing.Point(10, 3)
        Me.ChkSucursales.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkSucursales.Name = "ChkSucursales"
        Me.ChkSucursales.Size = New System.Drawing.Size(15, 14)
        Me.ChkSucursales.TabIndex = 640
        Me.ChkSucursales.UseVisualStyleBackColor = True
        '
        'la2
        '
        Me.la2.AutoSize = True
        Me.la2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.la2.Location = New System.Drawing.Point(24, 1)
        Me.la2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.la2.Name = "la2"
        Me.la2.Size = New System.Drawing.Size(66, 17)
        Me.la2.TabIndex = 639
        Me.la2.Text = "Sucursal"
        '
        'lbSucursal
        '
        Me.lbSucursal.FormattingEnabled = True
        Me.lbSucursal.Location = New System.Drawing.Point(8, 21)
        Me.lbSucursal.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbSucursal.Name = "lbSucursal"
        Me.lbSucursal.ScrollAlwaysVisible = True
        Me.lbSucursal.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbSucursal.Size = New System.Drawing.Size(128, 95)
        Me.lbSucursal.TabIndex = 638
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExportarAExcel.BackColor = System.Drawing.Color.White
        Me.BtnExportarAExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExportarAExcel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExportarAExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExportarAExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExportarAExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExportarAExcel.Image = CType(resources.GetObject("BtnExportarAExcel.Image"), System.Drawing.Image)
        Me.BtnExportarAExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(987, 62)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(110, 51)
        Me.BtnExportarAExcel.TabIndex = 18
        Me.BtnExportarAExcel.Text = "&Exportar a Excel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRefrescar.Location = New System.Drawing.Point(871, 62)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 51)
        Me.CmdRefrescar.TabIndex = 4
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'frmNominas_Reporte_Asistencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1102, 560)
        Me.Controls.Add(Me.PanelInferior)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNominas_Reporte_Asistencias"
        Me.Text = "REPORTE DE ASISTENCIAS"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInferior.ResumeLayout(False)
        Me.PanelInferior.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents DpFechaFinConsulta As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaIniConsulta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TxtFiltroEmpleado As System.Windows.Forms.TextBox
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Private WithEvents BtnExportarAExcel As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents PanelInferior As System.Windows.Forms.Panel
    Friend WithEvents la2 As System.Windows.Forms.Label
    Friend WithEvents lbSucursal As System.Windows.Forms.ListBox
    Friend WithEvents ChkPuestos As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbPuestos As System.Windows.Forms.ListBox
    Friend WithEvents lbDeptos As System.Windows.Forms.ListBox
    Friend WithEvents ChkDeptos As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkSucursales As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_Retardos As System.Windows.Forms.RadioButton
    Friend WithEvents rb_faltas As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Todos As System.Windows.Forms.RadioButton
    Private WithEvents Button1 As Button
End Class

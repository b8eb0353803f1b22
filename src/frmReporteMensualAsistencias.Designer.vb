<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteMensualAsistencias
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

    'Requerido por el Diseñador de Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteMensualAsistencias))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkPuestos = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbPuestos = New System.Windows.Forms.ListBox()
        Me.lbDeptos = New System.Windows.Forms.ListBox()
        Me.ChkDeptos = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkSucursales = New System.Windows.Forms.CheckBox()
        Me.la2 = New System.Windows.Forms.Label()
        Me.lbSucursal = New System.Windows.Forms.ListBox()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DpFechaIniConsulta)
        Me.GroupBox1.Controls.Add(Me.DpFechaFinConsulta)
        Me.GroupBox1.Controls.Add(Me.ChkPuestos)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbPuestos)
        Me.GroupBox1.Controls.Add(Me.lbDeptos)
        Me.GroupBox1.Controls.Add(Me.ChkDeptos)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ChkSucursales)
        Me.GroupBox1.Controls.Add(Me.la2)
        Me.GroupBox1.Controls.Add(Me.lbSucursal)
        Me.GroupBox1.Controls.Add(Me.TxtFiltroEmpleado)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.BtnExportarAExcel)
        Me.GroupBox1.Controls.Add(Me.CmdRefrescar)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 484)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1164, 145)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtros"
        '
        'ChkPuestos
        '
        Me.ChkPuestos.AutoSize = True
        Me.ChkPuestos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPuestos.Location = New System.Drawing.Point(292, 24)
        Me.ChkPuestos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkPuestos.Name = "ChkPuestos"
        Me.ChkPuestos.Size = New System.Drawing.Size(15, 14)
        Me.ChkPuestos.TabIndex = 662
        Me.ChkPuestos.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(316, 21)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 17)
        Me.Label3.TabIndex = 661
        Me.Label3.Text = "Puestos"
        '
        'lbPuestos
        '
        Me.lbPuestos.FormattingEnabled = True
        Me.lbPuestos.Location = New System.Drawing.Point(292, 41)
        Me.lbPuestos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbPuestos.Name = "lbPuestos"
        Me.lbPuestos.ScrollAlwaysVisible = True
        Me.lbPuestos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbPuestos.Size = New System.Drawing.Size(155, 95)
        Me.lbPuestos.TabIndex = 660
        '
        'lbDeptos
        '
        Me.lbDeptos.FormattingEnabled = True
        Me.lbDeptos.Location = New System.Drawing.Point(135, 41)
        Me.lbDeptos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbDeptos.Name = "lbDeptos"
        Me.lbDeptos.ScrollAlwaysVisible = True
        Me.lbDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbDeptos.Size = New System.Drawing.Size(153, 95)
        Me.lbDeptos.TabIndex = 659
        '
        'ChkDeptos
        '
        Me.ChkDeptos.AutoSize = True
        Me.ChkDeptos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkDeptos.Location = New System.Drawing.Point(135, 23)
        Me.ChkDeptos.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkDeptos.Name = "ChkDeptos"
        Me.ChkDeptos.Size = New System.Drawing.Size(15, 14)
        Me.ChkDeptos.TabIndex = 658
        Me.ChkDeptos.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(149, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 657
        Me.Label2.Text = "Departamento"
        '
        'ChkSucursales
        '
        Me.ChkSucursales.AutoSize = True
        Me.ChkSucursales.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSucursales.Location = New System.Drawing.Point(7, 23)
        Me.ChkSucursales.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ChkSucursales.Name = "ChkSucursales"
        Me.ChkSucursales.Size = New System.Drawing.Size(15, 14)
        Me.ChkSucursales.TabIndex = 656
        Me.ChkSucursales.UseVisualStyleBackColor = True
        '
        'la2
        '
        Me.la2.AutoSize = True
        Me.la2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.la2.Location = New System.Drawing.Point(21, 21)
        Me.la2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.la2.Name = "la2"
        Me.la2.Size = New System.Drawing.Size(66, 17)
        Me.la2.TabIndex = 655
        Me.la2.Text = "Sucursal"
        '
        'lbSucursal
        '
        Me.lbSucursal.FormattingEnabled = True
        Me.lbSucursal.Location = New System.Drawing.Point(5, 41)
        Me.lbSucursal.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.lbSucursal.Name = "lbSucursal"
        Me.lbSucursal.ScrollAlwaysVisible = True
        Me.lbSucursal.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbSucursal.Size = New System.Drawing.Size(128, 95)
        Me.lbSucursal.TabIndex = 654
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(454, 112)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(215, 20)
        Me.TxtFiltroEmpleado.TabIndex = 648
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(453, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 651
        Me.Label4.Text = "Filtrar por empleado    :"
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1048, 85)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(110, 51)
        Me.BtnExportarAExcel.TabIndex = 20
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(932, 85)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 51)
        Me.CmdRefrescar.TabIndex = 19
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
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
        Me.Grid.Location = New System.Drawing.Point(2, 2)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightBlue
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.MidnightBlue
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(1164, 476)
        Me.Grid.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(453, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 665
        Me.Label6.Text = "Fecha Inicial consulta:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(453, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 666
        Me.Label5.Text = "Fecha final consulta   :"
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(569, 42)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaIniConsulta.TabIndex = 663
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(569, 69)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(100, 20)
        Me.DpFechaFinConsulta.TabIndex = 664
        '
        'frmReporteMensualAsistencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1169, 632)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmReporteMensualAsistencias"
        Me.Text = "frmReporteMensualAsistencias"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Private WithEvents BtnExportarAExcel As Button
    Private WithEvents CmdRefrescar As Button
    Friend WithEvents ChkPuestos As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lbPuestos As ListBox
    Friend WithEvents lbDeptos As ListBox
    Friend WithEvents ChkDeptos As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ChkSucursales As CheckBox
    Friend WithEvents la2 As Label
    Friend WithEvents lbSucursal As ListBox
    Public WithEvents TxtFiltroEmpleado As TextBox
    Public WithEvents Label4 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents DpFechaIniConsulta As DateTimePicker
    Friend WithEvents DpFechaFinConsulta As DateTimePicker
End Class

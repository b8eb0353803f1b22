<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Abc_Empleados_Incidencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Abc_Empleados_Incidencias))
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabConsulta = New System.Windows.Forms.TabPage()
        Me.Panel_consultas = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.dpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.dpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColIncidencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoIncidencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaAlta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabCaptura = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtIncidencia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCausaDeLaBaja = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.CmdBuscaEmpleado = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtClaveEmpleado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dpFechaIncidencia = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbTipoIncidencia = New System.Windows.Forms.ComboBox()
        Me.TxtFum = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtId_Usuario = New System.Windows.Forms.TextBox()
        Me.TxtComentarios = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.CmdAgregar = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdModificar = New System.Windows.Forms.Button()
        Me.CmdEliminar = New System.Windows.Forms.Button()
        Me.CmdConsultar = New System.Windows.Forms.Button()
        Me.SSTab.SuspendLayout()
        Me.TabConsulta.SuspendLayout()
        Me.Panel_consultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCaptura.SuspendLayout()
        Me.Panel_inferior.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabConsulta)
        Me.SSTab.Controls.Add(Me.TabCaptura)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1312, 591)
        Me.SSTab.TabIndex = 10
        '
        'TabConsulta
        '
        Me.TabConsulta.BackColor = System.Drawing.Color.White
        Me.TabConsulta.Controls.Add(Me.Panel_consultas)
        Me.TabConsulta.Controls.Add(Me.Grid)
        Me.TabConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabConsulta.Location = New System.Drawing.Point(4, 25)
        Me.TabConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Name = "TabConsulta"
        Me.TabConsulta.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabConsulta.Size = New System.Drawing.Size(1304, 562)
        Me.TabConsulta.TabIndex = 0
        Me.TabConsulta.Text = "Consulta de Incidencias de empleados"
        '
        'Panel_consultas
        '
        Me.Panel_consultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_consultas.Controls.Add(Me.ComboBox1)
        Me.Panel_consultas.Controls.Add(Me.Label12)
        Me.Panel_consultas.Controls.Add(Me.Label5)
        Me.Panel_consultas.Controls.Add(Me.BtnReporte)
        Me.Panel_consultas.Controls.Add(Me.Label9)
        Me.Panel_consultas.Controls.Add(Me.CmdRefrescar)
        Me.Panel_consultas.Controls.Add(Me.dpFechaFinConsulta)
        Me.Panel_consultas.Controls.Add(Me.TxtFiltro)
        Me.Panel_consultas.Controls.Add(Me.dpFechaIniConsulta)
        Me.Panel_consultas.Controls.Add(Me.BtnExportarAExcel)
        Me.Panel_consultas.Controls.Add(Me.Label8)
        Me.Panel_consultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_consultas.Location = New System.Drawing.Point(4, 485)
        Me.Panel_consultas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel_consultas.Name = "Panel_consultas"
        Me.Panel_consultas.Size = New System.Drawing.Size(1296, 73)
        Me.Panel_consultas.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.LightBlue
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"BAJA", "REINGRESO", "CAMBIO DE SALARIO", "OTRA INCIDENCIA"})
        Me.ComboBox1.Location = New System.Drawing.Point(459, 39)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox1.MaxLength = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(145, 25)
        Me.ComboBox1.TabIndex = 497
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(313, 44)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(138, 17)
        Me.Label12.TabIndex = 498
        Me.Label12.Text = "Tipo de Incidencias :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(313, 14)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 17)
        Me.Label5.TabIndex = 496
        Me.Label5.Text = "Buscar por empleado"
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
        Me.BtnReporte.Location = New System.Drawing.Point(988, 6)
        Me.BtnReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(147, 62)
        Me.BtnReporte.TabIndex = 112
        Me.BtnReporte.Text = "&Rep General"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 44)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 17)
        Me.Label9.TabIndex = 495
        Me.Label9.Text = "Fecha final consulta  :"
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(839, 6)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.CmdRefrescar.TabIndex = 6
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'dpFechaFinConsulta
        '
        Me.dpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaFinConsulta.Location = New System.Drawing.Point(160, 39)
        Me.dpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dpFechaFinConsulta.Name = "dpFechaFinConsulta"
        Me.dpFechaFinConsulta.Size = New System.Drawing.Size(145, 23)
        Me.dpFechaFinConsulta.TabIndex = 493
        '
        'TxtFiltro
        '
        Me.TxtFiltro.AcceptsReturn = True
        Me.TxtFiltro.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltro.Location = New System.Drawing.Point(459, 9)
        Me.TxtFiltro.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtFiltro.MaxLength = 100
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltro.Size = New System.Drawing.Size(145, 23)
        Me.TxtFiltro.TabIndex = 5
        '
        'dpFechaIniConsulta
        '
        Me.dpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaIniConsulta.Location = New System.Drawing.Point(160, 9)
        Me.dpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dpFechaIniConsulta.Name = "dpFechaIniConsulta"
        Me.dpFechaIniConsulta.Size = New System.Drawing.Size(145, 23)
        Me.dpFechaIniConsulta.TabIndex = 492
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1137, 6)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(147, 62)
        Me.BtnExportarAExcel.TabIndex = 8
        Me.BtnExportarAExcel.Text = "&Exportar a Excel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 14)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 17)
        Me.Label8.TabIndex = 494
        Me.Label8.Text = "Fecha Inicial consulta:"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColIncidencia, Me.ColTipoIncidencia, Me.ColCveEmpleado, Me.ColNombreEmpleado, Me.ColFecha, Me.ColFechaAlta, Me.ColComentarios, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(4, 4)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.Size = New System.Drawing.Size(1296, 474)
        Me.Grid.TabIndex = 1
        '
        'ColIncidencia
        '
        Me.ColIncidencia.HeaderText = "Id_Inc"
        Me.ColIncidencia.Name = "ColIncidencia"
        Me.ColIncidencia.Width = 50
        '
        'ColTipoIncidencia
        '
        Me.ColTipoIncidencia.HeaderText = "Tipo Incidencia"
        Me.ColTipoIncidencia.Name = "ColTipoIncidencia"
        Me.ColTipoIncidencia.Width = 110
        '
        'ColCveEmpleado
        '
        Me.ColCveEmpleado.HeaderText = "Cve_Emp"
        Me.ColCveEmpleado.Name = "ColCveEmpleado"
        Me.ColCveEmpleado.Width = 60
        '
        'ColNombreEmpleado
        '
        Me.ColNombreEmpleado.HeaderText = "Nombre del Empleado"
        Me.ColNombreEmpleado.Name = "ColNombreEmpleado"
        Me.ColNombreEmpleado.Width = 200
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.Width = 80
        '
        'ColFechaAlta
        '
        Me.ColFechaAlta.HeaderText = "Fecha_Alta"
        Me.ColFechaAlta.Name = "ColFechaAlta"
        Me.ColFechaAlta.Width = 80
        '
        'ColComentarios
        '
        Me.ColComentarios.HeaderText = "Comentarios"
        Me.ColComentarios.Name = "ColComentarios"
        Me.ColComentarios.Width = 200
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 150
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.HeaderText = "Id_usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 120
        '
        'TabCaptura
        '
        Me.TabCaptura.BackColor = System.Drawing.Color.White
        Me.TabCaptura.Controls.Add(Me.Label13)
        Me.TabCaptura.Controls.Add(Me.TxtIncidencia)
        Me.TabCaptura.Controls.Add(Me.Label11)
        Me.TabCaptura.Controls.Add(Me.Label10)
        Me.TabCaptura.Controls.Add(Me.cmbCausaDeLaBaja)
        Me.TabCaptura.Controls.Add(Me.Label3)
        Me.TabCaptura.Controls.Add(Me.Label7)
        Me.TabCaptura.Controls.Add(Me.TxtNombreEmpleado)
        Me.TabCaptura.Controls.Add(Me.CmdBuscaEmpleado)
        Me.TabCaptura.Controls.Add(Me.Label6)
        Me.TabCaptura.Controls.Add(Me.TxtClaveEmpleado)
        Me.TabCaptura.Controls.Add(Me.Label4)
        Me.TabCaptura.Controls.Add(Me.dpFechaIncidencia)
        Me.TabCaptura.Controls.Add(Me.Label39)
        Me.TabCaptura.Controls.Add(Me.cmbTipoIncidencia)
        Me.TabCaptura.Controls.Add(Me.TxtFum)
        Me.TabCaptura.Controls.Add(Me.Label23)
        Me.TabCaptura.Controls.Add(Me.Label22)
        Me.TabCaptura.Controls.Add(Me.TxtId_Usuario)
        Me.TabCaptura.Controls.Add(Me.TxtComentarios)
        Me.TabCaptura.Controls.Add(Me.Label1)
        Me.TabCaptura.Controls.Add(Me.Label2)
        Me.TabCaptura.Location = New System.Drawing.Point(4, 25)
        Me.TabCaptura.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Name = "TabCaptura"
        Me.TabCaptura.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabCaptura.Size = New System.Drawing.Size(1304, 562)
        Me.TabCaptura.TabIndex = 1
        Me.TabCaptura.Text = "Captura de Informacion de incidencias"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(164, 44)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(142, 17)
        Me.Label13.TabIndex = 600
        Me.Label13.Text = "Clave de Incidencia  :"
        '
        'TxtIncidencia
        '
        Me.TxtIncidencia.AcceptsReturn = True
        Me.TxtIncidencia.BackColor = System.Drawing.Color.LightBlue
        Me.TxtIncidencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIncidencia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtIncidencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIncidencia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtIncidencia.Location = New System.Drawing.Point(315, 39)
        Me.TxtIncidencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtIncidencia.MaxLength = 100
        Me.TxtIncidencia.Name = "TxtIncidencia"
        Me.TxtIncidencia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtIncidencia.Size = New System.Drawing.Size(145, 23)
        Me.TxtIncidencia.TabIndex = 599
        Me.TxtIncidencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(467, 128)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(286, 17)
        Me.Label11.TabIndex = 598
        Me.Label11.Text = "Fecha en la que fue realizada la incidencia :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(616, 86)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(381, 17)
        Me.Label10.TabIndex = 597
        Me.Label10.Text = "Selecciona el tipo de incidencia para registrar al empleado."
        '
        'cmbCausaDeLaBaja
        '
        Me.cmbCausaDeLaBaja.BackColor = System.Drawing.Color.LightBlue
        Me.cmbCausaDeLaBaja.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCausaDeLaBaja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCausaDeLaBaja.Enabled = False
        Me.cmbCausaDeLaBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCausaDeLaBaja.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCausaDeLaBaja.Location = New System.Drawing.Point(315, 283)
        Me.cmbCausaDeLaBaja.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbCausaDeLaBaja.Name = "cmbCausaDeLaBaja"
        Me.cmbCausaDeLaBaja.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCausaDeLaBaja.Size = New System.Drawing.Size(295, 25)
        Me.cmbCausaDeLaBaja.TabIndex = 596
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(164, 288)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(146, 17)
        Me.Label3.TabIndex = 595
        Me.Label3.Text = "Causa de la baja       :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(320, 207)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(588, 17)
        Me.Label7.TabIndex = 594
        Me.Label7.Text = "Describa los comentarios que le sirvan para identificar o ubicar esta incidencia a" & _
    "l empleado:"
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
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(499, 166)
        Me.TxtNombreEmpleado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreEmpleado.MaxLength = 100
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(640, 23)
        Me.TxtNombreEmpleado.TabIndex = 591
        '
        'CmdBuscaEmpleado
        '
        Me.CmdBuscaEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdBuscaEmpleado.Image = CType(resources.GetObject("CmdBuscaEmpleado.Image"), System.Drawing.Image)
        Me.CmdBuscaEmpleado.Location = New System.Drawing.Point(464, 165)
        Me.CmdBuscaEmpleado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdBuscaEmpleado.Name = "CmdBuscaEmpleado"
        Me.CmdBuscaEmpleado.Size = New System.Drawing.Size(32, 28)
        Me.CmdBuscaEmpleado.TabIndex = 590
        Me.CmdBuscaEmpleado.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(164, 171)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(144, 17)
        Me.Label6.TabIndex = 593
        Me.Label6.Text = "Clave del empleado  :"
        '
        'TxtClaveEmpleado
        '
        Me.TxtClaveEmpleado.AcceptsReturn = True
        Me.TxtClaveEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtClaveEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClaveEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtClaveEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClaveEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtClaveEmpleado.Location = New System.Drawing.Point(315, 166)
        Me.TxtClaveEmpleado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtClaveEmpleado.MaxLength = 100
        Me.TxtClaveEmpleado.Name = "TxtClaveEmpleado"
        Me.TxtClaveEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtClaveEmpleado.Size = New System.Drawing.Size(145, 23)
        Me.TxtClaveEmpleado.TabIndex = 589
        Me.TxtClaveEmpleado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(164, 128)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(142, 17)
        Me.Label4.TabIndex = 588
        Me.Label4.Text = "Fecha de Incidencia :"
        '
        'dpFechaIncidencia
        '
        Me.dpFechaIncidencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaIncidencia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaIncidencia.Location = New System.Drawing.Point(315, 123)
        Me.dpFechaIncidencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dpFechaIncidencia.Name = "dpFechaIncidencia"
        Me.dpFechaIncidencia.Size = New System.Drawing.Size(145, 23)
        Me.dpFechaIncidencia.TabIndex = 587
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(164, 332)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(147, 17)
        Me.Label39.TabIndex = 586
        Me.Label39.Text = "Salario diario real      :"
        '
        'cmbTipoIncidencia
        '
        Me.cmbTipoIncidencia.BackColor = System.Drawing.Color.LightBlue
        Me.cmbTipoIncidencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoIncidencia.Enabled = False
        Me.cmbTipoIncidencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoIncidencia.FormattingEnabled = True
        Me.cmbTipoIncidencia.Items.AddRange(New Object() {"BAJA", "REINGRESO", "CAMBIO DE SALARIO", "OTRA INCIDENCIA"})
        Me.cmbTipoIncidencia.Location = New System.Drawing.Point(315, 80)
        Me.cmbTipoIncidencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbTipoIncidencia.MaxLength = 20
        Me.cmbTipoIncidencia.Name = "cmbTipoIncidencia"
        Me.cmbTipoIncidencia.Size = New System.Drawing.Size(295, 25)
        Me.cmbTipoIncidencia.TabIndex = 17
        '
        'TxtFum
        '
        Me.TxtFum.BackColor = System.Drawing.Color.White
        Me.TxtFum.Enabled = False
        Me.TxtFum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFum.Location = New System.Drawing.Point(844, 283)
        Me.TxtFum.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtFum.Name = "TxtFum"
        Me.TxtFum.Size = New System.Drawing.Size(295, 24)
        Me.TxtFum.TabIndex = 22
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(616, 331)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(224, 17)
        Me.Label23.TabIndex = 105
        Me.Label23.Text = "Usuario del ultimo movimiento      :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(616, 289)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(222, 17)
        Me.Label22.TabIndex = 104
        Me.Label22.Text = "Fecha del ultimo movimiento        :"
        '
        'TxtId_Usuario
        '
        Me.TxtId_Usuario.BackColor = System.Drawing.Color.White
        Me.TxtId_Usuario.Enabled = False
        Me.TxtId_Usuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_Usuario.Location = New System.Drawing.Point(844, 326)
        Me.TxtId_Usuario.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtId_Usuario.Name = "TxtId_Usuario"
        Me.TxtId_Usuario.Size = New System.Drawing.Size(295, 24)
        Me.TxtId_Usuario.TabIndex = 23
        '
        'TxtComentarios
        '
        Me.TxtComentarios.AcceptsReturn = True
        Me.TxtComentarios.BackColor = System.Drawing.Color.LightBlue
        Me.TxtComentarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtComentarios.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtComentarios.Enabled = False
        Me.TxtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComentarios.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtComentarios.Location = New System.Drawing.Point(315, 228)
        Me.TxtComentarios.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtComentarios.MaxLength = 200
        Me.TxtComentarios.Multiline = True
        Me.TxtComentarios.Name = "TxtComentarios"
        Me.TxtComentarios.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtComentarios.Size = New System.Drawing.Size(824, 38)
        Me.TxtComentarios.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(164, 233)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(147, 17)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Comentarios              :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(164, 85)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(143, 17)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Tipo de Incidencia    :"
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.CmdCancela)
        Me.Panel_inferior.Controls.Add(Me.CmdAgregar)
        Me.Panel_inferior.Controls.Add(Me.ProgressBar1)
        Me.Panel_inferior.Controls.Add(Me.CmdAceptar)
        Me.Panel_inferior.Controls.Add(Me.CmdModificar)
        Me.Panel_inferior.Controls.Add(Me.CmdEliminar)
        Me.Panel_inferior.Controls.Add(Me.CmdConsultar)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 592)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1312, 98)
        Me.Panel_inferior.TabIndex = 11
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
        Me.CmdCancela.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(147, 62)
        Me.CmdCancela.TabIndex = 21
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancela.UseVisualStyleBackColor = False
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
        Me.CmdAgregar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdAgregar.Name = "CmdAgregar"
        Me.CmdAgregar.Size = New System.Drawing.Size(147, 62)
        Me.CmdAgregar.TabIndex = 16
        Me.CmdAgregar.Text = "A&Gregar"
        Me.CmdAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAgregar.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 71)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1310, 25)
        Me.ProgressBar1.TabIndex = 9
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
        Me.CmdAceptar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(147, 62)
        Me.CmdAceptar.TabIndex = 20
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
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
        Me.CmdModificar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdModificar.Name = "CmdModificar"
        Me.CmdModificar.Size = New System.Drawing.Size(147, 62)
        Me.CmdModificar.TabIndex = 17
        Me.CmdModificar.Text = "&Modificar"
        Me.CmdModificar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdModificar.UseVisualStyleBackColor = False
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
        Me.CmdEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdEliminar.Name = "CmdEliminar"
        Me.CmdEliminar.Size = New System.Drawing.Size(147, 62)
        Me.CmdEliminar.TabIndex = 19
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
        Me.CmdConsultar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdConsultar.Name = "CmdConsultar"
        Me.CmdConsultar.Size = New System.Drawing.Size(147, 62)
        Me.CmdConsultar.TabIndex = 18
        Me.CmdConsultar.Text = "Co&Nsultar"
        Me.CmdConsultar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdConsultar.UseVisualStyleBackColor = False
        '
        'ErpNominas_Abc_Empleados_Incidencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ErpNominas_Abc_Empleados_Incidencias"
        Me.Text = "INCIDENCIAS DE EMPLEADOS"
        Me.SSTab.ResumeLayout(False)
        Me.TabConsulta.ResumeLayout(False)
        Me.Panel_consultas.ResumeLayout(False)
        Me.Panel_consultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCaptura.ResumeLayout(False)
        Me.TabCaptura.PerformLayout()
        Me.Panel_inferior.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SSTab As TabControl
    Friend WithEvents TabConsulta As TabPage
    Private WithEvents BtnExportarAExcel As Button
    Public WithEvents TxtFiltro As TextBox
    Private WithEvents CmdRefrescar As Button
    Friend WithEvents Grid As DataGridView
    Friend WithEvents TabCaptura As TabPage
    Friend WithEvents cmbTipoIncidencia As ComboBox
    Friend WithEvents TxtFum As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtId_Usuario As TextBox
    Public WithEvents TxtComentarios As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Private WithEvents BtnReporte As Button
    Public WithEvents Label39 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents dpFechaFinConsulta As DateTimePicker
    Friend WithEvents dpFechaIniConsulta As DateTimePicker
    Friend WithEvents Label8 As Label
    Public WithEvents Label4 As Label
    Friend WithEvents dpFechaIncidencia As DateTimePicker
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Public WithEvents cmbCausaDeLaBaja As ComboBox
    Public WithEvents Label3 As Label
    Public WithEvents Label7 As Label
    Public WithEvents TxtNombreEmpleado As TextBox
    Friend WithEvents CmdBuscaEmpleado As Button
    Public WithEvents Label6 As Label
    Public WithEvents TxtClaveEmpleado As TextBox
    Public WithEvents TxtIncidencia As TextBox
    Friend WithEvents ColIncidencia As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoIncidencia As DataGridViewTextBoxColumn
    Friend WithEvents ColCveEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColFechaAlta As DataGridViewTextBoxColumn
    Friend WithEvents ColComentarios As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel_consultas As Panel
    Friend WithEvents ComboBox1 As ComboBox
    Public WithEvents Label12 As Label
    Friend WithEvents Panel_inferior As Panel
    Private WithEvents CmdCancela As Button
    Private WithEvents CmdAgregar As Button
    Public WithEvents ProgressBar1 As ProgressBar
    Private WithEvents CmdAceptar As Button
    Private WithEvents CmdModificar As Button
    Private WithEvents CmdEliminar As Button
    Private WithEvents CmdConsultar As Button
    Public WithEvents Label13 As Label
End Class

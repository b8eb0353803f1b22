<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Percepciones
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

    'Requerido por el Disenador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Disenador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Disenador de Windows Forms.  
    'No lo modifique con el editor de codigo.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Percepciones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CboEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboConceptoNominaDet = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoPercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObservaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSueldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColId_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGlb_Nombre_Equipo_Pc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrameAcciones.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label6)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.BtnExportarAExcel)
        Me.FrameAcciones.Controls.Add(Me.LstDeptos)
        Me.FrameAcciones.Controls.Add(Me.CboTipoConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label4)
        Me.FrameAcciones.Controls.Add(Me.CmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.CboEstatusConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label5)
        Me.FrameAcciones.Controls.Add(Me.Label1)
        Me.FrameAcciones.Controls.Add(Me.TxtFiltroEmpleado)
        Me.FrameAcciones.Controls.Add(Me.Label9)
        Me.FrameAcciones.Controls.Add(Me.CboConceptoNominaDet)
        Me.FrameAcciones.Controls.Add(Me.Label3)
        Me.FrameAcciones.Controls.Add(Me.dpFechaFinConsulta)
        Me.FrameAcciones.Controls.Add(Me.DpFechaIniConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label8)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 555)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1579, 135)
        Me.FrameAcciones.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 79)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 507
        Me.Label2.Text = "Filtrar sucursal  :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(120, 74)
        Me.CmbId_SucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(205, 25)
        Me.CmbId_SucursalConsulta.TabIndex = 505
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 7)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(322, 17)
        Me.Label6.TabIndex = 503
        Me.Label6.Text = "Seleccionar los departamentos para consultar     :"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 107)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1577, 26)
        Me.Barra.TabIndex = 7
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(1264, 39)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(147, 62)
        Me.BtnExportarAExcel.TabIndex = 13
        Me.BtnExportarAExcel.Text = "Exportar a E&Xcel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(332, 4)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(265, 89)
        Me.LstDeptos.TabIndex = 4
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(977, 39)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(132, 25)
        Me.CboTipoConsulta.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(844, 79)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(129, 17)
        Me.Label4.TabIndex = 502
        Me.Label4.Text = "Estatus empleado :"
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(1115, 39)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.CmdRefrescar.TabIndex = 12
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CboEstatusConsulta
        '
        Me.CboEstatusConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboEstatusConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstatusConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboEstatusConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboEstatusConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CboEstatusConsulta.Location = New System.Drawing.Point(977, 74)
        Me.CboEstatusConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEstatusConsulta.Name = "CboEstatusConsulta"
        Me.CboEstatusConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboEstatusConsulta.Size = New System.Drawing.Size(132, 25)
        Me.CboEstatusConsulta.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(607, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(371, 17)
        Me.Label5.TabIndex = 500
        Me.Label5.Text = "Filtrar solo las percepciones del siguiente empleado        :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(844, 44)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Tipo de empleado :"
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(977, 6)
        Me.TxtFiltroEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(132, 24)
        Me.TxtFiltroEmpleado.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(604, 78)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 17)
        Me.Label9.TabIndex = 498
        Me.Label9.Text = "Fecha final   :"
        '
        'CboConceptoNominaDet
        '
        Me.CboConceptoNominaDet.BackColor = System.Drawing.Color.LightBlue
        Me.CboConceptoNominaDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboConceptoNominaDet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboConceptoNominaDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConceptoNominaDet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboConceptoNominaDet.Items.AddRange(New Object() {"TODOS"})
        Me.CboConceptoNominaDet.Location = New System.Drawing.Point(1264, 6)
        Me.CboConceptoNominaDet.Margin = New System.Windows.Forms.Padding(4)
        Me.CboConceptoNominaDet.Name = "CboConceptoNominaDet"
        Me.CboConceptoNominaDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboConceptoNominaDet.Size = New System.Drawing.Size(295, 25)
        Me.CboConceptoNominaDet.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(1119, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(138, 17)
        Me.Label3.TabIndex = 239
        Me.Label3.Text = "Tipo de percepcion :"
        '
        'dpFechaFinConsulta
        '
        Me.dpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaFinConsulta.Location = New System.Drawing.Point(705, 74)
        Me.dpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.dpFechaFinConsulta.Name = "dpFechaFinConsulta"
        Me.dpFechaFinConsulta.Size = New System.Drawing.Size(132, 23)
        Me.dpFechaFinConsulta.TabIndex = 7
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(705, 39)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(132, 23)
        Me.DpFechaIniConsulta.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(604, 43)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 17)
        Me.Label8.TabIndex = 496
        Me.Label8.Text = "Fecha inicial :"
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEmpleado, Me.ColTipoPercepcion, Me.ColMovimiento, Me.ColFecha, Me.ColNombre, Me.ColDepartamento, Me.ColTipo, Me.ColObservaciones, Me.ColDias, Me.ColSueldo, Me.ColImporte, Me.ColBorrar, Me.ColId_empresa, Me.ColId_Sucursal, Me.ColGlb_Nombre_Equipo_Pc, Me.ColFum, Me.ColId_Usuario})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1579, 551)
        Me.Grid.TabIndex = 0
        '
        'ColEmpleado
        '
        Me.ColEmpleado.HeaderText = "Clave_emp"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.ReadOnly = True
        Me.ColEmpleado.Width = 75
        '
        'ColTipoPercepcion
        '
        Me.ColTipoPercepcion.HeaderText = "Clave_unica_del_concepto"
        Me.ColTipoPercepcion.Name = "ColTipoPercepcion"
        Me.ColTipoPercepcion.ReadOnly = True
        Me.ColTipoPercepcion.Width = 185
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movto"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 60
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 80
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 300
        '
        'ColDepartamento
        '
        Me.ColDepartamento.HeaderText = "Depto"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 40
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo_empleado"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 85
        '
        'ColObservaciones
        '
        Me.ColObservaciones.HeaderText = "Comentario adicional"
        Me.ColObservaciones.Name = "ColObservaciones"
        Me.ColObservaciones.Width = 200
        '
        'ColDias
        '
        Me.ColDias.HeaderText = "DiasP"
        Me.ColDias.Name = "ColDias"
        Me.ColDias.Width = 40
        '
        'ColSueldo
        '
        Me.ColSueldo.HeaderText = "Sueldo_Diario"
        Me.ColSueldo.Name = "ColSueldo"
        Me.ColSueldo.Width = 80
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.Width = 85
        '
        'ColBorrar
        '
        Me.ColBorrar.HeaderText = "Borrar"
        Me.ColBorrar.Name = "ColBorrar"
        Me.ColBorrar.Width = 60
        '
        'ColId_empresa
        '
        Me.ColId_empresa.HeaderText = "Id_empresa"
        Me.ColId_empresa.Name = "ColId_empresa"
        Me.ColId_empresa.Width = 150
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.HeaderText = "Id_sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 150
        '
        'ColGlb_Nombre_Equipo_Pc
        '
        Me.ColGlb_Nombre_Equipo_Pc.HeaderText = "Nombre_equipo_pc"
        Me.ColGlb_Nombre_Equipo_Pc.Name = "ColGlb_Nombre_Equipo_Pc"
        Me.ColGlb_Nombre_Equipo_Pc.Width = 140
        '
        'ColFum
        '
        Me.ColFum.HeaderText = "Fum"
        Me.ColFum.Name = "ColFum"
        Me.ColFum.Width = 120
        '
        'ColId_Usuario
        '
        Me.ColId_Usuario.HeaderText = "Id_usuario"
        Me.ColId_Usuario.Name = "ColId_Usuario"
        Me.ColId_Usuario.Width = 160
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
        'ErpNominas_Percepciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1579, 690)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ErpNominas_Percepciones"
        Me.Text = "CONSULTAR PERCEPCIONES"
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameAcciones As Panel
    Public WithEvents Barra As ProgressBar
    Private WithEvents BtnExportarAExcel As Button
    Friend WithEvents LstDeptos As ListBox
    Public WithEvents CboTipoConsulta As ComboBox
    Public WithEvents Label4 As Label
    Private WithEvents CmdRefrescar As Button
    Public WithEvents CboEstatusConsulta As ComboBox
    Public WithEvents Label5 As Label
    Public WithEvents Label1 As Label
    Public WithEvents TxtFiltroEmpleado As TextBox
    Friend WithEvents Label9 As Label
    Public WithEvents CboConceptoNominaDet As ComboBox
    Public WithEvents Label3 As Label
    Friend WithEvents dpFechaFinConsulta As DateTimePicker
    Friend WithEvents DpFechaIniConsulta As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents MenuAuxiliarGrid As ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As ToolStripMenuItem
    Public WithEvents Label2 As Label
    Public WithEvents CmbId_SucursalConsulta As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ColEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoPercepcion As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColFecha As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColObservaciones As DataGridViewTextBoxColumn
    Friend WithEvents ColDias As DataGridViewTextBoxColumn
    Friend WithEvents ColSueldo As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColBorrar As DataGridViewButtonColumn
    Friend WithEvents ColId_empresa As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColGlb_Nombre_Equipo_Pc As DataGridViewTextBoxColumn
    Friend WithEvents ColFum As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Usuario As DataGridViewTextBoxColumn
End Class

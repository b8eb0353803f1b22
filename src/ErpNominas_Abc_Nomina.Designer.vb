<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Abc_Nomina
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Abc_Nomina))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSTAB = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.FrameConsultas = New System.Windows.Forms.Panel()
        Me.CmdActualizar = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboBancoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.CboPeriodoNominaConsulta = New System.Windows.Forms.ComboBox()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.GridDet = New System.Windows.Forms.DataGridView()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.lblTipoDocto = New System.Windows.Forms.Label()
        Me.TxtNomina = New System.Windows.Forms.TextBox()
        Me.cmdRegresar = New System.Windows.Forms.Button()
        Me.txtFechaPago = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumEmpleados = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTipoNomina = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDias = New System.Windows.Forms.TextBox()
        Me.col_FECHA_PAGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NOMINA_ID = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Col_Tipo_Nom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DIAS_PERIODO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NEmpleados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_IMPORTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_NSS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Clave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Concepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Dias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ImporteDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.SSTAB.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab2.SuspendLayout()
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEncabezado.SuspendLayout()
        Me.SuspendLayout()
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
        'SSTAB
        '
        Me.SSTAB.Controls.Add(Me.Tab1)
        Me.SSTAB.Controls.Add(Me.Tab2)
        Me.SSTAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTAB.Location = New System.Drawing.Point(0, 0)
        Me.SSTAB.Name = "SSTAB"
        Me.SSTAB.SelectedIndex = 0
        Me.SSTAB.Size = New System.Drawing.Size(1254, 561)
        Me.SSTAB.TabIndex = 21
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.FrameConsultas)
        Me.Tab1.Controls.Add(Me.Grid)
        Me.Tab1.Location = New System.Drawing.Point(4, 26)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(1246, 531)
        Me.Tab1.TabIndex = 0
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameConsultas.Controls.Add(Me.CmdActualizar)
        Me.FrameConsultas.Controls.Add(Me.CmdRefrescar)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.CboBancoConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIniConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFinConsulta)
        Me.FrameConsultas.Controls.Add(Me.CboPeriodoNominaConsulta)
        Me.FrameConsultas.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(3, 444)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1240, 84)
        Me.FrameConsultas.TabIndex = 21
        '
        'CmdActualizar
        '
        Me.CmdActualizar.BackColor = System.Drawing.Color.White
        Me.CmdActualizar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdActualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdActualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdActualizar.Image = CType(resources.GetObject("CmdActualizar.Image"), System.Drawing.Image)
        Me.CmdActualizar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdActualizar.Location = New System.Drawing.Point(538, 26)
        Me.CmdActualizar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdActualizar.Name = "CmdActualizar"
        Me.CmdActualizar.Size = New System.Drawing.Size(105, 49)
        Me.CmdActualizar.TabIndex = 28
        Me.CmdActualizar.Text = "Sincronizar"
        Me.CmdActualizar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdActualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdActualizar.UseVisualStyleBackColor = False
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(669, 25)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.CmdRefrescar.TabIndex = 30
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(326, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(26, 17)
        Me.Label5.TabIndex = 566
        Me.Label5.Text = "De"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(331, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 565
        Me.Label3.Text = "A"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(4, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(48, 17)
        Me.Label10.TabIndex = 509
        Me.Label10.Text = "Banco"
        '
        'CboBancoConsulta
        '
        Me.CboBancoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboBancoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboBancoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBancoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboBancoConsulta.Items.AddRange(New Object() {"TODOS", "BANCOMER", "SCOTIABANK"})
        Me.CboBancoConsulta.Location = New System.Drawing.Point(102, 30)
        Me.CboBancoConsulta.Name = "CboBancoConsulta"
        Me.CboBancoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboBancoConsulta.Size = New System.Drawing.Size(161, 25)
        Me.CboBancoConsulta.TabIndex = 15
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(357, 22)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(110, 23)
        Me.DpFechaIniConsulta.TabIndex = 8
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(357, 49)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(110, 23)
        Me.DpFechaFinConsulta.TabIndex = 9
        '
        'CboPeriodoNominaConsulta
        '
        Me.CboPeriodoNominaConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboPeriodoNominaConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPeriodoNominaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoNominaConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPeriodoNominaConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPeriodoNominaConsulta.Items.AddRange(New Object() {"TODOS", "SEMANAL", "QUINCENAL"})
        Me.CboPeriodoNominaConsulta.Location = New System.Drawing.Point(125, 57)
        Me.CboPeriodoNominaConsulta.Name = "CboPeriodoNominaConsulta"
        Me.CboPeriodoNominaConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPeriodoNominaConsulta.Size = New System.Drawing.Size(138, 25)
        Me.CboPeriodoNominaConsulta.TabIndex = 4
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.FormattingEnabled = True
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(102, 3)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(161, 25)
        Me.CmbId_SucursalConsulta.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 17)
        Me.Label7.TabIndex = 564
        Me.Label7.Text = "Sucursal"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(115, 17)
        Me.Label6.TabIndex = 490
        Me.Label6.Text = "Frecuencia Pago"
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_FECHA_PAGO, Me.Col_NOMINA_ID, Me.Col_Tipo_Nom, Me.Col_DIAS_PERIODO, Me.Col_NEmpleados, Me.Col_IMPORTE})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(3, 3)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.Height = 23
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1240, 439)
        Me.Grid.TabIndex = 1
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.GridDet)
        Me.Tab2.Controls.Add(Me.pnlEncabezado)
        Me.Tab2.Location = New System.Drawing.Point(4, 26)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2.Size = New System.Drawing.Size(1246, 531)
        Me.Tab2.TabIndex = 1
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'GridDet
        '
        Me.GridDet.AllowUserToAddRows = False
        Me.GridDet.AllowUserToDeleteRows = False
        Me.GridDet.BackgroundColor = System.Drawing.Color.White
        Me.GridDet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Numero, Me.Col_NSS, Me.Col_Nombre, Me.Col_Clave, Me.Col_Concepto, Me.Col_Dias, Me.Col_ImporteDet})
        Me.GridDet.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.GridDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridDet.Location = New System.Drawing.Point(3, 106)
        Me.GridDet.Name = "GridDet"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridDet.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GridDet.RowHeadersWidth = 25
        Me.GridDet.RowTemplate.Height = 23
        Me.GridDet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDet.Size = New System.Drawing.Size(1240, 422)
        Me.GridDet.TabIndex = 5
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.BackColor = System.Drawing.Color.White
        Me.pnlEncabezado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEncabezado.Controls.Add(Me.txtDias)
        Me.pnlEncabezado.Controls.Add(Me.Label9)
        Me.pnlEncabezado.Controls.Add(Me.txtTipoNomina)
        Me.pnlEncabezado.Controls.Add(Me.Label8)
        Me.pnlEncabezado.Controls.Add(Me.txtImporte)
        Me.pnlEncabezado.Controls.Add(Me.Label4)
        Me.pnlEncabezado.Controls.Add(Me.txtNumEmpleados)
        Me.pnlEncabezado.Controls.Add(Me.Label2)
        Me.pnlEncabezado.Controls.Add(Me.Label1)
        Me.pnlEncabezado.Controls.Add(Me.txtFechaPago)
        Me.pnlEncabezado.Controls.Add(Me.lblTipoDocto)
        Me.pnlEncabezado.Controls.Add(Me.TxtNomina)
        Me.pnlEncabezado.Controls.Add(Me.cmdRegresar)
        Me.pnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezado.Location = New System.Drawing.Point(3, 3)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(1240, 103)
        Me.pnlEncabezado.TabIndex = 4
        '
        'lblTipoDocto
        '
        Me.lblTipoDocto.BackColor = System.Drawing.Color.Azure
        Me.lblTipoDocto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoDocto.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDocto.ForeColor = System.Drawing.Color.Green
        Me.lblTipoDocto.Location = New System.Drawing.Point(888, 8)
        Me.lblTipoDocto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTipoDocto.Name = "lblTipoDocto"
        Me.lblTipoDocto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoDocto.Size = New System.Drawing.Size(179, 26)
        Me.lblTipoDocto.TabIndex = 591
        Me.lblTipoDocto.Text = "NOMINA"
        Me.lblTipoDocto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TxtNomina
        '
        Me.TxtNomina.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtNomina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNomina.Enabled = False
        Me.TxtNomina.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TxtNomina.Location = New System.Drawing.Point(1061, 11)
        Me.TxtNomina.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNomina.Name = "TxtNomina"
        Me.TxtNomina.Size = New System.Drawing.Size(177, 25)
        Me.TxtNomina.TabIndex = 590
        Me.TxtNomina.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRegresar
        '
        Me.cmdRegresar.BackColor = System.Drawing.Color.White
        Me.cmdRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRegresar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegresar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRegresar.Location = New System.Drawing.Point(1128, 65)
        Me.cmdRegresar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRegresar.Name = "cmdRegresar"
        Me.cmdRegresar.Size = New System.Drawing.Size(107, 32)
        Me.cmdRegresar.TabIndex = 566
        Me.cmdRegresar.Text = "&Regresar"
        Me.cmdRegresar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRegresar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRegresar.UseVisualStyleBackColor = False
        '
        'txtFechaPago
        '
        Me.txtFechaPago.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFechaPago.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFechaPago.Enabled = False
        Me.txtFechaPago.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtFechaPago.Location = New System.Drawing.Point(168, 11)
        Me.txtFechaPago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaPago.Name = "txtFechaPago"
        Me.txtFechaPago.Size = New System.Drawing.Size(177, 25)
        Me.txtFechaPago.TabIndex = 592
        Me.txtFechaPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(58, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 17)
        Me.Label1.TabIndex = 593
        Me.Label1.Text = "Fecha Nomina"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 17)
        Me.Label2.TabIndex = 594
        Me.Label2.Text = "# Empleados "
        '
        'txtNumEmpleados
        '
        Me.txtNumEmpleados.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumEmpleados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumEmpleados.Enabled = False
        Me.txtNumEmpleados.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtNumEmpleados.Location = New System.Drawing.Point(479, 14)
        Me.txtNumEmpleados.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumEmpleados.Name = "txtNumEmpleados"
        Me.txtNumEmpleados.Size = New System.Drawing.Size(177, 25)
        Me.txtNumEmpleados.TabIndex = 595
        Me.txtNumEmpleados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(392, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 17)
        Me.Label4.TabIndex = 596
        Me.Label4.Text = "$ Importe"
        '
        'txtImporte
        '
        Me.txtImporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtImporte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImporte.Enabled = False
        Me.txtImporte.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtImporte.Location = New System.Drawing.Point(479, 57)
        Me.txtImporte.Margin = New System.Windows.Forms.Padding(4)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(177, 25)
        Me.txtImporte.TabIndex = 597
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(58, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 17)
        Me.Label8.TabIndex = 598
        Me.Label8.Text = "Tipo Nomina"
        '
        'txtTipoNomina
        '
        Me.txtTipoNomina.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoNomina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTipoNomina.Enabled = False
        Me.txtTipoNomina.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtTipoNomina.Location = New System.Drawing.Point(168, 57)
        Me.txtTipoNomina.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoNomina.Name = "txtTipoNomina"
        Me.txtTipoNomina.Size = New System.Drawing.Size(177, 25)
        Me.txtTipoNomina.TabIndex = 599
        Me.txtTipoNomina.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(675, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.TabIndex = 600
        Me.Label9.Text = "# Dias  "
        '
        'txtDias
        '
        Me.txtDias.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDias.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDias.Enabled = False
        Me.txtDias.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtDias.Location = New System.Drawing.Point(729, 16)
        Me.txtDias.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDias.Name = "txtDias"
        Me.txtDias.Size = New System.Drawing.Size(99, 25)
        Me.txtDias.TabIndex = 601
        Me.txtDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'col_FECHA_PAGO
        '
        Me.col_FECHA_PAGO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.col_FECHA_PAGO.DataPropertyName = "FECHA_PAGO"
        Me.col_FECHA_PAGO.HeaderText = "Fecha_Pago"
        Me.col_FECHA_PAGO.Name = "col_FECHA_PAGO"
        Me.col_FECHA_PAGO.Width = 117
        '
        'Col_NOMINA_ID
        '
        Me.Col_NOMINA_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NOMINA_ID.DataPropertyName = "NOMINA_ID"
        Me.Col_NOMINA_ID.HeaderText = "Id Nomina"
        Me.Col_NOMINA_ID.Name = "Col_NOMINA_ID"
        Me.Col_NOMINA_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_NOMINA_ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Col_Tipo_Nom
        '
        Me.Col_Tipo_Nom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Tipo_Nom.DataPropertyName = "Tipo_Nom"
        Me.Col_Tipo_Nom.HeaderText = "Tipo Nomina"
        Me.Col_Tipo_Nom.Name = "Col_Tipo_Nom"
        Me.Col_Tipo_Nom.Width = 117
        '
        'Col_DIAS_PERIODO
        '
        Me.Col_DIAS_PERIODO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_DIAS_PERIODO.DataPropertyName = "DIAS_PERIODO"
        Me.Col_DIAS_PERIODO.HeaderText = "Dias Periodo"
        Me.Col_DIAS_PERIODO.Name = "Col_DIAS_PERIODO"
        Me.Col_DIAS_PERIODO.Width = 118
        '
        'Col_NEmpleados
        '
        Me.Col_NEmpleados.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NEmpleados.DataPropertyName = "NEmpleados"
        Me.Col_NEmpleados.HeaderText = "# Emp"
        Me.Col_NEmpleados.Name = "Col_NEmpleados"
        Me.Col_NEmpleados.Width = 77
        '
        'Col_IMPORTE
        '
        Me.Col_IMPORTE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_IMPORTE.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Col_IMPORTE.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col_IMPORTE.HeaderText = "Importe Pagado"
        Me.Col_IMPORTE.Name = "Col_IMPORTE"
        Me.Col_IMPORTE.Width = 126
        '
        'Col_Numero
        '
        Me.Col_Numero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Numero.DataPropertyName = "Numero"
        Me.Col_Numero.HeaderText = "Numero"
        Me.Col_Numero.Name = "Col_Numero"
        Me.Col_Numero.Width = 87
        '
        'Col_NSS
        '
        Me.Col_NSS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_NSS.DataPropertyName = "NSS"
        Me.Col_NSS.HeaderText = "NSS"
        Me.Col_NSS.Name = "Col_NSS"
        Me.Col_NSS.Width = 65
        '
        'Col_Nombre
        '
        Me.Col_Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Nombre.DataPropertyName = "Nombre"
        Me.Col_Nombre.HeaderText = "Nombre"
        Me.Col_Nombre.Name = "Col_Nombre"
        Me.Col_Nombre.Width = 87
        '
        'Col_Clave
        '
        Me.Col_Clave.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Clave.DataPropertyName = "Clave"
        Me.Col_Clave.HeaderText = "Clave"
        Me.Col_Clave.Name = "Col_Clave"
        Me.Col_Clave.Width = 72
        '
        'Col_Concepto
        '
        Me.Col_Concepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Concepto.DataPropertyName = "Concepto"
        Me.Col_Concepto.HeaderText = "Concepto"
        Me.Col_Concepto.Name = "Col_Concepto"
        Me.Col_Concepto.Width = 97
        '
        'Col_Dias
        '
        Me.Col_Dias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_Dias.DataPropertyName = "Dias"
        Me.Col_Dias.HeaderText = "Dias"
        Me.Col_Dias.Name = "Col_Dias"
        Me.Col_Dias.Width = 65
        '
        'Col_ImporteDet
        '
        Me.Col_ImporteDet.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Col_ImporteDet.DataPropertyName = "Importe"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Col_ImporteDet.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_ImporteDet.HeaderText = "Importe"
        Me.Col_ImporteDet.Name = "Col_ImporteDet"
        Me.Col_ImporteDet.Width = 84
        '
        'ErpNominas_Abc_Nomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1254, 561)
        Me.Controls.Add(Me.SSTAB)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ErpNominas_Abc_Nomina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NOMINAS"
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.SSTAB.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab2.ResumeLayout(False)
        CType(Me.GridDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEncabezado.ResumeLayout(False)
        Me.pnlEncabezado.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuAuxiliarGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SSTAB As System.Windows.Forms.TabControl
    Friend WithEvents Tab1 As System.Windows.Forms.TabPage
    Friend WithEvents FrameConsultas As System.Windows.Forms.Panel
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CboBancoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents DpFechaIniConsulta As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaFinConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents CboPeriodoNominaConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents CmbId_SucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents CmdActualizar As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Tab2 As System.Windows.Forms.TabPage
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel
    Public WithEvents lblTipoDocto As System.Windows.Forms.Label
    Friend WithEvents TxtNomina As System.Windows.Forms.TextBox
    Private WithEvents cmdRegresar As System.Windows.Forms.Button
    Friend WithEvents GridDet As System.Windows.Forms.DataGridView
    Friend WithEvents txtFechaPago As System.Windows.Forms.TextBox
    Friend WithEvents txtDias As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTipoNomina As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNumEmpleados As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents col_FECHA_PAGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NOMINA_ID As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Col_Tipo_Nom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DIAS_PERIODO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NEmpleados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_IMPORTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NSS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Clave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Concepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Dias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_ImporteDet As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

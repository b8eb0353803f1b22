<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Lista_Rayas_Aguinaldos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Lista_Rayas_Aguinaldos))
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEncargado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAguinaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboTipoPago = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.BtnGenLayoutScotia = New System.Windows.Forms.Button()
        Me.BtnGenLayoutBancomer = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.BtnResumenNomina = New System.Windows.Forms.Button()
        Me.BtnReporteBancos = New System.Windows.Forms.Button()
        Me.BtnReciboNomina = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblListados = New System.Windows.Forms.Label()
        Me.lblActivos = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel_consultas = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboBancoConsulta = New System.Windows.Forms.ComboBox()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.Panel_inferior.SuspendLayout()
        Me.Panel_consultas.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColClave, Me.ColNombre, Me.ColEncargado, Me.ColTarjeta, Me.ColAguinaldo, Me.ColTotal, Me.ColTipo, Me.ColDepto})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1312, 503)
        Me.Grid.TabIndex = 11
        '
        'ColClave
        '
        Me.ColClave.HeaderText = "Cve_Emp"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.Width = 75
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 300
        '
        'ColEncargado
        '
        Me.ColEncargado.HeaderText = "Puesto"
        Me.ColEncargado.Name = "ColEncargado"
        Me.ColEncargado.Width = 150
        '
        'ColTarjeta
        '
        Me.ColTarjeta.HeaderText = "Tarjeta"
        Me.ColTarjeta.Name = "ColTarjeta"
        '
        'ColAguinaldo
        '
        Me.ColAguinaldo.HeaderText = "Aguinaldo"
        Me.ColAguinaldo.Name = "ColAguinaldo"
        Me.ColAguinaldo.Width = 80
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total_a_Pagar"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 90
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "TipoTrab."
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 80
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColDepto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColDepto.Width = 50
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(1061, 55)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Tipo de pago :"
        '
        'CboTipoPago
        '
        Me.CboTipoPago.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoPago.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoPago.Items.AddRange(New Object() {"TODOS", "TARJETA", "EFECTIVO", "BANCO"})
        Me.CboTipoPago.Location = New System.Drawing.Point(1167, 50)
        Me.CboTipoPago.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoPago.Name = "CboTipoPago"
        Me.CboTipoPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoPago.Size = New System.Drawing.Size(132, 24)
        Me.CboTipoPago.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(763, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(147, 17)
        Me.Label4.TabIndex = 480
        Me.Label4.Text = "Filtrar por empleado  :"
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(909, 11)
        Me.TxtFiltroEmpleado.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(145, 23)
        Me.TxtFiltroEmpleado.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(1060, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(103, 17)
        Me.Label2.TabIndex = 478
        Me.Label2.Text = "Tipo Empleado"
        '
        'LstDeptos
        '
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(163, 6)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(295, 55)
        Me.LstDeptos.TabIndex = 2
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(1167, 10)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(132, 24)
        Me.CboTipoConsulta.TabIndex = 7
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(611, 50)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaFinConsulta.TabIndex = 5
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(611, 11)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(145, 23)
        Me.DpFechaIniConsulta.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(464, 15)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 17)
        Me.Label8.TabIndex = 475
        Me.Label8.Text = "Fecha inicio consulta"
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(13, 6)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.CmdRefrescar.TabIndex = 9
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.BtnExportarAExcel)
        Me.Panel_inferior.Controls.Add(Me.BtnGenLayoutScotia)
        Me.Panel_inferior.Controls.Add(Me.BtnGenLayoutBancomer)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.BtnResumenNomina)
        Me.Panel_inferior.Controls.Add(Me.BtnReporteBancos)
        Me.Panel_inferior.Controls.Add(Me.BtnReciboNomina)
        Me.Panel_inferior.Controls.Add(Me.Label7)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 592)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1312, 98)
        Me.Panel_inferior.TabIndex = 15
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
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(909, 6)
        Me.BtnExportarAExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(147, 62)
        Me.BtnExportarAExcel.TabIndex = 512
        Me.BtnExportarAExcel.Text = "Exportar a E&Xcel"
        Me.BtnExportarAExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnExportarAExcel.UseVisualStyleBackColor = False
        '
        'BtnGenLayoutScotia
        '
        Me.BtnGenLayoutScotia.BackColor = System.Drawing.Color.White
        Me.BtnGenLayoutScotia.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenLayoutScotia.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenLayoutScotia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenLayoutScotia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenLayoutScotia.Image = CType(resources.GetObject("BtnGenLayoutScotia.Image"), System.Drawing.Image)
        Me.BtnGenLayoutScotia.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenLayoutScotia.Location = New System.Drawing.Point(611, 6)
        Me.BtnGenLayoutScotia.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGenLayoutScotia.Name = "BtnGenLayoutScotia"
        Me.BtnGenLayoutScotia.Size = New System.Drawing.Size(147, 62)
        Me.BtnGenLayoutScotia.TabIndex = 19
        Me.BtnGenLayoutScotia.Text = "SCOTIABANK"
        Me.BtnGenLayoutScotia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenLayoutScotia.UseVisualStyleBackColor = False
        '
        'BtnGenLayoutBancomer
        '
        Me.BtnGenLayoutBancomer.BackColor = System.Drawing.Color.White
        Me.BtnGenLayoutBancomer.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenLayoutBancomer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenLayoutBancomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenLayoutBancomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenLayoutBancomer.Image = CType(resources.GetObject("BtnGenLayoutBancomer.Image"), System.Drawing.Image)
        Me.BtnGenLayoutBancomer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenLayoutBancomer.Location = New System.Drawing.Point(461, 6)
        Me.BtnGenLayoutBancomer.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGenLayoutBancomer.Name = "BtnGenLayoutBancomer"
        Me.BtnGenLayoutBancomer.Size = New System.Drawing.Size(147, 62)
        Me.BtnGenLayoutBancomer.TabIndex = 18
        Me.BtnGenLayoutBancomer.Text = "&Bancomer"
        Me.BtnGenLayoutBancomer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenLayoutBancomer.UseVisualStyleBackColor = False
        Me.BtnGenLayoutBancomer.Visible = False
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 71)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1310, 25)
        Me.Barra.TabIndex = 491
        '
        'BtnResumenNomina
        '
        Me.BtnResumenNomina.BackColor = System.Drawing.Color.White
        Me.BtnResumenNomina.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnResumenNomina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnResumenNomina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnResumenNomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnResumenNomina.Image = CType(resources.GetObject("BtnResumenNomina.Image"), System.Drawing.Image)
        Me.BtnResumenNomina.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnResumenNomina.Location = New System.Drawing.Point(163, 6)
        Me.BtnResumenNomina.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnResumenNomina.Name = "BtnResumenNomina"
        Me.BtnResumenNomina.Size = New System.Drawing.Size(147, 62)
        Me.BtnResumenNomina.TabIndex = 16
        Me.BtnResumenNomina.Text = "&Resumen"
        Me.BtnResumenNomina.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnResumenNomina.UseVisualStyleBackColor = False
        '
        'BtnReporteBancos
        '
        Me.BtnReporteBancos.BackColor = System.Drawing.Color.White
        Me.BtnReporteBancos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteBancos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporteBancos.Image = CType(resources.GetObject("BtnReporteBancos.Image"), System.Drawing.Image)
        Me.BtnReporteBancos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteBancos.Location = New System.Drawing.Point(312, 6)
        Me.BtnReporteBancos.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnReporteBancos.Name = "BtnReporteBancos"
        Me.BtnReporteBancos.Size = New System.Drawing.Size(147, 62)
        Me.BtnReporteBancos.TabIndex = 17
        Me.BtnReporteBancos.Text = "Rep Bancos"
        Me.BtnReporteBancos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteBancos.UseVisualStyleBackColor = False
        Me.BtnReporteBancos.Visible = False
        '
        'BtnReciboNomina
        '
        Me.BtnReciboNomina.BackColor = System.Drawing.Color.White
        Me.BtnReciboNomina.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReciboNomina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReciboNomina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReciboNomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReciboNomina.Image = CType(resources.GetObject("BtnReciboNomina.Image"), System.Drawing.Image)
        Me.BtnReciboNomina.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReciboNomina.Location = New System.Drawing.Point(760, 6)
        Me.BtnReciboNomina.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnReciboNomina.Name = "BtnReciboNomina"
        Me.BtnReciboNomina.Size = New System.Drawing.Size(147, 62)
        Me.BtnReciboNomina.TabIndex = 20
        Me.BtnReciboNomina.Text = "&Recibo"
        Me.BtnReciboNomina.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReciboNomina.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(692, 14)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(0, 17)
        Me.Label7.TabIndex = 497
        '
        'LblListados
        '
        Me.LblListados.BackColor = System.Drawing.Color.Transparent
        Me.LblListados.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblListados.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblListados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblListados.Location = New System.Drawing.Point(116, 53)
        Me.LblListados.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblListados.Name = "LblListados"
        Me.LblListados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblListados.Size = New System.Drawing.Size(43, 21)
        Me.LblListados.TabIndex = 501
        Me.LblListados.Text = "0"
        Me.LblListados.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblActivos
        '
        Me.lblActivos.BackColor = System.Drawing.Color.Transparent
        Me.lblActivos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lblActivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActivos.Location = New System.Drawing.Point(116, 31)
        Me.lblActivos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblActivos.Name = "lblActivos"
        Me.lblActivos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActivos.Size = New System.Drawing.Size(44, 21)
        Me.lblActivos.TabIndex = 500
        Me.lblActivos.Text = "0"
        Me.lblActivos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(101, 17)
        Me.Label5.TabIndex = 499
        Me.Label5.Text = "Emp Listados :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(11, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 498
        Me.Label3.Text = "Emp Activos  :"
        '
        'Panel_consultas
        '
        Me.Panel_consultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_consultas.Controls.Add(Me.Label6)
        Me.Panel_consultas.Controls.Add(Me.Label9)
        Me.Panel_consultas.Controls.Add(Me.Label10)
        Me.Panel_consultas.Controls.Add(Me.Label4)
        Me.Panel_consultas.Controls.Add(Me.CboBancoConsulta)
        Me.Panel_consultas.Controls.Add(Me.Label1)
        Me.Panel_consultas.Controls.Add(Me.LblListados)
        Me.Panel_consultas.Controls.Add(Me.lblActivos)
        Me.Panel_consultas.Controls.Add(Me.LstDeptos)
        Me.Panel_consultas.Controls.Add(Me.Label5)
        Me.Panel_consultas.Controls.Add(Me.Label3)
        Me.Panel_consultas.Controls.Add(Me.Label2)
        Me.Panel_consultas.Controls.Add(Me.Label8)
        Me.Panel_consultas.Controls.Add(Me.CboTipoPago)
        Me.Panel_consultas.Controls.Add(Me.DpFechaIniConsulta)
        Me.Panel_consultas.Controls.Add(Me.DpFechaFinConsulta)
        Me.Panel_consultas.Controls.Add(Me.TxtFiltroEmpleado)
        Me.Panel_consultas.Controls.Add(Me.CboTipoConsulta)
        Me.Panel_consultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_consultas.Location = New System.Drawing.Point(0, 506)
        Me.Panel_consultas.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_consultas.Name = "Panel_consultas"
        Me.Panel_consultas.Size = New System.Drawing.Size(1312, 86)
        Me.Panel_consultas.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(464, 54)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 17)
        Me.Label6.TabIndex = 513
        Me.Label6.Text = "Fecha final consulta :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 10)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(150, 17)
        Me.Label9.TabIndex = 512
        Me.Label9.Text = "Filtrar x departamento:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(763, 55)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(144, 17)
        Me.Label10.TabIndex = 511
        Me.Label10.Text = "Filtrar por el BANCO :"
        '
        'CboBancoConsulta
        '
        Me.CboBancoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboBancoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboBancoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBancoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBancoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboBancoConsulta.Items.AddRange(New Object() {"TODOS", "BANCOMER", "SCOTIABANK"})
        Me.CboBancoConsulta.Location = New System.Drawing.Point(909, 50)
        Me.CboBancoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboBancoConsulta.Name = "CboBancoConsulta"
        Me.CboBancoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboBancoConsulta.Size = New System.Drawing.Size(145, 25)
        Me.CboBancoConsulta.TabIndex = 8
        '
        'ErpNominas_Lista_Rayas_Aguinaldos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.Panel_consultas)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ErpNominas_Lista_Rayas_Aguinaldos"
        Me.Text = "LISTA DE AGUINALDOS"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.Panel_inferior.ResumeLayout(False)
        Me.Panel_inferior.PerformLayout()
        Me.Panel_consultas.ResumeLayout(False)
        Me.Panel_consultas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As DataGridView
    Public WithEvents Label1 As Label
    Public WithEvents CboTipoPago As ComboBox
    Public WithEvents Label4 As Label
    Public WithEvents TxtFiltroEmpleado As TextBox
    Public WithEvents Label2 As Label
    Friend WithEvents LstDeptos As ListBox
    Public WithEvents CboTipoConsulta As ComboBox
    Friend WithEvents DpFechaFinConsulta As DateTimePicker
    Friend WithEvents DpFechaIniConsulta As DateTimePicker
    Friend WithEvents Label8 As Label
    Private WithEvents CmdRefrescar As Button
    Friend WithEvents Panel_inferior As Panel
    Private WithEvents BtnGenLayoutScotia As Button
    Private WithEvents BtnGenLayoutBancomer As Button
    Public WithEvents LblListados As Label
    Public WithEvents Barra As ProgressBar
    Public WithEvents lblActivos As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label3 As Label
    Private WithEvents BtnResumenNomina As Button
    Private WithEvents BtnReporteBancos As Button
    Private WithEvents BtnReciboNomina As Button
    Public WithEvents Label7 As Label
    Friend WithEvents ColClave As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColEncargado As DataGridViewTextBoxColumn
    Friend WithEvents ColTarjeta As DataGridViewTextBoxColumn
    Friend WithEvents ColAguinaldo As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewButtonColumn
    Friend WithEvents Panel_consultas As Panel
    Public WithEvents Label10 As Label
    Public WithEvents CboBancoConsulta As ComboBox
    Private WithEvents BtnExportarAExcel As Button
    Public WithEvents Label9 As Label
    Friend WithEvents MenuAuxiliarGrid As ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As ToolStripMenuItem
    Friend WithEvents Label6 As Label
End Class

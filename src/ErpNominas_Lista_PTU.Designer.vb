<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ErpNominas_Lista_PTU
    Inherits System.Windows.Forms.Form

    'Form remplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Lista_PTU))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnGenLayoutScotiabank = New System.Windows.Forms.Button()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.FrameConsultas = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.LblListados = New System.Windows.Forms.TextBox()
        Me.LblActivos = New System.Windows.Forms.TextBox()
        Me.CboOrdenConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboBancoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboPeriodoNominaConsulta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboTipoPago = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubdepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVerPercepciones = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.Panel_inferior.SuspendLayout()
        Me.FrameConsultas.SuspendLayout()
        Me.SuspendLayout()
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(766, 4)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(82, 38)
        Me.CmdRefrescar.TabIndex = 30
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEmpleado, Me.ColNombre, Me.ColDepto, Me.ColSubdepartamento, Me.ColPuesto, Me.ColPercepciones, Me.ColTotal, Me.ColVerPercepciones, Me.ColTipo, Me.ColTipoPago, Me.ColBanco, Me.ColEstatus, Me.ColId_empresa, Me.ColId_Sucursal})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(2)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.Height = 23
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1223, 281)
        Me.Grid.TabIndex = 0
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.SubMenuExportarTablaAMicrosoftExcel, Me.ModoDeSeleccionDeRegistrosToolStripMenuItem})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(338, 94)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(337, 30)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        '
        'SubMenuExportarTablaAMicrosoftExcel
        '
        Me.SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), System.Drawing.Image)
        Me.SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        Me.SubMenuExportarTablaAMicrosoftExcel.Size = New System.Drawing.Size(337, 30)
        Me.SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        '
        'ModoDeSeleccionDeRegistrosToolStripMenuItem
        '
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuSeleccionPorCelda, Me.SubMenuSeleccionarPorFilaCompleta})
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New System.Drawing.Size(337, 30)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Text = "Modo de seleccion de registros"
        '
        'SubMenuSeleccionPorCelda
        '
        Me.SubMenuSeleccionPorCelda.Image = CType(resources.GetObject("SubMenuSeleccionPorCelda.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionPorCelda.Name = "SubMenuSeleccionPorCelda"
        Me.SubMenuSeleccionPorCelda.Size = New System.Drawing.Size(324, 30)
        Me.SubMenuSeleccionPorCelda.Text = "Seleccionar por celda libre"
        '
        'SubMenuSeleccionarPorFilaCompleta
        '
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = True
        Me.SubMenuSeleccionarPorFilaCompleta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SubMenuSeleccionarPorFilaCompleta.Image = CType(resources.GetObject("SubMenuSeleccionarPorFilaCompleta.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionarPorFilaCompleta.Name = "SubMenuSeleccionarPorFilaCompleta"
        Me.SubMenuSeleccionarPorFilaCompleta.Size = New System.Drawing.Size(324, 30)
        Me.SubMenuSeleccionarPorFilaCompleta.Text = "Seleccionar por fila completa"
        '
        'BtnGenLayoutScotiabank
        '
        Me.BtnGenLayoutScotiabank.BackColor = System.Drawing.Color.White
        Me.BtnGenLayoutScotiabank.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGenLayoutScotiabank.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGenLayoutScotiabank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenLayoutScotiabank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenLayoutScotiabank.Image = CType(resources.GetObject("BtnGenLayoutScotiabank.Image"), System.Drawing.Image)
        Me.BtnGenLayoutScotiabank.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenLayoutScotiabank.Location = New System.Drawing.Point(511, 4)
        Me.BtnGenLayoutScotiabank.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnGenLayoutScotiabank.Name = "BtnGenLayoutScotiabank"
        Me.BtnGenLayoutScotiabank.Size = New System.Drawing.Size(82, 38)
        Me.BtnGenLayoutScotiabank.TabIndex = 27
        Me.BtnGenLayoutScotiabank.Text = "Layout Scotiabank"
        Me.BtnGenLayoutScotiabank.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenLayoutScotiabank.UseVisualStyleBackColor = False
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.BtnGenLayoutScotiabank)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 388)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1223, 62)
        Me.Panel_inferior.TabIndex = 20
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 45)
        Me.Barra.Margin = New System.Windows.Forms.Padding(2)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1221, 15)
        Me.Barra.TabIndex = 34
        '
        'FrameConsultas
        '
        Me.FrameConsultas.BackColor = System.Drawing.Color.White
        Me.FrameConsultas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameConsultas.Controls.Add(Me.Label28)
        Me.FrameConsultas.Controls.Add(Me.CboTipoConsulta)
        Me.FrameConsultas.Controls.Add(Me.LblListados)
        Me.FrameConsultas.Controls.Add(Me.LblActivos)
        Me.FrameConsultas.Controls.Add(Me.CboOrdenConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label2)
        Me.FrameConsultas.Controls.Add(Me.Label26)
        Me.FrameConsultas.Controls.Add(Me.LstDeptos)
        Me.FrameConsultas.Controls.Add(Me.Label10)
        Me.FrameConsultas.Controls.Add(Me.CboBancoConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaIniConsulta)
        Me.FrameConsultas.Controls.Add(Me.DpFechaFinConsulta)
        Me.FrameConsultas.Controls.Add(Me.TxtFiltroEmpleado)
        Me.FrameConsultas.Controls.Add(Me.Label4)
        Me.FrameConsultas.Controls.Add(Me.CboPeriodoNominaConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label5)
        Me.FrameConsultas.Controls.Add(Me.Label1)
        Me.FrameConsultas.Controls.Add(Me.CboTipoPago)
        Me.FrameConsultas.Controls.Add(Me.Label3)
        Me.FrameConsultas.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.FrameConsultas.Controls.Add(Me.Label7)
        Me.FrameConsultas.Controls.Add(Me.Label6)
        Me.FrameConsultas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameConsultas.Location = New System.Drawing.Point(0, 285)
        Me.FrameConsultas.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameConsultas.Name = "FrameConsultas"
        Me.FrameConsultas.Size = New System.Drawing.Size(1223, 103)
        Me.FrameConsultas.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(503, 34)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(151, 20)
        Me.Label28.TabIndex = 515
        Me.Label28.Text = "Tipo de empleado :"
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(659, 33)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(139, 28)
        Me.CboTipoConsulta.TabIndex = 10
        '
        'LblListados
        '
        Me.LblListados.AcceptsReturn = True
        Me.LblListados.BackColor = System.Drawing.Color.White
        Me.LblListados.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LblListados.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblListados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblListados.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblListados.Location = New System.Drawing.Point(1173, 43)
        Me.LblListados.Margin = New System.Windows.Forms.Padding(2)
        Me.LblListados.MaxLength = 100
        Me.LblListados.Name = "LblListados"
        Me.LblListados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblListados.Size = New System.Drawing.Size(38, 26)
        Me.LblListados.TabIndex = 18
        Me.LblListados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblActivos
        '
        Me.LblActivos.AcceptsReturn = True
        Me.LblActivos.BackColor = System.Drawing.Color.White
        Me.LblActivos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LblActivos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LblActivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblActivos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblActivos.Location = New System.Drawing.Point(1173, 14)
        Me.LblActivos.Margin = New System.Windows.Forms.Padding(2)
        Me.LblActivos.MaxLength = 100
        Me.LblActivos.Name = "LblActivos"
        Me.LblActivos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblActivos.Size = New System.Drawing.Size(38, 28)
        Me.LblActivos.TabIndex = 17
        Me.LblActivos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboOrdenConsulta
        '
        Me.CboOrdenConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboOrdenConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboOrdenConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOrdenConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboOrdenConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboOrdenConsulta.Items.AddRange(New Object() {"NOMBRE", "EMPLEADO"})
        Me.CboOrdenConsulta.Location = New System.Drawing.Point(659, 66)
        Me.CboOrdenConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.CboOrdenConsulta.Name = "CboOrdenConsulta"
        Me.CboOrdenConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboOrdenConsulta.Size = New System.Drawing.Size(139, 28)
        Me.CboOrdenConsulta.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(348, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(166, 20)
        Me.Label2.TabIndex = 518
        Me.Label2.Text = "Periodo de la nomina"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(486, 67)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(166, 20)
        Me.Label26.TabIndex = 517
        Me.Label26.Text = "Orden empleados    :"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 20
        Me.LstDeptos.Location = New System.Drawing.Point(176, 4)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(2)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(168, 84)
        Me.LstDeptos.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(802, 69)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(175, 20)
        Me.Label10.TabIndex = 509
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
        Me.CboBancoConsulta.Location = New System.Drawing.Point(995, 66)
        Me.CboBancoConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.CboBancoConsulta.Name = "CboBancoConsulta"
        Me.CboBancoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboBancoConsulta.Size = New System.Drawing.Size(84, 28)
        Me.CboBancoConsulta.TabIndex = 15
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(352, 28)
        Me.DpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(120, 26)
        Me.DpFechaIniConsulta.TabIndex = 8
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(352, 58)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(120, 26)
        Me.DpFechaFinConsulta.TabIndex = 9
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(995, 5)
        Me.TxtFiltroEmpleado.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(84, 28)
        Me.TxtFiltroEmpleado.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(803, 13)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(174, 20)
        Me.Label4.TabIndex = 480
        Me.Label4.Text = "Busqueda general     :"
        '
        'CboPeriodoNominaConsulta
        '
        Me.CboPeriodoNominaConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboPeriodoNominaConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPeriodoNominaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoNominaConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPeriodoNominaConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPeriodoNominaConsulta.Items.AddRange(New Object() {"TODOS", "SEMANAL", "QUINCENAL"})
        Me.CboPeriodoNominaConsulta.Location = New System.Drawing.Point(659, 0)
        Me.CboPeriodoNominaConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.CboPeriodoNominaConsulta.Name = "CboPeriodoNominaConsulta"
        Me.CboPeriodoNominaConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPeriodoNominaConsulta.Size = New System.Drawing.Size(139, 28)
        Me.CboPeriodoNominaConsulta.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(1083, 44)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(88, 20)
        Me.Label5.TabIndex = 483
        Me.Label5.Text = "Listados  :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(802, 40)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(131, 20)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Forma de pago :"
        '
        'CboTipoPago
        '
        Me.CboTipoPago.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoPago.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoPago.Items.AddRange(New Object() {"TODOS", "EFECTIVO", "BANCO"})
        Me.CboTipoPago.Location = New System.Drawing.Point(995, 37)
        Me.CboTipoPago.Margin = New System.Windows.Forms.Padding(2)
        Me.CboTipoPago.Name = "CboTipoPago"
        Me.CboTipoPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoPago.Size = New System.Drawing.Size(84, 28)
        Me.CboTipoPago.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(1087, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(84, 20)
        Me.Label3.TabIndex = 482
        Me.Label3.Text = "Activos   :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.FormattingEnabled = True
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(2, 30)
        Me.CmbId_SucursalConsulta.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(170, 28)
        Me.CmbId_SucursalConsulta.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 3)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 20)
        Me.Label7.TabIndex = 564
        Me.Label7.Text = "Sucursal  :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(547, 3)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(102, 20)
        Me.Label6.TabIndex = 490
        Me.Label6.Text = "Frecuencia :"
        '
        'ColEmpleado
        '
        Me.ColEmpleado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEmpleado.Frozen = True
        Me.ColEmpleado.HeaderText = "Empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.Width = 119
        '
        'ColNombre
        '
        Me.ColNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombre.Frozen = True
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 191
        '
        'ColDepto
        '
        Me.ColDepto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 90
        '
        'ColSubdepartamento
        '
        Me.ColSubdepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColSubdepartamento.HeaderText = "Sub_Departamento"
        Me.ColSubdepartamento.Name = "ColSubdepartamento"
        Me.ColSubdepartamento.Width = 189
        '
        'ColPuesto
        '
        Me.ColPuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPuesto.HeaderText = "Puesto actual"
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 135
        '
        'ColPercepciones
        '
        Me.ColPercepciones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColPercepciones.HeaderText = "Percepciones"
        Me.ColPercepciones.Name = "ColPercepciones"
        Me.ColPercepciones.Width = 147
        '
        'ColTotal
        '
        Me.ColTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTotal.HeaderText = "Total_Pagar"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 135
        '
        'ColVerPercepciones
        '
        Me.ColVerPercepciones.HeaderText = "VPerce"
        Me.ColVerPercepciones.Name = "ColVerPercepciones"
        Me.ColVerPercepciones.Width = 55
        '
        'ColTipo
        '
        Me.ColTipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipo.HeaderText = "Tipo_emp"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 118
        '
        'ColTipoPago
        '
        Me.ColTipoPago.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColTipoPago.HeaderText = "Tipo_pago"
        Me.ColTipoPago.Name = "ColTipoPago"
        Me.ColTipoPago.Width = 122
        '
        'ColBanco
        '
        Me.ColBanco.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColBanco.HeaderText = "Banco"
        Me.ColBanco.Name = "ColBanco"
        Me.ColBanco.Width = 93
        '
        'ColEstatus
        '
        Me.ColEstatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Visible = False
        Me.ColEstatus.Width = 102
        '
        'ColId_empresa
        '
        Me.ColId_empresa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_empresa.HeaderText = "Id_empresa"
        Me.ColId_empresa.Name = "ColId_empresa"
        Me.ColId_empresa.Width = 132
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 133
        '
        'ErpNominas_Lista_PTU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1223, 450)
        Me.Controls.Add(Me.FrameConsultas)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.Grid)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ErpNominas_Lista_PTU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LISTA DE RAYAS"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.Panel_inferior.ResumeLayout(False)
        Me.FrameConsultas.ResumeLayout(False)
        Me.FrameConsultas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents CmdRefrescar As Button
    Friend WithEvents Grid As DataGridView
    Private WithEvents BtnGenLayoutScotiabank As Button
    Friend WithEvents Panel_inferior As Panel
    Public WithEvents Barra As ProgressBar
    Friend WithEvents FrameConsultas As Panel
    Public WithEvents LblListados As TextBox
    Public WithEvents LblActivos As TextBox
    Public WithEvents CboOrdenConsulta As ComboBox
    Public WithEvents Label2 As Label
    Friend WithEvents Label26 As Label
    Public WithEvents CboTipoConsulta As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents LstDeptos As ListBox
    Public WithEvents Label10 As Label
    Public WithEvents CboBancoConsulta As ComboBox
    Friend WithEvents DpFechaIniConsulta As DateTimePicker
    Friend WithEvents DpFechaFinConsulta As DateTimePicker
    Public WithEvents Label6 As Label
    Public WithEvents TxtFiltroEmpleado As TextBox
    Public WithEvents Label4 As Label
    Public WithEvents CboPeriodoNominaConsulta As ComboBox
    Public WithEvents Label5 As Label
    Public WithEvents Label1 As Label
    Public WithEvents CboTipoPago As ComboBox
    Public WithEvents Label3 As Label
    Friend WithEvents MenuAuxiliarGrid As ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As ToolStripMenuItem
    Friend WithEvents Label7 As Label
    Friend WithEvents CmbId_SucursalConsulta As ComboBox
    Friend WithEvents ColEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColSubdepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As DataGridViewTextBoxColumn
    Friend WithEvents ColPercepciones As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColVerPercepciones As DataGridViewButtonColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoPago As DataGridViewTextBoxColumn
    Friend WithEvents ColBanco As DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As DataGridViewTextBoxColumn
    Friend WithEvents ColId_empresa As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Registro_Asistencias_Multiple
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Registro_Asistencias_Multiple))
        ChkAnticipos = New RadioButton()
        Label1 = New Label()
        DpFecha = New DateTimePicker()
        Grid = New DataGridView()
        ColContador = New DataGridViewTextBoxColumn()
        ColChkAsistencia = New DataGridViewCheckBoxColumn()
        ColId_Empresa = New DataGridViewTextBoxColumn()
        ColId_Sucursal = New DataGridViewTextBoxColumn()
        ColEmpleado = New DataGridViewTextBoxColumn()
        ColNombre = New DataGridViewTextBoxColumn()
        ColDepartamento = New DataGridViewTextBoxColumn()
        NomDepto = New DataGridViewTextBoxColumn()
        ColTipoTrabajador = New DataGridViewTextBoxColumn()
        ColPuesto = New DataGridViewTextBoxColumn()
        ColAsist = New DataGridViewTextBoxColumn()
        ColAnti = New DataGridViewTextBoxColumn()
        ColFest = New DataGridViewTextBoxColumn()
        ColDomi = New DataGridViewTextBoxColumn()
        CmdAceptar = New Button()
        CmdRefrescar = New Button()
        Panel_inferior = New Panel()
        ChkDomingo = New RadioButton()
        ChkFestivo = New RadioButton()
        ChkSoloEmpleadosSinAsistencias = New CheckBox()
        ChkAsistencia = New RadioButton()
        BtnActivacionMultiple = New Button()
        Label2 = New Label()
        Barra = New ProgressBar()
        Label11 = New Label()
        Label21 = New Label()
        LstDeptos = New ListBox()
        Label29 = New Label()
        Label28 = New Label()
        CmbOrdenConsulta = New ComboBox()
        Label10 = New Label()
        TxtNombreConsulta = New TextBox()
        CboTipoConsulta = New ComboBox()
        CmbId_SucursalConsulta = New ComboBox()
        CboPuestoConsulta = New ComboBox()
        Label26 = New Label()
        CType(Grid, ComponentModel.ISupportInitialize).BeginInit()
        Panel_inferior.SuspendLayout()
        SuspendLayout()
        ' 
        ' ChkAnticipos
        ' 
        ChkAnticipos.AutoSize = True
        ChkAnticipos.Location = New Point(307, 114)
        ChkAnticipos.Margin = New Padding(4)
        ChkAnticipos.Name = "ChkAnticipos"
        ChkAnticipos.Size = New Size(133, 21)
        ChkAnticipos.TabIndex = 21
        ChkAnticipos.Text = "Marcar anticipos"
        ChkAnticipos.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = Color.Transparent
        Label1.Cursor = Cursors.Default
        Label1.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = SystemColors.ControlText
        Label1.Location = New Point(960, 53)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.RightToLeft = RightToLeft.No
        Label1.Size = New Size(134, 17)
        Label1.TabIndex = 85
        Label1.Text = "Fecha para registrar:"
        ' 
        ' DpFecha
        ' 
        DpFecha.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DpFecha.Format = DateTimePickerFormat.[Short]
        DpFecha.Location = New Point(957, 78)
        DpFecha.Margin = New Padding(4)
        DpFecha.Name = "DpFecha"
        DpFecha.Size = New Size(152, 24)
        DpFecha.TabIndex = 10
        ' 
        ' Grid
        ' 
        Grid.AllowUserToAddRows = False
        Grid.AllowUserToDeleteRows = False
        Grid.BackgroundColor = Color.White
        Grid.BorderStyle = BorderStyle.Fixed3D
        Grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Grid.Columns.AddRange(New DataGridViewColumn() {ColContador, ColChkAsistencia, ColId_Empresa, ColId_Sucursal, ColEmpleado, ColNombre, ColDepartamento, NomDepto, ColTipoTrabajador, ColPuesto, ColAsist, ColAnti, ColFest, ColDomi})
        Grid.Dock = DockStyle.Top
        Grid.EditMode = DataGridViewEditMode.EditOnKeystroke
        Grid.Location = New Point(0, 0)
        Grid.Margin = New Padding(4)
        Grid.Name = "Grid"
        Grid.RowHeadersWidth = 25
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid.Size = New Size(1579, 542)
        Grid.TabIndex = 79
        ' 
        ' ColContador
        ' 
        ColContador.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ColContador.HeaderText = "#"
        ColContador.Name = "ColContador"
        ColContador.Width = 45
        ' 
        ' ColChkAsistencia
        ' 
        ColChkAsistencia.HeaderText = "Chk"
        ColChkAsistencia.Name = "ColChkAsistencia"
        ColChkAsistencia.Width = 40
        ' 
        ' ColId_Empresa
        ' 
        ColId_Empresa.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ColId_Empresa.HeaderText = "Id_Empresa"
        ColId_Empresa.Name = "ColId_Empresa"
        ColId_Empresa.Width = 112
        ' 
        ' ColId_Sucursal
        ' 
        ColId_Sucursal.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ColId_Sucursal.HeaderText = "Id_Sucursal"
        ColId_Sucursal.Name = "ColId_Sucursal"
        ColId_Sucursal.Width = 111
        ' 
        ' ColEmpleado
        ' 
        ColEmpleado.HeaderText = "Empleado"
        ColEmpleado.Name = "ColEmpleado"
        ColEmpleado.ReadOnly = True
        ColEmpleado.Width = 65
        ' 
        ' ColNombre
        ' 
        ColNombre.HeaderText = "Nombre completo del empleado"
        ColNombre.Name = "ColNombre"
        ColNombre.ReadOnly = True
        ColNombre.Width = 250
        ' 
        ' ColDepartamento
        ' 
        ColDepartamento.HeaderText = "Depto"
        ColDepartamento.Name = "ColDepartamento"
        ColDepartamento.ReadOnly = True
        ColDepartamento.Width = 50
        ' 
        ' NomDepto
        ' 
        NomDepto.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        NomDepto.HeaderText = "Nombre_Departamento"
        NomDepto.MinimumWidth = 100
        NomDepto.Name = "NomDepto"
        NomDepto.ReadOnly = True
        NomDepto.Width = 185
        ' 
        ' ColTipoTrabajador
        ' 
        ColTipoTrabajador.HeaderText = "Tipo"
        ColTipoTrabajador.Name = "ColTipoTrabajador"
        ColTipoTrabajador.ReadOnly = True
        ColTipoTrabajador.Width = 75
        ' 
        ' ColPuesto
        ' 
        ColPuesto.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ColPuesto.HeaderText = "Puesto_actual"
        ColPuesto.Name = "ColPuesto"
        ColPuesto.Width = 127
        ' 
        ' ColAsist
        ' 
        ColAsist.HeaderText = "Asist"
        ColAsist.Name = "ColAsist"
        ColAsist.Width = 50
        ' 
        ' ColAnti
        ' 
        ColAnti.HeaderText = "Anti"
        ColAnti.Name = "ColAnti"
        ColAnti.Width = 50
        ' 
        ' ColFest
        ' 
        ColFest.HeaderText = "Fest"
        ColFest.Name = "ColFest"
        ColFest.Width = 50
        ' 
        ' ColDomi
        ' 
        ColDomi.HeaderText = "Domi"
        ColDomi.Name = "ColDomi"
        ColDomi.Width = 50
        ' 
        ' CmdAceptar
        ' 
        CmdAceptar.BackColor = Color.White
        CmdAceptar.BackgroundImageLayout = ImageLayout.Stretch
        CmdAceptar.FlatAppearance.BorderColor = Color.Silver
        CmdAceptar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdAceptar.FlatStyle = FlatStyle.Flat
        CmdAceptar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), Image)
        CmdAceptar.ImageAlign = ContentAlignment.TopCenter
        CmdAceptar.Location = New Point(1264, 43)
        CmdAceptar.Margin = New Padding(4)
        CmdAceptar.Name = "CmdAceptar"
        CmdAceptar.Size = New Size(147, 62)
        CmdAceptar.TabIndex = 12
        CmdAceptar.Text = "Registrar Movtos"
        CmdAceptar.TextAlign = ContentAlignment.BottomCenter
        CmdAceptar.UseVisualStyleBackColor = False
        ' 
        ' CmdRefrescar
        ' 
        CmdRefrescar.BackColor = Color.White
        CmdRefrescar.FlatAppearance.BorderColor = Color.Silver
        CmdRefrescar.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        CmdRefrescar.FlatStyle = FlatStyle.Flat
        CmdRefrescar.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), Image)
        CmdRefrescar.ImageAlign = ContentAlignment.TopCenter
        CmdRefrescar.Location = New Point(1115, 43)
        CmdRefrescar.Margin = New Padding(4)
        CmdRefrescar.Name = "CmdRefrescar"
        CmdRefrescar.Size = New Size(147, 62)
        CmdRefrescar.TabIndex = 11
        CmdRefrescar.Text = "&Refrescar"
        CmdRefrescar.TextAlign = ContentAlignment.BottomCenter
        CmdRefrescar.UseVisualStyleBackColor = False
        ' 
        ' Panel_inferior
        ' 
        Panel_inferior.BorderStyle = BorderStyle.FixedSingle
        Panel_inferior.Controls.Add(ChkDomingo)
        Panel_inferior.Controls.Add(ChkFestivo)
        Panel_inferior.Controls.Add(ChkSoloEmpleadosSinAsistencias)
        Panel_inferior.Controls.Add(ChkAsistencia)
        Panel_inferior.Controls.Add(BtnActivacionMultiple)
        Panel_inferior.Controls.Add(Label2)
        Panel_inferior.Controls.Add(Barra)
        Panel_inferior.Controls.Add(ChkAnticipos)
        Panel_inferior.Controls.Add(Label1)
        Panel_inferior.Controls.Add(CmdAceptar)
        Panel_inferior.Controls.Add(DpFecha)
        Panel_inferior.Controls.Add(CmdRefrescar)
        Panel_inferior.Controls.Add(Label11)
        Panel_inferior.Controls.Add(Label21)
        Panel_inferior.Controls.Add(LstDeptos)
        Panel_inferior.Controls.Add(Label29)
        Panel_inferior.Controls.Add(Label28)
        Panel_inferior.Controls.Add(CmbOrdenConsulta)
        Panel_inferior.Controls.Add(Label10)
        Panel_inferior.Controls.Add(TxtNombreConsulta)
        Panel_inferior.Controls.Add(CboTipoConsulta)
        Panel_inferior.Controls.Add(CmbId_SucursalConsulta)
        Panel_inferior.Controls.Add(CboPuestoConsulta)
        Panel_inferior.Controls.Add(Label26)
        Panel_inferior.Dock = DockStyle.Bottom
        Panel_inferior.Location = New Point(0, 545)
        Panel_inferior.Margin = New Padding(4)
        Panel_inferior.Name = "Panel_inferior"
        Panel_inferior.Size = New Size(1579, 145)
        Panel_inferior.TabIndex = 81
        ' 
        ' ChkDomingo
        ' 
        ChkDomingo.AutoSize = True
        ChkDomingo.Location = New Point(665, 113)
        ChkDomingo.Margin = New Padding(4)
        ChkDomingo.Name = "ChkDomingo"
        ChkDomingo.Size = New Size(131, 21)
        ChkDomingo.TabIndex = 23
        ChkDomingo.Text = "Marcar domingo"
        ChkDomingo.UseVisualStyleBackColor = True
        ' 
        ' ChkFestivo
        ' 
        ChkFestivo.AutoSize = True
        ChkFestivo.Location = New Point(453, 114)
        ChkFestivo.Margin = New Padding(4)
        ChkFestivo.Name = "ChkFestivo"
        ChkFestivo.Size = New Size(194, 21)
        ChkFestivo.TabIndex = 22
        ChkFestivo.Text = "Marcar el dia como festivo"
        ChkFestivo.UseVisualStyleBackColor = True
        ' 
        ' ChkSoloEmpleadosSinAsistencias
        ' 
        ChkSoloEmpleadosSinAsistencias.AutoSize = True
        ChkSoloEmpleadosSinAsistencias.Location = New Point(959, 11)
        ChkSoloEmpleadosSinAsistencias.Margin = New Padding(4)
        ChkSoloEmpleadosSinAsistencias.Name = "ChkSoloEmpleadosSinAsistencias"
        ChkSoloEmpleadosSinAsistencias.Size = New Size(613, 21)
        ChkSoloEmpleadosSinAsistencias.TabIndex = 9
        ChkSoloEmpleadosSinAsistencias.Text = "Mostrar solo empleados sin asistencia o anticipos registrados en la fecha base seleccionada"
        ChkSoloEmpleadosSinAsistencias.UseVisualStyleBackColor = True
        ' 
        ' ChkAsistencia
        ' 
        ChkAsistencia.AutoSize = True
        ChkAsistencia.Checked = True
        ChkAsistencia.Location = New Point(152, 114)
        ChkAsistencia.Margin = New Padding(4)
        ChkAsistencia.Name = "ChkAsistencia"
        ChkAsistencia.Size = New Size(141, 21)
        ChkAsistencia.TabIndex = 20
        ChkAsistencia.TabStop = True
        ChkAsistencia.Text = "Marcar Asistencia"
        ChkAsistencia.UseVisualStyleBackColor = True
        ' 
        ' BtnActivacionMultiple
        ' 
        BtnActivacionMultiple.BackColor = Color.LightGreen
        BtnActivacionMultiple.BackgroundImageLayout = ImageLayout.Stretch
        BtnActivacionMultiple.FlatAppearance.BorderColor = Color.Silver
        BtnActivacionMultiple.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BtnActivacionMultiple.FlatStyle = FlatStyle.Flat
        BtnActivacionMultiple.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        BtnActivacionMultiple.ImageAlign = ContentAlignment.TopCenter
        BtnActivacionMultiple.Location = New Point(804, 110)
        BtnActivacionMultiple.Margin = New Padding(4)
        BtnActivacionMultiple.Name = "BtnActivacionMultiple"
        BtnActivacionMultiple.Size = New Size(149, 27)
        BtnActivacionMultiple.TabIndex = 24
        BtnActivacionMultiple.Text = "Activar Todos"
        BtnActivacionMultiple.TextAlign = ContentAlignment.BottomCenter
        BtnActivacionMultiple.UseVisualStyleBackColor = False
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = Color.Transparent
        Label2.Cursor = Cursors.Default
        Label2.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = SystemColors.ControlText
        Label2.Location = New Point(13, 117)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.RightToLeft = RightToLeft.No
        Label2.Size = New Size(125, 17)
        Label2.TabIndex = 563
        Label2.Text = "Tipo mov registrar:"
        ' 
        ' Barra
        ' 
        Barra.ForeColor = Color.LightBlue
        Barra.Location = New Point(957, 111)
        Barra.Margin = New Padding(4)
        Barra.Name = "Barra"
        Barra.Size = New Size(603, 27)
        Barra.TabIndex = 25
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label11.Location = New Point(304, 80)
        Label11.Margin = New Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(144, 17)
        Label11.TabIndex = 75
        Label11.Text = "Filtrar por puesto      :"
        ' 
        ' Label21
        ' 
        Label21.AutoSize = True
        Label21.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label21.Location = New Point(7, 80)
        Label21.Margin = New Padding(4, 0, 4, 0)
        Label21.Name = "Label21"
        Label21.Size = New Size(141, 17)
        Label21.TabIndex = 77
        Label21.Text = "Orden de empleados"
        ' 
        ' LstDeptos
        ' 
        LstDeptos.BackColor = Color.White
        LstDeptos.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LstDeptos.FormattingEnabled = True
        LstDeptos.ItemHeight = 17
        LstDeptos.Location = New Point(660, 4)
        LstDeptos.Margin = New Padding(4)
        LstDeptos.Name = "LstDeptos"
        LstDeptos.SelectionMode = SelectionMode.MultiSimple
        LstDeptos.Size = New Size(292, 89)
        LstDeptos.TabIndex = 8
        ' 
        ' Label29
        ' 
        Label29.AutoSize = True
        Label29.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label29.Location = New Point(12, 71)
        Label29.Margin = New Padding(4, 0, 4, 0)
        Label29.Name = "Label29"
        Label29.Size = New Size(12, 17)
        Label29.TabIndex = 73
        Label29.Text = "."
        ' 
        ' Label28
        ' 
        Label28.AutoSize = True
        Label28.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label28.Location = New Point(7, 46)
        Label28.Margin = New Padding(4, 0, 4, 0)
        Label28.Name = "Label28"
        Label28.Size = New Size(142, 17)
        Label28.TabIndex = 72
        Label28.Text = "Tipo de empleado    :"
        ' 
        ' CmbOrdenConsulta
        ' 
        CmbOrdenConsulta.BackColor = Color.LightBlue
        CmbOrdenConsulta.Cursor = Cursors.Default
        CmbOrdenConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CmbOrdenConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmbOrdenConsulta.ForeColor = SystemColors.WindowText
        CmbOrdenConsulta.Items.AddRange(New Object() {"EMPLEADO", "NOMBRE"})
        CmbOrdenConsulta.Location = New Point(152, 75)
        CmbOrdenConsulta.Margin = New Padding(4)
        CmbOrdenConsulta.Name = "CmbOrdenConsulta"
        CmbOrdenConsulta.RightToLeft = RightToLeft.No
        CmbOrdenConsulta.Size = New Size(145, 25)
        CmbOrdenConsulta.TabIndex = 4
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label10.Location = New Point(7, 10)
        Label10.Margin = New Padding(4, 0, 4, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(142, 17)
        Label10.TabIndex = 74
        Label10.Text = "Buscar empleado     :"
        ' 
        ' TxtNombreConsulta
        ' 
        TxtNombreConsulta.AcceptsReturn = True
        TxtNombreConsulta.BackColor = Color.LightBlue
        TxtNombreConsulta.CharacterCasing = CharacterCasing.Upper
        TxtNombreConsulta.Cursor = Cursors.IBeam
        TxtNombreConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TxtNombreConsulta.ForeColor = SystemColors.WindowText
        TxtNombreConsulta.Location = New Point(152, 6)
        TxtNombreConsulta.Margin = New Padding(4)
        TxtNombreConsulta.MaxLength = 50
        TxtNombreConsulta.Name = "TxtNombreConsulta"
        TxtNombreConsulta.RightToLeft = RightToLeft.No
        TxtNombreConsulta.Size = New Size(145, 23)
        TxtNombreConsulta.TabIndex = 2
        ' 
        ' CboTipoConsulta
        ' 
        CboTipoConsulta.BackColor = Color.LightBlue
        CboTipoConsulta.Cursor = Cursors.Default
        CboTipoConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CboTipoConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CboTipoConsulta.ForeColor = SystemColors.WindowText
        CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        CboTipoConsulta.Location = New Point(152, 41)
        CboTipoConsulta.Margin = New Padding(4)
        CboTipoConsulta.Name = "CboTipoConsulta"
        CboTipoConsulta.RightToLeft = RightToLeft.No
        CboTipoConsulta.Size = New Size(145, 25)
        CboTipoConsulta.TabIndex = 3
        ' 
        ' CmbId_SucursalConsulta
        ' 
        CmbId_SucursalConsulta.BackColor = Color.LightBlue
        CmbId_SucursalConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CmbId_SucursalConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CmbId_SucursalConsulta.FormattingEnabled = True
        CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        CmbId_SucursalConsulta.Location = New Point(449, 41)
        CmbId_SucursalConsulta.Margin = New Padding(4)
        CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        CmbId_SucursalConsulta.Size = New Size(205, 25)
        CmbId_SucursalConsulta.TabIndex = 6
        ' 
        ' CboPuestoConsulta
        ' 
        CboPuestoConsulta.BackColor = Color.LightBlue
        CboPuestoConsulta.Cursor = Cursors.Default
        CboPuestoConsulta.DropDownStyle = ComboBoxStyle.DropDownList
        CboPuestoConsulta.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        CboPuestoConsulta.ForeColor = SystemColors.WindowText
        CboPuestoConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        CboPuestoConsulta.Location = New Point(449, 75)
        CboPuestoConsulta.Margin = New Padding(4)
        CboPuestoConsulta.Name = "CboPuestoConsulta"
        CboPuestoConsulta.RightToLeft = RightToLeft.No
        CboPuestoConsulta.Size = New Size(205, 25)
        CboPuestoConsulta.TabIndex = 7
        ' 
        ' Label26
        ' 
        Label26.AutoSize = True
        Label26.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label26.Location = New Point(304, 46)
        Label26.Margin = New Padding(4, 0, 4, 0)
        Label26.Name = "Label26"
        Label26.Size = New Size(146, 17)
        Label26.TabIndex = 560
        Label26.Text = "Filtrar por sucursal    :"
        ' 
        ' ErpNominas_Registro_Asistencias_Multiple
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(1579, 690)
        Controls.Add(Panel_inferior)
        Controls.Add(Grid)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(4)
        Name = "ErpNominas_Registro_Asistencias_Multiple"
        Text = "REGISTRO MULTIPLE DE ASISTENCIAS"
        CType(Grid, ComponentModel.ISupportInitialize).EndInit()
        Panel_inferior.ResumeLayout(False)
        Panel_inferior.PerformLayout()
        ResumeLayout(False)
    End Sub
    Public WithEvents Label1 As Label
    Friend WithEvents DpFecha As DateTimePicker
    Friend WithEvents ChkAnticipos As RadioButton
    Friend WithEvents Grid As DataGridView
    Private WithEvents CmdRefrescar As Button
    Private WithEvents CmdAceptar As Button
    Friend WithEvents Panel_inferior As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents LstDeptos As ListBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label26 As Label
    Public WithEvents CmbOrdenConsulta As ComboBox
    Friend WithEvents Label10 As Label
    Public WithEvents TxtNombreConsulta As TextBox
    Public WithEvents CboTipoConsulta As ComboBox
    Friend WithEvents CmbId_SucursalConsulta As ComboBox
    Public WithEvents CboPuestoConsulta As ComboBox
    Public WithEvents Barra As ProgressBar
    Friend WithEvents ColActividad As DataGridViewTextBoxColumn
    Public WithEvents Label2 As Label
    Private WithEvents BtnActivacionMultiple As Button
    Friend WithEvents ChkAsistencia As RadioButton
    Friend WithEvents ChkSoloEmpleadosSinAsistencias As CheckBox
    Friend WithEvents ChkDomingo As RadioButton
    Friend WithEvents ChkFestivo As RadioButton
    Friend WithEvents ColContador As DataGridViewTextBoxColumn
    Friend WithEvents ColChkAsistencia As DataGridViewCheckBoxColumn
    Friend WithEvents ColId_Empresa As DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents NomDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoTrabajador As DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As DataGridViewTextBoxColumn
    Friend WithEvents ColAsist As DataGridViewTextBoxColumn
    Friend WithEvents ColAnti As DataGridViewTextBoxColumn
    Friend WithEvents ColFest As DataGridViewTextBoxColumn
    Friend WithEvents ColDomi As DataGridViewTextBoxColumn
End Class

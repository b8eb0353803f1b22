<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Erp_Sel_Empleado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Erp_Sel_Empleado))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmbEstatusConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdCancelar = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFiltro = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColCveEmpleado = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNombreEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Division = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNomDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Inferior = New System.Windows.Forms.Panel()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Inferior.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(410, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Tipo de empleado    :"
        '
        'CmbTipoConsulta
        '
        Me.CmbTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoConsulta.FormattingEnabled = True
        Me.CmbTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CmbTipoConsulta.Location = New System.Drawing.Point(408, 34)
        Me.CmbTipoConsulta.Name = "CmbTipoConsulta"
        Me.CmbTipoConsulta.Size = New System.Drawing.Size(110, 21)
        Me.CmbTipoConsulta.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(522, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Estatus del empleado"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 58)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(982, 20)
        Me.Barra.TabIndex = 8
        '
        'CmbEstatusConsulta
        '
        Me.CmbEstatusConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbEstatusConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstatusConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstatusConsulta.FormattingEnabled = True
        Me.CmbEstatusConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CmbEstatusConsulta.Location = New System.Drawing.Point(520, 34)
        Me.CmbEstatusConsulta.Name = "CmbEstatusConsulta"
        Me.CmbEstatusConsulta.Size = New System.Drawing.Size(114, 21)
        Me.CmbEstatusConsulta.TabIndex = 4
        '
        'CmdCancelar
        '
        Me.CmdCancelar.BackColor = System.Drawing.Color.White
        Me.CmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancelar.Image = CType(resources.GetObject("CmdCancelar.Image"), System.Drawing.Image)
        Me.CmdCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancelar.Location = New System.Drawing.Point(860, 5)
        Me.CmdCancelar.Name = "CmdCancelar"
        Me.CmdCancelar.Size = New System.Drawing.Size(110, 50)
        Me.CmdCancelar.TabIndex = 7
        Me.CmdCancelar.Text = "&Cancelar"
        Me.CmdCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancelar.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(748, 5)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(110, 50)
        Me.CmdAceptar.TabIndex = 6
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(636, 5)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.CmdRefrescar.TabIndex = 5
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Empleado a buscar         :"
        '
        'TxtFiltro
        '
        Me.TxtFiltro.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltro.Location = New System.Drawing.Point(11, 34)
        Me.TxtFiltro.Name = "TxtFiltro"
        Me.TxtFiltro.Size = New System.Drawing.Size(395, 20)
        Me.TxtFiltro.TabIndex = 2
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCveEmpleado, Me.ColNombreEmpleado, Me.Division, Me.ColCargo, Me.ColDepartamento, Me.ColNomDepto, Me.ColEstatus})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(984, 479)
        Me.Grid.StandardTab = True
        Me.Grid.TabIndex = 26
        '
        'ColCveEmpleado
        '
        Me.ColCveEmpleado.Frozen = True
        Me.ColCveEmpleado.HeaderText = "Cve_emp"
        Me.ColCveEmpleado.Name = "ColCveEmpleado"
        Me.ColCveEmpleado.ReadOnly = True
        Me.ColCveEmpleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColCveEmpleado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColCveEmpleado.Width = 75
        '
        'ColNombreEmpleado
        '
        Me.ColNombreEmpleado.Frozen = True
        Me.ColNombreEmpleado.HeaderText = "Nombre del empleado"
        Me.ColNombreEmpleado.Name = "ColNombreEmpleado"
        Me.ColNombreEmpleado.ReadOnly = True
        Me.ColNombreEmpleado.Width = 300
        '
        'Division
        '
        Me.Division.Frozen = True
        Me.Division.HeaderText = "Tipo"
        Me.Division.Name = "Division"
        Me.Division.ReadOnly = True
        Me.Division.Width = 70
        '
        'ColCargo
        '
        Me.ColCargo.Frozen = True
        Me.ColCargo.HeaderText = "Cargo"
        Me.ColCargo.Name = "ColCargo"
        Me.ColCargo.ReadOnly = True
        Me.ColCargo.Width = 175
        '
        'ColDepartamento
        '
        Me.ColDepartamento.Frozen = True
        Me.ColDepartamento.HeaderText = "Depto"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.ReadOnly = True
        Me.ColDepartamento.Width = 50
        '
        'ColNomDepto
        '
        Me.ColNomDepto.HeaderText = "Nombre_Departamento"
        Me.ColNomDepto.Name = "ColNomDepto"
        Me.ColNomDepto.ReadOnly = True
        Me.ColNomDepto.Width = 175
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Estatus"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.ReadOnly = True
        Me.ColEstatus.Width = 80
        '
        'Panel_Inferior
        '
        Me.Panel_Inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Inferior.Controls.Add(Me.Label3)
        Me.Panel_Inferior.Controls.Add(Me.Barra)
        Me.Panel_Inferior.Controls.Add(Me.CmbTipoConsulta)
        Me.Panel_Inferior.Controls.Add(Me.TxtFiltro)
        Me.Panel_Inferior.Controls.Add(Me.Label2)
        Me.Panel_Inferior.Controls.Add(Me.Label1)
        Me.Panel_Inferior.Controls.Add(Me.CmbEstatusConsulta)
        Me.Panel_Inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_Inferior.Controls.Add(Me.CmdCancelar)
        Me.Panel_Inferior.Controls.Add(Me.CmdAceptar)
        Me.Panel_Inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Inferior.Location = New System.Drawing.Point(0, 481)
        Me.Panel_Inferior.Name = "Panel_Inferior"
        Me.Panel_Inferior.Size = New System.Drawing.Size(984, 80)
        Me.Panel_Inferior.TabIndex = 27
        '
        'Erp_Sel_Empleado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.Panel_Inferior)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Erp_Sel_Empleado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELECCIONAR EMPLEADO"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Inferior.ResumeLayout(False)
        Me.Panel_Inferior.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CmbEstatusConsulta As System.Windows.Forms.ComboBox
    Private WithEvents CmdCancelar As System.Windows.Forms.Button
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_Inferior As System.Windows.Forms.Panel
    Friend WithEvents ColCveEmpleado As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColNombreEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Division As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNomDepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Erp_Grid_Vistas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Erp_Grid_Vistas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.Panel_Inferior = New System.Windows.Forms.Panel()
        Me.TxtGridConsulta = New System.Windows.Forms.TextBox()
        Me.TxtId_UsuarioConsulta = New System.Windows.Forms.TextBox()
        Me.TxtFormularioConsulta = New System.Windows.Forms.TextBox()
        Me.TxtFiltroColumnas = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColFormulario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGrid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreColumna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVista = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Inferior.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnGuardar
        '
        Me.BtnGuardar.BackColor = System.Drawing.Color.White
        Me.BtnGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnGuardar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGuardar.Image = CType(resources.GetObject("BtnGuardar.Image"), System.Drawing.Image)
        Me.BtnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGuardar.Location = New System.Drawing.Point(116, 7)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(110, 50)
        Me.BtnGuardar.TabIndex = 237
        Me.BtnGuardar.Text = "Guardar"
        Me.BtnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGuardar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(228, 7)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(110, 50)
        Me.CmdSalir.TabIndex = 84
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.UseVisualStyleBackColor = False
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(4, 7)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.CmdRefrescar.TabIndex = 75
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'Panel_Inferior
        '
        Me.Panel_Inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Inferior.Controls.Add(Me.TxtGridConsulta)
        Me.Panel_Inferior.Controls.Add(Me.TxtId_UsuarioConsulta)
        Me.Panel_Inferior.Controls.Add(Me.TxtFormularioConsulta)
        Me.Panel_Inferior.Controls.Add(Me.CmdSalir)
        Me.Panel_Inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_Inferior.Controls.Add(Me.BtnGuardar)
        Me.Panel_Inferior.Controls.Add(Me.TxtFiltroColumnas)
        Me.Panel_Inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Inferior.Location = New System.Drawing.Point(0, 496)
        Me.Panel_Inferior.Name = "Panel_Inferior"
        Me.Panel_Inferior.Size = New System.Drawing.Size(344, 65)
        Me.Panel_Inferior.TabIndex = 10
        '
        'TxtGridConsulta
        '
        Me.TxtGridConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtGridConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtGridConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGridConsulta.Location = New System.Drawing.Point(228, 34)
        Me.TxtGridConsulta.Name = "TxtGridConsulta"
        Me.TxtGridConsulta.Size = New System.Drawing.Size(110, 20)
        Me.TxtGridConsulta.TabIndex = 241
        Me.TxtGridConsulta.Visible = False
        '
        'TxtId_UsuarioConsulta
        '
        Me.TxtId_UsuarioConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtId_UsuarioConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtId_UsuarioConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId_UsuarioConsulta.Location = New System.Drawing.Point(116, 34)
        Me.TxtId_UsuarioConsulta.Name = "TxtId_UsuarioConsulta"
        Me.TxtId_UsuarioConsulta.Size = New System.Drawing.Size(110, 20)
        Me.TxtId_UsuarioConsulta.TabIndex = 240
        Me.TxtId_UsuarioConsulta.Visible = False
        '
        'TxtFormularioConsulta
        '
        Me.TxtFormularioConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFormularioConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFormularioConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFormularioConsulta.Location = New System.Drawing.Point(4, 34)
        Me.TxtFormularioConsulta.Name = "TxtFormularioConsulta"
        Me.TxtFormularioConsulta.Size = New System.Drawing.Size(110, 20)
        Me.TxtFormularioConsulta.TabIndex = 239
        Me.TxtFormularioConsulta.Visible = False
        '
        'TxtFiltroColumnas
        '
        Me.TxtFiltroColumnas.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroColumnas.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroColumnas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroColumnas.Location = New System.Drawing.Point(4, 10)
        Me.TxtFiltroColumnas.Name = "TxtFiltroColumnas"
        Me.TxtFiltroColumnas.Size = New System.Drawing.Size(334, 20)
        Me.TxtFiltroColumnas.TabIndex = 238
        Me.TxtFiltroColumnas.Visible = False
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFormulario, Me.ColGrid, Me.ColNombreColumna, Me.ColDescripcion, Me.ColVista, Me.ColOrden, Me.ColUsuario})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(344, 496)
        Me.Grid.TabIndex = 78
        '
        'ColFormulario
        '
        Me.ColFormulario.HeaderText = "Formulario"
        Me.ColFormulario.Name = "ColFormulario"
        Me.ColFormulario.ReadOnly = True
        Me.ColFormulario.ToolTipText = "Indica el Nombre del Formulario Contenedor "
        Me.ColFormulario.Visible = False
        Me.ColFormulario.Width = 150
        '
        'ColGrid
        '
        Me.ColGrid.HeaderText = "Grid"
        Me.ColGrid.Name = "ColGrid"
        Me.ColGrid.Visible = False
        Me.ColGrid.Width = 110
        '
        'ColNombreColumna
        '
        Me.ColNombreColumna.HeaderText = "Nombre de la Columna"
        Me.ColNombreColumna.Name = "ColNombreColumna"
        Me.ColNombreColumna.ReadOnly = True
        Me.ColNombreColumna.ToolTipText = "Nombre de la Columna Que se Desea Ocultar o Mostrar"
        Me.ColNombreColumna.Width = 240
        '
        'ColDescripcion
        '
        Me.ColDescripcion.HeaderText = "Descripcion"
        Me.ColDescripcion.Name = "ColDescripcion"
        Me.ColDescripcion.ToolTipText = "Descripcion de la Columna Acerca de la Informacion que se Muestra en Ella"
        Me.ColDescripcion.Visible = False
        Me.ColDescripcion.Width = 150
        '
        'ColVista
        '
        Me.ColVista.HeaderText = "¿Mostrar?"
        Me.ColVista.Name = "ColVista"
        Me.ColVista.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColVista.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColVista.ToolTipText = "Indica si Se Mostrara o no La Columna en la Pantalla"
        Me.ColVista.Width = 75
        '
        'ColOrden
        '
        Me.ColOrden.HeaderText = "Orden"
        Me.ColOrden.Name = "ColOrden"
        Me.ColOrden.ReadOnly = True
        Me.ColOrden.Visible = False
        Me.ColOrden.Width = 45
        '
        'ColUsuario
        '
        Me.ColUsuario.HeaderText = "Usuario"
        Me.ColUsuario.Name = "ColUsuario"
        Me.ColUsuario.ReadOnly = True
        Me.ColUsuario.ToolTipText = "Indica el Nombre de Usuario al Que se le Aplicara los Cambios Realizados"
        Me.ColUsuario.Visible = False
        Me.ColUsuario.Width = 125
        '
        'Erp_Grid_Vistas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(344, 561)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel_Inferior)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Erp_Grid_Vistas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIGURAR LA VISTA DE COLUMNAS"
        Me.Panel_Inferior.ResumeLayout(False)
        Me.Panel_Inferior.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BtnGuardar As Button
    Private WithEvents CmdSalir As Button
    Private WithEvents CmdRefrescar As Button
    Friend WithEvents Panel_Inferior As Panel
    Friend WithEvents Grid As DataGridView
    Friend WithEvents TxtFiltroColumnas As TextBox
    Friend WithEvents TxtFormularioConsulta As TextBox
    Friend WithEvents TxtGridConsulta As TextBox
    Friend WithEvents TxtId_UsuarioConsulta As TextBox
    Friend WithEvents ColFormulario As DataGridViewTextBoxColumn
    Friend WithEvents ColGrid As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreColumna As DataGridViewTextBoxColumn
    Friend WithEvents ColDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents ColVista As DataGridViewCheckBoxColumn
    Friend WithEvents ColOrden As DataGridViewTextBoxColumn
    Friend WithEvents ColUsuario As DataGridViewTextBoxColumn
End Class

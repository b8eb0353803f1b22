<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Erp_Busqueda_CatProdServ_General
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Erp_Busqueda_CatProdServ_General))
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.BtnAbortar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.CmdLimpiarDatos = New System.Windows.Forms.Button()
        Me.TxtFiltroBusquedaGeneral = New System.Windows.Forms.TextBox()
        Me.TreeViewClaves = New System.Windows.Forms.TreeView()
        Me.TextoEspera = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtContadorNodos = New System.Windows.Forms.Label()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Panel_inferior.SuspendLayout()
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(612, 5)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.CmdRefrescar.TabIndex = 76
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.White
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptar.Image = CType(resources.GetObject("CmdAceptar.Image"), System.Drawing.Image)
        Me.CmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptar.Location = New System.Drawing.Point(948, 5)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(110, 50)
        Me.CmdAceptar.TabIndex = 26
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'BtnAbortar
        '
        Me.BtnAbortar.BackColor = System.Drawing.Color.White
        Me.BtnAbortar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAbortar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnAbortar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAbortar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAbortar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAbortar.ForeColor = System.Drawing.Color.Black
        Me.BtnAbortar.Image = CType(resources.GetObject("BtnAbortar.Image"), System.Drawing.Image)
        Me.BtnAbortar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAbortar.Location = New System.Drawing.Point(724, 5)
        Me.BtnAbortar.Name = "BtnAbortar"
        Me.BtnAbortar.Size = New System.Drawing.Size(110, 50)
        Me.BtnAbortar.TabIndex = 6
        Me.BtnAbortar.Text = "&Parar busqueda"
        Me.BtnAbortar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAbortar.UseVisualStyleBackColor = False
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
        Me.CmdSalir.Location = New System.Drawing.Point(1060, 5)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(110, 50)
        Me.CmdSalir.TabIndex = 25
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'CmdLimpiarDatos
        '
        Me.CmdLimpiarDatos.BackColor = System.Drawing.Color.White
        Me.CmdLimpiarDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdLimpiarDatos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdLimpiarDatos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdLimpiarDatos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdLimpiarDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLimpiarDatos.ForeColor = System.Drawing.Color.Black
        Me.CmdLimpiarDatos.Image = CType(resources.GetObject("CmdLimpiarDatos.Image"), System.Drawing.Image)
        Me.CmdLimpiarDatos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdLimpiarDatos.Location = New System.Drawing.Point(836, 5)
        Me.CmdLimpiarDatos.Name = "CmdLimpiarDatos"
        Me.CmdLimpiarDatos.Size = New System.Drawing.Size(110, 50)
        Me.CmdLimpiarDatos.TabIndex = 11
        Me.CmdLimpiarDatos.Text = "&Limpiar datos"
        Me.CmdLimpiarDatos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdLimpiarDatos.UseVisualStyleBackColor = False
        '
        'TxtFiltroBusquedaGeneral
        '
        Me.TxtFiltroBusquedaGeneral.AcceptsReturn = True
        Me.TxtFiltroBusquedaGeneral.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroBusquedaGeneral.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroBusquedaGeneral.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroBusquedaGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroBusquedaGeneral.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroBusquedaGeneral.Location = New System.Drawing.Point(6, 33)
        Me.TxtFiltroBusquedaGeneral.MaxLength = 150
        Me.TxtFiltroBusquedaGeneral.Name = "TxtFiltroBusquedaGeneral"
        Me.TxtFiltroBusquedaGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroBusquedaGeneral.Size = New System.Drawing.Size(603, 22)
        Me.TxtFiltroBusquedaGeneral.TabIndex = 9
        '
        'TreeViewClaves
        '
        Me.TreeViewClaves.BackColor = System.Drawing.Color.White
        Me.TreeViewClaves.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewClaves.CheckBoxes = True
        Me.TreeViewClaves.Dock = System.Windows.Forms.DockStyle.Top
        Me.TreeViewClaves.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewClaves.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewClaves.Name = "TreeViewClaves"
        Me.TreeViewClaves.Size = New System.Drawing.Size(1184, 480)
        Me.TreeViewClaves.TabIndex = 1
        '
        'TextoEspera
        '
        Me.TextoEspera.BackColor = System.Drawing.Color.Transparent
        Me.TextoEspera.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextoEspera.ForeColor = System.Drawing.Color.Blue
        Me.TextoEspera.Location = New System.Drawing.Point(5, 195)
        Me.TextoEspera.Name = "TextoEspera"
        Me.TextoEspera.Size = New System.Drawing.Size(1175, 40)
        Me.TextoEspera.TabIndex = 2
        Me.TextoEspera.Text = "Espera un momento mientras se cargan los resultados"
        Me.TextoEspera.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TextoEspera.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TxtContadorNodos
        '
        Me.TxtContadorNodos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtContadorNodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContadorNodos.ForeColor = System.Drawing.Color.Red
        Me.TxtContadorNodos.Location = New System.Drawing.Point(4, 237)
        Me.TxtContadorNodos.Name = "TxtContadorNodos"
        Me.TxtContadorNodos.Size = New System.Drawing.Size(1176, 26)
        Me.TxtContadorNodos.TabIndex = 3
        Me.TxtContadorNodos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TxtContadorNodos.Visible = False
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.Label1)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.CmdSalir)
        Me.Panel_inferior.Controls.Add(Me.CmdAceptar)
        Me.Panel_inferior.Controls.Add(Me.TxtFiltroBusquedaGeneral)
        Me.Panel_inferior.Controls.Add(Me.BtnAbortar)
        Me.Panel_inferior.Controls.Add(Me.CmdLimpiarDatos)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 481)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1184, 80)
        Me.Panel_inferior.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(623, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Busqueda general de claves  por una o varias palabras claves (separadas por una c" & _
    "oma [,])  ejemplo = (PERRO, FILTRO, MESA) :"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 58)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1182, 20)
        Me.Barra.Step = 1
        Me.Barra.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Barra.TabIndex = 77
        '
        'Erp_Busqueda_CatProdServ_General
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 561)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.TxtContadorNodos)
        Me.Controls.Add(Me.TextoEspera)
        Me.Controls.Add(Me.TreeViewClaves)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Erp_Busqueda_CatProdServ_General"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BUSQUEDA CLAVES PRODUCTOS Y SERVICIOS"
        Me.Panel_inferior.ResumeLayout(False)
        Me.Panel_inferior.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Private WithEvents CmdLimpiarDatos As System.Windows.Forms.Button
    Public WithEvents TxtFiltroBusquedaGeneral As System.Windows.Forms.TextBox
    Friend WithEvents TreeViewClaves As System.Windows.Forms.TreeView
    Private WithEvents BtnAbortar As System.Windows.Forms.Button
    Friend WithEvents TextoEspera As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtContadorNodos As System.Windows.Forms.Label
    Private WithEvents CmdAceptar As System.Windows.Forms.Button
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents Panel_inferior As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
End Class

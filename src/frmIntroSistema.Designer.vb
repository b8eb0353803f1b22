<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntroSistema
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIntroSistema))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dlgDialog = New System.Windows.Forms.OpenFileDialog()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.pbModulo = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pbCat = New System.Windows.Forms.PictureBox()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.panel1.SuspendLayout()
        CType(Me.pbModulo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'dlgDialog
        '
        Me.dlgDialog.FileName = "OpenFileDialog1"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.White
        Me.panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panel1.Controls.Add(Me.pbModulo)
        Me.panel1.Location = New System.Drawing.Point(4, 30)
        Me.panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(236, 217)
        Me.panel1.TabIndex = 69
        '
        'pbModulo
        '
        Me.pbModulo.BackColor = System.Drawing.Color.Transparent
        Me.pbModulo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbModulo.Location = New System.Drawing.Point(25, 21)
        Me.pbModulo.Margin = New System.Windows.Forms.Padding(4)
        Me.pbModulo.Name = "pbModulo"
        Me.pbModulo.Size = New System.Drawing.Size(185, 172)
        Me.pbModulo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbModulo.TabIndex = 59
        Me.pbModulo.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTitulo.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Gray
        Me.lblTitulo.Location = New System.Drawing.Point(3, 0)
        Me.lblTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(236, 26)
        Me.lblTitulo.TabIndex = 52
        Me.lblTitulo.Text = "Modulo"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblVersion.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Gray
        Me.lblVersion.Location = New System.Drawing.Point(240, 0)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(427, 26)
        Me.lblVersion.TabIndex = 60
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbCat
        '
        Me.pbCat.BackColor = System.Drawing.Color.White
        Me.pbCat.Image = CType(resources.GetObject("pbCat.Image"), System.Drawing.Image)
        Me.pbCat.Location = New System.Drawing.Point(241, 25)
        Me.pbCat.Margin = New System.Windows.Forms.Padding(4)
        Me.pbCat.Name = "pbCat"
        Me.pbCat.Size = New System.Drawing.Size(427, 222)
        Me.pbCat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCat.TabIndex = 9
        Me.pbCat.TabStop = False
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "eNetClientes.png")
        Me.imgList.Images.SetKeyName(1, "eNetAlmacen.png")
        Me.imgList.Images.SetKeyName(2, "eNetActFijos.png")
        Me.imgList.Images.SetKeyName(3, "eNetCompras.png")
        Me.imgList.Images.SetKeyName(4, "eNetContabilidad.png")
        Me.imgList.Images.SetKeyName(5, "eNetPV.png")
        Me.imgList.Images.SetKeyName(6, "eNetVentas.png")
        Me.imgList.Images.SetKeyName(7, "eNetTesoreria.png")
        Me.imgList.Images.SetKeyName(8, "misaNix.png")
        Me.imgList.Images.SetKeyName(9, "eNetTaller.png")
        Me.imgList.Images.SetKeyName(10, "eNetRBI.ico")
        Me.imgList.Images.SetKeyName(11, "it-solution.png")
        Me.imgList.Images.SetKeyName(12, "NetGobernador.ico")
        '
        'frmIntroSistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(665, 252)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.pbCat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIntroSistema"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Gainsboro
        Me.panel1.ResumeLayout(False)
        CType(Me.pbModulo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dlgDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbModulo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Private WithEvents pbCat As System.Windows.Forms.PictureBox
    Friend WithEvents imgList As System.Windows.Forms.ImageList

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescargarReportes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDescargarReportes))
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDestino = New System.Windows.Forms.TextBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ListaArchivos = New System.Windows.Forms.ListBox()
        Me.Navegador = New System.Windows.Forms.WebBrowser()
        Me.LblAvanceDescarga = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblopcion = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.White
        Me.cmdAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.cmdAceptar.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAceptar.Location = New System.Drawing.Point(282, 19)
        Me.cmdAceptar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(199, 78)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "Sincronizar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(22, 295)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "&Path"
        '
        'txtUrl
        '
        Me.txtUrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUrl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrl.Location = New System.Drawing.Point(22, 322)
        Me.txtUrl.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtUrl.MaxLength = 12
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUrl.Size = New System.Drawing.Size(481, 27)
        Me.txtUrl.TabIndex = 2
        Me.txtUrl.Text = "ftp://ftp.reportes.example/"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(19, 366)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "&Ruta de Descarga:"
        '
        'txtDestino
        '
        Me.txtDestino.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestino.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestino.Location = New System.Drawing.Point(19, 394)
        Me.txtDestino.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDestino.MaxLength = 12
        Me.txtDestino.Name = "txtDestino"
        Me.txtDestino.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDestino.Size = New System.Drawing.Size(484, 27)
        Me.txtDestino.TabIndex = 3
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.White
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(18, 0)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(672, 228)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 24
        Me.LogoPictureBox.TabStop = False
        '
        'ListaArchivos
        '
        Me.ListaArchivos.FormattingEnabled = True
        Me.ListaArchivos.ItemHeight = 20
        Me.ListaArchivos.Location = New System.Drawing.Point(194, 366)
        Me.ListaArchivos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ListaArchivos.Name = "ListaArchivos"
        Me.ListaArchivos.Size = New System.Drawing.Size(332, 24)
        Me.ListaArchivos.TabIndex = 334
        Me.ListaArchivos.Visible = False
        '
        'Navegador
        '
        Me.Navegador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Navegador.Location = New System.Drawing.Point(0, 238)
        Me.Navegador.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Navegador.MinimumSize = New System.Drawing.Size(30, 31)
        Me.Navegador.Name = "Navegador"
        Me.Navegador.ScriptErrorsSuppressed = True
        Me.Navegador.Size = New System.Drawing.Size(690, 31)
        Me.Navegador.TabIndex = 335
        Me.Navegador.Visible = False
        '
        'LblAvanceDescarga
        '
        Me.LblAvanceDescarga.AutoSize = True
        Me.LblAvanceDescarga.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAvanceDescarga.ForeColor = System.Drawing.Color.Maroon
        Me.LblAvanceDescarga.Location = New System.Drawing.Point(18, 228)
        Me.LblAvanceDescarga.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblAvanceDescarga.Name = "LblAvanceDescarga"
        Me.LblAvanceDescarga.Size = New System.Drawing.Size(0, 24)
        Me.LblAvanceDescarga.TabIndex = 336
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmdCancelar.ForeColor = System.Drawing.Color.Maroon
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.Location = New System.Drawing.Point(282, 105)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(199, 51)
        Me.cmdCancelar.TabIndex = 20
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(22, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(194, 155)
        Me.PictureBox1.TabIndex = 337
        Me.PictureBox1.TabStop = False
        '
        'lblopcion
        '
        Me.lblopcion.AutoSize = True
        Me.lblopcion.Location = New System.Drawing.Point(352, 166)
        Me.lblopcion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblopcion.Name = "lblopcion"
        Me.lblopcion.Size = New System.Drawing.Size(67, 20)
        Me.lblopcion.TabIndex = 338
        Me.lblopcion.Text = "Reporte"
        Me.lblopcion.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Lime
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 245)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(690, 20)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 339
        '
        'frmDescargarReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(690, 269)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblopcion)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblAvanceDescarga)
        Me.Controls.Add(Me.Navegador)
        Me.Controls.Add(Me.ListaArchivos)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtDestino)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.ForeColor = System.Drawing.Color.Yellow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDescargarReportes"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sincronizacion de Reportes"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdAceptar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtUrl As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtDestino As TextBox
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents pBar As ProgressBar
    Friend WithEvents ListaArchivos As ListBox
    Friend WithEvents Navegador As WebBrowser
    Friend WithEvents LblAvanceDescarga As Label
    Private WithEvents cmdCancelar As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblopcion As Label
    Friend WithEvents ProgressBar1 As ProgressBar
End Class

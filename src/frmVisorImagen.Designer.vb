<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisorImagen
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
        Me.picAmpliado = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itemDescargar = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.picAmpliado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picAmpliado
        '
        Me.picAmpliado.ContextMenuStrip = Me.ContextMenuStrip1
        Me.picAmpliado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAmpliado.Location = New System.Drawing.Point(0, 0)
        Me.picAmpliado.Name = "picAmpliado"
        Me.picAmpliado.Size = New System.Drawing.Size(1024, 602)
        Me.picAmpliado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAmpliado.TabIndex = 0
        Me.picAmpliado.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itemDescargar})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 26)
        '
        'itemDescargar
        '
        Me.itemDescargar.Name = "itemDescargar"
        Me.itemDescargar.Size = New System.Drawing.Size(169, 22)
        Me.itemDescargar.Text = "Descargar imagen"
        '
        'frmVisorImagen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 602)
        Me.Controls.Add(Me.picAmpliado)
        Me.Name = "frmVisorImagen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visor"
        CType(Me.picAmpliado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picAmpliado As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents itemDescargar As ToolStripMenuItem
End Class

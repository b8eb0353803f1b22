<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_modalCargando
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCargando = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblCargando
        '
        Me.lblCargando.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCargando.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargando.ForeColor = System.Drawing.Color.Navy
        Me.lblCargando.Location = New System.Drawing.Point(0, 0)
        Me.lblCargando.Name = "lblCargando"
        Me.lblCargando.Size = New System.Drawing.Size(260, 80)
        Me.lblCargando.TabIndex = 0
        Me.lblCargando.Text = "Cargando..."
        Me.lblCargando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_modalCargando
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(260, 80)
        Me.Controls.Add(Me.lblCargando)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_modalCargando"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cargando"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCargando As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCambiarContraseña
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblNueva = New System.Windows.Forms.Label()
        Me.txtNueva = New System.Windows.Forms.TextBox()
        Me.lblConfirmar = New System.Windows.Forms.Label()
        Me.txtConfirmar = New System.Windows.Forms.TextBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(20, 23)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Text = "Contraseña actual"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(170, 20)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(180, 20)
        Me.txtPassword.TabIndex = 0
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblNueva
        '
        Me.lblNueva.Location = New System.Drawing.Point(20, 53)
        Me.lblNueva.Name = "lblNueva"
        Me.lblNueva.AutoSize = True
        Me.lblNueva.Text = "Nueva contraseña"
        '
        'txtNueva
        '
        Me.txtNueva.Location = New System.Drawing.Point(170, 50)
        Me.txtNueva.Name = "txtNueva"
        Me.txtNueva.Size = New System.Drawing.Size(180, 20)
        Me.txtNueva.TabIndex = 1
        Me.txtNueva.UseSystemPasswordChar = True
        '
        'lblConfirmar
        '
        Me.lblConfirmar.Location = New System.Drawing.Point(20, 83)
        Me.lblConfirmar.Name = "lblConfirmar"
        Me.lblConfirmar.AutoSize = True
        Me.lblConfirmar.Text = "Confirmar contraseña"
        '
        'txtConfirmar
        '
        Me.txtConfirmar.Location = New System.Drawing.Point(170, 80)
        Me.txtConfirmar.Name = "txtConfirmar"
        Me.txtConfirmar.Size = New System.Drawing.Size(180, 20)
        Me.txtConfirmar.TabIndex = 2
        Me.txtConfirmar.UseSystemPasswordChar = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(170, 120)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(85, 28)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(265, 120)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(85, 28)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "Cancelar"
        Me.txtPassword.ReadOnly = True
        '
        'frmCambiarContraseña
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(374, 165)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPassword, Me.txtPassword, Me.lblNueva, Me.txtNueva, Me.lblConfirmar, Me.txtConfirmar, Me.cmdAceptar, Me.cmdCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCambiarContraseña"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar contraseña"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblPassword As Label
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents lblNueva As Label
    Friend WithEvents txtNueva As TextBox
    Friend WithEvents lblConfirmar As Label
    Friend WithEvents txtConfirmar As TextBox
    Friend WithEvents cmdAceptar As Button
    Friend WithEvents cmdCancelar As Button
End Class

Imports System.Data.SqlClient

'// Permiso del supervisor: quien tiene el permiso de txtPermisoAutorizacion da su usuario y
'// contraseña; deja Supervisor = "SI" si los datos y el permiso son correctos, "NO" si no.
Public Class frmSupervisor

    ''' <summary>
    ''' Load sets Supervisor to "NO" first, so the request is denied when the form is closed any way
    ''' other than through a successful Aceptar.
    ''' </summary>
    Private Sub frmSupervisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Supervisor = "NO"
        txtUsuario.Text = ""
        txtContraseña.Text = ""
        lblPermiso.Text = "Permiso : " & Trim(txtPermisoAutorizacion.Text)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Counts active users (Estatus = 1) that match both the name and the password. The name is
        ' trimmed, but the password is compared exactly as typed.
        Dim Cmd As New SqlCommand("Select Count(*) From Gob_Usuarios Where Usuario = @Usuario And Contraseña = @Contraseña And Estatus = 1", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Usuario", Trim(txtUsuario.Text))
        Cmd.Parameters.AddWithValue("@Contraseña", txtContraseña.Text)
        ' When no user matches, the form stays open for another try and Supervisor stays "NO".
        If CInt(Cmd.ExecuteScalar()) = 0 Then
            MsgBox("Usuario o contraseña incorrectos", MsgBoxStyle.Critical, "Permiso de Supervisor")
            Exit Sub
        End If
        ' The credentials are valid, so ChecaPermisoDeUsuario decides the outcome. The form closes
        ' either way, and Supervisor becomes "SI" only when the user holds the permission.
        If ChecaPermisoDeUsuario(txtUsuario.Text, txtPermisoAutorizacion.Text) Then
            Supervisor = "SI"
        Else
            MsgBox("El usuario " & Trim(txtUsuario.Text) & " no tiene el permiso " & Trim(txtPermisoAutorizacion.Text), MsgBoxStyle.Critical, "Permiso de Supervisor")
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Supervisor = "NO"
        Me.Close()
    End Sub

End Class

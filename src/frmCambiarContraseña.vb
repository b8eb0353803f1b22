Imports System.Data.SqlClient

'=============================================================================================
'//  Cambio obligado de contraseña: MdiPrincipal lo abre mientras Glb_iRaibmac_ssap = 1     ====
'//  (la contraseña tiene mas dias que VIGENCIA_PASS). Guarda la nueva, conserva la         ====
'//  anterior en ult_pass con su fecha en fum_pass y apaga la bandera                      ====
'=============================================================================================
Public Class frmCambiarContraseña

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Only this emptiness check trims the text; the password that is saved and compared later
        ' keeps any leading or trailing spaces.
        If Trim(txtNueva.Text) = "" Then
            MsgBox("Captura la nueva contraseña", MsgBoxStyle.Exclamation, "Cambiar contraseña")
            Exit Sub
        End If
        If txtNueva.Text <> txtConfirmar.Text Then
            MsgBox("La confirmacion no coincide con la nueva contraseña", MsgBoxStyle.Exclamation, "Cambiar contraseña")
            Exit Sub
        End If
        ' The new value may not match the text in txtPassword or the one held in
        ' Glb_Tlu_resu_ssap, which after a successful save becomes txtPassword's text.
        If txtNueva.Text = txtPassword.Text Or txtNueva.Text = NetVariables.Glb_Tlu_resu_ssap Then
            MsgBox("La nueva contraseña debe ser distinta de las anteriores", MsgBoxStyle.Exclamation, "Cambiar contraseña")
            Exit Sub
        End If

        ' SQL Server evaluates each SET right-hand side against the row as it was before the
        ' update, so ult_pass receives the old Contraseña in the same statement that replaces it.
        Dim Cmd As New SqlCommand("Update Gob_Usuarios Set ult_pass = Contraseña, Contraseña = @Nueva, fum_pass = GETDATE() Where Usuario = @Usuario", Glb_cnnServer())
        Cmd.Parameters.Add("@Nueva", SqlDbType.NVarChar, 100).Value = txtNueva.Text
        Cmd.Parameters.Add("@Usuario", SqlDbType.NVarChar, 100).Value = Trim(NetVariables.Glb_Usuario)
        ' This method has no error handler, so a failure here leaves the globals and the flag
        ' unchanged.
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        NetVariables.Glb_Tlu_resu_ssap = txtPassword.Text
        NetVariables.Glb_resu_ssap = txtNueva.Text
        NetVariables.Glb_iRaibmac_ssap = 0
        MsgBox("La contraseña se cambio correctamente", MsgBoxStyle.Information, "Cambiar contraseña")
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancelling closes the form with Glb_iRaibmac_ssap still set.
        Me.Close()
    End Sub

End Class

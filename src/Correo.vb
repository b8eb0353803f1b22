Imports System.Configuration
Imports System.Net.Mail

'=============================================================================================
'//  Correo: mensajes que manda el programa (solicitudes de autorizacion)                   ====
'//  El servidor SMTP sale de appSettings: CorreoSmtpHost, CorreoSmtpPuerto, CorreoSmtpUsuario,
'//  CorreoSmtpContraseña y CorreoSmtpSsl ("1" = SSL)                                        ====
'=============================================================================================
Public Enum Prioridad
    Baja
    Normal
    Alta
End Enum

Public Class Mensaje
    Public eDE As Object
    Public ePara As Object
    Public eAsunto As String = ""
    Public eCuerpo As String = ""
    Public eReelevancia As Prioridad = Prioridad.Normal
End Class

Module Correo

    '// Resultado del ultimo envio de EnviarCorreo
    Public CorreoEnviado As Boolean

    '// Manda el mensaje en HTML; Adjunto es la ruta de un archivo a anexar ("" = ninguno)
    Public Function EnviarCorreo(ByVal MyMail As Mensaje, ByVal Adjunto As String) As Boolean
        CorreoEnviado = False
        Try
            Using Mail As New MailMessage(CStr(MyMail.eDE), CStr(MyMail.ePara))
                Mail.Subject = MyMail.eAsunto
                Mail.Body = MyMail.eCuerpo
                Mail.IsBodyHtml = True
                ' En UTF-8 el cuerpo se codifica (base64) y va en renglones cortos, como pide SMTP (RFC 5321)
                Mail.BodyEncoding = System.Text.Encoding.UTF8
                Mail.Priority = CType(MyMail.eReelevancia, MailPriority)
                If Trim(Adjunto) <> "" Then Mail.Attachments.Add(New Attachment(Adjunto))
                Using Smtp As New SmtpClient(ConfigurationManager.AppSettings("CorreoSmtpHost"), CInt(ConfigurationManager.AppSettings("CorreoSmtpPuerto")))
                    Smtp.EnableSsl = ConfigurationManager.AppSettings("CorreoSmtpSsl") = "1"
                    If Trim(ConfigurationManager.AppSettings("CorreoSmtpUsuario") & "") <> "" Then
                        Smtp.Credentials = New Net.NetworkCredential(ConfigurationManager.AppSettings("CorreoSmtpUsuario"), ConfigurationManager.AppSettings("CorreoSmtpContraseña"))
                    End If
                    Smtp.Send(Mail)
                End Using
            End Using
            CorreoEnviado = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( EnviarCorreo )")
            Return False
        End Try
    End Function

    '// Correo de un usuario por su Id de Gob_Usuarios
    Public Function TraerCorreo(ByVal Id_Usuario As Object) As Object
        Dim Cmd As New SqlClient.SqlCommand("Select Correo From Gob_Usuarios Where Id = @Id", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id", Id_Usuario)
        Return Trim(Cmd.ExecuteScalar() & "")
    End Function

End Module

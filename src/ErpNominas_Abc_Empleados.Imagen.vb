' Fetches an employee's profile image bytes asynchronously and shows them in pic_Logo, clearing
' the box when no bytes arrive or decoding fails.
Imports System.IO

Partial Public Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    Private Async Sub LoadImage(ByVal VarEmpleado As String)
        Dim tempProvider As New ABC_Blobs_Perfil()
        Dim buff As Byte() = Await tempProvider.GetBlobContentAsync(VarEmpleado)
        If buff IsNot Nothing AndAlso buff.Length > 0 Then
            Try
                Using ms As New MemoryStream(buff)
                    ' The previous image is disposed before decoding, so if decoding throws, the
                    ' catch block must also drop the reference.
                    If Me.pic_Logo.Image IsNot Nothing Then Me.pic_Logo.Image.Dispose()
                    Using img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                        ' Copying into a new Bitmap keeps the displayed image usable after the
                        ' stream and decoded source are disposed.
                        Me.pic_Logo.Image = New System.Drawing.Bitmap(img)
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show("No se pudo cargar la imagen. El formato podría no ser compatible.", "Error de Imagen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If Me.pic_Logo.Image IsNot Nothing Then
                    Me.pic_Logo.Image.Dispose()
                    Me.pic_Logo.Image = Nothing
                End If
            End Try
        Else
            ' Null or empty content clears the picture instead of leaving the previous one.
            If Me.pic_Logo.Image IsNot Nothing Then
                Me.pic_Logo.Image.Dispose()
                Me.pic_Logo.Image = Nothing
            End If
        End If
    End Sub

End Class

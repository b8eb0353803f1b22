''' <summary>
''' Displays an image handed to the constructor and lets the user save a copy as PNG, JPG or BMP
''' from a menu item, reporting success or any error in a message box.
''' </summary>
Public Class frmVisorImagen
    Public Sub New(imagenRecibida As Image)
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        picAmpliado.Image = imagenRecibida

    End Sub

    Private Sub itemDescargar_Click(sender As Object, e As EventArgs) Handles itemDescargar.Click
        ' Does nothing when no image is shown.
        If picAmpliado.Image IsNot Nothing Then
            Using sfd As New SaveFileDialog()
                sfd.Title = "Guardar imagen como..."
                sfd.Filter = "Imagen PNG (*.png)|*.png|Imagen JPG (*.jpg)|*.jpg|Mapa de bits (*.bmp)|*.bmp"
                sfd.FilterIndex = 1
                If sfd.ShowDialog() = DialogResult.OK Then
                    Try
                        ' The save works on a new Bitmap copy, disposed right after, so the
                        ' displayed image is not touched.
                        Using bmp As New Bitmap(picAmpliado.Image)
                            ' The format follows the chosen filter, not the typed extension:
                            ' picking JPG (index 2) and typing photo.png writes JPEG data to
                            ' photo.png.
                            Select Case sfd.FilterIndex
                                Case 1 : bmp.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                                Case 2 : bmp.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                Case 3 : bmp.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                                Case Else : bmp.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                            End Select
                        End Using
                        MessageBox.Show("La imagen se ha guardado correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show("Ocurrió un error al guardar la imagen: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Using
        End If
    End Sub
End Class

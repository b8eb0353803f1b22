' Loads a storage account name and key from a stored procedure through ABC_SQL_Azure_Porfile, then
' builds one blob service client in the constructor. That client serves both methods, which read
' and write profile photos in the "profile" container. The download lists blobs under a name
' prefix built from the given id and returns the bytes of the first one listed. The upload writes
' bytes to a carpeta/tipo/nombre path, so a photo saved under "profile/IMAGE/IMAGE_<id>_..." is
' what the download finds.
Imports System.Runtime.InteropServices
Imports Azure
Imports Azure.Storage
Imports Azure.Storage.Blobs
Imports Azure.Storage.Blobs.Models
Imports Azure.Storage.Blobs.Specialized
Imports System.IO
Imports System.Threading.Tasks
Public Class ABC_Blobs_Perfil
    Private _Azure_SQL As New ABC_SQL_Azure_Porfile
    Private nameAccount As Object = "archivosjoker"
    Private _storageAccount As String
    Private _accesKey As String
    Private ReadOnly _blobServiceClient As BlobServiceClient
    Public Sub New()
        ' Credentials must be loaded here, before the client below is built from them. Without
        ' them no client is built: the photo download returns Nothing and the upload fails in its
        ' caller's Try.
        TraerLlave()
        If _storageAccount Is Nothing Then Return

        Dim credential = New StorageSharedKeyCredential(_storageAccount, _accesKey)
        ' The AzureBlobEndpoint app setting overrides the endpoint template. Its "{account}"
        ' placeholder is replaced with the loaded account name, so a setting without the
        ' placeholder is used exactly as written.
        Dim blobUri = If(System.Configuration.ConfigurationManager.AppSettings("AzureBlobEndpoint"), "https://{account}.blob.core.windows.net").Replace("{account}", _storageAccount)
        _blobServiceClient = New BlobServiceClient(New Uri(blobUri), credential)
    End Sub

    Private Sub TraerLlave()
        Dim diccionario As New Dictionary(Of String, Object)
        ' The "nameProcedure" entry names the procedure to run, and the other keys are its
        ' parameters. @iError and @msg are seeded so the procedure can write them back.
        diccionario.Add("nameProcedure", "azure.ConsultaConexiones")
        diccionario.Add("@nameAccount", nameAccount)
        diccionario.Add("@iError", 0)
        diccionario.Add("@msg", "N/A")

        Dim _dt As DataTable = _Azure_SQL.GetConsultaSP(diccionario)
        ' @iError and @msg are read back from the dictionary after the call; a nonzero @iError,
        ' a failed query (Nothing, already reported by GetConsultaSP) or no row skips loading the
        ' credentials.
        If CInt(diccionario("@iError")) <> 0 Then
            Dim mensajeError As String = diccionario("@msg").ToString()
            MsgBox("Error en el procedimiento almacenado: " & mensajeError, MsgBoxStyle.Critical, "Error")
            Return
        ElseIf _dt IsNot Nothing AndAlso _dt.Rows.Count > 0 Then
            ' Columns are read by position, with index 2 as the account name and 3 as the key.
            ' Only the first row is used.
            _storageAccount = _dt.Rows(0)(2).ToString()
            _accesKey = _dt.Rows(0)(3).ToString()
        End If
    End Sub

    Public Async Function GetBlobContentAsync(filePath As String) As Task(Of Byte())
        Try
            Dim containerName As String = "profile"
            Dim blobServiceClient As BlobServiceClient = Me._blobServiceClient
            Dim containerClient = blobServiceClient.GetBlobContainerClient(containerName)

            Dim foto As String
            ' For filePath "42" this lists names starting with "profile/IMAGE/IMAGE_42_". The
            ' trailing underscore keeps "420" from matching.
            foto = $"profile/IMAGE/IMAGE_{filePath}_"

            Dim blobs = containerClient.GetBlobsAsync(prefix:=foto).GetAsyncEnumerator()
            While Await blobs.MoveNextAsync()
                Dim blobItem As BlobItem = blobs.Current
                Dim blobClient As BlobClient = containerClient.GetBlobClient(blobItem.Name)
                Dim content As Response(Of BlobDownloadInfo) = Await blobClient.DownloadAsync()
                Using contentStream As Stream = content.Value.Content
                    Using memoryStream As New MemoryStream()
                        Await contentStream.CopyToAsync(memoryStream)
                        ' Returning inside the loop means only the first listed blob is
                        ' downloaded, and any later matches are ignored.
                        Return memoryStream.ToArray()
                    End Using
                End Using
            End While

            Return Nothing
        Catch ex As Exception
            ' Any failure, including a client that was never built, returns Nothing, the same
            ' result as no match.
            Return Nothing
        End Try
    End Function

    Public Async Function UploadFilesAsyncProfile(nombre As String, tipo As String, imageBytes As Byte(), carpeta As String) As Task(Of List(Of Uri))
        Dim blobUriList = New List(Of Uri)()
        Dim blobServiceClient = _blobServiceClient
        Dim containerClient = blobServiceClient.GetBlobContainerClient("profile")
        ' A new storage account has no "profile" container until the first photo is uploaded.
        Await containerClient.CreateIfNotExistsAsync()

        Using memoryStream As New MemoryStream(imageBytes)
            Dim blobClient As BlobClient = containerClient.GetBlobClient($"{carpeta}/{tipo}/{nombre}")
            ' True overwrites any existing blob with the same name.
            Await blobClient.UploadAsync(memoryStream, True)
            blobUriList.Add(blobClient.Uri)
        End Using

        ' On success the list always holds exactly one Uri.
        Return blobUriList
    End Function
End Class

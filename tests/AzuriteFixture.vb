Imports System.IO
Imports Azure.Storage.Blobs

''' <summary>
''' Azurite (npm "azurite", el servicio de blobs de Azure para pruebas) en 127.0.0.1 en un puerto
''' libre, con su cuenta de desarrollo devstoreaccount1 y el contenedor "profile" que el programa
''' usa para las fotos de los empleados (ABC_Blobs_Perfil).
''' </summary>
Public Class AzuriteFixture
    Implements IDisposable

    Public Const Cuenta As String = "devstoreaccount1"
    Public Const Llave As String = "Eby8vdM02xNOcqFlqUwJPLlmEtlCDXJ1OUzFT50uSRZ6IFsuFq2UVErCz4I6tq/K1SZFPTOtr/KBHBeksoGMGw=="

    Public ReadOnly Puerto As Integer
    Private ReadOnly Proceso As Process
    Private ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "misaNix_azurite_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Puerto = SqlServerFixture.PuertoLibre()
        Directory.CreateDirectory(Carpeta)
        Dim psi As New ProcessStartInfo("azurite-blob", $"--blobHost 127.0.0.1 --blobPort {Puerto} --location ""{Carpeta}"" --skipApiVersionCheck") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Try
            Proceso = Process.Start(psi)
        Catch ex As ComponentModel.Win32Exception
            Throw New InvalidOperationException("Falta azurite-blob en el PATH (npm install -g azurite).", ex)
        End Try
        Proceso.BeginOutputReadLine()
        Proceso.BeginErrorReadLine()
        If Not SqlServerFixture.PuertoAbierto(Proceso, Puerto, 60) Then Throw New InvalidOperationException("Azurite no arranco en el puerto " & Puerto)
        Dim cadena = $"DefaultEndpointsProtocol=http;AccountName={Cuenta};AccountKey={Llave};BlobEndpoint={Endpoint()}/{Cuenta};"
        Dim servicio As New BlobServiceClient(cadena)
        servicio.GetBlobContainerClient("profile").CreateIfNotExists()
    End Sub

    ''' <summary>Direccion del servicio; la cuenta va como primer segmento de la ruta.</summary>
    Public Function Endpoint() As String
        Return "http://127.0.0.1:" & Puerto
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proceso.HasExited Then Proceso.Kill()
        Proceso.WaitForExit(5000)
        Proceso.Dispose()
        Try
            Directory.Delete(Carpeta, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

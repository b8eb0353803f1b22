Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Arranca el sustituto de SQL Server ya construido (stubs/SqlServer, dotnet build -c Release) en
''' un puerto libre de 127.0.0.1 con un archivo de base nuevo, corre los scripts dados (--load) y
''' lo detiene en Dispose.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly DbFile As String
    Public ReadOnly ConnectionString As String
    Private ReadOnly Proceso As Process
    Private ReadOnly Bitacora As New StringBuilder()

    Public Sub New()
        Me.New(Array.Empty(Of String)())
    End Sub

    ''' <param name="loads">Scripts T-SQL que se corren, en orden, sobre la base nueva.</param>
    Public Sub New(loads As IEnumerable(Of String))
        Dim dll = Path.Combine(Raiz(), "stubs", "SqlServer", "bin", "Release", "net10.0", "SqlServer.dll")
        If Not File.Exists(dll) Then Throw New FileNotFoundException("Falta construir el sustituto: dotnet build stubs/SqlServer/SqlServer.vbproj -c Release", dll)
        Port = PuertoLibre()
        DbFile = Path.Combine(Path.GetTempPath(), "misaNix-" & Guid.NewGuid().ToString("N") & ".db")
        Dim args As New StringBuilder("""" & dll & """ --port " & Port & " --db """ & DbFile & """")
        For Each f In loads
            args.Append(" --load """ & Path.GetFullPath(f) & """")
        Next
        Dim psi As New ProcessStartInfo("dotnet", args.ToString()) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
        Proceso = Process.Start(psi)
        AddHandler Proceso.OutputDataReceived, AddressOf Anotar
        AddHandler Proceso.ErrorDataReceived, AddressOf Anotar
        Proceso.BeginOutputReadLine()
        Proceso.BeginErrorReadLine()
        EsperarPuerto()
        ConnectionString = "Data Source=127.0.0.1," & Port & ";Initial Catalog=misaNix;User ID=sa;Password=x;MultipleActiveResultSets=True"
    End Sub

    ''' <summary>Lo que el sustituto ha escrito en su salida (errores de los scripts, etc.).</summary>
    Public ReadOnly Property Salida As String
        Get
            SyncLock Bitacora
                Return Bitacora.ToString()
            End SyncLock
        End Get
    End Property

    Private Sub Anotar(sender As Object, e As DataReceivedEventArgs)
        If e.Data Is Nothing Then Return
        SyncLock Bitacora
            Bitacora.AppendLine(e.Data)
        End SyncLock
    End Sub

    ' La carpeta del repositorio: la primera con stubs/SqlServer sobre las pruebas o sobre el directorio actual.
    Friend Shared Function Raiz() As String
        For Each inicio In {Path.GetDirectoryName(GetType(SqlServerFixture).Assembly.Location), AppDomain.CurrentDomain.BaseDirectory, Directory.GetCurrentDirectory()}
            Dim d = New DirectoryInfo(inicio)
            While d IsNot Nothing
                If Directory.Exists(Path.Combine(d.FullName, "stubs", "SqlServer")) Then Return d.FullName
                d = d.Parent
            End While
        Next
        Throw New DirectoryNotFoundException("No se encontro stubs/SqlServer sobre " & AppDomain.CurrentDomain.BaseDirectory)
    End Function

    Friend Shared Function PuertoLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Private Sub EsperarPuerto()
        If PuertoAbierto(Proceso, Port, 90) Then Return
        If Proceso.HasExited Then Throw New InvalidOperationException("El sustituto de SQL Server termino al arrancar:" & vbLf & Salida)
        Throw New TimeoutException("El sustituto de SQL Server no abrio el puerto " & Port & ":" & vbLf & Salida)
    End Sub

    ''' <summary>Espera a que el proceso abra el puerto en 127.0.0.1; False si termino antes o se acabo el tiempo.</summary>
    Friend Shared Function PuertoAbierto(proceso As Process, puerto As Integer, segundos As Integer) As Boolean
        Dim limite = DateTime.Now.AddSeconds(segundos)
        While DateTime.Now < limite AndAlso Not proceso.HasExited
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, puerto)
                    Return True
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        End While
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not Proceso.HasExited Then Proceso.Kill()
            Proceso.WaitForExit(10000)
        Catch ex As InvalidOperationException
        End Try
        For Each f In {DbFile, DbFile & "-wal", DbFile & "-shm"}
            Try
                If File.Exists(f) Then File.Delete(f)
            Catch ex As IOException
            End Try
        Next
    End Sub
End Class

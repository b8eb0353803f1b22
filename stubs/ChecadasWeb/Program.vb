' Stand-in for the ERP web API that modSincronizaChecador delivers time-clock punches to
' (appSettings ChecadasWeb_Url). A small HTTP server on 127.0.0.1 with the endpoints the program calls:
'   POST /iclock/cdata?SN=<serial>&table=ATTLOG   text/plain, one punch a line (ADMS style);
'                                                 answers "OK: <lines>"
'   GET  /rh/api/checadas/ultima/?checador=<id>   answers {"recepcion_activa":true,
'                                                 "max_antiguedad_horas":2400,"ultima":<last or null>}
'   POST /rh/api/checadas/importar/               JSON lots; answers {"ok":true}
' Everything it receives is appended to the --data file: for ATTLOG one line per punch,
' "ATTLOG<TAB>serial<TAB>punch line"; for importar one line "IMPORTAR<TAB>checador<TAB>body".
' Usage: ChecadasWeb --port N --data FILE
Imports System.IO
Imports System.Net
Imports System.Text

Module Program

    Private Archivo As String
    Private ReadOnly Candado As New Object

    Function Main(args As String()) As Integer
        Dim puerto = 0
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then puerto = CInt(args(i + 1))
            If args(i) = "--data" Then Archivo = args(i + 1)
        Next
        If puerto = 0 OrElse Archivo Is Nothing Then
            Console.Error.WriteLine("usage: ChecadasWeb --port N --data FILE")
            Return 2
        End If
        Dim servidor As New HttpListener()
        servidor.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        servidor.Start()
        Console.WriteLine("ERP web stand-in listening on 127.0.0.1:" & puerto & " (" & Archivo & ")")
        While True
            Dim ctx = servidor.GetContext()
            Try
                Atender(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                Try
                    ctx.Response.StatusCode = 500
                    ctx.Response.Close()
                Catch
                End Try
            End Try
        End While
        Return 0
    End Function

    Private Sub Atender(ctx As HttpListenerContext)
        Dim req = ctx.Request
        Dim cuerpo = ""
        If req.HasEntityBody Then
            Using r As New StreamReader(req.InputStream, Encoding.UTF8)
                cuerpo = r.ReadToEnd()
            End Using
        End If
        Dim ruta = req.Url.AbsolutePath.TrimEnd("/"c).ToLowerInvariant()
        Select Case True
            Case req.HttpMethod = "POST" AndAlso ruta = "/iclock/cdata"
                Dim lineas = cuerpo.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.TrimEnd(vbCr(0))).Where(Function(l) l <> "").ToList()
                Guardar(lineas.Select(Function(l) "ATTLOG" & vbTab & req.QueryString("SN") & vbTab & l))
                Responder(ctx, "text/plain", "OK: " & lineas.Count)
            Case req.HttpMethod = "GET" AndAlso ruta = "/rh/api/checadas/ultima"
                Responder(ctx, "application/json", "{""recepcion_activa"":true,""max_antiguedad_horas"":2400,""ultima"":null}")
            Case req.HttpMethod = "POST" AndAlso ruta = "/rh/api/checadas/importar"
                Guardar({"IMPORTAR" & vbTab & req.QueryString("checador") & vbTab & cuerpo.Replace(vbLf, " ")})
                Responder(ctx, "application/json", "{""ok"":true}")
            Case Else
                ctx.Response.StatusCode = 404
                ctx.Response.Close()
        End Select
    End Sub

    Private Sub Guardar(lineas As IEnumerable(Of String))
        SyncLock Candado
            File.AppendAllLines(Archivo, lineas)
        End SyncLock
    End Sub

    Private Sub Responder(ctx As HttpListenerContext, tipo As String, texto As String)
        Dim b = Encoding.UTF8.GetBytes(texto)
        ctx.Response.ContentType = tipo
        ctx.Response.ContentLength64 = b.Length
        ctx.Response.OutputStream.Write(b, 0, b.Length)
        ctx.Response.Close()
    End Sub

End Module

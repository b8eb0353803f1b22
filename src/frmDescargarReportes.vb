Imports System.IO
Imports System.Net
Imports System.Runtime.CompilerServices
Imports System.Threading
Public Class frmDescargarReportes
    Dim thLoading As New Thread(AddressOf MostrarBoxLoading)
    Dim iOpcThreadLoading As Integer = 0
    Dim iOK As Integer
    Dim Caja As frmIntroSistema
    Public Sub DownloadFtpDirectory(url As String, credentials As NetworkCredential, localPath As String)
        ' Crear el objeto de la petición FTP.

        On Error GoTo L0

        Dim ftpRequest As FtpWebRequest = CType(FtpWebRequest.Create(url), FtpWebRequest)
        ftpRequest.Method = WebRequestMethods.Ftp.ListDirectoryDetails

        ' Pasar las credenciales
        ftpRequest.Credentials = credentials

        ' Crear el directorio, si no existe
        If Not Directory.Exists(localPath) Then
            Directory.CreateDirectory(localPath)
        End If

        ' Obtener la respuesta FTP en un lista
        Dim lines As List(Of String) = New List(Of String)()

        Using listResponse As FtpWebResponse = CType(ftpRequest.GetResponse(), FtpWebResponse)

            Using listStream As Stream = listResponse.GetResponseStream()

                Using listReader As StreamReader = New StreamReader(listStream)

                    ' The whole listing is read and its response closed before any download
                    ' request is opened.
                    While Not listReader.EndOfStream
                        lines.Add(listReader.ReadLine())
                    End While
                End Using
            End Using
        End Using

        ' Parsear la respuesta FTP (porque contiene los nombres y atributos del archivo)
        For Each line As String In lines
            ' Splitting into at most 9 pieces keeps the ninth field whole, so names with spaces
            ' survive. This expects Unix-style listing lines: permissions first, name ninth. A line
            ' with fewer fields (such as a "total" line) names no entry and is skipped.
            Dim tokens() As String = line.Split(New [Char]() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
            If tokens.Length < 9 Then Continue For
            Dim name As String = tokens(8)
            Dim permissions As String = tokens(0)
            Dim localFilePath As String = Path.Combine(localPath, name)
            ' url must end in "/" because the name is appended directly; the recursive call adds
            ' "/" for the same reason.
            Dim fileUrl As String = url & name

            If (name <> "") And (name <> ".") And (name <> "..") Then

                ' Omite las entradas cuya ruta local quede fuera de la carpeta de destino
                If Not RutaDentroDeCarpeta(localPath, localFilePath) Then Continue For

                ' Comprueba si es un directorio para recurrir
                If permissions(0) = "d" Then


                    If Not Directory.Exists(localFilePath) Then
                        Directory.CreateDirectory(localFilePath)
                    End If

                    DownloadFtpDirectory(fileUrl & "/", credentials, localFilePath)

                Else

                    ' Solicitud de obtener archivo
                    Dim downloadRequest As FtpWebRequest = CType(FtpWebRequest.Create(fileUrl), FtpWebRequest)
                    downloadRequest.Method = WebRequestMethods.Ftp.DownloadFile

                    ' Pasar las credenciales
                    downloadRequest.Credentials = credentials

                    ' Obtener la respuesta FTP
                    Using downloadResponse As FtpWebResponse = CType(downloadRequest.GetResponse(), FtpWebResponse)

                        Using sourceStream As Stream = downloadResponse.GetResponseStream()

                            ' Crear el archivo local y escribir los datos
                            Using targetStream As Stream = File.Create(localFilePath)

                                ' 10240-byte buffer. Read returns 0 only at the end of the stream,
                                ' which ends the loop.
                                Dim buffer = New Byte(10239) {}
                                Dim bytesRead As Integer

                                Do
                                    bytesRead = sourceStream.Read(buffer, 0, buffer.Length)

                                    If (bytesRead > 0) Then
                                        targetStream.Write(buffer, 0, bytesRead)
                                    End If
                                Loop While (bytesRead > 0)
                            End Using
                        End Using
                    End Using
                End If
            End If
        Next
        ' iOK is 0 on success and 1 after an error; cmdAceptar_Click closes the form only when it
        ' is 0.
        iOK = 0
        Exit Sub
' Any error in this call, including creating local folders, jumps here and stops the loop for this
' folder.
L0:
        iOK = 1
        Call TerminarHilo()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error Conexion")
    End Sub

    Private Function RutaDentroDeCarpeta(basePath As String, candidatePath As String) As Boolean
        Dim baseFull As String = Path.GetFullPath(basePath)
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFull &= Path.DirectorySeparatorChar
        End If
        Dim candidateFull As String = Path.GetFullPath(candidatePath)
        ' The trailing separator keeps a sibling such as "C:\X\REPX\a" from matching base
        ' "C:\X\REP". The length test rejects the base folder itself.
        Return candidateFull.Length > baseFull.Length AndAlso candidateFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim msg As String = "", sCarpeta As String = ""
        If lblopcion.Text = "SAT" Then
            sCarpeta = txtUrl.Text & "ARCHIVOS_SAT/"
            msg = "Deseas intentar Sincronizar los Archivos Necesarios para procesos del SAT"
        Else
            ' txtUrl must end in "/", so the remote path becomes base/REPORTES/type/module/.
            sCarpeta = txtUrl.Text & "REPORTES/" & Glb_CveTipoEmpresa & "/" & Glb_Modulo & "/"
            msg = "Deseas intentar Sincronizar los Formatos para Generar Reportes del modulo " & Glb_Modulo
        End If


        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Descargar Archivos") = MsgBoxResult.No Then Exit Sub


        Call IniciarHilo()
        Dim Credencial = New NetworkCredential(If(System.Configuration.ConfigurationManager.AppSettings("DescargaFtp_Usuario"), "descargas@reportes.example"),
                                               If(System.Configuration.ConfigurationManager.AppSettings("DescargaFtp_Password"), "<FTP_PASSWORD>"))

        ' The download runs on the UI thread; only the loading indicator runs on thLoading.
        ' GetFullPath da a la carpeta la misma forma que File.Create le da a cada archivo (Mono cambia \ por /).
        DownloadFtpDirectory(sCarpeta, Credencial, Path.GetFullPath(txtDestino.Text))
        Call TerminarHilo()
        If iOK = 0 Then
            Me.Close()
        End If
    End Sub
    Function Extension_Archivos(Tpio_contenido As String) As String
        Dim PosPuntoyComa As Integer
        Dim PosAvanceybl As Integer
        Dim LongTipo_cont As Integer
        Dim ext_recupera As String

        'obtiene la posicion del primer ;
        PosPuntoyComa = InStr(Tpio_contenido, ";")
        'obtiene la posicion de la primera diagonal
        PosAvanceybl = InStr(Tpio_contenido, "/")
        'obtiene la longitud del tipo de contenido
        LongTipo_cont = Len(Tpio_contenido)
        'si no hay punto y coma devuelve todo lo que sigue a la diagonal
        'sino lo recupera desde la posicion de la diagonal +1 hasta antes del punto y coma
        If PosPuntoyComa = 0 Then
            ' Example: "image/png" has length 9 and "/" at 6, so Mid(7, 3) gives "png".
            ext_recupera = Mid(Tpio_contenido, PosAvanceybl + 1, LongTipo_cont - PosAvanceybl)
        Else
            ' Example: "image/png;q" has length 11, "/" at 6 and ";" at 10, so 11-6-1-1 = 3
            ' characters from 7 gives "png".
            ext_recupera = Mid(Tpio_contenido, PosAvanceybl + 1, LongTipo_cont - PosAvanceybl - (LongTipo_cont - PosPuntoyComa) - 1)
        End If
        Return ext_recupera
    End Function

    Private Sub frmDescargarReportes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUrl.Text = If(System.Configuration.ConfigurationManager.AppSettings("DescargaFtp_Url"), txtUrl.Text)
        ' Load reads lblopcion, so it must be set to "SAT" before the form loads to get the SAT
        ' destination.
        If lblopcion.Text = "SAT" Then
            txtDestino.Text = "C:\GALTENIX\Archivos_SAT\"
        Else
            txtDestino.Text = "C:\GALTENIX\REPORTES\" & Glb_Modulo
        End If
        iOK = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
    Public Sub IniciarHilo()
        If thLoading.ThreadState = System.Threading.ThreadState.Unstarted _
        Or thLoading.ThreadState = System.Threading.ThreadState.Aborted _
        Or thLoading.ThreadState = System.Threading.ThreadState.Stopped Then
            iOpcThreadLoading = 0
        Else
            iOpcThreadLoading = 1
        End If
        If iOpcThreadLoading = 1 Then thLoading.Abort()
        ' A started Thread cannot be restarted, so a new one is created for each download.
        thLoading = New System.Threading.Thread(AddressOf MostrarBoxLoading)
        Caja = Nothing
        thLoading.Start()
    End Sub

    Private Sub MostrarBoxLoading()
        Caja = New frmIntroSistema()
        Application.Run(Caja)
        Caja.Dispose()
    End Sub

    Public Sub TerminarHilo()
        CierraCajaEnSuHilo(thLoading, Function() Caja)
    End Sub

End Class

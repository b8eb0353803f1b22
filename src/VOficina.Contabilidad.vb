' Uploads a local file to an FTP server and runs parameterised queries on the shared connection
' Glb_cnnServer to check payment areas, fill an accounting combo box and count accounting
' allocation rows. Each query method builds its SQL by concatenation, binds trimmed values as
' parameters and reads through Glb_cnnServer, which must already be open. On failure the methods
' show a message box and return a default instead of throwing. The upload appends progress markers
' to the caller's Dialogo string, so the error message shows how far it got.
Imports System.Data.SqlClient

Partial Module VOficina

    ''' <summary>
    ''' Returns True only after the whole file has been streamed. Any exception in either Try shows
    ''' a message box with the accumulated Dialogo text and returns False.
    ''' </summary>
    Public Function subirFichero(ByVal RutaLocal As String, ByVal Destino As String, ByVal Dir As String, ByRef Dialogo As String) As Boolean

        Try
            Dialogo = Dialogo + " 1 Y RUTA LOCAL = " + RutaLocal
            Dim infoFichero As New IO.FileInfo(RutaLocal)
            Dialogo = Dialogo + " 2 "
            Dialogo = Dialogo + " 3 "
            ' The assignment from Create succeeds only for an ftp URI; any other scheme raises an
            ' exception, which the outer handler reports.
            Dim ft As System.Net.FtpWebRequest = System.Net.FtpWebRequest.Create(New System.Uri(Destino))
            Dialogo = Dialogo + " 4 "

            ft.Credentials = New System.Net.NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            ' The control connection closes after this one request. UsePassive False selects
            ' active mode, where the server opens the data connection back to this machine.
            ft.KeepAlive = False
            ft.UsePassive = False
            ft.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            ft.UseBinary = True

            Dialogo = Dialogo + " 5 "

            ft.ContentLength = infoFichero.Length
            Dim buffLength As Integer = 2048
            ' A VB array bound is the upper index, so buff holds 2049 bytes, but each read fills
            ' at most the first 2048.
            Dim buff(buffLength) As Byte
            Dim fs As System.IO.FileStream = Nothing

            Try

                Dim contentLen As Integer

                Dialogo = Dialogo + " Voy a realizar: fs = infoFichero.OpenRead()"
                fs = infoFichero.OpenRead()
                Dialogo = Dialogo + " He realizado: fs = infoFichero.OpenRead()"
                Dim strm As IO.Stream = ft.GetRequestStream()
                ' Read returns 0 only at end of file, and each chunk is written with its actual
                ' count. For example, a 5000-byte file goes out as 2048, 2048 and 904 bytes with
                ' no padding.
                contentLen = fs.Read(buff, 0, buffLength)
                While contentLen <> 0
                    strm.Write(buff, 0, contentLen)
                    contentLen = fs.Read(buff, 0, buffLength)
                End While
                ' Closing the request stream ends the data transfer.
                strm.Close()
                fs.Close()
                Return True

            Catch ex As Exception

                ' If the file was opened it is released, and the FTP request is aborted before the
                ' error is reported.
                If fs IsNot Nothing Then fs.Close()
                ft.Abort()
                MsgBox(ex.Message + vbCr + Dialogo, MsgBoxStyle.Critical, "Error al Actualizar Reportes en el Servidor FTP")
                Return False

            End Try

        Catch ex As Exception

            MsgBox(ex.Message + vbCr + Dialogo, MsgBoxStyle.Critical, "Error al Actualizar Reportes en el Servidor FTP")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads the user's rows in order. A row with area TODAS and a type other than EP sets True but
    ''' scanning continues. The first row whose area matches Area, compared case-insensitively and
    ''' trimmed only on the database side, decides at once: EP gives False, anything else gives
    ''' True. For example, with rows (TODAS, AD) then (Ventas, EP) and Area "ventas", the first row
    ''' sets True and the second returns False.
    ''' </summary>
    Public Function pub_AutorizaPagoxArea(ByVal Usuario As String, ByVal Area As String) As Boolean


        On Error GoTo falla
        pub_AutorizaPagoxArea = False

        Dim strSqlsp As String = ""


        strSqlsp = strSqlsp + " Select Area, Tipo     "
        strSqlsp = strSqlsp + " From  Areas_ParaPago  "
        strSqlsp = strSqlsp + " Where Usuario = @Usuario"

        Dim sSpss As New SqlCommand(strSqlsp, Glb_cnnServer)
        ' A Nothing user is bound as an empty string.
        sSpss.Parameters.AddWithValue("@Usuario", If(Usuario, ""))

        Dim drSpss As SqlDataReader = sSpss.ExecuteReader

        If drSpss.HasRows Then
            Do While drSpss.Read

                ' Cuando es para solo tipo EP, el tipo EP solo puede pagar su nómina, el los otros tipos puede liquidarse
                ' a el mismo

                If UCase(Trim(drSpss("area"))) = "TODAS" Then
                    If UCase(Trim(drSpss("TIPO"))) <> "EP" Then
                        pub_AutorizaPagoxArea = True

                    End If

                End If

                If UCase(Area) = UCase(Trim(drSpss("area"))) Then

                    ' Cuando es para solo tipo EP, el tipo EP solo puede pagar su nómina
                    If UCase(Trim(drSpss("TIPO"))) = "EP" Then
                        pub_AutorizaPagoxArea = False

                        ' Saliendo del While cuando es la misma area EP
                        drSpss.Close()
                        drSpss = Nothing
                        Exit Function


                    Else
                        pub_AutorizaPagoxArea = True

                        ' Saliendo del While cuando es la misma area
                        drSpss.Close()
                        drSpss = Nothing
                        Exit Function

                    End If

                End If

            Loop

        End If

        drSpss.Close()
        drSpss = Nothing


        Exit Function

falla:

        If drSpss IsNot Nothing Then drSpss.Close()
        ' After the message the function returns whatever value it already held, which is False
        ' unless a TODAS row had set True.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al validar seguridad de areas por usuario en la tabla 'areas_parapago")

    End Function


    ''' <summary>
    ''' Clears Combo, optionally puts TODAS first, then appends each distinct trimmed allocation for
    ''' the company. If an error occurs, items added before it remain in the combo.
    ''' </summary>
    Public Sub pubRellenarCboAfContable(ByVal Combo As ComboBox, ByVal Id_Empresa As String,
                                        ByVal Todas As Boolean)

        On Error GoTo falla

        Dim strSqlsp As String = ""

        strSqlsp = strSqlsp + " Select Distinct (AfContable)    "
        strSqlsp = strSqlsp + " As AfContable1            "
        strSqlsp = strSqlsp + " From AfContable           "
        strSqlsp = strSqlsp + " Where Id_empresa = @Id_Empresa"


        Combo.Items.Clear()
        If Todas Then
            Combo.Items.Add("TODAS")
        End If

        Dim sSpss As New SqlCommand(strSqlsp, Glb_cnnServer)
        sSpss.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))

        Dim drSpss As SqlDataReader = sSpss.ExecuteReader
        If drSpss.HasRows Then
            Do While drSpss.Read

                Combo.Items.Add(Trim(drSpss("AfContable1")))

            Loop

        End If

        drSpss.Close()
        drSpss = Nothing


        Exit Sub

falla:

        If drSpss IsNot Nothing Then drSpss.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Rellenar Afectaciones Contables ")


    End Sub


    ''' <summary>
    ''' Counts rows that match the trimmed company, allocation and type; any count above 0 means the
    ''' allocation exists. On error the result is 0 after the message, the same as not found.
    ''' </summary>
    Public Function ExisteAfeContable(ByVal Empresa As String, ByVal AfeContable As String, ByVal Tipo As String) As Integer

        'Función que verifica si existe la afectacion contable capturada

        On Error GoTo falla

        Dim strSqlsp As String = ""
        strSqlsp = strSqlsp + " Select COUNT(*) As Cuenta "
        strSqlsp = strSqlsp + " From AfContable           "
        strSqlsp = strSqlsp + " Where Id_empresa  = @Empresa       "
        strSqlsp = strSqlsp + " And AfContable    = @AfeContable   "
        strSqlsp = strSqlsp + " And Tipo          = @Tipo          "

        Dim sSpss As New SqlCommand(strSqlsp, Glb_cnnServer)
        sSpss.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        sSpss.Parameters.AddWithValue("@AfeContable", Trim(AfeContable))
        sSpss.Parameters.AddWithValue("@Tipo", Trim(Tipo))

        Return CInt(sSpss.ExecuteScalar)

falla:
        ExisteAfeContable = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ExisteAfeContable )")
    End Function


    ''' <summary>
    ''' Same counting rule on the warehouse table: all five trimmed keys must match the same row. On
    ''' error the result is also 0.
    ''' </summary>
    Public Function ExisteAfeContable_Almacen(ByVal Empresa As String, ByVal sDiv As String,
                                              ByVal sDep As String, ByVal sFam As String,
                                              ByVal sArt As String
                                              ) As Integer

        'Función que verifica si existe la afectacion contable capturada

        On Error GoTo falla

        Dim strSqlsp As String = ""
        strSqlsp = strSqlsp + " Select COUNT(*) As Cuenta "
        strSqlsp = strSqlsp + " From AfContable_Almacen           "
        strSqlsp = strSqlsp + " Where Id_empresa  = @Empresa       "
        strSqlsp = strSqlsp + " And Division = @Division"
        strSqlsp = strSqlsp + " And Depto = @Depto"
        strSqlsp = strSqlsp + " And Familia = @Familia"
        strSqlsp = strSqlsp + " And Articulo = @Articulo"
        Dim sSpss As New SqlCommand(strSqlsp, Glb_cnnServer)
        sSpss.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        sSpss.Parameters.AddWithValue("@Division", Trim(sDiv))
        sSpss.Parameters.AddWithValue("@Depto", Trim(sDep))
        sSpss.Parameters.AddWithValue("@Familia", Trim(sFam))
        sSpss.Parameters.AddWithValue("@Articulo", Trim(sArt))
        Return CInt(sSpss.ExecuteScalar)
falla:
        ExisteAfeContable_Almacen = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ExisteAfeContable_Almacen )")
    End Function

End Module

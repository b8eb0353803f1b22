Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Fields keep state between calls on one instance: the clock object, the punch table and the last
''' serial read.
''' </summary>
Friend Class modSincronizaChecador
    Dim AxCZKEM1 As zkemkeeper.CZKEM
    Dim dtRegistroCheckInOut As New DataTable("dtRegistroCheckInOut")
    Dim iEsta_Conectado_el_checador As Boolean = False
    ''' <summary>
    ''' Reset for each clock before connecting. If that clock cannot connect, SerialRecordado
    ''' falls back to the app.config key or the remembered file.
    ''' </summary>
    Dim sSerialDelReloj As String = ""


    Dim sUltimoErrorHttp As String = "" ' se llena en el catch de HttpPost: codigo/texto que trajo el ERP web
    Private Shared ReadOnly oCandadoEnvio As New Object

    ' ---- ENVIO DE CHECADAS AL ERP WEB --------------------------------------------------------
    ' Este modulo, ademas de bajar las marcadas del reloj a SQL Server, las manda al ERP web.
    ' AUNQUE no se logre leer el reloj, lo que ya hay en SQL Server se entrega al web igual.
    ' Es tolerante: cualquier falla (red, timeout, sin token/numero de serie) solo anota en el log
    ' (checadas_web.log) y NO detiene la sincronizacion contra el reloj.
    Dim sdwEnrollNumber As String = ""
    Dim idwVerifyMode As Integer
    Dim idwInOutMode As Integer
    Dim idwYear As Integer
    Dim idwMonth As Integer
    Dim idwDay As Integer
    Dim idwHour As Integer
    Dim idwMinute As Integer
    Dim idwSecond As Integer
    Dim idwWorkcode As Integer
    Dim idwErrorCode As Integer

    ' URL por defecto de la web del ERP (su API), respaldada en app.config (ChecadasWeb_Url).
    ' El "token" con que se autentica el envio NO se guarda en codigo: se lee de la llave
    ' ChecadasWeb_Token del app.config.
    Const WEB_URL_DEFAULT As String = "https://erp-web.example"
    Const WEB_MAX_POR_LOTE As Integer = 200  ' checadas por POST (el web las procesa en bloques chicos)
    Const WEB_TIMEOUT_SEG As Integer = 120   ' segundos de espera por peticion
    Const WEB_MARGEN_HORAS As Integer = 1

    Public Sub SincronizaRelojChecador(ByVal iOpcion As Integer)
        Dim sId_Empresa = ""
        ' The value stays -1 when the procedure returns no rows. Then neither the web send nor the
        ' clock read runs.
        Dim iId_Checador As Integer = -1
        Dim sIp_Checador = ""
        Dim sPuerto_Checador = ""
        Dim sPass_Checador = ""
        Dim sEstaSincronizado As Integer = 0
        Dim iEstado_del_reloj As Integer = 0

        If dtRegistroCheckInOut.Columns.Count = 0 Then CrearDt()
        Dim Rs_ As SqlClient.SqlDataReader
        Dim lstChecadores As New System.Collections.Generic.List(Of Object())
        Rs_ = Conexiones.Nom_SP_TrerInformacionChecador(iOpcion) 'enviamos la opcion para traer todos los que se tienen que sincronizar
        If Rs_.HasRows Then
            ' Each row is kept in the list, and every clock returned is synchronized below in turn.
            While Rs_.Read
                sId_Empresa = Rs_("Id_Empresa")
                iId_Checador = Rs_("Id_Checador")
                sIp_Checador = Rs_("Ip_Checador")
                sPuerto_Checador = Rs_("Puerto_Checador")
                sPass_Checador = Rs_("Pass_Checador")
                sEstaSincronizado = Rs_("EstaSincronizado")
                lstChecadores.Add(New Object() {sId_Empresa, iId_Checador, sIp_Checador, sPuerto_Checador, sPass_Checador, sEstaSincronizado})
            End While
        End If
        Rs_.Close()
        Rs_ = Nothing

        For Each oChecador As Object() In lstChecadores
            sId_Empresa = oChecador(0)
            iId_Checador = oChecador(1)
            sIp_Checador = oChecador(2)
            sPuerto_Checador = oChecador(3)
            sPass_Checador = oChecador(4)
            sEstaSincronizado = oChecador(5)
            sSerialDelReloj = ""


        ' El envio de checadas va INDEPENDIENTE de la lectura del reloj y de que este sincronizado:
        ' incluso con el reloj apagado se entrega lo que ya hay en SQL Server al ERP web.
        If iId_Checador >= 0 Then EnviarChecadasAlErpWeb(iId_Checador)

        ' Ademas de no estar sincronizado, solo llegamos al reloj si toca una lectura
        ' (ver TocaJalarDelReloj: margen minimo entre lecturas de cada reloj).
        If sEstaSincronizado = 0 AndAlso iId_Checador >= 0 AndAlso TocaJalarDelReloj(iId_Checador) Then
            'creamos el objeto para hacer la conexion al checador
            AxCZKEM1 = New zkemkeeper.CZKEM

            If Len(Trim(sPass_Checador)) > 0 Then AxCZKEM1.SetCommPassword(Trim(sPass_Checador))
            iEsta_Conectado_el_checador = AxCZKEM1.Connect_Net(Trim(sIp_Checador), sPuerto_Checador)
            If iEsta_Conectado_el_checador Then
                sSerialDelReloj = ""
                Try
                    AxCZKEM1.GetSerialNumber(1, sSerialDelReloj)   ' el serie, para que el ERP web lo encuentre
                    sSerialDelReloj = Trim(sSerialDelReloj)
                Catch
                    sSerialDelReloj = ""
                End Try
                ' El reloj SI contesto: dejamos constancia de la lectura para que el margen entre
                ' lecturas se empiece a contar desde AHORA. Al no contestar el reloj NO se
                ' marca nada: la siguiente vuelta lo reintenta solo.
                MarcarLectura(iId_Checador)

                'deshabilitamos el checador para poder descargar las marcadas de asistencias
                AxCZKEM1.EnableDevice(1, False)
                'verificamos si el dispositivo ya esta deshabilitado para realizar la lectura de marcaciones
                If AxCZKEM1.GetDeviceStatus(1, 6, iEstado_del_reloj) = False Then
                    AxCZKEM1.GetLastError(idwErrorCode)
                    'Habilitamos el dispositivo
                    AxCZKEM1.EnableDevice(1, True)
                    ' MarcarLectura already ran, so after this early exit the clock is still not
                    ' read again until the margin passes.
                    AxCZKEM1.Disconnect()
                    Continue For
                End If

                ' The table is a field reused across calls. Without clearing, rows from the
                ' previous read would be imported again.
                dtRegistroCheckInOut.Rows.Clear()
                'Leemos la informacion del registro general de las marcaciones almacenadas en la memoria del checador
                Try
                If AxCZKEM1.ReadGeneralLogData(1) Then
                    Dim strFechayHora As String
                    Dim strFecha As Date
                    Dim strHora As String

                    ' Rows.Add fills by position into Int32 columns, so an enroll number that is
                    ' not numeric throws here.
                    While (AxCZKEM1.SSR_GetGeneralLogData(1, sdwEnrollNumber, idwVerifyMode, idwInOutMode, idwYear, idwMonth, idwDay, idwHour, idwMinute, idwSecond, idwWorkcode))
                        strFechayHora = Trim(idwYear) + "/" + idwMonth.ToString.PadLeft(2, "0") + "/" + idwDay.ToString.PadLeft(2, "0") + " " + idwHour.ToString.PadLeft(2, "0") + ":" + idwMinute.ToString.PadLeft(2, "0")
                        strFecha = Mid(Trim(strFechayHora.ToString), 1, 10)
                        ' strFechayHora is "yyyy/MM/dd HH:mm", 16 chars. Mid from 1 for 10 gives
                        ' the date, and Mid from 12 for 5 gives "HH:mm". Seconds are never
                        ' included, so punches in the same minute share one FechayHora.
                        strHora = Mid(Trim(strFechayHora.ToString), Trim(strFechayHora.ToString).Length - 4, 5)
                        'Traemos los datos obtenidos
                        dtRegistroCheckInOut.Rows.Add(sdwEnrollNumber, sdwEnrollNumber, strFechayHora, strFecha, strHora, idwInOutMode) '<-- creamos un datarow directamente y lo agregamos en la misma linea
                    End While
                    ' SQL SERVER ES EL DUEÑO DE LA HISTORIA: primero las marcadas quedan en
                    ' Nom_Check_In_Out; y solo si quedaron guardadas se borran del reloj. Si SQL no
                    ' las acepta, el reloj las conserva para el siguiente ciclo (no se pierden).
                    ' De paso se le llevan al ERP web.
                    If Conexiones.NOM_SP_ImportarRegistroCheckInOut(dtRegistroCheckInOut, sId_Empresa, iId_Checador) _
                        AndAlso (EnviarChecadasAlErpWeb(iId_Checador) Or Not BorrarSoloSiEnvioOk()) _
                        AndAlso AxCZKEM1.ClearGLog(1) Then 'borramos las marcaciones del reloj (si la politica ChecadasWeb_BorrarSoloSiEnvioOk lo permite)
                        ' Reached only when SQL accepted the rows, the web condition held and
                        ' ClearGLog succeeded. Or (not OrElse) makes EnviarChecadasAlErpWeb run
                        ' even when ChecadasWeb_BorrarSoloSiEnvioOk is off. A disabled web send, a
                        ' missing serial and a started ADMS thread all return True, so the clock
                        ' log is cleared without waiting for the ERP to confirm.
                        AxCZKEM1.RefreshData(1) 'actualizamos los datos
                        AxCZKEM1.EnableDevice(1, True) 'habilitamos checador
                    End If
                Else
                    AxCZKEM1.GetLastError(idwErrorCode)
                End If
                Catch ex As Exception
                    LogWeb("ERROR al leer o importar las marcadas del checador " & iId_Checador & ": " & ex.Message)
                End Try
                ' Runs after a successful status check on every path, including a failed read or
                ' import, so the clock is not left disabled.
                AxCZKEM1.EnableDevice(1, True) 'habilitamos checador
                AxCZKEM1.Disconnect()
            Else
                AxCZKEM1.GetLastError(idwErrorCode)

                ' Si el checador NO contesta: pasamos al ERP web lo que ya hay en SQL.
                LogWeb("El checador " & iId_Checador & " no contesta en " & sIp_Checador &
                                 ". Se intenta entregar al ERP web lo que ya esta en SQL Server.")
                EnviarChecadasAlErpWeb(iId_Checador)
            End If
        End If
        Next
    End Sub


    Private Sub CrearDt()
        On Error GoTo errhandler
        ' Column order must match the positional Rows.Add in SincronizaRelojChecador.
        dtRegistroCheckInOut.Columns.Add("Id_Empleado", GetType(System.Int32))
        dtRegistroCheckInOut.Columns.Add("EnrollNumber", GetType(System.Int32))
        dtRegistroCheckInOut.Columns.Add("FechayHora", GetType(System.DateTime))
        dtRegistroCheckInOut.Columns.Add("Fecha", GetType(System.DateTime))
        dtRegistroCheckInOut.Columns.Add("Hora", GetType(System.String))
        dtRegistroCheckInOut.Columns.Add("TipoAsistencia", GetType(System.Int32))

        Exit Sub
errhandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub


    ' =================================================================================================
    '  ENVIO DE CHECADAS AL ERP WEB
    ' =================================================================================================

    Private Function LeerConfig(ByVal sClave As String, ByVal sDefault As String) As String
        Try
            Dim s = System.Configuration.ConfigurationManager.AppSettings(sClave)
            ' Missing, empty or unreadable keys return the default, and values are trimmed.
            If Not String.IsNullOrEmpty(s) Then Return Trim(s)
        Catch
        End Try
        Return sDefault
    End Function

    Private Sub LogWeb(ByVal sMensaje As String)
        ' Archivo de bitacora junto al ejecutable. Tolerante a todo: jamas debe romper ni detener
        ' la sincronizacion contra el reloj.
        Try
            Dim sArchivo As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "checadas_web.log")
            Try
                Dim fi As New System.IO.FileInfo(sArchivo)
                ' 1048576 bytes is 1 MB. The whole log is deleted, not rotated.
                If fi.Exists AndAlso fi.Length > 1048576 Then fi.Delete() ' >1 MB: se arranca de nuevo
            Catch
            End Try
            System.IO.File.AppendAllText(sArchivo, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & sMensaje & vbNewLine)
        Catch
        End Try
    End Sub

    Private Function EnvioWebActivo() As Boolean
        ' Any value other than "1" turns the web send off.
        Return (LeerConfig("ChecadasWeb_Activo", "1") = "1")
    End Function

    Private Function BorrarSoloSiEnvioOk() As Boolean
        ' Con esta llave activa, las marcadas SOLO se borran del reloj si ademas de quedar
        ' seguras en Nom_Check_In_Out se entregaron al ERP web. Ver el Then de la sincronizacion.
        Return (LeerConfig("ChecadasWeb_BorrarSoloSiEnvioOk", "1") = "1")
    End Function

    '  LA DECISION DE CUANDO leer el reloj se centraliza AQUI: todos caen al mismo "candado" por
    '  checador. El candado lo arma MarcarLectura (ultima lectura exitosa): debe pasar un margen
    '  (ChecadasWeb_MinutosEntreLecturas, 30 min por defecto) desde la ultima lectura.
    '  Los candados viven en %LOCALAPPDATA%\EagleERP\checadas (uno por aparato). Tolerante a todo:
    '  si no puede leer el candado, intenta jalar.
    Private Function TocaJalarDelReloj(ByVal iId_Checador As Integer) As Boolean
        Dim iMinutos As Integer = 30
        ' Int32.TryParse writes 0 when the text is not a number. An unreadable
        ' ChecadasWeb_MinutosEntreLecturas therefore turns the margin off instead of keeping 30
        ' minutes.
        Int32.TryParse(LeerConfig("ChecadasWeb_MinutosEntreLecturas", "30"), iMinutos)

        ' Sin margen configurado, siempre se jala
        If iMinutos <= 0 Then Return True
        Try
            Dim sCandado = RutaCandado(iId_Checador)
            Dim dCandado As DateTime
            If System.IO.File.Exists(sCandado) AndAlso DateTime.TryParse(System.IO.File.ReadAllText(sCandado).Trim(), dCandado) Then
                ' A lock time later than now gives a negative difference, so the clock is not read
                ' until that time passes.
                If DateTime.Now.Subtract(dCandado).TotalMinutes < iMinutos Then
                    LogWeb("Checador " & iId_Checador & ": otro modulo ya lo leyo hace " & CInt(DateTime.Now.Subtract(dCandado).TotalMinutes) &
                                     " min. No se vuelve a jalar; se entrega al ERP lo que haya en SQL.")
                    Return False
                End If
            End If
        Catch
        End Try
        Return True
    End Function

    Private Function RutaCandado(ByVal iId_Checador As Integer) As String
        Return RutaEstado("lectura", iId_Checador)
    End Function

    Private Sub MarcarLectura(ByVal iId_Checador As Integer)
        Try
            System.IO.File.WriteAllText(RutaCandado(iId_Checador), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Catch
        End Try
    End Sub

    Private Function CarpetaEstado() As String
        Try
            Dim sDir = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "EagleERP", "checadas")
            If Not System.IO.Directory.Exists(sDir) Then System.IO.Directory.CreateDirectory(sDir)
            Return sDir
        Catch
            ' If the folder cannot be created, state files land next to the executable.
            Return System.AppDomain.CurrentDomain.BaseDirectory
        End Try
    End Function

    Private Function RutaEstado(ByVal sNombre As String, ByVal iId_Checador As Integer) As String
        ' Example: RutaEstado("lectura", 3) gives lectura_3.txt, and the same folder holds
        ' entregado_3.txt and serie_3.txt.
        Return System.IO.Path.Combine(CarpetaEstado(), sNombre & "_" & CStr(iId_Checador) & ".txt")
    End Function


    Private Sub LeerTramoEntregado(ByVal iId_Checador As Integer, ByRef dViejo As DateTime, ByRef dNuevo As DateTime)
        dViejo = DateTime.MinValue : dNuevo = DateTime.MinValue
        Try
            Dim sArch = RutaEstado("entregado", iId_Checador)
            If Not System.IO.File.Exists(sArch) Then Return
            Dim s = System.IO.File.ReadAllText(sArch).Trim().Split("|"c)
            ' The file is "oldest|newest". A missing file, or one without the separator, leaves
            ' both at MinValue, meaning nothing has been delivered.
            If s.Length >= 2 Then
                DateTime.TryParse(s(0), dViejo)
                DateTime.TryParse(s(1), dNuevo)
            End If
        Catch
        End Try
    End Sub

    Private Sub GuardarTramoEntregado(ByVal iId_Checador As Integer, ByVal dViejo As DateTime, ByVal dNuevo As DateTime)
        Try
            System.IO.File.WriteAllText(RutaEstado("entregado", iId_Checador),
                                        dViejo.ToString("yyyy-MM-dd HH:mm:ss") & "|" & dNuevo.ToString("yyyy-MM-dd HH:mm:ss"))
        Catch
        End Try
    End Sub

    Private Function EnviarChecadasPendientes(ByVal iId_Checador As Integer, ByVal sSerial As String) As Boolean
        ' Decide QUE tramos de SQL Server le faltan al ERP web y se los entrega por ADMS,
        ' conservando SQL como dueño de la verdad. Es independiente de la lectura del reloj.
        ' Dos fases:
        '   1) NUEVO   -> desde el ultimo tramo entregado (menos 1 hora de margen) hasta ahora.
        '   2) RESCATE -> historial anterior al tramo entregado, hasta un tope
        '      (ChecadasWeb_DiasRescate) y en pocos lotes por ciclo (ChecadasWeb_LotesRescate).
        Dim iDiasRescate As Integer = 100
        Int32.TryParse(LeerConfig("ChecadasWeb_DiasRescate", "100"), iDiasRescate)
        Dim iLotesRescate As Integer = 3
        Int32.TryParse(LeerConfig("ChecadasWeb_LotesRescate", "3"), iLotesRescate)

        Dim dViejo As DateTime
        Dim dNuevo As DateTime
        LeerTramoEntregado(iId_Checador, dViejo, dNuevo)

        ' --- 1) NUEVO ---------------------------------------------------------------------------
        Dim dNDesde As DateTime
        If dNuevo = DateTime.MinValue Then
            ' Primera vez: arrancar desde hace unos dias (ChecadasWeb_DiasPrimeraVez, 7 por defecto)
            Dim iDiasPrv = 7
            ' An unparseable ChecadasWeb_DiasPrimeraVez gives 0, so the first run starts from now
            ' and sends nothing from before.
            Int32.TryParse(LeerConfig("ChecadasWeb_DiasPrimeraVez", "7"), iDiasPrv)
            dNDesde = DateTime.Now.AddDays(-iDiasPrv)
        Else
            dNDesde = dNuevo.AddHours(-1) ' margen de seguridad de 1 hora
        End If
        Dim dtNuevo = LeerChecadasDeSql(iId_Checador, dNDesde, DateTime.Now)
        If dtNuevo IsNot Nothing AndAlso dtNuevo.Rows.Count > 0 Then
            EnviarPorADMS(sSerial, dtNuevo, iId_Checador, True)
        End If

        ' --- 2) RESCATE -------------------------------------------------------------------------
        Dim dRLimite = DateTime.Now.AddDays(-iDiasRescate)
        ' Example: ChecadasWeb_DiasRescate 100 and dViejo ten days ago give a rescue range from
        ' 100 days ago up to ten days ago. With nothing delivered yet, the range ends where phase
        ' 1 started.
        Dim dRHasta As DateTime = If(dViejo = DateTime.MinValue, dNDesde, dViejo)  ' donde empieza lo ya entregado
        ' An unreadable or zero ChecadasWeb_LotesRescate or ChecadasWeb_DiasRescate leaves 0 after
        ' TryParse, and either one skips the rescue.
        If iLotesRescate > 0 AndAlso dRHasta > dRLimite Then
            Dim dtRescate = LeerChecadasDeSql(iId_Checador, dRLimite, dRHasta)
            If dtRescate IsNot Nothing AndAlso dtRescate.Rows.Count > 0 Then
                ' No mandar de golpe todo el historial: por ciclo, solo las ultimas
                ' iLotesRescate*WEB_MAX_POR_LOTE de este tramo (las mas recientes).
                Dim iLote = WEB_MAX_POR_LOTE * iLotesRescate
                ' Rows come ordered by FechayHora, so this keeps the most recent part. Example:
                ' with 1500 rows and 3 lots of 200, rows 900-1499 go now and dViejo becomes the
                ' time of row 900. The next cycle reads up to that time, and the bound is
                ' inclusive, so that row is read again.
                Dim dtLote = UltimasFilas(dtRescate, iLote)
                EnviarPorADMS(sSerial, dtLote, iId_Checador, False)
            ElseIf dtRescate IsNot Nothing Then
                ' Sin historial pendiente: el tramo entregado se extiende hasta el tope.
                GuardarTramoEntregado(iId_Checador, dRLimite, dNuevo)
            End If
        End If
        ' Always True. Delivery happens on background threads, whose outcome only reaches the log
        ' and the entregado file.
        Return True
    End Function

    Private Function UltimasFilas(ByVal dt As DataTable, ByVal n As Integer) As DataTable
        ' Returns the same instance when it already has n rows or fewer. Example: 1000 rows with n
        ' 600 copies rows 400 to 999.
        If dt.Rows.Count <= n Then Return dt
        Dim dtP = dt.Clone
        For i = dt.Rows.Count - n To dt.Rows.Count - 1
            dtP.ImportRow(dt.Rows(i))
        Next
        Return dtP
    End Function

    Private Function SerialRecordado(ByVal iId_Checador As Integer) As String
        ' El numero de serie se lee directamente del reloj al conectarse y se recuerda en el
        ' archivo serie_<IdChecador>.txt de la carpeta de estado. La llave
        ' ChecadasWeb_Serial_<IdChecador> del app.config sirve para capturarlo a mano.
        If Not String.IsNullOrEmpty(sSerialDelReloj) Then
            ' The serial read in this run wins over ChecadasWeb_Serial_<id>, which in turn wins
            ' over the remembered file.
            GuardarSerial(iId_Checador, sSerialDelReloj)
            Return sSerialDelReloj
        End If
        Dim sSerial = LeerConfig("ChecadasWeb_Serial_" & CStr(iId_Checador), "")
        If Not String.IsNullOrEmpty(sSerial) Then Return sSerial
        Try
            Dim sArchivo = RutaSerial(iId_Checador)
            If System.IO.File.Exists(sArchivo) Then Return System.IO.File.ReadAllText(sArchivo).Trim()
        Catch
        End Try
        Return ""
    End Function

    Private Function RutaSerial(ByVal iId_Checador As Integer) As String
        Return RutaEstado("serie", iId_Checador)
    End Function

    Private Sub GuardarSerial(ByVal iId_Checador As Integer, ByVal sSerial As String)
        ' Solo se graba si CAMBIO, para no escribir en disco en cada corrida.
        Try
            Dim sArchivo = RutaSerial(iId_Checador)
            If System.IO.File.Exists(sArchivo) AndAlso System.IO.File.ReadAllText(sArchivo).Trim() = sSerial Then Return
            System.IO.File.WriteAllText(sArchivo, sSerial)  ' graba el archivo para las siguientes corridas
            LogWeb("Numero de serie del checador " & CStr(iId_Checador) & " recordado: " & sSerial)
        Catch
        End Try
    End Sub

    Private Function EnviarPorADMS(ByVal sSerial As String, ByVal dtChecadas As DataTable,
                                   ByVal iId_Checador As Integer, ByVal bEsLoNuevo As Boolean) As Boolean
        ' Entrega al ERP web con el protocolo de sincronizacion del aparato biometrico (estilo ADMS),
        ' identificandose con el numero de serie del reloj; no pide token.
        ' El envio corre en un hilo independiente.
        If String.IsNullOrEmpty(sSerial) Then Return False
        If dtChecadas Is Nothing OrElse dtChecadas.Rows.Count = 0 Then Return True

        Dim trProceso As New Threading.Thread(
            Sub()
                Try
                    SyncLock oCandadoEnvio
                        EntregarLotes(sSerial, dtChecadas, iId_Checador, bEsLoNuevo)
                    End SyncLock
                Catch ex As Exception
                    LogWeb("ERROR en el hilo de envio: " & ex.Message)
                End Try
            End Sub)
        ' A background thread does not keep the process alive. If the program exits mid-send, only
        ' lots already confirmed are recorded.
        trProceso.IsBackground = True
        trProceso.Name = "EnvioChecadasERP"
        trProceso.Start()

        ' True means the thread was started, not that the ERP accepted anything.
        Return True
    End Function

    Private Function EntregarLotes(ByVal sSerial As String, ByVal dtChecadas As DataTable,
                                   ByVal iId_Checador As Integer, ByVal bEsLoNuevo As Boolean) As Boolean
        Dim sUrl = LeerConfig("ChecadasWeb_Url", WEB_URL_DEFAULT) ' viene de app.config, con respaldo por defecto
        Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Dim i = 0
            While i < dtChecadas.Rows.Count
                ' se envian en lotes de WEB_MAX_POR_LOTE, en texto tal cual lo produce el reloj
                Dim sbTexto As New Text.StringBuilder
                Dim c = 0
                While i + c < dtChecadas.Rows.Count AndAlso c < WEB_MAX_POR_LOTE
                    Dim dr = dtChecadas.Rows(i + c)
                    ' columnas separadas por tabulador, una linea por checada
                    sbTexto.Append(CStr(dr("Id_Empleado"))).Append(vbTab)  ' PIN
                    sbTexto.Append(CDate(dr("FechayHora")).ToString("yyyy-MM-dd HH:mm:ss"))        ' fecha y hora del timbre
                    ' Each line is PIN, tab, timestamp, tab, "0", tab, "0", ended with LF.
                    sbTexto.Append(vbTab).Append("0").Append(vbTab).Append("0")
                    sbTexto.Append(vbLf)
                    c += 1
                End While
                ' The empty token keeps the X-Checadas-Token header off, so this path is
                ' identified by SN only.
                Dim sRespuesta = HttpPost(sUrl & "/iclock/cdata?SN=" & Uri.EscapeDataString(sSerial) & "&table=ATTLOG&via=pc",
                                          sbTexto.ToString(), "", "text/plain")
                If sRespuesta Is Nothing Then
                    ' el ERP web no confirmo: se reintenta entero en el siguiente ciclo
                    LogWeb("ADMS no confirmo el lote (" & i & "-" & (i + c) & " de " & dtChecadas.Rows.Count & "). Motivo: " & sUltimoErrorHttp & ". Serie: " & sSerial)
                    ' Stops at the first unconfirmed lot. Lots confirmed before it are already
                    ' recorded in the entregado file.
                    Return False
                End If
                i += c
                ' registro de lo confirmado: se amplia el tramo entregado con lo de este lote
                Dim dViejo As DateTime, dNuevo As DateTime
                LeerTramoEntregado(iId_Checador, dViejo, dNuevo)
                ' Rows(0) is the first row of the whole table, not of this lot. Rows are
                ' ascending, so it is the earliest one sent.
                Dim dDeEsteLote = CDate(dtChecadas.Rows(0)("FechayHora"))            ' mas temprano
                ' After i += c, Rows(i - 1) is the last row of this lot.
                Dim dDeEsteLoteReciente = CDate(dtChecadas.Rows(i - 1)("FechayHora")) ' mas reciente del lote
                If bEsLoNuevo Then
                    ' Phase 1 only pushes the newest point forward, and phase 2 only pushes the
                    ' oldest point back. Example: entregado "d1|d5" plus a rescue lot starting at
                    ' d0 becomes "d0|d5".
                    If dNuevo = DateTime.MinValue Then dNuevo = dDeEsteLote
                    If dDeEsteLoteReciente > dNuevo Then dNuevo = dDeEsteLoteReciente
                Else
                    If i >= dtChecadas.Rows.Count AndAlso (dViejo = DateTime.MinValue OrElse dDeEsteLote < dViejo) Then dViejo = dDeEsteLote
                    If dNuevo = DateTime.MinValue Then dNuevo = dDeEsteLoteReciente
                End If
                GuardarTramoEntregado(iId_Checador, dViejo, dNuevo)
            End While

            LogWeb("ADMS OK - " & dtChecadas.Rows.Count & " checadas entregadas (serie " & sSerial & ")")
            Return True
        Catch ex As Exception
            LogWeb("ERROR al enviar por ADMS (serie " & sSerial & "): " & ex.Message)
        End Try
        Return False
    End Function

    Private Function EnviarChecadasAlErpWeb(ByVal iId_Checador As Integer) As Boolean
        ' Empuja al ERP web lo que ya hay en SQL Server de cada checador.
        ' - No borra ni toca el reloj; solo entrega lo que ya hay.
        ' - Tolerante: cualquier falla queda asentada en el log y NO detiene la sincronizacion.
        If Not EnvioWebActivo() Then Return True

        Dim sUrl = LeerConfig("ChecadasWeb_Url", WEB_URL_DEFAULT) ' viene de app.config, con respaldo por defecto
        Dim sToken = LeerConfig("ChecadasWeb_Token", "")

        ' Sin token: se entrega por ADMS con el numero de serie del reloj.
        If String.IsNullOrEmpty(sToken) Then
            Dim sSerial = SerialRecordado(iId_Checador)
            If String.IsNullOrEmpty(sSerial) Then
                LogWeb("Ni token ni numero de serie para el checador " & iId_Checador &
                                 ": no hay por donde enviar. El serie se lee del aparato al conectarse y se recuerda; " &
                                 "si nunca se ha podido leer, se puede capturar a mano con la clave " &
                                 "ChecadasWeb_Serial_" & iId_Checador)
                Return True 'termina exitosamente este proceso de sincronizacion
            End If
            Return EnviarChecadasPendientes(iId_Checador, sSerial)
        End If

        ' Con token: API del ERP web (ultima checada recibida + importacion por lotes).
        Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            ' Ultima checada que ya tiene el ERP web para este checador
            Dim sUltima = HttpGet(sUrl & "/rh/api/checadas/ultima/?checador=" & iId_Checador, sToken)
            If sUltima Is Nothing Then Return False

            If ValorJson(sUltima, "recepcion_activa") = "false" Then
                LogWeb("El ERP web tiene APAGADA la recepcion del ERP de escritorio (RH > Asistencia > Reglas > Relojes). Checador " & iId_Checador)
                Return True
            End If

            ' Antiguedad maxima (en horas) que acepta el ERP web.
            Dim iAntig = 2400
            Int32.TryParse(ValorJson(sUltima, "max_antiguedad_horas"), iAntig)
            If iAntig <= 0 Then iAntig = 2400

            ' Se entrega desde la ultima checada que tiene el web menos 1 hora, sin pasar de la antiguedad maxima.
            Dim dDesde = DateTime.Now.AddHours(-iAntig)
            Dim sUlt As String = ValorJson(sUltima, "ultima")
            Dim dUlt As DateTime
            ' The JSON literal null arrives as the text "null" from ValorJson.
            If Not String.IsNullOrEmpty(sUlt) AndAlso sUlt <> "null" AndAlso DateTime.TryParse(sUlt, dUlt) Then
                dUlt = dUlt.AddHours(-1) ' margen de 1 hora
                ' Example: if the web's last punch is 3 hours ago, sending starts 4 hours ago. A
                ' last punch older than the maximum age is clamped to it.
                If dUlt > dDesde Then dDesde = dUlt
            End If

            Dim dtSql = LeerChecadasDeSql(iId_Checador, dDesde, DateTime.Now)
            If dtSql Is Nothing Then Return False
            If dtSql.Rows.Count = 0 Then Return True

            ' Envio en lotes de WEB_MAX_POR_LOTE
            Dim i = 0
            While i < dtSql.Rows.Count
                Dim sb As New StringBuilder
                ' The JSON is built by hand. fecha_hora comes from SQL style 120, which contains
                ' no characters needing escape.
                sb.Append("{""checador"":").Append(iId_Checador).Append(",""checadas"":[")
                Dim c = 0
                While i + c < dtSql.Rows.Count AndAlso c < WEB_MAX_POR_LOTE
                    Dim dr = dtSql.Rows(i + c)
                    If c > 0 Then sb.Append(",")
                    sb.Append("{""empleado"":").Append(CInt(dr("Id_Empleado")))
                    ' Una linea por timbre: fecha_hora local.
                    sb.Append(",""fecha_hora"":""").Append(CStr(dr("FechayHora"))).Append("""")
                    sb.Append(",""tipo"":").Append(CInt(dr("TipoAsistencia")))
                    sb.Append("}")
                    c += 1
                End While
                sb.Append("]}")

                Dim sResp = HttpPost(sUrl & "/rh/api/checadas/importar/", sb.ToString(), sToken)
                If sResp Is Nothing Then Return False
                ' Any lot that is not confirmed ends the run. The next run recomputes its start
                ' from the web's answer.
                If ValorJson(sResp, "ok") <> "true" Then
                    Return False
                End If
                i += c
            End While

            Return True
        Catch ex As Exception
            LogWeb("ERROR al enviar el checador " & iId_Checador & ": " & ex.Message)
        End Try
        Return False
    End Function

    Private Function LeerChecadasDeSql(ByVal iId_Checador As Integer,
                                       ByVal dDesde As DateTime, ByVal dHasta As DateTime) As DataTable
        Dim dtChecadas As New DataTable
        Try
            ' Style 120 yields "yyyy-MM-dd HH:mm:ss", and UltimasFilas and EntregarLotes rely on
            ' the ascending order. Rows with Id_Empleado 0 or less are never sent.
            Dim sQuery As String =
              " Select Id_Empleado, " &
              "        Convert(varchar(19), FechayHora, 120) As FechayHora, " &
              "        IsNull(TipoAsistencia, 0) As TipoAsistencia " &
              " From   Nom_Check_In_Out " &
              " Where  Id_Checador = @Checador " &
              " And    FechayHora >= @Desde " &
              " And    FechayHora <= @Hasta " &
              " And    Id_Empleado > 0 " &
              " Order By FechayHora "
            Using cmdCheck As New SqlClient.SqlCommand(sQuery, Conexiones.Glb_cnnServer())
                ' WEB_TIMEOUT_SEG also bounds the SQL query.
                cmdCheck.CommandTimeout = WEB_TIMEOUT_SEG
                cmdCheck.Parameters.AddWithValue("@Checador", iId_Checador.ToString())
                cmdCheck.Parameters.AddWithValue("@Desde", dDesde)
                cmdCheck.Parameters.AddWithValue("@Hasta", dHasta)

                Using daCheck As New SqlClient.SqlDataAdapter(cmdCheck)
                    daCheck.Fill(dtChecadas)
                End Using
            End Using
            Return dtChecadas
        Catch ex As Exception
            ' Returns Nothing on any failure, unlike an empty table when there are no rows.
            LogWeb("ERROR al leer checadas de SQL del checador " & iId_Checador & ": " & ex.Message)
            Return Nothing
        End Try
    End Function


    Private Function HttpGet(ByVal sUrl As String, ByVal sToken As String) As String
        Try
            Dim peticion = CType(WebRequest.Create(sUrl), HttpWebRequest)
            peticion.Method = "GET"
            ' Timeout is in milliseconds: 120 s becomes 120000.
            peticion.Timeout = WEB_TIMEOUT_SEG * 1000
            peticion.Headers.Add("X-Checadas-Token", sToken)
            Using respuesta = CType(peticion.GetResponse(), HttpWebResponse)
                Using lector As New StreamReader(respuesta.GetResponseStream())
                    Return lector.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            ' Unlike HttpPost, a failure here leaves sUltimoErrorHttp untouched.
            Return Nothing
        End Try
    End Function

    Private Function HttpPost(ByVal sUrl As String, ByVal sCuerpo As String, ByVal sToken As String,
                              Optional ByVal sContentType As String = "application/json") As String
        Try
            Dim peticion = CType(WebRequest.Create(sUrl), HttpWebRequest)
            peticion.Method = "POST"
            peticion.ContentType = sContentType
            peticion.Timeout = WEB_TIMEOUT_SEG * 1000
            If Not String.IsNullOrEmpty(sToken) Then peticion.Headers.Add("X-Checadas-Token", sToken)
            Dim bytes = Encoding.UTF8.GetBytes(sCuerpo)
            ' ContentLength counts UTF-8 bytes, not characters.
            peticion.ContentLength = bytes.Length
            Using flujo = peticion.GetRequestStream()
                flujo.Write(bytes, 0, bytes.Length)
            End Using
            Using respuesta = CType(peticion.GetResponse(), HttpWebResponse)
                Using lector As New StreamReader(respuesta.GetResponseStream())
                    Return lector.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            ' sUltimoErrorHttp is never reset on success, so read it only right after a Nothing
            ' result.
            Dim respuesta = TryCast(ex.Response, HttpWebResponse)
            If respuesta IsNot Nothing Then
                sUltimoErrorHttp = "HTTP " & CInt(respuesta.StatusCode) & " " & respuesta.StatusDescription
            ElseIf ex.Status = WebExceptionStatus.Timeout Then
                sUltimoErrorHttp = "TIMEOUT tras " & WEB_TIMEOUT_SEG & "s (el servidor pudo haberlo guardado igual; se reintenta y se deduplica)"
            Else
                sUltimoErrorHttp = ex.Status.ToString() & ": " & ex.Message
            End If
        Catch ex As Exception
            sUltimoErrorHttp = ex.GetType().Name & ": " & ex.Message
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Minimal lookup. It takes the first "key" anywhere in the text, even a nested one. Strings
    ''' are returned without unescaping and end at the next quote; other values run to the next
    ''' comma or brace. Example: {"ok": true} gives "true", and "ultima":null gives "null".
    ''' </summary>
    Private Function ValorJson(ByVal sJson As String, ByVal sClave As String) As String
        If String.IsNullOrEmpty(sJson) Then Return ""
        Dim sBusca = """" & sClave & """"
        Dim i = sJson.IndexOf(sBusca)
        If i < 0 Then Return ""
        i = sJson.IndexOf(":"c, i + sBusca.Length)
        If i < 0 Then Return ""
        i += 1
        While i < sJson.Length AndAlso Char.IsWhiteSpace(sJson(i)) : i += 1 : End While
        If i >= sJson.Length Then Return ""

        If sJson(i) = """"c Then
            Dim fin = sJson.IndexOf(""""c, i + 1)
            If fin < 0 Then Return ""
            Return sJson.Substring(i + 1, fin - i - 1)
        End If

        Dim fin_ As Integer = sJson.IndexOfAny(",}".ToCharArray(), i)
        If fin_ < 0 Then fin_ = sJson.Length
        Return sJson.Substring(i, fin_ - i).Trim()
    End Function

End Class

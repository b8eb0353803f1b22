' Stand-in for zkemkeeper.CZKEM, the COM class of the attendance time-clock SDK. It has only the
' members misaNix calls (modSincronizaChecador, ErpNominas_Modificar_Data_Empleado_Checador,
' ErpNominas_Checadores_Copiar_Empleados_Detalle), with
' the argument types they pass; outputs the callers read back are ByRef.
'
' The "device" is a text file per address given to Connect_Net(ip, port):
'     <folder>/zkem_<ip>_<port>.txt      folder = %ZKEM_DATA_DIR%, or else the temp folder
' (characters other than letters, digits, '.' and '-' in ip become '_'). The device answers only
' when its file exists (an empty file is a device with no users and no punches). UTF-8, one record
' a line, fields separated by one TAB, first field the record kind (any case); blank lines and
' lines starting with '#' are ignored and kept:
'     SERIAL    serial                                  serial number (default SIM-<ip>-<port>)
'     PASSWORD  commKey                                 numeric comm key; Connect_Net fails unless
'                                                       SetCommPassword gave the same number
'     USER      enroll  name  password  privilege  enabled(1|0)
'     FP        enroll  fingerIndex(0-9)  template
'     LOG       enroll  yyyy-MM-dd HH:mm:ss  [verifyMode=1]  [inOutMode=0]  [workCode=0]
'               (the date may also be written yyyy/MM/dd, the seconds may be left out)
' Every call reads the file again and every change writes it back, so a test can add LOG lines
' between calls and read the file afterwards.
'
' GetLastError codes of this stand-in: 1 no error, 0 no data (no such user, finger or punch),
' -1 not connected / device does not answer, -2 wrong comm key, -3 bad argument,
' -4 the device file could not be written.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Global.zkemkeeper

    Public Class CZKEM
        Private _archivo As String            ' device file; Nothing while not connected
        Private _puerto As String = ""
        Private _ip As String = ""
        Private _commKey As Integer = 0
        Private _ultimoError As Integer = 1
        Private _habilitado As Boolean = True
        Private _marcas As List(Of String()) ' punches fetched by ReadGeneralLogData
        Private _posMarca As Integer

        ''' <summary>Folder of the device files: ZKEM_DATA_DIR, or else the temp folder.</summary>
        Public Shared Function CarpetaDatos() As String
            Dim d = Environment.GetEnvironmentVariable("ZKEM_DATA_DIR")
            If String.IsNullOrEmpty(d) Then d = Path.GetTempPath()
            Return d
        End Function

        ''' <summary>Path of the file that holds the device at ip:port.</summary>
        Public Shared Function ArchivoDispositivo(ByVal IPAdd As String, ByVal Port As Integer) As String
            Dim ip As New StringBuilder()
            For Each ch As Char In If(IPAdd, "").Trim()
                ip.Append(If(Char.IsLetterOrDigit(ch) OrElse ch = "."c OrElse ch = "-"c, ch, "_"c))
            Next
            Return Path.Combine(CarpetaDatos(), "zkem_" & ip.ToString() & "_" & Port.ToString(CultureInfo.InvariantCulture) & ".txt")
        End Function

        Public Function SetCommPassword(ByVal CommKey As Integer) As Boolean
            _commKey = CommKey
            Return Ok()
        End Function

        Public Function Connect_Net(ByVal IPAdd As String, ByVal Port As Integer) As Boolean
            _archivo = Nothing
            _marcas = Nothing
            Dim f = ArchivoDispositivo(IPAdd, Port)
            If Not File.Exists(f) Then Return Falla(-1)
            Dim clave = Campo(LeerLineas(f), "PASSWORD")
            If clave IsNot Nothing AndAlso Val(clave) <> 0 AndAlso CInt(Val(clave)) <> _commKey Then Return Falla(-2)
            _archivo = f
            _ip = Trim(IPAdd)
            _puerto = Port.ToString(CultureInfo.InvariantCulture)
            _habilitado = True
            Return Ok()
        End Function

        Public Sub Disconnect()
            _archivo = Nothing
            _marcas = Nothing
        End Sub

        Public Function EnableDevice(ByVal dwMachineNumber As Integer, ByVal bFlag As Boolean) As Boolean
            If Not Conectado() Then Return False
            _habilitado = bFlag
            Return Ok()
        End Function

        Public Function GetSerialNumber(ByVal dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean
            If Not Conectado() Then Return False
            dwSerialNumber = If(Campo(LeerLineas(_archivo), "SERIAL"), "SIM-" & _ip & "-" & _puerto)
            Return Ok()
        End Function

        ''' <summary>dwStatus: 1 administrators, 2 users, 3 fingerprints, 4 passwords, 5 operation
        ''' records (always 0), 6 attendance records.</summary>
        Public Function GetDeviceStatus(ByVal dwMachineNumber As Integer, ByVal dwStatus As Integer, ByRef dwValue As Integer) As Boolean
            If Not Conectado() Then Return False
            Dim recs = Registros(LeerLineas(_archivo))
            Select Case dwStatus
                Case 1 : dwValue = recs.Where(Function(r) r(0) = "USER" AndAlso Val(Fld(r, 4)) > 0).Count()
                Case 2 : dwValue = recs.Where(Function(r) r(0) = "USER").Count()
                Case 3 : dwValue = recs.Where(Function(r) r(0) = "FP").Count()
                Case 4 : dwValue = recs.Where(Function(r) r(0) = "USER" AndAlso Fld(r, 3) <> "").Count()
                Case 5 : dwValue = 0
                Case 6 : dwValue = recs.Where(Function(r) r(0) = "LOG").Count()
                Case Else : Return Falla(-3)
            End Select
            Return Ok()
        End Function

        ''' <summary>Fetches the attendance log into a buffer that SSR_GetGeneralLogData walks.
        ''' False (error 0) when the device holds no punches.</summary>
        Public Function ReadGeneralLogData(ByVal dwMachineNumber As Integer) As Boolean
            If Not Conectado() Then Return False
            _marcas = Registros(LeerLineas(_archivo)).Where(Function(r) r(0) = "LOG").ToList()
            _posMarca = 0
            If _marcas.Count = 0 Then Return Falla(0)
            Return Ok()
        End Function

        Public Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String,
                                              ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer,
                                              ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer,
                                              ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer,
                                              ByRef dwWorkCode As Integer) As Boolean
            If Not Conectado() Then Return False
            If _marcas Is Nothing OrElse _posMarca >= _marcas.Count Then Return Falla(0)
            Dim r = _marcas(_posMarca)
            _posMarca += 1
            Dim cuando = Fecha(Fld(r, 2))
            dwEnrollNumber = Fld(r, 1)
            dwVerifyMode = If(Fld(r, 3) = "", 1, CInt(Fld(r, 3)))
            dwInOutMode = If(Fld(r, 4) = "", 0, CInt(Fld(r, 4)))
            dwWorkCode = If(Fld(r, 5) = "", 0, CInt(Fld(r, 5)))
            dwYear = cuando.Year : dwMonth = cuando.Month : dwDay = cuando.Day
            dwHour = cuando.Hour : dwMinute = cuando.Minute : dwSecond = cuando.Second
            Return Ok()
        End Function

        ''' <summary>Deletes every punch of the device.</summary>
        Public Function ClearGLog(ByVal dwMachineNumber As Integer) As Boolean
            If Not Conectado() Then Return False
            _marcas = Nothing
            Return Guardar(LeerLineas(_archivo).Where(Function(l) Clase(l) <> "LOG").ToList())
        End Function

        Public Function RefreshData(ByVal dwMachineNumber As Integer) As Boolean
            If Not Conectado() Then Return False
            Return Ok()
        End Function

        Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
            dwErrorCode = _ultimoError
            Return True
        End Function

        ''' <summary>Adds the user, or replaces name, password, privilege and enabled of an existing
        ''' one (its fingerprints stay).</summary>
        Public Function SSR_SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal Name As String,
                                        ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean
            If Not Conectado() Then Return False
            Dim clave = Limpio(dwEnrollNumber)
            If clave = "" Then Return Falla(-3)
            Dim nueva = String.Join(vbTab, {"USER", clave, Limpio(Name), Limpio(Password),
                                           Privilege.ToString(CultureInfo.InvariantCulture), If(Enabled, "1", "0")})
            Dim lineas = LeerLineas(_archivo)
            Dim i = lineas.FindIndex(Function(l) Clase(l) = "USER" AndAlso Fld(Partes(l), 1) = clave)
            If i >= 0 Then lineas(i) = nueva Else lineas.Add(nueva)
            Return Guardar(lineas)
        End Function

        ''' <summary>Name, password, privilege and enabled of the user; False (error 0) when the
        ''' device has no such user.</summary>
        Public Function SSR_GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByRef Name As String,
                                        ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
            If Not Conectado() Then Return False
            Dim clave = Limpio(dwEnrollNumber)
            Dim r = Registros(LeerLineas(_archivo)).FirstOrDefault(Function(x) x(0) = "USER" AndAlso Fld(x, 1) = clave)
            If r Is Nothing Then Return Falla(0)
            Name = Fld(r, 2) : Password = Fld(r, 3) : Privilege = CInt(Val(Fld(r, 4))) : Enabled = Fld(r, 5) <> "0"
            Return Ok()
        End Function

        ''' <summary>The template of one finger (0-9) of the user; False (error 0) when it has none.</summary>
        Public Function SSR_GetUserTmpStr(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer,
                                          ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
            If Not Conectado() Then Return False
            Dim clave = Limpio(dwEnrollNumber)
            Dim r = Registros(LeerLineas(_archivo)).FirstOrDefault(Function(x) x(0) = "FP" AndAlso Fld(x, 1) = clave AndAlso Val(Fld(x, 2)) = dwFingerIndex)
            If r Is Nothing Then Return Falla(0)
            TmpData = Fld(r, 3) : TmpLength = TmpData.Length
            Return Ok()
        End Function

        ''' <summary>Writes (or replaces) the template of one finger (0-9) of an existing user.</summary>
        Public Function SSR_SetUserTmpStr(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer,
                                          ByVal TmpData As String) As Boolean
            If Not Conectado() Then Return False
            Dim clave = Limpio(dwEnrollNumber)
            If dwFingerIndex < 0 OrElse dwFingerIndex > 9 OrElse Limpio(TmpData) = "" Then Return Falla(-3)
            Dim lineas = LeerLineas(_archivo)
            If Not lineas.Any(Function(l) Clase(l) = "USER" AndAlso Fld(Partes(l), 1) = clave) Then Return Falla(0)
            Dim nueva = String.Join(vbTab, {"FP", clave, dwFingerIndex.ToString(CultureInfo.InvariantCulture), Limpio(TmpData)})
            Dim i = lineas.FindIndex(Function(l) Clase(l) = "FP" AndAlso Fld(Partes(l), 1) = clave AndAlso Val(Fld(Partes(l), 2)) = dwFingerIndex)
            If i >= 0 Then lineas(i) = nueva Else lineas.Add(nueva)
            Return Guardar(lineas)
        End Function

        ''' <summary>dwBackupNumber 0-9: that finger's template; 10: the password; 11: all the
        ''' fingers; 12: the user with all its data. False (error 0) when there was nothing to delete.</summary>
        Public Function SSR_DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwBackupNumber As Integer) As Boolean
            If Not Conectado() Then Return False
            Dim clave = Limpio(dwEnrollNumber)
            Dim lineas = LeerLineas(_archivo)
            Dim esUsuario As Func(Of String, Boolean) = Function(l) Clase(l) = "USER" AndAlso Fld(Partes(l), 1) = clave
            Dim esHuella As Func(Of String, Boolean) = Function(l) Clase(l) = "FP" AndAlso Fld(Partes(l), 1) = clave
            Dim antes = lineas.Count
            Select Case dwBackupNumber
                Case 0 To 9
                    lineas.RemoveAll(Function(l) esHuella(l) AndAlso Val(Fld(Partes(l), 2)) = dwBackupNumber)
                Case 10
                    Dim i = lineas.FindIndex(Function(l) esUsuario(l) AndAlso Fld(Partes(l), 3) <> "")
                    If i < 0 Then Return Falla(0)
                    Dim p = Partes(lineas(i))
                    ReDim Preserve p(Math.Max(p.Length, 6) - 1)
                    p(3) = ""
                    lineas(i) = String.Join(vbTab, p.Select(Function(x) If(x, "")))
                    Return Guardar(lineas)
                Case 11
                    lineas.RemoveAll(Function(l) esHuella(l))
                Case 12
                    lineas.RemoveAll(Function(l) esHuella(l) OrElse esUsuario(l))
                Case Else
                    Return Falla(-3)
            End Select
            If lineas.Count = antes Then Return Falla(0)
            Return Guardar(lineas)
        End Function

        ''' <summary>The numeric-enroll form of SSR_DeleteEnrollData (same backup numbers).</summary>
        Public Function DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer,
                                         ByVal dwEMachineNumber As Integer, ByVal dwBackupNumber As Integer) As Boolean
            Return SSR_DeleteEnrollData(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), dwBackupNumber)
        End Function

        ' ---- the device file ----------------------------------------------------------------

        Private Function Conectado() As Boolean
            If _archivo Is Nothing OrElse Not File.Exists(_archivo) Then
                _archivo = Nothing
                Return Falla(-1)
            End If
            Return True
        End Function

        Private Function Ok() As Boolean
            _ultimoError = 1
            Return True
        End Function

        Private Function Falla(ByVal codigo As Integer) As Boolean
            _ultimoError = codigo
            Return False
        End Function

        Private Shared Function LeerLineas(ByVal f As String) As List(Of String)
            Return File.ReadAllLines(f, Encoding.UTF8).ToList()
        End Function

        Private Function Guardar(ByVal lineas As List(Of String)) As Boolean
            Try
                File.WriteAllLines(_archivo, lineas, New UTF8Encoding(False))
            Catch ex As IOException
                Return Falla(-4)
            Catch ex As UnauthorizedAccessException
                Return Falla(-4)
            End Try
            Return Ok()
        End Function

        Private Shared Function Partes(ByVal linea As String) As String()
            Dim p = linea.Split(ControlChars.Tab)
            p(0) = p(0).Trim().ToUpperInvariant()
            Return p
        End Function

        ''' <summary>Record kind of a line, "" for blank and comment lines.</summary>
        Private Shared Function Clase(ByVal linea As String) As String
            If linea.Trim() = "" OrElse linea.TrimStart().StartsWith("#") Then Return ""
            Return Partes(linea)(0)
        End Function

        Private Shared Function Registros(ByVal lineas As List(Of String)) As List(Of String())
            Return lineas.Where(Function(l) Clase(l) <> "").Select(Function(l) Partes(l)).ToList()
        End Function

        Private Shared Function Fld(ByVal r As String(), ByVal i As Integer) As String
            Return If(i < r.Length AndAlso r(i) IsNot Nothing, r(i).Trim(), "")
        End Function

        Private Shared Function Campo(ByVal lineas As List(Of String), ByVal clase As String) As String
            Dim r = Registros(lineas).FirstOrDefault(Function(x) x(0) = clase)
            Return If(r Is Nothing, Nothing, Fld(r, 1))
        End Function

        Private Shared Function Limpio(ByVal s As String) As String
            Return If(s, "").Replace(ControlChars.Tab, " "c).Replace(ControlChars.Cr, " "c).Replace(ControlChars.Lf, " "c).Trim()
        End Function

        Private Shared ReadOnly FormatosFecha As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm",
                                                              "yyyy-MM-dd H:mm:ss", "yyyy-MM-dd H:mm", "yyyy/MM/dd H:mm:ss", "yyyy/MM/dd H:mm"}

        Private Function Fecha(ByVal s As String) As Date
            Dim d As Date
            If Date.TryParseExact(s, FormatosFecha, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Throw New InvalidDataException("zkem stand-in: LOG line with a date that is not yyyy-MM-dd HH:mm[:ss] ('" & s & "') in " & _archivo)
        End Function
    End Class

End Namespace

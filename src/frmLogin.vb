Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Signs a user in against the Gob_Usuarios table and then opens MdiPrincipal, with the form's logo
''' and accent color chosen from the assembly's product name. On load it first makes sure a valid
''' connection file exists, looping through frmGeneraCadenaConexion until one does. The accept
''' button works in two modes chosen by its caption, which a double-click on the logo toggles:
''' normal sign-in, or opening the connection-string generator when the password box matches
''' appPwdUnique. A successful Login fills the shared Glb_ session variables, checks the user's
''' status, the module's registration and the profile's access, then loads parameters and starts a
''' one-minute timer. On each tick, that timer compares the session start with the latest configured
''' nightly close time and with the version in the published .application manifest, warns once, and
''' exits the application when the user agrees or the grace period runs out.
''' </summary>
Public Class frmLogin
    Dim sIni As String = ""
    ''' <summary>
    ''' Counts failed sign-ins for the life of this form; it is never reset, so the fourth failure
    ''' ends the process even after earlier retries.
    ''' </summary>
    Dim IntentosLogin As Integer

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblTitulo.Text = My.Application.Info.ProductName
        ' Glb_Modulo comes from the product name, not from user input, and Login later checks it
        ' with ExisteModulo.
        Glb_Modulo = My.Application.Info.ProductName
        Me.lblVersion.Text = " V " + My.Application.Info.Version.ToString
        Me.Text = My.Application.Info.ProductName
        Me.Text = Me.Text & " - Version : " & My.Application.Info.Version.Major
        Me.Text = Me.Text & "." & My.Application.Info.Version.Minor
        Me.Text = Me.Text & "." & My.Application.Info.Version.Build
        Me.Text = Me.Text & "." & My.Application.Info.Version.Revision

        ' UCase makes the match ignore case; several products share an image index or color, and a
        ' name that matches no case leaves both the image and hexColorBackModulo as they already
        ' were.
        Select Case UCase(Glb_Modulo)
            Case "ENETCLIENTES"
                hexColorBackModulo = "#04a1d6"
                pbModulo.BackgroundImage = imgList.Images(0)
            Case "ENETALMACEN"
                pbModulo.BackgroundImage = imgList.Images(1)
                hexColorBackModulo = "#FF6C00"
            Case "ENETACTIVOSFIJOS"
                hexColorBackModulo = "#008C8C"
                pbModulo.BackgroundImage = imgList.Images(2)
            Case "ENETCOMPRAS"
                pbModulo.BackgroundImage = imgList.Images(3)
                hexColorBackModulo = "#400040"
            Case "ENETCONTABILIDAD"
                pbModulo.BackgroundImage = imgList.Images(4)
                hexColorBackModulo = "#a81919"
            Case "ENETPUNTOVENTA"
                pbModulo.BackgroundImage = imgList.Images(5)
                hexColorBackModulo = "#00008C"
            Case "ENETBYND"
                pbModulo.BackgroundImage = imgList.Images(14)
                hexColorBackModulo = "#00008C"
            Case "ENETVENTAS"
                pbModulo.BackgroundImage = imgList.Images(6)
                hexColorBackModulo = "#cda434"
            Case "ENETTESORERIA"
                pbModulo.BackgroundImage = imgList.Images(7)
                hexColorBackModulo = "#366600"
            Case "MISANIX"
                pbModulo.BackgroundImage = imgList.Images(8)
                hexColorBackModulo = "#336984"
            Case "ENETTALLER"
                pbModulo.BackgroundImage = imgList.Images(9)
                hexColorBackModulo = "#c40f0f"
            Case "ENETREPORTESADMON"
                pbModulo.BackgroundImage = imgList.Images(10)
                hexColorBackModulo = "#2D2D2F"
            Case "ENETREPORTESBYND"
                pbModulo.BackgroundImage = imgList.Images(10)
                hexColorBackModulo = "#2D2D2F"
            Case "ENETTAYCOBI"
                pbModulo.BackgroundImage = imgList.Images(13)
                hexColorBackModulo = "#2D2D2F"
            Case "ENETSISTEMAS"
                pbModulo.BackgroundImage = imgList.Images(11)
                hexColorBackModulo = "#1b3367"
            Case "ENETGOBERNADOR"
                pbModulo.BackgroundImage = imgList.Images(12)
                hexColorBackModulo = "#1b3367"
        End Select

        ' One translated color drives the buttons and the text colors, so changing a module's hex
        ' value restyles the whole form.
        BackBlackModulo = ColorTranslator.FromHtml(hexColorBackModulo)
        Me.cmdAceptar.BackColor = BackBlackModulo
        Me.cmdAceptar.FlatAppearance.MouseOverBackColor = BackBlackModulo
        Me.btncerrar.BackColor = BackBlackModulo
        Me.txtUsuario.ForeColor = BackBlackModulo
        Me.txtPassword.ForeColor = BackBlackModulo
        Me.lblVersion.ForeColor = BackBlackModulo
        Me.lblTitulo.ForeColor = BackBlackModulo

        ' Blocks here until a valid connection file exists, before the logo and dtAccesos are
        ' processed.
        ValidarArchivoConn()

        ' An optional logo file at Glb_rutaImgLogo is drawn over the module background image;
        ' without it Image is cleared so only the background image shows.
        If File.Exists(Glb_rutaImgLogo) Then
            Me.pbModulo.BackgroundImageLayout = ImageLayout.Stretch
            pbModulo.Image = Image.FromFile(Glb_rutaImgLogo)
            Me.pbModulo.BackgroundImageLayout = ImageLayout.Stretch
            Me.pbModulo.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            pbModulo.Image = Nothing
        End If
        dtAccesos()
        Me.BringToFront()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' The caption is compared after Trim and UCase, so "Iniciar sesion" as set by the logo
        ' double-click matches; any other caption, such as "Validar...", selects connection mode.
        If UCase(Trim(Me.cmdAceptar.Text)) = "INICIAR SESION" Then
            'Antes de iniciar sesion se verifica si hay una version mas
            'nueva del sistema publicada. Si la hay, se avisa y el login
            'se cierra.
            If Not VersionAlDia() Then
                Me.Close()
                Exit Sub
            End If
            Login()
        ElseIf UCase(Trim(Me.txtPassword.Text)) = UCase(Trim(appPwdUnique)) And Len(Trim(Me.txtUsuario.Text)) > 0 Then

            Me.Hide()
            frmGeneraCadenaConexion.ShowDialog()

            ValidarArchivoConn()
            ' Reusing the double-click handler flips the caption from "Validar..." back to
            ' "Iniciar sesion" after the generator closes.
            PictureBox1_DoubleClick(sender, e)
            Me.Show()
        End If
    End Sub

    ' ----------------------------------------------------------------------
    ' CIERRE NOCTURNO
    ' Pasada la hora configurada, si hay una version nueva publicada, se
    ' cierra la sesion. Queda en el appSettings del ejecutable con esta llave:
    '   <add key="CierreNocturnoHora" value="03:00" />
    ' Antes de cerrar se avisa y se da un rato para guardar.
    '     SI -> se cierra en ese momento
    '     NO -> tiene 5 minutos para guardar y se cierra solo
    ' ----------------------------------------------------------------------
    Private WithEvents tmrCierreNocturno As Timer
    ''' <summary>
    ''' Set when the form is created, not when sign-in succeeds; ticks compare it with the start of
    ''' the current close window, and it is moved to now whenever the check finds nothing newer.
    ''' </summary>
    Private dInicioSesion As DateTime = DateTime.Now
    ''' <summary>
    ''' True once the user has been asked; later ticks skip the question and only watch the grace
    ''' deadline.
    ''' </summary>
    Private bCierreYaAvisado As Boolean = False
    ''' <summary>
    ''' MinValue means no grace deadline was set.
    ''' </summary>
    Private dLimiteGracia As DateTime = DateTime.MinValue
    Private Const MINUTOS_DE_GRACIA As Integer = 5

    ''' <summary>
    ''' A missing or empty CierreNocturnoHora falls back to "03:00"; "0" or any text
    ''' DateTime.TryParse rejects leaves the timer unarmed, so the nightly close never runs for this
    ''' session.
    ''' </summary>
    Private Sub ArmarCierreNocturno()
        Dim cHora As String = ConfigurationManager.AppSettings("CierreNocturnoHora")
        If String.IsNullOrEmpty(cHora) Then cHora = "03:00"
        ' Con "0" queda desactivado
        Dim dHoraCierre As DateTime
        If Trim(cHora) = "0" Then Exit Sub
        If Not DateTime.TryParse(cHora, dHoraCierre) Then Exit Sub

        ' Se revisa cada minuto
        tmrCierreNocturno = New Timer()
        tmrCierreNocturno.Interval = 60000
        ' Only the time of day is kept, e.g. "03:00" becomes a 03:00:00 TimeSpan, so the date
        ' TryParse attached does not matter.
        tmrCierreNocturno.Tag = dHoraCierre.TimeOfDay
        tmrCierreNocturno.Start()
    End Sub

    Private Sub tmrCierreNocturno_Tick(sender As Object, e As EventArgs) Handles tmrCierreNocturno.Tick
        Try
            ' Hora de cierre, y el inicio de la "ventana" en la que toca cerrar
            Dim tHora As TimeSpan = CType(tmrCierreNocturno.Tag, TimeSpan)
            ' Finds the most recent close time: at 01:30 with a 03:00 close, the window began
            ' yesterday at 03:00; at 03:01 it began today at 03:00.
            Dim dVentanaInicio As DateTime = DateTime.Today.Add(tHora)
            If DateTime.Now < dVentanaInicio Then
                dVentanaInicio = dVentanaInicio.AddDays(-1)
            End If

            ' Si la sesion se abrio dentro de esta ventana, no se cierra.
            ' Eso evita ciclos: ya se actualizo con ESTE cierre.
            If dInicioSesion >= dVentanaInicio Then Exit Sub

            ' Si no hay version nueva, nada que hacer
            Dim sViva As String = VersionPublicada()
            ' An unreadable manifest counts as up to date; moving dInicioSesion to now makes every
            ' tick exit early until the next close time passes.
            If String.IsNullOrEmpty(sViva) OrElse Not HayVersionMasNueva(sViva) Then
                ' Ya todo esta al dia. Se reinician los avisos
                dInicioSesion = DateTime.Now
                bCierreYaAvisado = False
                dLimiteGracia = DateTime.MinValue
                tmrCierreNocturno.Start()
                Exit Sub
            End If

            If Not bCierreYaAvisado Then
                ' Primera vez: se pregunta antes de cerrar
                bCierreYaAvisado = True
                ' The timer is stopped so that more ticks do not fire while the modal question is
                ' open.
                tmrCierreNocturno.Stop()
                ' vbDefaultButton2 makes No the default, so pressing Enter gives the grace period
                ' instead of closing at once.
                Dim r = MsgBox("Esta sesion lleva abierta desde antes del cierre programado y hay que reiniciarla para tomar la version " & sViva & "." & vbCrLf & vbCrLf & "¿Cerrar ahora?" & vbCrLf & vbCrLf & "   SI  = se cierra en este momento" & vbCrLf & "   NO  = tienes " & MINUTOS_DE_GRACIA & " minutos para guardar, y se cierra solo", vbQuestion + vbYesNo + vbDefaultButton2, "Reiniciar sesion")
                ' Yes skips this block and falls through to Application.Exit below.
                If r = MsgBoxResult.No Then
                    dLimiteGracia = DateTime.Now.AddMinutes(MINUTOS_DE_GRACIA)
                    tmrCierreNocturno.Start()
                    Exit Sub
                End If
            Else
                ' Ya se aviso. Se espera a que termine la gracia
                If dLimiteGracia <> DateTime.MinValue AndAlso DateTime.Now < dLimiteGracia Then
                    tmrCierreNocturno.Start()
                    Exit Sub
                End If
                MsgBox("Se acabo el tiempo. El sistema se cierra ahora para tomar las actualizaciones.", vbInformation, "Reiniciar sesion")
            End If

            ' Cierre limpio
            Application.Exit()
        Catch ex As Exception
            ' Any error stops the timer for good, so the nightly close is lost for this session
            ' but the user is not interrupted.
            Try
                tmrCierreNocturno.Stop()
            Catch
            End Try
        End Try
    End Sub

    'Si hay una versión más nueva del sistema publicada, se le pasa al
    'usuario el aviso para que cierre y reabra.
    Private Function VersionAlDia() As Boolean
        ' Only a value of exactly "0" (after Trim) skips the check; a missing key or any other
        ' value checks.
        Dim sValidarAlEntrar As String = ConfigurationManager.AppSettings("ValidarVersionAlEntrar")
        If Not String.IsNullOrEmpty(sValidarAlEntrar) AndAlso Trim(sValidarAlEntrar) = "0" Then
            Return True
        End If
        Dim sViva As String = VersionPublicada()
        ' An empty result means the manifest could not be read or parsed, and login is allowed so
        ' a network failure never blocks sign-in.
        If String.IsNullOrEmpty(sViva) Then Return True
        If Not HayVersionMasNueva(sViva) Then Return True

        MsgBox("Hay una version mas reciente del sistema." & vbCrLf & vbCrLf & _
               "   Tu version:    " & My.Application.Info.Version.ToString & vbCrLf & _
               "   Version nueva: " & sViva & vbCrLf & vbCrLf & _
               "CIERRA el programa y vuelve a abrirlo. Se actualiza solo al arrancar." & vbCrLf & vbCrLf & _
               "Si esto se repite despues de reabrir, avisa a Sistemas.", _
               vbExclamation, "Actualizacion pendiente - " & My.Application.Info.ProductName)
        ' False makes cmdAceptar_Click close the login form without attempting Login.
        Return False
    End Function

    'Compara el número de versión publicada contra el de esta máquina,
    'segmento por segmento (major.minor.build.revision), usando Version.
    'Así no truena por texto: en ordenamiento de texto, "2.0.0.9" le
    'gana a "2.0.0.10".
    Private Function HayVersionMasNueva(sViva As String) As Boolean
        Dim vViva As Version = Nothing
        Dim vLocal As Version = Nothing

        ' If either string does not parse as a Version (it needs two to four numeric parts, so
        ' "2..0" fails), the result is False and the caller treats the install as current.
        If Not Version.TryParse(sViva, vViva) Then Return False
        If Not Version.TryParse(My.Application.Info.Version.ToString, vLocal) Then Return False

        'Version.operador<(vLocal, vViva) compara por segmentos:
        '2.0.0.9 < 2.0.0.10 da True, igual que toca
        Return vLocal < vViva
    End Function

    ' Lee el manifiesto .application del servidor donde se publica el sistema
    ' y saca el numero de version. Si no alcanza a leerlo, devuelve "".
    Private Function VersionPublicada() As String
        ' The product name appears twice in the manifest path, as the folder and as the
        ' .application file name.
        Dim sAppName As String = My.Application.Info.ProductName
        Try
            ' This assignment changes the protocol setting for the whole process, not only this
            ' request.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create("https://apps.example/" & sAppName & "/" & sAppName & ".application")
            req.Method = "GET"
            ' The request runs synchronously on the calling thread, so each check can hold the
            ' form for up to six seconds when the server is slow.
            req.Timeout = 6000
            ' NoCacheNoStore forces a fresh download on every check so a newly published version
            ' is seen at once.
            req.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
            Dim sHtml As String
            Using resp As System.Net.HttpWebResponse = req.GetResponse()
                Using sr As New System.IO.StreamReader(resp.GetResponseStream())
                    sHtml = sr.ReadToEnd()
                End Using
            End Using
            ' La version viene en el atributo version de assemblyIdentity
            Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(sHtml, "assemblyIdentity[^>]*version=""([\d\.]+)""")
            If Not match.Success Then Return ""
            Return match.Groups(1).Value
        Catch
            ' Network errors, HTTP error statuses raised by GetResponse and read failures all end
            ' here as an empty string.
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Hides this form while the generator dialog is open; the loop ends only when
    ''' ValidaArchivoConexion returns True, and it is tested again before showing the dialog.
    ''' </summary>
    Sub ValidarArchivoConn()
        While ValidaArchivoConexion() = False
            Me.Hide()
            If ValidaArchivoConexion() = False Then
                frmGeneraCadenaConexion.ShowDialog()
            End If
            Me.Show()
        End While
    End Sub
    ''' <summary>
    ''' Returns at most the rows whose user and password match the two parameters; the inner joins
    ''' drop any user without a matching profile or group, so such a user looks like a bad password.
    ''' </summary>
    Private Function EstableceSql() As String
        Dim sSQL As String = ""
        sSQL = sSQL & "" &
" Declare @PASS_VIGENCIA AS nvarchar(100) =''" &
" Set @PASS_VIGENCIA = COALESCE((Select Valor from NetParametros where Parametro='VIGENCIA_PASS'),'30')" &
" Select " &
" U.Id,U.usuario, Coalesce(E.Nombre,U.Usuario)Nombre, U.TipoPerfil, G.grupo, " &
" P.Perfil, " &
" U.Correo, Case When U.Estatus=1 then 'ACTIVO' WHEN U.Estatus=0 THEN 'INACTIVO' ELSE 'CANCELADO' END AS Estatus, " &
" Coalesce(U.Empleado,0) as Id_Empleado, " &
" Coalesce(U.Id_Empresa_Default,'') as Id_Empresa_Default, " &
" Coalesce(U.Id_Sucursal_Default,'') as Id_Sucursal_Default, " &
" Case WHEN  DATEDIFF(DAY,COALESCE(U.fum_pass,getdate()),GETDATE())>=@PASS_VIGENCIA THEN 1 ELSE 0 END iCambiar_Pass," &
" COALESCE(U.fum_pass, getdate()) fum_pass," &
" COALESCE(U.ult_pass,'') ult_pass," &
" COALESCE(U.contraseña,'') act_pass," &
" COALESCE(U.chk_Log,0) chk_Log,        " &
" Coalesce((Select COUNT(*)  From Nom_Rel_Checador_Usuario K  Where K.Id_Usuario = U.Usuario),0) iSincronizaChecador" &
" From Gob_Usuarios U  " &
" Inner join Gob_Perfiles P on P.Id_Perfil=U.Id_Perfil " &
" inner join Gob_Grupos G on G.Id_Grupo = U.Id_Grupo " &
" Left join Nom_Empleados E on E.Id_Empleado = U.Empleado " &
" Where U.Usuario = @Usuario And U.Contraseña = @Contraseña"
        Return sSQL
    End Function

    Private Sub Login()
        ' Exits silently while either box still shows its placeholder; the check uses Trim and
        ' ignores case.
        If UCase(Trim(Me.txtPassword.Text)) = "INGRESE SU CONTRASEÑA" Or UCase(Trim(Me.txtUsuario.Text)) = "INGRESE SU USUARIO" Then Exit Sub
        Cursor.Current = Cursors.WaitCursor 'Cursor de espera 
        Dim sSQL As String = EstableceSql()
        With New SqlCommand(sSQL, Glb_cnnServer())
            ' Both values are trimmed and sent as parameters, so leading or trailing spaces in the
            ' typed password are ignored.
            .Parameters.Add("@Usuario", SqlDbType.NVarChar, 100).Value = Trim(Me.txtUsuario.Text)
            .Parameters.Add("@Contraseña", SqlDbType.NVarChar, 100).Value = Trim(Me.txtPassword.Text)
            With .ExecuteReader
                If .HasRows Then
                    While .Read
                        ' Every row read overwrites the same globals, so after the loop they hold
                        ' the last matching row.
                        Glb_chk_Log = CInt(!chk_Log)
                        Glb_Id_Empresa = Trim(!id_Empresa_default)
                        Glb_Id_Sucursal = Trim(!id_Sucursal_default)
                        Glb_iRaibmac_ssap = CInt(!iCambiar_Pass)
                        ' Stored as text such as "05-marzo-2024" style output; the month name
                        ' follows the current culture.
                        Glb_muf_resu_ssap = Format(!fum_pass, "dd-MMMM-yyyy")
                        Glb_Tlu_resu_ssap = CStr(!ult_pass)
                        Glb_resu_ssap = CStr(!act_pass)
                        Glb_iSincronizaChecador = CInt(!iSincronizaChecador)
                        Glb_Id_Usuario = CInt(Trim(!Id))
                        Glb_Usuario = Trim(!Usuario)
                        Glb_GrupoUsuario = Trim(!Grupo)
                        Glb_PerfilUsuario = Trim(!Perfil)
                        Glb_TipoPerfil = Trim(!TipoPerfil)
                        Glb_EstatusUsuario = Trim(!Estatus)
                        Glb_Id_Empleado_Logueado = CInt(!Id_Empleado)
                        Glb_NombreUsuario = Trim(!Nombre)
                        Glb_MailUsuario = Trim(!Correo)
                        ' Any status other than ACTIVO, including CANCELADO, stops sign-in; the
                        ' reader is closed here because Exit Sub skips the Close at the end.
                        If Trim(Glb_EstatusUsuario) <> "ACTIVO" Then
                            MsgBox("Acceso Denegado. El usuario : " & Trim(Glb_Usuario) & " se encuentra INACTIVO" & Chr(13) & "no puedes iniciar sesion, solicita permisos de acceso al administrador del sistema", MsgBoxStyle.Critical, "Acceso No Autorizado")
                            .Close()
                            Exit Sub
                        End If
                    End While

                    ' Checks the module name taken from the product name in Load; a denial here or
                    ' below also closes the reader itself before leaving.
                    If ExisteModulo(Glb_Modulo) = False Then
                        MsgBox("Acceso Denegado. El Modulo Actual: " & Trim(CStr(Me.ProductName)) & " no esta registrado para ser operado" & Chr(13) &
                        "no puedes iniciar sesion, solicita permisos de acceso al administrador" & Chr(13) &
                         "Solicita al administrador permiso de acceso al sistema.", MsgBoxStyle.Critical, "Acceso No Autorizado")
                        .Close()
                        Exit Sub
                    End If
                    If AccesosPerfil() = False Then
                        MsgBox("Acceso Denegado. El Usuario : " & Trim(Glb_Usuario) & " no tiene permis se acceso al modulo actual " & Chr(13) &
                        "no puedes iniciar sesion, solicita permisos de acceso al administrador" & Chr(13) &
                        "Solicita al administrador permiso de acceso al sistema.", MsgBoxStyle.Critical, "Acceso No Autorizado")
                        .Close()
                        Exit Sub
                    End If

                    'Cargar parametros
                    Call Global_revisa_parametros()
                    Call GlbNetParametros()


                    Call Declarar_Dt_Empresas()
                    Call Declarar_Dt_Sucursales()
                    Call aTipoSucursales()
                    Call Global_get_informacion_equipo()

                    If Glb_iACTUALIZA_CONN_BD = 1 Then
                        Call CTRL_SP_ACT_CNN_BD()
                    End If

                    Call Var_PermisosUsuario()
                    'Se sincronizan los registros de reloj checador
                    Try
                        ' Sync runs unless ChecadasWeb_Sincroniza is exactly "0"; a missing key
                        ' means "1", and any failure is swallowed so sign-in still completes.
                        Dim sSincronizaChecador As String = ConfigurationManager.AppSettings("ChecadasWeb_Sincroniza")
                        If String.IsNullOrEmpty(sSincronizaChecador) Then sSincronizaChecador = "1"
                        If Trim(sSincronizaChecador) <> "0" Then
                            Dim ImportaChecadasWeb As New modSincronizaChecador
                            Call ImportaChecadasWeb.SincronizaRelojChecador(2)
                        End If
                    Catch
                        'No importa si falla la sincronizacion del checador.
                    End Try

                    'Cierre nocturno
                    '3 a.m. (se lee del appSettings)
                    Try
                        ' Armed only after a successful sign-in; if it throws, tmrCierreNocturno
                        ' stays unset and no tick ever runs.
                        Call ArmarCierreNocturno()
                    Catch
                        ' No importa si falla. Solo se pierde el cierre automatico
                    End Try

                    ' The login form is neither hidden nor closed here.
                    MdiPrincipal.Show()
                Else
                    ' Attempts 1 to 3 ask whether to retry: Yes clears the password and refocuses,
                    ' No closes the form and sets Supervisor to "NO"; the fourth failure shows the
                    ' limit message and End stops the process at once.
                    IntentosLogin = IntentosLogin + 1
                    If IntentosLogin <= 3 Then
                        If MsgBox("--Usuario o contraseña invalido-- " & Me.txtUsuario.Text & " no se encuentra coincidencias en la Base de Datos ...Intentalo de Nuevamente ", vbInformation + vbYesNo, "Intento # " & IntentosLogin) = vbYes Then
                            Me.txtPassword.Text = ""
                            Me.txtPassword.Focus()
                        Else
                            Me.Close()
                            Supervisor = "NO"
                        End If
                    Else
                        MsgBox("Sobrepasaste el limite de intentos de acceso, solicita tu contraseña ", MsgBoxStyle.Critical, "Acceso al sistema no autorizado")
                        Dispose()
                        End
                    End If
                End If
                ' Closes the reader on success and on the retry paths.
                .Close()
            End With
        End With
    End Sub

    ''' <summary>
    ''' The double-click on the logo is the only way to switch modes; the comparison is
    ''' case-sensitive after Trim, so any caption other than exactly "Iniciar sesion" switches back
    ''' to it.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles pbModulo.DoubleClick
        If Trim(Me.cmdAceptar.Text) = "Iniciar sesion" Then
            Me.cmdAceptar.Text = "Validar..."
            Me.cmdAceptar.BackColor = Color.White
            Me.cmdAceptar.ForeColor = ForeBlackModulo
        Else
            Me.cmdAceptar.Text = "Iniciar sesion"
            Me.cmdAceptar.BackColor = BackBlackModulo
            Me.cmdAceptar.ForeColor = ForeBlackModulo
        End If
    End Sub
    Private Sub btncerrar_Click(sender As Object, e As EventArgs) Handles btncerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the placeholder on focus so the user types into an empty box; Leave restores it when
    ''' the box is left empty.
    ''' </summary>
    Private Sub txtUsuario_Enter(sender As Object, e As EventArgs) Handles txtUsuario.Enter
        If Me.txtUsuario.Text = "INGRESE SU USUARIO" Then
            Me.txtUsuario.Text = ""
            Me.txtUsuario.ForeColor = ForeBlackModulo
        End If
    End Sub
    Private Sub txtUsuario_Leave(sender As Object, e As EventArgs) Handles txtUsuario.Leave
        If Me.txtUsuario.Text = "" Then
            Me.txtUsuario.Text = "INGRESE SU USUARIO"
            Me.txtUsuario.ForeColor = ForeBlackModulo
        End If
    End Sub
    ''' <summary>
    ''' Masking is switched on only when real input replaces the placeholder, and txtPassword_Leave
    ''' turns it off again when the box is left empty.
    ''' </summary>
    Private Sub txtPassword_Enter(sender As Object, e As EventArgs) Handles txtPassword.Enter
        If Me.txtPassword.Text = "INGRESE SU CONTRASEÑA" Then
            Me.txtPassword.Text = ""
            Me.txtPassword.ForeColor = ForeBlackModulo
            Me.txtPassword.UseSystemPasswordChar = True
        End If
    End Sub
    Private Sub txtPassword_Leave(sender As Object, e As EventArgs) Handles txtPassword.Leave
        If Me.txtPassword.Text = "" Then
            Me.txtPassword.Text = "INGRESE SU CONTRASEÑA"
            Me.txtPassword.ForeColor = ForeBlackModulo
            Me.txtPassword.UseSystemPasswordChar = False
        End If
    End Sub

    ''' <summary>
    ''' Enter in either box runs the same handler as clicking the button, including its connection
    ''' mode.
    ''' </summary>
    Private Sub txtUsuario_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUsuario.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        ' Set on every key press; while UseSystemPasswordChar is True, the system mask character
        ' is shown instead of this one.
        txtPassword.PasswordChar = "*"c

        If e.KeyCode = Keys.Enter Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class

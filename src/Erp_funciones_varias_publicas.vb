' Shared helpers for the client program: they identify the workstation, load and seed per-tenant
' settings in the net_parametros table, move files to an FTP server, and answer small date,
' number, list and count questions. Most routines write their results into module-level globals
' (glb_…) rather than returning them, so callers read those globals afterwards. Every database
' routine runs on Glb_cnnServer, which must already be open, and filters by glb_usuario_hosting so
' each tenant sees only its own rows. Global_revisa_parametros inserts any missing setting rows,
' and Global_get_parametros reads those same rows back into globals. Errors are usually reported
' with a message box and a neutral value, not rethrown.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports System.IO
Imports System.Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Reflection
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports VBUtils = ThoughtWorks.QRCode
Imports System.Security.Cryptography

''' <summary>
''' The routines share state only through globals: glb_usuario_hosting scopes every query,
''' Glb_Id_Usuario is stamped on seeded rows, and glb_user_ftp/glb_password_ftp authenticate every
''' FTP call.
''' </summary>
Module Erp_funciones_varias_publicas

    ''' <summary>
    ''' Returns the machine's public IPv4 address as seen from outside, or Nothing if anything
    ''' fails.
    ''' </summary>
    Public Function Global_get_ip_publica() As String

        Try
            'Declaro la variable del cliente
            Dim strWebClient As String
            'Devuelve una instancia de WebClient
            Dim cli As New Net.WebClient()
            ' The downloaded page is plain text or HTML that contains the caller's address
            ' somewhere in its body.
            strWebClient = cli.DownloadString("http://checkip.dyndns.org/")
            ' Takes the first dotted-quad match; if the page has none, indexing Matches(...)(0)
            ' throws and the Catch returns Nothing.
            strWebClient = New System.Text.RegularExpressions.Regex("\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}").Matches(strWebClient)(0).ToString()
            Return strWebClient
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Fills the workstation identity globals: local IPv4, public IP, upper-cased machine name, up
    ''' to four MAC addresses and their joined form.
    ''' </summary>
    Public Sub Global_get_informacion_equipo()

        Try
            ' Interfaces are visited in the order the OS lists them, and that order decides which
            ' MAC lands in which slot.
            Dim Tarjetas() As Net.NetworkInformation.NetworkInterface = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
            Dim Tarjeta As Net.NetworkInformation.NetworkInterface
            ' Holds the MAC of the interface currently being examined.
            Dim MAC As String = "" ' Direccion MAC.
            ' EN caso de que tenga 2 targetas

            ' ip que asigna mi servidor
            glb_direccion_ip = System.Net.Dns.GetHostEntry(My.Computer.Name).AddressList.
            FirstOrDefault(Function(i) i.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork).ToString

            ' Can be Nothing when there is no internet access; callers must allow for that.
            glb_direccion_ip_publica = Global_get_ip_publica()
            glb_nombre_equipo_pc = Trim(UCase(My.Computer.Name.Trim()))

            ' An error anywhere in the loop lands in the Catch, leaving the MAC globals as far as
            ' they were filled.
            For Each Tarjeta In Tarjetas ' Para cada tarjeta

                ' Se omiten las tarjetas PPP, Loopback y Tunnel
                Select Case Tarjeta.NetworkInterfaceType

                    ' PPP, loopback and tunnel interfaces fall through this empty case and do not
                    ' advance glb_contador.
                    Case Net.NetworkInformation.NetworkInterfaceType.Ppp,
                         Net.NetworkInformation.NetworkInterfaceType.Loopback,
                         Net.NetworkInformation.NetworkInterfaceType.Tunnel

                    Case Else

                        ' Adapters reporting an empty physical address or that one fixed value are
                        ' not stored, but glb_contador still increases below, so they use up a
                        ' slot number.
                        If Tarjeta.GetPhysicalAddress.ToString <> String.Empty And Tarjeta.GetPhysicalAddress.ToString <> "00000000000000E0" Then
                            MAC = Tarjeta.GetPhysicalAddress.ToString
                            ' glb_contador is not reset inside this routine, so the slot a MAC
                            ' goes into depends on its value at the call; counts of 4 or more
                            ' store nothing further.
                            If glb_contador = 0 Then
                                glb_direccion_mac_1 = MAC
                            End If
                            If glb_contador = 1 Then
                                glb_direccion_mac_2 = MAC
                            End If

                            If glb_contador = 2 Then
                                glb_direccion_mac_3 = MAC
                            End If
                            If glb_contador = 3 Then
                                glb_direccion_mac_4 = MAC
                            End If

                        End If
                        ' Runs for every interface that is not PPP, loopback or tunnel, whether or
                        ' not a MAC was stored.
                        glb_contador += 1

                End Select

                ' Rebuilt on every pass, so after the loop it holds the final four slots. Example:
                ' with MACs A and B in slots 1 and 2 and the others empty, the result is "A_B__".
                glb_direccion_mac_gen = Trim(glb_direccion_mac_1) & "_" & Trim(glb_direccion_mac_2) & "_" & Trim(glb_direccion_mac_3) & "_" & Trim(glb_direccion_mac_4)

            Next

        Catch ex As Exception
            ' An exception here, such as no IPv4 address for the host name (FirstOrDefault gives
            ' Nothing and ToString throws), skips the public IP, name and MAC steps.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al obtener identidad del equipo del cliente")
        End Try

    End Sub
    ''' <summary>
    ''' Loads the tenant's settings into globals. TipoConexion False reads column valor, True reads
    ''' column valor2, so each row can carry two alternative values for the two connection types.
    ''' </summary>
    Public Sub Global_get_parametros(ByVal TipoConexion As Boolean)

        ' Any error jumps to the handler, which closes the reader and shows the message; globals
        ' already set keep their new values.
        On Error GoTo error_get_parametros

        Dim StBusca As String = ""

        ' Returns every setting row of the tenant; rows whose parametro is not listed in the
        ' Select Case below are read and ignored.
        StBusca = StBusca & " Select valor, valor2, parametro From net_parametros " &
                            "where glb_usuario_hosting = @glb_usuario_hosting "


        ' Glb_cnnServer must be open, otherwise ExecuteReader fails and the handler reports it.
        Dim Cmd As New SqlCommand(StBusca, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        Dim Rs As SqlDataReader

        ' The reader must be closed before any other command runs on the same connection, which is
        ' why both the normal path and the handler close it.
        Rs = Cmd.ExecuteReader

        If Rs.HasRows Then

            While Rs.Read = True

                If TipoConexion = False Then

                    ' Names are trimmed and upper-cased before matching, so "ruta_reportes " in
                    ' the table still matches RUTA_REPORTES.
                    Select Case Trim(UCase(Rs.Item("Parametro")))

                        ' Servidor
                        Case UCase("RUTA_REPORTES") : glb_ruta_reportes = Trim(Rs.Item("valor"))
                        ' RUTA_ARCHIVOS only ever comes from the table, as it is not among the
                        ' rows Global_revisa_parametros seeds.
                        Case UCase("RUTA_ARCHIVOS") : glb_ruta_acceso_archivos = Trim(Rs.Item("valor"))
                        Case UCase("RUTA_DESCARGA_XML_RECIBIDOS") : glb_ruta_descargarxml_recibidos = Trim(Rs.Item("valor"))
                        Case UCase("RUTA_DESCARGA_XML_EMITIDOS") : glb_ruta_descargarxml_emitidos = Trim(Rs.Item("valor"))
                        Case UCase("RUTA_ORGANIZA_XML_RECIBIDOS") : glb_ruta_organizarxml_recibidos = Trim(Rs.Item("valor"))
                        Case UCase("RUTA_ORGANIZA_XML_EMITIDOS") : glb_ruta_organizarxml_emitidos = Trim(Rs.Item("valor"))
                        Case UCase("CIUDAD") : glb_ciudad = Trim(Rs.Item("valor"))
                        Case UCase("ESTADO") : glb_estado = Trim(Rs.Item("valor"))
                        Case UCase("PAIS") : glb_pais = Trim(Rs.Item("valor"))
                        Case UCase("CODIGO_POSTAL") : glb_c_codigopostal = Trim(Rs.Item("valor"))
                        ' RUTA_WEB_AUTORIZA is seeded empty, so this global stays an empty string
                        ' until a user fills it.
                        Case UCase("RUTA_WEB_AUTORIZA") : GlbRUTA_LINK_AUT_ORDENCOMPRA = Trim(Rs.Item("valor"))

                    End Select

                Else

                    ' Same mapping as the branch above, reading valor2 instead of valor.
                    Select Case Trim(UCase(Rs.Item("parametro")))

                        ' Servidor
                        Case UCase("RUTA_REPORTES") : glb_ruta_reportes = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_ARCHIVOS") : glb_ruta_acceso_archivos = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_DESCARGA_XML_RECIBIDOS") : glb_ruta_descargarxml_recibidos = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_DESCARGA_XML_EMITIDOS") : glb_ruta_descargarxml_emitidos = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_ORGANIZA_XML_RECIBIDOS") : glb_ruta_organizarxml_recibidos = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_ORGANIZA_XML_EMITIDOS") : glb_ruta_organizarxml_emitidos = Trim(Rs.Item("valor2"))
                        Case UCase("CIUDAD") : glb_ciudad = Trim(Rs.Item("valor2"))
                        Case UCase("ESTADO") : glb_estado = Trim(Rs.Item("valor2"))
                        Case UCase("PAIS") : glb_pais = Trim(Rs.Item("valor2"))
                        Case UCase("CODIGO_POSTAL") : glb_c_codigopostal = Trim(Rs.Item("valor2"))
                        Case UCase("RUTA_WEB_AUTORIZA") : GlbRUTA_LINK_AUT_ORDENCOMPRA = Trim(Rs.Item("valor2"))

                    End Select

                End If

            End While

        End If

        ' Closing the reader frees the connection for the next command.
        Rs.Close()
        Cmd.Dispose()

        Exit Sub

error_get_parametros:

        ' Rs can still be Nothing if the failure happened before ExecuteReader returned.
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GlbNet_Parametros )")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Makes sure each of the 13 settings this program relies on exists for the current tenant,
    ''' inserting it with a default when it is missing; rows that already exist are never changed.
    ''' </summary>
    Public Sub Global_revisa_parametros()

        ' The first failure ends the routine; inserts done before it stay committed, and the
        ' remaining settings are tried again on the next call.
        On Error GoTo ErrerRevisaParametros

        ' Reused for each insert text; cleared before each one.
        Dim sSQL As String = ""


        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("SALARIO_MINIMO") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            ' Each insert writes the same default into valor and valor2, so both connection types
            ' start out alike.
            sSQL = ""
            ' fum is written as a literal local timestamp in yyyy/MM/dd HH:mm:ss form, while the
            ' user id and tenant go in as parameters.
            sSQL = sSQL + " Insert into net_parametros ( parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting ) Values " &
                                                     " ('SALARIO_MINIMO','0','0','SALARIO MINIMO GENERAL','TODOS','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If


        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("FOLIO_ARTICULOS") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                                                     " ('" & Trim("FOLIO_ARTICULOS") & "','0','0','" & Trim("FOLIO CONSECUTIVO PARA REGISTRO DE ARTICULOS") & "','" & Trim("TODOS") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If


        ' The existence filter is passed as a plain text condition, which is why the tenant value
        ' has single quotes doubled before concatenation here and in every other check.
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_REPORTES") & "'" &
                                              " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            ' Default report folder; Global_get_parametros copies it into glb_ruta_reportes.
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                         " ('" & Trim("RUTA_REPORTES") & "','C:\SISTEMASNET\REPORTES\','C:\SISTEMASNET\REPORTES\','RUTA DONDE SE ENCUENTRAN LOS REPORTES DEL SISTEMA','" & Trim("TODOS") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_WEB_AUTORIZA") & "'" &
                                             " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            ' The sistemas column lists, joined by underscores, the modules that use the setting.
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                     " ('" & Trim("RUTA_WEB_AUTORIZA") & "','','','" & Trim("RUTA EN DONDE SE ENCUENTRA LA PAGINA DE AUTORIZACION DE PEDIDOS") & "','" & Trim("NETCOMPRAS_NETCONTROL_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("CODIGO_POSTAL") & "'" &
                                              " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                                                     " ('" & Trim("CODIGO_POSTAL") & "','33981','33981','" & Trim("CODIGO POSTAL POR DEFAULT PARA REGISTRO NUEVOS (CLIENTES,PROVEEDORES,USUARIOS,EMPRESAS, etc)") & "','" & Trim("NETCLIENTES_NETPROVEEDORES_NETVENTAS_NETCOMPRAS_NETALMACEN_NETFACTURAS_NETCUENTASPORCOBRAR_NETCUENTASPORPAGAR_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("CIUDAD") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting ) Values " &
                                                     " ('" & Trim("CIUDAD") & "','JIMENEZ','JIMENEZ','" & Trim("CIUDAD POR DEFAULT PARA REGISTROS NUEVOS (CLIENTES,PROVEEDORES,USUARIOS,EMPRESAS, etc)") & "','" & Trim("NETCLIENTES_NETPROVEEDORES_NETVENTAS_NETCOMPRAS_NETALMACEN_NETFACTURAS_NETCUENTASPORCOBRAR_NETCUENTASPORPAGAR_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("ESTADO") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting ) Values " &
                                                     " ('" & Trim("ESTADO") & "','CHIHUAHUA','CHIHUAHUA','" & Trim("ESTADO POR DEFAULT PARA NUEVOS REGISTROS (CLIENTES,PROVEEDORES,USUARIOS,EMPRESAS, etc)") & "','" & Trim("NETCLIENTES_NETPROVEEDORES_NETVENTAS_NETCOMPRAS_NETALMACEN_NETFACTURAS_NETCUENTASPORCOBRAR_NETCUENTASPORPAGAR_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        'PARAMETRO
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("PAIS") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                                                     " ('" & Trim("PAIS") & "','MEXICO','MEXICO','" & Trim("PAIS POR DEFAULT PARA NUEVOS REGISTROS (CLIENTES,PROVEEDORES,USUARIOS,EMPRESAS, etc)") & "','" & Trim("NETCLIENTES_NETPROVEEDORES_NETVENTAS_NETCOMPRAS_NETALMACEN_NETFACTURAS_NETCUENTASPORCOBRAR_NETCUENTASPORPAGAR_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If


        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_DESCARGA_XML_EMITIDOS") & "'" &
                                              " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                         " ('" & Trim("RUTA_DESCARGA_XML_EMITIDOS") & "','C:\CONTROL_XML\DESCARGA_XML_EMITIDOS','C:\CONTROL_XML\DESCARGA_XML_EMITIDOS','" & Trim("RUTA POR DEFAULT PARA DESCARGAR LOS ARCHIVOS XML EMITIDOS") & "','" & Trim("CONTROL_XML_NETCONTABILIDAD_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_ORGANIZA_XML_EMITIDOS") & "'" &
                                              " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                         " ('" & Trim("RUTA_ORGANIZA_XML_EMITIDOS") & "','C:\CONTROL_XML\ORGANIZA_XML_EMITIDOS','C:\CONTROL_XML\ORGANIZA_XML_EMITIDOS','" & Trim("RUTA POR DEFAULT PARA ORGANIZAR LOS ARCHIVOS XML EMITIDOS") & "','" & Trim("CONTROL_XML_NETCONTABILIDAD_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_DESCARGA_XML_RECIBIDOS") & "'" &
                                              " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting ) Values " &
                         " ('" & Trim("RUTA_DESCARGA_XML_RECIBIDOS") & "','C:\CONTROL_XML\DESCARGA_XML_RECIBIDOS','C:\CONTROL_XML\DESCARGA_XML_RECIBIDOS','" & Trim("RUTA POR DEFAULT PARA DESCARGAR LOS ARCHIVOS XML RECIBIDOS") & "','" & Trim("CONTROL_XML_NETCONTABILIDAD_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If


        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("RUTA_ORGANIZA_XML_RECIBIDOS") & "'" &
                                             " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) <= 0 Then
            sSQL = ""
            ' Default folder for organizing received XML files.
            sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                     " ('" & Trim("RUTA_ORGANIZA_XML_RECIBIDOS") & "','C:\CONTROL_XML\ORGANIZA_XML_RECIBIDOS','C:\CONTROL_XML\ORGANIZA_XML_RECIBIDOS','" & Trim("RUTA POR DEFAULT PARA ORGANIZAR LOS ARCHIVOS XML EMITIDOS") & "','" & Trim("CONTROL_XML_NETCONTABILIDAD_NETMICROERP") & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

            Dim cmd As New SqlCommand(sSQL, Glb_cnnServer)
            cmd.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
            cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        ' Must stay the last check: when REVISAR_EXISTENCIAS already exists the routine exits
        ' here, so any setting added after this point would never be seeded for tenants that
        ' already have it.
        If ExisteValorTabla("net_parametros", "parametro = '" & Trim("REVISAR_EXISTENCIAS") & "'" &
                                            " And glb_usuario_hosting = '" & Replace(Trim(glb_usuario_hosting), "'", "''") & "'", Nothing) > 0 Then Exit Sub

        sSQL = ""
        ' Seeds the stock-check switch with SI in both value columns.
        sSQL = sSQL + " Insert into net_parametros (parametro, valor, valor2, descripcion, sistemas, fum, id_usuario, glb_usuario_hosting) Values " &
                                                 " ('REVISAR_EXISTENCIAS','SI','SI','DESEA QUE EL SISTEMA REVISE LAS EXISTENCIAS PARA PODER REALIZAR VENTAS ?','NETALMACEN_NETCOMPRAS_NETVENTAS_NETCLIENTES_NETPROVEEDORES_NETMICROERP','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',@id_usuario,@glb_usuario_hosting)"

        Dim cmd9 As New SqlCommand(sSQL, Glb_cnnServer)
        cmd9.Parameters.AddWithValue("@id_usuario", Trim(Glb_Id_Usuario))
        cmd9.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        cmd9.ExecuteNonQuery()
        cmd9.Dispose()

' The Salir label is not the target of any jump; normal flow reaches it after the last insert.
Salir:
        Exit Sub
ErrerRevisaParametros:
        ' Only the message is shown; the caller is not told that seeding stopped early.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Errror al inicializar parametros")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Uploads a local file to the FTP URI in VarPathDestino and returns True on success; on
    ''' failure it shows the error with Dialogo appended and returns False.
    ''' </summary>
    Public Function Funcion_FTP_subir_archivo(ByVal VarPathLocal As String, ByVal VarPathDestino As String, ByRef Dialogo As String) As Boolean

        Try

            ' FileInfo supplies the length announced to the server below.
            Dim ConexionInfo As New System.IO.FileInfo(VarPathLocal)
            ' New Uri throws on a malformed destination; the outer Catch handles that case.
            Dim ConexionFTP As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(New Uri(VarPathDestino)), System.Net.FtpWebRequest)
            ConexionFTP.Credentials = New System.Net.NetworkCredential(glb_user_ftp, glb_password_ftp)
            ' Each upload uses its own control connection, in active mode (UsePassive False) and
            ' binary mode so the bytes arrive unchanged.
            ConexionFTP.KeepAlive = False
            ConexionFTP.UsePassive = False
            ConexionFTP.Method = "STOR"
            ConexionFTP.UseBinary = True
            ' The announced length equals the file size at this moment; the loop then sends
            ' whatever the file holds when it is read.
            ConexionFTP.ContentLength = ConexionInfo.Length
            Dim TamBuffer As Integer = 2048
            ' VB array bounds are inclusive, so this allocates 2049 bytes, while each Read asks
            ' for at most TamBuffer (2048) of them.
            Dim Buffer(TamBuffer) As Byte
            Dim ContenidoArchivo As System.IO.FileStream = Nothing
            Dim FlujoP As System.IO.Stream = Nothing
            Try

                ContenidoArchivo = ConexionInfo.OpenRead()
                FlujoP = ConexionFTP.GetRequestStream()
                ' Copies in chunks until Read returns 0 at end of file. Example: a 5000-byte file
                ' goes as 2048, 2048 and 904 bytes.
                Dim contLongitud As Integer = ContenidoArchivo.Read(Buffer, 0, TamBuffer)
                'Envia el archivo al FTP.-
                Do While (contLongitud <> 0)
                    FlujoP.Write(Buffer, 0, contLongitud)
                    contLongitud = ContenidoArchivo.Read(Buffer, 0, TamBuffer)
                Loop
                FlujoP.Close()
                ContenidoArchivo.Close()
                ' Return runs the Finally block, which closes both streams again; closing an
                ' already closed stream has no effect.
                Return True

            Catch ex As Exception
                MsgBox(ex.Message & vbCr & Dialogo, MsgBoxStyle.Critical, "Error al subir el archivo seleccionado al servidor")
                Return False

            Finally
                ' Closes whichever stream was opened even when the copy fails part way.
                If FlujoP IsNot Nothing Then FlujoP.Close()
                If ContenidoArchivo IsNot Nothing Then ContenidoArchivo.Close()
            End Try

        Catch ex As Exception
            MsgBox(ex.Message & vbCr & Dialogo, MsgBoxStyle.Critical, "Error al subir el archivo seleccionado al servidor")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reports whether the FTP path in VarPath can be listed, used as a test of whether the
    ''' directory exists.
    ''' </summary>
    Public Function Funcion_FTP_existe_directorio(ByVal VarPath As String) As Boolean

        Try

            Dim request As Net.FtpWebRequest = DirectCast(Net.WebRequest.Create(VarPath), Net.FtpWebRequest)

            request.Credentials = New Net.NetworkCredential(glb_user_ftp, glb_password_ftp)

            ' Listing succeeds only for a directory the credentials can read.
            request.Method = Net.WebRequestMethods.Ftp.ListDirectory

            Dim response As Net.FtpWebResponse = DirectCast(request.GetResponse(), Net.FtpWebResponse)
            response.Close()

            Return True

        Catch ex As Net.WebException

            ' Any WebException gives False, so a refused login or an unreachable server looks the
            ' same as a missing directory.
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Creates the directory named by the FTP URI in VarPath; returns True on success, or False
    ''' after showing the error.
    ''' </summary>
    Public Function Funcion_FTP_crear_directorio(ByVal VarPath As String) As Boolean

        Try

            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(VarPath)
            request.Method = System.Net.WebRequestMethods.Ftp.MakeDirectory

            request.Credentials = New System.Net.NetworkCredential(glb_user_ftp, glb_password_ftp)

            Using response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                ' Shows the numeric FTP status code of the reply in a message box, so each
                ' successful creation pops up a dialog.
                MsgBox(response.StatusCode)
            End Using
            Return True

        Catch ex As Net.WebException
            ' Creating a directory that already exists is answered with an error reply, which ends
            ' up here.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al crear el directorio para subir el archivo")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns True when the amount has no more than two decimal places.
    ''' </summary>
    Public Function Funcion_Revisar_2_Decimales(ByVal Importe As Decimal) As Boolean

        ' Errors are suppressed, so the function never raises.
        On Error Resume Next
        Dim ValorEntero As Decimal

        Funcion_Revisar_2_Decimales = False
        ' Moves the cents into the integer part: 12.34 becomes 1234 and 12.345 becomes 1234.5.
        Importe = Importe * 100
        ' Int drops the fraction toward minus infinity, so only a value with no fraction left
        ' compares equal. Example: 1234.5 gives 1234, not equal, so False; 1234 stays 1234, so
        ' True.
        ValorEntero = Int(Importe)
        If Importe = ValorEntero Then Funcion_Revisar_2_Decimales = True

    End Function

    ''' <summary>
    ''' Builds an SQL fragment that limits a query to the types selected in the list box, or returns
    ''' an empty string when nothing is selected.
    ''' </summary>
    Public Function Crear_filtro_tipos(ByVal LstDeptos As ListBox, ByVal VarAliasTabla As String) As String

        Dim Item As String
        Dim StListaDeptos As String = ""
        Dim StFiltroDeptos As String

        ' With an alias the column is qualified, for example " And t.tipo in ( "; without one the
        ' bare tipo column is used.
        If Trim(VarAliasTabla) <> "" Then
            StFiltroDeptos = " And " & Trim(VarAliasTabla & "") & ".tipo in ( "
        Else
            StFiltroDeptos = " And tipo in ( "
        End If


        For Each Item In LstDeptos.SelectedItems
            ' Each selected item is trimmed, has its single quotes doubled and is wrapped in
            ' quotes with a trailing comma. Example: A and O'B give 'A','O''B',.
            StListaDeptos = StListaDeptos & "'" & Replace(Trim(Item.ToString), "'", "''") & "',"
        Next

        If Len(StListaDeptos) >= 1 Then
            ' Removes the last comma and closes the list, giving for example " And t.tipo in (
            ' 'A','O''B')".
            StListaDeptos = Mid(StListaDeptos, 1, (Len(StListaDeptos) - 1)) & ")"
            StFiltroDeptos = StFiltroDeptos & StListaDeptos
            Crear_filtro_tipos = StFiltroDeptos
        Else
            ' An empty result lets callers append the fragment without testing for it.
            Crear_filtro_tipos = ""
        End If

    End Function

    ''' <summary>
    ''' Returns the number of days in a month given by Spanish name or month number as text.
    ''' </summary>
    Public Function UltimoDiaMes(ByVal Año As Integer, ByVal Mes As String) As Integer

        ' The value is trimmed and upper-cased first, so "febrero " matches FEBRERO.
        Select Case Trim(UCase(Mes))
            Case "ENERO", "enero", "1", "01"
                UltimoDiaMes = 31
            ' February depends on the year: UltimoDiaMes(2024, "02") gives 29, UltimoDiaMes(2023,
            ' "2") gives 28.
            Case "FEBRERO", "febrero", "2", "02"
                If EsBisiesto(Año) = True Then UltimoDiaMes = 29 Else UltimoDiaMes = 28
            Case "MARZO", "marzo", "3", "03"
                UltimoDiaMes = 31
            Case "ABRIL", "abril", "4", "04"
                UltimoDiaMes = 30
            Case "MAYO", "mayo", "5", "05"
                UltimoDiaMes = 31
            Case "JUNIO", "junio", "6", "06"
                UltimoDiaMes = 30
            Case "JULIO", "julio", "7", "07"
                UltimoDiaMes = 31
            Case "AGOSTO", "agosto", "8", "08"
                UltimoDiaMes = 31
            Case "SEPTIEMBRE", "septiembre", "9", "09"
                UltimoDiaMes = 30
            ' From October on only the plain numbers match; "010" or any other unrecognised text
            ' falls to Case Else.
            Case "OCTUBRE", "octubre", "10"
                UltimoDiaMes = 31
            Case "NOVIEMBRE", "noviembre", "11"
                UltimoDiaMes = 30
            Case "DICIEMBRE", "diciembre", "12"
                UltimoDiaMes = 31
            Case Else
                ' Unknown month text yields 30 rather than an error.
                UltimoDiaMes = 30
        End Select

    End Function

    ''' <summary>
    ''' Returns the number of days in a numeric month, or 0 when year or month is 0.
    ''' </summary>
    Public Function UltimoDiaDelMes(ByVal Año As Integer, ByVal mes As Integer) As Integer

        '=== Declaraciones del procedimiento
        Dim Meses As String
        ' Starts at 0, which is what is returned when the slice below cannot be read.
        Dim Dias As Integer

        ' Errors are suppressed, so bad months return 0 instead of raising.
        On Error Resume Next

        If Año = 0 Or mes = 0 Then
            UltimoDiaDelMes = 0
            Exit Function
        End If

        ' Twelve two-digit day counts, January to December.
        Meses = "312831303130313130313031"  ' Indica los dias que contiene cada mes
        ' Takes the two characters for the month and converts them implicitly. Example: month 4
        ' starts at position 7 and reads "30". Months above 12 give an empty slice that cannot
        ' convert, so Dias stays 0.
        Dias = Mid$(Meses, (mes - 1) * 2 + 1, 2)

        ' Dependiendo del año su contenido se modifica
        If mes = 2 Then

            If Año Mod 4 = 0 Then Dias = 29

            ' For February the EsBisiesto result decides the final value, so 1900 gives 28 and
            ' 2000 gives 29.
            If EsBisiesto(Año) = True Then
                Dias = 29
            Else
                Dias = 28
            End If
        End If

        '=== Devuelve el último día del mes indicado
        UltimoDiaDelMes = Dias

    End Function


    ''' <summary>
    ''' Tells whether the value is a leap year under the Gregorian rule; it takes a string so that
    ''' non-numeric input can be rejected rather than raise.
    ''' </summary>
    Public Function EsBisiesto(ByVal Numero As String) As Boolean

        Dim Año As Integer


        '=== Si el parámetro no es numérico,
        '=== obviamente no es un año bisiesto
        If IsNumeric(Numero) = False Then
            ' Empty or non-numeric text is never a leap year.
            EsBisiesto = False
            Exit Function
        End If

        '=== Convierte el parámetro numérico a integer
        Año = CInt(Numero)

        '=== Establece si el valor recibido es un año
        '=== bisiesto. Si lo es, la propiedad EsBisiesto
        '=== será TRUE, de lo contrario será FALSE.
        If ((Año Mod 4 = 0) And Not (Año Mod 100 = 0)) Or (Año Mod 400 = 0) Then
            ' Years divisible by 4 but not by 100, or divisible by 400: 2024 and 2000 are leap
            ' years, 1900 is not.
            EsBisiesto = True
        Else
            EsBisiesto = False
        End If
    End Function

    ''' <summary>
    ''' Finds the first node whose Name equals key anywhere in the tree, or returns Nothing.
    ''' </summary>
    Public Function FindNodeByName(ByVal TreeView As TreeView, ByVal key As String) As TreeNode

        ' Check the parameter
        If TreeView Is Nothing OrElse String.IsNullOrEmpty(key) Then
            ' A missing tree or empty key returns Nothing instead of raising.
            FindNodeByName = Nothing
            Exit Function
        End If

        ' Find matches node names (keys), not displayed text, and with True it also searches all
        ' child levels.
        Dim Nodes As TreeNode() = TreeView.Nodes.Find(key, True)

        ' When several nodes share the name, the first one in Find's result is returned.
        If Nodes.Length > 0 Then
            FindNodeByName = Nodes(0)
        Else
            FindNodeByName = Nothing
        End If

    End Function


    ''' <summary>
    ''' Returns how many active branches of the current tenant belong to an active company of the
    ''' same tenant; 0 on error.
    ''' </summary>
    Public Function DameSucursalesActivas() As Integer

        '=== Declaraciones del módulo
        On Error GoTo errorSucursalesActivas
        Dim sSQL As String
        Dim Cmd As SqlCommand

        '=== Inicializaciones del módulo
        sSQL = ""
        ' COUNT always returns one row, so ExecuteScalar always has a value to give back.
        sSQL = sSQL & " Select CoalEsce (Count (*),0 ) As activas "
        sSQL = sSQL & " From sucursales S                  "
        sSQL = sSQL & " Where s.estatus = 'ACTIVO'         "
        sSQL = sSQL & " And s.glb_usuario_hosting = @glb_usuario_hosting"
        ' Branches of inactive companies are left out even when the branch itself is ACTIVO.
        sSQL = sSQL & " And id_empresa in                  "
        sSQL = sSQL & " (Select id_empresa From empresas   "
        sSQL = sSQL & " Where estatus ='ACTIVO'            "
        sSQL = sSQL & " And glb_usuario_hosting = @glb_usuario_hosting)"


        Cmd = New SqlCommand(sSQL, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        ' The scalar is converted implicitly to the Integer result.
        DameSucursalesActivas = Cmd.ExecuteScalar
        Cmd.Dispose()

Salir:
        Exit Function
errorSucursalesActivas:
        ' 0 is also a valid count, so callers cannot tell an error from no active branches except
        ' by the message box.
        DameSucursalesActivas = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameSucursalesActivas )")
        Exit Function
    End Function


    ''' <summary>
    ''' Returns how many companies of the current tenant are ACTIVO; 0 on error, after a message
    ''' box.
    ''' </summary>
    Public Function DameEmpresasActivas() As Integer

        On Error GoTo ErrorEmpresa

        '=== Declaraciones del módulo

        Dim sSQL As String
        Dim Cmd As SqlCommand

        '=== Inicializaciones del módulo
        sSQL = ""
        sSQL = sSQL & " Select CoalEsce (Count (*),0 ) As activas "
        sSQL = sSQL & " From   empresas e           "
        sSQL = sSQL & " Where  e.estatus = 'ACTIVO' "
        sSQL = sSQL & " And    e.glb_usuario_hosting = @glb_usuario_hosting"


        Cmd = New SqlCommand(sSQL, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        ' A tenant with no active company returns 0 here, the same value the error path returns.
        DameEmpresasActivas = Cmd.ExecuteScalar

        Cmd.Dispose()

        Exit Function
ErrorEmpresa:
        DameEmpresasActivas = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al obtener el numero de empresas activas del usuario")
    End Function


End Module

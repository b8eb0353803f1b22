Imports System.Data.SqlClient
Imports System.IO

'=============================================================================================
'//  Conexion compartida a SQL Server, archivo de conexion, datos de sesion del login,      ====
'//  empresas, sucursales y envolturas de procedimientos almacenados                        ====
'=============================================================================================
Module Conexiones

    ''' <summary>
    ''' Single connection used by every query in this module. Glb_cnnServer opens it lazily, and
    ''' ValidaArchivoConexion replaces it after a new connection file passes validation. Several
    ''' functions below return an open SqlDataReader on it. The caller must close such a reader
    ''' before the next command runs on the same connection, unless the connection string allows
    ''' multiple active result sets.
    ''' </summary>
    Private cnnServer As SqlConnection
    ''' <summary>
    ''' Company cache filled by Carga_dtEmpresas. DatosEmpresa and PubTraerClaveEmpresa reload it
    ''' only when it is Nothing or has no rows, so a company added in the database is not seen until
    ''' Carga_dtEmpresas runs again.
    ''' </summary>
    Public dtEmpresas As DataTable
    ''' <summary>
    ''' Branch table filled by Carga_dtSucursales, ordered by company and then branch. It is Public
    ''' so other code can read it directly.
    ''' </summary>
    Public dtSucursales As DataTable

    '=============================================================================================
    '//  Conexion compartida: se abre con Glb_ConStr (ValidaConexion) y se reabre si se cerro ====
    '=============================================================================================
    Public Function Glb_cnnServer() As SqlConnection
        ' An existing open connection is returned untouched. A new one is built only when there is
        ' none, when it is Closed, or when its connection string is empty.
        If cnnServer Is Nothing OrElse cnnServer.State = ConnectionState.Closed OrElse cnnServer.ConnectionString = "" Then
            ' Glb_ConStr is read again on every rebuild, so a string changed after login takes
            ' effect the next time the connection is found closed. If the string is empty or
            ' wrong, Open throws straight to the caller.
            cnnServer = New SqlConnection(NetVariables.Glb_ConStr)
            cnnServer.Open()
        End If
        ' Every command in this module is created on this instance, so all of them share one
        ' session and any transaction a caller opened on it.
        Return cnnServer
    End Function

    '=============================================================================================
    '//  Archivo de conexion: servidor, usuario, contraseña y base de datos, un dato por linea ==
    '=============================================================================================
    Public Function RutaArchivoConexion() As String
        ' Conexion.cnn is located in the folder of the running assembly, not in the working
        ' directory, so the file must sit next to the executable or library that contains this
        ' module.
        Return Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "Conexion.cnn")
    End Function

    ''' <summary>
    ''' Returns True only when the file exists, has at least four lines and ValidaConexion accepts
    ''' them. Only then is the shared connection discarded and reopened. A bad file therefore leaves
    ''' the previous connection in use. Any exception, such as an unreadable file or a failed Open,
    ''' is shown and reported as False.
    ''' </summary>
    Public Function ValidaArchivoConexion() As Boolean
        Try
            ' A missing file returns False with no message, unlike the exception path below.
            If Not File.Exists(RutaArchivoConexion()) Then Return False
            Dim l() As String = File.ReadAllLines(RutaArchivoConexion())
            ' Fewer than four lines, or a blank first line, fails before any connection attempt.
            ' Lines two to four may be blank. For example, a file holding only a server line and a
            ' user line has Length 2 and returns False.
            If l.Length < 4 OrElse Trim(l(0)) = "" Then Return False
            ' Each line is trimmed before use, so trailing spaces in the file do not reach the
            ' connection data.
            If ValidaConexion(Trim(l(0)), Trim(l(1)), Trim(l(2)), Trim(l(3))) = False Then Return False
            ' The old connection is disposed and set to Nothing so that Glb_cnnServer below always
            ' builds a new one from the Glb_ConStr that is current after ValidaConexion returned.
            ' If that Open throws, the new object stays closed, and the next Glb_cnnServer call
            ' tries again.
            If cnnServer IsNot Nothing Then cnnServer.Dispose()
            cnnServer = Nothing
            Glb_cnnServer()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( ValidaArchivoConexion )")
            Return False
        End Try
    End Function

    '=============================================================================================
    '//  Login                                                                                 ====
    '=============================================================================================
    Public Sub dtAccesos()
        ' Builds the empty permission table with the same column names, in the same order, as the
        ' Select in AccesosPerfil. The adapter then fills these existing columns instead of adding
        ' its own. The four permission columns are Integer, and Var_PermisosUsuario reads them
        ' with CInt.
        NetVariables.Glb_dtAccesos_Perfil = New DataTable("dtAccesos")
        With NetVariables.Glb_dtAccesos_Perfil.Columns
            .Add("Grupo", GetType(String))
            .Add("Forma", GetType(String))
            .Add("Descripcion", GetType(String))
            .Add("InsertarDatos", GetType(Integer))
            .Add("ActualizarDatos", GetType(Integer))
            .Add("EliminarDatos", GetType(Integer))
            .Add("LeerDatos", GetType(Integer))
        End With
    End Sub

    ''' <summary>
    ''' Looks up an active module by its trimmed name. On a match it stores the Id as text in
    ''' Glb_Id_Modulo, which AccesosPerfil later converts with CInt. No row or a null Id returns
    ''' False and leaves any earlier Glb_Id_Modulo in place.
    ''' </summary>
    Public Function ExisteModulo(Modulo As String) As Boolean
        Dim Cmd As New SqlCommand("Select Id_Modulo From Modulos Where Modulo = @Modulo And Estatus = 1", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Modulo", Trim(Modulo))
        ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is null, so
        ' both are checked below. If several rows match, only the first row's Id is used.
        Dim Id As Object = Cmd.ExecuteScalar()
        Cmd.Dispose()
        If Id Is Nothing OrElse IsDBNull(Id) Then Return False
        NetVariables.Glb_Id_Modulo = CStr(Id)
        Return True
    End Function

    ''' <summary>
    ''' Loads the forms of the current module that the user's profile may at least read, and returns
    ''' True when there is at least one. Glb_Usuario and Glb_Id_Modulo must be set first, for
    ''' example by ExisteModulo. Otherwise CInt of an empty Id throws before the query runs.
    ''' </summary>
    Public Function AccesosPerfil() As Boolean
        Dim Sql As String = " Select F.Grupo, F.Forma, F.Descripcion, D.InsertarDatos, D.ActualizarDatos, D.EliminarDatos, D.LeerDatos " &
                            " From Gob_PerfilesDet D " &
                            " Inner Join Gob_Usuarios U On U.Id_Perfil = D.Id_Perfil " &
                            " Inner Join Formas F On F.Id_Forma = D.Id_Forma " &
                            " Where U.Usuario = @Usuario And F.Id_Modulo = @Id_Modulo And F.Tipo = 'WIN' And D.LeerDatos = 1 " &
                            " Order By F.Grupo, F.Orden, F.Descripcion "
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Usuario", Trim(NetVariables.Glb_Usuario))
        Cmd.Parameters.AddWithValue("@Id_Modulo", CInt(NetVariables.Glb_Id_Modulo))
        ' The table is created on first use and afterwards only cleared. Any reference other code
        ' holds to Glb_dtAccesos_Perfil stays valid and sees the refreshed rows.
        If NetVariables.Glb_dtAccesos_Perfil Is Nothing Then dtAccesos()
        NetVariables.Glb_dtAccesos_Perfil.Rows.Clear()
        Using da As New SqlDataAdapter(Cmd)
            ' Fill maps result columns to the existing columns by name, and rows keep the query's
            ' Order By.
            da.Fill(NetVariables.Glb_dtAccesos_Perfil)
        End Using
        ' Var_PermisosUsuario aggregates this same table, so it gives meaningful flags only after
        ' this call.
        Return NetVariables.Glb_dtAccesos_Perfil.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Global_get_parametros(False) runs first, and its glb_ruta_reportes is copied into
    ''' GlbRutaAccesoReportes. Then every NetParametros row is matched by trimmed, upper-cased name.
    ''' Unknown names are ignored. A parameter missing from the table leaves its variable at
    ''' whatever value it already had.
    ''' </summary>
    Public Sub GlbNetParametros()
        Global_get_parametros(False)
        NetVariables.GlbRutaAccesoReportes = glb_ruta_reportes
        Dim Cmd As New SqlCommand("Select Parametro, Valor From NetParametros", Glb_cnnServer())
        Using Rs As SqlDataReader = Cmd.ExecuteReader
            While Rs.Read
                ' Concatenating with "" turns a DBNull Valor into an empty string before Trim, so
                ' a null value arrives as "" instead of throwing.
                Dim Valor As String = Trim(Rs("Valor") & "")
                Select Case UCase(Trim(Rs("Parametro")))
                    ' Val reads only a leading number: "1" gives 1, "1 SI" gives 1, and "SI" or ""
                    ' gives 0. Any non-numeric flag therefore counts as 0.
                    Case "ACTUALIZA_CONN_BD" : NetVariables.Glb_iACTUALIZA_CONN_BD = Val(Valor)
                    Case "SINCRONIZA_ARCHIVOS_RPT" : NetVariables.Glb_iSincronizaArchivosRPT = Val(Valor)
                    Case "SINCRONIZA_ARCHIVOS_SAT" : NetVariables.Glb_iSincronizaArchivosSAT = Val(Valor)
                    ' The URL and the logo path are stored as plain trimmed text without any check
                    ' that they exist.
                    Case "URL_TI_INC" : NetVariables.Glb_sURL_TI_INC = Valor
                    Case "RUTA_IMG_LOGO" : NetVariables.Glb_rutaImgLogo = Valor
                End Select
            End While
        End Using
        Cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Creates a new table with no columns. Carga_dtEmpresas lets the adapter create the columns
    ''' from its Select. Code holding the previous table object keeps the old one.
    ''' </summary>
    Public Sub Declarar_Dt_Empresas()
        dtEmpresas = New DataTable("dtEmpresas")
    End Sub

    ''' <summary>
    ''' Same as Declarar_Dt_Empresas: an empty, column-less table whose schema comes from the Fill
    ''' in Carga_dtSucursales.
    ''' </summary>
    Public Sub Declarar_Dt_Sucursales()
        dtSucursales = New DataTable("dtSucursales")
    End Sub

    Public Sub aTipoSucursales()
        ' Stores the three-element filter that pubRellenarCboSucursales accepts as Filtro. Element
        ' 0 is the user's group, element 1 (True) restricts to that group's branches, and element
        ' 2 is the quoted type list. With it, the combo lists only branches of the user's group
        ' whose Tipo is Sucursal or Coorporativo.
        NetVariables.Glb_TipoSucursales_RH = {NetVariables.Glb_GrupoUsuario, True, "'Sucursal','Coorporativo'"}
    End Sub

    '// Registra en la bitacora de conexiones el equipo que entro al sistema
    Public Sub CTRL_SP_ACT_CNN_BD()
        ' Sends user, module, machine name, IP and the application's version string to the
        ' procedure. The & "" on the machine name and IP turns Nothing into an empty string, so
        ' those parameters always carry a value. Any database error propagates to the caller.
        Dim Cmd As New SqlCommand("CTRL_SP_ACT_CNN_BD", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Usuario", Trim(NetVariables.Glb_Usuario))
        Cmd.Parameters.AddWithValue("@Modulo", Trim(NetVariables.Glb_Modulo))
        Cmd.Parameters.AddWithValue("@Equipo", glb_nombre_equipo_pc & "")
        Cmd.Parameters.AddWithValue("@Ip", glb_direccion_ip & "")
        Cmd.Parameters.AddWithValue("@Version", My.Application.Info.Version.ToString)
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
    End Sub

    '// Permisos del perfil sobre las formas (los lee TienePermiso y EvaluarAcciones)
    Public Sub Var_PermisosUsuario()
        ' Each flag starts at 0 and then takes the maximum over all rows. One form granting a
        ' right sets it for the whole module; for example, InsertarDatos values 0, 1, 0 give
        ' Glb_Permiso_Ins = 1. With no rows all four stay 0. Because AccesosPerfil loads only rows
        ' with LeerDatos = 1, Glb_Permiso_Con is 1 whenever any row exists.
        NetVariables.Glb_Permiso_Ins = 0
        NetVariables.Glb_Permiso_Con = 0
        NetVariables.Glb_Permiso_Mod = 0
        NetVariables.Glb_Permiso_Eli = 0
        For Each fila As DataRow In NetVariables.Glb_dtAccesos_Perfil.Rows
            NetVariables.Glb_Permiso_Ins = Math.Max(NetVariables.Glb_Permiso_Ins, CInt(fila("InsertarDatos")))
            NetVariables.Glb_Permiso_Con = Math.Max(NetVariables.Glb_Permiso_Con, CInt(fila("LeerDatos")))
            NetVariables.Glb_Permiso_Mod = Math.Max(NetVariables.Glb_Permiso_Mod, CInt(fila("ActualizarDatos")))
            NetVariables.Glb_Permiso_Eli = Math.Max(NetVariables.Glb_Permiso_Eli, CInt(fila("EliminarDatos")))
        Next
    End Sub

    '=============================================================================================
    '//  Empresas y sucursales                                                                 ====
    '=============================================================================================
    Public Sub Carga_dtEmpresas()
        ' Clear removes the rows but keeps the columns created by an earlier Fill, so each reload
        ' reuses the same schema. Rows are ordered by Id.
        If dtEmpresas Is Nothing Then Declarar_Dt_Empresas()
        dtEmpresas.Clear()
        ' The connection handed to the adapter is already open from Glb_cnnServer. Fill leaves an
        ' open connection open, so the shared connection is not closed here.
        Using da As New SqlDataAdapter("Select Id, Id_Empresa, Empresa, Rfc, Clave, Estatus, Tipo_Empresa From Gob_Empresas Order By Id", Glb_cnnServer())
            da.Fill(dtEmpresas)
        End Using
    End Sub

    Public Sub Carga_dtSucursales()
        If dtSucursales Is Nothing Then Declarar_Dt_Sucursales()
        dtSucursales.Clear()
        ' Ordered by company and then branch code, so each company's branches are contiguous in
        ' the table.
        Using da As New SqlDataAdapter("Select Id, Id_Empresa, Id_Sucursal, Sucursal, Tipo, Estatus From Gob_Sucursales Order By Id_Empresa, Id_Sucursal", Glb_cnnServer())
            da.Fill(dtSucursales)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the cached company row's Id, name, RFC, status and type into NetVariables. It returns
    ''' False and changes nothing when the Id is not found. The cache is loaded from the database
    ''' only when it is missing or empty.
    ''' </summary>
    Public Function DatosEmpresa(Id_Empresa As String) As Boolean
        If dtEmpresas Is Nothing OrElse dtEmpresas.Rows.Count = 0 Then Carga_dtEmpresas()
        ' DataTable.Select takes a filter expression, not SQL parameters. The Id is trimmed and
        ' each single quote doubled, so a quote inside the Id stays part of the literal. If
        ' several rows match, only the first is used.
        Dim Filas() As DataRow = dtEmpresas.Select("Id_Empresa = '" & Replace(Trim(Id_Empresa), "'", "''") & "'")
        If Filas.Length = 0 Then Return False
        ' Each field is concatenated with "" before Trim, so a DBNull column becomes an empty
        ' string.
        NetVariables.Glb_Id_Empresa = Trim(Filas(0)("Id_Empresa") & "")
        NetVariables.GLb_NombreEmpresa = Trim(Filas(0)("Empresa") & "")
        NetVariables.Glb_Rfc_Empresa = Trim(Filas(0)("Rfc") & "")
        NetVariables.Glb_Estatus_Empresa = Trim(Filas(0)("Estatus") & "")
        NetVariables.Glb_CveTipoEmpresa = Trim(Filas(0)("Tipo_Empresa") & "")
        Return True
    End Function

    '=============================================================================================
    '//  Reloj checador                                                                        ====
    '=============================================================================================
    Public Function Nom_SP_TrerInformacionChecador(iOpcion As Integer) As SqlDataReader
        ' Returns the open reader directly. The caller must read and close it before any other
        ' command uses the shared connection. iOpcion selects what the procedure returns for the
        ' current user.
        Dim Cmd As New SqlCommand("Nom_SP_TrerInformacionChecador", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@iOpcion", iOpcion)
        Cmd.Parameters.AddWithValue("@Usuario", Trim(NetVariables.Glb_Usuario))
        Return Cmd.ExecuteReader
    End Function

    ''' <summary>
    ''' Sends every row of dtRegistros in one call as a table-valued parameter. Its columns must
    ''' match dbo.TipoRegistroCheckInOut in order and type. Any exception, from parameter binding or
    ''' from the procedure, is turned into False with no message shown.
    ''' </summary>
    Public Function NOM_SP_ImportarRegistroCheckInOut(dtRegistros As DataTable, Id_Empresa As String, Id_Checador As Integer) As Boolean
        Try
            Dim Cmd As New SqlCommand("NOM_SP_ImportarRegistroCheckInOut", Glb_cnnServer())
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@Registros", SqlDbType.Structured).Value = dtRegistros
            ' TypeName names the server table type the DataTable rows are sent as.
            Cmd.Parameters.Item("@Registros").TypeName = "dbo.TipoRegistroCheckInOut"
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
            Cmd.Parameters.AddWithValue("@Id_Checador", Id_Checador)
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '// Filtros de los reportes de asistencias: Tables(0) sucursales, (1) departamentos, (2) tipos de
    '// empleado y (3) puestos de la empresa actual, columnas id y descripcion
    Public Function utils_SPR_NominaFiltros(dtFiltro As DataTable) As DataSet
        ' Fill puts each result set in its own table, named Table, Table1 and so on, which is why
        ' callers index them by position. dtFiltro must match dbo.TipoFiltroNomina.
        Dim Cmd As New SqlCommand("utils_SPR_NominaFiltros", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.Add("@Filtro", SqlDbType.Structured).Value = dtFiltro
        Cmd.Parameters.Item("@Filtro").TypeName = "dbo.TipoFiltroNomina"
        Dim Ds As New DataSet
        Using da As New SqlDataAdapter(Cmd)
            da.Fill(Ds)
        End Using
        Return Ds
    End Function

    '// True si el usuario tiene el permiso especial (Gob_Usuarios_Permisos) activo
    Public Function ChecaPermisoDeUsuario(Usuario As String, Permiso As String) As Boolean
        ' Count(*) always returns one row, so ExecuteScalar never gives Nothing here. Duplicate
        ' permission rows only raise the count, and any count above 0 means True.
        Dim Cmd As New SqlCommand("Select Count(*) From Gob_Usuarios_Permisos Where Usuario = @Usuario And Permiso = @Permiso And Estatus = 1", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Usuario", Trim(Usuario))
        Cmd.Parameters.AddWithValue("@Permiso", Trim(Permiso))
        Dim n As Integer = CInt(Cmd.ExecuteScalar())
        Cmd.Dispose()
        Return n > 0
    End Function

    '// Conecta el dispositivo al reloj Id_Checador de la empresa actual (Nom_Checadores: ip, puerto y clave)
    Public Function ConectaChecador(Id_Checador As Integer, Dispositivo As zkemkeeper.CZKEM) As Boolean
        ' When no row exists for the current company and device, it returns False without touching
        ' the device. Returning from inside the Using still closes the reader.
        Dim Cmd As New SqlCommand("Select Ip_Checador, Puerto_Checador, Pass_Checador From Nom_Checadores Where Id_Empresa = @Id_Empresa And Id_Checador = @Id_Checador", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Checador", Id_Checador)
        Using Rs As SqlDataReader = Cmd.ExecuteReader
            If Not Rs.Read Then Return False
            ' The password is set only when the stored text is not blank. Val converts it to a
            ' number: "1234" gives 1234, and text with no leading digits gives 0.
            If Trim(Rs("Pass_Checador") & "") <> "" Then Dispositivo.SetCommPassword(Val(Rs("Pass_Checador")))
            ' The result is exactly what Connect_Net reports. The port column is converted with
            ' CInt, so a null port throws to the caller.
            Return Dispositivo.Connect_Net(Trim(Rs("Ip_Checador") & ""), CInt(Rs("Puerto_Checador")))
        End Using
    End Function

    '=============================================================================================
    '//  Numeros, meses y claves de empresa y sucursal (los usa VOficina)                      ====
    '=============================================================================================
    '// Importe numerico de un campo o texto: Null, Nothing o un valor no numerico dan 0
    Public Function Valor(ByVal Importe As Object) As Decimal
        ' Example: Nothing, DBNull or "abc" give 0, and "12.5" gives 12.5 under a culture that
        ' uses a dot for decimals. IsNumeric and CDec both follow the current culture, so they
        ' agree on what counts as a number.
        If Importe Is Nothing OrElse IsDBNull(Importe) OrElse Not IsNumeric(Importe) Then Return 0
        Return CDec(Importe)
    End Function

    '// Texto numerico de una caja de captura con Decimales decimales y sin separador de miles;
    '// un texto que no es numero da 0 (EsNumero("1500", 2) = "1500.00")
    Public Function EsNumero(ByVal Texto As String, ByVal Decimales As Integer) As String
        ' The three TriState arguments request a leading zero (0.5 with 2 decimals gives "0.50"),
        ' a minus sign instead of parentheses for negatives, and no digit grouping. The decimal
        ' separator follows the current culture.
        Return FormatNumber(Valor(Texto), Decimales, TriState.True, TriState.False, TriState.False)
    End Function

    '// Nombre corto del mes (1 = "Ene" ... 12 = "Dic"), sufijo de las columnas mensuales
    Public Function pubMesCorto(ByVal Mes As Integer) As String
        ' Out-of-range months, including 0 and 13, return "" instead of throwing on the array
        ' index.
        Dim Meses() As String = {"Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"}
        If Mes < 1 Or Mes > 12 Then Return ""
        Return Meses(Mes - 1)
    End Function

    '// Nombre del mes en mayusculas (1 = "ENERO" ... 12 = "DICIEMBRE"), el texto de los combos de meses (NumeroMes lo lee)
    Public Function NombreMes(ByVal Mes As Integer) As String
        ' Upper-case full names. NumMes compares against these, so changing the spelling here also
        ' changes what NumMes recognizes.
        Dim Meses() As String = {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"}
        If Mes < 1 Or Mes > 12 Then Return ""
        Return Meses(Mes - 1)
    End Function

    '// Numero del mes de su nombre en mayusculas ("ENERO" = 1) o de su numero en texto ("12" = 12); 0 si no es mes
    Public Function NumMes(ByVal Mes As String) As Integer
        ' Numeric text is accepted only when it falls between 1 and 12, so "13" or "0" give 0.
        ' CInt rounds, so "3.7" becomes 4.
        If IsNumeric(Mes) Then Return IIf(CInt(Mes) >= 1 And CInt(Mes) <= 12, CInt(Mes), 0)
        ' Names are compared trimmed and upper-cased, so " marzo " gives 3. An abbreviation such
        ' as "MAR" matches no full name and gives 0.
        For i As Integer = 1 To 12
            If UCase(NombreMes(i)) = UCase(Trim(Mes)) Then Return i
        Next
        Return 0
    End Function

    '// Ceros a la izquierda del folio: los que faltan para 6 digitos a un contador de Digitos digitos
    Public Function FormatoNumFolio(ByVal Digitos As Integer) As String
        ' Example: 4 digits give "00", and 6 or more give "". The count is not checked for
        ' negatives, so -1 gives seven zeros.
        If Digitos >= 6 Then Return ""
        Return New String("0"c, 6 - Digitos)
    End Function

    '// Fecha en texto para SQL: Tipo 0 = solo fecha (yyyy-MM-dd), otro = fecha y hora (yyyy-MM-dd HH:mm:ss)
    Public Function Pub_FechayHora_Str(ByVal Fecha As Date, ByVal Tipo As Integer) As String
        ' HH is the 24-hour clock, so afternoon times keep their hour above 12. Any Tipo other
        ' than 0 selects the date-and-time form.
        If Tipo = 0 Then Return Format(Fecha, "yyyy-MM-dd")
        Return Format(Fecha, "yyyy-MM-dd HH:mm:ss")
    End Function

    '// Importe en letra (1234 = "MIL DOSCIENTOS TREINTA Y CUATRO"), para recibos y pagares
    Public Function NumeroToLetra(ByVal Numero As Long) As String
        ' Builds the text recursively by ranges: below 30 from Unidades, then tens with " Y ",
        ' hundreds, thousands and millions. For 1234 it takes the 1000–1999 branch and gives "MIL
        ' " plus the text for 234. That is "DOSCIENTOS" plus the text for 34, which is "TREINTA Y
        ' CUATRO".
        Dim Unidades() As String = {"", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ",
                                    "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE",
                                    "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
        Dim Decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim Centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
        ' Negatives are converted as their absolute value with "MENOS " in front; for example, -5
        ' gives "MENOS CINCO".
        If Numero < 0 Then Return "MENOS " & NumeroToLetra(-Numero)
        If Numero = 0 Then Return "CERO"
        ' Indexes 1 and 21 give "UN" and "VEINTIUN", the shortened forms used before a noun. So 21
        ' reads "VEINTIUN", not "VEINTIUNO".
        If Numero < 30 Then Return Unidades(Numero)
        ' Example: 45 takes Decenas(4), "CUARENTA", and 45 Mod 10 = 5, giving "CUARENTA Y CINCO".
        ' An exact ten such as 40 gives just "CUARENTA".
        If Numero < 100 Then Return Decenas(Numero \ 10) & IIf(Numero Mod 10 > 0, " Y " & Unidades(Numero Mod 10), "")
        ' 100 alone is "CIEN". Any other number from 101 to 199 uses "CIENTO" from Centenas(1)
        ' below.
        If Numero = 100 Then Return "CIEN"
        ' Example: 150 gives "CIENTO" plus the text for 50, "CIENTO CINCUENTA". 200 has no
        ' remainder, so Trim removes the trailing space and gives "DOSCIENTOS".
        If Numero < 1000 Then Return Trim(Centenas(Numero \ 100) & " " & IIf(Numero Mod 100 > 0, NumeroToLetra(Numero Mod 100), ""))
        ' 1000 to 1999 say "MIL" without "UN"; for example, 1500 gives "MIL QUINIENTOS".
        If Numero < 2000 Then Return Trim("MIL " & IIf(Numero Mod 1000 > 0, NumeroToLetra(Numero Mod 1000), ""))
        ' The thousands count is converted recursively. Examples: 21000 gives "VEINTIUN MIL",
        ' 100000 gives "CIEN MIL", and 2500 gives "DOS MIL QUINIENTOS".
        If Numero < 1000000 Then Return Trim(NumeroToLetra(Numero \ 1000) & " MIL " & IIf(Numero Mod 1000 > 0, NumeroToLetra(Numero Mod 1000), ""))
        ' 1,000,000 to 1,999,999 use the singular; for example, 1,500,000 gives "UN MILLON
        ' QUINIENTOS MIL".
        If Numero < 2000000 Then Return Trim("UN MILLON " & IIf(Numero Mod 1000000 > 0, NumeroToLetra(Numero Mod 1000000), ""))
        ' Larger numbers recurse on the millions count. Examples: 3,000,000 gives "TRES MILLONES",
        ' and 1,000,000,000 gives "MIL MILLONES".
        Return Trim(NumeroToLetra(Numero \ 1000000) & " MILLONES " & IIf(Numero Mod 1000000 > 0, NumeroToLetra(Numero Mod 1000000), ""))
    End Function

    '// Clave numerica de la empresa (Gob_Empresas.Clave, la que tiene dtEmpresas); 0 si no existe
    Public Function PubTraerClaveEmpresa(ByVal Id_Empresa As String) As Integer
        ' Same cache lookup as DatosEmpresa. Valor turns a null or non-numeric Clave into 0, so 0
        ' means either that the company was not found or that it has no usable key.
        If dtEmpresas Is Nothing OrElse dtEmpresas.Rows.Count = 0 Then Carga_dtEmpresas()
        Dim Filas() As DataRow = dtEmpresas.Select("Id_Empresa = '" & Replace(Trim(Id_Empresa), "'", "''") & "'")
        If Filas.Length = 0 Then Return 0
        Return CInt(Valor(Filas(0)("Clave")))
    End Function

    '// Clave numerica de la sucursal (Sucursales.Clave); 0 si no existe. Se lee en una conexion
    '// propia porque quien llama puede tener una transaccion abierta en la conexion compartida
    Public Function pubTraerClaveSucursal(ByVal Id_Sucursal As String) As Integer
        Try
            ' The separate connection is built from Glb_ConStr and closed by the Using even when
            ' Return runs inside it.
            Using Cnn As New SqlConnection(NetVariables.Glb_ConStr)
                Cnn.Open()
                Dim Cmd As New SqlCommand("Select Clave From Sucursales Where Id_Sucursal = @Id_Sucursal", Cnn)
                Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Id_Sucursal))
                ' No matching row makes ExecuteScalar return Nothing, which Valor turns into 0.
                ' The lookup reads the Sucursales table, not Gob_Sucursales.
                Return CInt(Valor(Cmd.ExecuteScalar()))
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( pubTraerClaveSucursal )")
            Return 0
        End Try
    End Function

    '// Exporta_a_Excel(Grid) es la exportacion de Erp_funciones_variables_globales (Exporta_a_Excel_G)
    Public Sub Exporta_a_Excel(Grid As DataGridView)
        ' Passes the grid unchanged to Exporta_a_Excel_G.
        Exporta_a_Excel_G(Grid)
    End Sub

    '// Al entrar a una caja de texto se selecciona todo su contenido
    Public Sub pubResalta(Txt As TextBox)
        Txt.SelectionStart = 0
        ' Selecting from position 0 for the text's full length highlights the whole content, so
        ' the next keystroke replaces it.
        Txt.SelectionLength = Len(Txt.Text)
    End Sub

    '=============================================================================================
    '//  Vistas de columnas de los grids por usuario (usuarios_grids_vistas)                   ====
    '=============================================================================================
    Public Sub ActualizaVistaColumnas(Formulario As String, Columna As String, Id_Usuario As String, Valor As String,
                                      Orden As Integer, Descripcion As String, Transa As SqlTransaction)
        ' Updates only an existing row that matches form, column, user and glb_usuario_hosting; a
        ' missing row is not created here. Transa must be the transaction open on the shared
        ' connection, or Nothing when none is open, because SqlClient rejects a command whose
        ' transaction does not match its connection. On error it shows the message and sets
        ' glb_actualiza_vista_columnas_todos to False, so a caller looping over columns can check
        ' the flag afterwards. This method never sets it back to True.
        Try
            Dim Cmd As New SqlCommand("Update usuarios_grids_vistas Set valor = @valor, orden = @orden, descripcion = @descripcion " &
                                      "Where formulario = @formulario And columna = @columna And id_usuario = @id_usuario And glb_usuario_hosting = @hosting", Glb_cnnServer(), Transa)
            Cmd.Parameters.AddWithValue("@valor", Valor)
            Cmd.Parameters.AddWithValue("@orden", Orden)
            Cmd.Parameters.AddWithValue("@descripcion", Descripcion)
            Cmd.Parameters.AddWithValue("@formulario", Formulario)
            Cmd.Parameters.AddWithValue("@columna", Columna)
            Cmd.Parameters.AddWithValue("@id_usuario", Id_Usuario)
            Cmd.Parameters.AddWithValue("@hosting", glb_usuario_hosting)
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        Catch ex As Exception
            glb_actualiza_vista_columnas_todos = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( ActualizaVistaColumnas )")
        End Try
    End Sub

    Public Function InsertaColumna(Formulario As String, Columna As String, Descripcion As String, Grid As String, Valor As String,
                                   Id_Usuario As String, Orden As Integer, Transa As SqlTransaction) As Boolean
        Try
            ' Same transaction rule as ActualizaVistaColumnas. The new row carries the grid name
            ' and the current glb_usuario_hosting, so later updates find it by the same four keys.
            Dim Cmd As New SqlCommand("Insert Into usuarios_grids_vistas (formulario, columna, descripcion, grid, valor, id_usuario, orden, glb_usuario_hosting) " &
                                      "Values (@formulario, @columna, @descripcion, @grid, @valor, @id_usuario, @orden, @hosting)", Glb_cnnServer(), Transa)
            Cmd.Parameters.AddWithValue("@formulario", Formulario)
            Cmd.Parameters.AddWithValue("@columna", Columna)
            Cmd.Parameters.AddWithValue("@descripcion", Descripcion)
            Cmd.Parameters.AddWithValue("@grid", Grid)
            Cmd.Parameters.AddWithValue("@valor", Valor)
            Cmd.Parameters.AddWithValue("@id_usuario", Id_Usuario)
            Cmd.Parameters.AddWithValue("@orden", Orden)
            Cmd.Parameters.AddWithValue("@hosting", glb_usuario_hosting)
            ' True when the insert affected a row. An exception is shown and reported as False.
            Return Cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( InsertaColumna )")
            Return False
        End Try
    End Function

    '=============================================================================================
    '//  Combo de sucursales y nominas de Microsip                                             ====
    '=============================================================================================
    '// Llena el combo con las claves de sucursal (Gob_Sucursales.Id_Sucursal) activas. Todos: True
    '// pone "TODOS" primero, False no; un texto es la empresa (si no, Glb_Id_Empresa). Filtro
    '// (Glb_TipoSucursales_RH): {grupo, True = solo las sucursales del grupo (Gob_GruposDet Tipo
    '// 'SUCURSAL'), "'Tipo1','Tipo2'" = solo esos tipos}; vacio o Nothing = sin filtro
    Public Sub pubRellenarCboSucursales(Combo As ComboBox, Todos As Object, Optional Filtro As Object = Nothing)
        Try
            Dim Empresa As String = Trim(NetVariables.Glb_Id_Empresa)
            If TypeOf Todos Is String Then Empresa = Trim(Todos)
            Dim Cmd As New SqlCommand("", Glb_cnnServer())
            Dim Sql As String = "Select s.Id_Sucursal From Gob_Sucursales s Where s.Id_Empresa = @Id_Empresa And s.Estatus = 'ACTIVO'"
            Cmd.Parameters.AddWithValue("@Id_Empresa", Empresa)
            Dim Datos() As Object = {}
            ' Only an array Filtro is used. Anything else, including Nothing or a plain string,
            ' leaves Datos empty, so no group or type filter is added.
            If Filtro IsNot Nothing AndAlso IsArray(Filtro) Then Datos = CType(Filtro, Array).Cast(Of Object).ToArray()
            ' The group clause is added only when the second element converts to True. The group
            ' name from element 0 goes in as a parameter, not as SQL text.
            If Datos.Length >= 2 AndAlso CBool(Datos(1)) Then
                Sql &= " And s.Id_Sucursal In (Select g.Elemento From Gob_GruposDet g Where g.Grupo = @Grupo And g.Tipo = 'SUCURSAL')"
                Cmd.Parameters.AddWithValue("@Grupo", Trim(Datos(0)))
            End If
            If Datos.Length >= 3 AndAlso Trim(Datos(2)) <> "" Then
                ' Quotes are stripped and the list is split at commas, and each piece becomes its
                ' own parameter. For example, "'Sucursal','Coorporativo'" becomes " And s.Tipo In
                ' (@Tipo0, @Tipo1)", bound to "Sucursal" and "Coorporativo".
                Dim Tipos() As String = Split(Replace(CStr(Datos(2)), "'", ""), ",")
                For i As Integer = 0 To Tipos.Length - 1
                    Sql &= IIf(i = 0, " And s.Tipo In (", ", ") & "@Tipo" & i
                    Cmd.Parameters.AddWithValue("@Tipo" & i, Trim(Tipos(i)))
                Next
                Sql &= ")"
            End If
            Cmd.CommandText = Sql & " Order By s.Id_Sucursal"
            Combo.Items.Clear()
            If TypeOf Todos Is Boolean AndAlso CBool(Todos) Then Combo.Items.Add("TODOS")
            Using Rs As SqlDataReader = Cmd.ExecuteReader()
                While Rs.Read()
                    Combo.Items.Add(Trim(Rs("Id_Sucursal")))
                End While
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( pubRellenarCboSucursales )")
        End Try
    End Sub

    '// Nominas de Microsip pagadas entre dos fechas ('yyyy/MM/dd'), una fila por nomina
    Public Function NOM_SP_Pagos_Nomina_Microsip(FechaIni As String, FechaFin As String) As DataSet
        ' Always scoped to the current Glb_Id_Empresa. The result is in the DataSet's first table.
        Dim Cmd As New SqlCommand("NOM_SP_Pagos_Nomina_Microsip", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@FechaIni", FechaIni)
        Cmd.Parameters.AddWithValue("@FechaFin", FechaFin)
        Dim Ds As New DataSet
        Using Da As New SqlDataAdapter(Cmd)
            Da.Fill(Ds)
        End Using
        Return Ds
    End Function

    '// Detalle de una nomina de Microsip: un renglon por empleado y concepto
    Public Function NOM_SP_Pagos_Nomina_Microsip_det(Nomina_Id As Integer) As DataSet
        ' The payroll is identified by Nomina_Id within the current company, and the rows arrive
        ' in Tables(0).
        Dim Cmd As New SqlCommand("NOM_SP_Pagos_Nomina_Microsip_det", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Nomina_Id", Nomina_Id)
        Dim Ds As New DataSet
        Using Da As New SqlDataAdapter(Cmd)
            Da.Fill(Ds)
        End Using
        Return Ds
    End Function

    '// Guarda los renglones leidos de Microsip (frmSincronizaMicrosip, columnas en el orden de su
    '// consulta) en Nom_Nominas_Microsip, reemplazando las nominas que ya estaban
    Public Function NOM_SP_Imp_Nomina_Microsip(dtNomina As DataTable) As Boolean
        ' dtNomina columns must match dbo.TipoNominaMicrosip in order and type. A non-zero @iError
        ' shows the procedure's own @msg as a warning and returns False. Valor treats a null
        ' @iError as 0, which counts as success.
        Try
            Dim Cmd As New SqlCommand("NOM_SP_Imp_Nomina_Microsip", Glb_cnnServer())
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.Add("@Nomina", SqlDbType.Structured).Value = dtNomina
            Cmd.Parameters.Item("@Nomina").TypeName = "dbo.TipoNominaMicrosip"
            Cmd.Parameters.AddWithValue("@Id_Usuario", Trim(NetVariables.Glb_Id_Usuario))
            Cmd.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Cmd.ExecuteNonQuery()
            If Valor(Cmd.Parameters("@iError").Value) <> 0 Then
                MsgBox(Cmd.Parameters("@msg").Value.ToString, MsgBoxStyle.Exclamation, "NOM_SP_Imp_Nomina_Microsip")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( NOM_SP_Imp_Nomina_Microsip )")
            Return False
        End Try
    End Function

    '=============================================================================================
    '//  Comisiones: regiones, zonas y vendedores de las listas, ventas y KPIs por agente      ====
    '=============================================================================================
    '// Tabla de valores (columna "valor") como parametro de tabla com.TipoValores
    Private Function ParametroValores(Cmd As SqlCommand, Nombre As String, dtValores As DataTable) As SqlParameter
        ' The parameter is added to Cmd and also returned for callers that need it. dtValores is
        ' sent as com.TipoValores. The queries that use it CAST valor AS INT, so each value must
        ' be integer text.
        Dim Par As SqlParameter = Cmd.Parameters.Add(Nombre, SqlDbType.Structured)
        Par.TypeName = "com.TipoValores"
        Par.Value = dtValores
        Return Par
    End Function

    '// Renglones "clave descripcion" de una consulta en la lista (clave con Digitos ceros a la izquierda)
    Private Sub RellenarLista(Lista As ListBox, Cmd As SqlCommand, Digitos As Integer)
        ' Clears the list before reading, then disposes the command once the reader has been
        ' closed by End Using.
        Lista.Items.Clear()
        Using Rs As SqlDataReader = Cmd.ExecuteReader
            While Rs.Read
                ' The key is padded with the given number of zeros: region 1 with 2 digits gives
                ' "01 NORTE", and employee 25 with 4 digits gives "0025 NOMBRE". A key longer than
                ' the pattern prints in full; for example, 123 with "00" gives "123". A null
                ' description shows as an empty text.
                Lista.Items.Add(Format(CInt(Rs(0)), New String("0"c, Digitos)) & " " & Trim(Rs(1) & ""))
            End While
        End Using
        Cmd.Dispose()
    End Sub

    '// Regiones activas ("01 NORTE"); Seleccion: sin uso por quien llama (Nothing)
    Public Sub RellenarListaRegiones(Lista As ListBox, Seleccion As Object)
        ' Region keys are padded to two digits, and only regions with Estatus = 1 are listed.
        RellenarLista(Lista, New SqlCommand("Select Id_Region, Region From com.Regiones Where Estatus = 1 Order By Id_Region", Glb_cnnServer()), 2)
    End Sub

    '// Zonas activas de las regiones de dtRegiones ("01 CENTRO"); Seleccion: sin uso por quien llama (Nothing)
    Public Sub RellenarListaZonas(Lista As ListBox, dtRegiones As DataTable, Seleccion As Object)
        ' Zones are filtered by the regions in @Regiones. An empty table matches no region, so the
        ' list ends up empty.
        Dim Cmd As New SqlCommand("Select Z.Id_Zona, Z.Zona From com.Zonas Z Where Z.Estatus = 1 And Z.Id_Region In (Select CAST(R.valor AS INT) From @Regiones R) Order By Z.Id_Zona", Glb_cnnServer())
        ParametroValores(Cmd, "@Regiones", dtRegiones)
        RellenarLista(Lista, Cmd, 2)
    End Sub

    '// Vendedores activos de las zonas de las regiones de dtRegiones ("0001 NOMBRE")
    Public Sub RellenarListaVendedoresxRegion(Lista As ListBox, dtRegiones As DataTable)
        ' Vendors are joined to employees for the name and to zones to reach the region. The list
        ' is ordered by name, not by key, and keys are padded to four digits.
        Dim Cmd As New SqlCommand("Select V.Id_Empleado, E.Nombre From com.Vendedores V Inner Join Nom_Empleados E On E.Id_Empleado = V.Id_Empleado " &
                                  "Inner Join com.Zonas Z On Z.Id_Zona = V.Id_Zona Where V.Estatus = 1 And Z.Id_Region In (Select CAST(R.valor AS INT) From @Regiones R) Order By E.Nombre", Glb_cnnServer())
        ParametroValores(Cmd, "@Regiones", dtRegiones)
        RellenarLista(Lista, Cmd, 4)
    End Sub

    '// KPIs del mes por agente: objetivo, real y porcentaje de cada indicador, cobranza por tipo de cuenta, comision y sueldo
    Public Function COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis(dtEmpleados As DataTable, Ejercicio As Integer, Mes As Integer) As SqlDataReader
        ' Returns the procedure's open reader. dtEmpleados travels as com.TipoValores, so it
        ' carries one employee Id per row.
        Dim Cmd As New SqlCommand("COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        ParametroValores(Cmd, "@Empleados", dtEmpleados)
        Cmd.Parameters.AddWithValue("@Ejercicio", Ejercicio)
        Cmd.Parameters.AddWithValue("@Mes", Mes)
        Return Cmd.ExecuteReader
    End Function

    '// Ventas, cobranza y retribucion del mes por agente, en total y por tipo de cuenta (propia, captada, asignada)
    Public Function COM_SPR_Comisiones_VtasPorAgente_Gral(dtEmpleados As DataTable, Ejercicio As Integer, Mes As Integer) As SqlDataReader
        ' Same parameters and reader rules as the KPI function. Only the procedure and the columns
        ' it returns differ.
        Dim Cmd As New SqlCommand("COM_SPR_Comisiones_VtasPorAgente_Gral", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        ParametroValores(Cmd, "@Empleados", dtEmpleados)
        Cmd.Parameters.AddWithValue("@Ejercicio", Ejercicio)
        Cmd.Parameters.AddWithValue("@Mes", Mes)
        Return Cmd.ExecuteReader
    End Function

    '// Facturas y pagos del mes de un agente (detalle de frmComisiones_VentasAgente)
    Public Function COM_SPR_Comisiones_VtasPorAgente_Det(Id_Empleado As Integer, Ejercicio As Integer, Mes As Integer) As SqlDataReader
        ' One agent by Id_Empleado, no table parameter. The reader must be closed before other
        ' commands run on the shared connection.
        Dim Cmd As New SqlCommand("COM_SPR_Comisiones_VtasPorAgente_Det", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Id_Empleado", Id_Empleado)
        Cmd.Parameters.AddWithValue("@Ejercicio", Ejercicio)
        Cmd.Parameters.AddWithValue("@Mes", Mes)
        Return Cmd.ExecuteReader
    End Function

    '// Registros del mes de un agente detras de un KPI (Opcion: 1 agenda ... 8 capacitaciones)
    Public Function COM_SPR_Comisiones_DetalleKpi(Id_Empleado As Integer?, Ejercicio As Integer?, Mes As Integer?, Opcion As Integer) As DataTable
        Dim Cmd As New SqlCommand("COM_SPR_Comisiones_DetalleKpi", Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        ' An empty Integer? boxes to Nothing. A parameter whose Value is Nothing is not sent, so
        ' the procedure's default for that argument applies.
        Cmd.Parameters.AddWithValue("@Id_Empleado", Id_Empleado)
        Cmd.Parameters.AddWithValue("@Ejercicio", Ejercicio)
        Cmd.Parameters.AddWithValue("@Mes", Mes)
        Cmd.Parameters.AddWithValue("@Opcion", Opcion)
        Dim dt As New DataTable("dtDetalleKpi")
        Using Rs As SqlDataReader = Cmd.ExecuteReader
            ' Load reads every row into the table and closes the reader, so unlike the functions
            ' above, nothing stays open on the shared connection.
            dt.Load(Rs)
        End Using
        Return dt
    End Function

    '// Catalogo de capacitaciones de los asesores
    Public Function COM_ListadoCapacitaciones() As DataTable
        Dim dt As New DataTable("dtCapacitaciones")
        ' Lists all training courses, inactive ones included, ordered by Id, in a new table on
        ' every call.
        Using da As New SqlDataAdapter("Select Id, Capacitacion, Descripcion, Estatus From com.Capacitaciones Order By Id", Glb_cnnServer())
            da.Fill(dt)
        End Using
        Return dt
    End Function

    '=============================================================================================
    '//  Combos de catalogos: sucursales, departamentos de nomina y de gasto, catalogos generales ==
    '=============================================================================================
    '// Llena un combo desde un Select de dos columnas (clave, descripcion): la clave es el
    '// SelectedValue y la descripcion el texto; Todos agrega al principio la clave "TODOS"
    Private Sub LlenaComboClaveDescripcion(Combo As ComboBox, Sql As String, Todos As Boolean, ParamArray Parametros() As SqlParameter)
        Dim dt As New DataTable
        Using Cmd As New SqlCommand(Sql, Glb_cnnServer())
            ' Every parameter passed is added even when the Select does not reference it. The
            ' server accepts an unused parameter, which is what happens in CargaDeptosNomina when
            ' no frequency filter is appended.
            Cmd.Parameters.AddRange(Parametros)
            Using da As New SqlDataAdapter(Cmd)
                da.Fill(dt)
            End Using
        End Using
        If Todos Then
            Dim Fila As DataRow = dt.NewRow()
            Fila(0) = "TODOS" : Fila(1) = "TODOS"
            dt.Rows.InsertAt(Fila, 0)
        End If
        ' Binding the table replaces the combo's item list. DisplayMember and ValueMember are then
        ' set from the table's actual column names.
        Combo.DataSource = dt
        Combo.DisplayMember = dt.Columns(1).ColumnName
        Combo.ValueMember = dt.Columns(0).ColumnName
    End Sub

    '// Departamentos de nomina activos (valor cve_depto, texto descripcion)
    Public Sub CargaDeptosNomina(Combo As ComboBox, Todos As Boolean, Optional Periodicidad As String = "TODOS")
        Try
            Dim Sql As String = "Select cve_depto, descripcion From Nom_Departamentos Where estatus = 'ACTIVO'"
            If Trim(Periodicidad) <> "" And Trim(Periodicidad) <> "TODOS" And Trim(Periodicidad) <> "TODAS" Then Sql &= " And frecuencia_pago = @frecuencia_pago"
            LlenaComboClaveDescripcion(Combo, Sql & " Order By cve_depto", Todos, New SqlParameter("@frecuencia_pago", Trim(Periodicidad)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( CargaDeptosNomina )")
        End Try
    End Sub

    '// Departamentos de gasto activos (valor cve_depto, texto descripcion)
    Public Sub CargaDeptosGastos(Combo As ComboBox, Todos As Boolean)
        Try
            ' No extra parameters: active expense departments, keyed by cve_depto.
            LlenaComboClaveDescripcion(Combo, "Select cve_depto, descripcion From Nom_DeptoGastos Where estatus = 'ACTIVO' Order By cve_depto", Todos)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( CargaDeptosGastos )")
        End Try
    End Sub

    '// Un catalogo general (Gral_Catalogos: PAIS, ...) por su clave: los combos guardan y buscan la clave
    Public Sub pubRellenarCboCatalogos(Combo As ComboBox, Catalogo As String, Optional Todos As Boolean = False)
        Try
            ' Both columns are Clave, so the combo shows and stores the key, while the rows are
            ' still ordered by Orden and Descripcion.
            LlenaComboClaveDescripcion(Combo, "Select Clave, Clave As Texto From Gral_Catalogos Where Catalogo = @Catalogo And Estatus = 'ACTIVO' Order By Orden, Descripcion",
                                       Todos, New SqlParameter("@Catalogo", Trim(Catalogo)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( pubRellenarCboCatalogos )")
        End Try
    End Sub

    '=============================================================================================
    '//  Procedimientos de empleados                                                           ====
    '=============================================================================================
    '// Un comando de procedimiento sobre la conexion compartida
    Private Function ComandoSP(Nombre As String) As SqlCommand
        ' The caller adds the parameters and runs the command. EjecutaSPConError disposes it,
        ' while the reader-returning functions leave it to the reader's lifetime.
        Dim Cmd As New SqlCommand(Nombre, Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        Return Cmd
    End Function

    '// Corre un procedimiento con @iError y @msg de salida: regresa {iError, msg}
    Private Function EjecutaSPConError(Cmd As SqlCommand) As String()
        ' @iError and @msg are appended after the caller's inputs, so the procedure must declare
        ' both as output parameters. Any exception during execution comes back as {"1", message}.
        ' The Finally disposes the command after the return value has been built, in every case.
        Cmd.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
        Try
            Cmd.ExecuteNonQuery()
            Return {CStr(Cmd.Parameters("@iError").Value), CStr(Cmd.Parameters("@msg").Value & "")}
        Catch ex As Exception
            Return {"1", ex.Message}
        Finally
            Cmd.Dispose()
        End Try
    End Function

    '// Lista de empleados de la empresa actual con sus filtros; los departamentos van en una tabla
    '// (columna valor) y Puesto 0 es "todos"
    Public Function NOM_SP_Empleados(Id_Sucursal As String, Nombre As String, Tipo As String, Estatus As String, dtDeptos As DataTable,
                                     NivelAdmin As String, Puesto As Integer, Cbono As Integer) As SqlDataReader
        ' dtDeptos travels as dbo.TT_Valores. The open reader is returned, so the caller must
        ' close it before other commands run on the shared connection.
        Dim Cmd = ComandoSP("NOM_SP_Empleados")
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Id_Sucursal))
        Cmd.Parameters.AddWithValue("@Nombre", Trim(Nombre))
        Cmd.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        Cmd.Parameters.AddWithValue("@Estatus", Trim(Estatus))
        Dim Deptos = Cmd.Parameters.Add("@Deptos", SqlDbType.Structured)
        Deptos.Value = dtDeptos
        Deptos.TypeName = "dbo.TT_Valores"
        Cmd.Parameters.AddWithValue("@NivelAdmin", Trim(NivelAdmin))
        Cmd.Parameters.AddWithValue("@Id_Puesto", Puesto)
        Cmd.Parameters.AddWithValue("@Cbono", Cbono)
        Return Cmd.ExecuteReader()
    End Function

    '// Asigna (1) o desasigna (2) el empleado a la empresa actual: {iError, msg}
    Public Function NOM_SP_Asigna_Emp_Emp(Entradas() As String) As String()
        ' Entradas(0) is the employee and Entradas(1) the option. CInt runs before
        ' EjecutaSPConError, so non-numeric input throws to the caller instead of coming back as
        ' {"1", msg}.
        Dim Cmd = ComandoSP("NOM_SP_Asigna_Emp_Emp")
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Empleado", CInt(Entradas(0)))
        Cmd.Parameters.AddWithValue("@iOpcion", CInt(Entradas(1)))
        Cmd.Parameters.AddWithValue("@Id_Usuario", Trim(NetVariables.Glb_Usuario))
        Return EjecutaSPConError(Cmd)
    End Function

    '// Asistencia obligatoria (1) u opcional (0) para el empleado en la empresa actual: {iError, msg}
    Public Function NOM_SP_Especifica_Asistencia_Emp(Entradas() As String) As String()
        ' Same layout as NOM_SP_Asigna_Emp_Emp: Entradas(0) is the employee and Entradas(1) the
        ' attendance flag, converted with CInt before the call.
        Dim Cmd = ComandoSP("NOM_SP_Especifica_Asistencia_Emp")
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Empleado", CInt(Entradas(0)))
        Cmd.Parameters.AddWithValue("@ChecaAsistencia", CInt(Entradas(1)))
        Cmd.Parameters.AddWithValue("@Id_Usuario", Trim(NetVariables.Glb_Usuario))
        Return EjecutaSPConError(Cmd)
    End Function

    '// Llena las colonias del codigo postal y regresa {estado, ciudad}
    Public Function GRAL_SP_Cbo_CPostal_Info(CboColonia As ComboBox, Pais As String, CPostal As String) As String()
        ' Every row adds one neighborhood, while state and city are overwritten on each row, so
        ' the last row's values are returned. No rows leave an empty combo and {"", ""}. An error
        ' is shown and the defaults are still returned.
        Dim Respuesta() As String = {"", ""}
        Try
            Dim Cmd = ComandoSP("GRAL_SP_Cbo_CPostal_Info")
            Cmd.Parameters.AddWithValue("@c_Pais", Trim(Pais))
            Cmd.Parameters.AddWithValue("@cPostal", Trim(CPostal))
            CboColonia.Items.Clear()
            Using Rs As SqlDataReader = Cmd.ExecuteReader()
                While Rs.Read()
                    CboColonia.Items.Add(Trim(Rs("Colonia") & ""))
                    Respuesta = {Trim(Rs("Estado") & ""), Trim(Rs("Ciudad") & "")}
                End While
            End Using
            If CboColonia.Items.Count > 0 Then CboColonia.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( GRAL_SP_Cbo_CPostal_Info )")
        End Try
        Return Respuesta
    End Function

    '// Cuentas de gasto del departamento de gasto del empleado, con la marca de las que tiene
    Public Function Nom_SP_CargaCuentasGtosEmpleado(Id_Empleado As Long) As SqlDataReader
        ' Returns the open reader for the employee. The caller closes it.
        Dim Cmd = ComandoSP("Nom_SP_CargaCuentasGtosEmpleado")
        Cmd.Parameters.AddWithValue("@Id_Empleado", Id_Empleado)
        Return Cmd.ExecuteReader()
    End Function

    '// Relaciona (Activo) o quita una cuenta de gasto al empleado; False si el procedimiento fallo
    Public Function NOM_SP_RegistraCuentaEmpleado(Usuario As String, Id_Empleado As Long, Nombre As String, Cve_Depto As String, Concepto As String,
                                                  Cuenta As String, Activo As Boolean, Cve_Concepto As String, Mayor As String, CtaPadre As String) As Boolean
        ' All text arguments are trimmed before sending. A non-zero iError, including the {"1",
        ' message} that EjecutaSPConError builds from an exception, is shown and returns False.
        Dim Cmd = ComandoSP("NOM_SP_RegistraCuentaEmpleado")
        Cmd.Parameters.AddWithValue("@Usuario", Trim(Usuario))
        Cmd.Parameters.AddWithValue("@Id_Empleado", Id_Empleado)
        Cmd.Parameters.AddWithValue("@Nombre", Trim(Nombre))
        Cmd.Parameters.AddWithValue("@Cve_Depto", Trim(Cve_Depto))
        Cmd.Parameters.AddWithValue("@Concepto", Trim(Concepto))
        Cmd.Parameters.AddWithValue("@Cuenta", Trim(Cuenta))
        Cmd.Parameters.AddWithValue("@Activo", Activo)
        Cmd.Parameters.AddWithValue("@Cve_Concepto", Trim(Cve_Concepto))
        Cmd.Parameters.AddWithValue("@Mayor", Trim(Mayor))
        Cmd.Parameters.AddWithValue("@CtaPadre", Trim(CtaPadre))
        Dim r = EjecutaSPConError(Cmd)
        If Val(r(0)) <> 0 Then MsgBox(r(1), MsgBoxStyle.Critical, "Error ( NOM_SP_RegistraCuentaEmpleado )")
        Return Val(r(0)) = 0
    End Function

    '=============================================================================================
    '//  Pedidos sin inventario (frmPedidosSinInvRH): procedimientos y consultas               ====
    '=============================================================================================
    '// Corre un procedimiento de pedidos con sus parametros (nombre, valor o SqlParameter, ...) y @iError/@msg
    '// de salida; regresa {iError, msg} y deja el comando para leer otras salidas
    Private Function EjecutaSPPedidos(ByVal Nombre As String, ByRef Cmd As SqlCommand, ParamArray Parametros() As Object) As String()
        ' Parametros alternates name and value. A SqlParameter is added as is, under its own name,
        ' and its paired name text is ignored. A DataTable becomes a Structured parameter.
        ' Anything else goes through AddWithValue, with Nothing sent as DBNull. Cmd is ByRef so
        ' callers can read extra output parameters afterwards. Exceptions are not caught here and
        ' reach the caller's Catch.
        Cmd = New SqlCommand(Nombre, Glb_cnnServer())
        Cmd.CommandType = CommandType.StoredProcedure
        ' The loop walks pairs: 4 elements run i = 0 and 2. An odd trailing element has no pair
        ' and is skipped.
        For i As Integer = 0 To Parametros.Length - 2 Step 2
            If TypeOf Parametros(i + 1) Is SqlParameter Then
                Cmd.Parameters.Add(Parametros(i + 1))
            ElseIf TypeOf Parametros(i + 1) Is DataTable Then
                Cmd.Parameters.Add(Parametros(i), SqlDbType.Structured).Value = Parametros(i + 1)
            Else
                ' If(x, DBNull.Value) replaces only Nothing. An empty string is still sent as "",
                ' not as null.
                Cmd.Parameters.AddWithValue(Parametros(i), If(Parametros(i + 1), DBNull.Value))
            End If
        Next
        Cmd.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 500).Direction = ParameterDirection.Output
        Cmd.ExecuteNonQuery()
        ' DBNull.ToString gives "", so a procedure that leaves @msg unset returns an empty
        ' message.
        Return {CStr(Cmd.Parameters("@iError").Value), Cmd.Parameters("@msg").Value.ToString}
    End Function

    '// Alta del encabezado: regresa {Pedido, msg, iError}
    Public Function PRO_SP_InsertaPedidosCompras(ByVal Datos() As String) As String()
        Try
            Dim Cmd As SqlCommand = Nothing
            ' Datos must hold at least 15 elements, indexes 0 to 14, in the order listed. The
            ' extra @Pedido output parameter receives the new order number from the procedure.
            Dim r = EjecutaSPPedidos("PRO_SP_InsertaPedidosCompras", Cmd,
                                     "@Id_Empresa", Datos(0), "@Id_Sucursal", Datos(1), "@Tipo", Datos(2), "@Fecha", Datos(3),
                                     "@Proveedor", Datos(4), "@Id_Cliente", Datos(5), "@Id_Comprador", Datos(6), "@CentroGastos", Datos(7),
                                     "@Id_Usuario", Datos(8), "@Solicita", Datos(9), "@Formato", Datos(10), "@Observ1", Datos(11),
                                     "@Observ2", Datos(12), "@Moneda", Datos(13), "@TCambio", Datos(14),
                                     "@Pedido", New SqlParameter("@Pedido", SqlDbType.NVarChar, 20) With {.Direction = ParameterDirection.Output})
            ' The order differs from the other pedido functions: the number comes first, then msg,
            ' then iError. On an exception the result is {"", message, "1"}.
            Return {Cmd.Parameters("@Pedido").Value.ToString, r(1), r(0)}
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( PRO_SP_InsertaPedidosCompras )")
            Return {"", ex.Message, "1"}
        End Try
    End Function

    '// Cambios al encabezado (Datos(29) = pedido): regresa {iError, msg}
    Public Function PRO_SP_ModificaPedidosCompras(ByVal Datos() As String) As String()
        Try
            ' Passing Nothing for Cmd discards the command after the call. Only indexes 0, 1, 2,
            ' 4, 5, 6, 9, 14, 15 and 29 are sent, but Datos must still have at least 30 elements
            ' because index 29 is read.
            Return EjecutaSPPedidos("PRO_SP_ModificaPedidosCompras", Nothing,
                                    "@Id_Empresa", Datos(0), "@Id_Sucursal", Datos(1), "@Proveedor", Datos(2), "@Fecha", Datos(4),
                                    "@CentroGastos", Datos(5), "@Id_Usuario", Datos(6), "@Observ1", Datos(9), "@Moneda", Datos(14),
                                    "@TCambio", Datos(15), "@Pedido", Datos(29))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( PRO_SP_ModificaPedidosCompras )")
            Return {"1", ex.Message}
        End Try
    End Function

    '// Reemplaza los renglones y los impuestos del pedido y recalcula sus totales
    Public Function PRO_SP_ModificaDetallePedidosSinInv(ByVal Detalle As DataTable, ByVal Impuestos As DataTable, ByVal Pedido As String) As Boolean
        Try
            ' Detalle and Impuestos both travel as Structured parameters. A non-zero iError is
            ' shown with the procedure's message, and the function returns False.
            Dim r = EjecutaSPPedidos("PRO_SP_ModificaDetallePedidosSinInv", Nothing, "@Detalle", Detalle, "@Impuestos", Impuestos,
                                     "@Pedido", Pedido, "@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa), "@Id_Usuario", NetVariables.Glb_Id_Usuario)
            If Val(r(0)) <> 0 Then MsgBox(r(1), MsgBoxStyle.Critical, "Pedido De Compras")
            Return Val(r(0)) = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( PRO_SP_ModificaDetallePedidosSinInv )")
            Return False
        End Try
    End Function

    '// Borra (estatus Eliminado) un pedido en captura: regresa {iError, msg}
    Public Function PRO_SP_EliminaPedidosCompras(ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Pedido As String) As String()
        Return PedidoPorClave("PRO_SP_EliminaPedidosCompras", Id_Empresa, Id_Sucursal, Pedido)
    End Function

    '// Cancela un pedido: regresa {iError, msg}
    Public Function PRO_SP_CancelaPedidosCompras(ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Pedido As String) As String()
        Return PedidoPorClave("PRO_SP_CancelaPedidosCompras", Id_Empresa, Id_Sucursal, Pedido)
    End Function

    '// Actualiza (pasa a orden) un pedido autorizado
    Public Function PRO_SP_ActualizaPedidosComprasSinInv(ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Pedido As String) As Boolean
        ' The procedure's error message is shown here, and the result becomes True only for iError
        ' 0.
        Dim r = PedidoPorClave("PRO_SP_ActualizaPedidosComprasSinInv", Id_Empresa, Id_Sucursal, Pedido)
        If Val(r(0)) <> 0 Then MsgBox(r(1), MsgBoxStyle.Critical, "Actualizar Pedido")
        Return Val(r(0)) = 0
    End Function

    ''' <summary>
    ''' Shared by delete, cancel and update. Every argument is trimmed, and the current user Id is
    ''' added. An exception is shown with the procedure's name in the title and returned as {"1",
    ''' message}.
    ''' </summary>
    Private Function PedidoPorClave(ByVal Nombre As String, ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Pedido As String) As String()
        Try
            Return EjecutaSPPedidos(Nombre, Nothing, "@Id_Empresa", Trim(Id_Empresa), "@Id_Sucursal", Trim(Id_Sucursal),
                                    "@Pedido", Trim(Pedido), "@Id_Usuario", NetVariables.Glb_Id_Usuario)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( " & Nombre & " )")
            Return {"1", ex.Message}
        End Try
    End Function

    '// Regenera las cuentas contables de gastos depuradas de un empleado; Cuentas = cuantas
    Public Function NOM_SP_RegeneraCuentasGtosEmpleado(ByVal Id_Empleado As Long, ByRef Cuentas As Integer) As Boolean
        Try
            Dim Cmd As SqlCommand = Nothing
            Cmd = New SqlCommand("NOM_SP_RegeneraCuentasGtosEmpleado", Glb_cnnServer())
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.Parameters.AddWithValue("@Id_Empleado", Id_Empleado)
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
            Cmd.Parameters.Add("@Cuentas", SqlDbType.Int).Direction = ParameterDirection.Output
            Cmd.ExecuteNonQuery()
            ' Cuentas is assigned only after the procedure succeeds. On an exception, including a
            ' null @Cuentas that CInt cannot convert, it keeps the caller's value and False is
            ' returned.
            Cuentas = CInt(Cmd.Parameters("@Cuentas").Value)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( NOM_SP_RegeneraCuentasGtosEmpleado )")
            Return False
        End Try
    End Function

    '// Registra una solicitud de autorizacion: regresa {iError, msg, Id_Autorizacion}
    Public Function COM_SP_InsertaHistorialAutorizaciones(ByVal Movimiento As String, ByVal Tabla As String, ByVal Mensaje As String,
                                                          ByVal TipoAutorizacion As String, ByVal Solicita As Object, ByVal Autoriza As Object,
                                                          ByVal DeptoAutoriza As String) As String()
        Try
            Dim Cmd As SqlCommand = Nothing
            ' Solicita and Autoriza are Object, so Nothing reaches the procedure as DBNull. The
            ' output @Id_Autorizacion is read through the Cmd returned ByRef.
            Dim r = EjecutaSPPedidos("COM_SP_InsertaHistorialAutorizaciones", Cmd, "@Movimiento", Movimiento, "@Tabla", Tabla,
                                     "@Mensaje", Mensaje, "@TipoAutorizacion", TipoAutorizacion, "@Solicita", Solicita,
                                     "@Autoriza", Autoriza, "@DeptoAutoriza", DeptoAutoriza, "@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa),
                                     "@Id_Autorizacion", New SqlParameter("@Id_Autorizacion", SqlDbType.Int) With {.Direction = ParameterDirection.Output})
            ' Order is {iError, msg, Id_Autorizacion}. On an exception the Id is "0".
            Return {r(0), r(1), Cmd.Parameters("@Id_Autorizacion").Value.ToString}
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( COM_SP_InsertaHistorialAutorizaciones )")
            Return {"1", ex.Message, "0"}
        End Try
    End Function

    '// Reemplaza los renglones del pedido con la nomina de Microsip (Nomina_Id) ya importada
    Public Function NOM_SP_CargaDetallePedidosMicrosipRH(ByVal Pedido As String, ByVal Nomina_Id As Integer) As Boolean
        Try
            ' The order and payroll are scoped to the current company and user. A non-zero iError
            ' is shown before False is returned.
            Dim r = EjecutaSPPedidos("NOM_SP_CargaDetallePedidosMicrosipRH", Nothing, "@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa),
                                     "@Pedido", Trim(Pedido), "@Nomina_Id", Nomina_Id, "@Id_Usuario", NetVariables.Glb_Id_Usuario)
            If Val(r(0)) <> 0 Then MsgBox(r(1), MsgBoxStyle.Critical, "Cargar Nomina")
            Return Val(r(0)) = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( NOM_SP_CargaDetallePedidosMicrosipRH )")
            Return False
        End Try
    End Function

    '// Un dato del pedido: ESTATUS, AUTORIZADO (TempAutorizado) o ESTATUSIMP
    Public Function DameValorPedido(ByVal Pedido As String, ByVal Campo As String) As String
        Dim Columna As String = Nothing
        ' The column is chosen from a fixed set, never from the argument text, so only these three
        ' names can reach the SQL string. Any other Campo returns "" without querying.
        Select Case UCase(Trim(Campo))
            Case "ESTATUS" : Columna = "Estatus"
            Case "AUTORIZADO" : Columna = "TempAutorizado"
            Case "ESTATUSIMP" : Columna = "EstatusImp"
        End Select
        If Columna Is Nothing Then Return ""
        Dim Cmd As New SqlCommand("Select Coalesce(" & Columna & ",'') From Pedidos Where Id_Empresa = @Id_Empresa And Pedido = @Pedido", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Pedido", Trim(Pedido))
        ' Coalesce turns a null column into "", and a missing order makes ExecuteScalar return
        ' Nothing. Both cases return "".
        Return Trim(Cmd.ExecuteScalar() & "")
    End Function

    Public Function DameFechaPedido(ByVal Pedido As String) As Date
        ' The date of the order within the current company, converted with CDate.
        Dim Cmd As New SqlCommand("Select Fecha From Pedidos Where Id_Empresa = @Id_Empresa And Pedido = @Pedido", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Pedido", Trim(Pedido))
        Return CDate(Cmd.ExecuteScalar())
    End Function

    '// Marca el pedido como impreso
    Public Function ActualizaEstatusImpresionPedido(ByVal Pedido As String) As Boolean
        Try
            Dim Cmd As New SqlCommand("Update Pedidos Set EstatusImp = 'SI' Where Id_Empresa = @Id_Empresa And Pedido = @Pedido", Glb_cnnServer())
            Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
            Cmd.Parameters.AddWithValue("@Pedido", Trim(Pedido))
            ' True only when a row of the current company was updated. False when no order matched
            ' or on an error.
            Return Cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error ( ActualizaEstatusImpresionPedido )")
            Return False
        End Try
    End Function

    '// Nombre del proveedor; Tipo PROVEEDOR o ACREEDOR lo busca solo entre esos (otro tipo, como el
    '// del pedido, no filtra). Deja su estatus y RFC en Glb_EstatusProveedor/Glb_RfcProveedor
    Public Function TraeProveedor(ByVal Proveedor As String, ByVal Rfc As String, ByVal Tipo As String) As String
        ' Both globals are cleared first, so a failed lookup leaves them empty instead of holding
        ' the previous supplier's data.
        NetVariables.Glb_EstatusProveedor = ""
        NetVariables.Glb_RfcProveedor = ""
        ' When Tipo is PROVEEDOR or ACREEDOR the Not In test is false, so the row must have that
        ' Tipo. Any other value makes the test true and skips the type filter; for example,
        ' "GASTOS" matches suppliers of every type. The Rfc condition is appended only when Rfc is
        ' not blank.
        Dim Cmd As New SqlCommand("Select Nombre, Estatus, Rfc From Proveedores Where Id_Empresa = @Id_Empresa And Proveedor = @Proveedor" &
                                  " And (@Tipo Not In ('PROVEEDOR', 'ACREEDOR') Or Tipo = @Tipo)" & IIf(Trim(Rfc) <> "", " And Rfc = @Rfc", ""), Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(NetVariables.Glb_Id_Empresa))
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
        Cmd.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        ' @Rfc is always added, even when the query does not use it, which the server accepts.
        ' Only the first matching row is read.
        Cmd.Parameters.AddWithValue("@Rfc", Trim(Rfc))
        Using Dr = Cmd.ExecuteReader()
            If Not Dr.Read() Then Return ""
            NetVariables.Glb_EstatusProveedor = Trim(Dr("Estatus") & "")
            NetVariables.Glb_RfcProveedor = Trim(Dr("Rfc") & "")
            Return Trim(Dr("Nombre") & "")
        End Using
    End Function

    '// Los renglones del departamento llevan el empleado como sublibro (DeptosCompra.UsaSublibro)
    Public Function UsarSublibroEmpleado(ByVal Depto As String) As Boolean
        ' Max over all rows of the department, with Coalesce giving 0 when none exists. The result
        ' is True only when that maximum is exactly 1.
        Dim Cmd As New SqlCommand("Select Coalesce(Max(UsaSublibro),0) From DeptosCompra Where Depto = @Depto", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Depto", Trim(Depto))
        Return CInt(Cmd.ExecuteScalar()) = 1
    End Function

    '// Departamentos de compras de un tipo de pedido; Todos agrega "TODOS" al inicio
    Public Sub CargaDeptosPedidos_SinInventariar(ByVal Combo As ComboBox, ByVal Todos As Boolean, ByVal Tipo As String)
        ' Only departments with Estatus = 1 for the given order type are added, as plain trimmed
        ' strings rather than a bound table.
        Dim Cmd As New SqlCommand("Select Depto From DeptosCompra Where Tipo = @Tipo And Estatus = 1 Order By Depto", Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        Combo.Items.Clear()
        If Todos Then Combo.Items.Add("TODOS")
        Using Dr = Cmd.ExecuteReader()
            While Dr.Read()
                Combo.Items.Add(Trim(Dr("Depto")))
            End While
        End Using
    End Sub

    '// Usuarios activos (Id, Nombre) para escoger quien solicita
    Public Sub CargaNombreUsuario(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        ' The query has no @Permiso. LlenaComboUsuarios still adds one with an empty value, which
        ' the server ignores.
        LlenaComboUsuarios(Combo, "Select Id, Nombre From Gob_Usuarios Where Estatus = 1 Order By Nombre", "")
    End Sub

    '// Usuarios con el permiso dado (Gob_Usuarios_Permisos) y correo, a quienes se pide la autorizacion
    Public Sub CargaSupervisoresconPermiso(ByVal Combo As ComboBox, ByVal Permiso As String)
        ' Only active users who hold the permission with Estatus = 1 and have a non-empty email
        ' are listed, sorted by name.
        LlenaComboUsuarios(Combo, "Select U.Id, U.Nombre From Gob_Usuarios U Inner Join Gob_Usuarios_Permisos P On P.Usuario = U.Usuario " &
                                  "Where P.Permiso = @Permiso And P.Estatus = 1 And U.Estatus = 1 And U.Correo <> '' Order By U.Nombre", Permiso)
    End Sub

    Private Sub LlenaComboUsuarios(ByVal Combo As ComboBox, ByVal Sql As String, ByVal Permiso As String)
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(Sql, Glb_cnnServer())
            da.SelectCommand.Parameters.AddWithValue("@Permiso", Trim(Permiso))
            da.Fill(dt)
        End Using
        Combo.DataSource = dt
        Combo.DisplayMember = "Nombre"
        Combo.ValueMember = "Id"
    End Sub

    '// Usuario (clave de acceso) de un Id de Gob_Usuarios
    Public Function PubTraer_Usuario_de_Id(ByVal Id As Object) As String
        Dim Cmd As New SqlCommand("Select Usuario From Gob_Usuarios Where Id = @Id", Glb_cnnServer())
        ' AddWithValue infers the SQL type from the runtime type of Id, so a numeric Id and a
        ' numeric text both work against the Id column.
        Cmd.Parameters.AddWithValue("@Id", Id)
        ' No matching user makes ExecuteScalar return Nothing, which becomes "" after the
        ' concatenation.
        Return Trim(Cmd.ExecuteScalar() & "")
    End Function

End Module

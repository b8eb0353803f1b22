' Shares session state through public fields, and provides helpers that query the database through
' Conexiones.Glb_cnnServer(). Every query is parameterized and filtered by glb_usuario_hosting, so
' results stay within the current hosting user's rows. The deletion checks add up counts of rows
' that reference a player or field. DameJuegosEquipoTemporada counts one team's games in a season.
' RellenaEquiposTemporada fills a ComboBox with that season's teams. Global_cargar_datos_huesped
' copies one guest row into the glb_*huesped fields. Each routine handles its own errors by
' showing a MsgBox and returning a fallback value rather than throwing.
Imports System.Globalization

Module Software_Variables_Publicas
    ''' <summary>
    ''' Captured once, when the module is first initialized, from the culture name of the current
    ''' thread (for example "es-MX"); later culture changes are not reflected here.
    ''' </summary>
    Public glb_cultura_pc                          As String = CultureInfo.CurrentCulture.Name.ToString
    ''' <summary>
    ''' Global_cargar_datos_huesped fills these guest fields and clears them to empty strings at the
    ''' start of every call.
    ''' </summary>
    Public glb_huesped                             As String
    Public glb_nombre_huesped                      As String
    Public glb_huesped_cliente_relacionado         As String
    Public glb_tel_celular_huesped                 As String
    Public glb_email_facturas_huesped              As String
    Public glb_estatus_cliente                     As String
    Public glb_estatus_huesped                     As String
    Public glb_temporada                           As String
    ''' <summary>
    ''' The action codes and flags from here down are not read or written by any routine in this
    ''' module; other code shares them only because they are public.
    ''' </summary>
    Public glb_accion_temporadas                   As Integer
    Public glb_accion_equipos                      As Integer
    Public glb_accion_cedulas                      As Integer
    Public glb_accion_partidos                     As Integer
    Public glb_equipo_deportivo                    As String
    Public glb_nombre_equipo_deportivo             As String
    Public glb_estatus_equipo_deportivo            As String
    Public glb_agrego_equipo_deportivo             As Boolean
    Public glb_jugador                             As String
    Public glb_nombre_jugador                      As String
    Public glb_curp_jugador                        As String
    Public glb_estatus_jugador                     As String
    Public glb_modifico_liga_jugador               As Boolean
    Public glb_deporte_jugador                     As String
    Public glb_deporte_temporada                   As String
    Public glb_agrego_jugador                      As Boolean
    Public glb_modifico_jugador                    As Boolean
    Public glb_agrego_cuerpo_tecnico               As Boolean
    Public glb_modifico_cuerpo_tecnico             As Boolean
    Public glb_checa_nueva_liga                    As Boolean
    Public glb_liga_jugador_new                    As String

    ''' <summary>
    ''' Returns the total number of rows in six tables that refer to the player, across team
    ''' rosters, cedulas, batting and pitching details, coaching staff and credentials. A result of
    ''' 0 means nothing references the player. Any other number is the sum across tables: for
    ''' example, 2 roster rows plus 3 batting rows returns 5.
    ''' </summary>
    Public Function JugadorSePuedeEliminar(ByVal VarJugador As String) As Integer
        On Error GoTo ErrorHandler

        Dim Sql As String = ""
        Dim Cuenta As Integer

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   equipos_jugadores "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        ' Each of the six blocks builds its own command on the shared connection, trims both
        ' parameters so padded keys still match, and disposes the command before the next query.
        Dim MiComando    As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        ' ExecuteScalar returns the single count column of the one aggregate row, so each block
        ' adds that table's count to the running total.
        Cuenta = Cuenta + CInt(MiComando.ExecuteScalar)
        MiComando.Dispose()
        Sql = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   cedulas_jugadores "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        Dim MiComando2   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando2.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando2.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando2.ExecuteScalar)
        MiComando2.Dispose()
        Sql = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   juegos_softbol_beisbol_bateo_det    "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        Dim MiComando3   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando3.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando3.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando3.ExecuteScalar)
        MiComando3.Dispose()
        Sql = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   juegos_softbol_beisbol_pitcheo_det  "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        Dim MiComando4   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando4.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando4.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando4.ExecuteScalar)
        MiComando4.Dispose()
        Sql = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   equipos_cuerpo_tecnico              "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        Dim MiComando5   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando5.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando5.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando5.ExecuteScalar)
        MiComando5.Dispose()
        Sql = ""

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta      "
        Sql = Sql & " From   jugadores_credenciales              "
        Sql = Sql & " Where  jugador = @jugador"
        Sql = Sql & " And    glb_usuario_hosting = @usuario_hosting"

        Dim MiComando6   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando6.Parameters.AddWithValue("@jugador", Trim(VarJugador))
        MiComando6.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando6.ExecuteScalar)
        MiComando6.Dispose()
        Sql = ""

        ' Return exits before the handler label, so a successful run never reaches the error
        ' branch.
        Return Cuenta

ErrorHandler:

        ' On any failure the result is 1, so a failed check looks like "still referenced" and not
        ' like "free to delete".
        JugadorSePuedeEliminar = 1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( JugadorSePuedeEliminar )")
    End Function

    ''' <summary>
    ''' Works the same way as JugadorSePuedeEliminar but checks only the juegos table: a nonzero
    ''' count means games still use the field. Errors also return 1.
    ''' </summary>
    Public Function CampoSePuedeEliminar(ByVal VarCampo As String) As Integer
        On Error GoTo ErrorHandler

        Dim Sql As String = ""
        Dim Cuenta As Integer

        Sql = Sql & " Select CoalEsce(Count(*),0) As cuenta  "
        Sql = Sql & " From juegos "
        Sql = Sql & " Where campo  = @campo   "
        Sql = Sql & " And glb_usuario_hosting = @usuario_hosting"

        Dim MiComando As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        MiComando.Parameters.AddWithValue("@campo", Trim(VarCampo))
        MiComando.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Cuenta = Cuenta + CInt(MiComando.ExecuteScalar)
        MiComando.Dispose()

        Return Cuenta

ErrorHandler:

        CampoSePuedeEliminar = 1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( CampoSePuedeEliminar )")
    End Function

    ''' <summary>
    ''' Counts games in the season where the team played as home or visitor. A game counts once even
    ''' if both sides match, because the OR is tested per row.
    ''' </summary>
    Public Function DameJuegosEquipoTemporada(ByVal VarTemporada As String,
                                              ByVal VarEquipo As String) As Integer
        On Error GoTo ErrorHandler

        Dim Sql As String
        Dim Juegos As Integer

        Sql = ""
        Sql = Sql & " Select "
        Sql = Sql & " coalesce(count(*), 0) As juegos "
        Sql = Sql & " From juegos j  "
        Sql = Sql & " Where (j.equipo_local = @equipo Or   "
        Sql = Sql & " j.equipo_visitante    = @equipo)     "
        Sql = Sql & " And j.temporada       = @temporada   "
        Sql = Sql & " And j.glb_usuario_hosting = @usuario_hosting"
        Juegos = 0

        Dim Micmd As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        Micmd.Parameters.AddWithValue("@equipo", Trim(VarEquipo))
        Micmd.Parameters.AddWithValue("@temporada", Trim(VarTemporada))
        Micmd.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Dim DrSql As SqlClient.SqlDataReader = Micmd.ExecuteReader()

        ' An aggregate without GROUP BY yields one row, so this branch is the normal path; the
        ' fallback below returns 0.
        If DrSql.HasRows() Then
            DrSql.Read()
            Juegos = Valor_Int(DrSql.Item("juegos"))
            DrSql.Close()
            Micmd.Dispose()
            Return Juegos
        End If
        DrSql.Close()
        Micmd.Dispose()
        Return 0

ErrorHandler:

        ' An error also returns 0, so a caller cannot tell a failure from a team with no games.
        DameJuegosEquipoTemporada = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameJuegosEquipoTemporada )")
    End Function

    Public Sub RellenaEquiposTemporada(ByVal ComboEquipos As ComboBox, ByVal VarTemporada As String)
        On Error GoTo ErrorHandler

        Dim BuscaTabla    As SqlClient.SqlDataReader
        Dim SumaSql       As SqlClient.SqlCommand
        Dim Sql           As String

        Sql = ""
        Sql = Sql & " Select    "
        Sql = Sql & " E.equipo, "
        Sql = Sql & " E.nombre, "
        Sql = Sql & " T.temporada,  "
        Sql = Sql & " E.deporte,    "
        Sql = Sql & " E.estatus,    "
        ' The correlated subquery counts each team's games as home or visitor without a season
        ' filter. The juegos column is not used when building the items.
        Sql = Sql & " (Select coalesce(count(*),0) from juegos J    "
        Sql = Sql & " Where (J.equipo_local = E.equipo     "
        Sql = Sql & " Or J.equipo_visitante = E.equipo )) as juegos "
        Sql = Sql & " from temporadas_equipos T, equipos E "
        Sql = Sql & " Where T.equipo    = E.equipo         "
        Sql = Sql & " And T.temporada   = @temporada "
        Sql = Sql & " And E.glb_usuario_hosting   = @usuario_hosting"

        ComboEquipos.Items.Clear()
        ComboEquipos.Items.Add("TODOS")
        SumaSql = New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        SumaSql.Parameters.AddWithValue("@temporada", Trim(VarTemporada))
        SumaSql.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        BuscaTabla = SumaSql.ExecuteReader()
        If BuscaTabla.HasRows() Then
            While BuscaTabla.Read()
                ' Team codes are left-padded with zeros to five characters, so team "12" named
                ' "Tigres" becomes "00012 - Tigres".
                ComboEquipos.Items.Add(Trim(BuscaTabla!equipo).PadLeft(5, "0"c) & " - " & Trim(BuscaTabla("nombre")))
            End While
        End If
        BuscaTabla.Close()
        SumaSql.Dispose()
        Exit Sub

ErrorHandler:

        ' The dialog title says RellenaGrid, not the name of this routine.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGrid )")
    End Sub


    ''' <summary>
    ''' Loads the guest whose huesped key matches VarCliente into the shared glb_*huesped fields.
    ''' Returns True when found and False otherwise.
    ''' </summary>
    Public Function Global_cargar_datos_huesped(ByVal VarCliente As String) As Boolean
        On Error GoTo errorhandler

        Dim Sql As String
        Sql = ""
        Sql = Sql + " Select             "
        Sql = Sql + " hh.huesped,        "
        Sql = Sql + " hh.nombre,         "
        Sql = Sql + " hh.cliente,        "
        Sql = Sql + " hh.email_facturas, "
        Sql = Sql + " hh.tel_celular,    "
        Sql = Sql + " hh.estatus         "
        Sql = Sql + " From   hotel_huespedes hh  "
        Sql = Sql + " Where  hh.huesped  = @huesped"
        Sql = Sql + " And    hh.glb_usuario_hosting = @usuario_hosting"
        Dim mycmd   As New SqlClient.SqlCommand(Sql, Conexiones.Glb_cnnServer())
        mycmd.Parameters.AddWithValue("@huesped", Trim(VarCliente))
        mycmd.Parameters.AddWithValue("@usuario_hosting", Trim(glb_usuario_hosting))
        Dim DrSql = mycmd.ExecuteReader()

        ' Resetting before reading ensures a missing guest never leaves values from an earlier
        ' lookup in the globals.
        glb_huesped                      = ""
        glb_nombre_huesped               = ""
        glb_huesped_cliente_relacionado  = ""
        glb_tel_celular_huesped          = ""
        glb_email_facturas_huesped       = ""
        glb_estatus_huesped              = ""
        ' Setting the return value here makes the not-found path end with False, because the Exit
        ' Function below does not assign it again.
        Global_cargar_datos_huesped      = False
        If DrSql.HasRows() Then
            DrSql.Read()
            ' Only the first row is read; if several rows shared the key, the others would be
            ' ignored.
            glb_huesped                      = Trim(DrSql.Item("huesped"))
            glb_nombre_huesped               = Trim(DrSql.Item("nombre"))
            glb_huesped_cliente_relacionado  = Trim(DrSql.Item("cliente"))
            glb_tel_celular_huesped          = Trim(DrSql.Item("tel_celular"))
            glb_email_facturas_huesped       = Trim(DrSql.Item("email_facturas"))
            glb_estatus_huesped              = Trim(DrSql.Item("estatus"))
            DrSql.Close()
            mycmd.Dispose()
            Return True
        End If
        DrSql.Close()
        mycmd.Dispose()
        ' When no row matches, every field except the name stays empty. The name gets a visible
        ' placeholder that screens can show as-is.
        glb_nombre_huesped = "HUESPED NO LOCALIZADO"

        Exit Function
errorhandler:
        ' On error the globals may be partly filled, depending on how far the reads got before the
        ' failure.
        Global_cargar_datos_huesped = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los datos del huesped")
    End Function

End Module

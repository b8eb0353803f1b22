Partial Module VOficina

    '-----------------------------------------------------------------------------
    ' ( 4 - Actualiza Precio en AlimCostosMen )
    '-----------------------------------------------------------------------------
    Function ActualizaAlimCostoMes(ByVal Año As String, ByVal Mes As String, ByVal Articulo As String, ByVal Costo As String, ByVal Estatus As String, ByVal Transa As SqlClient.SqlTransaction) As Boolean

        ' Any exception jumps to MalActAlimCosMen, which shows the error text and returns False;
        ' the success path returns before it reaches the label.
        On Error GoTo MalActAlimCosMen

        Dim Sql As String

        ' Rows are matched on year, month and article together; when none matches, ExecuteNonQuery
        ' affects zero rows and the function still returns True, because the count is not checked.
        Sql = ""
        Sql = Sql & " Update AlimCostos "
        Sql = Sql & " Set Costo  = @Costo,"
        Sql = Sql & " Estatus    = @Estatus  "
        Sql = Sql & " Where Año  = @Ano      "
        Sql = Sql & " And Mes    = @Mes      "
        Sql = Sql & " And Articulo = @Articulo"

        ' The command joins the caller's transaction Transa, so the update commits or rolls back
        ' with it; Glb_cnnServer() has to return the connection that transaction was opened on, or
        ' ADO.NET throws and the error path runs.
        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer(), Transa)
        ' FormatNumber fixes four decimals and turns digit grouping off, so a Costo of 1234.5 is
        ' sent as the text 1234.5000 rather than 1,234.5000, which SQL Server could not convert to
        ' a number.
        Comando.Parameters.AddWithValue("@Costo", FormatNumber(Costo, 4, TriState.UseDefault, TriState.UseDefault, TriState.False))
        Comando.Parameters.AddWithValue("@Estatus", Trim(Estatus))
        Comando.Parameters.AddWithValue("@Ano", Trim(Año))
        Comando.Parameters.AddWithValue("@Mes", Trim(Mes))
        Comando.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Comando.ExecuteNonQuery()
        ' This global flag is set only after the update has run without error.
        glb_actualiza_costos_todos = True

        Return True

' On the error path the function value becomes False, and the message box names this function.
MalActAlimCosMen:

        glb_actualiza_vista_columnas_todos = False
        ActualizaAlimCostoMes = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ActualizaAlimCostoMes )")

    End Function

    '-----------------------------------------------------------------------------------------
    'Elimina Costos de Alimentos del Mes
    '-----------------------------------------------------------------------------------------
    Function EliminaCostosMensualesAlimentos(ByVal Año As String, ByVal Mes As String) As Boolean

        On Error GoTo ErrDelCos

        Dim Sql As String
        Sql = ""
        ' One statement removes the cost of every article for the given year and month; zero
        ' matching rows is not an error and still returns True.
        Sql = Sql & " Delete AlimCostos "
        Sql = Sql & " Where  Año = @Ano  "
        Sql = Sql & " And    Mes = @Mes  "

        ' No transaction is passed, so the delete commits on its own; while a local transaction is
        ' pending on the shared connection, ADO.NET rejects a command without it and the error
        ' path returns False.
        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Ano", Trim(Año))
        Comando.Parameters.AddWithValue("@Mes", Trim(Mes))
        Comando.ExecuteNonQuery()
        Return True

ErrDelCos:

        EliminaCostosMensualesAlimentos = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( EliminaCostosMensualesAlimentos )")


    End Function

    '-----------------------------------------------------------------------------------------
    'Agrega Vacas de Ordeña Sin Embargo es en Alimentacion Diaria
    '-----------------------------------------------------------------------------------------
    Public Function AgregarCorral(ByVal Fecha As String, ByVal Corral As String, ByVal Vacas As String, ByVal Porcentaje As String,
                                  ByVal Fum As String, ByVal Usuario As String) As Integer

        On Error GoTo ErrorAgr

        ' Holds the affected-row count that becomes the return value, 1 when the row is inserted.
        Dim Registros As Integer
        Dim Sql As String


        Sql = ""
        ' Each call inserts one row into AlimentacionDiaria; the Vacas argument is stored in the
        ' Noanimales column, and every value is sent as trimmed text for SQL Server to convert to
        ' the column types.
        Sql = Sql & " Insert Into   "
        Sql = Sql & " AlimentacionDiaria    "
        Sql = Sql & " (Fecha,       "
        Sql = Sql & " Corral,       "
        Sql = Sql & " Noanimales,   "
        Sql = Sql & " Porcentaje,   "
        Sql = Sql & " Fum,          "
        Sql = Sql & " Id_usuario )  "
        Sql = Sql & " Values        "
        Sql = Sql & " (@Fecha,   "
        Sql = Sql & " @Corral,   "
        Sql = Sql & " @Vacas,    "
        Sql = Sql & " @Porcentaje,"
        Sql = Sql & " @Fum,      "
        Sql = Sql & " @Usuario)  "

        ' Like EliminaCowsum, this runs outside any transaction and commits immediately.
        Dim Comando3 As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando3.Parameters.AddWithValue("@Fecha", Trim(Fecha))
        Comando3.Parameters.AddWithValue("@Corral", Trim(Corral))
        Comando3.Parameters.AddWithValue("@Vacas", Trim(Vacas))
        Comando3.Parameters.AddWithValue("@Porcentaje", Trim(Porcentaje))
        Comando3.Parameters.AddWithValue("@Fum", Trim(Fum))
        Comando3.Parameters.AddWithValue("@Usuario", Trim(Usuario))
        Registros = Comando3.ExecuteNonQuery

        AgregarCorral = Registros
        Exit Function

ErrorAgr:

        ' On error the function value was never assigned, so it keeps the Integer default and the
        ' caller receives 0 after the message box.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( AgregarCorral )")
        Return AgregarCorral

    End Function


    '-----------------------------------------------------------------------------------------
    'Agrega Alimentos a las tablas de AlimentacionKpi
    '-----------------------------------------------------------------------------------------
    Public Function AgregarAlimentoBook(ByVal Grupo As String, ByVal Ingrediente As String, ByVal Peso As String,
                                    ByVal Fum As String, ByVal Tabla As String, ByVal Transa As SqlClient.SqlTransaction) As Integer

        On Error GoTo ErrAgregar

        Dim Registros As Integer
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Insert Into   "

        ' The match is exact and case-sensitive after trimming: only PRUEBA targets the trial
        ' table AlimCargaBookPrueba, and any other value, blank included, writes to AlimCargaBook.
        If Trim(Tabla) = "PRUEBA" Then
            Sql = Sql & " AlimCargaBookPrueba       "
        Else
            Sql = Sql & " AlimCargaBook             "
        End If

        Sql = Sql & " (Grupo,       "
        Sql = Sql & " Ingrediente,  "
        Sql = Sql & " Peso,         "
        Sql = Sql & " Fum,          "
        Sql = Sql & " Id_usuario )  "
        Sql = Sql & " Values        "
        Sql = Sql & " (@Grupo,       "
        Sql = Sql & " @Ingrediente,  "
        Sql = Sql & " @Peso,         "
        Sql = Sql & " @Fum,          "
        Sql = Sql & " @Usuario)   "

        ' The insert is enlisted in Transa, so a set of ingredient rows written through repeated
        ' calls commits or rolls back together with the caller's transaction.
        Dim Comando3 As New SqlClient.SqlCommand(Sql, Glb_cnnServer(), Transa)
        Comando3.Parameters.AddWithValue("@Grupo", Trim(Grupo))
        Comando3.Parameters.AddWithValue("@Ingrediente", Trim(Ingrediente))
        Comando3.Parameters.AddWithValue("@Peso", Trim(Peso))
        Comando3.Parameters.AddWithValue("@Fum", Trim(Fum))
        ' The user id comes from the global Glb_Usuario, not from an argument of this function.
        Comando3.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
        Registros = Comando3.ExecuteNonQuery

        AgregarAlimentoBook = Registros
        Exit Function

ErrAgregar:

        ' Assigning False to the Integer result stores 0, so an error returns 0 where a successful
        ' insert returns 1.
        AgregarAlimentoBook = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( AgregarAlimentoBook )")
        Return AgregarAlimentoBook

    End Function

    '-----------------------------------------------------------------------------
    ' Se Respalda la Tabla de Corrales en CorralesDet
    '-----------------------------------------------------------------------------
    Function RespaldoCorrales(ByVal Fecha As String) As Boolean

        On Error GoTo ErrResp

        Dim Sql As String

        Sql = ""
        ' The old snapshot for this date is deleted first, so running the backup twice for the
        ' same Fecha replaces the rows instead of duplicating them.
        Sql = Sql & " Delete CorralesDet Where Fecha = @Fecha"
        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Fecha", Trim(Fecha))
        Comando.ExecuteNonQuery()

        ' Every row of Corrales is copied and stamped with the given Fecha; Fum and id_usuario are
        ' carried over unchanged from Corrales.
        Sql = ""
        Sql = Sql & " Insert Into   "
        Sql = Sql & " CorralesDet(  "
        Sql = Sql & " Fecha,        "
        Sql = Sql & " Corral,       "
        Sql = Sql & " Grupo,        "
        Sql = Sql & " Descripcion,  "
        Sql = Sql & " Porcentaje,   "
        Sql = Sql & " porctarde,    "
        Sql = Sql & " fum,          "
        Sql = Sql & " id_usuario,   "
        Sql = Sql & " orden )       "
        Sql = Sql & " Select        "
        Sql = Sql & " @Fecha As Fecha,"
        Sql = Sql & " Corral,       "
        Sql = Sql & " Grupo,        "
        Sql = Sql & " Descripcion,  "
        Sql = Sql & " Porcentaje,   "
        Sql = Sql & " porctarde,    "
        Sql = Sql & " Fum,  "
        Sql = Sql & " id_usuario,   "
        Sql = Sql & " orden         "
        Sql = Sql & " From Corrales "

        ' The delete and this insert run as two separate commands with no transaction, so if the
        ' insert fails the date is left with no rows in CorralesDet.
        Dim Comando1 As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando1.Parameters.AddWithValue("@Fecha", Trim(Fecha))
        Comando1.ExecuteNonQuery()

        Return True

ErrResp:

        RespaldoCorrales = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (RespaldoCorrales)")


    End Function

    '-----------------------------------------------------------------------------------------
    'Elimina Dia De Cowsum
    '-----------------------------------------------------------------------------------------
    Public Function EliminaCowsum(ByVal Fecha As String) As Boolean

        On Error GoTo ErrDel

        Dim Sql As String

        Sql = ""
        ' Clears all AlimentacionDiaria rows of that date, the rows AgregarCorral inserts one
        ' corral at a time; it returns True even when none existed.
        Sql = Sql & " Delete AlimentacionDiaria Where Fecha = @Fecha"
        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Fecha", Trim(Fecha))
        Comando.ExecuteNonQuery()
        Return True

ErrDel:

        EliminaCowsum = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaCowsum )")

    End Function

    '-----------------------------------------------------------------------------------------
    'Elimina Dia De Book Alimentacion
    '-----------------------------------------------------------------------------------------
    Public Function EliminaBookAlimentacion(ByVal Fecha As String, ByVal Transa As SqlClient.SqlTransaction) As Boolean

        On Error GoTo ErrDel

        Dim Sql As String

        Sql = ""
        ' The day is matched on Fum; ActualizaBookPRUEBASaREAL stamps Fum with today's date, so
        ' this removes the book it published for that day.
        Sql = Sql & " Delete AlimCargaBook Where Fum = @Fecha"
        ' Enlisted in Transa, so the deletion is undone if the caller rolls back.
        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        Comando.Parameters.AddWithValue("@Fecha", Trim(Fecha))
        Comando.ExecuteNonQuery()
        Return True

ErrDel:

        EliminaBookAlimentacion = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaBookAlimentacion )")


    End Function

    '-----------------------------------------------------------------------------
    '  Elimina el Book de Alimentacion Anteriormente Guardado en AlimCargaBookPrueba
    '  Retorna -1 si hubo error
    '-----------------------------------------------------------------------------
    Public Function EliminaBookAlimentacionPrueba(ByVal Transa As SqlClient.SqlTransaction) As Integer

        On Error GoTo ErrDel

        Dim Sql As String
        Dim Comando As SqlClient.SqlCommand
        Sql = ""
        ' With no Where clause, every row of the trial table is removed, whatever its Fum.
        Sql = Sql & " Delete AlimCargaBookPrueba "

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        ' Returns the number of rows deleted, which is 0 when the table was already empty;
        ' ActualizaBookPRUEBASaREAL treats that 0 as failure.
        Return Comando.ExecuteNonQuery()

ErrDel:

        ' -1 marks an error, distinct from the 0 returned for an empty table.
        EliminaBookAlimentacionPrueba = -1
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaBookAlimentacionPrueba )")


    End Function

    '----------------------------------------------------------------------------------------------------------------
    'Dame El Precio Del Alimento AlimCostosMen
    '----------------------------------------------------------------------------------------------------------------
    Function DameCostoAlimentoMensual(ByVal Articulo As String, ByVal Año As String, ByVal Mes As String) As Decimal

        On Error GoTo errtrae

        Dim Sql As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand


        Sql = ""
        Sql = Sql & " Select Costo,Estatus  "
        Sql = Sql & " From AlimCostos       "
        Sql = Sql & " Where Articulo = @Articulo"
        Sql = Sql & " And Año = @Ano"
        Sql = Sql & " And Mes = @Mes"

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Comando.Parameters.AddWithValue("@Ano", Trim(Año))
        Comando.Parameters.AddWithValue("@Mes", Trim(Mes))
        Reader = Comando.ExecuteReader()


        Dim Precio As Decimal
        Precio = 0

        ' Only the first row returned is read; when there is no row, Precio stays at 0.
        If Reader.HasRows Then

            Reader.Read()

            ' An article marked INACTIVO for that month is priced at 0 even if a cost is stored.
            If Trim(Reader.Item("Estatus")) = "INACTIVO" Then

                Precio = 0

            Else
                Precio = CDec(Reader.Item("Costo"))
            End If

        End If

        Reader.Close()
        Reader = Nothing

        Return Precio

' A failed query also yields 0, so callers cannot tell an error from a missing or inactive price
' except by the message box.
errtrae:

        ' The failure may come during Read or the conversion while the reader is open; closing it
        ' frees the shared connection, which cannot run another command while a reader is open on
        ' it.
        If Reader IsNot Nothing AndAlso Not Reader.IsClosed Then Reader.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameCostoAlimentoMensual )")
        Return 0
    End Function


    '-----------------------------------------------------------
    '  Funcion que Actualiza "BookPruebaSaAlimCarga"
    '  Se actualiza con el Book de Prueba, dando valor a la
    '  tabla AlimCargaBook con la fecha del Registro de Los Alimentos
    '-----------------------------------------------------------
    Function ActualizaBookPRUEBASaREAL(ByVal Transa As SqlClient.SqlTransaction) As Integer

        On Error GoTo ErrActPru

        ' This is the first of three steps, all on Transa: delete today's published book, copy the
        ' newest trial batch in under today's date, then empty the trial table. A failing step
        ' returns 0 without undoing the earlier ones, so the caller has to roll Transa back when
        ' it gets 0.
        If EliminaBookAlimentacion(Format(Date.Today, "yyyy/MM/dd"), Transa) = False Then
            Return 0
        End If

        Dim Sql As String
        Dim Comando As SqlClient.SqlCommand
        Dim Registros As Integer

        Sql = ""
        Sql = Sql & " Insert Into   "
        Sql = Sql & " AlimCargaBook "
        Sql = Sql & " (Grupo,       "
        Sql = Sql & " Ingrediente,  "
        Sql = Sql & " Peso,         "
        Sql = Sql & " Fum,          "
        Sql = Sql & " id_usuario )  "
        Sql = Sql & " Select        "
        Sql = Sql & " Grupo,        "
        Sql = Sql & " Ingrediente,  "
        Sql = Sql & " Peso,         "
        ' Today's date is written into the SQL text as the new Fum, in the same yyyy/MM/dd form
        ' used for the delete above, so a second run on the same day removes these rows before
        ' copying again.
        Sql = Sql & " '" & Format(Date.Today, "yyyy/MM/dd") & "' As Fum,    "
        Sql = Sql & " @Usuario As Id_usuario  "
        Sql = Sql & " From AlimCargaBookPrueba      "
        ' Only rows sharing the latest Fum in the trial table are copied; rows with older Fum
        ' values are not copied but are still removed by the delete that follows.
        Sql = Sql & " Where Fum = (Select Max(Fum) From AlimCargaBookPrueba)"

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer(), Transa)
        Comando.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
        ' Registros is the count of copied rows and becomes the return value when the last step
        ' succeeds.
        Registros = Comando.ExecuteNonQuery

        ' If the trial table was empty, nothing was copied and this delete returns 0; an error
        ' returns -1. Both make the function return 0.
        If EliminaBookAlimentacionPrueba(Transa) <= 0 Then
            Return 0
        End If

        Return Registros

ErrActPru:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ActualizaBookPRUEBASaREAL )")
        Return 0

    End Function


    'Funcion para traer Saldo inicial de una cuenta dada la Fecha
    'dependencia: Se selecciona saldos de cuenta  (Saldo_Dic(no 13),Ene... y Salant)
    'y se calculan los saldos de mes de acuerdo a la fecha y diferencia entre saldo del mes
    Function pubSaldoIni_Tes(ByVal Tipo As String, ByVal Id_Cuenta As Integer, ByVal Fecha As Date) As Decimal

        Dim Sql, Mes As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand

        ' There is no On Error handler here, so database and conversion errors propagate to the
        ' caller.
        pubSaldoIni_Tes = 0

        If IsDate(Fecha) = False Then
            Exit Function
        End If

        Dim Ano As String = Year(Fecha)
        Dim M = Month(Fecha)
        Dim DiaMes As Integer, FecMes1 As Date, FecMes2 As Date

        ' Only the day is kept; the month and year are read from Fecha again where they are
        ' needed.
        DiaMes = DatePart(DateInterval.Day, Fecha)
        FecMes1 = CDate("01" & "/" & M & "/" & Ano)

        'Resta 1 para tomar el mes anterior 
        M = M - 1

        ' Month 1 has no earlier month in the same year, so it reads the ant columns of the same
        ' Ejercicio row instead of month-named columns.
        If M = 0 Then
            Mes = "ant"
        Else
            ' Other months use the lowercase short name from pubMesCorto as the column suffix; for
            ' a Fecha in month 3, M becomes 2 and the columns of month 2 are read.
            Mes = LCase(pubMesCorto(M))
        End If

        If Mes = "ant" Then

            ' The two branches differ in column naming: Saldoant and Bcosalant for month 1, and
            ' Saldo_ and bcosaldo_ plus the month suffix otherwise.
            Sql = "Select Saldo" & Mes & " As Saldo1,        "
            Sql = Sql & " Bcosal" & Mes & " As Saldo2        "
            Sql = Sql & " From TesSaldos                        "
            Sql = Sql & " Where Id_cuenta = '" & Id_Cuenta & "' "
            Sql = Sql & " And Ejercicio   = '" & Ano & "' "

        Else

            Sql = "Select Saldo_" & Mes & " As Saldo1,       "
            Sql = Sql & " bcosaldo_" & Mes & " As Saldo2     "
            Sql = Sql & " From TesSaldos                        "
            Sql = Sql & " Where Id_cuenta = '" & Id_Cuenta & "' "
            Sql = Sql & " And Ejercicio   = '" & Ano & "' "

        End If

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            Reader.Read()
            ' A Tipo whose first letter is L, in any case, returns Saldo1; anything else, an empty
            ' Tipo included, returns Saldo2. If no TesSaldos row exists, the starting figure stays
            ' 0.
            If UCase(Mid(Tipo, 1, 1)) = "L" Then
                pubSaldoIni_Tes = Valor(Reader.Item("saldo1"))
            Else
                pubSaldoIni_Tes = Valor(Reader.Item("saldo2"))
            End If

        End If
        Reader.Close()


        ' On day 1 the previous month's closing figure is the result; on later days the movements
        ' since the first of the month are added to it.
        If DiaMes <> 1 Then

            FecMes1 = CDate("01" & "/" & CStr(Month(Fecha)) & "/" & CStr(Year(Fecha)))
            ' FecMes2 is Fecha's own day and is used below as an exclusive upper bound, so
            ' movements dated on Fecha itself are left out; for day 15, days 1 through 14 are
            ' added.
            FecMes2 = CDate(CStr(DiaMes) & "/" & CStr(Month(Fecha)) & "/" & CStr(Year(Fecha)))

            Dim Reader1 As SqlClient.SqlDataReader

            Sql = ""
            ' Abono minus Cargo is summed, with Coalesce giving 0 when the range has no movements;
            ' an aggregate without Group By always returns exactly one row.
            Sql = Sql & " Select CoalEsce(Sum (Abono-Cargo),0) As Saldo "
            Sql = Sql & " From TesMovLibros   "
            Sql = Sql & " Where Fecha >= '" & Format(FecMes1, "yyyy/MM/dd") & "'"
            Sql = Sql & " And   Fecha < '" & Format(FecMes2, "yyyy/MM/dd") & "' "
            Sql = Sql & " And   id_cuenta = '" & CStr(Id_Cuenta) & "'"

            Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
            Reader1 = Comando.ExecuteReader()

            If Reader1.HasRows Then

                Reader1.Read()
                ' TesMovLibros is read the same way for both Tipo values, so the movement total is
                ' added to whichever column was chosen.
                pubSaldoIni_Tes = pubSaldoIni_Tes + Valor(Reader1.Item("saldo"))
                Reader1.Close()
                Reader1 = Nothing

            Else
                Reader1.Close()
                Reader1 = Nothing
            End If


        End If


    End Function

    'funcion que inserta un registro en la tabla indicada
    'con los valores pasados en SqlValores
    Function Inserta_TesMovOFI(ByVal Tabla As String, ByVal SqlValores As String) As Integer

        On Error GoTo ErrInserta

        Dim Sql, Campos As String
        Campos = ""

        ' The 21 column names are fixed, and SqlValores must supply 21 values in this same order,
        ' already written as SQL literals with their own quotes, or SQL Server rejects the
        ' statement.
        Campos = Campos & " id_cuenta,    "
        Campos = Campos & " movimiento,   "
        Campos = Campos & " autonumsuc,   "
        Campos = Campos & " fecha,    "
        Campos = Campos & " periodo,  "
        Campos = Campos & " clave,    "
        Campos = Campos & " sistema,  "
        Campos = Campos & " referencia,   "
        Campos = Campos & " cargo,    "
        Campos = Campos & " abono,    "
        Campos = Campos & " saldo,    "
        Campos = Campos & " concepto, "
        Campos = Campos & " periodo_conc, "
        Campos = Campos & " folio_conc,   "
        Campos = Campos & " fecha_conc,   "
        Campos = Campos & " poliza,   "
        Campos = Campos & " fecha_poliza, "
        Campos = Campos & " folio_aclaracion,"

        Campos = Campos & " fum,          "

        Campos = Campos & " id_usuario,   "
        Campos = Campos & " nombre        "

        ' Tabla is placed into the statement as given, so any table that has these columns can be
        ' the target.
        Sql = "INSERT INTO " & Tabla & "  (" & Campos & ") " &
        "VALUES (" & SqlValores & ")"

        Dim Comando As New SqlClient.SqlCommand(Sql, Glb_cnnServer)

        ' Returns the affected-row count, which is 1 for a single-row Values list.
        Return Comando.ExecuteNonQuery

ErrInserta:

        MsgBox("Error Al insertar " & Tabla & vbCr & Err.Description, MsgBoxStyle.Critical, "Error (InsertaTes_MovOfi)")

        ' -1 distinguishes a failed insert from any row count.
        Return -1


    End Function

    'Funcion encargada de traer el saldo Final de un Proveedor 

    Public Function pubSaldoFin_Pro(ByVal Proveedor As String, ByVal Id_Empresa As String, ByVal Fecha As String) As Decimal

        On Error GoTo ErrSaldo

        Dim Sql As String
        Dim Comando As SqlClient.SqlCommand
        Dim Reader As SqlClient.SqlDataReader
        Dim AnoIni As String, MesIni As Integer, Mes As String, FecMes1 As Date

        ' The result stays 0 when Fecha is not a date, and the error path resets it to 0 as well.
        pubSaldoFin_Pro = 0

        If IsDate(Fecha) = False Then
            Exit Function
        End If

        AnoIni = Year(Fecha)
        MesIni = Month(Fecha)

        ' FecMes1 is the first day of Fecha's month, the start of the movement range summed below.
        FecMes1 = CDate(AnoIni & "/" & MesIni & "/01")

        ' As in pubSaldoIni_Tes, month 1 falls back to the ant suffix, but here a single pattern
        ' serves both cases, so the column read is Saldo_ant, with an underscore.
        MesIni = MesIni - 1
        If MesIni = 0 Then
            Mes = "ant"
        Else
            Mes = LCase(pubMesCorto(MesIni))
        End If

        'BUSCAMOS EL SALDO DEL MES MENOS 1, PARA SUMARLE EL NETO 

        Sql = ""
        Sql = Sql & " Select Saldo_" & Mes & " As Saldo1 "
        Sql = Sql & " From ProSaldos    "
        Sql = Sql & " Where proveedor   = @Proveedor     "
        Sql = Sql & " And Id_empresa    = @Id_Empresa    "
        ' The year is concatenated into the text, while supplier and company are bound as
        ' parameters.
        Sql = Sql & " And Ejercicio     = '" & Trim(AnoIni) & "'     "

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        Reader = Comando.ExecuteReader

        ' If the supplier has no ProSaldos row for that year, the starting balance stays 0.
        If Reader.HasRows Then

            Reader.Read()
            pubSaldoFin_Pro = Reader.Item("Saldo1")
            Reader.Close()
            Reader = Nothing
        Else

            Reader.Close()
            Reader = Nothing
        End If

        'SUMAR NETO DESDE EL POSTERIOR AL ULTIMO DE EL CIERRE DEL MES CERRADO ANTERIOR 

        Sql = ""
        ' Cargo minus Abono is summed, the opposite sign from pubSaldoIni_Tes, from the first of
        ' the month through Fecha inclusive; for day 20, days 1 to 20 all count.
        Sql = Sql & " Select CoalEsce(Sum(Cargo-Abono),0) As Neto   "
        Sql = Sql & " From Pro_Edocta PEC    "
        Sql = Sql & " Where Proveedor = @Proveedor   "
        Sql = Sql & " And Id_empresa  = @Id_Empresa  "
        Sql = Sql & " And Fecha >= '" & Trim(FecMes1) & "'           "
        Sql = Sql & " And Fecha <= '" & Trim(Fecha) & "'            "


        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        Reader = Comando.ExecuteReader

        ' The Coalesce aggregate always returns a row, so the first branch runs; both branches
        ' return the same accumulated value.
        If Reader.HasRows Then
            Reader.Read()

            pubSaldoFin_Pro = pubSaldoFin_Pro + Reader.Item("Neto")
            Reader.Close()
            Reader = Nothing

            Return pubSaldoFin_Pro

        Else

            Reader.Close()
            Reader = Nothing

            Return pubSaldoFin_Pro
        End If

ErrSaldo:

        ' Any failure ends here, for example a null Saldo1 that cannot be assigned to a Decimal,
        ' and the function returns 0 after the message box.
        If Reader IsNot Nothing AndAlso Not Reader.IsClosed Then Reader.Close()
        pubSaldoFin_Pro = 0
        MsgBox("Error Al traer saldo final del Proveedor " & vbCr & Err.Description, MsgBoxStyle.Critical, "Error (Traer_SaldoFinalProveedor)")

    End Function


    '-----------------------------------------------------------------------------
    '   Funcion para registrar el saldo de las OC en los Pedidos Viejos
    '-----------------------------------------------------------------------------

    Sub RegSaldoPedidos(ByVal Pedidos As String)

        ' The results go to module-level variables instead of a return value: dTotal_OC_Sel
        ' receives the summed Total of the listed Pedidos rows, and dImpRel_OC_Pagos_Sel the
        ' summed Importe of their RelPedidoPagos rows.
        On Error GoTo salir

        Dim Sql As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand

        ' The command is created before its text because ParametrosPedidos adds one parameter per
        ' order to it while the In list is written.
        Comando = New SqlClient.SqlCommand("", Glb_cnnServer)

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(Total),0) As Tot      "
        Sql = Sql & " From Pedidos "
        Sql = Sql & " Where Pedido In (" & ParametrosPedidos(Comando, Pedidos) & ")   "

        Comando.CommandText = Sql
        Reader = Comando.ExecuteReader()

        Dim Importe As Decimal


        ' The Coalesce aggregate always returns one row, so Importe is 0 rather than null when no
        ' order matches.
        If Reader.HasRows Then
            Reader.Read()
            Importe = Reader.Item("Tot")
        Else
            Importe = 0
        End If

        Reader.Close()

        dTotal_OC_Sel = Importe

        Reader = Nothing

        ' A fresh command is needed because the first one already holds @Pedido0, @Pedido1 and so
        ' on, and reusing it would add the same names a second time.
        Comando = New SqlClient.SqlCommand("", Glb_cnnServer)

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(Importe),0) As Tot   "
        Sql = Sql & " From  RelPedidoPagos "
        Sql = Sql & " where pedido in (" & ParametrosPedidos(Comando, Pedidos) & ")       "

        Dim Importe_Rel As Decimal

        Comando.CommandText = Sql
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then
            Reader.Read()
            Importe_Rel = Reader.Item("Tot")
            Reader.Close()
            Reader = Nothing

        Else
            Importe_Rel = 0
            Reader.Close()
            Reader = Nothing

        End If

        dImpRel_OC_Pagos_Sel = Importe_Rel

        Exit Sub

' An error skips the remaining assignments, so a failure in the second query leaves dTotal_OC_Sel
' updated and dImpRel_OC_Pagos_Sel at its previous value.
salir:

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RegSaldoPedidos )")

    End Sub

    '-----------------------------------------------------------------------------
    '   Agrega al comando un parametro por cada pedido de la lista ('A','B',...)
    '   y regresa los nombres de los parametros separados por coma
    '-----------------------------------------------------------------------------
    Private Function ParametrosPedidos(ByVal Comando As SqlClient.SqlCommand, ByVal Pedidos As String) As String

        ' Quotes are wrapped around the whole list and then stripped from the edges of each piece,
        ' so both A,B and A','B split into the values A and B; Trim drops the spaces around each
        ' comma. An empty list yields one parameter holding an empty string.
        Dim Elementos As String() = Split("'" & Pedidos & "'", ",")
        Dim Nombres As String = ""

        For i As Integer = 0 To Elementos.Length - 1
            Dim Elemento As String = Trim(Elementos(i))
            If Elemento.StartsWith("'") Then Elemento = Elemento.Substring(1)
            If Elemento.EndsWith("'") Then Elemento = Elemento.Substring(0, Elemento.Length - 1)
            ' A doubled quote inside a value becomes a single one, so O''X is bound as O'X.
            Elemento = Elemento.Replace("''", "'")

            ' Names are numbered from 0 by position; for A,B the command gets @Pedido0 = A and
            ' @Pedido1 = B, and the function returns @Pedido0,@Pedido1 for the In list.
            Dim Nombre As String = "@Pedido" & CStr(i)
            Comando.Parameters.AddWithValue(Nombre, Elemento)
            If Nombres <> "" Then Nombres = Nombres & ","
            Nombres = Nombres & Nombre
        Next

        Return Nombres

    End Function

    '-----------------------------------------------------------------------------
    ' Rellena Combo de los Centros de Costo 
    '-----------------------------------------------------------------------------
    Public Sub pubRellenarCboCentrosCosto(ByRef Combo As ComboBox, ByVal Tipo_Costo As String, ByVal Id_Empresa As String _
                                          , ByVal Todos As Boolean)

        On Error GoTo Salir
        Dim Sql As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand

        Sql = ""
        Sql = Sql & " Select Id_Ccosto  "
        Sql = Sql & " From   CentrosCosto "
        Sql = Sql & " Where  Id_Empresa = @Id_Empresa            "

        'SI EL Tipo_Costo es ALMACEN SE TRAEN TAMBIEN LOS DE 'GASTOS'

        If Tipo_Costo = "ALMACEN" Or Tipo_Costo = "GASTOS" Then

            ' GASTOS also brings both types. The test above is exact and untrimmed, so a padded or
            ' lowercase value takes the single-type branch instead.
            Sql = Sql & " And (tipo_costo = 'GASTOS' OR tipo_costo = 'ALMACEN') "
        Else
            Sql = Sql & " And Tipo_costo  = @Tipo_Costo          "

        End If

        Sql = Sql & " Order By Id_ccosto"

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Comando.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        ' @Tipo_Costo is bound on every call, even in the branch whose text does not reference it.
        Comando.Parameters.AddWithValue("@Tipo_Costo", Trim(Tipo_Costo))

        Reader = Comando.ExecuteReader()
        If Reader.HasRows = True Then

            While Reader.Read()
                Combo.Items.Add(Reader.Item("Id_Ccosto"))
            End While

        End If

        Reader.Close()
        Reader = Nothing

        Exit Sub

Salir:

        ' On error the combo keeps whatever entries were added before the failure.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( PubRellenaCentrosCosto )")

    End Sub


    '-----------------------------------------------------------------------
    '  Rellena El Combo con los Tipos de Pago que se Tienen Registrados,
    '  Dependiendo de la Cuenta Bancaria recibida
    '-----------------------------------------------------------------------

    Public Sub pubRellenarCboTiposPago(ByRef Combo As ComboBox, ByVal Id_Cuenta As Integer)

        On Error GoTo ErrCatTiposPago

        Dim Sql As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand

        Sql = ""
        Sql = Sql & " Select d_speua1,  "
        Sql = Sql & " d_transfer,       "
        Sql = Sql & " d_traspaso       "
        Sql = Sql & " From CtaBancos    "
        Sql = Sql & " Where Id_cuenta = '" & Trim(CStr(Id_Cuenta)) & "'"

        Combo.Items.Clear()
        ' CHEQUE is added for every account before the lookup, so it is always offered and always
        ' first.
        Combo.Items.Add("CHEQUE")

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Reader = Comando.ExecuteReader()

        ' Only the first CtaBancos row is read; an unknown account leaves just CHEQUE.
        If Reader.HasRows = True Then

            Reader.Read()

            ' Each flag counts only when it reads SI after trimming, in any case; any other value
            ' leaves that payment type out.
            If UCase(Trim(Reader.Item("d_speua1"))) = "SI" Then

                Combo.Items.Add("SPEUA1")
            End If

            If UCase(Trim(Reader.Item("d_transfer"))) = "SI" Then

                Combo.Items.Add("TRANSFER")

            End If

            If UCase(Trim(Reader.Item("d_traspaso"))) = "SI" Then

                Combo.Items.Add("TRASPASO")

            End If


        End If

        ' Because CHEQUE was added first, this selects it as the default.
        If Combo.Items.Count >= 1 Then

            Combo.SelectedIndex = 0
        End If


        Reader.Close()
        Reader = Nothing
        Exit Sub

ErrCatTiposPago:

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Rellenar Tipos de Pago por Cuenta Bancaria")

    End Sub

    '---------------------------------------------------------------------------------------
    'RELLENA EL COMBO DE APLICACIONES CONTABLES
    '---------------------------------------------------------------------------------------

    Public Sub pubRellenarCboAplContable(ByRef Combo As ComboBox, Optional ByVal Todos As Boolean = False,
                                         Optional ByVal Sistema As String = "",
                                         Optional Id_Empresa As String = "")

        On Error GoTo ErrCatAplContable

        Dim Sql As String
        Dim Reader As SqlClient.SqlDataReader
        Dim Comando As SqlClient.SqlCommand


        Sql = ""
        Sql = Sql & " Select Asistente From Asistente_Polizas "

        ' A blank or all-space Sistema lists every Asistente; otherwise only those of that Sistema
        ' are listed. The test trims the value, but the value bound below is not trimmed.
        If Len(Trim(Sistema)) > 0 Then
            Sql = Sql & " Where Sistema = @Sistema "
        End If

        Sql = Sql & " Order By Asistente"

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        Comando = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        If Len(Trim(Sistema)) > 0 Then
            Comando.Parameters.AddWithValue("@Sistema", Sistema)
        End If
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then

            While Reader.Read()
                Combo.Items.Add(Reader.Item("Asistente"))
            End While

        End If


        Reader.Close()
        Reader = Nothing

        Exit Sub

ErrCatAplContable:

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Rellenar Aplicaciones Contables ")

    End Sub

End Module

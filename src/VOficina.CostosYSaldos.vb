' Provides shared database helpers for the office screens, all working through the shared
' connection Glb_cnnServer. One group fills ComboBoxes with lookup values: years that have
' inventory movements, document types, and series or types from TipoDoctos. A second pair makes
' sure an article has its yearly CostosArt row: pubRevisaCostosArtOFI checks for the row and, if
' it is missing, builds a zero-filled values list and hands it to Inserta_CostosArtOFI, optionally
' inside the caller's transaction. The remaining functions add up SaldoDocto on customer or
' supplier statement tables as of a date, and look up whether a customer document has
' applications. Errors are reported with a MsgBox, and a neutral value is returned instead of
' being raised.
Partial Module VOficina

    ''' <summary>
    ''' Fills Combo with every distinct year found in MovtosInvent for the given company, newest
    ''' first, so the first item is the latest year with movements. The list is cleared before the
    ''' query runs, so if the company has no movements the combo ends up empty.
    ''' </summary>
    Public Sub CargaEjerciciosAlmacen(ByVal Combo As ComboBox, ByVal Empresa As String)
        Dim Sql As String = ""

        Sql = Sql & " Select Distinct YEAR(Fecha) As Ejercicio "
        Sql = Sql & " From MovtosInvent         "
        Sql = Sql & " Where Id_Empresa      = @Empresa "
        Sql = Sql & " Order By YEAR(Fecha) Desc "

        ' The command runs on the shared connection with no transaction. If the caller holds an
        ' open transaction on Glb_cnnServer, ADO.NET requires the command to be enlisted in it, so
        ' this would fail.
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        Dim Rs As SqlClient.SqlDataReader

        Rs = Cmd.ExecuteReader

        Combo.Items.Clear()

        If Rs.HasRows = True Then
            Do While Rs.Read
                ' YEAR() returns an integer, and Trim turns it into the string that is stored in
                ' the combo. Callers that read the selection back get text, not a number.
                Combo.Items.Add(Trim(Rs("Ejercicio")))
            Loop
        End If

        Rs.Close()
        Rs = Nothing

    End Sub


    ''' <summary>
    ''' Makes sure CostosArt has a row for the article, branch, company and year. Returns True if
    ''' the row already existed or was just inserted. Returns False when the row is missing and
    ''' DarAlta is False, when the insert affects no rows, or when any error occurs.
    ''' </summary>
    Public Function pubRevisaCostosArtOFI(ByVal VarArticulo As String, ByVal VarSucursal As String, ByVal VarEmpresa As String _
                                          , ByVal VarEjercicio As Integer, ByVal Transa As SqlClient.SqlTransaction, Optional DarAlta As Boolean = True) As Boolean
        On Error GoTo PError
        'Dar de alta los articulos con existencias en la tabla CostosArt

        Dim sqlCnt As String
        Dim CmdExist As SqlClient.SqlCommand
        Dim rsExist As SqlClient.SqlDataReader
        Dim ValoresInsert As String

        ' The result starts as False, so any early exit, including the insert-failure path,
        ' reports that the row is not guaranteed.
        pubRevisaCostosArtOFI = False

        sqlCnt = " Select Articulo From CostosArt  "

        sqlCnt = sqlCnt & " Where Id_empresa = @Empresa     "
        sqlCnt = sqlCnt & " And Id_sucursal  = @Sucursal    "
        sqlCnt = sqlCnt & " And Ejercicio    = @Ejercicio   "
        sqlCnt = sqlCnt & " And Articulo     = @Articulo    "

        ' The existence check must run in the same transaction that the caller passes to the
        ' insert. Otherwise, on a connection with a pending transaction, the command would be
        ' rejected and the check could not see rows the caller inserted earlier in that
        ' transaction.
        If Not IsNothing(Transa) Then
            CmdExist = New SqlClient.SqlCommand(sqlCnt, Glb_cnnServer, Transa)
        Else
            CmdExist = New SqlClient.SqlCommand(sqlCnt, Glb_cnnServer)
        End If

        CmdExist.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        CmdExist.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        ' VarEjercicio is an Integer. Trim converts it to its string form, so the parameter is
        ' sent as text and the server converts it to match the Ejercicio column.
        CmdExist.Parameters.AddWithValue("@Ejercicio", Trim(VarEjercicio))
        CmdExist.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))

        rsExist = CmdExist.ExecuteReader

        ' A missing row is the only case that can write anything. An existing row is left
        ' untouched and simply reported as True.
        If rsExist.HasRows = False Then
            If DarAlta Then
                ' The values list must match, item by item, the column list that
                ' Inserta_CostosArtOFI builds: the four key values, then 104 zeros, then the
                ' modification timestamp and the user. Adding or removing a column in one place
                ' without the other breaks the insert.
                ValoresInsert = ""
                ' These values are spliced into SQL text rather than passed as parameters, so
                ' embedded single quotes are doubled to keep each value inside its quoted literal.
                ' For example, an article code A'B becomes 'A''B'.
                ValoresInsert = ValoresInsert & "'" & Replace(Trim(VarEmpresa), "'", "''") & "',    "
                ValoresInsert = ValoresInsert & "'" & Replace(Trim(VarSucursal), "'", "''") & "',   "
                ValoresInsert = ValoresInsert & "'" & Trim(VarEjercicio) & "',  "
                ValoresInsert = ValoresInsert & "'" & Replace(Trim(VarArticulo), "'", "''") & "',   "

                ' Each line of eight zeros covers the eight counters of one period: units and
                ' amounts in, units and amounts out, units on hand, total amount, average cost and
                ' last cost. The first line is the prior-balance group, and the next twelve lines
                ' are January through December, for 13 × 8 = 104 zeros.
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "

                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "

                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "

                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "

                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "
                ValoresInsert = ValoresInsert & "0,0,0,0,0,0,0,0,   "

                ' The row's modification date is the local clock time, written as text in
                ' year/month/day order with a 24-hour time. The server parses this text into the
                ' Fum column.
                ValoresInsert = ValoresInsert & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
                ValoresInsert = ValoresInsert & "'" & Replace(Trim(Glb_Usuario), "'", "''") & "'"

                ' The reader must be closed before the insert runs. Without multiple active result
                ' sets, a SqlConnection cannot run a second command while a data reader on it is
                ' still open.
                rsExist.Close()

                ' Inserta_CostosArtOFI returns the number of affected rows, or -1 when it has
                ' already shown an error. Either a zero or a negative value therefore leaves this
                ' function returning False.
                If Inserta_CostosArtOFI(ValoresInsert, Transa) <= 0 Then
                    rsExist.Close()
                    rsExist = Nothing
                    Exit Function
                End If

                pubRevisaCostosArtOFI = True
            Else
                pubRevisaCostosArtOFI = False
            End If
        Else
            pubRevisaCostosArtOFI = True
        End If

        rsExist.Close()
        rsExist = Nothing

        Exit Function
' Any runtime error in the check or the insert ends up here. The user sees the message and the
' caller gets False, so callers should treat False as "do not continue" rather than only as "row
' absent".
PError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Revisar Costos Art")
        pubRevisaCostosArtOFI = False
        Exit Function

    End Function

    ''' <summary>
    ''' Inserts one CostosArt row from a ready-made, comma-separated values string whose order must
    ''' match the column list built below. Returns the affected row count, which is 1 on success, or
    ''' -1 after displaying any error.
    ''' </summary>
    Public Function Inserta_CostosArtOFI(ByVal SqlValores As String, Optional ByVal Transa As SqlClient.SqlTransaction = Nothing) As Integer

        On Error GoTo Err_Inserta

        Dim Sql As String
        Dim Sql2 As String
        Dim Cmd As SqlClient.SqlCommand

        ' The column list names the four key columns, then eight counters for the prior balance
        ' (_ant) and for each of the twelve months, and finally Fum and Id_usuario. That is 110
        ' columns, the same count pubRevisaCostosArtOFI produces in its values string.
        Sql2 = ""
        Sql2 = Sql2 & " id_empresa,   "
        Sql2 = Sql2 & " id_sucursal,  "
        Sql2 = Sql2 & " ejercicio,    "
        Sql2 = Sql2 & " articulo,     "

        Sql2 = Sql2 & " unient_ant,   "
        Sql2 = Sql2 & " impent_ant,   "
        Sql2 = Sql2 & " unisal_ant,   "
        Sql2 = Sql2 & " impsal_ant,   "
        Sql2 = Sql2 & " uniexi_ant,   "
        Sql2 = Sql2 & " imptot_ant,   "
        Sql2 = Sql2 & " impctoprom_ant,   "
        Sql2 = Sql2 & " impultcosto_ant,  "

        Sql2 = Sql2 & " unient_ene,   "
        Sql2 = Sql2 & " impent_ene,   "
        Sql2 = Sql2 & " unisal_ene,   "
        Sql2 = Sql2 & " impsal_ene,   "
        Sql2 = Sql2 & " uniexi_ene,   "
        Sql2 = Sql2 & " imptot_ene,   "
        Sql2 = Sql2 & " impctoprom_ene,   "
        Sql2 = Sql2 & " impultcosto_ene,  "

        Sql2 = Sql2 & " unient_feb,   "
        Sql2 = Sql2 & " impent_feb,   "
        Sql2 = Sql2 & " unisal_feb,   "
        Sql2 = Sql2 & " impsal_feb,   "
        Sql2 = Sql2 & " uniexi_feb,   "
        Sql2 = Sql2 & " imptot_feb,   "
        Sql2 = Sql2 & " impctoprom_feb,   "
        Sql2 = Sql2 & " impultcosto_feb,  "

        Sql2 = Sql2 & " unient_mar,   "
        Sql2 = Sql2 & " impent_mar,   "
        Sql2 = Sql2 & " unisal_mar,   "
        Sql2 = Sql2 & " impsal_mar,   "
        Sql2 = Sql2 & " uniexi_mar,   "
        Sql2 = Sql2 & " imptot_mar,"
        Sql2 = Sql2 & " impctoprom_mar,   "
        Sql2 = Sql2 & " impultcosto_mar,  "

        Sql2 = Sql2 & " unient_abr,   "
        Sql2 = Sql2 & " impent_abr,   "
        Sql2 = Sql2 & " unisal_abr,   "
        Sql2 = Sql2 & " impsal_abr,   "
        Sql2 = Sql2 & " uniexi_abr,   "
        Sql2 = Sql2 & " imptot_abr,   "
        Sql2 = Sql2 & " impctoprom_abr,   "
        Sql2 = Sql2 & " impultcosto_abr,  "

        Sql2 = Sql2 & " unient_may,   "
        Sql2 = Sql2 & " impent_may,   "
        Sql2 = Sql2 & " unisal_may,   "
        Sql2 = Sql2 & " impsal_may,   "
        Sql2 = Sql2 & " uniexi_may,   "
        Sql2 = Sql2 & " imptot_may,   "
        Sql2 = Sql2 & " impctoprom_may,   "
        Sql2 = Sql2 & " impultcosto_may,  "

        Sql2 = Sql2 & " unient_jun,   "
        Sql2 = Sql2 & " impent_jun,   "
        Sql2 = Sql2 & " unisal_jun,   "
        Sql2 = Sql2 & " impsal_jun,   "
        Sql2 = Sql2 & " uniexi_jun,   "
        Sql2 = Sql2 & " imptot_jun,   "
        Sql2 = Sql2 & " impctoprom_jun,   "
        Sql2 = Sql2 & " impultcosto_jun,  "

        Sql2 = Sql2 & " unient_jul,   "
        Sql2 = Sql2 & " impent_jul,   "
        Sql2 = Sql2 & " unisal_jul,   "
        Sql2 = Sql2 & " impsal_jul,   "
        Sql2 = Sql2 & " uniexi_jul,   "
        Sql2 = Sql2 & " imptot_jul,   "
        Sql2 = Sql2 & " impctoprom_jul,   "
        Sql2 = Sql2 & " impultcosto_jul,  "

        Sql2 = Sql2 & " unient_ago,   "
        Sql2 = Sql2 & " impent_ago,   "
        Sql2 = Sql2 & " unisal_ago,   "
        Sql2 = Sql2 & " impsal_ago,   "
        Sql2 = Sql2 & " uniexi_ago,   "
        Sql2 = Sql2 & " imptot_ago,   "
        Sql2 = Sql2 & " impctoprom_ago,   "
        Sql2 = Sql2 & " impultcosto_ago,  "

        Sql2 = Sql2 & " unient_sep,   "
        Sql2 = Sql2 & " impent_sep,   "
        Sql2 = Sql2 & " unisal_sep,   "
        Sql2 = Sql2 & " impsal_sep,   "
        Sql2 = Sql2 & " uniexi_sep,   "
        Sql2 = Sql2 & " imptot_sep,   "
        Sql2 = Sql2 & " impctoprom_sep,   "
        Sql2 = Sql2 & " impultcosto_sep,  "

        Sql2 = Sql2 & " unient_oct,   "
        Sql2 = Sql2 & " impent_oct,   "
        Sql2 = Sql2 & " unisal_oct,   "
        Sql2 = Sql2 & " impsal_oct,   "
        Sql2 = Sql2 & " uniexi_oct,   "
        Sql2 = Sql2 & " imptot_oct,   "
        Sql2 = Sql2 & " impctoprom_oct,   "
        Sql2 = Sql2 & " impultcosto_oct,  "

        Sql2 = Sql2 & " unient_nov,   "
        Sql2 = Sql2 & " impent_nov,   "
        Sql2 = Sql2 & " unisal_nov,   "
        Sql2 = Sql2 & " impsal_nov,   "
        Sql2 = Sql2 & " uniexi_nov,   "
        Sql2 = Sql2 & " imptot_nov,   "
        Sql2 = Sql2 & " impctoprom_nov,   "
        Sql2 = Sql2 & " impultcosto_nov,  "

        Sql2 = Sql2 & " unient_dic,   "
        Sql2 = Sql2 & " impent_dic,   "
        Sql2 = Sql2 & " unisal_dic,   "
        Sql2 = Sql2 & " impsal_dic,   "
        Sql2 = Sql2 & " uniexi_dic,   "
        Sql2 = Sql2 & " imptot_dic,   "
        Sql2 = Sql2 & " impctoprom_dic,   "
        Sql2 = Sql2 & " impultcosto_dic,  "

        Sql2 = Sql2 & " Fum,          "
        Sql2 = Sql2 & " Id_usuario    "

        ' SqlValores is placed into the statement exactly as given, so the caller is responsible
        ' for quoting and escaping every text value in it.
        Sql = "Insert Into CostosArt (" & Sql2 & ") Values (" & SqlValores & ")"

        ' When a transaction is supplied, the insert joins it, so it commits or rolls back
        ' together with the caller's other work. Otherwise it runs on its own and takes effect
        ' immediately.
        If Not IsNothing(Transa) Then
            Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        Else
            Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        End If
        Inserta_CostosArtOFI = Cmd.ExecuteNonQuery

        Cmd = Nothing

        Exit Function

' Errors are not re-raised. The -1 return is the only signal, apart from the message box, and
' callers compare it with <= 0.
Err_Inserta:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar CostosArt")
        Inserta_CostosArtOFI = -1

        Exit Function
    End Function

    Public Sub CargaTiposDoctosClientes(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        On Error GoTo ErrorCargar

        Dim qryDoctos As SqlClient.SqlCommand
        Dim rsDoctos As SqlClient.SqlDataReader
        Dim Sql As String

        Sql = ""
        Sql = Sql & ""
        Sql = Sql & " Select Distinct Tipodoc   "
        Sql = Sql & " From  CLI_EdoCta   "
        ' Distinct and Group By on the same single column give the same set of rows, so each type
        ' appears once whichever clause is used.
        Sql = Sql & " Group By TipoDoc  "
        Sql = Sql & " Order by tipodoc  "

        qryDoctos = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        rsDoctos = qryDoctos.ExecuteReader

        Combo.Items.Clear()

        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        If rsDoctos.HasRows = True Then
            Do While rsDoctos.Read
                Combo.Items.Add(Trim(rsDoctos("TipoDoc")))
            Loop
        End If

        rsDoctos.Close()
        rsDoctos = Nothing

        Exit Sub
' On an error the combo may be left partly filled, because Clear already ran and any rows read
' before the failure stay in the list.
ErrorCargar:
        rsDoctos = Nothing

        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( CargaRFCEmpresas )")

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the sum of SaldoDocto for the customer's 'D' statement entries dated on or before
    ''' VarFecha. Entries are counted only when the customer also exists in Clientes, because of the
    ''' join. For example, entries of 100 and 50 on or before the date and 30 after it give 150.
    ''' </summary>
    Public Function SaldoCliente(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        ' An aggregate with no Group By always returns exactly one row. Coalesce turns the NULL
        ' sum of an empty set into 0, so a customer with no matching entries yields 0 rather than
        ' a DBNull that could not be converted to Decimal.
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto   "
        Sql = Sql & " From CLI_EdoCta CEC, Clientes C                "
        Sql = Sql & " Where CEC.Id_Cliente = C.Id_Cliente           "
        Sql = Sql & " And CEC.id_Cliente = @Cliente"
        Sql = Sql & " And CEC.Fecha     <= @Fecha  "
        Sql = Sql & " And CEC.CveDocto     = 'D' "

        SaldoCliente = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        ' The date arrives as a string and is sent as a text parameter. SQL Server converts it for
        ' the comparison with Fecha, so its format must be one the server can read under its own
        ' date settings.
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            SaldoCliente = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

' Any error yields 0, so callers cannot tell a failed query apart from a true zero balance except
' by the message shown.
ErrorBusclient:
        Rs = Nothing
        SaldoCliente = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( SaldoCliente )")
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the customer's overdue 'D' balance: SaldoDocto summed over entries whose due date
    ''' FechaVence falls strictly before VarFecha. An entry due exactly on VarFecha is not yet
    ''' counted as overdue. Unlike SaldoCliente, there is no join with Clientes, so the customer's
    ''' existence there is not required.
    ''' </summary>
    Public Function SaldoClienteVencido(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto       "
        Sql = Sql & " From CLI_EdoCta CEC                                "
        Sql = Sql & " Where CEC.id_Cliente = @Cliente "
        Sql = Sql & " And CEC.FechaVence  < @Fecha    "
        Sql = Sql & " And CEC.CveDocto     = 'D' "

        SaldoClienteVencido = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            SaldoClienteVencido = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        SaldoClienteVencido = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( SaldoClienteVencido )")
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the sum of SaldoDocto for the customer's 'M' entries dated on or before VarFecha.
    ''' These are the amounts treated as pending application, kept apart from the 'D' balance that
    ''' SaldoCliente sums.
    ''' </summary>
    Public Function SaldoClientePorAplicar(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce               "
        Sql = Sql & " (Sum(SaldoDocto),0) As Neto   "
        Sql = Sql & " From   CLI_EdoCta CEC, Clientes C       "
        Sql = Sql & " Where CEC.Id_Cliente  = C.Id_Cliente   "
        Sql = Sql & " And   CEC.id_Cliente  = @Cliente"
        Sql = Sql & " And   CEC.Fecha <= @Fecha       "
        Sql = Sql & " And   CEC.CveDocto   = 'M'                        "

        SaldoClientePorAplicar = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            SaldoClientePorAplicar = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        SaldoClientePorAplicar = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( SaldoClientePorAplicar )")
        Exit Function

    End Function

    ''' <summary>
    ''' Uses the same calculation as SaldoCliente, but it reads NetCLI_EdoCta instead of CLI_EdoCta.
    ''' It sums the 'D' entries dated on or before VarFecha for customers that also appear in
    ''' Clientes.
    ''' </summary>
    Public Function NetSaldoCliente(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal
        'Recibe cliente y fecha, regresa el saldo de cliente a la fecha

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto   "
        Sql = Sql & " From NetCLI_EdoCta CEC, Clientes C             "
        Sql = Sql & " Where CEC.Id_Cliente = C.Id_Cliente           "
        Sql = Sql & " And CEC.id_Cliente = @Cliente"
        Sql = Sql & " And CEC.Fecha     <= @Fecha  "
        Sql = Sql & " And CEC.CveDocto     = 'D' "

        NetSaldoCliente = 0
        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoCliente = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function
ErrorBusclient:
        Rs = Nothing
        NetSaldoCliente = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoCliente )")
        Exit Function
    End Function

    ''' <summary>
    ''' Does the overdue calculation of SaldoClienteVencido over NetCLI_EdoCta. It sums 'D' entries
    ''' with FechaVence strictly before VarFecha, with no Clientes join.
    ''' </summary>
    Public Function NetSaldoClienteVencido(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto       "
        Sql = Sql & " From NetCLI_EdoCta CEC     "
        Sql = Sql & " Where CEC.id_Cliente = @Cliente "
        Sql = Sql & " And CEC.FechaVence  < @Fecha    "
        Sql = Sql & " And CEC.CveDocto     = 'D' "

        NetSaldoClienteVencido = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoClienteVencido = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        NetSaldoClienteVencido = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoClienteVencido )")
        Exit Function

    End Function

    ''' <summary>
    ''' Sums the customer's 'M' entries in NetCLI_EdoCta that are dated on or before VarFecha, in
    ''' the same way SaldoClientePorAplicar does for CLI_EdoCta.
    ''' </summary>
    Public Function NetSaldoClientePorAplicar(ByVal VarCliente As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce               "
        Sql = Sql & " (Sum(SaldoDocto),0) As Neto   "
        Sql = Sql & " From  NetCLI_EdoCta CEC, Clientes C     "
        Sql = Sql & " Where CEC.Id_Cliente  = C.Id_Cliente   "
        Sql = Sql & " And   CEC.id_Cliente  = @Cliente"
        Sql = Sql & " And   CEC.Fecha <= @Fecha       "
        Sql = Sql & " And   CEC.CveDocto   = 'M'                        "

        NetSaldoClientePorAplicar = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoClientePorAplicar = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        NetSaldoClientePorAplicar = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoClientePorAplicar )")
        Exit Function

    End Function

    ''' <summary>
    ''' Sums SaldoDocto over the supplier's 'D' entries in NetPro_Edocta dated on or before
    ''' VarFecha, counting only suppliers present in Proveedores. It returns 0 when nothing matches
    ''' or when an error occurs.
    ''' </summary>
    Public Function NetSaldoProveedor(ByVal VarProveedor As String, ByVal VarFecha As String) As Decimal
        'Recibe Proveedor y fecha, regresa el saldo de Proveedor a la fecha

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto   "
        Sql = Sql & " From NetPro_Edocta PEC, Proveedores P          "
        ' Supplier rows are matched on the Proveedor code itself, while the customer queries match
        ' on Id_Cliente.
        Sql = Sql & " Where PEC.Proveedor = P.proveedor             "
        Sql = Sql & " And PEC.Proveedor = @Proveedor"
        Sql = Sql & " And PEC.Fecha    <= @Fecha  "
        Sql = Sql & " And PEC.CveDocto  = 'D' "

        NetSaldoProveedor = 0
        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(VarProveedor))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoProveedor = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function
ErrorBusclient:
        Rs = Nothing
        NetSaldoProveedor = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoProveedor )")
        Exit Function
    End Function

    ''' <summary>
    ''' Sums the supplier's 'D' entries in NetPro_Edocta whose FechaVence is strictly before
    ''' VarFecha, without a Proveedores join. Entries due on VarFecha itself are excluded.
    ''' </summary>
    Public Function NetSaldoProveedorVencido(ByVal VarProveedor As String, ByVal VarFecha As String) As Decimal
        'Recibe Proveedor y fecha, regresa el saldo vencido de Proveedor a la fecha

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce (Sum(SaldoDocto),0) As Neto       "
        Sql = Sql & " From NetPro_Edocta PEC     "
        Sql = Sql & " Where PEC.Proveedor = @Proveedor"
        Sql = Sql & " And PEC.FechaVence  < @Fecha    "
        Sql = Sql & " And PEC.CveDocto     = 'D' "

        NetSaldoProveedorVencido = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(VarProveedor))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoProveedorVencido = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        NetSaldoProveedorVencido = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoProveedorVencido )")
        Exit Function

    End Function

    ''' <summary>
    ''' Sums the supplier's 'M' entries in NetPro_Edocta dated on or before VarFecha, counting only
    ''' suppliers present in Proveedores.
    ''' </summary>
    Public Function NetSaldoProveedorPorAplicar(ByVal VarProveedor As String, ByVal VarFecha As String) As Decimal

        On Error GoTo ErrorBusclient

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        Sql = Sql & " Select CoalEsce   "
        Sql = Sql & " (Sum(SaldoDocto),0) As Neto           "
        Sql = Sql & " From  NetPro_Edocta PEC, Proveedores P "
        Sql = Sql & " Where PEC.Proveedor  = P.Proveedor    "
        Sql = Sql & " And   PEC.Proveedor  = @Proveedor"
        Sql = Sql & " And   PEC.Fecha <= @Fecha       "
        Sql = Sql & " And   PEC.CveDocto   = 'M'                        "

        NetSaldoProveedorPorAplicar = 0

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Proveedor", Trim(VarProveedor))
        Cmd.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()
            NetSaldoProveedorPorAplicar = Rs("Neto")
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

ErrorBusclient:
        Rs = Nothing
        NetSaldoProveedorPorAplicar = 0

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( NetSaldoProveedorPorAplicar )")
        Exit Function

    End Function

    ''' <summary>
    ''' Fills Combo with the distinct series from TipoDoctos for the customer/supplier kind CliPro,
    ''' narrowed by optional filters, then selects the first item. With Todas True that first item
    ''' is "TODAS". Otherwise it is the first series in alphabetical order, and nothing is selected
    ''' when the list is empty.
    ''' </summary>
    Public Sub pubRellenarCboSerieDoctosOFI(ByRef Combo As ComboBox, ByVal CliPro As String, ByVal Todas As Boolean, ByVal Id_Empresa As String _
                                            , Optional ByVal id_sucursal As String = "", Optional ByVal CargoAbono As String = "", Optional Externa As String = "TODAS")
        On Error GoTo ErrorRellenar

        Dim sqlSelect As String
        Dim CmdSucursal As SqlClient.SqlCommand
        Dim rsSucursal As SqlClient.SqlDataReader

        sqlSelect = ""
        ' The branch filter is only added when a company is given. Without a company, id_sucursal
        ' is ignored even if it is filled in.
        If Len(Trim(Id_Empresa)) <> 0 Then
            sqlSelect = " Select Distinct (Serie) As Serie                    "
            sqlSelect = sqlSelect & " From  TipoDoctos                              "
            sqlSelect = sqlSelect & " Where Clipro          = @CliPro"
            sqlSelect = sqlSelect & " And   Id_empresa      = @Empresa "

            If Len(Trim(id_sucursal)) <> 0 Then
                sqlSelect = sqlSelect & " And Id_Sucursal   = @Sucursal "
            End If
        Else
            sqlSelect = " Select Distinct (Serie) As Serie                    "
            sqlSelect = sqlSelect & " From TipoDoctos                               "
            sqlSelect = sqlSelect & " Where CliPro =  @CliPro        "
        End If

        ' An empty CargoAbono means any nature. Otherwise only series whose Naturaleza equals the
        ' trimmed value are listed.
        If Trim(CargoAbono) <> "" Then
            sqlSelect = sqlSelect & " And Naturaleza = @Naturaleza   "
        End If

        ' The default "TODAS" skips the Externa filter. Any other value, including an empty
        ' string, filters for an exact match on Externa.
        If Trim(Externa) <> "TODAS" Then
            sqlSelect = sqlSelect & " And Externa = @Externa         "
        End If

        sqlSelect = sqlSelect & " Order By Serie"

        Combo.Items.Clear()

        If Todas = True Then
            Combo.Items.Add("TODAS")
        End If

        ' All five parameters are always attached, whichever filters were built. Only the ones
        ' named in the text affect the rows returned, so the list does not need to track which
        ' clauses were added.
        CmdSucursal = New SqlClient.SqlCommand(sqlSelect, Glb_cnnServer)
        CmdSucursal.Parameters.AddWithValue("@CliPro", Trim(CliPro))
        CmdSucursal.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        CmdSucursal.Parameters.AddWithValue("@Sucursal", Trim(id_sucursal))
        CmdSucursal.Parameters.AddWithValue("@Naturaleza", Trim(CargoAbono))
        CmdSucursal.Parameters.AddWithValue("@Externa", Trim(Externa))
        rsSucursal = CmdSucursal.ExecuteReader

        If rsSucursal.HasRows = True Then
            Do While rsSucursal.Read
                Combo.Items.Add(Trim(rsSucursal("Serie")))
            Loop
        End If

        rsSucursal.Close()
        rsSucursal = Nothing

        ' SelectedIndex is set only when the list has at least one item. Setting it to 0 on an
        ' empty ComboBox would raise an error.
        If Combo.Items.Count < 1 Then Exit Sub

        Combo.SelectedIndex = 0

        Exit Sub

ErrorRellenar:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Rellenar Series de Tipos de Documentos")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Fills Combo with the distinct Tipo values from TipoDoctos for CliPro, optionally narrowed by
    ''' company and, only when a company is given, by branch. It adds "TODAS" first when asked and
    ''' then selects index 0 if there is anything to select.
    ''' </summary>
    Public Sub pubRellenarCboTipoDoctosOFI(ByRef Combo As ComboBox, ByVal CliPro As String, Optional ByVal Todas As Boolean = False _
                                           , Optional ByVal Id_Empresa As String = "", Optional ByVal id_sucursal As String = "")
        On Error GoTo ErrorRellenar

        Dim sqlSelect As String
        Dim CmdTipo As SqlClient.SqlCommand
        Dim rsTipo As SqlClient.SqlDataReader

        ' An empty or blank Id_Empresa, which is the default, gives the unfiltered query, and
        ' id_sucursal then has no effect.
        If Trim(Id_Empresa) <> "" Then
            sqlSelect = " Select Distinct (Tipo) As Tipo  "
            sqlSelect = sqlSelect & " From  TipoDoctos          "
            sqlSelect = sqlSelect & " Where CliPro      = @CliPro        "
            sqlSelect = sqlSelect & " And Id_empresa    = @Empresa    "
            If Len(Trim(id_sucursal)) > 0 Then
                sqlSelect = sqlSelect & " And Id_sucursal = @Sucursal "
            End If
        Else
            sqlSelect = " Select Distinct (Tipo) As Tipo  "
            sqlSelect = sqlSelect & " From TipoDoctos "
            sqlSelect = sqlSelect & " Where Clipro      =  @CliPro "
        End If

        sqlSelect = sqlSelect & " Order By Tipo "

        Combo.Items.Clear()

        If Todas = True Then
            Combo.Items.Add("TODAS")
        End If

        ' The @Empresa and @Sucursal parameters are added even when the query text does not use
        ' them. Their empty default values do not affect the result in that case.
        CmdTipo = New SqlClient.SqlCommand(sqlSelect, Glb_cnnServer)
        CmdTipo.Parameters.AddWithValue("@CliPro", Trim(CliPro))
        CmdTipo.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        CmdTipo.Parameters.AddWithValue("@Sucursal", Trim(id_sucursal))
        rsTipo = CmdTipo.ExecuteReader
        If rsTipo.HasRows = True Then
            Do While rsTipo.Read
                Combo.Items.Add(Trim(rsTipo("Tipo")))
            Loop
        End If

        rsTipo.Close()
        rsTipo = Nothing

        If Combo.Items.Count < 1 Then Exit Sub

        Combo.SelectedIndex = 0

        Exit Sub

ErrorRellenar:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar tipo de series de documentos")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks NetCliAplicacion for application records in which the document appears either as the
    ''' applied document or as the one applying. Returns 1 if at least one record exists and -1 if
    ''' none exists or an error occurs. When a record is found, Cve_Movimiento receives the related
    ''' key.
    ''' </summary>
    Public Function DocumentoClienteNetTieneAplicacion(ByRef Var_Cve_Documento As String, ByRef Cve_Movimiento As String, ByVal Accion As String) As Integer
        On Error GoTo Error_HasRows

        Dim Sql As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader

        Sql = ""
        ' Rows are grouped by the three keys, so each distinct combination is returned once
        ' together with its count. Only the first group read is used, and since there is no Order
        ' By, which group that is depends on the server when several exist.
        Sql = Sql & " Select CoalEsce (Count(*),0) As Cuenta, "
        Sql = Sql & " Cve_Documento,    "
        Sql = Sql & " Cve_Movimiento,   "
        Sql = Sql & " Cve_Aplico        "
        Sql = Sql & " From NetCliAplicacion     "
        Sql = Sql & " Where Cve_Documento   = @Documento "
        Sql = Sql & " Or Cve_Aplico         = @Documento "
        Sql = Sql & " Group By cve_documento, cve_movimiento, cve_aplico        "

        ' Starting at -1 means "no application" is the answer whenever the reader comes back
        ' empty.
        DocumentoClienteNetTieneAplicacion = -1

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Documento", Trim(Var_Cve_Documento))
        Rs = Cmd.ExecuteReader

        If Rs.HasRows = True Then
            Rs.Read()

            ' With Accion "MODIFICAR", the caller receives the Cve_Aplico value of the group. For
            ' any other action it receives Cve_Documento. Both are written back through the ByRef
            ' argument Cve_Movimiento.
            If Accion = "MODIFICAR" Then
                Cve_Movimiento = Trim(Rs("Cve_Aplico"))
            Else
                Cve_Movimiento = Trim(Rs("Cve_Documento"))
            End If

            DocumentoClienteNetTieneAplicacion = 1
        End If

        Rs.Close()
        Rs = Nothing

        Exit Function

' On an error the reader is closed only if it was opened, and the function reports -1 just as it
' does for "no application". Cve_Movimiento may already have been changed if the failure came
' after the read.
Error_HasRows:
        If Not IsNothing(Rs) Then Rs.Close()
        DocumentoClienteNetTieneAplicacion = -1

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar aplicaciones del documento ")
        Exit Function

    End Function

End Module

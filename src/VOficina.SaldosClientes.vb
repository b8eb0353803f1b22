Partial Module VOficina

#Region "Cuentas GXC y GXP para Proveedor.NET"

    ''' <summary>
    ''' Counts links for a document in NetProAplicacion, matching it either in Cve_Documento or in
    ''' Cve_Aplico. Returns -1 if the query fails, 0 when nothing matches, otherwise the Cuenta of
    ''' the first group read. Cve_Movimiento is an output. With Accion "MODIFICAR" it receives that
    ''' group's Cve_Aplico, otherwise its Cve_Documento. It is left untouched when no row matches.
    ''' Errors are shown in a message box, not raised, so callers only see -1.
    ''' </summary>
    Function DocumentoProveedorNetTieneAplicacion(ByRef Var_Cve_Documento As String,
                                          ByRef Cve_Movimiento As String,
                                          ByVal Accion As String) As Integer
        On Error GoTo Err_DocumentoProveedorNetTieneAplicacion

        Dim Sql As String
        Dim Sql1 As String = ""
        Dim Rs As SqlClient.SqlDataReader
        Dim Cmd As SqlClient.SqlCommand

        Sql1 = "" : Sql = ""
        ' The count is per group of (Cve_Documento, Cve_Movimiento, Cve_Aplico), not a grand
        ' total. With two groups whose counts are 2 and 1, only the group the server returns first
        ' is read. COUNT never yields NULL, so COALESCE does not change it.
        Sql1 += " Select CoalEsce(Count(*),0) As Cuenta,   "
        Sql1 += " Cve_Documento,            "
        Sql1 += " Cve_Movimiento,           "
        Sql1 += " Cve_Aplico                "
        Sql1 += " From NetProAplicacion     "

        Sql = Sql1 + " Where Cve_Documento   = @Cve_Documento "
        Sql = Sql + " Or Cve_Aplico         = @Cve_Documento "
        Sql = Sql + " Group By cve_documento, cve_movimiento, cve_aplico        "

        DocumentoProveedorNetTieneAplicacion = -1

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Cve_Documento", Trim(Var_Cve_Documento))
        Rs = Cmd.ExecuteReader

        ' Reaching this line means the query ran, so the no-match result becomes 0 instead of -1.
        DocumentoProveedorNetTieneAplicacion = 0

        If Rs.HasRows = True Then

            Rs.Read()
            DocumentoProveedorNetTieneAplicacion = Rs!Cuenta

            If Accion = "MODIFICAR" Then
                Cve_Movimiento = Trim(Rs!Cve_Aplico)
            Else
                Cve_Movimiento = Trim(Rs!Cve_Documento)
            End If

        End If

        ' The reader is closed on both the normal and the error path, so it does not stay open on
        ' the shared Glb_cnnServer connection.
        Rs.Close() : Rs = Nothing

        Exit Function
Err_DocumentoProveedorNetTieneAplicacion:
        DocumentoProveedorNetTieneAplicacion = -1
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error al checar aplicaciones del documento")
    End Function

#End Region

#Region "Actualizar Saldos del Cliente OFI"
    ''' <summary>
    ''' Posts a cargo/abono to a client's yearly balance row in CliSaldos and carries the net amount
    ''' forward. Order: optional closed-period check, read or create the row for Fecha's year, add
    ''' the amounts to that month, add the net to every later month of the year, shift all later
    ''' years by the net, then adjust Clientes.Saldo. Returns 0 when the period is closed, -1 when
    ''' the row can't be created or updated or a later-year update touches no rows, otherwise an
    ''' affected-row count. There is no On Error handler, so database exceptions reach the caller.
    ''' </summary>
    Function pubActSaldoCLIOFI(Id_Empresa As String, _
                           id_sucursal As String, _
                           id_cliente As String, _
                           GpoCredito As String, _
                           ByVal Fecha As Date, _
                           ByVal Cargo As Decimal, _
                           ByVal Abono As Decimal) As Integer
        Dim i As Integer
        Dim MesInicio As Integer
        Dim MesOpera As String
        Dim Ejercicio As String
        Dim SqlSaldo As String
        Dim Saldo As Decimal

        pubActSaldoCLIOFI = -1

        ' The branch argument is overwritten before any use, so every CliSaldos query and insert
        ' below uses this blank value whatever the caller passed.
        id_sucursal = ""

        Saldo = 0

        ' Month (1–12) and four-digit year come from Fecha. For example, a Fecha in month 3 gives
        ' MesInicio 3, and the year text is also the Ejercicio key.
        MesInicio = Val(Format(Fecha, "MM"))
        Ejercicio = Format(Fecha, "yyyy")

        ' Checar el cierre, ver si el usuario tiene permiso de salirse.
        If Glb_ValidaPeriodo = True Then
            ' The closed-period check applies only when Glb_ValidaPeriodo is set and the company's
            ' CIERRE_CONTABLE parameter is "SI". If pub_PeriodoAbierto then reports the month as
            ' not open, the user is told and 0 is returned before any table is touched.
            If PubParametroAuto("CIERRE_CONTABLE", Id_Empresa, "", "Todas", "") = "SI" Then
                If pub_PeriodoAbierto("CLIENTES", "CIERREMES", Id_Empresa, "Todas", Format(Fecha, "MMMYY"), "", CDate(Format(Fecha, "dd/MM/yyyy")), Nothing) = False Then
                    MsgBox("No se puede actualizar el saldo del cliente pues el período contable ha sido cerrado.", _
                           MsgBoxStyle.Critical, "ACTUALIZAR POLIZA")
                    pubActSaldoCLIOFI = 0
                    Exit Function
                End If
            End If
        End If

        ' Looks up the single balance row keyed by company, branch, client, credit group and year.
        ' Saldo_dic only seeds the local Saldo.
        SqlSaldo = " Select Id_cliente,      "
        SqlSaldo += " Saldo_dic         "
        SqlSaldo += " From CliSaldos    "
        SqlSaldo = SqlSaldo + " Where id_empresa  = @Id_Empresa    "
        SqlSaldo = SqlSaldo + " And id_sucursal   = @Id_Sucursal   "
        SqlSaldo = SqlSaldo + " And id_cliente    = @Id_Cliente    "
        SqlSaldo = SqlSaldo + " And GpoCredito    = @GpoCredito    "
        SqlSaldo = SqlSaldo + " And Ejercicio     = @Ejercicio     "

        Dim Cmd1 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
        ParametrosSaldoCLIOFI(Cmd1, Id_Empresa, id_sucursal, id_cliente, GpoCredito, Ejercicio)
        Dim Rs1 As SqlClient.SqlDataReader
        Rs1 = Cmd1.ExecuteReader

        ' No existe saldo al cliente en el ejercicio, insertarlo
        If Rs1.HasRows = False Then
            Rs1.Close() : Rs1 = Nothing

            Dim XCtaCtb1 As String = ""
            Dim XCtaCtb2 As String = ""

            SqlSaldo = " Select CtaCtb1, CtaCtb2 From Clientes Where Id_cliente = @Id_Cliente"
            Dim Cmd4 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
            Cmd4.Parameters.AddWithValue("@Id_Cliente", Trim(id_cliente))
            Dim Rs4 As SqlClient.SqlDataReader
            Rs4 = Cmd4.ExecuteReader

            ' A client missing from Clientes still gets a balance row, with both account fields
            ' set to empty text.
            If Rs4.HasRows = True Then
                Rs4.Read()
                XCtaCtb1 = Rs4(0) & ""
                XCtaCtb2 = Rs4(1) & ""
            Else
                XCtaCtb1 = ""
                XCtaCtb2 = ""
            End If

            Rs4.Close() : Rs4 = Nothing

            ' The value list must line up one-to-one with the 46 columns named in
            ' Inserta_CliSaldosOFI: five key parameters, saldo_ant, six lines of six zeros for the
            ' twelve months' cargo/abono/saldo triplets, the fum timestamp, the user and the two
            ' accounts. Adding or reordering a column there needs the same change here.
            SqlSaldo = ""
            SqlSaldo = SqlSaldo & "@Id_Cliente,    "
            SqlSaldo = SqlSaldo & "@Id_Empresa,    "
            SqlSaldo = SqlSaldo & "@Id_Sucursal,   "
            SqlSaldo = SqlSaldo & "@GpoCredito,    "
            SqlSaldo = SqlSaldo & "@Ejercicio,     "
            SqlSaldo = SqlSaldo & "'0',                           "
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0,"
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0,"
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0,"
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0,"
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0,"
            SqlSaldo = SqlSaldo & "0,0,0,0,0,0, "
            ' fum is embedded as a literal in yyyy/MM/dd HH:mm:ss form; the other non-zero values
            ' travel as parameters.
            SqlSaldo = SqlSaldo & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
            SqlSaldo = SqlSaldo & "@Id_Usuario,"
            SqlSaldo = SqlSaldo & "@CtaCtb1,"
            SqlSaldo = SqlSaldo & "@CtaCtb2"

            Dim ParamSaldo() As SqlClient.SqlParameter = { _
                New SqlClient.SqlParameter("@Id_Cliente", Trim(id_cliente)), _
                New SqlClient.SqlParameter("@Id_Empresa", Trim(Id_Empresa)), _
                New SqlClient.SqlParameter("@Id_Sucursal", Trim(id_sucursal)), _
                New SqlClient.SqlParameter("@GpoCredito", Trim(GpoCredito)), _
                New SqlClient.SqlParameter("@Ejercicio", Trim(Ejercicio)), _
                New SqlClient.SqlParameter("@Id_Usuario", Trim(Glb_Usuario)), _
                New SqlClient.SqlParameter("@CtaCtb1", XCtaCtb1), _
                New SqlClient.SqlParameter("@CtaCtb2", XCtaCtb2)}

            ' A failed or zero-row insert ends here with -1; Inserta_CliSaldosOFI has already
            ' shown its own message.
            If Inserta_CliSaldosOFI(SqlSaldo, ParamSaldo) <= 0 Then
                pubActSaldoCLIOFI = -1
                Exit Function
            End If

        Else
            Rs1.Read()
            Saldo = Valor(Rs1!saldo_dic)
            Rs1.Close() : Rs1 = Nothing
        End If

        ' Builds one UPDATE for the year. Column names come from pubMesCorto(i) lower-cased, which
        ' must yield the same suffixes as the cargo_/abono_/saldo_ columns. Example: Cargo 100,
        ' Abono 30, MesInicio 3. Month 3 gets cargo +100, abono +30 and saldo +70, and saldo for
        ' months 4 to 12 each gets +70. Each saldo is cumulative, while cargo and abono belong
        ' only to the posting month. Months before MesInicio are untouched.
        SqlSaldo = "Update CliSaldos Set "
        For i = MesInicio To 12

            MesOpera = LCase$(pubMesCorto(i))

            If i = MesInicio Then
                ' Amounts are written into the SQL text through Val rather than passed as
                ' parameters.
                SqlSaldo = SqlSaldo & "cargo_" & MesOpera & " = cargo_" & MesOpera & " + " & Val(Cargo) & ", "
                SqlSaldo = SqlSaldo & "abono_" & MesOpera & " = abono_" & MesOpera & " + " & Val(Abono) & ", "
                SqlSaldo = SqlSaldo & "saldo_" & MesOpera & " = saldo_" & MesOpera & " + " & Val(Cargo) & " - " & Val(Abono) & ", "
            Else
                SqlSaldo = SqlSaldo & "saldo_" & MesOpera & " = saldo_" & MesOpera & " + " & Val(Cargo) & " - " & Val(Abono) & ", "
            End If
        Next

        ' Fum and Id_usuario follow the trailing comma left by the loop, which keeps the SET list
        ' well formed.
        SqlSaldo = SqlSaldo & " Fum = '" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "', "
        SqlSaldo = SqlSaldo & " Id_usuario = @Id_Usuario "
        SqlSaldo = SqlSaldo + " Where id_empresa  = @Id_Empresa    "
        SqlSaldo = SqlSaldo + " And Id_sucursal   = @Id_Sucursal   "
        SqlSaldo = SqlSaldo + " And Id_cliente    = @Id_Cliente    "
        SqlSaldo = SqlSaldo + " And Gpocredito    = @GpoCredito    "
        SqlSaldo = SqlSaldo + " And Ejercicio     = @Ejercicio     "

        Dim Cmd2 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
        ParametrosSaldoCLIOFI(Cmd2, Id_Empresa, id_sucursal, id_cliente, GpoCredito, Ejercicio)
        Cmd2.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        RecAfe = Cmd2.ExecuteNonQuery
        ' Zero affected rows means no row exists under these keys. The user is warned and the
        ' function keeps its initial -1, skipping the later-year and Clientes updates.
        If RecAfe <= 0 Then
            MsgBox("No se pudo localizar la tabla de saldos.", MsgBoxStyle.Critical, "Ejercicio " & Ejercicio)
        Else
            Saldo = Saldo + Val(Cargo) - Val(Abono)

            ' Checar el ejercicio si hay saldos posteiores, si si actualizar 
            SqlSaldo = " Select Id_Cliente From CliSaldos "
            SqlSaldo = SqlSaldo + " Where id_empresa  = @Id_Empresa    "
            SqlSaldo = SqlSaldo + " And id_sucursal   = @Id_Sucursal   "
            SqlSaldo = SqlSaldo + " And id_cliente    = @Id_Cliente    "
            SqlSaldo = SqlSaldo + " And GpoCredito    = @GpoCredito    "
            SqlSaldo = SqlSaldo + " And Ejercicio     > @Ejercicio     "

            Dim Cmd3 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
            ParametrosSaldoCLIOFI(Cmd3, Id_Empresa, id_sucursal, id_cliente, GpoCredito, Ejercicio)
            Dim Rs3 As SqlClient.SqlDataReader
            Rs3 = Cmd3.ExecuteReader
            ' HasRows is captured before Close, because a closed reader can't be asked.
            Dim HayPosteriores As Boolean = Rs3.HasRows
            Rs3.Close() : Rs3 = Nothing
            If HayPosteriores = True Then
                SqlSaldo = "Update CliSaldos SET "
                SqlSaldo = SqlSaldo & "saldo_ant = saldo_ant + " & Val(Cargo) & " - " & Val(Abono) & ", "
                For i = 1 To 12
                    MesOpera = LCase$(pubMesCorto(i))
                    SqlSaldo = SqlSaldo & "saldo_" & MesOpera & " = saldo_" & MesOpera & " + " & Val(Cargo) & " - " & Val(Abono) & ", "
                Next i
                SqlSaldo = SqlSaldo & " Fum               = '" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "', "
                SqlSaldo = SqlSaldo & " id_usuario        = @Id_Usuario    "
                SqlSaldo = SqlSaldo + " Where id_empresa  = @Id_Empresa    "
                SqlSaldo = SqlSaldo + " And id_sucursal = @Id_Sucursal     "
                SqlSaldo = SqlSaldo + " And id_cliente  = @Id_Cliente      "
                SqlSaldo = SqlSaldo + " And GpoCredito  = @GpoCredito      "
                SqlSaldo = SqlSaldo + " And Ejercicio   > @Ejercicio       "

                Dim Cmd5 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
                ParametrosSaldoCLIOFI(Cmd5, Id_Empresa, id_sucursal, id_cliente, GpoCredito, Ejercicio)
                Cmd5.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
                RecAfe = Cmd5.ExecuteNonQuery
                ' If the later-year update hits nothing, the function exits with -1 and
                ' Clientes.Saldo isn't adjusted, although the current year has already been
                ' updated.
                If RecAfe <= 0 Then
                    MsgBox("No se pudo localizar la tabla de saldos.", MsgBoxStyle.Critical, "Ejercicio " & Ejercicio)
                    Exit Function
                End If
            End If

            ' Clientes.Saldo is keyed by client only, so it receives the same net with no company,
            ' branch or year filter. Its affected-row count isn't checked.
            SqlSaldo = " Update Clientes Set "
            SqlSaldo = SqlSaldo & " Saldo = saldo + " & Val(Cargo) & " - " & Val(Abono)
            SqlSaldo = SqlSaldo & " Where Id_Cliente = @Id_Cliente "
            Dim Cmd6 As New SqlClient.SqlCommand(SqlSaldo, Glb_cnnServer)
            Cmd6.Parameters.AddWithValue("@Id_Cliente", Trim(id_cliente))
            Cmd6.ExecuteNonQuery()

            ' RecAfe is shared, so this is the count from the later-year update when one ran,
            ' otherwise from the current-year update.
            pubActSaldoCLIOFI = RecAfe
        End If

    End Function

    Private Sub ParametrosSaldoCLIOFI(ByVal Cmd As SqlClient.SqlCommand, _
                                      ByVal Id_Empresa As String, _
                                      ByVal id_sucursal As String, _
                                      ByVal id_cliente As String, _
                                      ByVal GpoCredito As String, _
                                      ByVal Ejercicio As String)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(id_sucursal))
        Cmd.Parameters.AddWithValue("@Id_Cliente", Trim(id_cliente))
        Cmd.Parameters.AddWithValue("@GpoCredito", Trim(GpoCredito))
        Cmd.Parameters.AddWithValue("@Ejercicio", Trim(Ejercicio))
    End Sub

    Public Function Inserta_CliSaldosOFI(ByVal SqlValores As String) As Integer
        Return Inserta_CliSaldosOFI(SqlValores, Nothing)
    End Function

    ''' <summary>
    ''' Inserts one CliSaldos row from a caller-built value list that must match the 46 columns
    ''' below in count and order. Returns the affected-row count, also left in the shared RecAfe, or
    ''' -1 after showing the error.
    ''' </summary>
    Private Function Inserta_CliSaldosOFI(ByVal SqlValores As String, _
                                          ByVal Parametros() As SqlClient.SqlParameter) As Integer
        On Error GoTo Err_Inserta_CliSaldosOFI
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " id_cliente,   "
        Sql1 = Sql1 & " id_empresa,   "
        Sql1 = Sql1 & " id_sucursal,  "
        Sql1 = Sql1 & " GpoCredito,   "
        Sql1 = Sql1 & " ejercicio,    "
        Sql1 = Sql1 & " saldo_ant,    "
        Sql1 = Sql1 & " cargo_ene,    "      '1er. Renglón
        Sql1 = Sql1 & " abono_ene,    "
        Sql1 = Sql1 & " saldo_ene,    "
        Sql1 = Sql1 & " cargo_feb,    "
        Sql1 = Sql1 & " abono_feb,    "
        Sql1 = Sql1 & " saldo_feb,    "
        Sql1 = Sql1 & " cargo_mar,    "
        Sql1 = Sql1 & " abono_mar,    "
        Sql1 = Sql1 & " saldo_mar,    "
        Sql1 = Sql1 & " cargo_abr,    "
        Sql1 = Sql1 & " abono_abr,    "
        Sql1 = Sql1 & " saldo_abr,    "
        Sql1 = Sql1 & " cargo_may,    "      '3er. Renglón
        Sql1 = Sql1 & " abono_may,    "
        Sql1 = Sql1 & " saldo_may,    "
        Sql1 = Sql1 & " cargo_jun,    "
        Sql1 = Sql1 & " abono_jun,    "
        Sql1 = Sql1 & " saldo_jun,    "
        Sql1 = Sql1 & " cargo_jul,    "
        Sql1 = Sql1 & " abono_jul,    "
        Sql1 = Sql1 & " saldo_jul,    "
        Sql1 = Sql1 & " cargo_ago,    "
        Sql1 = Sql1 & " abono_ago,    "
        Sql1 = Sql1 & " saldo_ago,    "
        Sql1 = Sql1 & " cargo_sep,    "
        Sql1 = Sql1 & " abono_sep,    "      '5o. Renglón
        Sql1 = Sql1 & " saldo_sep,    "
        Sql1 = Sql1 & " cargo_oct,    "
        Sql1 = Sql1 & " abono_oct,    "
        Sql1 = Sql1 & " saldo_oct,    "
        Sql1 = Sql1 & " cargo_nov,    "
        Sql1 = Sql1 & " abono_nov,    "
        Sql1 = Sql1 & " saldo_nov,    "
        Sql1 = Sql1 & " cargo_dic,    "
        Sql1 = Sql1 & " abono_dic,    "
        Sql1 = Sql1 & " saldo_dic,    "
        Sql1 = Sql1 & " fum,          "
        Sql1 = Sql1 & " id_usuario,   "
        Sql1 = Sql1 & " ctactb1,      "
        Sql1 = Sql1 & " ctactb2       "

        Sql = ""
        Sql = "Insert Into CliSaldos (" & Sql1 & ") Values (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        ' When parameters are given, every @name in SqlValores must be among them; otherwise the
        ' command fails and -1 is returned.
        If Parametros IsNot Nothing Then
            Cm_Field.Parameters.AddRange(Parametros)
        End If
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_CliSaldosOFI = RecAfe
        Exit Function

Err_Inserta_CliSaldosOFI:
        Inserta_CliSaldosOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar Saldos Contables")
    End Function
#End Region


    ''' <summary>
    ''' Inserts one CLI_EdoCta row from a caller-built value list, outside any transaction. When
    ''' CveDocto is exactly "D" (case-sensitive), the list must include fechavence and fechapago
    ''' right after referencia, 33 values in all. For any other CveDocto those two are left out and
    ''' 31 values are expected. Returns affected rows, or -1 after a message.
    ''' </summary>
    Function Inserta_CLI_EdoCtaOFI(ByVal SqlValores As String, _
                                ByVal CveDocto As String) As Integer
        On Error GoTo Err_Inserta_CLI_EdoCta
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " cve_documento,"
        Sql1 = Sql1 & " id_cliente,   "
        Sql1 = Sql1 & " id_empresa,   "
        Sql1 = Sql1 & " id_sucursal,  "
        Sql1 = Sql1 & " ejercicio,    "
        Sql1 = Sql1 & " fecha,        "
        Sql1 = Sql1 & " tipocartera,  "
        Sql1 = Sql1 & " tipodoc,      "
        Sql1 = Sql1 & " serie,        "
        Sql1 = Sql1 & " numero,       "
        Sql1 = Sql1 & " referencia,   "
        If CveDocto = "D" Then
            Sql1 = Sql1 & " fechavence,   "
            Sql1 = Sql1 & " fechapago,    "
        End If
        Sql1 = Sql1 & " id_vendedor,  "
        Sql1 = Sql1 & " concepto,     "
        Sql1 = Sql1 & " moneda,       "
        Sql1 = Sql1 & " importe,      "
        Sql1 = Sql1 & " iva,          "
        Sql1 = Sql1 & " total,        "
        Sql1 = Sql1 & " tcambio,      "
        Sql1 = Sql1 & " gpocredito,   "
        Sql1 = Sql1 & " cargo,        "
        Sql1 = Sql1 & " abono,        "
        Sql1 = Sql1 & " cvedocto,     "
        Sql1 = Sql1 & " saldodocto,   "
        Sql1 = Sql1 & " folio_aclaracion, "
        Sql1 = Sql1 & " fum,          "
        Sql1 = Sql1 & " id_usuario,   "
        Sql1 = Sql1 & " feccap,       "
        Sql1 = Sql1 & " autonumsuc,   "
        Sql1 = Sql1 & " poliza,       "
        Sql1 = Sql1 & " fechapoliza,  "
        Sql1 = Sql1 & " apl_contable  "

        Sql = ""
        Sql = "Insert Into CLI_EdoCta (" & Sql1 & ") Values (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_CLI_EdoCtaOFI = RecAfe
        Exit Function

Err_Inserta_CLI_EdoCta:
        Inserta_CLI_EdoCtaOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar Estado de Cuenta de Clientes")
    End Function


    ''' <summary>
    ''' Same column layout and "D" rule as Inserta_CLI_EdoCtaOFI, but writes NetCLI_EdoCta and runs
    ''' the command in Transa. SqlClient requires commands on a connection with an open local
    ''' transaction to carry it. On error it returns -1 after a message without rolling back; that
    ''' is left to the caller.
    ''' </summary>
    Function Inserta_NetCLI_EdoCtaOFI(ByVal SqlValores As String, _
                                      ByVal CveDocto As String, _
                                      ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Err_Inserta_NetCLI_EdoCta
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " cve_documento,"
        Sql1 = Sql1 & " id_cliente,   "
        Sql1 = Sql1 & " id_empresa,   "
        Sql1 = Sql1 & " id_sucursal,  "
        Sql1 = Sql1 & " ejercicio,    "
        Sql1 = Sql1 & " fecha,        "
        Sql1 = Sql1 & " tipocartera,  "
        Sql1 = Sql1 & " tipodoc,      "
        Sql1 = Sql1 & " serie,        "
        Sql1 = Sql1 & " numero,       "
        Sql1 = Sql1 & " referencia,   "
        If CveDocto = "D" Then
            Sql1 = Sql1 & " fechavence,   "
            Sql1 = Sql1 & " fechapago,    "
        End If
        Sql1 = Sql1 & " id_vendedor,  "
        Sql1 = Sql1 & " concepto,     "
        Sql1 = Sql1 & " moneda,       "
        Sql1 = Sql1 & " importe,      "
        Sql1 = Sql1 & " iva,          "
        Sql1 = Sql1 & " total,        "
        Sql1 = Sql1 & " tcambio,      "
        Sql1 = Sql1 & " gpocredito,   "
        Sql1 = Sql1 & " cargo,        "
        Sql1 = Sql1 & " abono,        "
        Sql1 = Sql1 & " cvedocto,     "
        Sql1 = Sql1 & " saldodocto,   "
        Sql1 = Sql1 & " folio_aclaracion, "
        Sql1 = Sql1 & " fum,          "
        Sql1 = Sql1 & " id_usuario,   "
        Sql1 = Sql1 & " feccap,       "
        Sql1 = Sql1 & " autonumsuc,   "
        Sql1 = Sql1 & " poliza,       "
        Sql1 = Sql1 & " fechapoliza,  "
        Sql1 = Sql1 & " apl_contable  "

        Sql = ""
        Sql = "Insert Into NetCLI_EdoCta (" & Sql1 & ") Values (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_NetCLI_EdoCtaOFI = RecAfe
        Exit Function

Err_Inserta_NetCLI_EdoCta:
        Inserta_NetCLI_EdoCtaOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar Estado Cuenta Clientes")
    End Function


    ''' <summary>
    ''' Inserts into NetPro_Edocta within Transa. It has Proveedor, tipopasivo and id_comprador
    ''' where the client tables have their own columns, and no gpocredito. That gives 32 values when
    ''' CveDocto is "D" (with fechavence and fechapago after referencia) and 30 otherwise. Returns
    ''' affected rows, or -1 after a message.
    ''' </summary>
    Function Inserta_NetPro_EdoctaOFI(ByVal SqlValores As String, _
                                      ByVal CveDocto As String, _
                                      ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Err_Inserta_Proveedor
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " cve_documento,"
        Sql1 = Sql1 & " Proveedor,    "
        Sql1 = Sql1 & " id_empresa,   "
        Sql1 = Sql1 & " id_sucursal,  "
        Sql1 = Sql1 & " ejercicio,    "
        Sql1 = Sql1 & " fecha,        "
        Sql1 = Sql1 & " tipopasivo,   "
        Sql1 = Sql1 & " tipodoc,      "
        Sql1 = Sql1 & " serie,        "
        Sql1 = Sql1 & " numero,       "
        Sql1 = Sql1 & " referencia,   "
        If CveDocto = "D" Then
            Sql1 = Sql1 & " fechavence,   "
            Sql1 = Sql1 & " fechapago,    "
        End If
        Sql1 = Sql1 & " id_comprador, "
        Sql1 = Sql1 & " concepto,     "
        Sql1 = Sql1 & " moneda,       "
        Sql1 = Sql1 & " importe,      "
        Sql1 = Sql1 & " iva,          "
        Sql1 = Sql1 & " total,        "
        Sql1 = Sql1 & " tcambio,      "
        Sql1 = Sql1 & " cargo,        "
        Sql1 = Sql1 & " abono,        "
        Sql1 = Sql1 & " cvedocto,     "
        Sql1 = Sql1 & " saldodocto,   "
        Sql1 = Sql1 & " folio_aclaracion, "
        Sql1 = Sql1 & " fum,          "
        Sql1 = Sql1 & " id_usuario,   "
        Sql1 = Sql1 & " feccap,       "
        Sql1 = Sql1 & " autonumsuc,   "
        Sql1 = Sql1 & " poliza,       "
        Sql1 = Sql1 & " fechapoliza,  "
        Sql1 = Sql1 & " apl_contable  "

        Sql = ""
        Sql = "Insert Into NetPro_Edocta (" & Sql1 & ") Values (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_NetPro_EdoctaOFI = RecAfe
        Exit Function

Err_Inserta_Proveedor:
        Inserta_NetPro_EdoctaOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar Estado Cuenta Proveedores")
    End Function


    ''' <summary>
    ''' Returns the next folio for a company/branch/series/CliPro in TipoDoctos, inside Transa. If
    ''' the row is missing, it creates one with folio 1 and returns 1, or -1 if that insert fails.
    ''' Otherwise it reads Folio, writes Folio+1 and returns it; a stored 41 yields 42. The update
    ''' is retried until it affects a row. Every eleventh consecutive miss shows a message and
    ''' restarts the count, and the loop continues. Any raised error returns 0 after a message.
    ''' </summary>
    Function Sp_NetIncTipoDoctosOFI(ByVal VarId_Empresa As String, _
                                    ByVal VarId_Sucursal As String, _
                                    ByVal VarSerie As String, _
                                    ByVal VarCliPro As String, _
                                    ByVal Transa As SqlClient.SqlTransaction) As Long
        On Error GoTo Err_Sp_INC_TipoDoctos

        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand
        Dim Rs_Campos As SqlClient.SqlDataReader
        Dim Reintentos As Integer = 0
        Dim VarFolio As Long = 0
        Dim LockError As Boolean

        Sql = " Select * From TipoDoctos    "
        Sql = Sql & " Where id_empresa  = @Id_Empresa    "
        Sql = Sql & " And id_sucursal   = @Id_Sucursal   "
        Sql = Sql & " And Serie         = @Serie         "
        Sql = Sql & " And CliPro        = @CliPro        "

        LockError = False

        While LockError = False

            Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
            ParametrosTipoDoctosOFI(Cm_Field, VarId_Empresa, VarId_Sucursal, VarSerie, VarCliPro)
            Rs_Campos = Cm_Field.ExecuteReader
            If Rs_Campos.HasRows = False Then

                Rs_Campos.Close() : Rs_Campos = Nothing
                VarFolio = -1

                ' Values must match the 25 TipoDoctos columns of Inserta_TipoDoctosOFI: keys and
                ' name as parameters, then tipo 'COMPRA', naturaleza, externa, automatica,
                ' cvedocto, folio 1, three previous folios 0, three previous dates and fum set to
                ' now, the user, and six empty strings for apl_contable and cuenta1 to cuenta5.
                Sql1 = ""
                Sql1 = Sql1 & "@CliPro,"
                Sql1 = Sql1 & "@Id_Empresa,"
                Sql1 = Sql1 & "@Id_Sucursal,"
                Sql1 = Sql1 & "@Serie,"
                Sql1 = Sql1 & "@Nombre,"
                Sql1 = Sql1 & "'COMPRA',"

                ' "pro" in any letter case gives naturaleza CARGO and cvedocto D; any other CliPro
                ' gives ABONO and M.
                If LCase(VarCliPro) = "pro" Then
                    Sql1 = Sql1 & "'CARGO',"
                    Sql1 = Sql1 & "'NO',"
                    Sql1 = Sql1 & "'SI',"
                    Sql1 = Sql1 & "'D',"
                Else
                    Sql1 = Sql1 & "'ABONO',"
                    Sql1 = Sql1 & "'NO',"
                    Sql1 = Sql1 & "'SI',"
                    Sql1 = Sql1 & "'M',"
                End If

                Sql1 = Sql1 & "1,"
                Sql1 = Sql1 & "0,"
                Sql1 = Sql1 & "0,"
                Sql1 = Sql1 & "0,"
                Sql1 = Sql1 & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
                Sql1 = Sql1 & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
                Sql1 = Sql1 & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "',"
                Sql1 = Sql1 & "@Id_Usuario,"
                Sql1 = Sql1 & "'" & Format(Now, "yyyy/MM/dd HH:mm:ss") & "', "
                Sql1 = Sql1 & "'', "
                Sql1 = Sql1 & "'', "
                Sql1 = Sql1 & "'', "
                Sql1 = Sql1 & "'', "
                Sql1 = Sql1 & "'', "
                Sql1 = Sql1 & "'' "

                Dim ParamTipo() As SqlClient.SqlParameter = { _
                    New SqlClient.SqlParameter("@CliPro", Trim(VarCliPro)), _
                    New SqlClient.SqlParameter("@Id_Empresa", Trim(VarId_Empresa)), _
                    New SqlClient.SqlParameter("@Id_Sucursal", Trim(VarId_Sucursal)), _
                    New SqlClient.SqlParameter("@Serie", Trim(VarSerie)), _
                    New SqlClient.SqlParameter("@Nombre", "CONSECUTIVO " & Trim(VarSerie)), _
                    New SqlClient.SqlParameter("@Id_Usuario", Trim(Glb_Usuario))}

                If Inserta_TipoDoctosOFI(Sql1, Transa, ParamTipo) <= 0 Then
                    Return -1
                End If

                ' A new series starts at 1, which is returned directly without running the
                ' increment below.
                Return 1

            End If

            Rs_Campos.Read()
            VarFolio = Rs_Campos!Folio + 1
            Sql1 = " Update TipoDoctos Set Folio  = @Folio "
            Sql1 = Sql1 & " Where id_empresa    = @Id_Empresa    "
            Sql1 = Sql1 & " And id_sucursal     = @Id_Sucursal   "
            Sql1 = Sql1 & " And Serie           = @Serie         "
            Sql1 = Sql1 & " And Clipro          = @CliPro        "

            Cm_Field = New SqlClient.SqlCommand(Sql1, Glb_cnnServer, Transa)
            ' The new folio is sent as text, and the four key parameters match those of the
            ' SELECT.
            Cm_Field.Parameters.AddWithValue("@Folio", CStr(VarFolio))
            ParametrosTipoDoctosOFI(Cm_Field, VarId_Empresa, VarId_Sucursal, VarSerie, VarCliPro)
            RecAfe = Cm_Field.ExecuteNonQuery

            ' Zero affected rows counts as a miss, and the loop re-reads Folio and tries again.
            If RecAfe <= 0 Then
                Reintentos += 1
                If Reintentos > 10 Then
                    MsgBox("No se puede lograr incrementar el folio de operación debido a que otro proceso se encuentra utilizando el registro", MsgBoxStyle.Critical, "Error")
                    Reintentos = 0
                End If
            Else
                LockError = True
            End If

            ' This pass's reader is closed before the next SELECT runs.
            Rs_Campos.Close() : Rs_Campos = Nothing

        End While

        Return VarFolio

Err_Sp_INC_TipoDoctos:
        If Rs_Campos IsNot Nothing AndAlso Not Rs_Campos.IsClosed Then Rs_Campos.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( sp_NetIncTipoDoctosOFI )")
        Return 0
    End Function

    ''' <summary>
    ''' Adds the four trimmed key parameters shared by the TipoDoctos SELECT and UPDATE.
    ''' </summary>
    Private Sub ParametrosTipoDoctosOFI(ByVal Cmd As SqlClient.SqlCommand, _
                                        ByVal VarId_Empresa As String, _
                                        ByVal VarId_Sucursal As String, _
                                        ByVal VarSerie As String, _
                                        ByVal VarCliPro As String)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(VarId_Sucursal))
        Cmd.Parameters.AddWithValue("@Serie", Trim(VarSerie))
        Cmd.Parameters.AddWithValue("@CliPro", Trim(VarCliPro))
    End Sub


    ''' <summary>
    ''' This overload attaches no parameters, so SqlValores must contain only literals.
    ''' </summary>
    Function Inserta_TipoDoctosOFI(ByVal SqlValores As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        Return Inserta_TipoDoctosOFI(SqlValores, Transa, Nothing)
    End Function

    ''' <summary>
    ''' Inserts one TipoDoctos row whose value list must match the 25 columns below in order.
    ''' Returns affected rows, or -1 after a message.
    ''' </summary>
    Private Function Inserta_TipoDoctosOFI(ByVal SqlValores As String, _
                                           ByVal Transa As SqlClient.SqlTransaction, _
                                           ByVal Parametros() As SqlClient.SqlParameter) As Integer
        On Error GoTo Err_Inserta_TipoDoctos
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " clipro,       "
        Sql1 = Sql1 & " id_empresa,   "
        Sql1 = Sql1 & " id_sucursal,  "
        Sql1 = Sql1 & " serie,        "
        Sql1 = Sql1 & " nombre,       "
        Sql1 = Sql1 & " tipo,         "
        Sql1 = Sql1 & " naturaleza,   "
        Sql1 = Sql1 & " externa,      "
        Sql1 = Sql1 & " automatica,   "
        Sql1 = Sql1 & " cvedocto,     "
        Sql1 = Sql1 & " folio,        "
        Sql1 = Sql1 & " folioant1,    "
        Sql1 = Sql1 & " folioant2,    "
        Sql1 = Sql1 & " folioant3,    "
        Sql1 = Sql1 & " fechaant1,    "
        Sql1 = Sql1 & " fechaant2,    "
        Sql1 = Sql1 & " fechaant3,    "
        Sql1 = Sql1 & " id_usuario,   "
        Sql1 = Sql1 & " fum,          "
        Sql1 = Sql1 & " apl_contable, "
        Sql1 = Sql1 & " cuenta1,      "
        Sql1 = Sql1 & " cuenta2,      "
        Sql1 = Sql1 & " cuenta3,      "
        Sql1 = Sql1 & " cuenta4,      "
        Sql1 = Sql1 & " cuenta5       "

        Sql = ""
        Sql = "Insert Into TipoDoctos (" & Sql1 & ") VALUES (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        If Parametros IsNot Nothing Then
            Cm_Field.Parameters.AddRange(Parametros)
        End If
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_TipoDoctosOFI = RecAfe
        Exit Function
Err_Inserta_TipoDoctos:
        Inserta_TipoDoctosOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Insertar Tipo Documentos")
    End Function


    Public Sub CargaVendedores(ByVal Combo As ComboBox,
                               ByVal Todos As Boolean)

        Dim Sql As String = ""
        Dim Rs As SqlClient.SqlDataReader
        Dim Cmd As SqlClient.SqlCommand
        Dim Id As String

        Sql = ""
        Sql += " Select Id_Vendedor                "
        Sql += " From  Vendedores V                "

        Sql += " Where V.Id_Vendedor <> ''   "

        Sql += " Order By Id_Vendedor, Nombre Asc  "

        Cmd = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Rs = Cmd.ExecuteReader

        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If

        If Rs.HasRows = True Then

            While Rs.Read()
                Id = Rs!Id_Vendedor
                Combo.Items.Add(Trim(Id))
            End While

        End If

        Rs.Close() : Rs = Nothing

    End Sub

    ''' <summary>
    ''' Inserts one CliAplicacion row. SqlValores must supply the 13 values below in column order,
    ''' as literals, since no parameters are attached. Returns affected rows, or -1 after a message.
    ''' </summary>
    Public Function Inserta_CliAplicacionOFI(ByVal SqlValores As String) As Integer
        On Error GoTo Err_Inserta_CliAplicacion
        Dim Sql As String
        Dim Sql1 As String
        Dim Cm_Field As SqlClient.SqlCommand

        Sql1 = ""
        Sql1 = Sql1 & " Cve_movimiento,   "
        Sql1 = Sql1 & " Numero,           "
        Sql1 = Sql1 & " Cve_documento,    "
        Sql1 = Sql1 & " Id_cliente,       "
        Sql1 = Sql1 & " Fecha,        "
        Sql1 = Sql1 & " Cve_aplico,   "
        Sql1 = Sql1 & " Cargo,        "
        Sql1 = Sql1 & " Abono,        "
        Sql1 = Sql1 & " Fum,          "
        Sql1 = Sql1 & " Id_usuario,   "
        Sql1 = Sql1 & " FecCap,       "
        Sql1 = Sql1 & " Referencia,   "
        Sql1 = Sql1 & " Autonumsuc    "

        Sql = ""
        Sql = "Insert Into CliAplicacion (" & Sql1 & ") Values (" & SqlValores & ")"
        Cm_Field = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        RecAfe = Cm_Field.ExecuteNonQuery
        Inserta_CliAplicacionOFI = RecAfe
        Exit Function
Err_Inserta_CliAplicacion:
        Inserta_CliAplicacionOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Al insertar en Aplicacion de Clientes")
    End Function


End Module

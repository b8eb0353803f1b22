Partial Module VOficina


    ''' <summary>
    ''' Builds the fixed 39-column list of NetMovtosInventDet; the caller must pass SqlValores as
    ''' ready-made SQL literals, comma-separated, in exactly this column order and count. The values
    ''' are placed into the statement as given. The function returns the affected-row count from
    ''' ExecuteNonQuery, or -1 after any runtime error. Transa is optional, so callers that run
    ''' outside a transaction can omit it.
    ''' </summary>
    Public Function Inserta_NetMovtosInventDetOFI(SqlValores As String, Optional Transa As SqlClient.SqlTransaction = Nothing) As Integer
        On Error GoTo Falla
        Dim SqlCampos As String
        Dim SqlStr As String
        Inserta_NetMovtosInventDetOFI = 0
        SqlCampos = ""
        SqlCampos += " Id_empresa,   "
        SqlCampos += " Movimiento,   "
        SqlCampos += " Renglon,      "
        SqlCampos += " Id_Sucursal,  "
        SqlCampos += " Cve_Sucursal, "
        SqlCampos += " Fecha,        "
        SqlCampos += " Articulo,     "
        SqlCampos += " Cantidad,     "
        SqlCampos += " Pedido,       "
        SqlCampos += " Devuelta,     "
        SqlCampos += " Danada,       "
        SqlCampos += " Facturada,    "
        SqlCampos += " CostoFactura, "
        SqlCampos += " CostoBruto,   "
        SqlCampos += " CostoNeto,    "
        SqlCampos += " Precio,       "
        SqlCampos += " Iva,          "
        SqlCampos += " UnidadCompra, "
        SqlCampos += " Unidades,     "
        SqlCampos += " Fum,          "
        SqlCampos += " Id_Usuario,   "
        SqlCampos += " Tipo,         "
        SqlCampos += " Folio,        "
        SqlCampos += " Pedida,       "
        SqlCampos += " LCredito,     "
        SqlCampos += " Comentarios,  "
        SqlCampos += " Centrocosto,  "
        SqlCampos += " Unidadcosto,  "
        SqlCampos += " Total,        "
        SqlCampos += " Orden,        "
        SqlCampos += " Entrada,      "
        SqlCampos += " Salida,       "
        SqlCampos += " Debe,         "
        SqlCampos += " Haber,        "
        SqlCampos += " CostoProm,    "
        SqlCampos += " Flete,        "
        SqlCampos += " Msyo,         "
        SqlCampos += " Gastos1,      "
        ' The last column has no trailing comma, so the list closes cleanly inside the parentheses
        ' of the INSERT.
        SqlCampos += " Gastos2       "

        SqlStr = "Insert InTo NetMovtosInventDet (" & SqlCampos & ") VALUES (" & SqlValores & ")"
        ' RecAfe is not a local variable here. It receives the row count, which is returned
        ' through CInt, so a normal insert of one row returns 1.
        RecAfe = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa).ExecuteNonQuery
        Return CInt(RecAfe)
' Any error jumps here: the error text is shown, then -1 is returned so callers can tell a failure
' (-1) apart from an insert that touched no rows (0).
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Proceso de Inserta NetMovtosInvent Detalle")
        Return -1
    End Function

    ''' <summary>
    ''' Same pattern as the detail insert, but for operacionesinv with 14 columns. Transa is
    ''' required here, and SqlValores must supply the 14 literals in the order listed.
    ''' </summary>
    Public Function Inserta_OperacionesInvOFI(SqlValores As String, Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Falla
        Dim SqlCampos As String
        Dim SqlStr As String

        ' The return value starts at 0 and is only replaced by the two Return statements below.
        Inserta_OperacionesInvOFI = 0
        SqlCampos = ""
        SqlCampos += " id_empresa,   "
        SqlCampos += " id_sucursal,  "
        SqlCampos += " tipo,         "
        SqlCampos += " nombre,       "
        SqlCampos += " enuso,        "
        SqlCampos += " folio,        "
        SqlCampos += " folioant1,    "
        SqlCampos += " folioant2,    "
        SqlCampos += " folioant3,    "
        SqlCampos += " fechaant1,    "
        SqlCampos += " fechaant2,    "
        SqlCampos += " fechaant3,    "
        SqlCampos += " fum,          "
        SqlCampos += " Usuariofum    "

        SqlStr = "INSERT INTO operacionesinv (" & SqlCampos & ") VALUES (" & SqlValores & ")"
        RecAfe = New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa).ExecuteNonQuery
        Return CInt(RecAfe)
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Proceso de Inserta Operaciones de Inventarios")
        Return -1
    End Function

    ''' <summary>
    ''' Posts one stock movement for an article in a store and returns True only when every write
    ''' succeeds. It reads the current existencias row (creating a zeroed one if missing),
    ''' recomputes stock, cost balance, last cost and average cost according to CveTipo, and writes
    ''' them back. It then copies the average cost to articulos when needed and adds the movement to
    ''' the monthly columns of CostosArt for the year of Fecha. All work runs on Transa; nothing
    ''' here commits or rolls back.
    ''' </summary>
    Public Function pub_GrabaExistenciasDet(ByVal VarId_Empresa As String, ByVal VarId_Sucursal As String, ByVal VarCve_empresa As String, ByVal VarCve_sucursal As String, _
                                   ByVal VarArticulo As String, ByVal AutoNumSuc As String, ByVal Fecha As Date, ByVal Tipo As String, ByVal CveTipo As String, ByVal Referencia As String, _
                                   ByVal Entrada As Decimal, ByVal Salida As Decimal, ByVal Apartado As Decimal, ByVal Separado As Decimal, ByVal CostoTotal As Decimal, _
                                   ByVal PrecioVta As Decimal, ByVal movimiento As String, ByVal Transa As SqlClient.SqlTransaction, Optional CostoProm As Decimal = 0, _
                                   Optional ByVal CosteoAutomatico As Boolean = False) As Object

        On Error GoTo Falla
        Dim CostoSinIva As Decimal
        Dim SaldoCosto As Decimal
        Dim SaldoExistencia As Decimal
        Dim BnActCosto As Boolean
        Dim Ejercicio As String
        Dim Periodo As String
        Dim CostoPromAnt As Decimal
        Dim UltEntrada As String
        Dim UltSalida As String
        Dim SQLTEXT As String
        Dim ImpCto As Boolean

        UltEntrada = ""
        UltSalida = ""

        ' Any Exit Function before the final Return True leaves this False, so every failure path
        ' reports False.
        pub_GrabaExistenciasDet = False

        'Aqui se actualizara que tiene existencias
        CostoPromAnt = 0
        ' The lookup matches tienda against VarCve_sucursal (the store key), while CostosArt
        ' further down is keyed by VarId_Sucursal instead.
        SQLTEXT = ""
        SQLTEXT += " Select "
        SQLTEXT += " Existencia , apartado , separado,     "
        SQLTEXT += " Costoultimo, CostoProm, Saldocosto,   "
        SQLTEXT += " Ultentrada, ultsalida                 "
        SQLTEXT += " From Existencias                      "
        SQLTEXT += " Where Id_empresa  = @Id_Empresa  "
        SQLTEXT += " And articulo      = @Articulo    "
        SQLTEXT += " And tienda        = @Tienda"

        Dim Rs As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQLTEXT, Glb_cnnServer, Transa)
        Rs.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
        Rs.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))
        Rs.Parameters.AddWithValue("@Tienda", Trim(VarCve_sucursal))
        Dim Reg As SqlClient.SqlDataReader = Rs.ExecuteReader
        ' When no row exists, a new row is inserted with the three trimmed keys (single quotes
        ' doubled) followed by literal defaults. All running balances keep their zero starting
        ' values, so the movement is then computed as the article's first one in that store.
        If Not Reg.HasRows Then
            Reg.Close()
            Reg = Nothing
            SQLTEXT = ""
            SQLTEXT += "'" & Replace(Trim(VarId_Empresa), "'", "''") & "',     "
            SQLTEXT += "'" & Replace(Trim(VarArticulo), "'", "''") & "',       "
            SQLTEXT += "'" & Replace(Trim(VarCve_sucursal), "'", "''") & "',   "
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "" & "',"
            SQLTEXT += "'" & "" & "',"
            If Inserta_ExistenciasOFI(SQLTEXT, Transa) <= 0 Then
                MsgBox("No se pudo grabar existencias nuevo para el articulo", MsgBoxStyle.Critical, " Error : " & Trim(VarArticulo))
                Exit Function
            End If
        Else
            ' For an existing row, the stored balances replace the local starting values,
            ' including the CostoProm passed by the caller. CostoPromAnt keeps the stored average
            ' so a change can be detected later, and the dates become yyyy/MM/dd text for the
            ' comparisons further down.
            Reg.Read()
            SaldoExistencia = Valor(Reg("existencia"))
            Apartado = Valor(Reg("apartado"))
            Separado = Valor(Reg("separado"))
            CostoSinIva = Valor(Reg("costoultimo"))
            CostoProm = Valor(Reg("costoprom"))
            CostoPromAnt = CostoProm
            SaldoCosto = Valor(Reg("saldocosto"))
            UltEntrada = Format(Reg("ultentrada"), "yyyy/MM/dd")
            UltSalida = Format(Reg("ultsalida"), "yyyy/MM/dd")
            Reg.Close()
            Reg = Nothing
        End If

        ' A blank CveTipo is derived from the quantities: any non-zero Entrada makes it 10 (an
        ' entry), otherwise 20 (an exit).
        If CveTipo = "" Then
            If Entrada <> 0 Then
                CveTipo = 10
            Else
                CveTipo = 20
            End If
        End If

        ' Codes 10, 11 and 15 are entries, 20 is an exit valued at the current average, and 25 is
        ' an exit valued at CostoTotal. Any other code leaves the balances as read.
        Select Case CveTipo
            Case "10", "11", "15"

                ' Example: stock 10 with SaldoCosto 1000, and an entry of 5 costing 600. Stock
                ' becomes 15, SaldoCosto 1600, CostoSinIva 600/5 = 120, and CostoProm 1600/15 ≈
                ' 106.67.
                SaldoExistencia = SaldoExistencia + (Entrada - Salida)
                SaldoCosto = SaldoCosto + CostoTotal
                ' A zero net quantity would divide by zero, so the last cost is set to 0 instead.
                If Entrada - Salida <> 0 Then
                    CostoSinIva = CostoTotal / (Entrada - Salida)

                Else
                    CostoSinIva = 0
                End If

                ' Zero stock after the movement would divide by zero, so the average falls to 0.
                If SaldoExistencia <> 0 Then
                    CostoProm = SaldoCosto / SaldoExistencia
                Else
                    CostoProm = 0
                End If

            ' Example: stock 15, SaldoCosto 1600, CostoProm ≈ 106.67, Salida 3. Stock becomes 12
            ' and SaldoCosto 1600 − 320 = 1280. Because the units leave at the average, the
            ' average itself is not recalculated.
            Case "20"

                SaldoExistencia = SaldoExistencia - (Salida - Entrada)
                SaldoCosto = SaldoCosto - ((Salida - Entrada) * CostoProm)
                ' This runs after the balances are computed, so they use the original quantities.
                ' The salanual, disponible and CostosArt writes below see the normalised pair: a
                ' negative Salida becomes a positive Entrada, otherwise Entrada is cleared.
                If Salida < 0 Then
                    Entrada = Math.Abs(Salida)
                    Salida = 0
                Else
                    Salida = Salida
                    Entrada = 0
                End If

            Case "25"

                ' With automatic costing, the caller's CostoTotal is replaced by net units out
                ' times the stored average, which makes code 25 behave like an exit at average
                ' cost.
                If CosteoAutomatico Then
                    CostoTotal = (Salida - Entrada) * CostoProm
                End If

                ' Example: stock 12, SaldoCosto 1280, an exit of 2 with CostoTotal 300. Stock
                ' becomes 10, SaldoCosto 980, and the new CostoProm is 98, because the removed
                ' cost differed from the average.
                SaldoExistencia = SaldoExistencia - (Salida - Entrada)
                SaldoCosto = SaldoCosto - CostoTotal

                If SaldoExistencia <> 0 Then
                    CostoProm = SaldoCosto / SaldoExistencia
                Else
                    CostoProm = 0
                End If
            ' Unlisted codes fall through. The row is still rewritten below with the values that
            ' were read, and the exit branch is used.
            Case Else

        End Select

        ' ImpCto marks that the new average must also be copied to the articulos master. It is set
        ' only for entry codes and code 25.
        ImpCto = False
        ' Any code starting with "1" takes the entry path. The SET clause is built as text for
        ' Modifica_TablaOFI; each item ends in a comma except the last.
        If Mid(CveTipo, 1, 1) = "1" Then
            ImpCto = True
            SQLTEXT = ""
            SQLTEXT = SQLTEXT & " saldocosto = " & SaldoCosto & ","
            SQLTEXT = SQLTEXT & " existencia =  " & SaldoExistencia & ", "

            ' yyyy/MM/dd text sorts in date order, so ultentrada only moves forward when this
            ' movement is newer than the stored one.
            If Format(Fecha, "yyyy/MM/dd") > Format(UltEntrada, "yyyy/MM/dd") Then
                SQLTEXT = SQLTEXT & " ultentrada = '" & Format(Fecha, "yyyy/MM/dd") & "',"
            End If

            SQLTEXT = SQLTEXT & " costoultimo = " & CostoSinIva & ", "
            ' The previous average and the change date are recorded only when the average actually
            ' moved.
            If CostoPromAnt <> CostoProm Then
                SQLTEXT = SQLTEXT & " Costopromant = " & CostoPromAnt & ", "
                SQLTEXT = SQLTEXT & " Fechacambio  = '" & Format(Fecha, "yyyy/MM/dd") & "', "
            End If

            SQLTEXT = SQLTEXT & " costoprom = " & CostoProm & ", "

            'Reduce Pedido en transito en cada una de las entradas
            If Tipo = "RECPED" Then
                SQLTEXT = SQLTEXT & " pedtransit = pedtransit - " & (Entrada - Salida) & ","
                SQLTEXT = SQLTEXT & " pedprov = pedprov + " & (Entrada - Salida) & ","
            End If

            SQLTEXT = SQLTEXT & " entanual   = entanual + " & (Entrada - Salida) & ","
            ' Last SET item, with no trailing comma; entries increase both entanual and disponible
            ' by the net quantity.
            SQLTEXT = SQLTEXT & " disponible = disponible + " & (Entrada - Salida)

        Else

            ' The exit path also serves unlisted codes. Only saldocosto and existencia are always
            ' rewritten.
            SQLTEXT = ""
            SQLTEXT = SQLTEXT & " saldocosto = " & SaldoCosto & ", "
            SQLTEXT = SQLTEXT & " existencia = " & SaldoExistencia & ", "

            If CveTipo = "25" Then
                ImpCto = True
                If CostoPromAnt <> CostoProm Then
                    ' Right-hand values in a SQL Server UPDATE are read before the row changes, so
                    ' CostoPromAnt receives the stored average being replaced.
                    SQLTEXT = SQLTEXT & " CostoPromAnt = CostoProm, "
                    SQLTEXT = SQLTEXT & " FechaCambio = '" & Format(Fecha, "yyyy/MM/dd") & "', "
                End If
                SQLTEXT = SQLTEXT & " CostoProm = " & CostoProm & ", "
            End If

            ' Same text-date rule as ultentrada: ultsalida only advances to a newer date.
            If Format(Fecha, "yyyy/MM/dd") > Format(UltSalida, "yyyy/MM/dd") Then
                SQLTEXT = SQLTEXT & " ultsalida = '" & Format(Fecha, "yyyy/MM/dd") & "',"
            End If

            ' Exits add Salida − Entrada to salanual and take it off disponible. A negative
            ' difference, such as a return normalised under code 20, therefore lowers salanual and
            ' raises disponible.
            SQLTEXT = SQLTEXT & " salanual  = salanual + " & (Salida - Entrada) & ","
            SQLTEXT = SQLTEXT & " disponible = disponible - " & (Salida - Entrada)

        End If

        Dim SQLCondicion As String
        SQLCondicion = ""
        ' Same key as the initial lookup, written as literals with embedded quotes doubled.
        SQLCondicion = SQLCondicion & " id_empresa      = '" & Replace(Trim(VarId_Empresa), "'", "''") & "'  "
        SQLCondicion = SQLCondicion & " And Articulo    = '" & Replace(Trim(VarArticulo), "'", "''") & "'    "
        SQLCondicion = SQLCondicion & " And Tienda      = '" & Replace(Trim(VarCve_sucursal), "'", "''") & "'"

        ' A result of zero or less counts as failure. The function returns False with the earlier
        ' insert still pending inside Transa, for the transaction's owner to resolve.
        If Modifica_TablaOFI("existencias", SQLTEXT, SQLCondicion, Transa, False) <= 0 Then
            MsgBox("No se pudo actualizar la tabla de Existencias", MsgBoxStyle.Critical, "Articulo " & Trim(VarArticulo))
            Exit Function
        End If

        SQLTEXT = ""
        If BnActCosto Then
            SQLTEXT = " UltCosto = " & CostoSinIva & ", "
            SQLTEXT = SQLTEXT & " FechaUltCosto = '" & Format(Fecha, "yyyy/MM/dd") & "'"
        End If

        ' When ImpCto is set, the new average cost is written to articulos. That row is matched by
        ' article alone, with no company or store condition.
        If ImpCto Then
            If BnActCosto Then
                SQLTEXT = SQLTEXT & ", "
            End If
            SQLTEXT = SQLTEXT & " CostoProm = '" & CostoProm & "'"
        End If

        If ImpCto Or BnActCosto Then
            If Modifica_TablaOFI("articulos", SQLTEXT, "articulo = '" & Replace(Trim(VarArticulo), "'", "''") & "'", Transa, False) <= 0 Then
                MsgBox("No se pudo actualizar tabla de Artículos", MsgBoxStyle.Critical, "Articulo " & Trim(VarArticulo))
                Exit Function
            End If
        End If

        ' Ejercicio is the four-digit year of Fecha. Periodo is the lowercased result of
        ' pubMesCorto for the month number and becomes the suffix of the CostosArt monthly column
        ' names.
        Ejercicio = Format(Fecha, "yyyy")
        Periodo = LCase(pubMesCorto(CInt(Val(Format(Fecha, "MM")))))
        ' The CostosArt row for this article, branch and year is checked through
        ' pubRevisaCostosArtOFI before it is updated; if that call fails, the function returns
        ' False.
        If Not pubRevisaCostosArtOFI(Trim(VarArticulo), Trim(VarId_Sucursal), Trim(VarId_Empresa), CInt(Val(Ejercicio)), Transa, True) Then
            MsgBox("No se pudo agregar el articulo a Costos Art " & Trim(VarArticulo), MsgBoxStyle.Information, "Error RollBack Efectuado")
            Exit Function
        End If

        SQLTEXT = ""

        ' Entries add units and cost to the month's entry columns and raise imptot. Exits add to
        ' the exit columns and lower imptot. After the code 20 normalisation, a return recorded
        ' with a negative Salida is posted here as an entry.
        If Entrada <> 0 Then
            SQLTEXT = SQLTEXT & " unient_" & Periodo & " =  unient_" & Periodo & " + " & Entrada & ",     "
            SQLTEXT = SQLTEXT & " impent_" & Periodo & " =  impent_" & Periodo & " + " & CostoTotal & ",  "
            SQLTEXT = SQLTEXT & " imptot_" & Periodo & " =  imptot_" & Periodo & " + " & CostoTotal & ",  "

        Else

            SQLTEXT = SQLTEXT & " unisal_" & Periodo & " =  unisal_" & Periodo & " + " & Salida & ",      "
            SQLTEXT = SQLTEXT & " impsal_" & Periodo & " =  impsal_" & Periodo & " + " & CostoTotal & ",  "
            SQLTEXT = SQLTEXT & " imptot_" & Periodo & " =  imptot_" & Periodo & " - " & CostoTotal & ",  "
        End If

        ' Net units always move uniexi. The average and last cost for the month are overwritten
        ' with the current values rather than accumulated, so the month keeps whatever the latest
        ' movement produced.
        SQLTEXT = SQLTEXT & " uniexi_" & Periodo & "       =  uniexi_" & Periodo & " + " & Entrada & " - " & Salida & ","

        SQLTEXT = SQLTEXT & " impctoprom_" & Periodo & "   = " & CostoProm & ","
        SQLTEXT = SQLTEXT & " impultcosto_" & Periodo & "  = " & CostoSinIva

        ' CostosArt is keyed by VarId_Sucursal and the year, unlike existencias, which is keyed by
        ' the store code.
        SQLCondicion = ""
        SQLCondicion = SQLCondicion & " id_empresa        = '" & Replace(Trim(VarId_Empresa), "'", "''") & "'     "
        SQLCondicion = SQLCondicion & " And Id_sucursal   = '" & Replace(Trim(VarId_Sucursal), "'", "''") & "'    "
        SQLCondicion = SQLCondicion & " And Ejercicio     = '" & Trim(Ejercicio) & "'         "
        SQLCondicion = SQLCondicion & " And Articulo      = '" & Replace(Trim(VarArticulo), "'", "''") & "'       "

        If Modifica_TablaOFI("CostosArt", SQLTEXT, SQLCondicion, Transa, False) <= 0 Then
            MsgBox("Error al actualizar Costos art", MsgBoxStyle.Information, "Costos Art")
            Exit Function
        End If


        ' Reached only after the existencias update, the optional articulos update, the CostosArt
        ' check and the monthly update all succeed.
        Return True

' Any runtime error lands here: the message is shown and False is returned. Writes already made
' stay inside Transa for the caller to resolve.
Falla:
        pub_GrabaExistenciasDet = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Ocurrio un error al grabar Existencias Det")
        Exit Function

    End Function

    ''' <summary>
    ''' Applies the same cost arithmetic as pub_GrabaExistenciasDet to NetExistencias, but writes
    ''' only that table. There is no articulos or CostosArt update, no annual counters and no
    ''' in-transit handling. It returns True on success; each failure shows a message and returns
    ''' False, and Transa is left for the caller to commit or roll back.
    ''' </summary>
    Public Function pub_NetGrabaExistenciasDet(ByVal VarId_Empresa As String, ByVal VarId_Sucursal As String, ByVal VarCve_empresa As String, ByVal VarCve_sucursal As String, _
                               ByVal VarArticulo As String, ByVal Fecha As Date, ByVal Tipo As String, ByVal CveTipo As String, ByVal Entrada As Decimal, ByVal Salida As Decimal, _
                               ByVal CostoTotal As Decimal, ByVal Movimiento As String, ByVal Transa As SqlClient.SqlTransaction, _
                               Optional CostoProm As Decimal = 0, Optional ByVal CosteoAutomatico As Boolean = False) As Object
        On Error GoTo Falla
        Dim CostoSinIva As Decimal
        Dim Existencia As Decimal
        Dim SaldoCosto As Decimal
        Dim CostoPromAnt As Decimal
        Dim UltEntrada As String
        Dim UltSalida As String
        Dim SQLTEXT As String

        UltEntrada = ""
        UltSalida = ""

        pub_NetGrabaExistenciasDet = False

        'Aqui se actualizara que tiene existencias
        CostoPromAnt = 0
        ' The lookup has the same key as the existencias read, but against NetExistencias, and
        ' reads no apartado or separado columns.
        SQLTEXT = ""
        SQLTEXT += " Select Existencia,        "
        SQLTEXT += " Costoultimo, CostoProm, Saldocosto,   "
        SQLTEXT += " UltEntrada, UltSalida     "
        SQLTEXT += " From NetExistencias       "
        SQLTEXT += " Where Id_Empresa  = @Id_Empresa  "
        SQLTEXT += " And Articulo      = @Articulo    "
        SQLTEXT += " And Tienda        = @Tienda"
        Dim Rs As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQLTEXT, Glb_cnnServer, Transa)
        Rs.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
        Rs.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))
        Rs.Parameters.AddWithValue("@Tienda", Trim(VarCve_sucursal))
        Dim Reg As SqlClient.SqlDataReader = Rs.ExecuteReader
        ' A missing row is created with zeroed values through Inserta_NetExistenciasOFI. That
        ' literal list has its own column order, with the blank entries in different positions
        ' from the existencias insert, so the two lists cannot be swapped.
        If Not Reg.HasRows Then
            Reg.Close()
            Reg = Nothing
            SQLTEXT = ""
            SQLTEXT += "'" & Replace(Trim(VarId_Empresa), "'", "''") & "',     "
            SQLTEXT += "'" & Replace(Trim(VarArticulo), "'", "''") & "',       "
            SQLTEXT += "'" & Replace(Trim(VarCve_sucursal), "'", "''") & "',   "
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "" & "', "
            SQLTEXT += "'" & "" & "', "
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "0" & "',"
            SQLTEXT += "'" & "" & "',"
            If Inserta_NetExistenciasOFI(SQLTEXT, Transa) <= 0 Then
                MsgBox("No se pudo grabar existencias nuevo para el articulo", MsgBoxStyle.Critical, " Error : " & Trim(VarArticulo))
                Exit Function
            End If
        Else
            ' The stored balances replace the local ones, including the CostoProm argument.
            ' CostoPromAnt keeps the stored value for the change check.
            Reg.Read()
            Existencia = Valor(Reg("Existencia"))
            CostoSinIva = Valor(Reg("CostoUltimo"))
            CostoProm = Valor(Reg("CostoProm"))
            CostoPromAnt = CostoProm
            SaldoCosto = Valor(Reg("SaldoCosto"))
            UltEntrada = Format(Reg("UltEntrada"), "yyyy/MM/dd")
            UltSalida = Format(Reg("UltSalida"), "yyyy/MM/dd")
            Reg.Close()
            Reg = Nothing
        End If

        ' A blank CveTipo becomes 10 when any Entrada is given, otherwise 20.
        If CveTipo = "" Then
            If Entrada <> 0 Then
                CveTipo = 10
            Else
                CveTipo = 20
            End If
        End If

        Select Case CveTipo
            Case "10", "11", "15"

                'Aumenta Existencia
                'Aumenta Saldo a Costo de lo comprado
                'Calcula Nuevo Costo Promedio
                Existencia = Existencia + (Entrada - Salida)
                ' Example: Existencia 4, SaldoCosto 400, entry of 6 costing 720. The results are
                ' Existencia 10, SaldoCosto 1120, CostoSinIva 120 and CostoProm 112.
                SaldoCosto = SaldoCosto + CostoTotal
                If Entrada - Salida <> 0 Then
                    CostoSinIva = CostoTotal / (Entrada - Salida)
                Else
                    CostoSinIva = 0
                End If
                If Existencia <> 0 Then
                    CostoProm = SaldoCosto / Existencia
                Else
                    CostoProm = 0
                End If

            Case "20"

                'Diminuye Existencia
                'Diminuye Saldo a Costo de lo comprado
                Existencia = Existencia - (Salida - Entrada)
                ' Units leave at the stored average, so the average stays unchanged; the
                ' quantities are then normalised exactly as in the existencias routine.
                SaldoCosto = SaldoCosto - ((Salida - Entrada) * CostoProm)
                If Salida < 0 Then
                    Entrada = Math.Abs(Salida)
                    Salida = 0
                Else
                    Salida = Salida
                    Entrada = 0
                End If


            Case "25"

                If CosteoAutomatico Then
                    ' With automatic costing, CostoTotal is replaced by net units out times the
                    ' stored average before the balances are reduced.
                    CostoTotal = (Salida - Entrada) * CostoProm
                End If

                'Diminuye Existencia
                'Diminuye Saldo a Costo de Costo Promedio - CostoTotal es igual a CostoProm * Cantidad, Esto es para Precios Globales
                'Calcula Nuevo Costo Promedio=SaldoCosto/Existencia
                Existencia = Existencia - (Salida - Entrada)
                SaldoCosto = SaldoCosto - CostoTotal

                If Existencia <> 0 Then
                    CostoProm = SaldoCosto / Existencia
                Else
                    CostoProm = 0
                End If

            ' Unlisted codes leave the values unchanged, and the row is rewritten through the exit
            ' branch.
            Case Else

        End Select

        ' The entry SET clause carries only balances, dates, costs and Disponible. Disponible is
        ' the final item, so it has no trailing comma.
        If Mid(CveTipo, 1, 1) = "1" Then
            SQLTEXT = ""
            SQLTEXT = SQLTEXT & " Saldocosto = " & SaldoCosto & ","
            SQLTEXT = SQLTEXT & " Existencia =  " & Existencia & ", "
            If Format(Fecha, "yyyy/MM/dd") > Format(UltEntrada, "yyyy/MM/dd") Then
                SQLTEXT = SQLTEXT & " UltEntrada = '" & Format(Fecha, "yyyy/MM/dd") & "',"
            End If
            SQLTEXT = SQLTEXT & " CostoUltimo = " & CostoSinIva & ", "
            If CostoPromAnt <> CostoProm Then
                SQLTEXT = SQLTEXT & " CostoPromAnt = " & CostoPromAnt & ", "
                SQLTEXT = SQLTEXT & " FechaCambio  = '" & Format(Fecha, "yyyy/MM/dd") & "', "
            End If
            SQLTEXT = SQLTEXT & " CostoProm  = " & CostoProm & ", "
            SQLTEXT = SQLTEXT & " Disponible = Disponible + " & (Entrada - Salida)

        Else
            SQLTEXT = ""
            SQLTEXT = SQLTEXT & " Saldocosto = " & SaldoCosto & ", "
            SQLTEXT = SQLTEXT & " Existencia = " & Existencia & ", "
            ' Only code 25 rewrites the average on the exit path. CostoPromAnt takes the stored
            ' column value before the update replaces it.
            If CveTipo = "25" Then
                If CostoPromAnt <> CostoProm Then
                    SQLTEXT = SQLTEXT & " CostoPromAnt = CostoProm, "
                    SQLTEXT = SQLTEXT & " FechaCambio = '" & Format(Fecha, "yyyy/MM/dd") & "', "
                End If
                SQLTEXT = SQLTEXT & " CostoProm = " & CostoProm & ", "
            End If
            If Format(Fecha, "yyyy/MM/dd") > Format(UltSalida, "yyyy/MM/dd") Then
                SQLTEXT = SQLTEXT & " UltSalida = '" & Format(Fecha, "yyyy/MM/dd") & "',"
            End If
            ' Disponible drops by Salida − Entrada; a negative difference raises it.
            SQLTEXT = SQLTEXT & " Disponible = Disponible - " & (Salida - Entrada)

        End If

        Dim SQLCondicion As String
        SQLCondicion = ""
        SQLCondicion = SQLCondicion & " Id_Empresa      = '" & Replace(Trim(VarId_Empresa), "'", "''") & "'  "
        SQLCondicion = SQLCondicion & " And Articulo    = '" & Replace(Trim(VarArticulo), "'", "''") & "'    "
        SQLCondicion = SQLCondicion & " And Tienda      = '" & Replace(Trim(VarCve_sucursal), "'", "''") & "'"
        ' NetExistencias is updated with the same company, article and store key; zero or fewer
        ' affected rows is treated as a failure.
        If Modifica_TablaOFI("NetExistencias", SQLTEXT, SQLCondicion, Transa, False) <= 0 Then
            MsgBox("No se pudo actualizar la tabla de NetExistencias", MsgBoxStyle.Critical, "Articulo " & Trim(VarArticulo))
            Exit Function
        End If

        Return True
' Runtime errors show the message and return False, with Transa left for the caller.
Falla:
        pub_NetGrabaExistenciasDet = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Ocurrio un error al grabar Existencias Det")
        Exit Function
    End Function


End Module

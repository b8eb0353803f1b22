' Inventory helpers for the office screens: they fill combo boxes with movement types and
' suppliers, build kardex SQL text, read stock, cost and balance figures, and update or delete
' stock rows. Every command runs on the shared connection Conexiones.Glb_cnnServer, which must
' already be open. Only ActualizaSaldoCostoArticulo, and optionally TraerValorArticuloAlmacen,
' join a caller's transaction. The two kardex builders only return SQL text for the caller to
' execute. ChecaSaldoCostoArticuloSucursal yields the Debe minus Haber balance that
' ActualizaSaldoCostoArticulo takes as SaldoCostoReal. Most routines report errors with a message
' box and return a neutral value instead of throwing.
Partial Module VOficina

    Public Sub pubRellenarCboTiposMovtosAlmacen(ByRef Combo As ComboBox, ByVal Empresa As String, ByVal Sucursal As String, ByVal Todos As Boolean)
        On Error GoTo Err_RellenarCbo

        Combo.Items.Clear()

        ' Each flag starts True, so a type missing from OperacionesInv is still offered; only a
        ' row marked unused turns a flag off.
        Dim SwRecPed As Boolean = True
        Dim SwEntrad As Boolean = True
        Dim SwDevpro As Boolean = True
        Dim SwTraEnv As Boolean = True
        Dim SwTraRec As Boolean = True
        Dim SwSalida As Boolean = True
        Dim SwMermas As Boolean = True
        Dim SwVentas As Boolean = True
        Dim SwEntProd As Boolean = True

        Dim sqlConsulta As String = ""
        sqlConsulta = sqlConsulta & " Select Tipo, enuso    "
        sqlConsulta = sqlConsulta & " From OperacionesInv   "
        sqlConsulta = sqlConsulta & " Where Id_empresa  = @Empresa   "
        sqlConsulta = sqlConsulta & " And Id_sucursal   = @Sucursal  "
        sqlConsulta = sqlConsulta & " And (tipo = 'RECPED' Or Tipo = 'ENTRAD'       "
        sqlConsulta = sqlConsulta & " Or Tipo = 'DEVPRO'   Or Tipo = 'TRAENV'       "
        sqlConsulta = sqlConsulta & " Or Tipo = 'TRAREC'   Or Tipo = 'SALIDA'       "
        sqlConsulta = sqlConsulta & " Or Tipo = 'MERMAS'   Or Tipo = 'VENTA'        "
        sqlConsulta = sqlConsulta & " Or Tipo = 'ENTPROD'  Or Tipo = 'AJUSTE'       "
        sqlConsulta = sqlConsulta & " Or tipo = 'RUTA')   "

        Combo.Items.Clear()

        Dim Comm As SqlClient.SqlCommand
        Comm = New SqlClient.SqlCommand(sqlConsulta, Conexiones.Glb_cnnServer)
        ' Both keys are trimmed before binding, so leading or trailing blanks in the caller's
        ' values do not prevent a match.
        Comm.Parameters.AddWithValue("@Empresa", Trim(Empresa))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(Sucursal))
        Dim Rs As SqlClient.SqlDataReader
        Rs = Comm.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                ' EnUso is trimmed before the comparison, so a padded 'NO ' still counts as
                ' unused; any other value, including blank, leaves the type enabled.
                If Trim(Rs("EnUso")) = "NO" Then
                    ' Index 0 is the Tipo column, the first in the Select list.
                    Select Case Trim(Rs(0))

                        Case "RECPED"
                            SwRecPed = False

                        Case "ENTRAD"
                            SwEntrad = False

                        Case "DEVPRO"
                            SwDevpro = False

                        Case "TRAENV"
                            SwTraEnv = False

                        Case "TRAREC"
                            SwTraRec = False

                        Case "SALIDA"
                            SwSalida = False

                        Case "MERMAS"
                            SwMermas = False

                        Case "VENTA"
                            SwVentas = False

                        ' AJUSTE is matched but changes no flag, so marking it unused does not
                        ' alter the list.
                        Case "AJUSTE"

                        Case "ENTPROD"
                            SwEntProd = False

                    End Select
                End If
            Loop
        End If

        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If
        If SwRecPed = True Then
            Combo.Items.Add("RECPED")
        End If
        If SwEntrad = True Then
            Combo.Items.Add("ENTRAD")
        End If
        If SwDevpro = True Then
            Combo.Items.Add("DEVPRO")
        End If
        If SwTraEnv = True Then
            Combo.Items.Add("TRAENV")
        End If
        If SwTraRec = True Then
            Combo.Items.Add("TRAREC")
        End If
        If SwSalida = True Then
            Combo.Items.Add("SALIDA")
        End If
        If SwMermas = True Then
            Combo.Items.Add("MERMAS")
        End If
        If SwVentas = True Then
            Combo.Items.Add("VENTAS")
        End If
        If SwEntProd = True Then
            Combo.Items.Add("ENTPROD")
        End If

        ' The reader is closed only after the combo is filled; while it is open, the shared
        ' connection cannot run another command unless multiple active result sets are enabled.
        Rs.Close()
        Rs = Nothing

        Exit Sub

' The handler can also be reached before the reader exists, so it checks for Nothing before
' closing.
Err_RellenarCbo:
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Rellenar Grupos")
    End Sub

    ''' <summary>
    ''' Reads the CostosArt row for the article and fiscal year, then takes the previous month's
    ''' figures from column names that end in a month suffix. Periodo is not a filter; it only
    ''' selects which columns are read. The function returns True once the reader is closed, whether
    ''' or not a row was found. After an error is shown, it returns False.
    ''' </summary>
    Public Function Saldos_Anteriores(ByVal Empresa As String, ByVal Sucursal As String, ByVal Ejercicio As Integer, ByVal Periodo As Integer, ByVal Articulo As String) As Boolean
        Dim Comm As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader
        On Error GoTo Err_Saldos_Anteriores
        Saldos_Anteriores = False

        Dim SqlConsulta As String = "Select * From CostosArt                          "
        SqlConsulta = SqlConsulta & " Where id_empresa  = @Empresa     "
        SqlConsulta = SqlConsulta & " And Id_sucursal   = @Sucursal    "
        SqlConsulta = SqlConsulta & " And Ejercicio     = @Ejercicio   "
        SqlConsulta = SqlConsulta & " And Articulo      = @Articulo    "
        Comm = New SqlClient.SqlCommand(SqlConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Empresa", If(Empresa, ""))
        Comm.Parameters.AddWithValue("@Sucursal", If(Sucursal, ""))
        Comm.Parameters.AddWithValue("@Ejercicio", CStr(Ejercicio))
        Comm.Parameters.AddWithValue("@Articulo", If(Articulo, ""))
        Rs = Comm.ExecuteReader
        ' Only the first matching row is read.
        If Rs.HasRows Then
            Rs.Read()
            ' Worked example: Periodo 1 gives 0, which selects the fixed suffix "ant", so the
            ' columns read are UniExi_ant, ImpctoProm_ant and so on. Periodo 5 gives 4, and the
            ' suffix is the lower-cased value of Conexiones.pubMesCorto(4).
            Dim IntMesAnterior As Integer = Val(Periodo) - 1
            Dim StrMesAnterior As String
            If IntMesAnterior = 0 Then
                StrMesAnterior = "ant"
            Else
                StrMesAnterior = LCase(Conexiones.pubMesCorto(Val(IntMesAnterior)))
            End If
            ' Each column name is built as prefix, underscore, suffix. A missing column, or a
            ' DBNull that CDec cannot convert, raises an error that jumps to the handler.
            Dim DCSaldCostAnt As Decimal = CDec(Rs("UniExi" & "_" & StrMesAnterior))
            Dim DCCostoPromAnt As Decimal = CDec(Rs("ImpctoProm" & "_" & StrMesAnterior))
            Dim DCCostoUltAnt As Decimal = CDec(Rs("ImpultCosto" & "_" & StrMesAnterior))
            Dim DCEntradaAnt As Decimal = CDec(Rs("UniEnt" & "_" & StrMesAnterior))
            Dim DCSalidaAnt As Decimal = CDec(Rs("UniSal" & "_" & StrMesAnterior))
        End If
        Rs.Close()
        Rs = Nothing
        ' Return comes before the label, so the normal path never runs the handler.
        Return True
' The result is still False here because it was set at the start and nothing after that changed
' it.
Err_Saldos_Anteriores:
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al Buscar Saldos Anteriores")
        Exit Function
    End Function


    ''' <summary>
    ''' Builds, but does not run, the kardex query. It joins the header MovtosInvent to the detail
    ''' MovtosInventDet for one company, branch and article, and keeps only movements with status
    ''' 'Actualizad'. When TipoKardex is True, the filter is the year and month of MI.Fecha; when
    ''' False, it is the inclusive range from FechaIni to FechaFin. Null amounts and comments come
    ''' back as 0 or ''.
    ''' </summary>
    Public Function EstableceSqlKardex(ByVal Id_Empresa As String, ByVal Id_sucursal As String, ByVal Articulo As String, ByVal TipoKardex As Boolean, ByVal Ejercicio As String, ByVal Periodo As String, ByVal FechaIni As String, ByVal FechaFin As String) As String
        EstableceSqlKardex = ""
        Dim sqlConsulta As String = ""
        sqlConsulta = sqlConsulta & " Select    "
        sqlConsulta = sqlConsulta & " MI.Fecha,         "
        sqlConsulta = sqlConsulta & " MI.Movimiento,    "
        sqlConsulta = sqlConsulta & " MI.Tipo,          "
        sqlConsulta = sqlConsulta & " MI.Folio,         "
        sqlConsulta = sqlConsulta & " MI.Referencia,    "
        sqlConsulta = sqlConsulta & " MI.Movimiento1,   "
        sqlConsulta = sqlConsulta & " MI.Id_sucursal1,  "
        sqlConsulta = sqlConsulta & " MI.Autonumsuc,    "
        sqlConsulta = sqlConsulta & " MI.coment1,       "
        ' Coalesce guarantees that consumers never receive DBNull in this column or in the detail
        ' amounts below.
        sqlConsulta = sqlConsulta & " CoalEsce(MI.coment2,'') As Coment2,       "
        sqlConsulta = sqlConsulta & " MI.tcambio,       "
        sqlConsulta = sqlConsulta & " MI.numerofactura, "
        sqlConsulta = sqlConsulta & " MI.Estatus,       "
        sqlConsulta = sqlConsulta & " MI.Fum,           "
        sqlConsulta = sqlConsulta & " MI.Id_Usuario,    "
        sqlConsulta = sqlConsulta & " coalesce(MID.Entrada,0) as Entrada,       "
        sqlConsulta = sqlConsulta & " coalesce(MID.Salida,0) as Salida,         "
        sqlConsulta = sqlConsulta & " Coalesce(MID.CostoNeto,0) as CostoNeto,    "
        sqlConsulta = sqlConsulta & " Coalesce(MID.Debe,0)  As Debe,            "
        sqlConsulta = sqlConsulta & " Coalesce(MID.Haber,0) As Haber,           "
        sqlConsulta = sqlConsulta & " Coalesce(MID.CostoProm,0) as CostoProm,    "
        sqlConsulta = sqlConsulta & " CoalEsce(MID.Folio_Recosteo,'') AS Folio_Recosteo     "
        ' This is a comma join; the movimiento and id_empresa equalities in the Where clause act
        ' as the join condition.
        sqlConsulta = sqlConsulta & " From MovtosInvent MI, MovtosInventDet MID "
        sqlConsulta = sqlConsulta & " Where MI.movimiento   = MID.movimiento    "
        sqlConsulta = sqlConsulta & " And MI.id_empresa     = MID.id_empresa    "
        ' Values are placed straight into the text, so Replace doubles each apostrophe to keep a
        ' value such as A'B a single literal.
        sqlConsulta = sqlConsulta & " And MI.id_empresa     = '" & Replace(Trim(Id_Empresa), "'", "''") & "'    "
        sqlConsulta = sqlConsulta & " And MI.estatus        = 'Actualizad'                  "
        ' The branch is filtered on the detail row, MID.Id_sucursal, not on the header.
        sqlConsulta = sqlConsulta & " And MID.Id_sucursal   = '" & Replace(Trim(Id_sucursal), "'", "''") & "'   "
        sqlConsulta = sqlConsulta & " And MID.Articulo      = '" & Replace(Trim(Articulo), "'", "''") & "'      "
        If TipoKardex = True Then
            sqlConsulta = sqlConsulta & " And Year  (MI.Fecha) = '" & Replace(Trim(Ejercicio), "'", "''") & "'  "
            ' The month comes from NumeroMes(Periodo) and is inserted without doubling
            ' apostrophes.
            sqlConsulta = sqlConsulta & " And Month (MI.Fecha) = '" & NumeroMes(Periodo) & "'  "
        Else
            ' The dates are text literals that SQL Server converts using its own date rules. If
            ' Fecha carries a time of day, a FechaFin without a time covers only midnight of that
            ' day.
            sqlConsulta = sqlConsulta & " And MI.Fecha  >= '" & Replace(Trim(FechaIni), "'", "''") & "'"
            sqlConsulta = sqlConsulta & " And MI.Fecha  <= '" & Replace(Trim(FechaFin), "'", "''") & "'"
        End If
        ' Rows with the same date are then ordered by the coalesced Folio_Recosteo alias, so rows
        ' without a folio ('') sort first.
        sqlConsulta = sqlConsulta & " Order By MID.Fecha, "
        sqlConsulta = sqlConsulta & " Folio_Recosteo "
        Return sqlConsulta
    End Function
    ''' <summary>
    ''' Same query shape as EstableceSqlKardex, but against MovtosInventDetPedimento, and it returns
    ''' only Entrada and Salida quantities, with no cost columns. A blank Pedimento returns all
    ''' pedimentos. Rows are ordered by date only.
    ''' </summary>
    Public Function EstableceSqlKardexPedimento(ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Pedimento As String, ByVal Articulo As String, ByVal TipoKardex As Boolean, ByVal Ejercicio As String, ByVal Periodo As String, ByVal FechaIni As String, ByVal FechaFin As String) As String
        EstableceSqlKardexPedimento = ""
        Dim sqlConsulta As String = ""
        sqlConsulta = sqlConsulta & " Select    "
        sqlConsulta = sqlConsulta & " MI.Fecha,         "
        sqlConsulta = sqlConsulta & " MI.Movimiento,    "
        sqlConsulta = sqlConsulta & " MI.Tipo,          "
        sqlConsulta = sqlConsulta & " MI.Folio,         "
        sqlConsulta = sqlConsulta & " MI.Referencia,    "
        sqlConsulta = sqlConsulta & " MI.Movimiento1,   "
        sqlConsulta = sqlConsulta & " MI.Id_sucursal1,  "
        sqlConsulta = sqlConsulta & " MI.Autonumsuc,    "
        sqlConsulta = sqlConsulta & " MI.coment1,       "
        sqlConsulta = sqlConsulta & " CoalEsce(MI.coment2,'') As Coment2,       "
        sqlConsulta = sqlConsulta & " MI.tcambio,       "
        ' Unlike the plain kardex query, numerofactura is coalesced here, so it is never null.
        sqlConsulta = sqlConsulta & " Coalesce(MI.numerofactura,'') numerofactura, "
        sqlConsulta = sqlConsulta & " MI.Estatus,       "
        sqlConsulta = sqlConsulta & " MI.Fum,           "
        sqlConsulta = sqlConsulta & " MI.Id_Usuario,    "
        sqlConsulta = sqlConsulta & " coalesce(MID.Entrada,0) as Entrada,       "
        sqlConsulta = sqlConsulta & " coalesce(MID.Salida,0) as Salida         "
        sqlConsulta = sqlConsulta & " From MovtosInvent MI, MovtosInventDetPedimento MID "
        sqlConsulta = sqlConsulta & " Where MI.movimiento   = MID.movimiento    "
        sqlConsulta = sqlConsulta & " And MI.id_empresa     = MID.id_empresa    "
        sqlConsulta = sqlConsulta & " And MI.id_empresa     = '" & Replace(Trim(Id_Empresa), "'", "''") & "'    "
        sqlConsulta = sqlConsulta & " And MI.estatus        = 'Actualizad'                  "
        ' A Pedimento that is Nothing, empty or only spaces has a trimmed length of 0, so the
        ' filter is skipped.
        If Len(Trim(Pedimento)) > 0 Then
            sqlConsulta = sqlConsulta & " And MID.Pedimento   = '" & Replace(Trim(Pedimento), "'", "''") & "'   "
        End If
        sqlConsulta = sqlConsulta & " And MID.Id_Sucursal   = '" & Replace(Trim(Id_Sucursal), "'", "''") & "'   "
        sqlConsulta = sqlConsulta & " And MID.Articulo      = '" & Replace(Trim(Articulo), "'", "''") & "'      "
        If TipoKardex = True Then
            sqlConsulta = sqlConsulta & " And Year  (MI.Fecha) = '" & Replace(Trim(Ejercicio), "'", "''") & "'  "
            sqlConsulta = sqlConsulta & " And Month (MI.Fecha) = '" & NumeroMes(Periodo) & "'  "
        Else
            sqlConsulta = sqlConsulta & " And MI.Fecha  >= '" & Replace(Trim(FechaIni), "'", "''") & "'"
            sqlConsulta = sqlConsulta & " And MI.Fecha  <= '" & Replace(Trim(FechaFin), "'", "''") & "'"
        End If
        sqlConsulta = sqlConsulta & " Order By MID.Fecha "
        Return sqlConsulta
    End Function

    ''' <summary>
    ''' Returns the date of the first or last posted movement for an article in a branch, formatted
    ''' yyyy/MM/dd. Tipo "PRIMERO" selects the earliest date; any other value selects the latest.
    ''' Only detail lines with a nonzero entry or exit count. There is no error handler, so
    ''' exceptions reach the caller.
    ''' </summary>
    Public Function FechaMovimientoAlmacen(ByVal Id_Empresa As String, ByVal Id_Sucursal As String, ByVal Articulo As String, ByVal Tipo As String) As String
        FechaMovimientoAlmacen = ""
        Dim SQLConsulta As String = ""
        ' An aggregate without Group By always returns exactly one row. When there are no
        ' movements, Min and Max are null and Coalesce substitutes ''. If Fecha is a datetime
        ' column, '' converts to 1900-01-01.
        SQLConsulta = SQLConsulta & " Select CoalEsce(Min(MI.Fecha),'')     "
        SQLConsulta = SQLConsulta & " As FechaPrimerMovimiento,             "
        SQLConsulta = SQLConsulta & " CoalEsce(Max(MI.Fecha),'')            "
        SQLConsulta = SQLConsulta & " As FechaUltimoMovimiento              "
        SQLConsulta = SQLConsulta & " From MovtosInvent MI , MovtosInventDet MID        "
        SQLConsulta = SQLConsulta & " Where MI.movimiento = MID.Movimiento              "
        SQLConsulta = SQLConsulta & " And MI.id_empresa   = MID.Id_empresa              "
        SQLConsulta = SQLConsulta & " And MI.Id_Empresa   = @Empresa  "
        ' The branch is checked on the header MI.id_sucursal here, unlike the kardex builders,
        ' which use the detail.
        SQLConsulta = SQLConsulta & " And MI.id_sucursal  = @Sucursal "
        SQLConsulta = SQLConsulta & " And MID.Articulo    = @Articulo    "
        SQLConsulta = SQLConsulta & " And (MID.Entrada <> 0 Or Salida <> 0)             "
        SQLConsulta = SQLConsulta & " And MI.Estatus = 'Actualizad'                     "
        Dim Comm As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader
        Comm = New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(Id_Sucursal))
        Comm.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Rs = Comm.ExecuteReader
        ' This fallback remains the result only if the reader reports no rows.
        FechaMovimientoAlmacen = "1990/01/01"
        If Rs.HasRows Then
            Rs.Read()
            If Trim(Tipo) = "PRIMERO" Then
                FechaMovimientoAlmacen = Format(Rs("FechaPrimerMovimiento"), "yyyy/MM/dd")
            Else
                FechaMovimientoAlmacen = Format(Rs("FechaUltimoMovimiento"), "yyyy/MM/dd")
            End If
            Rs.Close()
            Rs = Nothing
        Else
            Rs.Close()
            Rs = Nothing
        End If
    End Function

    ''' <summary>
    ''' Counts detail lines of any status for the article in the branch. The header and detail must
    ''' share both company and branch. A result of 0 means the article has no movements there.
    ''' Exceptions reach the caller.
    ''' </summary>
    Public Function ChecaMovtosExistenciaArticuloSucursal(ByVal ID_Empresa As String, ByVal ID_Sucursal As String, ByVal Articulo As String) As Integer
        ChecaMovtosExistenciaArticuloSucursal = 0
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Select CoalEsce(Count(*),0)           "
        SQLConsulta = SQLConsulta & " From MovtosInventdet D Inner Join     "
        SQLConsulta = SQLConsulta & " Movtosinvent M on M.movimiento = D.Movimiento "
        SQLConsulta = SQLConsulta & " Where M.id_empresa = D.id_empresa     "
        SQLConsulta = SQLConsulta & " And M.id_sucursal  = D.Id_Sucursal    "
        SQLConsulta = SQLConsulta & " And M.Id_Empresa   = @Empresa   "
        SQLConsulta = SQLConsulta & " And M.Id_Sucursal  = @Sucursal  "
        SQLConsulta = SQLConsulta & " And D.Articulo     = @Articulo     "
        Dim Comm As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Empresa", Trim(ID_Empresa))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(ID_Sucursal))
        Comm.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        ChecaMovtosExistenciaArticuloSucursal = CInt(Comm.ExecuteScalar)
    End Function

    ''' <summary>
    ''' Deletes the Existencias row only when Existencia is exactly 0, so rows holding positive or
    ''' negative stock remain. The row is keyed by Tienda, not by branch. The function returns True
    ''' even when no row matched; it returns False only after an error message.
    ''' </summary>
    Public Function EliminaExistenciaNula(ByVal Id_Empresa As String, ByVal Tienda As String, ByVal Articulo As String) As Boolean
        On Error GoTo Err_EliminaExistenciaNula
        EliminaExistenciaNula = False
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Delete Existencias        "
        SQLConsulta = SQLConsulta & " Where id_empresa	= @Empresa"
        SQLConsulta = SQLConsulta & " And Tienda		= @Tienda    "
        SQLConsulta = SQLConsulta & " And Articulo		= @Articulo  "
        SQLConsulta = SQLConsulta & " And Existencia    = 0     "
        Dim Consulta As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Consulta.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        Consulta.Parameters.AddWithValue("@Tienda", Trim(Tienda))
        Consulta.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Consulta.ExecuteNonQuery()
        EliminaExistenciaNula = True
        Exit Function
Err_EliminaExistenciaNula:
        EliminaExistenciaNula = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( EliminaExistenciaNula )")
        Exit Function
    End Function

    ''' <summary>
    ''' Recomputes average cost from the accumulated cost balance and the current stock, then writes
    ''' both to Existencias inside the caller's transaction. Results come back through the ByRef
    ''' arguments. Example: SaldoCostoReal 1500 with Existencia 12 gives CostoPromedio 125,
    ''' TotalPromedio 1500, CostoReal 125 and TotalReal 1500. With Existencia 0, the averages are 0
    ''' and TotalReal still equals the balance.
    ''' </summary>
    Public Function ActualizaSaldoCostoArticulo(ByVal Id_Empresa As String, ByVal Tienda As String, ByVal Id_Sucursal As String, ByVal Articulo As String, ByRef Existencia As Decimal, ByRef Disponible As Decimal, ByRef CostoUltimo As Decimal, ByRef TotalUltimo As Decimal, ByRef CostoPromedio As Decimal, ByRef TotalPromedio As Decimal, ByRef CostoReal As Decimal, ByRef TotalReal As Decimal, ByRef SaldoCostoReal As Decimal, ByVal Transa As SqlClient.SqlTransaction) As Boolean
        On Error GoTo Err_ActualizaSaldoCostoArticulo
        ActualizaSaldoCostoArticulo = False
        If IsNumeric(SaldoCostoReal) = False Then
            ActualizaSaldoCostoArticulo = False
            Exit Function
        End If
        ' Existencia is overwritten with the value from ExistenciaArticulo, so any value the
        ' caller passed in is discarded; Transa is passed along with the lookup.
        Existencia = ExistenciaArticulo(Trim(Articulo), Trim(Id_Empresa), Trim(Id_Sucursal), "", "", "", Transa)
        If Existencia <> 0 Then ' existencia <> cero
            ' Teniendo en cuenta la existencia
            CostoPromedio = SaldoCostoReal / Existencia
            ' Because the division is rounded, TotalPromedio can differ slightly from
            ' SaldoCostoReal. Example: 1000 / 3 multiplied by 3 gives
            ' 999.99999999999999999999999999 in Decimal.
            TotalPromedio = CostoPromedio * Existencia
            CostoUltimo = CostoUltimo
            TotalUltimo = CostoUltimo * Existencia
            CostoReal = CostoPromedio
            TotalReal = SaldoCostoReal
        Else
            ' Si no hay existencia
            CostoPromedio = 0
            TotalPromedio = 0
            CostoUltimo = CostoUltimo
            ' CostoPromedio was just set to 0, so TotalUltimo is always 0 in this branch.
            TotalUltimo = CostoPromedio * Existencia
            CostoReal = 0
            ' The balance is kept even with no stock, so a leftover cost remains stored as
            ' SaldoCosto while CostoProm is 0.
            TotalReal = SaldoCostoReal
        End If
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Update Existencias   "
        SQLConsulta = SQLConsulta & " Set SaldoCosto    = @SaldoCosto,    "
        SQLConsulta = SQLConsulta & " CostoProm         = @CostoProm,     "
        ' Disponible is written with the same value as Existencia.
        SQLConsulta = SQLConsulta & " Disponible        = @Existencia,        "
        SQLConsulta = SQLConsulta & " Existencia        = @Existencia         "
        SQLConsulta = SQLConsulta & " Where Articulo    = @Articulo      "
        SQLConsulta = SQLConsulta & " And Id_empresa    = @Empresa    "
        ' The row is located by Tienda; Id_Sucursal is used only for the stock lookup above.
        SQLConsulta = SQLConsulta & " And Tienda	    = @Tienda        "
        ' The command joins Transa, which must belong to Glb_cnnServer; committing or rolling back
        ' is up to the caller.
        Dim Consulta As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer, Transa)
        ' Stored values are rounded to 4 decimals, while the ByRef outputs keep full precision.
        ' Example: 333.33333… is stored as 333.3333.
        Consulta.Parameters.AddWithValue("@SaldoCosto", Math.Round(SaldoCostoReal, 4))
        Consulta.Parameters.AddWithValue("@CostoProm", Math.Round(CostoPromedio, 4))
        Consulta.Parameters.AddWithValue("@Existencia", Math.Round(Existencia, 4))
        Consulta.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Consulta.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        Consulta.Parameters.AddWithValue("@Tienda", Trim(Tienda))
        Consulta.ExecuteNonQuery()
        ActualizaSaldoCostoArticulo = True
        Exit Function
' After the message, the function returns False and leaves the transaction for the caller to roll
' back.
Err_ActualizaSaldoCostoArticulo:
        ActualizaSaldoCostoArticulo = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ActualizaSaldoCostoArticulo )")
        Exit Function
    End Function

    ''' <summary>
    ''' The cost balance is the sum of Debe minus the sum of Haber over posted detail lines;
    ''' Coalesce makes it 0 when there are none. Example: Debe 2000 and Haber 500 give 1500. Unlike
    ''' ChecaMovtosExistenciaArticuloSucursal, the detail branch is not matched to the header
    ''' branch. Exceptions reach the caller.
    ''' </summary>
    Public Function ChecaSaldoCostoArticuloSucursal(ByVal ID_Empresa As String, ByVal ID_Sucursal As String, ByVal Articulo As String) As Decimal
        ChecaSaldoCostoArticuloSucursal = 0
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Select CoalEsce(Sum(Debe), 0) - CoalEsce(Sum(Haber), 0)"
        SQLConsulta = SQLConsulta & " From MovtosInventdet D inner join                     "
        SQLConsulta = SQLConsulta & " MovtosInvent M on M.Movimiento = D.movimiento         "
        SQLConsulta = SQLConsulta & " Where M.Id_Empresa    = @Empresa    "
        SQLConsulta = SQLConsulta & " And M.Id_Sucursal     = @Sucursal   "
        SQLConsulta = SQLConsulta & " And D.Articulo        = @Articulo      "
        SQLConsulta = SQLConsulta & " And M.Estatus         = 'Actualizad'                  "
        Dim Comm As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Empresa", Trim(ID_Empresa))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(ID_Sucursal))
        Comm.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        ChecaSaldoCostoArticuloSucursal = CDec(Comm.ExecuteScalar)
    End Function

    ''' <summary>
    ''' Returns CostoActual from Costos for the supplier and article, using the first row. The
    ''' result is 0 when no row exists, and also 0 after an error message, for example when
    ''' CostoActual is null.
    ''' </summary>
    Public Function TraerCostoArticuloProveedor(ByVal Articulo As String, ByVal Proveedor As String) As Double
        On Error GoTo Err_ComboProveedores
        TraerCostoArticuloProveedor = 0
        Dim SqlConsulta As String = ""
        SqlConsulta = SqlConsulta & " Select CostoActual From Costos    "
        SqlConsulta = SqlConsulta & " Where Proveedor   =  @Proveedor"
        SqlConsulta = SqlConsulta & " And Articulo      =  @Articulo  "
        Dim Comm As New SqlClient.SqlCommand(SqlConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Proveedor", Trim(Proveedor))
        Comm.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        Dim Rs As SqlClient.SqlDataReader
        Rs = Comm.ExecuteReader
        TraerCostoArticuloProveedor = 0
        If Rs.HasRows Then
            Rs.Read()
            TraerCostoArticuloProveedor = CDbl(Rs("CostoActual"))
        End If
        Rs.Close()
        Rs = Nothing
        Exit Function
Err_ComboProveedores:
        TraerCostoArticuloProveedor = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerCostoArticuloProveedor )")
        Exit Function
    End Function

    Public Sub CargaProveedores(ByVal Combo As ComboBox, ByVal Tipo As String, ByVal Todos As Boolean)
        Dim SqlConsulta As String = ""
        SqlConsulta = SqlConsulta & " Select Proveedor      "
        SqlConsulta = SqlConsulta & " From  Proveedores P   "
        If Trim(Tipo) <> "" Then
            SqlConsulta = SqlConsulta & " Where Tipo = @Tipo"
        End If
        SqlConsulta = SqlConsulta & " Order By Proveedor, Nombre Asc       "
        Dim Comm As New SqlClient.SqlCommand(SqlConsulta, Conexiones.Glb_cnnServer)
        ' @Tipo is always added; when the Where clause is left out, SQL Server simply ignores the
        ' unused parameter.
        Comm.Parameters.AddWithValue("@Tipo", Trim(Tipo))
        Dim Rs As SqlClient.SqlDataReader
        Rs = Comm.ExecuteReader
        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If
        If Rs.HasRows Then
            Do While Rs.Read
                Combo.Items.Add(Trim(Rs("Proveedor")))
            Loop
        End If
        Rs.Close()
        Rs = Nothing
    End Sub

    ''' <summary>
    ''' Runs a single batch. It first sums the quantities in captured workshop orders of type
    ''' COTIZACION, ACOND or TALLER, and in captured quotation invoices. It then reads the
    ''' Existencias row whose Tienda is the Clave that Gob_Rel_DirEmpSuc maps to the company and
    ''' branch. Campo selects the value returned. Example: Existencia 10 and Fincada 3 give
    ''' DISPONIBLE 7. An unknown Campo returns Existencia; no matching row returns 0.
    ''' </summary>
    Public Function TraerValorArticuloAlmacen(ByVal VarId_Empresa As String, ByVal Varid_Sucursal As String, ByVal VarArticulo As String, ByVal Campo As String, Optional ByVal Transa As SqlClient.SqlTransaction = Nothing) As Double
        On Error GoTo Err_TraerValorArticuloAlmacen
        TraerValorArticuloAlmacen = 0
        Dim Comm As SqlClient.SqlCommand
        Dim Rs As SqlClient.SqlDataReader
        Dim SQLConsulta As String = ""
        SQLConsulta = " Declare @CantPedidaTaller as integer "
        SQLConsulta = SQLConsulta & " Declare @CantPedida as integer  "
        SQLConsulta = SQLConsulta & " Declare @Existencia as integer  "
        SQLConsulta = SQLConsulta & " select  @CantPedidaTaller=SUM(PEDIDA) from pedidosTallerdet d"
        SQLConsulta = SQLConsulta & " inner join pedidosTaller p on d.pedido=p.pedido "
        SQLConsulta = SQLConsulta & " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' AND d.Articulo=@Articulo"
        SQLConsulta = SQLConsulta & " and p.id_empresa=@EmpresaT and p.id_sucursal =@SucursalT"
        SQLConsulta = SQLConsulta & " select  @CantPedida=SUM(d.cantidad) from facturasdet d"
        SQLConsulta = SQLConsulta & " inner join facturas p on d.movimiento=p.movimiento "
        SQLConsulta = SQLConsulta & " where tipodocto ='COTIZACION' AND P.estatus ='CAPTURA' AND d.Articulo=@Articulo"
        SQLConsulta = SQLConsulta & " and p.id_empresa=@EmpresaT and p.id_sucursal =@SucursalT"
        SQLConsulta = SQLConsulta & " Select E.CostoProm , E.Existencia,        "
        ' SUM over no rows is NULL, so Coalesce keeps Fincada at 0 when either group of orders is
        ' empty.
        SQLConsulta = SQLConsulta & " (Coalesce(@CantPedidaTaller,0) + Coalesce(@CantPedida,0)) as Fincada "
        SQLConsulta = SQLConsulta & " From Existencias E                        "
        SQLConsulta = SQLConsulta & " Where E.Id_Empresa    = @Empresa     "
        ' The subquery must yield at most one Clave: more than one raises an error that jumps to
        ' the handler, and none matches no row, so the result is 0.
        SQLConsulta = SQLConsulta & " And E.Tienda          = (Select Clave         "
        SQLConsulta = SQLConsulta & " From Gob_Rel_DirEmpSuc Where Id_Empresa = @Empresa "
        SQLConsulta = SQLConsulta & " And Id_Sucursal       = @Sucursal)   "
        SQLConsulta = SQLConsulta & " And E.Articulo        = @Articulo       "
        ' Transa is optional; when given, the command runs inside that transaction on the shared
        ' connection.
        If IsNothing(Transa) = False Then
            Comm = New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer, Transa)
        Else
            Comm = New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        End If
        Comm.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))
        ' @EmpresaT and @SucursalT carry the same trimmed values as @Empresa and @Sucursal; they
        ' serve the two order subtotals.
        Comm.Parameters.AddWithValue("@EmpresaT", VarId_Empresa.Trim)
        Comm.Parameters.AddWithValue("@SucursalT", Varid_Sucursal.Trim)
        Comm.Parameters.AddWithValue("@Empresa", Trim(VarId_Empresa))
        Comm.Parameters.AddWithValue("@Sucursal", Trim(Varid_Sucursal))
        Rs = Comm.ExecuteReader
        TraerValorArticuloAlmacen = 0
        If Rs.HasRows Then
            Rs.Read()
            ' Campo is trimmed and upper-cased, so "disponible " selects the same case as
            ' "DISPONIBLE".
            Select Case Trim(UCase(Campo))
                Case "COSTOPROM"
                    TraerValorArticuloAlmacen = Valor(Rs("CostoProm"))
                Case "EXISTENCIA"
                    TraerValorArticuloAlmacen = Valor(Rs("Existencia"))
                Case "FINCADA"
                    TraerValorArticuloAlmacen = Valor(Rs("Fincada"))
                Case "DISPONIBLE"
                    ' The subtraction uses the raw field values before Valor is applied.
                    TraerValorArticuloAlmacen = Valor(Rs("Existencia") - Rs("Fincada"))
                Case Else
                    TraerValorArticuloAlmacen = Rs("Existencia")
            End Select
        End If
        Rs.Close()
        Rs = Nothing
        Comm = Nothing
        Exit Function
Err_TraerValorArticuloAlmacen:
        ' The error path returns 0, closes any open reader and then shows the message.
        TraerValorArticuloAlmacen = 0
        If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraerValorArticuloAlmacen )")
        Exit Function
    End Function

    ''' <summary>
    ''' Returns the trimmed Autoriza value of the first user row matching the name. It returns "NO"
    ''' when there is no match or after an error message. Callers compare the text themselves.
    ''' </summary>
    Public Function EsSupervisor(ByVal NombreUsuario As String) As String
        On Error GoTo Err_EsSupervisor
        EsSupervisor = "NO"
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Select Autoriza From Gob_Usuarios        "
        SQLConsulta = SQLConsulta & " Where Nombre = @Nombre  "
        Dim Comm As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Nombre", Trim(NombreUsuario))
        Dim Rs As SqlClient.SqlDataReader
        Rs = Comm.ExecuteReader
        EsSupervisor = "NO"
        If Rs.HasRows = True Then
            Rs.Read()
            EsSupervisor = Trim(Rs("Autoriza"))
        End If
        Rs.Close()
        Rs = Nothing
        Exit Function
Err_EsSupervisor:
        EsSupervisor = "NO"
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( EsSupervisor )")
        Exit Function
    End Function

    ''' <summary>
    ''' Counts how many of the five supplier codes exist as suppliers, excluding Tipo 'CONTROL' and
    ''' code '0'. Repeated codes count once, because IN matches each supplier row only once.
    ''' Example: "A", "A", "B", "", "" with A and B on file gives 2. A Nothing argument is trimmed
    ''' to "" before binding.
    ''' </summary>
    Public Function ChecaProveedoresPedidos(ByVal Prov1 As String, ByVal Prov2 As String, ByVal Prov3 As String, ByVal Prov4 As String, ByVal Prov5 As String) As Integer
        On Error GoTo Err_ChecaProveedores
        ChecaProveedoresPedidos = 0
        Dim SQLConsulta As String = ""
        SQLConsulta = SQLConsulta & " Select CoalEsce(Count(*),0) As Cuenta"
        SQLConsulta = SQLConsulta & " From proveedores          "
        SQLConsulta = SQLConsulta & " Where Tipo <> 'CONTROL'   "
        SQLConsulta = SQLConsulta & " And Proveedor <> '0'      "
        SQLConsulta = SQLConsulta & " And Proveedor In(@Prov1,@Prov2,@Prov3,@Prov4,@Prov5)"
        Dim Comm As New SqlClient.SqlCommand(SQLConsulta, Conexiones.Glb_cnnServer)
        Comm.Parameters.AddWithValue("@Prov1", Trim(Prov1))
        Comm.Parameters.AddWithValue("@Prov2", Trim(Prov2))
        Comm.Parameters.AddWithValue("@Prov3", Trim(Prov3))
        Comm.Parameters.AddWithValue("@Prov4", Trim(Prov4))
        Comm.Parameters.AddWithValue("@Prov5", Trim(Prov5))
        ChecaProveedoresPedidos = CInt(Comm.ExecuteScalar)
        Exit Function
Err_ChecaProveedores:
        ChecaProveedoresPedidos = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ChecaProveedoresPedidos )")
        Exit Function
    End Function

End Module

' Provides database helpers for order and sales-document handling: recomputing order header totals
' from their detail rows, picking the next line number for order and invoice details, checking
' whether articles, document types or movement types exist, reading a document's status, date or
' balance, inserting folio records, loading company configuration into globals, and filling a
' salesperson combo box. Every query runs on the shared Glb_cnnServer connection, and the ones
' that take input pass it as named parameters, mostly trimmed first. Functions that receive a
' SqlTransaction enlist their commands in it, so they can run between the caller's other writes
' and see its uncommitted rows. Most of the query functions trap errors with On Error, show a
' message box and return a neutral value (0, an empty string or False), while the two balance
' readers and the combo loader have no handler and let exceptions reach the caller.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Drawing
Imports OfficeOpenXml.Drawing.Chart
Imports System.Security.Cryptography

Partial Module VOficina
    ''' <summary>
    ''' Rewrites the summary columns of one order header from its detail rows, in two header tables
    ''' at once, and returns the total number of header rows the two updates touched. For example,
    ''' if the order exists once in each header table the result is 2; 0 means no header matched or
    ''' an error occurred. Both updates run inside the caller's transaction, so committing or
    ''' rolling back stays with the caller.
    ''' </summary>
    Public Function TotalizaPedidoConInv(ByVal VarEmpresa As String, _
                                         ByVal VarSucursal As String, _
                                         ByVal VarPedido As String, _
                                         ByVal Tabla As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        ' On any error the function jumps to the handler, returns 0 and shows a message box
        ' instead of throwing. If the first update succeeded before the second failed, its change
        ' stays in the transaction until the caller decides.
        On Error GoTo Err_Totaliza_Inventario
        Dim Sel_Sql As String = ""
        Dim Sel_Sql2 As String = ""
        Dim Rs As SqlCommand

        ' Tabla is trimmed and upper-cased before the comparison, so "control" or " Control "
        ' selects the control tables; any other value, including an empty string, selects the
        ' regular order tables.
        If Trim(UCase(Tabla)) = "CONTROL" Then
            ' Each column is set by its own correlated subquery over the detail table. The detail
            ' rows are matched by company and order only, while the branch filter applies to the
            ' header row alone. Renglones and Articulos both receive the detail row count, and
            ' Coalesce turns an order with no details into zeros rather than NULLs.
            Sel_Sql = Sel_Sql & " Update PedidosControl Set    "
            Sel_Sql = Sel_Sql & " Renglones    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " Articulos    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " Cantidad     = (Select CoalEsce(Sum(Pedida),0)       "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " Costo     = (Select CoalEsce(Sum(SubTotal),0)       "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " DescuentoArt  = (Select Coalesce(Sum(Descuento),0)     "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " ImpuestoArt  = (Select CoalEsce(Sum(Impuesto),0)       "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido ),  "
            Sel_Sql = Sel_Sql & " Neto		= (Select CoalEsce(Sum(Total),0)             "
            Sel_Sql = Sel_Sql & " From PedidosControlDet Where id_Empresa = PedidosControl.Id_Empresa And Pedido = PedidosControl.Pedido )   "

            Sel_Sql = Sel_Sql & " Where PedidosControl.id_empresa  = @Empresa    "
            Sel_Sql = Sel_Sql & " And   PedidosControl.Id_Sucursal = @Sucursal   "
            Sel_Sql = Sel_Sql & " And   PedidosControl.Pedido      = @Pedido     "

            ' The store-side header gets the same row count, quantity, cost and net totals, summed
            ' from the same PedidosControlDet rows, but this statement sets no discount or tax
            ' columns.
            Sel_Sql2 = Sel_Sql2 & " Update PedidosTiendaControl Set    "
            Sel_Sql2 = Sel_Sql2 & " Renglones    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql2 = Sel_Sql2 & " From PedidosControlDet Where id_Empresa = PedidosTiendaControl.Id_Empresa And Pedido = PedidosTiendaControl.Pedido ),  "
            Sel_Sql2 = Sel_Sql2 & " Articulos    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql2 = Sel_Sql2 & " From PedidosControlDet Where id_Empresa = PedidosTiendaControl.Id_Empresa And Pedido = PedidosTiendaControl.Pedido ),  "
            Sel_Sql2 = Sel_Sql2 & " Cantidad     = (Select CoalEsce(Sum(Pedida),0)         "
            Sel_Sql2 = Sel_Sql2 & " From PedidosControlDet Where id_Empresa = PedidosTiendaControl.Id_Empresa And Pedido = PedidosTiendaControl.Pedido ),  "
            Sel_Sql2 = Sel_Sql2 & " Costo     = (Select CoalEsce(Sum(SubTotal),0)          "
            Sel_Sql2 = Sel_Sql2 & " From PedidosControlDet Where id_Empresa = PedidosTiendaControl.Id_Empresa And Pedido = PedidosTiendaControl.Pedido ),  "
            Sel_Sql2 = Sel_Sql2 & " Neto		= (Select CoalEsce(Sum(Total),0)             "
            Sel_Sql2 = Sel_Sql2 & " From PedidosControlDet Where id_Empresa = PedidosTiendaControl.Id_Empresa And Pedido = PedidosTiendaControl.Pedido )  "

            Sel_Sql2 = Sel_Sql2 & " Where PedidosTiendaControl.id_empresa  = @Empresa    "
            Sel_Sql2 = Sel_Sql2 & " And   PedidosTiendaControl.Id_Sucursal = @Sucursal   "
            Sel_Sql2 = Sel_Sql2 & " And   PedidosTiendaControl.Pedido      = @Pedido     "
        Else
            ' Regular orders follow the same pattern against Pedidos and PedidosDet; here the
            ' summed detail Impuesto goes into the ImpIva column instead of ImpuestoArt.
            Sel_Sql = Sel_Sql & " Update Pedidos Set    "
            Sel_Sql = Sel_Sql & " Renglones    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),  "
            Sel_Sql = Sel_Sql & " Articulos    = (Select CoalEsce(Count(*),0)            "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),    "
            Sel_Sql = Sel_Sql & " Cantidad     = (Select CoalEsce(Sum(Pedida),0)         "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),    "
            Sel_Sql = Sel_Sql & " Costo        = (Select CoalEsce(Sum(SubTotal),0)       "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),    "
            Sel_Sql = Sel_Sql & " DescuentoArt = (Select Coalesce(Sum(Descuento),0)     "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),    "
            Sel_Sql = Sel_Sql & " ImpIva       = (Select CoalEsce(Sum(Impuesto),0)       "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido ),    "
            Sel_Sql = Sel_Sql & " Neto		   = (Select CoalEsce(Sum(Total),0)          "
            Sel_Sql = Sel_Sql & " From PedidosDet Where id_Empresa = Pedidos.Id_Empresa And Pedido = Pedidos.Pedido )     "


            Sel_Sql = Sel_Sql & " Where Pedidos.id_empresa  = @Empresa    "
            Sel_Sql = Sel_Sql & " And   Pedidos.Id_Sucursal = @Sucursal   "
            Sel_Sql = Sel_Sql & " And   Pedidos.Pedido      = @Pedido     "

            ' PedidosTienda is updated from PedidosDet with counts, quantity, cost and net only,
            ' again leaving the discount and tax columns untouched.
            Sel_Sql2 = Sel_Sql2 & " Update PedidosTienda Set    "
            Sel_Sql2 = Sel_Sql2 & " Renglones     = (Select CoalEsce(Count(*),0)           "
            Sel_Sql2 = Sel_Sql2 & " From PedidosDet Where id_Empresa = PedidosTienda.Id_Empresa And Pedido  = PedidosTienda.Pedido ), "
            Sel_Sql2 = Sel_Sql2 & " Articulos     = (Select CoalEsce(Count(*),0)           "
            Sel_Sql2 = Sel_Sql2 & " From PedidosDet Where id_Empresa = PedidosTienda.Id_Empresa And Pedido  = PedidosTienda.Pedido ), "
            Sel_Sql2 = Sel_Sql2 & " Cantidad      = (Select CoalEsce(Sum(Pedida),0)        "
            Sel_Sql2 = Sel_Sql2 & " From PedidosDet Where id_Empresa = PedidosTienda.Id_Empresa And Pedido  = PedidosTienda.Pedido ), "
            Sel_Sql2 = Sel_Sql2 & " Costo         = (Select CoalEsce(Sum(SubTotal),0)         "
            Sel_Sql2 = Sel_Sql2 & " From PedidosDet Where id_Empresa = PedidosTienda.Id_Empresa And Pedido  = PedidosTienda.Pedido ), "
            Sel_Sql2 = Sel_Sql2 & " Neto		= (Select CoalEsce(Sum(Total),0)            "
            Sel_Sql2 = Sel_Sql2 & " From PedidosDet Where id_Empresa = PedidosTienda.Id_Empresa And Pedido  = PedidosTienda.Pedido )  "

            Sel_Sql2 = Sel_Sql2 & " Where PedidosTienda.id_empresa  = @Empresa    "
            Sel_Sql2 = Sel_Sql2 & " And   PedidosTienda.Id_Sucursal = @Sucursal   "
            Sel_Sql2 = Sel_Sql2 & " And   PedidosTienda.Pedido      = @Pedido     "
        End If

        ' Both commands must carry Transa: with a pending transaction on the connection, SqlClient
        ' refuses commands that are not enlisted in it. The three parameter values are shared by
        ' both statements, so both always target the same company, branch and order.
        Rs = New SqlClient.SqlCommand(Sel_Sql, Glb_cnnServer, Transa)
        Rs.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs.Parameters.AddWithValue("@Pedido", Trim(VarPedido))
        ' ExecuteNonQuery returns the number of header rows updated by the first statement; the
        ' second statement's count is added to it below.
        TotalizaPedidoConInv = Rs.ExecuteNonQuery()

        Rs = New SqlCommand(Sel_Sql2, Glb_cnnServer, Transa)
        Rs.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs.Parameters.AddWithValue("@Pedido", Trim(VarPedido))
        TotalizaPedidoConInv = TotalizaPedidoConInv + Rs.ExecuteNonQuery()

        Rs = Nothing
        Exit Function

' The error path discards any partial count, so the caller cannot tell which of the two updates,
' if either, was applied.
Err_Totaliza_Inventario:
        TotalizaPedidoConInv = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( TotalizaPedidoConInv )")
    End Function

    ''' <summary>
    ''' Counts the NetFacturasDet rows whose Movimiento equals the given order and whose article
    ''' matches, within one company and without a branch filter. Any value above zero means the
    ''' article is already on that document. The result is 0 both when nothing matches and when an
    ''' error occurs, so a failure reads as "not present".
    ''' </summary>
    Public Function ExisteArticuloFacturacionDet(ByVal VarEmpresa As String, ByVal VarPedido As String, ByVal VarArticulo As String) As Integer
        On Error GoTo Err_ExisteArticuloFacturacionDet
        Dim Sel_Sql As String = ""
        Dim Rs As SqlCommand


        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select CoalEsce(Count(*),0) As Registros          "
        Sel_Sql = Sel_Sql & " From NetFacturasDet  "

        ' The query runs outside any transaction, so rows written but not yet committed by a
        ' transaction on the same connection are not part of this count.
        Sel_Sql = Sel_Sql & " Where Id_empresa  = @Empresa    "
        Sel_Sql = Sel_Sql & " And Movimiento    = @Pedido     "
        Sel_Sql = Sel_Sql & " And Articulo      = @Articulo   "
        Rs = New SqlClient.SqlCommand(Sel_Sql, Glb_cnnServer)
        Rs.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs.Parameters.AddWithValue("@Pedido", Trim(VarPedido))
        Rs.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))

        ' Count(*) always yields exactly one row, so ExecuteScalar returns that count and the
        ' Coalesce only guards the conversion to Integer.
        ExisteArticuloFacturacionDet = CType(Rs.ExecuteScalar, Integer)
        Rs = Nothing
        Exit Function

Err_ExisteArticuloFacturacionDet:
        ExisteArticuloFacturacionDet = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ExisteArticuloFacturacionDet )")
    End Function

    Public Function DameRenglonFacturasDet(ByVal VarEmpresa As String, ByVal VarSucursal As String, ByVal VarMovimiento As String) As Integer
        On Error GoTo Err_DameRenglonFacturasDet
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = ""
        ' Max over zero rows is NULL, and Coalesce maps it to 0 so the +1 below still works.
        ' Because an aggregate query always returns one row, the HasRows branch is the one taken
        ' on success.
        Sel_Sql = Sel_Sql & " Select CoalEsce       "
        Sel_Sql = Sel_Sql & " (Max(Renglon),0) As Renglon   "
        Sel_Sql = Sel_Sql & " From PedidosDet           "

        Sel_Sql = Sel_Sql & " Where Id_empresa  = @Empresa   "
        Sel_Sql = Sel_Sql & " And id_Sucursal   = @Sucursal  "
        Sel_Sql = Sel_Sql & " And Pedido        = @Movimiento    "

        Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer)
        Rs_name.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs_name.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs_name.Parameters.AddWithValue("@Movimiento", Trim(VarMovimiento))
        Rs = Rs_name.ExecuteReader

        ' The preset 1 and the Else branch both cover an empty result, which the aggregate query
        ' does not produce in practice.
        DameRenglonFacturasDet = 1

        If Rs.HasRows Then
            Rs.Read()
            ' The line number is derived from rows visible at this moment; two callers reading it
            ' before either inserts would both get the same value.
            DameRenglonFacturasDet = Rs!Renglon + 1
        Else
            DameRenglonFacturasDet = 1
        End If
        ' The reader is closed before returning so that the shared connection is free for the next
        ' command, since a connection allows one open reader at a time unless multiple active
        ' result sets are enabled.
        Rs.Close()
        Rs = Nothing
        Exit Function

Err_DameRenglonFacturasDet:
        Rs = Nothing
        DameRenglonFacturasDet = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( DameRenglonFacturasDet )")
    End Function

    ''' <summary>
    ''' Same next-line-number calculation as the previous function, but over NetFacturasDet keyed by
    ''' Movimiento, and run inside the given transaction. Running inside Transa lets it see detail
    ''' lines the same transaction inserted earlier, so consecutive calls between inserts yield 1,
    ''' 2, 3 and so on. It returns 0 on error.
    ''' </summary>
    Public Function DameRenglonNetFacturasDet(ByVal VarEmpresa As String, ByVal VarSucursal As String, _
                                              ByVal VarMovimiento As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Err_DameRenglonFacturasDet
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select CoalEsce               "
        Sel_Sql = Sel_Sql & " (Max(Renglon),0) As Renglon   "
        Sel_Sql = Sel_Sql & " From NetFacturasDet           "

        Sel_Sql = Sel_Sql & " Where Id_empresa  = @Empresa   "
        Sel_Sql = Sel_Sql & " And id_Sucursal   = @Sucursal  "
        Sel_Sql = Sel_Sql & " And Movimiento    = @Movimiento    "

        ' Transa is required here because the connection already has a transaction open, and
        ' SqlClient rejects commands that are not enlisted in it.
        Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer, Transa)
        Rs_name.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs_name.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs_name.Parameters.AddWithValue("@Movimiento", Trim(VarMovimiento))
        Rs = Rs_name.ExecuteReader

        DameRenglonNetFacturasDet = 1

        If Rs.HasRows Then
            Rs.Read()
            DameRenglonNetFacturasDet = Rs!Renglon + 1
        Else
            DameRenglonNetFacturasDet = 1
        End If
        Rs.Close()
        Rs = Nothing
        Exit Function

Err_DameRenglonFacturasDet:
        Rs = Nothing
        DameRenglonNetFacturasDet = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( DameRenglonNetFacturasDet )")
    End Function

    ''' <summary>
    ''' Reads one field of a sales document in NetFacturas, chosen by VarCampo: "ESTATUS" returns
    ''' the trimmed status, "FECHA" returns the date as yyyy/MM/dd text, and any other name falls
    ''' back to the status. The comparison is case-insensitive after trimming. An empty string means
    ''' either no matching document or an error.
    ''' </summary>
    Public Function DameValorDocumentoVenta(ByVal VarEmpresa As String, ByVal VarSucursal As String, ByVal VarMovimiento As String, ByVal VarCampo As String) As String
        On Error GoTo Err_DameValorDocumentoVenta
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = Sel_Sql & " Select Estatus,Fecha  "
        Sel_Sql = Sel_Sql & " From NetFacturas      "
        Sel_Sql = Sel_Sql & " Where Movimiento = @Movimiento "
        Sel_Sql = Sel_Sql & " And Id_empresa  = @Empresa   "
        Sel_Sql = Sel_Sql & " And id_Sucursal = @Sucursal  "

        Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer)
        Rs_name.Parameters.AddWithValue("@Movimiento", Trim(VarMovimiento))
        Rs_name.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs_name.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs = Rs_name.ExecuteReader

        ' The empty string is preset so that a missing document returns "" instead of Nothing.
        DameValorDocumentoVenta = ""
        If Rs.HasRows Then
            ' If more than one row matches company, branch and movement, each row overwrites the
            ' result and the last row read wins.
            Do While Rs.Read
                Select Case UCase(Trim(VarCampo))
                    Case "ESTATUS"
                        DameValorDocumentoVenta = Trim(Rs!Estatus)
                    Case "FECHA"
                        ' Format uses the date pattern yyyy/MM/dd, so 5 March of a year becomes
                        ' that year followed by /03/05, with zero-padded month and day.
                        DameValorDocumentoVenta = Format(Rs!Fecha, "yyyy/MM/dd")
                    Case Else
                        DameValorDocumentoVenta = Trim(Rs!Estatus)
                End Select
            Loop
        End If
        Rs.Close()
        Rs = Nothing
        Exit Function

Err_DameValorDocumentoVenta:
        Rs = Nothing
        DameValorDocumentoVenta = ""
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( DameValorDocumentoVenta )")
    End Function


    ''' <summary>
    ''' Returns the SaldoDocto balance of one client document from NetCLI_EdoCta, identified by
    ''' client and the two document keys. It returns 0 when no row matches, so a missing document
    ''' and a zero balance look the same. There is no error handler, so database errors reach the
    ''' caller as exceptions.
    ''' </summary>
    Public Function DameNetCliSaldoDocumento(ByVal VarCliente As String, ByVal VarClaveDocumento As String, ByVal VarClaveDocto As String, Optional Transa As SqlTransaction = Nothing) As Decimal
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select SaldoDocto    "
        Sel_Sql = Sel_Sql & " From NetCLI_EdoCta    "

        Sel_Sql = Sel_Sql & " Where CveDocto       = @ClaveDocto    "
        Sel_Sql = Sel_Sql & " And Cve_Documento    = @ClaveDocumento"
        Sel_Sql = Sel_Sql & " And Id_Cliente       = @Cliente       "

        ' The optional transaction lets callers that are in the middle of a transaction use this
        ' read, where an unenlisted command would be refused; other callers omit it.
        If Not IsNothing(Transa) Then
            Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer, Transa)
        Else
            Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer)
        End If
        Rs_name.Parameters.AddWithValue("@ClaveDocto", Trim(VarClaveDocto))
        Rs_name.Parameters.AddWithValue("@ClaveDocumento", Trim(VarClaveDocumento))
        Rs_name.Parameters.AddWithValue("@Cliente", Trim(VarCliente))
        Rs = Rs_name.ExecuteReader

        ' Only the first matching row is read; any further rows with the same keys are ignored.
        DameNetCliSaldoDocumento = 0
        If Rs.HasRows Then
            Rs.Read()
            ' The value is converted implicitly from the column to Decimal.
            DameNetCliSaldoDocumento = Rs!SaldoDocto
            Rs.Close()
            Rs = Nothing
            Rs_name = Nothing
        Else
            ' The reader is closed in both branches so the shared connection is free for the next
            ' command.
            Rs.Close()
            Rs = Nothing
            Rs_name = Nothing
            DameNetCliSaldoDocumento = 0
        End If

    End Function

    ''' <summary>
    ''' Supplier counterpart of the client balance reader: returns SaldoDocto from NetPro_Edocta for
    ''' one supplier and document pair, 0 when no row matches, and lets exceptions reach the caller.
    ''' As with the client version, the transaction is used only when one is passed.
    ''' </summary>
    Public Function DameNetProSaldoDocumento(ByVal VarProveedor As String, ByVal VarClaveDocumento As String, ByVal VarClaveDocto As String, Optional Transa As SqlTransaction = Nothing) As Decimal
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select SaldoDocto    "
        Sel_Sql = Sel_Sql & " From NetPro_Edocta    "

        Sel_Sql = Sel_Sql & " Where CveDocto       = @ClaveDocto    "
        Sel_Sql = Sel_Sql & " And Cve_Documento    = @ClaveDocumento"
        Sel_Sql = Sel_Sql & " And Proveedor        = @Proveedor     "

        If Not IsNothing(Transa) Then
            Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer, Transa)
        Else
            Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer)
        End If
        Rs_name.Parameters.AddWithValue("@ClaveDocto", Trim(VarClaveDocto))
        Rs_name.Parameters.AddWithValue("@ClaveDocumento", Trim(VarClaveDocumento))
        Rs_name.Parameters.AddWithValue("@Proveedor", Trim(VarProveedor))
        Rs = Rs_name.ExecuteReader

        DameNetProSaldoDocumento = 0
        If Rs.HasRows Then
            Rs.Read()
            DameNetProSaldoDocumento = Rs!SaldoDocto
            Rs.Close()
            Rs = Nothing
            Rs_name = Nothing
        Else
            Rs.Close()
            Rs = Nothing
            Rs_name = Nothing
            DameNetProSaldoDocumento = 0
        End If

    End Function

    ''' <summary>
    ''' Reports whether a movement type code belongs to the fixed set of nine codes listed below.
    ''' The comparison is exact and case-sensitive with no trimming, so "AJUSTE" returns True while
    ''' "ajuste" or "AJUSTE " returns False.
    ''' </summary>
    Public Function Revisar_Tipo(ByVal Tipo As String) As Boolean
        ' The chain of inequalities is True only when the code differs from every listed value,
        ' which sends an unknown code to the False branch.
        If Tipo <> "RECPED" And Tipo <> "ENTRAD" And Tipo <> "DEVPRO" And Tipo <> "TRAENV" And Tipo <> "TRAREC" And Tipo <> "SALIDA" And Tipo <> "AJUSTE" And Tipo <> "ENTPROD" And Tipo <> "MERMAS" Then
            Revisar_Tipo = False
        Else
            Revisar_Tipo = True
        End If
    End Function

    ''' <summary>
    ''' Counts TipoDoctos rows for a company, branch, series and CliPro value; above zero means the
    ''' document type is already defined. Errors also return 0 after a message box, the same value
    ''' as "not found".
    ''' </summary>
    Public Function ExisteTipoDoctoCartera(ByVal VarEmpresa As String, ByVal VarSucursal As String, ByVal VarSerie As String, ByVal VarCliPro As String) As Integer
        On Error GoTo Err_ExisteTipoDoctoCartera
        Dim Sel_Sql As String = ""
        Dim Rs As SqlCommand


        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select CoalEsce(Count(*),0) As Cuenta             "
        Sel_Sql = Sel_Sql & " From TipoDoctos      "

        Sel_Sql = Sel_Sql & " Where Id_empresa  = @Empresa    "
        Sel_Sql = Sel_Sql & " And Id_sucursal   = @Sucursal   "
        Sel_Sql = Sel_Sql & " And Serie		    = @Serie      "
        Sel_Sql = Sel_Sql & " And CliPro        = @CliPro     "

        Rs = New SqlClient.SqlCommand(Sel_Sql, Glb_cnnServer)
        Rs.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs.Parameters.AddWithValue("@Sucursal", Trim(VarSucursal))
        Rs.Parameters.AddWithValue("@Serie", Trim(VarSerie))
        Rs.Parameters.AddWithValue("@CliPro", Trim(VarCliPro))

        ExisteTipoDoctoCartera = CType(Rs.ExecuteScalar, Integer)
        Rs = Nothing
        Exit Function

Err_ExisteTipoDoctoCartera:
        ExisteTipoDoctoCartera = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ExisteTipoDoctoCartera )")
    End Function

    ''' <summary>
    ''' Inserts one record into Cli_TipoDoctosdET holding a document type's series, fiscal series,
    ''' current folio and three earlier folios with their dates, stamped with the current user and
    ''' time. It returns True once the insert has run and False after showing the error. It uses no
    ''' transaction, so the row is committed on its own.
    ''' </summary>
    Public Function InsertaDoctoCartera(ByVal VarId_Empresa As String, _
                                        ByVal VarId_Sucursal As String, _
                                        ByVal VarSerie As String, _
                                        ByVal VarSerieFiscal As String, _
                                        ByVal VarCveTipoDocto As String, _
                                        ByVal VarFolio As String, _
                                        ByVal VarFolioAnt1 As String, _
                                        ByVal VarFolioAnt2 As String, _
                                        ByVal VarFolioAnt3 As String, _
                                        ByVal VarFechaAnt1 As String, _
                                        ByVal VarFechaAnt2 As String, _
                                        ByVal VarFechaAnt3 As String) As Boolean
        On Error GoTo Err_InsertaDoctoCartera
        Dim Sel_Sql As String = ""
        Dim Rs As SqlCommand

            Sel_Sql = ""
            Sel_Sql = Sel_Sql & " Insert Into   "
            Sel_Sql = Sel_Sql & " Cli_TipoDoctosdET(   "
            Sel_Sql = Sel_Sql & " id_empresa,   "
            Sel_Sql = Sel_Sql & " id_sucursal,  "
            Sel_Sql = Sel_Sql & " cvetipodocto,         "
            Sel_Sql = Sel_Sql & " serie,        "
            Sel_Sql = Sel_Sql & " seriefiscal,       "
            Sel_Sql = Sel_Sql & " folio,        "
            Sel_Sql = Sel_Sql & " folioant1,    "
            Sel_Sql = Sel_Sql & " folioant2,    "
            Sel_Sql = Sel_Sql & " folioant3,    "
            Sel_Sql = Sel_Sql & " fechaant1,    "
            Sel_Sql = Sel_Sql & " fechaant2,    "
            Sel_Sql = Sel_Sql & " fechaant3,    "
            Sel_Sql = Sel_Sql & " id_usuario,   "
            Sel_Sql = Sel_Sql & " fum)   "
            Sel_Sql = Sel_Sql & " Values    (   "

            Sel_Sql = Sel_Sql & " @Id_Empresa,        "
            Sel_Sql = Sel_Sql & " @Id_Sucursal,       "
            Sel_Sql = Sel_Sql & " @CveTipoDocto,       "
            Sel_Sql = Sel_Sql & " @Serie,             "
            Sel_Sql = Sel_Sql & " @SerieFiscal,            "
            Sel_Sql = Sel_Sql & " @Folio,            "
            Sel_Sql = Sel_Sql & " @FolioAnt1,        "
            Sel_Sql = Sel_Sql & " @FolioAnt2,        "
            Sel_Sql = Sel_Sql & " @FolioAnt3,        "
            Sel_Sql = Sel_Sql & " @FechaAnt1,         "
            Sel_Sql = Sel_Sql & " @FechaAnt2,         "
            Sel_Sql = Sel_Sql & " @FechaAnt3,         "
            Sel_Sql = Sel_Sql & " @Usuario,           "
            Sel_Sql = Sel_Sql & " @Fum)"

            Rs = New SqlCommand(Sel_Sql, Glb_cnnServer)
            Rs.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
            Rs.Parameters.AddWithValue("@Id_Sucursal", Trim(VarId_Sucursal))
            Rs.Parameters.AddWithValue("@CveTipoDocto", Trim(VarCveTipoDocto))
            Rs.Parameters.AddWithValue("@Serie", Trim(VarSerie))
            Rs.Parameters.AddWithValue("@SerieFiscal", Trim(VarSerieFiscal))
            ' Folios pass through Valor and then CStr before being sent, while the three dates are
            ' sent as the trimmed strings received, leaving their interpretation to the database.
            Rs.Parameters.AddWithValue("@Folio", CStr(Valor(VarFolio)))
            Rs.Parameters.AddWithValue("@FolioAnt1", CStr(Valor(VarFolioAnt1)))
            Rs.Parameters.AddWithValue("@FolioAnt2", CStr(Valor(VarFolioAnt2)))
            Rs.Parameters.AddWithValue("@FolioAnt3", CStr(Valor(VarFolioAnt3)))
            Rs.Parameters.AddWithValue("@FechaAnt1", Trim(VarFechaAnt1))
            Rs.Parameters.AddWithValue("@FechaAnt2", Trim(VarFechaAnt2))
            Rs.Parameters.AddWithValue("@FechaAnt3", Trim(VarFechaAnt3))
            Rs.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
            ' The modification stamp is the local clock formatted as yyyy/MM/dd HH:mm:ss text,
            ' with a 24-hour clock.
            Rs.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
            Rs.ExecuteNonQuery()

            ' Return leaves the function here, so execution never falls through into the error
            ' handler below.
            Return True

Err_InsertaDoctoCartera:
        InsertaDoctoCartera = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaDoctoCartera )")
    End Function

    ''' <summary>
    ''' Loads one company's record from Gob_Empresas, found by company id and key, and copies its
    ''' certificate and key file paths, key password, PAC user and password, comprobante storage
    ''' path and status into global variables. It returns True only when a row was found. When no
    ''' row matches, the globals keep whatever values they held before, possibly from an earlier
    ''' call for another company.
    ''' </summary>
    Public Function TraeDatosEmpresa(ByVal VarEmpresa As String, _
                                 ByVal VarCveEmpresa As String, Transa As SqlTransaction) As Boolean
        On Error GoTo Err_TraeDatosEmpresa
        Dim Sel_Sql As String = ""
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader


        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select Clave,     "
        Sel_Sql = Sel_Sql & " Id_empresa,Ruta_Archivo_Cer,  "
        Sel_Sql = Sel_Sql & " Ruta_Archivo_Key, "
        Sel_Sql = Sel_Sql & " Contrasenia,      "
        Sel_Sql = Sel_Sql & " User_Pac,         "
        Sel_Sql = Sel_Sql & " Password_PAC,     "
        Sel_Sql = Sel_Sql & " Url_comprobantes_Cfdi,    "
        Sel_Sql = Sel_Sql & " Estatus From Gob_Empresas     "

        Sel_Sql = Sel_Sql & " Where Id_empresa	= @Empresa        "
        Sel_Sql = Sel_Sql & " And Clave			= @CveEmpresa     "

        Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer, Transa)
        Rs_name.Parameters.AddWithValue("@Empresa", Trim(VarEmpresa))
        Rs_name.Parameters.AddWithValue("@CveEmpresa", Trim(VarCveEmpresa))
        Rs = Rs_name.ExecuteReader
        ' False is preset so that a query with no matching row reports failure without touching
        ' any global.
        TraeDatosEmpresa = False

        If Rs.HasRows Then
            Rs.Read()


            ' Each column is trimmed as it is copied; the globals are filled in this order, so an
            ' error partway through leaves the earlier ones set and the rest unchanged.
            Glb_Archivo_cer = Trim(Rs!Ruta_Archivo_Cer)
            Glb_Archivo_key = Trim(Rs!Ruta_Archivo_Key)
            Glb_pass_Key = Trim(Rs!Contrasenia)
            Glb_user_PAC = Trim(Rs!User_Pac)
            Glb_pwd_PAC = Trim(Rs!Password_PAC)
            Glb_Ruta_GuardarFactXml = Trim(Rs!Url_Comprobantes_Cfdi)
            Glb_Estatus_Empresa = Trim(Rs!Estatus)
            TraeDatosEmpresa = True
        End If

        Rs.Close()
        Rs = Nothing
        Exit Function

' The error path returns False even if some globals were already overwritten before the failure.
Err_TraeDatosEmpresa:
        Rs = Nothing
        TraeDatosEmpresa = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraeDatosEmpresa )")
    End Function


    Public Sub CargaNetVendedores(ByVal Combo As ComboBox, ByVal Todos As Boolean)
        Dim Sel_Sql As String
        Dim Rs_name As SqlCommand
        Dim Rs As SqlDataReader

        Sel_Sql = ""
        Sel_Sql = Sel_Sql & " Select Usuario            "
        Sel_Sql = Sel_Sql & " From Gob_Usuarios    "
        Sel_Sql = Sel_Sql & " Where EsVendedor = 'SI'   "
        Sel_Sql = Sel_Sql & " Order By Usuario Asc      "

        Rs_name = New SqlCommand(Sel_Sql, Glb_cnnServer)
        Rs = Rs_name.ExecuteReader

        ' Existing items are cleared first, so repeated calls replace the list instead of
        ' appending duplicates.
        Combo.Items.Clear()
        If Todos = True Then
            Combo.Items.Add("TODOS")
        End If
        If Rs.HasRows Then
            Do While Rs.Read
                Combo.Items.Add(Trim(Rs!Usuario))
            Loop
        End If
        ' Closing the reader frees the shared connection for the next command.
        Rs.Close()
        Rs = Nothing
    End Sub
End Module

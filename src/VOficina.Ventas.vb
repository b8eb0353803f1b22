Imports System.Data.SqlClient

Imports misaNix.Conexiones
Imports misaNix.NetVariables

Partial Module VOficina


    ''' <summary>
    ''' Inserts one row into NetCliAplicacion inside the caller's transaction. It wraps the caller's
    ''' value text with a fixed list of 13 columns and returns the number of rows affected. On any
    ''' error it shows the error text in a message box and returns -1, so callers must check for a
    ''' negative result instead of catching an exception.
    ''' </summary>
    Public Function Inserta_NetCliAplicacionOFI(ByVal SqlValores As String, _
                                                ByVal Transa As SqlTransaction) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        ' Retorno      :    Entero
        '---------------------------------------------------------------------------------------------

        On Error GoTo MyError
        Dim SQL_String_Encabezado As String
        Dim SQL_STRING As String

        ' The column list is built as one text, with spaces around each name. The last name has no
        ' trailing comma, so the list closes cleanly inside the parentheses added when the
        ' statement is assembled below.
        SQL_String_Encabezado = ""
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_Movimiento,   "
        SQL_String_Encabezado = SQL_String_Encabezado & " Numero,           "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_documento,    "
        SQL_String_Encabezado = SQL_String_Encabezado & " Id_cliente,       "
        SQL_String_Encabezado = SQL_String_Encabezado & " Fecha,            "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_aplico,       "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cargo,            "
        SQL_String_Encabezado = SQL_String_Encabezado & " Abono,            "
        SQL_String_Encabezado = SQL_String_Encabezado & " Fum,              "
        SQL_String_Encabezado = SQL_String_Encabezado & " Id_usuario,       "
        SQL_String_Encabezado = SQL_String_Encabezado & " FecCap,           "
        SQL_String_Encabezado = SQL_String_Encabezado & " Referencia,       "
        SQL_String_Encabezado = SQL_String_Encabezado & " Autonumsuc        "

        SQL_STRING = ""
        ' SqlValores is inserted verbatim between the parentheses. It must already be a
        ' comma-separated list of 13 SQL literals, quoted and formatted by the caller, in exactly
        ' the column order above. A wrong count or order fails on the server and ends in MyError.
        SQL_STRING = "Insert Into NetCliAplicacion " _
                   & "(" & SQL_String_Encabezado & ")" _
                   & " Values " _
                   & "(" & SqlValores & ")"

        ' Passing Transa puts the insert in the caller's transaction, so it commits or rolls back
        ' with the rest of the operation. The row count goes through RecAfe, which is not declared
        ' in this function, before it is returned.
        RecAfe = New SqlCommand(SQL_STRING, Glb_cnnServer, Transa).ExecuteNonQuery
        Return RecAfe

' On Error GoTo sends any runtime error here. The user sees the error description and the function
' returns -1; no exception reaches the caller.
MyError:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( Inserta_NetCliAplicacionOFI )")
        Return -1
    End Function


    ''' <summary>
    ''' Works like Inserta_NetCliAplicacionOFI but writes to NetProAplicacion, where the fourth
    ''' column is Proveedor instead of Id_cliente. The caller's value text must supply 13 literals
    ''' in this order and run under the same transaction.
    ''' </summary>
    Public Function Inserta_NetProAplicacionOFI(ByVal SqlValores As String, _
                                                ByVal Transa As SqlTransaction) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        ' Retorno      :    Entero
        '---------------------------------------------------------------------------------------------

        On Error GoTo MyError
        Dim SQL_String_Encabezado As String
        Dim SQL_STRING As String

        SQL_String_Encabezado = ""
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_Movimiento,   "
        SQL_String_Encabezado = SQL_String_Encabezado & " Numero,           "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_Documento,    "
        SQL_String_Encabezado = SQL_String_Encabezado & " Proveedor,    "
        SQL_String_Encabezado = SQL_String_Encabezado & " Fecha,        "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cve_aplico,   "
        SQL_String_Encabezado = SQL_String_Encabezado & " Cargo,        "
        SQL_String_Encabezado = SQL_String_Encabezado & " Abono,        "
        SQL_String_Encabezado = SQL_String_Encabezado & " Fum,          "
        SQL_String_Encabezado = SQL_String_Encabezado & " Id_usuario,   "
        SQL_String_Encabezado = SQL_String_Encabezado & " FecCap,       "
        SQL_String_Encabezado = SQL_String_Encabezado & " Referencia,   "
        SQL_String_Encabezado = SQL_String_Encabezado & " Autonumsuc    "

        SQL_STRING = ""
        ' As in the client version, SqlValores is inserted verbatim. Its literals must line up
        ' one-to-one with the 13 columns listed above.
        SQL_STRING = "Insert Into NetProAplicacion " _
                    & "(" & SQL_String_Encabezado & ")" _
                    & " Values " _
                    & "(" & SqlValores & ")"

        ' Runs under Transa and returns the rows affected. An error returns -1 from MyError after
        ' the message box.
        RecAfe = New SqlCommand(SQL_STRING, Glb_cnnServer, Transa).ExecuteNonQuery
        Return RecAfe

MyError:
        MsgBox(Err.Description, vbCritical + vbOKOnly, " Error ( Inserta_NetProAplicacionOFI )")
        Return -1
    End Function

    ''' <summary>
    ''' Inserts one SolDeposito row from caller-built literal text against a fixed list of 30
    ''' columns. Unlike the NetCliAplicacion and NetProAplicacion inserts, it takes no transaction
    ''' parameter. It returns the rows affected, or -1 after showing the error.
    ''' </summary>
    Public Function Inserta_SolDepositoOFI(ByVal SqlValores As String) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        Dim SQL_STRING As String


        On Error GoTo MyError
        ' Here SQL_STRING holds only the column list, and the full statement is assembled in enc
        ' below. SqlValores must supply 30 values in this same sequence, from Movimiento through
        ' referencia.
        SQL_STRING = ""
        SQL_STRING = SQL_STRING & " Movimiento,   "
        SQL_STRING = SQL_STRING & " Id_cuenta,    "
        SQL_STRING = SQL_STRING & " Id_empresa,   "
        SQL_STRING = SQL_STRING & " Id_sucursal,  "
        SQL_STRING = SQL_STRING & " Autonumsuc,   "
        SQL_STRING = SQL_STRING & " Folio,        "
        SQL_STRING = SQL_STRING & " Fecha,        "
        SQL_STRING = SQL_STRING & " Fecha_deposito,"
        SQL_STRING = SQL_STRING & " Estatus,      "
        SQL_STRING = SQL_STRING & " Retenido,     "
        SQL_STRING = SQL_STRING & " Concepto,     "
        SQL_STRING = SQL_STRING & " Total,        "
        SQL_STRING = SQL_STRING & " Sub_comision, "
        SQL_STRING = SQL_STRING & " Iva_comision, "
        SQL_STRING = SQL_STRING & " Id_cuenta_origen,     "
        SQL_STRING = SQL_STRING & " Id_empresa_origen,    "
        SQL_STRING = SQL_STRING & " Id_sucursal_origen,   "
        SQL_STRING = SQL_STRING & " Tipo,         "
        SQL_STRING = SQL_STRING & " Crypt,        "
        SQL_STRING = SQL_STRING & " Opero,        "
        SQL_STRING = SQL_STRING & " Fecha_opero,  "
        SQL_STRING = SQL_STRING & " Apl_contable, "
        SQL_STRING = SQL_STRING & " Poliza,       "
        SQL_STRING = SQL_STRING & " Fecha_poliza, "
        SQL_STRING = SQL_STRING & " Id_ccosto,    "
        SQL_STRING = SQL_STRING & " Flujo,        "
        SQL_STRING = SQL_STRING & " Fum,          "
        SQL_STRING = SQL_STRING & " Id_usuario,   "
        ' plaza_deposito and referencia come last. Values meant for them must sit at the very end
        ' of the caller's list.
        SQL_STRING = SQL_STRING & " plaza_deposito,   "
        SQL_STRING = SQL_STRING & " referencia        "

        Dim enc As String = ""
        ' The parentheses added here turn the bare column list and value text into a complete
        ' INSERT statement.
        enc = "Insert Into SolDeposito " _
                    & "(" & SQL_STRING & ")" _
                    & " Values " _
                    & "(" & SqlValores & ")"

        ' The command is created without a transaction, so the insert stands on its own. ADO.NET
        ' rejects a command on a connection that has a pending local transaction unless the
        ' command is enlisted in it, so this must not run while Glb_cnnServer has one open.
        RecAfe = New SqlCommand(enc, Glb_cnnServer).ExecuteNonQuery
        Return RecAfe

' Errors land here, show the description in a critical message box and return -1.
MyError:

        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al Insertar SolDeposito")
        Return -1

    End Function
    ''' <summary>
    ''' Inserts one SolDepositoDet row from caller-built literal text against a fixed list of 22
    ''' columns. Like the SolDeposito insert, it takes no transaction parameter. It returns the rows
    ''' affected, or -1 after showing the error.
    ''' </summary>
    Public Function Inserta_SolDepositoDetOFI(ByVal SqlValores As String) As Integer
        On Error GoTo MyError

        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        Dim SQL_STRING As String

        ' The caller's values must follow this order exactly, from movimiento and renglon through
        ' fum and id_usuario.
        SQL_STRING = ""
        SQL_STRING = SQL_STRING & " movimiento,   "
        SQL_STRING = SQL_STRING & " renglon,      "
        SQL_STRING = SQL_STRING & " agrupacion,   "
        SQL_STRING = SQL_STRING & " id_cuenta,    "
        SQL_STRING = SQL_STRING & " autonumsuc,   "
        SQL_STRING = SQL_STRING & " tipo,         "
        SQL_STRING = SQL_STRING & " id_banco,     "
        SQL_STRING = SQL_STRING & " cuenta,       "
        SQL_STRING = SQL_STRING & " referencia,   "
        SQL_STRING = SQL_STRING & " anombrede,    "
        SQL_STRING = SQL_STRING & " total,        "
        SQL_STRING = SQL_STRING & " sub_comision, "
        SQL_STRING = SQL_STRING & " iva_comision, "
        SQL_STRING = SQL_STRING & " id_cliente,   "
        SQL_STRING = SQL_STRING & " concepto,     "
        SQL_STRING = SQL_STRING & " apl_contable, "
        SQL_STRING = SQL_STRING & " poliza,       "
        SQL_STRING = SQL_STRING & " fecha_poliza, "
        SQL_STRING = SQL_STRING & " id_ccosto,    "
        SQL_STRING = SQL_STRING & " flujo,        "
        SQL_STRING = SQL_STRING & " fum,          "
        SQL_STRING = SQL_STRING & " id_usuario    "


        Dim enc As String = ""
        enc = "Insert Into SolDepositoDet " _
                    & "(" & SQL_STRING & ")" _
                    & " Values " _
                    & "(" & SqlValores & ")"

        ' Like the SolDeposito insert, this runs with no transaction attached. The same rule about
        ' a pending transaction on Glb_cnnServer applies.
        RecAfe = New SqlCommand(enc, Glb_cnnServer).ExecuteNonQuery
        Return RecAfe

MyError:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al Insertar SolDeposito")
        Return -1

    End Function

    ''' <summary>
    ''' Inserts one SolDepositoApl row from caller-built literal text against a fixed list of 8
    ''' columns, with no transaction. It returns the rows affected, or -1 after showing the error.
    ''' </summary>
    Public Function Inserta_SolDepositoAplOFI(ByVal SqlValores As String) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        Dim SQL_STRING As String


        On Error GoTo MyError
        SQL_STRING = ""
        SQL_STRING = SQL_STRING & " movimiento,   "
        SQL_STRING = SQL_STRING & " renglon,      "
        SQL_STRING = SQL_STRING & " cve_documento,"
        SQL_STRING = SQL_STRING & " id_cliente,   "
        SQL_STRING = SQL_STRING & " importe,      "
        SQL_STRING = SQL_STRING & " apl_contable, "
        ' In this table id_usuario comes before fum, the reverse of the other lists in this
        ' module. A value list copied from another insert would put the two values in each other's
        ' columns.
        SQL_STRING = SQL_STRING & " id_usuario,   "
        SQL_STRING = SQL_STRING & " fum           "

        Dim enc As String = ""
        enc = "Insert Into SolDepositoApl " _
                    & "(" & SQL_STRING & ")" _
                    & " Values " _
                    & "(" & SqlValores & ")"

        ' Runs on its own with no transaction, like the other SolDeposito inserts.
        RecAfe = New SqlCommand(enc, Glb_cnnServer).ExecuteNonQuery
        Return RecAfe

MyError:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al Insertar SolDeposito")
        Return -1

    End Function


    ''' <summary>
    ''' Creates a NetFacturas header inside the caller's transaction. First it reads the
    ''' document-type folio and the AUTONUMERO counter, then builds the Movimiento key and
    ''' AutoNumSuc from them. It then passes both counters to ActualizaFolioOperacion and finally
    ''' inserts the row with parameters. Movimiento and Folio are ByRef outputs set before any
    ''' check, so the caller sees them even when the function returns False. Nothing here rolls back
    ''' Transa; on False the caller owns that decision.
    ''' </summary>
    Public Function InsertaPedidoVenta(ByRef Movimiento As String, ByRef Folio As Integer, _
                                    ByVal Varid_Empresa As String, _
                                    ByVal Varid_Sucursal As String, _
                                    ByVal VarEstatus As String, _
                                    ByVal VarId_Cliente As String, _
                                    ByVal VarFecha As String, _
                                    ByVal VarId_Vendedor As String, _
                                    ByVal VarRenglones As String, _
                                    ByVal VarArticulos As String, _
                                    ByVal VarCantidad As String, _
                                    ByVal VarPorcDsctoGral As String, _
                                    ByVal VarSubTotal As String, _
                                    ByVal VarDescuentoArt As String, _
                                    ByVal VarImpuestoArt As String, _
                                    ByVal VarNeto As String, _
                                    ByVal VarImpuesto As String, _
                                    ByVal VarTotal As String, _
                                    ByVal VarMoneda As String, _
                                    ByVal VarTCambio As String, _
                                    ByVal VarTotalTC As String, _
                                    ByVal VarNomFac As String, _
                                    ByVal VarDireccionFac As String, _
                                    ByVal VarEntreCallesFac As String, _
                                    ByVal VarColoniaFac As String, _
                                    ByVal VarCiudadFac As String, _
                                    ByVal VarEdoFac As String, _
                                    ByVal VarPaisFac As String, _
                                    ByVal VarCPostalFac As String, _
                                    ByVal VarRFC As String, _
                                    ByVal VarFechaEntrega As String, _
                                    ByVal VarLugarEnt1 As String, _
                                    ByVal VarLugarEnt2 As String, _
                                    ByVal VarLugarEnt3 As String, _
                                    ByVal VarObserv1 As String, _
                                    ByVal VarObserv2 As String, _
                                    ByVal VarTipoCredito As String, _
                                    ByVal VarGpoCredito As String, _
                                    ByVal VarPlazo As String, _
                                    ByVal VarFechaVence As String, _
                                    ByVal VarTipoDocto As String, _
                                    ByVal VarConcepto As String, _
                                    ByVal VarReferencia As String, _
                                    ByVal VarFum As String, _
                                    ByVal VarId_Usuario As String, _
                                    ByVal VarImpRetencion As String, _
                                    ByVal VarNumCtaPago As String, _
                                    ByVal VarMetodoDePago As String, _
                                    ByVal VarFormaDePago As String, _
                                    ByVal VarRegimen As String, _
                                    ByVal VarLugarExpedicion As String, _
                                    ByVal Transa As SqlTransaction) As Boolean
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        On Error GoTo MyError
        ' TipoDoc is the first character of the trimmed document type, which becomes the prefix of
        ' Movimiento. For example, "PED" gives "P", and an empty type gives an empty prefix.
        Dim TipoDoc As String = Mid(Trim(VarTipoDocto), 1, 1)
        InsertaPedidoVenta = False

        ' Folio is whatever Sp_NetIncOperacionOfi returns for this empresa, sucursal and document
        ' type, read within Transa. It is later written back through ActualizaFolioOperacion and
        ' formatted into Movimiento.
        Folio = Sp_NetIncOperacionOfi(Trim(Varid_Empresa), Trim(Varid_Sucursal), Trim(VarTipoDocto), Transa)


        'aqui se construye el movimiento
        Dim ClaveEmpresa As Integer
        Dim ClaveSucursal As Integer
        Dim FolioAutonumero As Double

        Dim AutonumeroOperacion As Double
        Dim NumeroSucEmp As String
        ' The numeric empresa and sucursal keys feed the zero-padded parts of Movimiento and
        ' AutoNumSuc. They are checked for values above zero only after Movimiento is built.
        ClaveEmpresa = Conexiones.PubTraerClaveEmpresa(Trim(Varid_Empresa))
        ClaveSucursal = Conexiones.pubTraerClaveSucursal(Trim(Varid_Sucursal))
        ' The second counter is read under the fixed name "AUTONUMERO" for the same empresa and
        ' sucursal, so it does not depend on the document type.
        FolioAutonumero = Sp_NetIncOperacionOfi(Trim(Varid_Empresa), Trim(Varid_Sucursal), "AUTONUMERO", Transa)
        ' AutoNumSuc text is two sucursal digits followed by eight autonumber digits. If Valor
        ' passes the numbers through, sucursal 12 with autonumber 345 gives "1200000345".
        NumeroSucEmp = String.Format("{0:00}", Valor(ClaveSucursal)) _
                     & String.Format("{0:00000000}", Valor(FolioAutonumero))

        ' The padded text is converted to a Double, so leading zeros from a sucursal key below 10
        ' are lost. For example, "0500000345" becomes 500000345.
        AutonumeroOperacion = CDbl(NumeroSucEmp)
        ' Movimiento is the prefix, two empresa digits, two sucursal digits and six folio digits.
        ' For example, "P" with empresa 3, sucursal 12 and folio 45 gives "P0312000045". A folio
        ' above 999999 simply prints with more digits.
        Movimiento = Trim(TipoDoc) _
                   & String.Format("{0:00}", Valor(ClaveEmpresa)) _
                   & String.Format("{0:00}", Valor(ClaveSucursal)) _
                   & String.Format("{0:000000}", Folio)

        ' A key of zero or less returns False before any counter is written or any row inserted.
        ' The ByRef Movimiento and Folio still hold the values computed above.
        If (Valor(ClaveEmpresa)) <= 0 Then
            InsertaPedidoVenta = False
            MsgBox("Ocurrio un error al traer la clave de la empresa, la transaccion se ha cancelado", vbCritical, "Error al traer la clave de la empresa")
            Exit Function
        End If
        ' The same early exit applies when the sucursal key is zero or less.
        If (Valor(ClaveSucursal)) <= 0 Then
            InsertaPedidoVenta = False
            MsgBox("Ocurrio un error al traer la clave de la empresa, la transaccion se ha cancelado", vbCritical, "Error al traer la clave de la empresa")
            Exit Function
        End If

        ' The folio just read is passed back for the same document type. A False result stops the
        ' function before the insert. Because the counters and the insert all share Transa, a
        ' rollback by the caller discards them together.
        If ActualizaFolioOperacion(Trim(Varid_Empresa), Trim(Varid_Sucursal), Trim(VarTipoDocto), Folio, Transa) = False Then
            MsgBox("Ocurrio un error al actualizar, el folio de la operacion '" & Trim(VarTipoDocto) & "', la transaccion se ha cancelado por completo", vbCritical + vbOKOnly, "Error al actualizar folio de operacion")
            Return False
        End If

        'Actualizamos el consecutivo para el autonumero

        If ActualizaFolioOperacion(Trim(Varid_Empresa), Trim(Varid_Sucursal), "AUTONUMERO", FolioAutonumero, Transa) = False Then
            ' The AUTONUMERO counter is handled the same way. If it fails, the caller is left to
            ' roll back the document-type update made just above.
            MsgBox("Ocurrio un error al actualizar, el folio de la operacion AUTONUMERO, la transaccion se ha cancelado por completo", vbCritical + vbOKOnly, "Error al actualizar folio Autonumero")
            Return False
        End If


        ' Columns and the @ placeholders in the VALUES part below pair up by position. Adding a
        ' column means adding it in both lists and binding its parameter on Cm.
        Dim SQL_STRING As String
        SQL_STRING = ""
        SQL_STRING = SQL_STRING & " Insert Into   NetFacturas     "
        SQL_STRING = SQL_STRING & " (Movimiento,  id_empresa,     id_Sucursal,    "
        SQL_STRING = SQL_STRING & " Folio,        Estatus,        Id_Cliente,     "
        SQL_STRING = SQL_STRING & " Fecha,        Id_Vendedor,    Renglones,      "
        SQL_STRING = SQL_STRING & " Articulos,    Cantidad,       PorcDsctoGral,  "
        SQL_STRING = SQL_STRING & " SubTotal,     DescuentoArt,   ImpuestoArt,    "
        SQL_STRING = SQL_STRING & " Neto,         "
        SQL_STRING = SQL_STRING & " Impuesto,     Total,          Moneda,         "
        SQL_STRING = SQL_STRING & " TCambio,      TotalTC,        NomFac,         "
        SQL_STRING = SQL_STRING & " DireccionFac, EntreCallesFac, ColoniaFac,     "
        SQL_STRING = SQL_STRING & " CiudadFac,    EdoFac,         PaisFac,        "
        SQL_STRING = SQL_STRING & " CPostalFac,   Rfc,            FechaEntrega,   "
        SQL_STRING = SQL_STRING & " LugarEnt1,    LugarEnt2,      LugarEnt3,      "
        SQL_STRING = SQL_STRING & " Observ1,      Observ2,        TipoCredito,    "
        SQL_STRING = SQL_STRING & " GpoCredito,   Plazo,          FechaVence,     "
        SQL_STRING = SQL_STRING & " TipoDocto,    Concepto,       Referencia,     "
        SQL_STRING = SQL_STRING & " AutoNumSuc,   Fum,            Id_Usuario,     "
        SQL_STRING = SQL_STRING & " ImpRetencion, NumCtaPago,     MetodoDePago,   "
        SQL_STRING = SQL_STRING & " FormaDePago,  Regimen,      LugarExpedicion ) "

        ' Unlike the OFI inserts, values are bound as parameters instead of spliced into the text.
        ' Every placeholder needs a matching AddWithValue below, or ExecuteNonQuery fails and the
        ' function returns False.
        SQL_STRING = SQL_STRING & " Values    (   "
        SQL_STRING = SQL_STRING & " @Movimiento,       @Id_Empresa,  @Id_Sucursal,     "
        SQL_STRING = SQL_STRING & " @Folio,            @Estatus,     @Id_Cliente,      "
        SQL_STRING = SQL_STRING & " @Fecha,         @Id_Vendedor, @Renglones,       "
        SQL_STRING = SQL_STRING & " @Articulos,     @Cantidad,    @PorcDsctoGral,   "
        SQL_STRING = SQL_STRING & " @SubTotal,      @DescuentoArt,@ImpuestoArt,   "
        SQL_STRING = SQL_STRING & " @Neto,          "
        SQL_STRING = SQL_STRING & " @Impuesto,      @Total,       @Moneda,          "
        SQL_STRING = SQL_STRING & " @TCambio,       @TotalTC,     @NomFac,          "
        SQL_STRING = SQL_STRING & " @DireccionFac,  @EntreCallesFac,@ColoniaFac,    "
        SQL_STRING = SQL_STRING & " @CiudadFac,     @EdoFac,      @PaisFac,         "
        SQL_STRING = SQL_STRING & " @CPostalFac,    @Rfc,         @FechaEntrega,    "
        SQL_STRING = SQL_STRING & " @LugarEnt1,     @LugarEnt2,   @LugarEnt3,       "
        SQL_STRING = SQL_STRING & " @Observ1,       @Observ2,     @TipoCredito,     "
        SQL_STRING = SQL_STRING & " @GpoCredito,    @Plazo,       @FechaVence,      "
        SQL_STRING = SQL_STRING & " @TipoDocto,     @Concepto,    @Referencia,     @AutoNumSuc,"
        SQL_STRING = SQL_STRING & " @Fum,                @Id_Usuario,         "
        SQL_STRING = SQL_STRING & " @ImpRetencion,  @NumCtaPago,  @MetodoDePago,    "
        SQL_STRING = SQL_STRING & " @FormaDePago,   @Regimen,     @LugarExpedicion) "

        ' The command is enlisted in Transa, so the header insert commits or rolls back with the
        ' folio updates made above.
        Dim Cm As New SqlCommand(SQL_STRING, Glb_cnnServer, Transa)
        ' Every value is trimmed and bound as a string. AddWithValue infers the parameter type
        ' from the .NET value, so SQL Server converts each one to its column type. Text that does
        ' not convert, such as a malformed date, raises an error that lands in MyError.
        Cm.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        Cm.Parameters.AddWithValue("@Id_Empresa", Trim(Varid_Empresa))
        Cm.Parameters.AddWithValue("@Id_Sucursal", Trim(Varid_Sucursal))
        ' Trim converts the Integer folio to text. For example, 45 is bound as "45".
        Cm.Parameters.AddWithValue("@Folio", Trim(Folio))
        Cm.Parameters.AddWithValue("@Estatus", Trim(VarEstatus))
        Cm.Parameters.AddWithValue("@Id_Cliente", Trim(VarId_Cliente))
        Cm.Parameters.AddWithValue("@Fecha", Trim(VarFecha))
        Cm.Parameters.AddWithValue("@Id_Vendedor", Trim(VarId_Vendedor))
        Cm.Parameters.AddWithValue("@Renglones", Trim(VarRenglones))
        Cm.Parameters.AddWithValue("@Articulos", Trim(VarArticulos))
        Cm.Parameters.AddWithValue("@Cantidad", Trim(VarCantidad))
        Cm.Parameters.AddWithValue("@PorcDsctoGral", Trim(VarPorcDsctoGral))
        Cm.Parameters.AddWithValue("@SubTotal", Trim(VarSubTotal))
        Cm.Parameters.AddWithValue("@DescuentoArt", Trim(VarDescuentoArt))
        Cm.Parameters.AddWithValue("@ImpuestoArt", Trim(VarImpuestoArt))
        Cm.Parameters.AddWithValue("@Neto", Trim(VarNeto))
        Cm.Parameters.AddWithValue("@Impuesto", Trim(VarImpuesto))
        Cm.Parameters.AddWithValue("@Total", Trim(VarTotal))
        Cm.Parameters.AddWithValue("@Moneda", Trim(VarMoneda))
        Cm.Parameters.AddWithValue("@TCambio", Trim(VarTCambio))
        Cm.Parameters.AddWithValue("@TotalTC", Trim(VarTotalTC))
        Cm.Parameters.AddWithValue("@NomFac", Trim(VarNomFac))
        Cm.Parameters.AddWithValue("@DireccionFac", Trim(VarDireccionFac))
        Cm.Parameters.AddWithValue("@EntreCallesFac", Trim(VarEntreCallesFac))
        Cm.Parameters.AddWithValue("@ColoniaFac", Trim(VarColoniaFac))
        Cm.Parameters.AddWithValue("@CiudadFac", Trim(VarCiudadFac))
        Cm.Parameters.AddWithValue("@EdoFac", Trim(VarEdoFac))
        Cm.Parameters.AddWithValue("@PaisFac", Trim(VarPaisFac))
        Cm.Parameters.AddWithValue("@CPostalFac", Trim(VarCPostalFac))
        Cm.Parameters.AddWithValue("@Rfc", Trim(VarRFC))
        Cm.Parameters.AddWithValue("@FechaEntrega", Trim(VarFechaEntrega))
        Cm.Parameters.AddWithValue("@LugarEnt1", Trim(VarLugarEnt1))
        Cm.Parameters.AddWithValue("@LugarEnt2", Trim(VarLugarEnt2))
        Cm.Parameters.AddWithValue("@LugarEnt3", Trim(VarLugarEnt3))
        Cm.Parameters.AddWithValue("@Observ1", Trim(VarObserv1))
        Cm.Parameters.AddWithValue("@Observ2", Trim(VarObserv2))
        Cm.Parameters.AddWithValue("@TipoCredito", Trim(VarTipoCredito))
        Cm.Parameters.AddWithValue("@GpoCredito", Trim(VarGpoCredito))
        ' Plazo goes through Valor and CStr instead of Trim, so the bound text is whatever Valor
        ' makes of the input.
        Cm.Parameters.AddWithValue("@Plazo", CStr(Valor(VarPlazo)))
        Cm.Parameters.AddWithValue("@FechaVence", Trim(VarFechaVence))
        Cm.Parameters.AddWithValue("@TipoDocto", Trim(VarTipoDocto))
        Cm.Parameters.AddWithValue("@Concepto", Trim(VarConcepto))
        Cm.Parameters.AddWithValue("@Referencia", Trim(VarReferencia))
        ' The Double from AutonumeroOperacion is bound as text. For example, 1200000345 is sent as
        ' "1200000345".
        Cm.Parameters.AddWithValue("@AutoNumSuc", Trim(AutonumeroOperacion))
        ' Fum is stamped from the local clock at insert time in the fixed "yyyy/MM/dd HH:mm:ss"
        ' format, not taken from the caller's arguments.
        Cm.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        ' The user id is taken from the global Glb_Usuario, not from the argument list.
        Cm.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        Cm.Parameters.AddWithValue("@ImpRetencion", Trim(VarImpRetencion))
        Cm.Parameters.AddWithValue("@NumCtaPago", Trim(VarNumCtaPago))
        Cm.Parameters.AddWithValue("@MetodoDePago", Trim(VarMetodoDePago))
        Cm.Parameters.AddWithValue("@FormaDePago", Trim(VarFormaDePago))
        Cm.Parameters.AddWithValue("@Regimen", Trim(VarRegimen))
        Cm.Parameters.AddWithValue("@LugarExpedicion", Trim(VarLugarExpedicion))
        Cm.ExecuteNonQuery()
        ' True is returned only after ExecuteNonQuery completes without error.
        InsertaPedidoVenta = True

        Exit Function
' Errors from any step land here and return False with the error text shown. Counters already
' updated inside Transa stay pending until the caller commits or rolls back.
MyError:
        InsertaPedidoVenta = False
        MsgBox(Err.Description, vbCritical, "Error ( InsertaPedidoVenta )")
        Exit Function
    End Function

    ''' <summary>
    ''' Checks that the NetFacturas header exists, then recomputes its totals from its detail rows,
    ''' both within Transa. It returns True only when both steps report at least one row, showing a
    ''' message for whichever step fails.
    ''' </summary>
    Function Actualizar_TotalesFacturas(ByVal VarEmpresa As String, _
                            ByVal VarSucursal As String, _
                            ByVal VarMovimiento As String, _
                            ByVal Transa As System.Data.SqlClient.SqlTransaction) As Boolean
        '------------------------------------------------------------------------------------------------------------------------
        'Esta funcion actualiza los datos del encabezado de la factura
        '------------------------------------------------------------------------------------------------------------------------

        On Error GoTo MyError
        Actualizar_TotalesFacturas = False
        ' ExistePedidoNetFacturacion returns 0 both when no row matches and when it fails. In
        ' either case this function shows its not-found message and returns False.
        If ExistePedidoNetFacturacion(Trim(VarEmpresa), Trim(VarSucursal), Trim(VarMovimiento), Transa) <= 0 Then
            MsgBox("No Se ha encontrado el movimiento de cliente para la modificacion.", vbCritical, "no se encontro el documento del cliente")
            Exit Function
        End If
        ' An update that touches no header row is treated as a failure. This can only happen if
        ' the row is not visible to the update at this point in the transaction.
        If TotalizaDocumentoNetFacturacion(Trim(VarEmpresa), Trim(VarSucursal), Trim(VarMovimiento), Transa) <= 0 Then
            MsgBox("Error al modificar totales ( movimiento de Facturacion ).", vbCritical, "Error al actualizar totales del documento de cliente")
            Exit Function
        End If

        Actualizar_TotalesFacturas = True
        Exit Function

' Runtime errors return False after showing the description with an OK-only box.
MyError:
        Actualizar_TotalesFacturas = False
        MsgBox(Err.Description, vbOKOnly, "Error ( Actualizar_TotalesFacturas )")
    End Function

    ''' <summary>
    ''' Counts the NetFacturas rows that match empresa, sucursal and movimiento together, within
    ''' Transa, so rows inserted earlier in the same transaction are counted. A result above zero
    ''' means the header exists.
    ''' </summary>
    Function ExistePedidoNetFacturacion(ByVal VarEmpresa As String, _
                                        ByVal VarSucursal As String, _
                                        ByVal VarMovimiento As String, _
                                        ByVal Transa As SqlTransaction) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        On Error GoTo MyError

        Dim SQL_STRING As String
        Dim Cuantos As Integer
        SQL_STRING = ""
        ' Count(*) gives 0 when nothing matches, so the scalar is always a number.
        SQL_STRING = SQL_STRING & " Select CoalEsce(Count(*),0)   "
        SQL_STRING = SQL_STRING & " From NetFacturas              "
        SQL_STRING = SQL_STRING & " Where Id_Empresa      = @Id_Empresa        "
        SQL_STRING = SQL_STRING & " And   Id_Sucursal     = @Id_Sucursal       "
        SQL_STRING = SQL_STRING & " And   Movimiento      = @Movimiento     "
        Dim Cm As New SqlCommand(SQL_STRING, Glb_cnnServer, Transa)
        Cm.Parameters.AddWithValue("@Id_Empresa", Trim(VarEmpresa))
        Cm.Parameters.AddWithValue("@Id_Sucursal", Trim(VarSucursal))
        Cm.Parameters.AddWithValue("@Movimiento", Trim(VarMovimiento))
        ' ExecuteScalar returns an Object. Assigning it to the Integer Cuantos converts the count
        ' implicitly.
        Cuantos = Cm.ExecuteScalar
        Return Cuantos

MyError:
        ' Assigning False to this Integer result makes it 0, which callers read as not found.
        ExistePedidoNetFacturacion = False
        MsgBox(Err.Description, vbOKOnly, "Error ( ExistePedidoFacturacion )")
        Exit Function
    End Function

    ''' <summary>
    ''' Rewrites the header's summary columns from its NetFacturasDet rows with a single UPDATE
    ''' inside Transa. It returns the rows affected, or 0 after showing an error, so callers treat 0
    ''' or less as a failure.
    ''' </summary>
    Function TotalizaDocumentoNetFacturacion(ByVal VarEmpresa As String, _
                                             ByVal VarSucursal As String, _
                                             ByVal VarMovimiento As String, _
                                             ByVal Transa As SqlTransaction) As Integer
        'Esta funcion solo se utiliza para las opciones que se manejan en la modalidad de la oficina
        On Error GoTo MyError
        ' RecAfe is declared locally here, unlike in the insert functions above.
        Dim RecAfe As Integer
        Dim SQL_STRING As String
        SQL_STRING = ""

        ' Each assignment is a correlated subquery over the detail rows. Every total is recomputed
        ' from scratch, so running it twice gives the same result.
        SQL_STRING = SQL_STRING & " Update NetFacturas Set    "
        ' Renglones and Articulos both use Count(*), so each is one per detail row regardless of
        ' quantity. For example, rows with Cantidad 2 and 3 give Renglones 2, Articulos 2 and
        ' Cantidad 5.
        SQL_STRING = SQL_STRING & " Renglones    = (Select CoalEsce(Count(*),0)            "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "
        SQL_STRING = SQL_STRING & " Articulos    = (Select CoalEsce(Count(*),0)            "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        ' Coalesce turns the Sum of an empty set into 0. A header with no detail rows therefore
        ' ends with zero totals instead of NULL.
        SQL_STRING = SQL_STRING & " Cantidad     = (Select CoalEsce(Sum(Cantidad),0)       "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        SQL_STRING = SQL_STRING & " SubTotal     = (Select CoalEsce(Sum(SubTotal),0)       "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        SQL_STRING = SQL_STRING & " DescuentoArt  = (Select Coalesce(Sum(Descuento),0)     "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        SQL_STRING = SQL_STRING & " ImpuestoArt  = (Select CoalEsce(Sum(Impuesto),0)       "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        ' Neto and Total both take Sum(Total) from the details. For example, detail totals of 100
        ' and 50 set both to 150.
        SQL_STRING = SQL_STRING & " Neto		   = (Select CoalEsce(Sum(Total),0)          "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        SQL_STRING = SQL_STRING & " ImpRetencion = (Select CoalEsce(Sum(ImpRetencion),0)   "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento ),  "

        SQL_STRING = SQL_STRING & " Total		   = (Select CoalEsce(Sum(Total),0)          "
        SQL_STRING = SQL_STRING & " From NetFacturasDet Where id_Empresa = NetFacturas.Id_Empresa And Movimiento = NetFacturas.Movimiento )   "

        ' The outer filter uses empresa, sucursal and movimiento, but the subqueries match details
        ' on Id_Empresa and Movimiento only.
        SQL_STRING = SQL_STRING & " Where NetFacturas.id_empresa  = @Id_Empresa        "
        SQL_STRING = SQL_STRING & " And   NetFacturas.Id_Sucursal = @Id_Sucursal       "
        SQL_STRING = SQL_STRING & " And   NetFacturas.Movimiento  = @Movimiento     "

        Dim Cm As New SqlCommand(SQL_STRING, Glb_cnnServer, Transa)
        Cm.Parameters.AddWithValue("@Id_Empresa", Trim(VarEmpresa))
        Cm.Parameters.AddWithValue("@Id_Sucursal", Trim(VarSucursal))
        Cm.Parameters.AddWithValue("@Movimiento", Trim(VarMovimiento))
        ' The return value is the number of header rows updated, which is 0 when no header matches
        ' the three keys.
        RecAfe = Cm.ExecuteNonQuery
        Return RecAfe

' Errors return 0 after showing the description, which Actualizar_TotalesFacturas reports as a
' failed total update.
MyError:
        TotalizaDocumentoNetFacturacion = 0
        MsgBox(Err.Description, vbOKOnly, "Error ( TotalizaDocumentoNetFacturacion )")
        Exit Function
    End Function

End Module

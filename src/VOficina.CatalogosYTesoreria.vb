Imports System
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Module VOficina

    ''' <summary>
    ''' Looks up one supplier of the current company (Glb_Id_Empresa) by key and copies its columns
    ''' into the module's supplier globals, which callers read afterwards. The Boolean only tells
    ''' whether a row was found. The globals are cleared only after the reader opens, so a query
    ''' that fails to open leaves the previous supplier's values in place.
    ''' </summary>
    Function TraeDatosProveedor(ByVal VarProveedor As String) As Boolean
        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ' Coalesce turns each nullable column into '' or 0, so each Trim below receives a value.
        ' Proveedor, Rfc and Nombre are read without Coalesce.
        ssql = ssql & " Select Proveedor, Rfc, Nombre,            "
        ssql = ssql & " Coalesce(Telefono, '')    As Telefono,    "
        ssql = ssql & " Coalesce(Telefono2,'')    As Celular,     "
        ssql = ssql & " Coalesce(Plazo,     0)    As Plazo,       "
        ssql = ssql & " Coalesce(Estatus,  '')    As Estatus,     "
        ssql = ssql & " Coalesce(Direccion,'')    As Direccion,   "
        ssql = ssql & " Coalesce(Colonia,  '')    As Colonia,     "
        ssql = ssql & " Coalesce(Entrecalles,'')  As EntreCalles, "
        ssql = ssql & " Coalesce(CPostal,  '')    As CodigoPostal,"
        ssql = ssql & " Coalesce(Ciudad,   '')    As Ciudad ,     "
        ssql = ssql & " Coalesce(Edo,      '')    As Estado,      "
        ssql = ssql & " Coalesce(Pais,     '')    As Pais         "
        ssql = ssql & " From Proveedores                          "
        ssql = ssql & " Where Id_Empresa = @Id_Empresa"
        ssql = ssql & " and Proveedor = @Proveedor"

        Dim cmd As New SqlCommand(ssql, Glb_cnnServer())
        ' A Nothing company id is sent as an empty string, so the parameter always carries a
        ' value. The supplier key is trimmed before matching.
        cmd.Parameters.AddWithValue("@Id_Empresa", If(Glb_Id_Empresa, ""))
        cmd.Parameters.AddWithValue("@Proveedor", Trim(VarProveedor))
        Dim rsCliente As SqlDataReader = cmd.ExecuteReader

        ' Every output global is reset before reading, so a lookup that finds no row leaves no
        ' values from an earlier supplier. Plazo resets to the text "0", matching the query's
        ' numeric default.
        Glb_Proveedor = ""
        glb_rfc_proveedor = ""
        glb_nombre_proveedor = ""
        glb_telefono_proveedor = ""
        glb_celular_proveedor = ""
        glb_estatus_proveedor = ""
        glb_plazo_proveedor = "0"
        Glb_DireccionProveedor = ""
        ' Glb_NoExteriorProveedor is cleared here, and the query below does not fill it, so after
        ' a completed lookup it is empty.
        Glb_NoExteriorProveedor = ""
        Glb_ColoniaProveedor = ""
        Glb_EntreCallesProveedor = ""
        Glb_CodigoPostalProveedor = ""
        Glb_CiudadProveedor = ""
        Glb_EstadoProveedor = ""
        Glb_PaisProveedor = ""

        TraeDatosProveedor = False

        ' HasRows is checked first, so the not-found branch further down runs only when the query
        ' returned nothing.
        If rsCliente.HasRows Then

            ' If more than one row matched, each row overwrites the globals, so the values kept
            ' are those of the last row read.
            Do While rsCliente.Read

                Glb_Proveedor = Trim(rsCliente!Proveedor)
                glb_rfc_proveedor = Trim(rsCliente!Rfc)
                glb_nombre_proveedor = Trim(rsCliente!Nombre)
                Glb_DireccionProveedor = Trim(rsCliente!Direccion)
                Glb_ColoniaProveedor = Trim(rsCliente!Colonia)
                Glb_EntreCallesProveedor = Trim(rsCliente!EntreCalles)
                Glb_CodigoPostalProveedor = Trim(rsCliente!CodigoPostal)
                Glb_CiudadProveedor = Trim(rsCliente!Ciudad)
                Glb_EstadoProveedor = Trim(rsCliente!Estado)
                Glb_PaisProveedor = Trim(rsCliente!Pais)
                ' Plazo comes back as a number and is stored as its text; for example 30 becomes
                ' "30".
                glb_plazo_proveedor = Trim(rsCliente!Plazo)
                glb_telefono_proveedor = Trim(rsCliente!Telefono)
                glb_celular_proveedor = Trim(rsCliente!Celular)
                glb_plazo_proveedor = Trim(rsCliente!Plazo)
                glb_estatus_proveedor = Trim(rsCliente!Estatus)

            Loop
            rsCliente.Close() : rsCliente = Nothing
            TraeDatosProveedor = True
            Exit Function

        End If
        rsCliente.Close()
        rsCliente = Nothing

        ' Not found: the function returns False, but the name global carries the marker text
        ' "CLIENTE NO LOCALIZADO", so a screen that shows the name displays it. Every other global
        ' stays blank.
        glb_nombre_proveedor = "CLIENTE NO LOCALIZADO"
        Exit Function

' A runtime error in the query or the reads lands here, returns False and shows the error text in
' a message box, so callers get no exception from this function.
OErr:   TraeDatosProveedor = False
        MsgBox(Err.Description, vbOKOnly, "Error ( TraeDatosProveedor )")

    End Function


    ''' <summary>
    ''' Adds one row to the Tablas table, which holds a key with three text fields, three values and
    ''' three dates. Every argument is trimmed and sent as a string parameter, so any conversion to
    ''' the column types happens on the server.
    ''' </summary>
    Function InsertaParametroTablas(ByVal VarTabla As String,
                                    ByVal VarClave As String,
                                    ByVal VarDescripcion As String,
                                    ByVal VarCampo1 As String,
                                    ByVal VarCampo2 As String,
                                    ByVal VarCampo3 As String,
                                    ByVal VarValor1 As String,
                                    ByVal VarValor2 As String,
                                    ByVal VarValor3 As String,
                                    ByVal VarFecha1 As String,
                                    ByVal VarFecha2 As String,
                                    ByVal VarFecha3 As String,
                                    ByVal MostrarMensajeError As Boolean) As Boolean

        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Insert into Tablas (  "
        ssql = ssql & " Tabla,    Clave,      Descripcion,    "
        ssql = ssql & " Campo1,   Campo2,     Campo3,         "
        ssql = ssql & " Valor1,   Valor2,     Valor3,         "
        ssql = ssql & " Fecha1,   Fecha2,     Fecha3 )        "
        ssql = ssql & " Values (  "
        ssql = ssql & " @Tabla, @Clave, @Descripcion, "
        ssql = ssql & " @Campo1, @Campo2, @Campo3,    "
        ssql = ssql & " @Valor1, @Valor2, @Valor3,    "
        ssql = ssql & " @Fecha1, @Fecha2, @Fecha3)    "

        Dim cmd As SqlCommand
        cmd = New SqlCommand(ssql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Tabla", Trim(VarTabla))
        cmd.Parameters.AddWithValue("@Clave", Trim(VarClave))
        cmd.Parameters.AddWithValue("@Descripcion", Trim(VarDescripcion))
        cmd.Parameters.AddWithValue("@Campo1", Trim(VarCampo1))
        cmd.Parameters.AddWithValue("@Campo2", Trim(VarCampo2))
        cmd.Parameters.AddWithValue("@Campo3", Trim(VarCampo3))
        cmd.Parameters.AddWithValue("@Valor1", Trim(VarValor1))
        cmd.Parameters.AddWithValue("@Valor2", Trim(VarValor2))
        cmd.Parameters.AddWithValue("@Valor3", Trim(VarValor3))
        cmd.Parameters.AddWithValue("@Fecha1", Trim(VarFecha1))
        cmd.Parameters.AddWithValue("@Fecha2", Trim(VarFecha2))
        cmd.Parameters.AddWithValue("@Fecha3", Trim(VarFecha3))
        ' Any server error raised by the insert, such as a failed conversion, jumps to OErr;
        ' nothing is retried.
        cmd.ExecuteNonQuery()

        InsertaParametroTablas = True
        Exit Function

' The result is False either way. MostrarMensajeError only decides whether the user sees the error
' text, so callers that pass False must check the result.
OErr:
        InsertaParametroTablas = False
        If MostrarMensajeError Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( InsertaParametro )")
        End If

    End Function

    ''' <summary>
    ''' Gives every active article that has no Precios row for VarEmpresa a starting row in group
    ''' '01', with all eight prices, offers and discounts set to '0'. The Not In subquery skips
    ''' articles already priced for that company, so a second run adds nothing. Example: with active
    ''' articles A and B and only A priced, one row for B is inserted.
    ''' </summary>
    Function InicializaPreciosArticulos(ByVal VarEmpresa As String,
                                        ByVal Mensaje As Boolean) As Boolean
        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & ""
        ssql = ssql & " Insert Into Precios               "
        ssql = ssql & " (Id_Empresa, Articulo, Grupo,     "
        ssql = ssql & " Precio1, Precio2, Precio3, Precio4, Precio5, Precio6, Precio7, Precio8,       "
        ssql = ssql & " Oferta1, Oferta2, Oferta3, Oferta4, Oferta5, Oferta6, Oferta7, Oferta8,       "
        ssql = ssql & " Descuento1, Descuento2, Descuento3, Descuento4, Descuento5, Descuento6, Descuento7, Descuento8,   "
        ssql = ssql & " Boletin, Fum, Id_usuario)         "
        ssql = ssql & " Select @Id_Empresa As Id_Empresa , A.Articulo,  '01' As Grupo, "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ' Fum is written into the statement text as the client's local time at the moment the SQL
        ' is built: year, month and day, then 24-hour hours, minutes and seconds. Every row
        ' inserted by this call gets the same stamp.
        ssql = ssql & " '' As Boletin, '" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "' As Fum,      "
        ' The user recorded on the new rows comes from Glb_Usuario, not from an argument.
        ssql = ssql & "@Id_Usuario As Id_Usuario  "
        ssql = ssql & " From Articulos A Where A.Estatus = 'ACTIVO' "
        ssql = ssql & " And Articulo Not in (Select Articulo From Precios       "
        ssql = ssql & " Where Id_Empresa = @Id_Empresa And Articulo = A.Articulo)      "

        Dim cmd As SqlCommand
        cmd = New SqlCommand(ssql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarEmpresa))
        cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        cmd.ExecuteNonQuery()

        InicializaPreciosArticulos = True
        Exit Function

' On failure the message appears only when Mensaje is True, and the function returns False. The
' single insert statement fails as a whole, so no partial set of rows is added.
OErr:
        If Mensaje Then
            MsgBox(Err.Description, vbCritical, "Error al inicializar Precios Art")
        End If

        InicializaPreciosArticulos = False

    End Function

    ''' <summary>
    ''' Runs the same insert as InicializaPreciosArticulos, with the same filter on active articles
    ''' missing a price for VarEmpresa. It therefore covers a newly added article along with any
    ''' other unpriced one.
    ''' </summary>
    Function InicializaPrecioArticuloNuevo(ByVal VarEmpresa As String,
                                           ByVal Mensaje As Boolean) As Boolean

        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & ""
        ssql = ssql & " Insert Into Precios               "
        ssql = ssql & " (Id_Empresa, Articulo, Grupo,     "
        ssql = ssql & " Precio1, Precio2, Precio3, Precio4, Precio5, Precio6, Precio7, Precio8,       "
        ssql = ssql & " Oferta1, Oferta2, Oferta3, Oferta4, Oferta5, Oferta6, Oferta7, Oferta8,       "
        ssql = ssql & " Descuento1, Descuento2, Descuento3, Descuento4, Descuento5, Descuento6, Descuento7, Descuento8,   "
        ssql = ssql & " Boletin, Fum, Id_usuario)         "
        ssql = ssql & " Select @Id_Empresa As Id_Empresa , A.Articulo, " & " '01' As Grupo, "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ssql = ssql & " '0','0','0','0','0','0','0','0',      "
        ssql = ssql & " '' As Boletin, '" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "' As Fum,      "
        ssql = ssql & "@Id_Usuario As Id_Usuario  "
        ssql = ssql & " From Articulos A Where A.Estatus = 'ACTIVO' "
        ssql = ssql & " And Articulo Not in (Select Articulo From Precios       "
        ssql = ssql & " Where Id_Empresa = @Id_Empresa And Articulo = A.Articulo)      "

        Dim cmd As SqlCommand
        cmd = New SqlCommand(ssql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarEmpresa))
        cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        cmd.ExecuteNonQuery()

        InicializaPrecioArticuloNuevo = True
        Exit Function

OErr:

        If Mensaje Then
            MsgBox(Err.Description, vbCritical, "Error al inicializar Precios Art")
        End If

        InicializaPrecioArticuloNuevo = False

    End Function

    Sub CargaTiposClientes(ByVal Combo As ComboBox,
                           ByVal Todos As Boolean)
        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Select Distinct Tipo  "
        ssql = ssql & " From Clientes         "
        ' SQL Server pads trailing spaces when comparing, so a type made only of spaces also
        ' equals '' and is left out.
        ssql = ssql & " Where Tipo <> ''      "
        ssql = ssql & " And Tipo is Not Null  "
        ssql = ssql & " Order by Tipo ASC     "

        Dim cmd As New SqlCommand(ssql, Glb_cnnServer())
        Dim rs As SqlDataReader = cmd.ExecuteReader

        ' The list is cleared only after the reader has opened, so a query that fails to run
        ' leaves the old items in place.
        Combo.Items.Clear()

        If Todos Then
            Combo.Items.Add("TODOS")
        End If

        If rs.HasRows Then

            Do While rs.Read()

                ' Values are trimmed for display, so two stored types that differ only in leading
                ' spaces show up as two entries with the same text.
                Combo.Items.Add(Trim(rs!Tipo))

            Loop
        End If

        rs.Close() : rs = Nothing
        Exit Sub

' The user sees the message. The combo may be partly filled if the failure happened while rows
' were being read.
OErr:

        rs = Nothing

        MsgBox(Err.Description, vbCritical, "Error ( CargaTiposClientes )")

    End Sub


    Sub CargaTiposProveedores(ByVal Combo As ComboBox,
                              ByVal Todos As Boolean)
        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Select Distinct Tipo  "
        ssql = ssql & " From Proveedores      "
        ssql = ssql & " Where Tipo <> ''      "
        ssql = ssql & " And Tipo is Not Null  "
        ssql = ssql & " Order by Tipo ASC     "

        Dim cmd As New SqlCommand(ssql, Glb_cnnServer())
        Dim rs As SqlDataReader = cmd.ExecuteReader

        Combo.Items.Clear()

        If Todos Then
            Combo.Items.Add("TODOS")
        End If

        If rs.HasRows Then

            Do While rs.Read()

                Combo.Items.Add(Trim(rs!Tipo))

            Loop
        End If

        rs.Close() : rs = Nothing
        Exit Sub

OErr:

        rs = Nothing

        MsgBox(Err.Description, vbCritical, "Error ( CargaTiposProveedores )")

    End Sub

    Sub CargaValorArticulo(ByVal Combo As ComboBox,
                           ByVal Campo As String,
                           ByVal Todos As Boolean)
        Dim ssql As String = ""

        On Error GoTo OErr

        ' Column names cannot be passed as parameters, so Campo is wrapped as a bracketed
        ' identifier with any ] doubled. For example, Marca becomes [Marca] and a]b becomes
        ' [a]]b], which keeps the name from closing the bracket early.
        Dim Columna As String = "[" & Replace(Trim(Campo), "]", "]]") & "]"

        ssql = ssql & " Select Distinct " & Columna & "   "
        ssql = ssql & " From Articulos Where " & Columna & " <> ''"
        ssql = ssql & " And " & Columna & " is Not Null   "
        ssql = ssql & " Order By " & Columna & " Asc      "

        Dim cmd As New SqlCommand(ssql, Glb_cnnServer())
        Dim rs As SqlDataReader = cmd.ExecuteReader

        Combo.Items.Clear()

        If Todos Then
            Combo.Items.Add("TODOS")
        End If

        If rs.HasRows Then

            Do While rs.Read()

                ' The value is looked up by the caller's column name, which names the single
                ' selected column.
                Combo.Items.Add(Trim(rs(Campo)))

            Loop
        End If

        rs.Close() : rs = Nothing
        Exit Sub

OErr:

        rs = Nothing

        MsgBox(Err.Description, vbCritical, "Error ( CargaValorArticulos )")

    End Sub

    ''' <summary>
    ''' Counts the Precios rows for one company and article and returns the number, not a flag: 0
    ''' means no price row, and anything above means at least one.
    ''' </summary>
    Function ExistePrecioArticulo(ByVal VarEmpresa As String,
                                  ByVal VarArticulo As String) As Integer

        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Select CoalEsce(Count(*),0) As TienePrecio        "
        ssql = ssql & " From  Precios "
        ssql = ssql & " Where	Id_Empresa	= @Id_Empresa    "
        ssql = ssql & " And   Articulo	= @Articulo   "

        Dim cmd As New SqlCommand(ssql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarEmpresa))
        cmd.Parameters.AddWithValue("@Articulo", Trim(VarArticulo))
        ' Return leaves the function here, so OErr runs only after an error. COUNT always yields
        ' one row, so the scalar is never empty.
        Return CType(cmd.ExecuteScalar, Integer)

' A failed query also yields 0, the same as "no price", after showing the message.
OErr:
        ExistePrecioArticulo = 0

        MsgBox(Err.Description, vbCritical, "Error ( ExistePrecioArticulo )")

    End Function

    ''' <summary>
    ''' Computes the next two-digit key for the Gob_empresas rows whose id_usuario equals the
    ''' Id_Empresa argument: the highest stored clave plus one.
    ''' </summary>
    Function DameClaveEmpresa(ByVal Id_Empresa As String) As String

        Dim ssql As String

        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Select "
        ' Max over text compares characters, which orders equal-width two-digit keys correctly.
        ' With no matching rows, Max is NULL and Coalesce gives '00'.
        ssql = ssql & " Coalesce(Max(clave),'00') As Clave        "
        ssql = ssql & " From Gob_empresas     "
        ssql = ssql & " Where clave <> '' "
        ssql = ssql & " And id_usuario = @Id_Empresa"

        Dim cmdesp As New SqlCommand(ssql, Glb_cnnServer())
        cmdesp.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        Dim dtr As SqlDataReader = cmdesp.ExecuteReader

        DameClaveEmpresa = "01"

        If dtr.HasRows Then

            dtr.Read()
            ' The text key is converted to a number before one is added, then padded to at least
            ' two digits. '07' gives 8 and returns "08"; no rows gives '00' and then "01"; '99'
            ' gives "100", since the format only sets a minimum width.
            DameClaveEmpresa = String.Format("{0:00}", CType(dtr("Clave") + 1, Integer))

        End If


        dtr.Close() : dtr = Nothing
        Exit Function

OErr:
        DameClaveEmpresa = False

        ' After an error, the caller receives "00" once the message has been shown.
        DameClaveEmpresa = "00"
        MsgBox(Err.Description, vbCritical, "Error ( DameClaveEmpresa )")

    End Function

    ''' <summary>
    ''' Links an account to a user for the current company (Glb_Id_Empresa) by inserting one
    ''' GruposCtas row inside the caller's transaction. It returns the affected-row count from the
    ''' insert, or -1 after an error.
    ''' </summary>
    Function Inserta_GruposCtasOFI(ByVal VarId_Usuario As String,
                                   ByVal VarId_Cuenta As String,
                                   ByVal Transa As SqlClient.SqlTransaction) As Integer

        Dim ssql As String
        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " Insert Into   "
        ssql = ssql & " GruposCtas (  "
        ssql = ssql & " id_empresa ,  "
        ssql = ssql & " id_usuario ,  "
        ssql = ssql & " id_cuenta  )  "
        ssql = ssql & " Values     (  "
        ssql = ssql & "@id_empresa, "
        ssql = ssql & "@id_usuario, "
        ssql = ssql & "@id_cuenta)  "

        Inserta_GruposCtasOFI = 0
        Dim cmd As SqlCommand
        ' The command is enlisted in Transa, so the row is committed or rolled back with the
        ' caller's other statements. Transa must belong to the same connection, because SqlClient
        ' rejects a command whose transaction is on a different one.
        cmd = New SqlCommand(ssql, Glb_cnnServer(), Transa)
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(VarId_Usuario))
        cmd.Parameters.AddWithValue("@id_cuenta", Trim(VarId_Cuenta))
        ' The count is also kept in the module-level RecAfe, which the other insert helpers here
        ' overwrite as well.
        RecAfe = cmd.ExecuteNonQuery()
        Inserta_GruposCtasOFI = RecAfe

        Exit Function

' The error is only reported. Rolling back the transaction is left to the caller, which sees -1.
OErr:
        Inserta_GruposCtasOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Proceso de Insertar Grupos de Cuentas")
    End Function

    Function Revisa2Decimales(ByVal Importe As Decimal) As Boolean

        '**********************************************************************************
        '   Revisa que no tenga mas de 2 decimales el numero
        '
        '   REGRESA:
        '           False---Tiene mas de 2 decimales
        '           True----Solo tiene 2 decimales el numero
        '
        '**********************************************************************************

        On Error Resume Next

        ' Decimal arithmetic is exact, so scaling by 100 adds no rounding error: 12.34 becomes
        ' 1234 and passes, while 12.345 becomes 1234.5 and fails.
        Dim Expresion As Decimal

        ' Because of On Error Resume Next, an overflow when scaling a value near the Decimal limit
        ' is skipped, so the comparison then runs on the unscaled amount.
        Revisa2Decimales = False

        '----Mueve 2 lugares a la derecha el punto decimal del importe
        Importe = Importe * 100

        '------------  Redondea   -----------
        Expresion = Int(Importe)

        '------------Compara el Importe con la Expresion------------
        If Importe = Expresion Then
            ' Negative amounts follow the same rule because Int rounds down: -1.005 scales to
            ' -100.5 and Int gives -101, so the two differ and the result stays False. Whole
            ' numbers such as 5 pass.
            Revisa2Decimales = True
        End If

    End Function

    ''' <summary>
    ''' Writes one treasury movement row into the table named by VarTabla, inside the caller's
    ''' transaction. All 24 values are trimmed strings sent as parameters. The result is the
    ''' affected-row count, or -1 after an error.
    ''' </summary>
    Function Inserta_TesMovOFI(ByVal VarTabla As String,
                               ByVal VarId_Cuenta As String,
                               ByVal VarMovimiento As String,
                               ByVal VarAutoNumSuc As String,
                               ByVal VarFecha As String,
                               ByVal VarPeriodo As String,
                               ByVal VarClave As String,
                               ByVal VarSistema As String,
                               ByVal VarReferencia As String,
                               ByVal VarCargo As String,
                               ByVal VarAbono As String,
                               ByVal VarSaldo As String,
                               ByVal VarConcepto As String,
                               ByVal VarPeriodo_Conc As String,
                               ByVal VarFolio_Conc As String,
                               ByVal VarFecha_Conc As String,
                               ByVal VarPoliza As String,
                               ByVal VarFecha_Poliza As String,
                               ByVal VarFolio_Aclaracion As String,
                               ByVal VarFum As String,
                               ByVal VarId_Usuario As String,
                               ByVal VarNombre As String,
                               ByVal VarFum_Conciliacion As String,
                               ByVal VarUsuario_Conciliacion As String,
                               ByVal VarTipo_Conciliacion As String,
                               ByVal Transa As SqlClient.SqlTransaction) As Integer

        Dim ssql As String
        On Error GoTo OErr

        '------------Inserta el nuevo Movimiento de Caja------------

        ssql = ""
        ssql = ssql & " Insert InTo   "
        ' The table name is concatenated into the text, trimmed but otherwise as given, since
        ' identifiers cannot be parameters. VarTabla must name a table that has every column
        ' listed below.
        ssql = ssql & " " & Trim(VarTabla) & " ("
        ssql = ssql & " id_cuenta,    "
        ssql = ssql & " movimiento,   "
        ssql = ssql & " autonumsuc,   "
        ssql = ssql & " fecha,        "
        ssql = ssql & " periodo,      "
        ssql = ssql & " clave,        "
        ssql = ssql & " sistema,      "
        ssql = ssql & " referencia,   "
        ssql = ssql & " cargo,        "
        ssql = ssql & " abono,        "
        ssql = ssql & " saldo,        "
        ssql = ssql & " concepto,     "
        ssql = ssql & " periodo_conc, "
        ssql = ssql & " folio_conc,   "
        ssql = ssql & " fecha_conc,   "
        ssql = ssql & " poliza,       "
        ssql = ssql & " fecha_poliza, "
        ssql = ssql & " folio_aclaracion,     "
        ssql = ssql & " fum,          "
        ssql = ssql & " id_usuario,   "
        ssql = ssql & " nombre,       "
        ssql = ssql & " fum_conciliacion,     "
        ssql = ssql & " usuario_conciliacion, "
        ssql = ssql & " tipo_conciliacion )   "
        ssql = ssql & " Values  (     "
        ssql = ssql & "@id_cuenta,    "
        ssql = ssql & "@movimiento,   "
        ssql = ssql & "@autonumsuc,   "
        ssql = ssql & "@fecha,        "
        ssql = ssql & "@periodo,      "
        ssql = ssql & "@clave,        "
        ssql = ssql & "@sistema,      "
        ssql = ssql & "@referencia,   "
        ssql = ssql & "@cargo,        "
        ssql = ssql & "@abono,        "
        ssql = ssql & "@saldo,        "
        ssql = ssql & "@concepto,     "
        ssql = ssql & "@periodo_conc , "
        ssql = ssql & "@folio_conc,   "
        ssql = ssql & "@fecha_conc,   "
        ssql = ssql & "@poliza,       "
        ssql = ssql & "@fecha_poliza, "
        ssql = ssql & "@folio_aclaracion,     "
        ssql = ssql & "@fum,          "
        ssql = ssql & "@id_usuario,   "
        ssql = ssql & "@nombre,       "
        ssql = ssql & "@fum_conciliacion,     "
        ssql = ssql & "@usuario_conciliacion, "
        ssql = ssql & "@tipo_conciliacion)    "

        Inserta_TesMovOFI = 0
        Dim cmd As SqlCommand
        ' Same transaction rule as Inserta_GruposCtasOFI: Transa must be on the connection that
        ' Glb_cnnServer() returns.
        cmd = New SqlCommand(ssql, Glb_cnnServer(), Transa)
        cmd.Parameters.AddWithValue("@id_cuenta", Trim(VarId_Cuenta))
        cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        cmd.Parameters.AddWithValue("@autonumsuc", Trim(VarAutoNumSuc))
        ' Fecha, cargo, abono and saldo are passed as text like every other value, so the caller
        ' decides their format.
        cmd.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        cmd.Parameters.AddWithValue("@periodo", Trim(VarPeriodo))
        cmd.Parameters.AddWithValue("@clave", Trim(VarClave))
        cmd.Parameters.AddWithValue("@sistema", Trim(VarSistema))
        cmd.Parameters.AddWithValue("@referencia", Trim(VarReferencia))
        cmd.Parameters.AddWithValue("@cargo", Trim(VarCargo))
        cmd.Parameters.AddWithValue("@abono", Trim(VarAbono))
        cmd.Parameters.AddWithValue("@saldo", Trim(VarSaldo))
        cmd.Parameters.AddWithValue("@concepto", Trim(VarConcepto))
        cmd.Parameters.AddWithValue("@periodo_conc", Trim(VarPeriodo_Conc))
        cmd.Parameters.AddWithValue("@folio_conc", Trim(VarFolio_Conc))
        cmd.Parameters.AddWithValue("@fecha_conc", Trim(VarFecha_Conc))
        cmd.Parameters.AddWithValue("@poliza", Trim(VarPoliza))
        cmd.Parameters.AddWithValue("@fecha_poliza", Trim(VarFecha_Poliza))
        cmd.Parameters.AddWithValue("@folio_aclaracion", Trim(VarFolio_Aclaracion))
        cmd.Parameters.AddWithValue("@fum", Trim(VarFum))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(VarId_Usuario))
        cmd.Parameters.AddWithValue("@nombre", Trim(VarNombre))
        cmd.Parameters.AddWithValue("@fum_conciliacion", Trim(VarFum_Conciliacion))
        cmd.Parameters.AddWithValue("@usuario_conciliacion", Trim(VarUsuario_Conciliacion))
        cmd.Parameters.AddWithValue("@tipo_conciliacion", Trim(VarTipo_Conciliacion))
        RecAfe = cmd.ExecuteNonQuery()
        Inserta_TesMovOFI = RecAfe

        Exit Function

OErr:
        Inserta_TesMovOFI = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( Inserta_TesMovOFI )")

    End Function

    ''' <summary>
    ''' Inserts one SolPago row inside the caller's transaction from a values list the caller
    ''' builds. The column list here fixes the order, and the function returns the affected-row
    ''' count or -1.
    ''' </summary>
    Function Inserta_SolPagoOFI(ByVal SqlValores As String,
                                ByVal Transa As SqlClient.SqlTransaction) As Integer

        Dim ssql As String
        On Error GoTo OErr

        ssql = ""
        ' These 50 column names, in this order, must line up one-to-one with the values in
        ' SqlValores. Adding or moving a column here means every caller's list must change the
        ' same way.
        ssql = ssql & " movimiento,   "
        ssql = ssql & " autonumsuc,   "
        ssql = ssql & " folio,    "
        ssql = ssql & " fecha,    "
        ssql = ssql & " estatus,  "
        ssql = ssql & " area,     "
        ssql = ssql & " solicita, "
        ssql = ssql & " prioridad,"
        ssql = ssql & " id_cuenta,"
        ssql = ssql & " formapago,"
        ssql = ssql & " tipopago, "
        ssql = ssql & " importe,  "
        ssql = ssql & " importe_EX,  "
        ssql = ssql & " moneda,  "
        ssql = ssql & " tcambio,  "
        ssql = ssql & " total,    "
        ssql = ssql & " id_proveedor, "
        ssql = ssql & " id_acreedor,  "
        ssql = ssql & " id_empresa_destino,   "
        ssql = ssql & " id_sucursal_destino,  "
        ssql = ssql & " beneficiario, "
        ssql = ssql & " concepto,     "
        ssql = ssql & " fecha_pago,   "
        ssql = ssql & " crf,          "
        ssql = ssql & " referencia,   "
        ssql = ssql & " id_cuenta_destino,    "
        ssql = ssql & " cuenta_destino,       "
        ssql = ssql & " id_banco_destino,     "
        ssql = ssql & " moneda_destino,       "
        ssql = ssql & " instrucciones,    "
        ssql = ssql & " crypt,        "
        ssql = ssql & " autorizo,     "
        ssql = ssql & " fecha_autorizo,   "
        ssql = ssql & " opero,        "
        ssql = ssql & " fecha_opero,  "
        ssql = ssql & " apl_contable, "
        ssql = ssql & " poliza,       "
        ssql = ssql & " fecha_poliza, "
        ssql = ssql & " id_ccosto,    "
        ssql = ssql & " id_ucosto,    "
        ssql = ssql & " flujo,        "
        ssql = ssql & " ley1,         "
        ssql = ssql & " ley2,         "
        ssql = ssql & " clave_repeticion, "
        ssql = ssql & " id_externo,       "
        ssql = ssql & " copiarpoliza,     "
        ssql = ssql & " folio_aclaracion, "
        ssql = ssql & " nocontrato,       "
        ssql = ssql & " fum,              "
        ssql = ssql & " id_usuario        "

        Inserta_SolPagoOFI = 0

        Dim Qry As String
        ' SqlValores is placed in the statement verbatim, so each value must already be written as
        ' an SQL literal, with text quoted. For example, a list beginning 'A', 'B' puts A in
        ' movimiento and B in autonumsuc.
        Qry = "Insert Into SolPago (" & ssql & ") Values (" & SqlValores & ")"

        Dim cmd As SqlCommand
        cmd = New SqlCommand(Qry, Glb_cnnServer(), Transa)
        RecAfe = cmd.ExecuteNonQuery()
        Inserta_SolPagoOFI = RecAfe

        Exit Function

OErr:
        ' The message is shown before -1 is returned. The transaction is left for the caller to
        ' roll back.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al insertar solicitud de pago")
        Inserta_SolPagoOFI = -1
    End Function

    ''' <summary>
    ''' Follows the same pattern as Inserta_SolPagoOFI for the solotrosmovtos table: a fixed list of
    ''' 19 columns and a caller-built values list, run inside Transa, returning the affected-row
    ''' count or -1.
    ''' </summary>
    Function Inserta_SolOtrosMovtos(ByVal SqlValores As String,
                                    ByVal Transa As SqlClient.SqlTransaction) As Integer

        Dim ssql As String
        On Error GoTo OErr

        ssql = ""
        ssql = ssql & " movimiento, "
        ssql = ssql & " id_cuenta, "
        ssql = ssql & " id_empresa, "
        ssql = ssql & " id_sucursal, "
        ssql = ssql & " autonumsuc, "
        ssql = ssql & " fecha, "
        ssql = ssql & " fecha_deposito, "
        ssql = ssql & " estatus,"
        ssql = ssql & " concepto, "
        ssql = ssql & " total, tcambio, "
        ssql = ssql & " total_mn, "
        ssql = ssql & " total_ext, "
        ssql = ssql & " tipo, "
        ssql = ssql & " apl_contable, "
        ssql = ssql & " poliza, "
        ssql = ssql & " fecha_poliza,"
        ' Here id_usuario comes before fum, the reverse of the SolPago list, so the last two
        ' values are ordered differently in the values lists for the two tables.
        ssql = ssql & " id_usuario, "
        ssql = ssql & " fum "

        Inserta_SolOtrosMovtos = 0
        Dim Qry As String
        Qry = "Insert Into solotrosmovtos (" & ssql & ") Values (" & SqlValores & ")"

        Dim cmd As SqlCommand
        cmd = New SqlCommand(Qry, Glb_cnnServer(), Transa)
        RecAfe = cmd.ExecuteNonQuery()
        Inserta_SolOtrosMovtos = RecAfe

        Exit Function

OErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al insertar solicitud de pago")
        Inserta_SolOtrosMovtos = -1
    End Function

End Module

Partial Module VOficina

    '-----------------------------------------------------------------------------
    ' Modifica registros de la tabla indicada. SqlCampos es la lista "campo = valor" del Set y
    ' SqlCondicion el Where, los dos ya armados por quien llama. Con GrabaFum tambien se
    ' registran fum e id_usuario. Regresa los registros modificados, o -1 si hubo error.
    '-----------------------------------------------------------------------------
    Public Function Modifica_TablaOFI(ByVal Tabla As String, ByVal SqlCampos As String, ByVal SqlCondicion As String,
                                      ByVal Transa As SqlClient.SqlTransaction, ByVal GrabaFum As Boolean) As Integer
        ' Any failure jumps to Falla, which returns -1, so callers can tell an error from an
        ' update that matched no rows (0). RecAfe is not declared here, and each function in this
        ' module that runs a write overwrites it with its own affected count.
        On Error GoTo Falla
        Dim SqlStr As String

        ' Tabla, SqlCampos and SqlCondicion go into the text exactly as given, so any literal must
        ' already be quoted by the caller. With GrabaFum the extra assignments follow a comma, so
        ' SqlCampos must not end in one. For example, "Existencia = 5" becomes "Set Existencia =
        ' 5, Fum = @Fum, Id_Usuario = @Id_Usuario Where ...".
        SqlStr = " Update " & Tabla & " Set " & SqlCampos
        If GrabaFum Then SqlStr = SqlStr & ", Fum = @Fum, Id_Usuario = @Id_Usuario "
        SqlStr = SqlStr & " Where " & SqlCondicion

        ' Only the GrabaFum text contains @Fum and @Id_Usuario, and ComandoConFum binds both.
        ' Otherwise a plain command is enough. Both run inside Transa, so the change commits or
        ' rolls back with the caller's other work.
        Dim Cmd = If(GrabaFum, ComandoConFum(SqlStr, Transa), New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa))
        RecAfe = Cmd.ExecuteNonQuery
        Return RecAfe
Falla:
        MsgBox("Error al modificar " & Tabla & vbCr & Err.Description, MsgBoxStyle.Critical, "Error ( Modifica_TablaOFI )")
        Return -1
    End Function

    '-----------------------------------------------------------------------------
    ' Borra de Tabla los registros que cumplen SqlCondicion. Regresa los registros borrados,
    ' o -1 si hubo error.
    '-----------------------------------------------------------------------------
    Public Function Elimina_TablaOFI(ByVal Tabla As String, ByVal SqlCondicion As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Falla
        ' An empty SqlCondicion leaves a bare "Where", which the server rejects. That error lands
        ' in Falla and returns -1 instead of deleting anything.
        Dim Cmd As New SqlClient.SqlCommand(" Delete From " & Tabla & " Where " & SqlCondicion, Glb_cnnServer, Transa)
        RecAfe = Cmd.ExecuteNonQuery
        Return RecAfe
Falla:
        MsgBox("Error al borrar de " & Tabla & vbCr & Err.Description, MsgBoxStyle.Critical, "Error ( Elimina_TablaOFI )")
        Return -1
    End Function

    '-----------------------------------------------------------------------------
    ' Inserta el registro de existencias de un articulo en una tienda. SqlValores trae, en este
    ' orden y terminados en coma, los valores de los campos hasta UltSalida; Fum e Id_Usuario
    ' se agregan aqui. Regresa los registros insertados, o -1 si hubo error.
    '-----------------------------------------------------------------------------
    Public Function Inserta_ExistenciasOFI(ByVal SqlValores As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Falla
        Dim SqlCampos As String
        Dim SqlStr As String

        ' The list has 19 columns. SqlValores must supply the first 17 in this exact order, each
        ' followed by a comma, so the text closes as "..., @Fum, @Id_Usuario)". If the last comma
        ' is missing, the insert fails and returns -1.
        SqlCampos = ""
        SqlCampos += " Id_Empresa,   "
        SqlCampos += " Articulo,     "
        SqlCampos += " Tienda,       "
        SqlCampos += " Existencia,   "
        SqlCampos += " Apartado,     "
        SqlCampos += " Separado,     "
        SqlCampos += " CostoUltimo,  "
        SqlCampos += " CostoProm,    "
        SqlCampos += " SaldoCosto,   "
        SqlCampos += " CostoPromAnt, "
        SqlCampos += " Disponible,   "
        SqlCampos += " FechaCambio,  "
        SqlCampos += " EntAnual,     "
        SqlCampos += " SalAnual,     "
        SqlCampos += " PedTransit,   "
        SqlCampos += " UltEntrada,   "
        SqlCampos += " UltSalida,    "
        SqlCampos += " Fum,          "
        SqlCampos += " Id_Usuario    "

        ' ComandoConFum binds the two trailing placeholders with the current time and user, so the
        ' caller never passes them.
        SqlStr = "Insert Into Existencias (" & SqlCampos & ") Values (" & SqlValores & " @Fum, @Id_Usuario)"
        RecAfe = ComandoConFum(SqlStr, Transa).ExecuteNonQuery
        Return RecAfe
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Proceso de Inserta Existencias")
        Return -1
    End Function

    '-----------------------------------------------------------------------------
    ' Igual que Inserta_ExistenciasOFI para la tabla NetExistencias: SqlValores trae los
    ' valores hasta FechaCambio terminados en coma; Fum e Id_Usuario se agregan aqui.
    '-----------------------------------------------------------------------------
    Public Function Inserta_NetExistenciasOFI(ByVal SqlValores As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        On Error GoTo Falla
        Dim SqlCampos As String
        Dim SqlStr As String

        ' This order differs from the Existencias list. UltEntrada and UltSalida come before
        ' EntAnual and SalAnual, FechaCambio is last, and PedTransit is absent, leaving 16 caller
        ' values. A value string built for one table cannot be reused for the other.
        SqlCampos = ""
        SqlCampos += " Id_Empresa,   "
        SqlCampos += " Articulo,     "
        SqlCampos += " Tienda,       "
        SqlCampos += " Existencia,   "
        SqlCampos += " Apartado,     "
        SqlCampos += " Separado,     "
        SqlCampos += " CostoUltimo,  "
        SqlCampos += " CostoProm,    "
        SqlCampos += " SaldoCosto,   "
        SqlCampos += " CostoPromAnt, "
        SqlCampos += " Disponible,   "
        SqlCampos += " UltEntrada,   "
        SqlCampos += " UltSalida,    "
        SqlCampos += " EntAnual,     "
        SqlCampos += " SalAnual,     "
        SqlCampos += " FechaCambio,  "
        SqlCampos += " Fum,          "
        SqlCampos += " Id_Usuario    "

        SqlStr = "Insert Into NetExistencias (" & SqlCampos & ") Values (" & SqlValores & " @Fum, @Id_Usuario)"
        RecAfe = ComandoConFum(SqlStr, Transa).ExecuteNonQuery
        Return RecAfe
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Proceso de Inserta NetExistencias")
        Return -1
    End Function

    '-----------------------------------------------------------------------------
    ' Existencia de un articulo en una sucursal: entradas menos salidas de los movimientos
    ' actualizados. Pedimento, FechaIni y FechaFin filtran solo si no vienen vacios.
    '-----------------------------------------------------------------------------
    Public Function ExistenciaArticulo(ByVal Articulo As String, ByVal Id_Empresa As String, ByVal Id_Sucursal As String,
                                       ByVal Pedimento As String, ByVal FechaIni As String, ByVal FechaFin As String,
                                       ByVal Transa As SqlClient.SqlTransaction) As Decimal
        On Error GoTo Falla
        Dim SqlStr As String = ""

        ' The inner Coalesce treats a missing Entrada or Salida as zero. The outer one turns the
        ' NULL that Sum gives over no rows into 0. For example, rows (10, NULL) and (NULL, 3) give
        ' 10 - 0 + 0 - 3 = 7.
        SqlStr = SqlStr & " Select Coalesce(Sum(Coalesce(MID.Entrada, 0) - Coalesce(MID.Salida, 0)), 0) "
        SqlStr = SqlStr & " From MovtosInvent MI Inner Join MovtosInventDet MID "
        SqlStr = SqlStr & " On MI.Movimiento = MID.Movimiento                   "
        SqlStr = SqlStr & " And MI.Id_Empresa = MID.Id_Empresa                  "
        SqlStr = SqlStr & " Where MI.Id_Empresa  = @Empresa     "
        SqlStr = SqlStr & " And MID.Id_Sucursal  = @Sucursal    "
        SqlStr = SqlStr & " And MID.Articulo     = @Articulo    "
        ' Only headers with exactly this status value contribute. Movements in any other status do
        ' not change the result.
        SqlStr = SqlStr & " And MI.Estatus       = 'Actualizad' "
        ' Each optional filter is added to the text and bound below under the same test. The two
        ' must stay in step, because a placeholder without a bound parameter makes the query fail
        ' and the function return 0.
        If Trim(Pedimento) <> "" Then SqlStr = SqlStr & " And MID.Pedimento = @Pedimento "
        ' Both date bounds are inclusive. They are passed as the caller's trimmed string, so their
        ' format must be one the server can compare with MI.Fecha.
        If Trim(FechaIni) <> "" Then SqlStr = SqlStr & " And MI.Fecha >= @FechaIni "
        If Trim(FechaFin) <> "" Then SqlStr = SqlStr & " And MI.Fecha <= @FechaFin "

        Dim Cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Empresa", Trim(Id_Empresa))
        Cmd.Parameters.AddWithValue("@Sucursal", Trim(Id_Sucursal))
        Cmd.Parameters.AddWithValue("@Articulo", Trim(Articulo))
        If Trim(Pedimento) <> "" Then Cmd.Parameters.AddWithValue("@Pedimento", Trim(Pedimento))
        If Trim(FechaIni) <> "" Then Cmd.Parameters.AddWithValue("@FechaIni", Trim(FechaIni))
        If Trim(FechaFin) <> "" Then Cmd.Parameters.AddWithValue("@FechaFin", Trim(FechaFin))
        Return Valor(Cmd.ExecuteScalar)
Falla:
        ' The error result is 0, which callers cannot tell apart from a real zero stock.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ExistenciaArticulo )")
        Return 0
    End Function

    '-----------------------------------------------------------------------------
    ' Periodo abierto: el cierre (Parametro, p.e. CIERREMES) de un Sistema se guarda en
    ' Parametros_Control con la fecha (yyyy/MM/dd) del ultimo dia cerrado en Valor, para la
    ' empresa y la sucursal o 'Todas'. Abierto si no hay cierre o Fecha es posterior a el.
    '-----------------------------------------------------------------------------
    Public Function pub_PeriodoAbierto(ByVal Sistema As String, ByVal Parametro As String, ByVal Id_Empresa As String,
                                       ByVal Id_Sucursal As String, ByVal Periodo As String, ByVal Id_Usuario As String,
                                       ByVal Fecha As Date, ByVal Transa As SqlClient.SqlTransaction) As Boolean
        On Error GoTo Falla
        Dim SqlStr As String = ""
        Dim Cierre As Object

        ' Max works on the Valor text. Because closes are stored as fixed-width year/month/day
        ' text, text order matches date order. Rows for the branch and for 'Todas' compete, and
        ' the later close of the two wins.
        SqlStr = SqlStr & " Select Max(Valor) From Parametros_Control "
        SqlStr = SqlStr & " Where Id_Parametro = @Parametro    "
        SqlStr = SqlStr & " And Sistema        = @Sistema      "
        SqlStr = SqlStr & " And Id_Empresa     = @Id_Empresa   "
        SqlStr = SqlStr & " And Id_Sucursal In (@Id_Sucursal, 'Todas') "

        Dim Cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Parametro", UCase(Trim(Parametro)))
        Cmd.Parameters.AddWithValue("@Sistema", Trim(Sistema))
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(Id_Sucursal))
        ' With no matching row, Max returns a single NULL, which ExecuteScalar yields as DBNull.
        Cierre = Cmd.ExecuteScalar

        ' No close at all, or a Valor that does not parse as a date, leaves every date open.
        If IsDBNull(Cierre) OrElse Not IsDate(Cierre) Then Return True
        ' The comparison is strict, so Fecha equal to the closed day is closed. CDate of the
        ' stored day gives its midnight, so a Fecha carrying a time of day on that same day
        ' compares as later and returns True.
        Return Fecha > CDate(Cierre)
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( pub_PeriodoAbierto )")
        ' On error the period is reported as closed.
        Return False
    End Function

    '-----------------------------------------------------------------------------
    ' Siguiente folio de la operacion (tipo de documento o AUTONUMERO) de la empresa y
    ' sucursal en NetOperaciones; lo graba ActualizaFolioOperacion. Regresa 0 si hubo error.
    '-----------------------------------------------------------------------------
    Public Function Sp_NetIncOperacionOfi(ByVal VarId_Empresa As String, ByVal VarId_Sucursal As String,
                                          ByVal VarTipo As String, ByVal Transa As SqlClient.SqlTransaction) As Integer
        ' This only reads the counter and does not reserve it. The caller must pass the result to
        ' ActualizaFolioOperacion within the same Transa, or two callers can receive the same
        ' folio. For example, a stored 41 gives 42, and no row gives 0 + 1 = 1.
        On Error GoTo Falla
        Dim Sql As String = ""

        Sql = Sql & " Select Coalesce(Max(Folio), 0) From NetOperaciones "
        Sql = Sql & " Where Id_Empresa  = @Id_Empresa    "
        Sql = Sql & " And Id_Sucursal   = @Id_Sucursal   "
        Sql = Sql & " And Tipo          = @Tipo          "

        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(VarId_Sucursal))
        Cmd.Parameters.AddWithValue("@Tipo", Trim(VarTipo))
        ' A maximum too large for Integer overflows here, ends in Falla and returns 0. With
        ' non-negative stored folios, 0 therefore only ever means failure.
        Return CInt(Valor(Cmd.ExecuteScalar)) + 1
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( Sp_NetIncOperacionOfi )")
        Return 0
    End Function

    '-----------------------------------------------------------------------------
    ' Graba el ultimo folio usado de la operacion en NetOperaciones (lo da de alta si no existe)
    '-----------------------------------------------------------------------------
    Public Function ActualizaFolioOperacion(ByVal VarId_Empresa As String, ByVal VarId_Sucursal As String,
                                            ByVal VarTipo As String, ByVal VarFolio As Double,
                                            ByVal Transa As SqlClient.SqlTransaction) As Boolean
        ' The folio is written as given. A number from Sp_NetIncOperacionOfi becomes the new
        ' maximum that the next call adds one to.
        On Error GoTo Falla
        Dim Sql As String = ""

        Sql = Sql & " Update NetOperaciones Set Folio = @Folio, Fum = @Fum, Id_Usuario = @Id_Usuario "
        Sql = Sql & " Where Id_Empresa  = @Id_Empresa    "
        Sql = Sql & " And Id_Sucursal   = @Id_Sucursal   "
        Sql = Sql & " And Tipo          = @Tipo          "

        Dim Cmd = ComandoConFum(Sql, Transa)
        Cmd.Parameters.AddWithValue("@Folio", VarFolio)
        Cmd.Parameters.AddWithValue("@Id_Empresa", Trim(VarId_Empresa))
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(VarId_Sucursal))
        Cmd.Parameters.AddWithValue("@Tipo", Trim(VarTipo))
        ' Zero updated rows means no row exists for this company, branch and type. The insert
        ' reuses the same command with all six parameters already bound, so the new row gets
        ' identical values.
        If Cmd.ExecuteNonQuery = 0 Then
            Cmd.CommandText = " Insert Into NetOperaciones (Id_Empresa, Id_Sucursal, Tipo, Folio, Fum, Id_Usuario) " &
                              " Values (@Id_Empresa, @Id_Sucursal, @Tipo, @Folio, @Fum, @Id_Usuario) "
            Cmd.ExecuteNonQuery()
        End If
        Return True
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ActualizaFolioOperacion )")
        Return False
    End Function

    '-----------------------------------------------------------------------------
    ' Comando sobre la conexion del programa con @Fum (fecha-hora actual) e @Id_Usuario ya puestos
    '-----------------------------------------------------------------------------
    Private Function ComandoConFum(ByVal SqlStr As String, ByVal Transa As SqlClient.SqlTransaction) As SqlClient.SqlCommand
        ' Fum is stored as text with a 24-hour clock, so every write through this helper gets the
        ' same sortable format. Id_Usuario is the trimmed Glb_Usuario.
        Dim Cmd As New SqlClient.SqlCommand(SqlStr, Glb_cnnServer, Transa)
        Cmd.Parameters.AddWithValue("@Fum", Format(Date.Now, "yyyy/MM/dd HH:mm:ss"))
        Cmd.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
        Return Cmd
    End Function

    '-----------------------------------------------------------------------------
    ' Imagen a arreglo de bytes (PNG), para guardarla en un campo varbinary
    '-----------------------------------------------------------------------------
    Public Function ImageToByteArray(ByVal Imagen As System.Drawing.Image) As Byte()
        ' ToArray copies the bytes before Using disposes the stream, so the array outlives it. The
        ' output is always PNG whatever the source format. There is no error handler, so a failure
        ' in Save reaches the caller.
        Using ms As New System.IO.MemoryStream()
            Imagen.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    '-----------------------------------------------------------------------------
    ' Existencia de empresa, sucursal, proveedor y departamento de compras: cuantos registros
    ' hay con esa clave (0 = no existe). Las usa frmPedidosSinInvRH antes de crear un pedido.
    '-----------------------------------------------------------------------------
    Public Function ExisteEmpresa(ByVal Id_Empresa As String) As Integer
        ' The result is a raw count, so duplicate keys would give values above 1. An error gives
        ' 0, the same as "does not exist".
        Return CuentaRegistros("Select Count(*) From Gob_Empresas Where Id_Empresa = @p0", Id_Empresa)
    End Function

    Public Function ExisteSucursal(ByVal Id_Empresa As String, ByVal Id_Sucursal As String) As Integer
        Return CuentaRegistros("Select Count(*) From Gob_Sucursales Where Id_Empresa = @p0 And Id_Sucursal = @p1", Id_Empresa, Id_Sucursal)
    End Function

    Public Function ExisteProveedor(ByVal Proveedor As String) As Integer
        ' The company comes from Glb_Id_Empresa, not from the caller, so this only checks
        ' suppliers of the current company.
        Return CuentaRegistros("Select Count(*) From Proveedores Where Id_Empresa = @p0 And Proveedor = @p1", Glb_Id_Empresa, Proveedor)
    End Function

    Public Function ExisteDeptoCompra(ByVal Depto As String) As Integer
        ' Only departments with Estatus = 1 count, and no company filter is applied.
        Return CuentaRegistros("Select Count(*) From DeptosCompra Where Depto = @p0 And Estatus = 1", Depto)
    End Function

    '// Solicitud de autorizacion pendiente (ComHistorialAutorizaciones) de un movimiento
    Public Function ExisteComSolicitudAutorizacion(ByVal Movimiento As String, ByVal Tabla As String, ByVal TipoAutorizacion As String) As Boolean
        ' Any count above zero is True. Because CuentaRegistros returns 0 on error, a failed query
        ' reads as "no pending request".
        Return CuentaRegistros("Select Count(*) From ComHistorialAutorizaciones Where Movimiento = @p0 And Tabla = @p1 And TipoAutorizacion = @p2 And Estatus = 'PENDIENTE'",
                               Movimiento, Tabla, TipoAutorizacion) > 0
    End Function

    Private Function CuentaRegistros(ByVal Sql As String, ParamArray Valores() As String) As Integer
        On Error GoTo Falla
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        For i As Integer = 0 To Valores.Length - 1
            Cmd.Parameters.AddWithValue("@p" & i, Trim(Valores(i)))
        Next
        ' Count(*) always returns one integer row, so CInt has a value to convert whenever the
        ' query itself succeeds.
        Return CInt(Cmd.ExecuteScalar)
Falla:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( CuentaRegistros )")
        Return 0
    End Function

End Module

Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Globalization
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine

Module Erp_funciones_variables_globales
    ''' <summary>
    ''' Fixed array of 101 slots, indexes 0 through 100, because a Visual Basic array declaration
    ''' gives the upper bound rather than the count.
    ''' </summary>
    Public Tablas(100) As String

    Private Xml As XmlDocument
    Public Glb_Id_Tipo As Integer
    Public Glb_i_DuplicadosRegChk As Integer
    ''' <summary>
    ''' Module-level connection that no routine in this module uses; every query here runs on
    ''' Glb_cnnServer instead.
    ''' </summary>
    Public ConnSql As SqlClient.SqlConnection
    Public Campo_Numerico As NumericUpDown
    Public NombreNumero As NumericUpDown
    Public ActualizaBookTodos As Boolean

    Public glb_accion_combustible As Integer

    Public glb_registro_riegos As Integer
    Public glb_registro_trabajos As Integer

    '*************************************************
    Public glb_ventanas_tpv_abiertas As Integer
    ''' <summary>
    ''' All glb_ fields live for the whole process, so a value one screen writes stays visible to
    ''' every other screen until something overwrites it; nothing in this module resets them.
    ''' </summary>
    Public glb_lista_precios_activa As String
    Public glb_referencia As String
    Public glb_concepto As String
    Public glb_tipo As String
    Public glb_metododepago As String
    Public glb_formadepago As String
    Public glb_estatus As String
    Public glb_id_usuario_vendedor As String
    Public glb_fecha As String
    Public glb_fecha_vence As String
    Public glb_plazo As String
    Public glb_codigodwh As String
    Public glb_inserto_produccion_leche As Boolean
    Public glb_modifico_produccion_leche As Boolean
    Public glb_refresca_estatus As Boolean
    Public glb_texto_borrar As String
    Public glb_elimino_deposito As Boolean
    Public glb_poliza As String
    Public glb_copiar_poliza As Boolean
    Public glb_desactualizo_poliza As Boolean
    Public glb_elimino_asiento_poliza As Boolean
    ''' <summary>
    ''' Integer, unlike the neighbouring Boolean flags, so callers can store more than two states in
    ''' it.
    ''' </summary>
    Public glb_elimino_cargo_o_abono As Integer
    ''' <summary>
    ''' Date fields without an initializer hold the Date type's minimum value until assigned, so a
    ''' reader cannot tell "not set" from a real value except by that minimum.
    ''' </summary>
    Public glb_fecha_ini_consulta As Date
    Public glb_fecha_fin_consulta As Date
    Public glb_uuid As String
    Public glb_ruta_xml As String
    Public glb_ruta_pdf As String
    Public glb_estatus_centrocosto As String
    Public glb_caja_abierta As Integer
    Public glb_inserta_catalogo_sat_todos As Boolean
    Public glb_fila As Integer
    Public glb_fecha_inicial As Date
    Public glb_fecha_final As Date

    Public glb_actualiza_xml_parametros_todos As Boolean
    Public glb_nombre_operador As String
    Public glb_inserta_prod_arpillas_nuez As Boolean
    Public glb_nombre_chofer As String
    Public glb_descripcion_falla As String
    Public glb_movimiento As String
    ''' <summary>
    ''' Declared without an As clause, so it is an Object and takes whatever type is assigned to it.
    ''' </summary>
    Public glb_modifico_produccion_nuez_arpillas
    Public glb_boleta As String
    Public glb_unidad As String
    Public glb_tipo_unidad As String
    Public glb_fecha_falla As String
    Public glb_fecha_programacion_falla As String
    Public glb_reporta_falla As String
    Public glb_reporta_mantenimiento_unidad As Boolean
    Public glb_ok_falla As Boolean
    Public glb_prioridad_falla As String
    Public glb_modelo_unidad As String

    Public glb_actualiza_costos_todos As Boolean
    Public glb_actualiza_precios_todos As Boolean

    ''' <summary>
    ''' Decimal, while glb_costo_articulo further down is a String; the two are not interchangeable
    ''' without conversion.
    ''' </summary>
    Public glb_costo_articulo_new As Decimal
    Public glb_movimiento_inventario As String
    Public glb_estatus_movimiento_inventario As String
    Public glb_fecha_movimiento_inventario As String

    Public glb_refresca_costo_articulo_new As Boolean
    Public glb_articulos_movimientos_inventario As Decimal
    Public glb_cantidad_movimientos_inventario As Decimal
    Public glb_subtotal_movimientos_inventario As Decimal
    Public glb_impuestos_movimientos_inventario As Decimal
    Public glb_total_movimientos_inventario As Decimal
    Public glb_agrego_articulo_movimientos_inventario As Boolean
    Public glb_modifico_articulo_movimientos_inventario As Boolean
    Public glb_elimino_articulo_movimientos_inventario As Boolean

    Public glb_rfc_proveedor As String
    Public glb_nombre_proveedor As String
    Public glb_estatus_proveedor As String
    Public glb_nombre As String
    Public glb_telefono_proveedor As String
    ''' <summary>
    ''' Credit limits are Integer, so fractional amounts are rounded on assignment (banker's
    ''' rounding under CInt rules).
    ''' </summary>
    Public glb_limite_credito_proveedor As Integer
    Public glb_plazo_proveedor As String
    Public glb_tipo_proveedor As String
    Public glb_celular_proveedor As String
    Public glb_dia_pago_proveedor As String
    Public glb_tipo_pago_proveedor As String

    Public glb_modifico_docto_Proveedor As Boolean
    Public glb_elimino_docto_Proveedor As Boolean

    Public glb_cliente As String
    Public glb_rfc_cliente As String
    Public glb_email_facturas_cliente As String
    Public glb_nombre_cliente As String
    Public glb_tel_oficina_cliente As String
    Public glb_tel_celular_cliente As String
    Public glb_dia_pago_cliente As String
    Public glb_limite_credito_cliente As Integer
    ''' <summary>
    ''' Integer here, while glb_plazo_proveedor and glb_plazo are Strings.
    ''' </summary>
    Public glb_plazo_cliente As Integer
    Public glb_tienecredito_cliente As String
    Public glb_metodopago_cliente As String
    Public glb_formapago_cliente As String
    Public glb_regimen_cliente As String
    Public glb_elimino_docto_cliente As String
    Public glb_modifico_docto_cliente As String

    Public glb_modifico_articulo As Boolean
    Public glb_modifico_estructura_articulo As Boolean
    Public glb_nombre_articulo As String
    Public glb_c_claveprodserv_articulo As String
    Public glb_division_articulo As String
    Public glb_nombre_division_articulo As String
    Public glb_depto_articulo As String
    Public glb_nombre_departamento_articulo As String
    Public glb_familia_articulo As String
    Public glb_nombre_familia_articulo As String
    Public glb_c_claveunidad_articulo As String
    Public glb_claveunidad_articulo As String
    Public glb_costo_articulo As String
    Public glb_marca_articulo As String
    Public glb_estatus_articulo As String
    Public glb_referencia_articulo As String
    Public glb_usa_iva_trasladado_articulo As String
    ''' <summary>
    ''' Declared without an As clause, so it is an Object, unlike the Decimal rate field that
    ''' follows it.
    ''' </summary>
    Public glb_tipo_factor_iva_trasladado_articulo
    Public glb_tasa_o_cuota_iva_trasladado_articulo As Decimal
    Public glb_usa_ieps_trasladado_articulo As String
    ''' <summary>
    ''' Declared without an As clause, so it is an Object.
    ''' </summary>
    Public glb_tipo_factor_ieps_trasladado_articulo
    Public glb_tasa_o_cuota_ieps_trasladado_articulo As Decimal
    Public glb_actualizo_existencias As Boolean
    Public glb_regimen_fiscal_empresa As String
    Public glb_tipo_persona_empresa As String
    Public glb_pais_empresa As String
    Public glb_tel_oficina1_empresa As String
    Public glb_tel_oficina2_empresa As String
    Public glb_ruta_facturas_empresa As String
    Public glb_host_pac_empresa As String
    Public glb_server_path_pac_empresa As String
    Public glb_url_endpoint_sat_empresa As String
    Public glb_rfc_Emisor_empresa As String
    Public glb_autonumsuc_clon As String

    Public glb_actualiza_codigo_sat_todos As Boolean
    Public glb_ruta_reporte_local As String
    Public glb_ruta_reporte_remoto As String
    Public glb_fecha_reporte_local As String
    Public glb_cuenta_contable_sat As String
    Public glb_cuenta_contable As String
    Public glb_nombre_cuenta_contable As String
    Public glb_afectable As String
    Public glb_baja As String
    Public glb_valores_boletas_new As String
    Public glb_falla As String
    Public glb_estatus_falla As String
    Public glb_trabajo As String
    Public glb_movimiento_combustible As String
    Public glb_movimiento_fletes As String
    Public glb_estatus_trabajo As String
    Public glb_centrocosto As String

    Public glb_pedido As String
    Public glb_responsable As String
    Public glb_proveedor_cheque As String
    Public glb_nombre_proveedor_cheque As String
    Public glb_division_gasto_pedido As String
    Public glb_familia_gasto_pedido As String
    Public glb_departamento_gasto_pedido As String
    Public glb_ejercicio_pedidos As String
    Public glb_mes_pedidos As String
    Public glb_fecha_pedido As String
    Public glb_comprador_pedido As String
    Public glb_refresca_autorizacion_pedido As Boolean
    Public glb_refresca_division_gasto_pedido As Boolean
    Public glb_refresca_departamento_gasto_pedido As Boolean
    Public glb_refresca_familia_gasto_pedido As Boolean
    Public glb_refresca_fecha_pedido As Boolean
    Public glb_fecha_pago_pedido As Date
    Public glb_codigodwh_pedido As String
    Public glb_autoriza_pedido As String
    Public glb_solicita_pedido As String
    Public glb_moneda_pedido As String
    Public glb_asunto_orden_pedido As String
    Public glb_observaciones_pedido As String
    Public glb_fecha_compras_pedido As String
    Public glb_fecha_gastos_pedido As String
    Public glb_asociar_uuid As String
    Public glb_cambio_estatus_asociar_uuid As Boolean

    ''' <summary>
    ''' Integer codes that let one screen tell another which action (for example add, change or
    ''' delete) it is being opened for; the meaning of each code lives with the screens that set it.
    ''' </summary>
    Public glb_accion_articulos_pedidos_resurtido_requisicion As Integer
    Public glb_accion_articulos_pedidos_gastos_control As Integer
    Public glb_accion_articulos_facturacion_detalle As Integer

    'RESUMEN GLOBAL DE ULTIMO AÑO DE LA EMPRESA CLON PARA GENERAR UNION CON OTRAS EMPRESAS PARA REPORTES
    'MULTI-EMPRESA
    Public glb_ans_clon As Integer

    '//Variable para saber si se fija las unidades en los prestamos de combustible
    Public glb_Modifica_unidades_combustibles As Boolean

    ''' <summary>
    ''' A constant, so it cannot be changed at runtime and is compiled into every place that reads
    ''' it.
    ''' </summary>
    Public Const glb_id_empresa_alimentacion As String = "GANADERIA"

    '******************************************
    '//Produccion

    Public glb_prod_a As Integer
    ''' <summary>
    ''' Four parallel groups, suffixed a through d, each holding two Integers and one Decimal; keep
    ''' them in step when adding a fifth group.
    ''' </summary>
    Public glb_vacas_a As Integer
    Public glb_prom_a As Decimal
    Public glb_prod_b As Integer
    Public glb_vacas_b As Integer
    Public glb_prom_b As Decimal
    Public glb_prod_c As Integer
    Public glb_vacas_c As Integer
    Public glb_prom_c As Decimal
    Public glb_prod_d As Integer
    Public glb_vacas_d As Integer
    Public glb_prom_d As Decimal

    '*****************************************
    '//Nombres de los Modulos de REportes
    Public glb_objeto_reporte As ReportDocument
    Public glb_usuario_hosting As Integer
    Public glb_id_empresa_default As String
    Public glb_id_sucursal_default As String
    Public glb_rfc_empresa_default As String
    Public glb_c_codigopostal As String
    ''' <summary>
    ''' Four MAC address slots plus glb_direccion_mac_gen; only the _gen value is read in this
    ''' module, by ActivaLicenciaDEMO when it stores a licence row.
    ''' </summary>
    Public glb_direccion_mac_1 As String
    Public glb_direccion_mac_2 As String
    Public glb_direccion_mac_3 As String
    Public glb_direccion_mac_4 As String
    Public glb_direccion_mac_gen As String
    Public glb_num_id_usuario As String
    Public Glb_NombreUsuario As String
    Public Glb_MailUsuario As String
    Public Glb_EstatusUsuario As String

    Public glb_nombre_reporte_crystal As String
    Public glb_contador As Integer
    Public glb_nombre_equipo_pc As String
    Public glb_direccion_ip As String
    Public glb_direccion_ip_publica As String

    Public glb_estatus_impresion As String
    Public glb_recafe As Integer
    Public glb_supervisor As String
    Public glb_mensaje_error As String
    Public glb_correo_enviado As Boolean


    Public glb_actualiza_vista_columnas_todos As Boolean

    Public glb_registra_checkout As Boolean
    Public glb_valor_general As String
    Public glb_direccion As String
    Public glb_colonia As String
    Public glb_ciudad As String
    Public glb_estado As String
    Public glb_pais As String
    Public glb_ruta_reportes As String

    '****************
    '//Licencia
    Public glb_sistema_licencia As String
    ''' <summary>
    ''' Starts at 5 and keeps that value unless other code assigns it.
    ''' </summary>
    Public glb_sistema_total_empresas_permitidas As Integer = 5
    Public glb_fecha_inicio_registro_usuario As String
    Public glb_fecha_final_registro_usuario As String
    Public glb_sistema_num_empresas_permitidos As Integer
    Public glb_sistema_num_equipos_permitidos As Integer

    '***************************************
    '//Variables Para El PAC 2.0
    Public Glb_host_PAC As String = ""
    ''' <summary>
    ''' The PAC fields start as empty strings and zero, so code that reads them before configuration
    ''' gets "" or 0 rather than Nothing.
    ''' </summary>
    Public Glb_server_path_PAC As String = ""
    Public Glb_Path_ArchivosSAT As String = ""
    Public Glb_iCFDI_Cancelado As Integer = 0
    Public Glb_Url_endpoint_SAT As String = ""

    Public glb_ruta_acceso_archivos As String

    Public glb_ruta_descargarxml_recibidos As String
    Public glb_ruta_descargarxml_emitidos As String
    Public glb_ruta_organizarxml_emitidos As String
    Public glb_ruta_organizarxml_recibidos As String

    '************************************
    '//Datos de Acceso a la Base de datos
    Public glb_user_sql As String
    ''' <summary>
    ''' Database credentials kept as separate fields; ValidaConexion receives its values as
    ''' parameters and does not read these.
    ''' </summary>
    Public glb_servidor As String
    Public glb_puerto_sql As String
    Public glb_base_datos_sql As String
    Public glb_password_sql As String


    ''' <summary>
    ''' A second set of server credentials, kept apart from the main ones above.
    ''' </summary>
    Public glb_servidorAFIFARM As String
    Public glb_user_sqlAFIFARM As String
    Public glb_password_sqlAFIFARM As String
    Public glb_base_datos_sqlAFIFARM As String

    ''' <summary>
    ''' Connection string text held as a plain String.
    ''' </summary>
    Public glb_strconsql As String

    Public glb_user_ftp As String
    Public glb_password_ftp As String

    '===================
    '// Funciones SQL
    '===================
    Public Function ExisteTablaSqlServer(VarTabla As String, TransaSql As SqlTransaction) As Integer

        ' Returns 1 when SQL Server's OBJECT_ID resolves the trimmed name, 0 when it does not, and
        ' -1 after a message box if the command fails. OBJECT_ID resolves any schema-scoped
        ' object, so a view or procedure with that name also yields 1. The caller's transaction is
        ' attached to the command, so the check sees objects created earlier in that same
        ' transaction.
        On Error GoTo ErrorFunctionCll

        Dim rsChk As SqlCommand
        Dim tstri As String
        Dim iCantidad As Integer

        tstri = ""
        tstri = tstri & " If object_id(@tabla) is null "
        tstri = tstri & " begin "
        tstri = tstri & " Select 0 as existe;  "
        tstri = tstri & " end   "
        tstri = tstri & " else  "
        tstri = tstri & " Select 1 as existe;  "

        rsChk = New SqlCommand(tstri, Glb_cnnServer, TransaSql)
        ' The name goes in as a parameter, so it is never spliced into the SQL text.
        rsChk.Parameters.AddWithValue("@tabla", Trim(VarTabla))
        ' ExecuteScalar returns an Object holding 0 or 1, which is converted implicitly to
        ' Integer.
        iCantidad = rsChk.ExecuteScalar()
        rsChk.Dispose()

        ExisteTablaSqlServer = iCantidad
        Exit Function

ErrorFunctionCll:
        ' -1 lets callers tell a failed check from an answer of "does not exist".
        iCantidad = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al verificar si existe la tabla de sql server")
        ExisteTablaSqlServer = iCantidad

    End Function

    '===================
    '// Existe Valor Tabla
    '===================
    Public Function ExisteValorTabla(Tabla As String, SqlWhere As String, Optional TransaSql As SqlTransaction = Nothing) As Integer

        ' Counts rows of Tabla that satisfy SqlWhere and returns the count, or -1 after a message
        ' box on failure. Both arguments are pasted into the SQL text as they are, so the caller
        ' must pass a valid table name and a complete condition with its own quoting. SqlWhere
        ' must not be empty, because the Where keyword is always written. With no transaction
        ' passed, the command runs outside any transaction.
        On Error GoTo ErrorFunctionCll

        Dim rsChk As SqlCommand
        Dim tstri As String
        Dim Registros As Integer

        tstri = ""
        ' Count(*) returns 0 when nothing matches, so the result is a number even for an empty
        ' match.
        tstri = tstri & " Select CoalEsce(Count(*),0) As registros "
        tstri = tstri & " From   " & Tabla
        tstri = tstri & " Where  " & SqlWhere

        rsChk = New SqlCommand(tstri, Glb_cnnServer, TransaSql)
        Registros = rsChk.ExecuteScalar()
        rsChk.Dispose()

        ExisteValorTabla = Registros
        Exit Function

ErrorFunctionCll:
        Registros = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ExisteValorTabla )")
        ExisteValorTabla = Registros


    End Function
    ''' <summary>
    ''' Returns the first column of the first row that the built Select produces, converted to
    ''' String, or "" after a message box on failure. If no row matches, ExecuteScalar returns
    ''' Nothing and so does this function, which differs from the "" of the error path. Campo, Tabla
    ''' and SqlWhere are all spliced into the SQL text, so Campo may be any expression SQL Server
    ''' accepts.
    ''' </summary>
    Public Function DameValorTabla(Tabla As String, SqlWhere As String,
                                   Campo As String, TransaSql As SqlTransaction) As String

        On Error GoTo ErrorFunctionCll

        Dim rsChkEx As SqlCommand
        Dim tstr As String
        Dim Valor As String

        tstr = ""
        tstr = tstr & " Select " & Trim(Campo)
        tstr = tstr & " From   " & Tabla
        tstr = tstr & " Where  " & SqlWhere

        rsChkEx = New SqlCommand(tstr, Glb_cnnServer, TransaSql)
        ' With several matching rows, only the first row the server returns is used, and no
        ' ordering is requested.
        Valor = rsChkEx.ExecuteScalar()

        rsChkEx.Dispose()


        DameValorTabla = Valor
        Exit Function

ErrorFunctionCll:
        ' "" marks failure; a genuine empty value from the table looks the same to the caller.
        Valor = ""
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameValorTabla )")
        DameValorTabla = Valor

    End Function
    '***********************************************************
    Public Function DameValorTablaMultiple(Tabla As String, SqlWhere As String, Campo As String,
                                           NombreCampo As String, TransaSql As SqlTransaction) As String

        ' Reads one value through a data reader instead of ExecuteScalar. The selected expression
        ' is given the alias NombreCampo so the reader can fetch it by that name. It returns the
        ' sentinel "VALOR NO LOCALIZADO" when no row matches, and "" after a message box when the
        ' command fails, so callers can tell the two cases apart. Only the first row is read.
        On Error GoTo ErrorFunctionCll

        Dim ChkSql As SqlCommand
        Dim rsChkSql As SqlDataReader
        Dim tstr As String
        Dim Valor As String

        tstr = ""
        tstr = tstr & " Select " & Trim(Campo)
        tstr = tstr & " As " & NombreCampo
        tstr = tstr & " From   " & Tabla
        tstr = tstr & " Where  " & SqlWhere

        ChkSql = New SqlCommand(tstr, Glb_cnnServer, TransaSql)
        rsChkSql = ChkSql.ExecuteReader

        ' HasRows separates "no matching row" from a row whose value happens to be empty.
        If rsChkSql.HasRows Then
            rsChkSql.Read()
            ' The indexer returns an Object that is converted to String on assignment.
            Valor = rsChkSql(NombreCampo)
        Else
            ' Callers compare against this exact text to detect a missing row.
            Valor = "VALOR NO LOCALIZADO"
        End If
        rsChkSql.Close()
        ChkSql.Dispose()

        DameValorTablaMultiple = Valor
        Exit Function

ErrorFunctionCll:
        ' Only the command is disposed here; the failure is reported and "" is returned.
        ChkSql.Dispose()
        Valor = ""
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer el valor de la tabla")
        DameValorTablaMultiple = Valor

    End Function
    ''' <summary>
    ''' Sums VarCampoASumar over the rows matching SqlWhere, grouped by VarCampoDeAgrupacion, and
    ''' returns one group's total as a String. Because of the Group by, the query yields one row per
    ''' group and ExecuteScalar keeps only the first. Example: rows (A,5),(A,3),(B,2) grouped on the
    ''' first column give rows 8 and 2, and whichever the server returns first comes back. When no
    ''' rows match there is no group at all, so the result is Nothing rather than "0".
    ''' </summary>
    Public Function DameValorTablaAcumulado(Tabla As String, SqlWhere As String, VarCampoDeAgrupacion As String,
                                            VarCampoASumar As String, TransaSql As SqlTransaction) As String

        On Error GoTo ErrorFunctionCll

        Dim rsChkEx As SqlCommand
        Dim tstr As String
        Dim Valor As String

        tstr = ""
        ' Coalesce turns a group whose values are all null into 0. The result column is aliased
        ' with the untrimmed field name.
        tstr = tstr & " Select coalesce(Sum(" & Trim(VarCampoASumar) & "),0) as " & VarCampoASumar
        tstr = tstr & " From   " & Tabla
        tstr = tstr & " Where  " & SqlWhere
        tstr = tstr & " Group by " & VarCampoDeAgrupacion

        rsChkEx = New SqlCommand(tstr, Glb_cnnServer, TransaSql)
        Valor = rsChkEx.ExecuteScalar

        rsChkEx.Dispose()

        DameValorTablaAcumulado = Valor
        Exit Function

ErrorFunctionCll:
        ' "" marks failure, distinct from Nothing when nothing matched.
        Valor = ""
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer el valor acumulado")
        DameValorTablaAcumulado = Valor

    End Function

    '**************************************************
    Public Sub Rellenar_lista_tabla_valor(ByVal Combo As Object, ByVal VarTabla As String, ByVal VarCampo As String,
                                          ByVal Todos As Boolean, ByVal Estatus As String, ByVal SqlWhere As String,
                                          ByVal Orden As String, ByVal Registros As Integer, ByVal VarValorDefault As String,
                                          Optional ByVal ValorVacio As Boolean = True, Optional ByVal VarCampoOrdenacion As String = "")

        Try
            Dim rsA As SqlCommand
            Dim rsB As SqlDataReader
            Dim tstri As String

            Combo.Items.Clear()

            If Todos = True Then
                Combo.Items.Add("TODOS")
            End If

            tstri = ""
            ' Registros becomes the TOP count. Rows with an empty or null value are filtered out
            ' below, so the list can come back shorter than that count.
            tstri = tstri & " Select Distinct TOP " & Registros & " " & Trim(VarCampo) & "  as valor "

            ' SQL Server requires ORDER BY items to appear in the select list when SELECT DISTINCT
            ' is used. The ordering field is therefore selected too, and DISTINCT then applies to
            ' the value and ordering pair.
            If Trim(VarCampoOrdenacion) <> "" Then
                tstri = tstri & " , " & VarCampoOrdenacion
            End If

            tstri = tstri & " From " & Trim(VarTabla) & " Where " & Trim(VarCampo) & " <> '' "
            tstri = tstri & " And " & Trim(VarCampo) & " is Not Null   "

            If Trim(Estatus) <> "" Then
                ' Estatus goes in as a parameter and is added only when it is non-blank; the same
                ' test guards adding the parameter below, and the two must stay matched.
                tstri = tstri & " And estatus = @estatus "
            End If

            If Trim(SqlWhere) <> "" Then
                ' No leading space is needed, because the previous fragments all end with spaces;
                ' SqlWhere is raw SQL supplied by the caller.
                tstri = tstri & "And " & SqlWhere
            End If

            If Trim(VarCampoOrdenacion) <> "" Then
                tstri = tstri & " Order By " & Trim(VarCampoOrdenacion) & " " & Orden
            Else
                tstri = tstri & " Order By " & Trim(VarCampo) & " " & Orden
            End If

            ' No transaction is passed, so this query cannot run on a connection that has a
            ' pending transaction.
            rsA = New SqlCommand(tstri, Glb_cnnServer)
            If Trim(Estatus) <> "" Then
                rsA.Parameters.AddWithValue("@estatus", Trim(Estatus))
            End If
            rsB = rsA.ExecuteReader()

            If rsB.HasRows = False Then
                rsB.Close()
                rsA.Dispose()
                Exit Sub
            End If

            While rsB.Read()
                Combo.Items.Remove(Trim(rsB.Item("valor")))
                Combo.Items.Add(Trim(rsB.Item("valor")))
            End While
            rsB.Close()
            rsA.Dispose()

            If ValorVacio = True Then
                Combo.Items.Add("")
            End If

            If Trim(VarValorDefault) <> "" Then
                ' Sets the editable text rather than selecting an item, so the default shows even
                ' if it is not among the loaded values.
                Combo.text = Trim(VarValorDefault)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cargar el valor de la lista")
        End Try

    End Sub
    '******************************************************************************************
    Public Function DameSiguiente_____(VarCampo As String, VarTabla As String,
                                       SqlCriterio As String, TransaSql As SqlTransaction) As Integer

        ' Computes the next number as the current maximum of VarCampo plus one, scoped to
        ' NetVariables.Glb_Id_Empresa. The exception is the usuarios_nombres table (matched
        ' case-insensitively after trimming), which spans all non-empty companies. Example: a
        ' maximum of 41 gives 42, and no rows gives coalesce 0, so 1. An aggregate without Group
        ' by always returns one row. A result of 0 means the query failed.
        On Error GoTo ErrorFunctionCll

        Dim rs As SqlCommand
        Dim tstr As String
        Dim ChkSql As SqlDataReader
        Dim Siguiente As Integer

        tstr = ""
        tstr = tstr & " Select coalesce(max(" & Trim(VarCampo) & "),0) as siguiente        "
        tstr = tstr & " From " & Trim(VarTabla) & " "

        ' The table name is compared lower-cased and trimmed, so "Usuarios_Nombres " also takes
        ' this branch.
        If Trim(LCase(VarTabla)) = "usuarios_nombres" Then
            tstr = tstr & " Where id_empresa <> ''        "
        Else
            tstr = tstr & " Where id_empresa = @id_empresa"
        End If

        ' SqlCriterio is appended with And as raw SQL to narrow the maximum further, for example
        ' to one series.
        If Trim(SqlCriterio) <> "" Then
            tstr = tstr & " And " & SqlCriterio
        End If

        Siguiente = 0
        rs = New SqlCommand(tstr, Glb_cnnServer, TransaSql)
        ' The parameter is added in both branches; the usuarios_nombres branch simply does not
        ' reference it.
        rs.Parameters.AddWithValue("@id_empresa", Trim(NetVariables.Glb_Id_Empresa))

        ChkSql = rs.ExecuteReader

        If ChkSql.HasRows Then
            ChkSql.Read()
            ' Trim turns the value into text, and "41" + 1 evaluates numerically to 42 under
            ' Visual Basic's late-bound addition before being stored as Integer.
            Siguiente = Trim(ChkSql("siguiente")) + 1
            ChkSql.Close()
            rs.Dispose()
            DameSiguiente_____ = Siguiente
            Exit Function
        End If

        ChkSql.Close()
        rs.Dispose()
        DameSiguiente_____ = 1
        Exit Function

ErrorFunctionCll:
        Siguiente = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameSiguiente_____ )")
        DameSiguiente_____ = Siguiente

    End Function

    '====================================================
    '// Valida Licencia
    '====================================================
    Public Function ActivaLicenciaDEMO(VarGlb_Usuario_hosting As String) As Boolean
        '//  Se crean las licencias DEMOS solo las
        '// de web, ya que las otras pueden ser propietarios o personales
        On Error GoTo ErrorFunctionCll

        ' Inserts one licence row for the given hosting user. It stores the upper-cased product
        ' name, licence type DEMO, and a start and expiry computed from the server clock, with the
        ' expiry 180 days after the start. The MAC text comes from glb_direccion_mac_gen, so that
        ' field must be set before the call. The function returns True on success, or False after
        ' a message box on failure. Nothing here checks for an existing licence row first.
        Dim rs As SqlCommand
        Dim tstr As String

        tstr = ""
        tstr = tstr & " Insert into   "
        tstr = tstr & " usuarios_sistema_licencia (    "
        tstr = tstr & " glb_usuario_hosting,           "
        tstr = tstr & " sistema,      "
        tstr = tstr & " licencia,     "
        tstr = tstr & " fecha_inicia, "
        tstr = tstr & " fecha_vence,  "
        tstr = tstr & " mac_dirs )    "
        tstr = tstr & " Values   (    "
        tstr = tstr & " @hosting, "
        ' Product name and licence type are written as literals; the hosting user and MAC go in as
        ' parameters.
        tstr = tstr & " '" & Trim(UCase(My.Application.Info.ProductName)) & "',"
        tstr = tstr & " '" & Trim("DEMO") & "',        "
        tstr = tstr & " GETDATE(),    "
        ' Both dates come from GETDATE() on the server, so the client's clock plays no part.
        tstr = tstr & " DATEADD(dd, 180 , GETDATE()),  "
        tstr = tstr & " @mac)                 "

        rs = New SqlCommand(tstr, Glb_cnnServer)
        rs.Parameters.AddWithValue("@hosting", Trim(VarGlb_Usuario_hosting))
        rs.Parameters.AddWithValue("@mac", Trim(glb_direccion_mac_gen))
        rs.ExecuteNonQuery()
        rs.Dispose()

        ActivaLicenciaDEMO = True
        Exit Function

ErrorFunctionCll:

        ActivaLicenciaDEMO = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ActivaLicenciaDEMO )")
    End Function

    ''' <summary>
    ''' Converts a database or loose value to Integer. DBNull and non-numeric input become 0, so 0
    ''' cannot be told apart from missing data. CInt rounds half to even, so 2.5 gives 2 and 3.5
    ''' gives 4. A numeric value outside the Integer range raises an overflow, because nothing here
    ''' catches it.
    ''' </summary>
    Public Function Valor_Int(ByVal Importe As Object) As Integer
        If IsDBNull(Importe) Then
            Valor_Int = 0
        Else
            Select Case IsNumeric(Importe)
                Case True
                    Valor_Int = CInt(Importe)
                Case False
                    Valor_Int = 0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Builds a quoted, comma-separated list of the grid's column names and hands it to
    ''' HabilitaColumnas with the current user's id. Example: columns Fecha and Total give
    ''' "'Fecha','Total',", and the last comma is then cut off. The grid must have at least one
    ''' column; with none, Mid receives a negative length and raises an error. CreaFiltroColumnas
    ''' handles the empty case instead.
    ''' </summary>
    Public Sub ChecaColumnas(GridView As DataGridView, Formulario As String)

        Dim columas As String, NombreColumna As String
        columas = ""

        For Each row As DataGridViewColumn In GridView.Columns

            NombreColumna = "'" & row.Name & "',"

            columas = columas & NombreColumna

        Next
        columas = Trim(Mid(columas, 1, Len(columas) - 1))

        HabilitaColumnas(Trim(columas), Trim(Formulario),
                         Trim(NetVariables.Glb_Id_Usuario), GridView)


    End Sub

    ''' <summary>
    ''' Applies a user's saved column visibility to a grid. Rows in usuarios_grids_vistas for this
    ''' form, user and hosting account say per column whether it is shown. A valor of "NO" hides the
    ''' column and any other value shows it. Columns with no saved row keep their current
    ''' visibility, and saved names missing from the grid are skipped. VarColumnas is pasted into
    ''' the IN list, so it must already be a quoted list like the one ChecaColumnas or
    ''' CreaFiltroColumnas builds.
    ''' </summary>
    Public Sub HabilitaColumnas(VarColumnas As String, VarFormulario As String,
                                VarId_usuario As String, GridView As DataGridView)

        On Error GoTo ErrorFunctionCll

        Dim Columna As DataGridViewColumn
        Dim rs As SqlDataReader
        Dim rsA As SqlCommand
        Dim tstri As String


        tstri = ""
        tstri = tstri & " Select columna,   "
        tstri = tstri & " valor, orden      "
        tstri = tstri & " From usuarios_grids_vistas "
        tstri = tstri & " Where formulario = @formulario "
        tstri = tstri & " And id_usuario   = @id_usuario "
        tstri = tstri & " And columna In     (" & Trim(VarColumnas) & ")   "
        tstri = tstri & " And glb_usuario_hosting = @hosting"

        rsA = New SqlCommand(tstri, Glb_cnnServer)
        rsA.Parameters.AddWithValue("@formulario", Trim(VarFormulario))
        rsA.Parameters.AddWithValue("@id_usuario", Trim(VarId_usuario))
        ' The Integer hosting id is trimmed into text for the parameter.
        rsA.Parameters.AddWithValue("@hosting", Trim(glb_usuario_hosting))
        rs = rsA.ExecuteReader

        If rs.HasRows = True Then

            'Ocultar
            While rs.Read

                ' Only the exact text "NO" hides a column; lower-case "no" or blank shows it.
                If Trim(rs("valor")) = "NO" Then

                    ' The collection's name indexer returns Nothing for an unknown name, so the
                    ' empty Then branch skips columns that are saved but not in this grid.
                    If GridView.Columns.Item(rs("columna")) Is Nothing Then
                    Else
                        Columna = GridView.Columns.Item(rs("columna"))
                        GridView.Columns(Columna.Index).Visible = False
                    End If

                Else

                    'Mostar
                    If GridView.Columns.Item(rs("columna")) Is Nothing Then
                    Else
                        Columna = GridView.Columns.Item(rs("columna"))
                        GridView.Columns(Columna.Index).Visible = True
                    End If

                End If

            End While
        End If

        rs.Close()
        rsA.Dispose()

        Exit Sub

ErrorFunctionCll:
        ' The command is disposed and the error is shown; grid columns already changed keep their
        ' new visibility.
        rsA.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( HabilitaColumna )")

    End Sub

    ''' <summary>
    ''' Same quoted list as ChecaColumnas builds, but returned to the caller. A grid with no columns
    ''' yields "''", so the result always fits inside an SQL IN (...) clause. Example: columns Fecha
    ''' and Total give "'Fecha','Total'".
    ''' </summary>
    Public Function CreaFiltroColumnas(GridView As DataGridView) As String

        Dim columas As String, NombreColumna As String
        columas = ""

        For Each row As DataGridViewColumn In GridView.Columns

            NombreColumna = "'" & row.Name & "',"

            columas = columas & NombreColumna

        Next

        If Len(Trim(columas)) >= 1 Then
            columas = Trim(Mid(columas, 1, Len(columas) - 1))
        Else
            columas = "''"
        End If

        CreaFiltroColumnas = columas

    End Function

    ''' <summary>
    ''' Copies up to three grids into a new Excel workbook, one worksheet each, through the
    ''' clipboard, then leaves Excel open and visible. Excel is started late bound through
    ''' CreateObject. The thread culture is switched to en-US during the export so decimals paste
    ''' with a period, and it is restored in Finally. Each grid's selection and ClipboardCopyMode
    ''' stay changed afterwards, and the user's clipboard is overwritten. Clipboard access requires
    ''' the calling thread to be STA.
    ''' </summary>
    Public Sub Exporta_a_Excel_G(Grid As DataGridView, Optional Grid2 As DataGridView = Nothing, Optional Grid3 As DataGridView = Nothing)
        '******************************
        '// Exporta_a_Excel
        '******************************
        Dim appXL As Excel.Application
        Dim wbXl As Excel.Workbook
        Dim shXL As Excel.Worksheet
        Dim shXL2 As Excel.Worksheet
        Dim shXL3 As Excel.Worksheet

        appXL = CreateObject("Excel.Application")
        ' Saved before the Try so that Finally can restore it even when an early step fails.
        Dim CulturaAnterior As CultureInfo = Thread.CurrentThread.CurrentCulture

        Try
            wbXl = appXL.Workbooks.Add    ' creamos un libro
            shXL = wbXl.Worksheets.Add()

            '//Si el decimal esta . significa que ya esta en formato de Eua
            'y lo activamos para que no nos genere error al exportar a Excel
            Dim MyCI As CultureInfo = New CultureInfo("en-US")
            ' Only CurrentCulture changes; the UI culture stays as it was.
            Thread.CurrentThread.CurrentCulture = MyCI

            Grid.SelectAll()
            ' Añadimos el atributo al control.
            Grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            ' With headers always included, row 1 of the sheet receives the column headers that
            ' the formatting below targets.
            Dim Info As DataObject = Grid.GetClipboardContent()
            Clipboard.SetDataObject(Info)
            ' Worksheets.Add inserts the new sheet before the active one and activates it, which
            ' makes it index 1; pasting into Worksheets(1) therefore fills the sheet just added.
            wbXl.Worksheets(1).range("A1").Select()
            wbXl.Worksheets(1).Paste

            With shXL
                .Rows(1).Font.Bold = 1
                .Rows(1).Interior.Color = RGB(192, 192, 192)
                .Rows(1).HorizontalAlignment = 3

                .Rows.WrapText = False
                .Columns.AutoFit()

                ' Excel rejects sheet names that repeat in the workbook or exceed 31 characters;
                ' such a grid name makes this line fail and sends control to the Catch.
                .Name = Grid.Name
            End With

            If Not IsNothing(Grid2) Then
                ' Same sequence as the first grid; the new sheet again becomes index 1, so
                ' Worksheets(1) here is shXL2.
                shXL2 = wbXl.Worksheets.Add()
                Grid2.SelectAll()
                ' Añadimos el atributo al control.
                Grid2.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Dim Info2 As DataObject = Grid2.GetClipboardContent()
                Clipboard.SetDataObject(Info2)
                wbXl.Worksheets(1).range("A1").Select()
                wbXl.Worksheets(1).Paste
                With shXL2
                    .Rows(1).Font.Bold = 1
                    .Rows(1).Interior.Color = RGB(192, 192, 192)
                    .Rows(1).HorizontalAlignment = 3

                    .Rows.WrapText = False
                    .Columns.AutoFit()

                    .Name = Grid2.Name
                End With
            End If

            If Not IsNothing(Grid3) Then
                ' Third grid, same steps; its sheet ends up first in the workbook, ahead of the
                ' earlier ones.
                shXL3 = wbXl.Worksheets.Add()
                Grid3.SelectAll()
                ' Añadimos el atributo al control.
                Grid3.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Dim Info2 As DataObject = Grid3.GetClipboardContent()
                Clipboard.SetDataObject(Info2)
                wbXl.Worksheets(1).range("A1").Select()
                wbXl.Worksheets(1).Paste
                With shXL3
                    .Rows(1).Font.Bold = 1
                    .Rows(1).Interior.Color = RGB(192, 192, 192)
                    .Rows(1).HorizontalAlignment = 3

                    .Rows.WrapText = False
                    .Columns.AutoFit()

                    .Name = Grid3.Name
                End With
            End If

            ' Showing Excel hands the workbook to the user. The references cleared below do not
            ' close Excel or release its COM objects.
            appXL.Visible = True
            appXL.Application.Visible = True
            shXL2 = Nothing
            shXL3 = Nothing
            wbXl = Nothing
            appXL = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        Finally
            Thread.CurrentThread.CurrentCulture = CulturaAnterior
        End Try

    End Sub

    ''' <summary>
    ''' Maps a Spanish month name or three-letter abbreviation to 1 through 12. Comparison follows
    ''' the project's Option Compare setting, and under the default binary compare only all-upper or
    ''' all-lower spellings match. A mixed-case "Enero" or any unknown text falls to Case Else and
    ''' returns 1, the same as January.
    ''' </summary>
    Public Function NumeroMes(Mes As String) As Integer

        Select Case Mes
            Case "ENERO", "enero", "ENE", "ene"
                NumeroMes = 1
            Case "FEBRERO", "febrero", "FEB", "feb"
                NumeroMes = 2
            Case "MARZO", "marzo", "MAR", "mar"
                NumeroMes = 3
            Case "ABRIL", "abril", "ABR", "abr"
                NumeroMes = 4
            Case "MAYO", "mayo", "MAY", "may"
                NumeroMes = 5
            Case "JUNIO", "junio", "JUN", "jun"
                NumeroMes = 6
            Case "JULIO", "julio", "JUL", "jul"
                NumeroMes = 7
            Case "AGOSTO", "agosto", "AGO", "ago"
                NumeroMes = 8
            Case "SEPTIEMBRE", "septiembre", "SEP", "sep"
                NumeroMes = 9
            Case "OCTUBRE", "octubre", "OCT", "oct"
                NumeroMes = 10
            Case "NOVIEMBRE", "noviembre", "NOV", "nov"
                NumeroMes = 11
            Case "DICIEMBRE", "diciembre", "DIC", "dic"
                NumeroMes = 12
            Case Else
                NumeroMes = 1
        End Select

    End Function

    Public Function CargaImagenPicture(Picture As PictureBox, RutaDeLaImagen As String) As Drawing.Image
        Try
            If String.IsNullOrEmpty(RutaDeLaImagen) Then
                Throw New ArgumentException("La situación de la imagen es una cadena vacia o nula", "situacionDeLaImagen")
            End If

            If RutaDeLaImagen.IndexOf("file:///", 0) = 0 Then
                RutaDeLaImagen = RutaDeLaImagen.Substring(8)
            End If

            Picture.SizeMode = PictureBoxSizeMode.StretchImage
            Picture.ImageLocation = RutaDeLaImagen
            Picture.Load()
            Picture.Refresh()
            Return Picture.Image
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets the image that an image column shows and returns it, or Nothing on failure, using the
    ''' same path rules as CargaImagenPicture. Image.FromFile keeps the file locked until the image
    ''' is disposed, so the file cannot be replaced while the column holds it. The column's size
    ''' mode is also switched to fit its header.
    ''' </summary>
    Public Function CargaImagenCelda(Celda As DataGridViewImageColumn, RutaDeLaImagen As String) As Drawing.Image
        Try
            If String.IsNullOrEmpty(RutaDeLaImagen) Then
                Throw New ArgumentException("La situación de la imagen es una cadena vacia o nula", "situacionDeLaImagen")
            End If

            If RutaDeLaImagen.IndexOf("file:///", 0) = 0 Then
                RutaDeLaImagen = RutaDeLaImagen.Substring(8)
            End If
            Celda.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            Celda.Image = System.Drawing.Image.FromFile(RutaDeLaImagen)
            Return Celda.Image
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes one row to registro_eventos, with every argument trimmed and passed as a parameter.
    ''' VarEquipo is stored in the column glb_nombre_equipo_pc. VarFecha is sent as text, so the
    ''' server converts it and its format must be one the server reads. A failure only shows a
    ''' message box; the caller gets no signal. The optional transaction lets the log row commit or
    ''' roll back with the caller's work.
    ''' </summary>
    Public Sub RegistraEvento(VarId_usuario As String, VarFecha As String,
                              VarEvento As String, VarTipo As String,
                              VarSistema As String, VarEquipo As String,
                              VarModulo As String, VarGlb_usuario_hosting As String,
                              Optional TransaSql As SqlTransaction = Nothing)

        On Error GoTo ErrorSystem

        Dim rsD As SqlCommand
        Dim tstr As String

        tstr = ""
        tstr = tstr & " Insert into        "
        tstr = tstr & " registro_eventos   "
        tstr = tstr & " ( id_usuario,      "
        tstr = tstr & "  fecha,            "
        tstr = tstr & "  evento,           "
        tstr = tstr & "  tipo,             "
        tstr = tstr & "  sistema,          "
        tstr = tstr & "  glb_nombre_equipo_pc,        "
        tstr = tstr & "  modulo,           "
        tstr = tstr & "  glb_usuario_hosting   )      "
        tstr = tstr & "  Values (          "
        tstr = tstr & " @id_usuario,"
        tstr = tstr & "  @fecha,    "
        tstr = tstr & "  @evento,   "
        tstr = tstr & "  @tipo,     "
        tstr = tstr & "  @sistema,  "
        tstr = tstr & "  @equipo,   "
        tstr = tstr & "  @modulo,   "
        tstr = tstr & "  @hosting)  "

        rsD = New SqlCommand(tstr, Glb_cnnServer, TransaSql)
        rsD.Parameters.AddWithValue("@id_usuario", Trim(VarId_usuario))
        rsD.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        rsD.Parameters.AddWithValue("@evento", Trim(VarEvento))
        rsD.Parameters.AddWithValue("@tipo", Trim(VarTipo))
        rsD.Parameters.AddWithValue("@sistema", Trim(VarSistema))
        rsD.Parameters.AddWithValue("@equipo", Trim(VarEquipo))
        rsD.Parameters.AddWithValue("@modulo", Trim(VarModulo))
        rsD.Parameters.AddWithValue("@hosting", Trim(VarGlb_usuario_hosting))
        rsD.ExecuteNonQuery()
        rsD.Dispose()
        Exit Sub

ErrorSystem:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Ocurrio un error al cargar la imagen")

    End Sub

    ''' <summary>
    ''' Returns a file's size as text rounded to two decimals: in megabytes when VarMedida is "MB"
    ''' (trimmed, any case), otherwise in kilobytes. Example: 1,572,864 bytes gives 1.5 in MB and
    ''' 1536 in KB. A missing file gives an empty string. ToString follows the current culture, so
    ''' the decimal mark may be a period or a comma.
    ''' </summary>
    Public Function DameTamañoDeArchivo(VarRutaArchivo As String, VarMedida As String) As String

        Dim Tamaño As String
        Dim infoReader As System.IO.FileInfo

        infoReader = New System.IO.FileInfo(VarRutaArchivo)

        If infoReader.Exists Then

            If Trim(UCase(VarMedida)) = "MB" Then
                Tamaño = Math.Round(infoReader.Length / 1024 / 1024, 2).ToString
            Else
                Tamaño = Math.Round(infoReader.Length / 1024, 2).ToString
            End If

        Else
            Tamaño = String.Empty
        End If

        DameTamañoDeArchivo = Tamaño

    End Function

    ''' <summary>
    ''' Brings a user's permission rows in line with the permission type catalogue in two
    ''' independent statements. First it deletes the user's types no longer in the catalogue, then
    ''' it inserts the catalogue types the user lacks. New rows get 'SI' when VarTipoPrimario is
    ''' ADMINISTRADOR and 'NO' otherwise, and existing rows keep their value. Example: catalogue
    ''' {A,B,C} and user {A,X} leave the user with {A,B,C}, A unchanged. The two statements share no
    ''' transaction, so the delete stays done if the insert fails.
    ''' </summary>
    Public Function ActualizaListaPermisosUsuario(VarId_Usuario As String, VarTipoPrimario As String,
                                                  VarGlb_Usuario_hosting As String) As Boolean

        '***********************************************************************************************
        '// Esta función dejá en la misma posición la lista de tipos de permisos , tanto para el usuario
        '// como para la tabla de tipos de permisos

        On Error GoTo ErrorFunction

        Dim rsk As SqlCommand
        Dim tstri As String

        '*************************************************************************
        '// Si existe por algún motivo un tipo de permiso en el usuario que ya
        '// no esta vigente en la tabla de tipos de permisos lo borramos,
        '// Esto se llega a hacer si se borra algún tipo de permiso de la tabla
        '// de tipos de permisos y los usuarios aún lo tienen asignado
        tstri = " Delete from usuarios_permisos   "
        tstri = tstri & " Where id_usuario = @id_usuario"
        tstri = tstri & " And tipo_permiso not in (      "
        tstri = tstri & " Select tipo_permiso from usuarios_tipo_permisos)"
        tstri = tstri & " And glb_usuario_hosting = @hosting"

        rsk = New SqlCommand(tstri, Glb_cnnServer)
        rsk.Parameters.AddWithValue("@id_usuario", Trim(VarId_Usuario))
        rsk.Parameters.AddWithValue("@hosting", Trim(VarGlb_Usuario_hosting))
        rsk.ExecuteNonQuery()
        rsk.Dispose()
        '*************************************************************************

        tstri = ""
        tstri = tstri & " Insert into usuarios_permisos  "
        tstri = tstri & " (id_usuario, tipo_permiso, permiso,    "
        tstri = tstri & " glb_usuario_hosting, fum, id_usuario_modifica)     "
        tstri = tstri & " Select @id_usuario As id_usuario,"
        tstri = tstri & " tipo_permiso,  "
        If Trim(VarTipoPrimario) = "ADMINISTRADOR" Then
            tstri = tstri & " 'SI' As permiso,           "
        Else
            tstri = tstri & " 'NO' As permiso,           "
        End If
        tstri = tstri & " @hosting,   "
        ' The modification stamp is the client's clock formatted as text, not the server's time.
        tstri = tstri & " '" & Format(DateTime.Now, "yyyy/MM/dd HH:mm:ss") & "', "
        tstri = tstri & " @id_usuario_modifica "
        tstri = tstri & " From   usuarios_tipo_permisos  "
        tstri = tstri & " Where  tipo_permiso not in     "
        tstri = tstri & " ( Select tipo_permiso from usuarios_permisos       "
        tstri = tstri & " Where  id_usuario              = @id_usuario         "
        tstri = tstri & " And    glb_usuario_hosting     = @hosting)  "

        ' Insert-from-select adds one row per missing type in a single statement; the NOT IN
        ' subquery keeps already-assigned types from being duplicated.
        rsk = New SqlCommand(tstri, Glb_cnnServer)
        rsk.Parameters.AddWithValue("@id_usuario", Trim(VarId_Usuario))
        rsk.Parameters.AddWithValue("@hosting", Trim(VarGlb_Usuario_hosting))
        rsk.Parameters.AddWithValue("@id_usuario_modifica", Trim(NetVariables.Glb_Id_Usuario))

        rsk.ExecuteNonQuery()
        rsk.Dispose()

        ActualizaListaPermisosUsuario = True

        Exit Function

ErrorFunction:
        ActualizaListaPermisosUsuario = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al inicializar permisos de usuario")

    End Function

    '======================================================================================
    '// Esta función nos verifica que texto
    '// Es más grande cuando se esta ordenando alguna columna
    '// en cualquier datgridview o listview de la aplicación
    '// La utiliza el SORT
    '======================================================================================
    Public Function CompareEx(s1 As Object, s2 As Object) As Integer

        ' Comparer for sorting grid or list text. Two numeric values compare as Doubles, so "9"
        ' sorts before "10", whereas plain text comparison would put "10" first. Any numeric value
        ' sorts before any non-numeric one. Two texts use String.Compare with the current culture.
        ' Any exception during the comparison yields 0, so the two items are treated as equal.
        Try
            Dim v1 As String = CType(s1, String)
            Dim v2 As String = CType(s2, String)

            ' The equality test runs late bound on the two Objects before any numeric check.
            If s1 = s2 Then Return 0

            Dim isNumeric1 As Boolean = IsNumeric(v1)
            Dim isNumeric2 As Boolean = IsNumeric(v2)

            If (isNumeric1 And isNumeric2) Then

                If Double.Parse(s1) > Double.Parse(s2) Then
                    Return 1
                ElseIf Double.Parse(s1) < Double.Parse(s2) Then
                    Return -1
                Else
                    Return 0
                End If

            ElseIf (isNumeric1 And Not isNumeric2) Then
                'Si un elemento es numérico siempre es menor que uno que no sea numérico
                Return -1
            ElseIf (Not isNumeric1 And isNumeric2) Then
                Return 1
            Else
                ' Culture-aware comparison, so accents and case follow the current culture's
                ' rules.
                Return String.Compare(s1, s2)
            End If

        Catch
        End Try

        Return 0

    End Function
    '=============================================================================================
    '//      Funcion que confirma que la conexión a la base de datos sea válida                ====
    '=============================================================================================
    Public Function ValidaConexion(l1 As String, l2 As String, l3 As String, l4 As String) As Boolean

        ' Builds a SQL Server connection string and stores it in NetVariables.Glb_ConStr: l1
        ' becomes the data source, l2 the user, l3 the password and l4 the catalog.
        ' MultipleActiveResultSets lets one connection keep more than one reader or command active
        ' at a time. No connection is opened here; the return value only reports that the built
        ' string is non-empty, which its fixed text already ensures.
        On Error GoTo ErrPalabras


        NetVariables.Glb_ConStr = "Data Source = " & l1 & ";" _
& " User Id = " & l2 & ";" _
& "Pwd =" & l3 & ";" _
& "Initial Catalog = " & l4 & ";" _
& "Persist Security Info    = True;      MultipleActiveResultSets = True;"

        If Len(Trim(NetVariables.Glb_ConStr)) > 0 Then
            Return True
        Else
            Return False
        End If

ErrPalabras:
        Return False
    End Function

    ''' <summary>
    ''' Grants or denies an account a set of rights on a directory by reading its access list,
    ''' setting one rule and writing the list back. SetAccessRule replaces the account's existing
    ''' rules of the same allow or deny type instead of adding beside them. The inheritance flags
    ''' together with NoPropagateInherit make the rule reach the directory's direct files and
    ''' subfolders but not deeper levels. Any failure, including a missing directory, is swallowed,
    ''' so the caller cannot tell whether the rule took effect.
    ''' </summary>
    Public Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, ByVal Rights As System.Security.AccessControl.FileSystemRights, ByVal ControlType As System.Security.AccessControl.AccessControlType)

        ' Create a new DirectoryInfo object.
        Try
            Dim dInfo As New DirectoryInfo(FileName)

            ' Get a DirectorySecurity object that represents the 
            ' current security settings.
            Dim dSecurity As System.Security.AccessControl.DirectorySecurity = dInfo.GetAccessControl()

            ' Set the FileSystemAccessRule in the security settings. 
            dSecurity.SetAccessRule(New System.Security.AccessControl.FileSystemAccessRule(Account,
                                                                                           Rights,
                                                                                           System.Security.AccessControl.InheritanceFlags.ContainerInherit Or
                                                                                           System.Security.AccessControl.InheritanceFlags.ObjectInherit,
                                                                                           System.Security.AccessControl.PropagationFlags.NoPropagateInherit,
                                                                                           ControlType))

            ' Set the new access settings.
            dInfo.SetAccessControl(dSecurity)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Decides whether the current user may open a form and sets four permission flags in
    ''' NetVariables. The flags reset to 0 first; a granted right is set to -1, the integer value of
    ''' True in Visual Basic. It returns True only when the form is registered as a 'WIN' form of
    ''' the current module. Every other path, including a form's first automatic registration and
    ''' any error, reaches the access-denied message and returns False.
    ''' </summary>
    Public Function TienePermiso(Forma As String, NombreForma As String) As Boolean

        '******************************
        '// Funcion para verificar los permisos del Usuario
        '******************************
        TienePermiso = False
        On Error GoTo ErrPermisos

        NetVariables.Glb_Permiso_Ins = 0
        NetVariables.Glb_Permiso_Con = 0
        NetVariables.Glb_Permiso_Mod = 0
        NetVariables.Glb_Permiso_Eli = 0
        Dim tstri As String
        Dim rsk As SqlCommand
        Dim Dtr() As DataRow
        Dim dr As DataRow

        tstri = " Select Forma,Descripcion  "
        tstri = tstri & " from Formas F "
        tstri = tstri & " Inner join Modulos M on f.Id_Modulo =M.Id_Modulo "
        ' The module id is concatenated into the SQL text; the form name goes in as a parameter.
        tstri = tstri & " Where M.Id_Modulo =" & NetVariables.Glb_Id_Modulo
        tstri = tstri & " And F.forma = @forma"
        tstri = tstri & " and F.Tipo='WIN'"

        rsk = New SqlCommand(tstri, Glb_cnnServer)
        rsk.Parameters.AddWithValue("@forma", If(Forma, ""))

        Dim rs As SqlDataReader
        rs = rsk.ExecuteReader

        If rs.HasRows Then
            While rs.Read
                ' Profiles other than INCLUYENTE take their rights from the in-memory access
                ' table; an INCLUYENTE profile gets all four rights without consulting it.
                If UCase(Trim(NetVariables.Glb_TipoPerfil)) <> "INCLUYENTE" Then
                    'Consultar la tabla de Detale de accesos
                    Dtr = NetVariables.Glb_dtAccesos_Perfil.Select("Forma ='" & Forma & "'")

                    ' No access row for this form means no rights: the reader is closed and
                    ' control jumps to the denial message.
                    If Dtr.Count <= 0 Then
                        TienePermiso = False
                        rs.Close()
                        GoTo ErrPermisos
                    Else
                        For Each dr In Dtr
                            ' Rights accumulate across matching rows, so any row granting a right
                            ' turns it on; no row turns one off.
                            If dr("InsertarDatos") = True Then
                                NetVariables.Glb_Permiso_Ins = -1

                            End If

                            If dr("LeerDatos") = True Then
                                NetVariables.Glb_Permiso_Con = -1
                            End If

                            If dr("ActualizarDatos") = True Then
                                NetVariables.Glb_Permiso_Mod = -1
                            End If

                            If dr("EliminarDatos") = True Then
                                NetVariables.Glb_Permiso_Eli = -1
                            End If
                        Next
                    End If
                Else
                    'En un Perfil Incluyente, todos los accesos son permitidos
                    NetVariables.Glb_Permiso_Ins = -1
                    NetVariables.Glb_Permiso_Con = -1
                    NetVariables.Glb_Permiso_Mod = -1
                    NetVariables.Glb_Permiso_Eli = -1
                End If
                rs.Close()
                ' Returns after the first row, so only one registration of the form in the module
                ' is consulted.
                Return True
            End While
        Else
            'Insertamos en la tabla de forma para tenerla registrada
            tstri = ""
            ' An unknown form is registered for the current module with estatus 1 and type 'WIN',
            ' so later calls find it; this call still ends at the denial message below.
            tstri = "INSERT INTO formas ("
            tstri = tstri & "forma, "
            tstri = tstri & "descripcion, "
            tstri = tstri & "id_modulo, "
            tstri = tstri & "estatus, "
            tstri = tstri & "tipo, "
            tstri = tstri & "id_usuario,"
            tstri = tstri & "Fum"
            tstri = tstri & ") VALUES ("
            tstri = tstri & "@forma, "
            tstri = tstri & "@descripcion,"
            tstri = tstri & NetVariables.Glb_Id_Modulo & ", "
            tstri = tstri & "1, "
            tstri = tstri & "'WIN', "
            tstri = tstri & "@usuario, "
            ' Date only, formatted on the client, for the Fum column.
            tstri = tstri & "'" & Format(DateTime.Now, "yyyy/MM/dd") & "'"
            tstri = tstri & ") "
            rsk = New SqlCommand(tstri, Glb_cnnServer)
            rsk.Parameters.AddWithValue("@forma", If(Forma, ""))
            rsk.Parameters.AddWithValue("@descripcion", If(NombreForma, ""))
            rsk.Parameters.AddWithValue("@usuario", If(NetVariables.Glb_Usuario, ""))
            ' Rows affected; zero or less means the form was not registered.
            NetVariables.RecAfe = rsk.ExecuteNonQuery
            If NetVariables.RecAfe <= 0 Then
                MsgBox("No se pudo insertar la forma" & Forma & " & modulo & " & NetVariables.Glb_Modulo,
                       MsgBoxStyle.Critical, "Error al insertar la forma")
            End If
        End If
        rs.Close()
        rs = Nothing

ErrPermisos:

        ' The message text is built from the user, profile, profile type, form and module names
        ' held in NetVariables.
        MsgBox("El usuario '" & NetVariables.Glb_Usuario & "'" & "Glb_cnnServerel perfil de seguridad '" & NetVariables.Glb_PerfilUsuario & "' tipo '" & NetVariables.Glb_TipoPerfil & "', No tiene acceso a la forma '" & Forma &
               "' del módulo '" & NetVariables.Glb_Modulo & "'. Consulte al administrador del Sistema o revise las seguridades establecidas en el módulo de 'CONTROL' buscando en Usuarios el perfil establecido y luego en la opción de Perfiles los niveles de seguridad de éste perfil.",
               MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Nivel de Seguridad para " & NetVariables.Glb_Usuario)

    End Function

    ''' <summary>
    ''' Asks WMI on the local machine ("." means this computer) for every network adapter with IP
    ''' enabled and returns a MAC address. Each pass of the loop overwrites the result, so the last
    ''' adapter WMI lists wins. With no such adapter the loop never runs and the function returns
    ''' Nothing. WMI is reached through late-bound GetObject, so this runs only on Windows.
    ''' </summary>
    Public Function ObtenerMac() As String

        Dim pc As String = "." 'Equipo
        For Each ni In GetObject(
            "winmgmts:{impersonationLevel=impersonate}!\\" & pc & "\root\cimv2").ExecQuery(
            "Select * from Win32_NetworkAdapterConfiguration where IPEnabled=TRUE")
            ObtenerMac = ni.MACAddress
        Next

    End Function

    ''' <summary>
    ''' Counts employees in Nom_Empleados whose NSS equals the trimmed input, across every company
    ''' because no company filter is applied. On failure it returns 0 after a message, the same
    ''' value as "not found".
    ''' </summary>
    Public Function ExisteNSS(NSS As String) As Integer

        On Error GoTo ErrExisteNSS

        Dim rs As SqlCommand
        Dim t As String

        t = ""
        t = t & " Select Count(*) As Registros  "
        t = t & " From Nom_Empleados             "
        t = t & " Where NSS = @nss"

        rs = New SqlCommand(t, Glb_cnnServer)
        rs.Parameters.AddWithValue("@nss", Trim(NSS))
        ExisteNSS = rs.ExecuteScalar
        Exit Function

ErrExisteNSS:
        ExisteNSS = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (ExisteNSS)")

    End Function

    Public Function NOM_SP_ABC_Nominas_Empleados(iOpc As Integer, dtTemp() As String) As String()

        Dim rs As SqlCommand
        Dim respuesta(4) As String

        On Error GoTo ErrRutina

        rs = New SqlCommand("NOM_SP_ABC_Nominas_Empleados", Glb_cnnServer)

        rs.CommandType = CommandType.StoredProcedure

        rs.Parameters.Add("@iOpcion", SqlDbType.Int)
        rs.Parameters("@iOpcion").Value = iOpc
        rs.Parameters("@iOpcion").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_empresa", SqlDbType.NVarChar, 25)
        ' Lookup by name tolerates the case difference from "@Id_empresa" as added above.
        rs.Parameters("@Id_Empresa").Value = dtTemp(0)
        rs.Parameters("@Id_Empresa").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Empleado", SqlDbType.Int)
        ' String values are converted to the declared Int, Money or Bit type when the command
        ' executes; text that does not convert raises an error handled at ErrRutina.
        rs.Parameters("@Id_Empleado").Value = dtTemp(1)
        rs.Parameters("@Id_Empleado").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Cve_empleado", SqlDbType.NVarChar, 20)
        rs.Parameters("@Cve_empleado").Value = dtTemp(2)
        rs.Parameters("@Cve_empleado").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Sexo", SqlDbType.NVarChar, 20)
        rs.Parameters("@Sexo").Value = dtTemp(3)
        rs.Parameters("@Sexo").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Nom", SqlDbType.NVarChar, 200)
        rs.Parameters("@Nom").Value = dtTemp(4)
        rs.Parameters("@Nom").Direction = ParameterDirection.Input

        rs.Parameters.Add("@App", SqlDbType.NVarChar, 50)
        rs.Parameters("@App").Value = dtTemp(5)
        rs.Parameters("@App").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Apm", SqlDbType.NVarChar, 50)
        rs.Parameters("@Apm").Value = dtTemp(6)
        rs.Parameters("@Apm").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CveDepto", SqlDbType.NVarChar, 50)
        rs.Parameters("@CveDepto").Value = dtTemp(7)
        rs.Parameters("@CveDepto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CveDeptoGasto", SqlDbType.NVarChar, 50)
        rs.Parameters("@CveDeptoGasto").Value = dtTemp(8)
        rs.Parameters("@CveDeptoGasto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Puesto", SqlDbType.Int)
        rs.Parameters("@Id_Puesto").Value = dtTemp(9)
        rs.Parameters("@Id_Puesto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Tipo", SqlDbType.NVarChar, 50)
        rs.Parameters("@Tipo").Value = dtTemp(10)
        rs.Parameters("@Tipo").Direction = ParameterDirection.Input

        rs.Parameters.Add("@FechaIngreso", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaIngreso").Value = dtTemp(11)
        rs.Parameters("@FechaIngreso").Direction = ParameterDirection.Input


        rs.Parameters.Add("@FechaBaja", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaBaja").Value = dtTemp(12)
        rs.Parameters("@FechaBaja").Direction = ParameterDirection.Input

        rs.Parameters.Add("@FechaNacimiento", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaNacimiento").Value = dtTemp(13)
        rs.Parameters("@FechaNacimiento").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SalarioDiarioInt", SqlDbType.Money)
        rs.Parameters("@SalarioDiarioInt").Value = dtTemp(14)
        rs.Parameters("@SalarioDiarioInt").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SueldoNominal", SqlDbType.Money)
        rs.Parameters("@SueldoNominal").Value = dtTemp(15)
        rs.Parameters("@SueldoNominal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SueldoReal", SqlDbType.Money)
        rs.Parameters("@SueldoReal").Value = dtTemp(16)
        rs.Parameters("@SueldoReal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@BancoNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@BancoNomina").Value = dtTemp(17)
        rs.Parameters("@BancoNomina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CuentaNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@CuentaNomina").Value = dtTemp(18)
        rs.Parameters("@CuentaNomina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TarjetaNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@TarjetaNomina").Value = dtTemp(19)
        rs.Parameters("@TarjetaNomina").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Clabe", SqlDbType.NVarChar, 30)
        rs.Parameters("@Clabe").Value = dtTemp(20)
        rs.Parameters("@Clabe").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Sucursal", SqlDbType.NVarChar, 20)
        rs.Parameters("@Id_Sucursal").Value = dtTemp(21)
        rs.Parameters("@Id_Sucursal").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Estatus", SqlDbType.NVarChar, 20)
        rs.Parameters("@Estatus").Value = dtTemp(22)
        rs.Parameters("@Estatus").Direction = ParameterDirection.Input

        rs.Parameters.Add("@NSS", SqlDbType.NVarChar, 20)
        rs.Parameters("@NSS").Value = dtTemp(23)
        rs.Parameters("@NSS").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Curp", SqlDbType.NVarChar, 25)
        rs.Parameters("@Curp").Value = dtTemp(24)
        rs.Parameters("@Curp").Direction = ParameterDirection.Input

        rs.Parameters.Add("@RFC", SqlDbType.NVarChar, 25)
        rs.Parameters("@RFC").Value = dtTemp(25)
        rs.Parameters("@RFC").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Direccion", SqlDbType.NVarChar, 250)
        rs.Parameters("@Direccion").Value = dtTemp(26)
        rs.Parameters("@Direccion").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Colonia", SqlDbType.NVarChar, 200)
        rs.Parameters("@Colonia").Value = dtTemp(27)
        rs.Parameters("@Colonia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Ciudad", SqlDbType.NVarChar, 150)
        rs.Parameters("@Ciudad").Value = dtTemp(28)
        rs.Parameters("@Ciudad").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Estado", SqlDbType.NVarChar, 150)
        rs.Parameters("@Estado").Value = dtTemp(29)
        rs.Parameters("@Estado").Direction = ParameterDirection.Input

        rs.Parameters.Add("@cPostal", SqlDbType.NVarChar, 10)
        rs.Parameters("@cPostal").Value = dtTemp(30)
        rs.Parameters("@cPostal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@eMail", SqlDbType.NVarChar, 100)
        rs.Parameters("@eMail").Value = dtTemp(31)
        rs.Parameters("@eMail").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TelOficina", SqlDbType.NVarChar, 15)
        rs.Parameters("@TelOficina").Value = dtTemp(32)
        rs.Parameters("@TelOficina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TelCel", SqlDbType.NVarChar, 15)
        rs.Parameters("@TelCel").Value = dtTemp(33)
        rs.Parameters("@TelCel").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TipoPago", SqlDbType.NVarChar, 25)
        rs.Parameters("@TipoPago").Value = dtTemp(34)
        rs.Parameters("@TipoPago").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bIFE", SqlDbType.Bit)
        rs.Parameters("@bIFE").Value = dtTemp(35)
        rs.Parameters("@bIFE").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bCURP", SqlDbType.Bit)
        rs.Parameters("@bCURP").Value = dtTemp(36)
        rs.Parameters("@bCURP").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bACTA", SqlDbType.Bit)
        rs.Parameters("@bACTA").Value = dtTemp(37)
        rs.Parameters("@bACTA").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bComprobante", SqlDbType.Bit)
        rs.Parameters("@bComprobante").Value = dtTemp(38)
        rs.Parameters("@bComprobante").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bOtros", SqlDbType.Bit)
        rs.Parameters("@bOtros").Value = dtTemp(39)
        rs.Parameters("@bOtros").Direction = ParameterDirection.Input

        rs.Parameters.Add("@tieneLicencia", SqlDbType.NVarChar, 2)
        rs.Parameters("@tieneLicencia").Value = dtTemp(40)
        rs.Parameters("@tieneLicencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@tipoLicencia", SqlDbType.NVarChar, 2)
        rs.Parameters("@tipoLicencia").Value = dtTemp(41)
        rs.Parameters("@tipoLicencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@licencia", SqlDbType.NVarChar, 25)
        rs.Parameters("@licencia").Value = dtTemp(42)
        rs.Parameters("@licencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Usuario", SqlDbType.NVarChar, 15)
        rs.Parameters("@Id_Usuario").Value = NetVariables.Glb_Usuario
        rs.Parameters("@Id_Usuario").Direction = ParameterDirection.Input

        rs.Parameters.Add("@iError", SqlDbType.Int)
        rs.Parameters("@iError").Direction = ParameterDirection.Output
        rs.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        rs.Parameters("@msg").Direction = ParameterDirection.Output

        rs.ExecuteNonQuery()
        ' Output parameters are read only after ExecuteNonQuery; the integer error code is stored
        ' as text.
        respuesta(0) = rs.Parameters("@iError").Value
        respuesta(1) = rs.Parameters("@msg").Value

        NOM_SP_ABC_Nominas_Empleados = respuesta
        rs = Nothing
        Exit Function

ErrRutina:

        rs = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "NOM_SP_ABC_Nominas_Empleados")

    End Function

    ''' <summary>
    ''' Same call pattern as NOM_SP_ABC_Nominas_Empleados, but for NOM_SP_ABC_Nom_Empleados, with a
    ''' country code added at position 30. That makes 44 positional values (indexes 0 through 43).
    ''' An array filled for the other procedure would shift every value from position 30 onward.
    ''' </summary>
    Public Function NOM_SP_ABC_Nom_Empleados(iOpc As Integer, dtTemp() As String) As String()

        Dim rs As SqlCommand
        Dim respuesta(4) As String

        On Error GoTo ErrRutina

        rs = New SqlCommand("NOM_SP_ABC_Nom_Empleados", Glb_cnnServer)

        rs.CommandType = CommandType.StoredProcedure

        rs.Parameters.Add("@iOpcion", SqlDbType.Int)
        rs.Parameters("@iOpcion").Value = iOpc
        rs.Parameters("@iOpcion").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_empresa", SqlDbType.NVarChar, 25)
        rs.Parameters("@Id_Empresa").Value = dtTemp(0)
        rs.Parameters("@Id_Empresa").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Empleado", SqlDbType.Int)
        rs.Parameters("@Id_Empleado").Value = dtTemp(1)
        rs.Parameters("@Id_Empleado").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Cve_empleado", SqlDbType.NVarChar, 20)
        rs.Parameters("@Cve_empleado").Value = dtTemp(2)
        rs.Parameters("@Cve_empleado").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Sexo", SqlDbType.NVarChar, 20)
        rs.Parameters("@Sexo").Value = dtTemp(3)
        rs.Parameters("@Sexo").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Nom", SqlDbType.NVarChar, 200)
        rs.Parameters("@Nom").Value = dtTemp(4)
        rs.Parameters("@Nom").Direction = ParameterDirection.Input

        rs.Parameters.Add("@App", SqlDbType.NVarChar, 50)
        rs.Parameters("@App").Value = dtTemp(5)
        rs.Parameters("@App").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Apm", SqlDbType.NVarChar, 50)
        rs.Parameters("@Apm").Value = dtTemp(6)
        rs.Parameters("@Apm").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CveDepto", SqlDbType.NVarChar, 50)
        rs.Parameters("@CveDepto").Value = dtTemp(7)
        rs.Parameters("@CveDepto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CveDeptoGasto", SqlDbType.NVarChar, 50)
        rs.Parameters("@CveDeptoGasto").Value = dtTemp(8)
        rs.Parameters("@CveDeptoGasto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Puesto", SqlDbType.Int)
        rs.Parameters("@Id_Puesto").Value = dtTemp(9)
        rs.Parameters("@Id_Puesto").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Tipo", SqlDbType.NVarChar, 50)
        rs.Parameters("@Tipo").Value = dtTemp(10)
        rs.Parameters("@Tipo").Direction = ParameterDirection.Input

        rs.Parameters.Add("@FechaIngreso", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaIngreso").Value = dtTemp(11)
        rs.Parameters("@FechaIngreso").Direction = ParameterDirection.Input


        rs.Parameters.Add("@FechaBaja", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaBaja").Value = dtTemp(12)
        rs.Parameters("@FechaBaja").Direction = ParameterDirection.Input

        rs.Parameters.Add("@FechaNacimiento", SqlDbType.NVarChar, 30)
        rs.Parameters("@FechaNacimiento").Value = dtTemp(13)
        rs.Parameters("@FechaNacimiento").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SalarioDiarioInt", SqlDbType.Money)
        rs.Parameters("@SalarioDiarioInt").Value = dtTemp(14)
        rs.Parameters("@SalarioDiarioInt").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SueldoNominal", SqlDbType.Money)
        rs.Parameters("@SueldoNominal").Value = dtTemp(15)
        rs.Parameters("@SueldoNominal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@SueldoReal", SqlDbType.Money)
        rs.Parameters("@SueldoReal").Value = dtTemp(16)
        rs.Parameters("@SueldoReal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@BancoNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@BancoNomina").Value = dtTemp(17)
        rs.Parameters("@BancoNomina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@CuentaNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@CuentaNomina").Value = dtTemp(18)
        rs.Parameters("@CuentaNomina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TarjetaNomina", SqlDbType.NVarChar, 30)
        rs.Parameters("@TarjetaNomina").Value = dtTemp(19)
        rs.Parameters("@TarjetaNomina").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Clabe", SqlDbType.NVarChar, 30)
        rs.Parameters("@Clabe").Value = dtTemp(20)
        rs.Parameters("@Clabe").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Sucursal", SqlDbType.NVarChar, 20)
        rs.Parameters("@Id_Sucursal").Value = dtTemp(21)
        rs.Parameters("@Id_Sucursal").Direction = ParameterDirection.Input


        rs.Parameters.Add("@Estatus", SqlDbType.NVarChar, 20)
        rs.Parameters("@Estatus").Value = dtTemp(22)
        rs.Parameters("@Estatus").Direction = ParameterDirection.Input

        rs.Parameters.Add("@NSS", SqlDbType.NVarChar, 20)
        rs.Parameters("@NSS").Value = dtTemp(23)
        rs.Parameters("@NSS").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Curp", SqlDbType.NVarChar, 25)
        rs.Parameters("@Curp").Value = dtTemp(24)
        rs.Parameters("@Curp").Direction = ParameterDirection.Input

        rs.Parameters.Add("@RFC", SqlDbType.NVarChar, 25)
        rs.Parameters("@RFC").Value = dtTemp(25)
        rs.Parameters("@RFC").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Direccion", SqlDbType.NVarChar, 250)
        rs.Parameters("@Direccion").Value = dtTemp(26)
        rs.Parameters("@Direccion").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Colonia", SqlDbType.NVarChar, 200)
        rs.Parameters("@Colonia").Value = dtTemp(27)
        rs.Parameters("@Colonia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Ciudad", SqlDbType.NVarChar, 150)
        rs.Parameters("@Ciudad").Value = dtTemp(28)
        rs.Parameters("@Ciudad").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Estado", SqlDbType.NVarChar, 150)
        rs.Parameters("@Estado").Value = dtTemp(29)
        rs.Parameters("@Estado").Direction = ParameterDirection.Input

        ' From here on every dtTemp index is one higher than in NOM_SP_ABC_Nominas_Empleados.
        rs.Parameters.Add("@c_Pais", SqlDbType.NVarChar, 10)
        rs.Parameters("@c_Pais").Value = dtTemp(30)
        rs.Parameters("@c_Pais").Direction = ParameterDirection.Input

        rs.Parameters.Add("@cPostal", SqlDbType.NVarChar, 10)
        rs.Parameters("@cPostal").Value = dtTemp(31)
        rs.Parameters("@cPostal").Direction = ParameterDirection.Input

        rs.Parameters.Add("@eMail", SqlDbType.NVarChar, 100)
        rs.Parameters("@eMail").Value = dtTemp(32)
        rs.Parameters("@eMail").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TelOficina", SqlDbType.NVarChar, 15)
        rs.Parameters("@TelOficina").Value = dtTemp(33)
        rs.Parameters("@TelOficina").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TelCel", SqlDbType.NVarChar, 15)
        rs.Parameters("@TelCel").Value = dtTemp(34)
        rs.Parameters("@TelCel").Direction = ParameterDirection.Input

        rs.Parameters.Add("@TipoPago", SqlDbType.NVarChar, 25)
        rs.Parameters("@TipoPago").Value = dtTemp(35)
        rs.Parameters("@TipoPago").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bIFE", SqlDbType.Bit)
        rs.Parameters("@bIFE").Value = dtTemp(36)
        rs.Parameters("@bIFE").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bCURP", SqlDbType.Bit)
        rs.Parameters("@bCURP").Value = dtTemp(37)
        rs.Parameters("@bCURP").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bACTA", SqlDbType.Bit)
        rs.Parameters("@bACTA").Value = dtTemp(38)
        rs.Parameters("@bACTA").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bComprobante", SqlDbType.Bit)
        rs.Parameters("@bComprobante").Value = dtTemp(39)
        rs.Parameters("@bComprobante").Direction = ParameterDirection.Input

        rs.Parameters.Add("@bOtros", SqlDbType.Bit)
        rs.Parameters("@bOtros").Value = dtTemp(40)
        rs.Parameters("@bOtros").Direction = ParameterDirection.Input

        rs.Parameters.Add("@tieneLicencia", SqlDbType.NVarChar, 2)
        rs.Parameters("@tieneLicencia").Value = dtTemp(41)
        rs.Parameters("@tieneLicencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@tipoLicencia", SqlDbType.NVarChar, 2)
        rs.Parameters("@tipoLicencia").Value = dtTemp(42)
        rs.Parameters("@tipoLicencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@licencia", SqlDbType.NVarChar, 25)
        rs.Parameters("@licencia").Value = dtTemp(43)
        rs.Parameters("@licencia").Direction = ParameterDirection.Input

        rs.Parameters.Add("@Id_Usuario", SqlDbType.NVarChar, 15)
        rs.Parameters("@Id_Usuario").Value = NetVariables.Glb_Usuario
        rs.Parameters("@Id_Usuario").Direction = ParameterDirection.Input

        rs.Parameters.Add("@iError", SqlDbType.Int)
        rs.Parameters("@iError").Direction = ParameterDirection.Output
        rs.Parameters.Add("@msg", SqlDbType.NVarChar, 250)
        rs.Parameters("@msg").Direction = ParameterDirection.Output

        rs.ExecuteNonQuery()
        ' Slot 0 carries the procedure's error code and slot 1 its message; callers read the
        ' outcome from these two.
        respuesta(0) = rs.Parameters("@iError").Value
        respuesta(1) = rs.Parameters("@msg").Value

        NOM_SP_ABC_Nom_Empleados = respuesta
        rs = Nothing
        Exit Function

ErrRutina:

        rs = Nothing
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Exclamation, "NOM_SP_ABC_Nom_Empleados")

    End Function

    '// Cierra la caja de espera en el hilo que la tiene, lo que acaba su ciclo (abortar un hilo dentro de
    '// su ciclo de ventanas tumba a Mono), y espera al hilo; lo aborta solo si no termina en 3 s
    Public Sub CierraCajaEnSuHilo(Hilo As Thread, Caja As Func(Of Form))
        ' First waits up to 5 s, polling every 50 ms, for the thread to create its form and window
        ' handle. Caja is called on each pass because the form is created later on the other
        ' thread. Example: a form ready after 200 ms ends the wait after about four polls. A
        ' thread that has already ended skips the whole wait.
        Dim Espera As Date = Date.Now.AddSeconds(5)
        While Hilo.IsAlive AndAlso (Caja() Is Nothing OrElse Not Caja().IsHandleCreated) AndAlso Date.Now < Espera
            Thread.Sleep(50)
        End While
        Dim Forma As Form = Caja()
        ' Invoke runs Close on the form's own thread and blocks until it returns; nothing is
        ' closed when the thread is gone or the form never got a handle.
        If Hilo.IsAlive AndAlso Forma IsNot Nothing AndAlso Forma.IsHandleCreated Then Forma.Invoke(New Delegado(Sub() Forma.Close()))
        If Not Hilo.Join(3000) Then Hilo.Abort()
    End Sub

    '// Suelta un objeto de Excel; solo un objeto COM lleva ReleaseComObject (lo demas queda al recolector)
    Public Sub LiberaObjetoCom(Objeto As Object)
        ' ReleaseComObject lowers the runtime wrapper's reference count by one, so an Excel object
        ' obtained more than once may need this call once per time it was obtained.
        If Runtime.InteropServices.Marshal.IsComObject(Objeto) Then Runtime.InteropServices.Marshal.ReleaseComObject(Objeto)
    End Sub

End Module

'=============================================================================================
'//  Variables globales del sistema: sesion, empresa, modulo, colores y parametros          ====
'//  Se llenan en el login (frmLogin.Login), al cambiar de empresa (Conexiones.DatosEmpresa) ====
'//  y al leer NetParametros (Conexiones.GlbNetParametros)                                   ====
'=============================================================================================
Module NetVariables

    '============================= CONEXION ===================================================
    Public Glb_ConStr As String = ""
    Public RecAfe As Integer

    '============================= USUARIO ====================================================
    Public Glb_Id_Usuario As String = ""
    ''' <summary>
    ''' Glb_Usuario is stamped on imported budget rows and on saved rest Saturdays.
    ''' </summary>
    Public Glb_Usuario As String = ""
    Public Glb_PerfilUsuario As String = ""
    Public Glb_TipoPerfil As String = ""
    Public Glb_GrupoUsuario As String = ""
    ''' <summary>
    ''' Nullable: Nothing means the login has no employee, so readers must check HasValue.
    ''' </summary>
    Public Glb_Id_Empleado_Logueado As Integer?
    Public Glb_Nombre_Empleado As String = ""
    Public Glb_chk_Log As Integer
    Public Glb_iSincronizaChecador As Integer
    Public Glb_dtAccesos_Perfil As DataTable
    Public Glb_Permiso_Ins As Integer
    Public Glb_Permiso_Con As Integer
    Public Glb_Permiso_Mod As Integer
    Public Glb_Permiso_Eli As Integer
    ''' <summary>
    ''' The text starts as "NO", the same value EsSupervisor returns for an unknown user or on
    ''' error.
    ''' </summary>
    Public Supervisor As String = "NO"
    Public BtnCancelar As Boolean

    '============================= CONTRASEÑA =================================================
    Public Glb_iRaibmac_ssap As Integer
    Public Glb_resu_ssap As String = ""
    Public Glb_muf_resu_ssap As String = ""
    Public Glb_Tlu_resu_ssap As String = ""
    Public appPwdUnique As String = ""

    '============================= EMPRESA ====================================================
    Public Glb_Id_Empresa As String = ""
    ''' <summary>
    ''' Company and branch keys are text. Queries such as those in FrmModalSabados trim them before
    ''' use.
    ''' </summary>
    Public Glb_Id_Sucursal As String = ""
    Public GLb_NombreEmpresa As String = ""
    Public Glb_Rfc_Empresa As String = ""
    Public Glb_Estatus_Empresa As String = ""
    Public Glb_CveTipoEmpresa As String = ""
    ''' <summary>
    ''' It starts as an empty array, not Nothing, so code can loop over it before it is filled.
    ''' </summary>
    Public Glb_TipoSucursales_RH As Object() = {}

    '============================= MODULO =====================================================
    Public Glb_Modulo As String = ""
    ''' <summary>
    ''' The module key is text, "0" until a module is chosen.
    ''' </summary>
    Public Glb_Id_Modulo As String = "0"
    ''' <summary>
    ''' The module colors are kept as hex text. BackBlackModulo below starts as Color.Empty until it
    ''' is set.
    ''' </summary>
    Public hexColorBackModulo As String = "#336984"
    Public hexColorForeModulo As String = "#424242"
    Public BackBlackModulo As Color
    Public ForeBlackModulo As Color = Color.Black

    '============================= PARAMETROS =================================================
    Public GlbRutaAccesoReportes As String = ""
    Public Glb_rutaImgLogo As String = ""
    Public Glb_sURL_TI_INC As String = ""
    Public Glb_iSincronizaArchivosRPT As Integer
    Public Glb_iSincronizaArchivosSAT As Integer
    Public Glb_iACTUALIZA_CONN_BD As Integer

    '============================= EMPRESA: SELLOS Y PAC (VOficina.TraeDatosEmpresa) =========
    Public Glb_Archivo_cer As String = ""
    Public Glb_Archivo_key As String = ""
    Public Glb_pass_Key As String = ""
    Public Glb_user_PAC As String = ""
    Public Glb_pwd_PAC As String = ""
    Public Glb_Ruta_GuardarFactXml As String = ""

    '============================= PROVEEDOR (VOficina.TraeDatosProveedor) ====================
    Public Glb_Proveedor As String = ""
    Public Glb_DireccionProveedor As String = ""
    Public Glb_NoExteriorProveedor As String = ""
    Public Glb_ColoniaProveedor As String = ""
    Public Glb_EntreCallesProveedor As String = ""
    Public Glb_CodigoPostalProveedor As String = ""
    Public Glb_CiudadProveedor As String = ""
    Public Glb_EstadoProveedor As String = ""
    Public Glb_PaisProveedor As String = ""

    '============================= PEDIDOS SIN INVENTARIO (frmPedidosSinInvRH y selectores) ==
    Public Glb_EstatusProveedor As String = ""
    Public Glb_RfcProveedor As String = ""
    Public Glb_CtaPro1 As String = ""
    Public Glb_CtaPro2 As String = ""
    Public Glb_CtaPro_dd As String = ""
    Public Glb_Ctactb_Gastos As String = ""
    Public Glb_Ctactb_Empleado As String = ""
    ''' <summary>
    ''' Plain Integer that defaults to 0, unlike the nullable Glb_Id_Empleado_Logueado.
    ''' </summary>
    Public Glb_Id_Empleado As Integer
    Public Glb_CtaCtbImpuesto As String = ""
    Public Glb_ConceptoImpuesto As String = ""
    Public Glb_TipoImpuesto As String = ""
    ''' <summary>
    ''' The tax percentage is stored as String, so arithmetic needs a conversion first.
    ''' </summary>
    Public Glb_Porc_Impuesto As String = ""
    Public NumCuentaContable As String = ""
    Public NomConceptoDetalle As String = ""
    Public GlbTipoPedido As String = ""
    Public Glb_DomicilioEmpresa As String = ""
    Public Glb_CiudadEdoPaisEmpresa As String = ""
    Public Glb_TelefonoEmpresa As String = ""
    Public Glb_Prefijo_Reporte As String = ""
    '// Liga de los correos de autorizacion de ordenes de compra y colores de sus botones
    Public GlbRUTA_LINK_AUT_ORDENCOMPRA As String = ""
    ''' <summary>
    ''' Hex defaults that apply until something assigns other colors.
    ''' </summary>
    Public Glb_BackColorActivoAuthMail As String = "#2E7D32"
    Public Glb_BackColorInactivoAuthMail As String = "#C62828"

    '============================= OFICINA (VOficina) =========================================
    Public Glb_ValidaPeriodo As Boolean
    ''' <summary>
    ''' Decimal totals that start at 0.
    ''' </summary>
    Public dTotal_OC_Sel As Decimal
    Public dImpRel_OC_Pagos_Sel As Decimal
    Public glb_iDiaHabil_Mes As Integer

End Module

'// Delegado sin parametros para ejecutar en el hilo de una forma (Invoke)
Public Delegate Sub Delegado()

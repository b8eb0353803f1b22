-- =============================================================================================
-- misaNix - esquema de la base de datos (T-SQL de SQL Server)
--
-- Tablas, tipos de tabla y procedimientos que lee y escribe el arranque del programa:
-- login (frmLogin.EstableceSql), modulo y accesos del perfil (Conexiones.ExisteModulo,
-- AccesosPerfil, TienePermiso, EvaluarAcciones), parametros (NetParametros, net_parametros),
-- empresas y sucursales (Conexiones.Carga_dt*, Rellenar_lista_empresas), cambio de contraseña
-- (frmCambiarContraseña), bitacora de eventos (RegistraEvento), bitacora de conexiones
-- (CTRL_SP_ACT_CNN_BD) y reloj checador (modSincronizaChecador).
--
-- Archivo en UTF-8 (la columna Contraseña lleva ñ): con sqlcmd, usar -f 65001.
-- Se corre en una base vacia, un lote tras otro (GO entre lotes).
-- =============================================================================================


-- =============================================================================================
--  Modulos y formas (menu y permisos)
-- =============================================================================================

-- Conexiones.ExisteModulo: Select Id_Modulo From Modulos Where Modulo = @Modulo And Estatus = 1
-- Sin columna Descripcion ni Forma: TienePermiso lee "Select Forma,Descripcion from Formas F
-- Inner join Modulos M" sin alias en esas columnas, y seria ambigua.
CREATE TABLE Modulos (
    Id_Modulo       INT IDENTITY(1,1) PRIMARY KEY,
    Modulo          NVARCHAR(100)  NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Una fila por pantalla de un modulo. Forma = nombre de la clase del formulario (MdiPrincipal
-- la crea por reflexion), Descripcion = texto del boton del menu, Grupo = panel del menu
-- (GENERAL, OPERACIONES, COMISIONES, REPORTES), Tipo 'WIN' = formulario de escritorio.
-- TienePermiso inserta (forma, descripcion, id_modulo, estatus, tipo, id_usuario, Fum) cuando la
-- forma no existe, con id_usuario = nombre del usuario.
CREATE TABLE Formas (
    Id_Forma        INT IDENTITY(1,1) PRIMARY KEY,
    Id_Modulo       INT            NOT NULL,
    Forma           NVARCHAR(100)  NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Grupo           NVARCHAR(50)   NOT NULL DEFAULT '',
    Tipo            NVARCHAR(10)   NOT NULL DEFAULT 'WIN',
    Orden           INT            NOT NULL DEFAULT 0,
    Estatus         INT            NOT NULL DEFAULT 1,
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO


-- =============================================================================================
--  Perfiles, grupos y usuarios
-- =============================================================================================

CREATE TABLE Gob_Perfiles (
    Id_Perfil       INT IDENTITY(1,1) PRIMARY KEY,
    Perfil          NVARCHAR(100)  NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Derechos de un perfil sobre una forma; banderas 1/0 (Conexiones.AccesosPerfil solo toma las
-- filas con LeerDatos = 1; VOficina.EvaluarAcciones compara con "1").
CREATE TABLE Gob_PerfilesDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Perfil       INT            NOT NULL,
    Id_Forma        INT            NOT NULL,
    InsertarDatos   INT            NOT NULL DEFAULT 0,
    ActualizarDatos INT            NOT NULL DEFAULT 0,
    EliminarDatos   INT            NOT NULL DEFAULT 0,
    LeerDatos       INT            NOT NULL DEFAULT 0
)
GO

CREATE TABLE Gob_Grupos (
    Id_Grupo        INT IDENTITY(1,1) PRIMARY KEY,
    Grupo           NVARCHAR(100)  NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Elementos de un grupo de usuarios: Tipo 'EMPRESA' con Elemento = Gob_Empresas.Id_Empresa
-- (Rellenar_lista_empresas lista las empresas del grupo del usuario).
CREATE TABLE Gob_GruposDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Grupo           NVARCHAR(100)  NOT NULL,
    Tipo            NVARCHAR(20)   NOT NULL,
    Elemento        NVARCHAR(100)  NOT NULL
)
GO

-- frmLogin.EstableceSql: Estatus 1 = ACTIVO, 0 = INACTIVO, otro = CANCELADO. Contraseña en
-- texto (se compara tal cual). fum_pass = fecha del ultimo cambio de contraseña (con mas dias
-- que VIGENCIA_PASS se pide cambiarla), ult_pass = contraseña anterior. Empleado =
-- Nom_Empleados.Id_Empleado del usuario. TipoPerfil 'INCLUYENTE' = todos los permisos en
-- TienePermiso. Nombre, Autoriza y EsVendedor los leen VOficina y frmPedidosSinInvRH.
CREATE TABLE Gob_Usuarios (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Usuario             NVARCHAR(100)  NOT NULL,
    Contraseña          NVARCHAR(100)  NOT NULL DEFAULT '',
    Nombre              NVARCHAR(200)  NOT NULL DEFAULT '',
    Correo              NVARCHAR(200)  NOT NULL DEFAULT '',
    Id_Perfil           INT            NOT NULL,
    Id_Grupo            INT            NOT NULL,
    TipoPerfil          NVARCHAR(50)   NOT NULL DEFAULT '',
    Estatus             INT            NOT NULL DEFAULT 1,
    Empleado            INT            NULL,
    Id_Empresa_Default  NVARCHAR(10)   NULL,
    Id_Sucursal_Default NVARCHAR(10)   NULL,
    fum_pass            DATETIME       NULL,
    ult_pass            NVARCHAR(100)  NULL,
    chk_Log             INT            NULL DEFAULT 0,
    Autoriza            NVARCHAR(2)    NOT NULL DEFAULT 'NO',
    EsVendedor          NVARCHAR(2)    NOT NULL DEFAULT 'NO'
)
GO


-- =============================================================================================
--  Empresas y sucursales
-- =============================================================================================

-- Conexiones.Carga_dtEmpresas / DatosEmpresa, Rellenar_lista_empresas (Estatus 'ACTIVO'),
-- VOficina.TraeDatosEmpresa (datos del CFDI), VOficina.DameClaveEmpresa (Clave, id_usuario).
CREATE TABLE Gob_Empresas (
    Id                      INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa              NVARCHAR(10)   NOT NULL,
    Empresa                 NVARCHAR(200)  NOT NULL DEFAULT '',
    Rfc                     NVARCHAR(13)   NOT NULL DEFAULT '',
    Clave                   NVARCHAR(10)   NOT NULL DEFAULT '',
    Estatus                 NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    Tipo_Empresa            NVARCHAR(10)   NOT NULL DEFAULT '',
    Ruta_Archivo_Cer        NVARCHAR(500)  NOT NULL DEFAULT '',
    Ruta_Archivo_Key        NVARCHAR(500)  NOT NULL DEFAULT '',
    Contrasenia             NVARCHAR(100)  NOT NULL DEFAULT '',
    User_Pac                NVARCHAR(100)  NOT NULL DEFAULT '',
    Password_PAC            NVARCHAR(100)  NOT NULL DEFAULT '',
    Url_Comprobantes_Cfdi   NVARCHAR(500)  NOT NULL DEFAULT '',
    Id_Usuario              NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Conexiones.Carga_dtSucursales; frmProrrateoConfig lee cve_Tipo = 1 y Estatus 'ACTIVO'.
-- Tipo 'Sucursal' o 'Coorporativo' (Glb_TipoSucursales_RH).
CREATE TABLE Gob_Sucursales (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Sucursal        NVARCHAR(200)  NOT NULL DEFAULT '',
    Tipo            NVARCHAR(50)   NOT NULL DEFAULT 'Sucursal',
    cve_Tipo        INT            NOT NULL DEFAULT 1,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO


-- =============================================================================================
--  Parametros
-- =============================================================================================

-- Parametros del sistema: frmLogin (VIGENCIA_PASS) y Conexiones.GlbNetParametros
-- (ACTUALIZA_CONN_BD, SINCRONIZA_ARCHIVOS_RPT, SINCRONIZA_ARCHIVOS_SAT, URL_TI_INC, RUTA_IMG_LOGO).
CREATE TABLE NetParametros (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Parametro       NVARCHAR(100)  NOT NULL,
    Valor           NVARCHAR(500)  NOT NULL DEFAULT '',
    Descripcion     NVARCHAR(500)  NOT NULL DEFAULT ''
)
GO

-- Parametros por usuario de hospedaje (glb_usuario_hosting, entero): Global_get_parametros los
-- lee (valor o valor2) y Global_revisa_parametros inserta los que falten en cada login.
CREATE TABLE net_parametros (
    id                  INT IDENTITY(1,1) PRIMARY KEY,
    parametro           NVARCHAR(100)  NOT NULL,
    valor               NVARCHAR(500)  NOT NULL DEFAULT '',
    valor2              NVARCHAR(500)  NOT NULL DEFAULT '',
    descripcion         NVARCHAR(500)  NOT NULL DEFAULT '',
    sistemas            NVARCHAR(500)  NOT NULL DEFAULT '',
    fum                 DATETIME       NULL,
    id_usuario          INT            NULL,
    glb_usuario_hosting INT            NOT NULL DEFAULT 0,
    id_empresa          NVARCHAR(10)   NOT NULL DEFAULT ''
)
GO


-- =============================================================================================
--  Bitacoras
-- =============================================================================================

-- Erp_funciones_variables_globales.RegistraEvento
CREATE TABLE registro_eventos (
    id                   INT IDENTITY(1,1) PRIMARY KEY,
    id_usuario           INT            NULL,
    fecha                DATETIME       NULL,
    evento               NVARCHAR(1000) NOT NULL DEFAULT '',
    tipo                 NVARCHAR(50)   NOT NULL DEFAULT '',
    sistema              NVARCHAR(100)  NOT NULL DEFAULT '',
    glb_nombre_equipo_pc NVARCHAR(200)  NOT NULL DEFAULT '',
    modulo               NVARCHAR(100)  NOT NULL DEFAULT '',
    glb_usuario_hosting  INT            NOT NULL DEFAULT 0
)
GO

-- Equipos que se conectan a la base: una fila por usuario, modulo y equipo, con la ultima
-- conexion (CTRL_SP_ACT_CNN_BD, cuando NetParametros ACTUALIZA_CONN_BD = 1).
CREATE TABLE Ctrl_Conexiones_BD (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Usuario         NVARCHAR(100)  NOT NULL,
    Modulo          NVARCHAR(100)  NOT NULL DEFAULT '',
    Equipo          NVARCHAR(200)  NOT NULL DEFAULT '',
    Ip              NVARCHAR(50)   NOT NULL DEFAULT '',
    Version         NVARCHAR(50)   NOT NULL DEFAULT '',
    Conexiones      INT            NOT NULL DEFAULT 1,
    Fecha_Primera   DATETIME       NOT NULL DEFAULT GETDATE(),
    Fecha_Ultima    DATETIME       NOT NULL DEFAULT GETDATE()
)
GO


-- =============================================================================================
--  Empleados (el login lee el nombre del empleado del usuario)
-- =============================================================================================

-- Solo las columnas que lee el arranque; las pantallas de empleados agregan las suyas.
CREATE TABLE Nom_Empleados (
    Id_Empleado     INT IDENTITY(1,1) PRIMARY KEY,
    Nombre          NVARCHAR(200)  NOT NULL DEFAULT ''
)
GO


-- =============================================================================================
--  Reloj checador
-- =============================================================================================

-- Relojes checadores por empresa. EstaSincronizado 1 = no se lee el reloj desde este programa
-- (solo se entrega al ERP web lo que ya esta en Nom_Check_In_Out).
CREATE TABLE Nom_Checadores (
    Id               INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa       NVARCHAR(10)   NOT NULL,
    Id_Checador      INT            NOT NULL,
    Descripcion      NVARCHAR(200)  NOT NULL DEFAULT '',
    Ip_Checador      NVARCHAR(50)   NOT NULL DEFAULT '',
    Puerto_Checador  INT            NOT NULL DEFAULT 4370,
    Pass_Checador    NVARCHAR(50)   NOT NULL DEFAULT '',
    EstaSincronizado INT            NOT NULL DEFAULT 0,
    Estatus          INT            NOT NULL DEFAULT 1,
    Ult_Lectura      DATETIME       NULL
)
GO

-- Relojes que sincroniza cada usuario al entrar (Id_Usuario = Gob_Usuarios.Usuario; el login
-- los cuenta en iSincronizaChecador).
CREATE TABLE Nom_Rel_Checador_Usuario (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Checador     INT            NOT NULL,
    Id_Usuario      NVARCHAR(100)  NOT NULL
)
GO

-- Marcadas bajadas de los relojes (NOM_SP_ImportarRegistroCheckInOut); modSincronizaChecador
-- las lee por Id_Checador y rango de FechayHora para mandarlas al ERP web.
CREATE TABLE Nom_Check_In_Out (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Checador     INT            NOT NULL,
    Id_Empleado     INT            NOT NULL,
    EnrollNumber    INT            NOT NULL,
    FechayHora      DATETIME       NOT NULL,
    Fecha           DATETIME       NOT NULL,
    Hora            NVARCHAR(5)    NOT NULL DEFAULT '',
    TipoAsistencia  INT            NOT NULL DEFAULT 0,
    Fum             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Marcadas que manda modSincronizaChecador (columnas en el orden de su DataTable:
-- Id_Empleado, EnrollNumber, FechayHora, Fecha, Hora, TipoAsistencia).
CREATE TYPE dbo.TipoRegistroCheckInOut AS TABLE (
    Id_Empleado     INT            NULL,
    EnrollNumber    INT            NULL,
    FechayHora      DATETIME       NULL,
    Fecha           DATETIME       NULL,
    Hora            NVARCHAR(5)    NULL,
    TipoAsistencia  INT            NULL
)
GO


-- =============================================================================================
--  Procedimientos
-- =============================================================================================

-- Registra la conexion de un equipo: suma una conexion a su fila (usuario, modulo, equipo) o
-- la crea. Lo llama Conexiones.CTRL_SP_ACT_CNN_BD al entrar.
CREATE PROCEDURE CTRL_SP_ACT_CNN_BD
    @Usuario NVARCHAR(100),
    @Modulo  NVARCHAR(100),
    @Equipo  NVARCHAR(200),
    @Ip      NVARCHAR(50),
    @Version NVARCHAR(50)
AS
BEGIN
    SET NOCOUNT ON

    IF EXISTS (SELECT 1 FROM Ctrl_Conexiones_BD
               WHERE Usuario = @Usuario AND Modulo = @Modulo AND Equipo = @Equipo)
    BEGIN
        UPDATE Ctrl_Conexiones_BD
           SET Ip = @Ip,
               Version = @Version,
               Conexiones = Conexiones + 1,
               Fecha_Ultima = GETDATE()
         WHERE Usuario = @Usuario AND Modulo = @Modulo AND Equipo = @Equipo
    END
    ELSE
    BEGIN
        INSERT INTO Ctrl_Conexiones_BD (Usuario, Modulo, Equipo, Ip, Version, Conexiones, Fecha_Primera, Fecha_Ultima)
        VALUES (@Usuario, @Modulo, @Equipo, @Ip, @Version, 1, GETDATE(), GETDATE())
    END
END
GO

-- Relojes checadores a sincronizar.
--   @iOpcion 1: todos los relojes activos.
--   @iOpcion 2 (la que manda el login): los relojes activos relacionados con @Usuario en
--               Nom_Rel_Checador_Usuario.
-- Columnas: Id_Empresa, Id_Checador, Ip_Checador, Puerto_Checador, Pass_Checador, EstaSincronizado.
CREATE PROCEDURE Nom_SP_TrerInformacionChecador
    @iOpcion INT,
    @Usuario NVARCHAR(100)
AS
BEGIN
    SET NOCOUNT ON

    IF @iOpcion = 1
    BEGIN
        SELECT C.Id_Empresa, C.Id_Checador, C.Ip_Checador, C.Puerto_Checador,
               C.Pass_Checador, C.EstaSincronizado
          FROM Nom_Checadores C
         WHERE C.Estatus = 1
         ORDER BY C.Id_Empresa, C.Id_Checador
    END
    ELSE
    BEGIN
        SELECT C.Id_Empresa, C.Id_Checador, C.Ip_Checador, C.Puerto_Checador,
               C.Pass_Checador, C.EstaSincronizado
          FROM Nom_Checadores C
         INNER JOIN Nom_Rel_Checador_Usuario R
                 ON R.Id_Empresa = C.Id_Empresa AND R.Id_Checador = C.Id_Checador
         WHERE R.Id_Usuario = @Usuario
           AND C.Estatus = 1
         ORDER BY C.Id_Empresa, C.Id_Checador
    END
END
GO

-- Guarda las marcadas leidas de un reloj. Una marcada ya guardada (misma empresa, reloj,
-- numero de registro y fecha-hora) no se repite, ni dentro del mismo lote. Deja la fecha de
-- la lectura en Nom_Checadores.Ult_Lectura.
CREATE PROCEDURE NOM_SP_ImportarRegistroCheckInOut
    @Registros   dbo.TipoRegistroCheckInOut READONLY,
    @Id_Empresa  NVARCHAR(10),
    @Id_Checador INT
AS
BEGIN
    SET NOCOUNT ON

    INSERT INTO Nom_Check_In_Out (Id_Empresa, Id_Checador, Id_Empleado, EnrollNumber,
                                  FechayHora, Fecha, Hora, TipoAsistencia, Fum)
    SELECT @Id_Empresa, @Id_Checador, ISNULL(MIN(R.Id_Empleado), R.EnrollNumber), R.EnrollNumber,
           R.FechayHora, ISNULL(MIN(R.Fecha), R.FechayHora), ISNULL(MIN(R.Hora), ''),
           ISNULL(MIN(R.TipoAsistencia), 0), GETDATE()
      FROM @Registros R
     WHERE R.EnrollNumber IS NOT NULL
       AND R.FechayHora IS NOT NULL
       AND NOT EXISTS (SELECT 1 FROM Nom_Check_In_Out C
                        WHERE C.Id_Empresa = @Id_Empresa
                          AND C.Id_Checador = @Id_Checador
                          AND C.EnrollNumber = R.EnrollNumber
                          AND C.FechayHora = R.FechayHora)
     GROUP BY R.EnrollNumber, R.FechayHora

    UPDATE Nom_Checadores
       SET Ult_Lectura = GETDATE()
     WHERE Id_Empresa = @Id_Empresa AND Id_Checador = @Id_Checador
END
GO

-- Cuentas de Azure Storage que lee ABC_Blobs_Perfil (fotos de los empleados).
CREATE SCHEMA azure
GO
CREATE TABLE azure.Conexiones (
    Id_Conexion    INT IDENTITY(1,1) PRIMARY KEY,
    NameAccount    NVARCHAR(100) NOT NULL,
    StorageAccount NVARCHAR(100) NOT NULL,
    AccessKey      NVARCHAR(200) NOT NULL,
    Estatus        INT NOT NULL DEFAULT 1
)
GO
CREATE PROCEDURE azure.ConsultaConexiones
    @nameAccount NVARCHAR(100),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    SET @iError = 0
    SET @msg = ''
    SELECT Id_Conexion, NameAccount, StorageAccount, AccessKey
      FROM azure.Conexiones
     WHERE NameAccount = @nameAccount AND Estatus = 1
END
GO


-- pedidos
-- =============================================================================================
--  Presupuesto de gastos (frmCargaPrespuestosGts, FrmLitrosPrespuestosGts, FrmImporteExcelGastos)
--  y pedidos sin inventario de nomina (frmPedidosSinInvRH y sus selectores)
-- =============================================================================================

-- Proveedores y acreedores (frmSelProveedor, TraeProveedor, ExisteProveedor). Estatus 'NORMAL'
-- es el unico con el que se captura un pedido.
CREATE TABLE Proveedores (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Proveedor       NVARCHAR(20)   NOT NULL,
    Nombre          NVARCHAR(200)  NOT NULL DEFAULT '',
    Tipo            NVARCHAR(20)   NOT NULL DEFAULT 'PROVEEDOR',
    Rfc             NVARCHAR(13)   NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'NORMAL',
    Email           NVARCHAR(200)  NOT NULL DEFAULT '',
    ctactb1         NVARCHAR(30)   NULL,
    ctactb2         NVARCHAR(30)   NULL,
    ctactb_dd       NVARCHAR(30)   NULL
)
GO

-- Encabezado del pedido (Tipo 'NOMINA' en frmPedidosSinInvRH). Estatus: Captura, Actualizad,
-- Cancelado, Eliminado. TempAutorizado/Confirmo: PENDIENTE, SI, NO (la autorizacion por correo).
CREATE TABLE Pedidos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Pedido          NVARCHAR(20)   NOT NULL,
    Folio           INT            NOT NULL DEFAULT 0,
    Tipo            NVARCHAR(20)   NOT NULL,
    Fecha           DATETIME       NOT NULL,
    Proveedor       NVARCHAR(20)   NOT NULL,
    Id_Cliente      NVARCHAR(20)   NULL,
    Solicita        NVARCHAR(100)  NOT NULL DEFAULT '',
    Depto           NVARCHAR(30)   NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'Captura',
    Id_Comprador    INT            NOT NULL DEFAULT 0,
    Observ1         NVARCHAR(500)  NOT NULL DEFAULT '',
    Observ2         NVARCHAR(500)  NOT NULL DEFAULT '',
    Formato         NVARCHAR(20)   NOT NULL DEFAULT '',
    Moneda          NVARCHAR(20)   NOT NULL DEFAULT 'PESOS',
    TCambio1        DECIMAL(18,4)  NOT NULL DEFAULT 1,
    AutoNumSuc      NVARCHAR(20)   NULL,
    Fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    Id_Usuario      NVARCHAR(20)   NOT NULL DEFAULT '',
    EstatusImp      NVARCHAR(2)    NOT NULL DEFAULT 'NO',
    CentroGastos    NVARCHAR(30)   NULL,
    LimiteCompras   NVARCHAR(20)   NOT NULL DEFAULT '',
    Articulos       DECIMAL(18,2)  NOT NULL DEFAULT 0,
    RecArticulos    DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Cantidad        DECIMAL(18,2)  NOT NULL DEFAULT 0,
    RecCantidad     DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Costo           DECIMAL(18,2)  NOT NULL DEFAULT 0,
    ImpIva          DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Subtotal        DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Impuestos       DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Impuestos_Ret   DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Total           DECIMAL(18,2)  NOT NULL DEFAULT 0,
    RecNeto         DECIMAL(18,2)  NOT NULL DEFAULT 0,
    RecCosto        DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Concepto_Gasto  NVARCHAR(200)  NULL,
    Poliza          NVARCHAR(25)   NULL,
    CPoliza         NVARCHAR(25)   NULL,
    TempAccion      NVARCHAR(20)   NULL,
    TempAutorizado  NVARCHAR(20)   NULL,
    Confirmo        NVARCHAR(20)   NULL,
    Id_Autorizacion INT            NOT NULL DEFAULT 0,
    Nomina_Id       INT            NULL
)
GO

-- Renglones de gasto del pedido: cuenta del concepto, sucursal, departamento y el empleado
-- como sublibro. Costo = importe, CostoNeto = importe + impuestos - retenciones.
CREATE TABLE PedidoServicios (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Pedido          NVARCHAR(20)   NOT NULL,
    Renglon         INT            NOT NULL,
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    ctactb_concepto NVARCHAR(30)   NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL DEFAULT '',
    Depto           NVARCHAR(30)   NULL,
    Costo           DECIMAL(18,2)  NOT NULL DEFAULT 0,
    CostoNeto       DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Impuestos       DECIMAL(18,2)  NULL,
    Retenciones     DECIMAL(18,2)  NULL,
    Sublibro        NVARCHAR(20)   NULL,
    ctactb_Sublibro NVARCHAR(30)   NULL,
    Nombre_Sublibro NVARCHAR(200)  NULL,
    Aplica_Imp      NVARCHAR(1)    NOT NULL DEFAULT 'N',
    Aplica_Ret      NVARCHAR(1)    NOT NULL DEFAULT 'N'
)
GO

-- Impuestos (Tipo_Imp 'A') y retenciones ('R') del pedido, en porcentaje
CREATE TABLE pedidosimpuestos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Pedido          NVARCHAR(20)   NOT NULL,
    ctactb_Imp      NVARCHAR(30)   NULL,
    Tipo_Imp        NVARCHAR(1)    NULL,
    Concepto        NVARCHAR(200)  NULL,
    Porc_Imp        DECIMAL(9,4)   NULL
)
GO

-- Pedidos de tienda (fuente del reporte resumido de pedidos)
CREATE TABLE PedidosTienda (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Pedido          NVARCHAR(20)   NOT NULL
)
GO

-- Solicitudes de pago, su relacion con los pedidos y los cheques pagados
CREATE TABLE solpago (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Movimiento      NVARCHAR(20)   NOT NULL,
    FormaPago       NVARCHAR(20)   NOT NULL DEFAULT '',
    Folio           NVARCHAR(20)   NOT NULL DEFAULT ''
)
GO
CREATE TABLE RelPedidoPagos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Pedido          NVARCHAR(20)   NOT NULL,
    Movimiento      NVARCHAR(20)   NOT NULL
)
GO
CREATE TABLE RelPedidoCheque (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Pedido          NVARCHAR(20)   NOT NULL,
    Cheque          NVARCHAR(20)   NOT NULL DEFAULT ''
)
GO

-- Catalogo de cuentas contables. Afectable 'SI' = se le cargan movimientos; Id_Empleado = la
-- cuenta de gastos es de ese empleado (NOM_SP_RegeneraCuentasGtosEmpleado la vuelve afectable).
CREATE TABLE CuentasCtb (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_CuentaCtb    NVARCHAR(30)   NOT NULL,
    Nombre          NVARCHAR(200)  NOT NULL DEFAULT '',
    Afectable       NVARCHAR(2)    NOT NULL DEFAULT 'SI',
    Id_Empleado     INT            NULL
)
GO

-- Afectaciones contables: que cuentas (prefijo Cuenta) puede usar cada tipo de pedido
-- (AfContable) y departamento (Clave); Clave4 'SI' = cuentas de gasto por empleado.
CREATE TABLE afcontable (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Clave           NVARCHAR(30)   NOT NULL,
    Cuenta          NVARCHAR(30)   NOT NULL,
    AfContable      NVARCHAR(20)   NOT NULL,
    Clave4          NVARCHAR(2)    NOT NULL DEFAULT 'NO'
)
GO

-- Tablas generales (tabla 'TIPOS_IMPUESTO': Clave = cuenta, Campo1 = empresa, Campo2 = tipo A/R,
-- Valor1 = porcentaje)
CREATE TABLE Tablas (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Tabla           NVARCHAR(50)   NOT NULL,
    Clave           NVARCHAR(30)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Campo1          NVARCHAR(50)   NULL,
    Campo2          NVARCHAR(50)   NULL,
    Valor1          DECIMAL(18,4)  NULL
)
GO

-- Direcciones de las sucursales de cada empresa (TraerDatosPedido toma de aqui la sucursal)
CREATE TABLE Gob_Rel_DirEmpSuc (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Direccion       NVARCHAR(200)  NOT NULL DEFAULT ''
)
GO

-- Departamentos que compran, por tipo de pedido; UsaSublibro 1 = sus renglones llevan empleado
CREATE TABLE DeptosCompra (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Depto           NVARCHAR(30)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Tipo            NVARCHAR(20)   NOT NULL,
    UsaSublibro     INT            NOT NULL DEFAULT 0,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Permisos especiales de los usuarios (ChecaPermisoDeUsuario, frmSupervisor,
-- CargaSupervisoresconPermiso: '<tipo>_<documento>' a quien se pide autorizacion)
CREATE TABLE Gob_Usuarios_Permisos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Usuario         NVARCHAR(100)  NOT NULL,
    Permiso         NVARCHAR(100)  NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Solicitudes de autorizacion (FrmComSolicitaAutorizacion); Estatus PENDIENTE hasta que
-- quien autoriza contesta desde la liga del correo
CREATE TABLE ComHistorialAutorizaciones (
    Id_Autorizacion  INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa       NVARCHAR(10)   NOT NULL DEFAULT '',
    Movimiento       NVARCHAR(20)   NOT NULL,
    Tabla            NVARCHAR(50)   NOT NULL,
    TipoAutorizacion NVARCHAR(50)   NOT NULL,
    Mensaje          NVARCHAR(1000) NOT NULL DEFAULT '',
    Solicita         INT            NULL,
    Id_Autoriza      INT            NULL,
    Autoriza         NVARCHAR(200)  NOT NULL DEFAULT '',
    DeptoAutoriza    NVARCHAR(50)   NOT NULL DEFAULT '',
    Estatus          NVARCHAR(20)   NOT NULL DEFAULT 'PENDIENTE',
    Fecha            DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Renglones de las polizas contables (frmVerCtbPoliza)
CREATE TABLE CtbPolizasDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Poliza          NVARCHAR(25)   NOT NULL,
    Renglon         INT            NOT NULL,
    Id_CuentaCtb    NVARCHAR(30)   NOT NULL,
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    Cargo           DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Abono           DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- borrowed: Nom_Rel_Emp_Emp (owner empleados): Id_Empleado, Id_Empresa, Estatus
CREATE TABLE Nom_Rel_Emp_Emp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO
-- borrowed: Nom_DeptoGastos (owner empleados): Cve_Depto, Descripcion, ctactbGastos
CREATE TABLE Nom_DeptoGastos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto       NVARCHAR(20)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    ctactbGastos    NVARCHAR(30)   NOT NULL DEFAULT ''
)
GO
-- borrowed: Nom_Empleados (owner empleados): Estatus, Tipo, s_Empleado, ctactb_empleado, Cve_DeptoGasto
ALTER TABLE Nom_Empleados ADD Estatus NVARCHAR(20) NOT NULL DEFAULT 'ACTIVO'
GO
ALTER TABLE Nom_Empleados ADD Tipo NVARCHAR(20) NULL
GO
ALTER TABLE Nom_Empleados ADD s_Empleado NVARCHAR(20) NULL
GO
ALTER TABLE Nom_Empleados ADD ctactb_empleado NVARCHAR(30) NULL
GO
ALTER TABLE Nom_Empleados ADD Cve_DeptoGasto NVARCHAR(20) NULL
GO

-- borrowed: Nom_NominasMicrosip (owner nomina; the name and columns that prorrateo's
-- NOM_SP_ListaNominasMicrosip reads): Id_Empresa, NOMINA_ID, FECHA_PAGO, TIPO_NOM, DIAS_PERIODO,
-- EMPLEADO_ID, NATURALEZA (P/D), IMPORTE
CREATE TABLE Nom_NominasMicrosip (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    NOMINA_ID       INT            NOT NULL,
    FECHA_PAGO      DATETIME       NOT NULL,
    TIPO_NOM        NVARCHAR(5)    NOT NULL DEFAULT 'N',
    DIAS_PERIODO    INT            NOT NULL DEFAULT 0,
    EMPLEADO_ID     INT            NOT NULL,
    NATURALEZA      NVARCHAR(5)    NOT NULL DEFAULT 'P',
    IMPORTE         DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- Tipos de las tablas que reciben los procedimientos de pedidos (columnas en el orden de las
-- DataTable de frmPedidosSinInvRH)
CREATE TYPE dbo.TipoDetallePedidoSinInv AS TABLE (
    Pedido          NVARCHAR(20),
    Renglon         INT,
    ctactb_concepto NVARCHAR(30),
    sucursal        NVARCHAR(10),
    departamento    NVARCHAR(30),
    concepto        NVARCHAR(200),
    Importe         FLOAT,
    Impuestos       FLOAT,
    Retenciones     FLOAT,
    Subtotal        FLOAT,
    Sublibro        NVARCHAR(20),
    ctactb_Sublibro NVARCHAR(30),
    Nombre_Sublibro NVARCHAR(200),
    Aplica_Imp      NVARCHAR(1),
    Aplica_Ret      NVARCHAR(1)
)
GO
CREATE TYPE dbo.TipoImpuestosPedido AS TABLE (
    Pedido          NVARCHAR(20),
    ctactb_Imp      NVARCHAR(30),
    Tipo            NVARCHAR(1),
    Concepto        NVARCHAR(200),
    Porc_Impuesto   DECIMAL(9,4)
)
GO
CREATE TYPE dbo.TipoDetalleOCNomina AS TABLE (
    Ren             INT,
    Depto           NVARCHAR(30),
    Sucursal        NVARCHAR(10),
    Descripcion     NVARCHAR(200),
    SubLibro        INT,
    Empleado        NVARCHAR(200),
    Importe         DECIMAL(18,2),
    Impuestos       DECIMAL(18,2),
    Retenciones     DECIMAL(18,2),
    Subtotal        DECIMAL(18,2),
    Aplica_Imp      NVARCHAR(1),
    Aplica_Ret      NVARCHAR(1)
)
GO

-- Alta del encabezado: folio consecutivo por empresa, pedido = sucursal + folio a 6 digitos
CREATE PROCEDURE PRO_SP_InsertaPedidosCompras
    @Id_Empresa   NVARCHAR(10),
    @Id_Sucursal  NVARCHAR(10),
    @Tipo         NVARCHAR(20),
    @Fecha        DATETIME,
    @Proveedor    NVARCHAR(20),
    @Id_Cliente   NVARCHAR(20),
    @Id_Comprador INT,
    @CentroGastos NVARCHAR(30),
    @Id_Usuario   NVARCHAR(20),
    @Solicita     NVARCHAR(100),
    @Formato      NVARCHAR(20),
    @Observ1      NVARCHAR(500),
    @Observ2      NVARCHAR(500),
    @Moneda       NVARCHAR(20),
    @TCambio      DECIMAL(18,4),
    @Pedido       NVARCHAR(20) OUTPUT,
    @iError       INT OUTPUT,
    @msg          NVARCHAR(500) OUTPUT
AS
BEGIN
    DECLARE @Folio INT
    SELECT @Folio = ISNULL(MAX(Folio), 0) + 1 FROM Pedidos WHERE Id_Empresa = @Id_Empresa
    SET @Pedido = @Id_Sucursal + RIGHT('000000' + CAST(@Folio AS NVARCHAR(10)), 6)
    INSERT INTO Pedidos (Id_Empresa, Id_Sucursal, Pedido, Folio, Tipo, Fecha, Proveedor, Id_Cliente, Solicita, Estatus,
                         Id_Comprador, Observ1, Observ2, Formato, Moneda, TCambio1, Fum, Id_Usuario, EstatusImp,
                         CentroGastos, TempAccion, TempAutorizado, Confirmo, Id_Autorizacion)
    VALUES (@Id_Empresa, @Id_Sucursal, @Pedido, @Folio, @Tipo, @Fecha, @Proveedor, @Id_Cliente, @Solicita, 'Captura',
            @Id_Comprador, @Observ1, @Observ2, @Formato, @Moneda, @TCambio, GETDATE(), @Id_Usuario, 'NO',
            @CentroGastos, '', 'PENDIENTE', 'PENDIENTE', 0)
    SET @iError = 0
    SET @msg = ''
END
GO

-- Cambios al encabezado
CREATE PROCEDURE PRO_SP_ModificaPedidosCompras
    @Id_Empresa   NVARCHAR(10),
    @Id_Sucursal  NVARCHAR(10),
    @Proveedor    NVARCHAR(20),
    @Fecha        DATETIME,
    @CentroGastos NVARCHAR(30),
    @Id_Usuario   NVARCHAR(20),
    @Observ1      NVARCHAR(500),
    @Moneda       NVARCHAR(20),
    @TCambio      DECIMAL(18,4),
    @Pedido       NVARCHAR(20),
    @iError       INT OUTPUT,
    @msg          NVARCHAR(500) OUTPUT
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido)
    BEGIN
        SET @iError = 1
        SET @msg = 'El pedido ' + @Pedido + ' no existe'
        RETURN
    END
    UPDATE Pedidos
       SET Proveedor = @Proveedor, Fecha = @Fecha, CentroGastos = @CentroGastos, Observ1 = @Observ1,
           Moneda = @Moneda, TCambio1 = @TCambio, Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Reemplaza renglones e impuestos del pedido y recalcula sus totales; el departamento del
-- pedido es el de su primer renglon
CREATE PROCEDURE PRO_SP_ModificaDetallePedidosSinInv
    @Detalle     dbo.TipoDetallePedidoSinInv READONLY,
    @Impuestos   dbo.TipoImpuestosPedido READONLY,
    @Pedido      NVARCHAR(20),
    @Id_Empresa  NVARCHAR(10),
    @Id_Usuario  NVARCHAR(20),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    DELETE FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    INSERT INTO PedidoServicios (Id_Empresa, Pedido, Renglon, Concepto, ctactb_concepto, Id_Sucursal, Depto, Costo, CostoNeto,
                                 Impuestos, Retenciones, Sublibro, ctactb_Sublibro, Nombre_Sublibro, Aplica_Imp, Aplica_Ret)
    SELECT @Id_Empresa, @Pedido, Renglon, ISNULL(concepto, ''), ctactb_concepto, ISNULL(sucursal, ''), departamento, Importe, Subtotal,
           Impuestos, Retenciones, Sublibro, ctactb_Sublibro, Nombre_Sublibro, ISNULL(Aplica_Imp, 'N'), ISNULL(Aplica_Ret, 'N')
      FROM @Detalle
    DELETE FROM pedidosimpuestos WHERE Pedido = @Pedido
    INSERT INTO pedidosimpuestos (Pedido, ctactb_Imp, Tipo_Imp, Concepto, Porc_Imp)
    SELECT @Pedido, ctactb_Imp, Tipo, Concepto, Porc_Impuesto FROM @Impuestos
    UPDATE Pedidos
       SET Articulos = (SELECT COUNT(*) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Cantidad = (SELECT COUNT(*) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Subtotal = (SELECT ISNULL(SUM(Costo), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Impuestos = (SELECT ISNULL(SUM(Impuestos), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Impuestos_Ret = (SELECT ISNULL(SUM(Retenciones), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Total = (SELECT ISNULL(SUM(CostoNeto), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Depto = ISNULL((SELECT TOP 1 Depto FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido ORDER BY Renglon), Depto),
           Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Borra un pedido en captura (queda con estatus Eliminado y sale del indice)
CREATE PROCEDURE PRO_SP_EliminaPedidosCompras
    @Id_Empresa  NVARCHAR(10),
    @Id_Sucursal NVARCHAR(10),
    @Pedido      NVARCHAR(20),
    @Id_Usuario  NVARCHAR(20),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido AND Estatus = 'Captura')
    BEGIN
        SET @iError = 1
        SET @msg = 'Solo se elimina un pedido en captura'
        RETURN
    END
    UPDATE Pedidos SET Estatus = 'Eliminado', Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Cancela un pedido que no este cancelado ni eliminado
CREATE PROCEDURE PRO_SP_CancelaPedidosCompras
    @Id_Empresa  NVARCHAR(10),
    @Id_Sucursal NVARCHAR(10),
    @Pedido      NVARCHAR(20),
    @Id_Usuario  NVARCHAR(20),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido AND Estatus NOT IN ('Cancelado', 'Eliminado'))
    BEGIN
        SET @iError = 1
        SET @msg = 'El pedido ' + @Pedido + ' no se puede cancelar'
        RETURN
    END
    UPDATE Pedidos SET Estatus = 'Cancelado', Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Actualiza (pasa a orden) un pedido en captura ya autorizado
CREATE PROCEDURE PRO_SP_ActualizaPedidosComprasSinInv
    @Id_Empresa  NVARCHAR(10),
    @Id_Sucursal NVARCHAR(10),
    @Pedido      NVARCHAR(20),
    @Id_Usuario  NVARCHAR(20),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    IF NOT EXISTS (SELECT 1 FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido AND Estatus = 'Captura' AND TempAutorizado = 'SI')
    BEGIN
        SET @iError = 1
        SET @msg = 'El pedido ' + @Pedido + ' no esta en captura o no esta autorizado'
        RETURN
    END
    UPDATE Pedidos SET Estatus = 'Actualizad', Formato = 'ORDEN', TempAccion = '', Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Solicitud de autorizacion: la registra pendiente y la liga al pedido
CREATE PROCEDURE COM_SP_InsertaHistorialAutorizaciones
    @Movimiento       NVARCHAR(20),
    @Tabla            NVARCHAR(50),
    @Mensaje          NVARCHAR(1000),
    @TipoAutorizacion NVARCHAR(50),
    @Solicita         INT,
    @Autoriza         INT,
    @DeptoAutoriza    NVARCHAR(50),
    @Id_Empresa       NVARCHAR(10),
    @Id_Autorizacion  INT OUTPUT,
    @iError           INT OUTPUT,
    @msg              NVARCHAR(500) OUTPUT
AS
BEGIN
    INSERT INTO ComHistorialAutorizaciones (Id_Empresa, Movimiento, Tabla, TipoAutorizacion, Mensaje, Solicita, Id_Autoriza, Autoriza, DeptoAutoriza)
    SELECT @Id_Empresa, @Movimiento, @Tabla, @TipoAutorizacion, @Mensaje, @Solicita, @Autoriza, Nombre, @DeptoAutoriza
      FROM Gob_Usuarios WHERE Id = @Autoriza
    SELECT @Id_Autorizacion = MAX(Id_Autorizacion) FROM ComHistorialAutorizaciones WHERE Movimiento = @Movimiento AND Tabla = @Tabla
    IF @Tabla = 'Pedidos'
        UPDATE Pedidos SET Id_Autorizacion = @Id_Autorizacion WHERE Id_Empresa = @Id_Empresa AND Pedido = @Movimiento
    SET @iError = 0
    SET @msg = ''
END
GO

-- Vuelve afectables las cuentas de gastos depuradas de un empleado; @Cuentas = cuantas
CREATE PROCEDURE NOM_SP_RegeneraCuentasGtosEmpleado
    @Id_Empleado INT,
    @Id_Empresa  NVARCHAR(10),
    @Cuentas     INT OUTPUT
AS
BEGIN
    SELECT @Cuentas = COUNT(*) FROM CuentasCtb WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado AND Afectable = 'NO'
    UPDATE CuentasCtb SET Afectable = 'SI' WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado AND Afectable = 'NO'
END
GO

-- Carga en la orden de RH (en captura) la nomina de Microsip @Nomina_Id: reemplaza sus renglones
-- con uno por empleado (neto = percepciones - deducciones) a su cuenta de sueldos
-- (<cuenta de gastos de su departamento>.01.<s_Empleado>) y deja la nomina en la orden.
CREATE PROCEDURE NOM_SP_CargaDetallePedidosMicrosipRH
    @Id_Empresa  NVARCHAR(10),
    @Pedido      NVARCHAR(20),
    @Nomina_Id   INT,
    @Id_Usuario  NVARCHAR(20),
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    DECLARE @Id_Sucursal NVARCHAR(10)
    SELECT @Id_Sucursal = Id_Sucursal FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido AND Estatus = 'Captura'
    IF @Id_Sucursal IS NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'La orden ' + @Pedido + ' no existe o no esta en captura'
        RETURN
    END
    IF NOT EXISTS (SELECT 1 FROM Nom_NominasMicrosip WHERE Id_Empresa = @Id_Empresa AND NOMINA_ID = @Nomina_Id)
    BEGIN
        SET @iError = 1
        SET @msg = 'La nomina ' + CAST(@Nomina_Id AS NVARCHAR(10)) + ' no esta importada de Microsip'
        RETURN
    END
    DELETE FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    INSERT INTO PedidoServicios (Id_Empresa, Pedido, Renglon, Concepto, ctactb_concepto, Id_Sucursal, Depto, Costo, CostoNeto,
                                 Impuestos, Retenciones, Sublibro, ctactb_Sublibro, Nombre_Sublibro, Aplica_Imp, Aplica_Ret)
    SELECT @Id_Empresa, @Pedido, ROW_NUMBER() OVER (ORDER BY M.EMPLEADO_ID), 'NOMINA MICROSIP ' + CAST(@Nomina_Id AS NVARCHAR(10)),
           ISNULL(G.ctactbGastos, '') + '.01.' + ISNULL(E.s_Empleado, ''), @Id_Sucursal, ISNULL(G.Descripcion, ''),
           SUM(CASE WHEN M.NATURALEZA = 'P' THEN M.IMPORTE ELSE -M.IMPORTE END),
           SUM(CASE WHEN M.NATURALEZA = 'P' THEN M.IMPORTE ELSE -M.IMPORTE END),
           0, 0, CAST(M.EMPLEADO_ID AS NVARCHAR(20)), ISNULL(E.ctactb_empleado, ''), ISNULL(E.Nombre, ''), 'N', 'N'
      FROM Nom_NominasMicrosip M
      LEFT JOIN Nom_Empleados E ON E.Id_Empleado = M.EMPLEADO_ID
      LEFT JOIN Nom_DeptoGastos G ON G.Cve_Depto = E.Cve_DeptoGasto
     WHERE M.Id_Empresa = @Id_Empresa AND M.NOMINA_ID = @Nomina_Id
     GROUP BY M.EMPLEADO_ID, E.s_Empleado, E.ctactb_empleado, E.Nombre, G.ctactbGastos, G.Descripcion
    UPDATE Pedidos
       SET Articulos = (SELECT COUNT(*) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Cantidad = (SELECT COUNT(*) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Subtotal = (SELECT ISNULL(SUM(Costo), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Impuestos = 0, Impuestos_Ret = 0,
           Total = (SELECT ISNULL(SUM(CostoNeto), 0) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido),
           Nomina_Id = @Nomina_Id, Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    SET @iError = 0
    SET @msg = ''
END
GO

-- Detalle de la orden de nomina para exportar a Excel
CREATE PROCEDURE dbo.Exporta_DetalleOC_Nomina
    @Tabla dbo.TipoDetalleOCNomina READONLY
AS
BEGIN
    SELECT Ren AS Renglon, Depto, Sucursal, Descripcion AS Concepto, SubLibro AS Empleado, Empleado AS Nombre,
           Importe, Impuestos, Retenciones, Subtotal, Aplica_Imp, Aplica_Ret
      FROM @Tabla
     ORDER BY Ren
END
GO

-- Presupuesto de gastos por ejercicio: un renglon por clave (Para = empleado o sucursal, segun
-- Agrupacion) y concepto (Subcuenta = cuenta contable), con los doce importes. Autorizacion 1 =
-- autorizado: ya no se cambia desde la carga.
CREATE SCHEMA gto
GO
CREATE TABLE gto.PresupuestoGastos (
    Id          INT IDENTITY(1,1) PRIMARY KEY,
    Agrupacion  NVARCHAR(20)   NOT NULL,
    Para        NVARCHAR(20)   NOT NULL,
    Subcuenta   NVARCHAR(30)   NOT NULL,
    Ejercicio   INT            NOT NULL,
    Enero_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Febrero_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Marzo_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Abril_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Mayo_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Junio_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Julio_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Agosto_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Septiembre_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Octubre_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Noviembre_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Diciembre_Importe DECIMAL(18,2) NOT NULL DEFAULT 0,
    Autorizacion INT           NOT NULL DEFAULT 0,
    Id_usuario  NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum         DATETIME       NOT NULL DEFAULT GETDATE()
)
GO
-- Litros presupuestados por empleado y mes
CREATE TABLE gto.LitrosPresupuesto (
    Id          INT IDENTITY(1,1) PRIMARY KEY,
    Ejercicio   INT            NOT NULL,
    Empleado    NVARCHAR(20)   NOT NULL,
    Mes         INT            NOT NULL,
    Litros      DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO
-- Botones de exportar/importar por usuario: 0 ninguno, 1 exportar, 2 los dos, 3 importar
CREATE TABLE gto.PermisosGastos (
    Id          INT IDENTITY(1,1) PRIMARY KEY,
    Usuario     NVARCHAR(100)  NOT NULL,
    Permiso     INT            NOT NULL DEFAULT 0
)
GO
CREATE TYPE gto.TipoPresupuestoGastos AS TABLE (
    Agrupacion  NVARCHAR(20),
    Subcuenta   NVARCHAR(30),
    Para        NVARCHAR(20),
    Ejercicio   INT,
    Enero_Importe DECIMAL(18,2),
    Febrero_Importe DECIMAL(18,2),
    Marzo_Importe DECIMAL(18,2),
    Abril_Importe DECIMAL(18,2),
    Mayo_Importe DECIMAL(18,2),
    Junio_Importe DECIMAL(18,2),
    Julio_Importe DECIMAL(18,2),
    Agosto_Importe DECIMAL(18,2),
    Septiembre_Importe DECIMAL(18,2),
    Octubre_Importe DECIMAL(18,2),
    Noviembre_Importe DECIMAL(18,2),
    Diciembre_Importe DECIMAL(18,2),
    Id_usuario  NVARCHAR(100),
    Fum         DATETIME,
    Autorizacion INT
)
GO
CREATE TYPE gto.TipoMesesLitros AS TABLE (
    Campo1 NVARCHAR(100),
    Campo2 NVARCHAR(100),
    Campo3 NVARCHAR(100),
    Campo4 NVARCHAR(100),
    Campo5 NVARCHAR(100)
)
GO

-- Plantilla de carga. @Opc 2: claves de sucursal; 3: claves de empleado (col 1 = litros del
-- año, el boton de litros); 4: detalle de la clave @Detalle (@Agrupa 3 = 30 columnas con
-- litros, 2 = 17), con Autorizar y Color (C = por cargar, A = autorizado).
CREATE PROCEDURE [gto].[ConsultaPlantillaCarga_v2]
    @Usuario   NVARCHAR(100),
    @Ejercicio INT,
    @Opc       INT,
    @Agrupa    INT,
    @EmpSuc    NVARCHAR(100),
    @Concepto  NVARCHAR(100),
    @Detalle   NVARCHAR(100)
AS
BEGIN
    IF @Opc = 2
        SELECT P.Para AS Sucursal, MAX(ISNULL(S.Sucursal, '')) AS Nombre, COUNT(*) AS Conceptos,
               SUM(P.Enero_Importe + P.Febrero_Importe + P.Marzo_Importe + P.Abril_Importe + P.Mayo_Importe + P.Junio_Importe + P.Julio_Importe + P.Agosto_Importe + P.Septiembre_Importe + P.Octubre_Importe + P.Noviembre_Importe + P.Diciembre_Importe) AS Total
          FROM gto.PresupuestoGastos P
          LEFT JOIN Gob_Sucursales S ON S.Id_Sucursal = P.Para
         WHERE P.Agrupacion = 'Sucursal' AND P.Ejercicio = @Ejercicio
           AND P.Para LIKE '%' + ISNULL(@EmpSuc, '') + '%' AND P.Subcuenta LIKE '%' + ISNULL(@Concepto, '') + '%'
         GROUP BY P.Para
         ORDER BY P.Para
    ELSE IF @Opc = 3
        SELECT P.Para AS Empleado,
               ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = @Ejercicio AND L.Empleado = P.Para), 0) AS Litros,
               MAX(ISNULL(E.Nombre, '')) AS Nombre, COUNT(*) AS Conceptos,
               SUM(P.Enero_Importe + P.Febrero_Importe + P.Marzo_Importe + P.Abril_Importe + P.Mayo_Importe + P.Junio_Importe + P.Julio_Importe + P.Agosto_Importe + P.Septiembre_Importe + P.Octubre_Importe + P.Noviembre_Importe + P.Diciembre_Importe) AS Total
          FROM gto.PresupuestoGastos P
          LEFT JOIN Nom_Empleados E ON CAST(E.Id_Empleado AS NVARCHAR(20)) = P.Para
         WHERE P.Agrupacion = 'Empleado' AND P.Ejercicio = @Ejercicio
           AND (P.Para LIKE '%' + ISNULL(@EmpSuc, '') + '%' OR E.Nombre LIKE '%' + ISNULL(@EmpSuc, '') + '%')
           AND P.Subcuenta LIKE '%' + ISNULL(@Concepto, '') + '%'
         GROUP BY P.Para
         ORDER BY P.Para
    ELSE IF @Opc = 4 AND @Agrupa = 3
        SELECT P.Autorizacion AS Autorizar, P.Para AS Empleado, ISNULL(E.Nombre, '') AS Nombre, P.Subcuenta AS Concepto,
               ISNULL(C.Nombre, '') AS Descripcion,
           P.Enero_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 1), 0) AS Enero_Litros,
           P.Febrero_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 2), 0) AS Febrero_Litros,
           P.Marzo_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 3), 0) AS Marzo_Litros,
           P.Abril_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 4), 0) AS Abril_Litros,
           P.Mayo_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 5), 0) AS Mayo_Litros,
           P.Junio_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 6), 0) AS Junio_Litros,
           P.Julio_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 7), 0) AS Julio_Litros,
           P.Agosto_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 8), 0) AS Agosto_Litros,
           P.Septiembre_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 9), 0) AS Septiembre_Litros,
           P.Octubre_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 10), 0) AS Octubre_Litros,
           P.Noviembre_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 11), 0) AS Noviembre_Litros,
           P.Diciembre_Importe, ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = P.Ejercicio AND L.Empleado = P.Para AND L.Mes = 12), 0) AS Diciembre_Litros,
               CASE WHEN P.Autorizacion = 1 THEN 'A' ELSE 'C' END AS Color
          FROM gto.PresupuestoGastos P
          LEFT JOIN Nom_Empleados E ON CAST(E.Id_Empleado AS NVARCHAR(20)) = P.Para
          LEFT JOIN CuentasCtb C ON C.Id_CuentaCtb = P.Subcuenta
         WHERE P.Agrupacion = 'Empleado' AND P.Ejercicio = @Ejercicio AND P.Para = @Detalle
           AND P.Subcuenta LIKE '%' + ISNULL(@Concepto, '') + '%'
         ORDER BY P.Subcuenta
    ELSE IF @Opc = 4
        SELECT P.Autorizacion AS Autorizar, P.Para AS Sucursal, P.Subcuenta AS Concepto, ISNULL(C.Nombre, '') AS Descripcion,
               P.Enero_Importe, P.Febrero_Importe, P.Marzo_Importe, P.Abril_Importe, P.Mayo_Importe, P.Junio_Importe, P.Julio_Importe, P.Agosto_Importe, P.Septiembre_Importe, P.Octubre_Importe, P.Noviembre_Importe, P.Diciembre_Importe,
               CASE WHEN P.Autorizacion = 1 THEN 'A' ELSE 'C' END AS Color
          FROM gto.PresupuestoGastos P
          LEFT JOIN CuentasCtb C ON C.Id_CuentaCtb = P.Subcuenta
         WHERE P.Agrupacion = 'Sucursal' AND P.Ejercicio = @Ejercicio AND P.Para = @Detalle
           AND P.Subcuenta LIKE '%' + ISNULL(@Concepto, '') + '%'
         ORDER BY P.Subcuenta
END
GO

-- Vista de reporte (solo lectura) de la misma plantilla: claves y detalle con su total anual
CREATE PROCEDURE [gto].[ConsultaPlantillaCarga_Reporte]
    @Usuario   NVARCHAR(100),
    @Ejercicio INT,
    @Opc       INT,
    @Agrupa    INT,
    @Detalle   NVARCHAR(100)
AS
BEGIN
    IF @Opc = 4
        SELECT P.Para AS Clave, P.Subcuenta AS Concepto, ISNULL(C.Nombre, '') AS Descripcion, P.Enero_Importe, P.Febrero_Importe, P.Marzo_Importe, P.Abril_Importe, P.Mayo_Importe, P.Junio_Importe, P.Julio_Importe, P.Agosto_Importe, P.Septiembre_Importe, P.Octubre_Importe, P.Noviembre_Importe, P.Diciembre_Importe,
               P.Enero_Importe + P.Febrero_Importe + P.Marzo_Importe + P.Abril_Importe + P.Mayo_Importe + P.Junio_Importe + P.Julio_Importe + P.Agosto_Importe + P.Septiembre_Importe + P.Octubre_Importe + P.Noviembre_Importe + P.Diciembre_Importe AS Total, CASE WHEN P.Autorizacion = 1 THEN 'AUTORIZADO' ELSE 'POR CARGAR' END AS Estatus
          FROM gto.PresupuestoGastos P
          LEFT JOIN CuentasCtb C ON C.Id_CuentaCtb = P.Subcuenta
         WHERE P.Agrupacion = CASE WHEN @Agrupa = 2 THEN 'Sucursal' ELSE 'Empleado' END
           AND P.Ejercicio = @Ejercicio AND P.Para = @Detalle
         ORDER BY P.Subcuenta
    ELSE
        SELECT P.Para AS Clave,
               ISNULL((SELECT SUM(L.Litros) FROM gto.LitrosPresupuesto L WHERE L.Ejercicio = @Ejercicio AND L.Empleado = P.Para), 0) AS Litros,
               COUNT(*) AS Conceptos, SUM(P.Autorizacion) AS Autorizados, SUM(P.Enero_Importe + P.Febrero_Importe + P.Marzo_Importe + P.Abril_Importe + P.Mayo_Importe + P.Junio_Importe + P.Julio_Importe + P.Agosto_Importe + P.Septiembre_Importe + P.Octubre_Importe + P.Noviembre_Importe + P.Diciembre_Importe) AS Total
          FROM gto.PresupuestoGastos P
         WHERE P.Agrupacion = CASE WHEN @Opc = 2 THEN 'Sucursal' ELSE 'Empleado' END AND P.Ejercicio = @Ejercicio
         GROUP BY P.Para
         ORDER BY P.Para
END
GO

-- Guarda los renglones de la carga: los que no estan autorizados se reemplazan, los nuevos se
-- agregan y los autorizados no se tocan. @Opc 2 = sucursal, 3 = empleado.
CREATE PROCEDURE [gto].[CargaPresupuestoGastos]
    @DTGastos gto.TipoPresupuestoGastos READONLY,
    @Opc      INT,
    @Usuario  NVARCHAR(100)
AS
BEGIN
    DECLARE @Agrupacion NVARCHAR(20)
    SET @Agrupacion = CASE WHEN @Opc = 2 THEN 'Sucursal' ELSE 'Empleado' END
    DELETE FROM gto.PresupuestoGastos
     WHERE Agrupacion = @Agrupacion AND Autorizacion = 0
       AND Para + '|' + Subcuenta + '|' + CAST(Ejercicio AS NVARCHAR(10)) IN
           (SELECT T.Para + '|' + T.Subcuenta + '|' + CAST(T.Ejercicio AS NVARCHAR(10)) FROM @DTGastos T)
    INSERT INTO gto.PresupuestoGastos (Agrupacion, Para, Subcuenta, Ejercicio, Enero_Importe, Febrero_Importe, Marzo_Importe, Abril_Importe, Mayo_Importe, Junio_Importe, Julio_Importe, Agosto_Importe, Septiembre_Importe, Octubre_Importe, Noviembre_Importe, Diciembre_Importe, Autorizacion, Id_usuario, Fum)
    SELECT @Agrupacion, T.Para, T.Subcuenta, T.Ejercicio, T.Enero_Importe, T.Febrero_Importe, T.Marzo_Importe, T.Abril_Importe, T.Mayo_Importe, T.Junio_Importe, T.Julio_Importe, T.Agosto_Importe, T.Septiembre_Importe, T.Octubre_Importe, T.Noviembre_Importe, T.Diciembre_Importe, ISNULL(T.Autorizacion, 0), @Usuario, GETDATE()
      FROM @DTGastos T
     WHERE T.Para + '|' + T.Subcuenta + '|' + CAST(T.Ejercicio AS NVARCHAR(10)) NOT IN
           (SELECT P.Para + '|' + P.Subcuenta + '|' + CAST(P.Ejercicio AS NVARCHAR(10)) FROM gto.PresupuestoGastos P WHERE P.Agrupacion = @Agrupacion)
END
GO

-- Litros por mes de un empleado: @Opc 1 lee (una fila, Enero_Litros ... Diciembre_Litros),
-- 2 guarda @Meses (Campo1 = mes, Campo2 = litros)
CREATE PROCEDURE [gto].[CargaConsultaLitrosPresupuesto]
    @Ejercicio INT,
    @Empleado  NVARCHAR(20),
    @Opc       INT,
    @Meses     gto.TipoMesesLitros READONLY
AS
BEGIN
    IF @Opc = 2
    BEGIN
        DELETE FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado
        INSERT INTO gto.LitrosPresupuesto (Ejercicio, Empleado, Mes, Litros)
        SELECT @Ejercicio, @Empleado, CAST(Campo1 AS INT), CAST(ISNULL(Campo2, '0') AS DECIMAL(18,2)) FROM @Meses
    END
    ELSE
        SELECT ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 1), 0) AS Enero_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 2), 0) AS Febrero_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 3), 0) AS Marzo_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 4), 0) AS Abril_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 5), 0) AS Mayo_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 6), 0) AS Junio_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 7), 0) AS Julio_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 8), 0) AS Agosto_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 9), 0) AS Septiembre_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 10), 0) AS Octubre_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 11), 0) AS Noviembre_Litros,
           ISNULL((SELECT SUM(Litros) FROM gto.LitrosPresupuesto WHERE Ejercicio = @Ejercicio AND Empleado = @Empleado AND Mes = 12), 0) AS Diciembre_Litros
END
GO

-- Botones de exportar e importar del usuario
CREATE PROCEDURE [gto].[PermisoExportarGastos]
    @Usuario NVARCHAR(100)
AS
BEGIN
    SELECT CAST(ISNULL((SELECT MAX(Permiso) FROM gto.PermisosGastos WHERE Usuario = @Usuario), 0) AS NVARCHAR(1)) AS Permiso
END
GO

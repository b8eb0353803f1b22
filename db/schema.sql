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


-- =============================================================================================
-- comisiones
-- =============================================================================================
-- Regiones, zonas y vendedores (agentes/asesores) de las listas de frmComisiones_KpiDash,
-- frmComisiones_VentasAgente y FrmCapacitacionesAsesores; ventas y cobranza por tipo de cuenta;
-- objetivos y actividades del mes que dan los KPIs; capacitaciones de los asesores.
CREATE SCHEMA com
GO

-- borrowed: Nom_Empleados (owner empleados)
-- Se leen Id_Empleado y Nombre, que ya estan (sin ALTER); seed.sql agrega los dos agentes.
-- Gob_Usuarios.Empleado da el empleado del usuario (su propio estado de comision).

-- Valores seleccionados de una lista (columna "valor" de VOficina.CrearDtTempString)
CREATE TYPE com.TipoValores AS TABLE (
    valor           NVARCHAR(100)  NULL
)
GO

-- Capacitaciones marcadas de un asesor (FrmCapacitacionesAsesores.EstructuraCapacitaciones):
-- Completado 1 = tomada, 2 = pendiente
CREATE TYPE com.TipoAsignaciones AS TABLE (
    Id_Asesor       INT            NULL,
    Id_Capacitacion INT            NULL,
    Completado      INT            NULL
)
GO

-- Conexiones.RellenarListaRegiones ("01 NORTE")
CREATE TABLE com.Regiones (
    Id_Region       INT            NOT NULL PRIMARY KEY,
    Region          NVARCHAR(100)  NOT NULL DEFAULT '',
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Conexiones.RellenarListaZonas ("01 CENTRO")
CREATE TABLE com.Zonas (
    Id_Zona         INT            NOT NULL PRIMARY KEY,
    Id_Region       INT            NOT NULL,
    Zona            NVARCHAR(100)  NOT NULL DEFAULT '',
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Agentes de ventas: empleado (Nom_Empleados), zona, clasificacion (posicion) y sueldo fijo
CREATE TABLE com.Vendedores (
    Id_Empleado     INT            NOT NULL PRIMARY KEY,
    Id_Zona         INT            NOT NULL,
    Clasificacion   NVARCHAR(50)   NOT NULL DEFAULT '',
    SueldoReal      DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Porcentaje de comision sobre lo cobrado por tipo de cuenta (PROPIA, CAPTADA, ASIGNADA)
CREATE TABLE com.TiposCuenta (
    TipoCuenta      NVARCHAR(20)   NOT NULL PRIMARY KEY,
    PorcComision    DECIMAL(9,4)   NOT NULL DEFAULT 0
)
GO

-- Facturas de los agentes: la venta cuenta en el mes de FechaFactura, la cobranza en el de FechaPago
CREATE TABLE com.Ventas (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa          NVARCHAR(10)   NOT NULL DEFAULT '',
    Id_Sucursal         NVARCHAR(10)   NOT NULL DEFAULT '',
    Id_Empleado         INT            NOT NULL,
    IdCliente           NVARCHAR(20)   NOT NULL DEFAULT '',
    Cliente             NVARCHAR(200)  NOT NULL DEFAULT '',
    TipoCuenta          NVARCHAR(20)   NOT NULL DEFAULT 'PROPIA',
    Factura             NVARCHAR(20)   NOT NULL DEFAULT '',
    FechaFactura        DATETIME       NOT NULL,
    VolumenLts          DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Importe             DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Pago                NVARCHAR(20)   NULL,
    FechaPago           DATETIME       NULL,
    ImporteCobrado      DECIMAL(18,2)  NOT NULL DEFAULT 0,
    VolumenLtsCobrado   DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- Indicadores del estado de comision y su peso (los pesos suman 100): 1 agenda (horas),
-- 2 censos, 3 litros cotizados, 5 precios, 6 dias de pago, 7 control de informacion,
-- 8 capacitaciones (la Opcion de frmDetalleKPI)
CREATE TABLE com.Kpis (
    Id_Kpi          INT            NOT NULL PRIMARY KEY,
    Kpi             NVARCHAR(50)   NOT NULL DEFAULT '',
    Peso            DECIMAL(9,2)   NOT NULL DEFAULT 0
)
GO

-- Objetivos del mes por agente
CREATE TABLE com.Objetivos (
    Id_Empleado     INT            NOT NULL,
    Ejercicio       INT            NOT NULL,
    Mes             INT            NOT NULL,
    Horas           DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Censos          DECIMAL(18,2)  NOT NULL DEFAULT 0,
    LitrosCotizados DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Precios         DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Dias            DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Informacion     DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Capacitacion    DECIMAL(18,2)  NOT NULL DEFAULT 0,
    PRIMARY KEY (Id_Empleado, Ejercicio, Mes)
)
GO

-- Actividades de los agentes que dan el real de los KPIs 1, 2, 3, 5 y 7 (Cantidad: horas de
-- agenda, censos levantados, litros cotizados, precio por litro, registros de informacion)
CREATE TABLE com.Actividades (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Id_Kpi          INT            NOT NULL,
    Fecha           DATETIME       NOT NULL,
    Cliente         NVARCHAR(200)  NOT NULL DEFAULT '',
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Cantidad        DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- Catalogo de capacitaciones (FrmListadoCapac)
CREATE TABLE com.Capacitaciones (
    Id              INT            NOT NULL PRIMARY KEY,
    Capacitacion    NVARCHAR(100)  NOT NULL DEFAULT '',
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- Capacitaciones de un asesor en un mes: Completado 1 = tomada, 0 = pendiente
CREATE TABLE com.Capacitaciones_Asesores (
    Id_Asesor       INT            NOT NULL,
    Id_Capacitacion INT            NOT NULL,
    Ejercicio       INT            NOT NULL,
    Mes             INT            NOT NULL,
    Completado      INT            NOT NULL DEFAULT 0,
    Fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    PRIMARY KEY (Id_Asesor, Id_Capacitacion, Ejercicio, Mes)
)
GO

-- Ventas, cobranza y retribucion del mes por agente de @Empleados, en total y por tipo de
-- cuenta (frmComisiones_VentasAgente.dgGral, frmComisiones_KpiDash.DatagridData)
CREATE PROCEDURE COM_SPR_Comisiones_VtasPorAgente_Gral
    @Empleados  com.TipoValores READONLY,
    @Ejercicio  INT,
    @Mes        INT
AS
BEGIN
    SET NOCOUNT ON

    SELECT V.Id_Empleado,
           E.Nombre,
           V.Clasificacion AS Posicion,
           (SELECT ISNULL(SUM(T.Importe), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS ImporteVtaTotal,
           (SELECT ISNULL(SUM(T.VolumenLts), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS VolumenVtaTotal,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ImporteCobTotal,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenCobTotal,
           (SELECT ISNULL(SUM(T.Importe), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaPropia_ImporteVta,
           (SELECT ISNULL(SUM(T.VolumenLts), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaPropia_VolumenVta,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaPropia_ImporteCob,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaPropia_VolumenCob,
           (SELECT ISNULL(SUM(T.Importe), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaCaptada_ImporteVta,
           (SELECT ISNULL(SUM(T.VolumenLts), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaCaptada_VolumenVta,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaCaptada_ImporteCob,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaCaptada_VolumenCob,
           (SELECT ISNULL(SUM(T.Importe), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaAsignada_ImporteVta,
           (SELECT ISNULL(SUM(T.VolumenLts), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes) AS CtaAsignada_VolumenVta,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaAsignada_ImporteCob,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS CtaAsignada_VolumenCob,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS RetribucionTotal,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS RetribucionCtaPropia,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS RetribucionCtaCaptada,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = V.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS RetribucionCtaAsignada,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenLtsCobTotal,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ComisionTotal
      FROM com.Vendedores V
     INNER JOIN Nom_Empleados E ON E.Id_Empleado = V.Id_Empleado
     WHERE V.Id_Empleado IN (SELECT CAST(P.valor AS INT) FROM @Empleados P)
     ORDER BY E.Nombre
END
GO

-- KPIs del mes por agente de @Empleados: objetivo, real y "Porcentaje" de cada indicador (peso
-- del indicador por su cumplimiento, tope 1; en dias de pago cumple quien paga en menos dias),
-- cobranza por tipo de cuenta, comision y sueldo (frmComisiones_KpiDash, frmComision_modalDash)
CREATE PROCEDURE COM_SPR_Comisiones_VtasPorAgente_Gral_Kpis
    @Empleados  com.TipoValores READONLY,
    @Ejercicio  INT,
    @Mes        INT
AS
BEGIN
    SET NOCOUNT ON

    CREATE TABLE #Kpi (
        Id_Empleado INT, Nombre NVARCHAR(200), Clasificacion NVARCHAR(50), Zona NVARCHAR(100), SueldoReal DECIMAL(18,2),
        HorasObj DECIMAL(18,2), Horas DECIMAL(18,2), CensosObj DECIMAL(18,2), Censos DECIMAL(18,2),
        InfoObj DECIMAL(18,2), Info DECIMAL(18,2), LitrosObj DECIMAL(18,2), Litros DECIMAL(18,2),
        DiasObj DECIMAL(18,2), Dias DECIMAL(18,2), PreciosObj DECIMAL(18,2), Precios DECIMAL(18,2),
        CapObj DECIMAL(18,2), Cap DECIMAL(18,2)
    )

    INSERT INTO #Kpi (Id_Empleado, Nombre, Clasificacion, Zona, SueldoReal, HorasObj, Horas, CensosObj, Censos, InfoObj, Info,
                      LitrosObj, Litros, DiasObj, Dias, PreciosObj, Precios, CapObj, Cap)
    SELECT V.Id_Empleado, E.Nombre, V.Clasificacion, Z.Zona, V.SueldoReal,
           ISNULL(O.Horas, 0),
           (SELECT ISNULL(SUM(A.Cantidad), 0) FROM com.Actividades A WHERE A.Id_Empleado = V.Id_Empleado AND A.Id_Kpi = 1 AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes),
           ISNULL(O.Censos, 0),
           (SELECT ISNULL(SUM(A.Cantidad), 0) FROM com.Actividades A WHERE A.Id_Empleado = V.Id_Empleado AND A.Id_Kpi = 2 AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes),
           ISNULL(O.Informacion, 0),
           (SELECT ISNULL(SUM(A.Cantidad), 0) FROM com.Actividades A WHERE A.Id_Empleado = V.Id_Empleado AND A.Id_Kpi = 7 AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes),
           ISNULL(O.LitrosCotizados, 0),
           (SELECT ISNULL(SUM(A.Cantidad), 0) FROM com.Actividades A WHERE A.Id_Empleado = V.Id_Empleado AND A.Id_Kpi = 3 AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes),
           ISNULL(O.Dias, 0),
           (SELECT ISNULL(AVG(CAST(DATEDIFF(DAY, T.FechaFactura, T.FechaPago) AS DECIMAL(18,2))), 0) FROM com.Ventas T WHERE T.Id_Empleado = V.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes),
           ISNULL(O.Precios, 0),
           (SELECT ISNULL(AVG(A.Cantidad), 0) FROM com.Actividades A WHERE A.Id_Empleado = V.Id_Empleado AND A.Id_Kpi = 5 AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes),
           ISNULL(O.Capacitacion, 0),
           (SELECT COUNT(*) FROM com.Capacitaciones_Asesores C WHERE C.Id_Asesor = V.Id_Empleado AND C.Ejercicio = @Ejercicio AND C.Mes = @Mes AND C.Completado = 1)
      FROM com.Vendedores V
     INNER JOIN Nom_Empleados E ON E.Id_Empleado = V.Id_Empleado
      LEFT JOIN com.Zonas Z ON Z.Id_Zona = V.Id_Zona
      LEFT JOIN com.Objetivos O ON O.Id_Empleado = V.Id_Empleado AND O.Ejercicio = @Ejercicio AND O.Mes = @Mes
     WHERE V.Id_Empleado IN (SELECT CAST(P.valor AS INT) FROM @Empleados P)

    DECLARE @P1 DECIMAL(9,2), @P2 DECIMAL(9,2), @P3 DECIMAL(9,2), @P5 DECIMAL(9,2), @P6 DECIMAL(9,2), @P7 DECIMAL(9,2), @P8 DECIMAL(9,2)
    SELECT @P1 = ISNULL(SUM(CASE WHEN Id_Kpi = 1 THEN Peso ELSE 0 END), 0),
           @P2 = ISNULL(SUM(CASE WHEN Id_Kpi = 2 THEN Peso ELSE 0 END), 0),
           @P3 = ISNULL(SUM(CASE WHEN Id_Kpi = 3 THEN Peso ELSE 0 END), 0),
           @P5 = ISNULL(SUM(CASE WHEN Id_Kpi = 5 THEN Peso ELSE 0 END), 0),
           @P6 = ISNULL(SUM(CASE WHEN Id_Kpi = 6 THEN Peso ELSE 0 END), 0),
           @P7 = ISNULL(SUM(CASE WHEN Id_Kpi = 7 THEN Peso ELSE 0 END), 0),
           @P8 = ISNULL(SUM(CASE WHEN Id_Kpi = 8 THEN Peso ELSE 0 END), 0)
      FROM com.Kpis

    SELECT K.Id_Empleado, K.Nombre, K.Clasificacion, K.Zona,
           K.HorasObj AS [Horas Objetivo], K.Horas AS [Horas Mensuales],
           CONVERT(NVARCHAR(20), CAST(@P1 * CASE WHEN K.HorasObj <= 0 THEN 0 WHEN K.Horas >= K.HorasObj THEN 1 ELSE K.Horas * 1.0 / K.HorasObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje Calendario],
           K.CensosObj AS [Censos Objetivo], K.Censos AS [Censos Mensuales],
           CONVERT(NVARCHAR(20), CAST(@P2 * CASE WHEN K.CensosObj <= 0 THEN 0 WHEN K.Censos >= K.CensosObj THEN 1 ELSE K.Censos * 1.0 / K.CensosObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje Censos],
           K.InfoObj AS [Cumplimiento Informacion Objetivo], K.Info AS [Cumplimiento Informacion Real],
           CONVERT(NVARCHAR(20), CAST(@P7 * CASE WHEN K.InfoObj <= 0 THEN 0 WHEN K.Info >= K.InfoObj THEN 1 ELSE K.Info * 1.0 / K.InfoObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje Control info.],
           K.LitrosObj AS [LitrosCotizados Objetivo], K.Litros AS [LitrosCotizados Mensuales],
           CONVERT(NVARCHAR(20), CAST(@P3 * CASE WHEN K.LitrosObj <= 0 THEN 0 WHEN K.Litros >= K.LitrosObj THEN 1 ELSE K.Litros * 1.0 / K.LitrosObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje LitrosCotizados],
           K.DiasObj AS [Dias Objetivo], K.Dias AS [Dias Pago Promedio],
           CONVERT(NVARCHAR(20), CAST(@P6 * CASE WHEN K.DiasObj <= 0 OR K.Dias <= 0 THEN 0 WHEN K.Dias <= K.DiasObj THEN 1 ELSE K.DiasObj * 1.0 / K.Dias END AS DECIMAL(9,2))) + '%' AS [Porcentaje Dias Pago],
           K.PreciosObj AS [Precios Objetivo], K.Precios AS [Precios Mensuales],
           CONVERT(NVARCHAR(20), CAST(@P5 * CASE WHEN K.PreciosObj <= 0 THEN 0 WHEN K.Precios >= K.PreciosObj THEN 1 ELSE K.Precios * 1.0 / K.PreciosObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje Precios],
           K.CapObj AS [Cumplimiento Capacitacion Objetivo], K.Cap AS [Cumplimiento Capacitacion Real],
           CONVERT(NVARCHAR(20), CAST(@P8 * CASE WHEN K.CapObj <= 0 THEN 0 WHEN K.Cap >= K.CapObj THEN 1 ELSE K.Cap * 1.0 / K.CapObj END AS DECIMAL(9,2))) + '%' AS [Porcentaje Capacitaciones],
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenLtsCobTotal,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ImporteCobTotal,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenLtsCobCtaAsignada,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenLtsCobCtaPropia,
           (SELECT ISNULL(SUM(T.VolumenLtsCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS VolumenLtsCobCtaCaptada,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'ASIGNADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ImporteCobCtaAsignada,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'PROPIA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ImporteCobCtaPropia,
           (SELECT ISNULL(SUM(T.ImporteCobrado), 0) FROM com.Ventas T WHERE T.Id_Empleado = K.Id_Empleado AND T.TipoCuenta = 'CAPTADA' AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ImporteCobCtaCaptada,
           (SELECT ISNULL(SUM(T.ImporteCobrado * C.PorcComision / 100.0), 0) FROM com.Ventas T INNER JOIN com.TiposCuenta C ON C.TipoCuenta = T.TipoCuenta WHERE T.Id_Empleado = K.Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes) AS ComisionTotal,
           K.SueldoReal
      FROM #Kpi K
     ORDER BY K.Nombre

    DROP TABLE #Kpi
END
GO

-- Facturas del mes de un agente con su pago (detalle de frmComisiones_VentasAgente.dgDetalle)
CREATE PROCEDURE COM_SPR_Comisiones_VtasPorAgente_Det
    @Id_Empleado INT,
    @Ejercicio   INT,
    @Mes         INT
AS
BEGIN
    SET NOCOUNT ON

    SELECT T.Id_Empresa AS Empresa, T.Id_Sucursal AS Sucursal, T.FechaPago AS FehcaPago, T.Pago,
           T.FechaFactura, T.Factura, T.IdCliente, T.Cliente AS NombreDet, T.TipoCuenta,
           T.VolumenLts AS VolumenLtsVenta, T.Importe AS ImporteVenta, T.ImporteCobrado
      FROM com.Ventas T
     WHERE T.Id_Empleado = @Id_Empleado
       AND ((YEAR(T.FechaFactura) = @Ejercicio AND MONTH(T.FechaFactura) = @Mes)
         OR (YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes))
     ORDER BY T.FechaFactura, T.Factura
END
GO

-- Registros del mes de un agente detras de un KPI (frmDetalleKPI): @Opcion 6 las facturas
-- pagadas en el mes con sus dias de pago, 8 las capacitaciones del mes, otro las actividades
CREATE PROCEDURE COM_SPR_Comisiones_DetalleKpi
    @Id_Empleado INT,
    @Ejercicio   INT,
    @Mes         INT,
    @Opcion      INT
AS
BEGIN
    SET NOCOUNT ON

    IF @Opcion = 6
    BEGIN
        SELECT T.Factura, T.Cliente, T.FechaFactura, T.FechaPago, DATEDIFF(DAY, T.FechaFactura, T.FechaPago) AS Dias, T.ImporteCobrado
          FROM com.Ventas T
         WHERE T.Id_Empleado = @Id_Empleado AND YEAR(T.FechaPago) = @Ejercicio AND MONTH(T.FechaPago) = @Mes
         ORDER BY T.FechaPago
        RETURN
    END

    IF @Opcion = 8
    BEGIN
        SELECT C.Capacitacion, CASE WHEN A.Completado = 1 THEN 'TOMADA' ELSE 'PENDIENTE' END AS Estado, A.Fum AS Fecha
          FROM com.Capacitaciones_Asesores A
         INNER JOIN com.Capacitaciones C ON C.Id = A.Id_Capacitacion
         WHERE A.Id_Asesor = @Id_Empleado AND A.Ejercicio = @Ejercicio AND A.Mes = @Mes
         ORDER BY C.Capacitacion
        RETURN
    END

    SELECT A.Fecha, A.Cliente, A.Descripcion, A.Cantidad
      FROM com.Actividades A
     WHERE A.Id_Empleado = @Id_Empleado AND A.Id_Kpi = @Opcion AND YEAR(A.Fecha) = @Ejercicio AND MONTH(A.Fecha) = @Mes
     ORDER BY A.Fecha
END
GO

-- Capacitaciones de los asesores (FrmCapacitacionesAsesores):
--   @Opc 1: asesores de las zonas de @Zonas con sus capacitaciones del mes (columna 0 = empleado)
--   @Opc 2: el catalogo con lo tomado y pendiente de @IdEmpleado en el mes (Id, Capacitacion, Tomada, Pendiente)
--   @Opc 3: guarda las capacitaciones marcadas de @IdEmpleado en el mes (@Asignaciones: Completado
--           1 = tomada, 2 = pendiente); las que no vienen quedan sin asignar
CREATE PROCEDURE com.ABC_ListadoCapacitaciones_Vendedores
    @Opc          INT,
    @IdEmpleado   INT,
    @Zonas        com.TipoValores READONLY,
    @Asignaciones com.TipoAsignaciones READONLY,
    @Ejercicio    INT,
    @Mes          INT
AS
BEGIN
    SET NOCOUNT ON

    IF @Opc = 1
    BEGIN
        SELECT V.Id_Empleado, E.Nombre AS Asesor, Z.Zona,
               (SELECT COUNT(*) FROM com.Capacitaciones_Asesores A WHERE A.Id_Asesor = V.Id_Empleado AND A.Ejercicio = @Ejercicio AND A.Mes = @Mes) AS Asignadas,
               (SELECT COUNT(*) FROM com.Capacitaciones_Asesores A WHERE A.Id_Asesor = V.Id_Empleado AND A.Ejercicio = @Ejercicio AND A.Mes = @Mes AND A.Completado = 1) AS Tomadas,
               (SELECT COUNT(*) FROM com.Capacitaciones_Asesores A WHERE A.Id_Asesor = V.Id_Empleado AND A.Ejercicio = @Ejercicio AND A.Mes = @Mes AND A.Completado = 0) AS Pendientes
          FROM com.Vendedores V
         INNER JOIN Nom_Empleados E ON E.Id_Empleado = V.Id_Empleado
         INNER JOIN com.Zonas Z ON Z.Id_Zona = V.Id_Zona
         WHERE V.Estatus = 1
           AND V.Id_Zona IN (SELECT CAST(P.valor AS INT) FROM @Zonas P)
         ORDER BY E.Nombre
        RETURN
    END

    IF @Opc = 2
    BEGIN
        SELECT C.Id, C.Capacitacion,
               CASE WHEN A.Completado = 1 THEN 1 ELSE 0 END AS Tomada,
               CASE WHEN A.Completado = 0 THEN 1 ELSE 0 END AS Pendiente
          FROM com.Capacitaciones C
          LEFT JOIN com.Capacitaciones_Asesores A ON A.Id_Capacitacion = C.Id AND A.Id_Asesor = @IdEmpleado AND A.Ejercicio = @Ejercicio AND A.Mes = @Mes
         WHERE C.Estatus = 1
         ORDER BY C.Id
        RETURN
    END

    IF @Opc = 3
    BEGIN
        DELETE FROM com.Capacitaciones_Asesores
         WHERE Id_Asesor = @IdEmpleado AND Ejercicio = @Ejercicio AND Mes = @Mes

        INSERT INTO com.Capacitaciones_Asesores (Id_Asesor, Id_Capacitacion, Ejercicio, Mes, Completado, Fum)
        SELECT @IdEmpleado, A.Id_Capacitacion, @Ejercicio, @Mes, CASE WHEN A.Completado = 1 THEN 1 ELSE 0 END, GETDATE()
          FROM @Asignaciones A
         WHERE A.Id_Asesor = @IdEmpleado AND A.Completado IN (1, 2)

        SELECT COUNT(*) AS Capacitaciones
          FROM com.Capacitaciones_Asesores
         WHERE Id_Asesor = @IdEmpleado AND Ejercicio = @Ejercicio AND Mes = @Mes
    END
END
GO

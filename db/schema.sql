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

-- sat
-- =============================================================================================
--  Catalogos del SAT: nomina (Erp_Busqueda_Cat_Nomina_Sat), CFDI 3.3 (Erp_Catalogos_Sat_Cfdi_3_3)
--  y claves de productos y servicios (Erp_Busqueda_CatProdServ_General). Las fechas de fin de
--  vigencia vacias van como 1900-01-01, como las deja SQL Server con ''.
-- =============================================================================================
CREATE TABLE c_banco (
    c_banco                  NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    nombre_o_razon_social    NVARCHAR(250) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_estado (
    c_estado          NVARCHAR(3)   NOT NULL,
    c_pais            NVARCHAR(3)   NOT NULL,
    nombre_del_estado NVARCHAR(100) NOT NULL DEFAULT '',
    PRIMARY KEY (c_estado, c_pais)
)
GO
CREATE TABLE c_codigopostal (
    c_codigopostal NVARCHAR(5) NOT NULL PRIMARY KEY,
    c_estado       NVARCHAR(3) NOT NULL DEFAULT '',
    c_municipio    NVARCHAR(3) NOT NULL DEFAULT '',
    c_localidad    NVARCHAR(2) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_periodicidadpago (
    c_periodicidadpago       NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipopercepcion (
    c_tipopercepcion         NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipodeduccion (
    c_tipodeduccion          NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tiponomina (
    c_tiponomina NVARCHAR(1)   NOT NULL PRIMARY KEY,
    descripcion  NVARCHAR(100) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_origenrecurso (
    c_origenrecurso NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion     NVARCHAR(100) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_tiporegimen (
    c_tiporegimen            NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipohoras (
    c_tipohoras NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion NVARCHAR(100) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_regimenfiscal (
    c_regimenfiscal          NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fisica                   NVARCHAR(2)   NOT NULL DEFAULT '',
    moral                    NVARCHAR(2)   NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipojornada (
    c_tipojornada NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion   NVARCHAR(100) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_tipootropago (
    c_tipootropago           NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(250) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_riesgopuesto (
    c_riesgopuesto           NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipoincapacidad (
    c_tipoincapacidad NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion       NVARCHAR(100) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_tipocontrato (
    c_tipocontrato NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion    NVARCHAR(200) NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_aduana (
    c_aduana                 NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_claveunidad (
    c_claveunidad            NVARCHAR(3)    NOT NULL PRIMARY KEY,
    nombre                   NVARCHAR(150)  NOT NULL DEFAULT '',
    descripcion              NVARCHAR(1000) NOT NULL DEFAULT '',
    nota                     NVARCHAR(500)  NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME       NOT NULL,
    fecha_fin_de_vigencia    DATETIME       NOT NULL DEFAULT '19000101',
    simbolo                  NVARCHAR(20)   NOT NULL DEFAULT '',
    basico                   NVARCHAR(2)    NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_formapago (
    c_formapago                             NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion                             NVARCHAR(100) NOT NULL DEFAULT '',
    bancarizado                             NVARCHAR(10)  NOT NULL DEFAULT '',
    numerodeoperacion                       NVARCHAR(10)  NOT NULL DEFAULT '',
    rfcdelemisordelacuentaordenante         NVARCHAR(10)  NOT NULL DEFAULT '',
    cuentaordenante                         NVARCHAR(10)  NOT NULL DEFAULT '',
    patronparacuentaordenante               NVARCHAR(100) NOT NULL DEFAULT '',
    rfcdelemisorcuentadebeneficiario        NVARCHAR(10)  NOT NULL DEFAULT '',
    cuentadebeneficiario                    NVARCHAR(10)  NOT NULL DEFAULT '',
    patronparacuentabeneficiaria            NVARCHAR(100) NOT NULL DEFAULT '',
    tipocadenapago                          NVARCHAR(10)  NOT NULL DEFAULT '',
    nombredelbancoemisordelacuentaordenante NVARCHAR(100) NOT NULL DEFAULT '',
    basico                                  NVARCHAR(2)   NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia                DATETIME      NOT NULL,
    fecha_fin_de_vigencia                   DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_impuesto (
    c_impuesto               NVARCHAR(3)  NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(50) NOT NULL DEFAULT '',
    retencion                NVARCHAR(2)  NOT NULL DEFAULT '',
    traslado                 NVARCHAR(2)  NOT NULL DEFAULT '',
    localofederal            NVARCHAR(10) NOT NULL DEFAULT '',
    entidadenlaqueaplica     NVARCHAR(50) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME     NOT NULL,
    fecha_fin_de_vigencia    DATETIME     NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_metodopago (
    c_metodopago             NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_moneda (
    c_moneda                 NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(100) NOT NULL DEFAULT '',
    decimales                INT           NOT NULL DEFAULT 0,
    porcentajeVariacion      NVARCHAR(10)  NOT NULL DEFAULT '',
    basico                   NVARCHAR(2)   NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_numpedimentoaduana (
    c_numpedimentoaduana     NVARCHAR(2) NOT NULL,
    patente                  NVARCHAR(4) NOT NULL,
    ejercicio                INT         NOT NULL,
    cantidad                 NVARCHAR(6) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME    NOT NULL,
    fecha_fin_de_vigencia    DATETIME    NOT NULL DEFAULT '19000101',
    PRIMARY KEY (c_numpedimentoaduana, patente, ejercicio)
)
GO
CREATE TABLE c_pais (
    c_pais                                     NVARCHAR(3)   NOT NULL PRIMARY KEY,
    descripcion                                NVARCHAR(100) NOT NULL DEFAULT '',
    formatodecodigopostal                      NVARCHAR(100) NOT NULL DEFAULT '',
    formatoderegistrodeidentidadtributaria     NVARCHAR(100) NOT NULL DEFAULT '',
    validaciondelregistrodeidentidadtributaria NVARCHAR(200) NOT NULL DEFAULT '',
    agrupaciones                               NVARCHAR(100) NOT NULL DEFAULT '',
    basico                                     NVARCHAR(2)   NOT NULL DEFAULT ''
)
GO
CREATE TABLE c_patenteaduanal (
    c_patenteaduanal         NVARCHAR(4) NOT NULL PRIMARY KEY,
    fecha_inicio_de_vigencia DATETIME    NOT NULL,
    fecha_fin_de_vigencia    DATETIME    NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tasaocuota (
    rangoofijo               NVARCHAR(10)  NOT NULL,
    valorminimo              DECIMAL(9,6)  NOT NULL DEFAULT 0,
    valormaximo              DECIMAL(9,6)  NOT NULL DEFAULT 0,
    impuesto                 NVARCHAR(10)  NOT NULL,
    factor                   NVARCHAR(10)  NOT NULL DEFAULT '',
    traslado                 NVARCHAR(2)   NOT NULL DEFAULT '',
    retencion                NVARCHAR(2)   NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipodecomprobante (
    c_tipodecomprobante      NVARCHAR(1)  NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(50) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME     NOT NULL,
    fecha_fin_de_vigencia    DATETIME     NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_tipofactor (
    c_tipofactor NVARCHAR(10) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE c_tiporelacion (
    c_tiporelacion           NVARCHAR(2)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
CREATE TABLE c_usocfdi (
    c_usocfdi                NVARCHAR(4)   NOT NULL PRIMARY KEY,
    descripcion              NVARCHAR(200) NOT NULL DEFAULT '',
    fisica                   NVARCHAR(2)   NOT NULL DEFAULT '',
    moral                    NVARCHAR(2)   NOT NULL DEFAULT '',
    fecha_inicio_de_vigencia DATETIME      NOT NULL,
    fecha_fin_de_vigencia    DATETIME      NOT NULL DEFAULT '19000101'
)
GO
-- Claves de productos y servicios: nivel 3 (clase, clave que termina en 00) y nivel 4 (clave);
-- la descripcion empieza con la clave, de ahi arma el arbol la busqueda.
CREATE TABLE c_claveprodserv (
    c_claveprodserv    NVARCHAR(8)    NOT NULL PRIMARY KEY,
    tipo               NVARCHAR(20)   NOT NULL DEFAULT '',
    nivel              NVARCHAR(1)    NOT NULL DEFAULT '',
    descripcion        NVARCHAR(300)  NOT NULL DEFAULT '',
    c_unidad           NVARCHAR(100)  NOT NULL DEFAULT '',
    palabras_similares NVARCHAR(1000) NOT NULL DEFAULT ''
)
GO
-- Segmentos (nivel 1, descripcion con 2 digitos al frente) y familias (nivel 2, con 4)
CREATE TABLE c_clases_prod_serv (
    id          INT IDENTITY(1,1) PRIMARY KEY,
    nivel       NVARCHAR(1)   NOT NULL DEFAULT '',
    descripcion NVARCHAR(300) NOT NULL DEFAULT ''
)
GO

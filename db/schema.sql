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
    Ult_Lectura      DATETIME       NULL,
    -- carpeta y numero de serie del archivo <serie>_attlog.dat que se baja del reloj (carga manual)
    Ruta_Archivo_Dat NVARCHAR(300)  NOT NULL DEFAULT '',
    Serie            NVARCHAR(50)   NOT NULL DEFAULT ''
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
-- asistencias
--  Relojes y claves de empleados en el reloj, marcadas y su reporte, horarios por sucursal,
--  permisos, comentarios y sabados de descanso.
-- =============================================================================================

-- borrowed: Nom_Empleados (owner empleados)
ALTER TABLE Nom_Empleados ADD Estatus NVARCHAR(20) NOT NULL DEFAULT 'ACTIVO'
GO
ALTER TABLE Nom_Empleados ADD Id_Sucursal NVARCHAR(10) NOT NULL DEFAULT ''
GO
ALTER TABLE Nom_Empleados ADD Cve_Depto NVARCHAR(10) NOT NULL DEFAULT ''
GO
ALTER TABLE Nom_Empleados ADD Tipo NVARCHAR(50) NOT NULL DEFAULT ''
GO
ALTER TABLE Nom_Empleados ADD Id_Puesto INT NOT NULL DEFAULT 0
GO
ALTER TABLE Nom_Empleados ADD SueldoReal MONEY NOT NULL DEFAULT 0
GO
ALTER TABLE Nom_Empleados ADD FechaIngreso DATETIME NULL
GO
ALTER TABLE Nom_Empleados ADD Rfc NVARCHAR(25) NOT NULL DEFAULT ''
GO
ALTER TABLE Nom_Empleados ADD Curp NVARCHAR(25) NOT NULL DEFAULT ''
GO

-- borrowed: usuarios_grids_vistas (owner empleados)
CREATE TABLE usuarios_grids_vistas (
    id                  INT IDENTITY(1,1) PRIMARY KEY,
    formulario          NVARCHAR(200)  NOT NULL,
    columna             NVARCHAR(200)  NOT NULL,
    descripcion         NVARCHAR(200)  NOT NULL DEFAULT '',
    grid                NVARCHAR(200)  NOT NULL DEFAULT '',
    valor               NVARCHAR(10)   NOT NULL DEFAULT 'SI',
    id_usuario          NVARCHAR(100)  NOT NULL DEFAULT '',
    orden               INT            NOT NULL DEFAULT 0,
    glb_usuario_hosting INT            NOT NULL DEFAULT 0
)
GO

-- borrowed: Nom_Rel_Emp_Emp (owner empleados)
CREATE TABLE Nom_Rel_Emp_Emp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- borrowed: Nom_Departamentos (owner empleados)
CREATE TABLE Nom_Departamentos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto       NVARCHAR(10)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    Frecuencia_Pago NVARCHAR(20)   NOT NULL DEFAULT ''
)
GO

-- borrowed: Nom_Puestos (owner empleados)
CREATE TABLE Nom_Puestos (
    Id_Puesto       INT            NOT NULL PRIMARY KEY,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Cve_Depto       NVARCHAR(10)   NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO

-- borrowed: Nom_Movimientos (owner nomina)
-- Una fila por marcada (hora 'HH:mm') o por dia registrado (hora 'Asist', 'Anti', 'Domi', 'Fest',
-- 'Falta', 'Vaca'); fecha en texto 'yyyy/MM/dd' como la mandan las pantallas.
CREATE TABLE Nom_Movimientos (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado          INT            NOT NULL,
    Fecha                DATETIME       NOT NULL,
    Hora                 NVARCHAR(10)   NOT NULL DEFAULT '',
    Fecha_y_Hora         DATETIME       NULL,
    Movimiento           NVARCHAR(20)   NOT NULL DEFAULT '0',
    Checador             NVARCHAR(10)   NOT NULL DEFAULT '0',
    Batch_Id             INT            NOT NULL DEFAULT 0,
    Glb_Nombre_Equipo_Pc NVARCHAR(200)  NOT NULL DEFAULT '',
    Id_Empresa           NVARCHAR(10)   NOT NULL DEFAULT '',
    Fum                  DATETIME       NULL,
    Id_Usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- borrowed: nominas_movimientos (owner nomina): nombre viejo de Nom_Movimientos que lee la carga
-- manual para el siguiente batch_id
CREATE VIEW nominas_movimientos AS
SELECT Id_Empleado AS id_empleado, Fecha AS fecha, Hora AS hora, Batch_Id AS batch_id,
       Id_Empresa AS id_empresa, '0' AS glb_usuario_hosting
  FROM Nom_Movimientos
GO

-- Relojes como los lee la carga manual de .dat y la copia entre relojes (nombres viejos)
CREATE VIEW nominas_checadores AS
SELECT Id_Checador AS checador, Descripcion AS descripcion,
       CASE WHEN Estatus = 1 THEN 'ACTIVO' ELSE 'INACTIVO' END AS estatus,
       Id_Empresa AS id_empresa, '0' AS glb_usuario_hosting,
       Ruta_Archivo_Dat AS ruta_archivo_dat, Serie AS serie,
       Ip_Checador AS ip_checador, Puerto_Checador AS puerto_checador, Pass_Checador AS pass_checador
  FROM Nom_Checadores
GO

-- Clave de cada empleado en cada reloj (ErpNominas_Agregar_Empleado_Checador la da de alta)
CREATE TABLE nominas_checadores_empleados (
    id                   INT IDENTITY(1,1) PRIMARY KEY,
    checador             INT            NOT NULL,
    clave_checador       NVARCHAR(20)   NOT NULL,
    id_empleado          INT            NOT NULL,
    Id_Empresa           NVARCHAR(10)   NOT NULL DEFAULT '',
    glb_nombre_equipo_pc NVARCHAR(200)  NOT NULL DEFAULT '',
    glb_usuario_hosting  INT            NOT NULL DEFAULT 0,
    fum                  DATETIME       NULL,
    id_usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Permisos especiales por usuario (Conexiones.ChecaPermisoDeUsuario), p.ej. ACTUALIZA_H_CHECADOR
CREATE TABLE Gob_Usuarios_Permisos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Usuario         NVARCHAR(100)  NOT NULL,
    Permiso         NVARCHAR(100)  NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

CREATE SCHEMA rh
GO

-- Horario de cada sucursal por dia de la semana (DiaSemana = DATEPART(WEEKDAY): 1 domingo ... 7 sabado)
CREATE TABLE rh.ZonasHorarias (
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    HoraEntrada     TIME           NOT NULL,
    HoraComidaS     TIME           NOT NULL,
    HoraComidaE     TIME           NOT NULL,
    HoraSalida      TIME           NOT NULL,
    DiaSemana       NCHAR(1)       NOT NULL
)
GO

-- Tipos de permiso (Captura = 1: se pueden capturar; la lista de filtro agrega TODOS)
CREATE TABLE rh.TiposPermiso (
    IdTipoPermiso   INT            NOT NULL PRIMARY KEY,
    Descripcion     NVARCHAR(100)  NOT NULL,
    Captura         INT            NOT NULL DEFAULT 1
)
GO

CREATE TABLE rh.Permisos (
    IdPermiso       INT IDENTITY(1,1) PRIMARY KEY,
    DiaInicio       DATE           NOT NULL,
    DiaFin          DATE           NOT NULL,
    HoraInicio      TIME           NOT NULL,
    HoraFin         TIME           NOT NULL,
    RangoFechas     BIT            NOT NULL DEFAULT 0,
    TodoElDia       BIT            NOT NULL DEFAULT 1,
    TipoPermiso     INT            NOT NULL,
    Observaciones   NVARCHAR(500)  NOT NULL DEFAULT '',
    Estatus         BIT            NOT NULL DEFAULT 1,
    UsuarioFum      NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum             DATETIME       NULL
)
GO

-- Empleados de cada permiso (IdEmpleado 0 = todos los empleados)
CREATE TABLE rh.PermisosEmpleados (
    IdPermiso       INT            NOT NULL,
    IdEmpleado      INT            NOT NULL
)
GO

CREATE TABLE rh.ComentariosAsistencia (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Fecha           DATE           NOT NULL,
    Empleado        NVARCHAR(200)  NOT NULL,
    Comentario      NVARCHAR(1000) NOT NULL DEFAULT '',
    Permiso         INT            NOT NULL DEFAULT 0,
    Fum             DATETIME       NULL
)
GO

-- Sabados de descanso de la empresa (FrmModalSabados)
CREATE TABLE rh.Sabados_Descanso (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Fecha           DATE           NOT NULL,
    Usuario         NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum             DATETIME       NULL
)
GO

-- Tablas que mandan las pantallas
CREATE TYPE dbo.TipoFiltroNomina AS TABLE (VAL NVARCHAR(50) NULL)
GO
CREATE TYPE dbo.TipoFiltroCampos AS TABLE (
    Campo1 NVARCHAR(200) NULL, Campo2 NVARCHAR(200) NULL, Campo3 NVARCHAR(200) NULL,
    Campo4 NVARCHAR(200) NULL, Campo5 NVARCHAR(200) NULL
)
GO
CREATE TYPE dbo.TipoZonaHoraria AS TABLE (
    Id_Sucursal NVARCHAR(10) NULL, HoraEntrada TIME NULL, HoraComidaS TIME NULL,
    HoraComidaE TIME NULL, HoraSalida TIME NULL, DiaSemana NCHAR(1) NULL
)
GO
CREATE TYPE rh.TipoPermisoDatos AS TABLE (
    IdPermiso INT NULL, DiaInicio DATE NULL, DiaFin DATE NULL, HoraInicio TIME NULL, HoraFin TIME NULL,
    RangoFechas BIT NULL, TodoElDia BIT NULL, TipoPermiso INT NULL, Observaciones NVARCHAR(500) NULL,
    Estatus BIT NULL, UsuarioFum NVARCHAR(100) NULL, Fum DATETIME NULL
)
GO
CREATE TYPE rh.TipoValor AS TABLE (Valor INT NULL)
GO

-- Listas de filtro de los reportes de asistencias (Conexiones.utils_SPR_NominaFiltros):
-- sucursales, departamentos, tipos de empleado y puestos, columnas id y descripcion.
CREATE PROCEDURE utils_SPR_NominaFiltros
    @Id_Empresa NVARCHAR(10),
    @Filtro     dbo.TipoFiltroNomina READONLY
AS
BEGIN
    SET NOCOUNT ON
    SELECT Id_Sucursal AS id, Sucursal AS descripcion
      FROM Gob_Sucursales WHERE Id_Empresa = @Id_Empresa AND Estatus = 'ACTIVO' ORDER BY Id_Sucursal
    SELECT Cve_Depto AS id, Descripcion AS descripcion
      FROM Nom_Departamentos WHERE Estatus = 'ACTIVO' ORDER BY Cve_Depto
    SELECT DISTINCT Tipo AS id, Tipo AS descripcion
      FROM Nom_Empleados WHERE Tipo <> '' ORDER BY Tipo
    SELECT Id_Puesto AS id, Descripcion AS descripcion
      FROM Nom_Puestos WHERE Estatus = 'ACTIVO' ORDER BY Id_Puesto
END
GO

-- Asistencias por empleado y dia: entrada, salida a comer, regreso y salida son la 1a, 2a, 3a y 4a
-- marcada del dia (Nom_Check_In_Out). Banderas Retardo*: '0' a tiempo, '1' fuera del horario de la
-- sucursal (rh.ZonasHorarias), '2' sin marcada, '3' cubierta por un permiso. Los filtros de
-- sucursal, departamento y puesto llevan la descripcion en Campo1; una lista vacia no filtra.
-- @Retardos = 1: solo dias con algun retardo; @Faltas = 1: solo dias sin ninguna marcada.
CREATE PROCEDURE rh.ListarAsistencias_Completo
    @Sucursales  dbo.TipoFiltroCampos READONLY,
    @Deptos      dbo.TipoFiltroCampos READONLY,
    @Puestos     dbo.TipoFiltroCampos READONLY,
    @FechaInicio DATETIME,
    @FechaFin    DATETIME,
    @Nombre      NVARCHAR(200) = '',
    @Retardos    INT = 0,
    @Faltas      INT = 0,
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''

    CREATE TABLE #Dias (Fecha DATETIME)
    DECLARE @Dia DATETIME
    SET @Dia = CAST(@FechaInicio AS DATE)
    WHILE @Dia <= @FechaFin
    BEGIN
        INSERT INTO #Dias (Fecha) VALUES (@Dia)
        SET @Dia = DATEADD(DAY, 1, @Dia)
    END

    CREATE TABLE #Asis (
        Id_Empleado INT, Empleado NVARCHAR(200), Id_Sucursal NVARCHAR(10), Sucursal NVARCHAR(200),
        Departamento NVARCHAR(200), Puesto NVARCHAR(200), Fecha DATETIME,
        E DATETIME, CS DATETIME, CE DATETIME, S DATETIME,
        HE INT, HCS INT, HCE INT, HS INT, ConPermiso INT,
        RetardoE NVARCHAR(1), RetardoCS NVARCHAR(1), RetardoCE NVARCHAR(1), RetardoS NVARCHAR(1)
    )

    INSERT INTO #Asis (Id_Empleado, Empleado, Id_Sucursal, Sucursal, Departamento, Puesto, Fecha, ConPermiso)
    SELECT E.Id_Empleado, E.Nombre, E.Id_Sucursal, ISNULL(S.Sucursal, ''),
           ISNULL(D.Descripcion, 'SIN_DEPTO'), ISNULL(P.Descripcion, 'SIN_PUESTO'), X.Fecha,
           (SELECT COUNT(*) FROM rh.Permisos PE INNER JOIN rh.PermisosEmpleados PX ON PX.IdPermiso = PE.IdPermiso
             WHERE PE.Estatus = 1 AND (PX.IdEmpleado = E.Id_Empleado OR PX.IdEmpleado = 0)
               AND X.Fecha >= PE.DiaInicio AND X.Fecha <= PE.DiaFin)
      FROM Nom_Empleados E
     INNER JOIN #Dias X ON 1 = 1
      LEFT JOIN Gob_Sucursales S ON S.Id_Sucursal = E.Id_Sucursal
      LEFT JOIN Nom_Departamentos D ON D.Cve_Depto = E.Cve_Depto
      LEFT JOIN Nom_Puestos P ON P.Id_Puesto = E.Id_Puesto
     WHERE E.Estatus = 'ACTIVO'
       AND (ISNULL(@Nombre, '') = '' OR E.Nombre LIKE '%' + @Nombre + '%')
       AND (NOT EXISTS (SELECT 1 FROM @Sucursales) OR ISNULL(S.Sucursal, '') IN (SELECT Campo1 FROM @Sucursales))
       AND (NOT EXISTS (SELECT 1 FROM @Deptos) OR ISNULL(D.Descripcion, 'SIN_DEPTO') IN (SELECT Campo1 FROM @Deptos))
       AND (NOT EXISTS (SELECT 1 FROM @Puestos) OR ISNULL(P.Descripcion, 'SIN_PUESTO') IN (SELECT Campo1 FROM @Puestos))

    UPDATE #Asis SET
        E  = (SELECT MIN(C.FechayHora) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = #Asis.Id_Empleado AND C.Fecha = #Asis.Fecha),
        CS = (SELECT MIN(C.FechayHora) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = #Asis.Id_Empleado AND C.Fecha = #Asis.Fecha
                 AND (SELECT COUNT(*) FROM Nom_Check_In_Out C2 WHERE C2.Id_Empleado = C.Id_Empleado AND C2.Fecha = C.Fecha AND C2.FechayHora < C.FechayHora) = 1),
        CE = (SELECT MIN(C.FechayHora) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = #Asis.Id_Empleado AND C.Fecha = #Asis.Fecha
                 AND (SELECT COUNT(*) FROM Nom_Check_In_Out C2 WHERE C2.Id_Empleado = C.Id_Empleado AND C2.Fecha = C.Fecha AND C2.FechayHora < C.FechayHora) = 2),
        S  = (SELECT MIN(C.FechayHora) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = #Asis.Id_Empleado AND C.Fecha = #Asis.Fecha
                 AND (SELECT COUNT(*) FROM Nom_Check_In_Out C2 WHERE C2.Id_Empleado = C.Id_Empleado AND C2.Fecha = C.Fecha AND C2.FechayHora < C.FechayHora) = 3),
        HE  = (SELECT MIN(DATEPART(HOUR, Z.HoraEntrada) * 60 + DATEPART(MINUTE, Z.HoraEntrada)) FROM rh.ZonasHorarias Z WHERE Z.Id_Sucursal = #Asis.Id_Sucursal AND Z.DiaSemana = CAST(DATEPART(WEEKDAY, #Asis.Fecha) AS NVARCHAR(1))),
        HCS = (SELECT MIN(DATEPART(HOUR, Z.HoraComidaS) * 60 + DATEPART(MINUTE, Z.HoraComidaS)) FROM rh.ZonasHorarias Z WHERE Z.Id_Sucursal = #Asis.Id_Sucursal AND Z.DiaSemana = CAST(DATEPART(WEEKDAY, #Asis.Fecha) AS NVARCHAR(1))),
        HCE = (SELECT MIN(DATEPART(HOUR, Z.HoraComidaE) * 60 + DATEPART(MINUTE, Z.HoraComidaE)) FROM rh.ZonasHorarias Z WHERE Z.Id_Sucursal = #Asis.Id_Sucursal AND Z.DiaSemana = CAST(DATEPART(WEEKDAY, #Asis.Fecha) AS NVARCHAR(1))),
        HS  = (SELECT MIN(DATEPART(HOUR, Z.HoraSalida) * 60 + DATEPART(MINUTE, Z.HoraSalida)) FROM rh.ZonasHorarias Z WHERE Z.Id_Sucursal = #Asis.Id_Sucursal AND Z.DiaSemana = CAST(DATEPART(WEEKDAY, #Asis.Fecha) AS NVARCHAR(1)))

    UPDATE #Asis SET
        RetardoE  = CASE WHEN E IS NULL THEN '2' WHEN HE IS NOT NULL AND DATEPART(HOUR, E) * 60 + DATEPART(MINUTE, E) > HE THEN '1' ELSE '0' END,
        RetardoCS = CASE WHEN CS IS NULL THEN '2' WHEN HCS IS NOT NULL AND DATEPART(HOUR, CS) * 60 + DATEPART(MINUTE, CS) < HCS THEN '1' ELSE '0' END,
        RetardoCE = CASE WHEN CE IS NULL THEN '2' WHEN HCE IS NOT NULL AND DATEPART(HOUR, CE) * 60 + DATEPART(MINUTE, CE) > HCE THEN '1' ELSE '0' END,
        RetardoS  = CASE WHEN S IS NULL THEN '2' WHEN HS IS NOT NULL AND DATEPART(HOUR, S) * 60 + DATEPART(MINUTE, S) < HS THEN '1' ELSE '0' END

    UPDATE #Asis SET
        RetardoE  = CASE WHEN RetardoE  = '0' THEN '0' ELSE '3' END,
        RetardoCS = CASE WHEN RetardoCS = '0' THEN '0' ELSE '3' END,
        RetardoCE = CASE WHEN RetardoCE = '0' THEN '0' ELSE '3' END,
        RetardoS  = CASE WHEN RetardoS  = '0' THEN '0' ELSE '3' END
     WHERE ConPermiso > 0

    SELECT A.Empleado, A.Sucursal, A.Departamento, A.Puesto,
           CONVERT(NVARCHAR(10), A.Fecha, 103) AS Fecha,
           ISNULL(CONVERT(NVARCHAR(8), A.E, 108), '') AS Entrada,
           ISNULL(CONVERT(NVARCHAR(8), A.CS, 108), '') AS [Comida S],
           ISNULL(CONVERT(NVARCHAR(8), A.CE, 108), '') AS [Comida E],
           ISNULL(CONVERT(NVARCHAR(8), A.S, 108), '') AS Salida,
           (SELECT COUNT(*) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = A.Id_Empleado AND C.Fecha = A.Fecha) AS Checadas,
           ISNULL((SELECT MAX(M.Comentario) FROM rh.ComentariosAsistencia M WHERE M.Empleado = A.Empleado AND M.Fecha = A.Fecha), '') AS Comentario,
           CASE WHEN A.ConPermiso > 0 THEN 'SI' ELSE '' END AS Permiso,
           A.Id_Sucursal AS Suc,
           A.RetardoE, A.RetardoCS, A.RetardoCE, A.RetardoS, A.Fecha AS FechaC
      FROM #Asis A
     WHERE (@Retardos = 0 OR A.RetardoE = '1' OR A.RetardoCS = '1' OR A.RetardoCE = '1' OR A.RetardoS = '1')
       AND (@Faltas = 0 OR (A.RetardoE = '2' AND A.RetardoCS = '2' AND A.RetardoCE = '2' AND A.RetardoS = '2'))
     ORDER BY A.Empleado, A.Fecha
END
GO

-- Resumen del periodo por empleado: dias con marcadas, dias con retardo en la entrada, dias sin
-- marcadas (faltas) y dias con permiso. Mismos filtros que rh.ListarAsistencias_Completo.
CREATE PROCEDURE rh.Reporte_Asistencias_Mensual
    @Sucursales  dbo.TipoFiltroCampos READONLY,
    @Deptos      dbo.TipoFiltroCampos READONLY,
    @Puestos     dbo.TipoFiltroCampos READONLY,
    @FechaInicio DATETIME,
    @FechaFin    DATETIME,
    @Nombre      NVARCHAR(200) = '',
    @iError      INT OUTPUT,
    @msg         NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''

    CREATE TABLE #Dias (Fecha DATETIME)
    DECLARE @Dia DATETIME
    SET @Dia = CAST(@FechaInicio AS DATE)
    WHILE @Dia <= @FechaFin
    BEGIN
        INSERT INTO #Dias (Fecha) VALUES (@Dia)
        SET @Dia = DATEADD(DAY, 1, @Dia)
    END

    CREATE TABLE #Mes (Id_Empleado INT, Empleado NVARCHAR(200), Id_Sucursal NVARCHAR(10), Sucursal NVARCHAR(200),
                       Departamento NVARCHAR(200), Puesto NVARCHAR(200), Fecha DATETIME, Checadas INT,
                       Entrada INT, HE INT, ConPermiso INT)

    INSERT INTO #Mes (Id_Empleado, Empleado, Id_Sucursal, Sucursal, Departamento, Puesto, Fecha, Checadas, ConPermiso)
    SELECT E.Id_Empleado, E.Nombre, E.Id_Sucursal, ISNULL(S.Sucursal, ''),
           ISNULL(D.Descripcion, 'SIN_DEPTO'), ISNULL(P.Descripcion, 'SIN_PUESTO'), X.Fecha,
           (SELECT COUNT(*) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = E.Id_Empleado AND C.Fecha = X.Fecha),
           (SELECT COUNT(*) FROM rh.Permisos PE INNER JOIN rh.PermisosEmpleados PX ON PX.IdPermiso = PE.IdPermiso
             WHERE PE.Estatus = 1 AND (PX.IdEmpleado = E.Id_Empleado OR PX.IdEmpleado = 0)
               AND X.Fecha >= PE.DiaInicio AND X.Fecha <= PE.DiaFin)
      FROM Nom_Empleados E
     INNER JOIN #Dias X ON 1 = 1
      LEFT JOIN Gob_Sucursales S ON S.Id_Sucursal = E.Id_Sucursal
      LEFT JOIN Nom_Departamentos D ON D.Cve_Depto = E.Cve_Depto
      LEFT JOIN Nom_Puestos P ON P.Id_Puesto = E.Id_Puesto
     WHERE E.Estatus = 'ACTIVO'
       AND (ISNULL(@Nombre, '') = '' OR E.Nombre LIKE '%' + @Nombre + '%')
       AND (NOT EXISTS (SELECT 1 FROM @Sucursales) OR ISNULL(S.Sucursal, '') IN (SELECT Campo1 FROM @Sucursales))
       AND (NOT EXISTS (SELECT 1 FROM @Deptos) OR ISNULL(D.Descripcion, 'SIN_DEPTO') IN (SELECT Campo1 FROM @Deptos))
       AND (NOT EXISTS (SELECT 1 FROM @Puestos) OR ISNULL(P.Descripcion, 'SIN_PUESTO') IN (SELECT Campo1 FROM @Puestos))

    UPDATE #Mes SET
        Entrada = (SELECT MIN(DATEPART(HOUR, C.FechayHora) * 60 + DATEPART(MINUTE, C.FechayHora)) FROM Nom_Check_In_Out C WHERE C.Id_Empleado = #Mes.Id_Empleado AND C.Fecha = #Mes.Fecha),
        HE = (SELECT MIN(DATEPART(HOUR, Z.HoraEntrada) * 60 + DATEPART(MINUTE, Z.HoraEntrada)) FROM rh.ZonasHorarias Z WHERE Z.Id_Sucursal = #Mes.Id_Sucursal AND Z.DiaSemana = CAST(DATEPART(WEEKDAY, #Mes.Fecha) AS NVARCHAR(1)))

    SELECT Empleado, Sucursal, Departamento, Puesto,
           SUM(CASE WHEN Checadas > 0 THEN 1 ELSE 0 END) AS Asistencias,
           SUM(CASE WHEN Checadas > 0 AND HE IS NOT NULL AND Entrada > HE AND ConPermiso = 0 THEN 1 ELSE 0 END) AS Retardos,
           SUM(CASE WHEN Checadas = 0 AND ConPermiso = 0 THEN 1 ELSE 0 END) AS Faltas,
           SUM(CASE WHEN ConPermiso > 0 THEN 1 ELSE 0 END) AS Permisos
      FROM #Mes
     GROUP BY Id_Empleado, Empleado, Sucursal, Departamento, Puesto
     ORDER BY Empleado
END
GO

-- Corrige una marcada del reporte: @opc 1 cambia la hora de la marcada @FechaHora, 2 agrega una
-- marcada ese dia a la hora @Hora, 3 borra la marcada @FechaHora. @Nombre es el nombre del empleado.
CREATE PROCEDURE UpdateChecadasReloj
    @opc       INT,
    @Hora      TIME,
    @Nombre    NVARCHAR(200),
    @FechaHora DATETIME,
    @iError    INT OUTPUT,
    @msg       NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    DECLARE @Id_Empleado INT
    DECLARE @Nueva DATETIME
    SELECT @Id_Empleado = MIN(Id_Empleado) FROM Nom_Empleados WHERE Nombre = @Nombre
    SET @Nueva = CAST(CONVERT(NVARCHAR(10), @FechaHora, 120) + ' ' + CONVERT(NVARCHAR(8), @Hora, 108) AS DATETIME)
    IF @Id_Empleado IS NULL
    BEGIN
        SELECT 'No existe el empleado ' + @Nombre AS Mensaje
        RETURN
    END
    IF @opc = 1
    BEGIN
        UPDATE Nom_Check_In_Out SET FechayHora = @Nueva, Hora = CONVERT(NVARCHAR(5), @Nueva, 108), Fum = GETDATE()
         WHERE Id_Empleado = @Id_Empleado AND FechayHora = @FechaHora
        SELECT 'Checada actualizada' AS Mensaje
    END
    ELSE IF @opc = 2
    BEGIN
        INSERT INTO Nom_Check_In_Out (Id_Empresa, Id_Checador, Id_Empleado, EnrollNumber, FechayHora, Fecha, Hora, TipoAsistencia, Fum)
        SELECT ISNULL((SELECT MIN(R.Id_Empresa) FROM Nom_Rel_Emp_Emp R WHERE R.Id_Empleado = @Id_Empleado AND R.Estatus = 1), ''),
               0, @Id_Empleado, @Id_Empleado, @Nueva, CAST(@FechaHora AS DATE), CONVERT(NVARCHAR(5), @Nueva, 108), 0, GETDATE()
        SELECT 'Checada agregada' AS Mensaje
    END
    ELSE IF @opc = 3
    BEGIN
        DELETE FROM Nom_Check_In_Out WHERE Id_Empleado = @Id_Empleado AND FechayHora = @FechaHora
        SELECT 'Checada eliminada' AS Mensaje
    END
END
GO

-- Horarios por sucursal: @opc 1 los lee, @opc 2 los reemplaza por los de @Tabla
CREATE PROCEDURE ModificarZonasHorariasReportes
    @opc    INT,
    @Tabla  dbo.TipoZonaHoraria READONLY,
    @iError INT OUTPUT,
    @msg    NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF @opc = 2
    BEGIN
        DELETE FROM rh.ZonasHorarias
        INSERT INTO rh.ZonasHorarias (Id_Sucursal, HoraEntrada, HoraComidaS, HoraComidaE, HoraSalida, DiaSemana)
        SELECT Id_Sucursal, HoraEntrada, HoraComidaS, HoraComidaE, HoraSalida, DiaSemana FROM @Tabla
        SELECT COUNT(*) AS Horarios FROM rh.ZonasHorarias
        RETURN
    END
    SELECT Id_Sucursal, HoraEntrada, HoraComidaS, HoraComidaE, HoraSalida, DiaSemana
      FROM rh.ZonasHorarias
     ORDER BY Id_Sucursal, DiaSemana
END
GO

-- Comentario del dia de un empleado: @opcion 1 lo guarda, 2 lo lee (comentario, permiso)
CREATE PROCEDURE rh.comentario_asistencia
    @Fecha      DATETIME,
    @Empleado   NVARCHAR(200),
    @Comentario NVARCHAR(1000) = '',
    @Permiso    INT = 0,
    @opcion     INT,
    @iError     INT OUTPUT,
    @msg        NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF @opcion = 1
    BEGIN
        DELETE FROM rh.ComentariosAsistencia WHERE Empleado = @Empleado AND Fecha = CAST(@Fecha AS DATE)
        INSERT INTO rh.ComentariosAsistencia (Fecha, Empleado, Comentario, Permiso, Fum)
        VALUES (CAST(@Fecha AS DATE), @Empleado, @Comentario, @Permiso, GETDATE())
        SELECT 'Comentario guardado correctamente' AS Mensaje
        RETURN
    END
    SELECT Comentario, Permiso FROM rh.ComentariosAsistencia
     WHERE Empleado = @Empleado AND Fecha = CAST(@Fecha AS DATE)
END
GO

-- Tipos de permiso: @opc 1 los que se capturan, 2 la lista del filtro (con TODOS = 0)
CREATE PROCEDURE rh.Parametros_Permisos
    @opc    INT,
    @iError INT OUTPUT,
    @msg    NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF @opc = 2
    BEGIN
        SELECT 0 AS IdTipoPermiso, 'TODOS' AS Descripcion
        UNION ALL
        SELECT IdTipoPermiso, Descripcion FROM rh.TiposPermiso
        ORDER BY IdTipoPermiso
        RETURN
    END
    SELECT IdTipoPermiso, Descripcion FROM rh.TiposPermiso WHERE Captura = 1 ORDER BY IdTipoPermiso
END
GO

-- @opc 1: permisos que tocan el periodo (tipo 0 = todos, empleado 0 = todos);
-- @opc 2: empleados del permiso @idPermiso
CREATE PROCEDURE rh.consultaPermisos
    @opc           INT,
    @FechaIni      DATETIME,
    @FechaFin      DATETIME,
    @TipoPermiso   INT = 0,
    @idEmpleadoSel INT = 0,
    @idPermiso     INT = 0,
    @iError        INT OUTPUT,
    @msg           NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF @opc = 2
    BEGIN
        SELECT X.IdEmpleado, ISNULL(E.Nombre, 'TODOS') AS Nombre
          FROM rh.PermisosEmpleados X
          LEFT JOIN Nom_Empleados E ON E.Id_Empleado = X.IdEmpleado
         WHERE X.IdPermiso = @idPermiso
         ORDER BY X.IdEmpleado
        RETURN
    END
    SELECT P.IdPermiso, T.Descripcion AS Tipo, P.DiaInicio, P.DiaFin, P.HoraInicio, P.HoraFin,
           P.Observaciones,
           (SELECT COUNT(*) FROM rh.PermisosEmpleados X WHERE X.IdPermiso = P.IdPermiso) AS Empleados,
           CASE WHEN P.Estatus = 1 THEN 'ACTIVO' ELSE 'CANCELADO' END AS Estatus,
           P.UsuarioFum AS Usuario, P.Fum
      FROM rh.Permisos P
      LEFT JOIN rh.TiposPermiso T ON T.IdTipoPermiso = P.TipoPermiso
     WHERE P.DiaFin >= CAST(@FechaIni AS DATE) AND P.DiaInicio <= CAST(@FechaFin AS DATE)
       AND (@TipoPermiso = 0 OR P.TipoPermiso = @TipoPermiso)
       AND (@idEmpleadoSel = 0 OR EXISTS (SELECT 1 FROM rh.PermisosEmpleados X WHERE X.IdPermiso = P.IdPermiso
                                           AND (X.IdEmpleado = @idEmpleadoSel OR X.IdEmpleado = 0)))
     ORDER BY P.IdPermiso
END
GO

-- Permisos: @opc 1 alta (regresa 1), 2 modifica @IdPermiso, 3 cancela @IdPermiso, 4 lee @IdPermiso
-- (IdEmpleado, Nombre, Vacaciones, Eliminar, IdPermiso, RangoFechas, TodoElDia, DiaInicio, DiaFin,
-- HoraInicio, HoraFin, Observaciones, TipoPermiso: una fila por empleado).
CREATE PROCEDURE rh.ABC_Permisos_Asistencias
    @opc       INT,
    @IdPermiso INT = 0,
    @Usuario   NVARCHAR(100) = '',
    @Data      rh.TipoPermisoDatos READONLY,
    @Empleados rh.TipoValor READONLY,
    @iError    INT OUTPUT,
    @msg       NVARCHAR(500) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF @opc = 1
    BEGIN
        INSERT INTO rh.Permisos (DiaInicio, DiaFin, HoraInicio, HoraFin, RangoFechas, TodoElDia, TipoPermiso,
                                 Observaciones, Estatus, UsuarioFum, Fum)
        SELECT DiaInicio, DiaFin, HoraInicio, HoraFin, RangoFechas, TodoElDia, TipoPermiso,
               ISNULL(Observaciones, ''), 1, @Usuario, GETDATE()
          FROM @Data
        SET @IdPermiso = SCOPE_IDENTITY()
        INSERT INTO rh.PermisosEmpleados (IdPermiso, IdEmpleado)
        SELECT DISTINCT @IdPermiso, Valor FROM @Empleados
        SELECT 1 AS Resultado
        RETURN
    END
    IF @opc = 2
    BEGIN
        DECLARE @DiaInicio DATE, @DiaFin DATE, @HoraInicio TIME, @HoraFin TIME, @RangoFechas BIT,
                @TodoElDia BIT, @TipoPermiso INT, @Observaciones NVARCHAR(500)
        SELECT @DiaInicio = DiaInicio, @DiaFin = DiaFin, @HoraInicio = HoraInicio, @HoraFin = HoraFin,
               @RangoFechas = RangoFechas, @TodoElDia = TodoElDia, @TipoPermiso = TipoPermiso,
               @Observaciones = ISNULL(Observaciones, '')
          FROM @Data
        UPDATE rh.Permisos SET
               DiaInicio = @DiaInicio, DiaFin = @DiaFin, HoraInicio = @HoraInicio, HoraFin = @HoraFin,
               RangoFechas = @RangoFechas, TodoElDia = @TodoElDia, TipoPermiso = @TipoPermiso,
               Observaciones = @Observaciones, UsuarioFum = @Usuario, Fum = GETDATE()
         WHERE IdPermiso = @IdPermiso
        DELETE FROM rh.PermisosEmpleados WHERE IdPermiso = @IdPermiso
        INSERT INTO rh.PermisosEmpleados (IdPermiso, IdEmpleado)
        SELECT DISTINCT @IdPermiso, Valor FROM @Empleados
        SELECT 1 AS Resultado
        RETURN
    END
    IF @opc = 3
    BEGIN
        UPDATE rh.Permisos SET Estatus = 0, UsuarioFum = @Usuario, Fum = GETDATE() WHERE IdPermiso = @IdPermiso
        SELECT 1 AS Resultado
        RETURN
    END
    SELECT X.IdEmpleado, ISNULL(E.Nombre, 'TODOS') AS Nombre, 0 AS Vacaciones, 'X' AS Eliminar,
           P.IdPermiso, P.RangoFechas, P.TodoElDia, P.DiaInicio, P.DiaFin, P.HoraInicio, P.HoraFin,
           P.Observaciones, P.TipoPermiso
      FROM rh.Permisos P
     INNER JOIN rh.PermisosEmpleados X ON X.IdPermiso = P.IdPermiso
      LEFT JOIN Nom_Empleados E ON E.Id_Empleado = X.IdEmpleado
     WHERE P.IdPermiso = @IdPermiso
     ORDER BY X.IdEmpleado
END
GO

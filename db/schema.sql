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


-- nomina
-- =============================================================================================
--  Nomina: movimientos de asistencia, percepciones, deducciones, conceptos, limites por
--  departamento, respaldos de la lista de rayas y nominas importadas de Microsip
-- =============================================================================================

-- borrowed: Nom_Empleados (owner empleados): las columnas que leen las listas de rayas
ALTER TABLE Nom_Empleados ADD Id_Empresa NVARCHAR(10) NULL
ALTER TABLE Nom_Empleados ADD Id_Sucursal NVARCHAR(10) NULL
ALTER TABLE Nom_Empleados ADD Rfc NVARCHAR(25) NULL
ALTER TABLE Nom_Empleados ADD Id_Puesto INT NULL
ALTER TABLE Nom_Empleados ADD Cve_Depto NVARCHAR(50) NULL
ALTER TABLE Nom_Empleados ADD Cve_DeptoGasto NVARCHAR(50) NULL
ALTER TABLE Nom_Empleados ADD Tipo NVARCHAR(50) NULL
ALTER TABLE Nom_Empleados ADD Estatus NVARCHAR(20) NULL
ALTER TABLE Nom_Empleados ADD EstatusOpe NVARCHAR(20) NULL
ALTER TABLE Nom_Empleados ADD Tipo_Pago NVARCHAR(25) NULL
ALTER TABLE Nom_Empleados ADD Banco NVARCHAR(30) NULL
ALTER TABLE Nom_Empleados ADD Tarjeta NVARCHAR(30) NULL
ALTER TABLE Nom_Empleados ADD Cuenta NVARCHAR(30) NULL
ALTER TABLE Nom_Empleados ADD Clabe NVARCHAR(30) NULL
ALTER TABLE Nom_Empleados ADD SueldoReal MONEY NULL
ALTER TABLE Nom_Empleados ADD SueldoNominal MONEY NULL
ALTER TABLE Nom_Empleados ADD FechaIngreso DATETIME NULL
GO

-- borrowed: usuarios_grids_vistas (owner empleados): columnas visibles de cada grid por usuario
CREATE TABLE usuarios_grids_vistas (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Formulario          NVARCHAR(100)  NOT NULL,
    Columna             NVARCHAR(100)  NOT NULL,
    Descripcion         NVARCHAR(200)  NOT NULL DEFAULT '',
    Grid                NVARCHAR(100)  NOT NULL DEFAULT '',
    Valor               NVARCHAR(10)   NOT NULL DEFAULT '1',
    Id_Usuario          NVARCHAR(100)  NOT NULL,
    Orden               INT            NOT NULL DEFAULT 0,
    glb_usuario_hosting NVARCHAR(50)   NOT NULL DEFAULT ''
)
GO

-- borrowed: Nom_Rel_Emp_Emp (owner empleados): empleado activo (Estatus 1) en una empresa
CREATE TABLE Nom_Rel_Emp_Emp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO

-- borrowed: Nom_Departamentos (owner empleados): limite_* = limites por departamento que
-- leen los dialogos de asistencias, percepciones y deducciones
CREATE TABLE Nom_Departamentos (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto           NVARCHAR(50)   NOT NULL,
    Descripcion         NVARCHAR(200)  NOT NULL DEFAULT '',
    Nombre              NVARCHAR(200)  NOT NULL DEFAULT '',
    Departamento        NVARCHAR(50)   NOT NULL DEFAULT '',
    Id_Empresa          NVARCHAR(10)   NOT NULL DEFAULT '',
    Frecuencia_Pago     NVARCHAR(20)   NOT NULL DEFAULT 'SEMANAL',
    Estatus             NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    Limite_Empleados    INT            NOT NULL DEFAULT 0,
    Limite_Percepciones MONEY          NOT NULL DEFAULT 0,
    Limite_Deducciones  MONEY          NOT NULL DEFAULT 0,
    glb_usuario_hosting NVARCHAR(50)   NOT NULL DEFAULT ''
)
GO

-- borrowed: Nom_Puestos (owner empleados)
CREATE TABLE Nom_Puestos (
    Id_Puesto       INT IDENTITY(1,1) PRIMARY KEY,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Cve_Depto       NVARCHAR(50)   NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO

-- borrowed: Nom_DeptoGastos (owner empleados)
CREATE TABLE Nom_DeptoGastos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto       NVARCHAR(50)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT ''
)
GO

-- borrowed: Nom_Pagos_Vacaciones (owner prestamos): periodos vacacionales del empleado
CREATE TABLE Nom_Pagos_Vacaciones (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Movimiento      NVARCHAR(10)   NOT NULL,
    Fecha_Inicial   DATETIME       NULL,
    Fecha_Final     DATETIME       NULL,
    Años            INT            NOT NULL DEFAULT 0,
    Dias            INT            NOT NULL DEFAULT 0,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO

-- borrowed: Nom_Movimientos_Nomina (owner prestamos): conceptos pagados por periodo (Concepto
-- empieza con P = percepcion, D = deduccion)
CREATE TABLE Nom_Movimientos_Nomina (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Concepto        NVARCHAR(100)  NOT NULL DEFAULT '',
    Movimiento      NVARCHAR(10)   NOT NULL DEFAULT '',
    Dias_Pago       INT            NOT NULL DEFAULT 0,
    Importe         MONEY          NOT NULL DEFAULT 0,
    Fecha           DATETIME       NULL,
    FechaFin        DATETIME       NULL
)
GO

-- Movimientos de asistencia por dia: Hora = tipo (Asist, Falta, Vaca, Anti, Fest, Domi);
-- Movimiento = periodo vacacional (Vaca). Los dias trabajados son las fechas distintas.
CREATE TABLE Nom_Movimientos (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado          INT            NOT NULL,
    Empleado             NVARCHAR(20)   NULL,
    Fecha                DATETIME       NOT NULL,
    Fecha_y_Hora         DATETIME       NULL,
    Hora                 NVARCHAR(10)   NOT NULL DEFAULT '',
    Movimiento           NVARCHAR(10)   NOT NULL DEFAULT '',
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    Id_Empresa           NVARCHAR(10)   NOT NULL,
    Fum                  DATETIME       NULL,
    Id_Usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Percepciones del empleado por fecha (Concepto de Nom_Conceptos tipo PERCEPCION; PTU y
-- AGUINALDO alimentan sus listas)
CREATE TABLE Nom_Percepciones (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado          INT            NOT NULL,
    Concepto             NVARCHAR(100)  NOT NULL,
    Fecha                DATETIME       NOT NULL,
    Percepcion           MONEY          NOT NULL DEFAULT 0,
    Dias_Pago            INT            NOT NULL DEFAULT 0,
    Salario_Diario       MONEY          NOT NULL DEFAULT 0,
    Movimiento           NVARCHAR(10)   NOT NULL DEFAULT '',
    Observaciones        NVARCHAR(500)  NOT NULL DEFAULT '',
    Fecha_Alta           DATETIME       NULL,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    Id_Empresa           NVARCHAR(10)   NOT NULL,
    Fum                  DATETIME       NULL,
    Id_Usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Deducciones del empleado por fecha ('DESCUENTO POR PENSION' va aparte en la lista)
CREATE TABLE Nom_Deducciones (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado          INT            NOT NULL,
    Concepto             NVARCHAR(100)  NOT NULL,
    Fecha                DATETIME       NOT NULL,
    Deduccion            MONEY          NOT NULL DEFAULT 0,
    Dias_Pago            INT            NOT NULL DEFAULT 0,
    Movimiento           NVARCHAR(10)   NOT NULL DEFAULT '',
    Observaciones        NVARCHAR(500)  NOT NULL DEFAULT '',
    Fecha_Alta           DATETIME       NULL,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    Id_Empresa           NVARCHAR(10)   NOT NULL,
    Fum                  DATETIME       NULL,
    Id_Usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Conceptos de los combos de percepciones y deducciones (Tipo PERCEPCION o DEDUCCION)
CREATE TABLE Nom_Conceptos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Concepto        NVARCHAR(100)  NOT NULL,
    Tipo            NVARCHAR(20)   NOT NULL,
    Orden           INT            NOT NULL DEFAULT 0,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO

-- Aumentos temporales a los limites de un departamento (se suman a los de Nom_Departamentos
-- entre Fecha_Inicial y Fecha_Final)
CREATE TABLE Nom_Limites_Departamentos (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto           NVARCHAR(50)   NOT NULL,
    Id_Empresa          NVARCHAR(10)   NOT NULL,
    Fecha_Inicial       DATETIME       NOT NULL,
    Fecha_Final         DATETIME       NOT NULL,
    Limite_Empleados    INT            NOT NULL DEFAULT 0,
    Limite_Percepciones MONEY          NOT NULL DEFAULT 0,
    Limite_Deducciones  MONEY          NOT NULL DEFAULT 0
)
GO

-- Horas extra por empleado y fecha (lista de rayas detallada)
CREATE TABLE nominas_horas_extra (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL,
    Fecha           DATETIME       NOT NULL,
    Horas           DECIMAL(10,2)  NOT NULL DEFAULT 0
)
GO

-- Respaldo de la lista de rayas detallada (ErpLista_Nominas_Rayas_Detallados.GeneraRespaldoRayas)
CREATE TABLE nominas_respaldos_rayas (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    Descripcion         NVARCHAR(250)  NOT NULL DEFAULT '',
    FechaIni            NVARCHAR(20)   NULL,
    FechaFin            NVARCHAR(20)   NULL,
    Tipo                NVARCHAR(50)   NOT NULL DEFAULT '',
    Cve_Depto           NVARCHAR(50)   NOT NULL DEFAULT '',
    Cve_DeptoGasto      NVARCHAR(50)   NOT NULL DEFAULT '',
    Nombre_Departamento NVARCHAR(200)  NOT NULL DEFAULT '',
    Id_Empleado         INT            NOT NULL,
    Nombre              NVARCHAR(200)  NOT NULL DEFAULT '',
    Id_Puesto           INT            NULL,
    DiasT               INT            NOT NULL DEFAULT 0,
    SueldoReal          MONEY          NOT NULL DEFAULT 0,
    Sueldo              MONEY          NOT NULL DEFAULT 0,
    HorasExtra          DECIMAL(10,2)  NOT NULL DEFAULT 0,
    PagoHoras           MONEY          NOT NULL DEFAULT 0,
    Percepciones        MONEY          NOT NULL DEFAULT 0,
    Deducciones         MONEY          NOT NULL DEFAULT 0,
    TotalaPagar         MONEY          NOT NULL DEFAULT 0,
    Fum                 DATETIME       NULL,
    Id_Usuario          NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Los nombres de la nomina anterior (nominas_*, NomEmpleados) sobre las mismas tablas
CREATE VIEW NomEmpleados AS
SELECT ne.Id_Empleado, CAST(ne.Id_Empleado AS NVARCHAR(20)) AS Empleado, ne.Nombre, ne.Id_Empresa,
       ne.Id_Sucursal, ne.Cve_Depto, ne.Cve_DeptoGasto, ne.Id_Puesto, ne.Tipo, ne.Estatus,
       ne.Tarjeta, ne.SueldoReal, ne.SueldoNominal
  FROM Nom_Empleados ne
GO
CREATE VIEW nominas_movimientos AS
SELECT nm.Id_Empleado, CAST(nm.Id_Empleado AS NVARCHAR(20)) AS Empleado, nm.Fecha, nm.Hora,
       nm.Movimiento, nm.Id_Empresa
  FROM Nom_Movimientos nm
GO
CREATE VIEW nominas_movimientos_nomina AS
SELECT Id_Empleado, Concepto, Movimiento, Dias_Pago, Importe, Fecha, FechaFin
  FROM Nom_Movimientos_Nomina
GO
CREATE VIEW nominas_departamentos AS
SELECT Cve_Depto, Nombre, Descripcion, Frecuencia_Pago, Estatus
  FROM Nom_Departamentos
GO
-- El puesto y el departamento de gastos de cada empleado
CREATE VIEW nominas_puestos AS
SELECT ne.Id_Empleado, ne.Id_Empresa, np.Id_Puesto, np.Descripcion
  FROM Nom_Puestos np INNER JOIN Nom_Empleados ne ON ne.Id_Puesto = np.Id_Puesto
GO
CREATE VIEW nominas_DeptoGastos AS
SELECT ne.Id_Empleado, ne.Id_Empresa, ng.Cve_Depto AS Cve_DeptoGasto, ng.Descripcion
  FROM Nom_DeptoGastos ng INNER JOIN Nom_Empleados ne ON ne.Cve_DeptoGasto = ng.Cve_Depto
GO

-- Nominas de Microsip (frmSincronizaMicrosip): un renglon por nomina, empleado y concepto,
-- con las columnas de su consulta en el mismo orden
CREATE TABLE Nom_Nominas_Microsip (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa           NVARCHAR(10)   NOT NULL,
    Nomina_Id            INT            NOT NULL,
    Fecha_Pago           DATETIME       NOT NULL,
    Pago_Nomina_Id       INT            NOT NULL,
    Tipo_Nom             NVARCHAR(1)    NOT NULL DEFAULT 'N',
    Dias_Periodo         INT            NOT NULL DEFAULT 0,
    Empleado_Id          INT            NOT NULL,
    Numero               INT            NOT NULL,
    NSS                  NVARCHAR(20)   NULL,
    Apellido_Paterno     NVARCHAR(50)   NULL,
    Apellido_Materno     NVARCHAR(50)   NULL,
    Nombres              NVARCHAR(100)  NULL,
    Concepto_No_Id       INT            NOT NULL,
    Nombre               NVARCHAR(50)   NULL,
    Naturaleza           NVARCHAR(1)    NULL,
    Tipo                 NVARCHAR(1)    NULL,
    Clave                NVARCHAR(10)   NULL,
    Tipo_Sat             NVARCHAR(10)   NULL,
    Forma_Pago           NVARCHAR(1)    NULL,
    Cuota                DECIMAL(15,2)  NOT NULL DEFAULT 0,
    Unidades             DECIMAL(15,2)  NOT NULL DEFAULT 0,
    Importe              DECIMAL(15,2)  NOT NULL DEFAULT 0,
    Importe_Gravable     DECIMAL(15,2)  NOT NULL DEFAULT 0,
    Importe_Exento       DECIMAL(15,2)  NOT NULL DEFAULT 0,
    Tipo_Otros_Pagos_Sat NVARCHAR(10)   NULL,
    Fum                  DATETIME       NULL,
    Id_Usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Renglones que manda NOM_SP_Imp_Nomina_Microsip (en el orden de la consulta a Microsip)
CREATE TYPE dbo.TipoNominaMicrosip AS TABLE (
    Id_Empresa           NVARCHAR(10)   NULL,
    Nomina_Id            INT            NULL,
    Fecha_Pago           DATETIME       NULL,
    Pago_Nomina_Id       INT            NULL,
    Tipo_Nom             NVARCHAR(1)    NULL,
    Dias_Periodo         INT            NULL,
    Empleado_Id          INT            NULL,
    Numero               INT            NULL,
    NSS                  NVARCHAR(20)   NULL,
    Apellido_Paterno     NVARCHAR(50)   NULL,
    Apellido_Materno     NVARCHAR(50)   NULL,
    Nombres              NVARCHAR(100)  NULL,
    Concepto_No_Id       INT            NULL,
    Nombre               NVARCHAR(50)   NULL,
    Naturaleza           NVARCHAR(1)    NULL,
    Tipo                 NVARCHAR(1)    NULL,
    Clave                NVARCHAR(10)   NULL,
    Tipo_Sat             NVARCHAR(10)   NULL,
    Forma_Pago           NVARCHAR(1)    NULL,
    Cuota                DECIMAL(15,2)  NULL,
    Unidades             DECIMAL(15,2)  NULL,
    Importe              DECIMAL(15,2)  NULL,
    Importe_Gravable     DECIMAL(15,2)  NULL,
    Importe_Exento       DECIMAL(15,2)  NULL,
    Tipo_Otros_Pagos_Sat NVARCHAR(10)   NULL
)
GO

-- Guarda las nominas leidas de Microsip: las nominas que llegan reemplazan a las guardadas
-- con el mismo Nomina_Id en la empresa, todo en una transaccion.
CREATE PROCEDURE NOM_SP_Imp_Nomina_Microsip
    @Nomina     dbo.TipoNominaMicrosip READONLY,
    @Id_Usuario NVARCHAR(100),
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    BEGIN TRY
        BEGIN TRAN
        DELETE FROM Nom_Nominas_Microsip
         WHERE EXISTS (SELECT 1 FROM @Nomina N
                        WHERE N.Id_Empresa = Nom_Nominas_Microsip.Id_Empresa
                          AND N.Nomina_Id = Nom_Nominas_Microsip.Nomina_Id)
        INSERT INTO Nom_Nominas_Microsip (Id_Empresa, Nomina_Id, Fecha_Pago, Pago_Nomina_Id, Tipo_Nom,
               Dias_Periodo, Empleado_Id, Numero, NSS, Apellido_Paterno, Apellido_Materno, Nombres,
               Concepto_No_Id, Nombre, Naturaleza, Tipo, Clave, Tipo_Sat, Forma_Pago, Cuota, Unidades,
               Importe, Importe_Gravable, Importe_Exento, Tipo_Otros_Pagos_Sat, Fum, Id_Usuario)
        SELECT Id_Empresa, Nomina_Id, Fecha_Pago, Pago_Nomina_Id, ISNULL(Tipo_Nom, 'N'),
               ISNULL(Dias_Periodo, 0), Empleado_Id, Numero, NSS, Apellido_Paterno, Apellido_Materno, Nombres,
               Concepto_No_Id, Nombre, Naturaleza, Tipo, Clave, Tipo_Sat, Forma_Pago, ISNULL(Cuota, 0),
               ISNULL(Unidades, 0), ISNULL(Importe, 0), ISNULL(Importe_Gravable, 0), ISNULL(Importe_Exento, 0),
               Tipo_Otros_Pagos_Sat, GETDATE(), @Id_Usuario
          FROM @Nomina
        COMMIT TRAN
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK TRAN
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Nominas de Microsip pagadas entre dos fechas: una fila por nomina con sus empleados y el
-- neto (percepciones menos deducciones, Naturaleza P/D)
CREATE PROCEDURE NOM_SP_Pagos_Nomina_Microsip
    @Id_Empresa NVARCHAR(10),
    @FechaIni   NVARCHAR(10),
    @FechaFin   NVARCHAR(10)
AS
BEGIN
    SET NOCOUNT ON
    SELECT M.Fecha_Pago AS FECHA_PAGO, M.Nomina_Id AS NOMINA_ID, M.Tipo_Nom, M.Dias_Periodo AS DIAS_PERIODO,
           COUNT(DISTINCT M.Empleado_Id) AS NEmpleados,
           SUM(CASE WHEN M.Naturaleza = 'D' THEN -M.Importe ELSE M.Importe END) AS IMPORTE
      FROM Nom_Nominas_Microsip M
     WHERE M.Id_Empresa = @Id_Empresa
       AND M.Fecha_Pago >= @FechaIni
       AND M.Fecha_Pago <= @FechaFin
     GROUP BY M.Fecha_Pago, M.Nomina_Id, M.Tipo_Nom, M.Dias_Periodo
     ORDER BY M.Fecha_Pago, M.Nomina_Id
END
GO

-- Detalle de una nomina de Microsip: un renglon por empleado y concepto
CREATE PROCEDURE NOM_SP_Pagos_Nomina_Microsip_det
    @Id_Empresa NVARCHAR(10),
    @Nomina_Id  INT
AS
BEGIN
    SET NOCOUNT ON
    SELECT M.Numero, M.NSS,
           LTRIM(RTRIM(ISNULL(M.Apellido_Paterno, '') + ' ' + ISNULL(M.Apellido_Materno, '') + ' ' + ISNULL(M.Nombres, ''))) AS Nombre,
           M.Clave, M.Nombre AS Concepto, M.Unidades AS Dias, M.Importe
      FROM Nom_Nominas_Microsip M
     WHERE M.Id_Empresa = @Id_Empresa
       AND M.Nomina_Id = @Nomina_Id
     ORDER BY M.Numero, M.Concepto_No_Id
END
GO

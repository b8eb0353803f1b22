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


-- prestamos
-- =============================================================================================
--  Prestamos de nomina, periodos vacacionales y descuentos programados
--  (ErpNominas_Abc_Prestamos_Empleados, ErpNominas_Pagos_Prestamos, ErpNominas_Abc_Pagos_Vacaciones,
--  ErpNominas_Pagos_Infonavit_Fonacot, ErpNominas_Percepciones, ErpNominas_Deducciones,
--  ErpNominas_Cambiar_Fecha_Prestamo)
-- =============================================================================================

-- borrowed: Nom_Empleados (owner empleados)
ALTER TABLE Nom_Empleados ADD id_empresa NVARCHAR(25) NULL
ALTER TABLE Nom_Empleados ADD id_sucursal NVARCHAR(20) NULL
ALTER TABLE Nom_Empleados ADD cve_depto NVARCHAR(50) NULL
ALTER TABLE Nom_Empleados ADD id_puesto INT NULL
ALTER TABLE Nom_Empleados ADD tipo NVARCHAR(50) NULL
ALTER TABLE Nom_Empleados ADD estatus NVARCHAR(20) NULL
ALTER TABLE Nom_Empleados ADD fechaingreso DATETIME NULL
ALTER TABLE Nom_Empleados ADD SalarioDiarioInt MONEY NULL
ALTER TABLE Nom_Empleados ADD SueldoReal MONEY NULL
GO
-- borrowed: Gob_Empresas (solicitud de prestamo)
ALTER TABLE Gob_Empresas ADD Direccion NVARCHAR(250) NOT NULL DEFAULT ''
GO
-- borrowed: NomEmpleados (owner empleados): nombre anterior de Nom_Empleados
CREATE SYNONYM NomEmpleados FOR dbo.Nom_Empleados
GO
-- borrowed: Nom_Rel_Emp_Emp (owner empleados)
CREATE TABLE Nom_Rel_Emp_Emp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    id_empleado     INT            NOT NULL,
    id_empresa      NVARCHAR(25)   NOT NULL,
    Estatus         INT            NOT NULL DEFAULT 1
)
GO
-- borrowed: Nom_Departamentos (owner empleados)
CREATE TABLE Nom_Departamentos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa      NVARCHAR(25)   NOT NULL DEFAULT '',
    cve_depto       NVARCHAR(50)   NOT NULL,
    descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    frecuencia_pago NVARCHAR(20)   NOT NULL DEFAULT 'SEMANAL',
    estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO
CREATE SYNONYM nominas_departamentos FOR dbo.Nom_Departamentos
GO
-- borrowed: Nom_Puestos (owner empleados)
CREATE TABLE Nom_Puestos (
    id_puesto       INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa      NVARCHAR(25)   NOT NULL DEFAULT '',
    descripcion     NVARCHAR(200)  NOT NULL DEFAULT ''
)
GO
-- borrowed: usuarios_grids_vistas (owner empleados)
CREATE TABLE usuarios_grids_vistas (
    Id                  INT IDENTITY(1,1) PRIMARY KEY,
    formulario          NVARCHAR(100)  NOT NULL,
    grid                NVARCHAR(100)  NOT NULL DEFAULT '',
    columna             NVARCHAR(100)  NOT NULL,
    valor               NVARCHAR(10)   NOT NULL DEFAULT 'SI',
    orden               INT            NOT NULL DEFAULT 0,
    id_usuario          NVARCHAR(100)  NOT NULL DEFAULT '',
    glb_usuario_hosting INT            NOT NULL DEFAULT 0
)
GO
-- borrowed: Nom_Conceptos (owner nomina)
CREATE TABLE Nom_Conceptos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa      NVARCHAR(25)   NOT NULL DEFAULT '',
    concepto        NVARCHAR(100)  NOT NULL,
    tipo            NVARCHAR(20)   NOT NULL DEFAULT '',
    estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO
-- borrowed: Nom_Movimientos (owner nomina): asistencias; hora 'Vaca' = dia de vacaciones tomado
CREATE TABLE Nom_Movimientos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa      NVARCHAR(25)   NOT NULL DEFAULT '',
    empleado        INT            NULL,
    fecha           DATETIME       NULL,
    hora            NVARCHAR(10)   NOT NULL DEFAULT '',
    movimiento      INT            NOT NULL DEFAULT 0
)
GO
-- borrowed: Nom_Percepciones (owner nomina)
CREATE TABLE Nom_Percepciones (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa           NVARCHAR(25)   NOT NULL DEFAULT '',
    concepto             NVARCHAR(100)  NOT NULL DEFAULT '',
    id_empleado          INT            NOT NULL,
    movimiento           INT            NOT NULL DEFAULT 0,
    fecha                DATETIME       NULL,
    percepcion           MONEY          NOT NULL DEFAULT 0,
    dias_pago            INT            NOT NULL DEFAULT 0,
    salario_diario       MONEY          NOT NULL DEFAULT 0,
    observaciones        NVARCHAR(500)  NOT NULL DEFAULT '',
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    fum                  DATETIME       NULL,
    id_usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO
CREATE SYNONYM nominas_percepciones FOR dbo.Nom_Percepciones
GO
-- borrowed: Nom_Deducciones (owner nomina); Erp_Nominas.Inserta_nominas_deducciones
CREATE TABLE Nom_Deducciones (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    id_empresa           NVARCHAR(25)   NOT NULL DEFAULT '',
    concepto             NVARCHAR(100)  NOT NULL DEFAULT '',
    id_empleado          INT            NOT NULL,
    fecha                DATETIME       NULL,
    deduccion            MONEY          NOT NULL DEFAULT 0,
    movimiento           INT            NOT NULL DEFAULT 0,
    observaciones        NVARCHAR(500)  NOT NULL DEFAULT '',
    fecha_alta           DATETIME       NULL,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    fum                  DATETIME       NULL,
    id_usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO
CREATE SYNONYM nominas_deducciones FOR dbo.Nom_Deducciones
GO

-- Prestamos de nomina: CAPTURA -> AUTORIZADO -> PROGRAMADO (descuentos en Nom_Deducciones con
-- concepto 'DESCUENTOS PRESTAMOS' y movimiento = prestamo); CANCELADO.
CREATE TABLE Nom_Prestamos (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    prestamo             INT            NOT NULL,
    fecha                DATETIME       NULL,
    id_empresa           NVARCHAR(25)   NOT NULL,
    id_empleado          INT            NOT NULL,
    dias                 INT            NOT NULL DEFAULT 7,
    sueldo_diario        MONEY          NOT NULL DEFAULT 0,
    sueldo               MONEY          NOT NULL DEFAULT 0,
    adeudo_anterior      MONEY          NOT NULL DEFAULT 0,
    descuento_actual     MONEY          NOT NULL DEFAULT 0,
    periodo_normal       MONEY          NOT NULL DEFAULT 0,
    periodo_solicitado   MONEY          NOT NULL DEFAULT 0,
    tipo_prestamo        NVARCHAR(20)   NOT NULL DEFAULT 'SEMANAL',
    importe              MONEY          NOT NULL DEFAULT 0,
    descuento            MONEY          NOT NULL DEFAULT 0,
    periodos             INT            NOT NULL DEFAULT 0,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    estatus              NVARCHAR(20)   NOT NULL DEFAULT 'CAPTURA',
    fum                  DATETIME       NULL,
    id_usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO
CREATE SYNONYM nominas_prestamos FOR dbo.Nom_Prestamos
GO

-- Periodos vacacionales por aniversario (años de antiguedad, dias que da la ley).
CREATE TABLE Nom_Pagos_Vacaciones (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    movimiento           INT            NOT NULL,
    id_empresa           NVARCHAR(25)   NOT NULL,
    id_empleado          INT            NOT NULL,
    fecha                DATETIME       NULL,
    fecha_inicial        DATETIME       NULL,
    fecha_final          DATETIME       NULL,
    años                 INT            NOT NULL DEFAULT 0,
    dias                 INT            NOT NULL DEFAULT 0,
    observaciones        NVARCHAR(500)  NOT NULL DEFAULT '',
    fecha_alta           DATETIME       NULL,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    estatus              NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    fum                  DATETIME       NULL,
    id_usuario           NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Movimientos de nomina programados: las percepciones y las deducciones en una sola lista
-- (importe; fechafin = fecha). DameImportePrestamoProg suma aqui los descuentos de un prestamo.
CREATE VIEW Nom_Movimientos_Nomina AS
    SELECT id_empresa, id_empleado, id_empleado AS empleado, concepto, movimiento, fecha, fecha AS fechafin,
           percepcion AS importe, dias_pago, salario_diario
      FROM Nom_Percepciones
    UNION ALL
    SELECT id_empresa, id_empleado, id_empleado AS empleado, concepto, movimiento, fecha, fecha AS fechafin,
           deduccion AS importe, 0 AS dias_pago, 0 AS salario_diario
      FROM Nom_Deducciones
GO
CREATE SYNONYM nominas_movimientos_nomina FOR dbo.Nom_Movimientos_Nomina
GO

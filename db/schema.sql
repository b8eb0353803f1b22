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
-- Nombres de los usuarios con el nombre del esquema anterior (la orden de nomina anterior lee el
-- nombre del comprador: id = Pedidos.Id_Comprador)
CREATE VIEW Nombresusuarioweb AS
SELECT Id AS id, Nombre FROM Gob_Usuarios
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
--  Empleados, departamentos y puestos de nomina (ErpNominas_Abc_Departamentos, _Puestos,
--  _Empleados, _Empleados_Incidencias, ErpRecodificarEmpleados, Erp_Sel_Empleado,
--  ErpNominas_Carga_Cuentas, frmSucursalesProrrateo; el login lee el nombre del empleado)
-- =============================================================================================

-- Departamentos de nomina. La clave se lee como cve_depto y como departamento, el nombre como
-- descripcion y como nombre (ExisteValorTabla, Modifica/Elimina_Nom_Departamentos): las
-- segundas son columnas calculadas.
CREATE TABLE Nom_Departamentos (
    cve_depto                       NVARCHAR(10)   NOT NULL PRIMARY KEY,
    departamento                    AS (cve_depto),
    descripcion                     NVARCHAR(200)  NOT NULL DEFAULT '',
    nombre                          AS (descripcion),
    observaciones                   NVARCHAR(500)  NOT NULL DEFAULT '',
    limite_empleados                INT            NOT NULL DEFAULT 0,
    limite_horas_extras             INT            NOT NULL DEFAULT 0,
    anticipos                       NVARCHAR(2)    NOT NULL DEFAULT 'NO',
    limite_percepciones             MONEY          NOT NULL DEFAULT 0,
    limite_percepciones_eventuales  MONEY          NOT NULL DEFAULT 0,
    limite_deducciones              MONEY          NOT NULL DEFAULT 0,
    id_empresa                      NVARCHAR(10)   NOT NULL DEFAULT '',
    frecuencia_pago                 NVARCHAR(20)   NOT NULL DEFAULT 'SEMANAL',
    glb_nombre_equipo_pc            NVARCHAR(200)  NOT NULL DEFAULT '',
    glb_usuario_hosting             INT            NOT NULL DEFAULT 0,
    estatus                         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    fum                             DATETIME       NOT NULL DEFAULT GETDATE(),
    id_usuario                      NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Puestos de nomina; cve_depto = departamento al que pertenece (CargaPuestosNomina filtra por el).
CREATE TABLE Nom_Puestos (
    id_puesto       INT IDENTITY(1,1) PRIMARY KEY,
    descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    cve_depto       NVARCHAR(10)   NULL,
    sueldo_diario   MONEY          NOT NULL DEFAULT 0,
    fecha_alta      DATETIME       NULL,
    estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    id_usuario      NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Departamentos de gasto (a donde se carga el gasto del empleado) y sus cuentas de gasto.
CREATE TABLE Nom_DeptoGastos (
    cve_depto       NVARCHAR(10)   NOT NULL PRIMARY KEY,
    descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    ctactbGastos    NVARCHAR(30)   NOT NULL DEFAULT '',
    estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    id_usuario      NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO
CREATE TABLE Nom_DeptoGastosCuentas (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Cve_Depto       NVARCHAR(10)   NOT NULL,
    Cve_Concepto    NVARCHAR(20)   NOT NULL,
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    Cuenta          NVARCHAR(30)   NOT NULL,
    Mayor           NVARCHAR(30)   NOT NULL DEFAULT ''
)
GO

-- Empleados. Id_Empleado es la clave del empleado en todo el sistema; no es IDENTITY porque
-- ErpRecodificarEmpleados la cambia (NOM_SP_ABC_Nom_Empleados da la siguiente). Nombre = nombre
-- completo (Nom App Apm). Estatus = estatus administrativo, EstatusOpe = operativo.
-- departamento = Cve_Depto (DepartamentoSePuedeEliminar).
CREATE TABLE Nom_Empleados (
    Id_Empleado         INT            NOT NULL PRIMARY KEY,
    empleado            AS (CAST(Id_Empleado AS NVARCHAR(20))),
    Id_Empresa          NVARCHAR(10)   NOT NULL DEFAULT '',
    Nombre              NVARCHAR(200)  NOT NULL DEFAULT '',
    Nom                 NVARCHAR(200)  NOT NULL DEFAULT '',
    App                 NVARCHAR(50)   NOT NULL DEFAULT '',
    Apm                 NVARCHAR(50)   NOT NULL DEFAULT '',
    Sexo                NVARCHAR(20)   NOT NULL DEFAULT '',
    Cve_Depto           NVARCHAR(10)   NOT NULL DEFAULT '',
    departamento        AS (Cve_Depto),
    Cve_DeptoGasto      NVARCHAR(10)   NOT NULL DEFAULT '',
    Id_Puesto           INT            NOT NULL DEFAULT 0,
    Tipo                NVARCHAR(50)   NOT NULL DEFAULT 'EVENTUAL',
    FechaIngreso        DATETIME       NULL,
    FechaBaja           DATETIME       NULL,
    FechaNacimiento     DATETIME       NULL,
    SalarioDiarioInt    MONEY          NOT NULL DEFAULT 0,
    SueldoNominal       MONEY          NOT NULL DEFAULT 0,
    SueldoReal          MONEY          NOT NULL DEFAULT 0,
    Banco               NVARCHAR(30)   NOT NULL DEFAULT '',
    Cuenta              NVARCHAR(30)   NOT NULL DEFAULT '',
    Tarjeta             NVARCHAR(30)   NOT NULL DEFAULT '',
    Clabe               NVARCHAR(30)   NOT NULL DEFAULT '',
    Tipo_Pago           NVARCHAR(25)   NOT NULL DEFAULT 'CUENTA',
    Id_Sucursal         NVARCHAR(10)   NOT NULL DEFAULT '',
    Estatus             NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    EstatusOpe          NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO',
    NSS                 NVARCHAR(20)   NOT NULL DEFAULT '',
    Curp                NVARCHAR(25)   NOT NULL DEFAULT '',
    Rfc                 NVARCHAR(25)   NOT NULL DEFAULT '',
    Direccion           NVARCHAR(250)  NOT NULL DEFAULT '',
    Colonia             NVARCHAR(200)  NOT NULL DEFAULT '',
    Ciudad              NVARCHAR(150)  NOT NULL DEFAULT '',
    Estado              NVARCHAR(150)  NOT NULL DEFAULT '',
    c_Pais              NVARCHAR(10)   NOT NULL DEFAULT '',
    c_cpostal           NVARCHAR(10)   NOT NULL DEFAULT '',
    email               NVARCHAR(100)  NOT NULL DEFAULT '',
    tel_oficina         NVARCHAR(15)   NOT NULL DEFAULT '',
    tel_celular         NVARCHAR(15)   NOT NULL DEFAULT '',
    ok_ife              BIT            NOT NULL DEFAULT 0,
    ok_curp             BIT            NOT NULL DEFAULT 0,
    ok_acta             BIT            NOT NULL DEFAULT 0,
    ok_comprobante      BIT            NOT NULL DEFAULT 0,
    ok_otros            BIT            NOT NULL DEFAULT 0,
    tieneLicencia       NVARCHAR(2)    NOT NULL DEFAULT 'NO',
    tipoLicencia        NVARCHAR(2)    NOT NULL DEFAULT '',
    licencia            NVARCHAR(25)   NOT NULL DEFAULT '',
    Ctactb_Empleado     NVARCHAR(30)   NOT NULL DEFAULT '',
    CtaGastos           NVARCHAR(30)   NOT NULL DEFAULT '',
    glb_usuario_hosting INT            NOT NULL DEFAULT 0,
    fum                 DATETIME       NOT NULL DEFAULT GETDATE(),
    id_usuario          NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO
-- Nombre del esquema anterior (ErpRecodificarEmpleados lee y cambia NomEmpleados)
CREATE SYNONYM NomEmpleados FOR Nom_Empleados
GO

-- Empleados asignados a cada empresa (Estatus 1 = asignado) y si checan asistencia en ella.
-- Las tablas que apuntan a un empleado siguen su clave cuando se recodifica (ON UPDATE CASCADE).
CREATE TABLE Nom_Rel_Emp_Emp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Empleado     INT            NOT NULL REFERENCES Nom_Empleados (Id_Empleado) ON UPDATE CASCADE,
    Estatus         INT            NOT NULL DEFAULT 1,
    ChecaAsistencia BIT            NOT NULL DEFAULT 1,
    Fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Bitacora de altas, cambios y bajas (Evento 'Baja Empleado Administrativa' / 'Baja Empleado
-- Operativa': la fecha de la ultima se muestra en la captura y en la lista).
CREATE TABLE Nom_EventosEmpleados (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL REFERENCES Nom_Empleados (Id_Empleado) ON UPDATE CASCADE,
    Id_Empresa      NVARCHAR(10)   NOT NULL DEFAULT '',
    Evento          NVARCHAR(100)  NOT NULL,
    Fum             DATETIME       NOT NULL DEFAULT GETDATE(),
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Cuentas de gasto relacionadas al empleado (ErpNominas_Carga_Cuentas)
CREATE TABLE Nom_CuentasEmpleado (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL REFERENCES Nom_Empleados (Id_Empleado) ON UPDATE CASCADE,
    Cve_Depto       NVARCHAR(10)   NOT NULL DEFAULT '',
    Cve_Concepto    NVARCHAR(20)   NOT NULL DEFAULT '',
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    Cuenta          NVARCHAR(30)   NOT NULL,
    Mayor           NVARCHAR(30)   NOT NULL DEFAULT '',
    CtaPadre        NVARCHAR(30)   NOT NULL DEFAULT '',
    Activo          BIT            NOT NULL DEFAULT 1,
    Usuario         NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Sucursales entre las que se prorratea el costo del empleado (frmSucursalesProrrateo)
CREATE TABLE Nom_SucursalesProrrateoEmp (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado     INT            NOT NULL REFERENCES Nom_Empleados (Id_Empleado) ON UPDATE CASCADE,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Usuario         NVARCHAR(100)  NOT NULL DEFAULT '',
    Fum             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Incidencias de empleados (BAJA, REINGRESO, ...): la clave se lee como incidencia e
-- incidencia_id, el empleado como empleado y cve_empleado.
CREATE TABLE NomEmpleados_incidencias (
    incidencia          INT IDENTITY(1,1) PRIMARY KEY,
    incidencia_id       AS (incidencia),
    tipo_incidencia     NVARCHAR(50)   NOT NULL DEFAULT '',
    empleado            NVARCHAR(20)   NOT NULL DEFAULT '',
    cve_empleado        AS (empleado),
    fecha               DATETIME       NULL,
    fecha_alta          DATETIME       NULL,
    causa_de_la_baja    NVARCHAR(200)  NOT NULL DEFAULT '',
    comentarios         NVARCHAR(1000) NOT NULL DEFAULT '',
    glb_usuario_hosting INT            NOT NULL DEFAULT 0,
    fum                 DATETIME       NOT NULL DEFAULT GETDATE(),
    id_usuario          NVARCHAR(100)  NOT NULL DEFAULT ''
)
GO

-- Departamentos y puestos con los nombres del esquema anterior, una fila por empresa
-- (ErpRecodificarEmpleados los cruza por id_empresa)
CREATE VIEW nominas_departamentos AS
SELECT E.Id_Empresa AS id_empresa, D.cve_depto, D.descripcion, D.nombre, D.frecuencia_pago, D.estatus
  FROM Nom_Departamentos D CROSS JOIN Gob_Empresas E
GO
-- (el puesto de cada empleado en su empresa: la lista de rayas lo cruza por id_empleado)
CREATE VIEW nominas_puestos AS
SELECT NE.Id_Empleado AS id_empleado, NE.Id_Empresa AS id_empresa, P.id_puesto, P.descripcion, P.cve_depto, P.sueldo_diario, P.estatus
  FROM Nom_Puestos P INNER JOIN Nom_Empleados NE ON NE.Id_Puesto = P.id_puesto
GO

-- Datos de empresa que lee Erp_Sel_Empresa (tabla "empresas" del esquema anterior)
ALTER TABLE Gob_Empresas ADD
    direccion           NVARCHAR(250)  NOT NULL DEFAULT '',
    colonia             NVARCHAR(200)  NOT NULL DEFAULT '',
    ciudad              NVARCHAR(150)  NOT NULL DEFAULT '',
    estado              NVARCHAR(150)  NOT NULL DEFAULT '',
    pais                NVARCHAR(50)   NOT NULL DEFAULT '',
    c_codigopostal      NVARCHAR(10)   NOT NULL DEFAULT '',
    tel_oficina1        NVARCHAR(20)   NOT NULL DEFAULT '',
    tel_oficina2        NVARCHAR(20)   NOT NULL DEFAULT '',
    tipo_persona        NVARCHAR(10)   NOT NULL DEFAULT 'MORAL',
    observaciones       NVARCHAR(500)  NOT NULL DEFAULT '',
    slogan_empresa      NVARCHAR(200)  NOT NULL DEFAULT '',
    c_regimenfiscal     NVARCHAR(10)   NOT NULL DEFAULT '',
    regimenfiscal       NVARCHAR(200)  NOT NULL DEFAULT '',
    fum                 DATETIME       NULL,
    glb_usuario_hosting INT            NOT NULL DEFAULT 0
GO
CREATE SYNONYM empresas FOR Gob_Empresas
GO

-- Vistas de columnas de los grids por usuario (Erp_Grid_Vistas, ChecaColumnas): valor SI / NO
CREATE TABLE usuarios_grids_vistas (
    id                  INT IDENTITY(1,1) PRIMARY KEY,
    formulario          NVARCHAR(100)  NOT NULL,
    columna             NVARCHAR(100)  NOT NULL,
    descripcion         NVARCHAR(200)  NOT NULL DEFAULT '',
    grid                NVARCHAR(100)  NOT NULL DEFAULT '',
    valor               NVARCHAR(2)    NOT NULL DEFAULT 'SI',
    id_usuario          NVARCHAR(100)  NOT NULL,
    orden               INT            NOT NULL DEFAULT 0,
    glb_usuario_hosting INT            NOT NULL DEFAULT 0
)
GO

-- Catalogo de codigos postales con sus colonias (GRAL_SP_Cbo_CPostal_Info) y catalogos
-- generales de combos (pubRellenarCboCatalogos: Catalogo 'PAIS', ...)
CREATE TABLE Gral_CodigosPostales (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    c_Pais          NVARCHAR(10)   NOT NULL DEFAULT 'MEX',
    cPostal         NVARCHAR(10)   NOT NULL,
    Colonia         NVARCHAR(200)  NOT NULL,
    Ciudad          NVARCHAR(150)  NOT NULL DEFAULT '',
    Estado          NVARCHAR(150)  NOT NULL DEFAULT ''
)
GO
CREATE TABLE Gral_Catalogos (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Catalogo        NVARCHAR(50)   NOT NULL,
    Clave           NVARCHAR(20)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Orden           INT            NOT NULL DEFAULT 0,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'ACTIVO'
)
GO

-- Lista de claves de texto (VOficina.CrearDtTempString: columna valor)
CREATE TYPE dbo.TT_Valores AS TABLE (
    valor           NVARCHAR(100)  NULL
)
GO

-- Cinco campos de texto (frmSucursalesProrrateo: Campo1 = sucursal, Campo2 = 1)
CREATE TYPE dbo.TT_Campos5 AS TABLE (
    Campo1          NVARCHAR(200)  NULL,
    Campo2          NVARCHAR(200)  NULL,
    Campo3          NVARCHAR(200)  NULL,
    Campo4          NVARCHAR(200)  NULL,
    Campo5          NVARCHAR(200)  NULL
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


-- prorrateo
-- =============================================================================================
--  Prorrateo de nomina entre sucursales (frmProrrateoConfig, frmProrrateoNomina, Erp_Prorrateo)
-- =============================================================================================

-- borrowed: Gob_Sucursales (litros y ventas del mes de cada sucursal: NOM_SP_ProrrateoProponerEsquema)
ALTER TABLE Gob_Sucursales ADD Litros DECIMAL(18,2) NOT NULL DEFAULT 0
GO
ALTER TABLE Gob_Sucursales ADD Ventas DECIMAL(18,2) NOT NULL DEFAULT 0
GO

GO

-- Esquemas de reparto: una fila por version de una clave; la vigente tiene Estatus 'VIGENTE',
-- las anteriores 'HISTORICO'. Fuente LITROS, VENTAS o MANUAL.
CREATE TABLE Nom_ProrrateoEsquema (
    Id_Esquema      INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Clave           NVARCHAR(50)   NOT NULL,
    Nombre          NVARCHAR(200)  NOT NULL DEFAULT '',
    Version         INT            NOT NULL DEFAULT 1,
    Fuente          NVARCHAR(20)   NOT NULL DEFAULT 'MANUAL',
    MesReferencia   DATETIME       NULL,
    VigenteDesde    DATETIME       NOT NULL DEFAULT GETDATE(),
    VigenteHasta    DATETIME       NULL,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'VIGENTE',
    Motivo          NVARCHAR(500)  NOT NULL DEFAULT '',
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    FUM             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Lo que toca a cada sucursal en una version de un esquema (suma 100).
CREATE TABLE Nom_ProrrateoEsquemaDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Esquema      INT            NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Porcentaje      DECIMAL(9,4)   NOT NULL DEFAULT 0,
    ValorReferencia DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- El detalle que manda frmProrrateoConfig al publicar (Erp_Prorrateo.NuevaTablaEsquemaDet).
CREATE TYPE dbo.TT_ProrrateoEsquemaDet AS TABLE (
    Id_Sucursal     NVARCHAR(10)   NULL,
    Porcentaje      DECIMAL(9,4)   NULL,
    ValorReferencia DECIMAL(18,2)  NULL
)
GO

-- Empleados prorrateados: PctBase se queda en su sucursal, el resto se reparte con el esquema Clave.
CREATE TABLE Nom_ProrrateoEmpleado (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Empleado     INT            NOT NULL,
    Clave           NVARCHAR(50)   NOT NULL,
    PctBase         DECIMAL(9,4)   NOT NULL DEFAULT 0,
    Id_SucursalBase NVARCHAR(10)   NOT NULL DEFAULT '',
    Activo          BIT            NOT NULL DEFAULT 1,
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    FUM             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Bitacora de cambios: Tipo ESQUEMA (Referencia = clave), EMPLEADO (numero) o CORRIDA (folio).
CREATE TABLE Nom_ProrrateoHistorial (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Tipo            NVARCHAR(20)   NOT NULL,
    Referencia      NVARCHAR(50)   NOT NULL DEFAULT '',
    ValorAnterior   NVARCHAR(200)  NULL,
    ValorNuevo      NVARCHAR(200)  NULL,
    Motivo          NVARCHAR(500)  NOT NULL DEFAULT '',
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    Fecha           DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Cuentas de gasto que entran al prorrateo, sin el numero del empleado (6103.15): la cuenta del
-- empleado es CuentaBase.Id_Empleado.
CREATE TABLE Nom_ProrrateoCuenta (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    CuentaBase      NVARCHAR(50)   NOT NULL,
    Descripcion     NVARCHAR(200)  NOT NULL DEFAULT '',
    Activo          BIT            NOT NULL DEFAULT 1,
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    FUM             DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

-- Corridas de un mes (Periodo yyyyMM): PREVIEW (calculada), GENERADA (con poliza) o CANCELADA.
CREATE TABLE Nom_ProrrateoCorrida (
    Id_Corrida      INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Periodo         NVARCHAR(6)    NOT NULL,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'PREVIEW',
    Poliza          NVARCHAR(25)   NULL,
    Renglones       INT            NOT NULL DEFAULT 0,
    Importe         DECIMAL(18,2)  NOT NULL DEFAULT 0,
    FechaCap        DATETIME       NOT NULL DEFAULT GETDATE(),
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    FechaPoliza     DATETIME       NULL,
    MotivoCancela   NVARCHAR(500)  NULL,
    FechaCancela    DATETIME       NULL,
    UsuarioCancela  NVARCHAR(100)  NULL
)
GO

-- Renglones de una corrida: por empleado, cuenta y sucursal, el saldo del mes, lo que le toca
-- (Objetivo) y el movimiento que lo lleva ahi (Debe o Haber).
CREATE TABLE Nom_ProrrateoCorridaDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Corrida      INT            NOT NULL,
    Renglon         INT            NOT NULL,
    Id_Empleado     INT            NOT NULL,
    NombreEmpleado  NVARCHAR(200)  NULL,
    Cuenta          NVARCHAR(60)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Clave           NVARCHAR(50)   NULL,
    SaldoActual     DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Objetivo        DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Debe            DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Haber           DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- Polizas contables que lee y escribe el prorrateo: la de nomina del mes (el gasto de cada
-- empleado en su sucursal) y las de reclasificacion (serie D) que deja cada corrida en CAPTURA
-- para que Contabilidad las revise. El saldo de una cuenta en una sucursal es la suma de
-- Debe - Haber de las polizas del mes que no estan CANCELADA.
CREATE TABLE Nom_ProrrateoPoliza (
    Id_Poliza       INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Serie           NVARCHAR(5)    NOT NULL,
    Numero          INT            NOT NULL,
    Poliza          NVARCHAR(25)   NOT NULL,
    Fecha           DATETIME       NOT NULL,
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT 'CAPTURA',
    Id_Corrida      INT            NULL,
    Id_Usuario      NVARCHAR(100)  NOT NULL DEFAULT '',
    FechaCap        DATETIME       NOT NULL DEFAULT GETDATE()
)
GO

CREATE TABLE Nom_ProrrateoPolizaDet (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Poliza       INT            NOT NULL,
    Renglon         INT            NOT NULL,
    Cuenta          NVARCHAR(60)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    Concepto        NVARCHAR(200)  NOT NULL DEFAULT '',
    Debe            DECIMAL(18,2)  NOT NULL DEFAULT 0,
    Haber           DECIMAL(18,2)  NOT NULL DEFAULT 0
)
GO

-- Propuesta de reparto con los litros o las ventas de las sucursales (Gob_Sucursales.Litros,
-- Ventas: las cifras del mes que tiene cargado cada sucursal; @Mes solo se nombra en el mensaje).
-- Las sucursales activas de tipo 1 de la empresa, o de todas si @TodasLasEmpresas = 1; el
-- redondeo a cuatro decimales que falte o sobre para 100 lo toma la de mayor valor.
-- Columnas: Id_Sucursal, Porcentaje, ValorReferencia.
CREATE PROCEDURE NOM_SP_ProrrateoProponerEsquema
    @Id_Empresa       NVARCHAR(10),
    @Mes              DATETIME,
    @Fuente           NVARCHAR(20),
    @TodasLasEmpresas INT,
    @iError           INT OUTPUT,
    @msg              NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''

    DECLARE @Total DECIMAL(18,2)
    DECLARE @Dif DECIMAL(9,4)
    DECLARE @Sucursales INT

    CREATE TABLE #Propuesta (Id_Sucursal NVARCHAR(10), ValorReferencia DECIMAL(18,2), Porcentaje DECIMAL(9,4))

    INSERT INTO #Propuesta (Id_Sucursal, ValorReferencia, Porcentaje)
    SELECT Id_Sucursal, SUM(CASE WHEN UPPER(@Fuente) = 'VENTAS' THEN Ventas ELSE Litros END), 0
      FROM Gob_Sucursales
     WHERE cve_Tipo = 1 AND UPPER(RTRIM(Estatus)) = 'ACTIVO'
       AND (@TodasLasEmpresas = 1 OR Id_Empresa = @Id_Empresa)
     GROUP BY Id_Sucursal

    DELETE FROM #Propuesta WHERE ValorReferencia <= 0
    SELECT @Total = ISNULL(SUM(ValorReferencia), 0), @Sucursales = COUNT(*) FROM #Propuesta

    IF @Total <= 0
    BEGIN
        SET @iError = 1
        SET @msg = 'Ninguna sucursal tiene ' + LOWER(@Fuente) + ' para proponer el reparto'
        SELECT Id_Sucursal, Porcentaje, ValorReferencia FROM #Propuesta
        RETURN
    END

    UPDATE #Propuesta SET Porcentaje = ROUND(ValorReferencia * 100 / @Total, 4)
    SELECT @Dif = 100 - ROUND(SUM(Porcentaje), 4) FROM #Propuesta
    UPDATE #Propuesta SET Porcentaje = Porcentaje + @Dif
     WHERE Id_Sucursal = (SELECT TOP 1 Id_Sucursal FROM #Propuesta ORDER BY ValorReferencia DESC, Id_Sucursal)

    SET @msg = 'Reparto con ' + LOWER(@Fuente) + ' de ' + CONVERT(NVARCHAR(7), @Mes, 120) + ': '
             + CAST(@Sucursales AS NVARCHAR(10)) + ' sucursales, total ' + CAST(@Total AS NVARCHAR(30))

    SELECT Id_Sucursal, Porcentaje, ValorReferencia
      FROM #Propuesta
     ORDER BY Porcentaje DESC, Id_Sucursal
END
GO

-- Publica una version nueva de un esquema: el detalle tiene que sumar 100 (a cuatro decimales)
-- y ningun porcentaje puede ser negativo. La version vigente de la clave pasa a HISTORICO; se
-- anota en Nom_ProrrateoHistorial.
CREATE PROCEDURE NOM_SP_ProrrateoPublicarEsquema
    @Id_Empresa    NVARCHAR(10),
    @Clave         NVARCHAR(50),
    @Nombre        NVARCHAR(200),
    @Fuente        NVARCHAR(20),
    @MesReferencia DATETIME,
    @Motivo        NVARCHAR(500),
    @Id_Usuario    NVARCHAR(100),
    @Detalle       dbo.TT_ProrrateoEsquemaDet READONLY,
    @Id_Esquema    INT OUTPUT,
    @iError        INT OUTPUT,
    @msg           NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    SET @Id_Esquema = 0

    DECLARE @Suma DECIMAL(18,4)
    DECLARE @Renglones INT
    DECLARE @Version INT

    SELECT @Suma = ROUND(ISNULL(SUM(Porcentaje), 0), 4), @Renglones = COUNT(*) FROM @Detalle

    IF LEN(ISNULL(@Clave, '')) = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'Falta la clave del esquema'
        RETURN
    END
    IF @Renglones = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'El esquema ' + @Clave + ' no tiene sucursales'
        RETURN
    END
    IF EXISTS (SELECT 1 FROM @Detalle WHERE Porcentaje IS NULL OR Porcentaje < 0)
    BEGIN
        SET @iError = 1
        SET @msg = 'El esquema ' + @Clave + ' tiene porcentajes negativos o vacios'
        RETURN
    END
    IF @Suma <> 100
    BEGIN
        SET @iError = 1
        SET @msg = 'El reparto del esquema ' + @Clave + ' suma ' + CAST(@Suma AS NVARCHAR(20)) + ', tiene que sumar 100'
        RETURN
    END

    SELECT @Version = ISNULL(MAX(Version), 0) + 1
      FROM Nom_ProrrateoEsquema
     WHERE Id_Empresa = @Id_Empresa AND Clave = @Clave

    BEGIN TRY
        BEGIN TRAN

        UPDATE Nom_ProrrateoEsquema
           SET Estatus = 'HISTORICO', VigenteHasta = GETDATE()
         WHERE Id_Empresa = @Id_Empresa AND Clave = @Clave AND Estatus = 'VIGENTE'

        INSERT INTO Nom_ProrrateoEsquema (Id_Empresa, Clave, Nombre, Version, Fuente, MesReferencia,
                                          VigenteDesde, Estatus, Motivo, Id_Usuario, FUM)
        VALUES (@Id_Empresa, @Clave, ISNULL(@Nombre, @Clave), @Version, ISNULL(@Fuente, 'MANUAL'), @MesReferencia,
                GETDATE(), 'VIGENTE', ISNULL(@Motivo, ''), @Id_Usuario, GETDATE())
        SET @Id_Esquema = SCOPE_IDENTITY()

        INSERT INTO Nom_ProrrateoEsquemaDet (Id_Esquema, Id_Sucursal, Porcentaje, ValorReferencia)
        SELECT @Id_Esquema, Id_Sucursal, Porcentaje, ISNULL(ValorReferencia, 0)
          FROM @Detalle
         WHERE Porcentaje > 0

        INSERT INTO Nom_ProrrateoHistorial (Id_Empresa, Tipo, Referencia, ValorAnterior, ValorNuevo, Motivo, Id_Usuario)
        VALUES (@Id_Empresa, 'ESQUEMA', @Clave,
                CASE WHEN @Version > 1 THEN 'version ' + CAST(@Version - 1 AS NVARCHAR(10)) END,
                'version ' + CAST(@Version AS NVARCHAR(10)), ISNULL(@Motivo, ''), @Id_Usuario)

        COMMIT
        SET @msg = 'Se publico la version ' + CAST(@Version AS NVARCHAR(10)) + ' del esquema ' + @Clave
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK
        SET @Id_Esquema = 0
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Calcula la corrida del mes (@Periodo yyyyMM) en PREVIEW. Por cada empleado prorrateado activo
-- con esquema vigente y cada cuenta activa (cuenta del empleado = CuentaBase.Id_Empleado): el
-- saldo del mes por sucursal (polizas no canceladas) suma el gasto; PctBase de el se queda en su
-- sucursal y el resto se reparte con el esquema sin su sucursal, en proporcion. Cada renglon
-- lleva al Debe lo que le falta a la sucursal y al Haber lo que le sobra; la sucursal del
-- empleado absorbe el redondeo, asi que la corrida cuadra.
CREATE PROCEDURE NOM_SP_ProrrateoCalculaMes
    @Id_Empresa NVARCHAR(10),
    @Periodo    NVARCHAR(6),
    @Id_Usuario NVARCHAR(100),
    @Id_Corrida INT OUTPUT,
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    SET @Id_Corrida = 0

    IF LEN(ISNULL(@Periodo, '')) <> 6 OR ISNUMERIC(@Periodo) = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'El periodo ' + ISNULL(@Periodo, '') + ' no es valido (aaaamm)'
        RETURN
    END

    DECLARE @Inicio DATETIME
    DECLARE @Fin DATETIME
    DECLARE @Renglones INT
    DECLARE @Importe DECIMAL(18,2)
    SET @Inicio = CONVERT(DATETIME, @Periodo + '01', 112)
    SET @Fin = DATEADD(MONTH, 1, @Inicio)

    CREATE TABLE #Base (Id_Empleado INT, Nombre NVARCHAR(200), Clave NVARCHAR(50), Id_Esquema INT,
                        PctBase DECIMAL(9,4), SucBase NVARCHAR(10), Cuenta NVARCHAR(60),
                        Total DECIMAL(18,2), Resto DECIMAL(9,4))
    CREATE TABLE #Saldo (Cuenta NVARCHAR(60), Id_Sucursal NVARCHAR(10), Saldo DECIMAL(18,2))
    CREATE TABLE #Obj (Id_Empleado INT, Cuenta NVARCHAR(60), Id_Sucursal NVARCHAR(10), Objetivo DECIMAL(18,2))
    CREATE TABLE #Det (Id_Empleado INT, Cuenta NVARCHAR(60), Id_Sucursal NVARCHAR(10),
                       SaldoActual DECIMAL(18,2), Objetivo DECIMAL(18,2))

    INSERT INTO #Base (Id_Empleado, Nombre, Clave, Id_Esquema, PctBase, SucBase, Cuenta, Total, Resto)
    SELECT pe.Id_Empleado, ISNULL(ne.Nombre, ''), pe.Clave, q.Id_Esquema, pe.PctBase, pe.Id_SucursalBase,
           c.CuentaBase + '.' + CAST(pe.Id_Empleado AS NVARCHAR(10)), 0, 0
      FROM Nom_ProrrateoEmpleado pe
     INNER JOIN Nom_ProrrateoEsquema q
             ON q.Id_Empresa = pe.Id_Empresa AND q.Clave = pe.Clave AND q.Estatus = 'VIGENTE'
     INNER JOIN Nom_ProrrateoCuenta c
             ON c.Id_Empresa = pe.Id_Empresa AND c.Activo = 1
      LEFT JOIN Nom_Empleados ne ON ne.Id_Empleado = pe.Id_Empleado
     WHERE pe.Id_Empresa = @Id_Empresa AND pe.Activo = 1

    INSERT INTO #Saldo (Cuenta, Id_Sucursal, Saldo)
    SELECT d.Cuenta, d.Id_Sucursal, SUM(d.Debe - d.Haber)
      FROM Nom_ProrrateoPoliza p
     INNER JOIN Nom_ProrrateoPolizaDet d ON d.Id_Poliza = p.Id_Poliza
     WHERE p.Id_Empresa = @Id_Empresa AND p.Estatus <> 'CANCELADA'
       AND p.Fecha >= @Inicio AND p.Fecha < @Fin
       AND d.Cuenta IN (SELECT Cuenta FROM #Base)
     GROUP BY d.Cuenta, d.Id_Sucursal

    UPDATE #Base
       SET Total = ISNULL((SELECT SUM(s.Saldo) FROM #Saldo s WHERE s.Cuenta = #Base.Cuenta), 0),
           Resto = ISNULL((SELECT SUM(d.Porcentaje) FROM Nom_ProrrateoEsquemaDet d
                            WHERE d.Id_Esquema = #Base.Id_Esquema AND d.Id_Sucursal <> #Base.SucBase), 0)

    -- Lo que toca a las otras sucursales del esquema
    INSERT INTO #Obj (Id_Empleado, Cuenta, Id_Sucursal, Objetivo)
    SELECT b.Id_Empleado, b.Cuenta, d.Id_Sucursal,
           ROUND(b.Total * (100 - b.PctBase) / 100 * d.Porcentaje / b.Resto, 2)
      FROM #Base b
     INNER JOIN Nom_ProrrateoEsquemaDet d ON d.Id_Esquema = b.Id_Esquema AND d.Id_Sucursal <> b.SucBase
     WHERE b.Total <> 0 AND b.Resto > 0 AND b.PctBase < 100

    -- Y a su sucursal, lo demas
    INSERT INTO #Obj (Id_Empleado, Cuenta, Id_Sucursal, Objetivo)
    SELECT b.Id_Empleado, b.Cuenta, b.SucBase,
           b.Total - ISNULL((SELECT SUM(o.Objetivo) FROM #Obj o WHERE o.Cuenta = b.Cuenta), 0)
      FROM #Base b
     WHERE b.Total <> 0

    INSERT INTO #Det (Id_Empleado, Cuenta, Id_Sucursal, SaldoActual, Objetivo)
    SELECT o.Id_Empleado, o.Cuenta, o.Id_Sucursal, ISNULL(s.Saldo, 0), o.Objetivo
      FROM #Obj o
      LEFT JOIN #Saldo s ON s.Cuenta = o.Cuenta AND s.Id_Sucursal = o.Id_Sucursal

    INSERT INTO #Det (Id_Empleado, Cuenta, Id_Sucursal, SaldoActual, Objetivo)
    SELECT b.Id_Empleado, s.Cuenta, s.Id_Sucursal, s.Saldo, 0
      FROM #Saldo s
     INNER JOIN #Base b ON b.Cuenta = s.Cuenta
     WHERE NOT EXISTS (SELECT 1 FROM #Obj o WHERE o.Cuenta = s.Cuenta AND o.Id_Sucursal = s.Id_Sucursal)

    DELETE FROM #Det WHERE SaldoActual = 0 AND Objetivo = 0

    SELECT @Renglones = COUNT(*) FROM #Det
    IF @Renglones = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'No hay gasto de nomina que prorratear en el periodo ' + @Periodo
        RETURN
    END

    BEGIN TRY
        BEGIN TRAN

        INSERT INTO Nom_ProrrateoCorrida (Id_Empresa, Periodo, Estatus, Renglones, Importe, FechaCap, Id_Usuario)
        VALUES (@Id_Empresa, @Periodo, 'PREVIEW', 0, 0, GETDATE(), @Id_Usuario)
        SET @Id_Corrida = SCOPE_IDENTITY()

        INSERT INTO Nom_ProrrateoCorridaDet (Id_Corrida, Renglon, Id_Empleado, NombreEmpleado, Cuenta, Id_Sucursal,
                                             Clave, SaldoActual, Objetivo, Debe, Haber)
        SELECT @Id_Corrida,
               ROW_NUMBER() OVER (ORDER BY b.Nombre, d.Cuenta, d.Id_Sucursal),
               d.Id_Empleado, b.Nombre, d.Cuenta, d.Id_Sucursal, b.Clave, d.SaldoActual, d.Objetivo,
               CASE WHEN d.Objetivo > d.SaldoActual THEN d.Objetivo - d.SaldoActual ELSE 0 END,
               CASE WHEN d.SaldoActual > d.Objetivo THEN d.SaldoActual - d.Objetivo ELSE 0 END
          FROM #Det d
         INNER JOIN #Base b ON b.Cuenta = d.Cuenta

        SELECT @Importe = ISNULL(SUM(Debe), 0) FROM Nom_ProrrateoCorridaDet WHERE Id_Corrida = @Id_Corrida

        UPDATE Nom_ProrrateoCorrida
           SET Renglones = @Renglones, Importe = @Importe
         WHERE Id_Corrida = @Id_Corrida

        COMMIT
        SET @msg = 'Corrida ' + CAST(@Id_Corrida AS NVARCHAR(10)) + ' calculada: ' + CAST(@Renglones AS NVARCHAR(10)) + ' renglones'
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK
        SET @Id_Corrida = 0
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Genera la poliza de una corrida en PREVIEW que cuadra: folio de la serie (serie + consecutivo
-- de seis digitos por empresa), fechada el ultimo dia del periodo, en CAPTURA, un renglon por
-- cada movimiento de la corrida. La corrida queda GENERADA con el folio.
CREATE PROCEDURE NOM_SP_ProrrateoGeneraPoliza
    @Id_Corrida INT,
    @Serie      NVARCHAR(5),
    @Id_Usuario NVARCHAR(100),
    @Poliza     NVARCHAR(25) OUTPUT,
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    SET @Poliza = ''

    DECLARE @Id_Empresa NVARCHAR(10)
    DECLARE @Periodo NVARCHAR(6)
    DECLARE @Estatus NVARCHAR(20)
    DECLARE @Debe DECIMAL(18,2)
    DECLARE @Haber DECIMAL(18,2)
    DECLARE @Renglones INT
    DECLARE @Numero INT
    DECLARE @Id_Poliza INT

    SELECT @Id_Empresa = Id_Empresa, @Periodo = Periodo, @Estatus = Estatus
      FROM Nom_ProrrateoCorrida WHERE Id_Corrida = @Id_Corrida
    IF @Estatus IS NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe la corrida ' + CAST(@Id_Corrida AS NVARCHAR(10))
        RETURN
    END
    IF @Estatus <> 'PREVIEW'
    BEGIN
        SET @iError = 1
        SET @msg = 'La corrida ' + CAST(@Id_Corrida AS NVARCHAR(10)) + ' esta ' + @Estatus + ': solo una corrida en PREVIEW genera poliza'
        RETURN
    END

    SELECT @Debe = ISNULL(SUM(Debe), 0), @Haber = ISNULL(SUM(Haber), 0)
      FROM Nom_ProrrateoCorridaDet WHERE Id_Corrida = @Id_Corrida
    SELECT @Renglones = COUNT(*) FROM Nom_ProrrateoCorridaDet
     WHERE Id_Corrida = @Id_Corrida AND (Debe <> 0 OR Haber <> 0)
    IF @Debe <> @Haber
    BEGIN
        SET @iError = 1
        SET @msg = 'La corrida no cuadra: Debe ' + CAST(@Debe AS NVARCHAR(30)) + ', Haber ' + CAST(@Haber AS NVARCHAR(30))
        RETURN
    END
    IF @Renglones = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'La corrida no tiene movimientos que reclasificar'
        RETURN
    END

    BEGIN TRY
        BEGIN TRAN

        SELECT @Numero = ISNULL(MAX(Numero), 0) + 1
          FROM Nom_ProrrateoPoliza WHERE Id_Empresa = @Id_Empresa AND Serie = @Serie
        SET @Poliza = @Serie + RIGHT('000000' + CAST(@Numero AS NVARCHAR(10)), 6)

        INSERT INTO Nom_ProrrateoPoliza (Id_Empresa, Serie, Numero, Poliza, Fecha, Concepto, Estatus, Id_Corrida, Id_Usuario, FechaCap)
        VALUES (@Id_Empresa, @Serie, @Numero, @Poliza,
                DATEADD(DAY, -1, DATEADD(MONTH, 1, CONVERT(DATETIME, @Periodo + '01', 112))),
                'Reclasificacion de nomina por sucursal ' + @Periodo, 'CAPTURA', @Id_Corrida, @Id_Usuario, GETDATE())
        SET @Id_Poliza = SCOPE_IDENTITY()

        INSERT INTO Nom_ProrrateoPolizaDet (Id_Poliza, Renglon, Cuenta, Id_Sucursal, Concepto, Debe, Haber)
        SELECT @Id_Poliza, ROW_NUMBER() OVER (ORDER BY Renglon), Cuenta, Id_Sucursal, ISNULL(NombreEmpleado, ''), Debe, Haber
          FROM Nom_ProrrateoCorridaDet
         WHERE Id_Corrida = @Id_Corrida AND (Debe <> 0 OR Haber <> 0)

        UPDATE Nom_ProrrateoCorrida
           SET Estatus = 'GENERADA', Poliza = @Poliza, FechaPoliza = GETDATE()
         WHERE Id_Corrida = @Id_Corrida

        COMMIT
        SET @msg = 'Se genero la poliza ' + @Poliza + ' con ' + CAST(@Renglones AS NVARCHAR(10)) + ' renglones por ' + CAST(@Debe AS NVARCHAR(30))
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK
        SET @Poliza = ''
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Cancela una corrida en PREVIEW o GENERADA; la poliza de una GENERADA se cancela con ella si
-- sigue en CAPTURA (si Contabilidad ya la actualizo, no se cancela nada).
CREATE PROCEDURE NOM_SP_ProrrateoCancelaCorrida
    @Id_Corrida INT,
    @Motivo     NVARCHAR(500),
    @Id_Usuario NVARCHAR(100),
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''

    DECLARE @Id_Empresa NVARCHAR(10)
    DECLARE @Estatus NVARCHAR(20)
    DECLARE @Poliza NVARCHAR(25)

    SELECT @Id_Empresa = Id_Empresa, @Estatus = Estatus, @Poliza = ISNULL(Poliza, '')
      FROM Nom_ProrrateoCorrida WHERE Id_Corrida = @Id_Corrida
    IF @Estatus IS NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe la corrida ' + CAST(@Id_Corrida AS NVARCHAR(10))
        RETURN
    END
    IF @Estatus = 'CANCELADA'
    BEGIN
        SET @iError = 1
        SET @msg = 'La corrida ' + CAST(@Id_Corrida AS NVARCHAR(10)) + ' ya estaba cancelada'
        RETURN
    END
    IF @Estatus = 'GENERADA' AND EXISTS (SELECT 1 FROM Nom_ProrrateoPoliza
                                          WHERE Id_Corrida = @Id_Corrida AND Estatus NOT IN ('CAPTURA', 'CANCELADA'))
    BEGIN
        SET @iError = 1
        SET @msg = 'La poliza ' + @Poliza + ' ya la actualizo Contabilidad: no se puede cancelar la corrida'
        RETURN
    END

    BEGIN TRY
        BEGIN TRAN

        UPDATE Nom_ProrrateoPoliza SET Estatus = 'CANCELADA'
         WHERE Id_Corrida = @Id_Corrida AND Estatus = 'CAPTURA'

        UPDATE Nom_ProrrateoCorrida
           SET Estatus = 'CANCELADA', MotivoCancela = @Motivo, FechaCancela = GETDATE(), UsuarioCancela = @Id_Usuario
         WHERE Id_Corrida = @Id_Corrida

        INSERT INTO Nom_ProrrateoHistorial (Id_Empresa, Tipo, Referencia, ValorAnterior, ValorNuevo, Motivo, Id_Usuario)
        VALUES (@Id_Empresa, 'CORRIDA', CAST(@Id_Corrida AS NVARCHAR(10)), @Estatus, 'CANCELADA', ISNULL(@Motivo, ''), @Id_Usuario)

        COMMIT
        SET @msg = 'La corrida ' + CAST(@Id_Corrida AS NVARCHAR(10)) + ' quedo cancelada'
                 + CASE WHEN LEN(@Poliza) > 0 THEN ', con su poliza ' + @Poliza ELSE '' END
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Nominas de Microsip de la empresa (de los ultimos @MesesAtras meses; 0 = todas), con la orden
-- de RH en que ya se cargo cada una (YaCargada 1, la orden no cancelada); @SoloPendientes = 1 deja
-- solo las que no se han cargado. TIPO_NOM N = Quincenal, E = Extraordinaria, otro = Especial.
CREATE PROCEDURE NOM_SP_ListaNominasMicrosip
    @Id_Empresa     NVARCHAR(10),
    @SoloPendientes INT,
    @MesesAtras     INT
AS
BEGIN
    SET NOCOUNT ON

    CREATE TABLE #Nominas (Nomina_Id INT, Fecha_Pago DATETIME, Dias INT, Tipo NVARCHAR(5), Empleados INT,
                           Percepciones DECIMAL(18,2), Deducciones DECIMAL(18,2))

    INSERT INTO #Nominas (Nomina_Id, Fecha_Pago, Dias, Tipo, Empleados, Percepciones, Deducciones)
    SELECT NOMINA_ID, MAX(FECHA_PAGO), MAX(DIAS_PERIODO), MAX(TIPO_NOM), COUNT(DISTINCT EMPLEADO_ID),
           SUM(CASE WHEN NATURALEZA = 'P' THEN IMPORTE ELSE 0 END),
           SUM(CASE WHEN NATURALEZA = 'D' THEN IMPORTE ELSE 0 END)
      FROM Nom_Nominas_Microsip
     WHERE Id_Empresa = @Id_Empresa
       AND (ISNULL(@MesesAtras, 0) <= 0 OR FECHA_PAGO >= DATEADD(MONTH, -@MesesAtras, GETDATE()))
     GROUP BY NOMINA_ID

    SELECT CASE WHEN P.Pedido IS NULL THEN 'Disponible' ELSE 'Cargada' END AS Estado,
           N.Fecha_Pago,
           'Del ' + CONVERT(NVARCHAR(10), DATEADD(DAY, 1 - N.Dias, N.Fecha_Pago), 103)
               + ' al ' + CONVERT(NVARCHAR(10), N.Fecha_Pago, 103) AS PeriodoTexto,
           CASE N.Tipo WHEN 'N' THEN 'Quincenal' WHEN 'E' THEN 'Extraordinaria' ELSE 'Especial' END AS TipoDescripcion,
           N.Empleados, N.Percepciones, N.Deducciones, N.Percepciones - N.Deducciones AS Neto,
           ISNULL(P.Pedido, '') AS OC, ISNULL(P.Estatus, '') AS EstatusOC, ISNULL(P.Id_Usuario, '') AS UsuarioOC,
           CASE WHEN P.Pedido IS NULL THEN 0 ELSE 1 END AS YaCargada,
           N.Nomina_Id
      FROM #Nominas N
      LEFT JOIN Pedidos P
             ON P.Id_Empresa = @Id_Empresa AND P.Nomina_Id = N.Nomina_Id AND UPPER(P.Estatus) NOT LIKE 'CANCELAD%'
     WHERE (@SoloPendientes = 0 OR P.Pedido IS NULL)
     ORDER BY N.Fecha_Pago DESC, N.Nomina_Id DESC
END
GO

-- Antes de cargar la nomina @Nomina_Id en la orden @Pedido: @iError 1 si no se puede (la orden
-- no existe o no esta en Captura, la nomina no existe o ya esta en otra orden no cancelada);
-- 2 si otra nomina del mismo dia de pago y tipo ya esta cargada (posible duplicado); 0 si no.
CREATE PROCEDURE NOM_SP_ProrrateoValidaNominaOC
    @Id_Empresa NVARCHAR(10),
    @Nomina_Id  INT,
    @Pedido     NVARCHAR(20),
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''

    DECLARE @Estatus NVARCHAR(20)
    DECLARE @Otra NVARCHAR(20)
    DECLARE @Fecha DATETIME
    DECLARE @Tipo NVARCHAR(5)

    SELECT @Estatus = Estatus FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    IF @Estatus IS NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe la orden ' + ISNULL(@Pedido, '')
        RETURN
    END
    IF UPPER(@Estatus) <> 'CAPTURA'
    BEGIN
        SET @iError = 1
        SET @msg = 'La orden ' + @Pedido + ' esta en ' + @Estatus + ': solo se carga una nomina en una orden en Captura'
        RETURN
    END

    SELECT @Fecha = MAX(FECHA_PAGO), @Tipo = MAX(TIPO_NOM)
      FROM Nom_Nominas_Microsip WHERE Id_Empresa = @Id_Empresa AND NOMINA_ID = @Nomina_Id
    IF @Fecha IS NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe la nomina ' + CAST(@Nomina_Id AS NVARCHAR(10)) + ' de Microsip'
        RETURN
    END

    SELECT TOP 1 @Otra = Pedido FROM Pedidos
     WHERE Id_Empresa = @Id_Empresa AND Nomina_Id = @Nomina_Id AND Pedido <> @Pedido
       AND UPPER(Estatus) NOT LIKE 'CANCELAD%'
    IF @Otra IS NOT NULL
    BEGIN
        SET @iError = 1
        SET @msg = 'La nomina ' + CAST(@Nomina_Id AS NVARCHAR(10)) + ' ya esta cargada en la orden ' + @Otra
        RETURN
    END

    SELECT TOP 1 @Otra = P.Pedido
      FROM Pedidos P
     WHERE P.Id_Empresa = @Id_Empresa AND P.Nomina_Id <> @Nomina_Id AND UPPER(P.Estatus) NOT LIKE 'CANCELAD%'
       AND EXISTS (SELECT 1 FROM Nom_Nominas_Microsip M
                    WHERE M.Id_Empresa = @Id_Empresa AND M.NOMINA_ID = P.Nomina_Id
                      AND M.FECHA_PAGO = @Fecha AND M.TIPO_NOM = @Tipo)
    IF @Otra IS NOT NULL
    BEGIN
        SET @iError = 2
        SET @msg = 'La orden ' + @Otra + ' ya tiene una nomina del mismo tipo pagada el ' + CONVERT(NVARCHAR(10), @Fecha, 103)
    END
END
GO

-- Reparte entre sucursales los renglones de la orden @Pedido (en Captura) que son de un empleado
-- prorrateado activo con esquema vigente (Sublibro = numero de empleado): PctBase se queda en su
-- sucursal y el resto se reparte con el esquema sin su sucursal, en proporcion. Cada importe se
-- reparte a centavos y su sucursal absorbe el redondeo, asi que el total de la orden no cambia.
-- Los renglones se vuelven a numerar; @Renglones = renglones de la orden al terminar.
CREATE PROCEDURE NOM_SP_ProrrateoOC
    @Id_Empresa NVARCHAR(10),
    @Pedido     NVARCHAR(20),
    @Id_Usuario NVARCHAR(100),
    @Renglones  INT OUTPUT,
    @iError     INT OUTPUT,
    @msg        NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    SET @Renglones = 0

    DECLARE @Estatus NVARCHAR(20)
    DECLARE @Repartidos INT

    SELECT @Estatus = Estatus FROM Pedidos WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido
    IF @Estatus IS NULL OR UPPER(@Estatus) <> 'CAPTURA'
    BEGIN
        SET @iError = 1
        SET @msg = 'La orden ' + ISNULL(@Pedido, '') + ' no existe o no esta en Captura'
        RETURN
    END

    -- Los renglones que se reparten y la parte de cada sucursal
    CREATE TABLE #Reparto (Renglon INT, Id_Sucursal NVARCHAR(10), EsBase INT, Pct DECIMAL(18,8))
    INSERT INTO #Reparto (Renglon, Id_Sucursal, EsBase, Pct)
    SELECT ps.Renglon, d.Id_Sucursal, 0,
           (100 - pe.PctBase) * d.Porcentaje
             / (SELECT SUM(d2.Porcentaje) FROM Nom_ProrrateoEsquemaDet d2
                 WHERE d2.Id_Esquema = q.Id_Esquema AND d2.Id_Sucursal <> pe.Id_SucursalBase)
      FROM PedidoServicios ps
     INNER JOIN Nom_ProrrateoEmpleado pe
             ON pe.Id_Empresa = ps.Id_Empresa AND CAST(pe.Id_Empleado AS NVARCHAR(20)) = LTRIM(RTRIM(ps.Sublibro)) AND pe.Activo = 1
     INNER JOIN Nom_ProrrateoEsquema q
             ON q.Id_Empresa = pe.Id_Empresa AND q.Clave = pe.Clave AND q.Estatus = 'VIGENTE'
     INNER JOIN Nom_ProrrateoEsquemaDet d ON d.Id_Esquema = q.Id_Esquema AND d.Id_Sucursal <> pe.Id_SucursalBase
     WHERE ps.Id_Empresa = @Id_Empresa AND ps.Pedido = @Pedido AND pe.PctBase < 100

    INSERT INTO #Reparto (Renglon, Id_Sucursal, EsBase, Pct)
    SELECT ps.Renglon, pe.Id_SucursalBase, 1, 0
      FROM PedidoServicios ps
     INNER JOIN Nom_ProrrateoEmpleado pe
             ON pe.Id_Empresa = ps.Id_Empresa AND CAST(pe.Id_Empleado AS NVARCHAR(20)) = LTRIM(RTRIM(ps.Sublibro)) AND pe.Activo = 1
     INNER JOIN Nom_ProrrateoEsquema q
             ON q.Id_Empresa = pe.Id_Empresa AND q.Clave = pe.Clave AND q.Estatus = 'VIGENTE'
     WHERE ps.Id_Empresa = @Id_Empresa AND ps.Pedido = @Pedido

    SELECT @Repartidos = COUNT(*) FROM #Reparto WHERE EsBase = 1
    IF @Repartidos = 0
    BEGIN
        SET @iError = 1
        SET @msg = 'Ningun renglon de la orden ' + @Pedido + ' es de un empleado prorrateado'
        RETURN
    END

    CREATE TABLE #Nuevo (Orden INT, Sub INT, Concepto NVARCHAR(200), ctactb_concepto NVARCHAR(60), Id_Sucursal NVARCHAR(10),
                         Depto NVARCHAR(50), Costo DECIMAL(18,2), CostoNeto DECIMAL(18,2), Impuestos DECIMAL(18,2),
                         Retenciones DECIMAL(18,2), Sublibro NVARCHAR(20), ctactb_Sublibro NVARCHAR(60),
                         Nombre_Sublibro NVARCHAR(200), Aplica_Imp NVARCHAR(2), Aplica_Ret NVARCHAR(2))

    -- Las partes de las otras sucursales, a centavos
    INSERT INTO #Nuevo
    SELECT ps.Renglon, 1, ps.Concepto, ps.ctactb_concepto, r.Id_Sucursal, ps.Depto,
           ROUND(ps.Costo * r.Pct / 100, 2), ROUND(ps.CostoNeto * r.Pct / 100, 2),
           ROUND(ISNULL(ps.Impuestos, 0) * r.Pct / 100, 2), ROUND(ISNULL(ps.Retenciones, 0) * r.Pct / 100, 2),
           ps.Sublibro, ps.ctactb_Sublibro, ps.Nombre_Sublibro, ps.Aplica_Imp, ps.Aplica_Ret
      FROM PedidoServicios ps
     INNER JOIN #Reparto r ON r.Renglon = ps.Renglon AND r.EsBase = 0
     WHERE ps.Id_Empresa = @Id_Empresa AND ps.Pedido = @Pedido

    -- Su sucursal se queda con lo demas; los renglones que no se reparten quedan como estan
    INSERT INTO #Nuevo
    SELECT ps.Renglon, 0, ps.Concepto, ps.ctactb_concepto, ISNULL(r.Id_Sucursal, ps.Id_Sucursal), ps.Depto,
           ps.Costo - ISNULL((SELECT SUM(n.Costo) FROM #Nuevo n WHERE n.Orden = ps.Renglon), 0),
           ps.CostoNeto - ISNULL((SELECT SUM(n.CostoNeto) FROM #Nuevo n WHERE n.Orden = ps.Renglon), 0),
           ISNULL(ps.Impuestos, 0) - ISNULL((SELECT SUM(n.Impuestos) FROM #Nuevo n WHERE n.Orden = ps.Renglon), 0),
           ISNULL(ps.Retenciones, 0) - ISNULL((SELECT SUM(n.Retenciones) FROM #Nuevo n WHERE n.Orden = ps.Renglon), 0),
           ps.Sublibro, ps.ctactb_Sublibro, ps.Nombre_Sublibro, ps.Aplica_Imp, ps.Aplica_Ret
      FROM PedidoServicios ps
      LEFT JOIN #Reparto r ON r.Renglon = ps.Renglon AND r.EsBase = 1
     WHERE ps.Id_Empresa = @Id_Empresa AND ps.Pedido = @Pedido

    DELETE FROM #Nuevo WHERE Sub = 0 AND Costo = 0 AND CostoNeto = 0 AND Orden IN (SELECT Renglon FROM #Reparto)

    BEGIN TRY
        BEGIN TRAN

        DELETE FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido

        INSERT INTO PedidoServicios (Id_Empresa, Pedido, Renglon, Concepto, ctactb_concepto, Id_Sucursal, Depto,
                                     Costo, CostoNeto, Impuestos, Retenciones, Sublibro, ctactb_Sublibro,
                                     Nombre_Sublibro, Aplica_Imp, Aplica_Ret)
        SELECT @Id_Empresa, @Pedido, ROW_NUMBER() OVER (ORDER BY Orden, Sub, Id_Sucursal),
               Concepto, ctactb_concepto, Id_Sucursal, Depto, Costo, CostoNeto, Impuestos, Retenciones,
               Sublibro, ctactb_Sublibro, Nombre_Sublibro, Aplica_Imp, Aplica_Ret
          FROM #Nuevo

        SELECT @Renglones = COUNT(*) FROM PedidoServicios WHERE Id_Empresa = @Id_Empresa AND Pedido = @Pedido

        INSERT INTO Nom_ProrrateoHistorial (Id_Empresa, Tipo, Referencia, ValorAnterior, ValorNuevo, Motivo, Id_Usuario)
        VALUES (@Id_Empresa, 'ORDEN', @Pedido, NULL, CAST(@Renglones AS NVARCHAR(10)) + ' renglones',
                'Prorrateo de la orden entre sucursales', @Id_Usuario)

        COMMIT
        SET @msg = 'Se repartieron ' + CAST(@Repartidos AS NVARCHAR(10)) + ' renglones entre las sucursales; la orden '
                 + @Pedido + ' queda con ' + CAST(@Renglones AS NVARCHAR(10)) + ' renglones y el mismo total'
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK
        SET @Renglones = 0
        SET @iError = 1
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO


-- nomina
-- =============================================================================================
--  Nomina: movimientos de asistencia, percepciones, deducciones, conceptos, limites por
--  departamento, respaldos de la lista de rayas y nominas importadas de Microsip
-- =============================================================================================

-- Movimientos de asistencia por dia: Hora = tipo (Asist, Falta, Vaca, Anti, Fest, Domi);
-- Movimiento = periodo vacacional (Vaca). Los dias trabajados son las fechas distintas.
CREATE TABLE Nom_Movimientos (
    Id                   INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empleado          INT            NOT NULL,
    Empleado             AS (CAST(Id_Empleado AS NVARCHAR(20))),
    Fecha                DATETIME       NOT NULL,
    Fecha_y_Hora         DATETIME       NULL,
    Hora                 NVARCHAR(10)   NOT NULL DEFAULT '',
    Movimiento           NVARCHAR(20)   NOT NULL DEFAULT '',
    Checador             NVARCHAR(10)   NOT NULL DEFAULT '0',
    Batch_Id             INT            NOT NULL DEFAULT 0,
    glb_nombre_equipo_pc NVARCHAR(100)  NOT NULL DEFAULT '',
    glb_usuario_hosting  NVARCHAR(50)   NOT NULL DEFAULT '0',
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
    Id_Empresa      NVARCHAR(10)   NOT NULL DEFAULT '',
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

-- Los nombres de la nomina anterior (nominas_*) sobre las mismas tablas (NomEmpleados: sinonimo de Nom_Empleados)
CREATE SYNONYM nominas_movimientos FOR Nom_Movimientos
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
--   @Opc 2: el catalogo con lo tomado y pendiente de @IdEmpleado en el mes (Id, Capacitacion, Tomada y Pendiente en bit)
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
               CAST(CASE WHEN A.Completado = 1 THEN 1 ELSE 0 END AS BIT) AS Tomada,
               CAST(CASE WHEN A.Completado = 0 THEN 1 ELSE 0 END AS BIT) AS Pendiente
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


-- prestamos
-- =============================================================================================
--  Prestamos de nomina, periodos vacacionales y descuentos programados
--  (ErpNominas_Abc_Prestamos_Empleados, ErpNominas_Pagos_Prestamos, ErpNominas_Abc_Pagos_Vacaciones,
--  ErpNominas_Pagos_Infonavit_Fonacot, ErpNominas_Percepciones, ErpNominas_Deducciones,
--  ErpNominas_Cambiar_Fecha_Prestamo)
-- =============================================================================================

-- borrowed: Nom_Puestos (owner empleados), Nom_Conceptos (owner nomina): por empresa
ALTER TABLE Nom_Puestos ADD Id_Empresa NVARCHAR(10) NOT NULL DEFAULT ''
ALTER TABLE Nom_Conceptos ADD Id_Empresa NVARCHAR(10) NOT NULL DEFAULT ''
GO
CREATE SYNONYM nominas_percepciones FOR dbo.Nom_Percepciones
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


-- =============================================================================================
--  Procedimientos de empleados
-- =============================================================================================

-- Alta (1), cambio (2), baja administrativa (3) y baja operativa (4) de un empleado
-- (ErpNominas_Abc_Empleados.CmdAceptar). @Id_Empleado 0 en el alta: se le da la siguiente clave y
-- se asigna a la empresa @Id_empresa. Un NSS ya registrado en otro empleado se rechaza.
-- @iError 0 = correcto; @msg = el mensaje para el usuario.
CREATE PROCEDURE NOM_SP_ABC_Nom_Empleados
    @iOpcion INT, @Id_empresa NVARCHAR(25), @Id_Empleado INT, @Cve_empleado NVARCHAR(20), @Sexo NVARCHAR(20),
    @Nom NVARCHAR(200), @App NVARCHAR(50), @Apm NVARCHAR(50), @CveDepto NVARCHAR(50), @CveDeptoGasto NVARCHAR(50),
    @Id_Puesto INT, @Tipo NVARCHAR(50), @FechaIngreso NVARCHAR(30), @FechaBaja NVARCHAR(30), @FechaNacimiento NVARCHAR(30),
    @SalarioDiarioInt MONEY, @SueldoNominal MONEY, @SueldoReal MONEY, @BancoNomina NVARCHAR(30), @CuentaNomina NVARCHAR(30),
    @TarjetaNomina NVARCHAR(30), @Clabe NVARCHAR(30), @Id_Sucursal NVARCHAR(20), @Estatus NVARCHAR(20), @NSS NVARCHAR(20),
    @Curp NVARCHAR(25), @RFC NVARCHAR(25), @Direccion NVARCHAR(250), @Colonia NVARCHAR(200), @Ciudad NVARCHAR(150),
    @Estado NVARCHAR(150), @c_Pais NVARCHAR(10), @cPostal NVARCHAR(10), @eMail NVARCHAR(100), @TelOficina NVARCHAR(15),
    @TelCel NVARCHAR(15), @TipoPago NVARCHAR(25), @bIFE BIT, @bCURP BIT, @bACTA BIT, @bComprobante BIT, @bOtros BIT,
    @tieneLicencia NVARCHAR(2), @tipoLicencia NVARCHAR(2), @licencia NVARCHAR(25), @Id_Usuario NVARCHAR(15),
    @iError INT OUTPUT, @msg NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    DECLARE @Nombre NVARCHAR(200)
    SET @Nombre = LTRIM(RTRIM(ISNULL(@Nom, '') + ' ' + ISNULL(@App, '') + ' ' + ISNULL(@Apm, '')))

    IF @iOpcion IN (2, 3, 4) AND NOT EXISTS (SELECT 1 FROM Nom_Empleados WHERE Id_Empleado = @Id_Empleado)
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe el empleado ' + CAST(@Id_Empleado AS NVARCHAR(10))
        RETURN
    END
    IF @iOpcion IN (1, 2) AND ISNULL(@NSS, '') <> ''
       AND EXISTS (SELECT 1 FROM Nom_Empleados WHERE NSS = @NSS AND Id_Empleado <> ISNULL(@Id_Empleado, 0))
    BEGIN
        SET @iError = 2
        SET @msg = 'El NSS ' + @NSS + ' ya esta registrado en otro empleado'
        RETURN
    END

    BEGIN TRY
        BEGIN TRAN
        IF @iOpcion = 1
        BEGIN
            SELECT @Id_Empleado = ISNULL(MAX(Id_Empleado), 0) + 1 FROM Nom_Empleados
            INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto,
                   Id_Puesto, Tipo, FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal,
                   Banco, Cuenta, Tarjeta, Clabe, Tipo_Pago, Id_Sucursal, Estatus, EstatusOpe, NSS, Curp, Rfc,
                   Direccion, Colonia, Ciudad, Estado, c_Pais, c_cpostal, email, tel_oficina, tel_celular,
                   ok_ife, ok_curp, ok_acta, ok_comprobante, ok_otros, tieneLicencia, tipoLicencia, licencia, fum, id_usuario)
            VALUES (@Id_Empleado, @Id_empresa, @Nombre, @Nom, @App, @Apm, @Sexo, @CveDepto, @CveDeptoGasto,
                   @Id_Puesto, @Tipo, @FechaIngreso, @FechaNacimiento, @SalarioDiarioInt, @SueldoNominal, @SueldoReal,
                   @BancoNomina, @CuentaNomina, @TarjetaNomina, @Clabe, @TipoPago, @Id_Sucursal, 'ACTIVO', 'ACTIVO', @NSS, @Curp, @RFC,
                   @Direccion, @Colonia, @Ciudad, @Estado, @c_Pais, @cPostal, @eMail, @TelOficina, @TelCel,
                   @bIFE, @bCURP, @bACTA, @bComprobante, @bOtros, @tieneLicencia, @tipoLicencia, @licencia, GETDATE(), @Id_Usuario)
            INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia, Fum, Id_Usuario)
            VALUES (@Id_empresa, @Id_Empleado, 1, 1, GETDATE(), @Id_Usuario)
            SET @msg = 'Se registro el empleado ' + CAST(@Id_Empleado AS NVARCHAR(10)) + ' : ' + @Nombre
        END
        ELSE IF @iOpcion = 2
        BEGIN
            UPDATE Nom_Empleados
               SET Nombre = @Nombre, Nom = @Nom, App = @App, Apm = @Apm, Sexo = @Sexo, Cve_Depto = @CveDepto,
                   Cve_DeptoGasto = @CveDeptoGasto, Id_Puesto = @Id_Puesto, Tipo = @Tipo, FechaIngreso = @FechaIngreso,
                   FechaNacimiento = @FechaNacimiento, SalarioDiarioInt = @SalarioDiarioInt, SueldoNominal = @SueldoNominal,
                   SueldoReal = @SueldoReal, Banco = @BancoNomina, Cuenta = @CuentaNomina, Tarjeta = @TarjetaNomina,
                   Clabe = @Clabe, Tipo_Pago = @TipoPago, Id_Sucursal = @Id_Sucursal, NSS = @NSS, Curp = @Curp, Rfc = @RFC,
                   Direccion = @Direccion, Colonia = @Colonia, Ciudad = @Ciudad, Estado = @Estado, c_Pais = @c_Pais,
                   c_cpostal = @cPostal, email = @eMail, tel_oficina = @TelOficina, tel_celular = @TelCel,
                   ok_ife = @bIFE, ok_curp = @bCURP, ok_acta = @bACTA, ok_comprobante = @bComprobante, ok_otros = @bOtros,
                   tieneLicencia = @tieneLicencia, tipoLicencia = @tipoLicencia, licencia = @licencia,
                   Estatus = CASE WHEN ISNULL(@Estatus, '') = '' THEN Estatus ELSE @Estatus END,
                   fum = GETDATE(), id_usuario = @Id_Usuario
             WHERE Id_Empleado = @Id_Empleado
            INSERT INTO Nom_EventosEmpleados (Id_Empleado, Id_Empresa, Evento, Fum, Id_Usuario)
            VALUES (@Id_Empleado, @Id_empresa, 'Modificacion Empleado', GETDATE(), @Id_Usuario)
            SET @msg = 'Se modifico el empleado ' + CAST(@Id_Empleado AS NVARCHAR(10)) + ' : ' + @Nombre
        END
        ELSE IF @iOpcion = 3
        BEGIN
            UPDATE Nom_Empleados SET Estatus = 'INACTIVO', FechaBaja = GETDATE(), fum = GETDATE(), id_usuario = @Id_Usuario
             WHERE Id_Empleado = @Id_Empleado
            INSERT INTO Nom_EventosEmpleados (Id_Empleado, Id_Empresa, Evento, Fum, Id_Usuario)
            VALUES (@Id_Empleado, @Id_empresa, 'Baja Empleado Administrativa', GETDATE(), @Id_Usuario)
            SET @msg = 'Se dio de baja administrativa al empleado ' + CAST(@Id_Empleado AS NVARCHAR(10))
        END
        ELSE IF @iOpcion = 4
        BEGIN
            UPDATE Nom_Empleados SET EstatusOpe = 'INACTIVO', fum = GETDATE(), id_usuario = @Id_Usuario
             WHERE Id_Empleado = @Id_Empleado
            INSERT INTO Nom_EventosEmpleados (Id_Empleado, Id_Empresa, Evento, Fum, Id_Usuario)
            VALUES (@Id_Empleado, @Id_empresa, 'Baja Empleado Operativa', GETDATE(), @Id_Usuario)
            SET @msg = 'Se dio de baja operativa al empleado ' + CAST(@Id_Empleado AS NVARCHAR(10))
        END
        ELSE
        BEGIN
            SET @iError = 3
            SET @msg = 'Opcion no valida: ' + CAST(@iOpcion AS NVARCHAR(10))
        END
        COMMIT TRAN
    END TRY
    BEGIN CATCH
        IF @@TRANCOUNT > 0 ROLLBACK TRAN
        SET @iError = 99
        SET @msg = ERROR_MESSAGE()
    END CATCH
END
GO

-- Lista de empleados de ErpNominas_Abc_Empleados: los asignados a @Id_Empresa, o todos con
-- @Cbono = 1; filtros vacios (o @Id_Puesto 0, @Deptos sin filas) no filtran.
CREATE PROCEDURE NOM_SP_Empleados
    @Id_Empresa NVARCHAR(10), @Id_Sucursal NVARCHAR(10), @Nombre NVARCHAR(200), @Tipo NVARCHAR(50),
    @Estatus NVARCHAR(20), @Deptos dbo.TT_Valores READONLY, @NivelAdmin NVARCHAR(50), @Id_Puesto INT, @Cbono INT
AS
BEGIN
    SET NOCOUNT ON
    SELECT CAST(CASE WHEN R.Estatus = 1 THEN 1 ELSE 0 END AS BIT) AS asignado,
           CAST(CASE WHEN R.Estatus = 1 AND R.ChecaAsistencia = 1 THEN 1 ELSE 0 END AS BIT) AS ChecaAsistencia,
           NE.Id_Empleado AS id_empleado, NE.Ctactb_Empleado AS ctactb_empleado, NE.Nombre AS nombre,
           NE.Id_Sucursal AS id_sucursal, NE.CtaGastos AS ctaGastos,
           (SELECT COUNT(*) FROM Nom_CuentasEmpleado C WHERE C.Id_Empleado = NE.Id_Empleado AND C.Activo = 1) AS totalConceptos,
           (SELECT COUNT(*) FROM Nom_SucursalesProrrateoEmp S WHERE S.Id_Empleado = NE.Id_Empleado) AS Prorrateos,
           ISNULL((SELECT G.descripcion FROM Nom_DeptoGastos G WHERE G.cve_depto = NE.Cve_DeptoGasto), '') AS DeptoGasto,
           ISNULL((SELECT D.descripcion FROM Nom_Departamentos D WHERE D.cve_depto = NE.Cve_Depto), '') AS Depto,
           NE.Tipo AS tipo,
           ISNULL((SELECT P.descripcion FROM Nom_Puestos P WHERE P.id_puesto = NE.Id_Puesto), '') AS Puesto,
           ISNULL(NE.FechaNacimiento, '19000101') AS FechaNacimiento, NE.NSS, NE.Rfc AS rfc, NE.Curp AS curp,
           ISNULL(NE.FechaIngreso, '19000101') AS fechaingreso, NE.SalarioDiarioInt, NE.Estatus AS estatus,
           ISNULL((SELECT CONVERT(NVARCHAR(16), MAX(V.Fum), 120) FROM Nom_EventosEmpleados V
                    WHERE V.Id_Empleado = NE.Id_Empleado AND V.Evento = 'Baja Empleado Administrativa'), '') AS FumAdmin,
           NE.EstatusOpe,
           ISNULL((SELECT CONVERT(NVARCHAR(16), MAX(V.Fum), 120) FROM Nom_EventosEmpleados V
                    WHERE V.Id_Empleado = NE.Id_Empleado AND V.Evento = 'Baja Empleado Operativa'), '') AS FumOpe,
           NE.fum, NE.id_usuario
      FROM Nom_Empleados NE
      LEFT JOIN Nom_Rel_Emp_Emp R ON R.Id_Empleado = NE.Id_Empleado AND R.Id_Empresa = @Id_Empresa
     WHERE (@Cbono = 1 OR R.Estatus = 1)
       AND (ISNULL(@Id_Sucursal, '') = '' OR NE.Id_Sucursal = @Id_Sucursal)
       AND (ISNULL(@Nombre, '') = '' OR NE.Nombre LIKE '%' + @Nombre + '%' OR NE.Rfc LIKE '%' + @Nombre + '%'
            OR NE.Curp LIKE '%' + @Nombre + '%' OR CAST(NE.Id_Empleado AS NVARCHAR(10)) = @Nombre)
       AND (ISNULL(@Tipo, '') = '' OR NE.Tipo = @Tipo)
       AND (ISNULL(@Estatus, '') = '' OR NE.Estatus = @Estatus)
       AND (ISNULL(@Id_Puesto, 0) = 0 OR NE.Id_Puesto = @Id_Puesto)
       AND (NOT EXISTS (SELECT 1 FROM @Deptos) OR NE.Cve_Depto IN (SELECT valor FROM @Deptos))
     ORDER BY NE.Id_Empleado
END
GO

-- Asigna (@iOpcion 1) o desasigna (2) el empleado a la empresa
CREATE PROCEDURE NOM_SP_Asigna_Emp_Emp
    @Id_Empresa NVARCHAR(10), @Id_Empleado INT, @iOpcion INT, @Id_Usuario NVARCHAR(100),
    @iError INT OUTPUT, @msg NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF NOT EXISTS (SELECT 1 FROM Nom_Empleados WHERE Id_Empleado = @Id_Empleado)
    BEGIN
        SET @iError = 1
        SET @msg = 'No existe el empleado ' + CAST(@Id_Empleado AS NVARCHAR(10))
        RETURN
    END
    IF EXISTS (SELECT 1 FROM Nom_Rel_Emp_Emp WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado)
        UPDATE Nom_Rel_Emp_Emp SET Estatus = CASE WHEN @iOpcion = 1 THEN 1 ELSE 0 END, Fum = GETDATE(), Id_Usuario = @Id_Usuario
         WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado
    ELSE IF @iOpcion = 1
        INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia, Fum, Id_Usuario)
        VALUES (@Id_Empresa, @Id_Empleado, 1, 1, GETDATE(), @Id_Usuario)
    SET @msg = CASE WHEN @iOpcion = 1 THEN 'Empleado asignado a la empresa ' ELSE 'Empleado desasignado de la empresa ' END + @Id_Empresa
END
GO

-- Asistencia obligatoria (@ChecaAsistencia 1) u opcional (0) del empleado en la empresa
CREATE PROCEDURE NOM_SP_Especifica_Asistencia_Emp
    @Id_Empresa NVARCHAR(10), @Id_Empleado INT, @ChecaAsistencia INT, @Id_Usuario NVARCHAR(100),
    @iError INT OUTPUT, @msg NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF NOT EXISTS (SELECT 1 FROM Nom_Rel_Emp_Emp WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado AND Estatus = 1)
    BEGIN
        SET @iError = 1
        SET @msg = 'El empleado no esta asignado a la empresa ' + @Id_Empresa
        RETURN
    END
    UPDATE Nom_Rel_Emp_Emp SET ChecaAsistencia = @ChecaAsistencia, Fum = GETDATE(), Id_Usuario = @Id_Usuario
     WHERE Id_Empresa = @Id_Empresa AND Id_Empleado = @Id_Empleado
END
GO

-- Colonias de un codigo postal, con su ciudad y estado (todas las del codigo si @c_Pais va vacio)
CREATE PROCEDURE GRAL_SP_Cbo_CPostal_Info
    @c_Pais NVARCHAR(10), @cPostal NVARCHAR(10)
AS
BEGIN
    SET NOCOUNT ON
    SELECT Colonia, Ciudad, Estado
      FROM Gral_CodigosPostales
     WHERE cPostal = @cPostal AND (ISNULL(@c_Pais, '') = '' OR c_Pais = @c_Pais)
     ORDER BY Colonia
END
GO

-- Cuentas de gasto del departamento de gasto del empleado; Activo = la tiene relacionada
-- (ErpNominas_Carga_Cuentas lee las columnas por posicion)
CREATE PROCEDURE Nom_SP_CargaCuentasGtosEmpleado
    @Id_Empleado BIGINT
AS
BEGIN
    SET NOCOUNT ON
    SELECT CAST(NE.Id_Empleado AS BIGINT) AS IdEmpleado, NE.Nombre, C.Cve_Depto, G.descripcion AS Descripcion,
           C.Concepto, C.Cuenta,
           CAST(CASE WHEN EXISTS (SELECT 1 FROM Nom_CuentasEmpleado E WHERE E.Id_Empleado = NE.Id_Empleado
                                     AND E.Cuenta = C.Cuenta AND E.Activo = 1) THEN 1 ELSE 0 END AS BIT) AS Activo,
           C.Cve_Concepto, C.Mayor
      FROM Nom_Empleados NE
     INNER JOIN Nom_DeptoGastosCuentas C ON C.Cve_Depto = NE.Cve_DeptoGasto
     INNER JOIN Nom_DeptoGastos G ON G.cve_depto = C.Cve_Depto
     WHERE NE.Id_Empleado = @Id_Empleado
     ORDER BY C.Cuenta
END
GO

-- Relaciona (@Activo 1) o quita (0) una cuenta de gasto al empleado
CREATE PROCEDURE NOM_SP_RegistraCuentaEmpleado
    @Usuario NVARCHAR(100), @Id_Empleado BIGINT, @Nombre NVARCHAR(200), @Cve_Depto NVARCHAR(10), @Concepto NVARCHAR(200),
    @Cuenta NVARCHAR(30), @Activo BIT, @Cve_Concepto NVARCHAR(20), @Mayor NVARCHAR(30), @CtaPadre NVARCHAR(30),
    @iError INT OUTPUT, @msg NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SET @iError = 0
    SET @msg = ''
    IF EXISTS (SELECT 1 FROM Nom_CuentasEmpleado WHERE Id_Empleado = @Id_Empleado AND Cuenta = @Cuenta)
        UPDATE Nom_CuentasEmpleado SET Activo = @Activo, Usuario = @Usuario, Fum = GETDATE()
         WHERE Id_Empleado = @Id_Empleado AND Cuenta = @Cuenta
    ELSE
        INSERT INTO Nom_CuentasEmpleado (Id_Empleado, Cve_Depto, Cve_Concepto, Concepto, Cuenta, Mayor, CtaPadre, Activo, Usuario, Fum)
        VALUES (@Id_Empleado, @Cve_Depto, @Cve_Concepto, @Concepto, @Cuenta, @Mayor, @CtaPadre, @Activo, @Usuario, GETDATE())
END
GO

-- Sucursales del prorrateo de un empleado (frmSucursalesProrrateo; @s_Empleado con 6 digitos).
--   @opc 1: cada sucursal activa (nombre) y 1 si el empleado se prorratea en ella.
--   @opc 2: guarda las sucursales de @Sucursales (Campo1 = nombre de la sucursal).
CREATE PROCEDURE dbo.TraerSucursalesProrrateoEmpleado
    @s_Empleado NVARCHAR(20), @opc INT, @usuario NVARCHAR(100), @Sucursales dbo.TT_Campos5 READONLY
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @Id_Empleado INT
    SET @Id_Empleado = CAST(@s_Empleado AS INT)
    IF @opc = 2
    BEGIN
        DELETE FROM Nom_SucursalesProrrateoEmp WHERE Id_Empleado = @Id_Empleado
        INSERT INTO Nom_SucursalesProrrateoEmp (Id_Empleado, Id_Empresa, Id_Sucursal, Usuario, Fum)
        SELECT @Id_Empleado, S.Id_Empresa, S.Id_Sucursal, @usuario, GETDATE()
          FROM Gob_Sucursales S
         WHERE S.Sucursal IN (SELECT Campo1 FROM @Sucursales)
    END
    SELECT S.Sucursal,
           CASE WHEN EXISTS (SELECT 1 FROM Nom_SucursalesProrrateoEmp P WHERE P.Id_Empleado = @Id_Empleado
                                AND P.Id_Empresa = S.Id_Empresa AND P.Id_Sucursal = S.Id_Sucursal) THEN 1 ELSE 0 END AS Seleccion
      FROM Gob_Sucursales S
     WHERE S.Estatus = 'ACTIVO'
     ORDER BY S.Id_Empresa, S.Id_Sucursal
END
GO


-- =============================================================================================
-- asistencias
--  Relojes y claves de empleados en el reloj, marcadas y su reporte, horarios por sucursal,
--  permisos, comentarios y sabados de descanso.
-- =============================================================================================

-- (Nom_Empleados, usuarios_grids_vistas, Nom_Rel_Emp_Emp, Nom_Departamentos y Nom_Puestos: empleados;
-- Nom_Movimientos y su nombre viejo nominas_movimientos: nomina)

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

-- borrowed: Nom_Empleados (owner empleados): s_Empleado
ALTER TABLE Nom_Empleados ADD s_Empleado NVARCHAR(20) NULL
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
    Sublibro        INT,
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
    IF NOT EXISTS (SELECT 1 FROM Nom_Nominas_Microsip WHERE Id_Empresa = @Id_Empresa AND NOMINA_ID = @Nomina_Id)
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
      FROM Nom_Nominas_Microsip M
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

-- empleados3
-- =============================================================================================
--  Periodos vacacionales con su nombre anterior (ErpRecodificarEmpleados cambia nominas_pagos_vacaciones)
-- =============================================================================================
CREATE SYNONYM nominas_pagos_vacaciones FOR dbo.Nom_Pagos_Vacaciones
GO

-- lista
-- =============================================================================================
--  Reporte resumido de pedidos (frmPedidosSinInvRH y su forma anterior): un renglon por pedido
--  del periodo; los importes llegan como texto con dos decimales (FormatNumber)
-- =============================================================================================
CREATE TABLE rpt_RepPedidosConInv (
    Id              INT IDENTITY(1,1) PRIMARY KEY,
    Id_Empresa      NVARCHAR(10)   NOT NULL,
    Id_Sucursal     NVARCHAR(10)   NOT NULL,
    LimiteCompras   NVARCHAR(20)   NOT NULL DEFAULT '',
    Fecha           DATETIME       NOT NULL,
    Pedido          NVARCHAR(20)   NOT NULL,
    Estatus         NVARCHAR(20)   NOT NULL DEFAULT '',
    Depto           NVARCHAR(30)   NOT NULL DEFAULT '',
    CentroGastos    NVARCHAR(30)   NULL,
    Proveedor       NVARCHAR(20)   NOT NULL DEFAULT '',
    NomProveedor    NVARCHAR(200)  NOT NULL DEFAULT '',
    Observ1         NVARCHAR(500)  NOT NULL DEFAULT '',
    Observ2         NVARCHAR(500)  NOT NULL DEFAULT '',
    Cantidad        NVARCHAR(30)   NOT NULL DEFAULT '',
    ImpIva          NVARCHAR(30)   NOT NULL DEFAULT '',
    SubTotal        NVARCHAR(30)   NOT NULL DEFAULT '',
    Total           NVARCHAR(30)   NOT NULL DEFAULT ''
)
GO

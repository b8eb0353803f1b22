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
    Id_Empresa          NVARCHAR(10)   NOT NULL DEFAULT '',
    Cve_Empleado        NVARCHAR(20)   NOT NULL DEFAULT '',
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
SELECT E.Id_Empresa AS id_empresa, D.cve_depto, D.descripcion, D.frecuencia_pago, D.estatus
  FROM Nom_Departamentos D CROSS JOIN Gob_Empresas E
GO
CREATE VIEW nominas_puestos AS
SELECT E.Id_Empresa AS id_empresa, P.id_puesto, P.descripcion, P.cve_depto, P.sueldo_diario, P.estatus
  FROM Nom_Puestos P CROSS JOIN Gob_Empresas E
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
            INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Cve_Empleado, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto,
                   Id_Puesto, Tipo, FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal,
                   Banco, Cuenta, Tarjeta, Clabe, Tipo_Pago, Id_Sucursal, Estatus, EstatusOpe, NSS, Curp, Rfc,
                   Direccion, Colonia, Ciudad, Estado, c_Pais, c_cpostal, email, tel_oficina, tel_celular,
                   ok_ife, ok_curp, ok_acta, ok_comprobante, ok_otros, tieneLicencia, tipoLicencia, licencia, fum, id_usuario)
            VALUES (@Id_Empleado, @Id_empresa, CAST(@Id_Empleado AS NVARCHAR(20)), @Nombre, @Nom, @App, @Apm, @Sexo, @CveDepto, @CveDeptoGasto,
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
    SELECT CASE WHEN R.Estatus = 1 THEN 1 ELSE 0 END AS asignado,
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

-- =============================================================================================
-- misaNix - filas que necesita el primer arranque (T-SQL de SQL Server, despues de schema.sql)
--
-- Una empresa (01) con una sucursal (01), el modulo misaNix, los parametros que lee el
-- arranque y un usuario activo:
--     usuario: admin      contraseña: admin
-- con perfil ADMINISTRADOR (todos los derechos sobre cada pantalla del menu) en el grupo
-- ADMINISTRADORES, que tiene la empresa 01.
-- Un reloj checador (127.0.0.1:4370) que el usuario admin sincroniza al entrar (apartado asistencias).
--
-- Archivo en UTF-8: con sqlcmd, usar -f 65001.
-- =============================================================================================


-- =============================================================================================
--  Modulo
-- =============================================================================================
INSERT INTO Modulos (Modulo, Estatus)
VALUES ('misaNix', 1)
GO


-- =============================================================================================
--  Empresa y sucursal
-- =============================================================================================
INSERT INTO Gob_Empresas (Id_Empresa, Empresa, Rfc, Clave, Estatus, Tipo_Empresa)
VALUES ('01', 'EMPRESA DEMO S.A. DE C.V.', 'XAXX010101000', '01', 'ACTIVO', 'T01')
GO

INSERT INTO Gob_Sucursales (Id_Empresa, Id_Sucursal, Sucursal, Tipo, cve_Tipo, Estatus)
VALUES ('01', '01', 'MATRIZ', 'Sucursal', 1, 'ACTIVO')
GO


-- =============================================================================================
--  Perfil, grupo y usuario
-- =============================================================================================
INSERT INTO Gob_Perfiles (Perfil, Descripcion, Estatus)
VALUES ('ADMINISTRADOR', 'TODOS LOS DERECHOS SOBRE TODAS LAS PANTALLAS', 1)
GO

INSERT INTO Gob_Grupos (Grupo, Descripcion, Estatus)
VALUES ('ADMINISTRADORES', 'GRUPO CON TODAS LAS EMPRESAS', 1)
GO

-- Las empresas que ve el grupo (Rellenar_lista_empresas)
INSERT INTO Gob_GruposDet (Grupo, Tipo, Elemento)
VALUES ('ADMINISTRADORES', 'EMPRESA', '01')
GO

-- fum_pass = hoy, asi el primer arranque no obliga a cambiar la contraseña
INSERT INTO Gob_Usuarios (Usuario, Contraseña, Nombre, Correo, Id_Perfil, Id_Grupo, TipoPerfil,
                          Estatus, Empleado, Id_Empresa_Default, Id_Sucursal_Default,
                          fum_pass, ult_pass, chk_Log, Autoriza, EsVendedor)
SELECT 'admin', 'admin', 'ADMINISTRADOR DEL SISTEMA', '', P.Id_Perfil, G.Id_Grupo, 'INCLUYENTE',
       1, NULL, '01', '01',
       GETDATE(), '', 0, 'SI', 'NO'
  FROM Gob_Perfiles P, Gob_Grupos G
 WHERE P.Perfil = 'ADMINISTRADOR'
   AND G.Grupo = 'ADMINISTRADORES'
GO


-- =============================================================================================
--  Parametros del sistema (NetParametros)
-- =============================================================================================
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('VIGENCIA_PASS', '30', N'DÍAS DE VIGENCIA DE LA CONTRASEÑA')
GO
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('ACTUALIZA_CONN_BD', '0', N'1 = REGISTRAR CADA CONEXIÓN EN CTRL_CONEXIONES_BD')
GO
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('SINCRONIZA_ARCHIVOS_RPT', '0', N'1 = MOSTRAR LA DESCARGA DE REPORTES')
GO
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('SINCRONIZA_ARCHIVOS_SAT', '0', N'1 = MOSTRAR LA DESCARGA DE ARCHIVOS DEL SAT')
GO
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('URL_TI_INC', '', N'PÁGINA PARA REPORTAR INCIDENCIAS A SISTEMAS')
GO
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('RUTA_IMG_LOGO', '', N'CARPETA DEL LOGOTIPO (logo<empresa>.png)')
GO


-- =============================================================================================
--  Empleados: dos departamentos de nomina, puestos, departamentos de gasto con sus cuentas,
--  cuatro empleados (1-3 activos y asignados a la empresa 01, 4 dado de baja y sin asignar),
--  una segunda sucursal, codigos postales y paises
-- =============================================================================================
INSERT INTO Gob_Sucursales (Id_Empresa, Id_Sucursal, Sucursal, Tipo, cve_Tipo, Estatus)
VALUES ('01', '02', 'NORTE', 'Sucursal', 1, 'ACTIVO')
GO

INSERT INTO Nom_Departamentos (cve_depto, descripcion, limite_empleados, limite_percepciones, frecuencia_pago, id_usuario, id_empresa)
VALUES ('01', 'VENTAS', 10, 5000, 'SEMANAL', 'admin', '01')
INSERT INTO Nom_Departamentos (cve_depto, descripcion, limite_empleados, limite_percepciones, frecuencia_pago, id_usuario, id_empresa)
VALUES ('02', 'ADMINISTRACION', 5, 3000, 'QUINCENAL', 'admin', '01')
GO

INSERT INTO Nom_Puestos (descripcion, cve_depto, sueldo_diario, fecha_alta, id_usuario) VALUES ('VENDEDOR', '01', 300, GETDATE(), 'admin')
INSERT INTO Nom_Puestos (descripcion, cve_depto, sueldo_diario, fecha_alta, id_usuario) VALUES ('GERENTE DE VENTAS', '01', 600, GETDATE(), 'admin')
INSERT INTO Nom_Puestos (descripcion, cve_depto, sueldo_diario, fecha_alta, id_usuario) VALUES ('AUXILIAR CONTABLE', '02', 350, GETDATE(), 'admin')
GO

INSERT INTO Nom_DeptoGastos (cve_depto, descripcion, id_usuario) VALUES ('G1', 'GASTOS DE VENTA', 'admin')
INSERT INTO Nom_DeptoGastos (cve_depto, descripcion, id_usuario) VALUES ('G2', 'GASTOS DE ADMINISTRACION', 'admin')
GO
INSERT INTO Nom_DeptoGastosCuentas (Cve_Depto, Cve_Concepto, Concepto, Cuenta, Mayor) VALUES ('G1', 'SUE', 'SUELDOS DE VENTAS', '6100-001', '6100')
INSERT INTO Nom_DeptoGastosCuentas (Cve_Depto, Cve_Concepto, Concepto, Cuenta, Mayor) VALUES ('G1', 'COM', 'COMISIONES', '6100-002', '6100')
INSERT INTO Nom_DeptoGastosCuentas (Cve_Depto, Cve_Concepto, Concepto, Cuenta, Mayor) VALUES ('G2', 'SUE', 'SUELDOS DE ADMINISTRACION', '6200-001', '6200')
GO

INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (1, '01', 'ANA LOPEZ PEREZ', 'ANA', 'LOPEZ', 'PEREZ', 'F', '01', 'G1', 1, 'FIJO',
        '20200115', '19900310', 320, 300, 300, '01', '12345678901', 'LOPA900310MDFPRN01', 'LOPA900310AB1', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (2, '01', 'LUIS GARCIA RUIZ', 'LUIS', 'GARCIA', 'RUIZ', 'M', '01', 'G1', 2, 'EVENTUAL',
        '20210601', '19850722', 650, 600, 600, '01', '23456789012', 'GARL850722HDFRZS02', 'GARL850722CD2', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (3, '01', 'MARIA TORRES DIAZ', 'MARIA', 'TORRES', 'DIAZ', 'F', '02', 'G2', 3, 'FIJO',
        '20190902', '19921105', 370, 350, 350, '02', '34567890123', 'TODM921105MDFRZR03', 'TODM921105EF3', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaBaja, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, Estatus, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (4, '01', 'JORGE RAMOS SOTO', 'JORGE', 'RAMOS', 'SOTO', 'M', '02', 'G2', 3, 'EVENTUAL',
        '20180110', '20230131', '19800101', 300, 300, 300, '01', 'INACTIVO', '45678901234', 'RASJ800101HDFMTR04', 'RASJ800101GH4', 'MEX', 'admin')
GO
INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia, Id_Usuario) VALUES ('01', 1, 1, 1, 'admin')
INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia, Id_Usuario) VALUES ('01', 2, 1, 1, 'admin')
INSERT INTO Nom_Rel_Emp_Emp (Id_Empresa, Id_Empleado, Estatus, ChecaAsistencia, Id_Usuario) VALUES ('01', 3, 1, 0, 'admin')
GO

INSERT INTO Gral_CodigosPostales (c_Pais, cPostal, Colonia, Ciudad, Estado) VALUES ('MEX', '06700', 'ROMA NORTE', 'CUAUHTEMOC', 'CIUDAD DE MEXICO')
INSERT INTO Gral_CodigosPostales (c_Pais, cPostal, Colonia, Ciudad, Estado) VALUES ('MEX', '44100', 'GUADALAJARA CENTRO', 'GUADALAJARA', 'JALISCO')
INSERT INTO Gral_CodigosPostales (c_Pais, cPostal, Colonia, Ciudad, Estado) VALUES ('MEX', '64000', 'MONTERREY CENTRO', 'MONTERREY', 'NUEVO LEON')
GO
-- Fotos de empleados: la cuenta de desarrollo de Azurite (la llave publica que documenta Azurite);
-- App.config (AzureBlobEndpoint) apunta a Azurite en 127.0.0.1:10000
INSERT INTO azure.Conexiones (NameAccount, StorageAccount, AccessKey)
VALUES ('archivosjoker', 'devstoreaccount1', 'Eby8vdM02xNOcqFlqUwJPLlmEtlCDXJ1OUzFT50uSRZ6IFsuFq2UVErCz4I6tq/K1SZFPTOtr/KBHBeksoGMGw==')
GO

INSERT INTO Gral_Catalogos (Catalogo, Clave, Descripcion, Orden) VALUES ('PAIS', 'MEX', N'MÉXICO', 1)
INSERT INTO Gral_Catalogos (Catalogo, Clave, Descripcion, Orden) VALUES ('PAIS', 'USA', 'ESTADOS UNIDOS', 2)
GO


-- =============================================================================================
-- Menu: one row per top-level screen (Grupo GENERAL/OPERACIONES/COMISIONES/REPORTES)
--
-- Por pantalla: una fila en Formas (Forma = clase del formulario, Descripcion = texto del
-- boton; MdiPrincipal lo pasa por String.Format, asi que sin llaves { }) y una en
-- Gob_PerfilesDet con todos los derechos para el perfil ADMINISTRADOR.
-- El menu se ordena por Grupo, Orden, Descripcion.
-- Todo el apartado es un solo lote (usa @Id_Modulo y @Id_Perfil); las filas nuevas van antes
-- del GO final.
-- =============================================================================================
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

-- ---------------------------------------------------------------------------------- GENERAL

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Departamentos', N'Departamentos de nómina', 'GENERAL', 'WIN', 1)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Departamentos'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Empleados', N'Empleados', 'GENERAL', 'WIN', 2)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Empleados'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Puestos', N'Puestos de nómina', 'GENERAL', 'WIN', 3)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Puestos'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpRecodificarEmpleados', N'Recodificación de empleados', 'GENERAL', 'WIN', 4)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpRecodificarEmpleados'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'Erp_Busqueda_Cat_Nomina_Sat', N'Catálogos SAT de nómina', 'GENERAL', 'WIN', 5)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'Erp_Busqueda_Cat_Nomina_Sat'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'Erp_Catalogos_Sat_Cfdi_3_3', N'Catálogos SAT CFDI 3.3', 'GENERAL', 'WIN', 6)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'Erp_Catalogos_Sat_Cfdi_3_3'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'Erp_Busqueda_CatProdServ_General', N'Claves SAT de productos y servicios', 'GENERAL', 'WIN', 7)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'Erp_Busqueda_CatProdServ_General'

-- ------------------------------------------------------------------------------ OPERACIONES




INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Empleados_Incidencias', N'Incidencias de empleados', 'OPERACIONES', 'WIN', 5)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Empleados_Incidencias'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Pagos_Vacaciones', N'Periodos vacacionales', 'OPERACIONES', 'WIN', 6)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Pagos_Vacaciones'




INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Importacion_Manual_Asistencias', N'Carga de asistencias desde archivo .DAT', 'OPERACIONES', 'WIN', 10)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Importacion_Manual_Asistencias'







-- ------------------------------------------------------------------------------- COMISIONES




-- --------------------------------------------------------------------------------- REPORTES





GO


-- prorrateo
-- =============================================================================================
--  Prorrateo de nomina: dos sucursales con litros y ventas, el plan contable de nomina, el
--  esquema GENERAL (60/40), dos empleados prorrateados y la poliza de nomina del mes pasado
--  (el gasto de cada uno en su sucursal), que es lo que reparte la corrida del mes.
-- =============================================================================================
UPDATE Gob_Sucursales SET Litros = 75000, Ventas = 1800000 WHERE Id_Empresa = '01' AND Id_Sucursal = '01'
IF NOT EXISTS (SELECT 1 FROM Gob_Sucursales WHERE Id_Empresa = '01' AND Id_Sucursal = '02')
    INSERT INTO Gob_Sucursales (Id_Empresa, Id_Sucursal, Sucursal, Tipo, cve_Tipo, Estatus)
    VALUES ('01', '02', 'SUCURSAL NORTE', 'Sucursal', 1, 'ACTIVO')
UPDATE Gob_Sucursales SET Litros = 25000, Ventas = 1200000 WHERE Id_Empresa = '01' AND Id_Sucursal = '02'
GO

INSERT INTO cuentasctb (id_empresa, id_cuentactb, Nombre) VALUES ('01', '2105.01', 'NOMINA POR PAGAR')
INSERT INTO cuentasctb (id_empresa, id_cuentactb, Nombre) VALUES ('01', '6103.15', 'SUELDOS Y SALARIOS')
INSERT INTO cuentasctb (id_empresa, id_cuentactb, Nombre) VALUES ('01', '6103.16', 'TIEMPO EXTRA')
INSERT INTO cuentasctb (id_empresa, id_cuentactb, Nombre) VALUES ('01', '6103.17', 'PREMIOS DE PUNTUALIDAD')
INSERT INTO Nom_ProrrateoCuenta (Id_Empresa, CuentaBase, Descripcion, Activo, Id_Usuario)
VALUES ('01', '6103.15', 'SUELDOS Y SALARIOS', 1, 'admin')
GO

DECLARE @Id_Esquema INT
INSERT INTO Nom_ProrrateoEsquema (Id_Empresa, Clave, Nombre, Version, Fuente, VigenteDesde, Estatus, Motivo, Id_Usuario)
VALUES ('01', 'GENERAL', 'GENERAL', 1, 'MANUAL', GETDATE(), 'VIGENTE', 'Esquema inicial', 'admin')
SET @Id_Esquema = SCOPE_IDENTITY()
INSERT INTO Nom_ProrrateoEsquemaDet (Id_Esquema, Id_Sucursal, Porcentaje, ValorReferencia) VALUES (@Id_Esquema, '01', 60, 0)
INSERT INTO Nom_ProrrateoEsquemaDet (Id_Esquema, Id_Sucursal, Porcentaje, ValorReferencia) VALUES (@Id_Esquema, '02', 40, 0)
GO

-- Los empleados: ALVAREZ (01) y BENITEZ (02) se prorratean; CASTRO (01) todavia no
DECLARE @Emp1 INT
DECLARE @Emp2 INT
DECLARE @Id_Poliza INT
DECLARE @Fecha DATETIME
SELECT @Emp1 = MAX(Id_Empleado) + 1 FROM Nom_Empleados
INSERT INTO Nom_Empleados (Id_Empleado, Nombre, Id_Sucursal) VALUES (@Emp1, 'ALVAREZ RUIZ ANA', '01')
SET @Emp2 = @Emp1 + 1
INSERT INTO Nom_Empleados (Id_Empleado, Nombre, Id_Sucursal) VALUES (@Emp2, 'BENITEZ SOLIS LUIS', '02')
INSERT INTO Nom_Empleados (Id_Empleado, Nombre, Id_Sucursal) VALUES (@Emp2 + 1, 'CASTRO PEÑA JUAN', '01')

INSERT INTO Nom_ProrrateoEmpleado (Id_Empresa, Id_Empleado, Clave, PctBase, Id_SucursalBase, Activo, Id_Usuario)
VALUES ('01', @Emp1, 'GENERAL', 60, '01', 1, 'admin')
INSERT INTO Nom_ProrrateoEmpleado (Id_Empresa, Id_Empleado, Clave, PctBase, Id_SucursalBase, Activo, Id_Usuario)
VALUES ('01', @Emp2, 'GENERAL', 50, '02', 1, 'admin')

-- La nomina del mes pasado: el dia 15, serie N
SET @Fecha = DATEADD(DAY, 14, DATEADD(MONTH, -1, DATEADD(DAY, 1 - DAY(GETDATE()), CAST(CONVERT(NVARCHAR(10), GETDATE(), 112) AS DATETIME))))
INSERT INTO Nom_ProrrateoPoliza (Id_Empresa, Serie, Numero, Poliza, Fecha, Concepto, Estatus, Id_Usuario)
VALUES ('01', 'N', 1, 'N000001', @Fecha, 'Nomina del mes', 'ACTUALIZADA', 'admin')
SET @Id_Poliza = SCOPE_IDENTITY()
INSERT INTO Nom_ProrrateoPolizaDet (Id_Poliza, Renglon, Cuenta, Id_Sucursal, Concepto, Debe, Haber)
VALUES (@Id_Poliza, 1, '6103.15.' + CAST(@Emp1 AS NVARCHAR(10)), '01', 'ALVAREZ RUIZ ANA', 10000, 0)
INSERT INTO Nom_ProrrateoPolizaDet (Id_Poliza, Renglon, Cuenta, Id_Sucursal, Concepto, Debe, Haber)
VALUES (@Id_Poliza, 2, '6103.15.' + CAST(@Emp2 AS NVARCHAR(10)), '02', 'BENITEZ SOLIS LUIS', 8000, 0)
INSERT INTO Nom_ProrrateoPolizaDet (Id_Poliza, Renglon, Cuenta, Id_Sucursal, Concepto, Debe, Haber)
VALUES (@Id_Poliza, 3, '2105.01', '01', 'Nomina por pagar', 0, 18000)
GO

-- Menu del prorrateo
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmProrrateoConfig', N'Prorrateo de nómina', 'GENERAL', 'WIN', 20)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmProrrateoConfig'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmProrrateoNomina', N'Reclasificación de nómina por sucursal', 'OPERACIONES', 'WIN', 20)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmProrrateoNomina'
GO


-- nomina
-- =============================================================================================
--  Nomina: conceptos de percepciones y deducciones, la sucursal del grupo y el menu
-- =============================================================================================
INSERT INTO Nom_Conceptos (Concepto, Tipo, Orden, Estatus) VALUES
    ('GRATIFICACION', 'PERCEPCION', 1, 'ACTIVO'),
    ('BONO', 'PERCEPCION', 2, 'ACTIVO'),
    ('VACACIONES', 'PERCEPCION', 3, 'ACTIVO'),
    ('PRIMA VACACIONAL', 'PERCEPCION', 4, 'ACTIVO'),
    ('AGUINALDO', 'PERCEPCION', 5, 'ACTIVO'),
    ('PTU', 'PERCEPCION', 6, 'ACTIVO'),
    ('PRESTAMO', 'DEDUCCION', 1, 'ACTIVO'),
    ('INFONAVIT', 'DEDUCCION', 2, 'ACTIVO'),
    ('FONACOT', 'DEDUCCION', 3, 'ACTIVO'),
    ('DESCUENTO POR PENSION', 'DEDUCCION', 4, 'ACTIVO')
GO

-- Las sucursales que ve el grupo (pubRellenarCboSucursales con Glb_TipoSucursales_RH)
INSERT INTO Gob_GruposDet (Grupo, Tipo, Elemento)
VALUES ('ADMINISTRADORES', 'SUCURSAL', '01'), ('ADMINISTRADORES', 'SUCURSAL', '02')
GO

DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Nomina', N'Nóminas de Microsip', 'OPERACIONES', 'WIN', 20)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Nomina'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Lista_Rayas', N'Lista de rayas', 'OPERACIONES', 'WIN', 21)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Lista_Rayas'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Lista_Rayas_Aguinaldos', N'Lista de aguinaldos', 'OPERACIONES', 'WIN', 22)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Lista_Rayas_Aguinaldos'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Lista_PTU', N'Lista de PTU', 'OPERACIONES', 'WIN', 23)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Lista_PTU'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpLista_Nominas_Rayas_Detallados', N'Lista de rayas detallada', 'REPORTES', 'WIN', 20)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpLista_Nominas_Rayas_Detallados'
GO


-- =============================================================================================
-- comisiones
-- =============================================================================================
-- Dos regiones con una zona cada una, dos agentes (ANA en NORTE/CENTRO, LUIS en SUR/COSTA),
-- los porcentajes de comision por tipo de cuenta, los pesos de los KPIs, el catalogo de
-- capacitaciones y un mes de ventas, objetivos y actividades: el mes anterior al de la carga
-- (el que proponen las pantallas de comisiones al abrir).
INSERT INTO com.Regiones (Id_Region, Region, Estatus) VALUES (1, 'NORTE', 1)
INSERT INTO com.Regiones (Id_Region, Region, Estatus) VALUES (2, 'SUR', 1)
INSERT INTO com.Zonas (Id_Zona, Id_Region, Zona, Estatus) VALUES (1, 1, 'CENTRO', 1)
INSERT INTO com.Zonas (Id_Zona, Id_Region, Zona, Estatus) VALUES (2, 2, 'COSTA', 1)
GO

INSERT INTO Nom_Empleados (Id_Empleado, Nombre) SELECT MAX(Id_Empleado) + 1, 'ANA LOPEZ RUIZ' FROM Nom_Empleados
INSERT INTO Nom_Empleados (Id_Empleado, Nombre) SELECT MAX(Id_Empleado) + 1, 'LUIS PEREZ SOTO' FROM Nom_Empleados
INSERT INTO com.Vendedores (Id_Empleado, Id_Zona, Clasificacion, SueldoReal, Estatus)
SELECT Id_Empleado, 1, 'SENIOR', 8000, 1 FROM Nom_Empleados WHERE Nombre = 'ANA LOPEZ RUIZ'
INSERT INTO com.Vendedores (Id_Empleado, Id_Zona, Clasificacion, SueldoReal, Estatus)
SELECT Id_Empleado, 2, 'JUNIOR', 6000, 1 FROM Nom_Empleados WHERE Nombre = 'LUIS PEREZ SOTO'
GO

INSERT INTO com.TiposCuenta (TipoCuenta, PorcComision) VALUES ('PROPIA', 3)
INSERT INTO com.TiposCuenta (TipoCuenta, PorcComision) VALUES ('CAPTADA', 2)
INSERT INTO com.TiposCuenta (TipoCuenta, PorcComision) VALUES ('ASIGNADA', 1)
GO

INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (1, 'AGENDA', 15)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (2, 'CENSOS', 15)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (3, 'LITROS COTIZADOS', 15)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (5, 'PRECIOS', 15)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (6, 'DIAS DE PAGO', 15)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (7, 'CONTROL DE INFORMACION', 10)
INSERT INTO com.Kpis (Id_Kpi, Kpi, Peso) VALUES (8, 'CAPACITACIONES', 15)
GO

INSERT INTO com.Capacitaciones (Id, Capacitacion, Descripcion, Estatus) VALUES (1, 'MANEJO SEGURO DE GAS LP', 'NORMAS DE SEGURIDAD EN RUTA Y EN PLANTA', 1)
INSERT INTO com.Capacitaciones (Id, Capacitacion, Descripcion, Estatus) VALUES (2, 'ATENCION AL CLIENTE', 'SERVICIO Y SEGUIMIENTO DE CUENTAS', 1)
INSERT INTO com.Capacitaciones (Id, Capacitacion, Descripcion, Estatus) VALUES (3, 'TECNICAS DE VENTA', 'PROSPECCION Y CIERRE', 1)
GO

-- El mes de ventas: @Ini = dia 1 del mes anterior
DECLARE @Ini DATETIME
DECLARE @Ana INT
DECLARE @Luis INT
SET @Ini = DATEADD(MONTH, -1, DATEADD(DAY, 1 - DAY(GETDATE()), CAST(CAST(GETDATE() AS DATE) AS DATETIME)))
SELECT @Ana = Id_Empleado FROM Nom_Empleados WHERE Nombre = 'ANA LOPEZ RUIZ'
SELECT @Luis = Id_Empleado FROM Nom_Empleados WHERE Nombre = 'LUIS PEREZ SOTO'

INSERT INTO com.Objetivos (Id_Empleado, Ejercicio, Mes, Horas, Censos, LitrosCotizados, Precios, Dias, Informacion, Capacitacion)
VALUES (@Ana, YEAR(@Ini), MONTH(@Ini), 160, 20, 10000, 20, 30, 10, 2)
INSERT INTO com.Objetivos (Id_Empleado, Ejercicio, Mes, Horas, Censos, LitrosCotizados, Precios, Dias, Informacion, Capacitacion)
VALUES (@Luis, YEAR(@Ini), MONTH(@Ini), 160, 20, 10000, 20, 30, 10, 2)

INSERT INTO com.Ventas (Id_Empresa, Id_Sucursal, Id_Empleado, IdCliente, Cliente, TipoCuenta, Factura, FechaFactura, VolumenLts, Importe, Pago, FechaPago, ImporteCobrado, VolumenLtsCobrado)
VALUES ('01', '01', @Ana, 'C001', 'GASERA DEL NORTE', 'PROPIA', 'A-101', DATEADD(DAY, 1, @Ini), 10000, 100000, 'P-501', DATEADD(DAY, 16, @Ini), 100000, 10000)
INSERT INTO com.Ventas (Id_Empresa, Id_Sucursal, Id_Empleado, IdCliente, Cliente, TipoCuenta, Factura, FechaFactura, VolumenLts, Importe, Pago, FechaPago, ImporteCobrado, VolumenLtsCobrado)
VALUES ('01', '01', @Ana, 'C002', 'HOTEL CENTRO', 'CAPTADA', 'A-102', DATEADD(DAY, 3, @Ini), 5000, 50000, 'P-502', DATEADD(DAY, 18, @Ini), 50000, 5000)
INSERT INTO com.Ventas (Id_Empresa, Id_Sucursal, Id_Empleado, IdCliente, Cliente, TipoCuenta, Factura, FechaFactura, VolumenLts, Importe, Pago, FechaPago, ImporteCobrado, VolumenLtsCobrado)
VALUES ('01', '01', @Ana, 'C003', 'LAVANDERIA LA ESTRELLA', 'ASIGNADA', 'A-103', DATEADD(DAY, 5, @Ini), 2000, 20000, 'P-503', DATEADD(DAY, 20, @Ini), 20000, 2000)
INSERT INTO com.Ventas (Id_Empresa, Id_Sucursal, Id_Empleado, IdCliente, Cliente, TipoCuenta, Factura, FechaFactura, VolumenLts, Importe, Pago, FechaPago, ImporteCobrado, VolumenLtsCobrado)
VALUES ('01', '01', @Luis, 'C004', 'RESTAURANTE EL PUERTO', 'PROPIA', 'A-104', DATEADD(DAY, 2, @Ini), 4000, 40000, 'P-504', DATEADD(DAY, 22, @Ini), 40000, 4000)
INSERT INTO com.Ventas (Id_Empresa, Id_Sucursal, Id_Empleado, IdCliente, Cliente, TipoCuenta, Factura, FechaFactura, VolumenLts, Importe, Pago, FechaPago, ImporteCobrado, VolumenLtsCobrado)
VALUES ('01', '01', @Luis, 'C005', 'PANADERIA LA COSTA', 'CAPTADA', 'A-105', DATEADD(DAY, 6, @Ini), 1000, 10000, NULL, NULL, 0, 0)

INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 1, DATEADD(DAY, 1, @Ini), 'GASERA DEL NORTE', 'VISITAS DE LA PRIMERA QUINCENA', 80)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 1, DATEADD(DAY, 15, @Ini), 'HOTEL CENTRO', 'VISITAS DE LA SEGUNDA QUINCENA', 80)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 2, DATEADD(DAY, 4, @Ini), 'COLONIA CENTRO', 'CENSO DE CONSUMIDORES', 10)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 3, DATEADD(DAY, 7, @Ini), 'HOTEL CENTRO', 'COTIZACION ANUAL', 10000)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 5, DATEADD(DAY, 7, @Ini), 'HOTEL CENTRO', 'PRECIO POR LITRO COTIZADO', 22)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Ana, 7, DATEADD(DAY, 27, @Ini), '', 'REPORTES DE CARTERA ENTREGADOS', 10)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Luis, 1, DATEADD(DAY, 2, @Ini), 'RESTAURANTE EL PUERTO', 'VISITAS DEL MES', 80)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Luis, 2, DATEADD(DAY, 9, @Ini), 'COLONIA PLAYA', 'CENSO DE CONSUMIDORES', 20)
INSERT INTO com.Actividades (Id_Empleado, Id_Kpi, Fecha, Cliente, Descripcion, Cantidad) VALUES (@Luis, 5, DATEADD(DAY, 2, @Ini), 'RESTAURANTE EL PUERTO', 'PRECIO POR LITRO COTIZADO', 18)
GO

-- Menu: las pantallas de comisiones
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmComisiones_KpiDash', N'Dashboard de KPIs y comisiones', 'COMISIONES', 'WIN', 1)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmComisiones_KpiDash'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmComision_modalDash', N'Mi estado de comisión', 'COMISIONES', 'WIN', 2)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmComision_modalDash'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmComisiones_VentasAgente', N'Retribución comercial por ventas', 'COMISIONES', 'WIN', 3)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmComisiones_VentasAgente'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'FrmCapacitacionesAsesores', N'Capacitaciones de asesores', 'COMISIONES', 'WIN', 4)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'FrmCapacitacionesAsesores'
GO

-- sat
-- =============================================================================================
--  Catalogos del SAT (unas filas de cada uno)
-- =============================================================================================
INSERT INTO c_banco (c_banco, descripcion, nombre_o_razon_social, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('002', 'BANAMEX', N'Banco Nacional de México, S.A., Institución de Banca Múltiple, Grupo Financiero Banamex', '20170101', '19000101'),
('012', 'BBVA BANCOMER', N'BBVA Bancomer, S.A., Institución de Banca Múltiple, Grupo Financiero BBVA Bancomer', '20170101', '19000101'),
('014', 'SANTANDER', N'Banco Santander (México), S.A., Institución de Banca Múltiple, Grupo Financiero Santander', '20170101', '19000101'),
('072', 'BANORTE', N'Banco Mercantil del Norte, S.A., Institución de Banca Múltiple, Grupo Financiero Banorte', '20170101', '19000101')
GO
INSERT INTO c_estado (c_estado, c_pais, nombre_del_estado) VALUES
('AGU', 'MEX', 'Aguascalientes'), ('JAL', 'MEX', 'Jalisco'), ('NLE', 'MEX', N'Nuevo León'), ('SIN', 'MEX', 'Sinaloa')
GO
INSERT INTO c_codigopostal (c_codigopostal, c_estado, c_municipio, c_localidad) VALUES
('20000', 'AGU', '001', '01'), ('44100', 'JAL', '039', '01'), ('64000', 'NLE', '039', '01'), ('80000', 'SIN', '006', '01')
GO
INSERT INTO c_periodicidadpago (c_periodicidadpago, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('02', 'Semanal', '20170101', '19000101'), ('03', 'Catorcenal', '20170101', '19000101'),
('04', 'Quincenal', '20170101', '19000101'), ('05', 'Mensual', '20170101', '19000101')
GO
INSERT INTO c_tipopercepcion (c_tipopercepcion, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('001', 'Sueldos, Salarios  Rayas y Jornales', '20170101', '19000101'), ('002', N'Gratificación Anual (Aguinaldo)', '20170101', '19000101'),
('003', N'Participación de los Trabajadores en las Utilidades PTU', '20170101', '19000101'), ('019', 'Horas extra', '20170101', '19000101')
GO
INSERT INTO c_tipodeduccion (c_tipodeduccion, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('001', 'Seguridad social', '20170101', '19000101'), ('002', 'ISR', '20170101', '19000101'),
('010', N'Pago por crédito de vivienda', '20170101', '19000101'), ('011', N'Pago de abonos INFONACOT', '20170101', '19000101')
GO
INSERT INTO c_tiponomina (c_tiponomina, descripcion) VALUES
('O', N'Nómina ordinaria'), ('E', N'Nómina extraordinaria')
GO
INSERT INTO c_origenrecurso (c_origenrecurso, descripcion) VALUES
('IP', 'Ingresos propios.'), ('IF', 'Ingreso federales.'), ('IM', 'Ingresos mixtos.')
GO
INSERT INTO c_tiporegimen (c_tiporegimen, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('02', 'Sueldos', '20170101', '19000101'), ('03', 'Jubilados', '20170101', '19000101'),
('09', 'Asimilados Honorarios', '20170101', '19000101')
GO
INSERT INTO c_tipohoras (c_tipohoras, descripcion) VALUES
('01', 'Dobles'), ('02', 'Triples'), ('03', 'Simples')
GO
INSERT INTO c_regimenfiscal (c_regimenfiscal, descripcion, fisica, moral, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('601', 'General de Ley Personas Morales', 'No', N'Sí', '20161112', '19000101'),
('605', 'Sueldos y Salarios e Ingresos Asimilados a Salarios', N'Sí', 'No', '20161112', '19000101'),
('612', 'Personas Físicas con Actividades Empresariales y Profesionales', N'Sí', 'No', '20161112', '19000101')
GO
INSERT INTO c_tipojornada (c_tipojornada, descripcion) VALUES
('01', 'Diurna'), ('02', 'Nocturna'), ('03', 'Mixta')
GO
INSERT INTO c_tipootropago (c_tipootropago, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('001', N'Reintegro de ISR pagado en exceso (siempre que no haya sido enterado al SAT).', '20170101', '19000101'),
('002', N'Subsidio para el empleo (efectivamente entregado al trabajador).', '20170101', '19000101'),
('004', N'Aplicación de saldo a favor por compensación anual.', '20170101', '19000101')
GO
INSERT INTO c_riesgopuesto (c_riesgopuesto, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('1', 'Clase I', '20170101', '19000101'), ('2', 'Clase II', '20170101', '19000101'), ('3', 'Clase III', '20170101', '19000101')
GO
INSERT INTO c_tipoincapacidad (c_tipoincapacidad, descripcion) VALUES
('01', 'Riesgo de trabajo.'), ('02', N'Enfermedad en general.'), ('03', 'Maternidad.')
GO
INSERT INTO c_tipocontrato (c_tipocontrato, descripcion) VALUES
('01', 'Contrato de trabajo por tiempo indeterminado'), ('02', 'Contrato de trabajo para obra determinada'),
('03', 'Contrato de trabajo por tiempo determinado')
GO
INSERT INTO c_aduana (c_aduana, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('01', 'ACAPULCO, ACAPULCO DE JUAREZ, GUERRERO.', '20170101', '19000101'),
('07', 'CIUDAD JUAREZ, CIUDAD JUAREZ, CHIHUAHUA.', '20170101', '19000101'),
('24', 'NUEVO LAREDO, NUEVO LAREDO, TAMAULIPAS.', '20170101', '19000101')
GO
INSERT INTO c_claveunidad (c_claveunidad, nombre, descripcion, nota, fecha_inicio_de_vigencia, fecha_fin_de_vigencia, simbolo, basico) VALUES
('H87', 'Pieza', N'Número de piezas.', '', '20170101', '19000101', '', 'SI'),
('KGM', 'Kilogramo', 'Una unidad de masa igual a mil gramos.', '', '20170101', '19000101', 'kg', 'SI'),
('E48', 'Unidad de servicio', 'Unidad de servicio.', '', '20170101', '19000101', '', 'SI')
GO
INSERT INTO c_formapago (c_formapago, descripcion, bancarizado, numerodeoperacion, rfcdelemisordelacuentaordenante, cuentaordenante,
                         patronparacuentaordenante, rfcdelemisorcuentadebeneficiario, cuentadebeneficiario, patronparacuentabeneficiaria,
                         tipocadenapago, nombredelbancoemisordelacuentaordenante, basico, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('01', 'Efectivo', 'No', 'Opcional', 'No', 'No', 'No', 'No', 'No', 'No', 'No', 'No', 'SI', '20170101', '19000101'),
('03', N'Transferencia electrónica de fondos', N'Sí', 'Opcional', 'Opcional', 'Opcional', '[0-9]{10}|[0-9]{16}|[0-9]{18}', 'Opcional', 'Opcional', '[0-9]{10}|[0-9]{18}', 'Opcional', 'No', 'SI', '20170101', '19000101'),
('99', 'Por definir', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'Opcional', 'SI', '20170101', '19000101')
GO
INSERT INTO c_impuesto (c_impuesto, descripcion, retencion, traslado, localofederal, entidadenlaqueaplica, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('001', 'ISR', N'Sí', 'No', 'Federal', '', '20170101', '19000101'),
('002', 'IVA', N'Sí', N'Sí', 'Federal', '', '20170101', '19000101'),
('003', 'IEPS', N'Sí', N'Sí', 'Federal', '', '20170101', '19000101')
GO
INSERT INTO c_metodopago (c_metodopago, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('PUE', N'Pago en una sola exhibición', '20170101', '19000101'),
('PPD', 'Pago en parcialidades o diferido', '20170101', '19000101')
GO
INSERT INTO c_moneda (c_moneda, descripcion, decimales, porcentajeVariacion, basico, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('MXN', 'Peso Mexicano', 2, '500%', 'SI', '20170101', '19000101'),
('USD', 'Dolar americano', 2, '500%', 'SI', '20170101', '19000101'),
('EUR', 'Euro', 2, '500%', 'NO', '20170101', '19000101')
GO
INSERT INTO c_numpedimentoaduana (c_numpedimentoaduana, patente, ejercicio, cantidad, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('01', '0017', 2017, '999999', '20170101', '19000101'),
('07', '3420', 2017, '999999', '20170101', '19000101')
GO
INSERT INTO c_pais (c_pais, descripcion, formatodecodigopostal, formatoderegistrodeidentidadtributaria, validaciondelregistrodeidentidadtributaria, agrupaciones, basico) VALUES
('MEX', N'México', '[0-9]{5}', '[A-Z&Ñ]{3,4}[0-9]{2}[0-1][0-9][0-3][0-9][A-Z0-9]?[A-Z0-9]?[0-9A-Z]?', 'Lista del SAT', 'TLCAN', 'SI'),
('USA', 'Estados Unidos (los)', '[0-9]{5}(-[0-9]{4})?', '[0-9]{9}', '', 'TLCAN', 'SI'),
('CAN', N'Canadá', '[A-Z][0-9][A-Z] [0-9][A-Z][0-9]', '[0-9]{9}', '', 'TLCAN', 'NO')
GO
INSERT INTO c_patenteaduanal (c_patenteaduanal, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('0017', '20170101', '19000101'), ('3420', '20170101', '19000101')
GO
INSERT INTO c_tasaocuota (rangoofijo, valorminimo, valormaximo, impuesto, factor, traslado, retencion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('Fijo', 0, 0.160000, 'IVA', 'Tasa', N'Sí', 'No', '20170101', '19000101'),
('Rango', 0, 0.160000, 'IVA', 'Tasa', 'No', N'Sí', '20170101', '19000101'),
('Rango', 0, 0.350000, 'ISR', 'Tasa', 'No', N'Sí', '20170101', '19000101')
GO
INSERT INTO c_tipodecomprobante (c_tipodecomprobante, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('I', 'Ingreso', '20170101', '19000101'), ('E', 'Egreso', '20170101', '19000101'),
('N', N'Nómina', '20170101', '19000101'), ('P', 'Pago', '20170101', '19000101')
GO
INSERT INTO c_tipofactor (c_tipofactor) VALUES ('Tasa'), ('Cuota'), ('Exento')
GO
INSERT INTO c_tiporelacion (c_tiporelacion, descripcion, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('01', N'Nota de crédito de los documentos relacionados', '20170101', '19000101'),
('04', N'Sustitución de los CFDI previos', '20170101', '19000101')
GO
INSERT INTO c_usocfdi (c_usocfdi, descripcion, fisica, moral, fecha_inicio_de_vigencia, fecha_fin_de_vigencia) VALUES
('G01', N'Adquisición de mercancias', N'Sí', N'Sí', '20170101', '19000101'),
('G03', 'Gastos en general', N'Sí', N'Sí', '20170101', '19000101'),
('P01', 'Por definir', N'Sí', N'Sí', '20170101', '19000101')
GO
INSERT INTO c_clases_prod_serv (nivel, descripcion) VALUES
('1', '43 Difusión de tecnologías de información y telecomunicaciones'),
('2', '4321 Equipo informático y accesorios'),
('1', '44 Equipos de oficina, accesorios y suministros'),
('2', '4412 Suministros de oficina')
GO
INSERT INTO c_claveprodserv (c_claveprodserv, tipo, nivel, descripcion, c_unidad, palabras_similares) VALUES
('43211500', 'Producto', '3', N'43211500 Computadores', '', ''),
('43211503', 'Producto', '4', N'43211503 Computadores notebook', 'H87', N'Laptop, computadora portátil'),
('43211507', 'Producto', '4', N'43211507 Computadores de escritorio', 'H87', N'PC, computadora de escritorio'),
('44121700', 'Producto', '3', N'44121700 Instrumentos de escritura', '', ''),
('44121706', 'Producto', '4', N'44121706 Lápices de madera', 'H87', N'Lápiz'),
('44121701', 'Producto', '4', N'44121701 Bolígrafos', 'H87', N'Pluma')
GO

-- prestamos
-- Salario minimo diario para la capacidad de pago de los prestamos (Agregar lo lee de
-- NetParametros, Modificar de net_parametros por empresa).
INSERT INTO NetParametros (Parametro, Valor, Descripcion)
VALUES ('SALARIO_MINIMO', '278.80', N'SALARIO MINIMO DIARIO')
GO
INSERT INTO net_parametros (parametro, valor, descripcion, id_empresa)
VALUES ('SALARIO_MINIMO', '278.80', N'SALARIO MINIMO DIARIO', '01')
GO
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Abc_Prestamos_Empleados', N'Préstamos de nómina', 'OPERACIONES', 'WIN', 7)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Abc_Prestamos_Empleados'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Pagos_Infonavit_Fonacot', N'Programar pagos Infonavit / Fonacot', 'OPERACIONES', 'WIN', 8)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Pagos_Infonavit_Fonacot'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Percepciones', N'Consultar percepciones', 'REPORTES', 'WIN', 8)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Percepciones'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Deducciones', N'Consultar deducciones', 'REPORTES', 'WIN', 9)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Deducciones'
GO


-- =============================================================================================
-- asistencias
-- =============================================================================================

-- El reloj checador de la empresa 01, en esta maquina (el sustituto de zkemkeeper guarda sus
-- usuarios y marcadas en zkem_127.0.0.1_4370.txt); lo sincroniza el usuario admin al entrar.
INSERT INTO Nom_Checadores (Id_Empresa, Id_Checador, Descripcion, Ip_Checador, Puerto_Checador, Pass_Checador,
                            EstaSincronizado, Estatus, Ruta_Archivo_Dat, Serie)
VALUES ('01', 1, 'RELOJ MATRIZ', '127.0.0.1', 4370, '', 0, 1, 'C:\Asistencias\001', 'SIM-127.0.0.1-4370')
GO
INSERT INTO Nom_Rel_Checador_Usuario (Id_Empresa, Id_Checador, Id_Usuario)
VALUES ('01', 1, 'admin')
GO

-- Corregir marcadas desde el reporte de asistencias
INSERT INTO Gob_Usuarios_Permisos (Usuario, Permiso, Estatus)
VALUES ('admin', 'ACTUALIZA_H_CHECADOR', 1)
GO

-- Horario de la sucursal 01 de lunes (2) a sabado (7)
INSERT INTO rh.ZonasHorarias (Id_Sucursal, HoraEntrada, HoraComidaS, HoraComidaE, HoraSalida, DiaSemana)
SELECT '01', '09:00', '14:00', '15:00', '18:00', '2' UNION ALL
SELECT '01', '09:00', '14:00', '15:00', '18:00', '3' UNION ALL
SELECT '01', '09:00', '14:00', '15:00', '18:00', '4' UNION ALL
SELECT '01', '09:00', '14:00', '15:00', '18:00', '5' UNION ALL
SELECT '01', '09:00', '14:00', '15:00', '18:00', '6' UNION ALL
SELECT '01', '09:00', '14:00', '14:00', '14:00', '7'
GO

INSERT INTO rh.TiposPermiso (IdTipoPermiso, Descripcion, Captura)
SELECT 1, 'PERMISO CON GOCE DE SUELDO', 1 UNION ALL
SELECT 2, 'PERMISO SIN GOCE DE SUELDO', 1 UNION ALL
SELECT 3, 'INCAPACIDAD', 1 UNION ALL
SELECT 4, 'COMISION DE TRABAJO', 1
GO

-- Menu
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Registro_Asistencias_Multiple', N'Registro múltiple de asistencias', 'OPERACIONES', 'WIN', 11)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Registro_Asistencias_Multiple'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'FrmPermisosAsistencias', N'Permisos de asistencia', 'OPERACIONES', 'WIN', 13)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'FrmPermisosAsistencias'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmNominas_Reporte_Asistencias', N'Reporte de asistencias', 'REPORTES', 'WIN', 10)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmNominas_Reporte_Asistencias'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmReporteMensualAsistencias', N'Resumen mensual de asistencias', 'REPORTES', 'WIN', 11)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmReporteMensualAsistencias'
GO


-- pedidos
-- =============================================================================================
--  Pedidos sin inventario de nomina y presupuesto de gastos
-- =============================================================================================
INSERT INTO Proveedores (Id_Empresa, Proveedor, Nombre, Tipo, Rfc, Estatus, Email, ctactb1, ctactb2, ctactb_dd)
VALUES ('01', '100', 'NOMINA EMPLEADOS', 'PROVEEDOR', 'XAXX010101000', 'NORMAL', '', '2105.01', '', '')
GO
INSERT INTO Proveedores (Id_Empresa, Proveedor, Nombre, Tipo, Rfc, Estatus, Email, ctactb1, ctactb2, ctactb_dd)
VALUES ('01', '200', 'SERVICIOS DE PERSONAL S.A.', 'ACREEDOR', 'SPE010101AAA', 'NORMAL', '', '2107.01', '', '')
GO
INSERT INTO Gob_Rel_DirEmpSuc (Id_Empresa, Id_Sucursal, Direccion) VALUES ('01', '01', 'DOMICILIO CONOCIDO')
GO
INSERT INTO DeptosCompra (Depto, Descripcion, Tipo, UsaSublibro) VALUES ('RECURSOS HUMANOS', 'RECURSOS HUMANOS', 'NOMINA', 1)
GO
INSERT INTO DeptosCompra (Depto, Descripcion, Tipo, UsaSublibro) VALUES ('ADMON', 'ADMINISTRACION', 'NOMINA', 0)
GO
-- Cuentas de gasto de nomina: 6100.01 personal de RH, con subcuentas por concepto (.01 sueldos,
-- .02 comisiones) y por empleado (.<s_Empleado>); 6100.02 gastos de administracion
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable) VALUES ('01', '6100', 'GASTOS DE PERSONAL', 'NO')
GO
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable) VALUES ('01', '6100.01', 'GASTOS DE PERSONAL RH', 'NO')
GO
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable) VALUES ('01', '6100.01.01', 'SUELDOS Y SALARIOS', 'NO')
GO
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable) VALUES ('01', '6100.01.02', 'COMISIONES', 'NO')
GO
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable) VALUES ('01', '6100.02', 'GASTOS DE ADMINISTRACION', 'SI')
GO
INSERT INTO afcontable (Id_Empresa, Clave, Cuenta, AfContable, Clave4) VALUES ('01', 'RECURSOS HUMANOS', '6100.01', 'NOMINA', 'SI')
GO
INSERT INTO afcontable (Id_Empresa, Clave, Cuenta, AfContable, Clave4) VALUES ('01', 'ADMON', '6100.02', 'NOMINA', 'NO')
GO
INSERT INTO Tablas (Tabla, Clave, Descripcion, Campo1, Campo2, Valor1) VALUES ('TIPOS_IMPUESTO', '1180.01', 'IVA ACREDITABLE 16%', '01', 'A', 16)
GO
INSERT INTO Tablas (Tabla, Clave, Descripcion, Campo1, Campo2, Valor1) VALUES ('TIPOS_IMPUESTO', '2160.01', 'RETENCION ISR 10%', '01', 'R', 10)
GO
-- Dos empleados de la empresa con su departamento de gastos (Nom_Empleados lo extiende empleados)
INSERT INTO Nom_DeptoGastos (Cve_Depto, Descripcion, ctactbGastos) VALUES ('RH', 'RECURSOS HUMANOS', '6100.01')
GO
INSERT INTO Nom_Empleados (Nombre, Estatus, Tipo, s_Empleado, ctactb_empleado, Cve_DeptoGasto) VALUES ('JUAN PEREZ LOPEZ', 'ACTIVO', 'SEMANAL', '000001', '1130.01.000001', 'RH')
GO
INSERT INTO Nom_Empleados (Nombre, Estatus, Tipo, s_Empleado, ctactb_empleado, Cve_DeptoGasto) VALUES ('MARIA GOMEZ RUIZ', 'BAJA', 'SEMANAL', '000002', '1130.01.000002', 'RH')
GO
INSERT INTO Nom_Rel_Emp_Emp (Id_Empleado, Id_Empresa, Estatus) SELECT Id_Empleado, '01', 1 FROM Nom_Empleados WHERE s_Empleado IN ('000001', '000002')
GO
-- Cuentas de gasto de cada empleado (la de MARIA, dada de baja, quedo depurada)
INSERT INTO CuentasCtb (Id_Empresa, Id_CuentaCtb, Nombre, Afectable, Id_Empleado)
SELECT '01', '6100.01.01.' + s_Empleado, 'SUELDOS ' + Nombre, CASE WHEN Estatus = 'ACTIVO' THEN 'SI' ELSE 'NO' END, Id_Empleado FROM Nom_Empleados WHERE s_Empleado IN ('000001', '000002')
GO
-- Correo del administrador: remitente de sus solicitudes de autorizacion
UPDATE Gob_Usuarios SET Correo = 'admin@misanix.local' WHERE Usuario = 'admin' AND Correo = ''
GO
-- Supervisor que autoriza ordenes de nomina por correo, modifica y reimprime pedidos
INSERT INTO Gob_Usuarios (Usuario, Contraseña, Nombre, Correo, Id_Perfil, Id_Grupo, TipoPerfil, Estatus, Id_Empresa_Default, Id_Sucursal_Default, fum_pass, chk_Log, Autoriza)
SELECT 'supervisor', 'super', 'SUPERVISOR DE COMPRAS', 'supervisor@misanix.local', Id_Perfil, Id_Grupo, TipoPerfil, 1, '01', '01', GETDATE(), 0, 'SI'
  FROM Gob_Usuarios WHERE Usuario = 'admin'
GO
INSERT INTO Gob_Usuarios_Permisos (Usuario, Permiso) VALUES ('supervisor', 'AUTORIZACION_NOMINA')
GO
INSERT INTO Gob_Usuarios_Permisos (Usuario, Permiso) VALUES ('supervisor', 'MODIFICA_PEDSININV')
GO
INSERT INTO Gob_Usuarios_Permisos (Usuario, Permiso) VALUES ('supervisor', 'REIMP_PEDSININV')
GO
INSERT INTO Gob_Usuarios_Permisos (Usuario, Permiso) VALUES ('admin', 'ACTUALIZAR_SININVENT')
GO
-- Presupuesto: el administrador exporta e importa; plantilla del año en curso
INSERT INTO gto.PermisosGastos (Usuario, Permiso) VALUES ('admin', 2)
GO
INSERT INTO gto.PresupuestoGastos (Agrupacion, Para, Subcuenta, Ejercicio, Enero_Importe, Febrero_Importe, Marzo_Importe, Abril_Importe, Mayo_Importe, Junio_Importe,
                                   Julio_Importe, Agosto_Importe, Septiembre_Importe, Octubre_Importe, Noviembre_Importe, Diciembre_Importe, Autorizacion, Id_usuario)
SELECT 'Empleado', CAST(Id_Empleado AS NVARCHAR(20)), '6100.01.01', YEAR(GETDATE()), 1000, 1000, 1000, 1000, 1000, 1000, 1000, 1000, 1000, 1000, 1000, 1000, 0, 'admin'
  FROM Nom_Empleados WHERE s_Empleado = '000001'
GO
INSERT INTO gto.PresupuestoGastos (Agrupacion, Para, Subcuenta, Ejercicio, Enero_Importe, Febrero_Importe, Marzo_Importe, Abril_Importe, Mayo_Importe, Junio_Importe,
                                   Julio_Importe, Agosto_Importe, Septiembre_Importe, Octubre_Importe, Noviembre_Importe, Diciembre_Importe, Autorizacion, Id_usuario)
SELECT 'Empleado', CAST(Id_Empleado AS NVARCHAR(20)), '6100.01.02', YEAR(GETDATE()), 500, 500, 500, 500, 500, 500, 500, 500, 500, 500, 500, 500, 1, 'admin'
  FROM Nom_Empleados WHERE s_Empleado = '000001'
GO
INSERT INTO gto.PresupuestoGastos (Agrupacion, Para, Subcuenta, Ejercicio, Enero_Importe, Febrero_Importe, Marzo_Importe, Abril_Importe, Mayo_Importe, Junio_Importe,
                                   Julio_Importe, Agosto_Importe, Septiembre_Importe, Octubre_Importe, Noviembre_Importe, Diciembre_Importe, Autorizacion, Id_usuario)
VALUES ('Sucursal', '01', '6100.02', YEAR(GETDATE()), 3000, 3000, 3000, 3000, 3000, 3000, 3000, 3000, 3000, 3000, 3000, 3000, 0, 'admin')
GO

-- Menu de pedidos y presupuesto
DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmPedidosSinInvRH', N'Órdenes de compra de nómina', 'OPERACIONES', 'WIN', 20)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmPedidosSinInvRH'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmPedidosSinInvRH_Ant', N'Órdenes de compra de nómina (anterior)', 'OPERACIONES', 'WIN', 22)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmPedidosSinInvRH_Ant'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'frmCargaPrespuestosGts', N'Presupuesto de gastos', 'OPERACIONES', 'WIN', 21)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'frmCargaPrespuestosGts'
GO

-- =============================================================================================
-- asistencias2
-- =============================================================================================

-- Segundo reloj de la empresa 01 en esta maquina (zkem_127.0.0.1_4371.txt), destino de la copia
-- de empleados entre relojes
INSERT INTO Nom_Checadores (Id_Empresa, Id_Checador, Descripcion, Ip_Checador, Puerto_Checador, Pass_Checador,
                            EstaSincronizado, Estatus, Ruta_Archivo_Dat, Serie)
VALUES ('01', 2, 'RELOJ BODEGA', '127.0.0.1', 4371, '', 0, 1, 'C:\Asistencias\002', 'SIM-127.0.0.1-4371')
GO

DECLARE @Id_Modulo INT
DECLARE @Id_Perfil INT
SELECT @Id_Modulo = Id_Modulo FROM Modulos WHERE Modulo = 'misaNix'
SELECT @Id_Perfil = Id_Perfil FROM Gob_Perfiles WHERE Perfil = 'ADMINISTRADOR'

INSERT INTO Formas (Id_Modulo, Forma, Descripcion, Grupo, Tipo, Orden) VALUES (@Id_Modulo, 'ErpNominas_Checadores_Copiar_Empleados_Detalle', N'Copiar empleado entre checadores', 'OPERACIONES', 'WIN', 12)
INSERT INTO Gob_PerfilesDet (Id_Perfil, Id_Forma, InsertarDatos, ActualizarDatos, EliminarDatos, LeerDatos) SELECT @Id_Perfil, Id_Forma, 1, 1, 1, 1 FROM Formas WHERE Id_Modulo = @Id_Modulo AND Forma = 'ErpNominas_Checadores_Copiar_Empleados_Detalle'
GO

-- =============================================================================================
-- i24
-- =============================================================================================

-- Pagina de autorizacion por web de las ordenes de compra (FrmComSolicitaAutorizacion arma sus
-- ligas con ella): el ERP web de esta maquina, el de ChecadasWeb_Url
INSERT INTO net_parametros (parametro, valor, valor2, descripcion, sistemas)
VALUES ('RUTA_WEB_AUTORIZA', 'http://127.0.0.1:8089/autorizaciones', 'http://127.0.0.1:8089/autorizaciones',
        'RUTA EN DONDE SE ENCUENTRA LA PAGINA DE AUTORIZACION DE PEDIDOS', 'NETCOMPRAS_NETCONTROL_NETMICROERP')
GO

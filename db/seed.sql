-- =============================================================================================
-- misaNix - filas que necesita el primer arranque (T-SQL de SQL Server, despues de schema.sql)
--
-- Una empresa (01) con una sucursal (01), el modulo misaNix, los parametros que lee el
-- arranque y un usuario activo:
--     usuario: admin      contraseña: admin
-- con perfil ADMINISTRADOR (todos los derechos sobre cada pantalla del menu) en el grupo
-- ADMINISTRADORES, que tiene la empresa 01.
-- No hay relojes checadores: la sincronizacion del login no encuentra ninguno.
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

INSERT INTO Nom_Departamentos (cve_depto, descripcion, limite_empleados, limite_percepciones, frecuencia_pago, id_usuario)
VALUES ('01', 'VENTAS', 10, 5000, 'SEMANAL', 'admin')
INSERT INTO Nom_Departamentos (cve_depto, descripcion, limite_empleados, limite_percepciones, frecuencia_pago, id_usuario)
VALUES ('02', 'ADMINISTRACION', 5, 3000, 'QUINCENAL', 'admin')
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

INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Cve_Empleado, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (1, '01', '1', 'ANA LOPEZ PEREZ', 'ANA', 'LOPEZ', 'PEREZ', 'F', '01', 'G1', 1, 'FIJO',
        '20200115', '19900310', 320, 300, 300, '01', '12345678901', 'LOPA900310MDFPRN01', 'LOPA900310AB1', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Cve_Empleado, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (2, '01', '2', 'LUIS GARCIA RUIZ', 'LUIS', 'GARCIA', 'RUIZ', 'M', '01', 'G1', 2, 'EVENTUAL',
        '20210601', '19850722', 650, 600, 600, '01', '23456789012', 'GARL850722HDFRZS02', 'GARL850722CD2', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Cve_Empleado, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (3, '01', '3', 'MARIA TORRES DIAZ', 'MARIA', 'TORRES', 'DIAZ', 'F', '02', 'G2', 3, 'FIJO',
        '20190902', '19921105', 370, 350, 350, '02', '34567890123', 'TODM921105MDFRZR03', 'TODM921105EF3', 'MEX', 'admin')
INSERT INTO Nom_Empleados (Id_Empleado, Id_Empresa, Cve_Empleado, Nombre, Nom, App, Apm, Sexo, Cve_Depto, Cve_DeptoGasto, Id_Puesto, Tipo,
                           FechaIngreso, FechaBaja, FechaNacimiento, SalarioDiarioInt, SueldoNominal, SueldoReal, Id_Sucursal, Estatus, NSS, Curp, Rfc, c_Pais, id_usuario)
VALUES (4, '01', '4', 'JORGE RAMOS SOTO', 'JORGE', 'RAMOS', 'SOTO', 'M', '02', 'G2', 3, 'EVENTUAL',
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

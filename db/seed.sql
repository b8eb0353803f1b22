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

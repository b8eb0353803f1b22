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

INSERT INTO Nom_Empleados (Nombre) VALUES ('ANA LOPEZ RUIZ')
INSERT INTO Nom_Empleados (Nombre) VALUES ('LUIS PEREZ SOTO')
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

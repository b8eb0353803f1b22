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

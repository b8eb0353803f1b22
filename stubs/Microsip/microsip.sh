#!/usr/bin/env bash
# Stands in for Microsip's Firebird payroll database reached through the ODBC DSN "Firebird"
# (frmSincronizaMicrosip: Dsn=Firebird;Uid=SYSDBA;Pwd=...). Starts a local PostgreSQL (Debian's
# postgresql) on 127.0.0.1, creates the database "microsip" with the Microsip payroll tables that
# the program's queries read (NOMINAS, PAGOS_NOMINA, EMPLEADOS, PAGOS_NOMINA_DET, CONCEPTOS_NO) and a
# few sample runs, the role the connection string names, and the unixODBC DSN "Firebird" through
# odbc-postgresql. Run as root; safe to run again (it only starts what is down and creates what is
# missing). Settings: MICROSIP_PORT (5433), MICROSIP_DATA (/var/lib/postgresql/microsip).
set -euo pipefail
port="${MICROSIP_PORT:-5433}"
data="${MICROSIP_DATA:-/var/lib/postgresql/microsip}"
bin="$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)"
as_pg() { runuser -u postgres -- "$@"; }

if [ ! -s "$data/PG_VERSION" ]; then
  install -d -o postgres -g postgres -m 700 "$data"
  as_pg "$bin/initdb" -D "$data" -U postgres --auth-local=peer --auth-host=scram-sha-256 -E UTF8 --locale=C.UTF-8 >/dev/null
fi
install -d -o postgres -g postgres /var/run/postgresql
if ! as_pg "$bin/pg_ctl" -D "$data" status >/dev/null 2>&1; then
  as_pg "$bin/pg_ctl" -D "$data" -l "$data/server.log" -w \
    -o "-p $port -c listen_addresses=127.0.0.1 -c unix_socket_directories=/var/run/postgresql" start >/dev/null
fi
psql_pg() { as_pg psql -h /var/run/postgresql -p "$port" -v ON_ERROR_STOP=1 -q "$@"; }

# The role and password of the program's connection string (Uid is sent as written: upper case)
psql_pg -d postgres <<'SQL'
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'SYSDBA') THEN
    CREATE ROLE "SYSDBA" LOGIN PASSWORD '<password>';
  END IF;
END $$;
SQL
if ! psql_pg -d postgres -tA -c "SELECT 1 FROM pg_database WHERE datname = 'microsip'" | grep -q 1; then
  psql_pg -d postgres -c 'CREATE DATABASE microsip OWNER "SYSDBA"'
fi

# Tables, with the columns the queries read, and sample runs (only when the tables are new)
psql_pg -d microsip <<'SQL'
SET client_min_messages = warning;
SET ROLE "SYSDBA";
CREATE TABLE IF NOT EXISTS nominas (
  nomina_id integer PRIMARY KEY, fecha_pago date NOT NULL, tipo_nom char(1) NOT NULL DEFAULT 'N',
  dias_periodo integer NOT NULL DEFAULT 7, aplicado char(1) NOT NULL DEFAULT 'S');
CREATE TABLE IF NOT EXISTS empleados (
  empleado_id integer PRIMARY KEY, numero integer NOT NULL, reg_imss varchar(20),
  apellido_paterno varchar(50), apellido_materno varchar(50), nombres varchar(100));
CREATE TABLE IF NOT EXISTS pagos_nomina (
  pago_nomina_id integer PRIMARY KEY, nomina_id integer NOT NULL REFERENCES nominas,
  empleado_id integer NOT NULL REFERENCES empleados);
CREATE TABLE IF NOT EXISTS conceptos_no (
  concepto_no_id integer PRIMARY KEY, nombre varchar(50), naturaleza char(1), tipo char(1),
  clave varchar(10), tipo_sat varchar(10), forma_pago char(1));
CREATE TABLE IF NOT EXISTS pagos_nomina_det (
  pago_nomina_id integer NOT NULL REFERENCES pagos_nomina, concepto_no_id integer NOT NULL REFERENCES conceptos_no,
  cuota numeric(15,2) DEFAULT 0, unidades numeric(15,2) DEFAULT 0, importe numeric(15,2) DEFAULT 0,
  importe_gravable numeric(15,2) DEFAULT 0, importe_exento numeric(15,2) DEFAULT 0, tipo_otros_pagos_sat varchar(10),
  PRIMARY KEY (pago_nomina_id, concepto_no_id));

INSERT INTO conceptos_no VALUES
  (1, 'SUELDO', 'P', 'P', '001', '001', 'E'),
  (2, 'PREMIO DE ASISTENCIA', 'P', 'P', '010', '010', 'E'),
  (3, 'IMSS', 'D', 'D', '052', '001', 'E'),
  (4, 'ISR', 'D', 'D', '051', '002', 'E')
ON CONFLICT DO NOTHING;
INSERT INTO empleados VALUES
  (101, 1, '12345678901', 'PEREZ', 'LOPEZ', 'JUAN'),
  (102, 2, '12345678902', 'GARCIA', 'RUIZ', 'MARIA')
ON CONFLICT DO NOTHING;
-- Two weekly runs paid in November 2026 and one not yet applied
INSERT INTO nominas VALUES
  (1, '2026-11-06', 'N', 7, 'S'),
  (2, '2026-11-13', 'N', 7, 'S'),
  (3, '2026-11-20', 'N', 7, 'N')
ON CONFLICT DO NOTHING;
INSERT INTO pagos_nomina VALUES (11, 1, 101), (12, 1, 102), (21, 2, 101), (22, 2, 102), (31, 3, 101)
ON CONFLICT DO NOTHING;
INSERT INTO pagos_nomina_det VALUES
  (11, 1, 300, 7, 2100, 2100, 0, NULL), (11, 3, 0, 0, 60, 0, 0, NULL), (11, 4, 0, 0, 110, 0, 0, NULL),
  (12, 1, 250, 7, 1750, 1750, 0, NULL), (12, 2, 0, 1, 175, 0, 175, NULL), (12, 3, 0, 0, 50, 0, 0, NULL),
  (21, 1, 300, 7, 2100, 2100, 0, NULL), (21, 3, 0, 0, 60, 0, 0, NULL),
  (22, 1, 250, 6, 1500, 1500, 0, NULL), (22, 3, 0, 0, 45, 0, 0, NULL),
  (31, 1, 300, 7, 2100, 2100, 0, NULL)
ON CONFLICT DO NOTHING;
SQL

# The DSN "Firebird" (system-wide, in the file unixODBC reads). The program writes "; Pwd=" with a
# space, a key the driver does not take, so the DSN holds the password as a Windows DSN can.
odbcinst -q -d -n "PostgreSQL Unicode" >/dev/null 2>&1 || odbcinst -i -d -r >/dev/null <<'INI'
[PostgreSQL Unicode]
Description=PostgreSQL ODBC driver (Unicode version)
Driver=psqlodbcw.so
Setup=libodbcpsqlS.so
INI
odbcinst -u -s -l -n Firebird >/dev/null 2>&1 || true
odbcinst -i -s -l -r >/dev/null <<INI
[Firebird]
Description=Microsip (stand-in: PostgreSQL)
Driver=PostgreSQL Unicode
Servername=127.0.0.1
Port=$port
Database=microsip
Password=<password>
INI
echo "Microsip stand-in: PostgreSQL on 127.0.0.1:$port, database microsip, DSN Firebird"

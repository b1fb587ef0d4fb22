-- Database of the Facturacion program (MariaDB 10.11 / MySQL).
-- Table and column names are spelled exactly as the code in src/ spells them, including the
-- slips it relies on: USUARIOS.`Contraseña`, FACTURACION.UUDI, IMPUESTOS.PORSENTAJE.
-- The code binds every value as text and stores many amounts and all dates as formatted text
-- ('dd/MM/yyyy', "$1,234.50"), so those columns are VARCHAR. Text columns default to '' so that
-- inserts which leave them out work under the default strict SQL mode.
-- Safe to apply again: tables are created only when missing and seeds use INSERT IGNORE.
-- Apply as a MariaDB administrator with a utf8mb4 client (db/iniciar.sh does this).

SET NAMES utf8mb4;

CREATE DATABASE IF NOT EXISTS facturacion CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE facturacion;

-- Users. loginFacturacion (SELECT by Usuarios + Contraseña; reads TERMINAL, EMISOR, SUCURSAL),
-- frmUsuarios (list, insert, delete, password change). TERMINAL: CENTRAL | SUCURSAL | GENERAL.
-- The password's hash is compared in SQL, so its column is case-sensitive.
CREATE TABLE IF NOT EXISTS USUARIOS (
  ID            INT AUTO_INCREMENT PRIMARY KEY,
  Usuarios      VARCHAR(100) NOT NULL DEFAULT '',
  `Contraseña`  VARCHAR(100) COLLATE utf8mb4_bin NOT NULL DEFAULT '',
  TERMINAL      VARCHAR(20)  NOT NULL DEFAULT 'GENERAL',
  EMISOR        VARCHAR(255) DEFAULT '',
  SUCURSAL      VARCHAR(255) DEFAULT '',
  UNIQUE KEY uq_usuarios (Usuarios)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Issuers. frmEmisores (CRUD), frmFacturacion / frmNomina (load by EMPRESA), modFacturacion
-- (by RFCEMISOR; UPDATE FOLIO_* and TIMBRES_ASIGNADOS), frmEmail / frmCorreoTalvebex (SMTP),
-- frmHistorial (LOGO, PLANTILLA), frmRequisicion / frmPuntoVenta, frmGraficador, frmUsuarios,
-- frmSucursales, frmEmpleados. FOLIO_* are read as text and +1; VIGENCIA is 'dd/MM/yyyy' text;
-- EST_SSL "True"/"False"; PLANTILLA AZUL | VERDE | ROJA | AMARILLA.
-- TIMBRES_ASIGNADOS are bought stamps: nothing here assigns any.
CREATE TABLE IF NOT EXISTS EMISORES (
  ID                INT AUTO_INCREMENT PRIMARY KEY,
  EMPRESA           VARCHAR(255) DEFAULT '',
  RFCEMISOR         VARCHAR(20)  DEFAULT '',
  CALLE             VARCHAR(255) DEFAULT '',
  NOEXT             VARCHAR(50)  DEFAULT '',
  NOINT             VARCHAR(50)  DEFAULT '',
  COLONIA           VARCHAR(255) DEFAULT '',
  LOCALIDAD         VARCHAR(255) DEFAULT '',
  MUNICIPIO         VARCHAR(255) DEFAULT '',
  ESTADO            VARCHAR(255) DEFAULT '',
  PAIS              VARCHAR(100) DEFAULT '',
  CP                VARCHAR(10)  DEFAULT '',
  REGIMEN           VARCHAR(255) DEFAULT '',
  EXPEDICION        VARCHAR(255) DEFAULT '',
  SERIE             VARCHAR(25)  DEFAULT '',
  FOLIO_INGRESO     VARCHAR(20)  NOT NULL DEFAULT '0',
  FOLIO_EGRESO      VARCHAR(20)  NOT NULL DEFAULT '0',
  TIMBRES_ASIGNADOS INT NOT NULL DEFAULT 0,
  CERT              VARCHAR(500) DEFAULT '',
  STRKEY            VARCHAR(500) DEFAULT '',
  STRPASS           VARCHAR(255) DEFAULT '',
  VIGENCIA          VARCHAR(20)  DEFAULT '',
  LOGO              VARCHAR(500) DEFAULT '',
  PLANTILLA         VARCHAR(20)  DEFAULT 'AZUL',
  EMAIL             VARCHAR(255) DEFAULT '',
  HOST              VARCHAR(255) DEFAULT '',
  PORT              VARCHAR(10)  DEFAULT '25',
  PASSMAIL          VARCHAR(255) DEFAULT '',
  EST_SSL           VARCHAR(10)  NOT NULL DEFAULT 'False',
  KEY ix_emisores_empresa (EMPRESA),
  KEY ix_emisores_rfc (RFCEMISOR)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Branches. frmSucursales (CRUD; INSERT leaves out ID and TIMBRES_ASIGNADOS, UPDATE by ID),
-- frmFacturacion / frmNomina (by EMISOR + NOMBRE), modFacturacion (UPDATE FOLIO_*,
-- TIMBRES_ASIGNADOS), frmUsuarios, frmEmpleados. EMISOR = EMISORES.EMPRESA.
CREATE TABLE IF NOT EXISTS SUCURSALES (
  ID                INT AUTO_INCREMENT PRIMARY KEY,
  NOMBRE            VARCHAR(255) DEFAULT '',
  CALLE             VARCHAR(255) DEFAULT '',
  CP                VARCHAR(10)  DEFAULT '',
  COLONIA           VARCHAR(255) DEFAULT '',
  ESTADO            VARCHAR(255) DEFAULT '',
  MUNICIPIO         VARCHAR(255) DEFAULT '',
  NOEXT             VARCHAR(50)  DEFAULT '',
  PAIS              VARCHAR(100) DEFAULT '',
  NOINT             VARCHAR(50)  DEFAULT '',
  EMISOR            VARCHAR(255) DEFAULT '',
  SERIE             VARCHAR(25)  DEFAULT '',
  FOLIO_INGRESO     VARCHAR(20)  NOT NULL DEFAULT '0',
  FOLIO_EGRESO      VARCHAR(20)  NOT NULL DEFAULT '0',
  TIMBRES_ASIGNADOS INT NOT NULL DEFAULT 0,
  KEY ix_sucursales_emisor (EMISOR, NOMBRE)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Customers. frmCuentas (CRUD), frmFacturacion (by NOMBRE; list by EMISOR), frmEmail (EMAIL1/2),
-- modFacturacion (by RFC), frmDirectorio, frmGraficador (NOMBRE, FAMILIA), frmCorreoTalvebex,
-- frmCatalogo (by NOMBRE). DESCUENTO is a whole-number percentage that fills txtDescuento.
CREATE TABLE IF NOT EXISTS CUENTAS (
  ID         INT AUTO_INCREMENT PRIMARY KEY,
  NOMBRE     VARCHAR(255) DEFAULT '',
  RFC        VARCHAR(20)  DEFAULT '',
  CALLE      VARCHAR(255) DEFAULT '',
  NOEXT      VARCHAR(50)  DEFAULT '',
  COLONIA    VARCHAR(255) DEFAULT '',
  LOCALIDAD  VARCHAR(255) DEFAULT '',
  MUNICIPIO  VARCHAR(255) DEFAULT '',
  ESTADO     VARCHAR(255) DEFAULT '',
  PAIS       VARCHAR(100) DEFAULT '',
  CP         VARCHAR(10)  DEFAULT '',
  EMAIL1     VARCHAR(500) DEFAULT '',
  EMAIL2     VARCHAR(500) DEFAULT '',
  FAMILIA    VARCHAR(255) DEFAULT '',
  DESCUENTO  VARCHAR(20)  NOT NULL DEFAULT '0',
  EMISOR     VARCHAR(255) DEFAULT '',
  KEY ix_cuentas_nombre (NOMBRE),
  KEY ix_cuentas_emisor (EMISOR)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Contact people of a customer. frmDirectorio (CRUD, UPDATE by ID), frmFacturacion (NOMBRE by
-- CLIENTE), frmCorreoTalvebex (CORREO joined to CUENTAS). CLIENTE = CUENTAS.NOMBRE.
CREATE TABLE IF NOT EXISTS DIRECTORIO (
  ID        INT AUTO_INCREMENT PRIMARY KEY,
  NOMBRE    VARCHAR(255) DEFAULT '',
  TELEFONO  VARCHAR(50)  DEFAULT '',
  CORREO    VARCHAR(255) DEFAULT '',
  CLIENTE   VARCHAR(255) DEFAULT '',
  KEY ix_directorio_cliente (CLIENTE)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Products. frmCatalogo (CRUD, ESTADO '1' active / '0' inactive), frmInventario (CANTIDAD
-- compared with BETWEEN, < MIN, < MAX; UPDATE CANTIDAD by CODIGO), frmPuntoVenta (by
-- COD_BARRAS / DESCRIPCION; stock may go negative), frmRequisicion, frmFacturacion
-- (DESCRIPCION, CODIGO, PRECIOV). PRECIOU = cost, PRECIOV = sale price before IVA.
CREATE TABLE IF NOT EXISTS CATALOGO (
  ID           INT AUTO_INCREMENT PRIMARY KEY,
  CODIGO       VARCHAR(50)  DEFAULT '',
  DESCRIPCION  VARCHAR(255) DEFAULT '',
  COD_BARRAS   VARCHAR(100) DEFAULT '',
  CANTIDAD     INT NOT NULL DEFAULT 0,
  UNIDAD       VARCHAR(50)  DEFAULT '',
  IMAGEN       VARCHAR(500) DEFAULT '',
  ESTADO       CHAR(1)      NOT NULL DEFAULT '1',
  MIN          INT NOT NULL DEFAULT 0,
  MAX          INT NOT NULL DEFAULT 0,
  PRECIOU      DECIMAL(12,2) NOT NULL DEFAULT 0.00,
  PRECIOV      DECIMAL(12,2) NOT NULL DEFAULT 0.00,
  KEY ix_catalogo_codigo (CODIGO),
  KEY ix_catalogo_descripcion (DESCRIPCION),
  KEY ix_catalogo_cod_barras (COD_BARRAS)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Stock movements and sale-note lines. Written by frmInventario (FOLIO 'S/F') and frmPuntoVenta
-- (TIPO 'SALIDA', PRECIO ''); read by frmInventario and frmFacturarNota BY ORDINAL, so the
-- column order below must stay: 0 ID, 1 TIPO, 2 CANTIDAD, 3 DESCRIPCION, 4 PRODUCTO, 5 PRECIO,
-- 6 PRECIO_VENTA, 7 FECHA, 8 USUARIO, 9 FOLIO, 10 UNIDAD, 11 COD_BARRAS.
-- CANTIDAD / PRECIO / PRECIO_VENTA hold the text the forms had (PRECIO may be '').
CREATE TABLE IF NOT EXISTS MOV_ALMACEN (
  ID            INT AUTO_INCREMENT PRIMARY KEY,
  TIPO          VARCHAR(20)  DEFAULT '',
  CANTIDAD      VARCHAR(20)  NOT NULL DEFAULT '0',
  DESCRIPCION   VARCHAR(255) DEFAULT '',
  PRODUCTO      VARCHAR(255) DEFAULT '',
  PRECIO        VARCHAR(20)  DEFAULT '',
  PRECIO_VENTA  VARCHAR(20)  NOT NULL DEFAULT '0',
  FECHA         VARCHAR(20)  DEFAULT '',
  USUARIO       VARCHAR(100) DEFAULT '',
  FOLIO         VARCHAR(20)  DEFAULT '',
  UNIDAD        VARCHAR(50)  DEFAULT '',
  COD_BARRAS    VARCHAR(100) DEFAULT '',
  KEY ix_mov_almacen_folio (FOLIO, FECHA)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Counters row ID=1: NO_REQ = next purchase requisition (frmRequisicion), NO_FOLIO = next
-- sale-note folio (frmPuntoVenta).
CREATE TABLE IF NOT EXISTS REQUISICION (
  ID        INT PRIMARY KEY,
  NO_REQ    INT NOT NULL DEFAULT 1,
  NO_FOLIO  INT NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Issued invoices, credit notes and payroll receipts. INSERT by modFacturacion.guardarFactura
-- and modNomina.guardarNomina; read by frmHistorial (list by FECHA LIKE, by UUDI; UPDATE ESTADO
-- by FACTURA, FEC_CANCELACION by UUDI) and frmGraficador (reports). RFC is the ISSUER's RFC.
-- FECHA / FEC_VENCIMIENTO / FEC_CANCELACION are 'dd/MM/yyyy' text; SUBTOTAL / TOTAL currency
-- text such as "$1,234.50"; the other amounts CStr(Decimal) text.
CREATE TABLE IF NOT EXISTS FACTURACION (
  ID               INT AUTO_INCREMENT PRIMARY KEY,
  CLIENTE          VARCHAR(255)  DEFAULT '',
  RFC              VARCHAR(20)   DEFAULT '',
  FACTURA          VARCHAR(255)  DEFAULT '',
  ESTADO           VARCHAR(20)   DEFAULT 'ACTIVA',
  UUDI             VARCHAR(50)   DEFAULT '',
  FECHA            VARCHAR(20)   DEFAULT '',
  NOCSD            VARCHAR(50)   DEFAULT '',
  COMENTARIO       VARCHAR(1000) DEFAULT '',
  SUBTOTAL         VARCHAR(50)   NOT NULL DEFAULT '0',
  IVA              VARCHAR(50)   NOT NULL DEFAULT '0',
  IEPS             VARCHAR(50)   NOT NULL DEFAULT '0',
  IVA_RET          VARCHAR(50)   NOT NULL DEFAULT '0',
  ISR_RET          VARCHAR(50)   NOT NULL DEFAULT '0',
  TOTAL            VARCHAR(50)   NOT NULL DEFAULT '0',
  MONEDA           VARCHAR(100)  DEFAULT '',
  TIPOCAMBIO       VARCHAR(50)   NOT NULL DEFAULT '1',
  DIASCREDITO      VARCHAR(255)  DEFAULT '',
  FEC_VENCIMIENTO  VARCHAR(50)   DEFAULT '',
  DESCUENTO        VARCHAR(50)   NOT NULL DEFAULT '0',
  FAMILIA          VARCHAR(255)  DEFAULT '',
  METODO_PAGO      VARCHAR(255)  DEFAULT '',
  PERSONA          VARCHAR(255)  DEFAULT '',
  FEC_CANCELACION  VARCHAR(20)   DEFAULT '',
  KEY ix_facturacion_uudi (UUDI),
  KEY ix_facturacion_factura (FACTURA)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Employees (29 columns, all written as text). frmEmpleados (CRUD, key NOMBRE), frmNomina (by
-- NOMBRE; list by EMISOR or 'COMPARTIDO'), frmHistorial (by RFC). The catalogue columns hold a
-- combo's SelectedIndex as text ("-1" = none); INICIO_LABORES is the picker's short-date text.
CREATE TABLE IF NOT EXISTS EMPLEADOS (
  ID                 INT AUTO_INCREMENT PRIMARY KEY,
  RFC                VARCHAR(20)  DEFAULT '',
  NOMBRE             VARCHAR(255) DEFAULT '',
  CALLE              VARCHAR(255) DEFAULT '',
  CP                 VARCHAR(10)  DEFAULT '',
  COLONIA            VARCHAR(255) DEFAULT '',
  ESTADO             VARCHAR(255) DEFAULT '',
  MUNICIPIO          VARCHAR(255) DEFAULT '',
  NOEXT              VARCHAR(50)  DEFAULT '',
  NOINT              VARCHAR(50)  DEFAULT '',
  PAIS               VARCHAR(100) DEFAULT '',
  EMAIL              VARCHAR(255) DEFAULT '',
  REGISTRO_PATRONAL  VARCHAR(50)  DEFAULT '',
  NUM_EMPLEADO       VARCHAR(50)  DEFAULT '',
  CURP               VARCHAR(50)  DEFAULT '',
  TIPO_REGIMEN       VARCHAR(10)  NOT NULL DEFAULT '-1',
  NSS                VARCHAR(50)  DEFAULT '',
  DEPARTAMENTO       VARCHAR(255) DEFAULT '',
  INICIO_LABORES     VARCHAR(50)  DEFAULT '',
  PUESTO             VARCHAR(255) DEFAULT '',
  TIPO_CONTRATO      VARCHAR(10)  NOT NULL DEFAULT '-1',
  TIPO_JORNADA       VARCHAR(10)  NOT NULL DEFAULT '-1',
  PERIODO_PAGO       VARCHAR(10)  NOT NULL DEFAULT '-1',
  SALARIO_BASE       VARCHAR(50)  NOT NULL DEFAULT '0',
  RIESGO_TRABAJO     VARCHAR(10)  NOT NULL DEFAULT '-1',
  SUELDO_DIARIO      VARCHAR(50)  NOT NULL DEFAULT '0',
  EMISOR             VARCHAR(255) DEFAULT '',
  BANCO              VARCHAR(10)  NOT NULL DEFAULT '-1',
  TIPO_NOMINA        VARCHAR(10)  NOT NULL DEFAULT '-1',
  CLAVE_ENTIDAD      VARCHAR(10)  NOT NULL DEFAULT '-1',
  KEY ix_empleados_nombre (NOMBRE),
  KEY ix_empleados_rfc (RFC)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Monthly ISR tariff, art. 96 LISR (Anexo 8 RMF), read by frmCalculadoraIsr:
-- WHERE LIMITE_INF <= @sueldo AND LIMITE_SUP >= @sueldo;
-- ISR = (sueldo - LIMITE_INF) * PORSENTAJE / 100 + CUOTA_FIJA. PORSENTAJE is a percentage
-- (10.88, not 0.1088). The top bracket ("en adelante") has LIMITE_SUP 99999999.99.
CREATE TABLE IF NOT EXISTS IMPUESTOS (
  LIMITE_INF  DECIMAL(12,2) NOT NULL PRIMARY KEY,
  LIMITE_SUP  DECIMAL(12,2) NOT NULL,
  CUOTA_FIJA  DECIMAL(12,2) NOT NULL,
  PORSENTAJE  DECIMAL(5,2)  NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Monthly employment-subsidy table (subsidio para el empleo), read by frmCalculadoraIsr the
-- same way; CUOTA_FIJA is the monthly subsidy amount.
CREATE TABLE IF NOT EXISTS SUBSIDIO_EMPLEO (
  LIMITE_INF  DECIMAL(12,2) NOT NULL PRIMARY KEY,
  LIMITE_SUP  DECIMAL(12,2) NOT NULL,
  CUOTA_FIJA  DECIMAL(12,2) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Seeds ------------------------------------------------------------------------------------

-- The first user, terminal GENERAL (may open frmUsuarios), no issuer or branch yet. Password
-- admin, stored as modFacturacion.hashContraseña gives it.
INSERT IGNORE INTO USUARIOS (Usuarios, `Contraseña`, TERMINAL, EMISOR, SUCURSAL)
VALUES ('admin', 'eyBmss5aMrt9MaPvX8IkZOd4bhLTaOsEN6CU066Ph1A=', 'GENERAL', '', '');

-- The counters row that frmRequisicion and frmPuntoVenta read and update (WHERE ID = '1').
INSERT IGNORE INTO REQUISICION (ID, NO_REQ, NO_FOLIO) VALUES (1, 1, 1);

-- Monthly ISR tariff (art. 96 LISR, Anexo 8 RMF): the table in force from 2014, as in 2017-2018
-- when this code was written (later years have updated amounts).
INSERT IGNORE INTO IMPUESTOS (LIMITE_INF, LIMITE_SUP, CUOTA_FIJA, PORSENTAJE) VALUES
  (     0.01,      578.52,      0.00,  1.92),
  (   578.53,     4910.18,     11.11,  6.40),
  (  4910.19,     8629.20,    288.33, 10.88),
  (  8629.21,    10031.07,    692.96, 16.00),
  ( 10031.08,    12009.94,    917.26, 17.92),
  ( 12009.95,    24222.31,   1271.87, 21.36),
  ( 24222.32,    38177.69,   3880.44, 23.52),
  ( 38177.70,    72887.50,   7162.74, 30.00),
  ( 72887.51,    97183.33,  17575.69, 32.00),
  ( 97183.34,   291550.00,  25350.35, 34.00),
  (291550.01, 99999999.99,  91435.02, 35.00);

-- Monthly employment subsidy (subsidio para el empleo, in force until April 2023).
INSERT IGNORE INTO SUBSIDIO_EMPLEO (LIMITE_INF, LIMITE_SUP, CUOTA_FIJA) VALUES
  (   0.01,     1768.96, 407.02),
  (1768.97,     2653.38, 406.83),
  (2653.39,     3472.84, 406.62),
  (3472.85,     3537.87, 392.77),
  (3537.88,     4446.15, 382.46),
  (4446.16,     4717.18, 354.23),
  (4717.19,     5335.42, 324.87),
  (5335.43,     6224.67, 294.63),
  (6224.68,     7113.90, 253.54),
  (7113.91,     7382.33, 217.61),
  (7382.34, 99999999.99,   0.00);

-- The program's own database account (App.config: User ID=facturacion; Password=facturacion,
-- server 127.0.0.1). Both host names, since a TCP login from 127.0.0.1 may be seen as either.
CREATE USER IF NOT EXISTS 'facturacion'@'localhost' IDENTIFIED BY 'facturacion';
CREATE USER IF NOT EXISTS 'facturacion'@'127.0.0.1' IDENTIFIED BY 'facturacion';
GRANT ALL PRIVILEGES ON facturacion.* TO 'facturacion'@'localhost';
GRANT ALL PRIVILEGES ON facturacion.* TO 'facturacion'@'127.0.0.1';
FLUSH PRIVILEGES;

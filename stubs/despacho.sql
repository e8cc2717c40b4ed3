-- Sustituto del servidor MySQL de la asesoría (despacho): sus dos bases, con solo las tablas y columnas
-- que leen y escriben modDespacho.vb y frmHerramientas.vb, en el MariaDB de esta máquina. Datos: la
-- empresa de la asesoría con el CIF de la empresa de prueba (12345678Z), sus dos actividades y los dos
-- usuarios de su licencia. servicios.sh lo carga en cada arranque sin tocar lo que ya hay.
-- Las columnas de ing_clientes que el programa rellena con el texto de sus valores (recargo, numpagos,
-- imprimircuentaempresa, papelera, entre comillas, '' si no hay valor) son de texto.

CREATE DATABASE IF NOT EXISTS asesoria_god_comun;

CREATE TABLE IF NOT EXISTS asesoria_god_comun.empresas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cif VARCHAR(25) NOT NULL,
  idlicencia INT NOT NULL
);

CREATE TABLE IF NOT EXISTS asesoria_god_comun.empresa_actividades (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idempresa INT NOT NULL,
  epigrafe VARCHAR(10),
  descripcion VARCHAR(100),
  seriefactura VARCHAR(10),
  principal TINYINT(1) DEFAULT 0,
  alta DATE,
  baja DATE
);

CREATE TABLE IF NOT EXISTS asesoria_god_comun.usuarios (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idlicencia INT NOT NULL,
  nombre VARCHAR(55)
);

INSERT IGNORE INTO asesoria_god_comun.empresas (id, cif, idlicencia) VALUES (7, '12345678Z', 3);
INSERT IGNORE INTO asesoria_god_comun.empresa_actividades (id, idempresa, epigrafe, descripcion, seriefactura, principal, alta, baja) VALUES
  (21, 7, '673.2', 'OTROS CAFÉS Y BARES', 'A', 1, '2020-01-01', NULL),
  (22, 7, '671.4', 'RESTAURANTES DE UN TENEDOR', 'B', 0, '2020-01-01', NULL);
INSERT IGNORE INTO asesoria_god_comun.usuarios (id, idlicencia, nombre) VALUES (31, 3, 'LUIS'), (32, 3, 'MARTA');

CREATE DATABASE IF NOT EXISTS asesoria_god_emp7;

CREATE TABLE IF NOT EXISTS asesoria_god_emp7.ing_clientes (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombrecomercial VARCHAR(55), alias VARCHAR(55), nombre VARCHAR(55), apellido1 VARCHAR(50), apellido2 VARCHAR(50),
  via VARCHAR(5), direccion VARCHAR(55), numero VARCHAR(25), escalera VARCHAR(25), piso VARCHAR(25), puerta VARCHAR(25),
  codigopostal VARCHAR(5), poblacion VARCHAR(55), provincia VARCHAR(55), pais VARCHAR(55), cif VARCHAR(25),
  telefono VARCHAR(25), telefono2 VARCHAR(25), fax VARCHAR(25), email VARCHAR(55),
  nombreAdministrador VARCHAR(55), telefonoAdministrador VARCHAR(25), emailAdministrador VARCHAR(55),
  recargo VARCHAR(5), formapago VARCHAR(25), numpagos VARCHAR(5), pago1 VARCHAR(3), pago2 VARCHAR(3), pago3 VARCHAR(3),
  pago4 VARCHAR(3), iban VARCHAR(25), imprimircuentaempresa VARCHAR(5), comentarios TEXT, ruta VARCHAR(55),
  papelera VARCHAR(5), sincronizado DATETIME
);

CREATE TABLE IF NOT EXISTS asesoria_god_emp7.ing_clientes_locales (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idcliente INT NOT NULL,
  via VARCHAR(5), direccion VARCHAR(55), numero VARCHAR(25), escalera VARCHAR(25), piso VARCHAR(25), puerta VARCHAR(25),
  codigopostal VARCHAR(5), poblacion VARCHAR(55), provincia VARCHAR(55), pais VARCHAR(55),
  telefono VARCHAR(25), telefono2 VARCHAR(25), fax VARCHAR(25), email VARCHAR(55), nombrecomercial VARCHAR(55),
  papelera TINYINT(1) DEFAULT 0, sincronizado DATETIME
);

CREATE TABLE IF NOT EXISTS asesoria_god_emp7.ing_facturas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha DATE, numero INT, serie VARCHAR(10), idcliente INT, cif VARCHAR(25), cliente VARCHAR(160), obra VARCHAR(55),
  base DECIMAL(12,2), iva DECIMAL(12,2), recargo DECIMAL(12,2), retencion DECIMAL(12,2), total DECIMAL(12,2),
  formapago VARCHAR(25), numpagos INT, pago1 VARCHAR(3), pago2 VARCHAR(3), pago3 VARCHAR(3), pago4 VARCHAR(3),
  iban VARCHAR(25), imprimircuentaempresa TINYINT(1), observaciones TEXT, idactividad INT, contabilizado TINYINT(1),
  declarada DATE, idusuario INT, papelera TINYINT(1), sincronizado DATETIME
);

CREATE TABLE IF NOT EXISTS asesoria_god_emp7.ing_facturaspartidas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  orden INT, idfactura INT, referencia VARCHAR(25), concepto VARCHAR(100), detalle TEXT,
  cantidad DECIMAL(12,2), precio DECIMAL(12,2), subtotal DECIMAL(12,2), dto DECIMAL(12,2), total DECIMAL(12,2),
  iva DECIMAL(12,2), cuotaiva DECIMAL(12,2), retencion DECIMAL(12,2), cuotaretencion DECIMAL(12,2),
  origen VARCHAR(25), idorigen INT
);

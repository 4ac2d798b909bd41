-- The schema of modComunicacion and the rows the program needs to start (MariaDB).
-- Loading it again keeps the data: tables and rows that are there stay.

CREATE TABLE IF NOT EXISTS entidad (
  id INT AUTO_INCREMENT PRIMARY KEY,
  apellido VARCHAR(100) NOT NULL DEFAULT '',
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  telefonos VARCHAR(100) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS sucursal (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(60) NOT NULL,
  nro INT NOT NULL DEFAULT 0,
  entidad_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS usuario (
  id INT AUTO_INCREMENT PRIMARY KEY,
  usuario VARCHAR(30) NOT NULL,
  clave VARCHAR(60) NOT NULL DEFAULT '',
  entidad_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS comunicacion_estado (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(45) NOT NULL,
  descripcion VARCHAR(200) NOT NULL DEFAULT '',
  cerrar TINYINT(1) NOT NULL DEFAULT 0,
  baja DATETIME NULL,
  precargada_sistema TINYINT(1) NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS rol (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(45) NOT NULL
);

CREATE TABLE IF NOT EXISTS usuario_rol (
  id INT AUTO_INCREMENT PRIMARY KEY,
  usuario_id INT NOT NULL,
  rol_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS comunicacion_cat (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL,
  pertenece VARCHAR(45) NOT NULL DEFAULT '',
  baja DATETIME NULL,
  usa_grupos TINYINT(1) NOT NULL DEFAULT 0,
  precargada_sistema TINYINT(1) NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS motivo (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL,
  motivo_padre_id INT NOT NULL DEFAULT 0,
  pertenece VARCHAR(45) NOT NULL DEFAULT '',
  comunicacion_cat_id INT NOT NULL DEFAULT 0,
  descripcion_dialogo VARCHAR(150) NOT NULL DEFAULT '',
  orden INT NOT NULL DEFAULT 0,
  grupo VARCHAR(45) NOT NULL DEFAULT '',
  emerge_dialogo TINYINT(1) NULL,
  baja DATETIME NULL,
  precargada_sistema TINYINT(1) NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS cliente (
  id INT AUTO_INCREMENT PRIMARY KEY,
  apellido VARCHAR(100) NOT NULL DEFAULT '',
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  nro_documento VARCHAR(20) NOT NULL DEFAULT '',
  fecha_nacimiento DATE NULL,
  fecha_casamiento DATE NULL,
  profesion_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS pregunta (
  id INT AUTO_INCREMENT PRIMARY KEY,
  pregunta VARCHAR(200) NOT NULL DEFAULT '',
  tipo VARCHAR(20) NOT NULL DEFAULT '',
  observacion TINYINT(1) NOT NULL DEFAULT 0,
  baja TINYINT(1) NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS encuesta (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  descripcion VARCHAR(255) NOT NULL DEFAULT '',
  inicio DATE NULL,
  fin DATE NULL
);

CREATE TABLE IF NOT EXISTS encuesta_pregunta (
  id INT AUTO_INCREMENT PRIMARY KEY,
  encuesta_id INT NOT NULL,
  pregunta_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS encuesta_respuesta (
  id INT AUTO_INCREMENT PRIMARY KEY,
  encuesta_id INT NOT NULL,
  pregunta_id INT NOT NULL,
  entidad_id INT NOT NULL,
  valor VARCHAR(255) NOT NULL DEFAULT '',
  observacion VARCHAR(255) NOT NULL DEFAULT '',
  fechahora DATETIME NULL
);

-- Tasks: tasks, their categories and finalizations, communications and their lines,
-- the users of each branch and the program's parameters.
CREATE TABLE IF NOT EXISTS tarea_categoria (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL,
  proceso VARCHAR(45) NOT NULL DEFAULT '',
  tarea_categoria_padre_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tarea (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(400) NOT NULL DEFAULT '',
  estado VARCHAR(20) NOT NULL DEFAULT 'INICIADA',
  prioridad INT NOT NULL DEFAULT 0,
  fecha_hora DATETIME NULL,
  fecha_hora_tarea DATETIME NULL,
  fecha_hora_fin DATETIME NULL,
  telefono_contacto VARCHAR(100) NOT NULL DEFAULT '',
  observaciones TEXT NULL,
  entidad_id INT NOT NULL DEFAULT 0,
  usuario_id_responsable INT NOT NULL DEFAULT 0,
  usuario_id_registro INT NOT NULL DEFAULT 0,
  tarea_categoria_id INT NOT NULL DEFAULT 0,
  comunicacion_linea_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tarea_finalizacion (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL,
  tarea_categoria_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS tarea_tarea_finalizacion (
  id INT AUTO_INCREMENT PRIMARY KEY,
  tarea_id INT NOT NULL,
  tarea_finalizacion_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS comunicacion (
  id INT AUTO_INCREMENT PRIMARY KEY,
  fecha_hora DATETIME NULL,
  entidad_id INT NOT NULL DEFAULT 0,
  comunicacion_cat_id INT NOT NULL DEFAULT 0,
  comunicacion_estado_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS comunicacion_linea (
  id INT AUTO_INCREMENT PRIMARY KEY,
  comunicacion_id INT NOT NULL DEFAULT 0,
  entidad_id INT NOT NULL DEFAULT 0,
  usuario_id INT NOT NULL DEFAULT 0,
  sucursal_id INT NOT NULL DEFAULT 0,
  motivo_id INT NOT NULL DEFAULT 0,
  observaciones TEXT NULL,
  valoracion VARCHAR(20) NOT NULL DEFAULT '',
  fechahora DATETIME NULL
);

CREATE TABLE IF NOT EXISTS usuario_sucursal (
  id INT AUTO_INCREMENT PRIMARY KEY,
  usuario_id INT NOT NULL,
  sucursal_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS parametro (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL UNIQUE,
  valor VARCHAR(500) NOT NULL DEFAULT '',
  descripcion VARCHAR(300) NOT NULL DEFAULT '',
  acceso INT NOT NULL DEFAULT 0,
  grupo VARCHAR(45) NOT NULL DEFAULT ''
);

-- Task lists: pre-invoices of dialogue lines and their change log, professions, branch colours.
CREATE TABLE IF NOT EXISTS prefactura (
  id INT AUTO_INCREMENT PRIMARY KEY,
  comunicacion_linea_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS log (
  id INT AUTO_INCREMENT PRIMARY KEY,
  tabla VARCHAR(45) NOT NULL,
  registro_id INT NOT NULL,
  usuario_id INT NOT NULL DEFAULT 0,
  fecha_hora DATETIME NULL,
  descripcion VARCHAR(300) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS profesion (
  id INT AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL,
  fecha_celebracion DATE NULL
);

ALTER TABLE sucursal ADD COLUMN IF NOT EXISTS color VARCHAR(20) NOT NULL DEFAULT '';

CREATE TABLE IF NOT EXISTS comunicacion_cat_rol (
  id INT AUTO_INCREMENT PRIMARY KEY,
  comunicacion_cat_id INT NOT NULL,
  rol_id INT NOT NULL
);

-- Envelopes (FrmNuevoSobre, FrmGestionSobres)
CREATE TABLE IF NOT EXISTS proveedor (
  id INT AUTO_INCREMENT PRIMARY KEY,
  razon_social VARCHAR(100) NOT NULL DEFAULT '',
  fnombre VARCHAR(100) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS comprobante (
  id INT AUTO_INCREMENT PRIMARY KEY,
  tipo VARCHAR(20) NOT NULL,
  nro_comprobante VARCHAR(20) NOT NULL DEFAULT '',
  detalle VARCHAR(100) NOT NULL DEFAULT '',
  proceso_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS mesa_entrada (
  id INT AUTO_INCREMENT PRIMARY KEY,
  fecha DATETIME NOT NULL,
  nro_guia VARCHAR(13) NOT NULL DEFAULT '',
  sucursal_id INT NOT NULL DEFAULT 0,
  proveedor_id INT NOT NULL DEFAULT 0,
  cliente_id INT NOT NULL DEFAULT 0,
  sucursal_destino_id INT NOT NULL DEFAULT 0,
  proveedor_destino_id INT NOT NULL DEFAULT 0,
  cliente_destino_id INT NOT NULL DEFAULT 0,
  usuario_id INT NOT NULL DEFAULT 0,
  observaciones VARCHAR(600) NOT NULL DEFAULT '',
  remitente VARCHAR(20) NOT NULL DEFAULT '',
  destinatario VARCHAR(20) NOT NULL DEFAULT '',
  fecha_anulacion DATETIME NULL,
  usuario_id_anulador INT NULL
);

CREATE TABLE IF NOT EXISTS mesa_entrada_linea (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mesa_entrada_id INT NOT NULL,
  mercaderia VARCHAR(600) NOT NULL DEFAULT '',
  nro_comprobante VARCHAR(20) NOT NULL DEFAULT '',
  proceso_id INT NOT NULL DEFAULT 0,
  cantidad_real DECIMAL(12,2) NOT NULL DEFAULT 0,
  cantidad_registrada DECIMAL(12,2) NOT NULL DEFAULT 0,
  observaciones VARCHAR(250) NOT NULL DEFAULT '',
  usuario_id INT NOT NULL DEFAULT 0,
  usuario_destino_id INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS mesa_entrada_seguimiento (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mesa_entrada_linea_id INT NOT NULL,
  estado VARCHAR(20) NOT NULL,
  fechahora DATETIME(6) NOT NULL,
  sucursal_id INT NOT NULL DEFAULT 0,
  usuario_id INT NOT NULL DEFAULT 0,
  cliente_id INT NOT NULL DEFAULT 0,
  proveedor_id INT NOT NULL DEFAULT 0,
  sucursal_seguimiento_id INT NOT NULL DEFAULT 0,
  usuario_seguimiento_id INT NOT NULL DEFAULT 0,
  anulacion_usuario_id INT NULL,
  fecha_anulacion DATETIME NULL
);

CREATE TABLE IF NOT EXISTS formulario (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre_form VARCHAR(60) NOT NULL
);

CREATE TABLE IF NOT EXISTS formulario_rol (
  id INT AUTO_INCREMENT PRIMARY KEY,
  formulario_id INT NOT NULL,
  rol_id INT NOT NULL
);

CREATE TABLE IF NOT EXISTS permiso (
  id INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL,
  descripcion VARCHAR(300) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS usuario_autorizado (
  id INT AUTO_INCREMENT PRIMARY KEY,
  usuario_id INT NOT NULL,
  permiso VARCHAR(100) NOT NULL,
  nivel INT NOT NULL DEFAULT 0
);

INSERT IGNORE INTO entidad (id, apellido, nombre, telefonos) VALUES (1, 'ADMINISTRADOR', 'SISTEMA', '');
INSERT IGNORE INTO sucursal (id, nombre, nro, entidad_id) VALUES (1, 'CASA CENTRAL', 1, 1);
INSERT IGNORE INTO usuario (id, usuario, clave, entidad_id) VALUES (1, 'admin', 'admin', 1);
INSERT IGNORE INTO comunicacion_estado (id, nombre, descripcion, cerrar, precargada_sistema) VALUES
  (1, 'INICIADA', 'COMUNICACION INICIADA', 0, 1),
  (2, 'FINALIZADA', 'COMUNICACION FINALIZADA', 1, 1);
INSERT IGNORE INTO motivo (id, descripcion, pertenece, precargada_sistema) VALUES (1, 'TAREA INICIADA', 'CLIENTE', 1);
INSERT IGNORE INTO usuario_sucursal (id, usuario_id, sucursal_id) VALUES (1, 1, 1);
INSERT IGNORE INTO rol (id, nombre) VALUES (1, 'ADMINISTRADOR'), (2, 'VENDEDOR'), (3, 'TELEMARKETING');
INSERT IGNORE INTO comunicacion_cat (id, descripcion, pertenece, usa_grupos, precargada_sistema) VALUES (1, 'LLAMADO', 'CLIENTE', 1, 1);
INSERT IGNORE INTO motivo (id, descripcion, motivo_padre_id, pertenece, comunicacion_cat_id, grupo) VALUES
  (2, 'CONSULTA', 0, 'CLIENTE', 1, 'ATENCION'),
  (3, 'CONSULTA DE PRECIOS', 2, 'CLIENTE', 1, 'VENTAS');
-- The mesa de entrada: a role that holds FrmNuevoSobre; the administrator has it.
INSERT INTO formulario (nombre_form) SELECT 'FrmNuevoSobre' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM formulario WHERE nombre_form = 'FrmNuevoSobre');
INSERT INTO rol (nombre) SELECT 'MESA DE ENTRADA' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM rol WHERE nombre = 'MESA DE ENTRADA');
INSERT INTO formulario_rol (formulario_id, rol_id) SELECT f.id, r.id FROM formulario f, rol r
  WHERE f.nombre_form = 'FrmNuevoSobre' AND r.nombre = 'MESA DE ENTRADA' AND NOT EXISTS (SELECT 1 FROM formulario_rol x WHERE x.formulario_id = f.id AND x.rol_id = r.id);
INSERT INTO usuario_rol (usuario_id, rol_id) SELECT 1, r.id FROM rol r
  WHERE r.nombre = 'MESA DE ENTRADA' AND NOT EXISTS (SELECT 1 FROM usuario_rol x WHERE x.usuario_id = 1 AND x.rol_id = r.id);

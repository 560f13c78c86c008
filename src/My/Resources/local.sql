-- local.mdb: the program's own data (users, subscribers, configurations). Built into a SQLite file at build time.
CREATE TABLE usuarios (id_usuario INT PRIMARY KEY, usuario TEXT, [password] TEXT, nivel INT);
CREATE TABLE abonados (id_abonado INT PRIMARY KEY, codigo TEXT, id_panel INT, id_configuracion INT, apellido TEXT, nombre TEXT,
  calle TEXT, numero TEXT, piso INT, depto TEXT, localidad TEXT, id_provincia INT, cp TEXT, tel_1 TEXT, tel_2 TEXT,
  ref_contacto1 TEXT, id_contacto1 INT, tel_contacto1 TEXT, ref_contacto2 TEXT, id_contacto2 INT, tel_contacto2 TEXT,
  ref_contacto3 TEXT, id_contacto3 INT, tel_contacto3 TEXT, observaciones TEXT);
CREATE TABLE abonados_eventos (id_abonado INT, id_evento INT, id_tipo INT, id_panel INT, fecha DATETIME, parametro INT, orden INT PRIMARY KEY);
CREATE TABLE abonados_valores (id_abonado INT, id_seccion INT, id_item INT, valor TEXT, id_estado INT);
CREATE TABLE configuraciones (id_configuracion INT PRIMARY KEY, descripcion TEXT);
CREATE TABLE configuraciones_valores (id_configuracion INT, id_panel INT, id_seccion INT, id_item INT, valor TEXT, id_estado INT);
CREATE TABLE grupos_secciones (id INT PRIMARY KEY, id_panel INT, nombre TEXT, secciones TEXT);

INSERT INTO usuarios VALUES (1, 'admin', 'admin', 1);
INSERT INTO configuraciones VALUES (1, 'Configuración de fábrica');

-- data.mdb: the panel catalogue (read only for the program). Built into a SQLite file at build time.
CREATE TABLE paneles (id_panel INT PRIMARY KEY, codigo TEXT, version TEXT, cadena TEXT, id_seccionpwd INT);
CREATE TABLE secciones (id_panel INT, id_seccion INT, tipo INT, long INT, caracteres INT, posicion INT, descripcion TEXT, filler TEXT);
CREATE TABLE secciones_items (id_panel INT, id_seccion INT, id_item INT, descripcion TEXT);
CREATE TABLE secciones_valores (id_panel INT, id_seccion INT, id_valor TEXT, descripcion TEXT);
CREATE TABLE provincias (id_provincia INT PRIMARY KEY, descripcion TEXT);
CREATE TABLE contactos (id_contacto INT PRIMARY KEY, descripcion TEXT);
CREATE TABLE configuraciones_valores (id_configuracion INT, id_panel INT, id_seccion INT, id_item INT, valor TEXT, id_estado INT);
CREATE TABLE eventos (id_evento INT, id_tipo INT, id_panel INT, descripcion TEXT, texto_parametro TEXT);

INSERT INTO paneles VALUES (1, 'SR8', '1.0', 'SYRIRA 8', 59);

-- tipo 1: eight flags a byte; 2: one byte an item (combo, or hex text when caracteres > 0);
-- 3: one byte an item as a number; 4: hex text; 5: code. long counts bytes, or characters for 4 and 5.
INSERT INTO secciones VALUES (1, 1, 1, 1, 0, 0, 'Zonas habilitadas', '00');
INSERT INTO secciones VALUES (1, 2, 2, 2, 0, 1, 'Tipo de zona', '00');
INSERT INTO secciones VALUES (1, 3, 4, 4, 4, 3, 'Código de programador', '0');
INSERT INTO secciones VALUES (1, 4, 3, 2, 0, 5, 'Tiempos de entrada y salida', '00');
INSERT INTO secciones VALUES (1, 5, 5, 8, 8, 7, 'Número de cuenta', '0');
INSERT INTO secciones VALUES (1, 6, 2, 1, 2, 11, 'Sensibilidad', '00');
INSERT INTO secciones VALUES (1, 59, 4, 4, 4, 64, 'Código de acceso', '0');

INSERT INTO secciones_items VALUES (1, 1, 1, 'Zona 1'), (1, 1, 2, 'Zona 2'), (1, 1, 3, 'Zona 3'), (1, 1, 4, 'Zona 4'),
  (1, 1, 5, 'Zona 5'), (1, 1, 6, 'Zona 6'), (1, 1, 7, 'Zona 7'), (1, 1, 8, 'Zona 8'),
  (1, 2, 1, 'Zona 1'), (1, 2, 2, 'Zona 2'),
  (1, 3, 1, 'Código'),
  (1, 4, 1, 'Entrada (s)'), (1, 4, 2, 'Salida (s)'),
  (1, 5, 1, 'Cuenta'),
  (1, 6, 1, 'Sensibilidad (hex)'),
  (1, 59, 1, 'Código');

INSERT INTO secciones_valores VALUES (1, 1, '0', 'No'), (1, 1, '1', 'Sí'),
  (1, 2, '0', 'Instantánea'), (1, 2, '1', 'Retardada'), (1, 2, '2', '24 horas'), (1, 2, '3', 'Seguidora');

INSERT INTO provincias VALUES (1, 'Buenos Aires');
INSERT INTO contactos VALUES (1, 'Policía');

INSERT INTO configuraciones_valores VALUES (1, 1, 1, 1, '1', 0), (1, 1, 1, 2, '1', 0), (1, 1, 1, 3, '0', 0), (1, 1, 1, 4, '0', 0),
  (1, 1, 1, 5, '0', 0), (1, 1, 1, 6, '0', 0), (1, 1, 1, 7, '0', 0), (1, 1, 1, 8, '0', 0),
  (1, 1, 2, 1, '1', 0), (1, 1, 2, 2, '0', 0),
  (1, 1, 3, 1, '0800', 0),
  (1, 1, 4, 1, '30', 0), (1, 1, 4, 2, '45', 0),
  (1, 1, 5, 1, '00001234', 0),
  (1, 1, 6, 1, '0A', 0),
  (1, 1, 59, 1, '1234', 0);

INSERT INTO eventos VALUES (1, 0, 1, 'Alarma de zona', 'Zona'), (1, 1, 1, 'Restauración de zona', 'Zona'),
  (2, 0, 1, 'Armado', 'Usuario'), (2, 1, 1, 'Desarmado', 'Usuario'),
  (3, 0, 1, 'Pánico', ''), (4, 0, 1, 'Falla de alimentación', '');

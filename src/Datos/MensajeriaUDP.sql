-- Base de datos de MensajeriaUDP (esquema y primeras filas, en SQL de SQLite).
CREATE TABLE Puestos (Id INTEGER PRIMARY KEY AUTOINCREMENT, NombrePC TEXT COLLATE NOCASE, IP TEXT COLLATE NOCASE, Activo BOOLEAN, Color TEXT COLLATE NOCASE, Emergente BOOLEAN);
CREATE TABLE Usuarios (Id INTEGER PRIMARY KEY AUTOINCREMENT, NombreUsuario TEXT COLLATE NOCASE, Clave TEXT COLLATE NOCASE, Activo BOOLEAN, Iniciales TEXT COLLATE NOCASE);
CREATE TABLE ConfiVertical (Id INTEGER PRIMARY KEY AUTOINCREMENT, Grupo TEXT COLLATE NOCASE, Clave TEXT COLLATE NOCASE, Valor1 TEXT COLLATE NOCASE, Valor2 TEXT COLLATE NOCASE, Tipo TEXT COLLATE NOCASE, PorDefecto TEXT COLLATE NOCASE, Comentario TEXT COLLATE NOCASE);
CREATE TABLE Predefinidos (Id INTEGER PRIMARY KEY AUTOINCREMENT, Leyenda TEXT COLLATE NOCASE, Mensaje TEXT COLLATE NOCASE);
CREATE TABLE DestinatariosPreferidos (Id INTEGER PRIMARY KEY AUTOINCREMENT, PuestoId INTEGER, DestinatarioId INTEGER);

INSERT INTO ConfiVertical (Grupo, Clave, Valor1, Valor2, Tipo, PorDefecto, Comentario) VALUES
('GENERAL', 'USAR CREDENCIALES', '0', '', 'BOOLEAN', '0', 'Pedir usuario y contraseña al iniciar'),
('GENERAL', 'ID ADMINISTRADOR', '0', '', 'NUMERO', '0', 'Id del usuario administrador'),
('GENERAL', 'ID SERVIDOR', '0', '', 'NUMERO', '0', 'Id del puesto servidor'),
('GENERAL', 'IP TODOS', '', '', 'TEXTO', '', 'Dirección a la que se envían los mensajes'),
('_OCULTO', 'DIRECCIONAMIENTO DINAMICO', '1', '', 'BOOLEAN', '1', 'Direcciones IP dinámicas');

INSERT INTO Predefinidos (Id, Leyenda, Mensaje) VALUES
(1, 'LIBRE', 'LIBRE'), (2, 'LIBRE', 'LIBRE'), (3, 'LIBRE', 'LIBRE'), (4, 'LIBRE', 'LIBRE'), (5, 'LIBRE', 'LIBRE');

-- Schema and sample rows of the program's database (SQLite, standing in for the Access file).
-- The sample makes the notice due on a notice day: the installed version in Aviso_Plus (4.2.6)
-- is higher than the available one in Versiones (4.2.5).
CREATE TABLE Ruta_Datos_SCAT (Ruta_Datos TEXT, Procesador TEXT);
INSERT INTO Ruta_Datos_SCAT VALUES ('SERVIDOR', '01');
CREATE TABLE Versiones (Disco TEXT, Version TEXT);
INSERT INTO Versiones VALUES ('SERVIDOR01', '4.2.5');
CREATE TABLE Aviso_Plus (idioma TEXT, Activo BOOLEAN);
INSERT INTO Aviso_Plus VALUES ('4.2.6', TRUE);
CREATE TABLE Avisos_Importanes (idioma TEXT, Activo BOOLEAN);
INSERT INTO Avisos_Importanes VALUES ('4.2.6', TRUE);
CREATE TABLE Avisos_Plus (Version TEXT, Abierto BOOLEAN);
INSERT INTO Avisos_Plus VALUES ('4.2.6', TRUE);
CREATE TABLE Configuracion (entorno TEXT);
INSERT INTO Configuracion VALUES ('PRODUCCION');
CREATE TABLE BD_Control (Disco TEXT, Tabla TEXT, Fecha DATETIME);
INSERT INTO BD_Control VALUES ('SERVIDOR01', NULL, NULL);
CREATE TABLE Colores (Formulario TEXT, Fondo TEXT, FondoBoton TEXT, Hijo TEXT, Nieto TEXT);
INSERT INTO Colores VALUES ('AppActualizaciones.frmAviso', '#1F4E79', '#2E75B6', '#9DC3E6', '#DEEBF7');
INSERT INTO Colores VALUES ('AppfrmAviso', '#1F4E79', '#2E75B6', '#9DC3E6', '#DEEBF7');
CREATE TABLE Traducciones (Formulario TEXT, Control TEXT, Texto TEXT);
INSERT INTO Traducciones VALUES ('frmAviso', 'lblAviso', 'Hay una nueva versión para $CLIENTE$. Actualice su programa.');
INSERT INTO Traducciones VALUES ('frmAviso', 'lblTipoPrograma', '$CLIENTE$');
INSERT INTO Traducciones VALUES ('frmAviso', 'lblInfoVersiones', 'Versión del programa instalado: $instalada$. Versión disponible: $actual$');

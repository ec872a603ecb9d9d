-- Local catalogue read by every login (embedded Firebird): the companies and the server that holds each one,
-- and the installed program versions. scripts/services.sh makes gerencie.gdb and sys_apolo.gdb from this file.
CREATE TABLE servidor_db (
  ide_servidor INTEGER NOT NULL PRIMARY KEY,
  servidor VARCHAR(100),
  base_datos VARCHAR(100),
  descripcion VARCHAR(200)
);
CREATE TABLE version (
  ide_programa INTEGER,
  nom_programa VARCHAR(100),
  ver_instalada VARCHAR(50),
  ruta VARCHAR(250)
);
INSERT INTO servidor_db (ide_servidor, servidor, base_datos, descripcion)
  VALUES (1, '127.0.0.1', 'sys_empresa', 'COMERCIALIZADORA DEL VALLE DE PRUEBAS');
COMMIT;

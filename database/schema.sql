-- Company database shared by every program (SQL Server in the code; MariaDB behind the TDS stand-in here).
-- Plain DDL; scripts/services.sh loads it into the database named in the catalogue (sys_empresa).

-- Security: users, programs, options and permissions (008_seguridad keeps them; every login reads them)
CREATE TABLE IF NOT EXISTS seg_usuario (
  ide_usuario INT NOT NULL PRIMARY KEY,
  nom_usuario VARCHAR(50) NOT NULL,
  nom_completo VARCHAR(150),
  con_usuario VARCHAR(100),
  adm_usuario VARCHAR(1),
  usuario_activo VARCHAR(1) NOT NULL DEFAULT 'S'
);
CREATE TABLE IF NOT EXISTS seg_programa (
  ide_programa INT NOT NULL PRIMARY KEY,
  nom_programa VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS seg_opcion (
  ide_opcion INT NOT NULL PRIMARY KEY,
  ide_programa INT,
  nom_opcion VARCHAR(150)
);
CREATE TABLE IF NOT EXISTS seg_permiso (
  ide_usuario INT NOT NULL,
  ide_opcion INT NOT NULL,
  per_select VARCHAR(1),
  per_insert VARCHAR(1),
  per_update VARCHAR(1),
  per_delete VARCHAR(1),
  PRIMARY KEY (ide_usuario, ide_opcion)
);
CREATE OR REPLACE VIEW view_seg_usuario AS
  SELECT seg_usuario.ide_usuario, seg_usuario.nom_usuario, seg_usuario.nom_completo, seg_usuario.con_usuario,
         seg_programa.ide_programa, seg_programa.nom_programa, seg_opcion.ide_opcion, seg_opcion.nom_opcion,
         seg_usuario.adm_usuario, seg_permiso.per_select, seg_permiso.per_insert, seg_permiso.per_update,
         seg_permiso.per_delete, seg_usuario.usuario_activo
  FROM seg_usuario INNER JOIN seg_permiso ON seg_usuario.ide_usuario = seg_permiso.ide_usuario
       INNER JOIN seg_opcion ON seg_permiso.ide_opcion = seg_opcion.ide_opcion
       INNER JOIN seg_programa ON seg_opcion.ide_programa = seg_programa.ide_programa;

-- The company's own data, read by every main form (first row only)
CREATE TABLE IF NOT EXISTS configuracion (
  nom_entidad VARCHAR(200),
  nit_entidad VARCHAR(30),
  dat_entidad VARCHAR(250),
  codigo_departamento VARCHAR(10),
  nom_departamento VARCHAR(100),
  codigo_municipio VARCHAR(10),
  nom_municipio VARCHAR(100),
  norma_niif VARCHAR(1)
);

-- Working years (the logins list them) and currencies
CREATE TABLE IF NOT EXISTS anno_trabajo (
  anno_trabajo INT NOT NULL PRIMARY KEY,
  rango_regalias VARCHAR(10) NOT NULL
);
CREATE TABLE IF NOT EXISTS moneda (
  ide_moneda VARCHAR(10) NOT NULL PRIMARY KEY,
  nom_moneda VARCHAR(100),
  nom_moneda1 VARCHAR(100)
);

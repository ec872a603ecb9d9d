-- Seed for runs and tests. The company's name is on none of the programs' licence lists, and the licence
-- database has no active row: the programs with a licence check end after login, as their code says.
-- User admin, password "admin" (con_usuario is the programs' MD5: lower-case hex of the UTF-8 bytes).
INSERT IGNORE INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo)
  VALUES (1, 'admin', 'ADMINISTRADOR DEL SISTEMA', MD5('admin'), 'S', 'S');
INSERT INTO configuracion (nom_entidad, nit_entidad, dat_entidad, codigo_departamento, nom_departamento,
                           codigo_municipio, nom_municipio, norma_niif)
  SELECT 'COMERCIALIZADORA DEL VALLE DE PRUEBAS', '900000001', 'CALLE 1 # 2-3 CALI', '76', 'VALLE DEL CAUCA',
         '76001', 'CALI', 'S'
  FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM configuracion);
INSERT IGNORE INTO anno_trabajo (anno_trabajo, rango_regalias) VALUES (2026, '2026');
INSERT IGNORE INTO moneda (ide_moneda, nom_moneda, nom_moneda1) VALUES ('COP', 'PESOS', 'PESO');

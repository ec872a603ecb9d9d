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

-- ===== The parts' tables, columns and views =====

-- 001
-- 001_configuracion (configuration): tables its jobs read and write. MariaDB dialect; loaded after schema.sql.
-- Shared tables another part may define get their columns by ADD COLUMN IF NOT EXISTS.

-- Positions, cost centres, staff (CFG-01, CFG-02, CFG-05)
CREATE TABLE IF NOT EXISTS cargo (cod_cargo VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE cargo ADD COLUMN IF NOT EXISTS nom_cargo VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_nivel_cargo VARCHAR(20);
CREATE TABLE IF NOT EXISTS centro_costo (cod_centro_costo VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE centro_costo ADD COLUMN IF NOT EXISTS nom_centro_costo VARCHAR(100);
CREATE TABLE IF NOT EXISTS tercero (cod_ter VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200),
  ADD COLUMN IF NOT EXISTS rep_legal VARCHAR(200), ADD COLUMN IF NOT EXISTS cla_ter VARCHAR(10), ADD COLUMN IF NOT EXISTS dir_ter VARCHAR(200),
  ADD COLUMN IF NOT EXISTS tel_ter VARCHAR(50), ADD COLUMN IF NOT EXISTS email VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_mun VARCHAR(10),
  ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(2), ADD COLUMN IF NOT EXISTS sex_tercero VARCHAR(1), ADD COLUMN IF NOT EXISTS fec_nacimiento DATETIME,
  ADD COLUMN IF NOT EXISTS est_tercero VARCHAR(2), ADD COLUMN IF NOT EXISTS fec_ingreso DATETIME, ADD COLUMN IF NOT EXISTS cod_cargo VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(20);
CREATE OR REPLACE VIEW view_tercero_personal AS
  SELECT t.cod_ter, t.nit_ter, t.nom_ter, t.dir_ter, t.tel_ter, t.email, t.cod_tipo, t.sex_tercero, t.fec_nacimiento, t.est_tercero,
         t.fec_ingreso, t.cod_cargo, c.nom_cargo, t.cod_centro_costo, cc.nom_centro_costo
  FROM tercero t LEFT JOIN cargo c ON t.cod_cargo = c.cod_cargo LEFT JOIN centro_costo cc ON t.cod_centro_costo = cc.cod_centro_costo;
-- Departments and municipalities (CFG-03, CFG-04)
CREATE TABLE IF NOT EXISTS departamento (cod_dep VARCHAR(10) NOT NULL PRIMARY KEY);
ALTER TABLE departamento ADD COLUMN IF NOT EXISTS ide_pais VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_dep VARCHAR(100);
CREATE TABLE IF NOT EXISTS municipio (ide_mun VARCHAR(10) NOT NULL PRIMARY KEY);
ALTER TABLE municipio ADD COLUMN IF NOT EXISTS cod_mun VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_mun VARCHAR(100), ADD COLUMN IF NOT EXISTS cod_dep VARCHAR(10);
-- Minimum wage, working years, sellers (CFG-07, CFG-08, CFG-09)
CREATE TABLE IF NOT EXISTS nom_salario_minimo (ide_salario_minimo INT NOT NULL PRIMARY KEY);
ALTER TABLE nom_salario_minimo ADD COLUMN IF NOT EXISTS año_salario_minimo INT, ADD COLUMN IF NOT EXISTS val_salario_minimo DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_año_contabilidad (ide_año INT NOT NULL PRIMARY KEY);
ALTER TABLE con_año_contabilidad ADD COLUMN IF NOT EXISTS nom_año VARCHAR(50);
CREATE TABLE IF NOT EXISTS vendedor (ide_vendedor VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE vendedor ADD COLUMN IF NOT EXISTS nom_vendedor VARCHAR(100), ADD COLUMN IF NOT EXISTS dir_vendedor VARCHAR(200),
  ADD COLUMN IF NOT EXISTS tel_vendedor VARCHAR(50), ADD COLUMN IF NOT EXISTS cel_vendedor VARCHAR(50);
-- The company row (CFG-10 to CFG-14): flags, points and the general data form's fields. The defaults are the
-- values the seeded row takes (the form reads the three resolution dates and the cost flag as non-null).
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS cod_entidad VARCHAR(10) DEFAULT '1',
  ADD COLUMN IF NOT EXISTS aplica_puntos VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS base_calculo DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS puntos DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS digital VARCHAR(1) DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS envia VARCHAR(1) DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS dir_entidad VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_entidad VARCHAR(50),
  ADD COLUMN IF NOT EXISTS nit_gerente VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_gerente VARCHAR(150), ADD COLUMN IF NOT EXISTS car_gerente VARCHAR(100),
  ADD COLUMN IF NOT EXISTS eslogan_entidad VARCHAR(200), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250),
  ADD COLUMN IF NOT EXISTS resolucion_valviza VARCHAR(250), ADD COLUMN IF NOT EXISTS resolucion_facturaciond VARCHAR(250),
  ADD COLUMN IF NOT EXISTS msg_ticket VARCHAR(250), ADD COLUMN IF NOT EXISTS clave_resolucion VARCHAR(100),
  ADD COLUMN IF NOT EXISTS clave_resolucionp VARCHAR(100), ADD COLUMN IF NOT EXISTS clave_resoluciond VARCHAR(100),
  ADD COLUMN IF NOT EXISTS prefijo VARCHAR(10), ADD COLUMN IF NOT EXISTS prefijop VARCHAR(10), ADD COLUMN IF NOT EXISTS prefijod VARCHAR(10),
  ADD COLUMN IF NOT EXISTS urldian1 VARCHAR(250), ADD COLUMN IF NOT EXISTS urldian2 VARCHAR(250),
  ADD COLUMN IF NOT EXISTS ide_software VARCHAR(100), ADD COLUMN IF NOT EXISTS clave_software VARCHAR(100),
  ADD COLUMN IF NOT EXISTS ide_softwarepos VARCHAR(100), ADD COLUMN IF NOT EXISTS clave_softwarepos VARCHAR(100),
  ADD COLUMN IF NOT EXISTS ide_setpruebas VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_setpruebaspos VARCHAR(100),
  ADD COLUMN IF NOT EXISTS ide_setpruebasni VARCHAR(100), ADD COLUMN IF NOT EXISTS clave_softwareni VARCHAR(100),
  ADD COLUMN IF NOT EXISTS clve_cer VARCHAR(100), ADD COLUMN IF NOT EXISTS correo VARCHAR(100), ADD COLUMN IF NOT EXISTS fax_entidad VARCHAR(50),
  ADD COLUMN IF NOT EXISTS consecutivo_enviodian VARCHAR(50), ADD COLUMN IF NOT EXISTS numeracion VARCHAR(50),
  ADD COLUMN IF NOT EXISTS numeracionp VARCHAR(50), ADD COLUMN IF NOT EXISTS numeraciond VARCHAR(50), ADD COLUMN IF NOT EXISTS token VARCHAR(250),
  ADD COLUMN IF NOT EXISTS fecha_resolucion DATETIME DEFAULT '2026-01-01', ADD COLUMN IF NOT EXISTS fecha_resolucionp DATETIME DEFAULT '2026-01-01',
  ADD COLUMN IF NOT EXISTS fecha_resoluciond DATETIME DEFAULT '2026-01-01',
  ADD COLUMN IF NOT EXISTS cliente VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS dian VARCHAR(1) DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS costo VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS des_inventario VARCHAR(1) DEFAULT 'N',
  ADD COLUMN IF NOT EXISTS logo_encabezado_izquierdo LONGBLOB, ADD COLUMN IF NOT EXISTS logo_encabezado_derecho LONGBLOB;
-- Installed-version row the main form writes (ide_programa 18) and the update check reads (CFG-16)
CREATE TABLE IF NOT EXISTS version (ide_programa INT, nom_programa VARCHAR(100), ver_instalada VARCHAR(50), ruta VARCHAR(250));
ALTER TABLE version ADD COLUMN IF NOT EXISTS ruta_ftp VARCHAR(250), ADD COLUMN IF NOT EXISTS usuario_ftp VARCHAR(100),
  ADD COLUMN IF NOT EXISTS password_ftp VARCHAR(100), ADD COLUMN IF NOT EXISTS descargando VARCHAR(1), ADD COLUMN IF NOT EXISTS nom_exe VARCHAR(100);

-- 002
-- 002_bradevex (payroll): tables and views its jobs read and write. MariaDB dialect; loaded after schema.sql.
-- Shared tables another part may define get their columns by ADD COLUMN IF NOT EXISTS.

CREATE TABLE IF NOT EXISTS tercero (cod_ter VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS num_identificacion VARCHAR(20), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(20),
  ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS tip_personal VARCHAR(2),
  ADD COLUMN IF NOT EXISTS sex_tercero VARCHAR(1), ADD COLUMN IF NOT EXISTS est_tercero VARCHAR(2);
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS c1 VARCHAR(32), ADD COLUMN IF NOT EXISTS c2 VARCHAR(32), ADD COLUMN IF NOT EXISTS c3 VARCHAR(32);
CREATE TABLE IF NOT EXISTS contabilidad (ide_contabilidad INT NOT NULL PRIMARY KEY);
ALTER TABLE contabilidad ADD COLUMN IF NOT EXISTS anno_con INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30),
  ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(1), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20),
  ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(30);
-- A budget account (frmNueCuentaPresupuesto) and a new budget year (frmCrearPresupuesto, 009) insert without ide_presupuesto.
CREATE TABLE IF NOT EXISTS presupuesto (ide_presupuesto INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE presupuesto ADD COLUMN IF NOT EXISTS anno_pre INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30),
  ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(1), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(30),
  ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20);
CREATE TABLE IF NOT EXISTS meses (cod_mes INT NOT NULL PRIMARY KEY, nom_mes VARCHAR(20));
CREATE TABLE IF NOT EXISTS version (ide_programa INT NOT NULL PRIMARY KEY, nom_programa VARCHAR(200) NOT NULL, ver_instalada VARCHAR(7) NOT NULL, ruta VARCHAR(500) NULL);
ALTER TABLE version ADD COLUMN IF NOT EXISTS ruta_ftp VARCHAR(250), ADD COLUMN IF NOT EXISTS usuario_ftp VARCHAR(100),
  ADD COLUMN IF NOT EXISTS password_ftp VARCHAR(100), ADD COLUMN IF NOT EXISTS descargando VARCHAR(1), ADD COLUMN IF NOT EXISTS nom_exe VARCHAR(100);
CREATE TABLE IF NOT EXISTS con_periodo_cierre (fecha_inicial DATE, fecha_final DATE);
-- Sections, classes, pay periods
CREATE TABLE IF NOT EXISTS nom_clase_nomina (ide_clase_nomina INT NOT NULL PRIMARY KEY, nom_clase_nomina VARCHAR(100));
CREATE TABLE IF NOT EXISTS nom_nomina_seccion (ide_seccion INT NOT NULL PRIMARY KEY, nom_seccion VARCHAR(100), ide_clase_nomina INT);
CREATE TABLE IF NOT EXISTS nom_periodo_liquidacion_pago (ide_periodo INT NOT NULL PRIMARY KEY, per_desde DATETIME, per_hasta DATETIME,
  mes_periodo VARCHAR(20), per_cerrado VARCHAR(1) DEFAULT 'N', ide_seccion INT, per_cerrado_patronal_parafiscal VARCHAR(1) DEFAULT 'N',
  per_cerrado_cesantias VARCHAR(1) DEFAULT 'N', per_cerrado_primaservicios VARCHAR(1) DEFAULT 'N', per_cerrado_vacaciones VARCHAR(1) DEFAULT 'N');
CREATE OR REPLACE VIEW view_nom_nomina_clase_seccion AS
  SELECT s.ide_seccion, s.nom_seccion, s.ide_clase_nomina, c.nom_clase_nomina
  FROM nom_nomina_seccion s LEFT JOIN nom_clase_nomina c ON s.ide_clase_nomina = c.ide_clase_nomina;
CREATE OR REPLACE VIEW view_nom_seccion_periodo_pago AS
  SELECT p.*, s.nom_seccion FROM nom_periodo_liquidacion_pago p LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
-- Employees in their positions (talento humano) and their salaries
CREATE TABLE IF NOT EXISTS thu_tercero_cargo (ide_tercero_cargo INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20), ide_seccion INT,
  cod_cargo VARCHAR(20), nom_cargo VARCHAR(100), car_actual VARCHAR(1), sal_basico DECIMAL(18,2), cod_centro_utilidad VARCHAR(20), nom_centro_utilidad VARCHAR(100));
CREATE OR REPLACE VIEW view_thu_tercero_cargo AS
  SELECT c.*, t.num_identificacion, t.nit_ter, t.nom_ter, t.est_tercero, t.tip_personal, t.sex_tercero, s.nom_seccion
  FROM thu_tercero_cargo c INNER JOIN tercero t ON c.cod_ter = t.cod_ter LEFT JOIN nom_nomina_seccion s ON c.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_salario_tercero (ide_salario INT NOT NULL PRIMARY KEY, cod_tercero VARCHAR(20), año_salario INT,
  val_salario DECIMAL(18,2), val_dia_salario DECIMAL(18,2), val_hora_salario DECIMAL(18,2), dia_trabajados INT, val_maximo_descuento DECIMAL(18,2),
  ide_entidad_aporte_salud INT, ide_entidad_aporte_pension INT, ide_aporte_cesantias INT,
  cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200),
  cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
-- Contribution entities and operators
CREATE TABLE IF NOT EXISTS nom_entidad_aporte_salud (ide_entidad INT NOT NULL PRIMARY KEY, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_entidad_aporte_pension (ide_entidad INT NOT NULL PRIMARY KEY, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_entidad_aporte_arp (ide_entidad INT NOT NULL PRIMARY KEY, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_operador_planilla (ide_operador INT NOT NULL PRIMARY KEY, cod_operador VARCHAR(20), nit_operador VARCHAR(20),
  nom_operador VARCHAR(200), cod_cuenta_banco VARCHAR(30), nom_cuenta_banco VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_porcentaje_descuentos (ide_porcentaje INT NOT NULL PRIMARY KEY, año_porcentaje INT, por_salud_empleado DECIMAL(9,4),
  por_salud_empleador DECIMAL(9,4), por_pension_empleado DECIMAL(9,4), por_pension_empleador DECIMAL(9,4), por_fondo_solidaridad DECIMAL(9,4),
  por_cesantias DECIMAL(9,4), por_cesantias_intereces DECIMAL(9,4), por_primaservicios DECIMAL(9,4));
CREATE TABLE IF NOT EXISTS nom_salario_minimo (año_salario INT, val_salario DECIMAL(18,2));
CREATE TABLE IF NOT EXISTS nom_configuracion (ide_configuracion INT NOT NULL PRIMARY KEY);
-- The patronal/parafiscal documents (BRA-45) put the entity's name of the payroll settings row into their concepts.
ALTER TABLE nom_configuracion ADD COLUMN IF NOT EXISTS nom_entidad VARCHAR(200);
-- The novelty list reports (novedad_*.rpt) take their three heading lines from the company row.
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS encabezado_1 VARCHAR(200), ADD COLUMN IF NOT EXISTS encabezado_2 VARCHAR(200),
  ADD COLUMN IF NOT EXISTS encabezado_3 VARCHAR(200);
-- Concepts (catalogues) and the payroll changes (novedades) of each
CREATE TABLE IF NOT EXISTS nom_auxilio (ide_auxilio INT NOT NULL PRIMARY KEY, nom_auxilio VARCHAR(100), año_auxilio INT, val_auxilio DECIMAL(18,2), por_auxilio DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_bonificacion (ide_bonificacion INT NOT NULL PRIMARY KEY, nom_bonificacion VARCHAR(100), año_bonificacion INT, val_bonificacion DECIMAL(18,2), por_bonificacion DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_incentivo (ide_incentivo INT NOT NULL PRIMARY KEY, nom_incentivo VARCHAR(100), año_incentivo INT, val_incentivo DECIMAL(18,2), por_incentivo DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_horasextras (ide_horasextras INT NOT NULL PRIMARY KEY, nom_horasextras VARCHAR(100), año_horasextras INT, val_horasextras DECIMAL(18,2), por_horasextras DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_retroactivo_sueldo (ide_retroactivo INT NOT NULL PRIMARY KEY, nom_retroactivo VARCHAR(100), año_retroactivo INT, val_retroactivo DECIMAL(18,2), por_retroactivo DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_primas (ide_primas INT NOT NULL PRIMARY KEY, nom_primas VARCHAR(100), año_primas INT, val_primas DECIMAL(18,2), por_primas DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_vacaciones (ide_vacaciones INT NOT NULL PRIMARY KEY, nom_vacaciones VARCHAR(100), año_vacaciones INT, val_vacaciones DECIMAL(18,2), por_vacaciones DECIMAL(9,4), sal_desde DECIMAL(18,2), sal_hasta DECIMAL(18,2), cod_depende INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_deduccion (ide_deduccion INT NOT NULL PRIMARY KEY, nom_deduccion VARCHAR(100), año_deduccion INT, val_deduccion DECIMAL(18,2), por_deduccion DECIMAL(9,4), cla_deduccion VARCHAR(2), cod_depende INT, cod_cuenta_egreso VARCHAR(30), nom_cuenta_egreso VARCHAR(200), cod_cuenta_egreso_niif VARCHAR(30), nom_cuenta_egreso_niif VARCHAR(200));
-- The deduction's class holds the texts its form offers ('Salud', 'Pensión', 'Fondo de Solidaridad'); the patronal documents look them up.
ALTER TABLE nom_deduccion MODIFY COLUMN cla_deduccion VARCHAR(30);
-- A concept's NIIF accounts are '' when its Configuración screen does not give them (the change dialogs read them as text).
ALTER TABLE nom_bonificacion ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '';
ALTER TABLE nom_horasextras ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '';
ALTER TABLE nom_incentivo ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '';
ALTER TABLE nom_retroactivo_sueldo ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '';
ALTER TABLE nom_deduccion ALTER COLUMN cod_cuenta_egreso_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_egreso_niif SET DEFAULT '';
CREATE TABLE IF NOT EXISTS nom_descuento (ide_descuento INT NOT NULL PRIMARY KEY, nom_descuento VARCHAR(100), año_descuento INT, cod_depende INT, cod_cuenta_egreso VARCHAR(30), nom_cuenta_egreso VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_auxilio_deduccion_depende (cod_depende INT NOT NULL PRIMARY KEY, nom_depende VARCHAR(50));
CREATE TABLE IF NOT EXISTS nom_novedad_auxilio (ide_novedad_auxilio INT NOT NULL PRIMARY KEY, ide_auxilio INT, ide_periodo INT, cod_tercero VARCHAR(20), val_novedad_auxilio DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_auxilio AS SELECT n.*, c.nom_auxilio, c.por_auxilio, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_auxilio n LEFT JOIN nom_auxilio c ON n.ide_auxilio = c.ide_auxilio LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_bonificacion (ide_novedad_bonificacion INT NOT NULL PRIMARY KEY, ide_bonificacion INT, ide_periodo INT, cod_tercero VARCHAR(20), can_bonificacion DECIMAL(18,2), val_novedad_bonificacion DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_bonificacion AS SELECT n.*, c.nom_bonificacion, c.por_bonificacion, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_bonificacion n LEFT JOIN nom_bonificacion c ON n.ide_bonificacion = c.ide_bonificacion LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_horasextras (ide_novedad_horasextras INT NOT NULL PRIMARY KEY, ide_horasextras INT, ide_periodo INT, cod_tercero VARCHAR(20), can_horasextras DECIMAL(18,2), val_novedad_horasextras DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_horasextras AS SELECT n.*, c.nom_horasextras, c.por_horasextras, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_horasextras n LEFT JOIN nom_horasextras c ON n.ide_horasextras = c.ide_horasextras LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_primas (ide_novedad_primas INT NOT NULL PRIMARY KEY, ide_primas INT, ide_periodo INT, cod_tercero VARCHAR(20), can_primas DECIMAL(18,2), val_novedad_primas DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_primas AS SELECT n.*, c.nom_primas, c.por_primas, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_primas n LEFT JOIN nom_primas c ON n.ide_primas = c.ide_primas LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_vacaciones (ide_novedad_vacaciones INT NOT NULL PRIMARY KEY, ide_vacaciones INT, ide_periodo INT, cod_tercero VARCHAR(20), can_vacaciones DECIMAL(18,2), val_novedad_vacaciones DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_vacaciones AS SELECT n.*, c.nom_vacaciones, c.por_vacaciones, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_vacaciones n LEFT JOIN nom_vacaciones c ON n.ide_vacaciones = c.ide_vacaciones LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_incentivo (ide_novedad_incentivo INT NOT NULL PRIMARY KEY, ide_incentivo INT, ide_periodo INT, cod_tercero VARCHAR(20), can_incentivo DECIMAL(18,2), val_novedad_incentivo DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_incentivo AS SELECT n.*, c.nom_incentivo, c.por_incentivo, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_incentivo n LEFT JOIN nom_incentivo c ON n.ide_incentivo = c.ide_incentivo LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_retroactivo (ide_novedad_retroactivo INT NOT NULL PRIMARY KEY, ide_retroactivo INT, ide_periodo INT, cod_tercero VARCHAR(20), val_novedad_retroactivo DECIMAL(18,2), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_debito_causacion_niif VARCHAR(30), nom_cuenta_debito_causacion_niif VARCHAR(200), cod_cuenta_credito_causacion_niif VARCHAR(30), nom_cuenta_credito_causacion_niif VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_retroactivo_sueldo AS SELECT n.*, c.nom_retroactivo, c.por_retroactivo, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_retroactivo n LEFT JOIN nom_retroactivo_sueldo c ON n.ide_retroactivo = c.ide_retroactivo LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_deduccion (ide_novedad_deduccion INT NOT NULL PRIMARY KEY, ide_deduccion INT, ide_periodo INT, cod_tercero VARCHAR(20), val_novedad_deduccion DECIMAL(18,2), cod_cuenta_egreso VARCHAR(30), nom_cuenta_egreso VARCHAR(200), cod_cuenta_egreso_niif VARCHAR(30), nom_cuenta_egreso_niif VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_deduccion AS SELECT n.*, c.nom_deduccion, c.por_deduccion, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_deduccion n LEFT JOIN nom_deduccion c ON n.ide_deduccion = c.ide_deduccion LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_novedad_descuento (ide_novedad_descuento INT NOT NULL PRIMARY KEY, ide_descuento INT, ide_periodo INT, cod_tercero VARCHAR(20), val_novedad_descuento DECIMAL(18,2), cod_depende INT, cod_cuenta_egreso VARCHAR(30), nom_cuenta_egreso VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_tercero_novedad_descuento AS SELECT n.*, c.nom_descuento, c.cod_depende AS cod_depende_concepto, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_descuento n LEFT JOIN nom_descuento c ON n.ide_descuento = c.ide_descuento LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
-- Employer contributions
CREATE TABLE IF NOT EXISTS nom_aporte_patronal (ide_patronal INT NOT NULL PRIMARY KEY, nom_patronal VARCHAR(100));
CREATE TABLE IF NOT EXISTS nom_aporte_patronal_salud (ide_patronal_salud INT NOT NULL PRIMARY KEY, ide_patronal INT, nom_patronal_salud VARCHAR(100), año_patronal_salud INT, val_patronal_salud DECIMAL(18,2), por_patronal_salud DECIMAL(9,4), cod_depende INT, ide_seccion INT, ide_entidad INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_aporte_patronal_salud AS SELECT a.*, s.nom_seccion, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_salud, e.nom_tercero AS nom_entidad_salud FROM nom_aporte_patronal_salud a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_salud e ON a.ide_entidad = e.ide_entidad;
CREATE TABLE IF NOT EXISTS nom_aporte_patronal_pension (ide_patronal_pension INT NOT NULL PRIMARY KEY, ide_patronal INT, nom_patronal_pension VARCHAR(100), año_patronal_pension INT, val_patronal_pension DECIMAL(18,2), por_patronal_pension DECIMAL(9,4), cod_depende INT, ide_seccion INT, ide_entidad INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_aporte_patronal_pension AS SELECT a.*, s.nom_seccion, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_pension, e.nom_tercero AS nom_entidad_pension FROM nom_aporte_patronal_pension a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_pension e ON a.ide_entidad = e.ide_entidad;
CREATE TABLE IF NOT EXISTS nom_aporte_patronal_arp (ide_patronal_arp INT NOT NULL PRIMARY KEY, ide_patronal INT, nom_patronal_arp VARCHAR(100), año_patronal_arp INT, val_patronal_arp DECIMAL(18,2), por_patronal_arp DECIMAL(9,4), cod_depende INT, ide_seccion INT, ide_entidad INT, cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_aporte_patronal_arp AS SELECT a.*, s.nom_seccion, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_arp, e.nom_tercero AS nom_entidad_arp FROM nom_aporte_patronal_arp a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_arp e ON a.ide_entidad = e.ide_entidad;
CREATE TABLE IF NOT EXISTS nom_aporte_parafiscal (ide_parafiscal INT NOT NULL PRIMARY KEY, nom_parafiscal VARCHAR(100), año_parafiscal INT, val_parafiscal DECIMAL(18,2), por_parafiscal DECIMAL(9,4), cod_depende INT, ide_seccion INT, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE OR REPLACE VIEW view_nom_aporte_parafiscal AS SELECT a.*, s.nom_seccion FROM nom_aporte_parafiscal a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion;
CREATE TABLE IF NOT EXISTS nom_aporte_cesantias (ide_aporte_cesantias INT NOT NULL PRIMARY KEY, nom_aporte_cesantias VARCHAR(100), año_aporte_cesantias INT, val_aporte_cesantias DECIMAL(18,2), por_aporte_cesantias DECIMAL(9,4), cla_aporte_cesantias VARCHAR(2), cod_depende INT, ide_seccion INT, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_aporte_primaservicios (ide_aporte_primaservicios INT NOT NULL PRIMARY KEY, nom_aporte_primaservicios VARCHAR(100), año_aporte_primaservicios INT, val_aporte_primaservicios DECIMAL(18,2), por_aporte_primaservicios DECIMAL(9,4), cla_aporte_primaservicios VARCHAR(2), cod_depende INT, ide_seccion INT, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
CREATE TABLE IF NOT EXISTS nom_aporte_vacaciones (ide_aporte_vacaciones INT NOT NULL PRIMARY KEY, nom_aporte_vacaciones VARCHAR(100), año_aporte_vacaciones INT, val_aporte_vacaciones DECIMAL(18,2), por_aporte_vacaciones DECIMAL(9,4), cla_aporte_vacaciones VARCHAR(2), cod_depende INT, ide_seccion INT, cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200), cod_cuenta_presupuesto VARCHAR(30), nom_cuenta_presupuesto VARCHAR(200), cod_cuenta_debito_causacion VARCHAR(30), nom_cuenta_debito_causacion VARCHAR(200), cod_cuenta_credito_causacion VARCHAR(30), nom_cuenta_credito_causacion VARCHAR(200), cod_cuenta_banco_pago VARCHAR(30), nom_cuenta_banco_pago VARCHAR(200));
-- Generated and settled payrolls
CREATE TABLE IF NOT EXISTS nom_generar_nomina (ide_nomina INT NOT NULL PRIMARY KEY, ide_periodo INT, ide_seccion INT, ide_tercero_cargo INT,
  fec_nomina DATETIME, fec_generacion DATETIME, ide_usuario INT, gen_disponibilidad VARCHAR(1) DEFAULT 'N', num_disponibilidad VARCHAR(20),
  gen_registro VARCHAR(1) DEFAULT 'N', num_registro VARCHAR(20), gen_causacion VARCHAR(1) DEFAULT 'N', num_causacion VARCHAR(20));
CREATE OR REPLACE VIEW view_nom_tercero_salario AS
  SELECT st.*, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.est_tercero, t.tip_personal, c.ide_tercero_cargo, c.ide_seccion,
         c.cod_cargo, c.nom_cargo, c.car_actual, c.cod_centro_utilidad, c.nom_centro_utilidad, s.nom_seccion,
         st.ide_entidad_aporte_salud AS ide_entidad_salud, es.nom_tercero AS nom_entidad_salud,
         st.ide_entidad_aporte_pension AS ide_entidad_pension, ep.nom_tercero AS nom_entidad_pension, ac.nom_aporte_cesantias
  FROM nom_salario_tercero st INNER JOIN tercero t ON st.cod_tercero = t.cod_ter
       LEFT JOIN thu_tercero_cargo c ON c.cod_ter = t.cod_ter AND c.car_actual = 'S'
       LEFT JOIN nom_nomina_seccion s ON c.ide_seccion = s.ide_seccion
       LEFT JOIN nom_entidad_aporte_salud es ON st.ide_entidad_aporte_salud = es.ide_entidad
       LEFT JOIN nom_entidad_aporte_pension ep ON st.ide_entidad_aporte_pension = ep.ide_entidad
       LEFT JOIN nom_aporte_cesantias ac ON st.ide_aporte_cesantias = ac.ide_aporte_cesantias;
-- The generated payroll's list (Nomina › Generar de nómina, also 002's) lists the employees in their current position (car_actual).
CREATE OR REPLACE VIEW view_nom_generar_nomina_tercero AS
  SELECT g.*, c.cod_ter, t.nit_ter, t.nom_ter, c.nom_cargo, c.car_actual, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo,
         (SELECT MAX(st.val_salario) FROM nom_salario_tercero st WHERE st.cod_tercero = c.cod_ter AND st.año_salario = YEAR(g.fec_nomina)) AS sal_basico
  FROM nom_generar_nomina g LEFT JOIN thu_tercero_cargo c ON g.ide_tercero_cargo = c.ide_tercero_cargo
       LEFT JOIN tercero t ON c.cod_ter = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON g.ide_periodo = p.ide_periodo;
CREATE TABLE IF NOT EXISTS nom_liquidar_nomina (ide_nomina INT NOT NULL, ide_periodo INT, ide_seccion INT, nom_seccion VARCHAR(100),
  cod_tercero VARCHAR(20), nit_tercero VARCHAR(20), nom_tercero VARCHAR(200), cod_cargo VARCHAR(20), nom_cargo VARCHAR(100),
  cod_centro_utilidad VARCHAR(20), nom_centro_utilidad VARCHAR(100), sal_basico DECIMAL(18,2), bas_devengado DECIMAL(18,2), dia_trabajados INT,
  fec_nomina DATETIME, fec_liquidacion DATETIME, ide_usuario INT);
CREATE OR REPLACE VIEW view_nom_liquidar_nomina AS
  SELECT l.*, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo FROM nom_liquidar_nomina l LEFT JOIN nom_periodo_liquidacion_pago p ON l.ide_periodo = p.ide_periodo;
CREATE TABLE IF NOT EXISTS nom_liquidar_aporte_patronal_salud (ide_liquidar_aporte INT, apo_pagado VARCHAR(1));
CREATE TABLE IF NOT EXISTS nom_liquidar_aporte_patronal_pension (ide_liquidar_aporte INT, apo_pagado VARCHAR(1));
-- Budget and accounting documents the payroll posts
CREATE TABLE IF NOT EXISTS pre_tipo_movimiento (cod_tmp VARCHAR(5) NOT NULL PRIMARY KEY, nom_tmp VARCHAR(100), con_tmp INT DEFAULT 0);
CREATE TABLE IF NOT EXISTS pre_encabezado_movimiento (id_enc INT AUTO_INCREMENT PRIMARY KEY, num_enc VARCHAR(20), fec_enc DATETIME, cod_tmp VARCHAR(5),
  cod_afe VARCHAR(5), fec_afe DATETIME, num_afe VARCHAR(20), cod_ter VARCHAR(20), num_doc VARCHAR(20), tip_pre VARCHAR(5), des_enc VARCHAR(500),
  deb_enc DECIMAL(18,2), cre_enc DECIMAL(18,2), obs_enc VARCHAR(500), com_reg VARCHAR(1), firma_aprueba VARCHAR(100), cargo_aprueba VARCHAR(100),
  firma_revisa VARCHAR(100), cargo_revisa VARCHAR(100), firma_elabora VARCHAR(100), cargo_elabora VARCHAR(100));
CREATE TABLE IF NOT EXISTS pre_detalle_movimiento (ide_det INT AUTO_INCREMENT PRIMARY KEY, id_enc INT, num_enc VARCHAR(20), cod_tmp VARCHAR(5), item INT,
  cod_cue VARCHAR(30), nom_cue VARCHAR(200), cod_equivalente VARCHAR(30), deb_det DECIMAL(18,2), cre_det DECIMAL(18,2));
CREATE OR REPLACE VIEW view_pre_encabezado_detalle AS
  SELECT e.*, d.item, d.cod_cue, d.nom_cue, d.cod_equivalente, d.deb_det, d.cre_det
  FROM pre_encabezado_movimiento e INNER JOIN pre_detalle_movimiento d ON d.num_enc = e.num_enc AND d.cod_tmp = e.cod_tmp;
CREATE TABLE IF NOT EXISTS con_tipo_movimiento (cod_tmc VARCHAR(5) NOT NULL PRIMARY KEY, nom_tmc VARCHAR(100), con_tmc INT DEFAULT 0);
CREATE TABLE IF NOT EXISTS con_encabezado_movimiento (id_enc INT NOT NULL PRIMARY KEY, num_enc VARCHAR(20), cod_tmc VARCHAR(5), fec_enc DATETIME,
  cod_ter VARCHAR(20), des_enc VARCHAR(500), num_doc VARCHAR(20), fec_doc DATETIME, cod_ret VARCHAR(10), obs_enc VARCHAR(500),
  deb_enc DECIMAL(18,2), cre_enc DECIMAL(18,2), debito DECIMAL(18,2), vlr_doc DECIMAL(18,2), firma_aprueba VARCHAR(100), cargo_aprueba VARCHAR(100),
  firma_revisa VARCHAR(100), cargo_revisa VARCHAR(100), firma_elabora VARCHAR(100), cargo_elabora VARCHAR(100));
CREATE TABLE IF NOT EXISTS con_detalle_movimiento (ide_det INT NOT NULL PRIMARY KEY, id_enc INT, item INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200),
  cod_ter VARCHAR(20), des_det VARCHAR(500), deb_det DECIMAL(18,2), cre_det DECIMAL(18,2), bas_gra DECIMAL(18,2), cod_pre VARCHAR(30),
  deb_pre DECIMAL(18,2), cre_pre DECIMAL(18,2), cod_afe VARCHAR(5), num_afe VARCHAR(20), num_reg VARCHAR(20), reg_det VARCHAR(20), cod_equivalente VARCHAR(30));
CREATE OR REPLACE VIEW view_con_encabezado_detalle AS
  SELECT e.*, d.ide_det, d.item, d.cod_cue, d.nom_cue, d.des_det, d.deb_det, d.cre_det, d.cod_pre, d.cod_afe, d.num_afe
  FROM con_encabezado_movimiento e INNER JOIN con_detalle_movimiento d ON d.id_enc = e.id_enc;

-- 003
-- 003_almacen (warehouse): tables and views its jobs read and write. MariaDB dialect; loaded after schema.sql.
-- Shared tables another part may define get their columns by ADD COLUMN IF NOT EXISTS.
-- Columns are those of the part's own SQL (INSERT/UPDATE lists, the columns its grids and reports read).

-- The company row read by the main form: every column it reads must hold a value (a NULL stops the load)
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS afectar_contabilidad_almacen VARCHAR(1) NOT NULL DEFAULT 'S',
  ADD COLUMN IF NOT EXISTS nom_alcalde VARCHAR(150) NOT NULL DEFAULT '', ADD COLUMN IF NOT EXISTS car_alcalde VARCHAR(100) NOT NULL DEFAULT '',
  ADD COLUMN IF NOT EXISTS cod_entidad VARCHAR(10), ADD COLUMN IF NOT EXISTS eslogan_entidad VARCHAR(200), ADD COLUMN IF NOT EXISTS costo VARCHAR(1),
  ADD COLUMN IF NOT EXISTS fax_entidad VARCHAR(50), ADD COLUMN IF NOT EXISTS resolucion_facturaciond VARCHAR(250), ADD COLUMN IF NOT EXISTS prefijod VARCHAR(10);
ALTER TABLE configuracion ALTER COLUMN cod_entidad SET DEFAULT '', ALTER COLUMN eslogan_entidad SET DEFAULT '', ALTER COLUMN costo SET DEFAULT 'S',
  ALTER COLUMN fax_entidad SET DEFAULT '', ALTER COLUMN resolucion_facturaciond SET DEFAULT '', ALTER COLUMN prefijod SET DEFAULT '',
  ALTER COLUMN dat_entidad SET DEFAULT '', ALTER COLUMN nom_municipio SET DEFAULT '', ALTER COLUMN nom_departamento SET DEFAULT '',
  ALTER COLUMN norma_niif SET DEFAULT 'N';
CREATE TABLE IF NOT EXISTS alm_articulo (cod_articulo VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_articulo ADD COLUMN IF NOT EXISTS abastecimiento INT, ADD COLUMN IF NOT EXISTS acc_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS activo VARCHAR(60), ADD COLUMN IF NOT EXISTS bajo_pedido VARCHAR(60), ADD COLUMN IF NOT EXISTS bloque VARCHAR(60), ADD COLUMN IF NOT EXISTS caja VARCHAR(60), ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cantidad_digito_serie DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS car_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS clase_articulo_servicio VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_linea VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_marca VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_modelo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_presentacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_referencia VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_subgrupo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_unidad_medida VARCHAR(60), ADD COLUMN IF NOT EXISTS comprado VARCHAR(60), ADD COLUMN IF NOT EXISTS con_devolutivo VARCHAR(60), ADD COLUMN IF NOT EXISTS cuerpo VARCHAR(60), ADD COLUMN IF NOT EXISTS deabastecimiento INT, ADD COLUMN IF NOT EXISTS entrepano VARCHAR(60), ADD COLUMN IF NOT EXISTS estado INT, ADD COLUMN IF NOT EXISTS estante VARCHAR(60), ADD COLUMN IF NOT EXISTS fabricar VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_ingreso DATETIME, ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME, ADD COLUMN IF NOT EXISTS garantia VARCHAR(60), ADD COLUMN IF NOT EXISTS ica_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS invima VARCHAR(60), ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS lote VARCHAR(60), ADD COLUMN IF NOT EXISTS maneja_serie VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS peso_bruto DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS peso_neto DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS plazo_entrega VARCHAR(60), ADD COLUMN IF NOT EXISTS plazo_fabricacion VARCHAR(60), ADD COLUMN IF NOT EXISTS pre_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS pre_articulod DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS pre_articuloi DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS top_maximo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS top_minimo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS ubicacion VARCHAR(60), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS val_promedio DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS vendido VARCHAR(60), ADD COLUMN IF NOT EXISTS volumen DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_articulo_orden_egreso_tipo_contabilidad (ide_articulo_orden_egreso_tipo_contabilidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_articulo_orden_egreso_tipo_contabilidad ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tipo_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_costo_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_desc VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_desc_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_ica VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_codigo_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_cuenta_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_codigo_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_cuenta_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS ide_registro INT, ADD COLUMN IF NOT EXISTS nombre_cuenta_costo VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_costo_niif VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_desc VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_desc_niif VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_ica VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva_niif VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_articulo_orden_ingreso_tipo_contabilidad (ide_articulo_orden_ingreso_tipo_contabilidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_articulo_orden_ingreso_tipo_contabilidad ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tipo_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_ica VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_iva_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_codigo_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_cuenta_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_iva_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_codigo_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_cuenta_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS ide_registro INT, ADD COLUMN IF NOT EXISTS nombre_cuenta_ica VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_articulo_provedor (ide_articulo_provedor INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_articulo_provedor ADD COLUMN IF NOT EXISTS cantidad DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(500), ADD COLUMN IF NOT EXISTS plazo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS precio DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_articulo_serial (ide_articulo_serial INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_articulo_serial ADD COLUMN IF NOT EXISTS cant_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS serie VARCHAR(60), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_articulo_vna_contabilidad (ide_articulo_vna_contabilidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_articulo_vna_contabilidad ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS credito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_codigo VARCHAR(60), ADD COLUMN IF NOT EXISTS debito_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS ide_registro INT, ADD COLUMN IF NOT EXISTS porcentaje DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS porcentaje_gasto DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS precio_estimado_venta DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS rango_promedio DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor_estimado DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor_gasto DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS vna DECIMAL(18,4) DEFAULT 0;
-- precio_estimado_venta holds the price method's name (MANUAL, PROMEDIO DE VENTAS, PROMEDIO DE PRECIOS).
ALTER TABLE alm_articulo_vna_contabilidad MODIFY COLUMN precio_estimado_venta VARCHAR(60);
CREATE TABLE IF NOT EXISTS alm_configuracion (ide_configuracion INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_configuracion ADD COLUMN IF NOT EXISTS cod_cargo_certifica_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_certifica_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_certifica_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_certifica_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_certifica_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_certifica_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_elabora_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cargo_prepara_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_certifica_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_elabora_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero_prepara_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_credito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_credito1 VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_debito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_debito1 VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_descuento VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_ica VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_ica1 VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva1 VARCHAR(60), ADD COLUMN IF NOT EXISTS nombre_cuenta_costo VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_credito VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_credito1 VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_debito VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_debito1 VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_descuento VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_ica VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_ica1 VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva1 VARCHAR(500), ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS num_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS num_electronica VARCHAR(60), ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS num_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS num_movimiento INT, ADD COLUMN IF NOT EXISTS num_nomina VARCHAR(60), ADD COLUMN IF NOT EXISTS num_nominanota VARCHAR(60), ADD COLUMN IF NOT EXISTS num_notac VARCHAR(60), ADD COLUMN IF NOT EXISTS num_notad VARCHAR(60), ADD COLUMN IF NOT EXISTS num_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS num_remision VARCHAR(60), ADD COLUMN IF NOT EXISTS num_soporte VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS querygasto1 VARCHAR(60);
CREATE TABLE IF NOT EXISTS alm_contrato_orden_suministro (ide_contrato_orden_suministro INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_contrato_orden_suministro ADD COLUMN IF NOT EXISTS ciudad_tercero VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_capitulo_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_programa_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_subprograma_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS contratante VARCHAR(60), ADD COLUMN IF NOT EXISTS contratista VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_capitulo_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_programa_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_subprograma_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS dir_tercero VARCHAR(60), ADD COLUMN IF NOT EXISTS fecha DATETIME, ADD COLUMN IF NOT EXISTS fecha_termino_contrato DATETIME, ADD COLUMN IF NOT EXISTS forma_pago VARCHAR(500), ADD COLUMN IF NOT EXISTS ide_contratista INT, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS legalizacion VARCHAR(500), ADD COLUMN IF NOT EXISTS ley_contrato_minima_cuantia VARCHAR(60), ADD COLUMN IF NOT EXISTS municipio VARCHAR(60), ADD COLUMN IF NOT EXISTS normatividad VARCHAR(500), ADD COLUMN IF NOT EXISTS numero VARCHAR(60), ADD COLUMN IF NOT EXISTS objeto_contrato VARCHAR(500), ADD COLUMN IF NOT EXISTS prefijo VARCHAR(60), ADD COLUMN IF NOT EXISTS requisitos VARCHAR(500), ADD COLUMN IF NOT EXISTS valor_contrato DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor_contrato_letras DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS vegencia_fiscal VARCHAR(60);
CREATE TABLE IF NOT EXISTS alm_existencia_grupo_subgrupo (ide_existencia_grupo_subgrupo INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_existencia_grupo_subgrupo ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cantidad DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_grupo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_subgrupo VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_registro DATETIME, ADD COLUMN IF NOT EXISTS ide_registro INT, ADD COLUMN IF NOT EXISTS nom_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_grupo VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_subgrupo VARCHAR(500), ADD COLUMN IF NOT EXISTS valor_promedio DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_factura_detalle (ide_factura_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_factura_detalle ADD COLUMN IF NOT EXISTS cant_entregado DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_factura_detalle1 (ide_factura_detalle1 INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_factura_detalle1 ADD COLUMN IF NOT EXISTS cant_entregado DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_grupo (cod_grupo VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_grupo ADD COLUMN IF NOT EXISTS nom_grupo VARCHAR(500), ADD COLUMN IF NOT EXISTS por_deterioro DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_kardex (ide_kardex INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_kardex ADD COLUMN IF NOT EXISTS can_entrada DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS can_existencia DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS can_salida DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS det_movimiento VARCHAR(500), ADD COLUMN IF NOT EXISTS en_inventario VARCHAR(60), ADD COLUMN IF NOT EXISTS ent_centro_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_movimiento DATETIME, ADD COLUMN IF NOT EXISTS interno_externo VARCHAR(60), ADD COLUMN IF NOT EXISTS num_ingreso_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS num_movimiento INT, ADD COLUMN IF NOT EXISTS serial VARCHAR(60), ADD COLUMN IF NOT EXISTS tipo_movimiento VARCHAR(60), ADD COLUMN IF NOT EXISTS val_promedio DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS val_unitario DECIMAL(18,4) DEFAULT 0;
-- The kardex rows are keyed by ide_inventario in the program's SQL (existence by group, recalculation).
ALTER TABLE alm_kardex ADD COLUMN IF NOT EXISTS ide_inventario INT AS (ide_kardex) VIRTUAL;
CREATE TABLE IF NOT EXISTS alm_linea (cod_linea VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_linea ADD COLUMN IF NOT EXISTS nom_linea VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_lista_detalle (ide_lista_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_lista_detalle ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_producto VARCHAR(60), ADD COLUMN IF NOT EXISTS des_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_desde DATETIME, ADD COLUMN IF NOT EXISTS fec_hasta DATETIME, ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_valor DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_lista_encabezado (ide_lista_encabezado INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_lista_encabezado ADD COLUMN IF NOT EXISTS año INT, ADD COLUMN IF NOT EXISTS cod_producto VARCHAR(60), ADD COLUMN IF NOT EXISTS eficiencia DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS fabrica VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_desde DATETIME, ADD COLUMN IF NOT EXISTS fec_hasta DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS kit VARCHAR(60), ADD COLUMN IF NOT EXISTS redondeo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS referencia VARCHAR(60), ADD COLUMN IF NOT EXISTS secuencia INT;
CREATE TABLE IF NOT EXISTS alm_marca (cod_marca VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_marca ADD COLUMN IF NOT EXISTS nom_marca VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_modelo (cod_modelo VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_modelo ADD COLUMN IF NOT EXISTS nom_modelo VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_orden_compra_detalle (ide_orden_compra_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_orden_compra_detalle ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS des_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_valor DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS num_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_orden_compra_encabezado (num_orden_compra VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_orden_compra_encabezado ADD COLUMN IF NOT EXISTS año INT, ADD COLUMN IF NOT EXISTS certifica_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS certifica_orden_compra_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS des_orden_compra VARCHAR(500), ADD COLUMN IF NOT EXISTS det_orden_compra VARCHAR(500), ADD COLUMN IF NOT EXISTS elabora_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS elabora_orden_compra_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_orden_compra DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS num_disponibilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS ordenador_gasto VARCHAR(60), ADD COLUMN IF NOT EXISTS ordenador_gasto_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_compra_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS valor_disponibilidad DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor_letras DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS estado INT;
CREATE TABLE IF NOT EXISTS alm_orden_egreso_detalle (ide_orden_egreso_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_orden_egreso_detalle ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_credito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_credito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_debito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_debito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_credito VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_credito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_debito VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_debito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS num_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS serial VARCHAR(60);
CREATE TABLE IF NOT EXISTS alm_orden_egreso_encabezado (num_egreso VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_orden_egreso_encabezado ADD COLUMN IF NOT EXISTS año INT, ADD COLUMN IF NOT EXISTS certifica_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS certifica_orden_egreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter_centro_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tipo_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS det_egreso VARCHAR(500), ADD COLUMN IF NOT EXISTS elabora_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS elabora_orden_egreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_egreso DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS num_movimiento INT, ADD COLUMN IF NOT EXISTS prepara_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_egreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS tipo_egreso_afecta_contabilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS valor_letras DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_orden_egreso_tipo (cod_tipo_egreso VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_orden_egreso_tipo ADD COLUMN IF NOT EXISTS afecta_contabilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS interno_externo VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_tipo_egreso VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_orden_ingreso_detalle (ide_orden_ingreso_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_orden_ingreso_detalle ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_credito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_credito_descuento VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_credito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_ica VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_cuenta_iva VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_debito VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_debito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS codigo_iva_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_credito VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_credito_descuento VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_credito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_debito VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_debito_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cuenta_iva_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS des_articulo VARCHAR(500), ADD COLUMN IF NOT EXISTS ica_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS ica_valor DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_valor DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS nombre_cuenta_ica VARCHAR(500), ADD COLUMN IF NOT EXISTS nombre_cuenta_iva VARCHAR(500), ADD COLUMN IF NOT EXISTS num_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS serial VARCHAR(60), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS valor_descuento DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_orden_ingreso_encabezado (num_ingreso VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_orden_ingreso_encabezado ADD COLUMN IF NOT EXISTS año INT, ADD COLUMN IF NOT EXISTS certifica_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS certifica_orden_ingreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter_centro_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tipo_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS des_ingreso VARCHAR(500), ADD COLUMN IF NOT EXISTS det_ingreso VARCHAR(500), ADD COLUMN IF NOT EXISTS elabora_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS elabora_orden_ingreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_factura DATETIME, ADD COLUMN IF NOT EXISTS fec_ingreso DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS num_disponibilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS num_movimiento INT, ADD COLUMN IF NOT EXISTS num_orden_compra VARCHAR(60), ADD COLUMN IF NOT EXISTS num_registro_presupuestal VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS prepara_orden_ingreso_cargo VARCHAR(60), ADD COLUMN IF NOT EXISTS tipo_ingreso_afecta_contabilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS valor_letras DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS alm_orden_ingreso_tipo (cod_tipo_ingreso VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_orden_ingreso_tipo ADD COLUMN IF NOT EXISTS afecta_contabilidad VARCHAR(60), ADD COLUMN IF NOT EXISTS interno_externo VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_tipo_ingreso VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_referencia (cod_referencia VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_referencia ADD COLUMN IF NOT EXISTS nom_referencia VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_subgrupo (cod_subgrupo VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_subgrupo ADD COLUMN IF NOT EXISTS cod_grupo VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_subgrupo VARCHAR(500);
CREATE TABLE IF NOT EXISTS presentacion (cod_presentacion VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE presentacion ADD COLUMN IF NOT EXISTS nom_presentacion VARCHAR(500);
CREATE TABLE IF NOT EXISTS unidad_medida (cod_unidad_medida VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE unidad_medida ADD COLUMN IF NOT EXISTS cod_dian VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_unidad_medida VARCHAR(500);
CREATE TABLE IF NOT EXISTS alm_cotizacion_detalle (ide_cotizacion_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_cotizacion_detalle ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(60);
CREATE TABLE IF NOT EXISTS alm_remision_detalle (ide_remision_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_remision_detalle ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60), ADD COLUMN IF NOT EXISTS num_remision VARCHAR(60);
CREATE TABLE IF NOT EXISTS tercero (cod_ter VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS dir_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS email VARCHAR(60), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(500), ADD COLUMN IF NOT EXISTS rep_legal VARCHAR(60), ADD COLUMN IF NOT EXISTS tel_ter VARCHAR(60);
CREATE TABLE IF NOT EXISTS contabilidad (ide_contabilidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE contabilidad ADD COLUMN IF NOT EXISTS anno_con INT, ADD COLUMN IF NOT EXISTS aux_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_depende VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS cre_0 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_0 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS nat_cue VARCHAR(60), ADD COLUMN IF NOT EXISTS niif VARCHAR(60), ADD COLUMN IF NOT EXISTS niv_cuenta INT, ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(500), ADD COLUMN IF NOT EXISTS pid_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(60), ADD COLUMN IF NOT EXISTS sal_0 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS tip_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS tradicional VARCHAR(60), ADD COLUMN IF NOT EXISTS deb_1 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_2 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_3 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_4 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_5 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_6 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_7 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_8 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_9 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_10 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_11 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_12 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_1 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_2 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_3 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_4 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_5 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_6 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_7 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_8 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_9 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_10 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_11 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_12 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_1 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_2 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_3 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_4 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_5 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_6 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_7 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_8 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_9 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_10 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_11 DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_12 DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_acreedor_detalle (ide_con_acreedor_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_acreedor_detalle ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_cuota DATETIME, ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(500), ADD COLUMN IF NOT EXISTS num_cuota INT, ADD COLUMN IF NOT EXISTS vlr_cuota DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_acreedor_encabezado (ide_encabezado INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_acreedor_encabezado ADD COLUMN IF NOT EXISTS cod_tipo_movimiento VARCHAR(60), ADD COLUMN IF NOT EXISTS des_encabezado VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS for_pago VARCHAR(60), ADD COLUMN IF NOT EXISTS num_cuotas INT, ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(60), ADD COLUMN IF NOT EXISTS vlr_por_pagar DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_detalle_movimiento (ide_det INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_detalle_movimiento ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_afe VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(60), ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_pre DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_pre DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_det VARCHAR(500), ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS ide_det INT, ADD COLUMN IF NOT EXISTS item INT, ADD COLUMN IF NOT EXISTS niif VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(500), ADD COLUMN IF NOT EXISTS num_afe VARCHAR(60), ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS num_reg VARCHAR(60), ADD COLUMN IF NOT EXISTS reg_det VARCHAR(60), ADD COLUMN IF NOT EXISTS tradicional VARCHAR(60);
CREATE TABLE IF NOT EXISTS con_encabezado_cuenta_cero (ide_con_encabezado_cuenta_cero INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_encabezado_cuenta_cero ADD COLUMN IF NOT EXISTS cre_encabezado DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_encabezado DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_encabezado VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS ide_encabezado_mvto INT, ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(60), ADD COLUMN IF NOT EXISTS num_encabezado_mvto VARCHAR(60), ADD COLUMN IF NOT EXISTS tip_mvto VARCHAR(60);
CREATE TABLE IF NOT EXISTS con_encabezado_movimiento (id_enc INT NOT NULL PRIMARY KEY);
ALTER TABLE con_encabezado_movimiento ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(60), ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_doc DATETIME, ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS firma_aprueba VARCHAR(60), ADD COLUMN IF NOT EXISTS firma_elabora VARCHAR(60), ADD COLUMN IF NOT EXISTS firma_revisa VARCHAR(60), ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS id_tmc INT, ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS num_doc VARCHAR(60), ADD COLUMN IF NOT EXISTS num_enc VARCHAR(60), ADD COLUMN IF NOT EXISTS num_orden_egreso VARCHAR(60), ADD COLUMN IF NOT EXISTS num_orden_ingreso VARCHAR(60), ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS otr_des VARCHAR(60), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_imprimir_movimiento (ide_con_imprimir_movimiento INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_imprimir_movimiento ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_afe VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(60), ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_pre DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS credito DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_pre DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS debito DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_doc DATETIME, ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_tmc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_afe VARCHAR(60), ADD COLUMN IF NOT EXISTS num_doc VARCHAR(60), ADD COLUMN IF NOT EXISTS num_enc VARCHAR(60), ADD COLUMN IF NOT EXISTS num_reg VARCHAR(60), ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS reg_det VARCHAR(60), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS tot_let VARCHAR(500), ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_imprimir_movimiento_cuentas (ide_con_imprimir_movimiento_cuentas INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE con_imprimir_movimiento_cuentas ADD COLUMN IF NOT EXISTS cod_cuenta1 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cuenta2 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cuenta3 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_cuenta4 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_equivalente1 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_equivalente2 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_equivalente3 VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_equivalente4 VARCHAR(60), ADD COLUMN IF NOT EXISTS id_encabezado INT, ADD COLUMN IF NOT EXISTS nom_cuenta1 VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_cuenta2 VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_cuenta3 VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_cuenta4 VARCHAR(500);
CREATE TABLE IF NOT EXISTS con_tipo_movimiento (cod_tmc VARCHAR(5));
ALTER TABLE con_tipo_movimiento ADD COLUMN IF NOT EXISTS con_tmc INT;
CREATE TABLE IF NOT EXISTS version (ide_programa INT);
ALTER TABLE version ADD COLUMN IF NOT EXISTS ide_programa INT, ADD COLUMN IF NOT EXISTS nom_programa VARCHAR(500), ADD COLUMN IF NOT EXISTS ruta VARCHAR(60), ADD COLUMN IF NOT EXISTS ver_instalada VARCHAR(60);
CREATE TABLE IF NOT EXISTS seg_usuario (ide_usuario INT NOT NULL PRIMARY KEY);
ALTER TABLE seg_usuario ADD COLUMN IF NOT EXISTS con_usuario VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_completo VARCHAR(500);
-- The chart of accounts gets rows from the receipts and issues: its key numbers itself
ALTER TABLE contabilidad MODIFY COLUMN ide_contabilidad INT NOT NULL AUTO_INCREMENT;
CREATE OR REPLACE VIEW view_tercero AS
  SELECT t.*, IFNULL(m.nom_mun, '') AS nom_mun, IFNULL(d.nom_dep, '') AS nom_dep
  FROM tercero t LEFT JOIN municipio m ON t.ide_mun = m.ide_mun LEFT JOIN departamento d ON m.cod_dep = d.cod_dep;
CREATE OR REPLACE VIEW view_alm_articulo AS
  SELECT a.*, s.cod_grupo, g.nom_grupo, g.por_deterioro, s.nom_subgrupo, p.nom_presentacion, u.nom_unidad_medida, m.nom_marca, mo.nom_modelo,
         l.nom_linea, r.nom_referencia, a.can_articulo AS existencias,
         CASE a.con_devolutivo WHEN 'S' THEN 'SERVICIO' WHEN 'C' THEN 'CONSUMO' WHEN 'D' THEN 'DEVOLUTIVO' ELSE '' END AS tipo_articulo_servicio
  FROM alm_articulo a LEFT JOIN alm_subgrupo s ON a.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo
       LEFT JOIN presentacion p ON a.cod_presentacion = p.cod_presentacion LEFT JOIN unidad_medida u ON a.cod_unidad_medida = u.cod_unidad_medida
       LEFT JOIN alm_marca m ON a.cod_marca = m.cod_marca LEFT JOIN alm_modelo mo ON a.cod_modelo = mo.cod_modelo
       LEFT JOIN alm_linea l ON a.cod_linea = l.cod_linea LEFT JOIN alm_referencia r ON a.cod_referencia = r.cod_referencia;
CREATE OR REPLACE VIEW view_alm_configuracion AS
  SELECT c.*, t0.nom_ter AS nom_tercero_certifica_orden_compra, k0.nom_cargo AS nom_cargo_certifica_orden_compra, t1.nom_ter AS nom_tercero_prepara_orden_compra, k1.nom_cargo AS nom_cargo_prepara_orden_compra, t2.nom_ter AS nom_tercero_elabora_orden_compra, k2.nom_cargo AS nom_cargo_elabora_orden_compra, t3.nom_ter AS nom_tercero_certifica_orden_ingreso, k3.nom_cargo AS nom_cargo_certifica_orden_ingreso, t4.nom_ter AS nom_tercero_prepara_orden_ingreso, k4.nom_cargo AS nom_cargo_prepara_orden_ingreso, t5.nom_ter AS nom_tercero_elabora_orden_ingreso, k5.nom_cargo AS nom_cargo_elabora_orden_ingreso, t6.nom_ter AS nom_tercero_certifica_orden_egreso, k6.nom_cargo AS nom_cargo_certifica_orden_egreso, t7.nom_ter AS nom_tercero_prepara_orden_egreso, k7.nom_cargo AS nom_cargo_prepara_orden_egreso, t8.nom_ter AS nom_tercero_elabora_orden_egreso, k8.nom_cargo AS nom_cargo_elabora_orden_egreso, t9.nom_ter AS nom_tercero_certifica_cotizacion, k9.nom_cargo AS nom_cargo_certifica_cotizacion, t10.nom_ter AS nom_tercero_prepara_cotizacion, k10.nom_cargo AS nom_cargo_prepara_cotizacion, t11.nom_ter AS nom_tercero_elabora_cotizacion, k11.nom_cargo AS nom_cargo_elabora_cotizacion, t12.nom_ter AS nom_tercero_certifica_remision, k12.nom_cargo AS nom_cargo_certifica_remision, t13.nom_ter AS nom_tercero_prepara_remision, k13.nom_cargo AS nom_cargo_prepara_remision, t14.nom_ter AS nom_tercero_elabora_remision, k14.nom_cargo AS nom_cargo_elabora_remision, t15.nom_ter AS nom_tercero_certifica_factura, k15.nom_cargo AS nom_cargo_certifica_factura, t16.nom_ter AS nom_tercero_prepara_factura, k16.nom_cargo AS nom_cargo_prepara_factura, t17.nom_ter AS nom_tercero_elabora_factura, k17.nom_cargo AS nom_cargo_elabora_factura
  FROM alm_configuracion c LEFT JOIN tercero t0 ON c.cod_tercero_certifica_orden_compra = t0.cod_ter LEFT JOIN cargo k0 ON c.cod_cargo_certifica_orden_compra = k0.cod_cargo LEFT JOIN tercero t1 ON c.cod_tercero_prepara_orden_compra = t1.cod_ter LEFT JOIN cargo k1 ON c.cod_cargo_prepara_orden_compra = k1.cod_cargo LEFT JOIN tercero t2 ON c.cod_tercero_elabora_orden_compra = t2.cod_ter LEFT JOIN cargo k2 ON c.cod_cargo_elabora_orden_compra = k2.cod_cargo LEFT JOIN tercero t3 ON c.cod_tercero_certifica_orden_ingreso = t3.cod_ter LEFT JOIN cargo k3 ON c.cod_cargo_certifica_orden_ingreso = k3.cod_cargo LEFT JOIN tercero t4 ON c.cod_tercero_prepara_orden_ingreso = t4.cod_ter LEFT JOIN cargo k4 ON c.cod_cargo_prepara_orden_ingreso = k4.cod_cargo LEFT JOIN tercero t5 ON c.cod_tercero_elabora_orden_ingreso = t5.cod_ter LEFT JOIN cargo k5 ON c.cod_cargo_elabora_orden_ingreso = k5.cod_cargo LEFT JOIN tercero t6 ON c.cod_tercero_certifica_orden_egreso = t6.cod_ter LEFT JOIN cargo k6 ON c.cod_cargo_certifica_orden_egreso = k6.cod_cargo LEFT JOIN tercero t7 ON c.cod_tercero_prepara_orden_egreso = t7.cod_ter LEFT JOIN cargo k7 ON c.cod_cargo_prepara_orden_egreso = k7.cod_cargo LEFT JOIN tercero t8 ON c.cod_tercero_elabora_orden_egreso = t8.cod_ter LEFT JOIN cargo k8 ON c.cod_cargo_elabora_orden_egreso = k8.cod_cargo LEFT JOIN tercero t9 ON c.cod_tercero_certifica_cotizacion = t9.cod_ter LEFT JOIN cargo k9 ON c.cod_cargo_certifica_cotizacion = k9.cod_cargo LEFT JOIN tercero t10 ON c.cod_tercero_prepara_cotizacion = t10.cod_ter LEFT JOIN cargo k10 ON c.cod_cargo_prepara_cotizacion = k10.cod_cargo LEFT JOIN tercero t11 ON c.cod_tercero_elabora_cotizacion = t11.cod_ter LEFT JOIN cargo k11 ON c.cod_cargo_elabora_cotizacion = k11.cod_cargo LEFT JOIN tercero t12 ON c.cod_tercero_certifica_remision = t12.cod_ter LEFT JOIN cargo k12 ON c.cod_cargo_certifica_remision = k12.cod_cargo LEFT JOIN tercero t13 ON c.cod_tercero_prepara_remision = t13.cod_ter LEFT JOIN cargo k13 ON c.cod_cargo_prepara_remision = k13.cod_cargo LEFT JOIN tercero t14 ON c.cod_tercero_elabora_remision = t14.cod_ter LEFT JOIN cargo k14 ON c.cod_cargo_elabora_remision = k14.cod_cargo LEFT JOIN tercero t15 ON c.cod_tercero_certifica_factura = t15.cod_ter LEFT JOIN cargo k15 ON c.cod_cargo_certifica_factura = k15.cod_cargo LEFT JOIN tercero t16 ON c.cod_tercero_prepara_factura = t16.cod_ter LEFT JOIN cargo k16 ON c.cod_cargo_prepara_factura = k16.cod_cargo LEFT JOIN tercero t17 ON c.cod_tercero_elabora_factura = t17.cod_ter LEFT JOIN cargo k17 ON c.cod_cargo_elabora_factura = k17.cod_cargo;
CREATE OR REPLACE VIEW view_alm_orden_compra_encabezado AS
  SELECT e.*, t.nit_ter, t.nom_ter FROM alm_orden_compra_encabezado e LEFT JOIN tercero t ON e.cod_ter = t.cod_ter;
CREATE OR REPLACE VIEW view_alm_orden_compra_detalle AS
  SELECT d.*, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo FROM alm_orden_compra_detalle d LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
-- The order reports (ALM-27..29) filter on the article's con_devolutivo (consumption / returnable goods).
CREATE OR REPLACE VIEW view_alm_orden_compra AS
  SELECT e.*, t.nit_ter, t.nom_ter, d.can_articulo, d.cod_articulo, d.des_articulo, d.iva_articulo, d.iva_valor, d.val_articulo, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, ar.con_devolutivo
  FROM alm_orden_compra_encabezado e INNER JOIN alm_orden_compra_detalle d ON e.num_orden_compra = d.num_orden_compra LEFT JOIN tercero t ON e.cod_ter = t.cod_ter
       LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE OR REPLACE VIEW view_alm_orden_ingreso_encabezado AS
  SELECT e.*, t.nit_ter, t.nom_ter, ti.nom_tipo_ingreso, ti.interno_externo, cc.nom_centro_costo FROM alm_orden_ingreso_encabezado e LEFT JOIN tercero t ON e.cod_ter_centro_costo = t.cod_ter LEFT JOIN alm_orden_ingreso_tipo ti ON e.cod_tipo_ingreso = ti.cod_tipo_ingreso LEFT JOIN centro_costo cc ON e.cod_ter_centro_costo = cc.cod_centro_costo;
CREATE OR REPLACE VIEW view_alm_orden_ingreso_detalle AS
  SELECT d.*, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo FROM alm_orden_ingreso_detalle d LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE OR REPLACE VIEW view_alm_orden_ingreso AS
  SELECT e.*, t.nit_ter, t.nom_ter, ti.nom_tipo_ingreso, ti.interno_externo, cc.nom_centro_costo, d.can_articulo, d.cod_articulo, d.codigo_credito, d.codigo_credito_descuento, d.codigo_credito_niif, d.codigo_cuenta_ica, d.codigo_cuenta_iva, d.codigo_debito, d.codigo_debito_niif, d.codigo_iva_niif, d.cuenta_credito, d.cuenta_credito_descuento, d.cuenta_credito_niif, d.cuenta_debito, d.cuenta_debito_niif, d.cuenta_iva_niif, d.des_articulo, d.ica_articulo, d.ica_valor, d.iva_articulo, d.iva_valor, d.nombre_cuenta_ica, d.nombre_cuenta_iva, d.serial, d.val_articulo, d.valor_descuento, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, ar.con_devolutivo
  FROM alm_orden_ingreso_encabezado e INNER JOIN alm_orden_ingreso_detalle d ON e.num_ingreso = d.num_ingreso LEFT JOIN tercero t ON e.cod_ter_centro_costo = t.cod_ter LEFT JOIN alm_orden_ingreso_tipo ti ON e.cod_tipo_ingreso = ti.cod_tipo_ingreso LEFT JOIN centro_costo cc ON e.cod_ter_centro_costo = cc.cod_centro_costo
       LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE OR REPLACE VIEW view_alm_orden_egreso_encabezado AS
  SELECT e.*, t.nit_ter, t.nom_ter, te.nom_tipo_egreso, te.interno_externo, cc.nom_centro_costo FROM alm_orden_egreso_encabezado e LEFT JOIN tercero t ON e.cod_ter_centro_costo = t.cod_ter LEFT JOIN alm_orden_egreso_tipo te ON e.cod_tipo_egreso = te.cod_tipo_egreso LEFT JOIN centro_costo cc ON e.cod_ter_centro_costo = cc.cod_centro_costo;
CREATE OR REPLACE VIEW view_alm_orden_egreso_detalle AS
  SELECT d.*, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo FROM alm_orden_egreso_detalle d LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE OR REPLACE VIEW view_alm_orden_egreso AS
  SELECT e.*, t.nit_ter, t.nom_ter, te.nom_tipo_egreso, te.interno_externo, cc.nom_centro_costo, d.can_articulo, d.cod_articulo, d.codigo_credito, d.codigo_credito_niif, d.codigo_debito, d.codigo_debito_niif, d.cuenta_credito, d.cuenta_credito_niif, d.cuenta_debito, d.cuenta_debito_niif, d.val_articulo, ar.nom_articulo, ar.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, ar.con_devolutivo
  FROM alm_orden_egreso_encabezado e INNER JOIN alm_orden_egreso_detalle d ON e.num_egreso = d.num_egreso LEFT JOIN tercero t ON e.cod_ter_centro_costo = t.cod_ter LEFT JOIN alm_orden_egreso_tipo te ON e.cod_tipo_egreso = te.cod_tipo_egreso LEFT JOIN centro_costo cc ON e.cod_ter_centro_costo = cc.cod_centro_costo
       LEFT JOIN alm_articulo ar ON d.cod_articulo = ar.cod_articulo LEFT JOIN alm_subgrupo s ON ar.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE OR REPLACE VIEW view_alm_kardex AS
  SELECT k.*, a.nom_articulo, a.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, u.nom_unidad_medida
  FROM alm_kardex k LEFT JOIN alm_articulo a ON k.cod_articulo = a.cod_articulo LEFT JOIN alm_subgrupo s ON a.cod_subgrupo = s.cod_subgrupo
       LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo LEFT JOIN unidad_medida u ON a.cod_unidad_medida = u.cod_unidad_medida;
CREATE OR REPLACE VIEW view_alm_articulo_orden_ingreso_tipo_contabilidad AS
  SELECT c.*, a.abastecimiento, a.acc_articulo, a.activo, a.bajo_pedido, a.bloque, a.caja, a.can_articulo, a.cantidad_digito_serie, a.car_articulo, a.clase_articulo_servicio, a.cod_linea, a.cod_marca, a.cod_modelo, a.cod_presentacion, a.cod_referencia, a.cod_subgrupo, a.cod_unidad_medida, a.comprado, a.con_devolutivo, a.cuerpo, a.deabastecimiento, a.entrepano, a.estado, a.estante, a.fabricar, a.fec_ingreso, a.fec_vencimiento, a.garantia, a.ica_articulo, a.invima, a.iva_articulo, a.lote, a.maneja_serie, a.nom_articulo, a.peso_bruto, a.peso_neto, a.plazo_entrega, a.plazo_fabricacion, a.pre_articulo, a.pre_articulod, a.pre_articuloi, a.top_maximo, a.top_minimo, a.ubicacion, a.val_articulo, a.val_promedio, a.vendido, a.volumen, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, t.nom_tipo_ingreso, a.can_articulo AS existencias
  FROM alm_articulo_orden_ingreso_tipo_contabilidad c LEFT JOIN alm_articulo a ON c.cod_articulo = a.cod_articulo
       LEFT JOIN alm_subgrupo s ON a.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo
       LEFT JOIN alm_orden_ingreso_tipo t ON c.cod_tipo_ingreso = t.cod_tipo_ingreso;
CREATE OR REPLACE VIEW view_alm_articulo_orden_egreso_tipo_contabilidad AS
  SELECT c.*, a.abastecimiento, a.acc_articulo, a.activo, a.bajo_pedido, a.bloque, a.caja, a.can_articulo, a.cantidad_digito_serie, a.car_articulo, a.clase_articulo_servicio, a.cod_linea, a.cod_marca, a.cod_modelo, a.cod_presentacion, a.cod_referencia, a.cod_subgrupo, a.cod_unidad_medida, a.comprado, a.con_devolutivo, a.cuerpo, a.deabastecimiento, a.entrepano, a.estado, a.estante, a.fabricar, a.fec_ingreso, a.fec_vencimiento, a.garantia, a.ica_articulo, a.invima, a.iva_articulo, a.lote, a.maneja_serie, a.nom_articulo, a.peso_bruto, a.peso_neto, a.plazo_entrega, a.plazo_fabricacion, a.pre_articulo, a.pre_articulod, a.pre_articuloi, a.top_maximo, a.top_minimo, a.ubicacion, a.val_articulo, a.val_promedio, a.vendido, a.volumen, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, t.nom_tipo_egreso, a.can_articulo AS existencias
  FROM alm_articulo_orden_egreso_tipo_contabilidad c LEFT JOIN alm_articulo a ON c.cod_articulo = a.cod_articulo
       LEFT JOIN alm_subgrupo s ON a.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo
       LEFT JOIN alm_orden_egreso_tipo t ON c.cod_tipo_egreso = t.cod_tipo_egreso;
-- VNR screens (ALM-04, ALM-15) filter on con_devolutivo and read the sale price.
CREATE OR REPLACE VIEW view_alm_articulo_vnr_contabilidad AS
  SELECT c.*, a.nom_articulo, a.cod_subgrupo, s.nom_subgrupo, s.cod_grupo, g.nom_grupo, a.val_promedio, a.can_articulo,
         a.con_devolutivo, a.pre_articulo, a.val_articulo
  FROM alm_articulo_vna_contabilidad c LEFT JOIN alm_articulo a ON c.cod_articulo = a.cod_articulo
       LEFT JOIN alm_subgrupo s ON a.cod_subgrupo = s.cod_subgrupo LEFT JOIN alm_grupo g ON s.cod_grupo = g.cod_grupo;
CREATE TABLE IF NOT EXISTS alm_factura_encabezado (num_factura VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_factura_encabezado ADD COLUMN IF NOT EXISTS fec_factura DATETIME, ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60),
  ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME, ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20),
  ADD COLUMN IF NOT EXISTS for_pago VARCHAR(2), ADD COLUMN IF NOT EXISTS dia_credito INT, ADD COLUMN IF NOT EXISTS tie_entrega INT,
  ADD COLUMN IF NOT EXISTS det_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250), ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20),
  ADD COLUMN IF NOT EXISTS est_factura VARCHAR(1), ADD COLUMN IF NOT EXISTS obs_anulacion_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_anulacion_factura DATETIME,
  ADD COLUMN IF NOT EXISTS ide_usuario_anulacion INT, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS valor_letras VARCHAR(500);
ALTER TABLE alm_factura_detalle ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS costo_articulo DECIMAL(18,4);
CREATE OR REPLACE VIEW view_alm_factura AS
  SELECT e.num_factura, e.fec_factura, e.cod_ter, t.nit_ter, t.nom_ter, d.cod_articulo, d.can_articulo, d.val_articulo, d.cant_entregado, a.nom_articulo
  FROM alm_factura_encabezado e INNER JOIN alm_factura_detalle d ON e.num_factura = d.num_factura
       LEFT JOIN tercero t ON e.cod_ter = t.cod_ter LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo;
CREATE TABLE IF NOT EXISTS alm_factura_encabezado1 (num_factura VARCHAR(60) NOT NULL PRIMARY KEY);
ALTER TABLE alm_factura_encabezado1 ADD COLUMN IF NOT EXISTS fec_factura DATETIME, ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(60),
  ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME, ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20),
  ADD COLUMN IF NOT EXISTS for_pago VARCHAR(2), ADD COLUMN IF NOT EXISTS dia_credito INT, ADD COLUMN IF NOT EXISTS tie_entrega INT,
  ADD COLUMN IF NOT EXISTS det_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250), ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20),
  ADD COLUMN IF NOT EXISTS est_factura VARCHAR(1), ADD COLUMN IF NOT EXISTS obs_anulacion_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS fec_anulacion_factura DATETIME,
  ADD COLUMN IF NOT EXISTS ide_usuario_anulacion INT, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS valor_letras VARCHAR(500);
ALTER TABLE alm_factura_detalle1 ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS costo_articulo DECIMAL(18,4);
CREATE OR REPLACE VIEW view_alm_factura1 AS
  SELECT e.num_factura, e.fec_factura, e.cod_ter, t.nit_ter, t.nom_ter, d.cod_articulo, d.can_articulo, d.val_articulo, d.cant_entregado, a.nom_articulo
  FROM alm_factura_encabezado1 e INNER JOIN alm_factura_detalle1 d ON e.num_factura = d.num_factura
       LEFT JOIN tercero t ON e.cod_ter = t.cod_ter LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo;
CREATE TABLE IF NOT EXISTS pre_encabezado_movimiento (id_enc INT NOT NULL PRIMARY KEY);
ALTER TABLE pre_encabezado_movimiento ADD COLUMN IF NOT EXISTS num_enc VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_tmp VARCHAR(5),
  ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,2);
CREATE OR REPLACE VIEW view_pre_encabezado_tercero AS
  SELECT e.*, t.nit_ter, t.nom_ter FROM pre_encabezado_movimiento e LEFT JOIN tercero t ON e.cod_ter = t.cod_ter;
ALTER TABLE con_tipo_movimiento ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mov_niif VARCHAR(1) DEFAULT 'N';

-- 007
-- 007_nomina (payroll): what its jobs read and write beyond database/schema.sql and the sibling payroll (002.sql).
-- MariaDB dialect; tables another part may define get their columns by ADD COLUMN IF NOT EXISTS.

ALTER TABLE nom_aporte_cesantias ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_parafiscal ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_patronal_arp ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_patronal_pension ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_patronal_salud ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_primaservicios ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_aporte_vacaciones ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_salario_tercero ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_banco_pago_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_pago_niif VARCHAR(200);
ALTER TABLE nom_auxilio ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_bonificacion ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_horasextras ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_primas ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_vacaciones ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_novedad_auxilio ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_novedad_bonificacion ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_novedad_horasextras ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_novedad_primas ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_novedad_vacaciones ADD COLUMN IF NOT EXISTS cod_cuenta_debito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_debito_causacion_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta_credito_causacion_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_credito_causacion_niif VARCHAR(200);
ALTER TABLE nom_descuento ADD COLUMN IF NOT EXISTS cod_cuenta_egreso_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_egreso_niif VARCHAR(200);
ALTER TABLE nom_novedad_descuento ADD COLUMN IF NOT EXISTS cod_cuenta_egreso_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_egreso_niif VARCHAR(200);
ALTER TABLE nom_operador_planilla ADD COLUMN IF NOT EXISTS cod_cuenta_banco_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta_banco_niif VARCHAR(200);
ALTER TABLE nom_liquidar_aporte_patronal_salud ADD COLUMN IF NOT EXISTS ide_seccion INT;
ALTER TABLE nom_liquidar_aporte_patronal_pension ADD COLUMN IF NOT EXISTS ide_seccion INT;
ALTER TABLE nom_porcentaje_descuentos ADD COLUMN IF NOT EXISTS ide_porcentaje INT;
-- The position's basic salary (talento humano), read by the salary catalogue; the view as 002.sql has it, with it.
ALTER TABLE thu_tercero_cargo ADD COLUMN IF NOT EXISTS sal_basico DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(20),
  ADD COLUMN IF NOT EXISTS nom_centro_costo VARCHAR(100);
CREATE OR REPLACE VIEW view_thu_tercero_cargo AS
  SELECT c.*, t.num_identificacion, t.nit_ter, t.nom_ter, t.est_tercero, t.tip_personal, t.sex_tercero, s.nom_seccion
  FROM thu_tercero_cargo c INNER JOIN tercero t ON c.cod_ter = t.cod_ter LEFT JOIN nom_nomina_seccion s ON c.ide_seccion = s.ide_seccion;
-- What a concept's amount depends on (cod_depende 1 fixed value, 2 % of the salary, 3 % of the hourly rate), listed by
-- every concept form and read by the novelty forms' formulas.
ALTER TABLE nom_auxilio_deduccion_depende ADD COLUMN IF NOT EXISTS cod_depende INT, ADD COLUMN IF NOT EXISTS nom_depende VARCHAR(100);
-- Prima and vacation changes are entered against the prima/vacation contribution concepts (nom_aporte_primaservicios,
-- nom_aporte_vacaciones; the registration forms list those), and the payroll forms read the concept from the views.
CREATE OR REPLACE VIEW view_nom_tercero_novedad_primas AS
  SELECT n.*, a.ide_aporte_primaservicios, a.nom_aporte_primaservicios, a.nom_aporte_primaservicios AS nom_primas,
         a.por_aporte_primaservicios AS por_primas, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal,
         t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion
  FROM nom_novedad_primas n LEFT JOIN nom_aporte_primaservicios a ON n.ide_primas = a.ide_aporte_primaservicios
       LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo
       LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE OR REPLACE VIEW view_nom_tercero_novedad_vacaciones AS
  SELECT n.*, a.ide_aporte_vacaciones, a.nom_aporte_vacaciones, a.nom_aporte_vacaciones AS nom_vacaciones,
         a.por_aporte_vacaciones AS por_vacaciones, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal,
         t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion
  FROM nom_novedad_vacaciones n LEFT JOIN nom_aporte_vacaciones a ON n.ide_vacaciones = a.ide_aporte_vacaciones
       LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo
       LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
-- The salary view as 002.sql has it, plus the section's payroll class (read by the patronal/parafiscal documents).
CREATE OR REPLACE VIEW view_nom_tercero_salario AS
  SELECT st.*, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.est_tercero, t.tip_personal, c.ide_tercero_cargo, c.ide_seccion,
         c.cod_cargo, c.nom_cargo, c.car_actual, c.cod_centro_utilidad, c.nom_centro_utilidad, c.cod_centro_costo, c.nom_centro_costo,
         s.nom_seccion, s.ide_clase_nomina,
         st.ide_entidad_aporte_salud AS ide_entidad_salud, es.nom_tercero AS nom_entidad_salud,
         st.ide_entidad_aporte_pension AS ide_entidad_pension, ep.nom_tercero AS nom_entidad_pension, ac.nom_aporte_cesantias
  FROM nom_salario_tercero st INNER JOIN tercero t ON st.cod_tercero = t.cod_ter
       LEFT JOIN thu_tercero_cargo c ON c.cod_ter = t.cod_ter AND c.car_actual = 'S'
       LEFT JOIN nom_nomina_seccion s ON c.ide_seccion = s.ide_seccion
       LEFT JOIN nom_entidad_aporte_salud es ON st.ide_entidad_aporte_salud = es.ide_entidad
       LEFT JOIN nom_entidad_aporte_pension ep ON st.ide_entidad_aporte_pension = ep.ide_entidad
       LEFT JOIN nom_aporte_cesantias ac ON st.ide_aporte_cesantias = ac.ide_aporte_cesantias;
-- The document numbers of a generated payroll are '' until the document is made (the settlement tests them against "").
ALTER TABLE nom_generar_nomina ALTER COLUMN num_disponibilidad SET DEFAULT '', ALTER COLUMN num_registro SET DEFAULT '',
  ALTER COLUMN num_causacion SET DEFAULT '';
-- The changes' views as 002.sql has them, made again after the columns above (a view keeps the columns of its time).
CREATE OR REPLACE VIEW view_nom_tercero_novedad_auxilio AS SELECT n.*, c.nom_auxilio, c.por_auxilio, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_auxilio n LEFT JOIN nom_auxilio c ON n.ide_auxilio = c.ide_auxilio LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE OR REPLACE VIEW view_nom_tercero_novedad_bonificacion AS SELECT n.*, c.nom_bonificacion, c.por_bonificacion, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_bonificacion n LEFT JOIN nom_bonificacion c ON n.ide_bonificacion = c.ide_bonificacion LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE OR REPLACE VIEW view_nom_tercero_novedad_horasextras AS SELECT n.*, c.nom_horasextras, c.por_horasextras, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_horasextras n LEFT JOIN nom_horasextras c ON n.ide_horasextras = c.ide_horasextras LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
CREATE OR REPLACE VIEW view_nom_tercero_novedad_descuento AS SELECT n.*, c.nom_descuento, c.cod_depende AS cod_depende_concepto, t.cod_ter, t.nit_ter, t.nom_ter, t.num_identificacion, t.tip_personal, t.nit_ter AS nit_tercero, t.nom_ter AS nom_tercero, p.per_desde, p.per_hasta, p.per_cerrado, p.mes_periodo, p.ide_seccion, s.nom_seccion FROM nom_novedad_descuento n LEFT JOIN nom_descuento c ON n.ide_descuento = c.ide_descuento LEFT JOIN tercero t ON n.cod_tercero = t.cod_ter LEFT JOIN nom_periodo_liquidacion_pago p ON n.ide_periodo = p.ide_periodo LEFT JOIN nom_nomina_seccion s ON p.ide_seccion = s.ide_seccion;
-- A change's accounts are '' when its form does not give them (the payroll documents read them as text).
ALTER TABLE nom_novedad_auxilio ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '';
ALTER TABLE nom_novedad_bonificacion ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '';
ALTER TABLE nom_novedad_deduccion ALTER COLUMN nom_cuenta_egreso_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_egreso SET DEFAULT '', ALTER COLUMN nom_cuenta_egreso SET DEFAULT '', ALTER COLUMN cod_cuenta_egreso_niif SET DEFAULT '';
ALTER TABLE nom_novedad_descuento ALTER COLUMN cod_cuenta_egreso SET DEFAULT '', ALTER COLUMN nom_cuenta_egreso_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_egreso_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_egreso SET DEFAULT '';
ALTER TABLE nom_novedad_horasextras ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '';
ALTER TABLE nom_novedad_incentivo ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '';
ALTER TABLE nom_novedad_primas ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '';
ALTER TABLE nom_novedad_retroactivo ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '';
ALTER TABLE nom_novedad_vacaciones ALTER COLUMN cod_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion SET DEFAULT '', ALTER COLUMN cod_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_debito_causacion_niif SET DEFAULT '', ALTER COLUMN cod_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_credito_causacion_niif SET DEFAULT '', ALTER COLUMN nom_cuenta_presupuesto SET DEFAULT '', ALTER COLUMN cod_cuenta_presupuesto SET DEFAULT '';
-- the patronal/parafiscal views take a.*: made again after the NIIF columns above exist; the arp and parafiscal ones carry the section's payroll class, by which the documents leave out the pensioners' sections (class 2)
CREATE OR REPLACE VIEW view_nom_aporte_patronal_salud AS SELECT a.*, s.nom_seccion, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_salud, e.nom_tercero AS nom_entidad_salud FROM nom_aporte_patronal_salud a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_salud e ON a.ide_entidad = e.ide_entidad;
CREATE OR REPLACE VIEW view_nom_aporte_patronal_pension AS SELECT a.*, s.nom_seccion, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_pension, e.nom_tercero AS nom_entidad_pension FROM nom_aporte_patronal_pension a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_pension e ON a.ide_entidad = e.ide_entidad;
CREATE OR REPLACE VIEW view_nom_aporte_patronal_arp AS SELECT a.*, s.nom_seccion, s.ide_clase_nomina, e.nom_tercero, e.nit_tercero, e.cod_tercero, a.ide_entidad AS ide_entidad_arp, e.nom_tercero AS nom_entidad_arp FROM nom_aporte_patronal_arp a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion LEFT JOIN nom_entidad_aporte_arp e ON a.ide_entidad = e.ide_entidad;
CREATE OR REPLACE VIEW view_nom_aporte_parafiscal AS SELECT a.*, s.nom_seccion, s.ide_clase_nomina FROM nom_aporte_parafiscal a LEFT JOIN nom_nomina_seccion s ON a.ide_seccion = s.ide_seccion;

-- 008
-- 008_seguridad: installed-version row each program writes at start (mdiMenu_Load, ide_programa 16) and the
-- update check reads (frmActualizacion); columns as 007's Version.vb creates the table.
CREATE TABLE IF NOT EXISTS version (
  ide_programa INT NOT NULL PRIMARY KEY,
  nom_programa VARCHAR(200) NOT NULL,
  ver_instalada VARCHAR(7) NOT NULL,
  ruta VARCHAR(500) NULL,
  nom_exe VARCHAR(50) NULL,
  ruta_ftp VARCHAR(500) NULL,
  usuario_ftp VARCHAR(50) NULL,
  password_ftp VARCHAR(50) NULL,
  descargando VARCHAR(1) NULL
);

-- 009
-- 009_contabilidad: accounting, budget and NIIF tables and views (MariaDB dialect; loaded after schema.sql).
-- Columns follow the part's own SQL. Balances are computed from the voucher lines (view_con_encabezado_detalle).

ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS nit_alcalde VARCHAR(30) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS nom_alcalde VARCHAR(150) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS car_alcalde VARCHAR(100) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS nit_tesorero VARCHAR(30) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS nom_tesorero VARCHAR(150) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS car_tesorero VARCHAR(100) NOT NULL DEFAULT '';
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS cod_entidad VARCHAR(30) NOT NULL DEFAULT '';
CREATE TABLE IF NOT EXISTS version (
  ide_programa INT NOT NULL PRIMARY KEY,
  nom_programa VARCHAR(100),
  ver_instalada VARCHAR(30),
  ruta VARCHAR(500)
);
ALTER TABLE version ADD COLUMN IF NOT EXISTS ide_programa INT, ADD COLUMN IF NOT EXISTS nom_programa VARCHAR(100), ADD COLUMN IF NOT EXISTS ver_instalada VARCHAR(30), ADD COLUMN IF NOT EXISTS ruta VARCHAR(500);
-- Chart of accounts (one row per account and year), NIIF chart, their work copies and templates
CREATE TABLE IF NOT EXISTS contabilidad (
  ide_contabilidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anno_con INT NOT NULL,
  cod_cue VARCHAR(30) NOT NULL,
  nom_cue VARCHAR(200),
  cod_depende VARCHAR(30),
  niv_cuenta INT DEFAULT 0,
  nat_cue VARCHAR(1),
  tip_cuenta VARCHAR(1),
  rec_mov VARCHAR(1) DEFAULT 'N',
  aux_ter VARCHAR(1) DEFAULT 'N',
  pid_ter VARCHAR(1) DEFAULT 'N',
  pid_costo VARCHAR(1) DEFAULT 'N',
  cod_ter VARCHAR(30) DEFAULT '',
  deb_0 DECIMAL(18,2) DEFAULT 0, cre_0 DECIMAL(18,2) DEFAULT 0, sal_0 DECIMAL(18,2) DEFAULT 0,
  deb_ini DECIMAL(18,2) DEFAULT 0, cre_ini DECIMAL(18,2) DEFAULT 0,
  deb_0_niif DECIMAL(18,2) DEFAULT 0, cre_0_niif DECIMAL(18,2) DEFAULT 0, sal_0_niif DECIMAL(18,2) DEFAULT 0,
  cod_cue_niif VARCHAR(30) DEFAULT '',
  nom_cue_niif VARCHAR(200) DEFAULT '',
  cod_depende_niif VARCHAR(30) DEFAULT '',
  niif VARCHAR(1) DEFAULT 'N',
  tradicional VARCHAR(1) DEFAULT 'S',
  sal_corriente VARCHAR(1) DEFAULT 'S',
  cod_chip VARCHAR(30) DEFAULT '',
  KEY ix_contabilidad (anno_con, cod_cue)
);
ALTER TABLE contabilidad ADD COLUMN IF NOT EXISTS ide_contabilidad INT, ADD COLUMN IF NOT EXISTS anno_con INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_depende VARCHAR(30), ADD COLUMN IF NOT EXISTS niv_cuenta INT DEFAULT 0, ADD COLUMN IF NOT EXISTS nat_cue VARCHAR(1), ADD COLUMN IF NOT EXISTS tip_cuenta VARCHAR(1), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS aux_ter VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS pid_ter VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS pid_costo VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS deb_0 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_0 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_0 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_0_niif DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_0_niif DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_0_niif DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(200) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_depende_niif VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS niif VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS tradicional VARCHAR(1) DEFAULT 'S', ADD COLUMN IF NOT EXISTS sal_corriente VARCHAR(1) DEFAULT 'S', ADD COLUMN IF NOT EXISTS cod_chip VARCHAR(30) DEFAULT '';
-- the balances of the 14 periods (opening, 12 months, closing); the work copies below take the same columns, in the same
-- order, since the code copies rows with INSERT INTO ..._aux SELECT * FROM ...
ALTER TABLE contabilidad
  ADD COLUMN IF NOT EXISTS apr_ini DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS deb_13 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_14 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_13 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_14 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS sal_1 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_2 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_3 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS sal_4 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_5 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_6 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS sal_7 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_8 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_9 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS sal_10 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_11 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_12 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS sal_13 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_14 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS deb_1 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_2 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_3 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS deb_4 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_5 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_6 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS deb_7 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_8 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_9 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS deb_10 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_11 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_12 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_1 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_2 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_3 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_4 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_5 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_6 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_7 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_8 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_9 DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_10 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_11 DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_12 DECIMAL(18,2) DEFAULT 0;
CREATE TABLE IF NOT EXISTS contabilidad_aux LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad_niif_aux LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad_niif LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad1 LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad_niif_1 LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad_niif_2 LIKE contabilidad;
CREATE TABLE IF NOT EXISTS contabilidad_niif_3 LIKE contabilidad;
-- Voucher types (consecutive con_tmc per year)
CREATE TABLE IF NOT EXISTS con_tipo_movimiento (
  id_tmc INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anno INT,
  cod_tmc VARCHAR(10) NOT NULL,
  nom_tmc VARCHAR(100),
  des_tmc VARCHAR(200),
  con_tmc VARCHAR(20) DEFAULT '0',
  tradicional VARCHAR(1) DEFAULT 'S',
  niif VARCHAR(1) DEFAULT 'N',
  mov_niif VARCHAR(1) DEFAULT 'N'
);
ALTER TABLE con_tipo_movimiento ADD COLUMN IF NOT EXISTS id_tmc INT, ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tmc VARCHAR(100), ADD COLUMN IF NOT EXISTS des_tmc VARCHAR(200), ADD COLUMN IF NOT EXISTS con_tmc VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS tradicional VARCHAR(1) DEFAULT 'S', ADD COLUMN IF NOT EXISTS niif VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS mov_niif VARCHAR(1) DEFAULT 'N';
-- Voucher types are kept per year (anno, id_tmc): creating a new year copies them, so the code alone is no key
ALTER TABLE con_tipo_movimiento DROP INDEX IF EXISTS `PRIMARY`;
-- Vouchers: header and lines; the "1" pair holds the NIIF vouchers
CREATE TABLE IF NOT EXISTS con_encabezado_movimiento (
  id_enc INT NOT NULL PRIMARY KEY,
  num_enc VARCHAR(20),
  cod_tmc VARCHAR(10),
  id_tmc INT,
  fec_enc DATETIME,
  cod_ter VARCHAR(30),
  des_enc VARCHAR(500),
  num_doc VARCHAR(50),
  fec_doc DATETIME,
  vlr_doc DECIMAL(18,2) DEFAULT 0,
  deb_enc DECIMAL(18,2) DEFAULT 0,
  cre_enc DECIMAL(18,2) DEFAULT 0,
  cod_ret VARCHAR(20),
  ret_enc DECIMAL(18,2) DEFAULT 0,
  iva_enc DECIMAL(18,2) DEFAULT 0,
  otr_des DECIMAL(18,2) DEFAULT 0,
  obs_enc VARCHAR(500),
  num_orden_ingreso VARCHAR(20) DEFAULT '0',
  num_orden_egreso VARCHAR(20) DEFAULT '0',
  firma_elabora VARCHAR(150), cargo_elabora VARCHAR(150),
  firma_revisa VARCHAR(150), cargo_revisa VARCHAR(150),
  firma_aprueba VARCHAR(150), cargo_aprueba VARCHAR(150)
);
ALTER TABLE con_encabezado_movimiento ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS num_enc VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS id_tmc INT, ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_doc VARCHAR(50), ADD COLUMN IF NOT EXISTS fec_doc DATETIME, ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(20), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS otr_des DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_orden_ingreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS num_orden_egreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS firma_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_aprueba VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_aprueba VARCHAR(150), ADD COLUMN IF NOT EXISTS credito DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_encabezado_movimiento1 LIKE con_encabezado_movimiento;
ALTER TABLE con_encabezado_movimiento1 ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS num_enc VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS id_tmc INT, ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_doc VARCHAR(50), ADD COLUMN IF NOT EXISTS fec_doc DATETIME, ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(20), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS otr_des DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_orden_ingreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS num_orden_egreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS firma_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_aprueba VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_aprueba VARCHAR(150);
CREATE TABLE IF NOT EXISTS con_encabezado_movimiento_sal_ini LIKE con_encabezado_movimiento;
ALTER TABLE con_encabezado_movimiento_sal_ini ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS num_enc VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS id_tmc INT, ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_doc VARCHAR(50), ADD COLUMN IF NOT EXISTS fec_doc DATETIME, ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(20), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS otr_des DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS num_orden_ingreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS num_orden_egreso VARCHAR(20) DEFAULT '0', ADD COLUMN IF NOT EXISTS firma_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_elabora VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_revisa VARCHAR(150), ADD COLUMN IF NOT EXISTS firma_aprueba VARCHAR(150), ADD COLUMN IF NOT EXISTS cargo_aprueba VARCHAR(150);
CREATE TABLE IF NOT EXISTS con_detalle_movimiento (
  ide_det INT NOT NULL PRIMARY KEY,
  id_enc INT NOT NULL,
  item INT,
  cod_tmc VARCHAR(10),
  cod_ter VARCHAR(30) DEFAULT '',
  cod_cue VARCHAR(30),
  nom_cue VARCHAR(200),
  cod_cue_niif VARCHAR(30) DEFAULT '',
  nom_cue_niif VARCHAR(200) DEFAULT '',
  niif VARCHAR(1) DEFAULT 'N',
  des_det VARCHAR(500),
  cod_centro_costo VARCHAR(30) DEFAULT '',
  deb_det DECIMAL(18,2) DEFAULT 0,
  cre_det DECIMAL(18,2) DEFAULT 0,
  bas_gra DECIMAL(18,2) DEFAULT 0,
  cod_afe VARCHAR(10), num_afe VARCHAR(20),
  cod_pre VARCHAR(30), cod_equivalente VARCHAR(30),
  deb_pre DECIMAL(18,2) DEFAULT 0, cre_pre DECIMAL(18,2) DEFAULT 0,
  num_reg VARCHAR(20), reg_det VARCHAR(1) DEFAULT 'N',
  num_factura VARCHAR(30),
  cod_tipo VARCHAR(10) DEFAULT '', cod_concepto VARCHAR(10) DEFAULT '',
  año_conciliado INT DEFAULT 0, mes_conciliado INT DEFAULT 0,
  KEY ix_detalle_enc (id_enc)
);
ALTER TABLE con_detalle_movimiento ADD COLUMN IF NOT EXISTS ide_det INT, ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS item INT, ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(200) DEFAULT '', ADD COLUMN IF NOT EXISTS niif VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS des_det VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_afe VARCHAR(10), ADD COLUMN IF NOT EXISTS num_afe VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(30), ADD COLUMN IF NOT EXISTS deb_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS num_reg VARCHAR(20), ADD COLUMN IF NOT EXISTS reg_det VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS num_factura VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS año_conciliado INT DEFAULT 0, ADD COLUMN IF NOT EXISTS mes_conciliado INT DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_detalle_movimiento1 LIKE con_detalle_movimiento;
ALTER TABLE con_detalle_movimiento1 ADD COLUMN IF NOT EXISTS ide_det INT, ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS item INT, ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(200) DEFAULT '', ADD COLUMN IF NOT EXISTS niif VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS des_det VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_afe VARCHAR(10), ADD COLUMN IF NOT EXISTS num_afe VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(30), ADD COLUMN IF NOT EXISTS deb_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS num_reg VARCHAR(20), ADD COLUMN IF NOT EXISTS reg_det VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS num_factura VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS año_conciliado INT DEFAULT 0, ADD COLUMN IF NOT EXISTS mes_conciliado INT DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_detalle_movimiento_sal_ini LIKE con_detalle_movimiento;
ALTER TABLE con_detalle_movimiento_sal_ini ADD COLUMN IF NOT EXISTS ide_det INT, ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS item INT, ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(200) DEFAULT '', ADD COLUMN IF NOT EXISTS niif VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS des_det VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(30) DEFAULT '', ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_afe VARCHAR(10), ADD COLUMN IF NOT EXISTS num_afe VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_pre VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_equivalente VARCHAR(30), ADD COLUMN IF NOT EXISTS deb_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_pre DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS num_reg VARCHAR(20), ADD COLUMN IF NOT EXISTS reg_det VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS num_factura VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10) DEFAULT '', ADD COLUMN IF NOT EXISTS año_conciliado INT DEFAULT 0, ADD COLUMN IF NOT EXISTS mes_conciliado INT DEFAULT 0;
CREATE TABLE IF NOT EXISTS tercero (
  cod_ter VARCHAR(30) NOT NULL PRIMARY KEY,
  nit_ter VARCHAR(30),
  nom_ter VARCHAR(200),
  dir_ter VARCHAR(200), tel_ter VARCHAR(50), email VARCHAR(100),
  cla_ter VARCHAR(1) DEFAULT 'N',
  ide_tipo_identificacion VARCHAR(10), num_identificacion VARCHAR(30), dig_verificacion VARCHAR(2),
  pri_apellido VARCHAR(60), seg_apellido VARCHAR(60), pri_nombre VARCHAR(60), otr_nombre VARCHAR(60),
  cod_departamento VARCHAR(10), cod_municipio VARCHAR(10), cod_pais VARCHAR(10)
);
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS dir_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_ter VARCHAR(50), ADD COLUMN IF NOT EXISTS email VARCHAR(100), ADD COLUMN IF NOT EXISTS cla_ter VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS ide_tipo_identificacion VARCHAR(10), ADD COLUMN IF NOT EXISTS num_identificacion VARCHAR(30), ADD COLUMN IF NOT EXISTS dig_verificacion VARCHAR(2), ADD COLUMN IF NOT EXISTS pri_apellido VARCHAR(60), ADD COLUMN IF NOT EXISTS seg_apellido VARCHAR(60), ADD COLUMN IF NOT EXISTS pri_nombre VARCHAR(60), ADD COLUMN IF NOT EXISTS otr_nombre VARCHAR(60), ADD COLUMN IF NOT EXISTS cod_departamento VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_municipio VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_pais VARCHAR(10);
CREATE TABLE IF NOT EXISTS vendedor (
  ide_vendedor VARCHAR(20) NOT NULL PRIMARY KEY,
  nom_vendedor VARCHAR(150), dir_vendedor VARCHAR(200), tel_vendedor VARCHAR(50), ema_vendedor VARCHAR(100)
);
ALTER TABLE vendedor ADD COLUMN IF NOT EXISTS ide_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_vendedor VARCHAR(150), ADD COLUMN IF NOT EXISTS dir_vendedor VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_vendedor VARCHAR(50), ADD COLUMN IF NOT EXISTS ema_vendedor VARCHAR(100);
CREATE OR REPLACE VIEW view_con_encabezado_tipo_movimiento AS
  SELECT e.*, t.nom_tmc, t.des_tmc FROM con_encabezado_movimiento e LEFT JOIN con_tipo_movimiento t ON t.cod_tmc = e.cod_tmc AND t.anno = YEAR(e.fec_enc);
CREATE OR REPLACE VIEW view_con_enc_tipo_movimiento AS SELECT * FROM view_con_encabezado_tipo_movimiento;
CREATE OR REPLACE VIEW view_con_encabezado_tipo_movimiento1 AS
  SELECT e.*, t.nom_tmc, t.des_tmc FROM con_encabezado_movimiento1 e LEFT JOIN con_tipo_movimiento t ON t.cod_tmc = e.cod_tmc AND t.anno = YEAR(e.fec_enc);
-- A bank line with no third party gives '' (not NULL) for the third party's nit/name/address, as the cheque
-- window (frmChequesConciliacion) puts nom_ter into a text box; no reader of these columns tests them for NULL.
CREATE OR REPLACE VIEW view_con_encabezado_detalle AS
  SELECT e.id_enc, e.num_enc, e.cod_tmc, e.id_tmc, e.fec_enc, e.des_enc, e.num_doc, e.fec_doc, e.vlr_doc, e.deb_enc, e.cre_enc,
         e.cod_ret, e.ret_enc, e.iva_enc, e.otr_des, e.obs_enc, e.num_orden_ingreso, e.num_orden_egreso,
         d.ide_det, d.item, d.cod_ter, d.cod_cue, d.nom_cue, d.cod_cue_niif, d.nom_cue_niif, d.niif, d.des_det, d.des_det AS descripcion_detalle,
         d.cod_centro_costo, d.deb_det, d.cre_det, d.bas_gra, d.cod_afe, d.num_afe, d.cod_pre, d.deb_pre, d.cre_pre, d.num_reg, d.reg_det, d.num_factura,
         d.cod_tipo, d.cod_concepto, d.año_conciliado, d.mes_conciliado, COALESCE(t.nit_ter, '') AS nit_ter, COALESCE(t.nom_ter, '') AS nom_ter,
         COALESCE(t.dir_ter, '') AS dir_ter, tm.nom_tmc, tm.tradicional, e.debito, e.credito, d.cod_equivalente
  FROM con_encabezado_movimiento e INNER JOIN con_detalle_movimiento d ON d.id_enc = e.id_enc
       LEFT JOIN tercero t ON t.cod_ter = d.cod_ter LEFT JOIN con_tipo_movimiento tm ON tm.cod_tmc = e.cod_tmc AND tm.anno = YEAR(e.fec_enc);
CREATE OR REPLACE VIEW view_con_encabezado_detalle1 AS
  SELECT e.id_enc, e.num_enc, e.cod_tmc, e.id_tmc, e.fec_enc, e.des_enc, e.num_doc, e.fec_doc, e.vlr_doc, e.deb_enc, e.cre_enc,
         e.cod_ret, e.ret_enc, e.iva_enc, e.otr_des, e.obs_enc, e.num_orden_ingreso, e.num_orden_egreso,
         d.ide_det, d.item, d.cod_ter, d.cod_cue, d.nom_cue, d.cod_cue_niif, d.nom_cue_niif, d.niif, d.des_det, d.cod_centro_costo,
         d.deb_det, d.cre_det, d.bas_gra, d.cod_afe, d.num_afe, d.cod_pre, d.deb_pre, d.cre_pre, d.num_reg, d.reg_det, d.num_factura,
         d.cod_tipo, d.cod_concepto, d.año_conciliado, d.mes_conciliado, t.nit_ter, t.nom_ter, t.dir_ter, tm.nom_tmc, tm.tradicional
  FROM con_encabezado_movimiento1 e INNER JOIN con_detalle_movimiento1 d ON d.id_enc = e.id_enc
       LEFT JOIN tercero t ON t.cod_ter = d.cod_ter LEFT JOIN con_tipo_movimiento tm ON tm.cod_tmc = e.cod_tmc AND tm.anno = YEAR(e.fec_enc);
CREATE OR REPLACE VIEW view_con_encabezado_detalle_sal_ini AS
  SELECT e.id_enc, e.num_enc, e.cod_tmc, e.fec_enc, e.des_enc, e.obs_enc, e.cod_ret,
         d.ide_det, d.item, d.cod_ter, d.cod_cue, d.nom_cue, d.cod_cue_niif, d.nom_cue_niif, d.des_det, d.deb_det, d.cre_det,
         t.nit_ter, t.nom_ter
  FROM con_encabezado_movimiento_sal_ini e INNER JOIN con_detalle_movimiento_sal_ini d ON d.id_enc = e.id_enc
       LEFT JOIN tercero t ON t.cod_ter = d.cod_ter;
CREATE OR REPLACE VIEW view_con_encabezado_tercero AS
  SELECT e.*, t.nit_ter, t.nom_ter FROM con_encabezado_movimiento e LEFT JOIN tercero t ON t.cod_ter = e.cod_ter;
-- Receivables and payables
CREATE TABLE IF NOT EXISTS con_cartera_encabezado (
  ide_encabezado INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_tipo_movimiento VARCHAR(10), num_encabezado VARCHAR(20), fec_encabezado DATETIME, des_encabezado VARCHAR(500),
  for_pago VARCHAR(20), num_cuotas INT DEFAULT 0, vlr_por_pagar DECIMAL(18,2) DEFAULT 0, ide_vendedor VARCHAR(20), cod_ter VARCHAR(30)
);
ALTER TABLE con_cartera_encabezado ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS cod_tipo_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS des_encabezado VARCHAR(500), ADD COLUMN IF NOT EXISTS for_pago VARCHAR(20), ADD COLUMN IF NOT EXISTS num_cuotas INT DEFAULT 0, ADD COLUMN IF NOT EXISTS vlr_por_pagar DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS ide_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30);
CREATE TABLE IF NOT EXISTS con_cartera_detalle (
  ide_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ide_encabezado INT, num_movimiento VARCHAR(20), tip_movimiento VARCHAR(10), cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200),
  cod_tercero VARCHAR(30), num_cuota INT, fec_cuota DATETIME, vlr_cuota DECIMAL(18,2) DEFAULT 0, fec_abono DATETIME,
  vlr_abono DECIMAL(18,2) DEFAULT 0, des_detalle VARCHAR(500)
);
ALTER TABLE con_cartera_detalle ADD COLUMN IF NOT EXISTS ide_detalle INT, ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS num_movimiento VARCHAR(20), ADD COLUMN IF NOT EXISTS tip_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS num_cuota INT, ADD COLUMN IF NOT EXISTS fec_cuota DATETIME, ADD COLUMN IF NOT EXISTS vlr_cuota DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS fec_abono DATETIME, ADD COLUMN IF NOT EXISTS vlr_abono DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_detalle VARCHAR(500);
CREATE TABLE IF NOT EXISTS con_cartera_detalle1 LIKE con_cartera_detalle;
ALTER TABLE con_cartera_detalle1 ADD COLUMN IF NOT EXISTS ide_detalle INT, ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS num_movimiento VARCHAR(20), ADD COLUMN IF NOT EXISTS tip_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS num_cuota INT, ADD COLUMN IF NOT EXISTS fec_cuota DATETIME, ADD COLUMN IF NOT EXISTS vlr_cuota DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS fec_abono DATETIME, ADD COLUMN IF NOT EXISTS vlr_abono DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_detalle VARCHAR(500);
CREATE TABLE IF NOT EXISTS con_acreedor_encabezado LIKE con_cartera_encabezado;
ALTER TABLE con_acreedor_encabezado ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS cod_tipo_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS des_encabezado VARCHAR(500), ADD COLUMN IF NOT EXISTS for_pago VARCHAR(20), ADD COLUMN IF NOT EXISTS num_cuotas INT DEFAULT 0, ADD COLUMN IF NOT EXISTS vlr_por_pagar DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS ide_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30);
CREATE TABLE IF NOT EXISTS con_acreedor_detalle LIKE con_cartera_detalle;
ALTER TABLE con_acreedor_detalle ADD COLUMN IF NOT EXISTS ide_detalle INT, ADD COLUMN IF NOT EXISTS ide_encabezado INT, ADD COLUMN IF NOT EXISTS num_movimiento VARCHAR(20), ADD COLUMN IF NOT EXISTS tip_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS num_cuota INT, ADD COLUMN IF NOT EXISTS fec_cuota DATETIME, ADD COLUMN IF NOT EXISTS vlr_cuota DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS fec_abono DATETIME, ADD COLUMN IF NOT EXISTS vlr_abono DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS des_detalle VARCHAR(500);
-- CON-04/CON-18: in the receivables and payables views cod_tmc is the invoice's voucher type (the header's), as the invoice
-- list's delete and the statements' ORDER BY cod_tmc, num_encabezado, num_cuota read it; tip_movimiento and num_movimiento
-- of a line name the payment that made its abono (empty while unpaid).
CREATE OR REPLACE VIEW view_con_cartera_encabezado_detalle AS
  SELECT e.cod_tipo_movimiento, e.num_encabezado, e.fec_encabezado, e.des_encabezado, e.for_pago, e.num_cuotas, e.vlr_por_pagar,
         e.ide_vendedor, d.*, d.cod_tercero AS cod_ter, e.cod_tipo_movimiento AS cod_tmc, t.nit_ter, t.nom_ter
  FROM con_cartera_encabezado e INNER JOIN con_cartera_detalle d ON d.ide_encabezado = e.ide_encabezado
       LEFT JOIN tercero t ON t.cod_ter = d.cod_tercero;
CREATE OR REPLACE VIEW view_con_cartera_encabezado_detalle1 AS
  SELECT e.cod_tipo_movimiento, e.num_encabezado, e.fec_encabezado, e.des_encabezado, e.for_pago, e.num_cuotas, e.vlr_por_pagar,
         e.ide_vendedor, d.*, d.cod_tercero AS cod_ter, e.cod_tipo_movimiento AS cod_tmc, t.nit_ter, t.nom_ter
  FROM con_cartera_encabezado e INNER JOIN con_cartera_detalle1 d ON d.ide_encabezado = e.ide_encabezado
       LEFT JOIN tercero t ON t.cod_ter = d.cod_tercero;
CREATE OR REPLACE VIEW view_con_acreedor_encabezado_detalle AS
  SELECT e.cod_tipo_movimiento, e.num_encabezado, e.fec_encabezado, e.des_encabezado, e.for_pago, e.num_cuotas, e.vlr_por_pagar,
         d.*, d.cod_tercero AS cod_ter, e.cod_tipo_movimiento AS cod_tmc, t.nit_ter, t.nom_ter, YEAR(e.fec_encabezado) AS anno
  FROM con_acreedor_encabezado e INNER JOIN con_acreedor_detalle d ON d.ide_encabezado = e.ide_encabezado
       LEFT JOIN tercero t ON t.cod_ter = d.cod_tercero;
-- Closing, reconciliation, printing
CREATE TABLE IF NOT EXISTS con_periodo_cierre (
  ide_periodo INT NOT NULL PRIMARY KEY, fecha_inicial DATETIME, fecha_final DATETIME, fecha_cierre DATETIME,
  ide_usuario INT, nombre_computador VARCHAR(100), ip_computador VARCHAR(50)
);
ALTER TABLE con_periodo_cierre ADD COLUMN IF NOT EXISTS ide_periodo INT, ADD COLUMN IF NOT EXISTS fecha_inicial DATETIME, ADD COLUMN IF NOT EXISTS fecha_final DATETIME, ADD COLUMN IF NOT EXISTS fecha_cierre DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS nombre_computador VARCHAR(100), ADD COLUMN IF NOT EXISTS ip_computador VARCHAR(50);
CREATE TABLE IF NOT EXISTS con_conciliacion (
  ide_conciliacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anno_con INT, mes_con INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), cod_tmc VARCHAR(10), num_com VARCHAR(20), nro_che VARCHAR(30),
  fec_che DATETIME, fec_con DATETIME, ben_che VARCHAR(200), deb_che DECIMAL(18,2) DEFAULT 0, cre_che DECIMAL(18,2) DEFAULT 0,
  vlr_che DECIMAL(18,2) DEFAULT 0, sum_che DECIMAL(18,2) DEFAULT 0, sal_con DECIMAL(18,2) DEFAULT 0, sal_ext DECIMAL(18,2) DEFAULT 0
);
ALTER TABLE con_conciliacion ADD COLUMN IF NOT EXISTS ide_conciliacion INT, ADD COLUMN IF NOT EXISTS anno_con INT, ADD COLUMN IF NOT EXISTS mes_con INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS num_com VARCHAR(20), ADD COLUMN IF NOT EXISTS nro_che VARCHAR(30), ADD COLUMN IF NOT EXISTS fec_che DATETIME, ADD COLUMN IF NOT EXISTS fec_con DATETIME, ADD COLUMN IF NOT EXISTS ben_che VARCHAR(200), ADD COLUMN IF NOT EXISTS deb_che DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_che DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS vlr_che DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sum_che DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_con DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS sal_ext DECIMAL(18,2) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_conciliacion_cheque_mano (
  ide_cheque INT NOT NULL AUTO_INCREMENT PRIMARY KEY, reg_cheque VARCHAR(30), año_conciliado INT, mes_conciliado INT
);
ALTER TABLE con_conciliacion_cheque_mano ADD COLUMN IF NOT EXISTS ide_cheque INT, ADD COLUMN IF NOT EXISTS reg_cheque VARCHAR(30), ADD COLUMN IF NOT EXISTS año_conciliado INT, ADD COLUMN IF NOT EXISTS mes_conciliado INT;
-- CON-11: the cheques in hand the reconciliation lists with the ledger lines of the account (frmChequesConciliacion)
ALTER TABLE con_conciliacion_cheque_mano ADD COLUMN IF NOT EXISTS num_cheque VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_cheque DATETIME,
  ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(60), ADD COLUMN IF NOT EXISTS nom_tercero VARCHAR(500), ADD COLUMN IF NOT EXISTS num_comprobante VARCHAR(60),
  ADD COLUMN IF NOT EXISTS cod_comprobante VARCHAR(60), ADD COLUMN IF NOT EXISTS deb_comprobante DECIMAL(18,4) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS cre_comprobante DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_conciliacion_saldo_estracto (
  ide_saldo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, año_conciliacion INT, mes_conciliacion INT, cod_cuenta VARCHAR(30),
  nom_cuenta VARCHAR(200), fec_conciliacion DATETIME, sal_estracto DECIMAL(18,2) DEFAULT 0, mes_cerrado VARCHAR(1)
);
ALTER TABLE con_conciliacion_saldo_estracto ADD COLUMN IF NOT EXISTS ide_saldo INT, ADD COLUMN IF NOT EXISTS año_conciliacion INT, ADD COLUMN IF NOT EXISTS mes_conciliacion INT, ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS fec_conciliacion DATETIME, ADD COLUMN IF NOT EXISTS sal_estracto DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS mes_cerrado VARCHAR(1);
CREATE TABLE IF NOT EXISTS con_imprimir_movimiento (
  id_enc INT, num_enc VARCHAR(20), fec_enc DATETIME, des_enc VARCHAR(500), deb_enc DECIMAL(18,2), cre_enc DECIMAL(18,2),
  num_doc VARCHAR(50), vlr_doc DECIMAL(18,2), cod_ret VARCHAR(20), ret_enc DECIMAL(18,2), iva_enc DECIMAL(18,2), obs_enc VARCHAR(500),
  cod_cue VARCHAR(30), nom_cue VARCHAR(200), deb_det DECIMAL(18,2), cre_det DECIMAL(18,2), bas_gra DECIMAL(18,2), cod_ter VARCHAR(30),
  nit_ter VARCHAR(30), nom_ter VARCHAR(200), cod_tmc VARCHAR(10), nom_tmc VARCHAR(100), tot_let VARCHAR(500)
);
ALTER TABLE con_imprimir_movimiento ADD COLUMN IF NOT EXISTS id_enc INT, ADD COLUMN IF NOT EXISTS num_enc VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_enc DATETIME, ADD COLUMN IF NOT EXISTS des_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS deb_enc DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_enc DECIMAL(18,2), ADD COLUMN IF NOT EXISTS num_doc VARCHAR(50), ADD COLUMN IF NOT EXISTS vlr_doc DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(20), ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,2), ADD COLUMN IF NOT EXISTS iva_enc DECIMAL(18,2), ADD COLUMN IF NOT EXISTS obs_enc VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS deb_det DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_det DECIMAL(18,2), ADD COLUMN IF NOT EXISTS bas_gra DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tmc VARCHAR(100), ADD COLUMN IF NOT EXISTS tot_let VARCHAR(500);
CREATE TABLE IF NOT EXISTS con_cuenta_tratamiento_especial (
  cuenta_bancos VARCHAR(30), cuenta_cobrar VARCHAR(30), cuenta_pagar VARCHAR(30), cuenta_deudores VARCHAR(30),
  activo_disponible VARCHAR(30), iva_descontable VARCHAR(30), iva_generado VARCHAR(30), iva_retenemos VARCHAR(30),
  perdida_gastos VARCHAR(30), perdida_inflacion VARCHAR(30), perdida_patrimonio VARCHAR(30),
  utilidad_gastos VARCHAR(30), utilidad_inflacion VARCHAR(30), utilidad_patrimonio VARCHAR(30)
);
ALTER TABLE con_cuenta_tratamiento_especial ADD COLUMN IF NOT EXISTS cuenta_bancos VARCHAR(30), ADD COLUMN IF NOT EXISTS cuenta_cobrar VARCHAR(30), ADD COLUMN IF NOT EXISTS cuenta_pagar VARCHAR(30), ADD COLUMN IF NOT EXISTS cuenta_deudores VARCHAR(30), ADD COLUMN IF NOT EXISTS activo_disponible VARCHAR(30), ADD COLUMN IF NOT EXISTS iva_descontable VARCHAR(30), ADD COLUMN IF NOT EXISTS iva_generado VARCHAR(30), ADD COLUMN IF NOT EXISTS iva_retenemos VARCHAR(30), ADD COLUMN IF NOT EXISTS perdida_gastos VARCHAR(30), ADD COLUMN IF NOT EXISTS perdida_inflacion VARCHAR(30), ADD COLUMN IF NOT EXISTS perdida_patrimonio VARCHAR(30), ADD COLUMN IF NOT EXISTS utilidad_gastos VARCHAR(30), ADD COLUMN IF NOT EXISTS utilidad_inflacion VARCHAR(30), ADD COLUMN IF NOT EXISTS utilidad_patrimonio VARCHAR(30);
-- Report work tables
CREATE TABLE IF NOT EXISTS con_auxiliares (
  cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), nat_cuenta VARCHAR(1), cod_movimiento VARCHAR(10), num_encabezado VARCHAR(20),
  fec_encabezado DATETIME, des_movimiento VARCHAR(500), cod_tercero VARCHAR(30), nit_tercero VARCHAR(30), nom_tercero VARCHAR(200),
  deb_detalle DECIMAL(18,2), cre_detalle DECIMAL(18,2)
);
ALTER TABLE con_auxiliares ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS nat_cuenta VARCHAR(1), ADD COLUMN IF NOT EXISTS cod_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS des_movimiento VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nit_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_tercero VARCHAR(200), ADD COLUMN IF NOT EXISTS deb_detalle DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_detalle DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_auxiliar_tercero (
  cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), cod_movimiento VARCHAR(10), num_encabezado VARCHAR(20), fec_encabezado DATETIME,
  des_movimiento VARCHAR(500), cod_tercero VARCHAR(30), nit_tercero VARCHAR(30), nom_tercero VARCHAR(200), mes INT, nom_mes VARCHAR(20),
  debito DECIMAL(18,2), credito DECIMAL(18,2), deb_cuenta DECIMAL(18,2), deb_mes DECIMAL(18,2), deb_tercero DECIMAL(18,2),
  sal_debito DECIMAL(18,2), sal_credito DECIMAL(18,2)
);
ALTER TABLE con_auxiliar_tercero ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS num_encabezado VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_encabezado DATETIME, ADD COLUMN IF NOT EXISTS des_movimiento VARCHAR(500), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nit_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_tercero VARCHAR(200), ADD COLUMN IF NOT EXISTS mes INT, ADD COLUMN IF NOT EXISTS nom_mes VARCHAR(20), ADD COLUMN IF NOT EXISTS debito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS credito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS deb_cuenta DECIMAL(18,2), ADD COLUMN IF NOT EXISTS deb_mes DECIMAL(18,2), ADD COLUMN IF NOT EXISTS deb_tercero DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_debito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_credito DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_auxiliar_bancos (
  cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), cod_tercero VARCHAR(30), nom_tercero VARCHAR(200), cod_tipo_movimiento VARCHAR(10),
  nom_tipo_movimiento VARCHAR(100), num_comprobante VARCHAR(20), num_documento VARCHAR(50), fec_comprobante DATETIME,
  mov_debito DECIMAL(18,2), mov_credito DECIMAL(18,2), sal_inicial DECIMAL(18,2), sal_final DECIMAL(18,2)
);
ALTER TABLE con_auxiliar_bancos ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_tercero VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_tipo_movimiento VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tipo_movimiento VARCHAR(100), ADD COLUMN IF NOT EXISTS num_comprobante VARCHAR(20), ADD COLUMN IF NOT EXISTS num_documento VARCHAR(50), ADD COLUMN IF NOT EXISTS fec_comprobante DATETIME, ADD COLUMN IF NOT EXISTS mov_debito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_credito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_inicial DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_final DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_estado_caj_ban (
  cod_cue VARCHAR(30), nom_cue VARCHAR(200), fec_ini DATETIME, fec_fin DATETIME, sal_ant DECIMAL(18,2), mov_deb DECIMAL(18,2),
  mov_cre DECIMAL(18,2), sal_cue DECIMAL(18,2)
);
ALTER TABLE con_estado_caj_ban ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS fec_ini DATETIME, ADD COLUMN IF NOT EXISTS fec_fin DATETIME, ADD COLUMN IF NOT EXISTS sal_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_deb DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_cre DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_cue DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_balance_gral_res (
  anno INT, mes_bal INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), sal_cue DECIMAL(18,2), tot_act DECIMAL(18,2), tot_pas DECIMAL(18,2), tot_pat DECIMAL(18,2)
);
ALTER TABLE con_balance_gral_res ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mes_bal INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS sal_cue DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_act DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_pas DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_pat DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_balance_gral_com (
  anno INT, mes_bal INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), sal_cue DECIMAL(18,2), sal_ant DECIMAL(18,2), sum_valor DECIMAL(18,2),
  tot_act DECIMAL(18,2), tot_pas DECIMAL(18,2), tot_pat DECIMAL(18,2), act_ant DECIMAL(18,2), pas_ant DECIMAL(18,2), pat_ant DECIMAL(18,2)
);
ALTER TABLE con_balance_gral_com ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mes_bal INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS sal_cue DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sum_valor DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_act DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_pas DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tot_pat DECIMAL(18,2), ADD COLUMN IF NOT EXISTS act_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS pas_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS pat_ant DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_balance_gral_cua (anno INT, mes_bal INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), sal_cue DECIMAL(18,2));
ALTER TABLE con_balance_gral_cua ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mes_bal INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS sal_cue DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_balance_gral_mov (
  anno INT, mes_bal INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), sal_ant DECIMAL(18,2), mov_deb DECIMAL(18,2), mov_cre DECIMAL(18,2),
  sal_mes DECIMAL(18,2), sum_valor DECIMAL(18,2)
);
ALTER TABLE con_balance_gral_mov ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mes_bal INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS sal_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_deb DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_cre DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_mes DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sum_valor DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_libro_mayor_balances (
  ano_balance INT, mes_balance INT, cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), deb_inicial DECIMAL(18,2), cre_inicial DECIMAL(18,2),
  deb_movimiento DECIMAL(18,2), cre_movimiento DECIMAL(18,2), deb_nuevo DECIMAL(18,2), cre_nuevo DECIMAL(18,2), sum_valor DECIMAL(18,2)
);
ALTER TABLE con_libro_mayor_balances ADD COLUMN IF NOT EXISTS ano_balance INT, ADD COLUMN IF NOT EXISTS mes_balance INT, ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS deb_inicial DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_inicial DECIMAL(18,2), ADD COLUMN IF NOT EXISTS deb_movimiento DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_movimiento DECIMAL(18,2), ADD COLUMN IF NOT EXISTS deb_nuevo DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_nuevo DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sum_valor DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_libdiamayorizado (
  mes INT, cod_tmc VARCHAR(10), nom_tmc VARCHAR(100), cod_cue VARCHAR(30), nom_cue VARCHAR(200), deb_lib DECIMAL(18,2), cre_lib DECIMAL(18,2)
);
ALTER TABLE con_libdiamayorizado ADD COLUMN IF NOT EXISTS mes INT, ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tmc VARCHAR(100), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS deb_lib DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cre_lib DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_estado_pg (
  anno INT, mes_est INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), sal_ant DECIMAL(18,2), sal_cue DECIMAL(18,2),
  val_mes_ingreso DECIMAL(18,2), val_mes_gasto DECIMAL(18,2), val_saldo_ingreso DECIMAL(18,2), val_saldo_gasto DECIMAL(18,2)
);
ALTER TABLE con_estado_pg ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mes_est INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS sal_ant DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_cue DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_mes_ingreso DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_mes_gasto DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_saldo_ingreso DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_saldo_gasto DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_cgn_chip (
  año_reporte INT, mes_reporte INT, cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), cod_depende VARCHAR(30), cod_chip VARCHAR(30), nivel INT,
  sal_inicial DECIMAL(18,2), mov_debito DECIMAL(18,2), mov_credito DECIMAL(18,2), sal_final DECIMAL(18,2), sal_corriente VARCHAR(1),
  val_saldo_corriente DECIMAL(18,2), val_saldo_no_corriente DECIMAL(18,2), sum_valor DECIMAL(18,2)
);
ALTER TABLE con_cgn_chip ADD COLUMN IF NOT EXISTS año_reporte INT, ADD COLUMN IF NOT EXISTS mes_reporte INT, ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_depende VARCHAR(30), ADD COLUMN IF NOT EXISTS cod_chip VARCHAR(30), ADD COLUMN IF NOT EXISTS nivel INT, ADD COLUMN IF NOT EXISTS sal_inicial DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_debito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS mov_credito DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_final DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sal_corriente VARCHAR(1), ADD COLUMN IF NOT EXISTS val_saldo_corriente DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_saldo_no_corriente DECIMAL(18,2), ADD COLUMN IF NOT EXISTS sum_valor DECIMAL(18,2);
-- Taxes
CREATE TABLE IF NOT EXISTS con_retencion (
  anno_ret INT, cod_ret VARCHAR(20) NOT NULL, cod_cue VARCHAR(30), nom_cue VARCHAR(200), cod_cue_niif VARCHAR(30), nom_cue_niif VARCHAR(200),
  por_bas DECIMAL(18,4) DEFAULT 0, lim_inf DECIMAL(18,2) DEFAULT 0, por_apl DECIMAL(18,4) DEFAULT 0
);
ALTER TABLE con_retencion ADD COLUMN IF NOT EXISTS anno_ret INT, ADD COLUMN IF NOT EXISTS cod_ret VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cue_niif VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue_niif VARCHAR(200), ADD COLUMN IF NOT EXISTS por_bas DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS lim_inf DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS por_apl DECIMAL(18,4) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_impuesto_cree_tabla (
  cod_impuesto VARCHAR(20) NOT NULL PRIMARY KEY, nom_impuesto VARCHAR(150), por_tarifa DECIMAL(18,4) DEFAULT 0, cod_cuenta_contable VARCHAR(30)
);
ALTER TABLE con_impuesto_cree_tabla ADD COLUMN IF NOT EXISTS cod_impuesto VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_impuesto VARCHAR(150), ADD COLUMN IF NOT EXISTS por_tarifa DECIMAL(18,4) DEFAULT 0, ADD COLUMN IF NOT EXISTS cod_cuenta_contable VARCHAR(30);
CREATE TABLE IF NOT EXISTS con_certificado_retenciones (
  cod_tercero VARCHAR(30), nit_tercero VARCHAR(30), nom_tercero VARCHAR(200), cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200),
  bas_gravable DECIMAL(18,2), val_retencion DECIMAL(18,2)
);
ALTER TABLE con_certificado_retenciones ADD COLUMN IF NOT EXISTS cod_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nit_tercero VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_tercero VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cuenta VARCHAR(200), ADD COLUMN IF NOT EXISTS bas_gravable DECIMAL(18,2), ADD COLUMN IF NOT EXISTS val_retencion DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS con_exogena_concepto_dian (cod_concepto VARCHAR(10) NOT NULL PRIMARY KEY, nom_concepto VARCHAR(300), formato VARCHAR(10), cod_cuenta VARCHAR(30));
ALTER TABLE con_exogena_concepto_dian ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_concepto VARCHAR(300), ADD COLUMN IF NOT EXISTS formato VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_cuenta VARCHAR(30);
CREATE TABLE IF NOT EXISTS tipo_identificacion (ide_tipo_identificacion VARCHAR(10) NOT NULL PRIMARY KEY, nom_tipo_identificacion VARCHAR(100));
ALTER TABLE tipo_identificacion ADD COLUMN IF NOT EXISTS ide_tipo_identificacion VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tipo_identificacion VARCHAR(100);
CREATE OR REPLACE VIEW view_tercero_municipio AS SELECT t.*, '' AS nom_mun, '' AS nom_dep FROM tercero t;
-- Budget
CREATE TABLE IF NOT EXISTS presupuesto (
  ide_presupuesto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  anno_pre INT, cod_cue VARCHAR(30), nom_cue VARCHAR(200), cod_depende VARCHAR(30), niv_cuenta INT, nat_cue VARCHAR(1), tip_cuenta VARCHAR(1),
  rec_mov VARCHAR(1), tip_presupuesto VARCHAR(10), cla_presupuesto VARCHAR(10), apr_ini DECIMAL(18,2) DEFAULT 0,
  deb_ini DECIMAL(18,2) DEFAULT 0, cre_ini DECIMAL(18,2) DEFAULT 0
);
ALTER TABLE presupuesto ADD COLUMN IF NOT EXISTS ide_presupuesto INT, ADD COLUMN IF NOT EXISTS anno_pre INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_depende VARCHAR(30), ADD COLUMN IF NOT EXISTS niv_cuenta INT, ADD COLUMN IF NOT EXISTS nat_cue VARCHAR(1), ADD COLUMN IF NOT EXISTS tip_cuenta VARCHAR(1), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(1), ADD COLUMN IF NOT EXISTS tip_presupuesto VARCHAR(10), ADD COLUMN IF NOT EXISTS cla_presupuesto VARCHAR(10), ADD COLUMN IF NOT EXISTS apr_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_ini DECIMAL(18,2) DEFAULT 0;
CREATE TABLE IF NOT EXISTS presupuesto_aux LIKE presupuesto;
ALTER TABLE presupuesto_aux ADD COLUMN IF NOT EXISTS ide_presupuesto INT, ADD COLUMN IF NOT EXISTS anno_pre INT, ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200), ADD COLUMN IF NOT EXISTS cod_depende VARCHAR(30), ADD COLUMN IF NOT EXISTS niv_cuenta INT, ADD COLUMN IF NOT EXISTS nat_cue VARCHAR(1), ADD COLUMN IF NOT EXISTS tip_cuenta VARCHAR(1), ADD COLUMN IF NOT EXISTS rec_mov VARCHAR(1), ADD COLUMN IF NOT EXISTS tip_presupuesto VARCHAR(10), ADD COLUMN IF NOT EXISTS cla_presupuesto VARCHAR(10), ADD COLUMN IF NOT EXISTS apr_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS deb_ini DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_ini DECIMAL(18,2) DEFAULT 0;
-- NIIF catalogues
CREATE TABLE IF NOT EXISTS con_tipo_niif (cod_tipo VARCHAR(10) NOT NULL PRIMARY KEY, nom_tipo VARCHAR(150));
ALTER TABLE con_tipo_niif ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_tipo VARCHAR(150);
CREATE TABLE IF NOT EXISTS con_concepto_niif (
  cod_concepto VARCHAR(10) NOT NULL, cod_tipo VARCHAR(10) NOT NULL, nom_concepto VARCHAR(200), orden INT DEFAULT 0,
  formula VARCHAR(1) DEFAULT 'N', suma VARCHAR(1) DEFAULT 'N', cod_nota VARCHAR(100) DEFAULT '', val_enero DECIMAL(18,2) DEFAULT 0,
  PRIMARY KEY (cod_concepto, cod_tipo)
);
ALTER TABLE con_concepto_niif ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_concepto VARCHAR(200), ADD COLUMN IF NOT EXISTS orden INT DEFAULT 0, ADD COLUMN IF NOT EXISTS formula VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS suma VARCHAR(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS cod_nota VARCHAR(100) DEFAULT '', ADD COLUMN IF NOT EXISTS val_enero DECIMAL(18,2) DEFAULT 0;
CREATE TABLE IF NOT EXISTS con_concepto_cuenta_niif (cod_concepto VARCHAR(10), cod_tipo VARCHAR(10), cod_cue VARCHAR(30), nom_cue VARCHAR(200));
ALTER TABLE con_concepto_cuenta_niif ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_cue VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_cue VARCHAR(200);
CREATE TABLE IF NOT EXISTS con_seccion_niif (cod_seccion VARCHAR(10) NOT NULL PRIMARY KEY, nom_seccion VARCHAR(200));
ALTER TABLE con_seccion_niif ADD COLUMN IF NOT EXISTS cod_seccion VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_seccion VARCHAR(200);
CREATE TABLE IF NOT EXISTS con_politicas_niif (
  cod_politica VARCHAR(10) NOT NULL PRIMARY KEY, cod_seccion VARCHAR(10), anno INT, politica VARCHAR(300), objetivo TEXT, alcance TEXT,
  responsabilidad TEXT, normas TEXT, definicion TEXT, reconocimiento TEXT, medicion TEXT, otro TEXT
);
ALTER TABLE con_politicas_niif ADD COLUMN IF NOT EXISTS cod_politica VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_seccion VARCHAR(10), ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS politica VARCHAR(300), ADD COLUMN IF NOT EXISTS objetivo TEXT, ADD COLUMN IF NOT EXISTS alcance TEXT, ADD COLUMN IF NOT EXISTS responsabilidad TEXT, ADD COLUMN IF NOT EXISTS normas TEXT, ADD COLUMN IF NOT EXISTS definicion TEXT, ADD COLUMN IF NOT EXISTS reconocimiento TEXT, ADD COLUMN IF NOT EXISTS medicion TEXT, ADD COLUMN IF NOT EXISTS otro TEXT;
CREATE TABLE IF NOT EXISTS con_politicas_seccion_niif (cod_politica_seccion VARCHAR(10), cod_politica VARCHAR(10), cod_seccion VARCHAR(10));
ALTER TABLE con_politicas_seccion_niif ADD COLUMN IF NOT EXISTS cod_politica_seccion VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_politica VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_seccion VARCHAR(10);
CREATE TABLE IF NOT EXISTS con_revelaciones_niif (
  cod_nota VARCHAR(20) NOT NULL, nota TEXT, cod_concepto VARCHAR(10), cod_tipo VARCHAR(10), anno INT, principal VARCHAR(1), mostrar VARCHAR(1)
);
ALTER TABLE con_revelaciones_niif ADD COLUMN IF NOT EXISTS cod_nota VARCHAR(20), ADD COLUMN IF NOT EXISTS nota TEXT, ADD COLUMN IF NOT EXISTS cod_concepto VARCHAR(10), ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(10), ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS principal VARCHAR(1), ADD COLUMN IF NOT EXISTS mostrar VARCHAR(1);
CREATE TABLE IF NOT EXISTS con_periodo_deterioro (
  anno_ret INT, cod_periodo VARCHAR(10) NOT NULL, dia_inicial INT, dia_final INT, top_porcentaje DECIMAL(18,4), tasa_efectiva DECIMAL(18,4)
);
ALTER TABLE con_periodo_deterioro ADD COLUMN IF NOT EXISTS anno_ret INT, ADD COLUMN IF NOT EXISTS cod_periodo VARCHAR(10), ADD COLUMN IF NOT EXISTS dia_inicial INT, ADD COLUMN IF NOT EXISTS dia_final INT, ADD COLUMN IF NOT EXISTS top_porcentaje DECIMAL(18,4), ADD COLUMN IF NOT EXISTS tasa_efectiva DECIMAL(18,4);
-- Balanced scorecard
CREATE TABLE IF NOT EXISTS graficas (
  cod_informe VARCHAR(20) NOT NULL PRIMARY KEY, nom_informe VARCHAR(200), val_informe DECIMAL(18,2) DEFAULT 0, detalle VARCHAR(500),
  base_enero VARCHAR(20), meta_enero VARCHAR(20), base_febrero VARCHAR(20), meta_febrero VARCHAR(20), base_marzo VARCHAR(20), meta_marzo VARCHAR(20),
  base_abril VARCHAR(20), meta_abril VARCHAR(20), base_mayo VARCHAR(20), meta_mayo VARCHAR(20), base_junio VARCHAR(20), meta_junio VARCHAR(20),
  base_julio VARCHAR(20), meta_julio VARCHAR(20), base_agosto VARCHAR(20), meta_agosto VARCHAR(20), base_septiembre VARCHAR(20),
  meta_septiembre VARCHAR(20), base_octubre VARCHAR(20), meta_octubre VARCHAR(20), base_noviembre VARCHAR(20), meta_noviembre VARCHAR(20),
  base_diciembre VARCHAR(20), meta_diciembre VARCHAR(20)
);
ALTER TABLE graficas ADD COLUMN IF NOT EXISTS cod_informe VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_informe VARCHAR(200), ADD COLUMN IF NOT EXISTS val_informe DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS detalle VARCHAR(500), ADD COLUMN IF NOT EXISTS base_enero VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_enero VARCHAR(20), ADD COLUMN IF NOT EXISTS base_febrero VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_febrero VARCHAR(20), ADD COLUMN IF NOT EXISTS base_marzo VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_marzo VARCHAR(20), ADD COLUMN IF NOT EXISTS base_abril VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_abril VARCHAR(20), ADD COLUMN IF NOT EXISTS base_mayo VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_mayo VARCHAR(20), ADD COLUMN IF NOT EXISTS base_junio VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_junio VARCHAR(20), ADD COLUMN IF NOT EXISTS base_julio VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_julio VARCHAR(20), ADD COLUMN IF NOT EXISTS base_agosto VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_agosto VARCHAR(20), ADD COLUMN IF NOT EXISTS base_septiembre VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_septiembre VARCHAR(20), ADD COLUMN IF NOT EXISTS base_octubre VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_octubre VARCHAR(20), ADD COLUMN IF NOT EXISTS base_noviembre VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_noviembre VARCHAR(20), ADD COLUMN IF NOT EXISTS base_diciembre VARCHAR(20), ADD COLUMN IF NOT EXISTS meta_diciembre VARCHAR(20);
CREATE TABLE IF NOT EXISTS estrategias (
  cod_estrategias VARCHAR(20) NOT NULL PRIMARY KEY, nom_estrategias VARCHAR(200), det_estrategias VARCHAR(500),
  nom_tactica1 VARCHAR(200), nom_tactica2 VARCHAR(200), nom_tactica3 VARCHAR(200), nom_tactica4 VARCHAR(200), nom_tactica5 VARCHAR(200)
);
ALTER TABLE estrategias ADD COLUMN IF NOT EXISTS cod_estrategias VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_estrategias VARCHAR(200), ADD COLUMN IF NOT EXISTS det_estrategias VARCHAR(500), ADD COLUMN IF NOT EXISTS nom_tactica1 VARCHAR(200), ADD COLUMN IF NOT EXISTS nom_tactica2 VARCHAR(200), ADD COLUMN IF NOT EXISTS nom_tactica3 VARCHAR(200), ADD COLUMN IF NOT EXISTS nom_tactica4 VARCHAR(200), ADD COLUMN IF NOT EXISTS nom_tactica5 VARCHAR(200);
CREATE TABLE IF NOT EXISTS tacticas (cod_tactica VARCHAR(20) NOT NULL PRIMARY KEY, nom_estrategias VARCHAR(200), nom_tactica VARCHAR(200), det_tactica VARCHAR(500));
ALTER TABLE tacticas ADD COLUMN IF NOT EXISTS cod_tactica VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_estrategias VARCHAR(200), ADD COLUMN IF NOT EXISTS nom_tactica VARCHAR(200), ADD COLUMN IF NOT EXISTS det_tactica VARCHAR(500);
CREATE TABLE IF NOT EXISTS mision (anno INT NOT NULL PRIMARY KEY, mision TEXT, vision TEXT, valores TEXT);
ALTER TABLE mision ADD COLUMN IF NOT EXISTS anno INT, ADD COLUMN IF NOT EXISTS mision TEXT, ADD COLUMN IF NOT EXISTS vision TEXT, ADD COLUMN IF NOT EXISTS valores TEXT;
-- Columns the report and balance code writes that the tables above (or other parts' definitions) lack
ALTER TABLE con_auxiliares ADD COLUMN IF NOT EXISTS sal_inicial DECIMAL(18,2) DEFAULT 0;
ALTER TABLE con_auxiliar_tercero ADD COLUMN IF NOT EXISTS cre_cuenta DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_tercero DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS cre_mes DECIMAL(18,2) DEFAULT 0,
  ADD COLUMN IF NOT EXISTS nat_cuenta VARCHAR(1);
ALTER TABLE con_libdiamayorizado ADD COLUMN IF NOT EXISTS anno INT;
ALTER TABLE graficas ADD COLUMN IF NOT EXISTS porcentaje DECIMAL(18,2) DEFAULT 0, ADD COLUMN IF NOT EXISTS responsable VARCHAR(150);
-- CON-32: the indicator editor (frmgraficasRegistro1) reads graficas.tipo ('M' locks the monthly figures).
ALTER TABLE graficas ADD COLUMN IF NOT EXISTS tipo VARCHAR(1) DEFAULT '';
-- Work copies of the charts with the balances of the 14 periods (opening, 12 months, closing)

CREATE TABLE IF NOT EXISTS bsc (
  datos_sys VARCHAR(20) NOT NULL, ano INT NOT NULL,
  base_enero VARCHAR(20), valor_enero VARCHAR(20), base_febrero VARCHAR(20), valor_febrero VARCHAR(20), base_marzo VARCHAR(20), valor_marzo VARCHAR(20),
  base_abril VARCHAR(20), valor_abril VARCHAR(20), base_mayo VARCHAR(20), valor_mayo VARCHAR(20), base_junio VARCHAR(20), valor_junio VARCHAR(20),
  base_julio VARCHAR(20), valor_julio VARCHAR(20), base_agosto VARCHAR(20), valor_agosto VARCHAR(20), base_septiembre VARCHAR(20), valor_septiembre VARCHAR(20),
  base_octubre VARCHAR(20), valor_octubre VARCHAR(20), base_noviembre VARCHAR(20), valor_noviembre VARCHAR(20), base_diciembre VARCHAR(20), valor_diciembre VARCHAR(20),
  PRIMARY KEY (datos_sys, ano)
);
-- The program writes cod_ter = '' for accounts without a third party and reads it back as a string (the year-end
-- carry-forward, the balances): rows seeded without it get ''.
ALTER TABLE contabilidad ALTER COLUMN cod_ter SET DEFAULT '';

-- CON-22: the working table of the payments-and-withholdings listing (frmInformacionExogena, "Pagos o abonos en cuenta").
CREATE TABLE IF NOT EXISTS con_informacion_exogena (
  ide_informacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_cuenta VARCHAR(30), nom_cuenta VARCHAR(200), cod_concepto VARCHAR(10) DEFAULT '', cod_tipo_identificacion VARCHAR(5) DEFAULT '',
  num_identificacion VARCHAR(30) DEFAULT '', dig_verificacion VARCHAR(2) DEFAULT '', cod_tercero VARCHAR(30), nit_tercero VARCHAR(30),
  nom_tercero VARCHAR(200), pri_apellido VARCHAR(60) DEFAULT '', seg_apellido VARCHAR(60) DEFAULT '', pri_nombre VARCHAR(60) DEFAULT '',
  otr_nombre VARCHAR(60) DEFAULT '', razon_social VARCHAR(200) DEFAULT '', dir_tercero VARCHAR(200) DEFAULT '', cod_departamento VARCHAR(10) DEFAULT '',
  cod_municipio VARCHAR(10) DEFAULT '', cod_pais VARCHAR(10) DEFAULT '', pago_abono_no_deducible DECIMAL(18,2) DEFAULT 0,
  valor_retenido DECIMAL(18,2) DEFAULT 0, ret_practicada DECIMAL(18,2) DEFAULT 0, ret_regimen_comun DECIMAL(18,2) DEFAULT 0,
  num_comprobante VARCHAR(20) DEFAULT ''
);
-- 010
-- 010_valviza (invoicing): tables and views its jobs read and write. MariaDB dialect; loaded after schema.sql and
-- the fragments of the parts before it. Shared tables another part may define get their columns by ADD COLUMN IF NOT EXISTS.
-- Columns are those of the part's own SQL (INSERT/UPDATE lists, the joins, the grids and the typed DataSet DS).

-- The company row the main form reads (DatosEntidad) and the e-invoicing settings (urldian2 = the API's address);
-- the seeded company discharges stock on remissions (des_inventario 'S')
ALTER TABLE configuracion ADD COLUMN IF NOT EXISTS cod_entidad VARCHAR(10), ADD COLUMN IF NOT EXISTS fax_entidad VARCHAR(50),
  ADD COLUMN IF NOT EXISTS dir_entidad VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_entidad VARCHAR(50), ADD COLUMN IF NOT EXISTS correo VARCHAR(100),
  ADD COLUMN IF NOT EXISTS urldian1 VARCHAR(250), ADD COLUMN IF NOT EXISTS urldian2 VARCHAR(250), ADD COLUMN IF NOT EXISTS token VARCHAR(250),
  ADD COLUMN IF NOT EXISTS prefijo VARCHAR(10), ADD COLUMN IF NOT EXISTS prefijop VARCHAR(10), ADD COLUMN IF NOT EXISTS prefijod VARCHAR(10),
  ADD COLUMN IF NOT EXISTS numeracion VARCHAR(50), ADD COLUMN IF NOT EXISTS ide_setpruebas VARCHAR(100),
  ADD COLUMN IF NOT EXISTS ide_setpruebaspos VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_setpruebasni VARCHAR(100),
  ADD COLUMN IF NOT EXISTS ide_software VARCHAR(100), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250),
  ADD COLUMN IF NOT EXISTS resolucion_valviza VARCHAR(250), ADD COLUMN IF NOT EXISTS resolucion_facturaciond VARCHAR(250),
  ADD COLUMN IF NOT EXISTS des_inventario VARCHAR(1), ADD COLUMN IF NOT EXISTS dian VARCHAR(1);
CREATE TABLE IF NOT EXISTS municipalities (id INT NOT NULL PRIMARY KEY, department_id INT, name VARCHAR(100), code VARCHAR(10));
-- Customers (tercero cod_tipo 'C'); loyalty points are kept in tercero.cod_dependencia
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS cod_dependencia VARCHAR(20), ADD COLUMN IF NOT EXISTS fax_tercero VARCHAR(50),
  ADD COLUMN IF NOT EXISTS tip_personal VARCHAR(20);
CREATE OR REPLACE VIEW view_tercero_cliente AS
  SELECT t.cod_ter, t.nit_ter, t.nom_ter, t.rep_legal, t.cla_ter, t.dir_ter, t.tel_ter, t.email, t.cod_tipo, t.sex_tercero,
         t.est_tercero, t.fec_ingreso, t.fax_tercero, t.ide_mun, m.nom_mun AS ciudad, m.cod_mun, m.nom_mun, d.cod_dep, d.nom_dep,
         t.cod_dependencia
  FROM tercero t LEFT JOIN municipio m ON t.ide_mun = m.ide_mun LEFT JOIN departamento d ON m.cod_dep = d.cod_dep;
-- Bonuses paid with loyalty points
CREATE TABLE IF NOT EXISTS alm_bonos (cod_bono VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE alm_bonos ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(30), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200),
  ADD COLUMN IF NOT EXISTS rep_legal VARCHAR(200), ADD COLUMN IF NOT EXISTS dir_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_ter VARCHAR(50),
  ADD COLUMN IF NOT EXISTS email VARCHAR(100), ADD COLUMN IF NOT EXISTS est_bono VARCHAR(1), ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME,
  ADD COLUMN IF NOT EXISTS valor_puntos DECIMAL(18,2), ADD COLUMN IF NOT EXISTS valor DECIMAL(18,2), ADD COLUMN IF NOT EXISTS tipo_bono VARCHAR(50),
  ADD COLUMN IF NOT EXISTS fax_tercero VARCHAR(50);
-- Counters of the documents
ALTER TABLE alm_configuracion ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(60), ADD COLUMN IF NOT EXISTS num_remision VARCHAR(60),
  ADD COLUMN IF NOT EXISTS num_soporte VARCHAR(60), ADD COLUMN IF NOT EXISTS num_nomina VARCHAR(60), ADD COLUMN IF NOT EXISTS num_nominanota VARCHAR(60);
-- Articles the documents name (alm_articulo is 003's; the customer column is written by "Actualizar clientes")
ALTER TABLE alm_articulo ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20), ADD COLUMN IF NOT EXISTS nit_cliente VARCHAR(200),
  ADD COLUMN IF NOT EXISTS nom_cliente VARCHAR(200), ADD COLUMN IF NOT EXISTS rep_legal VARCHAR(200);
CREATE TABLE IF NOT EXISTS tra_marca (cod_marca VARCHAR(60) NOT NULL PRIMARY KEY, nom_marca VARCHAR(200));
-- A service's links (frmServicioRegistro) name no NIIF accounts; the sales order compares them as text
ALTER TABLE alm_articulo_orden_egreso_tipo_contabilidad ALTER COLUMN debito_codigo_niif SET DEFAULT '', ALTER COLUMN debito_cuenta_niif SET DEFAULT '',
  ALTER COLUMN credito_codigo_niif SET DEFAULT '', ALTER COLUMN credito_cuenta_niif SET DEFAULT '', ALTER COLUMN codigo_cuenta_iva_niif SET DEFAULT '',
  ALTER COLUMN nombre_cuenta_iva_niif SET DEFAULT '', ALTER COLUMN codigo_cuenta_costo_niif SET DEFAULT '', ALTER COLUMN nombre_cuenta_costo_niif SET DEFAULT '',
  ALTER COLUMN codigo_cuenta_desc_niif SET DEFAULT '', ALTER COLUMN nombre_cuenta_desc_niif SET DEFAULT '';
-- Quotes and sales orders
CREATE TABLE IF NOT EXISTS alm_cotizacion_encabezado (num_cotizacion VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE alm_cotizacion_encabezado ADD COLUMN IF NOT EXISTS fec_cotizacion DATETIME, ADD COLUMN IF NOT EXISTS vig_cotizacion VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS for_pago VARCHAR(2),
  ADD COLUMN IF NOT EXISTS dia_credito VARCHAR(10), ADD COLUMN IF NOT EXISTS tie_entrega VARCHAR(10), ADD COLUMN IF NOT EXISTS det_cotizacion VARCHAR(500),
  ADD COLUMN IF NOT EXISTS ide_usuario INT, ADD COLUMN IF NOT EXISTS obs_tiempo_entrega VARCHAR(500), ADD COLUMN IF NOT EXISTS est_cotizacion VARCHAR(1);
CREATE TABLE IF NOT EXISTS alm_cotizacion_detalle (ide_cotizacion_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_cotizacion_detalle ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60),
  ADD COLUMN IF NOT EXISTS can_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS est_cotizacion VARCHAR(1);
CREATE OR REPLACE VIEW view_alm_cotizacion AS
  SELECT e.num_cotizacion, e.fec_cotizacion, e.vig_cotizacion, e.for_pago, e.dia_credito, e.tie_entrega, e.det_cotizacion, e.obs_tiempo_entrega,
         e.ide_usuario, u.nom_usuario, u.nom_completo, e.cod_ter_cliente, c.nit_ter AS nit_cliente, c.nom_ter AS nom_cliente, c.rep_legal,
         c.dir_ter AS dir_cliente, c.tel_ter AS tel_cliente, c.ide_mun, m.nom_mun, e.cod_ter_vendedor, v.nit_ter AS nit_vendedor,
         v.nom_ter AS nom_vendedor, m.cod_dep, dp.nom_dep, d.cod_articulo, d.can_articulo, d.val_articulo, d.iva_articulo, d.des_articulo,
         d.descripcion, e.est_cotizacion, a.nom_articulo, a.cod_presentacion, a.car_articulo, a.acc_articulo, a.cod_unidad_medida,
         a.can_articulo AS existencias, a.val_promedio, a.pre_articulo, a.cod_subgrupo, a.cod_modelo, a.cod_referencia, a.cod_marca, a.cod_linea,
         a.top_minimo, a.top_maximo, a.iva_articulo AS ivaarticulo, p.nom_presentacion, um.nom_unidad_medida, sg.nom_subgrupo, sg.cod_grupo,
         g.nom_grupo, NULL AS nom_modelo, NULL AS nom_referencia, mc.nom_marca, NULL AS nom_linea
  FROM alm_cotizacion_encabezado e INNER JOIN alm_cotizacion_detalle d ON e.num_cotizacion = d.num_cotizacion
       LEFT JOIN tercero c ON e.cod_ter_cliente = c.cod_ter LEFT JOIN tercero v ON e.cod_ter_vendedor = v.cod_ter
       LEFT JOIN seg_usuario u ON e.ide_usuario = u.ide_usuario LEFT JOIN municipio m ON c.ide_mun = m.ide_mun
       LEFT JOIN departamento dp ON m.cod_dep = dp.cod_dep LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo
       LEFT JOIN presentacion p ON a.cod_presentacion = p.cod_presentacion LEFT JOIN unidad_medida um ON a.cod_unidad_medida = um.cod_unidad_medida
       LEFT JOIN alm_subgrupo sg ON a.cod_subgrupo = sg.cod_subgrupo LEFT JOIN alm_grupo g ON sg.cod_grupo = g.cod_grupo
       LEFT JOIN alm_marca mc ON a.cod_marca = mc.cod_marca;
-- Remissions
CREATE TABLE IF NOT EXISTS alm_remision_encabezado (num_remision VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE alm_remision_encabezado ADD COLUMN IF NOT EXISTS fec_remision DATETIME, ADD COLUMN IF NOT EXISTS num_factura VARCHAR(20),
  ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20),
  ADD COLUMN IF NOT EXISTS det_remision VARCHAR(500), ADD COLUMN IF NOT EXISTS tip_remision VARCHAR(2), ADD COLUMN IF NOT EXISTS ide_usuario INT;
CREATE TABLE IF NOT EXISTS alm_remision_detalle (ide_remision_detalle INT NOT NULL AUTO_INCREMENT PRIMARY KEY);
ALTER TABLE alm_remision_detalle ADD COLUMN IF NOT EXISTS num_remision VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_articulo VARCHAR(60),
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS can_solicitada DECIMAL(18,4), ADD COLUMN IF NOT EXISTS can_atendida DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS val_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4);
CREATE OR REPLACE VIEW view_alm_remision AS
  SELECT e.num_remision, e.fec_remision, e.num_factura, e.num_cotizacion, e.cod_ter_cliente, e.cod_ter_vendedor, e.det_remision, e.tip_remision,
         e.ide_usuario, d.cod_articulo, d.descripcion, d.can_solicitada, d.can_atendida, d.val_articulo, d.iva_articulo, d.des_articulo,
         u.nom_usuario, u.nom_completo, c.nit_ter AS nit_cliente, c.nom_ter AS nom_cliente, c.rep_legal, c.dir_ter, c.tel_ter, c.email, c.ide_mun,
         m.nom_mun, v.nit_ter AS nit_vendedor, v.nom_ter AS nom_vendedor, m.cod_dep, dp.nom_dep, a.nom_articulo, a.cod_presentacion,
         a.car_articulo, a.acc_articulo, a.cod_unidad_medida, a.can_articulo AS existencias, a.val_promedio, a.pre_articulo, a.cod_subgrupo,
         a.cod_modelo, a.cod_referencia, a.cod_marca, a.cod_linea, a.top_minimo, a.top_maximo, a.iva_articulo AS ivaarticulo, p.nom_presentacion,
         um.nom_unidad_medida, sg.nom_subgrupo, sg.cod_grupo, g.nom_grupo, NULL AS nom_modelo, NULL AS nom_referencia, mc.nom_marca, NULL AS nom_linea
  FROM alm_remision_encabezado e INNER JOIN alm_remision_detalle d ON e.num_remision = d.num_remision
       LEFT JOIN tercero c ON e.cod_ter_cliente = c.cod_ter LEFT JOIN tercero v ON e.cod_ter_vendedor = v.cod_ter
       LEFT JOIN seg_usuario u ON e.ide_usuario = u.ide_usuario LEFT JOIN municipio m ON c.ide_mun = m.ide_mun
       LEFT JOIN departamento dp ON m.cod_dep = dp.cod_dep LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo
       LEFT JOIN presentacion p ON a.cod_presentacion = p.cod_presentacion LEFT JOIN unidad_medida um ON a.cod_unidad_medida = um.cod_unidad_medida
       LEFT JOIN alm_subgrupo sg ON a.cod_subgrupo = sg.cod_subgrupo LEFT JOIN alm_grupo g ON sg.cod_grupo = g.cod_grupo
       LEFT JOIN alm_marca mc ON a.cod_marca = mc.cod_marca;
-- Invoices (written by a form this part lacks; read, voided, reported and sent to the DIAN here), and the hidden second set
ALTER TABLE alm_factura_encabezado ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME, ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS for_pago VARCHAR(2), ADD COLUMN IF NOT EXISTS dia_credito INT,
  ADD COLUMN IF NOT EXISTS tie_entrega INT, ADD COLUMN IF NOT EXISTS det_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250),
  ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20), ADD COLUMN IF NOT EXISTS est_factura VARCHAR(1), ADD COLUMN IF NOT EXISTS obs_anulacion_factura VARCHAR(500),
  ADD COLUMN IF NOT EXISTS fec_anulacion_factura DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario_anulacion INT, ADD COLUMN IF NOT EXISTS ide_usuario INT,
  ADD COLUMN IF NOT EXISTS valor_letras VARCHAR(500), ADD COLUMN IF NOT EXISTS cancelada VARCHAR(1), ADD COLUMN IF NOT EXISTS cufe VARCHAR(250),
  ADD COLUMN IF NOT EXISTS enviodian VARCHAR(1), ADD COLUMN IF NOT EXISTS archivodian VARCHAR(250);
ALTER TABLE alm_factura_encabezado1 ADD COLUMN IF NOT EXISTS num_factura VARCHAR(60), ADD COLUMN IF NOT EXISTS fec_factura DATETIME,
  ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS fec_vencimiento DATETIME, ADD COLUMN IF NOT EXISTS cod_ter_cliente VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_ter_vendedor VARCHAR(20), ADD COLUMN IF NOT EXISTS for_pago VARCHAR(2), ADD COLUMN IF NOT EXISTS dia_credito INT,
  ADD COLUMN IF NOT EXISTS tie_entrega INT, ADD COLUMN IF NOT EXISTS det_factura VARCHAR(500), ADD COLUMN IF NOT EXISTS resolucion_facturacion VARCHAR(250),
  ADD COLUMN IF NOT EXISTS num_cotizacion VARCHAR(20), ADD COLUMN IF NOT EXISTS est_factura VARCHAR(1), ADD COLUMN IF NOT EXISTS obs_anulacion_factura VARCHAR(500),
  ADD COLUMN IF NOT EXISTS fec_anulacion_factura DATETIME, ADD COLUMN IF NOT EXISTS ide_usuario_anulacion INT, ADD COLUMN IF NOT EXISTS ide_usuario INT,
  ADD COLUMN IF NOT EXISTS valor_letras VARCHAR(500), ADD COLUMN IF NOT EXISTS cancelada VARCHAR(1), ADD COLUMN IF NOT EXISTS cufe VARCHAR(250),
  ADD COLUMN IF NOT EXISTS enviodian VARCHAR(1), ADD COLUMN IF NOT EXISTS archivodian VARCHAR(250);
ALTER TABLE alm_factura_detalle ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS costo_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS can_articulo_anulado DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS ica_articulo DECIMAL(18,4);
ALTER TABLE alm_factura_detalle1 ADD COLUMN IF NOT EXISTS iva_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS des_articulo DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500), ADD COLUMN IF NOT EXISTS costo_articulo DECIMAL(18,4), ADD COLUMN IF NOT EXISTS can_articulo_anulado DECIMAL(18,4),
  ADD COLUMN IF NOT EXISTS ica_articulo DECIMAL(18,4);
-- view_alm_factura keeps the columns other parts read (cod_ter, nit_ter, nom_ter, cant_entregado) and adds the typed DataSet's
CREATE OR REPLACE VIEW view_alm_factura AS
  SELECT e.num_factura, e.fec_factura, e.fec_vencimiento, e.num_cotizacion, e.est_factura, e.obs_anulacion_factura, e.fec_anulacion_factura,
         e.for_pago, e.dia_credito, e.tie_entrega, e.det_factura, e.resolucion_facturacion, e.ide_usuario, e.ide_usuario_anulacion, u.nom_usuario,
         u.nom_completo, e.cod_ter_cliente, c.nit_ter AS nit_cliente, c.nom_ter AS nom_cliente, c.rep_legal, m.nom_mun AS ciudad, c.dir_ter,
         c.tel_ter, c.email, c.ide_mun, m.cod_mun, m.nom_mun, m.cod_dep, dp.nom_dep, e.cod_ter_vendedor, v.nit_ter AS nit_vendedor,
         v.nom_ter AS nom_vendedor, d.can_articulo, d.val_articulo, d.iva_articulo, d.des_articulo, d.descripcion, d.cod_articulo, a.nom_articulo,
         a.can_articulo AS existencias, d.costo_articulo, a.val_promedio, a.cod_presentacion, p.nom_presentacion, a.cod_subgrupo, sg.nom_subgrupo,
         sg.cod_grupo, g.nom_grupo, a.cod_modelo, a.car_articulo, a.acc_articulo, a.cod_unidad_medida, um.nom_unidad_medida, a.pre_articulo,
         a.cod_referencia, NULL AS nom_referencia, a.cod_marca, mc.nom_marca, a.cod_linea, NULL AS nom_linea, NULL AS nom_modelo, e.valor_letras,
         e.cancelada, c.cod_dependencia, c.cod_dependencia AS puntos, d.ica_articulo, e.cufe, e.enviodian, e.archivodian,
         e.cod_ter, c.nit_ter, c.nom_ter, d.cant_entregado, e.num_factura AS num_factura_clave
  FROM alm_factura_encabezado e INNER JOIN alm_factura_detalle d ON e.num_factura = d.num_factura
       LEFT JOIN tercero c ON c.cod_ter = IFNULL(e.cod_ter_cliente, e.cod_ter) LEFT JOIN tercero v ON e.cod_ter_vendedor = v.cod_ter
       LEFT JOIN seg_usuario u ON e.ide_usuario = u.ide_usuario LEFT JOIN municipio m ON c.ide_mun = m.ide_mun
       LEFT JOIN departamento dp ON m.cod_dep = dp.cod_dep LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo
       LEFT JOIN presentacion p ON a.cod_presentacion = p.cod_presentacion LEFT JOIN unidad_medida um ON a.cod_unidad_medida = um.cod_unidad_medida
       LEFT JOIN alm_subgrupo sg ON a.cod_subgrupo = sg.cod_subgrupo LEFT JOIN alm_grupo g ON sg.cod_grupo = g.cod_grupo
       LEFT JOIN alm_marca mc ON a.cod_marca = mc.cod_marca;
CREATE OR REPLACE VIEW view_alm_factura1 AS
  SELECT e.num_factura, e.fec_factura, e.fec_vencimiento, e.num_cotizacion, e.est_factura, e.obs_anulacion_factura, e.fec_anulacion_factura,
         e.for_pago, e.dia_credito, e.tie_entrega, e.det_factura, e.resolucion_facturacion, e.ide_usuario, e.ide_usuario_anulacion, u.nom_usuario,
         u.nom_completo, e.cod_ter_cliente, c.nit_ter AS nit_cliente, c.nom_ter AS nom_cliente, c.rep_legal, m.nom_mun AS ciudad, c.dir_ter,
         c.tel_ter, c.email, c.ide_mun, m.cod_mun, m.nom_mun, m.cod_dep, dp.nom_dep, e.cod_ter_vendedor, v.nit_ter AS nit_vendedor,
         v.nom_ter AS nom_vendedor, d.can_articulo, d.val_articulo, d.iva_articulo, d.des_articulo, d.descripcion, d.cod_articulo, a.nom_articulo,
         a.can_articulo AS existencias, d.costo_articulo, a.val_promedio, a.cod_presentacion, p.nom_presentacion, a.cod_subgrupo, sg.nom_subgrupo,
         sg.cod_grupo, g.nom_grupo, a.cod_modelo, a.car_articulo, a.acc_articulo, a.cod_unidad_medida, um.nom_unidad_medida, a.pre_articulo,
         a.cod_referencia, NULL AS nom_referencia, a.cod_marca, mc.nom_marca, a.cod_linea, NULL AS nom_linea, NULL AS nom_modelo, e.valor_letras,
         e.cancelada, c.cod_dependencia, c.cod_dependencia AS puntos, d.ica_articulo, e.cufe, e.enviodian, e.archivodian,
         e.cod_ter, c.nit_ter, c.nom_ter, d.cant_entregado
  FROM alm_factura_encabezado1 e INNER JOIN alm_factura_detalle1 d ON e.num_factura = d.num_factura
       LEFT JOIN tercero c ON c.cod_ter = IFNULL(e.cod_ter_cliente, e.cod_ter) LEFT JOIN tercero v ON e.cod_ter_vendedor = v.cod_ter
       LEFT JOIN seg_usuario u ON e.ide_usuario = u.ide_usuario LEFT JOIN municipio m ON c.ide_mun = m.ide_mun
       LEFT JOIN departamento dp ON m.cod_dep = dp.cod_dep LEFT JOIN alm_articulo a ON d.cod_articulo = a.cod_articulo
       LEFT JOIN presentacion p ON a.cod_presentacion = p.cod_presentacion LEFT JOIN unidad_medida um ON a.cod_unidad_medida = um.cod_unidad_medida
       LEFT JOIN alm_subgrupo sg ON a.cod_subgrupo = sg.cod_subgrupo LEFT JOIN alm_grupo g ON sg.cod_grupo = g.cod_grupo
       LEFT JOIN alm_marca mc ON a.cod_marca = mc.cod_marca;
-- Parking: tickets and the single configuration row (codigo '1'); restaurant tables
CREATE TABLE IF NOT EXISTS alm_parqueadero (cod_ingreso VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE alm_parqueadero ADD COLUMN IF NOT EXISTS cod_placa VARCHAR(20), ADD COLUMN IF NOT EXISTS hora VARCHAR(20), ADD COLUMN IF NOT EXISTS fecha DATETIME,
  ADD COLUMN IF NOT EXISTS hora_salida VARCHAR(20), ADD COLUMN IF NOT EXISTS fecha_salida DATETIME, ADD COLUMN IF NOT EXISTS tiempo VARCHAR(20),
  ADD COLUMN IF NOT EXISTS valor DECIMAL(18,2), ADD COLUMN IF NOT EXISTS cod_debito VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_credito VARCHAR(20);
CREATE TABLE IF NOT EXISTS alm_parqueadero_conf (codigo VARCHAR(10) NOT NULL DEFAULT '1' PRIMARY KEY);
ALTER TABLE alm_parqueadero_conf ADD COLUMN IF NOT EXISTS horario VARCHAR(100), ADD COLUMN IF NOT EXISTS valor DECIMAL(18,2),
  ADD COLUMN IF NOT EXISTS valor_hora DECIMAL(18,2), ADD COLUMN IF NOT EXISTS observacion VARCHAR(500),
  ADD COLUMN IF NOT EXISTS cod_contable_debito VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_contable_credito VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_contable_debito_niif VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_contable_credito_niif VARCHAR(20);
CREATE TABLE IF NOT EXISTS mesas (codigo VARCHAR(20) NOT NULL PRIMARY KEY, nombre VARCHAR(200));
-- Accounting the orders (FVE) and parking charges (ING) post to; the support documents (DSP) the DIAN tab sends
ALTER TABLE con_encabezado_movimiento ADD COLUMN IF NOT EXISTS num_orden_egreso VARCHAR(20), ADD COLUMN IF NOT EXISTS num_orden_ingreso VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cargo_elabora VARCHAR(100);
ALTER TABLE con_detalle_movimiento ADD COLUMN IF NOT EXISTS num_factura VARCHAR(20), ADD COLUMN IF NOT EXISTS cod_tmc VARCHAR(5);
-- CON-11: a movement line is unreconciled ('N') until the reconciliation marks it (rows the other parts post leave it out)
ALTER TABLE con_detalle_movimiento ALTER COLUMN reg_det SET DEFAULT 'N';
-- Payroll sent to the DIAN: number and CUNE of each sent payroll are kept in these two columns
ALTER TABLE nom_liquidar_nomina ADD COLUMN IF NOT EXISTS cod_centro_utilidad VARCHAR(100), ADD COLUMN IF NOT EXISTS nom_centro_utilidad VARCHAR(250);
-- The electronic documents read the party's person type and identification, and the support document's withholding
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS tipo_persona VARCHAR(2), ADD COLUMN IF NOT EXISTS num_identificacion VARCHAR(30);
ALTER TABLE con_encabezado_movimiento ADD COLUMN IF NOT EXISTS ret_enc DECIMAL(18,2);

-- 011
-- 011_systalentohumano (human talent): people (tercero), their CVs (thu_*), job assignments and lookups.
-- Tables other parts also define get only the columns 011 adds here.
CREATE TABLE IF NOT EXISTS tercero (cod_ter VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE tercero ADD COLUMN IF NOT EXISTS nit_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_ter VARCHAR(200),
  ADD COLUMN IF NOT EXISTS rep_legal VARCHAR(200), ADD COLUMN IF NOT EXISTS cla_ter VARCHAR(10),
  ADD COLUMN IF NOT EXISTS dir_ter VARCHAR(200), ADD COLUMN IF NOT EXISTS tel_ter VARCHAR(50),
  ADD COLUMN IF NOT EXISTS email VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_mun VARCHAR(10),
  ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(2), ADD COLUMN IF NOT EXISTS sex_tercero VARCHAR(1),
  ADD COLUMN IF NOT EXISTS fec_nacimiento DATETIME, ADD COLUMN IF NOT EXISTS est_tercero VARCHAR(2),
  ADD COLUMN IF NOT EXISTS fec_ingreso DATETIME, ADD COLUMN IF NOT EXISTS cod_cargo VARCHAR(20),
  ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(20), ADD COLUMN IF NOT EXISTS num_identificacion VARCHAR(20),
  ADD COLUMN IF NOT EXISTS ide_tipo_identificacion INT, ADD COLUMN IF NOT EXISTS dig_verificacion VARCHAR(2),
  ADD COLUMN IF NOT EXISTS pri_apellido VARCHAR(60), ADD COLUMN IF NOT EXISTS seg_apellido VARCHAR(60),
  ADD COLUMN IF NOT EXISTS pri_nombre VARCHAR(60), ADD COLUMN IF NOT EXISTS otr_nombre VARCHAR(60),
  ADD COLUMN IF NOT EXISTS salario_mensual DECIMAL(18,2);
CREATE TABLE IF NOT EXISTS cargo (cod_cargo VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE cargo ADD COLUMN IF NOT EXISTS nom_cargo VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_nivel_cargo VARCHAR(20);
CREATE TABLE IF NOT EXISTS centro_costo (cod_centro_costo VARCHAR(20) NOT NULL PRIMARY KEY);
ALTER TABLE centro_costo ADD COLUMN IF NOT EXISTS nom_centro_costo VARCHAR(100);
CREATE TABLE IF NOT EXISTS nom_clase_nomina (ide_clase_nomina INT NOT NULL PRIMARY KEY, nom_clase_nomina VARCHAR(100));
CREATE TABLE IF NOT EXISTS nom_nomina_seccion (ide_seccion INT NOT NULL PRIMARY KEY, nom_seccion VARCHAR(100), ide_clase_nomina INT);
CREATE OR REPLACE VIEW view_nom_nomina_clase_seccion AS
  SELECT s.ide_seccion, s.nom_seccion, s.ide_clase_nomina, c.nom_clase_nomina
  FROM nom_nomina_seccion s LEFT JOIN nom_clase_nomina c ON s.ide_clase_nomina = c.ide_clase_nomina;
-- Job assignments (TH-07)
CREATE TABLE IF NOT EXISTS thu_tercero_cargo (ide_tercero_cargo INT NOT NULL PRIMARY KEY);
ALTER TABLE thu_tercero_cargo ADD COLUMN IF NOT EXISTS cod_ter VARCHAR(20), ADD COLUMN IF NOT EXISTS ide_seccion INT,
  ADD COLUMN IF NOT EXISTS cod_cargo VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_cargo VARCHAR(100),
  ADD COLUMN IF NOT EXISTS car_actual VARCHAR(1), ADD COLUMN IF NOT EXISTS sal_basico DECIMAL(18,2),
  ADD COLUMN IF NOT EXISTS cod_centro_utilidad VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_centro_utilidad VARCHAR(100),
  ADD COLUMN IF NOT EXISTS cod_centro_costo VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_centro_costo VARCHAR(100),
  ADD COLUMN IF NOT EXISTS cod_tercero_jefe_actual VARCHAR(20), ADD COLUMN IF NOT EXISTS nom_tercero_jefe_actual VARCHAR(200),
  ADD COLUMN IF NOT EXISTS fec_ingreso DATETIME, ADD COLUMN IF NOT EXISTS fec_egreso DATETIME;
-- CV (TH-03..06)
CREATE TABLE IF NOT EXISTS thu_hoja_vida_tercero (ide_hoja_vida_tercero INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20),
  num_libreta_militar VARCHAR(30), dim_libreta_militar VARCHAR(30), clase_libreta_militar VARCHAR(20),
  ide_pais_nacionalidad INT, ide_mun_expedida INT, ide_mun_nacimiento INT, ide_mun_correspondencia INT,
  educacion_basica VARCHAR(60), titulo_educacion_basica VARCHAR(150), mes_grado_educacion_basica VARCHAR(2),
  anno_grado_educacion_basica VARCHAR(4), grupo_sanguineo VARCHAR(5), num_rut VARCHAR(30),
  num_licencia_conduccion VARCHAR(30), categoria VARCHAR(10), fec_registro_hv DATETIME,
  administrativo VARCHAR(1), asistencial VARCHAR(1), imagen_tercero LONGBLOB);
CREATE TABLE IF NOT EXISTS especialidad (ide_especialidad INT NOT NULL PRIMARY KEY, cod_especialidad VARCHAR(10), nom_especialidad VARCHAR(100));
CREATE TABLE IF NOT EXISTS profesion_oficio (ide_profesion INT NOT NULL PRIMARY KEY, cod_profesion VARCHAR(10), nom_profesion VARCHAR(100));
-- Lookups of the CV
CREATE TABLE IF NOT EXISTS tipo_identificacion (ide_tipo_identificacion INT NOT NULL PRIMARY KEY, cod_tipo_identificacion VARCHAR(5), nom_tipo_identificacion VARCHAR(100));
ALTER TABLE tipo_identificacion ADD COLUMN IF NOT EXISTS cod_tipo_identificacion VARCHAR(5);
-- The exogenous-information formats (frmInformacionExogena) read the DIAN document type of a third party
-- (tipo_identificacion.cod_dian) and, through view_tercero, its department and municipality codes.
ALTER TABLE tipo_identificacion ADD COLUMN IF NOT EXISTS cod_dian VARCHAR(5);
CREATE OR REPLACE VIEW view_tercero AS
  SELECT t.*, IFNULL(m.nom_mun, '') AS nom_mun, IFNULL(d.nom_dep, '') AS nom_dep, m.cod_dep, m.cod_mun, ti.cod_dian
  FROM tercero t LEFT JOIN municipio m ON t.ide_mun = m.ide_mun LEFT JOIN departamento d ON m.cod_dep = d.cod_dep
       LEFT JOIN tipo_identificacion ti ON ti.ide_tipo_identificacion = t.ide_tipo_identificacion;
CREATE TABLE IF NOT EXISTS pais (ide_pais INT NOT NULL PRIMARY KEY, cod_pais VARCHAR(5), nom_pais VARCHAR(100));
-- The assignment list (TH-07, frmAsignacionLaboral.BuscarRegistro) also shows the person's CV labour type
-- (administrativo, asistencial) and nationality (nom_pais).
CREATE OR REPLACE VIEW view_thu_tercero_cargo AS
  SELECT c.ide_tercero_cargo, c.cod_ter, c.ide_seccion, c.cod_cargo, COALESCE(ca.nom_cargo, c.nom_cargo) AS nom_cargo,
         c.car_actual, c.sal_basico, c.cod_centro_utilidad, c.nom_centro_utilidad, c.cod_centro_costo,
         COALESCE(cc.nom_centro_costo, c.nom_centro_costo) AS nom_centro_costo, c.cod_tercero_jefe_actual,
         c.nom_tercero_jefe_actual, c.fec_ingreso, c.fec_egreso,
         TIMESTAMPDIFF(MONTH, c.fec_ingreso, COALESCE(c.fec_egreso, NOW())) AS tiempo_cargo,
         t.num_identificacion, t.nit_ter, t.nom_ter, t.est_tercero, t.tip_personal, t.sex_tercero, t.cod_tipo,
         t.pri_apellido, t.seg_apellido, t.pri_nombre, t.otr_nombre, t.dir_ter,
         s.nom_seccion, k.nom_clase_nomina, h.administrativo, h.asistencial, p.nom_pais
  FROM thu_tercero_cargo c JOIN tercero t ON c.cod_ter = t.cod_ter
       LEFT JOIN nom_nomina_seccion s ON c.ide_seccion = s.ide_seccion
       LEFT JOIN nom_clase_nomina k ON s.ide_clase_nomina = k.ide_clase_nomina
       LEFT JOIN cargo ca ON c.cod_cargo = ca.cod_cargo
       LEFT JOIN centro_costo cc ON c.cod_centro_costo = cc.cod_centro_costo
       LEFT JOIN thu_hoja_vida_tercero h ON h.cod_ter = c.cod_ter
       LEFT JOIN pais p ON p.ide_pais = h.ide_pais_nacionalidad;
CREATE TABLE IF NOT EXISTS departamento (cod_dep VARCHAR(10) NOT NULL PRIMARY KEY);
ALTER TABLE departamento ADD COLUMN IF NOT EXISTS nom_dep VARCHAR(100), ADD COLUMN IF NOT EXISTS ide_pais INT;
CREATE TABLE IF NOT EXISTS municipio (ide_mun VARCHAR(10) NOT NULL PRIMARY KEY);
ALTER TABLE municipio ADD COLUMN IF NOT EXISTS cod_mun VARCHAR(10), ADD COLUMN IF NOT EXISTS nom_mun VARCHAR(100), ADD COLUMN IF NOT EXISTS cod_dep VARCHAR(10);
-- CV details (TH-03..06): studies, languages, knowledge, experience, references, professions, specialties
CREATE TABLE IF NOT EXISTS idioma (ide_idioma INT NOT NULL PRIMARY KEY, cod_idioma VARCHAR(10), nom_idioma VARCHAR(100));
CREATE TABLE IF NOT EXISTS thu_educacion_superior_tercero (ide_educacion_superior INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20),
  modalidad_academica VARCHAR(60), semestre_aprobo VARCHAR(10), intensidad_horas VARCHAR(10), graduado VARCHAR(1),
  titulo_obtenido VARCHAR(150), mes_termina VARCHAR(2), anno_termina VARCHAR(4), tarjeta_profesional VARCHAR(30), instituto VARCHAR(150));
CREATE TABLE IF NOT EXISTS thu_idioma_tercero (ide_idioma_tercero INT NOT NULL PRIMARY KEY, ide_idioma INT, cod_ter VARCHAR(20),
  intensidad_horas VARCHAR(10), graduado VARCHAR(1), habla VARCHAR(20), lee VARCHAR(20), escribe VARCHAR(20), instituto VARCHAR(150));
CREATE TABLE IF NOT EXISTS thu_conocimiento_tercero (ide_conocimiento_tercero INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20),
  conocimiento VARCHAR(200), habilidad VARCHAR(60));
CREATE TABLE IF NOT EXISTS thu_experiencia_laboral_tercero (ide_experiencia_laboral INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20),
  nom_empresa VARCHAR(150), tipo_empresa VARCHAR(30), horario VARCHAR(30), Ide_Mun VARCHAR(10), email_empresa VARCHAR(100),
  pag_web VARCHAR(150), tel_empresa VARCHAR(50), dir_empresa VARCHAR(150), fec_ingreso DATETIME, fec_retiro DATETIME,
  cod_cargo VARCHAR(20), tipo_contrato VARCHAR(30), modalidad_contrato VARCHAR(30), cod_centro_costo VARCHAR(20), esactual VARCHAR(1),
  anno_experiencia DECIMAL(10,0), mes_experiencia DECIMAL(10,0), causa_retiro VARCHAR(150), descripcion_labor TEXT);
CREATE TABLE IF NOT EXISTS thu_referencias_tercero (ide_referencia_tercero INT NOT NULL PRIMARY KEY, ide_mun_referencia VARCHAR(10),
  cod_ter VARCHAR(20), tipo_referencia VARCHAR(3), nombre_referencia VARCHAR(150), tel_referencia VARCHAR(50),
  car_referencia VARCHAR(100), email_referencia VARCHAR(100));
CREATE TABLE IF NOT EXISTS thu_profesion_tercero (ide_profesion_tercero INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20), ide_profesion INT);
CREATE TABLE IF NOT EXISTS thu_especialidad_tercero (ide_especialidad_tercero INT NOT NULL PRIMARY KEY, cod_ter VARCHAR(20), ide_especialidad INT);
CREATE OR REPLACE VIEW view_tercero_idioma AS
  SELECT h.ide_hoja_vida_tercero, i.cod_ter, i.ide_idioma_tercero, i.ide_idioma, i.habla, i.lee, i.escribe,
         i.intensidad_horas, i.graduado, i.instituto, d.cod_idioma, d.nom_idioma
  FROM thu_idioma_tercero i LEFT JOIN idioma d ON d.ide_idioma = i.ide_idioma
       LEFT JOIN thu_hoja_vida_tercero h ON h.cod_ter = i.cod_ter;
CREATE OR REPLACE VIEW view_tercero_experiencia_laboral AS
  SELECT e.*, p.ide_pais, p.cod_pais, p.nom_pais, m.cod_mun AS Cod_Mun, m.nom_mun AS Nom_Mun, d.cod_dep AS Cod_Dep, d.nom_dep,
         c.nom_cargo, cc.nom_centro_costo
  FROM thu_experiencia_laboral_tercero e LEFT JOIN municipio m ON m.ide_mun = e.Ide_Mun
       LEFT JOIN departamento d ON d.cod_dep = m.cod_dep LEFT JOIN pais p ON p.ide_pais = d.ide_pais
       LEFT JOIN cargo c ON c.cod_cargo = e.cod_cargo LEFT JOIN centro_costo cc ON cc.cod_centro_costo = e.cod_centro_costo;
CREATE OR REPLACE VIEW view_tercero_referencias AS
  SELECT r.*, m.cod_mun AS cod_mun_referencia, m.nom_mun AS nom_mun_referencia, d.cod_dep AS cod_dep_referencia,
         d.nom_dep AS nom_dep_referencia, p.ide_pais AS ide_pais_referencia, p.cod_pais AS cod_pais_referencia, p.nom_pais AS nom_pais_referencia
  FROM thu_referencias_tercero r LEFT JOIN municipio m ON m.ide_mun = r.ide_mun_referencia
       LEFT JOIN departamento d ON d.cod_dep = m.cod_dep LEFT JOIN pais p ON p.ide_pais = d.ide_pais;
-- The CV list and form read the person with birth, issue, mail and home places
CREATE OR REPLACE VIEW view_tercero_nomina AS
  SELECT t.*, h.ide_hoja_vida_tercero, h.num_libreta_militar, h.dim_libreta_militar, h.clase_libreta_militar,
         h.ide_pais_nacionalidad, h.ide_mun_expedida, h.ide_mun_nacimiento, h.ide_mun_correspondencia,
         h.educacion_basica, h.titulo_educacion_basica, h.mes_grado_educacion_basica, h.anno_grado_educacion_basica,
         h.grupo_sanguineo, h.num_rut, h.num_licencia_conduccion, h.categoria, h.fec_registro_hv,
         h.administrativo, h.asistencial, h.imagen_tercero,
         CASE t.est_tercero WHEN '1' THEN 'Activo' WHEN '2' THEN 'Pensionado' WHEN '3' THEN 'Retirado' ELSE 'Otro' END AS estado_tercero,
         ti.cod_tipo_identificacion, ti.nom_tipo_identificacion, pn.nom_pais AS nom_pais_nacionalidad,
         mn.nom_mun AS nom_mun_nacimiento, dn.cod_dep AS cod_dep_nacimiento, dn.nom_dep AS nom_dep_nacimiento,
         pm.ide_pais AS ide_pais_nacimiento, pm.cod_pais AS cod_pais_nacimiento, pm.nom_pais AS nom_pais_nacimiento,
         mc.cod_mun AS cod_mun_correspondencia, mc.nom_mun AS nom_mun_correspondencia, dc.cod_dep AS cod_dep_correspondencia,
         dc.nom_dep AS nom_dep_correspondencia, pc.ide_pais AS ide_pais_correspondencia, pc.cod_pais AS cod_pais_correspondencia,
         pc.nom_pais AS nom_pais_correspondencia, mr.cod_mun AS cod_mun_residencia, mr.nom_mun AS nom_mun_residencia,
         dr.cod_dep AS cod_dep_residencia, dr.nom_dep AS nom_dep_residencia, pr.ide_pais AS ide_pais_residencia,
         pr.cod_pais AS cod_pais_residencia, pr.nom_pais AS nom_pais_residencia,
         me.nom_mun AS nom_municipio_expedida, de.cod_dep AS cod_departamento_expedida, de.nom_dep AS nom_departamento_expedida,
         pe.ide_pais AS ide_pais_expedida, pe.cod_pais AS cod_pais_expedida, pe.nom_pais AS nom_pais_expedida, ca.nom_cargo, cc.nom_centro_costo
  FROM tercero t LEFT JOIN thu_hoja_vida_tercero h ON h.cod_ter = t.cod_ter
       LEFT JOIN tipo_identificacion ti ON ti.ide_tipo_identificacion = t.ide_tipo_identificacion
       LEFT JOIN pais pn ON pn.ide_pais = h.ide_pais_nacionalidad
       LEFT JOIN municipio mn ON mn.ide_mun = h.ide_mun_nacimiento
       LEFT JOIN departamento dn ON dn.cod_dep = mn.cod_dep
       LEFT JOIN pais pm ON pm.ide_pais = dn.ide_pais
       LEFT JOIN municipio me ON me.ide_mun = h.ide_mun_expedida
       LEFT JOIN departamento de ON de.cod_dep = me.cod_dep
       LEFT JOIN pais pe ON pe.ide_pais = de.ide_pais
       LEFT JOIN municipio mc ON mc.ide_mun = h.ide_mun_correspondencia
       LEFT JOIN departamento dc ON dc.cod_dep = mc.cod_dep
       LEFT JOIN pais pc ON pc.ide_pais = dc.ide_pais
       LEFT JOIN municipio mr ON mr.ide_mun = t.ide_mun
       LEFT JOIN departamento dr ON dr.cod_dep = mr.cod_dep
       LEFT JOIN pais pr ON pr.ide_pais = dr.ide_pais
       LEFT JOIN cargo ca ON ca.cod_cargo = t.cod_cargo
       LEFT JOIN centro_costo cc ON cc.cod_centro_costo = t.cod_centro_costo;

-- Seed for runs and tests. The company's name is on none of the programs' licence lists, and the licence
-- database has no active row: the programs with a licence check end after login, as their code says.
-- User admin, password "admin" (con_usuario is the programs' MD5: lower-case hex of the UTF-8 bytes).
INSERT IGNORE INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo)
  VALUES (1, 'admin', 'ADMINISTRADOR DEL SISTEMA', MD5('admin'), 'S', 'S');
-- User sys, password "sys": the security program (008) shows its Configuración menu (programs, options, update check)
-- and its Ventana menu to this user alone (mdiMenu_Load); an administrator, like admin.
INSERT IGNORE INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo)
  VALUES (2, 'sys', 'ADMINISTRADOR DE SEGURIDAD', MD5('sys'), 'S', 'S');
-- The company, its NIT with the check digit after a hyphen (as the purchase register, frmRegistroCompra, reads it)
INSERT INTO configuracion (nom_entidad, nit_entidad, dat_entidad, codigo_departamento, nom_departamento,
                           codigo_municipio, nom_municipio, norma_niif)
  SELECT 'COMERCIALIZADORA DEL VALLE DE PRUEBAS', '900000001-2', 'CALLE 1 # 2-3 CALI', '76', 'VALLE DEL CAUCA',
         '76001', 'CALI', 'S'
  FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM configuracion);
INSERT IGNORE INTO anno_trabajo (anno_trabajo, rango_regalias) VALUES (2026, '2026');
INSERT IGNORE INTO moneda (ide_moneda, nom_moneda, nom_moneda1) VALUES ('COP', 'PESOS', 'PESO');

-- ===== The parts' seed rows =====

-- 001
-- The program (18) and its options (the forms check them by id; user admin holds every right)
INSERT IGNORE INTO seg_programa (ide_programa, nom_programa) VALUES (18, 'Configuración');
INSERT IGNORE INTO seg_opcion (ide_opcion, ide_programa, nom_opcion) VALUES (1802, 18, 'Cargo'), (1803, 18, 'Centro de costo'),
  (1804, 18, 'Departamento'), (1805, 18, 'Municipio'), (1806, 18, 'Personal'), (1807, 18, 'Datos generales');
INSERT IGNORE INTO seg_permiso (ide_usuario, ide_opcion, per_select, per_insert, per_update, per_delete)
  SELECT 1, ide_opcion, 'S', 'S', 'S', 'S' FROM seg_opcion WHERE ide_programa = 18;

-- 002
-- Reference rows the payroll forms list
INSERT IGNORE INTO meses (cod_mes, nom_mes) VALUES (1,'Enero'),(2,'Febrero'),(3,'Marzo'),(4,'Abril'),(5,'Mayo'),(6,'Junio'),(7,'Julio'),
  (8,'Agosto'),(9,'Septiembre'),(10,'Octubre'),(11,'Noviembre'),(12,'Diciembre');
INSERT IGNORE INTO nom_clase_nomina (ide_clase_nomina, nom_clase_nomina) VALUES (1,'ACTIVOS'),(2,'PENSIONADOS');
INSERT IGNORE INTO pre_tipo_movimiento (cod_tmp, nom_tmp, con_tmp) VALUES ('DIS','DISPONIBILIDAD',0),('RES','REGISTRO',0);
INSERT IGNORE INTO con_tipo_movimiento (cod_tmc, nom_tmc, con_tmc) VALUES ('NOM','NOMINA',0),('EGR','EGRESO',0);
-- The payroll program (17), its options (1701-1729) and the seeded admin user's rights on them
INSERT IGNORE INTO seg_programa (ide_programa, nom_programa) VALUES (17, 'Nómina');
INSERT IGNORE INTO seg_opcion (ide_opcion, ide_programa, nom_opcion) VALUES (1701, 17, 'Salario personal'), (1702, 17, 'Auxilio'), (1703, 17, 'Deducción'), (1704, 17, 'Bonificación'), (1705, 17, 'Descuento'), (1706, 17, 'Periodo'), (1707, 17, 'Aporte patronal'), (1708, 17, 'Aporte parafiscal'), (1709, 17, 'Entidad aporte salud'), (1710, 17, 'Entidad aporte pensión'), (1711, 17, 'Novedad auxilio'), (1712, 17, 'Novedad bonificación'), (1713, 17, 'Novedad deducción'), (1714, 17, 'Novedad descuento'), (1715, 17, 'Generar nómina'), (1716, 17, 'Liquidar nómina'), (1717, 17, 'Entidad aporte riesgos'), (1718, 17, 'Retroactivo sueldo'), (1719, 17, 'Novedad retroactivo sueldo'), (1720, 17, 'Sección nómina'), (1721, 17, 'Generar documentos'), (1722, 17, 'Incentivo'), (1723, 17, 'Novedad incentivo'), (1724, 17, 'Generar disponibilidad'), (1725, 17, 'Generar registro'), (1726, 17, 'Generar causación'), (1727, 17, 'Operador planilla integrada'), (1728, 17, 'Aporte cesantías'), (1729, 17, 'Generar cesantías');
INSERT IGNORE INTO seg_permiso (ide_usuario, ide_opcion, per_select, per_insert, per_update, per_delete)
  SELECT 1, ide_opcion, 'S', 'S', 'S', 'S' FROM seg_opcion WHERE ide_programa = 17;
INSERT IGNORE INTO nom_auxilio_deduccion_depende (cod_depende, nom_depende) VALUES (1, 'VALOR'), (2, 'SALARIO'), (3, 'VALOR HORA');
INSERT IGNORE INTO nom_aporte_patronal (ide_patronal, nom_patronal) VALUES (1, 'SALUD'), (2, 'PENSION'), (3, 'RIESGOS PROFESIONALES');

-- 003
UPDATE configuracion SET afectar_contabilidad_almacen = IFNULL(afectar_contabilidad_almacen, 'S'), cod_entidad = IFNULL(cod_entidad, ''),
  eslogan_entidad = IFNULL(eslogan_entidad, ''), costo = IFNULL(costo, 'S'), fax_entidad = IFNULL(fax_entidad, ''),
  resolucion_facturaciond = IFNULL(resolucion_facturaciond, ''), prefijod = IFNULL(prefijod, '');
-- Seed: the warehouse settings row (counters and signers; Datos generales edits it), the accounting document types
-- the receipts (FCO), issues (CDC) and VNR entries number from, and a small chart of accounts for the working year
-- (the login lists the years found in contabilidad).
INSERT INTO alm_configuracion (num_orden_compra, num_ingreso, num_egreso, num_movimiento, num_soporte, num_cotizacion, num_remision, num_factura)
  SELECT 0, 0, 0, 0, 0, 0, 0, 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM alm_configuracion);
-- The signers of the warehouse documents (Datos generales lists third parties and positions, and its save reads the
-- signer and position chosen for each document): the seeded warehouse keeper signs them all.
INSERT IGNORE INTO cargo (cod_cargo, nom_cargo) VALUES ('ALM', 'ALMACENISTA');
INSERT IGNORE INTO tercero (cod_ter, nit_ter, nom_ter) VALUES ('00001', '16000001', 'ALMACENISTA DE PRUEBAS');
UPDATE alm_configuracion SET cod_tercero_certifica_orden_compra = IFNULL(cod_tercero_certifica_orden_compra, '00001'), cod_cargo_certifica_orden_compra = IFNULL(cod_cargo_certifica_orden_compra, 'ALM'), cod_tercero_prepara_orden_compra = IFNULL(cod_tercero_prepara_orden_compra, '00001'), cod_cargo_prepara_orden_compra = IFNULL(cod_cargo_prepara_orden_compra, 'ALM'), cod_tercero_elabora_orden_compra = IFNULL(cod_tercero_elabora_orden_compra, '00001'), cod_cargo_elabora_orden_compra = IFNULL(cod_cargo_elabora_orden_compra, 'ALM'),
  cod_tercero_certifica_orden_ingreso = IFNULL(cod_tercero_certifica_orden_ingreso, '00001'), cod_cargo_certifica_orden_ingreso = IFNULL(cod_cargo_certifica_orden_ingreso, 'ALM'), cod_tercero_prepara_orden_ingreso = IFNULL(cod_tercero_prepara_orden_ingreso, '00001'), cod_cargo_prepara_orden_ingreso = IFNULL(cod_cargo_prepara_orden_ingreso, 'ALM'), cod_tercero_elabora_orden_ingreso = IFNULL(cod_tercero_elabora_orden_ingreso, '00001'), cod_cargo_elabora_orden_ingreso = IFNULL(cod_cargo_elabora_orden_ingreso, 'ALM'),
  cod_tercero_certifica_orden_egreso = IFNULL(cod_tercero_certifica_orden_egreso, '00001'), cod_cargo_certifica_orden_egreso = IFNULL(cod_cargo_certifica_orden_egreso, 'ALM'), cod_tercero_prepara_orden_egreso = IFNULL(cod_tercero_prepara_orden_egreso, '00001'), cod_cargo_prepara_orden_egreso = IFNULL(cod_cargo_prepara_orden_egreso, 'ALM'), cod_tercero_elabora_orden_egreso = IFNULL(cod_tercero_elabora_orden_egreso, '00001'), cod_cargo_elabora_orden_egreso = IFNULL(cod_cargo_elabora_orden_egreso, 'ALM'),
  cod_tercero_certifica_cotizacion = IFNULL(cod_tercero_certifica_cotizacion, '00001'), cod_cargo_certifica_cotizacion = IFNULL(cod_cargo_certifica_cotizacion, 'ALM'), cod_tercero_prepara_cotizacion = IFNULL(cod_tercero_prepara_cotizacion, '00001'), cod_cargo_prepara_cotizacion = IFNULL(cod_cargo_prepara_cotizacion, 'ALM'), cod_tercero_elabora_cotizacion = IFNULL(cod_tercero_elabora_cotizacion, '00001'), cod_cargo_elabora_cotizacion = IFNULL(cod_cargo_elabora_cotizacion, 'ALM'),
  cod_tercero_certifica_remision = IFNULL(cod_tercero_certifica_remision, '00001'), cod_cargo_certifica_remision = IFNULL(cod_cargo_certifica_remision, 'ALM'), cod_tercero_prepara_remision = IFNULL(cod_tercero_prepara_remision, '00001'), cod_cargo_prepara_remision = IFNULL(cod_cargo_prepara_remision, 'ALM'), cod_tercero_elabora_remision = IFNULL(cod_tercero_elabora_remision, '00001'), cod_cargo_elabora_remision = IFNULL(cod_cargo_elabora_remision, 'ALM'),
  cod_tercero_certifica_factura = IFNULL(cod_tercero_certifica_factura, '00001'), cod_cargo_certifica_factura = IFNULL(cod_cargo_certifica_factura, 'ALM'), cod_tercero_prepara_factura = IFNULL(cod_tercero_prepara_factura, '00001'), cod_cargo_prepara_factura = IFNULL(cod_cargo_prepara_factura, 'ALM'), cod_tercero_elabora_factura = IFNULL(cod_tercero_elabora_factura, '00001'), cod_cargo_elabora_factura = IFNULL(cod_cargo_elabora_factura, 'ALM');
INSERT INTO con_tipo_movimiento (cod_tmc, nom_tmc, con_tmc, anno)
  SELECT x.cod_tmc, x.nom_tmc, 0, 2026 FROM (SELECT 'FCO' AS cod_tmc, 'COMPRAS DE ALMACEN' AS nom_tmc UNION ALL SELECT 'CDC', 'CONSUMOS DE ALMACEN'
    UNION ALL SELECT 'VNR', 'AJUSTE VALOR NETO DE REALIZACION') x
  WHERE NOT EXISTS (SELECT 1 FROM con_tipo_movimiento c WHERE c.cod_tmc = x.cod_tmc AND c.anno = 2026);
-- The seed's chart rows of the warehouse part, with the NIIF parent (cod_depende_niif) the NIIF balance walks climb.
INSERT IGNORE INTO contabilidad (ide_contabilidad, anno_con, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, rec_mov, aux_ter, nat_cue, niv_cuenta,
  cod_depende, cod_depende_niif, tradicional, niif, tip_cuenta)
  VALUES (300001, 2026, '1', 'ACTIVO', '1', 'ACTIVO', 'N', 'N', 'D', 1, '-', '-', 'S', 'S', 'M'),
         (300002, 2026, '14', 'INVENTARIOS', '14', 'INVENTARIOS', 'N', 'N', 'D', 2, '1', '1', 'S', 'S', 'M'),
         (300003, 2026, '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', '1435', 'MERCANCIAS NO FABRICADAS POR LA EMPRESA', 'S', 'N', 'D', 3, '14', '14', 'S', 'S', 'A'),
         (300004, 2026, '2', 'PASIVO', '2', 'PASIVO', 'N', 'N', 'C', 1, '-', '-', 'S', 'S', 'M'),
         (300005, 2026, '22', 'PROVEEDORES', '22', 'PROVEEDORES', 'N', 'N', 'C', 2, '2', '2', 'S', 'S', 'M'),
         (300006, 2026, '2205', 'PROVEEDORES NACIONALES', '2205', 'PROVEEDORES NACIONALES', 'S', 'S', 'C', 3, '22', '22', 'S', 'S', 'A'),
         (300007, 2026, '24', 'IMPUESTOS', '24', 'IMPUESTOS', 'N', 'N', 'C', 2, '2', '2', 'S', 'S', 'M'),
         (300008, 2026, '2408', 'IVA POR PAGAR', '2408', 'IVA POR PAGAR', 'S', 'N', 'C', 3, '24', '24', 'S', 'S', 'A'),
         (300009, 2026, '6', 'COSTOS DE VENTAS', '6', 'COSTOS DE VENTAS', 'N', 'N', 'D', 1, '-', '-', 'S', 'S', 'M'),
         (300010, 2026, '61', 'COSTO DE VENTAS Y DE PRESTACION DE SERVICIOS', '61', 'COSTO DE VENTAS Y DE PRESTACION DE SERVICIOS', 'N', 'N', 'D', 2, '6', '6', 'S', 'S', 'M'),
         (300011, 2026, '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '6135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', 'S', 'N', 'D', 3, '61', '61', 'S', 'S', 'A');

-- 007
-- The employer-contribution concepts the Salud/Pension/Riesgos registration forms look up by name.
INSERT IGNORE INTO nom_aporte_patronal (ide_patronal, nom_patronal) VALUES (1, 'SALUD'), (2, 'PENSION'), (3, 'RIESGOS PROFESIONALES');
INSERT INTO nom_auxilio_deduccion_depende (cod_depende, nom_depende)
  SELECT 1, 'VALOR FIJO' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM nom_auxilio_deduccion_depende WHERE cod_depende = 1);
INSERT INTO nom_auxilio_deduccion_depende (cod_depende, nom_depende)
  SELECT 2, 'PORCENTAJE DEL SALARIO' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM nom_auxilio_deduccion_depende WHERE cod_depende = 2);
INSERT INTO nom_auxilio_deduccion_depende (cod_depende, nom_depende)
  SELECT 3, 'PORCENTAJE DEL VALOR HORA' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM nom_auxilio_deduccion_depende WHERE cod_depende = 3);
-- The payroll's voucher counters of the working year: causation and payments (NOM), payment vouchers (EGR), causation (COM).
INSERT IGNORE INTO con_tipo_movimiento (cod_tmc, nom_tmc, con_tmc) VALUES ('COM', 'CAUSACION', 0);
UPDATE con_tipo_movimiento SET anno = (SELECT MAX(anno_trabajo) FROM anno_trabajo) WHERE cod_tmc IN ('NOM', 'EGR', 'COM') AND anno IS NULL;
-- The working year's payroll percentages (Configuración › Configuracion Porcentajes edits them, it adds none;
-- the provisions read the year's first row: cesantías 8.33 %, their interest 1 % a month).
INSERT IGNORE INTO nom_porcentaje_descuentos (ide_porcentaje, año_porcentaje, por_salud_empleado, por_salud_empleador, por_pension_empleado,
  por_pension_empleador, por_fondo_solidaridad, por_cesantias, por_cesantias_intereces, por_primaservicios)
  VALUES (1, 2026, 4, 8.5, 4, 12, 1, 8.33, 1, 8.33);
-- The payroll settings row: the patronal/parafiscal documents put the entity's name into their concepts.
INSERT IGNORE INTO nom_configuracion (ide_configuracion, nom_entidad) VALUES (1, 'COMERCIALIZADORA DEL VALLE DE PRUEBAS');

-- 009
-- Seed: the traditional and NIIF voucher types of the working year, one row per type and year for every type the
-- menus open (the ledger views join them on type and year: a second row counts each line twice, a missing one leaves
-- tradicional NULL and the balances drop the type). Receipts (ING) and sales invoices (FVE) are the 010 section's rows.
UPDATE con_tipo_movimiento SET anno = 2026 WHERE anno IS NULL;
INSERT INTO con_tipo_movimiento (anno, cod_tmc, nom_tmc, des_tmc, con_tmc, tradicional, niif)
  SELECT 2026, v.cod, v.nom, v.nom, 0, v.tra, v.nii FROM (
    SELECT 'CON' cod, 'COMPROBANTE DE CONSIGNACION' nom, 'S' tra, 'N' nii UNION ALL
    SELECT 'CDC', 'COMPROBANTE DE CONTABILIDAD', 'S', 'N' UNION ALL
    SELECT 'CCD', 'COMPROBANTE DIARIO DE CONTABILIDAD', 'S', 'N' UNION ALL
    SELECT 'EGR', 'COMPROBANTE DE EGRESO', 'S', 'N' UNION ALL
    SELECT 'NCR', 'NOTA CREDITO', 'S', 'N' UNION ALL
    SELECT 'NDB', 'NOTA DEBITO', 'S', 'N' UNION ALL
    SELECT 'AJU', 'AJUSTE CONTABLE', 'S', 'N' UNION ALL
    SELECT 'API', 'AJUSTE POR INFLACION', 'S', 'N' UNION ALL
    SELECT 'NDC', 'NOTA DE CONTABILIDAD', 'S', 'N' UNION ALL
    SELECT 'CCA', 'COMPROBANTE DE CIERRE', 'S', 'N' UNION ALL
    SELECT 'SIN', 'SALDOS INICIALES', 'S', 'N' UNION ALL
    SELECT 'SIP', 'SALDOS INICIALES DE PRESUPUESTO', 'S', 'N' UNION ALL
    SELECT 'NIF', 'SALDOS INICIALES NIIF', 'N', 'S' UNION ALL
    SELECT 'ICC', 'CANCELACION DE CUENTAS', 'N', 'S' UNION ALL
    SELECT 'ICV', 'COSTO DE VENTA', 'N', 'S' UNION ALL
    SELECT 'IDA', 'DEPRECIACION DE ACTIVOS FIJOS', 'N', 'S' UNION ALL
    SELECT 'IDF', 'DETERIORO DE ACTIVOS FIJOS', 'N', 'S' UNION ALL
    SELECT 'IDT', 'DETERIORO DE CARTERA', 'N', 'S' UNION ALL
    SELECT 'INC', 'NOTA DE CONTABILIDAD NIIF', 'N', 'S' UNION ALL
    SELECT 'ICF', 'NOTAS CREDITO COSTO', 'N', 'S' UNION ALL
    SELECT 'IND', 'NOTAS DEBITO COSTO', 'N', 'S' UNION ALL
    SELECT 'IRC', 'RECLASIFICACION DE CUENTAS', 'N', 'S') v
  WHERE NOT EXISTS (SELECT 1 FROM con_tipo_movimiento x WHERE x.cod_tmc = v.cod AND x.anno = 2026);
-- The working year's balanced-scorecard rows (bsc) of the statistics items (Reportes › Gráficos y Estadísticas), by their
-- report code (datos_sys): Aceptar writes each item's month value and next month's base into its row; no window makes them.
INSERT IGNORE INTO bsc (datos_sys, ano) VALUES ('01', 2026), ('02', 2026), ('03', 2026), ('04', 2026), ('05', 2026), ('10', 2026), ('11', 2026),
  ('12', 2026), ('15', 2026), ('16', 2026), ('17', 2026), ('18', 2026), ('20', 2026), ('22', 2026);
-- Chart rows that other parts seed leave these text columns empty (NULL); the accounting code reads them as text
UPDATE contabilidad SET cod_ter = COALESCE(cod_ter, ''), cod_depende = COALESCE(cod_depende, ''), nat_cue = COALESCE(nat_cue, 'D'),
  tip_cuenta = COALESCE(tip_cuenta, IF(rec_mov = 'S', 'A', 'M')), niv_cuenta = COALESCE(niv_cuenta, 0), aux_ter = COALESCE(aux_ter, 'N'),
  pid_ter = COALESCE(pid_ter, 'N'), pid_costo = COALESCE(pid_costo, 'N'), tradicional = COALESCE(tradicional, 'S'), niif = COALESCE(niif, 'S'),
  cod_cue_niif = COALESCE(cod_cue_niif, cod_cue), nom_cue_niif = COALESCE(nom_cue_niif, nom_cue), cod_depende_niif = COALESCE(cod_depende_niif, cod_depende),
  sal_corriente = COALESCE(sal_corriente, 'S');
UPDATE contabilidad SET cod_ter = '' WHERE cod_ter IS NULL;
-- The balance walks climb cod_depende until "-", the parent the program writes for a class (frmNueCuentaConta).
UPDATE contabilidad SET cod_depende = '-' WHERE niv_cuenta = 1 AND (cod_depende = '' OR cod_depende IS NULL);

-- 010
UPDATE configuracion SET cod_entidad = IFNULL(NULLIF(cod_entidad, ''), '1'), dir_entidad = IFNULL(dir_entidad, 'CALLE 1 # 2-3'),
  tel_entidad = IFNULL(tel_entidad, '6020000000'), correo = IFNULL(correo, 'facturacion@pruebas.example'),
  urldian2 = IFNULL(NULLIF(urldian2, ''), 'http://127.0.0.1:8585'), token = IFNULL(NULLIF(token, ''), 'token-de-pruebas-010'),
  prefijo = IFNULL(NULLIF(prefijo, ''), 'SETP'), prefijod = IFNULL(NULLIF(prefijod, ''), 'DSP'),
  numeracion = IFNULL(NULLIF(numeracion, ''), '18760000001'), ide_setpruebasni = IFNULL(NULLIF(ide_setpruebasni, ''), 'set-nomina-pruebas'),
  ide_software = IFNULL(NULLIF(ide_software, ''), 'software-pruebas'), des_inventario = 'S',
  fax_entidad = IFNULL(fax_entidad, ''), resolucion_facturacion = IFNULL(resolucion_facturacion, ''),
  resolucion_valviza = IFNULL(resolucion_valviza, ''), resolucion_facturaciond = IFNULL(resolucion_facturaciond, ''), dian = IFNULL(dian, 'N');
-- Places (customers' cities) and the DIAN municipality codes of the electronic documents
INSERT IGNORE INTO departamento (cod_dep, nom_dep) VALUES ('76', 'VALLE DEL CAUCA');
INSERT IGNORE INTO municipio (ide_mun, cod_mun, nom_mun, cod_dep) VALUES ('76001', '001', 'CALI', '76');
INSERT IGNORE INTO municipalities (id, department_id, name, code) VALUES (1006, 31, 'CALI', '76001');
INSERT INTO alm_configuracion (num_cotizacion, num_remision) SELECT '0', '0' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM alm_configuracion);
UPDATE alm_configuracion SET num_cotizacion = IFNULL(num_cotizacion, '0'), num_remision = IFNULL(num_remision, '0'),
  num_soporte = IFNULL(num_soporte, '0'), num_nomina = IFNULL(num_nomina, '0'), num_nominanota = IFNULL(num_nominanota, '0');
INSERT IGNORE INTO con_tipo_movimiento (cod_tmc, nom_tmc, con_tmc, anno, des_tmc, tradicional, niif, mov_niif) VALUES
  ('FVE', 'FACTURA DE VENTA', 0, 2026, 'FACTURA DE VENTA', 'S', 'N', 'N'),
  ('ING', 'INGRESO', 0, 2026, 'INGRESO', 'S', 'N', 'N');
UPDATE con_tipo_movimiento SET anno = 2026 WHERE cod_tmc IN ('FVE', 'ING') AND anno IS NULL;
-- The chart rows of the sales part (110505, 130505, 413505, 417005) get their parents up to
-- the class, whose parent is "-", as the balance and carry-forward walks climb cod_depende.
INSERT IGNORE INTO contabilidad (ide_contabilidad, anno_con, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, rec_mov, aux_ter, nat_cue, niv_cuenta,
  cod_depende, cod_depende_niif, tradicional, niif, tip_cuenta)
  VALUES (301011, 2026, '11', 'DISPONIBLE', '11', 'DISPONIBLE', 'N', 'N', 'D', 2, '1', '1', 'S', 'S', 'M'),
         (301012, 2026, '1105', 'CAJA', '1105', 'CAJA', 'N', 'N', 'D', 3, '11', '11', 'S', 'S', 'M'),
         (301001, 2026, '110505', 'CAJA GENERAL', '110505', 'CAJA GENERAL', 'S', 'N', 'D', 4, '1105', '1105', 'S', 'S', 'A'),
         (301013, 2026, '13', 'DEUDORES', '13', 'DEUDORES', 'N', 'N', 'D', 2, '1', '1', 'S', 'S', 'M'),
         (301014, 2026, '1305', 'CLIENTES', '1305', 'CLIENTES', 'N', 'N', 'D', 3, '13', '13', 'S', 'S', 'M'),
         (301004, 2026, '130505', 'CLIENTES NACIONALES', '130505', 'CLIENTES NACIONALES', 'S', 'S', 'D', 4, '1305', '1305', 'S', 'S', 'A'),
         (301015, 2026, '4', 'INGRESOS', '4', 'INGRESOS', 'N', 'N', 'C', 1, '-', '-', 'S', 'S', 'M'),
         (301016, 2026, '41', 'OPERACIONALES', '41', 'OPERACIONALES', 'N', 'N', 'C', 2, '4', '4', 'S', 'S', 'M'),
         (301017, 2026, '4135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', '4135', 'COMERCIO AL POR MAYOR Y AL POR MENOR', 'N', 'N', 'C', 3, '41', '41', 'S', 'S', 'M'),
         (301003, 2026, '413505', 'VENTA DE MERCANCIAS', '413505', 'VENTA DE MERCANCIAS', 'S', 'N', 'C', 4, '4135', '4135', 'S', 'S', 'A'),
         (301018, 2026, '4170', 'OTRAS ACTIVIDADES DE SERVICIOS', '4170', 'OTRAS ACTIVIDADES DE SERVICIOS', 'N', 'N', 'C', 3, '41', '41', 'S', 'S', 'M'),
         (301002, 2026, '417005', 'INGRESOS POR PARQUEADERO', '417005', 'INGRESOS POR PARQUEADERO', 'S', 'N', 'C', 4, '4170', '4170', 'S', 'S', 'A');
INSERT IGNORE INTO alm_parqueadero_conf (codigo, horario, valor, valor_hora, observacion, cod_contable_debito, cod_contable_credito)
  VALUES ('1', '24 HORAS', 5000, 2000, 'GRACIAS POR SU VISITA', '301001', '301002');
-- The invoicing types the order form offers
INSERT IGNORE INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, afecta_contabilidad, interno_externo) VALUES
  ('FAC', 'FACTURACION ARTICULOS CONTADO', 'S', 'E'), ('FACR', 'FACTURACION ARTICULOS CREDITO', 'S', 'E'),
  ('FSC', 'FACTURACION SERVICIOS CONTADO', 'S', 'E'), ('FSR', 'FACTURACION SERVICIOS CREDITO', 'S', 'E');
-- The voiding types a service is linked to when it is registered
INSERT IGNORE INTO alm_orden_ingreso_tipo (cod_tipo_ingreso, nom_tipo_ingreso, afecta_contabilidad, interno_externo) VALUES
  ('AFSC', 'ANULACION DE FACTURA DE SERVICIOS A CONTADO', 'S', 'E'), ('AFSR', 'ANULACION DE FACTURA DE SERVICIOS A CREDITO', 'S', 'E');

-- 011
INSERT IGNORE INTO especialidad (ide_especialidad, cod_especialidad, nom_especialidad) VALUES (-1, '', '');
INSERT IGNORE INTO idioma (ide_idioma, cod_idioma, nom_idioma) VALUES (1, 'ES', 'ESPAÑOL'), (2, 'EN', 'INGLES');
INSERT IGNORE INTO pais (ide_pais, cod_pais, nom_pais) VALUES (57, 'CO', 'COLOMBIA');
-- The CV lists a country's departments: the seeded department is Colombia's
UPDATE departamento SET ide_pais = '57' WHERE cod_dep = '76';
INSERT IGNORE INTO tipo_identificacion (ide_tipo_identificacion, nom_tipo_identificacion) VALUES (13, 'CEDULA DE CIUDADANIA');

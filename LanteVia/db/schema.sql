-- Base schema of the LanteVia database (MariaDB, latin1), loaded once by setup.sh.
-- It holds the tables and columns the program uses but does not create itself. At the first login
-- the program's own upgrade pass (VerificoVersion -> Actualizo_Version_del_Sistema ->
-- ACTUALIZO_VISTAS) adds every other table, column, view and routine and sets the version.
-- There is no `version` table here: the pass creates it and so runs all its steps.
-- Seed: one entity (from conf_com 1), depot 1 and user admin / admin (profile 1, Administrador).
-- usu_clave is plain here: the upgrade pass stores password(usu_clave) in its place.

SET SESSION sql_mode = 'NO_AUTO_VALUE_ON_ZERO';

CREATE TABLE usuarios (
  usu_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  usu_nombre varchar(45) NOT NULL,
  usu_nomyap varchar(100) DEFAULT NULL,
  usu_clave varchar(45) DEFAULT NULL,
  usu_perfil int(11) DEFAULT NULL,
  usu_dir varchar(150) DEFAULT NULL,
  usu_tel varchar(60) DEFAULT NULL,
  usu_activo varchar(2) DEFAULT 'SI',
  PRIMARY KEY (usu_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE perfiles (
  id int(10) unsigned NOT NULL,
  descrip varchar(60) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE logs (
  log_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  log_fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP,
  log_usu varchar(45) DEFAULT NULL,
  log_tipo varchar(200) DEFAULT NULL,
  log_detalle varchar(2000) DEFAULT NULL,
  log_query text,
  log_host varchar(145) DEFAULT NULL,
  PRIMARY KEY (log_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_com (
  com_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  com_nombre varchar(150) DEFAULT NULL,
  com_direccion varchar(150) DEFAULT NULL,
  com_telefono varchar(60) DEFAULT NULL,
  com_cuit varchar(20) DEFAULT NULL,
  com_host varchar(100) DEFAULT '',
  com_host_usu varchar(50) DEFAULT '',
  com_host_pas varchar(50) DEFAULT '',
  com_host_sinc varchar(2) DEFAULT 'NO',
  com_emp_cod varchar(20) DEFAULT '0',
  afip_mod_hab varchar(60) DEFAULT NULL,
  com_ib varchar(20) DEFAULT NULL,
  com_iniact varchar(50) DEFAULT NULL,
  com_host_db varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (com_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- conf_afip and the three conf_com columns above are what the upgrade's AGREGO_TABLA_CONF_AFIP makes;
-- they are here so the seed can point conf_afip at the test certificate and key setup.sh makes.
CREATE TABLE conf_afip (
  afip_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  afip_wsaa varchar(300) NOT NULL DEFAULT '',
  afip_wsfe varchar(300) NOT NULL DEFAULT '',
  afip_wspfd varchar(300) NOT NULL DEFAULT '',
  afip_wspas varchar(200) NOT NULL DEFAULT '',
  PRIMARY KEY (afip_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_sistema (
  sys_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  sys_cant_decimales int(11) NOT NULL DEFAULT 2,
  sys_cant_dias int(11) NOT NULL DEFAULT 30,
  sys_control_caja varchar(20) NOT NULL DEFAULT 'NO',
  sys_impresora_factura_a varchar(250) DEFAULT NULL,
  sys_impresora_factura_b varchar(250) DEFAULT NULL,
  sys_impresora_remito varchar(250) DEFAULT NULL,
  sys_impresora_fiscal varchar(250) DEFAULT NULL,
  sys_impresora_fiscal_port varchar(10) DEFAULT '1',
  sys_cantidad_factura_a smallint(6) NOT NULL DEFAULT 1,
  sys_cantidad_factura_b smallint(6) NOT NULL DEFAULT 1,
  sys_cantidad_remito smallint(6) NOT NULL DEFAULT 1,
  sys_valida_cuit_cliente tinyint(4) NOT NULL DEFAULT 0,
  sys_talles tinyint(4) NOT NULL DEFAULT 0,
  PRIMARY KEY (sys_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_seguridad (
  seg_gen_ven tinyint(1) unsigned NOT NULL DEFAULT 0,
  seg_gen_enc tinyint(1) unsigned NOT NULL DEFAULT 0,
  seg_mas_ven tinyint(1) unsigned NOT NULL DEFAULT 0,
  seg_mas_enc tinyint(1) unsigned NOT NULL DEFAULT 0,
  seg_imp_ven tinyint(1) unsigned NOT NULL DEFAULT 0,
  seg_imp_enc tinyint(1) unsigned NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_ventas (
  ven_tipo varchar(50) DEFAULT 'PEDIDO (X)',
  ven_entrega varchar(50) DEFAULT 'Retira en Comercio',
  ven_imp_ped varchar(10) NOT NULL DEFAULT 'False',
  ven_imp_pre varchar(10) NOT NULL DEFAULT 'False',
  ven_imp_fac varchar(10) NOT NULL DEFAULT 'False',
  ven_conserva_listas varchar(10) NOT NULL DEFAULT 'False',
  ven_act_pre varchar(10) NOT NULL DEFAULT 'False',
  ven_lista1 varchar(45) DEFAULT 'Lista 1',
  ven_lista2 varchar(45) DEFAULT 'Lista 2',
  ven_lista3 varchar(45) DEFAULT 'Lista 3'
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Read by ordinal (RecuperoConf_Etiquetas): the upgrade puts enc_remito and ctic_def after
-- ctic_imp_eti and appends rem_format, so nothing else goes here.
CREATE TABLE config_tickets (
  ctic_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  ctic_imp_eti varchar(150) NOT NULL DEFAULT 'Impresora por defecto',
  PRIMARY KEY (ctic_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_codebar (
  cod_visua_alta_venta varchar(10) NOT NULL DEFAULT '0',
  cod_tamanio_font_alta int(11) NOT NULL DEFAULT 8,
  cod_margen_sup double NOT NULL DEFAULT 0,
  cod_margen_izq double NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE conf_facturas (
  conf_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  factura varchar(50) DEFAULT NULL,
  campo varchar(50) DEFAULT NULL,
  margen_izq double DEFAULT 0,
  margen_sup double DEFAULT 0,
  tamanio_tipog int(11) DEFAULT 9,
  negrita varchar(5) DEFAULT 'False',
  PRIMARY KEY (conf_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE talonario (
  tal_id varchar(45) NOT NULL,
  tal_numero double NOT NULL DEFAULT 1,
  PRIMARY KEY (tal_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE formas_pago (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(60) NOT NULL,
  en_uso varchar(2) NOT NULL DEFAULT 'SI',
  orden int(11) NOT NULL DEFAULT 0,
  predeterminada varchar(2) NOT NULL DEFAULT 'NO',
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE formas_pago_det (
  fpago_id int(10) unsigned NOT NULL,
  descrip varchar(60) DEFAULT NULL,
  valor double DEFAULT 0,
  KEY idx_fpago (fpago_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE iva_tipo (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(30) NOT NULL,
  valor double NOT NULL DEFAULT 0,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE cant_copias_to_printer (
  valor int(11) NOT NULL,
  PRIMARY KEY (valor)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE rubros (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(150) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Created here, not by Agrego_Tabla_SUBRUBROS, because the code also filters it by vps_id.
CREATE TABLE subrubros (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(150) NOT NULL,
  rubro_id int(10) unsigned NOT NULL,
  vps_id int(10) unsigned NOT NULL DEFAULT 1,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE marcas (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(150) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE talles (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(60) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE colores (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(60) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE localidades (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(150) NOT NULL,
  provincia varchar(70) DEFAULT '',
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE vendedores (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  nomyape varchar(160) NOT NULL,
  comision double DEFAULT 0,
  activo varchar(2) DEFAULT 'SI',
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE proveedores (
  prov_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  prov_razsoc varchar(150) NOT NULL,
  prov_direccion varchar(150) DEFAULT NULL,
  prov_telefono varchar(60) DEFAULT NULL,
  prov_contacto varchar(100) DEFAULT NULL,
  prov_mail varchar(145) DEFAULT NULL,
  prov_cuit varchar(20) DEFAULT NULL,
  prov_cativa varchar(50) DEFAULT NULL,
  prov_obs varchar(1000) DEFAULT NULL,
  prov_dias varchar(45) DEFAULT NULL,
  prov_dias_cant varchar(45) DEFAULT NULL,
  prov_habilitado varchar(2) DEFAULT 'SI',
  prov_usumodifi varchar(45) DEFAULT NULL,
  PRIMARY KEY (prov_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE proveedores_listas (
  prov_id int(10) unsigned NOT NULL,
  prod_id varchar(200) NOT NULL,
  precio double DEFAULT 0,
  primario varchar(2) DEFAULT 'NO',
  fecha_actualizacion datetime DEFAULT NULL,
  PRIMARY KEY (prov_id, prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE productos (
  prod_id varchar(200) NOT NULL,
  prod_descrip varchar(250) DEFAULT NULL,
  prod_prelis double DEFAULT 0,
  prod_precos double DEFAULT 0,
  iva_id tinyint(3) unsigned DEFAULT 1,
  prod_pre1 double DEFAULT 0,
  prod_pre2 double DEFAULT 0,
  prod_pre3 double DEFAULT 0,
  prod_rent1 double DEFAULT 0,
  prod_rent2 double DEFAULT 0,
  prod_rent3 double DEFAULT 0,
  prod_stock_act double DEFAULT 0,
  prod_stock_cri double DEFAULT 0,
  prod_stock_ped double DEFAULT 0,
  rubro_id int(10) unsigned DEFAULT NULL,
  marca_id int(10) unsigned DEFAULT NULL,
  prod_cod_alternativo varchar(250) DEFAULT NULL,
  prod_ubicacion varchar(245) DEFAULT NULL,
  prod_cod_bulto varchar(250) DEFAULT NULL,
  prod_cant_bulto double DEFAULT 0,
  prov_id int(10) unsigned DEFAULT NULL,
  prod_habilitado varchar(2) DEFAULT 'SI',
  prod_observaciones varchar(500) DEFAULT NULL,
  prod_alerta varchar(2) DEFAULT 'NO',
  prod_precio_manual varchar(2) DEFAULT 'NO',
  usar_rentabilidad varchar(2) NOT NULL DEFAULT 'NO',
  talle_id int(10) unsigned NOT NULL DEFAULT 1,
  color_id int(10) unsigned NOT NULL DEFAULT 1,
  fecha_alta datetime DEFAULT NULL,
  fecha_ult_mov datetime DEFAULT NULL,
  es_produccion int(11) NOT NULL DEFAULT 0,
  fecha_ult_act datetime NOT NULL DEFAULT '2000-01-01',
  PRIMARY KEY (prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Created here, not by CREAR_TABLA_MATERIASPRIMAS, because the code also filters it by vps_id;
-- so productos.es_produccion and the PRODUCCION talonario row (that step's other work) are here too.
CREATE TABLE productos_matprim (
  prod_id varchar(50) NOT NULL,
  matprim_id varchar(50) NOT NULL,
  cant double NOT NULL DEFAULT 1,
  prod_descrip varchar(200) NOT NULL DEFAULT '',
  vps_id int(10) unsigned NOT NULL DEFAULT 1,
  PRIMARY KEY (prod_id, matprim_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE productos_hist (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP,
  prod_id varchar(200) DEFAULT NULL,
  forma_act varchar(200) DEFAULT NULL,
  stock_ant double DEFAULT 0,
  stock_nue double DEFAULT 0,
  usuario varchar(45) DEFAULT NULL,
  host varchar(145) DEFAULT NULL,
  PRIMARY KEY (id),
  KEY idx_ph_prod (prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE productos_temp (
  prod_id varchar(200) NOT NULL,
  prod_descrip varchar(250) DEFAULT NULL,
  prod_precio double DEFAULT 0,
  KEY (prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE clientes (
  clie_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  clie_nombres varchar(150) DEFAULT NULL,
  clie_direccion varchar(150) DEFAULT NULL,
  clie_telefono varchar(60) DEFAULT NULL,
  clie_telefono2 varchar(60) DEFAULT NULL,
  clie_celular varchar(60) DEFAULT NULL,
  clie_mail varchar(145) DEFAULT NULL,
  clie_obs varchar(1000) DEFAULT NULL,
  clie_habilitado varchar(2) DEFAULT 'SI',
  loc_id int(10) unsigned DEFAULT NULL,
  clie_iva varchar(50) DEFAULT 'Consumidor Final',
  clie_vendedor int(10) unsigned DEFAULT NULL,
  clie_lista_precio varchar(50) DEFAULT NULL,
  clie_cuit varchar(20) DEFAULT NULL,
  clie_tipo_doc varchar(10) DEFAULT 'DNI',
  clie_hab_cta varchar(2) DEFAULT 'NO',
  clie_cp varchar(50) DEFAULT NULL,
  clie_cod_pago varchar(100) DEFAULT NULL,
  clie_cod_pago_cod varchar(100) DEFAULT NULL,
  clie_usu_modifi varchar(45) DEFAULT NULL,
  clie_fecha_modifi timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  PRIMARY KEY (clie_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE clientes_contacto_tel (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  clie_id int(10) unsigned NOT NULL,
  fecha datetime DEFAULT NULL,
  responsable varchar(45) DEFAULT NULL,
  detalle varchar(1000) DEFAULT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE cuenta_corriente (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  cliente_id int(10) unsigned DEFAULT NULL,
  fact_id int(10) unsigned DEFAULT 0,
  fecha datetime DEFAULT NULL,
  operacion varchar(45) DEFAULT NULL,
  monto double DEFAULT 0,
  autoriza varchar(45) DEFAULT NULL,
  caja varchar(2) DEFAULT 'SI',
  comision_vendedor varchar(2) DEFAULT 'NO',
  PRIMARY KEY (id),
  KEY idx_cc_clie (cliente_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE cuenta_corriente_prov (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  prov_id int(10) unsigned DEFAULT NULL,
  compra_id int(10) unsigned DEFAULT 0,
  fecha datetime DEFAULT NULL,
  operacion varchar(45) DEFAULT NULL,
  monto double DEFAULT 0,
  forma varchar(60) DEFAULT NULL,
  autoriza varchar(45) DEFAULT NULL,
  caja varchar(2) DEFAULT 'SI',
  PRIMARY KEY (id),
  KEY idx_ccp_prov (prov_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The customers' statements read this and the upgrade pass does not make it: the balance of
-- f_cliente_deuda (payments by their forms of payment, less debts) limited to fecha1..fecha2.
CREATE FUNCTION f_cliente_saldo_fechas(unClie_id varchar(200), fecha1 datetime, fecha2 datetime) RETURNS double
  DETERMINISTIC
  RETURN round(ifnull((SELECT sum(ff.importe) FROM cuenta_corriente cc INNER JOIN cuenta_corriente_clie_fp ff ON cc.id = ff.ccid
                       WHERE operacion LIKE 'PAGO%' AND cliente_id = unClie_id AND fecha BETWEEN fecha1 AND fecha2), 0)
             - ifnull((SELECT sum(monto) FROM cuenta_corriente
                       WHERE operacion LIKE 'DEUDA%' AND cliente_id = unClie_id AND fecha BETWEEN fecha1 AND fecha2), 0), 2);

CREATE TABLE factura (
  fact_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fact_fecha datetime DEFAULT NULL,
  fact_total double DEFAULT 0,
  fact_subtotal double DEFAULT 0,
  fact_items double DEFAULT 0,
  fact_desc double DEFAULT 0,
  fact_costo double DEFAULT 0,
  fact_iva double DEFAULT 0,
  fact_recargo double DEFAULT 0,
  fact_ctacte double DEFAULT 0,
  fact_fpago varchar(50) DEFAULT NULL,
  fact_fpago_det varchar(45) DEFAULT '',
  fact_cuotas int(10) unsigned DEFAULT 0,
  fact_envio varchar(50) DEFAULT 'Mostrador',
  fact_estado varchar(50) DEFAULT NULL,
  fact_responsable varchar(45) DEFAULT NULL,
  fact_fechamodifi timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP,
  fact_host varchar(50) DEFAULT NULL,
  fact_tipo varchar(100) DEFAULT NULL,
  fact_vendedor varchar(145) DEFAULT NULL,
  fact_numero double DEFAULT NULL,
  fact_obs varchar(5000) DEFAULT NULL,
  fact_fecha_facturacion datetime DEFAULT NULL,
  fiscal_total double DEFAULT NULL,
  fiscal_iva double DEFAULT NULL,
  fiscal_numero double DEFAULT NULL,
  nota_credito_nro varchar(45) DEFAULT NULL,
  nota_credito_fecha datetime DEFAULT NULL,
  comision_vendedor varchar(2) DEFAULT NULL,
  PRIMARY KEY (fact_id),
  KEY idx_fac_fec (fact_fecha)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE factura_cliente (
  fact_id int(10) unsigned NOT NULL,
  clie_id int(10) unsigned DEFAULT NULL,
  clie_nomyape varchar(150) DEFAULT NULL,
  clie_direccion varchar(150) DEFAULT NULL,
  clie_telefono varchar(60) DEFAULT NULL,
  clie_localidad varchar(100) DEFAULT NULL,
  clie_iva varchar(50) DEFAULT NULL,
  clie_cuit varchar(20) DEFAULT NULL,
  clie_tipo_doc varchar(10) DEFAULT NULL,
  PRIMARY KEY (fact_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- f_pagos_cliente as the upgrade pass makes it (it drops and makes it again), here so the view below
-- can use it: what was paid on one sale of a customer (the whole sale when it was not on the account).
DELIMITER ;;
CREATE FUNCTION f_pagos_cliente(unClie_id varchar(200), unaFact_id double) RETURNS double
   DETERMINISTIC
   BEGIN
    DECLARE result double;
    DECLARE existe_deuda integer;
    DECLARE sumo_pago double;
    SELECT count(id) into existe_deuda from cuenta_corriente cc  where operacion like 'DEUDA%' and cc.fact_id = unaFact_id and cliente_id =unClie_id;
    IF (existe_deuda > 0) THEN
         select sum(importe_rem) into sumo_pago from  cuenta_corriente cc INNER JOIN cuenta_corriente_clie_rem cf ON cc.id=cf.ccid   where operacion like 'PAGO%' and cf.fact_id = unaFact_id and cliente_id =unClie_id;
   SELECT IF (sumo_pago is NULL,0,sumo_pago) into result;
   ELSE
         SELECT fact_total into result from factura where fact_id = unaFact_id;
   END IF;
     return round(result,2);
     END;;
DELIMITER ;

-- The sellers' "Sabana de Clientes" (Vendedores_ABM) reads this and the upgrade pass does not make it:
-- each sale of a customer with what is still owed on it, as the customers' unpaid sales are listed.
CREATE VIEW view_sabana_deuda AS
SELECT f.fact_id, f.fact_fecha, f.fact_tipo, f.fact_vendedor, c.clie_id, c.clie_nombres, c.clie_direccion,
  c.clie_telefono, f.fact_total, f_pagos_cliente(c.clie_id, f.fact_id) AS pagado,
  f.fact_total - f_pagos_cliente(c.clie_id, f.fact_id) AS deuda
FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id INNER JOIN clientes c ON c.clie_id = fc.clie_id
WHERE f.fact_estado <> 'Eliminado' AND f.fact_tipo NOT IN ('PRESUPUESTO', 'NOTA DE CREDITO', 'FACTURADO');

CREATE TABLE factura_detalle (
  det_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fact_id int(10) unsigned NOT NULL,
  prod_id varchar(45) DEFAULT NULL,
  prod_desc varchar(245) DEFAULT NULL,
  prod_cant double DEFAULT NULL,
  prod_preciou double DEFAULT NULL,
  prod_preciou_sin_iva double DEFAULT NULL,
  prod_iva_xcant double DEFAULT NULL,
  prod_precos double DEFAULT 0,
  prod_prov_id int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (det_id),
  KEY idx_fd_fact (fact_id),
  KEY idx_fd_prod (prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE factura_hist (
  hst_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fact_id double DEFAULT NULL,
  hst_fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP,
  hst_user varchar(45) DEFAULT NULL,
  hst_accion varchar(2000) DEFAULT NULL,
  PRIMARY KEY (hst_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE compras (
  compra_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  prov_id int(10) unsigned DEFAULT NULL,
  compra_fecha datetime DEFAULT NULL,
  compra_fact varchar(20) DEFAULT NULL,
  fact_tipo varchar(10) DEFAULT NULL,
  compra_monto double DEFAULT 0,
  compra_monto_fact double DEFAULT 0,
  compra_iva double DEFAULT 0,
  compra_iibb double DEFAULT 0,
  compra_obs varchar(500) DEFAULT NULL,
  neto21 double DEFAULT 0,
  neto10 double DEFAULT 0,
  neto27 double DEFAULT 0,
  iva21 double DEFAULT 0,
  iva10 double DEFAULT 0,
  iva27 double DEFAULT 0,
  nogravado double DEFAULT 0,
  periva double DEFAULT 0,
  periibb double DEFAULT 0,
  PRIMARY KEY (compra_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE compras_det (
  det_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  compra_id int(10) unsigned NOT NULL,
  prod_id varchar(200) DEFAULT NULL,
  prod_descrip varchar(250) DEFAULT NULL,
  prod_precio double DEFAULT 0,
  prod_variacion double DEFAULT 0,
  prod_cant double DEFAULT 0,
  prod_total double DEFAULT 0,
  prod_bulto double DEFAULT 0,
  PRIMARY KEY (det_id),
  KEY idx_cd_compra (compra_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE compras_v2 (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  prov_id int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE pedidos (
  ped_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  prov_id int(10) unsigned DEFAULT NULL,
  ped_fecha datetime DEFAULT CURRENT_TIMESTAMP,
  ped_fecha_entrega datetime DEFAULT NULL,
  ped_cant_items double DEFAULT 0,
  ped_monto double DEFAULT 0,
  ped_estado varchar(45) DEFAULT 'Pendiente',
  compra_id int(10) unsigned DEFAULT 0,
  PRIMARY KEY (ped_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE pedidos_det (
  ped_id int(10) unsigned NOT NULL,
  prod_id varchar(200) NOT NULL,
  prod_descrip varchar(250) DEFAULT NULL,
  prod_costo double DEFAULT 0,
  prod_stock_act double DEFAULT 0,
  prod_stock_ped double DEFAULT 0,
  cant_compra_ant double DEFAULT 0,
  prov_primario varchar(2) DEFAULT NULL,
  prod_total_costo double DEFAULT 0,
  PRIMARY KEY (ped_id, prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE caja (
  caja_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  caja_estado varchar(20) NOT NULL DEFAULT 'ABIERTA',
  caja_fecha_apertura datetime DEFAULT NULL,
  caja_fecha_cierre varchar(45) DEFAULT NULL,
  caja_monto_apertura double DEFAULT 0,
  caja_monto_cierre double DEFAULT 0,
  caja_resp_apertura varchar(45) DEFAULT NULL,
  caja_resp_cierre varchar(45) DEFAULT NULL,
  caja_diferencia double DEFAULT 0,
  caja_total_real double DEFAULT 0,
  caja_apertura_host varchar(50) DEFAULT NULL,
  caja_ingresos double DEFAULT 0,
  caja_retiros double DEFAULT 0,
  caja_gastos double DEFAULT 0,
  caja_pago_prov double DEFAULT 0,
  caja_cta_cte double DEFAULT 0,
  caja_cant_consig double DEFAULT 0,
  caja_cant_tarjcred double DEFAULT 0,
  caja_cant_ventas double DEFAULT 0,
  caja_tarjeta double DEFAULT 0,
  caja_efectivo double DEFAULT 0,
  caja_cuenta_corriente double DEFAULT 0,
  PRIMARY KEY (caja_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE caja_ingresos (
  ing_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  ing_fecha datetime DEFAULT NULL,
  ing_descrip varchar(250) DEFAULT NULL,
  ing_monto double DEFAULT 0,
  usuario varchar(45) DEFAULT NULL,
  caja varchar(2) DEFAULT 'SI',
  PRIMARY KEY (ing_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE caja_retiros (
  ret_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  ret_fecha datetime DEFAULT NULL,
  ret_descrip varchar(250) DEFAULT NULL,
  ret_monto double DEFAULT 0,
  usuario varchar(45) DEFAULT NULL,
  caja varchar(2) DEFAULT 'SI',
  PRIMARY KEY (ret_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE gastos_det (
  id int(10) unsigned NOT NULL AUTO_INCREMENT,
  descrip varchar(150) NOT NULL,
  PRIMARY KEY (id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE gastos (
  gasto_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  gasto_fecha datetime DEFAULT NULL,
  gasto_descrip varchar(250) DEFAULT NULL,
  gasto_monto double DEFAULT 0,
  gasto_det_id int(10) unsigned DEFAULT NULL,
  usuario varchar(45) DEFAULT NULL,
  caja varchar(2) DEFAULT 'SI',
  PRIMARY KEY (gasto_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE liquidaciones (
  liq_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fecha datetime DEFAULT NULL,
  vendedor varchar(145) DEFAULT NULL,
  monto double DEFAULT 0,
  PRIMARY KEY (liq_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE liquidaciones_det (
  liq_id int(10) unsigned NOT NULL,
  fact_id int(10) unsigned DEFAULT NULL,
  factura_fiscal varchar(45) DEFAULT NULL,
  fecha datetime DEFAULT NULL,
  cliente varchar(245) DEFAULT NULL,
  operacion varchar(45) DEFAULT NULL,
  monto double DEFAULT 0,
  montosiniva double DEFAULT 0,
  comision double DEFAULT 0,
  KEY idx_ld_liq (liq_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Flag table of UPDATE_CON_VISTAS_REESTRUCTURADAS (backfill of old sales details): a new
-- database has nothing to backfill, and that step needs views that do not exist yet.
CREATE TABLE tmp_tmp (
  exec_proc int(10) unsigned NOT NULL,
  PRIMARY KEY (exec_proc)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Created here with its seeded row, not by CREO_TABLA_CONFIGURACION_REMOTA, so productos.fecha_ult_act
-- (that step's other work) is above; conf_tiempo, conf_host_act and tmail_* are here too, so their
-- steps keep the seed. The upgrade pass adds conf_puerto, ent_id and fec_ult_act_img. The web
-- platform, the cloud copy (database conf_hash on the host conf_url: set conf_url to localhost for it)
-- and the mail are the stand-ins setup.sh starts on this machine.
CREATE TABLE conf_remoto (
  conf_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  conf_hash varchar(500) DEFAULT NULL,
  conf_uso varchar(50) DEFAULT NULL,
  conf_user varchar(50) DEFAULT NULL,
  conf_pass varchar(60) DEFAULT NULL,
  conf_url varchar(500) DEFAULT NULL,
  fec_ult_act datetime DEFAULT '2000-01-01',
  conf_tiempo int(11) NOT NULL DEFAULT 0,
  conf_host_act varchar(80) NOT NULL DEFAULT '',
  tmail_host varchar(100) NOT NULL DEFAULT '',
  tmail_from varchar(100) NOT NULL DEFAULT '',
  tmail_pas varchar(100) NOT NULL DEFAULT '',
  tmail_user varchar(30) NOT NULL DEFAULT '',
  tmail_port varchar(4) NOT NULL DEFAULT '',
  tmail_cc varchar(100) NOT NULL DEFAULT '',
  tmail_cuerpo varchar(9000) NOT NULL DEFAULT '',
  tmail_firma varchar(2500) NOT NULL DEFAULT '',
  PRIMARY KEY (conf_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Seed ------------------------------------------------------------------------------------------

INSERT INTO conf_com (com_id, com_nombre, com_direccion, com_telefono, com_cuit, com_host, com_host_usu,
  com_host_pas, com_host_db)
VALUES (1, 'Comercio Demo', 'Calle 123', '0000-0000', '20-00000000-0', 'localhost', 'sccplat', 'sccplat',
  'scc_remoto');

INSERT INTO conf_remoto (conf_id, conf_hash, conf_uso, conf_user, conf_pass, conf_url, conf_tiempo,
  tmail_host, tmail_from, tmail_pas, tmail_user, tmail_port, tmail_cuerpo, tmail_firma)
VALUES (1, 'scc_remoto', 'Productos', 'sccplat', 'sccplat', 'http://127.0.0.1:8086/', 30,
  '127.0.0.1', 'ventas@comercio.example', 'ventas', 'ventas', '2525',
  'Estimado/a @Cliente: le enviamos adjunto su @Tipo.', 'Comercio Demo');

INSERT INTO conf_afip (afip_id, afip_wspfd, afip_wspas)
VALUES (1, '/var/lib/lantevia/afip/prueba.crt', '/var/lib/lantevia/afip/prueba.key');

INSERT INTO perfiles (id, descrip) VALUES (1, 'Administrador'), (2, 'Encargado'), (3, 'Vendedor');

INSERT INTO usuarios (usu_id, usu_nombre, usu_nomyap, usu_clave, usu_perfil, usu_dir, usu_tel, usu_activo)
VALUES (1, 'admin', 'Administrador', 'admin', 1, '', '', 'SI');

INSERT INTO conf_sistema (sys_id, sys_cant_decimales, sys_cant_dias, sys_control_caja,
  sys_impresora_factura_a, sys_impresora_factura_b, sys_impresora_remito, sys_impresora_fiscal,
  sys_impresora_fiscal_port, sys_cantidad_factura_a, sys_cantidad_factura_b, sys_cantidad_remito)
VALUES (1, 2, 30, 'NO', 'Impresora por defecto', 'Impresora por defecto', 'Impresora por defecto',
  'SIN IMPRESORA FISCAL', '1', 1, 1, 1);

INSERT INTO conf_seguridad () VALUES ();
INSERT INTO conf_ventas () VALUES ();
INSERT INTO conf_codebar () VALUES ();
INSERT INTO config_tickets (ctic_id, ctic_imp_eti) VALUES (1, 'PDF');

INSERT INTO talonario (tal_id, tal_numero) VALUES ('FACTURA A', 1), ('FACTURA B', 1),
  ('PEDIDO (X)', 1), ('PRESUPUESTO', 1), ('PRODUCCION', 1);

INSERT INTO formas_pago (id, descrip, en_uso, orden, predeterminada) VALUES
  (1, 'EFECTIVO', 'SI', 1, 'SI'), (2, 'TARJETA DE DEBITO', 'SI', 2, 'NO'),
  (3, 'CUENTA CORRIENTE', 'SI', 3, 'NO'), (4, 'TARJETA DE CREDITO', 'NO', 4, 'NO'),
  (5, 'PAGO COMBINADO', 'SI', 5, 'NO'), (6, 'TRANSFERENCIA BANCARIA', 'SI', 6, 'NO'),
  (7, 'CHEQUE', 'SI', 7, 'NO');

INSERT INTO iva_tipo (id, descrip, valor) VALUES (1, '21%', 21), (2, '10.5%', 10.5), (3, '27%', 27), (4, '0%', 0);
INSERT INTO cant_copias_to_printer (valor) VALUES (1), (2), (3);
INSERT INTO rubros (id, descrip) VALUES (1, 'Sin Especificar');
INSERT INTO marcas (id, descrip) VALUES (1, 'Sin Especificar');
INSERT INTO talles (id, descrip) VALUES (1, 'Sin Especificar');
INSERT INTO colores (id, descrip) VALUES (1, 'Sin Especificar');
INSERT INTO localidades (id, descrip, provincia) VALUES (1, 'Sin Especificar', '');
INSERT INTO gastos_det (id, descrip) VALUES (1, 'Varios');

-- prov_id 0 stands for "no supplier" (Proveedores_ABM sets it when a supplier is deleted).
INSERT INTO proveedores (prov_id, prov_razsoc, prov_cativa, prov_habilitado)
VALUES (0, 'Sin Especificar', 'Consumidor Final', 'SI'), (1, 'Proveedor General', 'Consumidor Final', 'SI');

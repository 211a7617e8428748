-- Stand-in for the remote databases the program reaches through its ODBC DSN sccprof, on the local
-- MariaDB; setup.sh loads this file once into the database scc_remoto:
-- - productos: the cloud copy of the products (SCC_CLOUD.vb: conf_remoto.conf_hash names this
--   database) and a branch's products (PRODUCTOS_CONSULTA_SUCURSALES, through a conexiones row);
-- - products, products_description, products_to_categories: the web shop (class_ConexionRemota,
--   Productos_DET_REMOTO: conf_com.com_host_db names this database);
-- - then the second program database scc_obsabex, into which INSERTAR_VENTA_EN_SERVIDOR_REMOTO copies
--   a sale on the program's own connection.

CREATE TABLE productos (
  prod_id varchar(200) NOT NULL,
  prod_descrip varchar(250) DEFAULT NULL,
  prod_precos double DEFAULT 0,
  iva_id tinyint(3) unsigned DEFAULT 1,
  prod_pre1 double DEFAULT 0,
  prod_pre2 double DEFAULT 0,
  prod_pre3 double DEFAULT 0,
  prod_alerta_on varchar(2) NOT NULL DEFAULT 'SI',
  tiene_subprod int(11) NOT NULL DEFAULT 0,
  prod_oferta varchar(2) NOT NULL DEFAULT 'NO',
  costo_prov double NOT NULL DEFAULT 0,
  tp1 double NOT NULL DEFAULT 0,
  tp2 double NOT NULL DEFAULT 0,
  tp3 double NOT NULL DEFAULT 0,
  prod_rent1 double DEFAULT 0,
  prod_rent2 double DEFAULT 0,
  prod_rent3 double DEFAULT 0,
  prod_stock_act double DEFAULT 0,
  prod_stock_cri double DEFAULT 0,
  prod_stock_ped double DEFAULT 0,
  rubro_id int(10) unsigned DEFAULT NULL,
  marca_id int(10) unsigned DEFAULT NULL,
  prod_balanza varchar(2) NOT NULL DEFAULT 'NO',
  tipo_id int(10) unsigned NOT NULL DEFAULT 0,
  cant_ponderada double NOT NULL DEFAULT 1,
  prod_cod_alternativo varchar(250) DEFAULT NULL,
  prod_ubicacion varchar(245) DEFAULT NULL,
  prov_id int(10) unsigned DEFAULT NULL,
  prod_habilitado varchar(2) DEFAULT 'SI',
  prod_observaciones varchar(5000) DEFAULT NULL,
  prod_alerta varchar(2) DEFAULT 'NO',
  prod_precio_manual varchar(2) DEFAULT 'NO',
  usar_rentabilidad varchar(2) NOT NULL DEFAULT 'NO',
  fecha_alta datetime DEFAULT NULL,
  talle_id int(10) unsigned NOT NULL DEFAULT 0,
  color_id int(10) unsigned NOT NULL DEFAULT 0,
  envio_web varchar(2) NOT NULL DEFAULT 'NO',
  subrubro_id int(10) unsigned DEFAULT 0,
  subrubro3_id int(10) unsigned DEFAULT 0,
  mon_id int(11) NOT NULL DEFAULT 1,
  es_matprim int(11) NOT NULL DEFAULT 0,
  es_produccion int(11) NOT NULL DEFAULT 0,
  prod_pre4 double NOT NULL DEFAULT 0,
  prod_rent4 double NOT NULL DEFAULT 0,
  prod_pre5 double NOT NULL DEFAULT 0,
  prod_rent5 double NOT NULL DEFAULT 0,
  unidad_id int(10) NOT NULL DEFAULT 1,
  es_servicio int(11) NOT NULL DEFAULT 0,
  prod_impint double NOT NULL DEFAULT 0,
  costo_flete double NOT NULL DEFAULT 0,
  fecha_ult_act datetime NOT NULL DEFAULT '2000-01-01 00:00:00',
  vps_id int(10) unsigned NOT NULL DEFAULT 1,
  PRIMARY KEY (prod_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE products (
  products_id int(11) NOT NULL,
  products_quantity int(4) NOT NULL DEFAULT 0,
  products_model varchar(64) DEFAULT NULL,
  products_price decimal(15,4) NOT NULL DEFAULT 0,
  products_date_added datetime DEFAULT NULL,
  products_weight decimal(5,2) NOT NULL DEFAULT 0,
  products_status tinyint(1) NOT NULL DEFAULT 0,
  products_tax_class_id int(11) NOT NULL DEFAULT 0,
  PRIMARY KEY (products_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE products_description (
  products_id int(11) NOT NULL,
  language_id int(11) NOT NULL DEFAULT 1,
  products_name varchar(64) NOT NULL DEFAULT '',
  products_description text,
  products_viewed int(5) DEFAULT 0,
  PRIMARY KEY (products_id, language_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE products_to_categories (
  products_id int(11) NOT NULL,
  categories_id int(11) NOT NULL,
  PRIMARY KEY (products_id, categories_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

INSERT INTO productos (prod_id, prod_descrip, prod_pre1, prod_stock_act, fecha_alta)
VALUES ('000001', 'Producto de la sucursal 1', 150, 15, NOW()), ('000002', 'Producto de la sucursal 2', 80, 4, NOW());

INSERT INTO products (products_id, products_quantity, products_model, products_price, products_date_added, products_status)
VALUES (1001, 12, '000001', 150, NOW(), 1);
INSERT INTO products_description (products_id, language_id, products_name, products_description, products_viewed)
VALUES (1001, 2, 'Producto de la tienda web', 'Descripcion en la tienda web', 37);

CREATE DATABASE IF NOT EXISTS scc_obsabex CHARACTER SET latin1 COLLATE latin1_swedish_ci;
USE scc_obsabex;

CREATE TABLE IF NOT EXISTS factura (
  fact_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  ent_id int(10) unsigned NOT NULL DEFAULT 1,
  fact_fecha datetime DEFAULT NULL,
  fact_total double DEFAULT 0,
  fact_subtotal double DEFAULT 0,
  fact_items double DEFAULT 0,
  fact_desc double DEFAULT 0,
  fact_costo double DEFAULT 0,
  fact_iva double DEFAULT 0,
  fact_recargo double DEFAULT 0,
  fact_fpago varchar(50) DEFAULT NULL,
  fact_fpago_det varchar(45) DEFAULT '',
  fact_cuotas int(10) unsigned DEFAULT 0,
  fact_envio varchar(50) DEFAULT 'Mostrador',
  fact_estado varchar(50) DEFAULT NULL,
  fact_responsable varchar(45) DEFAULT NULL,
  fact_host varchar(50) DEFAULT NULL,
  fact_ctacte double DEFAULT 0,
  fact_tipo varchar(100) DEFAULT NULL,
  fact_vendedor varchar(145) DEFAULT NULL,
  fact_talonario double DEFAULT NULL,
  comision_vendedor varchar(2) DEFAULT NULL,
  fact_obs varchar(5000) DEFAULT NULL,
  negocio varchar(100) NOT NULL DEFAULT '',
  postnet varchar(100) DEFAULT NULL,
  tarjeta varchar(150) DEFAULT NULL,
  combinado_efe double DEFAULT 0,
  combinado_tar double DEFAULT 0,
  iva0 double NOT NULL DEFAULT 0,
  iva10 double NOT NULL DEFAULT 0,
  iva21 double NOT NULL DEFAULT 0,
  iva27 double NOT NULL DEFAULT 0,
  pto_venta varchar(25) NOT NULL DEFAULT '',
  ent_forma_stock varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (fact_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE IF NOT EXISTS factura_cliente (
  fact_id int(10) unsigned NOT NULL,
  clie_id int(10) unsigned DEFAULT NULL,
  clie_nomyape varchar(150) DEFAULT NULL,
  clie_direccion varchar(150) DEFAULT NULL,
  clie_telefono varchar(60) DEFAULT NULL,
  clie_localidad varchar(100) DEFAULT NULL,
  clie_iva varchar(50) DEFAULT NULL,
  clie_cuit varchar(20) DEFAULT NULL,
  clie_tipo_doc varchar(10) DEFAULT NULL,
  clie_transport varchar(160) DEFAULT NULL,
  clie_telefono2 varchar(145) DEFAULT NULL,
  clie_mail varchar(145) DEFAULT NULL,
  clie_cp varchar(50) DEFAULT NULL,
  PRIMARY KEY (fact_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE IF NOT EXISTS factura_detalle (
  det_id int(10) unsigned NOT NULL AUTO_INCREMENT,
  fact_id int(10) unsigned NOT NULL,
  prod_id varchar(45) DEFAULT NULL,
  prod_desc varchar(245) DEFAULT NULL,
  prod_cant double DEFAULT NULL,
  prod_preciou double DEFAULT NULL,
  prod_preciou_sin_iva double DEFAULT NULL,
  prod_iva_xcant double DEFAULT NULL,
  prod_precos double DEFAULT 0,
  iva double NOT NULL DEFAULT 21,
  serv_tipo varchar(180) NOT NULL DEFAULT '',
  serv_modelo varchar(180) NOT NULL DEFAULT '',
  serv_serie varchar(180) NOT NULL DEFAULT '',
  serv_obs varchar(300) NOT NULL DEFAULT '',
  es_servicio varchar(2) NOT NULL DEFAULT 'NO',
  rubro varchar(50) NOT NULL DEFAULT '',
  marca varchar(50) NOT NULL DEFAULT '',
  proveedor varchar(50) NOT NULL DEFAULT '',
  vps_desc varchar(30) NOT NULL DEFAULT '',
  unidad varchar(15) NOT NULL DEFAULT '',
  prod_prov_id int(10) unsigned DEFAULT NULL,
  subrubro varchar(30) NOT NULL DEFAULT '',
  prod_att_id double NOT NULL DEFAULT 0,
  att1 varchar(60) NOT NULL DEFAULT '',
  att1_desc varchar(60) NOT NULL DEFAULT '',
  att2 varchar(60) NOT NULL DEFAULT '',
  att2_desc varchar(60) NOT NULL DEFAULT '',
  vps_id int(11) NOT NULL DEFAULT 1,
  PRIMARY KEY (det_id),
  KEY idx_fd_fact (fact_id)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

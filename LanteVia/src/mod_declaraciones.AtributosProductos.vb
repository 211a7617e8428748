' Brings an existing MySQL database up to a newer schema by running DDL and a little seed data
' through the shared ODBC connection class_ConexionODBC.CONN. Each private Sub builds one
' OdbcCommand, reassigns its CommandText for every statement and runs it with ExecuteNonQuery, so
' statements inside a Sub run strictly in order. Any exception, such as a table or column that
' already exists or a table that does not, jumps to the Catch, shows the server message in a
' critical MsgBox and skips the rest of that Sub without rethrowing. Several Subs alter tables
' that other Subs here create, so atributos, productos_att and conf_web must exist before the Subs
' that change them run.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Imports System.Media
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Imports System.Data.OleDb


Partial Module mod_declaraciones
	'UTILIZADAS EN LA VERSION 1.3.0.000 LIBERADA EN FEBRERO 2014
	Private Sub PRODUCTOS_CANTIDAD_PONDERADA()
		' The connection is only assigned, never opened, in these Subs, so CONN must already be
		' open or ExecuteNonQuery throws and the error box appears. All four statements share one
		' Try, so if the first ALTER fails because cant_ponderada already exists, the other three
		' are never attempted.
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' NOT NULL DEFAULT 1 fills every existing product row with 1 as the column is added,
            ' so no row is left without a value.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN cant_ponderada DOUBLE NOT NULL DEFAULT 1 COMMENT 'Cantidades ponderada x unidad' ;"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE factura_detalle ADD COLUMN cant_ponderada_unit DOUBLE NOT NULL DEFAULT 1 COMMENT 'Cantidades ponderada x unidad' ;"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE factura_notas_credito_det ADD COLUMN cant_ponderada_unit DOUBLE NOT NULL DEFAULT 1 COMMENT 'Cantidades ponderada x unidad' ;"
            comm.ExecuteNonQuery()
            ' MODIFY restates the whole column definition; the charset, collation and NULL default
            ' written here replace what cliente had before, not only its length.
            comm.CommandText = "ALTER TABLE liquidaciones_det MODIFY COLUMN cliente VARCHAR(245) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	''' <summary>
	''' Creates the table keyed by fact_id with no foreign key declared here; if factura_optica
	''' already exists the CREATE fails and the error is only shown to the user.
	''' </summary>
	Private Sub TABLA_FACTURA_OPTICA()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The le_ and ce_ groups share one layout: eight short text columns, two 60-character
            ' descriptions and two double prices. Every column except fact_id allows NULL, so a
            ' row can be inserted with just the key.
            comm.CommandText = "CREATE TABLE  factura_optica " & _
             "(   fact_id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
            " le_od_esf varchar(20) DEFAULT NULL, " & _
             " le_od_cil varchar(20) DEFAULT NULL, " & _
             " le_od_en varchar(20) DEFAULT NULL, " & _
             " le_od_dnp varchar(20) DEFAULT NULL, " & _
             " le_oi_esf varchar(20) DEFAULT NULL, " & _
             " le_oi_cil varchar(20) DEFAULT NULL, " & _
             " le_oi_en varchar(20) DEFAULT NULL, " & _
             " le_oi_dnp varchar(20) DEFAULT NULL, " & _
             " le_cristal varchar(60) DEFAULT NULL, " & _
             " le_armazon varchar(60) DEFAULT NULL, " & _
             " le_cristal_pre double DEFAULT NULL, " & _
             " le_armazon_pre double DEFAULT NULL, " & _
             " ce_od_esf varchar(20) DEFAULT NULL, " & _
             " ce_od_cil varchar(20) DEFAULT NULL, " & _
             " ce_od_en varchar(20) DEFAULT NULL, " & _
             " ce_od_dnp varchar(20) DEFAULT NULL, " & _
             " ce_oi_esf varchar(20) DEFAULT NULL, " & _
             " ce_oi_cil varchar(20) DEFAULT NULL, " & _
             " ce_oi_en varchar(20) DEFAULT NULL, " & _
             " ce_oi_dnp varchar(20) DEFAULT NULL, " & _
             " ce_cristal varchar(60) DEFAULT NULL, " & _
             " ce_armazon varchar(60) DEFAULT NULL, " & _
             " ce_cristal_pre double DEFAULT NULL, " & _
             " ce_armazon_pre double DEFAULT NULL, " & _
             " doc_receta varchar(120) DEFAULT NULL, " & _
             " osocial varchar(60) DEFAULT NULL, " & _
             " obs varchar(2500) DEFAULT NULL, " & _
             " fec_receta date DEFAULT NULL, " & _
             " senia double DEFAULT NULL, " & _
             " PRIMARY KEY (fact_id) " & _
             ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Facturas de Opticas';"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	''' <summary>
	''' The index statements target productos_att, so they only succeed once PRODUCTOS_ATRIBUTOS has
	''' created it; if that table is missing, bulk_cant_acu is still added to productos before the
	''' Catch stops the Sub.
	''' </summary>
	Private Sub PRODUCTOS_BULTOS_CANTIDADES_ACUMULADAS()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.CommandText = "ALTER TABLE productos ADD COLUMN bulk_cant_acu VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Cantidades acumuladas de bultos' ;"
            comm.ExecuteNonQuery()
            ' This composite index leads with id_int, so it serves lookups on id_int alone or
            ' id_int plus prod_id; the next index on prod_id alone covers searches that know only
            ' the product.
            comm.CommandText = "ALTER TABLE productos_att ADD INDEX prod_id_att_id(id_int, prod_id);"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE productos_att ADD INDEX prod_id_att(prod_id);"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub CREO_CAMPO_CONF_REMOTO_CONF_HOST_ACT()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Existing rows receive an empty string, so conf_host_act is never NULL.
            comm.CommandText = "ALTER TABLE conf_remoto ADD COLUMN conf_host_act VARCHAR(80) NOT NULL DEFAULT '';"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub MODIFICACION_TABLA_FACTURA_CLIENTES_CATEGO()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.CommandText = "ALTER TABLE factura_cliente ADD COLUMN clie_cat VARCHAR(45) NOT NULL DEFAULT '' COMMENT 'Categoria del Cliente' ;"
            comm.ExecuteNonQuery()

            ' Adding vps_id to a key that already held id cannot create duplicates: id was unique
            ' alone, so every (id, vps_id) pair is unique too. Dropping and adding in one ALTER
            ' keeps the table from being left without a primary key between statements.
            comm.CommandText = "ALTER TABLE rubros DROP PRIMARY KEY, " & _
             " ADD PRIMARY KEY  USING BTREE(id, vps_id);"
            comm.ExecuteNonQuery()

            comm.CommandText = "ALTER TABLE marcas DROP PRIMARY KEY, " & _
             " ADD PRIMARY KEY  USING BTREE(id, vps_id);"
            comm.ExecuteNonQuery()

            ' If existing rows repeat the same prov_id, prod_id and vps_id, the server rejects the
            ' new key and the Catch reports it.
            comm.CommandText = "ALTER TABLE proveedores_listas DROP PRIMARY KEY, " & _
             "ADD PRIMARY KEY  USING BTREE(prov_id, prod_id, vps_id);"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub Agrego_Campos_Seguridad_ETIQUETAS()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Both columns are added in a single statement, so either both appear or neither does;
            ' existing rows start at 0.
            comm.CommandText = "ALTER TABLE conf_seguridad " & _
             "ADD COLUMN seg_etiqueta_ven TINYINT(1) UNSIGNED DEFAULT 0, " & _
             "ADD COLUMN seg_etiqueta_enc TINYINT(1) UNSIGNED DEFAULT 0"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub ATRIBUTOS_VALIDA_FECHA()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Needs atributos, created by AGREGO_TABLA_ATRIBUTOS. The default 'NO' leaves every
            ' existing attribute flagged as not a date.
            comm.CommandText = "ALTER TABLE atributos ADD COLUMN valida_fecha VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Valida si es un campo fecha' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub PRODUCTOS_VISUALIZA_DESCRIPCION_DE_ATRIBUTOS()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.CommandText = "ALTER TABLE productos ADD COLUMN ver_att_desc VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Visualiza Descripcion Original en Ventas' ;"
            comm.ExecuteNonQuery()
            ' hab_venta defaults to 'SI', the opposite of ver_att_desc, so existing attribute rows
            ' start enabled while existing products start with the flag off.
            comm.CommandText = "ALTER TABLE productos_att ADD COLUMN hab_venta VARCHAR(2) NOT NULL DEFAULT 'SI' COMMENT 'Habilitado para la venta' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub DESCUENTO_FACTURA_DETALLE()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.CommandText = "ALTER TABLE factura_detalle ADD COLUMN descuento DOUBLE NOT NULL DEFAULT 0 ;"
            comm.ExecuteNonQuery()
            ' Runs only if the factura_detalle ALTER succeeded. Existing client rows get NULL in
            ' fec_nac and an empty string in nombres.
            comm.CommandText = "ALTER TABLE clientes ADD COLUMN fec_nac DATE DEFAULT NULL, ADD COLUMN nombres VARCHAR(50) NOT NULL DEFAULT ''  ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub VENTAS_STOCK_BUSQUEDA_DEFAULT()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' TINYINT(3) sets only a display width; the stored range stays that of a signed
            ' TINYINT, -128 to 127, and existing rows get 0.
            comm.CommandText = "ALTER TABLE conf_ventas ADD COLUMN ven_bus_stock_posit TINYINT(3) NOT NULL DEFAULT 0 ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
	Private Sub MODIFICO_CONF_WEB_AGREGO_HORARIOS_ATENCION()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Needs conf_web from TABLA_CONFIGURACION_WEB. The two ALTERs are separate, so if
            ' horario_att1 already exists this one fails and the contact and messaging columns
            ' below are not added either.
            comm.CommandText = "ALTER TABLE conf_web ADD COLUMN horario_att1 VARCHAR(80) NOT NULL DEFAULT '', " & _
             "ADD COLUMN horario_att2 VARCHAR(80) NOT NULL DEFAULT '',ADD COLUMN horario_att3 VARCHAR(80) NOT NULL DEFAULT '';"
            comm.ExecuteNonQuery()

            comm.CommandText = "ALTER TABLE conf_web ADD COLUMN mail_contacto VARCHAR(80) NOT NULL DEFAULT '', " & _
             "ADD COLUMN whasapflot VARCHAR(2) NOT NULL DEFAULT 'NO',ADD COLUMN whasappnum VARCHAR(15) NOT NULL DEFAULT '';"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub PRODUCTOS_ATRIBUTOS_FACTURA_DETALLE()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' prod_att_id defaults to 0, which no productos_att row can hold because its
            ' AUTO_INCREMENT ids start at 1, so existing invoice lines point to no attribute row.
            ' The same five columns go to the credit-note detail next, keeping both detail tables
            ' parallel.
            comm.CommandText = "ALTER TABLE factura_detalle ADD COLUMN prod_att_id DOUBLE NOT NULL DEFAULT 0, " & _
             "ADD COLUMN att1 VARCHAR(60) NOT NULL DEFAULT '',  " & _
             "ADD COLUMN att1_desc VARCHAR(60) NOT NULL DEFAULT '',  " & _
             "ADD COLUMN att2 VARCHAR(60) NOT NULL DEFAULT '' ,  " & _
             "ADD COLUMN att2_desc VARCHAR(60) NOT NULL DEFAULT '' ;"
            comm.ExecuteNonQuery()

            comm.CommandText = "ALTER TABLE factura_notas_credito_det ADD COLUMN prod_att_id DOUBLE NOT NULL DEFAULT 0, " & _
             "ADD COLUMN att1 VARCHAR(60) NOT NULL DEFAULT '',  " & _
             "ADD COLUMN att1_desc VARCHAR(60) NOT NULL DEFAULT '',  " & _
             "ADD COLUMN att2 VARCHAR(60) NOT NULL DEFAULT '' ,  " & _
             "ADD COLUMN att2_desc VARCHAR(60) NOT NULL DEFAULT '' ;"
            comm.ExecuteNonQuery()
            ' Existing history rows get 0 in both prod_att_id and fact_id.
            comm.CommandText = "ALTER TABLE productos_hist ADD COLUMN prod_att_id DOUBLE NOT NULL DEFAULT 0, ADD COLUMN fact_id DOUBLE NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            comm.CommandText = "ALTER TABLE pedidos_det ADD COLUMN att_id DOUBLE NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            ' Order matters: att_id must exist before the next statement can put it in the key.
            comm.CommandText = "ALTER TABLE control_stock_man_det ADD COLUMN att_id DOUBLE NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            ' Every existing row has att_id 0 at this point, so the new key (prod_id, control_id,
            ' att_id) is accepted only if no two existing rows share prod_id and control_id;
            ' otherwise the Catch reports the duplicate.
            comm.CommandText = "ALTER TABLE control_stock_man_det DROP PRIMARY KEY, ADD PRIMARY KEY  USING BTREE(prod_id, control_id, att_id);"
            comm.ExecuteNonQuery()

            ' Widens prod_observaciones to 5000 characters and sets its charset, collation and
            ' NULL default in the same definition.
            comm.CommandText = "ALTER TABLE productos MODIFY COLUMN prod_observaciones VARCHAR(5000) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub PRODUCTOS_ATRIBUTOS_PPAL()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' AUTO_INCREMENT=1 means the first type inserted receives tipo_id 1.
            comm.CommandText = "CREATE TABLE  productos_tipo ( " & _
             "tipo_id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
             "descrip varchar(80) DEFAULT NULL, " & _
             " vps_id int(10) unsigned NOT NULL DEFAULT '1', " & _
             "PRIMARY KEY (tipo_id)" & _
             ") ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1;"
            comm.ExecuteNonQuery()

            ' Needs atributos to exist. Existing attributes get tipo_id 1, the id the first
            ' productos_tipo row will receive, and an empty orden.
            comm.CommandText = "ALTER TABLE atributos ADD COLUMN orden VARCHAR(45) NOT NULL DEFAULT '', " & _
             "ADD COLUMN tipo_id int(10) unsigned NOT NULL DEFAULT '1' ;"
            comm.ExecuteNonQuery()

            ' Existing products get tipo_id 0 instead, which matches no productos_tipo row since
            ' its ids start at 1.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN tipo_id INTEGER UNSIGNED NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub PRODUCTOS_ATRIBUTOS()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The att columns and stock are NOT NULL with no default, so every insert must supply
            ' them; fec_ult_act is set on insert and refreshed by the server on each update of the
            ' row.
            comm.CommandText = "CREATE TABLE  productos_att ( " & _
             "  id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
             "  prod_id varchar(45) NOT NULL, " & _
             "  vps_id int(10) unsigned NOT NULL DEFAULT '1', " & _
             "  att1 varchar(45) NOT NULL, " & _
             "  att1_desc varchar(80) NOT NULL, " & _
             "  att2 varchar(45) NOT NULL, " & _
             "  att2_desc varchar(80) NOT NULL, " & _
             "  stock double NOT NULL, " & _
             "  id_int TINYINT(3) NOT NULL DEFAULT 0, " & _
             "  fec_ult_act timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP, " & _
             "  PRIMARY KEY (id) " & _
             ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Productos Atributos'; "
            comm.ExecuteNonQuery()

            ' A product cannot hold two rows with the same att1, att1_desc, att2 and att2_desc.
            ' vps_id is not in the index, so the same prod_id and attribute values collide even
            ' under different vps_id values.
            comm.CommandText = "ALTER TABLE productos_att ADD UNIQUE INDEX idx_attr_uniq(att1, att1_desc, att2, att2_desc, prod_id);"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
    Private Sub IMPUESTO_INTERNO()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Five statements add the per-product rate, header totals on factura and
            ' factura_notas_credito, and a per-line rate on both detail tables; all default to 0,
            ' so existing documents read as zero.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN prod_impint double NOT NULL DEFAULT 0 COMMENT 'Impuesto Interno %' ;"
            comm.ExecuteNonQuery()

            comm.CommandText = " ALTER TABLE factura ADD COLUMN imp_int_tot double NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            comm.CommandText = " ALTER TABLE factura_detalle ADD COLUMN prod_impint double NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            comm.CommandText = " ALTER TABLE factura_notas_credito ADD COLUMN imp_int_tot double NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()

            comm.CommandText = " ALTER TABLE factura_notas_credito_det ADD COLUMN prod_impint double NOT NULL DEFAULT 0;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    Private Sub LISTA_PRECIOS_5()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Both product columns are added in one statement, so they appear together or not at
            ' all.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN prod_pre5 double NOT NULL DEFAULT 0 COMMENT 'Lista de Precio 5', " & _
             "ADD COLUMN prod_rent5 double NOT NULL DEFAULT 0 COMMENT 'Rentabilidad de Precio 5'  ;"
            comm.ExecuteNonQuery()

            ' AFTER ven_lista4 requires that column; if it is missing this statement fails after
            ' prod_pre5 and prod_rent5 were already added, leaving productos changed and
            ' conf_ventas not.
            comm.CommandText = "ALTER TABLE conf_ventas ADD COLUMN ven_lista5 VARCHAR(45) NOT NULL DEFAULT 'Lista 5' AFTER ven_lista4;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

	'UTILIZADAS EN LA VERSION 1.3.1.000 LIBERADA EN JULIO 2014
	Private Sub AGREGO_TABLA_ATRIBUTOS()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Other Subs here add valida_fecha, orden and tipo_id to this table, so it must be
            ' created before they run.
            comm.CommandText = "CREATE TABLE  atributos (" & _
             "att_id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
             "att_desc varchar(60) NOT NULL, " & _
             "vps_id int(10) NOT NULL DEFAULT 1 , " & _
             " PRIMARY KEY (att_id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de Atributos de Productos'; "
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub AgregoCampos_CUENTACORRIENTE_PROV_ENT_ID()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Existing rows in both account tables get ent_id 1; the second ALTER runs only if the
            ' first succeeded.
            comm.CommandText = "ALTER TABLE cuenta_corriente_prov ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            comm.ExecuteNonQuery()

            comm.CommandText = "ALTER TABLE cuenta_corriente ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub AgregoCampos_CONF_VENTAS_UNIFICAR_PRODUCTOS_VENTA()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Existing configuration rows get 0.
            comm.CommandText = "ALTER TABLE conf_ventas ADD COLUMN unifica_prods  TINYINT(3) NOT NULL DEFAULT 0 COMMENT  '0 No Unifica | 1 Unifica por prod_id' ;"
            comm.ExecuteNonQuery()

            ' fecha_del is filled with the current time on insert and refreshed on any update of
            ' the row.
            comm.CommandText = "CREATE TABLE  productos_del ( id_del int(10) unsigned NOT NULL AUTO_INCREMENT,   prod_id varchar(80) NOT NULL,  vps_id int(10) unsigned NOT NULL,  fecha_del timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,  PRIMARY KEY (id_del) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Productos Eliminados';"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub TABLA_AUTOCONTADOR()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' CREATE and ALTER share one Try, so if auto_contador already exists the CREATE fails
            ' and the valor column is not added.
            comm.CommandText = "CREATE TABLE auto_contador (id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, PRIMARY KEY (id)) ENGINE = InnoDB COMMENT = 'Contador automatico';"
            comm.ExecuteNonQuery()

            ' With valor defaulting to 'a', a row can be inserted without naming id, and each
            ' insert receives the next AUTO_INCREMENT value.
            comm.CommandText = "ALTER TABLE auto_contador ADD COLUMN valor VARCHAR(1) NOT NULL DEFAULT 'a' AFTER id;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub AGREGO_CAMPO_FECHA_ULT_ACT_IMG()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' NOT NULL with a fixed early default gives every existing row a value to compare
            ' later timestamps against.
            comm.CommandText = "ALTER TABLE conf_remoto ADD COLUMN fec_ult_act_img DATETIME NOT NULL DEFAULT '2000-01-01' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	Private Sub TABLA_CONFIGURACION_WEB()
		Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Every message column is NOT NULL with a default, so a row needs only an id.
            comm.CommandText = "CREATE TABLE conf_web (id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, mensaje_ppal VARCHAR(245) NOT NULL DEFAULT 'BIENVENIDO A', mensaje_init1 VARCHAR(200) NOT NULL DEFAULT 'Consulte el catalogo de nuestros productos',  mensaje_init2 VARCHAR(200) NOT NULL DEFAULT 'Registrese como cliente en nuestra web',   mensaje_init3 VARCHAR(200) NOT NULL DEFAULT 'Genere un pedido desde nuestra web',   mensaje_color_hex VARCHAR(10) NOT NULL DEFAULT 'fff',  PRIMARY KEY (id) ) ENGINE = InnoDB;"
            comm.ExecuteNonQuery()

            ' Seeds a single row with id 1; the other columns take their defaults. If the CREATE
            ' failed, this insert and the productos ALTER are skipped.
            comm.CommandText = "INSERT INTO conf_web (id, mensaje_ppal) VALUES (1, 'BIENVENIDOS A MI EMPRESA' );"
            comm.ExecuteNonQuery()

            ' Existing products start with prod_oferta set to 'NO'.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN prod_oferta VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Producto en Oferta Web' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
	End Sub
	
End Module

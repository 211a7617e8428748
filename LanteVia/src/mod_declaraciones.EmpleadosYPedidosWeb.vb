' Each private procedure here applies one set of schema changes to the MySQL database behind
' class_ConexionODBC.CONN: it creates tables, adds or alters columns and indexes, and seeds or
' back-fills rows. They all follow one pattern. A single OdbcCommand is bound to that shared
' connection, its CommandText is swapped before each ExecuteNonQuery, and the statements run in
' the order written. The whole sequence sits inside one Try, so the first statement that fails
' (for example, on a table or column that already exists) skips the rest of that procedure and
' shows its message in a critical MsgBox instead of raising it to the caller. Statements that ran
' before the failure stay applied, because nothing wraps them in a transaction. The connection is
' never opened or closed here, so it must already be open when any of these is called.
Partial Module mod_declaraciones

    ''' <summary>
    ''' Creates the price history table and seeds it from productos. It then adds the codigo_sku
    ''' column and its index, so a failed CREATE also skips the seed and the SKU changes.
    ''' </summary>
    Private Sub HISTORICO_PRECIOS()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' fecha takes the current time on insert and is refreshed on every later update of the
            ' row. The first stored time of a change is therefore lost if the row is edited.
            cmdy.CommandText = " CREATE TABLE  productos_prehis (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP COMMENT 'Fecha de Movimiento',  prod_id varchar(200) DEFAULT NULL,  nuevo_precio double DEFAULT NULL COMMENT 'Nuevo Precio',  usuario varchar(45) DEFAULT NULL,  host varchar(145) DEFAULT NULL,  vps_id int(10) unsigned NOT NULL DEFAULT '1', PRIMARY KEY (id),  KEY productos_prehis (prod_id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Historico de Movimiento de Precios Costo';"
            cmdy.ExecuteNonQuery()
            ' Copies every product into the history with its current prod_precos as nuevo_precio,
            ' the literal user 'IMPORTACION' and an empty host. For example, a product with
            ' prod_precos 150 gets one history row with nuevo_precio 150. An empty productos table
            ' inserts nothing.
            cmdy.CommandText = " INSERT INTO productos_prehis (prod_id, nuevo_precio, usuario, host, vps_id )  SELECT prod_id, prod_precos , 'IMPORTACION', '', vps_id FROM productos  "
            cmdy.ExecuteNonQuery()
            ' Existing products get an empty codigo_sku, because the column is NOT NULL with
            ' default ''.
            cmdy.CommandText = "ALTER TABLE productos ADD COLUMN codigo_sku varchar(30) NOT NULL DEFAULT '';"
            cmdy.ExecuteNonQuery()
            ' Runs after the ADD COLUMN because the index needs the column to exist. The index is
            ' not unique, so several products may share a codigo_sku.
            cmdy.CommandText = "ALTER TABLE productos ADD INDEX idx_sku(codigo_sku);"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one unsigned TINYINT flag to conf_seguridad. Existing rows start at 0.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_ALERTAS_BLOQUEO_FACTURA_ANTIGUA()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            cmdy.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_bloq_ctacte_fa TINYINT(1) UNSIGNED DEFAULT 0;"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub PRODUCTOS_BULTO_RENTABILIDAD()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Both clauses go in one ALTER, so one execution changes prod_pre to NOT NULL DOUBLE
            ' and adds prod_rent with 0 for existing rows.
            cmdy.CommandText = "ALTER TABLE productos_bulto MODIFY COLUMN prod_pre DOUBLE NOT NULL DEFAULT 0, " & _
                " ADD COLUMN prod_rent DOUBLE NOT NULL DEFAULT 0;"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub FACTURA_WEB()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Because of AUTO_INCREMENT=16, the first row inserted into a fresh table gets fw_id
            ' 16, not 1. prod_id, prod_desc, fw_user, fw_fecha and prod_preu have no default, so
            ' each insert must supply them.
            cmdy.CommandText = "CREATE TABLE  factura_web (  " & _
                " fw_id int(10) unsigned NOT NULL AUTO_INCREMENT,  " & _
                "fw_fecha datetime NOT NULL,  " & _
                "fw_user varchar(45) NOT NULL,  " & _
                "prod_id varchar(45) NOT NULL,  " & _
                "prod_desc varchar(245) NOT NULL,  " & _
                "prod_cant double NOT NULL DEFAULT '1',  " & _
                "prod_preu double NOT NULL,  " & _
                "clie_id int(10) unsigned NOT NULL DEFAULT '0',  " & _
                "tipo varchar(45) NOT NULL DEFAULT '',  " & _
                "desc_general double NOT NULL DEFAULT '0',  " & _
                "tiene_desc_mayo varchar(2) NOT NULL DEFAULT 'NO',  " & _
                "negocio varchar(45) NOT NULL DEFAULT '',  " & _
                "edit_fact_id double NOT NULL DEFAULT '0',  " & _
                "PRIMARY KEY (fw_id)) ENGINE=InnoDB AUTO_INCREMENT=16 DEFAULT CHARSET=latin1 COMMENT='Factura TEMP WEB';"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub AGREGO_COLUMNA_FORMULAS_PRODUCTOS()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Adds four DOUBLE columns in one statement, and all existing products start at 0. If
            ' any one of them already exists, the whole statement fails, and the back-fill and the
            ' factura change below are skipped.
            cmdy.CommandText = "ALTER TABLE productos ADD COLUMN costo_prov DOUBLE  NOT NULL DEFAULT 0," & _
                              "ADD COLUMN tp1 DOUBLE  NOT NULL DEFAULT 0, " & _
                              "ADD COLUMN tp2 DOUBLE  NOT NULL DEFAULT 0, " & _
                              "ADD COLUMN tp3 DOUBLE  NOT NULL DEFAULT 0 ;"
            cmdy.ExecuteNonQuery()

            ' Back-fills costo_prov from prod_precos for every product. A product at prod_precos
            ' 80 starts with costo_prov 80, while tp1 to tp3 stay 0.
            cmdy.CommandText = "UPDATE productos set costo_prov = prod_precos ;"
            cmdy.ExecuteNonQuery()

            ' MODIFY only works on an existing column, so AGREGO_CAMPO_FACTURA_LISTA_PRECIO must
            ' have run earlier. The default changes from '' to 1, which the VARCHAR column stores
            ' as '1'. Existing values are kept.
            cmdy.CommandText = "ALTER TABLE factura MODIFY COLUMN lista_precio VARCHAR(10) CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL DEFAULT 1 COMMENT 'Lista de Precio Utilizada';"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub PEDIDOS_WEB_JALREVEX()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' The header table starts with only the key and a required fecha. estado is added by a
            ' separate ALTER further down.
            cmdy.CommandText = "CREATE TABLE  pedidos_web (" & _
                                " ped_id int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                "  fecha datetime NOT NULL," & _
                                "  PRIMARY KEY (ped_id)) ENGINE=InnoDB DEFAULT CHARSET=latin1;"
            cmdy.ExecuteNonQuery()

            ' The key is (ped_id, prod_id) and there is no foreign key, so nothing checks that the
            ' ped_id exists in pedidos_web.
            cmdy.CommandText = "CREATE TABLE  pedidos_web_det ( " & _
                "ped_id int(10) unsigned NOT NULL, " & _
                 " prod_id varchar(45) NOT NULL, " & _
                 " cant double NOT NULL, " & _
                 " prod_preciou double NOT NULL DEFAULT '0', " & _
                 " fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP, " & _
                 " operador varchar(60) NOT NULL, " & _
                 " host varchar(60) NOT NULL, " & _
                 " PRIMARY KEY (ped_id, prod_id) USING BTREE" & _
                 ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Pedidos desde WEB';"
            cmdy.ExecuteNonQuery()

            ' Existing headers get estado 'Inicial'. This runs only if both CREATE statements
            ' above succeeded.
            cmdy.CommandText = "ALTER TABLE pedidos_web ADD COLUMN estado VARCHAR(45) NOT NULL DEFAULT 'Inicial' ;"
            cmdy.ExecuteNonQuery()

            ' mesas_temp is created in SCC_RESTO_VERSION, and this step fails into the message box
            ' if that table does not exist yet.
            cmdy.CommandText = "ALTER TABLE mesas_temp ADD COLUMN clie_transport VARCHAR(60) NOT NULL DEFAULT '' ;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub AGREGO_COLUMNA_COSTO_FLETE()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Existing products get costo_flete 0.
            cmdy.CommandText = "ALTER TABLE productos ADD COLUMN costo_flete DOUBLE  NOT NULL DEFAULT 0;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub SCC_RESTO_VERSION()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Creates the table list, then seeds it and creates the per-table detail table. A
            ' failure here stops all later steps, including the factura column.
            cmdy.CommandText = "CREATE TABLE mesas (  id int(10) unsigned NOT NULL AUTO_INCREMENT,  descrip varchar(100) NOT NULL,  pos double NOT NULL DEFAULT '0',  PRIMARY KEY (id)) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Alta de mesas para RESTO';"
            cmdy.ExecuteNonQuery()

            ' Seeds ten rows with explicit ids 1 to 10, and pos equals id in each row. A rerun
            ' after the table exists never reaches this insert, because the CREATE above fails
            ' first.
            cmdy.CommandText = "INSERT INTO mesas (id,descrip,pos) VALUES  (1,'MESA1',1), (2,'MESA2',2), (3,'MESA3',3), (4,'MESA4',4), (5,'MESA5',5), (6,'MESA6',6), (7,'MESA7',7), (8,'MESA8',8), (9,'MESA9',9), (10,'MESA10',10);"
            cmdy.ExecuteNonQuery()

            ' mesa_id is the only required column besides the key. vMesaUniq is a plain index, not
            ' a unique one, so any number of detail rows can share a mesa_id.
            cmdy.CommandText = "CREATE TABLE mesas_temp (   det_id int(10) unsigned NOT NULL AUTO_INCREMENT,  prod_id varchar(45) DEFAULT NULL,  prod_desc varchar(245) DEFAULT NULL,  prod_cant double DEFAULT NULL,  prod_preciou double DEFAULT NULL,  prod_preciou_sin_iva double DEFAULT NULL,  prod_iva_xcant double DEFAULT NULL,  prod_precos double DEFAULT '0',  prod_prov_id int(10) unsigned DEFAULT NULL,  clie_id int(10) unsigned DEFAULT NULL,  forma_pago varchar(50) DEFAULT NULL,  fact_pago_det varchar(50) DEFAULT NULL,  fact_tipo varchar(50) DEFAULT NULL,  fact_envio varchar(50) DEFAULT NULL,  mesa_id varchar(45) NOT NULL,  vendedor varchar(45) DEFAULT NULL,   list_pre varchar(45) DEFAULT NULL,  descuento double DEFAULT '0',  interes double DEFAULT '0',  total double DEFAULT '0',  estado varchar(20) NOT NULL DEFAULT 'INICIAL' COMMENT 'Estado de la Mesa Temp: INICIAL - A COBRAR - COBRADO',  PRIMARY KEY (det_id),  KEY idx_fdet_provid (prod_prov_id),  KEY idx_fdet_prodid (prod_id),  KEY vMesaUniq (mesa_id) USING BTREE) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Detalle de mesas temporales';"
            cmdy.ExecuteNonQuery()

            ' Every existing factura row receives the default 'a' for mesa_id.
            cmdy.CommandText = "ALTER TABLE factura ADD COLUMN mesa_id VARCHAR(100)  NOT NULL DEFAULT 'a' ;"
            cmdy.ExecuteNonQuery()

            ' Existing detail rows get iva_producto 21 and prod_att_id 0.
            cmdy.CommandText = "ALTER TABLE mesas_temp ADD COLUMN iva_producto DOUBLE NOT NULL DEFAULT 21 , ADD COLUMN prod_att_id DOUBLE NOT NULL DEFAULT 0 ;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub MODIFICO_PUNTOS_VENTA_OJO()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' pto_venta becomes VARCHAR(10), so values up to ten characters fit. New rows default
            ' to '00001'.
            cmdy.CommandText = "ALTER TABLE puntos_venta MODIFY COLUMN pto_venta VARCHAR(10)  NOT NULL DEFAULT '00001';"
            cmdy.ExecuteNonQuery()

            ' tmp_ptoventa holds at most one character and defaults to empty. If the puntos_venta
            ' change fails, this step never runs.
            cmdy.CommandText = "ALTER TABLE tmp_tmp ADD COLUMN tmp_ptoventa VARCHAR(1)  NOT NULL DEFAULT '';"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub EMPLEADOS_PAGOS_TABLE()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' A payment row ties to an employee through leg_id. No foreign key is declared and
            ' leg_id is nullable, so a payment can exist without an employee.
            cmdy.CommandText = "CREATE TABLE  legajos_pagos (  " & _
                "  lpid int(10) unsigned NOT NULL AUTO_INCREMENT,   " & _
                " operacion varchar(45) DEFAULT NULL COMMENT 'PAGO',  " & _
                "  monto double DEFAULT '0', " & _
                "  leg_id int(10) unsigned DEFAULT NULL,  " & _
                " fecha datetime DEFAULT NULL,  " & _
                " fecha_mod timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,  " & _
                " autoriza varchar(45) DEFAULT NULL,  " & _
                " negocio varchar(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece ',  " & _
                " obs varchar(245) DEFAULT NULL,  " & _
                " periodo date DEFAULT NULL,  " & _
                " concepto varchar(145) NOT NULL, " & _
                "  PRIMARY KEY (lpid) USING BTREE,  " & _
                " KEY idx_leg_id (leg_id), " & _
                " KEY idx_fecha_procc (fecha) USING BTREE  " & _
                "   ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1; "
            ' concepto is NOT NULL with no default, so every insert must give it a value. lpid,
            ' leg_id and fecha are indexed for lookups by key, employee and date.
            cmdy.ExecuteNonQuery()

            ' lpid has the same type as legajos_pagos.lpid but is not unique here, so one payment
            ' can carry several payment-method rows. No foreign key links the two tables.
            cmdy.CommandText = "CREATE TABLE  legajos_pagos_fp (  " & _
                "  fdp_id int(10) unsigned NOT NULL AUTO_INCREMENT,  " & _
                "  lpid int(10) unsigned NOT NULL,  " & _
                "  forma_pago varchar(60) NOT NULL,  " & _
                " detalle varchar(60) DEFAULT NULL, " & _
                "  transaccion varchar(60) DEFAULT NULL, " & _
                "  importe double NOT NULL DEFAULT '0', " & _
                "  PRIMARY KEY (fdp_id)  " & _
                " ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Formas de Pago Legajos'; "
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub EMPLEADOS_TABLE()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Because of AUTO_INCREMENT=3, the first employee added to a fresh table gets leg_id
            ' 3. Only leg_nomyap is required. leg_fecnac defaults to 1900-01-01. leg_numero is
            ' indexed but not unique, so duplicate numbers are allowed.
            cmdy.CommandText = "CREATE TABLE  legajos (  " & _
                "  leg_id int(10) unsigned NOT NULL AUTO_INCREMENT,  " & _
                "  leg_numero int(10) unsigned DEFAULT NULL,  " & _
                "  leg_nomyap varchar(145) NOT NULL,  " & _
                "  leg_dni varchar(45) DEFAULT NULL,  " & _
                "  leg_cuit varchar(45) DEFAULT NULL,  " & _
                "  leg_fecnac date DEFAULT '1900-01-01',  " & _
                "  leg_dir varchar(45) DEFAULT NULL,  " & _
                "  leg_cp varchar(45) DEFAULT NULL,  " & _
                "  leg_tel varchar(45) DEFAULT NULL,  " & _
                "  leg_cel varchar(45) DEFAULT NULL,  " & _
                "  leg_mail varchar(45) DEFAULT NULL,  " & _
                "  leg_contacto varchar(45) DEFAULT NULL,  " & _
                "  leg_puesto varchar(45) DEFAULT NULL,  " & _
                "  leg_tarea varchar(45) DEFAULT NULL, " & _
                " leg_obs varchar(45) DEFAULT NULL,  " & _
                "  leg_hab varchar(2) DEFAULT NULL,  " & _
                "  fec_ult_mov timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,  " & _
                "  PRIMARY KEY (leg_id),  " & _
                "  KEY idx_leg_nro (leg_numero)  " & _
                "  ) ENGINE=InnoDB AUTO_INCREMENT=3 DEFAULT CHARSET=latin1 COMMENT='Legajos de empleados';  "
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub AGREGO_CLIENTES_PROVINCIA()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Both columns are added in one statement, and existing clients get empty strings.
            cmdy.CommandText = "ALTER TABLE clientes ADD COLUMN provincia VARCHAR(70) NOT NULL DEFAULT '' ,  ADD COLUMN localidad_desc VARCHAR(150) NOT NULL DEFAULT ''  ;"
            cmdy.ExecuteNonQuery()


            ' prod_cant in compras_det becomes a nullable DOUBLE. Existing numeric values are
            ' kept.
            cmdy.CommandText = "ALTER TABLE compras_det MODIFY COLUMN prod_cant DOUBLE DEFAULT NULL;"
            cmdy.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub AGREGO_NEGOCIOS_ENTIDAD()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Existing businesses get ent_id 1.
            cmdy.CommandText = "ALTER TABLE negocios ADD COLUMN ent_id  INTEGER UNSIGNED NOT NULL DEFAULT 1 ;"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub AgregoCampos_CONSULTA_NEGOCIO_REMOTO()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Existing conf_sistema rows get the flag at 0.
            cmdy.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_consulta_neg_remoto TINYINT(3) NOT NULL DEFAULT 0 ;"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub AGREGO_CLIENTES_ENTIDAD()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Existing clients get ent_id 1. If this ALTER fails, conf_gral is never created or
            ' seeded.
            cmdy.CommandText = "ALTER TABLE clientes ADD COLUMN ent_id  INTEGER UNSIGNED NOT NULL DEFAULT 1 ;"
            cmdy.ExecuteNonQuery()


            ' conf_gral starts with one column besides its key, and clie_publico defaults to 'SI'.
            cmdy.CommandText = "CREATE TABLE  conf_gral ( " & _
                                "confgral_id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
                                 " clie_publico VARCHAR(2) DEFAULT 'SI',   " & _
                                 " PRIMARY KEY (confgral_id) " & _
                                  ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Configuracion General para todas las entidades';"
            cmdy.ExecuteNonQuery()

            ' Inserts exactly one row, which gets confgral_id 1 on a freshly created table. A
            ' second run fails at the CREATE or the ALTER first, so it adds no duplicate row.
            cmdy.CommandText = "INSERT INTO conf_gral (clie_publico) VALUES ('SI');"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    Private Sub AGREGO_CAMPO_PROV_FANTASIA_NAME()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Existing suppliers get an empty fantasia. If this fails, the usuarios change is
            ' skipped.
            cmdy.CommandText = "ALTER TABLE proveedores ADD COLUMN fantasia VARCHAR(150) NOT NULL DEFAULT '' ;"
            cmdy.ExecuteNonQuery()

            ' Existing users get an empty usu_mail.
            cmdy.CommandText = "ALTER TABLE usuarios ADD COLUMN usu_mail VARCHAR(145) NOT NULL DEFAULT '' ;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub AGREGO_CAMPO_FACTURA_LISTA_PRECIO()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Creates lista_precio with default ''. AGREGO_COLUMNA_FORMULAS_PRODUCTOS later alters
            ' this column and needs it to exist.
            cmdy.CommandText = " ALTER TABLE factura ADD COLUMN lista_precio VARCHAR(10) NOT NULL DEFAULT '' COMMENT 'Lista de Precio Utilizada' ;"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub AGREGO_CAMPO_CONF_LOCAL_SEGURIDAD()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' The new column must exist before the UPDATE below can set it, hence this order.
            cmdy.CommandText = "ALTER TABLE conf_local ADD COLUMN seguridad_pc VARCHAR(45) NOT NULL DEFAULT '' COMMENT 'Seguridad para puestos' ;"
            cmdy.ExecuteNonQuery()
            ' Overwrites seguridad_pc in every conf_local row with the same fixed value, since
            ' there is no WHERE clause.
            cmdy.CommandText = "UPDATE conf_local set seguridad_pc = '00000-AR' ;"
            cmdy.ExecuteNonQuery()

            ' Existing afip_ta rows get ent_id 1. This is skipped if either conf_local step fails.
            cmdy.CommandText = "ALTER TABLE afip_ta ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1 ;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub CONF_REMOTO_CONF_MAILS()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' Adds all eight mail settings in one statement, so one existing column makes the
            ' whole ALTER fail. tmail_port holds at most four characters, so '587' fits and
            ' '65535' does not.
            cmdy.CommandText = "ALTER TABLE conf_remoto ADD COLUMN tmail_host VARCHAR(100) NOT NULL DEFAULT '',ADD COLUMN tmail_from VARCHAR(100) NOT NULL DEFAULT '',ADD COLUMN tmail_pas VARCHAR(100) NOT NULL DEFAULT '',ADD COLUMN tmail_user VARCHAR(30) NOT NULL DEFAULT '',ADD COLUMN tmail_port VARCHAR(4) NOT NULL DEFAULT '',ADD COLUMN tmail_cc VARCHAR(100) NOT NULL DEFAULT '',ADD COLUMN tmail_cuerpo VARCHAR(9000) NOT NULL DEFAULT '',ADD COLUMN tmail_firma VARCHAR(2500) NOT NULL DEFAULT '';"
            cmdy.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    Private Sub CODIGOS_QR_AFIP()
        Dim cmdy As New System.Data.Odbc.OdbcCommand
        Try
            cmdy.Connection = class_ConexionODBC.CONN
            ' The table starts with fact_id as the only key column. The ALTER below widens that
            ' key.
            cmdy.CommandText = "CREATE TABLE  factura_qr (  " & _
                                  " fact_id int(10) unsigned NOT NULL AUTO_INCREMENT,  " & _
                                  "imagen_qr LONGBLOB DEFAULT NULL,   " & _
                                  " PRIMARY KEY (fact_id) " & _
                                  ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Imagen de facturas QR';"
            cmdy.ExecuteNonQuery()

            ' The primary key is dropped and rebuilt in the same statement, so the table always
            ' has a key. Existing rows get tipo ''. With the new key, fact_id 10 with tipo '' and
            ' fact_id 10 with tipo 'NC' can both exist. fact_id stays first in the key, which
            ' MySQL requires for an AUTO_INCREMENT column.
            cmdy.CommandText = "ALTER TABLE factura_qr ADD COLUMN tipo VARCHAR(45) NOT NULL DEFAULT '' COMMENT 'NC para notas de credito' , " & _
                                " DROP PRIMARY KEY, " & _
                                " ADD PRIMARY KEY  USING BTREE(fact_id, tipo);"
            cmdy.ExecuteNonQuery()


            ' Adds the url column to every QR row with an empty default. It runs only if the key
            ' change above succeeded.
            cmdy.CommandText = "ALTER TABLE factura_qr ADD COLUMN url VARCHAR(545) NOT NULL DEFAULT '' COMMENT 'URL de AFIP' ;"
            cmdy.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


End Module

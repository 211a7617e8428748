' Upgrades a MySQL-style database schema in small steps. Each private routine builds one
' OdbcCommand on the shared connection class_ConexionODBC.CONN and runs its CREATE TABLE, ALTER
' TABLE, INSERT or UPDATE statements one after another. Every routine catches any exception, shows
' it in a critical message box and returns normally, so a failing statement skips only the rest of
' that routine. Some routines depend on others having run first: the ALTERs on conf_local need the
' table from AGREGO_TABLA_CONF_LOCAL, and the CAE routine alters factura_notas_credito, which
' AGREGO_TABLA_FACTURAS_NOTAS_DE_CREDITOS creates. No statement checks for existence first, so a
' second run fails at its first statement on the existing table or column.
Imports System.Data.Odbc

Partial Module mod_declaraciones


    ''' <summary>
    ''' Creates the credit-note detail table and the afip_ta table, then widens logs.log_detalle.
    ''' The three statements run in that order, so if factura_notas_credito_det already exists the
    ''' first CREATE fails and the other two never run.
    ''' </summary>
    Private Sub AGREGO_TABLA_DETALLE_NC()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' fact_id is only indexed and has no FOREIGN KEY clause, so the server does not check
            ' that a matching credit-note header exists. prod_precos defaults to 0, while the
            ' other price columns default to NULL.
            cmd.CommandText = "CREATE TABLE factura_notas_credito_det ( det_id int(10) unsigned NOT NULL AUTO_INCREMENT,fact_id int(10) unsigned NOT NULL, prod_id varchar(45) DEFAULT NULL,  prod_desc varchar(245) DEFAULT NULL,  prod_cant double DEFAULT NULL,   prod_preciou double DEFAULT NULL,   prod_preciou_sin_iva double DEFAULT NULL,   prod_iva_xcant double DEFAULT NULL,   prod_precos double DEFAULT '0',   prod_prov_id int(10) unsigned DEFAULT NULL,   PRIMARY KEY (det_id),   KEY idx_fac_id_fd (fact_id),   KEY idx_fdet_provid (prod_prov_id),   KEY idx_fdet_prodid (prod_id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Detalle de NC';"
            cmd.ExecuteNonQuery()

            ' The ta, token and sign columns are plain text. Each stored entry gets its own
            ' auto-increment id, and fecha is left for the inserting code to fill.
            cmd.CommandText = "CREATE TABLE afip_ta ( id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, ta VARCHAR(5000),  token VARCHAR(2000),  sign VARCHAR(2000),  fecha DATETIME,  PRIMARY KEY (id) ) ENGINE = InnoDB COMMENT = 'TicketAccesoAfip';"
            cmd.ExecuteNonQuery()


            ' MODIFY COLUMN replaces the whole column definition, which is why the charset,
            ' collation and NULL default are restated here. Without them the column would fall
            ' back to the table defaults.
            cmd.CommandText = "ALTER TABLE logs MODIFY COLUMN log_detalle VARCHAR(2000) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The exception is not rethrown, so the caller goes on to its next step even when the
            ' schema change did not happen.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the point-of-sale column to conf_local and widens factura_hist.hst_accion. The second
    ''' statement runs only if the first succeeds.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONF_LOCAL_punto_de_venta()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' Existing conf_local rows, one per host, get the text '0' as their pto_venta. The
            ' column is VARCHAR, not numeric.
            cmd.CommandText = "ALTER TABLE conf_local ADD COLUMN pto_venta VARCHAR(100) NOT NULL DEFAULT '0' COMMENT 'Punto de venta para WSFE'; "
            cmd.ExecuteNonQuery()


            ' The new definition has no NOT NULL, so hst_accion ends up nullable with a NULL
            ' default, whatever its earlier declaration was.
            cmd.CommandText = "ALTER TABLE factura_hist MODIFY COLUMN hst_accion VARCHAR(2000) DEFAULT NULL;"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub



    ''' <summary>
    ''' Adds the same three CAE columns first to factura and then to factura_notas_credito. If the
    ''' factura ALTER fails, for instance because cae already exists, the credit-note table is left
    ''' unchanged.
    ''' </summary>
    Private Sub AGREGO_TABLA_FACTURAS_CAE()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' All three columns are added in one ALTER statement, so a duplicate name in any of
            ' them rejects the whole statement. Existing rows get empty strings, and cae_venc
            ' holds at most 10 characters.
            cmd.CommandText = " ALTER TABLE factura ADD COLUMN cae VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'CAE Afip Factura Electronica', " & _
                            " ADD COLUMN cae_venc VARCHAR(10) NOT NULL DEFAULT '' COMMENT 'Vencimiento CAE', " & _
                            "                ADD COLUMN pto_venta VARCHAR(25) NOT NULL DEFAULT '' COMMENT 'Si se produjo error al guardar lo guardo'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = " ALTER TABLE factura_notas_credito ADD COLUMN cae VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'CAE Afip Factura Electronica', " & _
                              " ADD COLUMN cae_venc VARCHAR(10) NOT NULL DEFAULT '' COMMENT 'Vencimiento CAE', " & _
                              "  ADD COLUMN pto_venta VARCHAR(25) NOT NULL DEFAULT '' COMMENT 'Si se produjo error al guardar lo guardo'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_CONF_LOCAL_forma_factura()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' form_factura stores free text, and existing rows get 'SIN FACTURA'. The column
            ' comment lists numbered options, but nothing here maps those numbers to stored
            ' values.
            cmd.CommandText = "ALTER TABLE conf_local ADD COLUMN form_factura VARCHAR(200) NOT NULL DEFAULT 'SIN FACTURA' COMMENT 'Forma de Factura 1-NA 2-PREIMP 3-CONTFIS 4-FELECTR'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the credit-note header table in a single statement. Whether it exists decides
    ''' whether AGREGO_TABLA_FACTURAS_CAE can finish.
    ''' </summary>
    Private Sub AGREGO_TABLA_FACTURAS_NOTAS_DE_CREDITOS()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' nc_id is this table's own key. fact_id is NOT NULL but defaults to 0 and has no
            ' FOREIGN KEY, so a note can be stored without pointing at an existing invoice. The
            ' definition already includes negocio, postnet, tarjeta, combinado_efe, combinado_tar,
            ' fecha_caduca, fact_editada and devol_stock, which other routines here add to
            ' factura. It does not include cae, cae_venc or pto_venta; those are added later by
            ' AGREGO_TABLA_FACTURAS_CAE.
            cmd.CommandText = "CREATE TABLE  factura_notas_credito ( nc_id int(10) unsigned NOT NULL AUTO_INCREMENT, " & _
                                " fact_id int(10) unsigned NOT NULL DEFAULT '0', " & _
                                " fact_fecha datetime DEFAULT NULL COMMENT 'Fecha de la factura', " & _
                                " fact_total double DEFAULT '0' COMMENT 'Total Facturado', " & _
                                " fact_subtotal double DEFAULT '0', " & _
                                " fact_items double DEFAULT '0' COMMENT 'Cantidad de Items en venta', " & _
                                " fact_desc double DEFAULT '0' COMMENT 'Total de descuento realizado', " & _
                                " fact_costo double DEFAULT '0' COMMENT 'Total de Costo en venta', " & _
                                " fact_iva double DEFAULT '0' COMMENT 'Total de IVA en venta', " & _
                                " fact_recargo double DEFAULT '0' COMMENT 'Total de recargo en venta'," & _
                                " fact_ctacte double DEFAULT '0'," & _
                                " fact_fpago varchar(50) DEFAULT NULL COMMENT 'Forma de Pago'," & _
                                " fact_fpago_det varchar(45) DEFAULT ''," & _
                                " fact_cuotas int(10) unsigned DEFAULT '0' COMMENT 'Cantidad de cuotas en pago'," & _
                                " fact_envio varchar(50) DEFAULT 'Mostrador' COMMENT 'Mostrador o Envio a Domicilio', " & _
                                " fact_estado varchar(50) DEFAULT NULL COMMENT 'Finalizada / Consignacion', " & _
                                " fact_responsable varchar(45) DEFAULT NULL COMMENT 'Usuario que efectua venta'," & _
                                " fact_fechamodifi timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP COMMENT 'Fecha de modificacion', " & _
                                " fact_host varchar(50) DEFAULT NULL, " & _
                                " fact_tipo varchar(100) DEFAULT NULL COMMENT 'Tipo de Factura Remito, Presupuesto, Factura A', " & _
                                " fact_vendedor varchar(145) DEFAULT NULL, " & _
                                " fact_numero double DEFAULT NULL COMMENT 'Numero real de la factura se carga a mano', " & _
                                " fact_obs varchar(5000) DEFAULT NULL, " & _
                                " fact_fecha_facturacion datetime DEFAULT NULL," & _
                                " fiscal_total double DEFAULT NULL," & _
                                " fiscal_iva double DEFAULT NULL," & _
                                " fiscal_numero double DEFAULT NULL," & _
                                " nota_credito_nro varchar(45) DEFAULT NULL," & _
                                " nota_credito_fecha datetime DEFAULT NULL," & _
                                " comision_vendedor varchar(2) DEFAULT NULL," & _
                                " devol_stock varchar(2) NOT NULL DEFAULT 'NO' COMMENT 'Hubo devolucion de stock por ultimo cambio de estado'," & _
                                " fecha_caduca date DEFAULT NULL," & _
                                " fact_editada varchar(2) NOT NULL DEFAULT 'NO' COMMENT 'El Pedido/Presup fue editado', " & _
                                " negocio varchar(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'," & _
                                " medico varchar(100) DEFAULT NULL, " & _
                                " postnet varchar(100) DEFAULT NULL, " & _
                                " tarjeta varchar(150) DEFAULT NULL, " & _
                                " combinado_efe double DEFAULT '0', " & _
                                " combinado_tar double DEFAULT '0', " & _
                                " lista_precio varchar(50) DEFAULT '', " & _
                                " PRIMARY KEY (nc_id), " & _
                                " KEY idx_vend (fact_vendedor) USING BTREE, " & _
                                " KEY idx_fac_fec (fact_fecha)" & _
                                " ) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Facturacion NOTAS DE CREDITOS'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Creates conf_afip, seeds its row, then adds three columns to conf_com. A failure at the
    ''' CREATE skips both the insert and the conf_com change.
    ''' </summary>
    Private Sub AGREGO_TABLA_CONF_AFIP()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE  conf_afip (afip_id int(10) unsigned NOT NULL AUTO_INCREMENT, afip_wsaa varchar(300) NOT NULL DEFAULT '', afip_wsfe varchar(300) NOT NULL DEFAULT '', afip_wspfd varchar(300) NOT NULL DEFAULT '', " & _
                                " afip_wspas varchar(200) NOT NULL DEFAULT '',  " & _
                                " PRIMARY KEY (afip_id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1; "
            cmd.ExecuteNonQuery()

            ' Only afip_id is given; the web-service columns are NOT NULL DEFAULT '', so the
            ' seeded row starts with empty strings. A repeated insert of id 1 would collide with
            ' the primary key.
            cmd.CommandText = "INSERT INTO  conf_afip (afip_id) VALUES (1)"
            cmd.ExecuteNonQuery()

            ' The conf_com columns have neither a default nor NOT NULL, so existing rows get NULL
            ' in each of them.
            cmd.CommandText = "ALTER TABLE conf_com ADD COLUMN afip_mod_hab VARCHAR(60)," & _
                              " ADD COLUMN com_ib VARCHAR(20)," & _
                              " ADD COLUMN com_iniact VARCHAR(50) ;"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_TABLA_FACTURAS_POSTNET()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' The new postnet column is nullable with no default, so existing invoices hold NULL.
            cmd.CommandText = " ALTER TABLE factura ADD COLUMN postnet VARCHAR(100); "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_PARA_PAGO_COMBINADO()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' Existing invoices get 0 in both split-payment amounts rather than NULL.
            cmd.CommandText = " ALTER TABLE factura ADD COLUMN combinado_efe DOUBLE DEFAULT 0, ADD COLUMN combinado_tar DOUBLE DEFAULT 0; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the card table, seeds two cards, marks one payment method as in use and adds
    ''' factura.tarjeta, in that order. An existing tarjetas table stops everything after the
    ''' CREATE.
    ''' </summary>
    Private Sub AGREGO_TABLA_TARJETAS()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE  tarjetas (id int(10) unsigned NOT NULL AUTO_INCREMENT, descrip varchar(150) NOT NULL, " & _
                                "PRIMARY KEY (id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de TARJETAS'; "
            cmd.ExecuteNonQuery()

            ' On a fresh table with AUTO_INCREMENT=1, VISA receives id 1 and MASTERCARD id 2.
            cmd.CommandText = " INSERT INTO tarjetas (descrip) VALUES ('VISA')"
            cmd.ExecuteNonQuery()
            cmd.CommandText = " INSERT INTO tarjetas (descrip) VALUES ('MASTERCARD')"
            cmd.ExecuteNonQuery()

            ' Only the formas_pago row whose id is 4 is changed. If that row is missing, the
            ' UPDATE affects zero rows and raises no error.
            cmd.CommandText = "UPDATE formas_pago set en_uso='SI' where id=4 "
            cmd.ExecuteNonQuery()

            ' factura.tarjeta is plain text of up to 150 characters, with no link to tarjetas.id.
            cmd.CommandText = " ALTER TABLE factura ADD COLUMN tarjeta VARCHAR(150); "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_PRODUCTOS_TEMP_COLOR_PROV_ETC()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' The three columns are nullable with no default, so rows already in productos_temp
            ' get NULL.
            cmd.CommandText = "ALTER TABLE productos_temp ADD COLUMN prod_prov VARCHAR(50)," & _
                              " ADD COLUMN prod_color VARCHAR(50)," & _
                              " ADD COLUMN prod_temporada VARCHAR(50)  ;"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a text negocio column to six cash, expense and current-account tables, each with its
    ''' own ALTER.
    ''' </summary>
    Private Sub AGREGO_CAMPO_negocio_otrasTABLAS()

        Dim cmd As New OdbcCommand

        Try


            cmd.Connection = class_ConexionODBC.CONN


            ' Worked example: if caja_retiros already has negocio, its ALTER throws after
            ' caja_ingresos was altered. gastos, cuenta_corriente, cuenta_corriente_prov and caja
            ' are then left unaltered in this call.
            cmd.CommandText = "ALTER TABLE caja_ingresos ADD COLUMN negocio VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece el HOST actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE caja_retiros ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE gastos ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE cuenta_corriente ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE cuenta_corriente_prov ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE caja ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_TABLA_NEGOCIOS()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' talonario defaults to 1 for each business. descrip holds up to 45 characters, while
            ' the negocio columns elsewhere hold 100.
            cmd.CommandText = "CREATE TABLE  negocios (id int(10) unsigned NOT NULL AUTO_INCREMENT, descrip varchar(45) NOT NULL, talonario double NOT NULL DEFAULT '1', " & _
                                "PRIMARY KEY (id) ) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de Negocios'; "
            cmd.ExecuteNonQuery()

            ' On the new table this row gets id 1. The other tables store the business as text in
            ' negocio, defaulting to '', not as this id.
            cmd.CommandText = "INSERT INTO negocios (descrip) VALUES ('Sin Especificar');"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_CONF_LOCAL_negocio()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' conf_local.negocio is kept per host and factura.negocio per sale, and both start as
            ' '' on existing rows. If conf_local already has the column, factura is not altered.
            cmd.CommandText = "ALTER TABLE conf_local ADD COLUMN negocio VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece el HOST actual'; "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE factura ADD COLUMN negocio   VARCHAR(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual'; "
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    Private Sub AGREGO_CAMPO_CONF_SISTEMA_proc_blq()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' Both columns are added in one statement. Existing conf_sistema rows get proc_blq
            ' 'NO' and the literal default date written in the statement.
            cmd.CommandText = "ALTER TABLE conf_sistema ADD COLUMN proc_blq VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Cuando se ejecuta el proceso, marca bloqueo, para no ejecutar 2 veces'," & _
                                " ADD COLUMN cad_ult_act Date NOT NULL DEFAULT '2014-01-01'  COMMENT 'Fecha con ultima actualizacion de Caducados' ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_TABLA_CONF_LOCAL()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN
            ' host is the primary key, so the table holds at most one row per host name. No row is
            ' inserted here. The routines that add pto_venta, form_factura and negocio fail until
            ' this table exists.
            cmd.CommandText = "CREATE TABLE conf_local (host VARCHAR(100) NOT NULL,sys_impresora_factura_a VARCHAR(250),sys_impresora_factura_b VARCHAR(250),sys_impresora_remito VARCHAR(250),sys_impresora_fiscal VARCHAR(250), sys_impresora_fiscal_port VARCHAR(10) ,PRIMARY KEY (host) ) ENGINE = InnoDB COMMENT = 'Configuracion de Impresoras por Host';"

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_FACTURA_fecha_caduca()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' fecha_caduca is nullable with no default, so existing invoices have no expiry date;
            ' fact_editada starts as 'NO'.
            cmd.CommandText = "ALTER TABLE factura ADD COLUMN fecha_caduca DATE, ADD COLUMN fact_editada VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'El Pedido/Presup fue editado'  ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    Private Sub AGREGO_CAMPO_FACTURA_hubo_devolucion_Stock()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' Existing invoices get 'NO' in devol_stock.
            cmd.CommandText = "ALTER TABLE factura ADD COLUMN devol_stock VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Hubo devolucion de stock por ultimo cambio de estado' ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub AGREGO_CAMPO_VENTAS_CONFIG_ESTADOS()

        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            ' Existing conf_ventas rows get 'Finalizado', 'Nunca' and 0 in the three new columns,
            ' and none of them can be NULL.
            cmd.CommandText = "  ALTER TABLE conf_ventas ADD COLUMN ven_est_def VARCHAR(50) NOT NULL DEFAULT 'Finalizado'," & _
                                "ADD COLUMN ven_est_dev VARCHAR(50) NOT NULL DEFAULT 'Nunca', " & _
                                "ADD COLUMN ven_dias_cad integer NOT NULL DEFAULT 0 ; "
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    Private Sub Agrego_Tabla_IMPORTACION_RAPIPAGO()

        Dim cmd As New OdbcCommand
        ' Unlike the other routines, the connection is assigned before the Try; the CREATE itself
        ' still runs inside it.
        cmd.Connection = class_ConexionODBC.CONN

        Try


            ' Every column except id and importe is NOT NULL with no default, so each insert must
            ' supply all of them. reg_det_completo keeps the full source record, up to 128
            ' characters.
            cmd.CommandText = " CREATE TABLE  import_rapipago ( id int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                " cod varchar(1) NOT NULL," & _
                                " fecproc datetime NOT NULL," & _
                                " feccrea datetime NOT NULL, " & _
                                " identclie varchar(21) NOT NULL, " & _
                                " cliente varchar(145) NOT NULL, " & _
                                " moneda varchar(3) NOT NULL, " & _
                                " importe double NOT NULL DEFAULT '0', " & _
                                " terminal varchar(6) NOT NULL," & _
                                " fecpay datetime NOT NULL," & _
                                " hspay varchar(5) NOT NULL," & _
                                " secterm varchar(4) NOT NULL," & _
                                " barcode varchar(80) NOT NULL," & _
                                " reg_det_completo varchar(128) NOT NULL COMMENT 'Registro Detalle Completo', PRIMARY KEY (id) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Importacion de Pagos de Rapipago';  "


            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub


    Private Sub AGREGO_CAMPO_ACTUALIZACION_REMOTA_Categorias()

        Dim cmd As New OdbcCommand
        Try

            cmd.Connection = class_ConexionODBC.CONN
            ' cat1 to cat3 are text columns whose default is the string '0', not a number.
            cmd.CommandText = "  ALTER TABLE actualizacion_remota ADD COLUMN cat1 VARCHAR(45)  NOT NULL DEFAULT '0', " & _
                                " ADD COLUMN cat2 VARCHAR(45)  NOT NULL DEFAULT '0' , " & _
                                "ADD COLUMN cat3 VARCHAR(45)  NOT NULL DEFAULT '0'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try


    End Sub

    ''' <summary>
    ''' Adds cod_remoto to rubros, subrubros and subrubros3, and on failure drops the column from
    ''' whichever tables already received it.
    ''' </summary>
    Private Sub AGREGO_CAMPO_COD_REMOTO_EN_RUB_SUBRUB_CAT()

        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN

        ' BeginTransaction runs outside the Try, so if it throws, the exception reaches the caller
        ' without the message box.
        Dim miTransaccion As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
        ' The order of this array must match the order of the ALTERs below, because the undo loop
        ' drops the column from the first alterHechos entries.
        Dim tablasCodRemoto() As String = {"rubros", "subrubros", "subrubros3"}
        ' Counts the ALTERs that finished. It is set only after each ExecuteNonQuery returns, so a
        ' failing ALTER is not counted.
        Dim alterHechos As Integer = 0
        ' Ahora en command vinculamos la transacion. 
        Try

            cmd.Connection = class_ConexionODBC.CONN
            cmd.Transaction = miTransaccion

            cmd.CommandText = " ALTER TABLE rubros ADD COLUMN cod_remoto VARCHAR(45) NOT NULL DEFAULT '0'  "
            cmd.ExecuteNonQuery()
            alterHechos = 1
            cmd.CommandText = " ALTER TABLE subrubros ADD COLUMN cod_remoto VARCHAR(45) NOT NULL DEFAULT '0' "
            cmd.ExecuteNonQuery()
            alterHechos = 2
            cmd.CommandText = " ALTER TABLE subrubros3 ADD COLUMN cod_remoto VARCHAR(45) NOT NULL DEFAULT '0' "
            cmd.ExecuteNonQuery()
            alterHechos = 3

            ' If Commit itself throws, alterHechos is already 3, and the Catch drops the column
            ' from all three tables.
            miTransaccion.Commit()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' Rollback errors are swallowed, so the column cleanup below still runs.
                miTransaccion.Rollback()
            Catch
            End Try
            ' Each ALTER is committed by the server on its own, so the columns already added are
            ' dropped again here.
            Try
                ' cmdDeshacer has no Transaction assigned, so each DROP runs on its own outside
                ' miTransaccion.
                Dim cmdDeshacer As New OdbcCommand
                cmdDeshacer.Connection = class_ConexionODBC.CONN
                ' Worked example: if the subrubros ALTER fails, alterHechos is 1, so the loop runs
                ' for i = 0 only and drops cod_remoto from rubros. If the first ALTER fails,
                ' alterHechos is 0 and the loop body never runs.
                For i As Integer = 0 To alterHechos - 1
                    cmdDeshacer.CommandText = " ALTER TABLE " & tablasCodRemoto(i) & " DROP COLUMN cod_remoto "
                    ' A DROP that throws ends the loop, and the empty Catch hides that error
                    ' without a message. Any later tables in the array keep their column.
                    cmdDeshacer.ExecuteNonQuery()
                Next
            Catch
            End Try
        End Try

    End Sub

End Module

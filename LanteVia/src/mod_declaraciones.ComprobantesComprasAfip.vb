' Brings an existing database schema forward one step at a time by sending fixed DDL and seed-data
' SQL over the shared ODBC connection in class_ConexionODBC.CONN. Each Private Sub is a
' self-contained upgrade step: it builds its own OdbcCommand, reuses it for every statement in
' order, and traps any exception in a single Catch that shows a critical message box. Nothing
' wraps the statements in a transaction, so statements that ran before a failure stay applied and
' the statements after it in that Sub are skipped. The SQL uses MySQL syntax (ENGINE=InnoDB,
' AUTO_INCREMENT, AFTER, UNSIGNED), and no statement checks whether its table or column already
' exists. Running a step a second time therefore fails on its first statement and reports the
' error instead of changing anything.
Imports System.Data.Odbc

Partial Module mod_declaraciones
    ''' <summary>
    ''' Creates a header table for manual stock counts and a detail table that holds one row per
    ''' product per count. If control_stock_man already exists, the first CREATE fails and the
    ''' detail table is never created.
    ''' </summary>
    Private Sub CREO_TABLAS_CONTROL_MANUAL()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' control_id is generated by AUTO_INCREMENT. fec_ult_act falls back to a fixed default
            ' when no value is supplied on insert.
            comm.CommandText = "CREATE TABLE control_stock_man (control_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, control_user VARCHAR(45) NOT NULL, control_fecha DATETIME NOT NULL, fec_ult_act DATETIME DEFAULT '2000-01-01', PRIMARY KEY (control_id)) ENGINE = InnoDB COMMENT = 'Control de Stock Manual';"
            comm.ExecuteNonQuery()
            'Detalle
            comm.CommandText = "CREATE TABLE control_stock_man_det (control_id INTEGER UNSIGNED NOT NULL, prod_id VARCHAR(100), prod_desc VARCHAR(300), prod_prov VARCHAR(150), prod_stock_act DOUBLE NOT NULL DEFAULT 0, prod_stock_cont DOUBLE NOT NULL DEFAULT 0, prod_dif DOUBLE NOT NULL DEFAULT 0, " & _
                  "  PRIMARY KEY (prod_id, control_id) ) ENGINE = InnoDB COMMENT = 'Detalle control manual';"
            ' The composite key (prod_id, control_id) lets a product appear once in each count,
            ' while the same product can still appear in many counts. The stock, counted and
            ' difference columns default to 0, so a detail row inserted with only its keys starts
            ' with all three at zero.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            ' This same Catch pattern ends every Sub in the file: the message is shown, nothing is
            ' rethrown, and the caller carries on as though the step had finished.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds six columns to caja, one ALTER per column. If one column already exists, the columns
    ''' listed after it are not added, but the ones before it remain.
    ''' </summary>
    Private Sub Agrego_Campos_CAJA_DETALLE()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The four detail columns are large VARCHAR(8000) text fields and have no default, so
            ' rows that already exist get NULL in them.
            comm.CommandText = "ALTER TABLE caja ADD COLUMN caja_detalle_ing VARCHAR(8000);"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE caja ADD COLUMN caja_detalle_egr VARCHAR(8000);"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE caja ADD COLUMN caja_detalle_tipo VARCHAR(8000);"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE caja ADD COLUMN caja_detalle_caja VARCHAR(8000);"
            comm.ExecuteNonQuery()
            ' The totals are nullable DOUBLEs with no default. Existing caja rows read NULL here,
            ' not 0, until some code writes a value.
            comm.CommandText = "ALTER TABLE caja ADD COLUMN total_ingresos DOUBLE;"
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE caja ADD COLUMN total_egresos DOUBLE;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds two permission flags to conf_seguridad in a single ALTER statement.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_INFORMES()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Both flags are TINYINT(1) with default 0, so every existing security row starts with
            ' the permission off.
            comm.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_listodo_enc TINYINT(1) UNSIGNED DEFAULT 0, ADD COLUMN seg_listodo_ven TINYINT(1) UNSIGNED DEFAULT 0"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates a staging table whose columns follow the productos layout, including prod_alerta_on,
    ''' which CAMPO_ALERTA_ON adds to productos with the same definition.
    ''' </summary>
    Private Sub Agrego_TABLA_PRODUCTOS_TEMP_MASIVO()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' prod_id is the primary key, so a product code can occur only once. A second row with
            ' the same code is rejected and is not merged. talle_id, color_id and mon_id are NOT
            ' NULL with default 1, and the price and profit columns for list 4 are NOT NULL with
            ' default 0, so inserts can leave them out.
            comm.CommandText = "    CREATE TABLE  productos_temp_masivo ( prod_id varchar(200) NOT NULL, " & _
                " prod_descrip varchar(250) DEFAULT NULL, " & _
                " prod_prelis double DEFAULT NULL, " & _
                " prod_precos double DEFAULT NULL," & _
                " iva_id tinyint(3) unsigned DEFAULT NULL, " & _
                " prod_pre1 double DEFAULT '0' COMMENT 'Lista de Precios 1', " & _
                "  prod_pre2 double DEFAULT '0' COMMENT 'Lista de Precios 2', " & _
                "  prod_pre3 double DEFAULT '0' COMMENT 'Lista de Precios 3', " & _
                "  prod_pre4 double NOT NULL DEFAULT '0' COMMENT 'Lista de Precio 4', " & _
                "  prod_rent1 double DEFAULT '0' COMMENT 'Rent. Lista Precios 1', " & _
                "  prod_rent2 double DEFAULT '0' COMMENT 'Rent. Lista Precios 2', " & _
                "  prod_rent3 double DEFAULT '0' COMMENT 'Rent. Lista Precios 3', " & _
                "  prod_rent4 double NOT NULL DEFAULT '0' COMMENT 'Rentabilidad de Precio 4', " & _
                "  prod_stock_act double DEFAULT '0' COMMENT 'Stock Actual', " & _
                "  prod_stock_cri double DEFAULT '0' COMMENT 'Stock Critico', " & _
                "  prod_stock_ped double DEFAULT '0' COMMENT 'Stock Default pedido', " & _
                "    rubro_id int(10) unsigned DEFAULT NULL,  " & _
                "  marca_id int(10) unsigned DEFAULT NULL, " & _
                " prod_cod_alternativo varchar(250) DEFAULT NULL COMMENT 'Codigo Alternativo Producto', " & _
                " prod_ubicacion varchar(245) DEFAULT NULL, " & _
                " prod_cod_bulto varchar(250) DEFAULT NULL COMMENT 'Codigo por bulto', " & _
                " prod_cant_bulto double DEFAULT '0' COMMENT 'Cantidad por bulto', " & _
                " prov_id int(10) unsigned DEFAULT NULL COMMENT 'Proveedor por defecto', " & _
                " prod_habilitado varchar(2) DEFAULT 'SI', " & _
                " prod_observaciones varchar(500) DEFAULT NULL, " & _
                " prod_alerta varchar(2) DEFAULT 'NO', " & _
                " prod_precio_manual varchar(2) DEFAULT 'NO' COMMENT 'Si se incorpora precio manualmente', " & _
                " usar_rentabilidad varchar(2) NOT NULL DEFAULT 'NO' COMMENT 'Calcula precios a travez de la rentabilidad', " & _
                " talle_id int(10) unsigned NOT NULL DEFAULT '1', " & _
                " color_id int(10) unsigned NOT NULL DEFAULT '1', " & _
                " subrubro_id int(10) unsigned DEFAULT '0', " & _
                " subrubro3_id int(10) unsigned DEFAULT '0', " & _
                "    mon_id int(11) NOT NULL DEFAULT '1' COMMENT 'Busqueda Secuencial', " & _
                "prod_alerta_on VARCHAR(2) NOT NULL DEFAULT 'SI' COMMENT 'Muestra el Alerta en Alertas. Def SI = Muestro Alerta' , " & _
                "   PRIMARY KEY (prod_id),  " & _
                "KEY idx_prov_id (prov_id),  " & _
                "KEY idx_prod_desc (prod_descrip,prod_id) USING BTREE,  " & _
                "KEY idx_rubpro (rubro_id) USING BTREE, " & _
                " KEY idx_promarc (marca_id) USING BTREE) " & _
                "ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Tabla de Productos Temp Masivo'; "
            ' The secondary indexes on provider, description+id, rubro and marca speed up lookups
            ' on those columns. They do not make any of them unique.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds bank-transfer columns to both the customer and the supplier current-account tables,
    ''' then one column each to cheques and compras. The two account tables get identical
    ''' definitions.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CTA_CTE_TRANSFERENCIAS_BANCARIAS()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Each ALTER adds its three columns together. Every column is NOT NULL with a default,
            ' so existing rows read 0 for the amount and an empty string for the bank and
            ' transaction fields.
            comm.CommandText = "ALTER TABLE cuenta_corriente ADD COLUMN transf DOUBLE NOT NULL DEFAULT 0, ADD COLUMN transf_banco VARCHAR(150) NOT NULL DEFAULT '',ADD COLUMN transf_trans VARCHAR(150) NOT NULL DEFAULT '' ; "
            comm.ExecuteNonQuery()
            comm.CommandText = "ALTER TABLE cuenta_corriente_prov ADD COLUMN transf DOUBLE NOT NULL DEFAULT 0, ADD COLUMN transf_banco VARCHAR(150) NOT NULL DEFAULT '',ADD COLUMN transf_trans VARCHAR(150) NOT NULL DEFAULT '' ; "
            comm.ExecuteNonQuery()
            ' If either current-account ALTER above fails, neither this cheques column nor the
            ' compras column below is added.
            comm.CommandText = "ALTER TABLE cheques ADD COLUMN ctacte_tipo VARCHAR(50) NOT NULL DEFAULT '' ; "
            comm.ExecuteNonQuery()
            ' cfpago defaults to an empty string, so purchases recorded before this step show no
            ' payment form.
            comm.CommandText = "ALTER TABLE compras ADD COLUMN cfpago VARCHAR(150) NOT NULL DEFAULT '' ; "
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a surcharge setting to conf_ventas.
    ''' </summary>
    Private Sub AGREGO_CAMPO_VENTAS_RECARGO()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The setting is stored as text and defaults to the literal string 'False', not a
            ' numeric boolean, so any code that reads it has to compare strings.
            comm.CommandText = "  ALTER TABLE conf_ventas ADD COLUMN tven_recargo VARCHAR(50) NOT NULL DEFAULT 'False'; "
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds two editable ticket label texts to config_tickets.
    ''' </summary>
    Private Sub AgregoCampos_Ticket_Labels()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The defaults 'Bonif.' and 'Financiacion' fill every existing config_tickets row, so
            ' tickets keep a label even if the setting is never edited.
            comm.CommandText = "ALTER TABLE config_tickets ADD COLUMN ttick_desc VARCHAR(150) NOT NULL DEFAULT 'Bonif.' , " & _
                                " ADD COLUMN ttick_rec VARCHAR(150) NOT NULL DEFAULT 'Financiacion' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a counter to clientes, then adds a period date to compras and fills it in.
    ''' </summary>
    Private Sub AgregoCampos_Cant_Cta_cte_blq()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' AFTER clie_cat requires clientes to already have clie_cat. If it does not, this
            ' statement fails and neither compras change runs.
            comm.CommandText = "ALTER TABLE clientes ADD COLUMN cant_cta_blq TINYINT UNSIGNED NOT NULL DEFAULT 0 COMMENT 'Cantidad de veces bloqueada automaticamente la cta cte' AFTER clie_cat;"
            comm.ExecuteNonQuery()
            ' fecha_periodo is a nullable DATE with no default.
            comm.CommandText = "ALTER TABLE compras ADD COLUMN fecha_periodo DATE;"
            comm.ExecuteNonQuery()
            ' This runs only after the column exists and copies compra_fecha into every existing
            ' purchase. Rows added later stay NULL unless whatever inserts them sets
            ' fecha_periodo.
            comm.CommandText = "UPDATE compras set fecha_periodo = compra_fecha;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds two current-account permission flags to conf_seguridad in one ALTER, both defaulting to
    ''' 0 (off).
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_ALERTAS_BLOQUEO()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            comm.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_aler_ctacte TINYINT(1) UNSIGNED DEFAULT 0, " & _
                "ADD COLUMN seg_bloq_ctacte TINYINT(1) UNSIGNED DEFAULT 0;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Applies three unrelated changes in order: a fiscal-report setting, a purchase column, and a
    ''' new profile row.
    ''' </summary>
    Private Sub AgregoCampo_Reportes_Fiscales_Decimales()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' sys_decim_fisc is NOT NULL with default 0. Per its column comment, 0 means amounts
            ' are not divided by 100.
            comm.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_decim_fisc TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 COMMENT '0=No no usa dividido 100, SI=divido por 100' ; "
            comm.ExecuteNonQuery()
            'mod importacion
            comm.CommandText = "ALTER TABLE compras ADD COLUMN imp_int DOUBLE DEFAULT 0 ;"
            comm.ExecuteNonQuery()
            'agrego perfil
            comm.CommandText = "INSERT INTO perfiles (id,descrip) VALUES (5,'Empleado de Deposito') "
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a budget date to factura and back-fills it for existing budgets.
    ''' </summary>
    Private Sub AgregoCampos_FACTURA_FECHA_PRESUP()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' fec_presup has no default, so it starts as NULL on every invoice row.
            comm.CommandText = "ALTER TABLE factura ADD COLUMN fec_presup DATE COMMENT 'Fecha de presupuesto' ; "
            comm.ExecuteNonQuery()
            'agrego la fecha de presupuesto a todos los presupuestos
            comm.CommandText = "UPDATE factura SET fec_presup = fact_fecha WHERE fact_tipo= 'PRESUPUESTO' ; "
            ' Only rows whose fact_tipo is exactly 'PRESUPUESTO' get fact_fecha copied in.
            ' Invoices of any other type keep NULL.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Turns on the schema for the subproduct module: a system switch, a link table between
    ''' products and their components, and a flag on productos.
    ''' </summary>
    Private Sub AgregoCampos_MODULO_SUBPRODUCTOS()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' sys_subprod defaults to 0, so the module starts out disabled in conf_sistema.
            comm.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_subprod TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 COMMENT '0=No usa modulo subproductos' ; "
            comm.ExecuteNonQuery()
            'Agrego tabla productos_subprod
            comm.CommandText = "CREATE TABLE  productos_subprod ( prod_id varchar(50) NOT NULL, " & _
                "subprod_id varchar(50) NOT NULL, " & _
                " cant double NOT NULL DEFAULT '1',  " & _
                " prod_preven double NOT NULL DEFAULT '0', " & _
                "prod_desc varchar(150) ,  " & _
                "PRIMARY KEY (prod_id,subprod_id) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Materia Prima de Productos'; "
            ' The key (prod_id, subprod_id) lets each component be listed once per product, with
            ' its quantity in cant (default 1). If the ALTER above fails, this table is never
            ' created.
            comm.ExecuteNonQuery()
            ' tiene_subprod defaults to 0, so no existing product is marked as having subproducts
            ' until it is updated.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN tiene_subprod integer NOT NULL DEFAULT 0 COMMENT 'Tiene subproductos' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the fa_agrega_iva switch to conf_sistema. Its default of 0 means IVA is not added, per
    ''' the column comment.
    ''' </summary>
    Private Sub AgregoCampos_FA_IVA()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The column is NOT NULL with a default, so existing conf_sistema rows get 0 at once
            ' without a separate UPDATE.
            comm.CommandText = "ALTER TABLE conf_sistema ADD COLUMN fa_agrega_iva TINYINT(3) UNSIGNED NOT NULL DEFAULT 0 COMMENT '0=No Agrega IVA' ; "
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the lookup tables and export tables for AFIP purchase reporting. Each lookup table is
    ''' created and then seeded right away, and the two export tables are created last.
    ''' </summary>
    Private Sub AFIP_COMPRAS_CITY()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' id is a three-character string, so lookups must use the zero-padded text such as
            ' '001'; the number 1 will not match. en_scc holds a short code that is paired with
            ' each id.
            comm.CommandText = "CREATE TABLE  tipos_compras ( id varchar(3) NOT NULL, descrip varchar(250) DEFAULT NULL, en_scc varchar(20) NOT NULL DEFAULT 'NO',  PRIMARY KEY (id)) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Tipos Comprobantes Compras AFIP'; "
            comm.ExecuteNonQuery()
            ' The whole seed list is one multi-row INSERT, so one duplicate id makes the entire
            ' insert fail and skips every table created after it.
            comm.CommandText = "INSERT INTO tipos_compras (id,descrip,en_scc) VALUES  ('001','FACTURAS A','A'), " & _
                " ('002','NOTAS DE DEBITO A','NDA'), " & _
                " ('003','NOTAS DE CREDITO A','NCA'), " & _
                " ('004','RECIBOS A','RA'), " & _
                " ('005','NOTAS DE VENTA AL CONTADO A','NVCA'), " & _
                " ('006','FACTURAS B','B'), " & _
                " ('007','NOTAS DE DEBITO B','NDB'), " & _
                " ('008','NOTAS DE CREDITO B','NCB'), " & _
                " ('009','RECIBOS B','RB'), " & _
                " ('010','NOTAS DE VENTA AL CONTADO B','NVCB'), " & _
                " ('011','FACTURAS C','C'), " & _
                " ('012','NOTAS DE DEBITO C','NDC'), " & _
                " ('013','NOTAS DE CREDITO C','NCC'), " & _
                " ('015','RECIBOS C','RC') , " & _
                " ('081','TIQUE FACTURA A CONTROLADORES FISCALES','TA') , " & _
                " ('082','TIQUE - FACTURA B','TB') , " & _
                " ('110','TIQUE NOTA DE CREDITO','TNC') , " & _
                " ('111','TIQUE FACTURA C','TFC') , " & _
                " ('112','TIQUE NOTA DE CREDITO A','TNCA') , " & _
                " ('113','TIQUE NOTA DE CREDITO B','TNCB') , " & _
                " ('114','TIQUE NOTA DE CREDITO C','TNCC'), " & _
                " ('118','TIQUE FACTURA M','TM'), " & _
                " ('119','TIQUE NOTA DE CREDITO M','TNCM') ; "
            ' Once this INSERT succeeds, tipos_compras holds exactly the rows listed above.
            comm.ExecuteNonQuery()
            ' Document-type ids are two-character strings, and en_uso defaults to 'NO' for any row
            ' inserted without it.
            comm.CommandText = "CREATE TABLE  tipos_docum (  id varchar(2) NOT NULL,  descrip varchar(250) DEFAULT NULL,  en_uso varchar(2) NOT NULL DEFAULT 'NO',  PRIMARY KEY (id)) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Tipos Documentos AFIP';"
            comm.ExecuteNonQuery()
            ' Every seeded document type is inserted with en_uso set to 'SI', so none of them rely
            ' on the 'NO' default.
            comm.CommandText = "INSERT INTO tipos_docum (id,descrip,en_uso) VALUES  " & _
                "('80','CUIT','SI'), " & _
                " ('86','CUIL','SI'), " & _
                " ('89','LE','SI'), " & _
                " ('90','LC','SI'), " & _
                " ('91','C I EXTRANJERA','SI'), " & _
                " ('94','PASAPORTE','SI'), " & _
                " ('96','DNI','SI') ; "
            comm.ExecuteNonQuery()
            ' Currency ids are three-character codes, and only the two currencies inserted below
            ' are seeded.
            comm.CommandText = "CREATE TABLE  tipos_monedas ( id varchar(3) NOT NULL,  descrip varchar(250) DEFAULT NULL,   PRIMARY KEY (id) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Tipos Monedas';"
            comm.ExecuteNonQuery()
            ' If this insert fails, compras_exp_comp and compras_exp_alic are never created.
            comm.CommandText = "INSERT INTO tipos_monedas (id,descrip) VALUES  (" & _
                "'PES','PESO ARGENTINO'), " & _
                " ('DOL','DOLAR EEUU') ; "
            comm.ExecuteNonQuery()
            ' Every export field is VARCHAR, which keeps numbers and dates as text of a fixed
            ' width. For example, imp_total is 15 characters for 13 integer digits plus 2
            ' decimals, per its comment, which leaves no room for a decimal separator.
            comm.CommandText = "CREATE TABLE  compras_exp_comp ( " & _
                "fec_comp varchar(8) DEFAULT NULL COMMENT 'AAAAMMDD'," & _
                "  tipo_comp varchar(3) DEFAULT NULL," & _
                "  pto_venta varchar(5) DEFAULT NULL, " & _
                " nro_comprob varchar(20) DEFAULT NULL, " & _
                " nro_despacho varchar(16) DEFAULT NULL, " & _
                " cod_doc_vend varchar(2) DEFAULT NULL, " & _
                " num_doc_vend varchar(20) DEFAULT NULL, " & _
                " ape_vend varchar(30) DEFAULT NULL, " & _
                " imp_total varchar(15) DEFAULT NULL COMMENT '13 enteros 2 decim', " & _
                " imp_tot_neto_grab varchar(15) DEFAULT NULL, " & _
                " imp_exe varchar(15) DEFAULT NULL, " & _
                "  imp_per_iva varchar(15) DEFAULT NULL, " & _
                " imp_per_imp_nac varchar(15) DEFAULT NULL, " & _
                " imp_per_iibb varchar(15) DEFAULT NULL, " & _
                " imp_per_mun varchar(15) DEFAULT NULL, " &
                " imp_int varchar(15) DEFAULT NULL, " &
                " cod_mon varchar(3) DEFAULT NULL, " & _
                " tipo_cambio varchar(10) DEFAULT NULL, " & _
                " cant_ali_iva varchar(1) DEFAULT NULL, " & _
                " cod_oper varchar(1) DEFAULT NULL, " & _
                " cred_fiscal varchar(15) DEFAULT NULL, " & _
                " otros_trib varchar(15) DEFAULT NULL, " & _
                " cuit_emisor varchar(11) DEFAULT NULL, " &
                "denom_emi varchar(30) DEFAULT NULL,  " & _
                " iva_com varchar(15) DEFAULT NULL, " & _
                " conexion_id int(10) unsigned NOT NULL DEFAULT 1, " & _
                " compra_id int(10) unsigned NOT NULL, " & _
                " PRIMARY KEY (compra_id)) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Exportacion de SIAP Compras'; "
            ' compra_id is the primary key, so each purchase has at most one export header row.
            ' conexion_id defaults to 1. cant_ali_iva is a single character, so the count of VAT
            ' rates it can hold is one digit.
            comm.ExecuteNonQuery()
            ' This table has no primary key, so one purchase can have several rate rows, each with
            ' its own alic_iva and amounts, tied back to the header through compra_id.
            comm.CommandText = "CREATE TABLE  compras_exp_alic ( " & _
                " tipo_com varchar(3) DEFAULT NULL, " & _
                " pto_venta varchar(5) DEFAULT NULL, " & _
                " nro_comprob varchar(20) DEFAULT NULL, " & _
                " cod_doc_vend varchar(2) DEFAULT NULL, " & _
                " num_doc_vend varchar(20) DEFAULT NULL, " & _
                " imp_neto_grav varchar(15) DEFAULT NULL, " & _
                " alic_iva varchar(4) DEFAULT NULL, " & _
                " imp_liquid varchar(15) DEFAULT NULL, " & _
                " conexion_id int(10) unsigned NOT NULL DEFAULT 1, " & _
                " compra_id int(10) unsigned NOT NULL" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1; "
            ' The columns that identify the voucher (type, point of sale, number and vendor
            ' document) repeat those of the header table instead of pointing to it through a
            ' foreign key.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a configurable remito heading to conf_com and inserts a profile with fixed id 4.
    ''' </summary>
    Private Sub Agrego_Campo_EncRemito_CONFCOM()
        Dim comm As New OdbcCommand
        comm.Connection = class_ConexionODBC.CONN
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' enc_remito defaults to 'R', so every existing conf_com row gets that value.
            comm.CommandText = "ALTER TABLE conf_com ADD COLUMN enc_remito VARCHAR(100) NOT NULL DEFAULT 'R'; "
            comm.ExecuteNonQuery()
            'agrego perfil
            comm.CommandText = "INSERT INTO perfiles (id,descrip) VALUES (4,'Encargado Compras') "
            ' If perfiles already has id 4, this INSERT fails but the ALTER above stays applied.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a balanza setting to config_tickets and a per-product weighing flag to productos.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONFIGURACION_TICKET_BALANZA()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The colon puts the assignment and its execution on one line. If this fails, the
            ' productos column below is not added.
            comm.CommandText = "ALTER TABLE config_tickets ADD COLUMN ctic_balanza VARCHAR(15) NOT NULL DEFAULT '0' ;" : comm.ExecuteNonQuery()
            ' prod_balanza defaults to 'NO', so existing products are not marked as weighed until
            ' they are changed.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN prod_balanza VARCHAR(2) NOT NULL DEFAULT 'NO' COMMENT 'Producto balanza por peso' ;" : comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds header and footer texts for the kitchen-order ticket, then seeds the print layout rows
    ''' for the 'Ticket' form.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONFIGURACION_TICKET_ENCAB_PIE()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' Both columns are NOT NULL and default to an empty string, so existing rows print no
            ' header or footer until the texts are set.
            comm.CommandText = "ALTER TABLE config_tickets ADD COLUMN ctic_enc_tic VARCHAR(500) NOT NULL DEFAULT '' COMMENT 'Encabezado de Ticket Comandera' , " &
                "ADD COLUMN ctic_pie_tic VARCHAR(500) NOT NULL DEFAULT '' COMMENT 'PIE de Ticket Comandera';"
            comm.ExecuteNonQuery()
            ' The layout rows have fixed conf_id values, and each gives a field's left and top
            ' margin, font size and bold flag. Bold is stored as the text 'True' or 'False'. One
            ' existing conf_id in this range makes the whole insert fail.
            comm.CommandText = "INSERT INTO conf_facturas (conf_id,factura,campo,margen_izq,margen_sup,tamanio_tipog,negrita) VALUES (35,'Ticket','Encabezado',0.5,0.5,9,'False'), " &
                " (36,'Ticket','Pie',0.5,0,9,'False'), " &
                " (37,'Ticket','Dia',5,5,9,'False'), " &
                " (38,'Ticket','Mes',6.6,5,9,'False'), " &
                " (39,'Ticket','Anio',7.1,5,9,'False'), " &
                " (40,'Ticket','DatosCliente',1,5.2,9,'False'), " &
                " (42,'Ticket','Cantidad',0.5,9,9,'False'), " &
                " (43,'Ticket','Producto',1,9,9,'False'), " &
                " (44,'Ticket','PUnitario',5,9,9,'False'), " &
                " (45,'Ticket','Importe',6.5,9,9,'False'), " &
                " (46,'Ticket','Total',5,26,9,'True'); "
            ' This insert runs only if the ALTER above succeeded, because the ALTER fails when the
            ' ticket columns already exist.
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the prod_alerta_on switch to productos.
    ''' </summary>
    Private Sub CAMPO_ALERTA_ON()
        Dim comm As New OdbcCommand
        Try
            comm.Connection = class_ConexionODBC.CONN
            ' The default 'SI' means every existing product keeps showing its alert. A product is
            ' hidden from alerts only when its value is changed.
            comm.CommandText = "ALTER TABLE productos ADD COLUMN prod_alerta_on VARCHAR(2) NOT NULL DEFAULT 'SI' COMMENT 'Muestra el Alerta en Alertas. Def SI = Muestro Alerta' ;"
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

End Module

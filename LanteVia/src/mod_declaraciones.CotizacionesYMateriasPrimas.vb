' Extends the database schema through ODBC, using MySQL syntax (InnoDB, AUTO_INCREMENT, latin1),
' with one Private routine per schema change that only code in mod_declaraciones can call. Each
' routine builds its own OdbcCommand on the shared connection class_ConexionODBC.CONN and runs its
' statements in order with ExecuteNonQuery, so that connection must already be open. A routine's
' statements share one Try, so the first failure skips the rest of that routine. Statements that
' already ran stay applied, because none of them is wrapped in a transaction. Every error is shown
' in a modal message box and then swallowed, so the caller goes on to its next routine.
Imports System.Data.Odbc

Partial Module mod_declaraciones
    ''' <summary>
    ''' Creates the clientes_cat lookup table, seeds it, and adds clientes.clie_cat. The new column
    ''' holds the category's text, not its id, and defaults to 'Sin Especificar', the same text as
    ''' the seeded row, so every existing client reads as that category. If CREATE TABLE fails, for
    ''' example because the table already exists, neither the seed row nor the column is added.
    ''' </summary>
    Private Sub AGREGO_TABLA_CLIE_CAT()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "CREATE TABLE  clientes_cat (id int(10) unsigned NOT NULL AUTO_INCREMENT, descrip varchar(45) NOT NULL, PRIMARY KEY (id) ) " _
                & "ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de Categoria Clientes'; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' On the freshly created table with AUTO_INCREMENT=1, this first insert gets id 1.
            SQL = "INSERT INTO clientes_cat (descrip) VALUES ('Sin Especificar');"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            SQL = "ALTER TABLE clientes ADD COLUMN clie_cat VARCHAR(45) NOT NULL DEFAULT 'Sin Especificar' COMMENT 'Categoria del Cliente';"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates the unidades table, adds productos.unidad_id, and seeds a single unit.
    ''' </summary>
    Private Sub AGREGO_TABLA_UNIDADES()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "CREATE TABLE  unidades (id int(10) unsigned NOT NULL AUTO_INCREMENT, descrip varchar(60) DEFAULT NULL, PRIMARY KEY (id)) " _
                & "ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' The default 1 points at the unidades row inserted just below. On the new table with
            ' AUTO_INCREMENT=1, 'Unit' is the first insert and gets id 1, so existing products end
            ' up referring to it. No foreign key is declared, so the column can be added before
            ' that row exists.
            SQL = "ALTER TABLE productos ADD COLUMN unidad_id int(10) NOT NULL DEFAULT 1 COMMENT 'Unidad ID';"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "INSERT INTO unidades (descrip) VALUES ('Unit')"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a SI/NO caja flag to formas_pago and then sets it per payment method.
    ''' </summary>
    Private Sub Agrego_Campo_FPAGO_CAJA()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE formas_pago ADD COLUMN caja VARCHAR(2) NOT NULL DEFAULT 'SI' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' The ALTER above gives every existing method 'SI'. This UPDATE switches only rows
            ' whose descrip exactly equals one of the three listed strings, so a method spelled
            ' any other way keeps 'SI'.
            SQL = "UPDATE formas_pago SET caja='NO' WHERE descrip in ('TARJETA DE CREDITO', 'CUENTA CORRIENTE', 'PAGO COMBINADO') ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Adds one text column to conf_ventas; existing and new rows take the quoted default text.
    ''' </summary>
    Private Sub Agrego_Campo_BOTON_CANTIDAD_DEF()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_ventas ADD COLUMN cant_boton_def VARCHAR(100) NOT NULL DEFAULT 'Tecla + para sumar y / para restar' ;"
            cm.CommandText = SQL

            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds rem_format to config_tickets; existing rows get 'Remito A4' from the default.
    ''' </summary>
    Private Sub Agrego_Campo_REMITO_FORMATO()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand
        cm.Connection = class_ConexionODBC.CONN
        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE config_tickets ADD COLUMN rem_format VARCHAR(100) NOT NULL DEFAULT 'Remito A4' ; "
            cm.CommandText = SQL

            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Both columns are added by one ALTER, so they appear together or not at all. They are
    ''' nullable with no default, so existing invoices hold NULL in both.
    ''' </summary>
    Private Sub Agrego_Columna_Fact_CLIE_MAIL_CP()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand
        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE factura_cliente ADD COLUMN clie_mail VARCHAR(145), ADD COLUMN clie_cp VARCHAR(50)  ; "
            cm.CommandText = SQL

            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates productos_temp_img. It has no primary key, so rows with the same prod_id are
    ''' accepted, and every column except prod_id may be NULL.
    ''' </summary>
    Private Sub PRODUCTOS_TEMP_IMAGES_TABLE()
        Dim SQL As String
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "CREATE TABLE  productos_temp_img (" _
                & "prod_id varchar(50) NOT NULL, " _
                & " prod_descrip varchar(500) DEFAULT NULL, " _
                & "prod_precio double DEFAULT NULL, " _
                & " prod_prov varchar(50) DEFAULT NULL, " _
                & "  prod_color varchar(50) DEFAULT NULL, " _
                & "  prod_temporada varchar(50) DEFAULT NULL " _
                & ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Productos Temporal Imagenes';"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    ''' <summary>
    ''' Adds four groups of three flags to conf_seguridad, one ALTER per group. In each group the
    ''' _ven and _enc columns default to 0 and the _adm column to 1. Because each group runs as its
    ''' own statement, a failure in a later group, such as a column that already exists, leaves the
    ''' earlier groups in place and skips the rest.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_GESTION_VENTA()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand


        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_seguridad ADD COLUMN seg_gest_ven TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_gest_enc TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_gest_adm TINYINT(1) UNSIGNED DEFAULT 1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()


            SQL = "ALTER TABLE conf_seguridad ADD COLUMN seg_clialt_ven TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_clialt_enc TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_clialt_adm TINYINT(1) UNSIGNED DEFAULT 1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "ALTER TABLE conf_seguridad ADD COLUMN seg_lisven_ven TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_lisven_enc TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_lisven_adm TINYINT(1) UNSIGNED DEFAULT 1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "ALTER TABLE conf_seguridad ADD COLUMN seg_busprod_ven TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_busprod_enc TINYINT(1) UNSIGNED DEFAULT 0, " _
                & "ADD COLUMN seg_busprod_adm TINYINT(1) UNSIGNED DEFAULT 1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()



        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds com_mail to conf_com as a NOT NULL column, so existing rows receive the column default.
    ''' </summary>
    Private Sub MAIL_CONF_COM()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_com ADD COLUMN com_mail VARCHAR(150) NOT NULL DEFAULT '' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' text_presup is nullable with no default, so existing conf_com rows hold NULL until something
    ''' writes it.
    ''' </summary>
    Private Sub TEXTO_PRESUPUESTO()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_com ADD COLUMN text_presup VARCHAR(500) ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates the conexiones table and seeds one row marked def 'SI'. Rows inserted later without
    ''' a def value get 'NO'. The seeded row leaves server, db, usu and pass blank.
    ''' </summary>
    Private Sub CONEXIONES_MODULO()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "CREATE TABLE conexiones (id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, name VARCHAR(100) NOT NULL, " _
                & "server VARCHAR(100) NOT NULL,  db VARCHAR(50) NOT NULL,  usu VARCHAR(45) NOT NULL,  pass VARCHAR(45) NOT NULL,  " _
                & " def VARCHAR(2) NOT NULL DEFAULT 'NO',  " _
                & " PRIMARY KEY (id) ) ENGINE = InnoDB COMMENT = 'Conexiones a diferentes Bases';"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "INSERT INTO conexiones ( name, server, db, usu, pass, def) VALUES ('CONEXION PRINCIPAL','','','','','SI')"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a fourth price list: a price and rentabilidad pair on productos, plus its name in
    ''' conf_ventas.
    ''' </summary>
    Private Sub LISTA_PRECIOS_4()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand


        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE productos ADD COLUMN prod_pre4 double NOT NULL DEFAULT 0 COMMENT 'Lista de Precio 4', ADD COLUMN prod_rent4 double NOT NULL DEFAULT 0 COMMENT 'Rentabilidad de Precio 4' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' AFTER ven_lista3 places the new name next to the existing list names, so ven_lista3
            ' must already exist. If this statement fails, the two productos columns added above
            ' remain.
            SQL = "ALTER TABLE conf_ventas ADD COLUMN ven_lista4 VARCHAR(45) NOT NULL DEFAULT 'Lista 4' AFTER ven_lista3;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates productos_producidos. Every column except id is NOT NULL, and the numeric ones
    ''' default to 0.
    ''' </summary>
    Private Sub CREAR_TABLA_PRODUCCIONES()
        Dim cm As New OdbcCommand
        Dim sql As String = ""

        Try

            cm.Connection = class_ConexionODBC.CONN
            sql = "CREATE TABLE productos_producidos (id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, prod_id VARCHAR(60) NOT NULL, prod_descrip VARCHAR(250) NOT NULL,  " _
                & "prod_cant DOUBLE NOT NULL DEFAULT 0, prod_precos DOUBLE NOT NULL DEFAULT 0,   prod_preven DOUBLE NOT NULL DEFAULT 0,   fecha TIMESTAMP NOT NULL,   usuario VARCHAR(25) NOT NULL, " _
                & "prod_orig  VARCHAR(60) NOT NULL,   PRIMARY KEY (id) ) ENGINE = InnoDB COMMENT = 'Tabla de productos Producidos'; "
            cm.CommandText = sql
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Creates the product-to-raw-material link table, flags products made by production, and seeds
    ''' a PRODUCCION talonario entry.
    ''' </summary>
    Private Sub CREAR_TABLA_MATERIASPRIMAS()
        Dim SQL As String
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            ' The composite primary key (prod_id, matprim_id) lists a given raw material once per
            ' product and rejects a repeated pair. cant defaults to 1.
            SQL = "CREATE TABLE  productos_matprim ( prod_id varchar(50) NOT NULL, " _
                & "matprim_id varchar(50) NOT NULL,  cant double NOT NULL DEFAULT '1',  " _
                & "prod_descrip varchar(200) NOT NULL DEFAULT '',  PRIMARY KEY (prod_id,matprim_id) ) " _
                & "ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Materia Prima de Productos'; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            SQL = "ALTER TABLE productos ADD COLUMN es_produccion integer NOT NULL DEFAULT 0 COMMENT 'Es Producto Produccion' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' This insert runs last, so it is reached only when both schema changes above have
            ' succeeded. The PRODUCCION entry starts at number 1.
            SQL = "INSERT INTO talonario(tal_id, tal_numero) VALUES ('PRODUCCION',1)"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds payment breakdown columns to cuenta_corriente_prov in one ALTER. The amounts are NOT
    ''' NULL and default to 0, while the descriptive text columns are nullable.
    ''' </summary>
    Private Sub AGREGO_CAMPO_PROV_CUENTAS_CORR_AVANZAD()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE cuenta_corriente_prov ADD COLUMN efectivo DOUBLE NOT NULL DEFAULT 0, " _
                & "ADD COLUMN tarjeta DOUBLE NOT NULL DEFAULT 0,ADD COLUMN tarjeta_des VARCHAR(45) , " _
                & " ADD COLUMN posnet VARCHAR(45), ADD COLUMN retencion DOUBLE NOT NULL DEFAULT 0,  ADD COLUMN obs VARCHAR(245) ; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    ''' <summary>
    ''' Creates the cotizaciones table, seeds its base row, and links productos and conf_sistema to
    ''' it.
    ''' </summary>
    Private Sub CREAR_TABLA_COTIZACIONES()
        Dim SQL As String
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            ' The UNIQUE key on mon_descrip rejects a second row with the same description, for
            ' example another 'PESO'.
            SQL = "CREATE TABLE  cotizaciones (mon_id int(10) unsigned NOT NULL AUTO_INCREMENT, " _
                 & "mon_descrip varchar(60) DEFAULT NULL, mon_valor double DEFAULT '1', " _
                 & " PRIMARY KEY (mon_id), UNIQUE KEY idx_unik_cot_desc (mon_descrip) " _
                 & ") ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' mon_id is given explicitly as 1, so the base row matches the default 1 of
            ' productos.mon_id added next. Every existing product therefore points at 'PESO',
            ' whose mon_valor is 1.
            SQL = "INSERT INTO cotizaciones (mon_id, mon_descrip, mon_valor) VALUES (1,'PESO',1) "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            SQL = "ALTER TABLE productos ADD COLUMN mon_id integer NOT NULL DEFAULT 1 COMMENT 'Busqueda Secuencial' ;"

            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' sys_usa_cotiz defaults to 0. It is reached only if the table, seed row and productos
            ' column above all succeeded.
            SQL = "ALTER TABLE conf_sistema ADD COLUMN sys_usa_cotiz TINYINT UNSIGNED NOT NULL DEFAULT 0 ;"

            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds sys_prod to conf_sistema and es_matprim to productos, both defaulting to 0. If the
    ''' first ALTER fails, the second is skipped.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONF_SYS_PROD()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_sistema ADD COLUMN sys_prod TINYINT UNSIGNED NOT NULL DEFAULT 0 ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            SQL = "ALTER TABLE productos ADD COLUMN es_matprim integer NOT NULL DEFAULT 0 COMMENT 'Es Materia Prima' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub


    ''' <summary>
    ''' datos_cuentas is NOT NULL, so existing proveedores rows take the column default.
    ''' </summary>
    Private Sub AGREGO_CAMPO_PROV_DATOS_BANCARIOS()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try
            cm.Connection = class_ConexionODBC.CONN

            SQL = "ALTER TABLE proveedores ADD COLUMN datos_cuentas VARCHAR(5000) NOT NULL DEFAULT '' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    ''' <summary>
    ''' Adds cod_busq to conf_codebar with a default of 1, which existing rows receive.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONF_CODEBAR_PROD_SEARCH()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_codebar ADD COLUMN cod_busq integer NOT NULL DEFAULT 1 COMMENT 'Busqueda Secuencial' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds sys_pcos_iva to conf_sistema with a default of 1, so existing configuration rows start
    ''' with that value.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONF_SISTEMA_PCOS_IVA()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_sistema ADD COLUMN sys_pcos_iva integer NOT NULL DEFAULT 1 COMMENT 'Precio de costo incluye IVA' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Adds only the _adm variant of this flag, defaulting to 1, with no _ven or _enc columns,
    ''' unlike the groups in Agrego_Campos_Seguridad_GESTION_VENTA.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_Masivo_ADM()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_seguridad ADD COLUMN seg_mas_adm TINYINT(1) UNSIGNED DEFAULT 1 ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub
    ''' <summary>
    ''' The flag is stored as the text 'False' in a VARCHAR, not as a TINYINT like the
    ''' conf_seguridad flags.
    ''' </summary>
    Private Sub AGREGO_CAMPO_VENTAS_CLIENTE_CTA_CTE()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "  ALTER TABLE conf_ventas ADD COLUMN ven_clie_ctacte VARCHAR(50) NOT NULL DEFAULT 'False'; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Runs three ALTERs in order: cheques, then cuenta_corriente, then usuarios. A failure at any
    ''' step leaves the earlier ones applied and skips the later ones.
    ''' </summary>
    Private Sub ALTERO_TABLA_CTA_CTE_PAGOS_CON_CHEQUE()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            ' Both new cheques columns are nullable, so existing cheques keep NULL in ctacte_id
            ' and firmante_cuit.
            SQL = "ALTER TABLE cheques ADD COLUMN ctacte_id INTEGER UNSIGNED , ADD COLUMN firmante_cuit VARCHAR(13) ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' Adds the same column set that AGREGO_CAMPO_PROV_CUENTAS_CORR_AVANZAD adds to
            ' cuenta_corriente_prov, with the same types and defaults.
            SQL = "ALTER TABLE cuenta_corriente ADD COLUMN efectivo DOUBLE NOT NULL DEFAULT 0, " _
                & "ADD COLUMN tarjeta DOUBLE NOT NULL DEFAULT 0,ADD COLUMN tarjeta_des VARCHAR(45) , " _
                & " ADD COLUMN posnet VARCHAR(45), ADD COLUMN retencion DOUBLE NOT NULL DEFAULT 0,  ADD COLUMN obs VARCHAR(245) ; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

            ' Existing users get 'NO' in initctacte from the default.
            SQL = "ALTER TABLE usuarios ADD COLUMN initctacte VARCHAR(2) NOT NULL DEFAULT 'NO' ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' logo is a nullable LONGBLOB with no default, so existing conf_com rows hold NULL.
    ''' </summary>
    Private Sub AGREGO_TABLA_CONF_COM_LOGO()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN
            SQL = "ALTER TABLE conf_com ADD COLUMN logo LONGBLOB ;"
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a per-line VAT percentage to invoice and credit-note detail lines, and per-rate total
    ''' columns plus codigo_afip to their headers, in four ordered statements.
    ''' </summary>
    Private Sub AGREGO_CAMPOS_ALICUOTAS_IVA()
        Dim SQL As String = ""
        Dim cm As New OdbcCommand

        Try

            cm.Connection = class_ConexionODBC.CONN

            ' Existing detail lines take 21 from the default, which the column comment describes
            ' as a percentage.
            SQL = "ALTER TABLE factura_detalle ADD COLUMN iva DOUBLE NOT NULL DEFAULT 21 COMMENT 'IVA EN PORCENTAJE'; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            SQL = "ALTER TABLE factura_notas_credito_det ADD COLUMN iva DOUBLE NOT NULL DEFAULT 21 COMMENT 'IVA EN PORCENTAJE'; "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' The header totals default to 0. After this runs, an existing invoice whose detail
            ' lines now read iva 21 still shows 0 in iva21, iva10, iva0 and iva27 until they are
            ' written.
            SQL = "ALTER TABLE factura ADD COLUMN iva21 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva10 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva0 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva27 DOUBLE NOT NULL DEFAULT 0, ADD COLUMN codigo_afip VARCHAR(150) NOT NULL DEFAULT '' "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()
            ' Applies the same header columns to factura_notas_credito. Because it runs last, any
            ' failure earlier in this routine leaves it undone.
            SQL = "ALTER TABLE factura_notas_credito ADD COLUMN iva21 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva10 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva0 DOUBLE NOT NULL DEFAULT 0," _
                & "ADD COLUMN iva27 DOUBLE NOT NULL DEFAULT 0, ADD COLUMN codigo_afip VARCHAR(150) NOT NULL DEFAULT '' "
            cm.CommandText = SQL
            cm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
End Module

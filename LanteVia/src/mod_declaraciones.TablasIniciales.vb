' Applies one-off schema changes to the application's MySQL database through the shared ODBC
' connection in class_ConexionODBC.CONN, each private sub creating a table or adding columns. Subs
' that run more than one statement, and some that run one, open an OdbcTransaction on that
' connection and bind the command to it; the others execute directly. Every sub shows a failure in
' a Critical MsgBox and swallows it, so the caller carries on whether or not the change was
' applied, and running a sub a second time normally ends in that MsgBox because the table or
' column already exists. Several ALTERs place new columns AFTER columns created by other subs
' here, which fixes a call order: Agrego_Tabla_TRANSPORTISTA, then Agrego_Tabla_PRODUCTOS_IMAGEN,
' then Agrego_Config_Factura_Cant_Items; Agrego_Tabla_TRANSPORTISTA before
' Agrego_Columna_Fact_Clie_Tel2; and Agrego_Campo_EncRemito before Agrego_Campo_TicDefault.
Imports System.Data.Odbc
Imports System.Math

Partial Module mod_declaraciones

#Region "TABLA FACTURAS NOTA DE CREDITO"

    ''' <summary>
    ''' Creates factura_nota_credito keyed on fact_id, so each fact_id can hold at most one row;
    ''' fecha_gen, monto and autoriza have no defaults and must be supplied on every insert.
    ''' </summary>
    Private Sub Agrego_Tabla_FACTURA_NOTA_CREDITO()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        ' BeginTransaction runs before the Try, so if the connection cannot start a transaction
        ' the exception reaches the caller instead of the MsgBox below; the same layout repeats in
        ' every transactional sub here.
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            ' The command must be enlisted in Transac explicitly, because an OdbcCommand on a
            ' connection with a pending local transaction fails to execute when its Transaction
            ' property is left unset.
            CMD.Transaction = Transac


            CMD.CommandText = " CREATE TABLE factura_nota_credito (fact_id DOUBLE NOT NULL, " & _
                              "fecha_gen DATETIME NOT NULL, monto VARCHAR(45) NOT NULL , " & _
                              "autoriza VARCHAR(45) NOT NULL, PRIMARY KEY (fact_id) ) ENGINE = InnoDB " & _
                              "COMMENT = 'Notas de Credito sobre facturas'; "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            ' The error is displayed but not rethrown, so the caller gets no signal that the table
            ' was not created.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' Rollback is wrapped on its own because it can throw as well, and that second
                ' error is discarded so the user sees only the first message.
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

#End Region


#Region "TABLA SUBRUBROS"

    ''' <summary>
    ''' Adds rubro_id to subrubros, giving existing rows 0. A subrubros table made by
    ''' Agrego_Tabla_SUBRUBROS already has that column, so on such a database this ALTER fails, the
    ''' error is shown and the transaction is rolled back.
    ''' </summary>
    Private Sub ResuevoBUG_SUbrubros_SUBRUBRO_ID()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            CMD.CommandText = " ALTER TABLE subrubros ADD COLUMN rubro_id INTEGER UNSIGNED DEFAULT 0 ; "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Adds subrubro3_id to productos with 0 for every existing product; no foreign key to
    ''' subrubros3 is declared, so the link is not enforced by the server.
    ''' </summary>
    Private Sub Agrego_Productos_SUBRUBRO3_ID()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            CMD.CommandText = " ALTER TABLE productos ADD COLUMN subrubro3_id INTEGER UNSIGNED DEFAULT 0 ; "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern for subrubro_id: existing products receive 0 and no foreign key to subrubros is
    ''' declared.
    ''' </summary>
    Private Sub Agrego_Productos_SUBRUBRO_ID()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            CMD.CommandText = " ALTER TABLE productos ADD COLUMN subrubro_id INTEGER UNSIGNED DEFAULT 0 ; "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Creates subrubros3, whose rows store a subrubro_id with no foreign key declared.
    ''' </summary>
    Private Sub Agrego_Tabla_SUBRUBROS3()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            ' AUTO_INCREMENT=6 makes the first row inserted without an explicit id get id 6, then
            ' 7, 8 and so on, rather than starting at 1.
            CMD.CommandText = "CREATE TABLE  subrubros3 " & _
                              "( id int(10) unsigned NOT NULL AUTO_INCREMENT, descrip varchar(150) NOT NULL, " & _
                              "subrubro_id int(10) unsigned NOT NULL,   PRIMARY KEY (id) ) " & _
                              "ENGINE=InnoDB AUTO_INCREMENT=6 DEFAULT CHARSET=latin1 COMMENT='Tabla de SubRubros 3ero';"
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Creates subrubros and, on the same transaction, redefines logs.log_tipo.
    ''' </summary>
    Private Sub Agrego_Tabla_SUBRUBROS()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            CMD.CommandText = " CREATE TABLE subrubros (id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, " & _
                              "descrip VARCHAR(150) NOT NULL, rubro_id int(10) unsigned NOT NULL, PRIMARY KEY (id) ) " & _
                              "ENGINE = InnoDB COMMENT = 'Tabla de SubRubros'; "
            CMD.ExecuteNonQuery()

            ' Runs only if the CREATE above succeeded, since any exception jumps straight to the
            ' Catch; log_tipo ends up as a nullable latin1 VARCHAR(200) with default NULL.
            CMD.CommandText = " ALTER TABLE logs MODIFY COLUMN log_tipo " & _
                              "VARCHAR(200) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL; "
            CMD.ExecuteNonQuery()

            Transac.Commit()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub


#End Region

#Region "TABLA PRODUCTOS"
    ''' <summary>
    ''' Adds envio_web to productos; being NOT NULL with DEFAULT 'NO', every existing product is
    ''' filled with 'NO', so readers need not handle NULL. As a single statement it runs without a
    ''' transaction.
    ''' </summary>
    Private Sub Agrego_Productos_envio_web()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.CommandText = "ALTER TABLE productos ADD COLUMN envio_web VARCHAR(2) NOT NULL DEFAULT 'NO'  "
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#Region "TABLA ACTUALIZACION REMOTA"

    ''' <summary>
    ''' Creates actualizacion_remota with prod_id as primary key, so a product can appear only once;
    ''' a later change to the same product must update its row instead of inserting a second one.
    ''' </summary>
    Private Sub Agrego_Tabla_Actualizacion_Remota()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN

            ' fecha is set by the server on insert and refreshed on every update of the row;
            ' tipo_act carries a column comment listing INSERT, UPDATE and DELETE as its values.
            CMD.CommandText = " CREATE TABLE  actualizacion_remota (" & _
                              "prod_id varchar(150) NOT NULL, prod_desc varchar(500) NOT NULL, " & _
                              "prod_pre1 double DEFAULT NULL, prod_cant double DEFAULT NULL, " & _
                              "tipo_act varchar(45) DEFAULT NULL COMMENT 'INSERT / UPDATE / DELETE',  " & _
                              " fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,  " & _
                              " cod_alt varchar(150) DEFAULT NULL,  " & _
                              " PRIMARY KEY (prod_id) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 " & _
                              "COMMENT='Actualizacion con osCommerce'; "
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

#End Region

#Region "TABLA CONFIGURACION COMUNICACION"
    ''' <summary>
    ''' Adds com_host_db to conf_com; because it is NOT NULL with a default, existing configuration
    ''' rows are filled with that default instead of making the ALTER fail.
    ''' </summary>
    Private Sub Agrego_Config_com_host_db()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.CommandText = "ALTER TABLE conf_com ADD COLUMN com_host_db VARCHAR(50) NOT NULL DEFAULT ''  "
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#Region "TABLA CONFIGURACION SISTEMA"

#Region "CAMPO CANTIDAD ITEMS EN FACTURAS A y B"
    Private Sub Agrego_Config_Factura_Cant_Items()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN
            ' sys_can_item_fa goes right after sys_remimg, which Agrego_Tabla_PRODUCTOS_IMAGEN
            ' adds, so that sub must have run first or MySQL rejects the AFTER clause.
            CMD.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_can_item_fa TINYINT(3) NOT NULL DEFAULT '0' AFTER sys_remimg;  "
            CMD.ExecuteNonQuery()
            ' Runs only if the first ALTER succeeded and depends on it through AFTER
            ' sys_can_item_fa; with no transaction, a failure here leaves sys_can_item_fa in place
            ' and a rerun then stops at the first ALTER.
            CMD.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_can_item_fb TINYINT(3) NOT NULL DEFAULT '0' AFTER sys_can_item_fa;  "
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

#End Region

#End Region

#Region "TABLA FACTURA_CLIENTE"
    Private Sub Agrego_Columna_Fact_Clie_Tel2()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN
            ' clie_telefono2 is placed after clie_transport, added by Agrego_Tabla_TRANSPORTISTA;
            ' with no NOT NULL or default, existing invoices get NULL in it.
            CMD.CommandText = "ALTER TABLE factura_cliente ADD COLUMN clie_telefono2 VARCHAR(145) AFTER clie_transport; "
            CMD.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#Region "TABLA CONFIG_SEGURIDAD"

    Private Sub Agrego_Campos_Seguridad_Detalle_Venta()
        Dim CMD As New OdbcCommand

        Try
            CMD.Connection = class_ConexionODBC.CONN
            ' One ALTER adds three flags, each AFTER the one added just before it in the same
            ' statement, so the clause order seg_det_ven, seg_det_enc, seg_det_adm must be kept;
            ' existing rows get 0 in all three.
            CMD.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_det_ven TINYINT(1) UNSIGNED DEFAULT 0 AFTER seg_imp_ven, " & _
            "ADD COLUMN seg_det_enc TINYINT(1) UNSIGNED DEFAULT 0 AFTER seg_det_ven, " & _
            "ADD COLUMN seg_det_adm TINYINT(1) UNSIGNED DEFAULT 0 AFTER seg_det_enc;"
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

#End Region

#Region "TABLA PRODUCTOS_IMAGEN"

    Private Sub Agrego_Tabla_PRODUCTOS_IMAGEN()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac


            ' prod_id is the primary key, so each product has at most one image row; imagen is
            ' nullable, and fecha is set on insert and refreshed on each update.
            CMD.CommandText = "CREATE TABLE  productos_imagen " & _
                              "( prod_id varchar(200) NOT NULL, imagen longblob, " & _
                              "fecha timestamp NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP, " & _
                              "PRIMARY KEY (prod_id), KEY idx_pro_img (prod_id) ) " & _
                              "ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Imagenes de Productos';"
            CMD.ExecuteNonQuery()

            ' sys_remimg is positioned after sys_transp, added by Agrego_Tabla_TRANSPORTISTA, and
            ' is itself the anchor column used by Agrego_Config_Factura_Cant_Items.
            CMD.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_remimg TINYINT(3) NOT NULL DEFAULT '0' AFTER sys_transp;  "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

#End Region

#Region "TABLA CHEQUES"
    ''' <summary>
    ''' Creates bancos, seeds it with one bank and then creates cheques, all on one transaction; if
    ''' any step throws, the later statements are skipped.
    ''' </summary>
    Private Sub Agrego_Tabla_CHEQUES_BANCOS()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac

            'Agrego Tabla Bancos y Cheques
            CMD.CommandText = "CREATE TABLE  bancos " & _
                              "(id int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                              " descrip varchar(245) NOT NULL, " & _
                              " PRIMARY KEY (id) ) ENGINE=InnoDB AUTO_INCREMENT=1 " & _
                              "DEFAULT CHARSET=latin1 COMMENT='Tabla Bancos';"
            CMD.ExecuteNonQuery()

            ' On a freshly created bancos with AUTO_INCREMENT=1, this seeded row receives id 1.
            CMD.CommandText = "INSERT INTO bancos (descrip) VALUES ('BBVA Banco Frances');"
            CMD.ExecuteNonQuery()

            ' banco_id is a plain unsigned integer with no foreign key to bancos.id; new cheques
            ' start in estado 'Inicial' unless the insert sets it, and every column except
            ' cheque_id and estado accepts NULL.
            CMD.CommandText = "CREATE TABLE cheques (cheque_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, " & _
                              "cheque_nro VARCHAR(45), banco_id INTEGER UNSIGNED, " & _
                              "fecha_emi DATETIME, fecha_cob DATETIME, " & _
                              " cheque_dest VARCHAR(200), cheque_imp DOUBLE, cheque_obs VARCHAR(500)," & _
                              "estado varchar(100) NOT NULL DEFAULT 'Inicial', " & _
                              " PRIMARY KEY (cheque_id) ) ENGINE = InnoDB COMMENT = 'Tabla de Cheques';"
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub


#End Region

#Region "TABLA TRANSPORTISTA"
    ''' <summary>
    ''' Creates transportista and then adds the related columns in conf_sistema, clientes and
    ''' factura_cliente on the same transaction.
    ''' </summary>
    Private Sub Agrego_Tabla_TRANSPORTISTA()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac

            'Agrego Tabla Transportista
            CMD.CommandText = "CREATE TABLE  transportista (id int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                              " nomyape varchar(160) DEFAULT NULL, documento varchar(160)  DEFAULT '', " & _
                              " activo varchar(2) DEFAULT 'SI', PRIMARY KEY (id) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 " & _
                              "COMMENT='Transportistas'; "
            CMD.ExecuteNonQuery()

            ' sys_transp goes after sys_talles, so conf_sistema must already contain that column;
            ' sys_transp in turn anchors sys_remimg.
            CMD.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_transp TINYINT(3) NOT NULL DEFAULT '0' AFTER sys_talles;  "
            CMD.ExecuteNonQuery()


            ' transp_des is NOT NULL with a default, so existing clients are filled in rather than
            ' making the ALTER fail.
            CMD.CommandText = "ALTER TABLE clientes ADD COLUMN transp_des varchar(160) NOT NULL DEFAULT '' AFTER clie_cp;  "
            CMD.ExecuteNonQuery()

            ' clie_transport allows NULL and has no default; Agrego_Columna_Fact_Clie_Tel2 later
            ' places clie_telefono2 after it.
            CMD.CommandText = "ALTER TABLE factura_cliente ADD COLUMN clie_transport VARCHAR(160) AFTER clie_tipo_doc;  "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

#End Region

#Region "TABLA VERSION"
    Private Sub Agrego_Tabla_Version()
        Dim CMD As New OdbcCommand

        CMD.Connection = class_ConexionODBC.CONN
        Dim Transac As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction

        Try
            CMD.Connection = class_ConexionODBC.CONN
            CMD.Transaction = Transac

            ' version is the primary key, so the table can hold each version string once; after
            ' the insert below it holds '2.0.2', and a second run fails at this CREATE because the
            ' table exists.
            CMD.CommandText = "CREATE TABLE  version (version varchar(10) NOT NULL DEFAULT '2.0.2', " & _
                              " PRIMARY KEY (version) ) ENGINE=InnoDB DEFAULT CHARSET=latin1 " & _
                              "COMMENT='Version del Sistema'; "
            CMD.ExecuteNonQuery()

            CMD.CommandText = "Insert into version(version) values('2.0.2') "
            CMD.ExecuteNonQuery()

            Transac.Commit()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                Transac.Rollback()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

#End Region

#Region "TABLA CONFIG TICKETS"

#Region "CAMPO ENC_REMITO"
    Private Sub Agrego_Campo_EncRemito()
        Dim CMD As New OdbcCommand
        CMD.Connection = class_ConexionODBC.CONN
        Try
            CMD.Connection = class_ConexionODBC.CONN

            ' enc_remito is placed after ctic_imp_eti, and existing ticket configurations get 'R';
            ' Agrego_Campo_TicDefault depends on this column existing.
            CMD.CommandText = "ALTER TABLE config_tickets ADD COLUMN enc_remito VARCHAR(100) NOT NULL DEFAULT 'R' AFTER ctic_imp_eti; "
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#Region "CAMPO TICDEFAULT"
    Private Sub Agrego_Campo_TicDefault()
        Dim CMD As New OdbcCommand
        CMD.Connection = class_ConexionODBC.CONN

        Try
            CMD.Connection = class_ConexionODBC.CONN

            ' ctic_def goes after enc_remito, so Agrego_Campo_EncRemito must have run first;
            ' otherwise the ALTER fails and only the MsgBox reports it.
            CMD.CommandText = "ALTER TABLE config_tickets ADD COLUMN ctic_def VARCHAR(150) NOT NULL DEFAULT '' AFTER enc_remito; "
            CMD.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub
#End Region

#End Region
End Module

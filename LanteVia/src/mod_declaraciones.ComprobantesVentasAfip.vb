' Migrates the database schema one step per private Sub, each running its SQL statements in order
' on one OdbcCommand bound to the shared class_ConexionODBC.CONN connection. The steps create
' tables, add columns and indexes, and seed or copy rows. Any exception stops the rest of that
' Sub, shows a message box and returns normally, so the caller cannot tell success from failure,
' and a step can end half applied. Some steps depend on others: the conf_remoto alters need
' CREO_TABLA_CONFIGURACION_REMOTA first, and the productos_bulto index needs
' CREAR_TABLA_PRODUCTOS_BULTO first.
Imports System.Data.Odbc

Partial Module mod_declaraciones

    ''' <summary>
    ''' Moves provider payments to a layout that allows several payment methods and several linked
    ''' purchases per account entry. The two new tables refer back to cuenta_corriente_prov through
    ''' ccid. Both CREATE statements must succeed before any copy runs, so on a second run the first
    ''' CREATE fails and no rows are copied twice.
    ''' </summary>
    Private Sub CC_PAGOS_MULTIPLES_PROV()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.CommandText = "CREATE TABLE cuenta_corriente_prov_fp ( " & _
            "fdp_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, " & _
            "ccid INTEGER UNSIGNED NOT NULL, " & _
            " forma_pago VARCHAR(60) NOT NULL, " & _
            " detalle VARCHAR(60), " & _
            "transaccion VARCHAR(60), " & _
            " importe DOUBLE NOT NULL DEFAULT 0, " & _
            "  PRIMARY KEY (fdp_id)" & _
            " ) ENGINE = InnoDB COMMENT = 'Cuenta Corriente Prov. Forma de Pago';"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "CREATE TABLE cuenta_corriente_prov_rem (" & _
            "rid INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, " & _
            "ccid INTEGER UNSIGNED NOT NULL, " & _
            "compra_id INTEGER UNSIGNED NOT NULL, " & _
            "importe_rem DOUBLE UNSIGNED NOT NULL DEFAULT 0, " & _
            "PRIMARY KEY (rid)) ENGINE = InnoDB COMMENT = 'Remitos de Proveedores asignado a CtaCte';"
            cmd.ExecuteNonQuery()

            ' Each PAGO row becomes one payment-method row. For example, id 10 with forma
            ' 'EFECTIVO' and monto 500 gives (10, 'EFECTIVO', '', '', 500); detalle and
            ' transaccion start empty.
            cmd.CommandText = "INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                                  " SELECT id, forma, '','', monto FROM cuenta_corriente_prov c where operacion = 'PAGO' "
            cmd.ExecuteNonQuery()

            ' Only payments tied to a purchase get a remito row. The same id 10 with compra_id 7
            ' adds (10, 7, 500); with compra_id 0 it adds nothing here.
            cmd.CommandText = "INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) " & _
                                  " SELECT id, compra_id, monto FROM cuenta_corriente_prov c where operacion='PAGO' and  compra_id <>0 "
            cmd.ExecuteNonQuery()

            ' Credit-note payments have no forma value to copy, so they are all filed under the
            ' method 'OTROS' and keep their monto.
            cmd.CommandText = "INSERT INTO cuenta_corriente_prov_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                                  " SELECT id, 'OTROS', '','', monto FROM cuenta_corriente_prov c where operacion in ('PAGO NCA','PAGO NCB') "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "INSERT INTO cuenta_corriente_prov_rem (ccid, compra_id, importe_rem) " & _
                                  " SELECT id, compra_id, monto FROM cuenta_corriente_prov c where operacion in ('PAGO NCA','PAGO NCB') and  compra_id <>0 "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Merges the A and B invoice counters, adds a credit-note counter, then adds lookup indexes on
    ''' product tables. Adding the column comes first, so if it already exists none of the later
    ''' statements run.
    ''' </summary>
    Private Sub Agrego_Campo_TALONARIO_IMP()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.CommandText = "ALTER TABLE talonario ADD COLUMN imp VARCHAR(50) NOT NULL DEFAULT '' ;"
            cmd.ExecuteNonQuery()

            ' The rename keeps FACTURA A's current number as the shared counter. The FACTURA B row
            ' is deleted afterwards, so B's numbering is dropped. The new NOTA DE CREDITO counter
            ' starts at 1.
            cmd.CommandText = "UPDATE talonario set tal_id='FACTURA A Y B' where tal_id='FACTURA A' ;"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "INSERT INTO talonario (tal_id, tal_numero) VALUES ('NOTA DE CREDITO', 1) ;"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM talonario where tal_id='FACTURA B' ;"
            cmd.ExecuteNonQuery()

            ' These indexes cover lookups by prod_id, alternate code and bulk code. The last
            ' statement fails unless productos_bulto already exists.
            cmd.CommandText = "ALTER TABLE productos_hist ADD INDEX idx_prod_id_prodhist(prod_id);"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE productos ADD INDEX idx_prod_cod_alt_prod(prod_cod_alternativo);"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE productos ADD INDEX idx_prod_cod_bul_prod(prod_cod_bulto);"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE productos_bulto ADD INDEX idx_prod_bul_prod_id(prod_id);"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Existing credit notes get remito_vinculante = 0.
    ''' </summary>
    Private Sub Agrego_Campo_FAC_NC_VINCULANTE()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.CommandText = "ALTER TABLE factura_notas_credito ADD COLUMN remito_vinculante DOUBLE NOT NULL DEFAULT 0 ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Both print flags default to 1, so existing configuration rows start with printing enabled.
    ''' </summary>
    Private Sub Agrego_Campo_FACT_IMPRESION()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE conf_sistema ADD COLUMN imp_rem_pre TINYINT(1) UNSIGNED DEFAULT 1, ADD COLUMN imp_fact_rem TINYINT(1) UNSIGNED DEFAULT 1 ;"
            cmd.ExecuteNonQuery()

            ' cambio_neg is a text column whose default comes from the SQL literal false, not a
            ' quoted string.
            cmd.CommandText = "ALTER TABLE conf_ventas ADD COLUMN cambio_neg varchar(10) DEFAULT false;"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Existing ticket configuration rows get the format 'Factura A4' until changed.
    ''' </summary>
    Private Sub Agrego_Campo_FACT_FORMATO()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE config_tickets ADD COLUMN fac_format varchar(60) DEFAULT 'Factura A4' ;"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' prod_bulto_id is the key, so each bulk code maps to one row. prod_id links back to the
    ''' product and is indexed later by Agrego_Campo_TALONARIO_IMP.
    ''' </summary>
    Private Sub CREAR_TABLA_PRODUCTOS_BULTO()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE productos_bulto (" & _
                   "prod_bulto_id varchar(50) NOT NULL, " & _
                   " prod_id varchar(50) NOT NULL, " & _
                   " prod_descr varchar(250) NOT NULL, " & _
                   " prod_cantbul double NOT NULL, " & _
                   " prod_pre double NOT NULL, " & _
                  " PRIMARY KEY (prod_bulto_id) USING BTREE" & _
                " ) ENGINE=InnoDB DEFAULT CHARSET=latin1;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Creates the sales-point table and seeds it with a sales point already in use, if there is
    ''' one. The transaction wraps only the CREATE.
    ''' </summary>
    Private Sub CREAR_TABLA_PUNTOS_VENTA()
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Dim tre As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
        Dim ConexError As String = ""

        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.Transaction = tre
            cmd.CommandText = "CREATE TABLE puntos_venta (" & _
                    "pto_venta VARCHAR(4) NOT NULL DEFAULT '0001', " & _
                    "detalle VARCHAR(45) NOT NULL, " & _
                    "PRIMARY KEY (pto_venta)) ENGINE = InnoDB COMMENT = 'Puntos de Venta Facturacion';"
            cmd.ExecuteNonQuery()

            ' The commit happens before the seed insert, so the new table stays even if the insert
            ' that follows fails.
            tre.Commit()

            ' Tomo en Cuenta si hay algun Pto Registrado previamente | ConexError es el Pto de Venta si es que existe Usado!
            ConexError = LIBRERIAS.ExistePtoVenta()


            ' An empty string from ExistePtoVenta means no sales point was found, and the table is
            ' left empty. Otherwise that value is stored with detalle 'Default'.
            If ConexError <> "" Then
                cmd.CommandText = "INSERT INTO puntos_venta (pto_venta, detalle) VALUES (?, 'Default');"
                ' OdbcCommand binds parameters by position to the ? marker, so the name given here
                ' plays no part in matching.
                cmd.Parameters.Add(New OdbcParameter("@pto_venta", ConexError))
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            ' An error from the rollback is swallowed, so the user sees only the original error
            ' message.
            Try
                tre.Rollback()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Existing sales rows get an empty operacion_tp.
    ''' </summary>
    Private Sub Agrego_Campo_Venta_OperacionTP()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.CommandText = "ALTER TABLE factura ADD COLUMN operacion_tp varchar(60) DEFAULT '' ;"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Adds four permission flags in two statements, all defaulting to 0 (not granted). If the
    ''' second statement fails, only the first pair exists.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_COMPRAS()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_lisven_ven_det TINYINT(1) UNSIGNED DEFAULT 0, ADD COLUMN seg_lisven_enc_det TINYINT(1) UNSIGNED DEFAULT 0"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_compras_ven TINYINT(1) UNSIGNED DEFAULT 0, ADD COLUMN seg_compras_enc TINYINT(1) UNSIGNED DEFAULT 0"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Widens usu_clave to 128 characters before hashing, so the longer PASSWORD() output fits.
    ''' salt is NOT NULL with no default, so existing rows get the empty CHAR value.
    ''' </summary>
    Private Sub AGREGO_CAMPO_USUARIO_WEB()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE usuarios MODIFY COLUMN usu_clave CHAR(128) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL, ADD COLUMN salt CHAR(128) NOT NULL, ADD COLUMN permiso_web VARCHAR(50) NOT NULL DEFAULT '' COMMENT 'permiso_web'; "
            cmd.ExecuteNonQuery()

            ' This runs only if the ALTER above succeeded. On a second run the ALTER fails first,
            ' because salt already exists, so stored keys are not hashed twice.
            cmd.CommandText = "update usuarios set usu_clave= password(usu_clave);"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Existing cheques get empty tipo and emitido_a values. The column comment lists the intended
    ''' tipo values, Propio or Tercero.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CHEQUE_TIPO()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE cheques ADD COLUMN tipo VARCHAR(50) NOT NULL DEFAULT '' COMMENT 'Tipo de Cheque | Propio o Tercero', ADD COLUMN emitido_a varchar(300) NOT NULL DEFAULT '' ; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' caja_temp has no primary key, and every amount column defaults to 0. The four caja_detalle_*
    ''' columns allow up to 8000 characters each.
    ''' </summary>
    Private Sub AGREGO_TABLA_CAJA_TEMP()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE  caja_temp ( " & _
                    " caja_fecha_apertura datetime DEFAULT NULL," & _
                    " caja_fecha_cierre varchar(45) DEFAULT NULL," & _
                    " caja_monto_apertura double DEFAULT '0'," & _
                    " caja_monto_cierre double DEFAULT '0', " & _
                    "  caja_resp_apertura varchar(45) DEFAULT NULL, " & _
                    "  caja_resp_cierre varchar(45) DEFAULT NULL, " & _
                    "  caja_diferencia double DEFAULT '0', " & _
                    "  caja_total_real double DEFAULT '0', " & _
                    "  caja_apertura_host varchar(50) DEFAULT NULL, " & _
                    "  caja_ingresos double DEFAULT '0', " & _
                    "  caja_retiros double DEFAULT '0', " & _
                    "  caja_gastos double DEFAULT '0', " & _
                    "  caja_pago_prov double DEFAULT '0', " & _
                    "  caja_cta_cte double DEFAULT '0', " & _
                    "  caja_cant_consig double DEFAULT '0', " & _
                    "  caja_cant_tarjcred double DEFAULT '0', " & _
                    " caja_cant_ventas double DEFAULT '0', " & _
                    "  caja_tarjeta double DEFAULT '0', " & _
                    "  caja_efectivo double DEFAULT '0', " & _
                    "  caja_cuenta_corriente double DEFAULT '0', " & _
                    "  negocio varchar(100) NOT NULL DEFAULT '' COMMENT 'Negocio al cual pertenece la venta actual', " & _
                    "  caja_detalle_ing varchar(8000) DEFAULT NULL, " & _
                    "  caja_detalle_egr varchar(8000) DEFAULT NULL, " & _
                    "  caja_detalle_tipo varchar(8000) DEFAULT NULL, " & _
                    "  caja_detalle_caja varchar(8000) DEFAULT NULL, " & _
                    "  total_ingresos double DEFAULT NULL, " & _
                    "  total_egresos double DEFAULT NULL" & _
                    " ) ENGINE=InnoDB AUTO_INCREMENT=231 DEFAULT CHARSET=latin1 COMMENT='Control de Caja Temporal'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' concepto defaults to 'Productos' for the existing local configuration. This step also alters
    ''' conf_remoto, so it must run after CREO_TABLA_CONFIGURACION_REMOTA.
    ''' </summary>
    Private Sub AGREGO_CAMPO_CONF_LOCAL_concepto()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "ALTER TABLE conf_local ADD COLUMN concepto VARCHAR(50) NOT NULL DEFAULT 'Productos' COMMENT 'Tipo Comp 1-Prod | 2-Serv | 3-ProdServ para WSFE'; "
            cmd.ExecuteNonQuery()

            ' The default '3306' is MySQL's standard port, so existing remote configurations keep
            ' connecting as before.
            cmd.CommandText = "ALTER TABLE conf_remoto ADD COLUMN conf_puerto VARCHAR(10) NOT NULL DEFAULT '3306';"
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' last_backup is nullable, so existing rows start as NULL (never backed up). sys_backup_auto
    ''' starts at 1.
    ''' </summary>
    Private Sub Agrego_Campo_LastBackup()
        Dim cmd As New OdbcCommand

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "  ALTER TABLE conf_sistema ADD COLUMN last_backup DATETIME , ADD COLUMN sys_backup_auto INTEGER NOT NULL DEFAULT '1'; "
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Creates a name-to-code registry of optional modules, seeds three entries and copies the
    ''' current afip_mod_hab value out of conf_com.
    ''' </summary>
    Private Sub CREO_TABLA_MODULOS_DEL_SISTEMA()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE modulos_scc (mod_name VARCHAR(50) NOT NULL, mod_code VARCHAR(1000), fecha_act DATETIME, " & _
                " PRIMARY KEY (mod_name) ) ENGINE = InnoDB COMMENT = 'Modulos Extra del Sistema';"
            cmd.ExecuteNonQuery()

            ' Two modules start with an empty code. The licencias code is stored exactly as
            ' written.
            cmd.CommandText = "INSERT INTO modulos_scc (mod_name,mod_code) " & _
               "VALUES ('afip_mod_hab',''), ('afip_city_hab',''), ('licencias','ed4caadb72ac12cea050b45895a9e97a'); "
            cmd.ExecuteNonQuery()

            ' The subquery reads row com_id = 1 of conf_com. If that row is missing, mod_code
            ' becomes NULL. fecha_act is the local time formatted as yyyy-MM-dd HH:mm:ss, for
            ' example 2024-03-05 14:07:09.
            cmd.CommandText = "UPDATE modulos_scc SET mod_code =  (SELECT afip_mod_hab from conf_com where com_id=1 ), fecha_act ='" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'   WHERE mod_name ='afip_mod_hab'  "
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Creates a lookup from three-digit voucher codes to descriptions and to the en_scc label this
    ''' system uses for the same voucher.
    ''' </summary>
    Private Sub VENTAS_CITY_TIPO()
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE  tipos_ventas ( id varchar(3) NOT NULL, descrip varchar(250) DEFAULT NULL, en_scc varchar(50) NOT NULL DEFAULT 'NO', " & _
                " PRIMARY KEY (id)) ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Tipos Comprobantes Ventas AFIP'; "
            cmd.ExecuteNonQuery()

            ' All 23 rows go in one statement. id is text, so '001' keeps its leading zeros and
            ' does not match '1'. Each row is independent, and the gaps (014, 083–109) only mean
            ' those codes are not seeded.
            cmd.CommandText = "INSERT INTO tipos_ventas (id,descrip,en_scc) VALUES " & _
                    " ('001','FACTURAS A','FACTURA A'), " & _
                    " ('002','NOTAS DE DEBITO A','NOTA DEBITO A'), " & _
                    " ('003','NOTAS DE CREDITO A','NOTA CREDITO A'), " & _
                    " ('004','RECIBOS A','RECIBO A'), " & _
                    " ('005','NOTAS DE VENTA AL CONTADO A','NVCA'), " & _
                    " ('006','FACTURAS B','FACTURA B'), " & _
                    " ('007','NOTAS DE DEBITO B','NOTA DEBITO B'), " & _
                    " ('008','NOTAS DE CREDITO B','NOTA CREDITO B'), " & _
                    " ('009','RECIBOS B','RECIBO B'), " & _
                    " ('010','NOTAS DE VENTA AL CONTADO B','NVCB'), " & _
                    " ('011','FACTURAS C','FACTURA C'), " & _
                    " ('012','NOTAS DE DEBITO C','NOTA DEBITO C'), " & _
                    " ('013','NOTAS DE CREDITO C','NOTA CREDITO C'), " & _
                    " ('015','RECIBOS C','RECIBO C') , " & _
                    " ('081','TIQUE FACTURA A CONTROLADORES FISCALES','TIQUE FACTURA A') , " & _
                    " ('082','TIQUE - FACTURA B','TIQUE FACTURA B') , " & _
                    " ('110','TIQUE NOTA DE CREDITO','TIQUE NOTA DE CREDITO') , " & _
                    " ('111','TIQUE FACTURA C','TIQUE FACTURA C') , " & _
                    " ('112','TIQUE NOTA DE CREDITO A','TIQUE NOTA DE CREDITO A') , " & _
                    " ('113','TIQUE NOTA DE CREDITO B','TIQUE NOTA DE CREDITO B') , " & _
                    " ('114','TIQUE NOTA DE CREDITO C','TIQUE NOTA DE CREDITO C'), " & _
                    " ('118','TIQUE FACTURA M','TIQUE FACTURA M'), " & _
                    " ('119','TIQUE NOTA DE CREDITO M','TIQUE NOTA DE CREDITO M') ; "
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Creates two export staging tables that hold every value as fixed-width text. One row per
    ''' voucher goes in ventas_exp_comp, and one row per VAT rate goes in ventas_exp_alic.
    ''' </summary>
    Private Sub AFIP_VENTAS_CITY()
        Dim cmd As New OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN

        Try

            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "CREATE TABLE  ventas_exp_comp ( fec_comp varchar(8) DEFAULT NULL COMMENT 'AAAAMMDD', " & _
                    " tipo_comp varchar(3) DEFAULT NULL, " & _
                    " pto_venta varchar(5) DEFAULT NULL, " & _
                    " nro_comprob varchar(20) DEFAULT NULL, " & _
                    " nro_comprob_hasta varchar(20) DEFAULT NULL, " & _
                    " cod_doc_comp varchar(2) DEFAULT NULL, " & _
                    " num_doc_comp varchar(20) DEFAULT NULL, " & _
                    " ape_comp varchar(30) DEFAULT NULL, " & _
                    " imp_total varchar(15) DEFAULT NULL COMMENT '13 enteros 2 decim', " & _
                    " imp_tot_neto_no_grab varchar(15) DEFAULT NULL, " & _
                    " percep_no_categ varchar(15) DEFAULT NULL, " & _
                    "imp_exentas varchar(15) DEFAULT NULL, " & _
                    " imp_per_imp_nac varchar(15) DEFAULT NULL, " & _
                    " imp_per_iibb varchar(15) DEFAULT NULL, " & _
                    " imp_per_mun varchar(15) DEFAULT NULL, " & _
                    " imp_int varchar(15) DEFAULT NULL, " & _
                    " cod_mon varchar(3) DEFAULT NULL, " & _
                    " tipo_cambio varchar(10) DEFAULT NULL, " & _
                    " cant_ali_iva varchar(1) DEFAULT NULL, " & _
                    " cod_oper varchar(1) DEFAULT NULL, " & _
                    " otros_trib varchar(15) DEFAULT NULL, " & _
                    " fec_vencim_pago varchar(8) DEFAULT NULL , " & _
                    " conexion_id int(10) unsigned NOT NULL, " & _
                    " venta_id int(10) unsigned NOT NULL" & _
                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1 COMMENT='Exportacion de SIAP Ventas'; "
            cmd.ExecuteNonQuery()

            ' Rows here match a voucher row by type, pto_venta and nro_comprob. The type column is
            ' named tipo_com here but tipo_comp in ventas_exp_comp. conexion_id defaults to 0 here
            ' but has no default in the other table.
            cmd.CommandText = "CREATE TABLE  ventas_exp_alic ( " & _
                " tipo_com varchar(3) DEFAULT NULL, " & _
                " pto_venta varchar(5) DEFAULT NULL, " & _
                " nro_comprob varchar(20) DEFAULT NULL, " & _
                "    imp_neto_grav varchar(15) DEFAULT NULL, " & _
                " alic_iva varchar(4) DEFAULT NULL, " & _
                " imp_liquid varchar(15) DEFAULT NULL, " & _
                " conexion_id int(10) unsigned NOT NULL DEFAULT 0, " & _
                " venta_id int(10) unsigned NOT NULL" & _
                ") ENGINE=InnoDB DEFAULT CHARSET=latin1; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' Fails unless conf_remoto exists. Existing rows get conf_tiempo = 0.
    ''' </summary>
    Private Sub CREO_CAMPO_CANTIDAD_TIEMPO_CONF_REMOTO()
        Dim cmd As New OdbcCommand
        Try
            cmd.Connection = class_ConexionODBC.CONN
            cmd.CommandText = "ALTER TABLE conf_remoto ADD COLUMN conf_tiempo INTEGER NOT NULL DEFAULT '0';"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' The existing sales configuration defaults to price list 'Lista 1'.
    ''' </summary>
    Private Sub AGREGO_CAMPO_VENTAS_LISTA_PRECIOS_DEFAULT()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN

            cmd.CommandText = "  ALTER TABLE conf_ventas ADD COLUMN tven_lprec VARCHAR(50) NOT NULL DEFAULT 'Lista 1'; "
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub


    ''' <summary>
    ''' The products ALTER runs first. If it fails, conf_remoto is never created, and later steps
    ''' that alter conf_remoto fail as well.
    ''' </summary>
    Private Sub CREO_TABLA_CONFIGURACION_REMOTA()
        Dim cmd As New OdbcCommand

        Try
            cmd.Connection = class_ConexionODBC.CONN

            ' Every existing product gets fecha_ult_act = 2000-01-01, because the column is NOT
            ' NULL.
            cmd.CommandText = "ALTER TABLE productos ADD COLUMN fecha_ult_act DATETIME NOT NULL DEFAULT '2000-01-01';"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "CREATE TABLE conf_remoto (conf_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, conf_tipo VARCHAR(60), " & _
                    "conf_host VARCHAR(245), conf_user VARCHAR(50), conf_pass VARCHAR(60), " & _
                    "conf_bd VARCHAR(60), fec_ult_act DATETIME DEFAULT '2000-01-01' ," & _
                    "PRIMARY KEY (conf_id) ) ENGINE = InnoDB;"
            cmd.ExecuteNonQuery()

            ' Seeds the single configuration row with id 1 and empty connection fields.
            ' fec_ult_act takes its 2000-01-01 default.
            cmd.CommandText = "INSERT INTO conf_remoto (conf_id,conf_tipo,conf_host,conf_user,conf_pass,conf_bd) VALUES (1,'','','','','');"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

End Module

' Upgrades a MySQL-style schema in place by sending fixed DDL and data-copy statements over ODBC,
' with one private routine per upgrade step. Every routine has the same shape: a new OdbcCommand
' bound to the shared class_ConexionODBC.CONN, a run of ExecuteNonQuery calls in a fixed order,
' and a Catch that shows the error text in a message box. No transaction wraps the statements.
' When one fails, the statements before it stay applied, the ones after it are skipped, and the
' caller gets no exception. Several routines rely on columns that others create, so the order in
' which they run matters.
Imports CrystalDecisions.Shared
Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb


Partial Module mod_declaraciones

#Region "MIGRACIONES"

    ''' <summary>
    ''' Copies the single-row payment columns of cuenta_corriente into two child tables keyed by
    ''' ccid, the id of the source cuenta_corriente row. A PAGO row with efectivo 100, tarjeta 50
    ''' and transf 0 becomes two cuenta_corriente_clie_fp rows (EFECTIVO 100, TARJETA DE CREDITO
    ''' 50). It also gets one cuenta_corriente_clie_rem row carrying its monto when fact_id is not
    ''' 0. cuenta_corriente itself is only read, never changed.
    ''' </summary>
    Private Sub CC_PAGOS_MULTIPLES_CLIENTES()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            ' The command only borrows the shared connection and does not open or close it, so the
            ' connection must already be open when the routine is called.
            cms.Connection = class_ConexionODBC.CONN

            ' Both tables must exist before any INSERT below. If this CREATE fails because the
            ' table is already there, the routine stops here and no payment rows are copied a
            ' second time.
            cms.CommandText = "CREATE TABLE cuenta_corriente_clie_fp (" & _
                              " fdp_id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT," & _
                              " ccid INTEGER UNSIGNED NOT NULL, " & _
                              " forma_pago VARCHAR(60) NOT NULL, " & _
                              " detalle VARCHAR(60)," & _
                              " transaccion VARCHAR(60), " & _
                              " importe DOUBLE NOT NULL DEFAULT 0," & _
                              " estado VARCHAR(60) NOT NULL DEFAULT 'PAGADO' , " & _
                              " PRIMARY KEY (fdp_id)" & _
                              " ) ENGINE = InnoDB COMMENT = 'Cuenta Corriente Clientes Forma de Pago';"
            cms.ExecuteNonQuery()


            ' Links each payment entry (ccid) to the invoice it settled (fact_id) with the amount
            ' applied; rid is only a surrogate key.
            cms.CommandText = "CREATE TABLE cuenta_corriente_clie_rem (" & _
                             "rid INTEGER UNSIGNED NOT NULL AUTO_INCREMENT, " & _
                             "ccid INTEGER UNSIGNED NOT NULL, " & _
                                 "fact_id INTEGER UNSIGNED NOT NULL, " & _
                                "importe_rem DOUBLE UNSIGNED NOT NULL DEFAULT 0, " & _
                             "PRIMARY KEY (rid)" & _
                            ") ENGINE = InnoDB COMMENT = 'Remitos de Clientes asignado a CtaCte';"
            cms.ExecuteNonQuery()



            'INSERTO LOS PAGOS ANTERIORES CON EFECTIVO
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                             " SELECT id, 'EFECTIVO', '','', efectivo FROM cuenta_corriente c where operacion = 'PAGO' AND efectivo >0 "
            ' Each of the three INSERTs has its own positive-amount filter. A payment split across
            ' cash, card and transfer gets one fp row per method, and a method with 0 gets none.
            ' estado is not listed, so every copied row takes the column default.
            cms.ExecuteNonQuery()

            'INSERTO LOS PAGOS ANTERIORES CON TARJETAS
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                    " SELECT id, 'TARJETA DE CREDITO', tarjeta_des,posnet, tarjeta FROM cuenta_corriente c where operacion = 'PAGO' AND tarjeta >0 "
            ' Card description and posnet reference go into detalle and transaccion, which the
            ' cash insert above fills with empty strings.
            cms.ExecuteNonQuery()

            'INSERTO LOS PAGOS ANTERIORES CON TRANSFERENCIAS
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                       " SELECT id, 'TRANSFERENCIA', transf_banco,transf_trans, transf FROM cuenta_corriente c where operacion = 'PAGO' AND transf >0 "
            ' Bank and transfer reference map to detalle and transaccion in the same way.
            cms.ExecuteNonQuery()


            'SE CUELGAN LOS REMITOS RELACIONADOS AL PAGO
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem)  SELECT id, fact_id, monto FROM cuenta_corriente c where operacion='PAGO' and  fact_id <>0 "
            ' The whole monto of the payment is attributed to a single invoice. Rows with fact_id
            ' 0 have no invoice to attach and are left out.
            cms.ExecuteNonQuery()


            'INSERTO LAS NC ANTERIORES COMO PAGO
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago,detalle,transaccion,importe) " & _
                              " SELECT id, 'OTROS', '','', monto FROM cuenta_corriente c where operacion in ('PAGO NCA','PAGO NCB', 'PAGO NOTA CREDITO B', 'PAGO NOTA CREDITO A', 'PAGO NOTA CREDITO C') "
            ' Only these five operacion spellings are matched, and a credit-note row with any
            ' other label is not copied. These rows are copied by monto alone as form 'OTROS', not
            ' through the efectivo/tarjeta/transf split used for PAGO.
            cms.ExecuteNonQuery()


            'SE CUELGAN LOS REMITOS DE LAS NC ANTERIORES
            cms.CommandText = "INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem)  SELECT id, fact_id, monto FROM cuenta_corriente c " & _
                              "where operacion in ('PAGO NCA','PAGO NCB', 'PAGO NOTA CREDITO B', 'PAGO NOTA CREDITO A', 'PAGO NOTA CREDITO C') and  fact_id <>0 "
            ' Uses the same operacion list as the insert above. The two lists must stay identical,
            ' or a credit note could get a payment-form row without its invoice link, or the
            ' reverse.
            cms.ExecuteNonQuery()

        Catch ex As Exception
            ' The error is only displayed. Control returns normally to the caller, and any tables
            ' or rows created before the failing statement remain.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a cover-image blob to conf_com and a sys_precios flag to conf_sistema, then redefines
    ''' cad_ult_act. A failure on any statement, such as a column that already exists on a second
    ''' run, skips the statements after it.
    ''' </summary>
    Private Sub AgregoCampos_CONF_COM_IMAGEN_PORTADA()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "ALTER TABLE conf_com ADD COLUMN imagen_portada LONGBLOB ;"
            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_precios TINYINT(3) NOT NULL DEFAULT 0 ;"
            cms.ExecuteNonQuery()

            ' MODIFY replaces the whole column definition, so type, NOT NULL, default and comment
            ' all have to be restated here. Anything left out would be dropped from the column.
            cms.CommandText = "ALTER TABLE conf_sistema MODIFY COLUMN cad_ult_act DATETIME NOT NULL DEFAULT '2014-01-01 00:00:00' COMMENT 'Fecha con ultima actualizacion de Procesos Web API';"
            cms.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Renames three conf_remoto columns and retypes them in the same step. CHANGE COLUMN keeps the
    ''' existing values, now under conf_hash, conf_url and conf_uso. Any query still using
    ''' conf_tipo, conf_bd or conf_host fails once this has run. A second run fails at the first
    ''' statement because the old name is gone.
    ''' </summary>
    Private Sub AgregoCampos_CONF_REMOTO_HASH()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            ' CHANGE takes the old name, the new name and the full column definition. The latin1
            ' character set and collation are stated explicitly, so the column uses them whatever
            ' the table default is.
            cms.CommandText = "ALTER TABLE conf_remoto CHANGE COLUMN conf_tipo conf_hash VARCHAR(500) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            cms.ExecuteNonQuery()


            cms.CommandText = "ALTER TABLE conf_remoto CHANGE COLUMN conf_bd conf_url VARCHAR(500) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            cms.ExecuteNonQuery()


            cms.CommandText = "ALTER TABLE conf_remoto CHANGE COLUMN conf_host conf_uso VARCHAR(50) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL;"
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Back-fills the copied product columns of factura_detalle from view_productos, then creates
    ''' tmp_tmp. A failed UPDATE jumps straight to the Catch, so tmp_tmp exists only if the
    ''' back-fill completed. Its presence therefore shows that this step has run.
    ''' </summary>
    Private Sub UPDATE_CON_VISTAS_REESTRUCTURADAS()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            ' Needs the columns that Agrego_Campos_FACTURA_DETALLE_NEW adds; run before them, this
            ' UPDATE fails and tmp_tmp is not created. The INNER JOIN leaves detail lines whose
            ' prod_id has no match in the view untouched. IFNULL turns a missing subrubro into ''
            ' because the target column is NOT NULL. Every matched line is set to vps 1 and unit
            ' text 'Unit', whatever it held before.
            cms.CommandText = "UPDATE factura_detalle fd INNER JOIN view_productos p ON fd.prod_id = p.prod_id " & _
                              "SET fd.rubro = p.rubro, fd.marca = p.marca, fd.proveedor = p.prov_razsoc, vps_desc='' , fd.cod_alternativo= p.prod_cod_alternativo, fd.subrubro=IFNULL(p.subrubro_desc,''), fd.unidad='Unit', fd.vps_id = 1"
            cms.ExecuteNonQuery()

            ' No row is ever inserted, so the table's existence, not its content, carries the
            ' signal. On a second run the UPDATE above is repeated and only this CREATE fails.
            cms.CommandText = "CREATE TABLE tmp_tmp ( " & _
                              " exec_proc INTEGER UNSIGNED NOT NULL, " & _
                              " PRIMARY KEY (exec_proc) " & _
                              ") DEFAULT CHARSET=latin1 COMMENT='Tabla Bandera de Update factura_detalle NO BORRAR';  "
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Turns a single-company schema into one with several entities and deposits. It creates
    ''' entidades and vps with a seed row of id 1 and adds ent_id or vps_id with DEFAULT 1 to
    ''' configuration, factura, caja, compras and product tables. It also widens several primary
    ''' keys to include those ids. DEFAULT 1 is what binds every existing row to the seeded entity
    ''' and deposit, so those seed rows must keep id 1. Columns are added before the keys that use
    ''' them, and a failure partway leaves the schema half converted.
    ''' </summary>
    Private Sub AGREGO_PROCESO_ENTIDADES_NUEVA_VERSION()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            ' Renames fact_numero to fact_talonario in invoices and credit notes, keeping the
            ' values; queries that use the old name stop working.
            cms.CommandText = "ALTER TABLE factura CHANGE COLUMN fact_numero fact_talonario DOUBLE DEFAULT NULL COMMENT 'Numeracion segun Talonario';"
            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE factura_notas_credito CHANGE COLUMN fact_numero fact_talonario DOUBLE DEFAULT NULL COMMENT 'Numeracion segun Talonario';"
            cms.ExecuteNonQuery()

            ' Both columns become NOT NULL with 0 as default, so a product saved without size or
            ' color gets 0.
            cms.CommandText = "ALTER TABLE productos MODIFY COLUMN talle_id INT(10) UNSIGNED NOT NULL DEFAULT 0, MODIFY COLUMN color_id INT(10) UNSIGNED NOT NULL DEFAULT 0;"
            cms.ExecuteNonQuery()

            ' Renames the invoice counter key before talonario gains ent_id and its new key
            ' further down, so the renamed row takes ent_id 1 like the rest.
            cms.CommandText = "UPDATE talonario set tal_id='FACTURAS' where tal_id='FACTURA A Y B' ;"
            cms.ExecuteNonQuery()

            ' There is no WHERE clause, so every talonario counter, not only the renamed one, is
            ' set back to 1.
            cms.CommandText = "UPDATE talonario set tal_numero=1  ;"
            cms.ExecuteNonQuery()


            ' Must come before the INSERT below, which supplies ent_id explicitly, and before the
            ' later key change to (tal_id, ent_id).
            cms.CommandText = " ALTER TABLE talonario ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            cms.CommandText = "INSERT INTO talonario (tal_id, tal_numero ,ent_id) VALUES " & _
                              "  ('ENTREGAS', 1,1 );"
            cms.ExecuteNonQuery()


            ' DEPOSITOS, ENTIDADES, USUARIOS Y SUS ASIDACIONES
            cms.CommandText = "CREATE TABLE  vps (  vps_id          int(10) unsigned NOT NULL AUTO_INCREMENT,   vps_descrip     varchar(180) NOT NULL DEFAULT '',           vps_hab         varchar(2)   NOT NULL DEFAULT 'SI',         PRIMARY KEY (vps_id)) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de VPS (Deposito de Productos Virtual)';  "
            cms.ExecuteNonQuery()
            cms.CommandText = "INSERT INTO vps (vps_id,vps_descrip) VALUES (1, 'Deposito 1') ;"
            cms.ExecuteNonQuery()

            cms.CommandText = "CREATE TABLE  entidades (  ent_id          int(10) unsigned NOT NULL AUTO_INCREMENT,   ent_descrip     varchar(180) NOT NULL DEFAULT '',           ent_hab         varchar(2)   NOT NULL DEFAULT 'SI',         ent_ventas      varchar(2)   NOT NULL DEFAULT 'SI',         ent_entregas    varchar(2)   NOT NULL DEFAULT 'SI',         PRIMARY KEY (ent_id)) ENGINE=InnoDB AUTO_INCREMENT=1 DEFAULT CHARSET=latin1 COMMENT='Tabla de Entidades';  "
            cms.ExecuteNonQuery()
            ' The entity description is copied from the conf_com row with com_id 1. If no such row
            ' exists, the subquery yields NULL for a NOT NULL column.
            cms.CommandText = "INSERT INTO entidades (ent_id,ent_descrip) VALUES (1, (select com_nombre from conf_com where com_id=1)) ;"
            cms.ExecuteNonQuery()

            ' The composite keys let one entity link to many deposits and users while rejecting a
            ' repeated pair; defecto starts as 'SI' for the seeded pairs.
            cms.CommandText = "CREATE TABLE entidades_vps (  ent_id INTEGER UNSIGNED NOT NULL,  vps_id INTEGER UNSIGNED NOT NULL,  defecto  VARCHAR(2) NOT NULL DEFAULT 'SI',  PRIMARY KEY (ent_id, vps_id) ) DEFAULT CHARSET=latin1 COMMENT='Tabla de Entidades / VPS';  "
            cms.ExecuteNonQuery()
            cms.CommandText = "INSERT INTO entidades_vps (ent_id,vps_id, defecto) VALUES (1, 1,'SI') ;"
            cms.ExecuteNonQuery()

            cms.CommandText = "CREATE TABLE entidades_usuarios (  ent_id INTEGER UNSIGNED NOT NULL,  usu_id int(10) unsigned NOT NULL,  defecto  VARCHAR(2) NOT NULL DEFAULT 'SI',  PRIMARY KEY (ent_id, usu_id) ) DEFAULT CHARSET=latin1 COMMENT='Tabla de Entidades / Usuarios';  "
            cms.ExecuteNonQuery()
            ' Users 1 and 2 are linked explicitly here. The bulk insert further down excludes
            ' exactly these two ids, so no (1, usu_id) pair is inserted twice.
            cms.CommandText = "INSERT INTO entidades_usuarios (ent_id,usu_id, defecto) VALUES (1, 1,'SI') ;"
            cms.ExecuteNonQuery()
            cms.CommandText = "INSERT INTO entidades_usuarios (ent_id,usu_id, defecto) VALUES (1, 2,'SI') ;"
            cms.ExecuteNonQuery()

            ' Each configuration table gains ent_id 1 on all current rows, so the existing
            ' settings become those of the seeded entity.
            cms.CommandText = "ALTER TABLE conf_afip ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_codebar ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_com ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_facturas ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_local ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_remoto ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_sistema ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE conf_ventas ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE config_tickets ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            ' host alone no longer identifies a conf_local row; one host can now hold a row per
            ' entity. The key relies on the ent_id column added just above.
            cms.CommandText = "ALTER TABLE conf_local DROP PRIMARY KEY,  ADD PRIMARY KEY  USING BTREE(host, ent_id);"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE vps ADD INDEX idx_vps_uniq(vps_descrip);"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE entidades ADD INDEX idx_ent_uniq(ent_descrip);"
            cms.ExecuteNonQuery()

            cms.CommandText = " ALTER TABLE logs ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            ' AFTER fact_id only sets the column position. As with the other tables, all existing
            ' invoices are tagged with entity 1.
            cms.CommandText = " ALTER TABLE factura ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER fact_id;"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE factura_hist ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE productos_hist ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            ' permisos is 'Publico' for all existing suppliers.
            cms.CommandText = "ALTER TABLE proveedores ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1, ADD COLUMN permisos VARCHAR(15) NOT NULL DEFAULT 'Publico'   "
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE proveedores_listas ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1, ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()


            cms.CommandText = " ALTER TABLE formas_pago ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE gastos_det ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE gastos ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            cms.CommandText = " ALTER TABLE caja_ingresos ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE caja_retiros ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = " ALTER TABLE cheques ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()


            ' With the key on (tal_id, ent_id), each entity can keep its own counter of the same
            ' name, for example ('FACTURAS', 1) and ('FACTURAS', 2) side by side.
            cms.CommandText = " ALTER TABLE talonario  DROP PRIMARY KEY, ADD PRIMARY KEY  USING BTREE(tal_id, ent_id);"
            cms.ExecuteNonQuery()

            ' tipo must exist first because the next statement places id AFTER tipo.
            cms.CommandText = "ALTER TABLE puntos_venta ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1 , ADD COLUMN tipo VARCHAR (20) NOT NULL DEFAULT '';"
            cms.ExecuteNonQuery()
            ' MySQL requires an AUTO_INCREMENT column to be part of a key. The new id column and
            ' the switch of the primary key to it therefore happen in one ALTER, and existing rows
            ' are numbered as the column is filled.
            cms.CommandText = "ALTER TABLE puntos_venta ADD COLUMN id INTEGER UNSIGNED NOT NULL AUTO_INCREMENT AFTER tipo, DROP PRIMARY KEY,  ADD PRIMARY KEY  USING BTREE(id);"
            cms.ExecuteNonQuery()
            ' With id as the only key, this row may share pto_venta '0001' with an existing point
            ' of sale; its tipo 'PEDIDO (X)' sets it apart.
            cms.CommandText = "INSERT INTO puntos_venta (pto_venta, detalle, ent_id, tipo) VALUES ('0001','Remitos/Pedidos',1,'PEDIDO (X)') ;"
            cms.ExecuteNonQuery()

            ' Places pto_venta_pedido AFTER sys_lispre_auto, so
            ' Agrego_Campo_DOWNLOAD_LISTA_PRECIOS_AUTO must have run first. Its default '0001'
            ' matches the point of sale inserted above.
            cms.CommandText = "ALTER TABLE conf_local ADD COLUMN sys_impresora_fiscal_ptoventa VARCHAR(5) AFTER sys_impresora_fiscal_port,  ADD COLUMN pto_venta_pedido VARCHAR(5) NOT NULL DEFAULT '0001' AFTER sys_lispre_auto;"
            cms.ExecuteNonQuery()


            cms.CommandText = " ALTER TABLE caja ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            cms.CommandText = " ALTER TABLE caja_temp ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE compras ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE compras ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            ' Links every remaining user to entity 1, skipping users 1 and 2, which were linked
            ' earlier. With users 1, 2, 5 and 7 the result is the pairs (1,1), (1,2), (1,5) and
            ' (1,7).
            cms.CommandText = "INSERT INTO entidades_usuarios (ent_id, usu_id, defecto) SELECT 1, usu_id, 'SI' from usuarios where usu_id not in (1,2) "
            cms.ExecuteNonQuery()

            ' The product key becomes (prod_id, vps_id), so the same prod_id may exist once per
            ' deposit; all current products land in deposit 1.
            cms.CommandText = " ALTER TABLE productos ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1 AFTER prod_id,  DROP PRIMARY KEY,  ADD PRIMARY KEY  USING BTREE(prod_id, vps_id);"
            cms.ExecuteNonQuery()

            ' The column is added in its own statement before the key change that uses it.
            cms.CommandText = "ALTER TABLE productos_imagen ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE productos_imagen DROP PRIMARY KEY,  ADD PRIMARY KEY  USING BTREE(prod_id, vps_id);"
            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE productos_bulto ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE productos_subprod ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

            ' The bundle and sub-product keys also gain vps_id, so their rows can repeat per
            ' deposit the same way products do.
            cms.CommandText = "ALTER TABLE productos_bulto DROP PRIMARY KEY, ADD PRIMARY KEY  USING BTREE(prod_bulto_id, vps_id);"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE productos_subprod DROP PRIMARY KEY,  ADD PRIMARY KEY  USING BTREE(prod_id, subprod_id, vps_id);"
            cms.ExecuteNonQuery()

            ' rubros, marcas, talles and colores get vps_id 1 on every row, while their primary
            ' keys are left as they are.
            cms.CommandText = "ALTER TABLE rubros ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE marcas ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE talles ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()
            cms.CommandText = "ALTER TABLE colores ADD COLUMN vps_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

        
            ' Existing invoices get an empty value, since the column is NOT NULL with '' as
            ' default.
            cms.CommandText = "ALTER TABLE factura ADD COLUMN ent_forma_stock VARCHAR(50) NOT NULL DEFAULT '' COMMENT 'Forma de Actualizacion del Stock' ;"
            cms.ExecuteNonQuery()


            cms.CommandText = "ALTER TABLE factura_notas_credito ADD COLUMN ent_id INTEGER UNSIGNED NOT NULL DEFAULT 1;"
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds every per-line copy of product data to factura_detalle in one ALTER, so the columns are
    ''' created together or not at all. UPDATE_CON_VISTAS_REESTRUCTURADAS fills them afterwards.
    ''' </summary>
    Private Sub Agrego_Campos_FACTURA_DETALLE_NEW()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            ' Each column is NOT NULL with '' or 1 as default, so existing detail lines stay valid
            ' before the back-fill runs.
            cms.CommandText = "ALTER TABLE factura_detalle ADD COLUMN rubro VARCHAR(50)  NOT NULL DEFAULT '',ADD COLUMN marca VARCHAR(50)  NOT NULL DEFAULT '', ADD COLUMN proveedor VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN vps_desc  VARCHAR(30) NOT NULL DEFAULT '' , ADD COLUMN unidad VARCHAR(15) NOT NULL DEFAULT '', ADD COLUMN talle VARCHAR(30) NOT NULL DEFAULT '', ADD COLUMN color VARCHAR(30) NOT NULL DEFAULT '', ADD COLUMN subrubro VARCHAR(30) NOT NULL DEFAULT '', ADD COLUMN cod_alternativo VARCHAR(50) NOT NULL DEFAULT '', ADD COLUMN vps_id INTEGER NOT NULL DEFAULT 1 "
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the tax-condition text to conf_com as a nullable column; existing rows receive the
    ''' default value.
    ''' </summary>
    Private Sub Agrego_Campos_COM_IVA()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "ALTER TABLE conf_com ADD COLUMN com_iva VARCHAR(30)  DEFAULT 'Responsable Inscripto'"
            cms.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub


    ''' <summary>
    ''' Adds two flags to conf_seguridad in one ALTER, both 0 on existing rows.
    ''' </summary>
    Private Sub Agrego_Campos_Seguridad_ABRO_PRODUCTOS()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "ALTER TABLE conf_seguridad ADD COLUMN seg_prodopen_ven TINYINT(1) UNSIGNED DEFAULT 0, ADD COLUMN seg_prodopen_enc TINYINT(1) UNSIGNED DEFAULT 0"
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a nullable numeric unidad_id to productos_temp_masivo; existing rows get NULL.
    ''' </summary>
    Private Sub Agrego_Campo_PROD_TMP()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "  ALTER TABLE productos_temp_masivo ADD COLUMN unidad_id DOUBLE; "
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' last_listpre starts NULL, and sys_lispre_auto is 0 on all rows because the quoted default
    ''' '0' is converted to the integer 0. AGREGO_PROCESO_ENTIDADES_NUEVA_VERSION places a column
    ''' after sys_lispre_auto, so this step must run before it.
    ''' </summary>
    Private Sub Agrego_Campo_DOWNLOAD_LISTA_PRECIOS_AUTO()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "  ALTER TABLE conf_local ADD COLUMN last_listpre DATETIME, ADD COLUMN sys_lispre_auto INTEGER NOT NULL DEFAULT '0'; "
            cms.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a sys_serv switch to conf_sistema, five service columns to both invoice detail and
    ''' credit-note detail, and an es_servicio marker to productos. The two detail tables receive
    ''' the same column set, so credit-note lines can carry the same service data as invoice lines.
    ''' </summary>
    Private Sub AGREGO_MODULO_SERVICIOS()
        Dim cms As New System.Data.Odbc.OdbcCommand
        Try
            cms.Connection = class_ConexionODBC.CONN

            cms.CommandText = "ALTER TABLE conf_sistema ADD COLUMN sys_serv TINYINT UNSIGNED NOT NULL DEFAULT 0 ;"
            cms.ExecuteNonQuery()


            ' Each existing detail line gets es_servicio 'NO' and empty service text. productos,
            ' below, stores the same marker as the integer 0 rather than as text.
            cms.CommandText = "ALTER TABLE factura_detalle ADD COLUMN serv_tipo VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       "ADD COLUMN serv_modelo VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       " ADD COLUMN serv_serie VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       " ADD COLUMN serv_obs VARCHAR(300) NOT NULL DEFAULT '', " & _
                                                       "ADD COLUMN es_servicio VARCHAR(2) NOT NULL DEFAULT 'NO';"

            cms.ExecuteNonQuery()


            cms.CommandText = "ALTER TABLE factura_notas_credito_det ADD COLUMN serv_tipo VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       "ADD COLUMN serv_modelo VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       " ADD COLUMN serv_serie VARCHAR(180) NOT NULL DEFAULT '', " & _
                                                       " ADD COLUMN serv_obs VARCHAR(300) NOT NULL DEFAULT '', " & _
                                                       "ADD COLUMN es_servicio VARCHAR(2) NOT NULL DEFAULT 'NO';"

            cms.ExecuteNonQuery()

            cms.CommandText = "ALTER TABLE productos ADD COLUMN es_servicio integer NOT NULL DEFAULT 0 COMMENT 'Es Servicio Tecnico' ;"
            cms.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ATENCION")
        End Try
    End Sub

#End Region


End Module

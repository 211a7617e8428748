' Rebuilds the database's stored routines and reporting views on the shared ODBC connection,
' inside one transaction, by running a fixed series of DROP ... IF EXISTS statements, each
' followed by the matching CREATE. Two procedures fill the sales and purchases export tables from
' views. Several functions compute client and supplier balances and payment totals. The views
' defined afterwards call those functions or build on views created earlier in the same run. Every
' statement reuses a single OdbcCommand whose CommandText is replaced before each ExecuteNonQuery,
' so statements run strictly in written order, and any failure shows a message box and then
' propagates to the caller.
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Module mod_declaraciones


    
    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is on the schema reached through
    ''' class_ConexionODBC.CONN. That connection must already be open, because BeginTransaction is
    ''' called on it before the Try. A failure in BeginTransaction therefore happens outside the
    ''' Try, skips the message box and goes straight to the caller. Each object is dropped right
    ''' before it is created, so rerunning the method replaces the definitions instead of failing on
    ''' names that already exist.
    ''' </summary>
    Private Sub ACTUALIZO_VISTAS()
        ' One command object carries every statement; only its CommandText changes between calls.
        Dim comd As New OdbcCommand
        comd.Connection = class_ConexionODBC.CONN
        ' The transaction has to exist before any statement runs. The ODBC provider refuses to
        ' execute a command on a connection with a pending local transaction unless that command's
        ' Transaction property is set, which the lines below do.
        Dim canComand As OdbcTransaction = class_ConexionODBC.CONN.BeginTransaction
        Try
            ' Repeats the assignment above; the Transaction set next must belong to this same
            ' connection.
            comd.Connection = class_ConexionODBC.CONN
            ' Enlisting once covers every later statement, since the same command object is reused
            ' for all of them.
            comd.Transaction = canComand

            ' Removes a procedure named view_sabana_deuda; nothing later in this method creates it
            ' again, so after a run it no longer exists.
            comd.CommandText = "DROP PROCEDURE IF EXISTS view_sabana_deuda;"
            comd.ExecuteNonQuery()

            ' CREATE PROCEDURE fails when the name is already taken, so the old definition is
            ' removed first.
            comd.CommandText = "DROP PROCEDURE IF EXISTS sp_ventas_exp_comp;"
            comd.ExecuteNonQuery()

            ' Defines the sales export. It empties ventas_exp_comp and ventas_exp_alic, then
            ' inserts one row per document from view_city_ventas whose fact_fecha_facturacion lies
            ' between vfec1 and vfec2, joined to tipos_ventas on en_scc to take tc.id as
            ' tipo_comp; documents with no matching tipos_ventas row are left out. Amounts become
            ' digit strings of 13 zero-padded integer digits followed by two fraction digits, so
            ' 1234.56 gives 0000000001234 then 56. cant_ali_iva counts the nonzero rate columns,
            ' so iva21 and iva10 both above zero give 2. cod_doc_comp is 99 for an empty
            ' clie_cuit, 96 when clie_tipo_doc is DNI, else 80.
            comd.CommandText = "CREATE  PROCEDURE sp_ventas_exp_comp( vfec1 datetime, vfec2 datetime)     " &
                "BEGIN     " &
                "DELETE from ventas_exp_comp ; DELETE from ventas_exp_alic ;     " &
                "INSERT INTO ventas_exp_comp (fec_comp,tipo_comp,pto_venta,nro_comprob,nro_comprob_hasta,cod_doc_comp,num_doc_comp,ape_comp " &
                ",imp_total,imp_tot_neto_no_grab,percep_no_categ,imp_exentas, imp_per_imp_nac  ,  imp_per_iibb  ,  imp_per_mun  ,   imp_int  , " &
                "  cod_mon ,  tipo_cambio  ,  cant_ali_iva  ,  cod_oper  ,  otros_trib  ,  fec_vencim_pago  ,  venta_id , conexion_id ) " &
                "    " &
                "SELECT date_format(fact_fecha_facturacion,'%Y%m%d') as fec_comp, tc.id, LPAD(trim(pto_venta),5, '0') as pto_venta, LPAD(trim(fiscal_numero),20, '0') as nro_comprob, LPAD(trim(fiscal_numero),20, '0') as nro_comprob_hasta, " &
                "if(clie_cuit='',99,if(clie_tipo_doc='DNI',96,80))         as cod_doc_comp, " &
                "LPAD(trim(FLOOR((clie_cuit))),20, '0') as num_doc_comp, " &
                "RPAD(trim(LEFT(cliente,30)),30, ' ') as ape_comp, " &
                "concat(LPAD(trim(FLOOR(fiscal_total)),13, '0'),right(round(fiscal_total-FLOOR(fiscal_total),2),2))  as imp_total, " &
                " concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_tot_neto_no_grab, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as percep_no_categ, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_exentas, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_per_imp_nac, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_per_iibb, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_per_mun, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_int, " &
                "'PES' as cod_mon, " &
                "'0001000000' as tipo_cambio,      " &
                "(select if(iva21>0,1,0)+if(iva27>0,1,0)+ if(iva10>0,1,0)+ if(iva0>0,1,0)   " &
                "from factura where fact_id=c.numero) as cant_ali_iva, " &
                "if((iva0>0),'N','0') as cod_oper, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as otros_trib, " &
                "date_format(fact_fecha_facturacion,'%Y%m%d') as fec_vencim_pago, c.numero, 0 " &
                " FROM view_city_ventas c " &
                "INNER JOIN tipos_ventas tc ON c.fact_tipo= tc.en_scc " &
                "WHERE  fact_fecha_facturacion between vfec1 and vfec2;     " &
                "UPDATE ventas_exp_comp set ape_comp = replace(ape_comp,'', '');  " & 'º LIndo
                "UPDATE ventas_exp_comp set ape_comp = replace(ape_comp,'Ñ', 'N'); " & 'Ñ
                "UPDATE ventas_exp_comp set ape_comp = replace(ape_comp,'Ã‘', 'N '); " & 'Ñ
                "UPDATE ventas_exp_comp set ape_comp = replace(ape_comp,'É', 'E'); " & 'E Mayuscula
                "UPDATE ventas_exp_comp set ape_comp = replace(ape_comp,'º', ' ');     " &
                "INSERT INTO ventas_exp_alic (tipo_com,pto_venta, nro_comprob, " &
                "imp_neto_grav , " &
                "alic_iva, " &
                "imp_liquid,venta_id) " &
                "SELECT tc.id, LPAD(trim(pto_venta),5, '0') as pto_venta, LPAD(trim(fiscal_numero),20, '0') as nro_comprob, " &
                "concat(LPAD(trim(FLOOR((iva21/1.21))),13, '0'),right(round((iva21/1.21)-FLOOR((iva21/1.21)),2),2)) as imp_neto_grav21, " &
                "'0005' as alic_iva, " &
                "concat(LPAD(trim(FLOOR((iva21-(iva21/1.21)))),13, '0'),right(round((iva21-(iva21/1.21))-FLOOR((iva21-(iva21/1.21))),2),2)) as iva21, " &
                "c.fact_id                    " &
                "FROM view_ventas2 c  " &
                "INNER JOIN tipos_ventas tc ON c.fact_tipo= tc.en_scc " &
                "WHERE fact_id IN (select venta_id from ventas_exp_comp  where iva21 <> 0 and tipo_comp in       " &
                "('001','006','011','003','008','013'));     " &
                "INSERT INTO ventas_exp_alic (tipo_com,pto_venta, nro_comprob, imp_neto_grav , alic_iva, imp_liquid,venta_id) " &
                "SELECT tc.id, LPAD(trim(pto_venta),5, '0') as pto_venta, LPAD(trim(fiscal_numero),20, '0') as nro_comprob, concat(LPAD(trim(FLOOR((iva10/1.105))),13, '0'),right(round((iva10/1.105)-FLOOR((iva10/1.105)),2),2)) as imp_neto_grav10, '0004' as alic_iva, concat(LPAD(trim(FLOOR((iva10-(iva10/1.105)))),13, '0'),right(round((iva10-(iva10/1.105))-FLOOR((iva10-(iva10/1.105))),2),2)) as iva10, " &
                "c.fact_id              " &
                "FROM view_ventas2 c " &
                " INNER JOIN tipos_ventas tc ON c.fact_tipo= tc.en_scc WHERE fact_id IN (select venta_id from ventas_exp_comp  where iva10 <> 0 and tipo_comp in " &
                "('001','006','011','003','008','013'));    " &
                "INSERT INTO ventas_exp_alic (tipo_com,pto_venta, nro_comprob, imp_neto_grav , alic_iva, imp_liquid,venta_id) " &
                "SELECT tc.id, LPAD(trim(pto_venta),5, '0') as pto_venta, LPAD(trim(fiscal_numero),20, '0') as nro_comprob, concat(LPAD(trim(FLOOR((iva27/1.27))),13, '0'),right(round((iva27/1.27)-FLOOR((iva27/1.27)),2),2)) as imp_neto_grav27, '0006' as alic_iva, concat(LPAD(trim(FLOOR((iva27-(iva27/1.27)))),13, '0'),right(round((iva27-(iva27/1.27))-FLOOR((iva27-(iva27/1.27))),2),2)) as iva21, " &
                "c.fact_id                    " &
                "FROM view_ventas2 c " &
                " INNER JOIN tipos_ventas tc ON c.fact_tipo= tc.en_scc WHERE fact_id IN (select venta_id from ventas_exp_comp  where iva27 <> 0 and tipo_comp in       " &
                "('001','006','011','003','008','013'));     " &
                "INSERT INTO ventas_exp_alic (tipo_com,pto_venta, nro_comprob, imp_neto_grav , alic_iva, imp_liquid,venta_id) " &
                "SELECT tc.id, LPAD(trim(pto_venta),5, '0') as pto_venta, " &
                "LPAD(trim(fiscal_numero),20, '0') as nro_comprob, concat(LPAD(trim(FLOOR((iva0))),13, '0'),right(round((iva0)-FLOOR((iva0)),2),2)) as imp_neto_grav0, " &
                "'0003' as alic_iva, " &
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as iva0 , c.fact_id " &
                "                                                                                                                    FROM view_ventas2 c  " &
                "INNER JOIN tipos_ventas tc ON c.fact_tipo= tc.en_scc WHERE fact_id IN (select venta_id from ventas_exp_comp  where iva0 <> 0 and tipo_comp in ('001','006','011','003','008','013'));    " &
                "END "
            ' When the procedure runs, its second part writes ventas_exp_alic with one INSERT per
            ' rate, each limited to documents already exported with a tipo_comp in the listed set
            ' and a nonzero amount for that rate. Rate columns are treated as tax-inclusive: iva21
            ' = 121 divided by 1.21 gives net 100 and tax 21, iva10 = 110.5 divided by 1.105 gives
            ' 100 and 10.5, and the iva0 insert writes the whole amount as net with zero tax. A
            ' document with two nonzero rates gets two rows. MySQL resolves the tables a routine
            ' names only when it is called, so view_city_ventas and view_ventas2, created further
            ' down, are not needed yet.
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP PROCEDURE IF EXISTS sp_compras_exp_comp;"
            comd.ExecuteNonQuery()

            ' Defines the purchases export. After clearing both export tables, it inserts one row
            ' per purchase from compras joined to proveedores and tipos_compras, so purchases
            ' lacking either match are skipped. vTipoFec = 'Periodo' filters on fecha_periodo and
            ' any other value filters on compra_fecha. The two INSERT branches are otherwise
            ' identical, so a change to one column must be made in both. compra_fact is split by
            ' position: for 0003-00001234, the first four characters give pto_venta 00003 and the
            ' last eight give nro_comprob padded to 20 digits. The vendor document number is
            ' prov_cuit with dashes removed, passed through FLOOR and padded to 20.
            comd.CommandText = "CREATE PROCEDURE  sp_compras_exp_comp( vfec1 date, vfec2 date, vTipoFec varchar(20))     " &
                "BEGIN     " &
                "DELETE from compras_exp_comp ; DELETE from compras_exp_alic ; " &
                "    IF (vTipoFec = 'Periodo') THEN          " &
                "INSERT INTO compras_exp_comp (fec_comp," & '1 fecha 
                "tipo_comp," & '2
                "pto_venta," & '3
                "nro_comprob," & '4
                "nro_despacho," & '5
                "cod_doc_vend," & '6
                "num_doc_vend," & '7
                "ape_vend," & '8
                "imp_total," & '9
                "imp_tot_neto_grab," & '10
                "imp_exe," & '11
                "imp_per_iva," & '12
                "imp_per_imp_nac," & '13
                "imp_per_iibb," & ' 14
                "imp_per_mun," & '15
                "imp_int," & '16
                "cod_mon," & '17
                "tipo_cambio," & '18
                "cant_ali_iva," & '19
                "cod_oper," & '20
                "cred_fiscal," & ' 21
                "otros_trib," & ' 22
                "cuit_emisor," & '23
                "denom_emi," & '24
                "iva_com," & '25 
                " compra_id)          " &
                "SELECT date_format(compra_fecha,'%Y%m%d') as fec_comp, " & '1
                "tc.id, " & '2
                "LPAD(trim(left(compra_fact,4)),5, '0') as pto_venta, " & '3
                "LPAD(trim(right(compra_fact,8)),20, '0') as nro_comprob, " & '4
                "'                ' as nro_despacho, " & '5
                "80 as cod_doc_vend, " & '6
                "LPAD(trim(FLOOR((replace(prov_cuit,'-','')))),20, '0') as num_doc_vend, " & '7
                "LPAD(trim(left(prov_razsoc,30)),30, ' ') as ape_vend, " & '8
                "concat(LPAD(trim(FLOOR(abs(compra_monto_fact))),13, '0'),right(round(abs(compra_monto_fact)-FLOOR(abs(compra_monto_fact)),2),2))  as imp_total, " & '9
                "concat(LPAD(trim(FLOOR((abs(0)))),15, '0')) as imp_tot_neto_grab, " & '10
                "concat(LPAD(trim(FLOOR((abs(nogravado)))),13, '0'),right(round(abs(nogravado)-FLOOR((abs(nogravado))),2),2)) as imp_exe, " & '11
                "concat(LPAD(trim(FLOOR((abs(periva)))),13, '0'),right(round(abs(periva)-FLOOR((abs(periva))),2),2)) as imp_per_iva, " & '12
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_per_imp_nac, " & '13
                "concat(LPAD(trim(FLOOR((abs(periibb)))),13, '0'),right(round(abs(periibb)-FLOOR((abs(periibb))),2),2)) as imp_per_iibb, " & '14
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as imp_per_mun, " & '15
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as imp_int, " & ' 16
                "'PES' as cod_mon, " & ' 17
                "'0001000000' as tipo_cambio, " & ' 18
                "(select if(abs(neto21)>0,1,0)+if(abs(neto27)>0,1,0)+ if(abs(neto10)>0,1,0)  " & '19
                " from compras where compra_id=c.compra_id) as cant_ali_iva, " & ' 19 
                "if((tc.id = '099'),'N','0') as cod_oper, " & '20
                "concat(LPAD(trim(FLOOR(abs(iva21+iva27+iva10))),13, '0'),right(round(abs(iva21+iva27+iva10)-FLOOR(abs(iva21+iva27+iva10)),2),2)) as cred_fiscal, " & '21
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as otros_trib, " & '22
                "LPAD(trim(FLOOR((0))),11, '0') as cuit_emisor, " & '23
                "'                              ' as denom_emi, " & '24
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as iva_com, c.compra_id " & '25
                "FROM compras c " &
                "INNER JOIN proveedores p ON c.prov_id= p.prov_id " &
                "INNER JOIN tipos_compras tc ON c.fact_tipo= tc.en_scc " &
                "WHERE  fecha_periodo between vfec1 and vfec2;     " &
                "ELSE          " &
                "INSERT INTO compras_exp_comp (fec_comp," & '1 fecha 
                "tipo_comp," & '2
                "pto_venta," & '3
                "nro_comprob," & '4
                "nro_despacho," & '5
                "cod_doc_vend," & '6
                "num_doc_vend," & '7
                "ape_vend," & '8
                "imp_total," & '9
                "imp_tot_neto_grab," & '10
                "imp_exe," & '11
                "imp_per_iva," & '12
                "imp_per_imp_nac," & '13
                "imp_per_iibb," & ' 14
                "imp_per_mun," & '15
                "imp_int," & '16
                "cod_mon," & '17
                "tipo_cambio," & '18
                "cant_ali_iva," & '19
                "cod_oper," & '20
                "cred_fiscal," & ' 21
                "otros_trib," & ' 22
                "cuit_emisor," & '23
                "denom_emi," & '24
                "iva_com," & '25 
                " compra_id)          " &
                "SELECT date_format(compra_fecha,'%Y%m%d') as fec_comp, " & '1
                "tc.id, " & '2
                "LPAD(trim(left(compra_fact,4)),5, '0') as pto_venta, " & '3
                "LPAD(trim(right(compra_fact,8)),20, '0') as nro_comprob, " & '4
                "'                ' as nro_despacho, " & '5
                "80 as cod_doc_vend, " & '6
                "LPAD(trim(FLOOR((replace(prov_cuit,'-','')))),20, '0') as num_doc_vend, " & '7
                "LPAD(trim(left(prov_razsoc,30)),30, ' ') as ape_vend, " & '8
                "concat(LPAD(trim(FLOOR(abs(compra_monto_fact))),13, '0'),right(round(abs(compra_monto_fact)-FLOOR(abs(compra_monto_fact)),2),2))  as imp_total, " & '9
                "concat(LPAD(trim(FLOOR((abs(0)))),15, '0')) as imp_tot_neto_grab, " & '10
                "concat(LPAD(trim(FLOOR((abs(nogravado)))),13, '0'),right(round(abs(nogravado)-FLOOR((abs(nogravado))),2),2)) as imp_exe, " & '11
                "concat(LPAD(trim(FLOOR((abs(periva)))),13, '0'),right(round(abs(periva)-FLOOR((abs(periva))),2),2)) as imp_per_iva, " & '12
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00')  as imp_per_imp_nac, " & '13
                "concat(LPAD(trim(FLOOR((abs(periibb)))),13, '0'),right(round(abs(periibb)-FLOOR((abs(periibb))),2),2)) as imp_per_iibb, " & '14
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as imp_per_mun, " & '15
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as imp_int, " & ' 16
                "'PES' as cod_mon, " & ' 17
                "'0001000000' as tipo_cambio, " & ' 18
                "(select if(abs(neto21)>0,1,0)+if(abs(neto27)>0,1,0)+ if(abs(neto10)>0,1,0)  " & '19
                " from compras where compra_id=c.compra_id) as cant_ali_iva, " & ' 19 
                "if((tc.id = '099'),'N','0') as cod_oper, " & '20
                "concat(LPAD(trim(FLOOR(abs(iva21+iva27+iva10))),13, '0'),right(round(abs(iva21+iva27+iva10)-FLOOR(abs(iva21+iva27+iva10)),2),2)) as cred_fiscal, " & '21
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as otros_trib, " & '22
                "LPAD(trim(FLOOR((0))),11, '0') as cuit_emisor, " & '23
                "'                              ' as denom_emi, " & '24
                "concat(LPAD(trim(FLOOR((0))),13, '0'),'00') as iva_com, c.compra_id " & '25
                "FROM compras c " &
                "INNER JOIN proveedores p ON c.prov_id= p.prov_id " &
                "INNER JOIN tipos_compras tc ON c.fact_tipo= tc.en_scc " &
                "WHERE  compra_fecha between vfec1 and vfec2;     " &
                "END IF;     " &
                "update compras_exp_comp set denom_emi = replace(denom_emi,'', '');    " &
                "update compras_exp_comp set imp_exe = '000000000000000'  WHERE cant_ali_iva=0  ;" &
                "    " &
                "INSERT INTO compras_exp_alic (tipo_com,pto_venta, nro_comprob," &
                "cod_doc_vend, num_doc_vend,imp_neto_grav , " &
                "alic_iva, imp_liquid,compra_id) " &
                "SELECT tc.id, " &
                "LPAD(trim(left(compra_fact,4)),5, '0') as pto_venta, " &
                "LPAD(trim(right(compra_fact,8)),20, '0') as nro_comprob, " &
                "80 as cod_doc_vend, " &
                "LPAD(trim(FLOOR((replace(prov_cuit,'-','')))),20, '0') as num_doc_vend, " &
                "concat(LPAD(trim(FLOOR(abs((neto21)))),13, '0'),right(round((abs(neto21))-FLOOR((abs(neto21))),2),2)) as imp_neto_grav21, " &
                "'0005' as alic_iva, " &
                "concat(LPAD(trim(FLOOR((abs(iva21)))),13, '0'),right(round((abs(iva21))-FLOOR((abs(iva21))),2),2)) as iva21, c.compra_id " &
                "FROM compras c " &
                "INNER JOIN proveedores p ON c.prov_id= p.prov_id " &
                "INNER JOIN tipos_compras tc ON c.fact_tipo= tc.en_scc " &
                "WHERE compra_id IN (select compra_id from compras_exp_comp  where neto21 <> 0);     " &
                "INSERT INTO compras_exp_alic (tipo_com,pto_venta, nro_comprob," &
                "cod_doc_vend, num_doc_vend,imp_neto_grav , " &
                "alic_iva, imp_liquid,compra_id) " &
                "SELECT tc.id, " &
                "LPAD(trim(left(compra_fact,4)),5, '0') as pto_venta, " &
                "LPAD(trim(right(compra_fact,8)),20, '0') as nro_comprob, " &
                "80 as cod_doc_vend, " &
                "LPAD(trim(FLOOR((replace(prov_cuit,'-','')))),20, '0') as num_doc_vend, " &
                "concat(LPAD(trim(FLOOR(abs((neto10)))),13, '0'),right(round((abs(neto10))-FLOOR((abs(neto10))),2),2)) as imp_neto_grav10, " &
                "'0004' as alic_iva, " &
                "concat(LPAD(trim(FLOOR((abs(iva10)))),13, '0'),right(round((abs(iva10))-FLOOR((abs(iva10))),2),2)) as iva10, c.compra_id " &
                "FROM compras c " &
                "INNER JOIN proveedores p ON c.prov_id= p.prov_id " &
                "INNER JOIN tipos_compras tc ON c.fact_tipo= tc.en_scc " &
                "WHERE compra_id IN (select compra_id from compras_exp_comp  where  neto10 <> 0);    " &
                "INSERT INTO compras_exp_alic (tipo_com,pto_venta, nro_comprob," &
                "cod_doc_vend, num_doc_vend,imp_neto_grav , " &
                "alic_iva, imp_liquid,compra_id) " &
                "SELECT tc.id, " &
                "LPAD(trim(left(compra_fact,4)),5, '0') as pto_venta, " &
                "LPAD(trim(right(compra_fact,8)),20, '0') as nro_comprob, " &
                "80 as cod_doc_vend, " &
                "LPAD(trim(FLOOR((replace(prov_cuit,'-','')))),20, '0') as num_doc_vend, " &
                "concat(LPAD(trim(FLOOR(abs((neto27)))),13, '0'),right(round((abs(neto27))-FLOOR((abs(neto27))),2),2)) as imp_neto_grav27, " &
                "'0006' as alic_iva, " &
                "concat(LPAD(trim(FLOOR((abs(iva27)))),13, '0'),right(round((abs(iva27))-FLOOR((abs(iva27))),2),2)) as iva27, c.compra_id " &
                "FROM compras c " &
                "INNER JOIN proveedores p ON c.prov_id= p.prov_id " &
                "INNER JOIN tipos_compras tc ON c.fact_tipo= tc.en_scc " &
                "WHERE compra_id IN (select compra_id from compras_exp_comp  where   neto27 <> 0);     " &
                "UPDATE compras_exp_alic set imp_neto_grav = replace(imp_neto_grav,'-','0'),  imp_liquid = replace(imp_liquid,'-','0');     " &
                "END "
            ' Amounts go through abs before formatting, so a purchase total of -500.25 is written
            ' like 500.25. cant_ali_iva counts nonzero neto21, neto27 and neto10, and rows where
            ' that count is 0 get imp_exe overwritten with fifteen zeros. cod_oper is N only when
            ' tc.id is 099. cred_fiscal formats iva21 + iva27 + iva10, so 210 and 105 give 315.
            ' compras_exp_alic then gets one row per nonzero net rate, with alic_iva 0005, 0004
            ' and 0006 paired with the 21, 10 and 27 columns. The closing UPDATE turns any '-' in
            ' the two amount strings into '0'.
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_dias_ultimo_pago;"
            comd.ExecuteNonQuery()

            ' Returns the number of days from today back to the client's most recent
            ' cuenta_corriente movement whose operacion starts with PAGO; a payment ten days ago
            ' gives 10. With no such movement, SELECT ... INTO finds no row, result keeps its
            ' initial NULL, and the function returns NULL. The value depends on curdate(), so the
            ' same client gets a larger number on each later day.
            comd.CommandText = "CREATE FUNCTION f_dias_ultimo_pago(unClie_id integer) RETURNS double " &
                "    DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "    SELECT datediff(curdate(), fecha) into result from  cuenta_corriente cc where operacion like 'PAGO%' and cliente_id =unClie_id order by fecha desc limit 1 ; " &
                "    return result; " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_ultimo_movim_precio;"
            comd.ExecuteNonQuery()

            ' Gives the latest fecha recorded in productos_prehis for the product id, or NULL when
            ' the product has no rows there; the id is compared as a varchar(100).
            comd.CommandText = "CREATE  FUNCTION f_ultimo_movim_precio(unProdID varchar(100)) RETURNS datetime " &
                "    DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result datetime; " &
                "    SELECT fecha into result from productos_prehis where prod_id=unProdID order by fecha desc limit 1; " &
                "    return result; " &
                "    END "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP FUNCTION IF EXISTS f_dias_primer_pago;"
            comd.ExecuteNonQuery()

            ' Same shape as f_dias_ultimo_pago but ordered ascending, so it measures days since
            ' the oldest matching movement. The pattern 'PAGO' has no wildcard, so LIKE matches
            ' only operacion equal to PAGO and skips values such as PAGO ADELANTO that the PAGO%
            ' pattern accepts. No match returns NULL.
            comd.CommandText = "CREATE FUNCTION f_dias_primer_pago(unClie_id integer) RETURNS double " &
                "    DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "    SELECT datediff(curdate(), fecha) into result from  cuenta_corriente cc where operacion like 'PAGO' and cliente_id =unClie_id order by fecha asc limit 1 ; " &
                "    return result; " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_proveedor_deuda;"
            comd.ExecuteNonQuery()

            ' Computes a supplier's balance as the sum of PAGO% movement amounts minus the sum of
            ' DEUDA amounts in cuenta_corriente_prov: debts totalling 1500 and payments totalling
            ' 600 give -900. Adding a value to itself is NULL only when that value is NULL, so the
            ' first two checks turn a missing sum into 0 before the two are added. Debt rows are
            ' matched with = 'DEUDA' here, while f_prov_saldo_fechas and the client functions use
            ' LIKE 'DEUDA%'. The result is rounded to two decimals.
            comd.CommandText = "CREATE FUNCTION f_proveedor_deuda(unProv_id integer) RETURNS double " &
                "DETERMINISTIC " &
                "    BEGIN " &
                "    DECLARE result double; " &
                "DECLARE sumo_pago double; " &
                "DECLARE sumo_deuda double; " &
                "    SELECT sum(monto)*-(1) into sumo_deuda from  cuenta_corriente_prov cc where operacion='DEUDA' and prov_id =unProv_id; " &
                "    SELECT sum(monto) into sumo_pago from  cuenta_corriente_prov cc where operacion like 'PAGO%' and prov_id =unProv_id; " &
                "" &
                "    SELECT if ((sumo_deuda + sumo_deuda) is null,0,(sumo_deuda)) into sumo_deuda; " &
                "    SELECT if ((sumo_pago + sumo_pago) is null,0,( sumo_pago)) into sumo_pago; " &
                "    SELECT if ((sumo_deuda + sumo_pago) is null,0,(sumo_deuda + sumo_pago)) into result; " &
                "    return round(result,2); " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_pagos_proveedor;"
            comd.ExecuteNonQuery()

            ' Returns how much of one purchase counts as paid. If cuenta_corriente_prov has at
            ' least one DEUDA row for that compra and supplier, it sums importe_rem over the
            ' cuenta_corriente_prov_rem rows for the compra (filtered by compra_id only), giving 0
            ' when there are none; allocations of 300 and 200 return 500. With no DEUDA row, it
            ' returns the purchase's own compra_monto_fact, or NULL if the compra is not found.
            ' The supplier id arrives as a varchar and is compared with prov_id through MySQL's
            ' implicit conversion.
            comd.CommandText = "CREATE  FUNCTION f_pagos_proveedor(unProv_id varchar(200), unaCompra_id double) RETURNS double " &
                "    DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "DECLARE existe_deuda integer; " &
                "DECLARE sumo_pago double; " &
                "    SELECT count(id) into existe_deuda from cuenta_corriente_prov cc where operacion='DEUDA' and cc.compra_id = unaCompra_id and prov_id =unProv_id; " &
                "    IF (existe_deuda > 0) THEN " &
                "          select sum(importe_rem) into sumo_pago from  cuenta_corriente_prov_rem cc where  cc.compra_id = unaCompra_id ; " &
                "          SELECT IF (sumo_pago is NULL,0,sumo_pago) into result; " &
                "      ELSE " &
                "           SELECT compra_monto_fact into result from compras where compra_id = unaCompra_id; " &
                "    END IF; " &
                "    return round(result,2); " &
                "    END "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP FUNCTION IF EXISTS f_prov_saldo_fechas;"
            comd.ExecuteNonQuery()

            ' Supplier balance limited to movements whose fecha lies between fecha1 and fecha2
            ' inclusive: payments minus debts, with each NULL sum set to 0 by the IF blocks before
            ' adding. Debts of 800 and payments of 300 in the range return -500, and a range with
            ' no movements returns 0. Debt rows match DEUDA% and payment rows match PAGO%.
            comd.CommandText = "CREATE  FUNCTION f_prov_saldo_fechas(unProvID integer, fecha1 datetime, fecha2 datetime) RETURNS double " &
                "    DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "DECLARE sumo_pago double; " &
                "DECLARE sumo_deuda double; " &
                "    SELECT sum(monto)*-(1) into sumo_deuda from  cuenta_corriente_prov cc where operacion like 'DEUDA%' and prov_id =unProvID and fecha between fecha1 and fecha2; " &
                "    SELECT sum(monto) into sumo_pago from  cuenta_corriente_prov cc where operacion like 'PAGO%' and prov_id =unProvID  and fecha between fecha1 and fecha2; " &
                "    " &
                "if (sumo_deuda is null ) " &
                " THEN " &
                "  SET   sumo_deuda = 0; " &
                "END IF; " &
                "if (sumo_pago is null ) " &
                "  THEN " &
                "" &
                "  SET   sumo_pago  = 0; " &
                "END IF; " &
                "     " &
                "return round(sumo_deuda+sumo_pago,2); " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_cantidad_vendida;"
            comd.ExecuteNonQuery()

            ' Units sold of a product in the last cant_dias days. It adds abs(stock_ant -
            ' stock_nue) over productos_hist rows with forma_act 'Venta de Producto' dated on or
            ' after today minus cant_dias. Rows going from 10 to 7 and from 7 to 5 give 3 + 2 = 5;
            ' the multiplication by -1 inside abs does not change the value. With no rows, the SUM
            ' is NULL and the function returns 0. cant_dias = 0 keeps only rows dated today or
            ' later.
            comd.CommandText = " CREATE  FUNCTION f_cantidad_vendida(unProd_id varchar(200), cant_dias integer) RETURNS int(11) " &
                "   DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE res int; " &
                "    SELECT sum(abs((stock_ant-stock_nue)*-1)) into res FROM productos_hist where forma_act='Venta de Producto' and prod_id= unProd_id AND fecha >= DATE_SUB(CURRENT_DATE(), INTERVAL cant_dias DAY); " &
                "    return IF (res is NULL,0,res); " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_pagos_cliente;"
            comd.ExecuteNonQuery()

            ' Client counterpart of f_pagos_proveedor for one invoice. When a DEUDA% movement
            ' exists for that fact_id and client, it adds importe_rem from
            ' cuenta_corriente_clie_rem rows that belong to the client's PAGO% movements and are
            ' allocated to the invoice, returning 0 when there are none. Otherwise it returns the
            ' invoice's fact_total, or NULL if factura has no such fact_id. view_cta_v2 calls it
            ' once per account row, and each call runs these queries.
            comd.CommandText = " CREATE FUNCTION f_pagos_cliente(unClie_id varchar(200), unaFact_id double) RETURNS double " &
                "   DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "    DECLARE existe_deuda integer; " &
                "    DECLARE sumo_pago double; " &
                "" &
                "    SELECT count(id) into existe_deuda from cuenta_corriente cc  where operacion like 'DEUDA%' and cc.fact_id = unaFact_id and cliente_id =unClie_id;  " &
                "    IF (existe_deuda > 0) THEN " &
                "" &
                "         select sum(importe_rem) into sumo_pago from  cuenta_corriente cc INNER JOIN cuenta_corriente_clie_rem cf ON cc.id=cf.ccid   where operacion like 'PAGO%' and cf.fact_id = unaFact_id and cliente_id =unClie_id;     " &
                "" &
                "   SELECT IF (sumo_pago is NULL,0,sumo_pago) into result; " &
                "   ELSE " &
                "         SELECT fact_total into result from factura where fact_id = unaFact_id; " &
                "   END IF; " &
                "     return round(result,2); " &
                "     END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP FUNCTION IF EXISTS f_cliente_deuda;"
            comd.ExecuteNonQuery()

            ' Client balance: total paid minus total owed, rounded to two decimals. Debt is the
            ' negated sum of monto over the client's DEUDA% movements. Payments are the sum of
            ' importe from cuenta_corriente_clie_fp lines joined to PAGO% movements, so a payment
            ' counts through its form-of-payment lines rather than its own monto. Debts of 2000
            ' and payment lines of 500 and 700 give -800. The self-sum NULL checks set an absent
            ' side to 0. view_clientes, view_clientes_dias, view_cliente_cta_cte and view_cta_cte
            ' show this value as SaldoClie.
            comd.CommandText = " CREATE FUNCTION f_cliente_deuda(unClie_id varchar(200)) RETURNS double " &
                "   DETERMINISTIC " &
                "   BEGIN " &
                "    DECLARE result double; " &
                "    DECLARE sumo_pago double; " &
                "    DECLARE sumo_deuda double; " &
                "     " & 'TOTAL DEUDA
                "    SELECT sum(monto)*-(1) into sumo_deuda from  cuenta_corriente cc where operacion like 'DEUDA%' and cliente_id =unClie_id; " &
                "         " & 'TOTAL PAGOS
                " select sum(ff.importe) into sumo_pago from  cuenta_corriente cc INNER JOIN cuenta_corriente_clie_fp ff ON cc.id=ff.ccid   where operacion like 'PAGO%' and  cliente_id =unClie_id;" &
                " " &
                "          SELECT if ((sumo_deuda + sumo_deuda) is null,0,(sumo_deuda)) into sumo_deuda; " &
                "          SELECT if ((sumo_pago + sumo_pago) is null,0,( sumo_pago)) into sumo_pago; " &
                "          SELECT if ((sumo_deuda + sumo_pago) is null,0,(sumo_deuda + sumo_pago)) into result; " &
                "          return round(result,2);  " &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP PROCEDURE IF EXISTS f_recuento_stock;"
            comd.ExecuteNonQuery()

            ' Despite the f_ prefix this is a procedure, which is why DROP PROCEDURE removes it.
            ' For one product and vps_id, it reads the product's prod_stock_act, the summed stock
            ' of its productos_att rows, and an attribute id. With no attribute row, the LEFT JOIN
            ' gives a NULL id, mapped to 0, and prod_stock_act is written back unchanged.
            ' Otherwise the product stock becomes the attribute total, so variants holding 3 and 5
            ' set it to 8. A product and vps pair that does not exist makes the UPDATE match
            ' nothing.
            comd.CommandText = " CREATE PROCEDURE f_recuento_stock (unProd_id varchar(200), unVPS integer) " &
                "   DETERMINISTIC " &
                "   BEGIN " &
                "" &
                "    DECLARE vStock1         DOUBLE ; " &
                "    DECLARE vStock2         DOUBLE ; " &
                "   DECLARE vStockResult    DOUBLE ; " &
                "    DECLARE vID             DOUBLE ; " &
                "" &
                "         " &
                "SELECT prod_stock_act , sum(ifnull(stock,0)) as stock, ifnull(id,0) as id INTO vStock1, vStock2, vID " &
                "from productos p LEFT JOIN productos_att pa ON p.prod_id=pa.prod_id AND p.vps_id = pa.vps_id " &
                "where p.prod_id = unProd_id and p.vps_id = unVPS; " &
                "        " &
                " IF (vID =0) THEN " &
                "                 " &
                " SET vStockResult = vStock1; " &
                "" &
                "             ELSE " &
                "" &
                "             SET vStockResult = vStock2; " &
                "          " &
                "" &
                "END IF; " &
                "        " &
                "UPDATE productos set prod_stock_act = vStockResult WHERE prod_id= unProd_id AND vps_id = unVPS; " &
                "    END "
            comd.ExecuteNonQuery()

            ' The name sp_veersion is spelled this way in both the DROP and the CREATE; renaming
            ' one without the other would leave the old routine in place or make the CREATE fail.
            comd.CommandText = "DROP PROCEDURE IF EXISTS sp_veersion;"
            comd.ExecuteNonQuery()

            ' Overwrites the version column of every row in the version table with the literal in
            ' the body; the procedure takes no input.
            comd.CommandText = " CREATE PROCEDURE sp_veersion() " &
                "    BEGIN  " &
                "" &
                "        UPDATE version set version='4.0.0'; " &
                "     " &
                "END "
            comd.ExecuteNonQuery()

            ' sp_registro_cuenta is a function, so it is removed with DROP FUNCTION even though
            ' its name starts with sp_.
            comd.CommandText = "DROP FUNCTION IF EXISTS sp_registro_cuenta;"
            comd.ExecuteNonQuery()

            ' Builds a short code from the current date: midnight's Unix timestamp divided by
            ' 100000 and truncated, followed by -AR. A timestamp of 1234500000 gives 12345-AR.
            ' Because date() removes the time of day first, the value stays the same all day and
            ' only moves to the next number roughly every 100000 seconds, about 27.8 hours.
            comd.CommandText = " CREATE  FUNCTION  sp_registro_cuenta() RETURNS varchar(10) CHARSET latin1 " &
                "    BEGIN " &
                "" &
                "    return  concat(TRUNCATE(unix_timestamp(date(now()))/100000,0),'-AR'); " &
                "" &
                "    END "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP PROCEDURE IF EXISTS sp_cambio_precio_prod;"
            comd.ExecuteNonQuery()

            ' Reprices a product from a new supplier cost. The cost is raised by three successive
            ' percentages and then the freight is added: cost 100 with tp1 = 10, tp2 = 0, tp3 = 0
            ' and flete 5 gives 110 and then 115. Each of the five prices is that cost plus its
            ' prod_rentN percentage, rounded to one decimal, so prod_rent1 = 30 gives 149.5.
            ' Nothing is written unless usar_rentabilidad is SI; then cost, supplier cost and all
            ' five prices are stored together. A NULL percentage or flete makes the cost NULL, and
            ' an unknown product leaves calrent NULL, so no UPDATE runs.
            comd.CommandText = " CREATE PROCEDURE sp_cambio_precio_prod(unProdID varchar(50), vcostoprov double) " &
                "    BEGIN " &
                "         DECLARE vtp1 double;DECLARE vtp2 double;DECLARE vtp3 double;DECLARE vflete double;DECLARE vcosto double;DECLARE r1 double;DECLARE r2 double;DECLARE r3 double;DECLARE r4 double;DECLARE r5 double;DECLARE p1 double;DECLARE p2 double;DECLARE p3 double;DECLARE p4 double;DECLARE p5 double;DECLARE calrent varchar(2); " &
                "" &
                "          SELECT tp1,tp2,tp3, prod_rent1, prod_rent2, prod_rent3, prod_rent4, prod_rent5, costo_flete, usar_rentabilidad into vtp1,vtp2,vtp3,r1,r2,r3,r4,r5,vflete,calrent FROM productos where prod_id = unProdID; " &
                "" &
                "          SET vcosto = (vcostoprov*vtp1/100)+vcostoprov; SET vcosto = (vcosto*vtp2/100)+vcosto;SET vcosto = (vcosto*vtp3/100)+vcosto;SET vcosto = vcosto+vflete; " &
                "" &
                "         SET p1 = round((vcosto*r1/100)+vcosto,1);SET p2 = round((vcosto*r2/100)+vcosto,1);SET p3 = round((vcosto*r3/100)+vcosto,1);SET p4 = round((vcosto*r4/100)+vcosto,1);SET p5 = round((vcosto*r5/100)+vcosto,1); " &
                "" &
                "         IF(calrent = 'SI') then   UPDATE productos set prod_precos = vcosto, costo_prov = vcostoprov, prod_pre1=p1, prod_pre2=p2, prod_pre3=p3, prod_pre4=p4, prod_pre5=p5 where prod_id = unProdID; end if; " &
                "    END "
            comd.ExecuteNonQuery()

            ' Dropping view_clientes leaves view_cliente_cta_cte and view_cta_cte, which select
            ' from it, invalid until they are recreated further down.
            comd.CommandText = "DROP VIEW IF EXISTS view_clientes;"
            comd.ExecuteNonQuery()

            ' Client list with locality and seller names through LEFT JOINs, so clients without
            ' either still appear, plus SaldoClie from f_cliente_deuda, created above. Because
            ' that function runs per row, every selected client costs its own balance queries.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER VIEW view_clientes AS select c.clie_id AS clie_id,c.clie_nombres AS clie_nombres,c.clie_direccion AS clie_direccion,c.clie_telefono AS clie_telefono,c.clie_mail AS clie_mail,c.clie_obs AS clie_obs,c.clie_habilitado AS clie_habilitado,c.clie_iva AS clie_iva,c.clie_lista_precio AS clie_lista_precio,c.clie_cuit AS clie_cuit,l.descrip AS localidad,v.nomyape AS vendedor,f_cliente_deuda(c.clie_id) AS SaldoClie,c.transp_des AS transp_des,clie_hab_cta, c.ent_id, importe_max_cta,clie_fecha_modifi from ((clientes c left join localidades l on((c.loc_id = l.id))) left join vendedores v on((c.clie_vendedor = v.id)));"
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_compras;"
            comd.ExecuteNonQuery()

            ' One row per purchase line. Purchases LEFT JOIN their compras_det lines, so a
            ' purchase with no lines still shows once with NULL product columns. The inner join to
            ' proveedores drops purchases whose supplier row is missing.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER VIEW view_compras AS select c.compra_id ,c.compra_fecha ,c.compra_fact,c.compra_monto_fact ,c.compra_obs ,c.prov_id ,cd.prod_id ,cd.prod_descrip ,cd.prod_precio ,cd.prod_variacion ,cd.prod_cant ,cd.prod_total ,p.prov_razsoc AS Proveedor, vps_id, c.ent_id from ((compras c left join compras_det cd on((c.compra_id = cd.compra_id))) join proveedores p on((c.prov_id = p.prov_id)));"
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_clientes_dias;"
            comd.ExecuteNonQuery()

            ' Same columns as view_clientes minus importe_max_cta and clie_fecha_modifi, plus
            ' DiasUltPay and DiasPrimPay from f_dias_ultimo_pago and f_dias_primer_pago. Each row
            ' runs three function calls, and the day counts are NULL for clients with no matching
            ' payment.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER VIEW view_clientes_dias AS select c.clie_id AS clie_id,c.clie_nombres AS clie_nombres,c.clie_direccion AS clie_direccion,c.clie_telefono AS clie_telefono,c.clie_mail AS clie_mail,c.clie_obs AS clie_obs,c.clie_habilitado AS clie_habilitado,c.clie_iva AS clie_iva,c.clie_lista_precio AS clie_lista_precio,c.clie_cuit AS clie_cuit,l.descrip AS localidad,v.nomyape AS vendedor,f_cliente_deuda(c.clie_id) AS SaldoClie,c.transp_des AS transp_des, f_dias_ultimo_pago(c.clie_id) as DiasUltPay, f_dias_primer_pago(c.clie_id) as DiasPrimPay, clie_hab_cta, c.ent_id from ((clientes c left join localidades l on((c.loc_id = l.id))) left join vendedores v on((c.clie_vendedor = v.id)));"
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas_detalle_img; "
            comd.ExecuteNonQuery()

            ' Line-level sales detail with product images. factura is joined to its client row and
            ' detail lines, both inner joins, so an invoice missing either drops out; image and
            ' credit-note rows are optional. Deleted invoices are excluded. The rate columns are
            ' reduced by the invoice discount percentage, so iva21 = 1210 with fact_desc = 10
            ' becomes 1089. More than one productos_imagen row for the same prod_id and vps_id
            ' repeats the line once per image.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_ventas_detalle_img AS   " &
                "SELECT f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,fc.clie_nomyape AS cliente,f.fact_responsable AS responsable,f.fact_vendedor AS vendedor,fd.prod_id AS prod_id,fd.prod_desc AS prod_desc,fd.prod_cant AS prod_cant,fd.prod_preciou AS prod_preciou,f.fact_estado AS fact_estado,fc.clie_localidad AS clie_localidad,fc.clie_iva AS clie_iva,fc.clie_telefono AS clie_telefono,fc.clie_direccion AS clie_direccion,f.fact_tipo AS fact_tipo,f.fact_vendedor AS fact_vendedor,f.fact_talonario, 0 AS fact_numero ,f.fact_obs AS fact_obs,fd.prod_preciou_sin_iva AS prod_preciou_sin_iva,fd.prod_iva_xcant AS prod_iva_xcant,f.fact_fecha_facturacion AS fact_fecha_facturacion,fc.clie_id AS clie_id,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.nota_credito_fecha AS nota_credito_fecha, rubro ,fd.prod_precos AS prod_precos, proveedor AS prov_razsoc,marca AS marca,fc.clie_transport AS clie_transport,fc.clie_telefono2 AS clie_telefono2, cod_alternativo AS prod_cod_alternativo,fnc.monto AS fnc_monto,fnc.fecha_gen AS fnc_fecha_gen,devol_stock,fecha_caduca,fact_editada, negocio, postnet, tarjeta,fact_desc, cae, cae_venc, pto_venta, ent_id as com_id ,fact_subtotal,fact_iva,  iva as prod_iva, (f.iva21-(f.iva21*(fact_desc/100))) as iva21, (f.iva10-(f.iva10*(fact_desc/100))) as iva10, (f.iva0-(f.iva0*(fact_desc/100))) as iva0, (f.iva27-(f.iva27*(fact_desc/100))) as iva27,codigo_afip ,clie_cuit, fact_recargo ,clie_tipo_doc , clie_mail, clie_cp  ,fec_presup, operacion_tp , 'sistema' as tipo_numeracion,serv_tipo, serv_modelo, serv_serie, serv_obs , fd.es_servicio  , f.ent_id, imagen, fd.vps_id, att1, att1_desc,att2, att2_desc,prod_att_id, descuento, cant_ponderada_unit " &
                "FROM factura f  " &
                "INNER JOIN factura_cliente fc  on f.fact_id = fc.fact_id " &
                "INNER JOIN factura_detalle fd  on f.fact_id = fd.fact_id  " &
                " LEFT  JOIN productos_imagen pi ON fd.prod_id=pi.prod_id AND pi.vps_id = fd.vps_id    " &
                " LEFT  JOIN factura_nota_credito fnc on f.fact_id = fnc.fact_id  " &
                " WHERE  fact_estado <> 'Eliminado' ;   "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas_detalle; "
            comd.ExecuteNonQuery()

            ' Same base as view_ventas_detalle_img without the image join, adding stock,
            ' payment-split, optics, QR, price-list, table and rental columns. factura_optica and
            ' factura_qr are LEFT JOINs, so fact_optica is NULL for invoices without an optics
            ' record, and each matching factura_qr row repeats the invoice's lines. fact_id
            ' appears both as Numero and as fact_id.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_ventas_detalle AS   " &
                "SELECT f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,fc.clie_nomyape AS cliente,f.fact_responsable AS responsable,f.fact_vendedor AS vendedor,fd.prod_id AS prod_id,fd.prod_desc AS prod_desc,fd.prod_cant AS prod_cant,fd.prod_preciou AS prod_preciou,f.fact_estado AS fact_estado,fc.clie_localidad AS clie_localidad,fc.clie_iva AS clie_iva,fc.clie_telefono AS clie_telefono,fc.clie_direccion AS clie_direccion,f.fact_tipo AS fact_tipo,f.fact_vendedor AS fact_vendedor,f.fact_talonario, 0 AS fact_numero ,f.fact_obs AS fact_obs,fd.prod_preciou_sin_iva AS prod_preciou_sin_iva,fd.prod_iva_xcant AS prod_iva_xcant,f.fact_fecha_facturacion AS fact_fecha_facturacion,fc.clie_id AS clie_id,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.nota_credito_fecha AS nota_credito_fecha, rubro ,fd.prod_precos AS prod_precos, proveedor AS prov_razsoc,marca AS marca,fc.clie_transport AS clie_transport,fc.clie_telefono2 AS clie_telefono2, cod_alternativo AS prod_cod_alternativo,fnc.monto AS fnc_monto,fnc.fecha_gen AS fnc_fecha_gen,devol_stock,fecha_caduca,fact_editada, negocio, postnet, tarjeta,fact_desc, cae, cae_venc, pto_venta, ent_id as com_id ,fact_subtotal,fact_iva,  iva as prod_iva, (f.iva21-(f.iva21*(fact_desc/100))) as iva21, (f.iva10-(f.iva10*(fact_desc/100))) as iva10, (f.iva0-(f.iva0*(fact_desc/100))) as iva0, (f.iva27-(f.iva27*(fact_desc/100))) as iva27,codigo_afip ,clie_cuit, fact_recargo ,clie_tipo_doc , clie_mail, clie_cp  ,fec_presup, operacion_tp , 'sistema' as tipo_numeracion,serv_tipo, serv_modelo, serv_serie, serv_obs , fd.es_servicio  , f.ent_id, ent_forma_stock , fd.vps_id, fact_fpago_det, combinado_efe, combinado_tar,  imp_int_tot,    fd.prod_impint , att1, att1_desc,att2, att2_desc,prod_att_id, descuento, clie_cat, fo.fact_id as fact_optica , cant_ponderada_unit ,imagen_qr, lista_precio, f.fact_id as fact_id, mesa_id ,fecha_retiro, fecha_devolucion, alq_garantia, alq_senia, abona_con " &
                "FROM factura f  " &
                "INNER JOIN factura_cliente fc on f.fact_id = fc.fact_id " &
                "INNER JOIN factura_detalle fd on f.fact_id = fd.fact_id  " &
                " LEFT  JOIN factura_nota_credito fnc on f.fact_id = fnc.fact_id  " &
                " LEFT  JOIN factura_optica fo ON f.fact_id= fo.fact_id" &
                " LEFT  JOIN factura_qr fq ON f.fact_id= fq.fact_id and fq.tipo=''" &
                " WHERE  fact_estado <> 'Eliminado' ;   "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas_detalle_nc; "
            comd.ExecuteNonQuery()

            ' Credit-note lines with Total, quantities, unit prices and per-line VAT multiplied by
            ' -1, so a return of 2 units at 50 shows prod_cant -2 and prod_preciou -50 and nets
            ' out when added to sales lines. The product join matches productos.vps_id to the
            ' note's ent_id. rubros, proveedores and marcas are inner joins, so a line whose
            ' product, category, supplier or brand row is missing is left out. QR data comes only
            ' from factura_qr rows with tipo NC.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_ventas_detalle_nc AS " &
                " select f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,(f.fact_total*-1) AS Total,fc.clie_nomyape AS cliente,f.fact_responsable AS responsable,f.fact_vendedor AS vendedor,fd.prod_id AS prod_id,fd.prod_desc AS prod_desc,(fd.prod_cant *-1) AS prod_cant,(fd.prod_preciou*-1) AS prod_preciou,f.fact_estado AS fact_estado,fc.clie_localidad AS clie_localidad,fc.clie_iva AS clie_iva,fc.clie_telefono AS clie_telefono,fc.clie_direccion AS clie_direccion,f.fact_tipo AS fact_tipo,f.fact_vendedor AS fact_vendedor,f.fact_talonario AS fact_numero,f.fact_obs AS fact_obs,(fd.prod_preciou_sin_iva*-1) AS prod_preciou_sin_iva,(fd.prod_iva_xcant*-1) AS prod_iva_xcant,f.fact_fecha_facturacion AS fact_fecha_facturacion,fc.clie_id AS clie_id,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.nota_credito_fecha AS nota_credito_fecha,r.descrip AS Rubro,fd.prod_precos AS prod_precos,pro.prov_razsoc AS prov_razsoc,m.descrip AS marca,fc.clie_transport AS clie_transport,fc.clie_telefono2 AS clie_telefono2,p.prod_cod_alternativo AS prod_cod_alternativo,p.envio_web AS envio_web,fnc.monto AS fnc_monto,fnc.fecha_gen AS fnc_fecha_gen,f.devol_stock AS devol_stock,f.fecha_caduca AS fecha_caduca,f.fact_editada AS fact_editada,f.postnet AS postnet,f.fact_subtotal AS fact_subtotal,f.fact_desc AS fact_desc,f.tarjeta AS tarjeta,f.lista_precio AS lista_precio," &
                " f.ent_id as com_id, cae_venc ,pto_venta, iva as prod_iva,  (f.iva21-(f.iva21*(fact_desc/100))) as iva21, (f.iva10-(f.iva10*(fact_desc/100))) as iva10, (f.iva0-(f.iva0*(fact_desc/100))) as iva0, (f.iva27-(f.iva27*(fact_desc/100))) as iva27,codigo_afip ,clie_cuit, fact_recargo, cae, fact_iva " &
                ",remito_vinculante , 'sistema' as tipo_numeracion , f.ent_id  , imp_int_tot,    fd.prod_impint  ,att1, att1_desc,att2, att2_desc,prod_att_id , clie_cat , cant_ponderada_unit    , imagen_qr ,p.vps_id  " &
                "FROM  factura_notas_credito f   " &
                "left join factura_cliente fc on f.fact_id = fc.fact_id   " &
                "join factura_notas_credito_det fd on f.fact_id = fd.fact_id   " &
                "join productos p on fd.prod_id = p.prod_id AND p.vps_id = f.ent_id   " &
                "join rubros r on p.rubro_id = r.id   " &
                "join proveedores pro on fd.prod_prov_id = pro.prov_id   " &
                "join marcas m on m.id = p.marca_id  " &
                "left join factura_nota_credito fnc on f.fact_id = fnc.fact_id  " &
                " LEFT  JOIN factura_qr fq ON f.fact_id= fq.fact_id and fq.tipo='NC' " &
                " WHERE  fact_estado <> 'Eliminado'  ;  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_stock_mov; "
            comd.ExecuteNonQuery()

            ' Sale rows carry the quantity in CantVend and 0 in CantComp; purchase rows do the
            ' reverse. Only sales that moved stock are taken, as the sale does: no quote or credit
            ' note, and no deleted sale (it gave its stock back). UNION ALL keeps every line.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_stock_mov AS " &
                "SELECT prod_id, " &
                "prod_desc, " &
                "prod_cant as CantVend ," &
                "0 as CantComp, " &
                "fact_fecha as fecha " &
                "FROM factura_detalle fd " &
                "INNER JOIN factura f ON (f.fact_id=fd.fact_id) WHERE f.fact_tipo NOT IN ('PRESUPUESTO', 'NOTA DE CREDITO') AND f.fact_estado <> 'Eliminado' UNION ALL " &
                " SELECT prod_id, " &
                "prod_descrip, " &
                "0, " &
                "prod_cant, " &
                "compra_fecha " &
                " FROM compras_det cd " &
                "INNER JOIN compras c ON (c.compra_id=cd.compra_id);  "
            ' In a UNION ALL the column names come from the first SELECT, so purchase rows are
            ' also read as prod_desc, CantVend, CantComp and fecha, and both branches must keep
            ' the same column count and order.
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_productos; "
            comd.ExecuteNonQuery()

            ' One row per product variant: the LEFT JOIN to productos_att on prod_id and vps_id
            ' repeats a product once per attribute row, or gives one row with NULL attribute
            ' columns. For a variant, the description gains the attribute texts, and the
            ' alternative code becomes the upper-cased prod_id, a dot and id_int, so ab12 with
            ' id_int 3 gives AB12.3; without a variant, the stored code is kept. prod_stock_act is
            ' the variant's stock when present, stock_total is the product-level figure in every
            ' row, and prod_id_att is 0 without a variant. Inner joins to proveedores, rubros,
            ' marcas and iva_tipo hide products lacking any of them.
            comd.CommandText = "CREATE OR REPLACE  ALGORITHM=UNDEFINED  SQL SECURITY DEFINER VIEW  view_productos AS " &
            "SELECT p.prod_id AS prod_id, concat(p.prod_descrip,' ',IFNULL(att1_desc,''),' ', IFNULL(att2_desc,'')) as prod_descrip ,p.prod_prelis AS prod_prelis,p.prod_precos AS prod_precos,p.iva_id AS iva_id,p.prod_pre1 AS prod_pre1,p.prod_pre2 AS prod_pre2,p.prod_pre3 AS prod_pre3,p.prod_rent1 AS prod_rent1,p.prod_rent2 AS prod_rent2,p.prod_rent3 AS prod_rent3,p.prod_stock_cri AS prod_stock_cri,p.prod_stock_ped AS prod_stock_ped,p.rubro_id AS rubro_id,p.marca_id AS marca_id, CAST(ifnull(concat(UPPER(p.prod_id),'.',pa.id_int),p.prod_cod_alternativo) AS CHAR) AS prod_cod_alternativo,p.prod_ubicacion AS prod_ubicacion,p.prod_cod_bulto AS prod_cod_bulto,p.prod_cant_bulto AS prod_cant_bulto,p.prov_id AS prov_id,p.prod_habilitado AS prod_habilitado,pp.prov_razsoc AS prov_razsoc,r.descrip AS rubro,m.descrip AS marca,i.descrip AS iva,p.prod_observaciones AS prod_observaciones,p.prod_alerta AS prod_alerta,i.valor AS iva_valor,p.prod_precio_manual AS prod_precio_manual,p.usar_rentabilidad AS usar_rentabilidad,p.fecha_alta AS fecha_alta,p.envio_web AS envio_web,p.subrubro_id AS subrubro_id,sub.descrip AS subrubro_desc,sub3.descrip AS subrubro3_desc,p.subrubro3_id AS subrubro3_id,r.cod_remoto AS codrem1,sub.cod_remoto AS codrem2,sub3.cod_remoto AS codrem3,c.mon_id AS mon_id,c.mon_descrip AS mon_descrip,c.mon_valor AS mon_valor,p.es_matprim AS es_matprim,p.es_produccion AS es_produccion,p.prod_pre4 AS prod_pre4,p.prod_rent4 AS prod_rent4,u.descrip AS unidad,u.id AS unidad_id,p.prod_alerta_on AS prod_alerta_on,p.prod_balanza AS prod_balanza,p.tiene_subprod AS tiene_subprod,p.fecha_ult_act AS fecha_ult_act,p.fecha_ult_mov AS fecha_ult_mov,p.es_servicio AS es_servicio,p.vps_id AS vps_id,p.prod_oferta AS prod_oferta,v.vps_descrip AS vps_descrip,p.prod_pre5 AS prod_pre5,p.prod_rent5 AS prod_rent5,p.prod_impint AS prod_impint,p.tipo_id AS tipo_id,  pa.att1, pa.att1_desc,  pa.att2, pa.att2_desc, IFNULL(pa.stock,p.prod_stock_act) as prod_stock_act, p.prod_stock_act as stock_total, IFNULL(pa.id,0) as prod_id_att, pa.id_int, prod_descrip as descripcion_unica, ver_att_desc, IFNULL(hab_venta,'SI') as hab_venta, bulk_cant_acu, cant_ponderada, costo_flete,costo_prov,tp1,tp2,tp3, codigo_sku, prod_alquiler, prod_estado, gestion_cos_subprod  FROM productos p   LEFT JOIN productos_att pa ON pa.prod_id=p.prod_id AND pa.vps_id = p.vps_id   JOIN proveedores pp on p.prov_id = pp.prov_id  JOIN rubros r on p.rubro_id = r.id   JOIN marcas m on p.marca_id = m.id   JOIN iva_tipo i on p.iva_id = i.id   LEFT JOIN subrubros sub on sub.id = p.subrubro_id  LEFT JOIN subrubros3 sub3 on sub3.id = p.subrubro3_id   LEFT JOIN cotizaciones c ON p.mon_id= c.mon_id  LEFT JOIN unidades u on p.unidad_id = u.id   LEFT JOIN vps v on v.vps_id = p.vps_id;  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_productos_bultos; "
            comd.ExecuteNonQuery()

            ' Mirror of view_productos with the pack columns from productos_bulto in place of
            ' codigo_sku, prod_alquiler, prod_estado and gestion_cos_subprod. The extra LEFT JOIN
            ' repeats a product row for each matching productos_bulto row and leaves prod_cantbul,
            ' prod_prebul and prod_rentbul NULL when there is none. Column changes meant for both
            ' product views must be made in each.
            comd.CommandText = "CREATE OR REPLACE  ALGORITHM=UNDEFINED  SQL SECURITY DEFINER VIEW  view_productos_bultos AS " &
            "SELECT p.prod_id AS prod_id, concat(p.prod_descrip,' ',IFNULL(att1_desc,''),' ', IFNULL(att2_desc,'')) as prod_descrip ,p.prod_prelis AS prod_prelis,p.prod_precos AS prod_precos,p.iva_id AS iva_id,p.prod_pre1 AS prod_pre1,p.prod_pre2 AS prod_pre2,p.prod_pre3 AS prod_pre3,p.prod_rent1 AS prod_rent1,p.prod_rent2 AS prod_rent2,p.prod_rent3 AS prod_rent3,p.prod_stock_cri AS prod_stock_cri,p.prod_stock_ped AS prod_stock_ped,p.rubro_id AS rubro_id,p.marca_id AS marca_id, CAST(ifnull(concat(UPPER(p.prod_id),'.',pa.id_int),p.prod_cod_alternativo) AS CHAR) AS prod_cod_alternativo,p.prod_ubicacion AS prod_ubicacion,p.prod_cod_bulto AS prod_cod_bulto,p.prod_cant_bulto AS prod_cant_bulto,p.prov_id AS prov_id,p.prod_habilitado AS prod_habilitado,pp.prov_razsoc AS prov_razsoc,r.descrip AS rubro,m.descrip AS marca,i.descrip AS iva,p.prod_observaciones AS prod_observaciones,p.prod_alerta AS prod_alerta,i.valor AS iva_valor,p.prod_precio_manual AS prod_precio_manual,p.usar_rentabilidad AS usar_rentabilidad,p.fecha_alta AS fecha_alta,p.envio_web AS envio_web,p.subrubro_id AS subrubro_id,sub.descrip AS subrubro_desc,sub3.descrip AS subrubro3_desc,p.subrubro3_id AS subrubro3_id,r.cod_remoto AS codrem1,sub.cod_remoto AS codrem2,sub3.cod_remoto AS codrem3,c.mon_id AS mon_id,c.mon_descrip AS mon_descrip,c.mon_valor AS mon_valor,p.es_matprim AS es_matprim,p.es_produccion AS es_produccion,p.prod_pre4 AS prod_pre4,p.prod_rent4 AS prod_rent4,u.descrip AS unidad,u.id AS unidad_id,p.prod_alerta_on AS prod_alerta_on,p.prod_balanza AS prod_balanza,p.tiene_subprod AS tiene_subprod,p.fecha_ult_act AS fecha_ult_act,p.fecha_ult_mov AS fecha_ult_mov,p.es_servicio AS es_servicio,p.vps_id AS vps_id,p.prod_oferta AS prod_oferta,v.vps_descrip AS vps_descrip,p.prod_pre5 AS prod_pre5,p.prod_rent5 AS prod_rent5,p.prod_impint AS prod_impint,p.tipo_id AS tipo_id,  pa.att1, pa.att1_desc,  pa.att2, pa.att2_desc, IFNULL(pa.stock,p.prod_stock_act) as prod_stock_act, p.prod_stock_act as stock_total, IFNULL(pa.id,0) as prod_id_att, pa.id_int, prod_descrip as descripcion_unica, ver_att_desc, IFNULL(hab_venta,'SI') as hab_venta, bulk_cant_acu, cant_ponderada, costo_flete,costo_prov,tp1,tp2,tp3, prod_cantbul, prod_pre as prod_prebul , prod_rent as prod_rentbul  FROM productos p   LEFT JOIN productos_att pa ON pa.prod_id=p.prod_id AND pa.vps_id = p.vps_id   JOIN proveedores pp on p.prov_id = pp.prov_id  JOIN rubros r on p.rubro_id = r.id   JOIN marcas m on p.marca_id = m.id   JOIN iva_tipo i on p.iva_id = i.id   LEFT JOIN subrubros sub on sub.id = p.subrubro_id  LEFT JOIN subrubros3 sub3 on sub3.id = p.subrubro3_id   LEFT JOIN cotizaciones c ON p.mon_id= c.mon_id  LEFT JOIN unidades u on p.unidad_id = u.id   LEFT JOIN productos_bulto ux ON ux.prod_id=p.prod_id AND ux.vps_id = p.vps_id   LEFT JOIN vps v on v.vps_id = p.vps_id;  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_categorias; "
            comd.ExecuteNonQuery()

            ' Flattens the category tree: each rubro with each of its subrubros and each of their
            ' subrubros3. The LEFT JOINs keep a rubro with no subrubro, or a subrubro with no
            ' third level, as one row with NULLs.
            comd.CommandText = "CREATE OR REPLACE  ALGORITHM=UNDEFINED  SQL SECURITY DEFINER VIEW  view_categorias AS " &
                "SELECT r.id as rubro_id, r.descrip as rub_desc, sr.id as subrubro_id, sr.descrip as subrubro_desc, sr3.id as subrub3_id, sr3.descrip as subrub3_desc from rubros r LEFT JOIN subrubros sr ON r.id=sr.rubro_id LEFT JOIN subrubros3 sr3 ON sr3.subrubro_id=sr.id  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas; "
            comd.ExecuteNonQuery()

            ' Invoice headers with client, entity and contact data, excluding deleted invoices.
            ' Each rate column is adjusted by the surcharge when fact_recargo is above 0 and by
            ' the discount otherwise, never both: iva21 = 1000 with recargo 5 gives 1050, and with
            ' recargo 0 and fact_desc 10 gives 900. The entidades LEFT JOIN keeps invoices whose
            ' ent_id has no entity, with entidad NULL. view_city_ventas and view_movim_caja read
            ' this view and are created after it.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER " &
                "VIEW  view_ventas AS " &
                "select f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,fc.clie_nomyape AS cliente,f.fact_vendedor AS vendedor,f.fact_tipo AS fact_tipo,f.fact_estado AS fact_estado,f.fact_talonario, 0 AS fact_numero,f.fact_obs AS fact_obs,f.fact_fecha_facturacion AS fact_fecha_facturacion,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.fact_costo AS fact_costo,fecha_caduca, fact_editada, devol_stock, negocio, postnet, tarjeta, cae,cae_venc, pto_venta,fact_subtotal,  f.ent_id , ent_descrip as entidad, ent_forma_stock, clie_direccion, clie_telefono, clie_telefono2, clie_mail, clie_cp, clie_transport,  " &
                " if(fact_recargo>0, (f.iva21+(f.iva21*(fact_recargo/100))),(f.iva21-(f.iva21*(fact_desc/100)))) as iva21, " &
                " if(fact_recargo>0, (f.iva10+(f.iva10*(fact_recargo/100))),(f.iva10-(f.iva10*(fact_desc/100)))) as iva10, " &
                " if(fact_recargo>0, (f.iva27+(f.iva27*(fact_recargo/100))),(f.iva27-(f.iva27*(fact_desc/100)))) as iva27, " &
                " if(fact_recargo>0, (f.iva0+(f.iva0*(fact_recargo/100))),(f.iva0-(f.iva0*(fact_desc/100)))) as iva0, " &
                " clie_cuit ,fact_recargo , fact_desc ,clie_localidad,clie_id , 1 as conf_comid ,fact_fpago_det ,clie_tipo_doc, f.fact_id,operacion_tp  , 'sistema' as tipo_numeracion , combinado_efe, combinado_tar ,imp_int_tot, clie_cat,lista_precio,mesa_id, alq_garantia, alq_senia, fecha_retiro, fecha_devolucion, abona_con, clie_iva " &
                " from factura f  " &
                "INNER JOIN factura_cliente fc on f.fact_id = fc.fact_id  LEFT JOIN entidades e ON f.ent_id = e.ent_id" &
                " WHERE  fact_estado <> 'Eliminado'  ;   "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas_nc; "
            comd.ExecuteNonQuery()

            ' Credit-note headers using the same surcharge and discount rule for the rate columns
            ' as view_ventas, without negating amounts; view_city_ventas applies abs to the
            ' figures it takes from here. Only notes with a factura_cliente row appear, and
            ' deleted notes are excluded.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER " &
                "VIEW  view_ventas_nc AS " &
                "select f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,fc.clie_nomyape AS cliente,f.fact_vendedor AS vendedor,f.fact_tipo AS fact_tipo,f.fact_estado AS fact_estado,f.fact_talonario AS fact_numero,f.fact_obs AS fact_obs,f.fact_fecha_facturacion AS fact_fecha_facturacion,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.fact_costo AS fact_costo,fecha_caduca, fact_editada, devol_stock,  postnet, tarjeta, lista_precio, " &
                " cae,cae_venc, pto_venta,fact_subtotal,   " &
                " if(fact_recargo>0, (f.iva21+(f.iva21*(fact_recargo/100))),(f.iva21-(f.iva21*(fact_desc/100)))) as iva21, " &
                " if(fact_recargo>0, (f.iva10+(f.iva10*(fact_recargo/100))),(f.iva10-(f.iva10*(fact_desc/100)))) as iva10, " &
                " if(fact_recargo>0, (f.iva27+(f.iva27*(fact_recargo/100))),(f.iva27-(f.iva27*(fact_desc/100)))) as iva27, " &
                " if(fact_recargo>0, (f.iva0+(f.iva0*(fact_recargo/100))),(f.iva0-(f.iva0*(fact_desc/100)))) as iva0, " &
                " clie_cuit,fact_recargo, fact_desc ,clie_localidad , 1 as conf_comid ,clie_tipo_doc, f.fact_id,remito_vinculante ,f.ent_id , imp_int_tot, clie_id , clie_iva                   " &
                "  from (factura_notas_credito f join factura_cliente fc on((f.fact_id = fc.fact_id))) WHERE  fact_estado <> 'Eliminado'  ;   "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_cliente_cta_cte; "
            comd.ExecuteNonQuery()

            ' Client account statement lines from view_clientes joined to cuenta_corriente and to
            ' the conf_com row with the movement's ent_id, so movements whose ent_id has no
            ' conf_com row are dropped. Numbers are shown as a prefix, a dash and eight
            ' zero-padded digits: fact_id 42 gives 0001-00000042. fiscal_num uses the 0000 prefix,
            ' while the DEUDA detalle text uses 0001. detalle is NULL for operations outside the
            ' five listed, such as PAGO ADELANTO. saldoFecha, saldoInicial, periodo and pagado are
            ' fixed literals here.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_cliente_cta_cte AS " &
                "SELECT " &
                "c.clie_id, " &
                "c.clie_nombres, " &
                "c.clie_direccion, " &
                "c.clie_telefono," &
                " cc.id as ReciboID," &
                " CAST(cc.operacion AS CHAR) as operacion," &
                " cc.monto," &
                " cc.fact_id," &
                " cc.fecha," &
                " cc.autoriza," &
                " cc.ent_id as com_id," &
                " f_cliente_deuda(c.clie_id) AS SaldoClie," &
                " localidad," &
                " vendedor," &
                " clie_lista_precio," &
                " clie_habilitado," &
                " " &
                "CAST(fact_tipo AS CHAR) as fact_tipo," &
                " IF(fiscal_numero IS NULL, '', concat('0000','-',LPAD(fiscal_numero,'8','0'))) " &
                " as fiscal_num," &
                " obs, " &
                "IF(f.fact_id IS NULL, '', concat('0001','-',LPAD(f.fact_id,'8','0'))) as remito_nro, " &
                "concat('0001','-',LPAD(cc.id,'8','0')) as recibo_nro,        " &
                "CASE operacion " &
                " WHEN 'DEUDA' THEN concat(CAST(fact_tipo AS CHAR),' ',CAST(IF(fiscal_numero IS NULL, '', concat('0001','-',LPAD(fiscal_numero,'8','0'))) AS CHAR),' Remito ',CAST(IF(f.fact_id IS NULL, '', concat('0001','-',LPAD(f.fact_id,'8','0'))) AS CHAR)) " &
                " WHEN 'PAGO' THEN  concat(' PAGO Recibo Nro ',CAST(concat('0001','-',LPAD(cc.id,'8','0')) AS CHAR), ' ', obs) " &
                " WHEN 'PAGO NOTA CREDITO R' THEN  concat(' PAGO NCR Recibo Nro ',CAST(concat('0001','-',LPAD(cc.id,'8','0')) AS CHAR), ' ', obs) " &
                "WHEN 'PAGO NOTA CREDITO A' THEN  concat(' PAGO NCA Recibo Nro ',CAST(concat('0001','-',LPAD(cc.id,'8','0')) AS CHAR), ' ', obs) " &
                "WHEN 'PAGO NOTA CREDITO B' THEN  concat(' PAGO NCB Recibo Nro ',CAST(concat('0001','-',LPAD(cc.id,'8','0')) AS CHAR), ' ', obs) " &
                " END as detalle," &
                " 0 as saldoFecha," &
                " 0 as saldoInicial," &
                " 'Fechas Aqui' as periodo," &
                " 0 as pagado," &
                " cc.ent_id," &
                " com_direccion," &
                " com_nombre," &
                " com_telefono, com_cuit," &
                " c.ent_id as clie_ent_id " &
                "FROM view_clientes c " &
                "INNER JOIN cuenta_corriente cc ON c.clie_id=cc.cliente_id " &
                "INNER JOIN conf_com ac ON ac.ent_id= cc.ent_id " &
                "LEFT join factura f ON f.fact_id= cc.fact_id; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_productos_vendidos; "
            comd.ExecuteNonQuery()

            ' Sold quantities per line with the client's category, leaving out deleted invoices,
            ' quotes (PRESUPUESTO) and any invoice whose fact_id also appears in a non-deleted
            ' credit note, so such an invoice drops out completely instead of being netted.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED SQL SECURITY DEFINER VIEW view_productos_vendidos " &
                "AS " &
                "select f.fact_fecha AS Fecha,fd.prod_desc AS prod_desc,fd.prod_cant AS prod_cant,rubro AS Rubro,marca AS Marca,proveedor AS Proveedor,fd.prod_id AS prod_id, fact_responsable, fact_vendedor, clie_cat, f.ent_id from  factura f INNER JOIN factura_detalle fd ON f.fact_id = fd.fact_id INNER JOIN factura_cliente fc ON f.fact_id=fc.fact_id WHERE fact_estado <> 'Eliminado' AND fact_tipo <> 'PRESUPUESTO'AND f.fact_id not in (select fact_id from factura_notas_credito WHERE fact_estado <> 'Eliminado')"
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_cta_cte_prov; "
            comd.ExecuteNonQuery()

            ' Supplier account movements with cheque and bank data. Cheques whose ctacte_tipo is
            ' 'C' (client, see view_clie_cheque) or 'E' (employee, see view_leg_cheque) do not
            ' join. Company data
            ' always comes from conf_com ent_id 1. DeudaComprobante is the movement amount minus
            ' f_pagos_proveedor, so a debt of 1000 with 400 allocated shows 600. detalle is NULL
            ' for operations not in the CASE.
            comd.CommandText = " CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_cta_cte_prov " &
                "AS " &
                "  select " &
                "p.prov_id AS prov_id,p.prov_razsoc AS prov_razsoc,p.prov_direccion AS prov_direccion,p.prov_telefono AS prov_telefono," &
                "cc.id AS ReciboID,cast(cc.operacion as char charset latin1) AS operacion,cc.monto AS monto,cc.compra_id AS compra_id,cc.fecha AS fecha,cc.autoriza AS autoriza,p.ent_id as com_id,f_proveedor_deuda(p.prov_id) AS SaldoProv,cast(f.fact_tipo as char charset latin1) AS fact_tipo,f.compra_fact AS compra_fact,cc.obs AS obs, " &
                "concat('0001','-',lpad(cc.id,'8','0')) AS recibo_nro," &
                "(case cc.operacion when 'DEUDA' then concat('Comprobante Tipo: ',cast(f.fact_tipo as char charset latin1),' Nro ',f.compra_fact)" &
                " when 'PAGO' then concat('PAGO Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1),' ',cc.obs)" &
                " when 'PAGO ANTICIPO' then concat('PAGO ANTICIPO EFE Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1))" &
                " when 'PAGO NCA' then concat('PAGO NCA Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1))" &
                " when 'PAGO NCB' then concat('PAGO NCB Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1)) end) AS detalle, " &
                " 0 AS saldoFecha,0 AS saldoInicial,'Fechas Aqui' AS periodo, (monto - f_pagos_proveedor(p.prov_id,cc.compra_id)) as DeudaComprobante," &
                " cast(ch.fecha_emi as char charset latin1) AS cheq_fvencim, ch.cheque_nro AS cheque_nro,ch.cheque_dest AS firmante,ch.cheque_imp AS cheque_imp,ch.firmante_cuit AS firmante_cuit,bb.descrip AS banco, f_pagos_proveedor(p.prov_id,cc.compra_id) as PagosRemitoAct, cc.efectivo AS tot_efe,cc.tarjeta AS tot_tar,cc.retencion AS retencion,conf_com.com_nombre, conf_com.com_direccion, conf_com.com_telefono, conf_com.com_cuit, " &
                " transf, transf_banco, transf_trans, compra_fecha," &
                "CAST(ch.fecha_cob AS CHAR) AS cheq_fcobro  " &
                "FROM ((proveedores p join cuenta_corriente_prov cc on((p.prov_id = cc.prov_id))) left join compras f on((f.compra_id = cc.compra_id)) " &
                " left join cheques ch ON  cc.id = ch.ctacte_id AND ch.ctacte_tipo NOT IN ('C','E') " &
                " left join bancos bb on((ch.banco_id = bb.id))" &
                " INNER JOIN conf_com ON conf_com.ent_id= 1 ); "
            ' SaldoProv comes from f_proveedor_deuda, and PagosRemitoAct repeats the
            ' f_pagos_proveedor value used in DeudaComprobante; for a compra with no DEUDA row
            ' that value is the purchase total. A movement with several matching cheques appears
            ' once per cheque. If conf_com has no ent_id 1 row, the inner join leaves the view
            ' empty.
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_prov_cta_cte; "
            comd.ExecuteNonQuery()

            ' Supplier account lines without cheque, bank or company data. detalle,
            ' DeudaComprobante and SaldoProv follow the same rules as view_cta_cte_prov, and
            ' p.ent_id is exposed both as com_id and as ent_id. The LEFT JOIN to compras leaves
            ' fact_tipo, compra_fact and compra_fecha NULL for movements not tied to a purchase.
            comd.CommandText = " CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_prov_cta_cte " &
                "AS   " &
                "select " &
                "p.prov_id AS prov_id,p.prov_razsoc AS prov_razsoc,p.prov_direccion AS prov_direccion,p.prov_telefono AS prov_telefono," &
                "cc.id AS ReciboID,cast(cc.operacion as char charset latin1) AS operacion, " &
                " cc.monto AS monto,cc.compra_id AS compra_id,cc.fecha AS fecha,cc.autoriza AS autoriza,p.ent_id as com_id,f_proveedor_deuda(p.prov_id) AS SaldoProv,  p.ent_id,  " &
                " cast(f.fact_tipo as char charset latin1) AS fact_tipo,f.compra_fact AS compra_fact,cc.obs AS obs,concat('0001','-',lpad(cc.id,'8','0')) AS recibo_nro, " &
                " (case cc.operacion when 'DEUDA' then concat('Comprobante Tipo: ',cast(f.fact_tipo as char charset latin1),' Nro ',f.compra_fact) " &
                "when 'PAGO' then concat('PAGO Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1),' ',cc.obs) " &
                "when 'PAGO ANTICIPO' then concat('PAGO ANTICIPO EFE Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1)) " &
                "when 'PAGO NCA' then concat('PAGO NCA Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1)) " &
                "when 'PAGO NCB' then concat('PAGO NCB Orden Pago # ',cast(concat('0001','-',lpad(cc.id,'8','0')) as char charset latin1)) end) AS detalle,0 AS saldoFecha,0 AS saldoInicial,'Fechas Aqui' AS periodo,(cc.monto - f_pagos_proveedor(p.prov_id,cc.compra_id)) AS DeudaComprobante,compra_fecha " &
                " from ((proveedores p join cuenta_corriente_prov cc on((p.prov_id = cc.prov_id))) left join compras f on((f.compra_id = cc.compra_id))); "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_city_ventas; "
            comd.ExecuteNonQuery()


            ' Source of sp_ventas_exp_comp: invoices from view_ventas combined with credit notes
            ' from view_ventas_nc, whose total and rate amounts pass through abs so they are
            ' positive. UNION removes rows identical in all thirteen columns. Because it reads
            ' both views, it must be created after them; the procedure maps fact_tipo through
            ' tipos_ventas and stores numero as venta_id.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_city_ventas AS " &
                "select fact_fecha_facturacion,pto_venta,fiscal_numero,clie_cuit,clie_tipo_doc,fiscal_total,iva0,iva27,iva10,iva21, numero,cliente, fact_tipo from view_ventas" &
                " union " &
                "select fact_fecha_facturacion,pto_venta,fiscal_numero,clie_cuit,clie_tipo_doc,abs(fiscal_total),abs(iva0),abs(iva27),abs(iva10),abs(iva21), numero,cliente, fact_tipo from view_ventas_nc;  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_generar_pedidos; "
            comd.ExecuteNonQuery()


            ' Reorder candidates: every supplier price-list entry whose product is enabled
            ' (prod_habilitado SI), with stock_a_pedir = prod_stock_ped - prod_stock_act, so 50
            ' and 20 give 30; the value is negative when stock already exceeds the reorder level.
            ' It joins view_productos, so a product with several variants yields one row per
            ' variant per list entry.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER " &
                "VIEW  view_generar_pedidos AS " &
                "select p.prod_id AS prod_id,pp.prod_descrip AS prod_descrip,p.precio AS precio,p.prov_id AS prov_id," &
                "pr.prov_razsoc AS prov_razsoc,p.primario AS primario,p.fecha_actualizacion AS fecha_actualizacion," &
                "pp.prod_stock_act AS prod_stock_act,pp.prod_stock_ped AS prod_stock_ped,(pp.prod_stock_ped - pp.prod_stock_act) AS stock_a_pedir,pp.prod_stock_cri AS prod_stock_cri,pp.prod_precos AS prod_precos, fecha_ult_mov, fecha_alta, prod_id_att, pp.vps_id " &
                "from ((proveedores_listas p join proveedores pr on((p.prov_id = pr.prov_id))) join view_productos pp on((p.prod_id = pp.prod_id))) where (pp.prod_habilitado = 'SI'); "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_oprov_fp; "
            comd.ExecuteNonQuery()

            ' Supplier payment movements with one row per form-of-payment line from
            ' cuenta_corriente_prov_fp. monto_total repeats the movement's full amount on every
            ' line, so summing it over a split payment counts the payment more than once, while
            ' summing importe does not.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_oprov_fp AS " &
                "SELECT operacion, monto as monto_total, prov_id, fecha, caja, autoriza, forma_pago, detalle, transaccion, importe, fp.ccid " &
                "FROM cuenta_corriente_prov c INNER JOIN cuenta_corriente_prov_fp fp ON c.id=fp.ccid ; "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_oprov_rem; "
            comd.ExecuteNonQuery()

            ' Supplier payments broken down by the purchases they were allocated to: each
            ' cuenta_corriente_prov_rem row gives importe_abo for one compra, alongside that
            ' purchase's number, type, date and invoice total. Allocations to a compra_id missing
            ' from compras do not appear.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_oprov_rem AS " &
                "SELECT operacion, monto as monto_total, c.prov_id, fecha, caja, autoriza, rm.compra_id, importe_rem as importe_abo, fact_tipo, compra_monto_fact, compra_fact, compra_fecha, rm.ccid " &
                "FROM cuenta_corriente_prov c INNER JOIN cuenta_corriente_prov_rem rm ON c.id=rm.ccid INNER JOIN compras cc ON rm.compra_id = cc.compra_id; "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_oprov_cheque; "
            comd.ExecuteNonQuery()

            ' Cheques attached to supplier movements (ctacte_tipo P) with the bank description; a
            ' cheque whose banco_id has no bancos row is excluded by the inner join.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_oprov_cheque AS " &
                "SELECT operacion, monto as monto_total, c.prov_id, fecha, caja, autoriza, c.compra_id, banco_id, descrip, firmante_cuit, cheque_imp, cheque_dest, fecha_emi, cheque_nro,cheque_id, c.id as ccid " &
                "FROM cuenta_corriente_prov c INNER JOIN cheques ON c.id=ctacte_id AND ctacte_tipo='P' INNER JOIN bancos b ON b.id=banco_id  ; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_clie_fp; "
            comd.ExecuteNonQuery()

            ' Client-side twin of view_oprov_fp over cuenta_corriente and
            ' cuenta_corriente_clie_fp, with the same repetition of monto_total on every
            ' form-of-payment line.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_clie_fp AS " &
                "SELECT operacion, monto as monto_total, cliente_id, fecha, caja, autoriza, forma_pago, detalle, transaccion, importe, fp.ccid " &
                "FROM cuenta_corriente c INNER JOIN cuenta_corriente_clie_fp fp ON c.id=fp.ccid ; "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_clie_rem; "
            comd.ExecuteNonQuery()

            ' Client payments per allocated invoice from cuenta_corriente_clie_rem, with the
            ' invoice's type, total and date; importe_abo is the part of the payment applied to
            ' that fact_id.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_clie_rem AS " &
                "SELECT operacion, monto as monto_total, c.cliente_id, fecha, caja, autoriza, rm.fact_id, importe_rem as importe_abo, fact_tipo, fact_total, fact_fecha, rm.ccid " &
                "FROM cuenta_corriente c INNER JOIN cuenta_corriente_clie_rem rm ON c.id=rm.ccid INNER JOIN factura f ON rm.fact_id = f.fact_id; "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_clie_cheque; "
            comd.ExecuteNonQuery()

            ' Cheques on client movements (ctacte_tipo C) with bank description, under the same
            ' inner-join rule on bancos as view_oprov_cheque.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_clie_cheque AS " &
                "SELECT operacion, monto as monto_total, c.cliente_id, fecha, caja, autoriza, c.fact_id, banco_id, descrip, firmante_cuit, cheque_imp, cheque_dest, fecha_emi, cheque_nro,cheque_id, c.id as ccid " &
                "FROM cuenta_corriente c INNER JOIN cheques ON c.id=ctacte_id AND ctacte_tipo='C' INNER JOIN bancos b ON b.id=banco_id  ; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_cta_cte; "
            comd.ExecuteNonQuery()

            ' Client account with cheque and bank details and company data from the conf_com row
            ' with com_id 1. A movement with several C-type cheques appears once per cheque, while
            ' movements without a cheque keep NULL cheque columns. com_id is the literal 1 and
            ' recibo_nro a fixed string, unlike view_cliente_cta_cte, which derives the receipt
            ' number from the movement id. If conf_com has no com_id 1 row, the inner join leaves
            ' the view empty.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_cta_cte AS " &
                " SELECT " &
                " conf_com.com_nombre AS com_nombre," &
                "conf_com.com_direccion AS com_direccion," &
                "conf_com.com_telefono AS com_telefono," &
                "conf_com.com_cuit AS com_cuit," &
                "c.clie_id AS clie_id," &
                "c.clie_nombres AS clie_nombres," &
                "c.clie_direccion AS clie_direccion," &
                "c.clie_telefono AS clie_telefono," &
                "cc.id AS id," &
                "cc.operacion AS operacion," &
                "cc.monto AS monto," &
                "cc.fact_id AS fact_id," &
                "cc.fecha AS fecha," &
                "cc.autoriza AS autoriza," &
                "1 AS com_id," &
                "f_cliente_deuda(c.clie_id) AS SaldoClie," &
                "c.localidad AS localidad," &
                "c.vendedor AS vendedor," &
                "c.clie_lista_precio AS clie_lista_precio," &
                "c.clie_habilitado AS clie_habilitado," &
                "ch.cheque_nro AS cheque_nro," &
                "ch.cheque_dest AS firmante," &
                "ch.cheque_imp AS cheque_imp," &
                "ch.firmante_cuit AS firmante_cuit," &
                "bb.descrip AS banco," &
                "cc.efectivo AS tot_efe," &
                "cc.tarjeta AS tot_tar," &
                "cc.retencion AS retencion," &
                "cc.obs AS obs," &
                "cast(ch.fecha_emi as char charset latin1) AS cheq_fvencim," &
                "'000001' AS recibo_nro," &
                " transf," &
                " transf_banco," &
                " transf_trans," &
                " fecha_cob as cheq_fcobro, cc.id as ccid, cc.ent_id " &
                "FROM ((((view_clientes c " &
                "join cuenta_corriente cc on((c.clie_id = cc.cliente_id))) " &
                "left join cheques ch on((cc.id = ch.ctacte_id) and (ch.ctacte_tipo = 'C'))) " &
                "left join bancos bb on((ch.banco_id = bb.id))) " &
                "join conf_com on((conf_com.com_id = 1))) " &
                "  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_movim_caja; "
            comd.ExecuteNonQuery()

            ' Cash ledger built from eight SELECTs. Incomes keep their sign. Withdrawals,
            ' expenses, supplier movements with operacion PAGO and every purchase are negated.
            ' Client PAGO and PAGO ADELANTO movements, and sales that are neither quotes nor
            ' CUENTA CORRIENTE, stay positive. So a withdrawal of 200 shows -200 and a cash sale
            ' of 500 shows 500. Sales and purchases put the literal SI in caja, and expenses with
            ' no gastos_det row get a NULL descripcion.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_movim_caja " &
                "AS " &
                " select caja_ingresos.ing_id AS ID,CAST(caja_ingresos.ing_descrip as char) AS descripcion,caja_ingresos.ing_monto AS monto,caja_ingresos.ing_fecha AS fecha,caja_ingresos.caja AS caja,caja_ingresos.usuario AS usuario,'Ingresos' AS Tipo,'' AS detalle, ent_id from caja_ingresos union " &
                " select caja_retiros.ret_id AS ID,CAST(caja_retiros.ret_descrip AS CHAR) AS descripcion,(caja_retiros.ret_monto*-1) AS monto,caja_retiros.ret_fecha AS fecha,caja_retiros.caja AS caja,caja_retiros.usuario AS usuario,'Retiros' AS Tipo,'' AS detalle, ent_id from caja_retiros union " &
                " select gastos.gasto_id AS ID,CAST(gastos_det.descrip AS CHAR) AS descripcion,(gastos.gasto_monto*-1) AS monto,gastos.gasto_fecha AS fecha,gastos.caja AS caja,gastos.usuario AS usuario,'Gastos' AS Tipo,gastos.gasto_descrip AS detalle, gastos.ent_id from (gastos left join gastos_det on((gastos.gasto_det_id = gastos_det.id))) " &
                "UNION " &
                " select cp.id AS ID,CAST(concat('Pago a Proveedor: ',p.prov_razsoc) AS CHAR) AS descripcion,(cp.monto *-1) AS monto,cp.fecha AS fecha,cp.caja AS caja,cp.autoriza AS usuario,'Pago a Prov.' AS Tipo,'' AS detalle, cp.ent_id from (cuenta_corriente_prov cp join proveedores p on((cp.prov_id = p.prov_id))) where (cp.operacion = 'PAGO') union " &
                " select cc.id AS ID,CAST(concat('Cobro Cta Cte Cliente',' ',clie_nombres) AS CHAR) AS descripcion,cc.monto AS monto,cc.fecha AS fecha,cc.caja AS caja,cc.autoriza AS usuario,'Pago CtaCte Cte.' AS Tipo,'' AS detalle, cc.ent_id from cuenta_corriente cc INNER JOIN clientes c ON cc.cliente_id=c.clie_id where (cc.operacion = 'PAGO') UNION " &
                " select cc.id AS ID,CAST(concat('Adelanto Cta Cte Cliente',' ',clie_nombres) AS CHAR) AS descripcion,cc.monto AS monto,cc.fecha AS fecha,cc.caja AS caja,cc.autoriza AS usuario,'Pago CtaCte Cte.' AS Tipo,'' AS detalle, cc.ent_id from cuenta_corriente cc INNER JOIN clientes c ON cc.cliente_id=c.clie_id where (cc.operacion = 'PAGO ADELANTO') UNION " &
                " SELECT fact_id,CAST( concat('Remito #',fact_id,' | ',FormaPago) AS CHAR) as descripcion, total, Fecha,'SI',vendedor as usuario,'Venta' as Tipo, concat(cliente,' | ',fact_tipo) as detalle, ent_id FROM view_ventas where fact_tipo <> 'PRESUPUESTO' and formaPago <> 'CUENTA CORRIENTE' UNION " &
                " SELECT compra_id,CAST( concat(fact_tipo,' #',compra_fact,' | ',cfpago) AS CHAR) as descripcion, (compra_monto_fact*-1) as compra_monto_fact, compra_fecha,'SI','' as usuario,'Compra a Prov Contado' as Tipo, concat(prov_razsoc) as detalle, c.ent_id FROM compras c INNER JOIN proveedores p ON c.prov_id= p.prov_id "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_pedidos; "
            comd.ExecuteNonQuery()

            ' Supplier orders with one row per order line and the supplier's name; inner joins
            ' drop orders without lines or without a matching supplier.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED SQL SECURITY DEFINER " &
                "VIEW  view_pedidos AS  " &
                " select p.ped_id AS ped_id,p.prov_id AS prov_id,p.ped_cant_items AS ped_cant_items,p.ped_monto AS ped_monto,p.ped_fecha AS ped_fecha,p.ped_estado AS ped_estado,ppp.prov_razsoc AS prov_razsoc,pp.prod_id AS prod_id,pp.prod_descrip AS prod_descrip,pp.prod_costo AS prod_costo,pp.prod_stock_act AS prod_stock_act,pp.prod_stock_ped AS prod_stock_ped,pp.cant_compra_ant AS cant_compra_ant,pp.prov_primario AS prov_primario,pp.prod_total_costo AS prod_total_costo, att_id  from pedidos p join pedidos_det pp on p.ped_id = pp.ped_id join proveedores ppp on p.prov_id = ppp.prov_id;  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_ventas2;"
            comd.ExecuteNonQuery()

            ' Invoices and credit notes together, both with the same surcharge and discount
            ' adjustment of the rate columns as view_ventas. Unlike view_ventas, it keeps deleted
            ' documents and has no client join. UNION removes rows identical across all columns.
            ' sp_ventas_exp_comp reads it for the per-rate export rows.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER VIEW view_ventas2 AS select f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,f.fact_vendedor AS vendedor,f.fact_tipo AS fact_tipo,f.fact_estado AS fact_estado,f.fact_talonario AS fact_numero,f.fact_obs AS fact_obs,f.fact_fecha_facturacion AS fact_fecha_facturacion,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.fact_costo AS fact_costo,f.fecha_caduca AS fecha_caduca,f.fact_editada AS fact_editada,f.devol_stock AS devol_stock,f.negocio AS negocio,f.postnet AS postnet,f.tarjeta AS tarjeta,f.cae AS cae,f.cae_venc AS cae_venc,f.pto_venta AS pto_venta,f.fact_subtotal AS fact_subtotal,if((f.fact_recargo > 0),(f.iva21 + (f.iva21 * (f.fact_recargo / 100))),(f.iva21 - (f.iva21 * (f.fact_desc / 100)))) AS iva21,if((f.fact_recargo > 0),(f.iva10 + (f.iva10 * (f.fact_recargo / 100))),(f.iva10 - (f.iva10 * (f.fact_desc / 100)))) AS iva10,if((f.fact_recargo > 0),(f.iva27 + (f.iva27 * (f.fact_recargo / 100))),(f.iva27 - (f.iva27 * (f.fact_desc / 100)))) AS iva27,if((f.fact_recargo > 0),(f.iva0 + (f.iva0 * (f.fact_recargo / 100))),(f.iva0 - (f.iva0 * (f.fact_desc / 100)))) AS iva0,f.fact_recargo AS fact_recargo,f.fact_desc AS fact_desc,1 AS conf_comid,f.fact_fpago_det AS fact_fpago_det,f.fact_id AS fact_id,'sistema' AS tipo_numeracion from factura f  UNION select f.fact_id AS Numero,f.fact_fecha AS Fecha,f.fact_items AS Items,f.fact_envio AS FormaEnvio,f.fact_fpago AS FormaPago,f.fact_total AS Total,f.fact_vendedor AS vendedor,f.fact_tipo AS fact_tipo,f.fact_estado AS fact_estado,f.fact_talonario AS fact_numero,f.fact_obs AS fact_obs,f.fact_fecha_facturacion AS fact_fecha_facturacion,f.fiscal_total AS fiscal_total,f.fiscal_iva AS fiscal_iva,f.fiscal_numero AS fiscal_numero,f.nota_credito_nro AS nota_credito_nro,f.fact_costo AS fact_costo,f.fecha_caduca AS fecha_caduca,f.fact_editada AS fact_editada,f.devol_stock AS devol_stock,f.negocio AS negocio,f.postnet AS postnet,f.tarjeta AS tarjeta,f.cae AS cae,f.cae_venc AS cae_venc,f.pto_venta AS pto_venta,f.fact_subtotal AS fact_subtotal,if((f.fact_recargo > 0),(f.iva21 + (f.iva21 * (f.fact_recargo / 100))),(f.iva21 - (f.iva21 * (f.fact_desc / 100)))) AS iva21,if((f.fact_recargo > 0),(f.iva10 + (f.iva10 * (f.fact_recargo / 100))),(f.iva10 - (f.iva10 * (f.fact_desc / 100)))) AS iva10,if((f.fact_recargo > 0),(f.iva27 + (f.iva27 * (f.fact_recargo / 100))),(f.iva27 - (f.iva27 * (f.fact_desc / 100)))) AS iva27,if((f.fact_recargo > 0),(f.iva0 + (f.iva0 * (f.fact_recargo / 100))),(f.iva0 - (f.iva0 * (f.fact_desc / 100)))) AS iva0,f.fact_recargo AS fact_recargo,f.fact_desc AS fact_desc,1 AS conf_comid,f.fact_fpago_det AS fact_fpago_det,f.fact_id AS fact_id ,'sistema' AS tipo_numeracion from factura_notas_credito f; "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_proveedores_listas;"
            comd.ExecuteNonQuery()

            ' Supplier price-list entries for enabled products, joined to productos directly
            ' rather than to view_productos, so variants do not multiply the rows.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_proveedores_listas AS  " &
                "SELECT p.prod_id AS prod_id,pp.prod_descrip AS prod_descrip,p.precio AS precio,p.prov_id AS prov_id,pr.prov_razsoc AS prov_razsoc,p.primario AS primario,p.fecha_actualizacion AS fecha_actualizacion, pp.vps_id  FROM ((proveedores_listas p INNER JOIN proveedores pr on((p.prov_id = pr.prov_id))) INNER JOIN productos pp on((p.prod_id = pp.prod_id))) WHERE (pp.prod_habilitado = 'SI'); "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_entidades_vps;"
            comd.ExecuteNonQuery()

            ' One row per entity, with the names of its users joined by commas through
            ' GROUP_CONCAT. Chaining a LEFT JOIN to entidades_usuarios with an INNER JOIN to
            ' usuarios discards rows with no user, so an entity with no linked user does not
            ' appear. The user join matches on the vps link's ent_id, so an entity with no
            ' entidades_vps row also drops out. vps_descrip reads VPS: Sin VPS when the linked vps
            ' row is missing.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_entidades_vps AS  SELECT e.ent_id, ent_descrip, ent_hab, ent_ventas, ent_entregas, vv.vps_id, vv.defecto, concat('VPS: ',IFNULL(vps_descrip,'Sin VPS')) as vps_descrip, vps_hab, GROUP_CONCAT(usu_nombre) as usuarios FROM entidades e" &
                " left join entidades_vps vv ON e.ent_id=vv.ent_id " &
                " LEFT join vps v ON vv.vps_id = v.vps_id " &
                " LEFT JOIN entidades_usuarios eu ON eu.ent_id = vv.ent_id" &
                " INNER JOIN usuarios u ON eu.usu_id = u.usu_id" &
                " GROUP BY e.ent_id       "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_ctacte_det_v2;"
            comd.ExecuteNonQuery()

            ' Client payment detail pairing each allocation with each form-of-payment line of the
            ' same movement: a payment split over 2 invoices and paid by 2 methods gives 2 × 2 = 4
            ' rows, so importe_rem and importe repeat across rows.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_ctacte_det_v2 AS " &
                " SELECT cr.ccid, cr.fact_id, operacion, forma_pago, detalle,importe_rem, importe, cliente_id, monto as monto_total_pag FROM cuenta_corriente_clie_rem cr INNER JOIN cuenta_corriente_clie_fp cf ON cr.ccid=cf.ccid  INNER JOIN cuenta_corriente cc ON cc.id=cr.ccid  "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_optica_det;"
            comd.ExecuteNonQuery()

            ' Optics prescription sheet: each factura_optica record with the client from
            ' factura_cliente, the invoice date from factura, and company name, address, contacts
            ' and logo from conf_com com_id 1. All joins are inner, so a missing client, invoice
            ' or company row hides the record.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_optica_det AS  " &
                "SELECT f.fact_id, " &
                " le_od_esf, " &
                " le_od_cil, " &
                " le_od_en, " &
                " le_od_dnp, " &
                " le_oi_esf, " &
                " le_oi_cil, " &
                " le_oi_en, " &
                " le_oi_dnp, " &
                " le_cristal, " &
                " le_armazon, " &
                " le_cristal_pre, " &
                " le_armazon_pre, " &
                "ce_od_esf, " &
                " ce_od_cil, " &
                " ce_od_en, " &
                " ce_od_dnp, " &
                " ce_oi_esf, " &
                " ce_oi_cil, " &
                " ce_oi_en, " &
                " ce_oi_dnp, " &
                " ce_cristal, " &
                " ce_armazon, " &
                " ce_cristal_pre, " &
                " ce_armazon_pre, " &
                "doc_receta, " &
                " osocial, " &
                " obs, " &
                " fec_receta, com_nombre, com_direccion, com_telefono, com_cuit, com_mail, logo ," &
                " clie_id, clie_nomyape, clie_direccion, clie_telefono, clie_cuit, senia, fact_fecha" &
                " FROM factura_optica f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id" &
                " INNER JOIN conf_com c ON c.com_id=1  " &
                " INNER JOIN factura fa ON f.fact_id = fa.fact_id ; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_leg_pagos; "
            comd.ExecuteNonQuery()

            ' Employee payments with the employee's identity and the company data of conf_com
            ' com_id 1, ordered newest first inside the view definition; com_id is the literal 1.
            comd.CommandText = " CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_leg_pagos AS " &
                " SELECT lpid,operacion,periodo, fecha, concepto, monto, autoriza, negocio, obs, leg_nomyap, leg_dni, leg_cuit, leg_puesto, leg_tarea, 1 as com_id, com_nombre,com_direccion,com_cuit,com_telefono  FROM legajos_pagos lp INNER JOIN legajos l ON l.leg_id = lp.leg_id INNER JOIN conf_com x  ON x.com_id = 1  order by fecha desc "
            comd.ExecuteNonQuery()


            comd.CommandText = "DROP VIEW IF EXISTS view_leg_pagos_fp; "
            comd.ExecuteNonQuery()

            ' Employee payment movements by form-of-payment line, repeating the full monto as
            ' monto_total on each line like the client and supplier form-of-payment views.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_leg_pagos_fp AS " &
                "  SELECT operacion, monto as monto_total, leg_id, fecha,  autoriza, forma_pago, detalle, transaccion, importe, fp.lpid " &
                "FROM legajos_pagos  l INNER JOIN legajos_pagos_fp fp ON l.lpid=fp.lpid ; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_leg_cheque; "
            comd.ExecuteNonQuery()

            ' Cheques attached to employee payments: ctacte_id is matched against
            ' legajos_pagos.lpid when ctacte_tipo is E, while P and C cheques are matched against
            ' supplier and client movement ids.
            comd.CommandText = "CREATE OR REPLACE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW view_leg_cheque AS " &
                "SELECT operacion, monto as monto_total, c.leg_id, fecha, autoriza, banco_id, descrip, firmante_cuit, cheque_imp, cheque_dest, fecha_emi, cheque_nro,cheque_id, c.lpid as lpid " &
                "FROM legajos_pagos c INNER JOIN cheques ON c.lpid=ctacte_id AND ctacte_tipo='E' INNER JOIN bancos b ON b.id=banco_id  ; "
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_resto_det; "
            comd.ExecuteNonQuery()

            ' Open table orders from mesas_temp with optional client and locality, since the LEFT
            ' JOINs keep lines without a client, plus the company header from conf_com com_id 1.
            ' fecha is curdate() at query time, not a stored date.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_resto_det AS " &
                "select " &
                "m.det_id AS det_id," &
                "m.prod_id AS prod_id," &
                "m.prod_desc AS prod_desc," &
                "m.prod_cant AS prod_cant," &
                "m.prod_preciou AS prod_preciou," &
                "m.clie_id AS clie_id," &
                "m.forma_pago AS forma_pago," &
                "m.fact_tipo AS fact_tipo," &
                "m.fact_envio AS fact_envio," &
                "m.mesa_id AS mesa_id," &
                "m.vendedor AS vendedor," &
                "m.list_pre AS list_pre," &
                "m.descuento AS descuento," &
                "m.interes AS interes," &
                "m.total AS total," &
                "m.estado AS estado," &
                "m.iva_producto AS iva_producto," &
                "c.clie_nombres AS clie_nombres," &
                "c.clie_direccion AS clie_direccion," &
                "c.clie_telefono AS clie_telefono," &
                "c.clie_mail AS clie_mail," &
                "c.clie_cp AS clie_cp," &
                "c.clie_iva AS clie_iva," &
                "l.descrip AS localidad," &
                "cc.com_nombre AS com_nombre," &
                "cc.com_direccion AS com_direccion," &
                "cc.com_telefono AS com_telefono," &
                "cc.logo AS logo," &
                "cc.com_mail AS com_mail," &
                "curdate() as fecha " &
                "from (((mesas_temp m left join clientes c on((m.clie_id = c.clie_id))) left join localidades l on((c.loc_id = l.id))) join conf_com cc on((cc.com_id = 1)));"
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_cta_v2; "
            comd.ExecuteNonQuery()

            ' Client account rows expanded by allocations: a movement with no
            ' cuenta_corriente_clie_rem row appears once, and one with three allocations appears
            ' three times. Importe is the movement's monto for DEUDA and the allocated importe_rem
            ' otherwise. fact_id falls back to the allocation's invoice when the movement's own
            ' fact_id is 0. f_pagos_cliente is called with the movement's own fact_id, not that
            ' fallback.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_cta_v2 AS select cc.id AS id,cc.fecha AS fecha,cc.operacion AS operacion,if((cc.operacion = 'DEUDA'),cc.monto,cf.importe_rem) AS Importe,cc.caja AS caja,cc.obs AS obs,cc.autoriza AS autoriza,if((cc.fact_id <> 0),cc.fact_id,cf.fact_id) AS fact_id,cc.cliente_id AS cliente_id,f_pagos_cliente(cc.cliente_id,cc.fact_id) AS f_pagos_cliente,cc.negocio AS negocio from (cuenta_corriente cc left join cuenta_corriente_clie_rem cf on((cc.id = cf.ccid)));"
            comd.ExecuteNonQuery()

            comd.CommandText = "DROP VIEW IF EXISTS view_servicios; "
            comd.ExecuteNonQuery()

            ' Repair-service records read straight from servicios; logo and the four company
            ' columns are constant literals here, not values from conf_com.
            comd.CommandText = "CREATE ALGORITHM=UNDEFINED  SQL SECURITY DEFINER " &
                "VIEW  view_servicios AS " &
                "SELECT serv_id , clie_razsoc,clie_dni,clie_tel,clie_mail,serv_fing,serv_equipo,serv_sn,serv_falla,serv_garantia,serv_humedad,serv_tecnico,serv_estado,serv_reparacion,serv_importe,serv_fretiro,ent_id, user_alta, '' as logo,  '' as com_nombre,  '' as com_direccion,  '' as com_telefono,  '' as com_mail, codigo_patron   FROM servicios;"
            comd.ExecuteNonQuery()

            ' Reached only when every DROP and CREATE above returned without error.
            canComand.Commit()

        Catch ex As Exception
            ' Shows the provider's message in a modal critical box, so the method waits until the
            ' user closes it before the rollback and rethrow run.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ATENCION")
            Try
                ' MySQL commits each DDL statement implicitly, so this Rollback cannot bring back
                ' what was already dropped. A failing Rollback is ignored.
                canComand.Rollback()
            Catch
            End Try
            ' The error goes on to the caller, so the upgrade pass stops before it records the
            ' version and the next start rebuilds the views again.
            Throw
        End Try
    End Sub


End Module

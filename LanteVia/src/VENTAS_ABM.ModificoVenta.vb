Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the sale being edited (vVentaEDICION_ID) from vventa and the grid in one ODBC
    ''' transaction. The old cuenta_corriente, factura, factura_cliente and factura_detalle rows are
    ''' deleted and inserted again under the same fact_id. Stock is restored, then taken again, and
    ''' the current-account debt is rebuilt. Logs and print setup run only after Commit. Any
    ''' exception shows a message and rolls back.
    ''' </summary>
    Private Sub MODIFICO_VENTA()

        Dim CMD As New System.Data.Odbc.OdbcCommand

        Dim SQL_FACTURA_CAB, SQL_FACTURA_DET, sql1, sql2, sql3, eventomsg, xrec_change As String
        Dim Sql_cta_cte As String
        ' Computed before the transaction starts. The value is spliced into the header INSERT with
        ' no quotes added, so it goes in exactly as calculo_fecha_caduca returns it.
        Dim vfechavence As String = calculo_fecha_caduca()

        Dim xccid, tran_nro As String
        Dim xfecha_hora As Date
        Dim cta_cte As String

        Dim eventodesc As String
        Dim actualizo As Double
        eventodesc = ""
        Dim xpto_venta As String = ""
        Dim vsql_imp_int As String
        Dim xtotimp As Double = 0 ' para calcula impuestos internos totales
        actualizo = 0

        Dim ventitms As New Productos_CLASS

        ' Server time, not the sale date, dates the DEUDA and PAGO ADELANTO rows; the header
        ' itself keeps vventa.fecha_venta.
        xfecha_hora = CDate(Fecha_Servidor())

        Sql_cta_cte = ""
        CMD.Connection = CONN
        Dim tran As System.Data.Odbc.OdbcTransaction
        ' Every command from here to Commit runs on CMD inside this transaction, so the deletes
        ' and re-inserts land together or, on an exception, are rolled back together.
        tran = CONN.BeginTransaction()


        Try

            CMD.Connection = CONN
            CMD.Transaction = tran

            Dim vtalon_REMITO As Long
            vtalon_REMITO = vventa.TALONARIO

            ' Both branches of the IIf give "SI", so cta_cte is "SI" for every type except
            ' PRESUPUESTO, which clears it on the next line. It is stored in the comision_vendedor
            ' column.
            cta_cte = IIf(vventa.forma_de_pago <> "CUENTA CORRIENTE", "SI", "SI")
            If vventa.venta_tipo = "PRESUPUESTO" Then cta_cte = ""
            eventomsg = ""
            ' A budget is saved as Finalizado whatever state the sale had.
            If vventa.venta_tipo = "PRESUPUESTO" Then vventa.estado_de_venta = "Finalizado"

            ' The point of sale depends on the sale type; it goes into pto_venta and into the
            ' history text.
            xpto_venta = RECUPERO_PUNTO_VENTA_SEGUN_TIPO(vventa.venta_tipo)

            ' When a budget is turned into another type, this note is appended to the item
            ' movement text built in the grid loop.
            If vTipoVentaAnt = "PRESUPUESTO" And vventa.venta_tipo <> "PRESUPUESTO" Then
                eventomsg = "Presup-> " & vTipoVenta
            End If
            ' ReestablecerSTOCK runs only when neither the old nor the new type is PRESUPUESTO and
            ' the helper answers "NO". The grid loop then takes stock again for every current row.
            ' So a sale of 5 units edited to 3 first gets its 5 back, then has 3 taken.
            If vventa.venta_tipo <> "PRESUPUESTO" And vTipoVentaAnt <> "PRESUPUESTO" Then

                ' si no hubo devol, se vuelve stock hacia atras
                If Recupero_FACTURA_HUBO_DEVOL_STOCK_CAMBIO_ESTADO(vVentaEDICION_ID, tran) = "NO" Then
                    ReestablecerSTOCK(vVentaEDICION_ID, tran)
                End If
            End If

            ' The edit replaces rather than updates: account entries and the header are deleted
            ' here and re-inserted with the same fact_id, so the invoice keeps its internal
            ' number. Account entries come back only if the sale is still on current account.
            sql3 = "DELETE FROM cuenta_corriente where fact_id ='" & vVentaEDICION_ID & "' "

            CMD.CommandText = sql3
            CMD.ExecuteNonQuery()

            sql3 = "DELETE FROM factura where fact_id='" & vVentaEDICION_ID & "' "

            CMD.CommandText = sql3
            CMD.ExecuteNonQuery()

            ' An empty budget date becomes an unquoted SQL Null; otherwise the date is reformatted
            ' to yyyy-MM-dd and quoted.
            Dim fecha_presup As String
            If vventa.fecha_presupuesto = "" Then
                fecha_presup = " Null "
            Else
                fecha_presup = " '" & Format(CDate(vventa.fecha_presupuesto), "yyyy-MM-dd") & "' "
            End If

            ' Values follow the column list by position: fact_ctacte gets the amount paid on
            ' account and comision_vendedor gets the cta_cte flag. fact_cuotas is fixed at 0 and
            ' fact_editada at 'SI'. Numbers go in as quoted text after Convertir.
            SQL_FACTURA_CAB = "INSERT INTO factura " & _
              "(ent_id, fact_id, fact_fecha,fact_total,fact_subtotal,fact_items,fact_desc," & _
              "fact_costo,fact_iva,fact_recargo,fact_fpago,fact_fpago_det,fact_cuotas,fact_envio," & _
              "fact_estado,fact_responsable,fact_host, fact_ctacte, fact_tipo,fact_vendedor,fact_talonario," & _
              " comision_vendedor, fact_obs, fact_editada, fecha_caduca, negocio ,postnet, tarjeta,combinado_efe,combinado_tar, iva0, iva10, iva21, iva27," & _
              " fec_presup, pto_venta, lista_precio, abona_con) " & _
               " VALUES(" & vclass_login.ent_id & " , '" & CStr(vVentaEDICION_ID) & _
               "','" & Format(vventa.fecha_venta, "yyyy-MM-dd HH:mm:ss") & _
               "','" & Convertir(CStr(vventa.total_venta())) & _
               "','" & Convertir(vventa.subtotal_venta) & _
               "','" & Convertir(vventa.cantitems_venta) & _
               "','" & Convertir(vventa.descuentos_porc) & _
               "','" & Convertir(vventa.total_costo) & _
               "','" & Convertir(CStr(vventa.total_iva_venta())) & _
               "','" & Convertir(vventa.intereses_porc) & _
               "','" & vventa.forma_de_pago & _
               "','" & SqlTexto(vventa.forma_de_pago_det) & _
               "',0,'" & vventa.entrega_forma_venta & _
               "','" & vventa.estado_de_venta & _
               "','" & vclass_login.NombreUsuario & "','" & vclass_login.HostUsuario & _
               "','" & Convertir(vventa.abona_ctacte_monto) & _
               "','" & vventa.venta_tipo & "','" & SqlTexto(vventa.Vendedor) & _
               "','" & CStr(vtalon_REMITO) & "','" & cta_cte & _
               "','" & SqlTexto(vventa.Observacion) & _
               "','SI' , " & vfechavence & ", '" & My.Forms.inicioCentral.sys_negocio & "','" & SqlTexto(vventa.POSTNET) & _
               "', '" & SqlTexto(vventa.tarjeta) & "','" & Convertir(CStr(vventa.combinado_efectivo)) & "','" & Convertir(CStr(vventa.combinado_tarjeta)) & _
               "', '" & Convertir(CStr(vventa.venta_IVA0)) & "', '" & Convertir(CStr(vventa.venta_IVA10)) & "', '" & Convertir(CStr(vventa.venta_IVA21)) & _
               "', '" & Convertir(CStr(vventa.venta_IVA27)) & "' ,  " & _
               fecha_presup & " , '" & xpto_venta & "','" & (vlista_precio) & _
               "' , '" & Convertir(CStr(vventa.abona_con)) & "' )"

            ' SQL_FACTURA_CAB is kept and logged with the sale event after Commit.
            CMD.CommandText = SQL_FACTURA_CAB
            CMD.ExecuteNonQuery()

            ' From here on factura_numero is the edited id, and every later insert (client,
            ' history, detail, account) keys on it.
            vventa.factura_numero = CStr(vVentaEDICION_ID)

            ' The client data stored with the invoice is replaced with what vventa holds now.
            sql3 = "DELETE FROM factura_cliente where fact_id='" & vVentaEDICION_ID & "' "
            CMD.CommandText = sql3
            CMD.ExecuteNonQuery()

            sql2 = "INSERT INTO factura_cliente " & _
           "(fact_id, clie_id, clie_nomyape, clie_direccion, clie_telefono,clie_localidad,clie_iva,clie_cuit, clie_tipo_doc,clie_transport,clie_telefono2, clie_mail, clie_cp, clie_cat) " & _
           " VALUES('" & vventa.factura_numero & _
           "', '" & vventa.cliente_id_venta & _
           "', '" & SqlTexto(vventa.cliente_desc_venta) & _
           "', '" & SqlTexto(vventa.cliente_dir_venta) & _
           "', '" & SqlTexto(vventa.cliente_tel_venta) & _
           "','" & SqlTexto(vventa.cliente_loc_venta) & _
           "','" & SqlTexto(vventa.cliente_iva_venta) & _
           "','" & SqlTexto(vventa.cliente_cuit) & _
           "','" & SqlTexto(vventa.cliente_tipo_doc) & _
           "','" & SqlTexto(vventa.Transporte) & _
           "','" & SqlTexto(vventa.cliente_tel_venta2) & _
           "','" & SqlTexto(vventa.cliente_MAIL) & _
           "','" & SqlTexto(vventa.cliente_CP) & _
           "', '" & SqlTexto(vventa.cliente_categoria) & _
           "' )"

            CMD.CommandText = sql2
            CMD.ExecuteNonQuery()


            ' History text: lventa's caption, the point of sale, the talonario through
            ' RELLENAR_CEROS at width 8, the internal number at width 10, the state and the
            ' entity.
            eventodesc = "Modificacion de " & lventa.Text & " | " & xpto_venta & "-" & RELLENAR_CEROS(CStr(vtalon_REMITO), 8) & _
                    " | NRO INT-" & RELLENAR_CEROS(vventa.factura_numero, 10) & _
                    " | Estado: " & vventa.estado_de_venta & " | Entidad #: " & vclass_login.ent_id

            ' The history row is written inside the transaction, so it disappears with a rollback.
            sql1 = "INSERT INTO factura_hist " & _
            "(fact_id, hst_user, hst_accion, ent_id) " & _
             " VALUES('" & vventa.factura_numero & _
             "', '" & vclass_login.NombreUsuario & _
             "','" & eventodesc & _
             "', " & vclass_login.ent_id & ")"

            CMD.CommandText = sql1
            CMD.ExecuteNonQuery()

            ' All detail rows are dropped and each grid row is inserted again, so removed rows
            ' vanish and quantities come only from the grid.
            sql3 = "DELETE FROM factura_detalle where fact_id='" & vVentaEDICION_ID & "' "

            CMD.CommandText = sql3
            CMD.ExecuteNonQuery()

            Dim xtipo As String

            ' For each grid row: look up the product, add to the internal-tax total, insert the
            ' detail, then move stock for non-budgets. Column 0 is the product id, 1 the
            ' description and 2 the quantity.
            For i1 As Integer = 0 To grilla.Rows.Count - 1
                tran_nro = CStr(grilla.Item(0, i1).Value)
                ' Loads rubro, marca, proveedor, unidad and subrubro into ventitms inside the
                ' transaction; the detail insert below reads them from there.
                ventitms.BUSCO_PRODUCTO_TRANSACTION(tran_nro, vclass_login.VPS_ID, tran)

                'acumulador para imp internos
                xtotimp = xtotimp + (grilla.Item(vcol_impint, i1).Value * grilla.Item(2, i1).Value)


                ' detalle de la factura
                SQL_FACTURA_DET = "INSERT INTO factura_detalle " & _
                      "(fact_id, prod_id, prod_desc,prod_cant,prod_preciou,prod_preciou_sin_iva,prod_iva_xcant, prod_precos, iva," & _
                      "serv_tipo, serv_modelo, serv_serie, serv_obs, es_servicio," & _
                      "rubro, marca, proveedor, vps_desc, unidad, prod_prov_id, subrubro, prod_impint,prod_att_id, att1, att1_desc, att2, att2_desc, descuento, cant_ponderada_unit, vps_id)  " & _
                      " " & _
                      "VALUES( '" & vventa.factura_numero & _
                      "'   ,'" + SqlTexto(tran_nro) + _
                      "','" + SqlTexto(grilla.Item(1, i1).Value) + _
                      "', '" & Convertir(CStr(grilla.Item(2, i1).Value)) & _
                      "', '" & Convertir(CStr(grilla.Item(3, i1).Value)) & _
                      "', '" & Convertir(CStr(grilla.Item(6, i1).Value)) & _
                      "' ,'" & Convertir(CStr(grilla.Item(5, i1).Value)) & _
                      "','" & Convertir(CStr(grilla.Item(7, i1).Value)) & _
                      "', '" & Convertir(CStr(grilla.Item(vcol_ivapro, i1).Value)) & _
                      "' ,'" + SqlTexto(grilla.Item(vcol_stipo, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_smodelo, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_sserie, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_sobs, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(16, i1).Value) + _
                      "', '" + SqlTexto(ventitms.rubro_desc_producto) + _
                      "', '" + SqlTexto(ventitms.marca_desc_producto) + _
                      "',  '" + SqlTexto(ventitms.proveedor_desc_producto) + _
                      "', '" + SqlTexto(vclass_login.VPS_DESC) + _
                      "', '" + SqlTexto(ventitms.unidad) + _
                      "', '" & ventitms.proveedor_id_producto & _
                      "', '" + SqlTexto(ventitms.subrubro_desc_producto) + _
                      "', '" & Convertir(CStr(grilla.Item(vcol_impint, i1).Value)) & _
                      "', '" & Convertir(CStr(grilla.Item(vcol_codatrib, i1).Value)) & _
                      "','" + SqlTexto(grilla.Item(vcol_att1, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_att1_desc, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_att2, i1).Value) + _
                      "','" + SqlTexto(grilla.Item(vcol_att2_desc, i1).Value) + _
                      "','" & Convertir(CStr(grilla.Item(vcol_descuento, i1).Value)) & _
                      "','" & Convertir(CStr(grilla.Item(vcol_cantponderada, i1).Value)) & _
                      "','" & vclass_login.VPS_ID & "' ) "

                CMD.CommandText = SQL_FACTURA_DET
                CMD.ExecuteNonQuery()

                ' A positive quantity is logged as a sale; zero or negative as a return.
                If grilla.Item(2, i1).Value > 0 Then
                    xtipo = "Venta de Producto (Modificacion)" & " " & eventomsg
                Else
                    xtipo = "Devolucion de Producto (Modificacion)"
                End If

                If vventa.venta_tipo <> "PRESUPUESTO" Then

                    eventodesc = xtipo & " INT Nro " & vventa.factura_numero.ToString

                    ' Stock changes by minus the quantity: a row of 3 sends -3, and a return row
                    ' of -2 sends +2.
                    actualizo = grilla.Item(2, i1).Value * -1


                    ' Passes the row's attribute code, product id, signed change, movement text
                    ' and invoice number, all within tran.
                    ALTERO_STOCK_PRODUCTO_O_Atributo(grilla.Item(vcol_codatrib, i1).Value, tran_nro, actualizo, eventodesc, vventa.factura_numero, tran)

                    ' Subproduct stock is touched only when sys_subprod is 1 and the product has
                    ' subproducts. The row's quantity is passed as is, not actualizo.
                    If My.Forms.inicioCentral.sys_subprod = 1 Then
                        If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(grilla.Item(0, i1).Value, tran) = True Then
                            QuitarSTOCK_SUBPRODUCTOS(grilla.Item(0, i1).Value, tran, grilla.Item(2, i1).Value, vventa.factura_numero, 0)
                        End If
                    End If
                End If
            Next i1
            ' Current-account sales other than credit notes get a DEUDA row for the whole total. A
            ' part paid now is recorded as a separate PAGO ADELANTO row, and the log at the end
            ' reports the balance as total minus advance, e.g. 1000 - 300 = 700.
            If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.venta_tipo <> "NOTA DE CREDITO" Then

                ' Veo si pago una parte | sino se inserta el total adeudado como deuda
                Dim vmonto_pago_adelanto As Double = 0.0

                Sql_cta_cte = " INSERT INTO cuenta_corriente " & _
                                   "(operacion,monto,cliente_id,fact_id,fecha, negocio, ent_id) " & _
                                  "VALUES ('DEUDA','" + _
                                   Convertir(CStr(vventa.total_venta)) + "','" + vventa.cliente_id_venta + _
                                  "','" + vventa.factura_numero + "','" & _
                                  Format(xfecha_hora, "yyyy-MM-dd HH:mm:ss") & "','" & _
                                  My.Forms.inicioCentral.sys_negocio & "', '" & _
                                  vclass_login.ent_id & "') "

                CMD.CommandText = Sql_cta_cte
                CMD.ExecuteNonQuery()
                ' An advance writes three linked rows: the PAGO ADELANTO entry, its link to this
                ' invoice in cuenta_corriente_clie_rem, and a cash payment line in
                ' cuenta_corriente_clie_fp.
                If vventa.abona_ctacte_monto > 0.0 Then
                    ' inserto el adelanto
                    eventodesc = "Se recibio el importe como adelanto en el remito " & vventa.factura_numero.ToString

                    xrec_change = " INSERT INTO cuenta_corriente " & _
                            "(operacion,monto,cliente_id,fact_id,fecha,comision_vendedor, negocio,efectivo, obs, caja, ent_id) " & _
                            "VALUES ('PAGO ADELANTO','" + _
                            Convertir(vventa.abona_ctacte_monto) + "','" + vventa.cliente_id_venta + _
                            "','" + vventa.factura_numero + "','" & _
                            Format(xfecha_hora, "yyyy-MM-dd HH:mm:ss") & _
                            "','SI','" & _
                            My.Forms.inicioCentral.sys_negocio & "','" & _
                Convertir(vventa.abona_ctacte_monto) & "', '" & _
                eventodesc & "', 'SI' ,'" & _
                vclass_login.ent_id & "') "

                    CMD.CommandText = xrec_change
                    CMD.ExecuteNonQuery()

                    ' Read right after the PAGO ADELANTO insert on the same transaction and before
                    ' any other insert, so the two rows below take that entry's ccid.
                    xccid = LastInsertID(tran)

                    sql1 = " INSERT INTO cuenta_corriente_clie_rem " & _
                                 "(ccid, fact_id, importe_rem) " & _
                                " VALUES ('" & CStr(xccid) & "','" & vventa.factura_numero & "','" & _
                                Convertir(vventa.abona_ctacte_monto) & "') "

                    CMD.CommandText = sql1
                    CMD.ExecuteNonQuery()

                    ' ARMO INSERT DE FORMA DE PAGO DE ADELANTO
                    sql1 = " INSERT INTO cuenta_corriente_clie_fp " & _
                                 "(ccid, forma_pago, detalle, transaccion, importe) " & _
                                " VALUES ('" & CStr(xccid) & "','EFECTIVO','" & _
                                 eventodesc & "','','" & _
                                 Convertir(vventa.abona_ctacte_monto) & "') "

                    CMD.CommandText = sql1
                    CMD.ExecuteNonQuery()

                End If


            End If

            ' Internal taxes are stored only when the total is non-zero. The header is already
            ' inserted, so it is updated here, and vventa keeps the same total.
            If xtotimp <> 0 Then
                vventa.venta_total_imp_interno = xtotimp

                vsql_imp_int = "UPDATE factura set imp_int_tot = '" & Convertir(CStr(xtotimp)) & "' WHERE fact_id = '" & vventa.factura_numero & "'"
                CMD.CommandText = vsql_imp_int
                CMD.ExecuteNonQuery()
            End If


            ' Logging, the disposal of wOptica and the print setup below run after Commit, outside
            ' the transaction.
            tran.Commit()


            eventodesc = "Modificacion Venta: " & vventa.factura_numero & _
                                       " | Monto $ " & vventa.total_venta().ToString & _
                                        " | FormaPago " & vventa.forma_de_pago.ToString & _
                                        " | Cliente: " & vventa.cliente_id_venta & "  " & _
                                        vventa.cliente_desc_venta & " | Entidad: " & _
                                        vclass_login.ent_descrip

            ' The logged query is the header INSERT, not the whole set of statements.
            CargoEventoLogQuery("Venta", eventodesc, SQL_FACTURA_CAB)

            ' Same condition as the account block above; the logged amount is total minus the
            ' advance paid.
            If vventa.forma_de_pago = "CUENTA CORRIENTE" And vventa.venta_tipo <> "NOTA DE CREDITO" Then
                eventodesc = "Cuenta Corriente de factura nro: " & vventa.factura_numero & _
                                               " | Monto a cuenta $ " & (vventa.total_venta - vventa.abona_ctacte_monto).ToString

                CargoEventoLogQuery("Cta Cte Cliente - Alta", eventodesc, Sql_cta_cte)
            End If

            ' Se lleva las obs de Optica Anses
            wOptica.Dispose()
            ' Printing setup runs only once the edit is committed and logged.
            VerificoConfiguracionImpresionVenta()
        Catch ex As Exception
            ' Any failure in the steps above lands here. The inner Try discards errors from
            ' Rollback, so this message is the only report.
            MsgBox("Se produjo el siguiente error: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, vsistema_nombre)
            Try
                tran.Rollback()

            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' A closed connection is reopened before Cerrar_Venta_Completa runs.
    ''' </summary>
    Private Sub bcerrar_Click(sender As System.Object, e As System.EventArgs) Handles bcerrar.Click
        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If

        Cerrar_Venta_Completa()
    End Sub
End Class

' Saves a new sale from this form as a single ODBC transaction. It writes a factura header, a
' client snapshot, two history rows, one factura_detalle row per grid line, optional optical data,
' current-account movements and the internal-tax total. INGRESO_NUEVA_VENTA drives the whole flow,
' reading the sale from vventa, the lines from grilla and the optical fields from wOptica.
' ParametroTexto binds text values as positional parameters on the one shared command. The id of
' the new factura row becomes the fact_id of every child row, so the header must be inserted
' first. Logging, the optical report and the print check run only after the commit.
Imports System.Data.Odbc
Imports System.Drawing.Printing

Partial Public Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every statement runs on the same command and transaction, so either all rows of the sale are
    ''' stored or, on any exception, the transaction is rolled back. The caller must fill vventa and
    ''' grilla before calling; nothing is returned, and errors are shown in a message box instead of
    ''' being raised.
    ''' </summary>
    Private Sub INGRESO_NUEVA_VENTA()

        ' One command object is reused for every statement. Its Parameters collection is cleared
        ' before each statement is built, because the ODBC placeholders are positional.
        Dim NRO_COMANDO As New OdbcCommand
        Dim SQLRemitos_fp As String


        Dim SQL As String
        Dim SQL_ctacte As String
        Dim SQLFactura As String
        Dim SQLFactura_det_frame As String
        Dim OdbTRN As OdbcTransaction
        Dim sql_accion As String

        Dim vicc_id As String
        Dim sfecha_caduca As String
        Dim vpunto_venta_facutracion As String

        ' Talonario number for this document type. It is stored in fact_talonario and quoted in
        ' the history text.
        Dim iirw As Long = 0

        ' The returned text is placed in the VALUES list as-is, with no added quotes, so it must
        ' already be a valid SQL value.
        sfecha_caduca = calculo_fecha_caduca()
        sql_accion = ""
        vpunto_venta_facutracion = ""

        Dim dbl_vdetv As Double = 0.0
        Dim dbl_total_impinterno As Double = 0.0
        Dim vc_stock As Double = 0.0
        Dim diabolico1 As String = ""
        Dim clase_producto As New Productos_CLASS
        Dim fecha_hoy As Date
        Dim vcoeficiente_imp_int As Double
        ' A single server timestamp is taken once, so fact_fecha, fec_presup and the
        ' current-account rows all carry the same moment.
        fecha_hoy = Fecha_Servidor()

        ' BeginTransaction needs an open connection, so a closed one is reopened first. Only the
        ' Closed state is checked here.
        If CONN.State = ConnectionState.Closed Then
            NofiticacionReconexion()
            CrearConexion()
        End If
        SQL = ""
        NRO_COMANDO.Connection = CONN
        ' The transaction starts before the Try, so a failure to begin it is not caught by the
        ' handler below.
        OdbTRN = CONN.BeginTransaction()
        Try

            NRO_COMANDO.Connection = CONN ' RUTINA DE INGRESO DE NUEVA VENTA 
            NRO_COMANDO.Transaction = OdbTRN
            ' Obtained inside the transaction, before the header insert that stores it.
            iirw = NumeracionTalonario(lventa.Text, OdbTRN)


            ' Both branches of this IIf yield "SI", so comision_vendedor is "SI" for every sale
            ' type except PRESUPUESTO, which gets an empty string.
            Dim strpago_syncro As String = IIf(vventa.forma_de_pago <> "CUENTA CORRIENTE", "SI", "SI")
            If vventa.venta_tipo = "PRESUPUESTO" Then
                strpago_syncro = ""
            End If

            ' A quote is stored as Finalizado from the start. Both the header and the history text
            ' below use that state.
            If vventa.venta_tipo = "PRESUPUESTO" Then vventa.estado_de_venta = "Finalizado" 'forzamos en presupuesto se cierre una vez creado....

            ' The point of sale depends on the sale type. It is stored in pto_venta and shown in
            ' the history text.
            vpunto_venta_facutracion = RECUPERO_PUNTO_VENTA_SEGUN_TIPO(vventa.venta_tipo)

            NRO_COMANDO.Parameters.Clear()
            ' Numbers go through Convertir and are embedded in quotes, while text goes through
            ' ParametroTexto. Because VB evaluates the concatenation left to right, the parameters
            ' are added in the same order as the "?" marks appear, which ODBC requires. The
            ' literal 0 fills fact_cuotas.
            SQLFactura = "INSERT INTO factura " & _
            "(ent_id, " & _
            "fact_fecha," & _
            "fact_total," & _
            "fact_subtotal," & _
            "fact_items," & _
            "fact_desc," & _
            "fact_costo," & _
            "fact_iva," & _
            "fact_recargo," & _
            "fact_fpago," & _
            "fact_fpago_det," & _
            "fact_cuotas," & _
            "fact_envio," & _
            "fact_estado," & _
            "fact_responsable," & _
            "fact_host, " & _
            "fact_ctacte, " & _
            "fact_tipo," & _
            "fact_vendedor," & _
            "fact_talonario, " & _
            "comision_vendedor, " & _
            "fact_obs, " & _
            "fecha_caduca, " & _
            "negocio," & _
            "postnet, " & _
            "tarjeta," & _
            "combinado_efe," & _
            "combinado_tar, " & _
            "iva0, " & _
            "iva10, " & _
            "iva21, " & _
            "iva27, " & _
            "pto_venta, " & _
            "lista_precio, " & _
            "abona_con) " & _
            " VALUES(" & _
            vclass_login.ent_id & " , '" & _
            Format(fecha_hoy, "yyyy-MM-dd HH:mm:ss") & "','" & _
            Convertir(vventa.total_venta()) & "','" & _
            Convertir(vventa.subtotal_venta) & "','" & _
            Convertir(vventa.cantitems_venta) & "','" & _
            Convertir(vventa.descuentos_porc) & "','" & _
            Convertir(vventa.total_costo) & "','" & _
            Convertir(vventa.total_iva_venta) & "','" & _
            Convertir(vventa.intereses_porc) & "'," & _
            ParametroTexto(NRO_COMANDO, vventa.forma_de_pago) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.forma_de_pago_det) & ",0," & _
            ParametroTexto(NRO_COMANDO, vventa.entrega_forma_venta) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.estado_de_venta) & "," & _
            ParametroTexto(NRO_COMANDO, vclass_login.NombreUsuario) & "," & _
            ParametroTexto(NRO_COMANDO, vclass_login.HostUsuario) & ",'" & _
            Convertir(vventa.abona_ctacte_monto) & "'," & _
            ParametroTexto(NRO_COMANDO, vventa.venta_tipo) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.Vendedor) & ",'" & _
            CStr(iirw) & "'," & _
            ParametroTexto(NRO_COMANDO, strpago_syncro) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.Observacion) & ", " & _
            sfecha_caduca & ", " & _
            ParametroTexto(NRO_COMANDO, inicioCentral.sys_negocio) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.POSTNET) & ", " & _
            ParametroTexto(NRO_COMANDO, vventa.tarjeta) & ",'" & _
            Convertir(vventa.combinado_efectivo) & "','" & _
            Convertir(vventa.combinado_tarjeta) & "', '" & _
            Convertir(vventa.venta_IVA0) & "', '" & _
            Convertir(vventa.venta_IVA10) & "', '" & _
            Convertir(vventa.venta_IVA21) & "', '" & _
            Convertir(vventa.venta_IVA27) & "', " & _
            ParametroTexto(NRO_COMANDO, vpunto_venta_facutracion) & ", " & _
            ParametroTexto(NRO_COMANDO, vlista_precio) & ", '" & _
            Convertir(vventa.abona_con) & "' )"

            ' SQL keeps the header statement (with "?" marks, not values) and is later passed to
            ' the event log, because SQLFactura is reused for the next inserts.
            SQL = SQLFactura
            NRO_COMANDO.CommandText = SQLFactura
            NRO_COMANDO.ExecuteNonQuery()

            ' This id is taken right after the header insert and on the same transaction. It is
            ' used as fact_id in every later row, so no other insert may run before it.
            vventa.factura_numero = LastInsertID(OdbTRN) 'RECUPERO ID MAXIMO DE ESTA VENTA
            NRO_COMANDO.Parameters.Clear()
            ' Copies the client's current data into the sale, so the document keeps the values in
            ' force when it was made.
            SQLFactura = "INSERT INTO factura_cliente " & _
            "(fact_id, " & _
            "clie_id, " & _
            "clie_nomyape, " & _
            "clie_direccion, " & _
            "clie_telefono," & _
            "clie_localidad,clie_iva,clie_cuit," & _
            " clie_tipo_doc,clie_transport,clie_telefono2," & _
            " clie_mail, clie_cp, clie_cat) " & _
            " VALUES('" & vventa.factura_numero & "', " & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_id_venta) & ", " & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_desc_venta) & ", " & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_dir_venta) & ", " & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_tel_venta) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_loc_venta) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_iva_venta) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_cuit) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_tipo_doc) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.Transporte) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_tel_venta2) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_MAIL) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_CP) & "," & _
            ParametroTexto(NRO_COMANDO, vventa.cliente_categoria) & ")"

            NRO_COMANDO.CommandText = SQLFactura
            NRO_COMANDO.ExecuteNonQuery()

            If vventa.venta_tipo = "PRESUPUESTO" Then
                NRO_COMANDO.Parameters.Clear()
                ' Quotes also get a date-only fec_presup, written as a second statement once the
                ' header id is known.
                NRO_COMANDO.CommandText = "UPDATE factura set fec_presup = '" & Format(fecha_hoy, "yyyy-MM-dd") & "' WHERE fact_id = '" & vventa.factura_numero & "'"
                NRO_COMANDO.ExecuteNonQuery()
            End If

            ' Builds the readable history line from the document label, the point of sale, the
            ' talonario number, the internal id, the state and the entity. RELLENAR_CEROS is given
            ' widths 8 and 10 for the two numbers.
            SQLRemitos_fp = "Alta de " & lventa.Text & " | " & vpunto_venta_facutracion &
                        "-" & RELLENAR_CEROS(iirw, 8) &
                                " | NRO INT-" & RELLENAR_CEROS(vventa.factura_numero, 10) &
                                 " | Estado: " & vventa.estado_de_venta &
                                  " | Entidad #: " & CStr(vclass_login.ent_id)
            ''ACA SE GUARDO POR EVENTO "ALTA DE UN REMITO" REGISTRO EN EL HISTORIAL DE LA ENTIDAD
            NRO_COMANDO.Parameters.Clear()
            ' First history row, recording the creation of the document.
            SQLFactura = "INSERT INTO factura_hist " & _
            "(fact_id, " & _
            "hst_user, " & _
            "hst_accion, " & _
            "ent_id) " & _
            " VALUES('" & vventa.factura_numero & "', " & _
            ParametroTexto(NRO_COMANDO, vclass_login.NombreUsuario) & "," & _
            ParametroTexto(NRO_COMANDO, SQLRemitos_fp) & ", " & vclass_login.ent_id & ")"
            NRO_COMANDO.CommandText = SQLFactura
            NRO_COMANDO.ExecuteNonQuery()

            ' Text for the second history row. It uses the vendor assigned to the client and the
            ' label shown in llistas, not vlista_precio.
            Dim cmp_detall As String = "Vendedor Asignado: " & vventa.cliente_vendedor_venta & _
                                            " | Lista de Precio: " & llistas.Text

            ''ACA SE GUARDO POR EVENTO "Vendedor Asignado al Presupuesto" REGISTRO EN EL HISTORIAL DE LA ENTIDAD
            NRO_COMANDO.Parameters.Clear()
            ' Second history row, recording the vendor and price list in use.
            SQLFactura = "INSERT INTO factura_hist " & _
            "(fact_id, " & _
            "hst_user, " & _
            "hst_accion, " & _
            "ent_id) " & _
            " VALUES('" & vventa.factura_numero & "', " & _
            ParametroTexto(NRO_COMANDO, vclass_login.NombreUsuario) & "," & _
            ParametroTexto(NRO_COMANDO, cmp_detall) & ", " & vclass_login.ent_id & ")"
            NRO_COMANDO.CommandText = SQLFactura
            NRO_COMANDO.ExecuteNonQuery()

            Dim info As String
            Dim i As Integer
            ' One detail row is written per grid line. Column 0 holds the product id, column 1 the
            ' description and column 2 the quantity; the other columns are reached through the
            ' vcol_ indexes.
            For i = 0 To grilla.Rows.Count - 1
                diabolico1 = grilla.Item(0, i).Value
                ' Loads the product's rubro, brand, supplier, unit and subrubro into
                ' clase_producto. This must run before the insert, which reads those properties
                ' for the current row.
                clase_producto.BUSCO_PRODUCTO_TRANSACTION(diabolico1, vclass_login.VPS_ID, OdbTRN)
                ' Internal tax for the line is the per-unit tax times the quantity. For example,
                ' 12.5 with quantity 3 adds 37.5, while a return with quantity -2 subtracts 25
                ' from the running total.
                dbl_vdetv = grilla.Item(vcol_impint, i).Value * grilla.Item(2, i).Value
                dbl_total_impinterno += dbl_vdetv
                NRO_COMANDO.Parameters.Clear()
                ' Mixes grid values with the product data just loaded and the login's VPS.
                ' Parameters were cleared on the line above, so this row's "?" marks start from
                ' the first parameter again.
                info = "INSERT INTO factura_detalle " & _
                "(fact_id, " & _
                "prod_id, " & _
                "prod_desc," & _
                "prod_cant," & _
                "prod_preciou," & _
                "prod_preciou_sin_iva," & _
                "prod_iva_xcant, " & _
                "prod_precos, " & _
                "iva," & _
                "serv_tipo, " & _
                "serv_modelo, " & _
                "serv_serie, " & _
                "serv_obs, " & _
                "es_servicio," & _
                "rubro, " & _
                "marca, " & _
                "proveedor, " & _
                "vps_desc, " & _
                "unidad, " & _
                "prod_prov_id, " & _
                "subrubro, " & _
                "prod_impint," & _
                "prod_att_id, " & _
                "att1, " & _
                "att1_desc, " & _
                "att2, " & _
                "att2_desc, " & _
                "descuento," & _
                "cant_ponderada_unit, " & _
                "vps_id) " & _
                "  VALUES( '" & vventa.factura_numero & _
                "'   ," & ParametroTexto(NRO_COMANDO, diabolico1) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(1, i).Value) & ", '" & _
                Convertir(grilla.Item(2, i).Value) & "', '" & _
                Convertir(grilla.Item(3, i).Value) & "', '" & _
                Convertir(grilla.Item(6, i).Value) & "' ,'" & _
                Convertir(grilla.Item(5, i).Value) & "','" & _
                Convertir(grilla.Item(7, i).Value) & "', '" & _
                Convertir(grilla.Item(vcol_ivapro, i).Value) & _
                "' ," & ParametroTexto(NRO_COMANDO, grilla.Item(vcol_stipo, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_smodelo, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_sserie, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_sobs, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(16, i).Value) & ", " & _
                ParametroTexto(NRO_COMANDO, clase_producto.rubro_desc_producto) & ", " & _
                ParametroTexto(NRO_COMANDO, clase_producto.marca_desc_producto) & ",  " & _
                ParametroTexto(NRO_COMANDO, clase_producto.proveedor_desc_producto) & ", " & _
                ParametroTexto(NRO_COMANDO, vclass_login.VPS_DESC) & ", " & _
                ParametroTexto(NRO_COMANDO, clase_producto.unidad) & ", " & _
                ParametroTexto(NRO_COMANDO, clase_producto.proveedor_id_producto) & ", " & ParametroTexto(NRO_COMANDO, clase_producto.subrubro_desc_producto) & ", '" & _
                Convertir(grilla.Item(vcol_impint, i).Value) & "', '" & _
                Convertir(grilla.Item(vcol_codatrib, i).Value) & _
                "'," & ParametroTexto(NRO_COMANDO, grilla.Item(vcol_att1, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_att1_desc, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_att2, i).Value) & "," & _
                ParametroTexto(NRO_COMANDO, grilla.Item(vcol_att2_desc, i).Value) & ",'" & _
                Convertir(grilla.Item(vcol_descuento, i).Value) & "','" & _
                Convertir(grilla.Item(vcol_cantponderada, i).Value) & "','" & _
                vclass_login.VPS_ID & "' ) "

                NRO_COMANDO.CommandText = info
                NRO_COMANDO.ExecuteNonQuery()

                ' The sign of the quantity sets the movement label, and a quantity of 0 is
                ' labelled as a return.
                If grilla.Item(2, i).Value > 0 Then
                    SQLFactura_det_frame = "Venta de Producto"
                Else
                    SQLFactura_det_frame = "Devolucion de Producto"
                End If

                ' Quotes and credit notes never touch stock. VB's And evaluates both comparisons,
                ' which is harmless here.
                If vventa.venta_tipo <> "PRESUPUESTO" And vventa.venta_tipo <> "NOTA DE CREDITO" Then

                    sql_accion = SQLFactura_det_frame & " INT Nro " + CStr(vventa.factura_numero)
                    ' Stock moves against the quantity. Selling 3 passes -3, and a return of -2
                    ' passes +2.
                    vc_stock = grilla.Item(2, i).Value * -1
                    ALTERO_STOCK_PRODUCTO_O_Atributo(CDbl(grilla.Item(vcol_codatrib, i).Value), diabolico1, vc_stock, sql_accion, vventa.factura_numero, OdbTRN)
                    ' Subproducts are checked only when the system flag is 1, and they receive the
                    ' original quantity, not the negated one.
                    If inicioCentral.sys_subprod = 1 Then 'Solo aca consulto de nuevo el subprod
                        If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(grilla.Item(0, i).Value, OdbTRN) Then 'DESCUENTA EL STOCK DEL PRODUCTO
                            QuitarSTOCK_SUBPRODUCTOS(grilla.Item(0, i).Value, OdbTRN, grilla.Item(2, i).Value, vventa.factura_numero, 0)
                        End If
                    End If
                End If
            Next

            ''GUARDAMOS EL DETALLE DEL PRODUCTO INGRESADO
            If wOptica.vCargaModuloOptica Then
                ' Optical data is saved only when the optical module was loaded for this sale. Its
                ' prices and deposit go through Convertir, and fec_receta is stored as a date
                ' only.
                NRO_COMANDO.Parameters.Clear()
                Dim sSQLDatosOptica As String = "   INSERT INTO factura_optica " & _
                                         "( fact_id, " & _
                                         " le_od_esf, " & _
                                         " le_od_cil, " & _
                                         " le_od_en, " & _
                                         " le_od_dnp, " & _
                                         " le_oi_esf, " & _
                                         " le_oi_cil, " & _
                                         " le_oi_en, " & _
                                         " le_oi_dnp, " & _
                                         " le_cristal, " & _
                                         " le_armazon, " & _
                                         " le_cristal_pre, " & _
                                         " le_armazon_pre, " & _
                                         " " & _
                                         " ce_od_esf, " & _
                                         " ce_od_cil, " & _
                                         " ce_od_en, " & _
                                         " ce_od_dnp, " & _
                                         " ce_oi_esf, " & _
                                         " ce_oi_cil, " & _
                                         " ce_oi_en, " & _
                                         " ce_oi_dnp, " & _
                                         " ce_cristal, " & _
                                         " ce_armazon, " & _
                                         " ce_cristal_pre, " & _
                                         " ce_armazon_pre, " & _
                                         " " & _
                                         " doc_receta, " & _
                                         " osocial, " & _
                                         " obs, " & _
                                         " fec_receta, senia ) " & _
                                         "   VALUES( '" & vventa.factura_numero & "'   ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_od_esf.Text) & " ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_od_cil.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_od_en.Text) & " ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_od_dnp.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_oi_esf.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_oi_cil.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_oi_en.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_oi_dnp.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_cristal.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tle_armazon.Text) & ",'" & _
                                         "" & Convertir(wOptica.tle_cristal_pre.Text) & "','" & _
                                         "" & Convertir(wOptica.tle_armazon_pre.Text) & "'," & _
                                         "            " & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_od_esf.Text) & " ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_od_cil.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_od_en.Text) & " ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_od_dnp.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_oi_esf.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_oi_cil.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_oi_en.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_oi_dnp.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_cristal.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tce_armazon.Text) & ",'" & _
                                         "" & Convertir(wOptica.tce_cristal_pre.Text) & "','" & _
                                         "" & Convertir(wOptica.tce_armazon_pre.Text) & "'   " & _
                                         "   ,             " & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tdoc_receta.Text) & "," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tosocial.Text) & " ," & _
                                         "" & ParametroTexto(NRO_COMANDO, wOptica.tobs.Text) & " ,'" & _
                                         "" & Format(wOptica.tfec_receta.Value, "yyyy-MM-dd") & "','" & _
                                         "" & Convertir(wOptica.tseña.Text) & "' ) "
                NRO_COMANDO.CommandText = sSQLDatosOptica
                NRO_COMANDO.ExecuteNonQuery()
            End If

            ''CHEQUEOS E INICIO LA INGRESION A CTA CTE
            If vventa.forma_de_pago = "CUENTA CORRIENTE" And Not vventa.venta_tipo = "NOTA DE CREDITO" Then
                Dim sdetalle_Comp As String
                Dim SQL_ctacte_adelanto As String
                vcoeficiente_imp_int = 0
                NRO_COMANDO.Parameters.Clear()
                ' The debt row is linked to the sale through fact_id and dated with the same
                ' server timestamp.
                SQL_ctacte = " INSERT INTO cuenta_corriente " & _
                            "(operacion," & _
                            "monto," & _
                            "cliente_id," & _
                            "fact_id," & _
                            "fecha, " & _
                            "negocio, " & _
                            "ent_id) " & _
                         "VALUES ('DEUDA','" & _
                            Convertir(vventa.total_venta()) & "'," & _
                            ParametroTexto(NRO_COMANDO, vventa.cliente_id_venta) & ",'" & _
                            vventa.factura_numero & "','" & _
                            Format(fecha_hoy, "yyyy-MM-dd HH:mm:ss") & "'," & _
                            ParametroTexto(NRO_COMANDO, inicioCentral.sys_negocio) & ", '" & _
                           vclass_login.ent_id & "') "
                NRO_COMANDO.CommandText = SQL_ctacte
                NRO_COMANDO.ExecuteNonQuery()

                ' CDbl throws if the amount text is not numeric, and that throw rolls back the
                ' whole sale. A deposit of 0 writes no payment rows.
                If CDbl(vventa.abona_ctacte_monto) > 0 Then
                    sdetalle_Comp = "Se recibio el importe como adelanto en el remito " + CStr(vventa.factura_numero)

                    NRO_COMANDO.Parameters.Clear()
                    ' The deposit is recorded as a separate PAGO ADELANTO movement paid in cash.
                    ' For example, a total of 1000 with 300 paid gives a DEUDA of 1000 and a
                    ' payment of 300.
                    SQL_ctacte_adelanto = " INSERT INTO cuenta_corriente " & _
                           "(operacion," & _
                           "monto," & _
                           "cliente_id," & _
                           "fact_id," & _
                           "fecha,comision_vendedor, " & _
                           "negocio,efectivo, obs, caja, ent_id) " & _
                    "VALUES ('PAGO ADELANTO','" & _
                       Convertir(vventa.abona_ctacte_monto) & "'," & _
                       ParametroTexto(NRO_COMANDO, vventa.cliente_id_venta) & ",'" & _
                       vventa.factura_numero & "','" & _
                       Format(fecha_hoy, "yyyy-MM-dd HH:mm:ss") & "','SI'," & _
                        ParametroTexto(NRO_COMANDO, inicioCentral.sys_negocio) & ",'" & _
                        Convertir(vventa.abona_ctacte_monto) & "', " & _
                        ParametroTexto(NRO_COMANDO, sdetalle_Comp) & ", 'SI' , '" & _
                        vclass_login.ent_id & "') "
                    NRO_COMANDO.CommandText = SQL_ctacte_adelanto
                    NRO_COMANDO.ExecuteNonQuery()
                    ' Id of the payment row just inserted. It links the two rows below to that
                    ' payment through ccid.
                    vicc_id = LastInsertID(OdbTRN)

                    NRO_COMANDO.Parameters.Clear()
                    ' Ties the payment to this sale and the amount applied to it.
                    SQLRemitos_fp = " INSERT INTO cuenta_corriente_clie_rem " & _
                                                "(ccid, " & _
                                                "fact_id, " & _
                                                "importe_rem) " & _
                                         " VALUES ('" & _
                                            CStr(vicc_id) & "','" & _
                                            vventa.factura_numero & "','" & _
                                            Convertir(vventa.abona_ctacte_monto) & "') "

                    NRO_COMANDO.CommandText = SQLRemitos_fp
                    NRO_COMANDO.ExecuteNonQuery()

                    NRO_COMANDO.Parameters.Clear()
                    ' Records the payment method for the deposit, always EFECTIVO, with an empty
                    ' transaccion.
                    SQLRemitos_fp = " INSERT INTO cuenta_corriente_clie_fp " & _
                                    "(ccid, " & _
                                    "forma_pago, " & _
                                    "detalle, " & _
                                    "transaccion, " & _
                                    "importe) " & _
                             " VALUES ('" & _
                                CStr(vicc_id) & "','EFECTIVO'," & _
                                ParametroTexto(NRO_COMANDO, sdetalle_Comp) & ",'','" & _
                                Convertir(vventa.abona_ctacte_monto) & "') "

                    NRO_COMANDO.CommandText = SQLRemitos_fp
                    NRO_COMANDO.ExecuteNonQuery()

                End If

            End If

            ' imp_int_tot and vventa.venta_total_imp_interno are written only when the summed tax
            ' is non-zero. Otherwise the vventa property keeps whatever value it had before.
            If dbl_total_impinterno <> 0 Then
                vventa.venta_total_imp_interno = dbl_total_impinterno

                NRO_COMANDO.Parameters.Clear()
                NRO_COMANDO.CommandText = "UPDATE factura set imp_int_tot = '" & Convertir(dbl_total_impinterno) & "' WHERE fact_id = '" & vventa.factura_numero & "'"
                NRO_COMANDO.ExecuteNonQuery()
            End If


            ' Everything above becomes permanent here. Any later exception still reaches the
            ' Catch, where Rollback on a committed transaction throws and is swallowed.
            OdbTRN.Commit()

            sql_accion = "Nueva Venta: " + vventa.factura_numero + " | Monto $ " + vventa.total_venta().ToString + " | FormaPago " + vventa.forma_de_pago.ToString + " | Cliente: " + vventa.cliente_id_venta + "  " + vventa.cliente_desc_venta + " | Entidad: " + vclass_login.ent_descrip

            ' Logged after the commit with the header statement kept in SQL.
            CargoEventoLogQuery("Venta", sql_accion, SQL)

            If vventa.forma_de_pago = "CUENTA CORRIENTE" And Not vventa.venta_tipo = "NOTA DE CREDITO" Then
                ' The logged amount on account is the total minus the deposit; with 1000 and 300
                ' it shows 700.
                sql_accion = "Cuenta Corriente de factura nro: " & vventa.factura_numero & " | Monto a cuenta $ " & (vventa.total_venta() - CDbl(vventa.abona_ctacte_monto)).ToString
                CargoEventoLogQuery("Cta Cte Cliente - Alta", sql_accion, SQL_ctacte)
            End If


            ' The optical report is shown only when printing was ticked and the module is loaded,
            ' filtered by the new fact_id.
            If wOptica.opcionIMPRIMIR.Checked And wOptica.vCargaModuloOptica Then
                CrystalReport.AbroReporte_OPTICA("SELECT * FROM view_optica_det WHERE fact_id= '" & vventa.factura_numero & "' ")
                CrystalReport.Show()
            End If
            ' The optical form is disposed after every successful save, including when the module
            ' was not loaded. The error path does not reach this line.
            wOptica.Dispose()

            VerificoConfiguracionImpresionVenta()
        Catch EX As Exception
            ' The error message is shown before the rollback is attempted. Any rollback failure is
            ' ignored by the empty Catch.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & EX.Message, MsgBoxStyle.Critical, vsistema_nombre)

            Try
                OdbTRN.Rollback()
            Catch
            End Try

        End Try
    End Sub

    ''' <summary>
    ''' Adds a VarChar parameter and returns "?" so the caller can splice the placeholder into its
    ''' SQL. Convert.ToString turns Nothing and DBNull into an empty string, so empty grid cells are
    ''' stored as empty text, not NULL. The call order must match the placeholder order.
    ''' </summary>
    Private Function ParametroTexto(ByVal cmd As OdbcCommand, ByVal valor As Object) As String
        cmd.Parameters.Add("?", OdbcType.VarChar).Value = Convert.ToString(valor)
        Return "?"
    End Function

End Class

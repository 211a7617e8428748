' Holds one sale (factura) and its customer in memory, loads it from the factura and
' factura_cliente tables, and moves stock when a sale is returned or its state changes. The
' constructor fills every field through inicializo. buscarUnaVenta then overwrites the fields from
' the database, and the properties expose them, many typed as String over Double fields. The
' *_CALC members derive the total and the per-rate tax bases from the subtotal and the
' interest-minus-discount percentage through Porcentaje, and total_iva_venta extracts the tax
' those bases contain. Devolucion_Stock and Reintegro_Stock need venta_numero set first; each
' reads the sale's detail rows, adjusts each product and its subproducts in one transaction on
' CONN, and writes a factura_hist row.
Imports System.Data.Odbc

''' <summary>
''' Each instance keeps its own fields, but defaults and every database call rely on module-level
''' members used here without qualification: vclass_login, inicioCentral, CONN, CONN_PROCESO and
''' CONN_STRING.
''' </summary>
Public Class VENTAS_Class
    ''' <summary>
    ''' Resets every sale and customer field to the defaults of a blank cash sale to a final
    ''' consumer, so the instance can be reused for the next sale. The seller and host come from the
    ''' logged-in user, and the sale type and state come from inicioCentral. The fiscal number and
    ''' fiscal date are not touched, so they keep whatever an earlier buscarUnaVenta left.
    ''' </summary>
    Public Sub inicializo()
        venta_fecha = Now
        venta_numero = 0
        venta_vendedor_id = vclass_login.IdUsuario
        venta_vendedor = vclass_login.DatosUsuario
        venta_host = vclass_login.HostUsuario

        venta_fecha_presup = ""
        alicuota21 = 0
        alicuota27 = 0
        alicuota10 = 0
        alicuota0 = 0
        venta_TALONARIO = 0
        ' The price list is kept as text; "1" is the same fallback buscarUnaVenta uses when a
        ' stored sale has an empty lista_precio.
        vListaPrecioUtilizada = "1"
        venta_total = 0
        venta_subtotal = 0
        venta_total_iva = 0
        venta_cant_items = 0
        venta_forma_pago = "EFECTIVO"
        venta_forma_pago_det = ""
        venta_descuentos = 0
        venta_intereses = 0
        venta_precio_costo = 0
        venta_combinado_efe = 0
        venta_combinado_tar = 0
        vventa_POSTNET = ""
        venta_tarjeta = ""
        ' 'NO' lets Devolucion_Stock run; that method exits at once while this flag is 'SI'.
        venta_devol_stock = "NO"
        venta_responsable = ""
        venta_cliente_importe_max_cta = 0
        venta_imp_int = 0


        ' These customer defaults match the ones InicializoCliente writes. That method resets the
        ' customer without touching the sale totals.
        venta_cliente_desc = "Consumidor Final"
        venta_cliente_id = 0
        venta_entrega_forma = "Retira en Comercio"
        venta_cliente_dir = "s/d"
        venta_cliente_tel = ""
        venta_cliente_tel2 = ""
        venta_cliente_localidad = ""
        venta_cliente_iva = "Consumidor Final"
        venta_cliente_vendedor = vclass_login.DatosUsuario
        ' The starting sale type and state come from defaults held in inicioCentral, not from
        ' constants in this class.
        venta_tipo_venta = inicioCentral.ven_tipo
        venta_cliente_cp = ""
        venta_cliente_mail = ""
        venta_cliente_categoria = ""
        venta_estado = inicioCentral.ven_est_def
        venta_cliente_lista_precio = "Lista 1"
        venta_total_ctacte = 0
        venta_cliente_cuit = ""
        venta_cliente_tipo_doc = ""
        venta_cliente_hab_cta = True
        venta_Observacion = ""
        venta_cliente_transp = ""
        venta_CAE_venc = ""
        venta_CAE = ""
        venta_CAE_pto = ""
        vAbonaCon = 0
        vVuelto = 0


    End Sub
    Public Sub buscarUnaVenta(ByVal unaVenta_id As Double)
        Dim venta_cmd As OdbcCommand
        Dim venta_dr As OdbcDataReader
        Dim unaSQL As String
        ' The id is concatenated as a quoted literal: an id of 1520 gives the condition fact_id =
        ' '1520'.
        unaSQL = "SELECT * FROM factura f" & _
                 " INNER JOIN factura_cliente fc" & _
                 " ON f.fact_id = fc.fact_id  " & _
                 " WHERE f.fact_id = '" & unaVenta_id & "' "
        venta_cmd = New OdbcCommand(unaSQL, CONN)
        venta_dr = venta_cmd.ExecuteReader
        If venta_dr.Read Then
            ' The sale number is taken from the argument, not read back from the row.
            venta_numero = unaVenta_id
            venta_fecha = Convert.ToDateTime(venta_dr("fact_fecha"))
            venta_fecha_presup = Convert.ToString(venta_dr("fec_presup"))
            venta_vendedor = Convert.ToString(venta_dr("fact_vendedor"))
            ' The host is the current workstation's, taken from the login, not the one stored with
            ' the sale.
            venta_host = vclass_login.HostUsuario
            venta_total = Convert.ToDouble(venta_dr("fact_total"))
            venta_subtotal = Convert.ToDouble(venta_dr("fact_subtotal"))
            venta_total_iva = Convert.ToDouble(venta_dr("fact_iva"))
            venta_cant_items = Convert.ToDouble(venta_dr("fact_items"))
            venta_forma_pago = Convert.ToString(venta_dr("fact_fpago"))
            venta_forma_pago_det = Convert.ToString(venta_dr("fact_fpago_det"))
            venta_descuentos = Convert.ToDouble(venta_dr("fact_desc"))
            venta_intereses = Convert.ToDouble(venta_dr("fact_recargo"))
            venta_responsable = Convert.ToString(venta_dr("fact_responsable"))

            venta_cliente_desc = Convert.ToString(venta_dr("clie_nomyape"))
            venta_cliente_id = Convert.ToDouble(venta_dr("clie_id"))
            venta_entrega_forma = Convert.ToString(venta_dr("fact_envio"))
            venta_cliente_dir = Convert.ToString(venta_dr("clie_direccion"))
            venta_cliente_tel = Convert.ToString(venta_dr("clie_telefono"))
            venta_cliente_tel2 = Convert.ToString(venta_dr("clie_telefono2"))
            venta_cliente_localidad = Convert.ToString(venta_dr("clie_localidad"))
            venta_cliente_iva = Convert.ToString(venta_dr("clie_iva"))
            ' The customer's seller is filled from the sale's fact_vendedor column, the same value
            ' as venta_vendedor.
            venta_cliente_vendedor = Convert.ToString(venta_dr("fact_vendedor"))
            venta_tipo_venta = Convert.ToString(venta_dr("fact_tipo"))
            venta_cliente_cp = Convert.ToString(venta_dr("clie_cp"))
            venta_cliente_mail = Convert.ToString(venta_dr("clie_mail"))
            venta_cliente_categoria = Convert.ToString(venta_dr("clie_cat"))
            venta_estado = Convert.ToString(venta_dr("fact_estado"))
            ' The customer price-list label is always 'Lista 1' here, whatever the row holds; the
            ' list actually used is loaded into vListaPrecioUtilizada below.
            venta_cliente_lista_precio = "Lista 1"
            venta_total_ctacte = Convert.ToDouble(venta_dr("fact_ctacte"))
            venta_cliente_cuit = Convert.ToString(venta_dr("clie_cuit"))
            venta_cliente_tipo_doc = Convert.ToString(venta_dr("clie_tipo_doc"))
            venta_precio_costo = Convert.ToDouble(venta_dr("fact_costo"))
            venta_Observacion = Convert.ToString(venta_dr("fact_obs"))
            venta_cliente_transp = Convert.ToString(venta_dr("clie_transport"))
            vventa_POSTNET = Convert.ToString(venta_dr("postnet"))
            venta_tarjeta = Convert.ToString(venta_dr("tarjeta"))
            venta_combinado_efe = Convert.ToDouble(venta_dr("combinado_efe"))
            venta_combinado_tar = Convert.ToDouble(venta_dr("combinado_tar"))
            venta_devol_stock = Convert.ToString(venta_dr("devol_stock"))
            venta_CAE = Convert.ToString(venta_dr("cae"))
            venta_CAE_venc = Convert.ToString(venta_dr("cae_venc"))
            venta_CAE_pto = Convert.ToString(venta_dr("pto_venta"))
            alicuota0 = Convert.ToDouble(venta_dr("iva0"))
            alicuota10 = Convert.ToDouble(venta_dr("iva10"))
            alicuota21 = Convert.ToDouble(venta_dr("iva21"))
            alicuota27 = Convert.ToDouble(venta_dr("iva27"))
            venta_imp_int = Convert.ToDouble(venta_dr("imp_int_tot"))
            ' An empty lista_precio falls back to list 1. The numeric result is stored in a String
            ' field, so a stored '3' comes back as '3' and an empty value as '1'. IIf evaluates
            ' both branches before choosing.
            vListaPrecioUtilizada = Convert.ToDouble(IIf(venta_dr("lista_precio") = "", 1, venta_dr("lista_precio")))
            venta_TALONARIO = Convert.ToDouble(venta_dr("fact_talonario"))

            ' The fiscal number and date are assigned only when the columns hold a value. For a
            ' sale not yet fiscalised, they keep the values of whatever sale this instance held
            ' before.
            If Not IsDBNull(venta_dr("fiscal_numero")) Then
                venta_numero_fis = Convert.ToDouble(venta_dr("fiscal_numero"))
            End If

            If Not IsDBNull(venta_dr("fact_fecha_facturacion")) Then
                venta_fecha_fis = Convert.ToDateTime(venta_dr("fact_fecha_facturacion"))
            End If
        End If
        venta_dr.Close()

    End Sub
    ''' <summary>
    ''' Same load as the other overload, but run on CONN_PROCESO inside the caller's transaction, so
    ''' it sees rows that transaction has written and not yet committed. The reader is closed in
    ''' Finally even when a conversion throws. It reads fewer columns: the category, responsible
    ''' person, CAE data, the four rate amounts, the talonario and the fiscal number and date keep
    ''' their previous values.
    ''' </summary>
    Public Sub buscarUnaVenta(ByVal unaVenta_id As Double, ByVal tran As OdbcTransaction)
        Dim venta_cmd As OdbcCommand
        Dim venta_dr As OdbcDataReader
        Dim unaSQL As String
        unaSQL = "SELECT * FROM factura f" & _
                 " INNER JOIN factura_cliente fc" & _
                 " ON f.fact_id = fc.fact_id  " & _
                 " WHERE f.fact_id = '" & unaVenta_id & "' "
        venta_cmd = New OdbcCommand(unaSQL, CONN_PROCESO)
        ' The command must be enlisted in tran, because ADO.NET refuses to run a command without
        ' it on a connection that has a pending transaction.
        venta_cmd.Transaction = tran
        venta_dr = venta_cmd.ExecuteReader
        Try
        If venta_dr.Read Then
            venta_numero = unaVenta_id
            venta_fecha = Convert.ToDateTime(venta_dr("fact_fecha"))
            venta_fecha_presup = Convert.ToString(venta_dr("fec_presup"))
            venta_vendedor = Convert.ToString(venta_dr("fact_vendedor"))
            venta_host = vclass_login.HostUsuario
            venta_total = Convert.ToDouble(venta_dr("fact_total"))
            venta_subtotal = Convert.ToDouble(venta_dr("fact_subtotal"))
            venta_total_iva = Convert.ToDouble(venta_dr("fact_iva"))
            venta_cant_items = Convert.ToDouble(venta_dr("fact_items"))
            venta_forma_pago = Convert.ToString(venta_dr("fact_fpago"))
            venta_forma_pago_det = Convert.ToString(venta_dr("fact_fpago_det"))
            venta_descuentos = Convert.ToDouble(venta_dr("fact_desc"))
            venta_intereses = Convert.ToDouble(venta_dr("fact_recargo"))

            venta_cliente_desc = Convert.ToString(venta_dr("clie_nomyape"))
            venta_cliente_id = Convert.ToDouble(venta_dr("clie_id"))
            venta_entrega_forma = Convert.ToString(venta_dr("fact_envio"))
            venta_cliente_dir = Convert.ToString(venta_dr("clie_direccion"))
            venta_cliente_tel = Convert.ToString(venta_dr("clie_telefono"))
            venta_cliente_tel2 = Convert.ToString(venta_dr("clie_telefono2"))
            venta_cliente_localidad = Convert.ToString(venta_dr("clie_localidad"))
            venta_cliente_iva = Convert.ToString(venta_dr("clie_iva"))
            venta_cliente_vendedor = Convert.ToString(venta_dr("fact_vendedor"))
            venta_tipo_venta = Convert.ToString(venta_dr("fact_tipo"))
            venta_cliente_cp = Convert.ToString(venta_dr("clie_cp"))
            venta_cliente_mail = Convert.ToString(venta_dr("clie_mail"))
            venta_estado = Convert.ToString(venta_dr("fact_estado"))
            venta_cliente_lista_precio = "Lista 1"
            venta_total_ctacte = Convert.ToDouble(venta_dr("fact_ctacte"))
            venta_cliente_cuit = Convert.ToString(venta_dr("clie_cuit"))
            venta_cliente_tipo_doc = Convert.ToString(venta_dr("clie_tipo_doc"))
            venta_precio_costo = Convert.ToDouble(venta_dr("fact_costo"))
            venta_Observacion = Convert.ToString(venta_dr("fact_obs"))
            venta_cliente_transp = Convert.ToString(venta_dr("clie_transport"))
            vventa_POSTNET = Convert.ToString(venta_dr("postnet"))
            venta_tarjeta = Convert.ToString(venta_dr("tarjeta"))
            venta_combinado_efe = Convert.ToDouble(venta_dr("combinado_efe"))
            venta_combinado_tar = Convert.ToDouble(venta_dr("combinado_tar"))
            venta_devol_stock = Convert.ToString(venta_dr("devol_stock"))
            vListaPrecioUtilizada = Convert.ToDouble(IIf(venta_dr("lista_precio") = "", 1, venta_dr("lista_precio")))
            venta_imp_int = Convert.ToDouble(venta_dr("imp_int_tot"))

        End If
        Finally
            venta_dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Puts back the final-consumer defaults for the customer only. Totals, payment, sale number
    ''' and state stay as they are. CUIT, document type, transport and the customer price list are
    ''' not reset here, so they keep the previous customer's values.
    ''' </summary>
    Public Sub InicializoCliente()
        venta_cliente_desc = "Consumidor Final"
        venta_cliente_id = 0
        venta_entrega_forma = "Retira en Comercio"
        venta_cliente_dir = "s/d"
        venta_cliente_tel = ""
        venta_cliente_tel2 = ""
        venta_cliente_localidad = ""
        venta_cliente_iva = "Consumidor Final"
        venta_cliente_vendedor = vclass_login.DatosUsuario
        venta_cliente_cp = ""
        venta_cliente_mail = ""
        venta_cliente_categoria = ""
        venta_cliente_importe_max_cta = 0
    End Sub
    ''' <summary>
    ''' Returns to stock every detail line of the current sale (venta_numero) and the subproducts of
    ''' any product that has them. It then logs the action and marks the sale with devol_stock='SI',
    ''' all in one transaction on CONN. vTipo only feeds the history text: a vTipo of 'Anulada' is
    ''' logged as 'Devolucion de Stock Anulada'.
    ''' </summary>
    Public Sub Devolucion_Stock(ByVal vTipo As String)
        Dim comando_sql_detalle As New OdbcCommand
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim str_sql_det As String
        Dim vSQL As String = ""
        Dim tran As OdbcTransaction
        Dim vProdID_Det As String
        Dim vProdNombre_Det As Double
        vProdID_Det = ""
        vProdNombre_Det = 0
        Dim vCant_Det As Double
        vCant_Det = 0
        Dim vHistoria As String = ""
        ' This flag is the one last set by buscarUnaVenta, Devolvio_Stock or a committed run of
        ' this method, which writes 'SI' both to the factura row and to the field.
        If venta_devol_stock = "SI" Then Exit Sub
        ' The detail rows are read through a separate adapter on CONN_STRING before the
        ' transaction starts, so they are not part of it. A sale with no detail rows still gets
        ' the history row and the flag.
        str_sql_det = "SELECT * from factura_detalle WHERE fact_id = '" & venta_numero & "' "
        da = New Odbc.OdbcDataAdapter(str_sql_det, CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        comando_sql_detalle.Connection = CONN
        ' Everything from here to Commit runs on CONN under tran, and each helper is handed tran
        ' so its commands join the same transaction.
        tran = CONN.BeginTransaction
        Try
            comando_sql_detalle.Transaction = tran
            For Each dr_det As DataRow In dt.Rows
                vHistoria = "Devolucion de Stock. Remito " & venta_numero.ToString
                vProdID_Det = dr_det("prod_id")
                ' The attribute id is read into vProdNombre_Det and passed first to
                ' ALTERO_STOCK_PRODUCTO_O_Atributo, ahead of the product id, quantity, history
                ' text and sale number.
                vProdNombre_Det = dr_det("prod_att_id")
                vCant_Det = dr_det("prod_cant")
                ALTERO_STOCK_PRODUCTO_O_Atributo(vProdNombre_Det, vProdID_Det, vCant_Det, vHistoria, venta_numero, tran)

                ' Subproducts are adjusted after the product itself, scaled by this line's
                ' quantity, and still inside tran.
                If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(dr_det("prod_id"), tran) Then
                    ' The sale number is passed as text and converted back to Double by the
                    ' parameter of DevolucionStock_SubProd.
                    DevolucionStock_SubProd(dr_det("prod_id"), tran, dr_det("prod_cant"), venta_numero.ToString)
                End If

            Next
            vTipo = "Devolucion de Stock " & vTipo
            ' ODBC binds the ? markers by position, so the user must be added before the action
            ' text; the parameter names play no part.
            comando_sql_detalle.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                              " VALUES('" & venta_numero & _
                                              "', ?, ?," & _
                                              vclass_login.ent_id & ")"
            comando_sql_detalle.Parameters.Add("@hst_user", vclass_login.NombreUsuario)
            comando_sql_detalle.Parameters.Add("@hst_accion", vTipo)
            ' GRABAR EL HISTORICO DE FACTURA 

            comando_sql_detalle.ExecuteNonQuery()
            ' Cleared so the UPDATE, which has no markers, does not carry the two history
            ' parameters with it.
            comando_sql_detalle.Parameters.Clear()
            ' ACTUALIZA EL CAMPO devol_stock en factura
            comando_sql_detalle.CommandText = "UPDATE factura SET devol_stock='SI' where fact_id  ='" & venta_numero & "' "
            comando_sql_detalle.ExecuteNonQuery()
            ' The in-memory flag is set only after the commit succeeds, so a failed run leaves it
            ' at its old value and the method can be called again.
            tran.Commit()
            venta_devol_stock = "SI"
            dt.Clear()
            dt.Dispose()
        Catch ex As Exception
            ' The error is shown and swallowed. The caller gets a normal return whether or not
            ' stock moved, and can tell only by reading Devolvio_Stock.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Try
                ' Rollback has its own Try because it can itself throw, for example on a dropped
                ' connection, and that must not escape the handler.
                tran.Rollback()
            Catch
            End Try

        End Try
    End Sub
    ''' <summary>
    ''' Adds back to stock every subproduct listed for unProdID in productos_subprod, by cant per
    ''' unit times unaCant: cant 2 and unaCant 3 raise the subproduct by 6. For each one it writes a
    ''' productos_hist row with the stock before and after, then updates prod_stock_act for the
    ''' session's vps_id. It has no Try, so a failure propagates to Devolucion_Stock, which rolls
    ''' tran back.
    ''' </summary>
    Public Sub DevolucionStock_SubProd(ByVal unProdID As String, ByVal tran As OdbcTransaction, ByVal unaCant As Double, ByVal unaVentaID As Double)
        Dim comando_sql As New OdbcCommand
        comando_sql.Connection = CONN

        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim str_sql_det As String
        Dim vSQL As String = ""
        Dim sub_prod_id As String
        Dim vStockaDescontar As Double
        Dim vHistoria As String

        Dim stock_ant As Double = 0
        Dim stock_nue As Double = 0

        str_sql_det = ("SELECT * FROM productos_subprod where prod_id= ? ")

        vHistoria = ""

        ' The subproduct list is read on a separate connection built from CONN_STRING, outside
        ' tran, while the writes below go through CONN inside it.
        da = New Odbc.OdbcDataAdapter(str_sql_det, CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("@prod_id", unProdID)
        dt = New DataTable
        da.Fill(dt)
        comando_sql.Transaction = tran
        For Each dr_det As DataRow In dt.Rows
            sub_prod_id = dr_det("subprod_id")
            vStockaDescontar = dr_det("cant") * unaCant

            ' The previous stock is read inside tran, so it includes changes made earlier in the
            ' same transaction.
            stock_ant = Stock_Producto(sub_prod_id, 0, tran)
            ' With stock_ant 10 and 6 to return, the history row records 10 to 16.
            stock_nue = stock_ant + vStockaDescontar

            vHistoria = "Devolucion de Stock Sub Producto. Remito " & unaVentaID.ToString
            vSQL = " INSERT INTO productos_hist (prod_id, forma_act,stock_ant, stock_nue, usuario, host, vps_id) " & _
                     " VALUES (?, ?, '" & _
                     Convertir(stock_ant) & "', '" & Convertir(stock_nue) & "'  " & _
                     " ,?, ?," & _
                     vclass_login.VPS_ID & ") "
            comando_sql.CommandText = vSQL
            ' Cleared on each pass because the same command object carries two statements per
            ' subproduct, each with its own positional parameters.
            comando_sql.Parameters.Clear()
            ' Added in marker order: product, history text, user, host.
            comando_sql.Parameters.Add("@prod_id", sub_prod_id)
            comando_sql.Parameters.Add("@forma_act", vHistoria)
            comando_sql.Parameters.Add("@usuario", vclass_login.NombreUsuario)
            comando_sql.Parameters.Add("@host", vclass_login.HostUsuario)
            comando_sql.ExecuteNonQuery()

            'actualiza stock principal
            vSQL = "UPDATE productos set prod_stock_act= prod_stock_act + '" & _
                  Convertir(vStockaDescontar) & "' where prod_id= ? AND vps_id = ? "

            ' The UPDATE adds the amount to the stored column instead of writing stock_nue; only
            ' the history row uses the computed before and after values.
            comando_sql.CommandText = vSQL
            comando_sql.Parameters.Clear()
            comando_sql.Parameters.Add("@prod_id", sub_prod_id)
            ' The vps_id filter limits the change to the product row of the logged-in session's
            ' vps_id.
            comando_sql.Parameters.Add("@vps_id", vclass_login.VPS_ID)
            comando_sql.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Runs the same pass over the sale's detail rows as Devolucion_Stock, but subproducts go
    ''' through ReintegroStock_SubProd, which subtracts, and the history text is fixed. It neither
    ''' checks nor sets devol_stock, so a second call repeats the subproduct change and the history
    ''' row.
    ''' </summary>
    Public Sub Reintegro_Stock()
        Dim comando_sql_detalle As New OdbcCommand
        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim str_sql_det As String
        Dim vSQL As String = ""
        Dim tran As OdbcTransaction
        Dim vProdID_Det As String
        Dim vProdNombre_Det As Double
        Dim vHistoria As String = ""
        vProdID_Det = ""
        vProdNombre_Det = 0
        Dim vCant_Det As Double
        vCant_Det = 0
        ' venta_numero must already hold the sale's id; it is the only filter on the detail rows.
        str_sql_det = "SELECT * from factura_detalle WHERE fact_id = '" & venta_numero & "' "
        da = New Odbc.OdbcDataAdapter(str_sql_det, CONN_STRING)
        dt = New DataTable
        da.Fill(dt)
        comando_sql_detalle.Connection = CONN
        tran = CONN.BeginTransaction
        Try
            comando_sql_detalle.Transaction = tran
            For Each dr_det As DataRow In dt.Rows
                vHistoria = "Reintegro de Stock. Remito " & venta_numero.ToString
                vProdID_Det = dr_det("prod_id")
                vProdNombre_Det = dr_det("prod_att_id")
                vCant_Det = dr_det("prod_cant")

                ' reintegra stock en el producto
                ALTERO_STOCK_PRODUCTO_O_Atributo(vProdNombre_Det, vProdID_Det, vCant_Det, vHistoria, venta_numero, tran)

                'si el producto tiene subproducto, se lo descuenta
                If Recupero_TIENE_SUBPRODUCTO_UN_PRODUCTO(dr_det("prod_id"), tran) Then
                    ReintegroStock_SubProd(dr_det("prod_id"), tran, dr_det("prod_cant"), venta_numero.ToString)
                End If
            Next
            ' Only one marker here, for the user; the action text is a literal inside the SQL.
            comando_sql_detalle.CommandText = "INSERT INTO factura_hist (fact_id, hst_user, hst_accion, ent_id) " & _
                                              " VALUES('" & venta_numero & _
                                              "', ?,'Baja de Stock por Cambio de Estado', " & _
                                              vclass_login.ent_id & ")"
            comando_sql_detalle.Parameters.Add("@hst_user", vclass_login.NombreUsuario)
            comando_sql_detalle.ExecuteNonQuery()
            ' Unlike Devolucion_Stock, nothing is written to the devol_stock flag on commit.
            tran.Commit()
            dt.Clear()
            dt.Dispose()
        Catch ex As Exception
            ' As in Devolucion_Stock, the error is shown and swallowed, and tran is rolled back,
            ' so callers see a normal return either way.
            MsgBox("Se produjo el siguiente error: " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vsistema_nombre)
            Try
                tran.Rollback()
            Catch
            End Try

        End Try
    End Sub
    ''' <summary>
    ''' Same steps as DevolucionStock_SubProd with the sign reversed: cant 2 times unaCant 3 lowers
    ''' the subproduct by 6, so a stock_ant of 10 is logged as going to 4. Failures propagate to
    ''' Reintegro_Stock, which rolls tran back.
    ''' </summary>
    Public Sub ReintegroStock_SubProd(ByVal unProdID As String, ByVal tran As OdbcTransaction, ByVal unaCant As Double, ByVal unaVentaID As Double)
        Dim comando_sql As New OdbcCommand
        comando_sql.Connection = CONN

        Dim da As Odbc.OdbcDataAdapter
        Dim dt As DataTable
        Dim str_sql_det As String
        Dim vSQL As String = ""
        Dim sub_prod_id As String
        Dim vStockaDescontar As Double
        Dim vHistoria As String

        Dim stock_ant As Double = 0
        Dim stock_nue As Double = 0

        str_sql_det = ("SELECT * FROM productos_subprod where prod_id= ? ")

        vHistoria = ""

        da = New Odbc.OdbcDataAdapter(str_sql_det, CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("@prod_id", unProdID)
        dt = New DataTable
        da.Fill(dt)
        comando_sql.Transaction = tran
        For Each dr_det As DataRow In dt.Rows
            sub_prod_id = dr_det("subprod_id")
            vStockaDescontar = dr_det("cant") * unaCant

            stock_ant = Stock_Producto(sub_prod_id, 0, tran)
            stock_nue = stock_ant - vStockaDescontar

            vHistoria = "Reintegro de Stock Sub Producto. Remito " & unaVentaID.ToString
            vSQL = " INSERT INTO productos_hist (prod_id, forma_act,stock_ant, stock_nue, usuario, host, vps_id) " & _
                     " VALUES (?, ?, '" & _
                     Convertir(stock_ant) & "', '" & Convertir(stock_nue) & "'  " & _
                     " ,?, ?," & _
                     vclass_login.VPS_ID & ") "
            comando_sql.CommandText = vSQL
            comando_sql.Parameters.Clear()
            comando_sql.Parameters.Add("@prod_id", sub_prod_id)
            comando_sql.Parameters.Add("@forma_act", vHistoria)
            comando_sql.Parameters.Add("@usuario", vclass_login.NombreUsuario)
            comando_sql.Parameters.Add("@host", vclass_login.HostUsuario)
            comando_sql.ExecuteNonQuery()

            'actualiza stock principal
            vSQL = "UPDATE productos set prod_stock_act= prod_stock_act - '" & _
                  Convertir(vStockaDescontar) & "' where prod_id= ? AND vps_id = ? "

            ' This statement subtracts the same amount the history row recorded, relative to the
            ' stored column at update time.
            comando_sql.CommandText = vSQL
            comando_sql.Parameters.Clear()
            comando_sql.Parameters.Add("@prod_id", sub_prod_id)
            comando_sql.Parameters.Add("@vps_id", vclass_login.VPS_ID)
            comando_sql.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Every new instance starts from the inicializo defaults, so vclass_login and inicioCentral
    ''' must already be set up when it is constructed.
    ''' </summary>
    Sub New(Optional ByVal unCodigo As Double = 0)
        inicializo()
    End Sub
#Region "Propiedades Publicas"
    ''' <summary>
    ''' Many properties here are typed String over Double fields and rely on VB's implicit
    ''' conversion: reading gives text such as '1520', and setting text that is not numeric throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property factura_numero() As String
        Get
            Return venta_numero
        End Get
        Set(ByVal value As String)
            venta_numero = value
        End Set
    End Property
    Public Property abona_ctacte_monto() As String
        Get
            Return venta_total_ctacte
        End Get
        Set(ByVal value As String)
            venta_total_ctacte = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored total as is; total_venta_CALC is what recomputes and stores it from the
    ''' subtotal and percentages.
    ''' </summary>
    Function total_venta() As Double
        Return venta_total
    End Function
    Public Property venta_total_imp_interno() As Double
        Get
            Return venta_imp_int
        End Get
        Set(ByVal value As Double)
            venta_imp_int = value
        End Set
    End Property
    ''' <summary>
    ''' Applies interest minus discount to the subtotal and stores the result as the total. With
    ''' subtotal 1000, interest 10 and discount 5, the net is 5 and the total becomes 1050. With
    ''' discount 15 and no interest, it becomes 850.
    ''' </summary>
    Function total_venta_CALC() As Double
        Dim vIncDesc As Double
        vIncDesc = intereses_porc - descuentos_porc
        venta_total = Porcentaje(venta_subtotal, vIncDesc)
        Return venta_total
    End Function
    ''' <summary>
    ''' Gives the same value as total_iva_venta and does not store it in venta_total_iva.
    ''' </summary>
    Function total_iva_venta_CALC() As Double
        Return total_iva_venta()
    End Function
    ''' <summary>
    ''' When there is internal tax and a nonzero net adjustment, it is added before the percentage
    ''' and removed after, so the adjustment falls on the 21% base plus the internal tax. Base 1000,
    ''' internal tax 100 and net -10 give Porcentaje(1100, -10) = 990, minus 100 = 890, where the
    ''' plain branch would give 900.
    ''' </summary>
    Public Property venta_IVA21_CALC() As Double
        Get
            Dim vIncDesc As Double
            vIncDesc = intereses_porc - descuentos_porc
            If venta_imp_int > 0 And vIncDesc <> 0 Then
                Return Porcentaje(alicuota21 + venta_imp_int, vIncDesc) - venta_imp_int
            Else
                Return Porcentaje(alicuota21, vIncDesc)
            End If

        End Get
        Set(ByVal value As Double)
            ' The setter writes the raw amount while the getter returns the adjusted one, so a
            ' value read back differs from the one set whenever interest or discount is nonzero.
            alicuota21 = value
        End Set
    End Property
    ''' <summary>
    ''' The 27%, 0% and 10.5% bases get the same net adjustment as the 21% base, without its
    ''' internal-tax step.
    ''' </summary>
    Public Property venta_IVA27_CALC() As Double
        Get
            Dim vIncDesc As Double
            vIncDesc = intereses_porc - descuentos_porc
            Return Porcentaje(alicuota27, vIncDesc)
        End Get
        Set(ByVal value As Double)
            alicuota27 = value
        End Set
    End Property
    Public Property venta_IVA0_CALC() As Double
        Get
            Dim vIncDesc As Double
            vIncDesc = intereses_porc - descuentos_porc
            Return Porcentaje(alicuota0, vIncDesc)
        End Get
        Set(ByVal value As Double)
            alicuota0 = value
        End Set
    End Property
    Public Property venta_IVA10_CALC() As Double
        Get
            Dim vIncDesc As Double
            vIncDesc = intereses_porc - descuentos_porc
            Return Porcentaje(alicuota10, vIncDesc)
        End Get
        Set(ByVal value As Double)
            alicuota10 = value
        End Set
    End Property
    ''' <summary>
    ''' These four give the raw per-rate amounts without the interest or discount adjustment that
    ''' the *_CALC variants apply.
    ''' </summary>
    Public Property venta_IVA21() As Double
        Get
            Return alicuota21
        End Get
        Set(ByVal value As Double)
            alicuota21 = value
        End Set
    End Property

    Public Property venta_IVA27() As Double
        Get
            Return alicuota27
        End Get
        Set(ByVal value As Double)
            alicuota27 = value
        End Set
    End Property
    Public Property venta_IVA0() As Double
        Get
            Return alicuota0
        End Get
        Set(ByVal value As Double)
            alicuota0 = value
        End Set
    End Property
    Public Property venta_IVA10() As Double
        Get
            Return alicuota10
        End Get
        Set(ByVal value As Double)
            alicuota10 = value
        End Set
    End Property
    ''' <summary>
    ''' Turns a split cash-and-card payment into one interest percentage on the subtotal and stores
    ''' it in venta_intereses, which total_venta_CALC and the *_CALC properties then use. vIntTar is
    ''' negated before use. With subtotal 1000, cash 400, card 600 and vIntTar 10: Porcentaje(600,
    ''' -10) = 540, plus 400 gives 940, and 940*100/1000 - 100 gives -6.
    ''' </summary>
    Function InteresesCombinado(ByVal vImpEfe As Double, ByVal vImpTar As Double, ByVal vIntTar As Double) As Double
        Dim PorcFinal, TotTar, TotEfe, PrecioModif As Double
        vIntTar = vIntTar * -1
        PrecioModif = vImpTar
        TotTar = Porcentaje(vImpTar, vIntTar)
        TotEfe = vImpEfe
        TotTar = TotTar + TotEfe
        ' The division is Double arithmetic, so a zero subtotal yields Infinity or NaN here rather
        ' than an exception.
        venta_intereses = Math.Round(((TotTar * 100) / subtotal_venta) - 100, 2)
        Return PorcFinal
    End Function
    ''' <summary>
    ''' Interest and discount are percentages of the subtotal, held as Double and exposed as text;
    ''' every calculation in this class uses interest minus discount.
    ''' </summary>
    Public Property intereses_porc() As String
        Get
            Return venta_intereses
        End Get
        Set(ByVal value As String)
            venta_intereses = value
        End Set
    End Property
    Public Property subtotal_venta() As String
        Get
            Return venta_subtotal
        End Get
        Set(ByVal value As String)
            venta_subtotal = value
        End Set
    End Property
    Public Property descuentos_porc() As String
        Get
            Return venta_descuentos
        End Get
        Set(ByVal value As String)
            venta_descuentos = value
        End Set
    End Property
    ''' <summary>
    ''' Interest in money on the subtotal, not on the total: subtotal 1000 at 10 gives 100.
    ''' descuentos_pesos below works the same way for the discount.
    ''' </summary>
    Function intereses_pesos() As Double
        Return Porcentaje_pesos(venta_subtotal, intereses_porc)
    End Function
    Function descuentos_pesos() As Double
        Return Porcentaje_pesos(venta_subtotal, descuentos_porc)
    End Function
    ''' <summary>
    ''' The 0% base is left out because it carries no tax. CalculoIVA treats each adjusted base as
    ''' tax-inclusive, and only the sum is rounded.
    ''' </summary>
    Function total_iva_venta() As Double
        ' 2 precision de decimales
        Return Math.Round(CalculoIVA(venta_IVA10_CALC, 10.5) + CalculoIVA(venta_IVA21_CALC, 21) + CalculoIVA(venta_IVA27_CALC, 27), 2)
    End Function
    Public Property total_costo() As String
        Get
            Return venta_precio_costo
        End Get
        Set(ByVal value As String)
            venta_precio_costo = value
        End Set
    End Property
    Public Property cantitems_venta() As String
        Get
            Return venta_cant_items
        End Get
        Set(ByVal value As String)
            venta_cant_items = value
        End Set
    End Property
    Public Property forma_de_pago() As String
        Get
            Return venta_forma_pago
        End Get
        Set(ByVal value As String)
            venta_forma_pago = value
        End Set
    End Property
    Public Property forma_de_pago_det() As String
        Get
            Return venta_forma_pago_det
        End Get
        Set(ByVal value As String)
            venta_forma_pago_det = value
        End Set
    End Property
    Public Property cliente_id_venta() As String
        Get
            Return venta_cliente_id
        End Get
        Set(ByVal value As String)
            venta_cliente_id = value
        End Set
    End Property
    Public Property cliente_desc_venta() As String
        Get
            Return venta_cliente_desc
        End Get
        Set(ByVal value As String)
            venta_cliente_desc = value
        End Set
    End Property
    Public Property cliente_dir_venta() As String
        Get
            Return venta_cliente_dir
        End Get
        Set(ByVal value As String)
            venta_cliente_dir = value
        End Set
    End Property
    Public Property cliente_loc_venta() As String
        Get
            Return venta_cliente_localidad
        End Get
        Set(ByVal value As String)
            venta_cliente_localidad = value
        End Set
    End Property
    Public Property cliente_iva_venta() As String
        Get
            Return venta_cliente_iva
        End Get
        Set(ByVal value As String)
            venta_cliente_iva = value
        End Set
    End Property
    Public Property cliente_CP() As String
        Get
            Return venta_cliente_cp
        End Get
        Set(ByVal value As String)
            venta_cliente_cp = value
        End Set
    End Property
    Public Property cliente_MAIL() As String
        Get
            Return venta_cliente_mail
        End Get
        Set(ByVal value As String)
            venta_cliente_mail = value
        End Set
    End Property
    Public Property cliente_vendedor_venta() As String
        Get
            Return venta_cliente_vendedor
        End Get
        Set(ByVal value As String)
            venta_cliente_vendedor = value
        End Set
    End Property
    Public Property cliente_importe_maximo_cta() As String
        Get
            Return venta_cliente_importe_max_cta
        End Get
        Set(ByVal value As String)
            venta_cliente_importe_max_cta = value
        End Set
    End Property
    Public Property cliente_tel_venta() As String
        Get
            Return venta_cliente_tel
        End Get
        Set(ByVal value As String)
            venta_cliente_tel = value
        End Set
    End Property
    Public Property cliente_tel_venta2() As String
        Get
            Return venta_cliente_tel2
        End Get
        Set(ByVal value As String)
            venta_cliente_tel2 = value
        End Set
    End Property
    Public Property entrega_forma_venta() As String
        Get
            Return venta_entrega_forma
        End Get
        Set(ByVal value As String)
            venta_entrega_forma = value
        End Set
    End Property

    Public Property cliente_lista_precio() As String
        Get
            Return venta_cliente_lista_precio
        End Get
        Set(ByVal value As String)
            venta_cliente_lista_precio = value
        End Set
    End Property
    Public Property cliente_categoria() As String
        Get
            Return venta_cliente_categoria
        End Get
        Set(ByVal value As String)
            venta_cliente_categoria = value
        End Set
    End Property
    Public Property venta_tipo() As String
        Get
            Return venta_tipo_venta
        End Get
        Set(ByVal value As String)
            venta_tipo_venta = value
        End Set
    End Property
    Public Property estado_de_venta() As String
        Get
            Return venta_estado
        End Get
        Set(ByVal value As String)
            venta_estado = value
        End Set
    End Property
    Public Property cliente_cuit() As String
        Get
            Return venta_cliente_cuit
        End Get
        Set(ByVal value As String)
            venta_cliente_cuit = value
        End Set
    End Property
    Public Property cliente_tipo_doc() As String
        Get
            Return venta_cliente_tipo_doc
        End Get
        Set(ByVal value As String)
            venta_cliente_tipo_doc = value
        End Set
    End Property
    Public Property Observacion() As String
        Get
            Return venta_Observacion
        End Get
        Set(ByVal value As String)
            venta_Observacion = value
        End Set
    End Property
    Public Property Transporte() As String
        Get
            Return venta_cliente_transp
        End Get
        Set(ByVal value As String)
            venta_cliente_transp = value
        End Set
    End Property
    Public Property Vendedor() As String
        Get
            Return venta_vendedor
        End Get
        Set(ByVal value As String)
            venta_vendedor = value
        End Set
    End Property
    Public Property tarjeta() As String
        Get
            Return venta_tarjeta
        End Get
        Set(ByVal value As String)
            venta_tarjeta = value
        End Set
    End Property
    Public Property combinado_tarjeta() As Double
        Get
            Return venta_combinado_tar
        End Get
        Set(ByVal value As Double)
            venta_combinado_tar = value
        End Set
    End Property
    Public Property combinado_efectivo() As Double
        Get
            Return venta_combinado_efe
        End Get
        Set(ByVal value As Double)
            venta_combinado_efe = value
        End Set
    End Property
    Public Property POSTNET() As String
        Get
            Return vventa_POSTNET
        End Get
        Set(ByVal value As String)
            vventa_POSTNET = value
        End Set
    End Property
    ''' <summary>
    ''' Setting anything other than 'SI' lets Devolucion_Stock run again for this instance,
    ''' regardless of the database column.
    ''' </summary>
    Public Property Devolvio_Stock() As String
        Get
            Return venta_devol_stock
        End Get
        Set(ByVal value As String)
            venta_devol_stock = value
        End Set
    End Property


    ''' <summary>
    ''' Filled only when the database has a fiscal number; see the first buscarUnaVenta overload.
    ''' </summary>
    Public Property factura_numero_fiscal() As Double
        Get
            Return venta_numero_fis
        End Get
        Set(ByVal value As Double)
            venta_numero_fis = value
        End Set
    End Property
    Public Property factura_fecha_fiscal() As Date
        Get
            Return venta_fecha_fis
        End Get
        Set(ByVal value As Date)
            venta_fecha_fis = value
        End Set
    End Property
    Public Property CAE_venta() As String
        Get
            Return venta_CAE
        End Get
        Set(ByVal value As String)
            venta_CAE = value
        End Set
    End Property
    Public Property CAE_venta_venc() As String
        Get
            Return venta_CAE_venc
        End Get
        Set(ByVal value As String)
            venta_CAE_venc = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the price list number as text, such as '1'. It is separate from cliente_lista_precio,
    ''' which holds a label such as 'Lista 1'.
    ''' </summary>
    Public Property Lista_de_Precio() As String
        Get
            Return vListaPrecioUtilizada
        End Get
        Set(ByVal value As String)
            vListaPrecioUtilizada = value
        End Set
    End Property
    Public Property CAE_venta_PtoVta() As String
        Get
            Return venta_CAE_pto
        End Get
        Set(ByVal value As String)
            venta_CAE_pto = value
        End Set
    End Property
    Public Property Responsable() As String
        Get
            Return venta_responsable
        End Get
        Set(ByVal value As String)
            venta_responsable = value
        End Set
    End Property
    Public Property fecha_presupuesto() As String
        Get
            Return venta_fecha_presup
        End Get
        Set(ByVal value As String)
            venta_fecha_presup = value
        End Set
    End Property
    ''' <summary>
    ''' Set to Now by inicializo, so it includes the time of day until a load replaces it with
    ''' fact_fecha.
    ''' </summary>
    Private venta_fecha As Date
    Public Property fecha_venta() As Date
        Get
            Return venta_fecha
        End Get
        Set(ByVal value As Date)
            venta_fecha = value
        End Set
    End Property
    Private venta_TALONARIO As Double
    Public Property TALONARIO() As Double
        Get
            Return venta_TALONARIO
        End Get
        Set(ByVal value As Double)
            venta_TALONARIO = value
        End Set
    End Property
#End Region
#Region "Propiedades Privadas"
    Private venta_fecha_presup As String
    ''' <summary>
    ''' Used as fact_id in every query of this class. It must be set, by buscarUnaVenta or
    ''' factura_numero, before the stock methods or CAE_Nro_BD run.
    ''' </summary>
    Private venta_numero As Double
    Private venta_vendedor_id As Integer
    Private venta_vendedor As String
    Private venta_host As String
    Private venta_estado As String
    Private venta_responsable As String

    Private venta_total As Double
    Private venta_subtotal As Double
    Private venta_total_iva As Double

    Private venta_cant_items As Double
    Private venta_intereses As Double
    Private venta_descuentos As Double
    Private venta_forma_pago As String
    Private venta_forma_pago_det As String
    Private venta_total_ctacte As Double
    Private venta_tipo_venta As String
    Private venta_precio_costo As Double


    Private venta_cliente_desc As String
    Private venta_cliente_id As Double
    Private venta_cliente_dir As String
    Private venta_cliente_tel As String
    Private venta_cliente_tel2 As String
    Private venta_entrega_forma As String
    Private venta_cliente_localidad As String
    Private venta_cliente_iva As String
    Private venta_cliente_vendedor As String
    Private venta_cliente_lista_precio As String
    Private venta_cliente_cuit As String
    Private venta_cliente_tipo_doc As String
    Private venta_cliente_hab_cta As Boolean
    Private venta_cliente_transp As String
    Private venta_cliente_cp As String
    Private venta_cliente_mail As String
    Private venta_cliente_categoria As String
    ''' <summary>
    ''' Declared as String though inicializo assigns 0, so it holds the text '0' after a reset.
    ''' </summary>
    Private venta_cliente_importe_max_cta As String

    Private venta_Observacion As String

    Private venta_combinado_efe As Double
    Private venta_combinado_tar As Double
    Private vventa_POSTNET As String
    Private venta_tarjeta As String
    ''' <summary>
    ''' Compared against 'SI' by Devolucion_Stock; inicializo sets 'NO', and loads copy the
    ''' devol_stock column.
    ''' </summary>
    Private venta_devol_stock As String
    Private venta_numero_fis As Double
    Private venta_fecha_fis As Date
    Private venta_CAE As String
    Private venta_CAE_venc As String
    Private venta_CAE_pto As String
    ''' <summary>
    ''' Per-rate amounts that CalculoIVA treats as tax-inclusive. They are set through the
    ''' venta_IVA* properties or loaded from the iva* columns by the first buscarUnaVenta overload
    ''' only.
    ''' </summary>
    Private alicuota21 As Double
    Private alicuota27 As Double
    Private alicuota10 As Double
    Private alicuota0 As Double
    Private vAbonaCon As Double
    Private vVuelto As Double
    ''' <summary>
    ''' Internal tax total; venta_IVA21_CALC excludes it from the interest or discount adjustment.
    ''' </summary>
    Private venta_imp_int As Double = 0
    Private vListaPrecioUtilizada As String = "1"
#End Region
#Region "Funciones y Procedimientos Publicos"
    ''' <summary>
    ''' Reads the CAE straight from the database for venta_numero on CONN, independent of the
    ''' in-memory venta_CAE. A NULL column gives an empty string.
    ''' </summary>
    Function CAE_Nro_BD() As String
        Dim vCAE_Nro As String = ""
        Dim vSql As String
        vSql = "SELECT cae FROM factura f where fact_id= '" & venta_numero & "' "
        Dim venta_CAE_cmd As New OdbcCommand(vSql, CONN)
        Dim vCAE_Obj As Object = venta_CAE_cmd.ExecuteScalar
        If Not IsDBNull(vCAE_Obj) Then vCAE_Nro = vCAE_Obj
        Return vCAE_Nro
    End Function
    ''' <summary>
    ''' abona_con and vuelto are plain stored values that inicializo resets to 0; no member of this
    ''' class derives them.
    ''' </summary>
    Public Property abona_con() As Double
        Get
            Return vAbonaCon
        End Get
        Set(ByVal value As Double)
            vAbonaCon = value
        End Set
    End Property
    Public Property vuelto() As Double
        Get
            Return vVuelto
        End Get
        Set(ByVal value As Double)
            vVuelto = value
        End Set
    End Property
#End Region

#Region "Funciones y Procedimientos Privados"
    'CALCULO LOS Porcentajes con unMonto Y unPorc
    Private Function Porcentaje(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        ' Applies a signed percentage to unMonto: 200 with 10 gives 220, and 200 with -15 gives
        ' 170. A zero percentage returns the amount unchanged apart from rounding. Math.Round
        ' rounds midpoints to even by default, so 0.125 at two decimals gives 0.12.
        Dim Resultado As Double
        If unPorc = 0 Then
            Resultado = unMonto
        Else
            Resultado = unMonto * unPorc / 100 + unMonto
        End If

        ' la funcion devuelve redoneada cfme la cantidad de decimales
        ' configurada en la tabla SYSTEMA
        Return Math.Round(Resultado, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Returns only the percentage part in money: 1000 at 10 gives 100, and a negative percentage
    ''' gives a negative amount. Rounding follows the same sys_cant_dec setting as Porcentaje.
    ''' </summary>
    Private Function Porcentaje_pesos(ByVal unMonto As Double, ByVal unPorc As Double) As Double
        Dim Resultado As Double

        If unPorc = 0 Then
            Resultado = 0
        Else
            Resultado = unMonto * unPorc / 100
        End If

        ' la funcion devuelve redoneada cfme la cantidad de decimales
        ' configurada en la tabla SYSTEMA
        Return Math.Round(Resultado, inicioCentral.sys_cant_dec)
    End Function

    ''' <summary>
    ''' Extracts the tax already contained in a gross amount: 121 at 21 gives 121*21/121 = 21, and
    ''' 110.5 at 10.5 gives 10.5. The result itself is not rounded; total_iva_venta rounds the sum.
    ''' </summary>
    Function CalculoIVA(ByVal unMonto As Double, ByVal unIva As Double) As Double
        ' en la funcion de abajo, utilizo formatnumber para evitar que 
        ' un monto de 3,859999999999999 llegue a 3,85
        ' al utilizar formatnumber, queda 3,86
        unMonto = FormatNumber(unMonto, 2)
        Dim IVA As Double = (unMonto * (unIva)) / (100 + unIva)
        Return IVA
    End Function

#End Region
End Class

''' <summary>
''' The dialogs of the sale through the forms that open them: VENTAS_ABM (manual price, service item,
''' line price with discount, payment method, change), Ventas_GESTION (seller, carrier, state, date,
''' credit note), the VAT book, the sellers' past settlements and the grouping of remitos.
''' </summary>
Public Class VentasDialogosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test and disposes it afterwards, so this cleanup runs
    ''' after every test on the UI thread that owns the program's connection.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        EnUI(AddressOf Borro)
    End Sub

    ''' <summary>Everything the tests add goes after each one, so other reports see none of it.</summary>
    Private Shared Sub Borro()
        ' The sale ids are collected first, and the reader is closed before any DELETE runs on the
        ' same connection.
        Dim ventas As New List(Of Object)
        ' A sale belongs to these tests if any detail line has a VDT- product or its customer is
        ' Cliente VDT. UNION drops ids that match both ways.
        Using cmd As New OdbcCommand("SELECT fact_id FROM factura_detalle WHERE prod_id LIKE 'VDT-%' UNION SELECT fact_id FROM factura_cliente WHERE clie_nomyape = 'Cliente VDT'", class_ConexionODBC.CONN)
            Using dr = cmd.ExecuteReader()
                While dr.Read() : ventas.Add(dr(0)) : End While
            End Using
        End Using
        For Each v In ventas
            ' Tables that refer to a sale are cleared first and factura last. The credit note rows
            ' share the sale's fact_id, because the credit note test saves them that way.
            For Each tabla In {"factura_hist", "factura_notas_credito_det", "factura_notas_credito", "factura_cliente", "factura_detalle", "factura"}
                Valor("DELETE FROM " & tabla & " WHERE fact_id = ?", v)
            Next
        Next
        ' Products and the other rows are found by the VDT marker in their keys or names, after
        ' the sales that used them are gone.
        Valor("DELETE FROM productos_hist WHERE prod_id LIKE 'VDT-%'")
        Valor("DELETE FROM productos WHERE prod_id LIKE 'VDT-%'")
        Valor("DELETE FROM formas_pago_det WHERE descrip = '3 CUOTAS VDT'")
        Valor("DELETE FROM transportista WHERE nomyape = 'Transportes VDT'")
        Valor("DELETE FROM vendedores WHERE nomyape = 'Vendedor VDT'")
        ' Removes the settlement row that the past-settlements test inserts for this seller.
        Valor("DELETE FROM liquidaciones WHERE vendedor = 'Vendedor VDT'")
        Valor("DELETE FROM clientes WHERE clie_nombres = 'Cliente VDT'")
    End Sub

    ''' <summary>Products, an instalment plan, carriers, a seller and a customer the tests use.</summary>
    Private Shared Sub Datos()
        ' Cleaning first keeps every marker unique even when an earlier test stopped before its
        ' Dispose, so lookups by name such as Cliente find exactly one row.
        Borro()
        ' VDT-MAN has prod_precio_manual SI, so adding it opens the manual price dialog at 100.
        ' VDT-SRV has es_servicio 1 and opens the service dialog. VDT-ART at 200 is added without
        ' a dialog.
        Valor("INSERT INTO productos (prod_id, prod_descrip, prod_precio_manual, es_servicio, prod_pre1, prod_precos, iva_id, prov_id, rubro_id, marca_id, prod_habilitado, prod_stock_act, vps_id, fecha_alta, fecha_ult_mov) VALUES " &
              "('VDT-MAN', 'Corte a medida', 'SI', 0, 100, 50, 1, 1, 1, 1, 'SI', 100, 1, NOW(), NOW()), ('VDT-SRV', 'Servicio tecnico', 'NO', 1, 500, 300, 1, 1, 1, 1, 'SI', 100, 1, NOW(), NOW()), " &
              "('VDT-ART', 'Articulo comun', 'NO', 0, 200, 120, 1, 1, 1, 1, 'SI', 100, 1, NOW(), NOW())")
        ' The card method must be marked in use for the payment dialog to offer it. The plan below
        ' hangs off its id with valor 10, which turns a 200 sale into 220.
        Valor("UPDATE formas_pago SET en_uso = 'SI' WHERE descrip = 'TARJETA DE CREDITO'")
        Valor("INSERT INTO formas_pago_det (fpago_id, descrip, valor) SELECT id, '3 CUOTAS VDT', 10 FROM formas_pago WHERE descrip = 'TARJETA DE CREDITO'")
        Valor("INSERT INTO transportista (nomyape) VALUES ('Transportes VDT')")
        ' The seller is active, so the seller dialog can offer it.
        Valor("INSERT INTO vendedores (nomyape, activo, comision) VALUES ('Vendedor VDT', 'SI', 5)")
        ' The customer is enabled, so the grouping test can find it by name in the customer
        ' search.
        Valor("INSERT INTO clientes (clie_nombres, clie_habilitado, ent_id, clie_iva) VALUES ('Cliente VDT', 'SI', 1, 'Consumidor Final')")
    End Sub

    ''' <summary>
    ''' CInt of the first match; Datos leaves only one customer with this name.
    ''' </summary>
    Private Shared Function Cliente() As Integer
        Return CInt(Valor("SELECT clie_id FROM clientes WHERE clie_nombres = 'Cliente VDT'"))
    End Function

    ''' <summary>A saved remito of the test customer: two lines, 300 in all, state Inicial.</summary>
    Private Shared Function Remito() As Integer
        ' The totals follow from the two lines below. The total is 1 × 200 + 2 × 50 = 300,
        ' fact_items counts 3 units, and the cost is 120 + 2 × 25 = 170. The state is Inicial, the
        ' seller admin, and all 300 sits in iva21.
        Valor("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_items, fact_desc, fact_costo, fact_iva, fact_recargo, fact_fpago, fact_fpago_det, fact_cuotas, " &
              "fact_envio, fact_estado, fact_responsable, fact_host, fact_ctacte, fact_tipo, fact_vendedor, fact_talonario, comision_vendedor, fact_obs, negocio, postnet, tarjeta, " &
              "combinado_efe, combinado_tar, iva0, iva10, iva21, iva27, pto_venta, lista_precio, abona_con) " &
              "VALUES (1, NOW(), 300, 300, 3, 0, 170, 52.07, 0, 'EFECTIVO', '', 0, 'Retira en Comercio', 'Inicial', 'admin', 'vm', 0, 'PEDIDO (X)', 'admin', 1, 'SI', '', '', '', '', 0, 0, 0, 0, 300, 0, '0001', '1', 300)")
        ' LAST_INSERT_ID is per connection, so it returns this insert's id as long as nothing else
        ' inserts in between.
        Dim fact = CInt(Valor("SELECT LAST_INSERT_ID()"))
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_direccion, clie_iva, clie_cuit, clie_tipo_doc, clie_transport) VALUES (?, ?, 'Cliente VDT', 's/d', 'Consumidor Final', '', 'DNI', '')", fact, Cliente())
        ' Each line's price without VAT plus its VAT times quantity add back to the line total:
        ' 165.29 + 34.71 = 200, and 2 × 41.32 + 17.36 = 100.
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou, prod_preciou_sin_iva, prod_iva_xcant, prod_precos, prod_prov_id, vps_id) " &
              "VALUES (?, 'VDT-ART', 'Articulo comun', 1, 200, 165.29, 34.71, 120, 1, 1), (?, 'VDT-MAN', 'Corte a medida', 2, 50, 41.32, 17.36, 25, 1, 1)", fact, fact)
        Return fact
    End Function

    ''' <summary>
    ''' campo is placed into the SQL as written, so callers can pass expressions such as concat_ws
    ''' over both tables. The inner join returns Nothing when the sale has no factura_cliente row.
    ''' </summary>
    Private Shared Function Columna(ByVal campo As String, ByVal fact As Integer) As Object
        Return Valor("SELECT " & campo & " FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id WHERE f.fact_id = ?", fact)
    End Function

    ''' <summary>VENTAS_ABM as Gestion / Ventas opens it, with a fresh sale.</summary>
    Private Shared Function Ventas() As VENTAS_ABM
        IngresoAdministrador()
        Datos()
        ' Disposing the default instance makes the next access build a new VENTAS_ABM, so each
        ' test starts with an empty sale instead of the previous grid.
        LanteVia.My.MyProject.Forms.VENTAS_ABM.Dispose()
        Dim f = LanteVia.My.MyProject.Forms.VENTAS_ABM
        f.Show()
        Return f
    End Function

    Private Shared Function VentaCerrada() As Integer
        ' The newest id is taken as the sale the form just saved; this holds only while nothing
        ' else saves a sale in between.
        Return CInt(Valor("SELECT max(fact_id) FROM factura"))
    End Function

    ''' <summary>Ventas_GESTION showing a new remito.</summary>
    Private Shared Function Gestion(ByVal fact As Integer) As Ventas_GESTION
        Dim f = LanteVia.My.MyProject.Forms.Ventas_GESTION
        f.Show()
        ' The search type is set to internal number before the sale is selected by its id.
        f.tipobus.Text = "INT"
        f.SeleccionoVentaRemotamente(fact)
        Return f
    End Function

    <Fact>
    Public Sub El_precio_manual_se_toma_del_dialogo()
        EnUI(Sub()
                 Dim f = Ventas()
                 ' The answer is queued before the call that opens the dialog. The dialog is
                 ' modal, so that call returns only after it closes; the check inside runs once
                 ' the dialog shows.
                 Responder(Of Ventas_PRE_Man)(Sub(d)
                                                  Assert.Equal("100", d.tprecio.Text)
                                                  d.tprecio.Text = "150" : d.tdes.Text = "Corte 2x3"
                                                  d.menuAplicar.PerformClick()
                                              End Sub)
                 f.BuscoProducto_EXTERNO("VDT-MAN", 0)
                 ' Grid column 1 holds the description, column 3 the unit price and column 4 the
                 ' line total.
                 Assert.Equal("Corte 2x3", f.grilla.Item(1, 0).Value)
                 Assert.Equal(150.0, CDbl(f.grilla.Item(3, 0).Value))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_servicio_lleva_su_detalle_y_su_precio()
        EnUI(Sub()
                 Dim f = Ventas()
                 ' The type, brand and serial are appended to the line's description, which is why
                 ' only its ending is checked.
                 Responder(Of Ventas_ABM_SERVICIOS)(Sub(d)
                                                        d.ttipo.Text = "Reparacion" : d.tmarca.Text = "Acme" : d.tserie.Text = "S-1" : d.tprecio.Text = "350"
                                                        d.menuAplicar.PerformClick()
                                                    End Sub)
                 f.BuscoProducto_EXTERNO("VDT-SRV", 0)
                 Assert.EndsWith(" Reparacion Acme S-1", CStr(f.grilla.Item(1, 0).Value))
                 Assert.Equal(350.0, CDbl(f.grilla.Item(3, 0).Value))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_descuento_de_una_linea_baja_su_precio()
        EnUI(Sub()
                 Dim f = Ventas()
                 f.BuscoProducto_EXTERNO("VDT-ART", 0)
                 Responder(Of Ventas_PRECIO_PROD_MANUAL_CON_DESCUENTO)(Sub(d)
                                                                           ' 10 % off 200 gives 180 per unit, and two units
                                                                           ' make 360.
                                                                           d.tdescuento.Text = "10" : d.tcantidad.Text = "2"
                                                                           d.menuAplicar.PerformClick()
                                                                       End Sub)
                 f.EditarPrecioToolStripMenuItem.PerformClick()
                 Assert.Equal(180.0, CDbl(f.grilla.Item(3, 0).Value))
                 Assert.Equal(360.0, CDbl(f.grilla.Item(4, 0).Value))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_venta_en_efectivo_guarda_con_cuanto_abona()
        EnUI(Sub()
                 Dim f = Ventas()
                 ' cVuelto 1 makes closing the sale ask how much the customer pays. It is set back
                 ' to 0 before the assertions so later tests don't inherit it.
                 Central.cVuelto = 1
                 f.BuscoProducto_EXTERNO("VDT-ART", 0)
                 Dim vuelto As String = ""
                 Responder(Of VENTAS_VUELTO_CALCULO)(Sub(d)
                                                         d.tabona.Text = "500"
                                                         ' The change is read before Aplicar closes the
                                                         ' dialog: paying 500 for a 200 sale leaves $ 300.
                                                         vuelto = d.lvuelto.Text
                                                         d.menuAplicar.PerformClick()
                                                     End Sub)
                 f.bcerrar.PerformClick()
                 Central.cVuelto = 0
                 Dim fact = VentaCerrada()
                 Assert.Equal("$ 300", vuelto)
                 Assert.Equal(200.0, CDbl(Columna("fact_total", fact)))
                 ' abona_con keeps the amount handed over, not the total.
                 Assert.Equal(500.0, CDbl(Columna("abona_con", fact)))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_venta_con_tarjeta_en_cuotas_guarda_la_forma_de_pago()
        EnUI(Sub()
                 Dim f = Ventas()
                 f.BuscoProducto_EXTERNO("VDT-ART", 0)
                 Responder(Of VENTAS_FORMA_PAGO)(Sub(d)
                                                     d.cfpago.Text = "TARJETA DE CREDITO" : d.cfpagodet.Text = "3 CUOTAS VDT"
                                                     d.ctar.Text = "VISA" : d.tpostnet.Text = "4521"
                                                     d.menuAplicar.PerformClick()
                                                 End Sub)
                 ' The payment answer was queued first. Once the dialog closes, the form's label
                 ' shows the chosen method.
                 f.bformaspago.PerformClick()
                 Assert.Equal("TARJETA DE CREDITO", f.lformapago.Text)
                 f.bcerrar.PerformClick()
                 Dim fact = VentaCerrada()
                 ' Method, plan, card and terminal number are saved in four columns and joined
                 ' here with | to compare them in one step.
                 Assert.Equal("TARJETA DE CREDITO|3 CUOTAS VDT|VISA|4521", Columna("concat_ws('|', fact_fpago, fact_fpago_det, tarjeta, postnet)", fact))
                 ' The plan's 10 raises the total: 200 + 10 % = 220.
                 Assert.Equal(220.0, CDbl(Columna("fact_total", fact)))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub Gestion_cambia_vendedor_transportista_estado_y_fecha()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 Dim fact = Remito()
                 Dim f = Gestion(fact)
                 ' Each answer is queued right before the menu click that opens its dialog, and
                 ' Responder serves answers in order, so every dialog gets its own.
                 Responder(Of Ventas_GESTION_VEND)(Sub(d)
                                                       d.cvend.Text = "Vendedor VDT"
                                                       d.menuAplicar.PerformClick()
                                                   End Sub)
                 f.SubMenu_Cambiar_Vendedor.PerformClick()
                 Responder(Of Ventas_GESTION_TRANSP)(Sub(d)
                                                         d.ctransp.Text = "Transportes VDT"
                                                         d.menuAplicar.PerformClick()
                                                     End Sub)
                 f.SubMenu_Cambiar_Transportista.PerformClick()
                 Responder(Of Ventas_GESTION_EST)(Sub(d)
                                                      d.cest.Text = "A Enviar"
                                                      d.menuAplicar.PerformClick()
                                                  End Sub)
                 f.SubMenu_Cambiar_Estado.PerformClick()
                 Responder(Of Ventas_GESTION_FECHA_REMITO)(Sub(d)
                                                               d.tcad.Value = New Date(2024, 3, 15)
                                                               d.menuAplicar.PerformClick()
                                                           End Sub)
                 f.menuCambioFechaRemito.PerformClick()

                 ' clie_transport is in factura_cliente and the other columns in factura; the join
                 ' inside Columna covers both.
                 Assert.Equal("Vendedor VDT|Transportes VDT|A Enviar|2024-03-15", Columna("concat_ws('|', fact_vendedor, clie_transport, fact_estado, date(fact_fecha))", fact))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Cerrar_el_selector_sin_aplicar_deja_la_venta_como_estaba()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 Dim fact = Remito()
                 Dim f = Gestion(fact)
                 Responder(Of Ventas_GESTION_VEND)(Sub(d)
                                                       d.cvend.Text = "Vendedor VDT"
                                                       ' Closing without Aplicar must leave the sale
                                                       ' unchanged.
                                                       d.Close()
                                                   End Sub)
                 f.SubMenu_Cambiar_Vendedor.PerformClick()
                 Responder(Of Ventas_GESTION_FECHA_REMITO)(Sub(d)
                                                               d.tcad.Value = New Date(2024, 3, 15)
                                                               d.Close()
                                                           End Sub)
                 f.menuCambioFechaRemito.PerformClick()

                 ' admin is the seller Remito saved, and the date stays today because Remito used
                 ' NOW().
                 Assert.Equal("admin", Columna("fact_vendedor", fact))
                 Assert.Equal(Today, CDate(Columna("date(fact_fecha)", fact)))
                 ' No history row may be written for the sale when no change was applied.
                 Assert.Equal(0L, CLng(Valor("SELECT count(*) FROM factura_hist WHERE fact_id = ?", fact)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_nota_de_credito_parcial_se_guarda_por_el_importe_indicado()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 Dim fact = Remito()
                 Dim f = Gestion(fact)
                 Responder(Of Ventas_NOTA_CREDITO)(Sub(d)
                                                       ' The dialog proposes the remito's whole 300, and
                                                       ' 120 is entered to make a partial note.
                                                       Assert.Equal(300.0, CDbl(d.tcant.Text))
                                                       d.tcant.Text = "120"
                                                       d.menuAplicar.PerformClick()
                                                   End Sub)
                 f.GenerarNotaDeCreditoToolStripMenuItem.PerformClick()

                 Assert.Equal(120.0, f.vNotaCreditoMonto)
                 ' The note is stored under the sale's own fact_id as NOTA CREDITO R, with a
                 ' fiscal total of -120 and detail lines that add up to 120.
                 Assert.Equal("NOTA CREDITO R", Valor("SELECT fact_tipo FROM factura_notas_credito WHERE fact_id = ?", fact))
                 Assert.Equal(-120.0, CDbl(Valor("SELECT fiscal_total FROM factura_notas_credito WHERE fact_id = ?", fact)))
                 Assert.Equal(120.0, CDbl(Valor("SELECT sum(prod_cant * prod_preciou) FROM factura_notas_credito_det WHERE fact_id = ?", fact)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Los_datos_fiscales_de_una_venta_se_modifican_desde_el_libro_de_iva()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 Dim fact = Remito()
                 ' The type, billing date, number and sales point make the remito show up as an
                 ' invoice in the VAT book.
                 Valor("UPDATE factura SET fact_tipo = 'FACTURA B', fact_fecha_facturacion = NOW(), fiscal_numero = 77, pto_venta = '0003', fiscal_total = 300 WHERE fact_id = ?", fact)
                 Dim f = LanteVia.My.MyProject.Forms.Ventas_LIBRO_IVA
                 f.Show()
                 f.menuNuevo.PerformClick()
                 ' The row whose first cell holds the sale id becomes current, and the modify
                 ' action works on that row.
                 f.grilla.CurrentCell = f.grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(fact)).Cells(0)
                 Responder(Of VENTAS_Libro_IVA_MOD)(Sub(d)
                                                        Assert.Equal("300", d.t21.Text)
                                                        ' 242 taxed at 21 % plus 58 untaxed keep the 300
                                                        ' total; the 242 includes 42 of VAT on a net of 200.
                                                        d.t21.Text = "242" : d.tnograv.Text = "58"
                                                        ' BeginInvoke lets the save run after this handler
                                                        ' returns, so the two message boxes it opens can be
                                                        ' answered.
                                                        d.BeginInvoke(New Action(AddressOf d.menuGuardar.PerformClick))
                                                    End Sub)
                 ' Yes answers the save question, then OK answers the result message.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.ModificarValoresToolStripMenuItem.PerformClick()

                 Assert.Equal("242|58|300", Columna("concat_ws('|', iva21, iva0, fiscal_total)", fact))
                 Assert.Equal(42.0, CDbl(Columna("fiscal_iva", fact)))
                 ' The modify dialog's default instance is disposed so its next use builds a new
                 ' one.
                 LanteVia.My.MyProject.Forms.VENTAS_Libro_IVA_MOD.Dispose()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Las_liquidaciones_anteriores_muestran_las_del_vendedor()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 ' One past settlement of 45 for the test seller.
                 Valor("INSERT INTO liquidaciones (fecha, vendedor, monto, metodo) VALUES (NOW(), 'Vendedor VDT', 45, 'Liquidacion segun Ventas')")
                 Dim f = LanteVia.My.MyProject.Forms.Vendedores_ABM
                 f.Show()
                 ' Column 1 of the sellers grid holds the name, and the matching row becomes
                 ' current for the menu action.
                 f.grilla.CurrentCell = f.grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "Vendedor VDT").Cells(0)
                 Dim montos As New List(Of Double)
                 Responder(Of Ventas_LIQUIDACION_ANTERIOR)(Sub(d)
                                                               For Each r As DataGridViewRow In d.grilla.Rows
                                                                   ' Column 2 of the settlements grid holds the amount.
                                                                   montos.Add(CDbl(r.Cells(2).Value))
                                                               Next
                                                               d.Close()
                                                           End Sub)
                 f.LiquidacionesAnterioresToolStripMenuItem.PerformClick()
                 Assert.Contains(45.0, montos)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Dos_remitos_del_cliente_se_agrupan_en_una_venta()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 ' Two identical remitos of 300 each, so the grouped sale must total 600 with four
                 ' detail lines.
                 Dim r1 = Remito(), r2 = Remito()
                 ' Opened as the menu opens it, but not modal, so the test can drive it.
                 Dim d = LanteVia.My.MyProject.Forms.FACTURA_COMPACTACION
                 d.Show()
                 Responder(Of Clientes_BUS)(Sub(b)
                                                b.tbus.Text = "Cliente VDT"
                                                ' A double click on the search grid picks the
                                                ' customer. OnDoubleClick is protected, so it is
                                                ' called through reflection.
                                                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b.grilla, {EventArgs.Empty})
                                            End Sub)
                 d.bcliente.PerformClick()
                 Responder(Of FACTURA_COMPACTACION_DET_CLIE)(Sub(c)
                                                                 For Each r As DataGridViewRow In c.grilla.Rows
                                                                     ' Only the rows whose id is one of the two remitos
                                                                     ' are added to the grouping.
                                                                     If CInt(r.Cells(0).Value) = r1 Or CInt(r.Cells(0).Value) = r2 Then
                                                                         c.grilla.CurrentCell = r.Cells(0)
                                                                         c.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                                     End If
                                                                 Next
                                                                 c.Close()
                                                             End Sub)
                 d.bremitos.PerformClick()
                 ' Both remitos must be listed before invoicing.
                 Assert.Equal(2, d.grilla_remitos.RowCount)
                 d.cfac.Text = "FACTURA B"
                 ' The question, what the invoice routine answers with the seeded settings, the result.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 ResponderMensaje()
                 d.menuFacturar.PerformClick()
                 d.Close()

                 ' The grouped sale is the newest one with state Agrupado.
                 Dim nueva = CInt(Valor("SELECT max(fact_id) FROM factura WHERE fact_estado = 'Agrupado'"))
                 ' The last message answered is the result, which names the new sale's internal
                 ' number.
                 Assert.Equal("Se agruparon los remitos en la venta Nro Interno " & nueva, Mensajes.Last())
                 Assert.Equal(600.0, CDbl(Columna("fact_total", nueva)))
                 Assert.Equal(4L, CLng(Valor("SELECT count(*) FROM factura_detalle WHERE fact_id = ?", nueva)))
                 ' Both source remitos end up with FACTURADO in fact_tipo.
                 Assert.Equal("FACTURADO|FACTURADO", Valor("SELECT group_concat(fact_tipo SEPARATOR '|') FROM factura WHERE fact_id IN (?, ?)", r1, r2))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_comprobante_autorizado_se_consulta_en_AFIP()
        EnUI(Sub()
                 IngresoAdministrador()
                 Datos()
                 Dim fact = Remito()
                 ' A registered customer with a CUIT, document type and address, as the type A
                 ' invoice below needs.
                 Valor("UPDATE factura_cliente SET clie_iva = 'Resp. Inscripto', clie_cuit = '20123456786', clie_tipo_doc = 'CUIT', clie_direccion = 'Calle 1' WHERE fact_id = ?", fact)
                 ' The shop set for electronic invoicing while the test runs.
                 Dim antes = {Central.sys_FormaFactura, Central.vWSDL_PTO_VTA, Central.vWSDL_CONCEPTO, Central.com_IB, Central.com_INIACT}
                 ' The values saved in antes are put back in Finally, so later tests see the
                 ' original settings even if this test fails.
                 Central.sys_FormaFactura = "FACTURA ELECTRONICA" : Central.vWSDL_PTO_VTA = "0007" : Central.vWSDL_CONCEPTO = "Productos"
                 Central.com_IB = "901-000001-1" : Central.com_INIACT = "01/01/2020"
                 Try
                     Dim v As New VENTAS_Class
                     ' GENERACION_DE_FACTURA invoices the sale loaded here, and the one message
                     ' box it opens is answered.
                     v.buscarUnaVenta(fact)
                     ResponderMensaje()
                     GENERACION_DE_FACTURA("FACTURA A", v, New DataGridView, Now, "Todo", "0007", 0)
                     ' The number the invoice received is read back so the query can ask for it.
                     Dim nro = CStr(Valor("SELECT fiscal_numero FROM factura WHERE fact_id = ?", fact))
                     Dim resultado As String = ""
                     ' The query dialog is driven through BeginInvoke once it shows, and its
                     ' result text is copied before the dialog is closed.
                     Responder(Of VENTAS_FISCAL_BUSCO_AFIP)(Sub(d) d.BeginInvoke(Sub()
                                                                                     d.ctipo.Text = "FACTURA A" : d.cpto.Text = "0007" : d.tnro.Text = nro
                                                                                     d.menuBuscar.PerformClick()
                                                                                     resultado = d.tresultado.Text
                                                                                     d.Close()
                                                                                 End Sub))
                     Dim f = LanteVia.My.MyProject.Forms.Ventas_LIBRO_IVA
                     f.Show()
                     ' This button opens the query dialog that the answer above is waiting for.
                     f.bInfoFE.PerformClick()
                     f.Close()
                     ' Only the first space-separated part of the stored cae is compared with the
                     ' result, together with the amount of 300.
                     Assert.Contains("CAE: " & CStr(Valor("SELECT cae FROM factura WHERE fact_id = ?", fact)).Split(" "c)(0), resultado)
                     Assert.Contains("Importe: 300", resultado)
                 Finally
                     Central.sys_FormaFactura = antes(0) : Central.vWSDL_PTO_VTA = antes(1) : Central.vWSDL_CONCEPTO = antes(2)
                     Central.com_IB = antes(3) : Central.com_INIACT = antes(4)
                 End Try
             End Sub)
    End Sub
End Class

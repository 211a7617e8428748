Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The sale form (VENTAS_ABM), sales management (Ventas_GESTION) and the restaurant (RESTO_ABM), each
''' opened from its menu item and worked as a cashier does: products by code, by search and by the
''' quantity dialog, a customer, the payment, the sale type; then the sale found again, annotated,
''' invoiced, changed and mailed.
''' </summary>
Public Class VentasTests

    ''' <summary>Two products of the tests, with 50 units each before every test.</summary>
    Private Shared Sub Productos()
        ' VT-YERBA stands as the marker for both rows, so the pair is inserted only on the first
        ' run and reused after that. Its list prices (pre1 1000 and 500, pre2 1100 and 550) are
        ' the figures behind the totals the tests assert.
        If CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = 'VT-YERBA'")) = 0 Then
            Valor("INSERT INTO productos (prod_id, prod_descrip, prod_precio_manual, es_servicio, prod_pre1, prod_pre2, prod_precos, iva_id, prov_id, rubro_id, marca_id, prod_habilitado, vps_id, fecha_alta, fecha_ult_mov, prod_observaciones) VALUES " &
                  "('VT-YERBA', 'Yerba VT 1kg', 'NO', 0, 1000, 1100, 600, 1, 1, 1, 1, 'SI', 1, NOW(), NOW(), 'Paquete de 1 kilo'), ('VT-AZUCAR', 'Azucar VT 1kg', 'NO', 0, 500, 550, 300, 1, 1, 1, 1, 'SI', 1, NOW(), NOW(), '')")
        End If
        ' The stock is reset on every call, outside the insert check. Each test therefore starts
        ' from 50 units, whatever earlier sales left, and asserts 49, 47 or 50 against that base.
        Valor("UPDATE productos SET prod_stock_act = 50 WHERE prod_id IN ('VT-YERBA', 'VT-AZUCAR')")
    End Sub

    ''' <summary>
    ''' Returns the current stock of one product as a Double, so tests can compare it to 50 minus
    ''' the units a sale took.
    ''' </summary>
    Private Shared Function Stock(ByVal prod As String) As Double
        Return CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = ?", prod))
    End Function

    ''' <summary>A customer with account enabled; returns its name.</summary>
    Private Shared Function Cliente() As String
        ' The millisecond time stamp keeps names apart between runs. The customer search takes the
        ' first grid row, so it relies on the typed name matching only this customer.
        Dim nombre = "Cliente VT " & Now.ToString("HHmmssfff")
        Valor("INSERT INTO clientes (clie_nombres, clie_direccion, loc_id, clie_habilitado, clie_hab_cta, clie_iva, ent_id) VALUES (?, 'Calle 1', 1, 'SI', 'SI', 'Consumidor Final', 1)", nombre)
        Return nombre
    End Function

    ''' <summary>The number of the sale just closed, as the form shows it ("Ultimo Nro").</summary>
    Private Shared Function UltimaVenta(ByVal f As VENTAS_ABM) As Integer
        ' Takes the text after the colon of lnumero and converts it. For example, "Ultimo Nro: 57"
        ' splits into "Ultimo Nro" and " 57", and CInt gives 57. A label with no colon throws,
        ' because index 1 does not exist.
        Return CInt(f.lnumero.Text.Split(":"c)(1))
    End Function

    ''' <summary>
    ''' campo goes into the SQL text as it is written, so callers pass fixed column lists or
    ''' concat_ws expressions, while the sale number goes as a parameter. The inner join yields a
    ''' value only for sales that also have a factura_cliente row.
    ''' </summary>
    Private Shared Function Columna(ByVal campo As String, ByVal fact As Integer) As Object
        Return Valor("SELECT " & campo & " FROM factura f INNER JOIN factura_cliente fc ON f.fact_id = fc.fact_id WHERE f.fact_id = ?", fact)
    End Function

    ''' <summary>
    ''' Looks up the control's non-public instance method by name whose single parameter is exactly
    ''' the runtime type of e. A KeyPressEventArgs therefore selects OnKeyPress(KeyPressEventArgs),
    ''' and KeyEventArgs selects OnKeyDown.
    ''' </summary>
    Private Shared Sub Disparo(ByVal c As Object, ByVal metodo As String, ByVal e As EventArgs)
        Dim m = c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing)
        ' Invoking the On... method raises the event as a real key or click would. A name with no
        ' match leaves m as Nothing, and this line then throws.
        m.Invoke(c, New Object() {e})
    End Sub

    ''' <summary>A key typed on the form (the sale forms see every key first).</summary>
    Private Shared Sub Tecla(ByVal c As Control, ByVal k As Char)
        ' The key goes to the form itself, not to the focused box, so the form's key handling
        ' decides what Enter or "+" does.
        Disparo(c, "OnKeyPress", New KeyPressEventArgs(k))
    End Sub

    ''' <summary>A product code typed in the sale and Enter.</summary>
    Private Shared Sub Codigo(ByVal f As VENTAS_ABM, ByVal cod As String)
        f.tcod.Text = cod
        ' ChrW(13) is Enter; the form reads the code already placed in tcod when it handles the
        ' key.
        Tecla(f, ChrW(13))
    End Sub

    ''' <summary>The customer search gets part of the name and Enter on the grid.</summary>
    Private Shared Sub EligoCliente(ByVal nombre As String)
        ' The answer is set up before the caller clicks bcliente, the button that shows the
        ' search.
        Responder(Of Clientes_BUS)(Sub(b)
                                       b.tbus.Text = nombre
                                       ' Row 0 holds the first match of the typed name, and column
                                       ' 1 is the cell made current before Enter picks it.
                                       b.grilla.CurrentCell = b.grilla.Item(1, 0)
                                       Disparo(b.grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                   End Sub)
    End Sub

    ''' <summary>VENTAS_ABM as Gestión / Ventas opens it, with a fresh sale.</summary>
    Private Shared Function Ventas() As VENTAS_ABM
        ' Every sale test goes through here, so login and the product reset happen before the menu
        ' opens the form.
        IngresoAdministrador()
        Productos()
        ' Disposing the default instance makes My.Forms create a fresh VENTAS_ABM on its next use.
        ' Without this, lines and settings left by a previous test would carry into the new sale.
        LanteVia.My.MyProject.Forms.VENTAS_ABM.Dispose()
        Central.SubMenuVentas.PerformClick()
        ' Returns the default instance that the menu click just opened, so the test works on the
        ' same form the user would see.
        Return LanteVia.My.MyProject.Forms.VENTAS_ABM
    End Function

    ''' <summary>Gestión de Ventas as the menu opens it (on the last sale).</summary>
    Private Shared Function Gestion() As Ventas_GESTION
        ' Same reset as for the sale form. No login happens here, so callers must have logged in
        ' already, as VentaCerrada does through Ventas.
        LanteVia.My.MyProject.Forms.Ventas_GESTION.Dispose()
        Central.SubMenuGestion.PerformClick()
        Return LanteVia.My.MyProject.Forms.Ventas_GESTION
    End Function

    ''' <summary>A sale number typed in the management window and Enter.</summary>
    Private Shared Sub Busco(ByVal g As Ventas_GESTION, ByVal nro As String)
        g.tnro.Text = nro
        ' Enter goes straight to tnro's own key handler, not to the form as in Tecla.
        Disparo(g.tnro, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>A cash sale of one of each product, closed, for the management tests; returns its number.</summary>
    Private Shared Function VentaCerrada(Optional ByVal nombre As String = "") As Integer
        Dim f = Ventas()
        Codigo(f, "VT-YERBA")
        Codigo(f, "VT-AZUCAR")
        ' An empty name leaves the sale without a chosen customer, closed with whatever payment
        ' and type the fresh form starts with. In the management tests that comes out as 1000 +
        ' 500 = 1500.
        If nombre <> "" Then
            EligoCliente(nombre)
            f.bcliente.PerformClick()
        End If
        f.bcerrar.PerformClick()
        ' The number is read before Dispose, because it comes from the form's label.
        Dim fact = UltimaVenta(f)
        f.Dispose()
        Return fact
    End Function

    ''' <summary>Runs the action with the shop set for electronic invoicing at point of sale 0007, then puts the settings back.</summary>
    Private Shared Sub ConFacturaElectronica(ByVal accion As Action)
        ' The five settings are kept in this order, and the Finally block puts them back by the
        ' same indexes 0 to 4.
        Dim antes = {Central.sys_FormaFactura, Central.vWSDL_PTO_VTA, Central.vWSDL_CONCEPTO, Central.com_IB, Central.com_INIACT}
        Central.sys_FormaFactura = "FACTURA ELECTRONICA"
        Central.vWSDL_PTO_VTA = "0007"
        Central.vWSDL_CONCEPTO = "Productos"
        Central.com_IB = "901-000001-1"
        Central.com_INIACT = "01/01/2020"
        ' The point-of-sale row is tagged with detalle 'VT' so the Finally block can remove
        ' exactly this row afterwards.
        Valor("INSERT INTO puntos_venta (pto_venta, detalle, ent_id, tipo) VALUES ('0007', 'VT', 1, 'FACTURA ELECTRONICA')")
        Try
            accion()
        Finally
            ' Runs even when an assertion inside accion fails, so later tests see neither the
            ' extra point of sale nor the electronic-invoice settings.
            Valor("DELETE FROM puntos_venta WHERE detalle = 'VT'")
            Central.sys_FormaFactura = antes(0) : Central.vWSDL_PTO_VTA = antes(1) : Central.vWSDL_CONCEPTO = antes(2)
            Central.com_IB = antes(3) : Central.com_INIACT = antes(4)
        End Try
    End Sub

    <Fact>
    Public Sub Una_venta_de_dos_productos_a_cuenta_corriente_baja_el_stock_y_deja_la_deuda_y_el_adelanto()
        ' Yerba comes in at 1 unit and azucar at the 3 units set in the quantity dialog. That
        ' gives 1000 + 3 × 500 = 2500, 4 items, and stock of 49 and 47.
        EnUI(Sub()
                 Dim f = Ventas()
                 Dim nombre = Cliente()
                 ' The message answer is prepared before the unknown code, and its text becomes
                 ' Mensajes(0).
                 ResponderMensaje()
                 Codigo(f, "VT-NOEXISTE")
                 Assert.Contains("NO esta Habilitado", Mensajes(0))
                 ' A code the shop does not sell adds no line to the grid.
                 Assert.Equal(0, f.grilla.RowCount)

                 Codigo(f, "VT-YERBA")
                 ' The quantity chosen here applies to the next code entered, azucar, not to the
                 ' yerba already on the grid.
                 Responder(Of Ventas_Cant_Man)(Sub(d)
                                                   d.tcant.Text = "3"
                                                   d.menuAplicar.PerformClick()
                                               End Sub)
                 f.bCantManual.PerformClick()
                 Codigo(f, "VT-AZUCAR")
                 Dim obs = ""
                 Responder(Of Ventas_PRODUCTO_OBS)(Sub(d)
                                                       obs = d.lObservacion.Text
                                                       d.menuAplicar.PerformClick()
                                                   End Sub)
                 ' Row 0 is the yerba line, so the description dialog shows its prod_observaciones
                 ' text.
                 f.grilla.CurrentCell = f.grilla.Item(0, 0)
                 f.menuVerDescripcionProducto.PerformClick()
                 ' Asserted after the click, because obs is filled only when the dialog opens
                 ' inside the click.
                 Assert.Equal("Paquete de 1 kilo", obs)

                 EligoCliente(nombre)
                 f.bcliente.PerformClick()
                 Assert.Equal(nombre, f.lclie_nom.Text)
                 ' Current account with 1000 paid up front. The checks below expect a debt of the
                 ' full 2500, a 1000 advance, and that 1000 recorded as cash.
                 Responder(Of VENTAS_FORMA_PAGO)(Sub(d)
                                                     d.cfpago.Text = "CUENTA CORRIENTE"
                                                     d.tmonto.Text = "1000"
                                                     d.menuAplicar.PerformClick()
                                                 End Sub)
                 f.bformaspago.PerformClick()
                 f.bcerrar.PerformClick()
                 ' An empty grid after closing shows the form is ready for the next sale.
                 Assert.Equal(0, f.grilla.RowCount)

                 Dim fact = UltimaVenta(f)
                 Assert.Equal(nombre & "|PEDIDO (X)|CUENTA CORRIENTE|2500|4", Columna("concat_ws('|', clie_nomyape, fact_tipo, fact_fpago, fact_total, fact_items)", fact))
                 Assert.Equal(49.0, Stock("VT-YERBA"))
                 Assert.Equal(47.0, Stock("VT-AZUCAR"))
                 Assert.Equal("DEUDA 2500|PAGO ADELANTO 1000", Valor("SELECT group_concat(concat(operacion, ' ', monto) ORDER BY id SEPARATOR '|') FROM cuenta_corriente WHERE fact_id = ?", fact))
                 Assert.Equal("EFECTIVO 1000", Valor("SELECT concat(forma_pago, ' ', importe) FROM cuenta_corriente_clie_fp fp INNER JOIN cuenta_corriente c ON c.id = fp.ccid WHERE c.fact_id = ?", fact))
                 ' One history row for each product line (2), not one for each unit (4).
                 Assert.Equal(2L, CLng(Valor("SELECT count(*) FROM productos_hist WHERE fact_id = ?", fact)))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_cantidad_fraccionada_toma_el_precio_de_su_escala_acumulada()
        EnUI(Sub()
                 Dim f = Ventas()
                 ' Pack rows are removed before the product they refer to, then both are
                 ' recreated, so each run starts from the same price scale.
                 Valor("DELETE FROM productos_bulto WHERE prod_id = 'VT-QUESO'")
                 Valor("DELETE FROM productos WHERE prod_id = 'VT-QUESO'")
                 ' bulk_cant_acu 'SI' and the half-kilo pack at 900 are what the asserted price
                 ' depends on, against the product's own 1000.
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prod_precio_manual, es_servicio, prod_pre1, prod_precos, iva_id, prov_id, rubro_id, marca_id, prod_habilitado, vps_id, bulk_cant_acu, prod_stock_act) " &
                       "VALUES ('VT-QUESO', 'Queso VT', 'NO', 0, 1000, 600, 1, 1, 1, 1, 'SI', 1, 'SI', 50)")
                 Valor("INSERT INTO productos_bulto (prod_bulto_id, prod_id, prod_descr, prod_cantbul, prod_pre, vps_id) VALUES ('VT-QUESO-MEDIO', 'VT-QUESO', 'Medio kilo', 0.5, 900, 1)")
                 Responder(Of Ventas_Cant_Man)(Sub(d)
                                                   ' The quantity uses a decimal comma, like the other
                                                   ' decimal amounts typed in these tests.
                                                   d.tcant.Text = "0,5"
                                                   d.menuAplicar.PerformClick()
                                               End Sub)
                 f.bCantManual.PerformClick()
                 Codigo(f, "VT-QUESO")
                 ' Column 3 of the first line holds the unit price: 0.5 units take the 900 of the
                 ' 0.5 pack, not the prod_pre1 of 1000.
                 Assert.Equal(900.0, CDbl(f.grilla.Item(3, 0).Value))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub Un_pedido_imprime_su_remito()
        EnUI(Sub()
                 Dim f = Ventas()
                 ' Printing of orders is switched on only for this sale and restored in Finally,
                 ' so other tests print nothing.
                 Dim antes = Central.ven_imp_ped
                 Central.ven_imp_ped = True
                 Try
                     Codigo(f, "VT-YERBA")
                     Codigo(f, "VT-AZUCAR")
                     ' A fresh sale starts as PEDIDO (X); the later tests step from there with
                     ' menuTipoVenta.
                     Assert.Equal("PEDIDO (X)", f.lventa.Text)
                     f.bcerrar.PerformClick()
                 Finally
                     Central.ven_imp_ped = antes
                 End Try
                 Dim fact = UltimaVenta(f)
                 ' One unit of each product gives 1000 + 500 = 1500, paid in cash by default.
                 Assert.Equal("PEDIDO (X)|EFECTIVO|1500", Columna("concat_ws('|', fact_tipo, fact_fpago, fact_total)", fact))
                 ' LastPrinted starts with the report name and then carries the printed text, so
                 ' the line descriptions can be looked for in it.
                 Assert.StartsWith("imp_REMITO_v2", ReportDocument.LastPrinted)
                 Assert.Contains("Yerba VT 1kg", ReportDocument.LastPrinted)
                 Assert.Contains("Azucar VT 1kg", ReportDocument.LastPrinted)
                 ' Unlike a quote, an order takes its unit out of stock: 50 - 1 = 49.
                 Assert.Equal(49.0, Stock("VT-AZUCAR"))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub Un_presupuesto_vacio_se_rechaza_y_con_dos_productos_se_guarda_sin_tocar_el_stock()
        ' Set inside the dialog's answer and asserted after EnUI returns.
        Dim siguiente = False
        EnUI(Sub()
                 Dim f = Ventas()
                 ' One click on the sale type moves from PEDIDO (X) to PRESUPUESTO.
                 f.menuTipoVenta.PerformClick()
                 Assert.Equal("PRESUPUESTO", f.lventa.Text)
                 ResponderMensaje()
                 ' Closing with no lines is refused, and the form stays on the same empty quote.
                 f.bcerrar.PerformClick()
                 Assert.Contains("no es posible cerrar una venta vacia", Mensajes(0))

                 ' The product search: a word of the description, Enter moves on to the pack code, Enter on the list picks.
                 Responder(Of Productos_BUS_OBJ)(Sub(d)
                                                     d.tbus.Text = "Yerba VT"
                                                     ' Focus starts on tbus, so ActiveControl afterwards
                                                     ' shows where Enter moved it.
                                                     d.tbus.Focus()
                                                     Disparo(d.tbus, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                                     siguiente = d.ActiveControl Is d.tcodigo
                                                     ' Enter on the grid picks the current row, the first
                                                     ' product found for the typed words.
                                                     Disparo(d.grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                 End Sub)
                 f.bproducto.PerformClick()
                 Codigo(f, "VT-AZUCAR")
                 f.bcerrar.PerformClick()
                 Dim fact = UltimaVenta(f)
                 ' The quote is saved as Finalizado with both lines and 1000 + 500 = 1500.
                 Assert.Equal("PRESUPUESTO|Finalizado|1500|2", Columna("concat_ws('|', fact_tipo, fact_estado, fact_total, fact_items)", fact))
                 ' A quote leaves stock at the 50 units set by Productos.
                 Assert.Equal(50.0, Stock("VT-YERBA"))
                 Assert.Equal(50.0, Stock("VT-AZUCAR"))
                 f.Dispose()
             End Sub)
        Assert.True(siguiente)
    End Sub

    <Fact>
    Public Sub Un_producto_no_habilitado_se_rechaza_con_el_aviso_de_producto()
        Dim texto = ""
        Dim filas = -1
        EnUI(Sub()
                 Dim f = Ventas()
                 ' The real company code is kept so the Finally block can put it back.
                 Dim empresa = Central.com_empcodigo
                 ' Productos resets only stock, not prod_habilitado, so the Finally block must
                 ' enable the product again, or every later test would be refused yerba.
                 Valor("UPDATE productos SET prod_habilitado = 'NO' WHERE prod_id = 'VT-YERBA'")
                 ' Company code 1251 gets the product's notices in MSGBOX_PRODUCTO.
                 Central.com_empcodigo = 1251
                 Try
                     Responder(Of MSGBOX_PRODUCTO)(Sub(m)
                                                       ' Label4 carries the notice text, read before the
                                                       ' dialog is closed.
                                                       texto = m.Label4.Text
                                                       m.bcerrar.PerformClick()
                                                   End Sub)
                     Codigo(f, "VT-YERBA")
                     ' Read inside the Try, while the form still exists, and asserted after EnUI.
                     filas = f.grilla.Rows.Count
                 Finally
                     Central.com_empcodigo = empresa
                     Valor("UPDATE productos SET prod_habilitado = 'SI' WHERE prod_id = 'VT-YERBA'")
                     f.Dispose()
                 End Try
             End Sub)
        Assert.Equal("Error, el producto NO esta Habilitado para la venta", texto)
        Assert.Equal(0, filas)
    End Sub

    <Fact>
    Public Sub Un_producto_de_optica_pide_el_cliente_y_la_receta_da_su_precio()
        Dim fact = 0
        EnUI(Sub()
                 Dim f = Ventas()
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prod_precio_manual, es_servicio, prod_pre1, prod_precos, iva_id, prov_id, rubro_id, marca_id, prod_habilitado, vps_id, prod_stock_act) " &
                       "SELECT 'VT-ANTEOJO', 'Anteojo VT', 'NO', 2, 100, 50, 1, 1, 1, 1, 'SI', 1, 50 FROM dual WHERE NOT EXISTS (SELECT 1 FROM productos WHERE prod_id = 'VT-ANTEOJO')")
                 ResponderMensaje()
                 ' The first try has no customer yet, and its refusal becomes Mensajes(0).
                 Codigo(f, "VT-ANTEOJO")
                 EligoCliente(Cliente())
                 f.bcliente.PerformClick()
                 Responder(Of MODULO_OPTICA)(Sub(o)
                                                 o.tle_od_esf.Text = "-1,25"
                                                 o.tle_cristal_pre.Text = "1000"
                                                 o.tle_armazon_pre.Text = "2000"
                                                 o.tdoc_receta.Text = "Dr. VT"
                                                 o.menuSalir.PerformClick()
                                             End Sub)
                 ' The same code, entered again now that a customer is set, opens MODULO_OPTICA
                 ' with the answer prepared above.
                 Codigo(f, "VT-ANTEOJO")
                 f.bcerrar.PerformClick()
                 fact = UltimaVenta(f)
                 f.Dispose()
                 ' The optical form's default instance is disposed so the next test that uses it
                 ' gets a fresh one.
                 LanteVia.My.MyProject.Forms.MODULO_OPTICA.Dispose()
             End Sub)
        Assert.Equal("Ingrese un Cliente para cargar el Modulo de Optica", Mensajes(0))
        ' The sale total is lens plus frame from the prescription, 1000 + 2000 = 3000, not the
        ' product's list price of 100.
        Assert.Equal(3000.0, CDbl(Columna("fact_total", fact)))
        ' The prescription fields are stored in factura_optica as typed, including the decimal
        ' comma in -1,25.
        Assert.Equal("-1,25 1000 2000 Dr. VT", Valor("SELECT concat_ws(' ', le_od_esf, le_cristal_pre, le_armazon_pre, doc_receta) FROM factura_optica WHERE fact_id = ?", fact))
    End Sub

    <Fact>
    Public Sub Una_factura_B_grande_pide_el_documento_y_sale_con_CAE()
        EnUI(Sub()
                 Dim f = Ventas()
                 Dim tope = Central.vIMPORTE_MAXIMO_AFIP
                 ' Lowering the limit to 1000 makes this 1500 sale large enough for the form to
                 ' ask for the buyer's document. The old limit is restored in Finally.
                 Central.vIMPORTE_MAXIMO_AFIP = 1000
                 Try
                     ConFacturaElectronica(Sub()
                                               ' Three clicks from the fresh PEDIDO (X) reach
                                               ' FACTURA B.
                                               For i = 1 To 3 : f.menuTipoVenta.PerformClick() : Next
                                               Assert.Equal("FACTURA B", f.lventa.Text)
                                               Codigo(f, "VT-YERBA")
                                               Codigo(f, "VT-AZUCAR")
                                               ' The first document, "123", is refused, and its
                                               ' error is the first message answered.
                                               EnDialogo(Of Ventas_DNI_CLIENTE)(Sub(d)
                                                                                    d.tDNI.Text = "123"
                                                                                    d.menuAplicar.PerformClick()
                                                                                End Sub)
                                               ResponderMensaje()
                                               ' The second document is accepted; the message
                                               ' answered next is the approval text checked as
                                               ' Mensajes(1).
                                               EnDialogo(Of Ventas_DNI_CLIENTE)(Sub(d)
                                                                                    d.tDNI.Text = "30111222"
                                                                                    d.menuAplicar.PerformClick()
                                                                                End Sub)
                                               ResponderMensaje()
                                               f.bcerrar.PerformClick()
                                           End Sub)
                 Finally
                     Central.vIMPORTE_MAXIMO_AFIP = tope
                 End Try
                 Assert.Equal("Error en DNI ingresado", Mensajes(0))
                 Assert.StartsWith("FACTURA ELECTRONICA APROBADA POR AFIP", Mensajes(1))
                 Dim fact = UltimaVenta(f)
                 ' The accepted document is stored on the sale with its type, DNI.
                 Assert.Equal("FACTURA B|1500|30111222|DNI", Columna("concat_ws('|', fact_tipo, fact_total, clie_cuit, clie_tipo_doc)", fact))
                 ' The stored code is checked only for its shape: 14 digits starting with 7,
                 ' followed by the HOMOLOGACION suffix.
                 Assert.Matches("^7\d{13} - HOMOLOGACION$", CStr(Columna("cae", fact)))
                 f.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_gestion_busca_una_venta_la_anota_y_la_manda_por_mail_con_copia()
        Dim fact = 0
        ' The mail sink is shared by every run: the address names this run.
        Dim destino = "cliente" & Guid.NewGuid().ToString("N") & "@example.com"
        EnUI(Sub()
                 fact = VentaCerrada()
                 Dim g = Gestion()
                 ResponderMensaje()
                 ' Non-numeric text is refused with a message, and the window stays on the same
                 ' sale.
                 Busco(g, "abc")
                 Assert.Contains("valor numerico", Mensajes(0))
                 Busco(g, fact.ToString())
                 ' Two grid rows, one for each product of VentaCerrada, with its total of 1500.
                 Assert.Equal(2, g.grilla.RowCount)
                 Assert.Contains("1500", g.ltot.Text)

                 ' The note and the operation code are written together on the sale, as the next
                 ' assertion reads them back from factura.
                 Responder(Of Ventas_GESTION_OBS)(Sub(d)
                                                      d.tobs.Text = "Entregar por la tarde"
                                                      d.toperacion.Text = "OP-77"
                                                      d.menuAplicar.PerformClick()
                                                  End Sub)
                 g.bobservaciones.PerformClick()
                 Assert.Equal("Entregar por la tarde|OP-77", Columna("concat_ws('|', fact_obs, operacion_tp)", fact))

                 EnDialogo(Of Ventas_MAIL_SENDER)(Sub(d)
                                                      d.tmail_to.Text = destino
                                                      d.tmail_copia.Text = "copia@example.com"
                                                      d.menuAplicar.PerformClick()
                                                  End Sub)
                 ResponderMensaje()
                 g.menuMAIL_REMITO.PerformClick()
                 ' Last is used because the approval message of sending comes at the end of
                 ' whatever the send shows.
                 Assert.Equal("El mail fue enviado correctamente", Mensajes.Last())
                 ' Sending is also recorded in the sale's history.
                 Assert.Contains("Envio de Mail a Cliente", CStr(Valor("SELECT group_concat(hst_accion) FROM factura_hist WHERE fact_id = ?", fact)))
                 g.Close()
                 LanteVia.My.MyProject.Forms.Ventas_MAIL_SENDER.Dispose()
             End Sub)
        ' The mail sink keeps each message as a file.
        Dim archivo = Directory.GetFiles("/var/lib/lantevia/correo/new").Single(Function(x) File.ReadAllLines(x).Contains("X-RcptTo: " & destino & ", copia@example.com"))
        Dim mail = File.ReadAllLines(archivo)
        ' The file is deleted after reading so the shared folder does not fill up across runs.
        File.Delete(archivo)
        ' The remito travels as a PDF attachment named after the sale number.
        Assert.Contains("content-disposition: attachment; filename=Remito_" & fact & ".PDF", mail)
    End Sub

    <Fact>
    Public Sub La_gestion_factura_un_remito_como_factura_B_y_pide_el_punto_de_venta()
        EnUI(Sub()
                 ' The sale is closed before electronic invoicing is switched on, so it is saved
                 ' as an ordinary order.
                 Dim fact = VentaCerrada()
                 ConFacturaElectronica(Sub()
                                           Dim g = Gestion()
                                           Busco(g, fact.ToString())
                                           EnDialogo(Of Ventas_GESTION_FAC)(Sub(d)
                                                                                d.cfac.Text = "FACTURA B"
                                                                                ' Enter in the type box is tried first, with no
                                                                                ' point of sale yet, and gives the first refusal.
                                                                                Disparo(d.cfac, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                                                                                ' Aplicar without a point of sale gives the same
                                                                                ' refusal, the second message.
                                                                                d.menuAplicar.PerformClick()
                                                                                ' Only after 0007, the point added by
                                                                                ' ConFacturaElectronica, is chosen does Aplicar go
                                                                                ' through to the invoice.
                                                                                d.cpto.Text = "0007"
                                                                                d.menuAplicar.PerformClick()
                                                                            End Sub)
                                           ' Three answers for the two refusals and the approval,
                                           ' in that order.
                                           ResponderMensaje()
                                           ResponderMensaje()
                                           ResponderMensaje()
                                           g.bFACTURAR.PerformClick()
                                           g.Close()
                                       End Sub)
                 ' Enter in the type list checks what Aplicar checks.
                 Assert.Contains("Debe seleccionar un punto de venta", Mensajes(0))
                 Assert.Contains("Debe seleccionar un punto de venta", Mensajes(1))
                 Assert.StartsWith("FACTURA ELECTRONICA APROBADA POR AFIP", Mensajes(2))
                 Assert.Equal("FACTURA B|0007", Columna("concat_ws('|', fact_tipo, pto_venta)", fact))
                 ' An approved invoice gets a fiscal number above zero on the same sale.
                 Assert.True(CLng(Columna("fiscal_numero", fact)) > 0)
             End Sub)
    End Sub

    <Fact>
    Public Sub La_gestion_cambia_la_forma_de_pago_los_datos_del_cliente_y_la_lista_de_precios()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim nombre = Cliente()
                 Dim estado = Central.ven_est_def
                 Dim fact = 0
                 ' The default state is forced only while the sale is closed, and the real setting
                 ' is restored in Finally.
                 Central.ven_est_def = "Inicial"
                 Try
                     fact = VentaCerrada(nombre)
                 Finally
                     Central.ven_est_def = estado
                 End Try
                 Dim proveedores = "SELECT group_concat(proveedor SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?"
                 ' Each of the two lines is stored under its product's supplier. The same query
                 ' runs again after the sale is edited.
                 Assert.Equal("Proveedor General|Proveedor General", Valor(proveedores, fact))
                 ' The expiry date is set directly to today plus 5, a known starting point for the
                 ' changes below.
                 Valor("UPDATE factura SET fecha_caduca = ? WHERE fact_id = ?", Today.AddDays(5), fact)
                 Dim g = Gestion()
                 Busco(g, fact.ToString())

                 ' An expiry date already past is refused; a later one is saved with its history.
                 For Each dias In {-1, 10}
                     ' Copied into a local so the dialog's answer uses this pass's number of days.
                     Dim d = dias
                     Responder(Of Ventas_GESTION_FECHA_REMITO)(Sub(p)
                                                                   p.tcad.Value = Today.AddDays(d)
                                                                   p.menuAplicar.PerformClick()
                                                               End Sub)
                     g.CambiarFechaCaducidadToolStripMenuItem.PerformClick()
                 Next
                 ' The date already past (-1) is refused, so today plus 10 is the only change
                 ' saved, with one history row.
                 Assert.Equal(Today.AddDays(10), CDate(Columna("fecha_caduca", fact)))
                 Assert.Equal(1L, CLng(Valor("SELECT count(*) FROM factura_hist WHERE fact_id = ? AND hst_accion LIKE 'Cambio de Fecha de Caducidad%'", fact)))

                 Responder(Of VENTAS_GESTION_FORMAPAGO_V2)(Sub(d)
                                                               d.cfpago.Text = "TARJETA DE DEBITO"
                                                               d.ctar.Text = "VISA"
                                                               d.tpostnet.Text = "9988"
                                                               d.menuAplicar.PerformClick()
                                                           End Sub)
                 ' The payment dialog's answer sets card, brand and postnet, and all three are
                 ' read back from the sale.
                 g.bcambioFPAGO.PerformClick()
                 Assert.Equal("TARJETA DE DEBITO|VISA|9988", Columna("concat_ws('|', fact_fpago, tarjeta, postnet)", fact))

                 ' The seven-digit CUIT is refused with a message answered next, and the dialog is
                 ' answered a second time with a valid one.
                 EnDialogo(Of Ventas_DATOS_CLIENTE)(Sub(d)
                                                        d.cdocTip.Text = "CUIT"
                                                        d.tcuit.Text = "2012345"
                                                        d.menuAplicar.PerformClick()
                                                    End Sub)
                 ResponderMensaje()
                 EnDialogo(Of Ventas_DATOS_CLIENTE)(Sub(d)
                                                        d.tcuit.Text = "20123456786"
                                                        d.tmail.Text = "cli@example.com"
                                                        d.menuAplicar.PerformClick()
                                                    End Sub)
                 ' Both dialog answers are used by this one click: first the refused CUIT, then
                 ' the valid one with the mail.
                 g.CambioDeCuitAlClienteToolStripMenuItem.PerformClick()
                 Assert.Contains("Cuit ingresado no es válido", Mensajes(0))
                 Assert.Equal("20123456786|CUIT|cli@example.com", Columna("concat_ws('|', clie_cuit, clie_tipo_doc, clie_mail)", fact))
                 ' The management window shows the new mail at once, without searching the sale
                 ' again.
                 Assert.Equal("Mail: cli@example.com", g.lclie_mail.Text)

                 ' The admin password is needed before the price list can be changed.
                 Responder(Of Password_CONF)(Sub(p)
                                                 p.tclave.Text = "admin"
                                                 p.menuAplicar.PerformClick()
                                             End Sub)
                 Responder(Of Ventas_CAMBIO_LISTA)(Sub(d)
                                                       d.clista.Text = Central.ven_lista2
                                                       d.menuAplicar.PerformClick()
                                                   End Sub)
                 g.ActualizarPreciosToolStripMenuItem.PerformClick()
                 ' With the second list the lines take their pre2 prices, 1100 + 550 = 1650.
                 Assert.Equal(1650.0, CDbl(Columna("fact_total", fact)))
                 Assert.Equal("1100|550", Valor("SELECT group_concat(prod_preciou ORDER BY prod_preciou DESC SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?", fact))

                 ' The edited sale writes its lines again, each under its product's supplier, and its
                 ' customer's name, here with an apostrophe.
                 Valor("UPDATE clientes SET clie_nombres = ? WHERE clie_nombres = ?", nombre & " D'Angelo", nombre)
                 ' Editing opens the sale on VENTAS_ABM, and closing it saves the lines and the
                 ' customer's name again.
                 g.MenuEditarVenta.PerformClick()
                 Dim v = LanteVia.My.MyProject.Forms.VENTAS_ABM
                 v.bcerrar.PerformClick()
                 v.Dispose()
                 Assert.Equal("Proveedor General|Proveedor General", Valor(proveedores, fact))
                 ' The apostrophe must reach the stored name unchanged.
                 Assert.Equal(nombre & " D'Angelo", Columna("clie_nomyape", fact))
                 g.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_gestion_elimina_una_venta_con_la_clave_del_administrador_y_devuelve_el_stock()
        EnUI(Sub()
                 Dim fact = VentaCerrada()
                 Assert.Equal(49.0, Stock("VT-YERBA"))
                 Dim g = Gestion()
                 Busco(g, fact.ToString())
                 ' The wrong password comes first, then the admin one; each pass answers one
                 ' message.
                 For Each clave In {"otra", "admin"}
                     Dim c = clave
                     Responder(Of Password_CONF)(Sub(p)
                                                     p.tclave.Text = c
                                                     p.menuAplicar.PerformClick()
                                                 End Sub)
                     ResponderMensaje()
                     ' Deleting asks for the password on each click, so the loop tries it twice on
                     ' the same sale.
                     g.menuEliminar.PerformClick()
                 Next
                 Assert.Contains("clave ingresada es incorrecta", Mensajes(0))
                 Assert.Equal("La operación fue realizada correctamente", Mensajes(1))
                 Assert.Equal("Eliminado", Columna("fact_estado", fact))
                 ' A deleted sale gives its units back, so both products return to 50.
                 Assert.Equal(50.0, Stock("VT-YERBA"))
                 Assert.Equal(50.0, Stock("VT-AZUCAR"))
                 g.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_nota_de_credito_se_vincula_en_la_gestion_a_un_remito_con_deuda_del_cliente()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim nombre = Cliente()
                 Dim f = Ventas()
                 Codigo(f, "VT-YERBA")
                 Codigo(f, "VT-AZUCAR")
                 EligoCliente(nombre)
                 f.bcliente.PerformClick()
                 ' Current account with no advance, so the remito leaves a debt for this customer,
                 ' which makes it linkable later.
                 Responder(Of VENTAS_FORMA_PAGO)(Sub(d)
                                                     d.cfpago.Text = "CUENTA CORRIENTE"
                                                     d.menuAplicar.PerformClick()
                                                 End Sub)
                 f.bformaspago.PerformClick()
                 f.bcerrar.PerformClick()
                 Dim remito = UltimaVenta(f)

                 ' Four clicks on the same form, after the closed sale, reach NOTA DE CREDITO.
                 For i = 1 To 4 : f.menuTipoVenta.PerformClick() : Next
                 Assert.Equal("NOTA DE CREDITO", f.lventa.Text)
                 ' The credit note returns one azucar for the same customer as the remito.
                 Codigo(f, "VT-AZUCAR")
                 EligoCliente(nombre)
                 f.bcliente.PerformClick()
                 f.bcerrar.PerformClick()
                 Dim nota = UltimaVenta(f)
                 f.Dispose()

                 Dim elegidos = 0
                 ConFacturaElectronica(Sub()
                                           Dim g = Gestion()
                                           Busco(g, nota.ToString())
                                           EnDialogo(Of Ventas_GESTION_FAC)(Sub(d)
                                                                                d.cfac.Text = "NOTA CREDITO R"
                                                                                ' The search for linkable documents opens from
                                                                                ' bVerRemitos inside the invoicing dialog, so its
                                                                                ' answer is nested in the dialog's answer.
                                                                                Responder(Of BUSCAR_REMITO_O_FACTURA_VINCULANTE)(Sub(b)
                                                                                                                                     ' Only the customer's remito with debt should be
                                                                                                                                     ' listed, so one row is expected.
                                                                                                                                     elegidos = b.grilla.RowCount
                                                                                                                                     ' The row is found by the sale number in column 0,
                                                                                                                                     ' not by position, and made current before it is
                                                                                                                                     ' added.
                                                                                                                                     b.grilla.CurrentCell = b.grilla.Item(0, b.grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = remito).Index)
                                                                                                                                     b.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                                                                                                 End Sub)
                                                                                d.bVerRemitos.PerformClick()
                                                                                d.cpto.Text = "0001"
                                                                                d.menuAplicar.PerformClick()
                                                                            End Sub)
                                           g.bFACTURAR.PerformClick()
                                           g.Close()
                                       End Sub)
                 Assert.Equal(1, elegidos)
                 ' The note keeps the remito's number as its link and the chosen type.
                 Assert.Equal(CStr(remito), CStr(Valor("SELECT remito_vinculante FROM factura_notas_credito WHERE fact_id = ?", nota)))
                 Assert.Equal("NOTA CREDITO R", CStr(Valor("SELECT fact_tipo FROM factura_notas_credito WHERE fact_id = ?", nota)))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_restaurante_carga_dos_productos_en_una_mesa_y_la_cobra()
        ' The table name is unique per run, so it can be found in the table grid and deleted
        ' afterwards without touching other tables.
        Dim mesa = "MVT " & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO mesas (descrip, pos) VALUES (?, 99)", mesa)
                 Productos()
                 LanteVia.My.MyProject.Forms.RESTO_ABM.Dispose()
                 Dim visible = Central.menuResto.Available
                 ' The restaurant menu is made available just for the click and set back after, so
                 ' other tests see it as it was.
                 Central.menuResto.Available = True
                 Central.menuResto.PerformClick()
                 Central.menuResto.Available = visible
                 Dim f = LanteVia.My.MyProject.Forms.RESTO_ABM
                 Try
                     ResponderMensaje()
                     f.tcod.Text = "VT-YERBA"
                     ' With no table chosen, a code is refused with "Seleccione una Mesa".
                     Tecla(f, ChrW(13))
                     Assert.Equal("Seleccione una Mesa", Mensajes(0))

                     ' The table is found by its name in column 1, and that cell is made current
                     ' before the click selects it.
                     f.GrillaMesas.CurrentCell = f.GrillaMesas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = mesa).Cells(1)
                     Disparo(f.GrillaMesas, "OnClick", EventArgs.Empty)
                     ' A product picked in the description list, then Enter.
                     f.ActiveControl = f.cdescrip
                     f.cdescrip.SelectedValue = "VT-YERBA"
                     Tecla(f, ChrW(13))
                     ' Another by its code, two of them.
                     Tecla(f, "+"c)
                     f.tcod.Text = "VT-AZUCAR"
                     Tecla(f, ChrW(13))
                     ' Until the table is paid, its lines live in mesas_temp under the table id.
                     Assert.Equal("VT-AZUCAR 2|VT-YERBA 1", Valor("SELECT group_concat(concat(prod_id, ' ', prod_cant) ORDER BY prod_id SEPARATOR '|') FROM mesas_temp WHERE mesa_id = ?", mesa))
                     f.imprimirDetalle.PerformClick()
                     ' The detail prints on the 80 cm remito report, followed by its printed text.
                     Assert.StartsWith("imp_REMITO_RESTO_80cm_logo.rpt" & vbCrLf & "#0: ", ReportDocument.LastPrinted)

                     Responder(Of Ventas_GESTION_OBS)(Sub(o)
                                                          o.tobs.Text = "Sin sal, la pide O'Brien"
                                                          o.menuAplicar.PerformClick()
                                                      End Sub)
                     f.menuObservaciones.PerformClick()
                     ' Paying and closing turn the table's lines into a sale: 1000 + 2 × 500 =
                     ' 2000 in cash.
                     f.bCobrar.PerformClick()
                     f.bcerrar.PerformClick()
                     ' The newest sale of this table is the one just paid.
                     Dim fact = CInt(Valor("SELECT max(fact_id) FROM factura WHERE mesa_id = ?", mesa))
                     Assert.Equal("2000|EFECTIVO|Sin sal, la pide O'Brien", Columna("concat_ws('|', fact_total, fact_fpago, fact_obs)", fact))
                     Assert.Equal(2L, CLng(Valor("SELECT count(*) FROM factura_detalle WHERE fact_id = ?", fact)))
                     ' Once paid, the table's temporary lines are gone.
                     Assert.Equal(0L, CLng(Valor("SELECT count(*) FROM mesas_temp WHERE mesa_id = ?", mesa)))
                 Finally
                     ' The form is disposed and both rows are removed even if an assertion failed,
                     ' so the unique table is left behind by no run.
                     f.Dispose()
                     Valor("DELETE FROM mesas_temp WHERE mesa_id = ?", mesa)
                     Valor("DELETE FROM mesas WHERE descrip = ?", mesa)
                 End Try
             End Sub)
    End Sub
End Class

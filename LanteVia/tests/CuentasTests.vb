Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The customers', suppliers', sellers' and employees' jobs, each opened through its menu handler in
''' the main window and worked as a user does, on rows written for each test.
''' </summary>
Public Class CuentasTests
    ''' <summary>
    ''' Appends the clock time to the millisecond, so each run writes rows under names of its own.
    ''' The tests then filter their forms by that name (tape, tbus, cprov) and see only their own
    ''' rows among whatever earlier runs left in the database.
    ''' </summary>
    Private Shared Function Unico(ByVal prefijo As String) As String
        Return prefijo & " " & Now.ToString("HHmmssfff")
    End Function

    ''' <summary>
    ''' Writes the customer straight into the table, enabled for account sales, on entity 1 and
    ''' locality 1. The value Ejecuto hands back is used as the new clie_id by every caller.
    ''' </summary>
    Private Shared Function Cliente(ByVal nombre As String) As Integer
        Return Ejecuto("INSERT INTO clientes (clie_nombres, loc_id, ent_id, clie_hab_cta) VALUES (?, 1, 1, 'SI')", nombre)
    End Function

    ''' <summary>A remito of the customer put on the account, dated some days back.</summary>
    Private Shared Function Remito(ByVal clie As Integer, ByVal total As Double, Optional ByVal dias As Integer = 0) As Integer
        ' The same day offset goes into the sale and into the DEUDA row. A remito made with dias =
        ' 40 is therefore 40 days old both for the sale lists and for the account's days since
        ' last payment and periods.
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_fpago, fact_estado, fact_tipo) VALUES (1, NOW() - INTERVAL ? DAY, ?, ?, 'CUENTA CORRIENTE', 'Confirmado', 'Remito')", dias, total, total)
        ' Ties the sale to the customer by fact_id. The account row below repeats both ids, so the
        ' debt and its sale stay paired.
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, ?, 'Cliente')", fact, clie)
        ' The debt is stored as a positive monto under DEUDA. The listings checked below show it
        ' as a negative balance: a 1000 remito with 400 paid lists as -600.
        Valor("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, ent_id) VALUES (?, ?, NOW() - INTERVAL ? DAY, 'DEUDA', ?, 1)", clie, fact, dias, total)
        Return fact
    End Function

    ''' <summary>
    ''' The payment row carries fact_id 0 and caja 'NO'. Its single EFECTIVO form row holds the same
    ''' amount, so the form total matches the payment. It returns the cuenta_corriente id, which the
    ''' receipt check uses and the seller's test uses to apply the payment to a remito.
    ''' </summary>
    Private Shared Function Pago(ByVal clie As Integer, ByVal monto As Double, Optional ByVal dias As Integer = 0) As Integer
        Dim cc = Ejecuto("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, caja, ent_id) VALUES (?, 0, NOW() - INTERVAL ? DAY, 'PAGO', ?, 'NO', 1)", clie, dias, monto)
        Valor("INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, importe) VALUES (?, 'EFECTIVO', ?)", cc, monto)
        Return cc
    End Function

    ''' <summary>
    ''' Takes the first row whose cell in the given column (an index or a name) reads the same as
    ''' valor once both are turned into strings, so an Integer id matches a numeric cell. First
    ''' throws when no row matches, which fails the test at that point. Making that row's first cell
    ''' current makes it the row the form's menu actions work on.
    ''' </summary>
    Private Shared Sub ElijoFila(ByVal g As DataGridView, ByVal columna As Object, ByVal valor As Object)
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = CStr(valor)).Cells(0)
    End Sub

    ''' <summary>Raises a control's event the way Windows Forms does (its OnX method), so the form's handler runs.</summary>
    Private Shared Sub Disparo(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        ' GetMethod searches the control's runtime type for a non-public instance method, so it
        ' finds the protected OnX inherited from Control. A misspelt name returns Nothing and the
        ' Invoke throws. This is used where setting a property does not raise the event, as with
        ' OnSelectionChangeCommitted, which a ComboBox raises only for a user's choice.
        c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Reads the Text of the viewer on the shared CrystalReport form. The tests match it for the
    ''' report's file name at its start and for tab-separated lines of report data.
    ''' </summary>
    Private Shared Function Informe() As String
        Return LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
    End Function

    ''' <summary>
    ''' Each report check ends with this close, so the next print builds the default form instance
    ''' again instead of leaving the previous report's text to be read.
    ''' </summary>
    Private Shared Sub CierroInforme()
        LanteVia.My.MyProject.Forms.CrystalReport.Close()
    End Sub

    ''' <summary>The newest export of that name in the temp folder; no program opens a .csv here, and the export says so.</summary>
    Private Shared Function UltimoCsv(ByVal prefijo As String) As String()
        ' Lists the files matching prefix_*.csv in the temp folder, orders them by last write time
        ' and reads every line of the newest; Last throws when there is none. Callers take index 0
        ' as the header and index 1 as the first data row, so an export of one debtor gives two
        ' lines.
        Return File.ReadAllLines(New DirectoryInfo(Path.GetTempPath()).GetFiles(prefijo & "_*.csv").OrderBy(Function(x) x.LastWriteTime).Last().FullName)
    End Function

    ''' <summary>
    ''' Writes a supplier that is enabled, marked Publico and on entity 1. The id returned is used
    ''' as its prov_id.
    ''' </summary>
    Private Shared Function Proveedor(ByVal nombre As String) As Integer
        Return Ejecuto("INSERT INTO proveedores (prov_razsoc, prov_contacto, prov_habilitado, permisos, ent_id) VALUES (?, 'Contacto', 'SI', 'Publico', 1)", nombre)
    End Function

    ''' <summary>A purchase of the supplier put on its account, dated some days back.</summary>
    Private Shared Function Compra(ByVal prov As Integer, ByVal monto As Double, Optional ByVal dias As Integer = 0) As Integer
        ' The invoice number joins the clock's microseconds with the day offset, so two purchases
        ' made one after another for the same supplier get different compra_fact values.
        Dim id = Ejecuto("INSERT INTO compras (prov_id, compra_fecha, compra_fact, compra_monto_fact, fact_tipo, ent_id) VALUES (?, NOW() - INTERVAL ? DAY, ?, ?, 'A', 1)", prov, dias, "0001-" & Now.ToString("ffffff") & dias, monto)
        ' As with customers, the supplier's DEUDA amount is positive. The supplier summary turns
        ' purchases of 700 and 200 into a balance of -900.
        Valor("INSERT INTO cuenta_corriente_prov (operacion, monto, prov_id, compra_id, fecha, ent_id) VALUES ('DEUDA', ?, ?, ?, NOW() - INTERVAL ? DAY, 1)", monto, prov, id, dias)
        Return id
    End Function

    ''' <summary>
    ''' Queues the answer for the password form that the guarded actions open: paying a whole
    ''' invoice, resetting the account, deleting a purchase or an employee payment. It is queued
    ''' before the click that opens that form.
    ''' </summary>
    Private Shared Sub Clave()
        ' Fills in the administrator's key and applies it, so the guarded action goes on.
        Responder(Of Password_CONF)(Sub(p)
                                        p.tclave.Text = "admin"
                                        p.menuAplicar.PerformClick()
                                    End Sub)
    End Sub

    ''' <summary>A product of the supplier with its cost, stock and quantity to order, on the supplier's price list.</summary>
    Private Shared Function Producto(ByVal prov As Integer, ByVal costo As Double, ByVal stock As Double, ByVal pedir As Double) As String
        ' The product code is a fixed prefix plus the clock to the millisecond; prod_id is a text
        ' key.
        Dim cod = "CTA" & Now.ToString("HHmmssfff")
        ' prod_precos takes the cost and prod_pre1 takes twice the cost. prod_stock_act and
        ' prod_stock_ped hold the stock and the quantity to order that the order form works from,
        ' e.g. stock 2 with 10 to order gives 8 to order.
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_habilitado, costo_prov, prod_precos, prod_pre1, prod_stock_act, prod_stock_ped) VALUES (?, ?, ?, 1, 1, 1, 1, 'SI', ?, ?, ?, ?, ?)",
              cod, "PRUEBA " & cod, prov, costo, costo, costo * 2, stock, pedir)
        ' The product also goes on the supplier's price list as primary at the same cost. The
        ' loaded-order test raises this list price to 6 to show which cost an order total uses.
        Valor("INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario, ent_id, vps_id) VALUES (?, ?, ?, 'SI', 1, 1)", prov, cod, costo)
        ' The 2 ms wait makes the next call read a later millisecond, so two products made back to
        ' back do not share a code.
        Threading.Thread.Sleep(2)
        Return cod
    End Function

    ''' <summary>A purchase of a product (its stock raised) with VAT 21 %, as the purchase entry saves it.</summary>
    Private Shared Function CompraConIva(ByVal prov As Integer, ByVal tipo As String, ByVal neto As Double, ByVal producto As String, ByVal cant As Double) As Integer
        ' The gross is the net times 1.21 and the VAT is the net times 0.21. A net of 100 gives
        ' compra_monto_fact 121 and iva21 21, the figures the purchase list and the VAT book show.
        ' The invoice number comes from the clock in hundredths of a second.
        Dim id = Ejecuto("INSERT INTO compras (prov_id, compra_fecha, compra_fact, compra_monto, compra_monto_fact, fact_tipo, neto21, iva21, ent_id) VALUES (?, NOW(), ?, ?, ?, ?, ?, ?, 1)",
                         prov, "0003-" & Now.ToString("HHmmssff"), neto, neto * 1.21, tipo, neto, neto * 0.21)
        ' Writes one detail line whose unit price is neto / cant: 300 over 30 units gives 10 a
        ' unit.
        Valor("INSERT INTO compras_det (compra_id, prod_id, prod_descrip, prod_precio, prod_cant, prod_total) VALUES (?, ?, ?, ?, ?, ?)", id, producto, "PRUEBA " & producto, neto / cant, cant, neto)
        ' Raises the stock by the quantity bought, so deleting the purchase later has stock to
        ' return. Two purchases of 10 and 30 units on a stock of 0 leave 40.
        Valor("UPDATE productos SET prod_stock_act = prod_stock_act + ? WHERE prod_id = ?", cant, producto)
        ' Waiting 20 ms moves the hundredths of a second on, so the next purchase's invoice number
        ' differs.
        Threading.Thread.Sleep(20)
        Return id
    End Function

    <Fact>
    Public Sub El_cliente_se_modifica_y_se_borra_solo_sin_ventas()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim nombre = Unico("Cliente Edicion")
                 ' Makes two customers under the same unique name. The " V" one gets a remito, so
                 ' the delete rule has a sale to find; the other one has no sales.
                 Dim conVenta = Cliente(nombre & " V")
                 Remito(conVenta, 100)
                 Dim sinVenta = Cliente(nombre)
                 Abrir("NuevoCliente_MENU")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_ABM
                 ' Loads the customer into the form by id, as choosing it in a search would.
                 f.RecuperoDatosCLIENTE(sinVenta)
                 ' With the name emptied, the save stops at its first check. The answer is queued
                 ' before the click because the message box is modal and would otherwise block it.
                 f.tnom.Text = ""
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("El Campo Nombre y Apellido no puede ser vacio", Mensajes(0))
                 f.tnom.Text = nombre & " B"
                 f.tdir.Text = "San Martin 10"
                 ' The limit is typed with a decimal comma and stored as 1500.5, which the read
                 ' below checks.
                 f.timpMax.Text = "1500,5"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 ' concat_ws joins the three saved columns, so name, address and limit are checked
                 ' in one read.
                 Assert.Equal(nombre & " B|San Martin 10|1500.5", Valor("SELECT concat_ws('|', clie_nombres, clie_direccion, importe_max_cta) FROM clientes WHERE clie_id = ?", sinVenta))

                 f.RecuperoDatosCLIENTE(conVenta)
                 ' The second tab holds the account grid. The remito's DEUDA row is its only line.
                 f.Tab.SelectedIndex = 1
                 Assert.Equal(1, f.grilla_ctacte.RowCount)
                 ResponderMensaje()
                 f.menuEliminar.PerformClick()
                 Assert.Equal("El cliente no puede ser eliminado ya que esta asociado a ventas", Mensajes.Last())
                 f.RecuperoDatosCLIENTE(sinVenta)
                 ' Yes answers the delete confirmation, so the customer with no sales is removed.
                 ResponderMensaje(DialogResult.Yes)
                 f.menuEliminar.PerformClick()
                 ' Of the two ids only conVenta remains, so group_concat yields that one number
                 ' and CInt reads it. If both rows were still there, the text would hold a comma
                 ' and CInt would throw.
                 Assert.Equal(conVenta, CInt(Valor("SELECT group_concat(clie_id) FROM clientes WHERE clie_id IN (?, ?)", sinVenta, conVenta)))
                 ' After the delete the form is cleared: no code and an empty account grid.
                 Assert.Equal("", f.tcod.Text)
                 Assert.Equal(0, f.grilla_ctacte.RowCount)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_pago_de_cuenta_corriente_reparte_el_total_entre_los_remitos_elegidos()
        Dim nombre = Unico("Cliente Pago")
        ' Declared outside EnUI so the database checks at the end of the test, made after the UI
        ' part has run, can still use the ids.
        Dim clie, r1, r2 As Integer
        Dim acumulado As String = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 clie = Cliente(nombre)
                 ' The 1000 remito is two days old and the 500 one is one day old, so r1 is the
                 ' older of the two.
                 r1 = Remito(clie, 1000, 2)
                 r2 = Remito(clie, 500, 1)
                 ' The clicks are posted with BeginInvoke, so they run once the payment form is
                 ' up. The forms and messages they open are answered by the handlers queued below,
                 ' in the order the clicks raise them.
                 Responder(Of Clientes_PAGOS_V2)(Sub(p) p.BeginInvoke(Sub()
                     ' Before a customer is chosen, adding a remito gives "Seleccione un Cliente",
                     ' saving with no payment gives the zero-amount error, and saving with 100 in
                     ' cash asks for a customer again. The three ResponderMensaje calls below
                     ' answer them in that order.
                     p.bAgregoRemito.PerformClick()
                     p.menuGuardar.PerformClick()
                     p.timpEfe.Text = "100"
                     p.menuGuardar.PerformClick()
                     ' Opens the customer search, which the Clientes_BUS handler answers.
                     p.bcliente.PerformClick()
                     ' Two adds open the remito search twice, one for each pass of the loop below.
                     p.bAgregoRemito.PerformClick()
                     p.bAgregoRemito.PerformClick()
                     ' Opens the payment-form detail, where the 700 transfer is entered.
                     p.bAgregoFormaPago.PerformClick()
                     p.timpEfe.Text = "500"
                     ' Unchecked so the save does not open a report.
                     p.cimp.Checked = False
                     ' This save asks for confirmation and then shows a message. The Yes and the
                     ' plain answer queued last are for these two.
                     p.menuGuardar.PerformClick()
                     p.Close()
                 End Sub))
                 ResponderMensaje()
                 ResponderMensaje()
                 ResponderMensaje()
                 Responder(Of Clientes_BUS)(Sub(b)
                                                b.tbus.Text = nombre
                                                ' Enter on the first row takes the only customer
                                                ' that the unique name finds.
                                                b.grilla.CurrentCell = b.grilla.Item(0, 0)
                                                Disparo(b.grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                            End Sub)
                 ' Queues one handler per remito, r1 first, so the older remito is added to the
                 ' payment before the newer one.
                 For Each r In {r1, r2}
                     ' Each lambda keeps its own copy of the id it must pick.
                     Dim remito = r
                     Responder(Of BUSCAR_REMITO)(Sub(b)
                                                     ' Only the first search records the Acumulado
                                                     ' column. With the 500 remito newest and the 1000
                                                     ' one oldest, the column reads 500 and then 500 +
                                                     ' 1000 = 1500.
                                                     If acumulado Is Nothing Then acumulado = String.Join(" ", b.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CDbl(x.Cells("Acumulado").Value)))
                                                     ElijoFila(b.grilla, 0, remito)
                                                     ' Adds the chosen remito to the payment being built.
                                                     b.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                 End Sub)
                 Next
                 Responder(Of Clientes_PAGOS_V2_det)(Sub(d)
                                                         ' A 700 transfer with its transaction reference.
                                                         ' With the 500 in cash, the payment totals 1200.
                                                         d.cfpago.Text = "TRANSFERENCIA BANCARIA"
                                                         d.timptrans.Text = "700"
                                                         d.ttransac.Text = "T-1"
                                                         d.menuAplicar.PerformClick()
                                                     End Sub)
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 ' The whole script above starts when this menu handler opens the payment form.
                 Abrir("menuPagosCtaCte_Click")
                 ' The newest remito is listed first, and the running debt adds up in that order.
                 Assert.Equal("500 1500", acumulado)
                 ' The first three messages, in the order the script raised them.
                 Assert.Equal({"Seleccione un Cliente", "ERROR, no ha ingresado ningun pago. El monto total en pagos debe ser mayor a cero", "Seleccione un Cliente"}, Mensajes.Take(3).ToArray())
             End Sub)
        ' One PAGO row for 1200 with its two forms ordered by name: EFECTIVO 500 and TRANSFERENCIA
        ' BANCARIA 700.
        Assert.Equal("1200|EFECTIVO 500,TRANSFERENCIA BANCARIA 700", Valor("SELECT concat(c.monto, '|', group_concat(forma_pago, ' ', importe ORDER BY forma_pago)) FROM cuenta_corriente c INNER JOIN cuenta_corriente_clie_fp f ON f.ccid = c.id WHERE cliente_id = ? AND operacion = 'PAGO' GROUP BY c.id", clie))
        ' f_pagos_cliente gives what has been paid against a remito. The 1200 covers the older
        ' 1000 in full and leaves 500 − 200 = 300 on the newer one, following the order in which
        ' the remitos were added.
        Assert.Equal({0.0, 300.0}, {CDbl(Valor("SELECT 1000 - f_pagos_cliente(?, ?)", clie, r1)), CDbl(Valor("SELECT 500 - f_pagos_cliente(?, ?)", clie, r2))})
    End Sub
    <Fact>
    Public Sub El_listado_de_clientes_muestra_los_deudores_y_los_exporta_e_imprime()
        Dim nombre = Unico("Cliente Listado")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim c1 = Cliente(nombre & " A")
                 ' c1 owes 1000 from 40 days ago and paid 400 ten days ago, so its balance is −600
                 ' with 10 days since its last payment.
                 Remito(c1, 1000, 40)
                 Pago(c1, 400, 10)
                 Dim c2 = Cliente(nombre & " B")
                 ' c2 owes 250 and has paid nothing, so its days column stays empty.
                 Remito(c2, 250)
                 ' c3 has only a payment of 100 and no debt. It is not a debtor, so the list
                 ' leaves it out.
                 Pago(Cliente(nombre & " C"), 100)
                 Abrir("ListadoDeClientesToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_LIST
                 f.tape.Text = nombre
                 ' Checking cdeu lists debtors only; menuNuevo runs the query.
                 f.cdeu.Checked = True
                 f.menuNuevo.PerformClick()
                 ' The rows come as A then B, each as name, balance and days since last payment;
                 ' c3 is absent.
                 Assert.Equal({nombre & " A|-600|10", nombre & " B|-250|"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Cliente").Value & "|" & r.Cells("Saldo").Value & "|" & r.Cells("DiasUltPago").Value).ToArray())
                 ' A limit of five days keeps only c1, whose last payment was 10 days ago; c2,
                 ' with no payment at all, drops out too.
                 f.tcanDiasUltPago.Text = "5"
                 f.menuNuevo.PerformClick()
                 Assert.Equal(1, f.grilla.RowCount)

                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 ' The export's first data row, second ;-separated field, is c1's name.
                 Assert.Equal(nombre & " A", UltimoCsv("clientes")(1).Split(";"c)(1))
                 f.ImprimirSaldosToolStripMenuItem.PerformClick()
                 Assert.Contains(nombre & " A", Informe())
                 CierroInforme()
                 ' Clearing the days limit brings c2 back into the account summary. Its line shows
                 ' DEUDA 250 and −250 as both the running and the final balance.
                 f.tcanDiasUltPago.Text = ""
                 f.ImprimirResumenDeCuentaToolStripMenuItem.PerformClick()
                 Assert.StartsWith("rep_cliente_RESUMEN_CUENTA", Informe())
                 Assert.Matches(nombre & " B\t[^\r\n]*\tDEUDA\t250\t[^\r\n]*\t-250\t-250\t", Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_listado_de_contactos_telefonicos_filtra_por_cliente_y_fecha()
        Dim nombre = Unico("Cliente Contacto")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(nombre)
                 ' Three calls made 0, 1 and 60 days back, each text and its day offset joined by
                 ' |.
                 For Each d In {"Llamo por el saldo|0", "Pidio presupuesto|1", "Reclamo viejo|60"}
                     Valor("INSERT INTO clientes_contacto_tel (clie_id, fecha, responsable, detalle) VALUES (?, NOW() - INTERVAL ? DAY, 'admin', ?)", clie, d.Split("|"c)(1), d.Split("|"c)(0))
                 Next
                 Abrir("ListadoDeContactosTelefonicosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_LIST_TEL
                 f.tape.Text = nombre
                 ' Starting seven days back, the 60-day call is left out and the other two are
                 ' listed.
                 f.fecha1.Value = Today.AddDays(-7)
                 f.menuNuevo.PerformClick()
                 Assert.Equal({"Llamo por el saldo", "Pidio presupuesto"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("detalle").Value)).ToArray())
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 ' The export holds a header plus the two listed calls.
                 Assert.Equal(3, UltimoCsv("clie_contact").Length)
                 f.menuImprimir.PerformClick()
                 ' The printed list has one call per line, with the customer's name before its
                 ' detail.
                 Assert.Matches(nombre & "\t[^\r\n]*\tPidio presupuesto\t", Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_resumen_de_cuenta_del_cliente_lista_el_periodo_e_imprime_resumen_y_recibo()
        Dim nombre = Unico("Cliente Resumen")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(nombre)
                 ' Debts of 900 at 60 days and 300 at 5 days, and a payment of 200 at 2 days, give
                 ' a balance of −900 − 300 + 200 = −1000.
                 Remito(clie, 900, 60)
                 Remito(clie, 300, 5)
                 Dim cc = Pago(clie, 200, 2)
                 Abrir("ResumenDeCuentaCorrienteToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_RESUMEN_CTACTE
                 ' The combo shows each customer as name (Cod.id), so the exact text picks this
                 ' one.
                 f.cclie.SelectedIndex = f.cclie.FindStringExact(nombre & " (Cod." & clie & ")")
                 ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, the
                 ' event whose handler fills the balance label, so it is raised here.
                 Disparo(f.cclie, "OnSelectionChangeCommitted", EventArgs.Empty)
                 Assert.Equal("SALDO al dia de hoy $ -1000", f.lsaldo.Text)
                 f.menuNuevo.PerformClick()
                 ' The default period holds only the two recent movements. They are sorted here
                 ' because their order in the grid is not what is being checked.
                 Assert.Equal({"DEUDA 300", "PAGO 200"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("operacion").Value & " " & r.Cells("Importe").Value).OrderBy(Function(x) x).ToArray())

                 ' With the customers of each entity kept apart, the summary is limited to this one.
                 Dim publicos = Central.vClientesPublicos
                 ' The flag is changed for the print only. Finally puts the earlier value back
                 ' even if the print throws, because Central is read by the other tests too.
                 Central.vClientesPublicos = "NO"
                 Try
                     f.ImprimirResumenDeCuentaToolStripMenuItem.PerformClick()
                 Finally
                     Central.vClientesPublicos = publicos
                 End Try
                 ' Balance at the start of the period and at its end.
                 Assert.Matches("\t-1000\t-900\t[^\t]*\t" & clie & "\r?\n", Informe())
                 CierroInforme()

                 ' A debt row has no receipt. The refusal is checked first, then a payment row is
                 ' chosen.
                 ElijoFila(f.grilla, "operacion", "DEUDA")
                 ResponderMensaje()
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
                 Assert.StartsWith("No se puede mostrar un recibo de pago", Mensajes(0))
                 ElijoFila(f.grilla, "operacion", "PAGO")
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
                 ' The receipt shows the payment's cuenta_corriente id padded to eight digits,
                 ' e.g. 42 prints as 00000042.
                 Assert.Contains(cc.ToString("00000000"), Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_listado_para_exportar_filtra_por_categoria_y_escribe_el_archivo()
        Dim nombre = Unico("Cliente Exportar")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim c1 = Cliente(nombre & " A")
                 ' Gives c1 a CUIT with dashes, the category filtered below and an address that
                 ' contains the file's own separator.
                 Valor("UPDATE clientes SET clie_cuit = '20-12345678-6', clie_cat = 'Sin Especificar', clie_direccion = 'Calle 1; Piso 2' WHERE clie_id = ?", c1)
                 Remito(c1, 120)
                 ' c2 goes under another category, so the filter leaves one row.
                 Valor("UPDATE clientes SET clie_cat = 'Mayorista' WHERE clie_id = ?", Cliente(nombre & " B"))
                 Abrir("ListadoDeClientesParaExportarToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_EXPORT_LIST
                 f.tape.Text = nombre
                 f.ccat.Text = "Sin Especificar"
                 f.menuNuevo.PerformClick()
                 Assert.Equal(1, f.grilla.RowCount)
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 Dim filas = UltimoCsv("clie_export")
                 ' TrimStart drops a leading byte order mark (U+FEFF) if the export wrote one, so
                 ' the header compares from its first column name.
                 Assert.StartsWith("Nro;RazonSocial;Direccion", filas(0).TrimStart(ChrW(&HFEFF)))
                 ' The address is quoted because it contains ;. The CUIT is written without its
                 ' dashes, and the 120 remito ends the row as balance −120.
                 Assert.Matches("^" & c1 & ";" & nombre & " A;""Calle 1; Piso 2"";.*;20123456786;.*;-120$", filas(1))
                 f.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub El_proveedor_se_da_de_alta_se_modifica_se_le_paga_una_factura_se_inicializa_y_se_borra()
        Dim nombre = Unico("Proveedor ABM")
        EnUI(Sub()
                 IngresoAdministrador()
                 Abrir("NuevoProveedorToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_ABM
                 ' With only the name filled, the save stops at the missing contact.
                 f.traz.Text = nombre
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("El Campo contacto no puede ser vacio", Mensajes(0))
                 f.tcon.Text = "Juan"
                 f.tcuit.Text = "30-71234567-1"
                 ResponderMensaje()
                 ' The first full save inserts the supplier and shows the new id in tcod. The save
                 ' after changing the address updates that same row.
                 f.menuGuardar.PerformClick()
                 Dim prov = CInt(f.tcod.Text)
                 f.tdir.Text = "Ruta 5"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal(nombre & "|Juan|30-71234567-1|Ruta 5", Valor("SELECT concat_ws('|', prov_razsoc, prov_contacto, prov_cuit, prov_direccion) FROM proveedores WHERE prov_id = ?", prov))

                 ' A 1000 purchase on the account, then the purchase history tab with that
                 ' purchase as the current row.
                 Dim c = Compra(prov, 1000)
                 f.Tab.SelectedTab = f.tab_his_comp
                 ElijoFila(f.grilla_compras, 0, c)
                 Clave()
                 ResponderMensaje()
                 ' After the password, paying the whole invoice leaves the balance at zero and
                 ' column 6 of that purchase row at 0.
                 f.PagoTotalDeFacturaToolStripMenuItem.PerformClick()
                 Assert.Equal("Saldo $0", f.lsaldo.Text)
                 Assert.Equal(0.0, CDbl(f.grilla_compras.Item(6, 0).Value))

                 ' Posted so it runs once the dialog is up. "abc" is refused; then −300 is applied
                 ' with cDeleteAnt checked.
                 Responder(Of Proveedores_PAGO_MAN_FECHA)(Sub(m) m.BeginInvoke(Sub()
                                                                               m.tcant.Text = "abc"
                                                                               m.menuAplicar.PerformClick()
                                                                               m.tcant.Text = "-300"
                                                                               m.cDeleteAnt.Checked = True
                                                                               m.menuAplicar.PerformClick()
                                                                           End Sub))
                 ResponderMensaje()
                 Clave()
                 f.InicializarCuentaCorrienteToolStripMenuItem.PerformClick()
                 Assert.Contains("El importe ingresado es incorrecto.", Mensajes)
                 ' With cDeleteAnt, the 1000 debt and its payment are gone, and the account
                 ' restarts with an INICIALIZACION of 0 and a DEUDA of 300. The negative amount
                 ' entered becomes a debt.
                 Assert.Equal("INICIALIZACION 0,DEUDA 300", Valor("SELECT group_concat(operacion, ' ', monto ORDER BY id) FROM cuenta_corriente_prov WHERE prov_id = ?", prov))
                 Assert.Equal("Saldo $-300", f.lsaldo.Text)

                 ' Supplier 1 with a product of its own is refused.
                 Dim codigo = Unico("PA")
                 ' A product under supplier 1 gives the delete something to find. It is removed
                 ' right after the click, so it does not stay in the table.
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id) VALUES (?, 'Del proveedor 1', 1, 1, 1, 1, 1)", codigo)
                 f.RecuperoDatosProveedor(1)
                 ResponderMensaje()
                 f.menuEliminar.PerformClick()
                 Valor("DELETE FROM productos WHERE prod_id = ?", codigo)
                 Assert.Equal("El proveedor no puede ser eliminado ya que esta asociado a productos", Mensajes.Last())
                 f.RecuperoDatosProveedor(prov)
                 ' Yes confirms the delete, and the next answer is for the message shown after it.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.menuEliminar.PerformClick()
                 ' A count of 0 shows the supplier row is gone.
                 Assert.Equal(0, CInt(Valor("SELECT count(*) FROM proveedores WHERE prov_id = ?", prov)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_busqueda_de_proveedores_filtra_y_abre_el_elegido()
        Dim nombre = Unico("Proveedor Busqueda")
        EnUI(Sub()
                 IngresoAdministrador()
                 Proveedor(nombre & " A")
                 Dim b = Proveedor(nombre & " B")
                 Abrir("BusquedaDeProveedoresToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_BUS
                 f.tbus.Text = nombre
                 ' Both of this run's suppliers are listed from the typed text alone, with no
                 ' search click.
                 Assert.Equal(2, f.grilla.RowCount)
                 ElijoFila(f.grilla, 0, b)
                 ' The double click on the chosen row hides the search and opens the supplier
                 ' form. DoEvents lets that pending work run before the checks.
                 Disparo(f.grilla, "OnDoubleClick", EventArgs.Empty)
                 Application.DoEvents()
                 Assert.False(f.Visible)
                 ' Single takes the one open ABM form whose code is B's id, and throws if there is
                 ' none or more than one.
                 Dim abm = Application.OpenForms.OfType(Of Proveedores_ABM)().Single(Function(x) x.tcod.Text = CStr(b))
                 Assert.Equal(nombre & " B", abm.traz.Text)
                 abm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_orden_de_pago_al_proveedor_reparte_el_total_entre_las_compras_elegidas()
        Dim nombre = Unico("Proveedor Pago")
        Dim prov, c1, c2 As Integer
        EnUI(Sub()
                 IngresoAdministrador()
                 prov = Proveedor(nombre)
                 ' 800 from three days back and 400 from one day back, so c1 is the older
                 ' purchase.
                 c1 = Compra(prov, 800, 3)
                 c2 = Compra(prov, 400, 1)
                 Responder(Of PROVEEDOR_PAGOS_V2)(Sub(p) p.BeginInvoke(Sub()
                     ' Without a supplier, adding a purchase gives "Seleccione un Proveedor".
                     ' bProveedor opens the search twice, answered below, and the save with no
                     ' payment gives the zero-amount error.
                     p.bAgregoRemito.PerformClick()
                     p.bProveedor.PerformClick()
                     p.bProveedor.PerformClick()
                     p.menuGuardar.PerformClick()
                     p.bAgregoRemito.PerformClick()
                     p.bAgregoRemito.PerformClick()
                     ' A retention of 50 is entered in the detail form. With 850 in cash, the
                     ' order totals 900.
                     p.bAgregoFormaPago.PerformClick()
                     p.timpEfe.Text = "850"
                     ' Checked, so the save prints the receipt checked below.
                     p.cimp.Checked = True
                     p.menuGuardar.PerformClick()
                     p.Close()
                 End Sub))
                 ResponderMensaje()
                 Responder(Of Proveedores_BUS)(Sub(b)
                                                   b.tbus.Text = nombre
                                                   ' The double click takes the only row the unique
                                                   ' name finds.
                                                   Disparo(b.grilla, "OnDoubleClick", EventArgs.Empty)
                                               End Sub)
                 ' Searched again and closed with nothing found: the chosen supplier stays.
                 Responder(Of Proveedores_BUS)(Sub(b)
                                                   b.tbus.Text = nombre & " X"
                                                   b.Close()
                                               End Sub)
                 ResponderMensaje()
                 For Each c In {c1, c2}
                     Dim compraId = c
                     Responder(Of BUSCAR_REMITO_PROV)(Sub(b)
                                                          ' Each purchase is picked by id and taken by a
                                                          ' double click, c1 before c2.
                                                          ElijoFila(b.grilla, 0, compraId)
                                                          Disparo(b.grilla, "OnDoubleClick", EventArgs.Empty)
                                                      End Sub)
                 Next
                 Responder(Of PROVEEDOR_PAGOS_V2_det)(Sub(d)
                                                          d.cfpago.Text = "RETENCIONES"
                                                          d.ttiporet.Text = "IIBB"
                                                          d.timpret.Text = "50"
                                                          d.menuAplicar.PerformClick()
                                                      End Sub)
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 Abrir("PagoDeCuentaCorrienteToolStripMenuItem_Click")
                 Assert.Equal({"Seleccione un Proveedor", "ERROR, no ha ingresado ningun pago. El monto total en pagos debe ser mayor a cero"}, Mensajes.Take(2).ToArray())
                 ' The receipt printed by the save is still open after the script ends.
                 Assert.StartsWith("imp_RECIBO_OProv", Informe())
                 Assert.Contains(nombre, Informe())
                 CierroInforme()
             End Sub)
        ' One PAGO of 900: EFECTIVO 850 and RETENCIONES 50.
        Assert.Equal("900|EFECTIVO 850,RETENCIONES 50", Valor("SELECT concat(c.monto, '|', group_concat(forma_pago, ' ', importe ORDER BY forma_pago)) FROM cuenta_corriente_prov c INNER JOIN cuenta_corriente_prov_fp f ON f.ccid = c.id WHERE prov_id = ? AND operacion = 'PAGO' GROUP BY c.id", prov))
        ' The 900 settles c1's 800 and leaves 400 − 100 = 300 on c2, in the order the purchases
        ' were added.
        Assert.Equal({0.0, 300.0}, {CDbl(Valor("SELECT 800 - f_pagos_proveedor(?, ?)", prov, c1)), CDbl(Valor("SELECT 400 - f_pagos_proveedor(?, ?)", prov, c2))})
    End Sub

    <Fact>
    Public Sub El_resumen_y_los_saldos_por_periodo_de_un_proveedor()
        Dim nombre = Unico("Proveedor Resumen")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 ' 700 from 60 days back and 200 from 3 days back give a balance of −900.
                 Compra(prov, 700, 60)
                 Compra(prov, 200, 3)
                 Abrir("ResumenDeCtaCteToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.PROVEEDORES_RESUMEN_CTACTE
                 f.cprov.SelectedIndex = f.cprov.FindStringExact(nombre)
                 ' Unlike the customer summary, setting SelectedIndex is enough here to fill the
                 ' label.
                 Assert.Equal("SALDO $ -900", f.lsaldo.Text)
                 f.menuNuevo.PerformClick()
                 ' The default period holds only the 3-day purchase.
                 Assert.Equal(1, f.grilla.RowCount)
                 f.menuImprimir.PerformClick()
                 ' The printed 200 line is followed by the balances −900 and −700.
                 Assert.Matches("\t200\t[^\r\n]*\t-900\t-700\t", Informe())
                 CierroInforme()
                 ' The receipt print carries the supplier's name.
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
                 Assert.Contains(nombre, Informe())
                 CierroInforme()
                 f.Close()

                 Abrir("InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem_Click")
                 Dim s = LanteVia.My.MyProject.Forms.PROVEEDORES_SALDO_PERIODO
                 s.cprov.Text = nombre
                 ' From ten days back, only the 200 purchase falls in the period, so the supplier
                 ' line and TOTAL both show −200.
                 s.fecha1.Value = Today.AddDays(-10)
                 s.menuNuevo.PerformClick()
                 Assert.Equal({nombre & "|-200", "TOTAL|-200"}, s.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(1).Value & "|" & r.Cells(4).Value).ToArray())
                 ' The printed report lists the period's DEUDA movement.
                 s.ImprimirPedidoXToolStripMenuItem.PerformClick()
                 Assert.Contains("DEUDA", Informe())
                 CierroInforme()
                 s.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub El_pedido_al_proveedor_calcula_lo_que_falta_se_guarda_y_se_imprime()
        Dim nombre = Unico("Proveedor Pedido")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 ' p1 has cost 5, stock 2 and 10 to order: 10 − 2 = 8 at 5 is 40. p2 has cost 20,
                 ' stock 0 and 4 to order: 4 at 20 is 80.
                 Dim p1 = Producto(prov, 5, 2, 10)
                 Dim p2 = Producto(prov, 20, 0, 4)
                 Abrir("GestionDePedidosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_PED
                 ' A text that matches no supplier makes the query stop with a message.
                 f.cprov.Text = nombre & " X"
                 ResponderMensaje()
                 f.bquery.PerformClick()
                 Assert.Equal("Verifique el Proveedor seleccionado", Mensajes(0))
                 f.cprov.SelectedIndex = f.cprov.FindStringExact(nombre)
                 f.bquery.PerformClick()
                 ' Column 4 holds the quantity and column 6 the line total.
                 Assert.Equal({p1 & "|8|40", p2 & "|4|80"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value & "|" & r.Cells(4).Value & "|" & r.Cells(6).Value).ToArray())
                 ' Lowering p1 to 6 gives 6 × 5 = 30, and with p2's 80 the total is 110.
                 f.grilla.CurrentCell = f.grilla.Item(4, 0)
                 f.grilla.Item(4, 0).Value = "6"
                 Assert.Equal("Total $110", f.ltotal.Text)
                 ' Yes answers the save question, and the plain answer is for the message after
                 ' it.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Dim ped = CInt(Valor("SELECT max(ped_id) FROM pedidos WHERE prov_id = ?", prov))
                 ' The header has 2 items and 110. The details are ordered by code, and p1 comes
                 ' before p2 because its code was made first.
                 Assert.Equal("2|110|" & p1 & " 6 30," & p2 & " 4 80", Valor("SELECT concat(ped_cant_items, '|', ped_monto, '|', group_concat(prod_id, ' ', prod_stock_ped, ' ', prod_total_costo ORDER BY prod_id)) FROM pedidos p INNER JOIN pedidos_det d ON d.ped_id = p.ped_id WHERE p.ped_id = ? GROUP BY p.ped_id", ped))
                 f.menuImprimir.PerformClick()
                 Assert.StartsWith("rep_prov_ped.rpt", Informe())
                 Assert.Contains("PRUEBA " & p2, Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_compra_carga_un_pedido_y_otro_producto_suma_el_stock_y_deja_la_deuda()
        ' After the seeded "Proveedor General", so not the first of the supplier list, and with a fantasy name.
        Dim nombre = Unico("Proveedor Z Compra")
        ' The invoice number is in the format the purchase form accepts and is made unique by the
        ' clock.
        Dim factura = "0002-" & Now.ToString("HHmmssff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 ' With fantasia set, the form shows the supplier as name (Fantasia).
                 Valor("UPDATE proveedores SET fantasia = 'Fantasia' WHERE prov_id = ?", prov)
                 Dim p1 = Producto(prov, 5, 2, 10)
                 Dim p2 = Producto(prov, 20, 0, 4)
                 Dim p3 = Producto(prov, 7, 1, 0)
                 ' An order of two items: p1 5 at 8 and p2 4 at 20, i.e. 40 + 80 = 120.
                 Dim ped = Ejecuto("INSERT INTO pedidos (prov_id, ped_fecha, ped_cant_items, ped_monto) VALUES (?, NOW(), 2, 120)", prov)
                 For Each d In {p1 & "|5|8", p2 & "|4|20"}
                     Dim c = d.Split("|"c)
                     ' Each detail splits code, quantity and cost from the text and stores
                     ' quantity × cost as its total.
                     Valor("INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo, prod_stock_act, prod_stock_ped, prov_primario, prod_total_costo) VALUES (?, ?, ?, ?, 0, ?, 'SI', ?)", ped, c(0), "PRUEBA " & c(0), c(2), c(1), CDbl(c(1)) * CDbl(c(2)))
                 Next
                 Abrir("ComprasToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_COMPRAS
                 ' Searching by order number loads the order together with its supplier.
                 f.tbus.Text = ped.ToString
                 f.menuBuscar.PerformClick()
                 Assert.Equal(nombre & " (Fantasia)", f.cprov.Text)
                 ' The product search opened by the menu below takes p3 by Enter.
                 Responder(Of Productos_BUS_OBJ)(Sub(b)
                                                     b.tbus.Text = p3
                                                     Disparo(b.grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                 End Sub)
                 f.AgregarUnProductoToolStripMenuItem.PerformClick()
                 ' Two lines from the order plus p3.
                 Assert.Equal(3, f.grilla.RowCount)
                 f.grilla.CurrentCell = f.grilla.Item(5, 2)
                 ' Two units of p3 at 7 add 14, so 120 + 14 = 134.
                 f.grilla.Item(5, 2).Value = "2"
                 Assert.Equal("Total $134", f.ltotal.Text)
                 ' The invoice total is 134, with 27 paid in advance. "123" does not fit the
                 ' invoice format, so the first save is refused.
                 f.ttot.Text = "134"
                 f.tpag.Text = "27"
                 f.tfac.Text = "123"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.StartsWith("El numero de Factura / Remito / NC no cumple con el formato.", Mensajes(0))
                 f.tfac.Text = factura
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("La operación fue realizada correctamente, el stock fue actualizado", Mensajes.Last())
                 ' Stock after the purchase: p1 2 + 5 = 7, p2 0 + 4 = 4, p3 1 + 2 = 3.
                 Assert.Equal(p1 & " 7," & p2 & " 4," & p3 & " 3", Valor("SELECT group_concat(prod_id, ' ', prod_stock_act ORDER BY prod_id) FROM productos WHERE prod_id IN (?, ?, ?)", p1, p2, p3))
                 ' The order is marked ENTREGADO and linked to the new purchase of the same
                 ' supplier.
                 Assert.Equal("ENTREGADO|" & prov, Valor("SELECT concat(ped_estado, '|', c.prov_id) FROM pedidos p INNER JOIN compras c ON c.compra_id = p.compra_id WHERE ped_id = ?", ped))
                 ' The account holds the debt of 134 and the advance of 27 as PAGO ANTICIPO, in
                 ' that order.
                 Assert.Equal("DEUDA 134,PAGO ANTICIPO 27", Valor("SELECT group_concat(operacion, ' ', monto ORDER BY id) FROM cuenta_corriente_prov WHERE prov_id = ?", prov))
                 ' 134 − 27 = 107 is left to pay on the invoice.
                 Assert.Equal(107.0, CDbl(Valor("SELECT compra_monto_fact - f_pagos_proveedor(prov_id, compra_id) FROM compras WHERE compra_fact = ? AND prov_id = ?", factura, prov)))
                 f.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub La_compra_de_un_pedido_suma_sus_decimales_y_la_cantidad_fraccionada_y_no_se_cierra_sin_confirmar()
        Dim nombre = Unico("Proveedor Decimales")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 Dim p = Producto(prov, 2.5, 0, 3)
                 ' One item, 3 at 2.5, gives 7.5.
                 Dim ped = Ejecuto("INSERT INTO pedidos (prov_id, ped_fecha, ped_cant_items, ped_monto) VALUES (?, NOW(), 1, 7.5)", prov)
                 Valor("INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo, prod_stock_act, prod_stock_ped, prov_primario, prod_total_costo) VALUES (?, ?, ?, 2.5, 0, 3, 'SI', 7.5)", ped, p, "PRUEBA " & p)
                 Abrir("ComprasToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_COMPRAS
                 f.tbus.Text = ped.ToString
                 f.menuBuscar.PerformClick()
                 Assert.Equal("Total $7,5", f.ltotal.Text)
                 f.grilla.CurrentCell = f.grilla.Item(5, 0)
                 ' 1,5 at 2.5 is 3,75. Taxes are applied at 0, so they leave the total unchanged.
                 f.grilla.Item(5, 0).Value = "1,5"
                 f.timp.Text = "0"
                 f.AplicarImpuestos.PerformClick()
                 Assert.Equal("Total $3,75", f.ltotal.Text)
                 ' Answering No to the exit question keeps the form open; Yes then closes it.
                 ResponderMensaje(DialogResult.No)
                 f.menuSalir.PerformClick()
                 Assert.False(f.IsDisposed)
                 ResponderMensaje(DialogResult.Yes)
                 f.menuSalir.PerformClick()
             End Sub)
    End Sub
    <Fact>
    Public Sub El_listado_de_compras_filtra_por_proveedor_y_factura_exporta_y_muestra_la_compra()
        Dim nombre = Unico("Proveedor Listado")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 Dim p = Producto(prov, 10, 0, 0)
                 ' Net 100 of type A and net 300 of type B show as 121 and 363 with VAT.
                 CompraConIva(prov, "A", 100, p, 10)
                 Dim c2 = CompraConIva(prov, "B", 300, p, 30)
                 Abrir("ListadoDeComprasToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_COMPRAS_LIST
                 f.cprov.Text = nombre
                 f.menuNuevo.PerformClick()
                 Assert.Equal({"A|121", "B|363"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Tipo").Value & "|" & r.Cells("Importe").Value).ToArray())
                 ' Filtering by c2's invoice number leaves only its row.
                 f.tfac.Text = CStr(Valor("SELECT compra_fact FROM compras WHERE compra_id = ?", c2))
                 f.menuNuevo.PerformClick()
                 Assert.Equal(1, f.grilla.RowCount)
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 ' The exported data row starts with the purchase id, the supplier and the type.
                 Assert.StartsWith(c2 & ";" & nombre & ";B;", UltimoCsv("compras")(1))
                 ' The summary shows the purchase detail, with the product in it.
                 f.VerResumenToolStripMenuItem.PerformClick()
                 Assert.StartsWith("rep_prov_compra", Informe())
                 Assert.Contains("PRUEBA " & p, Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_libro_iva_compras_suma_el_periodo_imprime_y_borra_una_compra_devolviendo_el_stock()
        Dim nombre = Unico("Proveedor IVA")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 Dim p = Producto(prov, 10, 0, 0)
                 ' Two type A purchases of 10 and 30 units of p raise its stock to 40.
                 Dim c1 = CompraConIva(prov, "A", 100, p, 10)
                 Dim c2 = CompraConIva(prov, "A", 300, p, 30)
                 Abrir("LibroIVAComprasToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_LIBRO_IVA_COMPRAS
                 f.cprov.SelectedIndex = f.cprov.FindStringExact(nombre)
                 ' All three invoice types are included.
                 f.ctipo.Text = "A y B y C"
                 f.menuNuevo.PerformClick()
                 ' Each row is read as net|VAT|total; the last row is the book's total.
                 Dim filas = f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Neto21").Value & "|" & r.Cells("IVA21").Value & "|" & r.Cells("Total").Value).ToArray()
                 ' Both purchases share a date, all the book orders by: their order is not defined.
                 Assert.Equal({"100|21|121", "300|63|363", "400|84|484"}, filas.Take(2).OrderBy(Function(x) x).Concat(filas.Skip(2)))
                 ' This button prints the book.
                 f.ToolStripButton2.PerformClick()
                 Assert.StartsWith("rep_libro_iva_compras", Informe())
                 Assert.Contains(nombre, Informe())
                 CierroInforme()

                 ' A second product on two lines of the same purchase.
                 Dim p2 = Producto(prov, 5, 3, 0)
                 ' Adds p2 to c1 on two lines, 1 and 2 units, without raising its stock, which
                 ' stays 3.
                 Valor("INSERT INTO compras_det (compra_id, prod_id, prod_cant) VALUES (?, ?, 1), (?, ?, 2)", c1, p2, c1, p2)
                 ' With c1 current, Yes confirms the delete, the password is given, and then the
                 ' final message is answered.
                 ElijoFila(f.grilla, 0, c1)
                 ResponderMensaje(DialogResult.Yes)
                 Clave()
                 ResponderMensaje()
                 f.MenuContextualEliminaPedido.PerformClick()
                 Assert.Equal("La operación fue realizada correctamente", Mensajes.Last())
                 ' c1 is gone; c2 and the total row remain.
                 Assert.Equal(2, f.grilla.RowCount)
                 ' p loses c1's 10 units: 40 − 10 = 30. p2 loses 1 + 2 = 3 and reaches 0.
                 Assert.Equal(30.0, CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = ?", p)))
                 Assert.Equal(0.0, CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = ?", p2)))
                 ' The history row names the deletion and records its change of −10.
                 Assert.Equal("Eliminacion Compra Nro: " & c1 & "|-10", Valor("SELECT concat(forma_act, '|', stock_nue - stock_ant) FROM productos_hist WHERE prod_id = ?", p))

                 ' The period is moved a month back, so the dialog's two dates differ and each can
                 ' be checked.
                 Valor("UPDATE compras SET fecha_periodo = ? WHERE compra_id = ?", Today.AddMonths(-1), c2)
                 Dim cargada = ""
                 ElijoFila(f.grilla, 0, c2)
                 ' The dialog records what it loaded, then gets yesterday's date and a net of 310,
                 ' saves and closes.
                 EnDialogo(Of Proveedores_LIBRO_IVA_MODIF)(Sub(m)
                                                               cargada = m.tfec.Value.ToString("yyyy-MM-dd") & "|" & m.tfec_per.Value.ToString("yyyy-MM-dd") & "|" & m.tneto21.Text & "|" & m.ttot.Text
                                                               m.tfec.Value = Today.AddDays(-1)
                                                               m.tneto21.Text = "310"
                                                               m.botonGUARDAR.PerformClick()
                                                               m.Close()
                                                           End Sub)
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.ModificarCompraToolStripMenuItem.PerformClick()
                 ' The loaded values: today, last month, 300 and 363.
                 Assert.Equal(Today.ToString("yyyy-MM-dd") & "|" & Today.AddMonths(-1).ToString("yyyy-MM-dd") & "|300|363", cargada)
                 ' Saved values: yesterday at midnight, the period unchanged, net 310, and a total
                 ' of 363 + (310 − 300) = 373.
                 Assert.Equal(Today.AddDays(-1).ToString("yyyy-MM-dd") & " 00:00:00|" & Today.AddMonths(-1).ToString("yyyy-MM-dd") & "|310|373", Valor("SELECT concat(compra_fecha, '|', fecha_periodo, '|', neto21, '|', compra_monto_fact) FROM compras WHERE compra_id = ?", c2))
                 f.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub El_vendedor_se_da_de_alta_se_modifica_y_liquida_sus_comisiones()
        Dim nombre = Unico("Vendedor")
        EnUI(Sub()
                 IngresoAdministrador()
                 Abrir("GestionDeVendedoresToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Vendedores_ABM
                 f.tdes.Text = nombre
                 ' An empty commission is refused.
                 f.tval.Text = ""
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("Verifique la comision ingresada", Mensajes(0))
                 ' The event args are kept, so KeyChar can be read after the handler has run: a
                 ' typed point comes back as a comma.
                 Dim tecla As New KeyPressEventArgs("."c)
                 Disparo(f.tval, "OnKeyPress", tecla)
                 Assert.Equal(","c, tecla.KeyChar)
                 f.tval.Text = "7,5"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 ' After the save, the seller is looked up by its unique name.
                 Dim id = CInt(Valor("SELECT id FROM vendedores WHERE nomyape = ?", nombre))
                 f.tbus.Text = nombre
                 f.menuBuscar.PerformClick()
                 f.grilla.CurrentCell = f.grilla.Item(0, 0)
                 ' CellClick loads the row into the edit fields, so the next save changes that
                 ' seller.
                 Disparo(f.grilla, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                 f.tval.Text = "12,5"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal(12.5, CDbl(Valor("SELECT comision FROM vendedores WHERE id = ?", id)))

                 Dim ventas As New List(Of Integer)
                 For Each total In {1000, 500}
                     ' Two sales of 1000 and 500 are marked for commission; factura_cliente ties
                     ' each to customer 0.
                     Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_estado, fact_tipo, fact_vendedor, comision_vendedor) VALUES (1, NOW(), ?, 'Confirmado', 'Remito', ?, 'SI')", total, nombre)
                     Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, 'Consumidor')", fact)
                     ventas.Add(fact)
                 Next
                 ' Searching again makes the first row current, and that is the seller the
                 ' liquidation works on.
                 f.menuBuscar.PerformClick()
                 f.grilla.CurrentCell = f.grilla.Item(0, 0)
                 Dim comision = "", impreso = ""
                 ' The liquidation form records its total label and its printed report, then saves
                 ' and closes.
                 Responder(Of Ventas_LIQUIDACION)(Sub(l) l.BeginInvoke(Sub()
                                                                          comision = l.lcom.Text
                                                                          l.menuImprimir.PerformClick()
                                                                          impreso = Informe()
                                                                          CierroInforme()
                                                                          l.menuGuardar.PerformClick()
                                                                          l.Close()
                                                                      End Sub))
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.LiquidacionDeComisionesToolStripMenuItem.PerformClick()
                 ' 12,5 % of 1000 + 500 = 1500 is 187,5.
                 Assert.Equal("Total Comision $ 187,5", comision)
                 For Each v In ventas
                     ' Each sale id starts a printed line that carries the seller's name.
                     Assert.Matches("(?m)^" & v & "\t[^\r\n]*\t" & nombre & "\t", impreso)
                 Next
                 ' One liquidation of 187.5 with two detail lines.
                 Assert.Equal("187.5|2", Valor("SELECT concat(l.monto, '|', count(*)) FROM liquidaciones l INNER JOIN liquidaciones_det d ON d.liq_id = l.liq_id WHERE vendedor = ? GROUP BY l.liq_id", nombre))
                 ' After the liquidation, both sales hold the same comision_vendedor value.
                 Assert.Equal("XX,XX", Valor("SELECT group_concat(comision_vendedor) FROM factura WHERE fact_id IN (?, ?)", ventas(0), ventas(1)))

                 ' A customer assigned to this seller gives the delete rule something to find.
                 Valor("INSERT INTO clientes (clie_nombres, loc_id, ent_id, clie_vendedor) VALUES ('Cliente del vendedor', 1, 1, ?)", id)
                 Disparo(f.grilla, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                 ResponderMensaje()
                 f.menuEliminar.PerformClick()
                 Assert.Equal("El Vendendor que desea eliminar esta asociado a un cliente.", Mensajes.Last())
                 f.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub La_sabana_del_vendedor_lista_lo_que_deben_sus_clientes()
        Dim nombre = Unico("Vendedor Sabana")
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO vendedores (nomyape, comision) VALUES (?, 5)", nombre)
                 Dim c1 = Cliente(nombre & " A"), c2 = Cliente(nombre & " B"), c3 = Cliente(nombre & " C")
                 Dim r1 = Remito(c1, 1000), r2 = Remito(c2, 250)
                 ' The 400 payment is applied to r1 through cuenta_corriente_clie_rem.
                 Valor("INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem) VALUES (?, ?, 400)", Pago(c1, 400), r1)
                 ' A cash sale of 300 for c3, not put on the account.
                 Dim contado = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_fpago, fact_estado, fact_tipo) VALUES (1, NOW(), 300, 'EFECTIVO', 'Confirmado', 'Remito')")
                 Valor("INSERT INTO factura_cliente (fact_id, clie_id) VALUES (?, ?)", contado, c3)
                 ' All three sales go to this seller.
                 Valor("UPDATE factura SET fact_vendedor = ? WHERE fact_id IN (?, ?, ?)", nombre, r1, r2, contado)
                 Abrir("GestionDeVendedoresToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Vendedores_ABM
                 f.tbus.Text = nombre
                 f.menuBuscar.PerformClick()
                 f.grilla.CurrentCell = f.grilla.Item(0, 0)
                 f.SabanaDeClientesToolStripMenuItem.PerformClick()
                 Assert.StartsWith("rep_vend_sabana", Informe())
                 ' r1 shows 1000, 400 paid and 600 owing; r2 shows 250, 0 and 250. c3's cash sale
                 ' is not listed.
                 Assert.Matches(r1 & "\t[^\r\n]*\t" & nombre & " A\t[^\r\n]*\t1000\t400\t600\r?\n", Informe())
                 Assert.Matches(r2 & "\t[^\r\n]*\t" & nombre & " B\t[^\r\n]*\t250\t0\t250\r?\n", Informe())
                 Assert.DoesNotContain(nombre & " C", Informe())
                 CierroInforme()
                 f.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub El_legajo_se_da_de_alta_muestra_sus_pagos_imprime_el_recibo_y_borra_un_pago()
        Dim nombre = Unico("Empleado Legajo")
        ' The CUIT is made unique by the clock and is reused later for the refused duplicate.
        Dim cuit = "20-" & Now.ToString("HHmmssff") & "-3"
        EnUI(Sub()
                 IngresoAdministrador()
                 Abrir("AltaDeEmpleadosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.RRHH_Legajos
                 f.traz.Text = nombre
                 ' With only the name and number filled, the save stops at the missing DNI.
                 f.tleg.Text = "77"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("El Campo DNI no puede ser vacio", Mensajes(0))
                 f.tdni.Text = "30111222"
                 f.tcuit.Text = cuit
                 ' No answer is queued for this save, which completes and fills tcod.
                 f.menuGuardar.PerformClick()
                 Dim leg = CInt(f.tcod.Text)
                 ' The position defaults to EMPLEADO.
                 Assert.Equal(nombre & "|30111222|77|EMPLEADO", Valor("SELECT concat_ws('|', leg_nomyap, leg_dni, leg_numero, leg_puesto) FROM legajos WHERE leg_id = ?", leg))
                 For Each d In {"HABERES|1000", "ADELANTO|250"}
                     ' Two payments, each with one EFECTIVO form of the same amount.
                     Dim lp = Ejecuto("INSERT INTO legajos_pagos (operacion, monto, leg_id, fecha, periodo, concepto) VALUES ('PAGO', ?, ?, NOW(), NOW(), ?)", d.Split("|"c)(1), leg, d.Split("|"c)(0))
                     Valor("INSERT INTO legajos_pagos_fp (lpid, forma_pago, importe) VALUES (?, 'EFECTIVO', ?)", lp, d.Split("|"c)(1))
                 Next
                 f.Tab.SelectedIndex = 1
                 Assert.Equal(2, f.grilla_pagos.RowCount)
                 ' ADELANTO is chosen for the receipt and is then the payment deleted after the
                 ' password.
                 ElijoFila(f.grilla_pagos, "concepto", "ADELANTO")
                 f.ImprimirPagoToolStripMenuItem.PerformClick()
                 Assert.StartsWith("imp_RECIBO_EMPLEADO", Informe())
                 Assert.Contains(nombre, Informe())
                 CierroInforme()
                 Clave()
                 ResponderMensaje()
                 f.menuEliminarGrillaCtaCte.PerformClick()
                 Assert.Equal("HABERES 1000", Valor("SELECT group_concat(concepto, ' ', monto) FROM legajos_pagos WHERE leg_id = ?", leg))
                 Assert.Equal(1, f.grilla_pagos.RowCount)
                 ' A second employee with the same CUIT is refused.
                 f.menuNuevo.PerformClick()
                 f.traz.Text = nombre & " B"
                 f.tpuesto.Text = "EMPLEADO"
                 f.tcuit.Text = cuit
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.StartsWith("Error, el cuit que intenta ingresar ya esta asignado", Mensajes.Last())
                 ' Yes answers the question the close asks about the unsaved employee.
                 ResponderMensaje(DialogResult.Yes)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_pago_al_empleado_se_guarda_con_sus_formas_y_el_informe_lo_suma()
        Dim nombre = Unico("Empleado Pago")
        ' The legajo number comes from the clock, and the report below is filtered by it.
        Dim legajo = Now.ToString("HHmmssf")
        Dim leg As Integer
        EnUI(Sub()
                 IngresoAdministrador()
                 leg = Ejecuto("INSERT INTO legajos (leg_numero, leg_nomyap, leg_dni, leg_puesto, leg_hab) VALUES (?, ?, '1', 'EMPLEADO', 'SI')", legajo, nombre)
                 Responder(Of RRHH_PAGOS)(Sub(p) p.BeginInvoke(Sub()
                     ' Without an employee, adding a form and saving both give "Seleccione un
                     ' Empleado".
                     p.bAgregoFormaPago.PerformClick()
                     p.timpEfe.Text = "200"
                     p.tconcepto.Text = "HORAS EXTRA"
                     p.menuGuardar.PerformClick()
                     ' bProveedor opens the employee search; the added form is a 300 transfer on
                     ' top of 200 in cash.
                     p.bProveedor.PerformClick()
                     p.bAgregoFormaPago.PerformClick()
                     p.timpEfe.Text = "200"
                     ' The empty concept is refused. The concept is then filled in and the payment
                     ' is printed and saved, with Yes and then a message.
                     p.tconcepto.Text = ""
                     p.menuGuardar.PerformClick()
                     p.tconcepto.Text = "HORAS EXTRA"
                     p.cimp.Checked = True
                     p.menuGuardar.PerformClick()
                     p.Close()
                 End Sub))
                 ResponderMensaje()
                 ResponderMensaje()
                 Responder(Of RRHH_BUS)(Sub(b)
                                            b.tbus.Text = nombre
                                            Disparo(b.grilla, "OnDoubleClick", EventArgs.Empty)
                                        End Sub)
                 Responder(Of PROVEEDOR_PAGOS_V2_det)(Sub(d)
                                                          d.cfpago.Text = "TRANSFERENCIA BANCARIA"
                                                          d.timptrans.Text = "300"
                                                          d.menuAplicar.PerformClick()
                                                      End Sub)
                 ResponderMensaje()
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 Abrir("CargaDePagosToolStripMenuItem_Click")
                 Assert.Equal({"Seleccione un Empleado", "Seleccione un Empleado", "ERROR, concepto NO puede ser vacio"}, Mensajes.Take(3).ToArray())
                 Assert.Contains(nombre, Informe())
                 CierroInforme()
                 ' One payment of 500, from 200 + 300.
                 Assert.Equal("500|EFECTIVO 200,TRANSFERENCIA BANCARIA 300", Valor("SELECT concat(p.monto, '|', group_concat(forma_pago, ' ', importe ORDER BY forma_pago)) FROM legajos_pagos p INNER JOIN legajos_pagos_fp f ON f.lpid = p.lpid WHERE leg_id = ? GROUP BY p.lpid", leg))

                 ' A HABERES 1000 payment with no forms, so the report total is 500 + 1000 = 1500.
                 Valor("INSERT INTO legajos_pagos (operacion, monto, leg_id, fecha, periodo, concepto) VALUES ('PAGO', 1000, ?, NOW(), NOW(), 'HABERES')", leg)
                 Abrir("InformePagosToolStripMenuItem_Click")
                 Dim r = LanteVia.My.MyProject.Forms.RRHH_REPORTE
                 r.tleg.Text = legajo
                 r.menuNuevo.PerformClick()
                 ' The last grid row holds TOTAL in column 3 and the sum in column 4.
                 Assert.Equal("TOTAL|1500", r.grilla.Item(3, r.grilla.RowCount - 1).Value & "|" & r.grilla.Item(4, r.grilla.RowCount - 1).Value)
                 r.cconcepto.Text = "HORAS EXTRA"
                 r.menuNuevo.PerformClick()
                 ' Filtered by concept, the report shows HORAS EXTRA 500 and its total.
                 Assert.Equal({"HORAS EXTRA|500", "TOTAL|500"}, r.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells(3).Value & "|" & x.Cells(4).Value).ToArray())
                 ResponderMensaje()
                 r.menuExportar.PerformClick()
                 ' This export goes to the application folder under a fixed name, not to the temp
                 ' folder.
                 Assert.Contains(nombre & ";", File.ReadAllText(Path.Combine(Application.StartupPath, "RRHH_Informe.csv")))
                 r.Close()
             End Sub)
    End Sub
    ''' <summary>Reading the Excel sheet needs the ACE OLE DB provider, which does not run here: only the checks before it.</summary>
    <Fact>
    Public Sub La_importacion_de_clientes_pide_un_archivo_antes_de_comprobar_e_importar()
        Dim nombre = Unico("Importado")
        Dim errores = ""
        Dim pago = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A payment already in the accounts keeps its one payment form.
                 pago = Ejecuto("INSERT INTO cuenta_corriente (cliente_id, fecha, operacion, monto, ent_id) VALUES (?, NOW(), 'PAGO', 1200, 1)", Cliente(nombre & " Previo"))
                 Valor("INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, detalle, transaccion, importe) VALUES (?, 'EFECTIVO', '', '', 1200)", pago)
                 Responder(Of Clientes_IMPORT)(Sub(i) i.BeginInvoke(Sub()
                                                                       ' With no file chosen yet, the check gives
                                                                       ' "Seleccione un archivo a importar".
                                                                       i.MenuControl.PerformClick()
                                                                       ' The sheet as the OLE DB read of the chosen file would hand it (no provider here).
                                                                       Dim hoja As New DataTable
                                                                       For Each c In {"Nombre", "Direccion", "Localidad", "CP", "Tel1", "Tel2", "Mail", "Categoria", "Cuit", "Lista", "Saldo"}
                                                                           hoja.Columns.Add(c)
                                                                       Next
                                                                       ' Row A has an 11-digit CUIT, Lista 2 and a balance
                                                                       ' of 150,5. Row B has an 8-digit number and no list.
                                                                       ' The third row has no name.
                                                                       hoja.Rows.Add(nombre & " A", "Calle 1", Nothing, "5000", "111", "", "a@example.com", "Consumidor Final", "20123456786", "Lista 2", "150,5")
                                                                       hoja.Rows.Add(nombre & " B", "Calle 2", Nothing, "5000", "222", "", "", "Responsable Inscripto", "12345678", Nothing, "0")
                                                                       hoja.Rows.Add(Nothing, "Calle 3", Nothing, "5000", "333", "", "", "", "", Nothing, "0")
                                                                       i.grilla.DataSource = hoja
                                                                       ' TamanioColumnas is private, so it is called by
                                                                       ' reflection after the grid is filled.
                                                                       GetType(Clientes_IMPORT).GetMethod("TamanioColumnas", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(i, Nothing)
                                                                       ' varchivo is set by reflection, so the check sees a
                                                                       ' file as chosen.
                                                                       GetType(Clientes_IMPORT).GetField("varchivo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(i, "clientes.xls")
                                                                       i.cloc.Checked = True
                                                                       i.MenuControl.PerformClick()
                                                                       ' The error count is read after the second check.
                                                                       errores = i.lcanerr.Text
                                                                       i.MenuImportar.PerformClick()
                                                                       i.Close()
                                                                   End Sub))
                 ResponderMensaje()
                 ResponderMensaje()
                 Abrir("menuImportarClientes_Click")
             End Sub)
        Assert.Equal("Seleccione un archivo a importar", Mensajes(0))
        ' The 1 comes from the nameless row.
        Assert.Contains("1", errores)
        Assert.Contains("se importaron 2 items", Mensajes(1))
        ' Names are saved in upper case. An 11-digit number is typed as CUIT and an 8-digit one as
        ' DNI, and a missing list gives Lista 1.
        Assert.Equal(UCase(nombre) & " A 20123456786 CUIT Lista 2|" & UCase(nombre) & " B 12345678 DNI Lista 1",
                     CStr(Valor("SELECT group_concat(concat_ws(' ', clie_nombres, clie_cuit, clie_tipo_doc, clie_lista_precio) ORDER BY clie_nombres SEPARATOR '|') FROM clientes WHERE clie_nombres IN (?, ?)", nombre & " A", nombre & " B")))
        ' After the import, the earlier payment's forms still total 1200.
        Assert.Equal(1200.0, CDbl(Valor("SELECT sum(importe) FROM cuenta_corriente_clie_fp WHERE ccid = ?", pago)))
    End Sub

    <Fact>
    Public Sub El_pedido_cargado_deja_hacer_nuevo_y_otra_consulta()
        Dim nombre = Unico("Proveedor Cargado")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(nombre)
                 Dim p1 = Producto(prov, 5, 2, 10)
                 ' The list price is set to 6 against the product's cost of 5, so the totals below
                 ' show which cost is used.
                 Valor("UPDATE proveedores_listas SET precio = 6 WHERE prod_id = ?", p1)
                 Dim ped = Ejecuto("INSERT INTO pedidos (prov_id, ped_fecha, ped_cant_items, ped_monto) VALUES (?, NOW(), 1, 40)", prov)
                 ' An order of 8 at 5, i.e. 40.
                 Valor("INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo, prod_stock_act, prod_stock_ped, prov_primario, prod_total_costo) VALUES (?, ?, ?, 5, 2, 8, 'SI', 40)", ped, p1, "PRUEBA " & p1)
                 Abrir("GestionDePedidosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Proveedores_PED
                 f.tbus.Text = ped.ToString
                 f.menuBuscar.PerformClick()
                 ' A loaded order titles column 4 "Pedido" and leaves column 7 with an empty
                 ' header.
                 Assert.Equal({"Pedido", ""}, {f.grilla.Columns(4).HeaderText, f.grilla.Columns(7).HeaderText})
                 Assert.Equal(p1 & "|8", f.grilla.Rows(0).Cells(0).Value & "|" & f.grilla.Rows(0).Cells(4).Value)
                 f.menuNuevo.PerformClick()
                 f.cprov.SelectedIndex = f.cprov.FindStringExact(nombre)
                 ' With the product's own order quantity, the total is the cost shown times that quantity.
                 f.ccantpedir.Text = "Segun ficha producto a pedir"
                 f.bquery.PerformClick()
                 Assert.Empty(Mensajes)
                 Assert.Equal({p1}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
                 ' The quantity is prod_stock_ped 10 rather than 10 − 2, and 10 × 5 = 50 uses the
                 ' product's cost of 5, not the list price of 6.
                 Assert.Equal("10|50", f.grilla.Rows(0).Cells(4).Value & "|" & f.grilla.Rows(0).Cells(6).Value)
                 ' The loaded order prints, and edited and saved it stays the same order.
                 f.menuNuevo.PerformClick()
                 f.tbus.Text = ped.ToString
                 f.menuBuscar.PerformClick()
                 f.menuImprimir.PerformClick()
                 Assert.Contains("PRUEBA " & p1, Informe())
                 CierroInforme()
                 f.grilla.CurrentCell = f.grilla.Item(4, 0)
                 ' 6 × 5 = 30.
                 f.grilla.Item(4, 0).Value = "6"
                 Assert.Equal("Total $30", f.ltotal.Text)
                 ' The supplier is cleared and chosen again, and the save still updates the loaded
                 ' order.
                 f.cprov.SelectedIndex = -1
                 f.cprov.SelectedIndex = f.cprov.FindStringExact(nombre)
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 ' Still one order for the supplier, with the same id and an amount of 30.
                 Assert.Equal("1|" & ped & "|30", Valor("SELECT concat(count(*), '|', max(ped_id), '|', max(ped_monto)) FROM pedidos WHERE prov_id = ?", prov))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Salir_del_legajo_con_cambios_respondiendo_No_no_lo_cierra()
        EnUI(Sub()
                 IngresoAdministrador()
                 Abrir("AltaDeEmpleadosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.RRHH_Legajos
                 f.traz.Text = Unico("Empleado Salir")
                 ' No at the exit question keeps the form open with its unsaved name.
                 ResponderMensaje(DialogResult.No)
                 f.menuSalir.PerformClick()
                 Assert.False(f.IsDisposed)
                 ' A save that fails leaves the changes marked as unsaved.
                 f.tdni.Text = "30111222"
                 f.tleg.Text = "1"
                 ' The trigger refuses every insert into legajos with its own message. Finally
                 ' drops it, so later tests can add employees.
                 Valor("CREATE TRIGGER prueba_falla_legajo BEFORE INSERT ON legajos FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'falla legajo'")
                 Try
                     ResponderMensaje()
                     f.menuGuardar.PerformClick()
                     Assert.Contains("falla legajo", Mensajes.Last())
                 Finally
                     Valor("DROP TRIGGER prueba_falla_legajo")
                 End Try
                 ' After the failed save, the exit still asks first.
                 ResponderMensaje(DialogResult.No)
                 f.menuSalir.PerformClick()
                 Assert.False(f.IsDisposed)
                 ResponderMensaje(DialogResult.Yes)
                 f.menuSalir.PerformClick()
             End Sub)
    End Sub
End Class

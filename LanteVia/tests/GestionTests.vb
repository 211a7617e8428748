Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The jobs of the Gestión, Alquileres and Informes menus that open a form of their own: expenses,
''' cheques and their search, a customer's account, the product search across depots, deliveries,
''' service tickets and their list, rentals and rental products, the optical prescription and its
''' report. Each is opened through its menu item and worked with two items and one refused entry.
''' </summary>
Public Class GestionTests
    ''' <summary>
    ''' Prefix put on every description, customer name, invoice note and bank this class creates.
    ''' Cleanup deletes by this value (usually with LIKE Marca &amp; "%"), so rows whose text starts
    ''' with it are treated as the class's own and removed at the end of a test.
    ''' </summary>
    Private Const Marca As String = "PRUEBA GESTION"

    ''' <summary>
    ''' Clicks the tool strip item whose Name is boton. It searches the whole control tree for
    ''' strips named "ToolStrip" or "ToolStrip1" and stops at the first one that has the key. If no
    ''' strip has the key, it throws, so a renamed button fails the test instead of being skipped
    ''' silently.
    ''' </summary>
    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        ' Strips named "ToolStrip" come before "ToolStrip1", so if both have an item with this
        ' key, the one in "ToolStrip" is clicked.
        For Each t In f.Controls.Find("ToolStrip", True).Concat(f.Controls.Find("ToolStrip1", True)).OfType(Of ToolStrip)()
            If t.Items.ContainsKey(boton) Then t.Items(boton).PerformClick() : Exit Sub
        Next
        Throw New Exception("No hay boton " & boton)
    End Sub

    ''' <summary>
    ''' Runs an INSERT and returns the key it generated. LAST_INSERT_ID is kept per MySQL
    ''' connection, so this depends on both statements going through the same connection. It only
    ''' gives a meaningful id for tables with an auto-increment key. If the insert generated no key,
    ''' MySQL returns the previous value unchanged.
    ''' </summary>
    Private Shared Function Id(ByVal sql As String, ByVal ParamArray parametros() As Object) As Integer
        Valor(sql, parametros)
        Return CInt(Valor("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The CSV the form's export wrote last in the temp folder, after a message that no program opens it.</summary>
    Private Shared Function Exporto(ByVal f As Form, ByVal prefijo As String) As String()
        ' The export shows a message when it finishes, so an answer is set up before the click.
        ResponderMensaje()
        Clic(f, "menuExportar")
        ' Takes the newest temp file named prefijo_*.csv by write time, so exports left over from
        ' earlier runs do not matter. If the export wrote nothing, this either reads an older file
        ' or, when there is none at all, throws from Last on an empty sequence.
        Return File.ReadAllLines(New DirectoryInfo(Path.GetTempPath()).GetFiles(prefijo & "_*.csv").OrderBy(Function(x) x.LastWriteTime).Last().FullName)
    End Function

    ''' <summary>
    ''' Clicks the menu item, whose job opens a modal window of type T, and works that window with the
    ''' action; an error inside it fails the test once the window has closed.
    ''' </summary>
    Private Shared Sub AbroModal(Of T As Form)(ByVal item As ToolStripItem, ByVal accion As Action(Of T))
        ' The error raised inside the modal window is kept here and thrown again only after
        ' PerformClick has returned, once the window's modal loop has ended.
        Dim falla As Exception = Nothing
        EnDialogo(Of T)(Sub(f)
                            Try
                                accion(f)
                            Catch ex As Exception
                                falla = ex
                                ' Closing the form ends the modal ShowDialog, so a failure does
                                ' not leave the click waiting forever. The Visible check covers an
                                ' action that had already closed the window, for example through
                                ' its Salir button.
                                If f.Visible Then f.Close()
                            End Try
                        End Sub)
        ' The dialog handler is registered above, before this click, because the menu job opens
        ' the window and blocks inside PerformClick until it closes.
        item.PerformClick()
        ' The inner exception's full text, including its stack trace, is put in the message, so
        ' the failure shows where inside the window it happened.
        If falla IsNot Nothing Then Throw New Exception(falla.ToString(), falla)
    End Sub

    <Fact>
    Public Sub Gastos_guarda_dos_gastos_y_rechaza_un_monto_no_numerico()
        Dim textos As New List(Of String)
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Deletes leftovers from an earlier run, so the group_concat below sees only the
                 ' two expenses saved here.
                 Valor("DELETE FROM gastos WHERE gasto_descrip LIKE ?", Marca & "%")
                 AbroModal(Of GASTOS_ABM)(Central.AlgaDeGastosToolStripMenuItem, Sub(f)
                                              ' A non-numeric amount makes the first save fail;
                                              ' this is the first expected message, "Ingrese un
                                              ' monto  válido.", which has a double space.
                                              f.tgas_monto.Text = "12a"
                                              ResponderMensaje()
                                              Clic(f, "menuGuardar")
                                              ' The comma is read as the decimal separator:
                                              ' "1500,50" is stored as 1500.5.
                                              f.tgas_monto.Text = "1500,50"
                                              f.tgas_det.Text = Marca & " 1"
                                              ResponderMensaje()
                                              Clic(f, "menuGuardar")
                                              f.tgas_monto.Text = "20"
                                              f.tgas_det.Text = Marca & " 2"
                                              ' Only the second expense turns the cash-box option
                                              ' off. The first keeps the form's default, which the
                                              ' assertion expects to be stored as SI.
                                              f.ccaja.Text = "NO"
                                              ResponderMensaje()
                                              Clic(f, "menuGuardar")
                                              ' The messages are copied before Salir closes the
                                              ' window, so the assertions after EnUI still have
                                              ' them.
                                              textos.AddRange(Mensajes)
                                              Clic(f, "menuSalir")
                                          End Sub)
             End Sub)
        Assert.Equal({"Ingrese un monto  válido.", "La operacion fue guardada exitosamente", "La operacion fue guardada exitosamente"}, textos.ToArray())
        ' Rows are ordered by gasto_id, so they come out in save order. The join to gastos_det
        ' gives each expense its detail name, which is "Varios" for both because the detail combo
        ' was never changed.
        Assert.Equal("1500.5 SI Varios|20 NO Varios", Valor("SELECT group_concat(concat(gasto_monto, ' ', caja, ' ', d.descrip) ORDER BY gasto_id SEPARATOR '|') FROM gastos g JOIN gastos_det d ON d.id = g.gasto_det_id WHERE gasto_descrip LIKE ?", Marca & "%"))
        ' Removes the two expenses so that a later run starts with none.
        Valor("DELETE FROM gastos WHERE gasto_descrip LIKE ?", Marca & "%")
    End Sub

    ''' <summary>
    ''' Makes sure a bank named Marca exists, inserting it only when the count is zero, and returns
    ''' the name for the forms' bank fields.
    ''' </summary>
    Private Shared Function Banco() As String
        If Valor("SELECT count(*) FROM bancos WHERE descrip = ?", Marca) = 0 Then Valor("INSERT INTO bancos (descrip) VALUES (?)", Marca)
        Return Marca
    End Function

    <Fact>
    Public Sub Cheques_guarda_dos_cheques_cambia_el_estado_de_uno_y_rechaza_sin_numero_o_sin_fecha()
        Dim textos As New List(Of String)
        ' Time down to milliseconds makes the cheque numbers new on every run. The two cheques are
        ' nro & "1" and nro & "2", and later queries find both with LIKE nro & "_".
        Dim nro = Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Banco()
                 ' The menu item opens the default instance of CHEQUES_ABM, which is the one the
                 ' next line picks up.
                 Central.SubMenuCheques.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.CHEQUES_ABM
                 Try
                     ResponderMensaje()
                     ' Saving the empty form gives the first refusal, "Ingrese un Numero de
                     ' Cheque".
                     Clic(f, "botonGUARDAR")
                     f.ctipo.Text = "Tercero"
                     f.tnum.Text = nro & "1"
                     f.tbco.Text = Marca
                     f.timp.Text = "1000,5"
                     f.tdes.Text = "Librador Uno"
                     f.tcuit.Text = "20-12345678-6"
                     ResponderMensaje()
                     ' The number is filled in but the dates are not yet set, so this save gives
                     ' "Ingrese una fecha de emision".
                     Clic(f, "botonGUARDAR")
                     f.tfecemi.Value = New Date(2021, 3, 1)
                     f.tfeccob.Value = New Date(2021, 4, 1)
                     ResponderMensaje()
                     ' With the dates set, this save is the first of the three success messages.
                     Clic(f, "botonGUARDAR")
                     ' Nuevo clears the form so the second cheque is saved as a separate row, not
                     ' as a change to the first.
                     Clic(f, "menuNuevo")
                     f.ctipo.Text = "Propio"
                     f.tnum.Text = nro & "2"
                     f.tbco.Text = Marca
                     f.timp.Text = "250"
                     f.tfecemi.Value = New Date(2021, 3, 2)
                     ' A cheque of your own that was issued to a supplier. It has no collection
                     ' date, which is why the expected row shows "-" for fecha_cob.
                     f.cestado.Text = "Emitido"
                     f.temitido.Text = "Proveedor Dos"
                     ResponderMensaje()
                     Clic(f, "botonGUARDAR")
                     ' As the cheque search opens a cheque to change it.
                     Dim ed As New CHEQUES_ABM
                     ed.Show()
                     ' RecuperoCheque takes a Double, so the id read from the database is
                     ' converted before it is passed.
                     ed.RecuperoCheque(CDbl(Valor("SELECT cheque_id FROM cheques WHERE cheque_nro = ?", nro & "1")))
                     ed.cestado.Text = "Cobrado"
                     ResponderMensaje()
                     ' Saving the change of state gives the third success message.
                     Clic(ed, "botonGUARDAR")
                     ' The messages are captured before the delete step, so the delete
                     ' confirmation answered below is not among the recorded messages.
                     textos.AddRange(Mensajes)
                     ' Nuevo leaves no cheque loaded, so Eliminar then deletes none.
                     Clic(ed, "menuNuevo")
                     ' Answers Yes to the delete confirmation that Eliminar asks for.
                     ResponderMensaje(DialogResult.Yes)
                     Clic(ed, "menuEliminar")
                 Finally
                     ' Closing the default form in Finally means a failed step does not leave it
                     ' open for the next test.
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        ' Two refusals come first, in the order the saves happened: first the number, then the
        ' date.
        Assert.Equal({"Ingrese un Numero de Cheque", "Ingrese una fecha de emision"}, textos.Take(2).ToArray())
        ' The three successes are cheque one, cheque two and the change of state of cheque one.
        Assert.Equal(Enumerable.Repeat("Los datos del cheque fueron actualizados correctamente", 3), textos.Skip(2))
        ' concat_ws skips NULLs, so empty payee, CUIT and "issued to" fields are turned into NULL
        ' to drop them from the line. For example, the second cheque gives "250 Emitido Propio
        ' 2021-03-02 - Proveedor Dos", with no payee and no CUIT.
        Assert.Equal("1000.5 Cobrado Tercero 2021-03-01 2021-04-01 Librador Uno 20-12345678-6|250 Emitido Propio 2021-03-02 - Proveedor Dos",
                     Valor("SELECT group_concat(concat_ws(' ', cheque_imp, estado, tipo, date(fecha_emi), ifnull(date(fecha_cob), '-'), if(cheque_dest = '', null, cheque_dest), if(firmante_cuit = '', null, firmante_cuit), if(emitido_a = '', null, emitido_a)) ORDER BY cheque_nro SEPARATOR '|') " &
                           "FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE cheque_nro LIKE ? AND b.descrip = ?", nro & "_", Marca))
        ' The cheques are deleted through their bank before the bank itself, so none of them is
        ' left pointing to a deleted bank.
        Valor("DELETE c FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE b.descrip = ?", Marca)
        Valor("DELETE FROM bancos WHERE descrip = ?", Marca)
    End Sub

    <Fact>
    Public Sub La_busqueda_de_cheques_lista_los_del_periodo_con_su_total_filtra_exporta_y_abre_uno()
        Dim filas, filtradas, csv As String(), total As Object = Nothing, abierto As String = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Banco() runs first to make sure the bank exists, and its name is then used to
                 ' look up the bank id.
                 Dim bco = Valor("SELECT id FROM bancos WHERE descrip = ?", Banco())
                 ' Clears this bank's cheques from earlier runs, so only the three inserted below
                 ' are listed.
                 Valor("DELETE FROM cheques WHERE banco_id = ?", bco)
                 ' Each entry is number suffix, days before today, amount and state. A3, dated 60
                 ' days back, falls outside the period the search shows when it opens, so only A1
                 ' and A2 are expected.
                 For Each c In {New Object() {"A1", -3, 100, "A Cobrar"}, New Object() {"A2", -10, 50.5, "Cobrado"}, New Object() {"A3", -60, 7, "A Cobrar"}}
                     Valor("INSERT INTO cheques (cheque_nro, banco_id, fecha_emi, cheque_imp, estado, tipo, ent_id) VALUES (?, ?, ?, ?, ?, 'Tercero', 1)",
                           Marca & c(0), bco, Now.AddDays(c(1)).ToString("yyyy-MM-dd"), c(2), c(3))
                 Next
                 Central.SubMenuCheques_Bus.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.Cheques_Bus
                 Try
                     Dim g = f.grilla
                     ' The grid is read again on each call. Only this class's cheques and the
                     ' empty number of the TOTAL row are kept, so other cheques in the database do
                     ' not affect the results. The & "" turns an empty cell into "".
                     Dim nros = Function() g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value & "")).Where(Function(x) x.StartsWith(Marca) OrElse x = "").ToArray()
                     filas = nros()
                     ' The total is read from column 4 of the grid's last row, the TOTAL row.
                     total = g(4, g.RowCount - 1).Value
                     ' The count label leaves out the TOTAL row, hence RowCount - 1.
                     Assert.Equal("Cantidad en Seleccion: " & (g.RowCount - 1), f.lcant.Text)
                     ' A pasted quote is filtered like any other character.
                     f.tbus.Text = "O'Brien"
                     ' Typing in the filter narrows the rows shown (the TOTAL row too); the state goes to the query.
                     f.tbus.Text = Marca
                     ' The state is not applied while typing. It only takes effect when
                     ' ToolStripButton1 runs the query again.
                     f.cestado.Text = "A Cobrar"
                     Clic(f, "ToolStripButton1")
                     ' A1 is the only cheque of this bank that is in the period and in state "A
                     ' Cobrar": A2 is Cobrado and A3 is too old. The Marca text filter also hides
                     ' the TOTAL row.
                     filtradas = nros()
                     ' The CSV has the header and the one filtered row, which is two lines.
                     csv = Exporto(f, "cheques")
                     ' Selects the first row, cheque A1, which the next click opens.
                     g.CurrentCell = g(1, 0)
                     f.AbrirProductoToolStripMenuItem.PerformClick()
                     ' The cheque opened from the search is the CHEQUES_ABM form opened most
                     ' recently.
                     Dim ch = Application.OpenForms.OfType(Of CHEQUES_ABM)().Last()
                     abierto = ch.tnum.Text & " " & ch.cestado.Text & " " & ch.timp.Text
                     ch.Close()
                 Finally
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        ' A2, dated 10 days back, comes before A1, dated 3 days back, so the list runs from oldest
        ' to newest. The TOTAL row comes last.
        Assert.Equal({Marca & "A2", Marca & "A1", ""}, filas)
        ' The expected total is computed from the database, not written as a constant. It sums
        ' every cheque of entity 1 from the last 30 days, including cheques this class did not
        ' create.
        Assert.Equal(CDbl(Valor("SELECT round(sum(cheque_imp), 2) FROM cheques WHERE ent_id = 1 AND fecha_emi >= ? AND fecha_emi <= now()", Now.AddDays(-30).ToString("yyyy-MM-dd"))), CDbl(total))
        Assert.Equal({Marca & "A1"}, filtradas)
        Assert.Equal(2, csv.Length)
        Assert.StartsWith("cheque_id;ChequeNro;Banco;", csv(0))
        Assert.Equal(Marca & "A1 A Cobrar 100", abierto)
        Valor("DELETE c FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE b.descrip = ?", Marca)
        Valor("DELETE FROM bancos WHERE descrip = ?", Marca)
    End Sub

    ''' <summary>
    ''' Adds a customer and returns its id. The time suffix makes each name unique even within one
    ''' test, and the name starts with Marca &amp; " ", so BorroVentas finds it with LIKE Marca
    ''' &amp; " %".
    ''' </summary>
    Private Shared Function Cliente(ByVal nombre As String) As Integer
        Return Id("INSERT INTO clientes (clie_nombres, clie_direccion, clie_telefono, loc_id, ent_id) VALUES (?, 'Calle 1', '555-0101', 1, 1)", nombre & " " & Now.ToString("HHmmssfff"))
    End Function

    ''' <summary>A remito of one line for the customer; returns fact_id.</summary>
    Private Shared Function Remito(ByVal clie As Integer, ByVal fecha As String, ByVal total As Double, Optional ByVal estado As String = "Confirmado") As Integer
        ' fact_obs = Marca tags the remito so BorroVentas deletes it along with its child rows.
        Dim fact = Id("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_items, fact_fpago, fact_estado, fact_tipo, fact_obs, fact_talonario) VALUES (1, ?, ?, ?, 1, 'CUENTA CORRIENTE', ?, 'Remito', ?, 1)",
                      fecha, total, total, estado, Marca)
        ' The customer line is copied from the clientes row. If no customer with that id exists,
        ' the SELECT returns nothing and no factura_cliente row is written.
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_cuit) SELECT ?, clie_id, clie_nombres, '20-12345678-6' FROM clientes WHERE clie_id = ?", fact, clie)
        ' One detail line whose unit price equals the remito total, so the detail matches
        ' fact_total.
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, 'GES-1', 'Articulo', 1, ?)", fact, total)
        Return fact
    End Function

    ''' <summary>Picks the customer in a combo filled from the customers table, as a click on its line does.</summary>
    Private Shared Sub ElijoCliente(ByVal c As ComboBox, ByVal clie As Integer)
        ' Finds the position of the customer's row in the DataTable the combo is bound to, which
        ' assumes the combo lists the table's rows in that same order. If the customer is not in
        ' the table, the (0) index throws.
        Dim fila = CType(c.DataSource, DataTable).Rows.IndexOf(CType(c.DataSource, DataTable).Select("clie_id = " & clie)(0))
        ' Mono leaves the text ("Todos") as it is when the index chosen is the one already selected: its name is written too.
        c.Text = c.GetItemText(c.Items(fila))
        ' Setting SelectedIndex is what runs the selection handlers, as choosing a line does.
        c.SelectedIndex = fila
    End Sub

    ''' <summary>
    ''' Deletes the child rows of every invoice tagged with Marca, then the invoices, then the
    ''' customers whose names start with Marca. The child deletes join on factura, so they must run
    ''' while those invoices still exist. Sales that a form created are tagged with Marca first, so
    ''' this method also removes them.
    ''' </summary>
    Private Shared Sub BorroVentas()
        For Each t In {"factura_detalle", "factura_cliente", "factura_hist", "factura_optica"}
            Valor("DELETE x FROM " & t & " x JOIN factura f ON f.fact_id = x.fact_id WHERE f.fact_obs = ?", Marca)
        Next
        Valor("DELETE FROM factura WHERE fact_obs = ?", Marca)
        Valor("DELETE FROM clientes WHERE clie_nombres LIKE ?", Marca & " %")
    End Sub

    <Fact>
    Public Sub El_estado_de_cuenta_lista_las_ventas_del_cliente_en_el_periodo_exporta_e_imprime_y_pide_el_cliente()
        Dim ventas As New List(Of Integer), filas As Object() = Nothing, csv As String() = Nothing, impreso As String = "", resumen As String = "", reimpreso = "", gestion = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(Marca)
                 ' Only the first two remitos are expected in the account: one is Eliminado, one
                 ' falls in June, and one belongs to another customer.
                 ventas.Add(Remito(clie, "2002-05-10 10:00", 300))
                 ventas.Add(Remito(clie, "2002-05-11 10:00", 120.5))
                 Remito(clie, "2002-05-11 12:00", 99, "Eliminado")
                 Remito(clie, "2002-06-01 10:00", 77)
                 Remito(Cliente(Marca & " Otro"), "2002-05-10 11:00", 55)
                 Central.SubMenuEstadoCuentaClientes.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_INFORME_CUENTA
                 Try
                     ResponderMensaje()
                     ' Nuevo with no customer chosen gives "Seleccione un Cliente", which is
                     ' Mensajes(0).
                     Clic(f, "menuNuevo")
                     ElijoCliente(f.cclie, clie)
                     f.fecha1.Value = New Date(2002, 5, 1)
                     f.fecha2.Value = New Date(2002, 5, 31)
                     ' Nuevo runs the query again, now with the customer and May as the period.
                     Clic(f, "menuNuevo")
                     ' The Total column is formatted with the current culture, so 120.5 becomes
                     ' "120,5".
                     filas = CType(f.grilla.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("RemitoNro") & " " & r("Total")).ToArray()
                     ' The CSV has a header plus the two remitos, which is three lines.
                     csv = Exporto(f, "detalle_cta")
                     Clic(f, "menuImprimir")
                     ' The report viewer's Text holds the report's content, which the assertions
                     ' search for the title and the remito number.
                     impreso = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                     Clic(f, "ToolStripButton1")
                     resumen = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                     LanteVia.My.MyProject.Forms.CrystalReport.Close()
                     ' Row 1 is the second remito, ventas(1). Both the reprint and the gestión
                     ' window act on this row.
                     f.grilla.CurrentCell = f.grilla(0, 1)
                     f.ImprimirPedidoXToolStripMenuItem.PerformClick()
                     ' LastPrinted starts with the report file name and holds the printed values
                     ' separated by tabs, which is what the assertions check.
                     reimpreso = ReportDocument.LastPrinted
                     f.VerGestionDeVentaToolStripMenuItem.PerformClick()
                     Dim g = LanteVia.My.MyProject.Forms.Ventas_GESTION
                     ' The gestión window opens with only the selected sale, so it shows one row
                     ' whose total is 120,5.
                     gestion = g.grilla.RowCount & " " & g.ltot.Text
                     g.Close()
                 Finally
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        Assert.Equal("Seleccione un Cliente", Mensajes(0))
        Assert.Equal({ventas(0) & " 300", ventas(1) & " 120,5"}, filas)
        Assert.Equal(3, csv.Length)
        Assert.StartsWith("RemitoNro;Fecha;FormaPago;Items;cliente;Cuit;Total", csv(0))
        Assert.Contains("DETALLE DE CUENTA DE " & Marca, impreso)
        Assert.Contains(CStr(ventas(1)), impreso)
        Assert.Contains(Marca, resumen)
        Assert.StartsWith("imp_REMITO_v2.rpt", reimpreso)
        Assert.Contains(vbTab & ventas(1) & vbTab, reimpreso)
        Assert.Equal("1 Total $ 120,5", gestion)
        BorroVentas()
    End Sub

    ''' <summary>A product of depot 1 with its stock, price and cost; rental products are marked as such.</summary>
    Private Shared Sub Producto(ByVal cod As String, ByVal descrip As String, ByVal stock As Double, ByVal precio As Double, ByVal costo As Double, Optional ByVal alquiler As Integer = 0)
        ' Deleting first means each test starts from the stock and prices given here, whatever
        ' earlier runs left behind. Both price lists get the same price.
        Valor("DELETE FROM productos WHERE prod_id = ?", cod)
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, mon_id, vps_id, prod_habilitado, prod_stock_act, prod_pre1, prod_pre2, prod_precos, prod_alquiler, prod_estado) " &
              "VALUES (?, ?, 1, 1, 1, 1, 1, 1, 'SI', ?, ?, ?, ?, ?, 'DISPONIBLE')", cod, descrip, stock, precio, precio, costo, alquiler)
    End Sub

    ''' <summary>A click on the control, as the mouse gives it (a check box toggles and raises its events).</summary>
    Private Shared Sub Clico(ByVal c As Control)
        ' OnClick is protected, so it is called through reflection. This toggles a check box and
        ' raises its events, which CheckBox has no public method for.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Filas(ByVal g As DataGridView, ByVal ParamArray columnas() As Integer) As String()
        ' Joins the chosen columns of every row with spaces. A cell with no value becomes "",
        ' which can leave double spaces in the result.
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", columnas.Select(Function(c) CStr(r.Cells(c).Value & "")))).ToArray()
    End Function

    <Fact>
    Public Sub La_busqueda_general_de_productos_filtra_por_palabras_y_stock_exporta_y_abre_el_producto()
        Dim todos, termo, conStock, csv As String(), abierto As String = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("GESENT-A", "Termo acero GESENT", 5, 1000, 600)
                 Producto("GESENT-B", "Mate calabaza GESENT", 0, 300, 150)
                 Central.BusquedaGeneralDeProductosToolStripMenuItem.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.Productos_BUS_ENTIDADES
                 Try
                     f.tbus.Text = "GESENT"
                     ' The search starts with "stock only" on, so GESENT-B, which has zero stock,
                     ' is missing here.
                     conStock = Filas(f.grilla, 0)
                     ' Turning "stock only" off lists both products. Columns 0, 7 and 8 are the
                     ' code, the stock and the depot.
                     Clico(f.cSoloStock)
                     todos = Filas(f.grilla, 0, 7, 8)
                     ' Matching is by words in any case. Only GESENT-A has both "gesent" and
                     ' "termo" in its description.
                     f.tbus.Text = "gesent termo"
                     termo = Filas(f.grilla, 0)
                     ' The CSV holds the header and GESENT-A, which is two lines.
                     csv = Exporto(f, "productos_ent")
                     f.grilla.CurrentCell = f.grilla(0, 0)
                     f.AbrirProductoToolStripMenuItem.PerformClick()
                     ' The product window opened from the search is the most recent Productos_ABM.
                     Dim p = Application.OpenForms.OfType(Of Productos_ABM)().Last()
                     abierto = p.tcod.Text
                     p.Close()
                 Finally
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        Assert.Equal({"GESENT-B 0 Deposito 1", "GESENT-A 5 Deposito 1"}, todos)
        Assert.Equal({"GESENT-A"}, termo)
        Assert.Equal({"GESENT-A"}, conStock)
        Assert.Equal(2, csv.Length)
        Assert.StartsWith("Codigo;Descripcion;Precio;Precio2;", csv(0))
        Assert.Equal("GESENT-A", abierto)
        ' Removes the two products. The same codes are created again, after a delete, by the other
        ' tests that use them.
        Valor("DELETE FROM productos WHERE prod_id LIKE 'GESENT-%'")
    End Sub

    ''' <summary>A key typed on the control (on a form with KeyPreview, the form sees it first).</summary>
    Private Shared Sub Tecla(ByVal f As Control, ByVal c As Char)
        ' OnKeyPress is protected, so it is reached through reflection. With KeyPreview on,
        ' sending the key to the form lets the form's handler see it first.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyPressEventArgs(c)})
    End Sub

    ''' <summary>The customer search gets this customer typed in and chosen with Enter on the grid.</summary>
    Private Shared Sub EligoEnBusqueda(Of T As Clientes_BUS)(ByVal nombre As String)
        ' This only registers a handler for the next search window of type T. The caller must call
        ' it before the click that opens that window.
        EnDialogo(Of T)(Sub(b)
                            b.tbus.Text = nombre
                            ' Row 0 is taken as the customer. The name typed in is unique because
                            ' of Cliente's time suffix, so it is the only match.
                            b.grilla.CurrentCell = b.grilla(1, 0)
                            ' OnKeyDown is protected. An Enter on the grid picks the current row,
                            ' as the keyboard does.
                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b.grilla, New Object() {New KeyEventArgs(Keys.Enter)})
                        End Sub)
    End Sub

    <Fact>
    Public Sub La_entrega_a_un_destinatario_guarda_el_documento_baja_el_stock_y_exporta_el_remito()
        ' The time stamp gives the PDF a new name on each run.
        Dim textos As New List(Of String), pdf = Path.Combine(Path.GetTempPath(), "entrega_" & Now.ToString("HHmmssfff") & ".pdf")
        Dim clie = 0, nombre = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("GESENT-A", "Termo acero GESENT", 5, 1000, 600)
                 Producto("GESENT-B", "Mate calabaza GESENT", 10, 300, 150)
                 clie = Cliente(Marca)
                 nombre = CStr(Valor("SELECT clie_nombres FROM clientes WHERE clie_id = ?", clie))
                 AbroModal(Of ENTREGAS_V2)(Central.EntregaDToolStripMenuItem, Sub(f)
                                               Try
                                                   ResponderMensaje()
                                                   ' Saving with no lines gives "ERROR, el detalle de
                                                   ' la entrega no puede ser vacio".
                                                   Clic(f, "menuGuardar")
                                                   f.cTipoEntrega.Text = "ENTREGA A DESTINATARIO"
                                                   f.tcod.Text = "GESENT-A"
                                                   ' An Enter sent to the form (KeyPreview) adds the
                                                   ' code in tcod with the default quantity, which is
                                                   ' stored as 1.
                                                   Tecla(f, ChrW(13))
                                                   ResponderMensaje()
                                                   f.tcod.Text = "GESENT-X"
                                                   ' A code with no product is refused with "Error, el
                                                   ' producto NO esta Habilitado para la venta.".
                                                   Tecla(f, ChrW(13))
                                                   ' The quantity is set before the code, so GESENT-B
                                                   ' is added with 3.
                                                   f.tcant.Text = "3"
                                                   f.tcod.Text = "GESENT-B"
                                                   Tecla(f, ChrW(13))
                                                   ' Answers No to the "unsaved changes" question, so
                                                   ' Salir leaves the window open with its two lines.
                                                   ' The next line records this as "False 2".
                                                   ResponderMensaje(DialogResult.No)
                                                   Clic(f, "menuSalir")
                                                   textos.Add(f.IsDisposed & " " & f.grilla.RowCount)
                                                   ResponderMensaje()
                                                   ' Now the lines are there but no recipient has been
                                                   ' chosen, so the save gives "ERROR, debe incorporar
                                                   ' un destinatario".
                                                   Clic(f, "menuGuardar")
                                                   ' The customer search handler is registered here,
                                                   ' before bBuscar opens the search.
                                                   EligoEnBusqueda(Of Clientes_BUS)(nombre)
                                                   f.bBuscar.PerformClick()
                                                   ResponderMensaje()
                                                   Clic(f, "menuGuardar")
                                                   ' The PDF path is set before the export click that
                                                   ' asks for a file.
                                                   ElijoArchivo(pdf)
                                                   Clic(f, "menuExportarPDF")
                                                   textos.AddRange(Mensajes)
                                                   textos.Add(f.tdestino.Text)
                                                   Clic(f, "menuNuevo")
                                                   ' After Nuevo the grid is empty, Guardar is enabled
                                                   ' again and the recipient is blank, which gives "0
                                                   ' True ".
                                                   textos.Add(f.grilla.RowCount & " " & f.menuGuardar.Enabled & " " & f.tdestino.Text)
                                               Finally
                                                   Clic(f, "menuSalir")
                                               End Try
                                           End Sub)
             End Sub)
        Assert.Equal({"False 2", "ERROR, el detalle de la entrega no puede ser vacio",
                      "Error, el producto NO esta Habilitado para la venta.",
                      "NO SE HAN GUARDADO LOS CAMBIOS," & ChrW(13) & " ¿Esta seguro que desea salir?",
                      "ERROR, debe incorporar un destinatario",
                      "La operación fue realizada correctamente", nombre, "0 True "}, textos.ToArray())
        ' The entrega is this customer's most recent document, so it is found with max(fact_id).
        Dim fact = CInt(Valor("SELECT max(fact_id) FROM factura_cliente WHERE clie_id = ?", clie))
        ' The total is 1 × 1000 + 3 × 300 = 1900, and the item count is 1 + 3 = 4.
        Assert.Equal("ENTREGA Pendiente 1900 4", Valor("SELECT concat_ws(' ', fact_tipo, fact_estado, fact_total, fact_items) FROM factura WHERE fact_id = ?", fact))
        Assert.Equal("GESENT-A 1 Proveedor General|GESENT-B 3 Proveedor General", Valor("SELECT group_concat(concat_ws(' ', prod_id, prod_cant, proveedor) ORDER BY prod_id SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?", fact))
        ' Stock goes from 5 to 4 for GESENT-A and from 10 to 7 for GESENT-B.
        Assert.Equal("4 7", Valor("SELECT group_concat(prod_stock_act ORDER BY prod_id SEPARATOR ' ') FROM productos WHERE prod_id IN ('GESENT-A', 'GESENT-B')"))
        Dim lineas = File.ReadAllLines(pdf)
        ' The exported file's first line is the report that produced it.
        Assert.Equal("imp_REMITO_ENTREGA_v2.rpt", lineas(0))
        Assert.Contains(lineas, Function(l) l.Contains("Mate calabaza GESENT"))
        ' Tags the entrega with Marca so BorroVentas removes it and its lines.
        Valor("UPDATE factura SET fact_obs = ? WHERE fact_id = ?", Marca, fact)
        BorroVentas()
        Valor("DELETE FROM productos WHERE prod_id LIKE 'GESENT-%'")
    End Sub

    <Fact>
    Public Sub La_baja_por_defecto_toma_un_pedido_web_y_productos_de_la_busqueda_masiva_y_finaliza_el_pedido()
        Dim grilla As String() = Nothing, masiva As String() = Nothing, ped = 0, fact = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("GESENT-A", "Termo acero GESENT", 5, 1000, 600)
                 Producto("GESENT-B", "Mate calabaza GESENT", 10, 300, 150)
                 Producto("GESENT-C", "Bombilla GESENT", 10, 80, 40)
                 ' A web order with one line: two GESENT-A at 900, which is below the list price
                 ' of 1000.
                 ped = Id("INSERT INTO pedidos_web (fecha, estado) VALUES (NOW(), 'Inicial')")
                 Valor("INSERT INTO pedidos_web_det (ped_id, prod_id, cant, prod_preciou, operador, host) VALUES (?, 'GESENT-A', 2, 900, 'web', 'tienda')", ped)
                 AbroModal(Of ENTREGAS_V2)(Central.EntregaDToolStripMenuItem, Sub(f)
                                                                                  Try
                                                                                      f.cTipoEntrega.Text = "BAJA STOCK POR DEFECTUOSO"
                                                                                      ' Handles the order search that bImportarWeb opens.
                                                                                      ' It selects the row of this order by its id in
                                                                                      ' column 0 and adds it.
                                                                                      EnDialogo(Of BUSCAR_ENTREGA_INICIAL)(Sub(b)
                                                                                                                               b.grilla.CurrentCell = b.grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = ped).Cells(0)
                                                                                                                               b.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                                                                                           End Sub)
                                                                                      Clic(f, "bImportarWeb")
                                                                                      ' Handles the mass search that bBusMASIVA opens.
                                                                                      ' "GESENT b" keeps the products whose descriptions
                                                                                      ' have both words: Mate calabaza and Bombilla, but
                                                                                      ' not Termo acero. menuAgregarTodos then adds every
                                                                                      ' product listed.
                                                                                      EnDialogo(Of BUSQUEDA_MASIVA)(Sub(m)
                                                                                                                        Clico(m.ctodos)
                                                                                                                        m.tbus.Text = "GESENT b"
                                                                                                                        masiva = Filas(m.grilla, 0)
                                                                                                                        Clic(m, "menuAgregarTodos")
                                                                                                                    End Sub)
                                                                                      Clic(f, "bBusMASIVA")
                                                                                      ' The web line keeps the order's price, 900, and
                                                                                      ' quantity, 2. The mass-search products come in with
                                                                                      ' quantity 1 at list price, in the order that search
                                                                                      ' listed them.
                                                                                      grilla = Filas(f.grilla, 0, 2, 3)
                                                                                      ResponderMensaje()
                                                                                      Clic(f, "menuGuardar")
                                                                                  Finally
                                                                                      Clic(f, "menuSalir")
                                                                                  End Try
                                                                              End Sub)
                 ' The new write-off is the latest invoice of type BAJA POR DEFECTO.
                 fact = CInt(Valor("SELECT max(fact_id) FROM factura WHERE fact_tipo = 'BAJA POR DEFECTO'"))
             End Sub)
        Assert.Equal({"GESENT-B", "GESENT-C"}, masiva.OrderBy(Function(x) x))
        Assert.Equal({"GESENT-A 2 900", "GESENT-C 1 80", "GESENT-B 1 300"}, grilla)
        ' The write-off is saved under a fixed customer name with clie_id 0, not under a real
        ' customer.
        Assert.Equal("Baja de Stock por producto defectuoso 0", Valor("SELECT concat(clie_nomyape, ' ', clie_id) FROM factura_cliente WHERE fact_id = ?", fact))
        Assert.Equal("GESENT-A 2|GESENT-B 1|GESENT-C 1", Valor("SELECT group_concat(concat(prod_id, ' ', prod_cant) ORDER BY prod_id SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?", fact))
        ' Stock becomes 5 − 2 = 3 for A, and 10 − 1 = 9 for B and for C.
        Assert.Equal("3 9 9", Valor("SELECT group_concat(prod_stock_act ORDER BY prod_id SEPARATOR ' ') FROM productos WHERE prod_id LIKE 'GESENT-%'"))
        ' Saving the delivery marks the web order it used as Finalizado.
        Assert.Equal("Finalizado", Valor("SELECT estado FROM pedidos_web WHERE ped_id = ?", ped))
        Valor("DELETE FROM pedidos_web_det WHERE ped_id = ?", ped)
        Valor("DELETE FROM pedidos_web WHERE ped_id = ?", ped)
        Valor("UPDATE factura SET fact_obs = ? WHERE fact_id = ?", Marca, fact)
        BorroVentas()
        Valor("DELETE FROM productos WHERE prod_id LIKE 'GESENT-%'")
    End Sub

    ''' <summary>
    ''' Runs the action with the menus as the login draws them after a configuration change (the values the
    ''' configuration form keeps in the main window), then restores the values and the menus.
    ''' </summary>
    Private Shared Sub ConConfiguracion(ByVal cambio As Action, ByVal accion As Action)
        Dim serv = Central.sys_serv, alquiler = Central.cAlquilerProductos
        cambio()
        ' The menus are computed from the configuration values, so they are redrawn after the
        ' change. In Finally they are redrawn again after the restore, so later tests see the
        ' usual menus.
        Permisos.Permisos_Perfiles()
        Try
            accion()
        Finally
            Central.sys_serv = serv
            Central.cAlquilerProductos = alquiler
            Permisos.Permisos_Perfiles()
        End Try
    End Sub

    Private Shared Sub ConServicios(ByVal accion As Action)
        ConConfiguracion(Sub() Central.sys_serv = 1, Sub()
                                                         ' Checks that both service menu items are visible
                                                         ' before the action uses them, so a hidden menu
                                                         ' fails here instead of in the click.
                                                         Assert.True(Central.GestionDeServicioToolStripMenuItem.Available And Central.ListadoDeServiciosToolStripMenuItem.Available)
                                                         accion()
                                                     End Sub)
    End Sub

    <Fact>
    Public Sub El_servicio_tecnico_guarda_dos_ordenes_cambia_el_estado_lleva_su_historial_imprime_y_pide_el_cliente()
        Dim textos As New List(Of String), ordenes As New List(Of Integer), historial As String() = Nothing, impreso As String = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 ConServicios(Sub()
                                  Central.GestionDeServicioToolStripMenuItem.PerformClick()
                                  Dim f = LanteVia.My.MyProject.Forms.SERVICIOS_ABM
                                  Try
                                      f.tcel.Text = "Celular X1"
                                      f.tfalla.Text = "No enciende"
                                      ResponderMensaje()
                                      ' A save with no customer name gives "El Campo Apellido y
                                      ' Nombres no puede ser vacio".
                                      Clic(f, "menuGuardar")
                                      f.tclie.Text = Marca & " Uno"
                                      f.tdni.Text = "30111222"
                                      f.ctecnico.Text = "TECNICO PRUEBA"
                                      f.timporte.Text = "1500,5"
                                      f.cestado.Text = "INGRESO"
                                      ResponderMensaje()
                                      Clic(f, "menuGuardar")
                                      ' A successful save fills tnroorden with the new order's
                                      ' number, which later lines use to find the order again.
                                      ordenes.Add(CInt(f.tnroorden.Text))
                                      f.cestado.Text = "REPARADO"
                                      f.tdetalle_rep.Text = "Cambio de bateria"
                                      f.tclie.Text = Marca & " Uno B"
                                      ResponderMensaje()
                                      ' Changing the customer and the state writes a history line
                                      ' for each change, which the assertions look for together in
                                      ' one entry.
                                      Clic(f, "menuGuardar")
                                      ' Printing puts the report name and its first record ("#0:
                                      ' ") into LastPrinted.
                                      Clic(f, "bimprimir")
                                      impreso = ReportDocument.LastPrinted
                                      Clic(f, "menuNuevo")
                                      f.tclie.Text = Marca & " Dos"
                                      f.tcel.Text = "Notebook"
                                      f.tfalla.Text = "Pantalla"
                                      ResponderMensaje()
                                      ' The second order has only customer, equipment and fault,
                                      ' so it keeps the default state INGRESO, an amount of 0 and
                                      ' no technician.
                                      Clic(f, "menuGuardar")
                                      ordenes.Add(CInt(f.tnroorden.Text))
                                      f.tnro.Text = CStr(ordenes(0))
                                      ' Loads the first order again by its number, so its history
                                      ' grid is filled.
                                      Clic(f, "menuBuscar")
                                      ' Tab 1 holds the history grid, grilla_pagos. Its column 1
                                      ' is the history text.
                                      f.Tab.SelectedIndex = 1
                                      historial = Filas(f.grilla_pagos, 1)
                                      textos.AddRange(Mensajes)
                                  Finally
                                      ' Goes back to the first tab before Salir.
                                      f.Tab.SelectedIndex = 0
                                      Clic(f, "menuSalir")
                                  End Try
                              End Sub)
             End Sub)
        Assert.Equal({"El Campo Apellido y Nombres no puede ser vacio"}.Concat(Enumerable.Repeat("La operación fue realizada correctamente", 3)), textos)
        ' concat_ws skips only NULLs. The second order's empty repair text leaves a double space,
        ' and its empty technician leaves a trailing space.
        Assert.Equal(Marca & " Uno B REPARADO Cambio de bateria 1500.5 TECNICO PRUEBA|" & Marca & " Dos INGRESO  0 ",
                     Valor("SELECT group_concat(concat_ws(' ', clie_razsoc, serv_estado, serv_reparacion, serv_importe, serv_tecnico) ORDER BY serv_id SEPARATOR '|') FROM servicios WHERE serv_id IN (?, ?)", ordenes(0), ordenes(1)))
        Assert.Equal(2, historial.Length)
        Assert.Contains(historial, Function(h) h.Contains("Modifica Cliente: " & Marca & " Uno B") And h.Contains("Modifica Estado: REPARADO"))
        Assert.Contains(historial, Function(h) h.StartsWith("Alta de Orden de Servicio - Importe1500,5 | Tecnico: TECNICO PRUEBA"))
        Assert.StartsWith("SERVICIOS_IMPR.rpt" & vbCrLf & "#0: ", impreso)
        Assert.Contains("Celular X1", impreso)
        ' The history rows are deleted by the two order numbers, which is how they are tied to the
        ' orders here.
        Valor("DELETE FROM servicios_hist WHERE hist_id IN (?, ?)", ordenes(0), ordenes(1))
        Valor("DELETE FROM servicios WHERE clie_razsoc LIKE ?", Marca & "%")
    End Sub

    <Fact>
    Public Sub El_listado_de_servicios_filtra_por_estado_y_cliente_exporta_e_imprime_la_orden()
        Dim lista, reparados As String(), csv As String() = Nothing, impreso = "", abierto = "", listado = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("DELETE FROM servicios WHERE clie_razsoc LIKE ?", Marca & "%")
                 ' Each entry is a customer suffix, an entry date and a state. C, from August, is
                 ' outside the July period used below.
                 For Each s In {New Object() {"A", "2003-07-01", "REPARADO"}, New Object() {"B", "2003-07-02", "INGRESO"}, New Object() {"C", "2003-08-01", "REPARADO"}}
                     Valor("INSERT INTO servicios (clie_razsoc, clie_dni, clie_tel, clie_mail, serv_fing, serv_equipo, serv_sn, serv_falla, serv_tecnico, serv_estado, serv_reparacion, serv_importe, user_alta, fecha_alta, ent_id) " &
                           "VALUES (?, '', '', '', ?, 'Equipo', 'SN', 'Falla', 'TEC', ?, '', 100, 'admin', NOW(), 1)", Marca & " " & s(0), s(1), s(2))
                 Next
                 ConServicios(Sub()
                                  Central.ListadoDeServiciosToolStripMenuItem.PerformClick()
                                  Dim f = LanteVia.My.MyProject.Forms.SERVICIOS_LIST
                                  Try
                                      f.fecha1.Value = New Date(2003, 7, 1)
                                      f.fecha2.Value = New Date(2003, 7, 31)
                                      f.tclie.Text = Marca
                                      ' July and the Marca customer filter list A and B. Columns 1
                                      ' and 10 are the customer and the state.
                                      Clic(f, "menuNuevo")
                                      lista = Filas(f.grilla, 1, 10)
                                      f.cestado.Text = "REPARADO"
                                      ' Adding the REPARADO state leaves only A.
                                      Clic(f, "menuNuevo")
                                      reparados = Filas(f.grilla, 1, 10)
                                      csv = Exporto(f, "servicios_list")
                                      ' The listing prints the rows as currently filtered, so it
                                      ' has A and not B.
                                      Clic(f, "menuImprimir")
                                      listado = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                                      LanteVia.My.MyProject.Forms.CrystalReport.Close()
                                      ' Row 0 is A. Both the order print and the opened order are
                                      ' expected to be A's.
                                      f.grilla.CurrentCell = f.grilla(1, 0)
                                      f.ImprimirPedidoXToolStripMenuItem.PerformClick()
                                      impreso = ReportDocument.LastPrinted
                                      f.VerGestionDeVentaToolStripMenuItem.PerformClick()
                                      abierto = LanteVia.My.MyProject.Forms.SERVICIOS_ABM.tclie.Text
                                      LanteVia.My.MyProject.Forms.SERVICIOS_ABM.Close()
                                  Finally
                                      Clic(f, "menuSalir")
                                  End Try
                              End Sub)
             End Sub)
        Assert.Equal({Marca & " A REPARADO", Marca & " B INGRESO"}, lista)
        Assert.Equal({Marca & " A REPARADO"}, reparados)
        Assert.Equal(2, csv.Length)
        Assert.StartsWith("ServID;Cliente;DNI;", csv(0))
        Assert.Contains("Listado de Ventas", listado)
        Assert.Contains(Marca & " A", listado)
        Assert.DoesNotContain(Marca & " B", listado)
        Assert.StartsWith("SERVICIOS_IMPR.rpt", impreso)
        Assert.Contains(Marca & " A", impreso)
        Assert.Equal(Marca & " A", abierto)
        Valor("DELETE FROM servicios WHERE clie_razsoc LIKE ?", Marca & "%")
    End Sub

    Private Shared Sub ConAlquileres(ByVal accion As Action)
        ConConfiguracion(Sub() Central.cAlquilerProductos = 1, Sub()
                                                                   ' Turning on product rental makes the Alquileres
                                                                   ' menu visible; this is checked before it is used.
                                                                   Assert.True(Central.MenuAlquileres.Available)
                                                                   accion()
                                                               End Sub)
    End Sub

    <Fact>
    Public Sub El_alquiler_guarda_el_contrato_con_garantia_y_sena_marca_los_productos_e_imprime_y_pide_items_y_cliente()
        Dim textos As New List(Of String), pdf = Path.Combine(Path.GetTempPath(), "alquiler_" & Now.ToString("HHmmssfff") & ".pdf")
        Dim clie = 0, impreso = "", subtotal = "", total = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Rental products with stock 1 at 5000 and 7000, so their prices add up to the
                 ' subtotal of 12000.
                 Producto("GESALQ-A", "Vestido GESALQ", 1, 5000, 0, 1)
                 Producto("GESALQ-B", "Traje GESALQ", 1, 7000, 0, 1)
                 clie = Cliente(Marca)
                 Dim nombre = CStr(Valor("SELECT clie_nombres FROM clientes WHERE clie_id = ?", clie))
                 ConAlquileres(Sub()
                                   Central.subMenu_Alquileres.PerformClick()
                                   Dim f = LanteVia.My.MyProject.Forms.ALQUILER_V2
                                   Try
                                       ResponderMensaje()
                                       ' Saving with no items gives the same empty-detail message
                                       ' that the entrega uses.
                                       Clic(f, "menuGuardar")
                                       f.tcod.Text = "GESALQ-A"
                                       ' The Enter goes to tcod itself here, not to the form. It
                                       ' loads GESALQ-A, and bAgregar then adds it with the note
                                       ' typed in.
                                       Tecla(f.tcod, ChrW(13))
                                       f.tobs.Text = "Con cinturon"
                                       f.bAgregar.PerformClick()
                                       ' Handles the rental product search opened by
                                       ' bBusquedaProductos. The words "traje gesalq" leave
                                       ' GESALQ-B in the first row, and that row is selected.
                                       EnDialogo(Of Productos_ALQ_BUS_OBJ)(Sub(b)
                                                                               b.tbus.Text = "traje gesalq"
                                                                               b.grilla.CurrentCell = b.grilla(0, 0)
                                                                               b.SeleccionarProductoToolStripMenuItem.PerformClick()
                                                                           End Sub)
                                       f.bBusquedaProductos.PerformClick()
                                       f.bAgregar.PerformClick()
                                       ResponderMensaje()
                                       ' With items but no customer, the save gives "Error,
                                       ' ingrese un cliente".
                                       Clic(f, "menuGuardar")
                                       EligoEnBusqueda(Of Clientes_BUS_ALQ)(nombre)
                                       f.bBuscarCliente.PerformClick()
                                       f.fechaRetiro.Value = Today.AddDays(2)
                                       f.fechaDevolucion.Value = Today.AddDays(4)
                                       f.tgarantia.Text = "3000"
                                       f.tsenia.Text = "2000"
                                       subtotal = f.tsubtotal.Text
                                       ' The total is the subtotal plus the guarantee: 12000 +
                                       ' 3000 = 15000. The deposit of 2000 does not change it.
                                       total = f.ttotal.Text
                                       ResponderMensaje()
                                       Clic(f, "menuGuardar")
                                       ' The print button uses the duplicate report, while the PDF
                                       ' export uses the single report, as the two assertions
                                       ' show.
                                       Clic(f, "bImprimir")
                                       impreso = ReportDocument.LastPrinted
                                       ElijoArchivo(pdf)
                                       Clic(f, "menuExportarPDF")
                                       textos.AddRange(Mensajes)
                                   Finally
                                       Clic(f, "menuSalir")
                                   End Try
                               End Sub)
             End Sub)
        Assert.Equal({"ERROR, el detalle de la entrega no puede ser vacio", "Error, ingrese un cliente", "La operación fue realizada correctamente"}, textos.ToArray())
        Assert.Equal({"12000", "15000"}, {subtotal, total})
        Dim fact = CInt(Valor("SELECT max(fact_id) FROM factura_cliente WHERE clie_id = ?", clie))
        Assert.Equal("ALQUILER 12000 3000 2000 " & Today.AddDays(2).ToString("yyyy-MM-dd") & " " & Today.AddDays(4).ToString("yyyy-MM-dd"),
                     Valor("SELECT concat_ws(' ', fact_tipo, fact_total, alq_garantia, alq_senia, date(fecha_retiro), date(fecha_devolucion)) FROM factura WHERE fact_id = ?", fact))
        Assert.Equal("GESALQ-A 5000 Con cinturon|GESALQ-B 7000 ", Valor("SELECT group_concat(concat_ws(' ', prod_id, prod_preciou, serv_obs) ORDER BY prod_id SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?", fact))
        ' Rubro, brand and supplier ids 1 are stored as their names, "Sin Especificar" and
        ' "Proveedor General", on each detail line.
        Assert.Equal("Sin Especificar Sin Especificar Proveedor General|Sin Especificar Sin Especificar Proveedor General", Valor("SELECT group_concat(concat_ws(' ', rubro, marca, proveedor) ORDER BY prod_id SEPARATOR '|') FROM factura_detalle WHERE fact_id = ?", fact))
        ' Saving the rental marks both products SEÑADO.
        Assert.Equal("SEÑADO SEÑADO", Valor("SELECT group_concat(prod_estado SEPARATOR ' ') FROM productos WHERE prod_id IN ('GESALQ-A', 'GESALQ-B')"))
        Assert.StartsWith("imp_ALQUILER_DUP_v2.rpt", impreso)
        Assert.Equal("imp_ALQUILER_v2.rpt", File.ReadAllLines(pdf)(0))
        Valor("UPDATE factura SET fact_obs = ? WHERE fact_id = ?", Marca, fact)
        BorroVentas()
        Valor("DELETE FROM productos WHERE prod_id LIKE 'GESALQ-%'")
    End Sub

    <Fact>
    Public Sub Los_productos_de_alquiler_se_buscan_por_palabras_y_codigo_y_se_exportan()
        Dim todos, vestido, porCodigo, csv As String()
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("GESALQ-A", "Vestido rojo GESALQ", 1, 5000, 0, 1)
                 Producto("GESALQ-B", "Traje GESALQ", 0, 7000, 0, 1)
                 ' GESALQ-C matches the words but is not a rental product, so it is left out of
                 ' every list below.
                 Producto("GESALQ-C", "Vestido GESALQ en venta", 3, 9000, 0, 0)
                 ConAlquileres(Sub()
                                   Central.subMenu_Alquileres_Productos.PerformClick()
                                   Dim f = LanteVia.My.MyProject.Forms.Productos_ALQ_BUS_OBJ
                                   f.tbus.Text = "GESALQ"
                                   ' GESALQ-B is listed even though its stock is 0. Column 15 is
                                   ' the product state.
                                   todos = Filas(f.grilla, 0, 15)
                                   f.tbus.Text = "vestido gesalq"
                                   vestido = Filas(f.grilla, 0)
                                   f.tbus.Text = ""
                                   ' With the text filter cleared, the code filter alone picks
                                   ' GESALQ-B.
                                   f.tcodigo.Text = "GESALQ-B"
                                   porCodigo = Filas(f.grilla, 0)
                                   ' The CSV has the header and the one row filtered by code,
                                   ' which is two lines.
                                   csv = Exporto(f, "productos")
                                   f.grilla.CurrentCell = f.grilla(0, 0)
                                   ' OnDoubleClick is protected, so it is called through
                                   ' reflection. A double click on a row hides the search window
                                   ' opened from the menu, and DoEvents lets pending messages run
                                   ' before Visible is checked.
                                   GetType(DataGridView).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.grilla, New Object() {EventArgs.Empty})
                                   Application.DoEvents()
                                   Assert.False(f.Visible)
                               End Sub)
             End Sub)
        Assert.Equal({"GESALQ-B DISPONIBLE", "GESALQ-A DISPONIBLE"}, todos)
        Assert.Equal({"GESALQ-A"}, vestido)
        Assert.Equal({"GESALQ-B"}, porCodigo)
        Assert.Equal(2, csv.Length)
        Valor("DELETE FROM productos WHERE prod_id LIKE 'GESALQ-%'")
    End Sub

    ''' <summary>The prescription saved with a sale (far lens and frame, near lens), as the sale form writes it.</summary>
    Private Shared Sub Receta(ByVal fact As Integer, ByVal fecha As String, ByVal medico As String)
        ' The stored prices are far lens 1000 plus frame 2000 plus near lens 500 plus near frame
        ' 0, which is 3500, the same as the remito totals the callers use. The deposit is 300.
        Valor("INSERT INTO factura_optica (fact_id, le_od_esf, le_oi_esf, le_cristal, le_armazon, le_cristal_pre, le_armazon_pre, ce_cristal, ce_armazon, ce_cristal_pre, ce_armazon_pre, doc_receta, osocial, obs, fec_receta, senia) " &
              "VALUES (?, '-1,25', '-1,50', 'Organico', 'Metal', 1000, 2000, 'Bifocal', '', 500, 0, ?, 'OSDE', '', ?, 300)", fact, medico, fecha)
    End Sub

    <Fact>
    Public Sub La_ficha_optica_de_una_venta_se_abre_desde_la_gestion_se_corrige_y_se_guarda_con_su_historial()
        Dim cargado = "", totales As New List(Of String), textos As New List(Of String), fact = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 fact = Remito(Cliente(Marca), "2004-03-10 10:00", 3500)
                 Receta(fact, "2004-03-09", "Dr. Uno")
                 Dim g = LanteVia.My.MyProject.Forms.Ventas_GESTION
                 g.Show()
                 ' The INT search type with SeleccionoVentaRemotamente loads this sale into
                 ' gestión, so the optical menu item acts on it.
                 g.tipobus.Text = "INT"
                 g.SeleccionoVentaRemotamente(fact)
                 Try
                     AbroModal(Of MODULO_OPTICA)(g.menuFichaOpticaEDIT, Sub(f)
                                                                           ' The window opens with the stored prescription, the
                                                                           ' sale's customer name and a total of 3500.
                                                                           cargado = String.Join(" ", f.tle_od_esf.Text, f.tle_cristal.Text, f.tdoc_receta.Text, f.tfec_receta.Value.ToString("yyyy-MM-dd"), f.tclie_nom.Text, f.ttotal.Text)
                                                                           ' Non-numeric text is replaced by 0, and the total
                                                                           ' is worked out again as 1000 + 0 + 500 = 1500,
                                                                           ' which is recorded as "0 1500".
                                                                           f.tle_armazon_pre.Text = "abc"
                                                                           totales.Add(f.tle_armazon_pre.Text & " " & f.ttotal.Text)
                                                                           ' With a frame price of 2500,5 the total becomes
                                                                           ' 1000 + 2500.5 + 500 = 4000.5, shown as "4000,5".
                                                                           ' The deposit set next does not change it.
                                                                           f.tle_armazon_pre.Text = "2500,5"
                                                                           f.tce_od_esf.Text = "+2,00"
                                                                           f.tseña.Text = "1000"
                                                                           totales.Add(f.ttotal.Text)
                                                                           ResponderMensaje()
                                                                           ' Salir is where the message "Los cambios fueron
                                                                           ' guardados correctamente" comes from, and the
                                                                           ' stored values checked below are those changed
                                                                           ' above.
                                                                           Clic(f, "menuSalir")
                                                                           textos.AddRange(Mensajes)
                                                                           ' Escape, typed on the form, ends the modal window.
                                                                           Tecla(f, ChrW(27))
                                                                       End Sub)
                 Finally
                     g.Close()
                     ' Disposing the default optical form means the next use gets a fresh
                     ' instance.
                     LanteVia.My.MyProject.Forms.MODULO_OPTICA.Dispose()
                 End Try
             End Sub)
        Assert.Equal("-1,25 Organico Dr. Uno 2004-03-09 " & Valor("SELECT clie_nomyape FROM factura_cliente WHERE fact_id = ?", fact) & " 3500", cargado)
        Assert.Equal({"0 1500", "4000,5"}, totales)
        Assert.Equal({"Los cambios fueron guardados correctamente"}, textos)
        Assert.Equal("-1,25 +2,00 1000 2500.5 500 1000 Dr. Uno", Valor("SELECT concat_ws(' ', le_od_esf, ce_od_esf, le_cristal_pre, le_armazon_pre, ce_cristal_pre, senia, doc_receta) FROM factura_optica WHERE fact_id = ?", fact))
        ' The edit leaves exactly one history row for the sale.
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM factura_hist WHERE fact_id = ? AND hst_accion = 'Edicion de Modulo Optica'", fact)))
        BorroVentas()
    End Sub

    <Fact>
    Public Sub El_informe_de_recetas_lista_las_del_periodo_por_cliente_exporta_imprime_y_abre_la_venta()
        Dim todas, delCliente, csv As String(), impreso = "", gestion = "", ventas As New List(Of Integer)
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(Marca)
                 ventas.Add(Remito(clie, "2004-04-10 10:00", 3500))
                 ventas.Add(Remito(clie, "2004-04-20 10:00", 3500))
                 ventas.Add(Remito(Cliente(Marca & " Otro"), "2004-04-15 10:00", 3500))
                 ' Three sales in April, two for this customer and one for another, plus one in
                 ' June outside the period. Each gets a prescription from doctor "Dr. " & index.
                 ventas.Add(Remito(clie, "2004-06-01 10:00", 3500))
                 For i = 0 To 3
                     Receta(ventas(i), "2004-04-01", "Dr. " & i)
                 Next
                 ' Setting sys_serv to 2 makes the prescriptions menu visible.
                 ConConfiguracion(Sub() Central.sys_serv = 2, Sub()
                                                                  Assert.True(Central.menuRecetas.Available)
                                                                  Central.menuRecetas.PerformClick()
                                                                  Dim f = LanteVia.My.MyProject.Forms.OPTICA_LIST
                                                                  Try
                                                                      f.fecha1.Value = New Date(2004, 4, 1)
                                                                      f.fecha2.Value = New Date(2004, 4, 30)
                                                                      Clic(f, "menuNuevo")
                                                                      ' The April list may include other data, so the
                                                                      ' assertion keeps only the rows of these sales and
                                                                      ' sorts them.
                                                                      todas = Filas(f.grilla, 0, 4)
                                                                      ElijoCliente(f.cclie, clie)
                                                                      Clic(f, "menuNuevo")
                                                                      ' Columns 0, 4, 6 and 7 are the remito, the doctor,
                                                                      ' the total and the deposit: 3500 and 300 for both
                                                                      ' of this customer's sales.
                                                                      delCliente = Filas(f.grilla, 0, 4, 6, 7)
                                                                      csv = Exporto(f, "recetas")
                                                                      ' Row 1 is ventas(1). Its detail report should name
                                                                      ' Dr. 1, and gestión should open on it.
                                                                      f.grilla.CurrentCell = f.grilla(0, 1)
                                                                      f.Ver_DETALLE.PerformClick()
                                                                      impreso = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                                                                      LanteVia.My.MyProject.Forms.CrystalReport.Close()
                                                                      f.AbrirEnGestionToolStripMenuItem.PerformClick()
                                                                      gestion = LanteVia.My.MyProject.Forms.Ventas_GESTION.tnro.Text
                                                                      LanteVia.My.MyProject.Forms.Ventas_GESTION.Close()
                                                                  Finally
                                                                      Clic(f, "menuSalir")
                                                                  End Try
                                                              End Sub)
             End Sub)
        Assert.Equal({ventas(0) & " Dr. 0", ventas(1) & " Dr. 1", ventas(2) & " Dr. 2"}, todas.Where(Function(x) ventas.Any(Function(v) x.StartsWith(v & " "))).OrderBy(Function(x) x))
        Assert.Equal({ventas(0) & " Dr. 0 3500 300", ventas(1) & " Dr. 1 3500 300"}, delCliente)
        Assert.Equal(3, csv.Length)
        Assert.StartsWith("Remito;FechaRemito;FechaReceta;ObraSocial;Medico;Detalle;total;senia;Cliente", csv(0))
        Assert.StartsWith("OPTICA_rep.rpt", impreso)
        Assert.Contains("Dr. 1", impreso)
        Assert.Equal(CStr(ventas(1)), gestion)
        BorroVentas()
    End Sub

    <Fact>
    Public Sub El_producto_elegido_en_la_busqueda_entra_a_la_entrega_con_su_atributo()
        Dim fila = "", attL = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto("GESENT-T", "Remera GESENT", 10, 500, 200)
                 ' Removes attributes from earlier runs, so only the two inserted here exist for
                 ' the product.
                 Valor("DELETE FROM productos_att WHERE prod_id = 'GESENT-T'")
                 Valor("INSERT INTO productos_att (prod_id, vps_id, att1, att1_desc, att2, att2_desc, stock) VALUES ('GESENT-T', 1, 'TALLE', 'M', '', '', 5)")
                 ' Only the id of size L is kept, because that is the one passed as if picked in
                 ' the search.
                 attL = Id("INSERT INTO productos_att (prod_id, vps_id, att1, att1_desc, att2, att2_desc, stock) VALUES ('GESENT-T', 1, 'TALLE', 'L', '', '', 5)")
                 AbroModal(Of ENTREGAS_V2)(Central.EntregaDToolStripMenuItem, Sub(f)
                                               Try
                                                   ' Adds the product with the chosen attribute id, the
                                                   ' way the search does when a product is picked.
                                                   f.BuscoProducto_EXTERNO("GESENT-T", attL)
                                                   ' Column 5 holds the attribute id, and column 1
                                                   ' holds the description with the size added after
                                                   ' it.
                                                   fila = f.grilla.RowCount & "|" & CStr(f.grilla.Item(5, 0).Value) & "|" & CStr(f.grilla.Item(1, 0).Value).Trim()
                                               Finally
                                                   ' Nuevo empties the grid before Salir, so Salir does
                                                   ' not stop on the unsaved-changes question, which
                                                   ' has no answer set up here.
                                                   Clic(f, "menuNuevo")
                                                   Clic(f, "menuSalir")
                                               End Try
                                           End Sub)
             End Sub)
        ' Cleanup runs before the assertion, so a failed check still leaves no attribute or
        ' product rows behind.
        Valor("DELETE FROM productos_att WHERE prod_id = 'GESENT-T'")
        Valor("DELETE FROM productos WHERE prod_id = 'GESENT-T'")
        Assert.Equal("1|" & attL & "|Remera GESENT L", fila)
    End Sub
End Class

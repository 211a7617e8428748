Imports System.IO
Imports System.Reflection

''' <summary>
''' The older report forms of the Informes menu, each opened through its menu handler as the user does:
''' over the sales, expenses and products made below, each lists its rows for the chosen dates and filters,
''' exports the grid and prints through its CrystalReport routine; a reversed date range lists nothing.
''' </summary>
Public Class InformesJobsTests
    ''' <summary>
    ''' Written into fact_obs of every sale and into gasto_descrip of every expense made here, so
    ''' Borro can find exactly these rows again; printed reports are counted by the lines that carry
    ''' it.
    ''' </summary>
    Private Const Marca As String = "PRUEBA INFJOBS"
    ''' <summary>
    ''' Start of the listed range. The sales and expenses of 11 and 12 March fall inside it; those
    ''' of the 13th fall outside.
    ''' </summary>
    Private Shared ReadOnly Desde As New Date(2002, 3, 11)
    ''' <summary>
    ''' End of the range, taken as a whole day: the sales at 11:00 and 12:00 on the 12th are listed.
    ''' </summary>
    Private Shared ReadOnly Hasta As New Date(2002, 3, 12)
    ''' <summary>
    ''' Database ids of the two test clients, at indexes 1 and 2 so Venta can take the client number
    ''' as given; index 0 stays unused.
    ''' </summary>
    Private Shared clientes As Integer()

    ''' <summary>
    ''' Searches the whole control tree, nested panels included; an unknown name fails on the (0)
    ''' index instead of returning Nothing.
    ''' </summary>
    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Buttons are found by name in the form's ToolStrip, so a renamed item fails here with no
    ''' click made.
    ''' </summary>
    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        CType(Control(f, "ToolStrip"), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>Picks the dates in both pickers as a user does: the time of day they hold stays.</summary>
    Private Shared Sub Fechas(ByVal f As Form, ByVal d1 As Date, ByVal d2 As Date)
        ' Setting only the date part keeps the pickers' own time of day, so the range boundaries
        ' stay those the form would get from a real pick.
        Dim p1 = CType(Control(f, "fecha1"), DateTimePicker), p2 = CType(Control(f, "fecha2"), DateTimePicker)
        p1.Value = d1.Date + p1.Value.TimeOfDay
        p2.Value = d2.Date + p2.Value.TimeOfDay
    End Sub

    ''' <summary>Picks the item of the list that starts with the text.</summary>
    Private Shared Sub Elijo(ByVal combo As ComboBox, ByVal texto As String)
        ' FindString gives -1 when no item matches, which clears the selection rather than
        ' raising.
        combo.SelectedIndex = combo.FindString(texto)
    End Sub

    ''' <summary>
    ''' Reads the DataTable bound to the grid, not the grid cells. It is Nothing until the form runs
    ''' its first query.
    ''' </summary>
    Private Shared Function Grilla(ByVal f As Form) As DataTable
        Return CType(CType(Control(f, "grilla"), DataGridView).DataSource, DataTable)
    End Function

    Private Shared Function Columna(ByVal dt As DataTable, ByVal nombre As String) As String()
        ' Every cell is turned into text, so expectations compare strings in the current culture's
        ' format, as "247,93" shows.
        Return dt.Rows.Cast(Of DataRow)().Select(Function(x) Convert.ToString(x(nombre))).ToArray()
    End Function

    ''' <summary>Clicks the export button; returns the lines of the CSV it wrote (no program opens it here: a message says so).</summary>
    Private Shared Function Exporto(ByVal f As Form) As String()
        ' The answer is set up before the click because the message appears while the export runs.
        ResponderMensaje()
        ' One second back allows for timestamp rounding, so a file written in the same second as
        ' the click still counts.
        Dim antes = Now.AddSeconds(-1)
        Clic(f, "menuExportar")
        ' The temporary folder is shared with other runs: the file is the one that starts with this grid's columns.
        ' It is removed once read, so no later export mistakes it for its own.
        Dim cabecera = String.Join(";", CType(Control(f, "grilla"), DataGridView).Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name))
        ' Last throws when no recent CSV starts with this header, so a missing export fails the
        ' test here.
        Dim csv = New DirectoryInfo(Path.GetTempPath()).GetFiles("*.csv").Where(Function(x) x.LastWriteTime >= antes).
            Last(Function(x) File.ReadLines(x.FullName).FirstOrDefault() = cabecera)
        Dim lineas = File.ReadAllLines(csv.FullName)
        ' Deleting the file keeps a later Exporto in the same test from matching this one again.
        csv.Delete()
        Return lineas
    End Function

    ''' <summary>Runs the print action; returns the lines of what the report viewer shows, and closes it.</summary>
    Private Shared Function Impreso(ByVal imprimir As Action) As String()
        ' The print action is expected to leave the CrystalReport form filled. Its viewer text
        ' holds the report name on the first line, then the rows, with fields separated by tabs.
        imprimir()
        ' Uses the default instance of the CrystalReport form, the one the forms print through.
        Dim visor = LanteVia.My.MyProject.Forms.CrystalReport
        Dim texto = visor.CrystalReportViewer1.Text
        visor.Close()
        ' Empty lines are dropped, so rep(0) is always the report file name, and Skip counts only
        ' lines that have text.
        Return texto.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Opens the form through the main window's menu handler and works it with the action once it shows
    ''' (modal or not), then closes it.
    ''' </summary>
    Private Shared Sub Informe(Of T As Form)(ByVal handler As String, ByVal accion As Action(Of T))
        ' Both are written from the form's queued callback and read once EnUI returns.
        Dim falla As Exception = Nothing, listo = False
        ' Everything runs on the UI thread. The menu handler and the form must be driven there,
        ' and a modal ShowDialog pumps its own messages inside it.
        EnUI(Sub()
                 IngresoAdministrador()
                 ' BeginInvoke queues the action after the form's own show and load steps, so the
                 ' action sees the controls already filled. The Finally closes the form even when
                 ' an assertion fails, so a modal form never blocks the run.
                 Responder(Of T)(Sub(f) f.BeginInvoke(Sub()
                                                          Try
                                                              accion(f)
                                                          Catch ex As Exception
                                                              falla = ex
                                                          Finally
                                                              f.Close()
                                                              listo = True
                                                          End Try
                                                      End Sub))
                 ' The handler is private, so reflection calls it on the Central window with a
                 ' null sender and empty event args, as a menu click would.
                 GetType(inicioCentral).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Central, New Object() {Nothing, EventArgs.Empty})
                 ' For a form that is not modal the handler returns at once. This loop pumps
                 ' messages until the queued action has finished, or gives up after 60 seconds.
                 Dim limite = Now.AddSeconds(60)
                 Do While Not listo AndAlso Now < limite
                     Application.DoEvents()
                     Threading.Thread.Sleep(5)
                 Loop
             End Sub)
        ' Rethrows the assertion failure raised on the UI thread, keeping its message and the
        ' original as inner exception.
        If falla IsNot Nothing Then Throw New Exception(falla.Message, falla)
        ' Reached with listo False only when no form of type T showed within the limit.
        Assert.True(listo, GetType(T).Name & " did not open")
    End Sub

    ''' <summary>A sale of ent 1 with its lines {code, description, quantity, price, cost, supplier, category}.</summary>
    Private Shared Function Venta(ByVal fecha As String, ByVal tipo As String, ByVal vendedor As String, ByVal cliente As Integer,
                                  ByVal transporte As String, ByVal fiscal As Object(), ByVal ParamArray lineas As Object()()) As Integer
        ' fiscal = {fiscal number, iva21, iva10, fiscal iva, fiscal total}
        Valor("INSERT INTO factura (ent_id, fact_fecha, fact_fecha_facturacion, fact_total, fact_costo, fact_fpago, fact_estado, fact_tipo, fact_vendedor, fact_obs, " &
              "pto_venta, fiscal_numero, iva21, iva10, fiscal_iva, fiscal_total) VALUES (1, ?, ?, ?, ?, 'EFECTIVO', 'Confirmado', ?, ?, ?, '0002', ?, ?, ?, ?, ?)",
              fecha, fecha, lineas.Sum(Function(l) l(2) * l(3)), lineas.Sum(Function(l) l(2) * l(4)), tipo, vendedor, Marca,
              fiscal(0), fiscal(1), fiscal(2), fiscal(3), fiscal(4))
        ' The id of the factura just inserted; the client row and the lines below hang on it.
        Dim fact = CInt(Valor("SELECT LAST_INSERT_ID()"))
        ' The index into clientes maps the client number (1 or 2) to its database id; the name
        ' keeps the same number, so the reports show "InfJobs Cliente 1" or "InfJobs Cliente 2".
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_cuit, clie_transport) VALUES (?, ?, ?, '20111111112', ?)",
              fact, clientes(cliente), "InfJobs Cliente " & cliente, transporte)
        ' Each line is an Object array, so l(2)*l(3) above is late bound. Sale A, for example,
        ' totals 2*100 + 1*150 = 350 and costs 2*60 + 1*80 = 200.
        For Each l In lineas
            Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou, prod_precos, proveedor, rubro, marca, vps_id) VALUES (?, ?, ?, ?, ?, ?, ?, ?, 'InfJobs Marca', 1)",
                  fact, l(0), l(1), l(2), l(3), l(4), l(5), l(6))
        Next
        ' Callers keep this id to match the sale numbers the reports list.
        Return fact
    End Function

    ''' <summary>Removes the rows made and lets another run of these tests (the database is shared) go on.</summary>
    Private Shared Sub Fin()
        ' Runs in each test's Finally, so the rows go even when an assertion failed.
        Borro()
        ' Releases the lock Datos took with GET_LOCK, letting a waiting run begin.
        Valor("SELECT RELEASE_LOCK('InformesJobsTests')")
    End Sub

    Private Shared Sub Borro()
        ' Children go first: their rows are found through the marked factura, so deleting factura
        ' first would leave them behind.
        Valor("DELETE fd FROM factura_detalle fd JOIN factura f ON f.fact_id = fd.fact_id WHERE f.fact_obs = ?", Marca)
        Valor("DELETE fc FROM factura_cliente fc JOIN factura f ON f.fact_id = fc.fact_id WHERE f.fact_obs = ?", Marca)
        Valor("DELETE h FROM factura_hist h JOIN factura f ON f.fact_id = h.fact_id WHERE f.fact_obs = ?", Marca)
        Valor("DELETE FROM factura WHERE fact_obs = ?", Marca)
        ' Clients, expense types and products carry no marker, so they are matched by the fixed
        ' prefixes Datos gives them.
        Valor("DELETE FROM clientes WHERE clie_nombres LIKE 'InfJobs Cliente%'")
        Valor("DELETE FROM gastos WHERE gasto_descrip = ?", Marca)
        Valor("DELETE FROM gastos_det WHERE descrip LIKE 'InfJobs %'")
        ' Only the stock products are inserted as products; the IJ-P codes exist only in
        ' factura_detalle rows.
        Valor("DELETE FROM productos WHERE prod_id LIKE 'IJ-S%'")
    End Sub

    ''' <summary>
    ''' Sales of 11 and 12 Mar 2002: {A invoice A (2 yerba, 1 sugar), B invoice B (3 yerba), C remito (1 sugar),
    ''' D quote, E invoice B on the 13th}; expenses light 100 and rent 300 in the range, light 50 after it;
    ''' products in stock 5 (critical 10), 2 and -1.
    ''' </summary>
    Private Shared Function Datos() As Integer()
        ' Filled inside the UI-thread delegate and returned once EnUI is back.
        Dim ids As Integer() = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Waits up to 600 seconds for any other run to finish, since every run marks and
                 ' deletes the same rows.
                 Valor("SELECT GET_LOCK('InformesJobsTests', 600)")
                 ' Clears what a run that stopped before its Fin may have left, so the counts
                 ' below start from zero.
                 Borro()
                 ' Reset on every call, because the client ids change with each insert.
                 clientes = {0, 0, 0}
                 For i = 1 To 2
                     Valor("INSERT INTO clientes (clie_nombres, clie_habilitado) VALUES (?, 'SI')", "InfJobs Cliente " & i)
                     clientes(i) = CInt(Valor("SELECT LAST_INSERT_ID()"))
                 Next
                 ' Yerba sells at 100 and costs 60, supplier Proveedor General, category InfJobs
                 ' Rubro. n is the quantity.
                 Dim yerba = Function(n As Integer) New Object() {"IJ-P1", "InfJobs Yerba", n, 100, 60, "Proveedor General", "InfJobs Rubro"}
                 ' Sugar always sells one unit at the given price, costing 80, supplier InfJobs
                 ' Proveedor. A sells at 150 and C at 120.
                 Dim azucar = Function(p As Integer) New Object() {"IJ-P2", "InfJobs Azucar", 1, p, 80, "InfJobs Proveedor", "Sin Especificar"}
                 ' The quote D is inside the range, yet most reports leave it out; only the
                 ' accounting list shows it, with zero figures.
                 Dim d = Venta("2002-03-11 09:00", "PRESUPUESTO", "Juan Vendedor", 1, "Flete Norte", {0, 0, 0, 0, 0}, yerba(5))
                 ' Fiscal figures for A: 121 at 21% is a net of 100, 221 at 10.5% is 200, and 100
                 ' + 200 + 42 = 342, the fiscal total.
                 Dim a = Venta("2002-03-11 10:00", "FACTURA A", "Juan Vendedor", 1, "Flete Norte", {11, 121, 221, 42, 342}, yerba(2), azucar(150))
                 ' B: 300 with 21% included is a net of 247.93 plus 52.07 tax, adding up to the
                 ' 300 total.
                 Dim b = Venta("2002-03-12 11:00", "FACTURA B", "Ana Vendedora", 2, "Flete Norte", {12, 300, 0, 52.07, 300}, yerba(3))
                 ' C has no carrier and a fiscal number of 0. It is the only sale the delivery
                 ' report lists with an empty carrier.
                 Dim c = Venta("2002-03-12 12:00", "PEDIDO (X)", "Juan Vendedor", 1, "", {0, 0, 0, 0, 0}, azucar(120))
                 ' E falls on the 13th, outside the range, and its 9 yerba must show in no report.
                 Dim e = Venta("2002-03-13 10:00", "FACTURA B", "Ana Vendedora", 2, "Flete Norte", {13, 900, 0, 156.2, 900}, yerba(9))
                 For Each g In {"Luz", "Alquiler"}
                     Valor("INSERT INTO gastos_det (descrip, ent_id) VALUES (?, 1)", "InfJobs " & g)
                 Next
                 ' Expenses in range: light 100 on the 11th and rent 300 on the 12th, 400 in all.
                 ' The light of 50 falls on the 13th.
                 For Each g In {New Object() {"2002-03-11 08:00", "Luz", 100}, New Object() {"2002-03-12 08:00", "Alquiler", 300}, New Object() {"2002-03-13 08:00", "Luz", 50}}
                     ' INSERT ... SELECT takes the expense type id from the gastos_det row named
                     ' after it.
                     Valor("INSERT INTO gastos (gasto_fecha, gasto_descrip, gasto_monto, gasto_det_id, ent_id) SELECT ?, ?, ?, id, 1 FROM gastos_det WHERE descrip = ?", g(0), Marca, g(2), "InfJobs " & g(1))
                 Next
                 ' Each row is code, description, current stock, critical stock, sale price and
                 ' cost. S1 is below its critical 10, and S3 is negative.
                 For Each p In {New Object() {"IJ-S1", "InfJobs Stock Yerba", 5, 10, 100, 60}, New Object() {"IJ-S2", "InfJobs Stock Azucar", 2, 0, 50, 30}, New Object() {"IJ-S3", "InfJobs Stock Sal", -1, 0, 40, 20}}
                     Valor("INSERT INTO productos (prod_id, vps_id, prod_descrip, prod_stock_act, prod_stock_cri, prod_pre1, prod_precos, rubro_id, marca_id, prov_id, iva_id, mon_id) VALUES (?, 1, ?, ?, ?, ?, ?, 1, 1, 1, 1, 1)",
                           p(0), p(1), p(2), p(3), p(4), p(5))
                 Next
                 ' Order A, B, C, D, E: the tests read v(0) as A and v(3) as the quote D.
                 ids = {a, b, c, d, e}
             End Sub)
        Return ids
    End Function

    <Fact> Public Sub El_listado_detallado_lista_los_productos_de_cada_venta()
        ' v holds the sale ids, checked against the remito numbers the grid lists.
        Dim v = Datos()
        Try
            Informe(Of Ventas_LIST_DET)("ListadoDeVentasDetalladoToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    ' Leaving out a product or client before any query does nothing.
                    f.ExluriProductoToolStripMenuItem.PerformClick()
                    f.ExcluirClienteToolStripMenuItem.PerformClick()
                    ' Still Nothing after both exclusions: they ran no query.
                    Assert.Null(Grilla(f))
                    Clic(f, "menuNuevo")
                    Dim dt = Grilla(f)
                    ' A's and B's yerba, then A's and C's sugar, then the total row coded "0". D
                    ' is a quote and E is out of range.
                    Assert.Equal({"IJ-P1", "IJ-P1", "IJ-P2", "IJ-P2", "0"}, Columna(dt, "Codigo"))
                    ' Only the four product rows have a remito; they belong to A, B, A and C.
                    Assert.Equal({v(0), v(1), v(0), v(2)}.Select(Function(x) CStr(x)), Columna(dt, "RemitoNro").Take(4))
                    ' Line totals 2*100, 3*100, 150 and 120, which make 770.
                    Assert.Equal({"200", "300", "150", "120", "770"}, Columna(dt, "PTot"))
                    ' Cost is 120 + 180 + 80 + 80 = 460, so the profit is 770 - 460 = 310.
                    Assert.Equal("310", Columna(dt, "Ganancia").Last())
                    ' The total row has no remito: the summary, the print and the sale opened from it do nothing.
                    f.grilla.CurrentCell = f.grilla(1, f.grilla.RowCount - 1)
                    f.VerResumenToolStripMenuItem.PerformClick()
                    f.ImprimirPedidoXToolStripMenuItem.PerformClick()
                    f.VerGestionDeVentaToolStripMenuItem.PerformClick()
                    ' With no remito on the total row, no sale management form opened.
                    Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(x) TypeOf x Is Ventas_GESTION)
                    Dim csv = Exporto(f)
                    ' The header line plus the five grid rows.
                    Assert.Equal(6, csv.Length)
                    Assert.StartsWith("Codigo;Producto;Cant;PTot;", csv(0))
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_detallado_ventas.rpt", rep(0))
                    ' Four printed lines carry the marker, as many as the product rows listed.
                    Assert.Equal(4, rep.Count(Function(l) l.Contains(Marca)))
                    Assert.Equal("rep_detallado_ventas_ganancia.rpt", Impreso(Sub() Clic(f, "bImprimirGanancia"))(0))
                    ' The product of the first row left out, from the grid's context menu.
                    f.grilla.CurrentCell = f.grilla(1, 0)
                    f.ExluriProductoToolStripMenuItem.PerformClick()
                    ' Both yerba rows go; the sugar rows and the total remain.
                    Assert.Equal({"IJ-P2", "IJ-P2", "0"}, Columna(Grilla(f), "Codigo"))
                    ' One seller only.
                    CType(Control(f, "cvend"), ComboBox).Text = "Ana Vendedora"
                    Clic(f, "menuNuevo")
                    ' The new query drops the earlier product exclusion. Ana sold only B, so its
                    ' yerba comes back.
                    Assert.Equal({"IJ-P1", "0"}, Columna(Grilla(f), "Codigo"))
                    ' A reversed range lists nothing but the total row.
                    CType(Control(f, "cvend"), ComboBox).Text = "Todos"
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    Assert.Equal({"TOTAL"}, Columna(Grilla(f), "Producto"))
                End Sub)
        Finally
            ' Fin runs on the UI thread like the rest, and releases the lock even when the test
            ' fails.
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_entregas_suma_lo_entregado_por_transportista()
        Datos()
        Try
            Informe(Of INFORME_TRANSPORTISTAS_ENTREGAS)("InformeDeEntregasPorTransportistaToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    f.cTransport.Text = "Flete Norte"
                    Clic(f, "menuNuevo")
                    ' For Flete Norte only A and B count: yerba 2 + 3 in one row, and A's sugar.
                    Assert.Equal({"IJ-P1", "IJ-P2"}, Columna(Grilla(f), "Codigo"))
                    ' Quantities add up per product: 5 = 2 from A + 3 from B.
                    Assert.Equal({"5", "1"}, Columna(Grilla(f), "Cant"))
                    Dim csv = Exporto(f)
                    Assert.Equal("Fecha;Codigo;Producto;Cant;Transportista", csv(0))
                    Assert.EndsWith(";IJ-P2;InfJobs Azucar;1;Flete Norte", csv(2))
                    ' No carrier: the sales that have none.
                    f.cTransport.Text = ""
                    Clic(f, "menuNuevo")
                    ' An empty carrier lists only C's sugar.
                    Assert.Equal({"IJ-P2"}, Columna(Grilla(f), "Codigo"))
                    ' A reversed range lists nothing, and nothing is exported.
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    ' Unlike the other reports, this one adds no total row, so the reversed range
                    ' gives no rows at all.
                    Assert.Equal(0, Grilla(f).Rows.Count)
                    Dim antes = Now
                    Clic(f, "menuExportar")
                    ' The form writes no Transport_ file for an empty grid.
                    Assert.Empty(New DirectoryInfo(Path.GetTempPath()).GetFiles("Transport_*.csv").Where(Function(x) x.LastWriteTime >= antes))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_stock_lista_criticos_y_negativos()
        Datos()
        Try
            Informe(Of Productos_INF_STOCK)("InformeDeStockToolStripMenuItem_Click",
                Sub(f)
                    f.tbus.Text = "InfJobs Stock"
                    Clic(f, "menuNuevo")
                    ' The search text matches the three stock products by description.
                    Assert.Equal({"IJ-S1", "IJ-S2", "IJ-S3"}, Columna(Grilla(f), "Codigo"))
                    Assert.Equal({"5", "2", "-1"}, Columna(Grilla(f), "Stock"))
                    Assert.Equal({"Codigo;Producto;Stock;Proveedor", "IJ-S1;InfJobs Stock Yerba  ;5;Proveedor General"}, Exporto(f).Take(2))
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_stock_inf.rpt", rep(0))
                    ' Skips the report name and one more line, then reads the code field of each
                    ' printed row.
                    Assert.Equal({"IJ-S2", "IJ-S3", "IJ-S1"}, rep.Skip(2).Select(Function(l) l.Split(vbTab)(0)))
                    f.ccri.Checked = True
                    Clic(f, "menuNuevo")
                    ' Only S1 has stock (5) below its critical level (10).
                    Assert.Equal({"IJ-S1"}, Columna(Grilla(f), "Codigo"))
                    f.ccri.Checked = False
                    f.cneg.Checked = True
                    Clic(f, "menuNuevo")
                    ' Only S3 has stock below zero.
                    Assert.Equal({"IJ-S3"}, Columna(Grilla(f), "Codigo"))
                    ' A text no product has: nothing listed, nothing exported.
                    f.tbus.Text = "InfJobs Ninguno"
                    Clic(f, "menuNuevo")
                    Assert.Equal(0, Grilla(f).Rows.Count)
                    Dim antes = Now
                    Clic(f, "menuExportar")
                    Assert.Empty(New DirectoryInfo(Path.GetTempPath()).GetFiles("productos_stock_*.csv").Where(Function(x) x.LastWriteTime >= antes))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_stock_valorizado_suma_a_precio_de_venta_y_de_costo()
        Datos()
        Try
            Informe(Of Productos_LIST_VALORIZADO)("InformeDeStockValorizadoToolStripMenuItem_Click",
                Sub(f)
                    f.tbus.Text = "InfJobs Stock"
                    Clic(f, "menuRequerir")
                    ' S3, with stock -1, is left out; the other two come before the total row
                    ' coded "0".
                    Assert.Equal({"IJ-S2", "IJ-S1", "0"}, Columna(Grilla(f), "Codigo"))
                    Assert.Equal("Cantidad en Seleccion: 2", Control(f, "lcant").Text)
                    ' Stock times sale price: 2*50 = 100, 5*100 = 500, and 600 in total.
                    Assert.Equal({"100", "500", "600"}, Columna(Grilla(f), "SValPrecio"))
                    ' Stock times cost: 2*30 = 60, 5*60 = 300, and 360 in total.
                    Assert.Equal({"60", "300", "360"}, Columna(Grilla(f), "SValCosto"))
                    ' The fourth line is the total row, after the header and the two products.
                    Assert.Equal("0;TOTAL;;600;360", Exporto(f)(3))
                    Dim rep = Impreso(Sub() Clic(f, "boton_val_pcosto"))
                    Assert.Equal("rep_valorizado.rpt", rep(0))
                    Assert.Contains("Stock Valorizado Precio Costo", rep(1))
                    ' The value printed in the third field follows the button: cost here, sale
                    ' price in the next print.
                    Assert.Equal({"60", "300"}, rep.Skip(3).Select(Function(l) l.Split(vbTab)(2)))
                    rep = Impreso(Sub() Clic(f, "ToolStripButton2"))
                    Assert.Equal({"100", "500"}, rep.Skip(3).Select(Function(l) l.Split(vbTab)(2)))
                    f.tbus.Text = "InfJobs Ninguno"
                    Clic(f, "menuRequerir")
                    ' With no product matching, only the total row remains, at 0.
                    Assert.Equal({"0"}, Columna(Grilla(f), "SValPrecio"))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub La_ganancia_por_proveedor_resta_el_costo_de_lo_vendido()
        Datos()
        Try
            Informe(Of Ventas_GANANCIA_PROVEEDOR)("GananciaPorProveedorToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    ' One row per supplier of the sold lines in range, then TOTAL.
                    Assert.Equal({"Proveedor General", "InfJobs Proveedor", "TOTAL"}, Columna(Grilla(f), "Proveedor"))
                    ' Yerba 200 + 300 = 500 for Proveedor General; sugar 150 + 120 = 270 for
                    ' InfJobs Proveedor.
                    Assert.Equal({"500", "270", "770"}, Columna(Grilla(f), "Ventas"))
                    ' Profit is sales minus cost: 500 - 300 = 200 and 270 - 160 = 110.
                    Assert.Equal({"200", "110", "310"}, Columna(Grilla(f), "Ganancia"))
                    ' Export fields are supplier, cost, sales and profit.
                    Assert.Equal("InfJobs Proveedor;160;270;110", Exporto(f)(2))
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_ganancias_prov_mar_rub.rpt", rep(0))
                    Assert.Contains("Proveedor General" & vbTab & "200", rep)
                    f.cprov.Text = "Proveedor General"
                    Clic(f, "menuNuevo")
                    ' The supplier filter keeps its row and the TOTAL.
                    Assert.Equal({"Proveedor General", "TOTAL"}, Columna(Grilla(f), "Proveedor"))
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    Assert.Equal({"TOTAL"}, Columna(Grilla(f), "Proveedor"))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub La_ganancia_por_rubro_resta_el_costo_de_lo_vendido()
        Datos()
        Try
            Informe(Of Ventas_GANANCIA_RUBRO)("InformeDeGananciaPorRubroToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    Assert.Equal({"InfJobs Rubro", "Sin Especificar", "TOTAL"}, Columna(Grilla(f), "Rubros"))
                    ' Units per category: yerba 2 + 3, and sugar 1 + 1.
                    Assert.Equal({"5", "2", "7"}, Columna(Grilla(f), "Cantidad"))
                    Assert.Equal({"200", "110", "310"}, Columna(Grilla(f), "Ganancia"))
                    ' Export fields are category, quantity, cost, sales and profit.
                    Assert.Equal("Sin Especificar;2;160;270;110", Exporto(f)(2))
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_ganancias_prov_mar_rub.rpt", rep(0))
                    Assert.Contains("Sin Especificar" & vbTab & "110", rep)
                    f.crub.Text = "Sin Especificar"
                    Clic(f, "menuNuevo")
                    Assert.Equal({"Sin Especificar", "TOTAL"}, Columna(Grilla(f), "Rubros"))
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    Assert.Equal({"TOTAL"}, Columna(Grilla(f), "Rubros"))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_ranking_por_cliente_y_vendedor_suma_cantidades()
        Datos()
        Try
            Informe(Of VENTAS_LIST_GROUP_VEND_CLIES)("RankingDeVentasPorClienteVendedorToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    ' The total row has an empty code here, not "0".
                    Assert.Equal({"IJ-P1", "IJ-P2", ""}, Columna(Grilla(f), "Codigo"))
                    ' Units per product in range: yerba 5 and sugar 2; D and E do not count.
                    Assert.Equal({"5", "2", "7"}, Columna(Grilla(f), "Cant"))
                    Assert.Equal("IJ-P2;InfJobs Azucar;2", Exporto(f)(2))
                    f.cvend.Text = "Juan Vendedor"
                    Clic(f, "menuNuevo")
                    ' Juan sold A (2 yerba, 1 sugar) and C (1 sugar): 2 and 2, then 4 in total.
                    Assert.Equal({"2", "2", "4"}, Columna(Grilla(f), "Cant"))
                    Assert.Equal("Juan Vendedor", Columna(Grilla(f), "Vendedor")(0))
                    f.cvend.Text = ""
                    Elijo(f.cclie, "InfJobs Cliente 2")
                    Clic(f, "menuNuevo")
                    ' Client 2 bought only B's yerba in range.
                    Assert.Equal({"IJ-P1", ""}, Columna(Grilla(f), "Codigo"))
                    Assert.Equal("InfJobs Cliente 2", Columna(Grilla(f), "Cliente")(0))
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    Assert.Equal({"TOTAL"}, Columna(Grilla(f), "Producto"))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_informe_contable_lista_netos_por_alicuota()
        Dim v = Datos()
        Try
            Informe(Of Ventas_CONTABLES_LIST)("InformeDeVentasContableToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    ' This list includes the quote D, ordered by time, and has no total row.
                    Assert.Equal({v(3), v(0), v(1), v(2)}.Select(Function(x) CStr(x)), Columna(Grilla(f), "numero"))
                    ' Net at 21% is tax over 0.21: 121 gives 100 for A, and 300/1.21 gives 247,93
                    ' for B.
                    Assert.Equal({"0", "100", "247,93", "0"}, Columna(Grilla(f), "Neto21"))
                    ' A's 221 at 10.5% is a net of 200.
                    Assert.Equal({"0", "200", "0", "0"}, Columna(Grilla(f), "Neto105"))
                    Assert.Equal({"0", "0", "0", "0"}, Columna(Grilla(f), "Neto27"))
                    Assert.Equal(5, Exporto(f).Length)
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_fiscal.rpt", rep(0))
                    Assert.Equal(4, rep.Count(Function(l) l.Contains(Marca)))
                    ' The detail of the sale on the second row (A, two products), from the context menu.
                    f.grilla.CurrentCell = f.grilla(1, 1)
                    rep = Impreso(Sub() f.VerResumenToolStripMenuItem.PerformClick())
                    Assert.Equal("rep_ventas_detalle.rpt", rep(0))
                    ' Field 9 of each marked line is the product code: A's two lines.
                    Assert.Equal({"IJ-P1", "IJ-P2"}, rep.Where(Function(l) l.Contains(Marca)).Select(Function(l) l.Split(vbTab)(9)))
                    ' One customer.
                    Elijo(f.cclie, "InfJobs Cliente 2")
                    Clic(f, "menuNuevo")
                    ' Only B belongs to client 2.
                    Assert.Equal({CStr(v(1))}, Columna(Grilla(f), "numero"))
                    ' By invoice date and type.
                    f.cclie.Text = "Todos"
                    f.ctipo.Text = "FACTURA A"
                    f.cFecTip.Text = "Fecha Factura"
                    Clic(f, "menuNuevo")
                    ' The number joins the point of sale with the fiscal number padded to eight
                    ' digits: A's fiscal number 11.
                    Assert.Equal({"0002-00000011"}, Columna(Grilla(f), "FactNumero"))
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    ' Reversed dates leave the grid empty, with no total row.
                    Assert.Equal(0, Grilla(f).Rows.Count)
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_libro_de_iva_ventas_lista_las_facturas_y_controla_sus_totales()
        Dim v = Datos()
        Try
            Informe(Of Ventas_LIBRO_IVA)("ListadoDeVentasFiscalToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    ' Only the fiscal invoices A and B, then the total row coded "0".
                    Assert.Equal({CStr(v(0)), CStr(v(1)), "0"}, Columna(Grilla(f), "numero"))
                    Assert.Equal({"200", "0", "200"}, Columna(Grilla(f), "Neto10"))
                    ' Includes B's 247,93, so the total reads 347,93.
                    Assert.Equal({"100", "247,93", "347,93"}, Columna(Grilla(f), "Neto21"))
                    ' The fiscal totals: 342 + 300 = 642.
                    Assert.Equal({"342", "300", "642"}, Columna(Grilla(f), "ImpTotal"))
                    ' Header, two invoices and the total row.
                    Assert.Equal(4, Exporto(f).Length)
                    Clic(f, "bControlConsistencias")
                    ' Both rows pass the check: A's parts add up to 342 and B's to 300.
                    Assert.Equal(Drawing.Color.White, f.grilla.Rows(0).DefaultCellStyle.BackColor)
                    Assert.Equal(Drawing.Color.White, f.grilla.Rows(1).DefaultCellStyle.BackColor)
                    ' A total that is not the sum of its parts is marked.
                    Valor("UPDATE factura SET fiscal_total = 340 WHERE fact_id = ?", v(0))
                    Clic(f, "menuNuevo")
                    Clic(f, "bControlConsistencias")
                    ' Only A's row is marked.
                    Assert.Equal(Drawing.Color.Salmon, f.grilla.Rows(0).DefaultCellStyle.BackColor)
                    Assert.Equal(Drawing.Color.White, f.grilla.Rows(1).DefaultCellStyle.BackColor)
                    Dim rep = Impreso(Sub() Clic(f, "bImprimirLibroIva"))
                    Assert.Equal("rep_libro_iva_ventas.rpt", rep(0))
                    Assert.Contains("Fecha: 11/03/2002 al 12/03/2002", String.Join(vbLf, rep))
                    Assert.Equal(2, rep.Count(Function(l) l.Contains("InfJobs Cliente")))
                    ' The figures of B changed through the context menu: 127 at 27% more.
                    f.grilla.CurrentCell = f.grilla(1, 1)
                    Responder(Of VENTAS_Libro_IVA_MOD)(Sub(d) d.BeginInvoke(Sub()
                                                                                ' 127 at 27% is a net of 100, and it raises B's
                                                                                ' total from 300 to 427.
                                                                                d.t27.Text = "127"
                                                                                d.menuGuardar.PerformClick()
                                                                            End Sub))
                    ' The two answers are set up in the order the messages are expected: Yes
                    ' first, then the default.
                    ResponderMensaje(DialogResult.Yes)
                    ResponderMensaje()
                    f.ModificarValoresToolStripMenuItem.PerformClick()
                    ' Left undisposed, Mono's finalizer disposes it at exit after its owner and fails.
                    LanteVia.My.MyProject.Forms.VENTAS_Libro_IVA_MOD.Dispose()
                    Elijo(f.cclie, "InfJobs Cliente 2")
                    Clic(f, "menuNuevo")
                    Assert.Equal({CStr(v(1)), "0"}, Columna(Grilla(f), "numero"))
                    ' B's row and the total row both hold the new net, since B is the only invoice
                    ' of client 2.
                    Assert.Equal({"100", "100"}, Columna(Grilla(f), "Neto27"))
                    ' 300 + 127 = 427.
                    Assert.Equal({"427", "427"}, Columna(Grilla(f), "ImpTotal"))
                    ' The AFIP files of the range: one line per voucher, one per voucher and rate. The name is
                    ' typed without extension, so the dialog adds .TXT.
                    Dim txt = Path.Combine(Path.GetTempPath(), "infjobs_ventas")
                    File.Delete(txt & ".TXT")
                    ElijoArchivo(txt)
                    f.ToolStripButton1.DropDownItems(0).PerformClick()
                    ' One line for each of A and B.
                    Assert.Equal(2, File.ReadAllLines(txt & ".TXT").Length)
                    ' A has 21% and 10.5%, and B now has 21% and 27%: four rates in all.
                    Assert.Equal(4, File.ReadAllLines(txt & "_alicuotas.txt").Length)
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_balance_suma_ventas_costos_y_gastos()
        Datos()
        Try
            Informe(Of BALANCE_REP)("InformeDeBalanceToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Dim rep = Impreso(Sub() f.bcerrar.PerformClick())
                    Assert.Equal("Balance_report.rpt", rep(0))
                    ' Sales 770 in range against cost 460, the same figures the detailed listing
                    ' adds up.
                    Assert.Equal("Ingreso por Ventas" & vbTab & "770" & vbTab & "Costos" & vbTab & "460", rep(2))
                    ' Expenses in range: 100 + 300 = 400; the 50 of the 13th stays out.
                    Assert.Contains(vbTab & "0" & vbTab & "Gastos" & vbTab & "400", rep)
                    Clic(f, "menuSalir")
                    ' Salir hides the form.
                    Assert.False(f.Visible)
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_gastos_agrupa_por_tipo_de_gasto()
        Datos()
        Try
            Informe(Of GASTOS_INFORME_AGRUPADO)("InformeDeGastosAgrupadosToolStripMenuItem_Click",
                Sub(f)
                    Fechas(f, Desde, Hasta)
                    Clic(f, "menuNuevo")
                    ' Grouped by expense type; the 50 of light on the 13th stays out.
                    Assert.Equal({"InfJobs Alquiler", "InfJobs Luz", "TOTAL"}, Columna(Grilla(f), "descrip"))
                    Assert.Equal({"300", "100", "400"}, Columna(Grilla(f), "Gastos"))
                    ' Each type's share of 400: 300 is 75% and 100 is 25%.
                    Assert.Equal({"75", "25", "100"}, Columna(Grilla(f), "Porc"))
                    Assert.Equal("InfJobs Luz;100;25", Exporto(f)(2))
                    Dim rep = Impreso(Sub() Clic(f, "menuImprimir"))
                    Assert.Equal("rep_ganancias_prov_mar_rub.rpt", rep(0))
                    Assert.Contains("InfJobs Alquiler" & vbTab & "300", rep)
                    Fechas(f, Hasta, Desde)
                    Clic(f, "menuNuevo")
                    ' A reversed range leaves only the TOTAL row.
                    Assert.Equal({"TOTAL"}, Columna(Grilla(f), "descrip"))
                End Sub)
        Finally
            EnUI(AddressOf Fin)
        End Try
    End Sub
End Class

Imports System.IO
Imports System.Reflection

''' <summary>
''' The report forms of the Informes menu, each opened through its menu handler: over sales of two days
''' (two sales, one card sale, two quotes, a later sale outside the range) each lists its rows, exports
''' the grid and prints through its CrystalReport routine.
''' </summary>
Public Class InformesTests
    ''' <summary>
    ''' Marker stored in each test sale's fact_obs and in the expense's gasto_descrip, so Borro
    ''' deletes exactly these rows and the tests can count printed lines that carry it.
    ''' </summary>
    Private Const Marca As String = "PRUEBA INFORMES"
    ''' <summary>
    ''' Default report range, 5 to 6 Feb 2001: sales A, F, B, C and D fall inside it, and E on the
    ''' 7th falls outside.
    ''' </summary>
    Private Shared ReadOnly Desde As New Date(2001, 2, 5)
    Private Shared ReadOnly Hasta As New Date(2001, 2, 6)

    ''' <summary>
    ''' Holds what Informe collects from one run: the grid's DataTable, the totals label text, the
    ''' exported CSV lines and the viewer's text.
    ''' </summary>
    Private Class Resultado
        Public Filas As DataTable
        Public Total As String
        Public Csv As String()
        Public Impreso As String
    End Class

    ''' <summary>
    ''' Find with True searches nested containers too; taking (0) throws when no control has that
    ''' name, so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        ' The forms' toolbar must be named "ToolStrip"; buttons are looked up by item name and
        ' clicked as a user would.
        CType(Control(f, "ToolStrip"), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>A sale of ent 1 with its lines {code, description, quantity, price, cost, brand}; returns fact_id.</summary>
    Private Shared Function Venta(ByVal fecha As String, ByVal tipo As String, ByVal fpago As String, ByVal tarjeta As String,
                                  ByVal caduca As Object, ByVal ParamArray lineas As Object()()) As Integer
        ' Totals come from the lines: fact_total and fact_subtotal are the sum of quantity ×
        ' price, and fact_costo is the sum of quantity × cost. For A, 2×100 + 1×150 gives 350 and
        ' 2×60 + 1×80 gives 200. postnet is "POS1" only when a card is given.
        Valor("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_costo, fact_fpago, fact_estado, fact_tipo, fact_vendedor, tarjeta, postnet, fecha_caduca, fact_obs) " &
              "VALUES (1, ?, ?, ?, ?, ?, 'Confirmado', ?, 'Vendedor Prueba', ?, ?, ?, ?)",
              fecha, lineas.Sum(Function(l) l(2) * l(3)), lineas.Sum(Function(l) l(2) * l(3)), lineas.Sum(Function(l) l(2) * l(4)),
              fpago, tipo, tarjeta, If(tarjeta = "", "", "POS1"), caduca, Marca)
        ' The new fact_id is read back at once, before any other insert, so the client and detail
        ' rows link to this sale.
        Dim fact = CInt(Valor("SELECT LAST_INSERT_ID()"))
        ' Every sale gets a client row with clie_id 0 and the name "Cliente " plus its id.
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, ?)", fact, "Cliente " & fact)
        For Each l In lineas
            ' Each line becomes one detail row; rubro is fixed to 'Rubro Prueba', which the
            ' ranking CSV shows.
            Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou, prod_precos, marca, rubro, vps_id) VALUES (?, ?, ?, ?, ?, ?, ?, 'Rubro Prueba', 1)",
                  fact, l(0), l(1), l(2), l(3), l(4), l(5))
        Next
        Return fact
    End Function

    ''' <summary>
    ''' Child rows go first: they are found by joining on factura's marker, so deleting factura
    ''' first would strand them.
    ''' </summary>
    Private Shared Sub Borro()
        Valor("DELETE fd FROM factura_detalle fd JOIN factura f ON f.fact_id = fd.fact_id WHERE f.fact_obs = ?", Marca)
        Valor("DELETE fc FROM factura_cliente fc JOIN factura f ON f.fact_id = fc.fact_id WHERE f.fact_obs = ?", Marca)
        Valor("DELETE FROM factura WHERE fact_obs = ?", Marca)
        Valor("DELETE FROM gastos WHERE gasto_descrip = ?", Marca)
    End Sub

    ''' <summary>
    ''' The sales of 5 and 6 Feb 2001: {A cash, F card, B card, C quote, D quote, E card on the 7th}, ordered by date
    ''' except E; plus an expense of 100 on the 6th.
    ''' </summary>
    Private Shared Function Ventas() As Integer()
        Dim ids As Integer() = Nothing
        ' The inserts run on the UI thread after the administrator login, like the report forms
        ' that read them.
        EnUI(Sub()
                 IngresoAdministrador()
                 ids = NuevasVentas()
             End Sub)
        Return ids
    End Function

    Private Shared Function NuevasVentas() As Integer()
        ' Marked rows left by an earlier failed run are cleared first; otherwise they would double
        ' every total.
        Borro()
        Dim yerba = Function(n As Integer) New Object() {"INF-P1", "Yerba Prueba", n, 100, 60, "Marca A"}
        Dim azucar = Function(p As Integer) New Object() {"INF-P2", "Azucar Prueba", 1, p, 80, "Marca B"}
        ' Inserting in date order gives ids that rise with date: C, A, F, D, B, then E.
        Dim c = Venta("2001-02-05 09:00", "PRESUPUESTO", "EFECTIVO", "", DBNull.Value, {"INF-P3", "Presupuestado", 2, 250, 100, "Marca B"})
        Dim a = Venta("2001-02-05 10:00", "Remito", "EFECTIVO", "", "2001-03-01", yerba(2), azucar(150))
        Dim f = Venta("2001-02-05 18:00", "Remito", "TARJETA DE CREDITO", "MASTERCARD", DBNull.Value, azucar(120))
        Dim d = Venta("2001-02-06 09:00", "PRESUPUESTO", "EFECTIVO", "", DBNull.Value, {"INF-P3", "Presupuestado", 1, 90, 40, "Marca B"})
        Dim b = Venta("2001-02-06 11:00", "Remito", "TARJETA DE CREDITO", "VISA", "2001-03-02", yerba(3))
        Dim e = Venta("2001-02-07 10:00", "Remito", "TARJETA DE CREDITO", "VISA", "2001-03-10", yerba(9))
        ' An expense of 100 on the 6th with caja 'SI'; only the economic movements report shows
        ' it, as Egresos.
        Valor("INSERT INTO gastos (gasto_fecha, gasto_descrip, gasto_monto, caja, ent_id) VALUES ('2001-02-06 12:00', ?, 100, 'SI', 1)", Marca)
        ' Sales come first (A, F, B), then quotes (C, D), then E, so tests index v(0) to v(2) as
        ' the in-range sales.
        Return {a, f, b, c, d, e}
    End Function

    ''' <summary>
    ''' Opens the form through its menu handler, sets the dates (and other filters), asks for the report, exports
    ''' it and prints it; returns the grid, the totals label, the CSV written and the viewer's text.
    ''' </summary>
    Private Function Informe(Of T As Form)(ByVal handler As String, Optional ByVal desdeF As Date = Nothing, Optional ByVal hastaF As Date = Nothing,
                                           Optional ByVal filtros As Action(Of Form) = Nothing) As Resultado
        ' r is filled inside the EnUI lambda and returned after it, so every value is read on the
        ' UI thread.
        Dim r As New Resultado
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The private menu handler of inicioCentral is invoked by reflection on the
                 ' Central instance, which opens the form the same way the menu does.
                 GetType(inicioCentral).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Central, New Object() {Nothing, EventArgs.Empty})
                 ' Single fails if no form of T is open, or if an earlier run left one open; the
                 ' Finally below closes it for that reason.
                 Dim f = Application.OpenForms.OfType(Of T)().Single()
                 Try
                     ' An omitted Date parameter is Nothing (Date.MinValue), which selects the
                     ' default Desde and Hasta.
                     CType(Control(f, "fecha1"), DateTimePicker).Value = If(desdeF = Nothing, Desde, desdeF)
                     CType(Control(f, "fecha2"), DateTimePicker).Value = If(hastaF = Nothing, Hasta, hastaF)
                     If filtros IsNot Nothing Then filtros(f)
                     Clic(f, "menuNuevo")
                     r.Filas = CType(CType(Control(f, "grilla"), DataGridView).DataSource, DataTable)
                     r.Total = Control(f, "lcant").Text
                     ' No program opens a .csv here: the export says so after writing the file.
                     ResponderMensaje()
                     ' The export's file name isn't known, so the newest .csv in the temp folder
                     ' written after a second before the click is taken.
                     Dim antes = Now.AddSeconds(-1)
                     Clic(f, "menuExportar")
                     Dim csv = New DirectoryInfo(Path.GetTempPath()).GetFiles("*.csv").Where(Function(x) x.LastWriteTime >= antes).OrderBy(Function(x) x.LastWriteTime).Last()
                     r.Csv = File.ReadAllLines(csv.FullName)
                     Clic(f, "menuImprimir")
                     ' Printing shows the CrystalReport form's default instance; its viewer text
                     ' is captured, and the form is closed so the next test starts without it.
                     Dim visor = LanteVia.My.MyProject.Forms.CrystalReport
                     r.Impreso = visor.CrystalReportViewer1.Text
                     visor.Close()
                 Finally
                     ' Closing through menuSalir even when an assertion throws keeps the next
                     ' Single from seeing two forms.
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        Return r
    End Function

    Private Shared Function Columna(ByVal dt As DataTable, ByVal nombre As String) As String()
        ' Convert.ToString turns DBNull into an empty string, so null cells compare as "".
        Return dt.Rows.Cast(Of DataRow)().Select(Function(x) Convert.ToString(x(nombre))).ToArray()
    End Function

    ''' <summary>The lines of the printed text.</summary>
    Private Shared Function LineasImpresas(ByVal texto As String) As String()
        ' Empty lines are dropped, so counts include only lines with text.
        Return texto.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact> Public Sub El_informe_de_ventas_lista_las_ventas_del_rango()
        Dim v = Ventas()
        Try
            Dim r = Informe(Of VENTAS_LIST)("minforme_ventas_Click")
            ' Only the three remitos A, F and B are listed, in date order; the quotes and E are
            ' left out.
            Assert.Equal({v(0), v(1), v(2)}.Select(Function(x) CStr(x)), Columna(r.Filas, "Numero"))
            ' 350 + 120 + 300 = 770.
            Assert.EndsWith("Total $ 770", r.Total)
            ' One header line plus one line per listed sale.
            Assert.Equal(4, r.Csv.Length)
            Assert.StartsWith("Numero;Fecha;Cliente;Tipo;FormaPago;Vendedor;Estado;Total", r.Csv(0))
            ' The CSV keeps the grid's order, so B, the latest sale, comes last.
            Assert.StartsWith(v(2) & ";", r.Csv(3))
            Assert.StartsWith("rep_ventas.rpt", r.Impreso)
            Assert.Contains("Listado de Ventas del 05/02/2001 al 06/02/2001", r.Impreso)
            Assert.Equal(3, LineasImpresas(r.Impreso).Count(Function(l) l.Contains(Marca)))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub El_listado_de_presupuestos_lista_los_presupuestos_del_rango()
        Dim v = Ventas()
        Try
            Dim r = Informe(Of Ventas_PRESUP)("ListadoDePresupuestosToolStripMenuItem_Click")
            ' Only the quotes C and D; their total is 500 + 90 = 590.
            Assert.Equal({v(3), v(4)}.Select(Function(x) CStr(x)), Columna(r.Filas, "Numero"))
            Assert.EndsWith("Total $ 590", r.Total)
            Assert.Equal(3, r.Csv.Length)
            Assert.StartsWith("rep_ventas.rpt", r.Impreso)
            Assert.Equal(2, LineasImpresas(r.Impreso).Count(Function(l) l.Contains("PRESUPUESTO") AndAlso l.Contains(Marca)))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_productos_vendidos_ordena_por_cantidad()
        Ventas()
        Try
            Dim r = Informe(Of Ventas_RANKING_PRODUCTOS)("InformeDeProductosVendidosToolStripMenuItem_Click")
            ' Quantities from the remitos in range: yerba 2 (A) + 3 (B) = 5, azucar 1 (A) + 1 (F)
            ' = 2; the quotes and E are not counted.
            Assert.Equal({"INF-P1", "INF-P2"}, Columna(r.Filas, "Codigo"))
            Assert.Equal({"5", "2"}, Columna(r.Filas, "Cantidad"))
            Assert.Equal({"Codigo;Producto;Rubro;Marca;Cantidad", "INF-P1;Yerba Prueba;Rubro Prueba;Marca A;5", "INF-P2;Azucar Prueba;Rubro Prueba;Marca B;2"}, r.Csv)
            Assert.StartsWith("rep_ranking_prod.rpt", r.Impreso)
            Assert.Contains("INF-P1" & vbTab & "Yerba Prueba" & vbTab & "Rubro Prueba" & vbTab & "Marca A" & vbTab & "5", r.Impreso)
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub La_ganancia_por_marcas_resta_el_costo_de_lo_vendido()
        Ventas()
        Try
            Dim r = Informe(Of Ventas_GANANCIA_MARCAS)("InformeDeGananciaPorMarcasToolStripMenuItem_Click")
            Assert.Equal({"Marca A", "Marca B"}, Columna(r.Filas, "Marcas"))
            ' Marca A sells 200 + 300 = 500 at cost 120 + 180 = 300, for a profit of 200; Marca B
            ' sells 150 + 120 = 270 at cost 80 + 80 = 160, for a profit of 110.
            Assert.Equal({"500", "270"}, Columna(r.Filas, "Ventas"))
            Assert.Equal({"200", "110"}, Columna(r.Filas, "Ganancia"))
            ' Columns run brand, quantity, cost, sales, profit.
            Assert.Equal("Marca B;2;160;270;110", r.Csv(2))
            Assert.StartsWith("rep_ganancias_prov_mar_rub.rpt", r.Impreso)
            Assert.Contains("INFORME DE GANANCIA POR MARCAS", r.Impreso)
            Assert.Contains("Marca A" & vbTab & "200", r.Impreso)
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub El_informe_por_caducidad_lista_lo_que_caduca_en_el_rango()
        Dim v = Ventas()
        Try
            ' The range here is one of expiry dates: 1 to 2 Mar holds A (1 Mar) and B (2 Mar),
            ' while E's 10 Mar falls outside.
            Dim r = Informe(Of Ventas_LIST_CADUCIDAD)("InformeDeVentasPorFechaDeCaducidadToolStripMenuItem_Click", New Date(2001, 3, 1), New Date(2001, 3, 2))
            Assert.Equal({v(0), v(2)}.Select(Function(x) CStr(x)), Columna(r.Filas, "Numero"))
            Assert.Equal(3, r.Csv.Length)
            Assert.StartsWith("rep_ventas.rpt", r.Impreso)
            Assert.Contains("por Fecha de Caducidad del 01/03/2001 al 02/03/2001", r.Impreso)
            Assert.Equal(2, LineasImpresas(r.Impreso).Count(Function(l) l.Contains(Marca)))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_tarjetas_lista_las_ventas_con_tarjeta()
        Dim v = Ventas()
        Try
            Dim r = Informe(Of VENTAS_TARJETAS_LIST)("InformeDeVentasConTarjetasDeCreditoToolStripMenuItem_Click")
            ' F (MASTERCARD, 120) and B (VISA, 300), for 420; E paid by card but is outside the
            ' range.
            Assert.Equal({v(1), v(2)}.Select(Function(x) CStr(x)), Columna(r.Filas, "Numero"))
            Assert.Equal({"MASTERCARD", "VISA"}, Columna(r.Filas, "Tarjeta"))
            Assert.EndsWith("Total con Tarjeta $ 420", r.Total)
            Assert.Equal(3, r.Csv.Length)
            Assert.StartsWith("rep_ventas_tarjetas.rpt", r.Impreso)
            Assert.Contains("Listado de Ventas con Tarjetas de Credito del 05/02/2001 al 06/02/2001", r.Impreso)
            Assert.Equal(2, LineasImpresas(r.Impreso).Count(Function(l) l.Contains(Marca)))

            ' One card only.
            r = Informe(Of VENTAS_TARJETAS_LIST)("InformeDeVentasConTarjetasDeCreditoToolStripMenuItem_Click", Desde, Hasta,
                                                 Sub(f) CType(Control(f, "ctarjeta"), ComboBox).Text = "VISA")
            Assert.Equal({CStr(v(2))}, Columna(r.Filas, "Numero"))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub Los_movimientos_economicos_suman_ingresos_y_egresos_por_tipo()
        Ventas()
        Try
            Dim r = Informe(Of Movimientos_ECONOMICOS)("MovimientosEconomicosToolStripMenuItem_Click")
            ' One row per type: the sales add 770 to Ingresos and the expense adds 100 to Egresos,
            ' so the Saldo is 770 − 100 = 670.
            Assert.Equal({"Gastos", "Venta"}, Columna(r.Filas, "Tipo"))
            Assert.Equal({"0", "770"}, Columna(r.Filas, "Ingresos"))
            Assert.Equal({"100", "0"}, Columna(r.Filas, "Egresos"))
            Assert.Equal("Ingresos $ 770     Egresos $ 100     Saldo $ 670", r.Total)
            Assert.Equal(3, r.Csv.Length)
            Assert.StartsWith("rep_movim_caja.rpt", r.Impreso)
            Assert.Contains("Movimientos Economicos del 05/02/2001 al 06/02/2001", r.Impreso)
            ' A line counts if it has a Venta column or the marker, which the expense carries as
            ' its description.
            Assert.Equal(4, LineasImpresas(r.Impreso).Count(Function(l) l.Contains(vbTab & "Venta" & vbTab) OrElse l.Contains(Marca)))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub

    <Fact> Public Sub El_informe_de_movimientos_de_stock_suma_lo_vendido_por_producto()
        Ventas()
        Try
            ' One more line equal to B's on its date counts again; a quote and a deleted sale moved no stock.
            EnUI(Sub()
                     Dim yerba = Function(n As Integer) New Object() {"INF-P1", "Yerba Prueba", n, 100, 60, "Marca A"}
                     ' Same date, product and quantity as B, yet it is counted again, giving yerba
                     ' 2 + 3 + 3 = 8.
                     Venta("2001-02-06 11:00", "Remito", "EFECTIVO", "", DBNull.Value, yerba(3))
                     Venta("2001-02-06 12:00", "PRESUPUESTO", "EFECTIVO", "", DBNull.Value, yerba(4))
                     ' A remito marked 'Eliminado' after insert; the report leaves its unit out.
                     Valor("UPDATE factura SET fact_estado = 'Eliminado' WHERE fact_id = ?", Venta("2001-02-06 13:00", "Remito", "EFECTIVO", "", DBNull.Value, yerba(1)))
                 End Sub)
            Dim r = Informe(Of Informe_Stock_MOV)("InformeDeMovimientosDeStockToolStripMenuItem_Click", Desde, Hasta,
                                                  Sub(f) Control(f, "tprod").Text = "Prueba")
            ' Rows come ordered by quantity sold, 2 before 8; Comprado is 0 because no purchase is
            ' seeded.
            Assert.Equal({"INF-P2", "INF-P1"}, Columna(r.Filas, "Codigo"))
            Assert.Equal({"2", "8"}, Columna(r.Filas, "Vendido"))
            Assert.Equal({"Codigo;Producto;Vendido;Comprado", "INF-P2;Azucar Prueba;2;0", "INF-P1;Yerba Prueba;8;0"}, r.Csv)
            Assert.StartsWith("rep_stock_MOV.rpt", r.Impreso)
            Assert.Contains("Movimientos de Stock del 05/02/2001 al 06/02/2001", r.Impreso)
            Assert.Equal(5, LineasImpresas(r.Impreso).Count(Function(l) l.StartsWith("INF-P")))
        Finally
            EnUI(AddressOf Borro)
        End Try
    End Sub
End Class

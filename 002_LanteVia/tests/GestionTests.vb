Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs of the Gestión, Alquileres and Informes menus that open a form of their own: expenses,
''' cheques and their search, a customer's account, the product search across depots, deliveries,
''' service tickets and their list, rentals and rental products, the optical prescription and its
''' report. Each is opened through its menu item and worked with two items and one refused entry.
''' </summary>
Public Class GestionTests
    Private Const Marca As String = "PRUEBA GESTION"

    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        For Each t In f.Controls.Find("ToolStrip", True).Concat(f.Controls.Find("ToolStrip1", True)).OfType(Of ToolStrip)()
            If t.Items.ContainsKey(boton) Then t.Items(boton).PerformClick() : Exit Sub
        Next
        Throw New Exception("No hay boton " & boton)
    End Sub

    Private Shared Function Id(ByVal sql As String, ByVal ParamArray parametros() As Object) As Integer
        Valor(sql, parametros)
        Return CInt(Valor("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The CSV the form's export wrote last in the temp folder, after a message that no program opens it.</summary>
    Private Shared Function Exporto(ByVal f As Form, ByVal prefijo As String) As String()
        ResponderMensaje()
        Clic(f, "menuExportar")
        Return File.ReadAllLines(New DirectoryInfo(Path.GetTempPath()).GetFiles(prefijo & "_*.csv").OrderBy(Function(x) x.LastWriteTime).Last().FullName)
    End Function

    ''' <summary>Runs the action on the modal window of type T the job opens, once it shows.</summary>
    Private Shared Sub EnDialogo(Of T As Form)(ByVal accion As Action(Of T))
        Responder(Of T)(Sub(f) f.BeginInvoke(Sub() accion(f)))
    End Sub

    <Fact>
    Public Sub Gastos_guarda_dos_gastos_y_rechaza_un_monto_no_numerico()
        Dim textos As New List(Of String)
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("DELETE FROM gastos WHERE gasto_descrip LIKE ?", Marca & "%")
                 EnDialogo(Of GASTOS_ABM)(Sub(f)
                                              f.tgas_monto.Text = "12a"
                                              Clic(f, "menuGuardar")
                                              f.tgas_monto.Text = "1500,50"
                                              f.tgas_det.Text = Marca & " 1"
                                              Clic(f, "menuGuardar")
                                              f.tgas_monto.Text = "20"
                                              f.tgas_det.Text = Marca & " 2"
                                              f.ccaja.Text = "NO"
                                              Clic(f, "menuGuardar")
                                              textos.AddRange(Mensajes)
                                              Clic(f, "menuSalir")
                                          End Sub)
                 ResponderMensaje()
                 ResponderMensaje()
                 ResponderMensaje()
                 Central.AlgaDeGastosToolStripMenuItem.PerformClick()
             End Sub)
        Assert.Equal({"Ingrese un monto  válido.", "La operacion fue guardada exitosamente", "La operacion fue guardada exitosamente"}, textos.ToArray())
        Assert.Equal("1500.5 SI Varios|20 NO Varios", Valor("SELECT group_concat(concat(gasto_monto, ' ', caja, ' ', d.descrip) ORDER BY gasto_id SEPARATOR '|') FROM gastos g JOIN gastos_det d ON d.id = g.gasto_det_id WHERE gasto_descrip LIKE ?", Marca & "%"))
        Valor("DELETE FROM gastos WHERE gasto_descrip LIKE ?", Marca & "%")
    End Sub

    Private Shared Function Banco() As String
        If Valor("SELECT count(*) FROM bancos WHERE descrip = ?", Marca) = 0 Then Valor("INSERT INTO bancos (descrip) VALUES (?)", Marca)
        Return Marca
    End Function

    <Fact>
    Public Sub Cheques_guarda_dos_cheques_cambia_el_estado_de_uno_y_rechaza_sin_numero_o_sin_fecha()
        Dim textos As New List(Of String)
        Dim nro = Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Banco()
                 Central.SubMenuCheques.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.CHEQUES_ABM
                 Try
                     ResponderMensaje()
                     Clic(f, "botonGUARDAR")
                     f.ctipo.Text = "Tercero"
                     f.tnum.Text = nro & "1"
                     f.tbco.Text = Marca
                     f.timp.Text = "1000,5"
                     f.tdes.Text = "Librador Uno"
                     f.tcuit.Text = "20-12345678-6"
                     ResponderMensaje()
                     Clic(f, "botonGUARDAR")
                     f.tfecemi.Value = New Date(2021, 3, 1)
                     f.tfeccob.Value = New Date(2021, 4, 1)
                     ResponderMensaje()
                     Clic(f, "botonGUARDAR")
                     Clic(f, "menuNuevo")
                     f.ctipo.Text = "Propio"
                     f.tnum.Text = nro & "2"
                     f.tbco.Text = Marca
                     f.timp.Text = "250"
                     f.tfecemi.Value = New Date(2021, 3, 2)
                     f.cestado.Text = "Emitido"
                     f.temitido.Text = "Proveedor Dos"
                     ResponderMensaje()
                     Clic(f, "botonGUARDAR")
                     ' As the cheque search opens a cheque to change it.
                     Dim ed As New CHEQUES_ABM
                     ed.Show()
                     ed.RecuperoCheque(CDbl(Valor("SELECT cheque_id FROM cheques WHERE cheque_nro = ?", nro & "1")))
                     ed.cestado.Text = "Cobrado"
                     ResponderMensaje()
                     Clic(ed, "botonGUARDAR")
                     ed.Close()
                     textos.AddRange(Mensajes)
                 Finally
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        Assert.Equal({"Ingrese un Numero de Cheque", "Ingrese una fecha de emision"}, textos.Take(2).ToArray())
        Assert.Equal(Enumerable.Repeat("Los datos del cheque fueron actualizados correctamente", 3), textos.Skip(2))
        Assert.Equal("1000.5 Cobrado Tercero 2021-03-01 2021-04-01 Librador Uno 20-12345678-6|250 Emitido Propio 2021-03-02 - Proveedor Dos",
                     Valor("SELECT group_concat(concat_ws(' ', cheque_imp, estado, tipo, date(fecha_emi), ifnull(date(fecha_cob), '-'), if(cheque_dest = '', null, cheque_dest), if(firmante_cuit = '', null, firmante_cuit), if(emitido_a = '', null, emitido_a)) ORDER BY cheque_nro SEPARATOR '|') " &
                           "FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE cheque_nro LIKE ? AND b.descrip = ?", nro & "_", Marca))
        Valor("DELETE c FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE b.descrip = ?", Marca)
    End Sub

    <Fact>
    Public Sub La_busqueda_de_cheques_lista_los_del_periodo_con_su_total_filtra_exporta_y_abre_uno()
        Dim filas, filtradas, csv As String(), total As Object = Nothing, abierto As String = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim bco = Valor("SELECT id FROM bancos WHERE descrip = ?", Banco())
                 Valor("DELETE FROM cheques WHERE banco_id = ?", bco)
                 For Each c In {New Object() {"A1", -3, 100, "A Cobrar"}, New Object() {"A2", -10, 50.5, "Cobrado"}, New Object() {"A3", -60, 7, "A Cobrar"}}
                     Valor("INSERT INTO cheques (cheque_nro, banco_id, fecha_emi, cheque_imp, estado, tipo, ent_id) VALUES (?, ?, ?, ?, ?, 'Tercero', 1)",
                           Marca & c(0), bco, Now.AddDays(c(1)).ToString("yyyy-MM-dd"), c(2), c(3))
                 Next
                 Central.SubMenuCheques_Bus.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.Cheques_Bus
                 Try
                     Dim g = CType(Control(f, "grilla"), DataGridView)
                     Dim nros = Function() g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value & "")).Where(Function(x) x.StartsWith(Marca) OrElse x = "").ToArray()
                     filas = nros()
                     total = g(4, g.RowCount - 1).Value
                     ' Typing in the filter narrows the rows shown (the TOTAL row too); the state goes to the query.
                     f.tbus.Text = Marca
                     f.cestado.Text = "A Cobrar"
                     Clic(f, "ToolStripButton1")
                     filtradas = nros()
                     csv = Exporto(f, "cheques")
                     g.CurrentCell = g(1, 0)
                     f.AbrirProductoToolStripMenuItem.PerformClick()
                     Dim ch = Application.OpenForms.OfType(Of CHEQUES_ABM)().Last()
                     abierto = ch.tnum.Text & " " & ch.cestado.Text & " " & ch.timp.Text
                     ch.Close()
                 Finally
                     Clic(f, "menuSalir")
                 End Try
             End Sub)
        Assert.Equal({Marca & "A2", Marca & "A1", ""}, filas)
        Assert.Equal(CDbl(Valor("SELECT round(sum(cheque_imp), 2) FROM cheques WHERE ent_id = 1 AND fecha_emi >= ? AND fecha_emi <= now()", Now.AddDays(-30).ToString("yyyy-MM-dd"))), CDbl(total))
        Assert.Equal({Marca & "A1"}, filtradas)
        Assert.Equal(2, csv.Length)
        Assert.StartsWith("cheque_id;ChequeNro;Banco;", csv(0))
        Assert.Equal(Marca & "A1 A Cobrar 100", abierto)
        Valor("DELETE c FROM cheques c JOIN bancos b ON b.id = c.banco_id WHERE b.descrip = ?", Marca)
    End Sub

    Private Shared Function Cliente(ByVal nombre As String) As Integer
        Return Id("INSERT INTO clientes (clie_nombres, clie_direccion, clie_telefono, loc_id, ent_id) VALUES (?, 'Calle 1', '555-0101', 1, 1)", nombre & " " & Now.ToString("HHmmssfff"))
    End Function

    ''' <summary>A remito of one line for the customer; returns fact_id.</summary>
    Private Shared Function Remito(ByVal clie As Integer, ByVal fecha As String, ByVal total As Double, Optional ByVal estado As String = "Confirmado") As Integer
        Dim fact = Id("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_items, fact_fpago, fact_estado, fact_tipo, fact_obs) VALUES (1, ?, ?, ?, 1, 'CUENTA CORRIENTE', ?, 'Remito', ?)",
                      fecha, total, total, estado, Marca)
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape, clie_cuit) SELECT ?, clie_id, clie_nombres, '20-12345678-6' FROM clientes WHERE clie_id = ?", fact, clie)
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, 'GES-1', 'Articulo', 1, ?)", fact, total)
        Return fact
    End Function

    ''' <summary>Picks the customer in a combo filled from the customers table, as a click on its line does.</summary>
    Private Shared Sub ElijoCliente(ByVal c As ComboBox, ByVal clie As Integer)
        c.SelectedIndex = CType(c.DataSource, DataTable).Rows.IndexOf(CType(c.DataSource, DataTable).Select("clie_id = " & clie)(0))
    End Sub

    Private Shared Sub BorroVentas()
        For Each t In {"factura_detalle", "factura_cliente", "factura_hist", "factura_optica"}
            Valor("DELETE x FROM " & t & " x JOIN factura f ON f.fact_id = x.fact_id WHERE f.fact_obs = ?", Marca)
        Next
        Valor("DELETE FROM factura WHERE fact_obs = ?", Marca)
    End Sub

    <Fact>
    Public Sub El_estado_de_cuenta_lista_las_ventas_del_cliente_en_el_periodo_exporta_e_imprime_y_pide_el_cliente()
        Dim ventas As New List(Of Integer), filas As Object() = Nothing, csv As String() = Nothing, impreso As String = "", resumen As String = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(Marca)
                 ventas.Add(Remito(clie, "2002-05-10 10:00", 300))
                 ventas.Add(Remito(clie, "2002-05-11 10:00", 120.5))
                 Remito(clie, "2002-05-11 12:00", 99, "Eliminado")
                 Remito(clie, "2002-06-01 10:00", 77)
                 Remito(Cliente("Otro"), "2002-05-10 11:00", 55)
                 Central.SubMenuEstadoCuentaClientes.PerformClick()
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_INFORME_CUENTA
                 Try
                     ResponderMensaje()
                     Clic(f, "menuNuevo")
                     ElijoCliente(f.cclie, clie)
                     f.fecha1.Value = New Date(2002, 5, 1)
                     f.fecha2.Value = New Date(2002, 5, 31)
                     Clic(f, "menuNuevo")
                     filas = CType(f.grilla.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("RemitoNro") & " " & r("Total")).ToArray()
                     csv = Exporto(f, "detalle_cta")
                     Clic(f, "menuImprimir")
                     impreso = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                     Clic(f, "ToolStripButton1")
                     resumen = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                     LanteVia.My.MyProject.Forms.CrystalReport.Close()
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
        BorroVentas()
    End Sub
End Class

Imports System.Reflection

''' <summary>
''' The mass price sheets (Productos_MOD through its menu, and its older copy Productos_MOD_OLD) on products
''' of a supplier of their own, and the items of the main window's View menu.
''' </summary>
Public Class PreciosTests

    Private Shared Sub Abrir(ByVal f As Form, ByVal handler As String)
        ' Both public and non-public instance methods are searched, so handlers of either
        ' visibility can be clicked by name.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
            .Invoke(f, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>A new supplier with two products: cost 100, margin 1 of 30 and 0, price 1 of 130 and 90. Returns its name.</summary>
    Private Shared Function Proveedor(ByVal codigo As String) As String
        ' A fresh supplier per test; its name is what the sheet searches by.
        Dim nombre = "PROV " & codigo
        Valor("INSERT INTO proveedores (prov_razsoc) VALUES (?)", nombre)
        ' The supplier's id is read right after its insert and links both products to it.
        Dim prov = Valor("SELECT LAST_INSERT_ID()")
        ' Product A has margin 30 and price 130, product B has margin 0 and price 90; both have
        ' cost 100 and stock 10, and vps_id 1.
        For Each p In {New Object() {codigo & "A", 30, 130}, New Object() {codigo & "B", 0, 90}}
            Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, costo_prov, prod_precos, prod_rent1, prod_pre1, prod_stock_act) VALUES (?, ?, ?, 1, 1, 1, 1, 100, 100, ?, ?, 10)",
                  p(0), "PRUEBA " & p(0), prov, p(1), p(2))
        Next
        Return nombre
    End Function

    Private Shared Function Producto(ByVal codigo As String, ByVal campo As String) As Double
        ' campo is spliced into the SQL as a column name, so callers pass only columns of
        ' productos; the code is bound as a parameter.
        Return CDbl(Valor("SELECT " & campo & " FROM productos WHERE prod_id = ? AND vps_id = 1", codigo))
    End Function

    Private Shared Function Historia(ByVal codigo As String) As String
        ' The history row the sheet writes, as "stock before>stock after"; only one row per
        ' product is expected.
        Return CStr(Valor("SELECT concat(stock_ant, '>', stock_nue) FROM productos_hist WHERE prod_id = ? AND forma_act = 'Planilla de Modificacion Masiva'", codigo))
    End Function

    ''' <summary>Opens the sheet through its menu handler and searches the products of the supplier.</summary>
    Private Shared Function Planilla(ByVal prov As String) As Productos_MOD
        Abrir(Central, "ModificacionMasivaToolStripMenuItem_Click")
        ' The sheet must be the only Productos_MOD open; every test closes it with menuSalir.
        Dim f = Application.OpenForms.OfType(Of Productos_MOD)().Single()
        f.cprov.Text = prov
        f.bquery.PerformClick()
        Return f
    End Function

    ''' <summary>Applies a formula (Incremento) with the sheet's own fields and button.</summary>
    Private Shared Sub Formula(ByVal f As Form, ByVal aplicar As String, ByVal tipo As String, ByVal valor As String)
        ' The four fields are filled in pairs by index: capli gets aplicar, cval gets tipo, ctip
        ' is always "Incremento" and tval gets the amount.
        Dim valores = {aplicar, tipo, "Incremento", valor}
        For i = 0 To 3
            f.Controls.Find({"capli", "cval", "ctip", "tval"}(i), True)(0).Text = valores(i)
        Next
        CType(f.Controls.Find("bcalculo", True)(0), Button).PerformClick()
    End Sub

    <Fact> Public Sub La_planilla_sube_la_rentabilidad_del_proveedor_y_guarda_precios_e_historia()
        ' The time-based code keeps products, supplier and history rows of different runs apart.
        Dim codigo = "MOD" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim f = Planilla(Proveedor(codigo))
                 Assert.Equal(2, f.grilla.RowCount)
                 ' +10% on margin 1: A's 30 becomes 33, so its price is 100 × 1.33 = 133; B's
                 ' margin of 0 stays 0 and its price stays 90.
                 Formula(f, "Rentabilidad 1", "Porcentaje", "10")
                 ResponderMensaje()
                 ' The flag is set only around the save, so the price list is written in the
                 ' background this once and no later test starts that work.
                 Central.sys_lispre_auto = 1
                 f.menuGuardar.PerformClick()
                 Central.sys_lispre_auto = 0
                 ' Messages are pumped until the worker finishes, so its result and the CSV exist
                 ' before the sheet closes.
                 Do While f.BackgroundWorker_LP.IsBusy
                     Application.DoEvents()
                 Loop
                 f.menuSalir.PerformClick()
                 Assert.Equal("La operación fue realizada correctamente", Mensajes(0))
             End Sub)
        Dim lista = New IO.DirectoryInfo("C:/Backups").GetFiles("ListaPrecios_*.csv").OrderBy(Function(a) a.LastWriteTime).Last()
        ' The product's row in the newest price list holds the new price 133 next to 10 and 100.
        Assert.Contains(";10;100;133;", IO.File.ReadAllLines(lista.FullName).Single(Function(l) l.StartsWith("'" & codigo & "A;")))
        Assert.Equal({33.0, 133.0}, {Producto(codigo & "A", "prod_rent1"), Producto(codigo & "A", "prod_pre1")})
        Assert.Equal({0.0, 90.0}, {Producto(codigo & "B", "prod_rent1"), Producto(codigo & "B", "prod_pre1")})
        ' Prices change but stock does not, so the history reads 10>10.
        Assert.Equal("10>10", Historia(codigo & "A"))
    End Sub

    <Fact> Public Sub La_compra_busca_sus_productos_y_el_costo_del_proveedor_da_costo_y_precio()
        Dim codigo = "CMP" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Proveedor(codigo)
                 ' The purchase's invoice number is the code; the detail row takes the purchase id
                 ' from LAST_INSERT_ID.
                 Valor("INSERT INTO compras (prov_id, compra_fecha, compra_fact) VALUES (1, NOW(), ?)", codigo)
                 Valor("INSERT INTO compras_det (compra_id, prod_id, prod_cant) VALUES (LAST_INSERT_ID(), ?, 1)", codigo & "A")
                 Dim f = Planilla("")
                 ' Searching by invoice number lists only A, the one product on that purchase.
                 f.cbus.Text = "Nro Factura"
                 f.tbusqueda.Text = codigo
                 f.menuBuscar.PerformClick()
                 Assert.Equal({codigo & "A"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                 Formula(f, "Costo Prov", "Porcentaje", "10")
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        ' +10% on supplier cost: 100 becomes 110, the cost follows it, and price 1 keeps margin
        ' 30, so 110 × 1.3 = 143.
        Assert.Equal({110.0, 110.0, 143.0}, {Producto(codigo & "A", "costo_prov"), Producto(codigo & "A", "prod_precos"), Producto(codigo & "A", "prod_pre1")})
        Assert.Equal(110.0, CDbl(Valor("SELECT nuevo_precio FROM productos_prehis WHERE prod_id = ?", codigo & "A")))
    End Sub

    <Fact> Public Sub La_fila_abre_su_producto_y_va_a_etiquetas()
        Dim codigo = "ETQ" & Now.ToString("HHmmssfff")
        Dim abierto = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim f = Planilla(Proveedor(codigo))
                 ResponderMensaje()
                 f.EnviarAEtiquetasToolStripMenuItem.PerformClick()
                 f.menuAbrirProducto.PerformClick()
                 ' Last picks the newest product form, the one this click opened, whose code field
                 ' shows the first row's product.
                 Dim abm = Application.OpenForms.OfType(Of Productos_ABM)().Last()
                 abierto = abm.tcod.Text
                 abm.Close()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal(codigo & "A", abierto)
        ' Sending to labels copies the current price, 130, into productos_temp.
        Assert.Equal(130.0, CDbl(Valor("SELECT prod_precio FROM productos_temp WHERE prod_id = ?", codigo & "A")))
    End Sub

    <Fact> Public Sub La_planilla_anterior_calcula_con_sus_botones_y_guarda_stock_e_historia()
        Dim codigo = "OLD" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Proveedor(codigo)
                 ' Margin 2 of 50 lets the rentabilidad button derive price 2: 100 × 1.5 = 150.
                 Valor("UPDATE productos SET prod_rent2 = 50 WHERE prod_id LIKE ?", codigo & "%")
                 Dim f As New Productos_MOD_OLD
                 f.Show()
                 f.cprov.Text = prov
                 f.bquery.PerformClick()
                 f.crent.Checked = True
                 Formula(f, "Rentabilidad 1", "Porcentaje", "10")
                 ' Only capli, ctip and tval are reset for the stock step; B's stock of 10 becomes
                 ' 15, as its history shows.
                 f.capli.Text = "Stock"
                 f.ctip.Text = "Incremento"
                 f.tval.Text = "5"
                 f.bcalculo.PerformClick()
                 f.bCalcularPorRentabilidad.PerformClick()
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({33.0, 133.0, 150.0}, {Producto(codigo & "A", "prod_rent1"), Producto(codigo & "A", "prod_pre1"), Producto(codigo & "A", "prod_pre2")})
        Assert.Equal({90.0, 150.0, 15.0}, {Producto(codigo & "B", "prod_pre1"), Producto(codigo & "B", "prod_pre2"), Producto(codigo & "B", "prod_stock_act")})
        Assert.Equal("10>15", Historia(codigo & "B"))
    End Sub

    <Fact> Public Sub Ver_barra_de_herramientas_oculta_y_muestra_sus_botones()
        EnUI(Sub()
                 IngresoAdministrador()
                 Central.ToolBarToolStripMenuItem.PerformClick()
                 ' Available reflects the item's own setting whatever the visibility of its
                 ' parent, so the check holds wherever the toolbar is.
                 Assert.False(Central.menuAlerta.Available Or Central.menuAlertaCTA.Available)
                 Central.ToolBarToolStripMenuItem.PerformClick()
                 Assert.True(Central.menuAlerta.Available And Central.menuAlertaCTA.Available)
             End Sub)
    End Sub
End Class

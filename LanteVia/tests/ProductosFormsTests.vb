Imports System.IO
Imports System.Reflection

''' <summary>
''' The product imports, the manual stock counts and the import of collector payments, each opened through its
''' menu handler. The imports get their sheet as the OLE DB read would hand it over (no provider here).
''' </summary>
Public Class ProductosFormsTests
    ''' <summary>
    ''' Every product code these tests create starts with this prefix, built from the clock when the
    ''' class loads. Borro can then find and delete exactly these rows with a LIKE 'prefix%' match.
    ''' </summary>
    Private Shared ReadOnly Prefijo As String = "PFT" & Now.ToString("HHmmss")

    ''' <summary>
    ''' Searches the form and its nested children for the first control named "ToolStrip", then
    ''' clicks the item with the given name, so the item's own click handler runs. A missing strip
    ''' makes the (0) index throw.
    ''' </summary>
    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        CType(f.Controls.Find("ToolStrip", True)(0), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>A product of depot 1 with this stock and cost 50 / price 100.</summary>
    Private Shared Sub Producto(ByVal cod As String, ByVal stock As Double)
        ' The three parameters fill, in order, the code, the description "PRUEBA " plus the code,
        ' and the stock. Supplier, rubro, brand, IVA and depot are all fixed at 1, and cost 50 and
        ' price 100 are literals in the statement.
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_stock_act, prod_precos, prod_pre1) VALUES (?, ?, 1, 1, 1, 1, 1, ?, 50, 100)", cod, "PRUEBA " & cod, stock)
    End Sub

    ''' <summary>
    ''' Runs at the start of each stock or import test to remove rows left by an earlier run with
    ''' the same prefix. It runs again in each Finally block.
    ''' </summary>
    Private Shared Sub Borro()
        ' productos is last in the list, so each dependent table is cleared before the product
        ' rows themselves.
        For Each t In {"productos_hist", "productos_prehis", "productos_att", "proveedores_listas", "productos"}
            Valor("DELETE FROM " & t & " WHERE prod_id LIKE ?", Prefijo & "%")
        Next
        Valor("DELETE FROM control_stock_man_det WHERE prod_id LIKE ?", Prefijo & "%")
        ' After the detail rows are gone, this removes every control header that has no detail
        ' left. That covers this run's headers, and also any other header without details.
        Valor("DELETE FROM control_stock_man WHERE control_id NOT IN (SELECT control_id FROM control_stock_man_det)")
    End Sub

    Private Shared Function Stock(ByVal cod As String) As Double
        ' Reads only the depot 1 row, which is the one Producto inserts.
        Return CDbl(Valor("SELECT prod_stock_act FROM productos WHERE prod_id = ? AND vps_id = 1", cod))
    End Function

    ''' <summary>
    ''' Each column is added with only a name, so it holds strings. Each array in filas becomes one
    ''' row, filled by position. An "" cell stays an empty string, not DBNull.
    ''' </summary>
    Private Shared Function Hoja(ByVal columnas As String(), ByVal ParamArray filas As Object()()) As DataTable
        Dim dt As New DataTable
        For Each c In columnas
            dt.Columns.Add(c)
        Next
        For Each f In filas
            dt.Rows.Add(f)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub El_control_manual_deja_lo_contado_con_su_historial()
        EnUI(Sub()
                 IngresoAdministrador()
                 Borro()
                 Producto(Prefijo & "A", 10) : Producto(Prefijo & "B", 20)
                 Try
                     Abrir("menuControlManualStock_Click")
                     ' OfType also yields forms derived from this type. The exact-type check keeps
                     ' only this form's own instance.
                     Dim f = Application.OpenForms.OfType(Of Productos_STOCK_CONTROL_MANUAL)().Single(Function(x) x.GetType() Is GetType(Productos_STOCK_CONTROL_MANUAL))
                     f.tbus.Text = Prefijo
                     f.bBuscar.PerformClick()
                     ' The prefix search finds the two products inserted above.
                     Assert.Equal(2, f.grilla.RowCount)
                     ' Product A is counted at 7 against a stock of 10, a difference of -3.
                     ' Product B is counted at 25 against 20, a difference of +5.
                     f.grilla("Contado", 0).Value = 7
                     f.grilla("Contado", 1).Value = 25
                     ' Both answers are set up before the save click. The first prompt gets Yes
                     ' and the second takes the default answer.
                     ResponderMensaje(DialogResult.Yes)
                     ResponderMensaje()
                     Clic(f, "menuGuardar")
                     Clic(f, "menuSalir")

                     Assert.Equal(7.0, Stock(Prefijo & "A"))
                     Assert.Equal(25.0, Stock(Prefijo & "B"))
                     ' Borro removed every earlier detail row with this prefix, so the highest
                     ' control_id left belongs to the control just saved.
                     Dim control = CInt(Valor("SELECT MAX(control_id) FROM control_stock_man_det WHERE prod_id LIKE ?", Prefijo & "%"))
                     ' prod_dif is the count minus the previous stock: 7 - 10 = -3.
                     Assert.Equal(-3.0, CDbl(Valor("SELECT prod_dif FROM control_stock_man_det WHERE control_id = ? AND prod_id = ?", control, Prefijo & "A")))
                     ' The save writes one history row per counted product, tagged "Control Manual
                     ' de Stock Nro " followed by the control id.
                     Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_hist WHERE prod_id LIKE ? AND forma_act = ?", Prefijo & "%", "Control Manual de Stock Nro " & control)))
                     ' stock_ant keeps the stock before the count, 20, not the counted 25.
                     Assert.Equal(20.0, CDbl(Valor("SELECT stock_ant FROM productos_hist WHERE prod_id = ?", Prefijo & "B")))
                 Finally
                     Borro()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub El_control_con_lectora_suma_una_unidad_por_lectura()
        EnUI(Sub()
                 IngresoAdministrador()
                 Borro()
                 Producto(Prefijo & "C", 5)
                 Try
                     ' This form is opened by clicking the main window's menu item directly rather
                     ' than through Abrir.
                     Central.ControlManualDeStockConLectoraToolStripMenuItem.PerformClick()
                     Dim f = Application.OpenForms.OfType(Of Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO)().Single()
                     ' Simulates one scanner read. It sets the code, then calls the protected
                     ' Control.OnKeyDown through reflection with Enter, as a key press in the box
                     ' would.
                     Dim leo = Sub(cod As String)
                                   f.tcodigo.Text = cod
                                   GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.tcodigo, New Object() {New KeyEventArgs(Keys.Enter)})
                               End Sub
                     ' The same code is read three times. The grid keeps one row for it, with a
                     ' count of 3.
                     leo(Prefijo & "C") : leo(Prefijo & "C") : leo(Prefijo & "C")
                     ' This answer is in place before the unknown code is read; that read shows
                     ' the message checked below.
                     ResponderMensaje()
                     leo(Prefijo & "X")
                     Assert.StartsWith("El codigo " & Prefijo & "X no corresponde", Mensajes(0))
                     ' The unknown code adds no row, and the repeated reads of C also add none.
                     Assert.Equal(1, f.grilla.RowCount)
                     ResponderMensaje(DialogResult.Yes)
                     ResponderMensaje()
                     Clic(f, "menuGuardar")
                     Clic(f, "menuSalir")

                     ' The count replaces the stock. Three reads give 3, replacing the starting 5.
                     Assert.Equal(3.0, Stock(Prefijo & "C"))
                     Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_hist WHERE prod_id = ? AND stock_ant = 5 AND stock_nue = 3", Prefijo & "C")))
                 Finally
                     Borro()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub La_importacion_parcial_cambia_precios_y_stock_de_productos_existentes()
        EnUI(Sub()
                 IngresoAdministrador()
                 Borro()
                 Producto(Prefijo & "P", 10)
                 Dim errores As String = ""
                 Try
                     ' The steps are posted with BeginInvoke, so they run from the form's message
                     ' loop once it is up. The form itself is opened only later, by the Abrir call
                     ' below.
                     Responder(Of Productos_IMPORT_PARCIAL)(Sub(f) f.BeginInvoke(Sub()
                         ' Row P exists: it sets cost 60, Lista2 130 and stock 4, and leaves
                         ' Lista1 empty. Row NO has no product, so it is the one error the control
                         ' counts.
                         f.MuestroHoja(Hoja({"Codigo", "P.Costo", "Lista1", "Lista2", "Lista3", "Lista4", "Lista5", "Stock"},
                                            {Prefijo & "P", "60", "", "130", "", "", "", "4"},
                                            {Prefijo & "NO", "60", "", "", "", "", "", "4"}))
                         ' In this mode the sheet stock is added to the current stock: 10 + 4 =
                         ' 14.
                         f.cstock.Text = "Sumar al Stock"
                         Clic(f, "MenuControl")
                         ' The error label is copied here because the form is closed by the end of
                         ' these steps.
                         errores = f.lcanerr.Text
                         Clic(f, "MenuImportar")
                         Clic(f, "menuSalir")
                     End Sub))
                     ' This answers the completion message of the import, which is checked as
                     ' Mensajes(0).
                     ResponderMensaje()
                     Abrir("menuImportarProductosParcial_Click_1")

                     Assert.Equal("Registros con Error: 1", errores)
                     Assert.Equal("La importacion fue efectuada correctamente; se importaron 1 items.", Mensajes(0))
                     ' Cost 60 replaces 50. pre1 keeps its 100 because Lista1 was empty, and pre2
                     ' takes 130.
                     Assert.Equal({60.0, 100.0, 130.0}, {CDbl(Valor("SELECT prod_precos FROM productos WHERE prod_id = ?", Prefijo & "P")),
                                                         CDbl(Valor("SELECT prod_pre1 FROM productos WHERE prod_id = ?", Prefijo & "P")),
                                                         CDbl(Valor("SELECT prod_pre2 FROM productos WHERE prod_id = ?", Prefijo & "P"))})
                     Assert.Equal(14.0, Stock(Prefijo & "P"))
                     ' The added stock is recorded in history as 10 to 14.
                     Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_hist WHERE prod_id = ? AND stock_ant = 10 AND stock_nue = 14", Prefijo & "P")))
                     ' The partial import only updates products that exist, so row NO creates
                     ' nothing.
                     Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", Prefijo & "NO")))
                 Finally
                     Borro()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub La_importacion_de_atributos_da_de_alta_la_combinacion_con_su_stock()
        Dim att = "ATT " & Prefijo
        EnUI(Sub()
                 IngresoAdministrador()
                 Borro()
                 Producto(Prefijo & "T", 0)
                 ' The first sheet row names this attribute. The second row names "NO EXISTE",
                 ' which has no attribute row, and only the first row is imported.
                 Valor("INSERT INTO atributos (att_desc, vps_id) VALUES (?, 1)", att)
                 Try
                     Responder(Of Productos_IMPORT_ATRIBUTOS)(Sub(f) f.BeginInvoke(Sub()
                         f.MuestroHoja(Hoja({"Codigo", "Atributo1", "Descrip1", "Atributo2", "Descrip2", "Stock"},
                                            {Prefijo & "T", att, "XL", "", "", "4"},
                                            {Prefijo & "T", "NO EXISTE", "XL", "", "", "4"}))
                         Clic(f, "MenuControl")
                         Clic(f, "MenuImportar")
                         Clic(f, "menuSalir")
                     End Sub))
                     ResponderMensaje()
                     Abrir("ImportarAtributosDeProductosToolStripMenuItem_Click")

                     Assert.Equal("La importacion fue efectuada correctamente; se importaron 1 items.", Mensajes(0))
                     ' The combination is stored with the attribute name, the detail "XL" and its
                     ' own stock of 4.
                     Assert.Equal(4.0, CDbl(Valor("SELECT stock FROM productos_att WHERE prod_id = ? AND att1 = ? AND att1_desc = 'XL'", Prefijo & "T", att)))
                     ' The product's stock moves from 0 to 4, matching the stock of the new
                     ' combination.
                     Assert.Equal(4.0, Stock(Prefijo & "T"))
                 Finally
                     Valor("DELETE FROM atributos WHERE att_desc = ?", att)
                     Borro()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub La_importacion_completa_da_de_alta_el_producto_con_su_rubro_y_su_proveedor()
        Dim rubro = "RUBRO " & Prefijo
        EnUI(Sub()
                 IngresoAdministrador()
                 Borro()
                 Try
                     ' This form is found in OpenForms right after Abrir returns, so it is driven
                     ' directly without Responder.
                     Abrir("ImportacionCompletaToolStripMenuItem_Click")
                     Dim f = Application.OpenForms.OfType(Of Productos_IMPORT_COMPLETE)().Single()
                     ' Row N is a new product whose rubro does not exist yet, with supplier
                     ' "Proveedor General". Row M has cost 200 above its price of 120.
                     f.MuestroHoja(Hoja({"Codigo", "Descripcion", "P.Costo", "Lista1", "Lista2", "Lista3", "Lista4", "Lista5", "Stock", "Stock Critico", "IVA", "Rubro", "Proveedor", "Marca", "Cod.Alternativo"},
                                        {Prefijo & "N", "Nuevo Importado", "80", "120", "", "", "", "", "9", "2", "10.5", rubro, "Proveedor General", "", ""},
                                        {Prefijo & "M", "Costo Mayor", "200", "120", "", "", "", "", "9", "", "", "", "", "", ""}))
                     Clic(f, "MenuControl")
                     ' Row M, with cost above price, is the only error.
                     Assert.Equal("Registros con Error: 1", f.lcanerr.Text)
                     ResponderMensaje()
                     Clic(f, "MenuImportar")
                     Clic(f, "menuSalir")

                     Assert.Equal("La importacion fue efectuada correctamente; se importaron 1 items.", Mensajes(0))
                     ' The import creates the rubro from its description and links the new product
                     ' to it.
                     Assert.Equal(rubro, CStr(Valor("SELECT r.descrip FROM productos p JOIN rubros r ON r.id = p.rubro_id WHERE p.prod_id = ?", Prefijo & "N")))
                     ' Lista5 was empty, yet pre5 ends as 120, the Lista1 value. The stock critico
                     ' of 2 is kept.
                     Assert.Equal({120.0, 120.0, 2.0}, {CDbl(Valor("SELECT prod_pre1 FROM productos WHERE prod_id = ?", Prefijo & "N")),
                                                        CDbl(Valor("SELECT prod_pre5 FROM productos WHERE prod_id = ?", Prefijo & "N")),
                                                        CDbl(Valor("SELECT prod_stock_cri FROM productos WHERE prod_id = ?", Prefijo & "N"))})
                     Assert.Equal(10.5, CDbl(Valor("SELECT i.valor FROM productos p JOIN iva_tipo i ON i.id = p.iva_id WHERE p.prod_id = ?", Prefijo & "N")))
                     ' The cost of 80 is stored as the price in the supplier list of prov_id 1,
                     ' the supplier this row named.
                     Assert.Equal(80.0, CDbl(Valor("SELECT precio FROM proveedores_listas WHERE prod_id = ? AND prov_id = 1", Prefijo & "N")))
                     Assert.Equal(9.0, Stock(Prefijo & "N"))
                     Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_hist WHERE prod_id = ? AND stock_nue = 9", Prefijo & "N")))
                     Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", Prefijo & "M")))
                 Finally
                     Borro()
                     ' The rubro is deleted after Borro, once the product that points to it is
                     ' gone.
                     Valor("DELETE FROM rubros WHERE descrip = ?", rubro)
                 End Try
             End Sub)
    End Sub

    ''' <summary>A detail record of the collector's file (see Pagos_IMPORT_PAGOFACIL).</summary>
    Private Shared Function Registro(ByVal identclie As String, ByVal centavos As Integer, ByVal terminal As String, ByVal secuencia As String, ByVal barras As String) As String
        ' Builds a fixed-width line: record type "D", two fixed 8-character fields, the client id
        ' padded to 21, "ARS", the amount in cents zero-padded to 11 digits, the terminal, another
        ' 8-character field, "1530", the sequence and the barcode padded to 54. For example,
        ' 150050 cents becomes "00000150050", which is 1500,50.
        Return "D" & "20260105" & "20260105" & identclie.PadRight(21) & "ARS" & centavos.ToString("00000000000") & terminal & "20260104" & "1530" & secuencia & barras.PadRight(54)
    End Function

    <Fact>
    Public Sub Un_archivo_de_pagos_se_importa_una_sola_vez()
        ' The terminal comes from the time of day. The file name, the queries on import_rapipago
        ' and the cleanup all use it as the key for this run's rows.
        Dim terminal = Now.ToString("HHmmss")
        Dim archivo = Path.Combine(Path.GetTempPath(), "pagos_" & terminal & ".txt")
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO clientes (clie_nombres, ent_id) VALUES ('PRUEBA PAGO BARRAS', 1), ('PRUEBA PAGO NUMERO', 1)")
                 ' For a multi-row INSERT, MySQL's LAST_INSERT_ID returns the id of the first row.
                 ' c2 = c1 + 1 relies on the two ids being consecutive.
                 Dim c1 = CInt(Valor("SELECT LAST_INSERT_ID()")) : Dim c2 = c1 + 1
                 ' Only the first client gets a payment code. The first record carries that code
                 ' as its barcode with an empty client id, while the second carries client number
                 ' c2 and no barcode.
                 Valor("UPDATE clientes SET clie_cod_pago_cod = ? WHERE clie_id = ?", mod_rapipago.GeneroCodigoBarras(c1), c1)
                 ' The file holds a header, the two detail records and a trailer giving the count
                 ' as 2.
                 File.WriteAllLines(archivo, {"H" & "20260105", Registro("", 150050, terminal, "0001", mod_rapipago.GeneroCodigoBarras(c1)),
                                              Registro(c2.ToString, 20000, terminal, "0002", ""), "T" & "0000000002"})
                 Try
                     Abrir("mimp_pagofacil_CONF_Click_1")
                     Dim f = Application.OpenForms.OfType(Of Pagos_IMPORT_PAGOFACIL)().Single()
                     f.Cargar(archivo)
                     ' The total is 1500,50 + 200,00 = 1700,50, written with a decimal comma.
                     Assert.Equal("Pagos a Importar: 2 | Importe: 1700,50", f.ltotal.Text)
                     ResponderMensaje()
                     Clic(f, "MenuImportar")
                     ' Loading the same file again imports nothing: the second message reports 0
                     ' pagos, and import_rapipago still holds 2 rows for this terminal.
                     f.Cargar(archivo)
                     ResponderMensaje()
                     Clic(f, "MenuImportar")
                     Clic(f, "menuSalir")

                     Assert.Equal({"Se importaron 2 pagos por un total de 1700,50", "Se importaron 0 pagos por un total de 0,00"}, Mensajes.ToArray())
                     Assert.Equal(2, CInt(Valor("SELECT count(*) FROM import_rapipago WHERE terminal = ?", terminal)))
                     ' Each client's PAGO movements add up to its single payment, so the second
                     ' load created no second movement.
                     Assert.Equal(1500.5, CDbl(Valor("SELECT SUM(monto) FROM cuenta_corriente WHERE cliente_id = ? AND operacion = 'PAGO'", c1)))
                     Assert.Equal(200.0, CDbl(Valor("SELECT SUM(monto) FROM cuenta_corriente WHERE cliente_id = ? AND operacion = 'PAGO'", c2)))
                     ' The barcode record carries no client id, yet it is stored under the name of
                     ' the client the barcode was generated for.
                     Assert.Equal("PRUEBA PAGO BARRAS", CStr(Valor("SELECT cliente FROM import_rapipago WHERE terminal = ? AND secterm = '0001'", terminal)))
                 Finally
                     ' Cleanup uses the terminal and the two client ids. The client rows are
                     ' deleted last, after their payments and movements.
                     Valor("DELETE FROM import_rapipago WHERE terminal = ?", terminal)
                     Valor("DELETE FROM cuenta_corriente WHERE cliente_id IN (?, ?)", c1, c2)
                     Valor("DELETE FROM clientes WHERE clie_id IN (?, ?)", c1, c2)
                     File.Delete(archivo)
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub La_lista_de_pagos_importados_filtra_por_cliente()
        Dim cliente = "PRUEBA LISTA " & Prefijo
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The two rows share terminal 'LISTA' and have amounts 300 and 50. Only the first
                 ' has the test's client name.
                 Valor("INSERT INTO import_rapipago (cod, fecproc, feccrea, identclie, cliente, moneda, importe, terminal, fecpay, hspay, secterm, barcode, reg_det_completo) " &
                       "VALUES ('D', CURDATE(), CURDATE(), '7', ?, 'ARS', 300, 'LISTA', CURDATE(), '10:00', '0001', '', ''), ('D', CURDATE(), CURDATE(), '8', 'OTRO', 'ARS', 50, 'LISTA', CURDATE(), '11:00', '0002', '', '')", cliente)
                 Try
                     Abrir("mListPagosImportadosPAGOFACIL_Click")
                     Dim f = Application.OpenForms.OfType(Of PAGOS_IMORT_LIST_RAPIPAGO)().Single()
                     f.tcli.Text = cliente
                     ' This search runs with the client filter typed above.
                     Clic(f, "menuNuevo")
                     Assert.Equal(1, f.grilla.RowCount)
                     ' Only the 300 row matches the client, so the count is 1 and the total is
                     ' 300,00.
                     Assert.Equal("Cantidad de Pagos: 1 | Total: 300,00", f.lcant.Text)
                     Clic(f, "menuSalir")
                 Finally
                     Valor("DELETE FROM import_rapipago WHERE terminal = 'LISTA'")
                 End Try
             End Sub)
    End Sub
End Class

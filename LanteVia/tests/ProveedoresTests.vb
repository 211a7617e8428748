Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The supplier, rental and delivery forms, each opened the way the program opens it: the purchase
''' taxes dialog, the partial payment of a purchase, the daily orders summary, the orders list, and
''' the rentals and deliveries lists and management.
''' </summary>
Public Class ProveedoresTests
    ''' <summary>
    ''' Appends the clock down to milliseconds so each call gives a fresh name, e.g. "Prov Pago" at
    ''' 14:30:05.123 becomes "Prov Pago 143005123". Tests can then find their own rows in a shared
    ''' database without clashing with earlier runs.
    ''' </summary>
    Private Shared Function Nombre(ByVal prefijo As String) As String
        Return prefijo & " " & Now.ToString("HHmmssfff")
    End Function

    ''' <summary>A document of the type with one line of the product and its customer; returns its fact_id.</summary>
    Private Shared Function Documento(ByVal tipo As String, ByVal cliente As String, ByVal producto As String) As Integer
        ' Fills the rental fields too: pickup today, return three days later, guarantee 500 and
        ' deposit 100. The total of 300 and the 2 items match the single detail line below, 2 ×
        ' 150.
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_items, fact_estado, fact_tipo, fact_talonario, " &
                           "fecha_retiro, fecha_devolucion, alq_garantia, alq_senia) VALUES (1, NOW(), 300, 300, 2, 'Pendiente', ?, 7, CURDATE(), CURDATE() + INTERVAL 3 DAY, 500, 100)", tipo)
        ' The customer is stored by name only, with clie_id 0, so screens and reports must show
        ' the name given here.
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, ?)", fact, cliente)
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, ?, ?, 2, 150)", fact, producto, producto & " desc")
        Return fact
    End Function

    ''' <summary>Picks the grid row whose first column holds the value.</summary>
    Private Shared Sub ElijoFila(ByVal grilla As DataGridView, ByVal valor As Object)
        ' Both sides go through CStr, so an Integer id matches the cell whatever its stored type.
        ' First throws when no row matches, which fails the test right here.
        Dim fila = grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = CStr(valor))
        ' Setting CurrentCell also moves CurrentRow, which the menu actions that follow work on.
        grilla.CurrentCell = fila.Cells(0)
    End Sub

    ''' <summary>
    ''' Queues an answer to the next password confirmation with the admin key. It must run before
    ''' the click that asks for it.
    ''' </summary>
    Private Shared Sub Clave()
        Responder(Of Password_CONF)(Sub(f)
                                        f.tclave.Text = "admin"
                                        f.menuAplicar.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub La_compra_se_guarda_con_los_impuestos_editados()
        ' Built from the clock to hundredths of a second; the same number finds the saved purchase
        ' in the query after the UI run.
        Dim factura = "0001-" & Now.ToString("HHmmssff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Abrir("ComprasToolStripMenuItem_Click")
                 Dim compra = LanteVia.My.MyProject.Forms.Proveedores_COMPRAS
                 ' FindStringExact gives -1 when the supplier is missing, which leaves nothing
                 ' selected. The final check expects prov_id 1 for this supplier.
                 compra.cprov.SelectedIndex = compra.cprov.FindStringExact("Proveedor General")
                 compra.tfac.Text = factura
                 compra.ttot.Text = "1000"
                 ' BeginInvoke runs the edits once the dialog's message loop is running. The first
                 ' Apply has only 700 + 147 = 847 against a total of 1000, so it raises the
                 ' mismatch message checked below. The second adds 100 + 10,5 + 42,5 and reaches
                 ' exactly 1000. Amounts use a decimal comma, as the stored 10.5 and 42.5 confirm.
                 Responder(Of Proveedores_COMPRAS_IMP)(Sub(f) f.BeginInvoke(Sub()
                     f.tneto21.Text = "700"
                     f.tiva21.Text = "147"
                     f.menuAplicar.PerformClick()
                     f.tneto10.Text = "100"
                     f.tiva10.Text = "10,5"
                     f.tperiibb.Text = "42,5"
                     f.menuAplicar.PerformClick()
                 End Sub))
                 ' Acknowledges that first mismatch message, which must be queued before the
                 ' button opens the dialog.
                 ResponderMensaje()
                 compra.bDatosAdicionales.PerformClick()
                 ' Disposing the My.Forms default instance makes the next access build a new taxes
                 ' form, not reuse this one.
                 LanteVia.My.MyProject.Forms.Proveedores_COMPRAS_IMP.Dispose()
                 Assert.Contains("no coincide", Mensajes(0))

                 ' Answers are queued in the order the save shows its messages: Yes to the
                 ' question, then OK to the notice.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 compra.menuGuardar.PerformClick()
                 compra.Close()
             End Sub)
        Dim adaptador = New OdbcDataAdapter("SELECT prov_id, iva21, neto21, iva10, neto10, periibb, compra_monto_fact FROM compras WHERE compra_fact = '" & factura & "'", class_ConexionODBC.CONN_STRING)
        Dim t As New DataTable
        adaptador.Fill(t)
        ' Every column is converted to Double, so integer and decimal column types compare equally
        ' against the expected values.
        Assert.Equal(New Object() {1.0, 147.0, 700.0, 10.5, 100.0, 42.5, 1000.0}, t.Rows(0).ItemArray.Select(Function(v) CObj(CDbl(v))).ToArray())
    End Sub

    <Fact>
    Public Sub El_pago_parcial_baja_la_deuda_y_no_se_acepta_uno_mayor_que_lo_adeudado()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Sets up a supplier with one purchase of 1000 and a matching DEUDA entry, so the
                 ' balance starts at -1000.
                 Dim prov = Ejecuto("INSERT INTO proveedores (prov_razsoc, prov_habilitado, ent_id) VALUES (?, 'SI', 1)", Nombre("Prov Pago"))
                 Dim compra = Ejecuto("INSERT INTO compras (prov_id, compra_fecha, compra_fact, compra_monto_fact, fact_tipo, ent_id) VALUES (?, NOW(), '0001-00000001', 1000, 'A', 1)", prov)
                 Valor("INSERT INTO cuenta_corriente_prov (operacion, monto, prov_id, compra_id, fecha, ent_id) VALUES ('DEUDA', 1000, ?, ?, NOW(), 1)", prov, compra)

                 ' As Proveedores_BUS opens a supplier; the purchases tab fills the grid.
                 Dim abm As New Proveedores_ABM
                 abm.Show()
                 abm.RecuperoDatosProveedor(prov)
                 abm.Tab.SelectedTab = abm.tab_his_comp
                 ' Picks the purchase row and queues the partial payment dialog with the amount.
                 ' It must run before the menu click that opens the dialog.
                 Dim pago = Sub(monto As String)
                                ElijoFila(abm.grilla_compras, compra)
                                Responder(Of Proveedores_PAGO_PARCIAL)(Sub(f)
                                                                           f.tmonto.Text = monto
                                                                           f.menuAplicar.PerformClick()
                                                                       End Sub)
                            End Sub

                 ' 1000 − 400 leaves 600. Column 6 of the row shows that remainder, and the
                 ' balance label shows it as -600.
                 pago("400")
                 Clave()
                 ResponderMensaje()
                 abm.PagoParcialDeFacturaToolStripMenuItem.PerformClick()
                 Assert.Equal(600.0, CDbl(abm.grilla_compras.Item(6, abm.grilla_compras.CurrentRow.Index).Value))
                 Assert.Equal("Saldo $-600", abm.lsaldo.Text)

                 ' 700 exceeds the 600 still owed. No password answer is queued, and the only
                 ' message expected is the rejection.
                 pago("700")
                 ResponderMensaje()
                 abm.PagoParcialDeFacturaToolStripMenuItem.PerformClick()
                 Assert.Equal("El pago parcial no puede ser mayor al adeudado.", Mensajes.Last())

                 ' A partial or total payment whose last insert fails leaves no part of it.
                 Valor("CREATE TRIGGER prueba_falla_fp BEFORE INSERT ON cuenta_corriente_prov_fp FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'falla fp'")
                 ' Finally drops the trigger even when an assert fails. Otherwise it would keep
                 ' breaking payments in later tests on the same database.
                 Try
                     pago("300")
                     Clave()
                     ResponderMensaje()
                     abm.PagoParcialDeFacturaToolStripMenuItem.PerformClick()
                     Assert.Contains("falla fp", Mensajes.Last())
                     ' Picks the purchase again so the total payment acts on the same row.
                     ElijoFila(abm.grilla_compras, compra)
                     Clave()
                     ResponderMensaje()
                     abm.PagoTotalDeFacturaToolStripMenuItem.PerformClick()
                     Assert.Contains("falla fp", Mensajes.Last())
                 Finally
                     Valor("DROP TRIGGER prueba_falla_fp")
                 End Try
                 ' Only the 400 payment remains as PAGO; neither failed attempt left a row.
                 Assert.Equal(1, CInt(Valor("SELECT count(*) FROM cuenta_corriente_prov WHERE prov_id = ? AND operacion = 'PAGO'", prov)))
                 abm.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_resumen_diario_muestra_los_pedidos_del_dia_elegido()
        Dim producto = Nombre("Pedido Resumen")
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The order is dated now, and the summary dialog is applied without changing its
                 ' date. The order appears only if the dialog's default day is today.
                 Dim ped = Ejecuto("INSERT INTO pedidos (prov_id, ped_fecha, ped_cant_items, ped_monto) VALUES (1, NOW(), 1, 80)")
                 Valor("INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo, prod_stock_act, prod_stock_ped, prov_primario, prod_total_costo) VALUES (?, 'ART01', ?, 8, 0, 10, 'SI', 80)", ped, producto)
                 Dim lista = LanteVia.My.MyProject.Forms.Proveedores_COMPRAS_LIST
                 lista.Show()
                 Responder(Of Proveedores_Resumen_Diario)(Sub(f) f.menuAplicar.PerformClick())
                 lista.boton_Resumen_diario.PerformClick()
                 ' The viewer's Text starts with the report file and holds its content, so
                 ' assertions read the rendered report from it.
                 Dim texto = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                 Assert.StartsWith("rep_prov_ped_resumen.rpt", texto)
                 Assert.Contains("#0: Resumen de Pedido del dia ", texto)
                 Assert.Contains(producto, texto)
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
                 lista.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_listado_de_pedidos_imprime_el_pedido_elegido()
        Dim producto = Nombre("Pedido Lista")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim ped = Ejecuto("INSERT INTO pedidos (prov_id, ped_fecha, ped_cant_items, ped_monto) VALUES (1, NOW(), 1, 80)")
                 Valor("INSERT INTO pedidos_det (ped_id, prod_id, prod_descrip, prod_costo, prod_stock_act, prod_stock_ped, prov_primario, prod_total_costo) VALUES (?, 'ART01', ?, 8, 0, 10, 'SI', 80)", ped, producto)
                 Abrir("ListadoDePedidosToolStripMenuItem_Click")
                 Dim lista = LanteVia.My.MyProject.Forms.Proveedores_PED_LIST
                 ' The grid row id is the pedido id returned by the insert, and printing uses that
                 ' selected row.
                 ElijoFila(lista.grilla, ped)
                 lista.menuImprimir.PerformClick()
                 Dim texto = LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
                 Assert.StartsWith("rep_prov_ped.rpt", texto)
                 Assert.Contains(producto, texto)
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
                 lista.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_listado_de_alquileres_abre_el_alquiler_y_lo_reimprime()
        Dim cliente = Nombre("Cliente Alquiler")
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Rentals and deliveries share the factura table and differ only by fact_tipo.
                 Dim fact = Documento("ALQUILER", cliente, "ART01")
                 Abrir("SubMenu_Alquileres_Listado_Click")
                 Dim lista = LanteVia.My.MyProject.Forms.ALQUILER_LIST
                 ElijoFila(lista.grilla, fact)
                 lista.menuVer.PerformClick()
                 Dim gestion = LanteVia.My.MyProject.Forms.ALQUILER_GESTION
                 Assert.Contains(cliente, gestion.ldatos.Text)
                 gestion.menuImprimir.PerformClick()
                 ' LastPrinted starts with the report file name followed by its content. This lets
                 ' the original and the duplicate be told apart by file.
                 Assert.StartsWith("imp_ALQUILER_v2.rpt", ReportDocument.LastPrinted)
                 Assert.Contains(cliente, ReportDocument.LastPrinted)
                 gestion.menuDuplicado.PerformClick()
                 Assert.StartsWith("imp_ALQUILER_DUP_v2.rpt", ReportDocument.LastPrinted)
                 ' The print and the duplicate each add one history row starting with "Impresion
                 ' de Alquiler", giving 2.
                 Assert.Equal(2, CInt(Valor("SELECT count(*) FROM factura_hist WHERE fact_id = ? AND hst_accion LIKE 'Impresion de Alquiler%'", fact)))
                 gestion.Close()
                 lista.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_devolucion_de_un_alquiler_deja_disponibles_sus_productos()
        Dim producto = Nombre("ALQ")
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The product starts as SEÑADO and belongs to the logged-in VPS, so the return
                 ' must move it to DISPONIBLE.
                 Valor("INSERT INTO productos (prod_id, prod_descrip, vps_id, prod_estado) VALUES (?, ?, ?, 'SEÑADO')", producto, producto, vclass_login.VPS_ID)
                 Dim fact = Documento("ALQUILER", "Cliente Devolucion", producto)
                 Abrir("GestionDeAlquileresToolStripMenuItem_Click")
                 Dim gestion = LanteVia.My.MyProject.Forms.ALQUILER_GESTION
                 gestion.tnro.Text = fact.ToString
                 gestion.menuBuscar.PerformClick()
                 ' Yes confirms the return, then OK acknowledges the result; both must be queued
                 ' before the click.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 gestion.menuDevolucion.PerformClick()
                 Assert.Equal("Finalizado", gestion.lest.Text)
                 gestion.Close()
                 Assert.Equal("DISPONIBLE", Valor("SELECT prod_estado FROM productos WHERE prod_id = ?", producto))
                 Assert.Equal("Finalizado", Valor("SELECT fact_estado FROM factura WHERE fact_id = ?", fact))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_listado_de_entregas_abre_la_entrega_y_la_reimprime()
        Dim destino = Nombre("Destino Entrega")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim fact = Documento("ENTREGA", destino, "ART01")
                 Abrir("InformeDeEntregasToolStripMenuItem_Click")
                 Dim lista = LanteVia.My.MyProject.Forms.ENTREGAS_LIST
                 ElijoFila(lista.grilla, fact)
                 lista.menuVer.PerformClick()
                 Dim gestion = LanteVia.My.MyProject.Forms.ENTREGAS_GESTION
                 gestion.menuImprimir.PerformClick()
                 Assert.Contains(destino, ReportDocument.LastPrinted)
                 Assert.Contains("ART01 desc", ReportDocument.LastPrinted)
                 ' The history text must match exactly, so one print gives exactly one row.
                 Assert.Equal(1, CInt(Valor("SELECT count(*) FROM factura_hist WHERE fact_id = ? AND hst_accion = 'Impresion de Entrega | Imp'", fact)))
                 gestion.Close()
                 lista.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Salir_con_cambios_respondiendo_No_deja_abierto_el_proveedor()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim prov = Ejecuto("INSERT INTO proveedores (prov_razsoc, prov_habilitado, ent_id) VALUES (?, 'SI', 1)", Nombre("Prov Salir"))
                 Dim abm As New Proveedores_ABM
                 abm.Show()
                 abm.RecuperoDatosProveedor(prov)
                 ' Changing the name gives the form unsaved changes, so leaving it asks first.
                 abm.traz.Text = Nombre("Prov Salir B")
                 ' Answering No keeps the form open, so it is not disposed; a Yes on the second
                 ' try closes and disposes it.
                 ResponderMensaje(DialogResult.No)
                 abm.menuSalir.PerformClick()
                 Assert.False(abm.IsDisposed)
                 ResponderMensaje(DialogResult.Yes)
                 abm.menuSalir.PerformClick()
                 Assert.True(abm.IsDisposed)
             End Sub)
    End Sub
End Class

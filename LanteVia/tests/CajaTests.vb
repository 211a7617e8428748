Imports System.Reflection

''' <summary>
''' The cash register forms with cash control on (UNICA) and the restaurant forms, each opened through the
''' menu, button or handler that opens it in the program; the rows they write and the report they hand on.
''' </summary>
Public Class CajaTests

    ''' <summary>
    ''' Calls an event handler by name through reflection, private ones included, with a Nothing
    ''' sender and empty args, as a menu click would. A misspelled name makes GetMethod return
    ''' Nothing and the Invoke call fails.
    ''' </summary>
    Private Shared Sub Abrir(ByVal f As Form, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
            .Invoke(f, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Cash control on and no register open; with an amount, one opened with it a second after the rows of
    ''' earlier tests (the close counts from the opening second on). Returns its caja_id.
    ''' </summary>
    Private Shared Function Caja(Optional ByVal apertura As Double = -1) As Integer
        IngresoAdministrador()
        ' UNICA switches on the cash control that the opening, movement and close menus check.
        Central.sys_control_caja = "UNICA"
        ' Closes every open register first, so the movement and close handlers see only the one
        ' this helper may open.
        Valor("UPDATE caja SET caja_estado = 'CERRADA' WHERE caja_estado = 'ABIERTA'")
        Dim id = 0
        If apertura >= 0 Then
            ' 1100 ms rather than 1000 makes sure a second boundary is crossed whatever the
            ' current millisecond is, so NOW() lands in a later second than the rows already
            ' present.
            Threading.Thread.Sleep(1100)
            ' ent_id 1 matches the entity used by the sales and movements the tests insert. The id
            ' returned by Ejecuto is the helper's result.
            id = Ejecuto("INSERT INTO caja (caja_estado, caja_fecha_apertura, caja_monto_apertura, caja_resp_apertura, ent_id) VALUES ('ABIERTA', NOW(), ?, 'admin', 1)", apertura)
        End If
        ' Runs after the UPDATE and INSERT, so it reads the register as the test has just left it.
        RecuperoConf_Caja()
        Return id
    End Function

    Private Shared Sub Venta(ByVal total As Double, ByVal formaPago As String)
        ' A 'PEDIDO (X)' invoice in state 'Inicial' with a Consumidor Final client row. The close
        ' test passes different formaPago values so that cash and card sales land in separate
        ' totals.
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_fpago, fact_estado, fact_tipo) VALUES (1, NOW(), ?, ?, 'Inicial', 'PEDIDO (X)')", total, formaPago)
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, 'Consumidor Final')", fact)
    End Sub

    Private Shared Function Informe() As String
        ' The tests read the viewer's Text, expecting it to start with the report name and to hold
        ' values separated by tabs.
        Return LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
    End Function

    <Fact>
    Public Sub La_apertura_abre_la_caja_con_su_monto()
        EnUI(Sub()
                 Caja()
                 ' The form is filled through BeginInvoke, so the fields are set and the save is
                 ' clicked from the message loop, once the form the handler opens is running.
                 Responder(Of Caja_Apertura)(Sub(f) f.BeginInvoke(Sub()
                                                                     f.tmonto.Text = "1500"
                                                                     f.menuGuardar.PerformClick()
                                                                 End Sub))
                 ResponderMensaje()
                 Abrir(Central, "AperturaCajaToolStripMenuItem_Click")

                 ' Besides the stored amount, the state and the two menu items checked below show
                 ' that Central took in the opening.
                 Assert.Equal(1500.0, CDbl(Valor("SELECT caja_monto_apertura FROM caja WHERE caja_estado = 'ABIERTA' AND ent_id = 1")))
                 Assert.Equal("ABIERTA", Central.caja_estado)
                 Assert.False(Central.SubMenuAperturaCaja.Enabled)
                 Assert.True(Central.SubMenuCierreCaja.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub Un_retiro_entra_en_la_caja_abierta()
        EnUI(Sub()
                 Caja(1000)
                 ' A time down to the millisecond makes the description unique, so the view query
                 ' finds only this test's row.
                 Dim detalle = "Retiro " & Now.ToString("HHmmssfff")
                 Responder(Of Ventas_MOVIM_CAJA)(Sub(f) f.BeginInvoke(Sub()
                                                                         f.ctipo.Text = "Retiro"
                                                                         f.tmonto.Text = "200"
                                                                         f.tdescrip.Text = detalle
                                                                         f.menuGuardar.PerformClick()
                                                                     End Sub))
                 ResponderMensaje()
                 Abrir(Central, "AltaDeMovimientoDeCajaToolStripMenuItem_Click")

                 ' The view lists a withdrawal under Tipo 'Retiros' with a negative amount, so 200
                 ' comes back as -200.
                 Assert.Equal(-200.0, CDbl(Valor("SELECT monto FROM view_movim_caja WHERE Tipo = 'Retiros' AND descripcion = ?", detalle)))
             End Sub)
    End Sub

    <Fact>
    Public Sub Con_la_caja_cerrada_no_se_carga_un_movimiento()
        EnUI(Sub()
                 Caja()
                 ' Both movement tables are counted together, so an equal count afterwards shows
                 ' that neither one got a row.
                 Dim antes = CInt(Valor("SELECT (SELECT count(*) FROM caja_ingresos) + (SELECT count(*) FROM caja_retiros)"))
                 ResponderMensaje()
                 Abrir(Central, "AltaDeMovimientoDeCajaToolStripMenuItem_Click")

                 ' Mensajes(0) is the first message shown, which here is the refusal, since no
                 ' register is open.
                 Assert.StartsWith("No se puede procesar el movimiento de caja", Mensajes(0))
                 Assert.Equal(antes, CInt(Valor("SELECT (SELECT count(*) FROM caja_ingresos) + (SELECT count(*) FROM caja_retiros)")))
             End Sub)
    End Sub

    <Fact>
    Public Sub El_cierre_guarda_los_totales_e_imprime_el_informe()
        EnUI(Sub()
                 Dim id = Caja(1000)
                 ' Opening 1000 plus movements in 300 and out 100, then one cash sale and one card
                 ' sale. These feed the totals checked below.
                 Valor("INSERT INTO caja_ingresos (ing_fecha, ing_descrip, ing_monto, usuario, caja, ent_id) VALUES (NOW(), 'Cambio', 300, 'admin', 'SI', 1)")
                 Valor("INSERT INTO caja_retiros (ret_fecha, ret_descrip, ret_monto, usuario, caja, ent_id) VALUES (NOW(), 'Banco', 100, 'admin', 'SI', 1)")
                 Venta(500, "EFECTIVO")
                 Venta(200, "TARJETA DE CREDITO")
                 ' Two message answers are lined up: the first is Yes, to confirm the close, and
                 ' the later one acknowledges the save.
                 ResponderMensaje(DialogResult.Yes)
                 Responder(Of Caja_Cierre)(Sub(f) f.BeginInvoke(Sub()
                                                                   ' treal is the counted cash, set 10 below the 1700
                                                                   ' that is expected.
                                                                   f.treal.Text = "1690"
                                                                   f.menuGuardar.PerformClick()
                                                               End Sub))
                 ResponderMensaje()
                 Abrir(Central, "CierreDeCajaToolStripMenuItem_Click")

                 Dim r = Valor("SELECT concat_ws('|', caja_estado, caja_ingresos, caja_retiros, caja_efectivo, caja_tarjeta, caja_cant_ventas, caja_cant_tarjcred, caja_monto_cierre, caja_total_real, caja_diferencia, caja_resp_cierre) FROM caja WHERE caja_id = ?", id)
                 ' Expected cash 1000 + 300 − 100 + 500 = 1700, with the 200 card sale kept apart
                 ' in caja_tarjeta. Counted 1690 gives a difference of 1690 − 1700 = −10. There
                 ' are 2 sales, 1 of them by credit card.
                 Assert.Equal("CERRADA|300|100|500|200|2|1|1700|1690|-10|admin", r)
                 Assert.Equal("CERRADA", Central.caja_estado)
                 Assert.True(Central.SubMenuAperturaCaja.Enabled)
                 Assert.StartsWith("rep_caja", Informe())
                 ' The tabs on both sides make 1690 match as a whole field and not as part of
                 ' another number.
                 Assert.Contains(vbTab & "1690" & vbTab, Informe())
                 ' Closing the viewer lets the next test's Informe read a freshly opened report.
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_cierre_temporal_imprime_los_totales_sin_cerrar()
        EnUI(Sub()
                 Dim id = Caja(400)
                 Valor("INSERT INTO caja_ingresos (ing_fecha, ing_descrip, ing_monto, usuario, caja, ent_id) VALUES (NOW(), 'Cambio', 50, 'admin', 'SI', 1)")
                 ' The password form is answered directly, without BeginInvoke, with the admin key
                 ' that the temporary close asks for before it opens.
                 Responder(Of Password_CONF)(Sub(f)
                                                 f.tclave.Text = "admin"
                                                 f.menuAplicar.PerformClick()
                                             End Sub)
                 ' Prints, then closes the form so the handler that opened it can return.
                 Responder(Of Caja_Cierre_Temporal)(Sub(f) f.BeginInvoke(Sub()
                                                                            f.menuImprimir.PerformClick()
                                                                            f.Close()
                                                                        End Sub))
                 Dim ventas As New VENTAS_ABM
                 ' Uses a new VENTAS_ABM instance only to reach its handler, and disposes of it
                 ' right after.
                 Abrir(ventas, "VisualizarCierreDeCajaTemporalToolStripMenuItem_Click")
                 ventas.Dispose()

                 ' 400 opening + 50 in = 450. The temporary close is stored in caja_temp for the
                 ' current business, while the real register, checked next, stays open.
                 Assert.Equal("450|50", Valor("SELECT concat_ws('|', caja_monto_cierre, caja_ingresos) FROM caja_temp WHERE ent_id = 1 AND negocio = ?", Central.sys_negocio))
                 Assert.Equal("ABIERTA", Valor("SELECT caja_estado FROM caja WHERE caja_id = ?", id))
                 Assert.StartsWith("rep_caja", Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_lista_de_cierres_reimprime_una_caja()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A closed register with a distinctive closing amount of 777 is inserted
                 ' directly, so it can be found in the list and in the report.
                 Dim id = Ejecuto("INSERT INTO caja (caja_estado, caja_fecha_apertura, caja_monto_apertura, caja_monto_cierre, ent_id) VALUES ('CERRADA', NOW(), 10, 777, 1)")
                 Abrir(Central, "InformeDeCierreDeCajaToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Caja_LIST
                 ' Making a cell of the row whose Nro equals the new id current is what tells
                 ' menuImprimir which register to print.
                 f.grilla.CurrentCell = f.grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Nro").Value) = id).Cells(0)
                 f.menuImprimir.PerformClick()
                 f.Close()

                 Assert.StartsWith("rep_caja", Informe())
                 Assert.Contains(vbTab & "777" & vbTab, Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_lista_de_movimientos_muestra_e_imprime_los_del_dia()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A unique description lets the test find its own row both in the grid and in the
                 ' printed report.
                 Dim detalle = "Ingreso " & Now.ToString("HHmmssfff")
                 Valor("INSERT INTO caja_ingresos (ing_fecha, ing_descrip, ing_monto, usuario, caja, ent_id) VALUES (NOW(), ?, 75, 'admin', 'SI', 1)", detalle)
                 Abrir(Central, "InformeDeMovimientosDeCajaToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Ventas_MOVIM_CAJA_LIST
                 Assert.Contains(f.grilla.Rows.Cast(Of DataGridViewRow)(), Function(r) Convert.ToString(r.Cells("Descripcion").Value) = detalle)
                 f.menuImprimir.PerformClick()
                 f.Close()

                 Assert.StartsWith("rep_movim_caja", Informe())
                 ' The report title carries today's date as dd/MM/yyyy, since the list shows the
                 ' day's movements.
                 Assert.Contains("unTitulo: Movimientos de Caja del " & Today.ToString("dd/MM/yyyy"), Informe())
                 Assert.Contains(detalle, Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_caja_nueva_queda_en_negocios()
        ' The name is made outside EnUI so that the assert and the cleanup after it can use the
        ' same value.
        Dim nombre = "CAJA " & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Responder(Of CAJAS_GESTION_ABM)(Sub(f) f.BeginInvoke(Sub()
                                                                         f.tdes.Text = nombre
                                                                         f.ttalonario.Text = "3"
                                                                         f.menuGuardar.PerformClick()
                                                                         f.Close()
                                                                     End Sub))
                 ResponderMensaje()
                 Abrir(Central, "menuGestionCajas_Click")
             End Sub)
        ' The new cash point is stored with the entered receipt book number 3 and entity 1. The
        ' DELETE that follows keeps repeated runs from piling up rows.
        Assert.Equal("3|1", Valor("SELECT concat_ws('|', talonario, ent_id) FROM negocios WHERE descrip = ?", nombre))
        Valor("DELETE FROM negocios WHERE descrip = ?", nombre)
    End Sub

    <Fact>
    Public Sub Una_mesa_nueva_queda_en_mesas()
        Dim nombre = "MESA " & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Responder(Of MESAS_ABM)(Sub(f) f.BeginInvoke(Sub()
                                                                 f.tdes.Text = nombre
                                                                 ' The position is checked below as the number 50
                                                                 ' read back from mesas.
                                                                 f.tpos.Text = "50"
                                                                 f.menuGuardar.PerformClick()
                                                                 f.Close()
                                                             End Sub))
                 ResponderMensaje()
                 Abrir(Central, "ConfiguracionDeMesasPedidosToolStripMenuItem_Click")
             End Sub)
        Assert.Equal(50.0, CDbl(Valor("SELECT pos FROM mesas WHERE descrip = ?", nombre)))
        Valor("DELETE FROM mesas WHERE descrip = ?", nombre)
    End Sub

    <Fact>
    Public Sub El_listado_de_mesas_muestra_las_cerradas()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The table id is text, "M" plus the time, and is stored that way in
                 ' factura.mesa_id.
                 Dim mesa = "M" & Now.ToString("HHmmssfff")
                 ' A 'Finalizado' invoice for that table is the closed table the listing has to
                 ' show.
                 Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_fpago, fact_estado, fact_tipo, mesa_id) VALUES (1, NOW(), 850, 'EFECTIVO', 'Finalizado', 'PEDIDO (X)', ?)", mesa)
                 Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, 0, 'Consumidor Final')", fact)
                 Abrir(Central, "RestoToolStripMenuItem_Click")
                 ' Clicks the RESTO_ABM toolbar button that opens the Ventas_MESAS listing checked
                 ' next.
                 Abrir(LanteVia.My.MyProject.Forms.RESTO_ABM, "ToolStripButton2_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Ventas_MESAS
                 ' Single also checks that the table appears in exactly one row.
                 Dim fila = f.grilla.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("Mesa").Value) = mesa)
                 Assert.Equal(850.0, CDbl(fila.Cells("Total").Value))
                 Assert.Equal(fact, CInt(fila.Cells("Numero").Value))
                 f.Close()
                 LanteVia.My.MyProject.Forms.RESTO_ABM.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_mesa_se_paga_con_tarjeta_y_se_cierra()
        EnUI(Sub()
                 ' Opens a register with 0, since charging a table needs an open register.
                 Caja(0)
                 ' A new table with two items, chosen in RESTO_ABM's list of tables.
                 Dim mesa = "M" & Now.ToString("HHmmssfff")
                 Valor("INSERT INTO mesas (descrip, pos) VALUES (?, -1)", mesa)
                 ' INSERT IGNORE leaves the two products as they are if an earlier run already
                 ' created them. Their prices are 1000 and 300.
                 Valor("INSERT IGNORE INTO productos (prod_id, vps_id, prod_descrip, prod_pre1, iva_id, rubro_id, marca_id, prov_id, prod_stock_act) VALUES ('RESTO1', 1, 'MILANESA', 1000, 1, 1, 1, 1, 100), ('RESTO2', 1, 'GASEOSA', 300, 1, 1, 1, 1, 100)")
                 Abrir(Central, "RestoToolStripMenuItem_Click")
                 Dim resto = LanteVia.My.MyProject.Forms.RESTO_ABM
                 Assert.Contains(CType(resto.cdescrip.DataSource, DataTable).Rows.Cast(Of DataRow)(), Function(r) CStr(r("prod_id")) = "RESTO1")
                 ' Finds the new table by the text in column 1 and makes that cell current, which
                 ' is what GrillaMesas_Click reads.
                 resto.GrillaMesas.CurrentCell = resto.GrillaMesas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = mesa).Cells(1)
                 Abrir(resto, "GrillaMesas_Click")
                 resto.ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(New Productos_CLASS("RESTO1", 1))
                 resto.ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(New Productos_CLASS("RESTO2", 1))
                 ' One of each at quantity 1: 1000 + 300 = 1300.
                 Assert.Equal(1300.0, CDbl(Valor("SELECT sum(prod_preciou * prod_cant) FROM mesas_temp WHERE mesa_id = ?", mesa)))
                 ' One and a half more: the stored tax is the unit's tax times 1.5.
                 resto.tcan.Text = "1,5"
                 resto.ENVIO_PRODUCTO_A_TABLA_MESA_TEMP(New Productos_CLASS("RESTO2", 1))
                 Assert.Equal("1.5 1.5", Valor("SELECT concat(prod_cant, ' ', round(prod_iva_xcant / (prod_preciou - prod_preciou_sin_iva), 1)) FROM mesas_temp WHERE mesa_id = ? AND prod_cant <> 1", mesa))

                 Responder(Of RESTO_FORMA_PAGO)(Sub(f) f.BeginInvoke(Sub()
                                                                        f.cfpago.Text = "TARJETA DE CREDITO"
                                                                        f.ctar.Text = "VISA"
                                                                        f.menuAplicar.PerformClick()
                                                                    End Sub))
                 ' Answered above, the payment form sets credit card and VISA, and the choice is
                 ' read back from vventa.
                 Abrir(resto, "bformaspago_Click")
                 Assert.Equal("TARJETA DE CREDITO", resto.vventa.forma_de_pago)
                 ' DISTINCT returns one value because every item row of the table carries the same
                 ' total and payment method.
                 Dim pago = Valor("SELECT DISTINCT concat_ws('|', total, forma_pago) FROM mesas_temp WHERE mesa_id = ?", mesa)
                 Assert.EndsWith("|TARJETA DE CREDITO", pago)

                 ' Charges first, then closes the table. Afterwards the invoice must carry the
                 ' same total and method, and the table's temporary rows must be gone.
                 Abrir(resto, "bCobrar_Click")
                 Abrir(resto, "bcerrar_Click")
                 resto.Close()

                 Assert.Equal(pago, Valor("SELECT concat_ws('|', fact_total, fact_fpago) FROM factura WHERE mesa_id = ?", mesa))
                 Assert.Equal(0, CInt(Valor("SELECT count(*) FROM mesas_temp WHERE mesa_id = ?", mesa)))
                 ' DISTINCT with a single expected value checks that every detail line of the
                 ' table's invoice names Proveedor General.
                 Assert.Equal("Proveedor General", Valor("SELECT DISTINCT d.proveedor FROM factura_detalle d JOIN factura f ON f.fact_id = d.fact_id WHERE f.mesa_id = ?", mesa))
                 ' Only the table is removed. The products stay for later runs, which the INSERT
                 ' IGNORE above allows for.
                 Valor("DELETE FROM mesas WHERE descrip = ?", mesa)
             End Sub)
    End Sub
End Class

Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The customers', suppliers', sellers' and employees' jobs, each opened through its menu handler in
''' the main window and worked as a user does, on rows written for each test.
''' </summary>
Public Class CuentasTests
    Private Shared Sub Abrir(ByVal handler As String)
        GetType(inicioCentral).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(Central, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Ejecuto(ByVal sql As String, ByVal ParamArray parametros() As Object) As Integer
        Valor(sql, parametros)
        Return CInt(Valor("SELECT LAST_INSERT_ID()"))
    End Function

    Private Shared Function Unico(ByVal prefijo As String) As String
        Return prefijo & " " & Now.ToString("HHmmssfff")
    End Function

    Private Shared Function Cliente(ByVal nombre As String) As Integer
        Return Ejecuto("INSERT INTO clientes (clie_nombres, loc_id, ent_id, clie_hab_cta) VALUES (?, 1, 1, 'SI')", nombre)
    End Function

    ''' <summary>A remito of the customer put on the account, dated some days back.</summary>
    Private Shared Function Remito(ByVal clie As Integer, ByVal total As Double, Optional ByVal dias As Integer = 0) As Integer
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_fpago, fact_estado, fact_tipo) VALUES (1, NOW() - INTERVAL ? DAY, ?, ?, 'CUENTA CORRIENTE', 'Confirmado', 'Remito')", dias, total, total)
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, ?, 'Cliente')", fact, clie)
        Valor("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, ent_id) VALUES (?, ?, NOW() - INTERVAL ? DAY, 'DEUDA', ?, 1)", clie, fact, dias, total)
        Return fact
    End Function

    Private Shared Function Pago(ByVal clie As Integer, ByVal monto As Double, Optional ByVal dias As Integer = 0) As Integer
        Dim cc = Ejecuto("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, caja, ent_id) VALUES (?, 0, NOW() - INTERVAL ? DAY, 'PAGO', ?, 'NO', 1)", clie, dias, monto)
        Valor("INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, importe) VALUES (?, 'EFECTIVO', ?)", cc, monto)
        Return cc
    End Function

    Private Shared Sub ElijoFila(ByVal g As DataGridView, ByVal columna As Object, ByVal valor As Object)
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = CStr(valor)).Cells(0)
    End Sub

    ''' <summary>Raises a control's event the way Windows Forms does (its OnX method), so the form's handler runs.</summary>
    Private Shared Sub Disparo(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Informe() As String
        Return LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
    End Function

    Private Shared Sub CierroInforme()
        LanteVia.My.MyProject.Forms.CrystalReport.Close()
    End Sub

    ''' <summary>The newest export of that name in the temp folder; no program opens a .csv here, and the export says so.</summary>
    Private Shared Function UltimoCsv(ByVal prefijo As String) As String()
        Return File.ReadAllLines(New DirectoryInfo(Path.GetTempPath()).GetFiles(prefijo & "_*.csv").OrderBy(Function(x) x.LastWriteTime).Last().FullName)
    End Function

    <Fact>
    Public Sub El_cliente_se_modifica_y_se_borra_solo_sin_ventas()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim nombre = Unico("Cliente Edicion")
                 Dim conVenta = Cliente(nombre & " V")
                 Remito(conVenta, 100)
                 Dim sinVenta = Cliente(nombre)
                 Abrir("NuevoCliente_MENU")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_ABM
                 f.RecuperoDatosCLIENTE(sinVenta)
                 f.tnom.Text = ""
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("El Campo Nombre y Apellido no puede ser vacio", Mensajes(0))
                 f.tnom.Text = nombre & " B"
                 f.tdir.Text = "San Martin 10"
                 f.timpMax.Text = "1500,5"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal(nombre & " B|San Martin 10|1500.5", Valor("SELECT concat_ws('|', clie_nombres, clie_direccion, importe_max_cta) FROM clientes WHERE clie_id = ?", sinVenta))

                 f.RecuperoDatosCLIENTE(conVenta)
                 ResponderMensaje()
                 f.menuEliminar.PerformClick()
                 Assert.Equal("El cliente no puede ser eliminado ya que esta asociado a ventas", Mensajes.Last())
                 f.RecuperoDatosCLIENTE(sinVenta)
                 ResponderMensaje(DialogResult.Yes)
                 f.menuEliminar.PerformClick()
                 Assert.Equal(conVenta, CInt(Valor("SELECT group_concat(clie_id) FROM clientes WHERE clie_id IN (?, ?)", sinVenta, conVenta)))
                 Assert.Equal("", f.tcod.Text)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_pago_de_cuenta_corriente_reparte_el_total_entre_los_remitos_elegidos()
        Dim nombre = Unico("Cliente Pago")
        Dim clie, r1, r2 As Integer
        EnUI(Sub()
                 IngresoAdministrador()
                 clie = Cliente(nombre)
                 r1 = Remito(clie, 1000, 2)
                 r2 = Remito(clie, 500, 1)
                 Responder(Of Clientes_PAGOS_V2)(Sub(p) p.BeginInvoke(Sub()
                     p.bAgregoRemito.PerformClick()
                     p.menuGuardar.PerformClick()
                     p.bcliente.PerformClick()
                     p.bAgregoRemito.PerformClick()
                     p.bAgregoRemito.PerformClick()
                     p.bAgregoFormaPago.PerformClick()
                     p.timpEfe.Text = "500"
                     p.cimp.Checked = False
                     p.menuGuardar.PerformClick()
                     p.Close()
                 End Sub))
                 ResponderMensaje()
                 ResponderMensaje()
                 Responder(Of Clientes_BUS)(Sub(b)
                                                b.tbus.Text = nombre
                                                b.grilla.CurrentCell = b.grilla.Item(0, 0)
                                                Disparo(b.grilla, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                            End Sub)
                 For Each r In {r1, r2}
                     Dim remito = r
                     Responder(Of BUSCAR_REMITO)(Sub(b)
                                                     ElijoFila(b.grilla, 0, remito)
                                                     b.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                 End Sub)
                 Next
                 Responder(Of Clientes_PAGOS_V2_det)(Sub(d)
                                                         d.cfpago.Text = "TRANSFERENCIA BANCARIA"
                                                         d.timptrans.Text = "700"
                                                         d.ttransac.Text = "T-1"
                                                         d.menuAplicar.PerformClick()
                                                     End Sub)
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 Abrir("menuPagosCtaCte_Click")
                 Assert.Equal({"Seleccione un Cliente", "ERROR, no ha ingresado ningun pago. El monto total en pagos debe ser mayor a cero"}, Mensajes.Take(2).ToArray())
             End Sub)
        Assert.Equal("1200|EFECTIVO 500,TRANSFERENCIA BANCARIA 700", Valor("SELECT concat(c.monto, '|', group_concat(forma_pago, ' ', importe ORDER BY forma_pago)) FROM cuenta_corriente c INNER JOIN cuenta_corriente_clie_fp f ON f.ccid = c.id WHERE cliente_id = ? AND operacion = 'PAGO' GROUP BY c.id", clie))
        Assert.Equal({0.0, 300.0}, {CDbl(Valor("SELECT 1000 - f_pagos_cliente(?, ?)", clie, r1)), CDbl(Valor("SELECT 500 - f_pagos_cliente(?, ?)", clie, r2))})
    End Sub
    <Fact>
    Public Sub El_listado_de_clientes_muestra_los_deudores_y_los_exporta_e_imprime()
        Dim nombre = Unico("Cliente Listado")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim c1 = Cliente(nombre & " A")
                 Remito(c1, 1000, 40)
                 Pago(c1, 400, 10)
                 Dim c2 = Cliente(nombre & " B")
                 Remito(c2, 250)
                 Pago(Cliente(nombre & " C"), 100)
                 Abrir("ListadoDeClientesToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_LIST
                 f.tape.Text = nombre
                 f.cdeu.Checked = True
                 f.menuNuevo.PerformClick()
                 Assert.Equal({nombre & " A|-600|10", nombre & " B|-250|"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Cliente").Value & "|" & r.Cells("Saldo").Value & "|" & r.Cells("DiasUltPago").Value).ToArray())
                 f.tcanDiasUltPago.Text = "5"
                 f.menuNuevo.PerformClick()
                 Assert.Equal(1, f.grilla.RowCount)

                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 Assert.Equal(nombre & " A", UltimoCsv("clientes")(1).Split(";"c)(1))
                 f.ImprimirSaldosToolStripMenuItem.PerformClick()
                 Assert.Contains(nombre & " A", Informe())
                 CierroInforme()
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
                 For Each d In {"Llamo por el saldo|0", "Pidio presupuesto|1", "Reclamo viejo|60"}
                     Valor("INSERT INTO clientes_contacto_tel (clie_id, fecha, responsable, detalle) VALUES (?, NOW() - INTERVAL ? DAY, 'admin', ?)", clie, d.Split("|"c)(1), d.Split("|"c)(0))
                 Next
                 Abrir("ListadoDeContactosTelefonicosToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_LIST_TEL
                 f.tape.Text = nombre
                 f.fecha1.Value = Today.AddDays(-7)
                 f.menuNuevo.PerformClick()
                 Assert.Equal({"Llamo por el saldo", "Pidio presupuesto"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("detalle").Value)).ToArray())
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 Assert.Equal(3, UltimoCsv("clie_contact").Length)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_resumen_de_cuenta_del_cliente_lista_el_periodo_e_imprime_resumen_y_recibo()
        Dim nombre = Unico("Cliente Resumen")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente(nombre)
                 Remito(clie, 900, 60)
                 Remito(clie, 300, 5)
                 Dim cc = Pago(clie, 200, 2)
                 Abrir("ResumenDeCuentaCorrienteToolStripMenuItem_Click")
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_RESUMEN_CTACTE
                 f.cclie.SelectedIndex = f.cclie.FindStringExact(nombre & " (Cod." & clie & ")")
                 Disparo(f.cclie, "OnSelectionChangeCommitted", EventArgs.Empty)
                 Assert.Equal("SALDO al dia de hoy $ -1000", f.lsaldo.Text)
                 f.menuNuevo.PerformClick()
                 Assert.Equal({"DEUDA 300", "PAGO 200"}, f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("operacion").Value & " " & r.Cells("Importe").Value).OrderBy(Function(x) x).ToArray())

                 f.ImprimirResumenDeCuentaToolStripMenuItem.PerformClick()
                 ' Balance at the start of the period and at its end.
                 Assert.Matches("\t-1000\t-900\t[^\t]*\t" & clie & "\r?\n", Informe())
                 CierroInforme()

                 ElijoFila(f.grilla, "operacion", "DEUDA")
                 ResponderMensaje()
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
                 Assert.StartsWith("No se puede mostrar un recibo de pago", Mensajes(0))
                 ElijoFila(f.grilla, "operacion", "PAGO")
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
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
                 Valor("UPDATE clientes SET clie_cuit = '20-12345678-6', clie_cat = 'Sin Especificar' WHERE clie_id = ?", c1)
                 Remito(c1, 120)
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
                 Assert.StartsWith("Nro;RazonSocial;Direccion", filas(0).TrimStart(ChrW(&HFEFF)))
                 Assert.Matches("^" & c1 & ";" & nombre & " A;.*;20123456786;.*;-120$", filas(1))
                 f.Close()
             End Sub)
    End Sub
End Class

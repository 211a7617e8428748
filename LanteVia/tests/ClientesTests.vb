Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The customer form (Clientes_ABM) opened from the menu (new customer) or as the customer search opens
''' one: its routines and the handlers of its menus, buttons and grids, on customers and sales written
''' for each test.
''' </summary>
Public Class ClientesTests

    Private Shared Function Nombre(ByVal prefijo As String) As String
        ' The millisecond suffix keeps names unique between runs. The duplicate-name check in the
        ' first test depends on this.
        Return prefijo & " " & Now.ToString("HHmmssfff")
    End Function

    Private Shared Function Cliente() As Integer
        ' The result of Ejecuto is used as the new customer's id by every test.
        Return Ejecuto("INSERT INTO clientes (clie_nombres, loc_id, ent_id) VALUES (?, 1, 1)", Nombre("Cliente ABM"))
    End Function

    ''' <summary>A remito of one item; on the account (DEUDA) unless it was paid in cash.</summary>
    Private Shared Function Remito(ByVal clie As Integer, ByVal total As Double, Optional ByVal aCuenta As Boolean = True) As Integer
        ' The total is written as both total and subtotal. The payment form decides whether the
        ' remito goes on the account.
        Dim fact = Ejecuto("INSERT INTO factura (ent_id, fact_fecha, fact_total, fact_subtotal, fact_fpago, fact_estado, fact_tipo, fact_talonario) VALUES (1, NOW(), ?, ?, ?, 'Confirmado', 'Remito', 1)",
                           total, total, If(aCuenta, "CUENTA CORRIENTE", "EFECTIVO"))
        Valor("INSERT INTO factura_cliente (fact_id, clie_id, clie_nomyape) VALUES (?, ?, 'Cliente ABM')", fact, clie)
        Valor("INSERT INTO factura_detalle (fact_id, prod_id, prod_desc, prod_cant, prod_preciou) VALUES (?, '1', 'Yerba 1kg', 1, ?)", fact, total)
        If aCuenta Then Valor("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, ent_id) VALUES (?, ?, NOW(), 'DEUDA', ?, 1)", clie, fact, total)
        Return fact
    End Function

    ''' <summary>A payment in cash, on a remito when one is given.</summary>
    Private Shared Function Pago(ByVal clie As Integer, ByVal operacion As String, ByVal monto As Double, Optional ByVal remito As Integer = 0) As Integer
        Dim cc = Ejecuto("INSERT INTO cuenta_corriente (cliente_id, fact_id, fecha, operacion, monto, caja, ent_id) VALUES (?, ?, NOW(), ?, ?, 'NO', 1)", clie, remito, operacion, monto)
        Valor("INSERT INTO cuenta_corriente_clie_fp (ccid, forma_pago, importe) VALUES (?, 'EFECTIVO', ?)", cc, monto)
        ' The link to the remito is what lowers that remito's debt. An unlinked payment leaves
        ' every remito's debt as it was.
        If remito <> 0 Then Valor("INSERT INTO cuenta_corriente_clie_rem (ccid, fact_id, importe_rem) VALUES (?, ?, ?)", cc, remito, monto)
        Return cc
    End Function

    Private Shared Function Deuda(ByVal clie As Integer, ByVal fact As Integer) As Double
        ' The debt is the remito total minus what f_pagos_cliente sums for it. For example, a
        ' remito of 1000 with a 400 payment gives 600.
        Return CDbl(Valor("SELECT fact_total - f_pagos_cliente(?, fact_id) FROM factura WHERE fact_id = ?", clie, fact))
    End Function

    ''' <summary>As the customer search opens a customer; then the tab is chosen.</summary>
    Private Shared Function Abro(ByVal clie As Integer, ByVal solapa As Integer) As Clientes_ABM
        ' The form is shown before RecuperoDatosCLIENTE loads the customer. The tests use tab 1
        ' for account movements, 2 for purchase history, 3 for phone contacts and 4 for last
        ' purchases.
        Dim f As New Clientes_ABM
        f.Show()
        f.RecuperoDatosCLIENTE(clie)
        f.Tab.SelectedIndex = solapa
        Return f
    End Function

    Private Shared Sub ElijoFila(ByVal g As DataGridView, ByVal columna As String, ByVal valor As Object)
        ' Both sides are compared as strings, so integer ids match the grid's values. The chosen
        ' row becomes CurrentRow, which the menu handlers read. First throws if no row matches.
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = CStr(valor)).Cells(0)
    End Sub

    ''' <summary>Raises a control's event the way Windows Forms does (its OnX method), so the form's handler runs.</summary>
    Private Shared Sub Disparo(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        ' The method is looked up on Control and invoked on the instance, so any override in the
        ' control's own type runs, along with the form's handler.
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>The remito picker (Clientes_PAGO_CTA_CTE_DET) gets this remito chosen with "Seleccionar Remito".</summary>
    Private Shared Sub ElijoRemito(ByVal fact As Integer)
        ' The picker opens while the payment menu item runs. Posting with BeginInvoke lets its
        ' grid load before the row is chosen.
        Responder(Of Clientes_PAGO_CTA_CTE_DET)(Sub(p) p.BeginInvoke(Sub()
                                                                          ElijoFila(p.grilla, "Factura", fact)
                                                                          p.AgregarRemitoACompactacionToolStripMenuItem.PerformClick()
                                                                      End Sub))
    End Sub

    ''' <summary>The account payment form gets this amount in cash and is saved, without printing.</summary>
    Private Shared Sub PagoEnEfectivo(ByVal monto As String)
        ' The payment form fills, saves and closes itself once it has loaded. The caller then
        ' clicks the menu item that opens it.
        Responder(Of Clientes_PAGOS_V2)(Sub(p) p.BeginInvoke(Sub()
                                                                 p.cimp.Checked = False
                                                                 p.timpEfe.Text = monto
                                                                 p.menuGuardar.PerformClick()
                                                                 p.Close()
                                                             End Sub))
        ' These answer the two message boxes the save raises: the first with Yes, the second with
        ' the default.
        ResponderMensaje(DialogResult.Yes)
        ResponderMensaje()
    End Sub

    ''' <summary>The next window that fits gets the action (for windows that are no class of the program).</summary>
    Private Shared Sub ResponderVentana(ByVal esta As Func(Of Form, Boolean), ByVal accion As Action(Of Form))
        ' The timer polls every 50 ms on the UI thread while the test's own calls wait on a
        ' dialog. It can match windows by any rule, such as a plain Form or a type known only by
        ' name.
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso esta(x))
                                   If f Is Nothing Then Exit Sub
                                   ' The timer is disposed before the action runs, so the action
                                   ' runs once even if the window stays open through the next
                                   ' tick.
                                   reloj.Dispose()
                                   accion(f)
                               End Sub
        reloj.Start()
    End Sub

    Private Shared Function Controles(ByVal c As Control) As IEnumerable(Of Control)
        ' This walks every nested control, depth first, with each parent listed before its
        ' children.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function

    Private Shared Function Informe() As String
        ' The report tests read the viewer's Text, whose first part is the report name.
        Return LanteVia.My.MyProject.Forms.CrystalReport.CrystalReportViewer1.Text
    End Function

    Private Shared Function UltimoCsv(ByVal prefijo As String) As String()
        ' This takes the newest file in the temp folder with the given prefix. Files from earlier
        ' runs share the prefix, so the write time picks this run's export. With no match, Last
        ' throws.
        Return File.ReadAllLines(New DirectoryInfo(Path.GetTempPath()).GetFiles(prefijo & "_*.csv").OrderBy(Function(x) x.LastWriteTime).Last().FullName)
    End Function

    <Fact>
    Public Sub El_alta_guarda_el_cliente_con_la_localidad_agregada_y_avisa_nombre_duplicado_y_cuit_invalido()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim existente = Nombre("Cliente Repetido")
                 Valor("INSERT INTO clientes (clie_nombres, loc_id, ent_id) VALUES (?, 1, 1)", existente)
                 Dim pueblo = Nombre("PUEBLO")
                 Dim nuevo = Nombre("CLIENTE NUEVO")
                 ' The handler is private, so it is called by reflection on the main window. It
                 ' opens the default Clientes_ABM instance read on the next line.
                 GetType(inicioCentral).GetMethod("NuevoCliente_MENU", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Central, New Object() {Nothing, EventArgs.Empty})
                 Dim f = LanteVia.My.MyProject.Forms.Clientes_ABM

                 f.tnom.Text = existente
                 ' Losing focus runs the duplicate-name check. A name already stored shows "Razon
                 ' Social Duplicada", and a new one clears the label.
                 Disparo(f.tnom, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal("Razon Social Duplicada", f.lduplicado.Text)
                 f.tnom.Text = nuevo
                 Disparo(f.tnom, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal("", f.lduplicado.Text)

                 ' Only one message is expected: the first CUIT is refused and the second raises
                 ' none.
                 ResponderMensaje()
                 f.cdocTip.Text = "CUIT"
                 f.tcuit.Text = "20-12345678-0"
                 Disparo(f.tcuit, "OnLostFocus", EventArgs.Empty)
                 f.tcuit.Text = "20-12345678-6"
                 Disparo(f.tcuit, "OnLostFocus", EventArgs.Empty)
                 Assert.Equal({"El numero de Cuit ingresado no es válido" & vbNewLine & "Ingrese un numero de cuit valido"}, Mensajes.ToArray())

                 ' This answers the Localidades form that bAgregarLocalidad opens. It saves the
                 ' new town and closes, and the message that follows is answered next.
                 Responder(Of Localidades_ABM)(Sub(l) l.BeginInvoke(Sub()
                                                                        l.tdes.Text = pueblo
                                                                        l.menuGuardar.PerformClick()
                                                                        l.Close()
                                                                    End Sub))
                 ResponderMensaje()
                 f.bAgregarLocalidad.PerformClick()
                 f.cloc.Text = pueblo

                 ' The key handler rewrites KeyChar in the event args, so a typed "." reaches the
                 ' box as ",".
                 Dim tecla As New KeyPressEventArgs("."c)
                 Disparo(f.timpMax, "OnKeyPress", tecla)
                 Assert.Equal(","c, tecla.KeyChar)

                 ' Salir with unsaved changes, answered No, keeps the form and what was typed.
                 ResponderMensaje(DialogResult.No)
                 f.menuSalir.PerformClick()
                 Assert.False(f.IsDisposed)

                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 Assert.Equal("La operación fue realizada correctamente", Mensajes.Last())
                 ' The join on the town name proves the customer was stored with the town added
                 ' during this test, and with an account limit of 0.
                 Assert.Equal("20-12345678-6|CUIT|0", Valor("SELECT concat_ws('|', clie_cuit, clie_tipo_doc, importe_max_cta) FROM clientes c INNER JOIN localidades l ON l.id = c.loc_id WHERE clie_nombres = ? AND l.descrip = ?", nuevo, pueblo))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_contacto_telefonico_se_agrega_y_se_borra_con_Suprimir()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim f = Abro(clie, 3)
                 ' The contact text is asked for in a window created as a plain Form, not a class
                 ' of the program. The exact type check avoids matching Clientes_ABM or other
                 ' subclasses.
                 ResponderVentana(Function(x) x.GetType() Is GetType(Form), Sub(x)
                                                                                 Controles(x).OfType(Of TextBox)().First().Text = "Llamo por el saldo"
                                                                                 x.AcceptButton.PerformClick()
                                                                             End Sub)
                 ResponderMensaje()
                 f.bContactoTelefonico.PerformClick()
                 ' Column 3 of the contact grid holds the text typed into that window.
                 Assert.Equal("Llamo por el saldo", f.grilla_contacto.Item(3, 0).Value)
                 ' The responsible user is the one logged in by IngresoAdministrador.
                 Assert.Equal("admin", Valor("SELECT responsable FROM clientes_contacto_tel WHERE clie_id = ?", clie))

                 ' Yes confirms the delete started by the Delete key. The second answer takes the
                 ' message that follows it.
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 Disparo(f.grilla_contacto, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                 Assert.Equal(0, f.grilla_contacto.RowCount)
                 Assert.Equal(0, CInt(Valor("SELECT count(*) FROM clientes_contacto_tel WHERE clie_id = ?", clie)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Generar_pago_paga_el_remito_elegido()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r1 = Remito(clie, 1000)
                 Dim r2 = Remito(clie, 500)
                 ' Account movements are on tab 1. The responses below are queued before the menu
                 ' item opens the picker and the payment form.
                 Dim f = Abro(clie, 1)
                 ElijoRemito(r2)
                 PagoEnEfectivo("500")
                 f.GenerarPagoToolStripMenuItem.PerformClick()
                 ' Only the chosen remito is paid, here r2 with 500. r1 keeps its 1000.
                 Assert.Equal({1000.0, 0.0}, {Deuda(clie, r1), Deuda(clie, r2)})
                 ' The three rows are two DEUDA movements and one PAGO.
                 Assert.Equal(3, f.grilla_ctacte.RowCount)
                 ' The balance is -1000 - 500 + 500, which gives -1000.
                 Assert.Equal("Saldo $-1000", f.lsaldo.Text)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_pago_parcial_baja_la_deuda_de_una_venta_impaga()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r1 = Remito(clie, 1000)
                 Remito(clie, 300, False)
                 Dim f = Abro(clie, 2)
                 ' Both remitos are in the history, the cash one included.
                 Assert.Equal(2, f.grilla_hist_com.RowCount)
                 f.chist_comp.Text = "IMPAGOS"
                 ' The IMPAGOS filter leaves only the remito on the account.
                 Assert.Equal(1, f.grilla_hist_com.RowCount)
                 PagoEnEfectivo("400")
                 f.PagoParcialDeFacturaToolStripMenuItem.PerformClick()
                 ' The 1000 remito minus the 400 paid leaves 600, both in the grid and in the
                 ' database.
                 Assert.Equal(600.0, CDbl(f.grilla_hist_com.Item("Deuda", 0).Value))
                 Assert.Equal(600.0, Deuda(clie, r1))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Un_saldo_a_favor_se_asigna_a_un_remito()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r = Remito(clie, 1000)
                 Dim cc = Pago(clie, "PAGO", 200)
                 Dim f = Abro(clie, 1)
                 ' The 200 payment has no remito, so it is the only row listed as a balance in the
                 ' customer's favour.
                 f.cmovim.Text = "SALDOS A FAVOR"
                 Assert.Equal(cc, CInt(f.grilla_ctacte.Item(0, 0).Value))
                 Assert.Equal(1, f.grilla_ctacte.RowCount)
                 ElijoRemito(r)
                 ResponderMensaje()
                 f.AsignarPagoRemitoToolStripMenuItem.PerformClick()
                 ' Assigning the 200 to the 1000 remito leaves 800.
                 Assert.Equal(800.0, Deuda(clie, r))
                 ' Once assigned, the payment is no longer a balance in the customer's favour, so
                 ' the filtered grid is empty.
                 Assert.Equal(0, f.grilla_ctacte.RowCount)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_nota_de_credito_se_vincula_a_otro_remito_y_se_desasocia()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r1 = Remito(clie, 1000)
                 Dim r2 = Remito(clie, 500)
                 Dim nc = Pago(clie, "PAGO NOTA CREDITO R", 100, r1)
                 Dim f = Abro(clie, 1)
                 ' A DEUDA row is chosen first to check that only a credit-note payment can be
                 ' linked.
                 ElijoFila(f.grilla_ctacte, "Operacion", "DEUDA")
                 ResponderMensaje()
                 f.VincularNCARemitoToolStripMenuItem.PerformClick()
                 Assert.Equal("Error, solo es posible vincular un PAGO A NOTA DE CREDITO", Mensajes(0))

                 ElijoFila(f.grilla_ctacte, "ID", nc)
                 ElijoRemito(r2)
                 ResponderMensaje()
                 f.VincularNCARemitoToolStripMenuItem.PerformClick()
                 ' The credit note moves from r1 to r2. r1 goes back to 1000, and r2 goes from 500
                 ' to 400.
                 Assert.Equal({1000.0, 400.0}, {Deuda(clie, r1), Deuda(clie, r2)})

                 ElijoFila(f.grilla_ctacte, "ID", nc)
                 ' The Remito column now shows r2 for the credit note.
                 Assert.Equal(CStr(r2), CStr(f.grilla_ctacte.CurrentRow.Cells("Remito").Value))
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 f.DesAsociarToolStripMenuItem.PerformClick()
                 Assert.Equal(500.0, Deuda(clie, r2))
                 ' Unlinking sets the movement's fact_id to 0 and gives r2 its 500 back.
                 Assert.Equal(0, CInt(Valor("SELECT fact_id FROM cuenta_corriente WHERE id = ?", nc)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Una_venta_en_efectivo_se_envia_una_sola_vez_a_la_cuenta()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r = Remito(clie, 300, False)
                 Dim f = Abro(clie, 2)
                 ResponderMensaje()
                 ' The cash sale has no account movement yet, so sending it adds one. The balance
                 ' becomes -300.
                 f.EnviarACuentaCorrienteToolStripMenuItem.PerformClick()
                 Assert.Equal(300.0, Deuda(clie, r))
                 Assert.Equal("Saldo $-300", f.lsaldo.Text)
                 ResponderMensaje()
                 f.EnviarACuentaCorrienteToolStripMenuItem.PerformClick()
                 Assert.Equal("La venta seleccionada ya se encuentra en la cuenta corriente", Mensajes.Last())
                 Assert.Equal(1, CInt(Valor("SELECT count(*) FROM cuenta_corriente WHERE fact_id = ?", r)))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_recibo_y_el_remito_se_imprimen()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r = Remito(clie, 1000)
                 Dim cc = Pago(clie, "PAGO", 400, r)
                 Dim f = Abro(clie, 1)
                 ElijoFila(f.grilla_ctacte, "ID", cc)
                 f.ImprimirReciboDePagoToolStripMenuItem.PerformClick()
                 Assert.StartsWith("imp_RECIBO_CTACTE", Informe())
                 ' The receipt number is "0001-" followed by the account movement id padded to
                 ' eight digits. For example, movement 42 gives "0001-00000042".
                 Assert.Contains("0001-" & cc.ToString("00000000"), Informe())

                 ElijoFila(f.grilla_ctacte, "Operacion", "DEUDA")
                 f.VerRemitoToolStripMenuItem.PerformClick()
                 ' The plain remito goes through ReportDocument rather than the viewer, so
                 ' LastPrinted is read instead of Informe.
                 Assert.StartsWith("imp_REMITO_v2.rpt", ReportDocument.LastPrinted)
                 Assert.Contains("Yerba 1kg", ReportDocument.LastPrinted)

                 f.VerRemitoConDetalleDePagosToolStripMenuItem.PerformClick()
                 Assert.StartsWith("REPORTE_REM_DET_CTACTE", Informe())
                 ' The pattern matches a tab-separated line with PAGO in a column and 400 as a
                 ' whole number further along.
                 Assert.Matches("\tPAGO\t[^\r\n]*\t400\b", Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
                 f.Tab.SelectedIndex = 2
                 ' Tab 2 has its own menu item for the same detail report, which must show the
                 ' same payment.
                 f.OtroToolStripMenuItem.PerformClick()
                 Assert.Matches("\tPAGO\t[^\r\n]*\t400\b", Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_ficha_se_imprime_y_se_exporta_a_PDF()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Remito(clie, 1000)
                 Dim f = Abro(clie, 0)
                 f.ImprimirToolStripMenuItem.PerformClick()
                 Assert.StartsWith("rep_cliente_FICHA_CtaCte", Informe())
                 LanteVia.My.MyProject.Forms.CrystalReport.Close()

                 Dim pdf = Path.Combine(Path.GetTempPath(), "Ficha_" & clie & "_" & Now.ToString("HHmmssfff") & ".PDF")
                 ' The save dialog is matched by its type name. Its file-name box, prefilled with
                 ' "Ficha_" and the customer id, is replaced with the full path so the test knows
                 ' where the file goes.
                 ResponderVentana(Function(x) x.GetType().Name = "DialogForm", Sub(x)
                                                                                    Controles(x).OfType(Of ComboBox)().First(Function(c) c.Text = "Ficha_" & clie).Text = pdf
                                                                                    x.AcceptButton.PerformClick()
                                                                                End Sub)
                 f.MenuPDF.PerformClick()
                 Dim lineas = File.ReadAllLines(pdf)
                 Assert.Equal("rep_cliente_FICHA_CtaCte.rpt", lineas(0))
                 Assert.StartsWith(clie & vbTab, lineas(2))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Los_movimientos_y_las_ultimas_compras_se_exportan()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim r = Remito(clie, 1000)
                 Dim f = Abro(clie, 1)
                 ' No program opens a .csv here: the export says so after writing the file.
                 ResponderMensaje()
                 f.bExportMovCta.PerformClick()
                 Dim movimientos = UltimoCsv("grilla_ctacte")
                 ' TrimStart removes the byte order mark the export writes before the header.
                 Assert.Equal("ID;Fecha;Operacion;Monto;Acumulado;Remito;autoriza", movimientos(0).TrimStart(ChrW(&HFEFF)))
                 ' After the 1000 DEUDA, the running total is -1000, followed by the remito
                 ' number.
                 Assert.Contains(";DEUDA;1000;-1000;" & r & ";", movimientos(1))

                 f.Tab.SelectedIndex = 4
                 ResponderMensaje()
                 f.bExportUltimasCompras.PerformClick()
                 Dim compras = UltimoCsv("grilla_compras")
                 Assert.Equal("Fecha;Remito;Codigo;Producto;Cantidad;Precio", compras(0).TrimStart(ChrW(&HFEFF)))
                 ' The last-purchases line ends with the remito, product code 1, description,
                 ' quantity 1 and price 1000.
                 Assert.EndsWith(";" & r & ";1;Yerba 1kg;1;1000", compras(1))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Inicializar_la_cuenta_deja_solo_el_saldo_dado()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A user allowed to reset accounts (usuarios.initctacte); the menu item is enabled on load.
                 Dim permiso = vclass_login.InicializaCtaCtePermiso
                 vclass_login.InicializaCtaCtePermiso = "SI"
                 Dim clie = Cliente()
                 Remito(clie, 1000)
                 Dim f = Abro(clie, 1)
                 ' The date form enters -250 and checks cDeleteAnt. The password form is then
                 ' answered with the admin password.
                 Responder(Of Clientes_PAGO_MAN_FECHA)(Sub(p) p.BeginInvoke(Sub()
                                                                                p.tcant.Text = "-250"
                                                                                p.cDeleteAnt.Checked = True
                                                                                p.menuAplicar.PerformClick()
                                                                            End Sub))
                 Responder(Of Password_CONF)(Sub(p)
                                                 p.tclave.Text = "admin"
                                                 p.menuAplicar.PerformClick()
                                             End Sub)
                 f.InicializarCuentaCorrienteToolStripMenuItem.PerformClick()
                 ' The earlier movements are gone. What remains is an INICIALIZACION of 0 followed
                 ' by a DEUDA of 250, so the -250 entered becomes a debt of 250.
                 Assert.Equal("INICIALIZACION 0,DEUDA 250", Valor("SELECT group_concat(operacion, ' ', monto ORDER BY id) FROM cuenta_corriente WHERE cliente_id = ?", clie))
                 Assert.Equal("Saldo $-250", f.lsaldo.Text)
                 f.Close()
                 vclass_login.InicializaCtaCtePermiso = permiso
             End Sub)
    End Sub

    <Fact>
    Public Sub Actualizar_trae_los_movimientos_nuevos()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Dim f = Abro(clie, 1)
                 Assert.Equal(0, f.grilla_ctacte.RowCount)
                 ' The remito is written after the form has loaded, so only mrefresh can bring it
                 ' into the grid and the balance.
                 Remito(clie, 700)
                 f.mrefresh.PerformClick()
                 Assert.Equal(1, f.grilla_ctacte.RowCount)
                 Assert.Equal("Saldo $-700", f.lsaldo.Text)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_detalle_de_una_compra_abre_la_venta()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim clie = Cliente()
                 Remito(clie, 1000)
                 Dim f = Abro(clie, 2)
                 ' The history's detail item opens the default Ventas_GESTION instance for the
                 ' chosen sale. Its labels show the customer name and the 1000 total.
                 f.MenuHistoricoCompra.PerformClick()
                 Dim gestion = LanteVia.My.MyProject.Forms.Ventas_GESTION
                 Assert.Equal("Razon Social: Cliente ABM", gestion.lraz.Text)
                 Assert.Equal("Total $ 1000", gestion.ltot.Text)
                 gestion.Close()
                 f.Close()
             End Sub)
    End Sub
End Class

Imports System.Reflection

''' <summary>
''' The shared dialogs and pickers, each opened from where the program opens it: the password prompts,
''' the customer, employee and product pickers, the password change, the invoice layout setup and the
''' small ABMs opened from other forms.
''' </summary>
Public Class DialogosTests
    ''' <summary>
    ''' Computed once per test run from the clock (hours, minutes, seconds, milliseconds), so a run
    ''' at 14:03:07.125 gives "140307125". It is appended to every name and code the tests insert,
    ''' so rows left by earlier runs in the same database are not matched by the searches below.
    ''' </summary>
    Private Shared ReadOnly Sello As String = Now.ToString("HHmmssfff")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test; the NOT EXISTS
    ''' guard means the extra user is inserted only the first time.
    ''' </summary>
    Public Sub New()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' A non-administrator user with a password of its own.
                 Valor("INSERT INTO usuarios (usu_nombre, usu_nomyap, usu_clave, usu_perfil, usu_dir, usu_tel, usu_activo) SELECT 'vendedor_dlg', 'Vendedor', password('clave3'), 3, '', '', 'SI' FROM dual WHERE NOT EXISTS (SELECT 1 FROM usuarios WHERE usu_nombre = 'vendedor_dlg')")
             End Sub)
    End Sub

    ''' <summary>Runs a handler of the main window, as its menu item does.</summary>
    Private Shared Sub Menu(ByVal handler As String)
        ' Menu handlers have the (sender, e) signature, so they get no sender and empty arguments.
        ' Private handlers of the main window are reached through Llamo.
        Llamo(Central, handler, Nothing, EventArgs.Empty)
    End Sub

    Private Shared Function Llamo(ByVal obj As Object, ByVal metodo As String, ByVal ParamArray args() As Object) As Object
        ' The binding flags let this reach protected and private instance members such as
        ' OnCellClick and BuscoCliente. A misspelled name makes GetMethod return Nothing, which
        ' fails on Invoke. An exception thrown by the invoked method arrives wrapped in a
        ' TargetInvocationException.
        Return obj.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    ''' <summary>Makes row i current and raises the grid event a user's click or double click raises.</summary>
    Private Shared Sub Elijo(ByVal g As DataGridView, ByVal i As Integer, Optional ByVal doble As Boolean = False)
        ' The grid handlers read the current row, so it is set before the event is raised.
        g.CurrentCell = g.Rows(i).Cells(0)
        If doble Then
            ' OnDoubleClick raises the control's DoubleClick event, not CellDoubleClick. It
            ' reaches the handlers the pickers attach to a double click on the grid.
            Llamo(g, "OnDoubleClick", EventArgs.Empty)
        Else
            ' Raises CellClick for column 0 of row i, the same event a single click on that cell
            ' raises.
            Llamo(g, "OnCellClick", New DataGridViewCellEventArgs(0, i))
        End If
    End Sub

    ''' <summary>
    ''' Shared between Trabajo and Espero. It carries a failure from inside the dialog's message
    ''' loop back to the test.
    ''' </summary>
    Private Shared falla As Exception

    ''' <summary>
    ''' The next T to open gets the work, run once it is shown; the form is then closed (Close: a modal
    ''' loop disposed from inside leaves the other windows disabled under Mono). Answers for the dialogs
    ''' the work opens are given after this one, in order. Espero waits for it and fails with it.
    ''' </summary>
    Private Shared Sub Trabajo(Of T As Form)(ByVal trabajo As Action(Of T))
        ' Cleared first, so a failure left by an earlier Trabajo is not rethrown by the next
        ' Espero.
        falla = Nothing
        ' BeginInvoke queues the work on the form's own message loop. It therefore runs only after
        ' the answer returns and the form is showing, with its modal loop running, so the dialogs
        ' the work opens get the answers queued after this one.
        Responder(Of T)(Sub(f) f.BeginInvoke(Sub()
                                                 Try
                                                     trabajo(f)
                                                 Catch ex As Exception
                                                     ' A failed Assert inside the work lands here as
                                                     ' well. It is kept for Espero to rethrow on the
                                                     ' test's own call path.
                                                     falla = ex
                                                 Finally
                                                     ' The form is closed even when the work throws.
                                                     ' Otherwise Espero would keep waiting for a form
                                                     ' that stays visible.
                                                     f.Close()
                                                 End Try
                                             End Sub))
    End Sub

    Private Shared Sub Espero(Of T As Form)()
        ' Pumps messages while any form of type T is still visible, so queued work and the dialogs
        ' it opens keep running. The 5 ms sleep keeps the loop from spinning the CPU.
        Do While Application.OpenForms.OfType(Of T)().Any(Function(x) x.Visible)
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        ' The failure is thrown again only after the form is gone, so the test stops with the
        ' other windows back in place.
        If falla IsNot Nothing Then Throw falla
    End Sub

    ''' <summary>
    ''' Queues the answer for the next password prompt of type T: the password is typed in and
    ''' Aplicar is clicked. Password_CONF_USER is used here too, so it must derive from
    ''' Password_CONF.
    ''' </summary>
    Private Shared Sub Clave(Of T As Password_CONF)(ByVal clave As String)
        Responder(Of T)(Sub(p)
                            p.tclave.Text = clave
                            p.menuAplicar.PerformClick()
                        End Sub)
    End Sub

    ''' <summary>
    ''' Every customer gets the same address, CUIT, locality 1 and entity 1; only the name varies.
    ''' The new id is read back as the largest clie_id, which is the new row as long as nothing else
    ''' inserts between the two statements.
    ''' </summary>
    Private Shared Function Cliente(ByVal nombre As String) As Integer
        Valor("INSERT INTO clientes (clie_nombres, clie_direccion, clie_cuit, loc_id, clie_habilitado, clie_hab_cta, ent_id) VALUES (?, 'Calle 1', '20-11111111-1', 1, 'SI', 'SI', 1)", nombre)
        Return CInt(Valor("SELECT max(clie_id) FROM clientes"))
    End Function

    <Fact>
    Public Sub La_eliminacion_masiva_pide_la_clave_del_administrador()
        Dim cod = "DLG" & Sello
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_habilitado) VALUES (?, ?, 1, 1, 1, 1, 1, 'SI')", cod, cod)
        ' A lambda so each call counts the rows again at the moment it runs.
        Dim hay = Function() CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", cod))
        ' -1 makes the later check fail if the work never got to run.
        Dim antes As Integer = -1
        EnUI(Sub()
                 ' Each click on Eliminar opens a password prompt. The prompts take, in order, the
                 ' answers queued after this Trabajo.
                 Trabajo(Of Productos_ELIMINACION_MASIVA)(Sub(f)
                                                              f.tbus.Text = cod
                                                              f.bquery.PerformClick()
                                                              Assert.Equal(1, f.grilla.RowCount)
                                                              ' The first three clicks meet the three refused
                                                              ' passwords, so the product must still be there
                                                              ' afterwards.
                                                              For i = 1 To 3
                                                                  f.menuEliminar.PerformClick()
                                                              Next
                                                              antes = hay()
                                                              ' The fourth click meets the administrator's
                                                              ' password and deletes the listed product.
                                                              f.menuEliminar.PerformClick()
                                                          End Sub)
                 ' Wrong, empty and a non-administrator's password are refused; the administrator's goes on.
                 For Each c In {"otra", "", "clave3"}
                     ' Each refused password shows a message. A message answer is therefore queued
                     ' after each prompt answer, keeping the queue in the order the clicks consume
                     ' it.
                     Clave(Of Password_CONF)(c)
                     ResponderMensaje()
                 Next
                 Clave(Of Password_CONF)("admin")
                 ResponderMensaje()
                 ' The form is opened only after the work and every answer are queued.
                 Menu("EliminacionMasivaDeToolStripMenuItem_Click")
                 Espero(Of Productos_ELIMINACION_MASIVA)()
                 ' Three refusals plus one more message after the accepted password give four.
                 Assert.Equal(4, Mensajes.Count)
                 Assert.All(Mensajes.Take(3), Sub(m) Assert.Contains("clave ingresada es incorrecta", m))
             End Sub)
        ' A count of 1 taken after the three refused attempts shows they deleted nothing.
        Assert.Equal(1, antes)
        Assert.Equal(0, hay())
        ' The deleted product leaves a copy in productos_del.
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_del WHERE prod_id = ?", cod)))
    End Sub

    <Fact>
    Public Sub Una_venta_elige_el_cliente_por_parte_del_nombre_y_reiniciarla_pide_la_clave_de_un_usuario()
        ' The run stamp sits in the middle of the name, so the search below matches part of the
        ' name and not just its beginning.
        Dim nombre = "PEREZ " & Sello & " COMPRADOR"
        Cliente(nombre)
        EnUI(Sub()
                 Menu("VentasToolStripMenuItem_Click_1")
                 Dim v = LanteVia.My.MyProject.Forms.VENTAS_ABM
                 Responder(Of Clientes_BUS)(Sub(f)
                                                ' The search text is only a middle fragment, and no
                                                ' search button is clicked. A single row here shows
                                                ' the list filters as the text changes and matches
                                                ' inside names.
                                                f.tbus.Text = Sello & " COMPR"
                                                Assert.Equal(1, f.grilla.RowCount)
                                                Elijo(f.grilla, 0, True)
                                            End Sub)
                 ' BuscoCliente is a private method of the sale form. It opens the customer
                 ' picker, which takes the answer queued just above.
                 Llamo(v, "BuscoCliente")
                 Assert.Equal(nombre, v.lclie_nom.Text)

                 ' init_venta_forma lives on the shared main window. It is set to require a user
                 ' password and restored in Finally, so later tests see the original value.
                 Dim forma = Central.init_venta_forma
                 Central.init_venta_forma = "Contraseña User"
                 Try
                     ' A wrong password is answered with a message, and the sale keeps its
                     ' customer.
                     Clave(Of Password_CONF_USER)("otra")
                     ResponderMensaje()
                     v.binicializo_venta.PerformClick()
                     Assert.Equal(nombre, v.lclie_nom.Text)
                     ' Any active user's password will do.
                     Clave(Of Password_CONF_USER)("clave3")
                     v.binicializo_venta.PerformClick()
                     Assert.Equal("Consumidor Final", v.lclie_nom.Text)
                 Finally
                     Central.init_venta_forma = forma
                     ' Disposing the default instance makes My.Forms build a fresh form the next
                     ' time it is used.
                     v.Dispose()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub El_alquiler_elige_el_cliente_y_cancelar_no_elige_ninguno()
        Dim nombre = "INQUILINO DLG " & Sello
        Cliente(nombre)
        EnUI(Sub()
                 Menu("subMenu_Alquileres_Click")
                 Dim a = LanteVia.My.MyProject.Forms.ALQUILER_V2
                 Responder(Of Clientes_BUS_ALQ)(Sub(f)
                                                    ' The full unique name leaves one row, so row 0 is
                                                    ' the new customer.
                                                    f.tbus.Text = nombre
                                                    Elijo(f.grilla, 0, True)
                                                End Sub)
                 Llamo(a, "BuscoCliente")
                 Assert.Equal(nombre, a.tcliente.Text)
                 ' Closing the picker without choosing must leave the customer box empty rather
                 ' than keep the previous choice.
                 Responder(Of Clientes_BUS_ALQ)(Sub(f) f.Close())
                 Llamo(a, "BuscoCliente")
                 Assert.Equal("", a.tcliente.Text)
                 a.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub La_busqueda_de_clientes_del_menu_abre_la_ficha_del_elegido()
        Dim nombre = "FICHA DLG " & Sello
        Dim id = Cliente(nombre)
        EnUI(Sub()
                 Menu("BuscarClientesToolStripMenuItem_Click")
                 Dim b = LanteVia.My.MyProject.Forms.Clientes_BUS
                 b.tbus.Text = nombre
                 Elijo(b.grilla, 0, True)
                 ' Lets the customer record opened by the double click be shown before it is
                 ' looked up. Last picks the most recently opened visible one.
                 Application.DoEvents()
                 Dim ficha = Application.OpenForms.OfType(Of Clientes_ABM)().Last(Function(x) x.Visible)
                 Assert.Equal(id.ToString(), ficha.tcod.Text)
                 ' The picker closes itself once a customer is chosen.
                 Assert.True(b.IsDisposed)
                 ficha.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub El_pago_a_un_empleado_lo_elige_en_la_busqueda()
        Dim nombre = "EMPLEADO DLG " & Sello
        ' Employee number 99 is fixed; only the name carries the run stamp.
        Valor("INSERT INTO legajos (leg_numero, leg_nomyap, leg_dni, leg_hab) VALUES (99, ?, '30111222', 'SI')", nombre)
        Dim elegido As String = ""
        EnUI(Sub()
                 ' The pay form opens first and then, from its button, the employee search. The
                 ' answers are queued in that same order. The chosen name is read inside the work,
                 ' before the form closes.
                 Trabajo(Of RRHH_PAGOS)(Sub(f)
                                            f.bProveedor.PerformClick()
                                            elegido = f.tclie.Text
                                        End Sub)
                 Responder(Of RRHH_BUS)(Sub(f)
                                            f.tbus.Text = nombre
                                            Elijo(f.grilla, 0, True)
                                        End Sub)
                 Menu("CargaDePagosToolStripMenuItem_Click")
                 Espero(Of RRHH_PAGOS)()
             End Sub)
        Assert.Equal(nombre, elegido)
    End Sub

    <Fact>
    Public Sub El_pedido_a_proveedor_muestra_el_resumen_del_producto()
        Dim cod = "RES" & Sello
        ' The product starts with stock 7 and cost 80. Supplier 1 lists it at 80 as primary, and
        ' one purchase of it is recorded, all for the summary to show.
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_habilitado, prod_stock_act, prod_precos) VALUES (?, ?, 1, 1, 1, 1, 1, 'SI', 7, 80)", cod, cod)
        Valor("INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario) VALUES (1, ?, 80, 'SI')", cod)
        Valor("INSERT INTO compras (prov_id, compra_fecha, compra_fact, ent_id) VALUES (1, now(), '0001-00000001', 1)")
        Valor("INSERT INTO compras_det (compra_id, prod_id, prod_descrip, prod_precio, prod_cant) SELECT max(compra_id), ?, ?, 80, 1 FROM compras", cod, cod)
        Dim stock As String = "", mejor As String = ""
        EnUI(Sub()
                 Menu("GestionDePedidosToolStripMenuItem_Click")
                 Dim p = LanteVia.My.MyProject.Forms.Proveedores_PED
                 p.cprov.Text = "Proveedor General"
                 p.tdes.Text = cod
                 p.bquery.PerformClick()
                 ' The summary reads the current row, so the product's row is made current first.
                 p.grilla.CurrentCell = p.grilla.Rows(0).Cells(0)
                 Responder(Of Productos_RES)(Sub(f)
                                                 stock = f.tstock.Text
                                                 mejor = f.tmejor.Text
                                                 f.Close()
                                             End Sub)
                 p.VerResumenToolStripMenuItem.PerformClick()
                 p.Dispose()
             End Sub)
        ' Read as a number, so the stock's text format does not matter.
        Assert.Equal(7, CDbl(stock))
        ' The best price is shown as the price followed by the supplier's name in parentheses.
        ' Anything after that is not checked.
        Assert.StartsWith("80 (Proveedor General)", mejor)
    End Sub

    <Fact>
    Public Sub El_usuario_cambia_su_clave()
        ' MySQL returns 1 or 0 for the comparison of the stored hash with password('admin2'), read
        ' here as "1" or "0".
        Dim digesto = Function() CStr(Valor("SELECT usu_clave = password('admin2') FROM usuarios WHERE usu_nombre = 'admin'"))
        EnUI(Sub()
                 Try
                     Menu("PrueToolStripMenuItem_Click")
                     Dim f = LanteVia.My.MyProject.Forms.Usuarios_PASS
                     ' A wrong current password comes first, and the message it shows is answered.
                     f.tactual.Text = "otra" : f.tnueva.Text = "admin2" : f.trepite.Text = "admin2"
                     ResponderMensaje()
                     f.menuGuardar.PerformClick()
                     Assert.Equal("0", digesto())
                     f.tactual.Text = "admin"
                     ResponderMensaje()
                     f.menuGuardar.PerformClick()
                     ' The key changes only once the current password is right.
                     Assert.Equal("1", digesto())
                     Assert.Contains("clave actual es incorrecta", Mensajes(0))
                 Finally
                     ' Runs even when an assertion fails, so later tests find the administrator's
                     ' password as 'admin' again.
                     Valor("UPDATE usuarios SET usu_clave = password('admin') WHERE usu_nombre = 'admin'")
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Un_campo_guardado_en_la_factura_B_es_el_que_usa_la_impresion()
        EnUI(Sub()
                 Trabajo(Of Configuracion_PARAM)(Sub(f)
                                                     ' The Día button opens the field setup for that
                                                     ' field of invoice B.
                                                     Assert.Equal("Dia", f.vcampo)
                                                     Assert.Equal("FacturaB", f.vfactura)
                                                     ' Written with a comma as the decimal separator,
                                                     ' which the check below expects to read back as 3.5.
                                                     f.tizq.Text = "3,5"
                                                     f.ttam.Text = "12"
                                                     f.cnegrita.Checked = True
                                                     f.menuGuardar.PerformClick()
                                                 End Sub)
                 Menu("ConfiguracionFacturaBToolStripMenuItem_Click")
                 Dim b = LanteVia.My.MyProject.Forms.Configuracion_FactB
                 b.bdia.PerformClick()
                 Espero(Of Configuracion_PARAM)()
                 b.Dispose()
                 ' A new Configuracion_CLASS reads the saved layout again, the way printing does,
                 ' rather than reusing anything the dialog held.
                 Dim impresion As New Configuracion_CLASS("FacturaB")
                 Assert.Equal(3.5, CDbl(impresion.vdia.margen_izq))
                 Assert.Equal(12, CInt(impresion.vdia.tamanio))
                 Assert.True(impresion.vdia.negrita)
             End Sub)
    End Sub

    <Fact>
    Public Sub La_factura_A_restaura_sus_campos_y_guarda_los_items_por_hoja()
        EnUI(Sub()
                 ' The items-per-page value is saved here so Finally can put it back.
                 Dim items = Central.sys_can_item_fa
                 Menu("ConfiguracionFacturaAToolStripMenuItem_Click")
                 Dim a = LanteVia.My.MyProject.Forms.Configuracion_FactA
                 Try
                     a.menuExportar.PerformClick()
                     a.tcan.Text = "25"
                     a.menuGuardar.PerformClick()
                     ' After Exportar and Guardar, invoice A must have exactly 15 field rows.
                     Assert.Equal(15, CInt(Valor("SELECT count(*) FROM conf_facturas WHERE factura = 'FacturaA'")))
                     Assert.Equal(25, CInt(Valor("SELECT sys_can_item_fa FROM conf_sistema")))
                     ' Saving updates both conf_sistema and the value held by the main window.
                     Assert.Equal(25, Central.sys_can_item_fa)
                 Finally
                     ' Puts back the original count through the same Guardar, so the database and
                     ' the main window agree again.
                     a.tcan.Text = items.ToString()
                     a.menuGuardar.PerformClick()
                     a.Dispose()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub Las_cuotas_de_una_forma_de_pago()
        Dim cuota = "3 CUOTAS " & Sello
        EnUI(Sub()
                 Menu("FormasDePagoToolStripMenuItem_Click")
                 Dim fp = LanteVia.My.MyProject.Forms.Formas_Pago_ABM
                 ' The EFECTIVO row is found by its description in column 1, so the test does not
                 ' depend on row order.
                 Dim fila = fp.grilla.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "EFECTIVO").Index
                 Elijo(fp.grilla, fila)
                 Trabajo(Of Formas_Pago_DET)(Sub(f)
                                                 ' The detail dialog names the payment form selected
                                                 ' in the grid.
                                                 Assert.Equal("EFECTIVO", f.lforma.Text)
                                                 f.tdes.Text = cuota
                                                 f.tvalor.Text = "10"
                                                 f.bAgregar.PerformClick()
                                             End Sub)
                 fp.AgregarCuotasToolStripMenuItem.PerformClick()
                 Espero(Of Formas_Pago_DET)()
                 fp.Dispose()
             End Sub)
        ' The check ties the new installment to fpago_id 1, the id the EFECTIVO row is expected to
        ' have.
        Assert.Equal(10, CDbl(Valor("SELECT valor FROM formas_pago_det WHERE fpago_id = 1 AND descrip = ?", cuota)))
    End Sub

    <Fact>
    Public Sub Los_sub_rubros_de_un_rubro_sin_repetidos()
        Dim sub1 = "SUB DLG " & Sello
        EnUI(Sub()
                 Menu("ABMItemToolStripMenuItem_Click")
                 Dim r = LanteVia.My.MyProject.Forms.rubros_ABM
                 ' Selects the category whose id in column 0 is "1"; its subcategories are checked
                 ' in rubro_id 1 below.
                 Elijo(r.grilla, r.grilla.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(0).Value) = "1").Index)
                 Trabajo(Of SUB_Rubros_ABM)(Sub(f)
                                                f.tdes.Text = sub1
                                                f.bAgregar.PerformClick()
                                                Assert.Equal(1, f.grilla.Rows.Cast(Of DataGridViewRow)().Count(Function(x) CStr(x.Cells(1).Value) = sub1))
                                                f.tdes.Text = sub1
                                                ' Adding the same description a second time must be
                                                ' refused with a message. Its answer is queued after
                                                ' the Trabajo.
                                                f.bAgregar.PerformClick()
                                            End Sub)
                 ResponderMensaje()
                 r.AgregarSubRubroToolStripMenuItem.PerformClick()
                 Espero(Of SUB_Rubros_ABM)()
                 Assert.Contains("ya existe", Mensajes.Single())
                 r.Dispose()
             End Sub)
        ' Only one row reaches the database despite the two attempts.
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM subrubros WHERE descrip = ? AND rubro_id = 1", sub1)))
    End Sub

    <Fact>
    Public Sub El_servicio_tecnico_da_de_alta_un_tecnico()
        Dim tecnico = "TECNICO DLG " & Sello
        EnUI(Sub()
                 Menu("GestionDeServicioToolStripMenuItem_Click")
                 Dim s = LanteVia.My.MyProject.Forms.SERVICIOS_ABM
                 Trabajo(Of TECNICOS_ABM)(Sub(f)
                                              f.tdes.Text = tecnico
                                              f.menuGuardar.PerformClick()
                                          End Sub)
                 ' Opens the technician ABM from the service form. The queued work saves a new
                 ' technician there.
                 s.bAgregarTECNICO.PerformClick()
                 Espero(Of TECNICOS_ABM)()
                 ' The technician list on the service form is refilled after the dialog closes, so
                 ' it includes the new one.
                 Assert.Contains(tecnico, s.ctecnico.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                 s.Dispose()
             End Sub)
        ' A technician added from the service form is stored as active.
        Assert.Equal("SI", CStr(Valor("SELECT activo FROM tecnicos WHERE tecnico = ?", tecnico)))
    End Sub
End Class

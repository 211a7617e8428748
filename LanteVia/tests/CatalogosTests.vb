Imports System.Reflection

''' <summary>
''' The catalog forms, the event log and the two alert lists of the main window, each opened through
''' its menu or toolbar handler.
''' </summary>
Public Class CatalogosTests
    ''' <summary>
    ''' Searches the whole control tree, nested containers included, and takes the first match. An
    ''' unknown name leaves an empty array, so indexing it throws.
    ''' </summary>
    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        ' Every form driven here keeps its toolbar under the name "ToolStrip". PerformClick runs
        ' the item's Click handler as a user click would.
        CType(Control(f, "ToolStrip"), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>Picks the grid row whose column 1 holds the text, as a click on it does.</summary>
    Private Shared Sub ElijoFila(ByVal f As Form, ByVal texto As String)
        Dim g = CType(Control(f, "grilla"), DataGridView)
        ' Column 1 holds the description, and its text is compared exactly. First throws if no row
        ' matches, which fails the test at the step that expected the row.
        Dim fila = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = texto).Index
        g.CurrentCell = g.Rows(fila).Cells(0)
        ' Setting CurrentCell alone raises no CellClick. The protected OnCellClick is called by
        ' reflection so the form's click handler loads the row into its fields, as a real click
        ' does.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(g, New Object() {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    ''' <summary>
    ''' Opens the form through its handler and, as a user would: saves an empty description (refused),
    ''' adds a row, changes it and deletes it. Returns the rows of the table with the name after each step.
    ''' </summary>
    Private Function Catalogo(Of T As Form)(ByVal handler As String, ByVal tabla As String, ByVal campo As String,
                                            Optional ByVal completo As Action(Of Form) = Nothing,
                                            Optional ByVal conFila As Action(Of Form) = Nothing,
                                            Optional ByVal respuestasFila As Action = Nothing) As Integer()
        ' The time down to milliseconds keeps each run's row apart from rows left by earlier runs.
        ' For example, 14:05:09.123 gives "PRUEBA 140509123".
        Dim nombre = "PRUEBA " & Now.ToString("HHmmssfff")
        ' The table and column are concatenated into the SQL because identifiers cannot be bound
        ' as parameters. Only the value travels as a parameter.
        Dim cuenta = Function(n As String) CInt(Valor("SELECT count(*) FROM " & tabla & " WHERE " & campo & " = ?", n))
        Dim pasos As New List(Of Integer)
        Dim falla As Exception = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The steps are posted with BeginInvoke, so they run from the message loop once
                 ' the form has finished opening, not inside the response callback.
                 Responder(Of T)(Sub(f) f.BeginInvoke(Sub()
                     Try
                         Control(f, "tdes").Text = ""
                         Clic(f, "menuGuardar")
                         pasos.Add(CInt(Valor("SELECT count(*) FROM " & tabla)))
                         Control(f, "tdes").Text = nombre
                         ' Some catalogs refuse a save unless a second field is filled. The
                         ' caller's action fills it here, before the first real save.
                         If completo IsNot Nothing Then completo(f)
                         Clic(f, "menuGuardar")
                         ' The new row must exist exactly once. The next step then finds it by its
                         ' description in the grid.
                         pasos.Add(cuenta(nombre))
                         ElijoFila(f, nombre)
                         Control(f, "tdes").Text = nombre & " B"
                         Clic(f, "menuGuardar")
                         ' The old name is gone and the new one counted once, so the save updated
                         ' the chosen row rather than adding another.
                         pasos.Add(cuenta(nombre & " B"))
                         ElijoFila(f, nombre & " B")
                         ' This runs with the renamed row chosen and before the delete. The entity
                         ' test uses it to open the forms tied to that row.
                         If conFila IsNot Nothing Then conFila(f)
                         Clic(f, "menuEliminar")
                         pasos.Add(cuenta(nombre & " B"))
                     Catch ex As Exception
                         falla = ex
                     Finally
                         ' The form is closed in Finally, so the wait loop below ends even when a
                         ' step fails.
                         Clic(f, "menuSalir")
                     End Try
                 End Sub))
                 ' Message answers are lined up in the order the steps raise them. Three plain
                 ' ones come first: the refused empty save, the add and the change. Then come any
                 ' answers for the row action, the Yes for the delete confirmation, and the
                 ' message after the delete.
                 ResponderMensaje()
                 ResponderMensaje()
                 ResponderMensaje()
                 If respuestasFila IsNot Nothing Then respuestasFila()
                 ResponderMensaje(DialogResult.Yes)
                 ResponderMensaje()
                 Dim antes = CInt(Valor("SELECT count(*) FROM " & tabla))
                 Abrir(handler)
                 ' A form opened inside the main window (not modal) is worked while events run here.
                 Do While Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)
                     Application.DoEvents()
                 Loop
                 ' The empty save must leave the row count as it was before the form opened.
                 Assert.Equal(antes, pasos(0))
             End Sub)
        ' The failure is rethrown here, so the test reports the original exception instead of a
        ' later assert.
        If falla IsNot Nothing Then Throw falla
        ' The empty-field message names a different field per table. For example, "transportista"
        ' expects "El Campo Nombre y Apellido no puede ser vacio", "cotizaciones" expects Moneda,
        ' and every other table expects Descripcion.
        Assert.Equal("El Campo " & If(tabla = "transportista", "Nombre y Apellido", If(tabla = "cotizaciones", "Moneda", "Descripcion")) & " no puede ser vacio", Mensajes(0))
        Return pasos.Skip(1).ToArray()
    End Function

    <Fact> Public Sub Bancos()
        ' The three counts mean: the row was added once, renamed once, and then removed.
        Assert.Equal({1, 1, 0}, Catalogo(Of bancos_ABM)("SubMenuBanco_Click", "bancos", "descrip"))
    End Sub

    <Fact> Public Sub Colores_del_deposito()
        Assert.Equal({1, 1, 0}, Catalogo(Of colores_ABM)("SubMenuColores_Click", "colores", "descrip"))
    End Sub

    <Fact> Public Sub Talles_del_deposito()
        Assert.Equal({1, 1, 0}, Catalogo(Of talles_ABM)("SubMenuTalles_Click", "talles", "descrip"))
    End Sub

    <Fact> Public Sub Tarjetas()
        Assert.Equal({1, 1, 0}, Catalogo(Of Tarjetas_ABM)("CargaDeTarjetasToolStripMenuItem_Click", "tarjetas", "descrip"))
    End Sub

    <Fact> Public Sub Transportistas()
        ' The carrier form also needs a document number before it saves.
        Assert.Equal({1, 1, 0}, Catalogo(Of Transportistas_ABM)("SubMenuTransportistas_Click", "transportista", "nomyape",
                                                                 Sub(f) Control(f, "tdoc").Text = "20123456"))
    End Sub

    <Fact> Public Sub Localidades()
        Assert.Equal({1, 1, 0}, Catalogo(Of Localidades_ABM)("LocalidadesToolStripMenuItem_Click", "localidades", "descrip",
                                                              Sub(f) Control(f, "tprov").Text = "BUENOS AIRES"))
    End Sub

    <Fact> Public Sub Tipos_de_IVA()
        Assert.Equal({1, 1, 0}, Catalogo(Of IVA_Tipos)("ABMItem3ToolStripMenuItem_Click", "iva_tipo", "descrip",
                                                        Sub(f) Control(f, "tval").Text = "5"))
    End Sub

    <Fact> Public Sub Cotizaciones()
        Assert.Equal({1, 1, 0}, Catalogo(Of Cotizaciones_ABM)("subMenuCotizaciones_Click", "cotizaciones", "mon_descrip",
                                                               Sub(f) Control(f, "tval").Text = "900"))
    End Sub

    <Fact> Public Sub Entidades_abre_depositos_y_usuarios_de_la_elegida()
        Dim vistas As New List(Of String)
        ' Both buttons are clicked with the renamed row chosen, before the delete.
        Dim abro = Sub(f As Form)
                       CType(Control(f, "bDepositos"), Button).PerformClick()
                       CType(Control(f, "bUsuarios"), Button).PerformClick()
                   End Sub
        ' These responses are registered inside the UI run, just before the delete confirmation is
        ' answered. Each records the entity id and the label shown, then closes its form.
        Dim respondo = Sub()
                           Responder(Of ENTIDAD_VPS)(Sub(d)
                                                     vistas.Add(d.vENT_ID & " " & d.lentidad.Text)
                                                     d.Close()
                                                 End Sub)
                           Responder(Of ENTIDAD_USUARIOS)(Sub(d)
                                                     vistas.Add(d.vENT_ID & " " & d.lentidad.Text)
                                                     d.Close()
                                                 End Sub)
                       End Sub
        Assert.Equal({1, 1, 0}, Catalogo(Of ENTIDADES_ABM)("menuEntidades_Click", "entidades", "ent_descrip", Nothing, abro, respondo))
        Assert.Equal(2, vistas.Count)
        ' Both forms must show the same entity, and it must be the renamed one, so its label ends
        ' in " B".
        Assert.Equal(vistas(0), vistas(1))
        Assert.EndsWith(" B", vistas(0))
    End Sub

    <Fact> Public Sub El_registro_de_sucesos_muestra_el_ingreso_y_filtra_por_tipo()
        EnUI(Sub()
                 IngresoAdministrador()
                 CargoEventoLog("Prueba Sucesos", "Suceso de prueba")
                 Abrir("SucesosToolStripMenuItem_Click")
                 Dim f = Application.OpenForms.OfType(Of Logs_LIST)().Single()
                 Dim g = CType(Control(f, "grilla"), DataGridView)
                 ' The grid is read again on each call, so after the search the list holds the
                 ' filtered rows rather than the first load.
                 Dim tipos = Function() g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Tipo").Value)).ToList()
                 Assert.Contains("Ingreso al Sistema", tipos())
                 Assert.Contains("Prueba Sucesos", tipos())
                 CType(Control(f, "ctipo"), ComboBox).Text = "Prueba Sucesos"
                 Clic(f, "menuBuscar")
                 ' The expected number is today's entries of that type for the logged-in entity.
                 Assert.Equal(CInt(Valor("SELECT count(*) FROM logs WHERE log_tipo = 'Prueba Sucesos' AND ent_id = ? AND log_fecha >= CURDATE()", vclass_login.ent_id)), g.RowCount)
                 ' Every row left after the search must be of the chosen type.
                 Assert.True(tipos().All(Function(t) t = "Prueba Sucesos"))
                 Clic(f, "menuSalir")
             End Sub)
    End Sub

    ''' <summary>Opens the alert list through its toolbar handler and returns the codes it lists.</summary>
    Private Function Alerta(Of T As Form)(ByVal handler As String) As List(Of String)
        Dim codigos As New List(Of String)
        ' The response copies column 0 of each row and closes the list. It is registered before
        ' Abrir so it is in place when the list opens.
        Responder(Of T)(Sub(f)
                            codigos.AddRange(CType(Control(f, "grilla"), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                            Clic(f, "menuSalir")
                        End Sub)
        Abrir(handler)
        Return codigos
    End Function

    <Fact> Public Sub La_alerta_de_stock_lista_lo_que_cuenta_su_boton()
        ' The code is made unique per run, so Contains cannot match a product left by an earlier
        ' run.
        Dim codigo = "ALERTA" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The current stock of 2 is below the critical stock of 5, so this product should
                 ' be listed as an alert.
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_stock_act, prod_stock_cri) VALUES (?, 'PRUEBA ALERTA', 1, 1, 1, 1, 1, 2, 5)", codigo)
                 Try
                     ' The button text is refreshed from the same data the list reads, so the
                     ' count in its text must equal the number of rows listed.
                     ALERTAS_TEXTO_BOTON(Central.menuAlerta)
                     Dim lista = Alerta(Of ALERTA_PROD_LIST)("menuAlerta_Click")
                     Assert.Contains(codigo, lista)
                     Assert.Equal("ALERTAS (" & lista.Count & ")", Central.menuAlerta.Text)
                 Finally
                     ' The product is removed even when an assert fails, so later runs do not see
                     ' it.
                     Valor("DELETE FROM productos WHERE prod_id = ?", codigo)
                 End Try
             End Sub)
    End Sub

    <Fact> Public Sub La_alerta_de_cuentas_lista_lo_que_cuenta_su_boton()
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO clientes (clie_nombres, ent_id) VALUES ('PRUEBA ALERTA CTA', 1)")
                 ' The id is read right after the insert and passed to every later statement as
                 ' text, to match the codes read from the grid.
                 Dim clie = CStr(Valor("SELECT LAST_INSERT_ID()"))
                 ' This writes a DEUDA dated 60 days back and a PAGO of 0 dated 40 days back.
                 Valor("INSERT INTO cuenta_corriente (cliente_id, fecha, operacion, monto) VALUES (?, CURDATE() - INTERVAL 60 DAY, 'DEUDA', 100), (?, CURDATE() - INTERVAL 40 DAY, 'PAGO', 0)", clie, clie)
                 ' The setting is saved here and restored in Finally, so other tests keep their
                 ' threshold.
                 Dim dias = Central.seg_aler_ctacte
                 Try
                     ' With a 30-day threshold, the 40-day-old PAGO is old enough for the customer
                     ' to be listed.
                     Central.seg_aler_ctacte = 30
                     ALERTAS_TEXTO_BOTON_CTA(Central.menuAlertaCTA)
                     Dim lista = Alerta(Of ALERTA_CTACTE_LIST)("menuAlertaCTA_Click")
                     Assert.Contains(clie, lista)
                     Assert.Equal("ALERTA CTA (" & lista.Count & ")", Central.menuAlertaCTA.Text)
                     ' At 41 days, one day past the PAGO, the customer must drop out of the list.
                     Central.seg_aler_ctacte = 41
                     Assert.DoesNotContain(clie, Alerta(Of ALERTA_CTACTE_LIST)("menuAlertaCTA_Click"))
                 Finally
                     Central.seg_aler_ctacte = dias
                     Valor("DELETE FROM cuenta_corriente WHERE cliente_id = ?", clie)
                     Valor("DELETE FROM clientes WHERE clie_id = ?", clie)
                 End Try
             End Sub)
    End Sub
End Class

Imports System.Reflection

''' <summary>
''' The Configuraciones and Entidades menus and the background work of the main window, each job opened
''' through its menu handler as the program does.
''' </summary>
Public Class ConfiguracionTests
    ''' <summary>
    ''' Finds the named control anywhere in the form's control tree, searching nested containers
    ''' too. The first match is taken, so a name that is missing throws IndexOutOfRangeException
    ''' instead of returning Nothing.
    ''' </summary>
    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    ''' <summary>
    ''' Presses the toolbar item named boton on the control called "ToolStrip". PerformClick raises
    ''' the item's Click handler just as a mouse click would. An item name that doesn't exist makes
    ''' Items(boton) return Nothing, so the call fails.
    ''' </summary>
    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        CType(Control(f, "ToolStrip"), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>Picks the grid row whose column holds the text, as a click on it does.</summary>
    Private Shared Sub ElijoFila(ByVal f As Form, ByVal texto As String, Optional ByVal columna As Integer = 1, Optional ByVal grilla As String = "grilla")
        ' Looks up the grid by name. The default "grilla" is the grid of the catalog forms, and
        ' other names let a form with several grids be driven.
        Dim g = CType(Control(f, grilla), DataGridView)
        ' Compares the cell in columna (column 1 by default, column 0 for forms keyed by their id)
        ' as a string. First throws if no row holds the text, so a missing row fails the test here
        ' and not at a later assertion.
        Dim fila = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = texto).Index
        ' Moves the current cell to the row first, so handlers that read CurrentRow see the chosen
        ' row.
        g.CurrentCell = g.Rows(fila).Cells(0)
        ' OnCellClick is protected, so it is called through reflection. This raises CellClick with
        ' column 0 and the chosen row index, which is the event the forms use to load a row into
        ' their edit fields.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(g, New Object() {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    ''' <summary>
    ''' Opens the form T through its menu handler and runs the steps on it once it shows, answering Yes
    ''' (or OK) to each message box (their texts go to Mensajes); closes it at the end. otras registers
    ''' the answers for the windows the steps open.
    ''' </summary>
    Private Shared Sub Trabajo(Of T As Form)(ByVal handler As String, ByVal pasos As Action(Of T), Optional ByVal otras As Action = Nothing)
        ' Any exception thrown by the steps is stored here and rethrown after the UI work ends, so
        ' an assertion that fails inside the form still fails the test.
        Dim falla As Exception = Nothing
        ' Holds the form instance once it shows, so it can be disposed after its loop ends.
        Dim abierta As T = Nothing
        ' All of the job runs on the UI thread through EnUI, because the forms and the main window
        ' must be touched from the thread that owns them.
        EnUI(Sub()
                 ' Each job starts from the administrator's session, so the menus it opens are
                 ' enabled for that profile.
                 IngresoAdministrador()
                 ' The answer is registered before Abrir opens the window, so it is in place when
                 ' the window appears. BeginInvoke posts the steps to the message queue, so they
                 ' run only after the window has finished showing and its own Load work is done.
                 Responder(Of T)(Sub(f) f.BeginInvoke(Sub()
                                                          abierta = f
                                                          Try
                                                              ' The steps run while the window is open, and the
                                                              ' database counts or field values they gather go
                                                              ' into the caller's lists.
                                                              pasos(f)
                                                          Catch ex As Exception
                                                              falla = ex
                                                          Finally
                                                              ' Closing in Finally ends the window's modal loop
                                                              ' even when a step throws, so the wait below always
                                                              ' ends. A step may already have closed or disposed
                                                              ' the window, which is why IsDisposed is checked.
                                                              If Not f.IsDisposed Then f.Close()
                                                          End Try
                                                      End Sub))
                 ' Extra answers, for windows that the steps themselves open, are registered after
                 ' those of the main form and before the window opens.
                 If otras IsNot Nothing Then otras()
                 ' Twenty Yes answers are queued ahead of time for the confirmation and notice
                 ' boxes the steps raise (for example, the confirmation a delete asks for).
                 ' Message texts are collected in Mensajes, which the tests check by position.
                 For i = 1 To 20
                     ResponderMensaje(DialogResult.Yes)
                 Next
                 ' Calls the main window's menu handler by name, so the form opens the same way
                 ' the menu opens it.
                 Abrir(handler)
                 ' Pumps messages until no visible form of type T is left. This covers a form
                 ' shown without a modal loop, which would otherwise let the job return while it
                 ' is still open.
                 Do While Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)
                     Application.DoEvents()
                 Loop
                 ' A window shown modally is only hidden on closing; disposed, as the program does after most.
                 If abierta IsNot Nothing Then abierta.Dispose()
             End Sub)
        ' Rethrown outside EnUI, on the test's own thread.
        If falla IsNot Nothing Then Throw falla
    End Sub

    ''' <summary>
    ''' A catalog form: an empty description is refused, two rows are added, found by the search and
    ''' exported, one renamed and both deleted.
    ''' Returns the count of rows named as each step left them (and the rows the search lists and the export holds).
    ''' </summary>
    Private Function Catalogo(Of T As Form)(ByVal handler As String, ByVal tabla As String, ByVal campo As String) As Integer()
        ' The milliseconds in the time stamp make the names unique for each run, so rows from
        ' earlier runs don't change the counts.
        Dim nombre = "PRUEBA " & Now.ToString("HHmmssfff")
        ' Counts the rows of the table whose field equals n exactly. The value is passed as a
        ' parameter, while the table and field names come from the calling test.
        Dim cuenta = Function(n As String) CInt(Valor("SELECT count(*) FROM " & tabla & " WHERE " & campo & " = ?", n))
        Dim pasos As New List(Of Integer)
        ' The starting row count of the whole table, so the first step measures only the rows that
        ' the save with an empty description added.
        Dim antes = 0
        Trabajo(Of T)(handler, Sub(f)
                                   ' Counted inside the steps, once the form is open, so any rows
                                   ' the form creates while loading are already included.
                                   antes = CInt(Valor("SELECT count(*) FROM " & tabla))
                                   Control(f, "tdes").Text = ""
                                   Clic(f, "menuGuardar")
                                   ' Step 1, with an expected value of 0: a save with an empty
                                   ' description must add no row, and its refusal message is
                                   ' Mensajes(0).
                                   pasos.Add(CInt(Valor("SELECT count(*) FROM " & tabla)) - antes)
                                   ' Saves two new rows one after the other. Setting the text with
                                   ' no row chosen makes each Guardar create a row.
                                   For Each n In {nombre, nombre & " 2"}
                                       Control(f, "tdes").Text = n
                                       Clic(f, "menuGuardar")
                                   Next
                                   ' Step 2, with an expected value of 2: both new names are
                                   ' stored exactly once.
                                   pasos.Add(cuenta(nombre) + cuenta(nombre & " 2"))
                                   ' The search text is the base name. The "nombre 2" row begins
                                   ' with it, so a search on it lists both rows, giving the 2
                                   ' expected in step 3.
                                   CType(Control(f, "ToolStrip"), ToolStrip).Items("tbus").Text = nombre
                                   Clic(f, "menuBuscar")
                                   pasos.Add(CType(Control(f, "grilla"), DataGridView).RowCount)
                                   ' One second of slack before the export, so the >= comparison
                                   ' doesn't miss a file whose write time rounds to the same
                                   ' instant.
                                   Dim desde = Now.AddSeconds(-1)
                                   Clic(f, "menuExportar")
                                   ' Step 4 reads every .csv file in the temp or startup folder
                                   ' that was written since the export, and counts the lines
                                   ' holding ";" followed by the base name. Both new rows match,
                                   ' so the expected value is 2. A line in another file written in
                                   ' that second would also count.
                                   pasos.Add({IO.Path.GetTempPath(), Application.StartupPath}.SelectMany(Function(d) IO.Directory.GetFiles(d, "*.csv")).Where(Function(a) IO.File.GetLastWriteTime(a) >= desde) _
                                             .SelectMany(AddressOf IO.File.ReadAllLines).Count(Function(l) l.Contains(";" & nombre)))
                                   ' Choosing the row loads it into the form, so the next Guardar
                                   ' updates that row in place instead of adding a new one.
                                   ElijoFila(f, nombre)
                                   Control(f, "tdes").Text = nombre & " B"
                                   Clic(f, "menuGuardar")
                                   ' Step 5, with an expected value of 1: the renamed row exists
                                   ' once under the " B" name, which also shows the update
                                   ' replaced the row and didn't copy it.
                                   pasos.Add(cuenta(nombre & " B"))
                                   ' Each delete picks its row first, and its confirmation is
                                   ' answered by one of the queued Yes answers.
                                   For Each n In {nombre & " B", nombre & " 2"}
                                       ElijoFila(f, n)
                                       Clic(f, "menuEliminar")
                                   Next
                                   ' Step 6, with an expected value of 0: neither row remains, so
                                   ' the catalog is left as it was.
                                   pasos.Add(cuenta(nombre & " B") + cuenta(nombre & " 2"))
                               End Sub)
        ' The refusal of the empty description is the first message of the job.
        Assert.Contains("no puede ser vacio", Mensajes(0))
        Return pasos.ToArray()
    End Function

    <Fact> Public Sub Rubros()
        ' The six expected values are the steps of Catalogo in order: refused 0, created 2, found
        ' 2, exported 2, renamed 1, deleted 0. The same sequence is checked for each catalog form
        ' below.
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of rubros_ABM)("ABMItemToolStripMenuItem_Click", "rubros", "descrip"))
    End Sub

    <Fact> Public Sub Marcas()
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of Marcas_ABM)("MarcasToolStripMenuItem_Click", "marcas", "descrip"))
    End Sub

    <Fact> Public Sub Detalle_de_gastos()
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of Gastos_Detalle_ABM)("DetalleDeGastosToolStripMenuItem_Click", "gastos_det", "descrip"))
    End Sub

    <Fact> Public Sub Tipos_de_mercaderia()
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of TIPO_MERCADERIA_ABM)("TipoDeProductosToolStripMenuItem_Click", "productos_tipo", "descrip"))
    End Sub

    <Fact> Public Sub Categorias_de_clientes()
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of CLIENTES_CAT_ABM)("CategoriasDeClientesToolStripMenuItem_Click", "clientes_cat", "descrip"))
    End Sub

    <Fact> Public Sub Unidades()
        Assert.Equal({0, 2, 2, 2, 1, 0}, Catalogo(Of UNIDADES_ABM)("menuUnidades_Click", "unidades", "descrip"))
    End Sub

    <Fact> Public Sub Depositos()
        Dim pasos As New List(Of Integer)
        Trabajo(Of DEPOSITOS_VPS_ABM)("menuDeposito_Click", Sub(f)
                                                                ' An empty name is saved first, so the refusal of an
                                                                ' empty depot name is Mensajes(0).
                                                                f.tdes.Text = ""
                                                                f.menuGuardar.PerformClick()
                                                                f.tdes.Text = "PRUEBA DEPOSITO"
                                                                f.menuGuardar.PerformClick()
                                                                ' Expected to be 0: the creation is refused for the
                                                                ' administrator, and that refusal is Mensajes(1).
                                                                pasos.Add(CInt(Valor("SELECT count(*) FROM vps WHERE vps_descrip = 'PRUEBA DEPOSITO'")))
                                                                ElijoFila(f, "Deposito 1")
                                                                f.tdes.Text = "Deposito 1 B"
                                                                f.menuGuardar.PerformClick()
                                                                ' The renamed depot keeps id 1 and stays enabled
                                                                ' ('SI'), so an update doesn't disable it or give it
                                                                ' a new id.
                                                                pasos.Add(CInt(Valor("SELECT count(*) FROM vps WHERE vps_id = 1 AND vps_descrip = 'Deposito 1 B' AND vps_hab = 'SI'")))
                                                                ' The grid holds the new name after the save, so the
                                                                ' row is chosen by "Deposito 1 B" to rename it back
                                                                ' and leave the shared data as it was.
                                                                ElijoFila(f, "Deposito 1 B")
                                                                f.tdes.Text = "Deposito 1"
                                                                f.menuGuardar.PerformClick()
                                                                pasos.Add(CInt(Valor("SELECT count(*) FROM vps WHERE vps_id = 1 AND vps_descrip = 'Deposito 1'")))
                                                            End Sub)
        Assert.Equal("El Campo VPS Nombre no puede ser vacio", Mensajes(0))
        ' Only the maker's support user may create a depot; renaming one is open to the administrator.
        Assert.Contains("EL usuario no posee permisos", Mensajes(1))
        Assert.Equal({0, 1, 1}, pasos.ToArray())
    End Sub

    <Fact> Public Sub Formas_de_pago()
        Dim pasos As New List(Of Integer)
        ' Counts payment methods of entity 1 that meet the given SQL condition. The condition is
        ' pasted into the query text.
        Dim cuenta = Function(condicion As String) CInt(Valor("SELECT count(*) FROM formas_pago WHERE ent_id = 1 AND " & condicion))
        Trabajo(Of Formas_Pago_ABM)("FormasDePagoToolStripMenuItem_Click", Sub(f)
                                                                              f.tdes.Text = ""
                                                                              ' An empty description is refused first, giving
                                                                              ' Mensajes(0).
                                                                              f.menuGuardar.PerformClick()
                                                                              f.tdes.Text = "PRUEBA FP"
                                                                              ' With a description but an empty order, the save is
                                                                              ' refused with "Ingrese un orden", which is
                                                                              ' Mensajes(1).
                                                                              f.tord.Text = ""
                                                                              f.menuGuardar.PerformClick()
                                                                              ' Expected to be 0: neither refused save added a
                                                                              ' row.
                                                                              pasos.Add(cuenta("descrip LIKE 'PRUEBA FP%'"))
                                                                              f.tord.Text = "8"
                                                                              ' The first row is saved with order 8 and cash box
                                                                              ' "NO".
                                                                              f.cCaja.Text = "NO"
                                                                              f.menuGuardar.PerformClick()
                                                                              f.tdes.Text = "PRUEBA FP 2"
                                                                              f.tord.Text = "9"
                                                                              f.menuGuardar.PerformClick()
                                                                              ' Expected to be 2. The second row must hold order 9
                                                                              ' and cash box 'SI', so the "NO" of the first save
                                                                              ' does not carry over into the next new row.
                                                                              pasos.Add(cuenta("(descrip = 'PRUEBA FP' AND orden = 8 AND caja = 'NO' OR descrip = 'PRUEBA FP 2' AND orden = 9 AND caja = 'SI')"))
                                                                              ElijoFila(f, "PRUEBA FP")
                                                                              ' Choosing "PRUEBA FP" loads it into the form, so
                                                                              ' only its order changes, from 8 to 10.
                                                                              f.tord.Text = "10"
                                                                              f.menuGuardar.PerformClick()
                                                                              ' Expected to be 1: the chosen row got the new
                                                                              ' order.
                                                                              pasos.Add(cuenta("descrip = 'PRUEBA FP' AND orden = 10"))
                                                                              For Each n In {"PRUEBA FP", "PRUEBA FP 2"}
                                                                                  ElijoFila(f, n)
                                                                                  f.menuEliminar.PerformClick()
                                                                              Next
                                                                              ' Expected to be 0 after both deletes. LIKE 'PRUEBA
                                                                              ' FP%' covers both names at once.
                                                                              pasos.Add(cuenta("descrip LIKE 'PRUEBA FP%'"))
                                                                          End Sub)
        Assert.Equal({"El Campo Descripcion no puede ser vacio", "Ingrese un orden"}, Mensajes.Take(2).ToArray())
        Assert.Equal({0, 2, 1, 0}, pasos.ToArray())
    End Sub

    <Fact> Public Sub Talonarios()
        ' Reads the current number of a numbering series of entity 1, given its id, as text.
        Dim numero = Function(id As String) CStr(Valor("SELECT tal_numero FROM talonario WHERE tal_id = ? AND ent_id = 1", id))
        ' The two numbers are kept so the last steps can put them back, and the final assertion
        ' can check that they were.
        Dim antes = {numero("PRODUCCION"), numero("ALQUILER")}
        Dim vistos As New List(Of String)
        Trabajo(Of TALONARIOS_ABM)("TalonariosDeNumeracionToolStripMenuItem_Click", Sub(f)
                                                                                       ' Series are picked by their id in column 0 of the
                                                                                       ' grid, not by the default column 1.
                                                                                       ElijoFila(f, "PRODUCCION", 0)
                                                                                       f.tdes.Text = ""
                                                                                       ' An empty number is refused, giving Mensajes(0),
                                                                                       ' and the next save with "500" goes to the same
                                                                                       ' chosen series.
                                                                                       f.menuGuardar.PerformClick()
                                                                                       f.tdes.Text = "500"
                                                                                       f.menuGuardar.PerformClick()
                                                                                       ElijoFila(f, "ALQUILER", 0)
                                                                                       f.tdes.Text = "77"
                                                                                       f.menuGuardar.PerformClick()
                                                                                       ' Reads both stored numbers while the new values are
                                                                                       ' in place. The expected values are "500" and "77",
                                                                                       ' one for each series.
                                                                                       vistos.AddRange({numero("PRODUCCION"), numero("ALQUILER")})
                                                                                       For i = 0 To 1
                                                                                           ' Picks each series again by index, so PRODUCCION
                                                                                           ' gets antes(0) back and ALQUILER gets antes(1).
                                                                                           ElijoFila(f, {"PRODUCCION", "ALQUILER"}(i), 0)
                                                                                           f.tdes.Text = antes(i)
                                                                                           f.menuGuardar.PerformClick()
                                                                                       Next
                                                                                   End Sub)
        Assert.Equal("El Talonario Numero no puede ser vacio", Mensajes(0))
        Assert.Equal({"500", "77"}, vistos.ToArray())
        Assert.Equal(antes, {numero("PRODUCCION"), numero("ALQUILER")})
    End Sub

    <Fact> Public Sub Usuarios()
        ' Seconds make the user name unique for each run. The second save below reuses it to
        ' trigger the duplicate check.
        Dim nombre = "prueba" & Now.ToString("HHmmss")
        Dim pasos As New List(Of String)
        ' Builds one text value per user: full name, profile, active flag, whether the stored
        ' password equals PASSWORD of the user name (1 or 0), and how many links to entity 1 it
        ' has. BINARY makes the password comparison case and byte exact.
        Dim fila = Function() CStr(Valor("SELECT concat(usu_nomyap, '|', usu_perfil, '|', usu_activo, '|', BINARY usu_clave = BINARY PASSWORD(usu_nombre), '|', " &
                                         "(SELECT count(*) FROM entidades_usuarios e WHERE e.usu_id = u.usu_id AND ent_id = 1)) FROM usuarios u WHERE usu_nombre = ?", nombre))
        Trabajo(Of Usuarios_ABM)("AdminUsuariosToolStripMenuItem_Click", Sub(f)
                                                                             ' A save with nothing entered is refused, giving
                                                                             ' Mensajes(0).
                                                                             f.menuGuardar.PerformClick()
                                                                             f.tusu.Text = nombre
                                                                             f.tdes.Text = "Usuario de Prueba"
                                                                             f.cper.Text = "Vendedor"
                                                                             f.menuGuardar.PerformClick()
                                                                             ' Expected value: "Usuario de Prueba|3|SI|1|1". A
                                                                             ' new user is active, its password is set from its
                                                                             ' own name, and it is linked to entity 1.
                                                                             pasos.Add(fila())
                                                                             f.tusu.Text = nombre
                                                                             f.tdes.Text = "Otro"
                                                                             f.cper.Text = "Vendedor"
                                                                             ' A second user with the same name must be refused.
                                                                             ' The next count staying at 1 shows no duplicate row
                                                                             ' was stored.
                                                                             f.menuGuardar.PerformClick()
                                                                             pasos.Add(CStr(Valor("SELECT count(*) FROM usuarios WHERE usu_nombre = ?", nombre)))
                                                                             ' Nuevo clears the form before a row is chosen, so
                                                                             ' the next save edits the existing user and doesn't
                                                                             ' add one.
                                                                             f.menuNuevo.PerformClick()
                                                                             ElijoFila(f, nombre)
                                                                             f.tdes.Text = "Usuario Encargado"
                                                                             f.cper.Text = "Encargado"
                                                                             ' Unchecking chab stores the user as inactive, which
                                                                             ' shows as "NO" in the third value.
                                                                             f.chab.Checked = False
                                                                             f.menuGuardar.PerformClick()
                                                                             pasos.Add(fila())
                                                                             ' The password is changed directly in the database,
                                                                             ' so the reset below has something to undo.
                                                                             Valor("UPDATE usuarios SET usu_clave = PASSWORD('otra') WHERE usu_nombre = ?", nombre)
                                                                             ElijoFila(f, nombre)
                                                                             ' After the reset, the fourth field goes back to 1,
                                                                             ' meaning the password equals PASSWORD(usu_nombre)
                                                                             ' again.
                                                                             f.bResetPass.PerformClick()
                                                                             pasos.Add(fila())
                                                                             ' The user is still chosen from the reset step, so
                                                                             ' this delete removes it. The expected count
                                                                             ' afterwards is 0.
                                                                             f.menuEliminar.PerformClick()
                                                                             pasos.Add(CStr(Valor("SELECT count(*) FROM usuarios WHERE usu_nombre = ?", nombre)))
                                                                         End Sub)
        ' Removes the entity links left pointing at users that no longer exist, including the one
        ' of the user just deleted.
        Valor("DELETE FROM entidades_usuarios WHERE usu_id NOT IN (SELECT usu_id FROM usuarios)")
        Assert.Equal("El Campo Usuario no puede ser vacio", Mensajes(0))
        ' The duplicate name message can be anywhere in the list, since its position depends on
        ' the other answered boxes.
        Assert.Contains("El nombre de usuario seleccionado ya esta en uso.", Mensajes)
        Assert.Equal({"Usuario de Prueba|3|SI|1|1", "1", "Usuario Encargado|2|NO|1|1", "Usuario Encargado|2|NO|1|1", "0"}, pasos.ToArray())
    End Sub

    <Fact> Public Sub Conexiones_a_sucursales()
        Dim nombre = "SUCURSAL " & Now.ToString("HHmmss")
        Dim pasos As New List(Of String)
        ' The stored server, database, user and default flag of the connection with the given
        ' name, as text. If no row matches, the result is Nothing.
        Dim fila = Function(n As String) CStr(Valor("SELECT concat(server, '|', db, '|', usu, '|', def) FROM conexiones WHERE name = ?", n))
        Trabajo(Of Conexiones_ABM)("ConfiguracionDeConexionesToolStripMenuItem_Click", Sub(f)
                                                                                           f.menuNuevo.PerformClick()
                                                                                           f.tnombre.Text = nombre
                                                                                           f.tser.Text = "localhost"
                                                                                           f.tbd.Text = "sccplat_demo"
                                                                                           f.tusu.Text = "sccplat"
                                                                                           ' Probing with no password gives "faltan datos de la
                                                                                           ' Clave", which is Mensajes(0).
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           ' Saving an untested connection is refused with "no
                                                                                           ' ha sido probada", which is Mensajes(1).
                                                                                           f.menuGuardar.PerformClick()
                                                                                           f.tpas.Text = "sccplat"
                                                                                           ' With the password filled in, the probe succeeds
                                                                                           ' (Mensajes(2)), which lets the next Guardar store
                                                                                           ' the connection.
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           f.menuGuardar.PerformClick()
                                                                                           ' Expected value:
                                                                                           ' "localhost|sccplat_demo|sccplat|NO". The new
                                                                                           ' connection is not the default one.
                                                                                           pasos.Add(fila(nombre))
                                                                                           ElijoFila(f, nombre)
                                                                                           ' Editing must be started from its own menu before
                                                                                           ' the fields of a chosen connection are saved.
                                                                                           f.MenuEditarConexion.PerformClick()
                                                                                           f.tnombre.Text = nombre & " B"
                                                                                           ' A changed connection has to be probed again before
                                                                                           ' Guardar accepts it.
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           f.menuGuardar.PerformClick()
                                                                                           ' Same values under the " B" name, so the edit
                                                                                           ' renamed the row and did not add a second one.
                                                                                           pasos.Add(fila(nombre & " B"))
                                                                                           ElijoFila(f, nombre & " B")
                                                                                           f.MenuEliminarConexion.PerformClick()
                                                                                           ' After the delete the lookup finds no row, and the
                                                                                           ' expected value is Nothing.
                                                                                           pasos.Add(fila(nombre & " B"))
                                                                                       End Sub)
        Assert.Equal({"ATENCION, faltan datos de la Clave", "ATENCION, la conexion ingresada no ha sido probada"}, Mensajes.Take(2).ToArray())
        Assert.StartsWith("La conexion fue probada exitosamente.", Mensajes(2))
        Assert.Equal({"localhost|sccplat_demo|sccplat|NO", "localhost|sccplat_demo|sccplat|NO", Nothing}, pasos.ToArray())
    End Sub

    ''' <summary>The configuration rows of the entity as text, but the dates other jobs stamp.</summary>
    Private Shared Function Configuracion() As String
        ' One line per column, in the form "table.column=value", so the texts taken before and
        ' after a job can be compared as a whole.
        Dim texto As New Text.StringBuilder
        For Each tabla In {"conf_com", "conf_codebar", "conf_sistema", "conf_seguridad", "conf_ventas", "config_tickets", "conf_afip", "conf_remoto"}
            ' Each table is read on the program's shared ODBC connection, and the Using block
            ' closes the reader before the next table is queried.
            Using cmd As New OdbcCommand("SELECT * FROM " & tabla & " WHERE ent_id = 1", class_ConexionODBC.CONN), dr = cmd.ExecuteReader()
                Do While dr.Read()
                    For i = 0 To dr.FieldCount - 1
                        ' Columns starting with "fec_" and last_backup are skipped, so dates
                        ' stamped by other work don't make the comparison fail. Convert.ToString
                        ' turns a database null into an empty string.
                        If Not dr.GetName(i).StartsWith("fec_") And dr.GetName(i) <> "last_backup" Then texto.Append(tabla & "." & dr.GetName(i) & "=" & Convert.ToString(dr(i)) & vbLf)
                    Next
                Loop
            End Using
        Next
        Return texto.ToString()
    End Function

    <Fact> Public Sub Configuracion_del_sistema_muestra_cada_seccion_y_guarda_lo_cambiado()
        Dim antes = ""
        Dim secciones As New List(Of String)
        Dim guardado = "", rechazado = "", restaurado = ""
        Dim local = 0
        ' The form shows and saves what the main window holds, as loaded at login; other tests change
        ' some of it in memory only.
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Every section is reloaded from the database into the main window before the
                 ' form opens, so the form starts from the stored values.
                 RecuperoConf_AFIP() : RecuperoConf_Comercial() : RecuperoConf_CodigoBarras() : RecuperoConf_Sistema() : RecuperoConf_LOCAL()
                 RecuperoConf_Seguridad() : RecuperoConf_Ventas() : RecuperoConf_Etiquetas() : RecuperoConf_REMOTA()
             End Sub)
        Trabajo(Of Configuracion_ABM)("ConfiguracionDelSistemaToolStripMenuItem_Click", Sub(f)
            ' Taken inside the job, once the form has loaded, as the baseline that restaurado must
            ' equal at the end.
            antes = Configuracion()
            ' Records whether this host already had a conf_local row, because saving the form can
            ' create one that must then be removed.
            local = CInt(Valor("SELECT count(*) FROM conf_local WHERE host = ?", vclass_login.HostUsuario))
            ' Each button of the left bar shows its section alone, with all its fields inside it.
            Dim barra = CType(Control(f, "OutlookBar1"), OutlookStyleControls.OutlookBar)
            ' The bar reacts to mouse clicks, and OnMouseClick is protected, so it is invoked
            ' through reflection with a synthetic left click.
            Dim clic = GetType(OutlookStyleControls.OutlookBar).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            For i = 0 To barra.Buttons.Count - 1
                ' The click lands 5 pixels below the top of button i, with buttons stacked
                ' ButtonHeight apart. For example, with a height of 30, button 2 is hit at y = 65.
                clic.Invoke(barra, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, i * barra.ButtonHeight + 5, 0)})
                For Each p In CType(Control(f, "SplitContainer1"), SplitContainer).Panel2.Controls.Cast(Of Control)().Where(Function(c) c.Visible)
                    ' Each visible panel is recorded by name, with " corta" added if any child
                    ' reaches past the panel's right or bottom edge. The expected list has nine
                    ' names and no " corta".
                    secciones.Add(p.Name & IIf(p.Controls.Cast(Of Control)().All(Function(c) c.Right <= p.Width And c.Bottom <= p.Height), "", " corta"))
                Next
            Next
            ' The original field values are kept so the Finally block can put them back even if an
            ' assertion or save fails.
            Dim originales = {f.tcom_tel.Text, f.tenc_rem.Text, f.csys_dias.Text, f.tlista5.Text, f.tmail_cc.Text}
            Dim etiquetas = {f.seg_etiqueta_ven.Checked, f.seg_etiqueta_enc.Checked}
            Try
                f.tcom_tel.Text = "4444-5555"
                f.tenc_rem.Text = "REMITO X"
                f.csys_dias.Text = "45"
                f.seg_etiqueta_ven.Checked = False
                f.seg_etiqueta_enc.Checked = True
                f.tlista5.Text = "Mayorista"
                f.tmail_cc.Text = "copia@comercio.example"
                ' A non-numeric expiry day count makes the whole save fail, so none of the other
                ' changed fields reach the database.
                f.ven_dias_cad.Text = "x"
                f.menuGuardar.PerformClick()
                ' Still "0000-0000", the phone number stored before the refused save.
                rechazado = CStr(Valor("SELECT com_telefono FROM conf_com WHERE ent_id = 1"))
                ' With a valid day count, the same save now stores every changed field.
                f.ven_dias_cad.Text = "0"
                f.menuGuardar.PerformClick()
                ' Joins the saved values from six tables with the main window's in-memory phone
                ' number and day count. This checks that both the database and the running session
                ' were updated. The two checkboxes show up as "01", and the "REMITO X" text
                ' appears twice because both tables store it.
                guardado = CStr(Valor("SELECT concat(com_telefono, '|', c.enc_remito, '|', sys_cant_dias, '|', seg_etiqueta_ven, seg_etiqueta_enc, '|', ven_lista5, '|', tmail_cc, '|', ctic.enc_remito) " &
                                      "FROM conf_com c JOIN conf_sistema s USING (ent_id) JOIN conf_seguridad USING (ent_id) JOIN conf_ventas USING (ent_id) JOIN conf_remoto USING (ent_id) " &
                                      "JOIN config_tickets ctic USING (ent_id) WHERE c.ent_id = 1")) & "|" & Central.com_telefono & "|" & Central.sys_cant_dias
            Finally
                f.tcom_tel.Text = originales(0)
                f.tenc_rem.Text = originales(1)
                f.csys_dias.Text = originales(2)
                f.tlista5.Text = originales(3)
                f.tmail_cc.Text = originales(4)
                f.seg_etiqueta_ven.Checked = etiquetas(0)
                f.seg_etiqueta_enc.Checked = etiquetas(1)
                ' The restore save needs a valid day count too, or it would be refused like the
                ' first one.
                f.ven_dias_cad.Text = "0"
                f.menuGuardar.PerformClick()
                ' Only removed when the host had no conf_local row before the test, so a row that
                ' already existed is kept.
                If local = 0 Then Valor("DELETE FROM conf_local WHERE host = ?", vclass_login.HostUsuario)
            End Try
            ' Read after the restore save. It must match antes, which proves the form put back
            ' every field it changed.
            restaurado = Configuracion()
        End Sub)
        ' The order is that of the buttons in the left bar, top to bottom.
        Assert.Equal({"confCom", "ConfTickets", "ConfSistema", "ConfSeg", "ConfBarcode", "confVentas", "confFacEle", "confBD", "conf_MAILS"}, secciones.ToArray())
        Assert.Equal("La cantidad de dias para caducidad debe ser un valor numerico", Mensajes(0))
        Assert.Equal("0000-0000", rechazado)
        Assert.Equal("4444-5555|REMITO X|45|01|Mayorista|copia@comercio.example|REMITO X|4444-5555|45", guardado)
        Assert.Equal(antes, restaurado)
    End Sub

    <Fact> Public Sub El_logo_de_la_empresa_se_elige_y_se_guarda()
        ' A fresh 24×12 JPEG file each run. Its size is what the stored logo is checked against.
        Dim imagen = IO.Path.Combine(IO.Path.GetTempPath(), "logo_" & Now.ToString("HHmmssfff") & ".jpg")
        Using b As New Drawing.Bitmap(24, 12)
            b.Save(imagen, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' The stored logo is kept so it can be written back afterwards.
        Dim antes = Valor("SELECT logo FROM conf_com WHERE ent_id = 1")
        Trabajo(Of Configuracion_ABM)("ConfiguracionDelSistemaToolStripMenuItem_Click", Sub(f)
            ' Registers the file the next open-file dialog returns, so the button below picks this
            ' image without a user.
            ElijoArchivo(imagen)
            CType(Control(f, "bSubirImagen"), Button).PerformClick()
        End Sub)
        Dim logo = CType(Valor("SELECT logo FROM conf_com WHERE ent_id = 1"), Byte())
        ' The old logo is restored before the assertions, so a failed check doesn't leave the test
        ' image in the shared data.
        Valor("UPDATE conf_com SET logo = ? WHERE ent_id = 1", antes)
        ' Decoding the stored bytes checks that they form a valid image with the original size.
        Using m As New IO.MemoryStream(logo), i = Drawing.Image.FromStream(m)
            Assert.Equal(New Drawing.Size(24, 12), i.Size)
        End Using
    End Sub

    <Fact> Public Sub La_configuracion_muestra_la_forma_de_facturacion_guardada()
        Dim forma = ""
        Dim antes = {"", ""}
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The main window's in-memory values are saved so the Finally block can restore
                 ' them for the tests that follow.
                 antes = {Central.sys_FormaFactura, Central.vWSDL_WSAA}
                 ' Changed only in memory, to show that the form fills its combo from the session
                 ' and not only from the database.
                 Central.sys_FormaFactura = "IMPRESORA FISCAL"
                 Central.vWSDL_WSAA = "https://wsaahomo.afip.gov.ar/ws/services/LoginCms?wsdl"
             End Sub)
        Try
            ' The form's combo text is read once the form has loaded.
            Trabajo(Of Configuracion_ABM)("ConfiguracionDelSistemaToolStripMenuItem_Click", Sub(f) forma = f.csys_form_fact.Text)
        Finally
            EnUI(Sub()
                     Central.sys_FormaFactura = antes(0)
                     Central.vWSDL_WSAA = antes(1)
                 End Sub)
        End Try
        Assert.Equal("IMPRESORA FISCAL", forma)
    End Sub

    <Fact> Public Sub Puntos_de_venta_desde_la_configuracion()
        Dim combos As New List(Of String)
        Dim pasos As New List(Of Integer)
        ' Counts points of sale of entity 1 whose detail starts with "PRUEBA PV", so all rows this
        ' test adds are counted.
        Dim cuenta = Function() CInt(Valor("SELECT count(*) FROM puntos_venta WHERE ent_id = 1 AND detalle LIKE 'PRUEBA PV%'"))
        Try
            Trabajo(Of Configuracion_ABM)("ConfiguracionDelSistemaToolStripMenuItem_Click",
                Sub(f)
                    ' Opens the point-of-sale window from inside the configuration. Its steps are
                    ' registered through the otras argument, because that window is opened by this
                    ' step and not by the menu.
                    f.menuConfigPtoVenta.PerformClick()
                    ' Read after the point-of-sale window closes. The first list holds the
                    ' electronic invoice points and the second the fiscal ones, so the expected
                    ' text is "00091/00092".
                    combos.Add(String.Join(",", f.tptovta.Items.Cast(Of String)()) & "/" & String.Join(",", f.tptovta_fis.Items.Cast(Of String)()))
                End Sub,
                Sub() Responder(Of PUNTOS_VENTA_ABM)(Sub(p) p.BeginInvoke(Sub()
                    p.tdes.Text = "PRUEBA PV FE"
                    ' A three-digit code is refused, since a point of sale needs five digits. The
                    ' refusal is Mensajes(0), and the count stays 0.
                    p.tcod.Text = "123"
                    p.ctipo.Text = "FACTURA ELECTRONICA"
                    p.menuGuardar.PerformClick()
                    pasos.Add(cuenta())
                    ' The same entry with a five-digit code is saved.
                    p.tcod.Text = "00091"
                    p.menuGuardar.PerformClick()
                    p.tdes.Text = "PRUEBA PV FISCAL"
                    p.tcod.Text = "00092"
                    p.ctipo.Text = "CONTROLADOR FISCAL"
                    p.menuGuardar.PerformClick()
                    ' Expected to be 2: one electronic invoice point and one fiscal controller
                    ' point.
                    pasos.Add(cuenta())
                    ' Chosen by its code in column 1, so the save below renames this point and
                    ' doesn't add another.
                    ElijoFila(p, "00092")
                    p.tdes.Text = "PRUEBA PV FISCAL 2"
                    p.menuGuardar.PerformClick()
                    ' Expected to be 1: the point keeps code 00092 and its fiscal type under the
                    ' new detail.
                    pasos.Add(CInt(Valor("SELECT count(*) FROM puntos_venta WHERE detalle = 'PRUEBA PV FISCAL 2' AND pto_venta = '00092' AND tipo = 'CONTROLADOR FISCAL'")))
                    ' Closing the inner window returns control to the configuration step that
                    ' opened it.
                    p.Close()
                End Sub)))
        Finally
            ' Runs even if the job fails, so no test points of sale stay behind.
            Valor("DELETE FROM puntos_venta WHERE detalle LIKE 'PRUEBA PV%'")
        End Try
        Assert.Equal("El punto de venta debe contener 5 digitos. Ej: 00003", Mensajes(0))
        Assert.Equal({0, 2, 1}, pasos.ToArray())
        Assert.Equal("00091/00092", combos(0))
    End Sub

    <Fact> Public Sub Ticket_no_fiscal_ubica_cada_campo()
        ' The left margin, top margin and font size of the "Dia" field of the ticket layout, as
        ' pipe-separated text.
        Dim margen = Function() CStr(Valor("SELECT concat(margen_izq, '|', margen_sup, '|', tamanio_tipog) FROM conf_facturas WHERE factura = 'Ticket' AND campo = 'Dia'"))
        ' The original margins are kept so the Finally block can restore them. The font size isn't
        ' changed by the test.
        Dim antes = margen().Split("|"c)
        Dim vistos As New List(Of String)
        Dim dialogo As Form = Nothing
        Try
            Trabajo(Of Configuracion_TICKETNF)("ConfiguracionDeTicketNoFiscalesToolStripMenuItem_Click",
                Sub(f)
                    ' The Dia button opens the parameter window, which is answered by the steps
                    ' registered in otras. By the time PerformClick returns, that window has
                    ' closed.
                    f.bdia.PerformClick()
                    ' The parameter window is only hidden when it closes, so it is disposed here.
                    dialogo.Dispose()
                End Sub,
                Sub() Responder(Of Configuracion_PARAM)(Sub(p) p.BeginInvoke(Sub()
                    dialogo = p
                    ' The values the window shows when it opens, compared below with the stored
                    ' margins passed through Val, so "1.0" and "1" compare equal.
                    vistos.Add(p.lcampo.Text & "|" & p.tizq.Text & "|" & p.tsup.Text)
                    ' A non-numeric margin is refused, giving Mensajes(0).
                    p.tizq.Text = "x"
                    p.menuGuardar.PerformClick()
                    ' A decimal comma is accepted and stored with a point, so "4,5" reads back as
                    ' "4.5".
                    p.tizq.Text = "4,5"
                    p.tsup.Text = "6"
                    p.menuGuardar.PerformClick()
                    ' Expected value: "4.5|6" followed by the unchanged font size.
                    vistos.Add(margen())
                End Sub)))
        Finally
            Valor("UPDATE conf_facturas SET margen_izq = ?, margen_sup = ? WHERE factura = 'Ticket' AND campo = 'Dia'", antes(0), antes(1))
        End Try
        Assert.Equal("Los margenes y el tamaño deben ser numeros", Mensajes(0))
        ' Val turns the stored margin text into a number, so the expected text uses the same
        ' number format the window shows.
        Assert.Equal("Campo DIA|" & Val(antes(0)) & "|" & Val(antes(1)), vistos(0))
        Assert.Equal("4.5|6|" & antes(2), vistos(1))
    End Sub

    <Fact> Public Sub Plataforma_web()
        ' The five web settings the form edits, as pipe-separated text, so the final check proves
        ' all of them were put back.
        Dim campos = Function() CStr(Valor("SELECT concat(mensaje_ppal, '|', horario_att1, '|', mail_contacto, '|', whasapflot, '|', whasappnum) FROM conf_web WHERE id = 1"))
        Dim antes = campos()
        Dim vistos As New List(Of String)
        Dim publicado = ""
        ' A PNG cover whose JPEG is larger than the save stream's first buffers.
        Dim imagen = IO.Path.Combine(IO.Path.GetTempPath(), "portada_" & Now.ToString("HHmmssfff") & ".png")
        Using b As New Drawing.Bitmap(400, 400), g = Drawing.Graphics.FromImage(b)
            ' A 50% black and white hatch has sharp edges everywhere, which keeps the JPEG made
            ' from it large.
            g.FillRectangle(New Drawing.Drawing2D.HatchBrush(Drawing.Drawing2D.HatchStyle.Percent50, Drawing.Color.Black, Drawing.Color.White), 0, 0, 400, 400)
            b.Save(imagen, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The stored cover image is kept so it can be written back after the job.
        Dim portada = Valor("SELECT imagen_portada FROM conf_com WHERE ent_id = 1")
        Trabajo(Of Configuracion_WEB)("ConfiguracionesPlataformaWEBToolStripMenuItem_Click", Sub(f)
            ElijoArchivo(imagen)
            ' The chosen PNG is stored as a JPEG. The check on its last two bytes is made after
            ' the job.
            f.bCambiarImagenPortada.PerformClick()
            Dim originales = {f.tmensppal.Text, f.ths1.Text, f.tmail.Text, f.cwhasapp.Text, f.twhasappnro.Text}
            f.tmensppal.Text = "OFERTAS DE LA SEMANA"
            f.ths1.Text = "Lunes a Viernes 9 a 18"
            f.tmail.Text = "contacto@comercio.example"
            f.cwhasapp.Text = "SI"
            f.twhasappnro.Text = "1155556666"
            f.menuGuardar.PerformClick()
            ' Read right after the save: all five new values must be in conf_web.
            vistos.Add(campos())
            ' Runs the contact button against the local listener. The first URL it requests is the
            ' one checked for the method name and the saved values.
            publicado = EnPlataforma(AddressOf f.bContactoTelefonico.PerformClick).First()
            f.tmensppal.Text = ""
            ' Reloading after the message text was cleared must bring back the saved "OFERTAS DE
            ' LA SEMANA".
            f.mrefresh.PerformClick()
            vistos.Add(f.tmensppal.Text)
            f.tmensppal.Text = originales(0)
            f.ths1.Text = originales(1)
            f.tmail.Text = originales(2)
            f.cwhasapp.Text = originales(3)
            f.twhasappnro.Text = originales(4)
            f.menuGuardar.PerformClick()
            ' Salir hides the form instead of disposing it, so Visible reads "False".
            f.menuSalir.PerformClick()
            vistos.Add(f.Visible.ToString())
        End Sub)
        Dim guardada = CType(Valor("SELECT imagen_portada FROM conf_com WHERE ent_id = 1"), Byte())
        ' Restores the cover before the assertions, like the logo test does.
        Valor("UPDATE conf_com SET imagen_portada = ? WHERE ent_id = 1", portada)
        Assert.Equal({"OFERTAS DE LA SEMANA|Lunes a Viernes 9 a 18|contacto@comercio.example|SI|1155556666", "OFERTAS DE LA SEMANA", "False"}, vistos.ToArray())
        Assert.Equal(antes, campos())
        ' Only the JPEG itself is stored, ending at its end-of-image marker.
        Assert.Equal(New Byte() {&HFF, &HD9}, guardada.Skip(guardada.Length - 2).ToArray())
        Assert.Contains("method=actualizacionPortada", publicado)
        Assert.Contains("OFERTAS", publicado)
        Assert.Contains("1155556666", publicado)
        ' "OK" is the body the local listener sends back, shown by the form in a message box.
        Assert.Contains("OK", Mensajes)
    End Sub

    <Fact> Public Sub Depositos_de_la_entidad()
        ' A fresh depot, so the entity's links to it start empty.
        Valor("INSERT INTO vps (vps_descrip) VALUES ('PRUEBA VPS')")
        ' LAST_INSERT_ID is per connection, so it returns this insert's id only because both
        ' queries go through the same connection.
        Dim vps = CInt(Valor("SELECT LAST_INSERT_ID()"))
        ' The default flag of the link between entity 1 and the test depot. If no link exists, the
        ' result is Nothing.
        Dim defecto = Function() CStr(Valor("SELECT defecto FROM entidades_vps WHERE ent_id = 1 AND vps_id = ?", vps))
        Dim pasos As New List(Of String)
        Try
            Trabajo(Of ENTIDAD_VPS)("menuConfiguracionVPS_Click", Sub(f)
                pasos.Add(f.lentidad.Text)
                ' Picks the depot in the combo by its exact text before adding it to the entity.
                f.cvps.SelectedIndex = f.cvps.FindStringExact("PRUEBA VPS")
                f.bAgregoVPS.PerformClick()
                ElijoFila(f, "PRUEBA VPS")
                f.QuitarComoDEFECTOToolStripMenuItem.PerformClick()
                ' Expected to be "NO" after the default flag is removed.
                pasos.Add(defecto())
                ' Adding the same depot a second time raises an error message (checked at the
                ' end), and the grid still has two rows.
                f.bAgregoVPS.PerformClick()
                pasos.Add(f.grilla.RowCount.ToString())
                ElijoFila(f, "PRUEBA VPS")
                f.MenuContextualEliminarGrilla.PerformClick()
                ' After the delete there is no link row, and the If turns the missing value into
                ' "borrado".
                pasos.Add(If(defecto(), "borrado"))
            End Sub)
        Finally
            ' Deletes the link first, then the depot, even if the job failed.
            Valor("DELETE FROM entidades_vps WHERE vps_id = ?", vps)
            Valor("DELETE FROM vps WHERE vps_id = ?", vps)
        End Try
        Assert.Equal({"Comercio Demo", "NO", "2", "borrado"}, pasos.ToArray())
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Se produjo el siguiente error"))
    End Sub

    <Fact> Public Sub Usuarios_de_la_entidad()
        ' The empty address, phone and salt fill columns the insert must provide.
        Valor("INSERT INTO usuarios (usu_nombre, usu_nomyap, usu_perfil, usu_dir, usu_tel, salt) VALUES ('prueba_acceso', 'Prueba Acceso', 3, '', '', '')")
        Dim usu = CInt(Valor("SELECT LAST_INSERT_ID()"))
        Dim defecto = Function() CStr(Valor("SELECT defecto FROM entidades_usuarios WHERE ent_id = 1 AND usu_id = ?", usu))
        Dim pasos As New List(Of String)
        Try
            Trabajo(Of ENTIDADES_ABM)("menuEntidades_Click",
                Sub(f)
                    ElijoFila(f, "Comercio Demo")
                    ' bUsuarios opens the entity users window, whose steps are registered through
                    ' otras.
                    CType(Control(f, "bUsuarios"), Button).PerformClick()
                End Sub,
                Sub() Responder(Of ENTIDAD_USUARIOS)(Sub(u) u.BeginInvoke(Sub()
                    ' The Finally closes this inner window even if a step throws, so the Entidades
                    ' job can end.
                    Try
                    pasos.Add(u.lentidad.Text)
                    u.cuser.SelectedIndex = u.cuser.FindStringExact("prueba_acceso")
                    u.bAgregoVPS.PerformClick()
                    ' A user just linked is not the entity's default, so the expected value is
                    ' "NO".
                    pasos.Add(defecto())
                    ' Rows of this grid are matched by user id in column 0.
                    ElijoFila(u, usu.ToString(), 0)
                    ' Marks the chosen user as the default, so the next read is "SI".
                    u.menuConfigDefault.PerformClick()
                    pasos.Add(defecto())
                    ElijoFila(u, usu.ToString(), 0)
                    u.MenuContextualEliminarGrilla.PerformClick()
                    ' After the delete the link is gone, and the expected value is "borrado".
                    pasos.Add(If(defecto(), "borrado"))
                    Finally
                    u.Close()
                    End Try
                End Sub)))
        Finally
            ' Deletes the link first, then the user, even if the job failed.
            Valor("DELETE FROM entidades_usuarios WHERE usu_id = ?", usu)
            Valor("DELETE FROM usuarios WHERE usu_id = ?", usu)
        End Try
        Assert.Equal({"Comercio Demo", "NO", "SI", "borrado"}, pasos.ToArray())
    End Sub

    ''' <summary>
    ''' An entity made in Entidades starts with the settings of the one logged into: a user given to it logs
    ''' in (menus by the profile) and the configuration shows that entity's own rows.
    ''' </summary>
    <Fact> Public Sub Se_ingresa_en_una_entidad_nueva_con_su_configuracion()
        Dim nombre = "ENTIDAD " & Now.ToString("HHmmssfff")
        ' Ejecuto's result is used as the new user's id when the links below are inserted.
        Dim usu = Ejecuto("INSERT INTO usuarios (usu_nombre, usu_nomyap, usu_clave, usu_perfil, usu_dir, usu_tel, salt) VALUES (?, 'Prueba Entidad', PASSWORD('clave'), 1, '', '', '')", nombre)
        Dim ent = 0, comercio = ""
        Try
            Trabajo(Of ENTIDADES_ABM)("menuEntidades_Click", Sub(f)
                                                              f.tdes.Text = nombre
                                                              ' Saving the name alone creates the entity.
                                                              ' According to the summary above, the new entity
                                                              ' copies the settings of the one logged into.
                                                              Clic(f, "menuGuardar")
                                                          End Sub)
            ' The new entity's id, found by its unique time-stamped name.
            ent = CInt(Valor("SELECT ent_id FROM entidades WHERE ent_descrip = ?", nombre))
            ' A depot link and a user link are needed so the login below can enter this entity.
            Valor("INSERT INTO entidades_vps (ent_id, vps_id) VALUES (?, 1)", ent)
            Valor("INSERT INTO entidades_usuarios (ent_id, usu_id) VALUES (?, ?)", ent, usu)
            ' A name of its own, told apart from what the session holds.
            Valor("UPDATE conf_com SET com_nombre = ? WHERE ent_id = ?", nombre, ent)
            EnUI(Sub()
                     ' A fresh login window, like the one the program shows at start.
                     Dim f As New inicioLogin
                     f.Show()
                     f.tusu.Text = nombre
                     f.tclave.Text = "clave"
                     f.menuIngresar.PerformClick()
                     ' A successful login disposes the login window.
                     Assert.True(f.IsDisposed)
                     Assert.True(Central.EntidadesMENU.Enabled)
                     ' The status bar starts with the entity's own company name, which shows the
                     ' session loaded that entity's settings.
                     Assert.StartsWith(nombre & " / ", Central.barraEstado_VPS_CONECTED.Text)
                 End Sub)
            ' The configuration form shows the rows of the entity now logged into, so its company
            ' name field holds the new name.
            Trabajo(Of Configuracion_ABM)("ConfiguracionDelSistemaToolStripMenuItem_Click", Sub(f) comercio = f.tcom_com.Text)
        Finally
            ' The administrator's session into Comercio Demo, which the other tests share.
            EnUI(Sub()
                     Dim f As New inicioLogin
                     f.Show()
                     ' Logs back in as the administrator, so the following tests run in the shared
                     ' session again.
                     f.Ingreso("admin", "admin")
                     f.Close()
                 End Sub)
            ' Removes every row keyed to the new entity, the entity row last, and then its user.
            For Each tabla In {"conf_com", "conf_codebar", "conf_sistema", "conf_seguridad", "conf_ventas", "config_tickets", "conf_afip", "conf_remoto", "entidades_vps", "entidades_usuarios", "entidades"}
                Valor("DELETE FROM " & tabla & " WHERE ent_id = ?", ent)
            Next
            Valor("DELETE FROM usuarios WHERE usu_id = ?", usu)
        End Try
        Assert.Equal(nombre, comercio)
    End Sub

    <Fact> Public Sub La_estructura_de_entidades_lista_sus_depositos()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Opens the structure report. The checks read the viewer's text, which starts
                 ' with the report file name and lists the entity and its depot.
                 Abrir("VerEstructuraToolStripMenuItem_Click")
                 Dim visor = LanteVia.My.MyProject.Forms.CrystalReport
                 Dim texto = visor.CrystalReportViewer1.Text
                 ' Closed before the assertions, so a failed check doesn't leave the viewer open.
                 visor.Close()
                 Assert.StartsWith("Entidades.rpt", texto)
                 Assert.Contains("Comercio Demo", texto)
                 Assert.Contains("Deposito 1", texto)
             End Sub)
    End Sub

    <Fact> Public Sub El_backup_vuelca_la_base_en_un_archivo()
        ' The program names C:\Backups; the mysqldump stand-in writes there as /Backups.
        Dim carpeta = "/Backups"
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Clearing the last backup date lets the check below prove that the backup job
                 ' wrote it again.
                 Valor("UPDATE conf_sistema SET last_backup = NULL WHERE sys_id = 1")
                 ' Answers the box the backup menu shows before it starts.
                 ResponderMensaje()
                 Abrir("GenerarBackupDeLaBaseDeDatosToolStripMenuItem_Click")
                 ' Waits up to two minutes for the background backup while pumping messages, so
                 ' the worker's completion can run on this thread.
                 Dim limite = Now.AddSeconds(120)
                 Do While Central.BackgroundWorker1.IsBusy And Now < limite
                     Application.DoEvents()
                 Loop
                 ' One more pass of the message loop after the worker stops, so the completion
                 ' code that sets the balloon title has run.
                 Application.DoEvents()
                 ' The newest backup file with today's date in its name, in the form
                 ' "BACKUP_dd_MM_yyyy@….sql".
                 Dim archivo = IO.Directory.GetFiles(carpeta, "BACKUP_" & Now.ToString("dd_MM_yyyy") & "@*.sql").OrderBy(Function(a) IO.File.GetLastWriteTime(a)).Last()
                 ' The dump must hold the table definitions of the database.
                 Assert.Contains("CREATE TABLE `conf_sistema`", IO.File.ReadAllText(archivo))
                 Assert.IsType(Of Date)(Valor("SELECT last_backup FROM conf_sistema WHERE sys_id = 1"))
                 Assert.Equal("Finalizacion de Backup Automatico", Central.NotifyCentral.BalloonTipTitle)
             End Sub)
    End Sub

    <Fact> Public Sub Las_alertas_del_ingreso_cuentan_el_stock_critico()
        ' A product code unique to each run, for a product whose current stock of 1 is below its
        ' critical level of 5.
        Dim codigo = "ALERTA" & Now.ToString("HHmmss")
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim dias = Central.seg_aler_ctacte
                 Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, prod_stock_act, prod_stock_cri) VALUES (?, 'PRUEBA ALERTA', 1, 1, 1, 1, 1, 1, 5)", codigo)
                 Try
                     ' The alert routine is private, so it is called through reflection on the
                     ' running main window.
                     Dim alertas = GetType(inicioCentral).GetMethod("ALERTAS_DEL_SISTEMA", BindingFlags.NonPublic Or BindingFlags.Instance)
                     ' With an alert period of 0 days, the account alerts stay uncalculated, so
                     ' their menu keeps "SIN CALCULAR".
                     Central.seg_aler_ctacte = 0
                     Central.menuAlertaCTA.Text = "SIN CALCULAR"
                     alertas.Invoke(Central, Nothing)
                     ' The stock alert count must equal the number of products with a positive
                     ' critical level above their current stock, the test product included.
                     Assert.Equal("ALERTAS (" & CStr(Valor("SELECT count(*) FROM view_productos WHERE prod_stock_cri > 0 AND prod_stock_cri > prod_stock_act")) & ")", Central.menuAlerta.Text)
                     Assert.Equal("SIN CALCULAR", Central.menuAlertaCTA.Text)
                     ' A period of 30 days makes the routine calculate the account alerts and
                     ' replace the placeholder text.
                     Central.seg_aler_ctacte = 30
                     alertas.Invoke(Central, Nothing)
                     Assert.NotEqual("SIN CALCULAR", Central.menuAlertaCTA.Text)
                 Finally
                     ' Restores the period and removes the test product, even when a check fails.
                     Central.seg_aler_ctacte = dias
                     Valor("DELETE FROM productos WHERE prod_id = ?", codigo)
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs the action (on the UI thread) with the web platform settings of the main window pointing at a
    ''' local listener that answers OK; returns the URLs it was asked for.
    ''' </summary>
    Private Shared Function EnPlataforma(ByVal accion As Action) As List(Of String)
        ' Binding to port 0 lets the system choose a free port. The listener is stopped right away
        ' so HttpListener can use the same port.
        Dim puerto = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        puerto.Start()
        Dim url = "http://127.0.0.1:" & CType(puerto.LocalEndpoint, Net.IPEndPoint).Port & "/"
        puerto.Stop()
        Dim servidor As New Net.HttpListener
        servidor.Prefixes.Add(url)
        servidor.Start()
        Dim pedidos As New Concurrent.ConcurrentQueue(Of String)
        ' Answers each request with "OK" and records its raw URL. GetContext throws once
        ' servidor.Stop runs, and the empty Catch ends the loop quietly.
        Dim atiendo As New Threading.Thread(Sub()
                                                Try
                                                    Do
                                                        Dim c = servidor.GetContext()
                                                        pedidos.Enqueue(c.Request.RawUrl)
                                                        Dim r = Text.Encoding.UTF8.GetBytes("OK")
                                                        c.Response.OutputStream.Write(r, 0, r.Length)
                                                        c.Response.Close()
                                                    Loop
                                                Catch
                                                End Try
                                            End Sub) With {.IsBackground = True}
        atiendo.Start()
        ' The main window's web settings are saved and pointed at the local listener with a known
        ' user and password, then restored in Finally.
        Dim antes = {Central.BD_host_url, Central.BD_hash, Central.BD_host_pas, Central.BD_host_usu}
        Try
            Central.BD_host_url = url : Central.BD_hash = "scc_remoto" : Central.BD_host_pas = "clave" : Central.BD_host_usu = "usuario"
            accion()
        Finally
            Central.BD_host_url = antes(0) : Central.BD_hash = antes(1) : Central.BD_host_pas = antes(2) : Central.BD_host_usu = antes(3)
            ' Stopping the listener ends the serving thread before the recorded URLs are returned.
            servidor.Stop()
        End Try
        Return pedidos.ToList()
    End Function

    <Fact> Public Sub El_timer_de_subida_arranca_solo_en_el_equipo_que_actualiza()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim c = Central
                 ' The host that uploads product updates and the interval are saved, so Finally
                 ' can put them back.
                 Dim equipo = c.BD_confHostAct
                 Dim minutos = c.BD_tiempoMin
                 Dim arranco = GetType(inicioCentral).GetMethod("ARRANCO_TIMER_ACTUALIZACION_DE_PRODUCTOS", BindingFlags.NonPublic Or BindingFlags.Instance)
                 Dim pedidos = EnPlataforma(Sub()
                                                Try
                                                    c.BD_tiempoMin = 5
                                                    c.BD_confHostAct = "OTRO EQUIPO"
                                                    ' With another host named as the updater, the timer
                                                    ' must stay off.
                                                    arranco.Invoke(c, Nothing)
                                                    Assert.False(c.vTimer.Enabled)
                                                    c.BD_confHostAct = vclass_login.HostUsuario
                                                    ' With this computer named as the updater, the timer
                                                    ' starts. An interval of 5 minutes gives 5 × 60000 =
                                                    ' 300000 ms.
                                                    arranco.Invoke(c, Nothing)
                                                    Assert.True(c.vTimer.Enabled)
                                                    Assert.Equal(5 * 60000, c.vTimer.Interval)
                                                Finally
                                                    c.vTimer.Stop()
                                                    c.BD_confHostAct = equipo
                                                    c.BD_tiempoMin = minutos
                                                End Try
                                            End Sub)
                 ' Starting the timer first asks the platform for its service status, using the
                 ' user and password that EnPlataforma set.
                 Assert.Equal("/?user=usuario&pass=clave&method=verificoEstadoDelServicio", pedidos.First())
             End Sub)
    End Sub

    <Fact> Public Sub El_aviso_de_vencimiento_del_certificado()
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "cert_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(carpeta)
        Dim crt = IO.Path.Combine(carpeta, "corto.crt")
        ' Makes a self-signed certificate that expires in 10 days, using the openssl command line.
        ' The call waits until the files are written.
        Process.Start(New ProcessStartInfo("openssl", "req -x509 -newkey rsa:2048 -nodes -days 10 -subj /CN=vence -keyout " & carpeta & "/corto.key -out " & crt) With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
        EnUI(Sub()
                 IngresoAdministrador()
                 Dim antes = Central.vWSDL_CERT_PFX
                 Try
                     ' Cleared, so the checks can tell whether a warning was shown.
                     Central.NotifyCentral.BalloonTipTitle = ""
                     Dim fe As New FacturaElectronica
                     ' With the configured certificate, no expiry warning is raised.
                     fe.SolicitoAutorizacionTA()
                     Assert.Equal("", Central.NotifyCentral.BalloonTipTitle)
                     Central.vWSDL_CERT_PFX = crt
                     ' Answers for any message boxes the request raises with the short-lived
                     ' certificate.
                     For i = 1 To 5
                         ResponderMensaje()
                     Next
                     fe.SolicitoAutorizacionTA()
                     Assert.Equal("Vencimiento de Certificado Digital", Central.NotifyCentral.BalloonTipTitle)
                     ' The balloon text holds the expiry date, 10 days from now, in day/month/year
                     ' form.
                     Assert.Contains(Now.AddDays(10).ToString("dd/MM/yyyy"), Central.NotifyCentral.BalloonTipText)
                 Finally
                     Central.vWSDL_CERT_PFX = antes
                     ' Hides the tray icon the warning made visible.
                     Central.NotifyCentral.Visible = False
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Salir closes and disposes the main window; that of this run holds the session the other tests
    ''' share, so a second main window (the same class) is the one closed.
    ''' </summary>
    <Fact> Public Sub Salir_deja_la_salida_en_el_registro()
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Exit entries for the admin user before the second window closes, so the count
                 ' must grow by exactly one.
                 Dim antes = CInt(Valor("SELECT count(*) FROM logs WHERE log_tipo = 'Salida del Sistema' AND log_detalle = 'Salida del sistema del usuario: admin'"))
                 Dim otra As New inicioCentral
                 ' Reading Handle creates the window's handle without showing it, so the exit
                 ' handler works on a real window.
                 Dim h = otra.Handle
                 ' The handler is private, so it is invoked through reflection with a null sender
                 ' and empty arguments.
                 GetType(inicioCentral).GetMethod("SalirToolStripMenuItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(otra, New Object() {Nothing, EventArgs.Empty})
                 Assert.True(otra.IsDisposed)
                 Assert.Equal(antes + 1, CInt(Valor("SELECT count(*) FROM logs WHERE log_tipo = 'Salida del Sistema' AND log_detalle = 'Salida del sistema del usuario: admin'")))
             End Sub)
    End Sub

    <Fact> Public Sub Restaurar_valores_del_ticket_conserva_localidad_condiva_y_codigo()
        ' Sets up the three rows with known values before the restore runs.
        Valor("DELETE FROM conf_facturas WHERE factura = 'Ticket' AND campo IN ('Localidad', 'CondIVA', 'Codigo')")
        Valor("INSERT INTO conf_facturas (factura, campo, margen_izq, margen_sup, tamanio_tipog, negrita) VALUES ('Ticket', 'Localidad', 1, 7, 9, 'False'), ('Ticket', 'CondIVA', 1, 7.5, 9, 'False'), ('Ticket', 'Codigo', 0.5, 9, 9, 'False')")
        ' Runs the restore through the button named menuExportar.
        Trabajo(Of Configuracion_TICKETNF)("ConfiguracionDeTicketNoFiscalesToolStripMenuItem_Click", Sub(f) Clic(f, "menuExportar"))
        ' After the restore, each of the three fields has exactly one row, and the Dia field has
        ' exactly one row too.
        Assert.Equal(3, CInt(Valor("SELECT count(*) FROM conf_facturas WHERE factura = 'Ticket' AND campo IN ('Localidad', 'CondIVA', 'Codigo')")))
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM conf_facturas WHERE factura = 'Ticket' AND campo = 'Dia'")))
    End Sub
End Class

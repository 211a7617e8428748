Imports System.Reflection

''' <summary>
''' The Configuraciones and Entidades menus and the background work of the main window, each job opened
''' through its menu handler as the program does.
''' </summary>
Public Class ConfiguracionTests
    Private Shared Sub Abrir(ByVal handler As String)
        GetType(inicioCentral).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
            .Invoke(Central, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Clic(ByVal f As Form, ByVal boton As String)
        CType(Control(f, "ToolStrip"), ToolStrip).Items(boton).PerformClick()
    End Sub

    ''' <summary>Picks the grid row whose column holds the text, as a click on it does.</summary>
    Private Shared Sub ElijoFila(ByVal f As Form, ByVal texto As String, Optional ByVal columna As Integer = 1, Optional ByVal grilla As String = "grilla")
        Dim g = CType(Control(f, grilla), DataGridView)
        Dim fila = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(columna).Value) = texto).Index
        g.CurrentCell = g.Rows(fila).Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(g, New Object() {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    ''' <summary>
    ''' Opens the form T through its menu handler and runs the steps on it once it shows, answering Yes
    ''' (or OK) to each message box (their texts go to Mensajes); closes it at the end. otras registers
    ''' the answers for the windows the steps open.
    ''' </summary>
    Private Shared Sub Trabajo(Of T As Form)(ByVal handler As String, ByVal pasos As Action(Of T), Optional ByVal otras As Action = Nothing)
        Dim falla As Exception = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 Responder(Of T)(Sub(f) f.BeginInvoke(Sub()
                                                          Try
                                                              pasos(f)
                                                          Catch ex As Exception
                                                              falla = ex
                                                          Finally
                                                              If Not f.IsDisposed Then f.Close()
                                                          End Try
                                                      End Sub))
                 If otras IsNot Nothing Then otras()
                 For i = 1 To 20
                     ResponderMensaje(DialogResult.Yes)
                 Next
                 Abrir(handler)
                 Do While Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible)
                     Application.DoEvents()
                 Loop
             End Sub)
        If falla IsNot Nothing Then Throw falla
    End Sub

    ''' <summary>
    ''' A catalog form: an empty description is refused, then two rows are added, one renamed and deleted.
    ''' Returns the count of rows named as each step left them.
    ''' </summary>
    Private Function Catalogo(Of T As Form)(ByVal handler As String, ByVal tabla As String, ByVal campo As String) As Integer()
        Dim nombre = "PRUEBA " & Now.ToString("HHmmssfff")
        Dim cuenta = Function(n As String) CInt(Valor("SELECT count(*) FROM " & tabla & " WHERE " & campo & " = ?", n))
        Dim pasos As New List(Of Integer)
        Dim antes = 0
        Trabajo(Of T)(handler, Sub(f)
                                   antes = CInt(Valor("SELECT count(*) FROM " & tabla))
                                   Control(f, "tdes").Text = ""
                                   Clic(f, "menuGuardar")
                                   pasos.Add(CInt(Valor("SELECT count(*) FROM " & tabla)) - antes)
                                   For Each n In {nombre, nombre & " 2"}
                                       Control(f, "tdes").Text = n
                                       Clic(f, "menuGuardar")
                                   Next
                                   pasos.Add(cuenta(nombre) + cuenta(nombre & " 2"))
                                   ElijoFila(f, nombre)
                                   Control(f, "tdes").Text = nombre & " B"
                                   Clic(f, "menuGuardar")
                                   pasos.Add(cuenta(nombre & " B"))
                                   For Each n In {nombre & " B", nombre & " 2"}
                                       ElijoFila(f, n)
                                       Clic(f, "menuEliminar")
                                   Next
                                   pasos.Add(cuenta(nombre & " B") + cuenta(nombre & " 2"))
                               End Sub)
        Assert.Contains("no puede ser vacio", Mensajes(0))
        Return pasos.ToArray()
    End Function

    <Fact> Public Sub Rubros()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of rubros_ABM)("ABMItemToolStripMenuItem_Click", "rubros", "descrip"))
    End Sub

    <Fact> Public Sub Marcas()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of Marcas_ABM)("MarcasToolStripMenuItem_Click", "marcas", "descrip"))
    End Sub

    <Fact> Public Sub Detalle_de_gastos()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of Gastos_Detalle_ABM)("DetalleDeGastosToolStripMenuItem_Click", "gastos_det", "descrip"))
    End Sub

    <Fact> Public Sub Tipos_de_mercaderia()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of TIPO_MERCADERIA_ABM)("TipoDeProductosToolStripMenuItem_Click", "productos_tipo", "descrip"))
    End Sub

    <Fact> Public Sub Categorias_de_clientes()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of CLIENTES_CAT_ABM)("CategoriasDeClientesToolStripMenuItem_Click", "clientes_cat", "descrip"))
    End Sub

    <Fact> Public Sub Unidades()
        Assert.Equal({0, 2, 1, 0}, Catalogo(Of UNIDADES_ABM)("menuUnidades_Click", "unidades", "descrip"))
    End Sub

    <Fact> Public Sub Depositos()
        Dim pasos As New List(Of Integer)
        Trabajo(Of DEPOSITOS_VPS_ABM)("menuDeposito_Click", Sub(f)
                                                                f.tdes.Text = ""
                                                                f.menuGuardar.PerformClick()
                                                                f.tdes.Text = "PRUEBA DEPOSITO"
                                                                f.menuGuardar.PerformClick()
                                                                pasos.Add(CInt(Valor("SELECT count(*) FROM vps WHERE vps_descrip = 'PRUEBA DEPOSITO'")))
                                                                ElijoFila(f, "Deposito 1")
                                                                f.tdes.Text = "Deposito 1 B"
                                                                f.menuGuardar.PerformClick()
                                                                pasos.Add(CInt(Valor("SELECT count(*) FROM vps WHERE vps_id = 1 AND vps_descrip = 'Deposito 1 B' AND vps_hab = 'SI'")))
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
        Dim cuenta = Function(condicion As String) CInt(Valor("SELECT count(*) FROM formas_pago WHERE ent_id = 1 AND " & condicion))
        Trabajo(Of Formas_Pago_ABM)("FormasDePagoToolStripMenuItem_Click", Sub(f)
                                                                              f.tdes.Text = ""
                                                                              f.menuGuardar.PerformClick()
                                                                              f.tdes.Text = "PRUEBA FP"
                                                                              f.tord.Text = ""
                                                                              f.menuGuardar.PerformClick()
                                                                              pasos.Add(cuenta("descrip LIKE 'PRUEBA FP%'"))
                                                                              f.tord.Text = "8"
                                                                              f.cCaja.Text = "NO"
                                                                              f.menuGuardar.PerformClick()
                                                                              f.tdes.Text = "PRUEBA FP 2"
                                                                              f.tord.Text = "9"
                                                                              f.menuGuardar.PerformClick()
                                                                              pasos.Add(cuenta("(descrip = 'PRUEBA FP' AND orden = 8 AND caja = 'NO' OR descrip = 'PRUEBA FP 2' AND orden = 9 AND caja = 'SI')"))
                                                                              ElijoFila(f, "PRUEBA FP")
                                                                              f.tord.Text = "10"
                                                                              f.menuGuardar.PerformClick()
                                                                              pasos.Add(cuenta("descrip = 'PRUEBA FP' AND orden = 10"))
                                                                              For Each n In {"PRUEBA FP", "PRUEBA FP 2"}
                                                                                  ElijoFila(f, n)
                                                                                  f.menuEliminar.PerformClick()
                                                                              Next
                                                                              pasos.Add(cuenta("descrip LIKE 'PRUEBA FP%'"))
                                                                          End Sub)
        Assert.Equal({"El Campo Descripcion no puede ser vacio", "Ingrese un orden"}, Mensajes.Take(2).ToArray())
        Assert.Equal({0, 2, 1, 0}, pasos.ToArray())
    End Sub

    <Fact> Public Sub Talonarios()
        Dim numero = Function(id As String) CStr(Valor("SELECT tal_numero FROM talonario WHERE tal_id = ? AND ent_id = 1", id))
        Dim antes = {numero("PRODUCCION"), numero("ALQUILER")}
        Dim vistos As New List(Of String)
        Trabajo(Of TALONARIOS_ABM)("TalonariosDeNumeracionToolStripMenuItem_Click", Sub(f)
                                                                                       ElijoFila(f, "PRODUCCION", 0)
                                                                                       f.tdes.Text = ""
                                                                                       f.menuGuardar.PerformClick()
                                                                                       f.tdes.Text = "500"
                                                                                       f.menuGuardar.PerformClick()
                                                                                       ElijoFila(f, "ALQUILER", 0)
                                                                                       f.tdes.Text = "77"
                                                                                       f.menuGuardar.PerformClick()
                                                                                       vistos.AddRange({numero("PRODUCCION"), numero("ALQUILER")})
                                                                                       For i = 0 To 1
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
        Dim nombre = "prueba" & Now.ToString("HHmmss")
        Dim pasos As New List(Of String)
        Dim fila = Function() CStr(Valor("SELECT concat(usu_nomyap, '|', usu_perfil, '|', usu_activo, '|', BINARY usu_clave = BINARY PASSWORD(usu_nombre), '|', " &
                                         "(SELECT count(*) FROM entidades_usuarios e WHERE e.usu_id = u.usu_id AND ent_id = 1)) FROM usuarios u WHERE usu_nombre = ?", nombre))
        Trabajo(Of Usuarios_ABM)("AdminUsuariosToolStripMenuItem_Click", Sub(f)
                                                                             f.menuGuardar.PerformClick()
                                                                             f.tusu.Text = nombre
                                                                             f.tdes.Text = "Usuario de Prueba"
                                                                             f.cper.Text = "Vendedor"
                                                                             f.menuGuardar.PerformClick()
                                                                             pasos.Add(fila())
                                                                             f.tusu.Text = nombre
                                                                             f.tdes.Text = "Otro"
                                                                             f.cper.Text = "Vendedor"
                                                                             f.menuGuardar.PerformClick()
                                                                             pasos.Add(CStr(Valor("SELECT count(*) FROM usuarios WHERE usu_nombre = ?", nombre)))
                                                                             f.menuNuevo.PerformClick()
                                                                             ElijoFila(f, nombre)
                                                                             f.tdes.Text = "Usuario Encargado"
                                                                             f.cper.Text = "Encargado"
                                                                             f.chab.Checked = False
                                                                             f.menuGuardar.PerformClick()
                                                                             pasos.Add(fila())
                                                                             Valor("UPDATE usuarios SET usu_clave = PASSWORD('otra') WHERE usu_nombre = ?", nombre)
                                                                             ElijoFila(f, nombre)
                                                                             f.bResetPass.PerformClick()
                                                                             pasos.Add(fila())
                                                                             f.menuEliminar.PerformClick()
                                                                             pasos.Add(CStr(Valor("SELECT count(*) FROM usuarios WHERE usu_nombre = ?", nombre)))
                                                                         End Sub)
        Valor("DELETE FROM entidades_usuarios WHERE usu_id NOT IN (SELECT usu_id FROM usuarios)")
        Assert.Equal("El Campo Usuario no puede ser vacio", Mensajes(0))
        Assert.Contains("El nombre de usuario seleccionado ya esta en uso.", Mensajes)
        Assert.Equal({"Usuario de Prueba|3|SI|1|1", "1", "Usuario Encargado|2|NO|1|1", "Usuario Encargado|2|NO|1|1", "0"}, pasos.ToArray())
    End Sub

    <Fact> Public Sub Conexiones_a_sucursales()
        Dim nombre = "SUCURSAL " & Now.ToString("HHmmss")
        Dim pasos As New List(Of String)
        Dim fila = Function(n As String) CStr(Valor("SELECT concat(server, '|', db, '|', usu, '|', def) FROM conexiones WHERE name = ?", n))
        Trabajo(Of Conexiones_ABM)("ConfiguracionDeConexionesToolStripMenuItem_Click", Sub(f)
                                                                                           f.menuNuevo.PerformClick()
                                                                                           f.tnombre.Text = nombre
                                                                                           f.tser.Text = "localhost"
                                                                                           f.tbd.Text = "sccplat_demo"
                                                                                           f.tusu.Text = "sccplat"
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           f.menuGuardar.PerformClick()
                                                                                           f.tpas.Text = "sccplat"
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           f.menuGuardar.PerformClick()
                                                                                           pasos.Add(fila(nombre))
                                                                                           ElijoFila(f, nombre)
                                                                                           f.MenuEditarConexion.PerformClick()
                                                                                           f.tnombre.Text = nombre & " B"
                                                                                           f.bProbarConexion.PerformClick()
                                                                                           f.menuGuardar.PerformClick()
                                                                                           pasos.Add(fila(nombre & " B"))
                                                                                           ElijoFila(f, nombre & " B")
                                                                                           f.MenuEliminarConexion.PerformClick()
                                                                                           pasos.Add(fila(nombre & " B"))
                                                                                       End Sub)
        Assert.Equal({"ATENCION, faltan datos de la Clave", "ATENCION, la conexion ingresada no ha sido probada"}, Mensajes.Take(2).ToArray())
        Assert.StartsWith("La conexion fue probada exitosamente.", Mensajes(2))
        Assert.Equal({"localhost|sccplat_demo|sccplat|NO", "localhost|sccplat_demo|sccplat|NO", Nothing}, pasos.ToArray())
    End Sub
End Class

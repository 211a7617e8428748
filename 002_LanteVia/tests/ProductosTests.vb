Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The product jobs of the main window's Productos menu (and the price checker of its toolbar), each
''' opened through its menu handler and worked as a user does, on products of their own.
''' </summary>
Public Class ProductosTests

    Private Shared Sub Abrir(ByVal handler As String)
        GetType(inicioCentral).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
            .Invoke(Central, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Abierto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>A product of depot 1 with cost 100, price 1 and stock as given.</summary>
    Private Shared Sub Producto(ByVal codigo As String, ByVal precio As Double, ByVal stock As Double)
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, mon_id, prod_precos, prod_pre1, prod_stock_act, prod_habilitado, envio_web) " &
              "VALUES (?, ?, 1, 1, 1, 1, 1, 1, 100, ?, ?, 'SI', 'SI')", codigo, "PRUEBA " & codigo, precio, stock)
    End Sub

    Private Shared Function Campo(ByVal codigo As String, ByVal columna As String) As Object
        Return Valor("SELECT " & columna & " FROM productos WHERE prod_id = ? AND vps_id = 1", codigo)
    End Function

    Private Shared Sub Cantidad(ByVal n As String)
        Responder(Of Ventas_Cant_Man)(Sub(d)
                                          d.tcant.Text = n
                                          d.menuAplicar.PerformClick()
                                      End Sub)
    End Sub

    Private Shared Sub Clave(ByVal c As String)
        Responder(Of Password_CONF)(Sub(d)
                                        d.tclave.Text = c
                                        d.menuAplicar.PerformClick()
                                    End Sub)
    End Sub

    <Fact> Public Sub El_alta_de_producto_calcula_precios_y_guarda_stock_historia_bulto_y_atributo()
        Dim codigo = "ABM" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO atributos (att_desc, vps_id, orden, tipo_id) VALUES ('TALLE', 1, 'Atributo 1', 0)")
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.tcod.Text = codigo
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.tdes.Text = "PRUEBA " & codigo
                 f.tcostoProv.Text = "100"
                 f.crent.Checked = True
                 f.tren1.Text = "30"
                 f.tstoact.Text = "10"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.tstoact.Text = "7"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.Tab.SelectedTab = f.TabPage7
                 f.tc_cod_bul.Text = codigo & "X6"
                 f.tc_canbul.Text = "6"
                 f.tc_rent.Text = "0"
                 f.tc_prebul.Text = "700"
                 f.bGuardoBulto.PerformClick()
                 f.Tab.SelectedTab = f.tabAtributos
                 f.catt1.Text = "TALLE"
                 f.tatt_det1.Text = "M"
                 f.tatt_stock.Text = "4"
                 ResponderMensaje()
                 f.Button2.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"El Campo Descripcion no puede ser vacio", "La operación fue realizada correctamente",
                               "La operación fue realizada correctamente", "Operacion realizada exitosamente"}, Mensajes)
             End Sub)
        Assert.Equal({100.0, 130.0, 4.0}, {CDbl(Campo(codigo, "prod_precos")), CDbl(Campo(codigo, "prod_pre1")), CDbl(Campo(codigo, "prod_stock_act"))})
        Assert.Equal("0>10|10>7|0>4", CStr(Valor("SELECT group_concat(concat(stock_ant, '>', stock_nue) ORDER BY id SEPARATOR '|') FROM productos_hist WHERE prod_id = ?", codigo)))
        Assert.Equal(700.0, CDbl(Valor("SELECT prod_pre FROM productos_bulto WHERE prod_id = ? AND prod_cantbul = 6", codigo)))
        Assert.Equal("TALLE M", CStr(Valor("SELECT concat(att1, ' ', att1_desc) FROM productos_att WHERE prod_id = ?", codigo)))
    End Sub
End Class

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

    ''' <summary>Lines of the newest file of the temp folder named like the pattern, written since the given time.</summary>
    Private Shared Function Exportado(ByVal patron As String, ByVal desde As Date) As String()
        Dim archivo = New DirectoryInfo(Path.GetTempPath()).GetFiles(patron).Where(Function(a) a.LastWriteTime >= desde.AddSeconds(-1)) _
            .OrderBy(Function(a) a.LastWriteTime).Last()
        Return File.ReadAllLines(archivo.FullName)
    End Function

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
                 f.crub.Text = "Sin Especificar"
                 f.ctipo.Text = ""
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
    <Fact> Public Sub La_busqueda_filtra_por_descripcion_y_stock_abre_el_producto_y_lo_manda_a_etiquetas()
        Dim codigo = "BUS" & Now.ToString("HHmmssfff")
        Dim filas As New List(Of Integer)
        Dim ficha = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("BuscarProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_BUS_AT)()
                 f.ctodos.Checked = True
                 f.tbus.Text = codigo
                 filas.Add(f.grilla.RowCount)
                 f.cstock.Checked = True
                 filas.Add(f.grilla.RowCount)
                 Cantidad("2")
                 ResponderMensaje()
                 f.EnviarAEtiquetasCantidadToolStripMenuItem.PerformClick()
                 f.AbrirProductoToolStripMenuItem.PerformClick()
                 Dim abm = Abierto(Of Productos_ABM)()
                 ficha = abm.tcod.Text & " " & abm.tpre1.Text
                 abm.Close()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({2, 1}, filas)
        Assert.Equal(codigo & "A 150", ficha)
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_temp WHERE prod_id = ? AND prod_precio = 150", codigo & "A")))
    End Sub

    <Fact> Public Sub El_cambio_de_codigo_rechaza_un_codigo_existente_y_pasa_historia_y_listas_al_nuevo()
        Dim codigo = "CCO" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 10, 3)
                 Valor("INSERT INTO productos_hist (prod_id, forma_act, stock_ant, stock_nue, vps_id) VALUES (?, 'Alta', 0, 3, 1)", codigo)
                 Valor("INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario, vps_id) VALUES (1, ?, 100, 'SI', 1)", codigo)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.RecuperoDatosProducto(codigo, 1)
                 Responder(Of PRODUCTOS_CAMBIO_CODIGO)(Sub(d) d.BeginInvoke(Sub()
                                                                                 d.tcod.Text = "ART01"
                                                                                 d.menuAplicar.PerformClick()
                                                                                 d.tcod.Text = codigo & "N"
                                                                                 d.menuAplicar.PerformClick()
                                                                             End Sub))
                 ResponderMensaje()
                 Clave("admin")
                 f.menuCambiarCodigo.PerformClick()
                 Assert.Equal(codigo & "N", f.tcod.Text)
                 f.menuSalir.PerformClick()
                 Assert.Equal("ERROR. codigo ingresado existe otro producto", Mensajes(0))
             End Sub)
        Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", codigo)))
        Assert.Equal({1, 1, 1}, {"productos", "productos_hist", "proveedores_listas"}.Select(Function(t) CInt(Valor("SELECT count(*) FROM " & t & " WHERE prod_id = ?", codigo & "N"))))
    End Sub

    <Fact> Public Sub La_modificacion_masiva_rechaza_un_valor_no_numerico_y_guarda_el_stock_critico()
        Dim codigo = "MAS" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 10, 1)
                 Producto(codigo & "B", 20, 1)
                 Abrir("MenuModificacionMasivaProductos2_Click")
                 Dim f = Abierto(Of Productos_MASIVO)()
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.mnuAgregarProductos.PerformClick()
                 Assert.Equal(2, f.grilla.RowCount)
                 f.ccampo.Text = "Stock Critico"
                 f.tval.Text = "x"
                 ResponderMensaje()
                 f.bAplicar.PerformClick()
                 f.tval.Text = "5"
                 f.bAplicar.PerformClick()
                 Clave("admin")
                 ResponderMensaje()
                 f.MenuGuarda.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Error, el campo debe ser numerico.", "La operación fue realizada correctamente"}, Mensajes)
             End Sub)
        Assert.Equal({5.0, 5.0}, {CDbl(Campo(codigo & "A", "prod_stock_cri")), CDbl(Campo(codigo & "B", "prod_stock_cri"))})
    End Sub

    <Fact> Public Sub La_eliminacion_masiva_pide_clave_y_borra_los_productos_buscados()
        Dim codigo = "ELI" & Now.ToString("HHmmssfff")
        Dim filas = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 10, 1)
                 Producto(codigo & "B", 20, 1)
                 Responder(Of Productos_ELIMINACION_MASIVA)(Sub(f) f.BeginInvoke(Sub()
                                                                                      f.tbus.Text = codigo
                                                                                      f.bquery.PerformClick()
                                                                                      filas = f.grilla.RowCount
                                                                                      f.menuEliminar.PerformClick()
                                                                                      f.menuEliminar.PerformClick()
                                                                                      f.menuSalir.PerformClick()
                                                                                  End Sub))
                 Clave("mala")
                 ResponderMensaje()
                 Clave("admin")
                 ResponderMensaje()
                 Abrir("EliminacionMasivaDeToolStripMenuItem_Click")
                 Assert.Equal("La clave ingresada es incorrecta, Ud. no posee permisos", Mensajes(0))
             End Sub)
        Assert.Equal(2, filas)
        Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id LIKE ?", codigo & "%")))
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_del WHERE prod_id LIKE ?", codigo & "%")))
    End Sub
    <Fact> Public Sub El_listado_de_productos_parcial_y_total_se_exporta_a_csv()
        Dim codigo = "EXP" & Now.ToString("HHmmssfff")
        Dim desde = Now
        Dim columnas As New List(Of Integer)
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("ListadoDeProductosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_EXPORT)()
                 f.tbus.Text = codigo
                 f.menuRequerir.PerformClick()
                 columnas.Add(f.grilla.ColumnCount)
                 f.cTipo.Text = "Total"
                 f.menuRequerir.PerformClick()
                 columnas.Add(f.grilla.ColumnCount)
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({13, 22}, columnas)
        Dim lineas = Exportado("export_*.csv", desde)
        Assert.Equal(3, lineas.Length)
        Assert.StartsWith("Codigo;Producto;Costo;Precio1", lineas(0))
        Assert.StartsWith(ChrW(160) & codigo & "A;PRUEBA " & codigo & "A  ;100;150;", lineas(1))
    End Sub

    <Fact> Public Sub La_exportacion_web_y_mercadolibre_arma_sus_columnas_y_el_archivo()
        Dim codigo = "ECO" & Now.ToString("HHmmssfff")
        Dim desde = Now
        Dim columnas As New List(Of Integer)
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Valor("UPDATE productos SET prod_pre3 = 40 WHERE prod_id = ?", codigo & "A")
                 Abrir("menuExportarProductos_ML_WEB_Click")
                 Dim f = Abierto(Of Productos_EXPORT_E_COMMERCE)()
                 f.tbus.Text = codigo
                 f.Reporte1ToolStripMenuItem.PerformClick()
                 columnas.Add(f.grilla.ColumnCount)
                 f.Reporte2ToolStripMenuItem.PerformClick()
                 columnas.Add(f.grilla.ColumnCount)
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({14, 4}, columnas)
        Assert.Equal({"Codigo;Producto;CalcPrecio3;StockActual", "'" & codigo & "A;PRUEBA " & codigo & "A  ;40;5"}, Exportado("export_ML_*.csv", desde))
    End Sub

    <Fact> Public Sub El_informe_de_movimiento_de_precios_lista_los_productos_con_cambio_anterior_a_la_fecha()
        Dim codigo = "MOV" & Now.ToString("HHmmssfff")
        Dim filas As String() = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Valor("INSERT INTO productos_prehis (fecha, prod_id, nuevo_precio, vps_id) VALUES ('2020-01-02', ?, 100, 1)", codigo & "A")
                 Abrir("SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_Informe_Movim_Precios)()
                 f.tbus.Text = codigo
                 f.menuRequerir.PerformClick()
                 filas = f.grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & " " & CDate(r.Cells(9).Value).ToString("yyyy-MM-dd")).ToArray()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({codigo & "A 2020-01-02"}, filas)
    End Sub

    <Fact> Public Sub La_asignacion_masiva_de_imagenes_pide_una_imagen_y_la_guarda_en_cada_producto()
        Dim codigo = "IMG" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("subMenuImagenProd_Click")
                 Dim f = Abierto(Of Productos_IMAGENES_MASIVO)()
                 ResponderMensaje(DialogResult.Yes)
                 f.menuNuevo.PerformClick()
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.menuAgregarProductos.PerformClick()
                 Assert.Equal(2, f.grilla.RowCount)
                 ResponderMensaje()
                 f.MenuImportar.PerformClick()
                 f.pImagenTipo.Image = New Drawing.Bitmap(8, 8)
                 ResponderMensaje()
                 f.MenuImportar.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Esta seguro que vaciar la grilla ?", "Error, seleccione una imagen para poder importar ", "Se han actualizado las imagenes"}, Mensajes)
             End Sub)
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_imagen WHERE prod_id LIKE ? AND length(imagen) > 0", codigo & "%")))
    End Sub
End Class

Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The product jobs of the main window's Productos menu (and the price checker of its toolbar), each
''' opened through its menu handler and worked as a user does, on products of their own.
''' </summary>
Public Class ProductosTests

    ''' <summary>
    ''' When several forms of a type are open, this returns the last one in Application.OpenForms.
    ''' The tests use it to pick up a product form opened on top of another.
    ''' </summary>
    Private Shared Function Abierto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>A product of depot 1 with cost 100, price 1 and stock as given.</summary>
    Private Shared Sub Producto(ByVal codigo As String, ByVal precio As Double, ByVal stock As Double)
        ' The cost of 100 is a literal. The price goes to prod_pre1 and the stock to
        ' prod_stock_act. The product is enabled and marked for the web.
        Valor("INSERT INTO productos (prod_id, prod_descrip, prov_id, rubro_id, marca_id, iva_id, vps_id, mon_id, prod_precos, prod_pre1, prod_stock_act, prod_habilitado, envio_web) " &
              "VALUES (?, ?, 1, 1, 1, 1, 1, 1, 100, ?, ?, 'SI', 'SI')", codigo, "PRUEBA " & codigo, precio, stock)
    End Sub

    ''' <summary>
    ''' The column name is concatenated into the SQL, so callers pass only literal column names. The
    ''' value is read from the depot 1 row.
    ''' </summary>
    Private Shared Function Campo(ByVal codigo As String, ByVal columna As String) As Object
        Return Valor("SELECT " & columna & " FROM productos WHERE prod_id = ? AND vps_id = 1", codigo)
    End Function

    ''' <summary>
    ''' Prepares the answer for the next quantity dialog: it types n and applies.
    ''' </summary>
    Private Shared Sub Cantidad(ByVal n As String)
        Responder(Of Ventas_Cant_Man)(Sub(d)
                                          d.tcant.Text = n
                                          d.menuAplicar.PerformClick()
                                      End Sub)
    End Sub

    ''' <summary>
    ''' Prepares the answer for the next password dialog: it types the given key and applies.
    ''' </summary>
    Private Shared Sub Clave(ByVal c As String)
        Responder(Of Password_CONF)(Sub(d)
                                        d.tclave.Text = c
                                        d.menuAplicar.PerformClick()
                                    End Sub)
    End Sub

    ''' <summary>Lines of the newest file of the temp folder named like the pattern, written since the given time.</summary>
    Private Shared Function Exportado(ByVal patron As String, ByVal desde As Date) As String()
        ' Picks files matching the pattern whose last write is no earlier than one second before
        ' desde, and takes the newest. With no such file, Last throws.
        Dim archivo = New DirectoryInfo(Path.GetTempPath()).GetFiles(patron).Where(Function(a) a.LastWriteTime >= desde.AddSeconds(-1)) _
            .OrderBy(Function(a) a.LastWriteTime).Last()
        Return File.ReadAllLines(archivo.FullName)
    End Function

    ''' <summary>What a user's double click, row click or key does: the control's own event.</summary>
    Private Shared Sub Evento(ByVal c As Control, ByVal nombre As String, ByVal args As EventArgs)
        ' Calls the protected On... method of Control through reflection. nombre must name one of
        ' Control's one-argument methods, such as OnDoubleClick, OnKeyDown or OnKeyPress.
        GetType(Control).GetMethod(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {args})
    End Sub

    Private Shared Sub Fila(ByVal g As DataGridView, ByVal col As Integer, ByVal texto As String)
        ' Finds the first row whose cell in column col holds the given text; First throws if there
        ' is none. The row then becomes the current cell and gets a cell click. Handlers that read
        ' CurrentCell and handlers that read the event's indices therefore see the same row.
        Dim i = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(col).Value) = texto).Index
        g.CurrentCell = g.Rows(i).Cells(col)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, New Object() {New DataGridViewCellEventArgs(col, i)})
    End Sub

    Private Shared Function Visor() As String
        ' Uses the project's default instance of the report form. The content is read from the
        ' viewer's Text, and the form is closed before the text is returned.
        Dim v = LanteVia.My.MyProject.Forms.CrystalReport
        Dim texto = v.CrystalReportViewer1.Text
        v.Close()
        Return texto
    End Function

    <Fact> Public Sub El_alta_de_producto_calcula_precios_grafica_el_stock_y_guarda_historia_bulto_y_atributo()
        ' The milliseconds in the code keep each run's product apart from earlier ones.
        Dim codigo = "ABM" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 ' Creates the depot 1 attribute TALLE in slot 'Atributo 1', so the attribute tab
                 ' can offer it.
                 Valor("INSERT INTO atributos (att_desc, vps_id, orden, tipo_id) VALUES ('TALLE', 1, 'Atributo 1', 0)")
                 ' The same code in depot 2, with its own primary supplier.
                 Valor("INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario, vps_id) VALUES (999, ?, 80, 'SI', 2)", codigo)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.tcod.Text = codigo
                 ResponderMensaje()
                 ' Saving with a code but no description gives the first expected message.
                 f.menuGuardar.PerformClick()
                 f.tdes.Text = "PRUEBA " & codigo
                 f.crub.Text = "Sin Especificar"
                 f.ctipo.Text = ""
                 f.tcostoProv.Text = "100"
                 ' With markup on and tren1 at 30, the price becomes 100 * 1.30 = 130.
                 f.crent.Checked = True
                 f.tren1.Text = "30"
                 ' This save creates the product with stock 10, recorded in history as 0 to 10.
                 f.tstoact.Text = "10"
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.tstoact.Text = "7"
                 f.tstoped.Text = "25"
                 ' The pie is built from the typed values: 7 in stock and 18, which is the 25
                 ' ordered minus the 7 in stock.
                 Assert.Equal({7.0, 18.0}, f.graf_stock.GraphPane.CurveList.OfType(Of ZedGraph.PieItem)().Select(Function(p) p.Value))
                 ResponderMensaje()
                 ' This save moves the stock from 10 to 7.
                 f.menuGuardar.PerformClick()
                 f.Tab.SelectedTab = f.TabPage7
                 ' A bundle of 6 units with no markup, priced 700. The end of the test checks it
                 ' in productos_bulto.
                 f.bModificarBulto.PerformClick()
                 f.tc_cod_bul.Text = codigo & "X6"
                 f.tc_canbul.Text = "6"
                 f.tc_rent.Text = "0"
                 f.tc_prebul.Text = "700"
                 f.bGuardoBulto.PerformClick()
                 f.Tab.SelectedTab = f.tabAtributos
                 f.catt1.Text = "TALLE"
                 f.tatt_det1.Text = "M"
                 ' This combination is given stock 4, recorded in history as 0 to 4.
                 f.tatt_stock.Text = "4"
                 ResponderMensaje()
                 f.Button2.PerformClick()
                 f.ToolStripMenuItem8.PerformClick()
                 f.ToolStripMenuItem7.PerformClick()
                 f.catt1.Text = "TALLE"
                 f.tatt_det1.Text = "L"
                 ' This combination is given stock 2, recorded as 0 to 2.
                 f.tatt_stock.Text = "2"
                 ResponderMensaje()
                 f.Button2.PerformClick()
                 f.tobs.Text = "NOTA"
                 ResponderMensaje()
                 ' After this final save the product's stock is 6, the sum of the two combination
                 ' stocks 4 + 2. History records the change as 4 to 6.
                 f.menuGuardar.PerformClick()
                 f.menuSalir.PerformClick()
                 ' One message per save or attribute step, in the order the clicks happen.
                 Assert.Equal({"El Campo Descripcion no puede ser vacio", "La operación fue realizada correctamente",
                               "La operación fue realizada correctamente", "Operacion realizada exitosamente", "Operacion realizada exitosamente", "La operación fue realizada correctamente"}, Mensajes)
             End Sub)
        ' These checks run after EnUI returns, against what the saves left in the database.
        Assert.Equal({100.0, 130.0, 6.0}, {CDbl(Campo(codigo, "prod_precos")), CDbl(Campo(codigo, "prod_pre1")), CDbl(Campo(codigo, "prod_stock_act"))})
        Assert.Equal("0>10|10>7|0>4|0>2|4>6", CStr(Valor("SELECT group_concat(concat(stock_ant, '>', stock_nue) ORDER BY id SEPARATOR '|') FROM productos_hist WHERE prod_id = ?", codigo)))
        Assert.Equal(700.0, CDbl(Valor("SELECT prod_pre FROM productos_bulto WHERE prod_id = ? AND prod_cantbul = 6", codigo)))
        Assert.Equal("TALLE M|TALLE L", CStr(Valor("SELECT group_concat(concat(att1, ' ', att1_desc) ORDER BY id SEPARATOR '|') FROM productos_att WHERE prod_id = ?", codigo)))
        ' Depot 1 gets its own primary supplier row, and the depot 2 row made before the form
        ' opened stays primary.
        Assert.Equal("1 SI|2 SI", CStr(Valor("SELECT group_concat(concat(vps_id, ' ', primario) ORDER BY vps_id SEPARATOR '|') FROM proveedores_listas WHERE prod_id = ?", codigo)))
    End Sub
    <Fact> Public Sub La_imagen_del_producto_pide_un_producto_y_se_guarda_y_se_vuelve_a_ver()
        Dim codigo = "IMG" & Now.ToString("HHmmssfff")
        Dim imagen = IO.Path.Combine(IO.Path.GetTempPath(), codigo & ".jpg")
        ' A 30 by 20 JPEG is written to the temp folder and later chosen as the product image.
        Using b As New Drawing.Bitmap(30, 20)
            b.Save(imagen, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim vista As Drawing.Size
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 150, 1)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 ResponderMensaje()
                 ' The first upload click comes before any product is loaded, which gives the
                 ' "Seleccione un Producto" refusal.
                 f.bSubirImagen.PerformClick()
                 f.RecuperoDatosProducto(codigo, 1)
                 ' The file is chosen before the upload click that opens the file picker.
                 ElijoArchivo(imagen)
                 f.bSubirImagen.PerformClick()
                 f.Close()
                 ' A fresh form loads the product again, so the 30 by 20 size is read back from
                 ' what was saved, not from the first form.
                 Dim g As New Productos_ABM
                 g.Show()
                 g.RecuperoDatosProducto(codigo, 1)
                 vista = g.pImagenTipo.Image.Size
                 g.Close()
             End Sub)
        Assert.Equal("No se puede incorporar una imagen " & vbCrLf & vbCrLf & "Seleccione un Producto", Mensajes(0))
        Assert.Equal(New Drawing.Size(30, 20), vista)
    End Sub

    <Fact> Public Sub El_subproducto_se_edita_con_su_cantidad_precio_y_descripcion()
        Dim codigo = "SUB" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 300, 1)
                 Producto(codigo & "P", 20, 10)
                 ' The parent is marked as having sub-products and gets one part row with quantity
                 ' 1 and price 20.
                 Valor("UPDATE productos SET tiene_subprod = 1 WHERE prod_id = ?", codigo)
                 Valor("INSERT INTO productos_subprod (prod_id, subprod_id, cant, prod_preven, prod_desc, vps_id) VALUES (?, ?, 1, 20, 'Parte', 1)", codigo, codigo & "P")
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.RecuperoDatosProducto(codigo, 1)
                 f.Tab.SelectedTab = f.TabPage6
                 ' The first part row becomes the current cell, so the edit applies to it.
                 f.grilla_subprod.CurrentCell = f.grilla_subprod(1, 0)
                 ' The edit dialog is answered with quantity 3, price 25 and a new description.
                 Responder(Of Ventas_PRE_Man)(Sub(d)
                                                  d.tcantidad.Text = "3"
                                                  d.tprecio.Text = "25"
                                                  d.tdes.Text = "Parte nueva"
                                                  d.menuAplicar.PerformClick()
                                              End Sub)
                 ResponderMensaje()
                 f.ToolStripMenuItem4.PerformClick()
                 ' The total is the quantity times the price: 3 * 25 = 75.
                 Assert.Equal("TOTAL $ 75", f.ltotal.Text)
                 f.Close()
             End Sub)
        Assert.Equal("3|25|Parte nueva", Valor("SELECT concat_ws('|', cant, prod_preven, prod_desc) FROM productos_subprod WHERE prod_id = ?", codigo))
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
                 ' With every product included, both codes match (2 rows). The stock filter then
                 ' drops B, whose stock is 0, leaving 1.
                 f.ctodos.Checked = True
                 f.tbus.Text = codigo
                 filas.Add(f.grilla.RowCount)
                 f.cstock.Checked = True
                 filas.Add(f.grilla.RowCount)
                 ' The quantity 2 answers the dialog opened by the label menu. That gives two
                 ' label rows for A at price 150.
                 Cantidad("2")
                 ResponderMensaje()
                 f.EnviarAEtiquetasCantidadToolStripMenuItem.PerformClick()
                 ' Opens the only remaining row, A, in the product form, which shows price 150.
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
                 Producto(codigo & "X", 10, 3)
                 ' The old code gets a history row, a depot 1 supplier-list row and a depot 2
                 ' raw-material row.
                 Valor("INSERT INTO productos_hist (prod_id, forma_act, stock_ant, stock_nue, vps_id) VALUES (?, 'Alta', 0, 3, 1)", codigo)
                 Valor("INSERT INTO proveedores_listas (prov_id, prod_id, precio, primario, vps_id) VALUES (1, ?, 100, 'SI', 1)", codigo)
                 Valor("INSERT INTO productos_matprim (prod_id, matprim_id, prod_descrip, cant, vps_id) VALUES (?, 'MP', 'MATERIA', 1, 2)", codigo)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.RecuperoDatosProducto(codigo, 1)
                 ' The dialog first tries the code of the other existing product, which is refused
                 ' with the first message. It then applies the free code N.
                 Responder(Of PRODUCTOS_CAMBIO_CODIGO)(Sub(d) d.BeginInvoke(Sub()
                                                                                 d.tcod.Text = codigo & "X"
                                                                                 d.menuAplicar.PerformClick()
                                                                                 d.tcod.Text = codigo & "N"
                                                                                 d.menuAplicar.PerformClick()
                                                                             End Sub))
                 ResponderMensaje()
                 ' The password dialog asked for during the change is answered with "admin".
                 Clave("admin")
                 f.menuCambiarCodigo.PerformClick()
                 Assert.Equal(codigo & "N", f.tcod.Text)
                 f.menuSalir.PerformClick()
                 Assert.Equal("ERROR. codigo ingresado existe otro producto", Mensajes(0))
             End Sub)
        Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", codigo)))
        ' Under the new code, productos, productos_hist and proveedores_listas each hold exactly
        ' one row.
        Assert.Equal({1, 1, 1}, {"productos", "productos_hist", "proveedores_listas"}.Select(Function(t) CInt(Valor("SELECT count(*) FROM " & t & " WHERE prod_id = ?", codigo & "N"))))
        ' Depot 2's raw-material row keeps the old code.
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_matprim WHERE prod_id = ? AND vps_id = 2", codigo)))
    End Sub

    <Fact> Public Sub La_modificacion_masiva_rechaza_un_valor_no_numerico_y_guarda_stock_critico_y_nombres_con_coma()
        Dim codigo = "MAS" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 10, 1)
                 Producto(codigo & "B", 20, 1)
                 Abrir("MenuModificacionMasivaProductos2_Click")
                 Dim f = Abierto(Of Productos_MASIVO)()
                 ' The selection dialog searches the test's codes and adds both products to the
                 ' grid.
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.mnuAgregarProductos.PerformClick()
                 Assert.Equal(2, f.grilla.RowCount)
                 f.ccampo.Text = "Stock Critico"
                 ' "x" is refused as not numeric. That refusal is the first expected message.
                 f.tval.Text = "x"
                 ResponderMensaje()
                 f.bAplicar.PerformClick()
                 ' 5 is applied to both rows, and the save then asks for the password.
                 f.tval.Text = "5"
                 f.bAplicar.PerformClick()
                 Clave("admin")
                 ResponderMensaje()
                 f.MenuGuarda.PerformClick()
                 f.ccampo.Text = "Reemplazar en Nombre del Articulo"
                 f.tcad.Text = "PRUEBA"
                 ' "PRUEBA" in each name is replaced by "CAJA, ROJA". For product A, "PRUEBA
                 ' MAS...A" becomes "CAJA, ROJA MAS...A", with its comma kept.
                 f.tval.Text = "CAJA, ROJA"
                 f.bAplicar.PerformClick()
                 Clave("admin")
                 ResponderMensaje()
                 f.MenuGuarda.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Error, el campo debe ser numerico.", "La operación fue realizada correctamente", "La operación fue realizada correctamente"}, Mensajes)
             End Sub)
        Assert.Equal({5.0, 5.0}, {CDbl(Campo(codigo & "A", "prod_stock_cri")), CDbl(Campo(codigo & "B", "prod_stock_cri"))})
        Assert.Equal("CAJA, ROJA " & codigo & "A", CStr(Campo(codigo & "A", "prod_descrip")))
    End Sub

    <Fact> Public Sub La_eliminacion_masiva_pide_clave_y_borra_los_productos_buscados()
        Dim codigo = "ELI" & Now.ToString("HHmmssfff")
        Dim filas = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 10, 1)
                 Producto(codigo & "B", 20, 1)
                 ' The steps are posted and run once the form opens through Abrir below. The first
                 ' delete click meets the password "mala" and the second meets "admin", in the
                 ' order the answers are set up.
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
                 ' The wrong password gives the refusal message, and nothing is deleted on that
                 ' first try.
                 Assert.Equal("La clave ingresada es incorrecta, Ud. no posee permisos", Mensajes(0))
             End Sub)
        Assert.Equal(2, filas)
        Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id LIKE ?", codigo & "%")))
        ' Both deleted products are copied into productos_del.
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_del WHERE prod_id LIKE ?", codigo & "%")))
    End Sub
    <Fact> Public Sub El_listado_de_productos_parcial_y_total_se_exporta_a_csv()
        Dim codigo = "EXP" & Now.ToString("HHmmssfff")
        ' Exported files must be written no earlier than about this moment for Exportado to pick
        ' them up.
        Dim desde = Now
        Dim columnas As New List(Of Integer)
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 ' Product A gets an alternate code with leading zeros, and product B a
                 ' description containing the ';' separator.
                 Valor("UPDATE productos SET prod_cod_alternativo = '007' WHERE prod_id = ?", codigo & "A")
                 Valor("UPDATE productos SET prod_descrip = ? WHERE prod_id = ?", "PRUEBA; " & codigo & "B", codigo & "B")
                 Abrir("ListadoDeProductosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_EXPORT)()
                 f.tbus.Text = codigo
                 f.menuRequerir.PerformClick()
                 ' The default listing has 13 columns. "Total" raises this to 22.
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
        ' Each code field starts with ChrW(160). The description is written with two trailing
        ' spaces, followed by cost 100 and price 150.
        Assert.StartsWith(ChrW(160) & codigo & "A;PRUEBA " & codigo & "A  ;100;150;", lineas(1))
        ' The alternate code, in field 13 counting from zero, keeps its leading zeros behind the
        ' same ChrW(160).
        Assert.Equal(ChrW(160) & "007", lineas(1).Split(";"c)(13))
        ' B's description contains ';', so it is written inside double quotes.
        Assert.StartsWith(ChrW(160) & codigo & "B;""PRUEBA; " & codigo & "B", lineas(2))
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
                 ' This export click comes before any search, when the grid is still empty.
                 f.menuExportar.PerformClick()
                 f.tbus.Text = codigo
                 f.Reporte1ToolStripMenuItem.PerformClick()
                 ' Reporte1 gives 14 columns and Reporte2 gives 4. The export below writes the
                 ' 4-column layout.
                 columnas.Add(f.grilla.ColumnCount)
                 f.Reporte2ToolStripMenuItem.PerformClick()
                 columnas.Add(f.grilla.ColumnCount)
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal({14, 4}, columnas)
        ' The code is written behind an apostrophe, and CalcPrecio3 carries the prod_pre3 of 40
        ' set above.
        Assert.Equal({"Codigo;Producto;CalcPrecio3;StockActual", "'" & codigo & "A;PRUEBA " & codigo & "A  ;40;5"}, Exportado("export_ML_*.csv", desde))
    End Sub

    <Fact> Public Sub El_informe_de_movimiento_de_precios_lista_los_productos_con_cambio_anterior_a_la_fecha()
        Dim codigo = "MOV" & Now.ToString("HHmmssfff")
        Dim filas As String() = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 ' Only A gets a price-history row, with a date in the past.
                 Valor("INSERT INTO productos_prehis (fecha, prod_id, nuevo_precio, vps_id) VALUES ('2020-01-02', ?, 100, 1)", codigo & "A")
                 Abrir("SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_Informe_Movim_Precios)()
                 f.tbus.Text = codigo
                 f.menuRequerir.PerformClick()
                 ' Each row is rendered as its code plus the date in column 9. Only A appears,
                 ' since B has no price history.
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
                 ' Yes answers the prompt to empty the grid.
                 ResponderMensaje(DialogResult.Yes)
                 f.menuNuevo.PerformClick()
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.menuAgregarProductos.PerformClick()
                 Assert.Equal(2, f.grilla.RowCount)
                 ResponderMensaje()
                 ' Importing before any image is set gives the "seleccione una imagen" error.
                 f.MenuImportar.PerformClick()
                 ' The image is placed straight into the picture box, with no file picker
                 ' involved.
                 f.pImagenTipo.Image = New Drawing.Bitmap(8, 8)
                 ResponderMensaje()
                 f.MenuImportar.PerformClick()
                 Dim csv = Path.Combine(Application.StartupPath, "productos_images.csv")
                 ResponderMensaje()
                 f.menuExportar.PerformClick()
                 ' The export file in the startup folder has three lines for the two products.
                 Assert.Equal(3, File.ReadAllLines(csv).Length)
                 File.Delete(csv)
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Esta seguro que vaciar la grilla ?", "Error, seleccione una imagen para poder importar ", "Se han actualizado las imagenes"}, Mensajes.Take(3))
             End Sub)
        ' Each of the two products gets a stored image of non-zero length.
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_imagen WHERE prod_id LIKE ? AND length(imagen) > 0", codigo & "%")))
    End Sub
    <Fact> Public Sub La_lista_de_precios_filtra_por_stock_e_imprime_la_lista_1()
        Dim codigo = "LPR" & Now.ToString("HHmmssfff")
        Dim filas = 0
        Dim texto = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("ListasDePreciosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_LIST_PRECIOS)()
                 f.menuExportar.PerformClick()
                 f.tbus.Text = codigo
                 ' "Con Stock" keeps A and drops B, whose stock is 0, leaving one row.
                 f.cstock.Text = "Con Stock"
                 f.menuRequerir.PerformClick()
                 filas = f.grilla.RowCount
                 f.ImprimirLista1ToolStripMenuItem.PerformClick()
                 ' The printed list contains A and its price 150, and not B.
                 texto = Visor()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal(1, filas)
        Assert.Contains(codigo & "A", texto)
        Assert.Contains("150", texto)
        Assert.DoesNotContain(codigo & "B", texto)
    End Sub

    <Fact> Public Sub Las_etiquetas_de_gondola_listan_los_productos_filtrados()
        Dim codigo = "BAR" & Now.ToString("HHmmssfff")
        Dim filas = 0
        Dim texto = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("EtiquetasParaGondolaToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_LIST_BARRAS)()
                 f.tbus.Text = codigo
                 f.menuRequerir.PerformClick()
                 ' No stock filter is set here, so both products are listed and both reach the
                 ' label report.
                 filas = f.grilla.RowCount
                 f.bEtiquetaGondola.PerformClick()
                 texto = Visor()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal(2, filas)
        Assert.Contains(codigo & "A", texto)
        Assert.Contains(codigo & "B", texto)
    End Sub

    <Fact> Public Sub La_generacion_de_etiquetas_arma_la_cola_y_la_imprime()
        Dim codigo = "GEN" & Now.ToString("HHmmssfff")
        Dim filas As New List(Of Integer)
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "A", 150, 5)
                 Producto(codigo & "B", 80, 0)
                 Abrir("GeneracionDeEtiquetasToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_GESTION_ETIQUETAS)()
                 ' Yes answers the prompt to clear the label queue before the products are added.
                 ResponderMensaje(DialogResult.Yes)
                 f.menuEliminar.PerformClick()
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.MenuBUSCAR_PRODUCTOS.PerformClick()
                 filas.Add(f.grilla.RowCount)
                 ResponderMensaje()
                 ' Adds a copy of one row, taking the grid from 2 rows to 3.
                 f.AgregarUnoIgualToolStripMenuItem.PerformClick()
                 filas.Add(f.grilla.RowCount)
                 f.cetiqueta.Text = "SATO 54x24.5"
                 ResponderMensaje()
                 ' With 3 labels, the SATO layout refuses to print and shows the message that the
                 ' count must be even.
                 f.Button1.PerformClick()
                 f.MenuContextualEliminar.PerformClick()
                 filas.Add(f.grilla.RowCount)
                 f.cetiqueta.Text = "ZEBRA 38x20"
                 ' After one row is removed, leaving 2, the ZEBRA layout prints. The printed
                 ' content holds both codes and the price 150.
                 f.Button1.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal("Atencion, el numero de etiquetas tiene que ser par", Mensajes(2))
             End Sub)
        Assert.Equal({2, 3, 2}, filas)
        Assert.Contains(codigo & "A", ReportDocument.LastPrinted)
        Assert.Contains(codigo & "B", ReportDocument.LastPrinted)
        Assert.Contains("150", ReportDocument.LastPrinted)
    End Sub

    <Fact> Public Sub La_produccion_suma_el_producto_y_descuenta_su_materia_prima()
        Dim codigo = "PRD" & Now.ToString("HHmmssfff")
        Dim materias = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "P", 150, 2)
                 Producto(codigo & "M", 10, 10)
                 Valor("UPDATE productos SET es_produccion = 1 WHERE prod_id = ?", codigo & "P")
                 Valor("UPDATE productos SET es_matprim = 1 WHERE prod_id = ?", codigo & "M")
                 ' Each unit of P takes 3 units of M, and M starts with 10.
                 Valor("INSERT INTO productos_matprim (prod_id, matprim_id, prod_descrip, cant, vps_id) VALUES (?, ?, 'MATERIA', 3, 1)", codigo & "P", codigo & "M")
                 Abrir("ProduccionDeProductosToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_PRODUCCION)()
                 ' Sending before any product is chosen adds no row.
                 f.bEnvioGrilla.PerformClick()
                 Assert.Equal(0, f.grilla.RowCount)
                 Responder(Of Productos_BUS_OBJ)(Sub(d)
                                                     d.tbus.Text = codigo
                                                     ' The search dialog's grid is double-clicked to pick
                                                     ' P.
                                                     Evento(d.grilla, "OnDoubleClick", EventArgs.Empty)
                                                 End Sub)
                 f.ToolStripButton1.PerformClick()
                 ' The maximum is 10 units of M divided by 3 per unit, rounded down: 3.
                 Assert.Equal("Produccion Maxima: 3", f.lCantMaxProd.Text)
                 ' The first quantity dialog is closed without applying, so no labels are made.
                 ' The second applies 2, giving the two label rows for M checked below.
                 Responder(Of Productos_MATPRIM_BUS)(Sub(d) d.BeginInvoke(Sub()
                                                                             materias = d.grilla.RowCount
                                                                             Responder(Of Ventas_Cant_Man)(Sub(c)
                                                                                                               c.tcant.Text = "3"
                                                                                                               c.Close()
                                                                                                           End Sub)
                                                                             d.EnviarAEtiquetasCantidadToolStripMenuItem.PerformClick()
                                                                             Cantidad("2")
                                                                             ResponderMensaje()
                                                                             d.EnviarAEtiquetasCantidadToolStripMenuItem.PerformClick()
                                                                             d.menuSalir.PerformClick()
                                                                         End Sub))
                 f.bVerMatPrim.PerformClick()
                 ' In serial mode a quantity that is not a number is refused, and the product stays loaded.
                 f.cSerial.Checked = True
                 f.tcan.Text = ""
                 ResponderMensaje()
                 f.bEnvioGrilla.PerformClick()
                 Assert.Equal(0, f.grilla.RowCount)
                 f.cSerial.Checked = False
                 ' Producing 2 raises P from 2 to 4 and lowers M by 2 * 3, from 10 to 4.
                 f.tcan.Text = "2"
                 f.bEnvioGrilla.PerformClick()
                 ResponderMensaje()
                 f.menuGuardar.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Producto enviado", "Verifique la cantidad ingresada.", "La operación fue realizada correctamente"}, Mensajes)
             End Sub)
        Assert.Equal(1, materias)
        Assert.Equal(2, CInt(Valor("SELECT count(*) FROM productos_temp WHERE prod_id = ?", codigo & "M")))
        Assert.Equal({4.0, 4.0}, {CDbl(Campo(codigo & "P", "prod_stock_act")), CDbl(Campo(codigo & "M", "prod_stock_act"))})
        ' The production is recorded with quantity 2, and each product gets one history row for
        ' its change.
        Assert.Equal(2.0, CDbl(Valor("SELECT prod_cant FROM productos_producidos WHERE prod_id = ?", codigo & "P")))
        Assert.Equal("2>4", CStr(Valor("SELECT concat(stock_ant, '>', stock_nue) FROM productos_hist WHERE prod_id = ?", codigo & "P")))
        Assert.Equal("10>4", CStr(Valor("SELECT concat(stock_ant, '>', stock_nue) FROM productos_hist WHERE prod_id = ?", codigo & "M")))
    End Sub

    <Fact> Public Sub Los_atributos_de_un_tipo_de_producto_se_agregan_y_modifican()
        Dim tipo = "TIPO " & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Valor("INSERT INTO productos_tipo (descrip, vps_id) VALUES (?, 1)", tipo)
                 Responder(Of TIPO_MERCADERIA_ABM)(Sub(t) t.BeginInvoke(Sub()
                                                                           ' The type's row is selected before the attribute
                                                                           ' form is opened for it.
                                                                           Fila(t.grilla, 1, tipo)
                                                                           t.AgregarSubRubroToolStripMenuItem.PerformClick()
                                                                           t.menuSalir.PerformClick()
                                                                       End Sub))
                 Responder(Of ATRIBUTOS_DE_PRODUCTOS)(Sub(a) a.BeginInvoke(Sub()
                                                                              ' The first save has an empty name and gives the
                                                                              ' expected error. COLOR and TALLE are then saved in
                                                                              ' slots 1 and 2.
                                                                              a.menuGuardar.PerformClick()
                                                                              a.tdes.Text = "COLOR"
                                                                              a.corden.Text = "Atributo 1"
                                                                              a.menuGuardar.PerformClick()
                                                                              a.tdes.Text = "TALLE"
                                                                              a.corden.Text = "Atributo 2"
                                                                              a.menuGuardar.PerformClick()
                                                                              ' TALLE is selected again, renamed "TALLE ROPA" and
                                                                              ' given date validation, which is stored as SI.
                                                                              Fila(a.grilla, 1, "TALLE")
                                                                              a.tdes.Text = "TALLE ROPA"
                                                                              a.cfecha_valida.Checked = True
                                                                              a.menuGuardar.PerformClick()
                                                                              a.menuSalir.PerformClick()
                                                                          End Sub))
                 ' Four answers are set up, one for each save.
                 For i = 1 To 4
                     ResponderMensaje()
                 Next
                 Abrir("TipoDeProductosToolStripMenuItem_Click")
                 Assert.Equal("El Atributo Nombre no puede ser vacio", Mensajes(0))
             End Sub)
        Assert.Equal("COLOR Atributo 1 NO|TALLE ROPA Atributo 2 SI", CStr(Valor("SELECT group_concat(concat_ws(' ', att_desc, orden, valida_fecha) ORDER BY att_id SEPARATOR '|') " &
                                                                         "FROM atributos a JOIN productos_tipo t ON a.tipo_id = t.tipo_id WHERE t.descrip = ?", tipo)))
    End Sub

    <Fact> Public Sub El_consultador_de_precios_muestra_el_producto_leido_o_inexistente()
        Dim codigo = "CON" & Now.ToString("HHmmssfff")
        Dim vistos As New List(Of String)
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 150, 5)
                 Abrir("menuMODULO_PRODUCTOS_Click")
                 Dim f = Abierto(Of CONSULTADOR_PRECIOS)()
                 For Each leido In {codigo & "X", codigo}
                     f.tcod.Text = leido
                     ' Enter is sent as a key press carrying ChrW(13). The unknown code is read
                     ' first, then the real one.
                     Evento(f.tcod, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                     vistos.Add(f.ldetalle.Text & " " & f.lprecio.Text)
                 Next
                 f.Close()
             End Sub)
        ' The unknown code shows "Producto Inexistente" at 0.00, and the known one shows its
        ' description and price 150.
        Assert.Equal({"Producto Inexistente $ 0.00", "PRUEBA " & codigo & " $150"}, vistos)
    End Sub

    <Fact> Public Sub Los_productos_a_subir_a_la_web_se_listan_exportan_y_van_a_etiquetas()
        Dim codigo = "WEB" & Now.ToString("HHmmssfff")
        Dim desde = Now
        Dim filas = 0
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 150, 5)
                 ' The last-movement time is set to now, so filtering from today includes the
                 ' product.
                 Valor("UPDATE productos SET fecha_ult_mov = NOW() WHERE prod_id = ?", codigo)
                 Responder(Of CONF_PROD_BUS_ACTUALIZAR)(Sub(f) f.BeginInvoke(Sub()
                                                                                f.fecha1.Value = Today
                                                                                f.menuNuevo.PerformClick()
                                                                                f.tbus.Text = codigo
                                                                                filas = f.grilla.RowCount
                                                                                f.menuExportar.PerformClick()
                                                                                f.EnviarAEtiquetasToolStripMenuItem.PerformClick()
                                                                                f.menuSalir.PerformClick()
                                                                            End Sub))
                 ' Two answers are set up, one for the export and one for sending to labels.
                 ResponderMensaje()
                 ResponderMensaje()
                 Dim conf As New Configuracion_ABM
                 ' The settings form's private handler is called through reflection on an instance
                 ' that is never shown. That handler opens the listing form answered above.
                 conf.GetType().GetMethod("bListarProductosSinActualizar_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(conf, New Object() {Nothing, EventArgs.Empty})
                 conf.Dispose()
             End Sub)
        Assert.Equal(1, filas)
        ' The export holds a line starting with the code, ';' and the description.
        Assert.Contains(Exportado("productos_*.csv", desde), Function(l) l.StartsWith(codigo & ";PRUEBA " & codigo))
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_temp WHERE prod_id = ?", codigo)))
    End Sub

    ''' <summary>
    ''' The sheet is handed to the grid as the OLE DB read of the chosen file would (no provider here): a new product,
    ''' one to update adding its stock and one with cost above price.
    ''' </summary>
    <Fact> Public Sub La_importacion_pide_un_archivo_comprueba_la_hoja_y_da_de_alta_y_actualiza()
        Dim codigo = "IMP" & Now.ToString("HHmmssfff")
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo & "E", 80, 10)
                 Abrir("ImportacionSimpleToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_IMPORT)()
                 ResponderMensaje()
                 ' Checking before any file is chosen gives "Seleccione un archivo a importar".
                 f.MenuControl.PerformClick()
                 Dim hoja As New DataTable
                 For Each c In {"Codigo", "Descripcion", "PCosto", "PVenta", "P2", "P3", "P4", "P5", "Stock", "Rubro", "Proveedor", "Marca", "CodAlt"}
                     hoja.Columns.Add(c)
                 Next
                 ' Row N is new. Row E exists: its price becomes 90 and its stock 10 + 5 = 15. Row
                 ' M has cost 200 above price 100 and is the error.
                 hoja.Rows.Add(codigo & "N", "NUEVO", "100", "150", Nothing, Nothing, Nothing, Nothing, "3", "Sin Especificar", "Proveedor General")
                 hoja.Rows.Add(codigo & "E", "EXISTE", "60", "90", Nothing, Nothing, Nothing, Nothing, "5", Nothing, "Proveedor General")
                 hoja.Rows.Add(codigo & "M", "MAL", "200", "100", Nothing, Nothing, Nothing, Nothing, "5", Nothing, "Proveedor General")
                 f.grilla.DataSource = hoja
                 ' The private column layout and the chosen-file field are set as a file load
                 ' would set them, so the check below treats the grid as a loaded sheet.
                 GetType(Productos_IMPORT).GetMethod("TamanioColumnas", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                 GetType(Productos_IMPORT).GetField("varchivo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, "hoja.xls")
                 f.cstock.Text = "Sumar al Stock"
                 f.MenuControl.PerformClick()
                 Assert.Equal("Registros con Error: 1", f.lcanerr.Text)
                 ResponderMensaje()
                 f.MenuImportar.PerformClick()
                 f.menuSalir.PerformClick()
                 Assert.Equal({"Seleccione un archivo a importar", "La importacion fue efectuada correctamente; se importaron 2 items."}, Mensajes)
             End Sub)
        Assert.Equal({150.0, 3.0, 90.0, 15.0}, {CDbl(Campo(codigo & "N", "prod_pre1")), CDbl(Campo(codigo & "N", "prod_stock_act")), CDbl(Campo(codigo & "E", "prod_pre1")), CDbl(Campo(codigo & "E", "prod_stock_act"))})
        Assert.Equal(0, CInt(Valor("SELECT count(*) FROM productos WHERE prod_id = ?", codigo & "M")))
    End Sub
    <Fact> Public Sub F1_en_la_ficha_abre_la_busqueda_que_manda_a_etiquetas_consulta_depositos_y_abre_otro_producto()
        Dim codigo = "BF1" & Now.ToString("HHmmssfff")
        Dim filas = 0
        Dim ficha = ""
        Dim deposito = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 150, 5)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim abm = Abierto(Of Productos_ABM)()
                 ' F1 on the product form opens the product search.
                 Evento(abm, "OnKeyDown", New KeyEventArgs(Keys.F1))
                 Dim b = Abierto(Of Productos_BUS)()
                 b.ctodos.Checked = True
                 b.tbus.Text = codigo
                 filas = b.grilla.RowCount
                 ResponderMensaje()
                 b.EnviarAEtiquetasToolStripMenuItem.PerformClick()
                 Responder(Of PRODUCTOS_CONSULTA_SUCURSALES)(Sub(d)
                                                                 ' The first row of the depots grid gives the depot
                                                                 ' name and its stock of 5.
                                                                 deposito = CStr(d.grilla.Item(0, 0).Value) & " " & CStr(d.grilla.Item(1, 0).Value)
                                                                 d.Close()
                                                             End Sub)
                 b.mConsultarSucursal.PerformClick()
                 b.AbrirProductoToolStripMenuItem.PerformClick()
                 ' This product form opened from the search is the newest one, not the form that
                 ' F1 was pressed on.
                 Dim otro = Abierto(Of Productos_ABM)()
                 ficha = otro.tcod.Text & " " & otro.tdes.Text
                 otro.Close()
                 b.menuSalir.PerformClick()
                 abm.Close()
             End Sub)
        Assert.Equal(1, filas)
        Assert.Equal(codigo & " PRUEBA " & codigo, ficha)
        Assert.Equal("Deposito 1 5", deposito)
        Assert.Equal(1, CInt(Valor("SELECT count(*) FROM productos_temp WHERE prod_id = ?", codigo)))
    End Sub

    <Fact> Public Sub El_refresco_del_producto_recarga_rubros_y_conserva_rubro_y_subrubro()
        Dim codigo = "REF" & Now.ToString("HHmmssfff")
        Dim rubros As New List(Of String), subrubros As New List(Of String), textos As String() = Nothing
        EnUI(Sub()
                 IngresoAdministrador()
                 ' The values Ejecuto returns serve as the ids of the new rubro and subrubro.
                 Dim rub = Ejecuto("INSERT INTO rubros (descrip, vps_id) VALUES (?, 1)", "RUB " & codigo)
                 Dim subr = Ejecuto("INSERT INTO subrubros (descrip, rubro_id, vps_id) VALUES (?, ?, 1)", "SUB " & codigo, rub)
                 Producto(codigo, 150, 5)
                 Valor("UPDATE productos SET rubro_id = ?, subrubro_id = ? WHERE prod_id = ?", rub, subr, codigo)
                 Abrir("AltaDeProductoToolStripMenuItem_Click")
                 Dim f = Abierto(Of Productos_ABM)()
                 f.RecuperoDatosProducto(codigo, 1)
                 f.mrefresh.PerformClick()
                 rubros = f.crub.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToList()
                 subrubros = f.crub2.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToList()
                 ' After the refresh, the combos again show the product's rubro and subrubro. The
                 ' third level shows "SIN ESPECIFICAR".
                 textos = {f.crub.Text, f.crub2.Text, f.crub3.Text}
                 ResponderMensaje(DialogResult.Yes)   ' the unsaved-changes prompt, if the combos flagged one
                 f.Close()
             End Sub)
        Assert.Contains("RUB " & codigo, rubros)
        Assert.Contains("SUB " & codigo, subrubros)
        Assert.Equal({"RUB " & codigo, "SUB " & codigo, "SIN ESPECIFICAR"}, textos)
    End Sub

    <Fact> Public Sub La_modificacion_masiva_de_oferta_sin_aplicar_deja_el_valor_del_producto()
        Dim codigo = "OFE" & Now.ToString("HHmmssfff")
        Dim mostrado = ""
        EnUI(Sub()
                 IngresoAdministrador()
                 Producto(codigo, 10, 1)
                 Valor("UPDATE productos SET prod_oferta = 'NO', prod_alerta_on = 'SI' WHERE prod_id = ?", codigo)
                 Abrir("MenuModificacionMasivaProductos2_Click")
                 Dim f = Abierto(Of Productos_MASIVO)()
                 Responder(Of Productos_MULTISELECT)(Sub(d)
                                                         d.tbus.Text = codigo
                                                         d.bAplicar.PerformClick()
                                                     End Sub)
                 f.mnuAgregarProductos.PerformClick()
                 ' Choosing this field fills column 2 with the product's current value, NO. Saving
                 ' without applying a value leaves NO in the database.
                 f.ccampo.Text = "Producto en Oferta"
                 mostrado = CStr(f.grilla.Item(2, 0).Value)
                 Clave("admin")
                 ResponderMensaje()
                 f.MenuGuarda.PerformClick()
                 f.menuSalir.PerformClick()
             End Sub)
        Assert.Equal("NO", mostrado)
        Assert.Equal("NO", CStr(Campo(codigo, "prod_oferta")))
    End Sub
End Class

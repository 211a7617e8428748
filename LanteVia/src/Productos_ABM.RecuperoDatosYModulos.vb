' Loads one product into the edit form and keeps the form's dependent parts in step with it: the
' stock pie chart, the prices worked out from rentability, and the history grids on the tabs.
' Leaving the code box calls RecuperoDatosProducto, which builds a Productos_CLASS for the code
' and the login's VPS_ID, copies its fields into the controls, shows or hides the production and
' subproduct tabs, and then resets the edit flags. Each grid is loaded through a parameterized
' ODBC query filtered by tcod.Text and vclass_login.VPS_ID, and only when its tab is selected or
' its search box changes. Form-level flags (vedicion, vedicion_data, vFechaUltimActualizacion,
' vstock_orig) record edit state for the rest of the form.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Drawing.Printing
Imports ZedGraph

Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form


#Region " VARIABLES "

#End Region

#Region " SUBS Y FUNCTIONS "

    ''' <summary>
    ''' Fills every control from a freshly built Productos_CLASS. Assigning to .Text or .Checked
    ''' raises those controls' change events while loading, so the order of the assignments below
    ''' decides which derived values remain at the end.
    ''' </summary>
    Sub RecuperoDatosProducto(ByVal unCodigo As String, ByVal unVPS_ID As Double)
        unProducto = New Productos_CLASS(unCodigo, unVPS_ID, 0)
        tcod.Text = unProducto.codigo_producto
        tdes.Text = unProducto.descripcionUnicaProducto
        tprecos.Text = unProducto.precosto_producto
        tcosto_flete.Text = unProducto.Costo_Flete
        ' Setting the rentability boxes raises tren*_TextChanged. With crent still checked from a
        ' previously loaded product and a numeric cost already in tprecos, those handlers
        ' recalculate prices from the new rentabilities.
        tren1.Text = unProducto.rentabilidad1_producto
        tren2.Text = unProducto.rentabilidad2_producto
        tren3.Text = unProducto.rentabilidad3_producto
        tren4.Text = unProducto.rentabilidad4_producto
        tren5.Text = unProducto.rentabilidad5_producto
        crent.Checked = unProducto.usar_rentabilidad
        ' The stored prices are assigned after crent and after the rentabilities. Whatever the
        ' recalculations triggered above put in the price boxes is replaced by the product's saved
        ' prices.
        tpre1.Text = unProducto.precio1_producto
        tpre2.Text = unProducto.precio2_producto
        tpre3.Text = unProducto.precio3_producto
        tpre4.Text = unProducto.precio4_producto
        tpre5.Text = unProducto.precio5_producto
        timpInterno.Text = unProducto.impuesto_interno_producto
        civa.Text = unProducto.iva_desc_producto
        ' tstoact and tstoped each redraw the stock pie through their TextChanged handlers, so the
        ' chart is drawn again as each of the two is set.
        tstoact.Text = unProducto.stock_total_producto
        tstocri.Text = unProducto.stock_critico_producto
        tstoped.Text = unProducto.stock_pedido_producto
        cmar.Text = unProducto.marca_desc_producto
        cprov.Text = unProducto.proveedor_desc_producto
        tcodalt.Text = unProducto.codigo_alternativo_producto
        tcod_sku.Text = unProducto.codigo_sku
        tubi.Text = unProducto.ubicacion_producto
        tobs.Text = unProducto.observaciones_producto
        chab.Checked = unProducto.habilitado_producto
        caler.Checked = unProducto.alerta_producto
        cman.Checked = unProducto.precio_manual
        cmoneda.Text = unProducto.moneda_descrip
        cunid.Text = unProducto.unidad
        cmatprim.Checked = unProducto.es_MateriaPrima
        cproduccion.Checked = unProducto.EsProduccion
        ' Flag strings become Booleans by comparing with "SI"; any other value, empty included,
        ' unchecks the box.
        cAlertaON.Checked = IIf(unProducto.alerta_on = "SI", True, False)
        cprod_bal.Checked = IIf(unProducto.balanza = "SI", True, False)
        csubprod.Checked = unProducto.TieneSubproductos
        '**************************************************
        If unProducto.TieneSubproductos = 1 Then
            'actualizo stock en funcion de los subproductos
            tstoact.Text = Recupero_Stock_Automatico_SubProducto(tcod.Text, unVPS_ID)
        End If
        '**************************************************
        calquiler.Checked = unProducto.ProductoAlquiler
        ' The stored number is used directly as a list index, so it has to fall between -1 and the
        ' number of items in cserv minus one, or the ComboBox throws.
        cserv.SelectedIndex = unProducto.TipoMODULO_ADICIONAL
        cweb.Checked = IIf(unProducto.envio_web = "SI", True, False)
        crub.Text = unProducto.rubro_desc_producto
        ' An empty subrubro is shown as the literal "SIN ESPECIFICAR" rather than as a blank
        ' entry.
        crub2.Text = IIf(unProducto.subrubro_desc_producto = "", "SIN ESPECIFICAR", unProducto.subrubro_desc_producto)
        crub3.Text = IIf(unProducto.subrubro3_desc_producto = "", "SIN ESPECIFICAR", unProducto.subrubro3_desc_producto)
        'producto_oferta
        cOferta.Checked = IIf(unProducto.producto_oferta = "SI", True, False)
        'tipo_mercaderia
        ctipo.SelectedValue = unProducto.tipo_mercaderia
        ' The attributes are kept in form-level fields rather than in controls.
        vAtributo1 = unProducto.Atributo1
        vAtributo2 = unProducto.Atributo2
        cVisualizaDescripcion.Checked = IIf(unProducto.VER_ATTRIBUTO_DESCRIP = "SI", True, False)
        cBulk_Precio_Cantidades.Checked = IIf(unProducto.BULTO_CANTIDAD_ACTUMULADA = "SI", True, False)
        tcantponderada.Text = unProducto.Cantidad_Ponderada
        tcostoProv.Text = unProducto.Costo_Prov
        tp1.Text = unProducto.TP1
        tp2.Text = unProducto.TP2
        tp3.Text = unProducto.TP3
        cEstado.Text = unProducto.Estado_Producto
        cgestioncosto.Text = unProducto.GestionCostoSubProducto
        CargarImagen()

        ' The window title follows the product description.
        Me.Text = tdes.Text
        ' Taken from the stored product stock, not from tstoact. For subproduct products it can
        ' therefore differ from the stock shown on screen.
        vstock_orig = unProducto.stock_total_producto
        ' Setting Parent to Nothing removes the tab page from the Tab control, and setting it to
        ' Tab puts it back. Production and subproduct tabs therefore appear only for products with
        ' those flags set.
        If cproduccion.Checked = False Then
            TabPage5.Parent = Nothing
        Else
            TabPage5.Parent = Tab
        End If
        If csubprod.Checked = False Then
            TabPage6.Parent = Nothing
        Else
            TabPage6.Parent = Tab
        End If

        ' Done last on purpose. The form becomes an edit of an existing product, the key code is
        ' locked, and vedicion_data is cleared after every load-time change event, so loading
        ' alone never leaves the form marked as modified.
        vedicion = True
        tcod.ReadOnly = True
        vedicion_data = False
    End Sub
    ''' <summary>
    ''' Each of these handlers only marks the form's data as changed by the user.
    ''' </summary>
    Private Sub traz_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tcon_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tdia_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tdir_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub ttel_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tmail_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub

    Private Sub tobs_TextChanged(sender As Object, e As EventArgs)
        vedicion_data = True
    End Sub
#End Region

#Region " MODULOS "
#Region " 1- MODULO STOCK "
    ''' <summary>
    ''' Builds a fixed line chart of 24 points, x from 1 to 24, each at y = 2, on a new pane with a
    ''' gradient background.
    ''' </summary>
    Private Sub GraficoStock2()
        Dim pl As PointPairList = New PointPairList()
        ' Keeps the old pane's rectangle so the replacement pane fills the same area of the
        ' control.
        Dim rect As RectangleF = graf_stock.GraphPane.Rect
        graf_stock.GraphPane = New GraphPane(rect, "Mi gráfica", "x", "y")
        For i As Double = 1 To 24
            Dim y As Double = 2
            pl.Add(i, y)

        Next
        Dim curva As LineItem
        curva = graf_stock.GraphPane.AddCurve("Gráfica", pl, Drawing.Color.Blue, SymbolType.Default)
        curva.Line.Width = 3

        graf_stock.GraphPane.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        ' AxisChange rescales the axes to the new curve before Refresh repaints the control.
        graf_stock.AxisChange()
        graf_stock.Refresh()

    End Sub

    ''' <summary>
    ''' Draws a two-slice pie of current stock against missing stock, where missing stock is the
    ''' ordered quantity minus the current one. Example: tstoact "30" and tstoped "50" give slices
    ''' of 30 and 20. tstoped "20" gives -10, which is clamped to 0, leaving only the current-stock
    ''' slice.
    ''' </summary>
    Private Sub graficoStock()

        Dim Act As Double
        Dim Ped As Double

        If IsNumeric(tstoact.Text) Then
            Act = CDbl(tstoact.Text)
        Else
            Act = 0
        End If
        ' Non-numeric or negative current stock counts as 0. The missing amount is then computed
        ' from the clamped value, so -5 current with 10 ordered gives Act 0 and Ped 10.
        If Act < 0 Then Act = 0

        If IsNumeric(tstoped.Text) Then
            Ped = CDbl(tstoped.Text) - Act
        Else
            Ped = 0
        End If
        If Ped < 0 Then Ped = 0

        Dim rect As RectangleF = graf_stock.GraphPane.Rect
        ' A new pane is built on every call, so slices from earlier redraws never pile up.
        graf_stock.GraphPane = New GraphPane(rect, "", "x", "y")

        ' leyenda
        graf_stock.GraphPane.Legend.IsVisible = True
        graf_stock.GraphPane.Legend.Border.IsVisible = False
        graf_stock.GraphPane.Legend.IsHStack = False
        graf_stock.GraphPane.Legend.FontSpec.Size = 30
        graf_stock.GraphPane.Legend.Fill = New Fill(Color.Transparent, Brushes.Transparent, FillType.None)
        ' leyenda-------------------------------------------------------

        graf_stock.GraphPane.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        graf_stock.GraphPane.YAxis.IsVisible = False
        graf_stock.GraphPane.XAxis.IsVisible = False
        graf_stock.GraphPane.IsBoundedRanges = False

        graf_stock.GraphPane.Border.IsVisible = False
        graf_stock.GraphPane.Chart.Border.IsVisible = False
        graf_stock.GraphPane.Margin.All = 0

        graf_stock.GraphPane.Chart.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)
        graf_stock.GraphPane.Chart.Fill.Color = Color.SteelBlue
        ' The arguments are slice value, color, displacement (how far the slice is pulled out from
        ' the center) and legend label.
        graf_stock.GraphPane.AddPieSlice(Act, Color.LightBlue, 0.1, "Stock Actual")
        graf_stock.GraphPane.AddPieSlice(Ped, Color.Red, 0.1, "Stock Faltante")

        graf_stock.Refresh()
    End Sub
#End Region
#Region " 2- MODULO PRECIOS "
    ''' <summary>
    ''' Leaving the code box loads the product only if it exists for the login's VPS. An unknown
    ''' code leaves the form as it is, so a new product can be typed in.
    ''' </summary>
    Private Sub tcod_LostFocus(sender As Object, e As EventArgs) Handles tcod.LostFocus
        ' Any error, including one raised while loading the product, ends here. The error is
        ' shown to the user and the connection is recreated.
        On Error GoTo ERRORES
        ' Existence is checked and the data is loaded with the login's VPS_ID.
        If Existe_Producto_en_VPS(tcod.Text, vclass_login.VPS_ID) = True Then
            RecuperoDatosProducto(tcod.Text, vclass_login.VPS_ID)
        End If
        Exit Sub
ERRORES:
        MessageBox.Show("Error al recuperar el producto" & vbNewLine & Err.Description)
        CrearConexion()

    End Sub

    ''' <summary>
    ''' Replaces a typed period with a comma, the decimal separator that IsNumeric and CDbl accept
    ''' under a comma-decimal culture. The same substitution is repeated for every price and
    ''' rentability box.
    ''' </summary>
    Private Sub tpre1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre1.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tpre2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre2.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tpre3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre3.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tpre4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre4.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tpre5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tpre5.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tprecos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tprecos.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tprelis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tren1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren1.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tren2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren2.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tren3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren3.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tren4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren4.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tren5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tren5.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
#End Region
#Region " 3- MODULO STOCK "
    ''' <summary>
    ''' The same period-to-comma substitution, applied to the stock quantity boxes.
    ''' </summary>
    Private Sub tstoact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tstoact.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tstocri_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tstocri.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub tstoped_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tstoped.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    ''' <summary>
    ''' Any change to current or ordered stock, whether typed or set during loading, redraws the
    ''' pie.
    ''' </summary>
    Private Sub tstoact_TextChanged(sender As Object, e As EventArgs) Handles tstoact.TextChanged
        graficoStock()
    End Sub

    Private Sub tstoped_TextChanged(sender As Object, e As EventArgs) Handles tstoped.TextChanged
        graficoStock()
    End Sub
    ''' <summary>
    ''' Builds a PrintDocument, attaches print_CodigoBarras as its page handler, and sends it to the
    ''' default printer with default settings.
    ''' </summary>
    Private Sub MenuContextualImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualImprimir.Click 'imprime codigo de barra ok


        Dim printDoc As New PrintDocument 'imprime codigo de barra ok
        AddHandler printDoc.PrintPage, AddressOf print_CodigoBarras
        printDoc.Print()
        Exit Sub 'imprime codigo de barra ok
    End Sub
    ''' <summary>
    ''' Reads the left and top margins and the font size from inicioCentral. Setting HasMorePages to
    ''' False limits the job to one page.
    ''' </summary>
    Private Sub print_CodigoBarras(ByVal sender As Object, ByVal e As PrintPageEventArgs) 'imprime codigo de barra ok
        Dim fuente As Font
        Dim margW As Single = inicioCentral.cod_margen_izq

        fuente = New System.Drawing.Font("IDAutomationHC39M", _
               inicioCentral.cod_tamanio_font, FontStyle.Regular) 'imprime codigo de barra ok


        Dim margH As Single = inicioCentral.cod_margen_sup
        e.HasMorePages = False 'imprime codigo de barra ok
    End Sub 'imprime codigo de barra ok
#End Region
#Region " 4- MODULO SEGUIMIENTO DE PRODUCTOS ASOCIADOS "


    ''' <summary>
    ''' Fills the stock-event history for the current product and VPS, filtered on forma_act with a
    ''' contains match and ordered newest first, with id breaking ties on equal dates. StockDif is
    ''' new minus old: old 10 and new 7 give (10-7)*-1 = -3.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_SEGUIMIENTO_PRODUCTOS()
        Try
            Dim sql As String
            sql = "SELECT fecha, forma_act as suceso, stock_ant as StockAnt, stock_nue as StockNue,(stock_ant-stock_nue)*-1 as StockDif ,usuario " & _
            "FROM productos_hist  WHERE prod_id = ?" & _
            " AND vps_id=  ?" & _
            " and forma_act like ? order by fecha desc, id desc"
            Dim DA1 = New OdbcDataAdapter(sql, CONN_STRING)
            ' ODBC binds ? markers by position and ignores these names, so the order of the
            ' AddWithValue calls must match the order of the markers in the SQL.
            DA1.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            DA1.SelectCommand.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
            ' The search text is wrapped in % for a contains match. An empty box becomes '%%' and
            ' matches every non-null forma_act.
            DA1.SelectCommand.Parameters.AddWithValue("@forma_act", "%" & tbus_prod_aso.Text & "%")
            Dim DT As New DataTable
            DA1.Fill(DT)
            grilla_productos_asociados.DataSource = DT
            ' Column settings are addressed by index, so they depend on the column order of the
            ' SELECT above.
            grilla_productos_asociados.Columns(0).Width = 178
            grilla_productos_asociados.Columns(1).Width = 390
            grilla_productos_asociados.Columns(2).Width = 100
            grilla_productos_asociados.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_productos_asociados.Columns(3).Width = 100
            grilla_productos_asociados.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_productos_asociados.Columns(4).Width = 100
            grilla_productos_asociados.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_productos_asociados.Columns(5).Width = 120
            lcant_prod_aso.Text = "Cantidad de Sucesos: " & grilla_productos_asociados.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the suppliers that price this product for the current VPS, ordered by most recent
    ''' price update.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_PROVEEDOR_ASOCIADO()
        Try

            Dim sql As String
            sql = "SELECT  prov_razsoc as Proveedor, precio ,primario, fecha_actualizacion as FechaUlt " & _
            "FROM view_proveedores_listas   WHERE prod_id = ?" & _
            " AND vps_id =?" & _
            "  order by fecha_actualizacion desc"
            Dim DA1 = New OdbcDataAdapter(sql, CONN_STRING)
            DA1.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            DA1.SelectCommand.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
            Dim DT As New DataTable
            DA1.Fill(DT)
            grilla_proveedor_asociado.DataSource = DT
            grilla_proveedor_asociado.Columns(0).Width = 358
            grilla_proveedor_asociado.Columns(1).Width = 120
            grilla_proveedor_asociado.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_proveedor_asociado.Columns(2).Width = 120
            grilla_proveedor_asociado.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grilla_proveedor_asociado.Columns(3).Width = 190
            grilla_proveedor_asociado.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            lcant_prov_aso.Text = "Cantidad de Items: " & grilla_proveedor_asociado.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

#End Region
#Region " MENU SECUNDARIO MENU SELECTOR DE TABS "
    ''' <summary>
    ''' Refreshes only the grid of the tab being selected, chosen by the tab page's Name. The data
    ''' is reloaded on every selection, not cached.
    ''' </summary>
    Private Sub Tab_TabIndexChanged(sender As Object, e As EventArgs) Handles Tab.Selecting
        Select Case Tab.SelectedTab.Name.ToString
            Case "TabPage2"
                ACTUALIZO_GRILLA_SEGUIMIENTO_PRODUCTOS()
                ' The search box is enabled only once the grid has rows. Nothing here disables it
                ' again.
                If grilla_productos_asociados.RowCount > 0 Then
                    tbus_prod_aso.Enabled = True
                End If
            Case "TabPage3"
                ACTUALIZO_GRILLA_PROVEEDOR_ASOCIADO()
            Case "TabPage4" '"SEGUIMIENTO DE PRECIOS"
                ACTUALIZO_GRILLA_HISTORICO()
                If grilla_historico.RowCount > 0 Then
                    tbus_prov.Enabled = True
                End If
            Case "TabPage5" '"MATERIAS PRIMAS"
                ACTUALIZO_GRILLA_MATERIA_PRIMA()
            Case "TabPage6" '"SUB PRODUCTOS"
                ACTUALIZO_GRILLA_SUBPRODUCTOS()

            Case "TabPage7" '"BULTOS"
                ACTUALIZO_GRILLA_BULTOS()
            Case "tabAtributos"
                LLAMO_TAB_ATRIBUTOS()
            Case "TabPage8"
                ACTUALIZO_GRILLA_SEGUIMIENTO_COSTO()

        End Select
    End Sub
#End Region
#Region " 8- MODULO SEGUIMIENTO DE COSTO "

    ''' <summary>
    ''' Reruns the history query on every keystroke in the search box.
    ''' </summary>
    Private Sub tbus_TextChanged(sender As Object, e As EventArgs) Handles tbus_prod_aso.TextChanged
        ACTUALIZO_GRILLA_SEGUIMIENTO_PRODUCTOS()
    End Sub

    ''' <summary>
    ''' Fills the cost-change history from productos_prehis for the current product and VPS, newest
    ''' first.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_SEGUIMIENTO_COSTO()
        Try
            Dim sql As String
            sql = "SELECT fecha as Fecha, nuevo_precio as PreCosto,usuario, host as Host " & _
            "FROM productos_prehis  WHERE prod_id = ?" & _
            " AND vps_id=  ?" & _
            " order by fecha desc, id desc"
            Dim DA1 = New OdbcDataAdapter(sql, CONN_STRING)
            DA1.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            DA1.SelectCommand.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
            Dim DT As New DataTable
            DA1.Fill(DT)
            grilla_productos_costo.DataSource = DT
            grilla_productos_costo.Columns(0).Width = 250
            grilla_productos_costo.Columns(1).Width = 150
            grilla_productos_costo.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_productos_costo.Columns(2).Width = 180
            grilla_productos_costo.Columns(3).Width = 150
            lcostoSuc.Text = "Cantidad de Sucesos: " & grilla_productos_costo.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

#End Region
#Region " 5- MODULO SEGUIMIENTO DE PRECIOS "

    ''' <summary>
    ''' Fills the purchase history for the product, filtered by supplier with a contains match. The
    ''' parameters are added in the order prod_id, proveedor, vps_id, which matches the marker order
    ''' in this query and differs from the other grids.
    ''' </summary>
    Private Sub ACTUALIZO_GRILLA_HISTORICO()
        Try
            Dim sql As String
            sql = "SELECT compra_fecha as Fecha,compra_id as CompraNro, compra_fact as FactNro, prod_precio as Precio, prod_cant as Cant, proveedor " & _
            " FROM view_compras  WHERE prod_id = ? and proveedor like ? AND vps_id = ?  order by compra_fecha desc"
            Dim DA1 = New OdbcDataAdapter(sql, CONN_STRING)
            DA1.SelectCommand.Parameters.AddWithValue("@prod_id", tcod.Text)
            DA1.SelectCommand.Parameters.AddWithValue("@proveedor", "%" & tbus_prov.Text & "%")
            DA1.SelectCommand.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
            Dim DT As New DataTable
            DA1.Fill(DT)
            grilla_historico.DataSource = DT
            grilla_historico.Columns(0).Width = 100
            grilla_historico.Columns(1).Width = 80
            grilla_historico.Columns(2).Width = 80
            grilla_historico.Columns(3).Width = 80
            grilla_historico.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_historico.Columns(4).Width = 80
            grilla_historico.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            grilla_historico.Columns(5).Width = 230
            lhistorico.Text = "Cantidad de Items: " & grilla_historico.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub tbus_prov_TextChanged(sender As Object, e As EventArgs) Handles tbus_prov.TextChanged
        ACTUALIZO_GRILLA_HISTORICO()
    End Sub

    ''' <summary>
    ''' Only acts when the cost is numeric. A non-numeric rentability is replaced with 0, which
    ''' fires this handler again with a numeric value and then lets the price be recalculated.
    ''' Prices follow rentability only while crent is checked.
    ''' </summary>
    Private Sub tren1_TextChanged(sender As Object, e As EventArgs) Handles tren1.TextChanged
        If Not IsNumeric(tprecos.Text) Then Exit Sub
        If Not IsNumeric(tren1.Text) Then
            tren1.Text = 0
        End If
        If crent.Checked = True Then CalculoPrecio1()
    End Sub
    Private Sub tren2_TextChanged(sender As Object, e As EventArgs) Handles tren2.TextChanged
        If Not IsNumeric(tprecos.Text) Then Exit Sub
        If Not IsNumeric(tren2.Text) Then
            tren2.Text = 0
        End If
        If crent.Checked = True Then CalculoPrecio2()
    End Sub
    Private Sub tren3_TextChanged(sender As Object, e As EventArgs) Handles tren3.TextChanged
        If Not IsNumeric(tprecos.Text) Then Exit Sub
        If Not IsNumeric(tren3.Text) Then
            tren3.Text = 0
        End If
        If crent.Checked = True Then CalculoPrecio3()
    End Sub
    Private Sub tren4_TextChanged(sender As Object, e As EventArgs) Handles tren4.TextChanged
        If Not IsNumeric(tprecos.Text) Then Exit Sub
        If Not IsNumeric(tren4.Text) Then
            tren4.Text = 0
        End If
        If crent.Checked = True Then CalculoPrecio4()
    End Sub
    Private Sub tren5_TextChanged(sender As Object, e As EventArgs) Handles tren5.TextChanged
        If Not IsNumeric(tprecos.Text) Then Exit Sub
        If Not IsNumeric(tren5.Text) Then
            tren5.Text = 0
        End If
        If crent.Checked = True Then CalculoPrecio5()
    End Sub

    ''' <summary>
    ''' Checking crent recalculates all five prices at once. vFechaUltimActualizacion is set on
    ''' every toggle, whether the box is checked or unchecked.
    ''' </summary>
    Private Sub crent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles crent.CheckedChanged
        If crent.Checked = True Then
            CalculoPrecio1()
            CalculoPrecio2()
            CalculoPrecio3()
            CalculoPrecio4()
            CalculoPrecio5()
        End If
        vFechaUltimActualizacion = True
    End Sub
#End Region

#End Region

End Class

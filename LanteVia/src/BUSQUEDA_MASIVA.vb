Imports System.IO
Imports System.Text

''' <summary>
''' Search screen for products: it loads a product list from the database, narrows it in memory as
''' the user types or picks a brand or supplier, and from the selected row can open the product,
''' send it to labels, export the list to CSV or pass every row to ENTREGAS_V2.
''' </summary>
Public Class BUSQUEDA_MASIVA

    ''' <summary>
    ''' Wraps the same DataTable the grid shows, so Aplicar_Filtro can narrow the loaded rows
    ''' through its Filter without another database query.
    ''' </summary>
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()

    Dim vtitulo As String = "Busqueda de Productos"
    ''' <summary>
    ''' False while EjecutoConsulta rebinds the grid, so the selection changes raised by loading do
    ''' not trigger an image query per row; it stays False if the query fails.
    ''' </summary>
    Dim vPuedoLeer As Boolean = False

    Private Sub Proveedores_BUS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'cargo titulo
        ltitulo.Text = vtitulo

        ' llenar el combo proveedores
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"

        '' llenar el combo Marcas
        LIBRERIAS.LlenoCombo_MARCAS(cmarca, vclass_login.VPS_ID)
        cmarca.Items.Add("Todos")
        cmarca.Text = "Todos"

        ' cargo la consulta
        EjecutoConsulta()

        '' tambien voy a controlar los permisos de acceso
        Call Permisos()

    End Sub


    Private Sub Permisos()

        ' Every action starts disabled and is enabled below by role: 1 gets all three, 5 gets open
        ' product, and 2 and 3 get open product only when their inicioCentral flag is set.
        AbrirProductoToolStripMenuItem.Enabled = False
        EnviarAEtiquetasToolStripMenuItem.Enabled = False
        EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = False

        '' tambien voy a controlar los permisos de acceso a acciones
        If (inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3) Then 'permisos de abrir producto para permiso vendedor
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If (inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2) Then 'permisos de abrir producto para permiso encargado
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 1 Then 'es administrador
            AbrirProductoToolStripMenuItem.Enabled = True
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 5 Then 'es despachador
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub EjecutoConsulta()
        Dim dataAdapter As Odbc.OdbcDataAdapter
        Dim tabla As DataTable
        Dim consulta As String
        Dim condicion As String
        Dim parametros As New List(Of String)

        Try
            vPuedoLeer = False

            ' Unless ctodos is checked, the query is capped at the first 100 products in
            ' description order.
            If ctodos.Checked = True Then
                condicion = ""
            Else
                condicion = " limit 100 "
            End If
            ' Column order here is fixed: TamanioColumnas, grilla_SelectionChanged,
            ' menuAgregarTodos and the label menus read columns by index, with 0 Codigo, 1
            ' Descripcion, 2 to 6 prices, 7 Stock, 8 Proveedor, 9 CodAlt, 10 Marca, 11 mon_valor
            ' and 12 prod_precos. Inner joins drop products with no supplier or currency row,
            ' while the left join keeps products with no brand.
            consulta = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5," & _
                        " prod_stock_act as Stock, prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, t.descrip as Marca, mon_valor, prod_precos FROM productos p" & _
                        " INNER JOIN proveedores pp ON p.prov_id = pp.prov_id" & _
                        " LEFT JOIN marcas t ON p.marca_id= t.id" & _
                        " INNER JOIN cotizaciones c  ON c.mon_id = p.mon_id  " & _
                        " " & Condiciones(parametros) & _
                        " ORDER BY prod_descrip " & condicion

            dataAdapter = New Odbc.OdbcDataAdapter(consulta, class_ConexionODBC.CONN_STRING)
            ' ODBC parameters are positional, so they are added in the same order Condiciones
            ' wrote the ? marks.
            For Each valor As String In parametros
                dataAdapter.SelectCommand.Parameters.AddWithValue("?", valor)
            Next
            tabla = New DataTable
            dataAdapter.Fill(tabla)
            Me.bindingSource1.DataSource = tabla
            Me.grilla.DataSource = tabla

            TamanioColumnas()

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            vPuedoLeer = True

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the WHERE clause and fills parametros in step with each ? it adds. The description is
    ''' always matched as a substring, brand and supplier only as a prefix. For example, text
    ''' "cable" with a brand chosen gives parametros = ("%cable%", brand &amp; "%").
    ''' </summary>
    Private Function Condiciones(ByVal parametros As List(Of String)) As String
        Dim consulta As String

        ' "1= 1" lets each later condition start with AND no matter which ones are present.
        consulta = " WHERE 1= 1 " & _
                 " AND p.vps_id = " & vclass_login.VPS_ID & "   "

        consulta = consulta & " and (prod_descrip like ? )  "
        parametros.Add("%" & Me.tbus.Text & "%")

        If cmarca.Text <> "Todos" Then
            consulta = consulta & " and (t.descrip like ? ) "
            parametros.Add(Me.cmarca.Text & "%")
        End If

        If cprov.Text <> "Todos" Then
            consulta = consulta & " and (prov_razsoc like ? ) "
            parametros.Add(Me.cprov.Text & "%")
        End If

        Return consulta

    End Function

    Private Sub TamanioColumnas()
        ' Indexes follow the SELECT column order; price headers take their list names from
        ' inicioCentral.
        grilla.Columns(0).Width = 110
        grilla.Columns(1).Width = 300
        grilla.Columns(2).Width = 80
        grilla.Columns(2).HeaderText = inicioCentral.ven_lista1
        grilla.Columns(3).Width = 80
        grilla.Columns(3).HeaderText = inicioCentral.ven_lista2
        grilla.Columns(4).Width = 80
        grilla.Columns(4).HeaderText = inicioCentral.ven_lista3
        grilla.Columns(5).Width = 80
        grilla.Columns(5).HeaderText = inicioCentral.ven_lista4
        grilla.Columns(6).Width = 80
        grilla.Columns(6).HeaderText = inicioCentral.ven_lista5

        grilla.Columns(7).Width = 55 ''stock
        grilla.Columns(8).Width = 140
        grilla.Columns(9).Width = 70
        ' CodAlt, mon_valor and prod_precos are hidden but stay in the grid for code that reads
        ' them by index and for the export.
        grilla.Columns(9).Visible = False
        grilla.Columns(10).Width = 90
        grilla.Columns(11).Visible = False

        ''tambien puedo cotrolar si el usuario ve el stock en esta pantalla
        If inicioCentral.seg_vis_stock_ven = False And vclass_login.PermisosUsuario = 3 Then
            ' Stock is hidden only for role 3 when seg_vis_stock_ven is off.
            grilla.Columns(7).Visible = False
        End If
        grilla.Columns(12).Visible = False

    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid column, hidden ones included, and every grid row to a semicolon-separated
    ''' UTF-8 file in the temp folder, then opens it with the program associated with .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim fileSalida As String
        Dim i, j As Object
        Dim linea As Object
        Dim File As System.IO.Stream
        Dim Writer As System.IO.StreamWriter
        Dim hora As String

        Dim r As Integer = grilla.Rows.Count
        Dim c As Integer = grilla.Columns.Count

        hora = Format(Now, "HHmmss").ToString
        ' The HHmmss time in the name keeps exports from different seconds apart; one made in the
        ' same second reuses the name.
        fileSalida = Path.GetTempPath & "\productos_list_" & hora & ".csv"

        'si existe el archivo lo borro
        System.IO.File.Delete(fileSalida)

        ' a abro en modo escritura
        File = System.IO.File.OpenWrite(fileSalida) 'se que lo abri, ahora necesito una clase adpatadora para 
        'estar en escucha
        Writer = New System.IO.StreamWriter(File, System.Text.Encoding.UTF8)
        ''paso los nombres de columnas
        linea = ""
        For j = 0 To c - 1
            ' The header uses the column names, which are the SQL aliases.
            linea = linea & grilla.Columns(j).Name & ";"
        Next
        ' Drops the trailing separator left by the loop.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        Writer.WriteLine(linea)
        linea = Nothing
        'recorro filas
        For i = 0 To r - 1
            'recorro columnas
            For j = 0 To c - 1
                ' Each value goes through CampoCsv before being joined with ";".
                linea = linea & CampoCsv(grilla(j, i).Value) & ";"
            Next
            'grabo linea
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            Writer.WriteLine(linea)
            linea = Nothing
        Next

        Writer.Close()

        Try
            System.Diagnostics.Process.Start(fileSalida) ' lanza el archivo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' Typed apostrophes become an acute accent; Escape closes the form and Enter moves focus
        ' to the grid.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            grilla.Focus()
        End If
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub


    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick

        ' Role 5 can open products from the menu, but a double click does nothing for it.
        If vclass_login.PermisosUsuario = 5 Then 'es despachador
            Exit Sub
        End If

        ' abre el detalle
        AbroProducto()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown

        If e.KeyCode = Keys.Enter Then
            AbroProducto()
            ' SuppressKeyPress also marks the key as handled and keeps a KeyPress from following.
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Opens Productos_ABM for the current row's Codigo. It returns without opening for role 3, for
    ''' role 2 when seg_prodopen_enc is off, and when the grid is empty.
    ''' </summary>
    Private Sub AbroProducto()


        If vclass_login.PermisosUsuario = 3 Then 'es vendedor
            Exit Sub
        End If

        If vclass_login.PermisosUsuario = 2 And inicioCentral.seg_prodopen_enc = False Then 'es encargado sin permiso
            Exit Sub
        End If


        If grilla.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim t As New Productos_ABM
        t.Show()
        ' The form is shown before its data is loaded, using column 0 of the current row and the
        ' login's VPS_ID.
        t.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        t.Focus()

    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        ' Close is followed by an explicit Dispose of the form.
        Me.Dispose()
    End Sub

#Region "busco filtros"

    Private Sub tcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            grilla.Focus()
        End If
    End Sub
    Private Sub tcod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Aplicar_Filtro()
    End Sub

    Private Sub cprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cprov.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            grilla.Focus()
        End If
    End Sub

    Private Sub cprov_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cprov.SelectedIndexChanged
        Aplicar_Filtro()
    End Sub

    Private Sub ctodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctodos.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub Aplicar_Filtro()
        Dim _filter As String
        Try

            _filter = String.Empty

            _filter = "1 = 1 " & Filtro_Desc()

            If cmarca.Text <> "Todos" Then
                _filter = _filter & " and ([Marca] like '" & Me.cmarca.Text.Replace("'", "''") & "%' ) "
            End If

            If cprov.Text <> "Todos" Then
                _filter = _filter & " and ([Proveedor] like '" & Me.cprov.Text.Replace("'", "''") & "%' ) "
            End If

            bindingSource1.Filter = _filter

            ' The count is read from the grid after the filter is set, so it reports the rows
            ' remaining in the selection.
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Splits the search text on single spaces and ANDs a LIKE '%word%' term per word, so words
    ''' match in any order. For example, "rojo 10" gives two terms, one for each word. Empty text,
    ''' or a double space, yields an empty word whose '%%' term matches any non-null description.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim palabras As String
        Dim palabrados() As String
        Dim _filter As String
        _filter = ""

        ' Text pasted into the box bypasses the KeyPress apostrophe swap, so quotes are doubled
        ' here as well.
        palabras = Me.tbus.Text().Replace("'", "''")

        palabrados = Split(palabras, " ")

        For Each palabra In palabrados
            If _filter = "" Then
                _filter = " AND ([Descripcion] LIKE '%" & palabra & "%') "
            Else
                _filter = _filter & " AND ([Descripcion] LIKE '%" & palabra & "%') "
            End If
        Next

        Return _filter

    End Function


#End Region

    Private Sub brefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brefresh.Click
        ' Runs the database query again with the current text, brand, supplier and limit.
        EjecutoConsulta()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim precio As Double
        ' The label price comes from LIBRERIAS by product code, not from the grid's price columns.
        precio = LIBRERIAS.Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        ' Refreshes the labels screen so the new entry shows there.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim cant As Integer
        Dim t As New Ventas_Cant_Man
        t.ShowDialog()
        ' The quantity is read only when the dialog reports no error, and the dialog is disposed
        ' in both paths.
        If t.vHuboError Then t.Dispose() : Exit Sub
        cant = t.RetornoCantidad()
        t.Dispose()
        Dim precio As Double
        precio = LIBRERIAS.Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio, cant)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        ' Errors are skipped, such as when there is no current row during rebinding, leaving the
        ' labels as they were.
        On Error Resume Next
        Dim cc As Integer
        cc = 11

        ' Column 11 is mon_valor. When it is not 1, the price in column 2 is also shown converted:
        ' a price of 10 with mon_valor 350 shows "Pesos $3500" and "Cot $350".
        If grilla(cc, grilla.CurrentRow.Index).Value <> 1 Then
            lPrecioPesos.Text = "Pesos " & "$" & (grilla(cc, grilla.CurrentRow.Index).Value * grilla(2, grilla.CurrentRow.Index).Value).ToString
            lCotizacion.Text = "Cot " & "$" & grilla(cc, grilla.CurrentRow.Index).Value.ToString
        Else
            lPrecioPesos.Text = ""
            lCotizacion.Text = ""
        End If

        '' tambien le paso para q busque las observo
        If vPuedoLeer = True Then
            CargarImagen()
        End If

    End Sub

    Private Sub CargarImagen()
        On Error Resume Next

        ' The previous picture is released before the next one is loaded.
        Dim imagenAnterior As Image = pImagenTipo.Image
        pImagenTipo.Image = Nothing
        If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()

        ' Runs on the shared class_ConexionODBC.CONN connection; the reader is closed at the end
        ' so the connection can serve the next query. Errors are skipped by On Error Resume Next,
        ' so a failed read leaves the box empty.
        Dim clsComando As New System.Data.Odbc.OdbcCommand("SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = " & vclass_login.VPS_ID & " ", class_ConexionODBC.CONN)
        clsComando.Parameters.Add("?", grilla(0, grilla.CurrentRow.Index).Value)
        Dim clReader As System.Data.Odbc.OdbcDataReader
        clReader = clsComando.ExecuteReader()

        If clReader.Read Then
            If clReader.IsDBNull(0) = False Then 'si hay imagenes

                ' GetBytes with a null buffer returns the field length; one is subtracted because
                ' a VB array is declared by its upper bound. For example, 2048 bytes gives an
                ' upper bound of 2047, which is an array of 2048.
                Dim longitudImagen As Long = clReader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1
                Dim arrBytesImagen(longitudImagen) As Byte
                clReader.GetBytes(0, 0, arrBytesImagen, 0, arrBytesImagen.Length)

                ' The MemoryStream stays open, as Image.FromStream needs its stream for the
                ' lifetime of the image.
                Dim streamImagen As New MemoryStream(arrBytesImagen)
                pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                pImagenTipo.Image = Image.FromStream(streamImagen)

            Else ' no hay imagen cargado
                ' A NULL image and a product with no image row both show the same placeholder
                ' resource.
                pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                pImagenTipo.Image = My.Resources.imagen_no_disp
            End If
        Else ' no hay imagen cargado
            pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            pImagenTipo.Image = My.Resources.imagen_no_disp
        End If

        clReader.Close()

    End Sub

    Private Sub menuAgregarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAgregarTodos.Click

        If grilla.RowCount = 0 Then Exit Sub

        Dim fila As DataGridViewRow
        Dim vstock As Integer
        vstock = grilla.CurrentCell.ColumnIndex

        ' Every grid row is sent with its code, description, Precio2 from column 3, prod_precos
        ' from column 12 and "0"; the form closes once all have been passed to ENTREGAS_V2.
        For Each fila In grilla.Rows
            'ingresar producto
            ENTREGAS_V2.AGREGO_PRODUCTO_A_GRILLA_EXTERNO(CStr(fila.Cells(0).Value), CStr(fila.Cells(1).Value), CDbl(fila.Cells(3).Value), CDbl(fila.Cells(12).Value), "0")
        Next

        Me.Close()

    End Sub

    Private Sub cmarca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmarca.SelectedIndexChanged
        Aplicar_Filtro()
    End Sub
End Class

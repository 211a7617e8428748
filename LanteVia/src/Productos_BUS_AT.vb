''' <summary>
''' Implements a product search window that loads product rows from view_productos into a grid, then
''' narrows them locally as the user types. EjecutoConsulta runs the server query, and Condiciones
''' builds its WHERE clause. The result is bound both to bindingSource1 and to grilla. Both use the
''' table's default view, so the filter Aplicar_Filtro sets on bindingSource1 shows in the grid
''' without another query. vBandera holds off queries until Load has filled the supplier combo, and
''' vPuedoLeer stops image lookups while a refill is in progress. The user's permission level and
''' global settings decide which menu actions, columns and double-click opening are available.
''' </summary>
Public Class Productos_BUS_AT
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlClient.SqlDataAdapter()
    Private vtitulo As String = "Busqueda de Productos"
    ''' <summary>
    ''' False while EjecutoConsulta rebinds the grid, so the SelectionChanged events raised by the
    ''' rebind do not query images. It stays false after a failed query until a later query
    ''' succeeds.
    ''' </summary>
    Private vPuedoLeer As Boolean = False
    ''' <summary>
    ''' False until Load has filled cprov. EjecutoConsulta exits while it is false, so setting
    ''' cstock.Checked in Load, which raises cstock_CheckedChanged, does not query before the
    ''' supplier combo is ready.
    ''' </summary>
    Private vBandera = False

    Private Sub Proveedores_BUS_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Order matters here: the connection is opened first, because CargarImagen runs commands on
    ''' CONN. The combo is filled and vBandera raised before the one explicit query. Permissions run
    ''' last.
    ''' </summary>
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If CONN.State = ConnectionState.Closed Then CrearConexion()


        ltitulo.Text = vtitulo

        ' A setting of 1 starts the form showing only products with stock above zero.
        If inicioCentral.ven_bus_stock_posit = 1 Then
            cstock.Checked = True
        Else
            cstock.Checked = False
        End If


        LlenoCombo_PROVEEDORES(cprov)
        vBandera = True
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"

        EjecutoConsulta()
        Permisos()

        lConsultarSucursal.Visible = False : mConsultarSucursal.Visible = False
        ' The branch stock query option appears only when sys_consulta_neg_remoto is 1.
        If inicioCentral.sys_consulta_neg_remoto = 1 Then
            lConsultarSucursal.Visible = True : mConsultarSucursal.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Starts with all three actions disabled and enables them by level. Level 1 gets all of them
    ''' and level 5 gets only opening. Levels 3 and 2 can open only when seg_prodopen_ven or
    ''' seg_prodopen_enc is set. Any other level gets none.
    ''' </summary>
    Private Sub Permisos()
        AbrirProductoToolStripMenuItem.Enabled = False
        EnviarAEtiquetasToolStripMenuItem.Enabled = False
        EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = False

        If inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3 Then AbrirProductoToolStripMenuItem.Enabled = True
        If inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2 Then AbrirProductoToolStripMenuItem.Enabled = True

        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 5 Then AbrirProductoToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' With ctodos unchecked, the query is capped at 100 rows ordered by description. Later typing
    ''' filters only those rows, so a match outside them shows only after a refresh with ctodos
    ''' checked.
    ''' </summary>
    Private Sub EjecutoConsulta()

        If vBandera = False Then Exit Sub

        Try

            vPuedoLeer = False

            Dim vlimit As String
            If ctodos.Checked = True Then
                vlimit = ""
            Else
                vlimit = " limit 100 "
            End If

            Dim sSqllist As String
            ' Other code reads columns by position, so this order must be kept: 0 Codigo, 1
            ' Descripcion, 2 to 6 the prices, 7 Stock, 8 Proveedor, 9 CodAlt, 10 Marca, 11
            ' mon_valor, 12 codigo_sku.
            sSqllist = "SELECT prod_id as Codigo, prod_descrip as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock, prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, marca as Marca, mon_valor, codigo_sku " & _
            " FROM view_productos  " & Condiciones() & _
            " ORDER BY prod_descrip " & vlimit

            ' Runs on its own connection built from CONN_STRING, not on the shared CONN used for
            ' images.
            Dim DataAdapter As New Odbc.OdbcDataAdapter(sSqllist, CONN_STRING)
            ' ODBC binds parameters by position, not by name, so these must be added in the same
            ' order as the ? marks in Condiciones: one per description word, the code three
            ' times (Codigo, CodAlt, SKU), then supplier.
            For Each sWord In Split(tbus.Text, " ")
                DataAdapter.SelectCommand.Parameters.AddWithValue("@descrip", "%" & sWord & "%")
            Next
            DataAdapter.SelectCommand.Parameters.AddWithValue("@cod", "%" & tcod.Text & "%")
            DataAdapter.SelectCommand.Parameters.AddWithValue("@codalt", "%" & tcod.Text & "%")
            DataAdapter.SelectCommand.Parameters.AddWithValue("@sku", "%" & tcod.Text & "%")
            If cprov.Text <> "Todos" Then DataAdapter.SelectCommand.Parameters.AddWithValue("@prov", cprov.Text & "%")
            Dim DataTable As New DataTable()
            DataAdapter.Fill(DataTable)
            bindingSource1.DataSource = DataTable
            grilla.DataSource = DataTable
            TamanioColumnas()

            ' Counts the grid's rows right after rebinding, before any local filter is applied.
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            vPuedoLeer = True

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The VPS_ID is put into the text directly, and every user value becomes a ? mark. For
    ''' example, "tornillo 8mm" yields two description clauses, then the code clause. Split on empty
    ''' text returns one empty word, so one clause is still added, and its %% parameter matches any
    ''' non-null description. Double spaces add extra %% clauses in the same way.
    ''' </summary>
    Private Function Condiciones() As String
        Dim oresult As String
        oresult = " WHERE 1= 1  AND vps_id = " & vclass_login.VPS_ID & "  "
        For Each sWord In Split(tbus.Text, " ")
            oresult = oresult & " and (prod_descrip like ? ) "
        Next
        oresult = oresult & " and (prod_id like ? or prod_cod_alternativo like ? or codigo_sku like ? )  "

        ' The stock clause takes no parameter, so its position does not disturb the ? order. The
        ' supplier clause is added last to match the last parameter.
        If cstock.Checked = True Then oresult = oresult & " and (prod_stock_act >0 ) "
        If cprov.Text <> "Todos" Then oresult = oresult & " and (prov_razsoc like ? ) "


        Condiciones = oresult

    End Function

    ''' <summary>
    ''' The price headers 2 to 6 are renamed from the ven_lista settings. Columns 9, 11 and 12 are
    ''' hidden but stay in the table, so Aplicar_Filtro and SelectionChanged can still use them.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 110
        grilla.Columns(1).Width = 300
        grilla.Columns(2).Width = 80
        grilla.Columns(2).HeaderText = inicioCentral.ven_lista1
        grilla.Columns(3).Width = 65
        grilla.Columns(3).HeaderText = inicioCentral.ven_lista2
        grilla.Columns(4).Width = 65
        grilla.Columns(4).HeaderText = inicioCentral.ven_lista3
        grilla.Columns(5).Width = 65
        grilla.Columns(5).HeaderText = inicioCentral.ven_lista4
        grilla.Columns(6).Width = 65
        grilla.Columns(6).HeaderText = inicioCentral.ven_lista5

        grilla.Columns(7).Width = 50
        grilla.Columns(8).Width = 140
        grilla.Columns(9).Width = 70
        grilla.Columns(9).Visible = False
        grilla.Columns(10).Width = 90
        grilla.Columns(11).Visible = False
        grilla.Columns(12).Visible = False

        'seguridad en visualizacion de stock
        If inicioCentral.seg_vis_stock_ven = False And vclass_login.PermisosUsuario = 3 Then grilla.Columns(7).Visible = False
        If inicioCentral.seg_vis_stock_enc = False And vclass_login.PermisosUsuario = 2 Then grilla.Columns(7).Visible = False

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid column, hidden ones included, separated by semicolons, in UTF-8, to a temp
    ''' file. It then opens the file with its associated program. Only rows that pass the current
    ''' local filter are written.
    ''' </summary>
    Private Sub Exportar()
        Dim vpath As String 'path
        Dim col, row
        Dim ocant_row As Integer = grilla.Rows.Count
        Dim ocant_col As Integer = grilla.Columns.Count
        If ocant_col = 0 Then Exit Sub
        ' The name carries only hours, minutes and seconds, so two exports in the same second
        ' share a file.
        Dim vdattmp As String = Format(Now, "HHmmss").ToString
        vpath = System.IO.Path.GetTempPath & "\" & "productos_" & vdattmp & ".csv"
        ' File.OpenWrite does not truncate an existing file. Deleting first keeps leftover bytes
        ' from a longer earlier export out of the new one.
        System.IO.File.Delete(vpath)
        Dim fs As System.IO.Stream = System.IO.File.OpenWrite(vpath) ' create file
        Dim sw As New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
        Dim vlinea
        vlinea = ""

        For col = 0 To ocant_col - 1
            ' The header uses the column names from the query aliases, not the price-list header
            ' text set in TamanioColumnas.
            vlinea = vlinea & Me.grilla.Columns.Item(col).Name & ";"
        Next col

        ' Drops the trailing semicolon left by the loop.
        vlinea = Mid(vlinea, 1, vlinea.ToString.Length - 1)
        sw.WriteLine(vlinea)
        ' Resetting to Nothing lets the next concatenation start from an empty string.
        vlinea = Nothing

        For row = 0 To ocant_row - 1
            For col = 0 To ocant_col - 1
                vlinea = vlinea & CampoCsv(Me.grilla.Item(col, row).Value) & ";"
            Next col

            vlinea = Mid(vlinea, 1, vlinea.ToString.Length - 1)
            sw.WriteLine(vlinea)
            vlinea = Nothing
        Next row

        sw.Close()


        Try
            System.Diagnostics.Process.Start(vpath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub tbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' A typed apostrophe is swapped for an acute accent. Escape closes the form, and Enter
        ' sends focus to the grid. The tcod and cprov handlers repeat this behavior.
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(13) Then e.Handled = True : grilla.Focus()
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        ' Filters locally on each keystroke, with no database round trip.
        Aplicar_Filtro()
    End Sub

    ''' <summary>
    ''' Mirrors the open-product rules in Permisos, except that level 5 is refused here even though
    ''' its menu item is enabled.
    ''' </summary>
    Private Sub grilla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        If vclass_login.PermisosUsuario = 5 Then Exit Sub
        If inicioCentral.seg_prodopen_ven = False And vclass_login.PermisosUsuario = 3 Then Exit Sub
        If inicioCentral.seg_prodopen_enc = False And vclass_login.PermisosUsuario = 2 Then Exit Sub
        AbroProducto()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            grilla_DoubleClick(sender, e)
            ' Stops the grid from also moving to the next row on Enter.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub AbroProducto()

        If grilla.Rows.Count = 0 Then Exit Sub
        Dim nvoProd As New Productos_ABM
        nvoProd.Show()
        ' Opens with the code in column 0 of the current row.
        nvoProd.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        nvoProd.Focus()

    End Sub

    Private Sub grilla_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(27) Then e.Handled = True : Me.Close()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        ' Opens an empty product form for a new entry.
        Dim nvo As New Productos_ABM
        nvo.Show()
        nvo.Focus()
    End Sub

    Private Sub tcod_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcod.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(13) Then e.Handled = True : grilla.Focus()
    End Sub

    Private Sub tcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcod.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub cprov_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cprov.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(13) Then e.Handled = True : grilla.Focus()
    End Sub

    Private Sub cprov_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cprov.SelectedIndexChanged
        Aplicar_Filtro()
    End Sub

    Private Sub ctodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctodos.CheckedChanged
        ' The row cap lives in the SQL, so a change in ctodos needs a new query, not a filter.
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Builds a DataView RowFilter expression. Quotes are doubled because the filter syntax uses
    ''' single-quoted literals. A failure shows a message and leaves the previous filter in place.
    ''' </summary>
    Private Sub Aplicar_Filtro()

        Try

            Dim lfiltro As String = String.Empty

            ' A setting of 1 matches the text anywhere in any of the three codes. Any other value
            ' requires an exact match on one of them once a code is typed.
            If inicioCentral.cod_busq_sec = 1 Or tcod.Text.Trim = "" Then
                lfiltro = " (([Codigo] like '%" & tcod.Text.Trim.Replace("'", "''") & _
                "%' ) OR ([CodAlt] like '%" & tcod.Text.Trim.Replace("'", "''") & "%' ) " & _
                "OR ([codigo_sku] like '%" & tcod.Text.Trim.Replace("'", "''") & _
                "%' ) ) " & Filtro_Desc
            Else
                lfiltro = " (([Codigo] = '" & tcod.Text.Trim.Replace("'", "''") & _
                "' ) OR ([CodAlt] = '" & tcod.Text.Trim.Replace("'", "''") & "' ) " & _
                "OR ([codigo_sku] = '" & tcod.Text.Trim.Replace("'", "''") & _
                "' ) ) " & Filtro_Desc
            End If


            ' Keeps suppliers whose name starts with the chosen combo text.
            If cprov.Text <> "Todos" Then lfiltro = lfiltro & " and ([Proveedor] like '" & cprov.Text & "%' ) "

            bindingSource1.Filter = lfiltro

            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns one AND clause per space-separated word, so all words must appear, in any order. For
    ''' example, "tor 8" gives LIKE '%tor%' AND LIKE '%8%'. The result always starts with AND, so
    ''' the caller appends it directly after the code clause.
    ''' </summary>
    Private Function Filtro_Desc() As String

        Dim lfiltro_final = ""
        Dim vsringft As String() = Split(tbus.Text.Replace("'", "''"), " ")

        For Each sWord In vsringft
            If lfiltro_final = "" Then
                lfiltro_final = " AND ([Descripcion] LIKE '%" & sWord & "%') "
            Else
                lfiltro_final = lfiltro_final & " AND ([Descripcion] LIKE '%" & sWord & "%') "
            End If
        Next

        Return lfiltro_final

    End Function

    Private Sub brefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brefresh.Click
        EjecutoConsulta()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click

        ' Sends the current row's code and description with a price from Recupero_PRECIO_PRODUCTO.
        ' It then refreshes the label management form so the new label shows.
        If grilla.RowCount = 0 Then Exit Sub

        Dim vprecio As Double
        vprecio = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, vprecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

        Productos_GESTION_ETIQUETAS.EjecutoConsulta()

    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click

        If grilla.RowCount = 0 Then Exit Sub

        Dim vcant As Integer
        Dim vCant_form As New Ventas_Cant_Man
        vCant_form.ShowDialog()
        ' If the quantity dialog reports an error or cancel, nothing is sent.
        If vCant_form.vHuboError Then vCant_form.Dispose() : Exit Sub
        vcant = vCant_form.RetornoCantidad
        vCant_form.Dispose()

        Dim vprecio As Double
        vprecio = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value, _
                                                grilla.Item(1, grilla.CurrentRow.Index).Value, vprecio, vcant)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)


        Productos_GESTION_ETIQUETAS.EjecutoConsulta()

    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged

        ' Errors are skipped, such as when there is no current row during a rebind or on an empty
        ' grid.
        On Error Resume Next

        Dim vcol As Integer = 11
        ' When column 11 is not 1, the label shows column 2 times column 11. For example, a price
        ' of 10 and a value of 950 show "Pesos $9500" and "Cot $950".
        If grilla.Item(vcol, grilla.CurrentRow.Index).Value <> 1 Then
            lPrecioPesos.Text = "Pesos $" & (grilla.Item(vcol, grilla.CurrentRow.Index).Value * grilla.Item(2, grilla.CurrentRow.Index).Value).ToString
            lCotizacion.Text = "Cot $" & grilla.Item(vcol, grilla.CurrentRow.Index).Value.ToString
        Else
            lPrecioPesos.Text = ""
            lCotizacion.Text = ""
        End If

        If vPuedoLeer = True Then CargarImagen()
    End Sub

    ''' <summary>
    ''' The not-available image is set first, so it remains if any later step fails under On Error
    ''' Resume Next.
    ''' </summary>
    Private Sub CargarImagen()

        On Error Resume Next

        pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
        pImagenTipo.Image = My.Resources.Resources.imagen_no_disp

        Dim CMD As New System.Data.Odbc.OdbcCommand("SELECT imagen FROM productos_imagen where prod_id= ? AND vps_id = " & vclass_login.VPS_ID & " ", CONN)
        CMD.Parameters.Add(New System.Data.Odbc.OdbcParameter("@prod_id", grilla.Item(0, grilla.CurrentRow.Index).Value))
        Dim Data_imagen As System.Data.Odbc.OdbcDataReader = CMD.ExecuteReader

        If Data_imagen.Read Then

            If Not Data_imagen.IsDBNull(0) Then
                ' GetBytes with no buffer returns the field length, which sizes the array before
                ' the second call copies the bytes.
                Dim bytes((Data_imagen.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1) As Byte
                Data_imagen.GetBytes(0, 0, bytes, 0, bytes.Length)

                Dim ms As New IO.MemoryStream(bytes)
                pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                pImagenTipo.Image = Image.FromStream(ms)

            Else
                pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                pImagenTipo.Image = My.Resources.Resources.imagen_no_disp
            End If

        Else
            pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            pImagenTipo.Image = My.Resources.Resources.imagen_no_disp
        End If

        ' Closes the reader so the shared connection can run the next command.
        Data_imagen.Close()

    End Sub

    Private Sub cstock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cstock.CheckedChanged
        ' The stock condition is part of the SQL, so toggling it runs a new query.
        EjecutoConsulta()
    End Sub

    Private Sub mConsultarSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mConsultarSucursal.Click

        If grilla.RowCount = 0 Then Exit Sub

        ' Passes the current code to the branch form's default instance, shows it modally, then
        ' disposes it.
        PRODUCTOS_CONSULTA_SUCURSALES.RECUPERO_DATOS_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        PRODUCTOS_CONSULTA_SUCURSALES.ShowDialog()
        PRODUCTOS_CONSULTA_SUCURSALES.Dispose()

    End Sub

End Class

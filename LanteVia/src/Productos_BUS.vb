Imports System.IO
Imports System.Data.SqlClient

Public Class Productos_BUS
    ''' <summary>
    ''' Holds the loaded table so that setting its Filter narrows the table's default view, which is
    ''' also what the grid shows.
    ''' </summary>
    Dim bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter
    Private vtitulo As String = "Busqueda de Productos"
    ''' <summary>
    ''' False while EjecutoConsulta refills the grid and stays false if the query fails;
    ''' grilla_SelectionChanged loads images only while it is True.
    ''' </summary>
    Private vPuedoLeer As Boolean = False

    Private Sub Proveedores_BUS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ltitulo.Text = vtitulo

        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        Me.cprov.Items.Add("Todos")
        Me.cprov.Text = "Todos"

        EjecutoConsulta()
        Me.Permisos()
    End Sub
    ''' <summary>
    ''' Disables all three items first, then enables them by level: 1 gets all three; 2 and 3 get
    ''' only "open", and only when their inicioCentral flag is set; 5 gets only "open". Any other
    ''' level keeps everything disabled.
    ''' </summary>
    Private Sub Permisos()
        Me.AbrirProductoToolStripMenuItem.Enabled = False
        Me.EnviarAEtiquetasToolStripMenuItem.Enabled = False
        Me.EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = False

        If inicioCentral.seg_prodopen_ven = True And vclass_login.PermisosUsuario = 3 Then Me.AbrirProductoToolStripMenuItem.Enabled = True
        If inicioCentral.seg_prodopen_enc = True And vclass_login.PermisosUsuario = 2 Then Me.AbrirProductoToolStripMenuItem.Enabled = True
        If vclass_login.PermisosUsuario = 1 Then
            Me.AbrirProductoToolStripMenuItem.Enabled = True
            Me.EnviarAEtiquetasToolStripMenuItem.Enabled = True
            Me.EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 5 Then
            Me.AbrirProductoToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Without ctodos the query ends in "limit 100" after the ORDER BY, so only the first 100
    ''' products by description are loaded, and later filtering works only inside those rows.
    ''' </summary>
    Private Sub EjecutoConsulta()
        Try
            vPuedoLeer = False
            Dim vcount As String
            If Me.ctodos.Checked = True Then
                vcount = ""
            Else
                vcount = " limit 100 "
            End If

            Dim INSTRUCION As String
            ' The column order here fixes the grid indexes used elsewhere: 0 Codigo, 1
            ' Descripcion, 2 Precio, 7 Stock, 9 CodAlt, 11 mon_valor.
            INSTRUCION = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock, prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, t.descrip as Marca, mon_valor " & _
                        " FROM productos p INNER JOIN proveedores pp ON p.prov_id = pp.prov_id LEFT JOIN marcas t ON p.marca_id= t.id" & _
                        " INNER JOIN cotizaciones c  ON c.mon_id = p.mon_id  " & Condiciones() & " ORDER BY prod_descrip " & vcount
            ' ODBC binds parameters by position, not by name, so AgregoParametros must add values
            ' in the exact order the "?" marks appear in Condiciones.
            Dim odbcDataAdapter1 = New Odbc.OdbcDataAdapter(INSTRUCION, class_ConexionODBC.CONN_STRING)
            AgregoParametros(odbcDataAdapter1.SelectCommand)
            Dim tabla As New DataTable
            odbcDataAdapter1.Fill(tabla)

            Me.bindingSource1.DataSource = tabla
            Me.grilla.DataSource = tabla
            Me.TamanioColumnas()
            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString()
            vPuedoLeer = True
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one description clause for each space-separated word in tbus. For "tornillo 8mm" that
    ''' gives two clauses, each matched against "%word%". Empty text still splits into one empty
    ''' word, which gives a single "%%" clause. The code clause is always present, so an empty tcod
    ''' also gives "%%".
    ''' </summary>
    Private Function Condiciones() As String
        Dim str As String

        str = " WHERE 1= 1  AND p.vps_id = ?   "
        For Each word As String In Split(Me.tbus.Text, " ")
            str = str & " and (prod_descrip like ? )"
        Next
        str = str & " and (prod_id like ? or prod_cod_alternativo like ? )  "
        ' This clause and the provider parameter in AgregoParametros depend on the same test,
        ' which keeps the placeholder and value counts equal.
        If cprov.Text <> "Todos" Then str = str & " and (prov_razsoc like ? ) "

        Return str
    End Function
    ''' <summary>
    ''' Adds values in placeholder order: vps_id, one per description word, the code twice (Codigo
    ''' and CodAlt), then the provider. The "@" names are only labels here.
    ''' </summary>
    Private Sub AgregoParametros(ByVal cmd As Odbc.OdbcCommand)
        cmd.Parameters.AddWithValue("@vps_id", vclass_login.VPS_ID)
        For Each word As String In Split(Me.tbus.Text, " ")
            cmd.Parameters.AddWithValue("@prod_descrip", "%" & word & "%")
        Next
        cmd.Parameters.AddWithValue("@prod_id", "%" & Me.tcod.Text & "%")
        cmd.Parameters.AddWithValue("@prod_cod_alternativo", "%" & Me.tcod.Text & "%")
        ' The provider is matched as a prefix, e.g. "Aceros" also matches "Aceros del Sur".
        If cprov.Text <> "Todos" Then cmd.Parameters.AddWithValue("@prov_razsoc", cprov.Text & "%")
    End Sub
    ''' <summary>
    ''' Indexes follow the SELECT column order. The price headers come from the five inicioCentral
    ''' list names. CodAlt (9) and mon_valor (11) are hidden but still read by Aplicar_Filtro and
    ''' grilla_SelectionChanged.
    ''' </summary>
    Private Sub TamanioColumnas()
        Me.grilla.Columns(0).Width = 110 'prod_id
        Me.grilla.Columns(1).Width = 300 'prod_descrip
        Me.grilla.Columns(2).Width = 80 'prod_pre1
        Me.grilla.Columns(2).HeaderText = inicioCentral.ven_lista1
        Me.grilla.Columns(3).Width = 80 'prod_pre2
        Me.grilla.Columns(3).HeaderText = inicioCentral.ven_lista2
        Me.grilla.Columns(4).Width = 80 'prod_pre3
        Me.grilla.Columns(4).HeaderText = inicioCentral.ven_lista3
        Me.grilla.Columns(5).Width = 80 'prod_pre4
        Me.grilla.Columns(5).HeaderText = inicioCentral.ven_lista4
        Me.grilla.Columns(6).Width = 80 'prod_pre5
        Me.grilla.Columns(6).HeaderText = inicioCentral.ven_lista5
        Me.grilla.Columns(7).Width = 55 'prod_stock_act
        Me.grilla.Columns(8).Width = 140 'prov_razsoc
        Me.grilla.Columns(9).Width = 70 'prod_cod_alternativo
        Me.grilla.Columns(9).Visible = False
        Me.grilla.Columns(10).Width = 90 'marca
        Me.grilla.Columns(11).Visible = False

        ' Level 3 users see stock only when inicioCentral.seg_vis_stock_ven is set.
        If inicioCentral.seg_vis_stock_ven = False And vclass_login.PermisosUsuario = 3 Then Me.grilla.Columns(7).Visible = False

    End Sub
    Private Sub menuNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExportar.Click

        Exportar()

    End Sub
    ''' <summary>
    ''' Writes every grid row currently shown after filtering and every column, including hidden
    ''' ones. The result is a semicolon-separated UTF-8 file in the temp folder, named with the time
    ''' as HHmmss, and it is then opened.
    ''' </summary>
    Private Sub Exportar()
        Dim tmppath As String
        Dim rowCount As Integer
        Dim columCount As Integer
        Dim i As Object
        Dim j As Object

        rowCount = Me.grilla.Rows.Count
        columCount = Me.grilla.Columns.Count
        If columCount = 0 Then Exit Sub


        Dim fecha_alta As String = Format(Now, "HHmmss").ToString
        'donde escribire el resultado
        tmppath = IO.Path.GetTempPath

        tmppath = tmppath & "\" & "productos_list_" & fecha_alta & ".csv"
        ' File.OpenWrite does not truncate, so deleting first keeps a same-second export from
        ' leaving old bytes at the end. Deleting a file that does not exist is not an error.
        File.Delete(tmppath)
        Dim fs As Stream = File.OpenWrite(tmppath)
        Dim s As New StreamWriter(fs, System.Text.Encoding.UTF8)

        Dim linea As Object = ""
        For j = 0 To columCount - 1
            linea = linea & Me.grilla.Columns.Item(j).Name & ";"
        Next
        ' Mid drops the trailing ";" left by the loop; headers use the column aliases from the
        ' query.
        linea = Mid(linea, 1, linea.ToString.Length - 1)
        s.WriteLine(linea)
        ' Resetting to Nothing works because VB concatenates Nothing as an empty string.
        linea = Nothing
        For i = 0 To rowCount - 1
            For j = 0 To columCount - 1
                linea = linea & CampoCsv(Me.grilla.Item(j, i).Value) & ";"
            Next
            linea = Mid(linea, 1, linea.ToString.Length - 1)
            s.WriteLine(linea)
            linea = Nothing
        Next
        ' The writer is closed before Process.Start so the program that opens the file sees all of
        ' its content.
        s.Close()

        Try
            Process.Start(tmppath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' An apostrophe is swapped for an acute accent as it is typed. Esc closes the form, and
        ' Enter moves focus to the grid, where Enter opens the product.
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.grilla.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Filters only the rows already loaded without querying again; use brefresh or ctodos to reach
    ''' rows outside the loaded 100.
    ''' </summary>
    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' Level 5 has the "open" menu item enabled but cannot open a product by double-click; the
        ' Enter key and the menu item do not make this check.
        If vclass_login.PermisosUsuario = 5 Then
            Exit Sub
        End If

        AbroProducto()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            AbroProducto()
            ' Suppressing the key stops the grid's own Enter handling, which would move to the
            ' next row.
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' The product is shown first and then loaded with the current row's Codigo (column 0) and the
    ''' user's VPS_ID.
    ''' </summary>
    Private Sub AbroProducto()
        ' A product opens from here only when the menu item is enabled for the current user.
        If Not Me.AbrirProductoToolStripMenuItem.Enabled Then
            Exit Sub
        End If

        If Me.grilla.Rows.Count = 0 Then Exit Sub

        Dim prog As New Productos_ABM
        prog.Show()
        prog.RecuperoDatosProducto(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        prog.Focus()
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        ' Close is followed by Dispose so the form's resources are released right away.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick
    End Sub

    ''' <summary>
    ''' Opens an empty product form with no product loaded, for creating a new one.
    ''' </summary>
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Dim prog As New Productos_ABM
        prog.Show()
        prog.Focus()
    End Sub

    Private Sub tcod_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcod.KeyPress
        ' Same key handling as tbus_KeyPress.
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.grilla.Focus()
        End If
    End Sub
    Private Sub tcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcod.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub cprov_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cprov.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.grilla.Focus()
        End If
    End Sub

    Private Sub cprov_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cprov.SelectedIndexChanged
        Aplicar_Filtro()
    End Sub

    ''' <summary>
    ''' The 100-row limit is part of the SQL, so changing it needs a new query rather than a filter.
    ''' </summary>
    Private Sub ctodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctodos.CheckedChanged
        EjecutoConsulta()
    End Sub
    ''' <summary>
    ''' Builds a DataView filter expression on the query aliases (Codigo, CodAlt, Descripcion,
    ''' Proveedor), not on database names. Quotes are doubled to fit the expression's literal
    ''' syntax. An invalid expression shows the error and leaves the previous filter in place.
    ''' </summary>
    Private Sub Aplicar_Filtro()
        Try
            Dim myFilter As String = String.Empty
            ' When cod_busq_sec is 1, the code matches anywhere in Codigo or CodAlt. Otherwise the
            ' code, when not empty, must equal one of them exactly.
            If inicioCentral.cod_busq_sec = 1 Then
                myFilter = " (([Codigo] like '%" & Me.tcod.Text.Trim.Replace("'", "''") & "%' ) OR ([CodAlt] like '%" & Me.tcod.Text.Trim.Replace("'", "''") & "%' )) " & Filtro_Desc()
            ElseIf Me.tcod.Text.Trim = "" Then
                ' With no code typed, "like '%'" keeps every row whose Codigo has a value, so the
                ' text filter can be appended after it.
                myFilter = " ([Codigo] like '%' ) " & Filtro_Desc()
            Else
                myFilter = " (([Codigo] = '" & Me.tcod.Text.Trim.Replace("'", "''") & "' ) OR ([CodAlt] = '" & Me.tcod.Text.Trim.Replace("'", "''") & "' )) " & Filtro_Desc()
            End If

            If cprov.Text <> "Todos" Then
                ' This prefix match on the provider mirrors the prefix match used in the SQL
                ' query.
                myFilter = myFilter & " and ([Proveedor] like '" & cprov.Text & "%' ) "
            End If

            Me.bindingSource1.Filter = myFilter
            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString()
        Catch excep As Exception
            MsgBox(excep.Message.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns one clause per space-separated word, each starting with AND because it is appended
    ''' after the code clause. For example "caja roja" gives two "LIKE '%…%'" clauses that must both
    ''' match. Empty text gives a single "%%" clause.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim v As String = ""
        Dim words() As String
        words = Split(Me.tbus.Text.Replace("'", "''"), " ")

        For Each word As String In words
            If v = "" Then
                v = " AND ([Descripcion] LIKE '%" & word & "%') "
            Else
                v = v & " AND ([Descripcion] LIKE '%" & word & "%') "
            End If
        Next

        Return v
    End Function

    Private Sub brefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brefresh.Click
        EjecutoConsulta()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If Me.grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click

        If Me.grilla.RowCount = 0 Then Exit Sub

        ' The price is looked up through LIBRERIAS instead of being read from the grid's price
        ' columns.
        Dim vprecio As Double = LIBRERIAS.Recupero_PRECIO_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)

        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, Me.grilla.Item(1, Me.grilla.CurrentRow.Index).Value, vprecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

        ' Refreshes the label-management form so the product just sent appears in its list.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub mConsultarSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mConsultarSucursal.Click
        If Me.grilla.RowCount = 0 Then Exit Sub
        ' Loads the current product's code into the branch-query form, shows it as a modal dialog,
        ' then disposes it.
        PRODUCTOS_CONSULTA_SUCURSALES.RECUPERO_DATOS_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)
        PRODUCTOS_CONSULTA_SUCURSALES.ShowDialog()
        PRODUCTOS_CONSULTA_SUCURSALES.Dispose()
    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If Me.grilla.RowCount = 0 Then Exit Sub
        Dim vcant As Integer
        Dim dvcant As New Ventas_Cant_Man
        dvcant.ShowDialog()
        ' vHuboError marks that the quantity dialog gave no usable quantity, so nothing is sent.
        If dvcant.vHuboError Then dvcant.Dispose() : Exit Sub
        vcant = dvcant.RetornoCantidad
        dvcant.Dispose()

        Dim vprecio As Double = LIBRERIAS.Recupero_PRECIO_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)

        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO_CANT(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, Me.grilla.Item(1, Me.grilla.CurrentRow.Index).Value, vprecio, vcant)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        ' Errors are skipped, e.g. CurrentRow being Nothing while the grid is empty or rebinding.
        On Error Resume Next
        Dim vcampo As Integer = 11
        ' Column 11 holds mon_valor for the product's currency. For any value other than 1, the
        ' price in pesos is Precio times that value, e.g. 350 × 2 = "Pesos $700".
        If Me.grilla.Item(vcampo, Me.grilla.CurrentRow.Index).Value <> 1 Then
            Me.lPrecioPesos.Text = "Pesos $" & (Me.grilla.Item(vcampo, Me.grilla.CurrentRow.Index).Value * Me.grilla.Item(2, Me.grilla.CurrentRow.Index).Value).ToString
            Me.lCotizacion.Text = "Cot $" & Me.grilla.Item(vcampo, Me.grilla.CurrentRow.Index).Value.ToString
        Else
            Me.lPrecioPesos.Text = ""
            Me.lCotizacion.Text = ""
        End If
        If vPuedoLeer = True Then
            CargarImagen()
        End If
    End Sub

    ''' <summary>
    ''' Reads the image for the current product and VPS from productos_imagen over the shared
    ''' connection, and shows a placeholder when there is no row or the value is null.
    ''' </summary>
    Private Sub CargarImagen()
        On Error Resume Next
        Dim cmd As New System.Data.Odbc.OdbcCommand("SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = ? ", class_ConexionODBC.CONN)
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@prod_id", Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value))
        cmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@vps_id", vclass_login.VPS_ID))
        Dim lector As System.Data.Odbc.OdbcDataReader = cmd.ExecuteReader()
        If lector.Read() Then
            If Not lector.IsDBNull(0) Then

                ' GetBytes with a Nothing buffer returns the total length, which sizes the array;
                ' the second call then copies the bytes into it.
                Dim img(lector.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1) As Byte
                lector.GetBytes(0, 0, img, 0, img.Length)
                Dim stream As New MemoryStream(img)

                Me.pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage

                Me.pImagenTipo.Image = Image.FromStream(stream)
            Else
                Me.pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage


                Me.pImagenTipo.Image = My.Resources.imagen_no_disp

            End If
        Else
            Me.pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage


            Me.pImagenTipo.Image = My.Resources.imagen_no_disp

        End If

        ' Because of On Error Resume Next, this runs even after a failed read, which frees the
        ' shared connection for the next selection.
        lector.Close()

    End Sub

End Class

Imports System.Data.SqlClient
Public Class Productos_MULTISELECT

    ''' <summary>
    ''' Both this binding source and the grid are given the same DataTable in EjecutoConsulta, which
    ''' is how the Filter set in Aplicar_Filtro reaches the rows the grid shows and counts.
    ''' </summary>
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlDataAdapter()

    Dim vtitulo As String = "Busqueda de Multiseleccion de Productos"
    Dim unProducto As Productos_CLASS
    ''' <summary>
    ''' Set to False on every load and to True only when the user confirms with Enter on the grid or
    ''' with the Aplicar button, so after the form closes a caller can tell a confirmation from a
    ''' plain close.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    ''' <summary>
    ''' Must be set before the form loads: only the exact value "IMAGENES" changes behaviour, both
    ''' in the menu set up at load and in where the context menu sends the current product.
    ''' </summary>
    Public vLlamadoPor As String = "" 'para definir si se llamo o no desde imagenes masivo.

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        vseleccion = False
        ' The query runs with the search box as it is at load time; an empty box becomes the
        ' patterns "%%" and "%", which match every enabled product.
        EjecutoConsulta()

        If vLlamadoPor = "IMAGENES" Then
            EnviarAEtiquetasToolStripMenuItem.Text = "Enviar a Imagenes"
            ' Hidden rather than disabled, so Permisos enabling it later still leaves it out of
            ' reach when called from images.
            EnviarAEtiquetasCantidadToolStripMenuItem.Visible = False
        End If

        lAyuda.Text = "SELECCION MULTIPLE DE PRODUCTOS" + vbNewLine + _
        vbNewLine + _
        " - Ingrese un filtro de busqueda, con las palabra clave que desea utilizar." + _
        " - Presione el boton Aplicar para enviar todos los productos de la grilla. "

        ' Runs after the menu text is changed, and only toggles Enabled, so the Visible setting
        ' above is kept.
        Permisos()

    End Sub
    ''' <summary>
    ''' Starts with the three menu items disabled, and each rule after that can only enable. Role 1
    ''' gets all three items and role 5 only opening products. Roles 2 and 3 depend on their own
    ''' flags; any other role leaves everything disabled. Example: role 3 with seg_etiqueta_ven True
    ''' and seg_prodopen_ven False enables both label items but not opening products.
    ''' </summary>
    Private Sub Permisos()

        AbrirProductoToolStripMenuItem.Enabled = False
        EnviarAEtiquetasToolStripMenuItem.Enabled = False
        EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = False

        ' 2 encargado - chequeo
        If inicioCentral.seg_etiqueta_enc = True And (vclass_login.PermisosUsuario = 2) Then
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        ' 3 vendedor - chequeo
        If inicioCentral.seg_etiqueta_ven = True And (vclass_login.PermisosUsuario = 3) Then
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        ' 3 vendedor - producto
        If inicioCentral.seg_prodopen_ven = True And (vclass_login.PermisosUsuario = 3) Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        ' 2 encargado - producto
        If inicioCentral.seg_prodopen_enc = True And (vclass_login.PermisosUsuario = 2) Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        ' 1 Administrador
        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If

        ' 5 Dev
        If vclass_login.PermisosUsuario = 5 Then

            AbrirProductoToolStripMenuItem.Enabled = True

        End If


    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim sqlPRODUCTO As String = "SELECT prod_id as Codigo," + _
            " prod_descrip as Descripcion," + _
            " prod_pre1 as Precio," + _
            " prod_pre2 as Precio2," + _
            " prod_pre3 as Precio3," + _
            " prod_stock_act as Stock," + _
             " prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, prod_precos as Costo" + _
             " FROM productos p INNER JOIN proveedores pp ON p.prov_id = pp.prov_id " + _
             Condiciones() + _
             " ORDER BY prod_descrip "
            ' A local ODBC adapter is used; ODBC binds "?" placeholders by position, so the
            ' parameter names are ignored and the order of AddWithValue calls must follow the
            ' order of the placeholders in Condiciones.
            Dim AdaptadorDeDatos = New System.Data.Odbc.OdbcDataAdapter(sqlPRODUCTO, class_ConexionODBC.CONN_STRING)
            ' First placeholder: description contains the text. Typing "tor" gives "%tor%" here
            ' and "tor%" for the code prefix below.
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", "%" + TextoBusqueda() + "%")
            AdaptadorDeDatos.SelectCommand.Parameters.AddWithValue("?", TextoBusqueda() + "%")
            Dim unPRODUCTO As DataTable = New DataTable
            AdaptadorDeDatos.Fill(unPRODUCTO)
            bindingSource1.DataSource = unPRODUCTO
            grilla.DataSource = unPRODUCTO

            ' Column widths are set by index, so this depends on the SELECT above returning its
            ' nine columns in this order.
            TamanioColumnas()

            lcant.Text = "Cantidad en Seleccion: " + grilla.Rows.Count.ToString

        Catch ex As Exception
            ' On failure the grid keeps whatever it was bound to before.
            MessageBox.Show("Error al abrir la base de datos" + vbNewLine + ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        ' Restricts to enabled products of the logged-in VPS_ID and leaves exactly two positional
        ' placeholders for EjecutoConsulta to fill.
        Condiciones = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " + vclass_login.VPS_ID + " "
        Condiciones += " and ((prod_descrip like ? ) or (prod_id like ? ) )  "
    End Function

    'el texto de busqueda sin comillas simples, igual que al tipearlo
    Private Function TextoBusqueda() As String
        ' Same swap that tbus_KeyPress does while typing, so pasted text is covered too and no
        ' apostrophe reaches a quoted SQL or filter literal.
        TextoBusqueda = tbus.Text.Replace("'", "´")
    End Function

    ''' <summary>
    ''' Only builds the query text over view_productos, with the search text written inline and
    ''' provider names also matched as a prefix; it does not run anything.
    ''' </summary>
    Function RetornoProducto() As String

        Dim wherefinal As String

        wherefinal = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " + vclass_login.VPS_ID + "  "
        wherefinal += " and ((prod_descrip like '%" + TextoBusqueda() + "%' ) or (prod_id like '" + TextoBusqueda() + "%' ) or (prov_razsoc like '" + TextoBusqueda() + "%' ))  "

        RetornoProducto = "SELECT prod_id as Codigo," + _
            " prod_descrip as Descripcion," + _
            " prod_pre1 FROM view_productos " + _
            wherefinal

    End Function

    Function RetornoProducto_MASIVO() As String

        Dim wherefinal As String

        Dim vconimagen As String = ""

        If cimagen.Checked Then
            ' With the box checked, only products that have at least one row in productos_imagen
            ' are kept.
            vconimagen = " AND prod_id in (select prod_id from productos_imagen )"
        End If

        wherefinal = " WHERE 1= 1 and prod_habilitado='SI' AND vps_id = " +
        vclass_login.VPS_ID + "  "

        wherefinal += " and ((prod_descrip like '%" + TextoBusqueda() + "%' ) or (prod_id like '" + TextoBusqueda() + "%' )or (prov_razsoc like '" + TextoBusqueda() + "%' ))  " + vconimagen


        ' The literal 0 and 1 hold fixed positions in the column list, and the LEFT JOIN keeps
        ' products with no matching provider, unlike the INNER JOIN of the grid query.
        RetornoProducto_MASIVO = "SELECT prod_id, prod_descrip, prod_prelis" + _
        ", prod_precos, iva_id, prod_pre1, prod_pre2, prod_pre3, prod_pre4, prod_rent1" + _
        ", prod_rent2, prod_rent3, prod_rent4, prod_stock_cri, prod_stock_ped, rubro_id" + _
        ", marca_id, prod_cod_alternativo, prod_ubicacion, prod_cod_bulto" + _
        ", prod_cant_bulto, prod_habilitado, prod_observaciones, prod_alerta" + _
        ", prod_precio_manual, 0, 1, subrubro_id, subrubro3_id" + _
        ", mon_id, prod_alerta_on, p.prov_id, unidad_id" + _
        " FROM productos p LEFT JOIN proveedores pp " + _
        "ON p.prov_id=pp.prov_id " + _
        wherefinal

    End Function

    Private Sub TamanioColumnas()

        'tamaño de columnas
        grilla.Columns(0).Width = 110
        grilla.Columns(1).Width = 230
        grilla.Columns(2).Width = 60
        grilla.Columns(3).Width = 60
        grilla.Columns(4).Width = 60
        grilla.Columns(5).Width = 60
        grilla.Columns(6).Width = 140
        grilla.Columns(7).Width = 50
        ' Columns 7 and 8 are CodAlt and Costo; they stay in the data and the export but are
        ' hidden on screen.
        grilla.Columns(7).Visible = False
        grilla.Columns(8).Width = 50
        grilla.Columns(8).Visible = False
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub
    ''' <summary>
    ''' Writes every row the grid currently shows, so an active filter limits the export, to a
    ''' semicolon-separated UTF-8 file named by the current time in the temp folder, then opens it
    ''' with the program associated to .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim sFile As String

        Dim j As Object
        Dim columnas = grilla.Columns.Count
        Dim i As Object
        Dim filas = grilla.Rows.Count

        Dim vhora As String = Format(Now, "HHmmss").ToString

        sFile = IO.Path.GetTempPath() + "\" + "export_" + vhora + ".csv"
        ' OpenWrite does not truncate an existing file, so deleting first keeps the tail of an
        ' older, longer export with the same time stamp out of the new one.
        System.IO.File.Delete(sFile)

        Dim stream As System.IO.Stream = System.IO.File.OpenWrite(sFile)
        Dim writer As New IO.StreamWriter(stream, System.Text.Encoding.UTF8)

        Dim registro

        'Cabeceras
        registro = ""
        For j = 0 To columnas - 1
            registro = registro & grilla.Columns(j).Name & ";"
        Next
        ' Drops the trailing separator: "Codigo;Descripcion;" becomes "Codigo;Descripcion".
        registro = Mid(registro, 1, registro.ToString.Length - 1)
        writer.WriteLine(registro)
        ' Resetting to Nothing works because concatenating Nothing with & yields just the other
        ' string.
        registro = Nothing

        'Filas
        For i = 0 To filas - 1
            For j = 0 To columnas - 1
                registro = registro & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next
            registro = Mid(registro, 1, registro.ToString.Length - 1)
            writer.WriteLine(registro)
            registro = Nothing
        Next

        writer.Close()
        Try
            System.Diagnostics.Process.Start(sFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Escape closes the form and Enter moves focus on with a TAB, so Enter in the search box
    ''' neither confirms nor re-queries.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress

        If (e.KeyChar = "'") Then
            e.KeyChar = "´"c
        End If

        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            Me.Close()
        End If


        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        End If
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        ' Filters on every keystroke against the rows already loaded; it does not go back to the
        ' database.
        Aplicar_Filtro()
    End Sub
    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
            RetornoProducto()
            ' Without this the grid would also handle Enter and move the current row down.
            e.SuppressKeyPress = True 'para evitar que le pegue al enter
            Me.Close()
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            Me.Close()

        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Aplicar_Filtro()
        Try
            Dim Filtro As String = String.Empty
            Dim vtexto As String = EscapoLike(TextoBusqueda())
            ' Description contains the text, while code and provider must start with it; for "ab",
            ' "Tabla" matches by description but a provider "Mab" does not.
            Filtro = "([Descripcion] like '%" + vtexto + "%' ) OR ([Codigo] like '" + vtexto + "%' ) OR ([Proveedor] like '" + vtexto + "%' ) "
            bindingSource1.Filter = Filtro

            ' Counted after the filter, so the label shows the visible rows, not the loaded ones.
            lcant.Text = "Cantidad en Seleccion: " + grilla.Rows.Count.ToString

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub bAPLICAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAplicar.Click
        vseleccion = True
        RetornoProducto()
        Me.Close()
    End Sub

    'OPCIONES MENU CONTEXTUAL
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click

        ' With no rows CurrentRow is Nothing and the reads below would fail.
        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        If vLlamadoPor = "IMAGENES" Then
            ' The price is looked up again by code rather than taken from the grid's price column.
            Dim precio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
            INSERTO_IMAGENES_MASIVO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio) 'codigo,descripcion,precio
            MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
            ' Refreshes the images form's list so the sent product shows up there.
            Productos_IMAGENES_MASIVO.EjecutoConsulta()
        Else
            Dim precio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
            INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio) 'codigo,descripcion,precio
            MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
            Productos_GESTION_ETIQUETAS.EjecutoConsulta()

        End If


    End Sub
    Private Sub MenuContextualEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Removes the row from the grid only; nothing is deleted in the database.
        grilla.Rows.Remove(grilla.CurrentRow)
    End Sub
    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click

        If grilla.RowCount = 0 Then
            Exit Sub
        End If
        AbroProducto()

    End Sub
    Private Sub AbroProducto()

        Dim producto As New Productos_ABM

        ' The form is shown before its data is loaded, using the code in column 0 and the current
        ' VPS_ID.
        producto.Show()
        producto.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        producto.Focus()

    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click

        Dim unaCantidad As Integer

        'Busco la cantidad por la cual se imprimira el producto
        If grilla.RowCount = 0 Then
            Exit Sub
        End If

        Dim Ventas_Cant_Man As Ventas_Cant_Man

        Ventas_Cant_Man = New Ventas_Cant_Man
        Ventas_Cant_Man.ShowDialog()
        ' If the quantity dialog reports an error nothing is inserted, and the dialog is still
        ' disposed before leaving.
        If Ventas_Cant_Man.vHuboError Then Ventas_Cant_Man.Dispose() : Exit Sub

        unaCantidad = Ventas_Cant_Man.RetornoCantidad
        Ventas_Cant_Man.Dispose()
        Dim precio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)

        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio, unaCantidad) 'codigo,descripcion,precio,cantidad
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        ' Quantity labels always go to the labels form, whatever vLlamadoPor says.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()

    End Sub

    Private Sub mrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mrefresh.Click
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Gives callers the grid itself so they can read its rows after the form closes.
    ''' </summary>
    Function RecuperoGrilla() As DataGridView
        RecuperoGrilla = grilla
    End Function

End Class

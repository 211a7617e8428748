' Product search form: it loads enabled, sellable products of the current vps_id from
' view_productos into a grid, then narrows them locally as the user types and hands the chosen
' product back to the form named in vLlamado_por. EjecutoConsulta builds its server query from
' Condiciones, which returns the WHERE text and fills the positional ODBC parameters. tbus and
' tcodigo changes only re-filter the loaded table through Aplicar_Filtro; the cmatprim and cstock
' checkboxes re-run the query. Moving the selection updates the foreign-currency price labels and
' the image. Menu items export to CSV, open the product, send it to labels or show branch stock.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Public Class Productos_BUS_OBJ
    'Datos de La Grilla
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlDataAdapter
    Dim vtitulo As String = "Busqueda de Productos"
    Dim unProducto As Productos_CLASS
    ''' <summary>
    ''' Set to True only by double-click or Enter, just before the form closes, so a caller can tell
    ''' a pick from a plain close.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    Public vLlamado_por As String = ""
    ''' <summary>
    ''' False while EjecutoConsulta rebinds the grid; grilla_SelectionChanged skips image loading
    ''' until the new table is in place.
    ''' </summary>
    Dim vPuedoLeer As Boolean = False
    ''' <summary>
    ''' Stays False until the end of Load, so a CheckedChanged raised while Load sets cstock exits
    ''' EjecutoConsulta instead of querying too early.
    ''' </summary>
    Dim vBandera = False
    ''' <summary>
    ''' Opened by Ctrl+D only when vLlamado_por is "Ventas"; the typed quantity goes into tcan on
    ''' VENTAS_ABM.
    ''' </summary>
    Private Sub AbroCantidadManual()
        Dim mCant As New Ventas_Cant_Man
        mCant.ShowDialog()
        VENTAS_ABM.tcan.Text = mCant.RetornoCantidad
        mCant.Dispose()

    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmatprim.Visible = IIf(inicioCentral.sys_prod = 1, True, False)
        ' Setting Checked here raises cstock_CheckedChanged, but vBandera is still False, so the
        ' single initial query runs below.
        If inicioCentral.ven_bus_stock_posit = 1 Then
            Me.cstock.Checked = True
        Else
            Me.cstock.Checked = False
        End If

        Me.ltitulo.Text = vtitulo
        vseleccion = False
        vBandera = True
        Me.EjecutoConsulta()
        ActivoPermisos()
        Me.lConsultarSucursal.Visible = False
        Me.mConsultarSucursal.Visible = False
        If inicioCentral.sys_consulta_neg_remoto = 1 Then
            Me.lConsultarSucursal.Visible = True
            Me.mConsultarSucursal.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' PermisosUsuario 1 always gets the menu item; 2 and 3 get it only when seg_prodopen_enc or
    ''' seg_prodopen_ven are set; any other level keeps it disabled.
    ''' </summary>
    Private Sub ActivoPermisos()
        Me.AbrirProductoToolStripMenuItem.Enabled = False
        If inicioCentral.seg_prodopen_ven = True And vclass_login.PermisosUsuario = 3 Then
            Me.AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If inicioCentral.seg_prodopen_enc = True And vclass_login.PermisosUsuario = 2 Then
            Me.AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If vclass_login.PermisosUsuario = 1 Then
            Me.AbrirProductoToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub EjecutoConsulta()
        If vBandera = False Then : Exit Sub : End If
        Try
            ' Cleared first because binding the new table raises SelectionChanged, and no image
            ' should load until the grid is ready.
            vPuedoLeer = False
            Dim vParametros As New List(Of String)
            ' The column order fixes the grid indices used everywhere else: 0 Codigo, 1
            ' Descripcion, 2 to 6 prices, 7 Stock, 8 Proveedor, 9 CodAlt, 10 Marca, 11 mon_valor,
            ' 12 prod_id_att, 13 CodigosBultos, 14 codigo_sku.
            Dim vstrsql1 As String = "SELECT prod_id as Codigo, prod_descrip as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock, prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, marca as Marca, mon_valor,prod_id_att,(SELECT group_concat(prod_bulto_id SEPARATOR ' | ') FROM productos_bulto p WHERE p.prod_id=v.prod_id group by prod_id) as CodigosBultos, codigo_sku  FROM view_productos v   " & Condiciones(vParametros) & " ORDER BY prod_descrip "

            Dim AdaptadorDeDatosODBC As New System.Data.Odbc.OdbcDataAdapter(vstrsql1, CONN_STRING)
            ' ODBC binds "?" by position, so parameters must be added in the same order
            ' Condiciones placed its placeholders.
            For Each vParam As String In vParametros
                AdaptadorDeDatosODBC.SelectCommand.Parameters.AddWithValue("?", vParam)
            Next
            Dim TablaDataODBC As New DataTable
            'Filleo el DataTable
            AdaptadorDeDatosODBC.Fill(TablaDataODBC)
            bindingSource1.DataSource = TablaDataODBC
            Me.grilla.DataSource = TablaDataODBC

            TamanioColumnas()
            ' Counts every row just loaded; Aplicar_Filtro recounts after each filter change.
            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString

            vPuedoLeer = True



        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The caller's list is filled here as a side effect; its entries match, in order, the "?"
    ''' markers in the returned string.
    ''' </summary>
    Private Function Condiciones(ByVal vParametros As List(Of String)) As String
        Dim vret As String = " WHERE 1= 1 and prod_habilitado='SI'  AND vps_id= " & vclass_login.VPS_ID & "   AND hab_venta ='SI' "

        If Not Me.cmatprim.Checked Then
            vret = vret & " AND es_matprim =0 "
        Else
            vret = vret & " AND es_matprim in (0, 1) "
        End If
        If vLlamado_por = "MateriaPrima" Then
            vret = vret & " AND es_matprim = 1 "
        End If
        If vLlamado_por = "Produccion" Then
            vret = vret & " AND es_produccion = 1 "
        End If

        If vLlamado_por = "SubProducto" Then
            ' Replaces everything built so far, so for SubProducto the habilitado, hab_venta and
            ' raw-material conditions are dropped, while the stock and search conditions added
            ' below still apply.
            vret = " WHERE 1= 1 AND tiene_subprod = 0   AND vps_id= " & vclass_login.VPS_ID & "   "
        End If

        If Me.cstock.Checked Then
            vret = vret & " and (prod_stock_act >0 ) "
        End If
        ' VentasAtrib matches one exact code with a single parameter; every other caller adds two
        ' identical LIKE parameters, e.g. tbus "tor" gives "%tor%" for both description and code.
        If vLlamado_por = "VentasAtrib" Then
            vret = vret & " and ((prod_id = ? ))  "
            vParametros.Add(tbus.Text)
        Else
            vret = vret & " and ((prod_descrip like ? ) or (prod_id like ? ))  "
            vParametros.Add("%" & tbus.Text & "%")
            vParametros.Add("%" & tbus.Text & "%")
        End If
        Return vret
    End Function

    ''' <summary>
    ''' Indices follow the SELECT column order; mon_valor, prod_id_att, CodAlt and codigo_sku are
    ''' hidden but stay readable by index.
    ''' </summary>
    Private Sub TamanioColumnas()
        Me.grilla.Columns.Item(0).Width = 110
        Me.grilla.Columns.Item(1).Width = 310
        Me.grilla.Columns.Item(2).Width = 60
        Me.grilla.Columns.Item(3).Width = 60
        Me.grilla.Columns.Item(4).Width = 60
        Me.grilla.Columns.Item(5).Width = 60
        Me.grilla.Columns.Item(6).Width = 60
        Me.grilla.Columns.Item(7).Width = 55
        Me.grilla.Columns.Item(8).Width = 140
        Me.grilla.Columns.Item(9).Width = 50
        Me.grilla.Columns.Item(9).Visible = False
        Me.grilla.Columns.Item(10).Width = 120
        Me.grilla.Columns.Item(11).Visible = False
        Me.grilla.Columns.Item(12).Visible = False
        Me.grilla.Columns.Item(13).Width = 120
        Me.grilla.Columns.Item(14).Width = 120
        Me.grilla.Columns.Item(14).Visible = False
        'Ocultamos La Columna de Stock
        If inicioCentral.seg_vis_stock_ven = False And vclass_login.PermisosUsuario = 3 Then
            Me.grilla.Columns.Item(7).Visible = False
        End If
        If inicioCentral.seg_vis_stock_enc = False And vclass_login.PermisosUsuario = 2 Then
            Me.grilla.Columns.Item(7).Visible = False
        End If
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid row and every column, hidden ones included, as semicolon-separated UTF-8
    ''' lines headed by the column names.
    ''' </summary>
    Private Sub Exportar()
        Dim vf, vc As Integer


        vf = Me.grilla.Rows.Count()
        vc = Me.grilla.Columns.Count()
        If vc = 0 Then : Exit Sub : End If
        'Hora Actual
        Dim vFecha_Hoy As String = Format(Now, "HHmmss").ToString()
        ' The name carries only the time, e.g. 143005 gives productos_143005.csv, so exports in
        ' different seconds do not overwrite each other.
        Dim vArchivoNombre As String = System.IO.Path.GetTempPath() & "\productos_" & vFecha_Hoy & ".csv"
        ' Needed because File.OpenWrite does not truncate an existing file, so a shorter export
        ' would leave old bytes at its end.
        System.IO.File.Delete(vArchivoNombre)
        ' //////////////  GRABO ENCABEZADOS DE COLUMNAS //////////////
        ' 1) ABRO EL FILE para Escribir 
        Dim fs As System.IO.Stream = System.IO.File.OpenWrite(vArchivoNombre)
        ' Crear Archivo de Texto 
        Dim mywriter As New StreamWriter(fs, System.Text.Encoding.UTF8)

        ' 3) Seteo de datos, separador de datos 
        Dim linea = ""
        For j = 0 To vc - 1
            linea = linea & Me.grilla.Columns.Item(j).Name & ";"
        Next
        ' Mid keeps all but the last character, removing the trailing separator added by the loop.
        linea = Mid(linea, 1, linea.ToString.Length - 1) ' le quito el ultimo punto y coma
        '  Grabo los datos una linea  
        mywriter.WriteLine(linea)
        linea = Nothing

        ' PROCESO CADA LINEA 
        For i = 0 To vf - 1 ' primer for vertical
            For j = 0 To vc - 1 ' segundo for horizontal
                linea = linea & CampoCsv(grilla.Item(j, i).Value) & ";"
            Next

            linea = Mid(linea, 1, linea.ToString.Length - 1) ' le quito el ultimo punto y coma
            '  Grabo los datos una linea  
            mywriter.WriteLine(linea)
            linea = Nothing

        Next
        mywriter.Close()
        Try
            ' Opens the file with whatever application the system associates with .csv; a failure
            ' only shows a message.
            Process.Start(vArchivoNombre)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub


    Private Sub tbus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbus.KeyDown
        If vLlamado_por = "Ventas" And e.KeyCode = Keys.D And e.Modifiers = Keys.Control Then
            AbroCantidadManual()
        End If
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' An apostrophe typed in the search box is replaced by an acute accent before it reaches
        ' the text.
        If e.KeyChar = "'" Then : e.KeyChar = "´" : End If
        If e.KeyChar = Microsoft.VisualBasic.Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Microsoft.VisualBasic.Chr(13) Then
            e.Handled = True
            ' Enter moves focus onward, normally into the grid, where a second Enter selects the
            ' row.
            Me.SelectNextControl(tbus, True, True, True, True)
        End If
    End Sub

    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' Blocks double-click selection for level-3 users without seg_prodopen_ven; the Enter key
        ' in grilla_KeyDown has no such check.
        If inicioCentral.seg_prodopen_ven = False And vclass_login.PermisosUsuario = 3 Then
            Exit Sub
        End If
        vseleccion = True
        Me.RetornoProducto()
        Me.Close()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
            Me.RetornoProducto()
            ' Suppressing the key keeps the grid from moving to the next row before the form
            ' closes.
            e.SuppressKeyPress = True
            Me.Close()
        End If
        If vLlamado_por = "Ventas" And e.KeyCode = Keys.D And e.Modifiers = Keys.Control Then
            AbroCantidadManual()
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.Chr(27) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With no current row the error is skipped and Nothing is returned, so callers should check
    ''' vseleccion.
    ''' </summary>
    Public Function RetornoProducto() As String
        On Error Resume Next
        Return Me.grilla(0, Me.grilla.CurrentRow.Index).Value
    End Function

    ''' <summary>
    ''' Reads the hidden prod_id_att column; returns 0 when there is no current row.
    ''' </summary>
    Public Function Retorno_ATT_ID() As Double
        On Error Resume Next
        Return Me.grilla(12, Me.grilla.CurrentRow.Index).Value
    End Function

    Private Sub Aplicar_Filtro()
        Try
            Dim Filtro As String = String.Empty
            Dim vFiltroBulto As String = ""

            If Me.tcodigo.Text <> "" Then

                ' Quotes are doubled because they delimit strings in the filter expression; the
                ' bulk code filter is ANDed onto whatever tbus matches.
                vFiltroBulto = " AND ([CodigosBultos] like '%" & Me.tcodigo.Text.Trim.Replace("'", "''") & "%')  "
            End If
            ' With cod_busq_sec = 1, Codigo, CodAlt and codigo_sku match any substring; otherwise
            ' they must equal the trimmed text. Proveedor, Marca and the description words always
            ' match by substring.
            If inicioCentral.cod_busq_sec = 1 Then
                Filtro = " ((([Codigo] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' ) OR ([CodAlt] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%'  )OR ([codigo_sku] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' ) OR ([Proveedor] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' ) OR ([Marca] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' )) OR ( " & Filtro_Desc() & " ) )   " & vFiltroBulto & ""
            Else
                Filtro = " ((([Codigo] = '" & Me.tbus.Text.Trim.Replace("'", "''") & "' ) OR ([CodAlt] = '" & Me.tbus.Text.Trim.Replace("'", "''") & "' )  OR ([codigo_sku] = '" & Me.tbus.Text.Trim.Replace("'", "''") & "' ) OR ([Proveedor] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' )OR ([Marca] like '%" & Me.tbus.Text.Trim.Replace("'", "''") & "%' )) OR ( " & Filtro_Desc() & " )) " & vFiltroBulto & ""
            End If
            bindingSource1.Filter = Filtro
            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Every space-separated word must appear in Descripcion, e.g. "tornillo 8mm" gives two LIKE
    ''' clauses joined by AND; two spaces in a row give an empty word whose '%%' matches any
    ''' description.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim vFiltro As String = ""
        Dim vp() As String = Split(Me.tbus.Text.Replace("'", "''"), " ")
        Dim vPa As String
        For Each vPa In vp
            If vFiltro = "" Then
                vFiltro = "  ([Descripcion] LIKE '%" & vPa & "%') "
            Else
                vFiltro = vFiltro & " AND ([Descripcion] LIKE '%" & vPa & "%') "
            End If
        Next
        Return vFiltro
    End Function

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then : Exit Sub : End If
        AbroProducto()
    End Sub

    Private Sub AbroProducto()
        Dim frm As New Productos_ABM
        frm.Show()

        frm.RecuperoDatosProducto(grilla(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        frm.Focus()
    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If grilla.RowCount = 0 Then : Exit Sub : End If
        Dim mCant As New Ventas_Cant_Man
        mCant.ShowDialog()
        ' A dialog that reports an error cancels the send, and no label is created.
        If mCant.vHuboError Then mCant.Dispose() : Exit Sub
        Dim vCantidad As Integer = mCant.RetornoCantidad
        mCant.Dispose()
        Dim vPrecio As Double = Recupero_PRECIO_PRODUCTO(Me.grilla(0, Me.grilla.CurrentRow.Index).Value)
        ' Code, description, looked-up price and quantity go to the label insert; the label form
        ' is then reloaded so it lists the new entry.
        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(1, Me.grilla.CurrentRow.Index).Value, vPrecio, vCantidad)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Hands code and prod_id_att to the open caller form without closing this one; unknown
    ''' vLlamado_por values do nothing.
    ''' </summary>
    Private Sub SeleccionarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then : Exit Sub : End If
        Select Case vLlamado_por
            Case "Compras"
                Proveedores_COMPRAS.Agrego_Un_Producto_A_Grilla_EXTERNO(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(12, Me.grilla.CurrentRow.Index).Value)
            Case "Ventas"
                VENTAS_ABM.BuscoProducto_EXTERNO(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(12, Me.grilla.CurrentRow.Index).Value)
            Case "Pedidos"
                Proveedores_PED.AgregoUnProductoEXTERNO(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(12, Me.grilla.CurrentRow.Index).Value)
            Case "Entregas"
                ENTREGAS_V2.BuscoProducto_EXTERNO(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(12, Me.grilla.CurrentRow.Index).Value)
        End Select
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then : Exit Sub : End If
        Dim vPrecio As Double = Recupero_PRECIO_PRODUCTO(Me.grilla(0, Me.grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(grilla(0, Me.grilla.CurrentRow.Index).Value, grilla(1, Me.grilla.CurrentRow.Index).Value, vPrecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Raw-material inclusion is part of the SQL WHERE, so the table must be reloaded rather than
    ''' filtered.
    ''' </summary>
    Private Sub cmatprim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmatprim.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        On Error Resume Next
        Dim vcant As Integer = 11
        ' Column 11 is mon_valor; when it isn't 1 the price is shown converted, e.g. Precio 10
        ' with mon_valor 950 shows "Pesos $9500" and "Cot $950".
        If Me.grilla(vcant, Me.grilla.CurrentRow.Index).Value <> 1 Then
            Me.lPrecioPesos.Text = "Pesos $" & (Me.grilla(vcant, Me.grilla.CurrentRow.Index).Value * Me.grilla(2, Me.grilla.CurrentRow.Index).Value).ToString
            Me.lCotizacion.Text = "Cot $" & Me.grilla(vcant, Me.grilla.CurrentRow.Index).Value.ToString
        Else
            Me.lPrecioPesos.Text = ""
            Me.lCotizacion.Text = ""
        End If
        ' Skipped while EjecutoConsulta is rebinding, when the current row may not belong to the
        ' new table yet.
        If vPuedoLeer Then
            CargarImagen()
        End If

    End Sub

    Private Sub CargarImagen()
        On Error Resume Next
        ' Uses the shared CONN connection; with On Error Resume Next, any failure here leaves the
        ' picture box as it was.
        Dim oCmd1 As New OdbcCommand("SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = " & vclass_login.VPS_ID & "  ", CONN)
        Dim vParamProd As New OdbcParameter()
        vParamProd.Value = CStr(Me.grilla(0, Me.grilla.CurrentRow.Index).Value)
        oCmd1.Parameters.Add(vParamProd)
        Dim reader As OdbcDataReader
        reader = oCmd1.ExecuteReader

        If reader.Read() Then
            If Not reader.IsDBNull(0) Then
                ' The first GetBytes call, with no buffer, returns the blob length, which sizes
                ' the array before the second call copies the bytes.
                Dim blob(reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1) As Byte
                reader.GetBytes(0, 0, blob, 0, blob.Length)
                Dim mstream As MemoryStream = New MemoryStream(blob)
                Me.pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                Me.pImagenTipo.Image = Image.FromStream(mstream)
            Else
                Me.pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                ' A NULL image and a product with no image row both show the same placeholder.
                Me.pImagenTipo.Image = My.Resources.imagen_no_disp
            End If
        Else
            '' Pongo Imagen que no esta disp
            Me.pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            Me.pImagenTipo.Image = My.Resources.imagen_no_disp

        End If
        reader.Close()
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    ''' <summary>
    ''' The positive-stock condition lives in the SQL WHERE, so changing it reloads the table.
    ''' </summary>
    Private Sub cstock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cstock.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub mConsultarSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mConsultarSucursal.Click
        If grilla.RowCount = 0 Then : Exit Sub : End If
        ' The product code is passed in before ShowDialog, so the branch data is ready when the
        ' dialog opens.
        PRODUCTOS_CONSULTA_SUCURSALES.RECUPERO_DATOS_PRODUCTO(Me.grilla(0, Me.grilla.CurrentRow.Index).Value)
        PRODUCTOS_CONSULTA_SUCURSALES.ShowDialog()
        PRODUCTOS_CONSULTA_SUCURSALES.Dispose()
    End Sub

    Private Sub tcodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles tcodigo.KeyDown
        If vLlamado_por = "Ventas" And e.KeyCode = Keys.D And e.Modifiers = Keys.Control Then
            AbroCantidadManual()
        End If
    End Sub

    Private Sub tcodigo_TextChanged(sender As Object, e As EventArgs) Handles tcodigo.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub MostrarUbicacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarUbicacionToolStripMenuItem.Click
        ' Any error, such as having no current row, jumps to sale and shows nothing.
        On Error GoTo sale
        MsgBox("UBICACION: " & Recupero_Ubicacion(grilla(0, Me.grilla.CurrentRow.Index).Value))
sale:
    End Sub
End Class

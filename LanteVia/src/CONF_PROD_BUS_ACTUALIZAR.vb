' Lists the current tenant's enabled, web-published products that moved within a date window,
' narrows the loaded rows as the user types, and passes the chosen product to other forms or label
' printing. Load sets vBandera, which EjecutoConsulta requires, and reads the last-update
' timestamp that seeds the date filter. EjecutoConsulta adds the WHERE text from Condiciones to
' its SQL and fills one DataTable, which both the grid and bindingSource1 use. Typing filters that
' table in memory through Aplicar_Filtro and Filtro_Desc, with no new query. Moving between rows
' shows the currency conversion and the product image.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Public Class CONF_PROD_BUS_ACTUALIZAR
    ''' <summary>
    ''' Carries the in-memory filter. It wraps the same DataTable the grid shows, so setting its
    ''' Filter narrows the grid rows too.
    ''' </summary>
    Dim bindingSource1 As New BindingSource()
    Dim AdaptadorDeDatos As New SqlClient.SqlDataAdapter()
    Dim vtitulo As String = "Busqueda de Productos"
    Dim unProducto As Productos_CLASS

    ''' <summary>
    ''' Set to False on load. Only a grid double-click or Enter sets it to True, just before the
    ''' form closes.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    ''' <summary>
    ''' Read by SeleccionarProductoToolStripMenuItem_Click. Only "Compras", "Ventas" and "Pedidos"
    ''' send the product anywhere; any other value does nothing.
    ''' </summary>
    Public vLlamado_por As String = ""

    ''' <summary>
    ''' Stays False while a query runs, or after one fails. SelectionChanged fires while the grid is
    ''' being rebound, so this holds off image loading until the rows are in place.
    ''' </summary>
    Dim vPuedoLeer As Boolean = False
    ''' <summary>
    ''' EjecutoConsulta returns at once until Load sets this to True.
    ''' </summary>
    Dim vBandera = False
    Dim vFechaUltAct As Date
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'FUNCIONES DEL FORMULARIO
    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'FORMULARIO---------------
        'ltitulo
        ltitulo.Text = vtitulo
        vseleccion = False

        vBandera = True

        ctipo.Text = "Todos"

        ActivoPermisos()

        vFechaUltAct = Fecha_Ultima_Actualizacion_CAD()
        lUltimaActualizacion.Text = "Ultima Actualizacion: " & vFechaUltAct.ToString

        ' The format and parse round trip drops fractions of a second before the value is given to
        ' the picker.
        fecha1.Value = CDate(Format(vFechaUltAct, "dd/MM/yyyy HH:mm:ss"))
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'MENU ITEMS----------------------------
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        EjecutoConsulta()
    End Sub

    Private Sub ActivoPermisos()
        AbrirProductoToolStripMenuItem.Enabled = False
        ' Level 3 users need the seg_prodopen_ven flag and level 2 users need seg_prodopen_enc.
        ' Level 1 always gets the menu; every other level leaves it disabled.
        If inicioCentral.seg_prodopen_ven = True And vclass_login.PermisosUsuario = 3 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If inicioCentral.seg_prodopen_enc = True And vclass_login.PermisosUsuario = 2 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If

        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
    End Sub


    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'EJECUTO LA CONSULTA
    Private Sub EjecutoConsulta()
        Dim vSelectSQL As String
        Dim dataadapter As OdbcDataAdapter
        Dim datatable As DataTable

        ' Guards against queries that fire before Load has finished.
        If vBandera = False Then Exit Sub

        Try
            vPuedoLeer = False
            ' The aliases matter beyond display. Aplicar_Filtro filters on Codigo, CodAlt,
            ' Proveedor and Descripcion, and the grid code uses column positions: 0 code, 1
            ' description, 2 price, 8 mon_valor, 9 prod_id_att.
            vSelectSQL = "SELECT prod_id as Codigo, prod_descrip as Descripcion, prod_pre1 as Precio, " & _
                   "fecha_ult_mov as FechaUltMov, " & _
                   "prod_stock_act as Stock, prov_razsoc as Proveedor," & _
                   "prod_cod_alternativo as CodAlt, " & _
                   "marca as Marca, mon_valor,prod_id_att " & _
                   " FROM view_productos  " & _
                   Condiciones() & _
                   " ORDER BY prod_descrip "

            dataadapter = New OdbcDataAdapter(vSelectSQL, CONN_STRING)
            If tbus.Text <> "" Then
                ' ODBC binds "?" markers by position and ignores the names. These two values must
                ' be added in the same order as the two markers in Condiciones, and under the same
                ' non-empty tbus test.
                dataadapter.SelectCommand.Parameters.AddWithValue("@descrip", "%" & tbus.Text & "%")
                dataadapter.SelectCommand.Parameters.AddWithValue("@prod_id", "%" & tbus.Text & "%")
            End If

            'Datatable
            datatable = New DataTable
            dataadapter.Fill(datatable)

            'BINDING SOURCE ---------------------------------------
            bindingSource1.DataSource = datatable

            'DATA GRID------------------------------------------------------
            grilla.DataSource = datatable

            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            'PARAMETROS
            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            vPuedoLeer = True
        Catch ex As Exception
            ' After a failure vPuedoLeer stays False, so row changes load no image.
            MessageBox.Show("Error al abrir la base de datos" & vbNewLine + ex.Message)
        End Try

    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'DEVUELVE MIS CONDICIONES--------------
    Private Function Condiciones() As String
        Dim cconsulta As String

        'TODAS LAS CONDICIONES--------------------------------
        cconsulta = " WHERE 1= 1 and prod_habilitado='SI'  AND vps_id= " & vclass_login.VPS_ID & " AND envio_web ='SI'   "


        'BUSCO
        If tbus.Text <> "" Then
            cconsulta = cconsulta + " and ((prod_descrip like ? ) or (prod_id like ? ))  "
        End If

        If ctipo.Text <> "Todos" _
        Then
            cconsulta = cconsulta + " and fecha_ult_mov > '" & Format(vFechaUltAct, "yyyy-MM-dd HH:mm:ss") & "'  "
        Else
            ' The time part of fecha2 is forced to 23:59:59, so every movement on the end day is
            ' included whatever time the picker holds.
            cconsulta = cconsulta + " and fecha_ult_mov >= '" & Format(fecha1.Value, "yyyy-MM-dd HH:mm:ss") & "'  and fecha_ult_mov <=  '" & Format(fecha2.Value, "yyyy-MM-dd 23:59:59") & "' "
        End If


        'RETORNO LA CONDICION--------------------
        Return cconsulta
    End Function
    ''' <summary>
    ''' Assumes at least ten columns in query order. The hidden columns (CodAlt, mon_valor,
    ''' prod_id_att) stay readable by index from code.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 110
        grilla.Columns(1).Width = 310
        grilla.Columns(2).Width = 60
        grilla.Columns(3).Width = 150
        grilla.Columns(4).Width = 55
        grilla.Columns(5).Width = 140
        grilla.Columns(6).Width = 50
        grilla.Columns(6).Visible = False
        grilla.Columns(7).Width = 120
        grilla.Columns(8).Visible = False
        grilla.Columns(9).Visible = False
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid column, hidden ones included, and every grid row as semicolon-separated
    ''' UTF-8 text in the temp folder, then opens the file with its associated program.
    ''' </summary>
    Private Sub Exportar()
        Dim n As Object
        Dim filadata As Object

        'CARGO CON DATOS LAS LINEAS -------
        Dim filas As Integer = grilla.Rows.Count
        Dim columnas As Integer = grilla.Columns.Count

        'ARMO CSV---------------------------
        Dim stringdata As Object
        Dim hora As String
        Dim archivotmp As String

        hora = Format(Now, "HHmmss").ToString()
        ' The name depends only on the time to the second, so two exports within the same second
        ' reuse one file.
        archivotmp = System.IO.Path.GetTempPath() & "\productos_" & hora & ".csv"

        ' File.OpenWrite does not truncate. Deleting first stops a shorter export from keeping the
        ' tail of a longer earlier one; Delete raises no error when the file is absent.
        System.IO.File.Delete(archivotmp)

        Dim fs As System.IO.Stream
        fs = System.IO.File.OpenWrite(archivotmp)

        'USO STREAM WRITER PARA GUARDAR EL ARCHIVO DE TEXTO CSV ------
        Dim objstream As New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)

        'RECORRO COLUMNAS PARA HACER LA PRIMER COLUMNA * -------------
        stringdata = ""
        For n = 0 To columnas - 1
            stringdata = stringdata & grilla.Columns.Item(n).Name & ";"
        Next n

        ' Drops the trailing separator, e.g. "Codigo;Descripcion;" becomes "Codigo;Descripcion".
        stringdata = Mid(stringdata, 1, stringdata.ToString().Length - 1)
        objstream.WriteLine(stringdata)

        ' In Visual Basic, concatenating onto Nothing acts like concatenating onto "", so each row
        ' starts empty.
        stringdata = Nothing

        For filadata = 0 To filas - 1
            For n = 0 To columnas - 1
                stringdata = stringdata & CampoCsv(grilla.Item(n, filadata).Value) & ";"
            Next n

            stringdata = Mid(stringdata, 1, stringdata.ToString().Length - 1)
            objstream.WriteLine(stringdata)

            stringdata = Nothing
        Next filadata

        objstream.Close()

        Try
            System.Diagnostics.Process.Start(archivotmp)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' An apostrophe becomes an acute accent as it is typed.
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            ' Enter moves focus to the next control instead of being typed into the box.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'EVENTOS DEL TEXT BOX
    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        ' Each keystroke re-filters the loaded rows without going back to the database.
        Aplicar_Filtro()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'EVENTOS DE LA GRILLA
    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        vseleccion = True
        ' The returned code is not used here; the caller can read it through the public
        ' RetornoProducto after vseleccion is set.
        RetornoProducto()
        Me.Close()
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
            RetornoProducto()
            ' Keeps the grid from also moving to the next row on Enter before the form closes.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Function RetornoProducto() As String
        ' If there is no current row, the error is skipped and the function returns Nothing.
        On Error Resume Next
        Return grilla.Item(0, grilla.CurrentRow.Index).Value
    End Function

    Function Retorno_ATT_ID() As Double
        On Error Resume Next
        ' Column 9 is prod_id_att. With no current row this returns 0.
        Return grilla.Item(9, grilla.CurrentRow.Index).Value
    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'APLICO EL FILTRO
    Private Sub Aplicar_Filtro()
        Dim vfiltro As String

        Try
            'ARMO LA CONDICION PARA BUSCAR
            vfiltro = String.Empty

            ' When cod_busq_sec is 1, typing "12" matches any code or alternative code containing
            ' "12". Otherwise it must equal "12" exactly. The supplier always matches by
            ' substring, and the description test is added with OR.
            If inicioCentral.cod_busq_sec = 1 Then
                ' Doubling single quotes keeps typed text inside the filter's string literals.
                vfiltro = " (([Codigo] like '%" & tbus.Text.Trim.Replace("'", "''") & "%' ) OR ([CodAlt] like '%" & tbus.Text.Trim.Replace("'", "''") & "%' ) OR ([Proveedor] like '%" & tbus.Text.Trim.Replace("'", "''") & "%' )) OR ( " & Filtro_Desc() & " )"
            Else
                vfiltro = " (([Codigo] = '" & tbus.Text.Trim.Replace("'", "''") & "' ) OR ([CodAlt] = '" & tbus.Text.Trim.Replace("'", "''") & "' ) OR ([Proveedor] like '%" & tbus.Text.Trim.Replace("'", "''") & "%' )) OR ( " & Filtro_Desc() & " )"
            End If

            'APLICO EL FILTRO
            bindingSource1.Filter = vfiltro

            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            'PARAMETROS
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString

            '----------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' Shows the filter expression error and leaves the previous filter in place.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each space-separated word must appear somewhere in the description. "tornillo 8mm" builds
    ''' two LIKE clauses joined by AND, which match in either order.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim vfiltro As String = ""
        Dim arDescrip As Array
        Dim vdescrip As String
        Dim result As String

        ' An empty box, or two spaces together, produces an empty word whose LIKE '%%' matches
        ' every non-null description. So clearing tbus shows all rows again.
        arDescrip = Split(tbus.Text.Replace("'", "''"), " ")

        For Each vdescrip In arDescrip
            If vfiltro = "" Then
                vfiltro = "  ([Descripcion] LIKE '%" & vdescrip & "%') "
            Else
                vfiltro = vfiltro & " AND ([Descripcion] LIKE '%" & vdescrip & "%') "
            End If
        Next

        result = vfiltro

        Return result
    End Function

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    Private Sub AbroProducto()
        Dim vOBJ As New Productos_ABM
        vOBJ.Show()
        ' The form is shown before it loads the product, using the selected code and the current
        ' tenant id.
        vOBJ.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        vOBJ.Focus()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'ENVIAR A ETIQUETAS CON CANTIDAD
    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim vImp As Integer
        Dim pDialog As New Ventas_Cant_Man
        pDialog.ShowDialog()
        ' If the quantity dialog reports an error, nothing is sent.
        If pDialog.vHuboError Then pDialog.Dispose() : Exit Sub
        vImp = pDialog.RetornoCantidad
        pDialog.Dispose()

        ' The price is looked up again by code rather than read from the grid's Precio column.
        Dim vprecio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, vprecio, vImp)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        ' Refreshes the label management form so the new entry appears there.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'ENVIAR AL COMPROBANTE
    Private Sub SeleccionarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarProductoToolStripMenuItem.Click
        If grilla.CurrentRow Is Nothing Then Exit Sub
        Select Case vLlamado_por
            Case "Compras"
                ' Each target receives the product code and its prod_id_att value from column 9.
                Proveedores_COMPRAS.Agrego_Un_Producto_A_Grilla_EXTERNO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(9, grilla.CurrentRow.Index).Value)
            Case "Ventas"
                VENTAS_ABM.BuscoProducto_EXTERNO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(9, grilla.CurrentRow.Index).Value)
            Case "Pedidos"
                Proveedores_PED.AgregoUnProductoEXTERNO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(9, grilla.CurrentRow.Index).Value)
        End Select
    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim vprecio As Double = Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, vprecio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub


    Private Sub cmatprim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmatprim.CheckedChanged
        ' Rebuilds the rows from the database.
        EjecutoConsulta()
    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        ' Errors from a missing current row or a non-numeric cell are skipped, leaving the labels
        ' as they were.
        On Error Resume Next
        ' Column 8 is mon_valor, the currency rate. A rate of 1 clears the labels. With price 10
        ' and rate 350, the label shows "Pesos $3500".
        Dim vcoef As Integer = 8

        If grilla.Item(vcoef, grilla.CurrentRow.Index).Value <> 1 Then
            lPrecioPesos.Text = "Pesos $" & (grilla.Item(vcoef, grilla.CurrentRow.Index).Value * grilla.Item(2, grilla.CurrentRow.Index).Value).ToString
            lCotizacion.Text = "Cot $" & grilla.Item(vcoef, grilla.CurrentRow.Index).Value.ToString
        Else
            lPrecioPesos.Text = ""
            lCotizacion.Text = ""
        End If

        '-------------------------------------------------------------------------------------------------------------------------------------------------------
        'CARGO LA IMAGEN
        If vPuedoLeer = True Then CargarImagen()

    End Sub

    Private Sub CargarImagen()
        On Error Resume Next
        ' Uses the shared CONN connection, which must already be open. The product code is bound
        ' to the "?" marker.
        Dim sqlCmd As System.Data.Odbc.OdbcCommand = New System.Data.Odbc.OdbcCommand("SELECT imagen FROM productos_imagen where prod_id= ? AND vps_id = " & vclass_login.VPS_ID & "  ", CONN)
        sqlCmd.Parameters.Add(New System.Data.Odbc.OdbcParameter("@prod_id", CStr(grilla.Item(0, grilla.CurrentRow.Index).Value)))
        Dim sqlReader As System.Data.Odbc.OdbcDataReader
        Dim arrImg() As Byte
        Dim mStream As IO.MemoryStream


        sqlReader = sqlCmd.ExecuteReader()
        If sqlReader.Read() Then
            If Not sqlReader.IsDBNull(0) Then
                ' GetBytes with a Nothing buffer returns the stored length, so the array is sized
                ' exactly before the second call copies the bytes.
                ReDim arrImg(sqlReader.GetBytes(0, 0, Nothing, 0, Int32.MaxValue) - 1)
                sqlReader.GetBytes(0, 0, arrImg, 0, arrImg.Length)


                mStream = New IO.MemoryStream(arrImg)
                pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                pImagenTipo.Image = Image.FromStream(mStream)

            Else
                ' Used both when the image is DBNull and when the product has no image row.
                pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                pImagenTipo.Image = My.Resources.imagen_no_disp
            End If
        Else
            pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            pImagenTipo.Image = My.Resources.imagen_no_disp
        End If

        ' Under On Error Resume Next, if ExecuteReader fails, the later steps also fail silently
        ' and the picture keeps its previous image.
        sqlReader.Close()
    End Sub

End Class

' A search window for rental products. On load it runs one ODBC query against view_productos,
' limited to the current vps_id, enabled, for-sale and rental items, and optionally to positive
' stock, and binds the result to the grid. Typing a description or code then narrows the loaded
' rows in memory through the filter of bindingSource1, with no new query; the stock and
' raw-material checkboxes re-run the query. Choosing a row sets vseleccion and closes the window,
' and the caller reads the chosen code through RetornoProducto and the attribute id through
' Retorno_ATT_ID. Moving the selection shows a converted price and loads the product image.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes.SqlXml
Imports System.IO.Path
Imports System.Text : Imports System.IO

Imports System.Data.Odbc
Public Class Productos_ALQ_BUS_OBJ
    ''' <summary>
    ''' Wraps the DataTable from the last query; Aplicar_Filtro narrows the rows by setting its
    ''' Filter.
    ''' </summary>
    Dim bindingSource1 As New BindingSource
    Dim AdaptadorDeDatos As New SqlDataAdapter
    Dim vtitulo As String = "Busqueda de Productos para Alquiler"
    Dim unProducto As Productos_CLASS
    ''' <summary>
    ''' True only when a row was chosen (double click, Enter or the select menu); Load resets it to
    ''' False, so the caller can tell a choice from a plain close.
    ''' </summary>
    Public vseleccion As Boolean
    Public vlimite As String = ""
    Public vLlamado_por As String = ""
    ''' <summary>
    ''' False while a query is loading, so the SelectionChanged events raised by rebinding the grid
    ''' do not load images; it is set True only after a successful load.
    ''' </summary>
    Dim vPuedoLeer As Boolean = False
    ''' <summary>
    ''' Stays False until Load has set cstock, so the CheckedChanged raised by that assignment runs
    ''' no query; Load then runs the first query itself.
    ''' </summary>
    Dim vBandera = False


    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The raw-material checkbox is shown only when sys_prod is 1; toggling it re-runs the
        ' query.
        cmatprim.Visible = IIf(inicioCentral.sys_prod = 1, True, False)
        If inicioCentral.ven_bus_stock_posit = 1 Then
            cstock.Checked = True
        Else
            cstock.Checked = False
        End If

        ltitulo.Text = vtitulo
        vseleccion = False
        vBandera = True
        EjecutoConsulta()
        ActivoPermisos()
    End Sub
    ''' <summary>
    ''' The Open Product menu is always enabled for permission level 1, for level 2 only when
    ''' seg_prodopen_enc is set, and for level 3 only when seg_prodopen_ven is set; otherwise it
    ''' stays disabled.
    ''' </summary>
    Private Sub ActivoPermisos()
        AbrirProductoToolStripMenuItem.Enabled = False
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
    Private Sub EjecutoConsulta()
        '*** No se ejecuta por primera vez no ejecuto consulta
        If vBandera = False Then Exit Sub

        Try
            vPuedoLeer = False
            ' Other code reads cells by position, so this column order matters: 0 is the code, 1
            ' the description, 2 the first price, 11 mon_valor and 12 prod_id_att.
            Dim CadenaBusqueda As String = "SELECT prod_id as Codigo, prod_descrip as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock, prov_razsoc as Proveedor,prod_cod_alternativo as CodAlt, marca as Marca, mon_valor,prod_id_att, codigo_sku, prod_ubicacion as Ubicacion, prod_estado as Estado " & _
            " FROM view_productos v   " & Condiciones() & " ORDER BY prod_descrip "
            Dim Adaptador As New OdbcDataAdapter(CadenaBusqueda, CONN_STRING)
            Dim Datos As DataTable = New DataTable
            Adaptador.Fill(Datos)
            bindingSource1.DataSource = Datos
            grilla.DataSource = Datos
            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
            vPuedoLeer = True
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Function Condiciones() As String
        ' WHERE 1=1 lets every optional clause start with AND; with stock checked the tail becomes
        ' "AND prod_alquiler=1 and (prod_stock_act >0)".
        Dim sql As String = " WHERE 1= 1 and prod_habilitado='SI'  AND vps_id= " & vclass_login.VPS_ID & "   AND hab_venta ='SI' AND prod_alquiler=1  "

        If cstock.Checked Then
            sql = sql & " and (prod_stock_act >0 ) "
        End If
        Return sql
    End Function
    ''' <summary>
    ''' The indexes 0 to 15 must match the SELECT order. Fewer columns throw here, and the error is
    ''' reported by the Try in EjecutoConsulta.
    ''' </summary>
    Private Sub TamanioColumnas()
        grilla.Columns(0).Width = 100
        grilla.Columns(1).Width = 300
        grilla.Columns(2).Width = 60
        grilla.Columns(3).Width = 60
        grilla.Columns(4).Width = 60
        grilla.Columns(5).Width = 60
        grilla.Columns(6).Width = 60
        grilla.Columns(7).Width = 50
        grilla.Columns(8).Width = 120
        grilla.Columns(9).Width = 50
        grilla.Columns(9).Visible = False
        grilla.Columns(10).Width = 100
        grilla.Columns(11).Visible = False
        grilla.Columns(12).Visible = False
        grilla.Columns(13).Width = 120
        grilla.Columns(13).Visible = False
        grilla.Columns(14).Width = 120
        grilla.Columns(14).Visible = True
        grilla.Columns(15).Width = 120
        grilla.Columns(15).Visible = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub



    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()

    End Sub

    ''' <summary>
    ''' Writes every grid column, hidden ones included, to a semicolon-separated UTF-8 file in the
    ''' temp folder: a header of column names, then one line per row. The file is then opened with
    ''' the program Windows associates with .csv.
    ''' </summary>
    Private Sub Exportar()
        Dim sFilas, sColumnas
        Dim Reporte As Object
        Dim sArchivo As String
        Dim fi As Integer
        Dim fc As Integer
        fi = grilla.Rows.Count
        fc = grilla.Columns.Count
        Dim escribir As IO.Stream
        Dim reader As IO.StreamWriter
        Dim hora As String = Format(Now, "HHmmss").ToString
        ' The name only carries HHmmss, so an export in the same second reuses the file; it is
        ' deleted first because OpenWrite does not truncate an existing file.
        sArchivo = System.IO.Path.GetTempPath() & "\productos_" & hora & ".csv"
        System.IO.File.Delete(sArchivo)
        escribir = IO.File.OpenWrite(sArchivo)

        reader = New System.IO.StreamWriter(escribir, Encoding.UTF8)
        Reporte = ""
        For sColumnas = 0 To fc - 1
            Reporte = Reporte & grilla.Columns(sColumnas).Name & ";"
        Next
        ' Drops the trailing semicolon left by the loop.
        Reporte = Mid(Reporte, 1, Reporte.ToString.Length - 1)
        'Escribir la fila
        reader.WriteLine(Reporte)
        Reporte = Nothing

        For sFilas = 0 To fi - 1

            For sColumnas = 0 To fc - 1
                ' The grid indexer takes the column first and the row second.
                Reporte = Reporte & CampoCsv(grilla(sColumnas, sFilas).Value) & ";"
            Next
            Reporte = Mid(Reporte, 1, Reporte.ToString.Length - 1)
            'Escribir la fila
            reader.WriteLine(Reporte)
            Reporte = Nothing
        Next
        ' Closing the writer flushes the data before the file is handed to the shell.
        reader.Close()
        Try
            Process.Start(sArchivo)
        Catch excepcion As Exception
            MsgBox(excepcion.Message, vbCritical, excepcion.Source)
        End Try
    End Sub
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        ' Typed apostrophes become ´, while pasted text relies on the quote doubling in the filter
        ' code.
        If e.KeyChar = "'" Then e.KeyChar = "´"

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = 1
            Me.Close()
        End If
        ' Enter moves focus to the next control by simulating Tab.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = 1
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' The value is discarded here; the caller calls RetornoProducto again after the close, so
        ' it gets whatever row is current.
        vseleccion = True
        RetornoProducto()
        ' The grid is still inside its own event: the window closes once that event has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub grilla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            vseleccion = True
            RetornoProducto()
            ' Setting SuppressKeyPress also marks the key handled, so no KeyPress follows the
            ' Enter.
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = 1
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' vseleccion stays False on this path.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returns column 0 (the code) of the current row; with no current row the error is swallowed
    ''' and the result is Nothing.
    ''' </summary>
    Public Function RetornoProducto() As String
        On Error Resume Next
        RetornoProducto = grilla(0, grilla.CurrentRow.Index).Value
    End Function
    ''' <summary>
    ''' Returns column 12 (prod_id_att); any error, such as no current row or a null cell, leaves
    ''' the Double at 0.
    ''' </summary>
    Public Function Retorno_ATT_ID() As Double
        On Error Resume Next
        Retorno_ATT_ID = grilla(12, grilla.CurrentRow.Index).Value
    End Function
    ''' <summary>
    ''' Builds a DataView filter expression, not SQL. For example tbus "tabla pino" and tcodigo "A1"
    ''' give ([Descripcion] LIKE '%tabla%') AND ([Descripcion] LIKE '%pino%') AND ([Codigo] = 'A1').
    ''' Both cod_busq_sec branches produce the same conditions and differ only in parentheses.
    ''' </summary>
    Private Sub Aplicar_Filtro()
        Try
            Dim Nbus = String.Empty
            Dim buscoCodigo As String = ""

            ' Only the code is trimmed, and single quotes are doubled to stay inside the filter
            ' literal.
            If tcodigo.Text <> "" Then buscoCodigo = " AND ([Codigo] = '" & tcodigo.Text.Trim.Replace("'", "''") & "')  "
            If inicioCentral.cod_busq_sec = 1 Then
                ' Estandar
                Nbus = " (( " & Filtro_Desc() & " ) )   " & buscoCodigo

            Else
                Nbus = "  ( " & Filtro_Desc() & " ) " & buscoCodigo
            End If
            bindingSource1.Filter = Nbus
            lcant.Text = "Cantidad en Seleccion: " & grilla.Rows.Count.ToString
        Catch ex As Exception
            MsgBox(ex.Message.ToString, vbCritical)
        End Try
    End Sub
    ''' <summary>
    ''' Splits on single spaces and joins one LIKE clause per word with AND. An empty box, or two
    ''' spaces in a row, yields a LIKE '%%' clause, which places no limit on the description.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim buscoDesc As String = ""
        Dim Cadena As String() = Split(tbus.Text, " ")
        For Each X As String In Cadena
            If buscoDesc = "" Then
                buscoDesc = "  ([Descripcion] LIKE '%" & X.Replace("'", "''") & "%') "
            Else
                buscoDesc = buscoDesc & " AND ([Descripcion] LIKE '%" & X.Replace("'", "''") & "%') "
            End If
        Next
        Return buscoDesc

    End Function

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        ' The guard is needed because AbroProducto reads CurrentRow.
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub

    ''' <summary>
    ''' Opens the product editor without a modal loop, then loads the current row's product by code
    ''' and vps_id.
    ''' </summary>
    Private Sub AbroProducto()
        Dim frm As New Productos_ABM
        frm.Show()
        frm.RecuperoDatosProducto(grilla(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Asks for a quantity in a dialog and stops if that dialog reports an error. Otherwise it
    ''' fetches the price for the current code, sends the code, description, price and quantity as a
    ''' label, and refreshes the label manager's list.
    ''' </summary>
    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        Dim vcant As Integer
        If grilla.RowCount = 0 Then Exit Sub
        Dim frm = New Ventas_Cant_Man()
        frm.ShowDialog()
        If frm.vHuboError Then frm.Dispose() : Exit Sub
        vcant = frm.RetornoCantidad()
        frm.Dispose()

        Dim vprecio As Double
        vprecio = Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)

        INSERTO_ETIQUETA_PRODUCTO_CANT(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, vprecio, vcant)
        MsgBox("Producto enviado", vbOKOnly + vbInformation, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Same choice as a double click, but it closes directly.
    ''' </summary>
    Private Sub SeleccionarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarProductoToolStripMenuItem.Click
        vseleccion = True
        RetornoProducto()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as the quantity version, minus the dialog and the quantity.
    ''' </summary>
    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim vprecio As Double
        vprecio = Recupero_PRECIO_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(grilla(0, grilla.CurrentRow.Index).Value, grilla(1, grilla.CurrentRow.Index).Value, vprecio)
        MsgBox("Producto enviado", vbOKOnly + vbInformation, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub cmatprim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmatprim.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub grilla_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        On Error Resume Next
        ' Column 11 is mon_valor. When it is not 1, the price in column 2 is multiplied by it: a
        ' rate of 350 and a price of 10 show "Pesos $3500" and "Cot $350".
        Dim vcot As Integer = 11
        If grilla(vcot, grilla.CurrentRow.Index).Value <> 1 Then
            lPrecioPesos.Text = "Pesos $" & (grilla(vcot, grilla.CurrentRow.Index).Value * grilla(2, grilla.CurrentRow.Index).Value).ToString
            lCotizacion.Text = "Cot $" & (grilla(vcot, grilla.CurrentRow.Index).Value.ToString)
        Else
            lPrecioPesos.Text = ""
            lCotizacion.Text = ""
        End If
        ' Images load only after a completed query.
        If vPuedoLeer = True Then CargarImagen()
    End Sub
    ''' <summary>
    ''' Uses the shared CONN connection. The ODBC "?" marker is bound by position, so the parameter
    ''' name carries no meaning. A null image or a missing row shows the placeholder image. Errors
    ''' are swallowed, so corrupt image data leaves the picture that was shown before.
    ''' </summary>
    Private Sub CargarImagen()
        On Error Resume Next
        Dim cm As New System.Data.Odbc.OdbcCommand("SELECT imagen FROM productos_imagen where prod_id=? AND vps_id = " & vclass_login.VPS_ID & "  ", CONN)
        cm.Parameters.Add(New System.Data.Odbc.OdbcParameter("@prod_id", Convert.ToString(grilla(0, grilla.CurrentRow.Index).Value)))

        Dim reader As System.Data.Odbc.OdbcDataReader = cm.ExecuteReader()
        If reader.Read Then
            If Not reader.IsDBNull(0) Then

                ' A first GetBytes call with no buffer returns the total length, which sizes the
                ' array before the real read.
                Dim blob(reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1) As Byte
                reader.GetBytes(0, 0, blob, 0, blob.Length)

                ' Create memory stream and write blob to it.
                Dim ms As New System.IO.MemoryStream(blob)
                pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                pImagenTipo.Image = System.Drawing.Image.FromStream(ms)
            Else
                pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                pImagenTipo.Image = My.Resources.imagen_no_disp


            End If
        Else
            pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            pImagenTipo.Image = My.Resources.imagen_no_disp
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' A change in stock filtering needs a new query, because Condiciones builds that clause into
    ''' the SQL.
    ''' </summary>
    Private Sub cstock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cstock.CheckedChanged
        EjecutoConsulta()
    End Sub

    Private Sub tcodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcodigo.TextChanged
        ' A code change only re-filters the rows already loaded.
        Aplicar_Filtro()
    End Sub
End Class

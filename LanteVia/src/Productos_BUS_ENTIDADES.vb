' Runs a product lookup window. On load it fills the depot combo, runs one ODBC query against
' view_productos into a DataTable bound to the grid, and sizes the grid columns by position.
' Typing in the code and description boxes only re-filters the loaded table through
' bindingSource1. Changing the depot or the stock checkbox, or pressing refresh, runs the database
' query again. The selected row drives the currency labels and an image lookup, and it is the
' source for opening the product, exporting to CSV and sending labels, each gated by the user's
' permission level.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

''' <summary>
''' The grid columns are handled by index throughout, so the column order of the SELECT in
''' EjecutoConsulta (0 Codigo through 11 mon_valor) must stay in step with TamanioColumnas,
''' grilla_SelectionChanged and the label and open actions.
''' </summary>
Public Class Productos_BUS_ENTIDADES

    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()
    Dim vtitulo As String = "BUSQUEDA GENERAL DE PRODUCTOS"
    ''' <summary>
    ''' False while the grid is being rebound, so the SelectionChanged events raised by that rebind
    ''' skip the image query for rows that are only passing through.
    ''' </summary>
    Dim vPuedoLeer As Boolean = False
    ''' <summary>
    ''' Guard for EjecutoConsulta: any handler that calls it before Load sets this to True does
    ''' nothing.
    ''' </summary>
    Dim vBandera = False

    Private Sub Proveedores_BUS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'COLOCO LOGO CLIENTE PARTICULAR
        Dim vper As String
        vper = ""
        Select Case vper
            Case "SELVIVO"
                Me.PictureBox1.Image = My.Resources.logo_rentero
            Case "VALVITO"
                Me.PictureBox1.Image = My.Resources.logo_renvavik5
            Case "GESTION"
                Me.PictureBox1.Image = My.Resources.logo_gestion
            Case "LANRERIX"
                Me.PictureBox1.Image = My.Resources.logo_lanrerix2
            Case "DALRITOR"
                Me.PictureBox1.Image = My.Resources.logo_dalritor_300x100

            Case Else
                Me.PictureBox1.Image = My.Resources.logo_mini_scc
        End Select

        ' Must be set before the combo is filled and the first query runs, otherwise
        ' EjecutoConsulta returns at once.
        vBandera = True
        Me.ltitulo.Text = vtitulo
        'CARGO COMBO DEPOSITOS
        LIBRERIAS.LlenoCombo_VPS(Me.cdep)
        Me.cdep.Text = ""
        'EJECUTO CONSULTA
        EjecutoConsulta()

        Permisos()
    End Sub

    ''' <summary>
    ''' Starts with all three menu items disabled and enables them by role. Role 1 gets everything.
    ''' Roles 3 and 2 may only open a product, and only when their matching inicioCentral flag is
    ''' set. Any other role keeps all three disabled.
    ''' </summary>
    Private Sub Permisos()
        AbrirProductoToolStripMenuItem.Enabled = False
        EnviarAEtiquetasToolStripMenuItem.Enabled = False
        EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = False

        If inicioCentral.seg_prodopen_ven And vclass_login.PermisosUsuario = 3 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If inicioCentral.seg_prodopen_enc And vclass_login.PermisosUsuario = 2 Then
            AbrirProductoToolStripMenuItem.Enabled = True
        End If
        If vclass_login.PermisosUsuario = 1 Then
            AbrirProductoToolStripMenuItem.Enabled = True
            EnviarAEtiquetasToolStripMenuItem.Enabled = True
            EnviarAEtiquetasCantidadToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole result set from the database. bindingSource1 and the grid share the same
    ''' table, so the text filter from Aplicar_Filtro acts on the rows the grid shows.
    ''' </summary>
    Private Sub EjecutoConsulta()
        If vBandera = False Then
            Exit Sub
        End If

        Try
            vPuedoLeer = False

            ' Condiciones fills this list as it writes each "?" into the WHERE text. ODBC binds
            ' parameters by position, so the list order must match the placeholder order.
            Dim parametros As New List(Of OdbcParameter)
            Dim vsql As String
            vsql = "SELECT prod_id as Codigo, replace(prod_descrip,';','') as Descripcion, prod_pre1 as Precio, prod_pre2 as Precio2, prod_pre3 as Precio3, prod_pre4 as Precio4, prod_pre5 as Precio5, prod_stock_act as Stock, vps_descrip as Deposito, prod_cod_alternativo as CodAlt,  marca ,mon_valor " & _
            " FROM view_productos  " & Condiciones(parametros) & " ORDER BY prod_descrip "

            Dim adapter As OdbcDataAdapter = New OdbcDataAdapter(vsql, class_ConexionODBC.CONN_STRING)
            adapter.SelectCommand.Parameters.AddRange(parametros.ToArray())
            Dim dtable As DataTable = New DataTable()
            adapter.Fill(dtable)

            bindingSource1.DataSource = dtable
            grilla.DataSource = dtable

            'CARGO TAMAÑO COLUMNAS
            TamanioColumnas()

            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString
            vPuedoLeer = True

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones(ByVal parametros As List(Of OdbcParameter)) As String
        Dim vretorno As String

        vretorno = " WHERE 1= 1    "
        vretorno = vretorno & " and (prod_descrip like ? ) and (prod_id like ? )  "
        parametros.Add(New OdbcParameter("prod_descrip", "%"))
        parametros.Add(New OdbcParameter("prod_id", "%"))

        If Not (Me.cdep.Text = "Todos") And Not (Me.cdep.Text = "") Then
            vretorno = vretorno & " and (vps_descrip = ? ) "
            parametros.Add(New OdbcParameter("vps_descrip", Me.cdep.Text))
        End If

        If cSoloStock.Checked = True Then vretorno = vretorno & " AND prod_stock_act > 0 "

        Return vretorno
    End Function

    ''' <summary>
    ''' Columns 2 to 6 take their headers from the configured price-list names in inicioCentral.
    ''' Column 9 (CodAlt) and column 11 (mon_valor) are hidden but still present: Aplicar_Filtro
    ''' filters on CodAlt, and grilla_SelectionChanged reads mon_valor.
    ''' </summary>
    Private Sub TamanioColumnas()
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

        grilla.Columns(7).Width = 55
        grilla.Columns(8).Width = 150

        grilla.Columns(9).Width = 70
        grilla.Columns(9).Visible = False

        grilla.Columns(10).Width = 90
        grilla.Columns(11).Visible = False


        'controles de seguridad
        If inicioCentral.seg_vis_stock_ven = False And vclass_login.PermisosUsuario = 3 Then
            Me.grilla.Columns(7).Visible = False
        End If
        If inicioCentral.seg_vis_stock_enc = False And vclass_login.PermisosUsuario = 2 Then
            Me.grilla.Columns(7).Visible = False
        End If


    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'genero busqueda de productos avanzada 
        EjecutoConsulta()

    End Sub

    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    ''' <summary>
    ''' Writes every grid row and every column, hidden ones included, as semicolon-separated UTF-8
    ''' text. It then hands the file to the shell, which opens it with whatever program is
    ''' associated with .csv.
    ''' </summary>
    Private Sub Exportar()

        Dim vnom As String

        Dim i, j As Object
        Dim FilaInicialActiva As Integer = Me.grilla.Rows.Count
        Dim CantDeColumnas As Integer = Me.grilla.Columns.Count
        If CantDeColumnas = 0 Then Exit Sub
        Dim strSql As Object


        Dim fecha As String
        ' The HHmmss stamp keeps repeated exports in the same day from colliding. An export at the
        ' same second of a later day reuses the name, which is why any existing file is deleted
        ' first.
        fecha = Format(Now, "HHmmss").ToString
        vnom = System.IO.Path.GetTempPath() & "\productos_ent_" & fecha & ".csv"

        System.IO.File.Delete(vnom)
        Dim OSt As IO.Stream = System.IO.File.OpenWrite(vnom)
        Dim OSTR As New IO.StreamWriter(OSt, System.Text.Encoding.UTF8)
        strSql = ""

        'EXPORTO CABECERAS
        For j = 0 To CantDeColumnas - 1
            ' Headers are the grid column names, which come from the SQL aliases such as Codigo,
            ' Descripcion and Precio, not from the renamed header texts.
            strSql = strSql & Me.grilla.Columns.Item(j).Name & ";"
        Next
        ' Drops the trailing ";" left by the loop, so "A;B;" becomes "A;B".
        strSql = Mid(strSql, 1, strSql.ToString.Length - 1 * 1)
        OSTR.WriteLine(strSql)
        ' Resetting to Nothing works because VB string concatenation treats Nothing as empty, so
        ' the next row starts clean.
        strSql = Nothing

        For i = 0 To FilaInicialActiva - 1
            'EXPORTO LINEAS
            For j = 0 To CantDeColumnas - 1
                strSql = strSql & CampoCsv(Me.grilla.Item(j, i).Value) & ";"
            Next
            strSql = Mid(strSql, 1, strSql.ToString.Length - 1 * 1)
            OSTR.WriteLine(strSql)
            strSql = Nothing
        Next

        OSTR.Close()

        Try
            Diagnostics.Process.Start(vnom) ' Abre el archivo de Excel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a typed apostrophe into an acute accent so it never reaches the filter text. Escape
    ''' closes the form and Enter moves focus to the grid. tcod and cdep repeat this behaviour.
    ''' </summary>
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(Keys.Return) Then e.Handled = True : Me.grilla.Focus()

    End Sub

    Private Sub tbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbus.TextChanged
        Aplicar_Filtro()

    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' Double-click is also closed to role 5. AbroProducto itself turns away roles 2 and 3 without their open flag.
        If vclass_login.PermisosUsuario = 5 Then Exit Sub

        AbroProducto()

    End Sub

    Private Sub grilla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            If vclass_login.PermisosUsuario <> 5 Then AbroProducto()
            e.SuppressKeyPress = True
        End If
    End Sub


    ''' <summary>
    ''' Roles 3 and 2 are turned away unless their open flag is set. The product editor then loads
    ''' the code from column 0 of the current row for the logged-in VPS_ID.
    ''' </summary>
    Private Sub AbroProducto()
        If (vclass_login.PermisosUsuario = 3 And Not inicioCentral.seg_prodopen_ven) Or (vclass_login.PermisosUsuario = 2 And Not inicioCentral.seg_prodopen_enc) Then
            Exit Sub
        End If

        If grilla.Rows.Count = 0 Then Exit Sub

        Dim objFormul As New Productos_ABM
        objFormul.Show()
        objFormul.RecuperoDatosProducto(grilla.Item(0, grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        objFormul.Focus()
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()

    End Sub

    ''' <summary>
    ''' Close followed by Dispose releases the form at once rather than leaving it to the close
    ''' path.
    ''' </summary>
    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub grilla_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grilla.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the product editor without loading any product.
    ''' </summary>
    Private Sub menuNuevo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Dim objFormul As New Productos_ABM
        objFormul.Show()
        objFormul.Focus()


    End Sub

    Private Sub tcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcod.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(Keys.Return) Then e.Handled = True : Me.grilla.Focus()

    End Sub

    Private Sub tcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcod.TextChanged
        Aplicar_Filtro()
    End Sub
    Private Sub cprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cdep.KeyPress
        If e.KeyChar = "'" Then e.KeyChar = "´"
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True : Me.Close()
        If e.KeyChar = Chr(Keys.Return) Then e.Handled = True : Me.grilla.Focus()
    End Sub

    Private Sub cDEP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdep.SelectedIndexChanged
        EjecutoConsulta()
    End Sub

    Private Sub cSoloStock_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cSoloStock.CheckStateChanged
        EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' Builds a DataView row-filter expression and applies it to the loaded table with no database
    ''' round trip. For example, code "12" and description "mesa roja" in mode 1 give ((Codigo like
    ''' '%12%') OR (CodAlt like '%12%')) AND (Descripcion LIKE '%mesa%') AND (Descripcion LIKE
    ''' '%roja%'). Apostrophes are doubled so they stay inside the quoted literal.
    ''' </summary>
    Private Sub Aplicar_Filtro()
        Try
            Dim sFiltro As String = String.Empty

            ' Mode 1 matches a substring of Codigo or CodAlt, so "12" finds "A123". Any other
            ' value requires the whole code to match, unless the code box is empty.
            If inicioCentral.cod_busq_sec = 1 Or Me.tcod.Text.Trim = "" Then 'busqueda por substring
                sFiltro = " (([Codigo] like '%" & Me.tcod.Text.Trim.Replace("'", "''") & "%' ) OR ([CodAlt] like '%" & Me.tcod.Text.Trim.Replace("'", "''") & "%' )) " & Filtro_Desc()
            Else
                sFiltro = " (([Codigo] = '" & Me.tcod.Text.Trim.Replace("'", "''") & "' ) OR ([CodAlt] = '" & Me.tcod.Text.Trim.Replace("'", "''") & "' )) " & Filtro_Desc()
            End If

            bindingSource1.Filter = sFiltro
            ' Counts grid rows after filtering, so the label shows how many rows passed the
            ' filter, not the size of the query result.
            Me.lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Every space-separated word must appear somewhere in Descripcion, in any order. Empty text
    ''' splits into one empty word, which produces LIKE '%%' and so keeps every row with a
    ''' description.
    ''' </summary>
    Private Function Filtro_Desc() As String
        Dim cantidad_palabras() As String
        Dim sql_retorno As String = ""

        cantidad_palabras = Split(tbus.Text.Replace("'", "''"), " ")

        For Each palabra As String In cantidad_palabras
            If sql_retorno = "" Then
                sql_retorno = " AND ([Descripcion] LIKE '%" & palabra & "%') "
            Else
                sql_retorno = sql_retorno & " AND ([Descripcion] LIKE '%" & palabra & "%') "
            End If
        Next

        Return sql_retorno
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
        Dim precio As Double

        ' The price comes from LIBRERIAS rather than from the grid's price columns.
        precio = LIBRERIAS.Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)

        'ENVIO A ETIQUETAS
        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio)

        MsgBox("Producto enviado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vsistema_nombre)
        ' Refreshes the label-management list so it shows the new entry.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()

    End Sub

    ''' <summary>
    ''' Asks for a quantity in a modal dialog and aborts without sending anything when the dialog
    ''' reports vHuboError. Otherwise the label is sent with that quantity.
    ''' </summary>
    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If Me.grilla.RowCount = 0 Then Exit Sub

        Dim cant As Integer
        Dim obj As Ventas_Cant_Man
        obj = New Ventas_Cant_Man
        obj.ShowDialog()
        If obj.vHuboError Then obj.Dispose() : Exit Sub
        cant = CInt(obj.RetornoCantidad)
        obj.Dispose()

        Dim precio As Double
        precio = LIBRERIAS.Recupero_PRECIO_PRODUCTO(grilla.Item(0, grilla.CurrentRow.Index).Value)
        'ENVIO A ETIQUETAS
        LIBRERIAS.INSERTO_ETIQUETA_PRODUCTO_CANT(grilla.Item(0, grilla.CurrentRow.Index).Value, grilla.Item(1, grilla.CurrentRow.Index).Value, precio, cant)

        MsgBox("Producto enviado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the handler continue when there is no current row, for example
    ''' while the grid is empty or being rebound.
    ''' </summary>
    Private Sub grilla_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.SelectionChanged
        On Error Resume Next

        Dim vcol As Integer
        vcol = 11

        ' Column 11 holds mon_valor. When it is not 1, the list-1 price is converted for display.
        ' For example, Precio 10 with mon_valor 350 shows "Pesos $3500" and "Cot $350". A value of
        ' 1 clears both labels.
        If grilla.Item(vcol, grilla.CurrentRow.Index).Value <> 1 Then

            lPrecioPesos.Text = "Pesos $" & (grilla.Item(vcol, grilla.CurrentRow.Index).Value * grilla.Item(2, grilla.CurrentRow.Index).Value).ToString
            Me.lCotizacion.Text = "Cot $" & grilla.Item(vcol, grilla.CurrentRow.Index).Value.ToString
        Else
            lPrecioPesos.Text = ""
            Me.lCotizacion.Text = ""
        End If

        'Tomo Imagen

        If vPuedoLeer = True Then CargarImagen()

    End Sub

    ''' <summary>
    ''' Reads the stored image for the selected product and the current VPS_ID through the shared
    ''' connection. No row, or a NULL image, shows the placeholder centred. A stored image is
    ''' stretched to fill the box.
    ''' </summary>
    Private Sub CargarImagen()
        On Error Resume Next

        Dim vcon As System.Data.Odbc.OdbcConnection = class_ConexionODBC.CONN
        Dim vsql As String
        vsql = "SELECT imagen FROM productos_imagen where prod_id= ? AND vps_id = " & vclass_login.VPS_ID & " "

        Dim comando As System.Data.Odbc.OdbcCommand = New System.Data.Odbc.OdbcCommand(vsql, vcon)
        comando.Parameters.Add(New System.Data.Odbc.OdbcParameter("prod_id", grilla.Item(0, grilla.CurrentRow.Index).Value))

        Dim lector As System.Data.Odbc.OdbcDataReader
        lector = comando.ExecuteReader()

        'voy leyendo el canal
        If lector.Read() Then

            Dim graphStream As Byte()
            If Not lector.IsDBNull(0) Then

                ' Calling GetBytes with a Nothing buffer returns the field's length in bytes,
                ' which sizes the array before the second call copies the data.
                graphStream = New Byte(lector.GetBytes(0, 0, Nothing, 0, Integer.MaxValue) - 1) {}
                lector.GetBytes(0, 0, graphStream, 0, graphStream.Length)
                Dim stmImagen As New System.IO.MemoryStream(graphStream)

                pImagenTipo.SizeMode = PictureBoxSizeMode.StretchImage
                pImagenTipo.Image = Image.FromStream(stmImagen)
            Else
                pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
                pImagenTipo.Image = My.Resources.imagen_no_disp
            End If


        Else
            pImagenTipo.SizeMode = PictureBoxSizeMode.CenterImage
            pImagenTipo.Image = My.Resources.imagen_no_disp
        End If
        lector.Close()


    End Sub

    Private Sub cSoloStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cSoloStock.CheckedChanged

    End Sub
End Class

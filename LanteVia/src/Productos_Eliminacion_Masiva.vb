' A Windows form for bulk-deleting products that belong to the current VPS_ID. The user filters by
' description, category, supplier and brand, and runs a parameterised ODBC query that fills the
' grid. They can drop individual rows from the grid and then delete every remaining row inside one
' transaction, after a password confirmation. Column 0 of the grid (the product id) is the key
' that the opening, export and deletion paths all read. The delete menu stays hidden until a query
' has run, and it is hidden again when the filters are reset.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Public Class Productos_ELIMINACION_MASIVA
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()


    Private Sub Productos_LIST_BARRAS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swaps a typed straight apostrophe for an acute accent before the character reaches the
        ' focused control.
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If
    End Sub

    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sistema_cliente As String = ""
        If sistema_cliente = "SELVIVO" Then
            Me.PictureBox2.Image = My.Resources.logo_rentero
        ElseIf sistema_cliente = "VALVITO" Then
            Me.PictureBox2.Image = My.Resources.logo_renvavik5
        ElseIf sistema_cliente = "GESTION" Then
            Me.PictureBox2.Image = My.Resources.logo_gestion
        ElseIf sistema_cliente = "LANRERIX" Then
            Me.PictureBox2.Image = My.Resources.logo_lanrerix2
        ElseIf sistema_cliente = "DALRITOR" Then
            Me.PictureBox2.Image = My.Resources.logo_dalritor_300x100
        Else
            Me.PictureBox2.Image = My.Resources.logo_mini_scc
        End If
        LIBRERIAS.LlenoCombo_PROVEEDORES(cprov)
        cprov.Items.Add("Todos")
        cprov.Text = "Todos"
        LIBRERIAS.LlenoCombo_RUBROS(crub, vclass_login.VPS_ID)
        crub.Items.Add("Todos")
        crub.Text = "Todos"
        LIBRERIAS.LlenoCombo_MARCAS(cmar, vclass_login.VPS_ID)
        cmar.Items.Add("Todos")
        cmar.Text = "Todos"
        Me.menuEliminar.Visible = False
    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim Consulta As String
            Dim parametros As New List(Of String)
            ' The column order here is relied on elsewhere: TamanioColumnas sizes columns 0–3, and
            ' AbroProducto and menuEliminar read the id from column 0.
            Consulta = "SELECT prod_id as Codigo, prod_descrip as Producto, prod_precos as Costo, prod_pre1 as Precio FROM view_productos"
            Consulta = Consulta & Condiciones(parametros) & " ORDER BY prod_descrip"
            Dim adaptador As New OdbcDataAdapter(Consulta, class_ConexionODBC.CONN_STRING)
            ' ODBC parameters are positional, so they are added in the same order in which
            ' Condiciones appended each "?" to the text.
            For Each valor As String In parametros
                adaptador.SelectCommand.Parameters.AddWithValue("?", valor)
            Next
            Dim tabla As New DataTable()
            adaptador.Fill(tabla)
            Me.grilla.DataSource = tabla
            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString
        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones(ByVal parametros As List(Of String)) As String
        Dim Where As String
        Where = " WHERE 1= 1  AND vps_id = ? "
        parametros.Add(CStr(vclass_login.VPS_ID))
        Where = Where & " and (prod_descrip like ? )  "
        ' An empty search box yields "%%", which leaves the description filter in the query but
        ' matches any non-null description.
        parametros.Add("%" & tbus.Text & "%")
        If Me.crub.Text <> "Todos" Then
            Where = Where & " and (rubro like ? ) "
            parametros.Add(crub.Text & "%")
        End If
        If Me.cprov.Text <> "Todos" Then
            Where = Where & " and (prov_razsoc like ? ) "
            parametros.Add(cprov.Text & "%")
        End If
        If Me.cmar.Text <> "Todos" Then
            Where = Where & " and (marca like ? ) "
            parametros.Add(cmar.Text & "%")
        End If
        Return Where
    End Function

    Private Sub TamanioColumnas()
        Me.grilla.Columns(0).Width = 150      '--  codigo / id
        Me.grilla.Columns(1).Width = 450     '-- nombre producto
        Me.grilla.Columns(2).Width = 110
        Me.grilla.Columns(3).Width = 110
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim RutaArchivo As String
        Dim fila, columnas As Integer
        columnas = Me.grilla.Columns.Count
        fila = Me.grilla.Rows.Count

        ' i and j are Object, so they are used as grid indexes after late-bound conversion.
        Dim i, j As Object
        Dim tiempo As String
        tiempo = Format(Now, "HHmmss").ToString
        ' The file name comes from the current time in HHmmss, so two exports within the same
        ' second share one path.
        RutaArchivo = System.IO.Path.GetTempPath() & "\export_" & tiempo & ".csv"

        ' Deleting first matters because OpenWrite does not truncate an existing file, and a
        ' shorter export could otherwise leave old bytes at the end.
        System.IO.File.Delete(RutaArchivo)
        Dim stream As System.IO.Stream = System.IO.File.OpenWrite(RutaArchivo)
        Dim sw As New System.IO.StreamWriter(stream, System.Text.Encoding.UTF8)

        Dim pedido As Object

        pedido = ""
        For j = 0 To columnas - 1
            pedido = pedido & Me.grilla.Columns(j).Name & ";"            '     nombre de columna
        Next
        ' Each field is followed by ";", and Mid trims the final one, e.g.
        ' "Codigo;Producto;Costo;Precio".
        pedido = Mid(pedido, 1, pedido.ToString.Length - 1)
        sw.WriteLine(pedido)                                             '   titulo items
        pedido = Nothing
        For i = 0 To fila - 1
            For j = 0 To columnas - 1
                pedido = pedido & CampoCsv(Me.grilla.Item(j, i).Value) & ";" 'escribe los items
            Next
            pedido = Mid(pedido, 1, pedido.ToString.Length - 1)
            sw.WriteLine(pedido)
            pedido = Nothing
        Next

        sw.Close()
        Try
            ' Hands the CSV to the shell so the program associated with the extension opens it.
            Process.Start(RutaArchivo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    Private Sub tbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbus.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter acts like Tab and moves focus to the next control.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        AbroProducto()
    End Sub
    Private Sub grilla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grilla.KeyDown
        If e.KeyCode = Keys.Enter Then
            AbroProducto()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        AbroProducto()
    End Sub
    Private Sub AbroProducto()
        ' With no current row there is no id to load, so nothing opens.
        If Me.grilla.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim ventana1 As New Productos_ABM()
        ventana1.Show()
        ' The form is shown before RecuperoDatosProducto is called with the id from column 0 of
        ' the selected row.
        ventana1.RecuperoDatosProducto(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        ventana1.Focus()
    End Sub
    Private Sub grilla_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MenuContextualEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContextualEliminar.Click
        If Me.grilla.RowCount > 0 Then
            ' Removes the row from the grid only. Because menuEliminar deletes exactly the rows
            ' left in the grid, this is how a product is spared from the bulk delete.
            Me.grilla.Rows.Remove(Me.grilla.CurrentRow)
        End If
    End Sub

    Private Sub bquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bquery.Click
        EjecutoConsulta()
        ' Deletion is offered only once a result set is on screen.
        Me.menuEliminar.Visible = True
    End Sub

    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNuevo.Click
        Me.menuEliminar.Visible = False
        Me.tbus.Text = ""
        Me.cmar.Text = "Todos"
        Me.cprov.Text = "Todos"
        Me.crub.Text = "Todos"
    End Sub

    Private Sub menuEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEliminar.Click
        Dim cmd As New System.Data.Odbc.OdbcCommand
        cmd.Connection = class_ConexionODBC.CONN
        Dim i As Integer
        '----------------------   para eliminacion, es obligatoria la clave de ingreso 
        Dim fconfirma As New Password_CONF()
        fconfirma.ShowDialog()
        ' If the confirmation form does not report success, the method stops before any
        ' transaction is opened.
        If Not fconfirma.ConfirmacionCorrecta Then
            fconfirma.Dispose()
            MessageBox.Show("La clave ingresada es incorrecta, Ud. no posee permisos", vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim usuario As String
        usuario = fconfirma.RecuperoUsuario                       '   recuperamos el usuario logeado
        fconfirma.Dispose()

        ' Every statement for every row runs in this one transaction, so a failure on any product
        ' rolls back the whole batch.
        Dim transaccion As OdbcTransaction = cmd.Connection.BeginTransaction()
        cmd.Transaction = transaccion
        Try
        For i = 0 To Me.grilla.Rows.Count - 1
            ' The two parameters are set once per row and reused by all five statements, each of
            ' which takes prod_id and then vps_id in that order.
            cmd.Parameters.Clear()
            cmd.Parameters.Add("prod_id", Me.grilla.Item(0, i).Value)
            cmd.Parameters.Add("vps_id", vclass_login.VPS_ID)

            cmd.CommandText = "DELETE FROM productos where prod_id=? AND vps_id = ? "
            cmd.ExecuteNonQuery()

            cmd.CommandText = "DELETE FROM productos_att where prod_id=? AND vps_id = ? "
            cmd.ExecuteNonQuery()

            '-----------------------   agregamos el id del producto en la tabla del eliminado
            cmd.CommandText = "INSERT INTO productos_del (prod_id, vps_id) VALUES (?, ?)"
            cmd.ExecuteNonQuery()
            '---------- si por casualidad esta el producto en el proveedor, tambien eliminamos en esa tabla
            cmd.CommandText = "DELETE FROM proveedores_listas where prod_id = ? AND vps_id = ? "
            cmd.ExecuteNonQuery()
            '---------- eliminamos el historial del producto
            cmd.CommandText = "DELETE FROM productos_hist where prod_id = ? AND vps_id = ? "
            cmd.ExecuteNonQuery()
        Next
            transaccion.Commit()
        Catch ex As Exception
            transaccion.Rollback()
            MessageBox.Show("Error al eliminar los productos" & vbCrLf & ex.Message, vsistema_nombre, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim evento_log As String
        ' The log entry is written only after the commit and records the filters that produced the
        ' deleted set.
        evento_log = "Eliminacion Masiva de Productos.  Prov: " & Me.cprov.Text & "  |  Marca: " & Me.cmar.Text + "  |  Rubro: " + Me.crub.Text + "  |  Descrip: " + Me.tbus.Text & "  |  VPS: " & vclass_login.VPS_DESC
        Call class_ConexionODBC.CargoEventoLog("Eliminacion Masiva de Productos", evento_log)
        MsgBox("La eliminacion masiva concluyo correctamente", MsgBoxStyle.Information, "SCC Profesional")
        ' Requeries with the same filters so the grid reflects the rows that were removed.
        EjecutoConsulta()
    End Sub
End Class

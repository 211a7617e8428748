' Lists the raw-material components of the product in vProductoID, joined to the products table
' for current stock, and lets the user export the grid to CSV, open the selected item's product
' form, or send it to labels. Load runs the query once and then applies permissions, so
' vProductoID must be set before the form loads. EjecutoConsulta binds the result and sizes
' exactly four columns. Every row action reads the selected row's code from column 0 and its
' description from column 1.
Option Explicit On

Imports System.IO
Imports System.Text
Public Class Productos_MATPRIM_BUS
    Dim bindingSource1 As New BindingSource()
    Private unProducto As Productos_CLASS
    ''' <summary>
    ''' Bound as the only query parameter; Nothing is sent as an empty string.
    ''' </summary>
    Public vProductoID As String = ""
    Private Sub Logs_LIST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        EjecutoConsulta()
        ActivoPermisos()
    End Sub
 
    Private Sub ActivoPermisos()
        ' Permission level 3 disables opening products; every other level enables it.
        Select Case vclass_login.PermisosUsuario
            Case 3
                Me.AbrirProductoToolStripMenuItem.Enabled = False
            Case Else
                Me.AbrirProductoToolStripMenuItem.Enabled = True
        End Select

    End Sub

    Private Sub EjecutoConsulta()
        Try
            Dim Query As String
            ' The aliases Codigo, Descripcion, Cant and Stock become the grid column names, which
            ' are also written as the CSV header.
            Query = "SELECT matprim_id as Codigo, mp.prod_descrip as Descripcion, cant as Cant, prod_stock_act as Stock FROM productos_matprim mp INNER JOIN productos p ON mp.matprim_id = p.prod_id " & Condiciones() & " ORDER BY mp.prod_descrip "

            Dim ad_datos As New Odbc.OdbcDataAdapter(Query, class_ConexionODBC.CONN_STRING)
            ' ODBC binds by the position of ? markers and ignores the name, so this single value
            ' fills the one ? in Condiciones.
            ad_datos.SelectCommand.Parameters.AddWithValue("@prod_id", If(Me.vProductoID, ""))

            Dim datos As New DataTable()

            ad_datos.Fill(datos)
            bindingSource1.DataSource = datos
            grilla.DataSource = datos

            TamanioColumnas()
            lcant.Text = "Cantidad en Seleccion: " & Me.grilla.Rows.Count.ToString

        Catch ex As Exception
            MessageBox.Show("Error al abrir la base de datos" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function Condiciones() As String
        Dim Condicion As String
        ' Rows are limited to products with prod_habilitado 'SI' whose mp.prod_id equals the bound
        ' parameter; the leading 1= 1 lets more AND terms be added.
        Condicion = " WHERE 1= 1 and prod_habilitado='SI' and mp.prod_id= ? "
        Return Condicion
    End Function


    Private Sub TamanioColumnas()
        ' Indexes 0 to 3 follow the SELECT column order, so adding or reordering query columns
        ' means updating these.
        grilla.Columns.Item(0).Width = 100
        grilla.Columns.Item(1).Width = 300
        grilla.Columns.Item(2).Width = 70
        grilla.Columns.Item(3).Width = 70
    End Sub
    Private Sub menuNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
    Private Sub menuExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportar.Click
        Exportar()
    End Sub

    Private Sub Exportar()
        Dim nombre As String
        Dim cantRow As Integer = Me.grilla.Rows.Count
        Dim cantCol As Integer = Me.grilla.Columns.Count
        Dim y As Object
        Dim i As Object
        Dim x As Object


        Dim time_report As String
        time_report = Format(Now, "HHmmss").ToString
        ' The name uses only hour, minute and second, so two exports in the same second reuse one
        ' file.
        nombre = Path.GetTempPath & "\export_" & time_report & ".csv"
        ' File.OpenWrite does not truncate, so deleting first keeps bytes of a longer earlier file
        ' from trailing the new content.
        File.Delete(nombre)

        Dim miStream As IO.Stream
        miStream = File.OpenWrite(nombre)
        Dim escritor As New IO.StreamWriter(miStream, Encoding.UTF8)

        y = ""
        For i = 0 To cantCol - 1
            y = y & grilla.Columns.Item(i).Name & ";"
        Next

        ' Drops the trailing separator, e.g. "Codigo;Descripcion;Cant;Stock;" becomes
        ' "Codigo;Descripcion;Cant;Stock".
        y = Mid(y, 1, y.ToString.Length - 1)
        escritor.WriteLine(y)
        ' Resetting to Nothing makes the next concatenation start from an empty row.
        y = Nothing

        For x = 0 To cantRow - 1
            For i = 0 To cantCol - 1
                ' Each cell passes through CampoCsv before joining with ";".
                y = y & CampoCsv(grilla.Item(i, x).Value) & ";"
            Next
            y = Mid(y, 1, y.ToString.Length - 1)
            escritor.WriteLine(y)
            y = Nothing
        Next

        escritor.Close()

        Try
            ' Opens the file in whatever application the system associates with .csv.
            Process.Start(nombre)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub
    Private Sub tbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            e.KeyChar = "´"
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
            Exit Sub
        End If

        ' Enter is turned into a Tab keystroke so focus moves to the next control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub grilla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grilla.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub AbrirProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirProductoToolStripMenuItem.Click
        ' With no rows CurrentRow has nothing to read, so the action stops here.
        If grilla.RowCount = 0 Then Exit Sub
        AbroProducto()
    End Sub
    Private Sub AbroProducto()
        Dim frm As New Productos_ABM
        frm.Show()
        ' Loads the product whose code is in column 0 of the current row, together with
        ' vclass_login.VPS_ID.
        frm.RecuperoDatosProducto(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, vclass_login.VPS_ID)
        frm.Focus()
    End Sub

    Private Sub EnviarAEtiquetasCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasCantidadToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub

        Dim cantidad As Integer
        Dim frm As New Ventas_Cant_Man
        frm.ShowDialog()
        ' The quantity is read only when the dialog was confirmed (it never sets DialogResult).
        If frm.vHuboError Then
            frm.Dispose()
            Exit Sub
        End If
        ' Reached only when vHuboError is false, after the dialog has closed.
        cantidad = frm.RetornoCantidad
        frm.Dispose()

        Dim precio As Double
        ' Price is looked up by the product code in column 0 of the current row.
        precio = Recupero_PRECIO_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)
        'PRODUCTO - CANTIDAD
        INSERTO_ETIQUETA_PRODUCTO_CANT(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, Me.grilla.Item(1, Me.grilla.CurrentRow.Index).Value, precio, cantidad)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)

        ' Refreshes the labels management form through its default instance so the new entry shows
        ' there.
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()

    End Sub

    Private Sub EnviarAEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAEtiquetasToolStripMenuItem.Click
        If grilla.RowCount = 0 Then Exit Sub
        Dim precio As Double
        precio = Recupero_PRECIO_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value)
        INSERTO_ETIQUETA_PRODUCTO(Me.grilla.Item(0, Me.grilla.CurrentRow.Index).Value, Me.grilla.Item(1, Me.grilla.CurrentRow.Index).Value, precio)
        MsgBox("Producto enviado", MsgBoxStyle.Information, vsistema_nombre)
        Productos_GESTION_ETIQUETAS.EjecutoConsulta()
    End Sub

    Private Sub cmatprim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EjecutoConsulta()
    End Sub
End Class

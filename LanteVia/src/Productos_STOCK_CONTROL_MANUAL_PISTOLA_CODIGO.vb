''' <summary>
''' Control manual de stock con lectora de codigos de barras: el mismo control que Productos_STOCK_CONTROL_MANUAL,
''' pero cada codigo leido (prod_id o codigo alternativo, el de cada atributo incluido) agrega el producto a la
''' grilla si no estaba y suma 1 a su cantidad contada.
''' </summary>
Public Class Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO

    Private Sub Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A la derecha de Agregar, que la escala de la fuente del formulario base pudo haber corrido.
        Label4.Location = New Point(bBuscar.Right + 6, Label3.Top)
        tcodigo.Location = New Point(Label4.Right + 4, tbus.Top)
        tcodigo.Focus()
    End Sub

    Private Sub tcodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tcodigo.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        Dim cod As String = tcodigo.Text.Trim
        tcodigo.Text = ""
        If cod = "" Then Exit Sub
        Dim leido As DataTable = Cargo("AND (prod_cod_alternativo = ? OR prod_id = ?) ORDER BY prod_cod_alternativo = ? DESC LIMIT 1", cod, cod, cod)
        If leido.Rows.Count = 0 Then
            MsgBox("El codigo " & cod & " no corresponde a ningun producto del deposito " & cvps.Text, MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        Dim fila As DataRow = tabla.Rows.Find(New Object() {leido.Rows(0)(0), leido.Rows(0)(4)})
        fila("Contado") = IIf(IsDBNull(fila("Contado")), 0, fila("Contado")) + 1
        grilla.CurrentCell = grilla.Rows(tabla.Rows.IndexOf(fila)).Cells("Codigo")
    End Sub
End Class

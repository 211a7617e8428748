''' <summary>
''' Resumen de un producto para decidir una compra: stock, costo y precio, mejor, peor y ultimo
''' precio de compra con su proveedor, y lo vendido en los ultimos 30 dias. Se llena unCodigo
''' antes de ShowDialog.
''' </summary>
Public Class Productos_RES

    Public unCodigo As String

    Private Sub Productos_RES_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub Productos_RES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vprod As New Productos_CLASS(unCodigo, vclass_login.VPS_ID, 0)
        ltitulo.Text = unCodigo & " - " & vprod.descrip_producto
        tstock.Text = vprod.stock_actual_producto
        tcritico.Text = vprod.stock_critico_producto
        tcosto.Text = vprod.precosto_producto
        tprecio.Text = vprod.precio1_producto
        tmejor.Text = vprod.ProveedorMejorPrecio()
        tpeor.Text = vprod.ProveedorPeorPrecio()
        tultimo.Text = vprod.ProveedorUltimoPrecio()
        tvendida.Text = vprod.CantidadVendida(30)
    End Sub
End Class

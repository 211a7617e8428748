Imports System.Data.Odbc
''' <summary>
''' Products under their critical stock: the rows that ALERTAS_TEXTO_BOTON counts on the alert
''' button of the main window.
''' </summary>
Public Class ALERTA_PROD_LIST
    ''' <summary>
    ''' Used both as the caption and as the heading label.
    ''' </summary>
    Private vtitulo As String = "ALERTAS: Productos con Stock Critico"

    Private Sub ALERTA_PROD_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub ALERTA_PROD_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ltitulo.Text = vtitulo
        ' A critical level of 0 or less means none is set, so such products are never listed. The
        ' comparison is strict: with critical 5, a stock of 3 is listed and a stock of 5 is not.
        Dim sql As String = "SELECT prod_id as Codigo, prod_descrip as Producto, vps_descrip as Deposito, prod_stock_act as Stock, prod_stock_cri as StockCritico, prov_razsoc as Proveedor FROM view_productos " & _
                            "WHERE (prod_stock_cri >0 AND prod_stock_cri >prod_stock_act) ORDER BY prod_descrip"
        Dim tabla As New DataTable
        Dim da As New OdbcDataAdapter(sql, CONN)
        ' The query takes no parameters, so it returns the same list whatever the logged entity.
        da.Fill(tabla)
        grilla.DataSource = tabla
        ' Producto takes the width the other columns leave.
        grilla.Columns("Producto").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

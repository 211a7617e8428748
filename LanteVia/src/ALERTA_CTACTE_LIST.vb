Imports System.Data.Odbc
''' <summary>
''' Customers with a negative balance whose last payment is at least seg_aler_ctacte days old: the
''' clients that ALERTAS_TEXTO_BOTON_CTA counts on the account alert button of the main window.
''' </summary>
Public Class ALERTA_CTACTE_LIST
    ''' <summary>
    ''' Shared by the window caption and the heading label; the label also gets the day threshold
    ''' appended.
    ''' </summary>
    Private vtitulo As String = "ALERTAS: Cuentas Corrientes sin Pagos"

    Private Sub ALERTA_CTACTE_LIST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking the key as handled keeps Escape from going further once the window is closing.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    Private Sub ALERTA_CTACTE_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = vtitulo
        ' For example, seg_aler_ctacte = 30 gives "ALERTAS: Cuentas Corrientes sin Pagos (30 dias
        ' o mas)".
        ltitulo.Text = vtitulo & " (" & inicioCentral.seg_aler_ctacte & " dias o mas)"
        ' The join with cuenta_corriente can return one row per account row of a customer, and
        ' DISTINCT collapses these to one line per customer. Only negative balances pass, and the
        ' longest time without a payment comes first.
        Dim sql As String = "SELECT DISTINCT v.clie_id as Codigo, clie_nombres as Cliente, clie_telefono as Telefono, localidad as Localidad, SaldoClie as Saldo, DiasUltPay as DiasUltimoPago " & _
                            "FROM view_clientes_dias v INNER JOIN cuenta_corriente cc ON v.clie_id=cc.cliente_id WHERE DiasUltPay >= ? AND saldoClie <0 ORDER BY DiasUltPay DESC"
        Dim tabla As New DataTable
        Dim da As New OdbcDataAdapter(sql, CONN)
        ' ODBC binds by position, so the name "@dias" is ignored and the value fills the single ?
        ' in the WHERE.
        da.SelectCommand.Parameters.AddWithValue("@dias", inicioCentral.seg_aler_ctacte)
        da.Fill(tabla)
        grilla.DataSource = tabla
        grilla.Columns("Cliente").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' The count reflects the rows bound from the query.
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class

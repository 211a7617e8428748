Imports System.Data.Odbc

''' <summary>
''' Past commission settlements of the seller unVendedor (set before each ShowDialog), with the
''' detail of the selected one; Imprimir prints that detail.
''' </summary>
Public Class Ventas_LIQUIDACION_ANTERIOR
    ''' <summary>
    ''' Read each time the form becomes visible, so it must be set before ShowDialog. It feeds both
    ''' the title and the query filter.
    ''' </summary>
    Public unVendedor As String

    Private Sub Ventas_LIQUIDACION_ANTERIOR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hide as well as on show. The early exit means the query runs only
    ''' when the form appears. The list is reloaded on every show, so a new unVendedor takes effect.
    ''' </summary>
    Private Sub Ventas_LIQUIDACION_ANTERIOR_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ltitulo.Text = "LIQUIDACIONES ANTERIORES: " & unVendedor
        ' ODBC binds the ? placeholders by position, so the parameter name given on the next line
        ' is ignored and only the order matters.
        Dim da As New OdbcDataAdapter("SELECT liq_id as Nro, fecha as Fecha, monto as Comision, metodo as Metodo FROM liquidaciones WHERE vendedor = ? ORDER BY fecha DESC", CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("vendedor", unVendedor)
        Dim dt As New DataTable
        da.Fill(dt)
        grilla.DataSource = dt
        lcant.Text = "Cantidad de Registros: " & grilla.RowCount.ToString
        ' Called after binding so the detail grid matches whichever row is current once the new
        ' list is loaded.
        MuestroDetalle()
    End Sub

    ''' <summary>
    ''' Returns the value in column 0 (Nro, the liq_id) of the current row. It returns 0 when there
    ''' is no current row, as with an empty list.
    ''' </summary>
    Private Function LiquidacionSeleccionada() As Double
        If grilla.CurrentRow Is Nothing Then Return 0
        Return grilla.Item(0, grilla.CurrentRow.Index).Value
    End Function

    Private Sub MuestroDetalle() Handles grilla.SelectionChanged
        Dim da As New OdbcDataAdapter("SELECT fact_id as Nro, factura_fiscal as Factura, fecha as Fecha, cliente as Cliente, operacion as Operacion, monto as Monto, comision as Comision FROM liquidaciones_det WHERE liq_id = ?", CONN_STRING)
        da.SelectCommand.Parameters.AddWithValue("liq_id", CStr(LiquidacionSeleccionada()))
        Dim dt As New DataTable
        da.Fill(dt)
        grilla_det.DataSource = dt
    End Sub

    Private Sub menuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImprimir.Click
        ' A result of 0 means no settlement is selected, so nothing is printed.
        If LiquidacionSeleccionada() = 0 Then Exit Sub
        ' The report takes a finished SQL string, so the id is written into the text as a quoted
        ' literal rather than bound as a parameter.
        CrystalReport.AbroReporte_LIQUIDACION_HISTORICO("SELECT * FROM liquidaciones_det WHERE liq_id = '" & LiquidacionSeleccionada() & "' ")
        CrystalReport.Show()
    End Sub

    Private Sub menuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalir.Click
        Me.Close()
    End Sub
End Class

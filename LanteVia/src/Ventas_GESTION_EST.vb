''' <summary>
''' Picks a new estado; RetornoEstado gives the choice after closing, and an empty string when the
''' dialog was left without Aplicar or Enter.
''' </summary>
Public Class Ventas_GESTION_EST
    Private vSeleccion As String = ""

    Public Sub LlenarCombos(ByVal unActual As String)
        LlenoCombo_Estados_Factura(cest, unActual)
        lactual.Text = unActual
        vSeleccion = ""
    End Sub

    Public Function RetornoEstado() As String
        Return vSeleccion
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vSeleccion = cest.Text
        Me.Close()
    End Sub

    Private Sub cest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cest.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ControlChars.Cr Then
            vSeleccion = cest.Text
            Me.Close()
        End If
    End Sub
End Class

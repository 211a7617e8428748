''' <summary>
''' Picks a new vendedor; RetornoVendedor gives the choice after closing, and an empty string when the
''' dialog was left without Aplicar or Enter.
''' </summary>
Public Class Ventas_GESTION_VEND
    Private vSeleccion As String = ""

    Public Sub LlenarCombos(ByVal unActual As String)
        LlenoCombo_Vendedores_NomYApellido(cvend)
        lactual.Text = unActual
        vSeleccion = ""
    End Sub

    Public Function RetornoVendedor() As String
        Return vSeleccion
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vSeleccion = cvend.Text
        Me.Close()
    End Sub

    Private Sub cvend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cvend.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ControlChars.Cr Then
            vSeleccion = cvend.Text
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' Form that closes on its apply menu item or on Escape, exposing the public field unaObservacion,
''' which the class itself never assigns.
''' </summary>
Public Class Ventas_PRODUCTO_OBS
    Public unaObservacion As String

    Private Sub menuAplicar_Click(sender As Object, e As EventArgs) Handles menuAplicar.Click
        Me.Close()
    End Sub

    Private Sub Ventas_PRODUCTO_OBS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Marks Escape as handled so no other handler processes the key before the form
            ' closes.
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class

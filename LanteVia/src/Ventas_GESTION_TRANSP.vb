''' <summary>
''' Picks a new transportista; RetornoTransportista gives the choice after closing, and an empty string when the
''' dialog was left without Aplicar or Enter.
''' </summary>
Public Class Ventas_GESTION_TRANSP
    Private vSeleccion As String = ""

    Public Sub LlenarCombos(ByVal unActual As String)
        LlenoCombo_TRANSPORTISTA(ctransp)
        lactual.Text = unActual
        vSeleccion = ""
    End Sub

    Public Function RetornoTransportista() As String
        Return vSeleccion
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vSeleccion = ctransp.Text
        Me.Close()
    End Sub

    Private Sub ctransp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctransp.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ControlChars.Cr Then
            vSeleccion = ctransp.Text
            Me.Close()
        End If
    End Sub
End Class

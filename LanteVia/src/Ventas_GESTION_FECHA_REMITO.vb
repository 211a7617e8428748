''' <summary>
''' Picks a new date for a sale (remito date or expiry date). RetornoFechaRemito gives the chosen
''' date after Aplicar or Enter; otherwise vCancelo stays True and it gives unaFechaOrig.
''' </summary>
Public Class Ventas_GESTION_FECHA_REMITO
    Public unaFechaOrig As Date
    Public vCancelo As Boolean = True

    Public Function RetornoFechaRemito() As Date
        If vCancelo Then Return unaFechaOrig
        Return tcad.Value
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vCancelo = False
        Me.Close()
    End Sub

    Private Sub tcad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcad.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = ControlChars.Cr Then
            vCancelo = False
            Me.Close()
        End If
    End Sub
End Class

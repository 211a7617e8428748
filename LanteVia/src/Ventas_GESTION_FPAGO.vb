''' <summary>
''' A picker for a payment method. The caller sets vFPagoActual, calls LlenarCombos to fill cfpago
''' and clear any earlier pick, shows the form, then reads RetornoFormaPago.
''' </summary>
Public Class Ventas_GESTION_FPAGO
    Public vFPagoActual As String
    Public vFPagoSelected As String = ""
    Public Function RetornoFormaPago() As String
        Return vFPagoSelected
    End Function
    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vFPagoSelected = cfpago.Text
        RetornoFormaPago()
        Me.Close()
    End Sub

    Public Sub LlenarCombos(ByVal vVendedor As String)
        LlenoCombo_Formas_de_Pago_sin_CTA_CTE(cfpago)
        lvendedor.Text = vFPagoActual
        vFPagoSelected = ""
    End Sub

    Private Sub cest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cfpago.KeyPress
        ' Escape closes without setting vFPagoSelected, so the caller gets the value LlenarCombos
        ' cleared it to.
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        ' Enter commits the combo text the same way menuAplicar does.
        If e.KeyChar = ControlChars.Cr Then
            vFPagoSelected = cfpago.Text
            RetornoFormaPago()
            Me.Close()
        End If
    End Sub
End Class

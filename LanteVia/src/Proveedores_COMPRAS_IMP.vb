''' <summary>
''' Tax breakdown of the purchase being entered in Proveedores_COMPRAS ("Datos Adicionales"). The caller
''' fills the boxes and vTotalFactura before ShowDialog; Aplicar writes the amounts back into
''' Proveedores_COMPRAS, which stores them when the purchase is saved. Esc closes without changes.
''' </summary>
Public Class Proveedores_COMPRAS_IMP
    ''' <summary>Invoice total typed in Proveedores_COMPRAS; the amounts must add up to it.</summary>
    Public vTotalFactura As String

    Private Sub Proveedores_COMPRAS_IMP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        ' KeyPreview is on, so Enter in any box moves to the next one.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub Importe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tiva21.KeyPress, tneto21.KeyPress, tiva10.KeyPress, tneto10.KeyPress,
            tiva27.KeyPress, tneto27.KeyPress, tperiva.KeyPress, tperiibb.KeyPress, tgrav.KeyPress, timpInt.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub Importe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tiva21.TextChanged, tneto21.TextChanged, tiva10.TextChanged, tneto10.TextChanged,
            tiva27.TextChanged, tneto27.TextChanged, tperiva.TextChanged, tperiibb.TextChanged, tgrav.TextChanged, timpInt.TextChanged
        CalculoTotalFactura()
    End Sub

    ''' <summary>
    ''' Sums the ten amount boxes into ttot; "0" while any box does not parse. Example: neto21 100 +
    ''' iva21 21 = 121.
    ''' </summary>
    Private Sub CalculoTotalFactura()
        Try
            ttot.Text = CDbl(tiva21.Text) + CDbl(tiva10.Text) + CDbl(tiva27.Text) + CDbl(tneto21.Text) + CDbl(tneto10.Text) + CDbl(tneto27.Text) + CDbl(tperiibb.Text) +
            CDbl(tperiva.Text) + CDbl(tgrav.Text) + CDbl(timpInt.Text)
        Catch
            ttot.Text = "0"
        End Try
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        CalculoTotalFactura()
        If Not IsNumeric(vTotalFactura) OrElse Math.Round(CDbl(ttot.Text) - CDbl(vTotalFactura), 2) <> 0 Then
            MsgBox("La suma de los importes ($ " & ttot.Text & ") no coincide con el total de la factura ($ " & vTotalFactura & ")",
                   MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If

        ' Proveedores_COMPRAS reads IVA 21, Neto 21 and Per IIBB from its own boxes when it saves, and
        ' the rest from its public fields. Neto 21 goes after IVA 21, whose TextChanged there
        ' recalculates it.
        Proveedores_COMPRAS.tiva21.Text = tiva21.Text
        Proveedores_COMPRAS.tneto21.Text = tneto21.Text
        Proveedores_COMPRAS.tperiibb.Text = tperiibb.Text
        Proveedores_COMPRAS.vIva10 = tiva10.Text
        Proveedores_COMPRAS.vNeto10 = tneto10.Text
        Proveedores_COMPRAS.vIva27 = tiva27.Text
        Proveedores_COMPRAS.vNeto27 = tneto27.Text
        Proveedores_COMPRAS.vPerIVA = tperiva.Text
        Proveedores_COMPRAS.vNoGrav = tgrav.Text
        Proveedores_COMPRAS.vImpInt = timpInt.Text
        Me.Close()
    End Sub
End Class

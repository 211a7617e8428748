''' <summary>
''' Amount of a partial payment of one purchase (Proveedores_ABM). The caller fills lfact and tmonto
''' with the debt, and after ShowDialog reads RetornoCantidad; it checks the amount against the debt.
''' </summary>
Public Class Proveedores_PAGO_PARCIAL
    ''' <summary>Set only by Aplicar or Enter, so closing the window returns 0, which the caller refuses.</summary>
    Private vMonto As Double = 0

    Public Function RetornoCantidad() As Double
        Return vMonto
    End Function

    Private Sub Aplico()
        If Not IsNumeric(tmonto.Text) Then
            MsgBox("El importe ingresado es incorrecto.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Sub
        End If
        vMonto = CDbl(tmonto.Text)
        Me.Close()
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Aplico()
    End Sub

    Private Sub tmonto_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tmonto.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Aplico()
        End If
    End Sub

    Private Sub Proveedores_PAGO_PARCIAL_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class

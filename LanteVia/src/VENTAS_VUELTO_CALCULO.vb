''' <summary>
''' Change to give on a cash sale: the caller fills lItems and tImporte (the total); the customer's
''' amount goes in tabona. On Aplicar or Enter the amount and the change are written into
''' VENTAS_ABM.vventa and Retorno_Tipo_Salida becomes 1; leaving otherwise keeps it 0 and the sale
''' stays open.
''' </summary>
Public Class VENTAS_VUELTO_CALCULO
    Public Retorno_Tipo_Salida As Integer = 0

    Private Function Importe() As Double
        Return Val(Convertir(tImporte.Text))
    End Function

    Private Function Abona() As Double
        If tabona.Text = "" Then Return Importe()
        Return Val(Convertir(tabona.Text))
    End Function

    Private Sub VENTAS_VUELTO_CALCULO_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Retorno_Tipo_Salida = 0
        tabona.Text = ""
        tabona.Focus()
    End Sub

    Private Sub tabona_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabona.TextChanged, tImporte.TextChanged
        lvuelto.Text = "$ " & Math.Round(Abona() - Importe(), inicioCentral.sys_cant_dec).ToString
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        If Abona() < Importe() Then
            MsgBox("El importe con el que abona es menor al total de la venta.", MsgBoxStyle.Critical, vsistema_nombre)
            tabona.Focus()
            Exit Sub
        End If
        VENTAS_ABM.vventa.abona_con = Abona()
        VENTAS_ABM.vventa.vuelto = Math.Round(Abona() - Importe(), inicioCentral.sys_cant_dec)
        Retorno_Tipo_Salida = 1
        Me.Close()
    End Sub

    Private Sub VENTAS_VUELTO_CALCULO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            menuAplicar.PerformClick()
        End If
    End Sub
End Class

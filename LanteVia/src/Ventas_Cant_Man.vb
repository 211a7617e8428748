''' <summary>
''' Dialog for typing a quantity, where RetornoCantidad converts the text and clears vHuboError only
''' when it is numeric.
''' </summary>
Public Class Ventas_Cant_Man
    Public vHuboError As Boolean = True
    Public Function RetornoCantidad() As Double
        If Not IsNumeric(tcant.Text) Then
            ' Falls through after the message, so the function returns 0 and vHuboError stays
            ' True.
            MsgBox("Verifique la cantidad ingresada.", MsgBoxStyle.Critical, vsistema_nombre)
        Else
            vHuboError = False
            Return tcant.Text
        End If
    End Function
    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        RetornoCantidad()
        Me.Close()
    End Sub
    Private Sub tcant_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcant.KeyPress
        If e.KeyChar = "." Then
            ' The dot key enters a comma, so typing 2.5 gives 2,5.
            e.KeyChar = ","
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            RetornoCantidad()
            Me.Close()
        End If
    End Sub
End Class

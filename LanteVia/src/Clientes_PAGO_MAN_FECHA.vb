''' <summary>
''' Dialog that checks a typed amount on Enter or Apply, closes itself and returns the amount, with
''' its date starting at the current moment.
''' </summary>
Public Class Clientes_PAGO_MAN_FECHA

    Public Function RetornoCantidad() As Double

        ' Non-numeric text shows an error, leaves the form open and makes the function return 0.
        If Not IsNumeric(tcant.Text) Then
            MsgBox("El importe ingresado es incorrecto.", MsgBoxStyle.Critical, vsistema_nombre)
            Exit Function
        End If

        Me.Close()
        Return tcant.Text

    End Function

    Private Sub menuAplicar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        RetornoCantidad()
    End Sub

    Private Sub tcant_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tcant.KeyPress
        ' Typed periods become commas, so the amount is written with a comma as decimal separator.
        If e.KeyChar = "." Then e.KeyChar = ","
        If e.KeyChar = Chr(13) Then RetornoCantidad()
    End Sub

    Private Sub Clientes_PAGO_MAN_FEC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Now
    End Sub
End Class

''' <summary>
''' Dialog that collects an amount in tcant and a date in fecha1, which starts at the current time;
''' the menu or Enter checks the amount and closes the dialog.
''' </summary>
Public Class Proveedores_PAGO_MAN_FECHA

    ''' <summary>
    ''' Non-numeric text shows an error, leaves the dialog open and returns 0; valid text closes the
    ''' dialog before being converted.
    ''' </summary>
    Public Function RetornoCantidad() As Double
        If Not IsNumeric(tcant.Text) Then
            MsgBox("El importe ingresado es incorrecto.", MsgBoxStyle.Critical, vsistema_nombre)
        Else
            Me.Close()
            Return CDbl(tcant.Text)
        End If
    End Function

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        RetornoCantidad()
    End Sub

    Private Sub tcant_KeyPress1(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tcant.KeyPress

        ' Typed periods become commas.
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If

        If e.KeyChar = Chr(13) Then
            RetornoCantidad()
        End If
    End Sub

    Private Sub Proveedores_PAGO_MAN_FEC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Now
    End Sub

End Class

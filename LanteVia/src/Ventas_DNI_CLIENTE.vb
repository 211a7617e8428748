''' <summary>
''' Collects a customer DNI/CUIT in a dialog that the caller reads through ReturnDNI once the form
''' closes. Both the Apply menu and the Enter key reject text shorter than six characters and
''' refocus the box before closing, while Escape closes without any check.
''' </summary>
Public Class Ventas_DNI_CLIENTE


    ''' <summary>
    ''' Returns the box text unvalidated, including short or empty text after an Escape close.
    ''' </summary>
    Public Function ReturnDNI()
        Return tDNI.Text
    End Function
    Private Sub menuAplicar_Click(sender As System.Object, e As System.EventArgs) Handles menuAplicar.Click
        If Len(tDNI.Text) < 6 Then
            MsgBox("Error en DNI ingresado", vbCritical, "ATENCION")
            tDNI.Focus()
            Return
        End If
        Me.Close()
    End Sub

    Private Sub tDNI_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tDNI.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Len counts characters of any kind, so six letters also pass.
            If Len(tDNI.Text) < 6 Then
                MsgBox("Error en DNI ingresado", vbCritical, "ATENCION")
                tDNI.Focus()
                Return
            End If
            Me.Close()
        End If
    End Sub

    Private Sub Ventas_DNI_CLIENTE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The threshold amount is read from inicioCentral on every load.
        Label4.Text = "Ingrese DNI/CUIT para Factura B superior a los $" + inicioCentral.vIMPORTE_MAXIMO_AFIP.ToString() + " y presione el boton Apliocar o Enter para guardar los cambios."
    End Sub
End Class

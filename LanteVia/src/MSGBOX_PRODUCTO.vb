''' <summary>
''' Closes this message form from its close button, which also disposes it, or when the user presses
''' the Escape key.
''' </summary>
Public Class MSGBOX_PRODUCTO

    Private Sub bcerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bcerrar.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MSGBOX_PRODUCTO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(27) Then
            ' Marks the Escape key as handled so it is not processed any further.
            e.Handled = True
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' Pide la clave de un Administrador antes de una operacion protegida. El llamador lee
''' ConfirmacionCorrecta y RecuperoUsuario despues de ShowDialog; cerrar o Esc deja la
''' confirmacion en False.
''' </summary>
Public Class Password_CONF

    Private vUsuario As String = ""

    Public Function ConfirmacionCorrecta() As Boolean
        Return vUsuario <> ""
    End Function

    Public Function RecuperoUsuario() As String
        Return vUsuario
    End Function

    ''' <summary>Usuario de la clave ingresada, "" si no corresponde a ninguno permitido.</summary>
    Protected Overridable Function RecuperoNombre(ByVal unaClave As String) As String
        Return LIBRERIAS.Recupero_USER_NAME_ADMIN(unaClave)
    End Function

    Private Sub Confirmo()
        vUsuario = RecuperoNombre(tclave.Text)
        Me.Close()
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        Confirmo()
    End Sub

    Private Sub Password_CONF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            Confirmo()
        End If
    End Sub
End Class

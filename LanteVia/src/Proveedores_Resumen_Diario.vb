''' <summary>
''' Asks the day of the supplier orders summary. After ShowDialog the caller reads RetornoFecha and
''' prints the summary only when vseleccion is True (Aplicar or Enter; closing leaves it False).
''' </summary>
Public Class Proveedores_Resumen_Diario
    Public vseleccion As Boolean = False

    Public Function RetornoFecha() As Date
        Return fecha1.Value
    End Function

    Private Sub Proveedores_Resumen_Diario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fecha1.Value = Now
    End Sub

    Private Sub menuAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAplicar.Click
        vseleccion = True
        Me.Close()
    End Sub

    Private Sub Proveedores_Resumen_Diario_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
            Me.Close()
        End If
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            vseleccion = True
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' El mismo pedido de clave que Password_CONF, pero acepta la clave de cualquier usuario.
''' </summary>
Public Class Password_CONF_USER
    Inherits Password_CONF

    Public Sub New()
        MyBase.New()
        Me.Name = "Password_CONF_USER"
        Me.Text = "CONFIRMACION DE CLAVE DE USUARIO"
        Me.Label4.Text = "Esta operacion requiere la clave de un usuario del sistema. Ingresela y presione Enter o Aceptar."
    End Sub

    Protected Overrides Function RecuperoNombre(ByVal unaClave As String) As String
        Return LIBRERIAS.Recupero_USER_NAME(unaClave)
    End Function
End Class

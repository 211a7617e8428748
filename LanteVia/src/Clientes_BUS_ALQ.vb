''' <summary>
''' La busqueda de clientes de Clientes_BUS, abierta desde los alquileres.
''' </summary>
Public Class Clientes_BUS_ALQ
    Inherits Clientes_BUS

    Public Sub New()
        MyBase.New()
        Me.Name = "Clientes_BUS_ALQ"
        vtitulo = "BUSQUEDA DE CLIENTES - ALQUILERES"
    End Sub
End Class

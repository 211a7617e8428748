''' <summary>
''' Configuracion de la factura A preimpresa: la pantalla de Configuracion_FactB sobre las filas
''' "FacturaA" de conf_facturas y conf_sistema.sys_can_item_fa.
''' </summary>
Public Class Configuracion_FactA
    Inherits Configuracion_FactB

    Public Sub New()
        MyBase.New()
        Me.Name = "Configuracion_FactA"
        vfactura = "FacturaA"
    End Sub
End Class

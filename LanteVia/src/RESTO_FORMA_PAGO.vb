''' <summary>
''' Forma de pago de la mesa en RESTO_ABM: el mismo dialogo que VENTAS_FORMA_PAGO, que aqui lee y
''' escribe RESTO_ABM.vventa.
''' </summary>
Public Class RESTO_FORMA_PAGO

    Protected Overrides Function Venta() As VENTAS_Class
        Return RESTO_ABM.vventa
    End Function
End Class

''' <summary>
''' Cierre de caja temporal (VENTAS_ABM, con clave de administrador): la ventana de Caja_Cierre con
''' los mismos totales de la caja abierta, sin cerrarla; solo imprime (desde caja_temp).
''' </summary>
Public Class Caja_Cierre_Temporal

    Public Sub New()
        InitializeComponent()
        vTemporal = True
    End Sub
End Class

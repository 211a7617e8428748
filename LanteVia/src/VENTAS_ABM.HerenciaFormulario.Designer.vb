Partial Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RESTO_FORMA_PAGO
    Inherits VENTAS_FORMA_PAGO

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'RESTO_FORMA_PAGO
        '
        Me.Name = "RESTO_FORMA_PAGO"
        Me.ResumeLayout(False)

    End Sub
End Class

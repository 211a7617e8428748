<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Caja_Cierre_Temporal
    Inherits Caja_Cierre

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Caja_Cierre_Temporal
        '
        Me.Name = "Caja_Cierre_Temporal"
        Me.Text = "Cierre de Caja Temporal"
        Me.ResumeLayout(False)

    End Sub
End Class

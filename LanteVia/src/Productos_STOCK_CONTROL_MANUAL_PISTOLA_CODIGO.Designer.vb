<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO
    Inherits Productos_STOCK_CONTROL_MANUAL

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tcodigo = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(600, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 16)
        Me.Label4.Text = "Codigo Leido"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcodigo
        '
        Me.tcodigo.BackColor = System.Drawing.Color.LightYellow
        Me.tcodigo.Location = New System.Drawing.Point(700, 21)
        Me.tcodigo.Name = "tcodigo"
        Me.tcodigo.Size = New System.Drawing.Size(165, 22)
        Me.tcodigo.TabIndex = 0
        '
        'Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tcodigo)
        Me.Label1.Text = "1º Lea con la lectora el codigo de cada unidad contada (cada lectura suma 1 a Contado; tambien puede escribir la cantidad).  2º Presione Aplicar Control: el stock contado reemplaza al del deposito."
        Me.Name = "Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO"
        Me.Text = "CONTROL MANUAL DE STOCK CON LECTORA DE CODIGOS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tcodigo As System.Windows.Forms.TextBox
End Class

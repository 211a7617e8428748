<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VENTAS_Libro_IVA_MOD
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ldatos = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tfec = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.tpto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tnro = New LanteVia.NumericTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.t21 = New LanteVia.NumericTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.t10 = New LanteVia.NumericTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.t27 = New LanteVia.NumericTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tnograv = New LanteVia.NumericTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.timpint = New LanteVia.NumericTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ttot = New LanteVia.NumericTextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ldatos
        '
        Me.ldatos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldatos.Location = New System.Drawing.Point(12, 35)
        Me.ldatos.Name = "ldatos"
        Me.ldatos.Size = New System.Drawing.Size(536, 36)
        Me.ldatos.TabIndex = 12
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(560, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(69, 22)
        Me.menuGuardar.Text = "Guardar"
        Me.menuGuardar.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Fecha Facturacion:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec
        '
        Me.tfec.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.tfec.Location = New System.Drawing.Point(146, 90)
        Me.tfec.Name = "tfec"
        Me.tfec.Size = New System.Drawing.Size(120, 22)
        Me.tfec.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Punto de Venta:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpto
        '
        Me.tpto.Location = New System.Drawing.Point(146, 122)
        Me.tpto.Name = "tpto"
        Me.tpto.Size = New System.Drawing.Size(120, 22)
        Me.tpto.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Nro Comprobante:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tnro
        '
        Me.tnro.AllowSpace = False
        Me.tnro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tnro.Location = New System.Drawing.Point(146, 154)
        Me.tnro.Name = "tnro"
        Me.tnro.Size = New System.Drawing.Size(120, 22)
        Me.tnro.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(280, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Importe IVA 21%:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't21
        '
        Me.t21.AllowSpace = False
        Me.t21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.t21.Location = New System.Drawing.Point(414, 90)
        Me.t21.Name = "t21"
        Me.t21.Size = New System.Drawing.Size(120, 22)
        Me.t21.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(280, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Importe IVA 10,5%:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't10
        '
        Me.t10.AllowSpace = False
        Me.t10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.t10.Location = New System.Drawing.Point(414, 122)
        Me.t10.Name = "t10"
        Me.t10.Size = New System.Drawing.Size(120, 22)
        Me.t10.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(280, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Importe IVA 27%:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't27
        '
        Me.t27.AllowSpace = False
        Me.t27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.t27.Location = New System.Drawing.Point(414, 154)
        Me.t27.Name = "t27"
        Me.t27.Size = New System.Drawing.Size(120, 22)
        Me.t27.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(280, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "No Gravado:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tnograv
        '
        Me.tnograv.AllowSpace = False
        Me.tnograv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tnograv.Location = New System.Drawing.Point(414, 186)
        Me.tnograv.Name = "tnograv"
        Me.tnograv.Size = New System.Drawing.Size(120, 22)
        Me.tnograv.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(280, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Imp. Internos:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'timpint
        '
        Me.timpint.AllowSpace = False
        Me.timpint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.timpint.Location = New System.Drawing.Point(414, 218)
        Me.timpint.Name = "timpint"
        Me.timpint.Size = New System.Drawing.Size(120, 22)
        Me.timpint.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(280, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttot
        '
        Me.ttot.AllowSpace = False
        Me.ttot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttot.ReadOnly = True
        Me.ttot.TabStop = False
        Me.ttot.Location = New System.Drawing.Point(414, 250)
        Me.ttot.Name = "ttot"
        Me.ttot.Size = New System.Drawing.Size(120, 22)
        Me.ttot.TabIndex = 8
        '
        'VENTAS_Libro_IVA_MOD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 290)
        Me.Controls.Add(Me.tfec)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tpto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tnro)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.t21)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.t10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.t27)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tnograv)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.timpint)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ttot)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ldatos)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VENTAS_Libro_IVA_MOD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MODIFICACION DE DATOS FISCALES DE LA VENTA"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ldatos As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfec As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tpto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tnro As NumericTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents t21 As NumericTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents t10 As NumericTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t27 As NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tnograv As NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents timpint As NumericTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ttot As NumericTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_RES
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
        Me.ltitulo = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tstock = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tcritico = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tcosto = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tprecio = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tmejor = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tpeor = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tultimo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tvendida = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.ForeColor = System.Drawing.Color.Maroon
        Me.ltitulo.Location = New System.Drawing.Point(12, 84)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(357, 22)
        Me.ltitulo.TabIndex = 74
        Me.ltitulo.Text = "P R O D U C T O    D E S C R I P C I O N"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.baner_resumen1
        Me.PictureBox1.Location = New System.Drawing.Point(-26, -6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(862, 51)
        Me.PictureBox1.TabIndex = 77
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(16, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 15)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Stock Actual"
        '
        'tstock
        '
        Me.tstock.Location = New System.Drawing.Point(16, 148)
        Me.tstock.Name = "tstock"
        Me.tstock.ReadOnly = True
        Me.tstock.Size = New System.Drawing.Size(118, 20)
        Me.tstock.TabIndex = 81
        Me.tstock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(150, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 15)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Stock Critico"
        '
        'tcritico
        '
        Me.tcritico.Location = New System.Drawing.Point(150, 148)
        Me.tcritico.Name = "tcritico"
        Me.tcritico.ReadOnly = True
        Me.tcritico.Size = New System.Drawing.Size(118, 20)
        Me.tcritico.TabIndex = 83
        Me.tcritico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(284, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 15)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Costo"
        '
        'tcosto
        '
        Me.tcosto.Location = New System.Drawing.Point(284, 148)
        Me.tcosto.Name = "tcosto"
        Me.tcosto.ReadOnly = True
        Me.tcosto.Size = New System.Drawing.Size(118, 20)
        Me.tcosto.TabIndex = 85
        Me.tcosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(418, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 15)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Precio Lista 1"
        '
        'tprecio
        '
        Me.tprecio.Location = New System.Drawing.Point(418, 148)
        Me.tprecio.Name = "tprecio"
        Me.tprecio.ReadOnly = True
        Me.tprecio.Size = New System.Drawing.Size(118, 20)
        Me.tprecio.TabIndex = 87
        Me.tprecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(16, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(520, 15)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Mejor Precio de Compra (Proveedor)"
        '
        'tmejor
        '
        Me.tmejor.Location = New System.Drawing.Point(16, 200)
        Me.tmejor.Name = "tmejor"
        Me.tmejor.ReadOnly = True
        Me.tmejor.Size = New System.Drawing.Size(520, 20)
        Me.tmejor.TabIndex = 89
        Me.tmejor.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(16, 234)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(520, 15)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Peor Precio de Compra (Proveedor)"
        '
        'tpeor
        '
        Me.tpeor.Location = New System.Drawing.Point(16, 252)
        Me.tpeor.Name = "tpeor"
        Me.tpeor.ReadOnly = True
        Me.tpeor.Size = New System.Drawing.Size(520, 20)
        Me.tpeor.TabIndex = 91
        Me.tpeor.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(16, 286)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(520, 15)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "Ultimo Precio de Compra (Proveedor)"
        '
        'tultimo
        '
        Me.tultimo.Location = New System.Drawing.Point(16, 304)
        Me.tultimo.Name = "tultimo"
        Me.tultimo.ReadOnly = True
        Me.tultimo.Size = New System.Drawing.Size(520, 20)
        Me.tultimo.TabIndex = 93
        Me.tultimo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(16, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 15)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Cantidad Vendida (ultimos 30 dias)"
        '
        'tvendida
        '
        Me.tvendida.Location = New System.Drawing.Point(16, 356)
        Me.tvendida.Name = "tvendida"
        Me.tvendida.ReadOnly = True
        Me.tvendida.Size = New System.Drawing.Size(118, 20)
        Me.tvendida.TabIndex = 95
        Me.tvendida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Productos_RES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.tstock)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tcritico)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tcosto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tprecio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tmejor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tpeor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tultimo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tvendida)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_RES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RESUMEN DEL PRODUCTO"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tstock As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tcritico As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tcosto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tprecio As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tmejor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tpeor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tultimo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tvendida As System.Windows.Forms.TextBox
End Class

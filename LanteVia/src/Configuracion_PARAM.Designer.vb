<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion_PARAM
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.lcampo = New System.Windows.Forms.Label
        Me.cnegrita = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tizq = New LanteVia.NumericTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tsup = New LanteVia.NumericTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ttam = New LanteVia.NumericTextBox
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGuardar, Me.ToolStripSeparator5, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(330, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'lcampo
        '
        Me.lcampo.AutoSize = True
        Me.lcampo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcampo.Location = New System.Drawing.Point(20, 40)
        Me.lcampo.Name = "lcampo"
        Me.lcampo.Size = New System.Drawing.Size(60, 19)
        Me.lcampo.TabIndex = 14
        Me.lcampo.Text = "Campo"
        '
        'cnegrita
        '
        Me.cnegrita.AutoSize = True
        Me.cnegrita.Location = New System.Drawing.Point(190, 172)
        Me.cnegrita.Name = "cnegrita"
        Me.cnegrita.Size = New System.Drawing.Size(70, 20)
        Me.cnegrita.TabIndex = 4
        Me.cnegrita.Text = "Negrita"
        Me.cnegrita.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Margen Izquierdo (cm)"
        '
        'tizq
        '
        Me.tizq.AllowSpace = False
        Me.tizq.Location = New System.Drawing.Point(190, 80)
        Me.tizq.MaxLength = 6
        Me.tizq.Name = "tizq"
        Me.tizq.Size = New System.Drawing.Size(80, 22)
        Me.tizq.TabIndex = 1
        Me.tizq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Margen Superior (cm)"
        '
        'tsup
        '
        Me.tsup.AllowSpace = False
        Me.tsup.Location = New System.Drawing.Point(190, 110)
        Me.tsup.MaxLength = 6
        Me.tsup.Name = "tsup"
        Me.tsup.Size = New System.Drawing.Size(80, 22)
        Me.tsup.TabIndex = 2
        Me.tsup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Tamaño Tipografia"
        '
        'ttam
        '
        Me.ttam.AllowSpace = False
        Me.ttam.Location = New System.Drawing.Point(190, 140)
        Me.ttam.MaxLength = 6
        Me.ttam.Name = "ttam"
        Me.ttam.Size = New System.Drawing.Size(80, 22)
        Me.ttam.TabIndex = 3
        Me.ttam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Configuracion_PARAM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 210)
        Me.Controls.Add(Me.cnegrita)
        Me.Controls.Add(Me.tizq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tsup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ttam)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lcampo)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configuracion_PARAM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIGURACION DE CAMPO"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcampo As System.Windows.Forms.Label
    Friend WithEvents cnegrita As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tizq As LanteVia.NumericTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tsup As LanteVia.NumericTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ttam As LanteVia.NumericTextBox
End Class

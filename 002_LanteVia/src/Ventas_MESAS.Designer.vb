<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ventas_MESAS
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuActualizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.panelMesas = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuActualizar, Me.ToolStripSeparator5, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(660, 25)
        Me.ToolStrip.TabIndex = 7
        '
        'menuActualizar
        '
        Me.menuActualizar.Image = My.Resources.Resources.refresh
        Me.menuActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuActualizar.Name = "menuActualizar"
        Me.menuActualizar.Size = New System.Drawing.Size(79, 22)
        Me.menuActualizar.Text = "Actualizar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        '
        'panelMesas
        '
        Me.panelMesas.AutoScroll = True
        Me.panelMesas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMesas.Location = New System.Drawing.Point(0, 25)
        Me.panelMesas.Name = "panelMesas"
        Me.panelMesas.Padding = New System.Windows.Forms.Padding(6)
        Me.panelMesas.Size = New System.Drawing.Size(660, 415)
        Me.panelMesas.TabIndex = 0
        '
        'Ventas_MESAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 440)
        Me.Controls.Add(Me.panelMesas)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "Ventas_MESAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mesas"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelMesas As System.Windows.Forms.FlowLayoutPanel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ALQUILER_GESTION
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuDuplicado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuDevolucion = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tnro = New System.Windows.Forms.TextBox()
        Me.ldatos = New System.Windows.Forms.Label()
        Me.lest = New System.Windows.Forms.Label()
        Me.ltot = New System.Windows.Forms.Label()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBuscar, Me.ToolStripSeparator1, Me.menuImprimir, Me.ToolStripSeparator2, Me.menuDuplicado, Me.ToolStripSeparator3, Me.menuDevolucion, Me.ToolStripSeparator4, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuBuscar
        '
        Me.menuBuscar.Image = My.Resources.find
        Me.menuBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBuscar.Name = "menuBuscar"
        Me.menuBuscar.Size = New System.Drawing.Size(72, 22)
        Me.menuBuscar.Text = "Buscar"
        Me.menuBuscar.ToolTipText = "Buscar el numero ingresado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuImprimir
        '
        Me.menuImprimir.Image = My.Resources.printer
        Me.menuImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuImprimir.Name = "menuImprimir"
        Me.menuImprimir.Size = New System.Drawing.Size(86, 22)
        Me.menuImprimir.Text = "Imprimir"
        Me.menuImprimir.ToolTipText = "Reimprimir el remito del alquiler"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuDuplicado
        '
        Me.menuDuplicado.Image = My.Resources.print_ico_blue
        Me.menuDuplicado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuDuplicado.Name = "menuDuplicado"
        Me.menuDuplicado.Size = New System.Drawing.Size(156, 22)
        Me.menuDuplicado.Text = "Imprimir Duplicado"
        Me.menuDuplicado.ToolTipText = "Reimprimir el duplicado del remito del alquiler"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'menuDevolucion
        '
        Me.menuDevolucion.Image = My.Resources.back
        Me.menuDevolucion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuDevolucion.Name = "menuDevolucion"
        Me.menuDevolucion.Size = New System.Drawing.Size(100, 22)
        Me.menuDevolucion.Text = "Devolucion"
        Me.menuDevolucion.ToolTipText = "Registrar la devolucion de los productos alquilados"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(65, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Alquiler Nro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tnro
        '
        Me.tnro.Location = New System.Drawing.Point(128, 41)
        Me.tnro.Name = "tnro"
        Me.tnro.Size = New System.Drawing.Size(110, 22)
        Me.tnro.TabIndex = 0
        '
        'ldatos
        '
        Me.ldatos.Location = New System.Drawing.Point(12, 74)
        Me.ldatos.Name = "ldatos"
        Me.ldatos.Size = New System.Drawing.Size(560, 90)
        Me.ldatos.TabIndex = 21
        '
        'lest
        '
        Me.lest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lest.Location = New System.Drawing.Point(580, 74)
        Me.lest.Name = "lest"
        Me.lest.Size = New System.Drawing.Size(200, 22)
        Me.lest.TabIndex = 22
        Me.lest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltot
        '
        Me.ltot.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltot.Location = New System.Drawing.Point(580, 104)
        Me.ltot.Name = "ltot"
        Me.ltot.Size = New System.Drawing.Size(200, 22)
        Me.ltot.TabIndex = 23
        Me.ltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.Location = New System.Drawing.Point(12, 172)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(768, 316)
        Me.grilla.TabIndex = 16
        '
        'ALQUILER_GESTION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 500)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ltot)
        Me.Controls.Add(Me.lest)
        Me.Controls.Add(Me.ldatos)
        Me.Controls.Add(Me.tnro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ALQUILER_GESTION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTION DE ALQUILERES"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuDuplicado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuDevolucion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tnro As System.Windows.Forms.TextBox
    Friend WithEvents ldatos As System.Windows.Forms.Label
    Friend WithEvents lest As System.Windows.Forms.Label
    Friend WithEvents ltot As System.Windows.Forms.Label
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
End Class

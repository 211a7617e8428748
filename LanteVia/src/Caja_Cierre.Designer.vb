<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Caja_Cierre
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
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.lapertura = New System.Windows.Forms.Label()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.lresumen = New System.Windows.Forms.Label()
        Me.lcaja = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.treal = New LanteVia.NumericTextBox()
        Me.ldif = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGuardar, Me.ToolStripSeparator5, Me.menuImprimir, Me.ToolStripSeparator1, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(720, 25)
        Me.ToolStrip.TabIndex = 7
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(90, 22)
        Me.menuGuardar.Text = "Cerrar Caja"
        Me.menuGuardar.ToolTipText = "Cerrar la caja e imprimir el informe"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuImprimir
        '
        Me.menuImprimir.Image = My.Resources.Resources.printer
        Me.menuImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuImprimir.Name = "menuImprimir"
        Me.menuImprimir.Size = New System.Drawing.Size(73, 22)
        Me.menuImprimir.Text = "Imprimir"
        Me.menuImprimir.ToolTipText = "Imprimir los totales actuales sin cerrar la caja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.banner_blue
        Me.PictureBox1.Location = New System.Drawing.Point(0, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(720, 55)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(5, 58)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(150, 19)
        Me.ltitulo.TabIndex = 18
        Me.ltitulo.Text = "CIERRE DE CAJA"
        '
        'lapertura
        '
        Me.lapertura.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lapertura.Location = New System.Drawing.Point(9, 92)
        Me.lapertura.Name = "lapertura"
        Me.lapertura.Size = New System.Drawing.Size(700, 18)
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grilla.Location = New System.Drawing.Point(9, 115)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.RowHeadersVisible = False
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(700, 240)
        Me.grilla.TabIndex = 1
        Me.grilla.TabStop = False
        '
        'lresumen
        '
        Me.lresumen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lresumen.Location = New System.Drawing.Point(9, 362)
        Me.lresumen.Name = "lresumen"
        Me.lresumen.Size = New System.Drawing.Size(700, 36)
        '
        'lcaja
        '
        Me.lcaja.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcaja.Location = New System.Drawing.Point(9, 405)
        Me.lcaja.Name = "lcaja"
        Me.lcaja.Size = New System.Drawing.Size(300, 22)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(315, 408)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 16)
        Me.Label1.Text = "Total Contado $"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'treal
        '
        Me.treal.AllowSpace = False
        Me.treal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treal.Location = New System.Drawing.Point(450, 404)
        Me.treal.Name = "treal"
        Me.treal.Size = New System.Drawing.Size(110, 25)
        Me.treal.TabIndex = 0
        Me.treal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ldif
        '
        Me.ldif.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldif.Location = New System.Drawing.Point(566, 408)
        Me.ldif.Name = "ldif"
        Me.ldif.Size = New System.Drawing.Size(150, 16)
        '
        'Caja_Cierre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 440)
        Me.Controls.Add(Me.ldif)
        Me.Controls.Add(Me.treal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lcaja)
        Me.Controls.Add(Me.lresumen)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.lapertura)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Caja_Cierre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cierre de Caja"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents lapertura As System.Windows.Forms.Label
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents lresumen As System.Windows.Forms.Label
    Friend WithEvents lcaja As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents treal As LanteVia.NumericTextBox
    Friend WithEvents ldif As System.Windows.Forms.Label
End Class

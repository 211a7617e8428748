<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BUSCAR_REMITO_O_FACTURA_VINCULANTE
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BUSCAR_REMITO_O_FACTURA_VINCULANTE))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarRemitoACompactacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lcant = New System.Windows.Forms.Label()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(696, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuExportar
        '
        Me.menuExportar.Image = My.Resources.Resources.excel
        Me.menuExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuExportar.Name = "menuExportar"
        Me.menuExportar.Size = New System.Drawing.Size(71, 22)
        Me.menuExportar.Text = "Exportar"
        Me.menuExportar.ToolTipText = "Exportar a Excel el Listado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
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
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.Location = New System.Drawing.Point(11, 86)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(663, 407)
        Me.grilla.TabIndex = 16
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarRemitoACompactacionToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(135, 26)
        '
        'AgregarRemitoACompactacionToolStripMenuItem
        '
        Me.AgregarRemitoACompactacionToolStripMenuItem.Image = My.Resources.Resources.add_icon16x16
        Me.AgregarRemitoACompactacionToolStripMenuItem.Name = "AgregarRemitoACompactacionToolStripMenuItem"
        Me.AgregarRemitoACompactacionToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AgregarRemitoACompactacionToolStripMenuItem.Text = "Seleccionar"
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(9, 499)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 51
        Me.lcant.Text = "Cantidad de Registros: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(664, 35)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "SELECCIONE UN REMITO O FACTURA VINCULANTE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BUSCAR_REMITO_O_FACTURA_VINCULANTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 524)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.lcant)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "BUSCAR_REMITO_O_FACTURA_VINCULANTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELECCIONE UN REMITO O FACTURA VINCULANTE"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AgregarRemitoACompactacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

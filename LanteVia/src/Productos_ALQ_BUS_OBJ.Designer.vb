<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_ALQ_BUS_OBJ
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_ALQ_BUS_OBJ))
        Me.ltitulo = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuExportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SeleccionarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnviarAEtiquetasCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tbus = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lcant = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmatprim = New System.Windows.Forms.CheckBox
        Me.lPrecioPesos = New System.Windows.Forms.Label
        Me.lCotizacion = New System.Windows.Forms.Label
        Me.pImagenTipo = New System.Windows.Forms.PictureBox
        Me.cstock = New System.Windows.Forms.CheckBox
        Me.tcodigo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        resources.ApplyResources(Me.ltitulo, "ltitulo")
        Me.ltitulo.Name = "ltitulo"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuExportar
        '
        Me.menuExportar.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.menuExportar, "menuExportar")
        Me.menuExportar.Name = "menuExportar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        resources.ApplyResources(Me.menuSalir, "menuSalir")
        Me.menuSalir.Name = "menuSalir"
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla, "grilla")
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.StandardTab = True
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeleccionarProductoToolStripMenuItem, Me.AbrirProductoToolStripMenuItem, Me.EnviarAEtiquetasToolStripMenuItem, Me.EnviarAEtiquetasCantidadToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.ContextMenuGrilla, "ContextMenuGrilla")
        '
        'SeleccionarProductoToolStripMenuItem
        '
        Me.SeleccionarProductoToolStripMenuItem.Image = My.Resources.Resources.agregar
        Me.SeleccionarProductoToolStripMenuItem.Name = "SeleccionarProductoToolStripMenuItem"
        resources.ApplyResources(Me.SeleccionarProductoToolStripMenuItem, "SeleccionarProductoToolStripMenuItem")
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        resources.ApplyResources(Me.AbrirProductoToolStripMenuItem, "AbrirProductoToolStripMenuItem")
        '
        'EnviarAEtiquetasToolStripMenuItem
        '
        Me.EnviarAEtiquetasToolStripMenuItem.Image = My.Resources.Resources.etiqueta_dondola
        Me.EnviarAEtiquetasToolStripMenuItem.Name = "EnviarAEtiquetasToolStripMenuItem"
        resources.ApplyResources(Me.EnviarAEtiquetasToolStripMenuItem, "EnviarAEtiquetasToolStripMenuItem")
        '
        'EnviarAEtiquetasCantidadToolStripMenuItem
        '
        Me.EnviarAEtiquetasCantidadToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasCantidadToolStripMenuItem.Name = "EnviarAEtiquetasCantidadToolStripMenuItem"
        resources.ApplyResources(Me.EnviarAEtiquetasCantidadToolStripMenuItem, "EnviarAEtiquetasCantidadToolStripMenuItem")
        '
        'tbus
        '
        resources.ApplyResources(Me.tbus, "tbus")
        Me.tbus.Name = "tbus"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lcant
        '
        resources.ApplyResources(Me.lcant, "lcant")
        Me.lcant.Name = "lcant"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmatprim
        '
        resources.ApplyResources(Me.cmatprim, "cmatprim")
        Me.cmatprim.Name = "cmatprim"
        Me.cmatprim.UseVisualStyleBackColor = True
        '
        'lPrecioPesos
        '
        resources.ApplyResources(Me.lPrecioPesos, "lPrecioPesos")
        Me.lPrecioPesos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lPrecioPesos.Name = "lPrecioPesos"
        '
        'lCotizacion
        '
        resources.ApplyResources(Me.lCotizacion, "lCotizacion")
        Me.lCotizacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lCotizacion.Name = "lCotizacion"
        '
        'pImagenTipo
        '
        resources.ApplyResources(Me.pImagenTipo, "pImagenTipo")
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.TabStop = False
        '
        'cstock
        '
        resources.ApplyResources(Me.cstock, "cstock")
        Me.cstock.Checked = True
        Me.cstock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cstock.Name = "cstock"
        Me.cstock.UseVisualStyleBackColor = True
        '
        'tcodigo
        '
        resources.ApplyResources(Me.tcodigo, "tcodigo")
        Me.tcodigo.Name = "tcodigo"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Productos_ALQ_BUS_OBJ
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tcodigo)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lCotizacion)
        Me.Controls.Add(Me.cstock)
        Me.Controls.Add(Me.lPrecioPesos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmatprim)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.tbus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_ALQ_BUS_OBJ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents tbus As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasCantidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmatprim As System.Windows.Forms.CheckBox
    Friend WithEvents lPrecioPesos As System.Windows.Forms.Label
    Friend WithEvents lCotizacion As System.Windows.Forms.Label
    Friend WithEvents pImagenTipo As System.Windows.Forms.PictureBox
    Friend WithEvents cstock As System.Windows.Forms.CheckBox
    Friend WithEvents tcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CONF_PROD_BUS_ACTUALIZAR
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CONF_PROD_BUS_ACTUALIZAR))
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SeleccionarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lcant = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmatprim = New System.Windows.Forms.CheckBox()
        Me.lPrecioPesos = New System.Windows.Forms.Label()
        Me.lCotizacion = New System.Windows.Forms.Label()
        Me.pImagenTipo = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        Me.lUltimaActualizacion = New System.Windows.Forms.Label()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.fecha2 = New System.Windows.Forms.DateTimePicker()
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
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.requerir
        resources.ApplyResources(Me.menuNuevo, "menuNuevo")
        Me.menuNuevo.Name = "menuNuevo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ctipo
        '
        Me.ctipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ctipo, "ctipo")
        Me.ctipo.FormattingEnabled = True
        Me.ctipo.Items.AddRange(New Object() {resources.GetString("ctipo.Items"), resources.GetString("ctipo.Items1")})
        Me.ctipo.Name = "ctipo"
        '
        'lUltimaActualizacion
        '
        resources.ApplyResources(Me.lUltimaActualizacion, "lUltimaActualizacion")
        Me.lUltimaActualizacion.Name = "lUltimaActualizacion"
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'fecha1
        '
        resources.ApplyResources(Me.fecha1, "fecha1")
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fecha1.Name = "fecha1"
        '
        'fecha2
        '
        resources.ApplyResources(Me.fecha2, "fecha2")
        Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fecha2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.fecha2.Name = "fecha2"
        '
        'CONF_PROD_BUS_ACTUALIZAR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fecha2)
        Me.Controls.Add(Me.fecha1)
        Me.Controls.Add(Me.lUltimaActualizacion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ctipo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.lCotizacion)
        Me.Controls.Add(Me.lPrecioPesos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmatprim)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.tbus)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CONF_PROD_BUS_ACTUALIZAR"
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
    Friend WithEvents lUltimaActualizacion As System.Windows.Forms.Label
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
End Class

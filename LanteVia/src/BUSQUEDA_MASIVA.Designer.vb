<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BUSQUEDA_MASIVA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BUSQUEDA_MASIVA))
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuAgregarTodos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.brefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lConsultarSucursal = New System.Windows.Forms.ToolStripSeparator()
        Me.mConsultarSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lcant = New System.Windows.Forms.Label()
        Me.ctodos = New System.Windows.Forms.CheckBox()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.lPrecioPesos = New System.Windows.Forms.Label()
        Me.lCotizacion = New System.Windows.Forms.Label()
        Me.pImagenTipo = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmarca = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        resources.ApplyResources(Me.ltitulo, "ltitulo")
        Me.ltitulo.Name = "ltitulo"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAgregarTodos, Me.ToolStripSeparator7, Me.menuExportar, Me.ToolStripSeparator4, Me.brefresh, Me.ToolStripSeparator1, Me.menuSalir})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuAgregarTodos
        '
        Me.menuAgregarTodos.Image = My.Resources.Resources.requerir
        resources.ApplyResources(Me.menuAgregarTodos, "menuAgregarTodos")
        Me.menuAgregarTodos.Name = "menuAgregarTodos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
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
        'brefresh
        '
        Me.brefresh.Image = My.Resources.Resources.refresh
        resources.ApplyResources(Me.brefresh, "brefresh")
        Me.brefresh.Name = "brefresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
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
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem, Me.EnviarAEtiquetasToolStripMenuItem, Me.EnviarAEtiquetasCantidadToolStripMenuItem, Me.lConsultarSucursal, Me.mConsultarSucursal})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.ContextMenuGrilla, "ContextMenuGrilla")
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
        'lConsultarSucursal
        '
        Me.lConsultarSucursal.Name = "lConsultarSucursal"
        resources.ApplyResources(Me.lConsultarSucursal, "lConsultarSucursal")
        '
        'mConsultarSucursal
        '
        Me.mConsultarSucursal.Name = "mConsultarSucursal"
        resources.ApplyResources(Me.mConsultarSucursal, "mConsultarSucursal")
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
        'cprov
        '
        Me.cprov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cprov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cprov, "cprov")
        Me.cprov.FormattingEnabled = True
        Me.cprov.Name = "cprov"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lcant
        '
        resources.ApplyResources(Me.lcant, "lcant")
        Me.lcant.Name = "lcant"
        '
        'ctodos
        '
        resources.ApplyResources(Me.ctodos, "ctodos")
        Me.ctodos.Name = "ctodos"
        Me.ctodos.UseVisualStyleBackColor = True
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.Banner2
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmarca
        '
        Me.cmarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmarca, "cmarca")
        Me.cmarca.FormattingEnabled = True
        Me.cmarca.Name = "cmarca"
        '
        'BUSQUEDA_MASIVA
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmarca)
        Me.Controls.Add(Me.lCotizacion)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.lPrecioPesos)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cprov)
        Me.Controls.Add(Me.ctodos)
        Me.Controls.Add(Me.tbus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.PictureBox3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BUSQUEDA_MASIVA"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents tbus As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents ctodos As System.Windows.Forms.CheckBox
    Friend WithEvents brefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasCantidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pImagenTipo As System.Windows.Forms.PictureBox
    Friend WithEvents lPrecioPesos As System.Windows.Forms.Label
    Friend WithEvents lCotizacion As System.Windows.Forms.Label
    Friend WithEvents lConsultarSucursal As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mConsultarSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAgregarTodos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmarca As System.Windows.Forms.ComboBox

End Class

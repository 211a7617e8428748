<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedores_COMPRAS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Proveedores_COMPRAS))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tbus = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.bEnvioGrillaEtiquetas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarUnProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasPorCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuContextualImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.lcant = New System.Windows.Forms.Label()
        Me.ltotal = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tfec = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tobs = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lpag = New System.Windows.Forms.Label()
        Me.lctacte = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bDatosAdicionales = New System.Windows.Forms.Button()
        Me.limp = New System.Windows.Forms.Label()
        Me.AplicarImpuestos = New System.Windows.Forms.Button()
        Me.lnroped = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tfac = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfec_per = New System.Windows.Forms.DateTimePicker()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cfpago = New System.Windows.Forms.ComboBox()
        Me.bActualizarPreciosAlGuardar = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tneto21 = New LanteVia.NumericTextBox()
        Me.timp = New LanteVia.NumericTextBox()
        Me.tperiibb = New LanteVia.NumericTextBox()
        Me.tiva21 = New LanteVia.NumericTextBox()
        Me.tpag = New LanteVia.NumericTextBox()
        Me.ttot = New LanteVia.NumericTextBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator7, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.menuBuscar, Me.tbus, Me.ToolStripLabel1, Me.ToolStripSeparator6, Me.bEnvioGrillaEtiquetas, Me.ToolStripSeparator2})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1066, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.nuevo
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(62, 22)
        Me.menuNuevo.Text = "Nuevo"
        Me.menuNuevo.ToolTipText = "Nuevo Item"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(69, 22)
        Me.menuGuardar.Text = "Guardar"
        Me.menuGuardar.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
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
        'menuBuscar
        '
        Me.menuBuscar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBuscar.Image = My.Resources.Resources.view
        Me.menuBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBuscar.Name = "menuBuscar"
        Me.menuBuscar.Size = New System.Drawing.Size(23, 22)
        Me.menuBuscar.Text = "Buscar por Codigo y Descripcion"
        '
        'tbus
        '
        Me.tbus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbus.Name = "tbus"
        Me.tbus.Size = New System.Drawing.Size(55, 25)
        ' Mono sizes a toolbar text box by its text alone; the minimum keeps it as wide as designed.
        Me.tbus.TextBox.MinimumSize = New System.Drawing.Size(55, 0)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripLabel1.Text = "Buscar Pedido"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'bEnvioGrillaEtiquetas
        '
        Me.bEnvioGrillaEtiquetas.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bEnvioGrillaEtiquetas.Image = My.Resources.Resources.etiqueta_dondola
        Me.bEnvioGrillaEtiquetas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bEnvioGrillaEtiquetas.Name = "bEnvioGrillaEtiquetas"
        Me.bEnvioGrillaEtiquetas.Size = New System.Drawing.Size(110, 22)
        Me.bEnvioGrillaEtiquetas.Text = "Enviar Etiquetas"
        Me.bEnvioGrillaEtiquetas.ToolTipText = "Salir de Ventana Actual"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(12, 317)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1042, 296)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 10
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarUnProductoToolStripMenuItem, Me.ToolStripMenuItem2, Me.AbrirProductoToolStripMenuItem, Me.VerResumenToolStripMenuItem, Me.EnviarAEtiquetasToolStripMenuItem, Me.EnviarAEtiquetasPorCantidadToolStripMenuItem, Me.ToolStripMenuItem1, Me.MenuContextualImprimir})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(239, 148)
        '
        'AgregarUnProductoToolStripMenuItem
        '
        Me.AgregarUnProductoToolStripMenuItem.Image = My.Resources.Resources.agregar
        Me.AgregarUnProductoToolStripMenuItem.Name = "AgregarUnProductoToolStripMenuItem"
        Me.AgregarUnProductoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.AgregarUnProductoToolStripMenuItem.Text = "Agregar un Producto"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(235, 6)
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        Me.AbrirProductoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.AbrirProductoToolStripMenuItem.Text = "Abrir Producto"
        '
        'VerResumenToolStripMenuItem
        '
        Me.VerResumenToolStripMenuItem.Image = My.Resources.Resources.resumen
        Me.VerResumenToolStripMenuItem.Name = "VerResumenToolStripMenuItem"
        Me.VerResumenToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.VerResumenToolStripMenuItem.Text = "Ver Resumen"
        '
        'EnviarAEtiquetasToolStripMenuItem
        '
        Me.EnviarAEtiquetasToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasToolStripMenuItem.Name = "EnviarAEtiquetasToolStripMenuItem"
        Me.EnviarAEtiquetasToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.EnviarAEtiquetasToolStripMenuItem.Text = "Enviar a Etiquetas"
        '
        'EnviarAEtiquetasPorCantidadToolStripMenuItem
        '
        Me.EnviarAEtiquetasPorCantidadToolStripMenuItem.Image = My.Resources.Resources.etiqueta_dondola
        Me.EnviarAEtiquetasPorCantidadToolStripMenuItem.Name = "EnviarAEtiquetasPorCantidadToolStripMenuItem"
        Me.EnviarAEtiquetasPorCantidadToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.EnviarAEtiquetasPorCantidadToolStripMenuItem.Text = "Enviar a Etiquetas por Cantidad"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(235, 6)
        '
        'MenuContextualImprimir
        '
        Me.MenuContextualImprimir.Image = My.Resources.Resources.delete2
        Me.MenuContextualImprimir.Name = "MenuContextualImprimir"
        Me.MenuContextualImprimir.Size = New System.Drawing.Size(238, 22)
        Me.MenuContextualImprimir.Text = "Eliminar del Pedido"
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 623)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 44
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltotal
        '
        Me.ltotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.Location = New System.Drawing.Point(872, 623)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(182, 16)
        Me.ltotal.TabIndex = 51
        Me.ltotal.Text = "Total: $"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(895, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 18)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "COMPRAS"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Maroon
        Me.ProgressBar1.Location = New System.Drawing.Point(800, 173)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(254, 17)
        Me.ProgressBar1.TabIndex = 64
        Me.ProgressBar1.Visible = False
        '
        'tfec
        '
        Me.tfec.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.CustomFormat = "dd/mm/yyyy"
        Me.tfec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec.Location = New System.Drawing.Point(142, 38)
        Me.tfec.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.tfec.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.tfec.Name = "tfec"
        Me.tfec.Size = New System.Drawing.Size(96, 22)
        Me.tfec.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(19, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 16)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Fecha de Compra"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(19, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Factura Nro"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(71, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Proveedor"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cprov
        '
        Me.cprov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cprov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cprov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cprov.FormattingEnabled = True
        Me.cprov.Location = New System.Drawing.Point(142, 94)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(462, 24)
        Me.cprov.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(808, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 39)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Este proceso afecta al Stock, tanto en la compra como en la eliminacion. NO afecta" & _
    " la lista de precios."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(19, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 16)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Total Factura $"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tobs
        '
        Me.tobs.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tobs.Location = New System.Drawing.Point(142, 213)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.Size = New System.Drawing.Size(305, 54)
        Me.tobs.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(42, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 19)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Observaciones"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lpag
        '
        Me.lpag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lpag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lpag.Location = New System.Drawing.Point(259, 188)
        Me.lpag.Name = "lpag"
        Me.lpag.Size = New System.Drawing.Size(117, 16)
        Me.lpag.TabIndex = 77
        Me.lpag.Text = "Anticipo Efectivo $"
        Me.lpag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lctacte
        '
        Me.lctacte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lctacte.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lctacte.Location = New System.Drawing.Point(453, 157)
        Me.lctacte.Name = "lctacte"
        Me.lctacte.Size = New System.Drawing.Size(246, 16)
        Me.lctacte.TabIndex = 78
        Me.lctacte.Text = "A Cuenta Corriente $0"
        Me.lctacte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lctacte.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(76, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 16)
        Me.Label11.TabIndex = 84
        Me.Label11.Text = "IVA 21%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctipo
        '
        Me.ctipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctipo.FormattingEnabled = True
        Me.ctipo.Location = New System.Drawing.Point(351, 66)
        Me.ctipo.Name = "ctipo"
        Me.ctipo.Size = New System.Drawing.Size(96, 24)
        Me.ctipo.TabIndex = 3
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1066, 656)
        Me.ShapeContainer1.TabIndex = 92
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 13
        Me.LineShape1.X2 = 1056
        Me.LineShape1.Y1 = 281
        Me.LineShape1.Y2 = 281
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(455, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 19)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "Perc IIBB"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bDatosAdicionales
        '
        Me.bDatosAdicionales.Location = New System.Drawing.Point(620, 124)
        Me.bDatosAdicionales.Name = "bDatosAdicionales"
        Me.bDatosAdicionales.Size = New System.Drawing.Size(117, 23)
        Me.bDatosAdicionales.TabIndex = 98
        Me.bDatosAdicionales.TabStop = False
        Me.bDatosAdicionales.Text = "Datos Adicionales >>"
        Me.bDatosAdicionales.UseVisualStyleBackColor = True
        '
        'limp
        '
        Me.limp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.limp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.limp.Location = New System.Drawing.Point(45, 292)
        Me.limp.Name = "limp"
        Me.limp.Size = New System.Drawing.Size(93, 16)
        Me.limp.TabIndex = 100
        Me.limp.Text = "Impuestos:"
        Me.limp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AplicarImpuestos
        '
        Me.AplicarImpuestos.Location = New System.Drawing.Point(219, 288)
        Me.AplicarImpuestos.Name = "AplicarImpuestos"
        Me.AplicarImpuestos.Size = New System.Drawing.Size(32, 23)
        Me.AplicarImpuestos.TabIndex = 101
        Me.AplicarImpuestos.TabStop = False
        Me.AplicarImpuestos.Text = ">>"
        Me.AplicarImpuestos.UseVisualStyleBackColor = True
        '
        'lnroped
        '
        Me.lnroped.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnroped.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnroped.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnroped.Location = New System.Drawing.Point(805, 200)
        Me.lnroped.Name = "lnroped"
        Me.lnroped.Size = New System.Drawing.Size(249, 18)
        Me.lnroped.TabIndex = 102
        Me.lnroped.Text = "Nro Orden de Compra: 36899"
        Me.lnroped.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.red_button
        Me.PictureBox1.Location = New System.Drawing.Point(785, 202)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 15)
        Me.PictureBox1.TabIndex = 103
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = My.Resources.Resources.compras
        Me.PictureBox2.Location = New System.Drawing.Point(985, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(69, 55)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 70
        Me.PictureBox2.TabStop = False
        '
        'tfac
        '
        Me.tfac.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfac.Location = New System.Drawing.Point(142, 66)
        Me.tfac.Mask = "0000-00000000"
        Me.tfac.Name = "tfac"
        Me.tfac.Size = New System.Drawing.Size(194, 22)
        Me.tfac.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(298, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 19)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Neto 21%"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(244, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 16)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Periodo IVA"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec_per
        '
        Me.tfec_per.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_per.CustomFormat = "MM/yyyy"
        Me.tfec_per.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_per.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tfec_per.Location = New System.Drawing.Point(351, 38)
        Me.tfec_per.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.tfec_per.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.tfec_per.Name = "tfec_per"
        Me.tfec_per.Size = New System.Drawing.Size(96, 22)
        Me.tfec_per.TabIndex = 1
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(36, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 16)
        Me.Label13.TabIndex = 109
        Me.Label13.Text = "Forma de Pago:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cfpago
        '
        Me.cfpago.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cfpago.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cfpago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfpago.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfpago.FormattingEnabled = True
        Me.cfpago.Items.AddRange(New Object() {"CUENTA CORRIENTE", "CONTADO"})
        Me.cfpago.Location = New System.Drawing.Point(142, 153)
        Me.cfpago.Name = "cfpago"
        Me.cfpago.Size = New System.Drawing.Size(305, 24)
        Me.cfpago.TabIndex = 8
        '
        'bActualizarPreciosAlGuardar
        '
        Me.bActualizarPreciosAlGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bActualizarPreciosAlGuardar.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bActualizarPreciosAlGuardar.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.bActualizarPreciosAlGuardar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bActualizarPreciosAlGuardar.Location = New System.Drawing.Point(800, 282)
        Me.bActualizarPreciosAlGuardar.Name = "bActualizarPreciosAlGuardar"
        Me.bActualizarPreciosAlGuardar.Size = New System.Drawing.Size(254, 20)
        Me.bActualizarPreciosAlGuardar.TabIndex = 110
        Me.bActualizarPreciosAlGuardar.Text = "ACTUALIZAR PRECIOS AL GUARDAR"
        Me.bActualizarPreciosAlGuardar.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(788, 299)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(246, 13)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "Solo actualiza precios con calculo de rentabilidad activo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tneto21
        '
        Me.tneto21.AllowSpace = False
        Me.tneto21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tneto21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tneto21.ForeColor = System.Drawing.Color.Black
        Me.tneto21.Location = New System.Drawing.Point(376, 125)
        Me.tneto21.Name = "tneto21"
        Me.tneto21.Size = New System.Drawing.Size(71, 22)
        Me.tneto21.TabIndex = 6
        Me.tneto21.Text = "0"
        Me.tneto21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'timp
        '
        Me.timp.AllowSpace = False
        Me.timp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timp.ForeColor = System.Drawing.Color.Black
        Me.timp.Location = New System.Drawing.Point(142, 289)
        Me.timp.Name = "timp"
        Me.timp.Size = New System.Drawing.Size(71, 22)
        Me.timp.TabIndex = 99
        Me.timp.Text = "0"
        Me.timp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tperiibb
        '
        Me.tperiibb.AllowSpace = False
        Me.tperiibb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tperiibb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tperiibb.ForeColor = System.Drawing.Color.Black
        Me.tperiibb.Location = New System.Drawing.Point(533, 126)
        Me.tperiibb.Name = "tperiibb"
        Me.tperiibb.Size = New System.Drawing.Size(71, 22)
        Me.tperiibb.TabIndex = 7
        Me.tperiibb.Text = "0"
        Me.tperiibb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tiva21
        '
        Me.tiva21.AllowSpace = False
        Me.tiva21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tiva21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tiva21.ForeColor = System.Drawing.Color.Black
        Me.tiva21.Location = New System.Drawing.Point(142, 124)
        Me.tiva21.Name = "tiva21"
        Me.tiva21.Size = New System.Drawing.Size(71, 22)
        Me.tiva21.TabIndex = 5
        Me.tiva21.Text = "0"
        Me.tiva21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpag
        '
        Me.tpag.AllowSpace = False
        Me.tpag.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tpag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpag.ForeColor = System.Drawing.Color.Black
        Me.tpag.Location = New System.Drawing.Point(376, 185)
        Me.tpag.Name = "tpag"
        Me.tpag.Size = New System.Drawing.Size(71, 22)
        Me.tpag.TabIndex = 10
        Me.tpag.Text = "0"
        Me.tpag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ttot
        '
        Me.ttot.AllowSpace = False
        Me.ttot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ttot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttot.ForeColor = System.Drawing.Color.Black
        Me.ttot.Location = New System.Drawing.Point(142, 185)
        Me.ttot.Name = "ttot"
        Me.ttot.Size = New System.Drawing.Size(71, 22)
        Me.ttot.TabIndex = 9
        Me.ttot.Text = "0"
        Me.ttot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Proveedores_COMPRAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1066, 656)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.bActualizarPreciosAlGuardar)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cfpago)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tfec_per)
        Me.Controls.Add(Me.tneto21)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tfac)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnroped)
        Me.Controls.Add(Me.AplicarImpuestos)
        Me.Controls.Add(Me.timp)
        Me.Controls.Add(Me.limp)
        Me.Controls.Add(Me.bDatosAdicionales)
        Me.Controls.Add(Me.tperiibb)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tiva21)
        Me.Controls.Add(Me.tobs)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ctipo)
        Me.Controls.Add(Me.lctacte)
        Me.Controls.Add(Me.tpag)
        Me.Controls.Add(Me.ttot)
        Me.Controls.Add(Me.lpag)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ltotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tfec)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cprov)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Proveedores_COMPRAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carga de Facturas / Remitos / Compras"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As AplicationDataSet
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerResumenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ltotal As System.Windows.Forms.Label
    Friend WithEvents AgregarUnProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tfec As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ttot As LanteVia.NumericTextBox
    Friend WithEvents tpag As LanteVia.NumericTextBox
    Friend WithEvents lpag As System.Windows.Forms.Label
    Friend WithEvents lctacte As System.Windows.Forms.Label
    Friend WithEvents tiva21 As LanteVia.NumericTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents tperiibb As LanteVia.NumericTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents bDatosAdicionales As System.Windows.Forms.Button
    Friend WithEvents timp As LanteVia.NumericTextBox
    Friend WithEvents limp As System.Windows.Forms.Label
    Friend WithEvents AplicarImpuestos As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnroped As System.Windows.Forms.Label
    Friend WithEvents EnviarAEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasPorCantidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tfac As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tneto21 As LanteVia.NumericTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tfec_per As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cfpago As System.Windows.Forms.ComboBox
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bEnvioGrillaEtiquetas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bActualizarPreciosAlGuardar As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_GESTION_ETIQUETAS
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_GESTION_ETIQUETAS))
        Me.ltitulo = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.mrefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuBUSCAR_PRODUCTOS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.toolACTUALIZARPRECIOS = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.bEtiquetaGondola = New System.Windows.Forms.ToolStripSplitButton
        Me.EtiquetaTamañoGondolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EtiquetaTamañoGondolaAmpliadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EtiquetaA5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Etiqueta10x10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Etiqueta5x15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Etiquetas70x50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEtiquetasTalnorex = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEtiquetasTalnorex2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.boton_Resumen_diario = New System.Windows.Forms.ToolStripButton
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AgregarUnoIgualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnviarAEtiquetasPorCantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuContextualEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CambiarCodigoDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lcant = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cetiqueta = New System.Windows.Forms.ComboBox
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.cPrecio = New System.Windows.Forms.ComboBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(313, 47)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(396, 19)
        Me.ltitulo.TabIndex = 14
        Me.ltitulo.Text = "GESTION DE ETIQUETAS Y CODIGOS DE BARRAS"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mrefresh, Me.ToolStripSeparator7, Me.MenuBUSCAR_PRODUCTOS, Me.ToolStripSeparator2, Me.toolACTUALIZARPRECIOS, Me.ToolStripSeparator6, Me.menuExportar, Me.ToolStripSeparator4, Me.menuEliminar, Me.ToolStripSeparator5, Me.menuSalir, Me.bEtiquetaGondola, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.boton_Resumen_diario})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1013, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'mrefresh
        '
        Me.mrefresh.Image = My.Resources.Resources.refresh1
        Me.mrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mrefresh.Name = "mrefresh"
        Me.mrefresh.Size = New System.Drawing.Size(23, 22)
        Me.mrefresh.ToolTipText = "Refresca todos los combos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'MenuBUSCAR_PRODUCTOS
        '
        Me.MenuBUSCAR_PRODUCTOS.Image = My.Resources.Resources.agregar
        Me.MenuBUSCAR_PRODUCTOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuBUSCAR_PRODUCTOS.Name = "MenuBUSCAR_PRODUCTOS"
        Me.MenuBUSCAR_PRODUCTOS.Size = New System.Drawing.Size(129, 22)
        Me.MenuBUSCAR_PRODUCTOS.Text = "Agregar a Etiquetas"
        Me.MenuBUSCAR_PRODUCTOS.ToolTipText = "Buscar productos para agregar a Etiquetas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'toolACTUALIZARPRECIOS
        '
        Me.toolACTUALIZARPRECIOS.Image = My.Resources.Resources.cashreg
        Me.toolACTUALIZARPRECIOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolACTUALIZARPRECIOS.Name = "toolACTUALIZARPRECIOS"
        Me.toolACTUALIZARPRECIOS.Size = New System.Drawing.Size(89, 22)
        Me.toolACTUALIZARPRECIOS.Text = "Act. Precios"
        Me.toolACTUALIZARPRECIOS.ToolTipText = "Actualiza Precios de todos los productos en la grill"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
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
        'menuEliminar
        '
        Me.menuEliminar.Image = My.Resources.Resources.delete2
        Me.menuEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEliminar.Name = "menuEliminar"
        Me.menuEliminar.Size = New System.Drawing.Size(120, 22)
        Me.menuEliminar.Text = "Limpiar Seleccion"
        Me.menuEliminar.ToolTipText = "Elimina venta seleccionada"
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
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'bEtiquetaGondola
        '
        Me.bEtiquetaGondola.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bEtiquetaGondola.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EtiquetaTamañoGondolaToolStripMenuItem, Me.EtiquetaTamañoGondolaAmpliadaToolStripMenuItem, Me.EtiquetaA5ToolStripMenuItem, Me.Etiqueta10x10ToolStripMenuItem, Me.Etiqueta5x15ToolStripMenuItem, Me.Etiquetas70x50ToolStripMenuItem, Me.menuEtiquetasTalnorex, Me.menuEtiquetasTalnorex2})
        Me.bEtiquetaGondola.Image = My.Resources.Resources.tickets
        Me.bEtiquetaGondola.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bEtiquetaGondola.Name = "bEtiquetaGondola"
        Me.bEtiquetaGondola.Size = New System.Drawing.Size(135, 22)
        Me.bEtiquetaGondola.Text = "Etiquetas Gondola"
        Me.bEtiquetaGondola.ToolTipText = "Impresion de codigo de barras para ticketeadora"
        '
        'EtiquetaTamañoGondolaToolStripMenuItem
        '
        Me.EtiquetaTamañoGondolaToolStripMenuItem.Name = "EtiquetaTamañoGondolaToolStripMenuItem"
        Me.EtiquetaTamañoGondolaToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EtiquetaTamañoGondolaToolStripMenuItem.Text = "Etiqueta Tamaño Gondola"
        '
        'EtiquetaTamañoGondolaAmpliadaToolStripMenuItem
        '
        Me.EtiquetaTamañoGondolaAmpliadaToolStripMenuItem.Name = "EtiquetaTamañoGondolaAmpliadaToolStripMenuItem"
        Me.EtiquetaTamañoGondolaAmpliadaToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EtiquetaTamañoGondolaAmpliadaToolStripMenuItem.Text = "Etiqueta Tamaño Gondola Ampliada"
        '
        'EtiquetaA5ToolStripMenuItem
        '
        Me.EtiquetaA5ToolStripMenuItem.Name = "EtiquetaA5ToolStripMenuItem"
        Me.EtiquetaA5ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EtiquetaA5ToolStripMenuItem.Text = "Etiqueta A5"
        '
        'Etiqueta10x10ToolStripMenuItem
        '
        Me.Etiqueta10x10ToolStripMenuItem.Name = "Etiqueta10x10ToolStripMenuItem"
        Me.Etiqueta10x10ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.Etiqueta10x10ToolStripMenuItem.Text = "Etiqueta 10x10"
        '
        'Etiqueta5x15ToolStripMenuItem
        '
        Me.Etiqueta5x15ToolStripMenuItem.Name = "Etiqueta5x15ToolStripMenuItem"
        Me.Etiqueta5x15ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.Etiqueta5x15ToolStripMenuItem.Text = "Etiqueta 5x15"
        '
        'Etiquetas70x50ToolStripMenuItem
        '
        Me.Etiquetas70x50ToolStripMenuItem.Name = "Etiquetas70x50ToolStripMenuItem"
        Me.Etiquetas70x50ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.Etiquetas70x50ToolStripMenuItem.Text = "Etiquetas 70x50"
        '
        'menuEtiquetasTalnorex
        '
        Me.menuEtiquetasTalnorex.Name = "menuEtiquetasTalnorex"
        Me.menuEtiquetasTalnorex.Size = New System.Drawing.Size(264, 22)
        Me.menuEtiquetasTalnorex.Text = "Etiquetas Talnorex 8.5"
        Me.menuEtiquetasTalnorex.Visible = False
        '
        'menuEtiquetasTalnorex2
        '
        Me.menuEtiquetasTalnorex2.Name = "menuEtiquetasTalnorex2"
        Me.menuEtiquetasTalnorex2.Size = New System.Drawing.Size(264, 22)
        Me.menuEtiquetasTalnorex2.Text = "Etiquetas Talnorex 6.4"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.Image = My.Resources.Resources.tickets
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(117, 22)
        Me.ToolStripButton2.Text = "Etiquetas Codigo"
        Me.ToolStripButton2.ToolTipText = "Impresion de codigo de barras para ticketeadora"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'boton_Resumen_diario
        '
        Me.boton_Resumen_diario.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.boton_Resumen_diario.Image = My.Resources.Resources.tickets
        Me.boton_Resumen_diario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.boton_Resumen_diario.Name = "boton_Resumen_diario"
        Me.boton_Resumen_diario.Size = New System.Drawing.Size(117, 22)
        Me.boton_Resumen_diario.Text = "Codigo de Barras"
        Me.boton_Resumen_diario.ToolTipText = "Imprime Codigo de Barras"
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
        Me.grilla.Location = New System.Drawing.Point(11, 155)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(989, 457)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 1
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem, Me.AgregarUnoIgualToolStripMenuItem, Me.EnviarAEtiquetasPorCantToolStripMenuItem, Me.MenuContextualEliminar, Me.ToolStripMenuItem1, Me.CambiarCodigoDeProductosToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(235, 120)
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        Me.AbrirProductoToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.AbrirProductoToolStripMenuItem.Text = "Abrir Producto"
        '
        'AgregarUnoIgualToolStripMenuItem
        '
        Me.AgregarUnoIgualToolStripMenuItem.Image = My.Resources.Resources.agregar
        Me.AgregarUnoIgualToolStripMenuItem.Name = "AgregarUnoIgualToolStripMenuItem"
        Me.AgregarUnoIgualToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.AgregarUnoIgualToolStripMenuItem.Text = "Agregar uno Igual"
        '
        'EnviarAEtiquetasPorCantToolStripMenuItem
        '
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Name = "EnviarAEtiquetasPorCantToolStripMenuItem"
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Text = "Enviar a Etiquetas por Cant"
        '
        'MenuContextualEliminar
        '
        Me.MenuContextualEliminar.Image = My.Resources.Resources.delete2
        Me.MenuContextualEliminar.Name = "MenuContextualEliminar"
        Me.MenuContextualEliminar.Size = New System.Drawing.Size(234, 22)
        Me.MenuContextualEliminar.Text = "Eliminar Item de Grilla"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(231, 6)
        '
        'CambiarCodigoDeProductosToolStripMenuItem
        '
        Me.CambiarCodigoDeProductosToolStripMenuItem.Name = "CambiarCodigoDeProductosToolStripMenuItem"
        Me.CambiarCodigoDeProductosToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CambiarCodigoDeProductosToolStripMenuItem.Text = "Cambiar Codigo de Productos"
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 618)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 45
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.stickers
        Me.PictureBox1.Location = New System.Drawing.Point(849, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 105)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 101
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(251, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(502, 38)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(389, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 104
        Me.Button1.Text = "Imprimir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 16)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Etiqueta:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cetiqueta
        '
        Me.cetiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cetiqueta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cetiqueta.FormattingEnabled = True
        Me.cetiqueta.Location = New System.Drawing.Point(15, 121)
        Me.cetiqueta.Name = "cetiqueta"
        Me.cetiqueta.Size = New System.Drawing.Size(267, 23)
        Me.cetiqueta.TabIndex = 109
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.SCC_Mini
        Me.PictureBox2.Location = New System.Drawing.Point(15, 33)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(150, 54)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 111
        Me.PictureBox2.TabStop = False
        '
        'cPrecio
        '
        Me.cPrecio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cPrecio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPrecio.FormattingEnabled = True
        Me.cPrecio.Items.AddRange(New Object() {"Con Precio", "Sin Precio"})
        Me.cPrecio.Location = New System.Drawing.Point(288, 121)
        Me.cPrecio.Name = "cPrecio"
        Me.cPrecio.Size = New System.Drawing.Size(95, 23)
        Me.cPrecio.TabIndex = 112
        '
        'Productos_GESTION_ETIQUETAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 640)
        Me.Controls.Add(Me.cPrecio)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cetiqueta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_GESTION_ETIQUETAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTION DE ETIQUETAS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents boton_Resumen_diario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuBUSCAR_PRODUCTOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolACTUALIZARPRECIOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AgregarUnoIgualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cetiqueta As System.Windows.Forms.ComboBox
    Friend WithEvents EnviarAEtiquetasPorCantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents bEtiquetaGondola As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents EtiquetaTamañoGondolaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EtiquetaA5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Etiqueta10x10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cPrecio As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CambiarCodigoDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Etiqueta5x15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Etiquetas70x50ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EtiquetaTamañoGondolaAmpliadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEtiquetasTalnorex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEtiquetasTalnorex2 As System.Windows.Forms.ToolStripMenuItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedores_PED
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Proveedores_PED))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuImprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tbus = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.bPedirCantDef = New System.Windows.Forms.ToolStripButton()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarProductoMENU = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuContextualImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmov = New System.Windows.Forms.CheckBox()
        Me.cfal = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tdes = New System.Windows.Forms.TextBox()
        Me.ccri = New System.Windows.Forms.CheckBox()
        Me.cpal = New System.Windows.Forms.CheckBox()
        Me.bquery = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.lcant = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lnroped = New System.Windows.Forms.Label()
        Me.ltotal = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ccantpedir = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator7, Me.menuImprimir, Me.ToolStripSeparator2, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.menuBuscar, Me.tbus, Me.ToolStripLabel1, Me.ToolStripSeparator6, Me.bPedirCantDef})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(957, 25)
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
        'menuImprimir
        '
        Me.menuImprimir.Image = My.Resources.Resources.printer
        Me.menuImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuImprimir.Name = "menuImprimir"
        Me.menuImprimir.Size = New System.Drawing.Size(73, 22)
        Me.menuImprimir.Text = "Imprimir"
        Me.menuImprimir.ToolTipText = "Imprimir el Pedido"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        Me.tbus.Size = New System.Drawing.Size(60, 25)
        ' Mono sizes a toolbar text box by its text alone; the minimum keeps it as wide as designed.
        Me.tbus.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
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
        'bPedirCantDef
        '
        Me.bPedirCantDef.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bPedirCantDef.Image = My.Resources.Resources.edit
        Me.bPedirCantDef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bPedirCantDef.Name = "bPedirCantDef"
        Me.bPedirCantDef.Size = New System.Drawing.Size(105, 22)
        Me.bPedirCantDef.Text = "Cant x Defecto"
        Me.bPedirCantDef.ToolTipText = "Cambiar Cantidades por Defecto"
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(12, 216)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(933, 390)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 7
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem, Me.VerResumenToolStripMenuItem, Me.AgregarProductoMENU, Me.MenuContextualImprimir})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(186, 92)
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        Me.AbrirProductoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AbrirProductoToolStripMenuItem.Text = "Abrir Producto"
        '
        'VerResumenToolStripMenuItem
        '
        Me.VerResumenToolStripMenuItem.Image = My.Resources.Resources.resumen
        Me.VerResumenToolStripMenuItem.Name = "VerResumenToolStripMenuItem"
        Me.VerResumenToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.VerResumenToolStripMenuItem.Text = "Ver Resumen"
        '
        'AgregarProductoMENU
        '
        Me.AgregarProductoMENU.Image = My.Resources.Resources.agregar
        Me.AgregarProductoMENU.Name = "AgregarProductoMENU"
        Me.AgregarProductoMENU.Size = New System.Drawing.Size(185, 22)
        Me.AgregarProductoMENU.Text = "Agregar un Producto"
        '
        'MenuContextualImprimir
        '
        Me.MenuContextualImprimir.Image = My.Resources.Resources.delete2
        Me.MenuContextualImprimir.Name = "MenuContextualImprimir"
        Me.MenuContextualImprimir.Size = New System.Drawing.Size(185, 22)
        Me.MenuContextualImprimir.Text = "Eliminar del Pedido"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ccantpedir)
        Me.GroupBox1.Controls.Add(Me.cmov)
        Me.GroupBox1.Controls.Add(Me.cfal)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tdes)
        Me.GroupBox1.Controls.Add(Me.ccri)
        Me.GroupBox1.Controls.Add(Me.cpal)
        Me.GroupBox1.Controls.Add(Me.bquery)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cprov)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(932, 120)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'cmov
        '
        Me.cmov.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmov.Location = New System.Drawing.Point(505, 60)
        Me.cmov.Name = "cmov"
        Me.cmov.Size = New System.Drawing.Size(168, 20)
        Me.cmov.TabIndex = 35
        Me.cmov.TabStop = False
        Me.cmov.Tag = ""
        Me.cmov.Text = "Solo con alguna venta"
        Me.cmov.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmov.UseVisualStyleBackColor = True
        '
        'cfal
        '
        Me.cfal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cfal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfal.Location = New System.Drawing.Point(560, 30)
        Me.cfal.Name = "cfal"
        Me.cfal.Size = New System.Drawing.Size(113, 20)
        Me.cfal.TabIndex = 34
        Me.cfal.TabStop = False
        Me.cfal.Text = "Solo Faltante"
        Me.cfal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cfal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(31, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 20)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Descipcion:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tdes
        '
        Me.tdes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdes.Location = New System.Drawing.Point(110, 58)
        Me.tdes.Name = "tdes"
        Me.tdes.Size = New System.Drawing.Size(252, 22)
        Me.tdes.TabIndex = 1
        '
        'ccri
        '
        Me.ccri.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ccri.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccri.Location = New System.Drawing.Point(390, 60)
        Me.ccri.Name = "ccri"
        Me.ccri.Size = New System.Drawing.Size(109, 20)
        Me.ccri.TabIndex = 31
        Me.ccri.TabStop = False
        Me.ccri.Text = "Stock Critico"
        Me.ccri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ccri.UseVisualStyleBackColor = True
        '
        'cpal
        '
        Me.cpal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cpal.Checked = True
        Me.cpal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cpal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpal.Location = New System.Drawing.Point(412, 30)
        Me.cpal.Name = "cpal"
        Me.cpal.Size = New System.Drawing.Size(87, 20)
        Me.cpal.TabIndex = 30
        Me.cpal.TabStop = False
        Me.cpal.Text = "Prov. Ppal"
        Me.cpal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cpal.UseVisualStyleBackColor = True
        '
        'bquery
        '
        Me.bquery.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bquery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bquery.Location = New System.Drawing.Point(760, 41)
        Me.bquery.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.bquery.Name = "bquery"
        Me.bquery.Size = New System.Drawing.Size(107, 23)
        Me.bquery.TabIndex = 2
        Me.bquery.Text = "Buscar"
        Me.bquery.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(39, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Proveedor"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cprov
        '
        Me.cprov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cprov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cprov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cprov.FormattingEnabled = True
        Me.cprov.Location = New System.Drawing.Point(110, 28)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(252, 24)
        Me.cprov.TabIndex = 0
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 613)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 44
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(73, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(285, 18)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "GESTION DE PEDIDOS A PROVEEDOR"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Maroon
        Me.ProgressBar1.Location = New System.Drawing.Point(380, 50)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(319, 17)
        Me.ProgressBar1.TabIndex = 47
        Me.ProgressBar1.Visible = False
        '
        'lnroped
        '
        Me.lnroped.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnroped.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnroped.Location = New System.Drawing.Point(756, 50)
        Me.lnroped.Name = "lnroped"
        Me.lnroped.Size = New System.Drawing.Size(138, 18)
        Me.lnroped.TabIndex = 49
        Me.lnroped.Text = "Nro Pedido: 6899"
        Me.lnroped.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ltotal
        '
        Me.ltotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ltotal.AutoSize = True
        Me.ltotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.Location = New System.Drawing.Point(787, 613)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(50, 16)
        Me.ltotal.TabIndex = 51
        Me.ltotal.Text = "Total: $"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.red_button
        Me.PictureBox1.Location = New System.Drawing.Point(736, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 15)
        Me.PictureBox1.TabIndex = 50
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.pedido_prov
        Me.PictureBox2.Location = New System.Drawing.Point(12, 38)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 45)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 48
        Me.PictureBox2.TabStop = False
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(20, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Cant a Pedir:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccantpedir
        '
        Me.ccantpedir.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ccantpedir.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ccantpedir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccantpedir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccantpedir.FormattingEnabled = True
        Me.ccantpedir.Items.AddRange(New Object() {"Calculada", "Segun ficha producto a pedir"})
        Me.ccantpedir.Location = New System.Drawing.Point(110, 90)
        Me.ccantpedir.Name = "ccantpedir"
        Me.ccantpedir.Size = New System.Drawing.Size(252, 24)
        Me.ccantpedir.TabIndex = 36
        '
        'Proveedores_PED
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 637)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ltotal)
        Me.Controls.Add(Me.lnroped)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Proveedores_PED"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PEDIDO A PROVEEDOR"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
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
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents bquery As System.Windows.Forms.Button
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ccri As System.Windows.Forms.CheckBox
    Friend WithEvents cpal As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tdes As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cfal As System.Windows.Forms.CheckBox
    Friend WithEvents lnroped As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerResumenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ltotal As System.Windows.Forms.Label
    Friend WithEvents AgregarProductoMENU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bPedirCantDef As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmov As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccantpedir As System.Windows.Forms.ComboBox
End Class

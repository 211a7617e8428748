Partial Class Productos_MOD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_MOD))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.cbus = New System.Windows.Forms.ToolStripComboBox()
        Me.tbusqueda = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuAbrirProducto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cVPS = New System.Windows.Forms.ComboBox()
        Me.credondeo = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.crub = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmar = New System.Windows.Forms.ComboBox()
        Me.cneg = New System.Windows.Forms.CheckBox()
        Me.bquery = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.bcalculo = New System.Windows.Forms.Button()
        Me.cCalculoAutomatico = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.capli = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ctip = New System.Windows.Forms.ComboBox()
        Me.cval = New System.Windows.Forms.ComboBox()
        Me.tval = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lcant = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.AplicationDataSet = New AplicationDataSet()
        Me.BackgroundWorker_LP = New System.ComponentModel.BackgroundWorker()
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator7, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.menuBuscar, Me.cbus, Me.tbusqueda, Me.ToolStripLabel1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1264, 25)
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
        'cbus
        '
        Me.cbus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbus.Items.AddRange(New Object() {"Nro Pedido", "Nro Compra", "Nro Factura"})
        Me.cbus.Name = "cbus"
        Me.cbus.Size = New System.Drawing.Size(80, 25)
        '
        'tbusqueda
        '
        Me.tbusqueda.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbusqueda.Name = "tbusqueda"
        Me.tbusqueda.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.tbusqueda.Size = New System.Drawing.Size(80, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripLabel1.Text = "Buscar Compra"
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
        Me.grilla.Location = New System.Drawing.Point(14, 289)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1237, 452)
        Me.grilla.TabIndex = 99
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAbrirProducto, Me.ToolStripMenuItem1, Me.EnviarAEtiquetasToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(167, 54)
        '
        'menuAbrirProducto
        '
        Me.menuAbrirProducto.Image = My.Resources.Resources.altaprod
        Me.menuAbrirProducto.Name = "menuAbrirProducto"
        Me.menuAbrirProducto.Size = New System.Drawing.Size(166, 22)
        Me.menuAbrirProducto.Text = "Abrir Producto"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 6)
        '
        'EnviarAEtiquetasToolStripMenuItem
        '
        Me.EnviarAEtiquetasToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasToolStripMenuItem.Name = "EnviarAEtiquetasToolStripMenuItem"
        Me.EnviarAEtiquetasToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EnviarAEtiquetasToolStripMenuItem.Text = "Enviar a Etiquetas"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.fecha1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cVPS)
        Me.GroupBox1.Controls.Add(Me.credondeo)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.crub)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmar)
        Me.GroupBox1.Controls.Add(Me.cneg)
        Me.GroupBox1.Controls.Add(Me.bquery)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cprov)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbus)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1239, 111)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccion de Parametros de Filtro"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(969, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 29)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Productos SIN cambio de precio anterior a"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fecha1
        '
        Me.fecha1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Checked = False
        Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha1.Location = New System.Drawing.Point(1100, 27)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.ShowCheckBox = True
        Me.fecha1.Size = New System.Drawing.Size(119, 22)
        Me.fecha1.TabIndex = 59
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(697, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 16)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "VPS "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cVPS
        '
        Me.cVPS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cVPS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cVPS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cVPS.FormattingEnabled = True
        Me.cVPS.Location = New System.Drawing.Point(750, 57)
        Me.cVPS.Name = "cVPS"
        Me.cVPS.Size = New System.Drawing.Size(213, 24)
        Me.cVPS.TabIndex = 56
        '
        'credondeo
        '
        Me.credondeo.AutoSize = True
        Me.credondeo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.credondeo.Location = New System.Drawing.Point(506, 62)
        Me.credondeo.Name = "credondeo"
        Me.credondeo.Size = New System.Drawing.Size(148, 18)
        Me.credondeo.TabIndex = 56
        Me.credondeo.Text = "Redondear sin Decimales"
        Me.credondeo.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(40, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 16)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Rubro"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'crub
        '
        Me.crub.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.crub.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.crub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crub.FormattingEnabled = True
        Me.crub.Location = New System.Drawing.Point(93, 58)
        Me.crub.Name = "crub"
        Me.crub.Size = New System.Drawing.Size(180, 24)
        Me.crub.TabIndex = 54
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(697, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 16)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Marca"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmar
        '
        Me.cmar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmar.FormattingEnabled = True
        Me.cmar.Location = New System.Drawing.Point(750, 27)
        Me.cmar.Name = "cmar"
        Me.cmar.Size = New System.Drawing.Size(213, 24)
        Me.cmar.TabIndex = 52
        '
        'cneg
        '
        Me.cneg.AutoSize = True
        Me.cneg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cneg.Location = New System.Drawing.Point(339, 64)
        Me.cneg.Name = "cneg"
        Me.cneg.Size = New System.Drawing.Size(75, 18)
        Me.cneg.TabIndex = 55
        Me.cneg.Text = "Stock Neg"
        Me.cneg.UseVisualStyleBackColor = True
        '
        'bquery
        '
        Me.bquery.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bquery.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bquery.Location = New System.Drawing.Point(1100, 57)
        Me.bquery.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.bquery.Name = "bquery"
        Me.bquery.Size = New System.Drawing.Size(119, 23)
        Me.bquery.TabIndex = 29
        Me.bquery.Text = "Buscar"
        Me.bquery.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(434, 33)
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
        Me.cprov.Location = New System.Drawing.Point(506, 28)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(184, 24)
        Me.cprov.TabIndex = 2
        '
        'tcod
        '
        Me.tcod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(339, 30)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(89, 22)
        Me.tcod.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(283, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Codigo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbus
        '
        Me.tbus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbus.Location = New System.Drawing.Point(93, 30)
        Me.tbus.Name = "tbus"
        Me.tbus.Size = New System.Drawing.Size(180, 22)
        Me.tbus.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(11, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Descripcion"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.bcalculo)
        Me.GroupBox2.Controls.Add(Me.cCalculoAutomatico)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.capli)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ctip)
        Me.GroupBox2.Controls.Add(Me.cval)
        Me.GroupBox2.Controls.Add(Me.tval)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 181)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1237, 102)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Formula"
        '
        'bcalculo
        '
        Me.bcalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcalculo.Location = New System.Drawing.Point(522, 69)
        Me.bcalculo.Name = "bcalculo"
        Me.bcalculo.Size = New System.Drawing.Size(98, 24)
        Me.bcalculo.TabIndex = 51
        Me.bcalculo.Text = "Aplica Formula"
        Me.bcalculo.UseVisualStyleBackColor = True
        '
        'cCalculoAutomatico
        '
        Me.cCalculoAutomatico.AutoSize = True
        Me.cCalculoAutomatico.Checked = True
        Me.cCalculoAutomatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cCalculoAutomatico.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCalculoAutomatico.Location = New System.Drawing.Point(339, 74)
        Me.cCalculoAutomatico.Name = "cCalculoAutomatico"
        Me.cCalculoAutomatico.Size = New System.Drawing.Size(119, 18)
        Me.cCalculoAutomatico.TabIndex = 50
        Me.cCalculoAutomatico.Text = "Calcula Precio Auto"
        Me.cCalculoAutomatico.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(28, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Aplicar a"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'capli
        '
        Me.capli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.capli.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.capli.FormattingEnabled = True
        Me.capli.Location = New System.Drawing.Point(91, 74)
        Me.capli.Name = "capli"
        Me.capli.Size = New System.Drawing.Size(229, 22)
        Me.capli.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(50, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Tipo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctip
        '
        Me.ctip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctip.FormattingEnabled = True
        Me.ctip.Items.AddRange(New Object() {"Incremento", "Descuento"})
        Me.ctip.Location = New System.Drawing.Point(91, 46)
        Me.ctip.Name = "ctip"
        Me.ctip.Size = New System.Drawing.Size(229, 22)
        Me.ctip.TabIndex = 5
        '
        'cval
        '
        Me.cval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cval.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cval.FormattingEnabled = True
        Me.cval.Items.AddRange(New Object() {"Porcentaje", "Manual", "Porcentaje a Lista 1"})
        Me.cval.Location = New System.Drawing.Point(158, 20)
        Me.cval.Name = "cval"
        Me.cval.Size = New System.Drawing.Size(162, 22)
        Me.cval.TabIndex = 4
        '
        'tval
        '
        Me.tval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tval.Location = New System.Drawing.Point(91, 19)
        Me.tval.Name = "tval"
        Me.tval.Size = New System.Drawing.Size(60, 22)
        Me.tval.TabIndex = 3
        Me.tval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(49, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Valor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 748)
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
        Me.Label7.Location = New System.Drawing.Point(12, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(274, 18)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "PLANILLA DE MODIFICACION MASIVA"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Maroon
        Me.ProgressBar1.Location = New System.Drawing.Point(313, 39)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(319, 17)
        Me.ProgressBar1.TabIndex = 47
        Me.ProgressBar1.Visible = False
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BackgroundWorker_LP
        '
        Me.BackgroundWorker_LP.WorkerReportsProgress = True
        '
        'NotStockCrit
        '
        Me.NotStockCrit.Text = "NotifyIcon1"
        Me.NotStockCrit.Visible = True
        '
        'Productos_MOD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 770)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Productos_MOD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MODIFICACION MASIVA DE PRODUCTOS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

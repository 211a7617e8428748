Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RESTO_ABM))
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarProductoMENU = New System.Windows.Forms.ToolStripMenuItem
        Me.EditarPrecioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarProductosMENU = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cdescrip = New System.Windows.Forms.ComboBox
        Me.lmesa = New System.Windows.Forms.Label
        Me.lmodo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tcan = New System.Windows.Forms.Label
        Me.tcod = New System.Windows.Forms.TextBox
        Me.lventa_help = New System.Windows.Forms.Label
        Me.lventa = New System.Windows.Forms.Label
        Me.llistas = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lsub = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.liva = New System.Windows.Forms.Label
        Me.lint = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ldes = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lformapago = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lcuenta = New System.Windows.Forms.Label
        Me.lcantidad = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ltotal = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lRepartidor = New System.Windows.Forms.Label
        Me.bRepartidor = New System.Windows.Forms.Button
        Me.lentrega = New System.Windows.Forms.Label
        Me.lclie_nom = New System.Windows.Forms.Label
        Me.lsaldo = New System.Windows.Forms.Label
        Me.lclie_dir = New System.Windows.Forms.Label
        Me.lclie_tel = New System.Windows.Forms.Label
        Me.lclie_cuit = New System.Windows.Forms.Label
        Me.lnumero = New System.Windows.Forms.Label
        Me.lresp = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.menuCantidad = New System.Windows.Forms.ToolStripMenuItem
        Me.menuVendedor = New System.Windows.Forms.ToolStripMenuItem
        Me.MovimientoDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CambiarTransportistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuObservaciones = New System.Windows.Forms.ToolStripMenuItem
        Me.menuTipoVenta = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuListaPrecios = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuDevolucion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.bAltaCliente = New System.Windows.Forms.ToolStripButton
        Me.menuModoEliminacion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.bGestion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.vTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lfecha = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lTotalMesas = New System.Windows.Forms.Label
        Me.radCobrar = New System.Windows.Forms.RadioButton
        Me.radEnUso = New System.Windows.Forms.RadioButton
        Me.radTodas = New System.Windows.Forms.RadioButton
        Me.tmesas = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lultimaMesa = New System.Windows.Forms.Label
        Me.GrillaMesas = New System.Windows.Forms.DataGridView
        Me.ContextGrillaMESAS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ACobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuitarDeACobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.imprimirDetalle = New System.Windows.Forms.ToolStripMenuItem
        Me.bcerrar = New System.Windows.Forms.Button
        Me.bformaspago = New System.Windows.Forms.Button
        Me.binicializo_venta = New System.Windows.Forms.Button
        Me.bentrega_dom = New System.Windows.Forms.Button
        Me.bcliente = New System.Windows.Forms.Button
        Me.bproducto = New System.Windows.Forms.Button
        Me.bCobrar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.AplicationDataSet = New AplicationDataSet
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GrillaMesas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextGrillaMESAS.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToResizeColumns = False
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.grilla.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grilla.Location = New System.Drawing.Point(34, 266)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(618, 316)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 7
        Me.grilla.TabStop = False
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarProductoMENU, Me.EditarPrecioToolStripMenuItem, Me.EliminarProductosMENU})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(186, 70)
        '
        'AgregarProductoMENU
        '
        Me.AgregarProductoMENU.Image = My.Resources.Resources.agregar
        Me.AgregarProductoMENU.Name = "AgregarProductoMENU"
        Me.AgregarProductoMENU.Size = New System.Drawing.Size(185, 22)
        Me.AgregarProductoMENU.Text = "Agregar un Producto"
        '
        'EditarPrecioToolStripMenuItem
        '
        Me.EditarPrecioToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.EditarPrecioToolStripMenuItem.Name = "EditarPrecioToolStripMenuItem"
        Me.EditarPrecioToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.EditarPrecioToolStripMenuItem.Text = "Editar Precio"
        '
        'EliminarProductosMENU
        '
        Me.EliminarProductosMENU.Image = My.Resources.Resources.delete2
        Me.EliminarProductosMENU.Name = "EliminarProductosMENU"
        Me.EliminarProductosMENU.Size = New System.Drawing.Size(185, 22)
        Me.EliminarProductosMENU.Text = "Eliminar del Pedido"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.cdescrip)
        Me.GroupBox1.Controls.Add(Me.lmesa)
        Me.GroupBox1.Controls.Add(Me.lmodo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tcan)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Controls.Add(Me.lventa_help)
        Me.GroupBox1.Controls.Add(Me.lventa)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(618, 168)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Productos"
        '
        'cdescrip
        '
        Me.cdescrip.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cdescrip.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cdescrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdescrip.FormattingEnabled = True
        Me.cdescrip.Location = New System.Drawing.Point(104, 106)
        Me.cdescrip.Name = "cdescrip"
        Me.cdescrip.Size = New System.Drawing.Size(396, 28)
        Me.cdescrip.TabIndex = 0
        '
        'lmesa
        '
        Me.lmesa.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lmesa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lmesa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lmesa.Location = New System.Drawing.Point(7, 138)
        Me.lmesa.Name = "lmesa"
        Me.lmesa.Size = New System.Drawing.Size(603, 24)
        Me.lmesa.TabIndex = 90
        Me.lmesa.Text = "MESA XXX"
        Me.lmesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lmodo
        '
        Me.lmodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lmodo.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lmodo.ForeColor = System.Drawing.Color.Maroon
        Me.lmodo.Location = New System.Drawing.Point(162, 77)
        Me.lmodo.Name = "lmodo"
        Me.lmodo.Size = New System.Drawing.Size(293, 19)
        Me.lmodo.TabIndex = 81
        Me.lmodo.Text = "Modo devolucion / Eliminacion"
        Me.lmodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lmodo.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 19)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Cantidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 19)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Codigo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcan
        '
        Me.tcan.BackColor = System.Drawing.Color.White
        Me.tcan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tcan.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tcan.Location = New System.Drawing.Point(103, 74)
        Me.tcan.Name = "tcan"
        Me.tcan.Size = New System.Drawing.Size(53, 26)
        Me.tcan.TabIndex = 63
        Me.tcan.Text = "1"
        Me.tcan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tcod
        '
        Me.tcod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tcod.Enabled = False
        Me.tcod.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(506, 109)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(55, 26)
        Me.tcod.TabIndex = 0
        '
        'lventa_help
        '
        Me.lventa_help.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lventa_help.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lventa_help.ForeColor = System.Drawing.Color.Maroon
        Me.lventa_help.Location = New System.Drawing.Point(6, 48)
        Me.lventa_help.Name = "lventa_help"
        Me.lventa_help.Size = New System.Drawing.Size(606, 13)
        Me.lventa_help.TabIndex = 86
        Me.lventa_help.Text = "Genera remito y altera stock"
        Me.lventa_help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lventa
        '
        Me.lventa.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lventa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lventa.ForeColor = System.Drawing.Color.Maroon
        Me.lventa.Location = New System.Drawing.Point(5, 17)
        Me.lventa.Name = "lventa"
        Me.lventa.Size = New System.Drawing.Size(607, 26)
        Me.lventa.TabIndex = 85
        Me.lventa.Text = "PEDIDO (X)"
        Me.lventa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llistas
        '
        Me.llistas.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.llistas.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llistas.ForeColor = System.Drawing.Color.Navy
        Me.llistas.Location = New System.Drawing.Point(171, 22)
        Me.llistas.Name = "llistas"
        Me.llistas.Size = New System.Drawing.Size(235, 19)
        Me.llistas.TabIndex = 82
        Me.llistas.Text = "Lista de Precios XXX"
        Me.llistas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox2.Controls.Add(Me.lsub)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.liva)
        Me.GroupBox2.Location = New System.Drawing.Point(939, 747)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 42)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        '
        'lsub
        '
        Me.lsub.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsub.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsub.Location = New System.Drawing.Point(125, -43)
        Me.lsub.Name = "lsub"
        Me.lsub.Size = New System.Drawing.Size(48, 19)
        Me.lsub.TabIndex = 89
        Me.lsub.Text = "0"
        Me.lsub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-3, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 19)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "Iva $"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-3, -43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 19)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "SubTotal $"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'liva
        '
        Me.liva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.liva.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.liva.Location = New System.Drawing.Point(125, 16)
        Me.liva.Name = "liva"
        Me.liva.Size = New System.Drawing.Size(48, 19)
        Me.liva.TabIndex = 84
        Me.liva.Text = "0"
        Me.liva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lint
        '
        Me.lint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lint.Location = New System.Drawing.Point(887, 722)
        Me.lint.Name = "lint"
        Me.lint.Size = New System.Drawing.Size(48, 19)
        Me.lint.TabIndex = 87
        Me.lint.Text = "0"
        Me.lint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lint.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(887, 722)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 19)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Intereses $"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'ldes
        '
        Me.ldes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ldes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldes.Location = New System.Drawing.Point(580, 34)
        Me.ldes.Name = "ldes"
        Me.ldes.Size = New System.Drawing.Size(30, 19)
        Me.ldes.TabIndex = 88
        Me.ldes.Text = "0"
        Me.ldes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(462, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 19)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Descuento $"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lformapago
        '
        Me.lformapago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lformapago.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lformapago.ForeColor = System.Drawing.Color.Maroon
        Me.lformapago.Location = New System.Drawing.Point(409, 11)
        Me.lformapago.Name = "lformapago"
        Me.lformapago.Size = New System.Drawing.Size(201, 19)
        Me.lformapago.TabIndex = 81
        Me.lformapago.Text = "EFECTIVO"
        Me.lformapago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox3.Controls.Add(Me.lformapago)
        Me.GroupBox3.Controls.Add(Me.ldes)
        Me.GroupBox3.Controls.Add(Me.lcuenta)
        Me.GroupBox3.Controls.Add(Me.lcantidad)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.ltotal)
        Me.GroupBox3.Location = New System.Drawing.Point(34, 589)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(618, 59)
        Me.GroupBox3.TabIndex = 71
        Me.GroupBox3.TabStop = False
        '
        'lcuenta
        '
        Me.lcuenta.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lcuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcuenta.Location = New System.Drawing.Point(6, 31)
        Me.lcuenta.Name = "lcuenta"
        Me.lcuenta.Size = New System.Drawing.Size(206, 19)
        Me.lcuenta.TabIndex = 66
        Me.lcuenta.Text = "A Cuenta Corriente $ 000"
        Me.lcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lcantidad
        '
        Me.lcantidad.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lcantidad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcantidad.Location = New System.Drawing.Point(6, 12)
        Me.lcantidad.Name = "lcantidad"
        Me.lcantidad.Size = New System.Drawing.Size(132, 19)
        Me.lcantidad.TabIndex = 65
        Me.lcantidad.Text = "Cant. Items: 0"
        Me.lcantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(606, 16)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "Total a Abonar"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ltotal
        '
        Me.ltotal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ltotal.BackColor = System.Drawing.Color.Transparent
        Me.ltotal.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.ForeColor = System.Drawing.Color.Maroon
        Me.ltotal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ltotal.Location = New System.Drawing.Point(6, 23)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(612, 30)
        Me.ltotal.TabIndex = 63
        Me.ltotal.Text = "$0,00"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.lRepartidor)
        Me.GroupBox4.Controls.Add(Me.bRepartidor)
        Me.GroupBox4.Controls.Add(Me.lentrega)
        Me.GroupBox4.Controls.Add(Me.lclie_nom)
        Me.GroupBox4.Controls.Add(Me.lsaldo)
        Me.GroupBox4.Controls.Add(Me.lclie_dir)
        Me.GroupBox4.Controls.Add(Me.lclie_tel)
        Me.GroupBox4.Location = New System.Drawing.Point(34, 648)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(618, 93)
        Me.GroupBox4.TabIndex = 72
        Me.GroupBox4.TabStop = False
        '
        'lRepartidor
        '
        Me.lRepartidor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lRepartidor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lRepartidor.Location = New System.Drawing.Point(9, 42)
        Me.lRepartidor.Name = "lRepartidor"
        Me.lRepartidor.Size = New System.Drawing.Size(275, 19)
        Me.lRepartidor.TabIndex = 92
        Me.lRepartidor.Text = "Sin Datos"
        Me.lRepartidor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bRepartidor
        '
        Me.bRepartidor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bRepartidor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bRepartidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRepartidor.Image = My.Resources.Resources.delivery
        Me.bRepartidor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bRepartidor.Location = New System.Drawing.Point(176, 12)
        Me.bRepartidor.Name = "bRepartidor"
        Me.bRepartidor.Size = New System.Drawing.Size(94, 22)
        Me.bRepartidor.TabIndex = 91
        Me.bRepartidor.TabStop = False
        Me.bRepartidor.Text = "Repartidor"
        Me.bRepartidor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bRepartidor.UseVisualStyleBackColor = True
        '
        'lentrega
        '
        Me.lentrega.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lentrega.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lentrega.ForeColor = System.Drawing.Color.Maroon
        Me.lentrega.Location = New System.Drawing.Point(6, 15)
        Me.lentrega.Name = "lentrega"
        Me.lentrega.Size = New System.Drawing.Size(175, 19)
        Me.lentrega.TabIndex = 80
        Me.lentrega.Text = "Retira en Comercio"
        Me.lentrega.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lclie_nom
        '
        Me.lclie_nom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_nom.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_nom.Location = New System.Drawing.Point(293, 36)
        Me.lclie_nom.Name = "lclie_nom"
        Me.lclie_nom.Size = New System.Drawing.Size(319, 19)
        Me.lclie_nom.TabIndex = 77
        Me.lclie_nom.Text = "Consumidor Final"
        Me.lclie_nom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lsaldo
        '
        Me.lsaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsaldo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsaldo.Location = New System.Drawing.Point(237, 67)
        Me.lsaldo.Name = "lsaldo"
        Me.lsaldo.Size = New System.Drawing.Size(135, 19)
        Me.lsaldo.TabIndex = 81
        Me.lsaldo.Text = "Saldo $ 100"
        Me.lsaldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lclie_dir
        '
        Me.lclie_dir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_dir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_dir.Location = New System.Drawing.Point(319, 59)
        Me.lclie_dir.Name = "lclie_dir"
        Me.lclie_dir.Size = New System.Drawing.Size(293, 19)
        Me.lclie_dir.TabIndex = 78
        Me.lclie_dir.Text = "Sin Datos"
        Me.lclie_dir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lclie_tel
        '
        Me.lclie_tel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_tel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_tel.Location = New System.Drawing.Point(8, 66)
        Me.lclie_tel.Name = "lclie_tel"
        Me.lclie_tel.Size = New System.Drawing.Size(275, 19)
        Me.lclie_tel.TabIndex = 79
        Me.lclie_tel.Text = "Sin Datos"
        Me.lclie_tel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lclie_cuit
        '
        Me.lclie_cuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_cuit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_cuit.Location = New System.Drawing.Point(855, 722)
        Me.lclie_cuit.Name = "lclie_cuit"
        Me.lclie_cuit.Size = New System.Drawing.Size(26, 19)
        Me.lclie_cuit.TabIndex = 87
        Me.lclie_cuit.Text = "Sin Datos"
        Me.lclie_cuit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lclie_cuit.Visible = False
        '
        'lnumero
        '
        Me.lnumero.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnumero.Location = New System.Drawing.Point(17, 22)
        Me.lnumero.Name = "lnumero"
        Me.lnumero.Size = New System.Drawing.Size(389, 19)
        Me.lnumero.TabIndex = 77
        Me.lnumero.Text = "Ultimo Nro: 85322"
        Me.lnumero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lresp
        '
        Me.lresp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lresp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lresp.Location = New System.Drawing.Point(781, 66)
        Me.lresp.Name = "lresp"
        Me.lresp.Size = New System.Drawing.Size(260, 19)
        Me.lresp.TabIndex = 76
        Me.lresp.Text = "Responsable: Juan Pelotas"
        Me.lresp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.menuTipoVenta, Me.ToolStripSeparator3, Me.ToolStripSeparator2, Me.menuListaPrecios, Me.ToolStripSeparator1, Me.menuDevolucion, Me.ToolStripSeparator6, Me.bAltaCliente, Me.menuModoEliminacion, Me.ToolStripSeparator4, Me.bGestion, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.ToolStripSeparator7})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1084, 25)
        Me.ToolStrip.TabIndex = 84
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCantidad, Me.menuVendedor, Me.MovimientoDeCajaToolStripMenuItem, Me.CambiarTransportistaToolStripMenuItem, Me.menuObservaciones})
        Me.ToolStripButton1.Image = My.Resources.Resources.options_blue
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(111, 22)
        Me.ToolStripButton1.Text = "Mas Opciones"
        Me.ToolStripButton1.ToolTipText = "Ingreso de Cantidad manual"
        '
        'menuCantidad
        '
        Me.menuCantidad.Image = My.Resources.Resources.agregar
        Me.menuCantidad.Name = "menuCantidad"
        Me.menuCantidad.Size = New System.Drawing.Size(189, 22)
        Me.menuCantidad.Text = "Cantidad Manual"
        '
        'menuVendedor
        '
        Me.menuVendedor.Image = My.Resources.Resources.proveedores2
        Me.menuVendedor.Name = "menuVendedor"
        Me.menuVendedor.Size = New System.Drawing.Size(189, 22)
        Me.menuVendedor.Text = "Cambiar Vendedor"
        '
        'MovimientoDeCajaToolStripMenuItem
        '
        Me.MovimientoDeCajaToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.MovimientoDeCajaToolStripMenuItem.Name = "MovimientoDeCajaToolStripMenuItem"
        Me.MovimientoDeCajaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.MovimientoDeCajaToolStripMenuItem.Text = "Movimiento de Caja"
        '
        'CambiarTransportistaToolStripMenuItem
        '
        Me.CambiarTransportistaToolStripMenuItem.Image = My.Resources.Resources.ico_camion_pesa
        Me.CambiarTransportistaToolStripMenuItem.Name = "CambiarTransportistaToolStripMenuItem"
        Me.CambiarTransportistaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CambiarTransportistaToolStripMenuItem.Text = "Cambiar Transportista"
        Me.CambiarTransportistaToolStripMenuItem.Visible = False
        '
        'menuObservaciones
        '
        Me.menuObservaciones.Image = My.Resources.Resources.factb
        Me.menuObservaciones.Name = "menuObservaciones"
        Me.menuObservaciones.Size = New System.Drawing.Size(189, 22)
        Me.menuObservaciones.Text = "Asignar Observacion"
        '
        'menuTipoVenta
        '
        Me.menuTipoVenta.Image = My.Resources.Resources.rubros
        Me.menuTipoVenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuTipoVenta.Name = "menuTipoVenta"
        Me.menuTipoVenta.Size = New System.Drawing.Size(71, 22)
        Me.menuTipoVenta.Text = "Sel. Tipo"
        Me.menuTipoVenta.ToolTipText = "Seleccion de tipo de factura (A,B,Pedido,Presupuesto)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuListaPrecios
        '
        Me.menuListaPrecios.Image = My.Resources.Resources.export
        Me.menuListaPrecios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuListaPrecios.Name = "menuListaPrecios"
        Me.menuListaPrecios.Size = New System.Drawing.Size(125, 22)
        Me.menuListaPrecios.Text = "Lista de Precios (1)"
        Me.menuListaPrecios.ToolTipText = "Lista de Precios a Utilizar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuDevolucion
        '
        Me.menuDevolucion.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuDevolucion.Image = My.Resources.Resources.back
        Me.menuDevolucion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuDevolucion.Name = "menuDevolucion"
        Me.menuDevolucion.Size = New System.Drawing.Size(165, 22)
        Me.menuDevolucion.Text = "Devolucion de Mercaderia"
        Me.menuDevolucion.ToolTipText = "Modo devolucion de mercaderia"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'bAltaCliente
        '
        Me.bAltaCliente.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bAltaCliente.Image = My.Resources.Resources.users_family
        Me.bAltaCliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bAltaCliente.Name = "bAltaCliente"
        Me.bAltaCliente.Size = New System.Drawing.Size(104, 22)
        Me.bAltaCliente.Text = "Alta de Cliente"
        Me.bAltaCliente.ToolTipText = "Cargar nuevo cliente al sistema"
        '
        'menuModoEliminacion
        '
        Me.menuModoEliminacion.Image = My.Resources.Resources.export
        Me.menuModoEliminacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuModoEliminacion.Name = "menuModoEliminacion"
        Me.menuModoEliminacion.Size = New System.Drawing.Size(147, 22)
        Me.menuModoEliminacion.Text = "Modo Eliminacion (F3)"
        Me.menuModoEliminacion.ToolTipText = "Modo Eliminacion de la grilla de productos"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'bGestion
        '
        Me.bGestion.Image = My.Resources.Resources.configuracion
        Me.bGestion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bGestion.Name = "bGestion"
        Me.bGestion.Size = New System.Drawing.Size(90, 22)
        Me.bGestion.Text = "Gestion (F4)"
        Me.bGestion.ToolTipText = "Ingresar Observacion"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.comida_ico
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(117, 22)
        Me.ToolStripButton2.Text = "Listado de Mesas"
        Me.ToolStripButton2.ToolTipText = "Listado de mesas Cerradas"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'vTimer
        '
        Me.vTimer.Interval = 1000
        '
        'NotStockCrit
        '
        Me.NotStockCrit.Text = "NotifyIcon1"
        Me.NotStockCrit.Visible = True
        '
        'lfecha
        '
        Me.lfecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lfecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha.Location = New System.Drawing.Point(843, 41)
        Me.lfecha.Name = "lfecha"
        Me.lfecha.Size = New System.Drawing.Size(198, 19)
        Me.lfecha.TabIndex = 87
        Me.lfecha.Text = "Fecha: 20/07/2011"
        Me.lfecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.lTotalMesas)
        Me.GroupBox5.Controls.Add(Me.radCobrar)
        Me.GroupBox5.Controls.Add(Me.radEnUso)
        Me.GroupBox5.Controls.Add(Me.radTodas)
        Me.GroupBox5.Controls.Add(Me.tmesas)
        Me.GroupBox5.Controls.Add(Me.llistas)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.lultimaMesa)
        Me.GroupBox5.Controls.Add(Me.GrillaMesas)
        Me.GroupBox5.Controls.Add(Me.lnumero)
        Me.GroupBox5.Controls.Add(Me.bcerrar)
        Me.GroupBox5.Controls.Add(Me.bformaspago)
        Me.GroupBox5.Controls.Add(Me.binicializo_venta)
        Me.GroupBox5.Controls.Add(Me.bentrega_dom)
        Me.GroupBox5.Controls.Add(Me.bcliente)
        Me.GroupBox5.Controls.Add(Me.bproducto)
        Me.GroupBox5.Controls.Add(Me.bCobrar)
        Me.GroupBox5.Location = New System.Drawing.Point(660, 92)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(412, 649)
        Me.GroupBox5.TabIndex = 89
        Me.GroupBox5.TabStop = False
        '
        'lTotalMesas
        '
        Me.lTotalMesas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTotalMesas.Location = New System.Drawing.Point(17, 74)
        Me.lTotalMesas.Name = "lTotalMesas"
        Me.lTotalMesas.Size = New System.Drawing.Size(389, 19)
        Me.lTotalMesas.TabIndex = 90
        Me.lTotalMesas.Text = "Total en Mesas $"
        Me.lTotalMesas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radCobrar
        '
        Me.radCobrar.AutoSize = True
        Me.radCobrar.Location = New System.Drawing.Point(336, 149)
        Me.radCobrar.Name = "radCobrar"
        Me.radCobrar.Size = New System.Drawing.Size(66, 17)
        Me.radCobrar.TabIndex = 89
        Me.radCobrar.Text = "A Cobrar"
        Me.radCobrar.UseVisualStyleBackColor = True
        '
        'radEnUso
        '
        Me.radEnUso.AutoSize = True
        Me.radEnUso.Location = New System.Drawing.Point(252, 149)
        Me.radEnUso.Name = "radEnUso"
        Me.radEnUso.Size = New System.Drawing.Size(60, 17)
        Me.radEnUso.TabIndex = 88
        Me.radEnUso.Text = "En Uso"
        Me.radEnUso.UseVisualStyleBackColor = True
        '
        'radTodas
        '
        Me.radTodas.AutoSize = True
        Me.radTodas.Checked = True
        Me.radTodas.Location = New System.Drawing.Point(174, 149)
        Me.radTodas.Name = "radTodas"
        Me.radTodas.Size = New System.Drawing.Size(55, 17)
        Me.radTodas.TabIndex = 87
        Me.radTodas.TabStop = True
        Me.radTodas.Text = "Todas"
        Me.radTodas.UseVisualStyleBackColor = True
        '
        'tmesas
        '
        Me.tmesas.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tmesas.Location = New System.Drawing.Point(67, 147)
        Me.tmesas.Name = "tmesas"
        Me.tmesas.Size = New System.Drawing.Size(81, 22)
        Me.tmesas.TabIndex = 86
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 19)
        Me.Label10.TabIndex = 85
        Me.Label10.Text = "Mesas:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(17, 523)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(378, 19)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "Seleccione una Opcion"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lultimaMesa
        '
        Me.lultimaMesa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lultimaMesa.Location = New System.Drawing.Point(17, 48)
        Me.lultimaMesa.Name = "lultimaMesa"
        Me.lultimaMesa.Size = New System.Drawing.Size(389, 19)
        Me.lultimaMesa.TabIndex = 78
        Me.lultimaMesa.Text = "Ultima Mesa Cerrada: MESA XXX"
        Me.lultimaMesa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrillaMesas
        '
        Me.GrillaMesas.AllowUserToAddRows = False
        Me.GrillaMesas.AllowUserToDeleteRows = False
        Me.GrillaMesas.AllowUserToResizeColumns = False
        Me.GrillaMesas.AllowUserToResizeRows = False
        Me.GrillaMesas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GrillaMesas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrillaMesas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GrillaMesas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrillaMesas.ContextMenuStrip = Me.ContextGrillaMESAS
        Me.GrillaMesas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrillaMesas.Location = New System.Drawing.Point(7, 174)
        Me.GrillaMesas.MultiSelect = False
        Me.GrillaMesas.Name = "GrillaMesas"
        Me.GrillaMesas.ReadOnly = True
        Me.GrillaMesas.RowHeadersWidth = 40
        Me.GrillaMesas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrillaMesas.Size = New System.Drawing.Size(400, 335)
        Me.GrillaMesas.StandardTab = True
        Me.GrillaMesas.TabIndex = 8
        Me.GrillaMesas.TabStop = False
        '
        'ContextGrillaMESAS
        '
        Me.ContextGrillaMESAS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ACobrarToolStripMenuItem, Me.QuitarDeACobrarToolStripMenuItem, Me.imprimirDetalle})
        Me.ContextGrillaMESAS.Name = "ContextMenuGrilla"
        Me.ContextGrillaMESAS.Size = New System.Drawing.Size(174, 70)
        '
        'ACobrarToolStripMenuItem
        '
        Me.ACobrarToolStripMenuItem.Image = My.Resources.Resources.payment
        Me.ACobrarToolStripMenuItem.Name = "ACobrarToolStripMenuItem"
        Me.ACobrarToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ACobrarToolStripMenuItem.Text = "A Cobrar"
        '
        'QuitarDeACobrarToolStripMenuItem
        '
        Me.QuitarDeACobrarToolStripMenuItem.Image = My.Resources.Resources.payment
        Me.QuitarDeACobrarToolStripMenuItem.Name = "QuitarDeACobrarToolStripMenuItem"
        Me.QuitarDeACobrarToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.QuitarDeACobrarToolStripMenuItem.Text = "Quitar de A Cobrar"
        '
        'imprimirDetalle
        '
        Me.imprimirDetalle.Image = My.Resources.Resources.printer
        Me.imprimirDetalle.Name = "imprimirDetalle"
        Me.imprimirDetalle.Size = New System.Drawing.Size(173, 22)
        Me.imprimirDetalle.Text = "Imprimir Detalle"
        '
        'bcerrar
        '
        Me.bcerrar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bcerrar.Image = My.Resources.Resources.red_button1
        Me.bcerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcerrar.Location = New System.Drawing.Point(278, 598)
        Me.bcerrar.Name = "bcerrar"
        Me.bcerrar.Size = New System.Drawing.Size(116, 41)
        Me.bcerrar.TabIndex = 73
        Me.bcerrar.TabStop = False
        Me.bcerrar.Text = "Cerrar Mesa (F12)"
        Me.bcerrar.UseVisualStyleBackColor = True
        '
        'bformaspago
        '
        Me.bformaspago.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bformaspago.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bformaspago.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bformaspago.Image = My.Resources.Resources.visa32
        Me.bformaspago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bformaspago.Location = New System.Drawing.Point(149, 598)
        Me.bformaspago.Name = "bformaspago"
        Me.bformaspago.Size = New System.Drawing.Size(116, 41)
        Me.bformaspago.TabIndex = 83
        Me.bformaspago.TabStop = False
        Me.bformaspago.Text = "Forma de Pago (F11)"
        Me.bformaspago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bformaspago.UseVisualStyleBackColor = True
        '
        'binicializo_venta
        '
        Me.binicializo_venta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.binicializo_venta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.binicializo_venta.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.binicializo_venta.Image = My.Resources.Resources.reset1
        Me.binicializo_venta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.binicializo_venta.Location = New System.Drawing.Point(20, 598)
        Me.binicializo_venta.Name = "binicializo_venta"
        Me.binicializo_venta.Size = New System.Drawing.Size(116, 41)
        Me.binicializo_venta.TabIndex = 81
        Me.binicializo_venta.TabStop = False
        Me.binicializo_venta.Text = "Limpiar Mesa (F10)"
        Me.binicializo_venta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.binicializo_venta.UseVisualStyleBackColor = True
        '
        'bentrega_dom
        '
        Me.bentrega_dom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bentrega_dom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bentrega_dom.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bentrega_dom.Image = My.Resources.Resources.delivery
        Me.bentrega_dom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bentrega_dom.Location = New System.Drawing.Point(278, 551)
        Me.bentrega_dom.Name = "bentrega_dom"
        Me.bentrega_dom.Size = New System.Drawing.Size(116, 41)
        Me.bentrega_dom.TabIndex = 77
        Me.bentrega_dom.TabStop = False
        Me.bentrega_dom.Text = "Forma de Entrega (F5)"
        Me.bentrega_dom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bentrega_dom.UseVisualStyleBackColor = True
        '
        'bcliente
        '
        Me.bcliente.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcliente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bcliente.Image = My.Resources.Resources.users
        Me.bcliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcliente.Location = New System.Drawing.Point(149, 551)
        Me.bcliente.Name = "bcliente"
        Me.bcliente.Size = New System.Drawing.Size(116, 41)
        Me.bcliente.TabIndex = 78
        Me.bcliente.TabStop = False
        Me.bcliente.Text = "Buscar Cliente (F2)"
        Me.bcliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bcliente.UseVisualStyleBackColor = True
        '
        'bproducto
        '
        Me.bproducto.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bproducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bproducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bproducto.Image = My.Resources.Resources.productos
        Me.bproducto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bproducto.Location = New System.Drawing.Point(20, 551)
        Me.bproducto.Name = "bproducto"
        Me.bproducto.Size = New System.Drawing.Size(116, 41)
        Me.bproducto.TabIndex = 79
        Me.bproducto.TabStop = False
        Me.bproducto.Text = "Buscar Producto (F1)"
        Me.bproducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bproducto.UseVisualStyleBackColor = True
        '
        'bCobrar
        '
        Me.bCobrar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bCobrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCobrar.Image = My.Resources.Resources.printer
        Me.bCobrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bCobrar.Location = New System.Drawing.Point(278, 598)
        Me.bCobrar.Name = "bCobrar"
        Me.bCobrar.Size = New System.Drawing.Size(116, 41)
        Me.bCobrar.TabIndex = 91
        Me.bCobrar.TabStop = False
        Me.bCobrar.Text = "A Cobrar (F12)"
        Me.bCobrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCobrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 14)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Resto Software Version"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox2.Image = My.Resources.Resources.SCC_Mini
        Me.PictureBox2.Location = New System.Drawing.Point(34, 30)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(99, 32)
        Me.PictureBox2.TabIndex = 68
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.date32
        Me.PictureBox1.Location = New System.Drawing.Point(1044, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 21)
        Me.PictureBox1.TabIndex = 88
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = My.Resources.Resources.responsable32
        Me.PictureBox3.Location = New System.Drawing.Point(1043, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 21)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 82
        Me.PictureBox3.TabStop = False
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'RESTO_ABM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 753)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lint)
        Me.Controls.Add(Me.lclie_cuit)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.lfecha)
        Me.Controls.Add(Me.lresp)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RESTO_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VENTAS / PEDIDOS / ENVIOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.GrillaMesas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextGrillaMESAS.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

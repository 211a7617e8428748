Partial Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VENTAS_ABM))
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lConsultarSucursal = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.llistas = New System.Windows.Forms.Label
        Me.lmodo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tcan = New System.Windows.Forms.Label
        Me.tcod = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lformapago = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lImpuestoInterno = New System.Windows.Forms.Label
        Me.lsub = New System.Windows.Forms.Label
        Me.ldes = New System.Windows.Forms.Label
        Me.lint = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.liva = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lcuenta = New System.Windows.Forms.Label
        Me.lcantidad = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ltotal = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lclie_cuit = New System.Windows.Forms.Label
        Me.lsaldo = New System.Windows.Forms.Label
        Me.lentrega = New System.Windows.Forms.Label
        Me.lclie_tel = New System.Windows.Forms.Label
        Me.lclie_dir = New System.Windows.Forms.Label
        Me.lclie_nom = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lvend = New System.Windows.Forms.Label
        Me.lnumero = New System.Windows.Forms.Label
        Me.lresp = New System.Windows.Forms.Label
        Me.lfecha = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.lventa = New System.Windows.Forms.Label
        Me.lventa_help = New System.Windows.Forms.Label
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lreceta = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.menuCantidad = New System.Windows.Forms.ToolStripMenuItem
        Me.menuVendedor = New System.Windows.Forms.ToolStripMenuItem
        Me.CambiarTransportistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuObservaciones = New System.Windows.Forms.ToolStripMenuItem
        Me.VisualizarCierreDeCajaTemporalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.PagoDeCuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportarPedidoDeXLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.GenerarTipoNotaDebitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuTipoVenta = New System.Windows.Forms.ToolStripButton
        Me.menuListaPrecios = New System.Windows.Forms.ToolStripButton
        Me.menuDevolucion = New System.Windows.Forms.ToolStripButton
        Me.bAltaCliente = New System.Windows.Forms.ToolStripButton
        Me.menuModoEliminacion = New System.Windows.Forms.ToolStripButton
        Me.bGestion = New System.Windows.Forms.ToolStripButton
        Me.menuOPTICA = New System.Windows.Forms.ToolStripButton
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.bformaspago = New System.Windows.Forms.Button
        Me.bproducto = New System.Windows.Forms.Button
        Me.bmovimiento_caja = New System.Windows.Forms.Button
        Me.bcliente = New System.Windows.Forms.Button
        Me.binicializo_venta = New System.Windows.Forms.Button
        Me.bentrega_dom = New System.Windows.Forms.Button
        Me.bCantManual = New System.Windows.Forms.Button
        Me.AgregarProductoMENU = New System.Windows.Forms.ToolStripMenuItem
        Me.EditarPrecioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarProductosMENU = New System.Windows.Forms.ToolStripMenuItem
        Me.menuVerDescripcionProducto = New System.Windows.Forms.ToolStripMenuItem
        Me.mConsultarSucursal = New System.Windows.Forms.ToolStripMenuItem
        Me.bcerrar = New System.Windows.Forms.Button
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grilla.Location = New System.Drawing.Point(vcol_att2_desc, 222)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(955, 284)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 7
        Me.grilla.TabStop = False
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarProductoMENU, Me.EditarPrecioToolStripMenuItem, Me.EliminarProductosMENU, Me.menuVerDescripcionProducto, Me.lConsultarSucursal, Me.mConsultarSucursal})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(231, 120)
        '
        'lConsultarSucursal
        '
        Me.lConsultarSucursal.Name = "lConsultarSucursal"
        Me.lConsultarSucursal.Size = New System.Drawing.Size(227, 6)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.bCantManual)
        Me.GroupBox1.Controls.Add(Me.llistas)
        Me.GroupBox1.Controls.Add(Me.lmodo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tcan)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Location = New System.Drawing.Point(vcol_att2_desc, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(631, 112)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Productos"
        '
        'llistas
        '
        Me.llistas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llistas.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llistas.ForeColor = System.Drawing.Color.Navy
        Me.llistas.Location = New System.Drawing.Point(6, 88)
        Me.llistas.Name = "llistas"
        Me.llistas.Size = New System.Drawing.Size(293, vcol_att1)
        Me.llistas.TabIndex = 82
        Me.llistas.Text = "Lista de Precios XXX"
        Me.llistas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.llistas.Visible = False
        '
        'lmodo
        '
        Me.lmodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lmodo.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lmodo.ForeColor = System.Drawing.Color.Maroon
        Me.lmodo.Location = New System.Drawing.Point(243, 31)
        Me.lmodo.Name = "lmodo"
        Me.lmodo.Size = New System.Drawing.Size(293, vcol_att1)
        Me.lmodo.TabIndex = 81
        Me.lmodo.Text = "Modo devolucion / Eliminacion"
        Me.lmodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lmodo.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(76, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, vcol_att1)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Cantidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(79, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, vcol_att1)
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
        Me.tcan.Location = New System.Drawing.Point(154, 26)
        Me.tcan.Name = "tcan"
        Me.tcan.Size = New System.Drawing.Size(53, 26)
        Me.tcan.TabIndex = 63
        Me.tcan.Text = "1"
        Me.tcan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tcod
        '
        Me.tcod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tcod.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(154, 58)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(392, 26)
        Me.tcod.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox2.Controls.Add(Me.lformapago)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lImpuestoInterno)
        Me.GroupBox2.Controls.Add(Me.lsub)
        Me.GroupBox2.Controls.Add(Me.ldes)
        Me.GroupBox2.Controls.Add(Me.lint)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.liva)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(vcol_cantponderada, 508)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(305, 131)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        '
        'lformapago
        '
        Me.lformapago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lformapago.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lformapago.ForeColor = System.Drawing.Color.Maroon
        Me.lformapago.Location = New System.Drawing.Point(6, vcol_ivapro)
        Me.lformapago.Name = "lformapago"
        Me.lformapago.Size = New System.Drawing.Size(293, vcol_att1)
        Me.lformapago.TabIndex = 81
        Me.lformapago.Text = "EFECTIVO"
        Me.lformapago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, vcol_att1)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Imp. Interno $"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lImpuestoInterno
        '
        Me.lImpuestoInterno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lImpuestoInterno.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lImpuestoInterno.Location = New System.Drawing.Point(168, 106)
        Me.lImpuestoInterno.Name = "lImpuestoInterno"
        Me.lImpuestoInterno.Size = New System.Drawing.Size(127, vcol_att1)
        Me.lImpuestoInterno.TabIndex = 90
        Me.lImpuestoInterno.Text = "0"
        Me.lImpuestoInterno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsub
        '
        Me.lsub.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsub.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsub.Location = New System.Drawing.Point(168, 29)
        Me.lsub.Name = "lsub"
        Me.lsub.Size = New System.Drawing.Size(115, vcol_att1)
        Me.lsub.TabIndex = 89
        Me.lsub.Text = "0"
        Me.lsub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldes
        '
        Me.ldes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ldes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldes.Location = New System.Drawing.Point(168, 49)
        Me.ldes.Name = "ldes"
        Me.ldes.Size = New System.Drawing.Size(115, vcol_att1)
        Me.ldes.TabIndex = 88
        Me.ldes.Text = "0"
        Me.ldes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lint
        '
        Me.lint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lint.Location = New System.Drawing.Point(168, 69)
        Me.lint.Name = "lint"
        Me.lint.Size = New System.Drawing.Size(115, vcol_att1)
        Me.lint.TabIndex = 87
        Me.lint.Text = "0"
        Me.lint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, vcol_att1)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "Iva $"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, vcol_att1)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "SubTotal $"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'liva
        '
        Me.liva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.liva.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.liva.Location = New System.Drawing.Point(168, 88)
        Me.liva.Name = "liva"
        Me.liva.Size = New System.Drawing.Size(127, vcol_att1)
        Me.liva.TabIndex = 84
        Me.liva.Text = "0"
        Me.liva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, vcol_att1)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Intereses $"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, vcol_att1)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Descuento $"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox3.Controls.Add(Me.lcuenta)
        Me.GroupBox3.Controls.Add(Me.lcantidad)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ltotal)
        Me.GroupBox3.Location = New System.Drawing.Point(335, 508)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(311, 131)
        Me.GroupBox3.TabIndex = 71
        Me.GroupBox3.TabStop = False
        '
        'lcuenta
        '
        Me.lcuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcuenta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcuenta.Location = New System.Drawing.Point(6, 86)
        Me.lcuenta.Name = "lcuenta"
        Me.lcuenta.Size = New System.Drawing.Size(296, vcol_att1)
        Me.lcuenta.TabIndex = 66
        Me.lcuenta.Text = "A Cuenta Corriente $ 000"
        Me.lcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lcantidad
        '
        Me.lcantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcantidad.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcantidad.Location = New System.Drawing.Point(6, 108)
        Me.lcantidad.Name = "lcantidad"
        Me.lcantidad.Size = New System.Drawing.Size(296, vcol_att1)
        Me.lcantidad.TabIndex = 65
        Me.lcantidad.Text = "Cant. Items: 0"
        Me.lcantidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, vcol_sobs)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(296, vcol_att1)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "Total a Abonar"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ltotal
        '
        Me.ltotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ltotal.BackColor = System.Drawing.Color.Transparent
        Me.ltotal.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.ForeColor = System.Drawing.Color.Maroon
        Me.ltotal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ltotal.Location = New System.Drawing.Point(6, 34)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(296, 50)
        Me.ltotal.TabIndex = 63
        Me.ltotal.Text = "$0,00"
        Me.ltotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.lclie_cuit)
        Me.GroupBox4.Controls.Add(Me.lsaldo)
        Me.GroupBox4.Controls.Add(Me.lentrega)
        Me.GroupBox4.Controls.Add(Me.lclie_tel)
        Me.GroupBox4.Controls.Add(Me.lclie_dir)
        Me.GroupBox4.Controls.Add(Me.lclie_nom)
        Me.GroupBox4.Location = New System.Drawing.Point(652, 508)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(325, 131)
        Me.GroupBox4.TabIndex = 72
        Me.GroupBox4.TabStop = False
        '
        'lclie_cuit
        '
        Me.lclie_cuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_cuit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_cuit.Location = New System.Drawing.Point(142, 105)
        Me.lclie_cuit.Name = "lclie_cuit"
        Me.lclie_cuit.Size = New System.Drawing.Size(174, vcol_att1)
        Me.lclie_cuit.TabIndex = 87
        Me.lclie_cuit.Text = "Sin Datos"
        Me.lclie_cuit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lsaldo
        '
        Me.lsaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsaldo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsaldo.Location = New System.Drawing.Point(4, 107)
        Me.lsaldo.Name = "lsaldo"
        Me.lsaldo.Size = New System.Drawing.Size(150, vcol_att1)
        Me.lsaldo.TabIndex = 81
        Me.lsaldo.Text = "Saldo $ 100"
        Me.lsaldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lentrega
        '
        Me.lentrega.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lentrega.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lentrega.ForeColor = System.Drawing.Color.Maroon
        Me.lentrega.Location = New System.Drawing.Point(6, vcol_sserie)
        Me.lentrega.Name = "lentrega"
        Me.lentrega.Size = New System.Drawing.Size(310, vcol_att1)
        Me.lentrega.TabIndex = 80
        Me.lentrega.Text = "Retira en Comercio"
        Me.lentrega.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lclie_tel
        '
        Me.lclie_tel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_tel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_tel.Location = New System.Drawing.Point(112, 85)
        Me.lclie_tel.Name = "lclie_tel"
        Me.lclie_tel.Size = New System.Drawing.Size(204, vcol_att1)
        Me.lclie_tel.TabIndex = 79
        Me.lclie_tel.Text = "Sin Datos"
        Me.lclie_tel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lclie_dir
        '
        Me.lclie_dir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_dir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_dir.Location = New System.Drawing.Point(vcol_descuento, 64)
        Me.lclie_dir.Name = "lclie_dir"
        Me.lclie_dir.Size = New System.Drawing.Size(293, vcol_att1)
        Me.lclie_dir.TabIndex = 78
        Me.lclie_dir.Text = "Sin Datos"
        Me.lclie_dir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lclie_nom
        '
        Me.lclie_nom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lclie_nom.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lclie_nom.Location = New System.Drawing.Point(vcol_att1, 42)
        Me.lclie_nom.Name = "lclie_nom"
        Me.lclie_nom.Size = New System.Drawing.Size(297, vcol_att1)
        Me.lclie_nom.TabIndex = 77
        Me.lclie_nom.Text = "Consumidor Final"
        Me.lclie_nom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.lvend)
        Me.GroupBox5.Controls.Add(Me.PictureBox4)
        Me.GroupBox5.Controls.Add(Me.PictureBox3)
        Me.GroupBox5.Controls.Add(Me.lnumero)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.lresp)
        Me.GroupBox5.Controls.Add(Me.lfecha)
        Me.GroupBox5.Location = New System.Drawing.Point(659, 101)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(318, 112)
        Me.GroupBox5.TabIndex = 80
        Me.GroupBox5.TabStop = False
        '
        'lvend
        '
        Me.lvend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvend.Location = New System.Drawing.Point(7, 64)
        Me.lvend.Name = "lvend"
        Me.lvend.Size = New System.Drawing.Size(260, vcol_sobs)
        Me.lvend.TabIndex = 84
        Me.lvend.Text = "Vendedor:"
        Me.lvend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnumero
        '
        Me.lnumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnumero.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnumero.Location = New System.Drawing.Point(72, 86)
        Me.lnumero.Name = "lnumero"
        Me.lnumero.Size = New System.Drawing.Size(194, vcol_att1)
        Me.lnumero.TabIndex = 77
        Me.lnumero.Text = "Ultimo Nro: 85322"
        Me.lnumero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lresp
        '
        Me.lresp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lresp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lresp.Location = New System.Drawing.Point(6, 45)
        Me.lresp.Name = "lresp"
        Me.lresp.Size = New System.Drawing.Size(260, vcol_sobs)
        Me.lresp.TabIndex = 76
        Me.lresp.Text = "Responsable: Juan Pelotas"
        Me.lresp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lfecha
        '
        Me.lfecha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lfecha.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha.Location = New System.Drawing.Point(vcol_stipo, vcol_att1)
        Me.lfecha.Name = "lfecha"
        Me.lfecha.Size = New System.Drawing.Size(254, vcol_att1)
        Me.lfecha.TabIndex = 75
        Me.lfecha.Text = "Fecha: 20/07/2011"
        Me.lfecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator2, Me.menuTipoVenta, Me.ToolStripSeparator3, Me.menuListaPrecios, Me.ToolStripSeparator1, Me.menuDevolucion, Me.ToolStripSeparator6, Me.bAltaCliente, Me.menuModoEliminacion, Me.ToolStripSeparator4, Me.bGestion, Me.ToolStripSeparator5, Me.ToolStripSeparator7, Me.menuOPTICA})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1013, vcol_importeconIVA)
        Me.ToolStrip.TabIndex = 84
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, vcol_importeconIVA)
        '
        'lventa
        '
        Me.lventa.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lventa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lventa.ForeColor = System.Drawing.Color.Maroon
        Me.lventa.Location = New System.Drawing.Point(234, 47)
        Me.lventa.Name = "lventa"
        Me.lventa.Size = New System.Drawing.Size(551, 26)
        Me.lventa.TabIndex = 85
        Me.lventa.Text = "PEDIDO (X)"
        Me.lventa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lventa_help
        '
        Me.lventa_help.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lventa_help.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lventa_help.ForeColor = System.Drawing.Color.Maroon
        Me.lventa_help.Location = New System.Drawing.Point(236, 73)
        Me.lventa_help.Name = "lventa_help"
        Me.lventa_help.Size = New System.Drawing.Size(551, vcol_smodelo)
        Me.lventa_help.TabIndex = 86
        Me.lventa_help.Text = "Genera remito y altera stock"
        Me.lventa_help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NotStockCrit
        '
        Me.NotStockCrit.Text = "NotifyIcon1"
        Me.NotStockCrit.Visible = True
        '
        'lreceta
        '
        Me.lreceta.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lreceta.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lreceta.ForeColor = System.Drawing.Color.LightCoral
        Me.lreceta.Location = New System.Drawing.Point(236, 87)
        Me.lreceta.Name = "lreceta"
        Me.lreceta.Size = New System.Drawing.Size(551, vcol_sobs)
        Me.lreceta.TabIndex = 167
        Me.lreceta.Text = "PEDIDO CON RECETA"
        Me.lreceta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lreceta.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.logo_renvavik5
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(vcol_att2_desc, 43)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(146, 49)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 166
        Me.PictureBox2.TabStop = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCantidad, Me.menuVendedor, Me.CambiarTransportistaToolStripMenuItem, Me.menuObservaciones, Me.VisualizarCierreDeCajaTemporalToolStripMenuItem, Me.ToolStripMenuItem1, Me.PagoDeCuentaCorrienteToolStripMenuItem, Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem, Me.ToolStripMenuItem2, Me.ImportarPedidoDeXLSToolStripMenuItem, Me.ToolStripMenuItem3, Me.GenerarTipoNotaDebitoToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.options_blue
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(111, vcol_att2_desc)
        Me.ToolStripButton1.Text = "Mas Opciones"
        Me.ToolStripButton1.ToolTipText = "Ingreso de Cantidad manual"
        '
        'menuCantidad
        '
        Me.menuCantidad.Image = My.Resources.Resources.agregar
        Me.menuCantidad.Name = "menuCantidad"
        Me.menuCantidad.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.menuCantidad.Text = "Cantidad Manual"
        '
        'menuVendedor
        '
        Me.menuVendedor.Image = My.Resources.Resources.proveedores2
        Me.menuVendedor.Name = "menuVendedor"
        Me.menuVendedor.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.menuVendedor.Text = "Cambiar Vendedor"
        '
        'CambiarTransportistaToolStripMenuItem
        '
        Me.CambiarTransportistaToolStripMenuItem.Image = My.Resources.Resources.ico_camion_pesa
        Me.CambiarTransportistaToolStripMenuItem.Name = "CambiarTransportistaToolStripMenuItem"
        Me.CambiarTransportistaToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.CambiarTransportistaToolStripMenuItem.Text = "Cambiar Transportista"
        '
        'menuObservaciones
        '
        Me.menuObservaciones.Image = My.Resources.Resources.factb
        Me.menuObservaciones.Name = "menuObservaciones"
        Me.menuObservaciones.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.menuObservaciones.Text = "Asignar Observacion"
        '
        'VisualizarCierreDeCajaTemporalToolStripMenuItem
        '
        Me.VisualizarCierreDeCajaTemporalToolStripMenuItem.Image = My.Resources.Resources.tickets
        Me.VisualizarCierreDeCajaTemporalToolStripMenuItem.Name = "VisualizarCierreDeCajaTemporalToolStripMenuItem"
        Me.VisualizarCierreDeCajaTemporalToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.VisualizarCierreDeCajaTemporalToolStripMenuItem.Text = "Visualizar Cierre de Caja Temporal"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(280, 6)
        '
        'PagoDeCuentaCorrienteToolStripMenuItem
        '
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.payment
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Name = "PagoDeCuentaCorrienteToolStripMenuItem"
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Text = "Pago de Cuenta Corriente"
        '
        'PagoDeCuentaCorrienteDeProveedorToolStripMenuItem
        '
        Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem.Image = My.Resources.Resources.cheq_ico
        Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem.Name = "PagoDeCuentaCorrienteDeProveedorToolStripMenuItem"
        Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.PagoDeCuentaCorrienteDeProveedorToolStripMenuItem.Text = "Pago de Cuenta Corriente de Proveedor"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(280, 6)
        '
        'ImportarPedidoDeXLSToolStripMenuItem
        '
        Me.ImportarPedidoDeXLSToolStripMenuItem.Image = My.Resources.Resources.folder_add
        Me.ImportarPedidoDeXLSToolStripMenuItem.Name = "ImportarPedidoDeXLSToolStripMenuItem"
        Me.ImportarPedidoDeXLSToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.ImportarPedidoDeXLSToolStripMenuItem.Text = "Importar Articulos al Pedido de XLS"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(280, 6)
        '
        'GenerarTipoNotaDebitoToolStripMenuItem
        '
        Me.GenerarTipoNotaDebitoToolStripMenuItem.Name = "GenerarTipoNotaDebitoToolStripMenuItem"
        Me.GenerarTipoNotaDebitoToolStripMenuItem.Size = New System.Drawing.Size(283, vcol_att2_desc)
        Me.GenerarTipoNotaDebitoToolStripMenuItem.Text = "Generar Tipo Nota Debito"
        '
        'menuTipoVenta
        '
        Me.menuTipoVenta.Image = My.Resources.Resources.rubros
        Me.menuTipoVenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuTipoVenta.Name = "menuTipoVenta"
        Me.menuTipoVenta.Size = New System.Drawing.Size(71, vcol_att2_desc)
        Me.menuTipoVenta.Text = "Sel. Tipo"
        Me.menuTipoVenta.ToolTipText = "Seleccion de tipo de factura (A,B,Pedido,Presupuesto)"
        '
        'menuListaPrecios
        '
        Me.menuListaPrecios.Image = My.Resources.Resources.export
        Me.menuListaPrecios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuListaPrecios.Name = "menuListaPrecios"
        Me.menuListaPrecios.Size = New System.Drawing.Size(125, vcol_att2_desc)
        Me.menuListaPrecios.Text = "Lista de Precios (1)"
        Me.menuListaPrecios.ToolTipText = "Lista de Precios a Utilizar"
        '
        'menuDevolucion
        '
        Me.menuDevolucion.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuDevolucion.Image = My.Resources.Resources.back
        Me.menuDevolucion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuDevolucion.Name = "menuDevolucion"
        Me.menuDevolucion.Size = New System.Drawing.Size(188, vcol_att2_desc)
        Me.menuDevolucion.Text = "Devolucion de Mercaderia (F7)"
        Me.menuDevolucion.ToolTipText = "Modo devolucion de mercaderia"
        '
        'bAltaCliente
        '
        Me.bAltaCliente.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bAltaCliente.Image = My.Resources.Resources.users_family
        Me.bAltaCliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bAltaCliente.Name = "bAltaCliente"
        Me.bAltaCliente.Size = New System.Drawing.Size(104, vcol_att2_desc)
        Me.bAltaCliente.Text = "Alta de Cliente"
        Me.bAltaCliente.ToolTipText = "Cargar nuevo cliente al sistema"
        '
        'menuModoEliminacion
        '
        Me.menuModoEliminacion.Image = My.Resources.Resources.export
        Me.menuModoEliminacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuModoEliminacion.Name = "menuModoEliminacion"
        Me.menuModoEliminacion.Size = New System.Drawing.Size(147, vcol_att2_desc)
        Me.menuModoEliminacion.Text = "Modo Eliminacion (F3)"
        Me.menuModoEliminacion.ToolTipText = "Modo Eliminacion de la grilla de productos"
        '
        'bGestion
        '
        Me.bGestion.Image = My.Resources.Resources.configuracion
        Me.bGestion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bGestion.Name = "bGestion"
        Me.bGestion.Size = New System.Drawing.Size(90, vcol_att2_desc)
        Me.bGestion.Text = "Gestion (F4)"
        Me.bGestion.ToolTipText = "Ingresar Observacion"
        '
        'menuOPTICA
        '
        Me.menuOPTICA.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuOPTICA.Image = My.Resources.Resources.options_blue
        Me.menuOPTICA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuOPTICA.Name = "menuOPTICA"
        Me.menuOPTICA.Size = New System.Drawing.Size(113, vcol_att2_desc)
        Me.menuOPTICA.Text = "Modulo OPTICA"
        Me.menuOPTICA.ToolTipText = "Generar una Receta Optica"
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = My.Resources.Resources.contad32
        Me.PictureBox4.Location = New System.Drawing.Point(282, 79)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 83
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.responsable32
        Me.PictureBox3.Location = New System.Drawing.Point(282, 47)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 82
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.date32
        Me.PictureBox1.Location = New System.Drawing.Point(282, vcol_sobs)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox1.TabIndex = 81
        Me.PictureBox1.TabStop = False
        '
        'bformaspago
        '
        Me.bformaspago.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bformaspago.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bformaspago.Image = My.Resources.Resources.visa32
        Me.bformaspago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bformaspago.Location = New System.Drawing.Point(713, 649)
        Me.bformaspago.Name = "bformaspago"
        Me.bformaspago.Size = New System.Drawing.Size(136, 45)
        Me.bformaspago.TabIndex = 83
        Me.bformaspago.TabStop = False
        Me.bformaspago.Text = "Formas de Pago (F11)"
        Me.bformaspago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bformaspago.UseVisualStyleBackColor = True
        '
        'bproducto
        '
        Me.bproducto.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bproducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bproducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bproducto.Image = My.Resources.Resources.productos
        Me.bproducto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bproducto.Location = New System.Drawing.Point(8, 649)
        Me.bproducto.Name = "bproducto"
        Me.bproducto.Size = New System.Drawing.Size(136, 45)
        Me.bproducto.TabIndex = 79
        Me.bproducto.TabStop = False
        Me.bproducto.Text = "Busca Producto (F1)"
        Me.bproducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bproducto.UseVisualStyleBackColor = True
        '
        'bmovimiento_caja
        '
        Me.bmovimiento_caja.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bmovimiento_caja.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bmovimiento_caja.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bmovimiento_caja.Image = My.Resources.Resources.cashreg
        Me.bmovimiento_caja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bmovimiento_caja.Location = New System.Drawing.Point(429, 649)
        Me.bmovimiento_caja.Name = "bmovimiento_caja"
        Me.bmovimiento_caja.Size = New System.Drawing.Size(136, 45)
        Me.bmovimiento_caja.TabIndex = 82
        Me.bmovimiento_caja.TabStop = False
        Me.bmovimiento_caja.Text = "Movimiento de Caja (F6)"
        Me.bmovimiento_caja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bmovimiento_caja.UseVisualStyleBackColor = True
        '
        'bcliente
        '
        Me.bcliente.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcliente.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bcliente.Image = My.Resources.Resources.users
        Me.bcliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcliente.Location = New System.Drawing.Point(150, 649)
        Me.bcliente.Name = "bcliente"
        Me.bcliente.Size = New System.Drawing.Size(133, 45)
        Me.bcliente.TabIndex = 78
        Me.bcliente.TabStop = False
        Me.bcliente.Text = "Buscar Cliente (F2)"
        Me.bcliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bcliente.UseVisualStyleBackColor = True
        '
        'binicializo_venta
        '
        Me.binicializo_venta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.binicializo_venta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.binicializo_venta.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.binicializo_venta.Image = My.Resources.Resources.reset1
        Me.binicializo_venta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.binicializo_venta.Location = New System.Drawing.Point(571, 649)
        Me.binicializo_venta.Name = "binicializo_venta"
        Me.binicializo_venta.Size = New System.Drawing.Size(136, 45)
        Me.binicializo_venta.TabIndex = 81
        Me.binicializo_venta.TabStop = False
        Me.binicializo_venta.Text = "Limpiar Venta (F10)"
        Me.binicializo_venta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.binicializo_venta.UseVisualStyleBackColor = True
        '
        'bentrega_dom
        '
        Me.bentrega_dom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bentrega_dom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bentrega_dom.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bentrega_dom.Image = My.Resources.Resources.delivery
        Me.bentrega_dom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bentrega_dom.Location = New System.Drawing.Point(289, 649)
        Me.bentrega_dom.Name = "bentrega_dom"
        Me.bentrega_dom.Size = New System.Drawing.Size(134, 45)
        Me.bentrega_dom.TabIndex = 77
        Me.bentrega_dom.TabStop = False
        Me.bentrega_dom.Text = "Forma de Entrega (F5)"
        Me.bentrega_dom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bentrega_dom.UseVisualStyleBackColor = True
        '
        'bCantManual
        '
        Me.bCantManual.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bCantManual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bCantManual.Image = My.Resources.Resources.add_icon16x16
        Me.bCantManual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bCantManual.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bCantManual.Location = New System.Drawing.Point(219, 27)
        Me.bCantManual.Name = "bCantManual"
        Me.bCantManual.Size = New System.Drawing.Size(vcol_importeconIVA, vcol_importeconIVA)
        Me.bCantManual.TabIndex = 86
        Me.bCantManual.TabStop = False
        Me.bCantManual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCantManual.UseVisualStyleBackColor = True
        '
        'AgregarProductoMENU
        '
        Me.AgregarProductoMENU.Image = My.Resources.Resources.agregar
        Me.AgregarProductoMENU.Name = "AgregarProductoMENU"
        Me.AgregarProductoMENU.Size = New System.Drawing.Size(230, vcol_att2_desc)
        Me.AgregarProductoMENU.Text = "Agregar un Producto"
        '
        'EditarPrecioToolStripMenuItem
        '
        Me.EditarPrecioToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.EditarPrecioToolStripMenuItem.Name = "EditarPrecioToolStripMenuItem"
        Me.EditarPrecioToolStripMenuItem.Size = New System.Drawing.Size(230, vcol_att2_desc)
        Me.EditarPrecioToolStripMenuItem.Text = "Editar Item"
        '
        'EliminarProductosMENU
        '
        Me.EliminarProductosMENU.Image = My.Resources.Resources.delete2
        Me.EliminarProductosMENU.Name = "EliminarProductosMENU"
        Me.EliminarProductosMENU.Size = New System.Drawing.Size(230, vcol_att2_desc)
        Me.EliminarProductosMENU.Text = "Eliminar del Pedido"
        '
        'menuVerDescripcionProducto
        '
        Me.menuVerDescripcionProducto.Image = My.Resources.Resources.icono_in
        Me.menuVerDescripcionProducto.Name = "menuVerDescripcionProducto"
        Me.menuVerDescripcionProducto.Size = New System.Drawing.Size(230, vcol_att2_desc)
        Me.menuVerDescripcionProducto.Text = "Ver Observacion del Producto"
        '
        'mConsultarSucursal
        '
        Me.mConsultarSucursal.Image = My.Resources.Resources.network
        Me.mConsultarSucursal.Name = "mConsultarSucursal"
        Me.mConsultarSucursal.Size = New System.Drawing.Size(230, vcol_att2_desc)
        Me.mConsultarSucursal.Text = "Consultar en Sucursal"
        '
        'bcerrar
        '
        Me.bcerrar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.35!)
        Me.bcerrar.Image = My.Resources.Resources.red_button1
        Me.bcerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcerrar.Location = New System.Drawing.Point(855, 649)
        Me.bcerrar.Name = "bcerrar"
        Me.bcerrar.Size = New System.Drawing.Size(136, 45)
        Me.bcerrar.TabIndex = 73
        Me.bcerrar.TabStop = False
        Me.bcerrar.Text = "Cerrar Venta (F12)"
        Me.bcerrar.UseVisualStyleBackColor = True
        '
        'VENTAS_ABM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 710)
        Me.Controls.Add(Me.lreceta)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lventa_help)
        Me.Controls.Add(Me.lventa)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.bformaspago)
        Me.Controls.Add(Me.bproducto)
        Me.Controls.Add(Me.bmovimiento_caja)
        Me.Controls.Add(Me.bcliente)
        Me.Controls.Add(Me.binicializo_venta)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.bentrega_dom)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.bcerrar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "VENTAS_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VENTAS / PEDIDOS / PRESUPUESTOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

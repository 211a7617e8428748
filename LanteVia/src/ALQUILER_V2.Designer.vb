<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ALQUILER_V2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ALQUILER_V2))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExportarPDF = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.bAltaCliente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuAbrirProducto = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarDeGrillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.timporte = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tdes = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.bAgregar = New System.Windows.Forms.Button
        Me.tobs = New System.Windows.Forms.TextBox
        Me.tcant = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bBusquedaProductos = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.tcod = New System.Windows.Forms.TextBox
        Me.lAyuda = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.tcliente = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tsubtotal = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tgarantia = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ttotal = New System.Windows.Forms.TextBox
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.fechaDevolucion = New System.Windows.Forms.DateTimePicker
        Me.fechaRetiro = New System.Windows.Forms.DateTimePicker
        Me.bBuscarCliente = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.tsenia = New System.Windows.Forms.TextBox
        Me.bImprimir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip.SuspendLayout()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator7, Me.menuExportarPDF, Me.ToolStripSeparator4, Me.bImprimir, Me.ToolStripSeparator2, Me.menuSalir, Me.bAltaCliente, Me.ToolStripSeparator3})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1119, 25)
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
        'menuExportarPDF
        '
        Me.menuExportarPDF.Image = My.Resources.Resources.pdf_ico
        Me.menuExportarPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuExportarPDF.Name = "menuExportarPDF"
        Me.menuExportarPDF.Size = New System.Drawing.Size(95, 22)
        Me.menuExportarPDF.Text = "Exportar PDF"
        Me.menuExportarPDF.ToolTipText = "Exportar a PDF"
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAbrirProducto, Me.EliminarDeGrillaToolStripMenuItem, Me.ToolStripMenuItem1, Me.EnviarAEtiquetasToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(167, 76)
        '
        'menuAbrirProducto
        '
        Me.menuAbrirProducto.Image = My.Resources.Resources.altaprod
        Me.menuAbrirProducto.Name = "menuAbrirProducto"
        Me.menuAbrirProducto.Size = New System.Drawing.Size(166, 22)
        Me.menuAbrirProducto.Text = "Abrir Producto"
        '
        'EliminarDeGrillaToolStripMenuItem
        '
        Me.EliminarDeGrillaToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.EliminarDeGrillaToolStripMenuItem.Name = "EliminarDeGrillaToolStripMenuItem"
        Me.EliminarDeGrillaToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.EliminarDeGrillaToolStripMenuItem.Text = "Eliminar de Grilla"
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
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1088, 18)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "ALQUILER DE MERCADERIA"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.timporte)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tdes)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.bAgregar)
        Me.GroupBox1.Controls.Add(Me.tobs)
        Me.GroupBox1.Controls.Add(Me.tcant)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.bBusquedaProductos)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Controls.Add(Me.lAyuda)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 203)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1092, 212)
        Me.GroupBox1.TabIndex = 167
        Me.GroupBox1.TabStop = False
        '
        'timporte
        '
        Me.timporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timporte.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timporte.Location = New System.Drawing.Point(208, 178)
        Me.timporte.Name = "timporte"
        Me.timporte.ReadOnly = True
        Me.timporte.Size = New System.Drawing.Size(135, 25)
        Me.timporte.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(131, 181)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 19)
        Me.Label10.TabIndex = 180
        Me.Label10.Text = "Importe $"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(147, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 19)
        Me.Label5.TabIndex = 178
        Me.Label5.Text = "Articulo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdes
        '
        Me.tdes.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdes.Location = New System.Drawing.Point(208, 52)
        Me.tdes.Name = "tdes"
        Me.tdes.ReadOnly = True
        Me.tdes.Size = New System.Drawing.Size(420, 25)
        Me.tdes.TabIndex = 3
        Me.tdes.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(128, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 42)
        Me.Label4.TabIndex = 176
        Me.Label4.Text = "Detalle / Accesorios"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bAgregar
        '
        Me.bAgregar.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.bAgregar.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregar.Location = New System.Drawing.Point(506, 178)
        Me.bAgregar.Name = "bAgregar"
        Me.bAgregar.Size = New System.Drawing.Size(122, 28)
        Me.bAgregar.TabIndex = 13
        Me.bAgregar.Text = "Agregar Item"
        Me.bAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregar.UseVisualStyleBackColor = True
        '
        'tobs
        '
        Me.tobs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tobs.Location = New System.Drawing.Point(208, 83)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.Size = New System.Drawing.Size(420, 90)
        Me.tobs.TabIndex = 12
        '
        'tcant
        '
        Me.tcant.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcant.Location = New System.Drawing.Point(85, 21)
        Me.tcant.Name = "tcant"
        Me.tcant.Size = New System.Drawing.Size(45, 25)
        Me.tcant.TabIndex = 10
        Me.tcant.TabStop = False
        Me.tcant.Text = "1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(32, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 19)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "Cant:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bBusquedaProductos
        '
        Me.bBusquedaProductos.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.bBusquedaProductos.Image = My.Resources.Resources.ico_upload_16x16
        Me.bBusquedaProductos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bBusquedaProductos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bBusquedaProductos.Location = New System.Drawing.Point(506, 20)
        Me.bBusquedaProductos.Name = "bBusquedaProductos"
        Me.bBusquedaProductos.Size = New System.Drawing.Size(122, 28)
        Me.bBusquedaProductos.TabIndex = 109
        Me.bBusquedaProductos.TabStop = False
        Me.bBusquedaProductos.Text = "(F1) Busq. Producto"
        Me.bBusquedaProductos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBusquedaProductos.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help2
        Me.PictureBox2.Location = New System.Drawing.Point(638, 21)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 175
        Me.PictureBox2.TabStop = False
        '
        'tcod
        '
        Me.tcod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(208, 21)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(292, 25)
        Me.tcod.TabIndex = 11
        '
        'lAyuda
        '
        Me.lAyuda.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lAyuda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAyuda.Location = New System.Drawing.Point(665, 21)
        Me.lAyuda.Name = "lAyuda"
        Me.lAyuda.Size = New System.Drawing.Size(423, 175)
        Me.lAyuda.TabIndex = 174
        Me.lAyuda.Text = "SECCION DE AYUDA"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(154, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Codigo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 6
        Me.LineShape3.X2 = 1108
        Me.LineShape3.Y1 = 91
        Me.LineShape3.Y2 = 91
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1119, 746)
        Me.ShapeContainer1.TabIndex = 176
        Me.ShapeContainer1.TabStop = False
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
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(12, 421)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1092, 209)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 183
        Me.grilla.TabStop = False
        '
        'tcliente
        '
        Me.tcliente.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcliente.Location = New System.Drawing.Point(219, 114)
        Me.tcliente.Name = "tcliente"
        Me.tcliente.ReadOnly = True
        Me.tcliente.Size = New System.Drawing.Size(292, 25)
        Me.tcliente.TabIndex = 0
        Me.tcliente.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(165, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Cliente:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsubtotal
        '
        Me.tsubtotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsubtotal.Location = New System.Drawing.Point(100, 649)
        Me.tsubtotal.Name = "tsubtotal"
        Me.tsubtotal.Size = New System.Drawing.Size(115, 25)
        Me.tsubtotal.TabIndex = 20
        Me.tsubtotal.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(17, 653)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 19)
        Me.Label6.TabIndex = 188
        Me.Label6.Text = "SubTotal $:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(243, 653)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 19)
        Me.Label8.TabIndex = 190
        Me.Label8.Text = "Garantia $:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tgarantia
        '
        Me.tgarantia.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgarantia.Location = New System.Drawing.Point(326, 649)
        Me.tgarantia.Name = "tgarantia"
        Me.tgarantia.Size = New System.Drawing.Size(115, 25)
        Me.tgarantia.TabIndex = 21
        Me.tgarantia.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(462, 653)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 19)
        Me.Label9.TabIndex = 192
        Me.Label9.Text = "TOTAL $:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ttotal
        '
        Me.ttotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ttotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttotal.Location = New System.Drawing.Point(545, 649)
        Me.ttotal.Name = "ttotal"
        Me.ttotal.Size = New System.Drawing.Size(115, 25)
        Me.ttotal.TabIndex = 22
        Me.ttotal.TabStop = False
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(34, 175)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(179, 16)
        Me.Label11.TabIndex = 196
        Me.Label11.Text = "Fecha de Devolucion"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(97, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(116, 16)
        Me.Label12.TabIndex = 195
        Me.Label12.Text = "Fecha de Retiro"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fechaDevolucion
        '
        Me.fechaDevolucion.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaDevolucion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaDevolucion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fechaDevolucion.Location = New System.Drawing.Point(219, 173)
        Me.fechaDevolucion.Name = "fechaDevolucion"
        Me.fechaDevolucion.Size = New System.Drawing.Size(120, 22)
        Me.fechaDevolucion.TabIndex = 2
        Me.fechaDevolucion.TabStop = False
        '
        'fechaRetiro
        '
        Me.fechaRetiro.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaRetiro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaRetiro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fechaRetiro.Location = New System.Drawing.Point(219, 145)
        Me.fechaRetiro.Name = "fechaRetiro"
        Me.fechaRetiro.Size = New System.Drawing.Size(120, 22)
        Me.fechaRetiro.TabIndex = 1
        Me.fechaRetiro.TabStop = False
        '
        'bBuscarCliente
        '
        Me.bBuscarCliente.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.bBuscarCliente.Image = My.Resources.Resources.Supervisor_icon24
        Me.bBuscarCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bBuscarCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bBuscarCliente.Location = New System.Drawing.Point(517, 112)
        Me.bBuscarCliente.Name = "bBuscarCliente"
        Me.bBuscarCliente.Size = New System.Drawing.Size(122, 28)
        Me.bBuscarCliente.TabIndex = 186
        Me.bBuscarCliente.TabStop = False
        Me.bBuscarCliente.Text = "(F2) Busq. Cliente"
        Me.bBuscarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBuscarCliente.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(11, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(146, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 166
        Me.PictureBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(685, 653)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 19)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "SEÑA $:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'tsenia
        '
        Me.tsenia.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsenia.Location = New System.Drawing.Point(768, 649)
        Me.tsenia.Name = "tsenia"
        Me.tsenia.Size = New System.Drawing.Size(115, 25)
        Me.tsenia.TabIndex = 197
        Me.tsenia.TabStop = False
        '
        'bImprimir
        '
        Me.bImprimir.Image = My.Resources.Resources.printer
        Me.bImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bImprimir.Name = "bImprimir"
        Me.bImprimir.Size = New System.Drawing.Size(73, 22)
        Me.bImprimir.Text = "Imprimir"
        Me.bImprimir.ToolTipText = "Imprime"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ALQUILER_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 746)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tsenia)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.fechaDevolucion)
        Me.Controls.Add(Me.fechaRetiro)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ttotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tgarantia)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tsubtotal)
        Me.Controls.Add(Me.bBuscarCliente)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tcliente)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ALQUILER_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ENTREGAS E INGRESO DE MERCADERIA"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnviarAEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbrirProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bBusquedaProductos As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lAyuda As System.Windows.Forms.Label
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents EliminarDeGrillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents bAltaCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents tcant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents tcliente As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents bAgregar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tdes As System.Windows.Forms.TextBox
    Friend WithEvents tsubtotal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tgarantia As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ttotal As System.Windows.Forms.TextBox
    Friend WithEvents timporte As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fechaDevolucion As System.Windows.Forms.DateTimePicker
    Friend WithEvents fechaRetiro As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tsenia As System.Windows.Forms.TextBox
    Friend WithEvents menuExportarPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class

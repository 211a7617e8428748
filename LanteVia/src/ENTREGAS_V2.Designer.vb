<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ENTREGAS_V2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ENTREGAS_V2))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExportarPDF = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.bImportarWeb = New System.Windows.Forms.ToolStripButton
        Me.bAltaCliente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.bTraerTodos = New System.Windows.Forms.ToolStripButton
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuAbrirProducto = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarDeGrillaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lcant = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tcant = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bBusquedaProductos = New System.Windows.Forms.Button
        Me.tcod = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.Label41 = New System.Windows.Forms.Label
        Me.cTipoEntrega = New System.Windows.Forms.ComboBox
        Me.lAyuda = New System.Windows.Forms.Label
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Label3 = New System.Windows.Forms.Label
        Me.cenvio = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.tdestino = New System.Windows.Forms.TextBox
        Me.lcategoria = New System.Windows.Forms.Label
        Me.cvps = New System.Windows.Forms.ComboBox
        Me.bBuscar = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.bBusMASIVA = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip.SuspendLayout()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuGuardar, Me.ToolStripSeparator7, Me.menuExportarPDF, Me.ToolStripSeparator4, Me.menuSalir, Me.bImportarWeb, Me.bAltaCliente, Me.ToolStripSeparator3, Me.bBusMASIVA, Me.bTraerTodos})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1033, 25)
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
        'bImportarWeb
        '
        Me.bImportarWeb.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bImportarWeb.Image = My.Resources.Resources.import2
        Me.bImportarWeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bImportarWeb.Name = "bImportarWeb"
        Me.bImportarWeb.Size = New System.Drawing.Size(118, 22)
        Me.bImportarWeb.Text = "Importar Pedidos"
        Me.bImportarWeb.ToolTipText = "Importar desde Pedidos Web"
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
        'bTraerTodos
        '
        Me.bTraerTodos.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bTraerTodos.Image = My.Resources.Resources.altaprod
        Me.bTraerTodos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bTraerTodos.Name = "bTraerTodos"
        Me.bTraerTodos.Size = New System.Drawing.Size(86, 22)
        Me.bTraerTodos.Text = "Traer Todos"
        Me.bTraerTodos.ToolTipText = "Traer Todos los Productos"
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
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 724)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 44
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1002, 18)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "ENTREGAS / INGRESO DE MERCADERIA"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tcant)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.bBusquedaProductos)
        Me.GroupBox1.Controls.Add(Me.tcod)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 267)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 62)
        Me.GroupBox1.TabIndex = 167
        Me.GroupBox1.TabStop = False
        '
        'tcant
        '
        Me.tcant.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcant.Location = New System.Drawing.Point(131, 20)
        Me.tcant.Name = "tcant"
        Me.tcant.Size = New System.Drawing.Size(45, 25)
        Me.tcant.TabIndex = 110
        Me.tcant.Text = "1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(78, 23)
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
        Me.bBusquedaProductos.Location = New System.Drawing.Point(468, 20)
        Me.bBusquedaProductos.Name = "bBusquedaProductos"
        Me.bBusquedaProductos.Size = New System.Drawing.Size(137, 26)
        Me.bBusquedaProductos.TabIndex = 109
        Me.bBusquedaProductos.TabStop = False
        Me.bBusquedaProductos.Text = "(F1) Busqueda Unid"
        Me.bBusquedaProductos.UseVisualStyleBackColor = True
        '
        'tcod
        '
        Me.tcod.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(254, 20)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(208, 25)
        Me.tcod.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(200, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Codigo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label41.Location = New System.Drawing.Point(100, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(36, 16)
        Me.Label41.TabIndex = 169
        Me.Label41.Text = "Tipo:"
        '
        'cTipoEntrega
        '
        Me.cTipoEntrega.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cTipoEntrega.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cTipoEntrega.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cTipoEntrega.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTipoEntrega.FormattingEnabled = True
        Me.cTipoEntrega.Items.AddRange(New Object() {"ENTREGA A DESTINATARIO", "ENTREGA A SUCURSAL", "BAJA STOCK POR DEFECTUOSO"})
        Me.cTipoEntrega.Location = New System.Drawing.Point(142, 126)
        Me.cTipoEntrega.Name = "cTipoEntrega"
        Me.cTipoEntrega.Size = New System.Drawing.Size(331, 24)
        Me.cTipoEntrega.TabIndex = 0
        Me.cTipoEntrega.TabStop = False
        '
        'lAyuda
        '
        Me.lAyuda.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lAyuda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAyuda.Location = New System.Drawing.Point(602, 108)
        Me.lAyuda.Name = "lAyuda"
        Me.lAyuda.Size = New System.Drawing.Size(418, 156)
        Me.lAyuda.TabIndex = 174
        Me.lAyuda.Text = "SECCION DE AYUDA"
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 6
        Me.LineShape3.X2 = 1019
        Me.LineShape3.Y1 = 91
        Me.LineShape3.Y2 = 91
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1033, 746)
        Me.ShapeContainer1.TabIndex = 176
        Me.ShapeContainer1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 21)
        Me.Label3.TabIndex = 178
        Me.Label3.Text = "Forma de Entrega:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cenvio
        '
        Me.cenvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cenvio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cenvio.FormattingEnabled = True
        Me.cenvio.Items.AddRange(New Object() {"Retira de Deposito", "Envio a Domicilio", "A Coordinar"})
        Me.cenvio.Location = New System.Drawing.Point(142, 159)
        Me.cenvio.Name = "cenvio"
        Me.cenvio.Size = New System.Drawing.Size(331, 24)
        Me.cenvio.TabIndex = 1
        Me.cenvio.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(33, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 21)
        Me.Label4.TabIndex = 180
        Me.Label4.Text = "Destinatario:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.grilla.Location = New System.Drawing.Point(11, 339)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1006, 380)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 183
        Me.grilla.TabStop = False
        '
        'tdestino
        '
        Me.tdestino.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdestino.Location = New System.Drawing.Point(142, 191)
        Me.tdestino.Name = "tdestino"
        Me.tdestino.Size = New System.Drawing.Size(331, 25)
        Me.tdestino.TabIndex = 2
        Me.tdestino.TabStop = False
        '
        'lcategoria
        '
        Me.lcategoria.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcategoria.Location = New System.Drawing.Point(140, 220)
        Me.lcategoria.Name = "lcategoria"
        Me.lcategoria.Size = New System.Drawing.Size(333, 13)
        Me.lcategoria.TabIndex = 185
        Me.lcategoria.Text = "Categoria: "
        '
        'cvps
        '
        Me.cvps.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cvps.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cvps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cvps.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cvps.FormattingEnabled = True
        Me.cvps.Items.AddRange(New Object() {"SI", "NO"})
        Me.cvps.Location = New System.Drawing.Point(142, 191)
        Me.cvps.Name = "cvps"
        Me.cvps.Size = New System.Drawing.Size(331, 24)
        Me.cvps.TabIndex = 186
        Me.cvps.TabStop = False
        '
        'bBuscar
        '
        Me.bBuscar.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.bBuscar.Image = My.Resources.Resources.red_button
        Me.bBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bBuscar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bBuscar.Location = New System.Drawing.Point(479, 191)
        Me.bBuscar.Name = "bBuscar"
        Me.bBuscar.Size = New System.Drawing.Size(122, 25)
        Me.bBuscar.TabIndex = 184
        Me.bBuscar.TabStop = False
        Me.bBuscar.Text = "(F2) Buscar"
        Me.bBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bBuscar.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help2
        Me.PictureBox2.Location = New System.Drawing.Point(572, 108)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 175
        Me.PictureBox2.TabStop = False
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
        'bBusMASIVA
        '
        Me.bBusMASIVA.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bBusMASIVA.Image = My.Resources.Resources.Listbus
        Me.bBusMASIVA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bBusMASIVA.Name = "bBusMASIVA"
        Me.bBusMASIVA.Size = New System.Drawing.Size(119, 22)
        Me.bBusMASIVA.Text = "Busqueda Masiva"
        Me.bBusMASIVA.ToolTipText = "Busqueda Masiva de Productos"
        '
        'ENTREGAS_V2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1033, 746)
        Me.Controls.Add(Me.cvps)
        Me.Controls.Add(Me.lcategoria)
        Me.Controls.Add(Me.bBuscar)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.tdestino)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cenvio)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lAyuda)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cTipoEntrega)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ENTREGAS_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ENTREGAS E INGRESO DE MERCADERIA"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportarPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcant As System.Windows.Forms.Label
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
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cTipoEntrega As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lAyuda As System.Windows.Forms.Label
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents EliminarDeGrillaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cenvio As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents tdestino As System.Windows.Forms.TextBox
    Friend WithEvents bBuscar As System.Windows.Forms.Button
    Friend WithEvents lcategoria As System.Windows.Forms.Label
    Friend WithEvents bAltaCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents cvps As System.Windows.Forms.ComboBox
    Friend WithEvents tcant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bTraerTodos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bImportarWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents bBusMASIVA As System.Windows.Forms.ToolStripButton
End Class

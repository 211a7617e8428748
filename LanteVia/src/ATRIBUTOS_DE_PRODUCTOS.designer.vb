<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ATRIBUTOS_DE_PRODUCTOS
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ATRIBUTOS_DE_PRODUCTOS))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.MenuContextualGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuContextualEliminarGrilla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tbus = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tdes = New System.Windows.Forms.TextBox()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.litems = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lAyuda = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.corden = New System.Windows.Forms.ComboBox()
        Me.cfecha_valida = New System.Windows.Forms.CheckBox()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numeracion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Orden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidaFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuContextualGrilla.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.grilla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Numeracion, Me.Orden, Me.ValidaFecha})
        Me.grilla.ContextMenuStrip = Me.MenuContextualGrilla
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grilla.DefaultCellStyle = DataGridViewCellStyle3
        Me.grilla.Location = New System.Drawing.Point(11, 280)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(674, 126)
        Me.grilla.TabIndex = 2
        Me.grilla.TabStop = False
        '
        'MenuContextualGrilla
        '
        Me.MenuContextualGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuContextualEliminarGrilla})
        Me.MenuContextualGrilla.Name = "MenuContextualGrilla"
        Me.MenuContextualGrilla.Size = New System.Drawing.Size(145, 26)
        '
        'MenuContextualEliminarGrilla
        '
        Me.MenuContextualEliminarGrilla.Image = My.Resources.Resources.delete2
        Me.MenuContextualEliminarGrilla.Name = "MenuContextualEliminarGrilla"
        Me.MenuContextualEliminarGrilla.Size = New System.Drawing.Size(144, 22)
        Me.MenuContextualEliminarGrilla.Text = "Eliminar Item"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGuardar, Me.ToolStripSeparator5, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.menuBuscar, Me.tbus, Me.ToolStripLabel1, Me.ToolStripSeparator6})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(698, 25)
        Me.ToolStrip.TabIndex = 7
        Me.ToolStrip.Text = "ToolStrip"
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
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
        Me.tbus.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        Me.tbus.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "Buscar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Nombre de Atributo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(698, 446)
        Me.ShapeContainer1.TabIndex = 15
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 9
        Me.LineShape2.X2 = 769
        Me.LineShape2.Y1 = 86
        Me.LineShape2.Y2 = 86
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 13
        Me.LineShape1.X2 = 690
        Me.LineShape1.Y1 = 266
        Me.LineShape1.Y2 = 266
        '
        'tdes
        '
        Me.tdes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tdes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdes.Location = New System.Drawing.Point(132, 171)
        Me.tdes.Name = "tdes"
        Me.tdes.Size = New System.Drawing.Size(203, 22)
        Me.tdes.TabIndex = 1
        '
        'ltitulo
        '
        Me.ltitulo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(7, 59)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(612, 19)
        Me.ltitulo.TabIndex = 18
        Me.ltitulo.Text = "ATRIBUTOS DE PRODUCTOS"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'litems
        '
        Me.litems.AutoSize = True
        Me.litems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.litems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.litems.Location = New System.Drawing.Point(8, 416)
        Me.litems.Name = "litems"
        Me.litems.Size = New System.Drawing.Size(196, 16)
        Me.litems.TabIndex = 19
        Me.litems.Text = "Cantidad de Items en Seleccion:"
        Me.litems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.printer
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Imprimir Datos"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help2
        Me.PictureBox2.Location = New System.Drawing.Point(328, 96)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 52
        Me.PictureBox2.TabStop = False
        '
        'lAyuda
        '
        Me.lAyuda.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lAyuda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAyuda.Location = New System.Drawing.Point(358, 96)
        Me.lAyuda.Name = "lAyuda"
        Me.lAyuda.Size = New System.Drawing.Size(326, 127)
        Me.lAyuda.TabIndex = 51
        Me.lAyuda.Text = "SECCION DE AYUDA"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc
        Me.PictureBox1.Location = New System.Drawing.Point(562, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 44)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 163
        Me.PictureBox1.TabStop = False
        '
        'tcod
        '
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcod.Enabled = False
        Me.tcod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(132, 143)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(103, 22)
        Me.tcod.TabIndex = 164
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 16)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "Codigo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(77, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 16)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Orden"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'corden
        '
        Me.corden.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.corden.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.corden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.corden.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.corden.FormattingEnabled = True
        Me.corden.Items.AddRange(New Object() {"Atributo 1", "Atributo 2"})
        Me.corden.Location = New System.Drawing.Point(132, 199)
        Me.corden.Name = "corden"
        Me.corden.Size = New System.Drawing.Size(203, 24)
        Me.corden.TabIndex = 166
        '
        'cfecha_valida
        '
        Me.cfecha_valida.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cfecha_valida.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cfecha_valida.Location = New System.Drawing.Point(132, 229)
        Me.cfecha_valida.Name = "cfecha_valida"
        Me.cfecha_valida.Size = New System.Drawing.Size(203, 20)
        Me.cfecha_valida.TabIndex = 234
        Me.cfecha_valida.Text = "Es campo fecha. Validar"
        Me.cfecha_valida.UseVisualStyleBackColor = True
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Codigo"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.ReadOnly = True
        Me.Codigo.Width = 80
        '
        'Numeracion
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Numeracion.DefaultCellStyle = DataGridViewCellStyle2
        Me.Numeracion.HeaderText = "Atributo"
        Me.Numeracion.MinimumWidth = 10
        Me.Numeracion.Name = "Numeracion"
        Me.Numeracion.ReadOnly = True
        Me.Numeracion.Width = 200
        '
        'Orden
        '
        Me.Orden.HeaderText = "Orden"
        Me.Orden.Name = "Orden"
        Me.Orden.ReadOnly = True
        Me.Orden.Width = 140
        '
        'ValidaFecha
        '
        Me.ValidaFecha.HeaderText = "ValidaFecha"
        Me.ValidaFecha.Name = "ValidaFecha"
        Me.ValidaFecha.ReadOnly = True
        '
        'ATRIBUTOS_DE_PRODUCTOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 446)
        Me.Controls.Add(Me.cfecha_valida)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.corden)
        Me.Controls.Add(Me.tcod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lAyuda)
        Me.Controls.Add(Me.litems)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.tdes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ATRIBUTOS_DE_PRODUCTOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ATRIBUTOS DE PRODUCTOS"
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuContextualGrilla.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents tdes As System.Windows.Forms.TextBox
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents tbus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents litems As System.Windows.Forms.Label
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lAyuda As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents corden As System.Windows.Forms.ComboBox
    Friend WithEvents MenuContextualGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualEliminarGrilla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cfecha_valida As System.Windows.Forms.CheckBox
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numeracion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Orden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidaFecha As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_MASIVO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_MASIVO))
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAgregarProductos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuGuarda = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarUnoIgualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarAEtiquetasPorCantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuContextualEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.lcant = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ccampo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.civa = New System.Windows.Forms.ComboBox()
        Me.cmoneda = New System.Windows.Forms.ComboBox()
        Me.calerta = New System.Windows.Forms.ComboBox()
        Me.lcad = New System.Windows.Forms.Label()
        Me.tcad = New System.Windows.Forms.TextBox()
        Me.bAplicar = New System.Windows.Forms.Button()
        Me.tval = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cunid = New System.Windows.Forms.ComboBox()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(15, 72)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(1013, 19)
        Me.ltitulo.TabIndex = 14
        Me.ltitulo.Text = "MODIFICACION MASIVA DE DATOS DE PRODUCTOS"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator3, Me.mnuAgregarProductos, Me.ToolStripSeparator7, Me.MenuGuarda, Me.ToolStripSeparator2, Me.menuSalir, Me.ToolStripSeparator1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1041, 25)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'mnuAgregarProductos
        '
        Me.mnuAgregarProductos.Image = My.Resources.Resources.agregar
        Me.mnuAgregarProductos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAgregarProductos.Name = "mnuAgregarProductos"
        Me.mnuAgregarProductos.Size = New System.Drawing.Size(126, 22)
        Me.mnuAgregarProductos.Text = "Agregar Productos"
        Me.mnuAgregarProductos.ToolTipText = "Agrega Productos a la grilla"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'MenuGuarda
        '
        Me.MenuGuarda.Image = My.Resources.Resources.disk_blue
        Me.MenuGuarda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuGuarda.Name = "MenuGuarda"
        Me.MenuGuarda.Size = New System.Drawing.Size(69, 22)
        Me.MenuGuarda.Text = "Guardar"
        Me.MenuGuarda.ToolTipText = "Guardar los nuevos datos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        Me.grilla.Location = New System.Drawing.Point(11, 213)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1017, 396)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 1
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem, Me.AgregarUnoIgualToolStripMenuItem, Me.EnviarAEtiquetasPorCantToolStripMenuItem, Me.MenuContextualEliminar})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(216, 92)
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        Me.AbrirProductoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AbrirProductoToolStripMenuItem.Text = "Abrir Producto"
        '
        'AgregarUnoIgualToolStripMenuItem
        '
        Me.AgregarUnoIgualToolStripMenuItem.Image = My.Resources.Resources.agregar
        Me.AgregarUnoIgualToolStripMenuItem.Name = "AgregarUnoIgualToolStripMenuItem"
        Me.AgregarUnoIgualToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AgregarUnoIgualToolStripMenuItem.Text = "Agregar uno Igual"
        '
        'EnviarAEtiquetasPorCantToolStripMenuItem
        '
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Name = "EnviarAEtiquetasPorCantToolStripMenuItem"
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.EnviarAEtiquetasPorCantToolStripMenuItem.Text = "Enviar a Etiquetas por Cant"
        '
        'MenuContextualEliminar
        '
        Me.MenuContextualEliminar.Image = My.Resources.Resources.delete2
        Me.MenuContextualEliminar.Name = "MenuContextualEliminar"
        Me.MenuContextualEliminar.Size = New System.Drawing.Size(215, 22)
        Me.MenuContextualEliminar.Text = "Eliminar Item de Grilla"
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
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1010, 37)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(89, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Campo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ccampo
        '
        Me.ccampo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccampo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccampo.FormattingEnabled = True
        Me.ccampo.Items.AddRange(New Object() {"Stock Critico", "Stock Pedido", "Precio Costo", "Reemplazar en Nombre del Articulo", "Alerta Visible", "Moneda", "IVA", "Proveedor", "Unidades", "Producto en Oferta", "Envio Web", "Usar Rentabilidad"})
        Me.ccampo.Location = New System.Drawing.Point(153, 29)
        Me.ccampo.Name = "ccampo"
        Me.ccampo.Size = New System.Drawing.Size(219, 22)
        Me.ccampo.TabIndex = 104
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.civa)
        Me.GroupBox1.Controls.Add(Me.cmoneda)
        Me.GroupBox1.Controls.Add(Me.calerta)
        Me.GroupBox1.Controls.Add(Me.lcad)
        Me.GroupBox1.Controls.Add(Me.tcad)
        Me.GroupBox1.Controls.Add(Me.bAplicar)
        Me.GroupBox1.Controls.Add(Me.tval)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ccampo)
        Me.GroupBox1.Controls.Add(Me.cunid)
        Me.GroupBox1.Controls.Add(Me.cprov)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1013, 65)
        Me.GroupBox1.TabIndex = 106
        Me.GroupBox1.TabStop = False
        '
        'civa
        '
        Me.civa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.civa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.civa.FormattingEnabled = True
        Me.civa.Location = New System.Drawing.Point(688, 28)
        Me.civa.Name = "civa"
        Me.civa.Size = New System.Drawing.Size(170, 22)
        Me.civa.TabIndex = 113
        Me.civa.Visible = False
        '
        'cmoneda
        '
        Me.cmoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmoneda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmoneda.FormattingEnabled = True
        Me.cmoneda.Location = New System.Drawing.Point(688, 28)
        Me.cmoneda.Name = "cmoneda"
        Me.cmoneda.Size = New System.Drawing.Size(170, 22)
        Me.cmoneda.TabIndex = 112
        Me.cmoneda.Visible = False
        '
        'calerta
        '
        Me.calerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.calerta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calerta.FormattingEnabled = True
        Me.calerta.Items.AddRange(New Object() {"SI", "NO"})
        Me.calerta.Location = New System.Drawing.Point(688, 28)
        Me.calerta.Name = "calerta"
        Me.calerta.Size = New System.Drawing.Size(170, 22)
        Me.calerta.TabIndex = 111
        '
        'lcad
        '
        Me.lcad.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lcad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lcad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lcad.Location = New System.Drawing.Point(386, 31)
        Me.lcad.Name = "lcad"
        Me.lcad.Size = New System.Drawing.Size(62, 16)
        Me.lcad.TabIndex = 110
        Me.lcad.Text = "Cadena:"
        Me.lcad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lcad.Visible = False
        '
        'tcad
        '
        Me.tcad.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tcad.Location = New System.Drawing.Point(454, 29)
        Me.tcad.Name = "tcad"
        Me.tcad.Size = New System.Drawing.Size(133, 22)
        Me.tcad.TabIndex = 109
        Me.tcad.Visible = False
        '
        'bAplicar
        '
        Me.bAplicar.Location = New System.Drawing.Point(908, 27)
        Me.bAplicar.Name = "bAplicar"
        Me.bAplicar.Size = New System.Drawing.Size(76, 23)
        Me.bAplicar.TabIndex = 108
        Me.bAplicar.TabStop = False
        Me.bAplicar.Text = "Aplicar >>"
        Me.bAplicar.UseVisualStyleBackColor = True
        '
        'tval
        '
        Me.tval.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tval.Location = New System.Drawing.Point(688, 28)
        Me.tval.Name = "tval"
        Me.tval.Size = New System.Drawing.Size(170, 22)
        Me.tval.TabIndex = 106
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(600, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "Valor Nuevo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cunid
        '
        Me.cunid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cunid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cunid.FormattingEnabled = True
        Me.cunid.Items.AddRange(New Object() {"SI", "NO"})
        Me.cunid.Location = New System.Drawing.Point(688, 28)
        Me.cunid.Name = "cunid"
        Me.cunid.Size = New System.Drawing.Size(170, 22)
        Me.cunid.TabIndex = 115
        '
        'cprov
        '
        Me.cprov.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cprov.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cprov.FormattingEnabled = True
        Me.cprov.Location = New System.Drawing.Point(688, 28)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(214, 22)
        Me.cprov.TabIndex = 114
        Me.cprov.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(15, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 53)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 164
        Me.PictureBox1.TabStop = False
        '
        'Productos_MASIVO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1041, 640)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_MASIVO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTION DE DATOS MASIVOS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgregarUnoIgualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarAEtiquetasPorCantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ccampo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tval As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bAplicar As System.Windows.Forms.Button
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lcad As System.Windows.Forms.Label
    Friend WithEvents tcad As System.Windows.Forms.TextBox
    Friend WithEvents calerta As System.Windows.Forms.ComboBox
    Friend WithEvents cmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents civa As System.Windows.Forms.ComboBox
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents cunid As System.Windows.Forms.ComboBox
    Friend WithEvents mnuAgregarProductos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuGuarda As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class

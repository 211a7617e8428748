<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cheques_Bus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cheques_Bus))
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuExportar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AplicationDataSet = New LanteVia.AplicationDataSet()
        Me.lcant = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fecha2 = New System.Windows.Forms.DateTimePicker()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.cfec = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cestado = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(12, 35)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(1043, 19)
        Me.ltitulo.TabIndex = 14
        Me.ltitulo.Text = "BUSQUEDA DE CHEQUES"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator3, Me.menuNuevo, Me.ToolStripSeparator1, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1067, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.requerir
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripButton1.Text = "Requerir Reporte"
        Me.ToolStripButton1.ToolTipText = "Requerir Reporte con los filtros seleccionados"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        Me.grilla.Location = New System.Drawing.Point(12, 167)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1043, 385)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 1
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(145, 26)
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        Me.AbrirProductoToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AbrirProductoToolStripMenuItem.Text = "Abrir Cheque"
        '
        'tbus
        '
        Me.tbus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbus.Location = New System.Drawing.Point(159, 130)
        Me.tbus.Name = "tbus"
        Me.tbus.Size = New System.Drawing.Size(350, 22)
        Me.tbus.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(111, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Filtro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(9, 559)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 45
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.SCC_Mini
        Me.PictureBox2.Location = New System.Drawing.Point(908, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(147, 62)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 47
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1043, 19)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Utilice el boton derecho del mouse para desplegar las opciones sobre un cheque"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(312, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 16)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Fecha hasta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fecha2
        '
        Me.fecha2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha2.Location = New System.Drawing.Point(403, 101)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(106, 22)
        Me.fecha2.TabIndex = 50
        '
        'fecha1
        '
        Me.fecha1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha1.Location = New System.Drawing.Point(159, 102)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(106, 22)
        Me.fecha1.TabIndex = 49
        '
        'cfec
        '
        Me.cfec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfec.FormattingEnabled = True
        Me.cfec.Items.AddRange(New Object() {"Fecha Emision", "Fecha Cobro"})
        Me.cfec.Location = New System.Drawing.Point(52, 102)
        Me.cfec.Name = "cfec"
        Me.cfec.Size = New System.Drawing.Size(101, 21)
        Me.cfec.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(523, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 16)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Estado"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cestado
        '
        Me.cestado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cestado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cestado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cestado.FormattingEnabled = True
        Me.cestado.Location = New System.Drawing.Point(580, 129)
        Me.cestado.Name = "cestado"
        Me.cestado.Size = New System.Drawing.Size(208, 24)
        Me.cestado.TabIndex = 76
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(813, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 16)
        Me.Label8.TabIndex = 150
        Me.Label8.Text = "Tipo:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctipo
        '
        Me.ctipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctipo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctipo.FormattingEnabled = True
        Me.ctipo.Items.AddRange(New Object() {"Todos", "Tercero", "Propio"})
        Me.ctipo.Location = New System.Drawing.Point(868, 130)
        Me.ctipo.Name = "ctipo"
        Me.ctipo.Size = New System.Drawing.Size(104, 24)
        Me.ctipo.TabIndex = 149
        '
        'Cheques_Bus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 584)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ctipo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cestado)
        Me.Controls.Add(Me.cfec)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fecha2)
        Me.Controls.Add(Me.fecha1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.tbus)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ltitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Cheques_Bus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BUSQUEDA DE CHEQUES"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents tbus As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cfec As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cestado As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_EXPORT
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_EXPORT))
      Me.ltitulo = New System.Windows.Forms.Label()
      Me.ToolStrip = New System.Windows.Forms.ToolStrip()
      Me.menuRequerir = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
      Me.menuExportar = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
      Me.menuSalir = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
      Me.grilla = New System.Windows.Forms.DataGridView()
      Me.tbus = New System.Windows.Forms.TextBox()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.AplicationDataSet = New LanteVia.AplicationDataSet()
      Me.cprov = New System.Windows.Forms.ComboBox()
      Me.lcant = New System.Windows.Forms.Label()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.Label8 = New System.Windows.Forms.Label()
      Me.cTipo = New System.Windows.Forms.ComboBox()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.Label6 = New System.Windows.Forms.Label()
      Me.fecha2 = New System.Windows.Forms.DateTimePicker()
      Me.fecha1 = New System.Windows.Forms.DateTimePicker()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.cmar = New System.Windows.Forms.ComboBox()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.crub = New System.Windows.Forms.ComboBox()
      Me.PictureBox1 = New System.Windows.Forms.PictureBox()
      Me.Label7 = New System.Windows.Forms.Label()
      Me.PictureBox2 = New System.Windows.Forms.PictureBox()
      Me.ToolStrip.SuspendLayout()
      CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.GroupBox1.SuspendLayout()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'ltitulo
      '
      Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ltitulo.Location = New System.Drawing.Point(424, 42)
      Me.ltitulo.Name = "ltitulo"
      Me.ltitulo.Size = New System.Drawing.Size(353, 19)
      Me.ltitulo.TabIndex = 14
      Me.ltitulo.Text = "LISTADO DE PRODUCTOS PARA EXPORTAR"
      '
      'ToolStrip
      '
      Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuRequerir, Me.ToolStripSeparator5, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.ToolStripSeparator1})
      Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
      Me.ToolStrip.Name = "ToolStrip"
      Me.ToolStrip.Size = New System.Drawing.Size(1167, 25)
      Me.ToolStrip.TabIndex = 15
      Me.ToolStrip.Text = "ToolStrip"
      '
      'menuRequerir
      '
      Me.menuRequerir.Image = CType(My.Resources.requerir, System.Drawing.Image)
      Me.menuRequerir.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.menuRequerir.Name = "menuRequerir"
      Me.menuRequerir.Size = New System.Drawing.Size(115, 22)
      Me.menuRequerir.Text = "Requerir Reporte"
      Me.menuRequerir.ToolTipText = "Requerir Reporte con los filtros seleccionados"
      '
      'ToolStripSeparator5
      '
      Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
      Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
      '
      'menuExportar
      '
      Me.menuExportar.Image = CType(My.Resources.excel, System.Drawing.Image)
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
      Me.menuSalir.Image = CType(My.Resources.isalir, System.Drawing.Image)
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
      Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
      Me.grilla.Location = New System.Drawing.Point(11, 191)
      Me.grilla.MultiSelect = False
      Me.grilla.Name = "grilla"
      Me.grilla.ReadOnly = True
      Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Me.grilla.Size = New System.Drawing.Size(1143, 450)
      Me.grilla.StandardTab = True
      Me.grilla.TabIndex = 1
      '
      'tbus
      '
      Me.tbus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.tbus.Location = New System.Drawing.Point(93, 28)
      Me.tbus.Name = "tbus"
      Me.tbus.Size = New System.Drawing.Size(243, 22)
      Me.tbus.TabIndex = 0
      '
      'Label1
      '
      Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Label1.Location = New System.Drawing.Point(11, 31)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(76, 16)
      Me.Label1.TabIndex = 18
      Me.Label1.Text = "Descripcion"
      Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'AplicationDataSet
      '
      Me.AplicationDataSet.DataSetName = "AplicationDataSet"
      Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
      '
      'cprov
      '
      Me.cprov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
      Me.cprov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
      Me.cprov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cprov.FormattingEnabled = True
      Me.cprov.Location = New System.Drawing.Point(431, 26)
      Me.cprov.Name = "cprov"
      Me.cprov.Size = New System.Drawing.Size(243, 24)
      Me.cprov.TabIndex = 3
      '
      'lcant
      '
      Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.lcant.AutoSize = True
      Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lcant.Location = New System.Drawing.Point(12, 648)
      Me.lcant.Name = "lcant"
      Me.lcant.Size = New System.Drawing.Size(151, 16)
      Me.lcant.TabIndex = 45
      Me.lcant.Text = "Cantidad en seleccion: 0"
      Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'Label3
      '
      Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Label3.Location = New System.Drawing.Point(359, 31)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(66, 16)
      Me.Label3.TabIndex = 22
      Me.Label3.Text = "Proveedor"
      Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.Add(Me.Label8)
      Me.GroupBox1.Controls.Add(Me.cTipo)
      Me.GroupBox1.Controls.Add(Me.Label5)
      Me.GroupBox1.Controls.Add(Me.Label6)
      Me.GroupBox1.Controls.Add(Me.fecha2)
      Me.GroupBox1.Controls.Add(Me.fecha1)
      Me.GroupBox1.Controls.Add(Me.Label2)
      Me.GroupBox1.Controls.Add(Me.cmar)
      Me.GroupBox1.Controls.Add(Me.Label4)
      Me.GroupBox1.Controls.Add(Me.Label3)
      Me.GroupBox1.Controls.Add(Me.cprov)
      Me.GroupBox1.Controls.Add(Me.crub)
      Me.GroupBox1.Controls.Add(Me.tbus)
      Me.GroupBox1.Controls.Add(Me.Label1)
      Me.GroupBox1.Location = New System.Drawing.Point(12, 91)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(1142, 94)
      Me.GroupBox1.TabIndex = 46
      Me.GroupBox1.TabStop = False
      Me.GroupBox1.Text = "Ingrese un Filtro"
      '
      'Label8
      '
      Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Label8.Location = New System.Drawing.Point(722, 60)
      Me.Label8.Name = "Label8"
      Me.Label8.Size = New System.Drawing.Size(46, 16)
      Me.Label8.TabIndex = 32
      Me.Label8.Text = "Tipo"
      Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cTipo
      '
      Me.cTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
      Me.cTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
      Me.cTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cTipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cTipo.FormattingEnabled = True
      Me.cTipo.Items.AddRange(New Object() {"Parcial", "Total"})
      Me.cTipo.Location = New System.Drawing.Point(774, 57)
      Me.cTipo.Name = "cTipo"
      Me.cTipo.Size = New System.Drawing.Size(106, 24)
      Me.cTipo.TabIndex = 31
      '
      'Label5
      '
      Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label5.Location = New System.Drawing.Point(906, 30)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(109, 16)
      Me.Label5.TabIndex = 30
      Me.Label5.Text = "Fecha Alta hasta"
      Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'Label6
      '
      Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label6.Location = New System.Drawing.Point(687, 30)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(81, 16)
      Me.Label6.TabIndex = 29
      Me.Label6.Text = "Fecha Alta"
      Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'fecha2
      '
      Me.fecha2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.fecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.Short
      Me.fecha2.Location = New System.Drawing.Point(1021, 26)
      Me.fecha2.Name = "fecha2"
      Me.fecha2.Size = New System.Drawing.Size(106, 22)
      Me.fecha2.TabIndex = 28
      '
      'fecha1
      '
      Me.fecha1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.Short
      Me.fecha1.Location = New System.Drawing.Point(774, 27)
      Me.fecha1.Name = "fecha1"
      Me.fecha1.Size = New System.Drawing.Size(106, 22)
      Me.fecha1.TabIndex = 27
      '
      'Label2
      '
      Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Label2.Location = New System.Drawing.Point(379, 60)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(46, 16)
      Me.Label2.TabIndex = 26
      Me.Label2.Text = "Marca"
      Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'cmar
      '
      Me.cmar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
      Me.cmar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
      Me.cmar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cmar.FormattingEnabled = True
      Me.cmar.Location = New System.Drawing.Point(431, 57)
      Me.cmar.Name = "cmar"
      Me.cmar.Size = New System.Drawing.Size(243, 24)
      Me.cmar.TabIndex = 25
      '
      'Label4
      '
      Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.Label4.Location = New System.Drawing.Point(41, 63)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(46, 16)
      Me.Label4.TabIndex = 24
      Me.Label4.Text = "Rubro"
      Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'crub
      '
      Me.crub.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
      Me.crub.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
      Me.crub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.crub.FormattingEnabled = True
      Me.crub.Location = New System.Drawing.Point(93, 57)
      Me.crub.Name = "crub"
      Me.crub.Size = New System.Drawing.Size(243, 24)
      Me.crub.TabIndex = 23
      '
      'PictureBox1
      '
      Me.PictureBox1.Image = CType(My.Resources.excel_export, System.Drawing.Image)
      Me.PictureBox1.Location = New System.Drawing.Point(1087, 39)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(67, 49)
      Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.PictureBox1.TabIndex = 103
      Me.PictureBox1.TabStop = False
      '
      'Label7
      '
      Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label7.Location = New System.Drawing.Point(50, 65)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(1104, 19)
      Me.Label7.TabIndex = 104
      Me.Label7.Text = "Generacion de Listado de Productos en formato XLS, compatible con el formato requerido para la importacion de productos"
      Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'PictureBox2
      '
      Me.PictureBox2.Image = CType(My.Resources.logo_mini_scc, System.Drawing.Image)
      Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.PictureBox2.Location = New System.Drawing.Point(12, 33)
      Me.PictureBox2.Name = "PictureBox2"
      Me.PictureBox2.Size = New System.Drawing.Size(146, 49)
      Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.PictureBox2.TabIndex = 166
      Me.PictureBox2.TabStop = False
      '
      'Productos_EXPORT
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(1167, 673)
      Me.Controls.Add(Me.PictureBox2)
      Me.Controls.Add(Me.PictureBox1)
      Me.Controls.Add(Me.Label7)
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.lcant)
      Me.Controls.Add(Me.grilla)
      Me.Controls.Add(Me.ToolStrip)
      Me.Controls.Add(Me.ltitulo)
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "Productos_EXPORT"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "EXPORTACION DE PRODUCTOS"
      Me.ToolStrip.ResumeLayout(False)
      Me.ToolStrip.PerformLayout()
      CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
      Me.GroupBox1.ResumeLayout(False)
      Me.GroupBox1.PerformLayout()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents ltitulo As Label
   Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
   Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
   Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
   Friend WithEvents grilla As System.Windows.Forms.DataGridView
   Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
   Friend WithEvents tbus As System.Windows.Forms.TextBox
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents cprov As System.Windows.Forms.ComboBox
   Friend WithEvents lcant As System.Windows.Forms.Label
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents crub As System.Windows.Forms.ComboBox
   Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents menuRequerir As System.Windows.Forms.ToolStripButton
   Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents cmar As System.Windows.Forms.ComboBox
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
   Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
   Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
   Friend WithEvents Label7 As System.Windows.Forms.Label
   Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
   Friend WithEvents Label8 As System.Windows.Forms.Label
   Friend WithEvents cTipo As System.Windows.Forms.ComboBox
End Class

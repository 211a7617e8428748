<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes_IMPORT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes_IMPORT))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuArchivo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuControl = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuImportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.MenuPlantilla = New System.Windows.Forms.ToolStripButton
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.lcant = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lcanerr = New System.Windows.Forms.Label
        Me.lcanimp = New System.Windows.Forms.Label
        Me.ltitulo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.cloc = New System.Windows.Forms.CheckBox
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator2, Me.MenuArchivo, Me.ToolStripSeparator3, Me.MenuControl, Me.ToolStripSeparator7, Me.MenuImportar, Me.ToolStripSeparator1, Me.menuSalir, Me.MenuPlantilla})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1032, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.nuevo
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(62, 22)
        Me.menuNuevo.Text = "Nuevo"
        Me.menuNuevo.ToolTipText = "Nuevo Item"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MenuArchivo
        '
        Me.MenuArchivo.Image = My.Resources.folder_add
        Me.MenuArchivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuArchivo.Name = "MenuArchivo"
        Me.MenuArchivo.Size = New System.Drawing.Size(68, 22)
        Me.MenuArchivo.Text = "Archivo"
        Me.MenuArchivo.ToolTipText = "Importar el archivo seleccionado"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'MenuControl
        '
        Me.MenuControl.Image = My.Resources.marcas
        Me.MenuControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuControl.Name = "MenuControl"
        Me.MenuControl.Size = New System.Drawing.Size(88, 22)
        Me.MenuControl.Text = "Comprobar"
        Me.MenuControl.ToolTipText = "Importar el archivo seleccionado"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'MenuImportar
        '
        Me.MenuImportar.Image = My.Resources.disk_blue
        Me.MenuImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuImportar.Name = "MenuImportar"
        Me.MenuImportar.Size = New System.Drawing.Size(73, 22)
        Me.MenuImportar.Text = "Importar"
        Me.MenuImportar.ToolTipText = "Importar el archivo seleccionado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'MenuPlantilla
        '
        Me.MenuPlantilla.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuPlantilla.Image = My.Resources.excel
        Me.MenuPlantilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuPlantilla.Name = "MenuPlantilla"
        Me.MenuPlantilla.Size = New System.Drawing.Size(91, 22)
        Me.MenuPlantilla.Text = "Plantilla XLS"
        Me.MenuPlantilla.ToolTipText = "Salir de Ventana Actual"
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla.Location = New System.Drawing.Point(13, 140)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grilla.Size = New System.Drawing.Size(1008, 423)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 1
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lcant.Location = New System.Drawing.Point(10, 575)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(127, 16)
        Me.lcant.TabIndex = 45
        Me.lcant.Text = "Total de Registros: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lcanerr
        '
        Me.lcanerr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcanerr.AutoSize = True
        Me.lcanerr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcanerr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lcanerr.Location = New System.Drawing.Point(10, 595)
        Me.lcanerr.Name = "lcanerr"
        Me.lcanerr.Size = New System.Drawing.Size(135, 16)
        Me.lcanerr.TabIndex = 69
        Me.lcanerr.Text = "Registros con Error: 0"
        Me.lcanerr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcanimp
        '
        Me.lcanimp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcanimp.AutoSize = True
        Me.lcanimp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcanimp.Location = New System.Drawing.Point(10, 617)
        Me.lcanimp.Name = "lcanimp"
        Me.lcanimp.Size = New System.Drawing.Size(140, 16)
        Me.lcanimp.TabIndex = 70
        Me.lcanimp.Text = "Registros a Importar: 0"
        Me.lcanimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(358, 47)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(318, 19)
        Me.ltitulo.TabIndex = 111
        Me.ltitulo.Text = "IMPORTACION DE CLIENTES Y SALDOS"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(164, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(718, 30)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LineShape2
        '
        Me.LineShape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 9
        Me.LineShape2.X2 = 1022
        Me.LineShape2.Y1 = 104
        Me.LineShape2.Y2 = 104
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1032, 643)
        Me.ShapeContainer1.TabIndex = 113
        Me.ShapeContainer1.TabStop = False
        '
        'cloc
        '
        Me.cloc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cloc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloc.Location = New System.Drawing.Point(829, 114)
        Me.cloc.Name = "cloc"
        Me.cloc.Size = New System.Drawing.Size(191, 20)
        Me.cloc.TabIndex = 114
        Me.cloc.TabStop = False
        Me.cloc.Text = "Agrega Localidad si no existe"
        Me.cloc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cloc.UseVisualStyleBackColor = True
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.logo_mini_scc
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(10, 38)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(149, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 167
        Me.PictureBox2.TabStop = False
        '
        'Clientes_IMPORT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 643)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.cloc)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lcanimp)
        Me.Controls.Add(Me.lcanerr)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Clientes_IMPORT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IMPORTACION DE CLIENTES"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents MenuImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuPlantilla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuArchivo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuControl As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcanerr As System.Windows.Forms.Label
    Friend WithEvents lcanimp As System.Windows.Forms.Label
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents cloc As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class

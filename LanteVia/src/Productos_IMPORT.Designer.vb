<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productos_IMPORT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_IMPORT))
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
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuPlantilla = New System.Windows.Forms.ToolStripButton
        Me.bImportarImagenesFromFolder = New System.Windows.Forms.ToolStripButton
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.lcant = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.tren1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tren2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tren3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lcanerr = New System.Windows.Forms.Label
        Me.lcanimp = New System.Windows.Forms.Label
        Me.crub = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmar = New System.Windows.Forms.CheckBox
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.Label4 = New System.Windows.Forms.Label
        Me.cstock = New System.Windows.Forms.ComboBox
        Me.creemp = New System.Windows.Forms.CheckBox
        Me.cprov = New System.Windows.Forms.CheckBox
        Me.tren4 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Label41 = New System.Windows.Forms.Label
        Me.cvps = New System.Windows.Forms.ComboBox
        Me.limagenes = New System.Windows.Forms.Label
        Me.pImagenTipo = New System.Windows.Forms.PictureBox
        Me.tren5 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator2, Me.MenuArchivo, Me.ToolStripSeparator3, Me.MenuControl, Me.ToolStripSeparator7, Me.MenuImportar, Me.ToolStripSeparator1, Me.menuSalir, Me.ToolStripSeparator4, Me.MenuPlantilla, Me.bImportarImagenesFromFolder})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1118, 25)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MenuArchivo
        '
        Me.MenuArchivo.Image = My.Resources.Resources.folder_add
        Me.MenuArchivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuArchivo.Name = "MenuArchivo"
        Me.MenuArchivo.Size = New System.Drawing.Size(68, 22)
        Me.MenuArchivo.Text = "Archivo"
        Me.MenuArchivo.ToolTipText = "Selecciona el Archivo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'MenuControl
        '
        Me.MenuControl.Image = My.Resources.Resources.marcas
        Me.MenuControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuControl.Name = "MenuControl"
        Me.MenuControl.Size = New System.Drawing.Size(88, 22)
        Me.MenuControl.Text = "Comprobar"
        Me.MenuControl.ToolTipText = "Comprueba Formato del Archivo a Importar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'MenuImportar
        '
        Me.MenuImportar.Image = My.Resources.Resources.disk_blue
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
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'MenuPlantilla
        '
        Me.MenuPlantilla.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuPlantilla.Image = My.Resources.Resources.excel
        Me.MenuPlantilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuPlantilla.Name = "MenuPlantilla"
        Me.MenuPlantilla.Size = New System.Drawing.Size(91, 22)
        Me.MenuPlantilla.Text = "Plantilla XLS"
        Me.MenuPlantilla.ToolTipText = "Plantilla Obligatoria con Formato para Importar"
        '
        'bImportarImagenesFromFolder
        '
        Me.bImportarImagenesFromFolder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bImportarImagenesFromFolder.Image = My.Resources.Resources.edit
        Me.bImportarImagenesFromFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bImportarImagenesFromFolder.Name = "bImportarImagenesFromFolder"
        Me.bImportarImagenesFromFolder.Size = New System.Drawing.Size(114, 22)
        Me.bImportarImagenesFromFolder.Text = "IMPORT IMAGES"
        Me.bImportarImagenesFromFolder.ToolTipText = "Import only Images from folder"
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
        Me.grilla.Location = New System.Drawing.Point(12, 207)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grilla.Size = New System.Drawing.Size(1094, 407)
        Me.grilla.StandardTab = True
        Me.grilla.TabIndex = 10
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lcant.Location = New System.Drawing.Point(9, 622)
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
        'tren1
        '
        Me.tren1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tren1.Location = New System.Drawing.Point(106, 138)
        Me.tren1.MaxLength = 6
        Me.tren1.Name = "tren1"
        Me.tren1.Size = New System.Drawing.Size(61, 22)
        Me.tren1.TabIndex = 0
        Me.tren1.Text = "0"
        Me.tren1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 16)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Rent Lista1 %"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tren2
        '
        Me.tren2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tren2.Location = New System.Drawing.Point(270, 138)
        Me.tren2.MaxLength = 6
        Me.tren2.Name = "tren2"
        Me.tren2.Size = New System.Drawing.Size(61, 22)
        Me.tren2.TabIndex = 1
        Me.tren2.Text = "0"
        Me.tren2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(176, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Rent Lista2 %"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tren3
        '
        Me.tren3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tren3.Location = New System.Drawing.Point(435, 138)
        Me.tren3.MaxLength = 6
        Me.tren3.Name = "tren3"
        Me.tren3.Size = New System.Drawing.Size(61, 22)
        Me.tren3.TabIndex = 2
        Me.tren3.Text = "0"
        Me.tren3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(341, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Rent Lista3 %"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcanerr
        '
        Me.lcanerr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcanerr.AutoSize = True
        Me.lcanerr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcanerr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lcanerr.Location = New System.Drawing.Point(9, 649)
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
        Me.lcanimp.Location = New System.Drawing.Point(9, 674)
        Me.lcanimp.Name = "lcanimp"
        Me.lcanimp.Size = New System.Drawing.Size(140, 16)
        Me.lcanimp.TabIndex = 70
        Me.lcanimp.Text = "Registros a Importar: 0"
        Me.lcanimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'crub
        '
        Me.crub.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.crub.AutoSize = True
        Me.crub.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.crub.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crub.Location = New System.Drawing.Point(631, 173)
        Me.crub.Name = "crub"
        Me.crub.Size = New System.Drawing.Size(177, 20)
        Me.crub.TabIndex = 7
        Me.crub.TabStop = False
        Me.crub.Text = "Agregar Rubro Inexistente"
        Me.crub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.crub.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = My.Resources.Resources.banner_import
        Me.PictureBox1.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1120, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'cmar
        '
        Me.cmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmar.AutoSize = True
        Me.cmar.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmar.Location = New System.Drawing.Point(367, 173)
        Me.cmar.Name = "cmar"
        Me.cmar.Size = New System.Drawing.Size(179, 20)
        Me.cmar.TabIndex = 6
        Me.cmar.TabStop = False
        Me.cmar.Text = "Agregar Marca Inexistente"
        Me.cmar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmar.UseVisualStyleBackColor = True
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(838, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 16)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Stock:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cstock
        '
        Me.cstock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cstock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cstock.FormattingEnabled = True
        Me.cstock.Location = New System.Drawing.Point(902, 137)
        Me.cstock.Name = "cstock"
        Me.cstock.Size = New System.Drawing.Size(201, 23)
        Me.cstock.TabIndex = 5
        '
        'creemp
        '
        Me.creemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.creemp.AutoSize = True
        Me.creemp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.creemp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creemp.Location = New System.Drawing.Point(885, 173)
        Me.creemp.Name = "creemp"
        Me.creemp.Size = New System.Drawing.Size(221, 20)
        Me.creemp.TabIndex = 8
        Me.creemp.TabStop = False
        Me.creemp.Text = "Reemplazar Descrip del Producto"
        Me.creemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.creemp.UseVisualStyleBackColor = True
        '
        'cprov
        '
        Me.cprov.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cprov.AutoSize = True
        Me.cprov.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cprov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cprov.Location = New System.Drawing.Point(102, 173)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(200, 20)
        Me.cprov.TabIndex = 5
        Me.cprov.TabStop = False
        Me.cprov.Text = "Agregar Proveedor Inexistente"
        Me.cprov.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cprov.UseVisualStyleBackColor = True
        '
        'tren4
        '
        Me.tren4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tren4.Location = New System.Drawing.Point(605, 138)
        Me.tren4.MaxLength = 6
        Me.tren4.Name = "tren4"
        Me.tren4.Size = New System.Drawing.Size(61, 22)
        Me.tren4.TabIndex = 3
        Me.tren4.Text = "0"
        Me.tren4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(512, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Rent Lista4 %"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 17
        Me.LineShape3.X2 = 1106
        Me.LineShape3.Y1 = 123
        Me.LineShape3.Y2 = 123
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1118, 695)
        Me.ShapeContainer1.TabIndex = 111
        Me.ShapeContainer1.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label41.Location = New System.Drawing.Point(643, 89)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(103, 16)
        Me.Label41.TabIndex = 165
        Me.Label41.Text = "Deposito Actual:"
        '
        'cvps
        '
        Me.cvps.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cvps.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cvps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cvps.Enabled = False
        Me.cvps.Font = New System.Drawing.Font("Bookman Old Style", 12.75!)
        Me.cvps.FormattingEnabled = True
        Me.cvps.Items.AddRange(New Object() {"SI", "NO"})
        Me.cvps.Location = New System.Drawing.Point(752, 82)
        Me.cvps.Name = "cvps"
        Me.cvps.Size = New System.Drawing.Size(352, 29)
        Me.cvps.TabIndex = 164
        '
        'limagenes
        '
        Me.limagenes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.limagenes.AutoSize = True
        Me.limagenes.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.limagenes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.limagenes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.limagenes.Location = New System.Drawing.Point(867, 669)
        Me.limagenes.Name = "limagenes"
        Me.limagenes.Size = New System.Drawing.Size(241, 16)
        Me.limagenes.TabIndex = 167
        Me.limagenes.Text = "Cantidad de Imagenes Importadas: 1000"
        Me.limagenes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.limagenes.Visible = False
        '
        'pImagenTipo
        '
        Me.pImagenTipo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pImagenTipo.Location = New System.Drawing.Point(792, 637)
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.Size = New System.Drawing.Size(69, 48)
        Me.pImagenTipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pImagenTipo.TabIndex = 166
        Me.pImagenTipo.TabStop = False
        Me.pImagenTipo.Visible = False
        '
        'tren5
        '
        Me.tren5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tren5.Location = New System.Drawing.Point(770, 138)
        Me.tren5.MaxLength = 6
        Me.tren5.Name = "tren5"
        Me.tren5.Size = New System.Drawing.Size(61, 22)
        Me.tren5.TabIndex = 4
        Me.tren5.Text = "0"
        Me.tren5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(676, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "Rent Lista5 %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Productos_IMPORT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1118, 695)
        Me.Controls.Add(Me.tren5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.limagenes)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cvps)
        Me.Controls.Add(Me.tren4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cprov)
        Me.Controls.Add(Me.creemp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cstock)
        Me.Controls.Add(Me.cmar)
        Me.Controls.Add(Me.crub)
        Me.Controls.Add(Me.lcanimp)
        Me.Controls.Add(Me.lcanerr)
        Me.Controls.Add(Me.tren3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tren2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tren1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_IMPORT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IMPORTACION DE PRODUCTOS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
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
    Friend WithEvents tren1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tren2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tren3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuControl As System.Windows.Forms.ToolStripButton
    Friend WithEvents lcanerr As System.Windows.Forms.Label
    Friend WithEvents lcanimp As System.Windows.Forms.Label
    Friend WithEvents crub As System.Windows.Forms.CheckBox
    Friend WithEvents cmar As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cstock As System.Windows.Forms.ComboBox
    Friend WithEvents creemp As System.Windows.Forms.CheckBox
    Friend WithEvents cprov As System.Windows.Forms.CheckBox
    Friend WithEvents tren4 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cvps As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bImportarImagenesFromFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents limagenes As System.Windows.Forms.Label
    Friend WithEvents pImagenTipo As System.Windows.Forms.PictureBox
    Friend WithEvents tren5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ENTIDAD_VPS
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ENTIDAD_VPS))
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.defecto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MenuContextualGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuConfigDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.QuitarComoDEFECTOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuContextualEliminarGrilla = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ltitulo = New System.Windows.Forms.Label
        Me.litems = New System.Windows.Forms.Label
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label9 = New System.Windows.Forms.Label
        Me.cvps = New System.Windows.Forms.ComboBox
        Me.lentidad = New System.Windows.Forms.Label
        Me.bAgregoVPS = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lAyuda = New System.Windows.Forms.Label
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuContextualGrilla.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.grilla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Descripcion, Me.defecto})
        Me.grilla.ContextMenuStrip = Me.MenuContextualGrilla
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grilla.DefaultCellStyle = DataGridViewCellStyle28
        Me.grilla.Location = New System.Drawing.Point(10, 307)
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(623, 163)
        Me.grilla.TabIndex = 2
        Me.grilla.TabStop = False
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Codigo"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.ReadOnly = True
        '
        'Descripcion
        '
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descripcion.DefaultCellStyle = DataGridViewCellStyle29
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.MinimumWidth = 10
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 300
        '
        'defecto
        '
        Me.defecto.HeaderText = "Defecto"
        Me.defecto.Name = "defecto"
        '
        'MenuContextualGrilla
        '
        Me.MenuContextualGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuConfigDefault, Me.QuitarComoDEFECTOToolStripMenuItem, Me.ToolStripMenuItem1, Me.MenuContextualEliminarGrilla})
        Me.MenuContextualGrilla.Name = "MenuContextualGrilla"
        Me.MenuContextualGrilla.Size = New System.Drawing.Size(217, 76)
        '
        'menuConfigDefault
        '
        Me.menuConfigDefault.Image = My.Resources.Resources.up_plus
        Me.menuConfigDefault.Name = "menuConfigDefault"
        Me.menuConfigDefault.Size = New System.Drawing.Size(216, 22)
        Me.menuConfigDefault.Text = "Configurar como DEFECTO"
        '
        'QuitarComoDEFECTOToolStripMenuItem
        '
        Me.QuitarComoDEFECTOToolStripMenuItem.Image = My.Resources.Resources.down_minus
        Me.QuitarComoDEFECTOToolStripMenuItem.Name = "QuitarComoDEFECTOToolStripMenuItem"
        Me.QuitarComoDEFECTOToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.QuitarComoDEFECTOToolStripMenuItem.Text = "Quitar como DEFECTO"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 6)
        '
        'MenuContextualEliminarGrilla
        '
        Me.MenuContextualEliminarGrilla.Image = My.Resources.Resources.delete2
        Me.MenuContextualEliminarGrilla.Name = "MenuContextualEliminarGrilla"
        Me.MenuContextualEliminarGrilla.Size = New System.Drawing.Size(216, 22)
        Me.MenuContextualEliminarGrilla.Text = "Eliminar VPS"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSalir, Me.menuNuevo, Me.ToolStripSeparator7})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(647, 25)
        Me.ToolStrip.TabIndex = 7
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuSalir
        '
        Me.menuSalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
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
        'ltitulo
        '
        Me.ltitulo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ltitulo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(7, 67)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(245, 19)
        Me.ltitulo.TabIndex = 18
        Me.ltitulo.Text = "INCORPORAR VPS A ENTIDAD"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'litems
        '
        Me.litems.AutoSize = True
        Me.litems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.litems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.litems.Location = New System.Drawing.Point(7, 488)
        Me.litems.Name = "litems"
        Me.litems.Size = New System.Drawing.Size(196, 16)
        Me.litems.TabIndex = 19
        Me.litems.Text = "Cantidad de Items en Seleccion:"
        Me.litems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 8
        Me.LineShape1.X2 = 632
        Me.LineShape1.Y1 = 290
        Me.LineShape1.Y2 = 290
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(647, 513)
        Me.ShapeContainer1.TabIndex = 20
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 8
        Me.LineShape3.X2 = 632
        Me.LineShape3.Y1 = 178
        Me.LineShape3.Y2 = 178
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 5
        Me.LineShape2.X2 = 629
        Me.LineShape2.Y1 = 91
        Me.LineShape2.Y2 = 91
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(35, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 16)
        Me.Label9.TabIndex = 161
        Me.Label9.Text = "Seleccione VPS"
        '
        'cvps
        '
        Me.cvps.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cvps.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cvps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cvps.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cvps.FormattingEnabled = True
        Me.cvps.Items.AddRange(New Object() {"SI", "NO"})
        Me.cvps.Location = New System.Drawing.Point(143, 138)
        Me.cvps.Name = "cvps"
        Me.cvps.Size = New System.Drawing.Size(352, 24)
        Me.cvps.TabIndex = 160
        '
        'lentidad
        '
        Me.lentidad.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lentidad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lentidad.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lentidad.ForeColor = System.Drawing.Color.Maroon
        Me.lentidad.Location = New System.Drawing.Point(13, 102)
        Me.lentidad.Name = "lentidad"
        Me.lentidad.Size = New System.Drawing.Size(617, 19)
        Me.lentidad.TabIndex = 162
        Me.lentidad.Text = "NOMBRE DE ENTIDAD"
        Me.lentidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bAgregoVPS
        '
        Me.bAgregoVPS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregoVPS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregoVPS.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregoVPS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregoVPS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregoVPS.Location = New System.Drawing.Point(501, 137)
        Me.bAgregoVPS.Name = "bAgregoVPS"
        Me.bAgregoVPS.Size = New System.Drawing.Size(77, 25)
        Me.bAgregoVPS.TabIndex = 163
        Me.bAgregoVPS.TabStop = False
        Me.bAgregoVPS.Text = "Agregar"
        Me.bAgregoVPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregoVPS.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.banner_green
        Me.PictureBox1.Location = New System.Drawing.Point(3, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(715, 55)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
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
        Me.PictureBox2.Location = New System.Drawing.Point(20, 190)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 165
        Me.PictureBox2.TabStop = False
        '
        'lAyuda
        '
        Me.lAyuda.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lAyuda.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAyuda.Location = New System.Drawing.Point(50, 191)
        Me.lAyuda.Name = "lAyuda"
        Me.lAyuda.Size = New System.Drawing.Size(560, 89)
        Me.lAyuda.TabIndex = 164
        Me.lAyuda.Text = "SECCION DE AYUDA"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.nuevo
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(93, 22)
        Me.menuNuevo.Text = "ALTA DE VPS"
        Me.menuNuevo.ToolTipText = "Nuevo Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ENTIDAD_VPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 513)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lAyuda)
        Me.Controls.Add(Me.bAgregoVPS)
        Me.Controls.Add(Me.lentidad)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cvps)
        Me.Controls.Add(Me.litems)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ENTIDAD_VPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ABM XXXXXXXXXX"
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuContextualGrilla.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents litems As System.Windows.Forms.Label
    Friend WithEvents MenuContextualGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualEliminarGrilla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cvps As System.Windows.Forms.ComboBox
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lentidad As System.Windows.Forms.Label
    Friend WithEvents bAgregoVPS As System.Windows.Forms.Button
    Friend WithEvents menuConfigDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defecto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuitarComoDEFECTOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lAyuda As System.Windows.Forms.Label
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
End Class

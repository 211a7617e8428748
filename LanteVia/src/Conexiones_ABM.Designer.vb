<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conexiones_ABM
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conexiones_ABM))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ltitulo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.tser = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tusu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tpas = New System.Windows.Forms.TextBox
        Me.tnombre = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.bProbarConexion = New System.Windows.Forms.Button
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BaseDatos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Usuario = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Clave = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MenuContextualGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuEditarConexion = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEliminarConexion = New System.Windows.Forms.ToolStripMenuItem
        Me.tcod = New System.Windows.Forms.TextBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuContextualGrilla.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator7, Me.menuGuardar, Me.ToolStripSeparator5, Me.menuSalir, Me.ToolStripSeparator1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(776, 25)
        Me.ToolStrip.TabIndex = 16
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = Global.LanteVia.My.Resources.Resources.nuevo
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(61, 22)
        Me.menuNuevo.Text = "Nueva"
        Me.menuNuevo.ToolTipText = "Nuevo Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = Global.LanteVia.My.Resources.Resources.disk_blue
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
        'menuSalir
        '
        Me.menuSalir.Image = Global.LanteVia.My.Resources.Resources.isalir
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
        'ltitulo
        '
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(168, 42)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(460, 19)
        Me.ltitulo.TabIndex = 113
        Me.ltitulo.Text = "CONFIGURACION DE CONEXIONES A BASES DE DATOS"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(67, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(633, 30)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Desde aqui podra gestionar la conexion con la Base de Datos que conecta a la Apli" & _
            "cacion. Por favor consute con el Administrador del Sistema antes de efectuar cua" & _
            "lquier cambio."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LineShape2
        '
        Me.LineShape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 10
        Me.LineShape2.X2 = 762
        Me.LineShape2.Y1 = 107
        Me.LineShape2.Y2 = 107
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(776, 430)
        Me.ShapeContainer1.TabIndex = 115
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 11
        Me.LineShape1.X2 = 763
        Me.LineShape1.Y1 = 272
        Me.LineShape1.Y2 = 272
        '
        'tser
        '
        Me.tser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tser.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.tser.Location = New System.Drawing.Point(306, 152)
        Me.tser.Name = "tser"
        Me.tser.Size = New System.Drawing.Size(207, 22)
        Me.tser.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(246, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "Servidor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbd
        '
        Me.tbd.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tbd.Location = New System.Drawing.Point(306, 180)
        Me.tbd.Name = "tbd"
        Me.tbd.Size = New System.Drawing.Size(207, 22)
        Me.tbd.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(206, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 16)
        Me.Label3.TabIndex = 119
        Me.Label3.Text = "Base de Datos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(246, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Usuario"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tusu
        '
        Me.tusu.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tusu.Location = New System.Drawing.Point(306, 208)
        Me.tusu.Name = "tusu"
        Me.tusu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tusu.Size = New System.Drawing.Size(207, 22)
        Me.tusu.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(226, 239)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 16)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "Contraseña"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpas
        '
        Me.tpas.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tpas.Location = New System.Drawing.Point(306, 236)
        Me.tpas.Name = "tpas"
        Me.tpas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tpas.Size = New System.Drawing.Size(207, 22)
        Me.tpas.TabIndex = 4
        '
        'tnombre
        '
        Me.tnombre.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tnombre.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.tnombre.Location = New System.Drawing.Point(306, 124)
        Me.tnombre.Name = "tnombre"
        Me.tnombre.Size = New System.Drawing.Size(207, 22)
        Me.tnombre.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(189, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 16)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Nombre Conexion"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bProbarConexion
        '
        Me.bProbarConexion.Image = Global.LanteVia.My.Resources.Resources.red_button
        Me.bProbarConexion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bProbarConexion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bProbarConexion.Location = New System.Drawing.Point(583, 233)
        Me.bProbarConexion.Name = "bProbarConexion"
        Me.bProbarConexion.Size = New System.Drawing.Size(117, 24)
        Me.bProbarConexion.TabIndex = 5
        Me.bProbarConexion.Text = "Probar Conexion"
        Me.bProbarConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bProbarConexion.UseVisualStyleBackColor = True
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
        Me.grilla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Codigo, Me.Descripcion, Me.BaseDatos, Me.Usuario, Me.Clave})
        Me.grilla.ContextMenuStrip = Me.MenuContextualGrilla
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grilla.DefaultCellStyle = DataGridViewCellStyle3
        Me.grilla.Location = New System.Drawing.Point(10, 285)
        Me.grilla.Name = "grilla"
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(753, 121)
        Me.grilla.TabIndex = 127
        Me.grilla.TabStop = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Nombre Conexion"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.ReadOnly = True
        Me.Codigo.Width = 200
        '
        'Descripcion
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Descripcion.DefaultCellStyle = DataGridViewCellStyle4
        Me.Descripcion.HeaderText = "Servidor"
        Me.Descripcion.MinimumWidth = 10
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 200
        '
        'BaseDatos
        '
        Me.BaseDatos.HeaderText = "Base de Datos"
        Me.BaseDatos.Name = "BaseDatos"
        Me.BaseDatos.ReadOnly = True
        Me.BaseDatos.Width = 200
        '
        'Usuario
        '
        Me.Usuario.HeaderText = "Usuario"
        Me.Usuario.Name = "Usuario"
        Me.Usuario.ReadOnly = True
        Me.Usuario.Visible = False
        '
        'Clave
        '
        Me.Clave.HeaderText = "Clave"
        Me.Clave.Name = "Clave"
        Me.Clave.ReadOnly = True
        Me.Clave.Visible = False
        '
        'MenuContextualGrilla
        '
        Me.MenuContextualGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditarConexion, Me.MenuEliminarConexion})
        Me.MenuContextualGrilla.Name = "MenuContextualGrilla"
        Me.MenuContextualGrilla.Size = New System.Drawing.Size(171, 70)
        '
        'MenuEditarConexion
        '
        Me.MenuEditarConexion.Image = Global.LanteVia.My.Resources.Resources.edit
        Me.MenuEditarConexion.Name = "MenuEditarConexion"
        Me.MenuEditarConexion.Size = New System.Drawing.Size(170, 22)
        Me.MenuEditarConexion.Text = "Editar Conexion"
        '
        'MenuEliminarConexion
        '
        Me.MenuEliminarConexion.Image = Global.LanteVia.My.Resources.Resources.delete2
        Me.MenuEliminarConexion.Name = "MenuEliminarConexion"
        Me.MenuEliminarConexion.Size = New System.Drawing.Size(170, 22)
        Me.MenuEliminarConexion.Text = "Eliminar Conexion"
        '
        'tcod
        '
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcod.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.tcod.Location = New System.Drawing.Point(519, 124)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(45, 22)
        Me.tcod.TabIndex = 128
        Me.tcod.TabStop = False
        Me.tcod.Visible = False
        '
        'Conexiones_ABM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 430)
        Me.Controls.Add(Me.tcod)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.bProbarConexion)
        Me.Controls.Add(Me.tnombre)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tpas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tusu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbd)
        Me.Controls.Add(Me.tser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Conexiones_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONFIGURACION DE CONEXIONES A BASES DE DATOS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuContextualGrilla.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents tser As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tusu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tpas As System.Windows.Forms.TextBox
    Friend WithEvents tnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents bProbarConexion As System.Windows.Forms.Button
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BaseDatos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuContextualGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuEliminarConexion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditarConexion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcod As System.Windows.Forms.TextBox
End Class

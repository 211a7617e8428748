<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cotizaciones_ABM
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
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuContextualGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuContextualEliminarGrilla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tbus = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.tdes = New System.Windows.Forms.TextBox()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.litems = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tval = New LanteVia.NumericTextBox()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuContextualGrilla.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToResizeRows = False
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Descripcion, Me.Valor})
        Me.grilla.ContextMenuStrip = Me.MenuContextualGrilla
        Me.grilla.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grilla.Location = New System.Drawing.Point(12, 168)
        Me.grilla.MultiSelect = False
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(536, 300)
        Me.grilla.TabStop = False
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Codigo"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Width = 70
        '
        'Descripcion
        '
        Me.Descripcion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descripcion.HeaderText = "Moneda"
        Me.Descripcion.Name = "Descripcion"
        '
        'Valor
        '
        Me.Valor.HeaderText = "Cotizacion"
        Me.Valor.Name = "Valor"
        Me.Valor.Width = 90
        '
        'MenuContextualGrilla
        '
        Me.MenuContextualGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuContextualEliminarGrilla})
        Me.MenuContextualGrilla.Name = "MenuContextualGrilla"
        '
        'MenuContextualEliminarGrilla
        '
        Me.MenuContextualEliminarGrilla.Image = My.Resources.Resources.delete2
        Me.MenuContextualEliminarGrilla.Name = "MenuContextualEliminarGrilla"
        Me.MenuContextualEliminarGrilla.Text = "Eliminar Item"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.menuGuardar, Me.menuEliminar, Me.menuSalir, Me.menuBuscar, Me.tbus, Me.ToolStripLabel1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.nuevo
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Text = "Nuevo"
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Text = "Guardar"
        '
        'menuEliminar
        '
        Me.menuEliminar.Image = My.Resources.Resources.delete2
        Me.menuEliminar.Name = "menuEliminar"
        Me.menuEliminar.Text = "Eliminar"
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Text = "Salir"
        '
        'menuBuscar
        '
        Me.menuBuscar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBuscar.Image = My.Resources.Resources.view
        Me.menuBuscar.Name = "menuBuscar"
        Me.menuBuscar.Text = "Buscar"
        '
        'tbus
        '
        Me.tbus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbus.Name = "tbus"
        Me.tbus.TextBox.MinimumSize = New System.Drawing.Size(120, 0)
        Me.tbus.Size = New System.Drawing.Size(120, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Buscar"
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(12, 36)
        Me.ltitulo.Name = "ltitulo"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.Text = "Codigo: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcod
        '
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcod.Enabled = False
        Me.tcod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(128, 72)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(80, 22)
        Me.tcod.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.Text = "Moneda: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdes
        '
        Me.tdes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tdes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdes.Location = New System.Drawing.Point(128, 100)
        Me.tdes.MaxLength = 60
        Me.tdes.Name = "tdes"
        Me.tdes.Size = New System.Drawing.Size(300, 22)
        Me.tdes.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.Text = "Cotizacion: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tval
        '
        Me.tval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tval.Location = New System.Drawing.Point(128, 128)
        Me.tval.Name = "tval"
        Me.tval.Size = New System.Drawing.Size(100, 22)
        Me.tval.TabIndex = 3
        '
        'litems
        '
        Me.litems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.litems.AutoSize = True
        Me.litems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.litems.Location = New System.Drawing.Point(12, 476)
        Me.litems.Name = "litems"
        '
        'Cotizaciones_ABM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 500)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tval)
        Me.Controls.Add(Me.litems)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.tdes)
        Me.Controls.Add(Me.tcod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Cotizaciones_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuContextualGrilla.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuContextualGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuContextualEliminarGrilla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents tdes As System.Windows.Forms.TextBox
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents litems As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tval As LanteVia.NumericTextBox
End Class

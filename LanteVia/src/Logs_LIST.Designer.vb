<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Logs_LIST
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
        Me.grilla = New System.Windows.Forms.DataGridView()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.lcant = New System.Windows.Forms.Label()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.lfecha1 = New System.Windows.Forms.Label()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.lfecha2 = New System.Windows.Forms.Label()
        Me.fecha2 = New System.Windows.Forms.DateTimePicker()
        Me.lctipo = New System.Windows.Forms.Label()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grilla.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grilla.Location = New System.Drawing.Point(12, 104)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(776, 424)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBuscar, Me.menuSalir})
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Text = "Salir"
        '
        'lfecha1
        '
        Me.lfecha1.AutoSize = True
        Me.lfecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha1.Location = New System.Drawing.Point(12, 72)
        Me.lfecha1.Name = "lfecha1"
        Me.lfecha1.Text = "Desde:"
        '
        'fecha1
        '
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Location = New System.Drawing.Point(62, 68)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(110, 22)
        '
        'lfecha2
        '
        Me.lfecha2.AutoSize = True
        Me.lfecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha2.Location = New System.Drawing.Point(192, 72)
        Me.lfecha2.Name = "lfecha2"
        Me.lfecha2.Text = "Hasta:"
        '
        'fecha2
        '
        Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.fecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Location = New System.Drawing.Point(242, 68)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(110, 22)
        '
        'lctipo
        '
        Me.lctipo.AutoSize = True
        Me.lctipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lctipo.Location = New System.Drawing.Point(372, 72)
        Me.lctipo.Name = "lctipo"
        Me.lctipo.Text = "Tipo:"
        '
        'ctipo
        '
        Me.ctipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctipo.Location = New System.Drawing.Point(422, 68)
        Me.ctipo.Name = "ctipo"
        Me.ctipo.Size = New System.Drawing.Size(220, 22)
        '
        'menuBuscar
        '
        Me.menuBuscar.Image = My.Resources.Resources.view
        Me.menuBuscar.Name = "menuBuscar"
        Me.menuBuscar.Text = "Buscar"
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(12, 36)
        Me.ltitulo.Name = "ltitulo"
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(12, 536)
        Me.lcant.Name = "lcant"
        '
        'Logs_LIST
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.lfecha1)
        Me.Controls.Add(Me.fecha1)
        Me.Controls.Add(Me.lfecha2)
        Me.Controls.Add(Me.fecha2)
        Me.Controls.Add(Me.lctipo)
        Me.Controls.Add(Me.ctipo)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "Logs_LIST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lfecha1 As System.Windows.Forms.Label
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lfecha2 As System.Windows.Forms.Label
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lctipo As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ALERTA_PROD_LIST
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
        Me.grilla.Location = New System.Drawing.Point(12, 68)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(776, 460)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSalir})
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Text = "Salir"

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
        'ALERTA_PROD_LIST
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)

        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ALERTA_PROD_LIST"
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
End Class

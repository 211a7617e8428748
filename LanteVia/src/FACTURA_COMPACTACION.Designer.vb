<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FACTURA_COMPACTACION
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuFacturar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.tclie = New System.Windows.Forms.TextBox
        Me.bcliente = New System.Windows.Forms.Button
        Me.lClieID = New System.Windows.Forms.Label
        Me.bremitos = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cfac = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cpto = New System.Windows.Forms.ComboBox
        Me.grilla_remitos = New System.Windows.Forms.DataGridView
        Me.cRemito = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cFecha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cTipo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ltotal = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla_remitos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFacturar, Me.ToolStripSeparator1, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuFacturar
        '
        Me.menuFacturar.Image = My.Resources.factb
        Me.menuFacturar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFacturar.Name = "menuFacturar"
        Me.menuFacturar.Size = New System.Drawing.Size(75, 22)
        Me.menuFacturar.Text = "Facturar"
        Me.menuFacturar.ToolTipText = "Generar una factura por los remitos"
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
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Cliente:"
        '
        'tclie
        '
        Me.tclie.Location = New System.Drawing.Point(110, 40)
        Me.tclie.Name = "tclie"
        Me.tclie.ReadOnly = True
        Me.tclie.Size = New System.Drawing.Size(320, 22)
        Me.tclie.TabIndex = 0
        '
        'bcliente
        '
        Me.bcliente.Location = New System.Drawing.Point(436, 39)
        Me.bcliente.Name = "bcliente"
        Me.bcliente.Size = New System.Drawing.Size(32, 24)
        Me.bcliente.TabIndex = 1
        Me.bcliente.Text = "..."
        Me.bcliente.UseVisualStyleBackColor = True
        '
        'lClieID
        '
        Me.lClieID.Location = New System.Drawing.Point(110, 66)
        Me.lClieID.Name = "lClieID"
        Me.lClieID.Size = New System.Drawing.Size(200, 16)
        Me.lClieID.TabIndex = 11
        Me.lClieID.Text = "Cliente #"
        '
        'bremitos
        '
        Me.bremitos.Location = New System.Drawing.Point(490, 39)
        Me.bremitos.Name = "bremitos"
        Me.bremitos.Size = New System.Drawing.Size(150, 24)
        Me.bremitos.TabIndex = 2
        Me.bremitos.Text = "Agregar Remitos"
        Me.bremitos.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Comprobante:"
        '
        'cfac
        '
        Me.cfac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfac.Location = New System.Drawing.Point(110, 90)
        Me.cfac.Name = "cfac"
        Me.cfac.Size = New System.Drawing.Size(160, 24)
        Me.cfac.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(290, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Punto de Venta:"
        '
        'cpto
        '
        Me.cpto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpto.Location = New System.Drawing.Point(405, 90)
        Me.cpto.Name = "cpto"
        Me.cpto.Size = New System.Drawing.Size(100, 24)
        Me.cpto.TabIndex = 4
        '
        'grilla_remitos
        '
        Me.grilla_remitos.AllowUserToAddRows = False
        Me.grilla_remitos.AllowUserToDeleteRows = True
        Me.grilla_remitos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_remitos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cRemito, Me.cFecha, Me.cTipo, Me.cTotal})
        Me.grilla_remitos.Location = New System.Drawing.Point(12, 125)
        Me.grilla_remitos.Name = "grilla_remitos"
        Me.grilla_remitos.ReadOnly = True
        Me.grilla_remitos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_remitos.Size = New System.Drawing.Size(760, 150)
        Me.grilla_remitos.TabIndex = 5
        '
        'cRemito
        '
        Me.cRemito.HeaderText = "Remito #"
        Me.cRemito.Name = "cRemito"
        Me.cRemito.Width = 80
        '
        'cFecha
        '
        Me.cFecha.HeaderText = "Fecha"
        Me.cFecha.Name = "cFecha"
        Me.cFecha.Width = 140
        '
        'cTipo
        '
        Me.cTipo.HeaderText = "Tipo"
        Me.cTipo.Name = "cTipo"
        Me.cTipo.Width = 140
        '
        'cTotal
        '
        Me.cTotal.HeaderText = "Total"
        Me.cTotal.Name = "cTotal"
        Me.cTotal.Width = 100
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.Location = New System.Drawing.Point(12, 285)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(760, 220)
        Me.grilla.TabIndex = 6
        '
        'ltotal
        '
        Me.ltotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltotal.Location = New System.Drawing.Point(560, 515)
        Me.ltotal.Name = "ltotal"
        Me.ltotal.Size = New System.Drawing.Size(212, 16)
        Me.ltotal.TabIndex = 14
        Me.ltotal.Text = "Total $ 0"
        '
        'FACTURA_COMPACTACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 545)
        Me.Controls.Add(Me.ltotal)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.grilla_remitos)
        Me.Controls.Add(Me.cpto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cfac)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bremitos)
        Me.Controls.Add(Me.lClieID)
        Me.Controls.Add(Me.bcliente)
        Me.Controls.Add(Me.tclie)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FACTURA_COMPACTACION"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AGRUPACION DE REMITOS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla_remitos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuFacturar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tclie As System.Windows.Forms.TextBox
    Friend WithEvents bcliente As System.Windows.Forms.Button
    Friend WithEvents lClieID As System.Windows.Forms.Label
    Friend WithEvents bremitos As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cfac As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cpto As System.Windows.Forms.ComboBox
    Friend WithEvents grilla_remitos As System.Windows.Forms.DataGridView
    Friend WithEvents cRemito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents ltotal As System.Windows.Forms.Label
End Class

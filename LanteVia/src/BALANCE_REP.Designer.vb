<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BALANCE_REP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BALANCE_REP))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ltitulo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fecha2 = New System.Windows.Forms.DateTimePicker
        Me.fecha1 = New System.Windows.Forms.DateTimePicker
        Me.bcerrar = New System.Windows.Forms.Button
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.VerResumenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirPedidoXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerGestionDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip.SuspendLayout()
        Me.ContextMenuGrilla.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(821, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerResumenToolStripMenuItem, Me.ImprimirPedidoXToolStripMenuItem, Me.VerGestionDeVentaToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        Me.ContextMenuGrilla.Size = New System.Drawing.Size(182, 70)
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ltitulo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.fecha2)
        Me.GroupBox1.Controls.Add(Me.fecha1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(800, 113)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(775, 19)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Ingrese un rango de fechas del cual desea obtener el informe y presione el boton " & _
            "Requerir Reoporte, Imprimir o Exportar a EXCEL"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ltitulo
        '
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(14, 16)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(775, 19)
        Me.ltitulo.TabIndex = 107
        Me.ltitulo.Text = "BALANCE GENERAL"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(464, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Fecha hasta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(123, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Fecha desde"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fecha2
        '
        Me.fecha2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha2.Location = New System.Drawing.Point(555, 78)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(106, 22)
        Me.fecha2.TabIndex = 24
        '
        'fecha1
        '
        Me.fecha1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha1.Location = New System.Drawing.Point(213, 78)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(106, 22)
        Me.fecha1.TabIndex = 23
        '
        'bcerrar
        '
        Me.bcerrar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bcerrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bcerrar.Image = My.Resources.Resources.printer
        Me.bcerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bcerrar.Location = New System.Drawing.Point(663, 219)
        Me.bcerrar.Name = "bcerrar"
        Me.bcerrar.Size = New System.Drawing.Size(146, 41)
        Me.bcerrar.TabIndex = 74
        Me.bcerrar.TabStop = False
        Me.bcerrar.Text = "Generar Reporte"
        Me.bcerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bcerrar.UseVisualStyleBackColor = True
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
        'VerResumenToolStripMenuItem
        '
        Me.VerResumenToolStripMenuItem.Image = My.Resources.Resources.view
        Me.VerResumenToolStripMenuItem.Name = "VerResumenToolStripMenuItem"
        Me.VerResumenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.VerResumenToolStripMenuItem.Text = "Ver Detalle de Venta"
        '
        'ImprimirPedidoXToolStripMenuItem
        '
        Me.ImprimirPedidoXToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirPedidoXToolStripMenuItem.Name = "ImprimirPedidoXToolStripMenuItem"
        Me.ImprimirPedidoXToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ImprimirPedidoXToolStripMenuItem.Text = "Imprimir Remito (X)"
        '
        'VerGestionDeVentaToolStripMenuItem
        '
        Me.VerGestionDeVentaToolStripMenuItem.Image = My.Resources.Resources.eye
        Me.VerGestionDeVentaToolStripMenuItem.Name = "VerGestionDeVentaToolStripMenuItem"
        Me.VerGestionDeVentaToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.VerGestionDeVentaToolStripMenuItem.Text = "Ir a Gestion de Venta"
        '
        'BALANCE_REP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 272)
        Me.Controls.Add(Me.bcerrar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BALANCE_REP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "INFORME DE VENTAS"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ContextMenuGrilla.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VerResumenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirPedidoXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerGestionDeVentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents bcerrar As System.Windows.Forms.Button
End Class

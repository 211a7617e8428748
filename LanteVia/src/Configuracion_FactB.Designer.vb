<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion_FactB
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
        Me.ltitulo = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Label13 = New System.Windows.Forms.Label
        Me.bdia = New System.Windows.Forms.Button
        Me.bmes = New System.Windows.Forms.Button
        Me.banio = New System.Windows.Forms.Button
        Me.bclie_dat = New System.Windows.Forms.Button
        Me.bclie_dir = New System.Windows.Forms.Button
        Me.bcuit = New System.Windows.Forms.Button
        Me.bcantidad = New System.Windows.Forms.Button
        Me.bdetalle = New System.Windows.Forms.Button
        Me.bunitario = New System.Windows.Forms.Button
        Me.bimporte = New System.Windows.Forms.Button
        Me.btotal = New System.Windows.Forms.Button
        Me.tcan = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.bCodigo = New System.Windows.Forms.Button
        Me.blocalidad = New System.Windows.Forms.Button
        Me.bcondiva = New System.Windows.Forms.Button
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ltitulo
        '
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(21, 52)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(361, 19)
        Me.ltitulo.TabIndex = 14
        Me.ltitulo.Text = "Configuracion de Factura B (Preimpresa)"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGuardar, Me.ToolStripSeparator2, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.ToolStripSeparator1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(576, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(69, 22)
        Me.menuGuardar.Text = "Guardar"
        Me.menuGuardar.ToolTipText = "Guardar Cant. Items por Factura"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuExportar
        '
        Me.menuExportar.Image = My.Resources.printer
        Me.menuExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuExportar.Name = "menuExportar"
        Me.menuExportar.Size = New System.Drawing.Size(116, 22)
        Me.menuExportar.Text = "Restaurar Valores"
        Me.menuExportar.ToolTipText = "Restaurar Valores"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 496)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(344, 13)
        Me.Label13.TabIndex = 149
        Me.Label13.Text = "* Todas las medidas estan expresadas en centimetros (cm aprox x pixel)"
        '
        'bdia
        '
        Me.bdia.Location = New System.Drawing.Point(400, 99)
        Me.bdia.Name = "bdia"
        Me.bdia.Tag = "Dia"
        Me.bdia.Size = New System.Drawing.Size(32, 23)
        Me.bdia.TabIndex = 151
        Me.bdia.Text = "D"
        Me.bdia.UseVisualStyleBackColor = True
        '
        'bmes
        '
        Me.bmes.Location = New System.Drawing.Point(442, 99)
        Me.bmes.Name = "bmes"
        Me.bmes.Tag = "Mes"
        Me.bmes.Size = New System.Drawing.Size(32, 23)
        Me.bmes.TabIndex = 152
        Me.bmes.Text = "M"
        Me.bmes.UseVisualStyleBackColor = True
        '
        'banio
        '
        Me.banio.Location = New System.Drawing.Point(486, 99)
        Me.banio.Name = "banio"
        Me.banio.Tag = "Anio"
        Me.banio.Size = New System.Drawing.Size(32, 23)
        Me.banio.TabIndex = 153
        Me.banio.Text = "A"
        Me.banio.UseVisualStyleBackColor = True
        '
        'bclie_dat
        '
        Me.bclie_dat.Location = New System.Drawing.Point(21, 139)
        Me.bclie_dat.Name = "bclie_dat"
        Me.bclie_dat.Tag = "DatosCliente"
        Me.bclie_dat.Size = New System.Drawing.Size(89, 20)
        Me.bclie_dat.TabIndex = 154
        Me.bclie_dat.Text = "Datos Cliente"
        Me.bclie_dat.UseVisualStyleBackColor = True
        '
        'bclie_dir
        '
        Me.bclie_dir.Location = New System.Drawing.Point(21, 165)
        Me.bclie_dir.Name = "bclie_dir"
        Me.bclie_dir.Tag = "DatosDomicilio"
        Me.bclie_dir.Size = New System.Drawing.Size(89, 20)
        Me.bclie_dir.TabIndex = 155
        Me.bclie_dir.Text = "Datos Domicilio"
        Me.bclie_dir.UseVisualStyleBackColor = True
        '
        'bcuit
        '
        Me.bcuit.Location = New System.Drawing.Point(116, 191)
        Me.bcuit.Name = "bcuit"
        Me.bcuit.Tag = "DatosCuit"
        Me.bcuit.Size = New System.Drawing.Size(89, 20)
        Me.bcuit.TabIndex = 156
        Me.bcuit.Text = "Cuit"
        Me.bcuit.UseVisualStyleBackColor = True
        '
        'bcantidad
        '
        Me.bcantidad.Location = New System.Drawing.Point(18, 266)
        Me.bcantidad.Name = "bcantidad"
        Me.bcantidad.Tag = "Cantidad"
        Me.bcantidad.Size = New System.Drawing.Size(35, 22)
        Me.bcantidad.TabIndex = 157
        Me.bcantidad.Text = "Can"
        Me.bcantidad.UseVisualStyleBackColor = True
        '
        'bdetalle
        '
        Me.bdetalle.Location = New System.Drawing.Point(116, 266)
        Me.bdetalle.Name = "bdetalle"
        Me.bdetalle.Tag = "Producto"
        Me.bdetalle.Size = New System.Drawing.Size(118, 22)
        Me.bdetalle.TabIndex = 158
        Me.bdetalle.Text = "Detalle de Producto"
        Me.bdetalle.UseVisualStyleBackColor = True
        '
        'bunitario
        '
        Me.bunitario.Location = New System.Drawing.Point(387, 266)
        Me.bunitario.Name = "bunitario"
        Me.bunitario.Tag = "PUnitario"
        Me.bunitario.Size = New System.Drawing.Size(54, 22)
        Me.bunitario.TabIndex = 159
        Me.bunitario.Text = "P. Unit"
        Me.bunitario.UseVisualStyleBackColor = True
        '
        'bimporte
        '
        Me.bimporte.Location = New System.Drawing.Point(464, 266)
        Me.bimporte.Name = "bimporte"
        Me.bimporte.Tag = "Importe"
        Me.bimporte.Size = New System.Drawing.Size(54, 22)
        Me.bimporte.TabIndex = 160
        Me.bimporte.Text = "Importe"
        Me.bimporte.UseVisualStyleBackColor = True
        '
        'btotal
        '
        Me.btotal.Location = New System.Drawing.Point(464, 407)
        Me.btotal.Name = "btotal"
        Me.btotal.Tag = "Total"
        Me.btotal.Size = New System.Drawing.Size(54, 22)
        Me.btotal.TabIndex = 161
        Me.btotal.Text = "Total"
        Me.btotal.UseVisualStyleBackColor = True
        '
        'tcan
        '
        Me.tcan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcan.Location = New System.Drawing.Point(522, 28)
        Me.tcan.Name = "tcan"
        Me.tcan.Size = New System.Drawing.Size(42, 22)
        Me.tcan.TabIndex = 168
        Me.tcan.Text = "0"
        Me.tcan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(386, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 22)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "Cant. Items por Factura"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bCodigo
        '
        Me.bCodigo.Location = New System.Drawing.Point(62, 266)
        Me.bCodigo.Name = "bCodigo"
        Me.bCodigo.Tag = "Codigo"
        Me.bCodigo.Size = New System.Drawing.Size(48, 22)
        Me.bCodigo.TabIndex = 169
        Me.bCodigo.Text = "Codigo"
        Me.bCodigo.UseVisualStyleBackColor = True
        '
        'blocalidad
        '
        Me.blocalidad.Location = New System.Drawing.Point(116, 165)
        Me.blocalidad.Name = "blocalidad"
        Me.blocalidad.Tag = "Localidad"
        Me.blocalidad.Size = New System.Drawing.Size(89, 20)
        Me.blocalidad.TabIndex = 171
        Me.blocalidad.Text = "Localidad"
        Me.blocalidad.UseVisualStyleBackColor = True
        '
        'bcondiva
        '
        Me.bcondiva.Location = New System.Drawing.Point(21, 191)
        Me.bcondiva.Name = "bcondiva"
        Me.bcondiva.Tag = "CondIVA"
        Me.bcondiva.Size = New System.Drawing.Size(89, 20)
        Me.bcondiva.TabIndex = 170
        Me.bcondiva.Text = "Cond IVA"
        Me.bcondiva.UseVisualStyleBackColor = True
        '
        'Configuracion_FactB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 531)
        Me.Controls.Add(Me.blocalidad)
        Me.Controls.Add(Me.bcondiva)
        Me.Controls.Add(Me.bCodigo)
        Me.Controls.Add(Me.tcan)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btotal)
        Me.Controls.Add(Me.bimporte)
        Me.Controls.Add(Me.bunitario)
        Me.Controls.Add(Me.bdetalle)
        Me.Controls.Add(Me.bcantidad)
        Me.Controls.Add(Me.bcuit)
        Me.Controls.Add(Me.bclie_dir)
        Me.Controls.Add(Me.bclie_dat)
        Me.Controls.Add(Me.banio)
        Me.Controls.Add(Me.bmes)
        Me.Controls.Add(Me.bdia)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configuracion_FactB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion de Factura B (Preimpresa)"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents bdia As System.Windows.Forms.Button
    Friend WithEvents bmes As System.Windows.Forms.Button
    Friend WithEvents banio As System.Windows.Forms.Button
    Friend WithEvents bclie_dat As System.Windows.Forms.Button
    Friend WithEvents bclie_dir As System.Windows.Forms.Button
    Friend WithEvents bcuit As System.Windows.Forms.Button
    Friend WithEvents bcantidad As System.Windows.Forms.Button
    Friend WithEvents bdetalle As System.Windows.Forms.Button
    Friend WithEvents bunitario As System.Windows.Forms.Button
    Friend WithEvents bimporte As System.Windows.Forms.Button
    Friend WithEvents btotal As System.Windows.Forms.Button
    Friend WithEvents tcan As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents bCodigo As System.Windows.Forms.Button
    Friend WithEvents blocalidad As System.Windows.Forms.Button
    Friend WithEvents bcondiva As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ventas_GESTION_FAC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ventas_GESTION_FAC))
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cfac = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tfec = New System.Windows.Forms.DateTimePicker
        Me.cpag = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cpto = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.bVerRemitos = New System.Windows.Forms.Button
        Me.lVinculadoCon = New System.Windows.Forms.Label
        Me.tnro_vinc = New System.Windows.Forms.TextBox
        Me.lNroTipo = New System.Windows.Forms.Label
        Me.menuAplicar = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(522, 36)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Seleccione un Tipo de Factura desea Generar (Factura A, Factura B, Nota de Credit" & _
            "o). Luego presione Aplicar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(82, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Tipo de Factura:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuAplicar, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(546, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cfac
        '
        Me.cfac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cfac.FormattingEnabled = True
        Me.cfac.Location = New System.Drawing.Point(187, 128)
        Me.cfac.Name = "cfac"
        Me.cfac.Size = New System.Drawing.Size(195, 24)
        Me.cfac.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(82, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Fecha factura:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec
        '
        Me.tfec.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec.Location = New System.Drawing.Point(187, 100)
        Me.tfec.Name = "tfec"
        Me.tfec.Size = New System.Drawing.Size(106, 22)
        Me.tfec.TabIndex = 27
        '
        'cpag
        '
        Me.cpag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpag.FormattingEnabled = True
        Me.cpag.Location = New System.Drawing.Point(187, 188)
        Me.cpag.Name = "cpag"
        Me.cpag.Size = New System.Drawing.Size(83, 24)
        Me.cpag.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(129, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Pagina:"
        '
        'cpto
        '
        Me.cpto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpto.FormattingEnabled = True
        Me.cpto.Location = New System.Drawing.Point(187, 158)
        Me.cpto.Name = "cpto"
        Me.cpto.Size = New System.Drawing.Size(83, 24)
        Me.cpto.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(80, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Punto de Venta:"
        '
        'bVerRemitos
        '
        Me.bVerRemitos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bVerRemitos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bVerRemitos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bVerRemitos.Location = New System.Drawing.Point(388, 128)
        Me.bVerRemitos.Name = "bVerRemitos"
        Me.bVerRemitos.Size = New System.Drawing.Size(105, 24)
        Me.bVerRemitos.TabIndex = 159
        Me.bVerRemitos.Text = "Vincular a Remito"
        Me.bVerRemitos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bVerRemitos.UseVisualStyleBackColor = True
        '
        'lVinculadoCon
        '
        Me.lVinculadoCon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVinculadoCon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lVinculadoCon.Location = New System.Drawing.Point(184, 219)
        Me.lVinculadoCon.Name = "lVinculadoCon"
        Me.lVinculadoCon.Size = New System.Drawing.Size(302, 19)
        Me.lVinculadoCon.TabIndex = 160
        Me.lVinculadoCon.Text = "VINCULADO CON REMITO XXXX-XXXXXXXX"
        '
        'tnro_vinc
        '
        Me.tnro_vinc.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnro_vinc.Location = New System.Drawing.Point(388, 157)
        Me.tnro_vinc.Name = "tnro_vinc"
        Me.tnro_vinc.Size = New System.Drawing.Size(105, 25)
        Me.tnro_vinc.TabIndex = 2
        '
        'lNroTipo
        '
        Me.lNroTipo.AutoSize = True
        Me.lNroTipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lNroTipo.Location = New System.Drawing.Point(306, 163)
        Me.lNroTipo.Name = "lNroTipo"
        Me.lNroTipo.Size = New System.Drawing.Size(73, 16)
        Me.lNroTipo.TabIndex = 161
        Me.lNroTipo.Text = "Nro Remito"
        '
        'menuAplicar
        '
        Me.menuAplicar.Image = My.Resources.Resources.requerir
        Me.menuAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuAplicar.Name = "menuAplicar"
        Me.menuAplicar.Size = New System.Drawing.Size(64, 22)
        Me.menuAplicar.Text = "Aplicar"
        Me.menuAplicar.ToolTipText = "Guardar Datos"
        '
        'Ventas_GESTION_FAC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 283)
        Me.Controls.Add(Me.lNroTipo)
        Me.Controls.Add(Me.tnro_vinc)
        Me.Controls.Add(Me.lVinculadoCon)
        Me.Controls.Add(Me.bVerRemitos)
        Me.Controls.Add(Me.cpto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cpag)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tfec)
        Me.Controls.Add(Me.cfac)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ventas_GESTION_FAC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FACTURACION"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cfac As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tfec As System.Windows.Forms.DateTimePicker
    Friend WithEvents cpag As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cpto As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bVerRemitos As System.Windows.Forms.Button
    Friend WithEvents lVinculadoCon As System.Windows.Forms.Label
    Friend WithEvents tnro_vinc As System.Windows.Forms.TextBox
    Friend WithEvents lNroTipo As System.Windows.Forms.Label
End Class

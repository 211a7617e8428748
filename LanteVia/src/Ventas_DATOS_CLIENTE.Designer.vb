<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ventas_DATOS_CLIENTE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ventas_DATOS_CLIENTE))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuAplicar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tcuit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tdir = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tnom = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.civa = New System.Windows.Forms.ComboBox()
        Me.cdocTip = New System.Windows.Forms.ComboBox()
        Me.cReemplazoCliente = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lTipoFactura = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(562, 36)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "ATENCION: aqui podra actualizar los datos del cliente en el REMITO si el mismo no" & _
            " fue facturado. Tambien podra generar los cambios en los datos del cliente guard" & _
            "ado en el sistema"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Razon Social"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuAplicar, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(587, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tcuit
        '
        Me.tcuit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcuit.Location = New System.Drawing.Point(326, 197)
        Me.tcuit.Name = "tcuit"
        Me.tcuit.Size = New System.Drawing.Size(160, 22)
        Me.tcuit.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(141, 201)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 16)
        Me.Label14.TabIndex = 78
        Me.Label14.Text = "Tipo / Numero"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdir
        '
        Me.tdir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tdir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdir.Location = New System.Drawing.Point(237, 168)
        Me.tdir.Name = "tdir"
        Me.tdir.Size = New System.Drawing.Size(249, 22)
        Me.tdir.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(169, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Direccion"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tnom
        '
        Me.tnom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tnom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnom.Location = New System.Drawing.Point(237, 140)
        Me.tnom.Name = "tnom"
        Me.tnom.Size = New System.Drawing.Size(249, 22)
        Me.tnom.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(143, 230)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "Categoria IVA"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'civa
        '
        Me.civa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.civa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.civa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.civa.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.civa.FormattingEnabled = True
        Me.civa.Location = New System.Drawing.Point(237, 227)
        Me.civa.Name = "civa"
        Me.civa.Size = New System.Drawing.Size(250, 24)
        Me.civa.TabIndex = 5
        '
        'cdocTip
        '
        Me.cdocTip.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cdocTip.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cdocTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cdocTip.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cdocTip.FormattingEnabled = True
        Me.cdocTip.Items.AddRange(New Object() {"DNI", "CUIT", "CUIL", "PAS"})
        Me.cdocTip.Location = New System.Drawing.Point(237, 196)
        Me.cdocTip.Name = "cdocTip"
        Me.cdocTip.Size = New System.Drawing.Size(84, 24)
        Me.cdocTip.TabIndex = 3
        '
        'cReemplazoCliente
        '
        Me.cReemplazoCliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cReemplazoCliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cReemplazoCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cReemplazoCliente.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cReemplazoCliente.FormattingEnabled = True
        Me.cReemplazoCliente.Items.AddRange(New Object() {"NO", "SI"})
        Me.cReemplazoCliente.Location = New System.Drawing.Point(237, 90)
        Me.cReemplazoCliente.Name = "cReemplazoCliente"
        Me.cReemplazoCliente.Size = New System.Drawing.Size(84, 24)
        Me.cReemplazoCliente.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(66, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 16)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Actualiza Datos del Cliente"
        '
        'tmail
        '
        Me.tmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail.Location = New System.Drawing.Point(237, 257)
        Me.tmail.Name = "tmail"
        Me.tmail.Size = New System.Drawing.Size(249, 22)
        Me.tmail.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(198, 260)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Mail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 14
        Me.LineShape1.X2 = 569
        Me.LineShape1.Y1 = 124
        Me.LineShape1.Y2 = 124
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(587, 306)
        Me.ShapeContainer1.TabIndex = 97
        Me.ShapeContainer1.TabStop = False
        '
        'lTipoFactura
        '
        Me.lTipoFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lTipoFactura.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTipoFactura.ForeColor = System.Drawing.Color.Maroon
        Me.lTipoFactura.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lTipoFactura.Location = New System.Drawing.Point(329, 94)
        Me.lTipoFactura.Name = "lTipoFactura"
        Me.lTipoFactura.Size = New System.Drawing.Size(158, 16)
        Me.lTipoFactura.TabIndex = 98
        Me.lTipoFactura.Text = "PEDIDO (X)"
        Me.lTipoFactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ventas_DATOS_CLIENTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 306)
        Me.Controls.Add(Me.lTipoFactura)
        Me.Controls.Add(Me.tmail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cReemplazoCliente)
        Me.Controls.Add(Me.cdocTip)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.civa)
        Me.Controls.Add(Me.tcuit)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tdir)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tnom)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ventas_DATOS_CLIENTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CAMBIO DE DATOS DE CLIENTES"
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
    Friend WithEvents tcuit As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tdir As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tnom As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents civa As System.Windows.Forms.ComboBox
    Friend WithEvents cdocTip As System.Windows.Forms.ComboBox
    Friend WithEvents cReemplazoCliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lTipoFactura As System.Windows.Forms.Label
End Class

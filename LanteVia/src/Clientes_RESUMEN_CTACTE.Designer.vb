<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes_RESUMEN_CTACTE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes_RESUMEN_CTACTE))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuImprimir = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImprimirResumenDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirResumenDeDeudasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirResumenDeDeudasCNCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuExportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirDatosDelClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerEstadoDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ImprimirReciboDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lClieID = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cloc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fecha2 = New System.Windows.Forms.DateTimePicker
        Me.lsaldo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cclie = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.fecha1 = New System.Windows.Forms.DateTimePicker
        Me.lcant = New System.Windows.Forms.Label
        Me.ltitulo = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator7, Me.menuImprimir, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1100, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = Global.LanteVia.My.Resources.Resources.requerir
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(115, 22)
        Me.menuNuevo.Text = "Requerir Reporte"
        Me.menuNuevo.ToolTipText = "Requerir Reporte con los filtros seleccionados"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'menuImprimir
        '
        Me.menuImprimir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuImprimir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirResumenDeCuentaToolStripMenuItem, Me.ImprimirResumenDeDeudasToolStripMenuItem, Me.ImprimirResumenDeDeudasCNCToolStripMenuItem})
        Me.menuImprimir.Image = Global.LanteVia.My.Resources.Resources.printer
        Me.menuImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuImprimir.Name = "menuImprimir"
        Me.menuImprimir.Size = New System.Drawing.Size(82, 22)
        Me.menuImprimir.Text = "Imprimir"
        Me.menuImprimir.ToolTipText = "Imprimir Resumen de Cuenta"
        '
        'ImprimirResumenDeCuentaToolStripMenuItem
        '
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.rubros
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Name = "ImprimirResumenDeCuentaToolStripMenuItem"
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Text = "Imprimir Resumen de Cuenta"
        '
        'ImprimirResumenDeDeudasToolStripMenuItem
        '
        Me.ImprimirResumenDeDeudasToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.rubros
        Me.ImprimirResumenDeDeudasToolStripMenuItem.Name = "ImprimirResumenDeDeudasToolStripMenuItem"
        Me.ImprimirResumenDeDeudasToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ImprimirResumenDeDeudasToolStripMenuItem.Text = "Imprimir Resumen de Deudas"
        '
        'ImprimirResumenDeDeudasCNCToolStripMenuItem
        '
        Me.ImprimirResumenDeDeudasCNCToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.print_ico_gris
        Me.ImprimirResumenDeDeudasCNCToolStripMenuItem.Name = "ImprimirResumenDeDeudasCNCToolStripMenuItem"
        Me.ImprimirResumenDeDeudasCNCToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ImprimirResumenDeDeudasCNCToolStripMenuItem.Text = "Imprimir Resumen de Deudas c/ NC"
        '
        'menuExportar
        '
        Me.menuExportar.Image = Global.LanteVia.My.Resources.Resources.excel
        Me.menuExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuExportar.Name = "menuExportar"
        Me.menuExportar.Size = New System.Drawing.Size(71, 22)
        Me.menuExportar.Text = "Exportar"
        Me.menuExportar.ToolTipText = "Exportar a Excel el Listado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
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
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grilla.Location = New System.Drawing.Point(12, 194)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1076, 390)
        Me.grilla.TabIndex = 16
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirDatosDelClienteToolStripMenuItem, Me.VerEstadoDeCuentaToolStripMenuItem, Me.ToolStripMenuItem1, Me.ImprimirReciboDePagoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 76)
        '
        'AbrirDatosDelClienteToolStripMenuItem
        '
        Me.AbrirDatosDelClienteToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.clientes
        Me.AbrirDatosDelClienteToolStripMenuItem.Name = "AbrirDatosDelClienteToolStripMenuItem"
        Me.AbrirDatosDelClienteToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AbrirDatosDelClienteToolStripMenuItem.Text = "Abrir Datos del Cliente"
        '
        'VerEstadoDeCuentaToolStripMenuItem
        '
        Me.VerEstadoDeCuentaToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.Account
        Me.VerEstadoDeCuentaToolStripMenuItem.Name = "VerEstadoDeCuentaToolStripMenuItem"
        Me.VerEstadoDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.VerEstadoDeCuentaToolStripMenuItem.Text = "Ver Estado de Cuenta"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(202, 6)
        '
        'ImprimirReciboDePagoToolStripMenuItem
        '
        Me.ImprimirReciboDePagoToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.printer
        Me.ImprimirReciboDePagoToolStripMenuItem.Name = "ImprimirReciboDePagoToolStripMenuItem"
        Me.ImprimirReciboDePagoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ImprimirReciboDePagoToolStripMenuItem.Text = "Imprimir Recibo de Pago"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lClieID)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cloc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.fecha2)
        Me.GroupBox1.Controls.Add(Me.lsaldo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cclie)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.fecha1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1076, 102)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'lClieID
        '
        Me.lClieID.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lClieID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lClieID.Location = New System.Drawing.Point(114, 78)
        Me.lClieID.Name = "lClieID"
        Me.lClieID.Size = New System.Drawing.Size(166, 16)
        Me.lClieID.TabIndex = 162
        Me.lClieID.Text = "Cliente #"
        Me.lClieID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(618, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 158
        Me.Label4.Text = "Localidad"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cloc
        '
        Me.cloc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloc.FormattingEnabled = True
        Me.cloc.Location = New System.Drawing.Point(695, 49)
        Me.cloc.Name = "cloc"
        Me.cloc.Size = New System.Drawing.Size(288, 23)
        Me.cloc.TabIndex = 157
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(385, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 156
        Me.Label3.Text = "Fecha hasta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fecha2
        '
        Me.fecha2.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha2.Location = New System.Drawing.Point(484, 21)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(106, 22)
        Me.fecha2.TabIndex = 155
        '
        'lsaldo
        '
        Me.lsaldo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsaldo.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo.Location = New System.Drawing.Point(274, 76)
        Me.lsaldo.Name = "lsaldo"
        Me.lsaldo.Size = New System.Drawing.Size(316, 16)
        Me.lsaldo.TabIndex = 154
        Me.lsaldo.Text = "Saldo"
        Me.lsaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(62, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "Cliente"
        '
        'cclie
        '
        Me.cclie.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cclie.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cclie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclie.FormattingEnabled = True
        Me.cclie.Location = New System.Drawing.Point(116, 49)
        Me.cclie.Name = "cclie"
        Me.cclie.Size = New System.Drawing.Size(474, 24)
        Me.cclie.TabIndex = 149
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Fecha desde"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fecha1
        '
        Me.fecha1.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fecha1.Location = New System.Drawing.Point(116, 22)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(106, 22)
        Me.fecha1.TabIndex = 41
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(9, 589)
        Me.lcant.Name = "lcant"
        Me.lcant.Size = New System.Drawing.Size(151, 16)
        Me.lcant.TabIndex = 51
        Me.lcant.Text = "Cantidad en seleccion: 0"
        Me.lcant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ltitulo
        '
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.Location = New System.Drawing.Point(12, 34)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(1077, 19)
        Me.ltitulo.TabIndex = 114
        Me.ltitulo.Text = "RESUMEN DE CUENTA CORRIENTE DE CLIENTE"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(314, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(479, 30)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Ingrese un cliente y la fecha desde, para obtener el resumen de cuenta corriente." & _
            " Una vez generado podra exportarlo a excel, imprimirlo o abrir el cliente selecc" & _
            "ionado."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.LanteVia.My.Resources.Resources.logo_mini_scc
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(11, 34)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(149, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 166
        Me.PictureBox2.TabStop = False
        '
        'Clientes_RESUMEN_CTACTE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 610)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Clientes_RESUMEN_CTACTE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RESUMEN DE CUENTA CORRIENTE DE CLIENTE"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirDatosDelClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerEstadoDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cclie As System.Windows.Forms.ComboBox
    Friend WithEvents lsaldo As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirReciboDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cloc As System.Windows.Forms.ComboBox
    Friend WithEvents lClieID As System.Windows.Forms.Label
    Friend WithEvents menuImprimir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImprimirResumenDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirResumenDeDeudasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirResumenDeDeudasCNCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes_LIST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes_LIST))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExportar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImprimirSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirResumenDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirResumenDeCuentaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirDatosDelClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerEstadoDeCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chab = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tcanDiasUltPago = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cdeu = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.clis = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cven = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.civa = New System.Windows.Forms.ComboBox
        Me.tape = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cloc = New System.Windows.Forms.ComboBox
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
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator1, Me.menuExportar, Me.ToolStripSeparator4, Me.menuSalir, Me.ToolStripButton2, Me.ToolStripSeparator2})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1126, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.requerir
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(115, 22)
        Me.menuNuevo.Text = "Requerir Reporte"
        Me.menuNuevo.ToolTipText = "Requerir Reporte con los filtros seleccionados"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuExportar
        '
        Me.menuExportar.Image = My.Resources.Resources.excel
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
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirSaldosToolStripMenuItem, Me.ImprimirResumenDeCuentaToolStripMenuItem, Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem, Me.ImprimirResumenDeCuentaToolStripMenuItem1})
        Me.ToolStripButton2.Image = My.Resources.Resources.printer
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripButton2.Text = "Imprimir"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton2.ToolTipText = "Seleccione opcion a imprimir"
        '
        'ImprimirSaldosToolStripMenuItem
        '
        Me.ImprimirSaldosToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirSaldosToolStripMenuItem.Name = "ImprimirSaldosToolStripMenuItem"
        Me.ImprimirSaldosToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ImprimirSaldosToolStripMenuItem.Text = "Imprimir Saldos"
        '
        'ImprimirResumenDeCuentaToolStripMenuItem
        '
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Name = "ImprimirResumenDeCuentaToolStripMenuItem"
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ImprimirResumenDeCuentaToolStripMenuItem.Text = "Imprimir Resumen de Cuenta"
        '
        'ImprimirDatosDelClienteYSaldosToolStripMenuItem
        '
        Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem.Name = "ImprimirDatosDelClienteYSaldosToolStripMenuItem"
        Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ImprimirDatosDelClienteYSaldosToolStripMenuItem.Text = "Imprimir Datos del Cliente y Saldos"
        '
        'ImprimirResumenDeCuentaToolStripMenuItem1
        '
        Me.ImprimirResumenDeCuentaToolStripMenuItem1.Image = My.Resources.Resources.rubros
        Me.ImprimirResumenDeCuentaToolStripMenuItem1.Name = "ImprimirResumenDeCuentaToolStripMenuItem1"
        Me.ImprimirResumenDeCuentaToolStripMenuItem1.Size = New System.Drawing.Size(258, 22)
        Me.ImprimirResumenDeCuentaToolStripMenuItem1.Text = "Imprimir Resumen de Deudas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        Me.grilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grilla.Location = New System.Drawing.Point(12, 194)
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla.Size = New System.Drawing.Size(1102, 424)
        Me.grilla.TabIndex = 16
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirDatosDelClienteToolStripMenuItem, Me.VerEstadoDeCuentaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 48)
        '
        'AbrirDatosDelClienteToolStripMenuItem
        '
        Me.AbrirDatosDelClienteToolStripMenuItem.Image = My.Resources.Resources.clientes
        Me.AbrirDatosDelClienteToolStripMenuItem.Name = "AbrirDatosDelClienteToolStripMenuItem"
        Me.AbrirDatosDelClienteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AbrirDatosDelClienteToolStripMenuItem.Text = "Abrir Datos del Cliente"
        '
        'VerEstadoDeCuentaToolStripMenuItem
        '
        Me.VerEstadoDeCuentaToolStripMenuItem.Image = My.Resources.Resources.Account
        Me.VerEstadoDeCuentaToolStripMenuItem.Name = "VerEstadoDeCuentaToolStripMenuItem"
        Me.VerEstadoDeCuentaToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.VerEstadoDeCuentaToolStripMenuItem.Text = "Ver Estado de Cuenta"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chab)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.tcanDiasUltPago)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cdeu)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.clis)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cven)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.civa)
        Me.GroupBox1.Controls.Add(Me.tape)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cloc)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1102, 102)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'chab
        '
        Me.chab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chab.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chab.FormattingEnabled = True
        Me.chab.Items.AddRange(New Object() {"TODOS", "BLOQUEADAS", "NO BLOQUEADAS"})
        Me.chab.Location = New System.Drawing.Point(762, 27)
        Me.chab.Name = "chab"
        Me.chab.Size = New System.Drawing.Size(146, 23)
        Me.chab.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(661, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 18)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "CtaCte:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcanDiasUltPago
        '
        Me.tcanDiasUltPago.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcanDiasUltPago.Location = New System.Drawing.Point(1023, 29)
        Me.tcanDiasUltPago.Name = "tcanDiasUltPago"
        Me.tcanDiasUltPago.Size = New System.Drawing.Size(64, 22)
        Me.tcanDiasUltPago.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(919, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Cant. Dias Ult Pago:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cdeu
        '
        Me.cdeu.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cdeu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdeu.Location = New System.Drawing.Point(947, 59)
        Me.cdeu.Name = "cdeu"
        Me.cdeu.Size = New System.Drawing.Size(90, 20)
        Me.cdeu.TabIndex = 40
        Me.cdeu.TabStop = False
        Me.cdeu.Text = "Con deuda"
        Me.cdeu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cdeu.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(648, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 16)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Lista de Precio"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'clis
        '
        Me.clis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.clis.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clis.FormattingEnabled = True
        Me.clis.Location = New System.Drawing.Point(762, 58)
        Me.clis.Name = "clis"
        Me.clis.Size = New System.Drawing.Size(146, 23)
        Me.clis.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(314, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Vendedor"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cven
        '
        Me.cven.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cven.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cven.FormattingEnabled = True
        Me.cven.Location = New System.Drawing.Point(414, 58)
        Me.cven.Name = "cven"
        Me.cven.Size = New System.Drawing.Size(220, 23)
        Me.cven.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(314, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Categoria. IVA"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'civa
        '
        Me.civa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.civa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.civa.FormattingEnabled = True
        Me.civa.Location = New System.Drawing.Point(414, 28)
        Me.civa.Name = "civa"
        Me.civa.Size = New System.Drawing.Size(220, 23)
        Me.civa.TabIndex = 34
        '
        'tape
        '
        Me.tape.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tape.Location = New System.Drawing.Point(126, 29)
        Me.tape.Name = "tape"
        Me.tape.Size = New System.Drawing.Size(178, 22)
        Me.tape.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Nombre y Apellido"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Localidad"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cloc
        '
        Me.cloc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloc.FormattingEnabled = True
        Me.cloc.Location = New System.Drawing.Point(126, 57)
        Me.cloc.Name = "cloc"
        Me.cloc.Size = New System.Drawing.Size(178, 23)
        Me.cloc.TabIndex = 27
        '
        'lcant
        '
        Me.lcant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lcant.AutoSize = True
        Me.lcant.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcant.Location = New System.Drawing.Point(9, 623)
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
        Me.ltitulo.Size = New System.Drawing.Size(1080, 19)
        Me.ltitulo.TabIndex = 114
        Me.ltitulo.Text = "INFORME DE CLIENTES CON CUENTA CORREINTE"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(312, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(479, 27)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "Indique los filtros a Aplicar para obtener el listado de clientes . Una vez gener" & _
            "ado podra exportarlo a excel o abrir los datos del Cliente, ver estado de Cuent" & _
            "a"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.logo_mini_scc
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(13, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(149, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 165
        Me.PictureBox2.TabStop = False
        '
        'Clientes_LIST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1126, 644)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lcant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grilla)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ltitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Clientes_LIST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LISTADO DE CLIENTES"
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
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cloc As System.Windows.Forms.ComboBox
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents tape As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents clis As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cven As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents civa As System.Windows.Forms.ComboBox
    Friend WithEvents cdeu As System.Windows.Forms.CheckBox
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirDatosDelClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerEstadoDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcanDiasUltPago As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImprimirSaldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirResumenDeCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirDatosDelClienteYSaldosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chab As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ImprimirResumenDeCuentaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class

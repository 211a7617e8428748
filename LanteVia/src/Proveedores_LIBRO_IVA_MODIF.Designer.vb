<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedores_LIBRO_IVA_MODIF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Proveedores_LIBRO_IVA_MODIF))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.botonGUARDAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lcaja = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ttot = New LanteVia.NumericTextBox()
        Me.tgrav = New LanteVia.NumericTextBox()
        Me.tperiibb = New LanteVia.NumericTextBox()
        Me.tperiva = New LanteVia.NumericTextBox()
        Me.tneto27 = New LanteVia.NumericTextBox()
        Me.tiva27 = New LanteVia.NumericTextBox()
        Me.tneto10 = New LanteVia.NumericTextBox()
        Me.tiva10 = New LanteVia.NumericTextBox()
        Me.tneto21 = New LanteVia.NumericTextBox()
        Me.tiva21 = New LanteVia.NumericTextBox()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tfac = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tfec = New System.Windows.Forms.DateTimePicker()
        Me.timpInt = New LanteVia.NumericTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tfec_per = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.botonGUARDAR, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(583, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'botonGUARDAR
        '
        Me.botonGUARDAR.Image = Global.LanteVia.My.Resources.Resources.disk_blue
        Me.botonGUARDAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.botonGUARDAR.Name = "botonGUARDAR"
        Me.botonGUARDAR.Size = New System.Drawing.Size(69, 22)
        Me.botonGUARDAR.Text = "Guardar"
        Me.botonGUARDAR.ToolTipText = "Importar el archivo seleccionado"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'lcaja
        '
        Me.lcaja.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcaja.Location = New System.Drawing.Point(200, 315)
        Me.lcaja.Name = "lcaja"
        Me.lcaja.Size = New System.Drawing.Size(371, 23)
        Me.lcaja.TabIndex = 16
        Me.lcaja.Text = "Ingrese los valores correspondientes para guardar en el sistema. El total factura " & _
            "NO afecta la cuenta corriente del proveedor"
        Me.lcaja.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(300, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 19)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "Neto 21%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(131, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 16)
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "IVA 21%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(300, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 19)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Neto 10%"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(131, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "IVA 10%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(300, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 19)
        Me.Label3.TabIndex = 109
        Me.Label3.Text = "Neto 27%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(131, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "IVA 27%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(288, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 19)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Per IIBB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(131, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 16)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Per IVA"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(107, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 16)
        Me.Label7.TabIndex = 115
        Me.Label7.Text = "No Gravado"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(274, 271)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 16)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "Total Factura $"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttot
        '
        Me.ttot.AllowSpace = False
        Me.ttot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ttot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttot.ForeColor = System.Drawing.Color.Black
        Me.ttot.Location = New System.Drawing.Point(378, 268)
        Me.ttot.Name = "ttot"
        Me.ttot.Size = New System.Drawing.Size(71, 22)
        Me.ttot.TabIndex = 10
        Me.ttot.Text = "0"
        Me.ttot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tgrav
        '
        Me.tgrav.AllowSpace = False
        Me.tgrav.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tgrav.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tgrav.ForeColor = System.Drawing.Color.Black
        Me.tgrav.Location = New System.Drawing.Point(197, 241)
        Me.tgrav.Name = "tgrav"
        Me.tgrav.Size = New System.Drawing.Size(71, 22)
        Me.tgrav.TabIndex = 8
        Me.tgrav.Text = "0"
        Me.tgrav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tperiibb
        '
        Me.tperiibb.AllowSpace = False
        Me.tperiibb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tperiibb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tperiibb.ForeColor = System.Drawing.Color.Black
        Me.tperiibb.Location = New System.Drawing.Point(378, 213)
        Me.tperiibb.Name = "tperiibb"
        Me.tperiibb.Size = New System.Drawing.Size(71, 22)
        Me.tperiibb.TabIndex = 7
        Me.tperiibb.Text = "0"
        Me.tperiibb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tperiva
        '
        Me.tperiva.AllowSpace = False
        Me.tperiva.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tperiva.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tperiva.ForeColor = System.Drawing.Color.Black
        Me.tperiva.Location = New System.Drawing.Point(197, 213)
        Me.tperiva.Name = "tperiva"
        Me.tperiva.Size = New System.Drawing.Size(71, 22)
        Me.tperiva.TabIndex = 6
        Me.tperiva.Text = "0"
        Me.tperiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tneto27
        '
        Me.tneto27.AllowSpace = False
        Me.tneto27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tneto27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tneto27.ForeColor = System.Drawing.Color.Black
        Me.tneto27.Location = New System.Drawing.Point(378, 185)
        Me.tneto27.Name = "tneto27"
        Me.tneto27.Size = New System.Drawing.Size(71, 22)
        Me.tneto27.TabIndex = 5
        Me.tneto27.Text = "0"
        Me.tneto27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tiva27
        '
        Me.tiva27.AllowSpace = False
        Me.tiva27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tiva27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tiva27.ForeColor = System.Drawing.Color.Black
        Me.tiva27.Location = New System.Drawing.Point(197, 185)
        Me.tiva27.Name = "tiva27"
        Me.tiva27.Size = New System.Drawing.Size(71, 22)
        Me.tiva27.TabIndex = 4
        Me.tiva27.Text = "0"
        Me.tiva27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tneto10
        '
        Me.tneto10.AllowSpace = False
        Me.tneto10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tneto10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tneto10.ForeColor = System.Drawing.Color.Black
        Me.tneto10.Location = New System.Drawing.Point(378, 157)
        Me.tneto10.Name = "tneto10"
        Me.tneto10.Size = New System.Drawing.Size(71, 22)
        Me.tneto10.TabIndex = 3
        Me.tneto10.Text = "0"
        Me.tneto10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tiva10
        '
        Me.tiva10.AllowSpace = False
        Me.tiva10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tiva10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tiva10.ForeColor = System.Drawing.Color.Black
        Me.tiva10.Location = New System.Drawing.Point(197, 157)
        Me.tiva10.Name = "tiva10"
        Me.tiva10.Size = New System.Drawing.Size(71, 22)
        Me.tiva10.TabIndex = 2
        Me.tiva10.Text = "0"
        Me.tiva10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tneto21
        '
        Me.tneto21.AllowSpace = False
        Me.tneto21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tneto21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tneto21.ForeColor = System.Drawing.Color.Black
        Me.tneto21.Location = New System.Drawing.Point(378, 129)
        Me.tneto21.Name = "tneto21"
        Me.tneto21.Size = New System.Drawing.Size(71, 22)
        Me.tneto21.TabIndex = 1
        Me.tneto21.Text = "0"
        Me.tneto21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tiva21
        '
        Me.tiva21.AllowSpace = False
        Me.tiva21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tiva21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tiva21.ForeColor = System.Drawing.Color.Black
        Me.tiva21.Location = New System.Drawing.Point(197, 129)
        Me.tiva21.Name = "tiva21"
        Me.tiva21.Size = New System.Drawing.Size(71, 22)
        Me.tiva21.TabIndex = 0
        Me.tiva21.Text = "0"
        Me.tiva21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctipo
        '
        Me.ctipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctipo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctipo.FormattingEnabled = True
        Me.ctipo.Location = New System.Drawing.Point(397, 70)
        Me.ctipo.Name = "ctipo"
        Me.ctipo.Size = New System.Drawing.Size(52, 24)
        Me.ctipo.TabIndex = 119
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(74, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 16)
        Me.Label9.TabIndex = 122
        Me.Label9.Text = "Factura Nro"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfac
        '
        Me.tfac.BackColor = System.Drawing.Color.White
        Me.tfac.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfac.Location = New System.Drawing.Point(197, 70)
        Me.tfac.Name = "tfac"
        Me.tfac.Size = New System.Drawing.Size(194, 22)
        Me.tfac.TabIndex = 118
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(126, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 16)
        Me.Label12.TabIndex = 121
        Me.Label12.Text = "Proveedor"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cprov
        '
        Me.cprov.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cprov.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cprov.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cprov.FormattingEnabled = True
        Me.cprov.Location = New System.Drawing.Point(197, 98)
        Me.cprov.Name = "cprov"
        Me.cprov.Size = New System.Drawing.Size(287, 24)
        Me.cprov.TabIndex = 120
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(74, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 16)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = "Fecha de Compra"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec
        '
        Me.tfec.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.CustomFormat = "dd/mm/yyyy"
        Me.tfec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec.Location = New System.Drawing.Point(197, 42)
        Me.tfec.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.tfec.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.tfec.Name = "tfec"
        Me.tfec.Size = New System.Drawing.Size(96, 22)
        Me.tfec.TabIndex = 123
        '
        'timpInt
        '
        Me.timpInt.AllowSpace = False
        Me.timpInt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timpInt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timpInt.ForeColor = System.Drawing.Color.Black
        Me.timpInt.Location = New System.Drawing.Point(378, 241)
        Me.timpInt.Name = "timpInt"
        Me.timpInt.Size = New System.Drawing.Size(71, 22)
        Me.timpInt.TabIndex = 9
        Me.timpInt.Text = "0"
        Me.timpInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(288, 244)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 16)
        Me.Label14.TabIndex = 126
        Me.Label14.Text = "Imp Int."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(302, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 16)
        Me.Label15.TabIndex = 128
        Me.Label15.Text = "Fecha Periodo"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec_per
        '
        Me.tfec_per.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_per.CustomFormat = "dd/mm/yyyy"
        Me.tfec_per.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_per.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec_per.Location = New System.Drawing.Point(409, 40)
        Me.tfec_per.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.tfec_per.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.tfec_per.Name = "tfec_per"
        Me.tfec_per.Size = New System.Drawing.Size(96, 22)
        Me.tfec_per.TabIndex = 127
        '
        'Proveedores_LIBRO_IVA_MODIF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 347)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tfec_per)
        Me.Controls.Add(Me.timpInt)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tfec)
        Me.Controls.Add(Me.ctipo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tfac)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cprov)
        Me.Controls.Add(Me.ttot)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tgrav)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tperiibb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tperiva)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tneto27)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tiva27)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tneto10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tiva10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tneto21)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tiva21)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lcaja)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Proveedores_LIBRO_IVA_MODIF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MODIFICACION DE DATOS DE COMPRAS"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lcaja As System.Windows.Forms.Label
    Friend WithEvents tneto21 As LanteVia.NumericTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tiva21 As LanteVia.NumericTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tneto10 As LanteVia.NumericTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tiva10 As LanteVia.NumericTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tneto27 As LanteVia.NumericTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tiva27 As LanteVia.NumericTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tperiibb As LanteVia.NumericTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tperiva As LanteVia.NumericTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tgrav As LanteVia.NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ttot As LanteVia.NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tfac As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents botonGUARDAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tfec As System.Windows.Forms.DateTimePicker
    Friend WithEvents timpInt As LanteVia.NumericTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tfec_per As System.Windows.Forms.DateTimePicker
End Class

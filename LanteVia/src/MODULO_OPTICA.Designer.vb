<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MODULO_OPTICA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MODULO_OPTICA))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuNueva = New System.Windows.Forms.ToolStripButton()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminarReceta = New System.Windows.Forms.ToolStripButton()
        Me.tobs = New System.Windows.Forms.TextBox()
        Me.tle_od_esf = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.pImagenTipo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tle_od_cil = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tle_od_en = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tle_od_dnp = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tle_oi_dnp = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tle_oi_en = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tle_oi_cil = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tle_oi_esf = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tle_cristal = New System.Windows.Forms.TextBox()
        Me.tce_cristal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tce_oi_dnp = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tce_oi_en = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tce_oi_cil = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tce_oi_esf = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tce_od_dnp = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tce_od_en = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tce_od_cil = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tce_od_esf = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ttotal = New System.Windows.Forms.TextBox()
        Me.ImprimirRemito_con_precios = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuPDF_SIN_IMG = New System.Windows.Forms.ToolStripMenuItem()
        Me.tle_cristal_pre = New System.Windows.Forms.TextBox()
        Me.tce_cristal_pre = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tle_armazon_pre = New System.Windows.Forms.TextBox()
        Me.tle_armazon = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tce_armazon_pre = New System.Windows.Forms.TextBox()
        Me.tce_armazon = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tdoc_receta = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.tfec_receta = New System.Windows.Forms.DateTimePicker()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tosocial = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.tseña = New System.Windows.Forms.TextBox()
        Me.tclie_mail = New System.Windows.Forms.TextBox()
        Me.tclie_nom = New System.Windows.Forms.TextBox()
        Me.tclie_dni = New System.Windows.Forms.TextBox()
        Me.tclie_tel = New System.Windows.Forms.TextBox()
        Me.opcionIMPRIMIR = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(325, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(587, 36)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Ingrese todos los datos correspondientes al la receta del cliente y luego presion" & _
            "e el boton SALIR para que los datos queden Guardados."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.menuNueva, Me.menuSalir, Me.ToolStripSeparator2, Me.menuEliminarReceta})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(933, 25)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuNueva
        '
        Me.menuNueva.Image = My.Resources.Resources.nuevo
        Me.menuNueva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNueva.Name = "menuNueva"
        Me.menuNueva.Size = New System.Drawing.Size(61, 22)
        Me.menuNueva.Text = "Nueva"
        Me.menuNueva.ToolTipText = "Eliminar Item en Seleccion"
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.disk_blue
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(103, 22)
        Me.menuSalir.Text = "Guardar y Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuEliminarReceta
        '
        Me.menuEliminarReceta.Image = My.Resources.Resources.delete2
        Me.menuEliminarReceta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEliminarReceta.Name = "menuEliminarReceta"
        Me.menuEliminarReceta.Size = New System.Drawing.Size(108, 22)
        Me.menuEliminarReceta.Text = "Eliminar Receta"
        Me.menuEliminarReceta.ToolTipText = "Eliminar Receta del Pedido"
        '
        'tobs
        '
        Me.tobs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tobs.Location = New System.Drawing.Point(271, 546)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.Size = New System.Drawing.Size(448, 80)
        Me.tobs.TabIndex = 43
        '
        'tle_od_esf
        '
        Me.tle_od_esf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_od_esf.Location = New System.Drawing.Point(271, 217)
        Me.tle_od_esf.Name = "tle_od_esf"
        Me.tle_od_esf.Size = New System.Drawing.Size(116, 22)
        Me.tle_od_esf.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FloralWhite
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(38, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 110)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "LEJOS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(933, 645)
        Me.ShapeContainer1.TabIndex = 86
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 11
        Me.LineShape3.X2 = 911
        Me.LineShape3.Y1 = 476
        Me.LineShape3.Y2 = 476
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 11
        Me.LineShape2.X2 = 911
        Me.LineShape2.Y1 = 337
        Me.LineShape2.Y2 = 337
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 15
        Me.LineShape1.X2 = 915
        Me.LineShape1.Y1 = 181
        Me.LineShape1.Y2 = 181
        '
        'pImagenTipo
        '
        Me.pImagenTipo.Image = My.Resources.Resources.logoYour
        Me.pImagenTipo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pImagenTipo.Location = New System.Drawing.Point(24, 44)
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.Size = New System.Drawing.Size(159, 111)
        Me.pImagenTipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pImagenTipo.TabIndex = 145
        Me.pImagenTipo.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(209, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "Cliente"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(209, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 16)
        Me.Label7.TabIndex = 148
        Me.Label7.Text = "DNI Cliente"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(475, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Telefono"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(209, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 16)
        Me.Label11.TabIndex = 152
        Me.Label11.Text = "Mail del Cliente"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(163, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "OD:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(217, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 156
        Me.Label13.Text = "Esf:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(393, 220)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 158
        Me.Label14.Text = "Cil:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_od_cil
        '
        Me.tle_od_cil.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_od_cil.Location = New System.Drawing.Point(439, 217)
        Me.tle_od_cil.Name = "tle_od_cil"
        Me.tle_od_cil.Size = New System.Drawing.Size(116, 22)
        Me.tle_od_cil.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(563, 220)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 16)
        Me.Label15.TabIndex = 160
        Me.Label15.Text = "En:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_od_en
        '
        Me.tle_od_en.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_od_en.Location = New System.Drawing.Point(603, 217)
        Me.tle_od_en.Name = "tle_od_en"
        Me.tle_od_en.Size = New System.Drawing.Size(116, 22)
        Me.tle_od_en.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(739, 220)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 162
        Me.Label16.Text = "DNP:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_od_dnp
        '
        Me.tle_od_dnp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_od_dnp.Location = New System.Drawing.Point(785, 217)
        Me.tle_od_dnp.Name = "tle_od_dnp"
        Me.tle_od_dnp.Size = New System.Drawing.Size(116, 22)
        Me.tle_od_dnp.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(739, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 16)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "DNP:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_oi_dnp
        '
        Me.tle_oi_dnp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_oi_dnp.Location = New System.Drawing.Point(785, 245)
        Me.tle_oi_dnp.Name = "tle_oi_dnp"
        Me.tle_oi_dnp.Size = New System.Drawing.Size(116, 22)
        Me.tle_oi_dnp.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(563, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 16)
        Me.Label18.TabIndex = 169
        Me.Label18.Text = "En:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_oi_en
        '
        Me.tle_oi_en.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_oi_en.Location = New System.Drawing.Point(603, 245)
        Me.tle_oi_en.Name = "tle_oi_en"
        Me.tle_oi_en.Size = New System.Drawing.Size(116, 22)
        Me.tle_oi_en.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(393, 248)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 16)
        Me.Label19.TabIndex = 167
        Me.Label19.Text = "Cil:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_oi_cil
        '
        Me.tle_oi_cil.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_oi_cil.Location = New System.Drawing.Point(439, 245)
        Me.tle_oi_cil.Name = "tle_oi_cil"
        Me.tle_oi_cil.Size = New System.Drawing.Size(116, 22)
        Me.tle_oi_cil.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(217, 248)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 16)
        Me.Label20.TabIndex = 165
        Me.Label20.Text = "Esf:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(163, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 16)
        Me.Label21.TabIndex = 164
        Me.Label21.Text = "OI:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_oi_esf
        '
        Me.tle_oi_esf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_oi_esf.Location = New System.Drawing.Point(271, 245)
        Me.tle_oi_esf.Name = "tle_oi_esf"
        Me.tle_oi_esf.Size = New System.Drawing.Size(116, 22)
        Me.tle_oi_esf.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(149, 277)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(118, 16)
        Me.Label22.TabIndex = 172
        Me.Label22.Text = "Tipo de Cristal:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_cristal
        '
        Me.tle_cristal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_cristal.Location = New System.Drawing.Point(271, 274)
        Me.tle_cristal.Name = "tle_cristal"
        Me.tle_cristal.Size = New System.Drawing.Size(448, 22)
        Me.tle_cristal.TabIndex = 8
        '
        'tce_cristal
        '
        Me.tce_cristal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_cristal.Location = New System.Drawing.Point(271, 415)
        Me.tce_cristal.Name = "tce_cristal"
        Me.tce_cristal.Size = New System.Drawing.Size(448, 22)
        Me.tce_cristal.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(149, 418)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 16)
        Me.Label12.TabIndex = 193
        Me.Label12.Text = "Tipo de Cristal:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(740, 389)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 16)
        Me.Label23.TabIndex = 192
        Me.Label23.Text = "DNP:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_oi_dnp
        '
        Me.tce_oi_dnp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_oi_dnp.Location = New System.Drawing.Point(785, 386)
        Me.tce_oi_dnp.Name = "tce_oi_dnp"
        Me.tce_oi_dnp.Size = New System.Drawing.Size(116, 22)
        Me.tce_oi_dnp.TabIndex = 27
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(563, 389)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 16)
        Me.Label24.TabIndex = 190
        Me.Label24.Text = "En:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_oi_en
        '
        Me.tce_oi_en.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_oi_en.Location = New System.Drawing.Point(603, 386)
        Me.tce_oi_en.Name = "tce_oi_en"
        Me.tce_oi_en.Size = New System.Drawing.Size(116, 22)
        Me.tce_oi_en.TabIndex = 26
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(393, 389)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 16)
        Me.Label25.TabIndex = 188
        Me.Label25.Text = "Cil:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_oi_cil
        '
        Me.tce_oi_cil.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_oi_cil.Location = New System.Drawing.Point(439, 386)
        Me.tce_oi_cil.Name = "tce_oi_cil"
        Me.tce_oi_cil.Size = New System.Drawing.Size(116, 22)
        Me.tce_oi_cil.TabIndex = 25
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(217, 389)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 16)
        Me.Label26.TabIndex = 186
        Me.Label26.Text = "Esf:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(163, 389)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 16)
        Me.Label27.TabIndex = 185
        Me.Label27.Text = "OI:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_oi_esf
        '
        Me.tce_oi_esf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_oi_esf.Location = New System.Drawing.Point(271, 386)
        Me.tce_oi_esf.Name = "tce_oi_esf"
        Me.tce_oi_esf.Size = New System.Drawing.Size(116, 22)
        Me.tce_oi_esf.TabIndex = 24
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(740, 361)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 16)
        Me.Label28.TabIndex = 183
        Me.Label28.Text = "DNP:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_od_dnp
        '
        Me.tce_od_dnp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_od_dnp.Location = New System.Drawing.Point(785, 358)
        Me.tce_od_dnp.Name = "tce_od_dnp"
        Me.tce_od_dnp.Size = New System.Drawing.Size(116, 22)
        Me.tce_od_dnp.TabIndex = 23
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(563, 361)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 16)
        Me.Label29.TabIndex = 181
        Me.Label29.Text = "En:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_od_en
        '
        Me.tce_od_en.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_od_en.Location = New System.Drawing.Point(603, 358)
        Me.tce_od_en.Name = "tce_od_en"
        Me.tce_od_en.Size = New System.Drawing.Size(116, 22)
        Me.tce_od_en.TabIndex = 22
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(393, 361)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 16)
        Me.Label30.TabIndex = 179
        Me.Label30.Text = "Cil:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_od_cil
        '
        Me.tce_od_cil.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_od_cil.Location = New System.Drawing.Point(439, 358)
        Me.tce_od_cil.Name = "tce_od_cil"
        Me.tce_od_cil.Size = New System.Drawing.Size(116, 22)
        Me.tce_od_cil.TabIndex = 21
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(217, 361)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 16)
        Me.Label31.TabIndex = 177
        Me.Label31.Text = "Esf:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(163, 361)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(48, 16)
        Me.Label32.TabIndex = 176
        Me.Label32.Text = "OD:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_od_esf
        '
        Me.tce_od_esf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_od_esf.Location = New System.Drawing.Point(271, 358)
        Me.tce_od_esf.Name = "tce_od_esf"
        Me.tce_od_esf.Size = New System.Drawing.Size(116, 22)
        Me.tce_od_esf.TabIndex = 20
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(147, 546)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(118, 16)
        Me.Label34.TabIndex = 195
        Me.Label34.Text = "Observaciones"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(725, 596)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 16)
        Me.Label35.TabIndex = 197
        Me.Label35.Text = "Total $"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttotal
        '
        Me.ttotal.BackColor = System.Drawing.Color.LavenderBlush
        Me.ttotal.Enabled = False
        Me.ttotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttotal.Location = New System.Drawing.Point(785, 593)
        Me.ttotal.Name = "ttotal"
        Me.ttotal.Size = New System.Drawing.Size(116, 25)
        Me.ttotal.TabIndex = 45
        Me.ttotal.Text = "0"
        Me.ttotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ImprimirRemito_con_precios
        '
        Me.ImprimirRemito_con_precios.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirRemito_con_precios.Name = "ImprimirRemito_con_precios"
        Me.ImprimirRemito_con_precios.Size = New System.Drawing.Size(220, 22)
        Me.ImprimirRemito_con_precios.Text = "Imprimir Remito de Entrega"
        '
        'SubMenuPDF_SIN_IMG
        '
        Me.SubMenuPDF_SIN_IMG.Name = "SubMenuPDF_SIN_IMG"
        Me.SubMenuPDF_SIN_IMG.Size = New System.Drawing.Size(195, 22)
        Me.SubMenuPDF_SIN_IMG.Text = "Remito de Entrega PDF"
        '
        'tle_cristal_pre
        '
        Me.tle_cristal_pre.BackColor = System.Drawing.Color.LavenderBlush
        Me.tle_cristal_pre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_cristal_pre.Location = New System.Drawing.Point(785, 273)
        Me.tle_cristal_pre.Name = "tle_cristal_pre"
        Me.tle_cristal_pre.Size = New System.Drawing.Size(116, 22)
        Me.tle_cristal_pre.TabIndex = 9
        Me.tle_cristal_pre.Text = "0"
        Me.tle_cristal_pre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tce_cristal_pre
        '
        Me.tce_cristal_pre.BackColor = System.Drawing.Color.LavenderBlush
        Me.tce_cristal_pre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_cristal_pre.Location = New System.Drawing.Point(785, 414)
        Me.tce_cristal_pre.Name = "tce_cristal_pre"
        Me.tce_cristal_pre.Size = New System.Drawing.Size(116, 22)
        Me.tce_cristal_pre.TabIndex = 29
        Me.tce_cristal_pre.Text = "0"
        Me.tce_cristal_pre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(739, 276)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 16)
        Me.Label36.TabIndex = 201
        Me.Label36.Text = "$ "
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(740, 418)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 16)
        Me.Label37.TabIndex = 202
        Me.Label37.Text = "$ "
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(739, 304)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 16)
        Me.Label38.TabIndex = 206
        Me.Label38.Text = "$ "
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle_armazon_pre
        '
        Me.tle_armazon_pre.BackColor = System.Drawing.Color.LavenderBlush
        Me.tle_armazon_pre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_armazon_pre.Location = New System.Drawing.Point(785, 301)
        Me.tle_armazon_pre.Name = "tle_armazon_pre"
        Me.tle_armazon_pre.Size = New System.Drawing.Size(116, 22)
        Me.tle_armazon_pre.TabIndex = 11
        Me.tle_armazon_pre.Text = "0"
        Me.tle_armazon_pre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tle_armazon
        '
        Me.tle_armazon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tle_armazon.Location = New System.Drawing.Point(271, 302)
        Me.tle_armazon.Name = "tle_armazon"
        Me.tle_armazon.Size = New System.Drawing.Size(448, 22)
        Me.tle_armazon.TabIndex = 10
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(149, 305)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(118, 16)
        Me.Label39.TabIndex = 203
        Me.Label39.Text = "Armazon:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(739, 445)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 16)
        Me.Label33.TabIndex = 210
        Me.Label33.Text = "$ "
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tce_armazon_pre
        '
        Me.tce_armazon_pre.BackColor = System.Drawing.Color.LavenderBlush
        Me.tce_armazon_pre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_armazon_pre.Location = New System.Drawing.Point(785, 442)
        Me.tce_armazon_pre.Name = "tce_armazon_pre"
        Me.tce_armazon_pre.Size = New System.Drawing.Size(116, 22)
        Me.tce_armazon_pre.TabIndex = 31
        Me.tce_armazon_pre.Text = "0"
        Me.tce_armazon_pre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tce_armazon
        '
        Me.tce_armazon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tce_armazon.Location = New System.Drawing.Point(271, 443)
        Me.tce_armazon.Name = "tce_armazon"
        Me.tce_armazon.Size = New System.Drawing.Size(448, 22)
        Me.tce_armazon.TabIndex = 30
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(149, 446)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(118, 16)
        Me.Label40.TabIndex = 207
        Me.Label40.Text = "Armazon:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdoc_receta
        '
        Me.tdoc_receta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdoc_receta.Location = New System.Drawing.Point(271, 489)
        Me.tdoc_receta.Name = "tdoc_receta"
        Me.tdoc_receta.Size = New System.Drawing.Size(448, 22)
        Me.tdoc_receta.TabIndex = 40
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(149, 492)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(118, 16)
        Me.Label41.TabIndex = 211
        Me.Label41.Text = "Receta Dr."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfec_receta
        '
        Me.tfec_receta.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_receta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_receta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec_receta.Location = New System.Drawing.Point(271, 517)
        Me.tfec_receta.Name = "tfec_receta"
        Me.tfec_receta.Size = New System.Drawing.Size(106, 22)
        Me.tfec_receta.TabIndex = 41
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(149, 519)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(118, 16)
        Me.Label42.TabIndex = 214
        Me.Label42.Text = "Fecha Receta:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(383, 519)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 16)
        Me.Label43.TabIndex = 215
        Me.Label43.Text = "Obra Social"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tosocial
        '
        Me.tosocial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tosocial.Location = New System.Drawing.Point(489, 516)
        Me.tosocial.Name = "tosocial"
        Me.tosocial.Size = New System.Drawing.Size(230, 22)
        Me.tosocial.TabIndex = 42
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FloralWhite
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(38, 354)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(107, 110)
        Me.Label44.TabIndex = 217
        Me.Label44.Text = "CERCA"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(732, 567)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 16)
        Me.Label45.TabIndex = 219
        Me.Label45.Text = "Seña $"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tseña
        '
        Me.tseña.BackColor = System.Drawing.Color.LavenderBlush
        Me.tseña.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tseña.Location = New System.Drawing.Point(785, 563)
        Me.tseña.Name = "tseña"
        Me.tseña.Size = New System.Drawing.Size(116, 22)
        Me.tseña.TabIndex = 44
        Me.tseña.Text = "0"
        Me.tseña.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tclie_mail
        '
        Me.tclie_mail.BackColor = System.Drawing.SystemColors.Info
        Me.tclie_mail.Enabled = False
        Me.tclie_mail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie_mail.Location = New System.Drawing.Point(328, 150)
        Me.tclie_mail.Name = "tclie_mail"
        Me.tclie_mail.Size = New System.Drawing.Size(418, 22)
        Me.tclie_mail.TabIndex = 3
        Me.tclie_mail.TabStop = False
        '
        'tclie_nom
        '
        Me.tclie_nom.BackColor = System.Drawing.SystemColors.Info
        Me.tclie_nom.Enabled = False
        Me.tclie_nom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie_nom.Location = New System.Drawing.Point(328, 92)
        Me.tclie_nom.Name = "tclie_nom"
        Me.tclie_nom.Size = New System.Drawing.Size(418, 22)
        Me.tclie_nom.TabIndex = 0
        Me.tclie_nom.TabStop = False
        '
        'tclie_dni
        '
        Me.tclie_dni.BackColor = System.Drawing.SystemColors.Info
        Me.tclie_dni.Enabled = False
        Me.tclie_dni.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie_dni.Location = New System.Drawing.Point(328, 120)
        Me.tclie_dni.Name = "tclie_dni"
        Me.tclie_dni.Size = New System.Drawing.Size(155, 22)
        Me.tclie_dni.TabIndex = 1
        Me.tclie_dni.TabStop = False
        '
        'tclie_tel
        '
        Me.tclie_tel.BackColor = System.Drawing.SystemColors.Info
        Me.tclie_tel.Enabled = False
        Me.tclie_tel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie_tel.Location = New System.Drawing.Point(548, 120)
        Me.tclie_tel.Name = "tclie_tel"
        Me.tclie_tel.Size = New System.Drawing.Size(198, 22)
        Me.tclie_tel.TabIndex = 2
        Me.tclie_tel.TabStop = False
        '
        'opcionIMPRIMIR
        '
        Me.opcionIMPRIMIR.AutoSize = True
        Me.opcionIMPRIMIR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opcionIMPRIMIR.Checked = True
        Me.opcionIMPRIMIR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.opcionIMPRIMIR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionIMPRIMIR.Location = New System.Drawing.Point(768, 153)
        Me.opcionIMPRIMIR.Name = "opcionIMPRIMIR"
        Me.opcionIMPRIMIR.Size = New System.Drawing.Size(133, 19)
        Me.opcionIMPRIMIR.TabIndex = 238
        Me.opcionIMPRIMIR.Text = "Imprimir al Guardar"
        Me.opcionIMPRIMIR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opcionIMPRIMIR.UseVisualStyleBackColor = True
        '
        'MODULO_OPTICA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 645)
        Me.Controls.Add(Me.opcionIMPRIMIR)
        Me.Controls.Add(Me.tclie_tel)
        Me.Controls.Add(Me.tclie_dni)
        Me.Controls.Add(Me.tclie_nom)
        Me.Controls.Add(Me.tclie_mail)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.tseña)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.tosocial)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.tfec_receta)
        Me.Controls.Add(Me.tdoc_receta)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.tce_armazon_pre)
        Me.Controls.Add(Me.tce_armazon)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.tle_armazon_pre)
        Me.Controls.Add(Me.tle_armazon)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.tce_cristal_pre)
        Me.Controls.Add(Me.tle_cristal_pre)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.ttotal)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.tce_cristal)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.tce_oi_dnp)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.tce_oi_en)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.tce_oi_cil)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.tce_oi_esf)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.tce_od_dnp)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tce_od_en)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.tce_od_cil)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.tce_od_esf)
        Me.Controls.Add(Me.tle_cristal)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tle_oi_dnp)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.tle_oi_en)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.tle_oi_cil)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.tle_oi_esf)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tle_od_dnp)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tle_od_en)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tle_od_cil)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pImagenTipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tle_od_esf)
        Me.Controls.Add(Me.tobs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MODULO_OPTICA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MODULO DE OPTICA"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents tle_od_esf As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents pImagenTipo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tle_od_cil As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tle_od_en As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tle_od_dnp As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tle_oi_dnp As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tle_oi_en As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tle_oi_cil As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tle_oi_esf As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tle_cristal As System.Windows.Forms.TextBox
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents tce_cristal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tce_oi_dnp As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tce_oi_en As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tce_oi_cil As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tce_oi_esf As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tce_od_dnp As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tce_od_en As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tce_od_cil As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tce_od_esf As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ttotal As System.Windows.Forms.TextBox
    Friend WithEvents ImprimirRemito_con_precios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuPDF_SIN_IMG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tle_cristal_pre As System.Windows.Forms.TextBox
    Friend WithEvents tce_cristal_pre As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents tle_armazon_pre As System.Windows.Forms.TextBox
    Friend WithEvents tle_armazon As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents tce_armazon_pre As System.Windows.Forms.TextBox
    Friend WithEvents tce_armazon As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tdoc_receta As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents tfec_receta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents tosocial As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents tseña As System.Windows.Forms.TextBox
    Friend WithEvents tclie_mail As System.Windows.Forms.TextBox
    Friend WithEvents tclie_nom As System.Windows.Forms.TextBox
    Friend WithEvents tclie_dni As System.Windows.Forms.TextBox
    Friend WithEvents tclie_tel As System.Windows.Forms.TextBox
    Friend WithEvents menuNueva As System.Windows.Forms.ToolStripButton
    Friend WithEvents opcionIMPRIMIR As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEliminarReceta As System.Windows.Forms.ToolStripButton
End Class

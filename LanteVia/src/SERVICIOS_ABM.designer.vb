Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SERVICIOS_ABM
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SERVICIOS_ABM))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.bimprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton()
        Me.tnro = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.tab_abm = New System.Windows.Forms.TabPage()
        Me.bAgregarTECNICO = New System.Windows.Forms.Button()
        Me.pentregado = New System.Windows.Forms.PictureBox()
        Me.tfec_retiro = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.timporte = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cestado = New System.Windows.Forms.ComboBox()
        Me.chumedad = New System.Windows.Forms.CheckBox()
        Me.cgarantia = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ttel = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tsn = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tfalla = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tcel = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfecing = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tdni = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ctecnico = New System.Windows.Forms.ComboBox()
        Me.tmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tdetalle_rep = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tnroorden = New System.Windows.Forms.TextBox()
        Me.tclie = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tab_his_ped = New System.Windows.Forms.TabPage()
        Me.grilla_pagos = New System.Windows.Forms.DataGridView()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tpatron = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.tab_abm.SuspendLayout()
        CType(Me.pentregado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_his_ped.SuspendLayout()
        CType(Me.grilla_pagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator4, Me.bimprimir, Me.ToolStripSeparator7, Me.menuGuardar, Me.ToolStripSeparator5, Me.menuEliminar, Me.ToolStripSeparator3, Me.menuSalir, Me.ToolStripSeparator6, Me.menuBuscar, Me.tnro, Me.ToolStripLabel1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(734, 25)
        Me.ToolStrip.TabIndex = 7
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = Global.LanteVia.My.Resources.Resources.nuevo
        Me.menuNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuNuevo.Name = "menuNuevo"
        Me.menuNuevo.Size = New System.Drawing.Size(62, 22)
        Me.menuNuevo.Text = "Nuevo"
        Me.menuNuevo.ToolTipText = "Nuevo Item"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'bimprimir
        '
        Me.bimprimir.Image = Global.LanteVia.My.Resources.Resources.printer
        Me.bimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bimprimir.Name = "bimprimir"
        Me.bimprimir.Size = New System.Drawing.Size(73, 22)
        Me.bimprimir.Text = "Imprimir"
        Me.bimprimir.ToolTipText = "Imprimir el Pedido"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = Global.LanteVia.My.Resources.Resources.disk_blue
        Me.menuGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuGuardar.Name = "menuGuardar"
        Me.menuGuardar.Size = New System.Drawing.Size(69, 22)
        Me.menuGuardar.Text = "Guardar"
        Me.menuGuardar.ToolTipText = "Guardar Datos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuEliminar
        '
        Me.menuEliminar.Image = Global.LanteVia.My.Resources.Resources.delete2
        Me.menuEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuEliminar.Name = "menuEliminar"
        Me.menuEliminar.Size = New System.Drawing.Size(70, 22)
        Me.menuEliminar.Text = "Eliminar"
        Me.menuEliminar.ToolTipText = "Eliminar Item en Seleccion"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'menuBuscar
        '
        Me.menuBuscar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBuscar.Image = Global.LanteVia.My.Resources.Resources.view
        Me.menuBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBuscar.Name = "menuBuscar"
        Me.menuBuscar.Size = New System.Drawing.Size(23, 22)
        Me.menuBuscar.Text = "Buscar por Codigo y Descripcion"
        '
        'tnro
        '
        Me.tnro.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tnro.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tnro.Name = "tnro"
        Me.tnro.TextBox.MinimumSize = New System.Drawing.Size(95, 0)
        Me.tnro.Size = New System.Drawing.Size(95, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripLabel1.Text = "Servicio #"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 23)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.tab_abm)
        Me.Tab.Controls.Add(Me.tab_his_ped)
        Me.Tab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab.Location = New System.Drawing.Point(19, 76)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(703, 600)
        Me.Tab.TabIndex = 19
        '
        'tab_abm
        '
        Me.tab_abm.Controls.Add(Me.tpatron)
        Me.tab_abm.Controls.Add(Me.Label17)
        Me.tab_abm.Controls.Add(Me.bAgregarTECNICO)
        Me.tab_abm.Controls.Add(Me.pentregado)
        Me.tab_abm.Controls.Add(Me.tfec_retiro)
        Me.tab_abm.Controls.Add(Me.Label16)
        Me.tab_abm.Controls.Add(Me.timporte)
        Me.tab_abm.Controls.Add(Me.Label7)
        Me.tab_abm.Controls.Add(Me.Label15)
        Me.tab_abm.Controls.Add(Me.cestado)
        Me.tab_abm.Controls.Add(Me.chumedad)
        Me.tab_abm.Controls.Add(Me.cgarantia)
        Me.tab_abm.Controls.Add(Me.Label14)
        Me.tab_abm.Controls.Add(Me.ttel)
        Me.tab_abm.Controls.Add(Me.Label13)
        Me.tab_abm.Controls.Add(Me.tsn)
        Me.tab_abm.Controls.Add(Me.Label6)
        Me.tab_abm.Controls.Add(Me.Label11)
        Me.tab_abm.Controls.Add(Me.Label10)
        Me.tab_abm.Controls.Add(Me.tfalla)
        Me.tab_abm.Controls.Add(Me.Label5)
        Me.tab_abm.Controls.Add(Me.tcel)
        Me.tab_abm.Controls.Add(Me.Label12)
        Me.tab_abm.Controls.Add(Me.tfecing)
        Me.tab_abm.Controls.Add(Me.Label4)
        Me.tab_abm.Controls.Add(Me.tdni)
        Me.tab_abm.Controls.Add(Me.Label3)
        Me.tab_abm.Controls.Add(Me.Label22)
        Me.tab_abm.Controls.Add(Me.ctecnico)
        Me.tab_abm.Controls.Add(Me.tmail)
        Me.tab_abm.Controls.Add(Me.Label9)
        Me.tab_abm.Controls.Add(Me.tdetalle_rep)
        Me.tab_abm.Controls.Add(Me.Label8)
        Me.tab_abm.Controls.Add(Me.tnroorden)
        Me.tab_abm.Controls.Add(Me.tclie)
        Me.tab_abm.Controls.Add(Me.Label2)
        Me.tab_abm.Controls.Add(Me.Label1)
        Me.tab_abm.Controls.Add(Me.ShapeContainer1)
        Me.tab_abm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_abm.Location = New System.Drawing.Point(4, 25)
        Me.tab_abm.Name = "tab_abm"
        Me.tab_abm.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_abm.Size = New System.Drawing.Size(695, 571)
        Me.tab_abm.TabIndex = 0
        Me.tab_abm.Text = "Ficha de Servicio"
        Me.tab_abm.UseVisualStyleBackColor = True
        '
        'bAgregarTECNICO
        '
        Me.bAgregarTECNICO.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bAgregarTECNICO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bAgregarTECNICO.Image = Global.LanteVia.My.Resources.Resources.add_icon16x16
        Me.bAgregarTECNICO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bAgregarTECNICO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bAgregarTECNICO.Location = New System.Drawing.Point(525, 416)
        Me.bAgregarTECNICO.Name = "bAgregarTECNICO"
        Me.bAgregarTECNICO.Size = New System.Drawing.Size(25, 21)
        Me.bAgregarTECNICO.TabIndex = 166
        Me.bAgregarTECNICO.TabStop = False
        Me.bAgregarTECNICO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bAgregarTECNICO.UseVisualStyleBackColor = True
        '
        'pentregado
        '
        Me.pentregado.Image = Global.LanteVia.My.Resources.Resources.entregado_jpg
        Me.pentregado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pentregado.Location = New System.Drawing.Point(532, 31)
        Me.pentregado.Name = "pentregado"
        Me.pentregado.Size = New System.Drawing.Size(149, 126)
        Me.pentregado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pentregado.TabIndex = 165
        Me.pentregado.TabStop = False
        Me.pentregado.Visible = False
        '
        'tfec_retiro
        '
        Me.tfec_retiro.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_retiro.Checked = False
        Me.tfec_retiro.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfec_retiro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfec_retiro.Location = New System.Drawing.Point(522, 540)
        Me.tfec_retiro.Name = "tfec_retiro"
        Me.tfec_retiro.ShowCheckBox = True
        Me.tfec_retiro.Size = New System.Drawing.Size(106, 22)
        Me.tfec_retiro.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(416, 543)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 163
        Me.Label16.Text = "Fecha de Retiro"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'timporte
        '
        Me.timporte.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.timporte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.timporte.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timporte.Location = New System.Drawing.Point(220, 537)
        Me.timporte.Name = "timporte"
        Me.timporte.Size = New System.Drawing.Size(141, 22)
        Me.timporte.TabIndex = 23
        Me.timporte.TabStop = False
        Me.timporte.Text = "0"
        Me.timporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(139, 540)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 16)
        Me.Label7.TabIndex = 160
        Me.Label7.Text = "IMPORTE $"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(139, 446)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(73, 16)
        Me.Label15.TabIndex = 159
        Me.Label15.Text = "Estado"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cestado
        '
        Me.cestado.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cestado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cestado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cestado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cestado.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cestado.FormattingEnabled = True
        Me.cestado.Items.AddRange(New Object() {"INGRESO", "REPARADO", "NO REPARADO", "RETIRADO"})
        Me.cestado.Location = New System.Drawing.Point(218, 446)
        Me.cestado.Name = "cestado"
        Me.cestado.Size = New System.Drawing.Size(301, 24)
        Me.cestado.TabIndex = 21
        '
        'chumedad
        '
        Me.chumedad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chumedad.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chumedad.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chumedad.Location = New System.Drawing.Point(540, 375)
        Me.chumedad.Name = "chumedad"
        Me.chumedad.Size = New System.Drawing.Size(88, 20)
        Me.chumedad.TabIndex = 15
        Me.chumedad.Text = "Humedad"
        Me.chumedad.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chumedad.UseVisualStyleBackColor = True
        '
        'cgarantia
        '
        Me.cgarantia.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cgarantia.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cgarantia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgarantia.Location = New System.Drawing.Point(145, 375)
        Me.cgarantia.Name = "cgarantia"
        Me.cgarantia.Size = New System.Drawing.Size(88, 20)
        Me.cgarantia.TabIndex = 14
        Me.cgarantia.Text = "Garantia"
        Me.cgarantia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cgarantia.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(23, 394)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 16)
        Me.Label14.TabIndex = 155
        Me.Label14.Text = "Datos de Reparacion"
        '
        'ttel
        '
        Me.ttel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ttel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttel.Location = New System.Drawing.Point(218, 111)
        Me.ttel.Name = "ttel"
        Me.ttel.Size = New System.Drawing.Size(301, 22)
        Me.ttel.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(86, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(129, 16)
        Me.Label13.TabIndex = 154
        Me.Label13.Text = "Telefono de Contacto"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsn
        '
        Me.tsn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tsn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsn.Location = New System.Drawing.Point(218, 255)
        Me.tsn.Name = "tsn"
        Me.tsn.Size = New System.Drawing.Size(303, 22)
        Me.tsn.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(110, 258)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 16)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "Numero de Serie"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(23, 156)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 16)
        Me.Label11.TabIndex = 150
        Me.Label11.Text = "Datos del Equipo"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(23, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Datos del Cliente"
        '
        'tfalla
        '
        Me.tfalla.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tfalla.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfalla.Location = New System.Drawing.Point(218, 283)
        Me.tfalla.Multiline = True
        Me.tfalla.Name = "tfalla"
        Me.tfalla.Size = New System.Drawing.Size(410, 55)
        Me.tfalla.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(77, 283)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 16)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "Descripcion de FALLA"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcel
        '
        Me.tcel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tcel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcel.Location = New System.Drawing.Point(220, 227)
        Me.tcel.Name = "tcel"
        Me.tcel.Size = New System.Drawing.Size(301, 22)
        Me.tcel.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(73, 230)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 16)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "Equipo Marca / Modelo"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfecing
        '
        Me.tfecing.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfecing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfecing.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfecing.Location = New System.Drawing.Point(220, 185)
        Me.tfecing.Name = "tfecing"
        Me.tfecing.Size = New System.Drawing.Size(106, 22)
        Me.tfecing.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(104, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 16)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "Fecha de Ingreso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdni
        '
        Me.tdni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tdni.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdni.Location = New System.Drawing.Point(218, 82)
        Me.tdni.Name = "tdni"
        Me.tdni.Size = New System.Drawing.Size(301, 22)
        Me.tdni.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(142, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 16)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "Cliente DNI"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Location = New System.Drawing.Point(139, 420)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 16)
        Me.Label22.TabIndex = 134
        Me.Label22.Text = "Tecnico"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctecnico
        '
        Me.ctecnico.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ctecnico.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctecnico.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctecnico.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctecnico.FormattingEnabled = True
        Me.ctecnico.Items.AddRange(New Object() {"EMPLEADO", "GERENTE"})
        Me.ctecnico.Location = New System.Drawing.Point(218, 416)
        Me.ctecnico.Name = "ctecnico"
        Me.ctecnico.Size = New System.Drawing.Size(301, 24)
        Me.ctecnico.TabIndex = 20
        '
        'tmail
        '
        Me.tmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail.Location = New System.Drawing.Point(218, 140)
        Me.tmail.Name = "tmail"
        Me.tmail.Size = New System.Drawing.Size(301, 22)
        Me.tmail.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(181, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Mail"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdetalle_rep
        '
        Me.tdetalle_rep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tdetalle_rep.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdetalle_rep.Location = New System.Drawing.Point(218, 476)
        Me.tdetalle_rep.Multiline = True
        Me.tdetalle_rep.Name = "tdetalle_rep"
        Me.tdetalle_rep.Size = New System.Drawing.Size(410, 55)
        Me.tdetalle_rep.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(63, 476)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 16)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Detalle de la Reparacion"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tnroorden
        '
        Me.tnroorden.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tnroorden.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tnroorden.Enabled = False
        Me.tnroorden.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnroorden.Location = New System.Drawing.Point(423, 199)
        Me.tnroorden.Name = "tnroorden"
        Me.tnroorden.Size = New System.Drawing.Size(98, 22)
        Me.tnroorden.TabIndex = 46
        Me.tnroorden.TabStop = False
        '
        'tclie
        '
        Me.tclie.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tclie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tclie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tclie.Location = New System.Drawing.Point(218, 53)
        Me.tclie.Name = "tclie"
        Me.tclie.Size = New System.Drawing.Size(301, 22)
        Me.tclie.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(332, 202)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Nro de Orden"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Cliente Apellido y Nombres"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(689, 565)
        Me.ShapeContainer1.TabIndex = 149
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 9
        Me.LineShape3.X2 = 675
        Me.LineShape3.Y1 = 399
        Me.LineShape3.Y2 = 399
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 13
        Me.LineShape2.X2 = 679
        Me.LineShape2.Y1 = 161
        Me.LineShape2.Y2 = 161
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 11
        Me.LineShape1.X2 = 677
        Me.LineShape1.Y1 = 19
        Me.LineShape1.Y2 = 19
        '
        'tab_his_ped
        '
        Me.tab_his_ped.Controls.Add(Me.grilla_pagos)
        Me.tab_his_ped.Location = New System.Drawing.Point(4, 25)
        Me.tab_his_ped.Name = "tab_his_ped"
        Me.tab_his_ped.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_his_ped.Size = New System.Drawing.Size(695, 543)
        Me.tab_his_ped.TabIndex = 2
        Me.tab_his_ped.Text = "Historico"
        Me.tab_his_ped.UseVisualStyleBackColor = True
        '
        'grilla_pagos
        '
        Me.grilla_pagos.AllowUserToAddRows = False
        Me.grilla_pagos.AllowUserToDeleteRows = False
        Me.grilla_pagos.AllowUserToOrderColumns = True
        Me.grilla_pagos.AllowUserToResizeRows = False
        Me.grilla_pagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grilla_pagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_pagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_pagos.Location = New System.Drawing.Point(9, 40)
        Me.grilla_pagos.MultiSelect = False
        Me.grilla_pagos.Name = "grilla_pagos"
        Me.grilla_pagos.ReadOnly = True
        Me.grilla_pagos.RowHeadersVisible = False
        Me.grilla_pagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_pagos.Size = New System.Drawing.Size(677, 481)
        Me.grilla_pagos.StandardTab = True
        Me.grilla_pagos.TabIndex = 50
        '
        'ltitulo
        '
        Me.ltitulo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ltitulo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ltitulo.Location = New System.Drawing.Point(22, 35)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(194, 22)
        Me.ltitulo.TabIndex = 132
        Me.ltitulo.Text = "FICHA DE SERVICIO"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.LanteVia.My.Resources.Resources.banner_new_multi
        Me.PictureBox1.Location = New System.Drawing.Point(0, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(734, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.LanteVia.My.Resources.Resources.printer
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Imprimir Datos"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'NotStockCrit
        '
        Me.NotStockCrit.Text = "NotifyIcon1"
        Me.NotStockCrit.Visible = True
        '
        'tpatron
        '
        Me.tpatron.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tpatron.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpatron.Location = New System.Drawing.Point(220, 346)
        Me.tpatron.Name = "tpatron"
        Me.tpatron.Size = New System.Drawing.Size(303, 22)
        Me.tpatron.TabIndex = 167
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(117, 349)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 16)
        Me.Label17.TabIndex = 168
        Me.Label17.Text = "Codigo / Patron"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SERVICIOS_ABM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 682)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SERVICIOS_ABM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FICHA DE SERVICIO TECNICO"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.tab_abm.ResumeLayout(False)
        Me.tab_abm.PerformLayout()
        CType(Me.pentregado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_his_ped.ResumeLayout(False)
        CType(Me.grilla_pagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents tab_abm As System.Windows.Forms.TabPage
    Friend WithEvents tdetalle_rep As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tnroorden As System.Windows.Forms.TextBox
    Friend WithEvents tclie As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tab_his_ped As System.Windows.Forms.TabPage
    Friend WithEvents tmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grilla_pagos As System.Windows.Forms.DataGridView
    Friend WithEvents ctecnico As System.Windows.Forms.ComboBox
    Friend WithEvents tdni As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tcel As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tfecing As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tfalla As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ttel As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tsn As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents timporte As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cestado As System.Windows.Forms.ComboBox
    Friend WithEvents chumedad As System.Windows.Forms.CheckBox
    Friend WithEvents cgarantia As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents tfec_retiro As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tnro As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pentregado As System.Windows.Forms.PictureBox
    Friend WithEvents bAgregarTECNICO As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon
    Friend WithEvents tpatron As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class

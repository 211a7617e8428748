<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RRHH_Legajos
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RRHH_Legajos))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.tab_abm = New System.Windows.Forms.TabPage()
        Me.tleg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ttar = New System.Windows.Forms.TextBox()
        Me.tcontacto = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tcel = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfecnac = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tdni = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tpuesto = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tcp = New System.Windows.Forms.TextBox()
        Me.tcuit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tobs = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ttel = New System.Windows.Forms.TextBox()
        Me.chab = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tdir = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.traz = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tab_his_ped = New System.Windows.Forms.TabPage()
        Me.grilla_pagos = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrillaCtaCte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImprimirPagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminarGrillaCtaCte = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ltitulo = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.tab_abm.SuspendLayout()
        Me.tab_his_ped.SuspendLayout()
        CType(Me.grilla_pagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrillaCtaCte.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNuevo, Me.ToolStripSeparator7, Me.menuGuardar, Me.ToolStripSeparator5, Me.menuEliminar, Me.ToolStripSeparator3, Me.menuSalir, Me.ToolStripSeparator6})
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
        Me.Tab.Location = New System.Drawing.Point(19, 95)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(703, 517)
        Me.Tab.TabIndex = 19
        '
        'tab_abm
        '
        Me.tab_abm.Controls.Add(Me.tleg)
        Me.tab_abm.Controls.Add(Me.Label10)
        Me.tab_abm.Controls.Add(Me.Label17)
        Me.tab_abm.Controls.Add(Me.ttar)
        Me.tab_abm.Controls.Add(Me.tcontacto)
        Me.tab_abm.Controls.Add(Me.Label19)
        Me.tab_abm.Controls.Add(Me.tcel)
        Me.tab_abm.Controls.Add(Me.Label12)
        Me.tab_abm.Controls.Add(Me.tfecnac)
        Me.tab_abm.Controls.Add(Me.Label4)
        Me.tab_abm.Controls.Add(Me.tdni)
        Me.tab_abm.Controls.Add(Me.Label3)
        Me.tab_abm.Controls.Add(Me.Label22)
        Me.tab_abm.Controls.Add(Me.tpuesto)
        Me.tab_abm.Controls.Add(Me.Label20)
        Me.tab_abm.Controls.Add(Me.tcp)
        Me.tab_abm.Controls.Add(Me.tcuit)
        Me.tab_abm.Controls.Add(Me.Label14)
        Me.tab_abm.Controls.Add(Me.tmail)
        Me.tab_abm.Controls.Add(Me.Label9)
        Me.tab_abm.Controls.Add(Me.tobs)
        Me.tab_abm.Controls.Add(Me.Label8)
        Me.tab_abm.Controls.Add(Me.tcod)
        Me.tab_abm.Controls.Add(Me.Label7)
        Me.tab_abm.Controls.Add(Me.ttel)
        Me.tab_abm.Controls.Add(Me.chab)
        Me.tab_abm.Controls.Add(Me.Label6)
        Me.tab_abm.Controls.Add(Me.tdir)
        Me.tab_abm.Controls.Add(Me.Label5)
        Me.tab_abm.Controls.Add(Me.traz)
        Me.tab_abm.Controls.Add(Me.Label2)
        Me.tab_abm.Controls.Add(Me.Label1)
        Me.tab_abm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_abm.Location = New System.Drawing.Point(4, 25)
        Me.tab_abm.Name = "tab_abm"
        Me.tab_abm.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_abm.Size = New System.Drawing.Size(695, 488)
        Me.tab_abm.TabIndex = 0
        Me.tab_abm.Text = "Datos Empleado"
        Me.tab_abm.UseVisualStyleBackColor = True
        '
        'tleg
        '
        Me.tleg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tleg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tleg.Location = New System.Drawing.Point(284, 20)
        Me.tleg.Name = "tleg"
        Me.tleg.Size = New System.Drawing.Size(190, 22)
        Me.tleg.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(233, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 16)
        Me.Label10.TabIndex = 147
        Me.Label10.Text = "Legajo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(99, 335)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 16)
        Me.Label17.TabIndex = 145
        Me.Label17.Text = "Tareas"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ttar
        '
        Me.ttar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ttar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttar.Location = New System.Drawing.Point(173, 332)
        Me.ttar.Name = "ttar"
        Me.ttar.Size = New System.Drawing.Size(301, 22)
        Me.ttar.TabIndex = 11
        '
        'tcontacto
        '
        Me.tcontacto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tcontacto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcontacto.Location = New System.Drawing.Point(173, 274)
        Me.tcontacto.Name = "tcontacto"
        Me.tcontacto.Size = New System.Drawing.Size(301, 22)
        Me.tcontacto.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(42, 276)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 16)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "Persona de contacto"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcel
        '
        Me.tcel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tcel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcel.Location = New System.Drawing.Point(173, 216)
        Me.tcel.Name = "tcel"
        Me.tcel.Size = New System.Drawing.Size(301, 22)
        Me.tcel.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(79, 219)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "Telefono Movil"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tfecnac
        '
        Me.tfecnac.CalendarFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfecnac.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfecnac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfecnac.Location = New System.Drawing.Point(173, 131)
        Me.tfecnac.Name = "tfecnac"
        Me.tfecnac.Size = New System.Drawing.Size(106, 22)
        Me.tfecnac.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(57, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 16)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "Fecha Nacimiento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdni
        '
        Me.tdni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tdni.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdni.Location = New System.Drawing.Point(173, 75)
        Me.tdni.Name = "tdni"
        Me.tdni.Size = New System.Drawing.Size(190, 22)
        Me.tdni.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(130, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 16)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "DNI"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Location = New System.Drawing.Point(94, 306)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 16)
        Me.Label22.TabIndex = 134
        Me.Label22.Text = "Puesto"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpuesto
        '
        Me.tpuesto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tpuesto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.tpuesto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tpuesto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpuesto.FormattingEnabled = True
        Me.tpuesto.Items.AddRange(New Object() {"EMPLEADO", "GERENTE"})
        Me.tpuesto.Location = New System.Drawing.Point(173, 302)
        Me.tpuesto.Name = "tpuesto"
        Me.tpuesto.Size = New System.Drawing.Size(301, 24)
        Me.tpuesto.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(477, 165)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 16)
        Me.Label20.TabIndex = 132
        Me.Label20.Text = "CP"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcp
        '
        Me.tcp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tcp.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.tcp.Location = New System.Drawing.Point(505, 162)
        Me.tcp.Name = "tcp"
        Me.tcp.Size = New System.Drawing.Size(62, 22)
        Me.tcp.TabIndex = 5
        '
        'tcuit
        '
        Me.tcuit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tcuit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcuit.Location = New System.Drawing.Point(173, 103)
        Me.tcuit.Name = "tcuit"
        Me.tcuit.Size = New System.Drawing.Size(190, 22)
        Me.tcuit.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(91, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 16)
        Me.Label14.TabIndex = 126
        Me.Label14.Text = "CUIT / CUIL"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail
        '
        Me.tmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail.Location = New System.Drawing.Point(173, 246)
        Me.tmail.Name = "tmail"
        Me.tmail.Size = New System.Drawing.Size(301, 22)
        Me.tmail.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(136, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Mail"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tobs
        '
        Me.tobs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tobs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tobs.Location = New System.Drawing.Point(173, 360)
        Me.tobs.Multiline = True
        Me.tobs.Name = "tobs"
        Me.tobs.Size = New System.Drawing.Size(410, 55)
        Me.tobs.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(76, 361)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 16)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Observaciones"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcod
        '
        Me.tcod.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcod.Enabled = False
        Me.tcod.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcod.Location = New System.Drawing.Point(173, 19)
        Me.tcod.Name = "tcod"
        Me.tcod.Size = New System.Drawing.Size(37, 22)
        Me.tcod.TabIndex = 46
        Me.tcod.TabStop = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(193, 426)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 12)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "* La persona esta habilitada / deshabilitada"
        '
        'ttel
        '
        Me.ttel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ttel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttel.Location = New System.Drawing.Point(173, 188)
        Me.ttel.Name = "ttel"
        Me.ttel.Size = New System.Drawing.Size(301, 22)
        Me.ttel.TabIndex = 6
        '
        'chab
        '
        Me.chab.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chab.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chab.Checked = True
        Me.chab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chab.Location = New System.Drawing.Point(99, 422)
        Me.chab.Name = "chab"
        Me.chab.Size = New System.Drawing.Size(88, 20)
        Me.chab.TabIndex = 13
        Me.chab.Text = "Habilitado:"
        Me.chab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chab.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(53, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Telefono Particular"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdir
        '
        Me.tdir.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tdir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdir.Location = New System.Drawing.Point(173, 160)
        Me.tdir.Name = "tdir"
        Me.tdir.Size = New System.Drawing.Size(301, 22)
        Me.tdir.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(105, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Direccion"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'traz
        '
        Me.traz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.traz.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.traz.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.traz.Location = New System.Drawing.Point(173, 47)
        Me.traz.Name = "traz"
        Me.traz.Size = New System.Drawing.Size(301, 22)
        Me.traz.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(140, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "INT"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 16)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Nombre y Apellido"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tab_his_ped
        '
        Me.tab_his_ped.Controls.Add(Me.grilla_pagos)
        Me.tab_his_ped.Location = New System.Drawing.Point(4, 25)
        Me.tab_his_ped.Name = "tab_his_ped"
        Me.tab_his_ped.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_his_ped.Size = New System.Drawing.Size(695, 488)
        Me.tab_his_ped.TabIndex = 2
        Me.tab_his_ped.Text = "Historico de Pagos"
        Me.tab_his_ped.UseVisualStyleBackColor = True
        '
        'grilla_pagos
        '
        Me.grilla_pagos.AllowUserToAddRows = False
        Me.grilla_pagos.AllowUserToDeleteRows = False
        Me.grilla_pagos.AllowUserToOrderColumns = True
        Me.grilla_pagos.AllowUserToResizeRows = False
        Me.grilla_pagos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grilla_pagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_pagos.ContextMenuStrip = Me.ContextMenuGrillaCtaCte
        Me.grilla_pagos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_pagos.Location = New System.Drawing.Point(9, 40)
        Me.grilla_pagos.MultiSelect = False
        Me.grilla_pagos.Name = "grilla_pagos"
        Me.grilla_pagos.ReadOnly = True
        Me.grilla_pagos.RowHeadersVisible = False
        Me.grilla_pagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_pagos.Size = New System.Drawing.Size(677, 426)
        Me.grilla_pagos.StandardTab = True
        Me.grilla_pagos.TabIndex = 50
        '
        'ContextMenuGrillaCtaCte
        '
        Me.ContextMenuGrillaCtaCte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirPagoToolStripMenuItem, Me.ToolStripMenuItem3, Me.menuEliminarGrillaCtaCte})
        Me.ContextMenuGrillaCtaCte.Name = "ContextMenuStrip1"
        Me.ContextMenuGrillaCtaCte.Size = New System.Drawing.Size(151, 54)
        '
        'ImprimirPagoToolStripMenuItem
        '
        Me.ImprimirPagoToolStripMenuItem.Image = Global.LanteVia.My.Resources.Resources.printer
        Me.ImprimirPagoToolStripMenuItem.Name = "ImprimirPagoToolStripMenuItem"
        Me.ImprimirPagoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ImprimirPagoToolStripMenuItem.Text = "Imprimir Pago"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(147, 6)
        '
        'menuEliminarGrillaCtaCte
        '
        Me.menuEliminarGrillaCtaCte.Image = Global.LanteVia.My.Resources.Resources.delete2
        Me.menuEliminarGrillaCtaCte.Name = "menuEliminarGrillaCtaCte"
        Me.menuEliminarGrillaCtaCte.Size = New System.Drawing.Size(150, 22)
        Me.menuEliminarGrillaCtaCte.Text = "Eliminar Pago"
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
        'ltitulo
        '
        Me.ltitulo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ltitulo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltitulo.AutoSize = True
        Me.ltitulo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ltitulo.Location = New System.Drawing.Point(22, 35)
        Me.ltitulo.Name = "ltitulo"
        Me.ltitulo.Size = New System.Drawing.Size(102, 22)
        Me.ltitulo.TabIndex = 132
        Me.ltitulo.Text = "LEGAJOS"
        Me.ltitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RRHH_Legajos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 622)
        Me.Controls.Add(Me.ltitulo)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RRHH_Legajos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestion de Proveedores"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.tab_abm.ResumeLayout(False)
        Me.tab_abm.PerformLayout()
        Me.tab_his_ped.ResumeLayout(False)
        CType(Me.grilla_pagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrillaCtaCte.ResumeLayout(False)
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
    Friend WithEvents tobs As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ttel As System.Windows.Forms.TextBox
    Friend WithEvents chab As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tdir As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents traz As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tab_his_ped As System.Windows.Forms.TabPage
    Friend WithEvents tmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grilla_pagos As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuGrillaCtaCte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuEliminarGrillaCtaCte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcuit As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ImprimirPagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tcp As System.Windows.Forms.TextBox
    Friend WithEvents tpuesto As System.Windows.Forms.ComboBox
    Friend WithEvents tdni As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ltitulo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ttar As System.Windows.Forms.TextBox
    Friend WithEvents tcontacto As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tcel As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tfecnac As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tleg As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class

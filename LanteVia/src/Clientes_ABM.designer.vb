Partial Class Clientes_ABM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes_ABM))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.mrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuPDF = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.bContactoTelefonico = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.bpagoCtaCte = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GenerarPagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InicializarCuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.tab_abm = New System.Windows.Forms.TabPage()
        Me.timpMax = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tfecnac = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cdocTip = New System.Windows.Forms.ComboBox()
        Me.lctablq = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ccat = New System.Windows.Forms.ComboBox()
        Me.lduplicado = New System.Windows.Forms.Label()
        Me.bAgregarLocalidad = New System.Windows.Forms.Button()
        Me.ltran = New System.Windows.Forms.Label()
        Me.ctran = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tcp = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chab_cta = New System.Windows.Forms.CheckBox()
        Me.ttel2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tcuit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cven = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cpre = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.civa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cloc = New System.Windows.Forms.ComboBox()
        Me.lsaldo2 = New System.Windows.Forms.Label()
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
        Me.tnom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tab_ctacte = New System.Windows.Forms.TabPage()
        Me.bExportMovCta = New System.Windows.Forms.Button()
        Me.lsaldo = New System.Windows.Forms.Label()
        Me.cmovim = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lcant = New System.Windows.Forms.Label()
        Me.grilla_ctacte = New System.Windows.Forms.DataGridView()
        Me.contextMenuMovCtaCtte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerRemitoConDetalleDePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirReciboDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DesAsociarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsignarPagoRemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lNotaCredito = New System.Windows.Forms.ToolStripSeparator()
        Me.VincularNCARemitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab_his_com = New System.Windows.Forms.TabPage()
        Me.lsaldo1 = New System.Windows.Forms.Label()
        Me.chist_comp = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lhist_com = New System.Windows.Forms.Label()
        Me.grilla_hist_com = New System.Windows.Forms.DataGridView()
        Me.ContextMenuGrillaHistoricoCompra = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuHistoricoCompra = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagoParcialDeFacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnviarACuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab_contacto_tel = New System.Windows.Forms.TabPage()
        Me.lsaldo3 = New System.Windows.Forms.Label()
        Me.lreg_3 = New System.Windows.Forms.Label()
        Me.grilla_contacto = New System.Windows.Forms.DataGridView()
        Me.tab_ult_compras = New System.Windows.Forms.TabPage()
        Me.bExportUltimasCompras = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lsaldo4 = New System.Windows.Forms.Label()
        Me.lreg_4 = New System.Windows.Forms.Label()
        Me.grilla_compras = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.tab_abm.SuspendLayout()
        Me.tab_ctacte.SuspendLayout()
        CType(Me.grilla_ctacte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuMovCtaCtte.SuspendLayout()
        Me.tab_his_com.SuspendLayout()
        CType(Me.grilla_hist_com, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrillaHistoricoCompra.SuspendLayout()
        Me.tab_contacto_tel.SuspendLayout()
        CType(Me.grilla_contacto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_ult_compras.SuspendLayout()
        CType(Me.grilla_compras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mrefresh, Me.ToolStripSeparator4, Me.MenuPDF, Me.ToolStripSeparator8, Me.menuNuevo, Me.ToolStripSeparator7, Me.ToolStripButton5, Me.ToolStripSeparator9, Me.menuGuardar, Me.ToolStripSeparator5, Me.menuEliminar, Me.ToolStripSeparator3, Me.menuSalir, Me.bContactoTelefonico, Me.ToolStripSeparator6, Me.bpagoCtaCte})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'mrefresh
        '
        Me.mrefresh.Image = My.Resources.Resources.refresh1
        resources.ApplyResources(Me.mrefresh, "mrefresh")
        Me.mrefresh.Name = "mrefresh"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'MenuPDF
        '
        Me.MenuPDF.Image = My.Resources.Resources.pdf_ico
        resources.ApplyResources(Me.MenuPDF, "MenuPDF")
        Me.MenuPDF.Name = "MenuPDF"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'menuNuevo
        '
        Me.menuNuevo.Image = My.Resources.Resources.nuevo
        resources.ApplyResources(Me.menuNuevo, "menuNuevo")
        Me.menuNuevo.Name = "menuNuevo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirToolStripMenuItem})
        Me.ToolStripButton5.Image = My.Resources.Resources.printer
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirToolStripMenuItem, "ImprimirToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
        resources.ApplyResources(Me.menuGuardar, "menuGuardar")
        Me.menuGuardar.Name = "menuGuardar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'menuEliminar
        '
        Me.menuEliminar.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.menuEliminar, "menuEliminar")
        Me.menuEliminar.Name = "menuEliminar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        resources.ApplyResources(Me.menuSalir, "menuSalir")
        Me.menuSalir.Name = "menuSalir"
        '
        'bContactoTelefonico
        '
        Me.bContactoTelefonico.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bContactoTelefonico.Image = My.Resources.Resources.telefono_24px
        resources.ApplyResources(Me.bContactoTelefonico, "bContactoTelefonico")
        Me.bContactoTelefonico.Name = "bContactoTelefonico"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'bpagoCtaCte
        '
        Me.bpagoCtaCte.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bpagoCtaCte.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerarPagoToolStripMenuItem, Me.InicializarCuentaCorrienteToolStripMenuItem})
        Me.bpagoCtaCte.Image = My.Resources.Resources.arrow_right_blue
        resources.ApplyResources(Me.bpagoCtaCte, "bpagoCtaCte")
        Me.bpagoCtaCte.Name = "bpagoCtaCte"
        '
        'GenerarPagoToolStripMenuItem
        '
        Me.GenerarPagoToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.GenerarPagoToolStripMenuItem.Name = "GenerarPagoToolStripMenuItem"
        resources.ApplyResources(Me.GenerarPagoToolStripMenuItem, "GenerarPagoToolStripMenuItem")
        '
        'InicializarCuentaCorrienteToolStripMenuItem
        '
        Me.InicializarCuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.bullet_triangle_yellow
        Me.InicializarCuentaCorrienteToolStripMenuItem.Name = "InicializarCuentaCorrienteToolStripMenuItem"
        resources.ApplyResources(Me.InicializarCuentaCorrienteToolStripMenuItem, "InicializarCuentaCorrienteToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.tab_abm)
        Me.Tab.Controls.Add(Me.tab_ctacte)
        Me.Tab.Controls.Add(Me.tab_his_com)
        Me.Tab.Controls.Add(Me.tab_contacto_tel)
        Me.Tab.Controls.Add(Me.tab_ult_compras)
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        '
        'tab_abm
        '
        Me.tab_abm.Controls.Add(Me.timpMax)
        Me.tab_abm.Controls.Add(Me.Label22)
        Me.tab_abm.Controls.Add(Me.Label21)
        Me.tab_abm.Controls.Add(Me.tfecnac)
        Me.tab_abm.Controls.Add(Me.Label20)
        Me.tab_abm.Controls.Add(Me.cdocTip)
        Me.tab_abm.Controls.Add(Me.lctablq)
        Me.tab_abm.Controls.Add(Me.Label18)
        Me.tab_abm.Controls.Add(Me.ccat)
        Me.tab_abm.Controls.Add(Me.lduplicado)
        Me.tab_abm.Controls.Add(Me.bAgregarLocalidad)
        Me.tab_abm.Controls.Add(Me.ltran)
        Me.tab_abm.Controls.Add(Me.ctran)
        Me.tab_abm.Controls.Add(Me.Label17)
        Me.tab_abm.Controls.Add(Me.tcp)
        Me.tab_abm.Controls.Add(Me.Label16)
        Me.tab_abm.Controls.Add(Me.chab_cta)
        Me.tab_abm.Controls.Add(Me.ttel2)
        Me.tab_abm.Controls.Add(Me.Label15)
        Me.tab_abm.Controls.Add(Me.tcuit)
        Me.tab_abm.Controls.Add(Me.Label14)
        Me.tab_abm.Controls.Add(Me.Label13)
        Me.tab_abm.Controls.Add(Me.cven)
        Me.tab_abm.Controls.Add(Me.Label12)
        Me.tab_abm.Controls.Add(Me.cpre)
        Me.tab_abm.Controls.Add(Me.Label10)
        Me.tab_abm.Controls.Add(Me.civa)
        Me.tab_abm.Controls.Add(Me.Label4)
        Me.tab_abm.Controls.Add(Me.cloc)
        Me.tab_abm.Controls.Add(Me.lsaldo2)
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
        Me.tab_abm.Controls.Add(Me.tnom)
        Me.tab_abm.Controls.Add(Me.Label2)
        Me.tab_abm.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.tab_abm, "tab_abm")
        Me.tab_abm.Name = "tab_abm"
        Me.tab_abm.UseVisualStyleBackColor = True
        '
        'timpMax
        '
        resources.ApplyResources(Me.timpMax, "timpMax")
        Me.timpMax.Name = "timpMax"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'tfecnac
        '
        resources.ApplyResources(Me.tfecnac, "tfecnac")
        Me.tfecnac.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tfecnac.Name = "tfecnac"
        Me.tfecnac.ShowCheckBox = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'cdocTip
        '
        resources.ApplyResources(Me.cdocTip, "cdocTip")
        Me.cdocTip.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cdocTip.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cdocTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cdocTip.FormattingEnabled = True
        Me.cdocTip.Items.AddRange(New Object() {resources.GetString("cdocTip.Items"), resources.GetString("cdocTip.Items1"), resources.GetString("cdocTip.Items2"), resources.GetString("cdocTip.Items3")})
        Me.cdocTip.Name = "cdocTip"
        '
        'lctablq
        '
        resources.ApplyResources(Me.lctablq, "lctablq")
        Me.lctablq.ForeColor = System.Drawing.Color.Maroon
        Me.lctablq.Name = "lctablq"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ccat
        '
        resources.ApplyResources(Me.ccat, "ccat")
        Me.ccat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ccat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ccat.FormattingEnabled = True
        Me.ccat.Name = "ccat"
        '
        'lduplicado
        '
        resources.ApplyResources(Me.lduplicado, "lduplicado")
        Me.lduplicado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lduplicado.Name = "lduplicado"
        '
        'bAgregarLocalidad
        '
        resources.ApplyResources(Me.bAgregarLocalidad, "bAgregarLocalidad")
        Me.bAgregarLocalidad.Image = My.Resources.Resources.add_icon16x16
        Me.bAgregarLocalidad.Name = "bAgregarLocalidad"
        Me.bAgregarLocalidad.TabStop = False
        Me.bAgregarLocalidad.UseVisualStyleBackColor = True
        '
        'ltran
        '
        resources.ApplyResources(Me.ltran, "ltran")
        Me.ltran.Name = "ltran"
        '
        'ctran
        '
        resources.ApplyResources(Me.ctran, "ctran")
        Me.ctran.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ctran.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ctran.FormattingEnabled = True
        Me.ctran.Name = "ctran"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'tcp
        '
        resources.ApplyResources(Me.tcp, "tcp")
        Me.tcp.Name = "tcp"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'chab_cta
        '
        resources.ApplyResources(Me.chab_cta, "chab_cta")
        Me.chab_cta.Checked = True
        Me.chab_cta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chab_cta.Name = "chab_cta"
        Me.chab_cta.UseVisualStyleBackColor = True
        '
        'ttel2
        '
        resources.ApplyResources(Me.ttel2, "ttel2")
        Me.ttel2.Name = "ttel2"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'tcuit
        '
        resources.ApplyResources(Me.tcuit, "tcuit")
        Me.tcuit.Name = "tcuit"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'cven
        '
        resources.ApplyResources(Me.cven, "cven")
        Me.cven.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cven.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cven.FormattingEnabled = True
        Me.cven.Name = "cven"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cpre
        '
        resources.ApplyResources(Me.cpre, "cpre")
        Me.cpre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cpre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cpre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cpre.FormattingEnabled = True
        Me.cpre.Items.AddRange(New Object() {resources.GetString("cpre.Items"), resources.GetString("cpre.Items1"), resources.GetString("cpre.Items2"), resources.GetString("cpre.Items3"), resources.GetString("cpre.Items4")})
        Me.cpre.Name = "cpre"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'civa
        '
        resources.ApplyResources(Me.civa, "civa")
        Me.civa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.civa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.civa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.civa.FormattingEnabled = True
        Me.civa.Name = "civa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cloc
        '
        resources.ApplyResources(Me.cloc, "cloc")
        Me.cloc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cloc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cloc.FormattingEnabled = True
        Me.cloc.Name = "cloc"
        '
        'lsaldo2
        '
        resources.ApplyResources(Me.lsaldo2, "lsaldo2")
        Me.lsaldo2.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo2.Name = "lsaldo2"
        '
        'tmail
        '
        resources.ApplyResources(Me.tmail, "tmail")
        Me.tmail.Name = "tmail"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'tobs
        '
        resources.ApplyResources(Me.tobs, "tobs")
        Me.tobs.Name = "tobs"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'tcod
        '
        resources.ApplyResources(Me.tcod, "tcod")
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tcod.Name = "tcod"
        Me.tcod.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ttel
        '
        resources.ApplyResources(Me.ttel, "ttel")
        Me.ttel.Name = "ttel"
        '
        'chab
        '
        resources.ApplyResources(Me.chab, "chab")
        Me.chab.Checked = True
        Me.chab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chab.Name = "chab"
        Me.chab.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'tdir
        '
        resources.ApplyResources(Me.tdir, "tdir")
        Me.tdir.Name = "tdir"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tnom
        '
        resources.ApplyResources(Me.tnom, "tnom")
        Me.tnom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tnom.Name = "tnom"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'tab_ctacte
        '
        Me.tab_ctacte.Controls.Add(Me.bExportMovCta)
        Me.tab_ctacte.Controls.Add(Me.lsaldo)
        Me.tab_ctacte.Controls.Add(Me.cmovim)
        Me.tab_ctacte.Controls.Add(Me.Label3)
        Me.tab_ctacte.Controls.Add(Me.lcant)
        Me.tab_ctacte.Controls.Add(Me.grilla_ctacte)
        resources.ApplyResources(Me.tab_ctacte, "tab_ctacte")
        Me.tab_ctacte.Name = "tab_ctacte"
        Me.tab_ctacte.UseVisualStyleBackColor = True
        '
        'bExportMovCta
        '
        resources.ApplyResources(Me.bExportMovCta, "bExportMovCta")
        Me.bExportMovCta.Name = "bExportMovCta"
        Me.bExportMovCta.TabStop = False
        Me.bExportMovCta.UseVisualStyleBackColor = True
        '
        'lsaldo
        '
        resources.ApplyResources(Me.lsaldo, "lsaldo")
        Me.lsaldo.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo.Name = "lsaldo"
        '
        'cmovim
        '
        Me.cmovim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmovim, "cmovim")
        Me.cmovim.FormattingEnabled = True
        Me.cmovim.Items.AddRange(New Object() {resources.GetString("cmovim.Items"), resources.GetString("cmovim.Items1"), resources.GetString("cmovim.Items2"), resources.GetString("cmovim.Items3")})
        Me.cmovim.Name = "cmovim"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lcant
        '
        resources.ApplyResources(Me.lcant, "lcant")
        Me.lcant.Name = "lcant"
        '
        'grilla_ctacte
        '
        Me.grilla_ctacte.AllowUserToAddRows = False
        Me.grilla_ctacte.AllowUserToDeleteRows = False
        Me.grilla_ctacte.AllowUserToOrderColumns = True
        Me.grilla_ctacte.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_ctacte, "grilla_ctacte")
        Me.grilla_ctacte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_ctacte.ContextMenuStrip = Me.contextMenuMovCtaCtte
        Me.grilla_ctacte.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_ctacte.MultiSelect = False
        Me.grilla_ctacte.Name = "grilla_ctacte"
        Me.grilla_ctacte.ReadOnly = True
        Me.grilla_ctacte.RowHeadersVisible = False
        Me.grilla_ctacte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_ctacte.StandardTab = True
        '
        'contextMenuMovCtaCtte
        '
        Me.contextMenuMovCtaCtte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerRemitoToolStripMenuItem, Me.VerRemitoConDetalleDePagosToolStripMenuItem, Me.ImprimirReciboDePagoToolStripMenuItem, Me.ToolStripMenuItem1, Me.DesAsociarToolStripMenuItem, Me.ToolStripMenuItem2, Me.AsignarPagoRemitoToolStripMenuItem, Me.lNotaCredito, Me.VincularNCARemitoToolStripMenuItem})
        Me.contextMenuMovCtaCtte.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.contextMenuMovCtaCtte, "contextMenuMovCtaCtte")
        '
        'VerRemitoToolStripMenuItem
        '
        Me.VerRemitoToolStripMenuItem.Image = My.Resources.Resources.eye
        Me.VerRemitoToolStripMenuItem.Name = "VerRemitoToolStripMenuItem"
        resources.ApplyResources(Me.VerRemitoToolStripMenuItem, "VerRemitoToolStripMenuItem")
        '
        'VerRemitoConDetalleDePagosToolStripMenuItem
        '
        Me.VerRemitoConDetalleDePagosToolStripMenuItem.Image = My.Resources.Resources.tipoiva
        Me.VerRemitoConDetalleDePagosToolStripMenuItem.Name = "VerRemitoConDetalleDePagosToolStripMenuItem"
        resources.ApplyResources(Me.VerRemitoConDetalleDePagosToolStripMenuItem, "VerRemitoConDetalleDePagosToolStripMenuItem")
        '
        'ImprimirReciboDePagoToolStripMenuItem
        '
        Me.ImprimirReciboDePagoToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.ImprimirReciboDePagoToolStripMenuItem.Name = "ImprimirReciboDePagoToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirReciboDePagoToolStripMenuItem, "ImprimirReciboDePagoToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'DesAsociarToolStripMenuItem
        '
        Me.DesAsociarToolStripMenuItem.Image = My.Resources.Resources.delete2
        Me.DesAsociarToolStripMenuItem.Name = "DesAsociarToolStripMenuItem"
        resources.ApplyResources(Me.DesAsociarToolStripMenuItem, "DesAsociarToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'AsignarPagoRemitoToolStripMenuItem
        '
        Me.AsignarPagoRemitoToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.AsignarPagoRemitoToolStripMenuItem.Name = "AsignarPagoRemitoToolStripMenuItem"
        resources.ApplyResources(Me.AsignarPagoRemitoToolStripMenuItem, "AsignarPagoRemitoToolStripMenuItem")
        '
        'lNotaCredito
        '
        Me.lNotaCredito.Name = "lNotaCredito"
        resources.ApplyResources(Me.lNotaCredito, "lNotaCredito")
        '
        'VincularNCARemitoToolStripMenuItem
        '
        Me.VincularNCARemitoToolStripMenuItem.Name = "VincularNCARemitoToolStripMenuItem"
        resources.ApplyResources(Me.VincularNCARemitoToolStripMenuItem, "VincularNCARemitoToolStripMenuItem")
        '
        'tab_his_com
        '
        Me.tab_his_com.Controls.Add(Me.lsaldo1)
        Me.tab_his_com.Controls.Add(Me.chist_comp)
        Me.tab_his_com.Controls.Add(Me.Label11)
        Me.tab_his_com.Controls.Add(Me.lhist_com)
        Me.tab_his_com.Controls.Add(Me.grilla_hist_com)
        resources.ApplyResources(Me.tab_his_com, "tab_his_com")
        Me.tab_his_com.Name = "tab_his_com"
        Me.tab_his_com.UseVisualStyleBackColor = True
        '
        'lsaldo1
        '
        resources.ApplyResources(Me.lsaldo1, "lsaldo1")
        Me.lsaldo1.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo1.Name = "lsaldo1"
        '
        'chist_comp
        '
        Me.chist_comp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.chist_comp, "chist_comp")
        Me.chist_comp.FormattingEnabled = True
        Me.chist_comp.Items.AddRange(New Object() {resources.GetString("chist_comp.Items"), resources.GetString("chist_comp.Items1")})
        Me.chist_comp.Name = "chist_comp"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lhist_com
        '
        resources.ApplyResources(Me.lhist_com, "lhist_com")
        Me.lhist_com.Name = "lhist_com"
        '
        'grilla_hist_com
        '
        Me.grilla_hist_com.AllowUserToAddRows = False
        Me.grilla_hist_com.AllowUserToDeleteRows = False
        Me.grilla_hist_com.AllowUserToOrderColumns = True
        Me.grilla_hist_com.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_hist_com, "grilla_hist_com")
        Me.grilla_hist_com.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_hist_com.ContextMenuStrip = Me.ContextMenuGrillaHistoricoCompra
        Me.grilla_hist_com.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_hist_com.MultiSelect = False
        Me.grilla_hist_com.Name = "grilla_hist_com"
        Me.grilla_hist_com.ReadOnly = True
        Me.grilla_hist_com.RowHeadersVisible = False
        Me.grilla_hist_com.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_hist_com.StandardTab = True
        '
        'ContextMenuGrillaHistoricoCompra
        '
        Me.ContextMenuGrillaHistoricoCompra.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHistoricoCompra, Me.OtroToolStripMenuItem, Me.PagoParcialDeFacturaToolStripMenuItem, Me.ToolStripMenuItem3, Me.EnviarACuentaCorrienteToolStripMenuItem})
        Me.ContextMenuGrillaHistoricoCompra.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuGrillaHistoricoCompra, "ContextMenuGrillaHistoricoCompra")
        '
        'MenuHistoricoCompra
        '
        Me.MenuHistoricoCompra.Image = My.Resources.Resources.view
        Me.MenuHistoricoCompra.Name = "MenuHistoricoCompra"
        resources.ApplyResources(Me.MenuHistoricoCompra, "MenuHistoricoCompra")
        '
        'OtroToolStripMenuItem
        '
        Me.OtroToolStripMenuItem.Image = My.Resources.Resources.tipoiva
        Me.OtroToolStripMenuItem.Name = "OtroToolStripMenuItem"
        resources.ApplyResources(Me.OtroToolStripMenuItem, "OtroToolStripMenuItem")
        '
        'PagoParcialDeFacturaToolStripMenuItem
        '
        Me.PagoParcialDeFacturaToolStripMenuItem.Image = My.Resources.Resources.money_envelope
        Me.PagoParcialDeFacturaToolStripMenuItem.Name = "PagoParcialDeFacturaToolStripMenuItem"
        resources.ApplyResources(Me.PagoParcialDeFacturaToolStripMenuItem, "PagoParcialDeFacturaToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'EnviarACuentaCorrienteToolStripMenuItem
        '
        Me.EnviarACuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.blue_but
        Me.EnviarACuentaCorrienteToolStripMenuItem.Name = "EnviarACuentaCorrienteToolStripMenuItem"
        resources.ApplyResources(Me.EnviarACuentaCorrienteToolStripMenuItem, "EnviarACuentaCorrienteToolStripMenuItem")
        '
        'tab_contacto_tel
        '
        Me.tab_contacto_tel.Controls.Add(Me.lsaldo3)
        Me.tab_contacto_tel.Controls.Add(Me.lreg_3)
        Me.tab_contacto_tel.Controls.Add(Me.grilla_contacto)
        resources.ApplyResources(Me.tab_contacto_tel, "tab_contacto_tel")
        Me.tab_contacto_tel.Name = "tab_contacto_tel"
        Me.tab_contacto_tel.UseVisualStyleBackColor = True
        '
        'lsaldo3
        '
        resources.ApplyResources(Me.lsaldo3, "lsaldo3")
        Me.lsaldo3.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo3.Name = "lsaldo3"
        '
        'lreg_3
        '
        resources.ApplyResources(Me.lreg_3, "lreg_3")
        Me.lreg_3.Name = "lreg_3"
        '
        'grilla_contacto
        '
        Me.grilla_contacto.AllowUserToAddRows = False
        Me.grilla_contacto.AllowUserToDeleteRows = False
        Me.grilla_contacto.AllowUserToOrderColumns = True
        Me.grilla_contacto.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_contacto, "grilla_contacto")
        Me.grilla_contacto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_contacto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_contacto.MultiSelect = False
        Me.grilla_contacto.Name = "grilla_contacto"
        Me.grilla_contacto.ReadOnly = True
        Me.grilla_contacto.RowHeadersVisible = False
        Me.grilla_contacto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_contacto.StandardTab = True
        '
        'tab_ult_compras
        '
        Me.tab_ult_compras.Controls.Add(Me.bExportUltimasCompras)
        Me.tab_ult_compras.Controls.Add(Me.Label19)
        Me.tab_ult_compras.Controls.Add(Me.lsaldo4)
        Me.tab_ult_compras.Controls.Add(Me.lreg_4)
        Me.tab_ult_compras.Controls.Add(Me.grilla_compras)
        resources.ApplyResources(Me.tab_ult_compras, "tab_ult_compras")
        Me.tab_ult_compras.Name = "tab_ult_compras"
        Me.tab_ult_compras.UseVisualStyleBackColor = True
        '
        'bExportUltimasCompras
        '
        resources.ApplyResources(Me.bExportUltimasCompras, "bExportUltimasCompras")
        Me.bExportUltimasCompras.Name = "bExportUltimasCompras"
        Me.bExportUltimasCompras.TabStop = False
        Me.bExportUltimasCompras.UseVisualStyleBackColor = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'lsaldo4
        '
        resources.ApplyResources(Me.lsaldo4, "lsaldo4")
        Me.lsaldo4.ForeColor = System.Drawing.Color.Maroon
        Me.lsaldo4.Name = "lsaldo4"
        '
        'lreg_4
        '
        resources.ApplyResources(Me.lreg_4, "lreg_4")
        Me.lreg_4.Name = "lreg_4"
        '
        'grilla_compras
        '
        Me.grilla_compras.AllowUserToAddRows = False
        Me.grilla_compras.AllowUserToDeleteRows = False
        Me.grilla_compras.AllowUserToOrderColumns = True
        Me.grilla_compras.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_compras, "grilla_compras")
        Me.grilla_compras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_compras.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_compras.MultiSelect = False
        Me.grilla_compras.Name = "grilla_compras"
        Me.grilla_compras.ReadOnly = True
        Me.grilla_compras.RowHeadersVisible = False
        Me.grilla_compras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_compras.StandardTab = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.banner_clientes2
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.printer
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'NotStockCrit
        '
        resources.ApplyResources(Me.NotStockCrit, "NotStockCrit")
        '
        'Clientes_ABM
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Tab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Clientes_ABM"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.tab_abm.ResumeLayout(False)
        Me.tab_abm.PerformLayout()
        Me.tab_ctacte.ResumeLayout(False)
        Me.tab_ctacte.PerformLayout()
        CType(Me.grilla_ctacte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuMovCtaCtte.ResumeLayout(False)
        Me.tab_his_com.ResumeLayout(False)
        Me.tab_his_com.PerformLayout()
        CType(Me.grilla_hist_com, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrillaHistoricoCompra.ResumeLayout(False)
        Me.tab_contacto_tel.ResumeLayout(False)
        Me.tab_contacto_tel.PerformLayout()
        CType(Me.grilla_contacto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_ult_compras.ResumeLayout(False)
        Me.tab_ult_compras.PerformLayout()
        CType(Me.grilla_compras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

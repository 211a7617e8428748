Partial Class Configuracion_ABM
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim OutlookBarButton1 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton2 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton3 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton4 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton5 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton6 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton7 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton8 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Dim OutlookBarButton9 As LanteVia.OutlookStyleControls.OutlookBarButton = New LanteVia.OutlookStyleControls.OutlookBarButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.bImportarSCC = New System.Windows.Forms.ToolStripButton
        Me.menuConfigPtoVenta = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.OutlookBar1 = New LanteVia.OutlookStyleControls.OutlookBar
        Me.conf_MAILS = New System.Windows.Forms.GroupBox
        Me.layuda_MAIL = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.tmail_firma = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.tmail_cuerpo = New System.Windows.Forms.TextBox
        Me.Label129 = New System.Windows.Forms.Label
        Me.tmail_cc = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.tmail_port = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.tmail_user = New System.Windows.Forms.TextBox
        Me.Label125 = New System.Windows.Forms.Label
        Me.tmail_pas = New System.Windows.Forms.TextBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.tmail_from = New System.Windows.Forms.TextBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.tmail_host = New System.Windows.Forms.TextBox
        Me.Label134 = New System.Windows.Forms.Label
        Me.confBD = New System.Windows.Forms.GroupBox
        Me.bRecepcionSCC_Cloud = New System.Windows.Forms.Button
        Me.Label77 = New System.Windows.Forms.Label
        Me.bListarProductosSinActualizar = New System.Windows.Forms.Button
        Me.Label124 = New System.Windows.Forms.Label
        Me.bRecuperoHostActual = New System.Windows.Forms.Button
        Me.Label123 = New System.Windows.Forms.Label
        Me.tdbhost = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.bUploadImages = New System.Windows.Forms.Button
        Me.bActualizaDatosEmpresa = New System.Windows.Forms.Button
        Me.lAyudaUso = New System.Windows.Forms.Label
        Me.tdb_uso = New System.Windows.Forms.ComboBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.tdb_Tiempo = New System.Windows.Forms.ComboBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.bSubirProducto_SCC_Cloud = New System.Windows.Forms.Button
        Me.bProbarConexionRemota = New System.Windows.Forms.Button
        Me.Label99 = New System.Windows.Forms.Label
        Me.tdb_url = New System.Windows.Forms.TextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.tdb_pas = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.tdb_usu = New System.Windows.Forms.TextBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.tdb_hash = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.confFacEle = New System.Windows.Forms.GroupBox
        Me.bDeleteAFIP_TA = New System.Windows.Forms.Button
        Me.tptovta = New System.Windows.Forms.ComboBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.cwsdl_tipo_comp = New System.Windows.Forms.ComboBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.lcuit = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label71 = New System.Windows.Forms.Label
        Me.twsdl_pass = New System.Windows.Forms.TextBox
        Me.bFileBus = New System.Windows.Forms.Button
        Me.Label69 = New System.Windows.Forms.Label
        Me.twsdl_arch = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.cwsdl_fe = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.cwsdl_aut = New System.Windows.Forms.ComboBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.confVentas = New System.Windows.Forms.GroupBox
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.cFormaInicializarVenta = New System.Windows.Forms.ComboBox
        Me.cbusquedaStock = New System.Windows.Forms.CheckBox
        Me.cUniticoProductosVenta = New System.Windows.Forms.CheckBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.tven_lprec = New System.Windows.Forms.ComboBox
        Me.tven_recargo = New System.Windows.Forms.CheckBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.ccant_boton_def = New System.Windows.Forms.ComboBox
        Me.tven_ctacte = New System.Windows.Forms.CheckBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.ven_dias_cad = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.tven_dev = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.tven_est = New System.Windows.Forms.ComboBox
        Me.tven_listas_act = New System.Windows.Forms.CheckBox
        Me.tven_listas = New System.Windows.Forms.CheckBox
        Me.tven_fac = New System.Windows.Forms.CheckBox
        Me.tven_pre = New System.Windows.Forms.CheckBox
        Me.tven_ped = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.tven_ent = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.tven_tip = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ConfSeg = New System.Windows.Forms.GroupBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.Label144 = New System.Windows.Forms.Label
        Me.seg_vis_stock_ven = New System.Windows.Forms.CheckBox
        Me.seg_vis_stock_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.seg_gedit_ven = New System.Windows.Forms.CheckBox
        Me.Label141 = New System.Windows.Forms.Label
        Me.seg_gedit_enc = New System.Windows.Forms.CheckBox
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.tseg_bloq_ctacte_fa = New System.Windows.Forms.TextBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.seg_etiqueta_ven = New System.Windows.Forms.CheckBox
        Me.seg_etiqueta_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.seg_prodopen_ven = New System.Windows.Forms.CheckBox
        Me.seg_prodopen_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.seg_compras_ven = New System.Windows.Forms.CheckBox
        Me.seg_compras_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.seg_lisven_ven_det = New System.Windows.Forms.CheckBox
        Me.seg_lisven_enc_det = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.seg_listodo_ven = New System.Windows.Forms.CheckBox
        Me.seg_listodo_enc = New System.Windows.Forms.CheckBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.tseg_bloq_ctacte = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.tseg_aler_ctacte = New System.Windows.Forms.TextBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.seg_busprod_ven = New System.Windows.Forms.CheckBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.seg_busprod_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.seg_lisven_ven = New System.Windows.Forms.CheckBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.seg_lisven_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.seg_clialt_ven = New System.Windows.Forms.CheckBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.seg_clialt_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.seg_gest_ven = New System.Windows.Forms.CheckBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.seg_gest_enc = New System.Windows.Forms.CheckBox
        Me.seg_det_adm = New System.Windows.Forms.CheckBox
        Me.seg_det_ven = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.seg_det_enc = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.seg_imp_ven = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.seg_imp_enc = New System.Windows.Forms.CheckBox
        Me.seg_mas_adm = New System.Windows.Forms.CheckBox
        Me.seg_mas_ven = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.seg_mas_enc = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.seg_gen_ven = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.seg_gen_enc = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ConfSistema = New System.Windows.Forms.GroupBox
        Me.tptovta_ped = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.tptovta_fis = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.csys_lispre_auto = New System.Windows.Forms.CheckBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.csys_backup_auto = New System.Windows.Forms.CheckBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.csys_decim_fisc = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.civa_fa = New System.Windows.Forms.CheckBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.csys_form_fact = New System.Windows.Forms.ComboBox
        Me.csys_negocio = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.csys_val_cuit = New System.Windows.Forms.CheckBox
        Me.csys_port = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.csys_imp_fis = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.csys_can_rem = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.csys_can_fb = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.csys_can_fa = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.csys_imp_rem = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.csys_imp_fb = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.csys_imp_fa = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.csys_caj = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.csys_dias = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cdec_sys = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ConfBarcode = New System.Windows.Forms.GroupBox
        Me.cVuelto = New System.Windows.Forms.CheckBox
        Me.Label140 = New System.Windows.Forms.Label
        Me.cLimitesCtaCte = New System.Windows.Forms.CheckBox
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.cAlquilerProductos = New System.Windows.Forms.CheckBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.cConsultaPrecioNegRemoto = New System.Windows.Forms.CheckBox
        Me.sys_serv = New System.Windows.Forms.ComboBox
        Me.lBusquedaIncremental = New System.Windows.Forms.Label
        Me.tlista5 = New System.Windows.Forms.TextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.sys_modprecios = New System.Windows.Forms.CheckBox
        Me.tlista4 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.tlista3 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.tlista2 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.tlista1 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lpesable = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.ctic_balanza = New System.Windows.Forms.CheckBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.imp_rem_pre = New System.Windows.Forms.CheckBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.imp_fact_rem = New System.Windows.Forms.CheckBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.csys_subprod = New System.Windows.Forms.CheckBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.sys_prod = New System.Windows.Forms.CheckBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.sys_precios = New System.Windows.Forms.CheckBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.csys_remimg = New System.Windows.Forms.CheckBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.csys_transp = New System.Windows.Forms.CheckBox
        Me.tcod_busq = New System.Windows.Forms.CheckBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label122 = New System.Windows.Forms.Label
        Me.ConfTickets = New System.Windows.Forms.GroupBox
        Me.ctic_UM = New System.Windows.Forms.ComboBox
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.tcodmarsup = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.tcodmarizq = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ccod_font = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.tcod_visua = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.tfac_format = New System.Windows.Forms.ComboBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.ttick_rec = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.ttick_desc = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.trem_format = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.ttex_presup = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.ctic_def = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.tenc_rem = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.ctic_imp = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.ctic_pie_tic = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ctic_enc_tic = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.confCom = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lENTIDAD_LOGIN = New System.Windows.Forms.Label
        Me.ccom_iva = New System.Windows.Forms.ComboBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.tcom_mail = New System.Windows.Forms.TextBox
        Me.pImagenTipo = New System.Windows.Forms.PictureBox
        Me.bSubirImagen = New System.Windows.Forms.Button
        Me.Label75 = New System.Windows.Forms.Label
        Me.tcom_IB = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.tcom_INIACT = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.tcom_codigo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tcom_tel = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tcom_cuit = New System.Windows.Forms.TextBox
        Me.tcom_dir = New System.Windows.Forms.TextBox
        Me.tcom_com = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label145 = New System.Windows.Forms.Label
        Me.cBultoRentabilidad = New System.Windows.Forms.CheckBox
        Me.ToolStrip.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.conf_MAILS.SuspendLayout()
        Me.confBD.SuspendLayout()
        Me.confFacEle.SuspendLayout()
        Me.confVentas.SuspendLayout()
        Me.ConfSeg.SuspendLayout()
        Me.ConfSistema.SuspendLayout()
        Me.ConfBarcode.SuspendLayout()
        Me.ConfTickets.SuspendLayout()
        Me.confCom.SuspendLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Configuracion del Sistema"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuGuardar, Me.ToolStripSeparator5, Me.menuSalir, Me.ToolStripSeparator3, Me.bImportarSCC, Me.menuConfigPtoVenta})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1053, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'menuGuardar
        '
        Me.menuGuardar.Image = My.Resources.Resources.disk_blue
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
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        Me.menuSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuSalir.Name = "menuSalir"
        Me.menuSalir.Size = New System.Drawing.Size(49, 22)
        Me.menuSalir.Text = "Salir"
        Me.menuSalir.ToolTipText = "Salir de Ventana Actual"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'bImportarSCC
        '
        Me.bImportarSCC.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bImportarSCC.Image = My.Resources.Resources.tickets
        Me.bImportarSCC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bImportarSCC.Name = "bImportarSCC"
        Me.bImportarSCC.Size = New System.Drawing.Size(174, 22)
        Me.bImportarSCC.Text = "Importar Productos de SCC "
        Me.bImportarSCC.ToolTipText = "Requerir Reporte con los filtros seleccionados"
        Me.bImportarSCC.Visible = False
        '
        'menuConfigPtoVenta
        '
        Me.menuConfigPtoVenta.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuConfigPtoVenta.Image = My.Resources.Resources.Account
        Me.menuConfigPtoVenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuConfigPtoVenta.Name = "menuConfigPtoVenta"
        Me.menuConfigPtoVenta.Size = New System.Drawing.Size(140, 22)
        Me.menuConfigPtoVenta.Text = "Config. Ptos de Venta"
        Me.menuConfigPtoVenta.ToolTipText = "Salir de Ventana Actual"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 83)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.SplitContainer1.Panel1.Controls.Add(Me.OutlookBar1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.conf_MAILS)
        Me.SplitContainer1.Panel2.Controls.Add(Me.confBD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.confFacEle)
        Me.SplitContainer1.Panel2.Controls.Add(Me.confVentas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ConfSeg)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ConfSistema)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ConfBarcode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ConfTickets)
        Me.SplitContainer1.Panel2.Controls.Add(Me.confCom)
        Me.SplitContainer1.Size = New System.Drawing.Size(1033, 549)
        Me.SplitContainer1.SplitterDistance = 217
        Me.SplitContainer1.TabIndex = 97
        '
        'OutlookBar1
        '
        Me.OutlookBar1.BackColor = System.Drawing.SystemColors.Highlight
        Me.OutlookBar1.ButtonHeight = 30
        OutlookBarButton1.Enabled = True
        OutlookBarButton1.Image = My.Resources.Resources.id_card2
        OutlookBarButton1.Tag = Nothing
        OutlookBarButton1.Text = "Datos Comerciales"
        OutlookBarButton2.Enabled = True
        OutlookBarButton2.Image = My.Resources.Resources.tickets
        OutlookBarButton2.Tag = Nothing
        OutlookBarButton2.Text = "Configurar Tickets"
        OutlookBarButton3.Enabled = True
        OutlookBarButton3.Image = My.Resources.Resources.configuracion
        OutlookBarButton3.Tag = Nothing
        OutlookBarButton3.Text = "Configuracion Sistema"
        OutlookBarButton4.Enabled = True
        OutlookBarButton4.Image = My.Resources.Resources.key1
        OutlookBarButton4.Tag = Nothing
        OutlookBarButton4.Text = "Seguridad"
        OutlookBarButton5.Enabled = True
        OutlookBarButton5.Image = My.Resources.Resources.barcode
        OutlookBarButton5.Tag = Nothing
        OutlookBarButton5.Text = "Configuracion de Modulos"
        OutlookBarButton6.Enabled = True
        OutlookBarButton6.Image = My.Resources.Resources.altaprod
        OutlookBarButton6.Tag = Nothing
        OutlookBarButton6.Text = "Configuracion Ventas"
        OutlookBarButton7.Enabled = True
        OutlookBarButton7.Image = My.Resources.Resources.afip2_ico
        OutlookBarButton7.Tag = Nothing
        OutlookBarButton7.Text = "Factura Electronica"
        OutlookBarButton8.Enabled = True
        OutlookBarButton8.Image = My.Resources.Resources.cloud
        OutlookBarButton8.Tag = Nothing
        OutlookBarButton8.Text = "Conexion a SCC Cloud"
        OutlookBarButton9.Enabled = True
        OutlookBarButton9.Image = My.Resources.Resources.mail
        OutlookBarButton9.Tag = Nothing
        OutlookBarButton9.Text = "Configuracion envio MAILS"
        Me.OutlookBar1.Buttons.Add(OutlookBarButton1)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton2)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton3)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton4)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton5)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton6)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton7)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton8)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton9)
        Me.OutlookBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OutlookBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.OutlookBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutlookBar1.GradientButtonHoverDark = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.OutlookBar1.GradientButtonHoverLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.OutlookBar1.GradientButtonNormalDark = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.OutlookBar1.GradientButtonNormalLight = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.OutlookBar1.GradientButtonSelectedDark = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.OutlookBar1.GradientButtonSelectedLight = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.OutlookBar1.Location = New System.Drawing.Point(0, 0)
        Me.OutlookBar1.Name = "OutlookBar1"
        Me.OutlookBar1.SelectedButton = OutlookBarButton1
        Me.OutlookBar1.Size = New System.Drawing.Size(215, 344)
        Me.OutlookBar1.TabIndex = 2
        '
        'conf_MAILS
        '
        Me.conf_MAILS.Controls.Add(Me.layuda_MAIL)
        Me.conf_MAILS.Controls.Add(Me.Label131)
        Me.conf_MAILS.Controls.Add(Me.tmail_firma)
        Me.conf_MAILS.Controls.Add(Me.Label130)
        Me.conf_MAILS.Controls.Add(Me.tmail_cuerpo)
        Me.conf_MAILS.Controls.Add(Me.Label129)
        Me.conf_MAILS.Controls.Add(Me.tmail_cc)
        Me.conf_MAILS.Controls.Add(Me.Label128)
        Me.conf_MAILS.Controls.Add(Me.tmail_port)
        Me.conf_MAILS.Controls.Add(Me.Label46)
        Me.conf_MAILS.Controls.Add(Me.tmail_user)
        Me.conf_MAILS.Controls.Add(Me.Label125)
        Me.conf_MAILS.Controls.Add(Me.tmail_pas)
        Me.conf_MAILS.Controls.Add(Me.Label126)
        Me.conf_MAILS.Controls.Add(Me.tmail_from)
        Me.conf_MAILS.Controls.Add(Me.Label127)
        Me.conf_MAILS.Controls.Add(Me.tmail_host)
        Me.conf_MAILS.Controls.Add(Me.Label134)
        Me.conf_MAILS.Location = New System.Drawing.Point(765, 485)
        Me.conf_MAILS.Name = "conf_MAILS"
        Me.conf_MAILS.Size = New System.Drawing.Size(572, 52)
        Me.conf_MAILS.TabIndex = 128
        Me.conf_MAILS.TabStop = False
        '
        'layuda_MAIL
        '
        Me.layuda_MAIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.layuda_MAIL.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.layuda_MAIL.Location = New System.Drawing.Point(378, 77)
        Me.layuda_MAIL.Name = "layuda_MAIL"
        Me.layuda_MAIL.Size = New System.Drawing.Size(202, 156)
        Me.layuda_MAIL.TabIndex = 810
        Me.layuda_MAIL.Text = "MENSAHE DE AYUDA"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(21, 362)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(115, 16)
        Me.Label131.TabIndex = 809
        Me.Label131.Text = "Firma del Mensaje"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_firma
        '
        Me.tmail_firma.Location = New System.Drawing.Point(154, 361)
        Me.tmail_firma.Multiline = True
        Me.tmail_firma.Name = "tmail_firma"
        Me.tmail_firma.Size = New System.Drawing.Size(426, 72)
        Me.tmail_firma.TabIndex = 808
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(21, 246)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(127, 16)
        Me.Label130.TabIndex = 807
        Me.Label130.Text = "Mensaje por Defecto"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_cuerpo
        '
        Me.tmail_cuerpo.Location = New System.Drawing.Point(154, 247)
        Me.tmail_cuerpo.Multiline = True
        Me.tmail_cuerpo.Name = "tmail_cuerpo"
        Me.tmail_cuerpo.Size = New System.Drawing.Size(426, 106)
        Me.tmail_cuerpo.TabIndex = 806
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(21, 217)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(119, 16)
        Me.Label129.TabIndex = 224
        Me.Label129.Text = "Enviar Copia a Mail"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_cc
        '
        Me.tmail_cc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_cc.Location = New System.Drawing.Point(154, 216)
        Me.tmail_cc.Name = "tmail_cc"
        Me.tmail_cc.Size = New System.Drawing.Size(208, 22)
        Me.tmail_cc.TabIndex = 805
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(21, 188)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(46, 16)
        Me.Label128.TabIndex = 222
        Me.Label128.Text = "Puerto"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_port
        '
        Me.tmail_port.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_port.Location = New System.Drawing.Point(154, 188)
        Me.tmail_port.MaxLength = 4
        Me.tmail_port.Name = "tmail_port"
        Me.tmail_port.Size = New System.Drawing.Size(71, 22)
        Me.tmail_port.TabIndex = 804
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(21, 160)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(101, 16)
        Me.Label46.TabIndex = 220
        Me.Label46.Text = "Nombre Usuario"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_user
        '
        Me.tmail_user.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_user.Location = New System.Drawing.Point(154, 160)
        Me.tmail_user.Name = "tmail_user"
        Me.tmail_user.Size = New System.Drawing.Size(208, 22)
        Me.tmail_user.TabIndex = 803
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(21, 133)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(65, 16)
        Me.Label125.TabIndex = 219
        Me.Label125.Text = "Password"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_pas
        '
        Me.tmail_pas.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_pas.Location = New System.Drawing.Point(154, 133)
        Me.tmail_pas.Name = "tmail_pas"
        Me.tmail_pas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tmail_pas.Size = New System.Drawing.Size(208, 22)
        Me.tmail_pas.TabIndex = 802
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(21, 105)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(70, 16)
        Me.Label126.TabIndex = 218
        Me.Label126.Text = "Mail From:"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_from
        '
        Me.tmail_from.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_from.Location = New System.Drawing.Point(154, 105)
        Me.tmail_from.Name = "tmail_from"
        Me.tmail_from.Size = New System.Drawing.Size(208, 22)
        Me.tmail_from.TabIndex = 801
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(21, 77)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(119, 16)
        Me.Label127.TabIndex = 217
        Me.Label127.Text = "SMTP Server Host:"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmail_host
        '
        Me.tmail_host.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmail_host.Location = New System.Drawing.Point(154, 77)
        Me.tmail_host.Name = "tmail_host"
        Me.tmail_host.Size = New System.Drawing.Size(208, 22)
        Me.tmail_host.TabIndex = 800
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(14, 28)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(266, 16)
        Me.Label134.TabIndex = 212
        Me.Label134.Text = "CONFIGURACION PARA ENVIO DE MAILS"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'confBD
        '
        Me.confBD.Controls.Add(Me.bRecepcionSCC_Cloud)
        Me.confBD.Controls.Add(Me.Label77)
        Me.confBD.Controls.Add(Me.bListarProductosSinActualizar)
        Me.confBD.Controls.Add(Me.Label124)
        Me.confBD.Controls.Add(Me.bRecuperoHostActual)
        Me.confBD.Controls.Add(Me.Label123)
        Me.confBD.Controls.Add(Me.tdbhost)
        Me.confBD.Controls.Add(Me.Button4)
        Me.confBD.Controls.Add(Me.Button1)
        Me.confBD.Controls.Add(Me.bUploadImages)
        Me.confBD.Controls.Add(Me.bActualizaDatosEmpresa)
        Me.confBD.Controls.Add(Me.lAyudaUso)
        Me.confBD.Controls.Add(Me.tdb_uso)
        Me.confBD.Controls.Add(Me.Label100)
        Me.confBD.Controls.Add(Me.tdb_Tiempo)
        Me.confBD.Controls.Add(Me.Label108)
        Me.confBD.Controls.Add(Me.Label107)
        Me.confBD.Controls.Add(Me.bSubirProducto_SCC_Cloud)
        Me.confBD.Controls.Add(Me.bProbarConexionRemota)
        Me.confBD.Controls.Add(Me.Label99)
        Me.confBD.Controls.Add(Me.tdb_url)
        Me.confBD.Controls.Add(Me.Label101)
        Me.confBD.Controls.Add(Me.tdb_pas)
        Me.confBD.Controls.Add(Me.Label102)
        Me.confBD.Controls.Add(Me.tdb_usu)
        Me.confBD.Controls.Add(Me.Label103)
        Me.confBD.Controls.Add(Me.tdb_hash)
        Me.confBD.Controls.Add(Me.Label111)
        Me.confBD.Location = New System.Drawing.Point(763, 427)
        Me.confBD.Name = "confBD"
        Me.confBD.Size = New System.Drawing.Size(743, 52)
        Me.confBD.TabIndex = 127
        Me.confBD.TabStop = False
        '
        'bRecepcionSCC_Cloud
        '
        Me.bRecepcionSCC_Cloud.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRecepcionSCC_Cloud.Location = New System.Drawing.Point(296, 370)
        Me.bRecepcionSCC_Cloud.Name = "bRecepcionSCC_Cloud"
        Me.bRecepcionSCC_Cloud.Size = New System.Drawing.Size(141, 23)
        Me.bRecepcionSCC_Cloud.TabIndex = 243
        Me.bRecepcionSCC_Cloud.Text = "Recepcion Productos Manual"
        Me.bRecepcionSCC_Cloud.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(15, 54)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(459, 28)
        Me.Label77.TabIndex = 242
        Me.Label77.Text = "Este servicio le permitira efectuar copias de seguridad remotas a SCC Cloud Datab" & _
            "ase de SCC Software. Para activar el servicio contactenos!"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bListarProductosSinActualizar
        '
        Me.bListarProductosSinActualizar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bListarProductosSinActualizar.Location = New System.Drawing.Point(620, 455)
        Me.bListarProductosSinActualizar.Name = "bListarProductosSinActualizar"
        Me.bListarProductosSinActualizar.Size = New System.Drawing.Size(117, 22)
        Me.bListarProductosSinActualizar.TabIndex = 241
        Me.bListarProductosSinActualizar.Text = "Listar Productos p/Act"
        Me.bListarProductosSinActualizar.UseVisualStyleBackColor = True
        Me.bListarProductosSinActualizar.Visible = False
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(160, 319)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(234, 28)
        Me.Label124.TabIndex = 240
        Me.Label124.Text = "** Nombre de equipo que va a efectuar la actualizacion. Vacio no actualiza"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bRecuperoHostActual
        '
        Me.bRecuperoHostActual.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bRecuperoHostActual.Location = New System.Drawing.Point(399, 294)
        Me.bRecuperoHostActual.Name = "bRecuperoHostActual"
        Me.bRecuperoHostActual.Size = New System.Drawing.Size(55, 23)
        Me.bRecuperoHostActual.TabIndex = 239
        Me.bRecuperoHostActual.Text = "Actual"
        Me.bRecuperoHostActual.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(42, 297)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(112, 16)
        Me.Label123.TabIndex = 237
        Me.Label123.Text = "Equipo Actualiza:"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdbhost
        '
        Me.tdbhost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdbhost.Location = New System.Drawing.Point(162, 294)
        Me.tdbhost.Name = "tdbhost"
        Me.tdbhost.Size = New System.Drawing.Size(231, 22)
        Me.tdbhost.TabIndex = 221
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(620, 430)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(117, 22)
        Me.Button4.TabIndex = 236
        Me.Button4.Text = "Subir Productos sin Act"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(620, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 23)
        Me.Button1.TabIndex = 235
        Me.Button1.Text = "Subir Img Portada"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'bUploadImages
        '
        Me.bUploadImages.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bUploadImages.Location = New System.Drawing.Point(620, 403)
        Me.bUploadImages.Name = "bUploadImages"
        Me.bUploadImages.Size = New System.Drawing.Size(117, 23)
        Me.bUploadImages.TabIndex = 230
        Me.bUploadImages.Text = "Subir Todas Imagenes"
        Me.bUploadImages.UseVisualStyleBackColor = True
        Me.bUploadImages.Visible = False
        '
        'bActualizaDatosEmpresa
        '
        Me.bActualizaDatosEmpresa.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bActualizaDatosEmpresa.Location = New System.Drawing.Point(620, 481)
        Me.bActualizaDatosEmpresa.Name = "bActualizaDatosEmpresa"
        Me.bActualizaDatosEmpresa.Size = New System.Drawing.Size(117, 23)
        Me.bActualizaDatosEmpresa.TabIndex = 229
        Me.bActualizaDatosEmpresa.Text = "Act Empresa"
        Me.bActualizaDatosEmpresa.UseVisualStyleBackColor = True
        Me.bActualizaDatosEmpresa.Visible = False
        '
        'lAyudaUso
        '
        Me.lAyudaUso.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAyudaUso.Location = New System.Drawing.Point(398, 243)
        Me.lAyudaUso.Name = "lAyudaUso"
        Me.lAyudaUso.Size = New System.Drawing.Size(266, 40)
        Me.lAyudaUso.TabIndex = 228
        Me.lAyudaUso.Text = "Seleccione modulo que desea enviar a SCC Cloud"
        '
        'tdb_uso
        '
        Me.tdb_uso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tdb_uso.FormattingEnabled = True
        Me.tdb_uso.Items.AddRange(New Object() {"Productos"})
        Me.tdb_uso.Location = New System.Drawing.Point(161, 240)
        Me.tdb_uso.Name = "tdb_uso"
        Me.tdb_uso.Size = New System.Drawing.Size(231, 21)
        Me.tdb_uso.TabIndex = 227
        '
        'Label100
        '
        Me.Label100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(71, 243)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(80, 16)
        Me.Label100.TabIndex = 226
        Me.Label100.Text = "Uso:"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdb_Tiempo
        '
        Me.tdb_Tiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tdb_Tiempo.FormattingEnabled = True
        Me.tdb_Tiempo.Items.AddRange(New Object() {"0", "30", "60", "120", "240"})
        Me.tdb_Tiempo.Location = New System.Drawing.Point(162, 267)
        Me.tdb_Tiempo.Name = "tdb_Tiempo"
        Me.tdb_Tiempo.Size = New System.Drawing.Size(61, 21)
        Me.tdb_Tiempo.TabIndex = 220
        '
        'Label108
        '
        Me.Label108.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(229, 270)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(234, 16)
        Me.Label108.TabIndex = 219
        Me.Label108.Text = "** Tiempo de Actualizacion en Min"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label107
        '
        Me.Label107.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(72, 270)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(80, 16)
        Me.Label107.TabIndex = 218
        Me.Label107.Text = "Tiempo Act:"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bSubirProducto_SCC_Cloud
        '
        Me.bSubirProducto_SCC_Cloud.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSubirProducto_SCC_Cloud.Location = New System.Drawing.Point(162, 369)
        Me.bSubirProducto_SCC_Cloud.Name = "bSubirProducto_SCC_Cloud"
        Me.bSubirProducto_SCC_Cloud.Size = New System.Drawing.Size(117, 23)
        Me.bSubirProducto_SCC_Cloud.TabIndex = 217
        Me.bSubirProducto_SCC_Cloud.Text = "Subir Productos Manual"
        Me.bSubirProducto_SCC_Cloud.UseVisualStyleBackColor = True
        '
        'bProbarConexionRemota
        '
        Me.bProbarConexionRemota.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bProbarConexionRemota.Location = New System.Drawing.Point(398, 185)
        Me.bProbarConexionRemota.Name = "bProbarConexionRemota"
        Me.bProbarConexionRemota.Size = New System.Drawing.Size(55, 23)
        Me.bProbarConexionRemota.TabIndex = 224
        Me.bProbarConexionRemota.Text = "Probar"
        Me.bProbarConexionRemota.UseVisualStyleBackColor = True
        '
        'Label99
        '
        Me.Label99.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(44, 105)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(112, 16)
        Me.Label99.TabIndex = 216
        Me.Label99.Text = "Host: "
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdb_url
        '
        Me.tdb_url.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdb_url.Location = New System.Drawing.Point(161, 102)
        Me.tdb_url.Name = "tdb_url"
        Me.tdb_url.Size = New System.Drawing.Size(231, 22)
        Me.tdb_url.TabIndex = 225
        '
        'Label101
        '
        Me.Label101.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(44, 160)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(112, 16)
        Me.Label101.TabIndex = 215
        Me.Label101.Text = "Contraseña:"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdb_pas
        '
        Me.tdb_pas.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdb_pas.Location = New System.Drawing.Point(162, 158)
        Me.tdb_pas.Name = "tdb_pas"
        Me.tdb_pas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tdb_pas.Size = New System.Drawing.Size(231, 22)
        Me.tdb_pas.TabIndex = 223
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(40, 132)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(112, 16)
        Me.Label102.TabIndex = 214
        Me.Label102.Text = "Usuario:"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdb_usu
        '
        Me.tdb_usu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdb_usu.Location = New System.Drawing.Point(162, 130)
        Me.tdb_usu.Name = "tdb_usu"
        Me.tdb_usu.Size = New System.Drawing.Size(231, 22)
        Me.tdb_usu.TabIndex = 222
        '
        'Label103
        '
        Me.Label103.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(21, 190)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(135, 16)
        Me.Label103.TabIndex = 213
        Me.Label103.Text = "Base de Datos: "
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tdb_hash
        '
        Me.tdb_hash.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdb_hash.Location = New System.Drawing.Point(162, 186)
        Me.tdb_hash.Name = "tdb_hash"
        Me.tdb_hash.Size = New System.Drawing.Size(230, 22)
        Me.tdb_hash.TabIndex = 221
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(14, 28)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(157, 16)
        Me.Label111.TabIndex = 212
        Me.Label111.Text = "Conectar a SCC CLOUD"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'confFacEle
        '
        Me.confFacEle.Controls.Add(Me.bDeleteAFIP_TA)
        Me.confFacEle.Controls.Add(Me.tptovta)
        Me.confFacEle.Controls.Add(Me.Label110)
        Me.confFacEle.Controls.Add(Me.cwsdl_tipo_comp)
        Me.confFacEle.Controls.Add(Me.Label76)
        Me.confFacEle.Controls.Add(Me.Label73)
        Me.confFacEle.Controls.Add(Me.lcuit)
        Me.confFacEle.Controls.Add(Me.Button2)
        Me.confFacEle.Controls.Add(Me.Label71)
        Me.confFacEle.Controls.Add(Me.twsdl_pass)
        Me.confFacEle.Controls.Add(Me.bFileBus)
        Me.confFacEle.Controls.Add(Me.Label69)
        Me.confFacEle.Controls.Add(Me.twsdl_arch)
        Me.confFacEle.Controls.Add(Me.Label68)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class

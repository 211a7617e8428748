Partial Class Productos_ABM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productos_ABM))
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EnviarAEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuContextualImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CambiarCodigoAProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.mrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSalir = New System.Windows.Forms.ToolStripButton()
        Me.bEnviarEtiquetas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuCambiarCodigo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.bEnviarWeb = New System.Windows.Forms.ToolStripButton()
        Me.bVerRemoto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.bClonarProducto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lImpIntNeto = New System.Windows.Forms.Label()
        Me.lxxxxxxxxPorcentaje = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.timpInterno = New System.Windows.Forms.TextBox()
        Me.cEstado = New System.Windows.Forms.ComboBox()
        Me.calquiler = New System.Windows.Forms.CheckBox()
        Me.tcod_sku = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.tp3 = New System.Windows.Forms.TextBox()
        Me.tp2 = New System.Windows.Forms.TextBox()
        Me.tp1 = New System.Windows.Forms.TextBox()
        Me.tcostoProv = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.tcosto_flete = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tcantponderada = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cserv = New System.Windows.Forms.ComboBox()
        Me.lserv = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ctipo = New System.Windows.Forms.ComboBox()
        Me.ccolor = New System.Windows.Forms.TextBox()
        Me.ctalle = New System.Windows.Forms.TextBox()
        Me.tpre5 = New System.Windows.Forms.TextBox()
        Me.lLista5 = New System.Windows.Forms.Label()
        Me.tren5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.bCodigoAutomatico = New System.Windows.Forms.Button()
        Me.cOferta = New System.Windows.Forms.CheckBox()
        Me.lneto = New System.Windows.Forms.Label()
        Me.csubprod = New System.Windows.Forms.CheckBox()
        Me.cunid = New System.Windows.Forms.ComboBox()
        Me.cprod_bal = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cAlertaON = New System.Windows.Forms.CheckBox()
        Me.tpre4 = New System.Windows.Forms.TextBox()
        Me.lLista4 = New System.Windows.Forms.Label()
        Me.tren4 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cproduccion = New System.Windows.Forms.CheckBox()
        Me.cmatprim = New System.Windows.Forms.CheckBox()
        Me.lmoneda = New System.Windows.Forms.Label()
        Me.cmoneda = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.crub3 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.crub2 = New System.Windows.Forms.ComboBox()
        Me.cweb = New System.Windows.Forms.CheckBox()
        Me.bSubirImagen = New System.Windows.Forms.Button()
        Me.pImagenTipo = New System.Windows.Forms.PictureBox()
        Me.crent = New System.Windows.Forms.CheckBox()
        Me.cman = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.caler = New System.Windows.Forms.CheckBox()
        Me.tpre1 = New System.Windows.Forms.TextBox()
        Me.tpre2 = New System.Windows.Forms.TextBox()
        Me.tren2 = New System.Windows.Forms.TextBox()
        Me.tren1 = New System.Windows.Forms.TextBox()
        Me.tpre3 = New System.Windows.Forms.TextBox()
        Me.lLista3 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tren3 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tobs = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cprov = New System.Windows.Forms.ComboBox()
        Me.tubi = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tcod = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tdes = New System.Windows.Forms.TextBox()
        Me.tcodalt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmar = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.crub = New System.Windows.Forms.ComboBox()
        Me.graf_stock = New ZedGraph.ZedGraphControl()
        Me.tstoped = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tstocri = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tstoact = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lLista2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lLista1 = New System.Windows.Forms.Label()
        Me.tprecos = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.civa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chab = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tabAtributos = New System.Windows.Forms.TabPage()
        Me.chab_att = New System.Windows.Forms.CheckBox()
        Me.cVisualizaDescripcion = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tatt_id = New System.Windows.Forms.TextBox()
        Me.grilla_atributos = New System.Windows.Forms.DataGridView()
        Me.contextAtributo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEliminaAtributo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tatt_stock = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.catt2 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tatt_det2 = New System.Windows.Forms.TextBox()
        Me.catt1 = New System.Windows.Forms.ComboBox()
        Me.layudaAtrib = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tatt_det1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lcant_prod_aso = New System.Windows.Forms.Label()
        Me.tbus_prod_aso = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grilla_productos_asociados = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lcant_prov_aso = New System.Windows.Forms.Label()
        Me.tbus_prov_aso = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.grilla_proveedor_asociado = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lhistorico = New System.Windows.Forms.Label()
        Me.tbus_prov = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.grilla_historico = New System.Windows.Forms.DataGridView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.grilla_produccion = New System.Windows.Forms.DataGridView()
        Me.Context_MatPrima = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEliminarMatPrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.lcosto = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.bGuardarGestionCostos = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cgestioncosto = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.layudaSubProd = New System.Windows.Forms.Label()
        Me.bEnviarPrecio = New System.Windows.Forms.Button()
        Me.ltotal = New System.Windows.Forms.Label()
        Me.grilla_subprod = New System.Windows.Forms.DataGridView()
        Me.Context_SubProd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirFichaProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.tc_rent = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cBulk_Precio_Cantidades = New System.Windows.Forms.CheckBox()
        Me.bGeneroCodigoAuto = New System.Windows.Forms.Button()
        Me.lAyudaBulto = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tc_descrip = New System.Windows.Forms.TextBox()
        Me.bGuardoBulto = New System.Windows.Forms.Button()
        Me.tc_prebul = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tc_canbul = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tc_cod_bul = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.grilla_bultos = New System.Windows.Forms.DataGridView()
        Me.Context_Bulto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.bNuevoBulto = New System.Windows.Forms.ToolStripMenuItem()
        Me.bModificarBulto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.bEliminaBulto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.lcostoSuc = New System.Windows.Forms.Label()
        Me.grilla_productos_costo = New System.Windows.Forms.DataGridView()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.cvps = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.cActualizarTodosDepositos = New System.Windows.Forms.CheckBox()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAtributos.SuspendLayout()
        CType(Me.grilla_atributos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextAtributo.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.grilla_productos_asociados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.grilla_proveedor_asociado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.grilla_historico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.grilla_produccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_MatPrima.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla_subprod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_SubProd.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.grilla_bultos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context_Bulto.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.grilla_productos_costo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarAEtiquetasToolStripMenuItem, Me.MenuContextualImprimir, Me.ToolStripMenuItem6, Me.CambiarCodigoAProductoToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.ContextMenuGrilla, "ContextMenuGrilla")
        '
        'EnviarAEtiquetasToolStripMenuItem
        '
        Me.EnviarAEtiquetasToolStripMenuItem.Image = My.Resources.Resources.arrow_right_blue
        Me.EnviarAEtiquetasToolStripMenuItem.Name = "EnviarAEtiquetasToolStripMenuItem"
        resources.ApplyResources(Me.EnviarAEtiquetasToolStripMenuItem, "EnviarAEtiquetasToolStripMenuItem")
        '
        'MenuContextualImprimir
        '
        Me.MenuContextualImprimir.Image = My.Resources.Resources.printer
        Me.MenuContextualImprimir.Name = "MenuContextualImprimir"
        resources.ApplyResources(Me.MenuContextualImprimir, "MenuContextualImprimir")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'CambiarCodigoAProductoToolStripMenuItem
        '
        Me.CambiarCodigoAProductoToolStripMenuItem.Name = "CambiarCodigoAProductoToolStripMenuItem"
        resources.ApplyResources(Me.CambiarCodigoAProductoToolStripMenuItem, "CambiarCodigoAProductoToolStripMenuItem")
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mrefresh, Me.ToolStripSeparator4, Me.menuNuevo, Me.ToolStripSeparator7, Me.menuGuardar, Me.ToolStripSeparator5, Me.menuEliminar, Me.ToolStripSeparator3, Me.menuSalir, Me.bEnviarEtiquetas, Me.ToolStripSeparator12, Me.menuCambiarCodigo, Me.ToolStripSeparator11, Me.bEnviarWeb, Me.bVerRemoto, Me.ToolStripSeparator8, Me.bClonarProducto})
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
        'bEnviarEtiquetas
        '
        Me.bEnviarEtiquetas.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bEnviarEtiquetas.Image = My.Resources.Resources.etiqueta_dondola
        resources.ApplyResources(Me.bEnviarEtiquetas, "bEnviarEtiquetas")
        Me.bEnviarEtiquetas.Name = "bEnviarEtiquetas"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'menuCambiarCodigo
        '
        Me.menuCambiarCodigo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuCambiarCodigo.Image = My.Resources.Resources.bullet_triangle_yellow
        resources.ApplyResources(Me.menuCambiarCodigo, "menuCambiarCodigo")
        Me.menuCambiarCodigo.Name = "menuCambiarCodigo"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'bEnviarWeb
        '
        Me.bEnviarWeb.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bEnviarWeb.Image = My.Resources.Resources.website
        resources.ApplyResources(Me.bEnviarWeb, "bEnviarWeb")
        Me.bEnviarWeb.Name = "bEnviarWeb"
        '
        'bVerRemoto
        '
        Me.bVerRemoto.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bVerRemoto.Name = "bVerRemoto"
        Me.bVerRemoto.Text = "Ver en la Web"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'bClonarProducto
        '
        Me.bClonarProducto.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bClonarProducto.Image = My.Resources.Resources.data
        resources.ApplyResources(Me.bClonarProducto, "bClonarProducto")
        Me.bClonarProducto.Name = "bClonarProducto"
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
        Me.Tab.Controls.Add(Me.TabPage1)
        Me.Tab.Controls.Add(Me.tabAtributos)
        Me.Tab.Controls.Add(Me.TabPage2)
        Me.Tab.Controls.Add(Me.TabPage3)
        Me.Tab.Controls.Add(Me.TabPage4)
        Me.Tab.Controls.Add(Me.TabPage5)
        Me.Tab.Controls.Add(Me.TabPage6)
        Me.Tab.Controls.Add(Me.TabPage7)
        Me.Tab.Controls.Add(Me.TabPage8)
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.lImpIntNeto)
        Me.TabPage1.Controls.Add(Me.lxxxxxxxxPorcentaje)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.timpInterno)
        Me.TabPage1.Controls.Add(Me.cEstado)
        Me.TabPage1.Controls.Add(Me.calquiler)
        Me.TabPage1.Controls.Add(Me.tcod_sku)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.tp3)
        Me.TabPage1.Controls.Add(Me.tp2)
        Me.TabPage1.Controls.Add(Me.tp1)
        Me.TabPage1.Controls.Add(Me.tcostoProv)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.tcosto_flete)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.tcantponderada)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.cserv)
        Me.TabPage1.Controls.Add(Me.lserv)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.ctipo)
        Me.TabPage1.Controls.Add(Me.ccolor)
        Me.TabPage1.Controls.Add(Me.ctalle)
        Me.TabPage1.Controls.Add(Me.tpre5)
        Me.TabPage1.Controls.Add(Me.lLista5)
        Me.TabPage1.Controls.Add(Me.tren5)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.bCodigoAutomatico)
        Me.TabPage1.Controls.Add(Me.cOferta)
        Me.TabPage1.Controls.Add(Me.lneto)
        Me.TabPage1.Controls.Add(Me.csubprod)
        Me.TabPage1.Controls.Add(Me.cunid)
        Me.TabPage1.Controls.Add(Me.cprod_bal)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.cAlertaON)
        Me.TabPage1.Controls.Add(Me.tpre4)
        Me.TabPage1.Controls.Add(Me.lLista4)
        Me.TabPage1.Controls.Add(Me.tren4)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.cproduccion)
        Me.TabPage1.Controls.Add(Me.cmatprim)
        Me.TabPage1.Controls.Add(Me.lmoneda)
        Me.TabPage1.Controls.Add(Me.cmoneda)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.crub3)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.crub2)
        Me.TabPage1.Controls.Add(Me.cweb)
        Me.TabPage1.Controls.Add(Me.bSubirImagen)
        Me.TabPage1.Controls.Add(Me.pImagenTipo)
        Me.TabPage1.Controls.Add(Me.crent)
        Me.TabPage1.Controls.Add(Me.cman)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.caler)
        Me.TabPage1.Controls.Add(Me.tpre1)
        Me.TabPage1.Controls.Add(Me.tpre2)
        Me.TabPage1.Controls.Add(Me.tren2)
        Me.TabPage1.Controls.Add(Me.tren1)
        Me.TabPage1.Controls.Add(Me.tpre3)
        Me.TabPage1.Controls.Add(Me.lLista3)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.tren3)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.tobs)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.cprov)
        Me.TabPage1.Controls.Add(Me.tubi)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.tcod)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.tdes)
        Me.TabPage1.Controls.Add(Me.tcodalt)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.cmar)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.crub)
        Me.TabPage1.Controls.Add(Me.graf_stock)
        Me.TabPage1.Controls.Add(Me.tstoped)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.tstocri)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.tstoact)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.lLista2)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.lLista1)
        Me.TabPage1.Controls.Add(Me.tprecos)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.civa)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.chab)
        Me.TabPage1.Controls.Add(Me.ShapeContainer1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lImpIntNeto
        '
        resources.ApplyResources(Me.lImpIntNeto, "lImpIntNeto")
        Me.lImpIntNeto.Name = "lImpIntNeto"
        '
        'lxxxxxxxxPorcentaje
        '
        resources.ApplyResources(Me.lxxxxxxxxPorcentaje, "lxxxxxxxxPorcentaje")
        Me.lxxxxxxxxPorcentaje.Name = "lxxxxxxxxPorcentaje"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'timpInterno
        '
        Me.timpInterno.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        resources.ApplyResources(Me.timpInterno, "timpInterno")
        Me.timpInterno.Name = "timpInterno"
        '
        'cEstado
        '
        Me.cEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cEstado, "cEstado")
        Me.cEstado.FormattingEnabled = True
        Me.cEstado.Items.AddRange(New Object() {resources.GetString("cEstado.Items"), resources.GetString("cEstado.Items1"), resources.GetString("cEstado.Items2"), resources.GetString("cEstado.Items3"), resources.GetString("cEstado.Items4"), resources.GetString("cEstado.Items5")})
        Me.cEstado.Name = "cEstado"
        Me.cEstado.TabStop = False
        '
        'calquiler
        '
        resources.ApplyResources(Me.calquiler, "calquiler")
        Me.calquiler.Name = "calquiler"
        Me.calquiler.UseVisualStyleBackColor = True
        '
        'tcod_sku
        '
        Me.tcod_sku.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tcod_sku, "tcod_sku")
        Me.tcod_sku.Name = "tcod_sku"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'tp3
        '
        resources.ApplyResources(Me.tp3, "tp3")
        Me.tp3.Name = "tp3"
        '
        'tp2
        '
        resources.ApplyResources(Me.tp2, "tp2")
        Me.tp2.Name = "tp2"
        '
        'tp1
        '
        resources.ApplyResources(Me.tp1, "tp1")
        Me.tp1.Name = "tp1"
        '
        'tcostoProv
        '
        resources.ApplyResources(Me.tcostoProv, "tcostoProv")
        Me.tcostoProv.Name = "tcostoProv"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'tcosto_flete
        '
        resources.ApplyResources(Me.tcosto_flete, "tcosto_flete")
        Me.tcosto_flete.Name = "tcosto_flete"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'tcantponderada
        '
        Me.tcantponderada.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.tcantponderada, "tcantponderada")
        Me.tcantponderada.Name = "tcantponderada"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'cserv
        '
        Me.cserv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cserv, "cserv")
        Me.cserv.FormattingEnabled = True
        Me.cserv.Items.AddRange(New Object() {resources.GetString("cserv.Items"), resources.GetString("cserv.Items1"), resources.GetString("cserv.Items2")})
        Me.cserv.Name = "cserv"
        Me.cserv.TabStop = False
        '
        'lserv
        '
        resources.ApplyResources(Me.lserv, "lserv")
        Me.lserv.Name = "lserv"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'ctipo
        '
        resources.ApplyResources(Me.ctipo, "ctipo")
        Me.ctipo.FormattingEnabled = True
        Me.ctipo.Name = "ctipo"
        '
        'ccolor
        '
        Me.ccolor.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        resources.ApplyResources(Me.ccolor, "ccolor")
        Me.ccolor.Name = "ccolor"
        '
        'ctalle
        '
        Me.ctalle.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        resources.ApplyResources(Me.ctalle, "ctalle")
        Me.ctalle.Name = "ctalle"
        '
        'tpre5
        '
        resources.ApplyResources(Me.tpre5, "tpre5")
        Me.tpre5.Name = "tpre5"
        '
        'lLista5
        '
        resources.ApplyResources(Me.lLista5, "lLista5")
        Me.lLista5.Name = "lLista5"
        '
        'tren5
        '
        resources.ApplyResources(Me.tren5, "tren5")
        Me.tren5.Name = "tren5"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'bCodigoAutomatico
        '
        resources.ApplyResources(Me.bCodigoAutomatico, "bCodigoAutomatico")
        Me.bCodigoAutomatico.Name = "bCodigoAutomatico"
        Me.bCodigoAutomatico.TabStop = False
        Me.bCodigoAutomatico.UseVisualStyleBackColor = True
        '
        'cOferta
        '
        resources.ApplyResources(Me.cOferta, "cOferta")
        Me.cOferta.Name = "cOferta"
        Me.cOferta.UseVisualStyleBackColor = True
        '
        'lneto
        '
        resources.ApplyResources(Me.lneto, "lneto")
        Me.lneto.Name = "lneto"
        '
        'csubprod
        '
        resources.ApplyResources(Me.csubprod, "csubprod")
        Me.csubprod.Name = "csubprod"
        Me.csubprod.UseVisualStyleBackColor = True
        '
        'cunid
        '
        Me.cunid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cunid, "cunid")
        Me.cunid.FormattingEnabled = True
        Me.cunid.Name = "cunid"
        Me.cunid.TabStop = False
        '
        'cprod_bal
        '
        resources.ApplyResources(Me.cprod_bal, "cprod_bal")
        Me.cprod_bal.Name = "cprod_bal"
        Me.cprod_bal.UseVisualStyleBackColor = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'cAlertaON
        '
        resources.ApplyResources(Me.cAlertaON, "cAlertaON")
        Me.cAlertaON.Name = "cAlertaON"
        Me.cAlertaON.UseVisualStyleBackColor = True
        '
        'tpre4
        '
        resources.ApplyResources(Me.tpre4, "tpre4")
        Me.tpre4.Name = "tpre4"
        '
        'lLista4
        '
        resources.ApplyResources(Me.lLista4, "lLista4")
        Me.lLista4.Name = "lLista4"
        '
        'tren4
        '
        resources.ApplyResources(Me.tren4, "tren4")
        Me.tren4.Name = "tren4"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'cproduccion
        '
        resources.ApplyResources(Me.cproduccion, "cproduccion")
        Me.cproduccion.Name = "cproduccion"
        Me.cproduccion.UseVisualStyleBackColor = True
        '
        'cmatprim
        '
        resources.ApplyResources(Me.cmatprim, "cmatprim")
        Me.cmatprim.Name = "cmatprim"
        Me.cmatprim.UseVisualStyleBackColor = True
        '
        'lmoneda
        '
        resources.ApplyResources(Me.lmoneda, "lmoneda")
        Me.lmoneda.Name = "lmoneda"
        '
        'cmoneda
        '
        resources.ApplyResources(Me.cmoneda, "cmoneda")
        Me.cmoneda.FormattingEnabled = True
        Me.cmoneda.Name = "cmoneda"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'crub3
        '
        resources.ApplyResources(Me.crub3, "crub3")
        Me.crub3.FormattingEnabled = True
        Me.crub3.Name = "crub3"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'crub2
        '
        resources.ApplyResources(Me.crub2, "crub2")
        Me.crub2.FormattingEnabled = True
        Me.crub2.Name = "crub2"
        '
        'cweb
        '
        resources.ApplyResources(Me.cweb, "cweb")
        Me.cweb.Name = "cweb"
        Me.cweb.UseVisualStyleBackColor = True
        '
        'bSubirImagen
        '
        resources.ApplyResources(Me.bSubirImagen, "bSubirImagen")
        Me.bSubirImagen.Image = My.Resources.Resources.ico_upload_16x16
        Me.bSubirImagen.Name = "bSubirImagen"
        Me.bSubirImagen.UseVisualStyleBackColor = True
        '
        'pImagenTipo
        '
        Me.pImagenTipo.Image = My.Resources.Resources.imagen_no_disponible2
        resources.ApplyResources(Me.pImagenTipo, "pImagenTipo")
        Me.pImagenTipo.Name = "pImagenTipo"
        Me.pImagenTipo.TabStop = False
        '
        'crent
        '
        resources.ApplyResources(Me.crent, "crent")
        Me.crent.Name = "crent"
        Me.crent.UseVisualStyleBackColor = True
        '
        'cman
        '
        resources.ApplyResources(Me.cman, "cman")
        Me.cman.Name = "cman"
        Me.cman.UseVisualStyleBackColor = True
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'caler
        '
        resources.ApplyResources(Me.caler, "caler")
        Me.caler.Name = "caler"
        Me.caler.UseVisualStyleBackColor = True
        '
        'tpre1
        '
        resources.ApplyResources(Me.tpre1, "tpre1")
        Me.tpre1.Name = "tpre1"
        '
        'tpre2
        '
        resources.ApplyResources(Me.tpre2, "tpre2")
        Me.tpre2.Name = "tpre2"
        '
        'tren2
        '
        resources.ApplyResources(Me.tren2, "tren2")
        Me.tren2.Name = "tren2"
        '
        'tren1
        '
        resources.ApplyResources(Me.tren1, "tren1")
        Me.tren1.Name = "tren1"
        '
        'tpre3
        '
        resources.ApplyResources(Me.tpre3, "tpre3")
        Me.tpre3.Name = "tpre3"
        '
        'lLista3
        '
        resources.ApplyResources(Me.lLista3, "lLista3")
        Me.lLista3.Name = "lLista3"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'tren3
        '
        resources.ApplyResources(Me.tren3, "tren3")
        Me.tren3.Name = "tren3"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'tobs
        '
        resources.ApplyResources(Me.tobs, "tobs")
        Me.tobs.Name = "tobs"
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
        'cprov
        '
        resources.ApplyResources(Me.cprov, "cprov")
        Me.cprov.FormattingEnabled = True
        Me.cprov.Name = "cprov"
        '
        'tubi
        '
        Me.tubi.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tubi, "tubi")
        Me.tubi.Name = "tubi"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'tcod
        '
        Me.tcod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.tcod, "tcod")
        Me.tcod.Name = "tcod"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'tdes
        '
        resources.ApplyResources(Me.tdes, "tdes")
        Me.tdes.Name = "tdes"
        '
        'tcodalt
        '
        Me.tcodalt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tcodalt, "tcodalt")
        Me.tcodalt.Name = "tcodalt"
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
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'cmar
        '
        resources.ApplyResources(Me.cmar, "cmar")
        Me.cmar.FormattingEnabled = True
        Me.cmar.Name = "cmar"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'crub
        '
        resources.ApplyResources(Me.crub, "crub")
        Me.crub.FormattingEnabled = True
        Me.crub.Name = "crub"
        '
        'graf_stock
        '
        Me.graf_stock.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.graf_stock.BackColor = System.Drawing.Color.Transparent
        Me.graf_stock.EditButtons = System.Windows.Forms.MouseButtons.None
        Me.graf_stock.EditModifierKeys = System.Windows.Forms.Keys.None
        resources.ApplyResources(Me.graf_stock, "graf_stock")
        Me.graf_stock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.graf_stock.IsEnableHPan = False
        Me.graf_stock.IsEnableHZoom = False
        Me.graf_stock.IsEnableVPan = False
        Me.graf_stock.IsEnableVZoom = False
        Me.graf_stock.IsPrintFillPage = False
        Me.graf_stock.IsPrintKeepAspectRatio = False
        Me.graf_stock.IsPrintScaleAll = False
        Me.graf_stock.IsShowContextMenu = False
        Me.graf_stock.IsShowCopyMessage = False
        Me.graf_stock.LinkButtons = System.Windows.Forms.MouseButtons.None
        Me.graf_stock.LinkModifierKeys = System.Windows.Forms.Keys.None
        Me.graf_stock.Name = "graf_stock"
        Me.graf_stock.ScrollGrace = 0R
        Me.graf_stock.ScrollMaxX = 0R
        Me.graf_stock.ScrollMaxY = 0R
        Me.graf_stock.ScrollMaxY2 = 0R
        Me.graf_stock.ScrollMinX = 0R
        Me.graf_stock.ScrollMinY = 0R
        Me.graf_stock.ScrollMinY2 = 0R
        Me.graf_stock.ZoomButtons = System.Windows.Forms.MouseButtons.None
        '
        'tstoped
        '
        Me.tstoped.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.tstoped, "tstoped")
        Me.tstoped.Name = "tstoped"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'tstocri
        '
        Me.tstocri.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.tstocri, "tstocri")
        Me.tstocri.Name = "tstocri"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'tstoact
        '
        Me.tstoact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.tstoact, "tstoact")
        Me.tstoact.Name = "tstoact"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lLista2
        '
        resources.ApplyResources(Me.lLista2, "lLista2")
        Me.lLista2.Name = "lLista2"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lLista1
        '
        resources.ApplyResources(Me.lLista1, "lLista1")
        Me.lLista1.Name = "lLista1"
        '
        'tprecos
        '
        resources.ApplyResources(Me.tprecos, "tprecos")
        Me.tprecos.Name = "tprecos"
        Me.tprecos.ReadOnly = True
        Me.tprecos.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'civa
        '
        Me.civa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.civa, "civa")
        Me.civa.FormattingEnabled = True
        Me.civa.Name = "civa"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chab
        '
        resources.ApplyResources(Me.chab, "chab")
        Me.chab.Checked = True
        Me.chab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chab.Name = "chab"
        Me.chab.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        '
        'tabAtributos
        '
        Me.tabAtributos.Controls.Add(Me.chab_att)
        Me.tabAtributos.Controls.Add(Me.cVisualizaDescripcion)
        Me.tabAtributos.Controls.Add(Me.Label17)
        Me.tabAtributos.Controls.Add(Me.tatt_id)
        Me.tabAtributos.Controls.Add(Me.grilla_atributos)
        Me.tabAtributos.Controls.Add(Me.tatt_stock)
        Me.tabAtributos.Controls.Add(Me.Label23)
        Me.tabAtributos.Controls.Add(Me.catt2)
        Me.tabAtributos.Controls.Add(Me.Label36)
        Me.tabAtributos.Controls.Add(Me.tatt_det2)
        Me.tabAtributos.Controls.Add(Me.catt1)
        Me.tabAtributos.Controls.Add(Me.layudaAtrib)
        Me.tabAtributos.Controls.Add(Me.Label18)
        Me.tabAtributos.Controls.Add(Me.tatt_det1)
        Me.tabAtributos.Controls.Add(Me.Button2)
        Me.tabAtributos.Controls.Add(Me.ShapeContainer4)
        Me.tabAtributos.Controls.Add(Me.PictureBox4)
        resources.ApplyResources(Me.tabAtributos, "tabAtributos")
        Me.tabAtributos.Name = "tabAtributos"
        Me.tabAtributos.UseVisualStyleBackColor = True
        '
        'chab_att
        '
        Me.chab_att.Checked = True
        Me.chab_att.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chab_att, "chab_att")
        Me.chab_att.Name = "chab_att"
        Me.chab_att.UseVisualStyleBackColor = True
        '
        'cVisualizaDescripcion
        '
        resources.ApplyResources(Me.cVisualizaDescripcion, "cVisualizaDescripcion")
        Me.cVisualizaDescripcion.Name = "cVisualizaDescripcion"
        Me.cVisualizaDescripcion.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'tatt_id
        '
        Me.tatt_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.tatt_id, "tatt_id")
        Me.tatt_id.Name = "tatt_id"
        '
        'grilla_atributos
        '
        Me.grilla_atributos.AllowUserToAddRows = False
        Me.grilla_atributos.AllowUserToDeleteRows = False
        Me.grilla_atributos.AllowUserToOrderColumns = True
        Me.grilla_atributos.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_atributos, "grilla_atributos")
        Me.grilla_atributos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_atributos.ContextMenuStrip = Me.contextAtributo
        Me.grilla_atributos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_atributos.MultiSelect = False
        Me.grilla_atributos.Name = "grilla_atributos"
        Me.grilla_atributos.ReadOnly = True
        Me.grilla_atributos.RowHeadersVisible = False
        Me.grilla_atributos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_atributos.StandardTab = True
        '
        'contextAtributo
        '
        Me.contextAtributo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator6, Me.menuEliminaAtributo})
        Me.contextAtributo.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.contextAtributo, "contextAtributo")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.agregar
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = My.Resources.Resources.altaprod
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'menuEliminaAtributo
        '
        Me.menuEliminaAtributo.Image = My.Resources.Resources.delete2
        Me.menuEliminaAtributo.Name = "menuEliminaAtributo"
        resources.ApplyResources(Me.menuEliminaAtributo, "menuEliminaAtributo")
        '
        'tatt_stock
        '
        Me.tatt_stock.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.tatt_stock, "tatt_stock")
        Me.tatt_stock.Name = "tatt_stock"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'catt2
        '
        resources.ApplyResources(Me.catt2, "catt2")
        Me.catt2.FormattingEnabled = True
        Me.catt2.Name = "catt2"
        Me.catt2.TabStop = False
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'tatt_det2
        '
        Me.tatt_det2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tatt_det2, "tatt_det2")
        Me.tatt_det2.Name = "tatt_det2"
        '
        'catt1
        '
        resources.ApplyResources(Me.catt1, "catt1")
        Me.catt1.FormattingEnabled = True
        Me.catt1.Name = "catt1"
        Me.catt1.TabStop = False
        '
        'layudaAtrib
        '
        resources.ApplyResources(Me.layudaAtrib, "layudaAtrib")
        Me.layudaAtrib.Name = "layudaAtrib"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'tatt_det1
        '
        Me.tatt_det1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tatt_det1, "tatt_det1")
        Me.tatt_det1.Name = "tatt_det1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ShapeContainer4
        '
        resources.ApplyResources(Me.ShapeContainer4, "ShapeContainer4")
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape5})
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.help2
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lcant_prod_aso)
        Me.TabPage2.Controls.Add(Me.tbus_prod_aso)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.grilla_productos_asociados)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lcant_prod_aso
        '
        resources.ApplyResources(Me.lcant_prod_aso, "lcant_prod_aso")
        Me.lcant_prod_aso.Name = "lcant_prod_aso"
        '
        'tbus_prod_aso
        '
        resources.ApplyResources(Me.tbus_prod_aso, "tbus_prod_aso")
        Me.tbus_prod_aso.Name = "tbus_prod_aso"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'grilla_productos_asociados
        '
        Me.grilla_productos_asociados.AllowUserToAddRows = False
        Me.grilla_productos_asociados.AllowUserToDeleteRows = False
        Me.grilla_productos_asociados.AllowUserToOrderColumns = True
        Me.grilla_productos_asociados.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_productos_asociados, "grilla_productos_asociados")
        Me.grilla_productos_asociados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_productos_asociados.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_productos_asociados.MultiSelect = False
        Me.grilla_productos_asociados.Name = "grilla_productos_asociados"
        Me.grilla_productos_asociados.ReadOnly = True
        Me.grilla_productos_asociados.RowHeadersVisible = False
        Me.grilla_productos_asociados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_productos_asociados.StandardTab = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lcant_prov_aso)
        Me.TabPage3.Controls.Add(Me.tbus_prov_aso)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.grilla_proveedor_asociado)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lcant_prov_aso
        '
        resources.ApplyResources(Me.lcant_prov_aso, "lcant_prov_aso")
        Me.lcant_prov_aso.Name = "lcant_prov_aso"
        '
        'tbus_prov_aso
        '
        resources.ApplyResources(Me.tbus_prov_aso, "tbus_prov_aso")
        Me.tbus_prov_aso.Name = "tbus_prov_aso"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'grilla_proveedor_asociado
        '
        Me.grilla_proveedor_asociado.AllowUserToAddRows = False
        Me.grilla_proveedor_asociado.AllowUserToDeleteRows = False
        Me.grilla_proveedor_asociado.AllowUserToOrderColumns = True
        Me.grilla_proveedor_asociado.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_proveedor_asociado, "grilla_proveedor_asociado")
        Me.grilla_proveedor_asociado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_proveedor_asociado.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_proveedor_asociado.MultiSelect = False
        Me.grilla_proveedor_asociado.Name = "grilla_proveedor_asociado"
        Me.grilla_proveedor_asociado.ReadOnly = True
        Me.grilla_proveedor_asociado.RowHeadersVisible = False
        Me.grilla_proveedor_asociado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_proveedor_asociado.StandardTab = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lhistorico)
        Me.TabPage4.Controls.Add(Me.tbus_prov)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.grilla_historico)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lhistorico
        '
        resources.ApplyResources(Me.lhistorico, "lhistorico")
        Me.lhistorico.Name = "lhistorico"
        '
        'tbus_prov
        '
        resources.ApplyResources(Me.tbus_prov, "tbus_prov")
        Me.tbus_prov.Name = "tbus_prov"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'grilla_historico
        '
        Me.grilla_historico.AllowUserToAddRows = False
        Me.grilla_historico.AllowUserToDeleteRows = False
        Me.grilla_historico.AllowUserToOrderColumns = True
        Me.grilla_historico.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_historico, "grilla_historico")
        Me.grilla_historico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_historico.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_historico.MultiSelect = False
        Me.grilla_historico.Name = "grilla_historico"
        Me.grilla_historico.ReadOnly = True
        Me.grilla_historico.RowHeadersVisible = False
        Me.grilla_historico.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_historico.StandardTab = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.grilla_produccion)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'grilla_produccion
        '
        Me.grilla_produccion.AllowUserToAddRows = False
        Me.grilla_produccion.AllowUserToDeleteRows = False
        Me.grilla_produccion.AllowUserToOrderColumns = True
        Me.grilla_produccion.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_produccion, "grilla_produccion")
        Me.grilla_produccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_produccion.ContextMenuStrip = Me.Context_MatPrima
        Me.grilla_produccion.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_produccion.MultiSelect = False
        Me.grilla_produccion.Name = "grilla_produccion"
        Me.grilla_produccion.ReadOnly = True
        Me.grilla_produccion.RowHeadersVisible = False
        Me.grilla_produccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_produccion.StandardTab = True
        '
        'Context_MatPrima
        '
        Me.Context_MatPrima.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ModificarCantidadToolStripMenuItem, Me.ToolStripMenuItem3, Me.MenuEliminarMatPrim})
        Me.Context_MatPrima.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.Context_MatPrima, "Context_MatPrima")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.agregar
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ModificarCantidadToolStripMenuItem
        '
        Me.ModificarCantidadToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.ModificarCantidadToolStripMenuItem.Name = "ModificarCantidadToolStripMenuItem"
        resources.ApplyResources(Me.ModificarCantidadToolStripMenuItem, "ModificarCantidadToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'MenuEliminarMatPrim
        '
        Me.MenuEliminarMatPrim.Image = My.Resources.Resources.delete2
        Me.MenuEliminarMatPrim.Name = "MenuEliminarMatPrim"
        resources.ApplyResources(Me.MenuEliminarMatPrim, "MenuEliminarMatPrim")
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.lcosto)
        Me.TabPage6.Controls.Add(Me.Label53)
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.TabPage6.Controls.Add(Me.bGuardarGestionCostos)
        Me.TabPage6.Controls.Add(Me.Label51)
        Me.TabPage6.Controls.Add(Me.cgestioncosto)
        Me.TabPage6.Controls.Add(Me.Label50)
        Me.TabPage6.Controls.Add(Me.PictureBox3)
        Me.TabPage6.Controls.Add(Me.layudaSubProd)
        Me.TabPage6.Controls.Add(Me.bEnviarPrecio)
        Me.TabPage6.Controls.Add(Me.ltotal)
        Me.TabPage6.Controls.Add(Me.grilla_subprod)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'lcosto
        '
        resources.ApplyResources(Me.lcosto, "lcosto")
        Me.lcosto.ForeColor = System.Drawing.Color.Maroon
        Me.lcosto.Name = "lcosto"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'bGuardarGestionCostos
        '
        resources.ApplyResources(Me.bGuardarGestionCostos, "bGuardarGestionCostos")
        Me.bGuardarGestionCostos.Name = "bGuardarGestionCostos"
        Me.bGuardarGestionCostos.UseVisualStyleBackColor = True
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'cgestioncosto
        '
        Me.cgestioncosto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cgestioncosto, "cgestioncosto")
        Me.cgestioncosto.FormattingEnabled = True
        Me.cgestioncosto.Items.AddRange(New Object() {resources.GetString("cgestioncosto.Items"), resources.GetString("cgestioncosto.Items1")})
        Me.cgestioncosto.Name = "cgestioncosto"
        Me.cgestioncosto.TabStop = False
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.help2
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'layudaSubProd
        '
        resources.ApplyResources(Me.layudaSubProd, "layudaSubProd")
        Me.layudaSubProd.Name = "layudaSubProd"
        '
        'bEnviarPrecio
        '
        resources.ApplyResources(Me.bEnviarPrecio, "bEnviarPrecio")
        Me.bEnviarPrecio.Name = "bEnviarPrecio"
        Me.bEnviarPrecio.UseVisualStyleBackColor = True
        '
        'ltotal
        '
        resources.ApplyResources(Me.ltotal, "ltotal")
        Me.ltotal.ForeColor = System.Drawing.Color.Maroon
        Me.ltotal.Name = "ltotal"
        '
        'grilla_subprod
        '
        Me.grilla_subprod.AllowUserToAddRows = False
        Me.grilla_subprod.AllowUserToDeleteRows = False
        Me.grilla_subprod.AllowUserToOrderColumns = True
        Me.grilla_subprod.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_subprod, "grilla_subprod")
        Me.grilla_subprod.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_subprod.ContextMenuStrip = Me.Context_SubProd
        Me.grilla_subprod.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_subprod.MultiSelect = False
        Me.grilla_subprod.Name = "grilla_subprod"
        Me.grilla_subprod.ReadOnly = True
        Me.grilla_subprod.RowHeadersVisible = False
        Me.grilla_subprod.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_subprod.StandardTab = True
        '
        'Context_SubProd
        '
        Me.Context_SubProd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem4, Me.AbrirFichaProductoToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripMenuItem5})
        Me.Context_SubProd.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.Context_SubProd, "Context_SubProd")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.agregar
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.altaprod
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'AbrirFichaProductoToolStripMenuItem
        '
        Me.AbrirFichaProductoToolStripMenuItem.Name = "AbrirFichaProductoToolStripMenuItem"
        resources.ApplyResources(Me.AbrirFichaProductoToolStripMenuItem, "AbrirFichaProductoToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.delete2
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label48)
        Me.TabPage7.Controls.Add(Me.tc_rent)
        Me.TabPage7.Controls.Add(Me.Label47)
        Me.TabPage7.Controls.Add(Me.cBulk_Precio_Cantidades)
        Me.TabPage7.Controls.Add(Me.bGeneroCodigoAuto)
        Me.TabPage7.Controls.Add(Me.lAyudaBulto)
        Me.TabPage7.Controls.Add(Me.Label40)
        Me.TabPage7.Controls.Add(Me.tc_descrip)
        Me.TabPage7.Controls.Add(Me.bGuardoBulto)
        Me.TabPage7.Controls.Add(Me.tc_prebul)
        Me.TabPage7.Controls.Add(Me.Label39)
        Me.TabPage7.Controls.Add(Me.tc_canbul)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.tc_cod_bul)
        Me.TabPage7.Controls.Add(Me.Label38)
        Me.TabPage7.Controls.Add(Me.grilla_bultos)
        Me.TabPage7.Controls.Add(Me.ShapeContainer3)
        Me.TabPage7.Controls.Add(Me.PictureBox2)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'tc_rent
        '
        resources.ApplyResources(Me.tc_rent, "tc_rent")
        Me.tc_rent.Name = "tc_rent"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'cBulk_Precio_Cantidades
        '
        resources.ApplyResources(Me.cBulk_Precio_Cantidades, "cBulk_Precio_Cantidades")
        Me.cBulk_Precio_Cantidades.Name = "cBulk_Precio_Cantidades"
        Me.cBulk_Precio_Cantidades.UseVisualStyleBackColor = True
        '
        'bGeneroCodigoAuto
        '
        resources.ApplyResources(Me.bGeneroCodigoAuto, "bGeneroCodigoAuto")
        Me.bGeneroCodigoAuto.Name = "bGeneroCodigoAuto"
        Me.bGeneroCodigoAuto.TabStop = False
        Me.bGeneroCodigoAuto.UseVisualStyleBackColor = True
        '
        'lAyudaBulto
        '
        resources.ApplyResources(Me.lAyudaBulto, "lAyudaBulto")
        Me.lAyudaBulto.Name = "lAyudaBulto"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'tc_descrip
        '
        resources.ApplyResources(Me.tc_descrip, "tc_descrip")
        Me.tc_descrip.Name = "tc_descrip"
        '
        'bGuardoBulto
        '
        resources.ApplyResources(Me.bGuardoBulto, "bGuardoBulto")
        Me.bGuardoBulto.Name = "bGuardoBulto"
        Me.bGuardoBulto.UseVisualStyleBackColor = True
        '
        'tc_prebul
        '
        Me.tc_prebul.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(218, Byte), Integer))
        resources.ApplyResources(Me.tc_prebul, "tc_prebul")
        Me.tc_prebul.Name = "tc_prebul"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'tc_canbul
        '
        resources.ApplyResources(Me.tc_canbul, "tc_canbul")
        Me.tc_canbul.Name = "tc_canbul"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'tc_cod_bul
        '
        Me.tc_cod_bul.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tc_cod_bul, "tc_cod_bul")
        Me.tc_cod_bul.Name = "tc_cod_bul"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'grilla_bultos
        '
        Me.grilla_bultos.AllowUserToAddRows = False
        Me.grilla_bultos.AllowUserToDeleteRows = False
        Me.grilla_bultos.AllowUserToOrderColumns = True
        Me.grilla_bultos.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_bultos, "grilla_bultos")
        Me.grilla_bultos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_bultos.ContextMenuStrip = Me.Context_Bulto
        Me.grilla_bultos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_bultos.MultiSelect = False
        Me.grilla_bultos.Name = "grilla_bultos"
        Me.grilla_bultos.ReadOnly = True
        Me.grilla_bultos.RowHeadersVisible = False
        Me.grilla_bultos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_bultos.StandardTab = True
        '
        'Context_Bulto
        '
        Me.Context_Bulto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bNuevoBulto, Me.bModificarBulto, Me.ToolStripSeparator10, Me.bEliminaBulto})
        Me.Context_Bulto.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.Context_Bulto, "Context_Bulto")
        '
        'bNuevoBulto
        '
        Me.bNuevoBulto.Image = My.Resources.Resources.agregar
        Me.bNuevoBulto.Name = "bNuevoBulto"
        resources.ApplyResources(Me.bNuevoBulto, "bNuevoBulto")
        '
        'bModificarBulto
        '
        Me.bModificarBulto.Image = My.Resources.Resources.altaprod
        Me.bModificarBulto.Name = "bModificarBulto"
        resources.ApplyResources(Me.bModificarBulto, "bModificarBulto")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'bEliminaBulto
        '
        Me.bEliminaBulto.Image = My.Resources.Resources.delete2
        Me.bEliminaBulto.Name = "bEliminaBulto"
        resources.ApplyResources(Me.bEliminaBulto, "bEliminaBulto")
        '
        'ShapeContainer3
        '
        resources.ApplyResources(Me.ShapeContainer3, "ShapeContainer3")
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4})
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help2
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.lcostoSuc)
        Me.TabPage8.Controls.Add(Me.grilla_productos_costo)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'lcostoSuc
        '
        resources.ApplyResources(Me.lcostoSuc, "lcostoSuc")
        Me.lcostoSuc.Name = "lcostoSuc"
        '
        'grilla_productos_costo
        '
        Me.grilla_productos_costo.AllowUserToAddRows = False
        Me.grilla_productos_costo.AllowUserToDeleteRows = False
        Me.grilla_productos_costo.AllowUserToOrderColumns = True
        Me.grilla_productos_costo.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_productos_costo, "grilla_productos_costo")
        Me.grilla_productos_costo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_productos_costo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_productos_costo.MultiSelect = False
        Me.grilla_productos_costo.Name = "grilla_productos_costo"
        Me.grilla_productos_costo.ReadOnly = True
        Me.grilla_productos_costo.RowHeadersVisible = False
        Me.grilla_productos_costo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_productos_costo.StandardTab = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        resources.ApplyResources(Me.LineShape3, "LineShape3")
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer2.TabStop = False
        '
        'cvps
        '
        Me.cvps.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cvps.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cvps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cvps, "cvps")
        Me.cvps.FormattingEnabled = True
        Me.cvps.Items.AddRange(New Object() {resources.GetString("cvps.Items"), resources.GetString("cvps.Items1")})
        Me.cvps.Name = "cvps"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc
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
        'cActualizarTodosDepositos
        '
        resources.ApplyResources(Me.cActualizarTodosDepositos, "cActualizarTodosDepositos")
        Me.cActualizarTodosDepositos.Name = "cActualizarTodosDepositos"
        Me.cActualizarTodosDepositos.UseVisualStyleBackColor = True
        '
        'Productos_ABM
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cActualizarTodosDepositos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.cvps)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.ShapeContainer2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Productos_ABM"
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.pImagenTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAtributos.ResumeLayout(False)
        Me.tabAtributos.PerformLayout()
        CType(Me.grilla_atributos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextAtributo.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.grilla_productos_asociados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.grilla_proveedor_asociado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.grilla_historico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.grilla_produccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_MatPrima.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla_subprod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_SubProd.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.grilla_bultos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context_Bulto.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.grilla_productos_costo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

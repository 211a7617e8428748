Partial Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ventas_GESTION))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.menuOpciones = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Forma_Pago = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Cliente = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Vendedor = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Obs = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Estado = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenu_Cambiar_Transportista = New System.Windows.Forms.ToolStripMenuItem
        Me.CambiarFechaCaducidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CambioDeCuitAlClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ComprobarStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuCambioFechaRemito = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.GenerarNotaDeCreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizarPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuGenerarQR = New System.Windows.Forms.ToolStripMenuItem
        Me.XxxxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFichaOpticaEDIT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.menuMAIL = New System.Windows.Forms.ToolStripDropDownButton
        Me.menuMAIL_REMITO = New System.Windows.Forms.ToolStripMenuItem
        Me.menuMAIL_PRESUP = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.menuMail_FE = New System.Windows.Forms.ToolStripMenuItem
        Me.menuMail_FE_NC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuPDF = New System.Windows.Forms.ToolStripDropDownButton
        Me.SubMenuPDF_SIN_IMG = New System.Windows.Forms.ToolStripMenuItem
        Me.RemitoPDFsinPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenuPDF_CON_IMG = New System.Windows.Forms.ToolStripMenuItem
        Me.PresupuestoPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PresupuestoPDFSinPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.menu_PDF_FE = New System.Windows.Forms.ToolStripMenuItem
        Me.menu_PDF_FE_NC = New System.Windows.Forms.ToolStripMenuItem
        Me.menu_PDF_FE_NOTADEBITO = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuXLS = New System.Windows.Forms.ToolStripDropDownButton
        Me.SubMenuXLS = New System.Windows.Forms.ToolStripMenuItem
        Me.SubMenuXLS_CON_IMAGEN = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuImprimir = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImprimirRemito_con_precios = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirRemito_sinPrecios = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirRemitoConImagenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IimprimirEntregaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirComprobanteDeEntregaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirProformaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuPresupIMP = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirPresupuestoSinPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirPresupuestoConImagenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.imp_NotaCredito = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimirFichaOpticaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuImprimoFE = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFacturaENC = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFacturaNOTADEBITO = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuEnvio = New System.Windows.Forms.ToolStripDropDownButton
        Me.MenuEditarVenta = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEnviarVenta = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEliminar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.menuSalir = New System.Windows.Forms.ToolStripButton
        Me.menuUltima = New System.Windows.Forms.ToolStripButton
        Me.bDER = New System.Windows.Forms.ToolStripButton
        Me.bIZQ = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menuBuscar = New System.Windows.Forms.ToolStripButton
        Me.tnro = New System.Windows.Forms.ToolStripTextBox
        Me.tipobus = New System.Windows.Forms.ToolStripComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Tab1 = New System.Windows.Forms.TabPage
        Me.lclie_mail = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ltalonario = New System.Windows.Forms.Label
        Me.lsadoCtaCte = New System.Windows.Forms.Label
        Me.bGenerarPagoCtaCteCliente = New System.Windows.Forms.Button
        Me.lsubtotal = New System.Windows.Forms.Label
        Me.lCAE_vto = New System.Windows.Forms.Label
        Me.lCAE = New System.Windows.Forms.Label
        Me.lcaduca = New System.Windows.Forms.Label
        Me.lsubtipo = New System.Windows.Forms.Label
        Me.ldesc = New System.Windows.Forms.Label
        Me.l_mensajes = New System.Windows.Forms.Label
        Me.ltransport = New System.Windows.Forms.Label
        Me.bcambioFPAGO = New System.Windows.Forms.Button
        Me.bCambiarCliente = New System.Windows.Forms.Button
        Me.bCambiarVendedor = New System.Windows.Forms.Button
        Me.lest = New System.Windows.Forms.Label
        Me.bFACTURAR = New System.Windows.Forms.Button
        Me.lfac = New System.Windows.Forms.Label
        Me.lvend = New System.Windows.Forms.Label
        Me.bobservaciones = New System.Windows.Forms.Button
        Me.bcalculo = New System.Windows.Forms.Button
        Me.ltot = New System.Windows.Forms.Label
        Me.lpag = New System.Windows.Forms.Label
        Me.lresp = New System.Windows.Forms.Label
        Me.lfor = New System.Windows.Forms.Label
        Me.lfec = New System.Windows.Forms.Label
        Me.lraz = New System.Windows.Forms.Label
        Me.lnro = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grilla = New System.Windows.Forms.DataGridView
        Me.ContextMenuGrilla = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ltipo = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Tab2 = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.lhist = New System.Windows.Forms.Label
        Me.grilla_hst = New System.Windows.Forms.DataGridView
        Me.Tab3 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grilla_cta_cte = New System.Windows.Forms.DataGridView
        Me.ContextMenuCtaCte = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.NotStockCrit = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.AplicationDataSet = New LanteVia.AplicationDataSet
        Me.ToolStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuGrilla.SuspendLayout()
        Me.Tab2.SuspendLayout()
        CType(Me.grilla_hst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab3.SuspendLayout()
        CType(Me.grilla_cta_cte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuCtaCte.SuspendLayout()
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuOpciones, Me.ToolStripSeparator10, Me.menuMAIL, Me.ToolStripSeparator1, Me.MenuPDF, Me.ToolStripSeparator5, Me.MenuXLS, Me.ToolStripSeparator4, Me.menuImprimir, Me.ToolStripSeparator2, Me.MenuEnvio, Me.ToolStripSeparator3, Me.menuEliminar, Me.ToolStripSeparator7, Me.menuSalir, Me.menuUltima, Me.bDER, Me.bIZQ, Me.ToolStripSeparator6, Me.menuBuscar, Me.tnro, Me.tipobus})
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Name = "ToolStrip"
        '
        'menuOpciones
        '
        Me.menuOpciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.SubMenu_Cambiar_Forma_Pago, Me.SubMenu_Cambiar_Cliente, Me.SubMenu_Cambiar_Vendedor, Me.SubMenu_Cambiar_Obs, Me.SubMenu_Cambiar_Estado, Me.SubMenu_Cambiar_Transportista, Me.CambiarFechaCaducidadToolStripMenuItem, Me.CambioDeCuitAlClienteToolStripMenuItem, Me.ToolStripSeparator8, Me.ComprobarStockToolStripMenuItem, Me.menuCambioFechaRemito, Me.GenerarNotaDeCreditoToolStripMenuItem, Me.ToolStripMenuItem5, Me.ActualizarPreciosToolStripMenuItem, Me.menuGenerarQR, Me.XxxxToolStripMenuItem, Me.menuFichaOpticaEDIT})
        Me.menuOpciones.Image = My.Resources.Resources.options_blue
        resources.ApplyResources(Me.menuOpciones, "menuOpciones")
        Me.menuOpciones.Name = "menuOpciones"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.nuevo
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'SubMenu_Cambiar_Forma_Pago
        '
        Me.SubMenu_Cambiar_Forma_Pago.Image = My.Resources.Resources.visa32
        Me.SubMenu_Cambiar_Forma_Pago.Name = "SubMenu_Cambiar_Forma_Pago"
        resources.ApplyResources(Me.SubMenu_Cambiar_Forma_Pago, "SubMenu_Cambiar_Forma_Pago")
        '
        'SubMenu_Cambiar_Cliente
        '
        Me.SubMenu_Cambiar_Cliente.Image = My.Resources.Resources.clientes
        Me.SubMenu_Cambiar_Cliente.Name = "SubMenu_Cambiar_Cliente"
        resources.ApplyResources(Me.SubMenu_Cambiar_Cliente, "SubMenu_Cambiar_Cliente")
        '
        'SubMenu_Cambiar_Vendedor
        '
        Me.SubMenu_Cambiar_Vendedor.Image = My.Resources.Resources.vendedores
        Me.SubMenu_Cambiar_Vendedor.Name = "SubMenu_Cambiar_Vendedor"
        resources.ApplyResources(Me.SubMenu_Cambiar_Vendedor, "SubMenu_Cambiar_Vendedor")
        '
        'SubMenu_Cambiar_Obs
        '
        Me.SubMenu_Cambiar_Obs.Image = My.Resources.Resources.caja_cerrar
        Me.SubMenu_Cambiar_Obs.Name = "SubMenu_Cambiar_Obs"
        resources.ApplyResources(Me.SubMenu_Cambiar_Obs, "SubMenu_Cambiar_Obs")
        '
        'SubMenu_Cambiar_Estado
        '
        Me.SubMenu_Cambiar_Estado.Image = My.Resources.Resources.edit
        Me.SubMenu_Cambiar_Estado.Name = "SubMenu_Cambiar_Estado"
        resources.ApplyResources(Me.SubMenu_Cambiar_Estado, "SubMenu_Cambiar_Estado")
        '
        'SubMenu_Cambiar_Transportista
        '
        Me.SubMenu_Cambiar_Transportista.Image = My.Resources.Resources.ico_camion_pesa
        Me.SubMenu_Cambiar_Transportista.Name = "SubMenu_Cambiar_Transportista"
        resources.ApplyResources(Me.SubMenu_Cambiar_Transportista, "SubMenu_Cambiar_Transportista")
        '
        'CambiarFechaCaducidadToolStripMenuItem
        '
        Me.CambiarFechaCaducidadToolStripMenuItem.Image = My.Resources.Resources.date1
        Me.CambiarFechaCaducidadToolStripMenuItem.Name = "CambiarFechaCaducidadToolStripMenuItem"
        resources.ApplyResources(Me.CambiarFechaCaducidadToolStripMenuItem, "CambiarFechaCaducidadToolStripMenuItem")
        '
        'CambioDeCuitAlClienteToolStripMenuItem
        '
        Me.CambioDeCuitAlClienteToolStripMenuItem.Image = My.Resources.Resources.blue_button
        Me.CambioDeCuitAlClienteToolStripMenuItem.Name = "CambioDeCuitAlClienteToolStripMenuItem"
        resources.ApplyResources(Me.CambioDeCuitAlClienteToolStripMenuItem, "CambioDeCuitAlClienteToolStripMenuItem")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'ComprobarStockToolStripMenuItem
        '
        Me.ComprobarStockToolStripMenuItem.Image = My.Resources.Resources.stock_
        Me.ComprobarStockToolStripMenuItem.Name = "ComprobarStockToolStripMenuItem"
        resources.ApplyResources(Me.ComprobarStockToolStripMenuItem, "ComprobarStockToolStripMenuItem")
        '
        'menuCambioFechaRemito
        '
        Me.menuCambioFechaRemito.Image = My.Resources.Resources._date
        Me.menuCambioFechaRemito.Name = "menuCambioFechaRemito"
        resources.ApplyResources(Me.menuCambioFechaRemito, "menuCambioFechaRemito")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'GenerarNotaDeCreditoToolStripMenuItem
        '
        Me.GenerarNotaDeCreditoToolStripMenuItem.Name = "GenerarNotaDeCreditoToolStripMenuItem"
        Me.GenerarNotaDeCreditoToolStripMenuItem.Text = "Generar Nota de Credito"
        '
        'ActualizarPreciosToolStripMenuItem
        '
        Me.ActualizarPreciosToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.ActualizarPreciosToolStripMenuItem.Name = "ActualizarPreciosToolStripMenuItem"
        resources.ApplyResources(Me.ActualizarPreciosToolStripMenuItem, "ActualizarPreciosToolStripMenuItem")
        '
        'menuGenerarQR
        '
        Me.menuGenerarQR.Image = My.Resources.Resources.qr_icon
        Me.menuGenerarQR.Name = "menuGenerarQR"
        resources.ApplyResources(Me.menuGenerarQR, "menuGenerarQR")
        '
        'XxxxToolStripMenuItem
        '
        Me.XxxxToolStripMenuItem.Name = "XxxxToolStripMenuItem"
        resources.ApplyResources(Me.XxxxToolStripMenuItem, "XxxxToolStripMenuItem")
        '
        'menuFichaOpticaEDIT
        '
        Me.menuFichaOpticaEDIT.Name = "menuFichaOpticaEDIT"
        resources.ApplyResources(Me.menuFichaOpticaEDIT, "menuFichaOpticaEDIT")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'menuMAIL
        '
        Me.menuMAIL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuMAIL_REMITO, Me.menuMAIL_PRESUP, Me.ToolStripSeparator9, Me.menuMail_FE, Me.menuMail_FE_NC})
        Me.menuMAIL.Image = My.Resources.Resources.mail
        resources.ApplyResources(Me.menuMAIL, "menuMAIL")
        Me.menuMAIL.Name = "menuMAIL"
        '
        'menuMAIL_REMITO
        '
        Me.menuMAIL_REMITO.Name = "menuMAIL_REMITO"
        resources.ApplyResources(Me.menuMAIL_REMITO, "menuMAIL_REMITO")
        '
        'menuMAIL_PRESUP
        '
        Me.menuMAIL_PRESUP.Name = "menuMAIL_PRESUP"
        resources.ApplyResources(Me.menuMAIL_PRESUP, "menuMAIL_PRESUP")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'menuMail_FE
        '
        Me.menuMail_FE.Name = "menuMail_FE"
        resources.ApplyResources(Me.menuMail_FE, "menuMail_FE")
        '
        'menuMail_FE_NC
        '
        Me.menuMail_FE_NC.Name = "menuMail_FE_NC"
        resources.ApplyResources(Me.menuMail_FE_NC, "menuMail_FE_NC")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'MenuPDF
        '
        Me.MenuPDF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPDF_SIN_IMG, Me.RemitoPDFsinPreciosToolStripMenuItem, Me.SubMenuPDF_CON_IMG, Me.PresupuestoPDFToolStripMenuItem, Me.PresupuestoPDFSinPreciosToolStripMenuItem, Me.ToolStripMenuItem3, Me.menu_PDF_FE, Me.menu_PDF_FE_NC, Me.menu_PDF_FE_NOTADEBITO})
        Me.MenuPDF.Image = My.Resources.Resources.pdf_ico
        resources.ApplyResources(Me.MenuPDF, "MenuPDF")
        Me.MenuPDF.Name = "MenuPDF"
        '
        'SubMenuPDF_SIN_IMG
        '
        Me.SubMenuPDF_SIN_IMG.Name = "SubMenuPDF_SIN_IMG"
        resources.ApplyResources(Me.SubMenuPDF_SIN_IMG, "SubMenuPDF_SIN_IMG")
        '
        'RemitoPDFsinPreciosToolStripMenuItem
        '
        Me.RemitoPDFsinPreciosToolStripMenuItem.Name = "RemitoPDFsinPreciosToolStripMenuItem"
        resources.ApplyResources(Me.RemitoPDFsinPreciosToolStripMenuItem, "RemitoPDFsinPreciosToolStripMenuItem")
        '
        'SubMenuPDF_CON_IMG
        '
        Me.SubMenuPDF_CON_IMG.Name = "SubMenuPDF_CON_IMG"
        resources.ApplyResources(Me.SubMenuPDF_CON_IMG, "SubMenuPDF_CON_IMG")
        '
        'PresupuestoPDFToolStripMenuItem
        '
        Me.PresupuestoPDFToolStripMenuItem.Name = "PresupuestoPDFToolStripMenuItem"
        resources.ApplyResources(Me.PresupuestoPDFToolStripMenuItem, "PresupuestoPDFToolStripMenuItem")
        '
        'PresupuestoPDFSinPreciosToolStripMenuItem
        '
        Me.PresupuestoPDFSinPreciosToolStripMenuItem.Name = "PresupuestoPDFSinPreciosToolStripMenuItem"
        resources.ApplyResources(Me.PresupuestoPDFSinPreciosToolStripMenuItem, "PresupuestoPDFSinPreciosToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'menu_PDF_FE
        '
        Me.menu_PDF_FE.Name = "menu_PDF_FE"
        resources.ApplyResources(Me.menu_PDF_FE, "menu_PDF_FE")
        '
        'menu_PDF_FE_NC
        '
        Me.menu_PDF_FE_NC.Name = "menu_PDF_FE_NC"
        resources.ApplyResources(Me.menu_PDF_FE_NC, "menu_PDF_FE_NC")
        '
        'menu_PDF_FE_NOTADEBITO
        '
        Me.menu_PDF_FE_NOTADEBITO.Name = "menu_PDF_FE_NOTADEBITO"
        resources.ApplyResources(Me.menu_PDF_FE_NOTADEBITO, "menu_PDF_FE_NOTADEBITO")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'MenuXLS
        '
        Me.MenuXLS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuXLS, Me.SubMenuXLS_CON_IMAGEN})
        Me.MenuXLS.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.MenuXLS, "MenuXLS")
        Me.MenuXLS.Name = "MenuXLS"
        '
        'SubMenuXLS
        '
        Me.SubMenuXLS.Name = "SubMenuXLS"
        resources.ApplyResources(Me.SubMenuXLS, "SubMenuXLS")
        '
        'SubMenuXLS_CON_IMAGEN
        '
        Me.SubMenuXLS_CON_IMAGEN.Name = "SubMenuXLS_CON_IMAGEN"
        resources.ApplyResources(Me.SubMenuXLS_CON_IMAGEN, "SubMenuXLS_CON_IMAGEN")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'menuImprimir
        '
        Me.menuImprimir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirRemito_con_precios, Me.ImprimirRemito_sinPrecios, Me.ImprimirRemitoConImagenesToolStripMenuItem, Me.IimprimirEntregaToolStripMenuItem, Me.ImprimirComprobanteDeEntregaToolStripMenuItem, Me.ImprimirProformaToolStripMenuItem, Me.menuPresupIMP, Me.ImprimirPresupuestoSinPreciosToolStripMenuItem, Me.ImprimirPresupuestoConImagenesToolStripMenuItem, Me.imp_NotaCredito, Me.ImprimirFichaOpticaToolStripMenuItem, Me.ToolStripMenuItem1, Me.menuImprimoFE, Me.MenuFacturaENC, Me.MenuFacturaNOTADEBITO})
        Me.menuImprimir.Image = My.Resources.Resources.printer
        resources.ApplyResources(Me.menuImprimir, "menuImprimir")
        Me.menuImprimir.Name = "menuImprimir"
        '
        'ImprimirRemito_con_precios
        '
        Me.ImprimirRemito_con_precios.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirRemito_con_precios.Name = "ImprimirRemito_con_precios"
        resources.ApplyResources(Me.ImprimirRemito_con_precios, "ImprimirRemito_con_precios")
        '
        'ImprimirRemito_sinPrecios
        '
        Me.ImprimirRemito_sinPrecios.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirRemito_sinPrecios.Name = "ImprimirRemito_sinPrecios"
        resources.ApplyResources(Me.ImprimirRemito_sinPrecios, "ImprimirRemito_sinPrecios")
        '
        'ImprimirRemitoConImagenesToolStripMenuItem
        '
        Me.ImprimirRemitoConImagenesToolStripMenuItem.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirRemitoConImagenesToolStripMenuItem.Name = "ImprimirRemitoConImagenesToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirRemitoConImagenesToolStripMenuItem, "ImprimirRemitoConImagenesToolStripMenuItem")
        '
        'IimprimirEntregaToolStripMenuItem
        '
        Me.IimprimirEntregaToolStripMenuItem.Image = My.Resources.Resources.print_ico_blue
        Me.IimprimirEntregaToolStripMenuItem.Name = "IimprimirEntregaToolStripMenuItem"
        resources.ApplyResources(Me.IimprimirEntregaToolStripMenuItem, "IimprimirEntregaToolStripMenuItem")
        '
        'ImprimirComprobanteDeEntregaToolStripMenuItem
        '
        Me.ImprimirComprobanteDeEntregaToolStripMenuItem.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirComprobanteDeEntregaToolStripMenuItem.Name = "ImprimirComprobanteDeEntregaToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirComprobanteDeEntregaToolStripMenuItem, "ImprimirComprobanteDeEntregaToolStripMenuItem")
        '
        'ImprimirProformaToolStripMenuItem
        '
        Me.ImprimirProformaToolStripMenuItem.Image = My.Resources.Resources.print_ico_blue
        Me.ImprimirProformaToolStripMenuItem.Name = "ImprimirProformaToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirProformaToolStripMenuItem, "ImprimirProformaToolStripMenuItem")
        '
        'menuPresupIMP
        '
        Me.menuPresupIMP.Image = My.Resources.Resources.print_ico_green
        Me.menuPresupIMP.Name = "menuPresupIMP"
        resources.ApplyResources(Me.menuPresupIMP, "menuPresupIMP")
        '
        'ImprimirPresupuestoSinPreciosToolStripMenuItem
        '
        Me.ImprimirPresupuestoSinPreciosToolStripMenuItem.Name = "ImprimirPresupuestoSinPreciosToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirPresupuestoSinPreciosToolStripMenuItem, "ImprimirPresupuestoSinPreciosToolStripMenuItem")
        '
        'ImprimirPresupuestoConImagenesToolStripMenuItem
        '
        Me.ImprimirPresupuestoConImagenesToolStripMenuItem.Image = My.Resources.Resources.print_ico_green
        Me.ImprimirPresupuestoConImagenesToolStripMenuItem.Name = "ImprimirPresupuestoConImagenesToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirPresupuestoConImagenesToolStripMenuItem, "ImprimirPresupuestoConImagenesToolStripMenuItem")
        '
        'imp_NotaCredito
        '
        Me.imp_NotaCredito.Name = "imp_NotaCredito"
        resources.ApplyResources(Me.imp_NotaCredito, "imp_NotaCredito")
        '
        'ImprimirFichaOpticaToolStripMenuItem
        '
        Me.ImprimirFichaOpticaToolStripMenuItem.Image = My.Resources.Resources.eye
        Me.ImprimirFichaOpticaToolStripMenuItem.Name = "ImprimirFichaOpticaToolStripMenuItem"
        resources.ApplyResources(Me.ImprimirFichaOpticaToolStripMenuItem, "ImprimirFichaOpticaToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'menuImprimoFE
        '
        Me.menuImprimoFE.Image = My.Resources.Resources.print_ico_nar
        Me.menuImprimoFE.Name = "menuImprimoFE"
        resources.ApplyResources(Me.menuImprimoFE, "menuImprimoFE")
        '
        'MenuFacturaENC
        '
        Me.MenuFacturaENC.Image = My.Resources.Resources.print_ico_nar
        Me.MenuFacturaENC.Name = "MenuFacturaENC"
        resources.ApplyResources(Me.MenuFacturaENC, "MenuFacturaENC")
        '
        'MenuFacturaNOTADEBITO
        '
        Me.MenuFacturaNOTADEBITO.Image = My.Resources.Resources.print_ico_blue
        Me.MenuFacturaNOTADEBITO.Name = "MenuFacturaNOTADEBITO"
        resources.ApplyResources(Me.MenuFacturaNOTADEBITO, "MenuFacturaNOTADEBITO")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'MenuEnvio
        '
        Me.MenuEnvio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditarVenta, Me.MenuEnviarVenta})
        Me.MenuEnvio.Image = My.Resources.Resources.navigate_down21
        resources.ApplyResources(Me.MenuEnvio, "MenuEnvio")
        Me.MenuEnvio.Name = "MenuEnvio"
        '
        'MenuEditarVenta
        '
        Me.MenuEditarVenta.Image = My.Resources.Resources.navigate_right
        Me.MenuEditarVenta.Name = "MenuEditarVenta"
        resources.ApplyResources(Me.MenuEditarVenta, "MenuEditarVenta")
        '
        'MenuEnviarVenta
        '
        Me.MenuEnviarVenta.Image = My.Resources.Resources.navigate_right2
        Me.MenuEnviarVenta.Name = "MenuEnviarVenta"
        resources.ApplyResources(Me.MenuEnviarVenta, "MenuEnviarVenta")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'menuEliminar
        '
        Me.menuEliminar.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.menuEliminar, "menuEliminar")
        Me.menuEliminar.Name = "menuEliminar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'menuSalir
        '
        Me.menuSalir.Image = My.Resources.Resources.isalir
        resources.ApplyResources(Me.menuSalir, "menuSalir")
        Me.menuSalir.Name = "menuSalir"
        '
        'menuUltima
        '
        Me.menuUltima.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuUltima.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuUltima.Image = My.Resources.Resources.last
        resources.ApplyResources(Me.menuUltima, "menuUltima")
        Me.menuUltima.Name = "menuUltima"
        '
        'bDER
        '
        Me.bDER.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bDER.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bDER.Image = My.Resources.Resources.bDER
        resources.ApplyResources(Me.bDER, "bDER")
        Me.bDER.Name = "bDER"
        '
        'bIZQ
        '
        Me.bIZQ.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.bIZQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bIZQ.Image = My.Resources.Resources.bIZQ
        resources.ApplyResources(Me.bIZQ, "bIZQ")
        Me.bIZQ.Name = "bIZQ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'menuBuscar
        '
        Me.menuBuscar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBuscar.Image = My.Resources.Resources.view
        resources.ApplyResources(Me.menuBuscar, "menuBuscar")
        Me.menuBuscar.Name = "menuBuscar"
        '
        'tnro
        '
        Me.tnro.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.tnro, "tnro")
        Me.tnro.Name = "tnro"
        Me.tnro.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        '
        'tipobus
        '
        Me.tipobus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tipobus.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("tipobus.AutoCompleteCustomSource"), resources.GetString("tipobus.AutoCompleteCustomSource1")})
        Me.tipobus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tipobus.ForeColor = System.Drawing.Color.Black
        Me.tipobus.Items.AddRange(New Object() {resources.GetString("tipobus.Items"), resources.GetString("tipobus.Items1"), resources.GetString("tipobus.Items2"), resources.GetString("tipobus.Items3"), resources.GetString("tipobus.Items4"), resources.GetString("tipobus.Items5")})
        Me.tipobus.Name = "tipobus"
        resources.ApplyResources(Me.tipobus, "tipobus")
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Controls.Add(Me.Tab3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.lclie_mail)
        Me.Tab1.Controls.Add(Me.PictureBox1)
        Me.Tab1.Controls.Add(Me.ltalonario)
        Me.Tab1.Controls.Add(Me.lsadoCtaCte)
        Me.Tab1.Controls.Add(Me.bGenerarPagoCtaCteCliente)
        Me.Tab1.Controls.Add(Me.lsubtotal)
        Me.Tab1.Controls.Add(Me.lCAE_vto)
        Me.Tab1.Controls.Add(Me.lCAE)
        Me.Tab1.Controls.Add(Me.lcaduca)
        Me.Tab1.Controls.Add(Me.lsubtipo)
        Me.Tab1.Controls.Add(Me.ldesc)
        Me.Tab1.Controls.Add(Me.l_mensajes)
        Me.Tab1.Controls.Add(Me.ltransport)
        Me.Tab1.Controls.Add(Me.bcambioFPAGO)
        Me.Tab1.Controls.Add(Me.bCambiarCliente)
        Me.Tab1.Controls.Add(Me.bCambiarVendedor)
        Me.Tab1.Controls.Add(Me.lest)
        Me.Tab1.Controls.Add(Me.bFACTURAR)
        Me.Tab1.Controls.Add(Me.lfac)
        Me.Tab1.Controls.Add(Me.lvend)
        Me.Tab1.Controls.Add(Me.bobservaciones)
        Me.Tab1.Controls.Add(Me.bcalculo)
        Me.Tab1.Controls.Add(Me.ltot)
        Me.Tab1.Controls.Add(Me.lpag)
        Me.Tab1.Controls.Add(Me.lresp)
        Me.Tab1.Controls.Add(Me.lfor)
        Me.Tab1.Controls.Add(Me.lfec)
        Me.Tab1.Controls.Add(Me.lraz)
        Me.Tab1.Controls.Add(Me.lnro)
        Me.Tab1.Controls.Add(Me.Label3)
        Me.Tab1.Controls.Add(Me.Label2)
        Me.Tab1.Controls.Add(Me.grilla)
        Me.Tab1.Controls.Add(Me.ltipo)
        Me.Tab1.Controls.Add(Me.ShapeContainer2)
        resources.ApplyResources(Me.Tab1, "Tab1")
        Me.Tab1.Name = "Tab1"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'lclie_mail
        '
        resources.ApplyResources(Me.lclie_mail, "lclie_mail")
        Me.lclie_mail.Name = "lclie_mail"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_mini_scc_gest
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ltalonario
        '
        resources.ApplyResources(Me.ltalonario, "ltalonario")
        Me.ltalonario.Name = "ltalonario"
        '
        'lsadoCtaCte
        '
        resources.ApplyResources(Me.lsadoCtaCte, "lsadoCtaCte")
        Me.lsadoCtaCte.Name = "lsadoCtaCte"
        '
        'bGenerarPagoCtaCteCliente
        '
        resources.ApplyResources(Me.bGenerarPagoCtaCteCliente, "bGenerarPagoCtaCteCliente")
        Me.bGenerarPagoCtaCteCliente.Name = "bGenerarPagoCtaCteCliente"
        Me.bGenerarPagoCtaCteCliente.UseVisualStyleBackColor = True
        '
        'lsubtotal
        '
        resources.ApplyResources(Me.lsubtotal, "lsubtotal")
        Me.lsubtotal.Name = "lsubtotal"
        '
        'lCAE_vto
        '
        resources.ApplyResources(Me.lCAE_vto, "lCAE_vto")
        Me.lCAE_vto.ForeColor = System.Drawing.Color.Maroon
        Me.lCAE_vto.Name = "lCAE_vto"
        '
        'lCAE
        '
        resources.ApplyResources(Me.lCAE, "lCAE")
        Me.lCAE.ForeColor = System.Drawing.Color.Maroon
        Me.lCAE.Name = "lCAE"
        '
        'lcaduca
        '
        resources.ApplyResources(Me.lcaduca, "lcaduca")
        Me.lcaduca.ForeColor = System.Drawing.Color.Maroon
        Me.lcaduca.Name = "lcaduca"
        '
        'lsubtipo
        '
        resources.ApplyResources(Me.lsubtipo, "lsubtipo")
        Me.lsubtipo.Name = "lsubtipo"
        '
        'ldesc
        '
        resources.ApplyResources(Me.ldesc, "ldesc")
        Me.ldesc.Name = "ldesc"
        '
        'l_mensajes
        '
        resources.ApplyResources(Me.l_mensajes, "l_mensajes")
        Me.l_mensajes.ForeColor = System.Drawing.Color.Maroon
        Me.l_mensajes.Name = "l_mensajes"
        '
        'ltransport
        '
        resources.ApplyResources(Me.ltransport, "ltransport")
        Me.ltransport.Name = "ltransport"
        '
        'bcambioFPAGO
        '
        resources.ApplyResources(Me.bcambioFPAGO, "bcambioFPAGO")
        Me.bcambioFPAGO.Name = "bcambioFPAGO"
        Me.bcambioFPAGO.UseVisualStyleBackColor = True
        '
        'bCambiarCliente
        '
        resources.ApplyResources(Me.bCambiarCliente, "bCambiarCliente")
        Me.bCambiarCliente.Name = "bCambiarCliente"
        Me.bCambiarCliente.UseVisualStyleBackColor = True
        '
        'bCambiarVendedor
        '
        resources.ApplyResources(Me.bCambiarVendedor, "bCambiarVendedor")
        Me.bCambiarVendedor.Name = "bCambiarVendedor"
        Me.bCambiarVendedor.UseVisualStyleBackColor = True
        '
        'lest
        '
        resources.ApplyResources(Me.lest, "lest")
        Me.lest.Name = "lest"
        '
        'bFACTURAR
        '
        resources.ApplyResources(Me.bFACTURAR, "bFACTURAR")
        Me.bFACTURAR.Name = "bFACTURAR"
        Me.bFACTURAR.UseVisualStyleBackColor = True
        '
        'lfac
        '
        resources.ApplyResources(Me.lfac, "lfac")
        Me.lfac.ForeColor = System.Drawing.Color.Maroon
        Me.lfac.Name = "lfac"
        '
        'lvend
        '
        resources.ApplyResources(Me.lvend, "lvend")
        Me.lvend.Name = "lvend"
        '
        'bobservaciones
        '
        resources.ApplyResources(Me.bobservaciones, "bobservaciones")
        Me.bobservaciones.Name = "bobservaciones"
        Me.bobservaciones.UseVisualStyleBackColor = True
        '
        'bcalculo
        '
        resources.ApplyResources(Me.bcalculo, "bcalculo")
        Me.bcalculo.Name = "bcalculo"
        Me.bcalculo.UseVisualStyleBackColor = True
        '
        'ltot
        '
        resources.ApplyResources(Me.ltot, "ltot")
        Me.ltot.ForeColor = System.Drawing.Color.Maroon
        Me.ltot.Name = "ltot"
        '
        'lpag
        '
        resources.ApplyResources(Me.lpag, "lpag")
        Me.lpag.Name = "lpag"
        '
        'lresp
        '
        resources.ApplyResources(Me.lresp, "lresp")
        Me.lresp.Name = "lresp"
        '
        'lfor
        '
        resources.ApplyResources(Me.lfor, "lfor")
        Me.lfor.Name = "lfor"
        '
        'lfec
        '
        resources.ApplyResources(Me.lfec, "lfec")
        Me.lfec.Name = "lfec"
        '
        'lraz
        '
        resources.ApplyResources(Me.lraz, "lraz")
        Me.lraz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lraz.ForeColor = System.Drawing.Color.Black
        Me.lraz.Name = "lraz"
        '
        'lnro
        '
        resources.ApplyResources(Me.lnro, "lnro")
        Me.lnro.Name = "lnro"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grilla
        '
        Me.grilla.AllowUserToAddRows = False
        Me.grilla.AllowUserToDeleteRows = False
        Me.grilla.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.grilla, "grilla")
        Me.grilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla.ContextMenuStrip = Me.ContextMenuGrilla
        Me.grilla.Name = "grilla"
        Me.grilla.ReadOnly = True
        Me.grilla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ContextMenuGrilla
        '
        Me.ContextMenuGrilla.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirProductoToolStripMenuItem})
        Me.ContextMenuGrilla.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.ContextMenuGrilla, "ContextMenuGrilla")
        '
        'AbrirProductoToolStripMenuItem
        '
        Me.AbrirProductoToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.AbrirProductoToolStripMenuItem.Name = "AbrirProductoToolStripMenuItem"
        resources.ApplyResources(Me.AbrirProductoToolStripMenuItem, "AbrirProductoToolStripMenuItem")
        '
        'ltipo
        '
        resources.ApplyResources(Me.ltipo, "ltipo")
        Me.ltipo.Name = "ltipo"
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        Me.LineShape2.Name = "LineShape2"
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.Label5)
        Me.Tab2.Controls.Add(Me.lhist)
        Me.Tab2.Controls.Add(Me.grilla_hst)
        resources.ApplyResources(Me.Tab2, "Tab2")
        Me.Tab2.Name = "Tab2"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lhist
        '
        resources.ApplyResources(Me.lhist, "lhist")
        Me.lhist.Name = "lhist"
        '
        'grilla_hst
        '
        Me.grilla_hst.AllowUserToAddRows = False
        Me.grilla_hst.AllowUserToDeleteRows = False
        Me.grilla_hst.AllowUserToOrderColumns = True
        Me.grilla_hst.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_hst, "grilla_hst")
        Me.grilla_hst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_hst.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_hst.MultiSelect = False
        Me.grilla_hst.Name = "grilla_hst"
        Me.grilla_hst.ReadOnly = True
        Me.grilla_hst.RowHeadersVisible = False
        Me.grilla_hst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_hst.StandardTab = True
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.Label7)
        Me.Tab3.Controls.Add(Me.Label1)
        Me.Tab3.Controls.Add(Me.grilla_cta_cte)
        resources.ApplyResources(Me.Tab3, "Tab3")
        Me.Tab3.Name = "Tab3"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grilla_cta_cte
        '
        Me.grilla_cta_cte.AllowUserToAddRows = False
        Me.grilla_cta_cte.AllowUserToDeleteRows = False
        Me.grilla_cta_cte.AllowUserToOrderColumns = True
        Me.grilla_cta_cte.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grilla_cta_cte, "grilla_cta_cte")
        Me.grilla_cta_cte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grilla_cta_cte.ContextMenuStrip = Me.ContextMenuCtaCte
        Me.grilla_cta_cte.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grilla_cta_cte.MultiSelect = False
        Me.grilla_cta_cte.Name = "grilla_cta_cte"
        Me.grilla_cta_cte.ReadOnly = True
        Me.grilla_cta_cte.RowHeadersVisible = False
        Me.grilla_cta_cte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grilla_cta_cte.StandardTab = True
        '
        'ContextMenuCtaCte
        '
        Me.ContextMenuCtaCte.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4})
        Me.ContextMenuCtaCte.Name = "ContextMenuGrilla"
        resources.ApplyResources(Me.ContextMenuCtaCte, "ContextMenuCtaCte")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.nuevo
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'NotStockCrit
        '
        resources.ApplyResources(Me.NotStockCrit, "NotStockCrit")
        '
        'AplicationDataSet
        '
        Me.AplicationDataSet.DataSetName = "AplicationDataSet"
        Me.AplicationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Ventas_GESTION
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "Ventas_GESTION"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrilla.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        CType(Me.grilla_hst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab3.ResumeLayout(False)
        Me.Tab3.PerformLayout()
        CType(Me.grilla_cta_cte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuCtaCte.ResumeLayout(False)
        CType(Me.AplicationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

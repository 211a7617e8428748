Partial Class inicioCentral
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(inicioCentral))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.GestionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuAperturaCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuCierreCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlgaDeGastosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltaDeMovimientoDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubMenuVentas = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuResto = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuGestion = New System.Windows.Forms.ToolStripMenuItem()
        Me.subMenu_AgrupacionRemitos = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuCierre2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuEstadoCuentaClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusquedaGeneralDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.EntregaDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestionDeEntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.linea_ventas = New System.Windows.Forms.ToolStripSeparator()
        Me.GestionDeServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lineaServicio = New System.Windows.Forms.ToolStripSeparator()
        Me.SubMenuCheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuCheques_Bus = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescargaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAlquileres = New System.Windows.Forms.ToolStripMenuItem()
        Me.subMenu_Alquileres = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.subMenu_Alquileres_Productos = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenu_Alquileres_Listado = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GestionDeAlquileresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInicioSesion = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambioClaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductosMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubProductoAlta = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubProductoBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubProductoModificacionMasiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuModificacionMasivaProductos2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuEliminacionMasiva = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportacionDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubProductoImportar = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuImportProductosComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuImportarProductosParcial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportarAtributosDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExportarProductos_ML_WEB = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.subMenuImagenProd = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuControlManualStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlManualDeStockConLectoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubProductoListaPrecios = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubProductosEtiquetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneracionDeEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuProduccion = New System.Windows.Forms.ToolStripSeparator()
        Me.ProduccionDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeContactosTelefonicosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mLineaSeparador20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mimp_pagofacil_CONF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mListPagosImportadosPAGOFACIL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuPagosCtaCte = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenDeCuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuImportarClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeClientesParaExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.minforme_ventas = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_listado_ventas_detalle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDePresupuestosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeEntregasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRecetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeEntregasPorTransportistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubMenu_InfCierreCaja = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenu_InfMov_Caja = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformeDeStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeStockValorizadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeProductosVendidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeMovimientosDeStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GananciaPorProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeGananciaPorRubroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeGananciaPorMarcasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RankingDeVentasPorClienteVendedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.CierreZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeVentasContableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeVentasFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimientosEconomicosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeGastosAgrupadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltaDeGastosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusquedaDeProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagoDeCuentaCorrienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenDeCtaCteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubMenuGestionDePedidos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDePedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibroIVAComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendedoresMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestionDeVendedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntidadesMENU = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntidades = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDeposito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuConfiguracionVPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerEstructuraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEmpleados = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltaDeEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CargaDePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionDelSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionDeTicketNoFiscalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionesPlataformaWEBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdminUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ABMItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormasDePagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetalleDeGastosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TalonariosDeNumeracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ABMItem3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargaDeTarjetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuTransportistas = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuBanco = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.subMenuCotizaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriasDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUnidades = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuGestionCajas = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConfigMesas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SucesosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SucesosRemotosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionDeConexionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerarBackupDeLaBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMODULO_PRODUCTOS = New System.Windows.Forms.ToolStripButton()
        Me.menuAlerta = New System.Windows.Forms.ToolStripButton()
        Me.menuAlertaCTA = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarraEstado_Fecha = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarraEstado_CONN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BarraEstado_USER = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.barraEstado_VPS_CONECTED = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.NotifyCentral = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.vTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker_LP = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWork_WEB = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionMenu, Me.MenuAlquileres, Me.FileMenu, Me.ProductosMenu, Me.ClientesToolStripMenuItem, Me.InformesToolStripMenuItem, Me.ProveedoresMenu, Me.VendedoresMenu, Me.EntidadesMENU, Me.menuEmpleados, Me.ConfiguracionesMenu, Me.ViewMenu, Me.menuMODULO_PRODUCTOS, Me.menuAlerta, Me.menuAlertaCTA})
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Name = "MenuStrip"
        '
        'GestionMenu
        '
        Me.GestionMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuAperturaCaja, Me.SubMenuCierreCaja, Me.AlgaDeGastosToolStripMenuItem, Me.AltaDeMovimientoDeCajaToolStripMenuItem, Me.ToolStripSeparator12, Me.SubMenuVentas, Me.menuResto, Me.SubMenuGestion, Me.subMenu_AgrupacionRemitos, Me.SubMenuCierre2, Me.SubMenuEstadoCuentaClientes, Me.BusquedaGeneralDeProductosToolStripMenuItem, Me.ToolStripSeparator19, Me.EntregaDToolStripMenuItem, Me.GestionDeEntregasToolStripMenuItem, Me.linea_ventas, Me.GestionDeServicioToolStripMenuItem, Me.ListadoDeServiciosToolStripMenuItem, Me.lineaServicio, Me.SubMenuCheques, Me.SubMenuCheques_Bus, Me.DescargaToolStripMenuItem})
        Me.GestionMenu.Name = "GestionMenu"
        resources.ApplyResources(Me.GestionMenu, "GestionMenu")
        '
        'SubMenuAperturaCaja
        '
        Me.SubMenuAperturaCaja.Image = My.Resources.Resources.caja_abrir
        Me.SubMenuAperturaCaja.Name = "SubMenuAperturaCaja"
        resources.ApplyResources(Me.SubMenuAperturaCaja, "SubMenuAperturaCaja")
        '
        'SubMenuCierreCaja
        '
        Me.SubMenuCierreCaja.Image = My.Resources.Resources.caja_cerrar
        Me.SubMenuCierreCaja.Name = "SubMenuCierreCaja"
        resources.ApplyResources(Me.SubMenuCierreCaja, "SubMenuCierreCaja")
        '
        'AlgaDeGastosToolStripMenuItem
        '
        Me.AlgaDeGastosToolStripMenuItem.Image = My.Resources.Resources.bDER
        Me.AlgaDeGastosToolStripMenuItem.Name = "AlgaDeGastosToolStripMenuItem"
        resources.ApplyResources(Me.AlgaDeGastosToolStripMenuItem, "AlgaDeGastosToolStripMenuItem")
        '
        'AltaDeMovimientoDeCajaToolStripMenuItem
        '
        Me.AltaDeMovimientoDeCajaToolStripMenuItem.Image = My.Resources.Resources.bdown
        Me.AltaDeMovimientoDeCajaToolStripMenuItem.Name = "AltaDeMovimientoDeCajaToolStripMenuItem"
        resources.ApplyResources(Me.AltaDeMovimientoDeCajaToolStripMenuItem, "AltaDeMovimientoDeCajaToolStripMenuItem")
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.ToolStripSeparator12.Tag = ""
        '
        'SubMenuVentas
        '
        Me.SubMenuVentas.Image = My.Resources.Resources.ventas
        Me.SubMenuVentas.Name = "SubMenuVentas"
        resources.ApplyResources(Me.SubMenuVentas, "SubMenuVentas")
        '
        'menuResto
        '
        Me.menuResto.Image = My.Resources.Resources.resto
        Me.menuResto.Name = "menuResto"
        resources.ApplyResources(Me.menuResto, "menuResto")
        '
        'SubMenuGestion
        '
        Me.SubMenuGestion.Image = My.Resources.Resources.eye
        Me.SubMenuGestion.Name = "SubMenuGestion"
        resources.ApplyResources(Me.SubMenuGestion, "SubMenuGestion")
        '
        'subMenu_AgrupacionRemitos
        '
        Me.subMenu_AgrupacionRemitos.Image = My.Resources.Resources.marcas
        Me.subMenu_AgrupacionRemitos.Name = "subMenu_AgrupacionRemitos"
        resources.ApplyResources(Me.subMenu_AgrupacionRemitos, "subMenu_AgrupacionRemitos")
        '
        'SubMenuCierre2
        '
        Me.SubMenuCierre2.Image = My.Resources.Resources.z
        Me.SubMenuCierre2.Name = "SubMenuCierre2"
        resources.ApplyResources(Me.SubMenuCierre2, "SubMenuCierre2")
        '
        'SubMenuEstadoCuentaClientes
        '
        Me.SubMenuEstadoCuentaClientes.Image = My.Resources.Resources.Account
        Me.SubMenuEstadoCuentaClientes.Name = "SubMenuEstadoCuentaClientes"
        resources.ApplyResources(Me.SubMenuEstadoCuentaClientes, "SubMenuEstadoCuentaClientes")
        '
        'BusquedaGeneralDeProductosToolStripMenuItem
        '
        Me.BusquedaGeneralDeProductosToolStripMenuItem.Image = My.Resources.Resources.busca_icon2
        Me.BusquedaGeneralDeProductosToolStripMenuItem.Name = "BusquedaGeneralDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.BusquedaGeneralDeProductosToolStripMenuItem, "BusquedaGeneralDeProductosToolStripMenuItem")
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'EntregaDToolStripMenuItem
        '
        Me.EntregaDToolStripMenuItem.Image = My.Resources.Resources.ventas
        Me.EntregaDToolStripMenuItem.Name = "EntregaDToolStripMenuItem"
        resources.ApplyResources(Me.EntregaDToolStripMenuItem, "EntregaDToolStripMenuItem")
        '
        'GestionDeEntregasToolStripMenuItem
        '
        Me.GestionDeEntregasToolStripMenuItem.Image = My.Resources.Resources.dbsearch
        Me.GestionDeEntregasToolStripMenuItem.Name = "GestionDeEntregasToolStripMenuItem"
        resources.ApplyResources(Me.GestionDeEntregasToolStripMenuItem, "GestionDeEntregasToolStripMenuItem")
        '
        'linea_ventas
        '
        Me.linea_ventas.Name = "linea_ventas"
        resources.ApplyResources(Me.linea_ventas, "linea_ventas")
        '
        'GestionDeServicioToolStripMenuItem
        '
        Me.GestionDeServicioToolStripMenuItem.Image = My.Resources.Resources.module_icon1
        Me.GestionDeServicioToolStripMenuItem.Name = "GestionDeServicioToolStripMenuItem"
        resources.ApplyResources(Me.GestionDeServicioToolStripMenuItem, "GestionDeServicioToolStripMenuItem")
        '
        'ListadoDeServiciosToolStripMenuItem
        '
        Me.ListadoDeServiciosToolStripMenuItem.Image = My.Resources.Resources._1
        Me.ListadoDeServiciosToolStripMenuItem.Name = "ListadoDeServiciosToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeServiciosToolStripMenuItem, "ListadoDeServiciosToolStripMenuItem")
        '
        'lineaServicio
        '
        Me.lineaServicio.Name = "lineaServicio"
        resources.ApplyResources(Me.lineaServicio, "lineaServicio")
        '
        'SubMenuCheques
        '
        Me.SubMenuCheques.Image = My.Resources.Resources.cheq_ico
        Me.SubMenuCheques.Name = "SubMenuCheques"
        resources.ApplyResources(Me.SubMenuCheques, "SubMenuCheques")
        '
        'SubMenuCheques_Bus
        '
        Me.SubMenuCheques_Bus.Image = My.Resources.Resources.busca_icon2
        Me.SubMenuCheques_Bus.Name = "SubMenuCheques_Bus"
        resources.ApplyResources(Me.SubMenuCheques_Bus, "SubMenuCheques_Bus")
        '
        'DescargaToolStripMenuItem
        '
        Me.DescargaToolStripMenuItem.Name = "DescargaToolStripMenuItem"
        resources.ApplyResources(Me.DescargaToolStripMenuItem, "DescargaToolStripMenuItem")
        '
        'MenuAlquileres
        '
        Me.MenuAlquileres.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.subMenu_Alquileres, Me.ToolStripSeparator6, Me.subMenu_Alquileres_Productos, Me.SubMenu_Alquileres_Listado, Me.ToolStripSeparator7, Me.GestionDeAlquileresToolStripMenuItem})
        Me.MenuAlquileres.Name = "MenuAlquileres"
        resources.ApplyResources(Me.MenuAlquileres, "MenuAlquileres")
        '
        'subMenu_Alquileres
        '
        Me.subMenu_Alquileres.Image = My.Resources.Resources._1
        resources.ApplyResources(Me.subMenu_Alquileres, "subMenu_Alquileres")
        Me.subMenu_Alquileres.Name = "subMenu_Alquileres"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'subMenu_Alquileres_Productos
        '
        Me.subMenu_Alquileres_Productos.Image = My.Resources.Resources.scroll_add
        Me.subMenu_Alquileres_Productos.Name = "subMenu_Alquileres_Productos"
        resources.ApplyResources(Me.subMenu_Alquileres_Productos, "subMenu_Alquileres_Productos")
        '
        'SubMenu_Alquileres_Listado
        '
        resources.ApplyResources(Me.SubMenu_Alquileres_Listado, "SubMenu_Alquileres_Listado")
        Me.SubMenu_Alquileres_Listado.Name = "SubMenu_Alquileres_Listado"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'GestionDeAlquileresToolStripMenuItem
        '
        Me.GestionDeAlquileresToolStripMenuItem.Name = "GestionDeAlquileresToolStripMenuItem"
        resources.ApplyResources(Me.GestionDeAlquileresToolStripMenuItem, "GestionDeAlquileresToolStripMenuItem")
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuInicioSesion, Me.CambioClaveToolStripMenuItem, Me.SalirToolStripMenuItem})
        resources.ApplyResources(Me.FileMenu, "FileMenu")
        Me.FileMenu.Name = "FileMenu"
        '
        'MenuInicioSesion
        '
        Me.MenuInicioSesion.Image = My.Resources.Resources.users
        Me.MenuInicioSesion.Name = "MenuInicioSesion"
        resources.ApplyResources(Me.MenuInicioSesion, "MenuInicioSesion")
        '
        'CambioClaveToolStripMenuItem
        '
        Me.CambioClaveToolStripMenuItem.Image = My.Resources.Resources.key2
        Me.CambioClaveToolStripMenuItem.Name = "CambioClaveToolStripMenuItem"
        resources.ApplyResources(Me.CambioClaveToolStripMenuItem, "CambioClaveToolStripMenuItem")
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.salir
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        resources.ApplyResources(Me.SalirToolStripMenuItem, "SalirToolStripMenuItem")
        '
        'ProductosMenu
        '
        Me.ProductosMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubProductoAlta, Me.SubProductoBuscar, Me.SubProductoModificacionMasiva, Me.MenuModificacionMasivaProductos2, Me.SubMenuEliminacionMasiva, Me.ToolStripSeparator11, Me.ImportacionDeProductosToolStripMenuItem, Me.ListadoDeProductosToolStripMenuItem, Me.menuExportarProductos_ML_WEB, Me.SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem, Me.subMenuImagenProd, Me.menuControlManualStock, Me.ControlManualDeStockConLectoraToolStripMenuItem, Me.ToolStripMenuItem2, Me.SubProductoListaPrecios, Me.SubProductosEtiquetas, Me.ToolStripSeparator17, Me.GeneracionDeEtiquetasToolStripMenuItem, Me.ToolStripMenuProduccion, Me.ProduccionDeProductosToolStripMenuItem})
        Me.ProductosMenu.Name = "ProductosMenu"
        resources.ApplyResources(Me.ProductosMenu, "ProductosMenu")
        '
        'SubProductoAlta
        '
        Me.SubProductoAlta.Image = My.Resources.Resources.altaprod
        Me.SubProductoAlta.Name = "SubProductoAlta"
        resources.ApplyResources(Me.SubProductoAlta, "SubProductoAlta")
        '
        'SubProductoBuscar
        '
        Me.SubProductoBuscar.Image = My.Resources.Resources.busca
        Me.SubProductoBuscar.Name = "SubProductoBuscar"
        resources.ApplyResources(Me.SubProductoBuscar, "SubProductoBuscar")
        '
        'SubProductoModificacionMasiva
        '
        Me.SubProductoModificacionMasiva.Image = My.Resources.Resources.update
        Me.SubProductoModificacionMasiva.Name = "SubProductoModificacionMasiva"
        resources.ApplyResources(Me.SubProductoModificacionMasiva, "SubProductoModificacionMasiva")
        '
        'MenuModificacionMasivaProductos2
        '
        Me.MenuModificacionMasivaProductos2.Image = My.Resources.Resources.export
        Me.MenuModificacionMasivaProductos2.Name = "MenuModificacionMasivaProductos2"
        resources.ApplyResources(Me.MenuModificacionMasivaProductos2, "MenuModificacionMasivaProductos2")
        '
        'SubMenuEliminacionMasiva
        '
        Me.SubMenuEliminacionMasiva.Image = My.Resources.Resources.data_error
        Me.SubMenuEliminacionMasiva.Name = "SubMenuEliminacionMasiva"
        resources.ApplyResources(Me.SubMenuEliminacionMasiva, "SubMenuEliminacionMasiva")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'ImportacionDeProductosToolStripMenuItem
        '
        Me.ImportacionDeProductosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubProductoImportar, Me.menuImportProductosComplete, Me.menuImportarProductosParcial, Me.ToolStripMenuItem8, Me.ImportarAtributosDeProductosToolStripMenuItem})
        Me.ImportacionDeProductosToolStripMenuItem.Image = My.Resources.Resources.data
        Me.ImportacionDeProductosToolStripMenuItem.Name = "ImportacionDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.ImportacionDeProductosToolStripMenuItem, "ImportacionDeProductosToolStripMenuItem")
        '
        'SubProductoImportar
        '
        Me.SubProductoImportar.Image = My.Resources.Resources.data
        Me.SubProductoImportar.Name = "SubProductoImportar"
        resources.ApplyResources(Me.SubProductoImportar, "SubProductoImportar")
        '
        'menuImportProductosComplete
        '
        Me.menuImportProductosComplete.Image = My.Resources.Resources.import2
        Me.menuImportProductosComplete.Name = "menuImportProductosComplete"
        resources.ApplyResources(Me.menuImportProductosComplete, "menuImportProductosComplete")
        '
        'menuImportarProductosParcial
        '
        Me.menuImportarProductosParcial.Image = My.Resources.Resources.database_import
        Me.menuImportarProductosParcial.Name = "menuImportarProductosParcial"
        resources.ApplyResources(Me.menuImportarProductosParcial, "menuImportarProductosParcial")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'ImportarAtributosDeProductosToolStripMenuItem
        '
        Me.ImportarAtributosDeProductosToolStripMenuItem.Name = "ImportarAtributosDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.ImportarAtributosDeProductosToolStripMenuItem, "ImportarAtributosDeProductosToolStripMenuItem")
        '
        'ListadoDeProductosToolStripMenuItem
        '
        Me.ListadoDeProductosToolStripMenuItem.Image = My.Resources.Resources.excel1
        Me.ListadoDeProductosToolStripMenuItem.Name = "ListadoDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeProductosToolStripMenuItem, "ListadoDeProductosToolStripMenuItem")
        '
        'menuExportarProductos_ML_WEB
        '
        Me.menuExportarProductos_ML_WEB.Name = "menuExportarProductos_ML_WEB"
        resources.ApplyResources(Me.menuExportarProductos_ML_WEB, "menuExportarProductos_ML_WEB")
        '
        'SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem
        '
        Me.SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem.Name = "SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem"
        resources.ApplyResources(Me.SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem, "SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem")
        '
        'subMenuImagenProd
        '
        Me.subMenuImagenProd.Image = My.Resources.Resources.rubros
        Me.subMenuImagenProd.Name = "subMenuImagenProd"
        resources.ApplyResources(Me.subMenuImagenProd, "subMenuImagenProd")
        '
        'menuControlManualStock
        '
        Me.menuControlManualStock.Image = My.Resources.Resources.marcas
        Me.menuControlManualStock.Name = "menuControlManualStock"
        resources.ApplyResources(Me.menuControlManualStock, "menuControlManualStock")
        '
        'ControlManualDeStockConLectoraToolStripMenuItem
        '
        Me.ControlManualDeStockConLectoraToolStripMenuItem.Image = My.Resources.Resources.marcas
        Me.ControlManualDeStockConLectoraToolStripMenuItem.Name = "ControlManualDeStockConLectoraToolStripMenuItem"
        Me.ControlManualDeStockConLectoraToolStripMenuItem.Text = "Control Manual de Stock con Lectora"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'SubProductoListaPrecios
        '
        Me.SubProductoListaPrecios.Image = My.Resources.Resources.etiqueta_dondola
        Me.SubProductoListaPrecios.Name = "SubProductoListaPrecios"
        resources.ApplyResources(Me.SubProductoListaPrecios, "SubProductoListaPrecios")
        '
        'SubProductosEtiquetas
        '
        Me.SubProductosEtiquetas.Image = My.Resources.Resources.barcode
        Me.SubProductosEtiquetas.Name = "SubProductosEtiquetas"
        resources.ApplyResources(Me.SubProductosEtiquetas, "SubProductosEtiquetas")
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        '
        'GeneracionDeEtiquetasToolStripMenuItem
        '
        Me.GeneracionDeEtiquetasToolStripMenuItem.Image = My.Resources.Resources.barcodePrinter
        Me.GeneracionDeEtiquetasToolStripMenuItem.Name = "GeneracionDeEtiquetasToolStripMenuItem"
        resources.ApplyResources(Me.GeneracionDeEtiquetasToolStripMenuItem, "GeneracionDeEtiquetasToolStripMenuItem")
        '
        'ToolStripMenuProduccion
        '
        Me.ToolStripMenuProduccion.Name = "ToolStripMenuProduccion"
        resources.ApplyResources(Me.ToolStripMenuProduccion, "ToolStripMenuProduccion")
        '
        'ProduccionDeProductosToolStripMenuItem
        '
        Me.ProduccionDeProductosToolStripMenuItem.Image = My.Resources.Resources.fabrica_ico
        Me.ProduccionDeProductosToolStripMenuItem.Name = "ProduccionDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.ProduccionDeProductosToolStripMenuItem, "ProduccionDeProductosToolStripMenuItem")
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoClienteToolStripMenuItem, Me.BuscarClientesToolStripMenuItem, Me.ListadoDeClientesToolStripMenuItem, Me.ListadoDeContactosTelefonicosToolStripMenuItem, Me.mLineaSeparador20, Me.mimp_pagofacil_CONF, Me.mListPagosImportadosPAGOFACIL, Me.ToolStripSeparator20, Me.menuPagosCtaCte, Me.ResumenDeCuentaCorrienteToolStripMenuItem, Me.ToolStripMenuItem3, Me.menuImportarClientes, Me.ListadoDeClientesParaExportarToolStripMenuItem})
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        resources.ApplyResources(Me.ClientesToolStripMenuItem, "ClientesToolStripMenuItem")
        '
        'NuevoClienteToolStripMenuItem
        '
        Me.NuevoClienteToolStripMenuItem.Image = My.Resources.Resources.clientes
        Me.NuevoClienteToolStripMenuItem.Name = "NuevoClienteToolStripMenuItem"
        resources.ApplyResources(Me.NuevoClienteToolStripMenuItem, "NuevoClienteToolStripMenuItem")
        '
        'BuscarClientesToolStripMenuItem
        '
        Me.BuscarClientesToolStripMenuItem.Image = My.Resources.Resources.view
        Me.BuscarClientesToolStripMenuItem.Name = "BuscarClientesToolStripMenuItem"
        resources.ApplyResources(Me.BuscarClientesToolStripMenuItem, "BuscarClientesToolStripMenuItem")
        '
        'ListadoDeClientesToolStripMenuItem
        '
        Me.ListadoDeClientesToolStripMenuItem.Image = My.Resources.Resources.list_
        Me.ListadoDeClientesToolStripMenuItem.Name = "ListadoDeClientesToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeClientesToolStripMenuItem, "ListadoDeClientesToolStripMenuItem")
        '
        'ListadoDeContactosTelefonicosToolStripMenuItem
        '
        Me.ListadoDeContactosTelefonicosToolStripMenuItem.Image = My.Resources.Resources.telefono_24px
        Me.ListadoDeContactosTelefonicosToolStripMenuItem.Name = "ListadoDeContactosTelefonicosToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeContactosTelefonicosToolStripMenuItem, "ListadoDeContactosTelefonicosToolStripMenuItem")
        '
        'mLineaSeparador20
        '
        Me.mLineaSeparador20.Name = "mLineaSeparador20"
        resources.ApplyResources(Me.mLineaSeparador20, "mLineaSeparador20")
        '
        'mimp_pagofacil_CONF
        '
        Me.mimp_pagofacil_CONF.Image = My.Resources.Resources.pagofacil
        Me.mimp_pagofacil_CONF.Name = "mimp_pagofacil_CONF"
        resources.ApplyResources(Me.mimp_pagofacil_CONF, "mimp_pagofacil_CONF")
        '
        'mListPagosImportadosPAGOFACIL
        '
        Me.mListPagosImportadosPAGOFACIL.Image = My.Resources.Resources.list_04
        Me.mListPagosImportadosPAGOFACIL.Name = "mListPagosImportadosPAGOFACIL"
        resources.ApplyResources(Me.mListPagosImportadosPAGOFACIL, "mListPagosImportadosPAGOFACIL")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'menuPagosCtaCte
        '
        Me.menuPagosCtaCte.Image = My.Resources.Resources.payment
        Me.menuPagosCtaCte.Name = "menuPagosCtaCte"
        resources.ApplyResources(Me.menuPagosCtaCte, "menuPagosCtaCte")
        '
        'ResumenDeCuentaCorrienteToolStripMenuItem
        '
        Me.ResumenDeCuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.delicious
        Me.ResumenDeCuentaCorrienteToolStripMenuItem.Name = "ResumenDeCuentaCorrienteToolStripMenuItem"
        resources.ApplyResources(Me.ResumenDeCuentaCorrienteToolStripMenuItem, "ResumenDeCuentaCorrienteToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'menuImportarClientes
        '
        Me.menuImportarClientes.Image = My.Resources.Resources.data
        Me.menuImportarClientes.Name = "menuImportarClientes"
        resources.ApplyResources(Me.menuImportarClientes, "menuImportarClientes")
        '
        'ListadoDeClientesParaExportarToolStripMenuItem
        '
        Me.ListadoDeClientesParaExportarToolStripMenuItem.Image = My.Resources.Resources.environment_ok
        Me.ListadoDeClientesParaExportarToolStripMenuItem.Name = "ListadoDeClientesParaExportarToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeClientesParaExportarToolStripMenuItem, "ListadoDeClientesParaExportarToolStripMenuItem")
        '
        'InformesToolStripMenuItem
        '
        Me.InformesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.minforme_ventas, Me.menu_listado_ventas_detalle, Me.ListadoDePresupuestosToolStripMenuItem, Me.InformeDeEntregasToolStripMenuItem, Me.menuRecetas, Me.InformeDeEntregasPorTransportistaToolStripMenuItem, Me.ToolStripSeparator15, Me.SubMenu_InfCierreCaja, Me.SubMenu_InfMov_Caja, Me.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem, Me.ToolStripSeparator14, Me.InformeDeStockToolStripMenuItem, Me.InformeDeStockValorizadoToolStripMenuItem, Me.InformeDeProductosVendidosToolStripMenuItem, Me.InformeDeMovimientosDeStockToolStripMenuItem, Me.GananciaPorProveedorToolStripMenuItem, Me.InformeDeGananciaPorRubroToolStripMenuItem, Me.InformeDeGananciaPorMarcasToolStripMenuItem, Me.RankingDeVentasPorClienteVendedorToolStripMenuItem, Me.ToolStripSeparator16, Me.CierreZToolStripMenuItem, Me.InformeDeVentasContableToolStripMenuItem, Me.ListadoDeVentasFiscalToolStripMenuItem, Me.ToolStripSeparator18, Me.MovimientosEconomicosToolStripMenuItem, Me.InformeDeBalanceToolStripMenuItem, Me.InformeDeGastosAgrupadosToolStripMenuItem, Me.AltaDeGastosToolStripMenuItem})
        Me.InformesToolStripMenuItem.Name = "InformesToolStripMenuItem"
        resources.ApplyResources(Me.InformesToolStripMenuItem, "InformesToolStripMenuItem")
        '
        'minforme_ventas
        '
        Me.minforme_ventas.Image = My.Resources.Resources.inf_ventas
        Me.minforme_ventas.Name = "minforme_ventas"
        resources.ApplyResources(Me.minforme_ventas, "minforme_ventas")
        '
        'menu_listado_ventas_detalle
        '
        Me.menu_listado_ventas_detalle.Image = My.Resources.Resources.book_open
        Me.menu_listado_ventas_detalle.Name = "menu_listado_ventas_detalle"
        resources.ApplyResources(Me.menu_listado_ventas_detalle, "menu_listado_ventas_detalle")
        '
        'ListadoDePresupuestosToolStripMenuItem
        '
        Me.ListadoDePresupuestosToolStripMenuItem.Image = My.Resources.Resources.responsable32
        Me.ListadoDePresupuestosToolStripMenuItem.Name = "ListadoDePresupuestosToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDePresupuestosToolStripMenuItem, "ListadoDePresupuestosToolStripMenuItem")
        '
        'InformeDeEntregasToolStripMenuItem
        '
        Me.InformeDeEntregasToolStripMenuItem.Image = My.Resources.Resources.icono_out
        Me.InformeDeEntregasToolStripMenuItem.Name = "InformeDeEntregasToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeEntregasToolStripMenuItem, "InformeDeEntregasToolStripMenuItem")
        '
        'menuRecetas
        '
        Me.menuRecetas.Name = "menuRecetas"
        resources.ApplyResources(Me.menuRecetas, "menuRecetas")
        '
        'InformeDeEntregasPorTransportistaToolStripMenuItem
        '
        Me.InformeDeEntregasPorTransportistaToolStripMenuItem.Image = My.Resources.Resources.ico_camion_pesa
        Me.InformeDeEntregasPorTransportistaToolStripMenuItem.Name = "InformeDeEntregasPorTransportistaToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeEntregasPorTransportistaToolStripMenuItem, "InformeDeEntregasPorTransportistaToolStripMenuItem")
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'SubMenu_InfCierreCaja
        '
        Me.SubMenu_InfCierreCaja.Image = My.Resources.Resources.inf_caja
        Me.SubMenu_InfCierreCaja.Name = "SubMenu_InfCierreCaja"
        resources.ApplyResources(Me.SubMenu_InfCierreCaja, "SubMenu_InfCierreCaja")
        '
        'SubMenu_InfMov_Caja
        '
        Me.SubMenu_InfMov_Caja.Image = My.Resources.Resources.inf_movcaja
        Me.SubMenu_InfMov_Caja.Name = "SubMenu_InfMov_Caja"
        resources.ApplyResources(Me.SubMenu_InfMov_Caja, "SubMenu_InfMov_Caja")
        '
        'InformeDeVentasConTarjetasDeCreditoToolStripMenuItem
        '
        Me.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Image = My.Resources.Resources.tarjeta
        Me.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Name = "InformeDeVentasConTarjetasDeCreditoToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem, "InformeDeVentasConTarjetasDeCreditoToolStripMenuItem")
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'InformeDeStockToolStripMenuItem
        '
        Me.InformeDeStockToolStripMenuItem.Image = My.Resources.Resources.inf_stock
        Me.InformeDeStockToolStripMenuItem.Name = "InformeDeStockToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeStockToolStripMenuItem, "InformeDeStockToolStripMenuItem")
        '
        'InformeDeStockValorizadoToolStripMenuItem
        '
        Me.InformeDeStockValorizadoToolStripMenuItem.Image = My.Resources.Resources.valorizado1
        Me.InformeDeStockValorizadoToolStripMenuItem.Name = "InformeDeStockValorizadoToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeStockValorizadoToolStripMenuItem, "InformeDeStockValorizadoToolStripMenuItem")
        '
        'InformeDeProductosVendidosToolStripMenuItem
        '
        Me.InformeDeProductosVendidosToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.InformeDeProductosVendidosToolStripMenuItem.Name = "InformeDeProductosVendidosToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeProductosVendidosToolStripMenuItem, "InformeDeProductosVendidosToolStripMenuItem")
        '
        'InformeDeMovimientosDeStockToolStripMenuItem
        '
        Me.InformeDeMovimientosDeStockToolStripMenuItem.Image = My.Resources.Resources.delicious
        Me.InformeDeMovimientosDeStockToolStripMenuItem.Name = "InformeDeMovimientosDeStockToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeMovimientosDeStockToolStripMenuItem, "InformeDeMovimientosDeStockToolStripMenuItem")
        '
        'GananciaPorProveedorToolStripMenuItem
        '
        Me.GananciaPorProveedorToolStripMenuItem.Image = My.Resources.Resources.prove_gan
        Me.GananciaPorProveedorToolStripMenuItem.Name = "GananciaPorProveedorToolStripMenuItem"
        resources.ApplyResources(Me.GananciaPorProveedorToolStripMenuItem, "GananciaPorProveedorToolStripMenuItem")
        '
        'InformeDeGananciaPorRubroToolStripMenuItem
        '
        Me.InformeDeGananciaPorRubroToolStripMenuItem.Image = My.Resources.Resources.rubros
        Me.InformeDeGananciaPorRubroToolStripMenuItem.Name = "InformeDeGananciaPorRubroToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeGananciaPorRubroToolStripMenuItem, "InformeDeGananciaPorRubroToolStripMenuItem")
        '
        'InformeDeGananciaPorMarcasToolStripMenuItem
        '
        Me.InformeDeGananciaPorMarcasToolStripMenuItem.Image = My.Resources.Resources.marcas
        Me.InformeDeGananciaPorMarcasToolStripMenuItem.Name = "InformeDeGananciaPorMarcasToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeGananciaPorMarcasToolStripMenuItem, "InformeDeGananciaPorMarcasToolStripMenuItem")
        '
        'RankingDeVentasPorClienteVendedorToolStripMenuItem
        '
        Me.RankingDeVentasPorClienteVendedorToolStripMenuItem.Image = My.Resources.Resources.informe
        Me.RankingDeVentasPorClienteVendedorToolStripMenuItem.Name = "RankingDeVentasPorClienteVendedorToolStripMenuItem"
        resources.ApplyResources(Me.RankingDeVentasPorClienteVendedorToolStripMenuItem, "RankingDeVentasPorClienteVendedorToolStripMenuItem")
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'CierreZToolStripMenuItem
        '
        Me.CierreZToolStripMenuItem.Image = My.Resources.Resources.z
        Me.CierreZToolStripMenuItem.Name = "CierreZToolStripMenuItem"
        resources.ApplyResources(Me.CierreZToolStripMenuItem, "CierreZToolStripMenuItem")
        '
        'InformeDeVentasContableToolStripMenuItem
        '
        Me.InformeDeVentasContableToolStripMenuItem.Image = My.Resources.Resources.update
        Me.InformeDeVentasContableToolStripMenuItem.Name = "InformeDeVentasContableToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeVentasContableToolStripMenuItem, "InformeDeVentasContableToolStripMenuItem")
        '
        'ListadoDeVentasFiscalToolStripMenuItem
        '
        Me.ListadoDeVentasFiscalToolStripMenuItem.Image = My.Resources.Resources.Product_documentation256
        Me.ListadoDeVentasFiscalToolStripMenuItem.Name = "ListadoDeVentasFiscalToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeVentasFiscalToolStripMenuItem, "ListadoDeVentasFiscalToolStripMenuItem")
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        '
        'MovimientosEconomicosToolStripMenuItem
        '
        Me.MovimientosEconomicosToolStripMenuItem.Image = My.Resources.Resources.cashreg
        Me.MovimientosEconomicosToolStripMenuItem.Name = "MovimientosEconomicosToolStripMenuItem"
        resources.ApplyResources(Me.MovimientosEconomicosToolStripMenuItem, "MovimientosEconomicosToolStripMenuItem")
        '
        'InformeDeBalanceToolStripMenuItem
        '
        Me.InformeDeBalanceToolStripMenuItem.Image = My.Resources.Resources.balance
        Me.InformeDeBalanceToolStripMenuItem.Name = "InformeDeBalanceToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeBalanceToolStripMenuItem, "InformeDeBalanceToolStripMenuItem")
        '
        'InformeDeGastosAgrupadosToolStripMenuItem
        '
        Me.InformeDeGastosAgrupadosToolStripMenuItem.Image = My.Resources.Resources.personalizado2
        Me.InformeDeGastosAgrupadosToolStripMenuItem.Name = "InformeDeGastosAgrupadosToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeGastosAgrupadosToolStripMenuItem, "InformeDeGastosAgrupadosToolStripMenuItem")
        '
        'AltaDeGastosToolStripMenuItem
        '
        Me.AltaDeGastosToolStripMenuItem.Image = My.Resources.Resources.bDER
        Me.AltaDeGastosToolStripMenuItem.Name = "AltaDeGastosToolStripMenuItem"
        resources.ApplyResources(Me.AltaDeGastosToolStripMenuItem, "AltaDeGastosToolStripMenuItem")
        '
        'ProveedoresMenu
        '
        Me.ProveedoresMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BusquedaDeProveedoresToolStripMenuItem, Me.NuevoProveedorToolStripMenuItem, Me.PagoDeCuentaCorrienteToolStripMenuItem, Me.ResumenDeCtaCteToolStripMenuItem, Me.ToolStripSeparator5, Me.SubMenuGestionDePedidos, Me.ListadoDePedidosToolStripMenuItem, Me.ToolStripSeparator4, Me.ComprasToolStripMenuItem, Me.ListadoDeComprasToolStripMenuItem, Me.LibroIVAComprasToolStripMenuItem, Me.ToolStripMenuItem4, Me.InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem})
        Me.ProveedoresMenu.Name = "ProveedoresMenu"
        resources.ApplyResources(Me.ProveedoresMenu, "ProveedoresMenu")
        '
        'BusquedaDeProveedoresToolStripMenuItem
        '
        Me.BusquedaDeProveedoresToolStripMenuItem.Image = My.Resources.Resources.view
        Me.BusquedaDeProveedoresToolStripMenuItem.Name = "BusquedaDeProveedoresToolStripMenuItem"
        resources.ApplyResources(Me.BusquedaDeProveedoresToolStripMenuItem, "BusquedaDeProveedoresToolStripMenuItem")
        '
        'NuevoProveedorToolStripMenuItem
        '
        Me.NuevoProveedorToolStripMenuItem.Image = My.Resources.Resources.users_family
        Me.NuevoProveedorToolStripMenuItem.Name = "NuevoProveedorToolStripMenuItem"
        resources.ApplyResources(Me.NuevoProveedorToolStripMenuItem, "NuevoProveedorToolStripMenuItem")
        '
        'PagoDeCuentaCorrienteToolStripMenuItem
        '
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Image = My.Resources.Resources.cheq_ico
        Me.PagoDeCuentaCorrienteToolStripMenuItem.Name = "PagoDeCuentaCorrienteToolStripMenuItem"
        resources.ApplyResources(Me.PagoDeCuentaCorrienteToolStripMenuItem, "PagoDeCuentaCorrienteToolStripMenuItem")
        '
        'ResumenDeCtaCteToolStripMenuItem
        '
        Me.ResumenDeCtaCteToolStripMenuItem.Name = "ResumenDeCtaCteToolStripMenuItem"
        resources.ApplyResources(Me.ResumenDeCtaCteToolStripMenuItem, "ResumenDeCtaCteToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'SubMenuGestionDePedidos
        '
        Me.SubMenuGestionDePedidos.Image = My.Resources.Resources.pedido_prov
        Me.SubMenuGestionDePedidos.Name = "SubMenuGestionDePedidos"
        resources.ApplyResources(Me.SubMenuGestionDePedidos, "SubMenuGestionDePedidos")
        '
        'ListadoDePedidosToolStripMenuItem
        '
        Me.ListadoDePedidosToolStripMenuItem.Image = My.Resources.Resources.listado1
        Me.ListadoDePedidosToolStripMenuItem.Name = "ListadoDePedidosToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDePedidosToolStripMenuItem, "ListadoDePedidosToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ComprasToolStripMenuItem
        '
        Me.ComprasToolStripMenuItem.Image = My.Resources.Resources.compras
        Me.ComprasToolStripMenuItem.Name = "ComprasToolStripMenuItem"
        resources.ApplyResources(Me.ComprasToolStripMenuItem, "ComprasToolStripMenuItem")
        '
        'ListadoDeComprasToolStripMenuItem
        '
        Me.ListadoDeComprasToolStripMenuItem.Image = My.Resources.Resources.altaprod
        Me.ListadoDeComprasToolStripMenuItem.Name = "ListadoDeComprasToolStripMenuItem"
        resources.ApplyResources(Me.ListadoDeComprasToolStripMenuItem, "ListadoDeComprasToolStripMenuItem")
        '
        'LibroIVAComprasToolStripMenuItem
        '
        Me.LibroIVAComprasToolStripMenuItem.Image = My.Resources.Resources.book_open
        Me.LibroIVAComprasToolStripMenuItem.Name = "LibroIVAComprasToolStripMenuItem"
        resources.ApplyResources(Me.LibroIVAComprasToolStripMenuItem, "LibroIVAComprasToolStripMenuItem")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem
        '
        Me.InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem.Image = My.Resources.Resources.caja_cerrar
        Me.InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem.Name = "InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem"
        resources.ApplyResources(Me.InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem, "InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem")
        '
        'VendedoresMenu
        '
        Me.VendedoresMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionDeVendedoresToolStripMenuItem})
        Me.VendedoresMenu.Name = "VendedoresMenu"
        resources.ApplyResources(Me.VendedoresMenu, "VendedoresMenu")
        '
        'GestionDeVendedoresToolStripMenuItem
        '
        Me.GestionDeVendedoresToolStripMenuItem.Image = My.Resources.Resources.vendedores
        Me.GestionDeVendedoresToolStripMenuItem.Name = "GestionDeVendedoresToolStripMenuItem"
        resources.ApplyResources(Me.GestionDeVendedoresToolStripMenuItem, "GestionDeVendedoresToolStripMenuItem")
        '
        'EntidadesMENU
        '
        Me.EntidadesMENU.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntidades, Me.menuDeposito, Me.ToolStripMenuItem5, Me.menuConfiguracionVPS, Me.VerEstructuraToolStripMenuItem})
        Me.EntidadesMENU.Name = "EntidadesMENU"
        resources.ApplyResources(Me.EntidadesMENU, "EntidadesMENU")
        '
        'menuEntidades
        '
        Me.menuEntidades.Image = My.Resources.Resources.entidad
        Me.menuEntidades.Name = "menuEntidades"
        resources.ApplyResources(Me.menuEntidades, "menuEntidades")
        '
        'menuDeposito
        '
        Me.menuDeposito.Image = My.Resources.Resources.deposito
        Me.menuDeposito.Name = "menuDeposito"
        resources.ApplyResources(Me.menuDeposito, "menuDeposito")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'menuConfiguracionVPS
        '
        Me.menuConfiguracionVPS.Image = My.Resources.Resources.add_icon16x16
        Me.menuConfiguracionVPS.Name = "menuConfiguracionVPS"
        resources.ApplyResources(Me.menuConfiguracionVPS, "menuConfiguracionVPS")
        '
        'VerEstructuraToolStripMenuItem
        '
        Me.VerEstructuraToolStripMenuItem.Image = My.Resources.Resources.workflow
        Me.VerEstructuraToolStripMenuItem.Name = "VerEstructuraToolStripMenuItem"
        resources.ApplyResources(Me.VerEstructuraToolStripMenuItem, "VerEstructuraToolStripMenuItem")
        '
        'menuEmpleados
        '
        Me.menuEmpleados.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaDeEmpleadosToolStripMenuItem, Me.BuscarEmpleadosToolStripMenuItem, Me.ToolStripMenuItem1, Me.CargaDePagosToolStripMenuItem, Me.InformePagosToolStripMenuItem})
        Me.menuEmpleados.Name = "menuEmpleados"
        resources.ApplyResources(Me.menuEmpleados, "menuEmpleados")
        '
        'AltaDeEmpleadosToolStripMenuItem
        '
        Me.AltaDeEmpleadosToolStripMenuItem.Name = "AltaDeEmpleadosToolStripMenuItem"
        resources.ApplyResources(Me.AltaDeEmpleadosToolStripMenuItem, "AltaDeEmpleadosToolStripMenuItem")
        '
        'BuscarEmpleadosToolStripMenuItem
        '
        Me.BuscarEmpleadosToolStripMenuItem.Name = "BuscarEmpleadosToolStripMenuItem"
        resources.ApplyResources(Me.BuscarEmpleadosToolStripMenuItem, "BuscarEmpleadosToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'CargaDePagosToolStripMenuItem
        '
        Me.CargaDePagosToolStripMenuItem.Name = "CargaDePagosToolStripMenuItem"
        resources.ApplyResources(Me.CargaDePagosToolStripMenuItem, "CargaDePagosToolStripMenuItem")
        '
        'InformePagosToolStripMenuItem
        '
        Me.InformePagosToolStripMenuItem.Name = "InformePagosToolStripMenuItem"
        resources.ApplyResources(Me.InformePagosToolStripMenuItem, "InformePagosToolStripMenuItem")
        '
        'ConfiguracionesMenu
        '
        Me.ConfiguracionesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguracionDelSistemaToolStripMenuItem, Me.ConfiguracionDeTicketNoFiscalesToolStripMenuItem, Me.ConfiguracionesPlataformaWEBToolStripMenuItem, Me.ToolStripSeparator2, Me.AdminUsuariosToolStripMenuItem, Me.ABMItemToolStripMenuItem, Me.MarcasToolStripMenuItem, Me.FormasDePagoToolStripMenuItem, Me.DetalleDeGastosToolStripMenuItem, Me.TipoDeProductosToolStripMenuItem, Me.TalonariosDeNumeracionToolStripMenuItem, Me.ToolStripMenuItem6, Me.ABMItem3ToolStripMenuItem, Me.CargaDeTarjetasToolStripMenuItem, Me.SubMenuTransportistas, Me.SubMenuBanco, Me.LocalidadesToolStripMenuItem, Me.subMenuCotizaciones, Me.CategoriasDeClientesToolStripMenuItem, Me.menuUnidades, Me.menuGestionCajas, Me.menuConfigMesas, Me.ToolStripSeparator10, Me.SucesosToolStripMenuItem, Me.SucesosRemotosToolStripMenuItem, Me.ConfiguracionDeConexionesToolStripMenuItem, Me.GenerarBackupDeLaBaseDeDatosToolStripMenuItem})
        Me.ConfiguracionesMenu.Name = "ConfiguracionesMenu"
        resources.ApplyResources(Me.ConfiguracionesMenu, "ConfiguracionesMenu")
        '
        'ConfiguracionDelSistemaToolStripMenuItem
        '
        Me.ConfiguracionDelSistemaToolStripMenuItem.Image = My.Resources.Resources.configuracion
        Me.ConfiguracionDelSistemaToolStripMenuItem.Name = "ConfiguracionDelSistemaToolStripMenuItem"
        resources.ApplyResources(Me.ConfiguracionDelSistemaToolStripMenuItem, "ConfiguracionDelSistemaToolStripMenuItem")
        '
        'ConfiguracionDeTicketNoFiscalesToolStripMenuItem
        '
        Me.ConfiguracionDeTicketNoFiscalesToolStripMenuItem.Image = My.Resources.Resources.factb
        Me.ConfiguracionDeTicketNoFiscalesToolStripMenuItem.Name = "ConfiguracionDeTicketNoFiscalesToolStripMenuItem"
        resources.ApplyResources(Me.ConfiguracionDeTicketNoFiscalesToolStripMenuItem, "ConfiguracionDeTicketNoFiscalesToolStripMenuItem")
        '
        'ConfiguracionesPlataformaWEBToolStripMenuItem
        '
        Me.ConfiguracionesPlataformaWEBToolStripMenuItem.Image = My.Resources.Resources.world_wide_web
        Me.ConfiguracionesPlataformaWEBToolStripMenuItem.Name = "ConfiguracionesPlataformaWEBToolStripMenuItem"
        resources.ApplyResources(Me.ConfiguracionesPlataformaWEBToolStripMenuItem, "ConfiguracionesPlataformaWEBToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'AdminUsuariosToolStripMenuItem
        '
        Me.AdminUsuariosToolStripMenuItem.Image = My.Resources.Resources.users2
        Me.AdminUsuariosToolStripMenuItem.Name = "AdminUsuariosToolStripMenuItem"
        resources.ApplyResources(Me.AdminUsuariosToolStripMenuItem, "AdminUsuariosToolStripMenuItem")
        '
        'ABMItemToolStripMenuItem
        '
        Me.ABMItemToolStripMenuItem.Image = My.Resources.Resources.rubros
        Me.ABMItemToolStripMenuItem.Name = "ABMItemToolStripMenuItem"
        resources.ApplyResources(Me.ABMItemToolStripMenuItem, "ABMItemToolStripMenuItem")
        '
        'MarcasToolStripMenuItem
        '
        Me.MarcasToolStripMenuItem.Image = My.Resources.Resources.marcas
        Me.MarcasToolStripMenuItem.Name = "MarcasToolStripMenuItem"
        resources.ApplyResources(Me.MarcasToolStripMenuItem, "MarcasToolStripMenuItem")
        '
        'FormasDePagoToolStripMenuItem
        '
        Me.FormasDePagoToolStripMenuItem.Image = My.Resources.Resources.tarjeta2
        Me.FormasDePagoToolStripMenuItem.Name = "FormasDePagoToolStripMenuItem"
        resources.ApplyResources(Me.FormasDePagoToolStripMenuItem, "FormasDePagoToolStripMenuItem")
        '
        'DetalleDeGastosToolStripMenuItem
        '
        Me.DetalleDeGastosToolStripMenuItem.Image = My.Resources.Resources.Account
        Me.DetalleDeGastosToolStripMenuItem.Name = "DetalleDeGastosToolStripMenuItem"
        resources.ApplyResources(Me.DetalleDeGastosToolStripMenuItem, "DetalleDeGastosToolStripMenuItem")
        '
        'TipoDeProductosToolStripMenuItem
        '
        Me.TipoDeProductosToolStripMenuItem.Image = My.Resources.Resources.shipment
        Me.TipoDeProductosToolStripMenuItem.Name = "TipoDeProductosToolStripMenuItem"
        resources.ApplyResources(Me.TipoDeProductosToolStripMenuItem, "TipoDeProductosToolStripMenuItem")
        '
        'TalonariosDeNumeracionToolStripMenuItem
        '
        Me.TalonariosDeNumeracionToolStripMenuItem.Image = My.Resources.Resources.tickets
        Me.TalonariosDeNumeracionToolStripMenuItem.Name = "TalonariosDeNumeracionToolStripMenuItem"
        resources.ApplyResources(Me.TalonariosDeNumeracionToolStripMenuItem, "TalonariosDeNumeracionToolStripMenuItem")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ABMItem3ToolStripMenuItem
        '
        Me.ABMItem3ToolStripMenuItem.Image = My.Resources.Resources.tipoiva
        Me.ABMItem3ToolStripMenuItem.Name = "ABMItem3ToolStripMenuItem"
        resources.ApplyResources(Me.ABMItem3ToolStripMenuItem, "ABMItem3ToolStripMenuItem")
        '
        'CargaDeTarjetasToolStripMenuItem
        '
        Me.CargaDeTarjetasToolStripMenuItem.Image = My.Resources.Resources.visa32
        Me.CargaDeTarjetasToolStripMenuItem.Name = "CargaDeTarjetasToolStripMenuItem"
        resources.ApplyResources(Me.CargaDeTarjetasToolStripMenuItem, "CargaDeTarjetasToolStripMenuItem")
        '
        'SubMenuTransportistas
        '
        Me.SubMenuTransportistas.Image = My.Resources.Resources.ico_camion_pesa
        Me.SubMenuTransportistas.Name = "SubMenuTransportistas"
        resources.ApplyResources(Me.SubMenuTransportistas, "SubMenuTransportistas")
        '
        'SubMenuBanco
        '
        Me.SubMenuBanco.Image = My.Resources.Resources.ico_banco
        Me.SubMenuBanco.Name = "SubMenuBanco"
        resources.ApplyResources(Me.SubMenuBanco, "SubMenuBanco")
        '
        'LocalidadesToolStripMenuItem
        '
        Me.LocalidadesToolStripMenuItem.Image = My.Resources.Resources.localida
        Me.LocalidadesToolStripMenuItem.Name = "LocalidadesToolStripMenuItem"
        resources.ApplyResources(Me.LocalidadesToolStripMenuItem, "LocalidadesToolStripMenuItem")
        '
        'subMenuCotizaciones
        '
        Me.subMenuCotizaciones.Image = My.Resources.Resources.dollar
        Me.subMenuCotizaciones.Name = "subMenuCotizaciones"
        resources.ApplyResources(Me.subMenuCotizaciones, "subMenuCotizaciones")
        '
        'CategoriasDeClientesToolStripMenuItem
        '
        Me.CategoriasDeClientesToolStripMenuItem.Image = My.Resources.Resources.responsable32
        Me.CategoriasDeClientesToolStripMenuItem.Name = "CategoriasDeClientesToolStripMenuItem"
        resources.ApplyResources(Me.CategoriasDeClientesToolStripMenuItem, "CategoriasDeClientesToolStripMenuItem")
        '
        'menuUnidades
        '
        Me.menuUnidades.Image = My.Resources.Resources.rubros
        Me.menuUnidades.Name = "menuUnidades"
        resources.ApplyResources(Me.menuUnidades, "menuUnidades")
        '
        'menuGestionCajas
        '
        Me.menuGestionCajas.Image = My.Resources.Resources.database_import
        Me.menuGestionCajas.Name = "menuGestionCajas"
        resources.ApplyResources(Me.menuGestionCajas, "menuGestionCajas")
        '
        'menuConfigMesas
        '
        Me.menuConfigMesas.Image = My.Resources.Resources.resto
        Me.menuConfigMesas.Name = "menuConfigMesas"
        resources.ApplyResources(Me.menuConfigMesas, "menuConfigMesas")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'SucesosToolStripMenuItem
        '
        Me.SucesosToolStripMenuItem.Image = My.Resources.Resources.sucesos
        Me.SucesosToolStripMenuItem.Name = "SucesosToolStripMenuItem"
        resources.ApplyResources(Me.SucesosToolStripMenuItem, "SucesosToolStripMenuItem")
        '
        'SucesosRemotosToolStripMenuItem
        '
        Me.SucesosRemotosToolStripMenuItem.Image = My.Resources.Resources.softmanager
        Me.SucesosRemotosToolStripMenuItem.Name = "SucesosRemotosToolStripMenuItem"
        resources.ApplyResources(Me.SucesosRemotosToolStripMenuItem, "SucesosRemotosToolStripMenuItem")
        '
        'ConfiguracionDeConexionesToolStripMenuItem
        '
        Me.ConfiguracionDeConexionesToolStripMenuItem.Image = My.Resources.Resources.connections
        Me.ConfiguracionDeConexionesToolStripMenuItem.Name = "ConfiguracionDeConexionesToolStripMenuItem"
        resources.ApplyResources(Me.ConfiguracionDeConexionesToolStripMenuItem, "ConfiguracionDeConexionesToolStripMenuItem")
        '
        'GenerarBackupDeLaBaseDeDatosToolStripMenuItem
        '
        Me.GenerarBackupDeLaBaseDeDatosToolStripMenuItem.Image = My.Resources.Resources.environment_ok
        Me.GenerarBackupDeLaBaseDeDatosToolStripMenuItem.Name = "GenerarBackupDeLaBaseDeDatosToolStripMenuItem"
        resources.ApplyResources(Me.GenerarBackupDeLaBaseDeDatosToolStripMenuItem, "GenerarBackupDeLaBaseDeDatosToolStripMenuItem")
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        resources.ApplyResources(Me.ViewMenu, "ViewMenu")
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        resources.ApplyResources(Me.ToolBarToolStripMenuItem, "ToolBarToolStripMenuItem")
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        resources.ApplyResources(Me.StatusBarToolStripMenuItem, "StatusBarToolStripMenuItem")
        '
        'menuMODULO_PRODUCTOS
        '
        Me.menuMODULO_PRODUCTOS.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuMODULO_PRODUCTOS.Image = My.Resources.Resources.module_icon
        resources.ApplyResources(Me.menuMODULO_PRODUCTOS, "menuMODULO_PRODUCTOS")
        Me.menuMODULO_PRODUCTOS.Name = "menuMODULO_PRODUCTOS"
        '
        'menuAlerta
        '
        Me.menuAlerta.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuAlerta.Image = My.Resources.Resources.warning
        resources.ApplyResources(Me.menuAlerta, "menuAlerta")
        Me.menuAlerta.Name = "menuAlerta"
        '
        'menuAlertaCTA
        '
        Me.menuAlertaCTA.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuAlertaCTA.Image = My.Resources.Resources.Warning_red
        resources.ApplyResources(Me.menuAlertaCTA, "menuAlertaCTA")
        Me.menuAlertaCTA.Name = "menuAlertaCTA"
        '
        'StatusStrip
        '
        Me.StatusStrip.AllowDrop = True
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator9, Me.ToolStripSeparator1, Me.BarraEstado_Fecha, Me.ToolStripSeparator8, Me.BarraEstado_CONN, Me.ToolStripSeparator3, Me.BarraEstado_USER, Me.ToolStripSeparator21, Me.barraEstado_VPS_CONECTED})
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'BarraEstado_Fecha
        '
        resources.ApplyResources(Me.BarraEstado_Fecha, "BarraEstado_Fecha")
        Me.BarraEstado_Fecha.Name = "BarraEstado_Fecha"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'BarraEstado_CONN
        '
        Me.BarraEstado_CONN.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.BarraEstado_CONN.Image = My.Resources.Resources.data_error
        Me.BarraEstado_CONN.Name = "BarraEstado_CONN"
        resources.ApplyResources(Me.BarraEstado_CONN, "BarraEstado_CONN")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'BarraEstado_USER
        '
        Me.BarraEstado_USER.Image = My.Resources.Resources.users2
        Me.BarraEstado_USER.Name = "BarraEstado_USER"
        resources.ApplyResources(Me.BarraEstado_USER, "BarraEstado_USER")
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'barraEstado_VPS_CONECTED
        '
        Me.barraEstado_VPS_CONECTED.Image = My.Resources.Resources.bDER
        Me.barraEstado_VPS_CONECTED.Name = "barraEstado_VPS_CONECTED"
        resources.ApplyResources(Me.barraEstado_VPS_CONECTED, "barraEstado_VPS_CONECTED")
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'NotifyCentral
        '
        resources.ApplyResources(Me.NotifyCentral, "NotifyCentral")
        '
        'vTimer
        '
        Me.vTimer.Interval = 1000
        '
        'BackgroundWorker_LP
        '
        Me.BackgroundWorker_LP.WorkerReportsProgress = True
        '
        'BackgroundWork_WEB
        '
        Me.BackgroundWork_WEB.WorkerReportsProgress = True
        '
        'inicioCentral
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "inicioCentral"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

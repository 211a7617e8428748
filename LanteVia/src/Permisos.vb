''' <summary>
''' Sets which entries of the inicioCentral main menu are visible and enabled for the logged-in
''' user. It decides this from the role number in vclass_login.PermisosUsuario, from per-role seg_
''' flags and from system switches held on inicioCentral. Permisos_Perfiles is the entry point: it
''' first calls DeshabilitoTOdosLosPermisos, then runs the role block matching the role number, and
''' ends with DESHABILITO_FISCAL, HABILITO_Y_DESHABILITO_X_CLIENTE and
''' HABILITO_SEGUN_ENTIDAD_ACTIVA. Those three run last, so their Visible settings override any a
''' role block made for the same item, while Enabled stays as the role left it. All state lives on
''' the form and the login object, none in the module.
''' </summary>
Module Permisos
    Public Sub Permisos_Perfiles()
        ' Runs first so each role block starts from disabled menus. A PermisosUsuario value
        ' outside 0 to 6 matches no block below, so the menus stay in this reset state apart from
        ' what the three closing calls change.
        DeshabilitoTOdosLosPermisos()

        ' Two spaces is the default on every call. Only role 0 replaces it below, so a session
        ' that switches from role 0 to another role gets the default back here.
        inicioCentral.vCondicionAdmin = "  "
        ' IIf turns the comparison into True or False, so the item shows only when the switch is
        ' exactly 1, and any other value hides it. No role block sets the visibility of these
        ' items, so the values set here stay.
        inicioCentral.SubMenuTransportistas.Visible = IIf(inicioCentral.sys_transp = 1, True, False)
        inicioCentral.subMenuCotizaciones.Visible = IIf(inicioCentral.sys_usa_cotiz = 1, True, False)

        ' The top production menu and the product production item share the sys_prod switch, so
        ' they show or hide together. Role blocks set only the item's Enabled value, and role 1 is
        ' the one that turns it on.
        inicioCentral.ToolStripMenuProduccion.Visible = IIf(inicioCentral.sys_prod = 1, True, False)
        inicioCentral.ProduccionDeProductosToolStripMenuItem.Visible = IIf(inicioCentral.sys_prod = 1, True, False)

        ' An empty host string hides the remote events item, and any non-empty host shows it.
        If inicioCentral.BD_host = "" Then
            inicioCentral.SucesosRemotosToolStripMenuItem.Visible = False
        Else
            inicioCentral.SucesosRemotosToolStripMenuItem.Visible = True
        End If

        ' Role 3: items are either fixed here or follow flags ending in _ven. Items this block
        ' does not name keep the disabled state from the reset.
        If vclass_login.PermisosUsuario = 3 Then

            inicioCentral.GestionMenu.Enabled = True
            ' Called after GestionMenu is enabled, so it sees that state. The reset also calls it
            ' while the menu is still disabled.
            inicioCentral.ControloMenuAperturaCaja()
            inicioCentral.SubMenuVentas.Enabled = True
            ' When seg_gest_ven is False the management submenu stays disabled, while the sales
            ' submenu is still enabled.
            inicioCentral.SubMenuGestion.Enabled = IIf(inicioCentral.seg_gest_ven, True, False)
            ' Enabled here, but DESHABILITO_FISCAL hides it unless sys_FormaFactura is the fiscal
            ' printer mode.
            inicioCentral.SubMenuCierre2.Enabled = True
            inicioCentral.subMenu_AgrupacionRemitos.Enabled = True
            inicioCentral.SubMenuEstadoCuentaClientes.Enabled = True
            ' Cheques stay off for role 3. Roles 1 and 2 enable them.
            inicioCentral.SubMenuCheques.Enabled = False
            inicioCentral.SubMenuCheques_Bus.Enabled = False
            'PRODUCTOS 
            inicioCentral.ProductosMenu.Enabled = True
            ' Product creation is off for role 3. Product search follows seg_busprod_ven.
            inicioCentral.SubProductoAlta.Enabled = False
            inicioCentral.SubProductoBuscar.Enabled = IIf(inicioCentral.seg_busprod_ven, True, False)

            ' Both mass items are cleared first and switched on together only when seg_mas_ven is
            ' True.
            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            If inicioCentral.seg_mas_ven Then
                inicioCentral.SubProductoModificacionMasiva.Enabled = True
                inicioCentral.SubMenuEliminacionMasiva.Enabled = True
            End If


            ' Import and full import are paired and always end with the same Enabled value, both
            ' following seg_imp_ven.
            If inicioCentral.seg_imp_ven Then
                inicioCentral.SubProductoImportar.Enabled = True
                inicioCentral.menuImportProductosComplete.Enabled = True
            Else
                inicioCentral.SubProductoImportar.Enabled = False
                inicioCentral.menuImportProductosComplete.Enabled = False
            End If


            inicioCentral.SubProductoListaPrecios.Enabled = False
            inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = False
            inicioCentral.SubProductosEtiquetas.Enabled = IIf(inicioCentral.seg_etiqueta_ven, True, False)
            inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_etiqueta_ven, True, False)
            ' This repeats the reset after the seg_mas_ven check, so mass deletion ends disabled
            ' for role 3 whatever the flag is. Only mass modification keeps the flag's value.
            ' Example: with seg_mas_ven True, the block above sets deletion True and this line
            ' sets it back to False.
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = False
            'INOVACION
            inicioCentral.subMenuImagenProd.Enabled = False
            inicioCentral.MenuModificacionMasivaProductos2.Enabled = False
            inicioCentral.menuControlManualStock.Enabled = False
            inicioCentral.ControlManualDeStockConLectoraToolStripMenuItem.Enabled = False
            '##########################################################################################

            'CLIENTES
            inicioCentral.ClientesToolStripMenuItem.Enabled = True
            ' Client creation follows seg_clialt_ven, while client search, listings and account
            ' payment items stay off for this role.
            inicioCentral.NuevoClienteToolStripMenuItem.Enabled = IIf(inicioCentral.seg_clialt_ven, True, False)
            inicioCentral.BuscarClientesToolStripMenuItem.Enabled = False
            inicioCentral.ListadoDeClientesToolStripMenuItem.Enabled = False
            inicioCentral.ListadoDeContactosTelefonicosToolStripMenuItem.Enabled = False
            inicioCentral.mimp_pagofacil_CONF.Enabled = False
            inicioCentral.mListPagosImportadosPAGOFACIL.Enabled = False
            inicioCentral.menuPagosCtaCte.Enabled = False
            inicioCentral.ResumenDeCuentaCorrienteToolStripMenuItem.Enabled = False
            inicioCentral.menuImportarClientes.Enabled = False

            'INFORMES
            inicioCentral.InformesToolStripMenuItem.Enabled = True
            ' The sales listing and its detailed version each have their own flag. Every other
            ' report in this group shares seg_listodo_ven, so a False value turns all of them off
            ' at once.
            inicioCentral.minforme_ventas.Enabled = IIf(inicioCentral.seg_lisven_ven, True, False)
            inicioCentral.menu_listado_ventas_detalle.Enabled = IIf(inicioCentral.seg_lisven_ven_det, True, False)
            inicioCentral.ListadoDePresupuestosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.SubMenu_InfCierreCaja.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.SubMenu_InfMov_Caja.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeStockToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeStockValorizadoToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeProductosVendidosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeMovimientosDeStockToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.GananciaPorProveedorToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeGananciaPorRubroToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeGananciaPorMarcasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            ' Enabled by the shared listing flag, but DESHABILITO_FISCAL shows the Z closing only
            ' in fiscal printer mode.
            inicioCentral.CierreZToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeVentasContableToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.MovimientosEconomicosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeBalanceToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)
            inicioCentral.RankingDeVentasPorClienteVendedorToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_ven, True, False)


            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Enabled = True
            ' The supplier menu opens, but its search, creation and payment entries stay disabled.
            inicioCentral.BusquedaDeProveedoresToolStripMenuItem.Enabled = False
            inicioCentral.NuevoProveedorToolStripMenuItem.Enabled = False
            inicioCentral.PagoDeCuentaCorrienteToolStripMenuItem.Enabled = False

            'MENU COMPRAS
            inicioCentral.SubMenuGestionDePedidos.Enabled = IIf(inicioCentral.seg_gen_ven, True, False)
            inicioCentral.ListadoDePedidosToolStripMenuItem.Enabled = False
            inicioCentral.ComprasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_compras_ven, True, False)
            inicioCentral.ListadoDeComprasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_compras_ven, True, False)
            inicioCentral.LibroIVAComprasToolStripMenuItem.Enabled = False
            inicioCentral.ResumenDeCtaCteToolStripMenuItem.Enabled = False


            'MENU CONFIGURACIONES
            inicioCentral.ConfiguracionesMenu.Enabled = False
            inicioCentral.VendedoresMenu.Enabled = False
            inicioCentral.menuEmpleados.Visible = False
            inicioCentral.menuEntidades.Visible = False
            inicioCentral.menuDeposito.Visible = False

            ' This visibility does not last, because HABILITO_Y_DESHABILITO_X_CLIENTE runs at the
            ' end and sets MenuAlquileres from cAlquilerProductos alone.
            inicioCentral.MenuAlquileres.Visible = False
            inicioCentral.subMenu_Alquileres.Enabled = False
        End If
        '######################################################################################################################
        ' OPERADOR
        '######################################################################################################################
        If vclass_login.PermisosUsuario = 2 Then
            ' Role 2 follows the layout of role 3 but reads flags ending in _enc. It also enables
            ' cheques, the rentals submenu and product images.
            inicioCentral.GestionMenu.Enabled = True
            inicioCentral.ControloMenuAperturaCaja()
            inicioCentral.SubMenuVentas.Enabled = True
            inicioCentral.SubMenuGestion.Enabled = IIf(inicioCentral.seg_gest_enc, True, False)
            inicioCentral.SubMenuCierre2.Enabled = True
            inicioCentral.subMenu_AgrupacionRemitos.Enabled = True
            inicioCentral.SubMenuEstadoCuentaClientes.Enabled = True
            inicioCentral.SubMenuCheques.Enabled = True
            inicioCentral.SubMenuCheques_Bus.Enabled = True

            'ALQUILERES
            inicioCentral.MenuAlquileres.Visible = False
            inicioCentral.subMenu_Alquileres.Enabled = True
            'PRODUCTOS 
            inicioCentral.ProductosMenu.Enabled = True
            ' Unlike role 3, product creation is allowed here when seg_prodopen_enc is True.
            inicioCentral.SubProductoAlta.Enabled = IIf(inicioCentral.seg_prodopen_enc, True, False)
            inicioCentral.SubProductoBuscar.Enabled = IIf(inicioCentral.seg_busprod_enc, True, False)

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            If inicioCentral.seg_mas_enc Then
                inicioCentral.SubProductoModificacionMasiva.Enabled = True
                inicioCentral.SubMenuEliminacionMasiva.Enabled = True
            End If


            If inicioCentral.seg_imp_enc Then
                inicioCentral.SubProductoImportar.Enabled = True
                inicioCentral.menuImportProductosComplete.Enabled = True
            Else
                inicioCentral.SubProductoImportar.Enabled = False
                inicioCentral.menuImportProductosComplete.Enabled = False
            End If


            inicioCentral.SubProductoListaPrecios.Enabled = False
            inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = False
            inicioCentral.SubProductosEtiquetas.Enabled = IIf(inicioCentral.seg_etiqueta_enc, True, False)
            inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_etiqueta_enc, True, False)
            ' As in role 3, this repeated reset after the seg_mas_enc check leaves mass deletion
            ' disabled for role 2 whichever way the flag is set.
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = False
            'INOVACION
            inicioCentral.subMenuImagenProd.Enabled = True
            inicioCentral.MenuModificacionMasivaProductos2.Enabled = False
            inicioCentral.menuControlManualStock.Enabled = False
            inicioCentral.ControlManualDeStockConLectoraToolStripMenuItem.Enabled = False
            '##########################################################################################

            'CLIENTES
            inicioCentral.ClientesToolStripMenuItem.Enabled = True
            inicioCentral.NuevoClienteToolStripMenuItem.Enabled = IIf(inicioCentral.seg_clialt_enc, True, False)
            ' Client search reads the same seg_clialt_enc flag as client creation, so the two
            ' items are enabled or disabled together.
            inicioCentral.BuscarClientesToolStripMenuItem.Enabled = IIf(inicioCentral.seg_clialt_enc, True, False)
            inicioCentral.ListadoDeClientesToolStripMenuItem.Enabled = False
            inicioCentral.ListadoDeContactosTelefonicosToolStripMenuItem.Enabled = False
            inicioCentral.mimp_pagofacil_CONF.Enabled = False
            inicioCentral.mListPagosImportadosPAGOFACIL.Enabled = False
            inicioCentral.menuPagosCtaCte.Enabled = False
            inicioCentral.ResumenDeCuentaCorrienteToolStripMenuItem.Enabled = False
            inicioCentral.menuImportarClientes.Enabled = False

            'INFORMES
            inicioCentral.InformesToolStripMenuItem.Enabled = True
            ' Same layout as role 3: two sales listings with their own flags, and every other
            ' report bound to seg_listodo_enc.
            inicioCentral.minforme_ventas.Enabled = IIf(inicioCentral.seg_lisven_enc, True, False)
            inicioCentral.menu_listado_ventas_detalle.Enabled = IIf(inicioCentral.seg_lisven_enc_det, True, False)
            inicioCentral.ListadoDePresupuestosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.SubMenu_InfCierreCaja.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.SubMenu_InfMov_Caja.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeStockToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeStockValorizadoToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeProductosVendidosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeMovimientosDeStockToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.GananciaPorProveedorToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeGananciaPorRubroToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeGananciaPorMarcasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.CierreZToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeVentasContableToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.MovimientosEconomicosToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeBalanceToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)
            inicioCentral.RankingDeVentasPorClienteVendedorToolStripMenuItem.Enabled = IIf(inicioCentral.seg_listodo_enc, True, False)


            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Enabled = True
            inicioCentral.BusquedaDeProveedoresToolStripMenuItem.Enabled = False
            inicioCentral.NuevoProveedorToolStripMenuItem.Enabled = False
            inicioCentral.PagoDeCuentaCorrienteToolStripMenuItem.Enabled = False

            'MENU COMPRAS
            inicioCentral.SubMenuGestionDePedidos.Enabled = IIf(inicioCentral.seg_gen_enc, True, False)
            inicioCentral.ListadoDePedidosToolStripMenuItem.Enabled = False
            inicioCentral.ComprasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_compras_enc, True, False)
            inicioCentral.ListadoDeComprasToolStripMenuItem.Enabled = IIf(inicioCentral.seg_compras_enc, True, False)
            inicioCentral.LibroIVAComprasToolStripMenuItem.Enabled = False
            inicioCentral.ResumenDeCtaCteToolStripMenuItem.Enabled = False


            'MENU CONFIGURACIONES
            inicioCentral.ConfiguracionesMenu.Enabled = False
            inicioCentral.VendedoresMenu.Enabled = False
            inicioCentral.menuEmpleados.Visible = False
            inicioCentral.menuEntidades.Visible = False
            inicioCentral.menuDeposito.Visible = False

        End If
        '######################################################################################################################
        ' CONTRARENTA
        '######################################################################################################################
        If vclass_login.PermisosUsuario = 1 Then
            ' Role 1 enables nearly everything outright. Only the two mass product items depend on
            ' a flag, seg_mas_adm.
            inicioCentral.GestionMenu.Enabled = True
            inicioCentral.ControloMenuAperturaCaja()
            inicioCentral.SubMenuVentas.Enabled = True
            inicioCentral.SubMenuGestion.Enabled = True
            inicioCentral.SubMenuCierre2.Enabled = True
            inicioCentral.subMenu_AgrupacionRemitos.Enabled = True
            inicioCentral.SubMenuEstadoCuentaClientes.Enabled = True
            inicioCentral.SubMenuCheques.Enabled = True
            inicioCentral.SubMenuCheques_Bus.Enabled = True


            'ALQUILERES
            inicioCentral.MenuAlquileres.Visible = False
            inicioCentral.subMenu_Alquileres.Enabled = True

            'PRODUCTOS 
            inicioCentral.ProductosMenu.Enabled = True
            inicioCentral.SubProductoAlta.Enabled = True
            inicioCentral.SubProductoBuscar.Enabled = True

            ' Mass modification and deletion are set True, then False, then back to True only when
            ' seg_mas_adm is True. Nothing later changes them, so for role 1 both end equal to
            ' that flag. Example: with seg_mas_adm False they go True, False and stay False.
            inicioCentral.SubProductoModificacionMasiva.Enabled = True
            inicioCentral.SubProductoImportar.Enabled = True
            inicioCentral.menuImportProductosComplete.Enabled = True
            inicioCentral.SubProductoListaPrecios.Enabled = True
            inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = True
            inicioCentral.SubProductosEtiquetas.Enabled = True
            inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = True

            inicioCentral.SubMenuEliminacionMasiva.Enabled = True

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            ' Role 1 is the only role that enables this production item. Whether it shows still
            ' depends on sys_prod above.
            inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = True

            If inicioCentral.seg_mas_adm Then
                inicioCentral.SubProductoModificacionMasiva.Enabled = True
                inicioCentral.SubMenuEliminacionMasiva.Enabled = True
            End If
            'INOVACION
            inicioCentral.subMenuImagenProd.Enabled = True
            inicioCentral.MenuModificacionMasivaProductos2.Enabled = True
            inicioCentral.menuControlManualStock.Enabled = True
            inicioCentral.ControlManualDeStockConLectoraToolStripMenuItem.Enabled = True
            '##########################################################################################

            'CLIENTES
            inicioCentral.ClientesToolStripMenuItem.Enabled = True
            inicioCentral.NuevoClienteToolStripMenuItem.Enabled = True
            inicioCentral.BuscarClientesToolStripMenuItem.Enabled = True
            inicioCentral.ListadoDeClientesToolStripMenuItem.Enabled = True
            inicioCentral.ListadoDeContactosTelefonicosToolStripMenuItem.Enabled = True
            ' Enabled here, but HABILITO_Y_DESHABILITO_X_CLIENTE hides these two items unless the
            ' company code matches its fixed value.
            inicioCentral.mimp_pagofacil_CONF.Enabled = True
            inicioCentral.mListPagosImportadosPAGOFACIL.Enabled = True
            inicioCentral.menuPagosCtaCte.Enabled = True
            inicioCentral.ResumenDeCuentaCorrienteToolStripMenuItem.Enabled = True
            inicioCentral.menuImportarClientes.Enabled = True

            'INFORMES
            inicioCentral.InformesToolStripMenuItem.Enabled = True
            inicioCentral.minforme_ventas.Enabled = True
            inicioCentral.menu_listado_ventas_detalle.Enabled = True
            inicioCentral.ListadoDePresupuestosToolStripMenuItem.Enabled = True
            inicioCentral.SubMenu_InfCierreCaja.Enabled = True
            inicioCentral.SubMenu_InfMov_Caja.Enabled = True
            inicioCentral.InformeDeStockToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeStockValorizadoToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeProductosVendidosToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeMovimientosDeStockToolStripMenuItem.Enabled = True
            inicioCentral.GananciaPorProveedorToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeGananciaPorRubroToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeGananciaPorMarcasToolStripMenuItem.Enabled = True
            inicioCentral.CierreZToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeVentasContableToolStripMenuItem.Enabled = True
            inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Enabled = True
            inicioCentral.MovimientosEconomicosToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeBalanceToolStripMenuItem.Enabled = True
            inicioCentral.InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Enabled = True
            inicioCentral.RankingDeVentasPorClienteVendedorToolStripMenuItem.Enabled = True


            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Enabled = True
            inicioCentral.BusquedaDeProveedoresToolStripMenuItem.Enabled = True
            inicioCentral.NuevoProveedorToolStripMenuItem.Enabled = True
            inicioCentral.PagoDeCuentaCorrienteToolStripMenuItem.Enabled = True

            'MENU COMPRAS
            inicioCentral.SubMenuGestionDePedidos.Enabled = True
            inicioCentral.ListadoDePedidosToolStripMenuItem.Enabled = True
            inicioCentral.ComprasToolStripMenuItem.Enabled = True
            inicioCentral.ListadoDeComprasToolStripMenuItem.Enabled = True
            inicioCentral.LibroIVAComprasToolStripMenuItem.Enabled = True
            inicioCentral.ResumenDeCtaCteToolStripMenuItem.Enabled = True


            'MENU CONFIGURACIONES
            inicioCentral.ConfiguracionesMenu.Enabled = True
            inicioCentral.VendedoresMenu.Enabled = True
            inicioCentral.EntidadesMENU.Enabled = True
            ' Defaults for role 1 are entities, depot and VPS configuration hidden and employees
            ' shown. The two login name checks below then adjust them.
            inicioCentral.menuEntidades.Visible = False
            inicioCentral.menuDeposito.Visible = False

            inicioCentral.menuEmpleados.Visible = True
            inicioCentral.menuConfiguracionVPS.Visible = False

            ' This is an exact comparison on the login name. The support account sees entities,
            ' depot and VPS configuration.
            If vclass_login.NombreUsuario = "usrsoporte" Then
                inicioCentral.menuEntidades.Visible = True
                inicioCentral.menuDeposito.Visible = True
                inicioCentral.menuConfiguracionVPS.Visible = True
            End If

            ' The admin account sees entities only. The two names differ, so at most one of these
            ' blocks applies, and any other role 1 user keeps the defaults above.
            If vclass_login.NombreUsuario = "admin" Then
                inicioCentral.menuEntidades.Visible = True
                inicioCentral.menuDeposito.Visible = False
                inicioCentral.menuConfiguracionVPS.Visible = False

            End If

        End If
        '######################################################################################################################

        If vclass_login.PermisosUsuario = 4 Then

            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Enabled = True
            ' Role 4 covers suppliers, purchases and products only. GestionMenu, clients, reports
            ' and configuration are never enabled here, so they stay disabled from the reset.
            inicioCentral.BusquedaDeProveedoresToolStripMenuItem.Enabled = False
            inicioCentral.NuevoProveedorToolStripMenuItem.Enabled = False
            inicioCentral.PagoDeCuentaCorrienteToolStripMenuItem.Enabled = False

            'MENU COMPRAS
            inicioCentral.SubMenuGestionDePedidos.Enabled = True
            inicioCentral.ListadoDePedidosToolStripMenuItem.Enabled = True
            inicioCentral.ComprasToolStripMenuItem.Enabled = True
            inicioCentral.ListadoDeComprasToolStripMenuItem.Enabled = True
            inicioCentral.LibroIVAComprasToolStripMenuItem.Enabled = True


            'PRODUCTOS 
            inicioCentral.ProductosMenu.Enabled = True
            inicioCentral.SubProductoAlta.Enabled = True
            inicioCentral.SubProductoBuscar.Enabled = True

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            ' Role 4 reads the same _enc flags as role 2 for the mass and import items, so
            ' changing those flags affects both roles.
            If inicioCentral.seg_mas_enc Then
                inicioCentral.SubProductoModificacionMasiva.Enabled = True
                inicioCentral.SubMenuEliminacionMasiva.Enabled = True
            End If

            If inicioCentral.seg_imp_enc Then
                inicioCentral.SubProductoImportar.Enabled = True
                inicioCentral.menuImportProductosComplete.Enabled = True
            Else
                inicioCentral.SubProductoImportar.Enabled = False
                inicioCentral.menuImportProductosComplete.Enabled = False
            End If

            inicioCentral.SubProductoListaPrecios.Enabled = True
            inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = True
            inicioCentral.SubProductosEtiquetas.Enabled = True
            inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = True
            ' The repeated reset again leaves mass deletion disabled for role 4 regardless of
            ' seg_mas_enc.
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = False

            inicioCentral.subMenuImagenProd.Enabled = True
            inicioCentral.menuEmpleados.Visible = False
            inicioCentral.menuConfiguracionVPS.Visible = False
        End If
        '######################################################################################################################
        If vclass_login.PermisosUsuario = 5 Then
            ' In role 5, product search is the only item left usable. Every other product entry
            ' and every other top menu is disabled or hidden.
            inicioCentral.GestionMenu.Enabled = False

            'PRODUCTOS 
            inicioCentral.ProductosMenu.Enabled = True
            inicioCentral.SubProductoAlta.Enabled = False
            ' Search is the only product entry turned on for this role.
            inicioCentral.SubProductoBuscar.Enabled = True

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubProductoImportar.Enabled = False
            inicioCentral.menuImportProductosComplete.Enabled = False
            inicioCentral.SubProductoListaPrecios.Enabled = False
            inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = False
            inicioCentral.SubProductosEtiquetas.Enabled = False
            inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False
            inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = False

            inicioCentral.SubProductoModificacionMasiva.Enabled = False
            inicioCentral.SubMenuEliminacionMasiva.Enabled = False

            inicioCentral.subMenuImagenProd.Enabled = False

            '##########################################################################################

            'CLIENTES
            inicioCentral.ClientesToolStripMenuItem.Enabled = False
            ' Reports are disabled together with clients.
            inicioCentral.InformesToolStripMenuItem.Enabled = False

            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Enabled = False

            'MENU CONFIGURACIONES
            inicioCentral.ConfiguracionesMenu.Enabled = False
            inicioCentral.VendedoresMenu.Enabled = False
            inicioCentral.menuEmpleados.Visible = False
            inicioCentral.menuConfiguracionVPS.Visible = False
            inicioCentral.menuEntidades.Visible = False
            inicioCentral.menuDeposito.Visible = False
        End If
        '######################################################################################################################
        If vclass_login.PermisosUsuario = 6 Then
            ' Role 6 hides the top menus with Visible instead of disabling them, and their Enabled
            ' stays False from the reset. Nothing in this module sets these Visible values back to
            ' True.
            inicioCentral.GestionMenu.Visible = False

            'PRODUCTOS 
            inicioCentral.ProductosMenu.Visible = False

            'CLIENTES
            inicioCentral.ClientesToolStripMenuItem.Visible = False

            'INFORMES
            inicioCentral.InformesToolStripMenuItem.Visible = False


            'PROVEEDOR
            inicioCentral.ProveedoresMenu.Visible = False


            'MENU CONFIGURACIONES
            inicioCentral.ConfiguracionesMenu.Visible = False
            ' This is overridden later: HABILITO_SEGUN_ENTIDAD_ACTIVA makes VendedoresMenu visible
            ' again, still disabled, unless the entity's VENTAS value is NO.
            inicioCentral.VendedoresMenu.Visible = False
            inicioCentral.menuEmpleados.Visible = False
            inicioCentral.menuConfiguracionVPS.Visible = False
            inicioCentral.menuEntidades.Visible = False
            inicioCentral.menuDeposito.Visible = False


        End If
        '################### PRESUPUESTOS

        If vclass_login.PermisosUsuario = 0 Then
            ' Role 0 enables no menu item. It only narrows the condition text and hides the cash
            ' close report, and nothing in this module makes that report visible again.
            inicioCentral.vCondicionAdmin = " and fiscal_numero is not null "
            inicioCentral.SubMenu_InfCierreCaja.Visible = False

        End If
        '#########################
        DESHABILITO_FISCAL()

        ' Runs after every role block and after DESHABILITO_FISCAL, so MenuAlquileres and the
        ' company-specific payment items end with the visibility set there.
        HABILITO_Y_DESHABILITO_X_CLIENTE()
        ' Runs last, so the sales submenus, sellers menu, delivery items and service items take
        ' their final visibility here.
        HABILITO_SEGUN_ENTIDAD_ACTIVA()

    End Sub


    ''' <summary>
    ''' Shows or hides items tied to one company code and to the rentals switch. The two payment
    ''' items and their separator are hidden first and shown only for the fixed code, and the
    ''' product export item is always shown.
    ''' </summary>
    Public Sub HABILITO_Y_DESHABILITO_X_CLIENTE()
        inicioCentral.mimp_pagofacil_CONF.Visible = False
        inicioCentral.mListPagosImportadosPAGOFACIL.Visible = False
        inicioCentral.mLineaSeparador20.Visible = False

        ' An empty company code is replaced by 0, so the comparison below has a value to test, and
        ' 0 does not equal the fixed code.
        If inicioCentral.com_empcodigo = "" Then inicioCentral.com_empcodigo = 0
        ' Only this exact code shows the two payment items and their separator. Every other code
        ' keeps them hidden.
        If inicioCentral.com_empcodigo = "1639" Then 'PAGOFACIL 
            inicioCentral.mimp_pagofacil_CONF.Visible = True
            inicioCentral.mListPagosImportadosPAGOFACIL.Visible = True
            inicioCentral.mLineaSeparador20.Visible = True
        End If
        inicioCentral.menuExportarProductos_ML_WEB.Visible = True

        ' A value of exactly 1 shows the rentals menu, and any other value hides it. Because the
        ' role blocks ran earlier, this is the value MenuAlquileres keeps.
        If inicioCentral.cAlquilerProductos = 1 Then
            inicioCentral.MenuAlquileres.Visible = True
        Else
            inicioCentral.MenuAlquileres.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Sets the visibility of the fiscal closing items from sys_FormaFactura. Only the fiscal
    ''' printer mode shows the Z closing and SubMenuCierre2, while the fiscal sales listing and its
    ''' separator are shown in every case. Any text other than the two named modes falls to Case
    ''' Else and gets the same result as electronic invoicing. Only Visible changes here, so an item
    ''' a role enabled can still end up hidden.
    ''' </summary>
    Public Sub DESHABILITO_FISCAL()
        'FISCALES FACTURACION ELECTRONICA O IMPRESORA FISCAL
        '#########################################################################################################
        Select Case inicioCentral.sys_FormaFactura
            Case "FACTURA ELECTRONICA"
                inicioCentral.CierreZToolStripMenuItem.Visible = False
                inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Visible = True
                inicioCentral.ToolStripSeparator18.Visible = True
                inicioCentral.SubMenuCierre2.Visible = False
            Case "IMPRESORA FISCAL"
                inicioCentral.CierreZToolStripMenuItem.Visible = True
                inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Visible = True
                inicioCentral.ToolStripSeparator18.Visible = True
                inicioCentral.SubMenuCierre2.Visible = True
            ' Same four settings as electronic invoicing.
            Case Else
                inicioCentral.CierreZToolStripMenuItem.Visible = False
                inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Visible = True
                inicioCentral.ToolStripSeparator18.Visible = True
                inicioCentral.SubMenuCierre2.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Not every item a role sets is reset here. The balance, credit card and ranking reports,
    ''' ResumenDeCtaCteToolStripMenuItem, menuEntidades and menuDeposito are left alone. A role that
    ''' does not set them leaves them as they were before this routine ran.
    ''' </summary>
    Private Sub DeshabilitoTOdosLosPermisos()
        ' Feature menus follow the service mode before any role logic: a value of 2 shows recipes,
        ' and any other value hides them.
        If inicioCentral.sys_serv = 2 Then inicioCentral.menuRecetas.Visible = True Else inicioCentral.menuRecetas.Visible = False
        ' In a single-line If, each colon-separated statement after Then or Else belongs to that
        ' branch. So mode 3 shows both restaurant and tables items, and any other mode hides both.
        If inicioCentral.sys_serv = 3 Then inicioCentral.menuResto.Visible = True : inicioCentral.menuConfigMesas.Visible = True Else inicioCentral.menuResto.Visible = False : inicioCentral.menuConfigMesas.Visible = False
        ' The prices module shows only when sys_precios is exactly 1.
        inicioCentral.menuMODULO_PRODUCTOS.Visible = IIf(inicioCentral.sys_precios = 1, True, False)
        '--
        inicioCentral.GestionMenu.Enabled = False
        ' Called while GestionMenu is disabled. Each role block that enables GestionMenu calls it
        ' again afterwards.
        inicioCentral.ControloMenuAperturaCaja()
        inicioCentral.SubMenuVentas.Enabled = False
        inicioCentral.SubMenuGestion.Enabled = False
        inicioCentral.SubMenuCierre2.Enabled = False
        inicioCentral.subMenu_AgrupacionRemitos.Enabled = False
        inicioCentral.SubMenuEstadoCuentaClientes.Enabled = False
        inicioCentral.SubMenuCheques.Enabled = False
        inicioCentral.SubMenuCheques_Bus.Enabled = False
        ' Hidden here, but HABILITO_Y_DESHABILITO_X_CLIENTE sets its final visibility from the
        ' rentals switch.
        inicioCentral.MenuAlquileres.Visible = False
        inicioCentral.subMenu_Alquileres.Enabled = False
        'PRODUCTOS 
        inicioCentral.ProductosMenu.Enabled = False
        inicioCentral.SubProductoAlta.Enabled = False
        inicioCentral.SubProductoBuscar.Enabled = False
        inicioCentral.SubProductoModificacionMasiva.Enabled = False
        inicioCentral.SubMenuEliminacionMasiva.Enabled = False

        inicioCentral.SubProductoModificacionMasiva.Enabled = False
        inicioCentral.SubMenuEliminacionMasiva.Enabled = False

        inicioCentral.SubProductoImportar.Enabled = False
        inicioCentral.menuImportProductosComplete.Enabled = False
        inicioCentral.SubProductoListaPrecios.Enabled = False
        inicioCentral.ListadoDeProductosToolStripMenuItem.Enabled = False
        inicioCentral.SubProductosEtiquetas.Enabled = False
        inicioCentral.GeneracionDeEtiquetasToolStripMenuItem.Enabled = False
        inicioCentral.SubMenuEliminacionMasiva.Enabled = False
        inicioCentral.ProduccionDeProductosToolStripMenuItem.Enabled = False

        'INOVACION
        inicioCentral.subMenuImagenProd.Enabled = False
        inicioCentral.MenuModificacionMasivaProductos2.Enabled = False
        inicioCentral.menuControlManualStock.Enabled = False
        inicioCentral.ControlManualDeStockConLectoraToolStripMenuItem.Enabled = False

        '##########################################################################################

        'CLIENTES
        inicioCentral.ClientesToolStripMenuItem.Enabled = False
        inicioCentral.NuevoClienteToolStripMenuItem.Enabled = False
        inicioCentral.BuscarClientesToolStripMenuItem.Enabled = False
        inicioCentral.ListadoDeClientesToolStripMenuItem.Enabled = False
        inicioCentral.ListadoDeContactosTelefonicosToolStripMenuItem.Enabled = False
        inicioCentral.mimp_pagofacil_CONF.Enabled = False
        inicioCentral.mListPagosImportadosPAGOFACIL.Enabled = False
        inicioCentral.menuPagosCtaCte.Enabled = False
        inicioCentral.ResumenDeCuentaCorrienteToolStripMenuItem.Enabled = False
        inicioCentral.menuImportarClientes.Enabled = False

        'INFORMES
        inicioCentral.InformesToolStripMenuItem.Enabled = False
        inicioCentral.minforme_ventas.Enabled = False
        inicioCentral.menu_listado_ventas_detalle.Enabled = False
        inicioCentral.ListadoDePresupuestosToolStripMenuItem.Enabled = False
        inicioCentral.SubMenu_InfCierreCaja.Enabled = False
        inicioCentral.SubMenu_InfMov_Caja.Enabled = False

        inicioCentral.InformeDeStockToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeStockValorizadoToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeProductosVendidosToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeMovimientosDeStockToolStripMenuItem.Enabled = False
        inicioCentral.GananciaPorProveedorToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeGananciaPorRubroToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeGananciaPorMarcasToolStripMenuItem.Enabled = False
        inicioCentral.CierreZToolStripMenuItem.Enabled = False
        inicioCentral.InformeDeVentasContableToolStripMenuItem.Enabled = False
        inicioCentral.ListadoDeVentasFiscalToolStripMenuItem.Enabled = False
        inicioCentral.MovimientosEconomicosToolStripMenuItem.Enabled = False

        'PROVEEDOR
        inicioCentral.ProveedoresMenu.Enabled = False
        inicioCentral.BusquedaDeProveedoresToolStripMenuItem.Enabled = False
        inicioCentral.NuevoProveedorToolStripMenuItem.Enabled = False
        inicioCentral.PagoDeCuentaCorrienteToolStripMenuItem.Enabled = False

        'MENU COMPRAS
        inicioCentral.SubMenuGestionDePedidos.Enabled = False
        inicioCentral.ListadoDePedidosToolStripMenuItem.Enabled = False
        inicioCentral.ComprasToolStripMenuItem.Enabled = False
        inicioCentral.ListadoDeComprasToolStripMenuItem.Enabled = False
        inicioCentral.LibroIVAComprasToolStripMenuItem.Enabled = False

        'MENU CONFIGURACIONES
        inicioCentral.ConfiguracionesMenu.Enabled = False
        inicioCentral.VendedoresMenu.Enabled = False
        ' Only role 1 enables EntidadesMENU again, so every other role leaves it disabled.
        inicioCentral.EntidadesMENU.Enabled = False

        ' Employees and VPS configuration start hidden. Role 1 shows employees and, for the
        ' support account, VPS configuration.
        inicioCentral.menuEmpleados.Visible = False
        inicioCentral.menuConfiguracionVPS.Visible = False
    End Sub
    ''' <summary>
    ''' Applies the active entity's settings last. It first makes the sales, sellers and delivery
    ''' items visible, then hides deliveries when Entidad_Gestiona_ENTREGAS is NO and the sales
    ''' group when Entidad_Gestiona_VENTAS is NO. Showing everything first means an item hidden on
    ''' an earlier call shows again once the entity's value changes. Only the exact text NO hides,
    ''' and any other value keeps the items shown.
    ''' </summary>
    Public Sub HABILITO_SEGUN_ENTIDAD_ACTIVA()

        inicioCentral.SubMenuVentas.Visible = True
        inicioCentral.SubMenuGestion.Visible = True
        inicioCentral.linea_ventas.Visible = True
        inicioCentral.subMenu_AgrupacionRemitos.Visible = True
        inicioCentral.SubMenuEstadoCuentaClientes.Visible = True
        inicioCentral.BusquedaGeneralDeProductosToolStripMenuItem.Visible = True
        inicioCentral.VendedoresMenu.Visible = True
        inicioCentral.ToolStripSeparator19.Visible = True
        inicioCentral.EntregaDToolStripMenuItem.Visible = True
        inicioCentral.GestionDeEntregasToolStripMenuItem.Visible = True

        'ENTREGAS
        If vclass_login.Entidad_Gestiona_ENTREGAS = "NO" Then
            inicioCentral.EntregaDToolStripMenuItem.Visible = False
            inicioCentral.GestionDeEntregasToolStripMenuItem.Visible = False
        End If
        'SERVICIO
        If inicioCentral.sys_serv = 0 Then 'No Muestro Servicios Si No esta Activado
            inicioCentral.GestionDeServicioToolStripMenuItem.Visible = False
            inicioCentral.ListadoDeServiciosToolStripMenuItem.Visible = False
            inicioCentral.lineaServicio.Visible = False
        Else
            inicioCentral.GestionDeServicioToolStripMenuItem.Visible = True
            inicioCentral.ListadoDeServiciosToolStripMenuItem.Visible = True
            inicioCentral.lineaServicio.Visible = True
        End If
        'VENTAS
        If vclass_login.Entidad_Gestiona_VENTAS = "NO" Then
            ' Hides sales, management, remito grouping, account status, general product search,
            ' the sellers menu and the sales separator together. This overrides the visibility set
            ' at the top of the routine.
            inicioCentral.SubMenuVentas.Visible = False
            inicioCentral.SubMenuGestion.Visible = False
            inicioCentral.linea_ventas.Visible = False
            inicioCentral.subMenu_AgrupacionRemitos.Visible = False
            inicioCentral.SubMenuEstadoCuentaClientes.Visible = False
            inicioCentral.BusquedaGeneralDeProductosToolStripMenuItem.Visible = False
            inicioCentral.VendedoresMenu.Visible = False
            inicioCentral.ToolStripSeparator19.Visible = False
        End If

    End Sub

End Module

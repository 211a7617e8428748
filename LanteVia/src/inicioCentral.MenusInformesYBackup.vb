' These are the menu handlers of the main MDI window. Most of them open a report, list or
' maintenance form through its default instance. The product-related entries first check
' vclass_login.VPS_ID and refuse to open when it is 0. Two BackgroundWorkers do the longer jobs.
' BackgroundWorker1 runs mysqldump into C:\Backups, records the backup date, and reports through
' vGenereBackup to its RunWorkerCompleted handler, which shows the balloon. BackgroundWorker_LP
' writes the price list as a CSV file to the same folder. The backup flows InicioProceso, then
' DoWork, then GeneroBackup, then RunWorkerCompleted, and the handler reads only what GeneroBackup
' last stored in vGenereBackup.
Imports FiscalPrinterLib
Imports HasarLibreriaFiscal3561.impresoraFiscal
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.IO

Partial Public Class inicioCentral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same guard appears in every product handler in this class that checks VPS_ID. When
    ''' VPS_ID is 0, a critical message naming the entity's id and description is shown, and Exit
    ''' Sub on the same line ends the handler before any form is created or shown.
    ''' </summary>
    Private Sub ListasDePreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductoListaPrecios.Click
        If vclass_login.VPS_ID = 0 Then
            ' The Exit Sub sits after the colon on the MsgBox line, so it runs only inside the If.
            ' When VPS_ID is nonzero, control falls through to the Show below.
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        ' Show is non-modal, so the menu returns at once and the price list form stays open beside
        ' the main window. It is not given MdiParent, so it opens as a separate top-level window.
        Productos_LIST_PRECIOS.Show()
    End Sub
    Private Sub InformeDeCierreDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_InfCierreCaja.Click
        ' The cash-closing report opens as its own top-level window, not as an MDI child.
        Caja_LIST.Show()
    End Sub
    Private Sub EliminarVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuGestion.Click
        ' The calls run in order on the Ventas_GESTION default instance. The form is shown, its
        ' search type is set to "INT", the most recent sale is selected remotely, and then the
        ' form takes focus, so the user lands on the latest sale.
        Ventas_GESTION.Show() : Ventas_GESTION.tipobus.Text = "INT" : Ventas_GESTION.SeleccionoVentaRemotamente_ULTIMA() : Ventas_GESTION.Focus()
    End Sub
    Private Sub InformeDeMovimientosDeCajaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenu_InfMov_Caja.Click
        Ventas_MOVIM_CAJA_LIST.Show()
    End Sub
    Private Sub LocalidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalidadesToolStripMenuItem.Click
        ' Setting MdiParent to Me makes the form a child inside this window, which requires
        ' inicioCentral to be an MDI container. Otherwise WinForms throws when MdiParent is
        ' assigned.
        Localidades_ABM.MdiParent = Me : Localidades_ABM.Show()
    End Sub
    Private Sub ImportarProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ConfiguracionFacturaBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Configuracion_FactB.MdiParent = Me : Configuracion_FactB.Show()
    End Sub
    Private Sub ListadoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeClientesToolStripMenuItem.Click
        ' The client list opens non-modal and outside the MDI area.
        Clientes_LIST.Show()
    End Sub
    Private Sub ConfiguracionFacturaAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Configuracion_FactA.MdiParent = Me : Configuracion_FactA.Show()
    End Sub
    Private Sub ListadoDeContactosTelefonicosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeContactosTelefonicosToolStripMenuItem.Click
        Clientes_LIST_TEL.Show()
    End Sub
    Private Sub InformeDeStockValorizadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeStockValorizadoToolStripMenuItem.Click
        Productos_LIST_VALORIZADO.Show()
    End Sub
    Private Sub ListadoDeVentasDetalladoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_listado_ventas_detalle.Click
        Ventas_LIST_DET.Show()
    End Sub
    Private Sub EtiquetasParaGondolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubProductosEtiquetas.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_LIST_BARRAS.Show()
    End Sub
    ''' <summary>
    ''' The fiscal Z closing runs only after an explicit Yes. CIERRE_Z is called synchronously on
    ''' the UI thread, so the window waits until it returns.
    ''' </summary>
    Private Sub CierreZToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CierreZToolStripMenuItem.Click
        Dim vResp As MsgBoxResult
        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter on the prompt
        ' does not start the closing.
        vResp = MessageBox.Show("Esta seguro que desea efectuar el Cierre Z?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ' MessageBox.Show returns a DialogResult, which is stored in a MsgBoxResult. The
        ' comparison works because both enums give Yes the value 6. Any other answer, including
        ' closing the box, matches no Case and does nothing.
        Select Case vResp
            Case MsgBoxResult.Yes
                CIERRE_Z()
        End Select
    End Sub
    Private Sub ListadoDeVentasFiscalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeVentasFiscalToolStripMenuItem.Click
        Ventas_LIBRO_IVA.Show()
    End Sub
    Private Sub ListadoDeComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeComprasToolStripMenuItem.Click
        Proveedores_COMPRAS_LIST.Show()
    End Sub
    Private Sub LiquidacionDeVendedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ventas_LIQUIDACION.Show()
    End Sub
    Private Sub GestionDeVendedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDeVendedoresToolStripMenuItem.Click
        Vendedores_ABM.MdiParent = Me : Vendedores_ABM.Show()
    End Sub
    Private Sub LibroIVAComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroIVAComprasToolStripMenuItem.Click
        Proveedores_LIBRO_IVA_COMPRAS.Show()
    End Sub
    Private Sub ListadoDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeProductosToolStripMenuItem.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_EXPORT.Show()
    End Sub
    ''' <summary>
    ''' This second menu entry has the same confirmation and calls the same CIERRE_Z, so both
    ''' entries behave identically.
    ''' </summary>
    Private Sub CierreZToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuCierre2.Click
        Dim vResp As MsgBoxResult
        vResp = MessageBox.Show("Esta seguro que desea efectuar el Cierre Z?", vsistema_nombre, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Select Case vResp
            Case MsgBoxResult.Yes
                CIERRE_Z()
        End Select
    End Sub
    Private Sub GeneracionDeEtiquetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneracionDeEtiquetasToolStripMenuItem.Click
        If vclass_login.VPS_ID = 0 Then
            ' Same VPS guard: label generation needs a configured virtual product deposit.
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_GESTION_ETIQUETAS.Show()
    End Sub
    Private Sub SubMenuEstadoCuentaClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuEstadoCuentaClientes.Click
        Clientes_INFORME_CUENTA.Show()
    End Sub

    Private Sub DetalleDeGastosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetalleDeGastosToolStripMenuItem.Click
        Gastos_Detalle_ABM.MdiParent = Me : Gastos_Detalle_ABM.Show()
    End Sub
    Private Sub MovimientosEconomicosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientosEconomicosToolStripMenuItem.Click
        Movimientos_ECONOMICOS.MdiParent = Me : Movimientos_ECONOMICOS.Show()
    End Sub
    Private Sub InformeDeProductosVendidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeProductosVendidosToolStripMenuItem.Click
        Ventas_RANKING_PRODUCTOS.MdiParent = Me : Ventas_RANKING_PRODUCTOS.Show()
    End Sub
    Private Sub GananciaPorProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GananciaPorProveedorToolStripMenuItem.Click
        Ventas_GANANCIA_PROVEEDOR.MdiParent = Me : Ventas_GANANCIA_PROVEEDOR.Show()
    End Sub
    Private Sub InformeDeGananciaPorRubroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeGananciaPorRubroToolStripMenuItem.Click
        Ventas_GANANCIA_RUBRO.MdiParent = Me : Ventas_GANANCIA_RUBRO.Show()
    End Sub
    Private Sub InformeDeGananciaPorMarcasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeGananciaPorMarcasToolStripMenuItem.Click
        Ventas_GANANCIA_MARCAS.MdiParent = Me : Ventas_GANANCIA_MARCAS.Show()
    End Sub
    Private Sub ListadoDePresupuestosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDePresupuestosToolStripMenuItem.Click
        Ventas_PRESUP.MdiParent = Me : Ventas_PRESUP.Show()
    End Sub
    Private Sub EliminacionMasivaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuEliminacionMasiva.Click
        ' Same VPS guard. The bulk deletion form below opens modally.
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        ' ShowDialog blocks the main window until the bulk deletion form closes. The default
        ' instance is not disposed, so the next opening reuses the same form object.
        Productos_ELIMINACION_MASIVA.ShowDialog()
    End Sub
    Private Sub SubMenuTalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        talles_ABM.ShowDialog()
    End Sub
    Private Sub SubMenuColores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        colores_ABM.ShowDialog()
    End Sub
    Private Sub SubMenuTransportistas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuTransportistas.Click
        ' ShowDialog without Dispose keeps the closed form hidden rather than destroyed, so
        ' reopening shows the same instance with whatever it last held.
        Transportistas_ABM.ShowDialog()
    End Sub
    Private Sub SubMenuBanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuBanco.Click
        bancos_ABM.ShowDialog()
    End Sub
    Private Sub SubMenuCheques_Bus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuCheques_Bus.Click
        Cheques_Bus.Show()
    End Sub
    Private Sub SubMenuCheques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuCheques.Click
        ' Show followed by Focus brings the cheque form to the front even when it was already open
        ' behind other windows.
        CHEQUES_ABM.Show() : CHEQUES_ABM.Focus()
    End Sub
    Private Sub InformeDeMovimientosDeStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeMovimientosDeStockToolStripMenuItem.Click
        Informe_Stock_MOV.Show()
    End Sub
    Private Sub SubRubrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SUB_Rubros_ABM.MdiParent = Me : SUB_Rubros_ABM.Show()
    End Sub
    Private Sub mimp_pagofacil_CONF_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mimp_pagofacil_CONF.Click
        ' Show followed by Focus raises the import form if it was already open.
        Pagos_IMPORT_PAGOFACIL.Show() : Pagos_IMPORT_PAGOFACIL.Focus()
    End Sub
    Private Sub mListPagosImportadosPAGOFACIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mListPagosImportadosPAGOFACIL.Click
        PAGOS_IMORT_LIST_RAPIPAGO.Show()
    End Sub
    Private Sub InformeDeVentasPorFechaDeCaducidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ventas_LIST_CADUCIDAD.Show()
    End Sub
    ''' <summary>
    ''' Starts the price-list export on BackgroundWorker_LP, whose DoWork runs
    ''' DescargarListaDePrecios off the UI thread.
    ''' </summary>
    Public Sub InicioProcesoDescargaListPrecios()
        ' Unlike InicioProceso there is no IsBusy check: a second call while the export is still
        ' running throws InvalidOperationException.
        BackgroundWorker_LP.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker_LP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_LP.DoWork
        ' Runs on a thread-pool thread, so the CSV export does not freeze the menus while it
        ' writes the file.
        DescargarListaDePrecios()
    End Sub
    ''' <summary>
    ''' Entry point for the database backup, used by the backup menu item. Its DoWork runs
    ''' GeneroBackup, and RunWorkerCompleted shows the result balloon.
    ''' </summary>
    Public Sub InicioProceso()
        ' RunWorkerAsync throws InvalidOperationException while the worker is still busy. Choosing
        ' the backup menu again before the previous dump finishes is therefore ignored.
        If BackgroundWorker1.IsBusy Then Exit Sub
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub CargaDeTarjetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargaDeTarjetasToolStripMenuItem.Click
        Tarjetas_ABM.ShowDialog()
    End Sub
    Private Sub menuAlerta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAlerta.Click
        ALERTA_PROD_LIST.ShowDialog()
    End Sub
    Private Sub menuImportarClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImportarClientes.Click
        ' Dispose after the modal dialog closes releases the default instance, so the next opening
        ' creates a fresh import form instead of reusing the old one's state.
        Clientes_IMPORT.ShowDialog() : Clientes_IMPORT.Dispose()
    End Sub
    Private Sub ResumenDeCuentaCorrienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResumenDeCuentaCorrienteToolStripMenuItem.Click
        Clientes_RESUMEN_CTACTE.Show()
    End Sub
    Private Sub InformeDeVentasContableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeVentasContableToolStripMenuItem.Click
        Ventas_CONTABLES_LIST.Show()
    End Sub
    Private Sub subMenuCotizaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles subMenuCotizaciones.Click
        Cotizaciones_ABM.ShowDialog()
    End Sub
    Private Sub PagoDeCuentaCorrienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagoDeCuentaCorrienteToolStripMenuItem.Click
        ' NUEVO prepares the payment form before its modal loop starts. Dispose afterwards makes
        ' the next payment begin from a new instance.
        PROVEEDOR_PAGOS_V2.NUEVO() : PROVEEDOR_PAGOS_V2.ShowDialog() : PROVEEDOR_PAGOS_V2.Dispose()
    End Sub
    Private Sub ProduccionDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProduccionDeProductosToolStripMenuItem.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_PRODUCCION.Show()
    End Sub
    Private Sub FacturarRemitosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles subMenu_AgrupacionRemitos.Click
        ' Modal, and disposed afterwards, so each grouping of delivery notes starts on a new form.
        FACTURA_COMPACTACION.ShowDialog() : FACTURA_COMPACTACION.Dispose()
    End Sub
    Private Sub ConfiguracionDeConexionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionDeConexionesToolStripMenuItem.Click
        Conexiones_ABM.ShowDialog()
    End Sub
    Private Sub subMenuImagenProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles subMenuImagenProd.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_IMAGENES_MASIVO.Show()
    End Sub
    Private Sub CategoriasDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriasDeClientesToolStripMenuItem.Click
        CLIENTES_CAT_ABM.Show()
    End Sub
    Private Sub menuAlertaCTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAlertaCTA.Click
        ALERTA_CTACTE_LIST.ShowDialog()
    End Sub
    Private Sub InformeDeBalanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeBalanceToolStripMenuItem.Click
        BALANCE_REP.ShowDialog()
    End Sub
    Private Sub ResumenDeCtaCteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResumenDeCtaCteToolStripMenuItem.Click
        PROVEEDORES_RESUMEN_CTACTE.Show()
    End Sub
    Private Sub ConfiguracionDeTicketNoFiscalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionDeTicketNoFiscalesToolStripMenuItem.Click
        Configuracion_TICKETNF.MdiParent = Me : Configuracion_TICKETNF.Show()
    End Sub
    Private Sub InformeDeVentasConTarjetasDeCreditoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeVentasConTarjetasDeCreditoToolStripMenuItem.Click
        VENTAS_TARJETAS_LIST.Show()
    End Sub
    Private Sub MenuModificacionMasivaProductos2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModificacionMasivaProductos2.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        ' Same VPS guard. Focus raises the bulk edit form if it was already open.
        Productos_MASIVO.Show() : Productos_MASIVO.Focus()
    End Sub
    Private Sub menuControlManualStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlManualStock.Click
        If vclass_login.VPS_ID = 0 Then
            MsgBox("ATENCION: La Entidad seleccionada NO tiene configurado ningun Deposito Virtual de Productos (VPS). Entidad ID: " + vclass_login.ent_id + " | " + vclass_login.ent_descrip + vbNewLine + vbNewLine + "Comuniquese con el Administrador del Sistema", MsgBoxStyle.Critical, vsistema_nombre) : Exit Sub
        End If
        Productos_STOCK_CONTROL_MANUAL.Show()
    End Sub
    Private Sub ControlManualDeStockConLectoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControlManualDeStockConLectoraToolStripMenuItem.Click
        Productos_STOCK_CONTROL_MANUAL_PISTOLA_CODIGO.Show()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. The backup always comes first. The delete below does not depend
    ''' on whether the backup succeeded, because GeneroBackup catches its own exceptions.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'generamos backup automatico
        GeneroBackup() : Dim SQL As String
        ' The afip_ta rows are removed only when com_empcodigo equals 1534. For every other value,
        ' DoWork ends after the backup.
        If com_empcodigo = 1534 Then
            ' Replace doubles each single quote in ent_id, so a value such as O'X becomes O''X and
            ' stays inside the SQL string literal.
            SQL = "DELETE FROM afip_ta where ent_id = '" + Replace(vclass_login.ent_id, "'", "''") + "' "
            ' Executed through class_ConexionODBC on the worker thread, after mysqldump has
            ' already finished.
            class_ConexionODBC.ExecuteTransaction(SQL)
        End If
    End Sub
    ''' <summary>
    ''' Raised on the UI thread, so the notify icon can be touched here. The price-list export
    ''' does not touch vGenereBackup.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        'Backup
        If vGenereBackup = True Then
            ' The icon is made visible just for the balloon and hidden again right after
            ' ShowBalloonTip returns, which also closes the balloon: under Mono a balloon left open
            ' makes the next one, of any notify icon, throw.
            NotifyCentral.Visible = True
            ' A SystemIcons icon is assigned before the balloon is shown.
            NotifyCentral.Icon = SystemIcons.Application
            NotifyCentral.BalloonTipTitle = "Finalizacion de Backup Automatico"
            ' This text repeats the folder hard-coded in GeneroBackup as BACKUP_PATH. Change both
            ' together.
            NotifyCentral.BalloonTipText = "Se genero backup automatico en la carpeta C:\Backups"
            NotifyCentral.BalloonTipIcon = ToolTipIcon.Info
            ' The 20000 argument is the requested display time in milliseconds.
            NotifyCentral.ShowBalloonTip(20000)
            NotifyCentral.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Dumps the whole database named in class_ConexionODBC to a timestamped .sql file. On success
    ''' it records the backup date and sets vGenereBackup to True; on failure it shows the error and
    ''' sets it to False. RunWorkerCompleted reads that flag.
    ''' </summary>
    Private Sub GeneroBackup()
        Dim BACKUP_PATH As String = "C:\Backups\", WORKING_DIR As String
        ' mysqldump runs with the program's own folder as its working directory.
        WORKING_DIR = Application.StartupPath

        ' CreateDirectory is called only when the folder is missing, so later runs reuse the
        ' existing C:\Backups.
        If Not Directory.Exists(BACKUP_PATH) = True Then
            Directory.CreateDirectory(BACKUP_PATH)
        End If

        ' The Process is disposed by Using when the block ends, after Close in Finally has already
        ' released its resources.
        Using A As New Process
            ' "HH" is the 24-hour clock and the seconds are included, so backups made at 09:15 and
            ' 21:15 on the same day, or twice in the same minute, get different names.
            Dim BACKUP_FILE As String = BACKUP_PATH & "BACKUP_" & (Format(Now, "dd_MM_yyyy@HH.mm.ss")).ToString & ".sql"
            Try
                A.StartInfo.FileName = "mysqldump.exe"
                A.StartInfo.WorkingDirectory = WORKING_DIR
                ' Host, user, password, database and output path each go inside double quotes, so
                ' values containing spaces arrive as single arguments. -r makes mysqldump write
                ' the dump to BACKUP_FILE.
                A.StartInfo.Arguments = "--host=""" + class_ConexionODBC.vsrv + """ --user=""" + class_ConexionODBC.vuid + """ --password=""" + class_ConexionODBC.vpwd + """ """ + class_ConexionODBC.vdb + """ -r """ + BACKUP_FILE + """"
                ' The console window is hidden, so the dump runs without a visible window.
                A.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                A.Start()
                ' Blocks this worker thread until mysqldump ends. A non-zero exit code reaches the
                ' Catch like a failure to start the process, so the backup date is only updated
                ' when the dump succeeds.
                A.WaitForExit()
                If A.ExitCode <> 0 Then Throw New Exception("mysqldump finalizo con codigo de salida " & A.ExitCode.ToString)
                ' ActualizoFechaBackup runs only after a zero exit code, so a failed dump never
                ' updates the stored backup date.
                ActualizoFechaBackup()
                vGenereBackup = True
            Catch ex As Exception
                ' Both the text and the title of the box carry ex.Message. Setting vGenereBackup
                ' to False keeps the completion balloon from appearing after a failed backup.
                MsgBox("Se produjo el siguiente error: " & ex.Message, MsgBoxStyle.Critical, ex.Message) : vGenereBackup = False
            Finally
                ' Close runs whether the dump succeeded, failed or never started.
                A.Close()
            End Try
        End Using
    End Sub
    Private Sub GenerarBackupDeLaBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerarBackupDeLaBaseDeDatosToolStripMenuItem.Click
        ' Goes through InicioProceso, so a click while a backup is still running is ignored.
        InicioProceso()
    End Sub
    Private Sub ListadoDeClientesParaExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeClientesParaExportarToolStripMenuItem.Click
        Clientes_EXPORT_LIST.Show()
    End Sub
    Private Sub RankingDeVentasPorClienteVendedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RankingDeVentasPorClienteVendedorToolStripMenuItem.Click
        VENTAS_LIST_GROUP_VEND_CLIES.Show()
    End Sub
    Private Sub menuUnidades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUnidades.Click
        UNIDADES_ABM.MdiParent = Me : UNIDADES_ABM.Show()
    End Sub
    Private Sub DescargaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescargaToolStripMenuItem.Click
        ' Called directly on the UI thread, not through a worker, so the window waits until the
        ' download returns.
        DESCARGA_INFORME_SAM4S_2G()
    End Sub

    Private Sub TalonariosDeNumeracionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TalonariosDeNumeracionToolStripMenuItem.Click
        TALONARIOS_ABM.MdiParent = Me : TALONARIOS_ABM.Show()
    End Sub

    Private Sub InformeDeGastosAgrupadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeGastosAgrupadosToolStripMenuItem.Click
        ' Modal, and disposed afterwards, so the grouped expense report is rebuilt on each
        ' opening.
        GASTOS_INFORME_AGRUPADO.ShowDialog() : GASTOS_INFORME_AGRUPADO.Dispose()
    End Sub

    Private Sub AltaDeGastosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltaDeGastosToolStripMenuItem.Click
        ' The expense entry form is also disposed after closing, so each new expense starts from a
        ' fresh instance.
        GASTOS_ABM.ShowDialog() : GASTOS_ABM.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the price list as CSV into C:\Backups, then calls ActualizoListPre. It is normally
    ''' reached from BackgroundWorker_LP's DoWork, so it runs off the UI thread.
    ''' </summary>
    Friend Sub DescargarListaDePrecios()
        Dim BACKUP_PATH As String = "C:\Backups\", WORKING_DIR As String
        WORKING_DIR = Application.StartupPath + "\"

        ' As in GeneroBackup, the folder is created only when missing, so the export never fails
        ' just because C:\Backups does not exist yet.
        If Not Directory.Exists(BACKUP_PATH) = True Then
            Directory.CreateDirectory(BACKUP_PATH)
        End If

        Using A As New Process
            ' Uses a 12-hour "hh" pattern. Two exports in the same minute, or twelve hours apart on
            ' the same day, share one file name.
            Dim BACKUP_FILE As String = BACKUP_PATH & "ListaPrecios_" & (Format(Now, "dd_MM_yyyy@hh.mm")).ToString & ".csv"
            Try

                ' exportToexcel_LISTA_PRECIOS receives the full target path and writes the file
                ' there. If it throws, control jumps to the Catch and ActualizoListPre is skipped.
                exportToexcel_LISTA_PRECIOS(BACKUP_FILE)
                ' Runs only after the export returned without an exception, so whatever
                ' ActualizoListPre records reflects a file that was actually written.
                ActualizoListPre()

            Catch ex As Exception
                ' vGenereBackup is left untouched here, so the balloon of a database backup is
                ' not affected by this export.
                MsgBox("Se produjo el siguiente error: " & ex.Message, MsgBoxStyle.Critical, ex.Message)
            Finally
                A.Close()
            End Try
        End Using
    End Sub

End Class

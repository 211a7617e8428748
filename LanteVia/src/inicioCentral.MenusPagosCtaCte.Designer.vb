Partial Class inicioCentral
    Inherits System.Windows.Forms.Form

    Friend WithEvents SubMenuTransportistas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuBanco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents linea_ventas As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SubMenuCheques As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuCheques_Bus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeMovimientosDeStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mLineaSeparador20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mimp_pagofacil_CONF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mListPagosImportadosPAGOFACIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotifyCentral As System.Windows.Forms.NotifyIcon
    Friend WithEvents CargaDeTarjetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAlerta As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuImportarClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPagosCtaCte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumenDeCuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InformeDeVentasContableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subMenuCotizaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagoDeCuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuProduccion As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProduccionDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subMenu_AgrupacionRemitos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguracionDeConexionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents subMenuImagenProd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoriasDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAlertaCTA As System.Windows.Forms.ToolStripButton
    Friend WithEvents InformeDeBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumenDeCtaCteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguracionDeTicketNoFiscalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeVentasConTarjetasDeCreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuModificacionMasivaProductos2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuControlManualStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlManualDeStockConLectoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SucesosRemotosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarBackupDeLaBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeClientesParaExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RankingDeVentasPorClienteVendedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

Partial Class inicioCentral
    Inherits System.Windows.Forms.Form

    Friend WithEvents SubMenuVentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuCierreCaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents minforme_ventas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubProductoListaPrecios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubProductosEtiquetas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SubMenu_InfCierreCaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuGestion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenu_InfMov_Caja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadoDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeContactosTelefonicosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeStockValorizadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menu_listado_ventas_detalle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeVentasFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListadoDeComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendedoresMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestionDeVendedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibroIVAComprasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuCierre2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneracionDeEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SubMenuEstadoCuentaClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetalleDeGastosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MovimientosEconomicosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeProductosVendidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GananciaPorProveedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeGananciaPorRubroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeGananciaPorMarcasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDePresupuestosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuEliminacionMasiva As System.Windows.Forms.ToolStripMenuItem
End Class

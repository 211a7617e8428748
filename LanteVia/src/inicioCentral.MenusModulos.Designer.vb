Partial Class inicioCentral
    Inherits System.Windows.Forms.Form

    Friend WithEvents menuUnidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescargaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TalonariosDeNumeracionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeGastosAgrupadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaDeGastosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker_LP As System.ComponentModel.BackgroundWorker
    Friend WithEvents EntidadesMENU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEntidades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDeposito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents barraEstado_VPS_CONECTED As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuConfiguracionVPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlgaDeGastosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaDeMovimientoDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntregaDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GestionDeEntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerEstructuraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMODULO_PRODUCTOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWork_WEB As System.ComponentModel.BackgroundWorker
    Friend WithEvents ConfiguracionesPlataformaWEBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEmpleados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusquedaGeneralDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportacionDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubProductoImportar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuImportProductosComplete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuImportarProductosParcial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarAtributosDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExportarProductos_ML_WEB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRecetas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuGestionCajas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltaDeEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuscarEmpleadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CargaDePagosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformePagosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeEntregasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuResto As System.Windows.Forms.ToolStripMenuItem
End Class

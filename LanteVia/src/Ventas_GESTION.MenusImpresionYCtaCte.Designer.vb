Partial Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "


    Friend WithEvents SubMenu_Cambiar_Transportista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ltransport As System.Windows.Forms.Label
    Friend WithEvents MenuEnvio As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuEditarVenta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEnviarVenta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents l_mensajes As System.Windows.Forms.Label
    Friend WithEvents lcaduca As System.Windows.Forms.Label
    Friend WithEvents CambiarFechaCaducidadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComprobarStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ldesc As System.Windows.Forms.Label
    Friend WithEvents lsubtipo As System.Windows.Forms.Label
    Friend WithEvents RemitoPDFsinPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuImprimir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImprimirRemito_con_precios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirRemitoConImagenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IimprimirEntregaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lCAE_vto As System.Windows.Forms.Label
    Friend WithEvents lCAE As System.Windows.Forms.Label
    Friend WithEvents menu_PDF_FE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuImprimoFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lsubtotal As System.Windows.Forms.Label
    Friend WithEvents MenuFacturaENC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_PDF_FE_NC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambioDeCuitAlClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPresupIMP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCambioFechaRemito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tipobus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PresupuestoPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bIZQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents bDER As System.Windows.Forms.ToolStripButton
    Friend WithEvents bGenerarPagoCtaCteCliente As System.Windows.Forms.Button
    Friend WithEvents lsadoCtaCte As System.Windows.Forms.Label
    Friend WithEvents ImprimirComprobanteDeEntregaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tab3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grilla_cta_cte As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuCtaCte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirProformaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirRemito_sinPrecios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarNotaDeCreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizarPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class

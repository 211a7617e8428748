<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VENTAS_ABM
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tcan As System.Windows.Forms.Label
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lcantidad As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ltotal As System.Windows.Forms.Label
    Friend WithEvents bcerrar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lclie_tel As System.Windows.Forms.Label
    Friend WithEvents lclie_dir As System.Windows.Forms.Label
    Friend WithEvents lclie_nom As System.Windows.Forms.Label
    Friend WithEvents bentrega_dom As System.Windows.Forms.Button
    Friend WithEvents bcliente As System.Windows.Forms.Button
    Friend WithEvents bproducto As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lnumero As System.Windows.Forms.Label
    Friend WithEvents lresp As System.Windows.Forms.Label
    Friend WithEvents lfecha As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lentrega As System.Windows.Forms.Label
    Friend WithEvents binicializo_venta As System.Windows.Forms.Button
    Friend WithEvents bmovimiento_caja As System.Windows.Forms.Button
    Friend WithEvents bformaspago As System.Windows.Forms.Button
    Friend WithEvents lformapago As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents liva As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lsub As System.Windows.Forms.Label
    Friend WithEvents ldes As System.Windows.Forms.Label
    Friend WithEvents lint As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lcuenta As System.Windows.Forms.Label
    Friend WithEvents lsaldo As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuListaPrecios As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuDevolucion As System.Windows.Forms.ToolStripButton
    Friend WithEvents lmodo As System.Windows.Forms.Label
    Friend WithEvents lventa As System.Windows.Forms.Label
    Friend WithEvents menuTipoVenta As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lventa_help As System.Windows.Forms.Label
    Friend WithEvents lclie_cuit As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AgregarProductoMENU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarProductosMENU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents llistas As System.Windows.Forms.Label
    Friend WithEvents bAltaCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuModoEliminacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bGestion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditarPrecioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuCantidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuVendedor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuObservaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarTransportistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PagoDeCuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagoDeCuentaCorrienteDeProveedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bCantManual As System.Windows.Forms.Button
    Friend WithEvents lvend As System.Windows.Forms.Label
    Friend WithEvents VisualizarCierreDeCajaTemporalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents menuOPTICA As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lreceta As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportarPedidoDeXLSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lConsultarSucursal As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mConsultarSucursal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuVerDescripcionProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lImpuestoInterno As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarTipoNotaDebitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

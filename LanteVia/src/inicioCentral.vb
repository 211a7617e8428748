<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class inicioCentral
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents menuConfigMesas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeEntregasPorTransportistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguimientoDeProductosPorCambioDePreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformeDeHistoricoDeCuentasCorrientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestionDeAlquileresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestionDeServicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoDeServiciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lineaServicio As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' A Public Const is copied into each caller at compile time. Changing it needs a rebuild of
    ''' every assembly that uses it, not only this one.
    ''' </summary>
    Public Const SOFTWARE_TO As String = ""
    ''' <summary>The brand code choosing the logo, as LOGO_PRINCIPAL.</summary>
    Public vempresa As String = ""
    '*********** Variables de Configuracion Generales  *******************
    Public com_nombre As String
    Public com_direccion As String
    Public com_telefono As String
    Public com_cuit As String
    Public com_IB As String
    Public com_INIACT As String
    Public com_MAIL As String
    Public com_IVA As String
    Public com_host As String
    Public com_host_db As String
    Public com_host_usu As String
    Public com_host_pas As String
    ''' <summary>
    ''' These two fields are String, so the value 1 named in their comments is held here as text,
    ''' not as a number.
    ''' </summary>
    Public com_sincroniza As String 'sino esta en 1 no ejecuta la licencia
    Public com_empcodigo As String 'sino esta en 1 no ejecuta la licencia

    Public cod_alta_vis As String
    ''' <summary>
    ''' Numeric fields from here on start at 0, and Boolean fields start at False, until they are
    ''' assigned. Code that runs before the settings are loaded sees those values.
    ''' </summary>
    Public cod_tamanio_font As Integer
    Public cod_margen_sup As Double
    Public cod_margen_izq As Double
    Public cod_busq_sec As String
    Public sys_cant_dec As Integer
    Public sys_cant_dias As Integer
    Public sys_control_caja As String
    Public sys_imp_factA As String
    Public sys_imp_factB As String
    Public sys_imp_Remito As String
    Public sys_can_fa As Integer
    Public sys_can_fb As Integer
    Public sys_can_rem As Integer
    Public sys_imp_fis As String
    Public sys_imp_port As Integer
    Public sys_val_cuit As Integer
    Public sys_talles As Integer
    Public sys_transp As Integer
    Public sys_remimg As Integer
    Public sys_can_item_fa As Integer
    Public sys_can_item_fb As Integer
    Public sys_negocio As String
    Public sys_FormaFactura As String
    Public sys_usa_cotiz As Integer
    Public sys_prod As Integer
    Public sys_iva_fa As Integer

    Public sys_subprod As Integer
    Public sys_decim_fisc As Integer
    Public sys_backup_auto As Integer
    Public sys_serv As Integer
    Public sys_precios As Integer
    Public sys_consulta_neg_remoto As Integer
    Public cAlquilerProductos As Integer
    Public cLimiteCtaCte As Integer
    Public cVuelto As Integer

    Public cBultoRentabilidad As Integer 'NUMERO DE PRODUCTOS POR bULTO PERMITIDO PARA EL CALCULO DE RENTABILIDAD

    Public sys_lispre_auto As Integer 'listado de precio automatico

    '**********************************************************************
    '******* Variables de Configuracion de SEGURIDADES ********************
    Public seg_gen_ven As String ' General Venta
    Public seg_gen_enc As String ' General encargado
    '****************************
    Public seg_mas_ven As String ' Maestros Venta
    Public seg_mas_enc As String ' Maestros encargad
    Public seg_mas_adm As String ' Maestros administ
    '****************************
    Public seg_imp_ven As String ' Importador de productos
    Public seg_imp_enc As String ' Importador produc
    '****************************
    Public seg_det_ven As String ' Detalles de entradas y salidas
    Public seg_det_enc As String ' Detalles de entradas y salidas
    Public seg_det_adm As String
    '****************************
    Public seg_gest_ven As String ' Gestion de ventas
    Public seg_gest_enc As String ' Gestion de ventas
    Public seg_clialt_ven As String ' Cliente alta
    Public seg_clialt_enc As String ' cliente alta
    Public seg_lisven_ven As String ' Listado de ventas
    Public seg_lisven_enc As String ' listado ventas
    Public seg_busprod_ven As String ' Busqueda de productos por ventas
    Public seg_busprod_enc As String ' Busqueda de productos por ventas
    ''' <summary>
    ''' Unlike the String permission fields above, these three are Integer. They start at 0 and are
    ''' compared as numbers rather than text.
    ''' </summary>
    Public seg_aler_ctacte As Integer  ' alerta cuenta corriente
    Public seg_bloq_ctacte As Integer ' bloquea cuenta corriente
    Public seg_bloq_ctacte_fa As Integer ' bloquea cuenta corriente de facturacion

    '************** Listado Documentaciones    *********************
    Public seg_listodo_ven As String ' Imprimir listado precio
    Public seg_listodo_enc As String ' Imprimir listado precio
    '************ Listado de ventas sin precios
    Public seg_lisven_ven_det As String  ' onda listado de ventas sin precio
    Public seg_lisven_enc_det As String  ' onda listado de ventas sin precio
    '************ Pedidos a Proveedores     *********************
    Public seg_compras_ven As String
    Public seg_compras_enc As String
    '*********** Productos abiertos ******************************
    Public seg_prodopen_ven As String
    Public seg_prodopen_enc As String
    Public seg_etiqueta_ven As String
    Public seg_etiqueta_enc As String
    '*********** Alta de Productos ******************************
    Public seg_gedit_ven As String  ' Edicion de precios
    Public seg_gedit_enc As String  ' Edicion de precios
    '*********** Ver stock *************
    Public seg_vis_stock_enc As String
    Public seg_vis_stock_ven As String

    '*********** CONFIGURACIONDE LAS VENTAS ******************************
    Public ven_tipo As String
    Public ven_entrega As String
    Public ven_imp_ped As String
    Public ven_imp_pre As String
    Public ven_imp_fac As String
    Public ven_conserva_lista As String
    Public ven_lista1 As String
    Public ven_lista2 As String
    Public ven_lista3 As String
    Public ven_lista4 As String
    Public ven_lista5 As String
    Public ven_act_pre As String
    Public ven_est_def As String
    Public ven_est_dev As String
    Public ven_dias_cad As Integer
    Public ven_clie_ctacte As String
    Public cant_boton_def As String

    Public tven_recargo As String 'variable que almacena el recargo
    Public tven_lprec As String   'variable que almacena la lista de precio

    Public unifico_prod_venta As String 'almacena el estado al hacer una venta y unificar productos consecutivos
    Public ven_bus_stock_posit As String 'almacena el estado al hacer una venta y Permitir seleccionar productos sin stock

    Public init_venta_forma As String

    '*********** CONFIGURACIONDE LAS ETIQUETAS ****************************
    Public ctic_imp_eti As String
    Public ctic_def As String
    Public ctic_enc_rem As String
    Public text_presup As String
    Public rem_format As String
    Public fac_format As String

    Public ctic_enc_tic As String
    Public ctic_pie_tic As String
    Public ctic_balanza As String
    Public ttick_desc As String
    Public ttick_rec As String

    Public imp_rem_pre As Integer
    Public imp_fact_rem As Integer
    Public imp_um As String

    '**********************************************************************
    ' ESTADO DE LA CAJA
    '**********************************************************************
    Public caja_estado As String

    '**********************************************************************
    ' VARIABLES PARA FACTURACION ELECTRONICA
    '**********************************************************************
    '*****************************************************
    '**********************************************************************
    ' VARIABLES PARA BACK UP DE LA BD
    '**********************************************************************
    Public BD_host As String
    Public BD_host_url As String
    Public BD_host_usu As String
    Public BD_host_pas As String
    Public BD_uso As String
    Public BD_hash As String ' ES LA CLAVE PARA DESENCRIPTAR LA BASE DE DATOS
    Public BD_tiempoMin As Integer 'es el tiempo de demora
    Public BD_confHostAct As String
    '**********************************************************************
    ' VARIABLES PARA ENVIO DE MAILS
    '**********************************************************************
    Public vmail_host As String
    Public vmail_from As String
    Public vmail_pas As String
    Public vmail_user As String
    ''' <summary>
    ''' The port is kept as text. It has to be turned into a number between 1 and 65535 before use,
    ''' and an empty or non-numeric value fails that conversion.
    ''' </summary>
    Public vmail_port As String
    Public vmail_cc As String
    Public vmail_cuerpo As String
    Public vmail_firma As String
    '**********************************************************************
    ' VARIABLES PARA MOSTRAR CLIENTES O disparar ellos al sistema
    '**********************************************************************
    Public vClientesPublicos As String


    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, so any
    ''' control touched from it must go through Invoke. Keeping the timer in a field keeps it
    ''' reachable; a timer held only by a local variable can be collected and stop firing.
    ''' </summary>
    Private myTimer As System.Threading.Timer

End Class

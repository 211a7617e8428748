Imports CrystalDecisions.CrystalReports.Engine

' Typed reports of the program whose layouts (.rpt) are not in the repository. Each is a ReportClass
' named as the print routines name it, with the resource names its designer file would give it
' (ResourceName "X.rpt", FullResourceName "LanteVia.X.rpt"); what it prints is the data and
' parameters the routine hands it.
Public MustInherit Class ReporteSinDiseno
    Inherits ReportClass

    ''' <summary>
    ''' Overridden so each report gets its resource name without a designer file: GetType() returns
    ''' the runtime subclass, not ReporteSinDiseno, so this one property serves every class declared
    ''' below.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' For example, rep_caja returns "rep_caja.rpt". Renaming a subclass therefore renames
            ' the .rpt it answers with, so a class name and its layout file name must change
            ' together.
            Return Me.GetType().Name & ".rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Built from ResourceName rather than from the type directly, so the two names always agree.
    ''' Both setters drop any assigned value, so neither name can be changed from outside.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' For example, rep_caja_80 yields "LanteVia.rep_caja_80.rpt". The prefix is fixed text
            ' here and is not read from the assembly.
            Return "LanteVia." & ResourceName
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

' Facturas y notas de credito
Public Class imp_factura_A_AFIP_v2 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Like every class in this list, the body is empty: all behaviour comes from ReportClass and the
''' two overrides above. The type name alone picks the resource, here "imp_factura_B_AFIP_80cm.rpt".
''' </summary>
Public Class imp_factura_B_AFIP_80cm : Inherits ReporteSinDiseno : End Class
Public Class imp_factura_B_AFIP_80cm_logo : Inherits ReporteSinDiseno : End Class
Public Class imp_factura_B_AFIP_v2 : Inherits ReporteSinDiseno : End Class
Public Class imp_factura_C_AFIP_80cm : Inherits ReporteSinDiseno : End Class
Public Class imp_factura_C_AFIP_80cm_logo : Inherits ReporteSinDiseno : End Class
Public Class imp_factura_C_AFIP_v2 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' The name is returned with its exact case, so this class answers "imp_notacredito.rpt" in lower
''' case, while its neighbours keep their capitals.
''' </summary>
Public Class imp_notacredito : Inherits ReporteSinDiseno : End Class

' Remitos, entregas y alquileres
Public Class ENTREGA_Comprobante : Inherits ReporteSinDiseno : End Class
''' <summary>
''' The plain and DUP versions are separate types, so each has its own resource name, and a routine
''' gets one layout or the other by the class it creates.
''' </summary>
Public Class imp_ALQUILER_DUP_v2 : Inherits ReporteSinDiseno : End Class
Public Class imp_ALQUILER_v2 : Inherits ReporteSinDiseno : End Class
Public Class imp_ENTREGA_v2 : Inherits ReporteSinDiseno : End Class
Public Class imp_ENTREGA_v2_80cm_logo : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_ENTREGA_v2 : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_RESTO_80cm_logo : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Digits and underscores pass through unchanged, so this class resolves to
''' "LanteVia.imp_REMITO_v2_55cm.rpt".
''' </summary>
Public Class imp_REMITO_v2_55cm : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_80cm : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_80cm_logo : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_80cm_sin_datos : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_CON_IMAGEN : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_Comprimido : Inherits ReporteSinDiseno : End Class
Public Class imp_REMITO_v2_syvonor : Inherits ReporteSinDiseno : End Class
''' <summary>
''' imp_remito and imp_REMITO_v2 differ by more than case, so they are two valid, distinct types,
''' each with its own .rpt.
''' </summary>
Public Class imp_remito : Inherits ReporteSinDiseno : End Class
Public Class imp_remito_img : Inherits ReporteSinDiseno : End Class

' Recibos
Public Class imp_RECIBO_EMPLEADO : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Mixed case inside the name, as in OProv, is kept as written in both resource names.
''' </summary>
Public Class imp_RECIBO_OProv_DEUDA : Inherits ReporteSinDiseno : End Class

' Presupuestos
Public Class imp_PRESUPUESTO_v2 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' A suffix added to a base name makes a separate report; adding a variant means declaring one more
''' empty class whose name matches the new .rpt.
''' </summary>
Public Class imp_PRESUPUESTO_v2_Imagen : Inherits ReporteSinDiseno : End Class
Public Class imp_PRESUPUESTO_v2_alnotro : Inherits ReporteSinDiseno : End Class
Public Class imp_PRESUPUESTO_v2_syvonor : Inherits ReporteSinDiseno : End Class
Public Class imp_PRESUP_v2_80cm : Inherits ReporteSinDiseno : End Class
Public Class imp_PRESUP_v2_80cm_SIN_PRECIOS : Inherits ReporteSinDiseno : End Class

' Ordenes de servicio
Public Class SERVICIOS_IMPR : Inherits ReporteSinDiseno : End Class
''' <summary>
''' SERVICIOS_IMPR and SERVICIO_IMP_80cm are unrelated names, so they do not share a layout.
''' </summary>
Public Class SERVICIO_IMP_80cm : Inherits ReporteSinDiseno : End Class

' Etiquetas y codigos de barras
Public Class Etiqueta_A4_38x21 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_A4_40x20 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_A4_70x37 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_A4_80x60 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_Gondola : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_Gondola10x10 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_GondolaA5 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_Gondola_5x15 : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_Gondola_Amp : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Two classes give two resources even when their names share a long stem: this one gives
''' "Etiqueta_Gondola_TALNOREX.rpt" and the next one gives "Etiqueta_Gondola_TALNOREX_2.rpt".
''' </summary>
Public Class Etiqueta_Gondola_TALNOREX : Inherits ReporteSinDiseno : End Class
Public Class Etiqueta_Gondola_TALNOREX_2 : Inherits ReporteSinDiseno : End Class
Public Class barcode_HONEYWEEL_50x25 : Inherits ReporteSinDiseno : End Class
Public Class barcode_TSC_34x15 : Inherits ReporteSinDiseno : End Class
Public Class barcode_TSC_38x20 : Inherits ReporteSinDiseno : End Class
Public Class barcode_TSC_51x24 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_17x54 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_25x15 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_29x42 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_29x90 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_30x15 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_62x20 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_62x20_art : Inherits ReporteSinDiseno : End Class
''' <summary>
''' The _x1 suffix is part of the type name, so it also appears in the resource name:
''' "barcode_brother_62x20_x1.rpt".
''' </summary>
Public Class barcode_brother_62x20_x1 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_62x29 : Inherits ReporteSinDiseno : End Class
Public Class barcode_brother_62x29_sp : Inherits ReporteSinDiseno : End Class
Public Class barcode_sato_51x24_x2 : Inherits ReporteSinDiseno : End Class
Public Class barcode_xprinter_57x31 : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_24x60 : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_29x20_new : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_29x30_x3 : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_38x23_x2 : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_40x30 : Inherits ReporteSinDiseno : End Class
Public Class barcode_zebra_50x25 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Short names such as bcode_1 go through the same rule and give "LanteVia.bcode_1.rpt".
''' </summary>
Public Class bcode_1 : Inherits ReporteSinDiseno : End Class
Public Class bcode_2 : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Visual Basic names ignore case, so a new class differing from an existing one only by case, such
''' as etiqueta_gondola next to Etiqueta_Gondola, would clash. This one is distinct only because of
''' its _70x50 suffix.
''' </summary>
Public Class etiqueta_gondola_70x50 : Inherits ReporteSinDiseno : End Class

' Listados e informes
Public Class Balance_report : Inherits ReporteSinDiseno : End Class
''' <summary>
''' These classes are declared without a namespace block, so their names share the project's root
''' namespace with its other types, and another type named Entidades there would clash.
''' </summary>
Public Class Entidades : Inherits ReporteSinDiseno : End Class
Public Class OPTICA_rep : Inherits ReporteSinDiseno : End Class
Public Class REPORTE_REM_DET_CTACTE : Inherits ReporteSinDiseno : End Class
Public Class imp_clie_saldos : Inherits ReporteSinDiseno : End Class
Public Class rep_caja : Inherits ReporteSinDiseno : End Class
Public Class rep_caja_80 : Inherits ReporteSinDiseno : End Class
Public Class rep_cliente_FICHA_CtaCte : Inherits ReporteSinDiseno : End Class
Public Class rep_cliente_RESUMEN_CUENTA : Inherits ReporteSinDiseno : End Class
Public Class rep_cliente_RESUMEN_CUENTA_DEUDA : Inherits ReporteSinDiseno : End Class
Public Class rep_cliente_RESUMEN_CUENTA_PELROVEX : Inherits ReporteSinDiseno : End Class
Public Class rep_cliente_estado_cuenta : Inherits ReporteSinDiseno : End Class
Public Class rep_clientes : Inherits ReporteSinDiseno : End Class
Public Class rep_compra_prov : Inherits ReporteSinDiseno : End Class
Public Class rep_cta_cte : Inherits ReporteSinDiseno : End Class
Public Class rep_detallado_ventas : Inherits ReporteSinDiseno : End Class
Public Class rep_detallado_ventas_ganancia : Inherits ReporteSinDiseno : End Class
Public Class rep_fiscal : Inherits ReporteSinDiseno : End Class
Public Class rep_ganancias_prov_mar_rub : Inherits ReporteSinDiseno : End Class
Public Class rep_libro_iva_compras : Inherits ReporteSinDiseno : End Class
Public Class rep_libro_iva_ventas : Inherits ReporteSinDiseno : End Class
Public Class rep_liquidacion_det : Inherits ReporteSinDiseno : End Class
Public Class rep_lista_precios : Inherits ReporteSinDiseno : End Class
Public Class rep_lista_precios_agrup_prov : Inherits ReporteSinDiseno : End Class
Public Class rep_listado_iva_compras : Inherits ReporteSinDiseno : End Class
Public Class rep_movim_caja : Inherits ReporteSinDiseno : End Class
Public Class rep_prov_compra : Inherits ReporteSinDiseno : End Class
Public Class rep_prov_ped : Inherits ReporteSinDiseno : End Class
Public Class rep_prov_ped_resumen : Inherits ReporteSinDiseno : End Class
Public Class rep_ranking_prod : Inherits ReporteSinDiseno : End Class
''' <summary>
''' rep_remito and imp_remito are different types, so their resource names also differ.
''' </summary>
Public Class rep_remito : Inherits ReporteSinDiseno : End Class
Public Class rep_stock_MOV : Inherits ReporteSinDiseno : End Class
Public Class rep_stock_inf : Inherits ReporteSinDiseno : End Class
Public Class rep_valorizado : Inherits ReporteSinDiseno : End Class
Public Class rep_vend_sabana : Inherits ReporteSinDiseno : End Class
Public Class rep_ventas : Inherits ReporteSinDiseno : End Class
Public Class rep_ventas_detalle : Inherits ReporteSinDiseno : End Class
Public Class rep_ventas_ganancia : Inherits ReporteSinDiseno : End Class
Public Class rep_ventas_sabana : Inherits ReporteSinDiseno : End Class
''' <summary>
''' Each class here has only a name; the rows and parameter values it prints are set on the instance
''' by the routine that creates it.
''' </summary>
Public Class rep_ventas_tarjetas : Inherits ReporteSinDiseno : End Class

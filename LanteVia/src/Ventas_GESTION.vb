' Holds declarations for a Windows Forms sales-management screen: menu items, labels, a picture
' box, line shapes and a tray notification icon, plus fields for the current sale (id, receipt
' book, invoice number, dates, customer, total, payment, delivery, salesperson, discount, CAE
' data). The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before the base form's own cleanup.
Imports System.Data.SqlClient

Imports System.Web
Imports System.Drawing.Printing


Imports System.Data.Odbc
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Ventas_GESTION
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The two line shapes are drawn inside this PowerPacks shape container, which must exist to
    ''' host them.
    ''' </summary>
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' Friend WithEvents lets code in this class attach handlers with Handles clauses and lets
    ''' other code in the assembly reach the items.
    ''' </summary>
    Friend WithEvents ImprimirPresupuestoConImagenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imp_NotaCredito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ltalonario As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents XxxxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirFichaOpticaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFichaOpticaEDIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lclie_mail As System.Windows.Forms.Label
    Friend WithEvents menuMAIL As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuMAIL_REMITO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuMail_FE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMail_FE_NC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuMAIL_PRESUP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuGenerarQR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PresupuestoPDFSinPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirPresupuestoSinPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuFacturaNOTADEBITO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_PDF_FE_NOTADEBITO As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Starts False, so the customer permission is off until code sets it.
    ''' </summary>
    Private vPermisoCliente As Boolean = False
    ''' <summary>
    ''' Each form instance gets its own binding source and SQL data adapter at construction.
    ''' </summary>
    Private bindingSource1 As New BindingSource
    Private AdaptadorDeDatos As New SqlDataAdapter

    Private vVenta_id As Double
    Private vFactTalonario As String 'Talonario
    ''' <summary>
    ''' The receipt book is kept twice, as text in vFactTalonario and as a number here, and the two
    ''' are separate variables.
    ''' </summary>
    Private vTALONARIO As Double 'Talonario
    Private vEdicion As Boolean 'PARA CHEKKEAR SI FUE EDITADA O NO LA VENTA
    Private vEstado As String = ""
    Private vTransportista As String = ""

    Private vFactura_Numero As String
    Private vFecha As Date
    Private vFecha_Remito As Date
    Private vCliente_id As Double
    Private vClien_name As String
    Private vClien_Direccion As String
    Private vClien_IVA As String
    Private vClien_CUIT As String
    Private vClien_DocTIPO As String

    Private vTotalVenta As Double

    Private vFormaPago As String 'factura_pago

    Private vFormaPagoDET As String 'factura_pago DETALLE
    Private vFormaPagoTAR As String 'factura_pago_TARJETA
    Private vFormaPagoPOSTNET As String 'factura_NRO_autoriz
    Private vFormaEntrega As String
    Public vObs As String = ""
    Private vVendedor As String

    ''' <summary>
    ''' Public, so code holding a reference to this form can read or set the amount to refund.
    ''' </summary>
    Public vNotaCreditoMonto As Double 'almaceno el monto que debe devolverse

    ''' <summary>
    ''' Empty string by default, so the stock-return choice starts unset.
    ''' </summary>
    Public vDevStock As String = "" 'controla si debe devolver o no al stock

    Public vFactFechaCaduca As String = "" 'Fecha de caducidad
    Public vFactEditada As String = "" 'Existe la fecha en que se eidito una Factura
    Public vCAE As String
    Public vCAE_vto As String
    Public vFecPresup As String

    Private vDescuento_porc As Double 'porcentaje de descuento para esta venta
    Private vFact_OPTICA As String = ""
    Private vClienteMail As String = ""

    ''' <summary>
    ''' Controls exist only after InitializeComponent runs, so field or control use must come after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True) and
            ' only when a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

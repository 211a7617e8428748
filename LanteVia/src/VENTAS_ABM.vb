' Declares the part of the sales form class that holds fixed column positions for line items, mode
' flags, the current sale object, its price list and sale-type settings. The constructor only
' builds the designer controls; the other members keep their declared defaults until other code
' changes them.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports PlataformaSCC.modContabilidad

Imports PlataformaSCC.TipConfiguraciones

Partial Public Class VENTAS_ABM
    ''' <summary>
    ''' Positions run from 0 to 25 in steps of one, with no gaps or repeats, so inserting a new
    ''' column means shifting every later value.
    ''' </summary>
    Private Const vcol_codigo As Integer = 0
    Private Const vcol_descrip As Integer = 1
    Private Const vcol_cant As Integer = 2
    Private Const vcol_punit As Integer = 3
    Private Const vcol_ptotal As Integer = 4
    Private Const vcol_iva As Integer = 5
    Private Const vcol_psiva As Integer = 6
    Private Const vcol_costo As Integer = 7
    Private Const vcol_codalt As Integer = 8
    Private Const vcol_web As Integer = 9
    Private Const vcol_ivapro As Integer = 10
    Private Const vcol_preman As Integer = 11
    Private Const vcol_stipo As Integer = 12
    Private Const vcol_smodelo As Integer = 13
    Private Const vcol_sserie As Integer = 14
    Private Const vcol_sobs As Integer = 15
    Private Const vcol_esServ As Integer = 16
    Private Const vcol_impint As Integer = 17
    Private Const vcol_codatrib As Integer = 18
    Private Const vcol_att1 As Integer = 19
    Private Const vcol_att1_desc As Integer = 20
    Private Const vcol_att2 As Integer = 21
    Private Const vcol_att2_desc As Integer = 22
    Private Const vcol_descuento As Integer = 23
    Private Const vcol_cantponderada As Integer = 24
    Private Const vcol_importeconIVA As Integer = 25

    Private vModoEliminacion As Boolean = False
    Private vAnclarCantidad As Boolean = False

    Public vventa As VENTAS_Class
    Public vlista_precio As String
    ''' <summary>
    ''' New instances start as "PEDIDO (R)", while the previous type starts empty.
    ''' </summary>
    Public vTipoVenta As String = "PEDIDO (R)"
    Public vTipoVentaAnt As String = ""
    ''' <summary>
    ''' Holds the text "NO" rather than a Boolean, so comparisons against it must use strings.
    ''' </summary>
    Public vFaAplicoIVA As String = "NO"


    Private wOptica As MODULO_OPTICA
#Region "Optica"
    Public vVentaEDICION_ID As Double
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, so that the form's controls exist before anything uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

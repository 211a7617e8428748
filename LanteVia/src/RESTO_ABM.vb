' Holds the fields and setup for a Windows Forms form: WithEvents control fields, two sets of grid
' column positions, and public state read or set from outside. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RESTO_ABM
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), and
            ' only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents menuObservaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarTransportistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lfecha As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lmesa As System.Windows.Forms.Label
    Friend WithEvents GrillaMesas As System.Windows.Forms.DataGridView
    Friend WithEvents lultimaMesa As System.Windows.Forms.Label
    Friend WithEvents MovimientoDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents radCobrar As System.Windows.Forms.RadioButton
    Friend WithEvents radEnUso As System.Windows.Forms.RadioButton
    Friend WithEvents radTodas As System.Windows.Forms.RadioButton
    Friend WithEvents tmesas As System.Windows.Forms.TextBox
    Friend WithEvents lTotalMesas As System.Windows.Forms.Label
    Friend WithEvents bCobrar As System.Windows.Forms.Button
    Friend WithEvents ContextGrillaMESAS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ACobrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitarDeACobrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imprimirDetalle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cdescrip As System.Windows.Forms.ComboBox
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents bRepartidor As System.Windows.Forms.Button
    Friend WithEvents lRepartidor As System.Windows.Forms.Label


    ''' <summary>
    ''' Column positions 0 to 9 in fixed order; any code reading cells by these indexes breaks if
    ''' the grid's columns are reordered.
    ''' </summary>
    Const vcol_codigo = 0
    Const vcol_descrip = 1
    Const vcol_cant = 2
    Const vcol_punit = 3
    Const vcol_ptotal = 4
    Const vcol_iva = 5
    Const vcol_psiva = 6
    Const vcol_costo = 7
    Const vcol_codalt = 8
    Const vcol_web = 9


    ''' <summary>
    ''' A second, separate set of positions 0 to 3; its values overlap the first set, so each set
    ''' only fits its own column layout.
    ''' </summary>
    Const vcol_mesa_Cod = 0
    Const vcol_mesa_Des = 1
    Const vcol_mesa_Use = 2
    Const vcol_mesa_Estado = 3

    Public vventa As VENTAS_Class 'OBJETO DE CAPTURA/CALCULO DE RENGLONES DE VENTA (ITEMS)
    Public vlista_precio As String 'PRECIOS EN USO
    Public vTipoVenta As String = "PEDIDO (R)" 'TIPOS DE VENTAS A REALIZAR (Presupuesto=P, Factura=F, Fiscal=F, NotaPedido=R)
    Public vVentaEDICION_ID As Double 'VENTA EDICION ID, ES CERO NUEVA VENTA
    Public vMESA_ACTUAL_DESC As String


    ''' <summary>
    ''' Starts empty, with elimination mode off, so a new form applies no filter.
    ''' </summary>
    Private vFiltroMesas As String = ""
    Private vModoEliminacion As Boolean = False

    Public vTotalMesas As Double
    Public vCliente_id As Double = 0


    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so any code touching them must come
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

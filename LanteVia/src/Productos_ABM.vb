Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, and WithEvents lets
    ''' methods subscribe to its events through Handles clauses; assigning another object to one of
    ''' these fields moves those subscriptions to the new object and drops them from the old one.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEliminaAtributo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ctipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tatt_id As System.Windows.Forms.TextBox
    Friend WithEvents cVisualizaDescripcion As System.Windows.Forms.CheckBox
    Friend WithEvents chab_att As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' As a ToolStripButton, menuCambiarCodigo sits directly on a ToolStrip, unlike the
    ''' ToolStripMenuItem fields above, which are shown inside menus.
    ''' </summary>
    Friend WithEvents menuCambiarCodigo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cBulk_Precio_Cantidades As System.Windows.Forms.CheckBox
    Friend WithEvents lserv As System.Windows.Forms.Label
    Friend WithEvents cserv As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The Text of these TextBox fields is always a String, so any value typed here must be
    ''' converted before arithmetic, and a blank or non-numeric entry makes a strict conversion such
    ''' as CDbl throw.
    ''' </summary>
    Friend WithEvents tcantponderada As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents tcosto_flete As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaration order has no effect on screen layout or tab order: tp3, tp2 and tp1 are placed
    ''' by their Location and TabIndex properties, not by the order in which they are declared here.
    ''' </summary>
    Friend WithEvents tp3 As System.Windows.Forms.TextBox
    Friend WithEvents tp2 As System.Windows.Forms.TextBox
    Friend WithEvents tp1 As System.Windows.Forms.TextBox
    Friend WithEvents tcostoProv As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents bEnviarEtiquetas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tc_rent As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents lcostoSuc As System.Windows.Forms.Label
    ''' <summary>
    ''' A DataGridView shows rows only once it is given a DataSource or has rows added, so until
    ''' then grilla_productos_costo is empty.
    ''' </summary>
    Friend WithEvents grilla_productos_costo As System.Windows.Forms.DataGridView
    Friend WithEvents tcod_sku As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents calquiler As System.Windows.Forms.CheckBox
    Friend WithEvents cEstado As System.Windows.Forms.ComboBox
    Friend WithEvents lxxxxxxxxPorcentaje As System.Windows.Forms.Label
    Friend WithEvents lImpIntNeto As System.Windows.Forms.Label
    Friend WithEvents cgestioncosto As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because it is declared WithEvents, bGuardarGestionCostos can have its Click event bound with
    ''' a Handles clause, and that binding is lost if the field is set to Nothing.
    ''' </summary>
    Friend WithEvents bGuardarGestionCostos As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lcosto As System.Windows.Forms.Label
    Friend WithEvents AbrirFichaProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cActualizarTodosDepositos As System.Windows.Forms.CheckBox

#Region "DECLARACION DE VARIABLES"
    ''' <summary>
    ''' Dim at class level declares a private field per form instance, so two open copies of this
    ''' screen never share these values. Until assigned, Booleans read False, Doubles read 0 and
    ''' Strings read Nothing.
    ''' </summary>
    Dim vedicion As Boolean
    ''' <summary>
    ''' vedicion_data is a separate field from vedicion, so setting either flag never changes the
    ''' other.
    ''' </summary>
    Dim vedicion_data As Boolean
    ''' <summary>
    ''' Holds Nothing until an instance is assigned. Any member access before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim unProducto As Productos_CLASS
#End Region

End Class

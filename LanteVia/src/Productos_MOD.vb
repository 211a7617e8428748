' Declares a Windows Forms screen whose toolstrip, grid, filter combos, check boxes, progress bar,
' background worker and tray icon are all held as WithEvents fields. It also creates a binding
' source and a SQL data adapter per form instance. A set of integer fields fixes the column
' positions of a calculation sheet, and the number of decimals is read from another form when the
' instance is built. The constructor builds the controls, and Dispose releases the component
' container before handing off to the base form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LanteVia.cComunes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Productos_MOD
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in this partial class attach to the events of these
    ''' controls.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As Global.LanteVia.AplicationDataSet
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cprov As System.Windows.Forms.ComboBox
    Friend WithEvents tcod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbus As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents menuGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cval As System.Windows.Forms.ComboBox
    Friend WithEvents tval As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctip As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents capli As System.Windows.Forms.ComboBox
    Friend WithEvents cCalculoAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents bquery As System.Windows.Forms.Button
    Friend WithEvents bcalculo As System.Windows.Forms.Button
    Friend WithEvents lcant As System.Windows.Forms.Label
    Friend WithEvents menuNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents menuBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbusqueda As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cneg As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuGrilla As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EnviarAEtiquetasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmar As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents crub As System.Windows.Forms.ComboBox
    Friend WithEvents credondeo As System.Windows.Forms.CheckBox
    Friend WithEvents menuAbrirProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cVPS As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BackgroundWorker_LP As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon

    ''' <summary>
    ''' Both objects are created by field initializers, so every form instance gets its own binding
    ''' source and adapter.
    ''' </summary>
    Private bindingSource1 As New BindingSource()
    Private AdaptadorDeDatos As New SqlDataAdapter()

    Private vedicion As Boolean

    'planillacalculo
    Private vCodigo = 0
    ''' <summary>
    ''' Together with vCodigo above, these fields give consecutive column positions 0 to 21 of the
    ''' calculation sheet. Having no As clause, they are typed Object. Inserting a column means
    ''' shifting every later index.
    ''' </summary>
    Private vDescrip = 1
    Private vCostoProv = 2
    Private vT1 = 3
    Private vT2 = 4
    Private vT3 = 5
    Private vFlete = 6
    Private vCosto = 7
    ''' <summary>
    ''' Price columns 8 to 12 line up with the Ren columns 13 to 17 in the same order, five apart.
    ''' For example, vRen1 - vPre1 = 13 - 8 = 5.
    ''' </summary>
    Private vPre1 = 8
    Private vPre2 = 9
    Private vPre3 = 10
    Private vPre4 = 11
    Private vPre5 = 12
    Private vRen1 = 13
    Private vRen2 = 14
    Private vRen3 = 15
    Private vRen4 = 16
    Private vRen5 = 17
    ''' <summary>
    ''' Stock, provider, VPS and sub-product columns close the sheet at positions 18 to 21.
    ''' </summary>
    Private vStock = 18
    Private vProv = 19
    Private vVPSID = 20
    Private vFormaSubProd = 21
    '------END-------
    Dim vaccion As String
    ''' <summary>
    ''' Read once when the instance is built, so later changes to inicioCentral.sys_cant_dec are not
    ''' seen. My.Forms creates the default inicioCentral instance if none exists yet.
    ''' </summary>
    Private vDecimal As Integer = My.Forms.inicioCentral.sys_cant_dec
    Private vtitulo As String = "Modificacion Masiva de Productos"
    Private vlog As String = "Planilla de Modificacion Masiva"

    ''' <summary>
    ''' Field initializers run before this body, so vDecimal and the adapters exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' components stays Nothing when no component needed a container. When disposing is
            ' False the call comes from finalization, and managed objects must not be touched
            ' then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

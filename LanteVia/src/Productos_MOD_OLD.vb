' Partial Windows Forms window for bulk product modification, combining designer-declared controls
' with private state: a binding source, a SQL data adapter, an editing flag, sixteen index values,
' a decimal count and two caption strings. Every field initializer runs when the form is
' constructed, before the constructor body calls InitializeComponent. The decimal count is copied
' from another form's default instance at that moment. Disposal releases the designer component
' container and then always hands off to the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Productos_MOD_OLD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer-created components; it is disposed only on the explicit disposal path and
    ''' only when it was created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses; Friend
    ''' scope makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grilla As System.Windows.Forms.DataGridView
    Friend WithEvents AplicationDataSet As LanteVia.AplicationDataSet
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
    Friend WithEvents crent As System.Windows.Forms.CheckBox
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
    Friend WithEvents cp1 As System.Windows.Forms.CheckBox
    Friend WithEvents credondeo As System.Windows.Forms.CheckBox
    Friend WithEvents menuAbrirProducto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bCalcularPorRentabilidad As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cVPS As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Created by its field initializer, so it already exists before InitializeComponent runs in
    ''' the constructor.
    ''' </summary>
    Private bindingSource1 As New System.Windows.Forms.BindingSource()
    Private AdaptadorDeDatos As New System.Data.SqlClient.SqlDataAdapter()
    ''' <summary>
    ''' No initializer, so it starts as False.
    ''' </summary>
    Private vedicion As Boolean
    ''' <summary>
    ''' These sixteen fields hold the consecutive integers 0 through 15, each boxed as Object, so
    ''' any arithmetic or comparison on them goes through Object conversion rather than plain
    ''' Integer operations.
    ''' </summary>
    Private vCodigo As Object = 0
    Private vDescrip As Object = 1
    Private vCosto As Object = 2
    Private vPre1 As Object = 3
    Private vPre2 As Object = 4
    Private vPre3 As Object = 5
    Private vPre4 As Object = 6
    Private vPre5 As Object = 7
    Private vRen1 As Object = 8
    Private vRen2 As Object = 9
    Private vRen3 As Object = 10
    Private vRen4 As Object = 11
    Private vRen5 As Object = 12
    Private vStock As Object = 13
    Private vProv As Object = 14
    Private vCodAlt As Object = 15
    ''' <summary>
    ''' Read once, during construction; accessing My.Forms.inicioCentral creates that form's default
    ''' instance if none exists yet, and later changes to sys_cant_dec are not picked up here.
    ''' </summary>
    Private vDecimal As Integer = My.Forms.inicioCentral.sys_cant_dec
    ''' <summary>
    ''' Fixed caption and log text, set at construction and never reassigned in the code shown.
    ''' </summary>
    Private vtitulo As String = "Modificacion Masiva de Productos"
    Private vlog As String = "Planilla de Modificacion Masiva"

    ''' <summary>
    ''' Field initializers, including the My.Forms read, complete before InitializeComponent builds
    ''' the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if components.Dispose throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

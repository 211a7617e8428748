' Declares part of a Windows Forms form class: its control fields, private state fields holding a
' table name, column names, a title and numeric values, a binding source, the constructor and
' disposal. The constructor builds the controls through InitializeComponent, and Dispose releases
' the designer's component container before the base form cleans up.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Proveedores_ABM
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lsaldo1 As System.Windows.Forms.Label
    Friend WithEvents lsaldo2 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuGrillaCtaCte As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuEliminarGrillaCtaCte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tdia2 As System.Windows.Forms.TextBox
    Friend WithEvents PagoTotalDeFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagoParcialDeFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tfac_nro As System.Windows.Forms.TextBox
    Friend WithEvents EliminarFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcuit As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents civa As System.Windows.Forms.ComboBox
    Friend WithEvents lProvGanancia As System.Windows.Forms.Label
    Friend WithEvents Cuentas As System.Windows.Forms.TabPage
    Friend WithEvents tcuentas As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ImprimirPagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bpagoCtaCte As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GenerarPagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InicializarCuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cpermisos As System.Windows.Forms.ComboBox
    Friend WithEvents VincularNCARemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tfantasia As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label

    ''' <summary>
    ''' Two edit-state flags; as Boolean fields without initializers, both start as False.
    ''' </summary>
    Private vedicion As Boolean
    Private vedicion_data As Boolean
    ''' <summary>
    ''' The spaces around each table and column name are part of the value, so text built from them
    ''' already has separators on both sides.
    ''' </summary>
    Private vtabla As String = " proveedores "
    Private vcampo_id As String = " prov_id "
    Private vcampo_desc As String = " prov_razsoc "
    Private vtitulo As String = "Gestion de Proveedores"
    Private vlog As String = "Gestion de Proveedores"
    ''' <summary>
    ''' Numeric state held as Double, starting at zero for each new form instance.
    ''' </summary>
    Private vsaldo As Double = 0
    Private vEnt_ID As Double = 0
    ''' <summary>
    ''' Created by a field initializer, so it exists before the constructor body runs
    ''' InitializeComponent.
    ''' </summary>
    Dim bindingSource1 As New BindingSource

    ''' <summary>
    ''' InitializeComponent must run here so every WithEvents control field is assigned before other
    ''' code uses it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the component container
        ' throws.
        Try
            ' The container is released only on explicit disposal (disposing True) and only if one
            ' was created; during finalization, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

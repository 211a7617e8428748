' A partial Windows Forms class that declares this form's toolbar buttons, menu items, tab pages,
' grids, text boxes, combo boxes and labels as WithEvents fields, so handler methods can attach to
' them with Handles clauses. It also holds form-level state: two Boolean flags, the table and key
' column names as strings, a title and log text, a Double balance and a caller marker. The
' constructor must run InitializeComponent before any control field is used, and Dispose frees the
' component container before the base form.
Imports System.IO 'libreria de manejo de archivos
Imports System.Drawing.Printing.PrintDocument
Imports System.Drawing.Printing.PaperSize
Imports Disipar3561
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml.Serialization


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Clientes_ABM
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these control fields stays Nothing until InitializeComponent creates it and assigns
    ''' it, so code that runs before that point must not touch them.
    ''' </summary>
    Friend WithEvents bContactoTelefonico As System.Windows.Forms.ToolStripButton
    Friend WithEvents tab_contacto_tel As System.Windows.Forms.TabPage
    Friend WithEvents lsaldo3 As System.Windows.Forms.Label
    Friend WithEvents lreg_3 As System.Windows.Forms.Label
    Friend WithEvents grilla_contacto As System.Windows.Forms.DataGridView
    Friend WithEvents tab_ult_compras As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lsaldo4 As System.Windows.Forms.Label
    Friend WithEvents lreg_4 As System.Windows.Forms.Label
    Friend WithEvents grilla_compras As System.Windows.Forms.DataGridView
    Friend WithEvents PagoParcialDeFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttel2 As System.Windows.Forms.TextBox
    Friend WithEvents EnviarACuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chab_cta As System.Windows.Forms.CheckBox
    Friend WithEvents mrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tcp As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ltran As System.Windows.Forms.Label
    Friend WithEvents ctran As System.Windows.Forms.ComboBox
    Friend WithEvents bAgregarLocalidad As System.Windows.Forms.Button
    Friend WithEvents bpagoCtaCte As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GenerarPagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InicializarCuentaCorrienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirReciboDePagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lduplicado As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ccat As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AsignarPagoRemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lctablq As System.Windows.Forms.Label
    Friend WithEvents bExportMovCta As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cdocTip As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tfecnac As System.Windows.Forms.DateTimePicker
    Friend WithEvents lNotaCredito As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VincularNCARemitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExportUltimasCompras As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents timpMax As System.Windows.Forms.TextBox
    Friend WithEvents NotStockCrit As System.Windows.Forms.NotifyIcon

   ''' <summary>
   ''' Both flags start as False, and nothing in this part sets either of them.
   ''' </summary>
   Private vedicion As Boolean
   Private vedicion_data As Boolean

   ' Variable de Tabla
   Dim vtabla As String = " clientes "
   ''' <summary>
   ''' The leading and trailing spaces let this name and the table name be joined to other text
   ''' without adding separators of their own.
   ''' </summary>
   Dim vcampo_id As String = " clie_id "
   ' Titulo del Menu
   Dim vtitulo As String = "Gestion de Clientes"
   ''' <summary>
   ''' This holds the same text as vtitulo but is a separate variable, so either one can be changed
   ''' without affecting the other.
   ''' </summary>
   Dim vlog As String = "Gestion de Clientes"
   ''' <summary>
   ''' A Double field starts at 0 until some code assigns it.
   ''' </summary>
   Dim vsaldo As Double

   ''' <summary>
   ''' This is public and starts empty, so other code can set it before showing the form; while it
   ''' is still "", no caller has been recorded.
   ''' </summary>
   Public vLlamadoPor As String = ""

    ''' <summary>
    ''' InitializeComponent creates the controls and fills the WithEvents fields, so anything placed
    ''' after this call can rely on them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the container
        ' throws.
        Try
            ' components is Nothing when no component was ever added to the container; disposing
            ' is False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

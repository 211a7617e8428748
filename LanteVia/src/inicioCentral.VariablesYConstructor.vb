' Holds the inicioCentral form's public settings fields, its constructor and its disposal logic.
' The fields mostly start as empty strings, zero or False, so code that reads them before
' assignment gets those values rather than Nothing.
Imports LanteVia.LanteVia
Imports CentralModelos
Imports CentralClasses
Imports CentralPrint.ClasesImpresion
Imports CentralPrint.Estructuras
Imports CentralPrint.ClasesImpresionPOS
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo
Imports System.Drawing.Printing
Imports System
Imports PlataformaSCC.DatosEnum
Imports System.Windows.Forms
Imports FiscalDriver.SamFiscalDriver



Partial Public Class inicioCentral
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public vCondicionAdmin As String = ""
    Public vWSDL_WSAA As String = ""
    Public vWSDL_WSFE As String = ""
    Public vWSDL_CERT_PFX As String = ""
    Public vWSDL_CERT_PAS As String = ""
    Public vWSDL_PTO_VTA As String = ""
    Public vWSDL_CONCEPTO As String = ""
    Public vPTO_VENTA_PED As String = ""
    Public vPTO_VENTA_FIS As String = ""
    Public vTA As String = ""
    Public vToken As String = ""
    Public vSign As String = ""
    Public vIMPORTE_MAXIMO_AFIP As Double = 43010
    Public vTiendaWeb As Boolean = False
    Public SCC_LICENCIAS_HAB As Integer = 0

    Dim vGenereBackup As Boolean = False

    ''' <summary>
    ''' InitializeComponent creates the designer-defined controls, so it must run before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on explicit disposal, not on the finalizer
            ' path. MyBase.Dispose sits in Finally so the base form is still released if that call
            ' throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

' Holds fields shared across the product management form's partial parts, and creates and releases
' its designer controls.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Odbc
Partial Public Class Productos_ABM
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim vtabla As String = " productos "
    Dim vcampo_id As String = " prod_id "
    Dim vcampo_desc As String = " prod_desc "
    Dim vtitulo As String = "Gestion de Productos"
    Dim vlog As String = "Gestion de Productos"
    Dim vstock_orig As Double = 0
    Dim vSeClono As String = ""
    Dim vEditBulto As Boolean = False
    Dim vEditAtributo As Boolean = False
    Dim vEditAtt_ID As Double = 0
    Dim vAtributo1 As String = ""
    Dim vAtributo2 As String = ""
    ''' <summary>
    ''' Holds the text "False" made by CStr, not a Boolean.
    ''' </summary>
    Dim vModificaCosto As String = CStr(False)
    Dim vFechaUltimActualizacion As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

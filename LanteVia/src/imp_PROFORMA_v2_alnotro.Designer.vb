Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class imp_PROFORMA_v2_alnotro
  Inherits ReportClass

  Public Sub New()
    MyBase.New
  End Sub

  Public Overrides Property ResourceName() As String
    Get
      Return "imp_PROFORMA_v2_alnotro.rpt"
    End Get
    Set
      'Do nothing
    End Set
  End Property

  Public Overrides Property NewGenerator() As Boolean
    Get
      Return true
    End Get
    Set
      'Do nothing
    End Set
  End Property

  Public Overrides Property FullResourceName() As String
    Get
      Return "LanteVia.imp_PROFORMA_v2_alnotro.rpt"
    End Get
    Set
      'Do nothing
    End Set
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As Section
    Get
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section2() As Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As Section
    Get
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As Section
    Get
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(false), _
DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property PageFooterSection1() As Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property
End Class

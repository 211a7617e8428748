'''<summary>
'''imp_REMITO_v2_alnotro.
'''</summary>
Public Class imp_REMITO_v2_alnotro
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Gives the name of the embedded .rpt file behind this report class. The empty setter means
    ''' this value cannot be overridden at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "imp_REMITO_v2_alnotro.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Returns True in every case, which makes the base class locate the layout through
    ''' FullResourceName instead of ResourceName alone.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Combines the root namespace with the file name to form the embedded-resource key. If this
    ''' string does not match the name the project embeds, for example after a rename, loading the
    ''' report fails.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "LanteVia.imp_REMITO_v2_alnotro.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' The attributes hide these properties from the designer's property grid and prevent them from
    ''' being serialized into generated code.
    ''' </summary>
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are taken from ReportDefinition.Sections by index, so each property depends
            ' on the section order saved in the .rpt. A section inserted in the designer shifts
            ' every later mapping.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property Section2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property Section4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 expects a sixth section. A layout with fewer sections makes this getter fail
            ' when it is read.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

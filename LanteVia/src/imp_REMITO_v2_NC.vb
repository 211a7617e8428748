'''<summary>
'''imp_REMITO_v2_NC.
'''</summary>
Public Class imp_REMITO_v2_NC
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Gives the file name of the embedded .rpt layout that this class wraps. The Set accessor is
    ''' empty, so assigning a value leaves the returned name unchanged.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "imp_REMITO_v2_NC.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Always returns True, which selects the loading path in the ReportClass base that uses
    ''' FullResourceName. The empty setter means callers cannot switch this off.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Joins the root namespace to the file name to form the manifest name of the embedded report.
    ''' If the .rpt is renamed or the namespace changes without updating this string, the layout can
    ''' no longer be found when the report loads.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "LanteVia.imp_REMITO_v2_NC.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Browsable(false) hides each section property from the property grid.
    ''' DesignerSerializationVisibility.Hidden stops the designer from writing them into generated
    ''' form code.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are looked up by position in the .rpt layout, so Section1 is whatever
            ' section comes first there. Adding or removing a section in the designer shifts the
            ' meaning of every index after it.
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

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property Section3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property Section5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 is the sixth section, so the layout needs at least six sections or this
            ' getter fails at run time.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

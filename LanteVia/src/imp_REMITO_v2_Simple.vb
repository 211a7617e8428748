'''<summary>
'''imp_REMITO_v2_Simple.
'''</summary>
Public Class imp_REMITO_v2_Simple
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Gives the file name of the embedded .rpt for this report variant. Assignments are ignored
    ''' because the setter has no body.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "imp_REMITO_v2_Simple.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True, so the base class resolves the layout through FullResourceName. Setting this
    ''' property has no effect.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Builds the manifest resource name from the root namespace and the .rpt file name. It must
    ''' match exactly what the project embeds, so a renamed file or namespace requires the same
    ''' change here.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "LanteVia.imp_REMITO_v2_Simple.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Both attributes keep these section properties out of the property grid and out of
    ''' designer-generated code, so they are reachable only from code.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each getter reads ReportDefinition.Sections by zero-based position: Section1 maps to
            ' 0, Section2 to 1, and so on. Reordering sections in the .rpt changes what each
            ' property returns.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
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
            ' Position 5 is the sixth section, so the layout must contain six sections or more for
            ' this property to work.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

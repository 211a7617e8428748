'''<summary>
'''imp_REMITO_v2_horiz.
'''</summary>
Public Class imp_REMITO_v2_horiz
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Gives the .rpt file name for this report variant. The setter does nothing, so the returned
    ''' name stays fixed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "imp_REMITO_v2_horiz.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Constant True, so the ReportClass base loads the layout by looking it up under
    ''' FullResourceName.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Forms the manifest name as the root namespace, a dot, and the .rpt file name. It has to
    ''' match the resource the build embeds, so keep it in step with any file or namespace rename.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "LanteVia.imp_REMITO_v2_horiz.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Hidden from both the property grid and designer serialization, so these section accessors
    ''' appear only when code uses them.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Zero-based lookup into ReportDefinition.Sections: Section1 is index 0 and Section5
            ' is index 4. The mapping follows the section order stored in the .rpt, not any name.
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

    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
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

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
    Public ReadOnly Property PageFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Reads position 5, so the layout must define at least six sections or reading this
            ' property fails.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

'''<summary>
'''imp_REMITO_v2_horiz_RF.
'''</summary>
Public Class imp_REMITO_v2_horiz_RF
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Gives the embedded .rpt file name for this report. Writes to the property are ignored
    ''' because the setter is empty.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "imp_REMITO_v2_horiz_RF.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Returns True unconditionally, which tells the base class to resolve the report through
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
    ''' Prefixes the file name with the root namespace to match the manifest name under which the
    ''' .rpt is embedded. A mismatch after renaming either part makes the report fail to load.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "LanteVia.imp_REMITO_v2_horiz_RF.rpt"
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep the section properties out of the property grid and out of
    ''' designer-written code.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Looks up ReportDefinition.Sections by position, so every SectionN property assumes
            ' the section order saved in the .rpt. Inserting a section in the designer moves later
            ' sections to new indexes.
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

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(false)> _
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
            ' Index 5 is the sixth section. The property fails if the layout defines only five
            ' sections or fewer.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

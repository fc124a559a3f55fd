' Typed Crystal Reports class for the PRR21B_Report.rpt layout. It inherits ReportClass, names the
' embedded .rpt resource, and exposes the report's sections and parameter fields as read-only
' properties. Each getter either returns a constant or reads an item by position from
' ReportDefinition.Sections or DataDefinition.ParameterFields, so the class stays correct only
' while the compiled .rpt keeps the same order. CachedPRR21B_Report creates instances of it
' through CreateReport.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class PRR21B_Report
    Inherits ReportClass

    ''' <summary>
    ''' Only the base constructor runs; nothing about the layout is set in code here.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Bare file name of the report resource. The setter is empty, so assigning another name has no
    ''' effect.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PRR21B_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True, and the empty setter means callers cannot turn this flag off.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace plus file name, matching the EldaNix namespace above. Renaming the namespace, the
    ''' class or the .rpt file without updating this string puts it out of step with the embedded
    ''' resource.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "EldaNix.PRR21B_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are fetched by zero-based position, not by name, and the names do not follow the
    ''' order: TSection10 is position 0 and TSection2 is position 1. Adding, removing or moving a
    ''' section in the .rpt shifts each later index, and these properties then return a different
    ''' section. The two attributes, repeated on each section and parameter property below, hide the
    ''' property from the designer's property grid and keep it out of designer-generated code.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each read goes back to ReportDefinition, so the property keeps no state of its own.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Positions 3 and 4 hold the two group headers. Their footers sit at 13 and 14 in reverse
    ''' order, with GroupFooterSection2 first, so the second group nests inside the first.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' TSection9 at position 5 lies between the group headers and the detail sections.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    ''' <summary>
    ''' Positions 6 through 12 are seven consecutive detail sections. DetailSection8 comes first at
    ''' 6, before DetailSection2 at 7, so the number in a name gives no position.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This is the footer of the group whose header is at 4. Of the 17 sections (0 to 16),
            ' only TSection11 and TSection8 follow the footers.
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 16 is the highest index used, so the loaded definition must contain at least 17
            ' sections for every property here to resolve.
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    ''' <summary>
    ''' Parameters are likewise read by zero-based position, here 0 to 4. The order differs between
    ''' reports: BPCODE is at position 1 here but at 2 in PRR24_Report and PRR25_Report, which put
    ''' THA_ENG at 1, so indexes must not be copied between these classes.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PAY_DATE() As CrystalDecisions.Shared.IParameterField
        Get
            ' PAY_DATE at position 0 is the one parameter index shared by all five report classes.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MD_NAME() As CrystalDecisions.Shared.IParameterField
        Get
            ' MD_NAME sits at 3 here, one below its position 4 in PRR24_Report and PRR25_Report.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BRANCH() As CrystalDecisions.Shared.IParameterField
        Get
            ' Among the report classes here, BRANCH appears only in this one; the others either
            ' stop before index 4 or use it for MD_NAME.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

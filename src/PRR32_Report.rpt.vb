' Wraps the embedded Crystal Reports layout PRR32_Report.rpt as a typed report object.
' PRR32_Report tells ReportClass which resource holds the layout and names ten sections and three
' parameter fields by their position in the report definition. CachedPRR32_Report serves Crystal's
' report caching through ICachedReport, giving a fixed cache policy and a new PRR32_Report on
' every CreateReport call. The classes keep no shared or per-instance state.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' All sections and parameters come from the embedded .rpt loaded by ReportClass; this class adds
''' only names for positions in it.
''' </summary>
Public Class PRR32_Report
    Inherits ReportClass

    Public Sub New()
        ' No work beyond the base constructor.
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' The setter throws the value away, so this always returns the bare name of the
            ' embedded layout file.
            Return "PRR32_Report.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true, and ReportClass reads it while loading the layout; assignments are
            ' ignored.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must be the root namespace EldaNix followed by the name above, the same namespace
            ' CachedPRR32_Report uses to create this class; the empty setter keeps it fixed.
            Return "EldaNix.PRR32_Report.rpt"
        End Get
        Set
        End Set
    End Property

''' <summary>
''' The two attributes appear here in the opposite order from some other accessors; order has no
''' effect, and together they keep the property out of the Properties window and designer
''' serialization.
''' </summary>
<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Read by zero-based position, so this is the first section in the layout; moving
            ' sections in the .rpt moves what each name returns.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection1 is at index 3 here but at index 4 in PRR29_Report, which has a
            ' page header before it.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection2 at index 5 lies between TSection9 and the group footer, so this
            ' layout has two sections between group header and group footer.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property ReportFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' ReportFooterSection2 at index 7 comes before TSection11, pushing that section to
            ' index 8.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 9 is the tenth and last section; this layout is expected to have one more
            ' section than PRR29_Report.
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters come by position from DataDefinition.ParameterFields: YEAR 0, BPCODE 1,
            ' EPCODE 2.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            ' Third and last parameter, index 2; PRR30D_Report has these same three first and then
            ' OPTION1 at index 3.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
End Class


''' <summary>
''' Only supplies the designer toolbox icon.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR32_Report
    Inherits ComponentModel.Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true, so the cache may hold this report; the setter does nothing.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false, ignoring assignments.
            Return false
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Takes the library's shared default timeout.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new report; the caching layer chooses when to call and how long to keep
    ''' it.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As EldaNix.PRR32_Report
        report = New EldaNix.PRR32_Report
        ' Gives the report this component's Site, or Nothing when the component is unsited.
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' No custom key is added, since Nothing is returned.
        Return Nothing
    End Function
End Class

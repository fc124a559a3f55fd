' Wraps the embedded Crystal Reports layout PRR29_Report.rpt as a typed report object.
' PRR29_Report gives ReportClass the resource names it loads the layout from, and names nine
' sections and two parameter fields by their position in the report definition. CachedPRR29_Report
' answers Crystal's caching through ICachedReport with a fixed policy and creates a new
' PRR29_Report whenever the cache asks for one. Neither class stores state of its own.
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
''' Everything this class returns comes from the embedded .rpt loaded by ReportClass, so its
''' accessors are only as correct as the layout's section and parameter order.
''' </summary>
Public Class PRR29_Report
    Inherits ReportClass

    Public Sub New()
        ' Only the base constructor runs; there is no per-instance setup.
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Assignments are dropped by the setter, so this is always the bare file name of the
            ' embedded layout.
            Return "PRR29_Report.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true, with an ignored setter; ReportClass reads this flag when loading the
            ' layout.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must equal the root namespace EldaNix plus the name above, which is also the
            ' namespace CachedPRR29_Report uses to create this class; the empty setter keeps it
            ' fixed at run time.
            Return "EldaNix.PRR29_Report.rpt"
        End Get
        Set
        End Set
    End Property

''' <summary>
''' Hidden from the Properties window and from designer serialization because the value is an object
''' owned by the loaded report definition, not a setting of this component.
''' </summary>
<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Looked up by zero-based position, so this is whatever section comes first in the
            ' layout; reordering sections in the .rpt silently changes what each of these
            ' properties returns.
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

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property PageHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' PageHeaderSection2 sits at index 3, the fourth section, between TSection7 and
            ' GroupHeaderSection1 in layout order.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 8 is the ninth and last section this class expects.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter accessors follow the order of DataDefinition.ParameterFields: YEAR at 0
            ' and THA_ENG at 1.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_THA_ENG() As CrystalDecisions.Shared.IParameterField
        Get
            ' This report has two parameters; unlike PRR29B_Report there is no BRANCH accessor at
            ' index 2.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
End Class


''' <summary>
''' Only sets the icon shown for this component in a designer toolbox.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR29_Report
    Inherits ComponentModel.Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true, and assignments are ignored, so the cache may hold and reuse this
            ' report.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false regardless of any assignment.
            Return false
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Takes the library's shared default rather than a timeout specific to this report.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Creates a new instance on each call; caching decides when calls happen and how long results
    ''' live.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As EldaNix.PRR29_Report
        report = New EldaNix.PRR29_Report
        ' Passes this component's Site on so the report sees the same container; an unsited
        ' component passes Nothing.
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing means no custom cache key is added by this class.
        Return Nothing
    End Function
End Class

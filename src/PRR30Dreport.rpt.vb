' Wraps the embedded Crystal Reports layout PRR30D_Report.rpt as a typed report object.
' PRR30D_Report gives its ReportClass base the resource names for loading that layout and maps six
' sections and four parameter fields to named properties by position. CachedPRR30D_Report lets
' Crystal's report caching work with the report through ICachedReport, giving a fixed policy and a
' new PRR30D_Report on each CreateReport call. Neither class stores any state of its own.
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
''' The layout this class exposes is fixed at build time by the embedded .rpt; the accessors below
''' assume its current order of sections and parameters.
''' </summary>
Public Class PRR30D_Report
    Inherits ReportClass

    Public Sub New()
        ' The base constructor does all construction work.
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' The setter discards assignments, so the bare file name of the embedded layout is
            ' always returned.
            Return "PRR30D_Report.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant true; ReportClass reads this flag when it loads the layout, and assignments
            ' are ignored.
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Must equal the EldaNix namespace plus ResourceName.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Cannot be changed at run time because the setter is empty.
            Return "EldaNix.PRR30D_Report.rpt"
        End Get
        Set
        End Set
    End Property

''' <summary>
''' Kept out of the Properties window and out of designer-written code, since it returns an object
''' owned by the loaded report definition.
''' </summary>
<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are read by zero-based position; this layout has no page or group header
            ' accessors, so the six accessors cover indexes 0 to 5.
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
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' TSection9 is at index 3 here but at index 5 in PRR29_Report, so the same property
            ' name points at different positions in different reports.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 is the last section this class expects.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are taken by position in DataDefinition.ParameterFields: YEAR 0, BPCODE
            ' 1, EPCODE 2, OPTION1 3.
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
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_OPTION1() As CrystalDecisions.Shared.IParameterField
        Get
            ' Fourth parameter, index 3; reordering parameters in the .rpt would make these names
            ' return the wrong fields.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
End Class


''' <summary>
''' Sets only the toolbox icon for this component in a designer.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR30D_Report
    Inherits ComponentModel.Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true, so caching may keep and reuse this report; assignments have no effect.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false, whatever is assigned.
            Return false
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the library's shared default timeout.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Returns a new report each time; the caching layer decides when to call and how long to keep
    ''' the result.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As EldaNix.PRR30D_Report
        report = New EldaNix.PRR30D_Report
        ' Shares this component's Site with the report, or Nothing if the component is not sited.
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing adds no custom part to the cache key.
        Return Nothing
    End Function
End Class

' Wraps the embedded Crystal Reports layout PRR37_Report.rpt as a typed report object.
' PRR37_Report gives ReportClass the resource names for that layout and maps six sections and six
' parameter fields to named properties by position. CachedPRR37_Report lets Crystal's report
' caching reach the report through ICachedReport, with a fixed policy and a new PRR37_Report on
' each CreateReport call. No state is kept by either class.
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
''' Section and parameter access here depends wholly on the order fixed in the embedded .rpt that
''' ReportClass loads.
''' </summary>
Public Class PRR37_Report
    Inherits ReportClass

    Public Sub New()
        ' Only the base constructor runs.
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Assignments are discarded by the setter, so this is always the bare file name of the
            ' embedded layout.
            Return "PRR37_Report.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true; ReportClass reads this when it loads the layout, and setting it has no
            ' effect.
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' ResourceName prefixed with EldaNix. Keep both in step.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Fixed at run time by the empty setter, and matching the namespace CachedPRR37_Report
            ' uses to create this class.
            Return "EldaNix.PRR37_Report.rpt"
        End Get
        Set
        End Set
    End Property

''' <summary>
''' Hidden from the Properties window and from designer serialization because it only returns an
''' object owned by the report definition.
''' </summary>
<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are taken by zero-based position; this layout is expected to have six,
            ' indexes 0 to 5, the same shape as PRR30D_Report.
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

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' TSection9 is index 3, the fourth section, directly after TSection7 because this
            ' layout has no group sections.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

<DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
 Browsable(false)>  _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 is the last section this class reads.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are read by position in DataDefinition.ParameterFields: YEAR 0, BPCODE 1,
            ' EPCODE 2, L_OPTION 3, MD_NAME 4, PAY_DATE 5.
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
    Public ReadOnly Property Parameter_L_OPTION() As CrystalDecisions.Shared.IParameterField
        Get
            ' L_OPTION is at index 3, the position PRR30D_Report uses for OPTION1; same position,
            ' different parameter name.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_MD_NAME() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PAY_DATE() As CrystalDecisions.Shared.IParameterField
        Get
            ' Sixth and last parameter, index 5; a layout with fewer parameters has nothing at
            ' this position.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
End Class


''' <summary>
''' Only chooses the designer toolbox icon.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR37_Report
    Inherits ComponentModel.Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true, so caching may keep and reuse this report; assignments are ignored.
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
            ' Uses the library's shared default timeout for this report.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Returns a new report on each call; how long it lives in the cache is up to the caching
    ''' layer.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As EldaNix.PRR37_Report
        report = New EldaNix.PRR37_Report
        ' Passes on this component's Site, or Nothing if the component is not sited.
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing means this class adds no custom part to the cache key.
        Return Nothing
    End Function
End Class

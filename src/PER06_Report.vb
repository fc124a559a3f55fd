''' <summary>
''' Wraps an embedded Crystal Reports layout in a typed ReportClass and pairs it with a component
''' that creates it for a caching report source. PER06_Report exposes six sections and five
''' parameter fields, each by a fixed index into the loaded layout rather than by name.
''' CachedPER06_Report reports fixed cache settings and, whenever a new instance is needed, builds a
''' PER06_Report that carries the component's Site. Both classes ignore every property assignment,
''' so their behaviour can change only through subclassing.
''' </summary>
Public Class PER06_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Relies entirely on the base constructor; the layout comes from ResourceName and
    ''' FullResourceName.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Fixed file name of the layout; assignments are dropped by the empty setter.
            Return "PER06_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True; the empty setter makes this flag read-only in practice.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

#Region "Report Clients Field Definitions"

    Public Overrides Property FullResourceName() As String

        Get
            ' Namespace-qualified form of ResourceName that identifies the embedded resource; the
            ' two strings must stay consistent with each other and with the project's resource.
            Return "EldaNix.PER06_Report.rpt"
        End Get

        Set(ByVal Value As String)
            ' Do nothing whatsoever
        End Set

    End Property

#End Region


#Region "Section Controls"


    ''' <summary>
    ''' Section accessors are ordered by index 0 to 5; inserting a section in the layout shifts
    ''' every later index, and each affected accessor must then be renumbered.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' TSection11 is the fifth section (index 4), not the eleventh; the number in the name
            ' has no bearing on the position.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


#End Region

#Region " Parameter Field Definitions "
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are read by position: BPCODE, EPCODE and YEAR take indices 0 to 2, as in
            ' PER05_Report.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' DAY at index 3 and MONTH at index 4 extend the same list, so this report needs five
    ''' parameter values, against three for PER05_Report.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DAY() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Last parameter; the layout must define at least five parameter fields for index 4 to
    ''' resolve.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MONTH() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' The toolbox icon is the "report.bmp" resource found next to the ExportOptions type.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPER06_Report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False, and the empty setter keeps it that way for every instance.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Lifetime of a cached entry comes from the library constant, not from a value held in
            ' this class.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new PER06_Report; reuse between requests comes only from the report
    ''' source's cache, governed by IsCacheable and the cache key.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PER06_Report
        ' Shares the component's Site with the report; when the component has no site, this copies
        ' Nothing.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Nothing means every cache lookup falls back to the default exact-match policy described
    ''' below.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As System.String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        '
        ' The key is used as an index into the Cache and must uniquely identify the client's
        ' instance of the report.
        ' If Nothing (or String.Empty) is returned (default), the ReportSource will use 
        ' the default caching exact match policy which is to perform a bitwise comparison
        ' on the current request with previous request strings from the client (URL or 
        ' Viewstate depending on the PageState persistence mechanism).
        '

        Return Nothing
    End Function

End Class

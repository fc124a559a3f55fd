''' <summary>
''' Wraps an embedded Crystal Reports layout in a typed ReportClass and adds a component that
''' creates it for a caching report source. PER60_Report exposes seven sections by index, with
''' PageHeaderSection2 at position 2. That insertion moves every later TSection accessor one place
''' further along than in the six-section reports. The layout takes a single parameter, YEAR.
''' CachedPER60_Report returns a fresh PER60_Report with the component's Site and fixed cache
''' settings that assignments leave unchanged.
''' </summary>
Public Class PER60_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' The layout is identified through the resource-name properties, not through constructor
    ''' arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Embedded layout file name; the setter drops any value given.
            Return "PER60_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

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
            ' Manifest name the resource is loaded under; it must agree with ResourceName and the
            ' embedded file.
            Return "EldaNix.PER60_Report.rpt"
        End Get

        Set(ByVal Value As String)
            ' Do nothing whatsoever
        End Set

    End Property

#End Region


#Region "Section Controls"


    ''' <summary>
    ''' Excluded from the property grid and from designer serialization, like every accessor below.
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
    Public ReadOnly Property PageHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' PageHeaderSection2 takes index 2, so TSection7 moves to 3 and TSection8 ends at 6,
            ' where the six-section reports use 2 and 5.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 6 is the seventh section; the layout must have at least seven sections.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


#End Region

#Region " Parameter Field Definitions "
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' The only parameter field, at index 0; any further parameter added to the .rpt needs
            ' its own accessor with the next index.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Uses the "report.bmp" resource next to ExportOptions as the toolbox icon.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPER60_Report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Caching stays on for every instance because the setter ignores writes.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always reports False; assignments have no effect.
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
            ' The cache lifetime comes from the library constant rather than from this class.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Builds a new PER60_Report for the report source whenever it needs an instance that is not
    ''' cached.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PER60_Report
        ' Copies this component's Site to the report, or Nothing when the component is not sited.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returning Nothing makes the report source rely on its default request comparison, described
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

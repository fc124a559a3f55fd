''' <summary>
''' Gives typed access to an embedded Crystal Reports layout and a component that lets a caching
''' report source build it. PER55_Report resolves six sections and three parameter fields by index.
''' Its parameter list differs from the earlier reports: YEAR comes first, followed by BRANCH and
''' MONTH. CachedPER55_Report returns a new PER55_Report from CreateReport, with the component's
''' Site copied across, and otherwise reports fixed cache settings that assignments cannot change.
''' </summary>
Public Class PER55_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Base construction only; the layout is located through the resource-name properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' File name of the layout resource; assignments are ignored.
            Return "PER55_Report.rpt"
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
            ' Fully qualified resource name; keep it in step with ResourceName and the embedded
            ' file.
            Return "EldaNix.PER55_Report.rpt"
        End Get

        Set(ByVal Value As String)
            ' Do nothing whatsoever
        End Set

    End Property

#End Region


#Region "Section Controls"


    ''' <summary>
    ''' Not shown in the property grid and not serialized by the designer; every accessor below
    ''' carries the same attributes.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 0 is the first section in the layout; this report uses the same six positions
            ' as PER05_Report.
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
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Highest index used is 5, so the layout must contain at least six sections.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


#End Region

#Region " Parameter Field Definitions "
    ''' <summary>
    ''' YEAR is at index 0 here but at index 2 in PER05_Report, PER06_Report and PER15_Report;
    ''' positional code copied from those reports would set the wrong field.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BRANCH() As CrystalDecisions.Shared.IParameterField
        Get
            ' BRANCH is index 1, against index 4 in PER15_Report.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MONTH() As CrystalDecisions.Shared.IParameterField
        Get
            ' Third and last parameter; the list has three entries, indices 0 to 2.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Toolbox icon comes from the "report.bmp" resource beside ExportOptions.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPER55_Report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Always cacheable; the empty setter keeps writes from disabling it.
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
    ''' Fixed at False for every instance of this component.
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
            ' Cache lifetime is the library default; a subclass can override this to change it.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new report is built on each call, so any state set on a previous instance is not carried
    ''' over unless the report source hands back its cached copy.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PER55_Report
        ' The report inherits this component's Site, which is Nothing when there is no container.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returning Nothing falls back to the default exact-match policy described below.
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

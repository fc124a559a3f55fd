''' <summary>
''' Binds a Crystal Reports layout stored as an embedded .rpt resource to a strongly typed
''' ReportClass, and adds a component that builds that report on request. PER05_Report gives fixed
''' resource names so the base class can find the layout. It then exposes six sections and three
''' parameter fields by their position in that layout. CachedPER05_Report implements ICachedReport:
''' a report source calls CreateReport for a fresh PER05_Report, and uses the fixed cache settings
''' and the Nothing cache key to decide when a stored instance can be reused.
''' </summary>
Public Class PER05_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' No file path is passed; the layout is identified only through the resource-name properties
    ''' below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Short name of the embedded layout; the setter discards assignments, so another .rpt cannot
    ''' be swapped in at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PER05_Report.rpt"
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

    ''' <summary>
    ''' Must match the embedded resource's manifest name, which is the namespace prefix plus the
    ''' ResourceName value; moving or renaming the .rpt breaks loading unless both strings change.
    ''' </summary>
    Public Overrides Property FullResourceName() As String

        Get
            Return "EldaNix.PER05_Report.rpt"
        End Get

        Set(ByVal Value As String)
            ' Do nothing whatsoever
        End Set

    End Property

#End Region


#Region "Section Controls"


    ''' <summary>
    ''' Hidden from the property grid and kept out of designer serialization; the same pair of
    ''' attributes recurs on every accessor below.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Lookup is by position, not by name: TSection10 is whatever section sits at index 0.
            ' Reordering sections in the .rpt silently changes what each accessor returns.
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
            ' Index 5 is the sixth and last position used, so these accessors assume the layout
            ' has at least six sections.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


#End Region

#Region " Parameter Field Definitions "
    ''' <summary>
    ''' Same positional rule for parameters: the property name is never checked against the field,
    ''' so Parameter_BPCODE is simply ParameterFields(0).
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
        Get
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
            ' Third and last parameter here; if the .rpt's parameter order changes, values set
            ' through these properties land on the wrong field.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

#End Region

End Class

<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPER05_Report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' True lets the report source keep the instance from CreateReport in its cache; writes are
    ''' ignored.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Cached instances live for the library's DEFAULT_TIMEOUT; because the setter ignores writes,
    ''' a different lifetime needs an override of this Overridable property.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PER05_Report
        ' Passes this component's Site to the new report, so a report built from a sited component
        ' shares its container context.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' To separate cache entries by user or parameter values, build the key from request instead of
    ''' returning Nothing.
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

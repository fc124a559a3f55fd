''' <summary>
''' Exposes an embedded Crystal Reports layout through a typed ReportClass and supplies a component
''' that lets a report source create and cache it. PER15_Report resolves six sections and six
''' parameter fields purely by their index in the layout. The parameter list matches PER05_Report
''' for its first three entries and then adds L_OPTION, BRANCH and MONTH. CachedPER15_Report builds
''' a new PER15_Report on each CreateReport call, and the report source decides reuse from the fixed
''' cache settings and the Nothing key.
''' </summary>
Public Class PER15_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' The layout is not passed in; the base class finds it through the resource-name overrides.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Layout file name used for the resource lookup; setting it has no effect.
            Return "PER15_Report.rpt"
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
            ' Full manifest name of the embedded layout; it has to match the actual resource or
            ' the report cannot be loaded.
            Return "EldaNix.PER15_Report.rpt"
        End Get

        Set(ByVal Value As String)
            ' Do nothing whatsoever
        End Set

    End Property

#End Region


#Region "Section Controls"


    ''' <summary>
    ''' Kept out of the property grid and out of designer-written code, so the section is always
    ''' read live from ReportDefinition.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Positions 0 to 5 map to TSection10, TSection2, TSection7, TSection9, TSection11 and
            ' TSection8, the same layout order used by PER05_Report and PER06_Report.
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
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


#End Region

#Region " Parameter Field Definitions "
    ''' <summary>
    ''' Parameter indices are positional and independent of the field's own name; changing the
    ''' .rpt's parameter order without renumbering here misroutes values.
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
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_L_OPTION() As CrystalDecisions.Shared.IParameterField
        Get
            ' L_OPTION is index 3, where PER06_Report has DAY, so code that sets parameters by
            ' number cannot be shared between the two reports.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BRANCH() As CrystalDecisions.Shared.IParameterField
        Get
            ' BRANCH is the fifth parameter field (index 4).
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MONTH() As CrystalDecisions.Shared.IParameterField
        Get
            ' MONTH sits at index 5 here but at index 4 in PER06_Report; setting it through this
            ' property rather than by index avoids that mismatch.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Lets the component appear in the toolbox with the "report.bmp" icon from the ExportOptions
''' assembly.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPER15_Report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Caching is always enabled for this report; the setter is a no-op.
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
    ''' Reports False to the report source on every read; assignments are ignored.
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
            ' Uses the library's default cache lifetime; override this Overridable property to
            ' pick another value.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Called by the report source when no usable cached instance exists; the result is a new
    ''' PER15_Report.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PER15_Report
        ' The report gets the same Site as this component, which is Nothing when the component was
        ' created in code.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' With Nothing returned, requests differing only in values outside the compared request
    ''' strings share one cached report.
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

' Wraps a Crystal Reports layout embedded in the assembly as PRR29B_Report.rpt so code can use it
' as a typed report object. PRR29B_Report fixes the resource names that its ReportClass base reads
' to find that layout. It exposes nine sections and three parameter fields as named properties,
' each reading the report definition by position. CachedPRR29B_Report is a component that
' Crystal's report caching calls through ICachedReport: it gives a fixed cache policy and builds a
' new PRR29B_Report each time CreateReport is called. The two classes share no state; the cached
' class only creates instances of the report class.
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
''' Carries no data of its own: layout, sections and parameters all come from the embedded .rpt that
''' ReportClass loads under the names returned below, so the strings must follow any rename of the
''' .rpt file.
''' </summary>
Public Class PRR29B_Report
    Inherits ReportClass

    Public Sub New()
        ' No extra setup runs; everything the report needs comes from the base class and the
        ' embedded resource.
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' The setter discards whatever is assigned, so this always returns the bare file name
            ' of the embedded layout.
            Return "PRR29B_Report.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true, and the setter ignores assignments; ReportClass reads this flag when it
            ' loads the embedded layout.
            Return true
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' ResourceName prefixed with the EldaNix namespace. Keep both strings in step.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' The setter is empty, so nothing at run time can point this report at another
            ' resource.
            Return "EldaNix.PRR29B_Report.rpt"
        End Get
        Set
        End Set
    End Property

''' <summary>
''' These two attributes keep the accessor out of the Properties window and out of designer-written
''' initialisation code, since it only hands back an object owned by the loaded report definition.
''' </summary>
<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are looked up by zero-based position, not by name, so index 0 is the first
            ' section in the layout; adding, removing or reordering sections in the .rpt moves
            ' this and every later index onto a different section than the property name suggests.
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
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 is the fifth section; the accessors here run from 0 to 8, so the layout is
            ' expected to hold nine sections.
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
            ' Highest section index used by this class; a layout with fewer than nine sections has
            ' no section at this position.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are also read by position in DataDefinition.ParameterFields: YEAR is 0,
            ' THA_ENG is 1 and BRANCH is 2, in the order the .rpt defines them.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_THA_ENG() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

<Browsable(false),  _
 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_BRANCH() As CrystalDecisions.Shared.IParameterField
        Get
            ' BRANCH is the third parameter, index 2; PRR29_Report reads the same first two
            ' positions but has no accessor at this one.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
End Class


''' <summary>
''' Only chooses the icon shown for this component in a designer toolbox.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR29B_Report
    Inherits ComponentModel.Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true, with an empty setter, so the caching layer is told it may keep and
            ' reuse instances of this report.
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false; as with the other policy properties, assignments are ignored.
            Return false
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the library's shared default timeout instead of a value chosen for this report.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report object on every call; the caching layer, not this method, decides when
    ''' to call it and how long the result is kept.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As EldaNix.PRR29B_Report
        report = New EldaNix.PRR29B_Report
        ' Hands the report this component's Site so it can reach the same container services; if
        ' the component is not sited, Site is Nothing and the report gets no site.
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing adds no custom key, so this class does not split requests into
        ' separate cache entries.
        Return Nothing
    End Function
End Class

' Implements the library's ICachedReport contract for PRR21B_Report. Three fixed settings tell a
' cache how it may hold the report, CreateReport builds a fresh instance bound to this component's
' site, and no custom cache key is offered.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Cacheable wrapper a viewer can use in place of PRR21B_Report. Every property is fixed, and every
''' setter ignores writes.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedPRR21B_Report
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new report object. Copying Site gives that report the same container
    ''' context as this component, which is Nothing while the component is not sited.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As PRR21B_Report = New PRR21B_Report()
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing whatever the request holds, so this class contributes nothing to the cache
    ''' key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class

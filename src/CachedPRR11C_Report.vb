' Exposes PRR11C_Report to the report engine's caching layer. Each cache-related property returns
' a constant and discards assignments. CreateReport is the only member that builds anything: it
' returns a new PRR11C_Report that carries this component's Site.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.ComponentModel
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPRR11C_Report
	Inherits Component
	Implements ICachedReport
	Public Sub New()
	End Sub

	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set
			' data is always cacheable, do nothing
		End Set
	End Property

	''' <summary>
	''' Returning False means cached instances are not told to share database logon details.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set
			' do nothing
		End Set
	End Property

	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
			' do nothing
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim rpt As PRR11C_Report = New PRR11C_Report()
		' Copying Site gives the new report this component's container and service lookup. If this
		' component has no site, the report also gets Nothing.
		rpt.Site = Site
		Return rpt
	End Function

	''' <summary>
	''' Returns Nothing for every request, so no request-specific cache key is supplied.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Return Nothing
	End Function
End Class

' Adapts the GNP_SP_Long report to the ICachedReport contract so a caching layer can build it and
' read its settings. CreateReport makes a new GNP_SP_Long on each call and passes on this
' component's Site. Each setting is fixed in its getter, and each setter drops its value.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing

Namespace GNP.Reports

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedGNP_SP_Long
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
		End Set
	End Property
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set(ByVal value As Boolean)
		End Set
	End Property
	Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set(ByVal value As TimeSpan)
		End Set
	End Property
	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim report As New GNP_SP_Long()
		' Copying Site gives the new report the same container, if this component has one; when it
		' is unsited, Nothing is copied.
		report.Site = Site
		CreateReport = report
	End Function
	''' <summary>
	''' Returns Nothing for every request, including a null one, because the parameter is never
	''' read.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		GetCustomizedCacheKey = key
	End Function
End Class
End Namespace

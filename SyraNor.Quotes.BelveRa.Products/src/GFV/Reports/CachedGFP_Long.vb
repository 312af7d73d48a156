' Acts as the cache-aware factory the report engine uses for the GFP_Long report. CreateReport
' builds a new report carrying this component's Site, and three fixed properties declare the
' result cacheable, without shared database logon details, and expiring after
' CachedReportConstants.DEFAULT_TIMEOUT.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Drawing

Namespace GFV.Reports
''' <summary>
''' ToolboxBitmap loads report.bmp from the assembly that defines ExportOptions, not from this
''' project.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedGFP_Long
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
    End Sub

    ''' <summary>
    ''' This setter and the setters of the next two properties discard the value, so each read
    ''' returns the fixed answer.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            'do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A new GFP_Long is built on every call, and sharing Site places it in this component's
        ' container.
        Dim rpt As GFP_Long
        rpt = New GFP_Long
        rpt.Site = Site
        CreateReport = rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function

End Class
End Namespace

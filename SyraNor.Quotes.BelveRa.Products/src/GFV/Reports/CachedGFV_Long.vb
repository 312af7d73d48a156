' Wraps the GFV_Long report for the Crystal Reports cache. CreateReport gives the caller a new
' GFV_Long that shares this component's Site. The ICachedReport properties return fixed values,
' and their setters discard anything assigned to them.
Imports System
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Namespace GFV.Reports
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedGFV_Long
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Caching stays enabled no matter what a caller assigns.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' False keeps logon info per report instead of sharing it across cached reports.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            'Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a separate GFV_Long, so no document instance is reused here. Copying Site
    ''' hands the component's container context on to the report.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As GFV_Long
        rpt = New GFV_Long
        rpt.Site = Me.Site
        CreateReport = rpt
    End Function


    ''' <summary>
    ''' The request is never read, so the key does not depend on anything in it.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        key = Nothing

        'Default key will be used (Recommended)
        GetCustomizedCacheKey = key
    End Function

End Class
End Namespace

Imports System.ComponentModel
Imports CrystalDecisions.ReportSource

Namespace GNR.Reports

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedGNR_SP_Long
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' The setters for IsCacheable, ShareDBLogonInfo and CacheTimeOut discard the value, so these
    ''' settings change only by overriding the getters.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            'do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New GNR_SP_Long
        ' Each call builds a new report. Passing this component's Site places the report in the
        ' same container as this wrapper.
        rpt.Site = Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' The default key, null, will be returned if you do not wish to use a customized key
        ' The key can be customized here by using the request object that is passed in.
        ' Examine this object's ReportSourceIdentifier property to retrieve the 
        ' ReportSourceIdentifier value from the CrystalReportSource control.
        ' Examine this object's Controls property to access all the parameter and other
        ' request values passed in from the ASP.NET page.
        Dim key As String
        ' The request argument is never read, so report parameters or other request values never
        ' vary the key.
        key = Nothing
        Return key
    End Function

End Class

End Namespace

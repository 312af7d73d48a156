Imports System.ComponentModel
Imports CrystalDecisions.ReportSource

Namespace GNR.Reports

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedGNR_SP_Short
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' The property setters ignore their value, so the cache settings change only by overriding
    ''' these getters.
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
        Dim rpt As New GNR_SP_Short
        ' A new report is built on every call. It receives this component's Site so it joins the
        ' same container as the wrapper.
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
        ' The request is never examined, so no parameter or request value takes part in the key.
        key = Nothing
        Return key
    End Function

End Class

End Namespace

Option Strict On
Option Explicit On

Imports log4net
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing

Imports SyraNor.Quotes.BelveRa.Common
Imports SyraNor.Quotes.QuariNia


Namespace BUS.Reports

<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedBUS_Long
    Inherits Component
    Implements ICachedReport
    Public Sub New()
        MyBase.New()
    End Sub

    'indicates if the report is cacheable
    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Fixed at True, and the setter discards any assigned value.
            Return True
        End Get
        Set
            'do nothing
        End Set
    End Property

    'indicates if the subreports should be "burst' and cached separately
    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, whatever a caller assigns.
            Return False
        End Get
        Set
            'do nothing
        End Set
    End Property

    'the number of minutes for report expiration
    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Both quote wrappers read this shared constant, so changing it changes the expiry for
            ' the long and the short quote together.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As ReportDocument
        ' Each call builds a fresh report instance, so the engine's cache, not this wrapper,
        ' decides when an existing document is reused.
        rptDoc = New BUS_Long()
        ' Passing on this component's Site puts the new report in the same container as the
        ' wrapper. Site is Nothing when the wrapper is not sited.
        rptDoc.Site = Site
        Return rptDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String

        'The default cache key is produced internally by ReportClientDocument
        'based on the data passed into ReportSourceBase.SetupRequestContext.
        'This is enough in most cases to uniquely identify a report instance. 
        'But in some cases, a custom key is needed to more specifically identify it,
        'usually to account for database or session info that should make it 
        'unique in a your Web application.
        '
        'Returning Nothing here (the default) indicates the default key should be used. 
        'Most applications should not need a custom key, and can just return Nothing.
        key = Nothing

        Return key
    End Function

End Class

End Namespace

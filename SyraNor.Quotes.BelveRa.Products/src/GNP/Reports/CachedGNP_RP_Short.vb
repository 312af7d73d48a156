' Wraps GNP_RP_Short for the Crystal Reports cache. The caching layer reads the fixed options here
' and calls CreateReport to get a new report document. It uses GetCustomizedCacheKey to decide the
' key. Every setter discards its value, so a subclass must override a property to change it.
Imports System.ComponentModel
Imports System.Drawing

Namespace GNP.Reports
<ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedGNP_RP_Short
  Inherits Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  Public Sub New()
    MyBase.New()
  End Sub

#Region " Cache Options "

  Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      Return True
    End Get

    Set(ByVal value As Boolean)
    End Set
  End Property

  Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      Return False
    End Get
    Set(ByVal value As Boolean)
    End Set
  End Property

  ''' <summary>
  ''' Always the library's default timeout; the empty setter means assigned timeouts never take
  ''' effect.
  ''' </summary>
  Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal value As TimeSpan)
    End Set
  End Property

#End Region

#Region " Report Creation Code "


  Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rpt As GNP_RP_Short = New GNP_RP_Short()
    ' Copying Site places the report in this component's container, if the component has one.
    rpt.Site = Site
    Return rpt
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String = Nothing
    ' The default behavior is to let ROM pick the key based on ROM information
    ' Return something here if you are using RequestContext and your own caching mechanism

    Return key
  End Function

#End Region

End Class
End Namespace

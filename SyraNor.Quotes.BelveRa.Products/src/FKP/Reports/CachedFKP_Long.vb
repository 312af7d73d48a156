' Wraps the FKP_Long report as a designer component that a Crystal Reports cache can use through
' ICachedReport. The three cache settings are fixed by their getters, and their setters discard
' any assigned value, so changes made in code or at design time have no effect. CreateReport
' builds a new FKP_Long on every call.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System.Drawing

Namespace FKP.Reports
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedFKP_Long
    Inherits Component
    Implements ICachedReport

    Public Sub New()

    End Sub

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The timeout comes from the shared constant, so changing
            ' CachedReportConstants.DEFAULT_TIMEOUT also changes it for this report.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As New FKP_Long

        ' Passing on the Site lets the new report reach the same container services as this
        ' component.
        report.Site = Me.Site

        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing supplies no request-specific key, and the request argument is never
        ' read.
        Dim key As String = Nothing

        Return key
    End Function
End Class
End Namespace

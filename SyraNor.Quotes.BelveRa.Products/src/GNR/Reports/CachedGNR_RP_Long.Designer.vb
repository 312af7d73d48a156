Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace GNR.Reports
    
    <System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
    Public Class CachedGNR_RP_Long
        Inherits System.ComponentModel.Component
        Implements CrystalDecisions.ReportSource.ICachedReport
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
            Get
                Return true
            End Get
            Set
            End Set
        End Property
        
        Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
            Get
                Return false
            End Get
            Set
            End Set
        End Property
        
        Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
            Get
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
            End Set
        End Property
        
        Public Overridable Overloads Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            Dim rpt As GNR_RP_Long = New GNR_RP_Long()
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Overloads Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            Dim key As String = nothing
            Return key
        End Function
    End Class
End Namespace

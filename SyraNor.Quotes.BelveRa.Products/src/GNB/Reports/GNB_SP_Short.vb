Namespace GNB.Reports

''' <summary>
''' Typed wrapper over the embedded GNB_SP_Short.rpt layout.
''' </summary>
Public Class GNB_SP_Short
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The layout's file name. The setter discards any value, so this always reads
    ''' GNB_SP_Short.rpt.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "GNB_SP_Short.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True, because assignments are ignored.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The manifest name the layout is embedded under. It omits the GNB.Reports namespace, so
    ''' renaming the .rpt means editing this text.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SyraNor.Quotes.BelveRa.GNB_SP_Short.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class

End Namespace

Namespace GNP.Reports

''' <summary>
''' Typed wrapper over the embedded GNP_RP_RiderPI.rpt layout.
''' </summary>
Public Class GNP_RP_RiderPI
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The layout's file name. Because the setter drops whatever is assigned, callers cannot point
    ''' this wrapper at another layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "GNP_RP_RiderPI.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This always reads True, since the setter is empty.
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
    ''' This must match the name the layout is embedded under exactly. The GNP.Reports namespace
    ''' does not appear in it.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SyraNor.Quotes.BelveRa.GNP_RP_RiderPI.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class

End Namespace

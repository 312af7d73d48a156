Namespace Global.SyraNor.Quotes.BelveRa

''' <summary>
''' Typed wrapper over the embedded PIB_SP.rpt layout.
''' </summary>
Public Class PIB_SP
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The layout's file name. The empty setter keeps it fixed as PIB_SP.rpt.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PIB_SP.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This always returns True, whatever is assigned.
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
    ''' The manifest name of the embedded layout. Here the class's own namespace,
    ''' SyraNor.Quotes.BelveRa, is the same prefix the other wrappers use.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SyraNor.Quotes.BelveRa.PIB_SP.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class

End Namespace

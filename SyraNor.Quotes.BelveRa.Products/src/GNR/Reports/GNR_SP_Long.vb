Namespace GNR.Reports

''' <summary>
''' Typed wrapper over the embedded GNR_SP_Long.rpt layout.
''' </summary>
Public Class GNR_SP_Long
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The layout's file name. Any assignment is ignored, so the value cannot change at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "GNR_SP_Long.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Assigning this has no effect, so it stays True.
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
    ''' This is the embedded layout's manifest name. It contains only the file name, not the
    ''' GNR.Reports namespace, so moving or renaming the .rpt needs a matching change here.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SyraNor.Quotes.BelveRa.GNR_SP_Long.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class

End Namespace

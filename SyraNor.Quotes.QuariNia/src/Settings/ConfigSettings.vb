' Settings: a rates database file string, a recalculation flag that defaults to False, and a
' business-rules flag that defaults to True.
Namespace Settings

    Public Class ConfigSettings
        
        Public Property RatesDatabaseFile() As String
        
        Public Property IsRecalculating() As Boolean = False
        
        Public Property ApplyBusinessRules() As Boolean = True
        
    End Class

End Namespace

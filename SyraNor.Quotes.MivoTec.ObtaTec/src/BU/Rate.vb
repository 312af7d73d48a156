Namespace BU

''' <summary>
''' Plain public fields with no checks; Rate is Decimal, not Double.
''' </summary>
Public Class Rate
    Public Age As Integer
    Public Rate As Decimal

End Class

End Namespace

Namespace BU

''' <summary>
''' Plain public fields with no checks; f is Decimal, not Double.
''' </summary>
Public Class Rate
    Public Age As Integer
    Public f As Decimal

End Class

End Namespace

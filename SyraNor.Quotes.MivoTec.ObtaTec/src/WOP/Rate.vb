' One age and its rate, as public fields with no behaviour.
Namespace WOP

Public Class Rate
    Public Age As Integer
    Public Rate As Decimal
End Class
End Namespace

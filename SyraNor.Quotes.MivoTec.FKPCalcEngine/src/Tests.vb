''' <summary>
''' Public class with only an empty constructor and no state or behaviour.
''' </summary>
Public Class Tests

    Public Sub New()
    End Sub
End Class

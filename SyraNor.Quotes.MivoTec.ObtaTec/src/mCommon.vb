''' <summary>
''' Returns the larger or smaller of two values; on a tie b is returned, and the integer versions
''' give their result as Double, so MaxInteger(3, 5) is 5.0.
''' </summary>
Module mCommon
    Public Function MaxInteger(ByRef a As Integer, ByRef b As Integer) As Double
        If a > b Then
            MaxInteger = a
        Else
            MaxInteger = b
        End If
    End Function

    Public Function MinDouble(ByRef a As Double, ByRef b As Double) As Double
        If a < b Then
            MinDouble = a
        Else
            MinDouble = b
        End If
    End Function

    Public Function MinInteger(ByRef a As Integer, ByRef b As Integer) As Double
        If a < b Then
            MinInteger = a
        Else
            MinInteger = b
        End If
    End Function


End Module

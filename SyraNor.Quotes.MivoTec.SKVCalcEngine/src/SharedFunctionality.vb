''' <summary>
''' Max and min helpers for Integer and Double; on a tie each returns the second argument.
''' MinInteger returns the first value only when it is both smaller and above zero. So MinInteger(0,
''' 7) gives 7, and MinInteger(-3, 2) gives 2. Arguments are never modified.
''' </summary>
Module SharedFunctionality
 
Function MaxInteger(ByRef max1 As Integer, ByRef max2 As Integer) As Integer
    Dim MaxInt As Integer
    If max1 > max2 Then
        MaxInt = max1
    Else
        MaxInt = max2
    End If
    MaxInteger = MaxInt

End Function

Function MaxDouble(ByRef max3 As Double, ByRef max4 As Double) As Double
    Dim Maxdub As Double
    If max3 > max4 Then
        Maxdub = max3
    Else
        Maxdub = max4
    End If
    MaxDouble = Maxdub

End Function

Function MinInteger(ByRef min1 As Integer, ByRef min2 As Integer) As Integer
    Dim MinInt As Integer
    If min1 < min2 And min1 > 0 Then
        MinInt = min1
    Else
        MinInt = min2
    End If
    MinInteger = MinInt

End Function

Function MinDouble(ByRef min3 As Double, ByRef min4 As Double) As Double
    Dim Mindub As Double
    If min3 < min4 Then
        Mindub = min3
    Else
        Mindub = min4
    End If
    MinDouble = Mindub

End Function
 
End Module

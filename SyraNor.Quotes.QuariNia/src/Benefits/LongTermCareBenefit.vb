Namespace Benefits

    ''' <summary>
    ''' Long-term care cover of GFV/GFP; SumAssured is the monthly benefit.
    ''' </summary>
    Public Class LongTermCareBenefit

        Public Property HasBenefit As Boolean
        Public Property SumAssured As Decimal
        Public Property PercentAdd As Integer
        Public Property PerMilleAdd As Integer
        Public Property PerMilleDur As Integer

    End Class

End Namespace

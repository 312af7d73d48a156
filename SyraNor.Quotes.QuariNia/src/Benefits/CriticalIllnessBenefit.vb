Namespace Benefits

    ''' <summary>
    ''' Critical illness cover of GFV/GFP and GNP. AllowToOverWrite fixes the sum assured to
    ''' OverWriteToValue instead of the calculated one (GNP).
    ''' </summary>
    Public Class CriticalIllnessBenefit

        Public Property HasBenefit As Boolean
        Public Property SumAssured As Double
        Public Property PercentAdd As Integer
        Public Property PerMilleAdd As Integer
        Public Property PerMilleDur As Integer
        Public Property AllowToOverWrite As Boolean
        Public Property OverWriteToValue As Double

        ''' <summary>
        ''' True as soon as any one of the three rating fields is above zero; a zero or negative
        ''' value counts as no rating.
        ''' </summary>
        Public ReadOnly Property HasRatings As Boolean
            Get
                Return PercentAdd > 0 OrElse PerMilleAdd > 0 OrElse PerMilleDur > 0
            End Get
        End Property

        Public Function IsEqual(ByVal other As CriticalIllnessBenefit) As Boolean
            ' Every property is compared, OverWriteToValue included even while AllowToOverWrite is
            ' False, and SumAssured must match exactly as a Double. AndAlso stops at the first
            ' difference, and passing Nothing throws NullReferenceException.
            Return HasBenefit = other.HasBenefit AndAlso SumAssured = other.SumAssured AndAlso
                PercentAdd = other.PercentAdd AndAlso PerMilleAdd = other.PerMilleAdd AndAlso
                PerMilleDur = other.PerMilleDur AndAlso AllowToOverWrite = other.AllowToOverWrite AndAlso
                OverWriteToValue = other.OverWriteToValue
        End Function

    End Class

End Namespace

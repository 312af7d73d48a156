Namespace Benefits

    ''' <summary>
    ''' Disability benefit of GNP, paid for Term years.
    ''' </summary>
    Public Class DisablilityBenefitSettings

        Public Property HasBenefit As Boolean
        ''' <summary>
        ''' Decimal, so IsEqual compares the sum assured exactly, with no floating-point rounding.
        ''' </summary>
        Public Property SumAssured As Decimal
        Public Property Term As Integer
        Public Property PercentAdd As Integer
        Public Property PerMilleAdd As Integer
        Public Property PerMilleDur As Integer

        ''' <summary>
        ''' Any one of the three rating fields above zero makes this True; Term and SumAssured play
        ''' no part.
        ''' </summary>
        Public ReadOnly Property HasRatings As Boolean
            Get
                Return PercentAdd > 0 OrElse PerMilleAdd > 0 OrElse PerMilleDur > 0
            End Get
        End Property

        Public Function IsEqual(ByVal other As DisablilityBenefitSettings) As Boolean
            ' Term takes part, so settings that differ only in terms of 10 and 15 are unequal;
            ' other must not be Nothing.
            Return HasBenefit = other.HasBenefit AndAlso SumAssured = other.SumAssured AndAlso
                Term = other.Term AndAlso PercentAdd = other.PercentAdd AndAlso
                PerMilleAdd = other.PerMilleAdd AndAlso PerMilleDur = other.PerMilleDur
        End Function

    End Class

End Namespace

' Carries what a calculated SKV quote produces: sums assured per life and benefit, premium
' amounts, the plan term in years and four Boolean check flags. IsEqual compares every one of
' these properties against another output, so any change in a result can be detected.
Namespace Products.SKV
Public Class SKV_Output

    Public Property Cobe As String
    Public Property Life1SumAssuredCDB As Decimal
    Public Property Life2SumAssuredCDB As Decimal
    Public Property Life1SumAssuredLifeCover As Decimal
    Public Property Life1SumAssuredSeriousIllness As Decimal
    Public Property Life2SumAssuredLifeCover As Decimal
    Public Property Life2SumAssuredSeriousIllness As Decimal
    Public Property CalculatedPremium As Decimal
    Public Property MinTermCheck As Boolean
    Public Property MinPremiumWholeOfLifeCheck As Boolean
    Public Property IncTermCheck As Boolean
    Public Property WOLBothCheck As Boolean
    Public Property PlanTermInYears As Integer
    Public Property Premium As Decimal
    Public Property Life1SumAssuredLLDB As Decimal
    Public Property Life2SumAssuredLLDB As Decimal
    Public Property LoadedPremium As Decimal

    ''' <summary>
    ''' All 17 properties are compared with short-circuit OrElse, and quoteOutput must not be
    ''' Nothing. Decimals compare by value, so 10.0 and 10.00 match. VB string comparison treats a
    ''' Nothing Cobe as equal to an empty one.
    ''' </summary>
    Public Function IsEqual(ByVal quoteOutput As SKV_Output) As Boolean

        IsEqual = False
        Dim isEqual_ As Integer = Nothing

        If Me.Cobe <> quoteOutput.Cobe OrElse _
           Me.Life1SumAssuredCDB <> quoteOutput.Life1SumAssuredCDB OrElse _
           Me.Life2SumAssuredCDB <> quoteOutput.Life2SumAssuredCDB OrElse _
           Me.Life1SumAssuredLifeCover <> quoteOutput.Life1SumAssuredLifeCover OrElse _
           Me.Life1SumAssuredSeriousIllness <> quoteOutput.Life1SumAssuredSeriousIllness OrElse _
           Me.Life2SumAssuredLifeCover <> quoteOutput.Life2SumAssuredLifeCover OrElse _
           Me.Life2SumAssuredSeriousIllness <> quoteOutput.Life2SumAssuredSeriousIllness OrElse _
           Me.CalculatedPremium <> quoteOutput.CalculatedPremium OrElse _
           Me.MinTermCheck <> quoteOutput.MinTermCheck OrElse _
           Me.MinPremiumWholeOfLifeCheck <> quoteOutput.MinPremiumWholeOfLifeCheck OrElse _
           Me.IncTermCheck <> quoteOutput.IncTermCheck OrElse _
           Me.WOLBothCheck <> quoteOutput.WOLBothCheck OrElse _
           Me.PlanTermInYears <> quoteOutput.PlanTermInYears OrElse _
           Me.Premium <> quoteOutput.Premium OrElse _
           Me.Life1SumAssuredLLDB <> quoteOutput.Life1SumAssuredLLDB OrElse _
           Me.Life2SumAssuredLLDB <> quoteOutput.Life2SumAssuredLLDB OrElse _
           Me.LoadedPremium <> quoteOutput.LoadedPremium Then
            isEqual_ = False
        Else
            isEqual_ = True
        End If

        Return isEqual_

    End Function


End Class


End Namespace

Imports SyraNor.Quotes.QuariNia.Products.SKV

Public Class SkvQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' Life cover only (option 1) of 100000 for 20 years on one non-smoking life of 40, paid
    ''' monthly, full commission.
    ''' </summary>
    Friend Shared Function NewInput() As SKV_Input
        Dim input As New SKV_Input
        input.LifeAssured1 = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured1
        input.Life1CoverOption = 1
        input.Life1SumAssuredLifeCover = 100000
        input.PolicyTerm = 20
        input.PremiumFrequency = 0
        Return input
    End Function

    <Fact>
    Public Sub LifeCoverQuoteGetsTheEnginesPremium()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        ' The premium whose monthly projection at 6% leaves the target fund after 20 years.
        Assert.Equal(100000D, quote.Output.Life1SumAssuredLifeCover)
        Assert.Equal(75.91D, quote.Output.CalculatedPremium)
        Assert.Equal(20, quote.Output.PlanTermInYears)
        Assert.Equal("TKLF/SLCM", quote.Output.Cobe)
    End Sub
End Class

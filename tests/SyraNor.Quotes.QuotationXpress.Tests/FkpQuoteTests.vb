Imports SyraNor.Quotes.QuariNia.Products.FKP

Public Class FkpQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A single premium of 10000 for a 40-year-old to age 65, all in the APM fund, projected at the
    ''' third rate (6%) of growth group 0 (0, 3, 6 and 9%).
    ''' </summary>
    Friend Shared Function NewInput() As FKP_Input
        Dim input As New FKP_Input
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.SinglePremium = 10000
        input.DurationCode = 0
        input.RetirementAgeOrTerm = 65
        input.FundSelection = FundSelection.ApmDirect
        input.APMFundPercentage = 100
        input.FundGrowthRateText = "6%"
        input.FundGrowthRate = 2
        Return input
    End Function

    <Fact>
    Public Sub SinglePremiumQuoteGetsTheEnginesProjection()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(10000D, quote.Output.SinglePremium)
        ' 95% allocated at full commission, less the 1.55% APM charge: 10000 * 0.95 * 0.9845.
        Assert.Equal(9352.75D, Math.Round(quote.Output.FundValues(0, 1), 2))
        Assert.Equal(Math.Round(quote.Output.FundValues(2, 25), 0, MidpointRounding.AwayFromZero), quote.Output.MaturityValue)
        Assert.True(quote.Output.FundValues(3, 25) > quote.Output.FundValues(2, 25))
        Assert.Equal("B6AO", quote.Output.Cobe)
    End Sub
End Class

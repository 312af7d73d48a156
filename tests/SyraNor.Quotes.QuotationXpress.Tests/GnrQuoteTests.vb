Imports SyraNor.Quotes.QuariNia.Products.GNR

Public Class GnrQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A single premium of 10000 from a 40-year-old to retirement at 65, half in the FENTATIA fund
    ''' and half in APM, projected at 6% of growth group 0 (0, 3, 6 and 9%), with no indexation.
    ''' </summary>
    Friend Shared Function NewInput() As GNR_Input
        Dim input As New GNR_Input
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.PremiumType = PremiumType.Single_Prem
        input.CalculationBasis = CalculationBasis.SinglePremium
        input.SinglePremium = 10000
        input.DurationCode = 0
        input.RetirementAgeOrTerm = 65
        input.FundSelection = FundSelection.FENTATIA_APM
        input.FENTATIAFundPercentage = 50
        input.APMFundPercentage = 50
        input.FundGrowthRateText = "6%"
        input.FundGrowthRate = 2
        input.IndexationRate = "0%"
        Return input
    End Function

    <Fact>
    Public Sub SinglePremiumQuoteGetsTheEnginesProjection()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(10000D, quote.Output.SinglePremium)
        ' At 0% gross both halves of the 9500 allocated lose the 1.555% charge in a year; the
        ' FENTATIA half also pays 0.6% / 12 a month.
        Assert.Equal(Math.Round(4750 * 0.98445 * (1 + Math.Pow(0.9995, 12)), 2), Math.Round(CDbl(quote.Output.FundValues(0, 1)), 2))
        Assert.Equal(Int(quote.Output.FundValues(2, 25)), quote.Output.MaturityValue)
        Assert.Equal("NSA0", quote.Output.Cobe)
    End Sub
End Class

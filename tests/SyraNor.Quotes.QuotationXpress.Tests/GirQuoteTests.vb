Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GIR

Public Class GirQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A single premium of 100000 from a 65-year-old, paid out monthly after five years from the
    ''' first fund (1% management fee, 1% unit charge), growth group 0.
    ''' </summary>
    Friend Shared Function NewInput(commission As CommissionOptions) As GIR_Input
        Dim input As New GIR_Input
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 65)
        input.PolicyOwner = input.LifeAssured
        input.Sofort = eMaturityDateOption.Custom
        input.QuoteRetirementDate = input.PolicyStartDate.Value.AddYears(5)
        input.Frequency = ePaymentFrequency.Monthly
        input.CalculationBasis = 0
        input.CalculationBasisAmount = 100000
        input.BrokerCommissionCode = commission
        input.IsTrailer = False
        Return input
    End Function

    <Fact>
    Public Sub SinglePremiumQuoteGetsTheEnginesIncome()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(CommissionOptions.KP), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(100000D, quote.Output.SinglePremium)
        Assert.Equal(404.17D, quote.Output.InitialPayment)
        Assert.Equal("VAK6", quote.Output.Cobe)
    End Sub

    <Theory>
    <InlineData(CommissionOptions.VP, 0.955, "VAA6")>
    <InlineData(CommissionOptions.NP, 0.96, "VAB6")>
    <InlineData(CommissionOptions.DP, 0.965, "VAC6")>
    <InlineData(CommissionOptions.HP, 0.9665, "VAD6")>
    <InlineData(CommissionOptions.SAB, 0.9685, "VAE6")>
    Public Sub ScreenCommissionPricesAtItsInitialCommissionLevel(commission As CommissionOptions, invested As Double, cobe As String)
        ' The invested share of the premium rolls up 5% a year for five years, and the first
        ' monthly income at 70 is 4% of that a year: 100000 * invested * 1.25 * 0.04 / 12.
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(commission), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(Math.Round(CDec(100000 * invested * 1.25 * 0.04 / 12), 2), quote.Output.InitialPayment)
        Assert.Equal(cobe, quote.Output.Cobe)
    End Sub
End Class

Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GNB

Public Class GnbQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A Direktversicherung: a single premium of 10000 for a 40-year-old to retirement at 65,
    ''' projected at 6% of growth group 0 (0, 3, 6 and 9%), with no indexation.
    ''' </summary>
    Friend Shared Function NewInput() As GNB_Input
        Dim input As New GNB_Input(Calculator_Types.GNB_DV)
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.PremiumType = PremiumType.Single_Prem
        input.CalculationBasis = CalculationBasis.SinglePremium
        input.SinglePremium = 10000
        input.DurationCode = 0
        input.RetirementAgeOrTerm = 65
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
        ' 9025 is invested; at 0% gross it loses the 1.5% fee and 0.6% / 12 a month in a year.
        Assert.Equal(9025D, quote.Output.FundValues(0, 0))
        Assert.Equal(Math.Round(9025 * 0.985 * Math.Pow(0.9995, 12), 2), Math.Round(CDbl(quote.Output.FundValues(0, 1)), 2))
        Assert.Equal(Math.Round(quote.Output.FundValues(2, 25), 2, MidpointRounding.AwayFromZero), quote.Output.MaturityValue)
        Assert.Equal("B3SA0", quote.Output.Cobe)
    End Sub

    ''' <summary>
    ''' A monthly regular premium led by a maturity value of 50000, as the screen sets a target for
    ''' a regular premium: the engine solves the regular premium, not a single premium.
    ''' </summary>
    <Fact>
    Public Sub RegularPremiumIsSolvedForATargetMaturityValue()
        Dim input = NewInput()
        input.PremiumType = PremiumType.Regular_Prem
        input.CalculationBasis = CalculationBasis.Target_MaturityVal_MG
        input.CalculationBasisAmount = 50000
        input.SinglePremium = 0
        input.PremiumFrequency = PremiumFrequency.Monthly

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(0D, quote.Output.SinglePremium)
        Assert.True(quote.Output.RegularPremium > 0)
    End Sub

    <Fact>
    Public Sub TenPercentWaiverIndexationInOccupationClassTenIsRefused()
        Dim input = NewInput()
        input.WOPBenefit.IndexationRate = WOPIndexation.TenPercent
        input.LifeAssured.OccupationDetails.OccupationClass = 10

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        Assert.False(quote.InputValidationResult.IsValid)
        Assert.Equal(111, quote.InputValidationResult.Messages.Last().Code)
        Assert.Null(quote.Output)
    End Sub
End Class

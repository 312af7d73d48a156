Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GNP

Public Class GnpQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A single premium of 10000 from a 40-year-old to age 65, all in the APM fund, without
    ''' commission or indexation, projected at 4% of growth group 2 (net 0, 2, 4 and 5%).
    ''' </summary>
    Friend Shared Function NewInput() As GNP_Input
        Dim input As New GNP_Input
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.PremiumType = PremiumType.Single_Prem
        input.CalculationBasis = CalculationBasis.Single
        input.SinglePremium = 10000
        input.DurationCode = 0
        input.RetirementAgeOrTerm = 65
        input.FundSelection = FundSelection.Anageb_Partizipation
        input.APMFundPercentage = 100
        input.FundGrowthGroup = 2
        input.FundGrowthRateText = "4%"
        input.FundGrowthRate = 2
        input.IndexationRate = "0%"
        input.BrokerCommissionCode = CommissionOptions.KP
        Return input
    End Function

    <Fact>
    Public Sub SinglePremiumQuoteGetsTheEnginesProjection()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(10000D, quote.Output.SinglePremium)
        ' 9702 is invested after the allocation charge and the bid-offer spread; the policy fee of
        ' 3.50 a month comes off it: 9660 after a year at 0%.
        Assert.Equal(9660D, Math.Round(quote.Output.FundValues(0, 1), 6))
        Assert.Equal(Math.Round(quote.Output.FundValues(2, 25), 2, MidpointRounding.AwayFromZero), quote.Output.MaturityValue)
        Assert.Equal(10000D, quote.Output.SumOfPremiums)
        Assert.Equal("PSI0", quote.Output.Cobe)
    End Sub

    ''' <summary>
    ''' A monthly regular premium led by a maturity value of 50000: the engine solves the premium
    ''' that reaches it, paid in each of the 297 months to 65 (from 40 and 3 months).
    ''' </summary>
    <Fact>
    Public Sub RegularPremiumIsSolvedForATargetMaturityValue()
        Dim input = NewInput()
        input.PremiumType = PremiumType.Regular_Prem
        input.CalculationBasis = CalculationBasis.KnownWholePremium
        input.CalculationBasisAmount = 50000
        input.SinglePremium = 0
        input.PremiumFrequency = PremiumFrequency.Monthly

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(0D, quote.Output.SinglePremium)
        Assert.True(quote.Output.RegularPremium > 0)
        Assert.InRange(quote.Output.MaturityValue, 50000D, 50100D)
        Assert.Equal(quote.Output.RegularPremium * 297, quote.Output.SumOfPremiums)
    End Sub

    ''' <summary>
    ''' The maturity value, 25775.09, is priced as a GIR single premium, without commission, for
    ''' the life assured at the age of 65 on the start date: 97% of it is invested and pays,
    ''' at the GIR input's first (monthly) frequency, a twelfth of a yearly income of about 4%.
    ''' </summary>
    <Fact>
    Public Sub AnnuityIsPricedFromTheMaturityValue()
        Dim input = NewInput()
        input.IsGIRAnnuityRequired = True

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.True(quote.Output.isValidGIRAnnuity)
        Assert.Equal(25775.09D, quote.Output.MaturityValue)
        Assert.Equal(83.13D, quote.Output.projectedAnnuity_GIR)
    End Sub
End Class

Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.BUS

Public Class BusQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A monthly benefit of 1000 for a 40-year-old office worker, claims to 65 after three months,
    ''' full commission (VP).
    ''' </summary>
    Friend Shared Function NewInput() As BUS_Input
        Dim input As New BUS_Input
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.ClaimEndAge = 65
        input.DeferredPeriod = DeferredPeriod.ThreeMonths
        input.CalculationBasis = CalculationBasis.Benefit
        input.CalculationBasisAmount = 1000
        input.PremiumFrequency = Frequency.Monthly
        Return input
    End Function

    <Fact>
    Public Sub BenefitQuoteGetsTheEnginesPremium()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        ' BUS_Comm100, age 41, column 65_DP3_LEV_NSM: 0.003185 per unit of yearly benefit a month,
        ' 12000 * 0.003185 * 12 + 30 fee = 488.64 a year, 40.72 a month.
        Assert.Equal(1000D, quote.Output.MonthlyBenefit)
        Assert.Equal(40.72D, Math.Round(quote.Output.Premium, 2))
        Assert.Equal("FJCF\F2AM", quote.Output.Cobe)
    End Sub

    <Fact>
    Public Sub InputRefusedByTheRulesIsNotCalculated()
        Dim input = NewInput()
        input.LifeAssured.DateOfBirth = input.PolicyStartDate.Value.AddDays(1)

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        Assert.False(quote.InputValidationResult.IsValid)
        Assert.Contains(1902, quote.InputValidationResult.Messages.Select(Function(m) m.Code))
        Assert.Null(quote.Output)
        Assert.Null(quote.OutputValidationResult)
    End Sub
End Class

Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GFV

Public Class GfvQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' A monthly benefit of 1000 to 65 for a 40-year-old in occupation group A, after six months,
    ''' paid monthly, full commission.
    ''' </summary>
    Friend Shared Function NewInput() As GFV_Input
        Dim input As New GFV_Input(Calculator_Types.GFV)
        input.LifeAssured = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured
        input.RetirementAge = 65
        input.DeferredPeriodCode = 1
        input.PremiumFrequency = 0
        input.CalculationBasis = 0
        input.CalculationBasisAmount = 1000
        Return input
    End Function

    <Fact>
    Public Sub MonthlyBenefitQuoteGetsTheEnginesPremium()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        ' GFV_NonSmoker_GroupA, age 41, CA65_DP6_LEV_100: 12000 * 0.00225 + 4 fee = 31.00 a month.
        Assert.Equal(1000D, quote.Output.MonthlyBenefit)
        Assert.Equal(31D, quote.Output.NetFreqPremium)
        Assert.Equal("EZ1F/EYAP", quote.Output.Cobe)
    End Sub
End Class

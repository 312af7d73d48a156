Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.RLS

Public Class RlsQuoteTests
    Inherits QuoteTest

    ''' <summary>
    ''' RLS Optimal: a cover of 100000 for 20 years on one non-smoking life of 40, full commission,
    ''' no indexation.
    ''' </summary>
    Friend Shared Function NewInput() As RLS_Input
        Dim input As New RLS_Input(Calculator_Types.RLS_Optimal)
        input.LifeAssured1 = NewClient(input.PolicyStartDate.Value, 40)
        input.PolicyOwner = input.LifeAssured1
        input.CalculationBasis = RLSCalculationBasis.Benefit
        input.Life1LifeCover = 100000
        input.IndexationRate = "0%"
        Return input
    End Function

    <Fact>
    Public Sub CoverQuoteGetsTheEnginesPremium()
        Dim quote = QuotationXpress.Calculator.Calculate(NewInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        ' RLO_Comm100, age 41, term 20, NMC_NSMK: 100000 * 0.000076 + 1 fee = 8.60 a month.
        Assert.Equal(100000D, quote.Output.Life1SumAssured)
        Assert.Equal(8.6D, quote.Output.RegularPremium)
        Assert.Equal("XLAF/XLHM", quote.Output.Cobe)
    End Sub

    ''' <summary>
    ''' 500 a month buys (500 - 1) / 0.000076 = 6.6 million of cover, above the 5 million limit.
    ''' </summary>
    Private Shared Function NewPremiumInput() As RLS_Input
        Dim input = NewInput()
        input.CalculationBasis = RLSCalculationBasis.Premium
        input.CalculationBasisAmount = 500
        Return input
    End Function

    <Fact>
    Public Sub CoverAboveTheMaximumIsRefusedAfterTheCalculation()
        Dim settings = QuoteFixture.Settings()
        settings.IsRecalculating = False

        Dim quote = QuotationXpress.Calculator.Calculate(NewPremiumInput(), settings)

        Assert.True(quote.InputValidationResult.IsValid, Describe(quote.InputValidationResult))
        Assert.True(quote.Output.Life1SumAssured > 6500000D)
        Assert.False(quote.OutputValidationResult.IsValid)
        Assert.Equal({1820, 1821}, quote.OutputValidationResult.Messages.Select(Function(m) m.Code).ToArray())
    End Sub

    <Fact>
    Public Sub CoverAboveTheMaximumIsRecalculatedAtTheMaximum()
        ' The quote is done again on the cover basis at 5 million, and keeps the reason.
        Dim quote = QuotationXpress.Calculator.Calculate(NewPremiumInput(), Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(RLSCalculationBasis.Benefit, quote.Input.CalculationBasis)
        Assert.Equal(5000000D, quote.Output.Life1SumAssured)
        Assert.Equal(381D, quote.Output.RegularPremium)
        Assert.Equal({1821}, quote.OutputValidationResult.Messages.Select(Function(m) m.Code).ToArray())
    End Sub

    <Fact>
    Public Sub PremiumBelowTheMinimumIsRecalculatedFromTheMinimumPremium()
        ' 50000 of cover costs 50000 * 0.000076 + 1 = 4.80 a month, below the 7.50 minimum: the
        ' cover that 7.50 buys, (7.50 - 1) / 0.000076 = 85526.3 rounded up, is quoted instead.
        Dim input = NewInput()
        input.Life1LifeCover = 50000

        Dim quote = QuotationXpress.Calculator.Calculate(input, Settings())

        AssertValid(quote.InputValidationResult, quote.OutputValidationResult)
        Assert.Equal(RLSCalculationBasis.Benefit, quote.Input.CalculationBasis)
        Assert.Equal(7.5D, quote.Output.RegularPremium)
        Assert.Equal(85527D, quote.Input.Life1LifeCover)
        Assert.Equal(85527D, quote.Output.Life1SumAssured)
    End Sub
End Class

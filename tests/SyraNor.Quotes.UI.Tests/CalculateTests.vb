Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuariNia.Products

''' <summary>
''' Each product's screen opens on its controller (as the product menu opens it), takes an input,
''' and on Calculate shows what the engine computes for that input.
''' </summary>
Public Class CalculateTests

    ''' <summary>
    ''' Every test recomputes its quote with these settings, independently of the screen. Business
    ''' rules are applied, recalculation is on, and the rates database is the file named by the
    ''' RatesDatabaseFile app setting. A screen that shows a different amount from this computation
    ''' fails its test.
    ''' </summary>
    Private Shared ReadOnly Settings As New ConfigSettings With {.ApplyBusinessRules = True, .IsRecalculating = True,
        .RatesDatabaseFile = Configuration.ConfigurationManager.AppSettings("RatesDatabaseFile")}

    ''' <summary>
    ''' The "01" in the format string is literal text, not a day specifier. The value therefore
    ''' always names the first day of the month after today, which keeps each policy start date in
    ''' the future. Being Shared ReadOnly, it is computed once per test run.
    ''' </summary>
    Friend Shared ReadOnly NextMonth As String = Today.AddMonths(1).ToString("01-MM-yyyy")

    ''' <summary>Inputs (control name, value) that give each of these products a result.</summary>
    Friend Shared ReadOnly BUSInput As String() = {"dtPolicyStartDate", NextMonth, "dtDateOfBirth", "15-03-1980", "cmbOccupation", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "1000", "cmbPremiumFrequency", "#0"}
    ''' <summary>
    ''' Each of these arrays holds (control name, value) pairs, read two entries at a time by
    ''' Calculate. GFV takes the same inputs as BUS plus a gender choice.
    ''' </summary>
    Friend Shared ReadOnly GFVInput As String() = {"dtPolicyStartDate", NextMonth, "dtDateOfBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbOccupation", "#0", "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "1000", "cmbPremiumFrequency", "#0"}
    ''' <summary>
    ''' SKV names its fields per life assured and takes a policy term and a life-cover sum rather
    ''' than a calculation basis amount.
    ''' </summary>
    Friend Shared ReadOnly SKVInput As String() = {"dtPolicyStartDate", NextMonth, "dtLifeAssured1DateOfBirth", "15-03-1980",
                                                "cmbLifeAssured1Gender", "#0", "cmbLife1Occupation", "#0", "cmbCalculationBasis", "#0", "txtPolicyTerm", "20",
                                                "cmbPremiumFrequency", "#0", "cmbLife1CoverOption", "#1", "txtLife1SumAssuredLifeCover", "100000"}
    ''' <summary>
    ''' The RLS test opens this input through Calculator_Types.RLO.
    ''' </summary>
    Friend Shared ReadOnly RLSInput As String() = {"dtPolicyStartDate", NextMonth, "dtLife1DateOfBirth", "15-03-1980", "cmbCalculationBasis", "#0",
                                                "txtCalculationBasisAmount", "100000", "cmbPremiumFrequency", "#0", "cmbPolicyTerm", "#10",
                                                "txtLife1SumAssuredLifeCover", "100000"}

    ''' <summary>Opens the product's screen, enters the inputs (control name, value) and clicks Calculate.</summary>
    Friend Shared Function Calculate(productId As Calculator_Types, ParamArray inputs As String()) As Form
        ' The screen is opened as the product menu opens it. A Nothing result stops the test
        ' before any field is entered.
        Dim screen As Form = QuoteProgram.ShowQuote(productId)
        Assert.NotNull(screen)
        ' The loop steps by two: inputs(i) is a control name and inputs(i + 1) its value.
        ' BUSInput's 12 entries give six Enter calls, at i = 0, 2, 4, 6, 8 and 10. An odd count
        ' would index one past the end and throw IndexOutOfRangeException.
        For i As Integer = 0 To inputs.Length - 1 Step 2
            QuoteProgram.Enter(screen, inputs(i), inputs(i + 1))
        Next
        ' Dialogs is cleared so that any message raised while opening the screen or entering its
        ' fields does not count against the calculation.
        QuoteProgram.Dialogs.Clear()
        QuoteProgram.Calculate()
        ' Only a calculation that shows no message passes. Every caller of this method therefore
        ' starts from a result shown without a message.
        Assert.Empty(QuoteProgram.Dialogs)
        ' The screen is returned so the caller can read its result labels and its quote input.
        Return screen
    End Function

    ''' <summary>
    ''' Calls the screen's GetQuoteInput by name and casts the result with CType. A T that does not
    ''' match the product's input type throws InvalidCastException.
    ''' </summary>
    Private Shared Function Input(Of T)(screen As Form) As T
        Return CType(QuoteProgram.Invoke(screen, "GetQuoteInput"), T)
    End Function

    <Fact>
    Public Sub BUS()
        QuoteProgram.Run(
            Sub()
                Dim screen = Calculate(Calculator_Types.BUS, BUSInput)
                ' Checking the form's type name proves that the product id opened the intended
                ' screen, not just some screen.
                Assert.Equal("FrmBUS", screen.GetType().Name)
                ' The engine is fed the input the screen itself built. The test therefore checks
                ' that the screen shows what the engine computes for that input, not a fixed
                ' expected amount.
                Dim quote = Calculator.Calculate(Input(Of BUS.BUS_Input)(screen), Settings)
                ' A positive result rules out both sides matching only because both are zero.
                Assert.True(quote.Output.Premium > 0)
                ' The expected text is formatted with the same ToEuroStringFormat, so the label
                ' must match it character for character.
                Assert.Equal(quote.Output.Premium.ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblPremiumValue").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub GFV()
        QuoteProgram.Run(
            Sub()
                Dim screen = Calculate(Calculator_Types.GFV, GFVInput)
                Assert.Equal("FrmGFV", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of GFV.GFV_Input)(screen), Settings)
                ' GFV shows its net premium per payment frequency in lblPremiumValue.
                Assert.True(quote.Output.NetFreqPremium > 0)
                Assert.Equal(quote.Output.NetFreqPremium.ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblPremiumValue").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub GIR()
        QuoteProgram.Run(
            Sub()
                ' The GIR screen names its date fields with a txt prefix, unlike the other
                ' products' dt-prefixed fields.
                Dim screen = Calculate(Calculator_Types.GIR, "txtPolicyStartDate", NextMonth, "txtDateofBirth", "15-03-1960", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "50000", "cmbFrequency", "#0", "cmbFunds", "#0")
                Assert.Equal("FrmGIR", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of GIR.GIR_Input)(screen), Settings)
                ' The first frequency the screen lists, "Monatlich", pays a twelfth of the yearly income of its last, "Jährlich".
                Dim jaehrlich = Input(Of GIR.GIR_Input)(screen)
                ' Frequency is an index into the combo's items, and IndexOf gives the position of
                ' the text "Jährlich" in them. The second input comes from a fresh GetQuoteInput
                ' call, so the first quote's input stays unchanged.
                jaehrlich.Frequency = QuoteProgram.Find(Of ComboBox)(screen, "cmbFrequency").Items.IndexOf("Jährlich")
                ' The tolerance of ±1 absorbs rounding. For example, a monthly payment of 100.04 ×
                ' 12 = 1200.48 against a yearly 1200.00 differs by −0.48, which lies within the
                ' range.
                Assert.InRange(Calculator.Calculate(jaehrlich, Settings).Output.InitialPayment - quote.Output.InitialPayment * 12, -1D, 1D)
                Assert.True(quote.Output.InitialPayment > 0)
                ' GIR shows the initial payment in lblMonthlyAnnVal.
                Assert.Equal(quote.Output.InitialPayment.ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblMonthlyAnnVal").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub FKP()
        QuoteProgram.Run(
            Sub()
                ' The value "x" sets the option button, just as ProgramTests sets a check box with
                ' "x" and clears it with an empty value.
                Dim screen = Calculate(Calculator_Types.FKP, "dtPolicyStartDate", NextMonth, "dtDateofBirth", "15-03-1970", "cmbGender", "#0",
                                                "txtSinglePremium", "20000", "cmbDurationCode", "#1", "cmbRetirementAgeOrTerm", "#5", "cmbFundGrowthRate", "#0",
                                                "rbAPM", "x")
                Assert.Equal("FrmFKP", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of FKP.FKP_Input)(screen), Settings)
                Assert.True(quote.Output.MaturityValue > 0)
                ' CInt rounds before formatting, and halves go to the even number. For example,
                ' 12345.5 becomes 12346 and 12344.5 becomes 12344. The label must show this
                ' whole-euro amount.
                Assert.Equal(CInt(quote.Output.MaturityValue).ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblMatVal").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SKV()
        QuoteProgram.Run(
            Sub()
                Dim screen = Calculate(Calculator_Types.SKV, SKVInput)
                Assert.Equal("FrmSKV", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of SKV.SKV_Input)(screen), Settings)
                Assert.True(quote.Output.Premium > 0)
                ' SKV shows its premium in a control found as a plain Control, so it is compared
                ' through its Text.
                Assert.Equal(quote.Output.Premium.ToEuroStringFormat(), QuoteProgram.Find(Of Control)(screen, "ctlPremiumResults").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RLS()
        QuoteProgram.Run(
            Sub()
                ' The RLS screen is opened through the RLO product id.
                Dim screen = Calculate(Calculator_Types.RLO, RLSInput)
                Assert.Equal("FrmRLS", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of RLS.RLS_Input)(screen), Settings)
                Assert.True(quote.Output.RegularPremium > 0)
                Assert.Equal(quote.Output.RegularPremium.ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblRLORegularPremium").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub GNR()
        QuoteProgram.Run(
            Sub()
                ' The GNR screen also takes a first and last name among its inputs.
                Dim screen = Calculate(Calculator_Types.GNR, "dtPolicyStartDate", NextMonth, "dtDateofBirth", "15-03-1980", "cmbGender", "#0",
                                                "txtVorname", "Erika", "txtNachname", "Muster", "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100",
                                                "cmbPremiumFrequency", "#0", "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "rbFENTATIA", "x", "cmbFundGrowthRate", "#0")
                Assert.Equal("FrmGNR", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of GNR.GNR_Input)(screen), Settings)
                Assert.True(quote.Output.MaturityValue > 0)
                ' Amounts are compared as numbers rather than text. The label's amount read by
                ' QuoteProgram.Amount must equal the maturity value rounded to two places.
                ' Math.Round on a Decimal rounds halves to even, so 1234.565 becomes 1234.56.
                Assert.Equal(Math.Round(CDec(quote.Output.MaturityValue), 2), QuoteProgram.Amount(QuoteProgram.Find(Of Label)(screen, "lblMatVal")))
            End Sub)
    End Sub

    <Fact>
    Public Sub GNB()
        QuoteProgram.Run(
            Sub()
                ' GNB opens through the GNB_DV product id.
                Dim screen = Calculate(Calculator_Types.GNB_DV, "dtPolicyStartDate", NextMonth, "dtDateOfBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "cmbFundGrowthRate", "#0")
                Assert.Equal("FrmGNB", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of GNB.GNB_Input)(screen), Settings)
                Assert.True(quote.Output.MaturityValue > 0)
                Assert.Equal(quote.Output.MaturityValue.ToEuroStringFormat(), QuoteProgram.Find(Of Label)(screen, "lblMatVal").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' A rated GNB quote (a loading on the BU pension) in the mode that offers the rated options: option 2,
    ''' "Gleicher Beitrag, reduzierte Leistung", keeps the premium of the rating-free result.
    ''' </summary>
    <Fact>
    Public Sub GNBRatedOffer2KeepsThePremium()
        QuoteProgram.Run(
            Sub()
                ' The mode is switched for this test only. The Finally block restores GER01 even
                ' when an assertion fails, so later tests run in that mode again.
                QuoteProgram.Setting("applicationMode", "IRE01")
                Try
                    ' A premium of 300 is entered, with a monthly pension of 200 and a loading of
                    ' 25 percent.
                    Dim screen = Calculate(Calculator_Types.GNB_DV, "dtPolicyStartDate", NextMonth, "dtDateOfBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "300", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "cmbFundGrowthRate", "#0", "optNetto", "x",
                                                "cmbOccupation", "#0", "cmbBU", "#1", "txtMonatsrente", "200", "txtBU_PercentAdd", "25")
                    ' Both the premium label and this loading-result label must show the entered
                    ' 300,00 €. The rated offer thus keeps the premium of the rating-free result.
                    Assert.Equal("300,00 €", QuoteProgram.Find(Of Label)(screen, "lblPremVal").Text)
                    Assert.Equal("300,00 €", QuoteProgram.Find(Of Label)(screen, "_lblLoadingResult_6").Text)
                Finally
                    QuoteProgram.Setting("applicationMode", "GER01")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub GNP()
        QuoteProgram.Run(
            Sub()
                Dim screen = Calculate(Calculator_Types.GNP, "dtPolicyStartDate", NextMonth, "dtDateofBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "rbFENTATIA", "x", "cmbFundGrowthRate", "#0")
                Assert.Equal("FrmGNP", screen.GetType().Name)
                Dim quote = Calculator.Calculate(Input(Of GNP.GNP_Input)(screen), Settings)
                Assert.True(quote.Output.MaturityValue > 0)
                Assert.Equal(Math.Round(CDec(quote.Output.MaturityValue), 2), QuoteProgram.Amount(QuoteProgram.Find(Of Label)(screen, "lblMatVal")))
            End Sub)
    End Sub

End Class

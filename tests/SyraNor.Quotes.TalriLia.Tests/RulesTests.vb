Imports System.Globalization
Imports System.Threading
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Validation
Imports Q = SyraNor.Quotes.QuariNia.Products
Imports R = SyraNor.Quotes.TalriLia.Products

''' <summary>
''' Each product's IsValidQuoteInput, as SyraNor.Quotes.QuotationXpress.Products's handlers call it before a calculation: a valid
''' input passes, and an input that breaks a rule gets that rule's code and text.
''' </summary>
Public Class RulesTests
    Implements IDisposable

    ''' <summary>
    ''' The culture is captured by the field initializer, which runs before the constructor body
    ''' replaces it. Dispose can then put it back.
    ''' </summary>
    Private ReadOnly _culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        ' The program runs in de-DE (SyraNor.Quotes.UI modMain).
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = _culture
    End Sub

    ''' <summary>
    ''' StartDate is the first day of next month. AddMonths carries a December run into January of
    ''' the next year. The value is shared and computed once for all tests.
    ''' </summary>
    Private Shared ReadOnly StartDate As Date = New Date(Today.Year, Today.Month, 1).AddMonths(1)

    ''' <summary>
    ''' The person is born two months before their birthday. Born(30) is therefore 30 years and 2
    ''' months old on StartDate, whole years equal to ageAtStart.
    ''' </summary>
    Private Shared Function Born(ByVal ageAtStart As Integer) As Date
        Return StartDate.AddYears(-ageAtStart).AddMonths(-2)
    End Function

    Private Shared Function Describe(ByVal result As ValidationResult) As String
        ' Every message's code and text is joined, so a failing assertion shows why the rules
        ' refused or accepted the input.
        Return String.Join(" | ", result.Messages.Select(Function(m) m.Code & ": " & m.DisplayText))
    End Function

    Private Shared Sub AssertValid(ByVal result As ValidationResult)
        Assert.True(result.IsValid, Describe(result))
    End Sub

    ''' <summary>
    ''' The result must be invalid, and at least one message must match both code and exact text;
    ''' other messages may be present too. Because texts are compared character for character,
    ''' rewording a message breaks the test.
    ''' </summary>
    Private Shared Sub AssertMessage(ByVal result As ValidationResult, ByVal code As Integer, ByVal text As String)
        Assert.False(result.IsValid)
        Assert.True(result.Messages.Any(Function(m) m.Code = code AndAlso m.DisplayText = text), Describe(result))
    End Sub

    <Fact>
    Public Sub Bus_ValidInputPasses_AgeBelowMinimumGetsItsMessage()
        Dim input As New Q.BUS.BUS_Input()
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(30)
        input.LifeAssured.OccupationDetails.OccupationClass = 1
        input.CalculationBasis = Q.BUS.CalculationBasis.Benefit
        input.CalculationBasisAmount = 1000D
        ' Each test first proves the input passes, so the later refusal comes from the one field
        ' changed afterwards.
        AssertValid(R.BUS.BUS_Rules.IsValidQuoteInput(input))

        ' Age 14 on StartDate is below the product's minimum entry age.
        input.LifeAssured.DateOfBirth = Born(14)
        AssertMessage(R.BUS.BUS_Rules.IsValidQuoteInput(input), 1905, "The Life Assured is younger than the minimum entry age")
    End Sub

    <Fact>
    Public Sub Gfv_ValidInputPasses_AgeAboveMaximumGetsTheTextWithTheAge()
        Dim input As New Q.GFV.GFV_Input(Enums.Calculator_Types.GFV)
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(30)
        input.LifeAssured.OccupationDetails.OccupationGroup = 1
        input.RetirementAge = 60
        input.CalculationBasis = 0
        input.CalculationBasisAmount = 600D
        AssertValid(R.GFV.GFV_Rules.IsValidQuoteInput(input))

        ' Born(62) is 62 years and 2 months old, past the maximum of 61 named in the expected
        ' text.
        input.LifeAssured.DateOfBirth = Born(62)
        AssertMessage(R.GFV.GFV_Rules.IsValidQuoteInput(input), 2010, "Das Höchsteintrittsalter von 61 Jahren ist überschritten.")
    End Sub

    <Fact>
    Public Sub Rls_ValidInputPasses_MissingDateOfBirthGetsItsMessage()
        Dim input As New Q.RLS.RLS_Input(Enums.Calculator_Types.RLS_Komfort)
        input.PolicyStartDate = StartDate
        input.LifeAssured1.DateOfBirth = Born(30)
        input.CalculationBasisAmount = 50000D
        input.Life1LifeCover = 50000D
        input.PolicyTerm = 20
        AssertValid(R.RLS.RLS_Rules.IsValidQuoteInput(input))

        ' Only the birth date is cleared. The rest of the input stayed valid, so the date check
        ' alone produces code 1810.
        input.LifeAssured1.DateOfBirth = Nothing
        AssertMessage(R.RLS.RLS_Rules.IsValidQuoteInput(input), 1810, "The date is invalid")
    End Sub

    <Fact>
    Public Sub Skv_ValidInputPasses_AgeBelowMinimumGetsItsMessage()
        Dim input As New Q.SKV.SKV_Input()
        input.PolicyStartDate = StartDate
        input.LifeAssured1.DateOfBirth = Born(30)
        input.LifeAssured1.OccupationDetails.OccupationClass = 1
        input.CalculationBasis = 1
        input.CalculationBasisAmount = 100D
        input.PolicyTerm = 20
        input.Life1CoverOption = 1
        AssertValid(R.SKV.SKV_Rules.IsValidQuoteInput(input))

        ' This birth date is ten days before today, not derived from StartDate, so the life
        ' assured is an infant at any start date.
        input.LifeAssured1.DateOfBirth = Today.AddDays(-10)
        AssertMessage(R.SKV.SKV_Rules.IsValidQuoteInput(input), R.SKV.ValidationMessageCodes.DateOfBirthTooYoung, "Das Mindesteintrittsalter ist nicht erreicht.")
    End Sub

    <Fact>
    Public Sub Gir_ValidInputPasses_PremiumOutsideRangeGetsItsMessage()
        Dim input As New Q.GIR.GIR_Input()
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(65)
        input.CalculationBasis = 0
        input.CalculationBasisAmount = 50000D
        input.Sofort = Q.GIR.eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate
        ' The read-only properties are set up before the retirement date is asked of the rules,
        ' and both are filled in before validation runs.
        R.GIR.GIR_Rules.SetupReadOnlyProperties(input)
        input.QuoteRetirementDate = R.GIR.GIR_Rules.ImmediateRetirementDate(input)
        ' The premium bounds are passed in by the caller. A premium of 50000 passes with them.
        AssertValid(R.GIR.GIR_Rules.IsValidQuoteInput(input, 10000, 1000000))

        input.CalculationBasisAmount = 15000D
        ' 15000 lies below the range stated in the expected text, which gives code 1617.
        AssertMessage(R.GIR.GIR_Rules.IsValidQuoteInput(input, 10000, 1000000), 1617, "Die Prämienhöhe muss im Bereich von 20.000 EUR bis 1.000.000 EUR liegen")
    End Sub

    <Fact>
    Public Sub Gir_OverSeventyWithImmediateStartPasses()
        ' Above 70 only an immediate start is offered; FrmGIR takes its date from DefaultRetirementDate.
        Dim input As New Q.GIR.GIR_Input()
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(75)
        input.CalculationBasisAmount = 50000D
        input.Sofort = Q.GIR.eMaturityDateOption.StartMaturityDateAfterPolicyIssueDate
        ' The allowed dates are filled in first, as for a life assured of 75.
        input.AllowedDates = R.GIR.GIR_Rules.AllowedDates(input)
        R.GIR.GIR_Rules.SetupReadOnlyProperties(input)
        input.QuoteRetirementDate = R.GIR.GIR_Rules.DefaultRetirementDate(input)
        AssertValid(R.GIR.GIR_Rules.IsValidQuoteInput(input, 10000, 1000000))
    End Sub

    <Fact>
    Public Sub Gnb_ValidInputPasses_AgeAboveMaximumGetsTheTextWithTheAge()
        Dim input As New Q.GNB.GNB_Input(Enums.Calculator_Types.GNB_DV)
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(30)
        input.CalculationBasisAmount = 100D
        input.RetirementAgeOrTerm = 65
        AssertValid(R.GNB.GNB_Rules.IsValidQuoteInput(input))

        input.LifeAssured.DateOfBirth = Born(80)
        AssertMessage(R.GNB.GNB_Rules.IsValidQuoteInput(input), 1222, "Das Höchsteintrittsalter von 70 Jahren ist überschritten.")
    End Sub

    <Fact>
    Public Sub Gnp_ValidInputPasses_AgeAboveMaximumGetsTheTextWithTheAge()
        Dim input As New Q.GNP.GNP_Input()
        ' The fund selection is set before the other fields, for the UWPONLY-only case.
        input.FundSelection = Q.GNP.FundSelection.UWPONLY
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(30)
        input.CalculationBasisAmount = 100D
        input.RetirementAgeOrTerm = 65
        AssertValid(R.GNP.GNP_Rules.IsValidQuoteInput(input))

        input.LifeAssured.DateOfBirth = Born(80)
        AssertMessage(R.GNP.GNP_Rules.IsValidQuoteInput(input), 1310, "Das Höchsteintrittsalter von 70 Jahren ist überschritten.")
    End Sub

    <Fact>
    Public Sub Gnr_ValidInputPasses_AgeAboveMaximumGetsTheTextWithTheAge()
        Dim input As New Q.GNR.GNR_Input()
        input.FundSelection = Q.GNR.FundSelection.UWPONLY
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(30)
        input.CalculationBasisAmount = 100D
        input.RetirementAgeOrTerm = 65
        AssertValid(R.GNR.GNR_Rules.IsValidQuoteInput(input))

        input.LifeAssured.DateOfBirth = Born(80)
        ' The expected code is taken from the GNRErrors enum rather than from a literal number.
        AssertMessage(R.GNR.GNR_Rules.IsValidQuoteInput(input), R.GNR.GNRErrors.ErrAgeCommencement02, "Das Höchsteintrittsalter von 70 Jahren ist überschritten.")
    End Sub

    <Fact>
    Public Sub Fkp_ValidInputPasses_EmptySinglePremiumGetsItsMessage()
        Dim input As New Q.FKP.FKP_Input()
        input.FundSelection = Q.FKP.FundSelection.UWPONLY
        input.PolicyStartDate = StartDate
        input.LifeAssured.DateOfBirth = Born(40)
        input.RetirementAgeOrTerm = 65
        input.SinglePremium = 20000D
        AssertValid(R.FKP.FKP_Rules.IsValidQuoteInput(input))

        ' A single premium of zero is refused, with the code taken from GenericErrorNo.
        input.SinglePremium = 0D
        AssertMessage(R.FKP.FKP_Rules.IsValidQuoteInput(input), R.GenericErrorNo.FKP_SinglePremium, "Ungültiger Wert Einmalbeitrag")
    End Sub

    <Fact>
    Public Sub Fkp_StartDateCheckedBeforeABirthDateIsEnteredPassesQuietly()
        ' FrmFKP checks the start date when it is left, also while the birth date is still empty.
        Dim input As New Q.FKP.FKP_Input()
        input.PolicyStartDate = StartDate
        ' Only the start date check runs, on an input with no birth date set. It must pass with no
        ' messages at all, not even warnings.
        Dim result As ValidationResult = R.FKP.FKP_Rules.IsValid_PolicyStartDate(input)
        AssertValid(result)
        Assert.Empty(result.Messages)
    End Sub

    <Fact>
    Public Sub SkvOutput_MinimumTermFlagGetsItsMessage()
        ' SyraNor.Quotes.QuotationXpress.Products runs IsValidQuoteOutput on the engine's result.
        Dim input As New Q.SKV.SKV_Input()
        input.PolicyStartDate = StartDate
        input.LifeAssured1.DateOfBirth = Born(30)
        input.PremiumFrequency = 0
        input.Life1CoverOption = 1
        ' The output is built by hand rather than by an engine. Only the cover and premium are
        ' set, so the output rules see nothing else.
        Dim output As New Q.SKV.SKV_Output()
        output.Life1SumAssuredLifeCover = 50000D
        output.CalculatedPremium = 100D
        AssertValid(R.SKV.SKV_Rules.IsValidQuoteOutput(input, output))

        ' Setting MinTermCheck alone turns the output that just passed into a refused one.
        output.MinTermCheck = True
        AssertMessage(R.SKV.SKV_Rules.IsValidQuoteOutput(input, output), R.SKV.ValidationMessageCodes.QuoteOutputMinTermFlagSet, "Bitte erhöhen Sie den Beitrag, um die Mindestlaufzeit zu erreichen.")
    End Sub

End Class

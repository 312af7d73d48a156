Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products

''' <summary>
''' Quote jobs that go on from a first result, as a user goes on: an input changed, a commission
''' chosen, the quote saved and opened again, a field emptied, a cover whose premium is under the
''' product's minimum.
''' </summary>
Public Class QuoteJobTests

    Private Shared ReadOnly FKPInput As String() = {"dtPolicyStartDate", CalculateTests.NextMonth, "dtDateofBirth", "15-03-1970", "cmbGender", "#0",
                                                "txtSinglePremium", "20000", "cmbDurationCode", "#1", "cmbRetirementAgeOrTerm", "#5", "cmbFundGrowthRate", "#0",
                                                "rbAPM", "x"}
    Private Shared ReadOnly GNRInput As String() = {"dtPolicyStartDate", CalculateTests.NextMonth, "dtDateofBirth", "15-03-1980", "cmbGender", "#0",
                                                "txtVorname", "Erika", "txtNachname", "Muster", "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100",
                                                "cmbPremiumFrequency", "#0", "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "rbFENTATIA", "x", "cmbFundGrowthRate", "#0"}
    Private Shared ReadOnly GNBInput As String() = {"dtPolicyStartDate", CalculateTests.NextMonth, "dtDateOfBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "cmbFundGrowthRate", "#0", "cmbOccupation", "#0"}

    Private Shared Function Text(screen As Form, name As String) As String
        Return QuoteProgram.Find(Of Control)(screen, name).Text
    End Function

    Private Shared Function Checked(item As String) As Boolean
        Return CType(QuoteProgram.Item(item), ToolStripMenuItem).Checked
    End Function

    ''' <summary>Saves the open quote under a new name, closes it, and opens it again from the list.</summary>
    Private Shared Function SaveCloseAndOpen(name As String) As Form
        QuoteProgram.Answer("frmOpen",
            Sub(dialog)
                QuoteProgram.Enter(dialog, "txtName", name)
                QuoteProgram.Enter(dialog, "txtExtra", "Variante 1")
                QuoteProgram.Click(dialog, "cmdOK")
            End Sub)
        QuoteProgram.MenuClick("mnuQuoteSave")
        QuoteProgram.MenuClick("mnuQuoteClose")
        Assert.Equal("FrmProductSelection", QuoteProgram.Main.ActiveMdiChild.GetType().Name)
        QuoteProgram.Answer("frmOpen",
            Sub(dialog)
                QuoteProgram.Enter(dialog, "txtName", name)
                QuoteProgram.Enter(dialog, "txtExtra", "Variante 1")
                QuoteProgram.Click(dialog, "cmdOK")
            End Sub)
        QuoteProgram.MenuClick("mnuQuoteOpen")
        Return QuoteProgram.Main.ActiveMdiChild
    End Function

    ''' <summary>
    ''' An input change clears the result and sets the commission back to the one each quote
    ''' starts with (VP): the menu shows it, and the input changed back gives the first result.
    ''' </summary>
    <Fact>
    Public Sub InputChangeSetsTheStartCommissionAndTheSameInputGivesTheSameResult()
        For Each product In {New With {.Id = Calculator_Types.BUS, .Input = CalculateTests.BUSInput, .Field = "txtCalculationBasisAmount", .Value = "1000", .Change = "1500", .Result = "lblPremiumValue"},
                             New With {.Id = Calculator_Types.GFV, .Input = CalculateTests.GFVInput, .Field = "txtCalculationBasisAmount", .Value = "1000", .Change = "1500", .Result = "lblPremiumValue"},
                             New With {.Id = Calculator_Types.RLO, .Input = CalculateTests.RLSInput, .Field = "txtLife1SumAssuredLifeCover", .Value = "100000", .Change = "150000", .Result = "lblRLORegularPremium"},
                             New With {.Id = Calculator_Types.GNR, .Input = GNRInput, .Field = "cmbGender", .Value = "#0", .Change = "#1", .Result = "lblMatVal"},
                             New With {.Id = Calculator_Types.FKP, .Input = FKPInput, .Field = "txtSinglePremium", .Value = "20000", .Change = "25000", .Result = "lblMatVal"},
                             New With {.Id = Calculator_Types.GNB_DV, .Input = {"dtPolicyStartDate", CalculateTests.NextMonth, "dtDateOfBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "cmbFundGrowthRate", "#0"}, .Field = "txtCalculationBasisAmount", .Value = "100", .Change = "150", .Result = "lblMatVal"},
                             New With {.Id = Calculator_Types.GNP, .Input = {"dtPolicyStartDate", CalculateTests.NextMonth, "dtDateofBirth", "15-03-1980", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "100", "cmbPremiumFrequency", "#0",
                                                "cmbDurationCode", "#0", "cmbRetirementAgeOrTerm", "#0", "rbFENTATIA", "x", "cmbFundGrowthRate", "#0"}, .Field = "txtCalculationBasisAmount", .Value = "100", .Change = "150", .Result = "lblMatVal"}}
            QuoteProgram.Run(
                Sub()
                    Dim screen = CalculateTests.Calculate(product.Id, product.Input)
                    Dim first As String = Text(screen, product.Result)
                    Assert.NotEmpty(first)
                    QuoteProgram.MenuClick("mnuBrokerCommissionKP")
                    QuoteProgram.Calculate()
                    Assert.NotEmpty(Text(screen, product.Result))
                    QuoteProgram.Enter(screen, product.Field, product.Change)
                    Assert.True(Checked("mnuBrokerCommissionVP"), product.Id.ToString())
                    Assert.False(Checked("mnuBrokerCommissionKP"))
                    QuoteProgram.Enter(screen, product.Field, product.Value)
                    QuoteProgram.Calculate()
                    Assert.Empty(QuoteProgram.Dialogs)
                    Assert.True(first = Text(screen, product.Result), product.Id.ToString() & ": " & first & " / " & Text(screen, product.Result))
                End Sub)
        Next
    End Sub

    ''' <summary>
    ''' GIR "With Trailer" (KBP) switches the trailer commission (a new quote has it), and Calculate
    ''' prices with the switch; switched back, the first result again.
    ''' </summary>
    <Fact>
    Public Sub GirTrailerIsSwitchedAndCalculated()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.GIR, "txtPolicyStartDate", CalculateTests.NextMonth, "txtDateofBirth", "15-03-1960", "cmbGender", "#0",
                                                "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "50000", "cmbFrequency", "#0", "cmbFunds", "#0")
                Dim first As String = Text(screen, "lblMonthlyAnnVal")
                For Each trailer In {False, True}
                    QuoteProgram.MenuClick("mnuBrokerCommissionKBP")
                    Assert.Equal(Not trailer, Checked("mnuBrokerCommissionKBP"))
                    QuoteProgram.Calculate()
                    Assert.Empty(QuoteProgram.Dialogs)
                    Dim input = CType(QuoteProgram.Invoke(screen, "GetQuoteInput"), GIR.GIR_Input)
                    Assert.Equal(trailer, input.IsTrailer)
                    Assert.Equal(CommissionOptions.VP, input.BrokerCommissionCode)
                    Assert.NotEmpty(Text(screen, "lblMonthlyAnnVal"))
                Next
                Assert.Equal(first, Text(screen, "lblMonthlyAnnVal"))
            End Sub)
    End Sub

    ''' <summary>A saved GNR quote opens with its fund choice and its result.</summary>
    <Fact>
    Public Sub GnrQuoteOpensWithItsFunds()
        QuoteProgram.Run(
            Sub()
                For Each fund In {"rbFENTATIA", "rbAPM"}
                    Dim screen = CalculateTests.Calculate(Calculator_Types.GNR, GNRInput.Concat({fund, "x"}).ToArray())
                    Dim result As String = Text(screen, "lblMatVal")
                    Assert.NotEmpty(result)
                    screen = SaveCloseAndOpen("GNR " & fund)
                    Assert.Equal("FrmGNR", screen.GetType().Name)
                    Assert.True(QuoteProgram.Find(Of RadioButton)(screen, fund).Checked, fund)
                    Assert.Equal(result, Text(screen, "lblMatVal"))
                    Assert.Empty(QuoteProgram.Dialogs)
                Next
            End Sub)
    End Sub

    ''' <summary>A saved GNB quote (Direktzusage) opens with the BU pension's escalation after a claim it was saved with.</summary>
    <Fact>
    Public Sub GnbQuoteOpensWithItsPostClaimEscalation()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.GNB_PZ, GNBInput.Concat({"cmbBU", "#1", "txtMonatsrente", "200", "cmbPostClaimEscalation", "#2"}).ToArray())
                Assert.Equal("3%", Text(screen, "cmbPostClaimEscalation"))
                screen = SaveCloseAndOpen("GNB Dynamik")
                Assert.Equal("3%", Text(screen, "cmbPostClaimEscalation"))
            End Sub)
    End Sub

    ''' <summary>After an input change, the BU pension chosen stays when the amount is typed again as it was.</summary>
    <Fact>
    Public Sub GnbBuChoiceStaysWhenTheAmountIsTypedAgain()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.GNB_DV, GNBInput)
                Dim edits As String() = {"txtCalculationBasisAmount", "150", "cmbBU", "#1", "txtMonatsrente", "200", "txtCalculationBasisAmount", "150,00"}
                For i As Integer = 0 To edits.Length - 1 Step 2
                    QuoteProgram.Enter(screen, edits(i), edits(i + 1))
                Next
                Assert.Equal(1, QuoteProgram.Find(Of ComboBox)(screen, "cmbBU").SelectedIndex)
            End Sub)
    End Sub

    ''' <summary>A saved FKP quote opens with its inputs, is calculated again, can be printed and takes edits.</summary>
    <Fact>
    Public Sub FkpQuoteOpensWithItsInputsAndResult()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.FKP, FKPInput)
                Dim shown As String() = {"cmbFundGrowthGroup", "cmbFundGrowthRate", "lblMatVal"}.Select(Function(n) Text(screen, n)).ToArray()
                screen = SaveCloseAndOpen("FKP Wiederaufruf")
                Assert.Equal("FrmFKP", screen.GetType().Name)
                Assert.Equal(shown, {"cmbFundGrowthGroup", "cmbFundGrowthRate", "lblMatVal"}.Select(Function(n) Text(screen, n)).ToArray())
                Assert.True(QuoteProgram.Find(Of RadioButton)(screen, "rbAPM").Checked)
                Assert.True(QuoteProgram.Item("cmdCalculateQuote").Enabled)
                Assert.True(QuoteProgram.Item("cmdPrintQuote").Enabled)
                Assert.Empty(QuoteProgram.Dialogs)
                ' The opened screen takes edits again: without a birth date it cannot be calculated.
                QuoteProgram.Enter(screen, "dtDateofBirth", "")
                Assert.False(QuoteProgram.Item("cmdCalculateQuote").Enabled)
            End Sub)
    End Sub

    ''' <summary>A saved FKP quote whose funds are all removed is saved and opened again without them.</summary>
    <Fact>
    Public Sub FkpFundsRemovedFromASavedQuoteStayRemoved()
        QuoteProgram.Run(
            Sub()
                Dim input = CType(QuoteProgram.Invoke(CalculateTests.Calculate(Calculator_Types.FKP, FKPInput), "GetQuoteInput"), FKP.FKP_Input)
                input.Funds.Add(New QuariNia.Fund(FundType.XSEDD, 100))
                QuoteProgram.CallModule("modDataAccess", "FKP_QuoteSave", input)
                input.Funds.Clear()
                QuoteProgram.CallModule("modDataAccess", "FKP_QuoteSave", input)
                Assert.Empty(CType(QuoteProgram.CallModule("modDataAccess", "FKP_QuoteGet", input.QuoteRef), FKP.FKP_Input).Funds)
            End Sub)
    End Sub

    ''' <summary>The loadings cleared on a saved BUS quote are saved and opened again without them.</summary>
    <Fact>
    Public Sub BusLoadingsClearedOnASavedQuoteStayCleared()
        QuoteProgram.Run(
            Sub()
                Dim input = CType(QuoteProgram.Invoke(CalculateTests.Calculate(Calculator_Types.BUS, CalculateTests.BUSInput), "GetQuoteInput"), BUS.BUS_Input)
                input.LoadingPercent = 50
                input.LoadingPerMilleAdd = 2
                QuoteProgram.CallModule("modDataAccess", "BUS_QuoteSave", input)
                input.LoadingPercent = Nothing
                input.LoadingPerMilleAdd = Nothing
                QuoteProgram.CallModule("modDataAccess", "BUS_QuoteSave", input)
                Dim saved = CType(QuoteProgram.CallModule("modDataAccess", "BUS_QuoteGet", input.QuoteRef), BUS.BUS_Input)
                Assert.Equal({Nothing, Nothing}, {saved.LoadingPercent, saved.LoadingPerMilleAdd})
            End Sub)
    End Sub

    ''' <summary>
    ''' A cover whose premium is under the minimum (RLK, non-smoker, 80.000) is raised to the cover the
    ''' minimum premium buys, and that quote is shown.
    ''' </summary>
    <Fact>
    Public Sub RlkCoverUnderTheMinimumPremiumIsRaisedToIt()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.RLK, "dtPolicyStartDate", CalculateTests.NextMonth, "dtLife1DateOfBirth", "15-03-2000",
                                                "chkLife1IsNonSmoker", "x", "cmbCalculationBasis", "#0", "cmbPremiumFrequency", "#0", "cmbPolicyTerm", "#10",
                                                "txtCalculationBasisAmount", "80000", "txtLife1SumAssuredLifeCover", "80000")
                Assert.True(QuoteProgram.Amount(QuoteProgram.Find(Of Label)(screen, "lblRLKLife1SumAssured")) > 80000D)
                Assert.Equal("7,50 €", Text(screen, "lblRLKRegularPremium"))
            End Sub)
    End Sub

    ''' <summary>
    ''' A premium (basis "Beitrag") that buys a cover outside the limits is quoted for the limit's
    ''' cover: under 50.000 for a smoker of 65, over 5.000.000 for a non-smoker of 26.
    ''' </summary>
    <Fact>
    Public Sub RlkPremiumBuyingACoverOutsideTheLimitsIsQuotedForTheLimit()
        For Each quote In {New With {.Age = 65, .Smoker = "", .Premium = "8", .Cover = "50.000,00 €"},
                           New With {.Age = 26, .Smoker = "x", .Premium = "5000", .Cover = "5.000.000,00 €"}}
            QuoteProgram.Run(
                Sub()
                    Dim screen = CalculateTests.Calculate(Calculator_Types.RLK, "dtPolicyStartDate", CalculateTests.NextMonth, "dtLife1DateOfBirth", Today.AddYears(-quote.Age).AddDays(-30).ToString("dd-MM-yyyy"),
                                                "chkLife1IsNonSmoker", quote.Smoker, "cmbCalculationBasis", "#1", "cmbPremiumFrequency", "#0", "cmbPolicyTerm", "#0",
                                                "txtCalculationBasisAmount", quote.Premium)
                    Assert.Equal(quote.Cover, Text(screen, "lblRLKLife1SumAssured"))
                    Assert.NotEqual(CDec(quote.Premium), QuoteProgram.Amount(QuoteProgram.Find(Of Label)(screen, "lblRLKRegularPremium")))
                End Sub)
        Next
    End Sub

    ''' <summary>A changed GNR quote stays open when Yes to saving it on close is followed by cancelling the name dialog.</summary>
    <Fact>
    Public Sub GnrQuoteStaysOpenWhenItsSaveOnCloseIsCancelled()
        QuoteProgram.Run(
            Sub()
                Dim screen = CalculateTests.Calculate(Calculator_Types.GNR, GNRInput)
                QuoteProgram.Answer("Yes")
                QuoteProgram.Answer("frmOpen", Sub(dialog) QuoteProgram.Click(dialog, "cmdCancel"))
                QuoteProgram.MenuClick("mnuQuoteClose")
                Assert.Same(screen, QuoteProgram.Main.ActiveMdiChild)
                QuoteProgram.Answer("No")
                QuoteProgram.MenuClick("mnuQuoteClose")
            End Sub)
    End Sub

    ''' <summary>
    ''' A single-fund reset leaves the FENTATIA share at 0; with FENTATIA and single funds chosen next,
    ''' the share's list opens without an error.
    ''' </summary>
    <Fact>
    Public Sub GnrFentatiaShareOpensAfterASingleFundReset()
        QuoteProgram.Run(
            Sub()
                Dim errors As New List(Of Exception)
                Dim onError As Threading.ThreadExceptionEventHandler = Sub(sender, e) errors.Add(e.Exception)
                Dim screen = CalculateTests.Calculate(Calculator_Types.GNR, GNRInput)
                QuoteProgram.Find(Of TabControl)(screen, "SSTab1").SelectedTab = QuoteProgram.Find(Of TabPage)(screen, "_SSTab1_TabPage5")
                QuoteProgram.Enter(screen, "rbSF", "x")
                QuoteProgram.Click(screen, "cmdResetSingleFunds")
                QuoteProgram.Enter(screen, "rbUWPwithSF", "x")
                AddHandler Application.ThreadException, onError
                Try
                    QuoteProgram.Enter(screen, "cb_SF_FENTATIA", "#0")
                Finally
                    RemoveHandler Application.ThreadException, onError
                End Try
                Assert.Empty(errors)
            End Sub)
    End Sub

    ''' <summary>
    ''' A second life's per-mille loading (on the loadings page of the rated mode) set to 0 and then
    ''' to 5 opens its years box again for typing, as the first life's does.
    ''' </summary>
    <Fact>
    Public Sub SkvSecondLifePerMilleYearsTakeInputAfterAZeroLoading()
        QuoteProgram.Run(
            Sub()
                QuoteProgram.Setting("applicationMode", "IRE01")
                Try
                    Dim screen = CalculateTests.Calculate(Calculator_Types.SKV, CalculateTests.SKVInput)
                    Dim tabs = QuoteProgram.Find(Of TabControl)(screen, "SSTab1")
                    ' The second life is entered page by page as a user goes to each: a field is checked as it is left.
                    For Each page In {New With {.Name = "_SSTab1_TabPage0", .Input = {"chkIsDualLife", "x", "dtLifeAssured2DateOfBirth", "15-03-1982", "cmbLifeAssured2Gender", "#1", "cmbLife2Occupation", "#0"}},
                                      New With {.Name = "_SSTab1_TabPage1", .Input = {"cmbLife2CoverOption", "#1", "txtLife2SumAssuredLifeCover", "100000"}},
                                      New With {.Name = "_SSTab1_TabPage3", .Input = {"txtLife2PerMille", "0", "txtLife2PerMille", "5"}}}
                        tabs.Focus()
                        Application.DoEvents()
                        tabs.SelectedTab = QuoteProgram.Find(Of TabPage)(screen, page.Name)
                        For i As Integer = 0 To page.Input.Length - 1 Step 2
                            Assert.True(QuoteProgram.Find(Of Control)(screen, page.Input(i)).Enabled, page.Input(i))
                            QuoteProgram.Enter(screen, page.Input(i), page.Input(i + 1))
                        Next
                    Next
                    Dim years = QuoteProgram.Find(Of TextBox)(screen, "txtLife2MillYears")
                    Assert.True(years.Enabled)
                    Assert.False(years.ReadOnly)
                Finally
                    QuoteProgram.Setting("applicationMode", "GER01")
                End Try
            End Sub)
    End Sub

End Class

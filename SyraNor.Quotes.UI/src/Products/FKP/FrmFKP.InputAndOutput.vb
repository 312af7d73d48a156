' Moves FKP quote data between the form's controls and FKP_Input objects, and writes calculation
' results back to the form. PopulateForm fills the controls from StartInputData. GetQuoteInput
' reads them back into a new FKP_Input, and EnableCalculation passes that to FKP_Rules to switch
' the main form's calculation on or off. DisplayCalculationOutput shows an FKP_Quote's results.
' FillCombos must run before PopulateForm, and StartInputData must be set before either
' PopulateForm or GetQuoteInput is called. Option Compare Text makes every "=" string comparison
' here case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.Enums
Imports System.Collections.Generic
Imports SyraNor.Quotes.TalriLia.Utility
Imports SyraNor.Quotes.TalriLia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.Products.FKP.modSharedFunctionality

Namespace Products.FKP
Partial Friend Class FrmFKP
    Inherits QuoteForm

    ''' <summary>
    ''' Holds the quote identity and the person records that GetQuoteInput copies. PopulateForm also
    ''' writes FundGrowthGroup, FundGrowthRate and FundGrowthRateType back into it while filling the
    ''' controls.
    ''' </summary>
    Public Property StartInputData As FKP_Input

    ''' <summary>
    ''' Builds a new FKP_Input on every call. Quote identity and person data come from
    ''' StartInputData, and every other value comes from the current controls, so unsaved edits on
    ''' the form are included.
    ''' </summary>
    Public Function GetQuoteInput() As FKP_Input
        Dim FKPInput As New FKP_Input

        FKPInput.QuoteRef = StartInputData.QuoteRef
        FKPInput.QuoteName = StartInputData.QuoteName
        FKPInput.QuoteDescription = StartInputData.QuoteDescription

        ' The person data is copied first because date of birth and gender are overwritten from
        ' the controls just below. Reversing the order would discard the user's edits.
        StartInputData.PolicyOwner.CopyData(FKPInput.PolicyOwner)
        StartInputData.LifeAssured.CopyData(FKPInput.LifeAssured)

        FKPInput.BrokerId = MainForm.CurrentBroker.BrokerId
        FKPInput.LifeAssured.DateOfBirth = UIStringToNDate(dtDateofBirth.Text)
        FKPInput.LifeAssured.Gender = cmbGender.SelectedIndex.ToString
        FKPInput.PolicyStartDate = UIStringToNDate(dtPolicyStartDate.Text)
        ' Rounds to whole euros, with halves rounded away from zero: 1234.50 becomes 1235 and
        ' 1234.49 becomes 1234.
        FKPInput.SinglePremium = Math.Round(EuroStringToDecimal(txtSinglePremium.Text), 0, MidpointRounding.AwayFromZero)
        FKPInput.DurationCode = cmbDurationCode.SelectedIndex
        FKPInput.RetirementAgeOrTerm = cmbRetirementAgeOrTerm.Text.ToInt32
        ' A blank guaranteed-period combo, which happens when RefreshGuaranteedPeriod got an empty
        ' range, is stored as -1 instead of being converted to a number.
        If cmbGuaranteedPeriod.Text = String.Empty Then
            FKPInput.GuaranteedPeriod = -1
        Else
            FKPInput.GuaranteedPeriod = cmbGuaranteedPeriod.Text.ToInt32
        End If

        GetFunds(FKPInput)
        FKPInput.FundGrowthGroupText = cmbFundGrowthGroup.Text '-- This is the numeric label value, it will be used for mapping
        FKPInput.FundGrowthGroup = cmbFundGrowthGroup.SelectedIndex '-- This is the grouping type
        If optNetto.Checked = True Then
            FKPInput.FundGrowthRateType = GrowthRateGroupType.Netto
        Else
            FKPInput.FundGrowthRateType = GrowthRateGroupType.Bruto
        End If
        ' This overwrites the group set above. Netto keeps the combo index (0 or 1), and Brutto
        ' adds 3, so index 1 with Brutto stores 4. PopulateForm does not read this number back; it
        ' recovers the index from FundGrowthGroupText.
        If optNetto.Checked = True Then
            FKPInput.FundGrowthGroup = cmbFundGrowthGroup.SelectedIndex
        Else
            FKPInput.FundGrowthGroup = cmbFundGrowthGroup.SelectedIndex + 3
        End If
        ' Both the index and the text are stored. PopulateForm reselects the rate by its text, and
        ' DisplayCalculationOutput puts the text into the maturity labels.
        FKPInput.FundGrowthRate = cmbFundGrowthRate.SelectedIndex
        FKPInput.FundGrowthRateText = cmbFundGrowthRate.Text
        FKPInput.BrokerCommissionCode = BrokerCommissionCode

        ' Months are stored as combo indexes (0 is the first month listed), and years are read
        ' through GetSelectedYear.
        FKPInput.TopUpMonth1 = cmbTopUpMonth1.SelectedIndex
        FKPInput.TopUpYear1 = GetSelectedYear(cmbTopUpYear1)
        FKPInput.SinglePremiumTopUp1 = EuroStringToDecimal(txtSinglePremiumTopUp1.Text)
        FKPInput.TopUpMonth2 = cmbTopUpMonth2.SelectedIndex
        FKPInput.TopUpYear2 = GetSelectedYear(cmbTopUpYear2)
        FKPInput.SinglePremiumTopUp2 = EuroStringToDecimal(txtSinglePremiumTopUp2.Text)
        FKPInput.PartialSurrMonth1 = cmbPartialSurrMonth1.SelectedIndex
        FKPInput.PartialSurrYear1 = GetSelectedYear(cmbPartialSurrYear1)
        FKPInput.SinglePremiumPartSurrender1 = EuroStringToDecimal(txtSinglePremiumPartSurrender1.Text)
        FKPInput.PartialSurrMonth2 = cmbPartialSurrMonth2.SelectedIndex
        FKPInput.PartialSurrYear2 = GetSelectedYear(cmbPartialSurrYear2)
        FKPInput.SinglePremiumPartSurrender2 = EuroStringToDecimal(txtSinglePremiumPartSurrender2.Text)
        ' Stored as index plus one, so an empty selection (-1, which ResetExtras sets) becomes 0.
        ' PopulateForm subtracts 1 to reverse this.
        FKPInput.SinglePremiumRegularIncomeFrequency = cmbSinglePremiumRegularIncomeFrequency.SelectedIndex + 1
        FKPInput.RegIncomeBeginMonth = cmbRegIncomeBeginMonth.SelectedIndex
        FKPInput.RegIncomeBeginYear = GetSelectedYear(cmbRegIncomeBeginYear)

        ' The end-month combo is filtered by Full_Months_Filter, so its own indexes do not match
        ' the full month list. Its text is therefore looked up in the unfiltered begin-month
        ' combo, which stores a position in the full list. PopulateForm reverses this mapping.
        FKPInput.RegIncomeEndMonth = modSharedFunctionality.GetIndex(cmbRegIncomeBeginMonth, cmbRegIncomeEndMonth.Text)
        FKPInput.RegIncomeEndYear = GetSelectedYear(cmbRegIncomeEndYear)
        FKPInput.SinglePremiumRegularIncome = EuroStringToDecimal(txtSinglePremiumRegularIncome.Text)


        Return FKPInput
    End Function

    ''' <summary>
    ''' Does nothing while events are suppressed or unless forceRefresh is set. When forced, it
    ''' clears shown results, resets growth rates with no input and re-validates the form.
    ''' </summary>
    Protected Overrides Sub RefreshForm(ByVal resetBrokerCommission As Boolean, ByVal resetZusatzoptionen As Boolean, ByVal forceRefresh As Boolean)
        If SuppressEvents = True Then Return

        If forceRefresh = True Then

            ClearCalculationOutput(resetBrokerCommission)
            If resetZusatzoptionen = True Then
            End If
            SetGrowthRates(Nothing)
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' Tab page 3 is shown before it is selected further down. Values converted with CInt that have
    ''' a fractional .5 are rounded to the nearest even whole number, as VB does for CInt.
    ''' </summary>
    Public Sub DisplayCalculationOutput(quote As FKP_Quote)
        ShowTabPages(3, True)
        lblCobe.Text = quote.Output.Cobe
        lblSinglePremAmt.Text = CInt(quote.Output.SinglePremium).ToEuroStringFormat
        lblSinglePremAmtWithTopUP.Text = CInt(quote.Output.SinglePremium).ToEuroStringFormat

        ' The label's Tag serves as the localisation key, and the growth-rate text is passed as
        ' its argument.
        lblMaturity.Text = MelvaVel.Localisation.GetText(lblMaturity.Tag, quote.Input.FundGrowthRateText)
        lblMaturityWithTopUP.Text = MelvaVel.Localisation.GetText(lblMaturityWithTopUP.Tag, quote.Input.FundGrowthRateText)

        lblMatVal.Text = CInt(quote.Output.MaturityValue).ToEuroStringFormat
        lblMatValWithTopUP.Text = CInt(quote.Output.ExtrasMaturityValue).ToEuroStringFormat
        ' Only the basic annuity value is tested here, but when it is negative all four annuity
        ' labels show zero, including the indexed and extras ones.
        If quote.Output.AnnuityValue < 0 Then
            lblMonthlyAnnVal.Text = CDbl(0).ToEuroStringFormat
            lblDynamicGesamtrenteValOffer1.Text = CDbl(0).ToEuroStringFormat
            lblMonthlyAnnValWithTopUP.Text = CDbl(0).ToEuroStringFormat
            lblDynamicGesamtrenteValOffer2.Text = CDbl(0).ToEuroStringFormat
        Else
            lblMonthlyAnnVal.Text = quote.Output.AnnuityValue.ToEuroStringFormat
            lblDynamicGesamtrenteValOffer1.Text = quote.Output.IndexedAnnuityValue.ToEuroStringFormat
            lblMonthlyAnnValWithTopUP.Text = quote.Output.ExtrasAnnuityValue.ToEuroStringFormat
            lblDynamicGesamtrenteValOffer2.Text = quote.Output.ExtrasIndexedAnnuityValue.ToEuroStringFormat
        End If
        ' The extras frame stays hidden only when the first top-up, the first partial surrender
        ' and the regular income are all zero. Any one of them being non-zero shows it.
        If quote.Input.SinglePremiumTopUp1 = 0 AndAlso quote.Input.SinglePremiumPartSurrender1 = 0 AndAlso quote.Input.SinglePremiumRegularIncome = 0 Then
            Frame5.Visible = False
        Else
            Frame5.Visible = True

        End If
        SSTab1.SelectedIndex = 3
        ' The title changes only while the result frame is visible. If neither option is checked,
        ' the existing title is kept.
        If fmeRetireResult.Visible Then
            If optNetto.Checked Then
                fmeRetireResult.Text = "Ergebnis - Netto"
            End If
            If optBrutto.Checked Then
                fmeRetireResult.Text = "Ergebnis - Brutto"
            End If
        End If
    End Sub


    ''' <summary>
    ''' The growth-group items are built by concatenating numbers, so 1.5 is formatted with the
    ''' current culture's decimal separator. Because that text is saved and later matched, the
    ''' culture affects the lookup. Index 0 and index 1 match the two rate lists that
    ''' RefreshGrowthRate builds.
    ''' </summary>
    Protected Overrides Sub FillCombos()
        LoadCombo(cmbGender, 1060)
        LoadCombo(cmbDurationCode, 2492)

        cmbFundGrowthGroup.Items.Clear()
        cmbFundGrowthGroup.Items.Add(0 & "; " & 1.5 & "; " & 6 & "; " & 8 & "%")
        cmbFundGrowthGroup.Items.Add(1.5 & "; " & 4 & "; " & 6 & "; " & 8 & "%")
        LoadCombo(cmbTopUpMonth1, 1804)
        LoadCombo(cmbTopUpMonth2, 1804)
        LoadCombo(cmbPartialSurrMonth1, 1804)
        LoadCombo(cmbPartialSurrMonth2, 1804)
        LoadCombo(cmbSinglePremiumRegularIncomeFrequency, 1045)
        LoadCombo(cmbRegIncomeBeginMonth, 1804)
        LoadCombo(cmbRegIncomeEndMonth, 1804)
    End Sub

    ''' <summary>
    ''' Shows and configures the broker commission choices with the same flag pattern that
    ''' EnableBrokerCommissionOptions uses to enable them.
    ''' </summary>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        MainForm.BrokerCommissionConfig(True)
        MainForm.ShowBrokerCommissions(True, False, True, True, True, False, False, False, False, False, False, False)
    End Sub

    Protected Overrides Sub EnableBrokerCommissionOptions()
        MainForm.BrokerCommissionEnable(True, False, True, True, True, False, False, False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' The order of steps matters here. Each Refresh call rebuilds a combo's items before its saved
    ''' value is selected. FundGrowthGroup is resolved before RefreshGrowthRate reads it.
    ''' ResetExtras loads year lists and defaults before the saved extras overwrite them.
    ''' </summary>
    Protected Overrides Sub PopulateForm()
        ' A QuoteRef of 0 is treated as a new quote, and the title comes from label 6302.
        If StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
        Else
            Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
        End If

        dtDateofBirth.Text = StartInputData.LifeAssured.DateOfBirth.NDateToUIString
        lblDisplayAgeAtCommencement.Text = StartInputData.AgeAtCommencement.BlankForZero
        ' A stored gender of 0 selects index 0, and any other value selects index 1. GetQuoteInput
        ' stores the index back as a string.
        If StartInputData.LifeAssured.Gender.ToInt32 = 0 Then
            cmbGender.SelectedIndex = 0
        Else
            cmbGender.SelectedIndex = 1
        End If

        dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString

        ' A zero premium is shown as an empty box instead of a formatted zero.
        If StartInputData.SinglePremium = 0 Then
            txtSinglePremium.Text = String.Empty
        Else
            txtSinglePremium.Text = StartInputData.SinglePremium.ToEuroStringFormat
        End If

        cmbDurationCode.SelectedIndex = StartInputData.DurationCode

        RefreshAgeTerm(StartInputData)
        cmbRetirementAgeOrTerm.SelectedIndex = modSharedFunctionality.GetIndex(cmbRetirementAgeOrTerm, StartInputData.RetirementAgeOrTerm.ToString)

        RefreshGuaranteedPeriod(StartInputData)
        cmbGuaranteedPeriod.SelectedIndex = modSharedFunctionality.GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString)
        ' The saved group text is mapped back to a combo index and written into StartInputData so
        ' RefreshGrowthRate sees it. A negative result clears the selection, and RefreshGrowthRate
        ' then builds the second rate list, because its test is for exactly 0.
        StartInputData.FundGrowthGroup = modSharedFunctionality.GetIndex(cmbFundGrowthGroup, StartInputData.FundGrowthGroupText)
        cmbFundGrowthGroup.SelectedIndex = StartInputData.FundGrowthGroup
        RefreshGrowthRate(StartInputData)
        ' This replaces the selection RefreshGrowthRate made with the position of the saved rate
        ' text.
        StartInputData.FundGrowthRate = modSharedFunctionality.GetIndex(cmbFundGrowthRate, StartInputData.FundGrowthRateText)
        cmbFundGrowthRate.SelectedIndex = StartInputData.FundGrowthRate
        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode)
        ResetExtras(StartInputData)

        cmbTopUpMonth1.SelectedIndex = StartInputData.TopUpMonth1
        Dim currentIndex As Integer = modSharedFunctionality.GetIndex(cmbTopUpYear1, StartInputData.TopUpYear1.ToString)
        ' When the saved year is not in the rebuilt year list, the first year is selected.
        cmbTopUpYear1.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        txtSinglePremiumTopUp1.Text = StartInputData.SinglePremiumTopUp1.ToEuroStringFormat
        cmbTopUpMonth2.SelectedIndex = StartInputData.TopUpMonth2
        currentIndex = modSharedFunctionality.GetIndex(cmbTopUpYear2, StartInputData.TopUpYear2.ToString)
        cmbTopUpYear2.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        txtSinglePremiumTopUp2.Text = StartInputData.SinglePremiumTopUp2.ToEuroStringFormat
        cmbPartialSurrMonth1.SelectedIndex = StartInputData.PartialSurrMonth1
        currentIndex = modSharedFunctionality.GetIndex(cmbPartialSurrYear1, StartInputData.PartialSurrYear1.ToString)
        cmbPartialSurrYear1.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        txtSinglePremiumPartSurrender1.Text = StartInputData.SinglePremiumPartSurrender1.ToEuroStringFormat
        cmbPartialSurrMonth2.SelectedIndex = StartInputData.PartialSurrMonth2
        currentIndex = modSharedFunctionality.GetIndex(cmbPartialSurrYear2, StartInputData.PartialSurrYear2.ToString)
        cmbPartialSurrYear2.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)

        txtSinglePremiumPartSurrender2.Text = StartInputData.SinglePremiumPartSurrender2.ToEuroStringFormat
        cmbSinglePremiumRegularIncomeFrequency.SelectedIndex = StartInputData.SinglePremiumRegularIncomeFrequency - 1
        cmbRegIncomeBeginMonth.SelectedIndex = StartInputData.RegIncomeBeginMonth
        currentIndex = modSharedFunctionality.GetIndex(cmbRegIncomeBeginYear, StartInputData.RegIncomeBeginYear.ToString)
        cmbRegIncomeBeginYear.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        ' The end-month list is filtered by frequency before matching. The stored full-list
        ' position is turned into month text through the begin-month combo, and that text is found
        ' in the filtered list. RegIncomeEndMonth must therefore be a valid index into the
        ' begin-month items.
        Full_Months_Filter(cmbRegIncomeEndMonth, cmbSinglePremiumRegularIncomeFrequency.SelectedIndex)
        currentIndex = modSharedFunctionality.GetIndex(cmbRegIncomeEndMonth, cmbRegIncomeBeginMonth.Items(StartInputData.RegIncomeEndMonth).ToString)
        cmbRegIncomeEndMonth.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        currentIndex = modSharedFunctionality.GetIndex(cmbRegIncomeEndYear, StartInputData.RegIncomeEndYear.ToString)
        cmbRegIncomeEndYear.SelectedIndex = IIf(currentIndex < 0, 0, currentIndex)
        txtSinglePremiumRegularIncome.Text = StartInputData.SinglePremiumRegularIncome.ToEuroStringFormat

        PopulateFunds(StartInputData)

        'optNetto is selected by default
        If StartInputData.QuoteRef = 0 Then
            StartInputData.FundGrowthRateType = GrowthRateGroupType.Netto
        End If

        ' If the stored type is neither Netto nor Bruto, neither option button is changed.
        Select Case StartInputData.FundGrowthRateType
            Case GrowthRateGroupType.Netto
                optNetto.Checked = True
            Case GrowthRateGroupType.Bruto
                optBrutto.Checked = True
        End Select

        ' Runs after the Netto or Brutto option has been set, so growth rates follow the restored
        ' type.
        SetGrowthRates(StartInputData)

        ' ResetExtras has already called EnableExtras. This second call uses the state after the
        ' saved extras values are in place.
        EnableExtras(StartInputData)

    End Sub
    ''' <summary>
    ''' Nothing happens when no fund selection is stored. Single funds check rbSF and fill the fund
    ''' combos. A managed portfolio fills the same combos without checking a button. APM checks
    ''' rbAPM, and the remaining choices change nothing.
    ''' </summary>
    Private Sub PopulateFunds(startInputData As FKP_Input)
        If startInputData.FundSelection.HasValue Then

            Select Case startInputData.FundSelection.Value
                Case FundSelection.SingleFunds
                    rbSF.Checked = True
                    PopulateSingleFunds(startInputData)

                Case FundSelection.ManagedPortfolio
                    PopulateSingleFunds(startInputData)
                Case FundSelection.DynamicAlgorithm
                Case FundSelection.NotSelected
                Case FundSelection.APM
                    rbAPM.Checked = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' For each fund, the combo named "cb" plus the fund type is searched for in nested controls;
    ''' that combo must exist, or the lookup fails. The percentage is appended and index 0 is
    ''' selected, so the first item is shown even if the combo already held items.
    ''' </summary>
    Private Sub PopulateSingleFunds(startInputData As FKP_Input)
        For Each value In startInputData.Funds
            'grpSingleFunds
            Dim comboFund As ComboBox = CType(grpSingleFunds.Controls.Find("cb" & value.type.ToString(), True)(0), ComboBox)
            comboFund.Items.Add(value.percentage)
            comboFund.SelectedIndex = 0
        Next
    End Sub
    ''' <summary>
    ''' Returns early when the results tab page is no longer in the tab control. In that case the
    ''' commission reset and the main form notification are both skipped.
    ''' </summary>
    Protected Overrides Sub ClearCalculationOutput(ByVal resetComission As Boolean)
        If SSTab1.Contains(_SSTab1_TabPage3) = False Then Return

        lblMonthlyAnnVal.Text = String.Empty
        lblMatVal.Text = String.Empty
        lblSinglePremAmt.Text = String.Empty

        ShowTabPages(3, False)

        If resetComission = True Then MainForm.BrokerCommissionSelect(CommissionOptions.VP)

        MainForm.QuoteOutputCleared()
    End Sub
    ''' <summary>
    ''' This form always reports that it is not rated.
    ''' </summary>
    Protected Overrides Function IsRated() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Re-reads the whole form through GetQuoteInput on each call. The validation result drives
    ''' both the main form's calculation switch and the visibility of the drawdown label.
    ''' </summary>
    Protected Overrides Sub EnableCalculation()
        Dim quoteInput As FKP_Input = GetQuoteInput()
        Dim result As ValidationResult = FKP_Rules.IsValidQuoteInput(quoteInput)

        MainForm.EnableCalculation(result.IsValid)

        lblPolicyDrawDown.Visible = result.IsValid
    End Sub
    ''' <summary>
    ''' Rebuilds the list from FKP_Rules and keeps the input's value when it is still in the range,
    ''' or falls back to the first entry. An empty range leaves no selection.
    ''' </summary>
    Private Sub RefreshAgeTerm(quoteInput As FKP_Input)
        cmbRetirementAgeOrTerm.Items.Clear()
        Dim retirementAges As List(Of Integer) = FKP_Rules.GetRetireDurationCodeRange(quoteInput)
        For Each retirementage As Integer In retirementAges
            cmbRetirementAgeOrTerm.Items.Add(retirementage)
        Next
        If cmbRetirementAgeOrTerm.Items.Count > 0 Then
            Dim currentIndex As Integer = modSharedFunctionality.GetIndex(cmbRetirementAgeOrTerm, quoteInput.RetirementAgeOrTerm.ToString)
            If currentIndex < 0 Then
                cmbRetirementAgeOrTerm.SelectedIndex = 0
            Else
                cmbRetirementAgeOrTerm.SelectedIndex = currentIndex
            End If


        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the list, then selects the input's saved period if it is present, otherwise "5",
    ''' otherwise the first entry. An empty range leaves the combo blank, which GetQuoteInput stores
    ''' as -1.
    ''' </summary>
    Private Sub RefreshGuaranteedPeriod(quoteInput As FKP_Input)
        cmbGuaranteedPeriod.Items.Clear()
        Dim guaranteedPeriodRange As List(Of Integer) = FKP_Rules.GetGuaranteePeriodRange(quoteInput)
        Dim defaultlIndex As Integer = -1

        If guaranteedPeriodRange.Count > 0 Then
            For Each guaranteedPeriod As Integer In guaranteedPeriodRange
                cmbGuaranteedPeriod.Items.Add(guaranteedPeriod)
            Next
            defaultlIndex = modSharedFunctionality.GetIndex(cmbGuaranteedPeriod, quoteInput.GuaranteedPeriod.ToString)
            If defaultlIndex < 0 Then defaultlIndex = modSharedFunctionality.GetIndex(cmbGuaranteedPeriod, "5")
            If defaultlIndex < 0 Then defaultlIndex = 0

            cmbGuaranteedPeriod.SelectedIndex = defaultlIndex
        End If
    End Sub

    ''' <summary>
    ''' Only a FundGrowthGroup of exactly 0 gives the list starting at 0%; any other value gives the
    ''' one starting at 1.5%. When the saved text is not found, index 2 is selected, which is "6%"
    ''' in both lists.
    ''' </summary>
    Private Sub RefreshGrowthRate(quoteInput As FKP_Input)
        cmbFundGrowthRate.Items.Clear()

        If quoteInput.FundGrowthRateType = GrowthRateGroupType.Bruto Then
        End If
        If quoteInput.FundGrowthGroup = 0 Then
            cmbFundGrowthRate.Items.Add(0 & "%")
            cmbFundGrowthRate.Items.Add(1.5 & "%")
            cmbFundGrowthRate.Items.Add(6 & "%")
            cmbFundGrowthRate.Items.Add(8 & "%")
        Else
            cmbFundGrowthRate.Items.Add(1.5 & "%")
            cmbFundGrowthRate.Items.Add(4 & "%")
            cmbFundGrowthRate.Items.Add(6 & "%")
            cmbFundGrowthRate.Items.Add(8 & "%")
        End If

        Dim defaultlIndex As Integer = modSharedFunctionality.GetIndex(cmbFundGrowthRate, quoteInput.FundGrowthRateText)
        If defaultlIndex < 0 Then defaultlIndex = 2
        cmbFundGrowthRate.SelectedIndex = defaultlIndex

    End Sub


    ''' <summary>
    ''' Clears error markers 0 to 4 and reloads every year combo from the policy start date and
    ''' term. It then resets all extras to their first entries or blanks, leaving the income
    ''' frequency unselected so GetQuoteInput stores 0.
    ''' </summary>
    Private Sub ResetExtras(quoteInput As FKP_Input)
        ToggleErrorMarkers(0, False)
        ToggleErrorMarkers(1, False)
        ToggleErrorMarkers(2, False)
        ToggleErrorMarkers(3, False)
        ToggleErrorMarkers(4, False)

        LoadYearCombo(cmbTopUpYear1, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)
        LoadYearCombo(cmbTopUpYear2, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)
        LoadYearCombo(cmbPartialSurrYear1, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)
        LoadYearCombo(cmbPartialSurrYear2, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)
        LoadYearCombo(cmbRegIncomeBeginYear, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)
        LoadYearCombo(cmbRegIncomeEndYear, quoteInput.PolicyStartDate, quoteInput.PolicyTermMonths)


        cmbTopUpMonth1.SelectedIndex = 0 '-- Default is January

        cmbTopUpYear1.SelectedIndex = 0
        txtSinglePremiumTopUp1.Text = String.Empty
        cmbTopUpMonth2.SelectedIndex = 0
        cmbTopUpYear2.SelectedIndex = 0
        txtSinglePremiumTopUp2.Text = String.Empty
        cmbPartialSurrMonth1.SelectedIndex = 0
        cmbPartialSurrYear1.SelectedIndex = 0
        txtSinglePremiumPartSurrender1.Text = String.Empty
        cmbPartialSurrMonth2.SelectedIndex = 0
        cmbPartialSurrYear2.SelectedIndex = 0
        txtSinglePremiumPartSurrender2.Text = String.Empty
        cmbSinglePremiumRegularIncomeFrequency.SelectedIndex = -1
        cmbRegIncomeBeginMonth.SelectedIndex = 0
        cmbRegIncomeBeginYear.SelectedIndex = 0
        cmbRegIncomeEndMonth.SelectedIndex = 0
        cmbRegIncomeEndYear.SelectedIndex = 0
        txtSinglePremiumRegularIncome.Text = String.Empty

        EnableExtras(quoteInput)
    End Sub

End Class
End Namespace

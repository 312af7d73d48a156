' Holds the event handlers of the GNB quote form for premium type, calculation basis, premium
' frequency, term, waiver of premium and BU controls, plus helpers that lay out the BU/WOP loading
' rows and show or hide the tab pages. Most handlers return at once while SuppressEvents is set,
' and the form raises that flag around its own reformatting or programmatic selections. A typical
' change clears the old calculation output, builds a fresh GNB_Input with GetQuoteInput, passes it
' to a GNB_Rules check, shows any result and then calls ResetControls, EnableCalculation or
' RefreshForm. Validating handlers set Cancel to hold focus on a control whose value fails a rule.
' BenefitOptionsRefreshControls decides which benefits are allowed, then runs SetBUOptions and
' SetUpRatings and finishes with ShowTabPages.
Option Compare Text

Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.QuariNia.SharedFunctionality

Namespace Products.GNB

Partial Friend Class FrmGNB
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    ''' <summary>
    ''' Checks the policy start date against date of birth and age. On failure it cancels validation
    ''' so focus stays here, and resets the text to the default start date. On success the age at
    ''' commencement is recomputed before the controls that depend on it are reset.
    ''' </summary>
    Private Sub dtPolicyStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating
        If SuppressEvents = True Then Exit Sub

        ' The failure branch exits before SetAgeAtCommencement, so a rejected date never feeds
        ' into the age.
        If Valid_DOB_Age_Comm_Date() = False Then
            eventArgs.Cancel = True
            dtPolicyStartDate.Text = GetDefaultPolicyStartDate()
            Exit Sub
        End If


        SetAgeAtCommencement()

        ResetControls()
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' All three premium-type options share one status-bar text, looked up by the fixed tag 140
    ''' instead of each control's own Tag.
    ''' </summary>
    Private Sub optPremiumType_Enter() Handles optBothPremiumTypes.Enter, optRegularPremium.Enter, optSinglePremium.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(140))
    End Sub

    Private Sub optSinglePremium_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles optSinglePremium.Validating
        If SuppressEvents Then Exit Sub

        EnableBrokerCommissionOptions()
    End Sub

    ''' <summary>
    ''' One handler for all three premium-type options. When single or both premium types is chosen
    ''' while one of the four listed commission variants is active, the user is told that the
    ''' variant is not possible with single premiums, and the commission is switched back to
    ''' BROKER_COMMISSION_NB through MainForm. Only after that are the controls, commission options
    ''' and benefit indexation reset.
    ''' </summary>
    Private Sub PremiumOption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSinglePremium.CheckedChanged, optRegularPremium.CheckedChanged, optBothPremiumTypes.CheckedChanged
        If SuppressEvents Then Exit Sub

        ' A regular-only premium skips the check, so those commission variants stay selectable
        ' with regular premiums.
        If optSinglePremium.Checked Or optBothPremiumTypes.Checked Then
            If BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_1_EXT_VERGUETUNG _
                Or BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_2_EXT_VERGUETUNG _
                Or BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_3_EXT_VERGUETUNG _
                Or BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BDC1_UND_BDC1X _
                Then
                ShowError("Die Tarifvariante " & BrokerCommissionCode.ToString & " ist bei Einmalbeiträgen nicht möglich.")
                MainForm.BrokerCommissionSelect(QuariNia.Enums.CommissionOptions.BROKER_COMMISSION_NB, Nothing)
            End If
        End If

        ResetControls()
        EnableBrokerCommissionOptions()
        ResetBenefitIndexation()
    End Sub

    Private Sub optRegularPremium_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles optRegularPremium.Validating
        If SuppressEvents Then Exit Sub

        EnableBrokerCommissionOptions()
    End Sub

    ''' <summary>
    ''' Repeats the commission-variant check from PremiumOption_CheckedChanged when the both-types
    ''' option is validated. It runs even if that option is not checked, so any option focus change
    ''' with one of these variants active resets the commission.
    ''' </summary>
    Private Sub optBothPremiumTypes_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles optBothPremiumTypes.Validating
        If SuppressEvents Then Exit Sub

        If BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_1_EXT_VERGUETUNG _
        OrElse BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_2_EXT_VERGUETUNG _
        OrElse BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BCN_3_EXT_VERGUETUNG _
        OrElse BrokerCommissionCode = QuariNia.Enums.CommissionOptions.BDC1_UND_BDC1X Then

            ShowError("Die Tarifvariante " & BrokerCommissionCode.ToString & " ist bei Einmalbeiträgen nicht möglich.")
            MainForm.BrokerCommissionSelect(QuariNia.Enums.CommissionOptions.BROKER_COMMISSION_NB, Nothing)
        End If

        EnableBrokerCommissionOptions()
    End Sub


    ''' <summary>
    ''' Runs when focus leaves the premium-type frame, and shows an informational text only when
    ''' both premium types are selected.
    ''' </summary>
    Private Sub optQuote_Leave() Handles Frame1.Leave
        If SuppressEvents Then Exit Sub

        If optBothPremiumTypes.Checked = True Then ShowInfo(MelvaVel.Localisation.GetText(15667))
    End Sub

    ''' <summary>
    ''' The amount is cleared because its format depends on the basis, with decimals for index 0 and
    ''' whole numbers otherwise, so a value typed under one basis is not kept under the other.
    ''' </summary>
    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        txtCalculationBasisAmount.Text = String.Empty
        ClearCalculationOutput(True)
        ResetControls()
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' SuppressEvents is raised around the reformatting so that the TextChanged handler, which
    ''' checks the flag, does not treat the display change as user input and call ControlChange or
    ''' RefreshForm.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Enter
        SuppressEvents = True
        If cmbCalculationBasis.SelectedIndex = 0 Then
            ' Basis index 0 shows the amount with decimals, every other basis as an integer. Enter
            ' passes False as the last argument and Leave passes True.
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, False)
        Else
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsInteger, False)
        End If
        SuppressEvents = False
        MainForm.UpdateStatusMessage(GetLabelForTag(txtCalculationBasisAmount.Tag))
    End Sub

    Private Sub txtCalculationBasisAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
        ' Rejects a keystroke by setting Handled. The decimal flag passed is the same
        ' basis-index-0 test that picks the double display, so decimals can be typed only under
        ' that basis.
        If Not NumericCheck(eventArgs.KeyChar, txtCalculationBasisAmount.Text, cmbCalculationBasis.SelectedIndex = 0, txtCalculationBasisAmount.SelectionLength(), txtCalculationBasisAmount.SelectionStart()) Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Counts as a user edit only when SuppressEvents is off, which is why Enter and Leave raise
    ''' the flag while they reformat.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged
        If SuppressEvents = False Then
            ControlChange()
            RefreshForm(True, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Reformats the amount for display on leaving, again under SuppressEvents so TextChanged
    ''' ignores the change.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Leave
        SuppressEvents = True
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, True)
        Else
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsInteger, True)
        End If
        SuppressEvents = False
    End Sub

    ''' <summary>
    ''' Checks the amount against the premium or target rules before the controls are reset and the
    ''' calculation button state is recomputed.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating
        If SuppressEvents = False Then
            CheckPremiumOrTarget()
            ResetControls()
            EnableCalculation()
            RefreshForm(True, True, False)
        End If
    End Sub

    Private Sub cmbPremiumFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ControlChange()

        ResetControls()

        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' Does nothing when GetPremiumType returns 0. Otherwise it runs the premium/target check, then
    ''' validates the calculation basis amount on a fresh input. A failure is only shown, and Cancel
    ''' is not set. On success the premium limits are shown for the amount parsed from its euro
    ''' text.
    ''' </summary>
    Private Sub cmbPremiumFrequency_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbPremiumFrequency.Validating
        If SuppressEvents Then Exit Sub

        If GetPremiumType() = 0 Then Exit Sub

        CheckPremiumOrTarget()

        EnableCalculation()

        Dim errorMessage As String = String.Empty
        Dim quoteInput = GetQuoteInput()
        Dim validationResult = TalriLia.Products.GNB.GNB_Rules.IsValid_CalculationBasisAmount(quoteInput)

        If Not validationResult.IsValid Then
            ShowResult(validationResult)
        Else
            ShowPremiumLimits(EuroStringToDouble(txtCalculationBasisAmount.Text))
        End If
    End Sub

    ''' <summary>
    ''' Unlike the calculation-basis field, the single-premium field does not raise SuppressEvents
    ''' here, and its TextChanged handler does not check the flag, so this reformatting also reaches
    ''' RefreshForm.
    ''' </summary>
    Private Sub txtSinglePremium_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Enter
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, False)
        Else
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsInteger, False)
        End If
        MainForm.UpdateStatusMessage(GetLabelForTag(txtSinglePremium.Tag))
    End Sub

    Private Sub txtSinglePremium_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSinglePremium.KeyPress
        If Not NumericCheck(eventArgs.KeyChar, txtSinglePremium.Text, cmbCalculationBasis.SelectedIndex = 0, txtSinglePremium.SelectionLength(), txtSinglePremium.SelectionStart()) Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Any text that IsNumeric rejects is wiped, so pasted or partial non-numeric input leaves the
    ''' field empty rather than kept.
    ''' </summary>
    Private Sub txtSinglePremium_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.TextChanged
        If IsNumeric(txtSinglePremium.Text) Then
            RefreshForm(True, True, False)
        Else
            txtSinglePremium.Text = String.Empty
        End If
    End Sub

    Private Sub txtSinglePremium_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Leave
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, True)
        Else
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsInteger, True)
        End If
    End Sub

    ''' <summary>
    ''' Validates only a non-empty single premium. A failed result and a passing result that still
    ''' carries messages are both shown, and Cancel is never set, so focus can always leave the
    ''' field. The form is refreshed after every outcome.
    ''' </summary>
    Private Sub txtSinglePremium_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremium.Validating
        Dim quoteInput = GetQuoteInput()
        If Not String.IsNullOrEmpty(txtSinglePremium.Text) Then
            Dim validationResult = TalriLia.Products.GNB.GNB_Rules.IsValid_SinglePremium(quoteInput)
            If Not validationResult.IsValid Then
                ShowResult(validationResult)
            ElseIf validationResult.Messages.Count > 0 Then
                ShowResult(validationResult)
            Else
                RefreshForm(True, True, False)
            End If
        End If
        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' A new duration code changes what the retirement age or term combo offers, so that list is
    ''' rebuilt from the current input before the calculation state is updated.
    ''' </summary>
    Private Sub cmbDurationCode_SelectIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDurationCode.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        SetUpRetirementAgeOrTerm(GetQuoteInput())
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' The guaranteed-period choices depend on the selected age or term, so they are rebuilt from a
    ''' fresh input after the old output is cleared.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRetirementAgeOrTerm.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        ResetControls()

        Dim quoteInput = GetQuoteInput()
        SetupGuaranteedPeriod(quoteInput)

        RefreshForm(True, True, False)
    End Sub

    Private Sub cmbRetirementAgeOrTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRetirementAgeOrTerm.Validating
        If SuppressEvents Then Exit Sub

        CheckAgeOrTerm()
        EnableCalculation()
    End Sub

    Private Sub cmbGuaranteedPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGuaranteedPeriod.SelectedIndexChanged
        If SuppressEvents Then Exit Sub


        ClearCalculationOutput(True)
    End Sub


    ''' <summary>
    ''' Toggling the shortened premium payment term invalidates any result already shown, so the
    ''' output is cleared before the controls are reset.
    ''' </summary>
    Private Sub chkShortenedPremiumPaymentTerm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.CheckStateChanged
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        ResetControls()
        EnableCalculation()
    End Sub

    Private Sub txtShortenedPremiumPaymentTerm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShortenedPremiumPaymentTerm.KeyPress
        ' The term is a whole number, so the decimal flag passed to NumericCheck is always False
        ' here.
        If Not NumericCheck(e.KeyChar, txtShortenedPremiumPaymentTerm.Text, False, txtShortenedPremiumPaymentTerm.SelectionLength, txtShortenedPremiumPaymentTerm.SelectionStart()) Then e.Handled = True
    End Sub

    Private Sub txtShortenedPremiumPaymentTerm_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtShortenedPremiumPaymentTerm.TextChanged
        If SuppressEvents Then Exit Sub

        ' Empty or non-numeric text is cleared. Only numeric text counts as a change.
        If Not String.IsNullOrEmpty(txtShortenedPremiumPaymentTerm.Text) AndAlso IsNumeric(txtShortenedPremiumPaymentTerm.Text) Then
            ControlChange()
        Else
            txtShortenedPremiumPaymentTerm.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' An invalid shortened term is cleared, the messages are shown and validation is cancelled to
    ''' keep focus. A valid term triggers the premium/target check only for premium types other than
    ''' periodic, then a refresh.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtShortenedPremiumPaymentTerm.Validating
        If SuppressEvents Then Exit Sub

        Dim input = GetQuoteInput()
        Dim validationResult = TalriLia.Products.GNB.GNB_Rules.IsValid_ShortenedPremiumPaymentTerm(input)
        If Not validationResult.IsValid Then
            txtShortenedPremiumPaymentTerm.Text = String.Empty
            ShowResult(validationResult)
            eventArgs.Cancel = True
            Exit Sub
        End If

        If GetPremiumType() <> PremiumType.PT_PERIODIC Then CheckPremiumOrTarget()

        RefreshForm(True, False, False)
    End Sub

    Private Sub chkShortenedPremiumPaymentTerm_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.Enter
        ' Enter and Leave switch the checkbox between two OLE system colour values so the focused
        ' box stands out. The same pair is used for the non-smoker box.
        chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
        MainForm.UpdateStatusMessage(GetLabelForTag(chkShortenedPremiumPaymentTerm.Tag))
    End Sub

    Private Sub chkShortenedPremiumPaymentTerm_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.Leave
        chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
    End Sub

    Private Sub chkNonSmoker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.CheckStateChanged
        RefreshForm(True, True, False)
    End Sub

    Private Sub chkNonSmoker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Enter
        chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
        ' This box's Tag is converted to Int32 before the label lookup, while other controls pass
        ' Tag as it is.
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(chkIsNonSmoker.Tag)))
    End Sub

    Private Sub chkNonSmoker_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Leave
        chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
    End Sub

    Private Sub cmbFundGrowthRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        If Len(txtCalculationBasisAmount.Text) > 0 AndAlso cmbCalculationBasis.SelectedIndex = 0 AndAlso GetPremiumType() <> PremiumType.PT_PERIODIC Then
            CheckPremiumOrTarget()
        End If
    End Sub

    ''' <summary>
    ''' Clears the output and, when an amount is entered under basis index 0 for a premium type
    ''' other than periodic, rechecks premium or target, because the indexation rate changes that
    ''' figure. Benefit indexation is reset in every case.
    ''' </summary>
    Private Sub cmbIndexationRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIndexationRate.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        If Len(txtCalculationBasisAmount.Text) > 0 And cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> PremiumType.PT_PERIODIC Then
            CheckPremiumOrTarget()
        End If
        ResetBenefitIndexation()
    End Sub

    Private Sub cmbInflationRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        If Len(txtCalculationBasisAmount.Text) > 0 And cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> PremiumType.PT_PERIODIC Then
            CheckPremiumOrTarget()
        End If
    End Sub

    ''' <summary>
    ''' A waiver-of-premium change only triggers a refresh. The BU/WOP dependent controls are
    ''' rearranged by the refresh logic.
    ''' </summary>
    Private Sub cmbWaiverOfPremium_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWaiverOfPremium.SelectedIndexChanged
        RefreshForm(True, False, False)
    End Sub

    Private Sub txtPercentAddWOP_KeyPress(ByVal eventSender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPercentAddWOP.KeyPress
        If Not NumericCheck(e.KeyChar, txtPercentAddWOP.Text, False, txtPercentAddWOP.SelectionLength, txtPercentAddWOP.SelectionStart()) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Clears non-numeric text like the other numeric fields. It also recomputes the calculation
    ''' state even when the text was rejected.
    ''' </summary>
    Private Sub txtPercentAddWOP_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtPercentAddWOP.TextChanged
        If SuppressEvents Then Exit Sub

        If Not String.IsNullOrEmpty(txtPercentAddWOP.Text) AndAlso IsNumeric(txtPercentAddWOP.Text) Then
            ControlChange()
        Else
            txtPercentAddWOP.Text = String.Empty
        End If
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' A failing waiver-of-premium check cancels validation and selects all the text, so the user
    ''' can retype the value at once.
    ''' </summary>
    Private Sub txtPercentAddWOP_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPercentAddWOP.Validating
        If SuppressEvents Then Exit Sub

        Dim input = GetQuoteInput()
        Dim validationResult = TalriLia.Products.GNB.GNB_Rules.IsValid_WavierOfPremium(input)

        If Not validationResult.IsValid Then
            eventArgs.Cancel = True
            txtPercentAddWOP.SelectAll()
            ShowResult(validationResult)
        Else
            EnableCalculation()
        End If
    End Sub

    Private Sub cmdInfo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Enter
        MainForm.UpdateStatusMessage("Für zusätzliche Informationen bitte klicken.")
    End Sub

    Private Sub cmdInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Click
        ' The term information is shown in the extra-large dialog and the waiver-of-premium
        ' information in the medium one.
        ShowInfo(RTF.RichTextFileNames.Terminfo, InfoDialogSize.Extra_Large)
    End Sub

    Private Sub cmdInfo2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo2.Click
        ShowInfo(RTF.RichTextFileNames.Wopinfo, InfoDialogSize.Medium)
    End Sub

    ''' <summary>
    ''' Reloads the occupations from the data layer into the combo on each call, showing each item's
    ''' Description. No default is selected, unlike education and desk-work allocation.
    ''' </summary>
    Private Sub SetupOccupationsCombo()
        cmbOccupation.Items.Clear()
        Occupations = modDataAccess.OccupationsGet()
        cmbOccupation.Items.AddRange(Occupations.ToArray)
        cmbOccupation.DisplayMember = "Description"
    End Sub

    ''' <summary>
    ''' Loads the education levels and selects the entry whose IsDefault is True. If none is marked
    ''' default, Find yields Nothing and the combo has no selection.
    ''' </summary>
    Private Sub SetupEducationCombo()
        Education = modDataAccess.GetLevelOfEducationList()
        cmbEducation.Items.Clear()
        cmbEducation.Items.AddRange(Education.ToArray)
        cmbEducation.DisplayMember = "Description"
        cmbEducation.SelectedItem = Education.Find(Function(p) p.IsDefault = True)
    End Sub

    ''' <summary>
    ''' Same pattern as education, for the desk-work allocation percentages.
    ''' </summary>
    Private Sub SetupDeskWorkAllocationCombo()
        DeskWorkAllocation = modDataAccess.GetDeskWorkAllocationPercents()
        cmbDeskWorkAllocation.Items.Clear()
        cmbDeskWorkAllocation.Items.AddRange(DeskWorkAllocation.ToArray)
        cmbDeskWorkAllocation.DisplayMember = "Description"
        cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(Function(p) p.IsDefault = True)
    End Sub

    ''' <summary>
    ''' RefreshForm runs first so that the claim-end-age list is then rebuilt from input that
    ''' reflects the new BU choice.
    ''' </summary>
    Private Sub cmbBU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBU.SelectedIndexChanged
        RefreshForm(True, False, False)
        SetUpBURetirementAge(GetQuoteInput())
    End Sub

    ''' <summary>
    ''' Rebuilds the claim-end-age list from the range that GNB_Rules writes into startAge and
    ''' endAge. A startAge of 0 means no range, and the claim end age is then set to 0 on the passed
    ''' input. For a range of 60 to 67 the combo gets eight entries.
    ''' </summary>
    Private Sub SetUpBURetirementAge(ByVal quoteInput As QuariNia.Products.GNB.GNB_Input)
        cmbClaimEndAge.Items.Clear()
        Dim startAge As Integer = 0
        Dim endAge As Integer = 0
        TalriLia.Products.GNB.GNB_Rules.GetRetirementAgeRange(quoteInput, startAge, endAge)
        If startAge > 0 Then
            Dim i As Integer = 0
            For i = startAge To endAge
                cmbClaimEndAge.Items.Add(i)
            Next

            ' A stored age inside the range, such as 63 with the range above, is reselected with
            ' events suppressed, and the previous flag is restored afterwards instead of forced
            ' off. An age outside it falls back to endAge, 67 in that example, and that selection
            ' is made without suppression.
            If quoteInput.BUBenefit.ClaimEndAge >= startAge AndAlso quoteInput.BUBenefit.ClaimEndAge <= endAge Then
                Dim suppressEventsRet As Boolean = SuppressEvents
                SuppressEvents = True
                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, quoteInput.BUBenefit.ClaimEndAge.ToString)
                SuppressEvents = suppressEventsRet
            Else
                quoteInput.BUBenefit.ClaimEndAge = endAge
                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, endAge.ToString)
            End If
        Else
            quoteInput.BUBenefit.ClaimEndAge = 0
        End If

        ' The coverage end age for the life assured is a nullable value, and the field is blanked
        ' when the rules give none.
        If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured) IsNot Nothing Then
            txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value.ToString()
        Else
            txtCoverageEndAge.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Pages 1, 2 and 4 simply follow showPage. Pages 3 and 5 can be shown only when net is
    ''' selected and AppMode is "IRE01", a comparison that ignores case under Option Compare Text,
    ''' and are forced hidden otherwise. Indexes outside 1 to 5, including 0, do nothing.
    ''' </summary>
    Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
        Select Case pageIndex
            Case 1
                TabPageShowHide(TabMain1, Tab1, showPage)
            Case 2
                TabPageShowHide(TabMain1, Tab2, showPage)
            Case 3
                If optNetto.Checked Then
                    If showPage Then
                        If AppMode = "IRE01" Then
                            TabPageShowHide(TabMain1, Tab3, showPage)
                        Else
                            TabPageShowHide(TabMain1, Tab3, False)
                        End If
                    Else
                        TabPageShowHide(TabMain1, Tab3, showPage)
                    End If
                Else
                    TabPageShowHide(TabMain1, Tab3, False)
                End If
            Case 4
                TabPageShowHide(TabMain1, Tab4, showPage)
            Case 5
                If optNetto.Checked Then
                    If showPage Then
                        If AppMode = "IRE01" Then
                            TabPageShowHide(TabMain1, Tab5, showPage)
                        Else
                            TabPageShowHide(TabMain1, Tab5, False)
                        End If
                    Else
                        TabPageShowHide(TabMain1, Tab5, showPage)
                    End If
                Else
                    TabPageShowHide(TabMain1, Tab5, False)
                End If
        End Select

    End Sub

    Private Sub BenefitOptionsRefreshControls()
        Dim message As String = String.Empty
        Dim quoteInput = GetQuoteInput()
        ' Without a start date, or with one more than three months before today, every page from 2
        ' upward is hidden and no benefit options are evaluated. For example a start date four
        ' months back is earlier than Today.AddMonths(-3).
        If Not quoteInput.PolicyStartDate.HasValue Then
            ShowTabPages(2, False)
            Exit Sub
        ElseIf quoteInput.PolicyStartDate.Value < Today.AddMonths(-3) Then
            ShowTabPages(2, False)
            Exit Sub
        End If

        ' Benefit options are evaluated only once the personal details pass validation. Otherwise
        ' pages 2 to 5 are hidden.
        If TalriLia.Products.GNB.GNB_Rules.IsValid_Personal_Details(quoteInput).IsValid Then

            '' Enable/disable the controls related with BU/WOP options
            Dim isAllowedBU = TalriLia.Products.GNB.GNB_Rules.IsAllowed_BU(quoteInput)
            Dim isSelectableWOP = TalriLia.Products.GNB.GNB_Rules.IsSelectable_WaiverOfPremium(quoteInput)
            Dim isAllowedWOP = TalriLia.Products.GNB.GNB_Rules.IsAllowed_WaiverOfPremium(quoteInput)

            '' Waiver of premium
            cmbWaiverOfPremium.Enabled = isSelectableWOP

            ' BU
            cmbBU.Enabled = isAllowedBU

            ' With BU or WOP allowed, pages 1 and 2 are shown. Otherwise only pages up to 1 are
            ' shown, and the pages above are left as they are.
            If (isAllowedBU Or isAllowedWOP) Then
                ShowTabPages(2, True)
            Else
                ShowTabPages(1, True)
            End If

            '' Deselect the controls where the option is not allowed
            If Not isAllowedBU Then
                cmbBU.SelectedIndex = 0
                If Not isAllowedWOP Then
                    cmbWaiverOfPremium.SelectedIndex = 0
                End If
            Else
                ' When BU is allowed and chosen, the waiver-of-premium combo follows WOP
                ' permission, with index 1 if allowed and 0 if not.
                If quoteInput.BUBenefit.HasBenefit Then
                    If isAllowedWOP Then
                        cmbWaiverOfPremium.SelectedIndex = 1
                    Else
                        cmbWaiverOfPremium.SelectedIndex = 0
                    End If
                End If
            End If

            ' Input is read again because the selections above may have changed, so the WOP and BU
            ' checks below see the updated choices.
            quoteInput = GetQuoteInput()

            '' Wop Inflation
            CmbWopIndexationRate.Enabled = quoteInput.WOPBenefit.HasBenefit

            SetBUOptions(quoteInput)
            SetUpRatings(quoteInput)

            ' Read once more after SetBUOptions and SetUpRatings have adjusted controls, so the
            ' WOP group and page 3 decisions use the current state.
            quoteInput = GetQuoteInput()

            ' This runs after SetBUOptions, so when WOP is chosen the group is enabled only if
            ' the occupation passes validation.
            If quoteInput.WOPBenefit.HasBenefit Then
                grpWOP.Enabled = TalriLia.Products.GNB.GNB_Rules.IsValid_Occupation(quoteInput).IsValid
                grpWOP.Visible = True
            Else
                grpWOP.Enabled = False
                grpWOP.Visible = False
            End If

            ' Page 3 is shown only for a quote with benefits in IRE01 mode that is not a single
            ' premium. Otherwise pages 3 to 5 are hidden.
            ShowTabPages(3, quoteInput.HasBenefits AndAlso AppMode = "IRE01" AndAlso Not quoteInput.PremiumType = PremiumType.PT_SINGLE)
        Else
            ShowTabPages(2, False)
        End If
    End Sub

    ''' <summary>
    ''' Showing walks upward from 0 to refIndex, and hiding walks downward from 5 to refIndex. For
    ''' example ShowTabPages(2, False) hides pages 5, 4, 3 and 2, while ShowTabPages(2, True) shows
    ''' pages 1 and 2, since index 0 has no page.
    ''' </summary>
    Public Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)
        Dim i As Integer = 0
        If show Then
            For i = 0 To refIndex
                ShowTabPage(i, True)
            Next
        Else
            For i = 5 To refIndex Step -1
                ShowTabPage(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets BU and waiver of premium to their first entries and empties the WOP per-mille loading
    ''' fields, unless events are suppressed.
    ''' </summary>
    Private Sub BenefitOptionsClear()
        If SuppressEvents Then Exit Sub
        cmbBU.SelectedIndex = 0
        cmbWaiverOfPremium.SelectedIndex = 0
        txtWOP_PerMilleAddition.Text = String.Empty
        txtWOP_PerMilleDuration.Text = String.Empty
    End Sub

    ''' <summary>
    ''' In net mode with IRE01, the WOP per-mille fields are locked, the BU loading fields follow
    ''' whether BU is chosen, and the BU per-mille duration opens only for a positive per-mille
    ''' addition. Outside net mode every loading field is emptied. Net mode in any other AppMode
    ''' leaves them untouched.
    ''' </summary>
    Private Sub CheckLoadings()

        If optNetto.Checked Then
            If AppMode = "IRE01" Then
                Dim quoteInput = GetQuoteInput()
                txtWOP_PerMilleAddition.Enabled = False
                txtWOP_PerMilleDuration.Enabled = False

                txtBU_PercentAdd.Enabled = quoteInput.BUBenefit.HasBenefit
                txtBU_PerMilleAddition.Enabled = quoteInput.BUBenefit.HasBenefit
                txtBU_PerMilleDuration.Enabled = quoteInput.BUBenefit.PerMilleAdd > 0
            End If
        Else
            txtBU_PercentAdd.Text = String.Empty
            txtBU_PerMilleAddition.Text = String.Empty
            txtBU_PerMilleDuration.Text = String.Empty
            txtWOP_PerMilleAddition.Text = String.Empty
            txtWOP_PerMilleDuration.Text = String.Empty
            txtWOP_PercentAdd.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' The occupation frame appears when either BU or WOP is chosen, while the calculation details
    ''' appear only for BU. A failed occupation check disables education, desk-work allocation, the
    ''' education info button, the WOP group and the calculation details together.
    ''' </summary>
    Private Sub SetBUOptions(ByVal input As QuariNia.Products.GNB.GNB_Input)
        Dim validationResult As ValidationResult

        fmeOccupation.Enabled = input.BUBenefit.HasBenefit OrElse input.WOPBenefit.HasBenefit
        fmeOccupation.Visible = input.BUBenefit.HasBenefit OrElse input.WOPBenefit.HasBenefit
        fmeCalculationDetails.Visible = input.BUBenefit.HasBenefit

        validationResult = TalriLia.Products.GNB.GNB_Rules.IsValid_Occupation(input)

        cmbEducation.Enabled = validationResult.IsValid
        cmbDeskWorkAllocation.Enabled = validationResult.IsValid
        cmdEducationInfo.Enabled = validationResult.IsValid
        grpWOP.Enabled = validationResult.IsValid
        fmeCalculationDetails.Enabled = validationResult.IsValid

        grpWOP.Visible = input.WOPBenefit.HasBenefit

        ' The WOP group sits lower, at 322, when the BU block is shown above it, and at 208 when
        ' it stands alone. Without WOP its position is left unchanged, and it is hidden anyway.
        If input.BUBenefit.HasBenefit AndAlso input.WOPBenefit.HasBenefit Then
            grpWOP.Top = 322
        ElseIf input.WOPBenefit.HasBenefit Then
            grpWOP.Top = 208
        End If

        txtBU_PerMilleAddition.Enabled = input.BUBenefit.HasBenefit
        txtBU_PerMilleDuration.Enabled = input.BUBenefit.HasBenefit AndAlso input.BUBenefit.PerMilleAdd <> 0
        txtBU_PercentAdd.Enabled = input.BUBenefit.HasBenefit
    End Sub

    ''' <summary>
    ''' Stacks the visible loading rows from the top, each at 50 + 30 × yPos. With BU and WOP both
    ''' chosen, BU sits at 80, WOP at 110 and the instructions at 140. With only WOP, WOP moves up
    ''' to 80. With neither, the instructions sit at 80.
    ''' </summary>
    Private Sub SetUpRatings(ByVal quoteInput As GNB_Input)
        Dim yPos As Integer = 1
        Dim frameBase As Integer = 50
        Dim frameMult As Integer = 30

        lblBURating.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PercentAdd.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PerMilleDuration.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PerMilleAddition.Visible = quoteInput.BUBenefit.HasBenefit

        lblWOP_Rating.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PercentAdd.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PerMilleAddition.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PerMilleDuration.Visible = quoteInput.WOPBenefit.HasBenefit

        If quoteInput.BUBenefit.HasBenefit Then
            lblBURating.Top = frameBase + frameMult * yPos
            txtBU_PercentAdd.Top = frameBase + frameMult * yPos
            txtBU_PerMilleAddition.Top = frameBase + frameMult * yPos
            txtBU_PerMilleDuration.Top = frameBase + frameMult * yPos

            ' The BU per-mille duration is usable only once a per-mille addition has been entered.
            ' Without one it is emptied and locked, so no stale duration remains.
            If Not String.IsNullOrEmpty(txtBU_PerMilleAddition.Text) Then
                txtBU_PerMilleDuration.Enabled = True
            Else
                txtBU_PerMilleDuration.Text = String.Empty
                txtBU_PerMilleDuration.Enabled = False
            End If
            yPos = yPos + 1
        End If

        If quoteInput.WOPBenefit.HasBenefit Then
            lblWOP_Rating.Top = frameBase + frameMult * yPos
            txtWOP_PercentAdd.Top = frameBase + frameMult * yPos
            txtWOP_PerMilleAddition.Top = frameBase + frameMult * yPos
            txtWOP_PerMilleDuration.Top = frameBase + frameMult * yPos
            yPos = yPos + 1
        End If

        lblLoadingsInstructions.Top = frameBase + frameMult * yPos
    End Sub

    ''' <summary>
    ''' Keeps the Cancel value the event arrived with across the refresh.
    ''' </summary>
    Private Sub cmbBU_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbBU.Validating
        Dim oldSuppressEvents As Boolean = e.Cancel
        RefreshForm(True, False, False)
        e.Cancel = oldSuppressEvents
    End Sub

End Class

End Namespace

' Event handlers for the GNP quote form's input controls: most of them read the current entries
' into a GNP_Input through GetQuoteInput, run the matching GNP_Rules check, show the
' ValidationResult and then call RefreshForm. Enter and GotFocus handlers bring the control's tab
' page forward and put a status text on the main form, mostly looked up from the control's Tag.
' The SuppressEvents flag is shared across the file: FrmGNP_Load holds it True while the controls
' are filled, so handlers that test it stay silent, then clears it and refreshes once. The
' _dobChanged field links the date-of-birth TextChanged and Validating handlers, and the
' premium-type radio buttons switch whole groups of controls on and off. Option Compare Text makes
' the file's = and <> string tests case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.TalriLia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.RTF
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.MelvaVel

Namespace Products.GNP
Partial Friend Class FrmGNP

    Inherits QuoteForm

#Region " Infinity: Dynamic methods "

    ''' <summary>
    ''' Cancel is saved before RefreshForm and written back afterwards, so the event leaves with the
    ''' same Cancel value it arrived with.
    ''' </summary>
    Private Sub cmbFundGrowthRate_Validating(ByVal Eventsender As System.Object, ByVal EventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = EventArgs.Cancel
        RefreshForm()
        EventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The form is refreshed before the input is read. The premium is rechecked only when an amount
    ''' is typed, events are live, the first calculation basis is chosen and the premium is not
    ''' single. Because the condition joins its parts with And rather than AndAlso, GetPremiumType()
    ''' is called even when an earlier part is already False. On failure the result is shown, the
    ''' form is refreshed again and the first tab page is brought back.
    ''' </summary>
    Private Sub cmbInflationRate_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        RefreshForm()
        Dim vQuoteData As GNP_Input = GetQuoteInput()
        If Len(txtCalculationBasisAmount.Text) > 0 And Not SuppressEvents _
            And cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> PremiumType.Single Then
            Dim vIsValid As ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(vQuoteData)
            If vIsValid.IsValid = False Then
                modSharedFunctionality.ShowResult(vIsValid)
                RefreshForm()
                SSTab1.SelectedTab = _SSTab1_TabPage0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The status text comes from Me.ActiveControl.Tag rather than from the combo box itself.
    ''' Convert.ToInt32 gives 0 for a Nothing Tag and throws for non-numeric text.
    ''' </summary>
    Private Sub cmbInflationRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SSTab1.SelectedTab = _SSTab1_TabPage0
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(Me.ActiveControl.Tag)))
    End Sub

    Private Sub cmbInflationRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        RefreshForm()
    End Sub

    ''' <summary>
    ''' As focus arrives here, the single premium typed earlier is checked, but only while its box
    ''' is enabled. The first message's text gets " Einmalbeitrag" appended, so an invalid result is
    ''' expected to carry at least one message. The check only warns and changes nothing.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRetirementAgeOrTerm.Enter
        Dim quoteData As GNP_Input = GetQuoteInput
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(cmbRetirementAgeOrTerm.Tag)))
        Dim result As ValidationResult
        If txtSinglePremium.Enabled Then
            result = GNP_Rules.IsValid_SinglePremium(quoteData)
            If Not result.IsValid Then
                ShowError(result.Messages(0).DisplayText & " Einmalbeitrag")
            Else
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' The guarantee period list is rebuilt from the product rules and the age at retirement. The
    ''' input is read after RefreshForm has run.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRetirementAgeOrTerm.SelectedIndexChanged

        RefreshForm()
        Dim quoteData As GNP_Input = GetQuoteInput
        SetupGuaranteePeriod(cmbGuaranteedPeriod, GNP_Rules.GetProductRules(quoteData), quoteData.AgeAtRetirement)

    End Sub

    ''' <summary>
    ''' ShowResult is called whether or not the age or term is valid, and Cancel is never set, so
    ''' focus always moves on.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRetirementAgeOrTerm.Validating
        Dim quotedata As GNP_Input = GetQuoteInput()

        Dim result As ValidationResult
        result = GNP_Rules.IsValid_Age_Or_Term(quotedata)
        ShowResult(result)
        RefreshForm()

    End Sub

    Private Sub cmbCalculationBasis_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(cmbCalculationBasis.Tag)))
    End Sub

    ''' <summary>
    ''' This handler and cmbPremiumFrequency_ClickEvent below both call RefreshForm, so a click that
    ''' picks a new entry can refresh twice.
    ''' </summary>
    Private Sub cmbPremiumFrequency_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged
        RefreshForm()
    End Sub

    Private Sub cmbPremiumFrequency_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPremiumFrequency.Click
        RefreshForm()
    End Sub

    Private Sub cmbPremiumFrequency_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPremiumFrequency.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(cmbPremiumFrequency.Tag)))
    End Sub

    ''' <summary>
    ''' The premium is rechecked under the same condition as the inflation-rate click, minus the
    ''' text-length and SuppressEvents tests. A valid premium shows its limits, using the amount box
    ''' parsed by EuroStringToDouble. RefreshForm runs only inside this branch.
    ''' </summary>
    Private Sub cmbPremiumFrequency_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbPremiumFrequency.Validating
        Dim vQuoteData As GNP_Input = GetQuoteInput()

        If cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> PremiumType.Single Then
            Dim vIsValid As ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(vQuoteData)
            If vIsValid.IsValid = False Then
                ShowResult(vIsValid)
            Else
                ShowPremiumLimits(modExtensionMethods.EuroStringToDouble(txtCalculationBasisAmount.Text))
            End If
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Opens the Terminfo rich-text file in the extra-large info dialog.
    ''' </summary>
    Private Sub cmdI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Click
        ShowInfo(RichTextFileNames.Terminfo, InfoDialogSize.Extra_Large)
    End Sub

    Private Sub cmdInfo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInfo.Enter
        MainForm.UpdateStatusMessage("Für zusätzliche Informationen bitte klicken.")
    End Sub

    ''' <summary>
    ''' Handles txtLifeCoverBenefit.TextChanged despite its name.
    ''' </summary>
    Private Sub txtDeathBenefit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLifeCoverBenefit.TextChanged
        RefreshForm(False, False)
    End Sub

    ''' <summary>
    ''' The box switches to the unformatted integer mode (second argument False) and selects all its
    ''' text, so typing replaces the value. The Validating handler switches back to formatted
    ''' display (True) after a valid entry.
    ''' </summary>
    Private Sub txtLifeCoverBenefit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLifeCoverBenefit.Enter

        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(txtLifeCoverBenefit.Tag)))
        SSTab1.SelectedTab = _SSTab1_TabPage1
        txtLifeCoverBenefit.DisplayMoneyMode(DisplayType.AsInteger, False)
        txtLifeCoverBenefit.SelectAll()
        RefreshForm(True, False)
    End Sub

    ''' <summary>
    ''' A key that NumericCheck rejects is marked Handled, so it never reaches the text. The third
    ''' argument is False here, as for the other whole-number boxes.
    ''' </summary>
    Private Sub txtLifeCoverBenefit_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLifeCoverBenefit.KeyPress
        If NumericCheck(e.KeyChar, txtLifeCoverBenefit.Text, False, txtLifeCoverBenefit.SelectionLength, txtLifeCoverBenefit.SelectionStart) = False Then
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Empty text skips the rule and is accepted. A failing value is cleared and focus is held
    ''' through Cancel. For example, if an entry fails, the box is emptied and focus stays; leaving
    ''' again with the empty box then passes, because the check is skipped.
    ''' </summary>
    Private Sub txtLifeCoverBenefit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLifeCoverBenefit.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim quoteData As GNP_Input = GetQuoteInput

        If Len(txtLifeCoverBenefit.Text) > 0 Then
            Dim result As ValidationResult = GNP_Rules.IsValid_LifeCover(quoteData)
            If Not result.IsValid Then
                ' TabAction is run after the clear so the tab state is brought up to date before
                ' focus is held.
                Cancel = True
                modSharedFunctionality.ShowResult(result)
                txtLifeCoverBenefit.Text = String.Empty
                TabAction()
            Else
                Call txtLifeCoverBenefit.DisplayMoneyMode(DisplayType.AsInteger, True)

            End If
        End If

        RefreshForm(True, False)
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Any edit to the shortened term throws away the shown calculation output and disables
    ''' calculation. While SuppressEvents is set, edits made in code leave the output alone.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtShortenedPremiumPaymentTerm.TextChanged
        If SuppressEvents Then
            Exit Sub
        End If
        ClearCalculationOutput(True)
        MainForm.EnableCalculation(False)


    End Sub

    ''' <summary>
    ''' The pay term is checked first. A failure clears the box and cancels, keeping focus here. A
    ''' valid term rechecks the regular or target premium, which the new term can affect, but that
    ''' result only warns. RefreshForm runs in both branches, but not while events are suppressed.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtShortenedPremiumPaymentTerm.Validating

        If SuppressEvents Then
            Exit Sub
        End If
        Dim quoteData As GNP_Input = GetQuoteInput()

        Dim result As ValidationResult = GNP_Rules.IsValid_PayTerm(quoteData)
        If Not result.IsValid Then
            txtShortenedPremiumPaymentTerm.Text = String.Empty
            modSharedFunctionality.ShowResult(result)
            eventArgs.Cancel = True
        Else
            If GetPremiumType() <> PremiumType.Single Then
                result = GNP_Rules.IsValid_Regular_Or_Target_Premium(quoteData)
                If result.IsValid = False Then
                    modSharedFunctionality.ShowResult(result)
                End If
            End If

        End If
        RefreshForm()
    End Sub

    Private Sub txtShortenedPremiumPaymentTerm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShortenedPremiumPaymentTerm.KeyPress
        If NumericCheck(e.KeyChar, txtShortenedPremiumPaymentTerm.Text, False, txtShortenedPremiumPaymentTerm.SelectionLength, txtShortenedPremiumPaymentTerm.SelectionStart) = False Then
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text is wiped. An emptied box also takes the wiping branch, because
    ''' IsNumeric("") is False, so RefreshForm is not called when the field is cleared.
    ''' </summary>
    Private Sub txtDisabilityBenefit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityBenefit.TextChanged
        If IsNumeric(txtDisabilityBenefit.Text) = True Then
            RefreshForm(True, False)
        Else
            txtDisabilityBenefit.Text = String.Empty

        End If
    End Sub

    Private Sub txtDisabilityBenefit_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisabilityBenefit.KeyPress
        If NumericCheck(e.KeyChar, txtDisabilityBenefit.Text, False, txtDisabilityBenefit.SelectionLength, txtDisabilityBenefit.SelectionStart) = False Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtDisabilityBenefit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityBenefit.Leave
        RefreshForm(True, False)

    End Sub

    Private Sub txtDisabilityBenefit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityBenefit.Enter

        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(txtDisabilityBenefit.Tag)))
        Call txtDisabilityBenefit.DisplayMoneyMode(DisplayType.AsInteger, False)
        SSTab1.SelectedTab = _SSTab1_TabPage1
        txtDisabilityBenefit.SelectAll()

    End Sub

    ''' <summary>
    ''' The rule runs only when the input reports a disability benefit. It compares the disability
    ''' sum with the life cover sum, both taken as Double. Any failure greys out, disables and
    ''' empties the disability term box, even when the benefit box was already empty. A pass
    ''' re-enables the term box. When there is no benefit, neither branch runs and only the refresh
    ''' happens.
    ''' </summary>
    Private Sub txtDisabilityBenefit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDisabilityBenefit.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim quoteData As GNP_Input = GetQuoteInput

        If quoteData.DisabilityBenefit.HasBenefit Then
            Dim result As ValidationResult = GNP_Rules.IsValid_DisabilityBenefit(CDbl(quoteData.DisabilityBenefit.SumAssured), CDbl(quoteData.LifeCoverBenefit.SumAssured))
            If Not result.IsValid Then
                If Len(txtDisabilityBenefit.Text) > 0 Then
                    Cancel = True 'Suppress if empty
                    modSharedFunctionality.ShowResult(result)
                    txtDisabilityBenefit.Text = String.Empty

                End If
                txtDisabilityTerm.Enabled = False
                ' The same grey is used for the disabled boxes in optPremiumTypes_CheckedChanged.
                txtDisabilityTerm.BackColor = Drawing.ColorTranslator.FromOle(&HE0E0E0)
                If txtDisabilityTerm.Text <> "" Then
                    txtDisabilityTerm.Text = String.Empty
                End If
            Else
                txtDisabilityTerm.Enabled = True
                txtDisabilityTerm.BackColor = Drawing.Color.White
                Cancel = False
                Call txtDisabilityBenefit.DisplayMoneyMode(DisplayType.AsInteger, True)

            End If
        End If
        RefreshForm(True, False)
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Same pattern as the disability benefit box: any non-numeric text, including an empty box, is
    ''' wiped, and only numeric text refreshes the form.
    ''' </summary>
    Private Sub txtDisabilityTerm_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityTerm.TextChanged
        If IsNumeric(txtDisabilityTerm.Text) = True Then
            RefreshForm(True, False)
        Else
            txtDisabilityTerm.Text = String.Empty

        End If

    End Sub

    Private Sub txtDisabilityTerm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityTerm.Enter

        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(txtDisabilityTerm.Tag)))
        SSTab1.SelectedTab = _SSTab1_TabPage1
        txtDisabilityTerm.SelectAll()

    End Sub

    Private Sub txtDisabilityTerm_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisabilityTerm.KeyPress
        If NumericCheck(e.KeyChar, txtDisabilityTerm.Text, False, txtDisabilityTerm.SelectionLength, txtDisabilityTerm.SelectionStart) = False Then
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' A failing term is cleared and reported, but eventArgs.Cancel is never assigned here, so
    ''' focus moves on either way.
    ''' </summary>
    Private Sub txtDisabilityTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDisabilityTerm.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim quoteData As GNP_Input = GetQuoteInput()


        Dim result As ValidationResult = GNP_Rules.IsValid_DisabilityTerm(quoteData)
        If Not result.IsValid Then
            txtDisabilityTerm.Text = String.Empty
            modSharedFunctionality.ShowResult(result)

        End If
        RefreshForm(True, False)

    End Sub

    ''' <summary>
    ''' Selecting all the text lets the user retype the whole date.
    ''' </summary>
    Private Sub dtPolicyStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.GotFocus
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(dtPolicyStartDate.Tag)))
        dtPolicyStartDate.SelectAll()
    End Sub

    Private Sub dtPolicyStartDate_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtPolicyStartDate.TextChanged
        RefreshForm()
    End Sub

    ''' <summary>
    ''' The rule checks date of birth, age and start date together. On failure the start date is
    ''' reset to GetDefaultPolicyStartDate and focus is held. Setting Text raises
    ''' dtPolicyStartDate_Change, which refreshes the form. On success the age at commencement is
    ''' shown and the retirement ages are set up before the age-based display.
    ''' </summary>
    Private Sub dtPolicyStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim quoteData As GNP_Input = GetQuoteInput
        Dim result As ValidationResult = GNP_Rules.IsValid_DOB_Age_Comm_Date(quoteData)
        If Not result.IsValid Then
            modSharedFunctionality.ShowResult(result)
            dtPolicyStartDate.Text = QuariNia.SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate().ToString
            Cancel = True
        Else
            lblDisplayAgeAtCommencement.Text = quoteData.AgeAtCommencement.ToString()
            Cancel = False
            SetupRetireAge()
            SetDisplayBasedOnAgeAtEntry()

        End If

        RefreshForm()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The first tab page is selected only when another page is showing.
    ''' </summary>
    Private Sub dtDateofBirth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDateofBirth.GotFocus
        If SSTab1.SelectedIndex <> 0 Then
            SSTab1.SelectedTab = _SSTab1_TabPage0
        End If
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(dtDateofBirth.Tag)))
        dtDateofBirth.SelectAll()

    End Sub

    ''' <summary>
    ''' The old age display is blanked because it no longer matches the date. _dobChanged tells
    ''' dtDateofBirth_Validating that a real edit happened, so the follow-up setup runs only then.
    ''' While SuppressEvents is set, none of this happens.
    ''' </summary>
    Private Sub dtDateofBirth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtDateofBirth.TextChanged
        If Not SuppressEvents Then
            lblDisplayAgeAtCommencement.Text = String.Empty
            RefreshForm()
            _dobChanged = True

        End If
    End Sub

    ''' <summary>
    ''' The rule is evaluated before the SuppressEvents test. When events are suppressed, the
    ''' handler leaves without touching Cancel or _dobChanged. On failure focus is held and the text
    ''' is selected for retyping. On success the age is shown. Only when _dobChanged is set are the
    ''' age-based display and the retirement ages rebuilt. SetUpBURetirementAge gets the input read
    ''' before that RefreshForm. For example, tabbing through the date without typing only updates
    ''' the age label.
    ''' </summary>
    Private Sub dtDateofBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtDateofBirth.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim quoteData As GNP_Input = GetQuoteInput
        Dim result As ValidationResult = GNP_Rules.IsValid_DOB_Age_Comm_Date(quoteData)
        If SuppressEvents Then Exit Sub
        If Not result.IsValid Then
            Cancel = True
            modSharedFunctionality.ShowResult(result)
            lblDisplayAgeAtCommencement.Text = String.Empty
            dtDateofBirth.SelectAll()
        Else
            Cancel = False
            lblDisplayAgeAtCommencement.Text = quoteData.AgeAtCommencement.ToString()
            If _dobChanged Then
                RefreshForm()
                SetDisplayBasedOnAgeAtEntry()
                SetupRetireAge()
                SetUpBURetirementAge(quoteData)
            End If
        End If
        ' Reset after every unsuppressed validation, valid or not, so a later pass without edits
        ' skips the setup.
        _dobChanged = False
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' SuppressEvents stays True through localizing, filling, configuring and populating, so the
    ''' change and validation handlers that test it ignore the values set in code. Focus and
    ''' selection go to the date of birth before the flag is cleared. One RefreshForm with three
    ''' arguments then brings the form up to date.
    ''' </summary>
    Private Sub FrmGNP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SuppressEvents = True

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        modSharedFunctionality.Localize(Me)
        Call FillCombos()
        Call ShowCobes()
        ConfigureBrokerCommissionOptions()
        Call ConfigureControls()
        PopulateForm()
        EnableBrokerCommissionOptions()
        dtDateofBirth.Focus()
        dtDateofBirth.SelectAll()
        SuppressEvents = False
        RefreshForm(False, False, True)
    End Sub

    ''' <summary>
    ''' Unlike the other amount boxes, an empty box is allowed here and refreshes the form. Only
    ''' non-numeric text is wiped.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged
        If IsNumeric(txtCalculationBasisAmount.Text) Or String.IsNullOrEmpty(txtCalculationBasisAmount.Text) Then
            RefreshForm()
        Else
            txtCalculationBasisAmount.Text = String.Empty

        End If
    End Sub

    ''' <summary>
    ''' The first calculation basis edits as a Double, the others as an Integer. KeyPress passes
    ''' True for decimals under exactly the same condition, and Leave formats the same way, so the
    ''' edit, the key filter and the display agree.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Enter

        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, False)
        Else
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsInteger, False)
        End If

        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(txtCalculationBasisAmount.Tag)))

    End Sub

    Private Sub txtCalculationBasisAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress

        If NumericCheck(eventArgs.KeyChar, txtCalculationBasisAmount.Text, cmbCalculationBasis.SelectedIndex = 0, txtCalculationBasisAmount.SelectionLength, txtCalculationBasisAmount.SelectionStart) = False Then eventArgs.Handled = True
    End Sub

    Private Sub txtCalculationBasisAmount_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Leave
        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        Else
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsInteger, True)
        End If
    End Sub

    ''' <summary>
    ''' ShowResult is called whatever the result, and Cancel is never set, so the user is told but
    ''' focus still moves on.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating
        If Not SuppressEvents Then
            Dim quoteData As GNP_Input = GetQuoteInput
            Dim result As ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(quoteData)
            modSharedFunctionality.ShowResult(result)
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' The display mode follows the calculation basis, as for the amount box. In both-types mode
    ''' with the first basis and a regular amount typed, that premium is checked on arrival here.
    ''' </summary>
    Private Sub txtSinglePremium_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Enter
        Dim quoteData As GNP_Input = GetQuoteInput
        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsDouble, False)
        Else
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsInteger, False)
        End If

        If optBothPremiumTypes.Checked And txtCalculationBasisAmount.Text <> "" Then
            If cmbCalculationBasis.SelectedIndex = 0 Then
                Dim result As ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(quoteData)
                If Not result.IsValid Then
                    modSharedFunctionality.ShowResult(result)
                End If
            End If
        End If

        ' Text containing "." is rewritten as a whole number. CInt rounds halves to even, so 2.5
        ' becomes 2 and 3.5 becomes 4. InStr with CompareMethod.Text matches Option Compare Text.
        If InStr(1, txtSinglePremium.Text, ".", CompareMethod.Text) > 0 Then
            txtSinglePremium.Text = CInt(modExtensionMethods.EuroStringToDouble(txtSinglePremium.Text)).ToEuroStringFormat
        End If

        RefreshForm()
        ' DoEvents lets queued window messages be processed before the status text is set.
        System.Windows.Forms.Application.DoEvents()
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(txtSinglePremium.Tag)))


    End Sub

    ''' <summary>
    ''' Unlike txtCalculationBasisAmount, an empty box is not accepted here: IsNumeric("") is False,
    ''' so clearing takes the wiping branch.
    ''' </summary>
    Private Sub txtSinglePremium_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.TextChanged
        If IsNumeric(txtSinglePremium.Text) Then
            RefreshForm()
        Else
            txtSinglePremium.Text = String.Empty
        End If

    End Sub

    Private Sub txtSinglePremium_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSinglePremium.KeyPress
        If NumericCheck(e.KeyChar, txtSinglePremium.Text, cmbCalculationBasis.SelectedIndex = 0, txtSinglePremium.SelectionLength, txtSinglePremium.SelectionStart) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSinglePremium_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Leave
        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsDouble, True)
        Else
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsInteger, True)
        End If
    End Sub

    ''' <summary>
    ''' Empty text skips the rule. A valid result that still carries messages is shown too. A clean
    ''' valid entry refreshes twice, once in the Else branch and once at the end. Cancel is never
    ''' set.
    ''' </summary>
    Private Sub txtSinglePremium_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremium.Validating
        Dim quoteData As GNP_Input = GetQuoteInput()

        If String.IsNullOrEmpty(txtSinglePremium.Text) = False Then

            Dim result As ValidationResult = GNP_Rules.IsValid_SinglePremium(quoteData)
            If Not result.IsValid Then
                modSharedFunctionality.ShowResult(result)
            ElseIf result.Messages.Count > 0 Then
                modSharedFunctionality.ShowResult(result)
            Else
                RefreshForm()
            End If
        End If
        RefreshForm()
    End Sub

    ''' <summary>
    ''' Handles the Enter event of the age-at-commencement display.
    ''' </summary>
    Private Sub numAgeLast_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDisplayAgeAtCommencement.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(lblDisplayAgeAtCommencement.Tag)))
    End Sub

    ''' <summary>
    ''' Each tab switch runs TabAction.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        Static preTabIndex As Integer = SSTab1.SelectedIndex
        TabAction()

    End Sub
#End Region

#Region " Infinity: New "
    Private Sub cmbFundGrowthGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Text As [String] = String.Empty

        Dim quoteData As GNP_Input = GetQuoteInput()

        Dim result As ValidationResult

    End Sub

    ''' <summary>
    ''' One handler serves all three premium-type buttons. CheckedChanged fires for a button being
    ''' cleared as well as one being set, so it can run more than once per switch. Each run rebuilds
    ''' the state from whichever button is currently Checked, so repeated runs give the same result.
    ''' The shortened-term box is unchecked first, whatever the new type.
    ''' </summary>
    Private Sub optPremiumTypes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSinglePremium.CheckedChanged, optBothPremiumTypes.CheckedChanged, optRegularPremium.CheckedChanged
        Me.chkShortenedPremiumPaymentTerm.CheckState = CheckState.Unchecked
        If optSinglePremium.Checked Then
            txtCalculationBasisAmount.Text = String.Empty
            txtSinglePremium.Text = String.Empty
            cmbIndexationRate.SelectedIndex = 0
            cmbIndexationRate.Enabled = False
            cmbPremiumFrequency.Enabled = False
            chkShortenedPremiumPaymentTerm.Enabled = False
            cmbWaiverOfPremium.Enabled = False
            txtDisabilityBenefit.Enabled = False
            txtDisabilityBenefit.BackColor = Drawing.ColorTranslator.FromOle(&HE0E0E0)
            txtDisabilityTerm.Enabled = False
            txtDisabilityTerm.BackColor = Drawing.ColorTranslator.FromOle(&HE0E0E0)
            ' With a single premium, the first calculation basis takes the amount in the single
            ' premium box, and the other bases take it in the calculation basis box.
            If cmbCalculationBasis.SelectedIndex = 0 Then
                txtCalculationBasisAmount.Enabled = False
                txtSinglePremium.Enabled = True
            Else
                txtCalculationBasisAmount.Enabled = True
                txtSinglePremium.Enabled = False
            End If

            cmbCalculationBasis.Enabled = True
            Me.chkSinglePremiumTopUp.Visible = False
            Me.ctlTopUp.Visible = False
            Me.lblShortenedPremiumPaymentTerm.Visible = True
            Me.chkShortenedPremiumPaymentTerm.Visible = True
            Me.ctlVersicherungMsgLabel.Visible = False
        ElseIf optRegularPremium.Checked Then
            txtSinglePremium.Text = String.Empty
            txtSinglePremium.Enabled = False
            txtCalculationBasisAmount.Enabled = True
            cmbPremiumFrequency.Enabled = True
            chkShortenedPremiumPaymentTerm.Enabled = True
            cmbIndexationRate.Enabled = True
            ' Index 1 is set only when the list has items, which guards against assigning an index
            ' to an empty list.
            If cmbIndexationRate.Items.Count > 0 Then
                cmbIndexationRate.SelectedIndex = 1
            End If

            cmbCalculationBasis.Enabled = True
            Me.chkSinglePremiumTopUp.Visible = False
            Me.ctlTopUp.Visible = False
            Me.lblShortenedPremiumPaymentTerm.Visible = True
            Me.chkShortenedPremiumPaymentTerm.Visible = True
            Me.ctlVersicherungMsgLabel.Visible = True
        ElseIf optBothPremiumTypes.Checked Then

            txtSinglePremium.Enabled = True
            txtCalculationBasisAmount.Enabled = True
            cmbPremiumFrequency.Enabled = True
            chkShortenedPremiumPaymentTerm.Enabled = True
            cmbIndexationRate.Enabled = True
            If cmbIndexationRate.Items.Count > 0 Then
                cmbIndexationRate.SelectedIndex = 1
            End If

            ' Both premium types force the first calculation basis and lock it, which keeps the
            ' decimal entry mode on both amount boxes.
            cmbCalculationBasis.SelectedIndex = 0
            cmbCalculationBasis.Enabled = False

            Me.chkSinglePremiumTopUp.Visible = False
            Me.ctlTopUp.Visible = False
            Me.lblShortenedPremiumPaymentTerm.Visible = True
            Me.chkShortenedPremiumPaymentTerm.Visible = True
            Me.ctlVersicherungMsgLabel.Visible = True

        End If

        ' The commission check runs after the refresh and retirement setup. The listed broker
        ' commission codes are refused for single or combined premiums: the user sees an error and
        ' the main form is switched to AB10 before the commission options are re-enabled.
        RefreshForm()
        SetupRetireAge()
        If optSinglePremium.Checked = True Or optBothPremiumTypes.Checked = True Then

            If BrokerCommissionCode = Enums.CommissionOptions.BC95 OrElse BrokerCommissionCode = Enums.CommissionOptions.VV70 OrElse _
                BrokerCommissionCode = Enums.CommissionOptions.reducedBC OrElse _
                 BrokerCommissionCode = Enums.CommissionOptions.noCommission_VV50 Then
                modSharedFunctionality.ShowError("Die Tarifvariante " & BrokerCommissionCode.ToString & " ist bei Einmalbeiträgen nicht möglich.")
                MainForm.BrokerCommissionSelect(Enums.CommissionOptions.AB10, Nothing)
            End If

        End If
        EnableBrokerCommissionOptions()

    End Sub

    Private Sub optSinglePremium_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSinglePremium.GotFocus
        ' Uses a fixed tag number instead of reading the control's Tag.
        MainForm.UpdateStatusMessage(GetLabelForTag(140))

    End Sub

#End Region

#Region " Infinity: Old controls"

    ''' <summary>
    ''' One Enter handler for all fifteen loading boxes. It brings up the third tab page (index 2)
    ''' only when that page is not already showing, then shows a fixed prompt.
    ''' </summary>
    Private Sub _txtLoading_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    txtWOP_PercentAdd.Enter, txtWOP_PerMilleDuration.Enter, txtWOP_PerMilleAddition.Enter, _
                    txtDB_PercentAdd.Enter, txtDB_PerMilleDur.Enter, txtDB_PerMilleAdd.Enter, _
                    txtLC_PercentAdd.Enter, txtLC_PerMilleDur.Enter, txtLC_PerMilleAdd.Enter, _
                    txtCI_PercentAdd.Enter, txtCI_PerMilleDuration.Enter, txtCI_PerMilleAddition.Enter, _
                    txtBU_PercentAdd.Enter, txtBU_PerMilleDuration.Enter, txtBU_PerMilleAddition.Enter

        If SSTab1.SelectedIndex <> 2 Then SSTab1.SelectedTab = _SSTab1_TabPage2
        MainForm.UpdateStatusMessage("Bitte geben Sie einen Wert ein.")
    End Sub


#End Region

End Class

End Namespace

' Handles the occupation, loading and monthly-benefit inputs of the GNB quote form and keeps the
' result-frame captions in step with the net/gross choice. Most handlers follow one path: they
' build the current input with GetQuoteInput, check it through GNB_Rules, show the outcome via
' modSharedFunctionality, and then call RefreshForm, ControlChange or EnableCalculation. Handlers
' share the SuppressEvents and _UIUpdating_ flags, which let programmatic changes pass without
' re-validation. Option Compare Text makes string comparisons case-insensitive, and that applies
' to the control-name check in the percentage-loading validator.
Option Compare Text

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.UI.Products.GNB.GNB_Resources
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.Products.GNB
Imports SyraNor.Quotes.UI.RTF

Imports SyraNor.Quotes.QuariNia.ExtensionMethods


Namespace Products.GNB
Partial Friend Class FrmGNB
    Inherits QuoteForm

#Region "UI Code"

    ''' <summary>
    ''' Copies the selected occupation into quoteInput.LifeAssured.OccupationDetails. With no
    ''' occupation selected, the existing details are left as they were. Once an occupation is
    ''' selected, the education and desk-work combos must also have a selection, because their Id
    ''' values are read.
    ''' </summary>
    Private Sub GetOccupationDetails(ByVal quoteInput As GNB_Input)
        Dim EducationDetails As LevelOfEducation = cmbEducation.SelectedItem
        Dim DeskWorkAllocationDetails As DeskWorkAllocation = cmbDeskWorkAllocation.SelectedItem

        Dim occ As UI.Lookups.Occupation = CType(cmbOccupation.SelectedItem, UI.Lookups.Occupation)

        If (Not occ Is Nothing) Then
            quoteInput.LifeAssured.OccupationDetails.OccupationId = occ.Id
            ' The occupation class depends on the occupation together with the chosen education
            ' level and desk-work share, so changing either combo can change the class.
            quoteInput.LifeAssured.OccupationDetails.OccupationClass = CType(occ.GetOccuptionClass(EducationDetails.Id, DeskWorkAllocationDetails.Id), Integer)
            quoteInput.LifeAssured.OccupationDetails.Occupation = occ.Description
            quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = occ.MaxRetirementAge
            quoteInput.LifeAssured.OccupationDetails.Education = EducationDetails.Id
            quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = DeskWorkAllocationDetails.Id
        End If

    End Sub

    ''' <summary>
    ''' Checks if the Quote input has changed or not
    ''' </summary>
    Private Function IsQuoteInputChanged(ByVal quoteInput As GNB_Input) As Boolean

        ' Sets the function result by assigning to the function name, and compares the input
        ' against the last input used for a calculation.
        IsQuoteInputChanged = Not LastCalculationInputData.IsEqual(quoteInput)

        'Update the LastCalculationInputData
        If IsQuoteInputChanged Then
            ' Only a changed input replaces the baseline. An unchanged input keeps the previous
            ' baseline, so repeated calls with equal data keep returning False.
            LastCalculationInputData = quoteInput
        End If

    End Function


#End Region

#Region "UI Events"

    ''' <summary>
    ''' Leaving the waiver-of-premium combo triggers a form refresh with the first flag set, the
    ''' same call the monthly-benefit and SPPT handlers use.
    ''' </summary>
    Private Sub cmbWaiverOfPremium_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbWaiverOfPremium.Validating
        RefreshForm(True, False, False)
    End Sub

    Private Sub chkWOPIsIndexed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs three occupation checks (selection, class, retirement age) and merges them into one
    ''' result. Education and desk-work allocation are editable only while all three pass.
    ''' </summary>
    Private Sub cmbOccupation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOccupation.SelectedIndexChanged
        Dim quoteInput As GNB_Input = GetQuoteInput()
        Dim validationResult As QuariNia.Validation.ValidationResult

        validationResult = GNB_Rules.IsValid_OccupationSelected(quoteInput)
        validationResult.Merge(GNB_Rules.IsValid_OccupationClass(quoteInput))
        validationResult.Merge(GNB_Rules.IsValid_OccupationRetirementAge(quoteInput))

        cmbEducation.Enabled = validationResult.IsValid
        cmbDeskWorkAllocation.Enabled = validationResult.IsValid

        'product is unavailable if the person has a BU with no CoverageEndAge e.g. float
        'whilst there is no floating coverage for GNB, continue to perform these checks
        If quoteInput.BUBenefit.HasBenefit = True Then
            ' With a BU benefit present, a failed check stops here. The coverage end age is
            ' cleared and the handler returns before the class label and the form are refreshed.
            If Not validationResult.IsValid Then
                ' Find returns the first message with ERROR severity, so only that one message is
                ' shown even when several checks fail.
                Dim validationMessage As [QuariNia].Validation.ValidationMessage = validationResult.Messages.Find(Function(m) m.Severity.Equals(QuariNia.Validation.ErrorSeverity.ERROR))
                modSharedFunctionality.ShowError(validationMessage.DisplayText)
                txtCoverageEndAge.Text = String.Empty
                Return
            End If

            If GNB_Rules.IsRestrictedCoverageAge(quoteInput) Then
                modSharedFunctionality.ShowWarning("Bei dem ausgewählten Beruf besteht eine Beschränkung der Versicherungsdauer.")
            End If
            ' The coverage end age comes from the BU benefit evaluated against the life assured,
            ' so it follows the newly selected occupation.
            Me.txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).ToString
        Else
            Me.txtCoverageEndAge.Text = String.Empty
        End If
        lblOccupationClass.Text = quoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()
        ' Reached only when there is no BU benefit or all checks passed, and it refreshes with
        ' only the third flag set.
        RefreshForm(False, False, True)
    End Sub

    ''' <summary>
    ''' Closes an open drop-down while the user types. A plain Ctrl+V counts as an edit, but
    ''' Ctrl+Shift+V does not, because Modifiers must equal Keys.Control exactly.
    ''' </summary>
    Private Sub cmbOccupation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOccupation.KeyDown
        If cmbOccupation.DroppedDown Then
            cmbOccupation.DroppedDown = False
        End If
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.V Then
            'Control has been pressed before this Key, which makes 'v' for this control a Pasting event. paste the clipboard into the control:
            ControlChange()
        End If
    End Sub

    ''' <summary>
    ''' Only letters and digits mark the form as changed; Backspace, Delete and punctuation do not.
    ''' </summary>
    Private Sub cmbOccupation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOccupation.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Then
            ControlChange()
        End If
    End Sub

    ''' <summary>
    ''' One GotFocus handler serves many controls. It looks up the status-bar help line in
    ''' GNB_Helplines by the control's Name, so renaming a control also needs its resource key
    ''' renamed.
    ''' </summary>
    Private Sub txtMonatsrente_Enter(ByVal eventsender As Object, ByVal e As System.EventArgs) Handles cmbBU.GotFocus, cmbWaiverOfPremium.GotFocus, CmbWopIndexationRate.GotFocus, cmdWopIndexationInfo.GotFocus, cmdEducationInfo.GotFocus, cmdOccupationInfo.GotFocus, cmbDeskWorkAllocation.GotFocus, cmbEducation.GotFocus, cmbOccupation.GotFocus, cmdMaxAgeOfCoverInfo.GotFocus, cmbPreClaimIndexation.GotFocus, cmbBUDeferredPeriod.GotFocus, cmbPostClaimEscalation.GotFocus, cmbClaimEndAge.GotFocus, txtMonatsrente.GotFocus

        Dim targetControl As Control = DirectCast(eventsender, Control)
        MainForm.UpdateStatusMessage(GNB_Helplines.ResourceManager.GetString(targetControl.Name))

    End Sub

    Private Sub txtMonatsrente_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMonatsrente.KeyPress
        ' NumericCheck decides from the key, the current text and the selection whether the
        ' keystroke keeps the value numeric. Setting Handled drops the character before it reaches
        ' the box.
        Dim isValid As Boolean = modSharedFunctionality.NumericCheck(eventArgs.KeyChar, txtMonatsrente.Text, False, txtMonatsrente.SelectionLength, txtMonatsrente.SelectionStart)

        If Not isValid Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMonatsrente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonatsrente.TextChanged
        RefreshForm(True, False, False)
    End Sub

    Private Sub chkWOPIsIndexed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Shared Events"

    ''' <summary>
    ''' e.Cancel is never set, so focus may leave the combo even when the occupation is invalid. The
    ''' dependent combos are still disabled and the result is shown.
    ''' </summary>
    Private Sub cmbOccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbOccupation.Validating
        Dim validationResult As QuariNia.Validation.ValidationResult = GNB_Rules.IsValid_Occupation(GetQuoteInput)
        cmbOccupation.SelectionLength = 0

        cmbEducation.Enabled = validationResult.IsValid
        cmbDeskWorkAllocation.Enabled = validationResult.IsValid

        modSharedFunctionality.ShowResult(validationResult)
    End Sub

    Private Sub cmbEducation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEducation.SelectedIndexChanged
        ' Skipped while SuppressEvents is set, so programmatic changes to the combo don't mark the
        ' form changed or re-evaluate calculation.
        If Me.SuppressEvents = False Then
            ' GetQuoteInput rebuilds the input from the controls, so the label shows the class
            ' derived from the newly selected value.
            Me.lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    Private Sub cmbDeskWorkAllocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeskWorkAllocation.SelectedIndexChanged
        If Me.SuppressEvents = False Then
            Me.lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' The display switches to integer format even while events are suppressed. Validation and
    ''' refresh run only for user-driven changes.
    ''' </summary>
    Private Sub txtMonatsrente_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMonatsrente.Validating
        'Once they move away from the control check the value of the control they were on
        DisplayMoneyMode(txtMonatsrente, DisplayType.AsInteger, True)

        If Not Me.SuppressEvents Then

            Dim validationResult As QuariNia.Validation.ValidationResult
            validationResult = GNB_Rules.IsValid_BUBenefit(GetQuoteInput())
            modSharedFunctionality.ShowResult(validationResult)

            RefreshForm(True, False, False)

        End If
    End Sub

    Private Sub _txtLoading_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWOP_PercentAdd.Enter, txtBU_PercentAdd.Enter, txtBU_PerMilleDuration.Enter, txtBU_PerMilleAddition.Enter
        Me.MainForm.UpdateStatusMessage("Bitte geben Sie einen Wert ein.")
    End Sub

    Private Sub _txtLoading_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWOP_PercentAdd.KeyPress, txtBU_PercentAdd.KeyPress, txtBU_PerMilleDuration.KeyPress, txtBU_PerMilleAddition.KeyPress
        Dim txtBoxLoading As TextBox
        txtBoxLoading = CType(sender, TextBox)
        If NumericCheck(e.KeyChar, txtBoxLoading.Text, False, txtBoxLoading.SelectionLength, txtBoxLoading.SelectionStart) = False Then
            e.Handled = True
        End If
    End Sub

    '*****************************************************************************
    'PROCEDURE:     _txtLoading_TextChanged
    'DESCRIPTION: Strip off leading '0', clear if not numeric
    'PARAMETERS
    'Sender: who launched the event
    '*****************************************************************************
    Private Sub _txtLoading_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWOP_PercentAdd.TextChanged, txtWOP_PerMilleDuration.TextChanged, txtWOP_PerMilleAddition.TextChanged, txtBU_PercentAdd.TextChanged, txtBU_PerMilleDuration.TextChanged, txtBU_PerMilleAddition.TextChanged

        ' This handler also covers the two WOP per-mille boxes, which have no Enter, KeyPress or
        ' Validating handlers here.
        Dim txtBoxLoading As TextBox
        txtBoxLoading = CType(sender, TextBox)

        'Replace the strings with integers:
        If IsNumeric(txtBoxLoading.Text) = False Then
            txtBoxLoading.Text = String.Empty
        Else
            ' A numeric entry is normalised as an integer before BlankForZero formats it; for
            ' example "007" is parsed to 7. Writing Text here raises TextChanged again, and that
            ' second pass sees the already normalised value.
            txtBoxLoading.Text = BlankForZero(txtBoxLoading.Text.ToInt32())
        End If

        RefreshForm(True, False, False)


    End Sub

    Private Sub txtBU_PerMilleAddition_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBU_PercentAdd.KeyUp, txtBU_PerMilleDuration.KeyUp, txtBU_PerMilleAddition.KeyUp
        ' Calculation availability is re-evaluated on each key release in the BU loading boxes,
        ' not only when focus leaves.
        EnableCalculation()
    End Sub

    Private Sub txtBU_PerMilleAddition_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBU_PerMilleAddition.Validating

        Dim loadingControl As TextBox

        Dim value As String
        Dim min As Integer = 1
        Dim max As Integer = 99

        loadingControl = DirectCast(sender, TextBox)

        value = loadingControl.Text
        ' Accepts 1 to 99. For an out-of-range entry such as 150, the box is cleared, the range is
        ' reported and e.Cancel keeps focus in the box.
        If Not GNB_Rules.IsValid_Loading(value, min, max) Then

            loadingControl.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " + min.ToString + " und " + max.ToString + ".")
            e.Cancel = True
        Else
            Me.RefreshForm(False, False, False)
        End If
    End Sub

    Private Sub txtBU_PerMilleDuration_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBU_PerMilleDuration.Validating

        Dim loadingControl As TextBox
        Dim value As String
        Dim min As Integer = 1
        Dim max As Integer = 10

        loadingControl = DirectCast(sender, TextBox)

        value = loadingControl.Text
        ' Same pattern as the per-mille addition, with a range of 1 to 10; for example 12 is
        ' rejected and 10 is accepted.
        If Not GNB_Rules.IsValid_Loading(value, min, max) Then

            loadingControl.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " + min.ToString + " und " + max.ToString + ".")
            e.Cancel = True
        Else
            Me.RefreshForm(False, False, False)
        End If
    End Sub

    Private Sub txtBU_PercentAdd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWOP_PercentAdd.Validating, txtBU_PercentAdd.Validating

        Dim loadingControl As TextBox

        Dim value As String
        Dim min As Integer = 1
        Dim max As Integer = 400

        loadingControl = DirectCast(sender, TextBox)

        ' The WOP percentage loading has a higher minimum of 25, so 10 is rejected there but
        ' accepted for the BU loading. Under Option Compare Text this name match ignores case.
        If (loadingControl.Name = "txtWOP_PercentAdd") Then
            min = 25
        End If

        value = loadingControl.Text
        If Not GNB_Rules.IsValid_Loading(value, min, max) Then

            loadingControl.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " + min.ToString + " und " + max.ToString + ".")
            e.Cancel = True
        Else
            ' A valid value refreshes with all flags False, unlike the TextChanged path, which
            ' passes True as the first flag.
            Me.RefreshForm(False, False, False)
        End If
    End Sub

    Private Sub txtMonatsrente_Enter_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonatsrente.Enter
        ' The flag is raised around the switch to decimal display so that handlers checking
        ' SuppressEvents ignore the text rewrite. It must be cleared afterwards, or later user
        ' edits would be ignored.
        Me.SuppressEvents = True
        'Once they move into this control we want to change the display mode for it
        DisplayMoneyMode(txtMonatsrente, DisplayType.AsDouble, False)
        Me.SuppressEvents = False
    End Sub

    Private Sub cmdPreClaimIndexationInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreClaimIndexationInfo.Click

        ' Each info button opens its own rich-text help file in the small info dialog.
        modSharedFunctionality.ShowInfo(RichTextFileNames.PreClaimIndexation, InfoDialogSize.Small)

    End Sub

    Private Sub cmdPostClaimEscalationInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPostClaimEscalationInfo.Click
        modSharedFunctionality.ShowInfo(RichTextFileNames.PostClaimEscalation, InfoDialogSize.Small)
    End Sub

    Private Sub cmdWOPBenefitInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWOPBenefitInfo.Click
        modSharedFunctionality.ShowInfo(RichTextFileNames.BenefitWOPinfo, InfoDialogSize.Small)
    End Sub

    Private Sub dtDateOfBirth_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles dtDateOfBirth.MaskInputRejected
    End Sub


    Private Sub dtDateOfBirth_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDateOfBirth.SizeChanged

    End Sub

    Private Sub chkShortenedPremiumPaymentTerm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.CheckedChanged
        'do nothing, the checked change event will update the parent form, there is no need to update the form as this is not an input.
    End Sub

    ''' <summary>
    ''' The form is refreshed when the SPPT box loses focus, not on CheckedChanged.
    ''' </summary>
    Private Sub chkShortenedPremiumPaymentTerm_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkShortenedPremiumPaymentTerm.Validating
        'refresh the form during the Validating for the SPPT check box
        RefreshForm(True, False, False)
    End Sub

    Private Sub TabMain1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabMain1.SelectedIndexChanged
        ' Captions follow whichever of the net or gross options is checked. If neither is checked,
        ' the captions keep their previous text.
        If Me.optNetto.Checked Then
            fmeResultZusatzoptionen.Text = "Ergebnis - Netto"
            _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Netto)"
            _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Netto)"
            fmeRetireResult.Text = "Ergebnis - Netto"    'updated 20090301 re 8036
        ElseIf Me.optBrutto.Checked Then
            fmeResultZusatzoptionen.Text = "Ergebnis - Brutto"
            _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Brutto)"
            _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Brutto)"
            fmeRetireResult.Text = "Ergebnis - Brutto"    'updated 20090301 re 8036
        End If
    End Sub


    Private Sub SetGrowthGroup(ByVal sender As Object)
        '' Set the growth group based on the selected benefit level
        Dim currentForm As GNB_Input = GetQuoteInput()
        ' Writes the growth group onto a freshly built input, which is what RefreshGrowthGroups
        ' receives. If neither option is checked, the group stays as GetQuoteInput produced it.
        If Me.optBrutto.Checked = True Then
            currentForm.FundGrowthGroup = GNB_Input.FundGrowthGroups.Brutto
        ElseIf Me.optNetto.Checked = True Then
            currentForm.FundGrowthGroup = GNB_Input.FundGrowthGroups.Netto
        End If
        RefreshGrowthGroups(currentForm)
    End Sub

    Private Sub cmbGrowthRateGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrowthRateGroups.SelectedIndexChanged
        ' Ignores selection changes made while the UI is being updated programmatically, so
        ' refreshing the growth groups cannot trigger itself again.
        If _UIUpdating_ Then Exit Sub
        Dim currentForm As GNB_Input = GetQuoteInput()
        RefreshGrowthGroups(currentForm)
    End Sub

#End Region

End Class
End Namespace

' Handles the input events for the personal details, product details and rider controls of the
' quote form. Change handlers (TextChanged, SelectedIndexChanged, CheckStateChanged) either call
' ControlChange or clear the existing calculation output. Validating handlers then check the
' value, either through SKV_Rules on an SKV_Input taken from GetQuoteInput or through range tests.
' On success they call EnableCalculation and refresh rider and rating options; on failure they
' show an error and move focus back. All change and validation handlers return at once while the
' shared SuppressEvents flag is set. The Enter and Leave handlers set that flag around rewriting
' money text, so reformatting a field does not count as a user change. The _lastValidatedDOB,
' _hasDOB2Changed and _CriticalIllness…IsDirty fields record date and critical-illness edits for
' other parts of the form.
Imports System.ComponentModel
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.Products.SKV.SKV_Resources.SKV_Helplines
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.TalriLia.Products.SKV
Imports SyraNor.Quotes.UI.BaseClasses

Namespace Products.SKV
Partial Friend Class FrmSKV
    Inherits QuoteForm

#Region " Event Handlers "

#Region " Personal Details "
#Region " General "

    ' ' ' Event: Validating
    ' ' ' Object: All
    ' ' ' Purpose: Validate The contract input control
    Private Sub dtLifeAssured1DateOfBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtLifeAssured1DateOfBirth.Validating
        Dim validationResult As ValidationResult
        ' The flag is checked before GetQuoteInput is called, so code that sets the date while
        ' SuppressEvents is on never reaches the rules.
        If SuppressEvents Then Exit Sub
        ' The rule check and the age written below both read this one input object, obtained from
        ' GetQuoteInput when the control validates.
        Dim objContract As SKV_Input = GetQuoteInput()

        'objContract contains policy information

        validationResult = SKV_Rules.IsValid_DatesLife1(objContract)
        ' On success the age is filled in first, then the default occupation is set and its class
        ' checked. The dual-life box and the rider options are unlocked only when the occupation
        ' also passes.
        If validationResult.IsValid Then
            ' Set age
            txtLifeAssured1AgeAtCommencement.Text = objContract.AgeAtCommencementLife1.ToString()

            ' ShowResult receives the result in both branches, not only when the date fails.
            ShowResult(validationResult)

            ' Auto-set occupation to default
            SetLife1DefaultOccupations(objContract)

            ' validationResult is reused here, so from this line on it holds the occupation result
            ' rather than the date result. The class is read from the same objContract that
            ' SetLife1DefaultOccupations was just given.
            validationResult = SKV_Rules.IsValid_OccupationLife1(objContract.LifeAssured1.OccupationDetails.OccupationClass)

            If validationResult.IsValid Then
                chkIsDualLife.Enabled = True


                lblClickOnSKVforBenefits.Visible = True
                ' The contract object is passed to ShowCorrectRiderOptions here, whereas the
                ' occupation-select and sum handlers below pass Nothing.
                ShowCorrectRiderOptions(objContract)
                AvailabilityOfDynamic(objContract)
            End If
        Else
            ShowResult(validationResult)
            ' On failure focus returns to the date box with its text selected so it can be
            ' retyped. eventArgs.Cancel is left unset.
            dtLifeAssured1DateOfBirth.Focus()
            dtLifeAssured1DateOfBirth.SelectAll()
        End If
        ' The text is stored as last validated whether or not the date passed.
        _lastValidatedDOB1 = dtLifeAssured1DateOfBirth.Text

    End Sub

    ' ' ' Event: CheckStateChanged
    ' ' ' Object: All  checjboxes
    ' ' ' Purpose: Clears calc output
    Private Sub chkLifeAssured1IsNonSmoker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLifeAssured1IsNonSmoker.CheckStateChanged
        If SuppressEvents Then Exit Sub

        ' A change in smoker status removes the existing calculation output rather than only
        ' marking the input as changed.
        ClearCalculationOutput(True)
    End Sub


    ' ' ' Event: SelectedIndexChanged
    ' ' ' Object: All combos
    ' ' ' Purpose: Clears calc output
    Private Sub cmbLifeAssured1Gender_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLifeAssured1Gender.SelectedIndexChanged
        ' The first life's gender reacts to SelectedIndexChanged, while the second life's gender
        ' handler further down reacts to Click.
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
    End Sub

    ' ' ' Event: Enter
    ' ' ' Object: chkLifeDual
    ' ' ' Purpose: displayes status message
    Private Sub chkIsDualLife_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsDualLife.Enter
        ' Enter changes no input, so there is no SuppressEvents check; it only puts a fixed hint
        ' in the main form's status line.
        MainForm.UpdateStatusMessage("Bitte klicken Sie dieses Feld an, wenn eine zweite Person versichert werden soll.")
    End Sub

    ' ' ' Event: CheckedChanged
    ' ' ' Object: chkLifeDual
    ' ' ' Purpose: Enables or disables the second life
    Private Sub chkIsDualLife_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsDualLife.CheckedChanged
        If SuppressEvents Then Exit Sub

        ' Order: mark the change, switch the second-life controls on or off, enable calculation,
        ' then update the warning label and the riders once the second life is in its new state.
        ControlChange(0)
        If (chkIsDualLife.Checked = True) Then
            Enable2ndLife()
        Else
            Disable2ndLife()
        End If
        EnableCalculation()

        ' The warning label follows the checkbox directly: visible while checked, hidden when
        ' cleared.
        lblDualNotJointWarning.Visible = chkIsDualLife.Checked

        ' Riders are rechecked last, after Enable2ndLife or Disable2ndLife has run.
        CheckPolicyRiders()

    End Sub

#End Region

#Region " LifeAssured2 "

    ' ' ' Event: GotFocus
    ' ' ' Object: dtLifeAssured2DateOfBirth
    ' ' ' Purpose: Displays the help line
    Private Sub dtLifeAssured2DateOfBirth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtLifeAssured2DateOfBirth.GotFocus
        ' The help text is looked up from the control's Tag. Selecting all on focus lets a newly
        ' typed date replace the old one.
        MainForm.UpdateStatusMessage(GetLabelForTag(dtLifeAssured2DateOfBirth.Tag))
        dtLifeAssured2DateOfBirth.SelectAll()
    End Sub
    ' ' ' Event: TextChanged
    ' ' ' Object: dtLifeAssured2DateOfBirth
    ' ' ' Purpose: Clear the contract outputs
    Private Sub dtLifeAssured2DateOfBirth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtLifeAssured2DateOfBirth.TextChanged
        ' The age box is emptied on every edit, so a stale age cannot stay next to a changed date
        ' until Validating recomputes it.
        If SuppressEvents Then Exit Sub
        ' clear previously calculated ages at commencement and expiry
        txtLifeAssured2AgeAtCommencement.Text = String.Empty
        ' clear any calculation outputs
        If cmbLife2Occupation.Text <> DefaultOccupationText And (Len(cmbLife2Occupation.Text) > 0) Then
            ControlChange(0)
            EnableCalculation()
        End If

        ' True whenever the current text differs from the last validated text. Example: last
        ' validated "01.01.1980", typed "01.01.1981" gives True; typing back "01.01.1980" sets it
        ' to False again.
        _hasDOB2Changed = _lastValidatedDOB2 <> dtLifeAssured2DateOfBirth.Text

    End Sub

    ' ' ' Event: Validating 
    ' ' ' Object: All
    ' ' ' Purpose: Validate the dob for 2nd life
    Private Sub dtLifeAssured2DateOfBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtLifeAssured2DateOfBirth.Validating
        Dim validationResult As ValidationResult
        If SuppressEvents Then Exit Sub
        Dim objContract As SKV_Input = GetQuoteInput()

        ' Same flow as the first life's date check, using the life 2 rules and age.
        validationResult = SKV_Rules.IsValid_DatesLife2(objContract)
        If validationResult.IsValid Then
            txtLifeAssured2AgeAtCommencement.Text = objContract.AgeAtCommencementLife2.ToString()

            ShowResult(validationResult)

            ' Auto-set occupation to default
            SetLife2DefaultOccupations(objContract)
            ' The occupation class is passed through CShort before the life 2 rule is called.
            validationResult = SKV_Rules.IsValid_OccupationLife2(CShort(objContract.LifeAssured2.OccupationDetails.OccupationClass))

            ' Unlike the first life, a passing occupation here leaves chkIsDualLife unchanged.
            If validationResult.IsValid Then
                lblClickOnSKVforBenefits.Visible = True
                ShowCorrectRiderOptions(objContract)
                AvailabilityOfDynamic(objContract)
            End If

        Else
            ' As for the first life, a failed date only refocuses and selects the text; Cancel is
            ' not set.
            ShowResult(validationResult)
            dtLifeAssured2DateOfBirth.Focus()
            dtLifeAssured2DateOfBirth.SelectAll()
        End If

        ' In both branches the change flag is cleared and the baseline updated, so the next
        ' TextChanged compares against this text.
        _hasDOB2Changed = False
        _lastValidatedDOB2 = dtLifeAssured2DateOfBirth.Text

    End Sub

    ' ' ' Event: CheckStateChanged
    ' ' ' Object: chNonSmoker2
    ' ' ' Purpose: Clears calc output
    Private Sub chkLifeAssured2IsNonSmoker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLifeAssured2IsNonSmoker.CheckStateChanged
        If SuppressEvents Then Exit Sub
        ' Same as the first life's non-smoker box: any change clears the calculation output.
        ClearCalculationOutput(True)
    End Sub

    ' ' ' Event: Click
    ' ' ' Object: cmbLifeAssured2Gender
    ' ' ' Purpose: Clears calc output
    Private Sub cmbLifeAssured2Gender_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLifeAssured2Gender.Click
        If SuppressEvents Then Exit Sub
        ' Because this runs on Click, it clears the output whenever the combo is clicked, whether
        ' or not the selection changed.
        ClearCalculationOutput(True)
    End Sub

    ' ' ' Event: Occupation Enter
    ' ' ' Object: cmbLife1Occupation, cmbLife2Occupation
    ' ' ' Purpose: displayes status message
    Private Sub cmbOccupationLife_Enter(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles cmbLife1Occupation.Enter, cmbLife2Occupation.Enter
        ' Entering either occupation combo first disables calculation on the main form. The select
        ' and validate handlers below call EnableCalculation after their checks.
        MainForm.EnableCalculation(False)

        MainForm.UpdateStatusMessage("Bitte wählen Sie den Beruf der versicherten Person (oder einen ähnlichen).")
    End Sub

    Private Sub cmbLife1Occupation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLife1Occupation.KeyDown
        ' An open drop-down is closed as soon as a key goes down. e.Handled is not set, so the key
        ' itself still reaches the combo.
        If cmbLife1Occupation.DroppedDown Then
            cmbLife1Occupation.DroppedDown = False
        End If
    End Sub

    Private Sub cmbLife2Occupation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLife2Occupation.KeyDown
        ' Same drop-down handling as for the first life's combo.
        If cmbLife2Occupation.DroppedDown Then
            cmbLife2Occupation.DroppedDown = False
        End If
    End Sub

    ' ' ' Event: Occupation Select 
    ' ' ' Object: cmbLife1Occupation, cmbLife2Occupation
    ' ' ' Purpose: Clears calc output and checks the occupation
    Private Sub cmbOccupationLife_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife1Occupation.SelectedIndexChanged, cmbLife2Occupation.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        ' Output is cleared and rider options refreshed before the occupation is checked, so both
        ' happen even for an invalid choice.
        ClearCalculationOutput(True)
        ShowCorrectRiderOptions(Nothing)

        ' The ratings refresh runs only in the "IRE01" application mode.
        If (AppMode = "IRE01") Then
            ShowCorrectRatings()
        End If

        Dim objContract As SKV_Input = GetQuoteInput()
        ' Only the first life's occupation class is checked, even when the event came from
        ' cmbLife2Occupation.
        Dim validationResult As ValidationResult = SKV_Rules.IsValid_OccupationLife1(objContract.LifeAssured1.OccupationDetails.OccupationClass)
        If (validationResult.IsValid = True) Then
            chkIsDualLife.Enabled = True
        Else
            ' On a failed check the dual-life box keeps its current enabled state; only
            ' ControlChange(0) runs.
            ControlChange(0)
        End If

        ' EnableCalculation runs whatever the check returned.
        EnableCalculation()
    End Sub

    ' ' ' Event: Occupation Validating 
    ' ' ' Object: cmbLife1Occupation
    ' ' ' Purpose: Validates the occupation
    Private Sub cmbLife1Occupation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLife1Occupation.Validating
        If SuppressEvents Then Exit Sub
        Dim objContract As SKV_Input = GetQuoteInput()

        Dim validationResult As ValidationResult
        validationResult = SKV_Rules.IsValid_OccupationLife1(objContract.LifeAssured1.OccupationDetails.OccupationClass)
        ' On failure the result is shown, focus goes back and ControlChange(0) runs. Cancel is not
        ' set, so focus can still be moved away.
        If validationResult.IsValid = False Then
            ShowResult(validationResult)
            cmbLife1Occupation.Focus()
            ControlChange(0)
        Else
            ' A passing occupation unlocks the same controls as a passing first-life date of
            ' birth.
            chkIsDualLife.Enabled = True

            lblClickOnSKVforBenefits.Visible = True
            ShowCorrectRiderOptions(objContract)
            AvailabilityOfDynamic(objContract)
        End If

        ' Runs in both branches, after the occupation check.
        EnableCalculation()
    End Sub
    ''' <summary>
    ''' The second life's version has no success branch: a passing occupation does not refresh
    ''' riders or dynamic availability here.
    ''' </summary>
    Private Sub cmbLife2Occupation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLife2Occupation.Validating
        If SuppressEvents Then Exit Sub
        Dim objContract As SKV_Input = GetQuoteInput()

        Dim validationResult As ValidationResult
        validationResult = SKV_Rules.IsValid_OccupationLife2(objContract.LifeAssured2.OccupationDetails.OccupationClass)
        If validationResult.IsValid = False Then
            ShowResult(validationResult)
            cmbLife2Occupation.Focus()
            ControlChange(0)
        End If

        EnableCalculation()
    End Sub

    ' ' ' Event: Click Non Smoker 
    ' ' ' Object: cmdNonSmoker
    ' ' ' Purpose: displayes non smoker Help Screen
    Private Sub cmdNonSmoker1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLifeAssured1NonSmoker.Click
        ' Both non-smoker buttons open the same help text in a small dialog.
        ShowInfo(RTF.RichTextFileNames.NonSmoker, InfoDialogSize.Small)
    End Sub

    Private Sub cmdNonSmoker2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLifeAssured2NonSmoker.Click
        ShowInfo(RTF.RichTextFileNames.NonSmoker, InfoDialogSize.Small)
    End Sub

    'Set status label to highlight non-smoker helpline when the user arrives on a non-smoker button
    Private Sub cmdLifeAssuredsNonSmoker_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLifeAssured2NonSmoker.Enter, cmdLifeAssured1NonSmoker.Enter

        'when user arrives on cmdNonSmoker1 or cmdNonSmoker2 buttons show related helpline in the status label
        Dim ctrl As Control
        ' The sender is cast to Control so one handler can serve both buttons.
        ctrl = CType(sender, Control)
        ' The button's Name is the key into the SKV_Helplines resources. A button renamed without
        ' a matching resource entry would get Nothing from GetString.
        MainForm.UpdateStatusMessage(SKV_Resources.SKV_Helplines.ResourceManager.GetString(ctrl.Name))

    End Sub

#End Region

#End Region

#Region " Product Details "
#Region " General "

    ' ' ' Event: SelectedIndexChanged 
    ' ' ' Object: cboCalculationBasis
    ' ' ' Purpose: Enable the calculation and process input
    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ' The product-details handlers use ControlChange(1), while the personal-details handlers
        ' above use ControlChange(0).
        ControlChange(1)
        CalculationBaseChanged(True)

        ' ' ' don't process the input here but just enable the calculation.
        ' ' ' The input has to be processed when the calculate is clicked

    End Sub


    ' ' ' Event: Enter
    ' ' ' Object: txt capital
    ' ' ' Purpose: Displayr Help Line
    Private Sub txtCalculationBasisAmount_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(txtCalculationBasisAmount.Tag))
        ' The flag is raised around DisplayMoneyMode so the rewritten text does not reach the
        ' TextChanged handler below, which would call ControlChange and EnableCalculation.
        SuppressEvents = True
        ' Enter calls DisplayMoneyMode with False and Leave calls it with True, switching the same
        ' box between two display forms.
        DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub

    ' ' ' Event: Keypress
    ' ' ' Object: txtCalculationBasisAmount
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
        ' Setting e.Handled to True drops the key before it reaches the text. The third argument
        ' True matches the double-value handler below, while the integer handler passes False.
        If (NumericCheck(e.KeyChar, txtCalculationBasisAmount.Text, True, txtCalculationBasisAmount.SelectionLength, txtCalculationBasisAmount.SelectionStart)) = False Then e.Handled = True

    End Sub

    ' ' ' Event: TextChanged
    ' ' ' Object: txtCalculationBasisAmount
    ' ' ' Purpose: Enable the calculation and process input
    Private Sub txtCalculationBasisAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged
        If SuppressEvents Then Exit Sub

        ' Non-numeric text is wiped instead of kept. Example: "abc" fails IsNumeric and the box
        ' becomes empty; "1500" passes and marks a change.
        If IsNumeric(txtCalculationBasisAmount.Text) Then
            ControlChange(1)
            EnableCalculation()

        Else
            txtCalculationBasisAmount.Text = String.Empty
        End If
    End Sub
    ' ' ' Event: leave
    ' ' ' Object: txtCalculationBasisAmount
    ' ' ' Purpose: Makes the capital three digit
    Private Sub txtCalculationBasisAmount_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Leave
        SuppressEvents = True
        DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, True)
        ' The flag is reset after formatting, so later user edits are handled again.
        SuppressEvents = False
    End Sub

    ' ' ' Event: validating
    ' ' ' Object: txtCalculationBasisAmount
    ' ' ' Purpose: Validate the Premium amount
    Private Sub txtCalculationBasisAmount_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating
        If SuppressEvents Then Exit Sub

        ' The same ValidatePremium check also runs when the premium frequency combo validates.
        ValidatePremium()

    End Sub

#End Region

#Region " Policy "

    ' ' ' Event: SelectedIndexChanged
    ' ' ' Object: cmbPremiumFrequency
    ' ' ' Purpose: Clears calc output
    Private Sub cmbPremiumFrequency_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ' A frequency change only marks the change; the premium is rechecked in the Validating
        ' handler below.
        ControlChange(1)

    End Sub

    Private Sub cmbPremiumFrequency_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbPremiumFrequency.Validating
        If SuppressEvents Then Exit Sub
        ValidatePremium()
    End Sub

#End Region


#Region " Indexation "
    ' ' ' Event: GotFocus
    ' ' ' Object: cmbIndexationRate
    ' ' ' Purpose: Displaying a message in the status bar
    Private Sub cmbIndexationRate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.GotFocus
        ' GotFocus only sets a fixed status hint and changes no input.
        MainForm.UpdateStatusMessage("Bei dieser Option erhöhen sich Beitrag und Leistung.")
    End Sub

    ' ' ' Event: SelectedIndexChanged
    ' ' ' Object: cmbIndexationRate
    ' ' ' Purpose: Clears calc output
    Private Sub cmbIndexationRate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ' A new indexation rate clears the calculation output instead of marking the change with
        ' ControlChange.
        ClearCalculationOutput(True)
    End Sub


#End Region

#Region " Life Cover (First Life) "

    ' ' ' Event: Keypress
    ' ' ' Object: txt Double allowed controls
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub DoubleNumericTextbox_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife1SumAssuredCDB.KeyPress, txtLife2SumAssuredCDB.KeyPress
        ' One handler serves both CDB sum boxes. Those two boxes are also listed in the integer
        ' handler below, so both filters run on each key press. Neither ever sets Handled back to
        ' False, so a key rejected by either one is dropped.
        Dim textbox As TextBox = CType(eventSender, TextBox)
        If (NumericCheck(e.KeyChar, textbox.Text, True, textbox.SelectionLength, textbox.SelectionStart)) = False Then e.Handled = True
    End Sub

    Private Sub IntegerNumericTextbox_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife1Percent.KeyPress, txtLife2Percent.KeyPress, txtPolicyTerm.KeyPress, txtLife1LifeCoverRatio.KeyPress, txtLife2LifeCoverRatio.KeyPress, txtLife1TotalBenefitsRatio.KeyPress, txtLife2TotalBenefitsRatio.KeyPress, txtLife1WOPPercent.KeyPress, txtLife1CDBPercent.KeyPress, txtLife2CDBPercent.KeyPress, txtLife1SeriousIllnessPercent.KeyPress, txtLife2SeriousIllnessPercent.KeyPress, txtLife1MillYears.KeyPress, txtLife1PerMille.KeyPress, txtLife2PerMille.KeyPress, txtLife2MillYears.KeyPress, txtLife1SumAssuredCDB.KeyPress, txtLife2SumAssuredCDB.KeyPress, txtLife1SeriousIllnessRatio.KeyPress, txtLife2SeriousIllnessRatio.KeyPress
        Dim textbox As TextBox = CType(eventSender, TextBox)
        ' Same filter with False as the third argument, used for the term, percentage, ratio and
        ' per-mille boxes.
        If (NumericCheck(e.KeyChar, textbox.Text, False, textbox.SelectionLength, textbox.SelectionStart)) = False Then e.Handled = True
    End Sub

    Private Sub txtPolicyTerm_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPolicyTerm.TextChanged
        If SuppressEvents Then Exit Sub
        ' Any term edit is marked as a change; the range is checked only on Validating.
        ControlChange(1)

    End Sub


    ' ' ' Event: Validating
    ' ' ' Object: txt term
    ' ' ' Purpose: Validate the Term
    Private Sub txtPolicyTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPolicyTerm.Validating
        Dim validationResult As ValidationResult
        If SuppressEvents Then Exit Sub
        Dim objContract As SKV_Input = GetQuoteInput()

        ' The term rule reads the contract taken from the form at validation time.
        validationResult = SKV_Rules.IsValid_ContractTerm(objContract)

        If validationResult.IsValid Then
            EnableCalculation()
        Else
            ShowResult(validationResult)
            ' On failure the term is reset to 20 and selected. SuppressEvents is not set here, so
            ' this write also passes through txtPolicyTerm_TextChanged and calls ControlChange(1).
            txtPolicyTerm.Text = CStr(20)
            txtPolicyTerm.Focus()
            txtPolicyTerm.SelectAll()
        End If
    End Sub



    ' ' ' Event: CheckStateChanged
    ' ' ' Object: chkWholeOfLife
    ' ' ' Purpose: Enable the calculation
    Private Sub chkWholeOfLife_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWholeOfLife.CheckedChanged
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
        ' Whole-of-life empties and disables the term. Clearing it restores the term to 20, the
        ' same value the term validator falls back to. Both writes go through the term's
        ' TextChanged handler.
        If chkWholeOfLife.Checked Then
            txtPolicyTerm.Text = String.Empty
            txtPolicyTerm.Enabled = False
            lblPolicyTerm.Enabled = False

        Else
            txtPolicyTerm.Text = CStr(20)
            txtPolicyTerm.Enabled = True
            lblPolicyTerm.Enabled = True

        End If

    End Sub

    Private Sub chkWholeOfLife_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles chkWholeOfLife.Validating
        If SuppressEvents Then Exit Sub
        ' Calculation is enabled when the checkbox validates, not when it is toggled.
        EnableCalculation()
    End Sub

    ' ' ' Event: SelectedIndexChanged
    ' ' ' Object: cmbLife1CoverOption
    ' ' ' Purpose: Clear the contract outputs
    Private Sub cmbLife1CoverOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife1CoverOption.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ControlChange(1)

        ' The first life's cover controls are reset before the extra fields are emptied.
        ResetFirstLifeCoverControls(True)
        ' Only in "IRE01" mode are the percentage, per-mille, years and serious-illness percentage
        ' boxes also emptied.
        If AppMode = "IRE01" Then
            txtLife1Percent.Text = String.Empty
            txtLife1PerMille.Text = String.Empty
            txtLife1MillYears.Text = String.Empty
            txtLife1SeriousIllnessPercent.Text = String.Empty
        End If

    End Sub
    ' ' ' Event: Validating
    ' ' ' Object: cmbLife1CoverOption
    ' ' ' Purpose: Validate the cover option
    Private Sub cmbLife1CoverOption_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbLife1CoverOption.Validating
        If SuppressEvents Then Exit Sub
        ' Index 0 is rejected: the tagged error is shown and focus returns, without setting
        ' Cancel. Any other index refreshes riders and ratings and enables calculation.
        If cmbLife1CoverOption.SelectedIndex = 0 Then
            ShowError(GetLabelForTag(14105))
            cmbLife1CoverOption.Focus()
        Else
            ShowCorrectRiderOptions(Nothing)
            ShowCorrectRatings()
            EnableCalculation()
        End If

    End Sub
#End Region

#Region " Life Cover (Second Life) "

    ' ' ' Event: SelectedIndexChanged
    ' ' ' Object: cmbLife2CoverOption
    ' ' ' Purpose: Clear the contract outputs
    Private Sub cltCboCoverSecondLife_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife2CoverOption.SelectedIndexChanged
        If SuppressEvents Then Exit Sub

        ControlChange(1)
        ' Mirrors the first life's cover option handler, using the second life's controls.
        ResetSecondLifeCoverControls(True)
        If AppMode = "IRE01" Then
            txtLife2Percent.Text = String.Empty
            txtLife2PerMille.Text = String.Empty
            txtLife2MillYears.Text = String.Empty
            txtLife2SeriousIllnessPercent.Text = String.Empty
        End If

    End Sub

    ' ' ' Event: Validating
    ' ' ' Object: cmbLife2CoverOption
    ' ' ' Purpose: Validate the cover option
    Private Sub cltCboCoverSecondLife_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbLife2CoverOption.Validating
        If SuppressEvents Then Exit Sub
        ' The second life's cover option is checked only while dual life is ticked. Otherwise this
        ' handler does nothing, not even EnableCalculation.
        If chkIsDualLife.Checked Then
            If cmbLife2CoverOption.SelectedIndex = 0 Then
                ShowError(GetLabelForTag(14106))
                cmbLife2CoverOption.Focus()
            Else
                ShowCorrectRiderOptions(Nothing)
                ShowCorrectRatings()
                EnableCalculation()
            End If
        End If

    End Sub
#End Region

#Region " Sum Assureds "

#Region "Life Cover"
    ' ' ' Event: Enter
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: Displayr Help Line
    Private Sub txtLife1SumAssuredLifeCover_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredLifeCover.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(txtLife1SumAssuredLifeCover.Tag))
        ' Same SuppressEvents pattern as the calculation basis amount: the text is reformatted on
        ' Enter without counting as a user change.
        SuppressEvents = True
        DisplayMoneyMode(txtLife1SumAssuredLifeCover, DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub

    ' ' ' Event: Keypress
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub txtLife1SumAssuredLifeCover_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife1SumAssuredLifeCover.KeyPress
        ' Decimal-allowed key filter, as for the calculation basis amount.
        If (NumericCheck(e.KeyChar, txtLife1SumAssuredLifeCover.Text, True, txtLife1SumAssuredLifeCover.SelectionLength, txtLife1SumAssuredLifeCover.SelectionStart)) = False Then e.Handled = True

    End Sub

    ' ' ' Event: TextChanged
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: Enable the calculation
    Private Sub txtLife1SumAssuredLifeCover_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredLifeCover.TextChanged
        If SuppressEvents Then Exit Sub

        ' Non-numeric text is emptied; numeric text marks the change and enables calculation.
        If IsNumeric(txtLife1SumAssuredLifeCover.Text) Then
            ControlChange(1)
            ' No reason to Reset TotalPolicyPremium
            EnableCalculation()

        Else
            txtLife1SumAssuredLifeCover.Text = String.Empty
        End If

    End Sub

    Private Sub txtLife1SumAssuredLifeCover_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredLifeCover.Leave
        ' Leave reformats with True under the same flag.
        SuppressEvents = True
        DisplayMoneyMode(txtLife1SumAssuredLifeCover, DisplayType.AsDouble, True)
        SuppressEvents = False
    End Sub

    Private Sub txtLife1SumAssuredLifeCover_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1SumAssuredLifeCover.Validating
        If SuppressEvents Then Exit Sub
        ' ValidateSumsAssured takes the text box and returns a Boolean. Only on True are riders,
        ' ratings and calculation refreshed; on False this handler does nothing further.
        If ValidateSumsAssured(txtLife1SumAssuredLifeCover) Then
            ShowCorrectRiderOptions(Nothing)
            ShowCorrectRatings()
            EnableCalculation()
        End If
    End Sub

    ' ' ' Event: Enter
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: Displayr Help Line
    Private Sub txtLife2SumAssuredLifeCover_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredLifeCover.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(txtLife2SumAssuredLifeCover.Tag))
        ' Second-life copy of the life cover Enter handler.
        SuppressEvents = True
        DisplayMoneyMode(txtLife2SumAssuredLifeCover, DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub

    ' ' ' Event: Keypress
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub txtLife2SumAssuredLifeCover_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife2SumAssuredLifeCover.KeyPress
        If (NumericCheck(e.KeyChar, txtLife2SumAssuredLifeCover.Text, True, txtLife2SumAssuredLifeCover.SelectionLength, txtLife2SumAssuredLifeCover.SelectionStart)) = False Then e.Handled = True

    End Sub

    ' ' ' Event: TextChanged
    ' ' ' Object: All SumAssuredLifeCover
    ' ' ' Purpose: Enable the calculation
    Private Sub txtLife2SumAssuredLifeCover_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredLifeCover.TextChanged
        If SuppressEvents Then Exit Sub

        ' Same numeric-or-empty rule as the first life's life cover sum.
        If IsNumeric(txtLife2SumAssuredLifeCover.Text) Then
            ControlChange(1)
            ' No reason to Reset TotalPolicyPremium
            EnableCalculation()

        Else
            txtLife2SumAssuredLifeCover.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2SumAssuredLifeCover_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredLifeCover.Leave
        SuppressEvents = True
        DisplayMoneyMode(txtLife2SumAssuredLifeCover, DisplayType.AsDouble, True)
        SuppressEvents = False
    End Sub

    Private Sub txtLife2SumAssuredLifeCover_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2SumAssuredLifeCover.Validating
        If SuppressEvents Then Exit Sub
        ' Same ValidateSumsAssured gate as for the first life.
        If ValidateSumsAssured(txtLife2SumAssuredLifeCover) Then
            ShowCorrectRiderOptions(Nothing)
            ShowCorrectRatings()
            EnableCalculation()
        End If
    End Sub
#End Region

#Region " Critical Illness"
    ' ' ' Event: Enter
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: Displayr Help Line
    Private Sub txtLife1SumAssuredSeriousIllness_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredSeriousIllness.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(txtLife1SumAssuredSeriousIllness.Tag))
        ' Same Enter formatting pattern, for the first life's critical illness sum.
        SuppressEvents = True
        DisplayMoneyMode(txtLife1SumAssuredSeriousIllness, DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub

    ' ' ' Event: Keypress
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub txtLife1SumAssuredSeriousIllness_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife1SumAssuredSeriousIllness.KeyPress
        If (NumericCheck(e.KeyChar, txtLife1SumAssuredSeriousIllness.Text, True, txtLife1SumAssuredSeriousIllness.SelectionLength, txtLife1SumAssuredSeriousIllness.SelectionStart)) = False Then e.Handled = True

    End Sub

    ' ' ' Event: TextChanged
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: Enable the calculation
    Private Sub txtLife1SumAssuredSeriousIllness_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredSeriousIllness.TextChanged
        If SuppressEvents Then Exit Sub

        If IsNumeric(txtLife1SumAssuredSeriousIllness.Text) Then
            ControlChange(1)
            ' No reason to Reset TotalPolicyPremium
            EnableCalculation()
            ' Unlike the life cover sums, a numeric critical illness sum also sets the first
            ' life's dirty flag. Emptying the box does not set it.
            _CriticalIllness1stLifeIsDirty = True
        Else
            txtLife1SumAssuredSeriousIllness.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife1SumAssuredSeriousIllness_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1SumAssuredSeriousIllness.Leave

        ' Leave reformats under SuppressEvents, so the flag above is not set again by formatting.
        SuppressEvents = True
        DisplayMoneyMode(txtLife1SumAssuredSeriousIllness, DisplayType.AsDouble, True)
        SuppressEvents = False
    End Sub

    Private Sub txtLife1SumAssuredSeriousIllness_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1SumAssuredSeriousIllness.Validating
        If SuppressEvents Then Exit Sub
        ' Same validation gate as the life cover sums.
        If ValidateSumsAssured(txtLife1SumAssuredSeriousIllness) Then
            ShowCorrectRiderOptions(Nothing)
            ShowCorrectRatings()
            EnableCalculation()
        End If
    End Sub
    ' ' ' Event: Enter
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: Displayr Help Line
    Private Sub txtLife2SumAssuredSeriousIllness_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredSeriousIllness.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(txtLife2SumAssuredSeriousIllness.Tag))
        SuppressEvents = True
        DisplayMoneyMode(txtLife2SumAssuredSeriousIllness, DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub

    ' ' ' Event: Keypress
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: accepts only valid characters, renders the rest blank,
    Private Sub txtLife2SumAssuredSeriousIllness_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife2SumAssuredSeriousIllness.KeyPress
        If (NumericCheck(e.KeyChar, txtLife2SumAssuredSeriousIllness.Text, True, txtLife2SumAssuredSeriousIllness.SelectionLength, txtLife2SumAssuredSeriousIllness.SelectionStart)) = False Then e.Handled = True

    End Sub

    ' ' ' Event: TextChanged
    ' ' ' Object: All SumAssuredSeriousIllness
    ' ' ' Purpose: Enable the calculation
    Private Sub txtLife2SumAssuredSeriousIllness_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredSeriousIllness.TextChanged
        If SuppressEvents Then Exit Sub

        If IsNumeric(txtLife2SumAssuredSeriousIllness.Text) Then
            ControlChange(1)
            ' No reason to Reset TotalPolicyPremium
            EnableCalculation()
            ' The second life's critical illness edits set their own dirty flag, separate from the
            ' first life's.
            _CriticalIllness2ndLifeIsDirty = True

        Else
            txtLife2SumAssuredSeriousIllness.Text = String.Empty
        End If
    End Sub

    Private Sub txtLife2SumAssuredSeriousIllness_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2SumAssuredSeriousIllness.Leave
        SuppressEvents = True
        DisplayMoneyMode(txtLife2SumAssuredSeriousIllness, DisplayType.AsDouble, True)
        SuppressEvents = False
    End Sub

    Private Sub txtLife2SumAssuredSeriousIllness_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2SumAssuredSeriousIllness.Validating
        If SuppressEvents Then Exit Sub
        ' Same ValidateSumsAssured gate for the second life's critical illness sum.
        If ValidateSumsAssured(txtLife2SumAssuredSeriousIllness) Then
            ShowCorrectRiderOptions(Nothing)
            ShowCorrectRatings()
            EnableCalculation()
        End If
    End Sub
#End Region

#End Region

#Region " Ratios "

#Region " First Life: Total premium split"
    ' ' ' Event: TextChanged
    ' ' ' Object: txtLife1TotalBenefitsRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife1TotalBenefitsRatio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1TotalBenefitsRatio.TextChanged
        If SuppressEvents Then Exit Sub
        ' Only marks the change; the 1 to 10 range is enforced on Validating.
        If IsNumeric(txtLife1TotalBenefitsRatio.Text) Then
            ControlChange(1)
        Else
            txtLife1TotalBenefitsRatio.Text = String.Empty
        End If

    End Sub
    ' ' ' Event: Validating
    ' ' ' Object: txtLife1TotalBenefitsRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife1TotalBenefitsRatio_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1TotalBenefitsRatio.Validating
        If SuppressEvents Then Exit Sub

        ' ToInt32 converts the text before the range test.
        Dim value As Integer = ToInt32(txtLife1TotalBenefitsRatio.Text)

        ' Accepts 1 to 10 inclusive. Example: 0 or 11 shows the error and resets the box to "1"; 5
        ' enables calculation. Cancel is not set, unlike the life cover ratio validators.
        If ((value <= 10) AndAlso (value >= 1)) = False Then
            ShowError(GetLabelForTag(14088))
            ' This write is not suppressed, so it passes through the TextChanged handler and calls
            ' ControlChange(1).
            txtLife1TotalBenefitsRatio.Text = "1"
            txtLife1TotalBenefitsRatio.Focus()
            txtLife1TotalBenefitsRatio.SelectAll()
        Else
            EnableCalculation()
        End If

    End Sub

#End Region


#Region " Second Life: Total premium split"

    ' ' ' TextChanged
    ' ' ' Object: txtLife2TotalBenefitsRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife2TotalBenefitsRatio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2TotalBenefitsRatio.TextChanged

        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2TotalBenefitsRatio.Text) Then
            ControlChange(1)
        Else
            txtLife2TotalBenefitsRatio.Text = String.Empty
        End If

    End Sub
    ' ' ' Validating
    ' ' ' Object: txtLife2TotalBenefitsRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife2TotalBenefitsRatio_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2TotalBenefitsRatio.Validating
        If SuppressEvents Then Exit Sub

        Dim value As Integer = ToInt32(txtLife2TotalBenefitsRatio.Text)

        ' Same 1 to 10 rule and reset to "1" for the second life.
        If ((value <= 10) AndAlso (value >= 1)) = False Then
            ShowError(GetLabelForTag(14088))
            txtLife2TotalBenefitsRatio.Text = "1"
            txtLife2TotalBenefitsRatio.Focus()
            txtLife2TotalBenefitsRatio.SelectAll()
        Else
            EnableCalculation()
        End If
    End Sub

#End Region

#Region " First Life: Benefit percentage "

    ' ' ' Event: TextChanged
    ' ' ' Object: txtLife1LifeCoverRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife1LifeCoverRatio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife1LifeCoverRatio.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife1LifeCoverRatio.Text) Then
            ControlChange(1)
            ' A numeric ratio edit also marks the first life's critical illness as dirty, because
            ' the serious illness ratio is derived from this value on validation.
            _CriticalIllness1stLifeIsDirty = True
        Else
            txtLife1LifeCoverRatio.Text = String.Empty
        End If
    End Sub

    ' ' ' Event: Validating
    ' ' ' Object: txtLife1LifeCoverRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife1LifeCoverRatio_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1LifeCoverRatio.Validating
        If SuppressEvents Then Exit Sub

        Dim lifeCoverRatio As Integer = ToInt32(txtLife1LifeCoverRatio.Text)

        Dim ratioValid As Boolean = True
        ' Range depends on the cover option index: 3 allows 50 to 99, 4 allows 1 to 99, and any
        ' other index only checks the upper bound of 99. Example: index 3 with 40 is rejected;
        ' index 2 with 0 passes.
        If (cmbLife1CoverOption.SelectedIndex = 3) AndAlso ((lifeCoverRatio < 50) OrElse (lifeCoverRatio > 99)) Then
            ShowError(GetLabelForTag(14109))
            ratioValid = False
        ElseIf (cmbLife1CoverOption.SelectedIndex = 4) AndAlso ((lifeCoverRatio < 1) OrElse (lifeCoverRatio > 99)) Then
            ShowError(GetLabelForTag(14108))
            ratioValid = False
        ElseIf (lifeCoverRatio > 99) Then
            ShowError(GetLabelForTag(14091))
            ratioValid = False
        End If

        If ratioValid = True Then
            ' The serious illness ratio is the complement to 100. Example: 70 gives 30; 0 under an
            ' index with no lower bound gives 100.
            txtLife1SeriousIllnessRatio.Text = CStr(100 - lifeCoverRatio)
            EnableCalculation()
        Else
            ' An invalid ratio resets both boxes to 50 and 50. These writes reach the TextChanged
            ' handler, which calls ControlChange(1) and sets the dirty flag again.
            txtLife1LifeCoverRatio.Text = "50"
            txtLife1SeriousIllnessRatio.Text = "50"
            txtLife1LifeCoverRatio.Focus()
            txtLife1LifeCoverRatio.SelectAll()
            ' Cancel keeps focus in the box until a valid ratio is entered. Among these validators
            ' only the two life cover ratio handlers set it.
            eventArgs.Cancel = True
        End If
    End Sub
#End Region

#Region " Second Life: Benefit percentage "
    ' ' ' Event: TextChanged
    ' ' ' Object: txtLife2LifeCoverRatio
    ' ' ' Purpose: Enable the calculation and content        
    Private Sub txtLife2LifeCoverRatio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLife2LifeCoverRatio.TextChanged
        If SuppressEvents Then Exit Sub
        If IsNumeric(txtLife2LifeCoverRatio.Text) Then
            ControlChange(1)
            ' Second-life copy: a numeric edit marks the change and sets the second life's dirty
            ' flag.
            _CriticalIllness2ndLifeIsDirty = True
        Else
            txtLife2LifeCoverRatio.Text = String.Empty
        End If
    End Sub

    ' ' ' Event: Validating
    ' ' ' Object: txtLife2LifeCoverRatio
    ' ' ' Purpose: Enable the calculation and content
    Private Sub txtLife2LifeCoverRatio_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2LifeCoverRatio.Validating
        If SuppressEvents Then Exit Sub

        Dim lifeCoverRatio As Integer = ToInt32(txtLife2LifeCoverRatio.Text)
        Dim ratioValid As Boolean = True
        ' Same index-dependent ranges as the first life, checked against cmbLife2CoverOption.
        If (cmbLife2CoverOption.SelectedIndex = 3) AndAlso ((lifeCoverRatio < 50) OrElse (lifeCoverRatio > 99)) Then
            ShowError(GetLabelForTag(14109))
            ratioValid = False
        ElseIf (cmbLife2CoverOption.SelectedIndex = 4) AndAlso ((lifeCoverRatio < 1) OrElse (lifeCoverRatio > 99)) Then
            ShowError(GetLabelForTag(14108))
            ratioValid = False
        ElseIf (lifeCoverRatio > 99) Then
            ShowError(GetLabelForTag(14091))
            ratioValid = False
        End If

        If ratioValid = True Then
            ' Same complement to 100 for the second life's serious illness ratio.
            txtLife2SeriousIllnessRatio.Text = CStr(100 - lifeCoverRatio)
            EnableCalculation()
        Else
            txtLife2LifeCoverRatio.Text = "50"
            txtLife2SeriousIllnessRatio.Text = "50"
            txtLife2LifeCoverRatio.Focus()
            txtLife2LifeCoverRatio.SelectAll()
            ' As for the first life, Cancel holds focus after the reset to 50 and 50.
            eventArgs.Cancel = True
        End If
    End Sub
#End Region

#End Region

#End Region

#Region " Riders "

#Region " Long Life Death Benefit "
    ' ' '     Event: SelectedIndexChanged
    ' ' '     Object: cmbLife1LLDB
    ' ' '     Description: Clear all outputs
    Private Sub cmbLife1LLDB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbLife1LLDB.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ' Clearing the output comes first, then the riders are rechecked before the first life's
        ' CDB is refreshed.
        ClearCalculationOutput(True)
        CheckPolicyRiders()

        ' RefreshCDBFirstLife is given Nothing rather than a contract object.
        RefreshCDBFirstLife(Nothing)

        ' As in the occupation handler, the ratings refresh is limited to "IRE01" mode.
        If (AppMode = "IRE01") Then ShowCorrectRatings()
    End Sub

#End Region

#End Region

#End Region

End Class
End Namespace

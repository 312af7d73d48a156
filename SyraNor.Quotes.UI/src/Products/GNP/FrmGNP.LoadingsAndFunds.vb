' Event handlers and helpers for the loadings and funds part of the GNP quote form. Fifteen
' loading boxes, a percent addition, per mille addition and per mille duration for each benefit,
' pass through the same steps. NumericCheck filters keys, TextChanged normalises the text,
' Validating checks the range with IsValid_Loading, and then RefreshForm runs. SetUpRatings shows
' and stacks one loading row per benefit the quote has. The fund handlers work from the fund radio
' buttons: DisplayFunds picks the panels, GetFunds writes the choice into a GNP_Input, and the
' single-fund combos are rebuilt from GetQuoteInput. Many handlers check the shared SuppressEvents
' flag, and Option Compare Text makes every string comparison here case-insensitive, including the
' control-name checks.
Option Compare Text

Imports SyraNor.Quotes.TalriLia.Products.GNP
Imports SyraNor.Quotes.TalriLia.Products.GNP.GNP_Rules
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.RTF

Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    ''' <summary>
    ''' Shared key filter for all fifteen loading boxes. When NumericCheck rejects the key, setting
    ''' Handled swallows it, so it never reaches the text. The check gets the current text together
    ''' with the selection length and start.
    ''' </summary>
    Private Sub _txtLoading_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWOP_PerMilleDuration.KeyPress, txtWOP_PerMilleAddition.KeyPress, txtDB_PerMilleDur.KeyPress, txtDB_PerMilleAdd.KeyPress, txtLC_PerMilleDur.KeyPress, txtLC_PerMilleAdd.KeyPress, txtCI_PerMilleDuration.KeyPress, txtCI_PerMilleAddition.KeyPress, txtBU_PerMilleDuration.KeyPress, txtBU_PerMilleAddition.KeyPress, txtBU_PercentAdd.KeyPress, txtCI_PercentAdd.KeyPress, txtDB_PercentAdd.KeyPress, txtLC_PercentAdd.KeyPress, txtWOP_PercentAdd.KeyPress
        Dim thisTextBox = CType(sender, TextBox)
        If Not NumericCheck(e.KeyChar, thisTextBox.Text, False, thisTextBox.SelectionLength, thisTextBox.SelectionStart) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Runs on every key release in the same boxes, including keys the KeyPress filter swallowed,
    ''' so the calculate state is re-evaluated after each keystroke.
    ''' </summary>
    Private Sub txtPercentAddDisability_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtWOP_PerMilleDuration.KeyUp, txtWOP_PerMilleAddition.KeyUp, txtDB_PerMilleDur.KeyUp, txtDB_PerMilleAdd.KeyUp, txtLC_PerMilleDur.KeyUp, txtLC_PerMilleAdd.KeyUp, txtDB_PercentAdd.KeyUp, txtLC_PercentAdd.KeyUp, txtCI_PerMilleDuration.KeyUp, txtCI_PerMilleAddition.KeyUp, txtBU_PerMilleDuration.KeyUp, txtBU_PerMilleAddition.KeyUp, txtCI_PercentAdd.KeyUp, txtBU_PercentAdd.KeyUp, txtWOP_PercentAdd.KeyUp
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' Non-numeric text, such as a lone "-", is emptied. Numeric text is written back as ToInt32
    ''' passed through BlankForZero. Writing a different Text raises this handler again, and the
    ''' nested pass sees already-normalised text, so RefreshForm can run twice for one edit. Empty
    ''' text stays empty, which raises no further event.
    ''' </summary>
    Private Sub _txtLoading_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtWOP_PercentAdd.TextChanged, txtWOP_PerMilleDuration.TextChanged, txtWOP_PerMilleAddition.TextChanged, txtDB_PercentAdd.TextChanged, txtDB_PerMilleDur.TextChanged, txtDB_PerMilleAdd.TextChanged, txtLC_PercentAdd.TextChanged, txtLC_PerMilleDur.TextChanged, txtLC_PerMilleAdd.TextChanged, txtCI_PercentAdd.TextChanged, txtCI_PerMilleDuration.TextChanged, txtCI_PerMilleAddition.TextChanged, txtBU_PercentAdd.TextChanged, txtBU_PerMilleDuration.TextChanged, txtBU_PerMilleAddition.TextChanged

        Dim thisTextBox = CType(sender, TextBox)
        If Not IsNumeric(thisTextBox.Text) Then
            thisTextBox.Text = String.Empty
        Else
            thisTextBox.Text = BlankForZero(QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(thisTextBox.Text))
        End If

        RefreshForm(True, False, False)
    End Sub

    ''' <summary>
    ''' SetupRetireAge runs only for changes made while SuppressEvents is off.
    ''' </summary>
    Private Sub cmbDurationCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDurationCode.SelectedIndexChanged
        If Not SuppressEvents Then
            SetupRetireAge()
        End If
    End Sub

    ''' <summary>
    ''' Per mille additions must lie between 1 and 99 as judged by IsValid_Loading. On failure the
    ''' box is emptied, the German message shows the range, and Cancel keeps focus in the box. A
    ''' valid value refreshes the form with all three flags False.
    ''' </summary>
    Private Sub txtPerMilleAddLife_Validating(sender As System.Object, EventArgs As System.ComponentModel.CancelEventArgs) Handles txtWOP_PerMilleAddition.Validating, txtLC_PerMilleAdd.Validating, txtDB_PerMilleAdd.Validating, txtCI_PerMilleAddition.Validating, txtBU_PerMilleAddition.Validating
        Dim retVal As Boolean
        Dim thisTextBox = CType(sender, TextBox)
        Dim value = thisTextBox.Text

        Dim min = 1
        Dim max = 99
        retVal = IsValid_Loading(value, min, max)
        If retVal = False Then
            thisTextBox.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & min.ToString() & " und " & max.ToString() & ".")
            EventArgs.Cancel = True
        Else
            RefreshForm(False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Per mille durations must lie between 1 and 10. Otherwise this follows the addition check
    ''' above: clear, message, Cancel.
    ''' </summary>
    Private Sub txtPerMilleDurLife_Validating(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBU_PerMilleDuration.Validating, txtWOP_PerMilleDuration.Validating, txtLC_PerMilleDur.Validating, txtCI_PerMilleDuration.Validating, txtDB_PerMilleDur.Validating
        Dim retVal As Boolean
        Dim thisTextBox = CType(sender, TextBox)

        Dim min = 1
        Dim max = 10
        Dim value = thisTextBox.Text
        retVal = IsValid_Loading(value, min, max)
        If retVal = False Then
            thisTextBox.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & min.ToString() & " und " & max.ToString & ".")
            eventArgs.Cancel = True
        Else
            RefreshForm(False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Percent additions must lie between 1 and 400, except the WOP box, whose minimum is 25. For
    ''' example, 20 passes in txtDB_PercentAdd, but in txtWOP_PercentAdd it is cleared with the
    ''' message "25 und 400".
    ''' </summary>
    Private Sub txtPercentAddLife_Validating(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBU_PercentAdd.Validating, txtWOP_PercentAdd.Validating, txtCI_PercentAdd.Validating, txtLC_PercentAdd.Validating, txtDB_PercentAdd.Validating

        Dim retVal As Boolean
        Dim thisTextBox = CType(sender, TextBox)
        Dim value = thisTextBox.Text
        Dim min = 1
        Dim max = 400
        ' The name test ignores case because of Option Compare Text.
        If thisTextBox.Name = "txtWOP_PercentAdd" Then min = 25
        retVal = IsValid_Loading(value, min, max)
        If retVal = False Then
            thisTextBox.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & min.ToString() & " und " & max.ToString & ".")
            eventArgs.Cancel = True
        Else
            RefreshForm(False, False, False)
        End If

    End Sub

    ''' <summary>
    ''' Gender and smoker status refresh with the first two flags True, unlike the loading
    ''' validators, which pass all False.
    ''' </summary>
    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGender.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub

    Private Sub chkIsNonSmoker_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIsNonSmoker.CheckedChanged
        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' The combos are cleared first so that SetSingleFundsStatus, which reads GetQuoteInput,
    ''' reports the state after the reset.
    ''' </summary>
    Private Sub cmdResetSingleFunds_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdResetSingleFunds.Click

        ResetSingleFund()
        SetSingleFundsStatus()

    End Sub

    ''' <summary>
    ''' When focus leaves a single-fund combo, its list collapses to the percentage held by the Fund
    ''' whose type name, prefixed with "cb", matches the combo name. For example, cbXSEDD takes the
    ''' percentage of a fund whose type prints as XSEDD. Empty text returns at once and leaves the
    ''' list as it was. The quote input is read before Items.Clear.
    ''' </summary>
    Private Sub cbXSEDD_Leave(sender As System.Object, e As System.EventArgs) Handles cbXSEDD.Leave, cbXTNUS.Leave, cbXSDIV.Leave, cbXSKN7.Leave, cbXSKN4.Leave, cbXSDIT.Leave, cbXSEIT.Leave, cbXSK10.Leave, cbXSEIP.Leave, cbXSGRN.Leave, cbXSEIE.Leave, cbXINAE.Leave, cbXMLEM.Leave, cbXSETH.Leave, cbXSSIT.Leave, cbXSEAM.Leave, cbXFTPI.Leave, cbXUPPB.Leave, cbXSEDB.Leave, cbXSEBM.Leave, cbXSEDE.Leave, cbXJPRD.Leave, cbXFDEE.Leave, cbXSECM.Leave, cbXAERA.Leave, cbXSKN3.Leave, cbXSKN5.Leave, cbXSKN8.Leave, cbXSKN1.Leave
        Dim thisCombo = CType(sender, ComboBox)

        If thisCombo.Text = String.Empty Then Exit Sub
        Dim quoteInput = GetQuoteInput()

        thisCombo.Items.Clear()

        For Each currentFund As Fund In quoteInput.Funds
            If thisCombo.Name = "cb" & currentFund.type.ToString Then
                thisCombo.Items.Add(currentFund.percentage)
                ' If several funds match, each one is appended and index 0 is reselected, so the
                ' first match stays selected.
                thisCombo.SelectedIndex = 0
            End If
        Next

        ' Add a default empty value if no funds were added.
        If thisCombo.Items.Count = 0 Then
            ' The "0" entry is a string, while matched entries hold the fund's percentage value.
            thisCombo.Items.Add("0")
            thisCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Any key closes an open drop-down. Ctrl+V counts as an occupation change because a paste
    ''' produces no letter or digit KeyPress. Modifiers must be exactly Control, so Ctrl+Shift+V
    ''' does not match.
    ''' </summary>
    Private Sub cmbOccupation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOccupation.KeyDown
        If cmbOccupation.DroppedDown Then
            cmbOccupation.DroppedDown = False
        End If

        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.V Then
            ControlChange()
        End If
    End Sub

    Private Sub cmbOccupation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOccupation.KeyPress
        ' Only letters and digits count as an edit here. Backspace, Delete and punctuation do not
        ' call ControlChange.
        If Char.IsLetterOrDigit(e.KeyChar) Then
            ControlChange()
        End If

    End Sub

    ''' <summary>
    ''' Invalidates any shown result after occupation data changes: calculation is switched off in
    ''' MainForm, the output is cleared, and then ResetLoadingValues is called.
    ''' </summary>
    Private Sub ControlChange()
        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
        ResetLoadingValues()

    End Sub

    Private Sub ResetLoadingValues()

    End Sub

    ''' <summary>
    ''' Shows a loading row only for benefits the quote has and stacks the visible rows in the fixed
    ''' order BU, WOP, CI, LC, DB. Hidden rows keep their old position, text and Enabled state. For
    ''' example, with only WOP and LC present, WOP sits at 80, LC at 110 and the instructions label
    ''' at 140. With no benefit at all, the instructions sit at 80.
    ''' </summary>
    Private Sub SetUpRatings(ByVal quoteInput As GNP_Input)
        Const RatingLabel_Top As Integer = 50
        Const RatingLabel_Spacing As Integer = 30


        Dim RatingLabelCounter As Integer = 1

        lblBURating.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PercentAdd.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PerMilleDuration.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PerMilleAddition.Visible = quoteInput.BUBenefit.HasBenefit

        lblWOP_Rating.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PercentAdd.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PerMilleAddition.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PerMilleDuration.Visible = quoteInput.WOPBenefit.HasBenefit

        lblCI_Rating.Visible = quoteInput.CriticalIllnessBenefit.HasBenefit
        txtCI_PercentAdd.Visible = quoteInput.CriticalIllnessBenefit.HasBenefit
        txtCI_PerMilleDuration.Visible = quoteInput.CriticalIllnessBenefit.HasBenefit
        txtCI_PerMilleAddition.Visible = quoteInput.CriticalIllnessBenefit.HasBenefit

        lblLC_Rating.Visible = quoteInput.LifeCoverBenefit.HasBenefit
        txtLC_PercentAdd.Visible = quoteInput.LifeCoverBenefit.HasBenefit
        txtLC_PerMilleAdd.Visible = quoteInput.LifeCoverBenefit.HasBenefit
        txtLC_PerMilleDur.Visible = quoteInput.LifeCoverBenefit.HasBenefit

        lblDB_Rating.Visible = quoteInput.DisabilityBenefit.HasBenefit
        txtDB_PercentAdd.Visible = quoteInput.DisabilityBenefit.HasBenefit
        txtDB_PerMilleAdd.Visible = quoteInput.DisabilityBenefit.HasBenefit
        txtDB_PerMilleDur.Visible = quoteInput.DisabilityBenefit.HasBenefit

        ' Only allow input of duration if a per mille addition is present.

        If quoteInput.BUBenefit.HasBenefit Then
            ' RatingLabelCounter starts at 1, so the first visible row lands at 50 + 30 * 1 = 80,
            ' not at 50.
            lblBURating.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtBU_PercentAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtBU_PerMilleAddition.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtBU_PerMilleDuration.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            RatingLabelCounter += 1
            If Not String.IsNullOrEmpty(txtBU_PerMilleAddition.Text) Then
                txtBU_PerMilleDuration.Enabled = True
            Else
                ' Emptying a non-empty duration raises the loading TextChanged handler, which
                ' calls RefreshForm.
                txtBU_PerMilleDuration.Text = String.Empty
                txtBU_PerMilleDuration.Enabled = False
            End If
        End If

        If quoteInput.WOPBenefit.HasBenefit Then
            lblWOP_Rating.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtWOP_PercentAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtWOP_PerMilleAddition.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtWOP_PerMilleDuration.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            RatingLabelCounter += 1
            If Not String.IsNullOrEmpty(txtWOP_PerMilleAddition.Text) Then
                txtWOP_PerMilleDuration.Enabled = True
            Else
                txtWOP_PerMilleDuration.Text = String.Empty
                txtWOP_PerMilleDuration.Enabled = False
            End If
        End If

        If quoteInput.CriticalIllnessBenefit.HasBenefit Then
            lblCI_Rating.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtCI_PercentAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtCI_PerMilleAddition.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtCI_PerMilleDuration.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            RatingLabelCounter += 1
            If Not String.IsNullOrEmpty(txtCI_PerMilleAddition.Text) Then
                txtCI_PerMilleDuration.Enabled = True
            Else
                txtCI_PerMilleDuration.Text = String.Empty
                txtCI_PerMilleDuration.Enabled = False
            End If
        End If

        If quoteInput.LifeCoverBenefit.HasBenefit Then
            lblLC_Rating.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtLC_PercentAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtLC_PerMilleAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtLC_PerMilleDur.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            RatingLabelCounter += 1
            If Not String.IsNullOrEmpty(txtLC_PerMilleAdd.Text) Then
                txtLC_PerMilleDur.Enabled = True
            Else
                txtLC_PerMilleDur.Text = String.Empty
                txtLC_PerMilleDur.Enabled = False
            End If
        End If

        If quoteInput.DisabilityBenefit.HasBenefit Then
            lblDB_Rating.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtDB_PercentAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtDB_PerMilleAdd.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            txtDB_PerMilleDur.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)
            RatingLabelCounter += 1
            If Not String.IsNullOrEmpty(txtDB_PerMilleAdd.Text) Then
                txtDB_PerMilleDur.Enabled = True
            Else
                txtDB_PerMilleDur.Text = String.Empty
                txtDB_PerMilleDur.Enabled = False
            End If
        End If

        ' The instructions label takes the next free slot, one step below the last visible row.
        lblLoadingsInstructions.Top = RatingLabel_Top + (RatingLabel_Spacing * RatingLabelCounter)


    End Sub

    Private Sub lblMin101Amount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblMin101Amount.Click
    End Sub

    Private Sub cmbFundGrowthRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub txtMonatsrente_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMonatsrente.KeyPress
        ' The same key filter as the loading boxes, applied to txtMonatsrente.
        If Not NumericCheck(eventArgs.KeyChar, txtMonatsrente.Text, False, txtMonatsrente.SelectionLength, txtMonatsrente.SelectionStart) Then eventArgs.Handled = True
    End Sub

    Private Sub txtMonatsrente_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMonatsrente.TextChanged
        ' Every edit refreshes the form. Money formatting waits until Validating.
        RefreshForm(True, False, False)
    End Sub

    Private Sub txtFENTATIAFundPercentage_KeyPress(eventSender As Object, eventArgs As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    ''' <summary>
    ''' No Handles clause is attached. When run outside suppression, it clears the output and
    ''' disables calculation so no result stays visible for an edited percentage.
    ''' </summary>
    Private Sub txtFENTATIAPercentValue_TextChanged(eventSender As Object, eventArgs As EventArgs)
        If SuppressEvents Then Exit Sub
        ClearCalculationOutput(True)
        MainForm.EnableCalculation(False)
    End Sub

    Private Sub txtFENTATIAPercentValue_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs)
        If Not SuppressEvents Then
            Dim quoteInput = GetQuoteInput()
            ' The check works on the full quote input built by GetQuoteInput, not on the box text
            ' alone.
            Dim result As Validation.ValidationResult = IsValid_FENTATIA_Percent(quoteInput)

            If result.IsValid = False Then
                ShowResult(result)
                eventArgs.Cancel = True
            Else
                ' The result is shown in both branches, so a valid entry also replaces any earlier
                ' message.
                ShowResult(result)
                RefreshForm(True, True, False)
            End If
        End If
    End Sub

    Private Sub txtMonatsrente_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMonatsrente.Validating
        ' Formatting runs even while SuppressEvents is set. Only the validation and the refresh
        ' are skipped.
        DisplayMoneyMode(txtMonatsrente, DisplayType.AsInteger, True)
        If Not SuppressEvents Then
            Dim validationResult As Validation.ValidationResult = IsValid_BUBenefit(GetQuoteInput())
            ' The result is displayed, but Cancel is never set, so focus can leave with an invalid
            ' amount.
            ShowResult(validationResult)

            RefreshForm(True, False, False)
        End If
    End Sub

    Private Sub ctlVersicherungMsgLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctlVersicherungMsgLabel.Click
    End Sub

    Private Sub cmdWopIndexationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWopIndexationInfo.Click
        ShowInfo(RichTextFileNames.GenWopinfo, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub cmbEducation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbEducation.SelectedIndexChanged
        If Not SuppressEvents Then
            ' The occupation class label is read from a fresh GetQuoteInput before ControlChange.
            ' EnableCalculation then runs after ControlChange has switched calculation off in
            ' MainForm.
            lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    Private Sub cmbDeskWorkAllocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDeskWorkAllocation.SelectedIndexChanged
        If Not SuppressEvents Then
            ' The same sequence as the education handler: relabel the class, invalidate via
            ' ControlChange, then EnableCalculation.
            lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString

            ControlChange()
            EnableCalculation()
        End If

    End Sub

    Private Sub cmdPreClaimIndexationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreClaimIndexationInfo.Click
        ShowInfo(RichTextFileNames.PreClaimIndexation, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub cmdPostClaimEscalationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPostClaimEscalationInfo.Click
        ShowInfo(RichTextFileNames.PostClaimEscalation, modEnums.InfoDialogSize.Small)
    End Sub


    ''' <summary>
    ''' Despite its name, this handler is bound to cmdCIInfo. It is the only info button that passes
    ''' an explicit dialog title.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCIInfo.Click
        ShowInfo(RichTextFileNames.CriticalIllnessInfo, modEnums.InfoDialogSize.Medium, "Hinweis zur Leistung bei bestimmten schweren Krankheiten")
    End Sub

    Private Sub cmdWOPBenefitInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWOPBenefitInfo.Click
        ShowInfo(RichTextFileNames.BenefitWOPinfo, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub txtOverwriteCI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOverwriteCI.KeyPress
        If Not NumericCheck(e.KeyChar, txtOverwriteCI.Text, False, txtOverwriteCI.SelectionLength, txtOverwriteCI.SelectionStart) Then e.Handled = True
    End Sub

    Private Sub chkOverwriteCI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOverwriteCI.CheckedChanged
        ' The override box is editable only while the check box is ticked. Unticking keeps its
        ' text.
        txtOverwriteCI.Enabled = chkOverwriteCI.Checked
        RefreshForm(False, False, False)
    End Sub

    Private Sub txtOverwriteCI_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtOverwriteCI.Validating

        If SuppressEvents Then Exit Sub
        ' Like the monthly amount, the CI override only reports its validation result and never
        ' cancels the focus change.
        Dim validationResult As Validation.ValidationResult = IsValid_CIOverWriteValues(GetQuoteInput())
        ShowResult(validationResult)
        RefreshForm(False, False, False)

    End Sub

    Private Sub cb_SF_FENTATIA_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cb_SF_FENTATIA.SelectedIndexChanged

        ' A change to the FENTATIA share shifts the growth rates and the remaining percentage, so both
        ' are recalculated before the form refreshes.
        SetGrowthRates(Nothing)
        ' Status labels are updated after the growth rates and before the refresh, so RefreshForm
        ' sees the new totals.
        SetSingleFundsStatus()
        RefreshForm(True, True, False)

    End Sub

    Private Sub cb_SF_FENTATIA_GotFocus(sender As System.Object, e As System.EventArgs) Handles cb_SF_FENTATIA.GotFocus

        ' The quote input is read whether or not events are suppressed, because the list rebuild
        ' below needs it in every case.
        Dim quoteInput = GetQuoteInput()

        If Not SuppressEvents Then
            ' The status message comes from the label text found for the combo's Tag.
            MainForm.UpdateStatusMessage(GetLabelForTag(Me.cb_SF_FENTATIA.Tag))
        End If

        ' The upper bound for the FENTATIA share is 95 minus the total already assigned plus this
        ' combo's own value, with 5 more when more than one fund is assigned. For example, 60
        ' assigned including the current 20 gives 95 - 60 + 20 = 55, or 60 with several funds.
        Dim CurrentValue As Integer = QuariNia.ExtensionMethods.modExtensionMethods.ToInt16(cb_SF_FENTATIA.Text)
        If quoteInput.totalNumberOfAssignedFunds > 1 Then
            FillFunds(cb_SF_FENTATIA, ((95 - quoteInput.TotalPrecentOfAssignedFunds) + CurrentValue) + 5, False)
        Else
            FillFunds(cb_SF_FENTATIA, ((95 - quoteInput.TotalPrecentOfAssignedFunds) + CurrentValue), False)

        End If

        ' Selects by position CurrentValue - 5, which lands on the current value only if FillFunds
        ' puts value v at index v - 5. A current value of 4 or lower clears the selection.
        cb_SF_FENTATIA.SelectedIndex = Math.Max(CurrentValue - 5, -1)

    End Sub

    ''' <summary>
    ''' No Handles clause is attached. It collapses the combo's list to the single
    ''' FENTATIAFundPercentage from the quote input and selects it. Empty text returns without
    ''' touching the list.
    ''' </summary>
    Private Sub cb_SF_FENTATIA_Leave(sender As Object, e As EventArgs)

        Dim thisCombo = CType(sender, ComboBox)

        If thisCombo.Text = String.Empty Then
            Exit Sub
        End If

        Dim quoteInput = GetQuoteInput()

        thisCombo.Items.Clear()

        thisCombo.Items.Add(quoteInput.FENTATIAFundPercentage)
        thisCombo.SelectedIndex = 0

    End Sub

    Private Sub cbApm_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbApm.SelectedIndexChanged

        ' Keeps the two shares summing to 100, so APM 30 gives FENTATIA 70. If the new text matches an
        ' item, the other combo raises its own SelectedIndexChanged and writes back 100 - (100 -
        ' x) = x, which ends the chain. CDbl throws on empty or non-numeric text.
        cbFentatiaApm.Text = 100 - CDbl(cbApm.Text)
        SetGrowthRates(Nothing)

    End Sub

    Private Sub cbFentatiaApm_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFentatiaApm.SelectedIndexChanged

        ' The mirror of the APM handler: FENTATIA 70 writes APM 30. Each side calls
        ' SetGrowthRates, so a chained pair of events runs it twice.
        cbApm.Text = 100 - CDbl(cbFentatiaApm.Text)
        SetGrowthRates(Nothing)

    End Sub

    Private Sub cmdFENTATIA_Click(sender As System.Object, e As System.EventArgs) Handles cmdFENTATIA.Click

        ShowInfo(RichTextFileNames.GNP_Funds, modEnums.InfoDialogSize.Large)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio that becomes unchecked and for the one that becomes
    ''' checked, so this sequence runs twice per switch. The order is panels first, then the
    ''' overflow check, growth rates, fund status and finally the form refresh.
    ''' </summary>
    Private Sub FundSelection_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbUWPwithAPM.CheckedChanged, rbSF.CheckedChanged, rbAPM.CheckedChanged, rbFENTATIA.CheckedChanged, rbUWPwithSF.CheckedChanged

        DisplayFunds()
        refreshFunds()
        SetGrowthRates(Nothing)
        SetSingleFundsStatus()
        RefreshForm(False, False, False)

    End Sub

    Private Sub SetSingleFundsStatus()

        Dim quoteInput = GetQuoteInput()

        ' The remaining percentage is 100 minus the assigned total, and the remaining fund count
        ' is 10 minus the number assigned. For example, three funds totalling 70 show 30 and 7. A
        ' total over 100 shows a negative remainder.
        lblFundPercentleft.Text = "Zu vergebener Prozentwert: " & (100 - quoteInput.TotalPrecentOfAssignedFunds).ToString
        lblFundsLeft.Text = "Maximal wählbare Fonds: " & (10 - quoteInput.totalNumberOfAssignedFunds).ToString

        ' Green marks a total of exactly 100, and any other total shows black.
        If (quoteInput.TotalPrecentOfAssignedFunds = 100) Then lblFundPercentleft.ForeColor = Color.Green Else lblFundPercentleft.ForeColor = Color.Black

    End Sub

    Private Sub DisplayFunds()

        ' Select Case True takes the first checked radio in the listed order. With none checked,
        ' no panel visibility changes.
        Select Case True
            ' Plain FENTATIA and plain APM need no further input, because GetFunds assigns 100% to the
            ' single fund. The FENTATIA share panel appears only for FENTATIA with single funds.
            Case rbFENTATIA.Checked
                grpAPM.Visible = False
                grpSingleFunds.Visible = False
                grpSingleFundstatus.Visible = False
                plSF_FENTATIA.Visible = False

            Case rbAPM.Checked
                grpAPM.Visible = False
                grpSingleFunds.Visible = False
                grpSingleFundstatus.Visible = False
                plSF_FENTATIA.Visible = False

            Case rbSF.Checked
                grpAPM.Visible = False
                plSF_FENTATIA.Visible = False
                grpSingleFunds.Visible = True
                grpSingleFundstatus.Visible = True

            Case rbUWPwithAPM.Checked
                grpSingleFunds.Visible = False
                grpSingleFundstatus.Visible = False
                plSF_FENTATIA.Visible = False
                grpAPM.Visible = True

            Case rbUWPwithSF.Checked
                grpSingleFunds.Visible = True
                grpSingleFundstatus.Visible = True
                plSF_FENTATIA.Visible = True
                grpAPM.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' If no radio is checked, quoteInput is left unchanged. FENTATIACheck is only ever set to True here
    ''' and never set back to False.
    ''' </summary>
    Private Sub GetFunds(ByRef quoteInput As GNP_Input)

        Select Case True
            Case rbFENTATIA.Checked
                quoteInput.FENTATIACheck = True
                quoteInput.FENTATIAFundPercentage = 100
                quoteInput.FundSelection = QuariNia.Products.GNP.FundSelection.UniversalWithdrawalPension

            Case rbAPM.Checked
                quoteInput.APMFundPercentage = 100
                quoteInput.FundSelection = QuariNia.Products.GNP.FundSelection.Anageb_Partizipation

            ' Plain single funds leave FENTATIAFundPercentage and APMFundPercentage as quoteInput
            ' already held them.
            Case rbSF.Checked
                GetSingleFunds(quoteInput)
                quoteInput.FundSelection = QuariNia.Products.GNP.FundSelection.SingleFunds

            Case rbUWPwithAPM.Checked
                quoteInput.FENTATIACheck = True
                ' The combo texts are assigned straight to the percentage properties, relying on
                ' implicit conversion from String.
                quoteInput.FENTATIAFundPercentage = cbFentatiaApm.Text
                quoteInput.APMFundPercentage = cbApm.Text
                quoteInput.FundSelection = QuariNia.Products.GNP.FundSelection.UWPwithAPM

            Case rbUWPwithSF.Checked
                quoteInput.FENTATIACheck = True
                ' The FENTATIA share is set before GetSingleFunds, which also receives quoteInput
                ' ByRef.
                quoteInput.FENTATIAFundPercentage = QuariNia.ExtensionMethods.modExtensionMethods.ToInt16(cb_SF_FENTATIA.Text)
                GetSingleFunds(quoteInput)
                quoteInput.FundSelection = QuariNia.Products.GNP.FundSelection.UWPwithSingleFund

        End Select


    End Sub

    Private Sub ResetSingleFund()

        ' Each FundType value is paired with a combo named "cb" plus its name and a panel named
        ' "pl" plus its name, searched through nested child controls.
        For Each fundValue In [Enum].GetValues(GetType(Enums.FundType))

            Try
                ' A missing control gives an empty array from Find, so indexing (0) throws and the
                ' catch skips that fund. When the combo exists but the panel does not, the combo
                ' has already been cleared.
                Dim fund As ComboBox = grpSingleFunds.Controls.Find("cb" & CType(fundValue, Enums.FundType).ToString, True)(0)
                Dim fillin As Panel = grpSingleFunds.Controls.Find("pl" & CType(fundValue, Enums.FundType).ToString, True)(0)
                fund.Items.Clear()
                ' Resetting the panel colour to its parent's colour removes any highlight set
                ' elsewhere.
                fillin.BackColor = fillin.Parent.BackColor
            Catch ex As Exception
            End Try
        Next

        ' In FENTATIA-with-single-funds mode the FENTATIA share restarts at 5, and in every other mode at 0.
        If rbUWPwithSF.Checked = True Then
            cb_SF_FENTATIA.Items.Clear()
            cb_SF_FENTATIA.Items.Add(5)
            cb_SF_FENTATIA.SelectedIndex = 0
        Else
            cb_SF_FENTATIA.Items.Clear()
            cb_SF_FENTATIA.Items.Add(0)
            cb_SF_FENTATIA.SelectedIndex = 0
        End If

    End Sub

    Private Sub refreshFunds()

        Dim quoteInput = GetQuoteInput()

        ' FundSelection is nullable, and without a value nothing is checked. For example, FENTATIA
        ' 20 plus single funds of 50 and 40 gives 110, which triggers the reset.
        If quoteInput.FundSelection.HasValue Then
            Select Case quoteInput.FundSelection.Value
                Case FundSelection.UWPwithSingleFund

                    ' Only the FENTATIA-with-single-funds mix is checked. When the total goes over 100,
                    ' every single fund and the FENTATIA share are reset, not just the last one
                    ' entered.
                    If quoteInput.TotalPrecentOfAssignedFunds > 100 Then
                        ResetSingleFund()
                    End If

            End Select
        End If

    End Sub

End Class
End Namespace

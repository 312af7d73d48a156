' Event handlers for the GNR quote form's input controls. Most of them follow the same path: read
' the current input with GetQuoteInput, check it with a GNR_Rules method, show the outcome with
' ShowResult, then call RefreshForm to recalculate and set the Calculate button. The shared
' SuppressEvents flag lets many handlers exit early while the form is filled in code, and
' SetUpBURetirementAge raises it temporarily itself. Helper methods rebuild the indexation,
' claim-end-age and lookup combos and lay out the loading rows for the BU and WOP benefits. Option
' Compare Text makes string comparisons such as the AppMode check case-insensitive.
Option Compare Text

Imports System.Enum
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Imports SyraNor.Quotes.UI.RTF
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.TalriLia.Products.GNR
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources.GNR_ComboBoxes

Namespace Products.GNR
Partial Friend Class FrmGNR
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Event Controls"

    ''' <summary>
    ''' Accepts numeric or empty text in the calculation basis amount and triggers a refresh; any
    ''' other text is wiped. It reads txtCalculationBasisAmount rather than its sender, and it has
    ''' no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub mnyRetireCalcBasedOn_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If IsNumeric(txtCalculationBasisAmount.Text) Or String.IsNullOrEmpty(txtCalculationBasisAmount.Text) Then
            RefreshForm(True, True, False) 'Trigger Calculation and set the Calculate button.        
        Else
            txtCalculationBasisAmount.Text = String.Empty
        End If
    End Sub

	''' <summary>
	''' Shows the premium-or-target rule result but never sets Cancel, so focus always moves on,
	''' even when the result is invalid.
	''' </summary>
	Private Sub txtCalculationBasisAmount_Validating(ByVal eventSender As Object, ByVal EventArgs As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating

		' Skips validation and recalculation while the form is being filled in code.
		If SuppressEvents Then Exit Sub

        Dim quoteInput As GNR_Input = GetQuoteInput()
        Dim result As QuariNia.Validation.ValidationResult = GNR_Rules.IsValid_Premium_Or_Target(quoteInput)

		ShowResult(result)

        RefreshForm(True, True, False) 'Trigger Calculation and set the Calculate button.  
	End Sub
	''' <summary>
	''' Handle the user selecting an Indexation Rate.
	''' </summary>
	Private Sub cmbIndexationRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIndexationRate.SelectedIndexChanged

        ' Runs before the SuppressEvents check, so the WOP and pre-claim indexation combos are
        ' rebuilt to match the new rate even during a suppressed load.
        ResetBenefitIndexation()

		If SuppressEvents Then Exit Sub

		Dim result As ValidationResult = GNR_Rules.IsValid_Premium(GetQuoteInput())
		ShowResult(result)

        RefreshForm(True, True, False) 'Trigger Calculation and set the Calculate button.  
	End Sub
	''' <summary>
	''' Lets pending window messages run, then shows this field's label in the status bar and brings
	''' the first tab page forward so the combo is visible.
	''' </summary>
	Private Sub cmbIndexationRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.Enter
		If cmbIndexationRate.Enabled Then
			Application.DoEvents()
			MainForm.UpdateStatusMessage(GetLabelForTag(cmbIndexationRate.Tag))
			SSTab1.SelectedTab = Me._SSTab1_TabPage0
		End If

	End Sub

    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGender.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' The retirement age or term range depends on the duration code, so it is rebuilt before the
    ''' recalculation reads it.
    ''' </summary>
    Private Sub cmbDurationCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDurationCode.SelectedIndexChanged

        If SuppressEvents Then Exit Sub

		RefreshRetireAgeRange()
        RefreshForm(True, True, False)
    End Sub

    Private Sub cmbGuaranteedPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGuaranteedPeriod.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' Has no Handles clause. When attached, it re-checks the premium against the new inflation
    ''' rate before refreshing.
    ''' </summary>
    Private Sub cmbInflationRate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If SuppressEvents Then Exit Sub

		Dim result As ValidationResult = GNR_Rules.IsValid_Premium(GetQuoteInput())
		ShowResult(result)

        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' Takes the status text from the tag of whichever control is active, not from this combo's own
    ''' tag.
    ''' </summary>
    Private Sub cmbInflationRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SSTab1.SelectedTab = Me._SSTab1_TabPage0

		MainForm.UpdateStatusMessage(GetLabelForTag(Me.ActiveControl.Tag))
	End Sub

    Private Sub cmbInflationRate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		RefreshForm(True, True, False)
	End Sub

    ''' <summary>
    ''' Unchecks the short premium payment term when the new age or term leaves no room for it.
    ''' Unchecking raises chkShortPaymentTerm_CheckStateChanged, which hides and clears the term
    ''' box. The guarantee period combo is then rebuilt for the new retirement age before the
    ''' refresh.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRetirementAgeOrTerm.SelectedIndexChanged

        'Check to see if we need to remove the
        'Short premium Paying term if the Term is
        'going to be less
        'DO NOT Take out the "If" statements in the below.
        If Me.chkShortPaymentTerm.CheckState = 1 Then

            ' Duration code index 0 means the combo holds a retirement age, so the policy term is
            ' that age minus the age at commencement. For example, 65 − 40 = 25, and a short term
            ' of 30 is then too long.
            If Me.cmbDurationCode.SelectedIndex = 0 Then
                Dim quoteInput As GNR_Input = GetQuoteInput()

                If ((Me.cmbRetirementAgeOrTerm.Text.ToInt32() - quoteInput.AgeAtCommencement) < Me.txtShortenedPremiumPaymentTerm.Text.ToInt32()) Then
                    chkShortPaymentTerm.CheckState = 0
                End If

                    'Check to see if we need to remove the
                    'Short premium Paying term if the Age
                    'is going to be less
            Else
                ' Here the combo holds the term itself. Val returns 0 for an empty short-term box,
                ' so an empty box never causes the checkbox to be cleared.
                If CShort(cmbRetirementAgeOrTerm.Text) < Val(txtShortenedPremiumPaymentTerm.Text) Then
                    chkShortPaymentTerm.CheckState = 0

                End If
            End If

        End If

        'Need this here so it refreshed when the 
        'retirement age changed
		SetupGuaranteePeriodStep5(cmbGuaranteedPeriod, GNR_Rules.GetProductRules(GetQuoteInput()), Convert.ToInt32(cmbRetirementAgeOrTerm.Text), Convert.ToInt32(lblDisplayAgeAtCommencement.Text), cmbDurationCode.SelectedIndex, 5)

        RefreshForm(True, True, False)

    End Sub

    ''' <summary>
    ''' Only reports the age or term rule result; it neither cancels the focus change nor
    ''' recalculates.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRetirementAgeOrTerm.Validating

        Dim quoteInput As GNR_Input = GetQuoteInput()
        Dim result As ValidationResult = GNR_Rules.IsValid_Age_Or_Term(quoteInput)
        ShowResult(result)

    End Sub
    Private Sub cmbCalculationBasis_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(cmbCalculationBasis.Tag))
    End Sub

    ''' <summary>
    ''' Clears and re-enables the amount box only when events are not suppressed. The enabling rules
    ''' below run in every case, so a form loaded in code still gets the correct field states.
    ''' </summary>
    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged

        If Not SuppressEvents Then
            RefreshForm(True, True, False)
            txtCalculationBasisAmount.Text = String.Empty
            txtCalculationBasisAmount.Enabled = True
        End If

        Dim quoteInput As GNR_Input = GetQuoteInput()

        Select Case quoteInput.CalculationBasis
            ' With a fixed premium and coverage amount as the basis, the single premium is entered
            ' directly, so the basis amount is blanked and locked.
            Case Is = CalculationBasis.CB_CoverageAmount

                Select Case quoteInput.PremiumType

                    Case Is = PremiumType.PT_Fixed
                        'Premium Target not an option 
                        txtCalculationBasisAmount.Text = String.Empty
                        txtCalculationBasisAmount.Enabled = False
                        txtSinglePremium.Enabled = True

                End Select
            ' For income-based bases with a fixed premium, the roles swap: the single premium is
            ' blanked and locked, and the basis amount becomes the entry field. Other premium
            ' types keep the states set above.
            Case Is = CalculationBasis.CB_IncomeTerm
                Select Case quoteInput.PremiumType
                    Case Is = PremiumType.PT_Fixed
                        txtSinglePremium.Text = String.Empty
                        txtSinglePremium.Enabled = False
                        txtCalculationBasisAmount.Enabled = True
                End Select
            Case Is = CalculationBasis.CB_Income, CalculationBasis.CB_BenefitIndexation, CalculationBasis.CB_PreClaimIndexation
                Select Case quoteInput.PremiumType
                    Case Is = PremiumType.PT_Fixed
                        txtSinglePremium.Text = String.Empty
                        txtCalculationBasisAmount.Enabled = True
                        txtSinglePremium.Enabled = False

                End Select

            ' Monthly income locks both amount fields whatever the premium type. Setting cmbBU to
            ' index 1 raises cmbBU_SelectedIndexChanged whenever the index actually changes.
            Case Is = CalculationBasis.CB_MonthlyIncome 'Income Calc Basis only available to GEN01
                txtCalculationBasisAmount.Text = String.Empty
                txtCalculationBasisAmount.Enabled = False
                txtSinglePremium.Text = String.Empty
                txtSinglePremium.Enabled = False
                cmbBU.Enabled = False
                cmbBU.SelectedIndex = 1
        End Select
    End Sub

    Private Sub cmbPremiumFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub

    Private Sub cmbPremiumFrequency_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPremiumFrequency.Enter
        MainForm.UpdateStatusMessage(GetLabelForTag(cmbPremiumFrequency.Tag))
    End Sub

    ''' <summary>
    ''' When the premium or target is valid, the premium limits are shown for the basis amount,
    ''' parsed as a Euro-formatted number. This is skipped for monthly income, which has no basis
    ''' amount.
    ''' </summary>
    Private Sub cmbPremiumFrequency_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbPremiumFrequency.Validating

        Dim strMess As String = String.Empty

        Dim quoteInput As GNR_Input = GetQuoteInput()
        Dim result As ValidationResult = GNR_Rules.IsValid_Premium_Or_Target(quoteInput)


        If Not result.IsValid Then
            ShowResult(result)
        Else
            If quoteInput.CalculationBasis <> CalculationBasis.CB_MonthlyIncome Then
                ShowPremiumLimits(EuroStringToDouble(txtCalculationBasisAmount.Text))
            End If
        End If

        RefreshForm(True, True, False)
    End Sub

#Region "Buttons - Info"

    Private Sub cmdInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Click
        ShowInfo(RichTextFileNames.Terminfo, InfoDialogSize.Extra_Large)
    End Sub

    Private Sub cmdInfo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfo.Enter
        MainForm.UpdateStatusMessage("Für zusätzliche Informationen bitte klicken.")
    End Sub
#End Region

#Region "Short Payment Term"

    ''' <summary>
    ''' Rejects keystrokes that NumericCheck refuses. A selection length and start of 0 are passed,
    ''' so selected text is not taken into account here.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShortenedPremiumPaymentTerm.KeyPress
        If Not NumericCheck(e.KeyChar, txtShortenedPremiumPaymentTerm.Text, False, 0, 0) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Typing only invalidates the old result and disables calculation. The recalculation waits for
    ''' Validating, when the whole term can be checked.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtShortenedPremiumPaymentTerm.TextChanged
        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        MainForm.EnableCalculation(False)
    End Sub

    ''' <summary>
    ''' An invalid pay term is wiped and Cancel is set, so focus stays in the box. For premium types
    ''' other than target, the premium rule is checked again on a valid term.
    ''' </summary>
    Private Sub txtShortenedPremiumPaymentTerm_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtShortenedPremiumPaymentTerm.Validating

        If SuppressEvents Then Exit Sub

        Dim strMess As String = String.Empty

        Dim quoteInput As GNR_Input = GetQuoteInput()
        Dim result As ValidationResult = GNR_Rules.IsValid_PayTerm(quoteInput)

        If Not result.IsValid Then
            txtShortenedPremiumPaymentTerm.Text = String.Empty
            ShowResult(result)

            eventArgs.Cancel = True
        Else

            If GetPremiumType() <> PremiumType.PT_Target Then
                result = GNR_Rules.IsValid_Premium(quoteInput)
                If result.IsValid Then
                    ShowResult(result)
                    eventArgs.Cancel = False
                End If
            End If


        End If

        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' Has no Handles clause. When attached, it invalidates the current output on each edit instead
    ''' of recalculating.
    ''' </summary>
    Private Sub txtFENTATIAFundPercentage_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If SuppressEvents Then Exit Sub

        ClearCalculationOutput(True)
        MainForm.EnableCalculation(False)
    End Sub

    ''' <summary>
    ''' Unchecking also empties the term box, so a hidden term cannot keep feeding the quote input.
    ''' </summary>
    Private Sub chkShortPaymentTerm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortPaymentTerm.CheckStateChanged
        If chkShortPaymentTerm.CheckState = CheckState.Checked Then
            txtShortenedPremiumPaymentTerm.Visible = True
            lblSPPTYears.Visible = True
        Else
            txtShortenedPremiumPaymentTerm.Visible = False
            lblSPPTYears.Visible = False
            txtShortenedPremiumPaymentTerm.Text = String.Empty
        End If

        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' Does nothing until a retirement age or term is chosen. If that value fails its rule, the
    ''' option is forced off before the focus colour and status text are applied.
    ''' </summary>
    Private Sub chkShortPaymentTerm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortPaymentTerm.Enter

        Dim quoteInput As GNR_Input = GetQuoteInput()

        If cmbRetirementAgeOrTerm.SelectedIndex = -1 Then Exit Sub

        Dim result As ValidationResult = GNR_Rules.IsValid_Age_Or_Term(quoteInput)

        If Not result.IsValid Then
            chkShortPaymentTerm.CheckState = CheckState.Unchecked
            Exit Sub
        End If

        ' Sets the focus background colour; chkShortPaymentTerm_Leave writes the other colour
        ' back.
        chkShortPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
        MainForm.UpdateStatusMessage(GetLabelForTag(chkShortPaymentTerm.Tag))
    End Sub

    Private Sub chkShortPaymentTerm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortPaymentTerm.Leave
        chkShortPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
    End Sub

#End Region

#Region "Is NonSmoker"

    ''' <summary>
    ''' This checkbox is also handled by chkIsNonSmoker_CheckedChanged. Both events are raised on a
    ''' toggle, so each click refreshes the form twice.
    ''' </summary>
    Private Sub chkIsNonSmoker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.CheckStateChanged

        RefreshForm(True, True, False)
    End Sub

    Private Sub chkIsNonSmoker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Enter
        chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
        MainForm.UpdateStatusMessage(GetLabelForTag(chkIsNonSmoker.Tag))
    End Sub

    Private Sub chkIsNonSmoker_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Leave
		chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
    End Sub

#End Region

    ''' <summary>
    ''' Refreshes without recalculating. Only in IRE01 mode does the waiver choice control the WOP
    ''' percent addition: index 1 enables it, and any other index empties and disables it.
    ''' </summary>
    Private Sub cmbWaiverOfPremium_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWaiverOfPremium.SelectedIndexChanged
        'We should not be putting in the percentage additions for the waiver of Premium 
        'option if "No" is selected by the user for the waiver of Premium option.


        RefreshForm(False, False, False)

        If AppMode = "IRE01" Then
            If cmbWaiverOfPremium.SelectedIndex = 1 Then
                txtWOP_PercentAdd.Enabled = True
            Else
                txtWOP_PercentAdd.Text = String.Empty
                txtWOP_PercentAdd.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' When both premium types are selected, a fixed note about the maximum term of add-on options
    ''' replaces the field label. Focus also brings the second tab page forward.
    ''' </summary>
    Private Sub cmbWaiverOfPremium_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWaiverOfPremium.Enter

        If optBothPremiumTypes.Checked Then
            MainForm.UpdateStatusMessage("Bitte beachten Sie die maximale Laufzeit der Zusatzoption(en). Nähere Informationen finden Sie in der Maklerinformation.")
        Else
            MainForm.UpdateStatusMessage(GetLabelForTag(cmbWaiverOfPremium.Tag))
        End If

        SSTab1.SelectedTab = Me._SSTab1_TabPage1

    End Sub

    ''' <summary>
    ''' Cancel is captured before RefreshForm and written back afterwards, so the refresh leaves the
    ''' validation outcome as it was.
    ''' </summary>
    Private Sub cmbWaiverOfPremium_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbWaiverOfPremium.Validating
        Dim cancelValidation As Boolean = eventArgs.Cancel
        RefreshForm(True, False, False)
        eventArgs.Cancel = cancelValidation
    End Sub

    ''' <summary>
    ''' Has no Handles clause. Passing the selection length and start lets NumericCheck judge the
    ''' text as it will look once the selected part is replaced.
    ''' </summary>
    Private Sub txtLoading_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim textbox As TextBox = DirectCast(sender, TextBox)

        If Not NumericCheck(e.KeyChar, textbox.Text, False, textbox.SelectionLength, textbox.SelectionStart) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by all six BU and WOP loading boxes, so any keystroke in them updates whether
    ''' calculation is allowed.
    ''' </summary>
    Private Sub txtLoading_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBU_PercentAdd.KeyUp, txtBU_PerMilleDuration.KeyUp, txtBU_PerMilleAddition.KeyUp, txtWOP_PercentAdd.KeyUp, txtWOP_PerMilleDuration.KeyUp, txtWOP_PerMilleAddition.KeyUp
        EnableCalculation()

    End Sub

    ''' <summary>
    ''' Has no Handles clause. Non-numeric text is wiped; numeric text refreshes without setting the
    ''' Calculate button.
    ''' </summary>
    Private Sub txtLoading_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim txtbox As TextBox = DirectCast(eventSender, TextBox)

        If IsNumeric(txtbox.Text) Then
            RefreshForm(True, False, False)
        Else
            txtbox.Text = String.Empty
        End If


    End Sub

    Private Sub chkIsNonSmoker_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsNonSmoker.CheckedChanged

        RefreshForm(True, True, False)
    End Sub

    ''' <summary>
    ''' sender is typed Object, so sender.Text is resolved late-bound at run time. The BU percent
    ''' addition must lie between 1 and 400; otherwise it is emptied and focus is held.
    ''' </summary>
    Private Sub txtPercentAddLife_Validating(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBU_PercentAdd.Validating

        Dim s As String = sender.Text

        If Not GNR_Rules.IsValid_Loading(s, 1, 400) Then
            sender.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen 1 und 400.")
            eventArgs.Cancel = True

        Else
            RefreshForm(False, False, False)


        End If
    End Sub

    ''' <summary>
    ''' Same check as the BU loading, but the WOP percent addition range is 25 to 400. The error
    ''' text comes from GetLabelForTag, with a fallback string.
    ''' </summary>
    Private Sub txtPercentAddWOP_Validating(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWOP_PercentAdd.Validating

        Dim s As String = txtWOP_PercentAdd.Text

        If Not GNR_Rules.IsValid_Loading(s, 25, 400) Then
            txtWOP_PercentAdd.Text = String.Empty
            ShowError(GetLabelForTag(15657, "Bei BU - Percent Addition"))
            eventArgs.Cancel = True

        Else
            RefreshForm(False, False, False)


        End If
    End Sub

    ''' <summary>
    ''' WinForms raises Leave before Validating, so this check runs first. Its clearing of the text
    ''' means Validating then sees the empty string.
    ''' </summary>
    Private Sub txtPercentAddWOP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWOP_PercentAdd.Leave
        Dim s As String = txtWOP_PercentAdd.Text

        If Not GNR_Rules.IsValid_Loading(s, 25, 400) Then
            txtWOP_PercentAdd.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen 25 und 400.")
            Exit Sub

        Else
            RefreshForm(False, False, False)


        End If
    End Sub

    ''' <summary>
    ''' Reloads the occupations from data access. Unlike the education and desk-work combos, no
    ''' default item is preselected.
    ''' </summary>
    Private Sub SetupOccupationsCombo()
        cmbOccupation.Items.Clear()

        Occupations = modDataAccess.OccupationsGet()
        cmbOccupation.Items.AddRange(Occupations.ToArray())
        cmbOccupation.DisplayMember = "Description"
    End Sub

    Private Sub SetupEducationCombo()
        Education = modDataAccess.GetLevelOfEducationList()
        cmbEducation.Items.Clear()
        cmbEducation.Items.AddRange(Education.ToArray())
        cmbEducation.DisplayMember = "Description"
        ' Preselects the entry flagged IsDefault. If no entry is flagged, Find returns Nothing and
        ' the combo is left without a selection.
        cmbEducation.SelectedItem = Education.Find(Function(p As LevelOfEducation) p.IsDefault)
    End Sub

    Private Sub SetupDeskWorkAllocationCombo()
        DeskWorkAllocation = modDataAccess.GetDeskWorkAllocationPercents()
        cmbDeskWorkAllocation.Items.Clear()
        cmbDeskWorkAllocation.Items.AddRange(DeskWorkAllocation.ToArray())
        cmbDeskWorkAllocation.DisplayMember = "Description"
        cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(Function(p As DeskWorkAllocation) p.IsDefault)
    End Sub

    ''' <summary>
    ''' Invalidates a previous calculation: calculation is disabled, the output is cleared and the
    ''' loading values are reset.
    ''' </summary>
    Private Sub ControlChange()

        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
        ResetLoadingValues()
    End Sub

    Private Sub ResetLoadingValues()

    End Sub

    ''' <summary>
    ''' Refreshes first, then rebuilds the claim end ages from a fresh input that reflects the new
    ''' BU choice.
    ''' </summary>
    Private Sub cmbBU_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBU.SelectedIndexChanged

        RefreshForm(True, False, False)

        SetUpBURetirementAge(GetQuoteInput())


    End Sub

    ''' <summary>
    ''' The occupation frame shows when either benefit is present, while calculation details belong
    ''' to BU only. The WOP group moves to Top 358 below the BU block, or to 254 when it stands
    ''' alone; otherwise it keeps its position. The occupation rule then overrides the enabled state
    ''' of education, desk work, the info button, calculation details and the WOP group. BU without
    ''' WOP forces the waiver combo to index 1.
    ''' </summary>
    Private Sub SetBUOptions(ByVal input As GNR_Input)
        fmeOccupation.Enabled = input.BUBenefit.HasBenefit OrElse input.WOPBenefit.HasBenefit

        fmeOccupation.Visible = input.BUBenefit.HasBenefit OrElse input.WOPBenefit.HasBenefit

        fmeCalculationDetails.Visible = input.BUBenefit.HasBenefit
        fmeCalculationDetails.Enabled = input.BUBenefit.HasBenefit

        If input.BUBenefit.HasBenefit AndAlso input.WOPBenefit.HasBenefit Then
            grpWOP.Top = 358
        ElseIf input.WOPBenefit.HasBenefit Then
            grpWOP.Top = 254
        End If

        Dim validationResult As QuariNia.Validation.ValidationResult = GNR_Rules.IsValid_Occupation(input)

        cmbEducation.Enabled = validationResult.IsValid
        cmbDeskWorkAllocation.Enabled = validationResult.IsValid

        cmdEducationInfo.Enabled = validationResult.IsValid
        fmeCalculationDetails.Enabled = validationResult.IsValid

        grpWOP.Enabled = validationResult.IsValid
        grpWOP.Visible = input.WOPBenefit.HasBenefit

        If input.BUBenefit.HasBenefit And Not input.WOPBenefit.HasBenefit Then
            cmbWaiverOfPremium.SelectedIndex = 1
        End If


    End Sub

    ''' <summary>
    ''' Lays out one rating row per benefit, starting at 90 and spaced by 30 with the multiplier
    ''' starting at 1. With both benefits, BU sits at 120 and WOP at 150; with WOP alone, WOP takes
    ''' 120.
    ''' </summary>
    Private Sub SetUpRatings(ByVal quoteInput As GNR_Input)

        Dim initialTop As Integer = 90
        Dim rowSpacing As Integer = 30
        Dim rowMultiplier As Integer = 1

        'BU
        lblBURating.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PercentAdd.Visible = quoteInput.BUBenefit.HasBenefit

        txtBU_PerMilleDuration.Visible = quoteInput.BUBenefit.HasBenefit
        txtBU_PerMilleAddition.Visible = quoteInput.BUBenefit.HasBenefit

        'WOP
        _lblLoading_WOP.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PerMilleAddition.Visible = quoteInput.WOPBenefit.HasBenefit

        txtWOP_PerMilleDuration.Visible = quoteInput.WOPBenefit.HasBenefit
        txtWOP_PercentAdd.Visible = quoteInput.WOPBenefit.HasBenefit

        If quoteInput.BUBenefit.HasBenefit Then

            lblBURating.Top = initialTop + (rowSpacing * rowMultiplier)
            txtBU_PercentAdd.Top = initialTop + (rowSpacing * rowMultiplier)

            txtBU_PerMilleAddition.Top = initialTop + (rowSpacing * rowMultiplier)
            txtBU_PerMilleDuration.Top = initialTop + (rowSpacing * rowMultiplier)

            txtBU_PerMilleAddition.Enabled = True
            ' A BU per-mille duration only makes sense with a per-mille addition, so without one
            ' it is emptied and locked.
            If Not String.IsNullOrEmpty(txtBU_PerMilleAddition.Text) Then
                txtBU_PerMilleDuration.Enabled = True
            Else
                txtBU_PerMilleDuration.Text = String.Empty
                txtBU_PerMilleDuration.Enabled = False
            End If

            rowMultiplier = rowMultiplier + 1


        End If

        If quoteInput.WOPBenefit.HasBenefit Then
            _lblLoading_WOP.Top = initialTop + (rowSpacing * rowMultiplier)
            txtWOP_PercentAdd.Top = initialTop + (rowSpacing * rowMultiplier)

            txtWOP_PerMilleAddition.Top = initialTop + (rowSpacing * rowMultiplier)
            txtWOP_PerMilleDuration.Top = initialTop + (rowSpacing * rowMultiplier)

            ' The WOP per-mille fields are shown but always locked; only the WOP percent addition
            ' can be edited.
            txtWOP_PerMilleAddition.Enabled = False
            txtWOP_PerMilleDuration.Enabled = False
            rowMultiplier = rowMultiplier + 1


        End If
    End Sub

    ''' <summary>
    ''' Sets up the indexation values for WOP and pre-claim indexation.
    ''' </summary>
    Private Sub ResetBenefitIndexation()

        ' The indexation rate is converted from a percentage to a whole number, for example 7 % to
        ' 7, and used to pick the allowed options.
        Dim quoteInput As GNR_Input = GetQuoteInput()

        Dim initalSelection As Integer
        Dim indexationRate As Short
        'set this up the pre claim indexation for WOP
        indexationRate = quoteInput.IndexationRate.PercentToInt16()

        With CmbWopIndexationRate
            ' Keeps the previous WOP selection if it is still in range after the rebuild. A combo
            ' that was empty starts at index 0.
            If .Items.Count = 0 Then
                initalSelection = 0
            Else
                initalSelection = .SelectedIndex
            End If

            .Items.Clear()

            .Items.Add(GNR_ComboBoxes.DynamicKeine)
            .Items.Add(GNR_ComboBoxes.Dynamic1Percent)
            .Items.Add(GNR_ComboBoxes.Dynamic3Percent)

            ' None, 1 % and 3 % are always offered; higher steps appear only up to the main rate.
            ' A rate of 7 gives five items. A previous index of 5 (10 %) then falls out of range
            ' and the selection resets to 0.
            If indexationRate >= 5 Then .Items.Add(GNR_ComboBoxes.Dynamic5Percent)
            If indexationRate >= 7 Then .Items.Add(GNR_ComboBoxes.Dynamic7Percent)
            If indexationRate >= 10 Then .Items.Add(GNR_ComboBoxes.Dynamic10Percent)

            If initalSelection < .Items.Count Then
                .SelectedIndex = initalSelection
            Else
                .SelectedIndex = 0
            End If
        End With

        'set this up the pre claim indexation for BU
        With Me.cmbPreClaimIndexation
            .Items.Clear()
            Dim intBenefitIndexationSelectionIndex As Integer = 0

            ' Each main rate maps to exactly one pre-claim option: 0 to none, 3 to 1.5 %, 5 to 2.5
            ' %, 7 to 3.5 % and 10 to 5 %. Rates 4 and 6, and any rate not listed, add no item.
            Select Case indexationRate
                Case 0
                    .Items.Add(DynamicKeine)
                Case 3
                    .Items.Add(Dynamic1pt5Percent)
                Case 5
                    .Items.Add(Dynamic2pt5Percent)
                Case 7
                    .Items.Add(Dynamic3pt5Percent)
                Case 10
                    .Items.Add(Dynamic5Percent)
                Case 4, 6

            End Select

            ' intBenefitIndexationSelectionIndex stays 0, so both branches select index 0.
            If initalSelection < .Items.Count Then
                .SelectedIndex = intBenefitIndexationSelectionIndex
            Else
                .SelectedIndex = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the claim end age combo from the range returned in minAge and maxAge; a minAge of 0
    ''' means no range. For a range of 55 to 67, an age of 60 is kept. An age of 70 is replaced by
    ''' 67, and that selection runs with events not suppressed.
    ''' </summary>
    Private Sub SetUpBURetirementAge(ByVal quoteInput As GNR_Input)

        'set up the retirement agecombos
        cmbClaimEndAge.Items.Clear()
        Dim minAge As Integer = 0
        Dim maxAge As Integer = 0

        GNR_Rules.GetRetirementAgeRange(quoteInput, minAge, maxAge)

        If minAge > 0 Then
            For i As Integer = minAge To maxAge
                cmbClaimEndAge.Items.Add(i)
            Next

            If (quoteInput.BUBenefit.ClaimEndAge >= minAge AndAlso quoteInput.BUBenefit.ClaimEndAge <= maxAge) Then
                ' SuppressEvents is saved and restored around the selection, so selecting the
                ' existing age triggers no handlers and the caller's flag value survives.
                Dim tempSuppressEvents As Boolean = SuppressEvents
                SuppressEvents = True
                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, quoteInput.BUBenefit.ClaimEndAge.ToString())
                SuppressEvents = tempSuppressEvents
            Else
                'Otherwise set the Claim end age to the Maximum.
                quoteInput.BUBenefit.ClaimEndAge = maxAge
                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, maxAge.ToString())
            End If
        Else
            quoteInput.BUBenefit.ClaimEndAge = 0
        End If

        ' The coverage end age depends on the life assured and may be absent; in that case the box
        ' is emptied so no stale value remains.
        If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).HasValue Then
            txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value.ToString()
        Else
            txtCoverageEndAge.Text = String.Empty
        End If

    End Sub


    ''' <summary>
    ''' Filters keystrokes in the monthly income box the same way as the loading boxes, taking the
    ''' current selection into account.
    ''' </summary>
    Private Sub txtMonatsrente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonatsrente.KeyPress
        If Not NumericCheck(e.KeyChar, txtMonatsrente.Text, False, txtMonatsrente.SelectionLength, txtMonatsrente.SelectionStart) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text is wiped; numeric text refreshes without setting the Calculate button.
    ''' </summary>
    Private Sub txtMonatsrente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonatsrente.TextChanged
        If IsNumeric(txtMonatsrente.Text) Then
            RefreshForm(True, False, False)
        Else
            txtMonatsrente.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Each info button opens its own rich-text info file in a small dialog.
    ''' </summary>
    Private Sub cmdOccupationInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOccupationInfo.Click
        ShowInfo(RichTextFileNames.BUSOccupation , InfoDialogSize.Small)
    End Sub

    Private Sub cmdEducationInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEducationInfo.Click
        ShowInfo(RichTextFileNames.BUSEducation , InfoDialogSize.Small)
    End Sub

    Private Sub cmdMaxAgeOfCoverInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaxAgeOfCoverInfo.Click
        ShowInfo(RichTextFileNames.BUSMaxAgeOfCover , InfoDialogSize.Small)
    End Sub

    Private Sub cmdWopIndexationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWopIndexationInfo.Click
        ShowInfo(RichTextFileNames.GenWopinfo, InfoDialogSize.Small)
    End Sub
#End Region

End Class
End Namespace

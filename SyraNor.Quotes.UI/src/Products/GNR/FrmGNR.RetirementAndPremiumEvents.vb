' Option Compare Text makes string comparisons in this file case-insensitive. The file holds the
' event handlers and helpers behind the GNR quote form's premium-type, date, occupation, loading
' and calculation-basis controls. Most handlers rebuild a GNR_Input snapshot with GetQuoteInput,
' validate it through GNR_Rules, show the result and call RefreshForm. The SuppressEvents flag is
' shared by all of them: the form sets it while loading, and handlers that change other controls
' in code set it too, so that triggered handlers skip their work. Changing the date of birth
' clears the age label and sets _dobChanged, and only the later Validating pass recomputes the age
' and rebuilds the retirement-age, display and calculation-basis state.
Option Compare Text
Option Explicit On
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.TalriLia.Products.GNR

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Soap
Imports SyraNor.Quotes.QuariNia.Validation

Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.UI.ExtensionMethods

Imports SyraNor.Quotes.UI.Products.GNR
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources.ValidationStrings
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Constants

Namespace Products.GNR
Partial Friend Class FrmGNR
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Method Block"
	'============================================================
	'= FUNCTION:       RefreshRetireAgeRange
	'=
	'= DESCRIPTION:
	'=
	'=
	'= PARAMETERS:         None
	'=
	'= RETURNS:            None
	'=
	'= CREATED:            May 2009
	'= MODIFICATION_DATES:
	'=
	'============================================================ ==
	Private Sub RefreshRetireAgeRange()
		'reset RetirementAge Values

        SetupRetireAge()

        ' SetupRetireAge has already run at this point. The amount-band check below applies only
        ' once a duration code is selected.
        If cmbDurationCode.SelectedIndex < 0 Then Exit Sub

        ' Each premium-frequency index has its own amount band, lower bound inclusive and upper
        ' bound exclusive. The bands are 40–75, 120–225, 240–450 and 480–900, so they are 1, 3, 6
        ' and 12 times the first band. For every index the age must be over 42 and at most 60. For
        ' example, index 1 with amount 150 and age 50 shows the message, while amount 225 or age
        ' 42 does not. Any other index shows nothing.
        Select Case cmbPremiumFrequency.SelectedIndex
            Case 0
                If EuroStringToDouble(txtCalculationBasisAmount.Text) >= 40 And EuroStringToDouble(txtCalculationBasisAmount.Text) < 75 Then
                    If ToDouble(lblDisplayAgeAtCommencement.Text) > 42 And ToDouble(lblDisplayAgeAtCommencement.Text) <= 60 Then
                        ShowInfo("Der gewählte Betrag ist bei der vorbelegten Aufschubzeit nicht zulässig. Die Aufschubzeit wurde daher – gegebenen Betrag und Zahlungsweise – angepasst.")
                        Exit Select
                    End If
                End If

            Case 1
                If EuroStringToDouble(txtCalculationBasisAmount.Text) >= 120 And EuroStringToDouble(txtCalculationBasisAmount.Text) < 225 Then
                    If ToDouble(lblDisplayAgeAtCommencement.Text) > 42 And ToDouble(lblDisplayAgeAtCommencement.Text) <= 60 Then
                        Dim Diaginfo As String = "Der gewählte Betrag ist bei der vorbelegten Aufschubzeit nicht zulässig. Die Aufschubzeit wurde daher – gegebenen Betrag und Zahlungsweise – angepasst."
                        ShowInfo(Diaginfo)
                        Exit Select
                    End If
                End If

            Case 2
                If EuroStringToDouble(txtCalculationBasisAmount.Text) >= 240 And EuroStringToDouble(txtCalculationBasisAmount.Text) < 450 Then
                    If ToDouble(lblDisplayAgeAtCommencement.Text) > 42 And ToDouble(lblDisplayAgeAtCommencement.Text) <= 60 Then
                        Dim Diaginfo As String = "Der gewählte Betrag ist bei der vorbelegten Aufschubzeit nicht zulässig. Die Aufschubzeit wurde daher – gegebenen Betrag und Zahlungsweise – angepasst."
                        ShowInfo(Diaginfo)
                        Exit Select
                    End If
                End If
            Case 3
                If EuroStringToDouble(txtCalculationBasisAmount.Text) >= 480 And EuroStringToDouble(txtCalculationBasisAmount.Text) < 900 Then
                    If ToDouble(lblDisplayAgeAtCommencement.Text) > 42 And ToDouble(lblDisplayAgeAtCommencement.Text) <= 60 Then
                        Dim Diaginfo As String = "Der gewählte Betrag ist bei der vorbelegten Aufschubzeit nicht zulässig. Die Aufschubzeit wurde daher – gegebenen Betrag und Zahlungsweise – angepasst."
                        ShowInfo(Diaginfo)
                        Exit Select
                    End If
                End If
        End Select


	End Sub

	'============================================================
	'= FUNCTION:       setupRetireAge
	'=
	'= DESCRIPTION:    Sets the retirement age start and end value
	'=
	'= PARAMETERS:     None
	'=
	'= RETURNS:        None
	'=
	'= CREATED:        10 June 2004
	'= MODIFICATION_DATES:
    '=       PSC 15667 - Set Retire At Age  12 Sep 2008
	'=
	'============================================================
	Private Sub SetupRetireAge()

        ' The current combo text is captured before the combo is rebuilt. It falls back to "0"
        ' when the combo has no items.
        Dim sLastSelectedRetireAge As String

        If cmbRetirementAgeOrTerm.Items.Count > 0 Then
            sLastSelectedRetireAge = cmbRetirementAgeOrTerm.Text
        Else
            sLastSelectedRetireAge = "0"
        End If

        ' Without an age at commencement nothing is rebuilt and the combo keeps its items. The age
        ' label is cleared while the date of birth is being edited or is invalid.
        If lblDisplayAgeAtCommencement.Text = String.Empty Then Return

        Dim _quote As GNR_Input = GetQuoteInput()

        ' Duration-code index 0 fills the combo with retirement ages derived from the product
        ' rules, the date of birth and the start date. Any other index fills it with terms based
        ' on the age at commencement. CDate raises an exception for text that is not a date, so
        ' both date fields must hold valid dates here.
        If cmbDurationCode.SelectedIndex = 0 Then
            'retirement age
            SetupRetirementAgeCombo(cmbRetirementAgeOrTerm, GNR_Rules.GetProductRules(_quote), CDate(dtDateofBirth.Text), CDate(dtPolicyStartDate.Text))

            If cmbRetirementAgeOrTerm.Items.Count = 0 Then

                If cmbRetirementAgeOrTerm.Items.Count > 0 Then
                    cmbRetirementAgeOrTerm.SelectedIndex = 0
                    sLastSelectedRetireAge = cmbRetirementAgeOrTerm.Text
                End If
            End If
        Else
            ' Convert.ToInt32 reads the age label, which the check above guarantees is not empty.
            SetUpTermCombo(cmbRetirementAgeOrTerm, GNR_Rules.GetProductRules(_quote), Convert.ToInt32(lblDisplayAgeAtCommencement.Text))
        End If

        ' An empty combo disables both it and the duration-code combo. This method never
        ' re-enables cmbDurationCode.
        If cmbRetirementAgeOrTerm.Items.Count > 0 Then
            cmbRetirementAgeOrTerm.Enabled = True
        Else
            cmbRetirementAgeOrTerm.Enabled = False
            cmbDurationCode.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the guarantee-period combo with every integer period between a minimum and a maximum
    ''' derived from the product rules, then picks one selection. When bTermOrAge is 1, the
    ''' age-based limits also subtract CurrentAge, so TermOrRetirementAge is then treated as a term
    ''' added to the current age.
    ''' </summary>
    Private Sub SetupGuaranteePeriodStep5(ByRef cmbGuaranteedPeriod As ComboBox, ByVal prodRules As ProductRules, ByVal TermOrRetirementAge As Integer, ByVal CurrentAge As Integer, ByVal bTermOrAge As Integer, ByVal DefaultGuaranteePeriod As Integer)

        Dim SelectedPeriod As Integer
        Dim DefaultIndex As Integer = -1
        Dim LastSelectedIndex As Integer = -1
        Dim cntLoop As Integer
        Dim LastSelectedPeriod As String
        Dim MinimumGuaranteePeriod As Integer
        Dim MaximumGuaranteePeriod As Integer
        Dim Idx As Integer = 0

        If cmbGuaranteedPeriod.Items.Count > 0 Then
            ' Val takes the leading number of the current text. The result is stored as a string
            ' and converted back with CShort in the loop.
            LastSelectedPeriod = Val(cmbGuaranteedPeriod.Text)
        Else
            LastSelectedPeriod = "0"
        End If

        ' The old items are removed only after the previous selection has been captured above.
        cmbGuaranteedPeriod.Items.Clear()

        If bTermOrAge = 1 Then
            ' Worked example: Min_Term 5, Min_Age 70, Max_Term 20, Max_Age 85, term 20 and current
            ' age 45. The minimum is Max(5, 5 + (70 - 20 - 45)) = 10 and the maximum is Min(20, 85
            ' - 20 - 45) = 20.
            MinimumGuaranteePeriod = Math.Max(prodRules.Min_Term_GuaranteedPeriod, prodRules.Min_Term_GuaranteedPeriod + (prodRules.Min_Age_GuaranteedPeriod - TermOrRetirementAge - CurrentAge))
            MaximumGuaranteePeriod = Math.Min(prodRules.Max_Term_GuaranteedPeriod, prodRules.Max_Age_GuaranteedPeriod - TermOrRetirementAge - CurrentAge)
        Else
            ' Worked example with retirement age 67 and the same rules: the minimum is Max(5, 5 +
            ' (70 - 67)) = 8 and the maximum is Min(20, 85 - 67) = 18.
            MinimumGuaranteePeriod = Math.Max(prodRules.Min_Term_GuaranteedPeriod, prodRules.Min_Term_GuaranteedPeriod + (prodRules.Min_Age_GuaranteedPeriod - TermOrRetirementAge))
            MaximumGuaranteePeriod = Math.Min(prodRules.Max_Term_GuaranteedPeriod, prodRules.Max_Age_GuaranteedPeriod - TermOrRetirementAge)
        End If

        ' If the minimum exceeds the maximum, the loop adds nothing and the combo is disabled
        ' below. SelectedPeriod Mod 1 is always 0 for an Integer, so every period in the range is
        ' added.
        For SelectedPeriod = MinimumGuaranteePeriod To MaximumGuaranteePeriod
            If SelectedPeriod Mod 1 = 0 Then
                ' The combo is enabled as soon as the first item is added. The checks after the
                ' loop may disable it again.
                If Idx = 0 Then cmbGuaranteedPeriod.Enabled = True
                cmbGuaranteedPeriod.Items.Add(CStr(SelectedPeriod))
                ' Because this is an ElseIf, an item equal to the default never sets
                ' LastSelectedIndex. If the previous period equals the default, DefaultIndex still
                ' selects that same item.
                If SelectedPeriod = DefaultGuaranteePeriod Then
                    DefaultIndex = Idx
                ElseIf SelectedPeriod = CShort(LastSelectedPeriod) Then
                    LastSelectedIndex = Idx
                End If
                Idx += 1
            End If
        Next

        ' Selection order: a single item is selected and locked, and no items disables the combo.
        ' Otherwise the previous period wins over the default, and the first item is the fallback.
        If cmbGuaranteedPeriod.Items.Count = 1 Then
            cmbGuaranteedPeriod.SelectedIndex = 0
            cmbGuaranteedPeriod.Enabled = False
        ElseIf cmbGuaranteedPeriod.Items.Count = 0 Then
            cmbGuaranteedPeriod.Enabled = False
        ElseIf LastSelectedIndex >= 0 Then
            cmbGuaranteedPeriod.SelectedIndex = LastSelectedIndex
        ElseIf DefaultIndex >= 0 Then
            cmbGuaranteedPeriod.SelectedIndex = DefaultIndex
        ElseIf cmbGuaranteedPeriod.Items.Count > 1 Then
            ' When neither the previous nor the default period lies in the range, the first
            ' period is selected.
            cmbGuaranteedPeriod.SelectedIndex = 0
        End If
    End Sub
	''''''''''''''''''''''''''''''''''''''''''''''
	'' End RetireAge Methods
	''''''''''''''''''''''''''''''''''''''''''''''

#End Region

#Region "Event Handler Block"

	'############################################################
	'####### Start of the Action...
	'############################################################

	'############################################################
	'###### Action when Tab Selected or Unselected
	'############################################################
	Private Sub TabAction()

		' DoEvents lets pending window messages be processed before anything else happens. Only
		' tab 0 then moves focus, to txtVorname.
		Select Case SSTab1.SelectedIndex
			'' On a GotFocus - set the focus to the first control
			Case 0
				Windows.Forms.Application.DoEvents()
				txtVorname.Focus()
			Case 1
                Windows.Forms.Application.DoEvents()
			Case Else
                Windows.Forms.Application.DoEvents()
		End Select

	End Sub

    Private Sub txtMonatsrente_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonatsrente.Enter
        ' On entry the monthly amount switches to integer display before the form refreshes.
        Call DisplayMoneyMode(txtMonatsrente, DisplayType.AsInteger, False)
        RefreshForm(True, False, False)
    End Sub

    '############################################################
    '####### STATUS BAR Message
    '############################################################
	Private Sub BenefitOption_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
				cmbOccupation.GotFocus, cmbEducation.GotFocus, cmbDeskWorkAllocation.GotFocus, _
				cmdOccupationInfo.GotFocus, cmdEducationInfo.GotFocus, cmbClaimEndAge.GotFocus, _
				cmbWaiverOfPremium.GotFocus, cmbBU.GotFocus, cmbBUDeferredPeriod.GotFocus, cmbPreClaimIndexation.GotFocus, cmbPostClaimEscalation.GotFocus, _
                cmbWopIndexationRate.GotFocus, cmdWopIndexationInfo.GotFocus, txtMonatsrente.GotFocus
		' The control's name is read late-bound from sender and used as the resource key.
		' ResourceManager.GetString returns Nothing for a name with no entry.
		Dim sName As String = sender.name.ToString()
		MainForm.UpdateStatusMessage(GNR_Resources.GNR_Helplines.ResourceManager.GetString(sName))
	End Sub

	''''''''''''''
	'COMBO BOX 

    Private Sub cmbOccupation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOccupation.KeyDown
        ' Any key press first closes an open drop-down.
        If Me.cmbOccupation.DroppedDown = True Then
            'The user can change this value by simply setting the DroppedDown 
            'property to False. If the code doesn't set this value to False, 
            'the default action is to simply close the drop down when a KeyDown
            'Is received with either the ENTER Or ESCAPE key.
            Me.cmbOccupation.DroppedDown = False
        End If
        ' Ctrl+V is treated as a change, just like typed letters and digits in the KeyPress
        ' handler below.
        If e.Modifiers = Keys.Control Then
            If Keys.V = e.KeyCode Then

                ControlChange()
            End If
        End If

    End Sub

    Private Sub cmbOccupation_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOccupation.KeyPress

        If Char.IsLetterOrDigit(e.KeyChar) = True Then
            ControlChange()
        End If

    End Sub

    Private Sub cmbOccupation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOccupation.SelectedIndexChanged
        Dim quote As GNR_Input = GetQuoteInput()

        ' Three separate occupation checks are merged into one result. Education and desk-work
        ' allocation stay enabled only if all three pass.
        Dim validationResult As ValidationResult = GNR_Rules.IsValid_OccupationSelected(quote)
		validationResult.Merge(GNR_Rules.IsValid_OccupationClass(quote))
        validationResult.Merge(GNR_Rules.IsValid_OccupationRetirementAge(quote))

        cmbEducation.Enabled = (validationResult.IsValid)
        cmbDeskWorkAllocation.Enabled = (validationResult.IsValid)

        ' The coverage end age is shown only when the quote has a BU benefit and the occupation is
        ' valid. Otherwise the field is cleared, and in the invalid case the first message with
        ' Error severity is shown.
        If quote.BUBenefit.HasBenefit Then
            If Not validationResult.IsValid Then
                Dim validationMessage As ValidationMessage = validationResult.Messages.Find(Function(m As ValidationMessage) (m.Severity = ErrorSeverity.Error))

                ShowError(validationMessage.DisplayText)
                txtCoverageEndAge.Text = String.Empty
            Else
                If GNR_Rules.IsRestrictedCoverageAge(quote) Then
                    ShowWarning("Bei dem ausgewählten Beruf besteht eine Beschränkung der Versicherungsdauer.")
                End If
                txtCoverageEndAge.Text = quote.BUBenefit.CoverageEndAge(quote.LifeAssured).ToString
            End If
        Else
            txtCoverageEndAge.Text = String.Empty
        End If



        ' The occupation class label is updated whether or not the occupation validated.
        lblOccupationClass.Text = quote.LifeAssured.OccupationDetails.OccupationClass.ToString()

        RefreshForm(False, False, True)
    End Sub

    Private Sub cmbOccupation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbOccupation.Validating
        Dim quote As GNR_Input = GetQuoteInput()
        ' Validating uses the broader IsValid_Occupation check to switch the BU-related controls.
        ' It never sets e.Cancel, so focus can leave even when the result is invalid.
        Dim validationResult As ValidationResult = GNR_Rules.IsValid_Occupation(quote)
        cmbOccupation.SelectionLength = 0

        cmbEducation.Enabled = validationResult.IsValid
        cmbDeskWorkAllocation.Enabled = validationResult.IsValid
        txtMonatsrente.Enabled = validationResult.IsValid
        cmbBUDeferredPeriod.Enabled = validationResult.IsValid
        cmbClaimEndAge.Enabled = validationResult.IsValid
        ' Pre-claim indexation is disabled here whatever the validation result.
        cmbPreClaimIndexation.Enabled = False
        cmbPostClaimEscalation.Enabled = validationResult.IsValid


        ShowResult(validationResult)
    End Sub

	''''''''''''''
	'TEXTBOX

	Private Sub txtBU_PercentAdd_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtWOP_PercentAdd.Enter, txtWOP_PerMilleDuration.Enter, txtWOP_PerMilleAddition.Enter, txtBU_PerMilleAddition.Enter, txtBU_PerMilleDuration.Enter, txtBU_PercentAdd.Enter
        ' All six loading textboxes share this status message on entry.
        MainForm.UpdateStatusMessage("Bitte geben Sie einen Wert ein.")
    End Sub
	Private Sub _txtLoading_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBU_PercentAdd.TextChanged, txtWOP_PerMilleDuration.TextChanged, txtWOP_PerMilleAddition.TextChanged, txtWOP_PercentAdd.TextChanged, txtBU_PerMilleDuration.TextChanged, txtBU_PerMilleAddition.TextChanged
        ' One handler serves all six loading textboxes, so the sender identifies the box.
        ' Non-numeric text is wiped before the form refreshes.
        Dim Textbox As TextBox = CType(sender, TextBox)
        If Not (IsNumeric(Textbox.Text)) Then Textbox.Text = String.Empty
        RefreshForm(True, False, False)
    End Sub
    Private Sub _txtLoading_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBU_PercentAdd.KeyPress, txtWOP_PerMilleDuration.KeyPress, txtWOP_PerMilleAddition.KeyPress, txtWOP_PercentAdd.KeyPress, txtBU_PerMilleDuration.KeyPress, txtBU_PerMilleAddition.KeyPress
        Dim TextBox As TextBox = CType(sender, TextBox)
        ' The third NumericCheck argument is always False here. The premium fields instead pass
        ' whether calculation-basis index 0 is selected. Setting Handled discards the rejected
        ' key.
        If Not NumericCheck(CStr(e.KeyChar), TextBox.Text, False, TextBox.SelectionLength, TextBox.SelectionStart) Then e.Handled = True
    End Sub

    ''''''''''''''
    'PICTURE BOX
    Private Sub lblPercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
    End Sub
    Private Sub lblFENTATIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ChkFENTATIA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lblVersicherungDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    '############################################################
    '####### DoubleClick Help for MultiText Boxes
    '############################################################
	Private Sub txtLifeCoverBenefit_QueryAccessibilityHelp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs)

	End Sub
#End Region

#Region "Methods & Handlers"


	Private Sub cmbClaimEndAge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClaimEndAge.SelectedIndexChanged
        ' Changes made in code while SuppressEvents is set do not recompute the coverage end age.
        If SuppressEvents Then Exit Sub
        Dim quote As GNR_Input = GetQuoteInput()
        ' CoverageEndAge returns a nullable value, so the field is empty whenever no end age
        ' applies.
        If quote.BUBenefit.CoverageEndAge(quote.LifeAssured).HasValue Then
            txtCoverageEndAge.Text = quote.BUBenefit.CoverageEndAge(quote.LifeAssured).Value.ToString()
        Else
            txtCoverageEndAge.Text = String.Empty
        End If
    End Sub
	'############################################################
	'####### Universal Controls
	'############################################################

    ''''''''''''''''
    'Universal Enter
    Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGender.Enter
        Dim targetControl As Control = CType(eventSender, Control)

        ' The status text is looked up from the Tag of whichever control raised the event.
        MainForm.UpdateStatusMessage(GetLabelForTag(targetControl.Tag))
    End Sub

	''''''''''''''''
	'RADIO BUTTON

	Private Sub optSinglePremium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSinglePremium.CheckedChanged
				' EvtStat saves the caller's suppression state. The indexation index can then be
				' set in code with events suppressed and the state restored afterwards.
				Dim EvtStat As Boolean = SuppressEvents
				txtCalculationBasisAmount.Text = String.Empty
				txtSinglePremium.Text = String.Empty
				chkShortPaymentTerm.CheckState = CheckState.Unchecked
				' None of the three premium-type handlers tests Checked. CheckedChanged is raised
				' on unchecking as well, so switching type also runs the handler of the button
				' being left.
				If Not SuppressEvents = True Then
					SetupRetireAge()
				End If
				SuppressEvents = True
				' Single premium forces indexation index 0 and disables the regular-premium
				' controls: frequency, short payment term and waiver of premium.
				cmbIndexationRate.SelectedIndex = 0
				SuppressEvents = EvtStat
				cmbIndexationRate.Enabled = False
				cmbPremiumFrequency.Enabled = False
				chkShortPaymentTerm.Enabled = False
				cmbWaiverOfPremium.Enabled = False
                cbSPpaymentMode.Enabled = True
                cbSPpaymentMode.Visible = True
                lblSPpaymentMode.Visible = True

				' Calculation-basis index 0 makes the single-premium field the input. Any other
				' basis uses the calculation-basis amount field instead.
				If cmbCalculationBasis.SelectedIndex = 0 Then
					txtCalculationBasisAmount.Enabled = False
					txtSinglePremium.Enabled = True
				Else
					txtCalculationBasisAmount.Enabled = True
					txtSinglePremium.Enabled = False
				End If

				cmbCalculationBasis.Enabled = True

				lblShortenedPremiumPaymentTerm.Visible = False
				chkShortPaymentTerm.Visible = False
				RefreshForm(True, True, False)
				RefreshCalculationBasis()

		' Commission-based specific change for the enhanced 'V' commission
		If Not (BrokerCommissionCode <> CommissionOptions.Veranstalter AndAlso
						BrokerCommissionCode <> CommissionOptions.SyraNor_Sparkasse_Vertriebsmanager_und_Hauptberufliche_Berater AndAlso
						BrokerCommissionCode <> CommissionOptions.Vergütung_für_VKB_mit_UBA) OrElse
			 BrokerCommissionCode = CommissionOptions.Standard Then
			' The condition holds when the commission is Veranstalter, the Sparkasse option, the
			' VKB option or Standard. The Not over the three inequalities is true exactly when the
			' code equals one of the three, and OrElse adds Standard. The commission is then reset
			' to Keine_Vergütung.
			ShowError(String.Concat("Die Tarifvariante ", CStr(BrokerCommissionCode.ToString()) _
				, " ist bei Einmalbeiträgen nicht möglich."))
            MainForm.BrokerCommissionSelect(CommissionOptions.Keine_Vergütung)
        End If

        ' The commission options are re-enabled only after any reset above, so they reflect the
        ' new premium type.
        EnableBrokerCommissionOptions()

    End Sub
    ''''''''''''''''''''''''
    'Universal Gotfocus


    Private Sub optPremiumType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainForm.UpdateStatusMessage(GetLabelForTag(140))
    End Sub

    Private Sub optRegularPremium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRegularPremium.CheckedChanged
				Dim EvtStat As Boolean = SuppressEvents
                txtCalculationBasisAmount.Text = String.Empty
                txtSinglePremium.Text = String.Empty

                chkShortPaymentTerm.CheckState = CheckState.Unchecked

		If Not SuppressEvents = True Then
			SetupRetireAge()
		End If

                ' All three options are re-enabled based on rbFENTATIA's state alone.
                If rbFENTATIA.Enabled = False Then
                    rbFENTATIA.Enabled = True
                    rbUWPwithAPM.Enabled = True
                    rbUWPwithSF.Enabled = True
                End If

                txtSinglePremium.Enabled = False
                cbSPpaymentMode.Enabled = False
                cbSPpaymentMode.Visible = False
                lblSPpaymentMode.Visible = False
                txtCalculationBasisAmount.Enabled = True

				cmbPremiumFrequency.Enabled = True
                chkShortPaymentTerm.Enabled = True

				cmbIndexationRate.Enabled = True
				' Regular premium selects indexation index 1 with events suppressed, so the
				' indexation handler does not react to this change made in code.
				If cmbIndexationRate.Items.Count > 0 Then
					SuppressEvents = True
					cmbIndexationRate.SelectedIndex = 1
					SuppressEvents = EvtStat
				End If
				cmbCalculationBasis.Enabled = True

				lblShortenedPremiumPaymentTerm.Visible = True
				chkShortPaymentTerm.Visible = True
				RefreshForm(True, True, False)
				RefreshCalculationBasis()

		' The commission check runs only if single or both premium types is checked. That is the
		' case when this handler runs because the regular option is being unchecked.
		If optSinglePremium.Checked Or optBothPremiumTypes.Checked Then
			' Commission-based specific change for the enhanced 'V' commission
			If Not (BrokerCommissionCode <> CommissionOptions.Veranstalter AndAlso
							BrokerCommissionCode <> CommissionOptions.SyraNor_Sparkasse_Vertriebsmanager_und_Hauptberufliche_Berater AndAlso
							BrokerCommissionCode <> CommissionOptions.Vergütung_für_VKB_mit_UBA) OrElse
			   BrokerCommissionCode = CommissionOptions.Standard Then
				ShowError(String.Concat("Die Tarifvariante ", CStr(BrokerCommissionCode.ToString()) _
					, " ist bei Einmalbeiträgen nicht möglich."))
				MainForm.BrokerCommissionSelect(CommissionOptions.Keine_Vergütung)
			End If
		End If
		EnableBrokerCommissionOptions()
	End Sub

    Private Sub optBothPremiumTypes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBothPremiumTypes.CheckedChanged
                Dim EvtStat As Boolean = SuppressEvents
                txtCalculationBasisAmount.Text = String.Empty
                txtSinglePremium.Text = String.Empty

                chkShortPaymentTerm.CheckState = CheckState.Unchecked
                cbSPpaymentMode.Enabled = True
                cbSPpaymentMode.Visible = True
                lblSPpaymentMode.Visible = True
                If Not SuppressEvents = True Then
                    SetupRetireAge()
                End If

                If rbFENTATIA.Enabled = False Then
                    rbFENTATIA.Enabled = True
                    rbUWPwithAPM.Enabled = True
                    rbUWPwithSF.Enabled = True
                End If

                txtSinglePremium.Enabled = True
                txtCalculationBasisAmount.Enabled = True

                cmbPremiumFrequency.Enabled = True
                chkShortPaymentTerm.Enabled = True

                cmbIndexationRate.Enabled = True
                If cmbIndexationRate.Items.Count > 0 Then
                    SuppressEvents = True
                    cmbIndexationRate.SelectedIndex = 1
                    SuppressEvents = EvtStat
                End If
                ' With both premium types, the calculation basis is forced to index 0 and locked.
                ' This makes the single-premium field an input alongside the calculation-basis
                ' amount.
                cmbCalculationBasis.SelectedIndex = 0
                cmbCalculationBasis.Enabled = False

                lblShortenedPremiumPaymentTerm.Visible = True
                chkShortPaymentTerm.Visible = True
                RefreshForm(True, True, False)

        ' Commission-based specific change for the enhanced 'V' commission
        If Not (BrokerCommissionCode <> CommissionOptions.Veranstalter AndAlso
                        BrokerCommissionCode <> CommissionOptions.SyraNor_Sparkasse_Vertriebsmanager_und_Hauptberufliche_Berater AndAlso
                        BrokerCommissionCode <> CommissionOptions.Vergütung_für_VKB_mit_UBA) OrElse
           BrokerCommissionCode = CommissionOptions.Standard Then
            ' The same commission reset as for single premium applies here, without any further
            ' condition.
            ShowError(String.Concat("Die Tarifvariante ", CStr(BrokerCommissionCode.ToString()) _
                                    , " ist bei Einmalbeiträgen nicht möglich."))
            MainForm.BrokerCommissionSelect(CommissionOptions.Keine_Vergütung)
        End If

        EnableBrokerCommissionOptions()
    End Sub
    Private Sub optPremiumType_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If optBothPremiumTypes.Checked = True Then
            ShowInfo(GetLabelForTag(15667))
        End If
    End Sub
	''''''''''''''''''''''
	'Universal tabClick 

    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        ' The form is refreshed before TabAction moves focus.
        RefreshForm(False, False, False)
        TabAction()
    End Sub

	''''''''''''''''''
	'Universal EnterFocus
	Private Sub txtSinglePremium_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Enter
        ' Calculation-basis index 0 shows the value as a double, and any other basis as an
        ' integer. Leave applies the same choice with its last argument set to True.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, False)
        Else
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsInteger, False)
        End If
        MainForm.UpdateStatusMessage(GetLabelForTag(txtSinglePremium.Tag))
	End Sub

    Private Sub txtSinglePremium_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSinglePremium.TextChanged

        ' Non-numeric text is cleared instead of refreshing the form.
        If IsNumeric(txtSinglePremium.Text) Then
            RefreshForm(True, True, False)
        Else
            txtSinglePremium.Text = String.Empty
        End If
    End Sub

	''''''''''''''''''''
	'Universal KeyPress

    Private Sub txtSinglePremium_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSinglePremium.KeyPress
        ' The decimal flag matches the display mode chosen on Enter, and a rejected key is
        ' swallowed.
        If Not NumericCheck(CStr(e.KeyChar), txtSinglePremium.Text, cmbCalculationBasis.SelectedIndex = 0, txtSinglePremium.SelectionLength, txtSinglePremium.SelectionStart) Then e.Handled = True
    End Sub

	''''''''''''''''''
	'Universal ExitFocus

	Private Sub txtSinglePremium_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Leave
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, True)
        Else
            DisplayMoneyMode(txtSinglePremium, DisplayType.AsInteger, True)
        End If
    End Sub

	''''''''''''''
	'TEXTBOX VALIDATING
	Private Sub txtSinglePremium_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremium.Validating
		Dim quote As GNR_Input = GetQuoteInput()
		' An invalid single premium is cleared, but Cancel is not set, so focus still moves on.
		' The form refreshes in either case.
		Dim validationResult As ValidationResult = GNR_Rules.IsValid_SinglePremium(quote)

		If Not validationResult.IsValid Then
			txtSinglePremium.Text = String.Empty
		End If
		ShowResult(validationResult)

        RefreshForm(True, True, False)
    End Sub

    Private Sub dtPolicyStartDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dtPolicyStartDate.GotFocus
        MainForm.UpdateStatusMessage(GetLabelForTag(dtPolicyStartDate.Tag))
        dtPolicyStartDate.SelectAll()
    End Sub

    Private Sub dtPolicyStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtPolicyStartDate.TextChanged
        RefreshForm(True, True, False)
    End Sub

    Private Sub dtPolicyStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating
		' Cancel starts from the incoming value and is written back at the end. Setting it to True
		' keeps focus in the date field.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim quote As GNR_Input = GetQuoteInput()
		Dim validationResult As ValidationResult = GNR_Rules.IsValid_QuoteDates(quote)

            If Not validationResult.IsValid Then
                ShowResult(validationResult)
                ' An invalid start date is replaced by the default start date, which raises
                ' TextChanged and refreshes the form again.
                dtPolicyStartDate.Text = SharedFunctionality.GetDefaultPolicyStartDate().ToString()
                Cancel = True
            Else
            ' The retirement-age combo is rebuilt only when the computed age at commencement
            ' differs from the label.
            If Not (ToInt32(lblDisplayAgeAtCommencement.Text) = quote.AgeAtCommencement) Then
                lblDisplayAgeAtCommencement.Text = quote.AgeAtCommencement.ToString()
                SetupRetireAge()
            End If
            Cancel = False
            SetDisplayBasedOnAgeAtEntry()
        End If
        RefreshCalculationBasis()
        RefreshForm(True, True, False)

        eventArgs.Cancel = Cancel
    End Sub


	'############################################################
	'####### Textbox Specials when you enter the field
	'############################################################
    '############################################################
    '####### DOB
    '############################################################
	Private Sub dtDateofBirth_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dtDateofBirth.GotFocus
		' Focusing the date of birth selects its text and switches to the first tab, unless events
		' are suppressed.
		If Not (SuppressEvents) Then
			dtDateofBirth.SelectAll()
			MainForm.UpdateStatusMessage(GetLabelForTag(dtDateofBirth.Tag))
			SSTab1.SelectedTab = _SSTab1_TabPage0
		End If
	End Sub

    Private Sub dtDateofBirth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtDateofBirth.TextChanged
		If Not (SuppressEvents) Then
			' Clearing the age makes SetupRetireAge return early until Validating computes the age
			' again. _dobChanged tells Validating that a full rebuild is needed.
			lblDisplayAgeAtCommencement.Text = String.Empty
			RefreshForm(True, True, False)
			_dobChanged = True
		End If
	End Sub

    Private Sub dtDateofBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtDateofBirth.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Exiting here leaves eventArgs.Cancel as it was passed in.
		If SuppressEvents Then Exit Sub
		Dim quote As GNR_Input = GetQuoteInput()
		Dim validationResult As ValidationResult = GNR_Rules.IsValid_QuoteDates(quote)

		ShowResult(validationResult)

		If Not validationResult.IsValid Then
			lblDisplayAgeAtCommencement.Text = String.Empty
			dtDateofBirth.SelectAll()
			Cancel = True

		Else
			Cancel = False
			lblDisplayAgeAtCommencement.Text = quote.AgeAtCommencement.ToString()
            ' A quote restricted to single premium checks the single-premium option, which runs
            ' its handler. It also disables the quote-options frame.
            If GNR_Rules.IsRestrictedToSinglePremium(quote) Then
                optSinglePremium.Checked = True
            End If
            fmeQuoteOptions.Enabled = (Not GNR_Rules.IsRestrictedToSinglePremium(quote))
            ' The rebuild order matters: SetupRetireAge needs the age label set above before it
            ' can do anything.
            If _dobChanged Then
                RefreshForm(True, True, False)
                SetupRetireAge()
                SetDisplayBasedOnAgeAtEntry()
                SetUpBURetirementAge(quote)
                RefreshCalculationBasis()
                End If

		End If

		' The flag is reset even after an invalid date, so a later validation without a new edit
		' skips the rebuild.
		_dobChanged = False
		eventArgs.Cancel = Cancel
	End Sub

	'############################################################
	'###### ON FORM LOAD/CLOSE
	'############################################################

	Private Sub FrmGNR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Suppression stays on while the combos are filled and the form is populated, so handlers
		' raised along the way skip their work. It is turned off only before the final
		' RefreshForm.
		SuppressEvents = True

		WindowState = FormWindowState.Maximized
		Localize(Me)

		FillCombos()
		ShowCobes()

		ConfigureBrokerCommissionOptions()
		ConfigureControls()
		PopulateForm()

        EnableBrokerCommissionOptions()

        txtVorname.Focus()
        SuppressEvents = False
        RefreshForm(False, False, True)

    End Sub

#End Region

    Private Sub txtCalculationBasisAmount_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtCalculationBasisAmount.Enter
        ' Uses the same display-mode rule as the single-premium field: double for
        ' calculation-basis index 0, integer otherwise.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, False)
        Else
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsInteger, False)
        End If
        MainForm.UpdateStatusMessage(GetLabelForTag(txtCalculationBasisAmount.Tag))
    End Sub

    Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
        ' The decimal flag follows the calculation basis, matching the display mode, and rejected
        ' keys are swallowed.
        If Not NumericCheck(CStr(e.KeyChar), txtCalculationBasisAmount.Text, cmbCalculationBasis.SelectedIndex = 0, txtCalculationBasisAmount.SelectionLength, txtCalculationBasisAmount.SelectionStart) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCalculationBasisAmount_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCalculationBasisAmount.Leave
        ' On leaving, the value is formatted back with the same double or integer choice as on
        ' entry.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, True)
        Else
            DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsInteger, True)
        End If

    End Sub
End Class
End Namespace

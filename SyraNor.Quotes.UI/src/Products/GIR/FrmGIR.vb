' A Windows Forms quote screen for a pension product. It collects the birth date, start date,
' payout frequency, calculation basis and amount, fund, growth assumptions and retirement timing,
' and it shows the single premium and initial payment. Nearly every handler rebuilds a GIR_Input
' from the controls through GetQuoteInput, usually passes it through
' GIR_Rules.ResetInvalidQuoteInputs, and then validates it or writes derived values back through
' SetDateControlValues and EnableDateControls. The shared SuppressEvents flag is raised around
' programmatic writes so that change handlers neither clear the result nor re-validate. Any user
' edit clears the displayed result, and the main form's calculate command is enabled only when
' EnableCalculation's full validation passes.
Option Compare Text

Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.TalriLia.Products.GIR
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.MelvaVel

Namespace Products.GIR
Friend Class FrmGIR
	Inherits QuoteForm

    ''' <summary>
    ''' Backing field for IsTrailer, so that the setter can tell a real change from a repeated
    ''' assignment.
    ''' </summary>
    Private _IsTrailer As Boolean = False
    ''' <summary>
    ''' Fund names built in FrmGIR_Load and read by SetUpFundCombo, so it must be filled before
    ''' FillCombos runs.
    ''' </summary>
    Private fundlist As List(Of String)
#Region "Properties"
    ''' <summary>
    ''' Holds the quote identity, party data and initial values. It must be set before the form
    ''' loads, because PopulateForm and every GetQuoteInput call dereference it.
    ''' </summary>
    Public Property StartInputData As GIR_Input
    ''' <summary>
    ''' Baseline that IsQuoteInputChanged compares a freshly built input against.
    ''' </summary>
    Public Property LastCalculationInputData As GIR_Input

    ''' <summary>
    ''' Assigning the value it already holds does nothing. A real change invalidates the shown
    ''' result and re-evaluates whether calculation is allowed.
    ''' </summary>
    Public Property IsTrailer() As Boolean
        Get
            Return _IsTrailer
        End Get
        Set(ByVal value As Boolean)
            If _IsTrailer <> value Then
                _IsTrailer = value
                ClearCalculationOutput(True)
                EnableCalculation()
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Builds a new input from StartInputData plus the current control values, without changing any
    ''' control. Handlers call it repeatedly, so each call reflects the screen at that moment.
    ''' </summary>
    Friend Function GetQuoteInput() As GIR_Input
        'Do not talk to the screen from here.

        Dim quoteInput As New GIR_Input
        quoteInput.QuoteRef = StartInputData.QuoteRef
        quoteInput.QuoteName = StartInputData.QuoteName
        quoteInput.QuoteDescription = StartInputData.QuoteDescription
        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured.CopyData(quoteInput.LifeAssured)
        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId
        quoteInput.LifeAssured.DateOfBirth = UIStringToNDate(txtDateofBirth.Text)
        quoteInput.PolicyStartDate = UIStringToNDate(txtPolicyStartDate.Text)
        ' Runs once here so that AllowedDates can use the derived values for the birth and start
        ' dates. It runs again at the end so that derived values reflect the frequency, growth and
        ' retirement choices filled in between.
        GIR_Rules.SetupReadOnlyProperties(quoteInput)
        quoteInput.AllowedDates = GIR_Rules.AllowedDates(quoteInput)
        quoteInput.Frequency = cmbFrequency.SelectedIndex
        quoteInput.CalculationBasisAmount = EuroStringToDouble(txtCalculationBasisAmount.Text)
        quoteInput.CalculationBasis = cmbCalculationBasis.SelectedIndex
        quoteInput.LifeAssured.Gender = cmbGender.SelectedIndex
        ' Gross and net each have two growth groups sharing one combo. Gross is stored with an
        ' offset of 2, so gross entry 1 becomes group 3 and net entry 1 stays group 1;
        ' PopulateForm reverses this.
        quoteInput.FundGrowthRateType = IIf(optBrutto.Checked, GrowthRateGroupType.Gross, GrowthRateGroupType.Net)
        quoteInput.FundGrowthGroup = cmbGrowthGroup.SelectedIndex
        If quoteInput.FundGrowthRateType = GrowthRateGroupType.Gross Then quoteInput.FundGrowthGroup += 2
        quoteInput.FundId = cmbFunds.SelectedIndex
        quoteInput.IsTrailer = IsTrailer
        ' Retirement date by option: immediate uses the rules' default date, age adds the chosen
        ' age to the birth date, and date parses txtDate. For example, born 15-03-1960 with age 65
        ' gives 15-03-2025.
        If chkSofort.CheckState = CheckState.Checked Then
            quoteInput.Sofort = eMaturityDateOption.Immediate
            quoteInput.QuoteRetirementDate = GIR_Rules.DefaultRetirementDate(quoteInput)
        Else
            If optPensionStartAge.Checked Then
                quoteInput.Sofort = eMaturityDateOption.AgeAtCommencement
                ' If the age text is not numeric or the birth date is missing, QuoteRetirementDate
                ' is left unset rather than guessed.
                If IsNumeric(cmbPensionStartAge.Text) Then
                    If IsDate(quoteInput.LifeAssured.DateOfBirth) Then
                        quoteInput.QuoteRetirementDate = quoteInput.LifeAssured.DateOfBirth.Value.AddYears(CInt(cmbPensionStartAge.Text))
                    End If
                End If
            Else
                quoteInput.Sofort = eMaturityDateOption.DateOfCommencement
                If IsDate(txtDate.Text) Then
                    quoteInput.QuoteRetirementDate = CDate(txtDate.Text)
                End If
            End If
        End If
        quoteInput.BrokerCommissionCode = BrokerCommissionCode
        GIR_Rules.SetupReadOnlyProperties(quoteInput)

        Return quoteInput
    End Function

    ''' <summary>
    ''' Shows the premium and first payment in euro format and captions the result frame by growth
    ''' type. Its visibility is undone by ClearCalculationOutput.
    ''' </summary>
    Friend Sub DisplayCalculationOutput(ByVal quote As GIR_Quote)
        'Do not modify the quote object here.
        'Do not call event processing from here.
        lblSngPrem.Visible = True
        lblSinglePremAmt.Visible = True
        fmeRetireResult.Visible = True
        lblSinglePremAmt.Text = quote.Output.SinglePremium.ToEuroStringFormat()
        lblMonthlyAnnVal.Text = quote.Output.InitialPayment.ToEuroStringFormat()
        lblCobe.Text = quote.Output.Cobe
        Select Case quote.Input.FundGrowthRateType
            Case GrowthRateGroupType.Net
                fmeRetireResult.Text = "Ergebnis - Netto"
            Case GrowthRateGroupType.Gross
                fmeRetireResult.Text = "Ergebnis - Brutto"
            Case Else
                fmeRetireResult.Text = "Ergebnis"
        End Select
    End Sub

#Region " EventProcs "

	''' <summary>
	''' Looks up the status text through the entering control's Tag, so it works for any control
	''' that gets this handler.
	''' </summary>
	Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGender.Enter
		Dim activeControl As Control = eventSender
        MainForm.UpdateStatusMessage(GetLabelForTag(activeControl.Tag))
    End Sub

	''' <summary>
	''' Order matters here: fundlist must exist before FillCombos calls SetUpFundCombo, and the
	''' combos must be loaded before PopulateForm assigns their SelectedIndex values.
	''' </summary>
	Private Sub FrmGIR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Localize(Me)
		ShowCobes()
        fundlist = New List(Of String)
        fundlist.Add(GIR_Resources.GIR_FundNames.fundChance)
        fundlist.Add(GIR_Resources.GIR_FundNames.fundausgewogen)
        fundlist.Add(GIR_Resources.GIR_FundNames.funddefensiv)
        Me.WindowState = FormWindowState.Maximized

        ConfigureBrokerCommissionOptions()
        EnableBrokerCommissionOptions()
        FillCombos()
        PopulateForm()
	End Sub

#Region "Client"
	Private Sub txtDateofBirth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateofBirth.Enter
		MainForm.UpdateStatusMessage("Bitte Geburtsdatum des Kunden eingeben.")
		txtDateofBirth.SelectAll()
	End Sub

    ''' <summary>
    ''' Selecting on GotFocus as well as Enter covers focus arriving by mouse as well as by
    ''' keyboard.
    ''' </summary>
    Private Sub txtDateofBirth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateofBirth.GotFocus
        txtDateofBirth.SelectAll()
    End Sub

	''' <summary>
	''' A manual edit disables calculation outright; it is re-enabled only after Validating accepts
	''' the date.
	''' </summary>
	Private Sub txtDateofBirth_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateofBirth.TextChanged
		If Me.SuppressEvents = True Then Exit Sub
		MainForm.EnableCalculation(False)
		ClearCalculationOutput(True)
	End Sub

    ''' <summary>
    ''' SuppressEvents is raised for the whole handler so that resetting the birth date, start date
    ''' and date controls does not re-trigger their change handlers or this check.
    ''' </summary>
    Private Sub txtDateofBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDateofBirth.Validating
        If Me.SuppressEvents = True Then Exit Sub
        Me.SuppressEvents = True
        Dim quoteInput As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
        Dim v As ValidationResult = GIR_Rules.IsValid_DateOfBirth(quoteInput)
        If Not v.IsValid Then
            txtDateofBirth.Text = String.Empty
            ' If a validation message relates to the policy start date, that field is reset to its
            ' default as well as clearing the birth date.
            For Each Message As ValidationMessage In v.Messages
                If (Message.RelatesTo.Equals("PolicyStartDate", StringComparison.CurrentCultureIgnoreCase)) Then
                    txtPolicyStartDate.Text = GetDefaultPolicyStartDate()
                End If
            Next
            lblDisplayAgeAtCommencement.Text = String.Empty
            ShowResult(v)
            ' Cancelling keeps focus in the birth date field until a valid date is entered.
            eventArgs.Cancel = True
        Else
            EnableCalculation()
            ResetDateControls(quoteInput)
        End If
        Me.SuppressEvents = False
    End Sub

    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGender.SelectedIndexChanged
        ClearCalculationOutput(True)
    End Sub
#End Region

#Region "Common Data"
    Private Sub txtPolicyStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPolicyStartDate.GotFocus
        txtPolicyStartDate.SelectAll()
    End Sub

	Private Sub txtPolicyStartDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPolicyStartDate.TextChanged
		If Me.SuppressEvents = True Then Exit Sub
		EnableCalculation()
		ClearCalculationOutput(True)
	End Sub

	Private Sub txtPolicyStartDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPolicyStartDate.Enter
		MainForm.UpdateStatusMessage("Abweichender Versicherungsbeginn kann eingegeben werden.")
	End Sub

	''' <summary>
	''' An invalid start date is replaced with the rules' commencement date value and focus is kept.
	''' A valid one also shows the result of the age check and re-derives the date controls.
	''' </summary>
	Private Sub txtPolicyStartDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPolicyStartDate.Validating
		Dim quoteInput As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
		Dim strDate As ValidationResult = GIR_Rules.IsValid_CommencementDate(quoteInput)
		If Not strDate.IsValid Then
			txtPolicyStartDate.Text = GIR_Rules.GetCommencementDateValue().Value
			ShowResult(strDate)
			eventArgs.Cancel = True
		Else
			strDate = GIR_Rules.IsAgeAtCommencementOver70(quoteInput)
			ShowResult(strDate)
			ResetDateControls(quoteInput)
			EnableCalculation()
		End If
	End Sub

	''' <summary>
	''' When checked, frequency is pinned to its first entry and locked, matching the info text's
	''' statement that only monthly payment is possible. Both branches re-derive the dates and
	''' re-check the premium.
	''' </summary>
	Private Sub chkRurup_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRurup.CheckStateChanged
		If chkRurup.CheckState = CheckState.Checked Then
			cmbFrequency.SelectedIndex = 0
			cmbFrequency.Enabled = False
            ShowInfo("Bitte beachten Sie, dass im Fall einer Basisrente (Rürup-Rente) ausschließlich eine monatliche Rentenzahlung an den Versicherungsnehmer möglich ist.")
		Else
			cmbFrequency.Enabled = True
		End If
		ResetDateControls(GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput()))
		CheckIsValidPremium(True, True)
		ClearCalculationOutput(True)
	End Sub

	Private Sub chkRurup_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRurup.Enter
		MainForm.UpdateStatusMessage("Bitte nur anklicken, wenn Sie eine Basisrente wünschen.")
	End Sub

	''' <summary>
	''' The input is built a second time after the pension age is reset to the minimum, so that
	''' ResetDateControls sees the new age.
	''' </summary>
	Private Sub chkSofort_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSofort.CheckStateChanged
		Dim qi As GIR_Input = GetQuoteInput()
		ShowResult(GIR_Rules.IsSofortWarning(qi))
		cmbPensionStartAge.Text = qi.MinimumRetirementAge
		ResetDateControls(GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput()))
		CheckIsValidPremium(True, True)
		ClearCalculationOutput(True)
	End Sub

	Private Sub chkSofort_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSofort.Enter
        MainForm.UpdateStatusMessage("Bitte nur anklicken, wenn Sie eine sofort beginnende Rente wünschen.")
	End Sub

    Private Sub cmbFrequency_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFrequency.Enter
        MainForm.UpdateStatusMessage("Bitte wählen Sie eine Rentenzahlungsweise.")
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFrequency.SelectedIndexChanged
        ClearCalculationOutput(True)
    End Sub

    ''' <summary>
    ''' Shared by both retirement options; it only re-enables controls, and the values follow when
    ''' the age or date is validated.
    ''' </summary>
    Private Sub _optIncomestartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPensionStartDate.CheckedChanged, optPensionStartAge.CheckedChanged
		If Me.SuppressEvents = True Then Exit Sub
		Dim thisQuote As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
		EnableDateControls(thisQuote)
		ClearCalculationOutput(True)
	End Sub

	Private Sub _optIncomestartDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPensionStartDate.Enter, optPensionStartAge.Enter
        MainForm.UpdateStatusMessage("Bitte anklicken sofern Berechnung auf dieser Basis gewünscht.")
	End Sub

	Private Sub cbIncomeAge_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPensionStartAge.Enter
        MainForm.UpdateStatusMessage("Klicken Sie auf das Menü, um das Alter bei Rentenzahlungsbeginn auszuwählen.")
	End Sub

	''' <summary>
	''' Typed ages are applied when leaving the combo, while list selections are applied at once by
	''' the SelectedIndexChanged handler.
	''' </summary>
	Private Sub cbIncomeAge_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbPensionStartAge.Validating
		Dim quoteInput As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
		SetDateControlValues(quoteInput)
	End Sub

	Private Sub cmbPensionStartAge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPensionStartAge.SelectedIndexChanged
		If Me.SuppressEvents = True Then Exit Sub
		Dim quoteInput As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
		SetDateControlValues(quoteInput)
	End Sub

	''' <summary>
	''' The typed date is clamped to the allowed retirement range before SetDate, because
	''' MonthCalendar rejects a date outside MinDate and MaxDate. For example, a date before the
	''' minimum is replaced by the minimum in dd-MM-yyyy form.
	''' </summary>
	Private Sub cmdCalender_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalender.Click
		Dim thisQuote As GIR_Input = GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput())
		MonthView1.MinDate = thisQuote.MinimumRetirementDate
		MonthView1.MaxDate = thisQuote.MaximumRetirementDate
		If UIStringToDate(txtDate.Text) < MonthView1.MinDate Then
			txtDate.Text = MonthView1.MinDate.ToString("dd-MM-yyyy")
		ElseIf UIStringToDate(txtDate.Text) > MonthView1.MaxDate Then 
			txtDate.Text = MonthView1.MaxDate.ToString("dd-MM-yyyy")
		End If
		MonthView1.SetDate((txtDate.Text))
		BoldDates()
		FraCalender.Visible = True
		MonthView1.Focus()
	End Sub

	Private Sub cboDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.Enter
		MainForm.UpdateStatusMessage("Gewünschten Rentenzahlungsbeginn eingeben oder Kalenderfunktion auswählen.")
		txtDate.SelectAll()
	End Sub

	''' <summary>
	''' Only a fully entered masked date is checked. If it is invalid it is replaced by the default
	''' retirement date, and the input is rebuilt so that SetDateControlValues uses the replacement.
	''' </summary>
	Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
		If Me.SuppressEvents = True Then Exit Sub
		If txtDate.MaskCompleted = False Then Exit Sub
		Dim thisQuote As GIR_Input = GetQuoteInput()
		Dim v As ValidationResult = GIR_Rules.IsValid_RetirementDate(thisQuote)
		If Not v.IsValid Then
			ShowResult(v)
			' This assignment raises TextChanged again while SuppressEvents is False, so the
			' default date runs through the same check before this call continues.
			txtDate.Text = GIR_Rules.DefaultRetirementDate(thisQuote).Value
			thisQuote = GetQuoteInput()
		End If
		SetDateControlValues(thisQuote)
	End Sub

	''' <summary>
	''' Repeats the TextChanged check on leaving the field and also refreshes the displayed pension
	''' start date.
	''' </summary>
	Private Sub cboDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
		Dim msg As String = String.Empty
		Dim thisQuote As GIR_Input = GetQuoteInput()
		Dim v As ValidationResult = GIR_Rules.IsValid_RetirementDate(thisQuote)
		If Not v.IsValid Then
			ShowResult(v)
			txtDate.Text = GIR_Rules.DefaultRetirementDate(thisQuote).Value
			thisQuote = GetQuoteInput()
		End If
		SetDateControlValues(thisQuote)
		txtPensionStartDate.Text = thisQuote.PensionStartDate
	End Sub

	''' <summary>
	''' Focus moves back to txtDate before the text is set, so the new date goes through the
	''' TextChanged validation.
	''' </summary>
	Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
		FraCalender.Visible = False
		txtDate.Focus()
		txtDate.Text = MonthView1.SelectionStart.ToString("dd-MM-yyyy")
		txtDate.Refresh()
	End Sub

	Private Sub MonthView1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MonthView1.Leave
		FraCalender.Visible = False
		ResetDateControls(GIR_Rules.ResetInvalidQuoteInputs(GetQuoteInput()))
	End Sub

	Private Sub MonthView1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MonthView1.Validating
		txtDate.Focus()
		txtDate.Text = MonthView1.SelectionStart.Date
	End Sub

	''' <summary>
	''' The entered amount belongs to the previous basis, so it is cleared rather than
	''' reinterpreted.
	''' </summary>
	Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
		ClearCalculationOutput(True)
        txtCalculationBasisAmount.Text = String.Empty
        EnableCalculation()
	End Sub

	Private Sub cmbCalculationBasis_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.Enter
		MainForm.UpdateStatusMessage(Localisation.GetText(cmbCalculationBasis.Tag))
	End Sub

	Private Sub txtCalculationBasisAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.Enter
        MainForm.UpdateStatusMessage("Gewünschten Betrag eingeben.")
		' DisplayMoneyMode rewrites the text, so events are suppressed to keep TextChanged from
		' clearing the result and disabling calculation.
		Me.SuppressEvents = True
		DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, False)
		Me.SuppressEvents = False
	End Sub

	Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
		' NumericCheck decides from the key, current text and selection whether the key is
		' allowed; rejected keys are swallowed.
		If NumericCheck(e.KeyChar, Me.txtCalculationBasisAmount.Text, True, Me.txtCalculationBasisAmount.SelectionLength, Me.txtCalculationBasisAmount.SelectionStart) = False Then e.Handled = True
	End Sub

	Private Sub txtCalculationBasisAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.Leave
		Me.SuppressEvents = True
		DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, True)
		Me.SuppressEvents = False
	End Sub

	Private Sub txtCalculationBasisAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged
		If Me.SuppressEvents = True Then Exit Sub
		ClearCalculationOutput(True)
        MainForm.EnableCalculation(False)
	End Sub

	''' <summary>
	''' The amount is checked only on leaving the field, and an empty field is skipped by
	''' CheckIsValidPremium.
	''' </summary>
	Private Sub txtCalculationBasisAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating
		CheckIsValidPremium(True, True)
	End Sub

	Private Sub cmbIllustration_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		MainForm.UpdateStatusMessage("Klicken Sie auf dieses Feld, um sich die gewünschte Wertentwicklung anzeigen zu lassen.")
	End Sub

	Private Sub cmbIllustration_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		ClearCalculationOutput(True)
	End Sub

#End Region

    Private Sub cmbFunds_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MainForm.UpdateStatusMessage("Bitte wählen Sie einen Fonds.")
    End Sub

    ''' <summary>
    ''' Every key press is swallowed, so a fund can be chosen only from the list.
    ''' </summary>
    Private Sub cmbFunds_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = 0

        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub cmbFunds_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.SuppressEvents Then

            ClearCalculationOutput(True)

        End If
    End Sub

    ''' <summary>
    ''' Each growth type has exactly two entries, and the first is reselected after every rebuild,
    ''' so switching between gross and net resets the group choice.
    ''' </summary>
    Private Sub RefreshGroupCombo()

        If optNetto.Checked Then
            With cmbGrowthGroup.Items
                .Clear()
                .Add(4 & "; " & 6.0 & "; " & 8 & " %")
                .Add(3 & "; " & 5.0 & "; " & 7 & " %")
            End With
            cmbGrowthGroup.SelectedIndex = 0
        Else
            With cmbGrowthGroup.Items
                .Clear()
                .Add(3 & "; " & 6 & "; " & 9 & " %")
                .Add(4.0 & "; " & 6 & "; " & 8 & " %")
            End With
            cmbGrowthGroup.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' One handler for both radio buttons; a switch hides any result because it was computed under
    ''' the other growth type.
    ''' </summary>
    Private Sub optBrutto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBrutto.CheckedChanged, optNetto.CheckedChanged
        fmeRetireResult.Visible = False
        RefreshGroupCombo()
    End Sub

    Private Sub cmbGrowthGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGrowthGroup.SelectedIndexChanged
    End Sub

#End Region

#Region "QuoteForm Interface"

	''' <summary>
	''' Shows StartInputData on the screen without validation. A quote with QuoteRef 0 gets a
	''' generic title, and any other quote is titled by its name and description.
	''' </summary>
	Protected Overrides Sub PopulateForm()
        If StartInputData.QuoteRef = 0 Then
            Me.Text = modSharedFunctionality.GetLabelForTag(6302)
        Else
			Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
		End If

        GIR_Rules.SetupReadOnlyProperties(StartInputData)
        StartInputData.AllowedDates = GIR_Rules.AllowedDates(StartInputData)
		'No validation required when preping info for display, will print error entries
        txtDateofBirth.Text = StartInputData.LifeAssured.DateOfBirth.ToString()
        txtPolicyStartDate.Text = StartInputData.PolicyStartDate.ToString()
		lblDisplayAgeAtCommencement.Text = StartInputData.AgeAtCommencement.ToString()
		SetDateControlValues(StartInputData)
		EnableDateControls(StartInputData)
		
        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode, StartInputData.IsTrailer)
		
		If Not IsNothing(StartInputData.QuoteRetirementDate) Then
			txtDate.Text = StartInputData.QuoteRetirementDate.Value
		End If

        ' The pension start date and dependent controls are filled only when both the retirement
        ' date and the start date parse as dates.
        If IsDate(txtDate.Text) And IsDate(txtPolicyStartDate.Text) Then

            txtPensionStartDate.Text = StartInputData.PensionStartDate
			SetDateControlValues(StartInputData)

        End If

		cmbGender.SelectedIndex = StartInputData.LifeAssured.Gender()
		cmbFunds.SelectedIndex = StartInputData.FundId()
		cmbFrequency.SelectedIndex = StartInputData.Frequency()
		cmbCalculationBasis.SelectedIndex = StartInputData.CalculationBasis()
        ' Setting optBrutto first lets its CheckedChanged handler rebuild the growth combo before
        ' the saved index is applied, reversing the offset of 2 used for gross.
        optBrutto.Checked = StartInputData.FundGrowthRateType = GrowthRateGroupType.Gross
        If StartInputData.FundGrowthRateType = GrowthRateGroupType.Gross Then
            cmbGrowthGroup.SelectedIndex = StartInputData.FundGrowthGroup - 2
        Else
            cmbGrowthGroup.SelectedIndex = StartInputData.FundGrowthGroup
        End If

        ' A zero amount is shown as empty, so CheckIsValidPremium treats it as not yet entered.
        If StartInputData.CalculationBasisAmount = 0 Then
            txtCalculationBasisAmount.Text = String.Empty
        Else
            txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.ToString()
        End If

		DisplayMoneyMode(txtCalculationBasisAmount, DisplayType.AsDouble, True)
        MainForm.BrokerTrailerSelect()
        EnableCalculation()

	End Sub


    ''' <summary>
    ''' ConfigureControls loads frequency and funds, the latter from fundlist built in FrmGIR_Load.
    ''' </summary>
    Protected Overrides Sub FillCombos()

        LoadCombo(cmbCalculationBasis, 1160)
		ConfigureControls()

        LoadCombo(cmbGender, 1060)
        LoadCombo(Me.cmbCalculationBasis, 1160)

    End Sub

    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        MainForm.BrokerCommissionConfig(True)
        MainForm.ShowBrokerCommissions(True, True, True, True, True, False, False, True, True, False, False, False)
    End Sub

    Protected Overrides Sub EnableBrokerCommissionOptions()
        MainForm.BrokerCommissionEnable(True, True, True, True, True, False, False, True, True, False, False, False)
    End Sub

    ''' <summary>
    ''' Hides the result frame, empties its values and tells the main form the output is gone.
    ''' </summary>
    Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        fmeRetireResult.Visible = False
        lblMonthlyAnnVal.Text = String.Empty
        lblSinglePremAmt.Text = String.Empty
        MainForm.QuoteOutputCleared()
    End Sub

    Protected Overrides Sub ConfigureControls()
        SetupFrequencyCombo()
        SetUpFundCombo()
    End Sub

    Protected Overrides Function IsRated() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Calculation stays disabled unless both dates parse and the whole input passes validation
    ''' against the premium limits from GIR_Controller; isEnabled defaults to False.
    ''' </summary>
    Protected Overrides Sub EnableCalculation()
        Dim isEnabled As Boolean
        Dim minimumPremium As Double = 0
        Dim maximumPremium As Double = 0
        Dim quoteInput As GIR_Input = GetQuoteInput()
        If IsDate(quoteInput.PolicyStartDate) And IsDate(quoteInput.LifeAssured.DateOfBirth) Then
            GIR_Controller.GetPremiumLimits(quoteInput, minimumPremium, maximumPremium)
            isEnabled = GIR_Rules.IsValidQuoteInput(quoteInput, minimumPremium, maximumPremium).IsValid
        End If
        MainForm.EnableCalculation(isEnabled)
    End Sub


#End Region

#Region " Locals "
	
	Private Sub ShowCobes()
		If GetAppMode() = "IRE01" Then
            GrpCobe.Visible = True
		Else
			GrpCobe.Visible = False
		End If
	End Sub

	''' <summary>
	''' Fills the fund combo from fundlist and selects the first fund. If the list is empty, a
	''' warning is shown and nothing is selected.
	''' </summary>
	Private Sub SetUpFundCombo()
		cmbFunds.Items.Clear()
		If fundlist.Count > 0 Then
            For Each entry As String In fundlist
                cmbFunds.Items.Add(entry)
            Next

			cmbFunds.SelectedIndex = 0
		Else
			ShowWarning("There are no funds in the rate file")
		End If
	End Sub

	''' <summary>
	''' Keeps the current frequency across a reload; with no selection yet (-1), the first entry is
	''' chosen.
	''' </summary>
	Private Sub SetupFrequencyCombo()
		Dim selectedIndex As Integer = cmbFrequency.SelectedIndex
		LoadCombo(cmbFrequency, 1040)
		If selectedIndex = -1 Then
			cmbFrequency.SelectedIndex = 0
		Else
			cmbFrequency.SelectedIndex = selectedIndex
		End If
	End Sub

	''' <summary>
	''' Bolds every day from the minimum to the maximum retirement date inclusive. For example,
	''' 01-01-2030 to 03-01-2030 gives a DateDiff of 2, so three dates are bolded.
	''' </summary>
	Private Sub BoldDates()
		Dim quoteInput As GIR_Input = GetQuoteInput()
		Dim minDate As Date = quoteInput.MinimumRetirementDate
		Dim maxDate As Date = quoteInput.MaximumRetirementDate
		Dim datesBetween As Integer
		Dim i As Integer
		datesBetween = 1 + Convert.ToInt32(DateDiff(DateInterval.Day, minDate, maxDate))
		Dim arrBDates((datesBetween)) As Date
		For i = 0 To datesBetween - 1
			arrBDates(i) = minDate.AddDays(i)
		Next
		MonthView1.BoldedDates = arrBDates
	End Sub

	''' <summary>
	''' Writes the derived age, deferral months and years, retirement age and dates into the
	''' controls, only when an age at commencement is known. SuppressEvents always ends as False
	''' here, so callers that need the earlier value must restore it themselves.
	''' </summary>
	Private Sub SetDateControlValues(ByVal quoteInput As GIR_Input)
		SuppressEvents = True
		SetUpRetirementAgeCombo(quoteInput)
		If quoteInput.AgeAtCommencement.HasValue Then
			lblDisplayAgeAtCommencement.Text = quoteInput.AgeAtCommencement.Value
			txtMonths.Text = GIR_Rules.AufscubdauerMonths(quoteInput)
			txtYears.Text = GIR_Rules.AufscubdauerYears(quoteInput)
			cmbPensionStartAge.Text = GIR_Rules.AgeAtRetirement(quoteInput).Value
			txtDate.Text = quoteInput.QuoteRetirementDate.Value
            txtPensionStartDate.Text = quoteInput.PensionStartDate
        End If
		SuppressEvents = False
	End Sub

	''' <summary>
	''' First the allowed date selection decides which options may be used, then the chosen option
	''' decides which inputs are editable and which boxes are ticked. Below the AgeAtCommencement
	''' threshold, or with an invalid birth date, every retirement timing control is disabled.
	''' </summary>
	Private Sub EnableDateControls(ByVal quoteInput As GIR_Input)
		
		If quoteInput.Sofort >= eMaturityDateOption.AgeAtCommencement And GIR_Rules.IsValid_DateOfBirth(quoteInput).IsValid = True Then
			Select Case quoteInput.AllowedDates
				Case eDateSelection.Both
					optPensionStartAge.Enabled = True
                    optPensionStartDate.Enabled = True
					chkSofort.Enabled = False
				Case eDateSelection.Each 'Sofort can be selected or not
					optPensionStartAge.Enabled = True
                    optPensionStartDate.Enabled = True
					chkSofort.Enabled = True
                Case eDateSelection.Sofort
					optPensionStartAge.Enabled = False
                    optPensionStartDate.Enabled = False
                    chkSofort.Enabled = False
			End Select
			Select Case quoteInput.Sofort
				Case eMaturityDateOption.Immediate
                    optPensionStartAge.Enabled = False
                    optPensionStartDate.Enabled = False
					txtDate.Enabled = False
					cmdCalender.Enabled = False
					cmbPensionStartAge.Enabled = False
                    txtDate.Text = GIR_Rules.ImmediateRetirementDate(quoteInput).Value
					' These writes raise the check and radio events that re-derive the dates.
					chkSofort.CheckState = CheckState.Checked
				Case eMaturityDateOption.DateOfCommencement
					If optPensionStartAge.Enabled = False Then optPensionStartAge.Enabled = True
                    If optPensionStartDate.Enabled = False Then optPensionStartDate.Enabled = True
					If cmbPensionStartAge.Enabled = True Then cmbPensionStartAge.Enabled = False
					If txtDate.Enabled = False Then
						txtDate.Enabled = True
						cmdCalender.Enabled = True
					End If
					chkSofort.CheckState = CheckState.Unchecked
                    optPensionStartDate.Checked = True
				Case eMaturityDateOption.AgeAtCommencement
					If optPensionStartAge.Enabled = False Then optPensionStartAge.Enabled = True
                    If optPensionStartDate.Enabled = False Then optPensionStartDate.Enabled = True
					If cmbPensionStartAge.Enabled = False Then cmbPensionStartAge.Enabled = True
					If txtDate.Enabled = True Then
						txtDate.Enabled = False
						cmdCalender.Enabled = False
					End If
					chkSofort.CheckState = CheckState.Unchecked
					optPensionStartAge.Checked = True
			End Select
		Else
			optPensionStartAge.Enabled = False
            optPensionStartDate.Enabled = False
			txtDate.Enabled = False
			cmdCalender.Enabled = False
			cmbPensionStartAge.Enabled = False
			chkSofort.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Lists every age from the minimum to the maximum retirement age inclusive; for example, 60 to
	''' 67 gives eight entries. It then shows the current retirement age when one is known.
	''' </summary>
	Private Sub SetUpRetirementAgeCombo(ByVal quoteInput As GIR_Input)
		cmbPensionStartAge.Items.Clear()
		Dim i As Integer
		Dim startYear As Integer = quoteInput.MinimumRetirementAge
		Dim endYear As Integer = quoteInput.MaximumRetirementAge
		For i = startYear To endYear
			cmbPensionStartAge.Items.Add(i.ToString())
		Next
		
		Dim ageAtRetirement As Integer? = GIR_Rules.AgeAtRetirement(quoteInput)
		
		If ageAtRetirement.HasValue Then cmbPensionStartAge.Text = ageAtRetirement.Value
	End Sub

	''' <summary>
	''' Saves and restores the caller's SuppressEvents value, because SetDateControlValues always
	''' leaves it False.
	''' </summary>
	Private Sub ResetDateControls(ByVal quoteInput As GIR_Input)
		Dim originalSuppressEventState As Boolean = SuppressEvents
		SuppressEvents = True
		EnableDateControls(quoteInput)
		SetDateControlValues(quoteInput)
		SuppressEvents = originalSuppressEventState
	End Sub

    ''' <summary>
    ''' With ignoreDefault set, an empty amount is skipped so that an untouched field raises no
    ''' messages. An invalid amount is cleared, which raises TextChanged and disables calculation; a
    ''' valid one re-evaluates EnableCalculation.
    ''' </summary>
    Private Sub CheckIsValidPremium(ByVal ignoreDefault As Boolean, ByVal displayResult As Boolean)
        If ignoreDefault = True AndAlso String.IsNullOrEmpty(txtCalculationBasisAmount.Text) Then Exit Sub
		Dim quoteInput As GIR_Input = GetQuoteInput()
        Dim minimumPremium As Double = Nothing
        Dim maximumPremium As Double = Nothing
		GIR_Controller.GetPremiumLimits(quoteInput, minimumPremium, maximumPremium)
		
		Dim v As ValidationResult = GIR_Rules.IsValid_Premium(quoteInput, minimumPremium, maximumPremium)
		If v.Messages.Count > 0 AndAlso displayResult Then ShowResult(v)
		If Not v.IsValid Then
            If displayResult Then txtCalculationBasisAmount.Focus()
			txtCalculationBasisAmount.Text = ""
        Else
			EnableCalculation()
		End If
	End Sub

	''' <summary>
	''' Compares against the last calculated input and, on a difference, replaces that baseline with
	''' a new empty GIR_Input before returning True.
	''' </summary>
	Private Function IsQuoteInputChanged(ByVal quoteInput As GIR_Input) As Boolean
		Dim isModified As Boolean = Not LastCalculationInputData.IsEqual(quoteInput)
		If isModified Then LastCalculationInputData = New GIR_Input
		Return isModified
	End Function
#End Region
End Class
End Namespace

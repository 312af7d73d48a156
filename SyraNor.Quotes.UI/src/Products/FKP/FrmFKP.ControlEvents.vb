' Handles the events of a single-premium quote form. Each edit rebuilds the quote input through
' GetQuoteInput, runs the matching FKP_Rules check and shows the result, then either cancels the
' focus change or refreshes the dependent combos, the extras and the calculation state.
' ControlChange is the shared invalidation step: it disables calculation, clears the output and
' hides every tab page after the one that holds the edited control. CheckTabVisibility later shows
' those pages again once the premium and the retirement age or term are filled in. The shared
' SuppressEvents flag gates most handlers, so code that sets controls itself (form load, money
' reformatting) raises it first and restores it afterwards. Option Compare Text makes string
' comparisons such as the app-mode check case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.FundGroup
Imports SyraNor.Quotes.QuariNia.Gender
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Valuation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.Products.FKP
Imports SyraNor.Quotes.TalriLia.Utility
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.RTF


Namespace Products.FKP
Partial Friend Class FrmFKP
    Inherits QuoteForm


    ''' <summary>
    ''' Enables the extras controls as three cascades (top-ups, partial surrenders, regular income).
    ''' Each control unlocks only when the one before it has a real choice, meaning an index above
    ''' the placeholder at 0. The second top-up or surrender row opens only once the first amount
    ''' parses above zero, so clearing the first amount disables the whole second row again.
    ''' </summary>
    Private Sub EnableExtras(ByVal quoteInput As FKP_Input)
        ' Only the first control of the top-up chain depends on the business rule. The partial
        ' surrender and regular income chains always start enabled.
        cmbTopUpMonth1.Enabled = FKP_Rules.IsTopUpAvailable(quoteInput)
        cmbTopUpYear1.Enabled = cmbTopUpMonth1.SelectedIndex > 0
        txtSinglePremiumTopUp1.Enabled = cmbTopUpYear1.SelectedIndex > 0
        cmbTopUpMonth2.Enabled = (txtSinglePremiumTopUp1.Text.EuroStringToDouble > 0)
        cmbTopUpYear2.Enabled = cmbTopUpMonth2.SelectedIndex > 0
        txtSinglePremiumTopUp2.Enabled = cmbTopUpYear2.SelectedIndex > 0

        cmbPartialSurrMonth1.Enabled = True
        cmbPartialSurrYear1.Enabled = cmbPartialSurrMonth1.SelectedIndex > 0
        txtSinglePremiumPartSurrender1.Enabled = cmbPartialSurrYear1.SelectedIndex > 0
        cmbPartialSurrMonth2.Enabled = (txtSinglePremiumPartSurrender1.Text.EuroStringToDouble > 0)
        cmbPartialSurrYear2.Enabled = cmbPartialSurrMonth2.SelectedIndex > 0
        txtSinglePremiumPartSurrender2.Enabled = cmbPartialSurrYear2.SelectedIndex > 0

        cmbSinglePremiumRegularIncomeFrequency.Enabled = True
        ' The frequency combo counts any selection, index 0 included, unlike the month and year
        ' combos, where index 0 is the placeholder.
        cmbRegIncomeBeginMonth.Enabled = cmbSinglePremiumRegularIncomeFrequency.SelectedIndex >= 0
        cmbRegIncomeBeginYear.Enabled = cmbRegIncomeBeginMonth.SelectedIndex > 0
        cmbRegIncomeEndMonth.Enabled = cmbRegIncomeBeginYear.SelectedIndex > 0
        cmbRegIncomeEndYear.Enabled = cmbRegIncomeEndMonth.SelectedIndex > 0
        txtSinglePremiumRegularIncome.Enabled = cmbRegIncomeEndYear.SelectedIndex > 0
    End Sub


    ''' <remarks>
    ''' Expects the first item in a year combo to be text (e.g. "Jahr").
    ''' </remarks>
    Private Sub LoadYearCombo(ByVal yearCombo As System.Windows.Forms.ComboBox, ByVal policyStartDate As Nullable(Of Date), ByVal policyTermMonths As Integer)
        ' Fills the combo with the placeholder and then one entry for each calendar year from the
        ' year after the policy start up to the year the term ends. Example: start year Y and a
        ' term of 120 months give Y+1 through Y+10, which is 11 items counting the placeholder.
        ' With no start date, only the placeholder remains.
        Dim firstValidYear As Integer
        Dim lastValidYear As Integer
        Dim yearIndex As Integer

        yearCombo.Items.Clear()
        yearCombo.Items.Add("Jahr")

        If policyStartDate.HasValue Then
            firstValidYear = policyStartDate.Value.Year + 1
            ' Despite its name, this holds a count offset rather than a year. The loop runs from 0
            ' to this value, so the last year added is the end year itself.
            lastValidYear = policyStartDate.Value.AddMonths(policyTermMonths).Year - firstValidYear

            For yearIndex = 0 To lastValidYear
                yearCombo.Items.Add(firstValidYear + yearIndex)
            Next yearIndex
        End If
    End Sub


    ''' <remarks>
    ''' The first item in a year combo must be text (e.g. "Jahr").
    ''' </remarks>
    Private Sub CopyYearCombo(ByVal yearCombo As System.Windows.Forms.ComboBox, ByVal yearComboToCopy As System.Windows.Forms.ComboBox)
        ' Rebuilds the target combo with the placeholder followed by the source items from the
        ' source's selected index onward. This limits the target to years at or after the chosen
        ' one. Example: source items placeholder, Y+1, Y+2, Y+3 with index 2 selected gives the
        ' target placeholder, Y+2, Y+3.
        yearCombo.Items.Clear()
        yearCombo.Items.Add("Jahr")

        For index = 0 To yearComboToCopy.Items.Count - 1
            If index >= yearComboToCopy.SelectedIndex Then
                yearCombo.Items.Add(yearComboToCopy.Items(index))
            End If
        Next
    End Sub


    ''' <remarks>
    ''' Expects the first item in a year combo to be text (e.g. "Jahr").
    ''' </remarks>
    Private Function GetSelectedYear(ByVal yearCombo As System.Windows.Forms.ComboBox) As Integer
        ' Returns 0 when nothing or only the placeholder is selected. Otherwise it converts the
        ' shown text to an integer through the ToInt32 extension, so callers can treat 0 as "no
        ' year chosen".
        Dim selectedYear As Integer = 0

        If yearCombo.SelectedIndex > 0 Then
            selectedYear = yearCombo.Text.ToInt32
        End If

        Return selectedYear
    End Function


    ''' <summary>
    ''' Takes one visibility flag per page and keeps only the leading run of True flags; pages are
    ''' never shown out of order. It relies on visible pages always forming a prefix, so TabCount -
    ''' 1 is the index of the last visible page.
    ''' </summary>
    Private Sub ShowTabPages(ByVal showFlags() As Boolean)
        'Make tab pages at and below the first hidden page invisible.
        Dim index As Integer = 0
        Dim firstHiddenPageIndex As Integer = 0
        Dim lastPageIndex As Integer = 0

        ' After this loop the variable holds the index of the last page in the leading run of True
        ' flags. Example: {True, True, True, False} leaves 2. If flags(0) is False it stays 0, so
        ' page 0 is never hidden here.
        For index = 0 To showFlags.Length - 1
            If showFlags(index) Then
                'This page should show.
                firstHiddenPageIndex = index
            Else
                'This page should be hidden and so should all pages at this index and above.
                Exit For
            End If
        Next index

        lastPageIndex = SSTab1.TabCount - 1

        ' Example: with 2 as the target and 4 visible pages (last index 3), page 3 is hidden. With
        ' 2 visible pages (last index 1), page 2 is shown.
        If lastPageIndex > firstHiddenPageIndex Then
            ' Hides from the end backwards so that each removed page is the current last one and
            ' the prefix rule holds.
            For index = lastPageIndex To firstHiddenPageIndex + 1 Step -1
                ShowTabPage(index, False)
            Next index

        ElseIf lastPageIndex < firstHiddenPageIndex Then
            'lastPageIndex refers to an invisible page.
            For index = lastPageIndex + 1 To firstHiddenPageIndex
                ShowTabPage(index, True)
            Next index
        End If
    End Sub

    ''' <summary>
    ''' Shows pages 0 through refIndex, or hides every page from the current last one down to
    ''' refIndex. Hiding runs in reverse so that the TabCount-based range stays valid while pages
    ''' are removed.
    ''' </summary>
    Private Sub ShowTabPages(ByVal refIndex As Integer, ByVal showPages As Boolean)
        Dim index As Integer

        If showPages Then
            'Add all tab pages up to and including the reference index
            For index = 0 To refIndex
                ShowTabPage(index, showPages)
            Next index
        Else
            'Remove tab pages down to and including the reference index
            For index = SSTab1.TabCount - 1 To refIndex Step -1
                ShowTabPage(index, showPages)
            Next index
        End If
    End Sub

    ''' <summary>
    ''' Maps a page index to its tab page. Indices outside 0 to 3 are ignored.
    ''' </summary>
    Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
        Select Case pageIndex
            Case 0
                TabPageShowHide(SSTab1, _SSTab1_TabPage0, showPage)
            Case 1
                TabPageShowHide(SSTab1, _SSTab1_TabPage1, showPage)
            Case 2
                TabPageShowHide(SSTab1, _SSTab1_TabPage2, showPage)
            Case 3
                TabPageShowHide(SSTab1, _SSTab1_TabPage3, showPage)
        End Select
    End Sub
    Private Sub ShowCobes()

        ' The group is shown only in one app mode; with Option Compare Text the comparison ignores
        ' case.
        If GetAppMode() = "IRE01" Then
            GrpCobe.Visible = True
        Else
            GrpCobe.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shows Coverage Tab.
    ''' </summary>
    Private Sub CheckTabVisibility()
        ' Page 0 is always requested. Pages 1 and 2 are added only when both the single premium
        ' and the retirement age or term have text, and page 3 is never requested here, so it
        ' stays hidden after this call.
        Dim tabVisibilityFlags() As Boolean = _
            {True, False, False, False}

        'Check for visibility of the input type tab.
        If txtSinglePremium.Text <> "" AndAlso cmbRetirementAgeOrTerm.Text <> "" Then
            'show Coverage Tab
            tabVisibilityFlags(1) = True
            tabVisibilityFlags(2) = True
        End If

        ' Goes through the flag-array overload, so pages past the leading run of True flags are
        ' hidden and missing ones are added back.
        ShowTabPages(tabVisibilityFlags)
    End Sub

    ''' <summary>
    ''' Colours the labels of one extras region red for an error or black otherwise. regionIndex 0
    ''' to 4 selects top-up 1, top-up 2, partial surrender 1, partial surrender 2 or regular income,
    ''' and any other value changes nothing.
    ''' </summary>
    Private Sub ToggleErrorMarkers(ByVal regionIndex As Integer, ByVal markAsError As Boolean)
        Dim markerColor As System.Drawing.Color = Drawing.Color.Black

        If markAsError Then
            markerColor = Drawing.Color.Red
        End If

        Select Case regionIndex
            Case 0 'Top-up #1
                lblTopUpMonth1.ForeColor = markerColor
                lblSinglePremiumTopUp1.ForeColor = markerColor
            Case 1 'Top-up #2
                lblTopUpMonth2.ForeColor = markerColor
                lblSinglePremiumTopUp2.ForeColor = markerColor
            Case 2 'Partial surrender(ziehung) #1
                lblPartialSurrMonth1.ForeColor = markerColor
                lblSinglePremiumPartSurrender1.ForeColor = markerColor
            Case 3 'Partial surrender(ziehung) #2
                lblPartialSurrMonth2.ForeColor = markerColor
                lblSinglePremiumPartSurrender2.ForeColor = markerColor
            Case 4 'Regular income
                lblSinglePremiumRegularIncomeFrequency.ForeColor = markerColor
                lblRegIncomeBeginMonth.ForeColor = markerColor
                lblSinglePremiumRegularIncome.ForeColor = markerColor
                lblRegIncomeEndMonth.ForeColor = markerColor
        End Select
    End Sub

    ''' <summary>
    ''' Called by every edit that makes the current result stale. Example: 0 hides pages 1 and up,
    ''' and 2 hides page 3 and up, so the user must go through validation again before later pages
    ''' reappear.
    ''' </summary>
    Private Sub ControlChange(ByVal controlTabPageIndex As Integer)
        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
        ShowTabPages(controlTabPageIndex + 1, False)
    End Sub

    ''' <summary>
    ''' Shared path for changes to extras: it invalidates from page 3 onward and then re-reads the
    ''' input so the enable cascade reflects the latest combo and amount values.
    ''' </summary>
    Private Sub ExtrasEdit()
        Dim quoteInput As FKP_Input

        ControlChange(2)
        quoteInput = GetQuoteInput()
        EnableExtras(quoteInput)
    End Sub


    '***********************************************************************
    '* Nombre:       Full_Months_Filter
    '* Proposito:    Elimina los meses intermedios del primer combo desplegable
    '*               y vuelve a cargar el combo
    '* Parametros:
    '*               crt: segundo ComboBox
    '*               Freq: frecuencia
    '* Returns:      Nada.
    Private Sub Full_Months_Filter(ByVal crt As ComboBox, ByVal Freq As Integer)
        ' Refills the target month combo with the months that fit the regular income cycle,
        ' starting from the selected begin month. The begin month combo must hold the placeholder
        ' plus 12 month items. If no begin month or no frequency is chosen, only the placeholder
        ' is left.
        Dim Meses(11) As String
        Dim Limit As Integer
        Dim i, k As Integer
        Dim Num As Integer
        crt.Items.Clear()
        crt.Items.Add("Monat")
        crt.Text = "Monat"
        ' Both -1 (nothing selected) and 0 (placeholder) mean no begin month. Without this exit,
        ' the index arithmetic below would read outside the month array.
        If cmbRegIncomeBeginMonth.SelectedIndex = 0 Or cmbRegIncomeBeginMonth.SelectedIndex = -1 Or cmbSinglePremiumRegularIncomeFrequency.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' Copies the 12 month names while skipping the placeholder, so Meses(0) is the first month
        ' and begin index s maps to Meses(s - 1).
        For i = 0 To 11
            Meses(i) = cmbRegIncomeBeginMonth.Items.Item(i + 1).ToString()
        Next
        Select Case Freq
            Case 0
                ' Step of 3 months. The division yields a Double that Fix truncates. Example:
                ' begin index 5 gives Fix(7 / 3) = 2, so the loop adds months 5, 8 and 11, and the
                ' check for an index above 3 below adds month 2, which completes the four-month
                ' cycle.
                Limit = Fix((12 - cmbRegIncomeBeginMonth.SelectedIndex) / 3)
                For i = 0 To Limit
                    ' Num is a local that starts at 0 and grows by the step each pass, walking
                    ' forward from the begin month without passing month 12.
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex - 1) + Num))
                    crt.SelectedIndex = 0
                    Num = Num + 3
                Next
                ' These checks add the cycle months that fall before the begin month, wrapping
                ' around the year. Example: begin index 12 adds month 12 in the loop and then
                ' months 3, 6 and 9.
                If cmbRegIncomeBeginMonth.SelectedIndex > 9 Then
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex) - 10))
                    crt.SelectedIndex = 0
                End If
                If cmbRegIncomeBeginMonth.SelectedIndex > 6 Then
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex) - 7))
                    crt.SelectedIndex = 0
                End If
                If cmbRegIncomeBeginMonth.SelectedIndex > 3 Then
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex) - 4))
                    crt.SelectedIndex = 0
                End If
            Case 1
                ' Step of 6 months. Example: begin index 7 gives Fix(5 / 6) = 0, so the loop adds
                ' month 7 and the check below adds month 1. Begin index 6 gives 1 and adds months
                ' 6 and 12.
                Limit = Fix((12 - cmbRegIncomeBeginMonth.SelectedIndex) / 6)
                For i = 0 To Limit
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex - 1) + Num))
                    crt.SelectedIndex = 0
                    Num = Num + 6
                Next
                If cmbRegIncomeBeginMonth.SelectedIndex > 6 Then
                    crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex) - 7))
                    crt.SelectedIndex = 0
                End If
            Case 2
                ' Value 2 offers only the begin month itself. Any Freq other than 0, 1 or 2 leaves
                ' just the placeholder.
                crt.Items.Add(Meses((cmbRegIncomeBeginMonth.SelectedIndex) - 1))
                crt.SelectedIndex = 0
        End Select

        ' Ends with the placeholder shown, so the user has to pick a month explicitly.
        crt.Text = "Monat"
        Erase Meses

    End Sub

    ''' <summary>
    ''' Event handler for form load.
    ''' </summary>
    Private Sub FrmFKP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Everything up to the reset of SuppressEvents sets controls from code, so the flag keeps
        ' the change and validation handlers from clearing output or rejecting half-filled input.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        SuppressEvents = True
        Localize(Me)

        ShowCobes()
        ' The combos are filled before PopulateForm so that saved values have items to select. Tab
        ' visibility is checked only after the form holds its values.
        FillCombos()
        ConfigureBrokerCommissionOptions()
        PopulateForm()
        CheckTabVisibility()
        EnableBrokerCommissionOptions()

        SuppressEvents = False
        dtDateofBirth.Focus()
        dtDateofBirth.SelectAll()
    End Sub

    Private Sub Control_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbDurationCode.Enter, cmbRetirementAgeOrTerm.Enter, cmbGuaranteedPeriod.Enter, cmbGender.Enter, cmbSinglePremiumRegularIncomeFrequency.Enter, cmbRegIncomeBeginMonth.Enter, cmbRegIncomeEndMonth.Enter, cmbRegIncomeBeginYear.Enter, cmbRegIncomeEndYear.Enter, cmbPartialSurrMonth1.Enter, cmbPartialSurrMonth2.Enter, cmbPartialSurrYear1.Enter, cmbPartialSurrYear2.Enter, cmbTopUpMonth1.Enter, cmbTopUpMonth2.Enter, cmbTopUpYear1.Enter, cmbTopUpYear2.Enter, cmdDeleteTabDetails.Enter
        ' Shared Enter handler: the status bar text comes from each control's Tag through
        ' GetLabelForTag.
        Dim thisControl As Control = DirectCast(eventSender, Control)
        MainForm.UpdateStatusMessage(GetLabelForTag(thisControl.Tag))
    End Sub

#Region "Person Details Events"
    ''' <summary>
    ''' Event handler for Date of Birth Gotfocus
    ''' </summary>
    Private Sub dtDateofBirth_GotFocus(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dtDateofBirth.GotFocus
        MainForm.UpdateStatusMessage(GetLabelForTag(dtDateofBirth.Tag))
        dtDateofBirth.SelectAll()
    End Sub
    ''' <summary>
    ''' Event handler for Date of Birth TextChanged
    ''' </summary>
    Private Sub dtDateofBirth_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dtDateofBirth.TextChanged
        ' Any typed change clears the derived age and invalidates everything past page 0. The full
        ' check waits until Validating.
        If SuppressEvents Then Return
        lblDisplayAgeAtCommencement.Text = String.Empty
        ControlChange(0)
    End Sub
    ''' <summary>
    ''' Event handler for Date of Birth Validation
    ''' </summary>
    Private Sub dtDateofBirth_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtDateofBirth.Validating
        Dim errorMessage As String = String.Empty
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        ' Shows the age at commencement before validating so the user sees it even if the rule
        ' then rejects the date.
        quoteInput = GetQuoteInput()
        If quoteInput.LifeAssured.DateOfBirth.HasValue Then
            lblDisplayAgeAtCommencement.Text = quoteInput.AgeAtCommencement.ToString()
        End If
        checkResult = FKP_Rules.IsValid_DateOfBirth(quoteInput)
        If checkResult.IsValid Then
            ShowResult(checkResult)
            ' The age and term combos are refreshed first, and the input is then read again so the
            ' guaranteed period refresh and the extras reset see the combos as RefreshAgeTerm left
            ' them.
            RefreshAgeTerm(quoteInput)
            quoteInput = GetQuoteInput()
            RefreshGuaranteedPeriod(quoteInput)
            ResetExtras(quoteInput)
            EnableCalculation()
            CheckTabVisibility()
        Else
            ShowResult(checkResult)
            ' Cancelling keeps focus on the date box until a valid date is entered.
            eventArgs.Cancel = True
            lblDisplayAgeAtCommencement.Text = String.Empty
            dtDateofBirth.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Event handler for Gender selected index changed
    ''' </summary>
    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGender.SelectedIndexChanged
        If SuppressEvents Then Return
        ControlChange(0)
    End Sub

#End Region
#Region "Policy Details Events"
    ''' <summary>
    ''' Event handler for Date of Commencement Gotfocus
    ''' </summary>
    Private Sub dtCommenceDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.GotFocus
        MainForm.UpdateStatusMessage(GetLabelForTag(dtPolicyStartDate.Tag))
        dtPolicyStartDate.SelectAll()
    End Sub
    ''' <summary>
    ''' Event handler for Date of Commencement Textchanged
    ''' </summary>
    Private Sub dtCommenceDate_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles dtPolicyStartDate.TextChanged
        ' Mirrors the date-of-birth handler, because the age at commencement depends on both
        ' dates.
        If SuppressEvents Then Return
        lblDisplayAgeAtCommencement.Text = String.Empty
        ControlChange(0)
    End Sub

    ''' <summary>
    ''' Event handler for Date of Commencement Validation
    ''' </summary>
    Private Sub dtCommenceDate_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating
        Dim errorMessage As String = String.Empty
        Dim ValidDate As Boolean = False
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        If quoteInput.PolicyStartDate.HasValue Then
            lblDisplayAgeAtCommencement.Text = quoteInput.AgeAtCommencement.ToString()
        End If
        checkResult = FKP_Rules.IsValid_PolicyStartDate(quoteInput)
        If checkResult.IsValid Then
            ShowResult(checkResult)
            ' Same refresh order as the date-of-birth check: age and term, then a fresh read of
            ' the input, then guaranteed period, extras, calculation and tabs.
            RefreshAgeTerm(quoteInput)
            quoteInput = GetQuoteInput()
            RefreshGuaranteedPeriod(quoteInput)
            ResetExtras(quoteInput)
            EnableCalculation()
            CheckTabVisibility()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
            lblDisplayAgeAtCommencement.Text = String.Empty
            ' The rejected start date is replaced with the default start date while focus stays
            ' put. If the text changes, TextChanged runs and invalidates again, because
            ' SuppressEvents is not set here.
            dtPolicyStartDate.Text = Global.SyraNor.Quotes.QuariNia.SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate().ToString
            dtPolicyStartDate.SelectAll()
        End If
    End Sub

#End Region
#Region "Premium Details Events"

    ''' <summary>
    ''' Event handler for Single premium Gotfocus
    ''' </summary>
    Private Sub txtSinglePremium_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremium.Enter
        ' Switches the box to its plain editing format while events are suppressed, so the
        ' reformat does not count as a user edit and does not clear the output.
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, False)
        SuppressEvents = False
        ' The status text comes from a fixed text id rather than from the control's Tag.
        MainForm.UpdateStatusMessage(JaltaZo.GetText(7297))
    End Sub
    ''' <summary>
    ''' Event handler for Single premium Keypress
    ''' </summary>
    Private Sub txtSinglePremium_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSinglePremium.KeyPress
        ' NumericCheck sees the current text, selection length and selection start, so it can
        ' judge the character that would result. Keys it rejects are swallowed.
        If (NumericCheck(e.KeyChar, txtSinglePremium.Text, True, txtSinglePremium.SelectionLength, txtSinglePremium.SelectionStart)) = False Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Event handler for Single premium Textchanged
    ''' </summary>
    Private Sub txtSinglePremium_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremium.TextChanged
        If SuppressEvents Then Return
        ControlChange(0)
        EnableCalculation()
    End Sub
    ''' <summary>
    ''' Event handler for Single premium Leave
    ''' </summary>
    Private Sub txtSinglePremium_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremium.Leave
        Dim suppressEventsFlag As Boolean

        ' The earlier flag value is restored rather than forced to False, so a Leave that happens
        ' during a suppressed phase does not switch events back on early.
        suppressEventsFlag = SuppressEvents
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremium, DisplayType.AsDouble, True)
        SuppressEvents = suppressEventsFlag
    End Sub
    ''' <summary>
    ''' Event handler for Single premium Validation
    ''' </summary>
    Private Sub txtSinglePremium_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremium.Validating
        Dim errorMessage As String = String.Empty
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Premium(quoteInput)
        ' Only a valid premium can open the coverage tabs, because CheckTabVisibility needs both
        ' the premium and the term text.
        If checkResult.IsValid Then
            ShowResult(checkResult)
            ResetExtras(quoteInput)
            EnableCalculation()
            CheckTabVisibility()
        Else
            ShowResult(checkResult)
            ' An invalid premium is cleared instead of cancelling focus. The resulting TextChanged
            ' invalidates from page 1 onward, and the empty text keeps the coverage tabs hidden.
            txtSinglePremium.Text = String.Empty
        End If
    End Sub
#End Region
#Region "Coverage Details Events"

    ''' <summary>
    ''' The duration code drives the age or term choices, so those are refreshed first and the input
    ''' is read again before the guaranteed period is derived from it.
    ''' </summary>
    Private Sub cmbDurationCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDurationCode.SelectedIndexChanged
        Dim quoteInput As FKP_Input

        If SuppressEvents Then Return
        ControlChange(0)

        quoteInput = GetQuoteInput()
        RefreshAgeTerm(quoteInput)
        quoteInput = GetQuoteInput()
        RefreshGuaranteedPeriod(quoteInput)
        ResetExtras(quoteInput)

        EnableCalculation()
        CheckTabVisibility()
    End Sub

    ''' <summary>
    ''' Changing the retirement age or term needs only the guaranteed period and the extras
    ''' refreshed, since the age and term list itself stays the same.
    ''' </summary>
    Private Sub cmbRetirementAgeOrTerm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRetirementAgeOrTerm.SelectedIndexChanged
        Dim quoteInput As FKP_Input

        If SuppressEvents Then Return
        ControlChange(0)

        quoteInput = GetQuoteInput()
        RefreshGuaranteedPeriod(quoteInput)
        ResetExtras(quoteInput)

        EnableCalculation()
        CheckTabVisibility()
    End Sub

    ''' <summary>
    ''' Event handler for guaranteed period for fixed term plans
    ''' </summary>
    Private Sub cmbGuaranteedPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGuaranteedPeriod.SelectedIndexChanged
        If SuppressEvents Then Return
        ControlChange(0)
        EnableCalculation()
        CheckTabVisibility()
    End Sub
#End Region
#Region "Products Details Events"

    ''' <summary>
    ''' Invalidates from page 2 onward because the fund choices sit on page 1, and refreshes the
    ''' growth rates that depend on the selected group.
    ''' </summary>
    Private Sub cmbFundGrowthGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim quoteInput As FKP_Input

        If SuppressEvents Then Return
        ControlChange(1)

        quoteInput = GetQuoteInput()
        RefreshGrowthRate(quoteInput)

        EnableCalculation()
        CheckTabVisibility()
    End Sub

    ''' <summary>
    ''' A changed growth rate only invalidates and rechecks the state; nothing else depends on it
    ''' here.
    ''' </summary>
    Private Sub cmbFundGrowthRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SuppressEvents Then Return
        ControlChange(1)
        EnableCalculation()
        CheckTabVisibility()
    End Sub

#End Region
    Private Sub cmdInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles cmdInfo.Click
        ' Opens the rich-text info file in the extra-large dialog size.
        ShowInfo(RichTextFileNames.Terminfo, InfoDialogSize.Extra_Large)
    End Sub
    Private Sub cmdInfo_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInfo.Enter
        MainForm.UpdateStatusMessage("Für zusätzliche Informationen bitte klicken.")
    End Sub

    ''' <summary>
    ''' Shared by the month and year combos of the top-ups, the partial surrenders and the regular
    ''' income end. Each change reruns ExtrasEdit so the enable cascade follows the new selection.
    ''' </summary>
    Private Sub cboMonthYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRegIncomeEndYear.SelectedIndexChanged, cmbRegIncomeEndMonth.SelectedIndexChanged, cmbPartialSurrYear2.SelectedIndexChanged, cmbPartialSurrYear1.SelectedIndexChanged, cmbPartialSurrMonth2.SelectedIndexChanged, cmbPartialSurrMonth1.SelectedIndexChanged, cmbTopUpYear2.SelectedIndexChanged, cmbTopUpYear1.SelectedIndexChanged, cmbTopUpMonth2.SelectedIndexChanged, cmbTopUpMonth1.SelectedIndexChanged
        If SuppressEvents Then Return
        ExtrasEdit()
    End Sub

    ''' <summary>
    ''' Text that IsNumeric rejects is wiped, which raises TextChanged again with empty text.
    ''' Numeric text reruns the enable cascade, which can unlock the next row once an amount is
    ''' above zero.
    ''' </summary>
    Private Sub money_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremiumPartSurrender2.TextChanged, txtSinglePremiumTopUp1.TextChanged, txtSinglePremiumTopUp2.TextChanged
        Dim moneyBox As TextBox = DirectCast(eventSender, TextBox)

        If SuppressEvents Then Return

        If IsNumeric(moneyBox.Text) Then
            ExtrasEdit()
        Else
            moneyBox.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke filter as the single premium, shared by the extras amount boxes.
    ''' </summary>
    Private Sub money_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSinglePremiumRegularIncome.KeyPress, txtSinglePremiumTopUp2.KeyPress, txtSinglePremiumTopUp1.KeyPress, txtSinglePremiumPartSurrender2.KeyPress, txtSinglePremiumPartSurrender1.KeyPress
        Dim moneyBox As TextBox = DirectCast(sender, TextBox)

        If Not (NumericCheck(e.KeyChar, moneyBox.Text, True, moneyBox.SelectionLength, moneyBox.SelectionStart)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The month and year combos of a top-up share one date rule, so an invalid pair keeps focus on
    ''' whichever combo was just left.
    ''' </summary>
    Private Sub cmbTopUpMonth1_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbTopUpMonth1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup1Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same date check as the month combo of the first top-up, run when the year is left.
    ''' </summary>
    Private Sub cmbTopUpYear1_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbTopUpYear1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup1Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The status text for the extras amount boxes comes from their Tag through JaltaZo.GetText,
    ''' unlike the fixed id used for the single premium.
    ''' </summary>
    Private Sub mnyErsteBetrag_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremiumTopUp1.Enter
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumTopUp1, DisplayType.AsDouble, False)
        SuppressEvents = False
        MainForm.UpdateStatusMessage(JaltaZo.GetText(txtSinglePremiumTopUp1.Tag))
    End Sub

    ''' <summary>
    ''' Restores the formatted display and then the earlier suppression state, as the single premium
    ''' Leave handler does.
    ''' </summary>
    Private Sub mnyErsteBetrag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinglePremiumTopUp1.Leave
        Dim suppressEventsFlag As Boolean

        suppressEventsFlag = SuppressEvents
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumTopUp1, DisplayType.AsDouble, True)
        SuppressEvents = suppressEventsFlag
    End Sub

    ''' <summary>
    ''' Checks the amount of the first top-up, not its date. A failing amount keeps focus in the
    ''' box.
    ''' </summary>
    Private Sub mnyErsteBetrag_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles txtSinglePremiumTopUp1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup1Value(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The second top-up's date combos share one rule, in the same pattern as the first top-up.
    ''' </summary>
    Private Sub cmbTopUpMonth2_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbTopUpMonth2.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup2Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub cmbTopUpYear2_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbTopUpYear2.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup2Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub


    Private Sub mnyZweiterBetrag_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremiumTopUp2.Enter
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumTopUp2, DisplayType.AsDouble, False)
        SuppressEvents = False
        MainForm.UpdateStatusMessage(JaltaZo.GetText(txtSinglePremiumTopUp2.Tag))
    End Sub

    Private Sub mnyZweiterBetrag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinglePremiumTopUp2.Leave
        Dim suppressEventsFlag As Boolean

        suppressEventsFlag = SuppressEvents
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumTopUp2, DisplayType.AsDouble, True)
        SuppressEvents = suppressEventsFlag
    End Sub

    ''' <summary>
    ''' Checks the amount of the second top-up; on failure focus stays in the box.
    ''' </summary>
    Private Sub mnyZweiterBetrag_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles txtSinglePremiumTopUp2.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_Topup2Value(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' The date of the first partial surrender is checked when either its month or its year combo
    ''' is left.
    ''' </summary>
    Private Sub cmbPartialSurrMonth1_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbPartialSurrMonth1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_PartSurr1Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub cmbPartialSurrYear1_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbPartialSurrYear1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_PartSurr1Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub mnyErsteAuszahlung_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremiumPartSurrender1.Enter
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumPartSurrender1, DisplayType.AsDouble, False)
        SuppressEvents = False
        MainForm.UpdateStatusMessage(JaltaZo.GetText(txtSinglePremiumPartSurrender1.Tag))
    End Sub

    Private Sub mnyErsteAuszahlung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinglePremiumPartSurrender1.Leave
        Dim suppressEventsFlag As Boolean

        suppressEventsFlag = SuppressEvents
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumPartSurrender1, DisplayType.AsDouble, True)
        SuppressEvents = suppressEventsFlag
    End Sub

    ''' <summary>
    ''' Checks the amount of the first partial surrender; on failure focus stays in the box until
    ''' the rule passes.
    ''' </summary>
    Private Sub mnyErsteAuszahlung_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles txtSinglePremiumPartSurrender1.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_PartSurr1Value(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The date of the second partial surrender uses its own rule, shared by its month and year
    ''' combos.
    ''' </summary>
    Private Sub cmbPartialSurrMonth2_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbPartialSurrMonth2.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_PartSurr2Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub cmbPartialSurrYear2_Validating(ByVal eventSender As Object, ByVal eventArgs As ComponentModel.CancelEventArgs) Handles cmbPartialSurrYear2.Validating
        Dim quoteInput As FKP_Input
        Dim checkResult As ValidationResult

        If SuppressEvents Then Return

        quoteInput = GetQuoteInput()
        checkResult = FKP_Rules.IsValid_PartSurr2Date(quoteInput)

        If checkResult.IsValid Then
            ShowResult(checkResult)
            EnableCalculation()
        Else
            ShowResult(checkResult)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The Enter and Leave handlers of the second partial surrender amount follow the same
    ''' suppress, reformat and restore pattern as the other money boxes.
    ''' </summary>
    Private Sub mnyZweiteAuszahlung_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSinglePremiumPartSurrender2.Enter
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumPartSurrender2, DisplayType.AsDouble, False)
        SuppressEvents = False
        MainForm.UpdateStatusMessage(JaltaZo.GetText(txtSinglePremiumPartSurrender2.Tag))
    End Sub

    Private Sub mnyZweiteAuszahlung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSinglePremiumPartSurrender2.Leave
        Dim suppressEventsFlag As Boolean

        suppressEventsFlag = SuppressEvents
        SuppressEvents = True
        DisplayMoneyMode(txtSinglePremiumPartSurrender2, DisplayType.AsDouble, True)
        SuppressEvents = suppressEventsFlag
    End Sub

End Class
End Namespace

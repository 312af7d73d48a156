' Handles the income and fund part of the quote form. It validates the regular-income and
' partial-surrender fields, switches between the APM and single-fund choices, and fills the
' growth-rate combos. Each Validating handler builds a fresh FKP_Input with GetQuoteInput, checks
' it with an FKP_Rules rule, shows the result, and either enables calculation or cancels the focus
' change. The shared SuppressEvents flag silences handlers while text is reformatted in code, and
' _UpdatingUI_ does the same for the growth-rate combos while they are refilled. Single-fund
' controls are found by name ("cb" or "pl" plus a FundType name). Option Compare Text makes those
' name comparisons case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.Utility
Imports System.ComponentModel
Imports SyraNor.Quotes.TalriLia.Products.FKP
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.UI.RTF


Namespace Products.FKP
Partial Friend Class FrmFKP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Methodsfor Validations"

    ''' <summary>
    ''' ShowResult runs on both branches, so a passing check replaces any earlier error text. On
    ''' failure, Cancel keeps focus in the field until the second partial surrender amount passes.
    ''' </summary>
    Private Sub mnyZweiteAuszahlung_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremiumPartSurrender2.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_PartSurr2Value(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The end-month choices depend on the frequency index, so they are filtered again. The end
    ''' year goes back to its first entry and the income amount is cleared, because both may no
    ''' longer fit the new frequency.
    ''' </summary>
    Private Sub cmbSinglePremiumRegularIncomeFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSinglePremiumRegularIncomeFrequency.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ExtrasEdit()
        Full_Months_Filter(cmbRegIncomeEndMonth, cmbSinglePremiumRegularIncomeFrequency.SelectedIndex)
        cmbRegIncomeEndYear.SelectedIndex = 0
        txtSinglePremiumRegularIncome.Text = String.Empty
    End Sub

    ''' <summary>
    ''' This handler never cancels, so an empty frequency (index -1) does not trap focus. It just
    ''' leaves calculation as it was.
    ''' </summary>
    Private Sub cmbSinglePremiumRegularIncomeFrequency_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbSinglePremiumRegularIncomeFrequency.Validating
        If SuppressEvents Then Exit Sub

        If cmbSinglePremiumRegularIncomeFrequency.SelectedIndex >= 0 Then
            EnableCalculation()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same reset as a frequency change, because the end-date and amount fields depend on
    ''' the start month as well.
    ''' </summary>
    Private Sub cmbRegIncomeBeginMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegIncomeBeginMonth.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ExtrasEdit()
        Full_Months_Filter(cmbRegIncomeEndMonth, cmbSinglePremiumRegularIncomeFrequency.SelectedIndex)
        cmbRegIncomeEndYear.SelectedIndex = 0
        txtSinglePremiumRegularIncome.Text = String.Empty
    End Sub


    ''' <summary>
    ''' The begin month and the begin year both run IsValid_RegIncome1Date on the whole current
    ''' input, so changing either part checks the full start date.
    ''' </summary>
    Private Sub cmbRegIncomeBeginMonth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRegIncomeBeginMonth.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_RegIncome1Date(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' CopyYearCombo gets the end-year combo and the begin-year combo, and only when a year past
    ''' the first entry is chosen. The end year is reset to index 0 either way.
    ''' </summary>
    Private Sub cmbRegIncomeBeginYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRegIncomeBeginYear.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        ExtrasEdit()
        Full_Months_Filter(cmbRegIncomeEndMonth, cmbSinglePremiumRegularIncomeFrequency.SelectedIndex)
        If cmbRegIncomeBeginYear.SelectedIndex > 0 Then
            CopyYearCombo(cmbRegIncomeEndYear, cmbRegIncomeBeginYear)
        End If
        cmbRegIncomeEndYear.SelectedIndex = 0
        txtSinglePremiumRegularIncome.Text = String.Empty
    End Sub

    Private Sub cmbRegIncomeBeginYear_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRegIncomeBeginYear.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_RegIncome1Date(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The end month and the end year share IsValid_RegIncome2Date, just as the two begin fields
    ''' share the first-date rule.
    ''' </summary>
    Private Sub cmbRegIncomeEndMonth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRegIncomeEndMonth.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_RegIncome2Date(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub cmbRegIncomeEndYear_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbRegIncomeEndYear.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_RegIncome2Date(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' SuppressEvents is raised while the value switches to its plain numeric form, so the
    ''' TextChanged handler does not treat the reformat as a user edit. The status bar then shows
    ''' the text looked up from the box's Tag.
    ''' </summary>
    Private Sub mnyAuszahlungJährlich_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremiumRegularIncome.Enter
        SuppressEvents = True
        txtSinglePremiumRegularIncome.DisplayMoneyMode(DisplayType.AsDouble, False)
        SuppressEvents = False
        MainForm.UpdateStatusMessage(JaltaZo.GetText(txtSinglePremiumRegularIncome.Tag))
    End Sub

    ''' <summary>
    ''' Any text that IsNumeric rejects is wiped at once. For example, "12a" becomes empty, while
    ''' "1200" counts as an edit to the extras.
    ''' </summary>
    Private Sub mnyAuszahlungJährlich_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremiumRegularIncome.TextChanged
        If SuppressEvents Then Exit Sub

        If IsNumeric(txtSinglePremiumRegularIncome.Text) Then
            ExtrasEdit()
        Else
            txtSinglePremiumRegularIncome.Text = String.Empty
        End If

        ' This handler only ever shows the surrender message; it never hides it. An empty box
        ' leaves it as it was.
        If Not String.IsNullOrEmpty(txtSinglePremiumRegularIncome.Text) Then
            lblSurrenderMessage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The previous flag value is saved and restored rather than forced to False, so a suppression
    ''' already active outside this handler outlives the reformat back to money display.
    ''' </summary>
    Private Sub mnyAuszahlungJährlich_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSinglePremiumRegularIncome.Leave
        Dim oldSuppressEvents As Boolean = SuppressEvents
        SuppressEvents = True
        txtSinglePremiumRegularIncome.DisplayMoneyMode(DisplayType.AsDouble, True)
        SuppressEvents = oldSuppressEvents
    End Sub

    Private Sub mnyAuszahlungJährlich_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSinglePremiumRegularIncome.Validating
        If SuppressEvents Then Exit Sub
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        Dim _validationResult_ As ValidationResult = FKP_Rules.IsValid_RegIncomeValue(_QuoteInput_)
        If _validationResult_.IsValid Then
            ShowResult(_validationResult_)
            EnableCalculation()
        Else
            ShowResult(_validationResult_)
            eventArgs.Cancel = True
        End If
    End Sub
#End Region

#Region "Methods to Handle Actions"

    ''' <summary>
    ''' ResetExtras and EnableExtras both get the same freshly built input. Calculation is then
    ''' re-enabled for the cleared state.
    ''' </summary>
    Private Sub cmdDeleteTabDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteTabDetails.Click
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        ResetExtras(_QuoteInput_)
        EnableExtras(_QuoteInput_)
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' Follows the same rules as the regular-income TextChanged handler, and shares the same
    ''' surrender message label.
    ''' </summary>
    Private Sub txtSinglePremiumPartSurrender1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSinglePremiumPartSurrender1.TextChanged
        If SuppressEvents Then Exit Sub

        If IsNumeric(txtSinglePremiumPartSurrender1.Text) Then
            ExtrasEdit()
        Else
            txtSinglePremiumPartSurrender1.Text = String.Empty
        End If

        If Not String.IsNullOrEmpty(txtSinglePremiumPartSurrender1.Text) Then
            lblSurrenderMessage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged on a switch (one checking, one unchecking), so this
    ''' runs twice. The order matters: visibility first, then fund cleanup, then growth rates from a
    ''' newly built input (Nothing), then the status labels, then the form refresh.
    ''' </summary>
    Private Sub FundSelection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAPM.CheckedChanged, rbSF.CheckedChanged
        DisplayFunds()
        refreshFunds()
        SetGrowthRates(Nothing)
        SetSingleFundsStatus()

        RefreshForm(False, False, True)
    End Sub

    ''' <summary>
    ''' Remaining percent is 100 minus the assigned total, and remaining slots are 10 minus the fund
    ''' count. For example, three funds totalling 70% show 30 and 7. The label turns green only at
    ''' exactly 100.
    ''' </summary>
    Private Sub SetSingleFundsStatus()
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        lblFundPercentleft.Text = "Zu vergebener Prozentwert: " & (100 - _QuoteInput_.TotalPrecentOfAssignedFunds).ToString
        lblFundsLeft.Text = "Maximal wählbare Fonds: " & (10 - _QuoteInput_.totalNumberOfAssignedFunds).ToString

        If _QuoteInput_.TotalPrecentOfAssignedFunds = 100 Then
            lblFundPercentleft.ForeColor = Color.Green
        Else
            lblFundPercentleft.ForeColor = Color.Black
        End If

        EnableCalculation()
    End Sub

    Private Sub DisplayFunds()
        ' Select Case True runs the first branch whose radio is checked. If neither is checked,
        ' the group visibility stays as it was.
        Select Case True
            Case rbAPM.Checked
                grpSingleFunds.Visible = False
                grpSingleFundstatus.Visible = False

            Case rbSF.Checked
                grpSingleFunds.Visible = True
                grpSingleFundstatus.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' For every FundType value, this finds the matching "cb" combo and "pl" panel anywhere inside
    ''' grpSingleFunds. Controls.Find returns an empty array when nothing matches, so indexing (0)
    ''' throws and the empty Catch skips that fund type.
    ''' </summary>
    Private Sub ResetSingleFund()

        Dim CB As ComboBox
        Dim PL As Panel

        For Each Fund As Int32 In [Enum].GetValues(GetType(Enums.FundType))
            Try
                CB = CType(grpSingleFunds.Controls.Find("cb" & CType(Fund, Enums.FundType).ToString, True)(0), ComboBox)
                PL = CType(grpSingleFunds.Controls.Find("pl" & CType(Fund, Enums.FundType).ToString, True)(0), Panel)
                CB.Items.Clear()
                PL.BackColor = PL.Parent.BackColor
            Catch ex As Exception

            End Try

        Next

    End Sub
    ''' <summary>
    ''' FundSelection can be Nothing, so that case is tested before the Select. Only a Mixed
    ''' selection whose total is over 100% wipes the single funds.
    ''' </summary>
    Private Sub refreshFunds()
        Dim _QuoteInput_ As FKP_Input = GetQuoteInput()
        If _QuoteInput_.FundSelection Is Nothing Then Exit Sub

        Select Case _QuoteInput_.FundSelection
            Case FundSelection.Mixed
                If _QuoteInput_.TotalPrecentOfAssignedFunds > 100 Then
                    ResetSingleFund()
                End If

            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' The group list depends on FundGrowthRateType, and the rate list depends on both the type and
    ''' the chosen group index. A stored rate text is kept when it appears in the new list;
    ''' otherwise the group's midpoint is used. For example, gross rates with group "0; 3; 5; 7%"
    ''' give index 1, rates 0/3/5/7%, and a fallback of "5%".
    ''' </summary>
    Private Sub SetGrowthRates(ByVal quoteinput As FKP_Input)
        If quoteinput Is Nothing Then quoteinput = GetQuoteInput()
        Dim MidpointRate As String = CStr(6) & "%"
        Dim myselecteditem As String = cmbFundGrowthGroup.Text
        Dim oldgrouprateindex As Int32
        Dim oldselectedrateindex As Int32 = cmbFundGrowthRate.Items.IndexOf(quoteinput.FundGrowthRateText)
        If oldgrouprateindex < 0 Then
            oldgrouprateindex = 0
        End If
        If oldselectedrateindex < 0 Then oldselectedrateindex = 0


        ' While this flag is set, cmbFundGrowthGroup_SelectedIndexChanged_1 returns at once.
        ' Setting SelectedIndex below therefore does not clear the rate or re-enter through
        ' SetGrowthGroup.
        _UpdatingUI_ = True
        If quoteinput.FundSelection IsNot Nothing Then

            cmbFundGrowthGroup.Visible = True
            cmbFundGrowthRate.Visible = True

            With cmbFundGrowthGroup.Items
                .Clear()
                Select Case quoteinput.FundGrowthRateType
                    Case GrowthRateGroupType.GrossRates
                        .Add("2; 4;" & " 6; 8%")
                        .Add("0; 3; 5; 7%")


                    Case GrowthRateGroupType.NetRates
                        .Add("0; 3; 6; 9%")
                        .Add("2; 4; 6; 8%")
                End Select
            End With
            ' The group is matched again by its text in the rebuilt list, and falls back to the
            ' first entry when the stored text is absent. An unmatched group therefore always gets
            ' the first rate list.
            oldgrouprateindex = cmbFundGrowthGroup.Items.IndexOf(quoteinput.FundGrowthGroupText)
            If oldgrouprateindex < 0 Then oldgrouprateindex = 0

            cmbFundGrowthGroup.SelectedIndex = oldgrouprateindex

            With cmbFundGrowthRate.Items
                .Clear()
                Select Case quoteinput.FundGrowthRateType
                    Case GrowthRateGroupType.GrossRates
                        Select Case oldgrouprateindex
                            Case 0 '"2; 4; 6; 8%"
                                .Add("2%")
                                .Add("4%")
                                .Add("6%")
                                .Add("8%")
                                MidpointRate = CStr(6) & "%"
                            Case 1 '"0; 3; 5; 7%"
                                .Add("0%")
                                .Add("3%")
                                .Add("5%")
                                .Add("7%")
                                MidpointRate = CStr(5) & "%"
                        End Select

                    Case GrowthRateGroupType.NetRates
                        Select Case oldgrouprateindex
                            Case 0 '"0; 3; 6; 9%"
                                .Add("0%")
                                .Add("3%")
                                .Add("6%")
                                .Add("9%")
                                MidpointRate = CStr(6) & "%"

                            Case 1 '"2; 4; 6; 8%"
                                .Add("2%")
                                .Add("4%")
                                .Add("6%")
                                .Add("8%")
                                MidpointRate = CStr(6) & "%"
                        End Select

                End Select


                ' Contains compares against the freshly added items, so a rate from the other
                ' group, such as "9%" after switching to gross rates, falls back to the midpoint.
                If .Contains(quoteinput.FundGrowthRateText) Then
                    cmbFundGrowthRate.Text = quoteinput.FundGrowthRateText
                Else
                    cmbFundGrowthRate.Text = MidpointRate.ToString

                End If
            End With

        Else
            ' With no fund selection, both growth combos are hidden and their items are left
            ' untouched.
            cmbFundGrowthGroup.Visible = False
            cmbFundGrowthRate.Visible = False
        End If
        _UpdatingUI_ = False
    End Sub
    ''' <summary>
    ''' Rebuilds this box's choices on focus. FundsLeft starts as the number of assigned funds,
    ''' minus one when this box already holds a nonzero value, so the box does not count against
    ''' itself.
    ''' </summary>
    Private Sub SingleFund_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXSEIP.GotFocus, cbXSGRN.GotFocus, cbXSETH.GotFocus, cbXSKN1.GotFocus, cbXSDIV.GotFocus, cbXMLEM.GotFocus, cbXSEIE.GotFocus, cbXINAE.GotFocus, cbXTNUS.GotFocus, cbXSSIT.GotFocus, cbXFDEE.GotFocus, cbXSEDE.GotFocus, cbXSDIT.GotFocus, cbXSEIT.GotFocus, cbXSKN3.GotFocus, cbXSK10.GotFocus, cbXFTPI.GotFocus, cbXSEAM.GotFocus, cbXSEBM.GotFocus, cbXSECM.GotFocus, cbXJPRD.GotFocus, cbXAERA.GotFocus, cbXSEDB.GotFocus, cbXSEDD.GotFocus, cbXSKN8.GotFocus, cbXSKN7.GotFocus, cbXSKN5.GotFocus, cbXUPPB.GotFocus, cbXSKN4.GotFocus


        'Declares
        Dim _QuoteInput As FKP_Input = GetQuoteInput()
        Dim _cb As ComboBox = CType(sender, ComboBox)
        If Not SuppressEvents Then MainForm.UpdateStatusMessage(GetLabelForTag(_cb.Tag))

        Dim FundsLeft As Int32 = _QuoteInput.totalNumberOfAssignedFunds

        Dim MyFund As Int32 = _cb.Text.ToInt16


        'Decrease funds
        If _cb.Text.ToInt16 > 0 Then
            FundsLeft = FundsLeft - 1
        End If


        ' When FundsLeft is 10 the box is filled with a limit of 0. Otherwise the limit is what
        ' remains plus this box's own share. For example, a total of 70% with this box at 20 gives
        ' 100 - 70 + 20 = 50.
        If FundsLeft = 10 Then

            'Unlimited values
            FillFunds(_cb, 0, True)
        Else
            'Calculate option for the box
            FillFunds(_cb, (100 - _QuoteInput.TotalPrecentOfAssignedFunds + _cb.Text.ToInt16), True)
        End If

        'Adapt values to selected item
        If (MyFund <> 0) And (MyFund <> 100) Then
            ' A stored value other than 0 or 100 selects index value - 4, so 20 selects index 16.
            ' A value of 100 selects the last item, and 0 selects index 0.
            _cb.SelectedIndex = MyFund - 4
        ElseIf MyFund = 100 Then
            _cb.SelectedIndex = _cb.Items.Count - 1
        Else
            _cb.SelectedIndex = MyFund
        End If


    End Sub

    ''' <summary>
    ''' The status labels refresh before the panel lookup. The panel name comes from the combo name
    ''' with its two-character prefix replaced, so "cbXSEIP" maps to "plXSEIP". A value above zero
    ''' highlights that panel.
    ''' </summary>
    Private Sub SingleFund_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXSEIP.SelectedIndexChanged, cbXSGRN.SelectedIndexChanged, cbXSETH.SelectedIndexChanged, cbXSKN1.SelectedIndexChanged, cbXSDIV.SelectedIndexChanged, cbXMLEM.SelectedIndexChanged, cbXSEIE.SelectedIndexChanged, cbXINAE.SelectedIndexChanged, cbXTNUS.SelectedIndexChanged, cbXSSIT.SelectedIndexChanged, cbXFDEE.SelectedIndexChanged, cbXSEDE.SelectedIndexChanged, cbXSDIT.SelectedIndexChanged, cbXSEIT.SelectedIndexChanged, cbXSKN3.SelectedIndexChanged, cbXSK10.SelectedIndexChanged, cbXFTPI.SelectedIndexChanged, cbXSEAM.SelectedIndexChanged, cbXSEBM.SelectedIndexChanged, cbXSECM.SelectedIndexChanged, cbXJPRD.SelectedIndexChanged, cbXAERA.SelectedIndexChanged, cbXSEDB.SelectedIndexChanged, cbXSEDD.SelectedIndexChanged, cbXSKN8.SelectedIndexChanged, cbXSKN7.SelectedIndexChanged, cbXSKN5.SelectedIndexChanged, cbXUPPB.SelectedIndexChanged, cbXSKN4.SelectedIndexChanged
        SetSingleFundsStatus()
        Dim _combo As ComboBox
        Dim _panel As Panel
        _combo = CType(sender, ComboBox)
        _panel = grpSingleFunds.Controls.Find("pl" & _combo.Name.Right(_combo.Name.Length - 2), True)(0)


        If CDbl(_combo.Text) > 0 Then
            _panel.BackColor = Color.LightCyan
        Else
            _panel.BackColor = _panel.Parent.BackColor
        End If

        RefreshForm(False, False, False)

    End Sub

    ''' <summary>
    ''' When the box has text, its list shrinks to the single percentage stored in the quote input
    ''' for the fund type whose "cb" name matches, and that entry is selected. If no fund matches,
    ''' "0" is added instead. Under Option Compare Text, the name test ignores case.
    ''' </summary>
    Private Sub cbXSEDD_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbXSEIP.Leave, cbXSGRN.Leave, cbXSETH.Leave, cbXSKN1.Leave, cbXSDIV.Leave, cbXMLEM.Leave, cbXSEIE.Leave, cbXINAE.Leave, cbXTNUS.Leave, cbXSSIT.Leave, cbXFDEE.Leave, cbXSEDE.Leave, cbXSDIT.Leave, cbXSEIT.Leave, cbXSKN3.Leave, cbXSK10.Leave, cbXFTPI.Leave, cbXSEAM.Leave, cbXSEBM.Leave, cbXSECM.Leave, cbXJPRD.Leave, cbXAERA.Leave, cbXSEDB.Leave, cbXSEDD.Leave, cbXSKN8.Leave, cbXSKN7.Leave, cbXSKN5.Leave, cbXUPPB.Leave, cbXSKN4.Leave
        Dim _cb As ComboBox = CType(sender, ComboBox)

        If _cb.Text <> String.Empty Then
            Dim _QuoteInput As FKP_Input = GetQuoteInput()
            _cb.Items.Clear()
            For Each Funds As Fund In _QuoteInput.Funds
                If _cb.Name = "cb" & Funds.type.ToString Then
                    _cb.Items.Add(Funds.percentage)
                    _cb.SelectedIndex = 0

                End If

            Next
            If _cb.Items.Count = 0 Then
                _cb.Items.Add("0")
                _cb.SelectedIndex = 0
            End If
        End If

        EnableCalculation()
    End Sub
    ''' <summary>
    ''' Adds a Fund only for a combo that has items, non-empty text, and a value above zero. For
    ''' example, "25" becomes a 25% fund and "0" is skipped. A missing control or non-numeric text
    ''' is swallowed by the empty Catch. The input's Funds list must already exist.
    ''' </summary>
    Private Sub GetSingleFunds(ByVal quoteInput As FKP_Input)

        Dim CB As ComboBox


        For Each FundValue As Int32 In [Enum].GetValues(GetType(Enums.FundType))

            Try
                CB = CType(grpSingleFunds.Controls.Find("cb" & CType(FundValue, Enums.FundType).ToString, True)(0), ComboBox)
                If CB.Items.Count > 0 Then
                    If CB.Text <> String.Empty Then
                        If CDbl(CB.Text) > 0 Then
                            quoteInput.Funds.Add(New Fund(CType(FundValue, Enums.FundType), CInt(CB.Text)))
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try

        Next
    End Sub

    ''' <summary>
    ''' APM sets the APM share to 100. Single funds are copied from the combos before FundSelection
    ''' is set. If neither radio is checked, the input is left unchanged.
    ''' </summary>
    Private Sub GetFunds(ByRef quoteInput As FKP_Input)
        Select Case True
            Case rbAPM.Checked
                quoteInput.APMFundPercentage = 100
                quoteInput.FundSelection = FundSelection.APM

            Case rbSF.Checked
                GetSingleFunds(quoteInput)
                quoteInput.FundSelection = FundSelection.SingleFunds
        End Select
    End Sub
    Private Sub dtPolicyStartDate_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles dtPolicyStartDate.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Status labels are recalculated after the wipe, so the remaining percent and fund slots
    ''' reflect the cleared combos.
    ''' </summary>
    Private Sub cmdResetSingleFunds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetSingleFunds.Click
        ResetSingleFund()
        SetSingleFundsStatus()
    End Sub
    ''' <summary>
    ''' Rebuilds the rate list from the group index, using numbers formatted by ToString with the
    ''' current culture, so 1.5 may appear as "1,5". Any index other than 0 or 1 leaves the list
    ''' empty.
    ''' </summary>
    Private Sub UpdateFundGrowthCombos()
        cmbFundGrowthRate.Items.Clear()

        Select Case cmbFundGrowthGroup.SelectedIndex
            Case 0
                cmbFundGrowthRate.Items.Add((0).ToString)
                cmbFundGrowthRate.Items.Add((1.5).ToString)
                cmbFundGrowthRate.Items.Add((6).ToString)
                cmbFundGrowthRate.Items.Add((8).ToString)
            Case 1
                cmbFundGrowthRate.Items.Add((1.5).ToString)
                cmbFundGrowthRate.Items.Add((4).ToString)
                cmbFundGrowthRate.Items.Add((6).ToString)
                cmbFundGrowthRate.Items.Add((8).ToString)
        End Select

    End Sub

    ''' <summary>
    ''' Tag is converted to an integer before the label lookup; a Tag that does not convert makes
    ''' Convert.ToInt32 throw.
    ''' </summary>
    Private Sub cmbFundGrowthGroup_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(cmbFundGrowthGroup.Tag)))
    End Sub

    Private Sub cmbFundGrowthRate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MainForm.UpdateStatusMessage(GetLabelForTag(Convert.ToInt32(cmbFundGrowthRate.Tag)))
    End Sub

    ''' <summary>
    ''' Opens the FKP funds info text in the large dialog size.
    ''' </summary>
    Private Sub cmdFENTATIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFENTATIA.Click
        ShowInfo(RichTextFileNames.FKP_Funds, InfoDialogSize.Large)
    End Sub


    ''' <summary>
    ''' Both radios fire on a switch, so the flag blocks the second run. Clearing both combos under
    ''' the flag stops the group handler from reacting, and RefreshForm then rebuilds the display.
    ''' </summary>
    Private Sub NettoBrutto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBrutto.CheckedChanged, optNetto.CheckedChanged
        If _UpdatingUI_ Then Exit Sub
        _UpdatingUI_ = True
        cmbFundGrowthRate.SelectedIndex = -1
        cmbFundGrowthGroup.SelectedIndex = -1
        _UpdatingUI_ = False
        RefreshForm(False, False, True)
    End Sub

    ''' <summary>
    ''' The group index comes from the gross/net radios, not from the combo: gross gives 0 and net
    ''' gives 1. The lists are then rebuilt from that input. If neither radio is checked, nothing
    ''' happens.
    ''' </summary>
    Private Sub SetGrowthGroup(ByVal sender As System.Object)
        Dim quoteinput As FKP_Input = GetQuoteInput()

        If optBrutto.Checked = True Then
            quoteinput.FundGrowthGroup = 0
            SetGrowthRates(quoteinput)
        ElseIf optNetto.Checked = True Then
            quoteinput.FundGrowthGroup = 1
            SetGrowthRates(quoteinput)
        End If

    End Sub
    ''' <summary>
    ''' Skipped during refills done in code. A real user change clears the rate first, so
    ''' SetGrowthRates falls back to the new group's midpoint unless the stored rate text is in the
    ''' new list.
    ''' </summary>
    Private Sub cmbFundGrowthGroup_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFundGrowthGroup.SelectedIndexChanged
        If _UpdatingUI_ Then Exit Sub
        cmbFundGrowthRate.SelectedIndex = -1
        SetGrowthGroup(sender)
    End Sub

    Private Sub lblFundsLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFundsLeft.Click

    End Sub

#End Region

End Class
End Namespace

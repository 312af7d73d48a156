' Drives the fund, loading and growth-rate parts of a quote form. It validates typed amounts,
' loadings and names, switches the visible fund groups among five fund options, and keeps the
' single-fund percentage combos within a 100 percent total and ten funds. Most handlers read a
' fresh GNR_Input through GetQuoteInput, update controls from it and finish with RefreshForm. Each
' single-fund combo follows a cycle: GotFocus fills the range the user may still pick, Leave
' shrinks the list back to the stored value, and SelectedIndexChanged updates the status labels
' and highlighting. Several handlers check SuppressEvents so that programmatic changes post no
' status messages and re-run no rules.
Option Compare Text

Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.TalriLia.Products.GNR
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Products.CBK.FrmCBK

Namespace Products.GNR
Partial Friend Class FrmGNR
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    ''' <summary>
    ''' An empty box is accepted without any rule check. Non-empty text is rejected when the
    ''' additional-options rules fail or when it contains a comma, so "1200,50" is refused even if
    ''' the rules pass. Accepted text is reformatted as a whole-number money amount. RefreshForm
    ''' runs on every path, including after a rejection.
    ''' </summary>
    Private Sub txtMonatsrente_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtMonatsrente.Validating

        Dim ErrString As String = String.Empty
        Dim quoteInput As GNR_Input = GetQuoteInput()
        If Len(txtMonatsrente.Text) = 0 Then
            Application.DoEvents()
        Else
            Dim result = GNR_Rules.IsValid_Zusatzoptionen(quoteInput)
            ' Or is not short-circuiting, so the comma test runs even when the rule result is
            ' already invalid.
            If Not result.IsValid Or InStr(txtMonatsrente.Text, ",", CompareMethod.Text) > 0 Then
                e.Cancel = True
                modSharedFunctionality.ShowResult(result)
                ' The box is cleared after the rejection message. Because e.Cancel keeps focus
                ' here, the user is left in an empty box, which passes on the next validation.
                txtMonatsrente.Text = String.Empty
            Else
                txtMonatsrente.DisplayMoneyMode(DisplayType.AsInteger, True)
            End If

        End If
        RefreshForm(True, False, False)

    End Sub

    ''' <summary>
    ''' Skipped while SuppressEvents is set. Otherwise the occupation-class label is re-read from
    ''' the quote input, because the education choice feeds that class, and then the shared change
    ''' and calculation-enable steps run.
    ''' </summary>
    Private Sub cmbEducation_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbEducation.SelectedIndexChanged

        If Not SuppressEvents Then

            lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()

            ' Code Change of the value selected form the combo box
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the education handler, since desk-work allocation also feeds
    ''' the displayed occupation class.
    ''' </summary>
    Private Sub cmbDeskWorkAllocation_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDeskWorkAllocation.SelectedIndexChanged

        If Not SuppressEvents Then

            lblOccupationClass.Text = GetQuoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()

            ' Code Change of the value selected form the combo box
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    Private Sub txtBU_PercentAdd_ImeModeChanged(sender As Object, e As EventArgs) Handles txtBU_PercentAdd.ImeModeChanged

    End Sub

    ''' <summary>
    ''' Accepts a per-mille addition loading from 1 to 99. Any other value is checked by
    ''' IsValid_Loading, then cleared, reported and kept in focus with Cancel. Only a valid value
    ''' triggers RefreshForm.
    ''' </summary>
    Private Sub txtBU_PerMilleAddition_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBU_PerMilleAddition.Validating
        Dim biPerMilleTextbox = DirectCast(sender, TextBox)
        Dim promille = biPerMilleTextbox.Text

        Dim minimal As Integer = 1
        Dim maximal As Integer = 99

        If Not GNR_Rules.IsValid_Loading(promille, minimal, maximal) Then
            biPerMilleTextbox.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & minimal.ToString & " und " & maximal.ToString & ".")
            e.Cancel = True
        Else
            RefreshForm(False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern for the per-mille duration box, with the narrower range 1 to 10. For
    ''' example, "12" clears the box and shows the range message.
    ''' </summary>
    Private Sub txtPerMilleDurLife_Validating(sender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBU_PerMilleDuration.Validating
        Dim perMilleTextBox = DirectCast(sender, TextBox)
        Dim minimal As Integer = 1
        Dim maximal As Integer = 10
        Dim promille = perMilleTextBox.Text
        If Not GNR_Rules.IsValid_Loading(promille, minimal, maximal) Then
            perMilleTextBox.Text = String.Empty
            ShowError("Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & minimal.ToString & " und " & maximal.ToString & ".")
            eventArgs.Cancel = True
        Else
            RefreshForm(False, False, False)
        End If
    End Sub

    Private Sub txtCalculationBasisAmount_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged

    End Sub

    ''' <summary>
    ''' Each info button opens a rich-text help dialog. Only the text resource differs between the
    ''' buttons, and all three use the small dialog size.
    ''' </summary>
    Private Sub cmdPreClaimIndexationInfo_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreClaimIndexationInfo.Click
        ShowInfo(RTF.RichTextFileNames.PreClaimIndexation, InfoDialogSize.Small)
    End Sub

    Private Sub cmdPostClaimEscalationInfo_Click(sender As System.Object, e As System.EventArgs) Handles cmdPostClaimEscalationInfo.Click
        ShowInfo(RTF.RichTextFileNames.PostClaimEscalation, InfoDialogSize.Small)
    End Sub

    Private Sub cmdWOPBenefitInfo_Click(sender As System.Object, e As System.EventArgs) Handles cmdWOPBenefitInfo.Click
        ShowInfo(RTF.RichTextFileNames.BenefitWOPinfo, InfoDialogSize.Small)
    End Sub
    ''' <summary>
    ''' Rebuilds the list of percentages a fund may take when its combo gains focus. The upper bound
    ''' is what is still unassigned plus this fund's own current share. For example, with 70 percent
    ''' assigned in total and this fund holding 20, the list goes up to 100 - 70 + 20 = 50.
    ''' </summary>
    Private Sub SingleFund_GotFocus(sender As Object, e As EventArgs) Handles cbXSGRN.GotFocus, cbXSKN5.GotFocus, cbXINAE.GotFocus, cbXFTPI.GotFocus, cbXSEIP.GotFocus, cbXSEDE.GotFocus, cbXMLEM.GotFocus, cbXSEIT.GotFocus, cbXSEDB.GotFocus, _
                                                                                                   cbXUPPB.GotFocus, cbXTNUS.GotFocus, cbXSEDD.GotFocus, cbXSDIV.GotFocus, cbXFDEE.GotFocus, cbXSSIT.GotFocus, cbXAERA.GotFocus, cbXSKN4.GotFocus, cbXSETH.GotFocus, cbXJPRD.GotFocus, cbXSEIE.GotFocus, _
                                                                                                   cbXSEAM.GotFocus, cbXSDIT.GotFocus, cbXSECM.GotFocus, cbXSEBM.GotFocus


        Dim quoteInput As GNR_Input = GetQuoteInput()
        Dim cb = DirectCast(sender, ComboBox)

        If Not SuppressEvents Then
            MainForm.UpdateStatusMessage(GetLabelForTag(cb.Tag))
        End If

        ' A fund that already holds a share is not counted against the ten-fund limit, so the user
        ' can still change it.
        Dim totalFunds As Integer = quoteInput.totalNumberOfAssignedFunds
        Dim currentFundValue As Integer = cb.Text.ToInt16
        If cb.Text.ToInt16 > 0 Then
            totalFunds = totalFunds - 1
        End If

        ' A count of 10 here means ten other funds already hold shares. This fund is then limited
        ' to 0.
        If totalFunds = 10 Then

            cb.FillFunds(0, True)
        Else

            cb.FillFunds(100 - quoteInput.TotalPrecentOfAssignedFunds + cb.Text.ToInt16, True)
        End If

        ' The index mapping expects 0 at index 0 and 5 at index 1, counting up by one. So a share
        ' of 20 maps to index 16, 100 maps to the last entry, and 0 maps to index 0.
        If currentFundValue <> 0 And Not currentFundValue = 100 Then
            cb.SelectedIndex = currentFundValue - 4
        ElseIf currentFundValue = 100 Then
            cb.SelectedIndex = cb.Items.Count - 1
        Else
            cb.SelectedIndex = currentFundValue
        End If
    End Sub

    ''' <summary>
    ''' Status labels are refreshed first, so the remaining percentage and remaining fund slots
    ''' reflect the new choice before the form refresh.
    ''' </summary>
    Private Sub SingleFund_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbXSGRN.SelectedIndexChanged, cbXSKN5.SelectedIndexChanged, cbXINAE.SelectedIndexChanged, cbXFTPI.SelectedIndexChanged, cbXSEIP.SelectedIndexChanged, cbXSEDE.SelectedIndexChanged, cbXMLEM.SelectedIndexChanged, cbXSEIT.SelectedIndexChanged, cbXSEDB.SelectedIndexChanged, _
                                                                                                        cbXUPPB.SelectedIndexChanged, cbXTNUS.SelectedIndexChanged, cbXSEDD.SelectedIndexChanged, cbXSDIV.SelectedIndexChanged, cbXFDEE.SelectedIndexChanged, cbXSSIT.SelectedIndexChanged, cbXAERA.SelectedIndexChanged, cbXSKN4.SelectedIndexChanged, cbXSETH.SelectedIndexChanged, cbXJPRD.SelectedIndexChanged, cbXSEIE.SelectedIndexChanged, _
                                                                                                        cbXSEAM.SelectedIndexChanged, cbXSDIT.SelectedIndexChanged, cbXSECM.SelectedIndexChanged, cbXSEBM.SelectedIndexChanged

        ' refresh the Single funds status

        SetSingleFundsStatus()

        Dim cb = DirectCast(sender, ComboBox)
        ' The panel name is the combo name with its two-letter prefix replaced by "pl". For
        ' example, cbXSGRN finds plXSGRN. Find(...)(0) needs that panel to exist inside
        ' grpSingleFunds.
        Dim pl As Panel = DirectCast(grpSingleFunds.Controls.Find("pl" & modExtensionMethods.Right(cb.Name, cb.Name.Length - 2), True)(0), Panel)

        ' The combo text is compared numerically through implicit conversion. A positive share
        ' highlights the fund's panel, and zero restores the parent's background.
        If cb.Text > 0 Then
            pl.BackColor = Color.LightCyan
        Else
            pl.BackColor = pl.Parent.BackColor
        End If
        RefreshForm(False, False, False)
    End Sub

    ''' <summary>
    ''' Posts the payment-mode field's help label to the main form's status bar, unless events are
    ''' suppressed.
    ''' </summary>
    Private Sub cbSPpaymentMode_GotFocus(sender As System.Object, e As System.EventArgs) Handles cbSPpaymentMode.GotFocus
        If Not SuppressEvents Then
            Dim cb As ComboBox = DirectCast(sender, ComboBox)
            MainForm.UpdateStatusMessage(GetLabelForTag(cb.Tag))
        End If
    End Sub

    Private Sub DisplayFunds()

        ' The first checked option wins. FENTATIA alone and APM alone take 100 percent, so no split
        ' controls are shown for them.
        Select Case True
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
            ' Shows only the single-fund group with its status labels. The FENTATIA share panel
            ' stays hidden because no FENTATIA share applies here.
            Case rbSF.Checked
                grpAPM.Visible = False
                plSF_FENTATIA.Visible = False
                grpSingleFunds.Visible = True
                grpSingleFundstatus.Visible = True
            ' Shows the APM group only, so FENTATIA combined with APM is split through the paired
            ' combos rather than the single-fund list.
            Case rbUWPwithAPM.Checked
                grpSingleFunds.Visible = False
                grpSingleFundstatus.Visible = False
                plSF_FENTATIA.Visible = False
                grpAPM.Visible = True
            ' Shows the single funds together with the FENTATIA share panel, so the FENTATIA share
            ' sits beside the single-fund shares in the same 100 percent.
            Case rbUWPwithSF.Checked
                grpSingleFunds.Visible = True
                grpSingleFundstatus.Visible = True
                plSF_FENTATIA.Visible = True
                grpAPM.Visible = False
        End Select
    End Sub


    ''' <summary>
    ''' Writes the split for the chosen option into quoteInput. Only the options that include FENTATIA
    ''' set FENTATIACheck.
    ''' </summary>
    Private Sub GetFunds(ByRef quoteInput As GNR_Input)

        ' As in DisplayFunds, the first checked radio button decides which split is written. With
        ' none checked, quoteInput is left unchanged.
        Select Case True
            Case rbFENTATIA.Checked
                quoteInput.FENTATIACheck = True
                quoteInput.FENTATIAFundPercentage = 100
                quoteInput.FundSelection = FundSelection.FENTATIA

            Case rbAPM.Checked
                quoteInput.APMFundPercentage = 100
                quoteInput.FundSelection = FundSelection.APM

            Case rbSF.Checked
                ' The single-fund shares are filled in by GetSingleFunds. No FENTATIA field is
                ' written in this branch.
                GetSingleFunds(quoteInput)
                quoteInput.FundSelection = FundSelection.SF

            Case rbUWPwithAPM.Checked
                quoteInput.FENTATIACheck = True
                ' Both shares are taken from the text of the paired combos through implicit
                ' conversion. Their handlers keep them complementary.
                quoteInput.FENTATIAFundPercentage = cbFentatiaApm.Text
                quoteInput.APMFundPercentage = cbApm.Text
                quoteInput.FundSelection = FundSelection.FENTATIA_APM

            Case rbUWPwithSF.Checked
                quoteInput.FENTATIACheck = True
                ' The FENTATIA share is written before the single funds are gathered into the same
                ' input.
                quoteInput.FENTATIAFundPercentage = cb_SF_FENTATIA.Text.ToInt16
                GetSingleFunds(quoteInput)
                quoteInput.FundSelection = FundSelection.FENTATIA_SF
        End Select
    End Sub

    ''' <summary>
    ''' Shows what remains open for allocation. For example, 75 percent over 3 funds displays 25
    ''' percent and 7 funds still selectable. The percentage label turns green only at exactly 100.
    ''' </summary>
    Private Sub SetSingleFundsStatus()

        Dim quoteInput As GNR_Input = GetQuoteInput()

        lblFundPercentleft.Text = "Zu vergebener Prozentwert: " & (100 - quoteInput.TotalPrecentOfAssignedFunds).ToString
        lblFundsLeft.Text = "Maximal wählbare Fonds: " & (10 - quoteInput.totalNumberOfAssignedFunds).ToString
        If quoteInput.TotalPrecentOfAssignedFunds = 100 Then
            lblFundPercentleft.ForeColor = Color.Green
        Else

            lblFundPercentleft.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Clears every single-fund combo and panel highlight, then recomputes the status labels from
    ''' the now-reset input.
    ''' </summary>
    Private Sub cmdResetSingleFunds_Click(sender As Object, e As EventArgs) Handles cmdResetSingleFunds.Click
        ResetSingleFund()
        SetSingleFundsStatus()
    End Sub
    Private Sub ResetSingleFund()

        ' Each FundType enum name, prefixed with "cb" or "pl", gives the matching combo and panel.
        ' The empty Catch skips any enum value whose control Find does not return. A cleared combo
        ' stays empty until its next GotFocus repopulates it.
        Dim enumarationValues = [Enum].GetValues(GetType(Enums.FundType))
        Dim cb As ComboBox
        Dim pl As Panel

        'Loop Through the enumaration value and build cb name
        For Each item As Integer In enumarationValues
            'Find cb control name
            Try
                cb = DirectCast(grpSingleFunds.Controls.Find("cb" & CType(item, Enums.FundType).ToString, True)(0), ComboBox)
                pl = DirectCast(grpSingleFunds.Controls.Find("pl" & CType(item, Enums.FundType).ToString, True)(0), Panel)
                cb.Items.Clear()
                pl.BackColor = pl.Parent.BackColor
            Catch
            End Try
        Next
        ' Under FENTATIA with single funds the FENTATIA share starts at 5, the first entry the list offers
        ' in that mode. Otherwise it starts at 0.
        If rbUWPwithSF.Checked Then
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
        Dim quoteInput As GNR_Input = GetQuoteInput()

        ' Nothing happens while no fund selection is set. Only the FENTATIA-with-single-funds case
        ' is checked.
        If quoteInput.FundSelection.HasValue Then
            Select Case quoteInput.FundSelection.Value
                Case FundSelection.FENTATIA_SF

                    ' Switching into FENTATIA with single funds can leave more than 100 percent
                    ' assigned. In that case every single-fund allocation is cleared.
                    If quoteInput.TotalPrecentOfAssignedFunds > 100 Then
                        ResetSingleFund()
                    End If

            End Select
        End If
    End Sub
    ''' <summary>
    ''' The order matters. Visibility is set first, then the quote input is checked for
    ''' over-allocation, then growth rates are rebuilt for the new FundSelection, then the labels
    ''' and the form are refreshed. Switching radio buttons raises CheckedChanged on both the
    ''' unchecked and the checked button, so this sequence runs twice per switch.
    ''' </summary>
    Private Sub FundSelection_CheckedChanged(sender As Object, e As EventArgs) Handles rbFENTATIA.CheckedChanged, rbAPM.CheckedChanged, rbSF.CheckedChanged, rbUWPwithAPM.CheckedChanged, rbUWPwithSF.CheckedChanged
        DisplayFunds()
        refreshFunds()

        SetGrowthRates()
        SetSingleFundsStatus()
        RefreshForm(False, False, False)
    End Sub

    Private Sub cbFentatiaApm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFentatiaApm.SelectedIndexChanged
        ' Keeps the FENTATIA and APM shares summing to 100, e.g. FENTATIA 30 gives APM 70. Each handler sets
        ' the other combo's text.
        cbApm.Text = 100 - cbFentatiaApm.Text
        SetGrowthRates()
    End Sub

    ''' <summary>
    ''' Mirrors the FENTATIA handler: APM 70 yields FENTATIA 30. The subtraction relies on implicit
    ''' conversion of the combo text to a number.
    ''' </summary>
    Private Sub cbApm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbApm.SelectedIndexChanged
        cbFentatiaApm.Text = 100 - cbApm.Text
        SetGrowthRates()
    End Sub
    ''' <summary>
    ''' Uses the given input, or reads the current one when none is passed. The rate list depends on
    ''' gross or net, then on the CRK category or the calculation basis. A previously chosen rate is
    ''' kept when it is still offered, and otherwise the list's highest rate becomes the default.
    ''' </summary>
    Private Sub SetGrowthRates(Optional quoteinput As GNR_Input = Nothing)
        If IsNothing(quoteinput) Then quoteinput = GetQuoteInput()
        cmbAnnuityType.SelectedIndex = quoteinput.AnnuityType
        ' Applies only when no rate list is built. Under gross with a category none of the cases
        ' match, the list stays empty and this 5% remains the default.
        Dim defaultGrowthRate As String = 5 & "%"
        If quoteinput.FundSelection.HasValue Then
            cmbFundGrowthGroup.Visible = True
            cmbFundGrowthRate.Visible = True
            cmbFundGrowthRate.Enabled = True

            With cmbFundGrowthRate.Items
                .Clear()

                If quoteinput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.Brutto Then
                    Select Case quoteinput.CRKCategory
                        Case CRKCategory.CAT_CR
                            ' Number-to-string concatenation uses the current culture, so 0.5 may
                            ' render with a comma under a German culture. The stored
                            ' FundGrowthRateText must match that exact form to be restored below.
                            .Add(0.5 & "%")
                            .Add(1 & "%")
                            .Add(1.5 & "%")
                            .Add(2 & "%")

                            cmbFundGrowthGroup.Text = 0.5 & "; " & 1 & "; " & 1.5 & "; " & 2 & "%"
                            defaultGrowthRate = 2 & "%"
                        Case CRKCategory.CAT_CK
                            .Add(1 & "%")
                            .Add(2 & "%")
                            .Add(3 & "%")
                            .Add(4 & "%")

                            cmbFundGrowthGroup.Text = 1 & "; " & 2 & "; " & 3 & "; " & 4 & "%"
                            defaultGrowthRate = 4 & "%"
                        Case CRKCategory.CAT_KIG
                            .Add(0 & "%")
                            .Add(2 & "%")
                            .Add(4 & "%")
                            .Add(5 & "%")

                            cmbFundGrowthGroup.Text = 0 & "; " & 2 & "; " & 4 & "; " & 5 & "%"
                            defaultGrowthRate = 5 & "%"
                        Case CRKCategory.CAT_KUS
                            .Add(0 & "%")
                            .Add(2 & "%")
                            .Add(5 & "%")
                            .Add(6 & "%")

                            cmbFundGrowthGroup.Text = 0 & "; " & 2 & "; " & 5 & "; " & 6 & "%"
                            defaultGrowthRate = 6 & "%"
                        Case CRKCategory.CAT_KUS_KIG
                            .Add(-1 & "%")
                            .Add(2 & "%")
                            .Add(5 & "%")
                            .Add(7 & "%")

                            cmbFundGrowthGroup.Text = -1 & "; " & 2 & "; " & 5 & "; " & 7 & "%"
                            defaultGrowthRate = 7 & "%"
                    End Select

                Else
                    .Add(1 & "%")
                    .Add(4 & "%")
                    .Add(6 & "%")
                    cmbFundGrowthGroup.Text = 1 & "; " & 4 & "; " & 6 & "%"
                    ' Only the two ZV_PA calculation bases add 8% to the net list. For every other
                    ' basis the net list stops at 6%.
                    If quoteinput.CalculationBasis = CalculationBasis.ZV_PA_Brutto Or quoteinput.CalculationBasis = CalculationBasis.ZV_PA_Netto Then
                        .Add(8 & "%")
                        cmbFundGrowthGroup.Text = 1 & "; " & 4 & "; " & 6 & "; " & 8 & "%"
                    End If

                    defaultGrowthRate = 6 & "%"

                End If
                ' Items.Contains compares the stored text with the list entries. For example, a
                ' stored 4% under CAT_CK is kept, but after a switch to CAT_CR it is not offered
                ' and falls back to 2%.
                If .Contains(quoteinput.FundGrowthRateText) Then
                    cmbFundGrowthRate.Text = quoteinput.FundGrowthRateText
                Else
                    cmbFundGrowthRate.Text = defaultGrowthRate
                End If
            End With
        Else
            cmbFundGrowthGroup.Visible = False
            cmbFundGrowthRate.Visible = False
        End If

        ' Setting Checked can raise OptGrowthrate_CheckedChanged. That handler clears the rate
        ' and, unless SuppressEvents is set, re-enters this method.
        If quoteinput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.Brutto Then
            optBrutto.Checked = True
        Else
            optNetto.Checked = True
        End If

        ' When the calculation basis combo is at index 2 and net is chosen, the rate is forced to
        ' 1% and locked. This overrides any rate restored above.
        If cmbCalculationBasis.SelectedIndex = 2 And optNetto.Checked Then
            cmbFundGrowthRate.Text = "1%"
            cmbFundGrowthRate.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A new FENTATIA share changes the remaining percentage, so growth rates, status labels and
    ''' the form are refreshed in that order.
    ''' </summary>
    Private Sub cb_SF_FENTATIA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_SF_FENTATIA.SelectedIndexChanged
        SetGrowthRates()
        SetSingleFundsStatus()
        RefreshForm(True, True, False)
    End Sub

    Private Sub cb_SF_FENTATIA_GotFocus(sender As Object, e As EventArgs) Handles cb_SF_FENTATIA.GotFocus
        Dim quoteInput As GNR_Input = GetQuoteInput()
        If Not SuppressEvents Then
            MainForm.UpdateStatusMessage(GetLabelForTag(cb_SF_FENTATIA.Tag))
        End If
        Dim fentatiaValue As Integer = cb_SF_FENTATIA.Text.ToInt16
        If quoteInput.totalNumberOfAssignedFunds > 1 Then
            ' Example: 60 assigned in total including a FENTATIA share of 20, with one fund, gives an
            ' upper bound of 95 - 60 + 20 = 55. With more than one assigned fund the bound is 5
            ' higher.
            cb_SF_FENTATIA.FillFunds(95 - quoteInput.TotalPrecentOfAssignedFunds + fentatiaValue + 5, False)
        Else
            cb_SF_FENTATIA.FillFunds(95 - quoteInput.TotalPrecentOfAssignedFunds + fentatiaValue, False)
        End If

        ' Assumes the list starts at 5 and counts up by one, so a FENTATIA share of 5 is index 0.
        If fentatiaValue >= 5 Then
            cb_SF_FENTATIA.SelectedIndex = fentatiaValue - 5
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the form on every keystroke in either name box.
    ''' </summary>
    Private Sub Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVorname.TextChanged, txtNachname.TextChanged

        RefreshForm(False, False, False)

    End Sub

    Private Sub cmdFENTATIA_Click(sender As Object, e As EventArgs) Handles cmdFENTATIA.Click
        ShowInfo(RTF.RichTextFileNames.GNR_Funds, InfoDialogSize.Large)
    End Sub

    ''' <summary>
    ''' Posts the name field's help label to the status bar, unless events are suppressed.
    ''' </summary>
    Private Sub NameField_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNachname.GotFocus, txtVorname.GotFocus
        If Not SuppressEvents Then
            Dim txt As TextBox = CType(sender, TextBox)
            MainForm.UpdateStatusMessage(GetLabelForTag(txt.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Shows the first-name rule result but never sets e.Cancel, so focus can leave with an invalid
    ''' name.
    ''' </summary>
    Private Sub txtVorname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtVorname.Validating
        If Not SuppressEvents Then

            Dim quoteInput As GNR_Input = GetQuoteInput()
            Dim result = GNR_Rules.IsValid_LifeAssuredFirstName(quoteInput)
            modSharedFunctionality.ShowResult(result)
            RefreshForm(False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Handles the surname like the first name: the rule result is shown and focus is never held.
    ''' </summary>
    Private Sub txtNachname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNachname.Validating

        If Not SuppressEvents Then

            Dim quoteInput As GNR_Input = GetQuoteInput()
            Dim result = GNR_Rules.IsValid_LifeAssuredSurname(quoteInput)
            modSharedFunctionality.ShowResult(result)
            RefreshForm(False, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Shrinks a fund combo back to the single percentage stored for its fund type after editing.
    ''' The name match "cb" plus the fund type is case-insensitive under Option Compare Text. A fund
    ''' with no stored entry shows "0". A combo with empty text, such as one just reset, is left as
    ''' it is.
    ''' </summary>
    Private Sub cbXSEDD_Leave(sender As Object, e As EventArgs) Handles cbXSGRN.Leave, cbXSKN5.Leave, cbXINAE.Leave, cbXFTPI.Leave, cbXSEIP.Leave, cbXSEDE.Leave, cbXMLEM.Leave, cbXSEIT.Leave, cbXSEDB.Leave, _
                                                                            cbXUPPB.Leave, cbXTNUS.Leave, cbXSEDD.Leave, cbXSDIV.Leave, cbXFDEE.Leave, cbXSSIT.Leave, cbXAERA.Leave, cbXSKN4.Leave, cbXSETH.Leave, cbXJPRD.Leave, cbXSEIE.Leave, _
                                                                            cbXSEAM.Leave, cbXSDIT.Leave, cbXSECM.Leave, cbXSEBM.Leave

        Dim cb = DirectCast(sender, ComboBox)

        If cb.Text <> String.Empty Then
            Dim quoteInput As GNR_Input = GetQuoteInput()

            cb.Items.Clear()
            For Each f In quoteInput.Funds
                If cb.Name = "cb" & f.type.ToString Then
                    cb.Items.Add(f.percentage)
                    ' Setting SelectedIndex on the rebuilt list can raise
                    ' SingleFund_SelectedIndexChanged, which refreshes the status labels, the
                    ' highlighting and the form.
                    cb.SelectedIndex = 0
                End If
            Next

            If cb.Items.Count = 0 Then
                cb.Items.Add("0")
                cb.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shrinks the list to the stored FENTATIA share. The range is rebuilt on the next GotFocus.
    ''' </summary>
    Private Sub cb_SF_FENTATIA_Leave(sender As Object, e As EventArgs) Handles cb_SF_FENTATIA.Leave
        Dim cb = DirectCast(sender, ComboBox)

        If cb.Text <> String.Empty Then
            Dim quoteInput As GNR_Input = GetQuoteInput()

            cb.Items.Clear()

            ' Restores the FENTATIA share as last stored in the quote input, not as typed, because
            ' GetFunds writes the stored value.
            cb.Items.Add(quoteInput.FENTATIAFundPercentage)

            cb.SelectedIndex = 0
        End If
    End Sub
    Private Sub cbSPpaymentMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbSPpaymentMode.SelectedIndexChanged
    End Sub

    Private Sub _SSTab1_TabPage0_Click(sender As Object, e As EventArgs) Handles _SSTab1_TabPage0.Click

    End Sub
    ''' <summary>
    ''' The rate selection is cleared even while events are suppressed, but the list is rebuilt only
    ''' when they are not. Every gross/net change then refreshes the benefit options and resets the
    ''' two benefit combos to their first entry.
    ''' </summary>
    Private Sub OptGrowthrate_CheckedChanged(sender As Object, e As EventArgs) Handles optBrutto.CheckedChanged, optNetto.CheckedChanged
        cmbFundGrowthRate.SelectedIndex = -1

        If Not SuppressEvents Then
            SetGrowthRates()
        End If
        BenefitOptionsRefreshControls()
        cmbBU.SelectedIndex = 0
        cmbWaiverOfPremium.SelectedIndex = 0


    End Sub


    Private Sub lblrente_Click(sender As Object, e As EventArgs) Handles lblrente.Click

    End Sub

End Class
End Namespace

' Fills the fund growth combo boxes on the GNP quote form: one lists sets of rates and the other
' lists the single rates of the active set. SetGrowthRates rebuilds both from the quote input's
' FundGrowthGroup, calculation basis and policy term, then picks a default rate. It keeps the rate
' already chosen when the new list still offers it. While it writes the combos it raises
' _UI_Is_Updating, so the group combo's change handler ignores those writes. Toggling brutto/netto
' clears the rate and refreshes the form, and picking a group re-runs SetGrowthRates.
Option Compare Text
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.TypeSafeEnums
Imports System.Reflection.Assembly
Imports SyraNor.Quotes.QuariNia.Products.GNP

Imports SyraNor.Quotes.QuariNia.Question.Common
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Question.GIP
Imports SyraNor.Quotes.QuariNia.Document
Imports SyraNor.Quotes.QuariNia.Extensions

Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm


    Private Sub SetGrowthRates(ByVal quoteinput As GNP_Input)
        ' SetGrowthGroup always passes Nothing, so the input is then read back from the form's
        ' current state.
        If IsNothing(quoteinput) Then quoteinput = GetQuoteInput()
        ' Starts as the stored rate text and is overwritten only by a matching group case, so for
        ' a group outside 0–5 the stored text stays the fallback.
        Dim FundGrowthRate As String = quoteinput.FundGrowthRateText
        ' Clearing items and setting Text below can raise SelectedIndexChanged; the flag makes the
        ' handler return early instead of re-entering this method.
        _UI_Is_Updating = True

        If quoteinput.FundSelection.HasValue Then
            cmbFundGrowthGroup.Visible = True
            cmbFundGrowthRate.Visible = True
            cmbFundGrowthRate.Enabled = True

            With cmbFundGrowthGroup.Items
                .Clear()
                Select Case quoteinput.FundGrowthGroup
                    Case 4
                        ' With basis index 0 or 2 the single set has four rates; otherwise it
                        ' drops 8%. Either way this branch adds just one entry.
                        If (cmbCalculationBasis.SelectedIndex = 0 Or cmbCalculationBasis.SelectedIndex = 2) Then
                            'Variable POc1,POc2,POc3,POc4,POc7,POc9
                            .Add(1 & "; " & 4 & "; " & 6 & "; " & 8 & "%")
                        Else
                            ' Numbers joined with & are formatted with the current culture, so
                            ' 2.54 or 0.5 elsewhere show the culture's decimal separator.
                            .Add(1 & "; " & 4 & "; " & 6 & "%")
                        End If

                    Case Else
                        'Specified Dividend /Balanced Stock
                        .Add(2.54 & "; " & 3 & "; " & 6 & "; " & 9 & "%")
                        'Participating Whole Life
                        'Variable POc7, POc9
                        If quoteinput.PolicyTerm <= 12 Then
                            .Add(1 & "; " & 2 & "; " & 3 & "; " & 4 & "%")
                        Else
                            .Add(0.5 & "; " & 1 & "; " & 1.5 & "; " & 2 & "%")
                        End If
                        'Signature
                        'Variable POla2, POla4
                        .Add(0 & "; " & 2 & "; " & 4 & "; " & 5 & "%")
                        'Principal
                        'Variable POpa3, POpa5
                        .Add(0 & "; " & 2 & "; " & 5 & "; " & 6 & "%")
                End Select
            End With
            With cmbFundGrowthRate.Items
                .Clear()
                'Quick fix made after going live; the specification is still to change.
                Select Case quoteinput.FundGrowthGroup
                    ' Groups 0, 1, 2, 3 and 5 each list four rates, show the matching set text and
                    ' choose a middle rate as default.
                    Case 0
                        .Add(2.54 & "%")
                        .Add(3 & "%")
                        .Add(6 & "%")
                        .Add(9 & "%")
                        cmbFundGrowthGroup.Text = 2.54 & "; " & 3 & "; " & 6 & "; " & 9 & "%"
                        FundGrowthRate = 6 & "%"
                        ' For group 0 the default is 6%, except on the Specified basis, where it
                        ' is 2.54%.
                        If quoteinput.CalculationBasis = CalculationBasis.Specified Then
                            FundGrowthRate = 2.54 & "%"
                        End If
                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                    Case 1
                        .Add(1 & "%")
                        .Add(2 & "%")
                        .Add(3 & "%")
                        .Add(4 & "%")
                        cmbFundGrowthGroup.Text = 1 & "; " & 2 & "; " & 3 & "; " & 4 & "%"
                        FundGrowthRate = 3 & "%"

                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                    Case 2
                        .Add(0 & "%")
                        .Add(2 & "%")
                        .Add(4 & "%")
                        .Add(5 & "%")
                        cmbFundGrowthGroup.Text = 0 & "; " & 2 & "; " & 4 & "; " & 5 & "%"
                        FundGrowthRate = 4 & "%"

                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                    Case 3
                        .Add(0 & "%")
                        .Add(2 & "%")
                        .Add(5 & "%")
                        .Add(6 & "%")
                        cmbFundGrowthGroup.Text = 0 & "; " & 2 & "; " & 5 & "; " & 6 & "%"
                        FundGrowthRate = 5 & "%"

                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                    Case 5
                        .Add(0.5 & "%")
                        .Add(1 & "%")
                        .Add(1.5 & "%")
                        .Add(2 & "%")
                        cmbFundGrowthGroup.Text = 0.5 & "; " & 1 & "; " & 1.5 & "; " & 2 & "%"
                        FundGrowthRate = 1.5 & "%"

                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                    Case 4
                        ' Specified and Balanced offer 8% as a fourth rate; any other basis stops
                        ' at 6%.
                        Select Case quoteinput.CalculationBasis
                            Case CalculationBasis.Specified, CalculationBasis.Balanced
                                .Add(1 & "%")
                                .Add(4 & "%")
                                .Add(6 & "%")
                                .Add(8 & "%")
                            Case Else
                                .Add(1 & "%")
                                .Add(4 & "%")
                                .Add(6 & "%")
                        End Select

                        If (cmbCalculationBasis.SelectedIndex = 0 Or cmbCalculationBasis.SelectedIndex = 2) Then
                            cmbFundGrowthGroup.Text = 1 & "; " & 4 & "; " & 6 & "; " & 8 & "%"
                        Else
                            cmbFundGrowthGroup.Text = 1 & "; " & 4 & "; " & 6 & "%"     'Variable POc3, POla3, POla5, POla6, POg1,POg2, POpa4, POc5, POc8, POc10
                        End If

                        FundGrowthRate = 6 & "%"

                        cmbFundGrowthGroup.DropDownStyle = ComboBoxStyle.DropDownList
                End Select

                ' Keeps the user's rate only if the new list contains it; for example 9% from
                ' group 0 is not offered in group 1, so that switch falls back to 3%.
                If .Contains(quoteinput.FundGrowthRateText) Then
                    cmbFundGrowthRate.Text = quoteinput.FundGrowthRateText
                Else
                    cmbFundGrowthRate.Text = FundGrowthRate
                End If
            End With

            ' Case Else fills four sets and leaves the combo enabled. Group 4 fills one set, so
            ' the combo is disabled.
            cmbFundGrowthGroup.Enabled = (cmbFundGrowthGroup.Items.Count > 1)
        Else
            cmbFundGrowthGroup.Visible = False
            cmbFundGrowthRate.Visible = False
        End If

        ' Runs after the default and kept rate are set, so netto with basis index 2 always ends at
        ' a locked 1%, even when the combos are hidden.
        If (cmbCalculationBasis.SelectedIndex = 2 And optNetto.Checked = True) Then
            cmbFundGrowthRate.Text = "1%"
            cmbFundGrowthRate.Enabled = False
        End If

        ' Cleared only on normal exit; an exception above would leave later group changes ignored.
        _UI_Is_Updating = False
    End Sub

    Private Sub SetGrowthGroup(ByVal sender As Object)
        Dim FundInput As GNP_Input
        FundInput = GetQuoteInput()
        If optBrutto.Checked = True Then
            SetGrowthRates(Nothing)
        ElseIf optNetto.Checked = True Then
            SetGrowthRates(Nothing)
        End If
    End Sub

    Private Sub NettoBrutto_CheckedChanged(sender As Object, e As EventArgs) Handles optBrutto.CheckedChanged, optNetto.CheckedChanged
        ' Clearing the rate first means the refreshed form cannot carry over a rate from the other
        ' mode.
        cmbFundGrowthRate.SelectedIndex = -1
        ' sender is late-bound here, and Option Compare Text makes this name check
        ' case-insensitive. Because CheckedChanged fires on both radio buttons when one is
        ' toggled, this handler can run twice per switch.
        If sender.Name = "optBrutto" Then
            ' Switching to brutto resets the three rider combos to their first entry and empties
            ' the life cover benefit.
            cmbBU.SelectedIndex = 0
            cmbWaiverOfPremium.SelectedIndex = 0
            cmbCI.SelectedIndex = 0
            txtLifeCoverBenefit.Text = ""
        End If
        RefreshForm(False, False, True)
    End Sub

    Private Sub cmbFundGrowthGroup_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbFundGrowthGroup.SelectedIndexChanged
        ' Ignores index changes caused by SetGrowthRates itself.
        If _UI_Is_Updating Then Exit Sub
        SetGrowthGroup(sender)
    End Sub

End Class
End Namespace

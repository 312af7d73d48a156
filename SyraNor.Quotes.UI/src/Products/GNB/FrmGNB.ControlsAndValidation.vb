' Keeps the GNB quote form's controls in line with the current quote input and the product rules,
' and runs the field checks that show a rule result and report whether it passed. The load handler
' fills and configures the controls while SuppressEvents is set, then clears the flag and forces a
' RefreshForm. Date-of-birth and start-date edits clear the calculation output. A validated
' date-of-birth change then recomputes the age, resets dependent controls, rebuilds the age/term
' and guaranteed-period combos and refreshes the form, in that order. ResetControls and
' RefreshGrowthGroups set the SuppressEvents and _UIUpdating_ flags so that their own changes to
' option buttons and combos do not re-enter the change handlers.
Imports DomainGNB = SyraNor.Quotes.QuariNia.Products.GNB
Imports RulesGNB = SyraNor.Quotes.TalriLia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.GNB
Partial Friend Class FrmGNB
    Inherits BaseClasses.QuoteForm

#Region "Constants"

#End Region

#Region " Variables "

#End Region

#Region " Constructors "
#End Region

#Region " Properties "

#End Region

#Region " Methods "

    ''' <summary>
    ''' Hides the premium type frame and the single premium field, then moves every listed control
    ''' below them up by 37 units so no gap is left. Each call moves them again, so it is meant to
    ''' run once per form.
    ''' </summary>
    Private Sub HidePremiumType()

        Const shiftHeight As Integer = 37

        ' Premium type
        ' We hide this whole frame - otherwise back/red styling gets too complicated
        Frame1.Visible = False
        txtSinglePremium.Visible = False
        lblSinglePremium.Visible = False
        'PolicyTerm
        cmbRetirementAgeOrTerm.Top = cmbRetirementAgeOrTerm.Top - shiftHeight
        ' CalcBasis
        lblCalculationBasis.Top = lblCalculationBasis.Top - shiftHeight
        'DurationCode
        lblDurationCode.Top = lblDurationCode.Top - shiftHeight
        lblCalculationBasisAmount.Top = lblCalculationBasisAmount.Top - shiftHeight
        cmbCalculationBasis.Top = cmbCalculationBasis.Top - shiftHeight
        lblIndexationRate.Top = lblIndexationRate.Top - shiftHeight
        cmbIndexationRate.Top = cmbIndexationRate.Top - shiftHeight
        lblSinglePremium.Top = lblSinglePremium.Top - shiftHeight
        cmbPremiumFrequency.Top = cmbPremiumFrequency.Top - shiftHeight
        lblPremiumFrequency.Top = lblPremiumFrequency.Top - shiftHeight
        txtCalculationBasisAmount.Top = txtCalculationBasisAmount.Top - shiftHeight
        txtSinglePremium.Top = txtSinglePremium.Top - shiftHeight
        cmbDurationCode.Top = cmbDurationCode.Top - shiftHeight
        ' The frame shrinks by 36 units, one less than the controls move, so it keeps one unit of
        ' extra height at the bottom.
        fmeProductDetails.Height = fmeProductDetails.Height - (shiftHeight - 1)
        fmeWaiverOfPremium.Top = fmeWaiverOfPremium.Top - shiftHeight
        lblRetirementAgeOrTermYears.Top = lblRetirementAgeOrTermYears.Top - shiftHeight
        cmdInfo.Top = cmdInfo.Top - shiftHeight
        lblGuaranteedPeriodYears.Top = lblGuaranteedPeriodYears.Top - shiftHeight
        lblGuaranteedPeriod.Top = lblGuaranteedPeriod.Top - shiftHeight
        cmbGuaranteedPeriod.Top = cmbGuaranteedPeriod.Top - shiftHeight

    End Sub

    ''' <summary>
    ''' Resets any controls that need to be changed before clearing previous results.
    '''
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetControls()

        ' The previous flag value is saved and put back at the end, so a caller that already
        ' suppressed events keeps them suppressed after this returns.
        Dim restoreSupressEvents As Boolean = SuppressEvents
        SuppressEvents = True

        Dim quoteInput = GetQuoteInput()

        ' Premium type correction only runs when the option buttons are shown; otherwise the
        ' current premium type is left as it is.
        If optRegularPremium.Visible Then
            Dim singlePremAvailable = RulesGNB.GNB_Rules.IsSinglePremiumAvailable(quoteInput)
            Dim regularPremAvailable = RulesGNB.GNB_Rules.IsRegularPremiumAvailable(quoteInput)

            ' If the chosen premium type is not allowed by the rules, another option is checked.
            ' For example, with "both" selected and single premium unavailable, regular premium is
            ' checked. With regular unavailable, single premium is checked.
            Select Case quoteInput.PremiumType
                Case DomainGNB.PremiumType.SinglePremium
                    If Not singlePremAvailable Then optRegularPremium.Checked = True
                Case DomainGNB.PremiumType.RegularPremium
                    If Not regularPremAvailable Then optSinglePremium.Checked = True
                Case DomainGNB.PremiumType.AllowForBoth
                    If (Not singlePremAvailable OrElse Not regularPremAvailable) Then
                        If regularPremAvailable Then optRegularPremium.Checked = True Else optSinglePremium.Checked = True
                    End If
            End Select
            ' The corrected choice is written back from the option buttons, so all checks below
            ' work on the type that is now shown.
            quoteInput.PremiumType.SetValue(GetPremiumType())

            optSinglePremium.Enabled = singlePremAvailable
            optRegularPremium.Enabled = regularPremAvailable
            ' "Both" can only be picked when each premium type is allowed on its own.
            optBothPremiumTypes.Enabled = singlePremAvailable AndAlso regularPremAvailable

        End If

        ' With both premium types, the basis is locked to the first entry. The checks
        ' at the next two blocks then treat it as that entry.
        If quoteInput.PremiumType = DomainGNB.PremiumType.AllowForBoth Then
            cmbCalculationBasis.Enabled = False
            ' Index 0 of the basis combo is taken to be Premium_Led_B, which the next line sets on
            ' the input to match.
            cmbCalculationBasis.SelectedIndex = 0
            quoteInput.CalculationBasis = DomainGNB.CalculationBasis.Premium_Led_B
        Else
            cmbCalculationBasis.Enabled = True
        End If

        ' For a single premium with the Premium_Led_B basis, the basis amount field is disabled,
        ' emptied and zeroed on the input, so no old amount is carried into the calculation.
        If quoteInput.PremiumType = DomainGNB.PremiumType.SinglePremium AndAlso quoteInput.CalculationBasis = DomainGNB.CalculationBasis.Premium_Led_B Then
            txtCalculationBasisAmount.Enabled = False
            txtCalculationBasisAmount.Text = String.Empty
            quoteInput.CalculationBasisAmount = 0
        Else
            txtCalculationBasisAmount.Enabled = True
        End If

        ' The frequency only applies to regular payments, so it is locked for a single premium.
        If quoteInput.PremiumType = DomainGNB.PremiumType.SinglePremium Then
            cmbPremiumFrequency.Enabled = False
        Else
            cmbPremiumFrequency.Enabled = True
        End If

        ' This relies on enum order: every calculation basis after the first entry disables and
        ' zeroes the single premium field.
        If quoteInput.PremiumType = DomainGNB.PremiumType.RegularPremium OrElse quoteInput.CalculationBasis > DomainGNB.CalculationBasis.Premium_Led_B Then
            txtSinglePremium.Enabled = False
            txtSinglePremium.Text = String.Empty
            ' The input is zeroed together with the text box, so the model never keeps a value the
            ' user can no longer see or edit.
            quoteInput.SinglePremium = 0
        Else
            txtSinglePremium.Enabled = True
        End If

        ' The shortened payment term option is handled for every product except SAL; for SAL the
        ' checkbox is left untouched.
        If quoteInput.ProductId <> Calculator_Types.SAL Then
            'Short Term Option
            If quoteInput.PremiumType = DomainGNB.PremiumType.SinglePremium Then
                'short term should be disabled with a single premium
                chkShortenedPremiumPaymentTerm.Checked = False
                chkShortenedPremiumPaymentTerm.Enabled = False
                quoteInput.ShortenedPremiumPaymentCheck = False
            Else
                ' The rules decide whether a shortened term is allowed; if not, any earlier tick
                ' is removed.
                Dim isShortTerm As Boolean = RulesGNB.GNB_Rules.IsShortTermAvailable(quoteInput)
                chkShortenedPremiumPaymentTerm.Enabled = isShortTerm
                If isShortTerm = False Then chkShortenedPremiumPaymentTerm.Checked = False
            End If
            ' The term box and its years label follow the checkbox. When it is unticked, the text
            ' is also cleared, so an old term does not stay in the field.
            txtShortenedPremiumPaymentTerm.Visible = chkShortenedPremiumPaymentTerm.Checked
            lblShortenedPremiumPaymentTermYears.Visible = chkShortenedPremiumPaymentTerm.Checked
            If chkShortenedPremiumPaymentTerm.Checked = False Then txtShortenedPremiumPaymentTerm.Text = String.Empty
        End If

        ' Brutto/Netto
        _UIUpdating_ = True

        ' With _UIUpdating_ set, optBrutto_CheckedChanged returns at once, so checking a button
        ' here does not clear the rate combos or start a refresh.
        If quoteInput.FundGrowthRateType = DomainGNB.GrowthRateGroupType.Brutto Then
            optBrutto.Checked = True
        Else
            optNetto.Checked = True
        End If

        _UIUpdating_ = False

        ' The growth combos are rebuilt first, and the selected rate is read back afterwards. A
        ' SelectedIndex of -1 (nothing selected) is stored as 0.
        RefreshGrowthGroups(quoteInput)
        quoteInput.FundGrowthRate = cmbFundGrowthRate.SelectedIndex
        If quoteInput.FundGrowthRate < 0 Then quoteInput.FundGrowthRate = 0 'enforce the first rate if .SelectedIndex returns -1
        quoteInput.FundGrowthRateText = cmbFundGrowthRate.Text

        'Indexation
        If quoteInput.PremiumType = DomainGNB.PremiumType.SinglePremium Then
            ' A single premium has no indexation: the combo goes to its first entry and is locked.
            cmbIndexationRate.SelectedIndex = 0
            cmbIndexationRate.Enabled = False
        Else
            ' A default is chosen only when the combo comes back from the locked state; if it was
            ' already enabled, the user's choice is kept. BUS gets the last entry and other
            ' products get entry 1, which needs at least two items.
            If cmbIndexationRate.Enabled = False Then
                cmbIndexationRate.Enabled = True
                If ProductId = Calculator_Types.BUS Then
                    cmbIndexationRate.SelectedIndex = cmbIndexationRate.Items.Count - 1
                Else
                    cmbIndexationRate.SelectedIndex = 1
                End If
            End If
        End If
        quoteInput.IndexationRate = cmbIndexationRate.Text
        ' The inflation rate is always fixed to this value here, whatever the other inputs are.
        quoteInput.InflationRate = "0_%"

        'WOP
        EnableWopOptions(quoteInput)

        ' Without a WOP benefit, the extra percentage is cleared and locked. The stored PercentAdd
        ' is then always taken from the box text.
        If txtPercentAddWOP.Visible Then
            If quoteInput.WOPBenefit.HasBenefit Then
                txtPercentAddWOP.Enabled = True
            Else
                txtPercentAddWOP.Text = String.Empty
                txtPercentAddWOP.Enabled = False
            End If
            quoteInput.WOPBenefit.PercentAdd = SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToInt32(txtPercentAddWOP.Text)
        End If

        SuppressEvents = restoreSupressEvents

    End Sub


    ''' <summary>
    ''' Rebuilds the group combo and the fund growth rate combo from the growth type (Brutto or
    ''' Netto), policy term, growth group and calculation basis. It keeps the previous rate text
    ''' when it is still listed, otherwise it uses a default for each group, and then enables or
    ''' locks the rate combo depending on the basis.
    ''' </summary>
    Private Sub RefreshGrowthGroups(ByVal quoteInput As DomainGNB.GNB_Input)

        Dim FundGrowthRateIndex As Integer

        ' RefreshForm passes Nothing, so the input is read here in that case.
        If IsNothing(quoteInput) Then quoteInput = GetQuoteInput()

        Dim FundGrowthRateDefaultText As String = quoteInput.FundGrowthRateText
        Dim FundGrowthRateText As Integer = cmbFundGrowthRate.Items.IndexOf(quoteInput.FundGrowthRateText)

        If FundGrowthRateIndex < 0 Then FundGrowthRateIndex = 0
        If FundGrowthRateText < 0 Then FundGrowthRateText = 0

        ' Blocks the Brutto/Netto handler while the combos are rebuilt; it is cleared again at the
        ' end of the method.
        _UIUpdating_ = True

        With cmbGrowthRateGroups.Items
            '138880-disable combo when Netto is selected
            .Clear()
            ' Numbers are joined with &, which formats them with the current culture, so 2.54 may
            ' show with a comma. The rate texts below are built the same way, so the Contains
            ' check further down compares like with like. For Brutto, the second group depends on
            ' the term: a term of 10 gives "1; 2; 3; 4%" and a term of 15 gives "0.5; 1; 1.5; 2%".
            Select Case quoteInput.FundGrowthRateType
                Case DomainGNB.GrowthRateGroupType.Brutto
                    '138880-disable combo when Netto is selected
                    .Add(2.54 & "; " & 3 & "; " & 6 & "; " & 9 & "%")
                    If quoteInput.PolicyTerm <= 12 Then
                        'interims loesung des kunden um 10% anzeigen der Gruppen
                        .Add(1 & "; " & 2 & "; " & 3 & "; " & 4 & "%")
                    Else
                        .Add(0.5 & "; " & 1 & "; " & 1.5 & "; " & 2 & "%")
                    End If
                Case DomainGNB.GrowthRateGroupType.Netto
                    .Add(1 & "; " & 4 & "; " & 6 & "; " & 8 & "%")
            End Select
        End With

        With cmbFundGrowthRate.Items
            .Clear()
            ' DropDownList lets the user pick only listed rates, so cmbFundGrowthRate.Text can
            ' only be one of the items added here.
            cmbFundGrowthRate.DropDownStyle = ComboBoxStyle.DropDownList
            Select Case quoteInput.FundGrowthRateType

                ' Netto always offers 1, 4, 6 and 8% with a 6% default, and selects the only group
                ' entry.
                Case DomainGNB.GrowthRateGroupType.Netto

                    .Add(1 & "%")
                    .Add(4 & "%")
                    .Add(6 & "%")
                    .Add(8 & "%")
                    Me.cmbGrowthRateGroups.Text = 1 & "; " & 4 & "; " & 6 & "; " & 8 & "%"
                    FundGrowthRateDefaultText = 6 & "%"
                    cmbGrowthRateGroups.SelectedIndex = 0 'defaulting to the first group.
                Case DomainGNB.GrowthRateGroupType.Brutto

                    ' For Brutto, the rates follow FundGrowthGroup 2, 3 or 4; any other group
                    ' value adds no rates.
                    Select Case quoteInput.FundGrowthGroup

                        Case 2
                            'interims loesung des kunden um 10% anzeigen der Gruppen
                            .Add(2.54 & "%")
                            .Add(3 & "%")
                            .Add(6 & "%")
                            .Add(9 & "%")
                            Me.cmbGrowthRateGroups.Text = 2.54 & "; " & 3 & "; " & 6 & "; " & 9 & "%"
                            ' Group 2 defaults to its lowest rate, 2.54%, for the Target basis and
                            ' to 6% for every other basis.
                            If quoteInput.CalculationBasis = DomainGNB.CalculationBasis.Target Then
                                'interims loesung des kunden um 10% anzeigen der Gruppen
                                FundGrowthRateDefaultText = 2.54 & "%"
                            Else
                                FundGrowthRateDefaultText = 6 & "%"
                            End If

                        ' Group 3 defaults to 3% and group 4 defaults to 1.5%, each the third of
                        ' its four rates.
                        Case 3

                            .Add(1 & "%")
                            .Add(2 & "%")
                            .Add(3 & "%")
                            .Add(4 & "%")
                            Me.cmbGrowthRateGroups.Text = 1 & "; " & 2 & "; " & 3 & "; " & 4 & "%"
                            FundGrowthRateDefaultText = 3 & "%"
                            cmbFundGrowthRate.DropDownStyle = ComboBoxStyle.DropDownList

                        Case 4

                            .Add(0.5 & "%")
                            '1.1 zusatzgruppe
                            .Add(1 & "%")
                            .Add(1.5 & "%")
                            .Add(2 & "%")
                            Me.cmbGrowthRateGroups.Text = 0.5 & "; " & 1 & "; " & 1.5 & "; " & 2 & "%"
                            'default to the 1.5% one
                            FundGrowthRateDefaultText = 1.5 & "%"
                            cmbFundGrowthRate.DropDownStyle = ComboBoxStyle.DropDownList

                    End Select
            End Select
        End With

        ' A rate the user picked earlier survives the rebuild if the new list still holds it. For
        ' example, switching from Netto at 8% to Brutto group 3 finds no "8%" and falls back to
        ' "3%".
        If cmbFundGrowthRate.Items.Contains(quoteInput.FundGrowthRateText) Then
            cmbFundGrowthRate.Text = quoteInput.FundGrowthRateText
        Else
            cmbFundGrowthRate.Text = FundGrowthRateDefaultText
        End If

        ' Groups only exist for Brutto, so the group combo is locked for Netto.
        cmbGrowthRateGroups.Enabled = (quoteInput.FundGrowthRateType = DomainGNB.GrowthRateGroupType.Brutto)

        Select Case quoteInput.CalculationBasis

            ' For Premium_Led_B under Netto, 8% is put back if an earlier Capital or annuity pass
            ' removed it.
            Case DomainGNB.CalculationBasis.Premium_Led_B

                'apply the 8% accelerated growth if necessary
                If cmbFundGrowthRate.Items.Count = 3 And quoteInput.FundGrowthRateType = DomainGNB.GrowthRateGroupType.Netto Then
                    'add the 8% rate
                    cmbFundGrowthRate.Items.Add(8 & "%")
                End If
                ' When the rate combo comes back from the locked state, it starts at the third
                ' entry, which is 6% under Netto.
                If cmbFundGrowthRate.Enabled = False Then
                    cmbFundGrowthRate.Enabled = True
                    cmbFundGrowthRate.SelectedIndex = 2
                End If

            ' These bases under Netto drop the fourth rate (8%), leaving 1, 4 and 6%, and select
            ' 6%.
            Case DomainGNB.CalculationBasis.Capital, DomainGNB.CalculationBasis.AnnuityForLife, DomainGNB.CalculationBasis.FormerTermAnnuity

                'remove the 8% rate if necessary
                If cmbFundGrowthRate.Items.Count = 4 And quoteInput.FundGrowthRateType = DomainGNB.GrowthRateGroupType.Netto Then
                    cmbFundGrowthRate.Items.RemoveAt(3)
                    cmbFundGrowthRate.SelectedIndex = 2
                End If
                If cmbFundGrowthRate.Enabled = False Then
                    cmbFundGrowthRate.Enabled = True
                    cmbFundGrowthRate.SelectedIndex = 2
                End If

            ' For any other basis, Netto is pinned to its first rate (1%) and locked, while Brutto
            ' stays selectable.
            Case Else

                'disable the combo for the other bases unless brutto is selected
                If quoteInput.FundGrowthRateType = DomainGNB.GrowthRateGroupType.Netto Then
                    cmbFundGrowthRate.Enabled = False
                    cmbFundGrowthRate.SelectedIndex = 0
                Else
                    cmbFundGrowthRate.Enabled = True
                End If

        End Select

        _UIUpdating_ = False

    End Sub

    ''' <summary>
    ''' Handles both option buttons. Switching between them raises CheckedChanged on each button, so
    ''' a user click can run this twice. Changes made by code while _UIUpdating_ is set are ignored.
    ''' forceRefresh is True, so the refresh runs even when IsQuoteInputChanged sees no difference.
    ''' </summary>
    Private Sub optBrutto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBrutto.CheckedChanged, optNetto.CheckedChanged
        If _UIUpdating_ Then Exit Sub
        cmbFundGrowthRate.SelectedIndex = -1
        cmbGrowthRateGroups.SelectedIndex = -1
        Me.RefreshForm(False, False, True)
    End Sub

    ''' <summary>
    ''' Setup the gnb age or term combobox on the form if the product id
    ''' is gnb and the check condtions are satisfied
    ''' </summary>
    ''' <param name="QuoteInput"></param>
    ''' <remarks></remarks>
    Private Sub SetupGuaranteedPeriod(ByVal QuoteInput As DomainGNB.GNB_Input)
        ' Fills the guaranteed period combo from the rule's list. It selects the input's current
        ' period if it is listed, else 5 years, else the first entry. For example, with a list of
        ' 3 to 10 and a current value of 12, it selects 5. An empty list leaves the combo empty
        ' with nothing selected.
        Dim index As Integer = -1
        cmbGuaranteedPeriod.Items.Clear()
        Dim guaranteedYearsList As List(Of Integer) = RulesGNB.GNB_Rules.GetGuaranteedPeriodRange(QuoteInput)
        If guaranteedYearsList.Count > 0 Then
            Dim guaranteedYear As Integer
            For Each guaranteedYear In guaranteedYearsList
                'Agent Number: 1.1 WP 98569 / 160779(added)
                cmbGuaranteedPeriod.Items.Add(guaranteedYear)
            Next
            'select the default
            index = GetIndex(Me.cmbGuaranteedPeriod, QuoteInput.GuaranteedPeriod.ToString)

            If index < 0 Then index = GetIndex(cmbGuaranteedPeriod, 5.ToString)
            If index < 0 Then index = 0
            cmbGuaranteedPeriod.SelectedIndex = index

        End If


    End Sub

    ''' <summary>
    ''' The age/term combos are built first, and the guaranteed period is then built from an input
    ''' read after that step.
    ''' </summary>
    Private Sub SetUpRetirementAgeOrTerm(ByVal QuoteInput As DomainGNB.GNB_Input)
        SetupRetireAge()
        'Setup the gnb combobox for the guaranteed period
        SetupGuaranteedPeriod(GetQuoteInput())
    End Sub


    ''' <summary>
    ''' Both combos are always re-enabled first. Setup stops when the age label is blank, which
    ''' happens after an invalid date of birth or a zero age.
    ''' </summary>
    Private Sub SetupRetireAge()

        cmbRetirementAgeOrTerm.Enabled = True
        cmbDurationCode.Enabled = True

        If String.IsNullOrEmpty(lblDisplayAgeAtCommencement.Text) Then Exit Sub

        ' Duration index 0 is a fixed retirement age, built from both dates and only when both
        ' parse. If the rules leave no valid age, the duration switches to index 1, the fixed
        ' term.
        If cmbDurationCode.SelectedIndex = 0 Then ' Fixed age
            If IsDate(Me.dtDateOfBirth.Text) And IsDate(Me.dtPolicyStartDate.Text) Then
                SetupRetirementAgeCombo(cmbRetirementAgeOrTerm, RulesGNB.GNB_Rules.GetProductRules(GetQuoteInput()), CDate(dtDateOfBirth.Text), CDate(dtPolicyStartDate.Text))
                'Disable the relevant app fields if the retirement age is outside the valid range
                If cmbRetirementAgeOrTerm.Items.Count = 0 Then
                    cmbDurationCode.SelectedIndex = 1
                End If
            End If
        Else
            ' Fixed term
            SetUpTermCombo(cmbRetirementAgeOrTerm, RulesGNB.GNB_Rules.GetProductRules(GetQuoteInput()), CShort(lblDisplayAgeAtCommencement.Text))
        End If

    End Sub


#Region "Validation"

    ''' <summary>
    ''' Show the appropriate message box with premium limits (depends on premium frequency)
    ''' </summary>
    ''' <param name="premAmount">See method usage</param>
    Private Sub ShowPremiumLimits(ByVal premAmount As Double)

        ' The minimum comes from the rules for the selected frequency index. An amount at or above
        ' it shows nothing.
        Dim premLimit As Double = RulesGNB.GNB_Rules.GetMinimumPremiumBasedOn(cmbPremiumFrequency.SelectedIndex, True)
        If premAmount >= premLimit Then Exit Sub

        ' Add info
        Select Case cmbPremiumFrequency.SelectedIndex

            Case 0 ' Monthly
                ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Monatsbeitrag von 75 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Monatsbeitrag von 100 € möglich.")
            Case 1 ' Quarterly
                ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem vierteljährlichen Beitrag von 225 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem vierteljährlichen Beitrag von 300 € möglich.")
            Case 2 ' Half-Yearly
                ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Halbjahresbeitrag von 450 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Halbjahresbeitrag von 600 € möglich.")
            Case 3 ' Annually
                ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Jahresbeitrag von 900 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Jahresbeitrag von 1.200 € möglich.")

        End Select

    End Sub

    ''' <summary>
    ''' Maps the option buttons to 0 for single, 1 for regular and 2 for both, checked in that
    ''' order. It returns -1 when none is checked. SAL always counts as regular (1), whatever the
    ''' buttons show.
    ''' </summary>
    Private Function GetPremiumType() As Integer

        Dim ptype As Integer = -1
        If ProductId = Calculator_Types.SAL Then ' No premium type for sal
            ptype = 1
        ElseIf optSinglePremium.Checked Then
            ptype = 0
        ElseIf optRegularPremium.Checked Then
            ptype = 1
        ElseIf optBothPremiumTypes.Checked Then
            ptype = 2
        End If
        Return ptype

    End Function

    ''' <summary>
    ''' Each check below reads the current input, runs one rule from GNB_Rules and passes the result
    ''' to ShowResult. The functions return IsValid, while CheckAgeOrTerm only shows the result.
    ''' </summary>
    Private Function CheckPremiumOrTarget() As Boolean

        Dim quoteInput As DomainGNB.GNB_Input = GetQuoteInput()
        Dim result As ValidationResult = RulesGNB.GNB_Rules.IsValid_CalculationBasisAmount(quoteInput)
        ShowResult(result)

        Return result.IsValid

    End Function

    Private Sub CheckAgeOrTerm()

        Dim quoteInput As DomainGNB.GNB_Input = GetQuoteInput()
        Dim result As ValidationResult = RulesGNB.GNB_Rules.IsValid_Age_Or_Term(quoteInput)
        ShowResult(result)

    End Sub

    Private Function ValidSinglePremium() As Boolean

        Dim quoteInput As DomainGNB.GNB_Input = GetQuoteInput()
        Dim result As ValidationResult = RulesGNB.GNB_Rules.IsValid_SinglePremium(quoteInput)
        ShowResult(result)

        Return result.IsValid

    End Function

    ''' <summary>
    ''' The dates rule decides whether the date-of-birth field may lose focus; see
    ''' dtDateOfBirth_Validating.
    ''' </summary>
    Private Function Valid_DOB_Age_Comm_Date() As Boolean

        Dim quoteInput As DomainGNB.GNB_Input = GetQuoteInput()
        Dim result As ValidationResult = RulesGNB.GNB_Rules.IsValid_QuoteDates(quoteInput)
        ShowResult(result)

        Return result.IsValid

    End Function

#End Region
    Private Sub SetAgeAtCommencement()
        Dim quoteInput As DomainGNB.GNB_Input = GetQuoteInput()
        ' A zero age leaves the label blank, which makes SetupRetireAge stop early.
        lblDisplayAgeAtCommencement.Text = modExtensionMethods.BlankForZero(quoteInput.AgeAtCommencement)
    End Sub

    ''' <summary>
    ''' Any input edit disables calculation and clears the output, including commission (True), so
    ''' no result is shown for values that changed.
    ''' </summary>
    Private Sub ControlChange()
        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
    End Sub


#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The info buttons each open one rich-text help file in a small dialog.
    ''' </summary>
    Private Sub cmdOccupationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOccupationInfo.Click
        ShowInfo(UI.RTF.RichTextFileNames.BUSOccupation, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub cmdEducationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEducationInfo.Click
        ShowInfo(UI.RTF.RichTextFileNames.BUSEducation, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub cmdMaxAgeOfCoverInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMaxAgeOfCoverInfo.Click
        ShowInfo(UI.RTF.RichTextFileNames.BUSMaxAgeOfCover, modEnums.InfoDialogSize.Small)
    End Sub


    ''' <summary>
    ''' BIPP2.0
    ''' </summary>
    Private Sub cmdWopIndexationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdWopIndexationInfo.Click
        ShowInfo(RTF.RichTextFileNames.GenWopinfo, modEnums.InfoDialogSize.Small)
    End Sub

    Private Sub FrmGNB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Events stay suppressed while controls are filled and populated, so none of the change
        ' handlers run during setup.
        SuppressEvents = True
        ' Open the form at full size in the parent MDI window
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        ' Show all text from the resources
        Localize(Me)

        ' Set after Localize, so this text replaces the localized label text.
        Me.lblMonthlyAnnDecBen.Text = "Teildynamische Rente:"

        ShowCobes()
        FillCombos()

        ConfigureBrokerCommissionOptions()

        'configure benefit options
        ConfigureControls()

        EnableBrokerCommissionOptions()

        ' The age/term combos must be filled before PopulateForm sets the saved values into them.
        SetUpRetirementAgeOrTerm(GetQuoteInput())

        PopulateForm()

        EnableCalculation()

        ' The flag must be cleared before RefreshForm, which returns at once while events are
        ' suppressed.
        SuppressEvents = False

        dtDateOfBirth.Focus()
        dtDateOfBirth.SelectAll()

        RefreshForm(False, False, True)

    End Sub

    ''' <summary>
    ''' Base call to refresh form if relevant input fields have changed
    ''' </summary>
    ''' <param name="resetCommission"></param>
    ''' <param name="resetZusatzfields"></param>
    ''' <param name="forceRefresh"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub RefreshForm(resetCommission As Boolean, resetZusatzfields As Boolean, forceRefresh As Boolean)

        ' Runs only when forced or when IsQuoteInputChanged reports a change. It clears output,
        ' optionally clears the extra benefit fields, refreshes the benefit controls, rebuilds the
        ' growth combos, checks loadings and re-enables calculation.
        If SuppressEvents Then Exit Sub

        If forceRefresh OrElse IsQuoteInputChanged(GetQuoteInput()) Then

            ClearCalculationOutput(resetCommission)

            If resetZusatzfields Then BenefitOptionsClear()

            BenefitOptionsRefreshControls()

            ' Nothing makes RefreshGrowthGroups read the input itself, after the benefit controls
            ' have been refreshed.
            RefreshGrowthGroups(Nothing)

            CheckLoadings()
            EnableCalculation()

        End If

    End Sub

    Private Sub EnableWopOptions(ByVal QuoteInput As DomainGNB.GNB_Input)

        ' If WOP is not allowed, the combo is locked at index 0. The next statement then sets
        ' HasBenefit from the combo, where only index 1 means a benefit, so a disallowed WOP is
        ' always stored as no benefit.
        If RulesGNB.GNB_Rules.IsAllowed_WaiverOfPremium(QuoteInput) Then

            cmbWaiverOfPremium.Enabled = True

            'If WOP is allowed and set to "Yes" then we have to enable the box for WOP%
            If QuoteInput.WOPBenefit.HasBenefit Then
                txtPercentAddWOP.Enabled = True
            End If
        Else
            cmbWaiverOfPremium.Enabled = False
            cmbWaiverOfPremium.SelectedIndex = 0
        End If

        ' 534657 
        QuoteInput.WOPBenefit.HasBenefit = (cmbWaiverOfPremium.SelectedIndex = 1)

    End Sub

#Region "User Control Events"


    Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' The status bar text is looked up from the control's Tag, so every control sharing this
        ' handler needs a Tag that GetLabelForTag knows.
        Dim control As System.Windows.Forms.Control = CType(eventSender, System.Windows.Forms.Control)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(control.Tag))

    End Sub

    Private Sub dtDateOfBirth_GotFocus(sender As Object, e As EventArgs) Handles dtDateOfBirth.GotFocus
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(dtDateOfBirth.Tag))
        dtDateOfBirth.SelectAll()
    End Sub

    Private Sub dtDateOfBirth_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtDateOfBirth.TextChanged

        If SuppressEvents Then Exit Sub
        ControlChange()
        ' Marks a real edit, so Validating only reruns the expensive setup after the text has
        ' changed.
        _dobChanged = True

    End Sub

    Private Sub dtDateOfBirth_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtDateOfBirth.Validating

        If SuppressEvents Then Exit Sub

        ' On invalid dates, Cancel keeps the focus in the field, and the age label is blanked so
        ' the age-dependent combos are not rebuilt from an old age.
        If Valid_DOB_Age_Comm_Date() = False Then

            eventArgs.Cancel = True
            lblDisplayAgeAtCommencement.Text = String.Empty
            dtDateOfBirth.SelectAll()

        Else

            ' The order matters: the age is set first because SetupRetireAge reads it, and the
            ' controls are reset before the combos are rebuilt and the form refreshes with
            ' commission and benefit fields reset.
            If _dobChanged Then
                SetAgeAtCommencement()
                ResetControls()
                SetUpRetirementAgeOrTerm(GetQuoteInput())
                EnableCalculation()
                RefreshForm(True, True, False)
            End If

        End If

        ' The flag is cleared after each validation pass, whether it passed or failed.
        _dobChanged = False

    End Sub

#End Region

#Region "Age or Term and Gender"

    ''' <summary>
    ''' One handler shows the status text for all the listed input controls when they get focus.
    ''' </summary>
    Private Sub cmbGender_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGender.Enter, txtShortenedPremiumPaymentTerm.Enter, chkShortenedPremiumPaymentTerm.Enter, cmbCalculationBasis.Enter, cmbIndexationRate.Enter, cmbPremiumFrequency.Enter, cmbDurationCode.Enter, cmbGuaranteedPeriod.Enter, cmbRetirementAgeOrTerm.Enter
        Dim ctrl As System.Windows.Forms.Control = CType(sender, Control)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(ctrl.Tag))
    End Sub

    Private Sub cmbGender_Move(sender As Object, e As EventArgs) Handles cmbGender.Move

    End Sub

    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGender.SelectedIndexChanged

        If SuppressEvents Then Exit Sub
        ' A gender change only clears the output; the form is not refreshed.
        ClearCalculationOutput(True)

    End Sub

#End Region

#Region "Policy Details"

#End Region

#Region "Premium Details"

    Private Sub dtPolicyStartDate_GotFocus(sender As Object, e As EventArgs) Handles dtPolicyStartDate.GotFocus
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(dtPolicyStartDate.Tag))
        dtPolicyStartDate.SelectAll()
    End Sub

    Private Sub dtPolicyStartDate_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtPolicyStartDate.TextChanged

        If SuppressEvents Then Exit Sub

        ' Unlike the date of birth, the start date refreshes on every text change. It resets
        ' commission and benefit fields, but only when IsQuoteInputChanged sees a difference.
        ControlChange()
        RefreshForm(True, True, False)

    End Sub

#End Region

#End Region

End Class
End Namespace

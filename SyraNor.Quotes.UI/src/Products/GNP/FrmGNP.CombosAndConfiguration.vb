' Fills and configures the GNP quote form's combo boxes and shows the second offer's results.
' FillCombos loads fixed lists, lookup lists and fund lists, and finishes with
' ResetBenefitIndexation, which rebuilds the waiver and pre-claim indexation lists from the
' current quote input. SetBUOptions and SetUpBURetirementAge enable, place and fill the BU, WOP
' and occupation controls from a GNP_Input. DisplayCalculationOutputOffer2 copies a calculated
' quote's output into the offer-2 labels. Option Compare Text makes string comparisons here, such
' as the app-mode checks, case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace Products.GNP
Partial Class FrmGNP
    Inherits QuoteForm


#Region "Methods"

    ''' <summary>
    ''' Fills the offer-2 result tab from quote.Output, but only when the form is set to regular
    ''' premium and the death and disability per-mille additions both read 0; otherwise the call
    ''' changes nothing.
    ''' </summary>
    Public Sub DisplayCalculationOutputOffer2(ByVal quote As QuariNia.Products.GNP.GNP_Quote)

        ' And does not short-circuit, so both ToInt16 conversions run even when the premium type
        ' is not regular.
        If GetPremiumType() = QuariNia.Products.GNP.PremiumType.Regular And txtDB_PerMilleAdd.Text.ToInt16 = 0 And txtLC_PerMilleAdd.Text.ToInt16 = 0 Then
            Dim sFrequencyLabel As String = String.Empty
            ShowTabPages(4, True)
            SSTab1.SelectedTab = _SSTab1_TabPage3

            ' Clears the previous offer-2 results before the new values are written, so labels for
            ' benefits that are not present do not keep stale figures.
            ClearOffer2Results()

            _fmeLoading_ResultFundGrowth_1.Visible = True
            'Projected benefits
            modSharedFunctionality.FormatResultFieldWithDecimals(Me._lblLoadingResult_4, quote.Output.MaturityValue.ToString, True, True)
            modSharedFunctionality.FormatResultFieldWithDecimals(Me._lblLoadingResult_6, quote.Output.RegularPremium.ToString, True, True)
            modSharedFunctionality.FormatResultFieldWithDecimals(Me._lblLoadingResult_5, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString, True, True)
            modSharedFunctionality.FormatResultField(Me._lblLoadingResult_7, quote.Output.SinglePremium.ToString, True, True)

            ' The visibility set here is replaced further down, where the single premium row is
            ' hidden without a condition.
            _ctlLoadingLabel_7.Visible = quote.Output.SinglePremium > 0
            _lblLoadingResult_7.Visible = quote.Output.SinglePremium > 0

            ' Each benefit's label pair is shown only when the output says that benefit is
            ' present, so a quote without disability cover hides its sum and term rows.
            lblResultPaymentOnDeathOffer2.Visible = quote.Output.LifeCoverBenefit.HasBenefit
            lbResult_LC_SA_Offer2.Visible = quote.Output.LifeCoverBenefit.HasBenefit

            lblResultDisabilityOffer2.Visible = quote.Output.DisabilityBenefit.HasBenefit
            lbResult_DB_SA_Offer2.Visible = quote.Output.DisabilityBenefit.HasBenefit
            lblResultDisabilityTermOffer2.Visible = quote.Output.DisabilityBenefit.HasBenefit
            lbResult_DB_Term_Offer2.Visible = quote.Output.DisabilityBenefit.HasBenefit

            lblResult_CI_SA_Offer2.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit

            lblResult_BU_SA_Offer2.Visible = quote.Output.BUBenefit.HasBenefit

            lblCI_Offer2.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit
            lblBU_Offer2.Visible = quote.Output.BUBenefit.HasBenefit

            modSharedFunctionality.FormatResultFieldWithDecimals(Me.lblGaurMatValOffer2, quote.Output.FundRateFENTATIAGuar.ToString, True, True)

            modSharedFunctionality.FormatResultField(Me.lbResult_LC_SA_Offer2, quote.Output.LifeCoverBenefit.SumAssured.ToString, True, False)

            modSharedFunctionality.FormatResultField(Me.lbResult_DB_SA_Offer2, quote.Output.DisabilityBenefit.SumAssured.ToString, True, False)
            modSharedFunctionality.FormatResultField(Me.lbResult_DB_Term_Offer2, quote.Output.DisabilityBenefit.Term.ToString, False, False)

            modSharedFunctionality.FormatResultFieldWithDecimals(Me.lblDynamicGesamtrenteValOffer2, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString, True, True)
            modSharedFunctionality.FormatResultField(Me.lblResult_CI_SA_Offer2, quote.Output.CriticalIllnessBenefit.SumAssured.ToString, True, False)
            modSharedFunctionality.FormatResultField(Me.lblResult_BU_SA_Offer2, quote.Output.BUBenefit.SumAssured.ToString, False, False)

            ' The WOP value is written as "Ja" or "Nein", but the label is only visible in the
            ' "Ja" case.
            If quote.Output.WOPBenefit.HasBenefit Then
                modSharedFunctionality.FormatResultField(Me.lblValue_WOP_Offer2, "Ja", False, False)
                lblValue_WOP_Offer2.Visible = True
            Else
                modSharedFunctionality.FormatResultField(Me.lblValue_WOP_Offer2, "Nein", False, False)
                lblValue_WOP_Offer2.Visible = False
            End If

            ' Both headings are rebuilt from their control Tag values plus the chosen fund growth
            ' rate, so the heading text follows the selected rate.
            Me._ctlLoadingLabel_0.Text = GetLabelForTag(Me._ctlLoadingLabel_0.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)
            Me._ctlLoadingLabel_4.Text = GetLabelForTag(Me._ctlLoadingLabel_4.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)

            'Hide Gesamtprämie label
            Me._ctlLoadingLabel_3.Visible = False
            Me._lblLoadingResult_3.Visible = False


            'Single premium is not applicable in this case
            Me._ctlLoadingLabel_7.Visible = False
            Me._lblLoadingResult_7.Visible = False

            'Show regular premium
            Me._ctlLoadingLabel_2.Visible = True
            Me._lblLoadingResult_2.Visible = True
            Me._ctlLoadingLabel_6.Visible = True
            Me._lblLoadingResult_6.Visible = True

            ' The frequency label tag is 1040 + SelectedIndex + 700; for example, SelectedIndex 2
            ' gives tag 1742. When the frequency combo is disabled, the fixed tag 1740 is used
            ' instead, which equals index 0.
            If cmbPremiumFrequency.Enabled Then
                sFrequencyLabel = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) & ":"
            Else
                sFrequencyLabel = GetLabelForTag(1740) & ":"
            End If
            Me._ctlLoadingLabel_2.Text = sFrequencyLabel
            Me._ctlLoadingLabel_6.Text = sFrequencyLabel

            ' Processes pending window messages so the updated labels and tab appear before
            ' control returns to the caller.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the occupation, BU and WOP areas from the input's benefit flags, then gates the
    ''' occupation-related controls on the GNP_Rules occupation check.
    ''' </summary>
    Private Sub SetBUOptions(ByVal input As QuariNia.Products.GNP.GNP_Input)
        Dim validationResult As QuariNia.Validation.ValidationResult

        ' The occupation frame is needed by both BU and WOP, so either benefit makes it enabled
        ' and visible.
        Me.fmeOccupation.Enabled = input.BUBenefit.HasBenefit OrElse _
                                   input.WOPBenefit.HasBenefit
        Me.fmeOccupation.Visible = input.BUBenefit.HasBenefit OrElse _
                                   input.WOPBenefit.HasBenefit

        Me.fmeCalculationDetails.Visible = input.BUBenefit.HasBenefit

        ' The WOP group sits at Top 435 when BU is also selected, and at 331 when only WOP is
        ' selected. With no WOP its position is left as it was, and it is hidden further down.
        If input.BUBenefit.HasBenefit AndAlso input.WOPBenefit.HasBenefit Then
            Me.grpWOP.Top = 435
        ElseIf input.WOPBenefit.HasBenefit Then
            Me.grpWOP.Top = 331
        End If

        ' When the occupation is not valid, education, desk-work share, the WOP group and the
        ' calculation details are all disabled, even if their benefits are selected.
        validationResult = TalriLia.Products.GNP.GNP_Rules.IsValid_Occupation(input)
        Me.cmbEducation.Enabled = validationResult.IsValid
        Me.cmbDeskWorkAllocation.Enabled = validationResult.IsValid
        Me.cmdEducationInfo.Enabled = validationResult.IsValid
        Me.grpWOP.Enabled = validationResult.IsValid
        Me.fmeCalculationDetails.Enabled = validationResult.IsValid

        Me.grpWOP.Visible = input.WOPBenefit.HasBenefit

        ' BU
        Me.txtBU_PerMilleAddition.Enabled = input.BUBenefit.HasBenefit
        ' The per-mille duration can only be edited when BU is present and a non-zero per-mille
        ' addition is set.
        Me.txtBU_PerMilleDuration.Enabled = input.BUBenefit.HasBenefit AndAlso input.BUBenefit.PerMilleAdd <> 0
        Me.txtBU_PercentAdd.Enabled = input.BUBenefit.HasBenefit

    End Sub

    ''' <summary>
    ''' Rebuilds the claim end age list from the range GNP_Rules returns for this input and keeps
    ''' quoteInput.BUBenefit.ClaimEndAge inside that range. This method can write to the input it is
    ''' given.
    ''' </summary>
    Private Sub SetUpBURetirementAge(ByVal quoteInput As QuariNia.Products.GNP.GNP_Input)
        Dim minClaimEndAge As Integer = 0
        Dim maxClaimEndAge As Integer = 0


        cmbClaimEndAge.Items.Clear()

        ' min and max start at 0. After this call, a minimum of 0 is treated as meaning no valid
        ' range.
        TalriLia.Products.GNP.GNP_Rules.GetRetirementAgeRange(quoteInput, minClaimEndAge, maxClaimEndAge)

        ' Example: a range of 60 to 67 adds eight entries. A stored claim end age of 63 is
        ' selected as it is, while 70 is replaced by 67 and 67 is selected.
        If minClaimEndAge > 0 Then
            For iAge As Integer = minClaimEndAge To maxClaimEndAge
                cmbClaimEndAge.Items.Add(iAge)
            Next

            If quoteInput.BUBenefit.ClaimEndAge >= minClaimEndAge AndAlso quoteInput.BUBenefit.ClaimEndAge <= maxClaimEndAge Then
                ' The previous SuppressEvents value is restored rather than set to False, so a
                ' caller that already suppresses events stays suppressed. The out-of-range branch
                ' below does not suppress events, so selection handlers can run there.
                Dim _old As Boolean = SuppressEvents
                SuppressEvents = True

                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, quoteInput.BUBenefit.ClaimEndAge.ToString)

                SuppressEvents = _old
            Else
                quoteInput.BUBenefit.ClaimEndAge = maxClaimEndAge
                cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, maxClaimEndAge.ToString)
            End If
        Else
            ' Without a valid range the combo stays empty and the stored claim end age is reset to
            ' 0.
            quoteInput.BUBenefit.ClaimEndAge = 0
        End If

        ' CoverageEndAge depends on the life assured and can have no value. In that case the text
        ' box is cleared.
        If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).HasValue Then
            txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value.ToString
        Else
            txtCoverageEndAge.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the WOP indexation and pre-claim indexation combos from the input's indexation
    ''' rate, converted to a whole number by PercentToInt16.
    ''' </summary>
    Private Sub ResetBenefitIndexation()
        Dim quoteInput As QuariNia.Products.GNP.GNP_Input
        Dim _selectedIndex As Integer
        Dim _indexationRate As Int16

        quoteInput = GetQuoteInput()

        _indexationRate = quoteInput.IndexationRate.PercentToInt16

        ' The selection made before the rebuild is remembered so it can be restored afterwards. A
        ' combo that was empty is treated as having selection 0.
        With Me.CmbWopIndexationRate
            If .Items.Count = 0 Then
                _selectedIndex = 0
            Else
                _selectedIndex = .SelectedIndex
            End If

            .Items.Clear()
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_Keine)

            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_1Percent)
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3Percent)

            ' The nested checks add 5%, 7% and 10% only up to the current rate. For example, rate
            ' 7 gives Keine, 1%, 3%, 5% and 7%, but not 10%.
            If Not _indexationRate < 5 Then
                .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_5Percent)

                If Not _indexationRate < 7 Then
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_7Percent)

                    If Not _indexationRate < 10 Then .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_10Percent)
                End If
            End If


            ' Depending on the Single\Regular premium cmbIndexationRate may not have a value set.
            If quoteInput.PremiumType <> QuariNia.Products.GNP.PremiumType.SinglePremium Then
                ' With WOP plus life or critical illness cover and no BU, the list is replaced by
                ' the current rate alone and the combo is disabled. For example, rate 5 leaves
                ' only a disabled 5% entry. Rate 0 restores Keine, 1% and 3% and enables the
                ' combo.
                If quoteInput.WOPBenefit.HasBenefit _
                    And (quoteInput.LifeCoverBenefit.HasBenefit _
                         Or quoteInput.CriticalIllnessBenefit.HasBenefit) _
                    And Not quoteInput.BUBenefit.HasBenefit _
                Then
                    .Items.Clear()
                    .Enabled = False

                    If _indexationRate = 0 Then
                        .Items.Clear()
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_Keine)
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_1Percent)
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3Percent)
                        .Enabled = True
                    End If

                    If _indexationRate = 3 Then
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3Percent)
                    End If
                    If _indexationRate = 5 Then
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_5Percent)
                    End If
                    If _indexationRate = 7 Then
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_7Percent)
                    End If
                    ' Any rate above 7 is shown as 10%.
                    If _indexationRate > 7 Then
                        .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_10Percent)
                    End If

                    ' In this branch the WOP rate mirrors the main indexation rate text.
                    CmbWopIndexationRate.Text = cmbIndexationRate.Text

                End If

                ' The remembered selection is restored when it still fits the rebuilt list;
                ' otherwise the first entry is selected. For example, if index 4 was selected and
                ' only one entry remains, selection 0 is used.
                If _selectedIndex < .Items.Count Then
                    .SelectedIndex = _selectedIndex
                Else
                    .SelectedIndex = 0
                End If
            End If
        End With

        ' Pre-Claim
        With Me.cmbPreClaimIndexation
            .Items.Clear()

            ' Each main rate maps to one pre-claim rate: 0 to Keine, 3 to 1.5%, 5 to 2.5%, 7 to
            ' 3.5% and 10 to 5%. Any other rate adds no entry.
            Select Case _indexationRate
                Case 0
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_Keine)

                Case 3
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_1_5Percent)
                Case 5
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_2_5Percent)
                Case 7
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3_5Percent)
                Case 10
                    .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_5Percent)
                Case Else
            End Select

            .SelectedIndex = 0

        End With

    End Sub

    ''' <summary>
    ''' Stores the occupation list in the Occupations field and shows each entry's Description in
    ''' the combo. No entry is preselected.
    ''' </summary>
    Private Sub SetupOccupationsCombo()

        Me.cmbOccupation.Items.Clear()

        '-----Get a list of occupation codes and descriptions
        Occupations = modDataAccess.OccupationsGet

        Me.cmbOccupation.Items.AddRange(Occupations.ToArray)
        Me.cmbOccupation.DisplayMember = "Description"

    End Sub

    ''' <summary>
    ''' Stores the education list in the Education field, shows each entry's Description and
    ''' preselects the first entry whose IsDefault converts to True.
    ''' </summary>
    Private Sub SetupEducationCombo()

        '-----Get a list of education codes and descriptions

        Education = modDataAccess.GetLevelOfEducationList

        Me.cmbEducation.Items.Clear()
        Me.cmbEducation.Items.AddRange(Education.ToArray)

        Me.cmbEducation.DisplayMember = "Description"
        Me.cmbEducation.SelectedItem = Education.Find(Function(p) CBool(p.IsDefault))
    End Sub

    ''' <summary>
    ''' Same pattern as the education combo: the list is kept in DeskWorkAllocation, and the entry
    ''' flagged IsDefault is preselected.
    ''' </summary>
    Private Sub SetupDeskWorkAllocationCombo()

        '-----Get a list of deskwork allocations and descriptions

        DeskWorkAllocation = modDataAccess.GetDeskWorkAllocationPercents

        Me.cmbDeskWorkAllocation.Items.Clear()
        Me.cmbDeskWorkAllocation.Items.AddRange(DeskWorkAllocation.ToArray)

        Me.cmbDeskWorkAllocation.DisplayMember = "Description"
        Me.cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(Function(p) CBool(p.IsDefault))
    End Sub

    ''' <summary>
    ''' Fill combos with data.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub FillCombos()

        ' The combo-box resource manager fills the calculation basis and BU deferred period combos
        ' from resources.
        Dim _RM As System.Resources.ResourceManager

        _RM = GNP_Resources.GNP_ComboBoxes.ResourceManager

        cmbGender.Fill(1060)
        cmbPremiumFrequency.Fill(1040)

        With Me.cmbIndexationRate
            .Items.Clear()
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_0Percent)
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3Percent)
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_5Percent)
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_7Percent)
            .Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_10Percent)
        End With

        ' cmbWaiverOfPremium, cmbBU and cmbCI are filled from the same tag, so they offer the same
        ' choices.
        cmbDurationCode.Fill(1769)

        cmbWaiverOfPremium.Fill(1761)
        cmbBU.Fill(1761)
        cmbCI.Fill(1761)

        cmbCalculationBasis.Fill(_RM)
        cmbBUDeferredPeriod.Fill(_RM)
        cmbBUDeferredPeriod.SelectedIndex = 0

        ' This combo is not cleared first, so its three entries are added again on every call.
        cmbPostClaimEscalation.Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_Keine)
        cmbPostClaimEscalation.Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_1Percent)
        cmbPostClaimEscalation.Items.Add(GNP_Resources.GNP_ComboBoxes.Dynamic_3Percent)
        cmbPostClaimEscalation.SelectedIndex = 0

        With Me.cmbFundGrowthGroup
            .Items.Clear()
            ' Builds the single fixed entry "1; 4; 6; 8%". The combo is then disabled, so the user
            ' cannot change it.
            .Items.Add(CStr(1) & "; " & CStr(4) & "; " & CStr(6) & "; " & CStr(8) & "%")
            .SelectedIndex = 0
            .Enabled = False
        End With

        ' The lookup lists are loaded before ResetBenefitIndexation, which runs last, after
        ' cmbIndexationRate has entries. One of its branches copies cmbIndexationRate.Text.
        SetupAPMFunds()

        SetupOccupationsCombo()

        SetupEducationCombo()

        SetupDeskWorkAllocationCombo()

        ResetBenefitIndexation()
    End Sub

    ''' <summary>
    ''' Populates available APM funds.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupAPMFunds()

        ' Both APM fund combos are filled with the same arguments and start with the text "50".
        cbFentatiaApm.FillFunds(95, False)
        cbApm.FillFunds(95, False)

        cbFentatiaApm.Text = "50"
        cbApm.Text = "50"

    End Sub

    ''' <summary>
    ''' Handle configuring of broker commission. Displays / hides options.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        'Due to different options shown for KA_VA and GP_GPS, all broker commission options are hidden / shown dependent on the output type.
        'If additional differences are encountered in the future this would be a good candidate for encapsulation / inheritance.
        MainForm.BrokerCommissionConfig(True)
        ' Both app-mode branches pass the same twelve flags.
        If GetAppMode() = "KA_VA" Then
            MainForm.ShowBrokerCommissions(True, False, False, True, True, False, False, False, False, False, True, True)
        Else
            MainForm.ShowBrokerCommissions(True, False, False, True, True, False, False, False, False, False, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Chooses broker commission options by premium type and app mode. In every case the same flag
    ''' set is passed to BrokerCommissionEnable and to ShowBrokerCommissions, so each shown option
    ''' is also enabled.
    ''' </summary>
    Protected Overrides Sub EnableBrokerCommissionOptions()
        Dim quoteInput As QuariNia.Products.GNP.GNP_Input = GetQuoteInput()

        ' Regular premium outside KA_VA enables the widest set, including the last two flags.
        ' Single premium outside KA_VA enables only the first, third, fourth and fifth options.
        If quoteInput.PremiumType = QuariNia.Products.GNP.PremiumType.Regular Then
            If GetAppMode() = "KA_VA" Then
                MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
                'Show options
                MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
            Else
                MainForm.BrokerCommissionEnable(True, False, True, True, True, True, True, False, False, False, True, True)
                'Show options
                MainForm.ShowBrokerCommissions(True, False, True, True, True, True, True, False, False, False, True, True)
            End If
        Else
            If GetAppMode() = "KA_VA" Then
                'Enable data display & AO Agency
                MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
                'Show options
                MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
            Else
                'Enable / show Data Display, FA Agency, FA Personal, AO Agency
                MainForm.BrokerCommissionEnable(True, False, True, True, True, False, False, False, False, False, False, False)
                MainForm.ShowBrokerCommissions(True, False, True, True, True, False, False, False, False, False, False, False)
            End If
        End If
    End Sub

    Protected Overrides Sub ConfigureControls()

        ' In IRE01 mode the loading fields become tab stops, and the occupation class and CI
        ' overwrite controls are shown.
        If AppMode = "IRE01" Then
            txtLC_PerMilleAdd.TabStop = True
            txtLC_PerMilleDur.TabStop = True
            txtLC_PercentAdd.TabStop = True
            txtDB_PerMilleAdd.TabStop = True
            txtDB_PerMilleDur.TabStop = True
            txtDB_PercentAdd.TabStop = True
            txtWOP_PerMilleAddition.TabStop = True
            txtWOP_PerMilleDuration.TabStop = True
            txtWOP_PercentAdd.TabStop = True
            lblOccupationClass.Visible = True
            Berufsklasse.Visible = True
            txtOverwriteCI.Visible = True
            chkOverwriteCI.Visible = True
        Else
            txtLC_PerMilleAdd.TabStop = False
            txtLC_PerMilleDur.TabStop = False
            txtLC_PercentAdd.TabStop = False
            txtDB_PerMilleAdd.TabStop = False
            txtDB_PerMilleDur.TabStop = False
            txtDB_PercentAdd.TabStop = False
            txtWOP_PerMilleAddition.TabStop = False
            txtWOP_PerMilleDuration.TabStop = False
            txtWOP_PercentAdd.TabStop = False
            ' Outside IRE01 the CI overwrite row is hidden, and the death and disability rows
            ' below it move up 25 units to close the gap. The shift is relative to their current
            ' Top, so each further call moves them another 25.
            txtOverwriteCI.Visible = False
            chkOverwriteCI.Visible = False
            lblOverwriteCI.Visible = False
            txtLifeCoverBenefit.Top = txtLifeCoverBenefit.Top - 25
            lblDeathBenefit.Top = lblDeathBenefit.Top - 25
            lblDisabilityBenefit.Top = lblDisabilityBenefit.Top - 25
            txtDisabilityBenefit.Top = txtDisabilityBenefit.Top - 25
            lblDisabilityTerm.Top = lblDisabilityTerm.Top - 25
            txtDisabilityTerm.Top = txtDisabilityTerm.Top - 25
            Label6.Top = Label6.Top - 25

        End If

        ' Index 1 is the 3% entry that FillCombos adds to cmbIndexationRate, so FillCombos must
        ' already have run.
        cmbIndexationRate.SelectedIndex = 1

        Me.fmeProductDetails.Text = TalriLia.Products.GNP.GNP_Rules.GetProductDisplayName()
        Me.lblGuaranteePeriod.Text = "Rentengarantiezeit:"

    End Sub

#End Region

End Class
End Namespace

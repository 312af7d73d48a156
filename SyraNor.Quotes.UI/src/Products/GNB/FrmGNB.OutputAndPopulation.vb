' Turns a GNB quote into the form's state and back onto the screen. FillCombos fills the
' drop-downs, and ConfigureControls and the commission methods set visibility by product id and
' app mode. PopulateForm then writes a saved quote's start input into the controls, step by step.
' Along the way ResetBenefitIndexation rebuilds the benefit indexation lists from the current
' input. DisplayCalculationOutput shows a calculated quote on results tab 4, and
' ClearCalculationOutput blanks and hides it again. Option Compare Text makes every string
' comparison here case-insensitive, including the app mode checks and the Select Case on
' indexation rates.
Option Compare Text

Imports SyraNor.Quotes.TalriLia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.UI.Products.GNB.GNB_Resources.GNB_ComboBoxes
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.UI.Lookups
Imports System.Configuration

Namespace Products.GNB
Partial Friend Class FrmGNB
    Inherits QuoteForm

#Region "Output"

    ''' <summary>
    ''' Hides the increased-premium and decreased-benefit options first, then opens results tab 4
    ''' and lays out the premium labels for the quote's premium type.
    ''' </summary>
    Public Sub DisplayCalculationOutput(ByVal quote As GNB_Quote)
        OptIncreasedPremium.Visible = False
        LblIncreasedPremium.Visible = False

        OptDecreasedBenefit.Visible = False
        LbldecreasedBenefit.Visible = False

        GrpDecreasedBenefit.Visible = False
        fmeResultZusatzoptionenDecr.Visible = False

        Me.ShowTabPage(4, True)
        TabMain1.SelectedTab = Tab4

        Select Case quote.Input.PremiumType
            Case PremiumType.Regular
                lblPremium.Visible = True
                lblPremVal.Visible = True

                lblSngPrem.Visible = False
                lblSinglePremAmt.Visible = False

                ' The label tag is derived from the frequency position. Index 0 gives tag 1740,
                ' the same tag the single case uses, and index 2 gives 1742.
                lblPremium.Text = GetLabelForTag(cmbPremiumFrequency.SelectedIndex + 1040 + 700) & ":"

                lblGuaranteedMonthlyAnnVal.Text = quote.Output.AnnuityRateFENTATIAGuar.ToEuroStringFormat
            Case PremiumType.Single
                lblPremium.Visible = False
                lblPremVal.Visible = False

                lblSngPrem.Visible = True
                lblSinglePremAmt.Visible = True

                ' With only a single premium, its labels move into the regular premium's slot so
                ' no empty row is left.
                lblSngPrem.Top = lblPremium.Top
                lblSinglePremAmt.Top = lblPremVal.Top

                ' The regular premium label is hidden in this case, yet its text is still set to
                ' tag 1740.
                lblPremium.Text = GetLabelForTag(1740) & ":"

                lblSinglePremAmt.Text = quote.Output.SinglePremium.ToEuroStringFormat
                lblGuaranteedMonthlyAnnVal.Text = quote.Output.AnnuityRateFENTATIAGuar.ToEuroStringFormat
            Case PremiumType.Both
                lblPremium.Visible = True
                lblPremVal.Visible = True

                lblSngPrem.Visible = True
                lblSinglePremAmt.Visible = True

                ' With both types, the single premium row is stacked under the regular row. The
                ' caption is offset by 3 and the value by 7 below the value label's height.
                lblSngPrem.Top = lblPremium.Top + lblPremVal.Height + 3
                lblSinglePremAmt.Top = lblPremVal.Top + lblPremVal.Height + 7

                lblPremium.Text = GetLabelForTag(cmbPremiumFrequency.SelectedIndex + 1040 + 700) & ":"

                lblSinglePremAmt.Text = quote.Output.SinglePremium.ToEuroStringFormat
                lblGuaranteedMonthlyAnnVal.Text = quote.Output.AnnuityRateFENTATIAGuar.ToEuroStringFormat
        End Select

        ' The maturity caption comes from the text numbered in the label's Tag, filled with the
        ' growth rate text such as "4%".
        lblMaturity.Text = Localisation.GetText(lblMaturity.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text.ToString())
        lblCobe.Text = quote.Output.Cobe
        lblMatVal.Text = quote.Output.MaturityValue.ToEuroStringFormat
        lblDynamicGesamtrenteVal.Text = quote.Output.Projected_AnnuityIndex_PremiumIndex.ToEuroStringFormat
        lblGuarMatVal.Text = quote.Output.GuaranteedMaturityValue.ToEuroStringFormat
        lblPremVal.Text = quote.Output.RegularPremium.ToEuroStringFormat
        lblMonthlyAnnVal.Text = quote.Output.Projected_AnnuityLevel_PremiumIndex.ToEuroStringFormat

        ' Or evaluates both sides. WOP is tested on the output, while BU is tested on the input,
        ' so the frame appears when either benefit is present.
        If quote.Output.WOPBenefit.HasBenefit Or
           quote.Input.BUBenefit.HasBenefit Then

            lblResult_WOP.Visible = quote.Output.WOPBenefit.HasBenefit
            lbl_WOP.Visible = quote.Output.WOPBenefit.HasBenefit

            If quote.Output.WOPBenefit.HasBenefit Then
                FormatResultField(lblResult_WOP, "Ja", False, False)
            Else
                FormatResultField(lblResult_WOP, "Nein", False, False)
            End If

            LblBU.Visible = quote.Input.BUBenefit.HasBenefit
            lblResult_BU.Visible = quote.Input.BUBenefit.HasBenefit

            If quote.Input.BUBenefit.HasBenefit Then
                ' The BU sum assured shown is the calculated output value, not the entered one,
                ' formatted with decimals.
                FormatResultFieldWithDecimals(lblResult_BU, quote.Output.BUBenefit.SumAssured.ToString(), True, True)
            End If

            fmeResultZusatzoptionen.Visible = True

        Else
            fmeResultZusatzoptionen.Visible = False
        End If

        fmeRetireResult.Visible = True

    End Sub

#End Region

#Region "Drop-downs"

    ''' <summary>
    ''' Fills every drop-down. Several of these lists are later matched by position or text in
    ''' PopulateForm, so their item order matters.
    ''' </summary>
    Protected Overrides Sub FillCombos()
        Dim resourceManager = GNB_Resources.GNB_ComboBoxes.ResourceManager

        cmbGender.Fill(1060)
        cmbCalculationBasis.Fill(resourceManager)
        cmbPremiumFrequency.Fill(1040)
        cmbDurationCode.Fill(1769)

        cmbFundGrowthRate.Items.Clear()
        ' Concatenation gives "1%", "4%", "6%" and "8%". A saved FundGrowthRateText is later
        ' looked up against exactly these strings.
        cmbFundGrowthRate.Items.Add(1 & "%")
        cmbFundGrowthRate.Items.Add(4 & "%")
        cmbFundGrowthRate.Items.Add(6 & "%")
        cmbFundGrowthRate.Items.Add(8 & "%")

        cmbIndexationRate.Items.Clear()

        cmbIndexationRate.Items.Add(Dynamic0Percent)
        cmbIndexationRate.Items.Add(Dynamic3Percent)
        cmbIndexationRate.Items.Add(Dynamic5Percent)
        cmbIndexationRate.Items.Add(Dynamic7Percent)
        cmbIndexationRate.Items.Add(Dynamic_10Percent)

        'ONLY For BBG Product
        If ProductId = Calculator_Types.BBG Then
            ' Only BBG gets this extra rate, appended as the last entry; ResetBenefitIndexation
            ' branches on it.
            cmbIndexationRate.Items.Add(DynamicBBG)
        End If

        'This is only for other not for BBG product
        If Not ProductId = Calculator_Types.BBG Then
            ' Non-BBG lists become Keine, 1%, 3%, while BBG lists become 1%, 3%. So both defaults
            ' below land on the 1% entry: index 1 for non-BBG and index 0 for BBG.
            cmbPostClaimEscalation.Items.Add(DynamicKeine)
        End If

        cmbPostClaimEscalation.Items.Add(Dynamic_1Percent)
        cmbPostClaimEscalation.Items.Add(Dynamic_3Percent)

        If ProductId = Calculator_Types.BBG Then
            cmbPostClaimEscalation.SelectedIndex = 0
        Else
            cmbPostClaimEscalation.SelectedIndex = 1
        End If

        ' Both benefit combos share list 1761. PopulateForm treats index 1 as having the benefit
        ' and 0 as not.
        cmbBU.Fill(1761)
        cmbWaiverOfPremium.Fill(1761)

        cmbBUDeferredPeriod.Fill(resourceManager)
        cmbBUDeferredPeriod.SelectedIndex = 0

        SetupOccupationsCombo()
        SetupEducationCombo()
        SetupDeskWorkAllocationCombo()
    End Sub

#End Region

#Region "Commission"

    ''' <summary>
    ''' Each call passes twelve positional flags, one per commission option slot. KA_VA shows slots
    ''' 1 and 5, OVB shows only slot 4, and any other mode shows slots 1, 4, 5, 7, 10, 11 and 12.
    ''' </summary>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        If AppMode = "KA_VA" Then
            MainForm.BrokerCommissionConfig(True)
            MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
        ElseIf AppMode = "OVB" Then
            MainForm.BrokerCommissionConfig(True)
            MainForm.ShowBrokerCommissions(False, False, False, True, False, False, False, False, False, False, False, False)
        Else
            MainForm.BrokerCommissionConfig(True)
            MainForm.ShowBrokerCommissions(True, False, False, True, True, False, True, False, False, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Only the default app mode depends on the premium type. Regular premium enables slots 1, 4,
    ''' 5, 6, 7, 10, 11 and 12; otherwise only 1, 4, 5 and 10. KA_VA and OVB get the same flags
    ''' either way, and OVB also forces NoCommissions.
    ''' </summary>
    Protected Overrides Sub EnableBrokerCommissionOptions()
        ' Indexation Increase Commissions;

        If optRegularPremium.Checked Then
            If GetAppMode = "KA_VA" Then
                MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
                MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
            ElseIf AppMode = "OVB" Then
                MainForm.BrokerCommissionEnable(False, False, False, True, False, False, False, False, False, False, False, False)
                MainForm.ShowBrokerCommissions(False, False, False, True, False, False, False, False, False, False, False, False)
                MainForm.BrokerCommissionSelect(CommissionOptions.NoCommissions, Nothing)
            Else
                MainForm.ShowBrokerCommissions(True, False, False, True, True, True, True, False, False, True, True, True)
                MainForm.BrokerCommissionEnable(True, False, False, True, True, True, True, False, False, True, True, True)
            End If
        Else
            If GetAppMode = "KA_VA" Then
                MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
                MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
            ElseIf AppMode = "OVB" Then
                MainForm.BrokerCommissionEnable(False, False, False, True, False, False, False, False, False, False, False, False)
                MainForm.ShowBrokerCommissions(False, False, False, True, False, False, False, False, False, False, False, False)
                MainForm.BrokerCommissionSelect(CommissionOptions.NoCommissions, Nothing)
            Else
                MainForm.ShowBrokerCommissions(True, False, False, True, True, False, False, False, False, True, False, False)
                MainForm.BrokerCommissionEnable(True, False, False, True, True, False, False, False, False, True, False, False)
            End If

        End If

    End Sub

#End Region

#Region "Control Configuration"

    Protected Overrides Sub ConfigureControls()
        ' The frame title comes from GNB_Rules for the current product id.
        fmeProductDetails.Text = GNB_Rules.GetProductDisplayName(ProductId)

        'Produktlinie - IRE01
        If AppMode = "IRE01" Then
            ' In IRE01 mode the WOP percent addition and occupation class are shown, and
            ' ClearCalculationOutput re-applies the same percent-addition visibility. Other modes
            ' show a fixed German notice instead.
            lblPercentAddWOP.Visible = True
            txtPercentAddWOP.Visible = True
            lblBenefitMessage.Visible = False
            lblOccupationClass.Visible = True
            Berufsklasse.Visible = True
        Else
            lblPercentAddWOP.Visible = False
            txtPercentAddWOP.Visible = False
            lblBenefitMessage.Text = "Bitte max. Laufzeiten beachten (vgl. Vermittlerinformation)"
            lblBenefitMessage.Visible = True
        End If

        ' BBG and GNB_LePP_Orig block single premium entry. GNB_LePP hides the shortened payment
        ' term controls and the premium type choice.
        Select Case ProductId
            Case Calculator_Types.BBG
                txtSinglePremium.Enabled = False
            Case Calculator_Types.GNB_LePP
                chkShortenedPremiumPaymentTerm.Visible = False
                txtShortenedPremiumPaymentTerm.Visible = False
                lblShortenedPremiumPayment.Visible = False
                HidePremiumType()
            Case Calculator_Types.GNB_LePP_Orig
                txtSinglePremium.Enabled = False
        End Select

    End Sub

#End Region

#Region "Population"

    ''' <summary>
    ''' Loads StartInputData into the controls. The order matters, because later steps read controls
    ''' or lists set by earlier ones, and the flag, loadings and commission calls come last.
    ''' </summary>
    Protected Overrides Sub PopulateForm()
        ' QuoteRef 0 marks a new quote. It gets a title from tag 6302 and a Netto growth type,
        ' which the growth radio block further down then checks.
        If StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
            StartInputData.FundGrowthRateType = GrowthRateGroupType.Netto

        Else
            Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
        End If

        '/ Quote Details
        dtPolicyStartDate.Text = NDateToUIString(StartInputData.PolicyStartDate)

        '/ Personal
        dtDateOfBirth.Text = NDateToUIString(StartInputData.LifeAssured.DateOfBirth)
        ' A zero age is shown as blank text.
        lblDisplayAgeAtCommencement.Text = BlankForZero(StartInputData.AgeAtCommencement)


        '/ Selected Cover
        Select Case StartInputData.PremiumType
            Case PremiumType.Single
                optSinglePremium.Checked = True
            Case PremiumType.Regular
                optRegularPremium.Checked = True
            Case PremiumType.Both
                optBothPremiumTypes.Checked = True
        End Select

        If StartInputData.LifeAssured.IsNonSmoker Then
            chkIsNonSmoker.CheckState = CheckState.Checked
        Else
            chkIsNonSmoker.CheckState = CheckState.Unchecked
        End If

        cmbDurationCode.SelectedIndex = StartInputData.DurationCode

        '/ Benefits
        cmbCalculationBasis.SelectedIndex = StartInputData.CalculationBasis

        ResetControls()

        ' The retirement age or term is selected by text only after ResetControls and this setup
        ' call have run, so the match is made against the list those calls leave.
        Call SetUpRetirementAgeOrTerm(StartInputData)

        cmbRetirementAgeOrTerm.SelectedIndex = GetIndex(cmbRetirementAgeOrTerm, StartInputData.RetirementAgeOrTerm.ToString)

        '/ Set Gender
        ' Gender list put back to original data transfer values
        If (StartInputData.LifeAssured.Gender.ToInt32) = 0 Then
            cmbGender.SelectedIndex = 0
        Else
            cmbGender.SelectedIndex = 1
        End If

        ' A zero amount is shown as an empty box rather than "0".
        If StartInputData.CalculationBasisAmount = 0 Then
            txtCalculationBasisAmount.Text = String.Empty
        Else
            txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.ToString()
        End If

        ' Basis index 0 shows the amount with decimals; every other basis shows it as a whole
        ' number.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            ' Capital or Premium Mode
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        Else
            ' Monthly Mode (Gegen Einmalbetrag)
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsInteger, True)
        End If

        cmbPremiumFrequency.SelectedIndex = StartInputData.PremiumFrequency

        ' The single premium is loaded only for Single or Both. The money display mode is applied
        ' only when the amount is non-zero.
        If StartInputData.PremiumType <> PremiumType.Regular Then
            If StartInputData.SinglePremium = 0 Then
                txtSinglePremium.Text = String.Empty
            Else
                txtSinglePremium.Text = StartInputData.SinglePremium.ToString()
                txtSinglePremium.DisplayMoneyMode(DisplayType.AsDouble, True)
            End If
        End If

        ' change the combos and change the value as selected for other combos

        '/ Commission
        ' Broker commission changed from index to text
        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode, Nothing)


        ' Growth and indexation rates are restored by matching their saved text, not a stored
        ' position.
        cmbFundGrowthRate.SelectedIndex = GetIndex(cmbFundGrowthRate, StartInputData.FundGrowthRateText)

        cmbIndexationRate.SelectedIndex = GetIndex(cmbIndexationRate, StartInputData.IndexationRate)

        '/ Benefits
        ' monats rente text box should populated with BU ( ie. index id 0 ) benefit value
        txtMonatsrente.Text = BlankForZero(StartInputData.BUBenefit.SumAssured)
        cmbBUDeferredPeriod.SelectedIndex = StartInputData.BUBenefit.DeferredPeriod

        ' The BBG list is 1%, 3%. PostClaimEscalation.Two picks the second entry, and every other
        ' value picks the first.
        If ProductId = Calculator_Types.BBG Then
            If StartInputData.BUBenefit.PostClaimEscalation = PostClaimEscalation.Two Then
                cmbPostClaimEscalation.SelectedIndex = 1
            Else
                cmbPostClaimEscalation.SelectedIndex = 0
            End If
        Else
            ' The non-BBG list starts with DynamicKeine, so the saved escalation is used directly
            ' as a list position.
            cmbPostClaimEscalation.SelectedIndex = Convert.ToInt32(StartInputData.BUBenefit.PostClaimEscalation)
        End If


        ' Each occupation lookup runs only for a positive id. A zero id leaves that combo as it
        ' was.
        If StartInputData.LifeAssured.OccupationDetails.OccupationId > 0 Then
            cmbOccupation.SelectedItem = Occupations.Find(Function(item As Occupation) item.Id = StartInputData.LifeAssured.OccupationDetails.OccupationId)
        End If

        If StartInputData.LifeAssured.OccupationDetails.Education > 0 Then
            cmbEducation.SelectedItem = Education.Find(Function(item As LevelOfEducation) item.Id = StartInputData.LifeAssured.OccupationDetails.Education)
        End If

        If StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation > 0 Then
            cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(Function(item As DeskWorkAllocation) item.Id = StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation)
        End If

        ' The class check is greater than -1, so class 0 still loads the details and fills the
        ' label.
        If StartInputData.LifeAssured.OccupationDetails.OccupationClass > -1 Then
            GetOccupationDetails(StartInputData)
            lblOccupationClass.Text = StartInputData.LifeAssured.OccupationDetails.OccupationClass.ToString
        End If

        ' The flag stays True only while the growth radio buttons change and the growth groups
        ' refresh, and is reset right after.
        _UIUpdating_ = True

        ' Set Fund Growth Rate Type, as user may have selected before moving onto another quote
        If StartInputData.FundGrowthRateType = GrowthRateGroupType.Brutto Then
            optBrutto.Checked = True
        Else
            optNetto.Checked = True

        End If
        RefreshGrowthGroups(StartInputData)
        _UIUpdating_ = False

        CheckLoadings()

        ' Need to make sure the SumAssured calculation is done before the next block
        cmbBU.SelectedIndex = Convert.ToInt32(IIf(StartInputData.BUBenefit.HasBenefit, 1, 0))
        txtBU_PerMilleAddition.Text = BlankForZero(StartInputData.BUBenefit.PerMilleAdd)
        txtBU_PerMilleDuration.Text = BlankForZero(StartInputData.BUBenefit.PerMilleDur)
        txtBU_PercentAdd.Text = BlankForZero(StartInputData.BUBenefit.PercentAdd)
        cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, StartInputData.BUBenefit.ClaimEndAge.ToString)

        ' The IRE01 WOP percent addition is loaded only for a rated WOP benefit, while
        ' txtWOP_PercentAdd below is always loaded.
        If StartInputData.WOPBenefit.HasRating Then
            txtPercentAddWOP.Text = BlankForZero(StartInputData.WOPBenefit.PercentAdd)
        End If

        ' One saved flag drives the check box's enabled, checked and visible states. The term text
        ' is written even when the flag is off.
        chkShortenedPremiumPaymentTerm.Enabled = StartInputData.ShortenedPremiumPaymentCheck
        txtShortenedPremiumPaymentTerm.Visible = StartInputData.ShortenedPremiumPaymentCheck
        chkShortenedPremiumPaymentTerm.Checked = StartInputData.ShortenedPremiumPaymentCheck
        txtShortenedPremiumPaymentTerm.Text = StartInputData.ShortenedPremiumPaymentTerm.ToString

        cmbGuaranteedPeriod.SelectedIndex = GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString)

        ' Runs before the WOP selection so the list holds the saved rate's text. It runs again
        ' afterwards, and that second rebuild keeps the selection by index.
        ResetBenefitIndexation()

        ' Benefit Combos - BU
        If StartInputData.WOPBenefit.HasBenefit Then
            cmbWaiverOfPremium.SelectedIndex = 1
            CmbWopIndexationRate.SelectedItem = StartInputData.WOPBenefit.IndexationRate.WOPIndexationToString
        Else
            cmbWaiverOfPremium.SelectedIndex = 0
        End If

        txtWOP_PercentAdd.Text = BlankForZero(StartInputData.WOPBenefit.PercentAdd)

        ResetBenefitIndexation()

        ' Runs last because its choice depends on the premium type radio set earlier.
        Call EnableBrokerCommissionOptions()

    End Sub

    ''' <summary>
    ''' cmb_PreClaimIndexation & cmb_PostClaimIndexation
    ''' i.e. Indexation relief on benefits future claim payments
    ''' The list should be 1 less than the product indexation rate
    ''' </summary>
    ''' <remarks>
    ''' Called from PopulateForm and cmbIndexationRate_SelectedIndexChanged
    ''' </remarks>
    Private Sub ResetBenefitIndexation()
        ' Benefit Indexation controls
        Dim input As GNB_Input = GetQuoteInput()
        ' Holds the product rate as a number: -1 for DynamicBBG, otherwise the rate's percent
        ' value.
        Dim prodIndexation As Integer
        Dim selectedIndex As Integer

        If input.IndexationRate = DynamicBBG Then
            prodIndexation = -1

        Else
            prodIndexation = input.IndexationRate.PercentToInt16
        End If

        ' WOP_IndexationRate
        With CmbWopIndexationRate

            ' set the level of pre claim indexation from the selected product indexation
            If .Items.Count = 0 Then selectedIndex = 0 Else selectedIndex = .SelectedIndex

            .Items.Clear()

            If input.IndexationRate = DynamicBBG Then
                .Items.Add(DynamicBBG)
                .Items.Add(DynamicKeine)
                .Items.Add(Dynamic_1Percent)
            Else
                ' Keine, 1% and 3% are always offered, and each higher rate is added only once the
                ' product rate reaches it. A 7% product gives Keine, 1%, 3%, 5%, 7%, while 0% or
                ' 3% gives just the first three.
                .Items.Add(DynamicKeine)
                .Items.Add(Dynamic_1Percent)
                .Items.Add(Dynamic_3Percent)
                If prodIndexation >= 5 Then
                    .Items.Add(Dynamic_5Percent)
                    If prodIndexation >= 7 Then
                        .Items.Add(Dynamic_7Percent)
                        If prodIndexation >= 10 Then
                            .Items.Add(Dynamic_10Percent)
                        End If
                    End If
                End If
            End If

            ' A kept position past the new end falls back to 0. For example, index 4 (7%) becomes
            ' Keine when the product drops to 5% and the list shrinks to four entries. A kept -1
            ' passes the check and leaves nothing selected.
            If selectedIndex < .Items.Count Then .SelectedIndex = selectedIndex Else .SelectedIndex = 0

        End With

        ' PreClaimIndexation
        With cmbPreClaimIndexation

            .Items.Clear()

            ' Each product rate maps to exactly one pre-claim entry. For example, 3% gives
            ' Dynamic_1_5Percent, 10% gives Dynamic_5Percent, and BBG gives Dynamic_1Percent.
            Select Case input.IndexationRate

                Case Dynamic0Percent
                    .Items.Add(DynamicKeine)

                Case Dynamic3Percent
                    .Items.Add(Dynamic_1_5Percent)

                Case Dynamic5Percent
                    .Items.Add(Dynamic_2_5Percent)

                Case Dynamic7Percent
                    .Items.Add(Dynamic_3_5Percent)

                Case Dynamic_10Percent
                    .Items.Add(Dynamic_5Percent)

                Case DynamicBBG
                    .Items.Add(Dynamic_1Percent)

            End Select

            ' The single entry is selected only when a rate is set.
            If input.IndexationRate <> String.Empty Then .SelectedIndex = 0

        End With

    End Sub

    Protected Overrides Function IsRated() As Boolean
        ' And evaluates both sides. The quote counts as rated only with WOP selected and a WOP
        ' percent addition above zero.
        Return cmbWaiverOfPremium.SelectedIndex = 1 And txtPercentAddWOP.Text.ToDouble > 0
    End Function

#End Region

#Region "Resets"

    Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        ' Does nothing unless results tab 4 is present. Otherwise it blanks the result values,
        ' hides the tab and restores the IRE01-dependent visibility.
        If TabMain1.TabPages.Contains(Tab4) Then
            fmeRetireResult.Visible = False
            lblGuarMatVal.Text = String.Empty
            lblMonthlyAnnVal.Text = String.Empty
            lblGuaranteedMonthlyAnnVal.Text = String.Empty
            lblPremVal.Text = String.Empty
            lblMatVal.Text = String.Empty
            lblDynamicGesamtrenteVal.Text = String.Empty
            lblSinglePremAmt.Text = String.Empty

            ShowTabPages(4, False)
            If AppMode = "IRE01" Then
                lblPercentAddWOP.Visible = True
                txtPercentAddWOP.Visible = True
            Else
                lblPercentAddWOP.Visible = False
                txtPercentAddWOP.Visible = False
            End If
            ' Returning the commission to VP is optional per caller. The main form is told about
            ' the cleared output in every case.
            If resetBrokerCommission Then MainForm.BrokerCommissionSelect(CommissionOptions.VP, Nothing)
            MainForm.QuoteOutputCleared()

        End If
    End Sub

#End Region

#Region "Quote Validation"

    Protected Overrides Sub EnableCalculation()
        Dim input = GetQuoteInput()
        ' Calculation is enabled exactly when GNB_Rules accepts the input currently read from the
        ' controls.
        MainForm.EnableCalculation(GNB_Rules.IsValidQuoteInput(input).IsValid)
    End Sub

#End Region

#Region "Show Cobes"
    ''' <summary>
    ''' The cobe group is visible only in IRE01 mode.
    ''' </summary>
    Private Sub ShowCobes()
        If GetAppMode() = "IRE01" Then
            GrpCobe.Visible = True
        Else
            GrpCobe.Visible = False
        End If

    End Sub

#End Region

End Class
End Namespace

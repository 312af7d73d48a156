' Fills the GNR quote form from stored input and keeps its controls consistent as the input
' changes. PopulateForm loads StartInputData into the controls. RefreshForm runs when the input
' differs from LastCalculationInputData or a refresh is forced: it clears old results, resets
' fund, growth-rate, benefit and loading controls, and finally decides whether calculation may
' run. Most methods start from a fresh GetQuoteInput result, ask rule functions what is allowed,
' and then enable, check or hide controls to match; tab pages move in ranges through ShowTabPages.
' Option Compare Text makes string comparisons such as the AppMode checks case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.TalriLia.Products.GNR
Imports SyraNor.Quotes.TalriLia.Products.GNR.GNR_Rules
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.UI.Utils

Namespace Products.GNR
    Partial Friend Class FrmGNR
        Inherits BaseClasses.QuoteForm

#Region " Methods inherited from QuoteForm "

        ''' <summary>
        ''' Configures controls on the form.
        ''' </summary>
        ''' <remarks>
        ''' Configure any static controls here, eg. those whose values do not change at run time.
        ''' Dynamic controls should be configured in PopulateForm, etc.
        ''' </remarks>
        Protected Overrides Sub ConfigureControls()
            ' Only AppMode "IRE01" lets the WOP per-mille and percent fields take the tab stop and
            ' shows the occupation class labels; the other branch turns tab stops off and leaves
            ' label visibility unchanged.
            If AppMode = "IRE01" Then
                txtWOP_PerMilleAddition.TabStop = True
                txtWOP_PerMilleDuration.TabStop = True
                txtWOP_PercentAdd.TabStop = True
                lblOccupationClass.Visible = True
                Berufsklasse.Visible = True
            Else 'Current spec RE01
                txtWOP_PerMilleAddition.TabStop = False
                txtWOP_PerMilleDuration.TabStop = False
                txtWOP_PercentAdd.TabStop = False
            End If
            fmeProductDetails.Text = GNR_Rules.GetProductDisplayName
            fmeProductDetails.Visible = True
            cmbWaiverOfPremium.Enabled = True
            dtPolicyStartDate.Text = GetDefaultPolicyStartDate.ToString

            ' Calculation basis index 0 shows the amount with decimals and every other basis shows
            ' whole numbers; PopulateForm repeats this rule after loading the stored basis.
            If cmbCalculationBasis.SelectedIndex = 0 Then
                txtCalculationBasisAmount.DisplayMoneyMode(modEnums.DisplayType.AsDouble, True)
            Else
                txtCalculationBasisAmount.DisplayMoneyMode(modEnums.DisplayType.AsInteger, True)
            End If
            ' These are defaults for a fresh form; PopulateForm may overwrite them from stored
            ' input.
            cmbIndexationRate.SelectedIndex = 1
            optRegularPremium.Checked = True
            lblGuaranteedPeriod.Text = "Qualifizierte Hinterbliebenenabsicherung:"
        End Sub

        ''' <summary>
        ''' Fills the form with data.
        ''' </summary>
        ''' <remarks>Called when the form is initialised and when editing a completed quote.</remarks>
        Protected Overrides Sub PopulateForm()
            Dim strGenderCode As String = String.Empty
            ' A QuoteRef of 0 marks a quote that has not been saved, so the title comes from a
            ' label tag rather than the stored name and description.
            If StartInputData.QuoteRef = 0 Then
                Me.Text = GetLabelForTag(6302)
            Else
                Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
            End If

            txtVorname.Text = StartInputData.LifeAssured.FirstName
            txtNachname.Text = StartInputData.LifeAssured.Surname
            dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString

            dtDateofBirth.Text = StartInputData.LifeAssured.DateOfBirth.NDateToUIString

            ' Age at commencement is shown and checked only when both the birth date and the start
            ' date produce non-empty display strings; otherwise the label keeps its previous text.
            If Not String.IsNullOrEmpty(StartInputData.LifeAssured.DateOfBirth.NDateToUIString) And
              Not String.IsNullOrEmpty(StartInputData.PolicyStartDate.NDateToUIString) Then
                lblDisplayAgeAtCommencement.Text = StartInputData.AgeAtCommencement.ToString
                IsValid_AgeAtCommencement(StartInputData)
            End If

            ' Runs before the premium type radios are set below, so the stored premium type
            ' decides which radio ends up checked, while the enabled states set here remain.
            SetDisplayBasedOnAgeAtEntry()

            ' Gender value 0 selects the first entry; any other value selects the second.
            If StartInputData.LifeAssured.Gender.ToInt32 = 0 Then
                cmbGender.SelectedIndex = 0
            Else
                cmbGender.SelectedIndex = 1
            End If

            If StartInputData.LifeAssured.IsNonSmoker Then
                chkIsNonSmoker.CheckState = CheckState.Checked
            Else
                chkIsNonSmoker.CheckState = CheckState.Unchecked
            End If

            'Premium values
            Select Case StartInputData.PremiumType
                Case PremiumType.Single
                    optSinglePremium.Checked = True
                Case PremiumType.Regular
                    optRegularPremium.Checked = True
                Case PremiumType.BothSingleAndRegular
                    optBothPremiumTypes.Checked = True
            End Select

            ' Frequency and duration codes are used directly as list positions, so each list's
            ' order must match the stored numeric codes.
            cmbPremiumFrequency.SelectedIndex = StartInputData.PremiumFrequency
            cmbDurationCode.SelectedIndex = StartInputData.DurationCode

            ' Only saved quotes rebuild the retirement age list here, before the stored age or
            ' term is looked up in it.
            If StartInputData.QuoteRef > 0 Then
                SetupRetireAge()
            End If

            cmbRetirementAgeOrTerm.SelectedIndex = GetIndex(cmbRetirementAgeOrTerm, StartInputData.RetirementAgeOrTerm.ToString)
            cmbGuaranteedPeriod.SelectedIndex = GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString)
            ' RefreshCalculationBasis clears and refills the basis list, so the stored basis has
            ' to be selected after it; a selection made before the refill would be lost with the
            ' cleared items.
            RefreshCalculationBasis()
            cmbCalculationBasis.SelectedIndex = StartInputData.CalculationBasis

            txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.BlankForZero

            If cmbCalculationBasis.SelectedIndex = 0 Then
                txtCalculationBasisAmount.DisplayMoneyMode(modEnums.DisplayType.AsDouble, True)
            Else
                txtCalculationBasisAmount.DisplayMoneyMode(modEnums.DisplayType.AsInteger, True)
            End If

            txtSinglePremium.Text = StartInputData.SinglePremium.BlankForZero
            ' Payment mode is selected only when one was stored; otherwise the combo keeps its
            ' current selection.
            If StartInputData.spPaymentMode.HasValue Then
                cbSPpaymentMode.SelectedIndex = StartInputData.spPaymentMode.Value
            End If
            ' The single premium follows the same decimal or whole-number display rule as the
            ' calculation basis amount.
            If cmbCalculationBasis.SelectedIndex = 0 Then
                txtSinglePremium.DisplayMoneyMode(modEnums.DisplayType.AsDouble, True)
            Else
                txtSinglePremium.DisplayMoneyMode(modEnums.DisplayType.AsInteger, True)
            End If
            ' Any non-zero stored value checks the box. For example, -1 becomes 1 after
            ' multiplying by -1 and is checked, while 0 stays 0 and is unchecked.
            If StartInputData.ShortPaymentTermCheck * -1 <> 0 Then
                chkShortPaymentTerm.CheckState = CheckState.Checked
            Else
                chkShortPaymentTerm.CheckState = CheckState.Unchecked
            End If
            txtShortenedPremiumPaymentTerm.Text = StartInputData.ShortenedPremiumPaymentTerm.BlankForZero

            cmbIndexationRate.SelectedIndex = GetIndex(cmbIndexationRate, StartInputData.IndexationRate)
            ' Index 1 means the WOP benefit is present and index 0 means it is absent; cmbBU below
            ' follows the same convention.
            cmbWaiverOfPremium.SelectedIndex = Convert.ToInt32(IIf(StartInputData.WOPBenefit.HasBenefit, 1, 0))
            cmbGuaranteedPeriod.SelectedIndex = GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString)

            'Set Occpuation data
            'Occupation
            If StartInputData.LifeAssured.OccupationDetails.OccupationId > 0 Then
                ' Occupation, education and desk work allocation are selected only for positive
                ' stored ids, by taking the first item in each lookup list whose Id matches.
                cmbOccupation.SelectedItem = Occupations.Find(Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.OccupationId)
            End If

            'Education
            If StartInputData.LifeAssured.OccupationDetails.Education > 0 Then
                cmbEducation.SelectedItem = Education.Find(Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.Education)
            End If

            'Work Allocation
            If StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation > 0 Then
                cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(
            Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation)
            End If

            'Berufsklasse
            If StartInputData.LifeAssured.OccupationDetails.OccupationClass > -1 Then
                ' An occupation class of 0 or more triggers GetOccupationDetails first, so the
                ' label shows the class as it stands after that call.
                GetOccupationDetails(StartInputData)
                lblOccupationClass.Text = StartInputData.LifeAssured.OccupationDetails.OccupationClass.ToString
            End If

            ' Restores the stored broker commission on the main form.
            MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode, Nothing)

            ' Prevent these loadings from being cobe'ed from above
            txtWOP_PerMilleAddition.Text = String.Empty
            txtWOP_PerMilleDuration.Text = String.Empty

            ' The WOP percent loading and all BU loadings come from stored input, unlike the WOP
            ' per-mille pair that is emptied just above.
            txtWOP_PercentAdd.Text = StartInputData.WOPBenefit.PercentAdd.BlankForZero
            txtBU_PerMilleAddition.Text = StartInputData.BUBenefit.PerMilleAdd.BlankForZero
            txtBU_PerMilleDuration.Text = StartInputData.BUBenefit.PerMilleDur.BlankForZero
            txtBU_PercentAdd.Text = StartInputData.BUBenefit.PercentAdd.BlankForZero
            txtMonatsrente.Text = StartInputData.BUBenefit.SumAssured.BlankForZero
            cmbBU.SelectedIndex = IIf(StartInputData.BUBenefit.HasBenefit, 1, 0)
            ' Deferred period and post-claim escalation are stored as list positions and selected
            ' directly.
            cmbBUDeferredPeriod.SelectedIndex = StartInputData.BUBenefit.DeferredPeriod
            cmbPostClaimEscalation.SelectedIndex = StartInputData.BUBenefit.PostClaimEscalation
            CmbWopIndexationRate.SelectedItem = StartInputData.WOPBenefit.IndexationRate.WOPIndexationToString
            SetUpBURetirementAge(StartInputData)
            ' Sets the fund radio and fund percentages from the stored FundSelection before growth
            ' rates are set.
            PopulateFunds(StartInputData)
            SetGrowthRates(StartInputData)
            cmbFundGrowthRate.SelectedIndex = GetIndex(cmbFundGrowthRate, StartInputData.FundGrowthRateText)

            'Annuity Type
            cmbAnnuityType.SelectedIndex = StartInputData.AnnuityType

            'Calc Set
            Select Case StartInputData.FundGrowthRateType
                ' Gross rates check optBrutto and net rates check optNetto; any other type leaves
                ' both radios as they are.
                Case GrowthRateGroupType.GrossRates
                    optBrutto.Checked = True
                Case GrowthRateGroupType.NetRates
                    optNetto.Checked = True
            End Select
        End Sub


        ''' <summary>
        ''' Each fund's percentage goes into the combo box named "cb" plus the fund type name,
        ''' searched for in grpSingleFunds and its nested controls. The (0) index requires such a
        ''' combo to exist for every fund type. SelectedIndex 0 picks the first list entry, which is
        ''' the added percentage when the list started empty.
        ''' </summary>
        Private Sub PopulateSingleFunds(ByVal startInputData As GNR_Input)
            For Each portfolioFund As Fund In startInputData.Funds
                Dim cb As ComboBox = DirectCast(grpSingleFunds.Controls.Find("cb" & portfolioFund.type.ToString, True)(0), ComboBox)
                cb.Items.Add(portfolioFund.percentage)
                cb.SelectedIndex = 0
            Next
        End Sub
        Private Sub PopulateFunds(ByVal startInputData As GNR_Input)
            ' A default FENTATIA share of 5 is set first. Only the SingleFundsWithFENTATIA case replaces it
            ' with the stored percentage.
            cb_SF_FENTATIA.Items.Add("5")
            cb_SF_FENTATIA.SelectedIndex = 0


            ' With no stored FundSelection, no fund radio is checked and only the default FENTATIA
            ' share is set.
            If startInputData.FundSelection.HasValue Then
                Select Case startInputData.FundSelection.Value
                    Case FundSelection.SingleFundsOnly
                        rbSF.Checked = True
                        PopulateSingleFunds(startInputData)
                    Case FundSelection.SingleFundsWithFENTATIA
                        rbUWPwithSF.Checked = True
                        PopulateSingleFunds(startInputData)
                        ' The default 5 is removed so that the stored FENTATIA percentage is the
                        ' only entry.
                        cb_SF_FENTATIA.Items.Clear()
                        cb_SF_FENTATIA.Items.Add(startInputData.FENTATIAFundPercentage)
                        cb_SF_FENTATIA.SelectedIndex = 0
                    Case FundSelection.AssetProteGenerationWEightFund
                        rbUWPwithAPM.Checked = True
                        ' The combined APM option sets both percentages as combo text rather than
                        ' adding list items.
                        cbApm.Text = startInputData.APMFundPercentage
                        cbFentatiaApm.Text = startInputData.FENTATIAFundPercentage
                    Case FundSelection.FENTATIAFundsOnly
                        rbFENTATIA.Checked = True
                    Case FundSelection.AssetProtegenerationWeightFundOnly
                        rbAPM.Checked = True
                End Select
            End If

        End Sub

        ''' <summary>
        ''' Does nothing while SuppressEvents is set. Result labels are cleared, and broker
        ''' commission is optionally reset to VP, only when the results page _SSTab1_TabPage3 is
        ''' currently in the tab control. MainForm.QuoteOutputCleared is called in both cases.
        ''' </summary>
        Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
            If SuppressEvents = False Then

                If SSTab1.TabPages.Contains(_SSTab1_TabPage3) Then
                    If resetBrokerCommission Then
                        MainForm.BrokerCommissionSelect(CommissionOptions.VP, Nothing)
                    End If

                    lblMatVal.Text = String.Empty
                    lblPremVal.Text = String.Empty
                    lblMonthlyAnnVal.Text = String.Empty
                    lblDynamicGesamtrenteVal.Text = String.Empty
                    lblSinglePremAmt.Text = String.Empty
                    lblValueWOP.Text = String.Empty

                    ' Hides pages 4 and 3, because hiding works from page 4 down to the given
                    ' index.
                    ShowTabPages(3, False)
                End If
                MainForm.QuoteOutputCleared()
            End If

        End Sub

        ''' <summary>
        ''' AndAlso stops at the first failing check, so later validators run only when the earlier
        ''' ones pass; calculation is enabled only when all five succeed.
        ''' </summary>
        Protected Overrides Sub EnableCalculation()
            Dim quoteInput As GNR_Input = GetQuoteInput()

            MainForm.EnableCalculation(
            IsValidQuoteInput(quoteInput).IsValid AndAlso
             IsValid_Loadings(quoteInput) AndAlso
             IsValid_Age_Or_Term(quoteInput).IsValid AndAlso
             IsValid_LifeAssuredFirstName(quoteInput).IsValid AndAlso
             IsValid_LifeAssuredSurname(quoteInput).IsValid
             )
        End Sub

        ''' <summary>
        ''' Rebuilds the calculation basis list from GNR_ComboBoxes resources: the BU list when
        ''' IsAllowed_BUCalculationBasis holds, otherwise the default list. The selected index is
        ''' the CalculationBasis value, so the list entries must line up with the enum values.
        ''' </summary>
        Private Sub RefreshCalculationBasis()
            Dim quoteInput As GNR_Input = GetQuoteInput()
            Dim resMgr As System.Resources.ResourceManager = GNR_ComboBoxes.ResourceManager

            cmbCalculationBasis.Items.Clear()

            If IsAllowed_BUCalculationBasis(quoteInput) Then
                cmbCalculationBasis.Fill(resMgr, "cmbCalculationBasisBU")
            Else
                cmbCalculationBasis.Fill(resMgr)
                ' if 5, set to regular ( BU is allowed, but now its not - user changed data)
                If quoteInput.CalculationBasis = CalculationBasis.BURente Then
                    ' Falls back to RegularPremium so the selection below no longer uses the
                    ' BURente value once that basis is not offered.
                    quoteInput.CalculationBasis = CalculationBasis.RegularPremium
                End If
            End If

            cmbCalculationBasis.SelectedIndex = quoteInput.CalculationBasis
        End Sub


        ''' <summary>
        ''' Runs only when events are not suppressed and either forceRefresh is set or the input
        ''' differs from the last snapshot. With forceRefresh True, OrElse skips
        ''' IsQuoteInputChanged, so the snapshot is not updated. The steps clear results, optionally
        ''' clear benefit options, reset fund and growth-rate options, refresh benefits and
        ''' loadings, and decide on calculation last, after the controls have been adjusted.
        ''' </summary>
        Protected Overrides Sub RefreshForm(ByVal resetBrokerCommission As Boolean, ByVal resetZusatzoptionen As Boolean, ByVal forceRefresh As Boolean)
            If SuppressEvents = False Then
                If forceRefresh OrElse IsQuoteInputChanged(GetQuoteInput()) Then
                    ClearCalculationOutput(resetBrokerCommission)
                    If resetZusatzoptionen Then
                        BenefitOptionsClear()
                    End If
                    ShowFENTATIAOptions()
                    SetGrowthRates(Nothing)
                    BenefitOptionsRefreshControls()
                    CheckLoadings()
                    EnableCalculation()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Shows the cobe group only in AppMode "IRE01".
        ''' </summary>
        Private Sub ShowCobes()
            If GetAppMode() = "IRE01" Then
                GrpCobe.Visible = True
            Else
                GrpCobe.Visible = False
            End If
        End Sub

#End Region

#Region "Controls Visibility"

        ''' <summary>
        ''' Hides page 1 and every later page when there is no start date, the start date lies more
        ''' than three months before today, or the personal details fail validation. Otherwise it
        ''' sets the benefit combos' enabled states, BU options and ratings, then shows page 1 when
        ''' either benefit check passes.
        ''' </summary>
        Private Sub BenefitOptionsRefreshControls()
            Dim strAPMFundRestrictions As String = String.Empty
            Dim quoteInput As GNR_Input = GetQuoteInput()

            If quoteInput.PolicyStartDate.HasValue = False Then
                ShowTabPages(1, False)
            ElseIf quoteInput.PolicyStartDate.Value < Today.AddMonths(-3) Then
                ShowTabPages(1, False)
            ElseIf IsValid_Personal_Details(quoteInput).IsValid Then
                Dim bUAllowed As Boolean = IsSelectable_BU(quoteInput)
                Dim wOPAllowed As Boolean = IsAllowed_BU(quoteInput)
                Dim wOPSelectable As Boolean = IsSelectable_WaiverOfPremium(quoteInput)

                cmbWaiverOfPremium.Enabled = wOPSelectable
                cmbBU.Enabled = bUAllowed

                ' A BURente calculation basis forces the BU benefit on, and quoteInput is fetched
                ' again so the checks below use a GetQuoteInput result taken after that change.
                If quoteInput.CalculationBasis = CalculationBasis.BURente Then
                    cmbBU.SelectedIndex = 1
                    quoteInput = GetQuoteInput()
                End If

                CmbWopIndexationRate.Enabled = quoteInput.WOPBenefit.HasBenefit

                SetBUOptions(quoteInput)
                SetUpRatings(quoteInput)

                ' Fetched again after SetBUOptions and SetUpRatings so the rider decision below
                ' uses the latest GetQuoteInput result.
                quoteInput = GetQuoteInput()

                'RIDER TOGGLE
                ShowTabPages(2, (quoteInput.HasBenefits AndAlso AppMode = "IRE01" AndAlso Not quoteInput.PremiumType = PremiumType.BothSingleAndRegular))

                ' wOPAllowed holds the IsAllowed_BU result and wOPSelectable holds the waiver
                ' check; either one is enough to show page 1 together with page 0.
                If wOPAllowed Or wOPSelectable Then
                    ShowTabPages(1, True)
                Else
                    ShowTabPages(1, False)
                End If
            Else
                ShowTabPages(1, False)
            End If

            ' Page 2's visibility is settled by this final call. It is shown, with pages 0 and 1,
            ' only when BU or waiver has a non-zero selection, AppMode is "IRE01" and gross rates
            ' are chosen; otherwise pages 4 down to 2 are hidden. For example, BU index 0 plus
            ' waiver index 1 gives 1, which passes the first test.
            Dim cobesVisible As Boolean = False
            If ((cmbBU.SelectedIndex + cmbWaiverOfPremium.SelectedIndex) > 0) And (AppMode = "IRE01") And (optBrutto.Checked = True) Then
                cobesVisible = True
            End If
            ShowTabPages(2, cobesVisible)

        End Sub
        ''' <summary>
        ''' Resets both benefit combos to index 0 and empties the WOP loading fields, but only while
        ''' events are not suppressed.
        ''' </summary>
        Private Sub BenefitOptionsClear()
            If SuppressEvents = False Then
                cmbBU.SelectedIndex = 0
                cmbWaiverOfPremium.SelectedIndex = 0
                txtWOP_PerMilleAddition.Text = String.Empty
                txtWOP_PerMilleDuration.Text = String.Empty
                txtWOP_PercentAdd.Text = String.Empty
            End If
        End Sub
        ''' <summary>
        ''' When the input has changed, the last-calculated data is replaced with that input, so
        ''' later comparisons report only further changes.
        ''' </summary>
        Private Function IsQuoteInputChanged(ByVal quoteInput As GNR_Input) As Boolean
            ' A second call with the same input finds it equal to the stored snapshot and returns
            ' False.
            Dim isChanged As Boolean = Not LastCalculationInputData.IsEqual(quoteInput)

            If isChanged Then
                LastCalculationInputData = quoteInput
            End If

            Return isChanged
        End Function

        ''' <summary>
        ''' Showing works upward from page 0 to refIndex and hiding works downward from page 4 to
        ''' refIndex, so each show also shows the earlier pages and each hide also hides the later
        ''' ones. For example, ShowTabPages(2, True) shows pages 0, 1 and 2, and ShowTabPages(1,
        ''' False) hides pages 4, 3, 2 and 1.
        ''' </summary>
        Public Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)
            Dim arrayIndex As Integer = 0

            If show Then
                For arrayIndex = 0 To refIndex
                    ShowTabPage(arrayIndex, True)
                Next arrayIndex
            Else
                For arrayIndex = 4 To refIndex Step -1
                    ShowTabPage(arrayIndex, False)
                Next arrayIndex
            End If
        End Sub
        ''' <summary>
        ''' Maps an index to its tab page. In any mode other than "IRE01", pages 2 and 4 are hidden
        ''' even when asked to show, and indices outside 0 to 4 do nothing.
        ''' </summary>
        Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
            Select Case pageIndex
                Case 0
                    TabPageShowHide(SSTab1, _SSTab1_TabPage0, showPage)
                Case 1
                    TabPageShowHide(SSTab1, _SSTab1_TabPage1, showPage)
                Case 2
                    If showPage AndAlso AppMode = "IRE01" Then
                        TabPageShowHide(SSTab1, _SSTab1_TabPage2, showPage)
                    Else
                        TabPageShowHide(SSTab1, _SSTab1_TabPage2, False)
                    End If
                Case 3
                    TabPageShowHide(SSTab1, _SSTab1_TabPage3, showPage)
                Case 4
                    If showPage AndAlso AppMode = "IRE01" Then
                        TabPageShowHide(SSTab1, _SSTab1_TabPage4, showPage)
                    Else
                        TabPageShowHide(SSTab1, _SSTab1_TabPage4, False)
                    End If
            End Select
        End Sub
#End Region

#Region "Premium "
        ''' <summary>
        ''' Acts only in AppMode "IRE01". The WOP per-mille fields are disabled and emptied whenever
        ''' single premium is not checked, and this method never enables them. The WOP percent field
        ''' is enabled only when the waiver combo is at index 1 and is emptied otherwise.
        ''' </summary>
        Private Sub CheckLoadings()
            If AppMode = "IRE01" Then
                If Not optSinglePremium.Checked Then
                    txtWOP_PerMilleAddition.Enabled = False
                    txtWOP_PerMilleDuration.Enabled = False
                    ' No value as these are cobe's and should not be saved in database
                    txtWOP_PerMilleAddition.Text = String.Empty
                    txtWOP_PerMilleDuration.Text = String.Empty
                End If

                If cmbWaiverOfPremium.SelectedIndex = 1 Then
                    txtWOP_PercentAdd.Enabled = True
                Else
                    txtWOP_PercentAdd.Enabled = False
                    txtWOP_PercentAdd.Text = String.Empty
                End If
            End If
        End Sub

        ''' <summary>
        ''' Sets which premium type radios may be chosen from the regular and single premium rules,
        ''' moving the check to an allowed option. If neither rule passes, single premium keeps its
        ''' previous enabled and checked state. A restriction to single premium then forces single
        ''' premium and disables the whole options frame; otherwise the frame is enabled.
        ''' </summary>
        Private Sub SetDisplayBasedOnAgeAtEntry()

            Dim quoteInput As GNR_Input = GetQuoteInput()

            If IsRegularPremiumAllowed(quoteInput).IsValid Then
                optRegularPremium.Enabled = True

                If IsSinglePremiumAllowed(quoteInput).IsValid Then

                    optSinglePremium.Enabled = True
                    optBothPremiumTypes.Enabled = True
                Else

                    optSinglePremium.Enabled = False
                    optBothPremiumTypes.Enabled = False
                    ' Regular is the only allowed type here, so it is checked if another option
                    ' was.
                    If Not optRegularPremium.Checked Then
                        optRegularPremium.Checked = True
                    End If
                End If
            Else
                optRegularPremium.Enabled = False
                optBothPremiumTypes.Enabled = False
                If IsSinglePremiumAllowed(quoteInput).IsValid Then

                    optSinglePremium.Enabled = True
                    If Not optSinglePremium.Checked Then
                        optSinglePremium.Checked = True
                    End If
                End If
            End If

            If IsRestrictedToSinglePremium(quoteInput) Then
                optSinglePremium.Checked = True
            End If
            fmeQuoteOptions.Enabled = Not IsRestrictedToSinglePremium(quoteInput)
        End Sub

#End Region 'Premium

#Region "Offer Results"
        ''' <summary>
        ''' Shows or hides the benefit page from the amount-based benefit options, and on every
        ''' branch that acts also sets the rider page through SetPolicyRiders. While SuppressEvents
        ''' is set no branch runs, but the single premium check at the end still applies.
        ''' </summary>
        Private Sub ShowZusatzoptionen()
            Dim APMFundRestrictions As String = String.Empty
            Dim quoteInput As GNR_Input = GetQuoteInput()
            Dim wOPSelectable As BenefitOptions
            Dim bUAllowed As BenefitOptions = AllowableBenefitsForAmount(quoteInput)

            Dim showCobeHeading() As Boolean = {True, False, False, False, False}

            If SuppressEvents Then
            ElseIf wOPSelectable = BenefitOptions.None Or bUAllowed = BenefitOptions.None Then
                ShowTabPages(1, False)
                SetPolicyRiders()
            ElseIf wOPSelectable = BenefitOptions.Optional And bUAllowed <> BenefitOptions.Mandatory Then
                ShowTabPages(1, False)
                SetPolicyRiders()
            ElseIf (wOPSelectable = BenefitOptions.Mandatory) And (bUAllowed = BenefitOptions.Mandatory Or bUAllowed = BenefitOptions.All) Then
                If IsValid_Personal_Details(quoteInput).IsValid Then
                    ShowTabPages(1, True)
                    SetPolicyRiders()
                    If Not GetPremiumType() = PremiumType.Single Then
                        cmbWaiverOfPremium.Enabled = True
                    Else
                        cmbWaiverOfPremium.Enabled = False
                    End If
                End If
            Else
                If IsValid_Personal_Details(quoteInput).IsValid Then
                    ShowTabPages(1, True)
                    SetPolicyRiders()
                End If
            End If

            ' A checked single premium hides page 1 and all later pages, whatever the branches
            ' above decided.
            If optSinglePremium.Checked Then
                ShowTabPages(1, False)
            End If
        End Sub

        ''' <summary>
        ''' The minimum comes from GetMinimumPremiumBasedOn for the selected frequency and is
        ''' rounded to a whole number by CInt. Only an amount below it shows a message, chosen by
        ''' frequency index 0 to 3; other indices show nothing.
        ''' </summary>
        Private Sub ShowPremiumLimits(ByVal premAmount As Double)

            Dim loadingMessageText As String
            Dim minPremAmount As Integer
            minPremAmount = CInt(GetMinimumPremiumBasedOn(cmbPremiumFrequency.SelectedIndex, True))

            If premAmount < minPremAmount Then
                Select Case cmbPremiumFrequency.SelectedIndex
                    Case 0
                        loadingMessageText = "Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Monatsbeitrag von 75 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Monatsbeitrag von 100 € möglich."
                        ShowInfo(loadingMessageText)
                    Case 1
                        loadingMessageText = "Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem vierteljährlichen Beitrag von 225 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem vierteljährlichen Beitrag von 300 € möglich."
                        ShowInfo(loadingMessageText)
                    Case 2
                        loadingMessageText = "Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Halbjahresbeitrag von 450 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Halbjahresbeitrag von 600 € möglich."
                        ShowInfo(loadingMessageText)
                    Case 3
                        loadingMessageText = "Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Jahresbeitrag von 900 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Jahresbeitrag von 1.200 € möglich."
                        ShowInfo(loadingMessageText)
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Offer 1 uses fund growth frame 0 and result labels 0 to 3, while ClearOffer2Results
        ''' covers frame 1 and labels 4 to 7.
        ''' </summary>
        Private Sub ClearOffer1Results()
            _fmeLoading_ResultFundGrowth_0.Visible = False
            _lblLoadingResult_0.Text = String.Empty
            _lblLoadingResult_2.Text = String.Empty
            _lblLoadingResult_1.Text = String.Empty
            _lblLoadingResult_3.Text = String.Empty
            lblGaurMatValOffer1.Text = String.Empty
            lblValueBUOffer1.Text = String.Empty
            lblDynamicGesamtrenteValOffer1.Text = String.Empty

        End Sub
        Private Sub ClearOffer2Results()
            _fmeLoading_ResultFundGrowth_1.Visible = False
            _lblLoadingResult_4.Text = String.Empty
            _lblLoadingResult_6.Text = String.Empty
            _lblLoadingResult_5.Text = String.Empty
            _lblLoadingResult_7.Text = String.Empty
            lblGaurMatValOffer2.Text = String.Empty
            lblValueBUOffer2.Text = String.Empty
            lblDynamicGesamtrenteValOffer2.Text = String.Empty
        End Sub
#End Region

#Region "Play back "
        ''' <summary>
        ''' Rider page 2 is shown, along with pages 0 and 1, only when page 1 is present and the
        ''' premium type is not single; otherwise pages 4 down to 2 are hidden.
        ''' </summary>
        Private Sub SetPolicyRiders()
            If SSTab1.TabPages.Contains(_SSTab1_TabPage1) Then
                If Not GetPremiumType() = PremiumType.Single Then
                    ShowTabPages(2, True) '---Loadings Tab
                Else
                    ShowTabPages(2, False)
                End If
            Else
                ShowTabPages(2, False)
            End If
        End Sub

        ''' <summary>
        ''' Reads the radios in order; when neither single nor regular is checked, including when no
        ''' radio is checked at all, it returns BothSingleAndRegular.
        ''' </summary>
        Private Function GetPremiumType() As Integer
            If optSinglePremium.Checked = True Then
                Return PremiumType.Single
            ElseIf optRegularPremium.Checked = True Then
                Return PremiumType.Regular
            Else
                Return PremiumType.BothSingleAndRegular
            End If
        End Function
        ''' <summary>
        ''' Starts from a baseline where only single funds and APM can be chosen, then enables
        ''' FENTATIA options as far as the quote date and UWP fund rules allow.
        ''' </summary>
        Private Sub ShowFENTATIAOptions()
            Dim quoteInput As GNR_Input = GetQuoteInput()

            rbFENTATIA.Enabled = False
            rbUWPwithAPM.Enabled = False
            rbUWPwithSF.Enabled = False
            rbSF.Enabled = True
            rbAPM.Enabled = True

            ' FENTATIA options stay disabled unless the quote dates are valid, while single funds and
            ' APM remain selectable.
            If IsValid_QuoteDates(quoteInput).IsValid Then
                If IsAllowed_UWPfunds(quoteInput) Then
                    rbFENTATIA.Enabled = True
                    ' FENTATIA-only quotes lock the choice to rbFENTATIA alone.
                    If IsAllowed_UWPfundsOnly(quoteInput) Then
                        rbUWPwithAPM.Enabled = False
                        rbUWPwithSF.Enabled = False
                        rbSF.Enabled = False
                        rbAPM.Enabled = False
                        rbFENTATIA.Checked = True
                    Else
                        rbUWPwithAPM.Enabled = True
                        rbUWPwithSF.Enabled = True
                    End If
                Else
                    ' FENTATIA-only is required here but FENTATIA is not allowed, so every fund option is
                    ' disabled and unchecked, leaving no fund selection.
                    If IsAllowed_UWPfundsOnly(quoteInput) Then
                        rbUWPwithAPM.Enabled = False
                        rbUWPwithSF.Enabled = False
                        rbSF.Enabled = False
                        rbAPM.Enabled = False
                        rbFENTATIA.Enabled = False

                        rbUWPwithAPM.Checked = False
                        rbUWPwithSF.Checked = False
                        rbSF.Checked = False
                        rbAPM.Checked = False
                        rbFENTATIA.Checked = False
                    Else
                        ' When FENTATIA is not allowed, a stored selection that involves FENTATIA
                        ' moves to a radio without it: FENTATIA-only is unchecked, the APM
                        ' combination switches to rbAPM and the single fund combination switches
                        ' to rbSF.
                        If quoteInput.FundSelection.HasValue Then
                            Select Case quoteInput.FundSelection.Value
                                Case FundSelection.FENTATIAFundsOnly
                                    rbFENTATIA.Checked = False
                                Case FundSelection.AssetProteGenerationWEightFund
                                    rbAPM.Checked = True
                                Case FundSelection.SingleFundsWithFENTATIA
                                    rbSF.Checked = True
                            End Select
                        End If
                    End If

                End If
            End If
        End Sub
#End Region

    End Class
End Namespace

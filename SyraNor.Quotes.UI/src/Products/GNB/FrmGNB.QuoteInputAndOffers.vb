' Turns the GNB quote form's control values into a GNB_Input for calculation, and writes a
' calculated GNB_Quote back into result labels for the decreased-benefit view and up to three
' offers. GetQuoteInput starts from the start-page data in StartInputData, then lets the form's
' own controls override or add to it, so the order of its assignments matters. Each Display method
' decides which labels to show from the premium type: the decreased-benefit view reads it from
' both the quote input and GetPremiumType, while the offer methods read it from the form. Option
' Compare Text makes the string comparisons here, such as AppMode = "IRE01", case-insensitive.
Option Compare Text

#Region "Imports"

Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.BaseObjects
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.BrideRio
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.QuotationXpress

#End Region 'Imports

Namespace Products.GNB

    Partial Friend Class FrmGNB
        Inherits QuoteForm

#Region "Methods"

        ''' <summary>
        ''' Builds a new GNB_Input on every call, with no caching. Later steps read values set by
        ''' earlier ones, such as PremiumType, CalculationBasis and the BU and WOP loadings, so keep
        ''' the order when adding fields.
        ''' </summary>
        Public Function GetQuoteInput() As GNB_Input
            'StartInputData is the input from the start page

            'Extract Benefit data

            Dim GNB_Input As New GNB_Input(Me.ProductId)

            ' Quote identity fields come unchanged from the start page; the form has no controls
            ' for them here.
            GNB_Input.QuoteRef = Me.StartInputData.QuoteRef
            GNB_Input.QuoteName = Me.StartInputData.QuoteName
            GNB_Input.QuoteDescription = Me.StartInputData.QuoteDescription

            ' Extract Client Details
            Me.StartInputData.PolicyOwner.CopyData(GNB_Input.PolicyOwner)
            ' The client details are copied first because the next three lines overwrite the life
            ' assured's date of birth, gender and smoker flag with the form's values, so the form
            ' wins over the start page.
            Me.StartInputData.LifeAssured.CopyData(GNB_Input.LifeAssured)

            'Extract gender,nonsmoker and DOB data
            GNB_Input.LifeAssured.DateOfBirth = UIStringToNDate(Me.dtDateOfBirth.Text)
            ' Gender is stored as the selected index in text form, for example index 1 gives "1",
            ' and no selection gives "-1".
            GNB_Input.LifeAssured.Gender = Me.cmbGender.SelectedIndex.ToString
            ' CBool on CheckState maps Unchecked (0) to False, and both Checked (1) and
            ' Indeterminate (2) to True.
            GNB_Input.LifeAssured.IsNonSmoker = CBool(Me.chkIsNonSmoker.CheckState)
            'Extract the policy start date
            GNB_Input.PolicyStartDate = UIStringToNDate(Me.dtPolicyStartDate.Text)

            ' This PremiumType is read back later to decide single-premium rounding and whether
            ' offer 2 is shown.
            GNB_Input.PremiumType.SetValue(Me.GetPremiumType())

            ' The combo text is parsed as an integer, so the listed retirement ages or terms must
            ' be plain numbers.
            GNB_Input.RetirementAgeOrTerm = Me.cmbRetirementAgeOrTerm.Text.ToInt32

            GNB_Input.CalculationBasis.SetValue(Me.cmbCalculationBasis.SelectedIndex)

            ' Amounts are typed in euro format and converted to Decimal through the shared
            ' extension module; the single premium below is converted the same way.
            GNB_Input.CalculationBasisAmount = modExtensionMethods.EuroStringToDecimal(Me.txtCalculationBasisAmount.Text)
            GNB_Input.PremiumFrequency = Me.cmbPremiumFrequency.SelectedIndex

            GNB_Input.SinglePremium = modExtensionMethods.EuroStringToDecimal(Me.txtSinglePremium.Text)

            ' Duration code, like premium frequency above, is passed as the raw combo index.
            GNB_Input.DurationCode = Me.cmbDurationCode.SelectedIndex

            'RATES
            GNB_Input.FundGrowthGroupText = Me.cmbGrowthRateGroups.Text
            ' The plain combo index is the default group; the Brutto branch below replaces it with
            ' a fixed group number.
            GNB_Input.FundGrowthGroup = Me.cmbGrowthRateGroups.SelectedIndex


            ' Net keeps the combo index as the group. Brutto maps the index to a fixed group by
            ' PolicyTerm: up to 12, index 1 gives 3 and any other gives 2; above 12, index 1 gives
            ' 4 and any other gives 2. For example, term 15 with index 1 gives group 4. This
            ' method assigns no PolicyTerm, so the value read is whatever the input object holds.
            If Me.optNetto.Checked = True Then
                GNB_Input.FundGrowthRateType = GrowthRateGroupType.Net
                GNB_Input.FundGrowthGroup = Me.cmbGrowthRateGroups.SelectedIndex

            Else
                GNB_Input.FundGrowthRateType = GrowthRateGroupType.Brutto

                If GNB_Input.PolicyTerm <= 12 Then
                    Select Case cmbGrowthRateGroups.SelectedIndex
                        Case 1
                            GNB_Input.FundGrowthGroup = 3
                        Case Else
                            GNB_Input.FundGrowthGroup = 2
                    End Select

                Else
                    Select Case cmbGrowthRateGroups.SelectedIndex
                        Case 1
                            GNB_Input.FundGrowthGroup = 4
                        Case Else
                            GNB_Input.FundGrowthGroup = 2
                    End Select
                End If
            End If

            ' Both the index and the display text of the growth rate are kept; the text is also
            ' used later to build maturity-value captions.
            GNB_Input.FundGrowthRate = Me.cmbFundGrowthRate.SelectedIndex
            GNB_Input.FundGrowthRateText = Me.cmbFundGrowthRate.Text

            GNB_Input.IndexationRate = Me.cmbIndexationRate.Text
            ' Inflation is fixed at "0 %" whatever the form shows.
            GNB_Input.InflationRate = "0 %"

            GNB_Input.ProductId = Me.ProductId

            ' WOP is chosen only when the combo is on index 1. PercentAdd is parsed only from
            ' non-empty text, so an empty box leaves the object's default; if WOP is chosen it is
            ' replaced again below from txtWOP_PercentAdd.
            GNB_Input.WOPBenefit.HasBenefit = (Me.cmbWaiverOfPremium.SelectedIndex = 1)
            If Not String.IsNullOrEmpty(Me.txtPercentAddWOP.Text) Then
                GNB_Input.WOPBenefit.PercentAdd = Me.txtPercentAddWOP.Text.ToInt32
            End If


            ' The flag and the term are both always copied; the term text is parsed even when the
            ' check box is off.
            GNB_Input.ShortenedPremiumPaymentCheck = chkShortenedPremiumPaymentTerm.Checked
            GNB_Input.ShortenedPremiumPaymentTerm = Me.txtShortenedPremiumPaymentTerm.Text.ToDecimal

            ' An empty guaranteed period is sent as -1, and any other text is parsed as an
            ' integer.
            If Me.cmbGuaranteedPeriod.Text = String.Empty Then
                GNB_Input.GuaranteedPeriod = -1
            Else
                GNB_Input.GuaranteedPeriod = Me.cmbGuaranteedPeriod.Text.ToInt32
            End If

            ' Broker data comes from the form's commission code and the main form's current
            ' broker, not from the start page.
            GNB_Input.BrokerCommissionCode = Me.BrokerCommissionCode
            GNB_Input.BrokerId = Me.MainForm.CurrentBroker.BrokerId

            'Round savings portion only
            If (GNB_Input.PremiumType = PremiumType.SinglePremiumIndex OrElse GNB_Input.PremiumType = PremiumType.SinglePremiumLevel) AndAlso GNB_Input.CalculationBasis = CalculationBasis.MonthlyAnnuity Then
                ' Single-premium quotes on a monthly-annuity basis round the single premium to
                ' whole units with midpoint away from zero: 1234.50 becomes 1235 and 1234.49
                ' becomes 1234. This runs after SinglePremium was read at the start of the method.
                GNB_Input.SinglePremium = Math.Round(GNB_Input.SinglePremium, 0, MidpointRounding.AwayFromZero)
            End If

            ' Occupation and Industry Details Getter
            Me.GetOccupationDetails(GNB_Input)

            ' BU fields are filled only when the BU combo is on index 1. Otherwise they keep their
            ' defaults, which feed HasRating and ShowOffer2 below. AgeAtCommencement is read only
            ' after the date of birth and policy start date have been set.
            GNB_Input.BUBenefit.HasBenefit = (Me.cmbBU.SelectedIndex = 1)
            If GNB_Input.BUBenefit.HasBenefit Then

                GNB_Input.BUBenefit.StartAge = GNB_Input.AgeAtCommencement
                GNB_Input.BUBenefit.ClaimEndAge = Me.cmbClaimEndAge.Text.ToInt32
                GNB_Input.BUBenefit.DeferredPeriod.SetValue(Me.cmbBUDeferredPeriod.SelectedIndex)
                ' Fix for PostClaimEscalation and PreClaimIndexation getting swapped.
                GNB_Input.BUBenefit.PostClaimEscalation = Me.cmbPostClaimEscalation.Text.PercentToPostClaimEscalation
                GNB_Input.BUBenefit.PreClaimIndexation = Me.cmbPreClaimIndexation.Text.PercentToPreClaimIndexation
                ' The monthly BU amount is parsed from euro text to Decimal and then stored as
                ' Double.
                GNB_Input.BUBenefit.SumAssured = Convert.ToDouble(Me.txtMonatsrente.Text.EuroStringToDecimal)
                ' The per-mille and percent loadings are parsed with ToInt32, so decimal text does
                ' not fit these fields.
                GNB_Input.BUBenefit.PerMilleAdd = Me.txtBU_PerMilleAddition.Text.ToInt32
                GNB_Input.BUBenefit.PerMilleDur = Me.txtBU_PerMilleDuration.Text.ToInt32
                GNB_Input.BUBenefit.PercentAdd = Me.txtBU_PercentAdd.Text.ToInt32
            End If

            ' Only with WOP chosen do the WOP indexation and percent loading come from the
            ' WOP-specific controls, replacing the value taken from txtPercentAddWOP earlier.
            If GNB_Input.WOPBenefit.HasBenefit Then
                GNB_Input.WOPBenefit.IndexationRate = Me.CmbWopIndexationRate.Text.PercentToWOPIndexation
                GNB_Input.WOPBenefit.PercentAdd = Me.txtWOP_PercentAdd.Text.ToInt32
            End If

            ' -------------------------------------------------------------------
            ' Decreased Benefits
            ' -------------------------------------------------------------------
            'get if Increased premium or Decreased Benefits
            If OptDecreasedBenefit.Checked = True Then
                ' The option buttons choose how a change is recalculated: a decreased benefit or
                ' an increased premium.
                GNB_Input.RecalculationMode = RecalculationMode.DecreasedBenefit
            Else
                GNB_Input.RecalculationMode = RecalculationMode.IncreasedPremium
            End If

            ' The quote counts as rated when any BU loading is above zero or the WOP percent
            ' loading is above zero. For example, all BU loadings 0 and WOP 5 gives True, and all
            ' zero gives False.
            GNB_Input.HasRating = (((GNB_Input.BUBenefit.PerMilleAdd <= 0 AndAlso GNB_Input.BUBenefit.PerMilleDur <= 0 AndAlso GNB_Input.BUBenefit.PercentAdd <= 0)) = False OrElse GNB_Input.WOPBenefit.PercentAdd > 0)

            'Show results if we are adding offers and ONLY for GB-IE
            GNB_Input.ShowOffer1 = (AppMode = "IRE01") 'premium sacrifice is 0 by default for offer1
            ' Offer 1 needs only the IRE01 mode. Offer 2 also needs a level premium, no WOP
            ' percent loading and no BU per-mille addition, which matches
            ' DisplayCalculationOutputOffer2 acting only for level premiums.
            GNB_Input.ShowOffer2 = (AppMode = "IRE01") AndAlso GNB_Input.PremiumType = PremiumType.LevelPremium AndAlso GNB_Input.WOPBenefit.PercentAdd = 0 AndAlso GNB_Input.BUBenefit.PerMilleAdd = 0

            Return GNB_Input
        End Function

        ''' <summary>
        ''' Shows the decreased-benefit controls and tab page 3, fills the decreased-benefit result
        ''' labels from the quote output, then sets visibility and captions by premium type. The
        ''' guaranteed annuity choice uses the quote's input premium type, while the layout block
        ''' uses the form's current GetPremiumType.
        ''' </summary>
        Public Sub DisplayCalculationDecreasedPremium(ByVal quote As GNB_Quote)
            'make the prev option buttons visible

            LblIncreasedPremium.Visible = True
            OptIncreasedPremium.Visible = True
            OptDecreasedBenefit.Visible = True
            LbldecreasedBenefit.Visible = True
            GrpDecreasedBenefit.Visible = True

            ' Tweaks for SP3
            fmeResultZusatzoptionenDecr.Visible = True

            Dim strLabel As String
            Dim strLoadingLabel As String = String.Empty

            ' Tab page 3 is shown before the labels on it are filled.
            ShowTabPage(3, True)
            OptDecreasedBenefit.Visible = True

            'values here if decreasing benefit
            FormatResultFieldWithDecimals(lblMatValDecBen, quote.Output.MaturityValue.ToString, True, True)

            ' Each value is turned into text with ToString before formatting, so the formatting
            ' helper receives the number's default string form.
            FormatResultFieldWithDecimals(lblPremValDecBen, quote.Output.RegularPremium.ToString, True, True)
            FormatResultFieldWithDecimals(lblMonthlyAnnValDecBen, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString, True, True)

            FormatResultFieldWithDecimals(lblSinglePremAmtDecBen, quote.Output.SinglePremium.ToString, True, True)

            FormatResultFieldWithDecimals(lblDynamicGesamtrenteValDecBen, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString, True, True)

            'depending on the premium type we have more that one offer
            Select Case quote.Input.PremiumType
                ' Level and single-level premiums show the premium-level guaranteed annuity, and
                ' single-index shows the premium-index one. Any other premium type leaves the
                ' label as it was.
                Case PremiumType.LevelPremium
                    FormatResultFieldWithDecimals(lblGuaranteedMonthlyAnnValDecBen, quote.Output.GuaranteedAnnuity_PremiumLevel.ToString, True, True)
                Case PremiumType.SinglePremiumIndex
                    FormatResultFieldWithDecimals(lblGuaranteedMonthlyAnnValDecBen, quote.Output.GuaranteedAnnuity_PremiumIndex.ToString, True, True)
                Case PremiumType.SinglePremiumLevel
                    FormatResultFieldWithDecimals(lblGuaranteedMonthlyAnnValDecBen, quote.Output.GuaranteedAnnuity_PremiumLevel.ToString, True, True)
            End Select

            FormatResultFieldWithDecimals(lblGuarMatValDecBen, quote.Output.GuaranteedMaturityValue.ToString, True, True)

            ' WOP visibility follows the quote output, while BU visibility below follows the quote
            ' input.
            lbl_WOPDecBen.Visible = quote.Output.WOPBenefit.HasBenefit
            lblResult_WOPDecBen.Visible = quote.Output.WOPBenefit.HasBenefit
            If (quote.Output.WOPBenefit.HasBenefit) Then
                FormatResultField(lblResult_WOPDecBen, "Ja", False, False)
            Else
                FormatResultField(lblResult_WOPDecBen, "Nein", False, False)
            End If

            LblBUDecBen.Visible = quote.Input.BUBenefit.HasBenefit
            lblResult_BUDecBen.Visible = quote.Input.BUBenefit.HasBenefit
            If quote.Input.BUBenefit.HasBenefit Then
                FormatResultFieldWithDecimals(lblResult_BUDecBen, quote.Output.BUBenefit.SumAssured, True, True)
            End If

            ' The Cobe text from the output is shown without formatting.
            lblCobe.Text = quote.Output.Cobe

            'just shows the fund values horizonts
            lblMaturityDecBen.Text = GetLabelForTag(lblMaturity.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
            'labels saving portion
            Select Case Me.GetPremiumType

                ' A single-index premium hides the regular premium row and moves the
                ' single-premium caption and value up to the rows of lblPremium and lblPremVal. It
                ' also blanks the WOP result text set above.
                Case PremiumType.SinglePremiumIndex
                    Me.fmeRetireResult.Visible = True

                    lblPremiumDecBen.Visible = False
                    lblPremValDecBen.Visible = False

                    lblSngPremDecBen.Visible = True
                    lblSinglePremAmtDecBen.Visible = True
                    lblSngPremDecBen.Top = lblPremium.Top
                    lblSinglePremAmtDecBen.Top = lblPremVal.Top

                    'GNB has no wop
                    FormatResultField(lblResult_WOPDecBen, "", False, False)

                    fmeResultZusatzoptionen.Visible = True

                Case PremiumType.LevelPremium

                    'hide single premium outputs
                    lblSngPremDecBen.Visible = False
                    lblSinglePremAmtDecBen.Visible = False

                    lblPremiumDecBen.Visible = True
                    lblPremValDecBen.Visible = True

                    'check for Premium Frequency Option
                    'set label according to frequency option 
                    If Me.cmbPremiumFrequency.Enabled = True Then
                        ' The caption tag is 1740 plus the frequency index, for example index 0
                        ' gives 1740 and index 2 gives 1742. A disabled frequency combo always
                        ' uses 1740, the same as index 0. A colon is appended to the caption.
                        strLabel = GetLabelForTag(Me.cmbPremiumFrequency.SelectedIndex + 1040 + 700) & ":"
                    Else
                        strLabel = GetLabelForTag(1740) & ":"
                    End If
                    lblPremiumDecBen.Text = strLabel


                Case PremiumType.SinglePremiumLevel

                    lblPremiumDecBen.Visible = True
                    lblPremValDecBen.Visible = True
                    lblSngPremDecBen.Visible = True
                    lblSinglePremAmtDecBen.Visible = True
                    ' Single-level premiums show both premium rows, placing the single-premium
                    ' caption and value at fixed tops of 99 and 96 instead of copying another
                    ' control's position.
                    lblSngPremDecBen.Top = 99
                    lblSinglePremAmtDecBen.Top = 96

                    fmeRetireResult.Visible = True

                    'set label according to frequency option 
                    If Me.cmbPremiumFrequency.Enabled = True Then
                        strLabel = GetLabelForTag(1040 + Me.cmbPremiumFrequency.SelectedIndex + 700) & ":"
                    Else
                        strLabel = GetLabelForTag(1740) & ":"
                    End If
                    lblPremiumDecBen.Text = strLabel
                    'If increased premium clear previous MB Results
                    Me.MainForm.QuoteOutputCleared()

            End Select

            ' Lets pending window messages, including repaints, run so the new labels appear
            ' before control returns to the caller.
            Application.DoEvents()

        End Sub

        ''' <summary>
        ''' Offer 1 labels are blanked before each refill so that values not rewritten this time do
        ''' not remain from a previous quote, such as the BU amount when BU is off.
        ''' </summary>
        Private Sub ClearOffer1Results()
            _lblLoadingResult_0.Text = String.Empty
            _lblLoadingResult_2.Text = String.Empty
            _lblLoadingResult_1.Text = String.Empty
            _lblLoadingResult_3.Text = String.Empty
            Me.lblGaurMatValOffer1.Text = String.Empty
            Me.lblValueWOPOfferValue1.Text = String.Empty
            Me.lblDynamicGesamtrenteValOffer1.Text = String.Empty
            Me.lblBUMonatsrenteValueOffer1.Text = String.Empty
        End Sub

        ''' <summary>
        ''' Offer 2 labels are blanked before each refill for the same reason as offer 1.
        ''' </summary>
        Private Sub ClearOffer2Results()
            _lblLoadingResult_4.Text = String.Empty
            _lblLoadingResult_6.Text = String.Empty
            _lblLoadingResult_5.Text = String.Empty
            _lblLoadingResult_7.Text = String.Empty
            Me.lblGaurMatValOffer2.Text = String.Empty
            Me.lblBUMonatsrentVAlueOffer2.Text = String.Empty
            Me.lblWOPVAlueOffer2.Text = String.Empty
            Me.lblDynamicGesamtrenteValOffer2.Text = String.Empty
        End Sub

        ''' <summary>
        ''' The offer 3 maturity value label is not blanked here, but DisplayCalculationOutputOffer3
        ''' always rewrites it.
        ''' </summary>
        Private Sub ClearOffer3Results()
            labelGuarMaturityOffer3Value.Text = String.Empty
            labelMonthlyAnnuityOffer3Value.Text = String.Empty
            labelDynamicAnnuityOffer3Value.Text = String.Empty
            labelPremiumOffer3Value.Text = String.Empty
        End Sub

        ''' <summary>
        ''' Offer 1 is filled for any premium type except single-level. It fills the loading result
        ''' rows 0 to 3 and the offer 1 detail labels, then shows or hides the premium rows.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer1(ByVal quote As GNB_Quote)
            If Me.GetPremiumType <> PremiumType.SinglePremiumLevel Then

                Dim strLoadingLabel As String = String.Empty

                ClearOffer1Results()

                If (Me.GetPremiumType = PremiumType.SinglePremiumLevel) Then
                    Me._fmeLoading_ResultFundGrowth_0.Visible = False
                    Me.MainForm.QuoteOutputCleared()
                Else
                    ' BU amount is written only when the output has BU, relying on
                    ' ClearOffer1Results to leave it blank otherwise. The single premium uses
                    ' FormatResultField, while the other values use the decimals variant.
                    Me._fmeLoading_ResultFundGrowth_0.Visible = True
                    FormatResultFieldWithDecimals(Me._lblLoadingResult_0, quote.Output.MaturityValue.ToString, True, True)
                    FormatResultFieldWithDecimals(Me._lblLoadingResult_2, quote.Output.RegularPremium.ToString, True, True)
                    FormatResultFieldWithDecimals(Me._lblLoadingResult_1, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString, True, True)
                    FormatResultField(Me._lblLoadingResult_3, quote.Output.SinglePremium.ToString, True, True)

                    FormatResultFieldWithDecimals(Me.lblGaurMatValOffer1, quote.Output.GuaranteedMaturityValue.ToString, True, True)
                    FormatResultFieldWithDecimals(Me.lblDynamicGesamtrenteValOffer1, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString, True, True)

                    If quote.Output.WOPBenefit.HasBenefit Then
                        FormatResultField(Me.lblValueWOPOfferValue1, "Ja", False, False)
                    Else
                        FormatResultField(Me.lblValueWOPOfferValue1, "Nein", False, False)
                    End If

                    If (quote.Output.BUBenefit.HasBenefit) Then
                        FormatResultFieldWithDecimals(Me.lblBUMonatsrenteValueOffer1, quote.Output.BUBenefit.SumAssured.ToString, True, True)
                    End If

                End If

                ' The captions for both offer 1 and offer 2 are rebuilt from their Tag and the
                ' growth-rate text, so offer 2's header changes here too.
                Me._ctlLoadingLabel_0.Text = GetLabelForTag(_ctlLoadingLabel_0.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
                Me._ctlLoadingLabel_4.Text = GetLabelForTag(_ctlLoadingLabel_4.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
                ' A level premium shows the regular premium rows 2 and 6 with the frequency
                ' caption and hides the single-premium rows 3 and 7. Any other type that reaches
                ' here shows only row 3, captioned with tag 6645.
                If (Me.GetPremiumType() = PremiumType.LevelPremium) Then
                    Me._ctlLoadingLabel_3.Visible = False
                    Me._lblLoadingResult_3.Visible = False
                    Me._ctlLoadingLabel_7.Visible = False
                    Me._lblLoadingResult_7.Visible = False
                    Me._ctlLoadingLabel_2.Visible = True
                    Me._lblLoadingResult_2.Visible = True
                    Me._ctlLoadingLabel_6.Visible = True
                    Me._lblLoadingResult_6.Visible = True
                    If Me.cmbPremiumFrequency.Enabled = True Then
                        strLoadingLabel = GetLabelForTag(1040 + Me.cmbPremiumFrequency.SelectedIndex + 700) & ":"
                    Else
                        strLoadingLabel = GetLabelForTag(1740) & ":"
                    End If
                    Me._ctlLoadingLabel_2.Text = strLoadingLabel
                    Me._ctlLoadingLabel_6.Text = strLoadingLabel
                Else
                    Me._ctlLoadingLabel_3.Visible = True
                    Me._lblLoadingResult_3.Visible = True
                    Me._ctlLoadingLabel_7.Visible = False
                    Me._lblLoadingResult_7.Visible = False
                    Me._ctlLoadingLabel_2.Visible = False
                    Me._ctlLoadingLabel_2.Visible = False
                    Me._lblLoadingResult_2.Visible = False
                    Me._ctlLoadingLabel_6.Visible = False
                    Me._lblLoadingResult_6.Visible = False
                    Me._ctlLoadingLabel_3.Text = GetLabelForTag(6645)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Offer 2 is filled only for level premiums. It uses loading rows 4 to 7 and the offer 2
        ''' detail labels, then sets the same row visibility as offer 1's level-premium case.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer2(ByVal quote As GNB_Quote)
            If Me.GetPremiumType = PremiumType.LevelPremium Then

                Dim strLoadingLabel As String = String.Empty

                ClearOffer2Results()

                Me._fmeLoading_ResultFundGrowth_1.Visible = True
                FormatResultFieldWithDecimals(Me._lblLoadingResult_4, quote.Output.MaturityValue.ToString, True, True)
                FormatResultFieldWithDecimals(Me._lblLoadingResult_6, quote.Output.RegularPremium.ToString, True, True)
                FormatResultFieldWithDecimals(Me._lblLoadingResult_5, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString, True, True)
                ' Row 7 gets the single premium but is hidden below, so only the regular premium
                ' rows stay visible for this offer.
                FormatResultField(Me._lblLoadingResult_7, quote.Output.SinglePremium.ToString, True, True)

                FormatResultFieldWithDecimals(Me.lblGaurMatValOffer2, quote.Output.GuaranteedMaturityValue.ToString, True, True)
                FormatResultFieldWithDecimals(Me.lblDynamicGesamtrenteValOffer2, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString, True, True)

                If quote.Output.WOPBenefit.HasBenefit Then
                    FormatResultField(Me.lblWOPVAlueOffer2, "Ja", False, False)
                Else
                    FormatResultField(Me.lblWOPVAlueOffer2, "Nein", False, False)
                End If

                ' The BU amount is written only when the output has BU; otherwise
                ' ClearOffer2Results has left it blank.
                If quote.Output.BUBenefit.HasBenefit Then
                    FormatResultFieldWithDecimals(Me.lblBUMonatsrentVAlueOffer2, quote.Output.BUBenefit.SumAssured.ToString, True, True)
                End If

                Me._ctlLoadingLabel_0.Text = GetLabelForTag(_ctlLoadingLabel_0.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
                Me._ctlLoadingLabel_4.Text = GetLabelForTag(_ctlLoadingLabel_4.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
                Me._ctlLoadingLabel_3.Visible = False
                Me._lblLoadingResult_3.Visible = False
                Me._ctlLoadingLabel_7.Visible = False
                Me._lblLoadingResult_7.Visible = False
                Me._ctlLoadingLabel_2.Visible = True
                Me._lblLoadingResult_2.Visible = True
                Me._ctlLoadingLabel_6.Visible = True
                Me._lblLoadingResult_6.Visible = True
                ' The premium caption uses the same frequency rule as the other views: 1740 plus
                ' the index, or 1740 when the combo is disabled.
                If Me.cmbPremiumFrequency.Enabled = True Then
                    strLoadingLabel = GetLabelForTag(1040 + Me.cmbPremiumFrequency.SelectedIndex + 700) & ":"
                Else
                    strLoadingLabel = GetLabelForTag(1740) & ":"
                End If
                Me._ctlLoadingLabel_2.Text = strLoadingLabel
                Me._ctlLoadingLabel_6.Text = strLoadingLabel
            End If
        End Sub

        ''' <summary>
        ''' Offer 3 is filled only for level premiums. Its monthly annuity label shows the
        ''' premium-index guaranteed annuity, not the premium-level value shown elsewhere for level
        ''' premiums.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer3(ByVal quote As GNB_Quote)
            If Me.GetPremiumType = PremiumType.LevelPremium Then

                Dim strLoadingLabel As String = String.Empty

                ClearOffer3Results()

                ' The rated-results frame is made visible before its labels are filled.
                Me.frameRatedResultsOption3.Visible = True
                FormatResultFieldWithDecimals(Me.labelPremiumOffer3Value, quote.Output.RegularPremium.ToString, True, True)
                FormatResultFieldWithDecimals(Me.labelMaturityValueatPercentageXOffer3Value, quote.Output.MaturityValue.ToString, True, True)
                FormatResultFieldWithDecimals(Me.labelMonthlyAnnuityOffer3Value, quote.Output.GuaranteedAnnuity_PremiumIndex.ToString, True, True)
                FormatResultFieldWithDecimals(Me.labelGuarMaturityOffer3Value, quote.Output.GuaranteedMaturityValue.ToString, True, True)
                FormatResultFieldWithDecimals(Me.labelDynamicAnnuityOffer3Value, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString, True, True)
                ' The maturity caption is built from the label's own Tag and the current
                ' growth-rate text, as in the other result views.
                Me.labelMaturityValueatPercentageXOffer3.Text = GetLabelForTag(Me.labelMaturityValueatPercentageXOffer3.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)


                ' The offer 3 premium caption follows the same frequency-to-tag rule, with a colon
                ' appended.
                If Me.cmbPremiumFrequency.Enabled = True Then
                    strLoadingLabel = GetLabelForTag(1040 + Me.cmbPremiumFrequency.SelectedIndex + 700) & ":"
                Else
                    strLoadingLabel = GetLabelForTag(1740) & ":"
                End If
                Me.labelPremiumOffer3.Text = strLoadingLabel
                Me.labelMaturityValueatPercentageXOffer3.Text = GetLabelForTag(Me.labelMaturityValueatPercentageXOffer3.Tag.ToString.ToInt32(), Me.cmbFundGrowthRate.Text)
            End If
        End Sub

#End Region 'Methods

    End Class

End Namespace

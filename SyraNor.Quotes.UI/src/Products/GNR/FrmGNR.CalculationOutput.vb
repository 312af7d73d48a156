' Puts the results of a GNR quote calculation onto the form's result tabs, copies the selected
' occupation data into the quote input, fills the input combos, and sets the broker commission
' switches on the main form. Four display methods write the same output values (maturity value,
' regular and single premium, the two projected annuities, BU sum assured, WOP flag, FENTATIA
' guarantee) into different label sets: the main and decreased-benefit panels on tab page 3, two
' offer columns on tab page 4, and a rated-results frame. GetPremiumType drives every layout. Its
' value 0, 1 or 2 decides which premium rows are shown, where they sit, and whether an offer is
' drawn at all. Each display method that runs to its end calls Application.DoEvents, so pending
' window messages are handled before control returns.
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Exceptions
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.UI.Products.GNR.GNR_Resources
Imports SyraNor.Quotes.UI.Products.IRC.IRC_Resources

Namespace Products.GNR

    Partial Friend Class FrmGNR
        Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "UI Methods"

#Region "Calculation Results"


        ''' <summary>
        ''' Fills the decreased-benefit label set on tab page 3. The four option controls are first
        ''' made visible only when a recalculation was invoked. For premium types 0, 1 and 2, the
        ''' Select Case below shows groupBoxFundGrowthDecBenefit, Label10 and OptDecreasedBenefit
        ''' again either way, so that first setting lasts only for any other type.
        ''' OptIncreasedPremium is left as set here.
        ''' </summary>
        Public Sub DisplayCalculationDecreasedPremium(quote As GNR_Quote)

            ' Assigned only in cases 1 and 2 of the Select Case, where it becomes the caption of
            ' the regular premium row.
            Dim premiumText As String
            Dim strQuestion As String = String.Empty

            OptIncreasedPremium.Visible = quote.Output.IsRecalculationInvoked
            OptDecreasedBenefit.Visible = quote.Output.IsRecalculationInvoked
            groupBoxFundGrowthDecBenefit.Visible = quote.Output.IsRecalculationInvoked
            groupBoxOptionsDecBenefit.Visible = quote.Output.IsRecalculationInvoked
            Label10.Visible = quote.Output.IsRecalculationInvoked

            ShowTabPage(3, True)

            ' Tab page 3 is shown before it is made the selected tab, so the results panel comes
            ' to the front after each calculation.
            SSTab1.SelectedTab = _SSTab1_TabPage3
            lblCobe.Text = quote.Output.Cobe


            ' The same four outputs fill the matching labels in DisplayCalculationOutput and in
            ' the offer panels, so a change to one output must be carried through every display
            ' method.
            FormatResultFieldWithDecimals(LabelMatValueDecBenefit, quote.Output.MaturityValue.ToString(), True, True)
            FormatResultFieldWithDecimals(LabelPremValDecBenefit, quote.Output.RegularPremium.ToString(), True, True)
            FormatResultFieldWithDecimals(LabelmonthlyAnnValDecBenefit, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
            FormatResultFieldWithDecimals(LabelsinglepremAmountDecBenefit, quote.Output.SinglePremium.ToString(), True, True)

            ' The CRK category appears only in Brutto mode. Otherwise the label is blanked, in the
            ' same way as lblresCRK in DisplayCalculationOutput.
            If optBrutto.Checked Then
                lblresCRKdec.Text = quote.Output.CRKCategory.ToCategoryString()
            Else
                lblresCRKdec.Text = ""
            End If

            ' The BU value is formatted only when the sum assured is positive. With a zero sum
            ' assured, the hidden label keeps whatever text it held before, unlike lblBUValue,
            ' which is always rewritten.
            If quote.Output.BUBenefit.SumAssured > 0 Then
                FormatResultField(LabelBUValueDecBenefit, quote.Output.BUBenefit.SumAssured.ToString(), True, False)
                LabelBUDecBenefit.Visible = True
                LabelBUValueDecBenefit.Visible = True
            Else
                LabelBUDecBenefit.Visible = False
                LabelBUValueDecBenefit.Visible = False
            End If

            FormatResultFieldWithDecimals(LabeldynamicGesamteRentValDecBenefit, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)

            ' A FENTATIA fund share of 0 hides the guaranteed maturity row. The guaranteed value is
            ' formatted only when that row is shown.
            If quote.Input.FENTATIAFundPercentage = 0 Then
                LabelGMVDecBenefit.Visible = False
                LabelGuaranteedMatValDecBenefit.Visible = False
            Else
                LabelGMVDecBenefit.Visible = True
                LabelGuaranteedMatValDecBenefit.Visible = True
                FormatResultFieldWithDecimals(LabelGuaranteedMatValDecBenefit, quote.Output.FundRateFENTATIAGuar, True, True)
            End If

            ' Writes Ja or Nein even though the row is hidden in the Nein case. For premium type 0
            ' the text is cleared again in the Select Case below.
            If quote.Output.WOPBenefit.HasBenefit Then
                FormatResultField(LabelWOPValueDecBenefit, "Ja", False, False)
                LabelWOPDecBenefit.Visible = True
                LabelWOPValueDecBenefit.Visible = True
            Else
                FormatResultField(LabelWOPValueDecBenefit, "Nein", False, False)
                LabelWOPDecBenefit.Visible = False
                LabelWOPValueDecBenefit.Visible = False
            End If

            ' The caption is looked up from the integer stored in the label's Tag, combined with
            ' the fund growth rate text. Tag must be set, because calling ToString on a Nothing
            ' Tag throws NullReferenceException.
            lblMaturity.Text = GetLabelForTag(lblMaturity.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)

            ' Type 0 shows only the single premium row, moved up into the regular premium row's
            ' slot. Type 1 shows only the regular premium row. Type 2 shows both, with the single
            ' premium row at fixed positions.
            Select Case GetPremiumType()
                Case 0
                    groupBoxFundGrowthDecBenefit.Visible = True
                    Label10.Visible = True
                    OptDecreasedBenefit.Visible = True
                    LabelPremTextDecBenefit.Visible = False
                    LabelPremValDecBenefit.Visible = False
                    LabelsinglePremiumTextDecBenefit.Visible = True
                    LabelsinglepremAmountDecBenefit.Visible = True
                    ' Moving the single premium row to the hidden regular premium row's Top leaves
                    ' no empty line in the panel.
                    LabelsinglePremiumTextDecBenefit.Top = LabelPremTextDecBenefit.Top
                    LabelsinglepremAmountDecBenefit.Top = LabelPremValDecBenefit.Top
                    FormatResultField(LabelWOPValueDecBenefit, String.Empty, False, False)
                    groupBoxOptionsDecBenefit.Visible = True
                Case 1
                    groupBoxOptionsDecBenefit.Visible = True
                    groupBoxFundGrowthDecBenefit.Visible = True
                    Label10.Visible = True
                    OptDecreasedBenefit.Visible = True
                    LabelsinglePremiumTextDecBenefit.Visible = False
                    LabelsinglepremAmountDecBenefit.Visible = False
                    LabelPremTextDecBenefit.Visible = True
                    LabelPremValDecBenefit.Visible = True

                    If cmbPremiumFrequency.Enabled Then
                        ' cmbPremiumFrequency is loaded from tag 1040 in FillCombos, and its
                        ' captions sit 700 above that plus the selected index. Index 0 gives 1740,
                        ' which is the same tag used when the combo is disabled, and index 2 gives
                        ' 1742. With no selection the index is -1, which gives 1739.
                        premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
                    Else
                        premiumText = GetLabelForTag(1740) + ":"
                    End If

                    LabelPremTextDecBenefit.Text = premiumText
                Case 2
                    LabelPremTextDecBenefit.Visible = True
                    LabelPremValDecBenefit.Visible = True
                    LabelsinglePremiumTextDecBenefit.Visible = True
                    LabelsinglepremAmountDecBenefit.Visible = True
                    ' Fixed pixel offsets rather than positions copied from another label, so
                    ' moving LabelPremTextDecBenefit in the designer does not move these rows.
                    LabelsinglePremiumTextDecBenefit.Top = 79
                    LabelsinglepremAmountDecBenefit.Top = 77
                    groupBoxOptionsDecBenefit.Visible = True
                    groupBoxFundGrowthDecBenefit.Visible = True
                    Label10.Visible = True
                    OptDecreasedBenefit.Visible = True

                    If cmbPremiumFrequency.Enabled Then
                        premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
                    Else
                        premiumText = GetLabelForTag(1740) + ":"
                    End If

                    LabelPremTextDecBenefit.Text = premiumText

                    ' Only premium type 2 notifies MainForm through QuoteOutputCleared. The same
                    ' call appears in the type 2 branch of DisplayCalculationOutput.
                    MainForm.QuoteOutputCleared()
            End Select
            ' DoEvents processes queued window messages, so the updated labels repaint now. Event
            ' handlers can also run during this call.
            Application.DoEvents()

        End Sub
        ''' <summary>
        ''' Fills the main result frame on tab page 3 and sets the Netto or Brutto captions for the
        ''' frame and both tab-4 offer frames. Every decreased-benefit option control is hidden
        ''' here, so calling this after DisplayCalculationDecreasedPremium hides that part again.
        ''' Label9 and lblRecalcMessage appear only when the output reports a recalculation.
        ''' </summary>
        Public Sub DisplayCalculationOutput(quote As GNR_Quote)

            Dim premiumText As String
            Dim strQuestion As String = String.Empty

            ShowTabPage(3, True)

            SSTab1.SelectedTab = _SSTab1_TabPage3
            lblCobe.Text = quote.Output.Cobe

            lblRecalcMessage.Visible = quote.Output.IsRecalculationInvoked


            ' Netto and Brutto are checked separately. If neither option is checked, the three
            ' frame captions and lblresCRK keep their previous text.
            If optNetto.Checked Then
                fmeResultFundGrowth.Text = "Ergebnis - Netto"
                _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Netto)"
                _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Netto)"
                lblresCRK.Text = ""

            End If

            If optBrutto.Checked Then
                fmeResultFundGrowth.Text = "Ergebnis - Brutto"
                _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Brutto)"
                _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Brutto)"
                lblresCRK.Text = quote.Output.CRKCategory.ToCategoryString()
            End If
            'LMS 529 
            OptIncreasedPremium.Visible = False
            OptDecreasedBenefit.Visible = False
            groupBoxFundGrowthDecBenefit.Visible = False
            groupBoxOptionsDecBenefit.Visible = False
            Label10.Visible = False
            Label9.Visible = quote.Output.IsRecalculationInvoked

            ' The Zusatzoptionen frame is shown only when the input reports benefits. The BU and
            ' WOP rows below still get their own visibility rules inside it.
            fmeResultZusatzoptionen.Visible = quote.Input.HasBenefits()


            FormatResultFieldWithDecimals(lblMatVal, quote.Output.MaturityValue.ToString(), True, True)
            FormatResultFieldWithDecimals(lblPremVal, quote.Output.RegularPremium.ToString(), True, True)
            FormatResultFieldWithDecimals(lblMonthlyAnnVal, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
            FormatResultFieldWithDecimals(lblSinglePremAmt, quote.Output.SinglePremium.ToString(), True, True)

            ' Formatted before the visibility check, so the label always holds the current sum
            ' assured even when its row is hidden because the value is zero.
            FormatResultField(lblBUValue, quote.Output.BUBenefit.SumAssured.ToString(), True, False)

            If quote.Output.BUBenefit.SumAssured > 0 Then
                Label2.Visible = True
                lblBUValue.Visible = True
            Else
                Label2.Visible = False
                lblBUValue.Visible = False
            End If

            FormatResultFieldWithDecimals(lblDynamicGesamtrenteVal, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)

            ' A FENTATIA fund share of 0 hides the guaranteed maturity row. FundRateFENTATIAGuar is
            ' formatted only when that row is shown.
            If quote.Input.FENTATIAFundPercentage = 0 Then
                lblGuarMaturity.Visible = False
                lblGaurMatVal.Visible = False
            Else
                lblGuarMaturity.Visible = True
                lblGaurMatVal.Visible = True
                FormatResultFieldWithDecimals(lblGaurMatVal, quote.Output.FundRateFENTATIAGuar, True, True)
            End If

            ' lblResultBU is the caption that is toggled with lblValueWOP. The WOP row is hidden
            ' entirely when there is no WOP benefit.
            If quote.Output.WOPBenefit.HasBenefit Then
                FormatResultField(lblValueWOP, "Ja", False, False)
                lblResultBU.Visible = True
                lblValueWOP.Visible = True
            Else
                FormatResultField(lblValueWOP, "Nein", False, False)
                lblResultBU.Visible = False
                lblValueWOP.Visible = False
            End If

            lblMaturity.Text = GetLabelForTag(lblMaturity.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)
            ' The decreased-benefit maturity caption gets the same tag and growth-rate text here,
            ' so it is current even before DisplayCalculationDecreasedPremium runs.
            LabelMatValDecBenefit.Text = GetLabelForTag(lblMaturity.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)


            Select Case GetPremiumType()
                Case 0
                    fmeResultFundGrowth.Visible = True
                    lblPremium.Visible = False
                    lblPremVal.Visible = False
                    lblSngPrem.Visible = True
                    lblSinglePremAmt.Visible = True
                    ' Type 0 moves the single premium row into the slot of the hidden regular
                    ' premium row.
                    lblSngPrem.Top = lblPremium.Top
                    lblSinglePremAmt.Top = lblPremVal.Top
                    FormatResultField(lblValueWOP, String.Empty, False, False)
                Case 1
                    fmeResultFundGrowth.Visible = True
                    lblSngPrem.Visible = False
                    lblSinglePremAmt.Visible = False
                    lblPremium.Visible = True
                    lblPremVal.Visible = True

                    If cmbPremiumFrequency.Enabled Then
                        premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
                    Else
                        premiumText = GetLabelForTag(1740) + ":"
                    End If

                    lblPremium.Text = premiumText
                Case 2
                    lblPremium.Visible = True
                    lblPremVal.Visible = True
                    lblSngPrem.Visible = True
                    lblSinglePremAmt.Visible = True
                    ' For type 2 the single premium row takes the vertical position of the dynamic
                    ' Gesamtrente row rather than a fixed offset.
                    lblSngPrem.Top = lblDynamicGesamtrente.Top
                    lblSinglePremAmt.Top = lblDynamicGesamtrenteVal.Top
                    fmeResultFundGrowth.Visible = True

                    If cmbPremiumFrequency.Enabled Then
                        premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
                    Else
                        premiumText = GetLabelForTag(1740) + ":"
                    End If

                    lblPremium.Text = premiumText

                    MainForm.QuoteOutputCleared()
            End Select
            Application.DoEvents()


        End Sub
        ''' <summary>
        ''' Draws offer 1 on tab page 4 for every premium type except 2. For type 2 nothing here
        ''' runs, and the offer frame keeps its earlier state. ClearOffer1Results runs before the
        ''' labels are filled, so values from an earlier quote are removed first.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer1(ByVal quote As GNR_Quote)
            If GetPremiumType() <> 2 Then
                Dim strQuestion As String = String.Empty

                ShowTabPages(4, True)
                SSTab1.SelectedTab = _SSTab1_TabPage4

                ClearOffer1Results()

                _fmeLoading_ResultFundGrowth_0.Visible = True



                If GetPremiumType() = 2 Then
                    _fmeLoading_ResultFundGrowth_0.Visible = False
                    MainForm.QuoteOutputCleared()
                Else
                    _fmeLoading_ResultFundGrowth_0.Visible = True
                    ' Offer 1 uses result labels 0 to 3 in the order maturity, annuity level,
                    ' regular premium, single premium. DisplayCalculationOutputOffer2 uses labels
                    ' 4 to 7 in the same order.
                    FormatResultFieldWithDecimals(_lblLoadingResult_0, quote.Output.MaturityValue.ToString(), True, True)
                    FormatResultFieldWithDecimals(_lblLoadingResult_2, quote.Output.RegularPremium.ToString(), True, True)
                    FormatResultFieldWithDecimals(_lblLoadingResult_1, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
                    FormatResultField(_lblLoadingResult_3, quote.Output.SinglePremium.ToString(), True, True)
                    FormatResultField(_lblLoadingResult_3, quote.Output.SinglePremium.ToString(), True, True)

                    If quote.Input.FENTATIAFundPercentage = 0 Then
                        lblGuarMaturityOffer1.Visible = False
                        lblGaurMatValOffer1.Visible = False
                    Else
                        lblGuarMaturityOffer1.Visible = True
                        lblGaurMatValOffer1.Visible = True
                        FormatResultFieldWithDecimals(lblGaurMatValOffer1, quote.Output.FundRateFENTATIAGuar.ToString(), True, True)
                    End If

                    ' The sum assured is always written, and its row is shown only when the value
                    ' is positive, as on tab page 3.
                    FormatResultField(lblValueBUPaymentOffer1, quote.Output.BUBenefit.SumAssured.ToString(), True, False)
                    If quote.Output.BUBenefit.SumAssured > 0 Then
                        lblResultBUPaymentOffer1.Visible = True
                        lblValueBUPaymentOffer1.Visible = True
                    Else
                        lblResultBUPaymentOffer1.Visible = False
                        lblValueBUPaymentOffer1.Visible = False
                    End If
                    FormatResultFieldWithDecimals(lblDynamicGesamtrenteValOffer1, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)

                    ' Only the text changes here. Unlike tab page 3, the WOP row stays visible in
                    ' both cases.
                    If quote.Output.WOPBenefit.HasBenefit Then
                        FormatResultField(lblValueBUOffer1, "Ja", False, False)

                    Else
                        FormatResultField(lblValueBUOffer1, "Nein", False, False)
                    End If
                End If

                ' Both offer column captions are refreshed here and again in
                ' DisplayCalculationOutputOffer2. Whichever method runs last leaves both captions
                ' matching the current fund growth rate.
                _ctlLoadingLabel_0.Text = GetLabelForTag(_ctlLoadingLabel_0.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)
                _ctlLoadingLabel_4.Text = GetLabelForTag(_ctlLoadingLabel_4.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)

                ' Type 1 shows the regular premium rows of both offers and hides both single
                ' premium rows. The premium caption is built from the same 1740-based tag as on
                ' tab page 3. Otherwise (type 0 here), only offer 1's single premium row is shown,
                ' under caption tag 6645, and all of offer 2's premium rows are hidden.
                If GetPremiumType() = 1 Then
                    _ctlLoadingLabel_3.Visible = False
                    _lblLoadingResult_3.Visible = False
                    _ctlLoadingLabel_7.Visible = False
                    _lblLoadingResult_7.Visible = False
                    _ctlLoadingLabel_2.Visible = True
                    _lblLoadingResult_2.Visible = True
                    _ctlLoadingLabel_6.Visible = True
                    _lblLoadingResult_6.Visible = True
                    Dim premiumText As String


                    If cmbPremiumFrequency.Enabled Then
                        premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
                    Else
                        premiumText = GetLabelForTag(1740) + ":"
                    End If
                    _ctlLoadingLabel_2.Text = premiumText
                    _ctlLoadingLabel_6.Text = premiumText
                Else
                    _ctlLoadingLabel_3.Visible = True
                    _lblLoadingResult_3.Visible = True
                    _ctlLoadingLabel_7.Visible = False
                    _lblLoadingResult_7.Visible = False
                    _ctlLoadingLabel_2.Visible = False
                    _ctlLoadingLabel_2.Visible = False
                    _lblLoadingResult_2.Visible = False
                    _ctlLoadingLabel_6.Visible = False
                    _lblLoadingResult_6.Visible = False
                    _ctlLoadingLabel_3.Text = GetLabelForTag(6645)
                End If
                Application.DoEvents()
            End If
        End Sub
        ''' <summary>
        ''' The offer 2 frame is hidden before the premium type check, so it stays hidden for every
        ''' type other than 1. For type 1 it is cleared, refilled, and the type-1 row layout is
        ''' applied to both offer columns.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer2(ByVal quote As GNR_Quote)
            _fmeLoading_ResultFundGrowth_1.Visible = False
            If GetPremiumType() <> 1 Then Exit Sub

            Dim premiumText As String = String.Empty
            ShowTabPages(4, True)
            SSTab1.SelectedTab = _SSTab1_TabPage4

            ClearOffer2Results()
            _fmeLoading_ResultFundGrowth_1.Visible = True


            FormatResultFieldWithDecimals(_lblLoadingResult_4, quote.Output.MaturityValue.ToString(), True, True)
            FormatResultFieldWithDecimals(_lblLoadingResult_6, quote.Output.RegularPremium.ToString(), True, True)
            FormatResultFieldWithDecimals(_lblLoadingResult_5, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
            ' The single premium is still written into label 7, but that row is hidden below
            ' because only type 1 reaches this point.
            FormatResultField(_lblLoadingResult_7, quote.Output.SinglePremium.ToString(), True, True)

            If quote.Input.FENTATIAFundPercentage = 0 Then
                lblGuarMaturityOffer2.Visible = False
                lblGaurMatValOffer2.Visible = False
            Else
                lblGuarMaturityOffer2.Visible = True
                lblGaurMatValOffer2.Visible = True
                FormatResultFieldWithDecimals(lblGaurMatValOffer2, quote.Output.FundRateFENTATIAGuar.ToString(), True, True)
            End If

            FormatResultField(lblValueBUPaymentOffer2, quote.Output.BUBenefit.SumAssured.ToString(), True, False)

            If quote.Output.BUBenefit.SumAssured > 0 Then
                lblResultBUPaymentOffer2.Visible = True
                lblValueBUPaymentOffer2.Visible = True
            Else
                lblResultBUPaymentOffer2.Visible = False
                lblValueBUPaymentOffer2.Visible = False
            End If

            FormatResultFieldWithDecimals(lblDynamicGesamtrenteValOffer2, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)


            If quote.Output.WOPBenefit.HasBenefit Then
                FormatResultField(lblValueBUOffer2, "Ja", False, False)
            Else
                FormatResultField(lblValueBUOffer2, "Nein", False, False)
            End If

            _ctlLoadingLabel_0.Text = GetLabelForTag(_ctlLoadingLabel_0.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)

            _ctlLoadingLabel_4.Text = GetLabelForTag(_ctlLoadingLabel_4.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)


            ' Repeats the type-1 branch of DisplayCalculationOutputOffer1, so the layout of both
            ' offer columns is correct even if only this method ran.
            _ctlLoadingLabel_3.Visible = False
            _lblLoadingResult_3.Visible = False
            _ctlLoadingLabel_7.Visible = False
            _lblLoadingResult_7.Visible = False
            _ctlLoadingLabel_2.Visible = True
            _lblLoadingResult_2.Visible = True
            _ctlLoadingLabel_6.Visible = True
            _lblLoadingResult_6.Visible = True

            If cmbPremiumFrequency.Enabled Then
                premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
            Else
                premiumText = GetLabelForTag(1740) + ":"
            End If

            _ctlLoadingLabel_2.Text = premiumText
            _ctlLoadingLabel_6.Text = premiumText

            Application.DoEvents()
        End Sub
        ''' <summary>
        ''' Fills the rated-results frame for premium type 1 only. It does not switch tabs and has
        ''' no BU or WOP rows, and ClearOffer3Results empties the frame before it is shown again.
        ''' </summary>
        Public Sub DisplayCalculationOutputOffer3(quote As GNR_Quote)

            'if loading premiums only
            If GetPremiumType() <> 1 Then Exit Sub

            Dim strQuestion As String = String.Empty

            ClearOffer3Results()

            frameRatedResultsOption3.Visible = True
            FormatResultFieldWithDecimals(labelPremiumOffer3Value, quote.Output.RegularPremium.ToString(), True, True)
            FormatResultFieldWithDecimals(labelMaturityValueatPercentageXOffer3Value, quote.Output.MaturityValue.ToString(), True, True)
            FormatResultFieldWithDecimals(labelMonthlyAnnuityOffer3Value, quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)

            If quote.Input.FENTATIAFundPercentage = 0 Then
                labelGuarMaturityOffer3.Visible = False
                labelGuarMaturityOffer3Value.Visible = False
            Else
                labelGuarMaturityOffer3.Visible = True
                labelGuarMaturityOffer3Value.Visible = True
                ' Offer 3's guaranteed value comes from AnnuityRateFENTATIAGuar. The other result
                ' panels use FundRateFENTATIAGuar.
                FormatResultFieldWithDecimals(labelGuarMaturityOffer3Value, quote.Output.AnnuityRateFENTATIAGuar.ToString(), True, True)

            End If

            FormatResultFieldWithDecimals(labelDynamicAnnuityOffer3Value, quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)

            ' The maturity caption comes from the label's own Tag plus the growth rate text, so
            ' the Tag must hold an integer value.
            labelMaturityValueatPercentageXOffer3.Text = GetLabelForTag(labelMaturityValueatPercentageXOffer3.Tag.ToString().ToInt32(), cmbFundGrowthRate.Text)

            Dim premiumText As String

            ' Same premium caption rule as the other panels: tag 1740 plus the frequency index, or
            ' 1740 when the combo is disabled.
            If cmbPremiumFrequency.Enabled Then
                premiumText = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) + ":"
            Else
                premiumText = GetLabelForTag(1740) + ":"
            End If

            labelPremiumOffer3.Text = premiumText
            Application.DoEvents()

        End Sub
#End Region

#Region "Gather Data From UI"

        ''' <summary>
        ''' Copies the selected occupation, education level and desk-work allocation into the life
        ''' assured's occupation details. The occupation class is computed by the Occupation object
        ''' from the education and desk-work ids. Nothing is written when no occupation is selected,
        ''' so earlier values stay in the input.
        ''' </summary>
        Private Sub GetOccupationDetails(quoteInput As GNR_Input)

            Dim level As LevelOfEducation = DirectCast(cmbEducation.SelectedItem, LevelOfEducation)
            Dim deskAlloc As DeskWorkAllocation = DirectCast(cmbDeskWorkAllocation.SelectedItem, DeskWorkAllocation)
            Dim occ As Occupation = DirectCast(cmbOccupation.SelectedItem, Occupation)

            If occ IsNot Nothing Then
                quoteInput.LifeAssured.OccupationDetails.OccupationId = occ.Id
                ' level and deskAlloc are used without a Nothing check. Whenever an occupation is
                ' selected, both cmbEducation and cmbDeskWorkAllocation must also have a
                ' selection, or a NullReferenceException follows.
                quoteInput.LifeAssured.OccupationDetails.OccupationClass = occ.GetOccuptionClass(level.Id, deskAlloc.Id)
                quoteInput.LifeAssured.OccupationDetails.Occupation = occ.Description
                quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = occ.MaxRetirementAge
                quoteInput.LifeAssured.OccupationDetails.Education = level.Id
                quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = deskAlloc.Id
            End If

        End Sub

#End Region


#End Region

#Region "Form"

        ''' <summary>
        ''' Loads every input combo. The fixed defaults are set right after each Fill, because
        ''' setting SelectedIndex to 0 on an empty ComboBox throws ArgumentOutOfRangeException.
        ''' </summary>
        Protected Overrides Sub FillCombos()

            With GNR_Resources.GNR_ComboBoxes.ResourceManager
                LoadCombo(cmbGender, 1060)
                LoadCombo(cmbPremiumFrequency, 1040)
                LoadCombo(cmbDurationCode, 1769)
                LoadCombo(cmbWaiverOfPremium, 1761)

                Fill(cmbCalculationBasis, GNR_ComboBoxes.ResourceManager)

                Me.FillIndexationRateCombo()

                ' cmbBU is filled from tag 1761, the same tag that cmbWaiverOfPremium is loaded
                ' from above, so both offer the same choices.
                Fill(cmbBU, 1761)

                Fill(cmbBUDeferredPeriod, GNR_ComboBoxes.ResourceManager)

                Fill(cbSPpaymentMode, GNR_ComboBoxes.ResourceManager)

                cmbBUDeferredPeriod.SelectedIndex = 0

                Fill(cmbPostClaimEscalation, GNR_ComboBoxes.ResourceManager)
                cmbPostClaimEscalation.SelectedIndex = 0

                Fill(cmbPreClaimIndexation, GNR_ComboBoxes.ResourceManager)
                cmbPreClaimIndexation.SelectedIndex = 0

                Fill(cmbAnnuityType, GNR_ComboBoxes.ResourceManager)
                cmbAnnuityType.SelectedIndex = 0

                Me.SetupAPMFunds()

                Me.SetupOccupationsCombo()
                Me.SetupEducationCombo()
                Me.SetupDeskWorkAllocationCombo()

                ' Runs after the other combos have been filled and defaulted.
                Me.ResetBenefitIndexation()


            End With

        End Sub

        ''' <summary>
        ''' Both fund allocation combos are filled by FillFunds with the same arguments. Their
        ''' defaults are then set through Text rather than SelectedIndex, so they do not depend on
        ''' where "50" falls in the list.
        ''' </summary>
        Private Sub SetupAPMFunds()
            FillFunds(cbFentatiaApm, 95, False)
            FillFunds(cbApm, 95, False)
            'set default value to 50%
            cbFentatiaApm.Text = "50"
            cbApm.Text = "50"
        End Sub

        ''' <summary>
        ''' Clears the items before adding them, so repeated calls do not duplicate entries.
        ''' SelectedIndex 0 to 4 follows the order of the Dynamic0Percent to Dynamic10Percent
        ''' resources added here.
        ''' </summary>
        Private Sub FillIndexationRateCombo()
            cmbIndexationRate.Items.Clear()
            cmbIndexationRate.Items.Add(GNR_Resources.GNR_ComboBoxes.Dynamic0Percent)
            cmbIndexationRate.Items.Add(GNR_Resources.GNR_ComboBoxes.Dynamic3Percent)
            cmbIndexationRate.Items.Add(GNR_Resources.GNR_ComboBoxes.Dynamic5Percent)
            cmbIndexationRate.Items.Add(GNR_Resources.GNR_ComboBoxes.Dynamic7Percent)
            cmbIndexationRate.Items.Add(GNR_Resources.GNR_ComboBoxes.Dynamic10Percent)
        End Sub
#End Region

#Region "Commissions"

        ''' <summary>
        ''' Uses the same twelve-flag pattern as the regular-premium branch of
        ''' EnableBrokerCommissionOptions, so the initial set-up matches a regular premium quote.
        ''' </summary>
        Protected Overrides Sub ConfigureBrokerCommissionOptions()

            MainForm.BrokerCommissionConfig(True)
            MainForm.ShowBrokerCommissions(True, False, True, True, True, True, True, False, False, False, True, True)

        End Sub

        ''' <summary>
        ''' ShowBrokerCommissions and BrokerCommissionEnable always get identical flags. When
        ''' regular premium is not checked, flags 6, 7, 11 and 12 turn from True to False, and the
        ''' first five flags are unchanged.
        ''' </summary>
        Protected Overrides Sub EnableBrokerCommissionOptions()
            If (optRegularPremium.Checked = True) Then

                MainForm.ShowBrokerCommissions(True, False, True, True, True, True, True, False, False, False, True, True)
                MainForm.BrokerCommissionEnable(True, False, True, True, True, True, True, False, False, False, True, True)

            Else

                MainForm.ShowBrokerCommissions(True, False, True, True, True, False, False, False, False, False, False, False)
                MainForm.BrokerCommissionEnable(True, False, True, True, True, False, False, False, False, False, False, False)

            End If
        End Sub


#End Region

    End Class
End Namespace

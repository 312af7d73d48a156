' Fills the result tab of the GNP quote form from a calculated GNP_Quote. Each of the three
' routines brings the results tab forward, writes output amounts into their own set of result
' labels through the FormatResultField helpers, and shows or hides each benefit row from the
' HasBenefit flags. GetPremiumType then decides which premium rows appear and where they sit. A
' regular-premium caption comes from the premium frequency combo.
' DisplayCalculationDecreasedPremium fills the decreased-benefit column and reveals its options,
' DisplayCalculationOutput fills the main column and hides those options again, and
' DisplayCalculationOutputOffer1 fills the loading or Offer1 column, so the last call made decides
' which option controls stay visible.
Imports SyraNor.Quotes.TalriLia.Products.GNP
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.UI.BaseClasses

Namespace Products.GNP
Partial Friend Class FrmGNP
    Inherits QuoteForm

#Region "Presentation"

    ''' <summary>
    ''' Writes the quote into the DecBen label set and reveals the increased-premium and
    ''' decreased-benefit choices, which DisplayCalculationOutput hides again.
    ''' </summary>
    Public Sub DisplayCalculationDecreasedPremium(ByVal quote As GNP_Quote)

        Dim lblPremiumCaption As String
        Dim strGuaranteedOutput As String = String.Empty

        OptIncreaedPremium.Visible = True
        OptDecreasedBenefit.Visible = True
        LbldecreasedBenefit.Visible = True
        GrpDecreasedBenefit.Visible = True
        ' Tab page 3 is both shown and selected so the result labels are in view when written.
        ShowTabPage(3, True)
        SSTab1.SelectedTab = _SSTab1_TabPage3

        OptDecreasedBenefit.Visible = True

        ' Each amount is turned into a string before formatting, and the label keeps that
        ' formatted text.
        lblMatValDecBen.FormatResultFieldWithDecimals(quote.Output.MaturityValue.ToString(), True, True)
        lblPremValDecBen.FormatResultFieldWithDecimals(quote.Output.RegularPremium.ToString(), True, True)
        lblMonthlyAnnValDecBen.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
        lblSinglePremAmtDecBen.FormatResultFieldWithDecimals(quote.Output.SinglePremium.ToString(), True, True)


        ' Visibility here follows the Output life cover flag, while DisplayCalculationOutput uses
        ' the Input flag. The sum assured is written even when the row ends up hidden.
        lblResult_LC_SumAssuredDecBen.Visible = quote.Output.LifeCoverBenefit.HasBenefit
        lblResult_LCDecBen.Visible = quote.Output.LifeCoverBenefit.HasBenefit
        lblResult_LC_SumAssuredDecBen.FormatResultField(quote.Output.LifeCoverBenefit.SumAssured.ToString, True, False)

        ' Disability rows are shown from the Input flag, but the amount comes from Output and the
        ' term from Input.
        lblResult_DB_SumAssuredDecBen.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DB_TermDecBen.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DBDecBen.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResultLCollateralDecBen.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DB_SumAssuredDecBen.FormatResultField(quote.Output.DisabilityBenefit.SumAssured.ToString(), True, False)
        lblResult_DB_TermDecBen.FormatResultField(quote.Input.DisabilityBenefit.Term.ToString(), False, False)

        lblResult_GuarAnnuityIndexedDecBen.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)
        ' FundRateFENTATIAGuar is passed as it is, without ToString, unlike the amounts above.
        LblResult_GuarFENTATIAFundDecBen.FormatResultFieldWithDecimals(quote.Output.FundRateFENTATIAGuar, True, True)

        lblResult_WOPDecBen.Visible = quote.Output.WOPBenefit.HasBenefit
        lblResultWOPDecBen.Visible = quote.Output.WOPBenefit.HasBenefit
        ' The waiver row shows the German yes or no text. For single premium it is blanked again
        ' further down.
        If quote.Output.WOPBenefit.HasBenefit Then
            lblResult_WOPDecBen.FormatResultField("Ja", False, False)
        Else
            lblResult_WOPDecBen.FormatResultField("Nein", False, False)
        End If

        LblBUDecBen.Visible = quote.Input.BUBenefit.HasBenefit
        lblResult_BUDecBen.Visible = quote.Input.BUBenefit.HasBenefit
        ' The BU amount is written only when the benefit exists. Otherwise the hidden label keeps
        ' whatever text it held from an earlier quote.
        If quote.Input.BUBenefit.HasBenefit Then
            lblResult_BUDecBen.FormatResultFieldWithDecimals(quote.Output.BUBenefit.SumAssured, True, True)
        End If
        lblResultCIDecBen.Visible = quote.Input.CriticalIllnessBenefit.HasBenefit
        LblCI_SumAssuredDecBen.Visible = quote.Input.CriticalIllnessBenefit.HasBenefit
        ' The critical illness amount is formatted whether or not the row is visible.
        LblCI_SumAssuredDecBen.FormatResultFieldWithDecimals(quote.Output.CriticalIllnessBenefit.SumAssured, True, True)

        lblCobe.Text = quote.Output.Cobe

        ' The caption is built from the Tag of the main lblMaturity label, not a DecBen label,
        ' combined with the chosen fund growth rate text. That Tag must therefore hold an integer
        ' string.
        lblMaturityDecBen.Text = GetLabelForTag(lblMaturity.Tag.ToString.ToInt32(), cmbFundGrowthRate.Text)

        ' The premium type picks which premium rows show. Values set above are partly overwritten
        ' here.
        Select Case GetPremiumType()
            Case PremiumType.SinglePremium
                fmeResultFundGrowth.Visible = True
                lblPremiumDecBen.Visible = False
                lblPremValDecBen.Visible = False
                lblSngPremDecBen.Visible = True
                lblSinglePremAmtDecBen.Visible = True
                ' The single-premium rows take the Top positions of the main form's
                ' regular-premium labels, so they fill the slot left by the hidden rows.
                lblSngPremDecBen.Top = lblPremium.Top
                lblSinglePremAmtDecBen.Top = lblPremVal.Top
                ' With a single premium the waiver and disability values are cleared to empty
                ' text, but their visibility set above is left unchanged.
                lblResult_WOPDecBen.FormatResultField("", False, False)
                lblResult_DB_SumAssuredDecBen.FormatResultField("", False, False)
                lblResult_DB_TermDecBen.FormatResultField("", False, False)

                fmeResultZusatzoptionen.Visible = True

            Case PremiumType.RegularPremium
                lblSngPremDecBen.Visible = False
                lblSinglePremAmtDecBen.Visible = False
                lblPremiumDecBen.Visible = True
                lblPremValDecBen.Visible = True

                If cmbPremiumFrequency.Enabled Then
                    ' The caption tag is the frequency index plus 1740. For example, index 0 gives
                    ' 1740 and index 2 gives 1742. A disabled combo falls back to 1740, the same
                    ' as index 0, and a colon is appended.
                    lblPremiumCaption = GetLabelForTag(cmbPremiumFrequency.SelectedIndex + 1040 + 700) & ":"
                Else
                    lblPremiumCaption = GetLabelForTag(1740) & ":"
                End If
                lblPremiumDecBen.Text = lblPremiumCaption

            Case PremiumType.Both
                lblPremiumDecBen.Visible = True
                lblPremValDecBen.Visible = True
                lblSngPremDecBen.Visible = True
                lblSinglePremAmtDecBen.Visible = True
                ' When both premium kinds are present, the single-premium rows go to fixed Top
                ' values of 99 and 96 instead of borrowing the regular rows' positions.
                lblSngPremDecBen.Top = 99
                lblSinglePremAmtDecBen.Top = 96
                fmeResultFundGrowth.Visible = True

                If cmbPremiumFrequency.Enabled Then
                    lblPremiumCaption = GetLabelForTag(1040 +
                    cmbPremiumFrequency.SelectedIndex + 700) & ":"
                Else
                    lblPremiumCaption = GetLabelForTag(1740) & ":"
                End If
                lblPremiumDecBen.Text = lblPremiumCaption
                ' Only the combined-premium case notifies MainForm that the quote output was
                ' cleared.
                MainForm.QuoteOutputCleared()


        End Select

        ' The frame caption is only changed when the frame is visible. In the regular-premium case
        ' this routine never sets Visible, so the frame keeps its earlier state. If neither option
        ' is checked, the caption stays as it was.
        If fmeResultFundGrowth.Visible Then
            If optNetto.Checked Then fmeResultFundGrowth.Text = "Ergebnis - Netto"
            If optBrutto.Checked Then fmeResultFundGrowth.Text = "Ergebnis - Brutto"
        End If
        ' DoEvents lets pending window messages run so the updated labels paint before control
        ' returns.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Fills the main result column and hides every decreased-benefit control. The recalculation
    ''' notices appear only when the output reports that a recalculation was invoked.
    ''' </summary>
    Public Sub DisplayCalculationOutput(ByVal quote As GNP_Quote)

        Dim lblPremiumCaption As String
        Dim strGuaranteedOutput As String = String.Empty

        ShowTabPage(3, True)
        SSTab1.SelectedTab = _SSTab1_TabPage3

        ' The additional-options frame follows Input.HasBenefits instead of any single benefit
        ' flag.
        fmeResultZusatzoptionen.Visible = quote.Input.HasBenefits
        lblRecalcMessage.Visible = quote.Output.IsRecalculationInvoked
        lblRecalcMessage2.Visible = quote.Output.IsRecalculationInvoked
        LblIncreasedPremium.Visible = quote.Output.IsRecalculationInvoked
        OptIncreaedPremium.Visible = False
        OptDecreasedBenefit.Visible = False
        LbldecreasedBenefit.Visible = False
        GrpDecreasedBenefit.Visible = False

        lblMatVal.FormatResultFieldWithDecimals(quote.Output.MaturityValue.ToString(), True, True)
        lblPremVal.FormatResultFieldWithDecimals(quote.Output.RegularPremium.ToString(), True, True)
        lblMonthlyAnnVal.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
        lblSinglePremAmt.FormatResultFieldWithDecimals(quote.Output.SinglePremium.ToString(), True, True)

        ' Here the life cover row follows the Input flag, while the amount still comes from
        ' Output.
        lblResult_LC_SumAssured.Visible = quote.Input.LifeCoverBenefit.HasBenefit
        lblResult_LC.Visible = quote.Input.LifeCoverBenefit.HasBenefit
        lblResult_LC_SumAssured.FormatResultField(quote.Output.LifeCoverBenefit.SumAssured.ToString, True, False)

        lblResult_DB.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DB_SumAssured.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DB_Term.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResultLCollateral.Visible = quote.Input.DisabilityBenefit.HasBenefit
        lblResult_DB_SumAssured.FormatResultField(quote.Output.DisabilityBenefit.SumAssured.ToString(), True, False)
        lblResult_DB_Term.FormatResultField(quote.Input.DisabilityBenefit.Term.ToString(), False, False)

        lblResult_GuarAnnuityIndexed.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)
        LblResult_GuarFENTATIAFund.FormatResultFieldWithDecimals(quote.Output.FundRateFENTATIAGuar, True, True)

        lblResultWOP.Visible = quote.Output.WOPBenefit.HasBenefit
        lblResult_WOP.Visible = quote.Output.WOPBenefit.HasBenefit
        If quote.Output.WOPBenefit.HasBenefit Then
            lblResult_WOP.FormatResultField("Ja", False, False)
        Else
            lblResult_WOP.FormatResultField("Nein", False, False)
        End If

        LblBU.Visible = quote.Input.BUBenefit.HasBenefit
        lblResult_BU.Visible = quote.Input.BUBenefit.HasBenefit
        If quote.Input.BUBenefit.HasBenefit Then
            ' As in the DecBen routine, a missing BU benefit leaves the old label text in place.
            lblResult_BU.FormatResultFieldWithDecimals(quote.Output.BUBenefit.SumAssured.ToString(), True, True)
        End If

        lblResultCI.Visible = quote.Input.CriticalIllnessBenefit.HasBenefit
        LblCI_SumAssured.Visible = quote.Input.CriticalIllnessBenefit.HasBenefit
        LblCI_SumAssured.FormatResultFieldWithDecimals(quote.Output.CriticalIllnessBenefit.SumAssured, True, True)

        lblCobe.Text = quote.Output.Cobe

        ' The same lblMaturity Tag drives this caption as in the DecBen routine, so both columns
        ' share one caption source.
        lblMaturity.Text = GetLabelForTag(lblMaturity.Tag.ToString.ToInt32(), cmbFundGrowthRate.Text)

        Select Case GetPremiumType()
            Case PremiumType.SinglePremium
                fmeResultFundGrowth.Visible = True
                lblPremium.Visible = False
                lblPremVal.Visible = False
                lblSngPrem.Visible = True
                lblSinglePremAmt.Visible = True
                lblSngPrem.Top = lblPremium.Top
                lblSinglePremAmt.Top = lblPremVal.Top
                lblResult_WOP.FormatResultField("", False, False)
                lblResult_DB_SumAssured.FormatResultField("", False, False)
                lblResult_DB_Term.FormatResultField("", False, False)

            ' Unlike the DecBen routine, the regular-premium case here also makes the fund growth
            ' frame visible, so the Netto or Brutto caption below always has a visible frame in
            ' this branch.
            Case PremiumType.RegularPremium
                fmeResultFundGrowth.Visible = True
                lblSngPrem.Visible = False
                lblSinglePremAmt.Visible = False
                lblPremium.Visible = True
                lblPremVal.Visible = True

                If cmbPremiumFrequency.Enabled Then
                    ' The caption rule matches the DecBen routine: SelectedIndex plus 1740, or
                    ' 1740 when the combo is disabled.
                    lblPremiumCaption = GetLabelForTag(cmbPremiumFrequency.SelectedIndex + 1040 + 700) & ":"
                Else
                    lblPremiumCaption = GetLabelForTag(1740) & ":"
                End If
                lblPremium.Text = lblPremiumCaption

            Case PremiumType.Both
                lblPremium.Visible = True
                lblPremVal.Visible = True
                lblSngPrem.Visible = True
                lblSinglePremAmt.Visible = True
                lblSngPrem.Top = 99
                lblSinglePremAmt.Top = 96
                fmeResultFundGrowth.Visible = True

                If cmbPremiumFrequency.Enabled Then
                    lblPremiumCaption = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) & ":"
                Else
                    lblPremiumCaption = GetLabelForTag(1740) & ":"
                End If
                lblPremium.Text = lblPremiumCaption
                MainForm.QuoteOutputCleared()


        End Select

        ' The caption is set without checking visibility. With both options unchecked, it keeps
        ' its previous text.
        If optNetto.Checked Then fmeResultFundGrowth.Text = "Ergebnis - Netto"
        If optBrutto.Checked Then fmeResultFundGrowth.Text = "Ergebnis - Brutto"

        ' All guaranteed-maturity labels, including those of the Offer1 and DecBen columns, are
        ' hidden first and then shown again only for certain fund selections. This routine is
        ' therefore what settles their visibility for every column.
        lblGuarMaturity.Visible = False
        LblResult_GuarFENTATIAFund.Visible = False

        lblGuarMaturityOffer1.Visible = False
        lblGuarMaturityOffer2.Visible = False
        lblGaurMatValOffer1.Visible = False
        lblGaurMatValOffer2.Visible = False
        lblGuarMaturityDecBen.Visible = False
        LblResult_GuarFENTATIAFundDecBen.Visible = False

        ' Only the _4Name, _3Name and _NoValueSelected selections reveal the guaranteed rows. Any
        ' other selection leaves them hidden from the step above.
        If quote.Input.FundSelection = modGNP_Quote.enumFundSelectionLBtype._4Name _
        OrElse quote.Input.FundSelection = modGNP_Quote.enumFundSelectionLBtype._3Name _
        OrElse quote.Input.FundSelection = modGNP_Quote.enumFundSelectionLBtype._NoValueSelected Then

            lblGuarMaturity.Visible = True
            LblResult_GuarFENTATIAFund.Visible = True

            lblGuarMaturityOffer1.Visible = True
            lblGuarMaturityOffer2.Visible = True
            lblGaurMatValOffer1.Visible = True
            lblGaurMatValOffer2.Visible = True
            lblGuarMaturityDecBen.Visible = True
            LblResult_GuarFENTATIAFundDecBen.Visible = True
        End If

        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Fills the loading or Offer1 column. The whole body is skipped when both premium kinds are
    ''' present, so nothing is shown, cleared or repainted in that case.
    ''' </summary>
    Public Sub DisplayCalculationOutputOffer1(ByVal quote As GNP_Quote)

        Dim lblPremiumCaption As String = String.Empty


        If GetPremiumType() <> PremiumType.Both Then

            ' ShowTabPages with 4 is called here, but tab page 3 is the one selected.
            ShowTabPages(4, True)
            SSTab1.SelectedTab = _SSTab1_TabPage3

            ' Earlier Offer1 values are cleared before new ones are written, so rows not written
            ' below start empty.
            Call ClearOffer1Results()

            If GetPremiumType() = PremiumType.Both Then

                _fmeLoading_ResultFundGrowth_0.Visible = False
                MainForm.QuoteOutputCleared()
            Else

                ' The loading result frame is shown before its labels are filled.
                _fmeLoading_ResultFundGrowth_0.Visible = True

                ' Loading result indices map as 0 maturity value, 2 regular premium, 1 annuity
                ' level and 3 single premium.
                _lblLoadingResult_0.FormatResultFieldWithDecimals(quote.Output.MaturityValue.ToString(), True, True)
                _lblLoadingResult_2.FormatResultFieldWithDecimals(quote.Output.RegularPremium.ToString(), True, True)
                _lblLoadingResult_1.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityLevel_PremiumIndex.ToString(), True, True)
                _lblLoadingResult_3.FormatResultField(quote.Output.SinglePremium.ToString, True, True)


                _lblLoadingResult_3.FormatResultField(quote.Output.SinglePremium.ToString, True, True)
                ' The single-premium row is shown only for a positive amount, so zero or a
                ' negative amount hides it. The premium-type branch further down overrides this
                ' visibility.
                _lblLoadingResult_3.Visible = quote.Output.SinglePremium > 0
                _ctlLoadingLabel_3.Visible = quote.Output.SinglePremium > 0

                lblGaurMatValOffer1.FormatResultFieldWithDecimals(quote.Output.FundRateFENTATIAGuar.ToString(), True, True)
                lbResult_LC_SA_Offer1.FormatResultField(quote.Output.LifeCoverBenefit.SumAssured.ToString(), True, False)

                lblResultPaymentOnDeathOffer1.Visible = quote.Output.LifeCoverBenefit.HasBenefit
                lbResult_LC_SA_Offer1.Visible = quote.Output.LifeCoverBenefit.HasBenefit
                lbResult_DB_SA_Offer1.FormatResultField(quote.Output.DisabilityBenefit.SumAssured.ToString(), True, False)

                lblResultDisabilityOffer1.Visible = quote.Output.DisabilityBenefit.HasBenefit
                lbResult_DB_SA_Offer1.Visible = quote.Output.DisabilityBenefit.HasBenefit
                lblResultDisabilityTermOffer1.Visible = quote.Output.DisabilityBenefit.HasBenefit
                lbResult_DB_Term_Offer1.Visible = quote.Output.DisabilityBenefit.HasBenefit

                ' The disability term is taken from the txtDisabilityTerm text box, not from the
                ' quote input as in the other routines.
                lbResult_DB_Term_Offer1.FormatResultField(txtDisabilityTerm.Text, False, False)
                lblDynamicGesamtrenteValOffer1.FormatResultFieldWithDecimals(quote.Output.Projected_AnnuityIndex_PremiumIndex.ToString(), True, True)

                lblCI_Offer1.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit
                lblBU_Offer1.Visible = quote.Output.BUBenefit.HasBenefit
                lblResult_CI_SA_Offer1.FormatResultField(quote.Output.CriticalIllnessBenefit.SumAssured.ToString(), True, False)
                lblResult_BU_SA_Offer1.FormatResultField(quote.Output.BUBenefit.SumAssured.ToString(), True, False)

                lblResult_CI_SA_Offer1.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit
                lblResult_BU_SA_Offer1.Visible = quote.Output.BUBenefit.HasBenefit

                ' Here the waiver value is hidden outright when there is no benefit, so the "Nein"
                ' text written just before is never seen.
                If quote.Output.WOPBenefit.HasBenefit Then
                    lblValue_WOP_Offer1.FormatResultField("Ja", False, False)
                    lblValue_WOP_Offer1.Visible = True
                Else
                    lblValue_WOP_Offer1.FormatResultField("Nein", False, False)
                    lblValue_WOP_Offer1.Visible = False
                End If

            End If

            ' The visibility of lblResultBUOffer1 follows the waiver flag, not the BU flag.
            lblResultBUOffer1.Visible = quote.Output.WOPBenefit.HasBenefit

            ' Loading labels 0 and 4 get their captions from their own Tag integers plus the fund
            ' growth rate text, the same way as the maturity captions.
            _ctlLoadingLabel_0.Text = GetLabelForTag(_ctlLoadingLabel_0.Tag.ToString.ToInt32(), cmbFundGrowthRate.Text)
            _ctlLoadingLabel_4.Text = GetLabelForTag(_ctlLoadingLabel_4.Tag.ToString.ToInt32(), cmbFundGrowthRate.Text)

            ' For regular premium, rows 2 and 6 show with the frequency caption. Otherwise, since
            ' the combined case never reaches here, row 3 shows with a fixed caption. Row 7 is
            ' hidden in both branches.
            If GetPremiumType() = PremiumType.RegularPremium Then

                _ctlLoadingLabel_3.Visible = False
                _lblLoadingResult_3.Visible = False
                _ctlLoadingLabel_7.Visible = False
                _lblLoadingResult_7.Visible = False

                _ctlLoadingLabel_2.Visible = True
                _lblLoadingResult_2.Visible = True
                _ctlLoadingLabel_6.Visible = True
                _lblLoadingResult_6.Visible = True

                ' Same caption rule as above: frequency index plus 1740, or 1740 when the combo is
                ' disabled.
                If cmbPremiumFrequency.Enabled Then
                    lblPremiumCaption = GetLabelForTag(1040 + cmbPremiumFrequency.SelectedIndex + 700) & ":"
                Else
                    lblPremiumCaption = GetLabelForTag(1740) & ":"
                End If

                _ctlLoadingLabel_2.Text = lblPremiumCaption
                _ctlLoadingLabel_6.Text = lblPremiumCaption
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

                ' The single-premium caption comes from fixed tag 6645 rather than from the
                ' frequency combo.
                _ctlLoadingLabel_3.Text = GetLabelForTag(6645)

            End If
            ' DoEvents runs only inside the guard, so the combined-premium case returns without
            ' pumping messages.
            Application.DoEvents()
        End If
    End Sub

#End Region

End Class
End Namespace

' Builds the SKV quote request from the form's controls and shows a returned SKV quote on the
' results tabs. GetQuoteInput reads start data, the current broker, dates, combo indices and text
' boxes into an SKV_Input. DisplayCalculationOutput takes the resulting SKV_Quote and stores it in
' CurrentStandardQuote. It then picks the visible tab pages, clears and refills the result boxes
' and, in IRE01 mode, the premium-adjustment boxes. FillCombos must load the combos first, because
' many inputs are sent as raw SelectedIndex values and the display code tests fixed indices. The
' two broker-commission overrides change the main form's commission controls only in SKV_NC mode.
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.UI.Properties
Imports SyraNor.Quotes.BrideRio.DV.Products
Imports SyraNor.Quotes.TalriLia.Products.SKV
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.UI.Products
Imports SyraNor.Quotes.QuoteExecutor
Imports SyraNor.Quotes.BrideRio.DV.Common
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.Common
Imports SyraNor.Quotes.UI.BaseClasses
Namespace Products.SKV
Partial Friend Class FrmSKV
    Inherits QuoteForm

    ''' <summary>
    ''' Assembles a new SKV_Input on each call, from the start data captured earlier plus the
    ''' current control values. Most combo selections are sent as their zero-based SelectedIndex
    ''' rather than their text. Reordering items in the lists that FillCombos loads would therefore
    ''' change the codes sent.
    ''' </summary>
    Public Function GetQuoteInput() As SyraNor.Quotes.QuariNia.Products.SKV.SKV_Input
        Dim quoteInput As New SyraNor.Quotes.QuariNia.Products.SKV.SKV_Input

        quoteInput.QuoteRef = StartInputData.QuoteRef
        quoteInput.QuoteName = StartInputData.QuoteName
        quoteInput.QuoteDescription = StartInputData.QuoteDescription

        ' The policy owner and both lives are copied from StartInputData into the input's own
        ' objects before this form's fields overwrite individual properties such as date of birth,
        ' gender and occupation.
        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured1.CopyData(quoteInput.LifeAssured1)
        StartInputData.LifeAssured2.CopyData(quoteInput.LifeAssured2)


        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId

        ' Dates are parsed from the displayed text with UIStringToNDate, so what counts is the
        ' control's text, not its internal value.
        quoteInput.PolicyStartDate = dtPolicyStartDate.Text.UIStringToNDate
        quoteInput.LifeAssured1.DateOfBirth = dtLifeAssured1DateOfBirth.Text.UIStringToNDate

        ' The selected index itself is the gender code, so the item order loaded from GCV.IdGender
        ' decides which code is sent.
        quoteInput.LifeAssured1.Gender = cmbLifeAssured1Gender.SelectedIndex.ToString
        quoteInput.LifeAssured1.IsNonSmoker = chkLifeAssured1IsNonSmoker.Checked
        ' The second life's date of birth, gender and smoker flag are filled even when the
        ' dual-life box is unchecked.
        quoteInput.LifeAssured2.DateOfBirth = dtLifeAssured2DateOfBirth.Text.UIStringToNDate
        ' The mapping for life 2 runs the other way from life 1: index 0 sends "1" and any other
        ' index sends "0", matching the separate IdGender2 list loaded in FillCombos.
        If cmbLifeAssured2Gender.SelectedIndex = 0 Then
            quoteInput.LifeAssured2.Gender = "1"
        Else
            quoteInput.LifeAssured2.Gender = "0"
        End If
        quoteInput.LifeAssured2.IsNonSmoker = chkLifeAssured2IsNonSmoker.Checked
        quoteInput.IsDualLife = chkIsDualLife.Checked

        ' Calculation basis and premium frequency are sent as indices. Calculation basis index 1
        ' also decides below whether the CDB rider goes out as a combo choice or as a typed
        ' amount.
        quoteInput.CalculationBasis = cmbCalculationBasis.SelectedIndex
        quoteInput.PremiumFrequency = cmbPremiumFrequency.SelectedIndex

        quoteInput.PolicyTerm = txtPolicyTerm.Text.ToInt32

        ' Whole of life goes out as a number, 1 when ticked and 0 otherwise, not as a Boolean.
        If chkWholeOfLife.Checked = True Then
            quoteInput.WholeOfLife = 1
        Else
            quoteInput.WholeOfLife = 0
        End If

        quoteInput.BrokerCommissionCode = BrokerCommissionCode

        ' Money fields are parsed with EuroStringToDecimal and whole-number fields with ToInt32,
        ' so each box must hold text in the form its parser expects.
        quoteInput.CalculationBasisAmount = txtCalculationBasisAmount.Text.EuroStringToDecimal
        ' The indexation rate is sent twice: its index as the code and the combo's visible text as
        ' the rate.
        quoteInput.IndexationRateCode = cmbIndexationRate.SelectedIndex
        quoteInput.IndexationRate = cmbIndexationRate.Text

        quoteInput.Life1CoverOption = cmbLife1CoverOption.SelectedIndex
        quoteInput.Life1TotalBenefitsRatio = txtLife1TotalBenefitsRatio.Text.ToInt32
        quoteInput.Life1SumAssuredLifeCover = txtLife1SumAssuredLifeCover.Text.EuroStringToDecimal
        quoteInput.Life1SumAssuredSeriousIllness = txtLife1SumAssuredSeriousIllness.Text.EuroStringToDecimal
        quoteInput.Life1LifeCoverRatio = txtLife1LifeCoverRatio.Text.ToInt32
        quoteInput.Life1SeriousIllnessRatio = txtLife1SeriousIllnessRatio.Text.ToInt32
        ' SelectedIndex is narrowed to Int16 for the LLDB field. An unselected combo gives -1,
        ' which converts without error.
        quoteInput.Life1LLDB = Convert.ToInt16(cmbLife1LLDB.SelectedIndex)

        ' The selected item of the occupation combo supplies id, class and name together, so all
        ' three always come from the same occupation entry.
        Dim occupationSKV As OccupationSKV = GetSelectedOccupation(cmbLife1Occupation)
        quoteInput.LifeAssured1.OccupationDetails.OccupationId = occupationSKV.OccupationId
        quoteInput.LifeAssured1.OccupationDetails.OccupationClass = occupationSKV.OccupationClass
        quoteInput.LifeAssured1.OccupationDetails.Occupation = occupationSKV.Occupation

        ' Only one of the two CDB fields is filled per life. With basis index 1, the CDB rider
        ' combo index is sent. With any other basis, the typed sum assured is parsed and the combo
        ' is ignored.
        If cmbCalculationBasis.SelectedIndex = 1 Then
            quoteInput.Life1CDB = cmbLife1CDB.SelectedIndex
        Else
            quoteInput.Life1SumAssuredCDB = txtLife1SumAssuredCDB.Text.EuroStringToDecimal
        End If

        quoteInput.Life1WOP = cmbLife1WOP.SelectedIndex


        ' The life 2 cover fields are filled only for a dual-life quote. Otherwise they keep
        ' whatever values a new SKV_Input starts with.
        If chkIsDualLife.Checked Then
            quoteInput.Life2CoverOption = cmbLife2CoverOption.SelectedIndex
            quoteInput.Life2TotalBenefitsRatio = txtLife2TotalBenefitsRatio.Text.ToInt32
            quoteInput.Life2SumAssuredLifeCover = txtLife2SumAssuredLifeCover.Text.EuroStringToDecimal
            quoteInput.Life2SumAssuredSeriousIllness = txtLife2SumAssuredSeriousIllness.Text.EuroStringToDecimal
            quoteInput.Life2LifeCoverRatio = txtLife2LifeCoverRatio.Text.ToInt32
            quoteInput.Life2SeriousIllnessRatio = txtLife2SeriousIllnessRatio.Text.ToInt32
            quoteInput.Life2LLDB = Convert.ToInt16(cmbLife2LLDB.SelectedIndex)
            If cmbCalculationBasis.SelectedIndex = 1 Then
                quoteInput.Life2CDB = cmbLife2CDB.SelectedIndex
            Else
                quoteInput.Life2SumAssuredCDB = txtLife2SumAssuredCDB.Text.EuroStringToDecimal
            End If

        End If

        ' Unlike the life 2 cover fields above, the life 2 occupation is read whether or not dual
        ' life is ticked.
        Dim occupationSKV2 As OccupationSKV = GetSelectedOccupation(cmbLife2Occupation)
        quoteInput.LifeAssured2.OccupationDetails.OccupationId = occupationSKV2.OccupationId
        quoteInput.LifeAssured2.OccupationDetails.OccupationClass = occupationSKV2.OccupationClass
        quoteInput.LifeAssured2.OccupationDetails.Occupation = occupationSKV2.Occupation

        ' Loading fields for both lives are read every time, whatever the dual-life setting, and
        ' are later tested by DisplayCalculationOutput to decide whether tab page 5 is shown.
        quoteInput.Life1Percent = txtLife1Percent.Text.ToInt32
        quoteInput.Life1PerMille = txtLife1PerMille.Text.ToInt32
        quoteInput.Life1MillYears = txtLife1MillYears.Text.ToInt32
        quoteInput.Life1SeriousIllnessPercent = txtLife1SeriousIllnessPercent.Text.ToInt32
        quoteInput.Life2Percent = txtLife2Percent.Text.ToInt32
        quoteInput.Life2PerMille = txtLife2PerMille.Text.ToInt32
        quoteInput.Life2MillYears = txtLife2MillYears.Text.ToInt32
        quoteInput.Life2SeriousIllnessPercent = txtLife2SeriousIllnessPercent.Text.ToInt32
        quoteInput.Life1CDBPercent = txtLife1CDBPercent.Text.ToInt32
        quoteInput.Life2CDBPercent = txtLife2CDBPercent.Text.ToInt32
        quoteInput.Life1WOPPercent = txtLife1WOPPercent.Text.ToInt32


        Return quoteInput
    End Function
    ''' <summary>
    ''' Shows a completed quote. The order matters: tabs are chosen, every result box is cleared and
    ''' recoloured, the applicable fields are filled, and finally the results tab is selected and
    ''' the form is marked as showing output.
    ''' </summary>
    Public Sub DisplayCalculationOutput(ByVal quote As SyraNor.Quotes.QuariNia.Products.SKV.SKV_Quote)

        ' Keeps the quote on the form so other code can reach the last displayed result.
        CurrentStandardQuote = quote
        '' Show applicable tab pages
        Dim visibility(5) As Boolean


        ' Pages 0 to 3 are always shown. Page 4 ends up shown in both branches below, and page 5
        ' only in IRE01 mode.
        visibility(0) = True
        visibility(1) = True
        visibility(2) = True

        visibility(3) = True
        visibility(4) = False
        visibility(5) = False


        If AppMode = "IRE01" Then
            visibility(4) = True
            visibility(5) = True
        Else
            visibility(4) = True
        End If

        ' Page 5 is hidden again when every loading box reads zero. Val returns 0 for empty or
        ' non-numeric text, so blank boxes count as zero. For example, in IRE01 with only
        ' txtLife2PerMille set to 3, page 5 stays visible.
        If Val(txtLife1Percent.Text) = 0 And Val(txtLife1PerMille.Text) = 0 _
               And Val(txtLife1MillYears.Text) = 0 And Val(txtLife1SeriousIllnessPercent.Text) = 0 _
                And Val(txtLife1WOPPercent.Text) = 0 And Val(txtLife2Percent.Text) = 0 _
                   And Val(txtLife2PerMille.Text) = 0 And Val(txtLife2MillYears.Text) = 0 _
                   And Val(txtLife2SeriousIllnessPercent.Text) = 0 And Val(txtLife1CDBPercent.Text) = 0 _
                   And Val(txtLife2CDBPercent.Text) = 0 Then
            visibility(5) = False
        End If
        ShowTabPages(visibility)


        '' Clear all fields
        Me.ctlPremiumResults.Text = String.Empty
        ' Clearing first is needed because several boxes below (LTC, GFV, life 2 fields) are only
        ' written under conditions, and without this they would keep values from a previous quote.
        CtlNumResults.Text = String.Empty
        ctlFirstLifeResults.Text = String.Empty
        ctlFirstDDResults.Text = String.Empty
        txtFirstLTCResults.Text = String.Empty
        txtFirstGFVResults.Text = String.Empty
        txtWOPResults.Text = String.Empty
        ctlSecondLifeResults.Text = String.Empty
        ctlSecondDDResults.Text = String.Empty
        txtSecondLTCResults.Text = String.Empty
        txtSecondGFVResults.Text = String.Empty

        ctlPremiumPremAdj.Text = String.Empty
        ctlNumTCDPremAdj.Text = String.Empty
        ctlFirstLifePremAdj.Text = String.Empty
        ctlFirstDDPremAdj.Text = String.Empty
        txtFirstLTCPremAdj.Text = String.Empty
        txtFirstGFVPremAdj.Text = String.Empty
        txtWOPPremAdj.Text = String.Empty
        ctlSecondLifePremAdj.Text = String.Empty
        ctlSecondDDPremAdj.Text = String.Empty
        txtSecondLTCPremAdj.Text = String.Empty
        txtSecondGFVPremAdj.Text = String.Empty

        ' Every result and premium-adjustment box is reset to the same back colour, which undoes
        ' the greyed-out colour the LTC premium-adjustment boxes can receive further down.
        Me.ctlSecondDDResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondLifeResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondDDPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondLifePremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

        Me.txtSecondGFVPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondGFVResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondLTCPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondLTCResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

        Me.ctlFirstLifeResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstLifePremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstDDResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstDDPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

        Me.ctlSecondDDResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondLifeResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondDDPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlSecondLifePremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

        Me.txtSecondGFVPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondGFVResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondLTCPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.txtSecondLTCResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)

        Me.ctlFirstLifeResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstLifePremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstDDResults.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        Me.ctlFirstDDPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
        ' Called after the reset and before filling, so the filling code below writes into boxes
        ' whose applicability has already been set.
        ShowResultsApplicableOnly()

        '' Premium
        Me.ctlPremiumResults.Text = quote.Output.Premium.ToEuroStringFormat
        lblCobe.Text = quote.Output.Cobe

        '' Whole of life/term certain duration - For WOLTC we will display results as +100 years.
        If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked _
           Or quote.Output.MinPremiumWholeOfLifeCheck _
           Or quote.Output.WOLBothCheck Then
            ' When whole of life is ticked or either output flag is set, the term box shows its
            ' own tag's label text with the colons removed, instead of the plan term in years.
            CtlNumResults.Text = Replace(GetLabelForTag(CtlNumResults.Tag), ":", "")
        Else
            CtlNumResults.Text = quote.Output.PlanTermInYears
        End If

        ' A zero life-cover sum shows a fixed 2000 amount when whole of life is ticked, and an
        ' empty box otherwise. The same rule is repeated for life 2 and for both
        ' premium-adjustment columns.
        If quote.Output.Life1SumAssuredLifeCover = 0 Then
            If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked Then
                ctlFirstLifeResults.Text = CDbl(2000).ToEuroStringFormat
            Else
                ctlFirstLifeResults.Text = String.Empty
            End If
        Else
            ctlFirstLifeResults.Text = quote.Output.Life1SumAssuredLifeCover.ToEuroStringFormat
        End If

        If quote.Output.Life1SumAssuredSeriousIllness = 0 Then
            ctlFirstDDResults.Text = String.Empty
        Else
            ctlFirstDDResults.Text = quote.Output.Life1SumAssuredSeriousIllness.ToEuroStringFormat
        End If
        ' LTC is shown only when the LLDB combo has index 1 selected, and GFV only for a positive
        ' CDB sum; otherwise the boxes keep the empty text set above.
        If Me.cmbLife1LLDB.SelectedIndex = 1 Then
            txtFirstLTCResults.Text = quote.Output.Life1SumAssuredLLDB.ToEuroStringFormat
        End If

        If quote.Output.Life1SumAssuredCDB > 0 Then
            txtFirstGFVResults.Text = quote.Output.Life1SumAssuredCDB.ToEuroStringFormat
        End If

        ' The WOP result is left empty when the WOP combo is disabled; otherwise index 1 shows
        ' "Ja" and any other index "Keine".
        If cmbLife1WOP.Enabled Then
            If cmbLife1WOP.SelectedIndex = 1 Then
                txtWOPResults.Text = "Ja"
            Else
                txtWOPResults.Text = "Keine"
            End If

        Else
            txtWOPResults.Text = String.Empty
        End If

        ' For a single-life quote only the life and DD boxes for life 2 are explicitly cleared
        ' again; the LTC and GFV boxes rely on the earlier clearing.
        If chkIsDualLife.CheckState = Windows.Forms.CheckState.Checked Then

            If quote.Output.Life2SumAssuredLifeCover = 0 Then
                If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked Then
                    ctlSecondLifeResults.Text = CDbl(2000).ToEuroStringFormat
                Else
                    ctlSecondLifeResults.Text = String.Empty
                End If
            Else
                ctlSecondLifeResults.Text = quote.Output.Life2SumAssuredLifeCover.ToEuroStringFormat
            End If

            If quote.Output.Life2SumAssuredSeriousIllness = 0 Then
                ctlSecondDDResults.Text = String.Empty
            Else
                ctlSecondDDResults.Text = quote.Output.Life2SumAssuredSeriousIllness.ToEuroStringFormat
            End If
            If Me.cmbLife2LLDB.SelectedIndex = 1 Then
                txtSecondLTCResults.Text = quote.Output.Life2SumAssuredLLDB.ToEuroStringFormat
            End If

            If quote.Output.Life2SumAssuredCDB > 0 Then
                txtSecondGFVResults.Text = quote.Output.Life2SumAssuredCDB.ToEuroStringFormat
            End If
        Else
            ctlSecondLifeResults.Text = String.Empty
            ctlSecondDDResults.Text = String.Empty
        End If


        ' The premium-adjustment column is filled only in IRE01 mode and shows the loaded premium
        ' rather than the plain premium.
        If AppMode = "IRE01" Then
            '' Premium Adjustment
            ctlPremiumPremAdj.Text = quote.Output.LoadedPremium.ToEuroStringFormat


            '' Whole of life/term certain duration - For WOLTC we will display results as +100 years.
            If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked _
               Or quote.Output.MinPremiumWholeOfLifeCheck _
               Or quote.Output.WOLBothCheck Then
                ' This takes the label from CtlNumResults' tag, so both term boxes show the same
                ' text.
                ctlNumTCDPremAdj.Text = Replace(GetLabelForTag(CtlNumResults.Tag), ":", "")
            Else
                ctlNumTCDPremAdj.Text = quote.Output.PlanTermInYears
            End If

            If quote.Output.Life1SumAssuredLifeCover = 0 Then
                If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked Then
                    ctlFirstLifePremAdj.Text = CDbl(2000).ToEuroStringFormat
                Else
                    ctlFirstLifePremAdj.Text = String.Empty
                End If

            Else
                ctlFirstLifePremAdj.Text = quote.Output.Life1SumAssuredLifeCover.ToEuroStringFormat
            End If

            If quote.Output.Life1SumAssuredSeriousIllness = 0 Then
                ctlFirstDDPremAdj.Text = String.Empty
            Else
                ctlFirstDDPremAdj.Text = quote.Output.Life1SumAssuredSeriousIllness.ToEuroStringFormat
            End If
            If Me.cmbLife1LLDB.SelectedIndex = 1 Then
                txtFirstLTCPremAdj.Text = quote.Output.Life1SumAssuredLLDB.ToEuroStringFormat
            End If

            If quote.Output.Life1SumAssuredCDB > 0 Then
                txtFirstGFVPremAdj.Text = quote.Output.Life1SumAssuredCDB.ToEuroStringFormat
            End If

            ' Unlike the results column, the WOP premium-adjustment text ignores whether the WOP
            ' combo is enabled.
            If cmbLife1WOP.SelectedIndex = 1 Then
                txtWOPPremAdj.Text = "Ja"
            Else
                txtWOPPremAdj.Text = "Keine"
            End If

            If chkIsDualLife.CheckState = Windows.Forms.CheckState.Checked Then
                If quote.Output.Life2SumAssuredLifeCover = 0 Then
                    If chkWholeOfLife.CheckState = Windows.Forms.CheckState.Checked Then
                        ctlSecondLifePremAdj.Text = CDbl(2000).ToEuroStringFormat
                    Else
                        ctlSecondLifePremAdj.Text = String.Empty
                    End If
                Else
                    ctlSecondLifePremAdj.Text = quote.Output.Life2SumAssuredLifeCover.ToEuroStringFormat
                End If

                If quote.Output.Life2SumAssuredSeriousIllness = 0 Then
                    ctlSecondDDPremAdj.Text = String.Empty
                Else
                    ctlSecondDDPremAdj.Text = quote.Output.Life2SumAssuredSeriousIllness.ToEuroStringFormat
                End If
                If Me.cmbLife2LLDB.SelectedIndex = 1 Then
                    txtSecondLTCPremAdj.Text = quote.Output.Life2SumAssuredLLDB.ToEuroStringFormat
                End If

                If quote.Output.Life2SumAssuredCDB > 0 Then
                    txtSecondGFVPremAdj.Text = quote.Output.Life2SumAssuredCDB.ToEuroStringFormat
                End If
            End If
            ' With calculation basis index 2, the LTC premium-adjustment box is emptied and given
            ' a different colour when the plan ends before the age of 65. For example, a 20-year
            ' term starting at age 40 gives 60, so it is cleared, while a 25-year term at 40 gives
            ' 65 and the box is kept.
            If cmbCalculationBasis.SelectedIndex = 2 Then
                If quote.Output.PlanTermInYears + quote.Input.AgeAtCommencementLife1 < 65 Then
                    txtFirstLTCPremAdj.Text = String.Empty
                    txtFirstLTCPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
                End If
                If chkIsDualLife.CheckState = Windows.Forms.CheckState.Checked Then
                    If quote.Output.PlanTermInYears + quote.Input.AgeAtCommencementLife2 < 65 Then
                        txtSecondLTCPremAdj.Text = String.Empty
                        txtSecondLTCPremAdj.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
                    End If
                End If

            End If

            ' The reduced-sum premium is written first and cleared again in the else branch, so it
            ' stays only for single-life quotes with cover option 1 or 2.
            lblRedSumAssPrem.Text = quote.Output.Premium.ToEuroStringFormat
            If AppMode = "IRE01" _
            And (cmbLife1CoverOption.SelectedIndex = 1 _
             Or cmbLife1CoverOption.SelectedIndex = 2) _
            And chkIsDualLife.CheckState = Windows.Forms.CheckState.Unchecked Then
                lblReducedSumPremium.Text = GetLabelForTag(lblReducedSumPremium.Tag)
                ' Cover option 1 takes its caption from the life premium-adjustment label's tag,
                ' and option 2 from the DD one.
                If cmbLife1CoverOption.SelectedIndex = 1 Then
                    lblReducedSumCover.Text = GetLabelForTag(lblLifePremAdj.Tag)
                Else
                    lblReducedSumCover.Text = GetLabelForTag(lblDDPremAdj.Tag)
                End If

            Else
                lblRedSumAssPrem.Text = String.Empty
                lblRedSumAssCover.Text = String.Empty
                frmeReducedSumFrame.Visible = False
            End If
        End If


        ' The results page is selected only when ShowTabPages left it in the tab control, which
        ' avoids selecting a page that is not there.
        If SSTab1.TabPages.Contains(_SSTab1_TabPage4) Then
            SSTab1.SelectedTab = _SSTab1_TabPage4
        End If
        ' Set last, so the flag is only true once every field has been written.
        IsCalculationOutputDisplayed = True

    End Sub
    ''' <summary>
    ''' Fills every combo that GetQuoteInput and DisplayCalculationOutput read by index, so the
    ''' order of items in each GCV list fixes the codes those methods use.
    ''' </summary>
    Protected Overrides Sub FillCombos()


        ' Life 1 and life 2 gender use different lists, which matches the different gender
        ' mappings in GetQuoteInput.
        Call LoadCombo(cmbLifeAssured1Gender, MelvaVel.GCV.IdGender)
        Call LoadCombo(cmbLifeAssured2Gender, MelvaVel.GCV.IdGender2)
        Call LoadCombo(cmbPremiumFrequency, MelvaVel.GCV.IdPremiumPayFreq)
        Call LoadCombo(cmbIndexationRate, MelvaVel.GCV.IdSKVDynamicRate)
        Call LoadCombo(cmbCalculationBasis, MelvaVel.GCV.IdSKVCalcOn)
        Call LoadCombo(cmbLife1CoverOption, MelvaVel.GCV.IdCoverType)
        Call LoadCombo(cmbLife2CoverOption, MelvaVel.GCV.IdCoverType)
        ' WOP, CDB and LLDB for both lives share the policy-riders list, so index 1 means the same
        ' rider choice wherever the code tests SelectedIndex = 1.
        Call LoadCombo(cmbLife1WOP, MelvaVel.GCV.IdPolicyRiders)
        Call LoadCombo(cmbLife1CDB, MelvaVel.GCV.IdPolicyRiders)
        Call LoadCombo(cmbLife2CDB, MelvaVel.GCV.IdPolicyRiders)
        ' Both occupation combos are loaded here because GetQuoteInput reads a selected occupation
        ' from each of them on every call.
        LoadOccupations(cmbLife1Occupation)
        LoadOccupations(cmbLife2Occupation)
        Call LoadCombo(cmbLife1LLDB, MelvaVel.GCV.IdPolicyRiders)
        Call LoadCombo(cmbLife2LLDB, MelvaVel.GCV.IdPolicyRiders)

    End Sub
    ''' <summary>
    ''' In SKV_NC mode, turns broker commission configuration on and passes twelve flags with only
    ''' the first and fifth set; in any other mode it only turns configuration off.
    ''' </summary>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        If AppMode = "SKV_NC" Then

            MainForm.BrokerCommissionConfig(True)
            Call MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
        Else
            MainForm.BrokerCommissionConfig(False)
        End If

    End Sub
    ''' <summary>
    ''' Enables the same first and fifth commission options as ConfigureBrokerCommissionOptions
    ''' shows, and does nothing outside SKV_NC mode.
    ''' </summary>
    Protected Overrides Sub EnableBrokerCommissionOptions()

        If AppMode = "SKV_NC" Then
            Call MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)

        End If

    End Sub
End Class
End Namespace

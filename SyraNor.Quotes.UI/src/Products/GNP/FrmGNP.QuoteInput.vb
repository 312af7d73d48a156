' Builds the GNP quote request from the form and fills the fund controls back from one.
' GetQuoteInput copies quote identity and both parties from StartInputData, reads each input
' control into a new GNP_Input, then runs GetOccupationDetails and GetFunds before setting the
' benefit options, the rating flag and which offers to show. AssignFunds goes the other way,
' writing fund percentages from an input into the "cb" combos. Option Compare Text makes string
' comparisons here, such as the AppMode check and the empty-text tests, ignore case.
Option Compare Text

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.UI.Printing

Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

#Region "Public Methods"

    ''' <summary>
    ''' Offers 1 and 2 may be printed only while their fund-growth result frames are visible; offer
    ''' 3 is never printable from this form.
    ''' </summary>
    Public Overrides Function GetPrintOfferSettings() As PrintOfferSettings
        Dim result As New PrintOfferSettings
        result.IsPrintingAllowedOffer1 = _fmeLoading_ResultFundGrowth_0.Visible
        result.IsPrintingAllowedOffer2 = _fmeLoading_ResultFundGrowth_1.Visible
        result.IsPrintingAllowedOffer3 = False
        Return result
    End Function

    ''' <summary>
    ''' Returns a new GNP_Input on each call, so changes to the form are picked up only by calling
    ''' it again.
    ''' </summary>
    Public Function GetQuoteInput() As GNP_Input

        Dim quoteInput As New GNP_Input()

        quoteInput.QuoteRef = Me.StartInputData.QuoteRef
        quoteInput.QuoteName = Me.StartInputData.QuoteName
        quoteInput.QuoteDescription = Me.StartInputData.QuoteDescription

        ' The party data is copied first so that the control values assigned just below overwrite
        ' the date of birth, gender and smoker status that came from the start data.
        Me.StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        Me.StartInputData.LifeAssured.CopyData(quoteInput.LifeAssured)

        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId
        quoteInput.LifeAssured.DateOfBirth = dtDateofBirth.Text.UIStringToNDate
        ' Gender is the combo index as text, so index 0 becomes "0" and index 1 becomes "1".
        quoteInput.LifeAssured.Gender = cmbGender.SelectedIndex.ToString()
        quoteInput.PolicyStartDate = dtPolicyStartDate.Text.UIStringToNDate
        ' CheckState converts to False only when unchecked; both Checked and Indeterminate give
        ' True.
        quoteInput.LifeAssured.IsNonSmoker = CType(chkIsNonSmoker.CheckState, Boolean)

        ' Sets - PremiumType, CalculationBasis, CalculationBasisAmount
        quoteInput.PremiumType.SetValue(GetPremiumType())
        ' The combo index is cast straight to the CalculationBasis enum, so the combo's item order
        ' must match the enum's values.
        quoteInput.CalculationBasis.SetValue(CType(Me.cmbCalculationBasis.SelectedIndex, CalculationBasis))
        quoteInput.CalculationBasisAmount = Me.txtCalculationBasisAmount.Text.EuroStringToDecimal()

        quoteInput.PremiumFrequency = cmbPremiumFrequency.SelectedIndex

        quoteInput.SinglePremium = Me.txtSinglePremium.Text.EuroStringToDecimal()
        quoteInput.DurationCode = cmbDurationCode.SelectedIndex

        ' The text is parsed as a decimal and CInt rounds it to a whole number, with halves going
        ' to the even number, so "64.5" gives 64 and "65.5" gives 66.
        quoteInput.RetirementAgeOrTerm = CInt(Me.cmbRetirementAgeOrTerm.Text.ToDecimal())
        ' Checked (1) times -1 gives -1, the Visual Basic value of True; Unchecked gives 0.
        quoteInput.ShortPaymentTermCheck = CInt(chkShortenedPremiumPaymentTerm.CheckState) * -1
        quoteInput.SinglePremiumTopUp = CInt(chkSinglePremiumTopUp.CheckState) * -1
        quoteInput.ShortenedPremiumPaymentTerm = Me.txtShortenedPremiumPaymentTerm.Text.ToString.ToInt32()
        quoteInput.FundGrowthGroupText = cmbFundGrowthGroup.Text

        ' A net growth rate always uses fund growth group 4, whatever the group combo shows.
        If (optNetto.Checked = True) Then
            'GNP: added for net FGG
            quoteInput.FundGrowthRateType = GrowthRateGroupType.Net
            quoteInput.FundGrowthGroup = 4
        Else

            quoteInput.FundGrowthRateType = GrowthRateGroupType.Gross

            'The error F-111 is fixed by GNP itself, that's why the over run of the end of array into GNP is skipped here.

            If quoteInput.PolicyTerm > 12 Then

                Select Case cmbFundGrowthGroup.SelectedIndex
                    Case 1
                        quoteInput.FundGrowthGroup = 5
                    Case Else
                        quoteInput.FundGrowthGroup = cmbFundGrowthGroup.SelectedIndex

                End Select
            Else
                quoteInput.FundGrowthGroup = cmbFundGrowthGroup.SelectedIndex

            End If

        End If

        quoteInput.FundGrowthRate = Me.cmbFundGrowthRate.SelectedIndex
        quoteInput.FundGrowthRateText = Me.cmbFundGrowthRate.Text

        quoteInput.GuaranteedPeriod = CInt(Me.cmbGuaranteedPeriod.Text.ToInt16())

        quoteInput.IndexationRate = Me.cmbIndexationRate.Text
        ' The inflation rate is fixed at "0 %" for this product.
        quoteInput.InflationRate = "0 %"

        ' Waiver of premium is on only when the second combo entry (index 1) is selected.
        quoteInput.WOPBenefit.HasBenefit = cmbWaiverOfPremium.SelectedIndex = 1
        quoteInput.BrokerCommissionCode = BrokerCommissionCode

        ' A life cover benefit exists only when the entered amount parses to more than zero; an
        ' empty or zero field turns it off.
        quoteInput.LifeCoverBenefit.HasBenefit = Me.txtLifeCoverBenefit.Text.EuroStringToDecimal > 0
        quoteInput.LifeCoverBenefit.SumAssured = Me.txtLifeCoverBenefit.Text.EuroStringToDecimal

        ' FENTATIA funds are always switched off with a zero percentage.
        quoteInput.HasFENTATIAFunds = False
        quoteInput.FENTATIAFundPercentage = 0

        quoteInput.DisabilityBenefit.HasBenefit = Me.txtDisabilityBenefit.Text.EuroStringToDecimal > 0
        quoteInput.DisabilityBenefit.SumAssured = Me.txtDisabilityBenefit.Text.EuroStringToDecimal
        quoteInput.DisabilityBenefit.Term = Me.txtDisabilityTerm.Text.ToInt32()

        ' These loading fields feed the HasRating and ShowOffer2 checks further down, so each
        ' parsed value matters even when the benefit itself is off.
        quoteInput.LifeCoverBenefit.PerMilleAdd = Me.txtLC_PerMilleAdd.Text.ToInt32()
        quoteInput.LifeCoverBenefit.PerMilleDur = Me.txtLC_PerMilleDur.Text.ToInt32()
        quoteInput.LifeCoverBenefit.PercentAdd = Me.txtLC_PercentAdd.Text.ToInt32()
        quoteInput.DisabilityBenefit.PerMilleAdd = Me.txtDB_PerMilleAdd.Text.ToInt32()

        quoteInput.CriticalIllnessBenefit.HasBenefit = cmbCI.SelectedIndex = 1

        quoteInput.DisabilityBenefit.PercentAdd = Me.txtDB_PercentAdd.Text.ToInt32()

        If quoteInput.WOPBenefit.HasBenefit Then

            quoteInput.WOPBenefit.IndexationRate = Me.CmbWopIndexationRate.Text.PercentToWOPIndexation()
            quoteInput.WOPBenefit.PercentAdd = Me.txtWOP_PercentAdd.Text.ToInt32()

        End If

        ' If a disability per-mille addition is entered but its duration is blank, the duration
        ' defaults to the policy term, e.g. addition "2" with no duration on a 20-year term gives
        ' 20; if both are blank, PerMilleDur is not assigned here.
        If (Len(txtDB_PerMilleAdd.Text) > 0) And (Len(txtDB_PerMilleDur.Text) = 0) Then
            quoteInput.DisabilityBenefit.PerMilleDur = quoteInput.PolicyTerm
        ElseIf txtDB_PerMilleDur.Text <> String.Empty Then
            quoteInput.DisabilityBenefit.PerMilleDur = Me.txtDB_PerMilleDur.Text.ToInt32()
        End If


        ' Occupation and fund data are filled in before the benefit and rating logic below.
        GetOccupationDetails(quoteInput)
        Me.GetFunds(quoteInput)

        quoteInput.PremiumFrequency.SetValue(Me.cmbPremiumFrequency.SelectedIndex)

        quoteInput.BUBenefit.HasBenefit = cmbBU.SelectedIndex = 1
        If quoteInput.BUBenefit.HasBenefit Then
            ' The BU start age is read from AgeAtCommencement after the date of birth and start
            ' date have been assigned above.
            quoteInput.BUBenefit.StartAge = quoteInput.AgeAtCommencement
            quoteInput.BUBenefit.ClaimEndAge = cmbClaimEndAge.Text.ToInt32()
            ' As with the calculation basis, the deferred-period combo index is cast directly to
            ' the DeferredPeriod enum.
            quoteInput.BUBenefit.DeferredPeriod.SetValue(CType(cmbBUDeferredPeriod.SelectedIndex, DeferredPeriod))
            quoteInput.BUBenefit.PostClaimEscalation = cmbPostClaimEscalation.Text.PercentToPostClaimEscalation()
            quoteInput.BUBenefit.PreClaimIndexation = cmbPreClaimIndexation.Text.PercentToPreClaimIndexation
            quoteInput.BUBenefit.SumAssured = txtMonatsrente.Text.EuroStringToDouble
            quoteInput.BUBenefit.PerMilleAdd = txtBU_PerMilleAddition.Text.ToInt32()
            quoteInput.BUBenefit.PerMilleDur = txtBU_PerMilleDuration.Text.ToInt32()
            quoteInput.BUBenefit.PercentAdd = txtBU_PercentAdd.Text.ToInt32()
        End If

        If quoteInput.WOPBenefit.HasBenefit Then
            quoteInput.WOPBenefit.IndexationRate = Me.CmbWopIndexationRate.Text.PercentToWOPIndexation()
        End If

        If quoteInput.CriticalIllnessBenefit.HasBenefit = True Then
            quoteInput.CriticalIllnessBenefit.PerMilleAdd = txtCI_PerMilleAddition.Text.ToInt32()
            quoteInput.CriticalIllnessBenefit.PerMilleDur = txtCI_PerMilleDuration.Text.ToInt32()
            quoteInput.CriticalIllnessBenefit.PercentAdd = txtCI_PercentAdd.Text.ToInt32()
            quoteInput.CriticalIllnessBenefit.AllowToOverWrite = chkOverwriteCI.Checked

            ' The overwrite value is set only when the box is checked and text is present; CDbl
            ' raises InvalidCastException for non-numeric text.
            If chkOverwriteCI.Checked Then
                If Len(txtOverwriteCI.Text) > 0 Then
                    quoteInput.CriticalIllnessBenefit.OverWriteToValue = CDbl(txtOverwriteCI.Text)
                End If
            End If
        End If

        ' Mode 0 is chosen when the increased-premium option is selected; any other choice gives
        ' mode 1.
        If OptIncreaedPremium.Checked Then
            quoteInput.RecalculationMode = 0
        Else
            quoteInput.RecalculationMode = 1
        End If

        ' HasRating is true if any of the twelve loading fields is above zero or the waiver
        ' percent addition is above zero, e.g. BU PerMilleDur = 5 with everything else zero gives
        ' True.
        quoteInput.HasRating = (Not (
       quoteInput.LifeCoverBenefit.PerMilleAdd <= 0 AndAlso
               quoteInput.LifeCoverBenefit.PerMilleDur <= 0 AndAlso
               quoteInput.LifeCoverBenefit.PercentAdd <= 0 AndAlso
               quoteInput.DisabilityBenefit.PerMilleAdd <= 0 AndAlso
               quoteInput.DisabilityBenefit.PerMilleDur <= 0 AndAlso
               quoteInput.DisabilityBenefit.PercentAdd <= 0 AndAlso
               quoteInput.CriticalIllnessBenefit.PerMilleAdd <= 0 AndAlso
               quoteInput.CriticalIllnessBenefit.PerMilleDur <= 0 AndAlso
               quoteInput.CriticalIllnessBenefit.PercentAdd <= 0 AndAlso
               quoteInput.BUBenefit.PerMilleAdd <= 0 AndAlso
               quoteInput.BUBenefit.PerMilleDur <= 0 AndAlso
               quoteInput.BUBenefit.PercentAdd <= 0) OrElse (quoteInput.WOPBenefit.PercentAdd > 0))

        ' Offer 1 shows for Regular premiums only in IRE01 mode, and for Inflation premiums in any
        ' mode.
        quoteInput.ShowOffer1 = (AppMode = "IRE01" And quoteInput.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Regular) Or (quoteInput.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Inflation)


        'Offer2 is only For Inflation Premiums in IRE01
        'AND only if there are no Cursor Increases


        quoteInput.ShowOffer2 = (AppMode = "IRE01" AndAlso quoteInput.PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType.Inflation _
                                 AndAlso quoteInput.DisabilityBenefit.PerMilleAdd = 0 AndAlso quoteInput.LifeCoverBenefit.PerMilleAdd = 0 _
                                 AndAlso quoteInput.BUBenefit.PerMilleAdd = 0 AndAlso quoteInput.WOPBenefit.PercentAdd = 0 _
                    AndAlso
                    quoteInput.CriticalIllnessBenefit.PerMilleAdd = 0)


        ' Callers receive a fully populated input; nothing on the form is changed by this method.
        Return quoteInput
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Collects single-premium fund allocations by looking up a "cb" plus fund-type-name combo for
    ''' every FundType value and adding a Fund for each combo whose text is above zero.
    ''' </summary>
    Private Sub GetSingleFunds(ByVal quoteInput As GNP_Input)

        Dim ct As ComboBox

        Dim ft As FundType
        ' Iterating the enum means every fund type is tried, including ones that have no combo on
        ' this group box.
        For Each ft In [Enum].GetValues(GetType(FundType))

            Try

                ' Find searches nested controls too; when nothing matches, indexing the empty
                ' array throws IndexOutOfRangeException, which the Catch below swallows so that
                ' fund type is skipped.
                ct = CType(grpSingleFunds.Controls.Find("cb" & ft.ToString, True)(0), ComboBox)

                'PERFORMANCE CODE - BEGIN
                'so luong item
                If ct.Items.Count > 0 Then

                    'co gia tri
                    If ct.Text <> String.Empty Then

                        'so duong
                        If ct.Text > 0 Then
                            'day vao quote input
                            quoteInput.Funds.Add(New Fund(ft, ct.Text))
                        End If

                    End If

                    'PERFORMANCE CODE - END
                End If

            Catch ex As IndexOutOfRangeException
                'control nay khong tim thay trong nay (khong tim thay ten control nay trong vong lap nay)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes each fund's percentage back into its "cb" combo and tints the matching "pl" panel
    ''' light cyan when the percentage is above zero.
    ''' </summary>
    Private Sub AssignFunds(ByVal quoteInput As GNP_Input)

        Dim ct As ComboBox
        Dim pt As Panel

        For Each currentFund As Fund In quoteInput.Funds


            ' Unlike GetSingleFunds there is no Catch here, so every fund in the list needs both a
            ' matching combo and panel or Find's empty result raises IndexOutOfRangeException.
            ct = CType(grpSingleFunds.Controls.Find("cb" & currentFund.type.ToString(), True)(0), ComboBox)
            pt = CType(grpSingleFunds.Controls.Find("pl" & currentFund.type.ToString(), True)(0), Panel)



            If currentFund.percentage > 0 Then
                pt.BackColor = Color.LightCyan
            End If

            ct.Text = CStr(currentFund.percentage)


        Next
    End Sub

    ''' <summary>
    ''' Fills the life assured's occupation details only when an occupation is selected; in that
    ''' case education and desk-work items must also be selected, because their Id values are read
    ''' without a null check.
    ''' </summary>
    Private Sub GetOccupationDetails(ByVal quoteInput As GNP_Input)
        Dim level As LevelOfEducation = CType(cmbEducation.SelectedItem, LevelOfEducation)
        Dim hours As DeskWorkAllocation = CType(cmbDeskWorkAllocation.SelectedItem, DeskWorkAllocation)
        Dim selectedOccupation As Occupation = CType(cmbOccupation.SelectedItem, Occupation)

        If selectedOccupation IsNot Nothing Then

            quoteInput.LifeAssured.OccupationDetails.OccupationId = selectedOccupation.Id
            ' The occupation class depends on the chosen education level and desk-work share, both
            ' passed by Id, and the result is stored as an Integer.
            quoteInput.LifeAssured.OccupationDetails.OccupationClass = CType(selectedOccupation.GetOccuptionClass(level.Id, hours.Id), Integer)
            quoteInput.LifeAssured.OccupationDetails.Occupation = selectedOccupation.Description
            quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = selectedOccupation.MaxRetirementAge
            quoteInput.LifeAssured.OccupationDetails.Education = level.Id
            quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = hours.Id
        End If
    End Sub
#End Region

End Class
End Namespace

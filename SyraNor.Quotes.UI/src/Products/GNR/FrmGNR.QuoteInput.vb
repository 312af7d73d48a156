' Collects the GNR quote entry screen's control values into a new GNR_Input and reports which
' result offers may be printed. GetQuoteInput starts from the identifiers and persons held in
' StartInputData, overlays the on-screen fields, and then derives the fund growth group, rating
' flag, visible offers and recalculation mode from values it has just set, so its order of steps
' matters. The fund helpers map each FundType value to a combo named "cb" plus the enum name
' inside grpSingleFunds. The same naming is used in both directions, reading percentages into the
' input and writing them back to the controls. Option Compare Text makes string equality here,
' such as the AppMode test, case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.TalriLia.Products.GNR.GNR_Rules
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.UI.Lookups

Namespace Products.GNR
Partial Class FrmGNR
    Inherits BaseClasses.QuoteForm

    Private WithEvents cmbFundGrowthGroup As System.Windows.Forms.ComboBox
    Private WithEvents cmbFundGrowthRate As System.Windows.Forms.ComboBox
    Private WithEvents lblSPpaymentMode As System.Windows.Forms.Label
    Private WithEvents cbSPpaymentMode As System.Windows.Forms.ComboBox
    Private WithEvents lblCRK As System.Windows.Forms.Label
    Private WithEvents lblresCRK As System.Windows.Forms.Label
    Private WithEvents lblCRKdec As System.Windows.Forms.Label
    Private WithEvents lblresCRKdec As System.Windows.Forms.Label

    Private WithEvents labelPremiumOffer3Value As System.Windows.Forms.Label
    Private WithEvents labelDynamicAnnuityOffer3Value As System.Windows.Forms.Label
    Private WithEvents labelGuarMaturityOffer3Value As System.Windows.Forms.Label
    Private WithEvents labelMonthlyAnnuityOffer3Value As System.Windows.Forms.Label
    Private WithEvents cmbGuaranteedPeriod As System.Windows.Forms.ComboBox
    Private WithEvents txtShortenedPremiumPaymentTerm As System.Windows.Forms.TextBox
    Private WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Private WithEvents cmbRetirementAgeOrTerm As System.Windows.Forms.ComboBox

#Region " Properties "
    Public Property StartInputData() As GNR_Input
    Public Property LastCalculationInputData() As GNR_Input
    Private Property Occupations As List(Of Occupation)
    Private Property Education As List(Of LevelOfEducation)
    Private Property DeskWorkAllocation As List(Of DeskWorkAllocation)
#End Region

    ''' <summary>
    ''' Offers 1 and 2 are printable only while their result fund growth frames are visible; offer 3
    ''' is never printable from this form.
    ''' </summary>
    Public Overrides Function GetPrintOfferSettings() As SyraNor.Quotes.UI.Printing.PrintOfferSettings
        Dim offerSettings As New PrintOfferSettings
        offerSettings.IsPrintingAllowedOffer1 = Me._fmeLoading_ResultFundGrowth_0.Visible
        offerSettings.IsPrintingAllowedOffer2 = Me._fmeLoading_ResultFundGrowth_1.Visible
        offerSettings.IsPrintingAllowedOffer3 = False
        Return offerSettings
    End Function

    ''' <summary>
    ''' StartInputData must be assigned before this is called, because the quote reference, name,
    ''' description and both persons are taken from it.
    ''' </summary>
    Public Function GetQuoteInput() As GNR_Input
        Dim quoteInput As New GNR_Input
        quoteInput.QuoteRef = Me.StartInputData.QuoteRef
        quoteInput.QuoteName = Me.StartInputData.QuoteName
        quoteInput.QuoteDescription = Me.StartInputData.QuoteDescription

        ' The start data goes through CopyData first, so the name, birth date, gender and smoker
        ' flag read from the controls below replace only those fields of the life assured.
        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured.CopyData(quoteInput.LifeAssured)

        quoteInput.LifeAssured.FirstName = txtVorname.Text
        quoteInput.LifeAssured.Surname = txtNachname.Text
        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId
        quoteInput.LifeAssured.DateOfBirth = dtDateofBirth.Text.UIStringToNDate
        ' Gender is stored as the selected index in text form, so index 1 gives "1" and no
        ' selection gives "-1".
        quoteInput.LifeAssured.Gender = cmbGender.SelectedIndex.ToString
        quoteInput.PolicyStartDate = dtPolicyStartDate.Text.UIStringToNDate
        ' An indeterminate check box counts as non-smoker, just like a checked one.
        quoteInput.LifeAssured.IsNonSmoker = chkIsNonSmoker.CheckState <> CheckState.Unchecked

        quoteInput.PremiumType.SetValue(GetPremiumType())
        quoteInput.CalculationBasis.SetValue(cmbCalculationBasis.SelectedIndex)
        quoteInput.AnnuityType.SetValue(Me.cmbAnnuityType.SelectedIndex)

        ' When solving for premium, the amount text box is ignored and the basis amount becomes
        ' the minimum premium for the selected premium frequency.
        If Not quoteInput.CalculationBasis = QuariNia.Products.GNR.CalculationBasis.SolveForPremium Then
            quoteInput.CalculationBasisAmount = txtCalculationBasisAmount.Text.EuroStringToDecimal
        Else
            quoteInput.CalculationBasisAmount = New Decimal(GetMinimumPremiumBasedOn(cmbPremiumFrequency.SelectedIndex, True))
        End If
        quoteInput.PremiumFrequency = cmbPremiumFrequency.SelectedIndex
        quoteInput.SinglePremium = txtSinglePremium.Text.EuroStringToDecimal
        quoteInput.DurationCode = cmbDurationCode.SelectedIndex
        ' The text is parsed as a decimal and then converted with CType, which rounds half to
        ' even, so 62.5 becomes 62.
        quoteInput.RetirementAgeOrTerm = CType(cmbRetirementAgeOrTerm.Text.ToDecimal, Int32)
        ' CheckState values 0, 1 and 2 become 0, -1 and -2, so a checked box yields -1, the value
        ' of VB True.
        quoteInput.ShortPaymentTermCheck = chkShortPaymentTerm.CheckState * -1
        quoteInput.ShortenedPremiumPaymentTerm = txtShortenedPremiumPaymentTerm.Text.ToDecimal
        ' With no payment mode selected the index is -1, and spPaymentMode keeps whatever value
        ' GNR_Input gave it.
        If Not cbSPpaymentMode.SelectedIndex < 0 Then quoteInput.spPaymentMode = cbSPpaymentMode.SelectedIndex
        quoteInput.GuaranteedPeriod = cmbGuaranteedPeriod.Text.ToInt16
        quoteInput.IndexationRate = cmbIndexationRate.Text
        quoteInput.InflationRate = "0 %"
        ' Waiver of premium applies only at index 1; otherwise its loading and indexation stay as
        ' GNR_Input set them, which feeds ShowOffer2 and IsRatedQuote.
        quoteInput.WOPBenefit.HasBenefit = (Me.cmbWaiverOfPremium.SelectedIndex = 1)
        quoteInput.BrokerCommissionCode = BrokerCommissionCode
        If quoteInput.WOPBenefit.HasBenefit Then
            quoteInput.WOPBenefit.PercentAdd = Me.txtWOP_PercentAdd.Text.ToInt32
            quoteInput.WOPBenefit.IndexationRate = Me.CmbWopIndexationRate.Text.PercentToWOPIndexation
        End If
        GetOccupationDetails(quoteInput)
        GetFunds(quoteInput)

        ' If neither growth option is checked, FundGrowthRateType keeps its initial value and the
        ' next test picks the fixed group.
        If optNetto.Checked Then
            quoteInput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.NET
        ElseIf optBrutto.Checked Then
            quoteInput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.GrossedUp12
        End If
        quoteInput.FundGrowthGroupText = cmbFundGrowthGroup.Text
        ' Grossed-up growth uses CRKCategory, read only after GetOccupationDetails and GetFunds
        ' have run; every other rate type uses group 5.
        If quoteInput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.GrossedUp12 Then
            quoteInput.FundGrowthGroup = quoteInput.CRKCategory
        Else
            quoteInput.FundGrowthGroup = 5
        End If
        quoteInput.FundGrowthRateText = cmbFundGrowthRate.Text
        quoteInput.FundGrowthRate = cmbFundGrowthRate.SelectedIndex

        quoteInput.BUBenefit.HasBenefit = (Me.cmbBU.SelectedIndex = 1)
        If quoteInput.BUBenefit.HasBenefit Then
            ' AgeAtCommencement is read after the birth date and policy start date have been
            ' assigned above.
            quoteInput.BUBenefit.StartAge = quoteInput.AgeAtCommencement
            quoteInput.BUBenefit.ClaimEndAge = Me.cmbClaimEndAge.Text.ToInt32
            quoteInput.BUBenefit.DeferredPeriod.SetValue(CType(Me.cmbBUDeferredPeriod.SelectedIndex, DeferredPeriod))
            quoteInput.BUBenefit.PostClaimEscalation = Me.cmbPostClaimEscalation.Text.PercentToPostClaimEscalation()
            quoteInput.BUBenefit.PreClaimIndexation = Me.cmbPreClaimIndexation.Text.PercentToPreClaimIndexation
            quoteInput.BUBenefit.SumAssured = CType(txtMonatsrente.Text.EuroStringToDecimal, Double)
            quoteInput.BUBenefit.PerMilleAdd = Me.txtBU_PerMilleAddition.Text.ToInt32
            quoteInput.BUBenefit.PerMilleDur = Me.txtBU_PerMilleDuration.Text.ToInt32
            quoteInput.BUBenefit.PercentAdd = Me.txtBU_PercentAdd.Text.ToInt32
        End If

        ' This must follow the WOP and BU blocks, since it tests their loadings.
        quoteInput.HasRating = Me.IsRatedQuote(quoteInput)

        ' IRE01 is the only quote in which we are possibly showing both offers
        quoteInput.ShowOffer1 = (Me.AppMode = "IRE01" And (quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.IncreasingPremium OrElse quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.SingleIncreasing))
        ' Example: in IRE01 with SingleIncreasing, zero BU per-mille loading and zero WOP percent
        ' loading, both offers show; a WOP loading of 5 leaves only offer 1.
        quoteInput.ShowOffer2 = (Me.AppMode = "IRE01" And quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.SingleIncreasing AndAlso quoteInput.BUBenefit.PerMilleAdd = 0 AndAlso quoteInput.WOPBenefit.PercentAdd = 0)

        ' Any state other than the increased-premium option checked gives TermDecrease.
        If OptIncreasedPremium.Checked Then
            quoteInput.RecalculationMode = QuariNia.Products.GNR.RecalculationMode.PremiumIncrease
        Else
            quoteInput.RecalculationMode = QuariNia.Products.GNR.RecalculationMode.TermDecrease
        End If
        Return quoteInput
    End Function

    ''' <summary>
    ''' Funds are added in enum order, and only for combos whose text is a positive number; a
    ''' missing combo or non-numeric text is caught and that fund is skipped.
    ''' </summary>
    Private Sub GetSingleFunds(ByVal quoteInput As GNR_Input)
        ' we need to get values from the empty text boxes and put all together to form the correct sequence!
        Dim ft As Array = System.Enum.GetValues(GetType(FundType))
        Dim cb As ComboBox

        For Each val As Integer In ft
            Try
                cb = CType(Me.grpSingleFunds.Controls.Find("cb" & CType(val, Enums.FundType).ToString, True)(0), ComboBox)
                If cb.Items.Count > 0 Then
                    If Not cb.Text = String.Empty Then
                        If CDbl(cb.Text) > 0 Then quoteInput.Funds.Add(New Fund(CType(val, Enums.FundType), cb.Text))
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' This reverses GetSingleFunds: each fund's percentage goes into its "cb" combo, and its "pl"
    ''' panel is tinted when the share is above zero; here a missing control raises an error instead
    ''' of being skipped.
    ''' </summary>
    Private Sub AssignFunds(ByVal quoteInput As GNR_Input)
        ' we need to get values from the empty text boxes and put all together to form the correct sequence!
        Dim ft As Array = System.Enum.GetValues(GetType(FundType))
        Dim cb As ComboBox
        Dim Pnl As Panel

        For Each fundItem As Fund In quoteInput.Funds
            cb = CType(Me.grpSingleFunds.Controls.Find("cb" & fundItem.type.ToString, True)(0), ComboBox)
            Pnl = CType(Me.grpSingleFunds.Controls.Find("pl" & fundItem.type.ToString, True)(0), Panel)
            If fundItem.percentage > 0 Then Pnl.BackColor = Color.LightCyan
            cb.Text = fundItem.percentage
        Next
    End Sub
    ''' <summary>
    ''' With all 10 funds assigned the combo is filled for 100; otherwise it is filled from the
    ''' total percent already assigned.
    ''' </summary>
    Private Sub FillFundsCombos(ByVal cb As ComboBox, ByVal quoteInput As GNR_Input)
        If quoteInput.totalNumberOfAssignedFunds = 10 Then
            cb.FillFunds(100, True)
        Else
            cb.FillFunds(quoteInput.TotalPrecentOfAssignedFunds, True)
        End If
    End Sub
    ''' <summary>
    ''' Any positive loading marks the quote as rated, so a BU per-mille duration of 3 alone returns
    ''' True.
    ''' </summary>
    Private Function IsRatedQuote(ByVal quoteInput As GNR_Input) As Boolean
        If quoteInput.WOPBenefit.PercentAdd > 0 Or quoteInput.BUBenefit.PercentAdd > 0 _
            Or quoteInput.BUBenefit.PerMilleAdd > 0 Or quoteInput.BUBenefit.PerMilleDur > 0 Then Return True

        Return False
    End Function
    ''' <summary>
    ''' Only the four offer-3 result labels are blanked; results for offers 1 and 2 are left as they
    ''' are.
    ''' </summary>
    Private Sub ClearOffer3Results()
        labelGuarMaturityOffer3Value.Text = String.Empty
        labelMonthlyAnnuityOffer3Value.Text = String.Empty
        labelDynamicAnnuityOffer3Value.Text = String.Empty
        labelPremiumOffer3Value.Text = String.Empty
    End Sub

End Class
End Namespace

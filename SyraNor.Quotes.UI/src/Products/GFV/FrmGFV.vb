Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.Products.GFV.GFV_Resources
Imports SyraNor.Quotes.TalriLia.Products.GFV

Namespace Products.GFV
''' <summary>
''' Quote screen of the Grundfähigkeitsversicherung (GFV) and of the Premium Grundfähigkeitsschutz
''' (GFP), opened by GFV_Controller with the product id set.
''' </summary>
Partial Friend Class FrmGFV
    Inherits BaseClasses.QuoteForm

#Region "Properties"
    ''' <summary>
    ''' Input the form is filled from. PopulateForm reads it during Load, so it must be set before
    ''' the form is shown. GetQuoteInput takes the quote reference, name, description, policy owner
    ''' and life assured from it and overlays the control values on top.
    ''' </summary>
    Public Property StartInputData As GFV_Input
    ''' <summary>
    ''' Source of the cmbOccupation items. PopulateForm looks up the stored OccupationId with
    ''' FindIndex on this list, which works only because FillCombos adds the items in the same
    ''' order.
    ''' </summary>
    Public Property OccupationList As List(Of OccupationGFV)
    ''' <summary>
    ''' Set by DisplayCalculationOutput and reset to Nothing by ClearCalculationOutput, so it holds
    ''' a quote only while results are on screen.
    ''' </summary>
    Public Property CurrentStandardQuote As GFV_Quote
#End Region

    ''' <summary>
    ''' The end ages the GFV rates are kept for; the list offers those the rules allow.
    ''' </summary>
    Private ReadOnly _endAges() As Integer = {55, 60, 62, 65, 67}

    ''' <summary>
    ''' Deferred period in months by list position of cmbBUDeferredPeriod (none, 6, 12 months).
    ''' </summary>
    Private ReadOnly _deferredPeriodMonths() As Integer = {0, 6, 12}

    ''' <summary>
    ''' SuppressEvents is raised around InitializeComponent so the handlers that check it ignore the
    ''' property changes the designer code makes.
    ''' </summary>
    Public Sub New()
        SuppressEvents = True
        InitializeComponent()
        SuppressEvents = False
    End Sub

    ''' <summary>
    ''' Builds a new GFV_Input from the current controls on every call. EnableCalculation and the
    ''' Validating handlers call it, so each rule check sees the screen as it is now, not the stored
    ''' StartInputData.
    ''' </summary>
    Public Function GetQuoteInput() As GFV_Input
        Dim quoteInput As New GFV_Input(ProductId)
        quoteInput.QuoteRef = StartInputData.QuoteRef
        quoteInput.QuoteName = StartInputData.QuoteName
        quoteInput.QuoteDescription = StartInputData.QuoteDescription
        ' Copying from StartInputData must come first, because the following lines overwrite date
        ' of birth, gender and smoker status with the control values.
        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured.CopyData(quoteInput.LifeAssured)

        quoteInput.LifeAssured.DateOfBirth = dtDateOfBirth.Text.UIStringToNDate()
        ' Gender is stored as the combo index turned into a string; PopulateForm turns it back
        ' with ToInt32 and raises -1 to 0.
        quoteInput.LifeAssured.Gender = cmbGender.SelectedIndex.ToString()
        quoteInput.LifeAssured.IsNonSmoker = chkIsNonSmoker.Checked
        quoteInput.PolicyStartDate = dtPolicyStartDate.Text.UIStringToNDate()
        ' Writes the occupation id, name and numeric group onto the life assured; see
        ' GetOccupationDetails.
        GetOccupationDetails(quoteInput)

        quoteInput.CalculationBasis = cmbCalculationBasis.SelectedIndex
        quoteInput.CalculationBasisAmount = txtCalculationBasisAmount.Text.EuroStringToDecimal()
        quoteInput.PremiumFrequency = cmbPremiumFrequency.SelectedIndex
        ' The retirement combo holds the end ages themselves, not codes, so the displayed text is
        ' parsed.
        quoteInput.RetirementAge = cmbRetirementAge.Text.ToInt32()
        ' Math.Max turns -1 (no selection) into 0 so the array lookup on the next line stays in
        ' range, e.g. index 2 gives code 2 and 12 months.
        quoteInput.DeferredPeriodCode = Math.Max(cmbBUDeferredPeriod.SelectedIndex, 0)
        quoteInput.DeferredPeriod = _deferredPeriodMonths(quoteInput.DeferredPeriodCode)
        quoteInput.PreClaimIndexationCode = Math.Max(cmbPreClaimIndexation.SelectedIndex, 0)
        ' Any index above 0 counts as indexation, while the code keeps the exact index.
        quoteInput.PreClaimIndexation = (quoteInput.PreClaimIndexationCode > 0)
        quoteInput.PostClaimEscalation = Math.Max(cmbPostClaimEscalation.SelectedIndex, 0).ToString()
        quoteInput.LifeLongCover = chkLifeLongCover.Checked

        quoteInput.GFLoading = txtGFPercentage.Text.ToInt32()
        ' A rider counts as chosen only at index 1 of its combo; both rider combos are filled from
        ' the same label list in FillCombos.
        quoteInput.CriticalIllnessBenefit.HasBenefit = (cmbCI.SelectedIndex = 1)
        quoteInput.CriticalIllnessBenefit.PercentAdd = txtCIPercentAdd.Text.ToInt32()
        quoteInput.CriticalIllnessBenefit.PerMilleAdd = txtCIPerMilleAdd.Text.ToInt32()
        quoteInput.CriticalIllnessBenefit.PerMilleDur = txtCIPerMilleDur.Text.ToInt32()
        quoteInput.LongTermCareBenefit.HasBenefit = (cmbLTC.SelectedIndex = 1)
        quoteInput.LongTermCareBenefit.PercentAdd = txtLTCPercentAdd.Text.ToInt32()
        quoteInput.LongTermCareBenefit.PerMilleAdd = txtLTCPerMilleAdd.Text.ToInt32()
        quoteInput.LongTermCareBenefit.PerMilleDur = txtLTCPerMilleDur.Text.ToInt32()
        ' Rated status is not a control of its own; it is derived from the loading fields each
        ' time.
        quoteInput.IsRated = IsRated()

        ' The offer is always the standard option here; the rated figures come from the same
        ' output in DisplayCalculationOutput.
        quoteInput.CalculationOffer = OfferOptions.StandardOption
        quoteInput.BrokerCommissionCode = BrokerCommissionCode
        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId

        Return quoteInput
    End Function

    ''' <summary>
    ''' One calculation gives the standard result and both rated offers: offer 1 keeps the benefit
    ''' at the loaded premium, offer 2 keeps the premium with the reduced benefit.
    ''' </summary>
    Public Sub DisplayCalculationOutput(ByVal quote As GFV_Quote)
        ' The caption tag is offset by the premium frequency index, e.g. index 2 reads tag 1742.
        ' The same caption is reused for all four premium labels below.
        Dim premiumCaption As String = GetLabelForTag(1740 + quote.Input.PremiumFrequency) & ":"
        lblCobe.Text = quote.Output.Cobe

        lblPremium.Text = premiumCaption
        lblMonthlyBenefitValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
        lblPremiumValue.Text = quote.Output.NetFreqPremium.ToEuroStringFormat()
        ' Rider lines are shown only when the output has the benefit; their values are written
        ' even while hidden.
        lblCIBenefit.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit
        lblCIBenefitValue.Visible = quote.Output.CriticalIllnessBenefit.HasBenefit
        lblCIBenefitValue.Text = quote.Output.CriticalIllnessBenefit.SumAssured.ToEuroStringFormat()
        lblLTCBenefit.Visible = quote.Output.LongTermCareBenefit.HasBenefit
        lblLTCBenefitValue.Visible = quote.Output.LongTermCareBenefit.HasBenefit
        lblLTCBenefitValue.Text = quote.Output.LongTermCareBenefit.SumAssured.ToEuroStringFormat()
        ' ClearCalculationOutput treats this frame's visibility as one sign that results are on
        ' screen.
        fmeResults.Visible = True

        ' Rated results page: the standard column repeats the standard figures; offer 1 pairs the
        ' unchanged monthly benefit with LoadFreqPremium; offer 2 pairs LoadMonthlyBenefit with
        ' NetFreqPremiumLoad.
        lblPremiumStandard.Text = premiumCaption
        lblPremiumRated1.Text = premiumCaption
        lblPremiumRated2.Text = premiumCaption
        lblMonthlyBenefitStandardValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
        lblPremiumStandardValue.Text = quote.Output.NetFreqPremium.ToEuroStringFormat()
        lblMonthlyBenefitRated1Value.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
        lblPremiumRated1Value.Text = quote.Output.LoadFreqPremium.ToEuroStringFormat()
        lblMonthlyBenefitRated2Value.Text = quote.Output.LoadMonthlyBenefit.ToEuroStringFormat()
        lblPremiumRated2Value.Text = quote.Output.NetFreqPremiumLoad.ToEuroStringFormat()
        ' Offer 2 only differs from offer 1 when the GF loading reduces the benefit.
        fmeGFVRatedResult2.Visible = (quote.Input.GFLoading > 0)

        ' Kept until ClearCalculationOutput sets it back to Nothing.
        Me.CurrentStandardQuote = quote

        ' ShowTabPages(2, True) shows pages 0 to 2; the rated results page is then brought to the
        ' front only in IRE01 mode with a rated input.
        If AppMode = "IRE01" AndAlso quote.Input.IsRated Then
            ShowTabPages(2, True)
            tabGFV.SelectedTab = tbpLoadingsResults
        End If
    End Sub

    ''' <summary>
    ''' Offers 1 and 2 are printable only while the rated results page is present and the matching
    ''' frame is visible, so offer 2 is not printable without a GF loading. Offer 3 is never
    ''' printable here.
    ''' </summary>
    Public Overrides Function GetPrintOfferSettings() As UI.Printing.PrintOfferSettings
        Dim offerSettings As New UI.Printing.PrintOfferSettings
        Dim ratedResultsShown As Boolean = tabGFV.TabPages.Contains(tbpLoadingsResults)
        offerSettings.IsPrintingAllowedOffer1 = ratedResultsShown AndAlso fmeGFVRatedResult1.Visible
        offerSettings.IsPrintingAllowedOffer2 = ratedResultsShown AndAlso fmeGFVRatedResult2.Visible
        offerSettings.IsPrintingAllowedOffer3 = False
        Return offerSettings
    End Function

#Region "QuoteForm steps"
    ''' <summary>
    ''' Gender and both rider combos come from label tags, the others from the GFV_ComboBoxes
    ''' resources. This must run before PopulateForm sets any SelectedIndex.
    ''' </summary>
    Protected Overrides Sub FillCombos()
        Dim comboBoxResources = GFV_ComboBoxes.ResourceManager
        LoadCombo(cmbGender, 1060)
        FillComboBox(cmbCalculationBasis, comboBoxResources)
        FillComboBox(cmbPremiumFrequency, comboBoxResources)
        FillComboBox(cmbBUDeferredPeriod, comboBoxResources)
        FillComboBox(cmbPreClaimIndexation, comboBoxResources)
        FillComboBox(cmbPostClaimEscalation, comboBoxResources)
        LoadCombo(cmbCI, 1761)
        LoadCombo(cmbLTC, 1761)

        ' The combo holds the OccupationGFV objects themselves, so GetSelectedOccupation can cast
        ' SelectedItem back; DisplayMember shows their Occupation property. Clearing first keeps a
        ' repeated fill from duplicating items.
        cmbOccupation.Items.Clear()
        cmbOccupation.Items.AddRange(OccupationList.ToArray())
        cmbOccupation.DisplayMember = "Occupation"
    End Sub

    ''' <summary>
    ''' The flags are positional; only the first and fifth are True, and
    ''' EnableBrokerCommissionOptions passes the same pattern.
    ''' </summary>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        MainForm.BrokerCommissionConfig(True)
        MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
    End Sub

    Protected Overrides Sub EnableBrokerCommissionOptions()
        MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' Runs before PopulateForm in Load. For GFV the rider combo is disabled and set to index 0,
    ''' which GetQuoteInput reads as no critical illness benefit.
    ''' </summary>
    Protected Overrides Sub ConfigureControls()
        ' The critical illness rider is part of the Premium Grundfähigkeitsschutz only.
        Dim isGFP As Boolean = (ProductId = Calculator_Types.GFP)
        lblCI.Enabled = isGFP
        cmbCI.Enabled = isGFP
        If Not isGFP Then cmbCI.SelectedIndex = 0
        ' The product display name can contain line breaks; they are flattened into one line for
        ' the frame caption.
        fmeCalculationDetails.Text = GFV_Rules.GetProductDisplayName(ProductId).Replace(Environment.NewLine, " ").Trim()
        Dim showIRE As Boolean = (AppMode = "IRE01")
        GrpCobe.Visible = showIRE
        lblOccupationGroup.Visible = showIRE
        lblOccupationGroupValue.Visible = showIRE
        ' Hiding from index 1 walks pages 2 down to 1, so both loadings pages start hidden until
        ' EnableCalculation finds the input valid.
        ShowTabPages(1, False)
        MainForm.EnableTransferToOnline(False, True)
    End Sub

    ''' <summary>
    ''' A QuoteRef of 0 is taken as a new quote and gets the generic title; a saved quote shows its
    ''' name and description.
    ''' </summary>
    Protected Overrides Sub PopulateForm()
        If StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
        Else
            Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
        End If
        dtDateOfBirth.Text = StartInputData.LifeAssured.DateOfBirth.NDateToUIString()
        dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString()
        lblAgeAtCommencementValue.Text = StartInputData.AgeAtCommencement.BlankForZero()
        ' Math.Max guards against a negative stored gender so SelectedIndex stays valid.
        cmbGender.SelectedIndex = Math.Max(StartInputData.LifeAssured.Gender.ToInt32(), 0)
        chkIsNonSmoker.Checked = StartInputData.LifeAssured.IsNonSmoker
        ' FindIndex returns -1 when the stored id is not in the list, which leaves no selection;
        ' GetSelectedOccupation then returns an empty OccupationGFV for the group label.
        cmbOccupation.SelectedIndex = OccupationList.FindIndex(Function(occ As OccupationGFV) occ.OccupationId = StartInputData.LifeAssured.OccupationDetails.OccupationId)
        lblOccupationGroupValue.Text = GetSelectedOccupation().OccupationGroup

        cmbCalculationBasis.SelectedIndex = Math.Max(StartInputData.CalculationBasis, 0)
        ' An amount of 0 is shown blank; any other amount is put into money display format.
        If StartInputData.CalculationBasisAmount = 0 Then
            txtCalculationBasisAmount.Text = String.Empty
        Else
            txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.ToString()
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        End If
        cmbPremiumFrequency.SelectedIndex = Math.Max(StartInputData.PremiumFrequency, 0)
        ' IndexOf reverses the month table, e.g. 12 months gives index 2; a month value not in the
        ' table gives -1, which becomes index 0.
        cmbBUDeferredPeriod.SelectedIndex = Math.Max(Array.IndexOf(_deferredPeriodMonths, StartInputData.DeferredPeriod), 0)
        ' Only whether indexation is on is restored: True selects index 1, False index 0.
        cmbPreClaimIndexation.SelectedIndex = If(StartInputData.PreClaimIndexation, 1, 0)
        cmbPostClaimEscalation.SelectedIndex = Math.Max(StartInputData.PostClaimEscalation.ToInt32(), 0)
        chkLifeLongCover.Checked = StartInputData.LifeLongCover
        ' Needs the dates in StartInputData, because the end ages offered depend on them.
        SetUpRetirementAge(StartInputData)

        cmbCI.SelectedIndex = If(StartInputData.CriticalIllnessBenefit.HasBenefit, 1, 0)
        cmbLTC.SelectedIndex = If(StartInputData.LongTermCareBenefit.HasBenefit, 1, 0)
        ' BlankForZero leaves a zero loading empty, which IsRated and Loading_Validating treat as
        ' no loading.
        txtGFPercentage.Text = StartInputData.GFLoading.BlankForZero()
        txtCIPercentAdd.Text = StartInputData.CriticalIllnessBenefit.PercentAdd.BlankForZero()
        txtCIPerMilleAdd.Text = StartInputData.CriticalIllnessBenefit.PerMilleAdd.BlankForZero()
        txtCIPerMilleDur.Text = StartInputData.CriticalIllnessBenefit.PerMilleDur.BlankForZero()
        txtLTCPercentAdd.Text = StartInputData.LongTermCareBenefit.PercentAdd.BlankForZero()
        txtLTCPerMilleAdd.Text = StartInputData.LongTermCareBenefit.PerMilleAdd.BlankForZero()
        txtLTCPerMilleDur.Text = StartInputData.LongTermCareBenefit.PerMilleDur.BlankForZero()
        ' Called after the rider combos and loading texts are set, so loadings of an unchosen
        ' rider are emptied and each duration box is enabled to match its per-mille field.
        EnableLoadings()

        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode)
    End Sub

    ''' <summary>
    ''' Runs the full rule check on the current screen. When valid, pages 0 and 1 are shown; the
    ''' loadings page appears only in IRE01 mode. When invalid, online transfer is disabled, but
    ''' pages already shown are not hidden.
    ''' </summary>
    Protected Overrides Sub EnableCalculation()
        Dim calcEnable As Boolean = GFV_Rules.IsValidQuoteInput(GetQuoteInput()).IsValid
        MainForm.EnableCalculation(calcEnable)
        If calcEnable Then
            ShowTabPages(1, True)
        Else
            MainForm.EnableTransferToOnline(False, True)
        End If
    End Sub

    ''' <summary>
    ''' Acts only when results seem to be on screen (rated page present or result frame visible), so
    ''' repeated calls from change events do nothing extra. User changes pass True to reset the
    ''' broker commission.
    ''' </summary>
    Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        If tabGFV.TabPages.Contains(tbpLoadingsResults) OrElse fmeResults.Visible Then
            fmeResults.Visible = False
            lblMonthlyBenefitValue.Text = String.Empty
            lblPremiumValue.Text = String.Empty
            lblCIBenefitValue.Text = String.Empty
            lblLTCBenefitValue.Text = String.Empty
            lblMonthlyBenefitStandardValue.Text = String.Empty
            lblPremiumStandardValue.Text = String.Empty
            lblMonthlyBenefitRated1Value.Text = String.Empty
            lblPremiumRated1Value.Text = String.Empty
            lblMonthlyBenefitRated2Value.Text = String.Empty
            lblPremiumRated2Value.Text = String.Empty
            lblCobe.Text = String.Empty
            ' Hiding from index 2 removes only the rated results page; the loadings page stays for
            ' further editing.
            ShowTabPages(2, False)
            If resetBrokerCommission Then
                MainForm.BrokerCommissionSelect(CommissionOptions.VP)
            End If
            Me.CurrentStandardQuote = Nothing
            MainForm.QuoteOutputCleared()
        End If
    End Sub

    ''' <summary>
    ''' Durations do not count as a rating; e.g. a CI per-mille duration of 5 with all other
    ''' loadings empty is not rated.
    ''' </summary>
    Protected Overrides Function IsRated() As Boolean
        Return txtGFPercentage.Text.ToInt32() > 0 OrElse
            txtCIPercentAdd.Text.ToInt32() > 0 OrElse txtCIPerMilleAdd.Text.ToInt32() > 0 OrElse
            txtLTCPercentAdd.Text.ToInt32() > 0 OrElse txtLTCPerMilleAdd.Text.ToInt32() > 0
    End Function
#End Region

#Region "Helpers"
    ''' <summary>
    ''' Returns an empty OccupationGFV instead of Nothing when no item is selected, so callers can
    ''' read its properties without a check.
    ''' </summary>
    Private Function GetSelectedOccupation() As OccupationGFV
        If cmbOccupation.SelectedIndex >= 0 Then
            Return CType(cmbOccupation.SelectedItem, OccupationGFV)
        End If
        Return New OccupationGFV
    End Function

    ''' <summary>
    ''' The occupation list names the GFV group (A, B, Aplus, NA); the rules read a number: the
    ''' group for A, B and A+, 0 for an occupation not insured (NA), -1 while none is chosen.
    ''' </summary>
    Private Sub GetOccupationDetails(ByVal quoteInput As GFV_Input)
        ' Stays -1 when nothing is selected or when the group text matches none of the cases
        ' below.
        Dim group As Integer = -1
        If cmbOccupation.SelectedIndex >= 0 Then
            Dim occ As OccupationGFV = GetSelectedOccupation()
            quoteInput.LifeAssured.OccupationDetails.OccupationId = occ.OccupationId
            quoteInput.LifeAssured.OccupationDetails.Occupation = occ.Occupation
            ' Comparison is case-insensitive, so "aplus" and "Aplus" both map to GroupAPlus.
            Select Case occ.OccupationGroup.ToUpperInvariant()
                Case "A"
                    group = OccupationGroup.GroupA
                Case "B"
                    group = OccupationGroup.GroupB
                Case "APLUS", "A+"
                    group = OccupationGroup.GroupAPlus
                Case "NA"
                    group = 0
            End Select
        End If
        ' Written even without a selection, so the rules see -1 rather than a group left over from
        ' StartInputData.
        quoteInput.LifeAssured.OccupationDetails.OccupationGroup = group
    End Sub

    ''' <summary>
    ''' Offers the end ages the rules accept for the entry age; a stored age outside them becomes
    ''' the highest one offered.
    ''' </summary>
    Private Sub SetUpRetirementAge(ByVal quoteInput As GFV_Input)
        ' Each candidate end age is written into quoteInput for the rule check, and the stored age
        ' is restored afterwards, so the caller's object comes back unchanged. Events stay
        ' suppressed while the combo is refilled so no change handler clears the output; the saved
        ' flag is put back so this also works during Load.
        Dim storedAge As Integer = quoteInput.RetirementAge
        Dim saveSuppressEvents As Boolean = SuppressEvents
        SuppressEvents = True
        cmbRetirementAge.Items.Clear()
        ' Without both dates, the list stays empty and unselected, so GetQuoteInput reads empty
        ' text for the retirement age.
        If quoteInput.LifeAssured.DateOfBirth.HasValue AndAlso quoteInput.PolicyStartDate.HasValue Then
            For Each endAge As Integer In _endAges
                quoteInput.RetirementAge = endAge
                If GFV_Rules.IsValid_RetirementAge(quoteInput).IsValid Then cmbRetirementAge.Items.Add(endAge)
            Next
        End If
        quoteInput.RetirementAge = storedAge
        If cmbRetirementAge.Items.Count > 0 Then
            ' Keeps the stored age if it is offered. Otherwise the last item is chosen, which is
            ' the highest because _endAges is ascending; e.g. stored 67 with only 55 to 65 valid
            ' selects 65.
            Dim index As Integer = GetIndex(cmbRetirementAge, storedAge.ToString())
            If index < 0 Then index = cmbRetirementAge.Items.Count - 1
            cmbRetirementAge.SelectedIndex = index
        End If
        SuppressEvents = saveSuppressEvents
    End Sub

    ''' <summary>
    ''' Disables the calculate button and clears results with a commission reset; callers that want
    ''' the button back call EnableCalculation after this.
    ''' </summary>
    Private Sub ControlChange()
        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
    End Sub

    ''' <summary>
    ''' The loadings of a rider can be entered only when the rider is chosen; the per-mille
    ''' duration only with a per-mille addition.
    ''' </summary>
    Private Sub EnableLoadings()
        Dim hasCI As Boolean = (cmbCI.SelectedIndex = 1)
        Dim hasLTC As Boolean = (cmbLTC.SelectedIndex = 1)
        ' Loadings of an unchosen rider are emptied as well as disabled, so IsRated and
        ' GetQuoteInput cannot pick up stale values.
        For Each loading As TextBox In New TextBox() {txtCIPercentAdd, txtCIPerMilleAdd, txtCIPerMilleDur}
            loading.Enabled = hasCI
            If Not hasCI Then loading.Text = String.Empty
        Next
        For Each loading As TextBox In New TextBox() {txtLTCPercentAdd, txtLTCPerMilleAdd, txtLTCPerMilleDur}
            loading.Enabled = hasLTC
            If Not hasLTC Then loading.Text = String.Empty
        Next
        ' Done after the loops so the duration box is enabled only when its rider is chosen and
        ' its per-mille addition has text.
        txtCIPerMilleDur.Enabled = hasCI AndAlso txtCIPerMilleAdd.Text.Length > 0
        txtLTCPerMilleDur.Enabled = hasLTC AndAlso txtLTCPerMilleAdd.Text.Length > 0
        lblCIRating.Enabled = hasCI
        lblLTCRating.Enabled = hasLTC
    End Sub

    ''' <summary>
    ''' Showing walks from page 0 up to refIndex, so earlier pages appear too; hiding walks from 2
    ''' down to refIndex. E.g. (1, True) shows pages 0 and 1, and (1, False) hides pages 2 and 1.
    ''' </summary>
    Private Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)
        If show Then
            For pageIndex As Integer = 0 To refIndex
                ShowTabPage(pageIndex, True)
            Next
        Else
            For pageIndex As Integer = 2 To refIndex Step -1
                ShowTabPage(pageIndex, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The loadings pages appear only in IRE01 mode; hiding is always allowed.
    ''' </summary>
    Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
        ' Any other page index is ignored.
        Select Case pageIndex
            Case 0
                TabPageShowHide(tabGFV, tbpPersonalInformation, showPage)
            Case 1
                If Not showPage OrElse AppMode = "IRE01" Then TabPageShowHide(tabGFV, tbpLoadings, showPage)
            Case 2
                If Not showPage OrElse AppMode = "IRE01" Then TabPageShowHide(tabGFV, tbpLoadingsResults, showPage)
        End Select
    End Sub
#End Region

#Region "Form events"
    ''' <summary>
    ''' Events stay suppressed for the whole setup, so filling, populating and the first
    ''' EnableCalculation do not trigger clearing or validation handlers. Combos are filled before
    ''' PopulateForm selects items in them.
    ''' </summary>
    Private Sub FrmGFV_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        SuppressEvents = True
        Localize(Me)
        FillCombos()
        ConfigureBrokerCommissionOptions()
        ConfigureControls()
        PopulateForm()
        EnableBrokerCommissionOptions()
        EnableCalculation()
        SuppressEvents = False
        dtDateOfBirth.Focus()
        dtDateOfBirth.SelectAll()
    End Sub

    ''' <summary>
    ''' Online transfer is switched off when the quote screen closes.
    ''' </summary>
    Private Sub FrmGFV_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        MainForm.EnableTransferToOnline(False, False)
    End Sub
#End Region

#Region "Control events"
    ''' <summary>
    ''' The status line text comes from the label tag kept in the entered control's Tag.
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles dtDateOfBirth.Enter, dtPolicyStartDate.Enter,
            cmbGender.Enter, chkIsNonSmoker.Enter, cmbOccupation.Enter, cmbCalculationBasis.Enter, txtCalculationBasisAmount.Enter,
            cmbPremiumFrequency.Enter, cmbRetirementAge.Enter, cmbBUDeferredPeriod.Enter, cmbPreClaimIndexation.Enter,
            cmbPostClaimEscalation.Enter, chkLifeLongCover.Enter, txtCIPercentAdd.Enter, txtCIPerMilleAdd.Enter, txtCIPerMilleDur.Enter,
            txtLTCPercentAdd.Enter, txtLTCPerMilleAdd.Enter, txtLTCPerMilleDur.Enter
        If Not SuppressEvents Then
            MainForm.UpdateStatusMessage(GetLabelForTag(CType(sender, Control).Tag))
        End If
    End Sub

    ''' <summary>
    ''' These controls have their help line in GFV_Helplines under the control's name.
    ''' </summary>
    Private Sub HelplineControl_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCI.Enter, cmbLTC.Enter,
            cmdNonSmoker.Enter, txtGFPercentage.Enter
        If Not SuppressEvents Then
            ' The help text resource key is the control's Name, so renaming one of these controls
            ' needs a matching resource entry.
            MainForm.UpdateStatusMessage(GFV_Helplines.ResourceManager.GetString(CType(sender, Control).Name))
        End If
    End Sub

    ''' <summary>
    ''' The whole date is selected so typing replaces it instead of editing inside the mask.
    ''' </summary>
    Private Sub DateField_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dtDateOfBirth.GotFocus, dtPolicyStartDate.GotFocus
        CType(sender, MaskedTextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Any date edit invalidates the results and the shown age; the age is computed again in the
    ''' Validating handlers.
    ''' </summary>
    Private Sub DateField_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtDateOfBirth.TextChanged, dtPolicyStartDate.TextChanged
        If Not SuppressEvents Then
            ControlChange()
            lblAgeAtCommencementValue.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' On a valid date, shows the age, pre-fills the student label in the occupation combo when the
    ''' age is below the minimum and no occupation is chosen, rebuilds the end ages and re-checks
    ''' the input. On an invalid date, e.Cancel keeps the focus in the field.
    ''' </summary>
    Private Sub dtDateOfBirth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtDateOfBirth.Validating
        If SuppressEvents Then Exit Sub
        Dim quoteInput As GFV_Input = GetQuoteInput()
        Dim result As ValidationResult = GFV_Rules.IsValid_DOB_Age(quoteInput)
        If result.IsValid Then
            lblAgeAtCommencementValue.Text = quoteInput.AgeAtCommencement.ToString()
            If quoteInput.AgeAtCommencement < GFV_Rules.GFV_MIN_AGE AndAlso cmbOccupation.SelectedIndex < 0 Then
                cmbOccupation.Text = GFV_Labels.Student
            End If
            ' quoteInput already carries the new date of birth, so the end ages offered match the
            ' new entry age.
            SetUpRetirementAge(quoteInput)
            EnableCalculation()
        Else
            ShowResult(result)
            dtDateOfBirth.SelectAll()
            e.Cancel = True
        End If
    End Sub

    Private Sub dtPolicyStartDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating
        If SuppressEvents Then Exit Sub
        Dim quoteInput As GFV_Input = GetQuoteInput()
        Dim result As ValidationResult = GFV_Rules.IsValid_PolicyStartDate(quoteInput)
        If result.IsValid Then
            ' BlankForZero shows an age of 0 as empty, unlike the date of birth handler, which
            ' shows the number.
            lblAgeAtCommencementValue.Text = quoteInput.AgeAtCommencement.BlankForZero()
            SetUpRetirementAge(quoteInput)
            EnableCalculation()
        Else
            ShowResult(result)
            ' An invalid start date is replaced by the default start date.
            dtPolicyStartDate.Text = SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate().ToString("dd-MM-yyyy")
            dtPolicyStartDate.SelectAll()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both check boxes; results are cleared, but calculation is not checked again here.
    ''' </summary>
    Private Sub chkIsNonSmoker_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIsNonSmoker.CheckedChanged, chkLifeLongCover.CheckedChanged
        If Not SuppressEvents Then ClearCalculationOutput(True)
    End Sub

    ''' <summary>
    ''' The group label is updated first; ControlChange disables calculation, and EnableCalculation
    ''' enables it again if the input is valid.
    ''' </summary>
    Private Sub cmbOccupation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOccupation.SelectedIndexChanged
        If SuppressEvents Then Exit Sub
        lblOccupationGroupValue.Text = GetSelectedOccupation().OccupationGroup
        ControlChange()
        EnableCalculation()
    End Sub

    Private Sub cmbOccupation_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cmbOccupation.KeyDown
        If cmbOccupation.DroppedDown Then cmbOccupation.DroppedDown = False
    End Sub

    ''' <summary>
    ''' The rule result is only shown; focus may leave even when the occupation is invalid.
    ''' </summary>
    Private Sub cmbOccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbOccupation.Validating
        If SuppressEvents Then Exit Sub
        Dim result As ValidationResult = GFV_Rules.IsValid_Occupation(GetQuoteInput())
        ShowResult(result)
        EnableCalculation()
    End Sub

    ''' <summary>
    ''' Emptying the amount fires txtCalculationBasisAmount_TextChanged, which clears results and
    ''' re-checks as well.
    ''' </summary>
    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
        If Not SuppressEvents Then
            txtCalculationBasisAmount.Text = String.Empty
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' Switches to plain edit format on focus; events are suppressed so the reformat is not treated
    ''' as a user change.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCalculationBasisAmount.GotFocus
        Dim saveSuppressEvents As Boolean = SuppressEvents
        SuppressEvents = True
        txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, False)
        SuppressEvents = saveSuppressEvents
    End Sub

    Private Sub txtCalculationBasisAmount_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCalculationBasisAmount.Leave
        Dim saveSuppressEvents As Boolean = SuppressEvents
        SuppressEvents = True
        txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        SuppressEvents = saveSuppressEvents
    End Sub

    ''' <summary>
    ''' Keys rejected by NumericCheck are marked Handled, so they never reach the text.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
        If Not NumericCheck(e.KeyChar, txtCalculationBasisAmount.Text, True, txtCalculationBasisAmount.SelectionLength, txtCalculationBasisAmount.SelectionStart) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCalculationBasisAmount_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCalculationBasisAmount.TextChanged
        If Not SuppressEvents Then
            ControlChange()
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the amount box and the frequency combo; the check gets a fresh GFV_Output because
    ''' no calculation has run yet.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating, cmbPremiumFrequency.Validating
        If Not SuppressEvents Then
            ShowResult(GFV_Rules.IsValid_Premium_Or_Target(GetQuoteInput(), False, New GFV_Output))
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' SetUpRetirementAge suppresses events while refilling, so only user selections reach this
    ''' handler.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged,
            cmbRetirementAge.SelectedIndexChanged, cmbBUDeferredPeriod.SelectedIndexChanged, cmbPreClaimIndexation.SelectedIndexChanged,
            cmbPostClaimEscalation.SelectedIndexChanged
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
            EnableCalculation()
        End If
    End Sub

    ''' <summary>
    ''' Loadings are enabled or emptied first, then results are cleared; calculation is not
    ''' re-checked here.
    ''' </summary>
    Private Sub cmbRider_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCI.SelectedIndexChanged, cmbLTC.SelectedIndexChanged
        If Not SuppressEvents Then
            EnableLoadings()
            ClearCalculationOutput(True)
        End If
    End Sub

    Private Sub Loading_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtGFPercentage.KeyPress,
            txtCIPercentAdd.KeyPress, txtCIPerMilleAdd.KeyPress, txtCIPerMilleDur.KeyPress,
            txtLTCPercentAdd.KeyPress, txtLTCPerMilleAdd.KeyPress, txtLTCPerMilleDur.KeyPress
        Dim textBox As TextBox = CType(sender, TextBox)
        If Not NumericCheck(e.KeyChar, textBox.Text, False, textBox.SelectionLength, textBox.SelectionStart) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each loading edit clears results and sets each duration box again from its per-mille field,
    ''' so emptying an addition disables its duration.
    ''' </summary>
    Private Sub Loading_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtGFPercentage.TextChanged,
            txtCIPercentAdd.TextChanged, txtCIPerMilleAdd.TextChanged, txtCIPerMilleDur.TextChanged,
            txtLTCPercentAdd.TextChanged, txtLTCPerMilleAdd.TextChanged, txtLTCPerMilleDur.TextChanged
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
            txtCIPerMilleDur.Enabled = (cmbCI.SelectedIndex = 1) AndAlso txtCIPerMilleAdd.Text.Length > 0
            txtLTCPerMilleDur.Enabled = (cmbLTC.SelectedIndex = 1) AndAlso txtLTCPerMilleAdd.Text.Length > 0
        End If
    End Sub

    ''' <summary>
    ''' The GF loading takes 25, 50, 75 or 100 percent; percent additions 1 to 400, per-mille
    ''' additions 1 to 99 for 1 to 10 years. An invalid loading is cleared and keeps the focus.
    ''' </summary>
    Private Sub Loading_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtGFPercentage.Validating,
            txtCIPercentAdd.Validating, txtCIPerMilleAdd.Validating, txtCIPerMilleDur.Validating,
            txtLTCPercentAdd.Validating, txtLTCPerMilleAdd.Validating, txtLTCPerMilleDur.Validating
        ' An empty field passes, meaning no loading. For the GF loading, 30 fails because 30 Mod
        ' 25 = 5, while 75 passes. The final Else covers the two duration boxes.
        Dim textBox As TextBox = CType(sender, TextBox)
        If textBox.Text.Length = 0 Then Exit Sub
        Dim loading As Integer = textBox.Text.ToInt32()
        Dim isValid As Boolean
        If textBox Is txtGFPercentage Then
            isValid = GFV_Rules.IsValid_Loading(textBox.Text, 0, 100) AndAlso loading Mod 25 = 0
        ElseIf textBox Is txtCIPercentAdd OrElse textBox Is txtLTCPercentAdd Then
            isValid = GFV_Rules.IsValid_PercentAdd(loading)
        ElseIf textBox Is txtCIPerMilleAdd OrElse textBox Is txtLTCPerMilleAdd Then
            isValid = GFV_Rules.IsValid_CILTCAddition(loading)
        Else
            isValid = GFV_Rules.IsValid_CILTCDuration(loading)
        End If
        If Not isValid Then
            ' Clearing the text fires Loading_TextChanged, which clears results; e.Cancel keeps
            ' the focus in the box.
            ShowError(GetLabelForTag(15657, textBox.Text))
            textBox.Text = String.Empty
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each info button opens its rich text file in an info dialog of fixed size.
    ''' </summary>
    Private Sub cmdNonSmoker_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNonSmoker.Click
        ShowInfo(RTF.RichTextFileNames.NonSmoker, InfoDialogSize.Small)
    End Sub

    Private Sub cmdOccupationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOccupationInfo.Click
        ShowInfo(RTF.RichTextFileNames.Occupation, InfoDialogSize.Medium)
    End Sub

    Private Sub cmdPreClaimIndexationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreClaimIndexationInfo.Click
        ShowInfo(RTF.RichTextFileNames.PreClaimIndexation, InfoDialogSize.Small)
    End Sub

    Private Sub cmdPostClaimEscalationInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPostClaimEscalationInfo.Click
        ShowInfo(RTF.RichTextFileNames.PostClaimEscalation, InfoDialogSize.Small)
    End Sub
#End Region

End Class
End Namespace

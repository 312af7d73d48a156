' Collects the inputs for a BUS quote on a Windows form, checks them against the BUS rules and
' shows the calculated offers. The form is built from StartInputData on Load. After that, every
' change goes through GetQuoteInput, which builds a fresh BUS_Input from the controls each time it
' is called; the validators and EnableCalculation read that object. The shared SuppressEvents flag
' stops change handlers from clearing output while code fills controls, so Load must keep it set
' through FillCombos, PopulateForm and EnableCalculation. User edits call ControlChange, which
' disables calculation and clears results until validation enables it again. Option Compare Text
' makes the "IRE01" checks and the premium text comparison case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.VALBERELDataAccess.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.UI.Products.BUS.BUS_Resources
Imports Rules = SyraNor.Quotes.TalriLia.Products


Namespace Products.BUS
Partial Class FrmBUS

#Region "Properties"
    ''' <summary>
    ''' The quote the form was opened for. It must be set before Load, because PopulateForm and
    ''' GetQuoteInput read it without a null check. PopulateForm also writes occupation details and
    ''' the claim end age back into it.
    ''' </summary>
    Public Property StartInputData As BUS_Input
    ''' <summary>
    ''' Lookup lists loaded by the Setup*Combo methods. The combos hold these same objects, so an
    ''' item returned by List.Find can be assigned straight to SelectedItem.
    ''' </summary>
    Private Property Occupations As List(Of Lookups.Occupation)
    Private Property Education As List(Of Lookups.LevelOfEducation)
    Private Property DeskWorkAllocation As List(Of Lookups.DeskWorkAllocation)
    ''' <summary>
    ''' Set only when a Standard offer is displayed, and reset to Nothing by ClearCalculationOutput.
    ''' </summary>
    Public Property CurrentStandardQuote As BUS_Quote
#End Region

#Region "Constructors - Destructors"
    ''' <summary>
    ''' SuppressEvents is raised around InitializeComponent so that the designer's initial values do
    ''' not run the TextChanged and SelectedIndexChanged handlers, which call MainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        SuppressEvents = True
        InitializeComponent()
        SuppressEvents = False

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    ''' <summary>
    ''' The quote name, reference and description always come from StartInputData. Date of birth,
    ''' smoker status and all product options come from the controls. The enum fields are set from
    ''' SelectedIndex, so each combo's item order must match its enum's numbering. The method is
    ''' called on many events, including every keypress in the amount box.
    ''' </summary>
    Public Function GetQuoteInput() As BUS_Input
        Dim quoteInput = New BUS_Input()
        quoteInput.QuoteRef = StartInputData.QuoteRef
        quoteInput.QuoteName = StartInputData.QuoteName
        quoteInput.QuoteDescription = StartInputData.QuoteDescription

        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured.CopyData(quoteInput.LifeAssured)
        ' The date of birth and smoker flag copied from StartInputData are overwritten with what
        ' is currently on the form.
        quoteInput.LifeAssured.DateOfBirth = Me.dtDateOfBirth.Text.UIStringToNDate()
        quoteInput.LifeAssured.IsNonSmoker = Me.chkIsNonSmoker.Checked

        quoteInput.PolicyStartDate = Me.dtPolicyStartDate.Text.UIStringToNDate
        ' The form always requests a Regular calculation.
        quoteInput.CalculationMode = BUSCalculationMode.Regular

        ' Reads the three occupation combos. Both the education combo and the desk-work combo must
        ' have a selection, because GetOccupationDetails reads their Id.
        GetOccupationDetails(quoteInput)
        quoteInput.CalculationBasis.SetValue(cmbCalculationBasis.SelectedIndex)
        quoteInput.CalculationBasisAmount = txtCalculationBasisAmount.Text.EuroStringToDecimal()
        quoteInput.PremiumFrequency.SetValue(cmbPremiumFrequency.SelectedIndex)
        ' The claim end age is taken from the combo text, not the index, because
        ' SetUpRetirementAge fills this combo with age numbers that start at the minimum age.
        quoteInput.ClaimEndAge = Me.cmbClaimEndAge.Text.ToInt32
        quoteInput.DeferredPeriod.SetValue(Me.cmbDeferredPeriod.SelectedIndex)
        quoteInput.PostClaimEscalation.SetValue(Me.cmbPostClaimEscalation.SelectedIndex)
        quoteInput.PreClaimIndexation.SetValue(Me.cmbPreClaimIndexation.SelectedIndex)
        quoteInput.LoadingPerMilleAdd = Me.txtLoadingPerMille.Text.ToNullableInt32
        quoteInput.LoadingPercent = Me.txtLoadingPercent.Text.ToNullableInt32
        quoteInput.BrokerCommissionCode.SetValue(BrokerCommissionCode)
        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId

        Return quoteInput
    End Function
    ''' <summary>
    ''' Writes one calculation result into the panel that matches its offer type. The premium
    ''' caption depends on the frequency and is copied to all four premium labels. A frequency
    ''' outside the four listed cases leaves the caption empty.
    ''' </summary>
    Public Sub DisplayCalculationOutput(ByVal quote As BUS_Quote)
        Dim calculationString As String = String.Empty
        lblCobe.Text = quote.Output.Cobe()
        Select Case quote.Input.PremiumFrequency
            Case QuariNia.Products.BUS.Frequency.Monthly
                calculationString = BUS_Resources.BUS_Labels.MonthlyPremium
            Case QuariNia.Products.BUS.Frequency.Quarterly
                calculationString = BUS_Resources.BUS_Labels.QuarterlyPremium
            Case QuariNia.Products.BUS.Frequency.Half_Yearly
                calculationString = BUS_Resources.BUS_Labels.HalfyearlyPremium
            Case QuariNia.Products.BUS.Frequency.Yearly
                calculationString = BUS_Resources.BUS_Labels.YearlyPremium
        End Select

        lblPremium.Text = calculationString
        lblPremiumStandard.Text = lblPremium.Text
        lblPremiumFixBenefit.Text = lblPremium.Text
        lblFixPremium.Text = lblPremium.Text
        fmeResults.Visible = True
        ' Each offer type fills its own pair of labels, so Standard, Fix_benefit and Fix_premium
        ' results can be shown side by side after separate calls.
        Select Case quote.Input.CalculationOffer
            Case QuariNia.Products.BUS.OfferOptions.Standard
                lblMonthlyBenefitValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
                lblPremiumValue.Text = quote.Output.Premium.ToEuroStringFormat()
                lblMonthlyBenefitStandardValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
                lblPremiumStandardValue.Text = quote.Output.Premium.ToEuroStringFormat()
                Me.CurrentStandardQuote = quote
            Case QuariNia.Products.BUS.OfferOptions.Fix_benefit
                lblMonthlyFixBenefitValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
                lblPremiumFixBenefitValue.Text = quote.Output.Premium.ToEuroStringFormat()
            Case QuariNia.Products.BUS.OfferOptions.Fix_premium
                ' A Fix_premium result whose premium text equals the Fix_benefit premium text
                ' hides its panel and shows no duplicate. For example, if both read "45,00 €", the
                ' panel is hidden. The Fix_benefit result therefore needs to be displayed before
                ' the Fix_premium one for this check to be meaningful.
                If lblPremiumFixBenefitValue.Text = quote.Output.Premium.ToEuroStringFormat() Then
                    fmeLoadingsResultsFixPremium.Visible = False
                Else
                    fmeLoadingsResultsFixPremium.Visible = True
                    lblMonthlyBenefitFixPremiumValue.Text = quote.Output.MonthlyBenefit.ToEuroStringFormat()
                    lblFixPremiumValue.Text = quote.Output.Premium.ToEuroStringFormat()
                End If
        End Select

        ' Only in "IRE01" mode, and only when the input has ratings, pages 0 to 2 are shown and
        ' the loadings results tab is brought to the front.
        If AppMode = "IRE01" Then
            If quote.Input.HasRatings() Then
                ShowTabPages(2, True)
                tabBUS.SelectedIndex = 2
            End If
        End If
       
    End Sub
    ''' <summary>
    ''' Offers 1 and 2 may be printed only while their result panels are visible. Offer 3 is never
    ''' printable from this form.
    ''' </summary>
    Public Overrides Function GetPrintOfferSettings() As UI.Printing.PrintOfferSettings
        Dim offerSettings As New UI.Printing.PrintOfferSettings

        offerSettings.IsPrintingAllowedOffer1 = fmeLoadingsResultsFixBenefit.Visible
        offerSettings.IsPrintingAllowedOffer2 = fmeLoadingsResultsFixPremium.Visible
        offerSettings.IsPrintingAllowedOffer3 = False

        Return offerSettings

    End Function
    ''' <summary>
    ''' Load calls this before PopulateForm, which selects items from these combos and lists. The
    ''' five enum combos take their item texts from the BUS combo-box resources.
    ''' </summary>
    Protected Overrides Sub FillCombos()

        Dim comboBoxResources = BUS_Resources.BUS_ComboBoxes.ResourceManager

        modSharedFunctionality.FillComboBox(Me.cmbCalculationBasis, comboBoxResources)
        modSharedFunctionality.FillComboBox(Me.cmbPremiumFrequency, comboBoxResources)
        modSharedFunctionality.FillComboBox(Me.cmbDeferredPeriod, comboBoxResources)
        modSharedFunctionality.FillComboBox(Me.cmbPostClaimEscalation, comboBoxResources)
        modSharedFunctionality.FillComboBox(Me.cmbPreClaimIndexation, comboBoxResources)

        SetupOccupationsCombo()
        SetupEducationCombo()
        SetupDeskWorkAllocationCombo()

    End Sub
    ''' <summary>
    ''' The default level is the first item marked IsDefault. If no item is marked, Find returns
    ''' Nothing and the combo is left without a selection.
    ''' </summary>
    Private Sub SetupEducationCombo()
        Me.Education = GetLevelOfEducationList()

        Me.cmbEducation.Items.Clear()
        Me.cmbEducation.Items.AddRange(Me.Education.ToArray())
        Me.cmbEducation.DisplayMember = "Description"
        Me.cmbEducation.SelectedItem = Me.Education.Find(Function(p) (p.IsDefault = True))
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the education combo: reload the list, show Description, and
    ''' preselect the IsDefault entry.
    ''' </summary>
    Private Sub SetupDeskWorkAllocationCombo()
        Me.DeskWorkAllocation = GetDeskWorkAllocationPercents()

        Me.cmbDeskWorkAllocation.Items.Clear()
        Me.cmbDeskWorkAllocation.Items.AddRange(Me.DeskWorkAllocation.ToArray())
        Me.cmbDeskWorkAllocation.DisplayMember = "Description"
        Me.cmbDeskWorkAllocation.SelectedItem = Me.DeskWorkAllocation.Find(Function(p) (p.IsDefault = True))

    End Sub

    ''' <summary>
    ''' Only the first and fifth broker commission flags are True, and EnableBrokerCommissionOptions
    ''' passes the same pattern.
    ''' </summary>
    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        MainForm.BrokerCommissionConfig(True)
        MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
    End Sub
    Protected Overrides Sub EnableBrokerCommissionOptions()
        MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
    End Sub
    ''' <summary>
    ''' ShowTabPages(1, False) hides tab page 2 and then tab page 1, so a new form starts with only
    ''' the personal information page. The occupation class label is shown only in "IRE01" mode.
    ''' </summary>
    Protected Overrides Sub ConfigureControls()
        Me.ShowTabPages(1, False)
        If AppMode = "IRE01" Then
            Me.lblOccupationClass.Visible = True
            Me.Berufsklasse.Visible = True
        End If
        MainForm.EnableTransferToOnline(False, True)
    End Sub
    ''' <summary>
    ''' Moves StartInputData into the controls. A QuoteRef of 0 marks an unsaved quote, which gets
    ''' the title from label tag 6302; a saved quote shows "name - description". An Id of zero or
    ''' less for occupation, education or desk work keeps the combo's current or default selection.
    ''' </summary>
    Protected Overrides Sub PopulateForm()
        If Me.StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
        Else
            Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
        End If
        Me.dtDateOfBirth.Text = Me.StartInputData.LifeAssured.DateOfBirth.NDateToUIString()
        Me.lblAgeAtCommencementValue.Text = Me.StartInputData.AgeAtCommencement.BlankForZero()
        Me.chkIsNonSmoker.Checked = Me.StartInputData.LifeAssured.IsNonSmoker

        If Me.StartInputData.LifeAssured.OccupationDetails.OccupationId > 0 Then
            Me.cmbOccupation.SelectedItem = Me.Occupations.Find(Function(item) (item.Id = Me.StartInputData.LifeAssured.OccupationDetails.OccupationId))
        End If

        If CInt(Me.StartInputData.LifeAssured.OccupationDetails.Education) > 0 Then
            Me.cmbEducation.SelectedItem = Me.Education.Find(Function(item) (item.Id = Me.StartInputData.LifeAssured.OccupationDetails.Education))
        End If

        If CInt(Me.StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation) > 0 Then
            Me.cmbDeskWorkAllocation.SelectedItem = Me.DeskWorkAllocation.Find(Function(item) (item.Id = Me.StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation))
        End If

        ' GetOccupationDetails writes the combo-derived occupation details back into
        ' StartInputData. The three combos are set just above, so they must stay before this call.
        If Me.StartInputData.LifeAssured.OccupationDetails.OccupationClass > -1 Then
            GetOccupationDetails(Me.StartInputData)
            Me.lblOccupationClass.Text = Me.StartInputData.LifeAssured.OccupationDetails.OccupationClass.ToString()

        End If

        Me.dtPolicyStartDate.Text = Me.StartInputData.PolicyStartDate.NDateToUIString
        ' The stored enum value is used directly as the combo index, which relies on the same item
        ' order as in GetQuoteInput.
        Me.cmbCalculationBasis.SelectedIndex = Me.StartInputData.CalculationBasis
        ' An amount of zero is shown as an empty box, not as "0". Any other amount is shown in
        ' money format.
        If (Me.StartInputData.CalculationBasisAmount = 0) Then
            Me.txtCalculationBasisAmount.Text = String.Empty
        Else
            Me.txtCalculationBasisAmount.Text = Me.StartInputData.CalculationBasisAmount.ToString()
            Me.txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        End If
        Me.cmbPremiumFrequency.SelectedIndex = Me.StartInputData.PremiumFrequency
        ' Runs again so that StartInputData holds the current occupation details before
        ' SetUpRetirementAge works out the allowed claim end ages from it.
        GetOccupationDetails(Me.StartInputData)
        SetUpRetirementAge(Me.StartInputData)
        Me.cmbDeferredPeriod.SelectedIndex = Me.StartInputData.DeferredPeriod
        Me.cmbPostClaimEscalation.SelectedIndex = Me.StartInputData.PostClaimEscalation
        Me.cmbPreClaimIndexation.SelectedIndex = Me.StartInputData.PreClaimIndexation
        Me.txtLoadingPerMille.Text = Me.StartInputData.LoadingPerMilleAdd.BlankForZero()
        Me.txtLoadingPercent.Text = Me.StartInputData.LoadingPercent.BlankForZero()
        MainForm.BrokerCommissionSelect(Me.StartInputData.BrokerCommissionCode)

    End Sub
    ''' <summary>
    ''' Validates the whole quote as the controls show it now. If it is valid, calculation is
    ''' enabled and tab pages 0 to 1 are shown (page 1 only in "IRE01" mode). If not, transfer to
    ''' online is switched off.
    ''' </summary>
    Protected Overrides Sub EnableCalculation()
        Dim calcEnable = Rules.BUS.BUS_Rules.IsValidQuoteInput(GetQuoteInput()).IsValid
        MainForm.EnableCalculation(calcEnable)
        If calcEnable Then
            ShowTabPages(1, True)
        Else
            MainForm.EnableTransferToOnline(False, True)
        End If
    End Sub
    ''' <summary>
    ''' The guard makes the method a no-op once the results are already hidden and the loadings
    ''' results tab is gone, so calling it repeatedly or from two handlers costs nothing. When
    ''' asked, the broker commission is reset to VP.
    ''' </summary>
    Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        If Me.tabBUS.Contains(Me.tbpLoadingsResults) OrElse Me.fmeResults.Visible Then
            Me.fmeResults.Visible = False
            lblMonthlyBenefitValue.Text = String.Empty
            lblPremiumValue.Text = String.Empty
            lblMonthlyBenefitStandardValue.Text = String.Empty
            lblPremiumStandardValue.Text = String.Empty
            lblMonthlyFixBenefitValue.Text = String.Empty
            lblPremiumFixBenefitValue.Text = String.Empty
            lblMonthlyBenefitFixPremiumValue.Text = String.Empty
            lblFixPremiumValue.Text = String.Empty
            ShowTabPages(2, False)
            If resetBrokerCommission Then
                MainForm.BrokerCommissionSelect(QuariNia.Enums.CommissionOptions.VP)
            End If

            ' The Standard result no longer matches the inputs, so it is dropped before MainForm
            ' is told that the output was cleared.
            Me.CurrentStandardQuote = Nothing

            MainForm.QuoteOutputCleared()
        End If

    End Sub
    ''' <summary>
    ''' Only saved quotes (QuoteRef not 0) are checked at startup. Failures are shown to the user,
    ''' but the form still opens.
    ''' </summary>
    Private Sub ValidateStartupData()
        If Me.StartInputData.QuoteRef <> 0 Then
            Dim validationResult = SyraNor.Quotes.TalriLia.Products.BUS.BUS_Rules.IsValidQuoteInput(Me.StartInputData)
            If Not validationResult.IsValid Then
                modSharedFunctionality.ShowResult(validationResult)
            End If
        End If
    End Sub
    Private Sub ShowCobes()
        If modSharedFunctionality.GetAppMode() = "IRE01" Then
            Me.GrpCobe.Visible = True
        Else
            Me.GrpCobe.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The occupation fields are written only when an occupation is selected. Otherwise they keep
    ''' whatever the target input already held. Education and desk-work Ids are always written. The
    ''' occupation class is derived from the occupation combined with both of those Ids, so changing
    ''' either combo changes the class.
    ''' </summary>
    Private Sub GetOccupationDetails(ByVal quoteInput As BUS_Input)
        Dim educationLevel = CType(Me.cmbEducation.SelectedItem, Lookups.LevelOfEducation)
        Dim AllocationLevel = CType(Me.cmbDeskWorkAllocation.SelectedItem, Lookups.DeskWorkAllocation)
        Dim oc = CType(Me.cmbOccupation.SelectedItem, Lookups.Occupation)
        If oc IsNot Nothing Then
            quoteInput.LifeAssured.OccupationDetails.OccupationId = oc.Id
            quoteInput.LifeAssured.OccupationDetails.OccupationClass = oc.GetOccuptionClass(educationLevel.Id, AllocationLevel.Id)
            quoteInput.LifeAssured.OccupationDetails.Occupation = oc.Description
            quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge = oc.MaxRetirementAge

        End If
        quoteInput.LifeAssured.OccupationDetails.Education = educationLevel.Id
        quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = AllocationLevel.Id
    End Sub
    ''' <summary>
    ''' No occupation is preselected. The selection comes from PopulateForm or from the user.
    ''' </summary>
    Private Sub SetupOccupationsCombo()
        Me.cmbOccupation.Items.Clear()
        Me.Occupations = OccupationsGet()
        Me.cmbOccupation.Items.AddRange(Me.Occupations.ToArray)
        Me.cmbOccupation.DisplayMember = "Description"
    End Sub
    ''' <summary>
    ''' Rebuilds the claim end age choices from the rule-supplied range. For example, with min 55
    ''' and max 67 the combo lists 55 to 67: a stored age of 60 is kept, and 70 is replaced by 67 in
    ''' the input. When the minimum is 0, the list stays empty and ClaimEndAge is set to 0.
    ''' </summary>
    Private Sub SetUpRetirementAge(ByVal quoteInput As BUS_Input)
        Me.cmbClaimEndAge.Items.Clear()
        Dim minAge As Integer = 0
        Dim maxAge = 0
        Rules.BUS.BUS_Rules.GetRetirementAgeRange(quoteInput, minAge, maxAge)
        If minAge > 0 Then
            Dim idx As Integer = 0
            For idx = minAge To maxAge
                Me.cmbClaimEndAge.Items.Add(idx)
            Next idx
            If quoteInput.ClaimEndAge >= minAge AndAlso quoteInput.ClaimEndAge <= maxAge Then
                ' Reselecting a value that is still valid does not count as a change, so events
                ' are suppressed and the earlier flag value is restored.
                Dim saveSuppressEvents = Me.SuppressEvents
                Me.SuppressEvents = True
                Me.cmbClaimEndAge.SelectedIndex = GetIndex(Me.cmbClaimEndAge, quoteInput.ClaimEndAge.ToString())
                Me.SuppressEvents = saveSuppressEvents
            Else
                ' Falling back to the maximum is not suppressed, so the combo's
                ' SelectedIndexChanged handlers can clear the output when events are live.
                quoteInput.ClaimEndAge = maxAge
                Me.cmbClaimEndAge.SelectedIndex = GetIndex(Me.cmbClaimEndAge, maxAge.ToString())
            End If
        Else
            quoteInput.ClaimEndAge = 0
        End If

        If quoteInput.CoverageEndAge.HasValue Then
            Me.txtCoverageEndAge.Text = quoteInput.CoverageEndAge.Value.ToString()
        Else
            Me.txtCoverageEndAge.Text = String.Empty
        End If
       
    End Sub

    ''' <summary>
    ''' The common response to any input edit. It disables Calculate, clears results with a
    ''' commission reset, and blanks both loadings. Callers that can recover validity follow it with
    ''' EnableCalculation.
    ''' </summary>
    Private Sub ControlChange()
        MainForm.EnableCalculation(False)
        ClearCalculationOutput(True)
        ResetLoadingValues()

    End Sub
    ''' <summary>
    ''' Showing goes upward from page 0 to refIndex. Hiding goes downward from page 2 to refIndex.
    ''' For example, (2, True) shows pages 0, 1 and 2, and (1, False) hides page 2 and then page 1.
    ''' </summary>
    Private Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)
        Dim tabPageIndex As Integer = 0
        If show Then
            For tabPageIndex = 0 To refIndex
                Me.ShowTabPage(tabPageIndex, True)
            Next tabPageIndex
        Else
            For tabPageIndex = 2 To refIndex Step -1
                Me.ShowTabPage(tabPageIndex, False)
            Next tabPageIndex
        End If

    End Sub
    ''' <summary>
    ''' Pages 1 and 2 can always be hidden, but they are shown only in "IRE01" mode. Page 0 is shown
    ''' or hidden without any condition.
    ''' </summary>
    Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
        Select Case pageIndex
            Case 0
                TabPageShowHide(tabBUS, tbpPersonalInformation, showPage)
            Case 1
                If Not showPage OrElse AppMode = "IRE01" Then
                    TabPageShowHide(tabBUS, tbpLoadings, showPage)
                End If
            Case 2
                If Not showPage OrElse AppMode = "IRE01" Then
                    TabPageShowHide(tabBUS, tbpLoadingsResults, showPage)
                End If
        End Select

    End Sub
    Private Sub ResetLoadingValues()
        Me.txtLoadingPerMille.Text = String.Empty
        Me.txtLoadingPercent.Text = String.Empty
    End Sub

#Region "Form Events"
    ''' <summary>
    ''' SuppressEvents stays set from FillCombos through EnableCalculation, so populating the
    ''' controls does not clear output or pop up validation messages. Validating handlers that check
    ''' the flag are also skipped during this sequence.
    ''' </summary>
    Private Sub FrmBUS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SuppressEvents = True
        FillCombos()
        ShowCobes()
        ConfigureBrokerCommissionOptions()
        ConfigureControls()
        PopulateForm()
        ValidateStartupData()
        EnableBrokerCommissionOptions()
        EnableCalculation()
        Me.SuppressEvents = False

        Me.dtDateOfBirth.Focus()
        Me.dtDateOfBirth.SelectAll()
    End Sub

    ''' <summary>
    ''' Transfer to online is switched off when the form closes, because MainForm outlives it.
    ''' </summary>
    Private Sub FrmBUS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        MainForm.EnableTransferToOnline(False, False)
    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Shows the help line whose resource key equals the control's name. The amount box is not
    ''' listed here because its own Enter handler does the same and also changes its display format.
    ''' </summary>
    Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.Enter, cmbClaimEndAge.Enter, cmbDeferredPeriod.Enter, cmbDeskWorkAllocation.Enter, cmbEducation.Enter, cmbOccupation.Enter, cmbPostClaimEscalation.Enter, cmbPreClaimIndexation.Enter, cmbPremiumFrequency.Enter, dtDateOfBirth.Enter, dtPolicyStartDate.Enter, txtLoadingPercent.Enter, txtLoadingPerMille.Enter, cmdMaxAgeOfCoverInfo.Enter, cmdOccupationInfo.Enter, cmdEducationInfo.Enter, chkIsNonSmoker.Enter

        If Not SuppressEvents Then
            Dim ctl As System.Windows.Forms.Control = CType(eventSender, System.Windows.Forms.Control)

            MainForm.UpdateStatusMessage(BUS_Helplines.ResourceManager.GetString(ctl.Name))
        End If

    End Sub
    Private Sub dtDateOfBirth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDateOfBirth.GotFocus
        dtDateOfBirth.SelectAll()
    End Sub
    ''' <summary>
    ''' Any date-of-birth edit invalidates the results and the displayed age. The Validating handler
    ''' fills the age in again.
    ''' </summary>
    Private Sub dtDateOfBirth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDateOfBirth.TextChanged
        If Not SuppressEvents Then
            ControlChange()
            lblAgeAtCommencementValue.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' Runs the checks in a chain: date of birth, then occupation selected, then occupation
    ''' retirement age. The education and desk-work combos are enabled only if the last check that
    ''' ran passed. If the occupation-selected check fails, that failure is not shown. An invalid
    ''' date cancels validation, so focus stays in the box.
    ''' </summary>
    Private Sub dtDateOfBirth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtDateOfBirth.Validating
        If Not SuppressEvents Then

            Dim quoteInput = Me.GetQuoteInput()
            Dim validationResult = SyraNor.Quotes.TalriLia.Products.BUS.BUS_Rules.IsValid_DateOfBirth(quoteInput)
            If validationResult.IsValid Then
                validationResult = SyraNor.Quotes.TalriLia.Products.BUS.BUS_Rules.IsValid_OccupationSelected(quoteInput)
                If validationResult.IsValid Then
                    validationResult = SyraNor.Quotes.TalriLia.Products.BUS.BUS_Rules.IsValid_OccupationRetirementAge(quoteInput)
                    modSharedFunctionality.ShowResult(validationResult)
                End If
                Me.cmbEducation.Enabled = validationResult.IsValid
                Me.cmbDeskWorkAllocation.Enabled = validationResult.IsValid

                lblAgeAtCommencementValue.Text = quoteInput.AgeAtCommencement.ToString()
                SetUpRetirementAge(quoteInput)
                EnableCalculation()
            Else
                modSharedFunctionality.ShowResult(validationResult)
                dtDateOfBirth.SelectAll()
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' The checkbox background switches between two fixed colours while it has focus. The matching
    ''' LostFocus handler restores the other colour.
    ''' </summary>
    Private Sub chkIsNonSmoker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsNonSmoker.GotFocus
        chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483635)
    End Sub

    ''' <summary>
    ''' A smoker change only clears the results. Calculation is not disabled or re-validated here.
    ''' </summary>
    Private Sub chkIsNonSmoker_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsNonSmoker.CheckedChanged
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
        End If
    End Sub
    Private Sub chkIsNonSmoker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsNonSmoker.LostFocus
        chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483633)
    End Sub
    Private Sub dtPolicyStartDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.GotFocus
        dtPolicyStartDate.SelectAll()
    End Sub
    Private Sub dtPolicyStartDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.TextChanged
        If Not SuppressEvents Then
            ControlChange()
        End If
    End Sub
    ''' <summary>
    ''' After a valid policy start date, the age at commencement and the retirement age range are
    ''' recomputed, because both depend on the start date.
    ''' </summary>
    Private Sub dtPolicyStartDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating

        If Not SuppressEvents Then

            Dim quoteInput = Me.GetQuoteInput()
            Dim validationResult = SyraNor.Quotes.TalriLia.Products.BUS.BUS_Rules.IsValid_PolicyStartDate(quoteInput)
            If validationResult.IsValid Then

                lblAgeAtCommencementValue.Text = quoteInput.AgeAtCommencement.ToString()
                ShowResult(validationResult)

                Me.SetUpRetirementAge(quoteInput)

                EnableCalculation()
            Else
                modSharedFunctionality.ShowResult(validationResult)
                ' An invalid start date is replaced by the default start date formatted as
                ' dd-MM-yyyy. Events are not suppressed here, so this also runs the TextChanged
                ' handler.
                dtPolicyStartDate.Text = QuariNia.SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate().ToString("dd-MM-yyyy")
                dtPolicyStartDate.SelectAll()
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The amount's meaning depends on the calculation basis, so the amount is blanked. That
    ''' blanking also raises the amount box's TextChanged handler.
    ''' </summary>
    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
        If Not SuppressEvents Then
            txtCalculationBasisAmount.Text = String.Empty
            ClearCalculationOutput(True)
            EnableCalculation()
        End If
    End Sub
    Private Sub txtCalculationBasisAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.Enter
        MainForm.UpdateStatusMessage(BUS_Resources.BUS_Helplines.ResourceManager.GetString(CType(sender, System.Windows.Forms.Control).Name))
        ' Switching to the editing format changes the text, so events are suppressed to stop
        ' TextChanged from clearing the results.
        SuppressEvents = True
        txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, False)
        SuppressEvents = False
    End Sub
    ''' <summary>
    ''' Rejected keys are marked Handled so they never reach the box. The check is told whether the
    ''' basis is Contributions, so the keys it accepts can differ by basis.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress
        Dim quoteInput = Me.GetQuoteInput()
        If Not modSharedFunctionality.NumericCheck(e.KeyChar, txtCalculationBasisAmount.Text,
            (quoteInput.CalculationBasis = CalculationBasis.Contributions),
            txtCalculationBasisAmount.SelectionLength, txtCalculationBasisAmount.SelectionStart) Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtCalculationBasisAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged
        If Not SuppressEvents Then
            ControlChange()
            EnableCalculation()
        End If
    End Sub
    ''' <summary>
    ''' The amount check only reports problems. It does not cancel, so focus can still leave the
    ''' box.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating
        If Not SuppressEvents Then
            Dim quoteInput = Me.GetQuoteInput()
            Dim validationResult = Rules.BUS.BUS_Rules.IsValid_BenefitCalculationBasisAmount(quoteInput)
            modSharedFunctionality.ShowResult(validationResult)
            EnableCalculation()
        End If

    End Sub
    ''' <summary>
    ''' Returns to money display format. The flag is suppressed again so the text change is not
    ''' treated as an edit.
    ''' </summary>
    Private Sub txtCalculationBasisAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.Leave
        SuppressEvents = True
        txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        SuppressEvents = False
    End Sub

    ''' <summary>
    ''' cmbClaimEndAge is also handled by cmbRetirementAge_SelectedIndexChanged, so both run. The
    ''' second clear finds nothing visible and does nothing.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeferredPeriod.SelectedIndexChanged, cmbPostClaimEscalation.SelectedIndexChanged, cmbPreClaimIndexation.SelectedIndexChanged, cmbClaimEndAge.SelectedIndexChanged, cmbPremiumFrequency.SelectedIndexChanged
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
        End If
    End Sub
    ''' <summary>
    ''' The coverage end age depends on the newly chosen claim end age, so it is recomputed from a
    ''' fresh input.
    ''' </summary>
    Private Sub cmbRetirementAge_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClaimEndAge.SelectedIndexChanged
        If Not SuppressEvents Then
            Dim quoteInput = Me.GetQuoteInput()
            If quoteInput.CoverageEndAge.HasValue Then
                Me.txtCoverageEndAge.Text = quoteInput.CoverageEndAge.Value.ToString()
            Else
                Me.txtCoverageEndAge.Text = String.Empty
            End If
            ClearCalculationOutput(True)
        End If

    End Sub

    ''' <summary>
    ''' Shared by both loading boxes. It passes False and zero selection values to the numeric key
    ''' check.
    ''' </summary>
    Private Sub txtLoadingPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoadingPercent.KeyPress, txtLoadingPerMille.KeyPress
        Dim textBox = DirectCast(sender, TextBox)
        If Not NumericCheck(e.KeyChar, textBox.Text, False, 0, 0) Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtLoadingPerMille_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoadingPerMille.Move

    End Sub

    ''' <summary>
    ''' A loading change clears the results. Calculation is then enabled from the loadings check
    ''' alone, not from the full quote validation.
    ''' </summary>
    Private Sub txtLoadingPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoadingPercent.TextChanged, txtLoadingPerMille.TextChanged
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
            Dim validationResult = Rules.BUS.BUS_Rules.IsValid_Loadings(GetQuoteInput())
            MainForm.EnableCalculation(validationResult.IsValid)
        End If
    End Sub
    ''' <summary>
    ''' This check runs even while SuppressEvents is set. An invalid percentage is blanked and focus
    ''' is kept in the box. A valid one refreshes the form.
    ''' </summary>
    Private Sub txtLoadingPercent_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLoadingPercent.Validating
        Dim quoteInput = GetQuoteInput()
        Dim validationResult = Rules.BUS.BUS_Rules.IsValid_LoadingPercent(quoteInput)
        If validationResult.IsValid Then
            RefreshForm(False, False, False)
        Else
            txtLoadingPercent.Text = String.Empty
            modSharedFunctionality.ShowResult(validationResult)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the percentage handler for the per-mille loading.
    ''' </summary>
    Private Sub txtLoadingPerMille_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLoadingPerMille.Validating
        Dim quoteInput = GetQuoteInput()
        Dim validationResult = Rules.BUS.BUS_Rules.IsValid_LoadingPerMille(quoteInput)
        If validationResult.IsValid Then
            RefreshForm(False, False, False)
        Else
            txtLoadingPerMille.Text = String.Empty
            modSharedFunctionality.ShowResult(validationResult)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+V is handled here because KeyPress receives it as a control character, which fails the
    ''' letter-or-digit test in cmbOccupation_KeyPress.
    ''' </summary>
    Private Sub cmbOccupation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbOccupation.KeyDown
        If cmbOccupation.DroppedDown Then
            cmbOccupation.DroppedDown = False
        End If

        If e.Modifiers = System.Windows.Forms.Keys.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.V Then
            ControlChange()
        End If

    End Sub
    Private Sub cmbOccupation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOccupation.KeyPress

        If Char.IsLetterOrDigit(e.KeyChar) Then
            ControlChange()
        End If

    End Sub
    ''' <summary>
    ''' Not guarded by SuppressEvents, so it also runs when PopulateForm selects the stored
    ''' occupation. The three occupation checks are merged, and education and desk work stay
    ''' disabled unless all of them pass. A warning is shown when the rules restrict the coverage
    ''' age for this occupation.
    ''' </summary>
    Private Sub cmbOccupation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOccupation.SelectedIndexChanged
        Dim quoteInput = Me.GetQuoteInput()
        Dim validationResult = Rules.BUS.BUS_Rules.IsValid_OccupationSelected(quoteInput)
        validationResult.Merge(Rules.BUS.BUS_Rules.IsValid_OccupationClass(quoteInput))
        validationResult.Merge(Rules.BUS.BUS_Rules.IsValid_OccupationRetirementAge(quoteInput))

        Me.cmbEducation.Enabled = validationResult.IsValid
        Me.cmbDeskWorkAllocation.Enabled = validationResult.IsValid

        If quoteInput.CoverageEndAge.HasValue Then
            If Rules.BUS.BUS_Rules.IsRestrictedCoverageAge(quoteInput) Then
                modSharedFunctionality.ShowWarning("Bei dem ausgewählten Beruf besteht eine Beschränkung der Versicherungsdauer.")
            End If
            Me.txtCoverageEndAge.Text = quoteInput.CoverageEndAge.Value.ToString()
        Else
            Me.txtCoverageEndAge.Text = String.Empty
        End If
        Me.lblOccupationClass.Text = quoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()

        ControlChange()
        EnableCalculation()
    End Sub
    Private Sub cmbOccupation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOccupation.TextChanged
        If Not SuppressEvents Then
            ControlChange()
        End If

    End Sub

    ''' <summary>
    ''' Clears the text highlight left by autocomplete and reports the occupation check without
    ''' cancelling.
    ''' </summary>
    Private Sub cmbOccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbOccupation.Validating
        Dim quoteInput = Me.GetQuoteInput()

        Dim validationResult = Rules.BUS.BUS_Rules.IsValid_Occupation(quoteInput)

        Me.cmbOccupation.SelectionLength = 0
        Me.cmbEducation.Enabled = validationResult.IsValid
        Me.cmbDeskWorkAllocation.Enabled = validationResult.IsValid

        modSharedFunctionality.ShowResult(validationResult)

    End Sub
    ''' <summary>
    ''' A change of premium frequency re-runs the amount check and the overall calculation
    ''' enablement.
    ''' </summary>
    Private Sub cmbPremiumFrequency_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbPremiumFrequency.Validating
        If Not SuppressEvents Then
            Dim quoteInput = Me.GetQuoteInput()
            Dim validationResult = Rules.BUS.BUS_Rules.IsValid_BenefitCalculationBasisAmount(quoteInput)
            modSharedFunctionality.ShowResult(validationResult)
            EnableCalculation()
        End If

    End Sub

    ''' <summary>
    ''' Opens the small info dialog with the occupation help text. The two handlers below do the
    ''' same for education and maximum age of cover.
    ''' </summary>
    Private Sub cmdOccupationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOccupationInfo.Click
        ShowInfo(RTF.RichTextFileNames.BUSOccupation, InfoDialogSize.Small)
    End Sub
    Private Sub cmdEducationInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEducationInfo.Click
        ShowInfo(RTF.RichTextFileNames.BUSEducation, InfoDialogSize.Small)
    End Sub
    Private Sub cmdMaxAgeOfCoverInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMaxAgeOfCoverInfo.Click
        modSharedFunctionality.ShowInfo(RTF.RichTextFileNames.BUSMaxAgeOfCover, Global.SyraNor.Quotes.UI.InfoDialogSize.Small)
    End Sub
    ''' <summary>
    ''' The occupation class depends on the education level, so the class label is recomputed from a
    ''' fresh input before the usual clear and re-enable.
    ''' </summary>
    Private Sub cmbEducation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEducation.SelectedIndexChanged
        If Not SuppressEvents Then
            Dim quoteInput = Me.GetQuoteInput()
            Me.lblOccupationClass.Text = quoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()
            ControlChange()
            EnableCalculation()
        End If
    End Sub
    ''' <summary>
    ''' Desk-work allocation also feeds the occupation class, so it is handled the same way as
    ''' education.
    ''' </summary>
    Private Sub cmbDeskWorkAllocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDeskWorkAllocation.SelectedIndexChanged
        If Not SuppressEvents Then
            Dim quoteInput = Me.GetQuoteInput()
            Me.lblOccupationClass.Text = quoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString()
            ControlChange()
            EnableCalculation()
        End If


    End Sub

    Private Sub dtDateOfBirth_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles dtDateOfBirth.MaskInputRejected

    End Sub
#End Region


End Class
End Namespace

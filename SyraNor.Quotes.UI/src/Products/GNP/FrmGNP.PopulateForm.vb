' Loads a saved or new GNP quote into the form's controls, keeps the form's derived state in step
' as the user edits it, and drives the single-fund percentage combos. PopulateForm copies
' StartInputData into the controls. It calls PopulateFunds, PopulateSingleFunds, SetupRetireAge
' and the validation rules, and the order of these calls matters because some combos must be
' filled before an index is chosen from them. Edits come back through RefreshForm. RefreshForm
' runs its work only when forced or when IsQuoteInputChanged finds the input differs from
' LastCalculationInputData, which it then replaces. A refresh clears old results, re-derives
' options and finally re-checks whether Calculate may be enabled. The single-fund handlers rebuild
' each combo's choices on focus from the percentage still unassigned, and they highlight funds
' with a share.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Configuration
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.UI.Lookups.ExtensionMethods.LrgOccupation
Imports SyraNor.Quotes.UI.Lookups.ExtensionMethods.Education
Imports SyraNor.Quotes.UI.Lookups.ExtensionMethods.DeskWorkAllocation
Imports System.Linq
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.TalriLia.Products.GNP
Imports SyraNor.Quotes.UI.Lookups
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Extensions
Imports SyraNor.ClientLink.Integration

Namespace Products.GNP
Partial Friend Class FrmGNP
    Inherits QuoteForm

#Region "Populate Form"

    ''' <summary>
    ''' Fills every input control from StartInputData. Several combo indexes are set straight from
    ''' stored numbers, so those stored values must stay in the same order as the combo items.
    ''' Validation rules run during loading as well.
    ''' </summary>
    Protected Overrides Sub PopulateForm()
        Dim strText As String = String.Empty
        ' A QuoteRef of 0 marks a new quote, so the title comes from a label tag rather than from
        ' the saved name and description.
        If StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
        Else
            Me.Text = StartInputData.QuoteName & " - " & StartInputData.QuoteDescription
        End If

        dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString
        dtDateofBirth.Text = StartInputData.LifeAssured.DateOfBirth.NDateToUIString

        'Setting the Age At Commencement
        If Not String.IsNullOrEmpty(StartInputData.LifeAssured.DateOfBirth.NDateToUIString) And Not String.IsNullOrEmpty(StartInputData.PolicyStartDate.NDateToUIString) Then
            lblDisplayAgeAtCommencement.Text = StartInputData.AgeAtCommencement.ToString()
            GNP_Rules.IsValid_Age(StartInputData)
        End If

        Select Case StartInputData.PremiumType
            Case PremiumType.Regularpremium
                optRegularPremium.Checked = True
            Case PremiumType.Singlepremium
                optSinglePremium.Checked = True
                txtSinglePremium.Text = ""
            Case PremiumType.Both
                optBothPremiumTypes.Checked = True
        End Select

        ' This runs after the premium-type option has been set, since the display it adjusts may
        ' depend on that choice.
        Call SetDisplayBasedOnAgeAtEntry()

        ' Only Male selects index 0; every other gender value selects index 1.
        If StartInputData.LifeAssured.Gender.ToInt32() = QuariNia.ValueTypes.Gender.Male Then
            cmbGender.SelectedIndex = 0
        Else
            cmbGender.SelectedIndex = 1
        End If

        If StartInputData.LifeAssured.IsNonSmoker Then
            chkIsNonSmoker.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkIsNonSmoker.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The stored value is used directly as the index, so 0 here is the calculation basis that
        ' shows money with decimals in the lines below.
        cmbCalculationBasis.SelectedIndex = StartInputData.CalculationBasis

        txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.BlankForZero

        ' Index 0 formats the amount with decimals, and any other basis rounds it to whole units.
        ' The same choice is applied to the single premium below.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsDouble, True)
        Else
            txtCalculationBasisAmount.DisplayMoneyMode(DisplayType.AsInteger, True)
        End If

        txtSinglePremium.Text = StartInputData.SinglePremium.BlankForZero

        If cmbCalculationBasis.SelectedIndex = 0 Then
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsDouble, True)
        Else
            txtSinglePremium.DisplayMoneyMode(DisplayType.AsInteger, True)
        End If

        cmbPremiumFrequency.SelectedIndex = StartInputData.PremiumFrequency
        cmbDurationCode.SelectedIndex = StartInputData.DurationCode

        'setup retirement age and default appropriate drop down combo
        If StartInputData.QuoteRef > 0 Then
            SetupRetireAge()
        End If

        cmbRetirementAgeOrTerm.SelectedIndex = GetIndex(cmbRetirementAgeOrTerm, StartInputData.RetirementAgeOrTerm.ToString())
        cmbGuaranteedPeriod.SelectedIndex = GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString())

        If StartInputData.ShortPaymentTermCheck * True Then
            chkShortenedPremiumPaymentTerm.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkShortenedPremiumPaymentTerm.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If StartInputData.SinglePremiumTopUp * True Then
            chkSinglePremiumTopUp.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSinglePremiumTopUp.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        txtShortenedPremiumPaymentTerm.Text = StartInputData.ShortenedPremiumPaymentTerm.BlankForZero

        ' Fund selection is applied here and applied again at the end of this method, after the
        ' growth-rate and rider controls have been set.
        PopulateFunds(StartInputData)

        Select Case StartInputData.FundGrowthRateType
            Case GrowthRateGroupType.NetRates
                optNetto.Checked = True
            Case GrowthRateGroupType.GrossRates
                optBrutto.Checked = True
        End Select

        ' Growth rates are set up before the growth group and rate combos are selected, because
        ' GetIndex searches the items those combos hold at that point.
        SetGrowthRates(StartInputData)
        cmbFundGrowthGroup.SelectedIndex = GetIndex(cmbFundGrowthGroup, StartInputData.FundGrowthGroupText)
        cmbFundGrowthRate.SelectedIndex = GetIndex(cmbFundGrowthRate, StartInputData.FundGrowthRateText)
        cmbIndexationRate.SelectedIndex = GetIndex(cmbIndexationRate, StartInputData.IndexationRate)

        ' Each rider combo uses index 1 for "has the benefit" and index 0 for "no benefit".
        cmbWaiverOfPremium.SelectedIndex = Convert.ToInt32(IIf(StartInputData.WOPBenefit.HasBenefit, 1, 0))
        cmbBU.SelectedIndex = Convert.ToInt32(IIf(StartInputData.BUBenefit.HasBenefit, 1, 0))
        cmbCI.SelectedIndex = Convert.ToInt32(IIf(StartInputData.CriticalIllnessBenefit.HasBenefit, 1, 0))

        txtMonatsrente.Text = StartInputData.BUBenefit.SumAssured.BlankForZero

        cmbGuaranteedPeriod.SelectedIndex = GetIndex(cmbGuaranteedPeriod, StartInputData.GuaranteedPeriod.ToString())
        If StartInputData.WOPBenefit.HasBenefit Then
            CmbWopIndexationRate.SelectedItem = StartInputData.WOPBenefit.IndexationRate.WOPIndexationToString
        End If

        ' An Id of 0 or less means nothing was chosen, so the combo is left as it is. If no list
        ' item matches the Id, Find returns Nothing and the combo shows no selection.
        If StartInputData.LifeAssured.OccupationDetails.OccupationId > 0 Then
            cmbOccupation.SelectedItem = Occupations.Find(Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.OccupationId)
        End If

        If StartInputData.LifeAssured.OccupationDetails.Education > 0 Then
            cmbEducation.SelectedItem = Education.Find(Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.Education)
        End If

        If StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation > 0 Then
            cmbDeskWorkAllocation.SelectedItem = DeskWorkAllocation.Find(Function(item) item.Id = StartInputData.LifeAssured.OccupationDetails.DeskWorkAllocation)
        End If

        ' Any class of 0 or above counts as set. Occupation details are refreshed first so that
        ' the label shows the class held after that call.
        If StartInputData.LifeAssured.OccupationDetails.OccupationClass > -1 Then
            GetOccupationDetails(StartInputData)
            lblOccupationClass.Text = StartInputData.LifeAssured.OccupationDetails.OccupationClass.ToString()
        End If

        ' The regular or target premium is validated only for calculation basis 0.
        If cmbCalculationBasis.SelectedIndex = 0 Then
            GNP_Rules.IsValid_Regular_Or_Target_Premium(StartInputData)
        End If

        txtLifeCoverBenefit.Text = StartInputData.LifeCoverBenefit.SumAssured.BlankForZero
        txtDisabilityBenefit.Text = StartInputData.DisabilityBenefit.SumAssured.BlankForZero
        txtDisabilityTerm.Text = StartInputData.DisabilityBenefit.Term.BlankForZero

        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode)

        CheckLoadings(StartInputData)

        txtLC_PerMilleAdd.Text = StartInputData.LifeCoverBenefit.PerMilleAdd.BlankForZero
        txtLC_PerMilleDur.Text = StartInputData.LifeCoverBenefit.PerMilleDur.BlankForZero
        txtLC_PercentAdd.Text = StartInputData.LifeCoverBenefit.PercentAdd.BlankForZero

        txtDB_PerMilleAdd.Text = StartInputData.DisabilityBenefit.PerMilleAdd.BlankForZero
        txtDB_PerMilleDur.Text = StartInputData.DisabilityBenefit.PerMilleDur.BlankForZero
        txtDB_PercentAdd.Text = StartInputData.DisabilityBenefit.PercentAdd.BlankForZero

        txtCI_PerMilleAddition.Text = StartInputData.CriticalIllnessBenefit.PerMilleAdd.BlankForZero
        txtCI_PerMilleDuration.Text = StartInputData.CriticalIllnessBenefit.PerMilleDur.BlankForZero
        txtCI_PercentAdd.Text = StartInputData.CriticalIllnessBenefit.PercentAdd.BlankForZero

        txtBU_PerMilleAddition.Text = StartInputData.BUBenefit.PerMilleAdd.BlankForZero
        txtBU_PerMilleDuration.Text = StartInputData.BUBenefit.PerMilleDur.BlankForZero
        txtBU_PercentAdd.Text = StartInputData.BUBenefit.PercentAdd.BlankForZero

        txtWOP_PercentAdd.Text = StartInputData.WOPBenefit.PercentAdd.BlankForZero

        ' Life-cover limits depend on loaded values, so they are applied only for saved quotes.
        If StartInputData.QuoteRef <> 0 Then
            SetLifeCoverLimits()
        End If

        cmbClaimEndAge.SelectedIndex = GetIndex(cmbClaimEndAge, StartInputData.BUBenefit.ClaimEndAge.ToString())

        ' The coverage end age is worked out from the life assured, not read from a stored field.
        txtCoverageEndAge.Text = StartInputData.BUBenefit.CoverageEndAge(StartInputData.LifeAssured).Value
        cmbBUDeferredPeriod.SelectedIndex = StartInputData.BUBenefit.DeferredPeriod

        cmbPostClaimEscalation.SelectedIndex = StartInputData.BUBenefit.PostClaimEscalation

        CmbWopIndexationRate.SelectedItem = StartInputData.WOPBenefit.IndexationRate.WOPIndexationToString

        PopulateFunds(StartInputData)

    End Sub

    ''' <summary>
    ''' Each saved fund needs a combo named "cb" followed by its fund type somewhere inside
    ''' grpSingleFunds. Find(...)(0) fails if no such control exists. The combo is loaded with only
    ''' the saved percentage, and its full list of choices is built later by SingleFund_GotFocus.
    ''' </summary>
    Private Sub PopulateSingleFunds(ByVal startInputData As GNP_Input)
        Dim cmbCombo As ComboBox

        For Each objFund As Fund In startInputData.Funds
            cmbCombo = DirectCast(grpSingleFunds.Controls.Find("cb" & objFund.type.ToString(), True)(0), ComboBox)
            cmbCombo.Items.Clear()
            cmbCombo.Items.Add(objFund.percentage)
            cmbCombo.SelectedIndex = 0
        Next

    End Sub

    ''' <summary>
    ''' The single-fund combos are filled only for the two selections that use customer-chosen
    ''' funds. The APM selection writes its percentages as text instead of items. When FundSelection
    ''' has no value, no option button is changed.
    ''' </summary>
    Private Sub PopulateFunds(startInputData As GNP_Input)
        ' The FENTATIA share in a single-fund selection is 5% unless a saved FENTATIA percentage replaces it
        ' below.
        cb_SF_FENTATIA.Items.Clear()
        cb_SF_FENTATIA.Items.Add("5") 'sf_fentatia always have 5%
        cb_SF_FENTATIA.SelectedIndex = 0

        'Auswahl der Portfoliolösungen
        If startInputData.FundSelection.HasValue Then
            Select Case startInputData.FundSelection.Value
                Case FundSelection.CustomerSelectedFunds
                    rbSF.Checked = True
                    PopulateSingleFunds(startInputData)
                Case FundSelection.FENTATIAFundsWithCustomerSelectedFunds
                    rbUWPwithSF.Checked = True
                    PopulateSingleFunds(startInputData)
                    ' The default 5 is replaced by the saved FENTATIA percentage.
                    cb_SF_FENTATIA.Items.Clear()
                    cb_SF_FENTATIA.Items.Add(startInputData.FENTATIAFundPercentage)
                    cb_SF_FENTATIA.SelectedIndex = 0
                Case FundSelection.FENTATIAFundsWithAPM
                    rbUWPwithAPM.Checked = True
                    cbApm.Text = startInputData.APMFundPercentage
                    cbFentatiaApm.Text = startInputData.FENTATIAFundPercentage
                Case FundSelection.FENTATIAFundsOnly
                    rbFENTATIA.Checked = True
                Case FundSelection.APMOnly
                    rbAPM.Checked = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while events are suppressed. Result labels are cleared only when the results
    ''' page is currently in the tab control. MainForm is notified in every case that is not
    ''' suppressed.
    ''' </summary>
    Protected Overrides Sub ClearCalculationOutput(resetBrokerCommission As Boolean)
        If SuppressEvents Then
            Return
        End If

        If SSTab1.TabPages.Contains(_SSTab1_TabPage3) Then
            If resetBrokerCommission Then
                MainForm.BrokerCommissionSelect(CommissionOptions.VP)
            End If

            lblMatVal.Text = String.Empty
            lblPremVal.Text = String.Empty
            lblMonthlyAnnVal.Text = String.Empty
            lblSinglePremAmt.Text = String.Empty
            lblResult_LC_SumAssured.Text = String.Empty
            lblResult_DB_SumAssured.Text = String.Empty
            lblResult_DB_Term.Text = String.Empty
            lblResult_WOP.Text = String.Empty

            fmeResultFundGrowth.Visible = False

            OptIncreaedPremium.Visible = False
            OptDecreasedBenefit.Visible = False
            LbldecreasedBenefit.Visible = False
            GrpDecreasedBenefit.Visible = False

            ' This hides tab pages 4 down to 3, so the results page and the page after it both
            ' disappear.
            ShowTabPages(3, False)
        End If

        MainForm.QuoteOutputCleared()
    End Sub

    ''' <summary>
    ''' The short form the FrmGNP.InputEvents handlers call: an unforced refresh that resets the commission and
    ''' the rider fields unless told otherwise.
    ''' </summary>
    Private Overloads Sub RefreshForm(Optional resetCommission As Boolean = True, Optional resetZusatzfields As Boolean = True)
        RefreshForm(resetCommission, resetZusatzfields, False)
    End Sub

    ''' <summary>
    ''' When neither forced nor changed, nothing is refreshed. Because IsQuoteInputChanged stores
    ''' the new input as its baseline, a second call with the same input does nothing unless
    ''' forceRefresh is True.
    ''' </summary>
    Protected Overrides Sub RefreshForm(resetCommission As Boolean, resetZusatzfields As Boolean, forceRefresh As Boolean)
        If SuppressEvents Then
            Return
        End If

        If forceRefresh OrElse IsQuoteInputChanged(GetQuoteInput()) Then
            'get rid of the output data
            Call ClearCalculationOutput(resetCommission)
            If resetZusatzfields Then
                Call BenefitOptionsClear()
            End If
            ' Controls are refreshed after the optional clearing, so they reflect the cleared
            ' benefit options.
            Call BenefitOptionsRefreshControls()
            Call CheckPolicyRiders()
            Call CheckLoadings(GetQuoteInput())

            ShowFENTATIAOptions()

            'determine whether or not the Calculation Button should be Enabled
            Call EnableCalculation()
            Call SetGrowthRates(Nothing)

            'Set the Benefit Indexation default value on the Quote Form
            ResetBenefitIndexation()

        End If

    End Sub

    ''' <summary>
    ''' Calculate is enabled only when the whole quote input is valid and the loadings also pass
    ''' their own check.
    ''' </summary>
    Protected Overrides Sub EnableCalculation()
        If SuppressEvents Then
            Return
        End If

        Dim quoteInput As GNP_Input = GetQuoteInput()
        'See if we are done Highlighting fields, or if there are none
        MainForm.EnableCalculation(
                GNP_Rules.IsValidQuoteInput(quoteInput).IsValid AndAlso
                GNP_Rules.IsValid_Loadings(quoteInput))
    End Sub

#End Region

#Region "SingleFunds"

    ''' <summary>
    ''' selektion von einem fond muss füllung die andere comboboxen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SingleFund_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cbXSEIP.GotFocus, cbXSGRN.GotFocus, cbXSETH.GotFocus, cbXSKN4.GotFocus, cbXSDIV.GotFocus,
                cbXMLEM.GotFocus, cbXSEIE.GotFocus, cbXINAE.GotFocus, cbXTNUS.GotFocus, cbXSSIT.GotFocus,
                cbXFDEE.GotFocus, cbXSEDE.GotFocus, cbXSDIT.GotFocus, cbXSEIT.GotFocus, cbXSKN5.GotFocus,
                cbXUPPB.GotFocus, cbXFTPI.GotFocus, cbXSEAM.GotFocus, cbXSEBM.GotFocus, cbXSECM.GotFocus,
                cbXJPRD.GotFocus, cbXAERA.GotFocus, cbXSEDB.GotFocus, cbXSEDD.GotFocus, cbXSKN7.GotFocus,
                cbXSKN3.GotFocus, cbXSK10.GotFocus, cbXSKN8.GotFocus, cbXSKN1.GotFocus

        ' On focus, the combo's list is rebuilt so that it offers only what the other funds leave
        ' free, and its current value is then selected again.
        Dim objInput As GNP_Input = GetQuoteInput()
        Dim objCombo As ComboBox = DirectCast(sender, ComboBox)
        If Not (Me.SuppressEvents) Then
            Me.MainForm.UpdateStatusMessage(GetLabelForTag(objCombo.Tag))
        End If

        ' TotalFunds becomes the number of other funds holding a share, because this combo is
        ' taken out of the count when it has a value above 0.
        Dim TotalFunds As Integer = objInput.totalNumberOfAssignedFunds
        ' The current value is captured before FillFunds rebuilds the items, because the selection
        ' is restored from it afterwards.
        Dim prevValue As Integer = objCombo.Text.ToInt16

        If objCombo.Text.ToInt16 > 0 Then TotalFunds -= 1

        ' Once ten other funds already hold a share, only 0 is offered.
        If TotalFunds = 10 Then
            objCombo.FillFunds(0, True)
        Else
            ' The highest share offered is the unassigned percentage plus this combo's own share.
            ' For example, with 80% assigned in total and 20% on this fund, the list goes up to
            ' 100 - 80 + 20 = 40.
            objCombo.FillFunds((100 - objInput.TotalPrecentOfAssignedFunds) + objCombo.Text.ToInt16, True)
        End If

        'Set Acutal Value
        If prevValue <> 0 And prevValue <> 100 Then
            objCombo.SelectedIndex = prevValue - 4
        ElseIf prevValue = 100 Then
            objCombo.SelectedIndex = objCombo.Items.Count - 1
        Else
            objCombo.SelectedIndex = prevValue
        End If

    End Sub


    ''' <summary>
    ''' Status is updated first, then the fund's panel is highlighted, and last the form is
    ''' refreshed without resetting commission or rider fields.
    ''' </summary>
    Private Sub SingleFund_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cbXSEIP.SelectedIndexChanged, cbXSGRN.SelectedIndexChanged, cbXSETH.SelectedIndexChanged, cbXSKN4.SelectedIndexChanged,
                cbXSDIV.SelectedIndexChanged, cbXSDIV.GotFocus, cbXMLEM.SelectedIndexChanged, cbXSEIE.SelectedIndexChanged,
                cbXINAE.SelectedIndexChanged, cbXTNUS.SelectedIndexChanged, cbXSSIT.SelectedIndexChanged, cbXFDEE.SelectedIndexChanged,
                cbXSEDE.SelectedIndexChanged, cbXSDIT.SelectedIndexChanged, cbXSEIT.SelectedIndexChanged, cbXSKN5.SelectedIndexChanged,
                cbXUPPB.SelectedIndexChanged, cbXFTPI.SelectedIndexChanged, cbXSEAM.SelectedIndexChanged, cbXSEBM.SelectedIndexChanged,
                cbXSECM.SelectedIndexChanged, cbXJPRD.SelectedIndexChanged, cbXAERA.SelectedIndexChanged, cbXSEDB.SelectedIndexChanged,
                cbXSEDD.SelectedIndexChanged, cbXSKN7.SelectedIndexChanged, cbXSKN3.SelectedIndexChanged, cbXSK10.SelectedIndexChanged,
                cbXSKN8.SelectedIndexChanged, cbXSKN1.SelectedIndexChanged

        SetSingleFundsStatus()

        Dim cbCurrent As ComboBox = DirectCast(sender, ComboBox)
        ' The panel name is the combo name with its first two characters replaced by "pl". For
        ' example, cbXSEIP pairs with plXSEIP.
        Dim plPanel As Panel = DirectCast(grpSingleFunds.Controls.Find("pl" & modExtensionMethods.Right(cbCurrent.Name, cbCurrent.Name.Length - 2), True)(0), Panel)
        ' A fund with a share above 0 is tinted light cyan. Otherwise the panel takes its parent's
        ' colour, which removes any earlier highlight.
        If CDbl(cbCurrent.Text) > 0 Then
            plPanel.BackColor = Color.LightCyan
        Else
            plPanel.BackColor = plPanel.Parent.BackColor
        End If

        RefreshForm(False, False, False)
    End Sub

#End Region

#Region "Extra Local functions"

    Private Function IsQuoteInputChanged(quoteInput As GNP_Input) As Boolean
        ' When the input differs, the stored baseline is replaced by quoteInput, so later calls
        ' compare against it.
        Dim isChanged As Boolean = Not LastCalculationInputData.IsEqual(quoteInput)
        If isChanged Then
            LastCalculationInputData = quoteInput
        End If

        Return isChanged
    End Function

    ''' <summary>
    ''' Showing works upward from page 0 to refIndex, while hiding works downward from page 4 to
    ''' refIndex. For example, (2, True) shows pages 0, 1 and 2, and (3, False) hides pages 4 and 3.
    ''' </summary>
    Private Sub ShowTabPages(refIndex As Integer, show As Boolean)
        Dim i As Integer = 0

        If show Then
            For i = 0 To refIndex
                Call ShowTabPage(i, True)
            Next
        Else
            For i = 4 To refIndex Step -1
                Call ShowTabPage(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Every fund option is enabled first, so a restriction from an earlier refresh is lifted
    ''' before the rule is checked again.
    ''' </summary>
    Private Sub ShowFENTATIAOptions()
        Dim quoteInput As GNP_Input = GetQuoteInput()

        rbFENTATIA.Enabled = True
        rbUWPwithAPM.Enabled = True
        rbUWPwithSF.Enabled = True
        rbSF.Enabled = True
        rbAPM.Enabled = True

        ' When only FENTATIA funds are allowed, every other fund choice is disabled.
        If GNP_Rules.IsAllowed_UWPfundsOnly(quoteInput) Then
            rbFENTATIA.Enabled = True
            rbUWPwithAPM.Enabled = False
            rbUWPwithSF.Enabled = False
            rbSF.Enabled = False
            rbAPM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Pages 0, 1 and 3 follow showPage directly. Pages 2 and 4 can be hidden at any time, but are
    ''' shown only in AppMode "IRE01".
    ''' </summary>
    Private Sub ShowTabPage(pageIndex As Integer, showPage As Boolean)

        Select Case pageIndex
            Case 0
                TabPageShowHide(SSTab1, _SSTab1_TabPage0, showPage)
            Case 1
                TabPageShowHide(SSTab1, _SSTab1_TabPage1, showPage)
            Case 2
                ' Tab BxLoadingsRider GNP has not been enabled in frmGNP yet
                If Not showPage OrElse AppMode = "IRE01" Then
                    TabPageShowHide(SSTab1, _SSTab1_TabPage2, showPage)
                Else
                    TabPageShowHide(SSTab1, _SSTab1_TabPage2, False)
                End If
            Case 3
                TabPageShowHide(SSTab1, _SSTab1_TabPage3, showPage)
            Case 4
                ' Tab TakeToDeal GNP has not been enabled in frmGNP yet
                If Not showPage OrElse AppMode = "IRE01" Then
                    TabPageShowHide(SSTab1, _SSTab1_TabPage4, showPage)
                Else
                    TabPageShowHide(SSTab1, _SSTab1_TabPage4, False)
                End If
        End Select

    End Sub

    Private Sub ShowCobes()
        'Show Cobes
        If GetAppMode() = "IRE01" Then
            GrpCobe.Visible = True
        Else
            GrpCobe.Visible = False
        End If
    End Sub

    'Instead of 'Show/Hide Policy Rider Extra Loadings in Calculation Result'
    Private Sub SetPolicyRiders()
        ' With one tab page or fewer, the rider pages are left alone and both rider notes are
        ' blanked.
        Dim pageCount As Integer = SSTab1.TabPages.Count

        If pageCount > 1 Then
            ' Regular or single premium shows pages 0 to 2. The "Both" premium type hides page 2.
            If GetPremiumType() = PremiumType.Regularpremium Or GetPremiumType() = PremiumType.Singlepremium Then
                Call ShowTabPages(2, True)
            Else
                Call ShowTabPage(2, False)
            End If

            lblPolicyRidersNotSelectedNote.Text = GetLabelForTag(Convert.ToInt32(lblPolicyRidersNotSelectedNote.Tag))
            lblPolicyRidersSelectedNote.Text = GetLabelForTag(Convert.ToInt32(lblPolicyRidersSelectedNote.Tag))
        Else
            lblPolicyRidersNotSelectedNote.Text = String.Empty
            lblPolicyRidersSelectedNote.Text = String.Empty
        End If
    End Sub

    Private Sub CheckPolicyRiders()
        ' The "riders selected" note is hidden only when there is no waiver of premium and the
        ' life-cover, disability amount and disability term fields are all empty. Any one of them
        ' being filled shows it.
        If cmbWaiverOfPremium.SelectedIndex = 0 And
            txtLifeCoverBenefit.Text = String.Empty And
            txtDisabilityBenefit.Text = String.Empty And
            txtDisabilityTerm.Text = String.Empty Then
            lblPolicyRidersSelectedNote.Visible = False
        Else
            lblPolicyRidersSelectedNote.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Empties the loading and result labels for both rated offers. Each offer has its own four
    ''' loading labels and six value labels.
    ''' </summary>
    Private Sub ClearRatedResults()

        'Offer 1
        Me._lblLoadingResult_0.Text = String.Empty
        Me._lblLoadingResult_2.Text = String.Empty
        Me._lblLoadingResult_1.Text = String.Empty
        Me._lblLoadingResult_3.Text = String.Empty

        Me.lblGaurMatValOffer1.Text = String.Empty
        Me.lbResult_LC_SA_Offer1.Text = String.Empty
        Me.lbResult_DB_SA_Offer1.Text = String.Empty
        Me.lbResult_DB_Term_Offer1.Text = String.Empty
        Me.lblValue_WOP_Offer1.Text = String.Empty
        Me.lblDynamicGesamtrenteValOffer1.Text = String.Empty

        'Offer 2
        Me._lblLoadingResult_4.Text = String.Empty
        Me._lblLoadingResult_6.Text = String.Empty
        Me._lblLoadingResult_5.Text = String.Empty
        Me._lblLoadingResult_7.Text = String.Empty

        Me.lblGaurMatValOffer2.Text = String.Empty
        Me.lbResult_LC_SA_Offer2.Text = String.Empty
        Me.lbResult_DB_SA_Offer2.Text = String.Empty
        Me.lbResult_DB_Term_Offer2.Text = String.Empty
        Me.lblValue_WOP_Offer2.Text = String.Empty
        Me.lblDynamicGesamtrenteValOffer2.Text = String.Empty

    End Sub

    Private Sub ShowPremiumLimits(ByVal lngPremAmount As Double)
        ' The minimum premium depends on the frequency index. When the amount is below it, a
        ' message is shown for that frequency: 0 is monthly, 1 quarterly, 2 half-yearly and 3
        ' yearly. Each message names its own thresholds.
        Dim minPremAmount As Double = GNP_Rules.GetMinimumPremiumBasedOn(cmbPremiumFrequency.SelectedIndex, True)
        If lngPremAmount < minPremAmount Then
            Select Case cmbPremiumFrequency.SelectedIndex
                Case 0
                    ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Monatsbeitrag von 75 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Monatsbeitrag von 100 € möglich.")
                Case 1
                    ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem vierteljährlichen Beitrag von 225 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem vierteljährlichen Beitrag von 300 € möglich.")
                Case 2
                    ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Halbjahresbeitrag von 450 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Halbjahresbeitrag von 600 € möglich.")
                Case 3
                    ShowInfo("Die Zusatzoption 'Beitragsbefreiung bei Berufsunfähigkeit' ist ab einem Jahresbeitrag von 900 € wählbar. Alle weiteren Zusatzoptionen sind erst ab einem Jahresbeitrag von 1.200 € möglich.")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Application.DoEvents lets pending window messages run before focus is moved or captions are
    ''' changed for the newly selected tab.
    ''' </summary>
    Private Sub TabAction()
        Select Case SSTab1.SelectedIndex
            Case 0
                Application.DoEvents()
                dtDateofBirth.Focus()
            Case 1
                Application.DoEvents()
            Case 2
                Application.DoEvents()
                ' Life-cover limits are refreshed whenever the riders tab is opened. Focus then
                ' stays on the rider control that was active, if that control is enabled.
                SetLifeCoverLimits()
                If SSTab1.TabPages.Count > 1 Then
                    Select Case Me.ActiveControl.Name
                        Case "cmbBU"
                            If cmbBU.Enabled Then
                                cmbBU.Focus()
                            End If
                        Case "cmbWaiverOfPremium"
                            If cmbWaiverOfPremium.Enabled Then
                                cmbWaiverOfPremium.Focus()
                            End If
                        Case "cmbCI"
                            If cmbCI.Enabled Then
                                cmbCI.Focus()
                            End If
                        Case "txtDisabilityTerm"
                            If txtDisabilityTerm.Enabled Then
                                txtDisabilityTerm.Focus()
                            End If
                        Case "txtDisabilityBenefit"
                            If txtDisabilityBenefit.Enabled Then
                                txtDisabilityBenefit.Focus()
                            End If
                        ' With no known rider control active, focus goes to cmbBU if it is
                        ' enabled, or to the life-cover field otherwise.
                        Case Else
                            If cmbBU.Enabled Then
                                cmbBU.Focus()
                            Else
                                txtLifeCoverBenefit.Focus()
                            End If
                    End Select
                End If
            Case Else    'Results
                Application.DoEvents()
                ' The two result frame captions name gross or net growth to match the growth-rate
                ' option. If neither option is checked, they keep their current text.
                If optBrutto.Checked Then
                    _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Brutto)"
                    _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Brutto)"
                ElseIf optNetto.Checked Then
                    _fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung (Netto)"
                    _fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung (Netto)"
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Both combos are enabled first. Items are rebuilt only when an age at commencement is shown.
    ''' </summary>
    Private Sub SetupRetireAge()
        Dim cmbTempCombo As ComboBox

        cmbRetirementAgeOrTerm.Enabled = True
        cmbDurationCode.Enabled = True

        If Not String.IsNullOrEmpty(lblDisplayAgeAtCommencement.Text) Then
            ' For an end-age duration, both dates must parse before the retirement-age list can be
            ' built.
            If cmbDurationCode.SelectedIndex = QuariNia.Constants.Duration_Types.EndAge Then
                If IsDate(dtDateofBirth.Text) And
                    IsDate(dtPolicyStartDate.Text) Then

                    cmbTempCombo = cmbRetirementAgeOrTerm
                    Call SetupRetirementAgeCombo(cmbTempCombo, GNP_Rules.GetProductRules(GetQuoteInput()), CDate(dtDateofBirth.Text), CDate(dtPolicyStartDate.Text))
                    cmbRetirementAgeOrTerm = cmbTempCombo

                    ' If no retirement age fits, the duration type switches to Term.
                    If cmbRetirementAgeOrTerm.Items.Count = 0 Then
                        cmbDurationCode.SelectedIndex = QuariNia.Constants.Duration_Types.Term
                    End If
                End If
            Else
                ' Any other duration type builds a term list from the age at commencement.
                cmbTempCombo = cmbRetirementAgeOrTerm
                Call SetUpTermCombo(cmbTempCombo, GNP_Rules.GetProductRules(GetQuoteInput()), CShort(lblDisplayAgeAtCommencement.Text))
                cmbRetirementAgeOrTerm = cmbTempCombo
            End If
        End If

    End Sub

#End Region

End Class
End Namespace

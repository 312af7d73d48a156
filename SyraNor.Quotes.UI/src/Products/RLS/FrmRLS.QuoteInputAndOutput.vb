' Moves RLS quote data between the form's controls and RLS_Input/RLS_Quote objects and sets up
' broker commission options by product. PopulateForm writes StartInputData into the controls, and
' GetQuoteInput builds a fresh RLS_Input from StartInputData plus the current control values.
' DisplayCalculationOutput writes a calculated quote into the result frames, and
' ClearCalculationOutput hides and empties them. SuppressEvents is shared between these two: while
' a display is in progress it is True, and ClearCalculationOutput then returns at once, so control
' changes made while writing results cannot wipe them. Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods


Namespace Products.RLS
Partial Class FrmRLS
    Inherits BaseClasses.QuoteForm

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class bind to these controls'
    ''' events.
    ''' </summary>
    Private WithEvents lblProductNameRLTab As System.Windows.Forms.Label
    Private WithEvents lblProductNameERTab As System.Windows.Forms.Label
    Private WithEvents lblPerMille As System.Windows.Forms.Label
    Private WithEvents txtPerMilleAddLife1 As System.Windows.Forms.TextBox
    Private WithEvents txtPerMilleAddLife2 As System.Windows.Forms.TextBox
    Private WithEvents lblCobe As System.Windows.Forms.Label

#Region " Properties "


    'RLS
    Public Property StartInputData As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Input
    Public Property LastCalculationInputData As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Input
    ''' <summary>
    ''' ClearCalculationOutput sets both current quotes to Nothing, so code reading them must handle
    ''' Nothing after any clear.
    ''' </summary>
    Public Property CurrentStandardQuote As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Quote
    Public Property CurrentAlternateQuote As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Quote
#End Region

#Region " Public methods "

    'RLS
    Public Function GetQuoteInput() As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Input

        Dim quoteInput As New SyraNor.Quotes.QuariNia.Products.RLS.RLS_Input(ProductId)

        'Copy general information collected in the "StartInputData"
        quoteInput.QuoteRef = StartInputData.QuoteRef
        quoteInput.QuoteName = StartInputData.QuoteName
        quoteInput.QuoteDescription = StartInputData.QuoteDescription

        ' The three persons come from StartInputData first, and only date of birth, smoker and
        ' motorcyclist are overwritten from the form below. Any other person field keeps its start
        ' value.
        StartInputData.PolicyOwner.CopyData(quoteInput.PolicyOwner)
        StartInputData.LifeAssured1.CopyData(quoteInput.LifeAssured1)
        StartInputData.LifeAssured2.CopyData(quoteInput.LifeAssured2)

        quoteInput.BrokerId = MainForm.CurrentBroker.BrokerId

        'Personal information
        quoteInput.IsSecondLife = chkIsSecondLife.Checked

        quoteInput.LifeAssured1.DateOfBirth = dtLife1DateOfBirth.Text.UIStringToNDate
        quoteInput.LifeAssured1.IsNonSmoker = chkLife1IsNonSmoker.Checked
        quoteInput.LifeAssured1.IsMotorcyclist = chkLife1IsMotorcyclist.Checked

        quoteInput.LifeAssured2.DateOfBirth = dtLife2DateOfBirth.Text.UIStringToNDate
        quoteInput.LifeAssured2.IsNonSmoker = chkLife2IsNonSmoker.Checked
        quoteInput.LifeAssured2.IsMotorcyclist = chkLife2IsMotorcyclist.Checked

        quoteInput.ProductId = ProductId

        quoteInput.BrokerCommissionCode = BrokerCommissionCode

        'Policy information
        quoteInput.PolicyStartDate = dtPolicyStartDate.Text.UIStringToNDate

        ' SelectedIndex is cast straight to the enum, so the combo's item order must match the
        ' enum values. PopulateForm does the reverse with CInt. With no selection, the index -1
        ' becomes an enum value of -1.
        quoteInput.CalculationBasis = CType(cmbCalculationBasis.SelectedIndex, RLSCalculationBasis)

        quoteInput.CalculationBasisAmount = txtCalculationBasisAmount.Text.EuroStringToDecimal

        quoteInput.PremiumFrequency = CType(cmbPremiumFrequency.SelectedIndex, RLSPremiumFrequency)

        quoteInput.BenefitBasis = CType(cmbBenefitBasis.SelectedIndex, RLSBenefitBasis)

        ' The term is read from the combo's text, while PopulateForm selects it by looking up the
        ' term's string with GetIndex, so both rely on the item text being the plain number.
        quoteInput.PolicyTerm = cmbPolicyTerm.Text.ToInt32

        ' The indexation rate stays as the combo's text, and PopulateForm finds it again by that
        ' text.
        quoteInput.IndexationRate = cmbIndexationRate.Text

        quoteInput.Life1LifeCoverRatio = txtLife1LifeCoverRatio.Text.ToInt32
        quoteInput.Life2LifeCoverRatio = txtLife2LifeCoverRatio.Text.ToInt32

        quoteInput.Life1LifeCover = txtLife1SumAssuredLifeCover.Text.EuroStringToDecimal
        quoteInput.Life2LifeCover = txtLife2SumAssuredLifeCover.Text.EuroStringToDecimal

        'Additional premium information
        quoteInput.PerMilleAddLife1 = txtPerMilleAddLife1.Text.ToInt32
        quoteInput.PerMilleAddLife2 = txtPerMilleAddLife2.Text.ToInt32
        quoteInput.PercentAddLife1 = txtPercentAddLife1.Text.ToInt32
        quoteInput.PercentAddLife2 = txtPercentAddLife2.Text.ToInt32

        quoteInput.IsRated = Me.IsRated()

        ' All three conditions must hold: AppMode "IRE01" (case-insensitive), a rated quote, and a
        ' visible reduced-sum-assured frame. That frame is shown or hidden only by the Offer3
        ' branch of DisplayCalculationOutput, so the result depends on the last displayed output.
        quoteInput.ShowOffer2 = (AppMode = "IRE01" And quoteInput.IsRated And fmeReducedSumAssured.Visible = True)

        Return quoteInput

    End Function

    'RLS
    Public Sub DisplayCalculationOutput(ByVal quote As SyraNor.Quotes.QuariNia.Products.RLS.RLS_Quote, ByVal isForcedRLO As Boolean, ByVal isForcedRLK As Boolean)

        ' Kept True until the end of the sub so that ClearCalculationOutput ignores change events
        ' raised while result controls are written.
        SuppressEvents = True

        ConfigureResultsControls(quote.Input)

        lblCobe.Text = quote.Output.Cobe

        ' The forced flags win over every other rule, and RLO is tested first: if both flags are
        ' True, only the RLO frame is filled and the help line stays as it was.
        If isForcedRLO Then
            fmeRLOResults.Visible = True
            lblRLORegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
            lblRLOLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
            lblRLOLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
        ElseIf isForcedRLK Then
            fmeRLKResults.Visible = True
            lblRLKRegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
            lblRLKLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
            lblRLKLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
        Else
            ' Only non-rated mode fills the RLK/RLO frames. Any other mode goes straight to the
            ' rated-offer handling below.
            If quote.Input.CalculationMode = RLSCalculationMode.NonRatedMode Then
                Select Case quote.Input.ProductId
                    Case Enums.Calculator_Types.Risk_Life_Solution_Standard
                        fmeRLKResults.Visible = True
                        lblRLKRegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                        lblRLKLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                        lblRLKLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                    Case Enums.Calculator_Types.Risk_Life_Solution_Optional
                        ' When the form was opened for the Optional product, the RLO frame takes
                        ' the RLK frame's place: RLK is hidden, RLO moves to RLK's top and gets
                        ' the generic "Results" title, and its option button and info button are
                        ' hidden. Otherwise RLO is shown next to whatever RLK currently shows.
                        If StartInputData.ProductId = Calculator_Types.Risk_Life_Solution_Optional Then
                            fmeRLKResults.Visible = False
                            fmeRLOResults.Visible = True
                            fmeRLOResults.Top = fmeRLKResults.Top
                            fmeRLOResults.Text = RLS_Resources.RLS_Labels.Results
                            optRLO.Visible = False
                            cmdInfoResults.Visible = False
                            lblRLORegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                            lblRLOLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                            lblRLOLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                        Else
                            'keep current show
                            fmeRLOResults.Visible = True
                            lblRLORegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                            lblRLOLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                            lblRLOLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                        End If
                End Select
            End If

            ' This uses the form's current rating state, not quote.Input.IsRated. Each call fills
            ' only the frame for quote.Input.CalculationOffer, so showing all offers takes one
            ' call per offer.
            If Me.IsRated() Then
                Me.ShowTabPage(2, True)
                tbpRiskLoadingsResults.Show()
                tabRLS.SelectTab(tbpRiskLoadingsResults)


                Select Case quote.Input.CalculationOffer
                    Case OfferOptions.Offer1
                        fmeStandardResults.Visible = True
                        lblSRRegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                        lblSRLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                        lblSRLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                    Case OfferOptions.Offer2
                        fmeIncreasedPremium.Visible = True
                        lblIPRegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                        lblIPLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                        lblIPLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                    Case OfferOptions.Offer3
                        ' Offer3 is compared as formatted text against what Offer2 already put in
                        ' the increased-premium label. For example, if both premiums format to the
                        ' same string, the reduced-sum-assured frame is hidden. This needs Offer2
                        ' displayed before Offer3, and it drives ShowOffer2 and the Offer2 print
                        ' permission.
                        If quote.Output.RegularPremium.ToEuroStringFormat = lblIPRegularPremium.Text Then
                            fmeReducedSumAssured.Visible = False
                        Else
                            fmeReducedSumAssured.Visible = True
                            lblRBRegularPremium.Text = quote.Output.RegularPremium.ToEuroStringFormat
                            lblRBLife1SumAssured.Text = quote.Output.Life1SumAssured.ToEuroStringFormat
                            lblRBLife2SumAssured.Text = quote.Output.Life2SumAssured.ToEuroStringFormat
                        End If
                End Select
            Else
                Me.ShowTabPage(0, True)
                tbpPersonalInformation.Show()
                tabRLS.SelectTab(tbpPersonalInformation)
            End If

            ' The help line is shown only on the non-forced path, and ClearCalculationOutput hides
            ' it again.
            lblUserHelpLineTabPI.Visible = True
        End If

        SuppressEvents = False

    End Sub

    Public Overrides Function GetPrintOfferSettings() As SyraNor.Quotes.UI.Printing.PrintOfferSettings

        Dim printOfferSettings As New SyraNor.Quotes.UI.Printing.PrintOfferSettings

        ' Print permission follows which rated frames are visible. Print offer 1 maps to the
        ' increased-premium (Offer2) frame and print offer 2 to the reduced-sum-assured (Offer3)
        ' frame. Print offer 3 is always refused.
        printOfferSettings.IsPrintingAllowedOffer1 = fmeIncreasedPremium.Visible
        printOfferSettings.IsPrintingAllowedOffer2 = fmeReducedSumAssured.Visible
        printOfferSettings.IsPrintingAllowedOffer3 = False

        Return printOfferSettings

    End Function

    Protected Overrides Sub PopulateForm()

        ' A QuoteRef of 0 is treated as an unsaved quote and gets the caption from tag 6302.
        ' Otherwise the caption is "name - description".
        If StartInputData.QuoteRef = 0 Then
            Me.Text = GetLabelForTag(6302)
        Else
            Me.Text = StartInputData.QuoteName + " - " + StartInputData.QuoteDescription
        End If

        dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString

        'Personal information tab
        dtLife1DateOfBirth.Text = StartInputData.LifeAssured1.DateOfBirth.NDateToUIString
        dtLife2DateOfBirth.Text = StartInputData.LifeAssured2.DateOfBirth.NDateToUIString
        lblLifeAssured1AgeAtCommencement.Text = BlankForZero(StartInputData.AgeAtCommencementLife1)
        lblLifeAssured2AgeAtCommencement.Text = BlankForZero(StartInputData.AgeAtCommencementLife2)
        'RLS
        chkIsSecondLife.Checked = StartInputData.IsSecondLife
        'RLS
        chkLife1IsNonSmoker.Checked = StartInputData.LifeAssured1.IsNonSmoker
        chkLife2IsNonSmoker.Checked = StartInputData.LifeAssured2.IsNonSmoker

        chkLife1IsMotorcyclist.Checked = StartInputData.LifeAssured1.IsMotorcyclist
        chkLife2IsMotorcyclist.Checked = StartInputData.LifeAssured2.IsMotorcyclist

        'Policy information tab
        cmbCalculationBasis.SelectedIndex = CInt(StartInputData.CalculationBasis)

        txtCalculationBasisAmount.Text = BlankForZero(StartInputData.CalculationBasisAmount)
        DisplayMoneyMode(txtCalculationBasisAmount, modEnums.DisplayType.AsDouble, True)

        cmbPremiumFrequency.SelectedIndex = CInt(StartInputData.PremiumFrequency)
        cmbBenefitBasis.SelectedIndex = CInt(StartInputData.BenefitBasis)

        cmbIndexationRate.SelectedIndex = GetIndex(cmbIndexationRate, StartInputData.IndexationRate)

        Me.SetUpPolicyTerm(StartInputData)
        cmbPolicyTerm.SelectedIndex = GetIndex(cmbPolicyTerm, StartInputData.PolicyTerm.ToString)

        ' A stored ratio above 0 is used as is for both lives. Otherwise the defaults apply: Life
        ' Cover basis with a second life gives 50/50, and every other case gives 100/0, with all
        ' cover on life 1. The integers are converted to text implicitly.
        If StartInputData.Life1LifeCoverRatio > 0 Then
            txtLife1LifeCoverRatio.Text = StartInputData.Life1LifeCoverRatio.ToString
            txtLife2LifeCoverRatio.Text = StartInputData.Life2LifeCoverRatio.ToString
        Else
            If StartInputData.CalculationBasis = RLSCalculationBasis.LifeCover Then
                If StartInputData.IsSecondLife = False Then
                    txtLife1LifeCoverRatio.Text = 100
                    txtLife2LifeCoverRatio.Text = 0
                ElseIf StartInputData.IsSecondLife = True Then
                    txtLife1LifeCoverRatio.Text = 50
                    txtLife2LifeCoverRatio.Text = 50
                End If
            Else
                txtLife1LifeCoverRatio.Text = 100
                txtLife2LifeCoverRatio.Text = 0
            End If
        End If


        txtLife1SumAssuredLifeCover.Text = BlankForZero(StartInputData.Life1LifeCover)
        DisplayMoneyMode(txtLife1SumAssuredLifeCover, modEnums.DisplayType.AsDouble, True)

        txtLife2SumAssuredLifeCover.Text = BlankForZero(StartInputData.Life2LifeCover)
        DisplayMoneyMode(txtLife2SumAssuredLifeCover, modEnums.DisplayType.AsDouble, True)

        'Brokers and additional premium information tab
        MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode, Nothing)

        txtPerMilleAddLife1.Text = BlankForZero(StartInputData.PerMilleAddLife1)
        txtPerMilleAddLife2.Text = BlankForZero(StartInputData.PerMilleAddLife2)
        txtPercentAddLife1.Text = BlankForZero(StartInputData.PercentAddLife1)
        txtPercentAddLife2.Text = BlankForZero(StartInputData.PercentAddLife2)

        ' For the Optional product the help label moves up by 100 on every PopulateForm call,
        ' since the offset is applied to its current Top.
        If Me.StartInputData.ProductId = Calculator_Types.Risk_Life_Solution_Optional Then
            Me.lblUserHelpLineTabPI.Top = Me.lblUserHelpLineTabPI.Top - 100
        End If

    End Sub

    Protected Overrides Sub FillCombos()
        ' All four combos are filled from the same RLS combo-box resources. Their item order is
        ' what the SelectedIndex/enum conversions in GetQuoteInput and PopulateForm depend on.
        Dim rm As System.Resources.ResourceManager = RLS_Resources.RLS_ComboBoxes.ResourceManager
        FillComboBox(cmbCalculationBasis, rm)
        FillComboBox(cmbPremiumFrequency, rm)
        FillComboBox(cmbBenefitBasis, rm)
        FillComboBox(cmbIndexationRate, rm)
    End Sub

    Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
        ' Returns without clearing while DisplayCalculationOutput is writing results.
        If SuppressEvents = True Then
            Exit Sub
        End If

        fmeRLKResults.Visible = False
        ' Resets the RLK option as the checked choice along with clearing its frame.
        optRLK.Checked = True
        lblRLKRegularPremium.Text = String.Empty
        lblRLKLife1SumAssured.Text = String.Empty
        lblRLKLife2SumAssured.Text = String.Empty

        fmeRLOResults.Visible = False
        lblRLORegularPremium.Text = String.Empty
        lblRLOLife1SumAssured.Text = String.Empty
        lblRLOLife2SumAssured.Text = String.Empty

        lblUserHelpLineTabPI.Visible = False

        If resetBrokerCommission Then
            ' When asked, the commission falls back to the VP option rather than keeping the
            ' quote's code.
            MainForm.BrokerCommissionSelect(Enums.CommissionOptions.VP, Nothing)
        End If

        ' Rated frames are cleared after the non-rated ones, then both quote references are
        ' dropped, and MainForm is told last, once the form holds no output.
        ClearRatedCalculationOutput()

        CurrentStandardQuote = Nothing
        CurrentAlternateQuote = Nothing

        MainForm.QuoteOutputCleared()
    End Sub

    Protected Overrides Sub ConfigureBrokerCommissionOptions()
        'RLS
        Select Case ProductId
            Case Enums.Calculator_Types.Risk_Life_Solution_Standard
                MainForm.BrokerCommissionConfig(False)
                MainForm.ShowBrokerCommissions(True, False, False, False, False, False, False, False, False, True, False, False)
            Case Enums.Calculator_Types.Risk_Life_Solution_Optional
                MainForm.BrokerCommissionConfig(True)
                MainForm.ShowBrokerCommissions(True, False, False, False, True, False, False, False, False, False, False, False)
        End Select
    End Sub

    Protected Overrides Sub EnableBrokerCommissionOptions()
        'RLS
        Select Case ProductId
            ' Standard enables none of the shown commission options. Optional enables the same
            ' first and fifth options that ConfigureBrokerCommissionOptions shows for it.
            Case Enums.Calculator_Types.Risk_Life_Solution_Standard
                MainForm.BrokerCommissionEnable(False, False, False, False, False, False, False, False, False, False, False, False)
            Case Enums.Calculator_Types.Risk_Life_Solution_Optional
                MainForm.BrokerCommissionEnable(True, False, False, False, True, False, False, False, False, False, False, False)
        End Select
    End Sub

#End Region

End Class
End Namespace

#Region " Imports "

Imports System.Windows.Forms
Imports SyraNor.Quotes.UI.Products
Imports SyraNor.Quotes.QuotesWebUtils.Products
Imports SyraNor.Quotes.QuotesWebUtils.Formatting


Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.Products.SKV
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.CommonTypes.Enums
Imports SyraNor.Quotes.QuariNia.Enums

Imports CommissionOptions = SyraNor.Quotes.QuariNia.Enums.CommissionOptions

#End Region

#Region " Code "

Namespace Products.SKV

    Partial Friend Class FrmSKV
        Inherits QuoteForm


#Region " Populating & Validating User Input "

        Protected Overrides Sub PopulateForm()

            'Set the form caption on the appropriate screen
            'i.e. selected quote, getname screen... etc.
            If (StartInputData.QuoteRef = 0) Then
                Me.Text = GetLabelForTag(6302)
            Else
                Me.Text = String.Concat(StartInputData.QuoteName, " - ", StartInputData.QuoteDescription)
            End If


            'Policy details
            dtPolicyStartDate.Text = StartInputData.PolicyStartDate.NDateToUIString
            dtLifeAssured1DateOfBirth.Text = StartInputData.LifeAssured1.DateOfBirth.NDateToUIString
            'If the DD hasn't been set then we won't want to perform the change
            'correction on it when using a quote retrieved from DB.
            If dtLifeAssured1DateOfBirth.Text.Length > 0 Then
                ' The changed flag is cleared only when a stored date was loaded. With no date, it
                ' keeps its earlier value.
                _hasDOB1Changed = False
            End If
            dtLifeAssured2DateOfBirth.Text = StartInputData.LifeAssured2.DateOfBirth.NDateToUIString
            'If the DD hasn't been set then we won't want to perform the change
            'correction on it when using a quote retrieved from DB.
            If dtLifeAssured2DateOfBirth.Text.Length > 0 Then
                _hasDOB2Changed = False
            End If
            txtLifeAssured1AgeAtCommencement.Text = StartInputData.AgeAtCommencementLife1.BlankForZero
            txtLifeAssured2AgeAtCommencement.Text = StartInputData.AgeAtCommencementLife2.BlankForZero
            ' Dual life can be ticked only once the first life's dates pass validation.
            chkIsDualLife.Enabled = SKV_Rules.IsValid_DatesLife1(StartInputData).IsValid
            chkIsDualLife.Checked = StartInputData.IsDualLife
            chkLifeAssured1IsNonSmoker.Checked = StartInputData.LifeAssured1.IsNonSmoker
            chkLifeAssured2IsNonSmoker.Checked = StartInputData.LifeAssured2.IsNonSmoker
            cmbCalculationBasis.SelectedIndex = StartInputData.CalculationBasis 'must be set before MainForm.BrokerCommissionSelect is called
            cmbPremiumFrequency.SelectedIndex = StartInputData.PremiumFrequency
            chkWholeOfLife.Checked = StartInputData.WholeOfLife
            'If it is a diffrent application for installation of the SKV product
            If AppMode = "SKV_NC" Then 'not rated
                ' SKV_NC mode always selects zero commission, ignoring the stored commission code.
                MainForm.BrokerCommissionSelect(CommissionOptions.SetZero, Nothing)
            Else 'rated
                MainForm.BrokerCommissionSelect(StartInputData.BrokerCommissionCode, Nothing)
            End If

            'we only show the calculation basis amount if it has a value
            If StartInputData.CalculationBasisAmount = 0 Then
                txtCalculationBasisAmount.Text = String.Empty
            Else
                txtCalculationBasisAmount.Text = StartInputData.CalculationBasisAmount.ToEuroStringFormat
            End If

            cmbIndexationRate.SelectedIndex = GetIndex(cmbIndexationRate, StartInputData.IndexationRate)

            'First Life Cover
            cmbLife1CoverOption.SelectedIndex = StartInputData.Life1CoverOption
            txtLife1SumAssuredLifeCover.Text = StartInputData.Life1SumAssuredLifeCover.BlankForZero
            txtLife1SumAssuredSeriousIllness.Text = StartInputData.Life1SumAssuredSeriousIllness.BlankForZero

            txtLife1LifeCoverRatio.Text = StartInputData.Life1LifeCoverRatio.BlankForZero
            txtLife1SeriousIllnessRatio.Text = StartInputData.Life1SeriousIllnessRatio.BlankForZero

            'Second Life Cover
            If StartInputData.IsDualLife Then
                cmbLife2CoverOption.SelectedIndex = StartInputData.Life2CoverOption
                txtLife2SumAssuredLifeCover.Text = StartInputData.Life2SumAssuredLifeCover.BlankForZero
                txtLife2SumAssuredSeriousIllness.Text = StartInputData.Life2SumAssuredSeriousIllness.BlankForZero

                txtLife2LifeCoverRatio.Text = StartInputData.Life2LifeCoverRatio.BlankForZero
                txtLife2SeriousIllnessRatio.Text = StartInputData.Life2SeriousIllnessRatio.BlankForZero
            End If

            Call DisplayMoneyMode(txtLife1SumAssuredLifeCover, DisplayType.AsDouble, True)
            Call DisplayMoneyMode(txtLife1SumAssuredSeriousIllness, DisplayType.AsDouble, True)
            Call DisplayMoneyMode(txtLife2SumAssuredLifeCover, DisplayType.AsDouble, True)
            Call DisplayMoneyMode(txtLife2SumAssuredSeriousIllness, DisplayType.AsDouble, True)

            'First life additional features
            cmbLife1Occupation.SelectedIndex = OccupationList.FindIndex(Function(occ As OccupationSKV) occ.OccupationId = StartInputData.LifeAssured1.OccupationDetails.OccupationId)
            'Use the selected occupation to setup the quoteInput OccCode; else it may be null
            StartInputData.LifeAssured1.OccupationDetails.OccupationClass = GetSelectedOccupation(cmbLife1Occupation).OccupationClass
            cmbLife1LLDB.SelectedIndex = StartInputData.Life1LLDB

            ' With basis index 1, the CDB is chosen by combo for each life. On any other basis, it
            ' is a sum assured shown in money format.
            If cmbCalculationBasis.SelectedIndex = 1 Then '%CPI 100%LTC
                cmbLife1CDB.SelectedIndex = StartInputData.Life1CDB
                cmbLife2CDB.SelectedIndex = StartInputData.Life2CDB
            Else 'Adjust cover 100%LTC
                txtLife1SumAssuredCDB.Text = StartInputData.Life1SumAssuredCDB.BlankForZero
                txtLife2SumAssuredCDB.Text = StartInputData.Life2SumAssuredCDB.BlankForZero
                Call DisplayMoneyMode(txtLife1SumAssuredCDB, DisplayType.AsDouble, True)
                Call DisplayMoneyMode(txtLife2SumAssuredCDB, DisplayType.AsDouble, True)
            End If

            cmbLife1WOP.SelectedIndex = StartInputData.Life1WOP

            'Second life additional features
            cmbLife2Occupation.SelectedIndex = OccupationList.FindIndex(Function(occ As OccupationSKV) occ.OccupationId = StartInputData.LifeAssured2.OccupationDetails.OccupationId)
            'If second life occupation is blank set main menu occCode to nothing
            StartInputData.LifeAssured2.OccupationDetails.OccupationClass = GetSelectedOccupation(cmbLife2Occupation).OccupationClass
            cmbLife2LLDB.SelectedIndex = StartInputData.Life2LLDB


            'Life extras
            cmbLifeAssured1Gender.SelectedIndex = StartInputData.LifeAssured1.Gender.ToInt32
            If StartInputData.LifeAssured2.Gender.ToInt32 = 0 Then
                ' Unlike the first life, the second life's gender index is the inverse of the
                ' stored value: a stored 0 selects index 1, and any other value selects index 0.
                cmbLifeAssured2Gender.SelectedIndex = 1
            Else
                cmbLifeAssured2Gender.SelectedIndex = 0
            End If

            ' Total benefits ratios are loaded for both lives even when single life.
            txtLife1TotalBenefitsRatio.Text = StartInputData.Life1TotalBenefitsRatio.BlankForZero
            txtLife2TotalBenefitsRatio.Text = StartInputData.Life2TotalBenefitsRatio.BlankForZero


            'Show ratings under tab 4 according to which application has been launched
            If AppMode = "IRE01" Then

                'First Life ratings
                txtLife1Percent.Text = StartInputData.Life1Percent.BlankForZero
                txtLife1PerMille.Text = StartInputData.Life1PerMille.BlankForZero
                txtLife1MillYears.Text = StartInputData.Life1MillYears.BlankForZero
                txtLife1SeriousIllnessPercent.Text = StartInputData.Life1SeriousIllnessPercent.BlankForZero

                txtLife2Percent.Text = StartInputData.Life2Percent.BlankForZero
                txtLife2PerMille.Text = StartInputData.Life2PerMille.BlankForZero
                txtLife2MillYears.Text = StartInputData.Life2MillYears.BlankForZero
                txtLife2SeriousIllnessPercent.Text = StartInputData.Life2SeriousIllnessPercent.BlankForZero

                'CDB ratings
                txtLife1CDBPercent.Text = StartInputData.Life1CDBPercent.BlankForZero
                txtLife2CDBPercent.Text = StartInputData.Life2CDBPercent.BlankForZero

                'WOP ratings
                txtLife1WOPPercent.Text = StartInputData.Life1WOPPercent.BlankForZero

                Call ShowCorrectRatings()

            End If


            lblDualNotJointWarning.Text = GetLabelForTag(lblDualNotJointWarning.Tag)
            lblDualNotJointWarning.Visible = chkIsDualLife.Checked

            ' Indexation availability is worked out from the stored ages, not from the age boxes.
            Call AvailabilityOfDynamic(StartInputData)
            CalculationBaseChanged(False)

            txtPolicyTerm.Text = StartInputData.PolicyTerm.BlankForZero()

            ShowCorrectRiderOptions(StartInputData)

            ' Runs again after the calculation basis and rider options are applied, so the rating
            ' boxes follow the state those calls leave.
            If AppMode = "IRE01" Then Call ShowCorrectRatings()


            ' Runs last so the validation reads the fully populated controls.
            Call Me.EnableCalculation()

        End Sub

        Protected Overrides Sub EnableCalculation()

            ' The input is built from the controls as they are now, so every field must already be
            ' filled before this runs.
            Dim mQuoteInput As SKV_Input = GetQuoteInput()

            Dim validation As Validation.ValidationResult = SKV_Rules.IsValidQuoteInput(mQuoteInput)

            MainForm.EnableCalculation(validation.IsValid)

            If validation.IsValid Then
                'We always want to show tab1 if age is < 15
                If mQuoteInput.AgeAtCommencementLife1 < 15 Then
                    Call ShowTabPages(1, True)
                    Call ShowTabPage(3, True)
                Else
                    Call ShowTabPages(3, True)
                End If
            Else
                'reset the tabstrip
                Call CheckTabVisibility()
                ' Transfer to online is blocked whenever the input is invalid.
                MainForm.EnableTransferToOnline(False, True)
            End If

        End Sub

        Protected Overrides Sub ClearCalculationOutput(ByVal resetBrokerCommission As Boolean)
            ' Does nothing when no result is on screen, so it can be called after every edit.
            If Not (IsCalculationOutputDisplayed) Then Exit Sub

            'Clear the numbers
            ctlPremiumPremAdj.Text = String.Empty
            ctlPremiumResults.Text = String.Empty
            CtlNumResults.Text = String.Empty
            ctlNumTCDPremAdj.Text = String.Empty

            ctlFirstDDResults.Text = String.Empty
            ctlFirstLifeResults.Text = String.Empty

            ctlFirstDDPremAdj.Text = String.Empty
            ctlFirstLifePremAdj.Text = String.Empty

            txtFirstGFVPremAdj.Text = String.Empty
            txtFirstGFVResults.Text = String.Empty

            txtFirstLTCPremAdj.Text = String.Empty
            txtFirstLTCResults.Text = String.Empty

            txtWOPPremAdj.Text = String.Empty
            txtWOPResults.Text = String.Empty

            ctlSecondDDResults.Text = String.Empty
            ctlSecondLifeResults.Text = String.Empty

            ctlSecondDDPremAdj.Text = String.Empty
            ctlSecondLifePremAdj.Text = String.Empty

            txtSecondGFVPremAdj.Text = String.Empty
            txtSecondGFVResults.Text = String.Empty

            txtSecondLTCPremAdj.Text = String.Empty
            txtSecondLTCResults.Text = String.Empty

            lblRedSumAssPrem.Text = String.Empty
            lblRedSumAssCover.Text = String.Empty

            'Hide the output
            Call ShowTabPages(4, False)

            CurrentStandardQuote = Nothing
            MainForm.QuoteOutputCleared()
            ' Cleared only after the fields, the stored quote and the main form have been reset.
            IsCalculationOutputDisplayed = False
        End Sub

        Protected Overrides Sub ConfigureControls()

            'Configure form elements before first quote is read in - based on CalculationBasis
            Dim calculatingOnAdjustCover As Boolean = cmbCalculationBasis.SelectedIndex = 1
            Dim calculatingOnMoney As Boolean = Not calculatingOnAdjustCover

            lblSumAssuredLifeCover.Visible = calculatingOnMoney
            lblSumAssuredSeriousIllness.Visible = calculatingOnMoney

            txtLife1SumAssuredLifeCover.Visible = calculatingOnMoney
            txtLife1SumAssuredSeriousIllness.Visible = calculatingOnMoney
            txtLife2SumAssuredLifeCover.Visible = calculatingOnMoney
            txtLife2SumAssuredSeriousIllness.Visible = calculatingOnMoney

            lblLifeCoverRatio.Visible = calculatingOnAdjustCover
            lblSeriousIllnessRatio.Visible = calculatingOnAdjustCover
            lblTotalBenefitsRatio.Visible = calculatingOnAdjustCover

            txtLife1TotalBenefitsRatio.Visible = calculatingOnAdjustCover
            txtLife1LifeCoverRatio.Visible = calculatingOnAdjustCover
            txtLife1SeriousIllnessRatio.Visible = calculatingOnAdjustCover

            txtLife2TotalBenefitsRatio.Visible = calculatingOnAdjustCover
            txtLife2LifeCoverRatio.Visible = calculatingOnAdjustCover
            txtLife2SeriousIllnessRatio.Visible = calculatingOnAdjustCover

            Call MainForm.EnableTransferToOnline(False, True)

        End Sub

        Protected Overrides Function IsRated() As Boolean

            ' Or evaluates every box, with no short-circuit. Any single positive rating makes the
            ' quote rated.
            If txtLife1Percent.Text.ToInt16 > 0 Or txtLife1PerMille.Text.ToInt16 > 0 Or txtLife1MillYears.Text.ToInt16 > 0 Or txtLife1SeriousIllnessPercent.Text.ToInt16 > 0 Or txtLife1CDBPercent.Text.ToInt16 > 0 Or txtLife1WOPPercent.Text.ToInt16 > 0 Then
                'Merely one rating should be entered in First Life Cover group and based upon that calculation should be displayed.
                Return True
            ElseIf txtLife2Percent.Text.ToInt16 > 0 Or txtLife2PerMille.Text.ToInt16 > 0 Or txtLife2MillYears.Text.ToInt16 > 0 Or txtLife2SeriousIllnessPercent.Text.ToInt16 > 0 Or txtLife2CDBPercent.Text.ToInt16 > 0 Then
                'Merely one rating should be entered in Second Life Cover group and based upon that calculation should be displayed.
                Return True
            Else
                Return False

            End If
        End Function

#End Region

#Region " SKV: Specific Code "

        'Hide covers under cdb options that are currently not satisfying the condition
        Private Sub ShowCobes()

            ' The group is always hidden, whatever the current options.
            GrpCobe.Visible = False


        End Sub

        'enable ColumnRating (Life Assured 2) according to IsDualLife
        Private Sub ShowCorrectRatings()

            ' When single life, the second-life GFV caption is disabled here, but the block below
            ' can still make it visible.
            If chkIsDualLife.Checked = True Then
                lblLifeAssured2Ratings.Enabled = True
            Else
                lblLifeAssured2Ratings.Enabled = False
                ctlLblSeriousIllnessRatingGFV2nd.Enabled = False
            End If

            Select Case cmbLife1CoverOption.SelectedIndex

                ' Index 0 changes nothing, so the boxes keep their previous state.
                Case 0 'NONE
                Case 1 'Life Cover
                    txtLife1Percent.Enabled = True
                    txtLife1PerMille.Enabled = True
                    txtLife1SeriousIllnessPercent.Text = String.Empty
                    ' Mill years is only ever disabled here, and only when empty. A box holding a
                    ' value keeps whatever enabled state it had.
                    If txtLife1MillYears.Text = String.Empty Then txtLife1MillYears.Enabled = False
                    txtLife1SeriousIllnessPercent.Enabled = False
                    ' WOP rating is disabled for every cover option and re-enabled further down
                    ' only when WOP index 1 is chosen. That later step must stay after this one.
                    txtLife1WOPPercent.Enabled = False

                ' Choosing serious illness only clears all life-cover ratings first. The empty
                ' mill-years box is then always disabled.
                Case 2 'Ser III

                    txtLife1SeriousIllnessPercent.Enabled = True
                    txtLife1Percent.Text = String.Empty
                    txtLife1PerMille.Text = String.Empty
                    txtLife1MillYears.Text = String.Empty
                    txtLife1Percent.Enabled = False
                    txtLife1PerMille.Enabled = False
                    If txtLife1MillYears.Text = String.Empty Then txtLife1MillYears.Enabled = False
                    txtLife1WOPPercent.Enabled = False

                Case 3 'Ser III & Life Cover

                    txtLife1Percent.Enabled = True
                    txtLife1PerMille.Enabled = True
                    txtLife1SeriousIllnessPercent.Enabled = True
                    If txtLife1MillYears.Text = String.Empty Then txtLife1MillYears.Enabled = False
                    txtLife1WOPPercent.Enabled = False

                Case 4

                    txtLife1Percent.Enabled = True
                    txtLife1PerMille.Enabled = True
                    txtLife1SeriousIllnessPercent.Enabled = True
                    If txtLife1MillYears.Text = String.Empty Then txtLife1MillYears.Enabled = False
                    txtLife1WOPPercent.Enabled = False

            End Select

            'Critical Illness Benefit First Life
            If cmbLife1CDB.SelectedIndex = 0 And EuroStringToDouble(txtLife1SumAssuredCDB.Text) = 0 Then
                txtLife1CDBPercent.Text = String.Empty
                txtLife1CDBPercent.Enabled = False
            Else
                txtLife1CDBPercent.Enabled = True
            End If

            'SECOND LIFE .....................................................
            If chkIsDualLife.CheckState = CheckState.Checked Then
                'SECOND LIFE
                Select Case cmbLife2CoverOption.SelectedIndex

                    Case 0 'NONE
                    Case 1 'Life Cover
                        txtLife2Percent.Enabled = True
                        txtLife2PerMille.Enabled = True
                        txtLife2SeriousIllnessPercent.Text = String.Empty
                        If txtLife2MillYears.Text = String.Empty Then txtLife2MillYears.Enabled = False
                        txtLife2SeriousIllnessPercent.Enabled = False

                    Case 2 'Ser III

                        txtLife2SeriousIllnessPercent.Enabled = True
                        txtLife2Percent.Text = String.Empty
                        txtLife2PerMille.Text = String.Empty
                        txtLife2MillYears.Text = String.Empty
                        txtLife2Percent.Enabled = False
                        txtLife2PerMille.Enabled = False
                        If txtLife2MillYears.Text = String.Empty Then txtLife2MillYears.Enabled = False

                    Case 3 'Ser III & Life Cover
                        txtLife2Percent.Enabled = True
                        txtLife2PerMille.Enabled = True
                        txtLife2SeriousIllnessPercent.Enabled = True
                        If txtLife2MillYears.Text = String.Empty Then txtLife2MillYears.Enabled = False

                    Case 4
                        txtLife2Percent.Enabled = True
                        txtLife2PerMille.Enabled = True
                        txtLife2SeriousIllnessPercent.Enabled = True
                        If txtLife2MillYears.Text = String.Empty Then txtLife2MillYears.Enabled = False

                End Select 'SECOND LIFE

                'Critical Illness Benefit Second Life .................

                If cmbLife2CDB.SelectedIndex = 0 And EuroStringToDouble(txtLife2SumAssuredCDB.Text) = 0 Then
                    txtLife2CDBPercent.Text = String.Empty
                    txtLife2CDBPercent.Enabled = False
                Else
                    txtLife2CDBPercent.Enabled = True
                End If
            Else 'Second life not displayed according to conditions
                'SECOND LIFE Cover Options ..................

                txtLife2Percent.Enabled = False
                txtLife2PerMille.Enabled = False
                If txtLife2MillYears.Text = String.Empty Then txtLife2MillYears.Enabled = False
                txtLife2SeriousIllnessPercent.Enabled = False

                txtLife2CDBPercent.Text = String.Empty
                txtLife2CDBPercent.Enabled = False

            End If 'SECOND LIFE

            If cmbLife1WOP.SelectedIndex = 1 Then
                txtLife1WOPPercent.Enabled = True
            End If

            ' All rating captions are hidden first. Then exactly one per life is shown for each
            ' combination of LLDB and CDB index 0 or 1. With any other index, such as -1 for no
            ' selection, none is shown.
            ctlLblSeriousIllnessRating.Visible = False
            ctlLblSeriousIllnessRatingLTCGFV.Visible = False
            ctlLblSeriousIllnessRatingLTC.Visible = False
            lblLife1SeriousIllnessPercent.Visible = False
            lblLife2SeriousIllnessPercent.Visible = False
            ctlLblSeriousIllnessRatingLTCGFV2nd.Visible = False
            ctlLblSeriousIllnessRatingLTC2nd.Visible = False
            ctlLblSeriousIllnessRatingGFV2nd.Visible = False

            If cmbLife1LLDB.SelectedIndex = 0 And cmbLife1CDB.SelectedIndex = 0 Then
                ctlLblSeriousIllnessRating.Visible = True

            ElseIf cmbLife1LLDB.SelectedIndex = 0 And cmbLife1CDB.SelectedIndex = 1 Then
                lblLife1SeriousIllnessPercent.Visible = True
            ElseIf cmbLife1LLDB.SelectedIndex = 1 And cmbLife1CDB.SelectedIndex = 0 Then
                ctlLblSeriousIllnessRatingLTC.Visible = True
            ElseIf cmbLife1LLDB.SelectedIndex = 1 And cmbLife1CDB.SelectedIndex = 1 Then
                ctlLblSeriousIllnessRatingLTCGFV.Visible = True
            End If

            ' For the second life, the caption picked for each index pair differs from the first
            ' life's choice.
            If cmbLife2LLDB.SelectedIndex = 0 And cmbLife2CDB.SelectedIndex = 0 Then
                lblLife2SeriousIllnessPercent.Visible = True
            ElseIf cmbLife2LLDB.SelectedIndex = 0 And cmbLife2CDB.SelectedIndex = 1 Then
                ctlLblSeriousIllnessRatingGFV2nd.Visible = True
            ElseIf cmbLife2LLDB.SelectedIndex = 1 And cmbLife2CDB.SelectedIndex = 0 Then
                ctlLblSeriousIllnessRatingLTC2nd.Visible = True
            ElseIf cmbLife2LLDB.SelectedIndex = 1 And cmbLife2CDB.SelectedIndex = 1 Then
                ctlLblSeriousIllnessRatingLTCGFV2nd.Visible = True
            End If
        End Sub


        ''' <summary>
        ''' Indexation is offered only while every insured life is under 65. The dual-life test
        ''' reads the checkbox rather than quoteInput.IsDualLife, while the ages come from
        ''' quoteInput.
        ''' </summary>
        Private Sub AvailabilityOfDynamic(ByVal quoteInput As SKV_Input) 'disable IndexationRate
            'IndexationRate disabled
            If chkIsDualLife.Checked = True Then
                ' A second-life age of 0 means no age is known yet, so indexation stays off until
                ' one is entered.
                If quoteInput.AgeAtCommencementLife2 <> 0 Then
                    ' In a single-line If, both colon-joined statements after Else belong to the
                    ' Else branch. The combo is reset to index 0 and disabled together. Example:
                    ' ages 64 and 65 reset and disable indexation; ages 64 and 64 enable it.
                    If quoteInput.AgeAtCommencementLife1 < 65 And quoteInput.AgeAtCommencementLife2 < 65 Then cmbIndexationRate.Enabled = True Else cmbIndexationRate.SelectedIndex = 0 : cmbIndexationRate.Enabled = False
                Else
                    cmbIndexationRate.SelectedIndex = 0 : cmbIndexationRate.Enabled = False
                End If
            Else
                If quoteInput.AgeAtCommencementLife1 < 65 Then cmbIndexationRate.Enabled = True Else cmbIndexationRate.SelectedIndex = 0 : cmbIndexationRate.Enabled = False
            End If
        End Sub

        Private Sub CheckTabVisibility()

            ' An upper bound of 5 gives six flags, indexes 0 to 5. Flags 4 and 5 are never set
            ' here, so any visible output page gets hidden.
            Dim showFlags(5) As Boolean '6 tabs
            Dim input As SKV_Input
            Dim validation As Validation.ValidationResult

            'Always want to show the 1st tab
            showFlags(0) = True

            'check 2nd tab
            input = GetQuoteInput()
            validation = New Validation.ValidationResult
            validation.IsValid = False

            validation = SKV_Rules.IsValid_DatesLife1(input)
            validation.Merge(SKV_Rules.IsValid_OccupationLife1(input.LifeAssured1.OccupationDetails.OccupationClass))

            'checking of the first life detail and dual life status are ok. Then check life 2
            If validation.IsValid And input.IsDualLife Then
                validation = SKV_Rules.IsValid_DatesLife2(input)
                ' Unlike life 1, the second-life occupation class is converted to Short before
                ' validation.
                validation.Merge(SKV_Rules.IsValid_OccupationLife2(CShort(input.LifeAssured2.OccupationDetails.OccupationClass)))
            End If

            showFlags(1) = validation.IsValid

            'show the reminder only when the firstlife details pass the validation
            lblClickOnSKVforBenefits.Visible = validation.IsValid

            'check 3rd tab
            If validation.IsValid Then
                'check the enble calculation button status
                validation = SKV_Rules.IsValidQuoteInput(input)

                'Is calculation enabled
                showFlags(2) = validation.IsValid

                'Calculation is enabled and User is in IRE01 mode
                showFlags(3) = validation.IsValid And AppMode = "IRE01"
            End If

            'now we just have to adjust the visibility
            Call ShowTabPages(showFlags)

        End Sub

        Private Sub ShowTabPages(ByVal showFlags() As Boolean)

            Dim intTabIndex As Integer = 0
            Dim intRefIndex As Integer = 0
            Dim intCtr As Integer = 0

            ' The scan stops at the first False, so a gap hides everything after it. Example:
            ' flags True, True, False, True give a reference index of 1. Because flags(0) is
            ' always set True, the reference is at least 0.
            Dim intLastIndex As Integer = showFlags.Length - 1

            'scan showFlag array to work out the last visible index (where the showflag is false, return its index)
            For intCtr = 0 To intLastIndex
                If showFlags(intCtr) = True Then
                    intRefIndex = intCtr
                Else
                    Exit For
                End If
            Next intCtr

            'Now scan the TabStrip to get the last visible index
            intTabIndex = SSTab1.TabCount - 1

            'dont show the 4th tab for non IRE apps
            If AppMode <> "IRE01" Then
                If intTabIndex = 3 Then intTabIndex = intTabIndex + 1
            End If

            If intTabIndex > intRefIndex Then 'then we need to hide the visible pages with a higher index
                ' Pages are hidden from the highest down, so removal never shifts a lower page
                ' that is still needed.
                For intCtr = intTabIndex To intRefIndex + 1 Step -1
                    Call ShowTabPage(intCtr, False)
                Next intCtr

            ElseIf intTabIndex < intRefIndex Then 'then we need to show visible pages with an index less than or equal to intRefIndex

                ' Pages are shown from the lowest up, which keeps the tabs in page order.
                For intCtr = intTabIndex + 1 To intRefIndex
                    Call ShowTabPage(intCtr, True)
                Next intCtr

            End If

        End Sub
        Private Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)

            Dim intCtr As Integer = 0

            If show = True Then

                ' Showing runs from page 0 up to refIndex inclusive.
                For intCtr = 0 To refIndex
                    Call ShowTabPage(intCtr, True)
                Next intCtr

            Else 'we need to hide pages from the last page to the refIndex inclusive

                ' Hiding runs from page 5 down to refIndex inclusive. Example: refIndex 4 hides
                ' pages 5 and 4.
                For intCtr = 5 To refIndex Step -1
                    Call ShowTabPage(intCtr, False)
                Next intCtr

            End If

        End Sub

        Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)

            Select Case pageIndex

                Case 0
                    TabPageShowHide(SSTab1, _SSTab1_TabPage0, showPage)
                Case 1
                    TabPageShowHide(SSTab1, _SSTab1_TabPage1, showPage)
                Case 2
                    TabPageShowHide(SSTab1, _SSTab1_TabPage2, showPage)
                Case 3
                    ' Pages 3 and 5 can always be hidden but can only be shown in IRE01 mode.
                    If showPage = False OrElse AppMode = "IRE01" Then
                        TabPageShowHide(SSTab1, _SSTab1_TabPage3, showPage)
                    End If

                Case 4
                    TabPageShowHide(SSTab1, _SSTab1_TabPage4, showPage)
                Case 5
                    If showPage = False OrElse AppMode = "IRE01" Then
                        TabPageShowHide(SSTab1, _SSTab1_TabPage5, showPage)
                    End If

            End Select

        End Sub

        ''' <summary>
        ''' Setup the First Life Cover controls based on the different variables.
        ''' </summary>
        ''' <param name="resetValues"></param>
        ''' <remarks></remarks>
        Private Sub ResetFirstLifeCoverControls(ByVal resetValues As Boolean)
            Dim calculatingOnAdjustCover As Boolean = cmbCalculationBasis.SelectedIndex = 1
            Dim isDualLife As Boolean = chkIsDualLife.Checked
            Dim life1CoverOptionIndex As Integer = cmbLife1CoverOption.SelectedIndex
            Dim life2CoverOptionIndex As Integer = cmbLife2CoverOption.SelectedIndex


            'Sums assured
            txtLife1SumAssuredLifeCover.Enabled = life1CoverOptionIndex = 1 OrElse _
                                                    life1CoverOptionIndex > 2
            txtLife1SumAssuredSeriousIllness.Enabled = life1CoverOptionIndex > 1
            If resetValues Then
                txtLife1SumAssuredLifeCover.Text = String.Empty
                txtLife1SumAssuredSeriousIllness.Text = String.Empty
            End If

            'Ratios
            'No “Ratio” boxes are available for Quotes that are amount based (ie Sums Assured are entered);
            'they are only available when the user chooses to “Adjust Cover to appropriate Percentage of CPI/Transfer Value”
            'Single Founder only: the “Total Benefits Option” is only valid is both Lives have chosen one of the 4 cover options
            '(ie any Part of their benefit entitlement)
            'In addition, both lives will share the same Total Benefits Ratio 
            txtLife1TotalBenefitsRatio.Enabled = (isDualLife AndAlso life1CoverOptionIndex > 0 AndAlso life2CoverOptionIndex > 0)
            txtLife2TotalBenefitsRatio.Enabled = txtLife1TotalBenefitsRatio.Enabled

            ' The life-cover ratio is editable only for the combined options 3 and 4. The
            ' serious-illness ratio is never user-editable here and is set only by the defaults
            ' below.
            txtLife1LifeCoverRatio.Enabled = life1CoverOptionIndex > 2
            txtLife1SeriousIllnessRatio.Enabled = False
            If resetValues Then
                'the values
                If txtLife1TotalBenefitsRatio.Enabled Then
                    ' When a total benefits ratio applies, it defaults to 1.
                    txtLife1TotalBenefitsRatio.Text = "1"
                    txtLife2TotalBenefitsRatio.Text = "1"
                Else
                    txtLife1TotalBenefitsRatio.Text = String.Empty
                    txtLife2TotalBenefitsRatio.Text = String.Empty
                End If

                If calculatingOnAdjustCover Then
                    Select Case life1CoverOptionIndex
                        Case 1
                            txtLife1LifeCoverRatio.Text = "100"
                            txtLife1SeriousIllnessRatio.Text = String.Empty
                        Case 2
                            txtLife1LifeCoverRatio.Text = String.Empty
                            txtLife1SeriousIllnessRatio.Text = "100"
                        ' A combined cover splits 50 and 50, so the two ratios add up to 100 as in
                        ' the single-cover cases.
                        Case 3, 4
                            txtLife1LifeCoverRatio.Text = "50" 'defaults to 50% to each cover
                            txtLife1SeriousIllnessRatio.Text = "50" 'defaults to 50% to each cover
                        Case Else
                            txtLife1LifeCoverRatio.Text = String.Empty
                            txtLife1SeriousIllnessRatio.Text = String.Empty
                    End Select
                Else
                    txtLife1LifeCoverRatio.Text = String.Empty
                    txtLife1SeriousIllnessRatio.Text = String.Empty
                End If 'calculatingOnAdjustCover = True
            End If 'resetValues 

        End Sub

        ''' <summary>
        ''' Setup the Second Life Cover controls based on the different variables.
        ''' </summary>
        ''' <param name="resetValues"></param>
        ''' <remarks></remarks>
        Private Sub ResetSecondLifeCoverControls(ByVal resetValues As Boolean)
            Dim calculatingOnAdjustCover As Boolean = cmbCalculationBasis.SelectedIndex = 1
            Dim isDualLife As Boolean = chkIsDualLife.Checked
            Dim life1CoverOptionIndex As Integer = cmbLife1CoverOption.SelectedIndex
            Dim life2CoverOptionIndex As Integer = cmbLife2CoverOption.SelectedIndex


            'Sums assured
            txtLife2SumAssuredLifeCover.Enabled = isDualLife AndAlso (life2CoverOptionIndex = 1 OrElse _
                                                    life2CoverOptionIndex > 2)
            txtLife2SumAssuredSeriousIllness.Enabled = isDualLife AndAlso life2CoverOptionIndex > 1
            If resetValues Then
                txtLife2SumAssuredLifeCover.Text = String.Empty
                txtLife2SumAssuredSeriousIllness.Text = String.Empty
            End If

            'Ratios
            'No “Ratio” boxes are available for Quotes that are amount based (ie Sums Assured are entered);
            'they are only available when the user chooses to “Adjust Cover to appropriate Percentage of CPI/Transfer Value”
            'Single Founder only: the “Total Benefits Option” is only valid is both Lives have chosen one of the 4 cover options
            '(ie any Part of their benefit entitlement)
            'In addition, both lives will share the same Total Benefits Ratio 
            txtLife1TotalBenefitsRatio.Enabled = (isDualLife AndAlso life1CoverOptionIndex > 0 AndAlso life2CoverOptionIndex > 0)
            txtLife2TotalBenefitsRatio.Enabled = txtLife1TotalBenefitsRatio.Enabled

            txtLife2LifeCoverRatio.Enabled = isDualLife AndAlso life2CoverOptionIndex > 2
            txtLife2SeriousIllnessRatio.Enabled = False
            If resetValues Then
                'the values
                If txtLife1TotalBenefitsRatio.Enabled Then
                    txtLife1TotalBenefitsRatio.Text = "1"
                    txtLife2TotalBenefitsRatio.Text = "1"
                Else
                    txtLife1TotalBenefitsRatio.Text = String.Empty
                    txtLife2TotalBenefitsRatio.Text = String.Empty
                End If

                If calculatingOnAdjustCover Then
                    Select Case life2CoverOptionIndex
                        Case 1
                            txtLife2LifeCoverRatio.Text = "100"
                            txtLife2SeriousIllnessRatio.Text = String.Empty
                        Case 2
                            txtLife2LifeCoverRatio.Text = String.Empty
                            txtLife2SeriousIllnessRatio.Text = "100"
                        Case 3, 4
                            txtLife2LifeCoverRatio.Text = "50"  'defaults to 50% to each cover
                            txtLife2SeriousIllnessRatio.Text = "50"  'defaults to 50% to each cover
                        Case Else
                            txtLife2LifeCoverRatio.Text = String.Empty
                            txtLife2SeriousIllnessRatio.Text = String.Empty
                    End Select
                Else
                    txtLife2LifeCoverRatio.Text = String.Empty
                    txtLife2SeriousIllnessRatio.Text = String.Empty
                End If 'calculatingOnAdjustCover = True
            End If 'resetValues 

        End Sub


        ''' <summary>
        ''' Items are added in OccupationList order, so a combo index equals a list index.
        ''' PopulateForm relies on this when it selects with OccupationList.FindIndex. The combo
        ''' must be empty beforehand, or every index would be offset.
        ''' </summary>
        Private Sub LoadOccupations(ByVal cmbOccupation As ComboBox)
            cmbOccupation.Items.AddRange(OccupationList.ToArray())
            ' Names the property of each occupation item to display; the items themselves stay
            ' whole objects.
            cmbOccupation.DisplayMember = "Occupation"
        End Sub

#End Region

    End Class

End Namespace

#End Region

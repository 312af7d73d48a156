' Manages the cover-options part of the GNP quote form. Most methods read the current input
' through GetQuoteInput, ask GNP_Rules which premium types, benefits and limits apply, and then
' enable, clear, relabel or switch tabs on the matching controls. Most event handlers run
' RefreshForm first and then adjust the controls that depend on the change, so nearly every edit
' goes through the same refresh path. SuppressEvents is shared form state: handlers check it to
' skip refreshes, messages and clearing while controls are being set in code, and
' txtMonatsrente_Enter sets it around its own formatting. Option Compare Text makes string
' comparisons in this file, such as AppMode = "IRE01" or Text = "", ignore case.
Option Compare Text

Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.TalriLia.Products.GNP

Namespace Products.GNP

    Partial Class FrmGNP
        Inherits BaseClasses.QuoteForm

#Region " Cover Options Checks/Display "

        ''' <summary>
        ''' Shows the minimum and maximum life cover sum assured for the current input. For the
        ''' premium-led basis, a minimum above 5,000,000 blocks the normal display. Example: with a
        ''' lower limit of 6,000,000 the labels are never written. With a lower limit of 4,000,000
        ''' and an upper limit of 8,000,000, both labels show the euro-formatted limits.
        ''' </summary>
        Private Sub SetLifeCoverLimits()

            Dim strHiValue As String = String.Empty

            Dim quoteinput As GNP_Input = GetQuoteInput()

            ' Only the Single premium type takes the SP label. Regular and Both share the RP
            ' label.
            If quoteinput.PremiumType = Quotes.QuariNia.Products.GNP.PremiumType.Single Then
                lblMin101Amount.Text = GNP_Resources.GNP_Labels.LifeCover_SP_101
            Else
                lblMin101Amount.Text = GNP_Resources.GNP_Labels.LifeCover_RP_60
            End If

            Dim lowerLimit As Integer = GNP_Rules.GetMinimumLC_SumAssured(quoteinput)
            Dim upperLimit As Integer = GNP_Rules.GetMaximumLC_SumAssured(quoteinput)

            ' The 5,000,000 ceiling is checked only for the premium-led calculation basis.
            ' Every other basis falls through to the min/max labels below.
            Select Case quoteinput.CalculationBasis
                Case Is <> CalculationBasis.Premium_Led_B
                Case Else
                    strHiValue = Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(5000000)
                    ' Uses the limit returned by GNP_Rules. A lower limit of exactly 5,000,000
                    ' does not trigger this block.
                    If lowerLimit > 5000000 Then
                        ' Moves to the first tab page only when the single-premium option is
                        ' checked. The refresh below runs whatever the premium type.
                        If optSinglePremium.Checked Then
                            SSTab1.SelectedTab = _SSTab1_TabPage0
                        End If

                        RefreshForm(True, True, False)
                        ' Single-premium quotes, suppressed events and ages under 10 get only the
                        ' tab switch and refresh. In those cases the min/max labels keep their old
                        ' text, because Exit Sub below skips them.
                        If quoteinput.PremiumType <> Quotes.QuariNia.Products.GNP.PremiumType.Single And Not SuppressEvents Then
                            If quoteinput.AgeAtCommencement >= 10 Then
                                If Not SuppressEvents Then
                                    Me.txtLifeCoverBenefit.Enabled = False
                                    ' Light grey, the same value written as 14737632 elsewhere in
                                    ' this file, marks the life cover box as disabled.
                                    Me.txtLifeCoverBenefit.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
                                    Me.lblDisplayMinAmount.Text = String.Empty
                                    Me.lblDisplayMaxAmount.Text = String.Empty
                                    ' Message tag 553 receives the formatted 5,000,000 ceiling as
                                    ' its argument.
                                    modSharedFunctionality.ShowInfo(modSharedFunctionality.GetLabelForTag(553, Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(5000000)))
                                End If
                            End If
                        End If
                        ' Leaves before the min/max labels are set, so a blocked premium-led quote
                        ' never shows the raw limits.
                        Exit Sub
                    End If
            End Select

            lblDisplayMinAmount.Text = Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(lowerLimit)
            lblDisplayMaxAmount.Text = Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(upperLimit)

        End Sub

        ''' <summary>
        ''' Sets which benefits can be chosen and which tab pages are visible. Tab page 1 stays
        ''' hidden unless the policy start date is present, no more than three months back, and the
        ''' personal details pass validation. Inside that gate, each benefit's rule decides whether
        ''' its controls are enabled or cleared. Tab page 2 is always set at the end from the
        ''' brutto/netto options and the benefit selections, whichever gate path was taken.
        ''' </summary>
        Private Sub BenefitOptionsRefreshControls()
            Dim strHiValue As String = String.Empty

            Dim quoteInput As GNP_Input = GetQuoteInput()

            Dim saveSSTab1TabKeyO As Boolean

            If quoteInput.PolicyStartDate Is Nothing Then
                ShowTabPages(1, False)
            Else
                ' Compares with today minus three months. A start date four months back hides tab
                ' page 1 and leaves every benefit control untouched.
                If quoteInput.PolicyStartDate < DateAndTime.Today.AddMonths(-3) Then
                    ShowTabPages(1, False)
                Else
                    If GNP_Rules.IsValid_Personal_Details(quoteInput).IsValid() Then
                        Dim bAllowsBU As Boolean
                        Dim bSelectable_WOP As Boolean
                        Dim bAllowsWOP As Boolean
                        Dim bAllowsDB As Boolean
                        Dim bAllowsLC As Boolean
                        Dim bAllowsCI As Boolean

                        bAllowsBU = GNP_Rules.IsAllowed_BU(quoteInput)

                        ' Waiver of premium has two flags. Selectable drives the combo's Enabled
                        ' state and the commission tab. Allowed drives clearing of the loadings
                        ' and the forced selection below.
                        bSelectable_WOP = GNP_Rules.IsSelectable_WaiverOfPremium(quoteInput)


                        bAllowsWOP = GNP_Rules.IsAllowed_WaiverOfPremium(quoteInput)
                        bAllowsDB = GNP_Rules.IsAllowed_DisabilityBenefit(quoteInput)
                        bAllowsLC = GNP_Rules.IsAllowed_LifeCoverBenefit(quoteInput)
                        bAllowsCI = GNP_Rules.IsAllowed_CriticalIllness(quoteInput)

                        cmbWaiverOfPremium.Enabled = bSelectable_WOP
                        cmbBU.Enabled = bAllowsBU

                        ' Only the loading text is cleared here. CheckLoadings decides whether
                        ' these boxes are enabled.
                        If bAllowsBU = False Then
                            txtBU_PerMilleAddition.Text = String.Empty
                            txtBU_PerMilleDuration.Text = String.Empty
                            txtBU_PercentAdd.Text = String.Empty
                        End If

                        If bAllowsLC = False Then
                            txtLC_PerMilleAdd.Text = String.Empty
                            txtLC_PerMilleDur.Text = String.Empty
                            txtLC_PercentAdd.Text = String.Empty
                        End If

                        If bAllowsDB = False Then
                            txtDB_PerMilleAdd.Text = String.Empty
                            txtDB_PerMilleDur.Text = String.Empty
                            txtDB_PercentAdd.Text = String.Empty
                        End If

                        If bAllowsWOP = False Then
                            txtWOP_PerMilleAddition.Text = String.Empty
                            txtWOP_PerMilleDuration.Text = String.Empty
                            txtWOP_PercentAdd.Text = String.Empty
                        End If

                        If bAllowsCI = False Then
                            txtCI_PerMilleAddition.Text = String.Empty
                            txtCI_PerMilleDuration.Text = String.Empty
                            txtCI_PercentAdd.Text = String.Empty
                        End If

                        ' When BU is not allowed, BU is reset to index 0, and WOP is reset too if
                        ' it is not allowed either. When BU is allowed and chosen, WOP is forced
                        ' to index 1 if allowed, or 0 otherwise. When BU is allowed but not
                        ' chosen, the WOP selection is left as it is.
                        If Not bAllowsBU Then
                            cmbBU.SelectedIndex = 0
                            If Not bAllowsWOP Then
                                cmbWaiverOfPremium.SelectedIndex = 0
                            End If
                        Else
                            'If the extra death benefit is selected anyway, we automatically need "WOP-Naked".
                            If quoteInput.BUBenefit.HasBenefit Then
                                If bAllowsWOP Then
                                    cmbWaiverOfPremium.SelectedIndex = 1 'WOP-Naked
                                Else
                                    cmbWaiverOfPremium.SelectedIndex = 0 'No Selection
                                End If
                            End If
                        End If

                        cmbCI.Enabled = bAllowsCI
                        If Not bAllowsCI Then
                            cmbCI.SelectedIndex = 0
                            txtOverwriteCI.Text = String.Empty
                            txtOverwriteCI.Enabled = False
                            chkOverwriteCI.Enabled = False
                            chkOverwriteCI.Checked = False
                        Else
                            ' Both branches read quoteInput from the top of the method, so they
                            ' see the CI selection as it was before cmbCI was reset above.
                            If quoteInput.CriticalIllnessBenefit.HasBenefit = True Then
                                ' The critical illness overwrite checkbox is enabled only for the
                                ' premium-led calculation basis.
                                chkOverwriteCI.Enabled = (quoteInput.CalculationBasis = Quotes.QuariNia.Products.GNP.CalculationBasis.Premium_Led_B)
                                ' Only the overwrite text is cleared. The checkbox's checked state
                                ' is kept.
                                If quoteInput.CriticalIllnessBenefit.AllowToOverWrite = False Then
                                    txtOverwriteCI.Text = String.Empty
                                End If
                            Else
                                chkOverwriteCI.Enabled = False
                                chkOverwriteCI.Checked = False
                                txtOverwriteCI.Text = String.Empty
                            End If
                        End If

                        ' Follows the WOP selection as it was when the input was read at the top
                        ' of the method, not any selection forced into cmbWaiverOfPremium above.
                        CmbWopIndexationRate.Enabled = quoteInput.WOPBenefit.HasBenefit

                        If bAllowsDB Then
                            txtDisabilityBenefit.Enabled = True
                            txtDisabilityBenefit.BackColor = Color.White

                            ' If disability is allowed but has no benefit, the term box is left in
                            ' whatever enabled state it already had.
                            If quoteInput.DisabilityBenefit.HasBenefit = True Then
                                txtDisabilityTerm.Enabled = True
                                txtDisabilityTerm.BackColor = Color.White
                            End If
                        Else
                            txtDisabilityBenefit.Text = String.Empty
                            txtDisabilityTerm.Text = String.Empty
                            txtDisabilityBenefit.Enabled = False
                            ' 14737632 is the same grey as &HE0E0E0 used elsewhere in this file.
                            txtDisabilityBenefit.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                            txtDisabilityTerm.Enabled = False
                            txtDisabilityTerm.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                        End If

                        ' SetBUOptions receives the input read at the top. The re-read after it
                        ' gives SetUpRatings and the tab-2 check the control state after any
                        ' changes it makes.
                        SetBUOptions(quoteInput)

                        'Reload quote input
                        quoteInput = GetQuoteInput()

                        SetUpRatings(quoteInput)

                        If bAllowsLC Then
                            txtLifeCoverBenefit.Enabled = True
                            txtLifeCoverBenefit.BackColor = Color.White
                        Else
                            txtLifeCoverBenefit.Text = String.Empty
                            txtLifeCoverBenefit.Enabled = False
                            txtLifeCoverBenefit.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                        End If

                        ' Tab page 2 is shown here only when benefits exist, the mode is IRE01 and
                        ' the premium type is not Both. The ShowTabPages(2, ...) call at the end
                        ' of the method sets it again.
                        ShowTabPages(2, quoteInput.HasBenefits AndAlso AppMode = "IRE01" AndAlso Not quoteInput.PremiumType = Quotes.QuariNia.Products.GNP.PremiumType.Both)

                        ' Disability benefit does not count toward showing the commission tab, and
                        ' WOP counts by its selectable flag. Example: if only disability is
                        ' allowed, tab page 1 is hidden.
                        Dim bShowInitialCommission As Boolean = (bAllowsLC) Or _
                                                                (bAllowsBU) Or _
                                                                (bSelectable_WOP) Or _
                                                                (bAllowsCI)


                        If bShowInitialCommission Then
                            ShowTabPages(1, True)
                        Else
                            ShowTabPages(1, False)
                        End If
                    Else
                        ShowTabPages(1, False)
                    End If
                End If
            End If

            ' Runs on every path through the gates above, including the ones that hid tab page 1.
            saveSSTab1TabKeyO = True
            ' If radio button brutto is pressed and Appmode is Ireland , do not display Advisor commission tab
            If optBrutto.Checked = True And AppMode = "IRE01" Then
                saveSSTab1TabKeyO = False
            End If

            ' Also in Irish mode ,
            ' if all benefits are not selected for advisor commission
            ' and the Net radio button is pressed , disable the comission tab
            If cmbBU.SelectedIndex + cmbWaiverOfPremium.SelectedIndex + cmbCI.SelectedIndex = 0 And txtLifeCoverBenefit.Text = "" And AppMode = "IRE01" And optNetto.Checked = True Then
                ' Reached when the three combo indexes add up to 0 (every combo on its first entry
                ' when none is negative), life cover is blank, the mode is IRE01 and Netto is
                ' checked.
                saveSSTab1TabKeyO = False
            End If
            ShowTabPages(2, saveSSTab1TabKeyO)
        End Sub

        ''' <summary>
        ''' Does nothing while SuppressEvents is set. Otherwise, changing a combo's SelectedIndex
        ''' raises its SelectedIndexChanged handler, so each reset here can trigger a RefreshForm.
        ''' </summary>
        Private Sub BenefitOptionsClear()
            If Not SuppressEvents Then
                cmbCI.SelectedIndex = 0
                cmbBU.SelectedIndex = 0
                cmbWaiverOfPremium.SelectedIndex = 0
                txtLifeCoverBenefit.Text = String.Empty
                ClearBenefitLoadings()
            End If
        End Sub

        ''' <summary>
        ''' Blanks all fifteen loading boxes, three per benefit (LC, DB, BU, WOP, CI), regardless of
        ''' which benefits are allowed.
        ''' </summary>
        Private Sub ClearBenefitLoadings()
            txtLC_PerMilleAdd.Text = String.Empty
            txtLC_PerMilleDur.Text = String.Empty
            txtLC_PercentAdd.Text = String.Empty

            txtDB_PerMilleAdd.Text = String.Empty
            txtDB_PerMilleDur.Text = String.Empty
            txtDB_PercentAdd.Text = String.Empty

            txtBU_PerMilleAddition.Text = String.Empty
            txtBU_PerMilleDuration.Text = String.Empty
            txtBU_PercentAdd.Text = String.Empty

            txtWOP_PerMilleAddition.Text = String.Empty
            txtWOP_PerMilleDuration.Text = String.Empty
            txtWOP_PercentAdd.Text = String.Empty

            txtCI_PerMilleAddition.Text = String.Empty
            txtCI_PerMilleDuration.Text = String.Empty
            txtCI_PercentAdd.Text = String.Empty
        End Sub

        ''' <summary>
        ''' Sets the premium-type options by age at commencement. Up to 68, regular premium stays
        ''' available. At 69 or 70, single premium is forced and the other types are locked. From 71
        ''' to 109, error tag 524 is shown with the value 70. At 110 or above, error tag 518 is
        ''' shown.
        ''' </summary>
        Private Function SetDisplayBasedOnAgeAtEntry() As Boolean
            Dim quoteInput As GNP_Input = GetQuoteInput()

            ' Runs before the age check, so the frequency and shortened-term controls are enabled
            ' even for ages that end in an error below.
            If Not optSinglePremium.Checked Then
                cmbPremiumFrequency.Enabled = True
                chkShortenedPremiumPaymentTerm.Enabled = True
            End If

            Dim allowsSinglePremium As Boolean = GNP_Rules.IsAllowed_SinglePremium(quoteInput)
            ' The Both option follows the single-premium rule. A quote that cannot have single
            ' premium cannot combine both types either.
            optSinglePremium.Enabled = allowsSinglePremium
            optBothPremiumTypes.Enabled = allowsSinglePremium

            Select Case quoteInput.AgeAtCommencement
                Case Is <= 68
                    If Not allowsSinglePremium Then
                        optRegularPremium.Enabled = True
                        optRegularPremium.Checked = True
                        ' Calls the premium-type handler directly after forcing regular premium,
                        ' so its follow-up work runs for this change.
                        optPremiumTypes_CheckedChanged(optSinglePremium, New System.EventArgs)
                        chkShortenedPremiumPaymentTerm.Enabled = True
                    Else
                        optRegularPremium.Enabled = True
                        If Not optSinglePremium.Checked Then chkShortenedPremiumPaymentTerm.Enabled = True
                    End If

                ' Select Case takes the first matching branch, so this branch covers only ages 69
                ' and 70.
                Case Is <= 70
                    ' Checks the radio buttons through GetPremiumType rather than the input
                    ' object. This avoids re-triggering the switch when single premium is already
                    ' selected.
                    If Not GetPremiumType() = Quotes.QuariNia.Products.GNP.PremiumType.Single Then
                        optSinglePremium.Checked = True
                        optPremiumTypes_CheckedChanged(optSinglePremium, New System.EventArgs)
                    End If

                    optRegularPremium.Enabled = False
                    optRegularPremium.TabStop = False
                    optBothPremiumTypes.Enabled = False
                    optBothPremiumTypes.TabStop = False
                    chkShortenedPremiumPaymentTerm.Enabled = False

                ' Covers ages 71 to 109. The 70 passed in fills the age limit in the message text.
                Case Is < 110
                    modSharedFunctionality.ShowError(modSharedFunctionality.GetLabelForTag(524, (70).ToString))
                    Exit Function
                Case Else
                    modSharedFunctionality.ShowError(modSharedFunctionality.GetLabelForTag(518))
                    Exit Function
            End Select
        End Function

        ''' <summary>
        ''' Offer 1 uses loading labels 0 to 3. ClearOffer2Results mirrors this with labels 4 to 7
        ''' and the Offer2 result labels.
        ''' </summary>
        Private Sub ClearOffer1Results()
            _lblLoadingResult_0.Text = String.Empty
            _lblLoadingResult_2.Text = String.Empty

            _lblLoadingResult_1.Text = String.Empty
            _lblLoadingResult_3.Text = String.Empty

            lblGaurMatValOffer1.Text = String.Empty
            lbResult_LC_SA_Offer1.Text = String.Empty
            lbResult_DB_SA_Offer1.Text = String.Empty
            lbResult_DB_Term_Offer1.Text = String.Empty
            lblValue_WOP_Offer1.Text = String.Empty
            lblDynamicGesamtrenteValOffer1.Text = String.Empty
        End Sub

        Private Sub ClearOffer2Results()
            _lblLoadingResult_4.Text = String.Empty
            _lblLoadingResult_6.Text = String.Empty

            _lblLoadingResult_5.Text = String.Empty
            _lblLoadingResult_7.Text = String.Empty

            lblGaurMatValOffer2.Text = String.Empty
            lbResult_LC_SA_Offer2.Text = String.Empty
            lbResult_DB_SA_Offer2.Text = String.Empty
            lbResult_DB_Term_Offer2.Text = String.Empty
            lblValue_WOP_Offer2.Text = String.Empty
            lblDynamicGesamtrenteValOffer2.Text = String.Empty
        End Sub

        ''' <summary>
        ''' In IRE01 mode, sets which loading boxes are editable from the benefits in quoteinput. It
        ''' also enables the disability term only when the typed disability and life cover amounts
        ''' pass validation. In every mode, the WOP per-mille text is blanked at the end.
        ''' </summary>
        Private Sub CheckLoadings(ByVal quoteinput As GNP_Input)
            If AppMode = "IRE01" Then

                txtCI_PercentAdd.Enabled = quoteinput.CriticalIllnessBenefit.HasBenefit
                txtCI_PerMilleAddition.Enabled = quoteinput.CriticalIllnessBenefit.HasBenefit
                ' A per-mille duration only makes sense once a per-mille addition exists. Example:
                ' a CI benefit with PerMilleAdd 0 keeps its duration box disabled.
                txtCI_PerMilleDuration.Enabled = (quoteinput.CriticalIllnessBenefit.PerMilleAdd > 0)

                ' WOP takes only a percentage loading here. Its per-mille boxes are always
                ' disabled in this mode.
                txtWOP_PerMilleAddition.Enabled = False
                txtWOP_PerMilleDuration.Enabled = False
                txtWOP_PercentAdd.Enabled = quoteinput.WOPBenefit.HasBenefit

                txtLC_PerMilleAdd.Enabled = quoteinput.LifeCoverBenefit.HasBenefit
                txtLC_PercentAdd.Enabled = quoteinput.LifeCoverBenefit.HasBenefit
                txtLC_PerMilleDur.Enabled = quoteinput.LifeCoverBenefit.PerMilleAdd > 0

                txtDB_PerMilleAdd.Enabled = quoteinput.DisabilityBenefit.HasBenefit
                txtDB_PercentAdd.Enabled = quoteinput.DisabilityBenefit.HasBenefit
                txtDB_PerMilleDur.Enabled = quoteinput.DisabilityBenefit.PerMilleAdd > 0

                txtBU_PercentAdd.Enabled = quoteinput.BUBenefit.HasBenefit
                txtBU_PerMilleAddition.Enabled = quoteinput.BUBenefit.HasBenefit
                txtBU_PerMilleDuration.Enabled = quoteinput.BUBenefit.PerMilleAdd > 0

                ' Parses the current text of the two amount boxes instead of using quoteinput, so
                ' it checks exactly what is on screen.
                Dim result As Validation.ValidationResult = GNP_Rules.IsValid_DisabilityBenefit(modExtensionMethods.EuroStringToDouble(txtDisabilityBenefit.Text), modExtensionMethods.EuroStringToDouble(txtLifeCoverBenefit.Text))

                If Not result.IsValid Then
                    txtDisabilityTerm.Enabled = False
                    txtDisabilityTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) ' &HE0E0E0(COLOR_3DLIGHT)
                    txtDisabilityTerm.Text = String.Empty
                Else
                    txtDisabilityTerm.Enabled = True
                    txtDisabilityTerm.BackColor = System.Drawing.Color.White
                End If
            End If

            ' Runs outside IRE01 mode as well, so WOP per-mille values never survive a call.
            txtWOP_PerMilleAddition.Text = String.Empty
            txtWOP_PerMilleDuration.Text = String.Empty
        End Sub


        ''' <summary>
        ''' Both is the fallback whenever neither single nor regular is checked, including when no
        ''' option is checked.
        ''' </summary>
        Private Function GetPremiumType() As Integer
            ' returns an integer value corresponding to the premium option selection.

            If optSinglePremium.Checked Then
                GetPremiumType = Quotes.QuariNia.Products.GNP.PremiumType.Single
            ElseIf optRegularPremium.Checked Then
                GetPremiumType = Quotes.QuariNia.Products.GNP.PremiumType.Regular
            Else
                GetPremiumType = Quotes.QuariNia.Products.GNP.PremiumType.Both
            End If
        End Function

#End Region ' Cover Options Checks/Display 

#Region " Personal Details Methods "
        ''' <summary>
        ''' Each info button opens its own rich-text file in the small info dialog.
        ''' </summary>
        Private Sub cmdOccupationInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOccupationInfo.Click
            modSharedFunctionality.ShowInfo(RTF.RichTextFileNames.BUSOccupation, modEnums.InfoDialogSize.Small)
        End Sub

        Private Sub cmdEducationInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEducationInfo.Click
            modSharedFunctionality.ShowInfo(RTF.RichTextFileNames.BUSEducation, modEnums.InfoDialogSize.Small)
        End Sub

        Private Sub cmdMaxAgeOfCoverInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMaxAgeOfCoverInfo.Click
            modSharedFunctionality.ShowInfo(RTF.RichTextFileNames.BUSMaxAgeOfCover, modEnums.InfoDialogSize.Small)
        End Sub

        ''' <summary>
        ''' Merges three occupation checks into one result. Education and desk-work allocation are
        ''' enabled only when all three pass. With BU chosen, either the first blocking message is
        ''' shown and the coverage end age is blanked, or the end age is filled in. The occupation
        ''' class label and RefreshForm(False, False, True) run in every case.
        ''' </summary>
        Private Sub cmbOccupation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOccupation.SelectedIndexChanged
            Dim quoteInput As GNP_Input = Me.GetQuoteInput
            Dim result As Validation.ValidationResult = GNP_Rules.IsValid_OccupationSelected(quoteInput)
            result.Merge(GNP_Rules.IsValid_OccupationClass(quoteInput))
            result.Merge(GNP_Rules.IsValid_OccupationRetirementAge(quoteInput))

            Me.cmbEducation.Enabled = result.IsValid
            Me.cmbDeskWorkAllocation.Enabled = result.IsValid
            If quoteInput.BUBenefit.HasBenefit Then

                If Not result.IsValid Then
                    ' Only the first message with Block severity is shown, even if the merged
                    ' result holds several.
                    Dim m As Validation.ValidationMessage = result.Messages.Find(Function(m1) m1.Severity.Equals(Validation.ErrorSeverity.Block))
                    modSharedFunctionality.ShowError(m.DisplayText)
                    txtCoverageEndAge.Text = String.Empty
                Else
                    ' The restricted-coverage warning is only informational. The end age is still
                    ' filled in on the next line.
                    If GNP_Rules.IsRestrictedCoverageAge(quoteInput) Then
                        modSharedFunctionality.ShowWarning("Bei dem ausgewählten Beruf besteht eine Beschränkung der Versicherungsdauer.")
                    End If
                    txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).ToString
                End If
            Else
                txtCoverageEndAge.Text = String.Empty
            End If

            Me.lblOccupationClass.Text = quoteInput.LifeAssured.OccupationDetails.OccupationClass.ToString

            RefreshForm(False, False, True)
        End Sub

        ''' <summary>
        ''' Uses the single IsValid_Occupation rule, not the three merged rules of the
        ''' SelectedIndexChanged handler. Cancel is never set, so focus leaves the combo even when
        ''' the result is invalid.
        ''' </summary>
        Private Sub cmbOccupation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbOccupation.Validating
            Dim result As Validation.ValidationResult = GNP_Rules.IsValid_Occupation(GetQuoteInput)
            Me.cmbOccupation.SelectionLength = 0
            Me.cmbEducation.Enabled = result.IsValid
            Me.cmbDeskWorkAllocation.Enabled = result.IsValid
            modSharedFunctionality.ShowResult(result)
        End Sub

#End Region

#Region " BU Methods "

        ''' <summary>
        ''' The retirement age is set from input read after the refresh, so it sees the new BU
        ''' selection.
        ''' </summary>
        Private Sub cmbBU_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBU.SelectedIndexChanged
            RefreshForm(True, False, False)
            SetUpBURetirementAge(GetQuoteInput)
        End Sub

#End Region

#Region " Benefit Methods "

        ''' <summary>
        ''' Shared by the WOP and CI combos. The form is refreshed before the benefit indexation is
        ''' reset.
        ''' </summary>
        Private Sub BenefitSelectionIndexChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWaiverOfPremium.SelectedIndexChanged, cmbCI.SelectedIndexChanged
            RefreshForm(True, False, False)
            ResetBenefitIndexation()
        End Sub

#End Region

#Region " GotFocus Routines "

        ''' <summary>
        ''' SuppressEvents is held during the money reformatting, so handlers that check the flag
        ''' ignore the text change it makes.
        ''' </summary>
        Private Sub txtMonatsrente_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMonatsrente.Enter
            SuppressEvents = True
            modExtensionMethods.DisplayMoneyMode(txtMonatsrente, modEnums.DisplayType.AsDouble, False)
            SuppressEvents = False
        End Sub

#End Region

#Region " Benefit Help Lines "

        Private Sub BenefitOption_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisabilityTerm.GotFocus, txtDisabilityBenefit.GotFocus, txtLifeCoverBenefit.GotFocus, cmbWaiverOfPremium.GotFocus, cmbBU.GotFocus, cmbCI.GotFocus, cmdEducationInfo.GotFocus, cmdOccupationInfo.GotFocus, cmbDeskWorkAllocation.GotFocus, cmbEducation.GotFocus, cmbOccupation.GotFocus, cmdMaxAgeOfCoverInfo.GotFocus, cmbPreClaimIndexation.GotFocus, cmbBUDeferredPeriod.GotFocus, cmbPostClaimEscalation.GotFocus, cmbClaimEndAge.GotFocus, txtMonatsrente.GotFocus, CmbWopIndexationRate.GotFocus, cmdWopIndexationInfo.GotFocus
            ' Uses the late-bound Name of the sender as the resource key. A control whose name has
            ' no entry in GNP_Helplines gets Nothing from GetString.
            Dim controlName As String = eventSender.name.ToString

            MainForm.UpdateStatusMessage(GNP_Resources.GNP_Helplines.ResourceManager.GetString(controlName))
        End Sub

#End Region

#Region " Premium Options "

        Private Sub optPremiumType_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSinglePremium.Enter, optBothPremiumTypes.Enter, optRegularPremium.Enter
        End Sub

        ''' <summary>
        ''' Handles only the single and both options. The info message appears only when the
        ''' resulting premium type is Both.
        ''' </summary>
        Private Sub optBothPremiumTypes_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles optSinglePremium.Validating, optBothPremiumTypes.Validating
            If SuppressEvents Then Exit Sub

            EnableBrokerCommissionOptions()
            If GetQuoteInput.PremiumType = PremiumType.Both Then
                modSharedFunctionality.ShowInfo(MelvaVel.Localisation.GetText(MelvaVel.Enums.MelvaVelEntry.BothEnabledWarning))
            End If
        End Sub

#End Region

#Region " SSTab TabControl "

        Private Sub cmbClaimEndAge_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbClaimEndAge.SelectedIndexChanged
            If SuppressEvents Then Exit Sub
            Dim quoteInput As GNP_Input = GetQuoteInput()

            ' CoverageEndAge is nullable and is computed twice, once for the check and once for
            ' the value.
            If Not quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured) Is Nothing Then
                txtCoverageEndAge.Text = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value.ToString
            Else
                txtCoverageEndAge.Text = String.Empty
            End If
        End Sub

        ''' <summary>
        ''' Resets the indexation before refreshing, the reverse of the order in
        ''' BenefitSelectionIndexChange.
        ''' </summary>
        Private Sub cmbIndexationRate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.SelectedIndexChanged
            ResetBenefitIndexation()
            RefreshForm(True, True, False)
        End Sub

#End Region

#Region "GOTFOCUS"

        ''' <summary>
        ''' Passes the Tag object to GetLabelForTag unconverted, unlike the other Enter handlers,
        ''' which use Convert.ToInt32.
        ''' </summary>
        Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDurationCode.Enter, cmbGender.Enter, txtShortenedPremiumPaymentTerm.Enter
            Dim Ctrl As System.Windows.Forms.Control = eventSender
            Dim strTag As Object
            strTag = Ctrl.Tag
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(strTag))
        End Sub

        ''' <summary>
        ''' Parameterless overload with no Handles clause. It shows help tag 140 for the
        ''' premium-type options.
        ''' </summary>
        Private Sub optPremiumType_Enter()
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(140))
        End Sub

        ''' <summary>
        ''' The refresh and the clearing of the amount are skipped while events are suppressed. The
        ''' single-premium field switching and the fund growth settings below always run.
        ''' </summary>
        Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged
            If Not SuppressEvents Then
                RefreshForm(True, True, False)
                txtCalculationBasisAmount.Text = String.Empty
            End If

            'Is it a single premium?
            If optSinglePremium.Checked Then
                ' With single premium on basis index 0, the premium itself is typed into
                ' txtSinglePremium. Any other basis takes the amount field instead and blanks the
                ' single premium.
                If cmbCalculationBasis.SelectedIndex = 0 Then
                    txtCalculationBasisAmount.Text = String.Empty
                    txtCalculationBasisAmount.Enabled = False
                    txtSinglePremium.Enabled = True
                Else
                    txtSinglePremium.Text = String.Empty
                    txtCalculationBasisAmount.Enabled = True
                    txtSinglePremium.Enabled = False
                End If
            End If

            Select Case cmbCalculationBasis.SelectedIndex
                Case 0
                    cmbFundGrowthRate.Enabled = True
                ' Basis index 2 fixes the growth rate. It checks FENTATIA and, for fund growth group 0,
                ' picks rate index 1 when the list has more than one item, otherwise rate index 0.
                Case 2
                    cmbFundGrowthRate.Enabled = False
                    rbFENTATIA.Checked = True
                    If cmbFundGrowthGroup.SelectedIndex = 0 Then
                        ' Example: with group index 0 and three growth rates listed, rate index 1
                        ' is chosen. With a single rate listed, the selection is left unchanged.
                        If (cmbFundGrowthRate.Items.Count > 1) Then
                            cmbFundGrowthRate.SelectedIndex = 1
                        End If
                    Else
                        cmbFundGrowthRate.SelectedIndex = 0
                    End If
                Case 1, 3, 4
                    cmbFundGrowthRate.Enabled = True
            End Select

            ' Runs the fund growth group handler directly on every basis change, even when events
            ' are suppressed.
            Call cmbFundGrowthGroup_SelectedIndexChanged(cmbFundGrowthGroup, New System.EventArgs)
        End Sub

        Private Sub chkSinglePremiumTopUp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSinglePremiumTopUp.CheckStateChanged
            RefreshForm(True, True, False)
        End Sub

        ''' <summary>
        ''' Enter sets an OLE system-colour back colour and Leave restores another. The
        ''' shortened-term and non-smoker check boxes use the same pair.
        ''' </summary>
        Private Sub chkSinglePremiumTopUp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSinglePremiumTopUp.Enter
            chkSinglePremiumTopUp.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(chkSinglePremiumTopUp.Tag)))
        End Sub

        Private Sub chkSinglePremiumTopUp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSinglePremiumTopUp.Leave
            chkSinglePremiumTopUp.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End Sub

        ''' <summary>
        ''' Unchecking hides the term field and blanks its text, so no hidden term value is left
        ''' behind before the refresh.
        ''' </summary>
        Private Sub chkShortPaymentTerm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.CheckStateChanged
            If chkShortenedPremiumPaymentTerm.CheckState = System.Windows.Forms.CheckState.Checked Then
                txtShortenedPremiumPaymentTerm.Visible = True
                lblSPPTYears.Visible = True
            Else
                txtShortenedPremiumPaymentTerm.Visible = False
                lblSPPTYears.Visible = False
                txtShortenedPremiumPaymentTerm.Text = String.Empty
            End If

            RefreshForm(True, True, False)
        End Sub

        ''' <summary>
        ''' If the age or term is invalid, the box is unchecked, which raises CheckStateChanged and
        ''' its refresh. The highlight and help line are then skipped, but Leave still restores the
        ''' colour.
        ''' </summary>
        Private Sub chkShortPaymentTerm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.Enter
            Dim quoteinput As GNP_Input = GetQuoteInput()
            Dim result As Validation.ValidationResult = GNP_Rules.IsValid_Age_Or_Term(quoteinput)
            If Not result.IsValid Then
                chkShortenedPremiumPaymentTerm.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else
                chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
                MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(chkShortenedPremiumPaymentTerm.Tag)))
            End If
        End Sub

        Private Sub chkShortPaymentTerm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShortenedPremiumPaymentTerm.Leave
            chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End Sub

        Private Sub chkNonSmoker_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.CheckStateChanged
            RefreshForm(True, True, False)
        End Sub

        Private Sub chkNonSmoker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Enter
            chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(chkIsNonSmoker.Tag)))
        End Sub

        Private Sub chkNonSmoker_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIsNonSmoker.Leave
            chkIsNonSmoker.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End Sub

        Private Sub cmbWaiverOfPremium_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWaiverOfPremium.Click

        End Sub

        ''' <summary>
        ''' When both premium types are chosen, a fixed message replaces the tag-based help. Either
        ''' way, the form switches to tab page 1.
        ''' </summary>
        Private Sub cmbWaiverOfPremium_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWaiverOfPremium.Enter
            If optBothPremiumTypes.Checked Then
                MainForm.UpdateStatusMessage("Bitte beachten Sie die maximale Laufzeit der Zusatzoption(en). Nähere Informationen finden Sie in der Maklerinformation.")
            Else
                MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(cmbWaiverOfPremium.Tag)))
            End If

            SSTab1.SelectedTab = _SSTab1_TabPage1
        End Sub

        ''' <summary>
        ''' Shared by the WOP and BU combos. Cancel is put back to its value from before the
        ''' refresh, so this handler itself never cancels the focus change.
        ''' </summary>
        Private Sub cmbWaiverOfPremium_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cmbWaiverOfPremium.Validating, cmbBU.Validating
            Dim cancelBeforeRefresh As Boolean = eventArgs.Cancel
            RefreshForm(True, False, False)
            eventArgs.Cancel = cancelBeforeRefresh
        End Sub

        ''' <summary>
        ''' Refreshes, then validates the regular or target premium only when an amount is typed,
        ''' events are not suppressed, basis index 0 is selected and the premium type is not Single.
        ''' An invalid result is shown and tab page 0 is selected. The form is refreshed again at
        ''' the end in every case.
        ''' </summary>
        Private Sub cmbIndexationRate_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.Click
            RefreshForm(True, True, False)

            Dim quoteinput As GNP_Input
            quoteinput = GetQuoteInput()

            ' Uses And, not AndAlso, so every condition is evaluated. Len of an empty text is 0,
            ' which skips the check.
            If Len(txtCalculationBasisAmount.Text) > 0 And SuppressEvents = False And cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> Quotes.QuariNia.Products.GNP.PremiumType.Single Then
                Dim result As Validation.ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(quoteinput)

                If Not result.IsValid Then
                    modSharedFunctionality.ShowResult(result)
                    SSTab1.SelectedTab = _SSTab1_TabPage0
                End If
            End If

            RefreshForm(True, True, False)
        End Sub

        ''' <summary>
        ''' Only an enabled combo updates the help line and switches to tab page 0.
        ''' </summary>
        Private Sub cmbIndexationRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIndexationRate.Enter
            If cmbIndexationRate.Enabled Then
                MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(cmbIndexationRate.Tag)))
                SSTab1.SelectedTab = _SSTab1_TabPage0
            End If
        End Sub

        Private Sub cmbGender_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGender.Click
            RefreshForm(True, True, False)
        End Sub

        ''' <summary>
        ''' The retirement age is set up before the refresh, so the refresh sees the new duration.
        ''' </summary>
        Private Sub cmbDurationCode_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDurationCode.Click
            SetupRetireAge()
            RefreshForm(True, True, False)
        End Sub

        Private Sub cmbGuaranteedPeriod_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGuaranteedPeriod.SelectedIndexChanged
            RefreshForm(True, True, False)
        End Sub

        ''' <summary>
        ''' Both the selection change and the click refresh the form, so one pick can refresh more
        ''' than once.
        ''' </summary>
        Private Sub cmbGuaranteedPeriod_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGuaranteedPeriod.Click
            RefreshForm(True, True, False)
        End Sub

        Private Sub cmbGuaranteedPeriod_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbGuaranteedPeriod.Enter
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(cmbGuaranteedPeriod.Tag)))
        End Sub

        ''' <summary>
        ''' Shows the group's tag-based help and switches to tab page 0. This handler has no Handles
        ''' clause.
        ''' </summary>
        Private Sub cmbFundGrowthGroup_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
            MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(Convert.ToInt32(Me.cmbFundGrowthGroup.Tag)))
            SSTab1.SelectedTab = _SSTab1_TabPage0
        End Sub

        ''' <summary>
        ''' Unlike the indexation click handler, this one refreshes a second time only when
        ''' validation fails, just before switching to tab page 0.
        ''' </summary>
        Private Sub cmbFundGrowthRate_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
            RefreshForm(True, True, False)

            Dim quoteinput As GNP_Input
            quoteinput = GetQuoteInput()

            If Not SuppressEvents And Len(txtCalculationBasisAmount.Text) > 0 And cmbCalculationBasis.SelectedIndex = 0 And GetPremiumType() <> Quotes.QuariNia.Products.GNP.PremiumType.Single Then
                Dim result As Validation.ValidationResult = GNP_Rules.IsValid_Regular_Or_Target_Premium(quoteinput)

                If Not result.IsValid Then
                    modSharedFunctionality.ShowResult(result)
                    RefreshForm(True, True, False)
                    SSTab1.SelectedTab = _SSTab1_TabPage0
                End If
            End If
        End Sub
#End Region

    End Class
End Namespace

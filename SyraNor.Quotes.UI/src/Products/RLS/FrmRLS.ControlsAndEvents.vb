' Drives the RLS quote form: it shows, hides and enables controls from the current RLS_Input,
' checks fields against RLS_Rules, and manages which tab pages are visible. Most change and
' Validating handlers call RefreshForm. RefreshForm returns at once while SuppressEvents is set.
' Otherwise, when forced or when the input differs from the LastCalculationInputData snapshot, it
' clears output and optionally ratings, then runs ConfigureControls and EnableCalculation in that
' order. The _dobChanged flag links the life 1 date-of-birth TextChanged and Validating handlers,
' and _appMode decides whether tab pages 1 and 2 may be shown. Option Compare Text makes string
' comparisons here case-insensitive, so an _appMode of "ire01" matches "IRE01".
Option Compare Text

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ControlChars
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.TalriLia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuotesWebUtils
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuotationXpress

Namespace Products.RLS
Partial Friend Class FrmRLS
    Inherits QuoteForm

    ' ------------------------------------------------------------
    '   METHOD              : ConfigureControls
    '   PURPOSE             : Enable or disable form controls according to the quote input data.
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Protected Overrides Sub ConfigureControls()
        ' The input is read once, and most visibility choices below use it. The two benefit-basis
        ' index tests read cmbBenefitBasis directly instead.
        Dim quoteInput As RLS_Input = GetQuoteInput()

        ' The calculation basis amount can be edited only for premium-led quotes.
        txtCalculationBasisAmount.Enabled = quoteInput.IsPremiumLead()

        ' The benefit basis selector, its info button and the second person label appear only for
        ' two-life quotes.
        lblBenefitBasis.Visible = quoteInput.IsSecondLife
        cmbBenefitBasis.Visible = quoteInput.IsSecondLife
        cmdInfoBenefitBasis.Visible = quoteInput.IsSecondLife
        lblLifeAssured2.Visible = quoteInput.IsSecondLife

        ' The cover label and the ratings-tab label always get the same caption, so both tabs name
        ' the person assured the same way.
        If quoteInput.IsSecondLife Then
            lblLifeAssured1.Text = RLS_Resources.RLS_Labels.FirstPersonAssured
            lblLifeAssured1Ratings.Text = RLS_Resources.RLS_Labels.FirstPersonAssured
        Else
            lblLifeAssured1.Text = RLS_Resources.RLS_Labels.PersonAssured
            lblLifeAssured1Ratings.Text = RLS_Resources.RLS_Labels.PersonAssured
        End If


        ' In the premium-led case the sum assured inputs are hidden and the split is entered as
        ' ratios. Life 2's ratio box is disabled because the life 1 KeyUp and Validating handlers
        ' fill it with 100 minus life 1's value.
        If quoteInput.IsPremiumLead() = True Then
            lblLifeAssured1.Visible = False
            lblSumAssuredLifeCover.Visible = False
            txtLife1SumAssuredLifeCover.Visible = False
            txtLife2SumAssuredLifeCover.Visible = False
            If quoteInput.BenefitBasis = RLSBenefitBasis.RatioOfSumsAssured Then
                ' With a single life, every ratio control in this branch is hidden, because each
                ' one follows IsSecondLife.
                lblLifeCoverRatio.Visible = quoteInput.IsSecondLife
                lblLifeAssured1.Visible = quoteInput.IsSecondLife
                lblLifeAssured2.Visible = quoteInput.IsSecondLife
                lblLifeCoverRatio.Visible = quoteInput.IsSecondLife
                lblPercent1.Visible = quoteInput.IsSecondLife
                lblPercent2.Visible = quoteInput.IsSecondLife
                txtLife1LifeCoverRatio.Visible = quoteInput.IsSecondLife
                txtLife2LifeCoverRatio.Visible = quoteInput.IsSecondLife
                txtLife2LifeCoverRatio.Enabled = False
            Else
                ' Only combo index 1 hides the ratio controls here. Any other index leaves their
                ' visibility as an earlier pass set it.
                If cmbBenefitBasis.SelectedIndex = 1 Then
                    lblLifeCoverRatio.Visible = False
                    lblPercent1.Visible = False
                    lblPercent2.Visible = False
                    lblLifeAssured1.Visible = False
                    lblLifeAssured2.Visible = False
                    txtLife1LifeCoverRatio.Visible = False
                    txtLife2LifeCoverRatio.Visible = False
                End If
            End If
        Else
            ' In this branch IsPremiumLead is False, so the five ratio controls below are all
            ' hidden. The sum assured controls are then moved up to the ratio row's Top positions
            ' to fill the empty row.
            lblLifeAssured1.Visible = True

            lblLifeCoverRatio.Visible = quoteInput.IsPremiumLead
            txtLife1LifeCoverRatio.Visible = quoteInput.IsPremiumLead
            lblPercent1.Visible = quoteInput.IsPremiumLead
            txtLife2LifeCoverRatio.Visible = quoteInput.IsPremiumLead
            lblPercent2.Visible = quoteInput.IsPremiumLead
            lblSumAssuredLifeCover.Visible = True
            lblSumAssuredLifeCover.Top = lblLifeCoverRatio.Top
            txtLife1SumAssuredLifeCover.Visible = True
            txtLife1SumAssuredLifeCover.Top = txtLife1LifeCoverRatio.Top

            txtLife2SumAssuredLifeCover.Visible = quoteInput.IsSecondLife
            txtLife2SumAssuredLifeCover.Top = txtLife2LifeCoverRatio.Top

            ' Index 0 shows the life 2 label and amount for two-life quotes. Index 1 hides both
            ' person labels and the life 2 amount. Other indexes keep the settings from lines
            ' above.
            If cmbBenefitBasis.SelectedIndex = 0 Then
                lblLifeAssured2.Visible = quoteInput.IsSecondLife
                txtLife2SumAssuredLifeCover.Visible = quoteInput.IsSecondLife
            Else
                If cmbBenefitBasis.SelectedIndex = 1 Then
                    lblLifeAssured1.Visible = False
                    lblLifeAssured2.Visible = False
                    txtLife2SumAssuredLifeCover.Visible = False
                End If
            End If

        End If

        ' The old flag value is restored afterwards, not simply cleared, so a call made while
        ' events are already suppressed leaves them suppressed. While the flag is set, text
        ' changes below reach handlers whose RefreshForm call returns at once, so
        ' ConfigureControls is not re-entered.
        Dim previous As Boolean = SuppressEvents
        SuppressEvents = True

        ' Runs after every Visible setting above, so it sees this pass's final layout.
        ClearHiddenTextBoxes(tabRLS.SelectedTab)
        ' Ratios are reset before the life 2 cover is copied. Both use the same quoteInput read at
        ' the top, not the values written just above.
        ResetRatios(quoteInput)

        ResetLifeCovers(quoteInput)

        SuppressEvents = previous
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : EnableCalculation
    '   PURPOSE             : Validate the quote input data and enable or disable the Calculate button accordingly.
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Protected Overrides Sub EnableCalculation()
        ' The whole input is validated in one call, and the Calculate button follows the result.
        Dim calculationValid As Boolean = RLS_Rules.IsValidQuoteInput(GetQuoteInput()).IsValid
        MainForm.EnableCalculation(calculationValid)

        If calculationValid Then
            ' A valid input shows pages 0 and 1, but ShowTabPage shows page 1 only when _appMode
            ' is "IRE01". An invalid input hides pages 2 and then 1, and also turns off transfer
            ' to Online.
            ShowTabPages(1, True)
        Else
            ShowTabPages(1, False)
            MainForm.EnableTransferToOnline(False, True)
        End If
    End Sub

    Protected Overrides Function IsRated() As Boolean
        ' A quote counts as rated as soon as any one of the four loading fields, per mille or
        ' percent for either life, is above zero.
        Return (txtPerMilleAddLife1.Text.ToDouble > 0 _
            Or txtPerMilleAddLife2.Text.ToDouble > 0 _
            Or txtPercentAddLife1.Text.ToDouble > 0 _
            Or txtPercentAddLife2.Text.ToDouble > 0)
    End Function

    ''' <summary>
    ''' resetBrokerCommission is passed on to ClearCalculationOutput, resetRatingsFields decides
    ''' whether the loadings are emptied, and forceRefresh skips the change test.
    ''' </summary>
    Protected Overrides Sub RefreshForm(ByVal resetBrokerCommission As Boolean, ByVal resetRatingsFields As Boolean, ByVal forceRefresh As Boolean)
        ' Checks whether to refresh the form (new data in the form).
        If SuppressEvents Then
            Return
        End If
        ' OrElse stops at forceRefresh, so a forced refresh never calls IsQuoteInputChanged and
        ' leaves the snapshot as it was.
        If forceRefresh OrElse IsQuoteInputChanged(GetQuoteInput()) Then

            ClearCalculationOutput(resetBrokerCommission)
            If resetRatingsFields Then
                ClearRatings()
            End If
            ' ConfigureControls runs before EnableCalculation, so validation reads the input after
            ' the ratios and life 2 cover have been reset.
            ConfigureControls()
            EnableCalculation()
        End If
    End Sub

    Private Sub ShowCobes()

    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ValidateStartupData
    '   PURPOSE             : Check whether or not the initial data from Online is valid and show
    '                         any errors that might exist in those fields comming from Online.
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ValidateStartupData()

        ' Startup data is checked only when it carries a non-zero quote reference. Errors are
        ' shown, but loading continues.
        If StartInputData.QuoteRef <> 0 Then
            Dim result As ValidationResult = RLS_Rules.IsValidQuoteInput(StartInputData)
            If result.IsValid = False Then
                ShowResult(result)
            End If
        End If

    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : SetUpPolicyTerm
    '   PURPOSE             : Do complex policy term setup. This is where the policy term range is
    '                         calculated and populated etc.
    '   INPUTS              : quoteInput -- the inputs class
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub SetUpPolicyTerm(ByVal quoteInput As RLS_Input)

        '* Clear the combo
        cmbPolicyTerm.Items.Clear()

        ' Both bounds start at zero and are filled by GetPolicyTermRange. A minimum still at zero
        ' after the call is taken to mean there is no usable range.
        Dim minPolicyTerm As Short = 0
        Dim maxPolicyTerm As Short = 0

        '* Get the policy term range.
        RLS_Rules.GetPolicyTermRange(quoteInput, minPolicyTerm, maxPolicyTerm)

        If minPolicyTerm > 0 Then

            '* fill the combo
            Dim i As Integer = 0
            ' One item is added per year, both ends included. For example, a range of 10 to 15
            ' gives six items, and index 5 holds 15.
            For i = minPolicyTerm To maxPolicyTerm
                cmbPolicyTerm.Items.Add(i)
            Next

            ' A term already in the input is kept when it lies within the new range. Otherwise 20
            ' is chosen whenever it lies within the range, ends included. Any other range falls
            ' through to the highest term.
            If quoteInput.PolicyTerm >= minPolicyTerm AndAlso quoteInput.PolicyTerm <= maxPolicyTerm Then
                '* Select the (old) restored previous value from the combo.
                cmbPolicyTerm.SelectedIndex = GetIndex(cmbPolicyTerm, quoteInput.PolicyTerm.ToString)

            ElseIf minPolicyTerm <= 20 And maxPolicyTerm >= 20 Then
                '* Default to 20 where possible.
                cmbPolicyTerm.SelectedIndex = GetIndex(cmbPolicyTerm, CType(20, String))
                ' The chosen default is written back into quoteInput, so the caller's later use of
                ' quoteInput sees the same term as the combo.
                quoteInput.PolicyTerm = 20
            Else
                '* Just select the highest possible policy term.
                cmbPolicyTerm.SelectedIndex = cmbPolicyTerm.Items.Count - 1
                ' With a range of 22 to 30 and an old term of 35, neither earlier branch matches,
                ' so index Count - 1 = 8 is selected and the term becomes 30.
                quoteInput.PolicyTerm = maxPolicyTerm
            End If

        Else
            ' Without a range the combo is left empty and the term is set to zero.
            quoteInput.PolicyTerm = 0
        End If

    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : IsQuoteInputChanged
    '   PURPOSE             : Check whether data in the form have changed.
    '   INPUTS              : 
    '   RETURNS             : Boolean
    ' ------------------------------------------------------------
    Private Function IsQuoteInputChanged(ByVal quoteInput As RLS_Input) As Boolean

        ' The input is compared with the snapshot in LastCalculationInputData. When they differ,
        ' the snapshot is replaced by quoteInput, so later calls compare against it.
        Dim formDirty As Boolean = Not LastCalculationInputData.IsEqual(quoteInput)

        If formDirty Then
            LastCalculationInputData = quoteInput
        End If

        Return formDirty
    End Function
    ' ------------------------------------------------------------
    '   METHOD              : ClearRatings
    '   PURPOSE             : Clear the ratings fields.
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ClearRatings()
        ' Empties both lives' per mille and percent loadings together, so after a refresh with
        ' resetRatingsFields all ratings must be entered again. Nothing is cleared while
        ' SuppressEvents is set.
        If Not SuppressEvents Then
            txtPerMilleAddLife1.Text = String.Empty
            txtPerMilleAddLife2.Text = String.Empty
            txtPercentAddLife1.Text = String.Empty
            txtPercentAddLife2.Text = String.Empty
        End If
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : EnabledSecondLife
    '   PURPOSE             : Set all the life two related controls to enabled
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub EnabledSecondLife(ByVal secondLife As Boolean)
        ' The second-life checkbox is re-enabled in both directions, and every life 2 control's
        ' Enabled or Visible state follows secondLife.
        chkIsSecondLife.Enabled = True

        lblLife2DateOfBirth.Enabled = secondLife
        dtLife2DateOfBirth.Enabled = secondLife
        ' When events are not suppressed, life 2's details are reset whether the second life is
        ' turned on or off. Each reset fires its own change handler, and those handlers call
        ' RefreshForm.
        If Not SuppressEvents Then
            dtLife2DateOfBirth.Text = String.Empty
            lblLifeAssured2AgeAtCommencement.Text = String.Empty
            chkLife2IsNonSmoker.Checked = False
            chkLife2IsMotorcyclist.Checked = False
            ' Index 0 is the case that ConfigureControls treats as showing life 2's sum assured
            ' field.
            cmbBenefitBasis.SelectedIndex = 0
        End If
        lblAgeAtCommencement2.Enabled = secondLife
        lblLifeAssured2AgeAtCommencement.Enabled = secondLife
        lblLife2IsNonSmoker.Enabled = secondLife
        chkLife2IsNonSmoker.Enabled = secondLife
        lblLife2IsMotorcyclist.Enabled = secondLife
        chkLife2IsMotorcyclist.Enabled = secondLife
        cmdNonSmoker2.Enabled = secondLife
        cmdMotorcyclist2.Enabled = secondLife

        lblBenefitBasis.Visible = secondLife
        cmbBenefitBasis.Visible = secondLife
        cmdInfoBenefitBasis.Visible = secondLife
        lblLifeAssured2.Visible = secondLife
        txtLife2LifeCoverRatio.Visible = secondLife
        lblPercent2.Visible = secondLife
        txtLife2SumAssuredLifeCover.Visible = secondLife

        lblLifeAssured2Ratings.Visible = secondLife
        txtPerMilleAddLife2.Visible = secondLife
        txtPercentAddLife2.Visible = secondLife

        ' When life 2 is dropped, only its percent loading text is cleared here. The per mille
        ' field is just hidden.
        If Not secondLife Then
            txtPercentAddLife2.Text = String.Empty
        End If
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ResetControlValues
    '   PURPOSE             : Reset control values.
    '   INPUTS              : -
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ResetControlValues()
        ' Called when the calculation basis changes, so amounts typed under the old basis do not
        ' carry over.
        txtCalculationBasisAmount.Text = String.Empty
        txtLife1SumAssuredLifeCover.Text = String.Empty
        txtLife2SumAssuredLifeCover.Text = String.Empty
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ResetRatios
    '   PURPOSE             : Setup default equal ratios.
    '   INPUTS              : quoteInput -- the quote inputs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ResetRatios(ByVal quoteInput As RLS_Input)
        ' A single life gets the whole cover: life 1 is "100" and life 2 is "0".
        If Not quoteInput.IsSecondLife Then
            txtLife1LifeCoverRatio.Text = CShort(CSByte(100)).ToString
            txtLife2LifeCoverRatio.Text = "0"
        Else
            ' Or evaluates both sides. Regular premium or same sum assured always forces an even
            ' "50"/"50" split for two lives.
            If quoteInput.CalculationBasis = RLSCalculationBasis.RegularPremium Or _
                quoteInput.BenefitBasis = RLSBenefitBasis.SameSumAssured Then
                txtLife1LifeCoverRatio.Text = CShort(CSByte(50)).ToString
                txtLife2LifeCoverRatio.Text = CShort(CSByte(50)).ToString
            ElseIf txtLife1LifeCoverRatio.Text = CShort(CSByte(100)).ToString Then
                txtLife1LifeCoverRatio.Text = CShort(CSByte(50)).ToString
                txtLife2LifeCoverRatio.Text = CShort(CSByte(50)).ToString
            End If
        End If
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ResetLifeCovers
    '   PURPOSE             : Setup equal Life Cover amount if SameSumAssured (ie. IsSecondLife
    '                         And BenefitBasis = 1)
    '   INPUTS              : quoteInput -- the inputs class
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ResetLifeCovers(ByVal quoteInput As RLS_Input)

        ' Life 2's amount is copied from life 1 only when all three conditions hold. And evaluates
        ' every one of them.
        If quoteInput.IsSecondLife _
            And quoteInput.CalculationBasis = RLSCalculationBasis.RegularPremium _
            And quoteInput.BenefitBasis = RLSBenefitBasis.SameSumAssured Then

            ' This runs under ConfigureControls' SuppressEvents, so life 2's TextChanged handler
            ' returns without a refresh.
            txtLife2SumAssuredLifeCover.Text = txtLife1SumAssuredLifeCover.Text
        End If

    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ClearRatedCalculationOutput
    '   PURPOSE             : Clear the displayed calculation results which result from a NonStd
    '                         premium calculation.
    '   INPUTS              : 
    '   RETURNS             : 
    ' ------------------------------------------------------------

    Private Sub ClearRatedCalculationOutput()

        ' Nothing happens unless the results page is currently in the tab control. When it is, all
        ' three result frames are hidden, their premium and sum assured labels are emptied, optRLK
        ' is selected, and page 2 is hidden.
        If tabRLS.TabPages.Contains(tbpRiskLoadingsResults) Then
            fmeStandardResults.Visible = False
            lblSRRegularPremium.Text = String.Empty
            lblSRLife1SumAssured.Text = String.Empty
            lblSRLife2SumAssured.Text = String.Empty

            fmeIncreasedPremium.Visible = False
            lblIPRegularPremium.Text = String.Empty
            lblIPLife1SumAssured.Text = String.Empty
            lblIPLife2SumAssured.Text = String.Empty

            fmeReducedSumAssured.Visible = False
            lblRBRegularPremium.Text = String.Empty
            lblRBLife1SumAssured.Text = String.Empty
            lblRBLife2SumAssured.Text = String.Empty

            optRLK.Checked = True

            ' Passing 2 hides only page 2, because the hiding loop runs from 2 down to refIndex.
            ShowTabPages(2, False)
        End If
    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : ConfigureResultsControls
    '   PURPOSE             : Show or hide results controls according the quote details. Sets the caption
    '                         of controls labels.
    '   INPUTS              : quoteInput -- qet quotes details.
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub ConfigureResultsControls(ByVal quoteInput As RLS_Input)

        ' Or evaluates both conditions. A single life, or two lives with the same sum assured,
        ' hides the per-person labels and the life 2 sum assured label in all five result groups.
        ' Otherwise all of them are shown.
        If Not quoteInput.IsSecondLife Or quoteInput.BenefitBasis = RLSBenefitBasis.SameSumAssured Then
            'display first person assured only. Hide everything related to savind life2 results.

            lblRLKLifeAssured1.Visible = False
            lblRLKLifeAssured2.Visible = False
            lblRLKLife2SumAssured.Visible = False

            lblRLOLifeAssured1.Visible = False
            lblRLOLifeAssured2.Visible = False
            lblRLOLife2SumAssured.Visible = False

            lblSRLifeAssured1.Visible = False
            lblSRLifeAssured2.Visible = False
            lblSRLife2SumAssured.Visible = False

            lblIPLifeAssured1.Visible = False
            lblIPLifeAssured2.Visible = False
            lblIPLife2SumAssured.Visible = False

            lblRBLifeAssured1.Visible = False
            lblRBLifeAssured2.Visible = False
            lblRBLife2SumAssured.Visible = False

        Else
            lblRLKLifeAssured1.Visible = True
            lblRLKLifeAssured2.Visible = True
            lblRLKLife2SumAssured.Visible = True

            lblRLOLifeAssured1.Visible = True
            lblRLOLifeAssured2.Visible = True
            lblRLOLife2SumAssured.Visible = True

            lblSRLifeAssured1.Visible = True
            lblSRLifeAssured2.Visible = True
            lblSRLife2SumAssured.Visible = True

            lblIPLifeAssured1.Visible = True
            lblIPLifeAssured2.Visible = True
            lblIPLife2SumAssured.Visible = True

            lblRBLifeAssured1.Visible = True
            lblRBLifeAssured2.Visible = True
            lblRBLife2SumAssured.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' lastTrue becomes the index of the last True in the leading run of flags. For example, {True,
    ''' True, False} gives 1, and a first flag of False leaves it at 0.
    ''' </summary>
    Private Sub ShowTabPages(ByVal showFlags As Boolean())

        Dim flagCount As Integer = 0
        Dim lastTrue As Integer = 0
        Dim lastTabIndex As Integer = 0

        For flagCount = 0 To showFlags.Length - 1
            If showFlags(flagCount) Then
                lastTrue = flagCount
            Else
                Exit For
            End If
        Next

        ' lastTabIndex starts as the highest index in the tab control.
        lastTabIndex = tabRLS.TabCount - 1

        'Hide results tab unless in mode IRE01
        If _appMode <> "IRE01" Then
            ' Outside "IRE01" mode, a three-page control is treated as having index 3. The hiding
            ' loop then also calls ShowTabPage(3), which matches no Case and does nothing.
            If lastTabIndex = 2 Then
                lastTabIndex = lastTabIndex + 1
            End If
        End If

        ' Pages above lastTrue are hidden from the highest down. Pages from lastTabIndex + 1 up to
        ' lastTrue are shown in ascending order. With 3 pages, not "IRE01" and flags {True,
        ' False}, this hides 3, 2 and 1.
        If lastTabIndex > lastTrue Then
            For flagCount = lastTabIndex To lastTrue + 1 Step -1
                Me.ShowTabPage(flagCount, False)
            Next
        ElseIf lastTabIndex < lastTrue Then
            For flagCount = lastTabIndex + 1 To lastTrue
                Me.ShowTabPage(flagCount, True)
            Next
        End If


    End Sub

    ''' <summary>
    ''' Showing walks pages 0 up to refIndex. Hiding walks from 2 down to refIndex, so refIndex 1
    ''' hides 2 then 1, and a refIndex above 2 hides nothing.
    ''' </summary>
    Private Sub ShowTabPages(ByVal refIndex As Integer, ByVal show As Boolean)
        Dim i As Integer = 0

        If show Then
            For i = 0 To refIndex
                Me.ShowTabPage(i, True)
            Next
        Else
            For i = 2 To refIndex Step -1
                Me.ShowTabPage(i, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Page 0 always follows showPage. Pages 1 and 2 can always be hidden, but are shown only in
    ''' "IRE01" mode. Any other index is ignored.
    ''' </summary>
    Private Sub ShowTabPage(ByVal pageIndex As Integer, ByVal showPage As Boolean)
        Select Case pageIndex
            Case 0 'personal information
                TabPageShowHide(tabRLS, tbpPersonalInformation, showPage)
            Case 1 'risk loadings
                'hide risk loadings tab unless in mode IRE01, fix for personal information tab not showing when switching from general to personal information. 
                If (showPage = False OrElse _appMode = "IRE01") Then
                    TabPageShowHide(tabRLS, tbpRiskLoadings, showPage)

                End If
            Case 2 'calculation results
                'hide results tab unless in mode IRE01
                If (showPage = False OrElse _appMode = "IRE01") Then
                    TabPageShowHide(tabRLS, tbpRiskLoadingsResults, showPage)
                End If
        End Select
    End Sub
#Region " Form and tabs "

    ''' <summary>
    ''' Events are suppressed during setup, so filling combos, populating fields and validating
    ''' startup data do not each trigger a refresh.
    ''' </summary>
    Private Sub FrmRLS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SuppressEvents = True

        Me.WindowState = FormWindowState.Maximized
        ShowCobes()
        FillCombos()
        ConfigureBrokerCommissionOptions()
        PopulateForm()
        ValidateStartupData()
        EnableBrokerCommissionOptions()

        ' Pages 2 and 1 start hidden. The forced refresh below shows page 1 again if the populated
        ' input is valid.
        ShowTabPages(1, False)

        Me.dtLife1DateOfBirth.Focus()
        Me.dtLife1DateOfBirth.SelectAll()

        MainForm.EnableTransferToOnline(False, True)

        ' Events are turned back on before the forced refresh, because RefreshForm returns at once
        ' while SuppressEvents is set.
        SuppressEvents = False

        ' forceRefresh bypasses the snapshot test, so the controls and Calculate button are always
        ' configured once after loading.
        RefreshForm(False, False, True)

    End Sub

    Private Sub FrmRLS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Transfer to Online is turned off as the form closes.
        MainForm.EnableTransferToOnline(False, False)

    End Sub

    Private Sub Control_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbpRiskLoadingsResults.Enter, tbpRiskLoadings.Enter, tbpPersonalInformation.Enter, dtLife2DateOfBirth.Enter, chkLife2IsNonSmoker.Enter, chkIsSecondLife.Enter, dtLife1DateOfBirth.Enter, chkLife1IsNonSmoker.Enter, txtPercentAddLife2.Enter, txtPercentAddLife1.Enter, dtPolicyStartDate.Enter, chkLife1IsMotorcyclist.Enter, chkLife2IsMotorcyclist.Enter, cmdMotorcyclist1.Enter, cmdMotorcyclist2.Enter, txtCalculationBasisAmount.Enter, cmbCalculationBasis.Enter, cmbPremiumFrequency.Enter, cmbIndexationRate.Enter, cmbPolicyTerm.Enter, cmbBenefitBasis.Enter, txtLife2LifeCoverRatio.Enter, txtLife1LifeCoverRatio.Enter, txtLife2SumAssuredLifeCover.Enter, txtLife1SumAssuredLifeCover.Enter, optRLK.Enter, optRLO.Enter, cmdInfoBenefitBasis.Enter, txtPerMilleAddLife1.Enter, txtPerMilleAddLife2.Enter, cmdNonSmoker1.Enter, cmdNonSmoker2.Enter

        Dim typedControl As Control = CType(eventSender, Control)
        ' The help line is looked up in the resources by the control's own name, so renaming a
        ' control changes which entry is shown. This runs even while events are suppressed.
        MainForm.UpdateStatusMessage(RLS_Resources.RLS_Helplines.ResourceManager.GetString(typedControl.Name))

    End Sub
#End Region

#Region " Main quote parameters "

    ' ------------------------------------------------------------
    '   SUBROUTINE          : TextBoxMoney_Enter
    '   PURPOSE             : Set up screen for the money related fields for entry of data.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub TextBoxMoney_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Enter, txtLife2SumAssuredLifeCover.Enter, txtLife1SumAssuredLifeCover.Enter
        ' Entering a money field switches it to DisplayMoneyMode with False, and leaving switches
        ' it back with True. Both are skipped while events are suppressed.
        If Not SuppressEvents Then
            Dim typedControl As TextBox = CType(eventSender, TextBox)
            typedControl.DisplayMoneyMode(DisplayType.AsDouble, False)
        End If
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : TextBoxMoney_Leave
    '   PURPOSE             : Format the data when leaving the controls.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub TextBoxMoney_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCalculationBasisAmount.Leave, txtLife2SumAssuredLifeCover.Leave, txtLife1SumAssuredLifeCover.Leave
        If Not SuppressEvents Then
            Dim typedControl As TextBox = CType(eventSender, TextBox)
            typedControl.DisplayMoneyMode(DisplayType.AsDouble, True)
        End If
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : txtCalculationBasisAmount_KeyPress
    '   PURPOSE             : Ensure that characters entered in the Calculation Basis Amount field
    '                         are numeric.
    '   INPUTS              : sender
    '                       : e
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub txtCalculationBasisAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCalculationBasisAmount.KeyPress

        Dim typedControl As TextBox = CType(sender, TextBox)

        ' Setting e.Handled discards the keystroke before the text box receives it. This field
        ' passes True as NumericCheck's third argument, where the sum assured fields pass False.
        If NumericCheck(e.KeyChar, typedControl.Text, True, typedControl.SelectionLength, typedControl.SelectionStart) = False Then
            e.Handled = True
        End If

    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : SumAssuredLifeCover_KeyPress
    '   PURPOSE             : Ensure that characters entered in the Sum Assured Life Cover fields
    '                         are numeric.
    '   INPUTS              : sender
    '                       : e
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub SumAssuredLifeCover_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife2SumAssuredLifeCover.KeyPress, txtLife1SumAssuredLifeCover.KeyPress

        Dim typedControl As TextBox = CType(sender, TextBox)

        ' The current text, selection length and selection start are passed so NumericCheck can
        ' judge the key against the text as it would be after replacing the selection.
        If NumericCheck(e.KeyChar, typedControl.Text, False, typedControl.SelectionLength, typedControl.SelectionStart) = False Then
            e.Handled = True
        End If

    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : TextBox_GotFocus
    '   PURPOSE             : Provide visual feedback to user, ie. Select contents.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub TextBox_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPercentAddLife2.GotFocus, txtPercentAddLife1.GotFocus, txtCalculationBasisAmount.GotFocus, txtLife2LifeCoverRatio.GotFocus, txtLife1LifeCoverRatio.GotFocus, txtLife2SumAssuredLifeCover.GotFocus, txtLife1SumAssuredLifeCover.GotFocus, txtPerMilleAddLife1.GotFocus, txtPerMilleAddLife2.GotFocus

        If Not SuppressEvents Then
            Dim typedControl As TextBox = CType(eventSender, TextBox)
            ' The whole value is selected on focus, so typing replaces it instead of adding to it.
            typedControl.SelectAll()
        End If

    End Sub
    ' ------------------------------------------------------------
    '   METHOD              : txtLife1LifeCoverRatio_KeyPress
    '   PURPOSE             : Ensure that the life percentage is numeric
    '   INPUTS              : sender
    '                       : e
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub txtLife1LifeCoverRatio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLife1LifeCoverRatio.KeyPress

        ' Uses the same NumericCheck rule, with False, as the sum assured fields.
        If NumericCheck(e.KeyChar, txtLife1LifeCoverRatio.Text, False, txtLife1LifeCoverRatio.SelectionLength, txtLife1LifeCoverRatio.SelectionStart) = False Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtLife1LifeCoverRatio_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLife1LifeCoverRatio.KeyUp
        ' On each key release life 2's ratio is recomputed as 100 minus life 1. For example,
        ' typing "70" shows "30" for life 2.
        If IsNumeric(txtLife1LifeCoverRatio.Text.ToInt32) Then
            txtLife2LifeCoverRatio.Text = (100 - txtLife1LifeCoverRatio.Text.ToInt32).ToString
        End If
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : MaskedTextBox_GotFocus
    '   PURPOSE             : Provide visual feedback to user, ie. Select contents.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub MaskedTextBox_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtLife2DateOfBirth.GotFocus, dtLife1DateOfBirth.GotFocus, dtPolicyStartDate.GotFocus
        ' Each of these date boxes also has its own GotFocus handler, which selects all even while
        ' events are suppressed.
        If Not SuppressEvents Then
            Dim typedControl As MaskedTextBox = CType(eventSender, MaskedTextBox)
            typedControl.SelectAll()
        End If
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : CheckBox_Enter
    '   PURPOSE             : Provide visual feedback to user.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub CheckBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLife2IsNonSmoker.Enter, chkLife1IsNonSmoker.Enter, chkLife1IsMotorcyclist.Enter, chkLife2IsMotorcyclist.Enter
        Dim typedControl As Control = CType(eventSender, Control)
        If Not SuppressEvents Then
            ' The help line is shown only when events are not suppressed, but the highlight colour
            ' is always applied. CheckBox_Leave sets the other colour value.
            MainForm.UpdateStatusMessage(RLS_Resources.RLS_Helplines.ResourceManager.GetString(typedControl.Name))
        End If
        typedControl.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000D)
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : CheckBox_Leave
    '   PURPOSE             : Provide visual feedback to user, ie. Un-highlight the control.
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub CheckBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLife2IsNonSmoker.Leave, chkLife1IsNonSmoker.Leave, chkLife1IsMotorcyclist.Leave, chkLife2IsMotorcyclist.Leave
        Dim typedControl As Control = CType(eventSender, Control)
        typedControl.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
    End Sub

#End Region

#Region " dtLife1DateOfBirth "


    Private Sub dtLifeAssured1DateOfBirth_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtLife1DateOfBirth.GotFocus

        ' Selects all on every focus, with no SuppressEvents check, unlike MaskedTextBox_GotFocus.
        dtLife1DateOfBirth.SelectAll()

    End Sub

    ''' <summary>
    ''' Each keystroke refreshes the form and marks the date as changed, so the next successful
    ''' validation rebuilds the policy term range.
    ''' </summary>
    Private Sub dtLife1DateOfBirth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtLife1DateOfBirth.TextChanged

        If Not SuppressEvents Then
            RefreshForm(True, True, False)
            _dobChanged = True
        End If

    End Sub

    Private Sub dtLifeAssured1DateOfBirth_Validating(ByVal sender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtLife1DateOfBirth.Validating

        If Not SuppressEvents Then

            ' Setting Cancel to True in Validating keeps focus in the date box until it passes.
            ' The incoming value is kept unless a branch below overrides it.
            Dim cancelEvent As Boolean = eventArgs.Cancel
            Dim quoteInput As RLS_Input = GetQuoteInput()
            Dim result As ValidationResult = RLS_Rules.IsValid_DateOfBirthLife1(quoteInput)

            If result.IsValid Then

                cancelEvent = False
                lblLifeAssured1AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife1.ToString
                chkIsSecondLife.Enabled = True
                ' The policy terms are rebuilt only after an edit. Tabbing through an unchanged
                ' valid date skips SetUpPolicyTerm, and the flag is cleared once the rebuild has
                ' run.
                If _dobChanged Then
                    ' SetUpPolicyTerm runs before the refresh, so the refresh sees the new term.
                    ' Its combo selection change also raises cmbPolicyTerm_SelectedIndexChanged.
                    SetUpPolicyTerm(quoteInput)
                    RefreshForm(True, True, False)
                    _dobChanged = False
                End If
            Else
                ' An invalid date blanks the age and disables the second-life checkbox until a
                ' valid date is entered.
                cancelEvent = True
                ShowResult(result)
                lblLifeAssured1AgeAtCommencement.Text = String.Empty
                chkIsSecondLife.Enabled = False
                dtLife1DateOfBirth.SelectAll()
            End If

            eventArgs.Cancel = cancelEvent

        End If

    End Sub

    Private Sub chkLifeAssured1IsNonSmoker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLife1IsNonSmoker.CheckedChanged
        ' Each smoker or motorcyclist change resets broker commission and clears ratings.
        ' RefreshForm still skips the work while events are suppressed.
        RefreshForm(True, True, False)
    End Sub

    Private Sub chkLifeAssured1IsMotorcyclist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLife1IsMotorcyclist.CheckedChanged
        RefreshForm(True, True, False)
    End Sub

#End Region

#Region " chkIsSecondLife / dtLife2DateOfBirth "

    Private Sub chkIsDualLife_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsSecondLife.CheckedChanged
        ' Life 2 controls are set up first, and their resets may raise refreshes of their own. The
        ' refresh below then runs with the final state.
        If chkIsSecondLife.Checked Then
            Call EnabledSecondLife(True)
        Else
            Call EnabledSecondLife(False)
        End If
        RefreshForm(True, True, False)
    End Sub

    Private Sub dtLifeAssured2DateOfBirth_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtLife2DateOfBirth.GotFocus

        dtLife2DateOfBirth.SelectAll()

    End Sub

    Private Sub dtLifeAssured2DateOfBirth_Validating(ByVal sender As System.Object, ByVal EventArgs As System.ComponentModel.CancelEventArgs) Handles dtLife2DateOfBirth.Validating

        If Not SuppressEvents Then

            ' There is no change flag for life 2, so every successful validation rebuilds the
            ' policy term range, even for an unchanged date.
            Dim cancelEvent As Boolean = EventArgs.Cancel
            Dim quoteInput As RLS_Input = GetQuoteInput()
            Dim result As ValidationResult = RLS_Rules.IsValid_DateOfBirthLife2(quoteInput)

            If result.IsValid Then

                cancelEvent = False
                lblLifeAssured2AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife2.ToString
                SetUpPolicyTerm(quoteInput)
                RefreshForm(True, True, False)
            Else
                ' On failure focus stays in the field and life 2's age is blanked. The second-life
                ' checkbox stays as it is.
                cancelEvent = True
                ShowResult(result)
                lblLifeAssured2AgeAtCommencement.Text = String.Empty
                dtLife2DateOfBirth.SelectAll()
            End If

            EventArgs.Cancel = cancelEvent

        End If

    End Sub

    Private Sub chkLifeAssured2IsNonSmoker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLife2IsNonSmoker.CheckedChanged
        RefreshForm(True, True, False)
    End Sub

    Private Sub chkLifeAssured2IsMotorcyclist_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLife2IsMotorcyclist.CheckedChanged
        RefreshForm(True, True, False)
    End Sub


#End Region

#Region " dtPolicyStartDate "

    Private Sub dtPolicyStartDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.GotFocus

        dtPolicyStartDate.SelectAll()

    End Sub

    Private Sub dtPolicyStartDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPolicyStartDate.TextChanged
        ' A start date edit clears output, including broker commission, and disables Calculate at
        ' once without a full refresh. Validating later restores the state through a forced
        ' refresh.
        If Not SuppressEvents Then
            ClearCalculationOutput(True)
            MainForm.EnableCalculation(False)
        End If
    End Sub

    ' ------------------------------------------------------------
    '   SUBROUTINE          : dtPolicyStartDate_Validating
    '   PURPOSE             : Validate the Start Date.
    '                       : Will be called before the LostFocus event.
    '                       : Used to validate a control before the control loses the focus
    '   INPUTS              : Sender -- The control raising a reaction.
    '                         e      -- arguments of a Windows event, including focus changing events
    '                                   in windows forms
    '   RETURNS             : 
    '   NOTES               : None
    ' ------------------------------------------------------------
    Private Sub dtPolicyStartDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtPolicyStartDate.Validating

        If Not SuppressEvents Then

            Dim cancelEvent As Boolean = e.Cancel

            Dim quoteInput As RLS_Input = GetQuoteInput()
            Dim result As ValidationResult = RLS_Rules.IsValid_PolicyStartDate(quoteInput)

            If result.IsValid Then

                cancelEvent = False
                ' The refresh is forced, so it runs even when the input matches the snapshot.
                ' Broker commission is kept, and ages of zero are shown blank.
                RefreshForm(False, True, True)
                lblLifeAssured1AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife1.BlankForZero()
                lblLifeAssured2AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife2.BlankForZero()

            Else

                cancelEvent = True
                ShowResult(result)
                ' A rejected date is replaced by the default start date in day-month-year form
                ' with two-digit day and month.
                dtPolicyStartDate.Text = GetDefaultPolicyStartDate.ToString("dd-MM-yyyy")
                ' quoteInput is read again, because the first read held the rejected date and the
                ' ages must reflect the replacement.
                quoteInput = GetQuoteInput()
                lblLifeAssured1AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife1.BlankForZero()
                lblLifeAssured2AgeAtCommencement.Text = quoteInput.AgeAtCommencementLife2.BlankForZero()
                dtPolicyStartDate.Focus()
                dtPolicyStartDate.SelectAll()

            End If

            e.Cancel = cancelEvent

        End If

    End Sub

#End Region

#Region " cmbCalculationBasis "

    Private Sub cmbCalculationBasis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculationBasis.SelectedIndexChanged

        ' Amounts are cleared before the refresh, so the refresh and validation see empty fields
        ' under the new basis.
        Call ResetControlValues()
        RefreshForm(True, True, False)

    End Sub

#End Region

#Region " txtCalculationBasisAmount "

    Private Sub txtCalculationBasisAmount_Validating(ByVal sender As System.Object, ByVal EventArgs As System.ComponentModel.CancelEventArgs) Handles txtCalculationBasisAmount.Validating

        ' The result is shown but Cancel is never set, so focus may leave the field even when the
        ' amount is invalid.
        If Not SuppressEvents Then

            Dim quoteInput As RLS_Input = GetQuoteInput()

            Dim result As ValidationResult = RLS_Rules.IsValid_CalculationBasisAmount(quoteInput)

            ShowResult(result)

            RefreshForm(True, True, False)

        End If

    End Sub

    Private Sub txtCalculationBasisAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCalculationBasisAmount.TextChanged

        ' This has no SuppressEvents check of its own and relies on RefreshForm's early return
        ' while events are suppressed.
        RefreshForm(True, True, False)

    End Sub

#End Region

#Region " cmbPremiumFrequency "
    Private Sub cmbPremiumFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPremiumFrequency.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub
#End Region

#Region " cmbBenefitBasis "

    Private Sub cmbBenefitBasis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBenefitBasis.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub

#End Region

#Region " cmbPolicyTerm "
    Private Sub cmbPolicyTerm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPolicyTerm.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub
#End Region

#Region " cmbIndexationRate "
    Private Sub cmbIndexationRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIndexationRate.SelectedIndexChanged
        RefreshForm(True, True, False)
    End Sub
#End Region

#Region " txtLife1LifeCoverRatio / txtLife2LifeCoverRatio "
    ' ------------------------------------------------------------
    '   SUBROUTINE          : txtLife1LifeCoverRatio_Validating
    '   PURPOSE             : Validate the Life cover ratio 
    '                       : Will be called before the LostFocus event.
    '                       : Used to validate a control before the control loses the focus
    '   INPUTS              : Sender -- The control raising a reaction.
    '                         e      -- arguments of a Windows event, including focus changing events
    '                                   in windows forms
    '   RETURNS             : 
    '   NOTES               : None
    ' ------------------------------------------------------------
    Private Sub txtLife1LifeCoverRatio_Validating(ByVal sender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1LifeCoverRatio.Validating

        If Not SuppressEvents Then

            ' Life 2's ratio is set before the rule runs, so the check sees both shares of the
            ' split. For example, 65 gives 35.
            txtLife2LifeCoverRatio.Text = (100 - txtLife1LifeCoverRatio.Text.ToInt32).ToString

            Dim quoteInput As RLS_Input = GetQuoteInput()
            Dim result As ValidationResult = RLS_Rules.IsValid_LifeCoverRatioLife1(quoteInput)

            ShowResult(result)

            RefreshForm(True, True, False)

        End If

    End Sub

    ' ------------------------------------------------------------
    '   SUBROUTINE          : txtLife2LifeCoverRatio_Validating
    '   PURPOSE             : Validate the Life cover ratio 
    '                       : Will be called before the LostFocus event.
    '                       : Used to validate a control before the control loses the focus
    '   INPUTS              : Sender -- The control raising a reaction.
    '                         e      -- arguments of a Windows event, including focus changing events
    '                                   in windows forms
    '   RETURNS             : 
    '   NOTES               : None
    ' ------------------------------------------------------------
    Private Sub txtLife2LifeCoverRatio_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLife2LifeCoverRatio.Validating
        ' Life 2's ratio only triggers a refresh here and is not validated by its own rule.
        RefreshForm(True, True, False)
    End Sub

#End Region

#Region " txtLife1SumAssuredLifeCover "

    Private Sub txtLife1SumAssuredLifeCover_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLife1SumAssuredLifeCover.TextChanged
        ' Returning early keeps copies made under suppression, such as in ResetLifeCovers, from
        ' refreshing the form.
        If SuppressEvents Then
            Exit Sub
        End If

        RefreshForm(True, True, False)
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : txtLife1SumAssuredLifeCover_Validating
    '   PURPOSE             : Validate the Sum Assured Life Cover.
    '                       : Will be called before the LostFocus event.
    '                       : Used to validate a control before the control loses the focus
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub txtLife1SumAssuredLifeCover_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife1SumAssuredLifeCover.Validating

        If Not SuppressEvents Then
            Dim quoteInput As RLS_Input = GetQuoteInput()

            ' As with the other amount fields, the result is shown but the field does not keep
            ' focus when invalid.
            Dim result As ValidationResult = RLS_Rules.IsValid_LifeCoverAmountLife1(quoteInput)

            ShowResult(result)

            RefreshForm(True, True, False)
        End If
    End Sub

#End Region


#Region " txtLife2SumAssuredLifeCover "

    Private Sub txtLife2SumAssuredLifeCover_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLife2SumAssuredLifeCover.TextChanged
        If SuppressEvents Then
            Exit Sub
        End If

        RefreshForm(True, True, False)
    End Sub
    ' ------------------------------------------------------------
    '   SUBROUTINE          : txtLife2SumAssuredLifeCover_Validating
    '   PURPOSE             : Validate the Sum Assured Life Cover.
    '                       : Will be called before the LostFocus event.
    '                       : Used to validate a control before the control loses the focus
    '   INPUTS              : eventSender
    '                       : eventArgs
    '   RETURNS             : 
    ' ------------------------------------------------------------
    Private Sub txtLife2SumAssuredLifeCover_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLife2SumAssuredLifeCover.Validating

        If Not SuppressEvents Then
            Dim quoteInput As RLS_Input = GetQuoteInput()

            ' Life 2's amount is checked by its own rule and otherwise follows the same
            ' show-and-refresh steps as life 1.
            Dim result As ValidationResult = RLS_Rules.IsValid_LifeCoverAmountLife2(quoteInput)

            ShowResult(result)

            RefreshForm(True, True, False)
        End If

    End Sub

#End Region

#Region " optRLK / optRLO "

    Private Sub optRLK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRLK.CheckedChanged

        ' This handler also fires when optRLK is unchecked, which happens when optRLO is selected.
        If SuppressEvents Then
            Exit Sub
        End If

        ' The product calculated follows the option: checked selects RLK, and unchecked selects
        ' RLO.
        If optRLK.Checked Then
            optRLO.Checked = False
            Me.ProductId = Calculator_Types.Calc_RLK
        Else
            optRLK.Checked = False
            Me.ProductId = Calculator_Types.Calc_RLO
        End If

        ' The choice is captured before clearing, because ClearRatedCalculationOutput changes
        ' optRLK.
        Dim rloChosen As Boolean = Not optRLK.Checked
        ClearRatedCalculationOutput()
        ' Clearing the output selects optRLK, so a choice of optRLO is applied again afterwards.
        If rloChosen Then
            optRLO.Checked = True
        End If

    End Sub

#End Region

End Class
End Namespace

' Manages control state and event handling for the SKV quote form: it enables, disables, resets
' and colours inputs and result cells, and validates user entries. Most checks build a fresh
' SKV_Input snapshot with GetQuoteInput and pass it to an IsValid_ or IsAllowed_ rule. A failed
' check calls ShowResult, clears the offending input and refocuses it. A passed check calls
' EnableCalculation. Rider availability flows from ShowCorrectRiderOptions into the two RefreshCDB
' methods and ends in CheckPolicyRiders. Edits that invalidate results go through ControlChange,
' and the shared SuppressEvents flag lets the Load handler fill controls without triggering the
' text and validation handlers.
Imports System.ComponentModel
Imports SyraNor.Quotes
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.TalriLia.Products.SKV
Imports SyraNor.Quotes.TalriLia.Products.SKV.SKV_Rules
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Products.SKV.SKV_Resources
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace Products.SKV
Partial Friend Class FrmSKV
    Inherits QuoteForm

    ''' <summary>
    ''' Gets the selected SKV_Occupation.
    ''' </summary>
    ''' <remarks>When no item has been selected a 'blank' occupation is returned.</remarks>
    Private Function GetSelectedOccupation(cmbOcc As ComboBox) As OccupationSKV
        Dim selectedCover As OccupationSKV = Nothing

        ' SelectedIndex is -1 when nothing is chosen, so the cast is attempted only for a real
        ' selection. In the unselected case a newly constructed OccupationSKV is returned, so
        ' callers get an object rather than Nothing.
        If cmbOcc.SelectedIndex >= 0 Then
            ' CType throws an InvalidCastException unless the selected item is an OccupationSKV,
            ' so the combo passed in must be filled with OccupationSKV items.
            selectedCover = CType(cmbOcc.SelectedItem, OccupationSKV)
        Else
            selectedCover = New OccupationSKV
        End If

        Return selectedCover
    End Function


    ''' <summary>
    ''' Sets the default occupation of the 1st life.
    ''' If DOB changes and under 18 years then
    ''' Occupation is set to Schuler (Student)
    ''' Otherwise 
    '''	 If teh default occupation then
    ''' 	 set it to default
    ''' </summary>
    Private Sub SetLife1DefaultOccupations(quoteInput As SKV_Input)
        ' Needed to avoiding resetting occupation when other values are being changed
        If _hasDOB1Changed Then
            ' Below 18 the occupation text is forced to the student label whatever was chosen
            ' before. For example, age 17 gives the student label, while age 18 falls through to
            ' the default-occupation check.
            If quoteInput.AgeAtCommencementLife1 < 18 Then
                cmbLife1Occupation.Text = SKV_Labels.Student
            Else
                ' SKV_Labels.DefaultOccupationIndex is a resource string, so it must hold a valid
                ' integer or Convert.ToInt32 throws. The same number is compared with the
                ' occupation id and then used as the list index. Index and text are re-applied
                ' only when the current occupation already has the default id.
                If quoteInput.LifeAssured1.OccupationDetails.OccupationId = Convert.ToInt32(SKV_Labels.DefaultOccupationIndex) Then
                    cmbLife1Occupation.SelectedIndex = Convert.ToInt32(SKV_Labels.DefaultOccupationIndex)
                    cmbLife1Occupation.Text = SKV_Labels.DefaultOccupationString
                End If
            End If

            ' Put back to false once completed so no need to recheck
            ' Until DOB changes again
            _hasDOB1Changed = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the default occupation of the 2nd life.
    ''' If DOB changes and under 18 years then
    ''' Occupation is set to Schuler (Student)
    ''' Otherwise 
    '''  If the default occupation then
    ''' 	 set it to default
    ''' </summary>
    Private Sub SetLife2DefaultOccupations(quoteInput As SKV_Input)

        ' Needed to avoiding resetting occupation when other values are being changed
        If _hasDOB2Changed Then
            ' Applies the same age-18 rule and default-occupation handling as
            ' SetLife1DefaultOccupations, using the second life's age, occupation and combo.
            If quoteInput.AgeAtCommencementLife2 < 18 Then
                cmbLife2Occupation.Text = SKV_Labels.Student
            Else
                If quoteInput.LifeAssured2.OccupationDetails.OccupationId = Convert.ToInt32(SKV_Labels.DefaultOccupationIndex) Then
                    cmbLife2Occupation.SelectedIndex = Convert.ToInt32(SKV_Labels.DefaultOccupationIndex)
                    cmbLife2Occupation.Text = SKV_Labels.DefaultOccupationString
                End If
            End If

            ' Put back to false once completed so no need to recheck
            ' Until DOB changes again
            _hasDOB2Changed = False
        End If
    End Sub

    
    ''' <summary>
    ''' Colours each result and premium-adjustment cell from the current selections: &amp;H80000011
    ''' marks a column not applicable and &amp;HC0FFFF is the normal background. It also blanks the
    ''' text of not-applicable LTC and GFV cells. Index 0 on an LLDB or CDB combo marks its column
    ''' not applicable. Only BackColor and some Text values change; nothing is recalculated.
    ''' </summary>
    Private Sub ShowResultsApplicableOnly()
        ' With a single-life quote every second-life column gets the not-applicable background.
        ' Only the LTC and GFV premium-adjustment texts are blanked; the other second-life cells
        ' keep their text.
        If chkIsDualLife.CheckState = CheckState.Unchecked Then
            'Change background to indicate column not applicable for calc result
            ctlSecondLifeResults.BackColor = ColorTranslator.FromOle(&H80000011)
            ctlSecondDDResults.BackColor = ColorTranslator.FromOle(&H80000011)
            txtSecondLTCResults.BackColor = ColorTranslator.FromOle(&H80000011)
            txtSecondGFVResults.BackColor = ColorTranslator.FromOle(&H80000011)
            ctlSecondLifePremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            ctlSecondDDPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            txtSecondLTCPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            txtSecondGFVPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            'Also show blank field
            txtSecondLTCPremAdj.Text = String.Empty
            txtSecondGFVPremAdj.Text = String.Empty
        Else
            If cmbLife2LLDB.SelectedIndex = 0 Then
                'Change background for column to indicate not applicable for calc result
                txtSecondLTCResults.BackColor = ColorTranslator.FromOle(&H80000011)
                txtSecondLTCPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
                'Also show blank field
                txtSecondLTCPremAdj.Text = String.Empty
                txtSecondLTCResults.Text = String.Empty
            Else
                'Restore background
                txtSecondLTCResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                txtSecondLTCPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            End If

            ' The GFV column is marked not applicable only when both the CDB combo is at index 0
            ' and the typed CDB sum converts to zero. CDB can be entered through either control
            ' depending on the calculation basis (see ShowCDBComboBoxes), so combo index 0 with a
            ' non-zero typed sum keeps the column active.
            If cmbLife2CDB.SelectedIndex = 0 And euroStringToDouble(txtLife2SumAssuredCDB.Text) = 0.0 Then
                'Change background for column to indicate not applicable for calc result
                txtSecondGFVResults.BackColor = ColorTranslator.FromOle(&H80000011)
                txtSecondGFVPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
                'Also show blank field
                txtSecondGFVPremAdj.Text = String.Empty
                txtSecondGFVResults.Text = String.Empty
            Else
                'Restore background
                txtSecondGFVResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                txtSecondGFVPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            End If

            ' Cover option index 2 greys the life-cover column and index 1 greys the DD column.
            ' Each branch changes only the column it names. Any other index restores all four
            ' cells to the normal background.
            If cmbLife2CoverOption.SelectedIndex = 2 Then
                '-- Set to IA
                ctlSecondLifeResults.BackColor = ColorTranslator.FromOle(&H80000011)
                ctlSecondLifePremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            ElseIf cmbLife2CoverOption.SelectedIndex = 1 Then
                '-- Set to DD
                ctlSecondDDResults.BackColor = ColorTranslator.FromOle(&H80000011)
                ctlSecondDDPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            Else
                ctlSecondLifeResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                ctlSecondLifePremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                ctlSecondDDResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                ctlSecondDDPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            End If
        End If

        ' The first-life checks below run for both single-life and dual-life quotes.
        If cmbLife1LLDB.SelectedIndex = 0 Then
            'Change background for column to indicate not applicable for calc result
            txtFirstLTCResults.BackColor = ColorTranslator.FromOle(&H80000011)
            txtFirstLTCPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            'Also show blank field
            txtFirstLTCPremAdj.Text = String.Empty
            txtFirstLTCResults.Text = String.Empty
        Else
            'Restore background
            txtFirstLTCResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            txtFirstLTCPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
        End If

        If cmbLife1CDB.SelectedIndex = 0 And euroStringToDouble(txtLife1SumAssuredCDB.Text) = 0.0 Then
            'Change background for column to indicate not applicable for calc result
            txtFirstGFVResults.BackColor = ColorTranslator.FromOle(&H80000011)
            txtFirstGFVPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
            'Also show blank field
            txtFirstGFVPremAdj.Text = String.Empty
            txtFirstGFVResults.Text = String.Empty
        Else
            'Restore background
            txtFirstGFVResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            txtFirstGFVPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
        End If

        ' The WOP column follows the Enabled state of cmbLife1WOP, which ShowCorrectRiderOptions
        ' sets from IsAllowed_WaiverOfPremium. That method has to run first for these colours to
        ' match the current rules.
        If cmbLife1WOP.Enabled = False Then
            'Change background for column to indicate not applicable for calc result
            txtWOPResults.BackColor = ColorTranslator.FromOle(&H80000011)
            txtWOPPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
        Else
            'Restore Background
            txtWOPResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            txtWOPPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
        End If

        If cmbLife1CoverOption.SelectedIndex = 2 Then
            '-- Set to IA
            ctlFirstLifeResults.BackColor = ColorTranslator.FromOle(&H80000011)
            ctlFirstLifePremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
        ElseIf cmbLife1CoverOption.SelectedIndex = 1 Then
            '-- Set to DD
            ctlFirstDDResults.BackColor = ColorTranslator.FromOle(&H80000011)
            ctlFirstDDPremAdj.BackColor = ColorTranslator.FromOle(&H80000011)
        Else
            ctlFirstLifeResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            ctlFirstLifePremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            ctlFirstDDResults.BackColor = ColorTranslator.FromOle(&HC0FFFF)
            ctlFirstDDPremAdj.BackColor = ColorTranslator.FromOle(&HC0FFFF)
        End If

    End Sub

    ''' <summary>
    ''' Checks the premium rule against a fresh snapshot of the form. On failure the amount is
    ''' cleared and focused so the user must enter it again, and EnableCalculation runs only when
    ''' the rule passes.
    ''' </summary>
    Private Sub ValidatePremium()
        Dim quoteInput As SKV_Input = GetQuoteInput()
        Dim result As ValidationResult = IsValid_Premium(quoteInput)

        If result.IsValid Then
            EnableCalculation()
        Else
            ShowResult(result)

            txtCalculationBasisAmount.Text = String.Empty
            txtCalculationBasisAmount.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True for a disabled box and for any box outside the four named cases, so those never
    ''' block focus changes. Validation has two stages: the cover's own rule runs first, and the
    ''' accelerated-cover rule runs only if the first stage passed. The return value is the outcome
    ''' of the last rule whose result was kept.
    ''' </summary>
    Private Function ValidateSumsAssured(valueTextBox As TextBox) As Boolean
        If valueTextBox.Enabled = False Then Return True

        Dim quoteInput As SKV_Input = GetQuoteInput()
        Dim result As ValidationResult

        ' Dispatch depends on the control's Name string. A text box renamed in the designer would
        ' fall into Case Else and skip validation without any error.
        Select Case valueTextBox.Name
            Case "txtLife1SumAssuredLifeCover"
                result = IsValid_FirstLifeCover(quoteInput)
            Case "txtLife1SumAssuredSeriousIllness"
                result = IsValid_FirstSICover(quoteInput)
            Case "txtLife2SumAssuredLifeCover"
                result = IsValid_SecondLifeCover(quoteInput)
            Case "txtLife2SumAssuredSeriousIllness"
                result = IsValid_SecondSICover(quoteInput)
            Case Else
                ' Do not handle any input not specified above
                Return True
        End Select

        If result.IsValid Then
            Select Case valueTextBox.Name
                Case "txtLife1SumAssuredLifeCover"
                    result = IsValid_FirstAcceleratedCover(quoteInput)
                Case "txtLife1SumAssuredSeriousIllness"
                    ' For a serious-illness box, the accelerated-cover result replaces the
                    ' first-stage result only when the same life already has a life-cover sum
                    ' above zero. With no life cover the accelerated rule is still called, but its
                    ' return value is not assigned, so the first-stage result stands.
                    If quoteInput.Life1SumAssuredLifeCover > 0 Then
                        result = IsValid_FirstAcceleratedCover(quoteInput)
                    Else
                        IsValid_FirstAcceleratedCover(quoteInput)
                    End If
                Case "txtLife2SumAssuredLifeCover"
                    result = IsValid_SecondAcceleratedCover(quoteInput)
                Case "txtLife2SumAssuredSeriousIllness"
                    If quoteInput.Life2SumAssuredLifeCover > 0 Then
                        result = IsValid_SecondAcceleratedCover(quoteInput)
                    Else
                        IsValid_SecondAcceleratedCover(quoteInput)
                    End If
            End Select
        End If

        ' ShowResult is called for valid and invalid outcomes alike, so it receives passing
        ' results too.
        ShowResult(result)

        If result.IsValid Then
            EnableCalculation()
        Else
            ' Clearing the text keeps the rejected figure out of the next GetQuoteInput snapshot,
            ' and focus goes back to the box for re-entry.
            valueTextBox.Text = String.Empty
            valueTextBox.Focus()
        End If

        Return result.IsValid
    End Function

    ''' <summary>
    ''' Enables the second life's personal-data controls, its LLDB combo, occupation and cover
    ''' option, and sets both lives' total benefits ratios to "1". Calculation basis index 1 enables
    ''' the second life's CDB text box; any other basis enables the CDB combo. The second life's
    ''' sum-assured and serious-illness-ratio boxes are left disabled by this method.
    ''' </summary>
    Private Sub Enable2ndLife()
        dtLifeAssured2DateOfBirth.Enabled = True
        lblLifeAssured2DateOfBirth.Enabled = True
        lblLifeAssured2AgeAtCommencement.Enabled = True
        lblLifeAssured2IsNonSmoker.Enabled = True
        chkLifeAssured2IsNonSmoker.Enabled = True
        cmdLifeAssured2NonSmoker.Enabled = True
        lblLifeAssured2Gender.Enabled = True
        cmbLifeAssured2Gender.Enabled = True

        txtLife2TotalBenefitsRatio.Enabled = True
        txtLife2TotalBenefitsRatio.Text = "1"
        txtLife1TotalBenefitsRatio.Enabled = True
        txtLife1TotalBenefitsRatio.Text = "1"

        cmbLife2LLDB.Enabled = True

        If cmbCalculationBasis.SelectedIndex = 1 Then
            txtLife2SumAssuredCDB.Enabled = True
        Else
            cmbLife2CDB.Enabled = True
        End If

        lblOccupationLife2.Enabled = True
        cmbLife2Occupation.Enabled = True
        cmbLife2CoverOption.Enabled = True


        txtLife2SumAssuredLifeCover.Enabled = False
        txtLife2SumAssuredSeriousIllness.Enabled = False

        txtLife2SeriousIllnessRatio.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears each second-life input to blank or index 0 before disabling it, so a later
    ''' GetQuoteInput sees no leftover second-life values. It also blanks and disables the first
    ''' life's total benefits ratio, which Enable2ndLife turns on together with the second life's.
    ''' </summary>
    Private Sub Disable2ndLife()
        txtLifeAssured2AgeAtCommencement.Text = String.Empty
        chkLifeAssured2IsNonSmoker.Checked = False
        cmbLifeAssured2Gender.SelectedIndex = 0
        cmbLife2CoverOption.SelectedIndex = 0
        txtLife2TotalBenefitsRatio.Text = String.Empty
        txtLife2SumAssuredLifeCover.Text = String.Empty
        txtLife2LifeCoverRatio.Text = String.Empty
        txtLife2SumAssuredSeriousIllness.Text = String.Empty
        txtLife2SeriousIllnessRatio.Text = String.Empty

        dtLifeAssured2DateOfBirth.Text = String.Empty
        dtLifeAssured2DateOfBirth.Enabled = False

        lblLifeAssured2DateOfBirth.Enabled = False
        lblLifeAssured2AgeAtCommencement.Enabled = False
        lblLifeAssured2IsNonSmoker.Enabled = False
        chkLifeAssured2IsNonSmoker.Enabled = False
        cmdLifeAssured2NonSmoker.Enabled = False
        lblLifeAssured2Gender.Enabled = False
        cmbLifeAssured2Gender.Enabled = False
        txtLife2LifeCoverRatio.Enabled = False
        txtLife2SeriousIllnessRatio.Enabled = False

        cmbLife2LLDB.SelectedIndex = 0
        cmbLife2LLDB.Enabled = False
        cmbLife2CDB.SelectedIndex = 0
        cmbLife2CDB.Enabled = False

        txtLife2SumAssuredCDB.Enabled = False

        ' Unlike the other combos, the occupation returns to DefaultOccupationIndex and
        ' DefaultOccupationText rather than to index 0.
        cmbLife2Occupation.SelectedIndex = DefaultOccupationIndex
        cmbLife2Occupation.Text = DefaultOccupationText
        cmbLife2Occupation.Enabled = False
        lblOccupationLife2.Enabled = False
        cmbLife2CoverOption.Enabled = False
        txtLife2SumAssuredLifeCover.Enabled = False
        txtLife2TotalBenefitsRatio.Enabled = False
        txtLife2LifeCoverRatio.Enabled = False
        txtLife2SumAssuredSeriousIllness.Enabled = False
        txtLife2SeriousIllnessRatio.Enabled = False
        txtLife1TotalBenefitsRatio.Enabled = False
        txtLife1TotalBenefitsRatio.Text = String.Empty

        ' These percentage, per-mille and CDB-percent boxes are only disabled here; their text is
        ' not cleared.
        txtLife2Percent.Enabled = False
        txtLife2PerMille.Enabled = False
        txtLife2MillYears.Enabled = False
        txtLife2SeriousIllnessPercent.Enabled = False
        txtLife1CDBPercent.Enabled = False
    End Sub

    ''' <summary>
    ''' Calculation basis index 1 shows the CDB combos and hides the CDB sum text boxes; any other
    ''' basis does the reverse. When the text boxes are shown, a combo selection above 0 is reset to
    ''' 0 so a hidden combo cannot keep a CDB choice. The second life's CDB controls are touched
    ''' only when dual life is checked.
    ''' </summary>
    Private Sub ShowCDBComboBoxes()
        Dim showComboBoxes As Boolean = cmbCalculationBasis.SelectedIndex = 1

        txtLife1SumAssuredCDB.Visible = Not showComboBoxes
        cmbLife1CDB.Visible = showComboBoxes

        If Not showComboBoxes AndAlso cmbLife1CDB.SelectedIndex > 0 Then cmbLife1CDB.SelectedIndex = 0

        If chkIsDualLife.Checked Then
            txtLife2SumAssuredCDB.Visible = Not showComboBoxes
            cmbLife2CDB.Visible = showComboBoxes

            If Not showComboBoxes AndAlso cmbLife2CDB.SelectedIndex > 0 Then cmbLife2CDB.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Text whose integer value exceeds checkLimit is cleared. For example, with a limit of 99,
    ''' "120" empties the box while "99" stays. Output is cleared in either case.
    ''' </summary>
    Private Sub ValueChanged(valueControl As TextBox, checkLimit As Integer)
        If valueControl.Text.ToInt32 > checkLimit Then
            valueControl.Text = String.Empty
        End If

        ' A changed value always forces a quote recalculation.
        ClearCalculationOutput(True)
    End Sub

    ''' <summary>
    ''' ConfigureControls and the two reset calls run before ShowCDBComboBoxes, so the CDB
    ''' visibility for the new basis is applied last. Basis index 0 disables the amount input. Index
    ''' 2 unchecks whole-of-life and clears and locks the policy term. Any other basis leaves the
    ''' term blank and locked while whole-of-life is checked, and otherwise writes 20 into it on
    ''' each call, replacing any typed term.
    ''' </summary>
    Private Sub CalculationBaseChanged(resetControls As Boolean)
        ConfigureControls()
        ResetFirstLifeCoverControls(resetControls)
        ResetSecondLifeCoverControls(resetControls)

        If resetControls Then txtCalculationBasisAmount.Text = String.Empty

        ShowCDBComboBoxes()

        If cmbCalculationBasis.SelectedIndex = 0 Then
            lblCalculationBasisAmount.Enabled = False
            txtCalculationBasisAmount.Enabled = False
        Else
            lblCalculationBasisAmount.Enabled = True
            txtCalculationBasisAmount.Enabled = True
        End If

        If cmbCalculationBasis.SelectedIndex = 2 Then
            chkWholeOfLife.Enabled = False
            chkWholeOfLife.Checked = False
            txtPolicyTerm.Text = String.Empty
            txtPolicyTerm.Enabled = False
            lblPolicyTerm.Enabled = False
            lblWholeOfLife.Enabled = False
        Else
            If chkWholeOfLife.CheckState = CheckState.Checked Then
                txtPolicyTerm.Text = String.Empty
                txtPolicyTerm.Enabled = False
            Else
                txtPolicyTerm.Enabled = True
                txtPolicyTerm.Text = 20.ToString
                txtPolicyTerm.Enabled = True
            End If
            chkWholeOfLife.Enabled = True
            lblPolicyTerm.Enabled = True
            lblWholeOfLife.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Common reaction to an edit. It disables calculation in the main form, calls ShowTabPages
    ''' with the next page index and False, clears the calculation output, then refreshes the rider
    ''' notes. For example, ControlChange(0) passes 1 to ShowTabPages.
    ''' </summary>
    Private Sub ControlChange(controlTabPageIndex As Integer)
        MainForm.EnableCalculation(False)
        ShowTabPages(controlTabPageIndex + 1, False)
        ClearCalculationOutput(True)
        CheckPolicyRiders()
    End Sub

    ''' <summary>
    ''' Enables each rider combo from its IsAllowed_ rule and resets a disabled combo to index 0, so
    ''' a rider that stops being allowed is also deselected. The shared LLDB label is enabled when
    ''' either life's LLDB is allowed. CDB handling is delegated to the two Refresh methods.
    ''' CheckPolicyRiders runs last because it reads the combo indexes set here.
    ''' </summary>
    Private Sub ShowCorrectRiderOptions(quoteInput As SKV_Input)

        ' fetch the latest values from the form if a quote input has not been passed in
        If quoteInput Is Nothing Then quoteInput = Me.GetQuoteInput()

        lblLifeAssured1Benefits.Enabled = True
        cmbLife1LLDB.Enabled = IsAllowed_LifeLongDisabilityBenefitLife1(quoteInput)
        If Not cmbLife1LLDB.Enabled Then
            cmbLife1LLDB.SelectedIndex = 0
        End If
        cmbLife1WOP.Enabled = IsAllowed_WaiverOfPremium(quoteInput)
        lblWaiverOfPremium.Enabled = cmbLife1WOP.Enabled
        If Not cmbLife1WOP.Enabled Then
            cmbLife1WOP.SelectedIndex = 0
        End If

        lblLifeAssured2Benefits.Enabled = quoteInput.IsDualLife
        cmbLife2LLDB.Enabled = IsAllowed_LifeLongDisabilityBenefitLife2(quoteInput)
        If Not cmbLife2LLDB.Enabled Then
            cmbLife2LLDB.SelectedIndex = 0
        End If
        lblLifeLongDisabilityBenefit.Enabled = cmbLife1LLDB.Enabled OrElse cmbLife2LLDB.Enabled

        RefreshCDBFirstLife(quoteInput)
        RefreshCDBSecondLife(quoteInput)

        CheckPolicyRiders()
    End Sub

    ''' <summary>
    ''' When CDB is allowed, calculation basis 1 makes the combo the visible, enabled input and
    ''' hides the text box; any other basis does the reverse. When CDB is not allowed both controls
    ''' are disabled but their visibility is left unchanged.
    ''' </summary>
    Private Sub RefreshCDBFirstLife(quoteInput As SKV_Input)

        ' fetch the latest values from the form if a quote input has not been passed in
        If quoteInput Is Nothing Then quoteInput = Me.GetQuoteInput()

        Dim cdbAllowed As Boolean = IsAllowed_ChronicDisabilityBenefitLife1(quoteInput)

        If cdbAllowed Then
            Dim showComboBoxes As Boolean = quoteInput.CalculationBasis = 1

            cmbLife1CDB.Visible = showComboBoxes
            cmbLife1CDB.Enabled = showComboBoxes

            txtLife1SumAssuredCDB.Visible = Not showComboBoxes
            txtLife1SumAssuredCDB.Enabled = Not showComboBoxes
        Else
            cmbLife1CDB.Enabled = False
            txtLife1SumAssuredCDB.Enabled = False
        End If

        ' The combo is reset to index 0 only when the snapshot reports a CDB choice and the combo
        ' has just been disabled.
        If quoteInput.HasLife1CDB AndAlso Not cmbLife1CDB.Enabled Then cmbLife1CDB.SelectedIndex = 0


        If txtLife1SumAssuredCDB.Enabled Then
            ' _CriticalIllness1stLifeIsDirty is a one-shot flag. When the text box is enabled
            ' again the earlier entry is cleared once and the flag is reset, so later refreshes
            ' keep what the user types.
            If _CriticalIllness1stLifeIsDirty Then
                ' Turned back on again so they must enter a value.
                txtLife1SumAssuredCDB.Text = String.Empty
                _CriticalIllness1stLifeIsDirty = False
            End If

        Else
            ' These Sums Assured are only reset when the corresponding textboxes are hidden.
            ' Only check the QuoteInput class values here, don't check the textbox values.
            ' This avoids locking the inputs controls next to the SI textboxes in some circumstances.
            If quoteInput.Life1SumAssuredCDB > 0 Then
                txtLife1SumAssuredCDB.Text = String.Empty
            End If
        End If
        ' The euro symbol copies the text box's final Visible and Enabled state, so these lines
        ' must stay after every change made above.
        ctlCDB1EuroSymbol.Visible = txtLife1SumAssuredCDB.Visible
        ctlCDB1EuroSymbol.Enabled = txtLife1SumAssuredCDB.Enabled

    End Sub

    ''' <summary>
    ''' Applies the same rules as RefreshCDBFirstLife to the second life's CDB combo, text box, euro
    ''' symbol and _CriticalIllness2ndLifeIsDirty flag.
    ''' </summary>
    Private Sub RefreshCDBSecondLife(quoteInput As SKV_Input)

        ' fetch the latest values from the form if a quote input has not been passed in
        If quoteInput Is Nothing Then quoteInput = Me.GetQuoteInput()

        Dim cdbAllowed As Boolean = IsAllowed_ChronicDisabilityBenefitLife2(quoteInput)

        If cdbAllowed Then
            Dim showComboBoxes As Boolean = quoteInput.CalculationBasis = 1
            cmbLife2CDB.Visible = showComboBoxes
            cmbLife2CDB.Enabled = showComboBoxes

            txtLife2SumAssuredCDB.Visible = Not showComboBoxes
            txtLife2SumAssuredCDB.Enabled = Not showComboBoxes

        Else
            cmbLife2CDB.Enabled = False
            txtLife2SumAssuredCDB.Enabled = False
        End If

        If quoteInput.HasLife2CDB AndAlso Not cmbLife2CDB.Enabled Then cmbLife2CDB.SelectedIndex = 0

        If txtLife2SumAssuredCDB.Enabled Then
            If _CriticalIllness2ndLifeIsDirty Then
                ' Turned back on again so they must enter a value.
                txtLife2SumAssuredCDB.Text = String.Empty
                _CriticalIllness2ndLifeIsDirty = False
            End If

        Else
            ' These Sums Assured are only reset when the corresponding textboxes are hidden.
            ' Only check the QuoteInput class values here, don't check the textbox values.
            ' This avoids locking the inputs controls next to the SI textboxes in some circumstances.
            If quoteInput.Life2SumAssuredCDB > 0 Then
                txtLife2SumAssuredCDB.Text = String.Empty
            End If
        End If

        ctlCDB2EuroSymbol.Visible = txtLife2SumAssuredCDB.Visible
        ctlCDB2EuroSymbol.Enabled = txtLife2SumAssuredCDB.Enabled
    End Sub

    ''' <summary>
    ''' Both notes are hidden first, so neither shows while the second tab page is absent from
    ''' SSTab1. When that page is present, exactly one of the two notes is shown.
    ''' </summary>
    Private Sub CheckPolicyRiders()
        lblPolicyRidersSelectedNote.Visible = False
        lblPolicyRidersNotSelectedNote.Visible = False

        If SSTab1.TabPages.Contains(_SSTab1_TabPage2) Then

            If chkIsDualLife.Checked Then

                ' The negated AndAlso chain is True when any listed combo is at index 1, and the
                ' OrElse adds the second life's CDB combo. For example, only cmbLife2CDB at index
                ' 1 still shows the selected note. The single-life branch checks only life 1's
                ' LLDB, WOP and CDB combos.
                lblPolicyRidersSelectedNote.Visible = Not ((cmbLife1LLDB.SelectedIndex <> 1) AndAlso _
                                        (cmbLife2LLDB.SelectedIndex <> 1) AndAlso _
                                        (cmbLife1WOP.SelectedIndex <> 1) AndAlso _
                                        (cmbLife1CDB.SelectedIndex <> 1)) OrElse _
                                        (cmbLife2CDB.SelectedIndex = 1)

            Else

                lblPolicyRidersSelectedNote.Visible = Not ((cmbLife1LLDB.SelectedIndex <> 1) AndAlso _
                                        (cmbLife1WOP.SelectedIndex <> 1)) OrElse _
                                        (cmbLife1CDB.SelectedIndex = 1)

            End If

            lblPolicyRidersNotSelectedNote.Visible = Not lblPolicyRidersSelectedNote.Visible
        End If
    End Sub

    ''' <summary>
    ''' SuppressEvents stays True for the whole setup, so handlers that test it, such as the date
    ''' handlers below, skip while controls are filled. The second-life controls are enabled or
    ''' cleared from StartInputData before PopulateForm writes values. ConfigureControls and
    ''' CheckTabVisibility then run on the populated form.
    ''' </summary>
    Private Sub FrmSKV_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        SuppressEvents = True
        modSharedFunctionality.Localize(Me)
        FillCombos()
        ShowCobes()
        ConfigureBrokerCommissionOptions()
        EnableBrokerCommissionOptions()

        If StartInputData.IsDualLife Then
            Enable2ndLife()
        Else
            Disable2ndLife()
        End If

        PopulateForm()
        ConfigureControls()
        CheckTabVisibility()
        dtPolicyStartDate.Focus()
        dtPolicyStartDate.SelectAll()
        SuppressEvents = False
    End Sub

    ''' <summary>
    ''' Turns off the main form's transfer-to-online option when this form closes.
    ''' </summary>
    Private Sub FrmSKV_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MainForm.EnableTransferToOnline(False, False)
    End Sub

    ''' <summary>
    ''' Shared Enter handler for the listed combos and text boxes. It looks up the label for the
    ''' entered control's Tag and shows it as the main form's status message; casting to Control
    ''' covers both control kinds.
    ''' </summary>
    Private Sub control_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtLife1LifeCoverRatio.Enter, _
            txtLife2TotalBenefitsRatio.Enter, txtLife1TotalBenefitsRatio.Enter, cmbLife1CoverOption.Enter, _
            cmbLife2CoverOption.Enter, txtLife2SeriousIllnessRatio.Enter, txtLife2LifeCoverRatio.Enter, _
            txtLife1SeriousIllnessRatio.Enter, cmbLife1CDB.Enter, cmbLife1LLDB.Enter, cmbLife2LLDB.Enter, _
            cmbLife1WOP.Enter, cmbLife2CDB.Enter, cmbLifeAssured1Gender.Enter, txtLifeAssured1AgeAtCommencement.Enter, _
            cmbLifeAssured2Gender.Enter, txtLifeAssured2AgeAtCommencement.Enter, cmbPremiumFrequency.Enter, _
            txtPolicyTerm.Enter, cmbCalculationBasis.Enter
        Dim senderControl As Control = CType(eventSender, Control)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(senderControl.Tag))
    End Sub

    ''' <summary>
    ''' Check boxes get the same status message and a highlight background on entry; Checkbox_Leave
    ''' sets a different background when focus leaves.
    ''' </summary>
    Private Sub CheckBox_Enter(eventSender As Object, eventArgs As EventArgs) Handles chkLifeAssured1IsNonSmoker.Enter, _
            chkLifeAssured2IsNonSmoker.Enter, chkWholeOfLife.Enter
        Dim senderCheckBox As CheckBox = CType(eventSender, CheckBox)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(senderCheckBox.Tag))
        senderCheckBox.BackColor = ColorTranslator.FromOle(&H8000000D)
    End Sub

    Private Sub Checkbox_Leave(eventSender As Object, e As EventArgs) Handles chkLifeAssured1IsNonSmoker.Leave, _
            chkLifeAssured2IsNonSmoker.Leave, chkWholeOfLife.Leave
        Dim senderCheckBox As CheckBox = CType(eventSender, CheckBox)
        senderCheckBox.BackColor = ColorTranslator.FromOle(&H8000000F)
    End Sub

    ''' <summary>
    ''' The CDB money boxes also switch to DisplayType.AsDouble on entry so the figure can be
    ''' edited.
    ''' </summary>
    Private Sub FormatMoneyField_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtLife1SumAssuredCDB.Enter, _
            txtLife2SumAssuredCDB.Enter
        Dim senderTextBox As TextBox = CType(eventSender, TextBox)
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(senderTextBox.Tag))
        modExtensionMethods.DisplayMoneyMode(senderTextBox, modEnums.DisplayType.AsDouble, False)
    End Sub

    ''' <summary>
    ''' Selecting all text on focus means typing replaces the whole date.
    ''' </summary>
    Private Sub dtPolicyStartDate_GotFocus(sender As Object, e As EventArgs) Handles dtPolicyStartDate.GotFocus
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(dtPolicyStartDate.Tag))
        dtPolicyStartDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Any start-date edit invalidates results through ControlChange(0), except while events are
    ''' suppressed during load.
    ''' </summary>
    Private Sub dtPolicyStartDate_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles dtPolicyStartDate.TextChanged
        If SuppressEvents Then Exit Sub
        ControlChange(0)
    End Sub

    ''' <summary>
    ''' A valid date refreshes both age boxes from the snapshot. An invalid date shows the result
    ''' and resets the text to the default start date in dd-MM-yyyy format. The snapshot is then
    ''' rebuilt, because the earlier one still holds the rejected date, so the ages shown come from
    ''' the reset date.
    ''' </summary>
    Private Sub dtPolicyStartDate_Validating(eventSender As Object, eventArgs As CancelEventArgs) Handles dtPolicyStartDate.Validating
        If SuppressEvents Then Exit Sub

        Dim quoteInput As SKV_Input = GetQuoteInput()
        Dim result As ValidationResult = IsValid_PolicyStartDate(quoteInput)

        If result.IsValid Then
            EnableCalculation()
            txtLifeAssured1AgeAtCommencement.Text = modExtensionMethods.BlankForZero(quoteInput.AgeAtCommencementLife1)
            txtLifeAssured2AgeAtCommencement.Text = modExtensionMethods.BlankForZero(quoteInput.AgeAtCommencementLife2)
        Else
            ShowResult(result)
            dtPolicyStartDate.Text = SyraNor.Quotes.QuariNia.SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate().ToString("dd-MM-yyyy")
            quoteInput = GetQuoteInput()
            txtLifeAssured1AgeAtCommencement.Text = modExtensionMethods.BlankForZero(quoteInput.AgeAtCommencementLife1)
            txtLifeAssured2AgeAtCommencement.Text = modExtensionMethods.BlankForZero(quoteInput.AgeAtCommencementLife2)
            dtPolicyStartDate.Focus()
            dtPolicyStartDate.SelectAll()
        End If
    End Sub

    Private Sub dtLifeAssured1DateOfBirth_GotFocus(sender As Object, e As EventArgs) Handles dtLifeAssured1DateOfBirth.GotFocus
        MainForm.UpdateStatusMessage(modSharedFunctionality.GetLabelForTag(dtLifeAssured1DateOfBirth.Tag))
        dtLifeAssured1DateOfBirth.SelectAll()
    End Sub

    ''' <summary>
    ''' Clears the age box, then validates the dates and then the occupation class. Only when both
    ''' pass are dual life and the benefits hint enabled and rider options and dynamic availability
    ''' refreshed; otherwise ControlChange(0) invalidates results. EnableCalculation runs on every
    ''' unsuppressed change.
    ''' </summary>
    Private Sub dtLifeAssured1DateOfBirth_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles dtLifeAssured1DateOfBirth.TextChanged
        If SuppressEvents Then Exit Sub

        txtLifeAssured1AgeAtCommencement.Text = String.Empty

        Dim result As ValidationResult
        Dim quoteInput As SKV_Input = GetQuoteInput()

        result = IsValid_DatesLife1(quoteInput)

        If result.IsValid Then
            result = IsValid_OccupationLife1(quoteInput.LifeAssured1.OccupationDetails.OccupationClass)

            If result.IsValid Then
                chkIsDualLife.Enabled = True
                lblClickOnSKVforBenefits.Visible = True
                ShowCorrectRiderOptions(quoteInput)
                AvailabilityOfDynamic(quoteInput)
            Else
                ControlChange(0)
            End If
        Else
            ControlChange(0)
        End If

        EnableCalculation()

        ' Records whether the text differs from the last validated date of birth.
        ' SetLife1DefaultOccupations acts only while this flag is True and clears it afterwards.
        _hasDOB1Changed = _lastValidatedDOB1 <> dtLifeAssured1DateOfBirth.Text
    End Sub


End Class
End Namespace

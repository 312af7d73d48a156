' Drives one quote window for the RLS product family: it creates and shows the form, runs
' calculations through the shared calculator, and handles saving, closing, printing and transfer
' online. CalculateQuote is the main path. It calculates the standard offer from the form's inputs
' and resets those inputs to underwriting bounds when the output fails validation. For rated cases
' it then builds offer 1 and the rated offer 2, each from a fresh standard calculation, and
' finally calculates the alternate RLS/MIRL quote. All quote state lives on the form held in
' _quoteForm, so ShowQuoteForm must run before any member that touches the form, and
' CloseQuoteForm clears it.
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.TalriLia.Products.RLS
Imports SyraNor.Quotes.QuotationXpress

Namespace Products.RLS

''' <summary>
''' Implements IQuoteController for the RLS and RLS_MIRL calculator types; one instance manages at
''' most one open FrmRLS at a time.
''' </summary>
Friend Class RLS_Controller
    Implements Interfaces.IQuoteController

#Region "Fields"

    ''' <summary>
    ''' Set by the constructor and overwritten by SaveQuote with the product id of the saved inputs,
    ''' so ProductId and ProductDisplayName follow the last save.
    ''' </summary>
    Private _productId As Calculator_Types
    ''' <summary>
    ''' Nothing until ShowQuoteForm runs and again after CloseQuoteForm closes the window; most
    ''' members dereference it without a check.
    ''' </summary>
    Private _quoteForm As FrmRLS
    ''' <summary>
    ''' Read once, when the controller is constructed.
    ''' </summary>
    Private _appMode As String = modSharedFunctionality.GetAppMode()

#End Region

    Public ReadOnly Property ProductId() As Enums.Calculator_Types Implements Interfaces.IQuoteController.ProductId
        Get
            Return Me._productId
        End Get
    End Property

    Public ReadOnly Property ProductDisplayName() As String Implements Interfaces.IQuoteController.ProductDisplayName
        Get
            ' The display name is derived from the controller's product id, not from the product
            ' currently selected on the form.
            Return RLS_Rules.GetProductDisplayName(Me.ProductId)
        End Get
    End Property

    Public ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.PolicyOwner
        Get
            ' Guards the contact properties so callers can query them before a form exists or
            ' after it has been closed.
            If Me._quoteForm Is Nothing Then
                Return Nothing
            End If
            ' Returns the owner from the inputs the form was opened or last saved with, not from
            ' the unsaved field values.
            Return Me._quoteForm.StartInputData.PolicyOwner
        End Get
    End Property

    Public ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_1
        Get
            If Me._quoteForm Is Nothing Then
                Return Nothing
            End If
            Return Me._quoteForm.StartInputData.LifeAssured1
        End Get
    End Property

    Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_2
        Get
            If Me._quoteForm Is Nothing Then
                Return Nothing
            End If
            Return Me._quoteForm.StartInputData.LifeAssured2
        End Get
    End Property

    Public Property DisplayMessages() As Boolean Implements Interfaces.IQuoteController.DisplayMessages

    ''' <summary>
    ''' Chains to the private constructor first so the DisplayMessages default is set before the
    ''' product id is stored.
    ''' </summary>
    Public Sub New(ByVal productId As Calculator_Types)
        Me.New()
        Me._productId = productId
    End Sub

    Private Sub New()
        ' Messages are shown by default; callers can turn this off, which silences only the
        ' normal-path and output-check messages in this class.
        Me.DisplayMessages = True
    End Sub

    Public Function IsPrintingAllowed() As Boolean Implements Interfaces.IQuoteController.IsPrintingAllowed
        'placeholder to allow printing
        Return True
    End Function

    Public Function IsTransferToOnlineAllowed() As Boolean Implements Interfaces.IQuoteController.IsTransferToOnlineAllowed
        ' Defers to the shared application setting, so this controller adds no product-specific
        ' rule.
        Return modSharedFunctionality.GetAllowTransferToOnline()
    End Function

    ''' <summary>
    ''' Each call creates a new form and replaces the reference to any previous one.
    ''' </summary>
    Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements Interfaces.IQuoteController.ShowQuoteForm
        Me._quoteForm = New FrmRLS
        Dim quoteData As RLS_Input

        ' A quote id of 0 means a new, unsaved quote built with default inputs for this product;
        ' any other id loads the stored quote.
        If quoteId = 0 Then
            quoteData = New RLS_Input(Me.ProductId)
        Else
            quoteData = modDataAccess.RLS_QuoteGet(quoteId, Me.ProductId)
        End If

        ' The same input object becomes both the start data, used to detect unsaved changes on
        ' close and save, and the last calculation data.
        Me._quoteForm.StartInputData = quoteData
        Me._quoteForm.LastCalculationInputData = quoteData
        ' The form takes its product id from the loaded data, which can differ from the
        ' controller's id when a stored quote is opened.
        Me._quoteForm.ProductId = quoteData.ProductId
        Me._quoteForm.MdiParent = parentForm
        Me._quoteForm.MainForm = parentForm
        Me._quoteForm.Show()
    End Sub

    Public Sub SetBrokerCommission(ByVal optionCode As CommissionOptions) Implements Interfaces.IQuoteController.SetBrokerCommission
        ' Requires ShowQuoteForm to have run; with no form this member fails on the Nothing
        ' reference.
        Me._quoteForm.BrokerCommissionCode = optionCode
    End Sub

    Public Sub SuppressEvents(ByVal suppress As Boolean) Implements Interfaces.IQuoteController.SuppressEvents
        ' Also set directly by CloseQuoteForm around its change check.
        Me._quoteForm.SuppressEvents = suppress
    End Sub

    ''' <summary>
    ''' Always recalculates from the form's current field values, so each offer starts from the same
    ''' standard basis.
    ''' </summary>
    Private Function CalculateStandardOffer() As RLS_Quote
        Dim StandardOfferForm As RLS_Input = Me._quoteForm.GetQuoteInput
        Return Me.CallCalculate(StandardOfferForm)
    End Function

    ''' <summary>
    ''' Builds the inputs for offer 1: the standard offer is recalculated and, when its output is
    ''' out of bounds, replaced by the reset quote before the mode and offer are switched.
    ''' </summary>
    Private Function GetPropertiesOffer1() As RLS_Input
        Dim StandardResults As RLS_Quote = Me.CalculateStandardOffer()
        If (StandardResults.OutputValidationResult.IsValid = False) Then
            ' StandardResults is passed ByRef, so after this call it holds the recalculated quote
            ' whose inputs were pulled back within bounds.
            Me.ResetStandardUserInputs(StandardResults)
        End If
        ' Offer 1 is calculated on the calculation basis amount rather than the standard mode.
        StandardResults.Input.CalculationMode = RLSCalculationMode.CalculationBasisAmount
        StandardResults.Input.CalculationOffer = OfferOptions.Offer1
        Return StandardResults.Input
    End Function

    Private Sub CalculateOffer1()
        ' Shown in the form's main output area; the two False flags are the same ones
        ' CalculateQuote uses for the standard offer.
        Me._quoteForm.DisplayCalculationOutput(Me.CallCalculate(Me.GetPropertiesOffer1()), False, False)
    End Sub

    ''' <summary>
    ''' Builds the inputs for the rated offer 2; ShowMessages is False when printing so the print
    ''' path stays silent.
    ''' </summary>
    Private Function GetPropertiesOffer2(ByVal ShowMessages As Boolean) As RLS_Input
        Dim StandardResults As RLS_Quote = Me.CalculateStandardOffer()
        If StandardResults.OutputValidationResult.IsValid = False Then
            ' After the reset, StandardResults is the recalculated quote, so the premium copied
            ' into the basis amount comes from the in-bounds calculation.
            Me.ResetStandardUserInputs(StandardResults)
            StandardResults.Input.CalculationBasis = RLSCalculationBasis.SumAssured
            StandardResults.Input.CalculationBasisAmount = StandardResults.Output.RegularPremium
            ' Both covers are cleared so the next calculation derives sums assured from the
            ' premium instead of keeping the old covers.
            StandardResults.Input.Life1LifeCover = 0
            StandardResults.Input.Life2LifeCover = 0

        End If

        StandardResults.Input.CalculationMode = RLSCalculationMode.SumAssured
        StandardResults.Input.CalculationOffer = OfferOptions.Rated
        ' Rated calculation in sum assured mode; its result replaces StandardResults, and the
        ' inputs returned below come from this result.
        StandardResults = Me.CallCalculate(StandardResults.Input)

        If StandardResults.InputValidationResult.IsValid = True Then
            If StandardResults.OutputValidationResult.IsValid = False Then
                If ShowMessages = True Then modSharedFunctionality.ShowResult(StandardResults.OutputValidationResult, 0, 1, 0)
                ' Adjusts the returned inputs in place, changing the mode, basis and covers, only
                ' when inputs pass validation but the rated output does not.
                Me.ResetRatedSumAssuredInputs(StandardResults.Input, StandardResults.Output)
            End If
        End If

        Return StandardResults.Input
    End Function

    Private Sub CalculateOffer2()
        ''Calculate rated offer
        Dim ratedOfferQuote As RLS_Quote = Me.CallCalculate(Me.GetPropertiesOffer2(True))
        ' Calculates a second time from the inputs the first result carries, and that second
        ' result is the one checked and shown.
        ratedOfferQuote = Me.CallCalculate(ratedOfferQuote.Input)
        ' Offer 2 is displayed only when both input and output validation pass; otherwise the form
        ' keeps whatever it showed before.
        If ratedOfferQuote.InputValidationResult.IsValid = True And ratedOfferQuote.OutputValidationResult.IsValid = True Then
            Me._quoteForm.DisplayCalculationOutput(ratedOfferQuote, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Returns True whenever the standard inputs pass validation, even if the output had to be
    ''' reset; False only when input validation fails.
    ''' </summary>
    Public Function CalculateQuote() As Boolean Implements Interfaces.IQuoteController.CalculateQuote
        Dim methodResult As Boolean = False
        Dim standardResults As RLS_Quote = Me.CalculateStandardOffer()
        ' Recorded before any validation, so the last calculation data is updated even when this
        ' method returns False.
        Me._quoteForm.LastCalculationInputData = standardResults.Input

        ''Check the result: if OK, proceed to calculate offer 1 and 2
        If (standardResults.InputValidationResult.IsValid = True) Then
            If (standardResults.OutputValidationResult.IsValid = True) Then    ''Normal calculation
                ' Only this normal-path message respects DisplayMessages; the out-of-bounds and
                ' invalid-input messages below are always shown.
                If (Me.DisplayMessages = True) Then modSharedFunctionality.ShowResult(standardResults.OutputValidationResult)
                Me._quoteForm.DisplayCalculationOutput(standardResults, False, False)
                ' Stored before ProcessProductOption, which may overwrite it with the recalculated
                ' RLS quote when the form has switched from RLS to MIRL.
                Me._quoteForm.CurrentStandardQuote = standardResults
                ' Offers 1 and 2 exist only for rated cases; each recalculates the standard offer
                ' itself instead of reusing standardResults.
                If (standardResults.Input.IsRated = True) Then
                    Me.CalculateOffer1()
                    Me.CalculateOffer2()
                End If
                Me.ProcessProductOption(standardResults.Input.ProductId)
                methodResult = True
            Else        ''Standard cover is out of underwriting bounds
                modSharedFunctionality.ShowResult(standardResults.OutputValidationResult, 0, 1, 0)
                ' standardResults is replaced with the reset and recalculated quote, so what
                ' follows stores and shows the in-bounds figures.
                Me.ResetStandardUserInputs(standardResults)
                Me._quoteForm.CurrentStandardQuote = standardResults
                Me._quoteForm.DisplayCalculationOutput(standardResults, False, False)
                If standardResults.Input.IsRated = True Then
                    Me.CalculateOffer1()
                    Me.CalculateOffer2()
                End If
                Me.ProcessProductOption(standardResults.Input.ProductId)
                methodResult = True
            End If
        Else        ''Standard cover is outside input validation
            ' Nothing is displayed or stored on the form when inputs are invalid; only the
            ' validation messages are shown.
            modSharedFunctionality.ShowResult(standardResults.InputValidationResult, 0, 0, 1)
            methodResult = False
        End If

        Return methodResult
    End Function

    ''' <summary>
    ''' Shows the print options dialog, prints the chosen offers, then hides the busy indicator and
    ''' disposes the dialog whether or not anything was printed.
    ''' </summary>
    Public Sub PrintQuote(ByVal broker As Broker) Implements Interfaces.IQuoteController.PrintQuote
        Dim printOptions As Printing.frmPrintOptions

        printOptions = Me.SetupPrintOptionsForm()
        Me.PrintOffers(printOptions, broker)
        printOptions.MainForm.ShowBusyGIF(False)
        printOptions.Dispose()
        printOptions = Nothing
    End Sub

    ''' <summary>
    ''' Returns False only when the user cancels or chooses to save and the save does not complete;
    ''' with no open form it returns True.
    ''' </summary>
    Public Function CloseQuoteForm() As Boolean Implements Interfaces.IQuoteController.CloseQuoteForm
        Dim methodResult As Boolean = True
        If (Not Me._quoteForm Is Nothing) Then
            Dim closeTheForm As Boolean = True
            Dim result As DialogResult
            Dim currentInputs As RLS_Input

            'Set suppressing of chart and label update
            Me._quoteForm.SuppressEvents = True

            ''Get current input field values
            currentInputs = Me._quoteForm.GetQuoteInput

            ' Inputs that fail validation cannot be saved, so the form closes without asking and
            ' those unsaved values are dropped.
            If RLS_Rules.IsValidQuoteInput(currentInputs).IsValid = True Then
                'Is quote data different than the original data from when this form was first populated

                If Not Me._quoteForm.StartInputData.IsEqual(currentInputs) Then
                    Dim msg As String = modSharedFunctionality.GetLabelForTag(506)
                    result = MessageBox.Show(msg, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Select Case result
                        Case Windows.Forms.DialogResult.Yes
                            ' If SaveQuote returns False, for example when the save dialog is left
                            ' without confirming, the form stays open.
                            closeTheForm = Me.SaveQuote(False)
                        Case Windows.Forms.DialogResult.No
                            closeTheForm = True
                        Case Windows.Forms.DialogResult.Cancel
                            closeTheForm = False
                    End Select
                End If
            Else
                closeTheForm = True
            End If

            If closeTheForm = True Then
                ' The form is closed and disposed, and the field is cleared so the contact
                ' properties return Nothing afterwards.
                Me._quoteForm.Close()
                Me._quoteForm.Dispose()
                Me._quoteForm = Nothing
            Else
                'Stop suppressing of chart and label update
                Me._quoteForm.SuppressEvents = False
                methodResult = False
            End If
        End If
        Return methodResult
    End Function

    ''' <summary>
    ''' Returns True only when data was actually written; an unchanged existing quote, an
    ''' unconfirmed dialog or invalid inputs return False.
    ''' </summary>
    Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements Interfaces.IQuoteController.SaveQuote

        Dim methodResult As Boolean = False
        Dim validationResults As ValidationResult
        Dim quoteInputs As RLS_Input = Me._quoteForm.GetQuoteInput()
        ' Updated before validation, so a failed save still changes the controller's product id to
        ' the form's current product.
        Me._productId = quoteInputs.ProductId

        ' Clearing the reference, name, description and client id sends the inputs down the
        ' new-quote path below, so a copy is stored instead of an overwrite.
        If saveAsNew = True Then
            quoteInputs.QuoteRef = 0
            quoteInputs.QuoteName = String.Empty
            quoteInputs.QuoteDescription = String.Empty
            quoteInputs.ClientId = 0
        End If

        validationResults = RLS_Rules.IsValidQuoteInput(quoteInputs)

        If validationResults.IsValid = True Then
            ' A reference of 0 marks a quote that has not been stored yet, so the name and
            ' description come from the save dialog.
            If quoteInputs.QuoteRef = 0 Then
                'New quote
                Dim saveForm As New frmOpen
                saveForm.FormMode = modEnums.MODE.SAVEFORM

                saveForm.MainForm = Me._quoteForm.MainForm
                saveForm.Init()
                saveForm.ShowDialog()
                ' Data is saved only when the dialog's LastAction is 1; any other value leaves
                ' methodResult False.
                If saveForm.LastAction = 1 Then
                    quoteInputs.QuoteName = saveForm.QuoteName
                    quoteInputs.QuoteDescription = saveForm.QuoteDescription
                    modDataAccess.RLS_QuoteSave(quoteInputs)
                    methodResult = True
                End If
                saveForm.Dispose()
            Else
                'Existing quote
                If Me._quoteForm.StartInputData.IsEqual(quoteInputs) = False Then
                    If modSharedFunctionality.OverwriteQuoteData() = True Then
                        modDataAccess.RLS_QuoteSave(quoteInputs)
                        methodResult = True
                    End If
                End If
            End If

            If methodResult = True Then
                'update quote form params
                Me._quoteForm.StartInputData = quoteInputs
                Me._quoteForm.Text = quoteInputs.QuoteName & " - " & quoteInputs.QuoteDescription
            End If
        Else
            modSharedFunctionality.ShowResult(validationResults, 0, 0, 1)
        End If

        Return methodResult
    End Function

    ''' <summary>
    ''' Sends the current calculated quote online, using the client details now on the form, after a
    ''' Yes/No confirmation.
    ''' </summary>
    Public Sub TransferToOnline(ByVal broker As Broker) Implements Interfaces.IQuoteController.TransferToOnline
        Dim quoteResult As RLS_Quote

        quoteResult = Me._quoteForm.CurrentStandardQuote
        ' When a quote that started as RLS has been switched to MIRL, ProcessProductOption keeps
        ' the RLS quote in CurrentStandardQuote, so the MIRL figures are taken from the alternate
        ' slot set while RLS was selected.
        If Me._quoteForm.StartInputData.ProductId = Enums.Calculator_Types.RLS And Me._quoteForm.ProductId = Enums.Calculator_Types.RLS_MIRL Then
            quoteResult = Me._quoteForm.CurrentAlternateQuote
        End If

        ' Nothing is sent if no quote has been calculated for the chosen slot yet.
        If Not quoteResult Is Nothing Then
            Dim newQuoteInput As RLS_Input = Me._quoteForm.GetQuoteInput()

            ' The contacts are copied from the live form fields so the transfer carries edits made
            ' after the last calculation.
            quoteResult.Input.PolicyOwner = newQuoteInput.PolicyOwner
            quoteResult.Input.LifeAssured1 = newQuoteInput.LifeAssured1
            quoteResult.Input.LifeAssured2 = newQuoteInput.LifeAssured2

            Dim msg As String = RLS_Resources.RLS_Helplines.TransferToOnline
            Dim result As DialogResult

            result = MessageBox.Show(msg, "SyraNor", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = Windows.Forms.DialogResult.Yes Then
                Dim continueResult As String()
                ' The result is used as two strings: index 0 fills the retrieval box and index 1
                ' the link box of the confirmation window.
                continueResult = modSharedFunctionality.TransferQuoteToOnline(quoteResult, broker)
                Dim frm As New frmRetrieval
                frm.txtRetrieval.Text = continueResult(0)
                frm.txtLink.Text = continueResult(1)
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub

#Region "PrintOptions"

    ''' <summary>
    ''' Builds, but does not show, the print options dialog, enabling each offer only where the
    ''' form's print settings allow it.
    ''' </summary>
    Private Function SetupPrintOptionsForm() As Printing.frmPrintOptions
        Dim frmPrint As New Printing.frmPrintOptions
        Dim currentInputs As RLS_Input = Me._quoteForm.GetQuoteInput()

        ' The print type choice is hidden and the PIB options are always offered for this product.
        frmPrint.ShowPrintType = False
        frmPrint.MainForm = Me._quoteForm.MainForm

        Dim printOptionsSettings As Printing.PrintOfferSettings = Me._quoteForm.GetPrintOfferSettings()
        frmPrint.ShowOffer1 = printOptionsSettings.IsPrintingAllowedOffer1
        frmPrint.ShowOffer2 = printOptionsSettings.IsPrintingAllowedOffer2
        frmPrint.ShowOffer3 = printOptionsSettings.IsPrintingAllowedOffer3

        frmPrint.ShowPIBOptions = True

        Return frmPrint
    End Function

    ''' <summary>
    ''' Nothing is printed unless the dialog returns OK; each selected offer is recalculated from
    ''' the form's current inputs and printed separately.
    ''' </summary>
    Private Sub PrintOffers(ByRef printOptions As Printing.frmPrintOptions, ByVal broker As Broker)
        Dim result As DialogResult


        result = printOptions.ShowDialog(Me._quoteForm)
        ''Identify to show modalform 
        ''and identify which to PRINT and which to NOT
        If result = Windows.Forms.DialogResult.OK Then
            Me._quoteForm.MainForm.UpdateStatusBusy()
            Dim Calculation_Result As RLS_Quote
            Dim input As RLS_Input = Me._quoteForm.GetQuoteInput
            ' The standard offer is forced back to standard mode and offer, whatever the form's
            ' current settings, and is skipped entirely if its inputs fail validation.
            If printOptions.PrintStandardOffer = True Then
                input.CalculationOffer = OfferOptions.Standard
                input.CalculationMode = RLSCalculationMode.Standard
                Calculation_Result = Me.CallCalculate(input)
                If Calculation_Result.InputValidationResult.IsValid = True Then
                    If (Calculation_Result.OutputValidationResult.IsValid = True) Then
                        ' Prints from the inputs; the calculated quote is used only to decide
                        ' whether the inputs need resetting first.
                        Me.CallPrint(Calculation_Result.Input, broker, printOptions.GetPrintData)
                    Else
                        'recalculate the standard offer with default ranges
                        Me.CheckForStandardRecalc(Calculation_Result, False)
                        Me.CallPrint(Calculation_Result.Input, broker, printOptions.GetPrintData)
                    End If
                End If
            End If
            If printOptions.PrintOffer1 = True Then
                ' GetPropertiesOffer1 and GetPropertiesOffer2 each repeat the standard
                ' calculation, so printing all three offers calculates the standard offer three
                ' times.
                Me.CallPrint(Me.GetPropertiesOffer1(), broker, printOptions.GetPrintData)
            End If
            If printOptions.PrintOffer2 = True Then
                Me.CallPrint(Me.GetPropertiesOffer2(False), broker, printOptions.GetPrintData)
            End If
            Me._quoteForm.MainForm.UpdateStatusNormal()
        End If
    End Sub

    'Checks if the quoteInput and quoteOutput values are within the boundary values defined by the rules
    Private Function IsValidQuoteOutputCheck(ByVal quoteStandardOutput As RLS_Output, ByVal quoteStandardInput As RLS_Input) As Boolean
        Dim validationResult As QuariNia.Validation.ValidationResult

        validationResult = RLS_Rules.IsValidQuoteOutput(quoteStandardOutput, quoteStandardInput)
        If validationResult.IsValid = True Then
            If Me.DisplayMessages = True Then modSharedFunctionality.ShowResult(validationResult, 1, 2, 0)
        Else
            If Me.DisplayMessages = True Then modSharedFunctionality.ShowResult(validationResult)
        End If
        Return validationResult.IsValid

    End Function

    'Computes quoteInput calculation and sets to defaults input values if not within underwriting ranges
    Private Function CalculateQuoteForced(ByVal quoteInput As RLS_Input) As RLS_Quote
        Dim quoteResults As RLS_Quote

        quoteResults = Me.CallCalculate(quoteInput)
        If Not quoteResults.OutputValidationResult.IsValid = True Then
            ' quoteResults is passed ByRef, so it is replaced by the recalculated quote and the
            ' caller receives the in-bounds result.
            Me.ResetStandardUserInputs(quoteResults)
        End If
        Return quoteResults

    End Function

    'Sum Assured Level Underwriting Check
    Private Sub ResetStandardUserInputs(ByRef quote As RLS_Quote)
        ' Taken from the failed output before any inputs change; its value chooses the cover split
        ' rules in the sum assured branch.
        Dim resetValue As Decimal = RLS_Rules.GetSumAssuredResetValue(quote.Output)
        Dim life1LifeCoverRatio As Decimal
        Dim life2LifeCoverRatio As Decimal
        Dim remainder As Decimal
        Dim validationResults As RLS_Quote

        If quote.Input.CalculationBasis = RLSCalculationBasis.PremiumValue Then
            ' Premium basis: the premium is reset to the product minimum and the covers are
            ' rebuilt from a sum assured calculation at that premium.
            quote.Input.CalculationBasisAmount = RLS_Rules.GetMinimum_Premium(quote.Input)
            ' Stores each life's share of cover as a whole percent, which needs a non-zero total
            ' cover. Example: covers 300000 and 100000 give 300000 / 400000 * 100 = 75 and 25.
            quote.Input.Life1LifeCoverRatio = Convert.ToInt32((quote.Input.Life1LifeCover / (quote.Input.Life1LifeCover + quote.Input.Life2LifeCover)) * 100)
            ' Taking the second ratio as 100 minus the first keeps the two ratios summing to
            ' exactly 100 after rounding.
            quote.Input.Life2LifeCoverRatio = 100 - quote.Input.Life1LifeCoverRatio
            quote.Input.Life1LifeCover = 0
            If quote.Input.IsSecondLife = True Then quote.Input.Life2LifeCover = 0
            ' Switched to sum assured only for this calculation so that the calculator derives the
            ' covers from the minimum premium.
            quote.Input.CalculationBasis = RLSCalculationBasis.SumAssured

            validationResults = Me.CallCalculate(quote.Input)
            ' Restores the premium basis with a zero amount and copies the derived sums assured
            ' back as covers, so the next calculation yields the premium for those covers.
            quote.Input.CalculationBasis = RLSCalculationBasis.PremiumValue
            quote.Input.CalculationBasisAmount = 0
            quote.Input.Life1LifeCover = validationResults.Output.Life1SumAssured
            If quote.Input.IsSecondLife = True Then quote.Input.Life2LifeCover = validationResults.Output.Life2SumAssured
        Else
            ' Sum assured basis: the amount is cleared and covers are rebuilt from the reset value
            ' and the two ratios stored on the inputs.
            quote.Input.CalculationBasisAmount = 0
            If quote.Input.IsSecondLife = True Then
                ' Which ratio is divided by which depends on whether the reset value equals
                ' 5000000. Example with ratios 60 and 40: it gives 1.5 and 0.667; any other value
                ' gives 0.667 and 1.5.
                If resetValue = 5000000 Then
                    life1LifeCoverRatio = (quote.Input.Life1LifeCoverRatio / quote.Input.Life2LifeCoverRatio)
                    life2LifeCoverRatio = (quote.Input.Life2LifeCoverRatio / quote.Input.Life1LifeCoverRatio)
                Else
                    life1LifeCoverRatio = (quote.Input.Life2LifeCoverRatio / quote.Input.Life1LifeCoverRatio)
                    life2LifeCoverRatio = (quote.Input.Life1LifeCoverRatio / quote.Input.Life2LifeCoverRatio)
                End If

                ' The life with the smaller or equal sum assured is handled in this branch.
                ' Example with ratios 60/40 and 5000000: life 1 cover becomes 7,500,000 and life 2
                ' cover 5,000,000.
                If quote.Output.Life1SumAssured <= quote.Output.Life2SumAssured Then
                    If resetValue = 5000000 Then
                        quote.Input.Life1LifeCover = resetValue * life1LifeCoverRatio
                        quote.Input.Life2LifeCover = resetValue
                    Else
                        quote.Input.Life2LifeCover = resetValue * life1LifeCoverRatio
                        quote.Input.Life1LifeCover = resetValue
                    End If
                Else
                    If resetValue = 5000000 Then
                        ' Rounded up to a whole amount. Example with ratios 60/40 and 5000000:
                        ' life 2 gets ceiling(5000000 * 0.667) = 3,333,334 and life 1 gets
                        ' 5,000,000.
                        remainder = Convert.ToInt32(Math.Ceiling(resetValue * life2LifeCoverRatio))
                        quote.Input.Life2LifeCover = remainder
                        quote.Input.Life1LifeCover = resetValue
                    Else
                        remainder = Convert.ToInt32(Math.Ceiling(resetValue * life2LifeCoverRatio))
                        quote.Input.Life1LifeCover = remainder
                        quote.Input.Life2LifeCover = resetValue
                    End If
                End If
            Else
                ' With one life, its cover is simply the reset value.
                quote.Input.Life1LifeCover = resetValue
            End If
            ' Both branches end on the premium basis, so this calculation yields the premium for
            ' the rebuilt covers.
            quote.Input.CalculationBasis = RLSCalculationBasis.PremiumValue
            validationResults = Me.CallCalculate(quote.Input)

        End If

        ' Replaces the caller's quote with the recalculation, since quote is ByRef.
        quote = validationResults

    End Sub

    ''' <summary>
    ''' Adjusts rated inputs in place after an out-of-bounds rated result; 50000 is the floor for
    ''' each cover, and the mode switches to the calculation basis amount.
    ''' </summary>
    Private Sub ResetRatedSumAssuredInputs(ByVal quoteInput As RLS_Input, ByVal quoteOutput As RLS_Output)
        Dim ResetValue As Decimal = 50000
        Dim Remainder As Integer

        quoteInput.CalculationMode = RLSCalculationMode.CalculationBasisAmount
        If quoteInput.CalculationBasis = RLSCalculationBasis.PremiumValue Then
            quoteInput.CalculationBasisAmount = 0
            ' Premium basis: each life's cover becomes its rated sum assured rounded up, but never
            ' below the floor. Example: 42,300.40 gives 50000; 61,200.20 gives 61,201.
            If (quoteOutput.Life1SumAssured < ResetValue) Then
                Remainder = Convert.ToInt32(Math.Ceiling(ResetValue))
            Else
                Remainder = Convert.ToInt32(Math.Ceiling(quoteOutput.Life1SumAssured))
            End If
            quoteInput.Life1LifeCover = Remainder
            If quoteInput.IsSecondLife = True Then
                If (quoteOutput.Life2SumAssured < ResetValue) Then
                    Remainder = Convert.ToInt32(Math.Ceiling(ResetValue))
                Else
                    Remainder = Convert.ToInt32(Math.Ceiling(quoteOutput.Life2SumAssured))
                End If
                quoteInput.Life2LifeCover = Remainder
            End If
        Else

            ' Sum assured basis is switched to premium basis with cleared amount, and covers are
            ' rebuilt around the floor.
            quoteInput.CalculationBasisAmount = 0
            quoteInput.CalculationBasis = RLSCalculationBasis.PremiumValue
            If quoteInput.IsSecondLife = True Then
                ' The life with the smaller or equal sum assured gets the floor, and the other is
                ' scaled by the ratios. Example with ratios 60/40: life 2 gets ceiling(50000 * 40
                ' / 60) = 33,334 and life 1 gets 50000.
                If quoteOutput.Life1SumAssured <= quoteOutput.Life2SumAssured Then
                    Remainder = Convert.ToInt32(Math.Ceiling(Convert.ToDouble(ResetValue) * (quoteInput.Life2LifeCoverRatio / quoteInput.Life1LifeCoverRatio)))
                    quoteInput.Life2LifeCover = Remainder
                    quoteInput.Life1LifeCover = ResetValue
                Else
                    Remainder = Convert.ToInt32(Math.Ceiling(Convert.ToDouble(ResetValue) * (quoteInput.Life1LifeCoverRatio / quoteInput.Life2LifeCoverRatio)))
                    quoteInput.Life1LifeCover = Remainder
                    quoteInput.Life2LifeCover = ResetValue
                End If
            Else
                quoteInput.Life1LifeCover = ResetValue
            End If

        End If

    End Sub

    'Manage alternate quote for product MIRL/ RLS
    Private Sub ProcessProductOption(ByVal selectedProductID As Enums.Calculator_Types)
        Dim alternateQuote As RLS_Quote

        Select Case selectedProductID
            Case Calculator_Types.RLS
                Dim alternateQuoteInput As RLS_Input = Me._quoteForm.GetQuoteInput
                alternateQuoteInput.ProductId = Calculator_Types.RLS_MIRL
                alternateQuote = Me.CalculateQuoteForced(alternateQuoteInput)
                ' The flag pair differs from the standard display so the form shows this quote as
                ' the alternate; any stored MIRL quote is kept in CurrentAlternateQuote.
                Me._quoteForm.DisplayCalculationOutput(alternateQuote, True, False)
                Me._quoteForm.CurrentAlternateQuote = alternateQuote
            Case Calculator_Types.RLS_MIRL
                ' The reverse calculation runs only for quotes that started as RLS; a quote
                ' started as MIRL gets no alternate.
                If Me._quoteForm.StartInputData.ProductId = Calculator_Types.RLS Then
                    Dim alternateQuoteInput As RLS_Input = Me._quoteForm.GetQuoteInput
                    alternateQuoteInput.ProductId = Calculator_Types.RLS
                    alternateQuote = Me.CalculateQuoteForced(alternateQuoteInput)
                    Me._quoteForm.DisplayCalculationOutput(alternateQuote, False, True)
                    ' Overwrites the standard quote set by CalculateQuote with the recalculated
                    ' RLS quote, which TransferToOnline relies on when choosing its slot.
                    Me._quoteForm.CurrentStandardQuote = alternateQuote
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Resets and recalculates a standard quote, optionally showing it; the reassignment of quote
    ''' stays local, so callers see only the in-place changes to the inputs.
    ''' </summary>
    Private Sub CheckForStandardRecalc(ByVal quote As RLS_Quote, ByVal displayResults As Boolean)

        Me.ResetStandardUserInputs(quote)
        ' A further calculation on inputs ResetStandardUserInputs has already recalculated once;
        ' this result is what gets displayed.
        quote = Me.CallCalculate(quote.Input)
        If (displayResults) Then
            Me._quoteForm.DisplayCalculationOutput(quote, False, False)
        End If

    End Sub

    ''' <summary>
    ''' Rounds the premium up to the cent and the sums assured down to the cent. Example: premium
    ''' 123.451 becomes 123.46 and sum assured 99999.999 becomes 99999.99.
    ''' </summary>
    Private Sub RoundOutputValuesForPrint(ByVal quoteOutput As RLS_Output)
        quoteOutput.RegularPremium = Math.Ceiling(quoteOutput.RegularPremium * 100) / 100
        quoteOutput.Life1SumAssured = Math.Truncate(quoteOutput.Life1SumAssured * 100) / 100
        quoteOutput.Life2SumAssured = Math.Truncate(quoteOutput.Life2SumAssured * 100) / 100
    End Sub

    ''' <summary>
    ''' Prints from inputs rather than from a calculated quote, after clearing the recalculation
    ''' flag and passing the print options to the shared update step.
    ''' </summary>
    Private Sub CallPrint(ByVal quoteInput As RLS_Input, ByVal broker As Broker, ByVal printOptions As QuariNia.Printing.PrintOptions)
        Dim config As QuariNia.Settings.ConfigSettings = modSharedFunctionality.GetConfigSettings

        config.IsRecalculating = False

        modSharedFunctionality.UpdatePrintOptions(printOptions)

        Printer.Print(quoteInput, broker, printOptions, modSharedFunctionality.GetConfigSettings)

    End Sub

#End Region 'Print

    ''' <summary>
    ''' Shared entry point for every calculation in this class; the recalculation flag is cleared on
    ''' the configuration each time before the calculator runs.
    ''' </summary>
    Private Shared Function CallCalculate(ByVal quoteinput As RLS_Input) As RLS_Quote
        Dim config As QuariNia.Settings.ConfigSettings = modSharedFunctionality.GetConfigSettings
        config.IsRecalculating = False

        Return Calculator.Calculate(quoteinput, config)
    End Function

End Class
End Namespace

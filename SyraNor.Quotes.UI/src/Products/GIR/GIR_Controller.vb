Option Strict On
Option Explicit On

Imports SyraNor.Quotes.TalriLia.Products.GIR
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.Interfaces
Imports SyraNor.Quotes.UI.Printing

Namespace Products.GIR

    ''' <summary>
    ''' One instance serves one FrmGIR. ShowQuoteForm must run before any member that uses
    ''' _quoteForm, and CloseQuoteForm detaches the form again.
    ''' </summary>
    Friend Class GIR_Controller
        Implements IQuoteController

#Region "Class Variables"

        '''------------------------------------------------------------------------------------------------
        ''' <summary> 
        ''' This class's reference to the form to which it is connected 
        ''' </summary>
        ''' <remarks>
        ''' GIR_Controller instances are specific to any given 
        ''' instance of a quotation calculator form, each new calculator 
        ''' form needs a new GIR_Controller instance to serve as its controller.
        ''' 
        ''' The connection between a calculator form and its controller is mutual, 
        ''' the controller keeps a reference to its form, and the form keeps a reference to its controller.
        ''' </remarks>
        ''' -----------------------------------------------------------------------------------------------
        Private _quoteForm As FrmGIR

#End Region

#Region "Constructor"

        Public Sub New()
            ' Dialogs are on by default. Callers that set this to False silence output validation
            ' messages only.
            DisplayMessages = True
        End Sub

#End Region

#Region "Interface Implementations"

#Region "Interface Properties"

        Public ReadOnly Property ProductId() As Enums.Calculator_Types Implements IQuoteController.ProductId
            Get
                ProductId = Enums.Calculator_Types.GIR
            End Get
        End Property

        Public ReadOnly Property ProductDisplayName() As String Implements IQuoteController.ProductDisplayName
            Get
                Return GIR_Rules.GetProductDisplayName
            End Get
        End Property

        Public ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client Implements IQuoteController.PolicyOwner
            Get
                ' Returns Nothing before ShowQuoteForm and after CloseQuoteForm, since both leave
                ' no form attached.
                If _quoteForm Is Nothing Then
                    Return Nothing
                End If

                Return _quoteForm.StartInputData.PolicyOwner
            End Get
        End Property

        Public ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_1
            Get
                If _quoteForm Is Nothing Then
                    Return Nothing
                End If

                Return _quoteForm.StartInputData.LifeAssured
            End Get
        End Property

        ''' <summary>
        ''' This product quotes a single life, so there is never a second life assured.
        ''' </summary>
        Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
            Get
                Return Nothing
            End Get
        End Property

        ''' -----------------------------------------------------------------------------------------------
        '''  Property to disable Dialog boxes
        ''' -----------------------------------------------------------------------------------------------
        Public Property DisplayMessages() As Boolean Implements IQuoteController.DisplayMessages

#End Region

#Region "Interface Methods"


        ''' <summary>
        ''' Prices the quote at fixed benefit amounts to get premium bounds: 10000 (two- and
        ''' five-year options) or 20000 (all others) for the minimum, 1000000 for the maximum. Both
        ''' bounds stay 0 unless CalculationBasis is 1 with a positive amount.
        ''' </summary>
        Public Shared Sub GetPremiumLimits(ByVal quoteInput As GIR_Input, ByRef minPremium As Double, ByRef maxPremium As Double)

            If quoteInput.CalculationBasis = 1 AndAlso quoteInput.CalculationBasisAmount > 0 Then
                Dim originalBasis As Integer = quoteInput.CalculationBasis
                Dim originalAmount As Decimal = quoteInput.CalculationBasisAmount

                ' The caller's input object is changed in place while the limits are worked out,
                ' so basis and amount must be put back before the caller uses it again.
                quoteInput.CalculationBasis = 0

                If quoteInput.Sofort = eMaturityDateOption.TwoYearGIS OrElse quoteInput.Sofort = eMaturityDateOption.FiveYearGIS Then
                    quoteInput.CalculationBasisAmount = 10000 'up to 2 year GIR, min benefit is 10000
                    'Dev Work 37414 - ELSE - 3+ Year Min Benefit >= $20,000
                Else
                    quoteInput.CalculationBasisAmount = 20000 '3+ year GIR, min benefit is 20000
                End If

                Dim quotePremium As QuariNia.Products.GIR.GIR_Quote = CallCalculate(quoteInput)
                If quotePremium.InputValidationResult.IsValid Then
                    ' Only the minimum is rounded with PremiumRound. The maximum is taken from the
                    ' calculator as it stands.
                    minPremium = modSharedFunctionality.PremiumRound(CDbl(quotePremium.Output.InitialPayment))

                    ' The second run reuses the same input with only the benefit amount raised, so
                    ' the minimum and maximum are priced on identical terms.
                    quoteInput.CalculationBasisAmount = 1000000
                    quotePremium = CallCalculate(quoteInput)
                    maxPremium = CDbl(quotePremium.Output.InitialPayment)

                    ' Restoring the basis and amount here matters because CloseQuoteForm and
                    ' SaveQuote compare and save this same object after the call.
                    quoteInput.CalculationBasis = originalBasis
                    quoteInput.CalculationBasisAmount = originalAmount
                Else
                    minPremium = 0
                    maxPremium = 0
                End If
            Else
                minPremium = 0
                maxPremium = 0
            End If
        End Sub


        Public Function IsPrintingAllowed() As Boolean Implements SyraNor.Quotes.UI.Interfaces.IQuoteController.IsPrintingAllowed

            Return True
        End Function

        ''' <summary>
        ''' Kept False because TransferToOnline does nothing for this product.
        ''' </summary>
        Public Function IsTransferToOnlineAllowed() As Boolean Implements SyraNor.Quotes.UI.Interfaces.IQuoteController.IsTransferToOnlineAllowed
            Return False

        End Function

        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Creates the quote form, loads the quote if an id is given and shows the form
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements IQuoteController.ShowQuoteForm
            _quoteForm = New FrmGIR

            _quoteForm.MdiParent = parentForm
            _quoteForm.MainForm = parentForm

            Dim quoteInput As GIR_Input
            ' A quoteId of 0 opens a blank new quote. Any other id loads the stored one.
            If quoteId = 0 Then

                quoteInput = New GIR_Input

            Else
                quoteInput = GIR_QuoteGet(quoteId)
                ' Only stored quotes get their read-only properties set up. New input keeps its
                ' defaults.
                GIR_Rules.SetupReadOnlyProperties(quoteInput)
            End If


            _quoteForm.StartInputData = quoteInput
            _quoteForm.LastCalculationInputData = quoteInput
            _quoteForm.IsTrailer = quoteInput.IsTrailer

            _quoteForm.MdiParent = parentForm
            _quoteForm.MainForm = parentForm
            _quoteForm.Show()
        End Sub


        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Sets the broker commission.
        ''' Reads Option code and updates broker commission property or toggles IsTrailer if the
        ''' trailer commission option is selected.
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Sub SetBrokerCommission(ByVal optionCode As CommissionOptions) Implements IQuoteController.SetBrokerCommission
            If optionCode <> CommissionOptions.GIRTrailerCommissionOption Then
                _quoteForm.BrokerCommissionCode = optionCode
            Else
                ' The trailer option flips IsTrailer rather than setting a commission code.
                ' Choosing it twice turns trailer back off, and BrokerCommissionCode keeps its
                ' earlier value.
                _quoteForm.IsTrailer = Not _quoteForm.IsTrailer
            End If

        End Sub


        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Requests from the quote form its current data and calls calculate with the
        ''' configuration settings.
        ''' The calculation results are passed to the GIR_Quote object and the result validations 
        ''' are checked, outcome is indicated by the function's boolean return value, True is success.
        ''' </summary>
        ''' <remarks>
        ''' After the calculator method is called the result is tested with the quote's properties 
        ''' InputValidationResult and then OutputValidationResult (provided the input validated).
        ''' If the calculation is success the calculation's results are passed back to the quote 
        ''' form by calling DisplayCalculationOutput and passing the calculated quote 
        ''' (of type GIR_Quote) to it, which displays those results on screen.
        ''' Validation results are displayed via a call 
        ''' to the modSharedFunctionality method ShowResult.
        ''' </remarks>
        ''' -----------------------------------------------------------------------------------------------
        Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote
            Dim calculateQuoteSuccess As Boolean = False

            ' Events stay suppressed while input is read and results are written back, so form
            ' handlers do not react to the controller's own changes.
            _quoteForm.SuppressEvents = True
            Dim quoteInput As GIR_Input = _quoteForm.GetQuoteInput
            Dim quoteOutput As GIR_Quote = CallCalculate(quoteInput)


            If quoteOutput.InputValidationResult.IsValid Then
                If quoteOutput.OutputValidationResult.IsValid Then

                    If Me.DisplayMessages Then
                        ShowResult(quoteOutput.OutputValidationResult)
                    End If

                    ' LastCalculationInputData moves only on a fully valid calculation. A failed
                    ' run leaves the previous results as the reference.
                    _quoteForm.LastCalculationInputData = quoteOutput.Input
                    _quoteForm.DisplayCalculationOutput(quoteOutput)
                    calculateQuoteSuccess = True
                Else
                    If Me.DisplayMessages Then
                        ShowResult(quoteOutput.OutputValidationResult)
                    End If
                End If
            Else

                ' Input validation errors are shown even when DisplayMessages is False. Only the
                ' output messages respect that flag.
                ShowResult(quoteOutput.InputValidationResult, 0, 0, 1)

            End If

            _quoteForm.SuppressEvents = False
            Return calculateQuoteSuccess
        End Function

        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Runs the calculator on the given input with the configuration settings
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Private Shared Function CallCalculate(ByVal quoteinput As GIR_Input) As GIR_Quote
            Return Calculator.Calculate(quoteinput, GetConfigSettings)
        End Function

#Region "Print Code"

        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Prints the quote input for the broker with the given print options
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Private Shared Sub CallPrint(ByVal quoteinput As GIR_Input, ByVal broker As Broker, ByVal printOptions As PrintOptions)
            ' This only ever sets merging to True. For SixPointFourByteDate the value chosen on
            ' the print options form stands.
            If quoteinput.Sofort <> eMaturityDateOption.SixPointFourByteDate Then
                'French merging force inserts a blank page for English-only fund illustrations.
                'Otherwise, fund illustrations are merged (appear side by side).
                printOptions.IsMergingProdFundPdfs = True
            End If

            ' Runs after the merging flag is set, so the update sees the final merging choice.
            UpdatePrintOptions(printOptions)

            Printer.Print(quoteinput, broker, printOptions, GetConfigSettings)
        End Sub


        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Shows the print options and prints the quote if confirmed
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Sub PrintQuote(ByVal broker As Broker) Implements IQuoteController.PrintQuote
            Dim frmPrintSettings As New frmPrintOptions
            With frmPrintSettings
                .ShowPrintType = False
                .ShowOffer1 = False
                .ShowOffer2 = False
                .ShowOffer3 = False
                .MainForm = _quoteForm.MainForm

            End With
            With _quoteForm
                Dim dr As DialogResult = frmPrintSettings.ShowDialog(_quoteForm)

                If dr = Windows.Forms.DialogResult.OK Then
                    .MainForm.UpdateStatusBusy()
                    CallPrint(_quoteForm.GetQuoteInput, broker, frmPrintSettings.GetPrintData)
                    .MainForm.UpdateStatusNormal()

                End If

                ' Runs whether printing was confirmed or cancelled, so the busy indicator is
                ' always cleared.
                frmPrintSettings.MainForm.ShowBusyGIF(False)
            End With
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmPrintSettings.Dispose()
            frmPrintSettings = Nothing
        End Sub
#End Region


        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Close the calculator form, offering to save changed input
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
            Dim success As Boolean = True 'Set To A Default Value Of True

            If _quoteForm IsNot Nothing Then
                _quoteForm.SuppressEvents = True
                ' True here means the form gets closed. It stays True when the dates or the input
                ' are invalid, so such a form closes without offering to save.
                Dim promptForSave As Boolean = True

                'check to see if the variation has changed from last save yes then check if they want to save it
                Dim inputData As GIR_Input = _quoteForm.GetQuoteInput

                'If Dates are Valid, ie: Birthdate and PolicyStartDate NOT==Empty:
                Dim minPremium As Double = 0
                Dim maxPremium As Double = 0

                ' Limits and validation need both dates. Without them the form closes at once, and
                ' unsaved changes are dropped without a prompt.
                If IsDate(inputData.LifeAssured.DateOfBirth) And (IsDate(inputData.PolicyStartDate)) Then
                    GetPremiumLimits(inputData, minPremium, maxPremium) 'This is required for min premium constraints

                    If GIR_Rules.IsValidQuoteInput(quoteInput:=inputData, minPremium:=minPremium, maxPremium:=maxPremium).IsValid Then

                        If inputData.IsEqual(_quoteForm.StartInputData) = False Then
                            Dim sMsg As String = modSharedFunctionality.GetLabelForTag(506)
                            Select Case MessageBox.Show(sMsg, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                Case Windows.Forms.DialogResult.Yes
                                    ' Choosing Yes closes the form only if the save went through.
                                    ' A cancelled save dialog or a declined overwrite keeps it
                                    ' open.
                                    promptForSave = SaveQuote(saveAsNew:=False)
                                Case Windows.Forms.DialogResult.No
                                    promptForSave = True
                                Case Windows.Forms.DialogResult.Cancel
                                    promptForSave = False
                            End Select
                        End If
                    End If
                Else
                    promptForSave = True
                End If

                If promptForSave = True Then
                    _quoteForm.Close()
                    _quoteForm.Dispose()
                    _quoteForm = Nothing
                Else
                    ' A False return tells the caller the form is still open, after a Cancel or a
                    ' failed save.
                    success = False
                End If
            End If
            Return success
        End Function

        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Retrieves the current input from the quote form and passes it to the business rules layer for validation
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
            Dim success As Boolean = False
            Dim validationResult As New ValidationResult 'QuariNia.Validation.ValidationResult
            Dim currentInput As GIR_Input = _quoteForm.GetQuoteInput

            If saveAsNew Then
                ' Clearing QuoteRef sends the save down the new-record path below, which asks for
                ' a new name and description.
                currentInput.QuoteRef = 0
                currentInput.QuoteName = String.Empty
                currentInput.QuoteDescription = String.Empty
                currentInput.ClientId = 0
            End If

            Dim minPremium As Double = 0
            Dim maxPremium As Double = 0

            GetPremiumLimits(currentInput, minPremium, maxPremium)
            validationResult = GIR_Rules.IsValidQuoteInput(quoteInput:=currentInput, minPremium:=minPremium, maxPremium:=maxPremium)


            If validationResult.IsValid Then
                ' A QuoteRef of 0 means the quote has no stored record yet.
                If currentInput.QuoteRef = 0 Then 'Put the currentInput into the db via save into new record
                    Dim frmQuoteSave As New frmOpen
                    frmQuoteSave.FormMode = MODE.SAVEFORM
                    frmQuoteSave.MainForm = _quoteForm.MainForm
                    frmQuoteSave.Init()
                    frmQuoteSave.ShowDialog()

                    ' Any LastAction other than 1 leaves the quote unsaved and success False.
                    If frmQuoteSave.LastAction = 1 Then
                        currentInput.QuoteName = frmQuoteSave.QuoteName
                        currentInput.QuoteDescription = frmQuoteSave.QuoteDescription
                        GIR_QuoteSave(currentInput)
                        success = True
                    End If
                    frmQuoteSave.Dispose()
                Else
                    'If they have not changed anything then this can be ignored
                    If Not (_quoteForm.StartInputData.IsEqual(currentInput)) Then
                        'if they have confirmed they want to overwrite then save
                        If OverwriteQuoteData() Then
                            GIR_QuoteSave(currentInput)
                            success = True
                        End If
                    End If
                End If

                If success Then
                    'reset them
                    _quoteForm.StartInputData = currentInput
                    _quoteForm.Text = currentInput.QuoteName & " - " & currentInput.QuoteDescription
                End If
            Else

                ShowResult(validationResult, 0, 0, 1)

            End If


            Return success
        End Function


        Public Sub SuppressEvents(ByVal suppress As Boolean) Implements IQuoteController.SuppressEvents
            _quoteForm.SuppressEvents = suppress
        End Sub

        ''' -----------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Transfer to online is not supported for this product
        ''' </summary>
        ''' -----------------------------------------------------------------------------------------------
        Public Sub TransferToOnline(ByVal broker As Broker) Implements IQuoteController.TransferToOnline
        End Sub

#End Region

#End Region

    End Class

End Namespace

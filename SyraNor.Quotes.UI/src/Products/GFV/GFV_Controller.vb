' Runs one quote form for a single product. ShowQuoteForm creates the form and loads either a new
' input or a saved quote. After that, calculating, printing, saving, transferring and closing all
' read the current input back through GetQuoteInput. Several members use the form field without a
' null check, so ShowQuoteForm must run first, and CloseQuoteForm clears the field. StartInputData
' holds the last loaded or saved input and is the baseline for spotting unsaved changes.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.UI.Interfaces
Imports SyraNor.Quotes.TalriLia.Products.GFV
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.Products.GFV.GFV_Resources

Namespace Products.GFV
Friend Class GFV_Controller
    Implements IQuoteController

#Region "Member Variables and Constructors"
    ''' <summary>
    ''' Fixed at construction, then passed to GFV_Input for new quotes and to GFV_QuoteGet when
    ''' loading.
    ''' </summary>
    Private _productId As Calculator_Types
    Private _quoteForm As FrmGFV
    Private _appMode As String = GetAppMode()


    ''' <summary>
    ''' Chains to the private constructor, so this is the only way to build a controller.
    ''' </summary>
    Public Sub New(ByVal productId As Calculator_Types)
        Me.New()
        _productId = productId
    End Sub

    Private Sub New()
        'do not permit the creation of this object without a Product ID.

    End Sub
#End Region

#Region "Properties"

    Public ReadOnly Property ProductId As Calculator_Types Implements IQuoteController.ProductId
        Get
            Return _productId
        End Get
    End Property

    Public ReadOnly Property ProductDisplayName As String Implements IQuoteController.ProductDisplayName
        Get
            Return GFV_Rules.GetProductDisplayName(ProductId)
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing before ShowQuoteForm and after CloseQuoteForm; otherwise reads the loaded
    ''' input, not the edited fields.
    ''' </summary>
    Public ReadOnly Property PolicyOwner As QuariNia.Contacts.Client Implements IQuoteController.PolicyOwner
        Get
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.PolicyOwner
            End If
        End Get
    End Property

    Public ReadOnly Property LifeAssured_1 As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_1
        Get
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.LifeAssured
            End If
        End Get
    End Property

    ''' <summary>
    ''' Always Nothing, so no second life assured is exposed.
    ''' </summary>
    Public ReadOnly Property LifeAssured_2 As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Applies only to output-validation messages; CalculateQuote shows input-validation errors
    ''' regardless.
    ''' </summary>
    Public Property DisplayMessages As Boolean = True Implements IQuoteController.DisplayMessages

#End Region

#Region "Methods"

    Public Function IsPrintingAllowed() As Boolean Implements IQuoteController.IsPrintingAllowed
        Return True
    End Function

    Public Function IsTransferToOnlineAllowed() As Boolean Implements IQuoteController.IsTransferToOnlineAllowed
        Return GetAllowTransferToOnline()
    End Function

    ''' <summary>
    ''' Requires ShowQuoteForm to have run, since the form field is used directly.
    ''' </summary>
    Public Sub SuppressEvents(ByVal suppress As Boolean) Implements IQuoteController.SuppressEvents
        _quoteForm.SuppressEvents = suppress
    End Sub

    Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements IQuoteController.ShowQuoteForm
        Dim quoteInput As GFV_Input
        _quoteForm = New FrmGFV()

        ' A quote id of 0 means a new, unsaved quote; any other id loads the stored one.
        If quoteId = 0 Then
            quoteInput = New GFV_Input(ProductId)
        Else
            quoteInput = GFV_QuoteGet(quoteId, ProductId)
        End If
        _quoteForm.StartInputData = quoteInput
        ' The form takes its product id from the input, not from the controller field.
        _quoteForm.ProductId = quoteInput.ProductId
        _quoteForm.MdiParent = parentForm
        _quoteForm.MainForm = parentForm
        _quoteForm.OccupationList = GFV_OccupationsGet()

        _quoteForm.Show()
    End Sub

    Public Sub SetBrokerCommission(ByVal optionCode As CommissionOptions) Implements IQuoteController.SetBrokerCommission
        _quoteForm.BrokerCommissionCode = optionCode
    End Sub

    ''' <summary>
    ''' Returns True only when both input and output validation pass. Output is displayed on the
    ''' form only in that case.
    ''' </summary>
    Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote

        Dim success As Boolean = False

        ' Events stay suppressed while the input is read and the output shown, then are re-enabled
        ' just before returning.
        _quoteForm.SuppressEvents = True
        Dim quoteInput As GFV_Input = _quoteForm.GetQuoteInput
        Dim quoteOutput As GFV_Quote = CallCalculate(quoteInput)
        If quoteOutput.InputValidationResult.IsValid Then
            If quoteOutput.OutputValidationResult.IsValid Then
                If DisplayMessages Then ShowResult(quoteOutput.OutputValidationResult)
                _quoteForm.DisplayCalculationOutput(quoteOutput)
                success = True
            Else 'business-rules error, just display the msgs .
                If DisplayMessages Then ShowResult(quoteOutput.OutputValidationResult)
            End If
        Else 'calculator-error - display them
            ' Input errors are shown even when DisplayMessages is False.
            ShowResult(quoteOutput.InputValidationResult, 0, 0, 1)
        End If
        _quoteForm.SuppressEvents = False

        Return success
    End Function

    ''' <summary>
    ''' Prints the same input up to three times, once for each offer ticked in the options dialog,
    ''' by changing CalculationOffer between calls.
    ''' </summary>
    Public Sub PrintQuote(ByVal broker As Broker) Implements IQuoteController.PrintQuote

        Dim quoteInput As GFV_Input = _quoteForm.GetQuoteInput
        Dim printForm As frmPrintOptions = SetupPrintOptionsForm()
        Dim PrintResult As DialogResult = printForm.ShowDialog(_quoteForm)

        If PrintResult = Windows.Forms.DialogResult.OK Then

            _quoteForm.MainForm.UpdateStatusBusy()
            Dim printOptions As PrintOptions = printForm.GetPrintData()

            If printForm.PrintStandardOffer Then
                ' The one quoteInput object is changed and reused for each print run.
                quoteInput.CalculationOffer = QuariNia.Products.GFV.OfferOptions.StandardFounder
                CallPrint(quoteInput, broker, printOptions)
            End If
            If printForm.PrintOffer1 Then
                ' Cleared before offer 1 and offer 2 whether or not the standard offer printed.
                ' With only offer 1 ticked, it still prints with an empty file name.
                If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then printOptions.OutputFileName = String.Empty
                quoteInput.CalculationOffer = QuariNia.Products.GFV.OfferOptions.Offer1Founder
                CallPrint(quoteInput, broker, printOptions)
            End If
            If printForm.PrintOffer2 Then
                If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then printOptions.OutputFileName = String.Empty
                quoteInput.CalculationOffer = QuariNia.Products.GFV.OfferOptions.Offer2Founder
                CallPrint(quoteInput, broker, printOptions)
            End If

            _quoteForm.MainForm.UpdateStatusNormal()
        End If
        ' Runs on both OK and cancel, so the busy indicator is turned off and the dialog is
        ' released either way.
        printForm.MainForm.ShowBusyGIF(False)
        printForm.Dispose()
        printForm = Nothing

    End Sub

    ''' <summary>
    ''' Returns True when no form is open or the form closed. Returns False when the user cancels or
    ''' the save does not complete.
    ''' </summary>
    Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
        Dim success = True
        If Not _quoteForm Is Nothing Then
            Dim proceedWithClose As Boolean = True
            _quoteForm.SuppressEvents = True
            ' Prompts only when the edited input differs from the last loaded or saved baseline.
            If Not _quoteForm.GetQuoteInput.IsEqual(_quoteForm.StartInputData) Then
                Dim response As DialogResult
                Dim Message As String = GetLabelForTag(506)
                response = MessageBox.Show(Message, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case response
                    Case Windows.Forms.DialogResult.Yes
                        ' SaveQuote returns False when the name dialog is cancelled or the
                        ' overwrite is declined, so the form stays open.
                        proceedWithClose = SaveQuote(False)
                    Case Windows.Forms.DialogResult.No
                        proceedWithClose = True
                    Case Windows.Forms.DialogResult.Cancel
                        proceedWithClose = False
                End Select
            End If
            If proceedWithClose Then
                _quoteForm.Close()
                _quoteForm.Dispose()
                _quoteForm = Nothing
            Else
                success = False
                _quoteForm.SuppressEvents = False
            End If
        End If

        Return success
    End Function


    ''' <summary>
    ''' Validates the form input, then either asks for a name (new quote) or asks to overwrite
    ''' (saved quote that changed). On success the baseline and title are refreshed.
    ''' </summary>
    Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
        Dim success As Boolean = False
        Dim result As ValidationResult
        Dim quoteInput As GFV_Input = _quoteForm.GetQuoteInput
        ' Clearing the reference and identifiers makes the quote look never saved, which forces
        ' the name dialog below.
        If saveAsNew Then
            quoteInput.QuoteRef = 0
            quoteInput.QuoteName = String.Empty
            quoteInput.QuoteDescription = String.Empty
            quoteInput.ClientId = 0
            quoteInput.LifeAssured.OccupationDetails.Id = 0
        End If
        ' Validation runs before any dialog; an invalid input shows its messages and returns
        ' False.
        result = GFV_Rules.IsValidQuoteInput(quoteInput)
        If result.IsValid Then
            If quoteInput.QuoteRef = 0 Then 'never been saved before
                Dim form As New frmOpen
                form.FormMode = MODE.SAVEFORM
                form.MainForm = _quoteForm.MainForm
                form.Init()
                form.ShowDialog()
                ' Only a LastAction of 1 saves; any other value leaves success False.
                If form.LastAction = 1 Then
                    quoteInput.QuoteName = form.QuoteName
                    quoteInput.QuoteDescription = form.QuoteDescription
                    GFV_QuoteSave(quoteInput)
                    success = True
                End If
                form.Dispose()
            Else  'it has been saved before so check if it has changed before asking if overwrite?
                ' A saved quote that has not changed counts as success without writing again.
                If Not _quoteForm.StartInputData.IsEqual(quoteInput) Then
                    If OverwriteQuoteData() Then
                        GFV_QuoteSave(quoteInput)
                        success = True
                    End If
                Else
                    success = True
                End If
            End If
            If success Then
                ' Resetting the baseline means a later CloseQuoteForm sees no unsaved changes.
                _quoteForm.StartInputData = quoteInput
                _quoteForm.Text = quoteInput.QuoteName & " - " & quoteInput.QuoteDescription
            End If
        Else
            ShowResult(result, 0, 0, 1)
        End If
        Return success

    End Function

    ''' <summary>
    ''' Sends the form's current standard quote online. It does nothing when that quote is Nothing.
    ''' </summary>
    Public Sub TransferToOnline(ByVal broker As Broker) Implements IQuoteController.TransferToOnline
        Dim helpline As String
        Dim quote As GFV_Quote
        Dim result() As String
        quote = _quoteForm.CurrentStandardQuote
        Dim input As GFV_Input = _quoteForm.GetQuoteInput()

        If Not quote Is Nothing Then
            'Once the Policy Owner and the LifeAssured attributes are set in the reconstructed object
            quote.Input.PolicyOwner = input.PolicyOwner
            ' The contacts come from the live form input, so edits made after the last calculation
            ' are carried over.
            quote.Input.LifeAssured = input.LifeAssured

            helpline = GFV_Helplines.TransferToOnline
            If MessageBox.Show(helpline, "SyraNor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The result is read as at least two elements: the first fills the retrieval box
                ' and the second the link box.
                result = TransferQuoteToOnline(quote, broker)
                Dim retrievalform As New frmRetrieval
                retrievalform.txtRetrieval.Text = result(0)
                retrievalform.txtLink.Text = result(1)
                retrievalform.ShowDialog()
                retrievalform.Dispose()
            End If
        End If


    End Sub

#End Region

#Region "Private Methods"

    Private Shared Function CallCalculate(ByVal quoteinput As GFV_Input) As GFV_Quote

        ' Passes the configuration settings along with the input; the returned quote carries both
        ' validation results.
        Return SyraNor.Quotes.QuotationXpress.Calculator.Calculate(quoteinput, GetConfigSettings())

    End Function

    Private Sub CallPrint(ByVal quoteInput As GFV_Input, ByVal broker As Broker, ByVal printOptions As PrintOptions)
        ' Runs before every print call on the same options object, so each offer in PrintQuote
        ' passes through it again.
        UpdatePrintOptions(printOptions)
        SyraNor.Quotes.QuotationXpress.Printer.Print(quoteInput, broker, printOptions, GetConfigSettings())
    End Sub

    ''' <summary>
    ''' Builds the print dialog with the print type hidden. Each offer option is shown only if the
    ''' form's offer settings allow printing it.
    ''' </summary>
    Private Function SetupPrintOptionsForm() As frmPrintOptions
        Dim printForm As New frmPrintOptions
        Dim quoteInput As GFV_Input = _quoteForm.GetQuoteInput

        printForm.ShowPrintType = False
        printForm.MainForm = _quoteForm.MainForm

        Dim offerSettings = _quoteForm.GetPrintOfferSettings
        printForm.ShowOffer1 = offerSettings.IsPrintingAllowedOffer1
        printForm.ShowOffer2 = offerSettings.IsPrintingAllowedOffer2
        printForm.ShowOffer3 = offerSettings.IsPrintingAllowedOffer3

        Return printForm
    End Function

#End Region

End Class

End Namespace

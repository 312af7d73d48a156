' Drives the SKV quote form through the IQuoteController contract. It creates and shows FrmSKV
' with a new or stored SKV_Input, then calculates, saves, prints, transfers and closes using
' whatever the form currently holds. The private _quoteForm field is the shared state:
' ShowQuoteForm sets it and a successful CloseQuoteForm clears it, so most members need
' ShowQuoteForm to have run first. Calculation and printing go out to the QuotationXpress
' calculator and the Printer with GetConfigSettings. Comparing the form's StartInputData with its
' current input decides whether saving and closing must prompt.
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Interfaces
Imports SyraNor.Quotes.UI.Products.SKV
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.TalriLia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.UI.Products.SKV.SKV_Resources
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.UI.RTF
Imports SyraNor.Quotes.QuariNia.Printing

Namespace Products.SKV
''' <summary>
''' Controller for SKV quoter.
''' </summary>
Friend Class SKV_Controller
    Implements IQuoteController
    ''' <summary>
    ''' Set by ShowQuoteForm and set back to Nothing by a successful CloseQuoteForm. Apart from
    ''' PolicyOwner, LifeAssured_1 and CloseQuoteForm, the members read it without a Nothing check.
    ''' </summary>
    Private _quoteForm As FrmSKV
    Private _appMode As String = GetAppMode()

#Region "Implements IQuoteController"

    Public ReadOnly Property ProductId() As Calculator_Types Implements IQuoteController.ProductId
        Get
            Return Calculator_Types.SKV
        End Get
    End Property

    Public ReadOnly Property ProductDisplayName() As String Implements IQuoteController.ProductDisplayName
        Get
            Return SKV_Rules.GetProductDisplayName()
        End Get
    End Property

    Public ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client Implements IQuoteController.PolicyOwner
        Get
            ' Returns Nothing before the form is shown or after it is closed.
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.PolicyOwner
            End If
        End Get
    End Property

    Public ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_1
        Get
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.LifeAssured1
            End If
        End Get
    End Property

    Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
        Get
            Return _quoteForm.StartInputData.LifeAssured2
        End Get
    End Property

    ''' <summary>
    ''' When False, CalculateQuote hides its age, limit and output messages, but input errors are
    ''' still shown.
    ''' </summary>
    Public Property DisplayMessages() As Boolean = True Implements IQuoteController.DisplayMessages

    ''' <summary>
    ''' Printing is allowed
    ''' </summary>
    Public Function IsPrintingAllowed() As Boolean Implements IQuoteController.IsPrintingAllowed
        Return True
    End Function

    ''' <summary>
    ''' Transfer to online is allowed
    ''' </summary>
    ''' <returns>True if the transfer to online is allowed; False if not allowed</returns>
    Public Function IsTransferToOnlineAllowed() As Boolean Implements IQuoteController.IsTransferToOnlineAllowed
        Return GetAllowTransferToOnline()
    End Function

    ''' <summary>
    ''' Show the quote form
    ''' </summary>
    ''' <param name="parentForm">The main Mdi parent container</param>
    ''' <param name="quoteId">Quotation Id</param>
    Public Sub ShowQuoteForm(parentForm As MDIMain, quoteId As Integer) Implements IQuoteController.ShowQuoteForm
        _quoteForm = New FrmSKV

        Dim quote As SKV_Input

        ' A quoteId of 0 starts a blank quote, and any other value loads the stored quote. Either
        ' one becomes StartInputData, the baseline that later change checks compare against.
        If quoteId = 0 Then
            quote = New SKV_Input
        Else
            quote = SKV_QuoteGet(quoteId)
        End If

        _quoteForm.StartInputData = quote
        _quoteForm.MdiParent = parentForm
        _quoteForm.MainForm = parentForm
        _quoteForm.OccupationList = SKV_OccupationsGet()

        _quoteForm.Show()
    End Sub

    Public Sub SetBrokerCommission(ByVal optionCode As CommissionOptions) Implements IQuoteController.SetBrokerCommission
        _quoteForm.BrokerCommissionCode = optionCode

    End Sub

    Public Sub SuppressEvents(ByVal suppress As Boolean) Implements IQuoteController.SuppressEvents
        _quoteForm.SuppressEvents = suppress
    End Sub

    Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote
        Dim success As Boolean = False
        Dim validationResult As ValidationResult
        Dim quoteResults As SKV_Quote

        ' The flag stays raised for the whole calculation and is lowered only at the end, so
        ' handlers that honour it stay quiet while input is read and output is written.
        _quoteForm.SuppressEvents = True

        ' *** Get pricing information
        Dim quoteInput As SKV_Input = _quoteForm.GetQuoteInput()
        ' The calculator returns the input and output validation together with the priced result,
        ' so validation is read from quoteResults instead of being done first.
        quoteResults = CallCalculate(quoteInput)

        ' *** Validate input
        If quoteResults.InputValidationResult.IsValid Then
            ' Validate that all lives are over the age of 15
            validationResult = SKV_Rules.IsValid_AgeBelow15(quoteResults.Input)
            ' The age check and the limit check below only show their result, and only when it
            ' reports valid and messages are on. Neither one stops the quote from being displayed.
            If validationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(validationResult)
                End If
            End If
            ' *** Check for premiums over VALBEREL limit
            validationResult = SKV_Rules.IsValid_CalculatedCDB(quoteResults.Input, quoteResults.Output)
            If validationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(validationResult)
                End If
            End If

            ' *** Display any pricing errors
            If quoteResults.OutputValidationResult.IsValid Then   ' => No errors for quote output

                If DisplayMessages Then
                    ShowResult(quoteResults.OutputValidationResult)
                End If

                ' Only a valid output reaches the form and makes CalculateQuote return True; every
                ' other path returns False.
                _quoteForm.DisplayCalculationOutput(quoteResults)     ' Display the quote
                success = True
            Else
                If DisplayMessages Then
                    ShowResult(quoteResults.OutputValidationResult)   ' There were errors in the quote output
                End If
            End If
        Else
            ' Input errors are shown even when DisplayMessages is False.
            ShowResult(quoteResults.InputValidationResult, 0, 0, 1)       ' There were errors in quote input
        End If

        _quoteForm.SuppressEvents = False
        Return success
    End Function

    Public Sub PrintQuote(ByVal broker As Broker) Implements IQuoteController.PrintQuote
        Dim frmPrintOpt As New frmPrintOptions
        With frmPrintOpt
            .ShowPrintType = False      'Don't display Online printing option; doesn't apply
            .ShowOffer1 = False
            .ShowOffer2 = False
            .ShowOffer3 = False
            .MainForm = _quoteForm.MainForm
            .ShowPIBOptions = True
        End With

        ' The dialog is shown modally over the quote form. Printing runs only on OK, between the
        ' main form's busy and normal status updates.
        Dim result As DialogResult = frmPrintOpt.ShowDialog(_quoteForm)

        If result = Windows.Forms.DialogResult.OK Then
            _quoteForm.MainForm.UpdateStatusBusy()
            CallPrint(_quoteForm.GetQuoteInput(), broker, frmPrintOpt.GetPrintData())
            _quoteForm.MainForm.UpdateStatusNormal()
        End If

        ' The busy image is hidden and the dialog disposed whether or not anything was printed.
        frmPrintOpt.MainForm.ShowBusyGIF(False)
        frmPrintOpt.Dispose()
        frmPrintOpt = Nothing
    End Sub

    Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
        Dim success As Boolean = True

        If _quoteForm IsNot Nothing Then
            Dim proceed As Boolean = True

            ' Events stay suppressed if the form closes. On any path that keeps the form open,
            ' they are turned back on below.
            _quoteForm.SuppressEvents = True

            ' Only ask to save if the current SKV quote is not the same as the one that was loaded originally
            If _quoteForm.StartInputData.IsEqual(_quoteForm.GetQuoteInput) = False Then
                Dim saveMsg As String = GetLabelForTag(506)
                Select Case MessageBox.Show(saveMsg, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        ' Yes closes the form only if the save succeeds. Cancelling the name
                        ' dialog, declining the overwrite or failing validation keeps the form
                        ' open.
                        proceed = SaveQuote(False)
                    Case DialogResult.No
                        proceed = True
                    Case DialogResult.Cancel
                        proceed = False
                End Select
            End If

            If proceed = True Then
                _quoteForm.Close()
                _quoteForm.Dispose()
                ' Clearing the field lets a later CloseQuoteForm see that no form is open.
                _quoteForm = Nothing
            Else
                success = False
                _quoteForm.SuppressEvents = False
            End If
        End If

        Return success
    End Function

    Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
        Dim success As Boolean = False
        Dim valResult As New ValidationResult
        valResult.IsValid = False

        Dim quoteInput As SKV_Input = _quoteForm.GetQuoteInput()

        ' If the Save As (saveAsNew) flag is true, then set the Quote Reference to 0 i.e set the quote input as a new quote
        If saveAsNew Then
            ' Save As turns the input into a new quote. Reference, name, description, client id
            ' and occupation detail ids are reset to 0 or empty, and the zero reference sends it
            ' down the new-quote branch below.
            quoteInput.QuoteRef = 0
            quoteInput.QuoteName = String.Empty
            quoteInput.QuoteDescription = String.Empty
            quoteInput.ClientId = 0
            quoteInput.LifeAssured1.OccupationDetails.Id = 0
            ' The second life's occupation id is reset only for dual-life quotes.
            If quoteInput.IsDualLife Then
                quoteInput.LifeAssured2.OccupationDetails.Id = 0
            End If
        End If

        valResult = SKV_Rules.IsValidQuoteInput(quoteInput)

        If valResult.IsValid Then
            ' A zero reference means the quote has never been saved. The save dialog collects its
            ' name and description, and the quote is saved only when LastAction is 1.
            If quoteInput.QuoteRef = 0 Then         ' If it's a new Quote
                Dim openform As New frmOpen
                openform.FormMode = MODE.SAVEFORM
                openform.MainForm = _quoteForm.MainForm
                openform.Init()

                openform.ShowDialog()

                If openform.LastAction = 1 Then     ' this means button Ok was clicked
                    quoteInput.QuoteName = openform.QuoteName
                    quoteInput.QuoteDescription = openform.QuoteDescription

                    'save data
                    SKV_QuoteSave(quoteInput)
                    success = True
                End If
                openform.Dispose()
            Else                                    'This is an existing quote
                ' An existing quote that is unchanged since it was loaded counts as saved without
                ' writing. A changed one is written only after the overwrite prompt agrees.
                If Not _quoteForm.StartInputData.IsEqual(quoteInput) Then
                    If OverwriteQuoteData() Then
                        SKV_QuoteSave(quoteInput)
                        success = True
                    End If
                Else
                    success = True
                End If
            End If

            ' Change form window header to new quote name
            If success Then
                ' The saved input becomes the new baseline, so CloseQuoteForm no longer prompts
                ' for these changes. The caption joins name and description; for example, name Q1
                ' and description Draft give "Q1 - Draft".
                _quoteForm.StartInputData = quoteInput
                _quoteForm.Text = quoteInput.QuoteName & " - " & quoteInput.QuoteDescription
            End If
        Else
            ShowResult(valResult, 0, 0, 1)   ' There were errors in quote input
        End If

        Return success
    End Function

    Public Sub TransferToOnline(ByVal broker As Broker) Implements IQuoteController.TransferToOnline
        ' Transfer uses the form's current standard quote and does nothing when that is Nothing.
        Dim quoteResults As SKV_Quote = _quoteForm.CurrentStandardQuote

        If Not quoteResults Is Nothing Then
            Dim transferQuoteInput As SKV_Input = _quoteForm.GetQuoteInput

            ' Contact details are taken from the form as it stands now and replace those on the
            ' calculated quote, so edits made after the last calculation are still sent.
            quoteResults.Input.PolicyOwner = transferQuoteInput.PolicyOwner
            quoteResults.Input.LifeAssured1 = transferQuoteInput.LifeAssured1
            quoteResults.Input.LifeAssured2 = transferQuoteInput.LifeAssured2

            If MessageBox.Show(SKV_Helplines.TransferToOnline, "SyraNor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim result As String() = TransferQuoteToOnline(quoteResults, broker)

                Dim form As New frmRetrieval

                ' The first returned string fills the retrieval box and the second the link box.
                form.txtRetrieval.Text = result(0)
                form.txtLink.Text = result(1)

                form.ShowDialog()
                form.Dispose()
            End If
        End If
    End Sub
#End Region

#Region "Printing functions"
    ''' <summary>
    ''' Calls printing engine to print OFFER page
    ''' </summary>
    Private Sub CallPrint(ByVal quoteInput As SKV_Input, ByVal broker As Broker, ByVal printOptions As PrintOptions)

        ' UpdatePrintOptions adjusts the options before the Printer receives them.
        UpdatePrintOptions(printOptions)

        Printer.Print(quoteInput, broker, printOptions, GetConfigSettings)
    End Sub
#End Region

#Region "Private quotation methods"

#Region "Calculate"
    Private Shared Function CallCalculate(ByVal quoteinput As SKV_Input) As SKV_Quote
        ' Shared because it uses no form state; the configuration settings are passed on every
        ' call.
        Return QuotationXpress.Calculator.Calculate(quoteinput, GetConfigSettings)
    End Function
#End Region

#End Region


End Class
End Namespace

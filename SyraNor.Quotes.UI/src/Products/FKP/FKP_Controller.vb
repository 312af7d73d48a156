' Connects the main MDI window to this product's quote form (FrmFKP) and carries out calculating,
' printing, saving and closing for it. ShowQuoteForm creates the form and stores it in _quoteForm,
' and almost every other member then works on that instance, so ShowQuoteForm must run first.
' Calculation reads the form's current input, sends it to the external calculator with the config
' settings, shows any validation messages and puts the output back on the form. Saving and closing
' compare the form's current input with StartInputData to find unsaved edits. A successful save
' makes the saved input the new StartInputData.
Option Explicit On

Imports System.Configuration

Imports SyraNor.Quotes.TalriLia.Products.FKP
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Validation

Imports SyraNor.Quotes.MelvaVel
Imports SyraNor.Quotes.QuotationXpress

Namespace Products.FKP
    Friend Class FKP_Controller
        Implements Interfaces.IQuoteController

#Region "Field Declarations"

        Private _appMode As String = GetAppMode()
        ''' <summary>
        ''' Holds the one open form. It is Nothing before ShowQuoteForm and after a successful
        ''' CloseQuoteForm. Only PolicyOwner and LifeAssured_1 check it for Nothing; the other
        ''' members use it directly.
        ''' </summary>
        Private _quoteForm As FrmFKP

#End Region

#Region " Properties "

        Public ReadOnly Property ProductId As Calculator_Types Implements Interfaces.IQuoteController.ProductId
            Get
                Return Calculator_Types.FKP
            End Get
        End Property

        Public ReadOnly Property ProductDisplayName As String Implements Interfaces.IQuoteController.ProductDisplayName
            Get
                Return FKP_Rules.GetProductDisplayName()
            End Get
        End Property

        Public ReadOnly Property PolicyOwner As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.PolicyOwner
            Get
                ' Returning Nothing here lets callers read the client before any form is open or
                ' after it is closed, without an exception.
                If _quoteForm Is Nothing Then Return Nothing
                Return _quoteForm.StartInputData.PolicyOwner
            End Get
        End Property

        Public ReadOnly Property LifeAssured_1 As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_1
            Get
                If _quoteForm Is Nothing Then Return Nothing
                Return _quoteForm.StartInputData.LifeAssured
            End Get
        End Property

        Public ReadOnly Property LifeAssured_2 As QuariNia.Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_2
            Get
                ' Always returns Nothing, whatever state the form is in.
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Controls only the output validation messages in CalculateQuote; input validation errors
        ''' are shown either way.
        ''' </summary>
        Public Property DisplayMessages As Boolean = True Implements Interfaces.IQuoteController.DisplayMessages

#End Region

#Region " Public Methods "

        Public Function IsPrintingAllowed() As Boolean Implements Interfaces.IQuoteController.IsPrintingAllowed
            Return True
        End Function

        Public Function IsTransferToOnlineAllowed() As Boolean Implements Interfaces.IQuoteController.IsTransferToOnlineAllowed
            Return False
        End Function

        Public Sub ShowQuoteForm(parentForm As MDIMain, quoteId As Integer) Implements Interfaces.IQuoteController.ShowQuoteForm

            _quoteForm = New FrmFKP()

            Dim fkpQuote As FKP_Input

            ' An id of 0 starts a new quote with a default FKP_Input; any other id loads the
            ' stored quote. Whichever input is used becomes StartInputData, the baseline that
            ' CloseQuoteForm and SaveQuote use to detect changes.
            If quoteId = 0 Then
                fkpQuote = New FKP_Input
            Else
                fkpQuote = FKP_QuoteGet(quoteId)
            End If

            _quoteForm.StartInputData = fkpQuote
            _quoteForm.MdiParent = parentForm
            _quoteForm.MainForm = parentForm
            _quoteForm.Show()

        End Sub

        Public Sub SetBrokerCommission(ByVal optionCode As Enums.CommissionOptions) Implements Interfaces.IQuoteController.SetBrokerCommission
            _quoteForm.BrokerCommissionCode = optionCode
        End Sub

        Public Sub SuppressEvents(suppress As Boolean) Implements Interfaces.IQuoteController.SuppressEvents
            _quoteForm.SuppressEvents = suppress
        End Sub

        Public Function CalculateQuote() As Boolean Implements Interfaces.IQuoteController.CalculateQuote

            Dim result As Boolean = False

            ' Form events stay off while input is read and results are written back, so
            ' DisplayCalculationOutput's changes don't fire the form's own handlers; they are
            ' turned back on before returning.
            _quoteForm.SuppressEvents = True

            Dim input As FKP_Input = _quoteForm.GetQuoteInput()

            Dim quote As FKP_Quote = CallCalculate(input)

            ' Three outcomes. If the input is invalid, its messages are always shown and the
            ' result is False. If the output is invalid, its messages appear only when
            ' DisplayMessages is set and the result is False. Only when both are valid is the
            ' output shown on the form and True returned.
            If quote.InputValidationResult.IsValid Then
                If quote.OutputValidationResult.IsValid Then

                    If Me.DisplayMessages Then
                        ShowResult(quote.OutputValidationResult)
                    End If

                    _quoteForm.DisplayCalculationOutput(quote)

                    result = True

                Else

                    If Me.DisplayMessages Then
                        ShowResult(quote.OutputValidationResult)
                    End If

                End If
            Else
                ShowResult(quote.InputValidationResult, 0, 0, 1)
            End If

            _quoteForm.SuppressEvents = False

            Return result

        End Function

        Public Sub PrintQuote(ByVal broker As Broker) Implements Interfaces.IQuoteController.PrintQuote

            ' The dialog shows the print-type choice and hides all three offer choices.
            Dim printOptionsDialog As New Printing.frmPrintOptions

            printOptionsDialog.ShowPrintType = True
            printOptionsDialog.ShowOffer1 = False
            printOptionsDialog.ShowOffer2 = False
            printOptionsDialog.ShowOffer3 = False
            printOptionsDialog.MainForm = _quoteForm.MainForm

            Dim result As DialogResult = printOptionsDialog.ShowDialog(_quoteForm)

            If result = Windows.Forms.DialogResult.OK Then

                _quoteForm.MainForm.UpdateStatusBusy()

                Dim options As PrintOptions = printOptionsDialog.GetPrintData()
                ' The fund document folder comes from the FundPdfRoot app setting, not from the
                ' dialog.
                options.FundDocsPath = ConfigurationManager.AppSettings("FundPdfRoot")
                options.IsPrintingPI = True

                ' Prints the form's current input, which may differ from the last calculated or
                ' saved quote.
                CallPrint(_quoteForm.GetQuoteInput(), broker, options)

                _quoteForm.MainForm.UpdateStatusNormal()

            End If

            ' Runs whether the dialog returned OK or not, so the busy indicator is always switched
            ' off.
            printOptionsDialog.MainForm.ShowBusyGIF(False)

            printOptionsDialog.Dispose()
            printOptionsDialog = Nothing

        End Sub

        Public Function CloseQuoteForm() As Boolean Implements Interfaces.IQuoteController.CloseQuoteForm

            Dim result As Boolean = True

            If _quoteForm IsNot Nothing Then

                Dim doClose As Boolean = True

                _quoteForm.SuppressEvents = True

                ' The question only appears when the current input differs from StartInputData; an
                ' unchanged form closes without asking.
                If Not _quoteForm.StartInputData.IsEqual(_quoteForm.GetQuoteInput) Then

                    Dim message As String = GetLabelForTag(506)

                    Select Case MessageBox.Show(message, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Cancel
                            doClose = False
                        Case Windows.Forms.DialogResult.No
                            doClose = True
                        Case Windows.Forms.DialogResult.Yes
                            ' Example: the user picks Yes, then cancels the save dialog. SaveQuote
                            ' returns False, the form stays open, events are turned back on, and
                            ' the method returns False.
                            doClose = Me.SaveQuote(False)
                    End Select

                End If

                If doClose Then
                    _quoteForm.Close()
                    _quoteForm.Dispose()
                    _quoteForm = Nothing
                Else
                    result = False
                    _quoteForm.SuppressEvents = False
                End If

            End If

            Return result

        End Function

        Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements Interfaces.IQuoteController.SaveQuote

            Dim result As Boolean = False

            Dim validationResult As New ValidationResult

            Dim input As FKP_Input = _quoteForm.GetQuoteInput()

            ' Clearing the reference forces the QuoteRef = 0 branch below, so the user is asked
            ' for a new name. The name, description and client id are cleared as well, so the copy
            ' starts without them.
            If saveAsNew Then
                input.QuoteRef = 0
                input.QuoteName = String.Empty
                input.QuoteDescription = String.Empty
                input.ClientId = 0
            End If

            validationResult = FKP_Rules.IsValidQuoteInput(input)

            If validationResult.IsValid Then

                ' A quote with no reference is written only if the save dialog ends with
                ' LastAction equal to 1; any other result leaves result False.
                If input.QuoteRef = 0 Then

                    Dim frmOpenQuote As New frmOpen

                    frmOpenQuote.FormMode = modEnums.MODE.SAVEFORM
                    frmOpenQuote.MainForm = _quoteForm.MainForm

                    frmOpenQuote.Init()

                    frmOpenQuote.ShowDialog()

                    If frmOpenQuote.LastAction = 1 Then

                        input.QuoteName = frmOpenQuote.QuoteName
                        input.QuoteDescription = frmOpenQuote.QuoteDescription

                        modDataAccess.FKP_QuoteSave(input)

                        result = True

                    End If

                    frmOpenQuote.Dispose()

                Else

                    ' For an existing quote, an unchanged input counts as saved without writing
                    ' anything. A changed input is written only after OverwriteQuoteData agrees.
                    If Not _quoteForm.StartInputData.IsEqual(input) Then

                        If OverwriteQuoteData() Then
                            modDataAccess.FKP_QuoteSave(input)
                            result = True
                        End If

                    Else
                        result = True
                    End If

                End If

                If result Then
                    ' Making the saved input the new baseline stops CloseQuoteForm from treating
                    ' it as unsaved. The caption becomes "name - description".
                    _quoteForm.StartInputData = input
                    _quoteForm.Text = input.QuoteName & " - " & input.QuoteDescription
                End If

            Else

                ShowResult(validationResult, 0, 0, 1)

            End If

            Return result

        End Function

        Public Sub TransferToOnline(ByVal broker As Broker) Implements Interfaces.IQuoteController.TransferToOnline

        End Sub

#End Region

#Region " Private Methods "

        Private Shared Function CallCalculate(quoteinput As FKP_Input) As FKP_Quote

            ' The returned quote holds both the input and output validation results that
            ' CalculateQuote checks.
            Return QuotationXpress.Calculator.Calculate(quoteinput, modSharedFunctionality.GetConfigSettings())

        End Function

        Private Sub CallPrint(ByVal quoteInput As FKP_Input, ByVal quoteBroker As Broker, ByVal options As PrintOptions)

            ' Only the PrintOffer1 printout skips merging the product and fund PDFs; every other
            ' printout type merges them. UpdatePrintOptions then adjusts the options further
            ' before printing.
            If options.PrintoutType = PrintoutType.PrintOffer1 Then
                options.IsMergingProdFundPdfs = False
            Else
                options.IsMergingProdFundPdfs = True
            End If

            UpdatePrintOptions(options)

            Printer.Print(quoteInput, quoteBroker, options, GetConfigSettings)

        End Sub

#End Region

    End Class

End Namespace

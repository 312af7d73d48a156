' Drives one quote form for the Broker_Untrained_Salaried calculator product: it opens the form
' with a new or loaded BUS_Input, calculates a standard quote and, when the input has ratings, two
' derived offers, and handles printing, saving, closing and online transfer. Every calculation
' reads the form's current input through GetQuoteInput, runs it through CallCalculate and pushes
' results back with DisplayCalculationOutput. The form's StartInputData is the shared baseline:
' ShowQuoteForm sets it, SaveQuote replaces it after a save, and CloseQuoteForm compares the
' current input with it to detect unsaved changes. ShowQuoteForm must run before the other members
' that use _quoteForm.
Imports SyraNor.Quotes.TalriLia.Products.BUS
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.UI.Interfaces

'--------------------------------------------------------------------------------------------------
Namespace Products.BUS

''' <summary>
''' Controller that handles BUS specific actions
''' </summary>
Friend Class BUS_Controller
    Implements IQuoteController

    ''' <summary>
    ''' Set only by ShowQuoteForm and cleared by CloseQuoteForm once the form is closed; the owner
    ''' and life-assured properties return Nothing while it is unset.
    ''' </summary>
    Private _quoteForm As frmBUS

#Region "properties"

    Public ReadOnly Property ProductId() As Calculator_Types Implements IQuoteController.ProductId
        Get
            Return Calculator_Types.Broker_Untrained_Salaried
        End Get
    End Property

    Public ReadOnly Property ProductDisplayName() As String Implements IQuoteController.ProductDisplayName
        Get
            Return BUS_Rules.GetProductDisplayName(ProductId)
        End Get
    End Property

    Public ReadOnly Property PolicyOwner() As Contacts.Client Implements IQuoteController.PolicyOwner
        Get
            ' Nothing before ShowQuoteForm or after a completed close; otherwise the owner comes
            ' from the baseline input, not from unsaved edits on the form.
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.PolicyOwner
            End If
        End Get
    End Property

    Public ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_1
        Get
            ' Like PolicyOwner, this reads the baseline StartInputData, so edits not yet saved are
            ' not reflected.
            If _quoteForm Is Nothing Then
                Return Nothing
            Else
                Return _quoteForm.StartInputData.LifeAssured
            End If
        End Get
    End Property

    Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
        Get
            ' This product carries a single life assured, so the second slot is always empty.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' When False, GetStandardQuote keeps output validation messages to itself; input validation
    ''' failures are shown regardless.
    ''' </summary>
    Public Property DisplayMessages() As Boolean Implements IQuoteController.DisplayMessages

#End Region

#Region "methods"

    Public Function IsPrintingAllowed() As Boolean Implements IQuoteController.IsPrintingAllowed
        Return True
    End Function

    Public Function IsTransferToOnlineAllowed() As Boolean Implements IQuoteController.IsTransferToOnlineAllowed
        Return GetAllowTransferToOnline()
    End Function

    Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements IQuoteController.ShowQuoteForm
        _quoteForm = New frmBUS
        Dim quoteInput As BUS_Input
        ' A zero id means a new quote with a default input; any other id loads the saved quote.
        If quoteId = 0 Then
            quoteInput = New BUS_Input
        Else
            quoteInput = BUS_QuoteGet(quoteId)
        End If
        ' Becomes the baseline that CloseQuoteForm and SaveQuote compare against to detect edits.
        _quoteForm.StartInputData = quoteInput
        _quoteForm.MdiParent = parentForm
        _quoteForm.MainForm = parentForm

        _quoteForm.Show()
    End Sub

    Public Sub SetBrokerCommission(ByVal optionCode As CommissionOptions) Implements IQuoteController.SetBrokerCommission
        ' Forwards to the form, so ShowQuoteForm must have run first, as for every other member
        ' that uses _quoteForm.
        _quoteForm.BrokerCommissionCode = optionCode
    End Sub

    Public Sub SuppressEvents(ByVal suppress As Boolean) Implements IQuoteController.SuppressEvents
        _quoteForm.SuppressEvents = suppress
    End Sub

    ''' <summary>
    ''' Returns True only when the standard quote, possibly recalculated by GetStandardQuote, passes
    ''' both input and output validation; the two offers are shown only when the input has ratings
    ''' and both are derived from the standard quote's output.
    ''' </summary>
    Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote
        CalculateQuote = False

        ' Form events stay off while results are written back so the form's handlers do not react
        ' to the displayed values; they are re-enabled at the end on every path.
        _quoteForm.SuppressEvents = True
        Dim standardQuote As BUS_Quote = GetStandardQuote()

        If standardQuote.InputValidationResult.IsValid Then
            If standardQuote.OutputValidationResult.IsValid Then
                _quoteForm.DisplayCalculationOutput(standardQuote)

                If standardQuote.Input.HasRatings() = True Then
                    _quoteForm.DisplayCalculationOutput(GetOffer1Quote(standardQuote))
                    _quoteForm.DisplayCalculationOutput(GetOffer2Quote(standardQuote))
                End If

                CalculateQuote = True
            End If
        End If

        _quoteForm.SuppressEvents = False
    End Function

    ''' <summary>
    ''' Recalculates the standard quote from the form, lets the user choose what to print, and
    ''' prints each chosen quote through CallPrintMethod with the same print settings object.
    ''' </summary>
    Public Sub PrintQuote(ByVal broker As Broker) Implements IQuoteController.PrintQuote
        Dim standardQuote As BUS_Quote = GetStandardQuote()
        Dim frmPrint As New frmPrintOptions
        frmPrint.ShowPrintType = True
        frmPrint.MainForm = _quoteForm.MainForm
        Dim printOfferSetting As PrintOfferSettings = _quoteForm.GetPrintOfferSettings
        Dim printSettings As QuariNia.Printing.PrintOptions

        ' Offers can be selected only when the input carries a loading, by percent or per mille;
        ' offer 2 also needs the form's print offer settings to allow it, and offer 3 is never
        ' shown. Example: LoadingPercent 0 and LoadingPerMilleAdd 0 hide both offers.
        If standardQuote.Input.LoadingPercent > 0 Or standardQuote.Input.LoadingPerMilleAdd > 0 Then
            frmPrint.ShowOffer1 = True
            frmPrint.ShowOffer2 = printOfferSetting.IsPrintingAllowedOffer2
        Else
            frmPrint.ShowOffer1 = False
            frmPrint.ShowOffer2 = False
        End If
        frmPrint.ShowOffer3 = False
        Dim printForm As DialogResult = frmPrint.ShowDialog(_quoteForm)

        If printForm = Windows.Forms.DialogResult.OK Then
            _quoteForm.MainForm.UpdateStatusBusy()
            printSettings = frmPrint.GetPrintData()
            If frmPrint.PrintStandardOffer Then
                CallPrintMethod(standardQuote.Input, broker, printSettings)
            End If
            If frmPrint.PrintOffer1 Then
                ' Clearing the name means only the standard offer can use the output file name the
                ' user chose; each offer prints with it cleared.
                If Not String.IsNullOrEmpty(printSettings.OutputFileName) Then
                    printSettings.OutputFileName = String.Empty
                End If
                ' Offers are recalculated here from the standard quote whether or not the input
                ' has ratings.
                Dim offer1Quote As QuariNia.Products.BUS.BUS_Quote = GetOffer1Quote(standardQuote)
                CallPrintMethod(offer1Quote.Input, broker, printSettings)
            End If
            If frmPrint.PrintOffer2 Then
                If Not String.IsNullOrEmpty(printSettings.OutputFileName) Then
                    printSettings.OutputFileName = String.Empty
                End If
                Dim offer2Quote As QuariNia.Products.BUS.BUS_Quote = GetOffer2Quote(standardQuote)
                CallPrintMethod(offer2Quote.Input, broker, printSettings)
            End If
            _quoteForm.MainForm.UpdateStatusNormal()
        End If
        ' Runs whether or not the dialog was confirmed, so the busy indicator is turned off even
        ' after Cancel.
        frmPrint.MainForm.ShowBusyGIF(False)
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

    ''' <summary>
    ''' Returns False only when the form stays open: the user cancelled, or chose Yes and SaveQuote
    ''' did not complete because validation failed or the save dialog was not confirmed. With no
    ''' open form it returns True.
    ''' </summary>
    Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
        Dim result As Boolean = True

        If Not _quoteForm Is Nothing Then
            Dim closeForm As Boolean = True
            _quoteForm.SuppressEvents = True
            Dim tmpQuoteInput As BUS_Input = _quoteForm.GetQuoteInput
            ' Unsaved changes are detected by comparing the form's current input with the baseline
            ' set at load or at the last save.
            If Not (tmpQuoteInput.IsEqual(_quoteForm.StartInputData)) Then
                Dim msgText As String = GetLabelForTag(506)
                Select Case MessageBox.Show(msgText, _
                                            "SyraNor", _
                                            MessageBoxButtons.YesNoCancel, _
                                            MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        closeForm = SaveQuote(False)
                    Case Windows.Forms.DialogResult.No
                        closeForm = True
                    Case Windows.Forms.DialogResult.Cancel
                        closeForm = False
                End Select
            End If

            ' Closing disposes the form and clears the reference; staying open restores the events
            ' suppressed above.
            If closeForm Then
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

    Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
        SaveQuote = False
        Dim quoteInput As BUS_Input = _quoteForm.GetQuoteInput()
        If saveAsNew Then
            ' Clearing the reference, name, description, client id and occupation id makes the
            ' input look never saved, so it goes through the naming dialog below.
            quoteInput.QuoteRef = 0
            quoteInput.QuoteName = String.Empty
            quoteInput.QuoteDescription = String.Empty
            quoteInput.ClientId = 0
            quoteInput.LifeAssured.OccupationDetails.Id = 0
        End If
        ' Nothing is written unless the input passes the product rules; failures are shown and the
        ' method returns False.
        Dim vr As ValidationResult = BUS_Rules.IsValidQuoteInput(quoteInput)

        If vr.IsValid Then
            ' A zero QuoteRef means a first save: the user names the quote, and it is saved only
            ' when the dialog's LastAction is 1.
            If quoteInput.QuoteRef = 0 Then
                ' quote first save
                Dim openForm As New frmOpen
                openForm.FormMode = MODE.SAVEFORM
                openForm.MainForm = _quoteForm.MainForm
                openForm.Init()
                openForm.ShowDialog()
                If openForm.LastAction = 1 Then
                    quoteInput.QuoteName = openForm.QuoteName
                    quoteInput.QuoteDescription = openForm.QuoteDescription
                    BUS_QuoteSave(quoteInput)
                    SaveQuote = True
                End If
                openForm.Dispose()
            Else
                ' An existing quote is written only if it differs from the baseline and the user
                ' agrees to overwrite; an unchanged quote counts as saved without writing.
                If Not _quoteForm.StartInputData.IsEqual(quoteInput) Then
                    If OverwriteQuoteData() Then
                        BUS_QuoteSave(quoteInput)
                        SaveQuote = True
                    End If
                Else
                    SaveQuote = True
                End If
            End If

            ' A save, or an unchanged quote, updates the start data and the title, which is what
            ' the unsaved-changes check compares against.
            If SaveQuote = True Then
                _quoteForm.StartInputData = quoteInput
                _quoteForm.Text = quoteInput.QuoteName & " - " & quoteInput.QuoteDescription
            End If
        Else
            ShowResult(vr, 0, 0, 1)
        End If
    End Function

    Public Sub TransferToOnline(ByVal broker As Broker) Implements IQuoteController.TransferToOnline
        ' Transfers the form's CurrentStandardQuote; when that is Nothing the method does nothing.
        Dim quote As QuariNia.Products.BUS.BUS_Quote = _quoteForm.CurrentStandardQuote

        If Not quote Is Nothing Then
            ' Owner and life assured are copied from the current form input so the transferred
            ' quote carries them as currently entered.
            Dim tmpQuoteInput As BUS_Input = _quoteForm.GetQuoteInput
            quote.Input.PolicyOwner = tmpQuoteInput.PolicyOwner
            quote.Input.LifeAssured = tmpQuoteInput.LifeAssured

            If MessageBox.Show(BUS_Resources.BUS_Helplines.TransferToOnline, _
                    "SyraNor", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The returned array needs at least two entries: the first fills the retrieval
                ' box, the second the link box.
                Dim retrievalDetails() As String = TransferQuoteToOnline(quote, broker)
                Dim retrieval As New frmRetrieval
                retrieval.txtRetrieval.Text = retrievalDetails(0)
                retrieval.txtLink.Text = retrievalDetails(1)
                retrieval.ShowDialog()
                retrieval.Dispose()
            End If
        End If
    End Sub

    '  END PUBLIC METHODS
    '  PRIVATE METHODS

    Private Sub CallPrintMethod(ByVal quoteInput As BUS_Input, ByVal broker As Broker, ByVal printOptions As QuariNia.Printing.PrintOptions)
        ' Runs before every print, including each offer printed by PrintQuote.
        Call UpdatePrintOptions(printOptions)

        Printer.Print(quoteInput, broker, printOptions, GetConfigSettings())
    End Sub

    ''' <summary>
    ''' Calculates from the current form input; when output validation fails and the premium
    ''' calculation basis amount is invalid, it retries once with a cover-amount basis of 10000 if
    ''' the annual benefit exceeds 120000, else 500. Example: a monthly benefit of 12000 is 144000 a
    ''' year, so the retry uses 10000; 8000 is 96000, so 500.
    ''' </summary>
    Private Function GetStandardQuote() As BUS_Quote
        Dim quoteInput As BUS_Input = _quoteForm.GetQuoteInput
        GetStandardQuote = CallCalculate(quoteInput)

        If GetStandardQuote.InputValidationResult.IsValid Then
            If Not GetStandardQuote.OutputValidationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(GetStandardQuote.OutputValidationResult, 0, 1, 0)
                End If
                'Check for low benefit errors or errors with less impact on requested benefit value
                If Not BUS_Rules.IsValid_PremiumCalculationBasisAmount(GetStandardQuote.Input, GetStandardQuote.Output).IsValid Then
                    If (GetStandardQuote.Output.MonthlyBenefit * 12 > 120000) Then
                        quoteInput.CalculationBasisAmount = CDec(10000)
                    Else
                        quoteInput.CalculationBasisAmount = CDec(500)
                    End If
                    quoteInput.CalculationBasis = CalculationBasis.CoverAmount
                    ' The retried quote replaces the first one; CalculateQuote checks its
                    ' validation results afterwards.
                    GetStandardQuote = CallCalculate(quoteInput)
                End If

            Else
                If DisplayMessages Then ShowResult(GetStandardQuote.OutputValidationResult)
            End If
        Else
            ShowResult(GetStandardQuote.InputValidationResult, 0, 1, 0)
        End If
    End Function

    ''' <summary>
    ''' Offer 1 recalculates in benefit-amount mode using the standard quote's monthly benefit as
    ''' cover, so a standard monthly benefit of 2000 becomes a 2000 cover-amount basis.
    ''' </summary>
    Private Function GetOffer1Quote(ByVal quote As BUS_Quote) As BUS_Quote
        Dim quoteInput As BUS_Input = _quoteForm.GetQuoteInput()
        quoteInput.CalculationOffer = OfferOptions.Figures_Based_on_Benefit_Amount
        quoteInput.CalculationMode = BUSCalculationMode.Benefit_Amount
        quoteInput.CalculationBasisAmount = quote.Output.MonthlyBenefit
        quoteInput.CalculationBasis = CalculationBasis.CoverAmount

        GetOffer1Quote = CallCalculate(quoteInput)
    End Function

    ''' <summary>
    ''' Single point where every quote in this controller is calculated, always with the current
    ''' config settings.
    ''' </summary>
    Private Function CallCalculate(ByVal quoteInput As BUS_Input) As BUS_Quote
        Return Calculator.Calculate(quoteInput, GetConfigSettings())
    End Function

    ''' <summary>
    ''' Offer 2 works in premium-amount mode: a standard monthly benefit of 500 or less is carried
    ''' over as a cover amount, above that the standard premium becomes the basis. Example: benefit
    ''' 400 gives a 400 cover basis; benefit 2000 gives the standard premium as basis.
    ''' </summary>
    Private Function GetOffer2Quote(ByVal standardQuote As BUS_Quote) As BUS_Quote
        Dim quoteInput As BUS_Input = _quoteForm.GetQuoteInput()
        quoteInput.CalculationOffer = OfferOptions.Figures_Based_on_Premium_Amount
        quoteInput.CalculationMode = BUSCalculationMode.Premium_Amount
        If CDbl(standardQuote.Output.MonthlyBenefit) <= 500 Then
            quoteInput.CalculationBasisAmount = standardQuote.Output.MonthlyBenefit
            quoteInput.CalculationBasis = CalculationBasis.CoverAmount
        Else
            quoteInput.CalculationBasisAmount = standardQuote.Output.Premium
            quoteInput.CalculationBasis = CalculationBasis.Premium
        End If
        GetOffer2Quote = CallCalculate(quoteInput)
        ' If the basis amount fails the premium-basis rule, the message is shown regardless of
        ' DisplayMessages and offer 2 falls back to benefit-amount mode with a 500 cover basis.
        If Not BUS_Rules.IsValid_PremiumCalculationBasisAmount(GetOffer2Quote.Input, GetOffer2Quote.Output).IsValid Then
            ShowResult(GetOffer2Quote.OutputValidationResult, 0, 1, 0)
            quoteInput.CalculationMode = BUSCalculationMode.Benefit_Amount
            quoteInput.CalculationBasis = CalculationBasis.CoverAmount
            quoteInput.CalculationBasisAmount = CDbl(500)
            GetOffer2Quote = CallCalculate(quoteInput)
        End If
    End Function

#End Region
    '===============END METHODS=================

End Class

End Namespace

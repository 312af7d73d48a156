' Connects the GNB quote form to the calculator, printer and data access for one product id.
' ShowQuoteForm creates or loads a GNB_Input and opens the form. CalculateQuote reads the form's
' input and runs the standard calculation. When that result is valid, it also runs the decreased
' benefit calculation and, for rated inputs, the rated offers; each offer first calculates a
' standard quote without rating parameters and builds a rated input from its output. The form
' holds the shared state: StartInputData is the baseline for detecting changes on save and close,
' and SuppressEvents is raised while the controller writes results into it.
Imports SyraNor.Quotes.UI.Interfaces

Namespace Products.GNB

    Friend Class GNB_Controller
        Implements SyraNor.Quotes.UI.Interfaces.IQuoteController

        ''' <summary>
        ''' Set by the constructor, then overwritten from the input's ProductId by CalculateQuote
        ''' and SaveQuote. It decides the display name and the product of new or loaded inputs.
        ''' </summary>
        Private _productId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types
        ''' <summary>
        ''' Nothing until ShowQuoteForm and again after CloseQuoteForm closes the form. Only
        ''' PolicyOwner, LifeAssured_1 and CloseQuoteForm check for Nothing; the other members
        ''' expect an open form.
        ''' </summary>
        Private _quoteForm As SyraNor.Quotes.UI.Products.GNB.FrmGNB

        ''' <summary>
        ''' Chains to the private constructor first, so DisplayMessages is True before the product
        ''' id is stored.
        ''' </summary>
        Public Sub New(ByVal productId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types)
            Me.New()
            _productId = productId
            Select Case _productId
                Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.INP

            End Select
        End Sub

        ''' <summary>
        ''' Private, so every instance is created with a product id.
        ''' </summary>
        Private Sub New()
            DisplayMessages = True
        End Sub

        Public ReadOnly Property ProductId() As QuariNia.Enums.Calculator_Types Implements IQuoteController.ProductId
            Get
                Return _productId
            End Get
        End Property

        Public ReadOnly Property ProductDisplayName() As String Implements IQuoteController.ProductDisplayName
            Get
                Return TalriLia.Products.GNB.GNB_Rules.GetProductDisplayName(ProductId())
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing while no form is open; otherwise reads the owner from the baseline
        ''' input, not from unsaved edits in the form.
        ''' </summary>
        Public ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client Implements IQuoteController.PolicyOwner
            Get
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
        ''' This product exposes no second life assured.
        ''' </summary>
        Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' True by default. CalculateQuote switches it off once a calculation returns relation or
        ''' input-required messages; this class sets it back to True only in its constructor.
        ''' </summary>
        Public Property DisplayMessages() As Boolean Implements IQuoteController.DisplayMessages
        ''' <summary>
        ''' Single-premium quotes cannot be printed; every other premium type can.
        ''' </summary>
        Public Function IsPrintingAllowed() As Boolean Implements IQuoteController.IsPrintingAllowed
            If _quoteForm.GetQuoteInput().PremiumType = SyraNor.Quotes.QuariNia.Products.GNB.PremiumType.SinglePremium Then
                Return False
            End If

            Return True
        End Function

        Public Function IsTransferToOnlineAllowed() As Boolean Implements IQuoteController.IsTransferToOnlineAllowed
            Return False
        End Function

        Public Sub SuppressEvents(ByVal suppress As Boolean) Implements IQuoteController.SuppressEvents
            _quoteForm.SuppressEvents = suppress
        End Sub

        ''' <summary>
        ''' quoteId 0 starts a new input for this product; any other id loads the stored quote.
        ''' </summary>
        Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements IQuoteController.ShowQuoteForm
            _quoteForm = New SyraNor.Quotes.UI.Products.GNB.FrmGNB()
            Dim inputdata As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input = Nothing
            If quoteId = 0 Then
                inputdata = New SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input(ProductId)
            Else
                inputdata = modDataAccess.GNB_QuoteGet(quoteId, ProductId)

            End If

            ' The same input becomes both the baseline for change detection and the last
            ' calculated input, so a freshly opened quote counts as unchanged.
            _quoteForm.StartInputData = inputdata
            _quoteForm.LastCalculationInputData = inputdata
            _quoteForm.ProductId = inputdata.ProductId
            _quoteForm.MdiParent = parentForm
            _quoteForm.MainForm = parentForm

            _quoteForm.Show()
        End Sub

        Public Sub SetBrokerCommission(ByVal optionCode As QuariNia.Enums.CommissionOptions) Implements IQuoteController.SetBrokerCommission
            _quoteForm.BrokerCommissionCode = optionCode
        End Sub

        ''' <summary>
        ''' Returns True only when both the input and the output of the standard calculation are
        ''' valid. The decreased-benefit and rated-offer results do not affect the return value.
        ''' </summary>
        Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote
            Dim success As Boolean = False
            Dim quoteinput As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            quoteinput = _quoteForm.GetQuoteInput()

            'Standard calculate
            quoteinput.RecalculationMode = SyraNor.Quotes.QuariNia.Products.GNB.RecalculationMode.CalculateStandard
            ' Each call reads a fresh input from the form and forces standard recalculation mode
            ' before calling the calculator.
            Dim gnbquote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            gnbquote = CallCalculate(quoteinput)
            ' The calculator's echoed input is recorded and its product id is adopted before any
            ' messages are shown. Form events stay suppressed until the end of the method.
            _quoteForm.LastCalculationInputData = gnbquote.Input
            _quoteForm.SuppressEvents = True
            _productId = gnbquote.Input.ProductId

            If gnbquote.InputValidationResult.IsValid Then
                If gnbquote.OutputValidationResult.IsValid Then
                    ' Messages for a valid result appear only while DisplayMessages is on.
                    ' Relation or input-required messages turn it off, so later calculations and
                    ' the offer calculations stay silent.
                    If DisplayMessages Then
                        Call ShowResult(gnbquote.OutputValidationResult, 1, 3, 0)

                        If gnbquote.OutputValidationResult.FilterMessages(Quotes.QuariNia.Validation.ErrorSeverity.PoperRelation).Count > 0 _
                            OrElse gnbquote.OutputValidationResult.FilterMessages(Quotes.QuariNia.Validation.ErrorSeverity.PoperInputRequired).Count > 0 Then

                            Me.DisplayMessages = False
                        End If
                    End If
                Else
                    If DisplayMessages Then
                        Call ShowResult(gnbquote.OutputValidationResult)
                    End If
                End If
            Else
                ' Invalid input is reported even when DisplayMessages is off.
                Call ShowResult(gnbquote.InputValidationResult, 0, 0, 1)
            End If

            success = False
            If gnbquote.InputValidationResult.IsValid Then
                If gnbquote.OutputValidationResult.IsValid Then
                    'set the calculated inputdata including the default values
                    gnbquote.Input = _quoteForm.GetQuoteInput()
                    ' The form is re-read after the messages, and that input is stored as the last
                    ' calculated input and displayed with the output.
                    _quoteForm.LastCalculationInputData = gnbquote.Input
                    _quoteForm.DisplayCalculationOutput(gnbquote)
                    success = True

                    ' Both follow-up steps run only after a valid standard result. The
                    ' decreased-benefit step changes RecalculationMode on gnbquote.Input, and
                    ' CalculatedRatedCases reads the form again.
                    CalculatedDecreasedBenefitQuote(gnbquote)
                    'calculate the rating cases
                    CalculatedRatedCases(gnbquote.Input)
                End If
            End If
            ' Events are re-enabled on every path that returns normally, whether the calculation
            ' succeeded or not.
            _quoteForm.SuppressEvents = False
            Return success
        End Function

        Public Sub PrintQuote(ByVal broker As SyraNor.Quotes.QuariNia.Contacts.Broker) Implements IQuoteController.PrintQuote
            ' The busy indicator is turned off and the dialog is disposed whether the user
            ' confirmed printing or not.
            Dim printOptions As SyraNor.Quotes.UI.Printing.frmPrintOptions = SetupPrintOptionsForm()
            PrintOffers(printOptions, broker)
            printOptions.MainForm.ShowBusyGIF(False)
            printOptions.Dispose()
            printOptions = Nothing
        End Sub

        Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
            Dim success As Boolean = True
            If _quoteForm Is Nothing Then
                Return success
            End If

            ' Form events are suppressed while the form is compared and possibly saved. They are
            ' re-enabled only when the form stays open.
            Dim closeForm As Boolean = True
            _quoteForm.SuppressEvents = True

            ' check whether the user changed something
            If _quoteForm.StartInputData.IsEqual(_quoteForm.GetQuoteInput()) = False Then
                Dim msg As String
                msg = GetLabelForTag(506)

                ' Yes closes the form only if the save succeeds, so cancelling the save dialog or
                ' the overwrite prompt keeps the form open. No discards the changes, and Cancel
                ' keeps the form.
                Select Case MessageBox.Show(msg, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        'Save 
                        closeForm = SaveQuote(False)
                    Case DialogResult.No
                        closeForm = True
                    Case DialogResult.Cancel
                        closeForm = False
                End Select
            End If

            ' Returns False only when the form stays open; with no open form the result is True.
            If closeForm Then
                _quoteForm.Close()
                _quoteForm.Dispose()
                _quoteForm = Nothing
            Else
                success = False
                _quoteForm.SuppressEvents = False
            End If

            Return success
        End Function

        ''' <summary>
        ''' Returns True only when something was actually written. An existing quote with no
        ''' changes, a cancelled save dialog or a refused overwrite all return False.
        ''' </summary>
        Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
            Dim saveSuccessful As Boolean = False
            Dim validationResult As New QuariNia.Validation.ValidationResult()

            validationResult.IsValid = False

            Dim quoteinput As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            quoteinput = _quoteForm.GetQuoteInput()
            _productId = quoteinput.ProductId

            ' Clearing QuoteRef sends a save-as-new through the save dialog branch below, which
            ' asks for a new name and description.
            If saveAsNew Then
                quoteinput.QuoteRef = 0
                quoteinput.QuoteName = String.Empty
                quoteinput.QuoteDescription = String.Empty
                quoteinput.ClientId = 0
            End If

            validationResult = TalriLia.Products.GNB.GNB_Rules.IsValidQuoteInput(quoteinput)

            If validationResult.IsValid Then
                ' A zero QuoteRef means the quote has not been stored yet, so the user must name
                ' it. The input is saved only when the dialog reports LastAction 1.
                If quoteinput.QuoteRef = 0 Then
                    Dim openForm As New frmOpen
                    openForm.FormMode = MODE.SAVEFORM
                    openForm.MainForm = _quoteForm.MainForm
                    openForm.Init()
                    openForm.ShowDialog()

                    If openForm.LastAction = 1 Then
                        quoteinput.QuoteName = openForm.QuoteName
                        quoteinput.QuoteDescription = openForm.QuoteDescription

                        modDataAccess.GNB_QuoteSave(quoteinput)
                        saveSuccessful = True
                    End If
                    openForm.Dispose()
                Else
                    ' An already stored quote is written again only if it differs from the
                    ' baseline and OverwriteQuoteData returns True.
                    If _quoteForm.StartInputData.IsEqual(quoteinput) = False Then
                        If OverwriteQuoteData() Then
                            modDataAccess.GNB_QuoteSave(quoteinput)
                            saveSuccessful = True
                        End If
                    End If
                End If

                ' After a save the saved input becomes the new baseline, so CloseQuoteForm no
                ' longer sees changes. The window title shows the saved name and description.
                If saveSuccessful Then
                    _quoteForm.StartInputData = quoteinput
                    _quoteForm.Text = quoteinput.QuoteName & " - " & quoteinput.QuoteDescription
                End If
            Else
                Call ShowResult(validationResult, 0, 0, 1)
            End If

            Return saveSuccessful

        End Function

        Public Sub TransferToOnline(ByVal broker As SyraNor.Quotes.QuariNia.Contacts.Broker) Implements IQuoteController.TransferToOnline
        End Sub

#Region "TabOffers"

        Private Sub PrintOffers(ByRef printOptions As SyraNor.Quotes.UI.Printing.frmPrintOptions, ByVal broker As SyraNor.Quotes.QuariNia.Contacts.Broker)

            Dim result As DialogResult
            ' The dialog is modal over the quote form; anything but OK prints nothing.
            result = printOptions.ShowDialog(_quoteForm)

            If result = Windows.Forms.DialogResult.OK Then
                'Show BusyGIF
                _quoteForm.MainForm.UpdateStatusBusy()

                Dim offerPrintOptions As SyraNor.Quotes.QuariNia.Printing.PrintOptions = printOptions.GetPrintData()

                ' The standard offer uses its own print data from the dialog, separate from the
                ' offerPrintOptions object shared by the rated offers.
                If printOptions.PrintStandardOffer = True Then
                    CallPrint(_quoteForm.GetQuoteInput(), broker, printOptions.GetPrintData())
                End If

                If printOptions.PrintOffer1 = True Then
                    ' Only the standard offer is printed with the output file name chosen in the
                    ' dialog. Each offer print clears it on the shared offerPrintOptions, so no offer
                    ' is written to that name.
                    If Not String.IsNullOrEmpty(offerPrintOptions.OutputFileName) Then
                        offerPrintOptions.OutputFileName = String.Empty
                    End If
                    CallPrint(GetRatedQuoteOffer1(), broker, offerPrintOptions)
                End If

                If printOptions.PrintOffer2 = True Then
                    If Not String.IsNullOrEmpty(offerPrintOptions.OutputFileName) Then
                        offerPrintOptions.OutputFileName = String.Empty
                    End If
                    CallPrint(GetRatedQuoteOffer2(), broker, offerPrintOptions)
                End If

                If printOptions.PrintOffer3 = True Then
                    If Not String.IsNullOrEmpty(offerPrintOptions.OutputFileName) Then
                        offerPrintOptions.OutputFileName = String.Empty
                    End If
                    CallPrint(GetRatedQuoteOffer3(), broker, offerPrintOptions)
                End If

                'Hide BusyGIF
                _quoteForm.MainForm.UpdateStatusNormal()

            End If

        End Sub

        ''' <summary>
        ''' Offer 1 and offer 2 choices are offered according to the form's print settings. The
        ''' offer 3 choice is always hidden, so PrintOffers never prints offer 3 when called from
        ''' PrintQuote.
        ''' </summary>
        Private Function SetupPrintOptionsForm() As SyraNor.Quotes.UI.Printing.frmPrintOptions
            Dim _frmPrint As New SyraNor.Quotes.UI.Printing.frmPrintOptions
            _frmPrint.ShowPrintType = True
            _frmPrint.MainForm = _quoteForm.MainForm

            'activate printoptions for offers
            Dim settings As SyraNor.Quotes.UI.Printing.PrintOfferSettings
            settings = _quoteForm.GetPrintOfferSettings()
            _frmPrint.ShowOffer1 = settings.IsPrintingAllowedOffer1
            _frmPrint.ShowOffer2 = settings.IsPrintingAllowedOffer2
            _frmPrint.ShowOffer3 = False
            Return _frmPrint

        End Function

        ''' <summary>
        ''' UpdatePrintOptions is applied to the options before every print, including each rated
        ''' offer.
        ''' </summary>
        Private Sub CallPrint(ByVal quoteInput As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input _
                        , ByVal broker As SyraNor.Quotes.QuariNia.Contacts.Broker, ByVal printOptions As SyraNor.Quotes.QuariNia.Printing.PrintOptions)

            UpdatePrintOptions(printOptions)

            QuotationXpress.Printer.Print(quoteInput, broker, printOptions, GetConfigSettings)
        End Sub

        ''' <summary>
        ''' Every calculation in this class goes through this call, including the standard
        ''' calculation that each rated offer runs first.
        ''' </summary>
        Private Shared Function CallCalculate(ByVal quoteinput As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input) As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            Return QuotationXpress.Calculator.Calculate(quoteinput, GetConfigSettings())
        End Function

        ''' <summary>
        ''' Runs only when the GNB rules allow it for the given quote, and it switches the passed
        ''' quote's input to decreased-benefit mode. The premium is shown only if input and output
        ''' are both valid; no messages are shown in any case.
        ''' </summary>
        Public Sub CalculatedDecreasedBenefitQuote(ByVal quote As QuariNia.Products.GNB.GNB_Quote)
            If TalriLia.Products.GNB.GNB_Rules.IsAllowed_DecreasedBenefitCalculation(quote) Then
                quote.Input.RecalculationMode = SyraNor.Quotes.QuariNia.Products.GNB.RecalculationMode.CalculateDecreasedBenefit
                Dim decreasedQuote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
                decreasedQuote = CallCalculate(quote.Input)

                If decreasedQuote.InputValidationResult.IsValid Then
                    If decreasedQuote.OutputValidationResult.IsValid Then
                        _quoteForm.DisplayCalculationDecreasedPremium(decreasedQuote)
                    End If
                End If

            End If
        End Sub

        ''' <summary>
        ''' The passed input is replaced by the form's current input, and nothing happens unless
        ''' that input has a rating.
        ''' </summary>
        Public Sub CalculatedRatedCases(ByVal input As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input)
            input = _quoteForm.GetQuoteInput()
            If input.HasRating Then

                _quoteForm.ShowTabPages(5, True)

                ' Offer 2 runs first. When it is not shown, its frame is hidden instead.
                If input.ShowOffer2 Then
                    CalculateQuoteOffer2()

                Else
                    _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
                End If

                ' read calculationinput again, because CalculateQuoteOffer2 may changed the input's values
                input = _quoteForm.GetQuoteInput()
                ' Offers 1 and 3 depend on the input read after offer 2, so they see any values
                ' offer 2 left in the form.
                If input.ShowOffer1 Then
                    CalculateQuoteOffer1()
                End If

                If input.ShowOffer3 Then
                    CalculateQuoteOffer3()
                Else
                    _quoteForm.frameRatedResultsOption3.Visible = False
                End If

                ' After the offers run, the tab at index 4 is brought to the front.
                _quoteForm.TabMain1.SelectedTab = _quoteForm.TabMain1.TabPages(4)
            End If
        End Sub

        ' RECALCULATION
        ' offer 1 split a 130 premium into a (lower) standard premium plus the costs for the given benefits 
        ' -> calculate and display recalculated quote
        Private Function CalculateQuoteOffer1() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            ' Two calculator calls in total: one inside GetRatedQuoteOffer1 for the standard basis
            ' and one here for the rated input. Invalid input shows nothing and leaves the offer 1
            ' display unchanged.
            quote = CallCalculate(GetRatedQuoteOffer1())

            If quote.InputValidationResult.IsValid Then
                If quote.OutputValidationResult.IsValid Then
                    If DisplayMessages Then
                        Call ShowResult(quote.OutputValidationResult)
                    End If
                    _quoteForm.DisplayCalculationOutputOffer1(quote)
                Else
                    If DisplayMessages Then
                        Call ShowResult(quote.OutputValidationResult, 0, 1, 0)
                    End If
                End If
            End If

            Return quote
        End Function


        ' RECALCULATION
        ' offer 2 keeps the benefit premium identical to the original quote, but splits the benefit premiums by two 
        ' -> calculate and display recalculated quote
        Private Function CalculateQuoteOffer2() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            ' Unlike offer 1, offer 2 shows output errors even when DisplayMessages is off, and it
            ' hides its frame on any invalid result.
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            quote = CallCalculate(GetRatedQuoteOffer2())

            If quote.InputValidationResult.IsValid = False Then
                _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
            Else
                If quote.OutputValidationResult.IsValid = False Then
                    ShowResult(quote.OutputValidationResult)
                    _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
                Else
                    If DisplayMessages Then
                        Call ShowResult(quote.OutputValidationResult)
                    End If

                    If quote.OutputValidationResult.IsValid Then
                        _quoteForm.DisplayCalculationOutputOffer2(quote)
                    End If
                End If
            End If

            Return quote
        End Function

        'RECALCULATION
        'set the costs for the benefits to zero 
        ' -> calculate and display recalculated quote
        Private Function CalculateQuoteOffer3() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            quote = CallCalculate(GetRatedQuoteOffer3())

            ' Offer 3 is gated on the ShowOffer3 flag of the recalculated input. The frame is
            ' hidden when that flag is off or the input or output is invalid, and their errors are
            ' shown regardless of DisplayMessages.
            If quote.Input.ShowOffer3 Then
                If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
                    If DisplayMessages Then
                        Call ShowResult(quote.OutputValidationResult)
                    End If
                    If quote.OutputValidationResult.IsValid Then
                        _quoteForm.DisplayCalculationOutputOffer3(quote)
                    End If
                Else
                    ' Input errors take precedence; output errors are shown only when the input
                    ' itself is valid.
                    ShowResult(If(quote.InputValidationResult.IsValid, quote.OutputValidationResult, quote.InputValidationResult))
                    _quoteForm.frameRatedResultsOption3.Visible = False
                End If
            Else
                _quoteForm.frameRatedResultsOption3.Visible = False
            End If

            Return quote
        End Function
#End Region
#Region "TransferData"

        ' remove the rating parameters from the quote input for standard calculation
        Private Function GetStandardQuoteInput(ByVal quoteInput As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input) As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            ' Rating parameters are zeroed only for rated inputs, directly on the object passed
            ' in. The same object is returned, so the calculation uses the unrated values.
            If quoteInput.HasRating Then
                quoteInput.WOPBenefit.PercentAdd = 0

                quoteInput.BUBenefit.PercentAdd = 0
                quoteInput.BUBenefit.PerMilleAdd = 0
                quoteInput.BUBenefit.PerMilleDur = 0
            End If

            Return quoteInput
        End Function


        ' RECALCULATION
        ' calculate offer 1
        ' split the found premium into the lower standard premium and the costs of the Additional Benefits
        Private Function GetRatedQuoteOffer1() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            ' Offer 1 is built from the output of a standard calculation without rating
            ' parameters. The calculator's echoed input is replaced by the form's input, which
            ' carries the rating.
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            quote = CallCalculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))

            quote.Input = _quoteForm.GetQuoteInput()

            ' WOP benefit and BU benefit: SumAssured is equal, but rounding has to be done!!!
            quote.Input.BUBenefit.SumAssured = Math.Round(quote.Output.BUBenefit.SumAssured, 0, MidpointRounding.AwayFromZero)

            ' The standard maturity value becomes the fixed basis, rounded half away from zero;
            ' for example 1234.5 becomes 1235. Inflation is set to 0, and CalculationBasis.Output
            ' makes the calculator use this amount as the target.
            quote.Input.CalculationBasisAmount = Math.Round(quote.Output.MaturityValue, 0, MidpointRounding.AwayFromZero)
            quote.Input.InflationRate = 0

            ' Marking the input as Offer1 and rated lets the calculator treat it as a
            ' recalculation rather than a standard quote.
            quote.Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.Output
            quote.Input.CalculationOffer = SyraNor.Quotes.QuariNia.Products.GNB.OfferOptions.Offer1
            quote.Input.IsRated = True

            Return quote.Input
        End Function

        ' RECALCULATION
        ' calculate offer 2
        ' keep the benefit premiums unchanged and increase the basic premiums
        Private Function GetRatedQuoteOffer2() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            ' Offer 2 keeps the standard regular premium as the basis amount, using
            ' CalculationBasis.Input.
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            quote = CallCalculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))
            quote.Input = _quoteForm.GetQuoteInput()
            quote.Input.CalculationOffer = SyraNor.Quotes.QuariNia.Products.GNB.OfferOptions.Offer2
            quote.Input.IsRated = True
            quote.Input.CalculationBasisAmount = quote.Output.RegularPremium
            quote.Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.Input

            If quote.Input.BUBenefit.HasBenefit Then
                ' The standard BU sum assured is divided by one plus the rating surcharge. For
                ' example, 110000 with PercentAdd 10 gives 110000 / 1.1 = 100000. Convert.ToInt32
                ' rounds half to even, so 1000 with PercentAdd 50 gives 666.67, which becomes 667.
                quote.Input.BUBenefit.SumAssured = Convert.ToInt32((Convert.ToInt32(quote.Output.BUBenefit.SumAssured) / (1.0 + quote.Input.BUBenefit.PercentAdd / 100.0)))
            End If

            Return quote.Input
        End Function

        ' RECALCULATION
        ' calculate offer 3
        ' erase all additonal benefits (Waiver of Premium and BU)
        Private Function GetRatedQuoteOffer3() As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Input
            ' Offer 3 also starts from a standard calculation without rating parameters and then
            ' uses the form's rated input.
            Dim quote As SyraNor.Quotes.QuariNia.Products.GNB.GNB_Quote
            quote = CallCalculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))
            quote.Input = _quoteForm.GetQuoteInput()
            quote.Input.IsRated = True
            ' The standard regular premium becomes the basis amount, so offer 3 keeps that premium
            ' while both additional benefits are removed.
            quote.Input.CalculationBasisAmount = quote.Output.RegularPremium
            quote.Input.CalculationBasis = SyraNor.Quotes.QuariNia.Products.GNB.CalculationBasis.Input
            quote.Input.BUBenefit.HasBenefit = False
            quote.Input.WOPBenefit.HasBenefit = False
            Return quote.Input
        End Function


#End Region
    End Class

End Namespace

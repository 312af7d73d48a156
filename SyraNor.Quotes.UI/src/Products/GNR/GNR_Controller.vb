' Drives one quote window for the GNR product: it opens the form with a blank or stored input,
' runs the standard calculation and then the decreased-benefit and rated follow-up calculations,
' saves or discards edits, and prints the selected offers. Every operation reads the current entry
' through _quoteForm.GetQuoteInput and compares it with StartInputData, which holds the last
' opened or saved state. ShowQuoteForm must run first, because almost every other member
' dereferences _quoteForm without a check. Each rated offer input is built by running a standard
' calculation first and feeding one of its output figures back in as the calculation basis.
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.TalriLia.Products.GNR
Imports SyraNor.Quotes.VALBERELDataAccess.DataAccess
Imports SyraNor.Quotes.QuotationXpress
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.UI.Printing

Namespace Products.GNR
''' <summary>
''' Adapts the GNR window to the shared quote-controller contract, so the main window can drive any
''' product in the same way.
''' </summary>
Friend Class GNR_Controller
    Implements Interfaces.IQuoteController

#Region " Private Members "

    ''' <summary>
    ''' Set by ShowQuoteForm and cleared by CloseQuoteForm once the window actually closes. Between
    ''' those calls it is the only link to the user's entries.
    ''' </summary>
    Dim _quoteForm As FrmGNR
    ''' <summary>
    ''' Read once, when the controller is created. SetupPrintOptionsForm compares it with "IRE01" to
    ''' decide whether the PIB checkbox is shown.
    ''' </summary>
    Dim _appMode As String = GetAppMode()
#End Region

#Region " Implementation of IQuoteController "

    Public ReadOnly Property ProductId() As Enums.Calculator_Types Implements Interfaces.IQuoteController.ProductId
        Get
            Return Enums.Calculator_Types.GNR
        End Get
    End Property

    Public ReadOnly Property ProductDisplayName() As String Implements Interfaces.IQuoteController.ProductDisplayName
        Get
            Return GNR_Rules.GetProductDisplayName()
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing while no form is open, so callers can ask before ShowQuoteForm.
    ''' </summary>
    Public ReadOnly Property PolicyOwner() As Contacts.Client Implements Interfaces.IQuoteController.PolicyOwner
        Get
            If _quoteForm Is Nothing Then Return Nothing
            Return _quoteForm.StartInputData.PolicyOwner
        End Get
    End Property

    ''' <summary>
    ''' Copies the names currently typed on the form into StartInputData.LifeAssured before
    ''' returning it. The returned client therefore carries live names, and the stored start data is
    ''' changed as a side effect.
    ''' </summary>
    Public ReadOnly Property LifeAssured_1() As Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_1
        Get
            If _quoteForm Is Nothing Then Return Nothing
            Dim quoteInput As QuariNia.Products.GNR.GNR_Input = _quoteForm.GetQuoteInput
            _quoteForm.StartInputData.LifeAssured.FirstName = quoteInput.LifeAssured.FirstName
            _quoteForm.StartInputData.LifeAssured.Surname = quoteInput.LifeAssured.Surname
            Return _quoteForm.StartInputData.LifeAssured

        End Get
    End Property

    ''' <summary>
    ''' GNR quotes have a single life assured, so the second one is always Nothing.
    ''' </summary>
    Public ReadOnly Property LifeAssured_2() As Contacts.Client Implements Interfaces.IQuoteController.LifeAssured_2
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Defaults to True. When False, CalculateQuote and the offer calculations hide output
    ''' messages, but input-validation errors from CalculateQuote are still shown.
    ''' </summary>
    Private _DisplayMessages As Boolean = True
    Public Property DisplayMessages() As Boolean Implements Interfaces.IQuoteController.DisplayMessages
        Get
            Return _DisplayMessages
        End Get
        Set(ByVal value As Boolean)
            _DisplayMessages = value
        End Set
    End Property

    ''' <summary>
    ''' Printing is refused for single-premium quotes. The open form is a precondition.
    ''' </summary>
    Public Function IsPrintingAllowed() As Boolean Implements Interfaces.IQuoteController.IsPrintingAllowed
        Return _quoteForm.GetQuoteInput.PremiumType <> QuariNia.Products.GNR.PremiumType.Single
    End Function

    Public Function IsTransferToOnlineAllowed() As Boolean Implements Interfaces.IQuoteController.IsTransferToOnlineAllowed
        Return False
    End Function

    Public Sub SuppressEvents(ByVal suppress As Boolean) Implements Interfaces.IQuoteController.SuppressEvents
        _quoteForm.SuppressEvents = suppress
    End Sub

    ''' <summary>
    ''' A quoteId of 0 means a new, empty quote. Any other id is loaded through GNR_QuoteGet.
    ''' </summary>
    Public Sub ShowQuoteForm(ByVal parentForm As MDIMain, ByVal quoteId As Integer) Implements Interfaces.IQuoteController.ShowQuoteForm
        _quoteForm = New FrmGNR
        Dim quoteInput As QuariNia.Products.GNR.GNR_Input
        If quoteId = 0 Then
            quoteInput = New QuariNia.Products.GNR.GNR_Input
        Else
            quoteInput = GNR_QuoteGet(quoteId)
        End If

        ' Start and last-calculation data begin as the same object, so a freshly opened quote
        ' compares as unchanged when the user closes it.
        _quoteForm.StartInputData = quoteInput
        _quoteForm.LastCalculationInputData = quoteInput
        _quoteForm.MdiParent = parentForm
        _quoteForm.MainForm = parentForm
        _quoteForm.Show()
    End Sub

    Public Sub SetBrokerCommission(ByVal optionCode As Enums.CommissionOptions) Implements Interfaces.IQuoteController.SetBrokerCommission
        _quoteForm.BrokerCommissionCode = optionCode
    End Sub

    ''' <summary>
    ''' Returns True only when both input and output validation pass. Form events are muted for the
    ''' whole run so that writing results back does not trigger handlers.
    ''' </summary>
    Public Function CalculateQuote() As Boolean Implements Interfaces.IQuoteController.CalculateQuote
        Dim CalculateOK As Boolean = False

        _quoteForm.SuppressEvents = True
        Dim quoteInput As QuariNia.Products.GNR.GNR_Input = _quoteForm.GetQuoteInput()


        ' The standard mode is set explicitly, because CalculatedDecreasedBenefitQuote switches
        ' the mode of an input to DecreasedBenefit.
        quoteInput.RecalculationMode = QuariNia.Products.GNR.RecalculationMode.Standard
        Dim quoteData As QuariNia.Products.GNR.GNR_Quote = Me.Calculate(GetStandardQuoteInput(quoteInput))
        If quoteData.InputValidationResult.IsValid Then
            If quoteData.OutputValidationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(quoteData.OutputValidationResult, MessageLevel.Warning, CType(1, ValidationResultType), ValidationSeverity.Warning)
                End If
            Else
                If DisplayMessages Then
                    ShowResult(quoteData.OutputValidationResult)
                End If
            End If
        Else
            ' Input errors are shown whatever DisplayMessages says.
            ShowResult(quoteData.InputValidationResult, MessageLevel.Error, CType(0, ValidationResultType), ValidationSeverity.Error)
        End If

        CalculateOK = False
        If quoteData.InputValidationResult.IsValid Then
            If quoteData.OutputValidationResult.IsValid Then
                ' The stored result is re-read from the form rather than taken from the
                ' standardised input that was calculated, so LastCalculationInputData mirrors what
                ' the user entered.
                quoteData.Input = _quoteForm.GetQuoteInput

                _quoteForm.LastCalculationInputData = quoteData.Input
                'Display Calculation Output
                _quoteForm.DisplayCalculationOutput(quoteData)
                CalculateOK = True

                ' Follow-up calculations run only after a successful standard result, because they
                ' reuse its input.
                CalculatedDecreasedBenefitQuote(quoteData)
                CalculatedRatedCases(quoteData.Input)
            End If
        End If
        ' Events are turned back on along every path, including failed validation.
        _quoteForm.SuppressEvents = False
        Return CalculateOK
    End Function

    ''' <summary>
    ''' The dialog is created, used and disposed here. The busy indicator is turned off afterwards
    ''' even when the user cancels, since PrintOffers only starts the busy status on OK.
    ''' </summary>
    Public Sub PrintQuote(ByVal broker As Broker) Implements Interfaces.IQuoteController.PrintQuote

        Dim printForm As frmPrintOptions = SetupPrintOptionsForm()
        PrintOffers(printForm, broker)
        printForm.MainForm.ShowBusyGIF(False)
        printForm.Dispose()
        printForm = Nothing
    End Sub

    ''' <summary>
    ''' Returns False only when the user cancels the save prompt or the save does not complete.
    ''' Invalid input skips the prompt and lets the window close without saving.
    ''' </summary>
    Public Function CloseQuoteForm() As Boolean Implements Interfaces.IQuoteController.CloseQuoteForm
        Dim CloseAllowed As Boolean = True

        If Not _quoteForm Is Nothing Then
            Dim saveResult As Boolean = True
            _quoteForm.SuppressEvents = True

            Dim quoteInput As QuariNia.Products.GNR.GNR_Input = _quoteForm.GetQuoteInput()
            If TalriLia.Products.GNR.GNR_Rules.IsValidQuoteInput(quoteInput).IsValid Then

                ' The user is asked only when the current entries differ from the last opened or
                ' saved state.
                If Not quoteInput.IsEqual(_quoteForm.StartInputData) Then
                    Dim msg As String = GetLabelForTag(506)

                    ' Yes saves the existing quote, No discards the changes, and Cancel keeps the
                    ' window open.
                    Select Case MessageBox.Show(msg, "SyraNor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            saveResult = SaveQuote(False)
                        Case DialogResult.No
                            saveResult = True
                        Case DialogResult.Cancel
                            saveResult = False
                    End Select
                End If
            End If

            ' Once closed, _quoteForm is set to Nothing, so PolicyOwner and LifeAssured_1 return
            ' Nothing afterwards.
            If saveResult Then
                _quoteForm.Close()
                _quoteForm.Dispose()
                _quoteForm = Nothing
            Else
                ' The window stays open, so events are re-enabled for further editing.
                CloseAllowed = False
                _quoteForm.SuppressEvents = False
            End If
        End If
        Return CloseAllowed
    End Function

    ''' <summary>
    ''' With saveAsNew the reference, name, description and client are cleared first. The quote then
    ''' takes the new-quote path and the name dialog is shown.
    ''' </summary>
    Public Function SaveQuote(ByVal saveAsNew As Boolean) As Boolean Implements Interfaces.IQuoteController.SaveQuote
        Dim SaveOk As Boolean = False
        Dim validationResult As QuariNia.Validation.ValidationResult


        Dim quoteInput As QuariNia.Products.GNR.GNR_Input = _quoteForm.GetQuoteInput()

        If saveAsNew = True Then
            quoteInput.QuoteRef = 0
            quoteInput.QuoteName = String.Empty
            quoteInput.QuoteDescription = String.Empty
            quoteInput.ClientId = 0
        End If

        Dim quoteReference As String = String.Empty

        validationResult = TalriLia.Products.GNR.GNR_Rules.IsValidQuoteInput(quoteInput)
        If validationResult.IsValid Then
            ' A QuoteRef of 0 marks a quote that has never been stored.
            If quoteInput.QuoteRef = 0 Then
                'new Quote
                Dim quoteOpenForm As New frmOpen
                quoteOpenForm.FormMode = modEnums.MODE.SAVEFORM
                quoteOpenForm.MainForm = _quoteForm.MainForm
                quoteOpenForm.Init()

                quoteOpenForm.ShowDialog()

                ' Only the Save action (1) writes the quote. Cancelling the dialog leaves SaveOk
                ' False.
                If quoteOpenForm.LastAction = 1 Then      ' LastAction values:
                    ' 0 ... User cancels dialog
                    ' 1 ... Save
                    ' 2 ... Open
                    ' 3 ... Create Copy

                    quoteInput.QuoteName = quoteOpenForm.QuoteName
                    quoteInput.QuoteDescription = quoteOpenForm.QuoteDescription
                    GNR_QuoteSave(quoteInput)
                    SaveOk = True
                End If
                quoteOpenForm.Dispose()
            Else
                'existing Quote

                If Not _quoteForm.StartInputData.IsEqual(quoteInput) Then

                    ' An existing quote is written only if the user confirms the overwrite. An
                    ' unchanged quote counts as saved without a write.
                    If OverwriteQuoteData() Then
                        GNR_QuoteSave(quoteInput)
                        SaveOk = True
                    End If
                Else
                    SaveOk = True
                End If
            End If

            ' Updating StartInputData makes a later CloseQuoteForm see no pending changes. The
            ' window title becomes "name - description".
            If SaveOk Then
                _quoteForm.StartInputData = quoteInput
                _quoteForm.Text = quoteInput.QuoteName + " - " + quoteInput.QuoteDescription
            End If
        Else
            ShowResult(validationResult, MessageLevel.Error, CType(0, ValidationResultType), ValidationSeverity.Error)
        End If

        Return SaveOk
    End Function

    ''' <summary>
    ''' Transfer is not offered for this product, matching IsTransferToOnlineAllowed.
    ''' </summary>
    Public Sub TransferToOnline(ByVal broker As Broker) Implements Interfaces.IQuoteController.TransferToOnline
        Return
    End Sub

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Builds the print dialog from the current input. The rated offers 1 and 2 are enabled
    ''' according to the form's print settings, and offer 3 is never offered.
    ''' </summary>
    Private Function SetupPrintOptionsForm() As frmPrintOptions
        Dim frm As New frmPrintOptions

        Dim quoteInput As QuariNia.Products.GNR.GNR_Input = _quoteForm.GetQuoteInput()


        frm.ShowPrintType = True

        frm.MainForm = _quoteForm.MainForm

        Dim PrintOfferSettings As PrintOfferSettings = _quoteForm.GetPrintOfferSettings
        frm.ShowOffer1 = PrintOfferSettings.IsPrintingAllowedOffer1
        frm.ShowOffer2 = PrintOfferSettings.IsPrintingAllowedOffer2
        frm.ShowOffer3 = False

        frm.ShowPIBOptions = True

        ' For the Untisub growth-rate group, the PIB and BI checkboxes are disabled.
        If quoteInput.FundGrowthRateType = QuariNia.Products.GNR.GrowthRateGroupType.Untisub Then
            frm.DisableChkPIBandBI = True
        End If

        'for IRE PIB
        If _appMode = "IRE01" Then
            ' The PIB checkbox is visible only in the "IRE01" application mode.
            frm.ChkPIB.Visible = True
        Else
            frm.ChkPIB.Visible = False
        End If

        Return frm
    End Function

    ''' <summary>
    ''' Nothing happens unless the dialog returns OK. Each chosen offer is printed in turn, sharing
    ''' one PrintOptions object.
    ''' </summary>
    Private Sub PrintOffers(ByVal printDialog As frmPrintOptions, ByVal broker As Broker)
        Dim dlgResult As DialogResult = printDialog.ShowDialog(_quoteForm)
        If dlgResult = DialogResult.OK Then

            _quoteForm.MainForm.UpdateStatusBusy()

            Dim printOptions As PrintOptions = printDialog.GetPrintData()
            ' Fund documents are located through the FundPdfRoot application setting.
            printOptions.FundDocsPath = System.Configuration.ConfigurationManager.AppSettings("FundPdfRoot")

            If printDialog.PrintStandardOffer = True Then
                CallPrint(GetStandardQuoteInput(_quoteForm.GetQuoteInput()), broker, printOptions)
            End If
            If printDialog.PrintOffer1 = True Then
                ' The output file name is blanked before each rated offer. Only the standard
                ' offer, printed first, can use a file name chosen in the dialog.
                If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then
                    printOptions.OutputFileName = String.Empty
                End If
                ' Each GetRatedQuoteOffer call runs a fresh standard calculation before printing.
                CallPrint(GetRatedQuoteOffer1(), broker, printOptions)
            End If
            If printDialog.PrintOffer2 = True Then
                If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then
                    printOptions.OutputFileName = String.Empty
                End If
                CallPrint(GetRatedQuoteOffer2(), broker, printOptions)
            End If
            If printDialog.PrintOffer3 = True Then
                If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then
                    printOptions.OutputFileName = String.Empty
                End If
                CallPrint(GetRatedQuoteOffer3(), broker, printOptions)
            End If

            _quoteForm.MainForm.UpdateStatusNormal()

        End If
    End Sub

    ''' <summary>
    ''' Every calculation in this controller goes through this wrapper, which passes the current
    ''' configuration settings.
    ''' </summary>
    Private Function Calculate(ByVal quoteInput As QuariNia.Products.GNR.GNR_Input) As QuariNia.Products.GNR.GNR_Quote
        Return Calculator.Calculate(quoteInput, GetConfigSettings())

    End Function

    ''' <summary>
    ''' Recalculates rated offer 1 and shows it on the form. When input validation fails, no message
    ''' or output is shown.
    ''' </summary>
    Private Function CalculateQuoteOffer1() As QuariNia.Products.GNR.GNR_Quote

        Dim quote As QuariNia.Products.GNR.GNR_Quote

        quote = Calculate(GetRatedQuoteOffer1())

        ' Output messages are shown when the output is valid and DisplayMessages is True. Invalid
        ' output is always reported.
        If quote.InputValidationResult.IsValid Then
            If quote.OutputValidationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(quote.OutputValidationResult)
                End If
                _quoteForm.DisplayCalculationOutputOffer1(quote)
            Else
                ShowResult(quote.OutputValidationResult)
            End If
        End If
        Return quote
    End Function

    'Returns calculated quote 
    Private Function CalculateQuoteOffer2() As QuariNia.Products.GNR.GNR_Quote

        Dim quote As QuariNia.Products.GNR.GNR_Quote

        ' Offer 2 is shown only if its ShowOffer2 flag is set and both validations pass. Invalid
        ' input is reported and hides the offer-2 frame.
        quote = Calculate(GetRatedQuoteOffer2())

        If quote.Input.ShowOffer2 Then
            If quote.InputValidationResult.IsValid Then
                If DisplayMessages Then
                End If
                If quote.OutputValidationResult.IsValid Then
                    _quoteForm.DisplayCalculationOutputOffer2(quote)
                End If
            Else
                ShowResult(quote.InputValidationResult)

                _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
            End If
        Else
            _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
        End If

        Return quote
    End Function

    ''' <summary>
    ''' The rated target is the standard maturity value, rounded half away from zero. For example,
    ''' 12345.5 becomes 12346, which is then used as a maturity-amount basis with inflation set to
    ''' "0".
    ''' </summary>
    Private Function GetRatedQuoteOffer1() As QuariNia.Products.GNR.GNR_Input
        Dim ratedQuote As QuariNia.Products.GNR.GNR_Quote

        'Calculate rated Offer based on standard Quote
        ratedQuote = Me.Calculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))

        ratedQuote.Input = _quoteForm.GetQuoteInput()
        ratedQuote.Input.CalculationOffer = QuariNia.Products.GNR.OfferOptions.MaturityAmount
        ratedQuote.Input.IsRated = True
        ratedQuote.Input.CalculationBasisAmount = Math.Round(ratedQuote.Output.MaturityValue, 0, MidpointRounding.AwayFromZero)
        ratedQuote.Input.InflationRate = "0"
        ratedQuote.Input.CalculationBasis = CType(2, QuariNia.Products.GNR.CalculationBasis)
        ' The standard output is discarded, and only the modified input is returned to the caller.
        ratedQuote.Output = New QuariNia.Products.GNR.GNR_Output

        Return ratedQuote.Input

    End Function

    ''' <summary>
    ''' Builds offer 2 as a coverage-amount calculation, using the standard regular premium as its
    ''' basis.
    ''' </summary>
    Private Function GetRatedQuoteOffer2() As QuariNia.Products.GNR.GNR_Input
        'Modify Quotedata for Rated Quote Offer 2

        Dim ratedQuote As QuariNia.Products.GNR.GNR_Quote

        'Calculate rated Offer based on standard Quote
        ratedQuote = Me.Calculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))

        ratedQuote.Input = _quoteForm.GetQuoteInput()
        ratedQuote.Input.CalculationOffer = QuariNia.Products.GNR.OfferOptions.CoverageAmount
        ratedQuote.Input.IsRated = True
        ratedQuote.Input.CalculationBasisAmount = ratedQuote.Output.RegularPremium
        ratedQuote.Input.CalculationBasis = QuariNia.Products.GNR.CalculationBasis.Premium
        If ratedQuote.Input.BUBenefit.HasBenefit = True Then
            ' Removes the percentage loading from the standard BU sum assured. For example, 110000
            ' with PercentAdd 10 gives 110000 / 1.1 = 100000. Convert.ToInt32 rounds the quotient
            ' to the nearest integer, with halves going to even.
            ratedQuote.Input.BUBenefit.SumAssured = Convert.ToInt32(Convert.ToInt32(ratedQuote.Output.BUBenefit.SumAssured) / (1 + (ratedQuote.Input.BUBenefit.PercentAdd / 100)))
        End If
        ratedQuote.Output = New QuariNia.Products.GNR.GNR_Output

        Return ratedQuote.Input


    End Function

    ''' <summary>
    ''' Offer 3 keeps the standard regular premium as a premium basis but drops the BU and WOP
    ''' benefits.
    ''' </summary>
    Private Function GetRatedQuoteOffer3() As QuariNia.Products.GNR.GNR_Input

        Dim ratedQuote As QuariNia.Products.GNR.GNR_Quote

        'Calculate rated Offer based on standard Quote
        ratedQuote = Me.Calculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))

        ratedQuote.Input = _quoteForm.GetQuoteInput()
        ratedQuote.Input.IsRated = True
        ratedQuote.Input.CalculationBasisAmount = ratedQuote.Output.RegularPremium
        ratedQuote.Input.CalculationBasis = QuariNia.Products.GNR.CalculationBasis.Premium
        ratedQuote.Input.BUBenefit.HasBenefit = False
        ratedQuote.Input.WOPBenefit.HasBenefit = False

        Return ratedQuote.Input
    End Function

    ''' <summary>
    ''' Clears HasRating on the given input object itself and returns that same object, so callers
    ''' hand the calculator an input marked as unrated.
    ''' </summary>
    Private Function GetStandardQuoteInput(ByVal quoteInput As QuariNia.Products.GNR.GNR_Input) As QuariNia.Products.GNR.GNR_Input

        quoteInput.HasRating = False
        If quoteInput.HasRating = True Then
            quoteInput.WOPBenefit.PercentAdd = 0
            quoteInput.BUBenefit.PercentAdd = 0
            quoteInput.BUBenefit.PerMilleAdd = 0
            quoteInput.BUBenefit.PerMilleDur = 0
        End If

        Return quoteInput

    End Function

    ''' <summary>
    ''' Offer 3 is displayed only when both validations pass. Otherwise the first failing result is
    ''' shown (input before output) and its frame is hidden.
    ''' </summary>
    Private Function CalculateQuoteOffer3() As QuariNia.Products.GNR.GNR_Quote
        Dim quote As QuariNia.Products.GNR.GNR_Quote

        quote = Calculate(GetRatedQuoteOffer3())

        If quote.Input.ShowOffer3 Then
            If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
                If DisplayMessages Then
                    ShowResult(quote.OutputValidationResult)
                End If
                If quote.OutputValidationResult.IsValid Then
                    _quoteForm.DisplayCalculationOutputOffer3(quote)
                End If
            Else
                ShowResult(If(quote.InputValidationResult.IsValid, quote.OutputValidationResult, quote.InputValidationResult))

                _quoteForm.frameRatedResultsOption3.Visible = False
            End If
        Else
            _quoteForm.frameRatedResultsOption3.Visible = False
        End If

        Return quote
    End Function

#Region "From Calculation.vb"
    Public Sub CalculatedDecreasedBenefitQuote(ByVal quote As QuariNia.Products.GNR.GNR_Quote)
        Dim quoteData As QuariNia.Products.GNR.GNR_Quote

        ' GNR_Rules decides, from the calculated quote, whether a decreased-benefit figure
        ' applies. If it does not, the related label and option are hidden.
        If GNR_Rules.IsAllowed_DecreasedBenefitCalculation(quote) Then
            ' The mode is changed on the quote's own input, which then goes through
            ' GetStandardQuoteInput before calculation.
            quote.Input.RecalculationMode = QuariNia.Products.GNR.RecalculationMode.DecreasedBenefit
            quoteData = Calculate(GetStandardQuoteInput(quote.Input))

            If quoteData.InputValidationResult.IsValid Then
                If quoteData.OutputValidationResult.IsValid Then
                    _quoteForm.DisplayCalculationDecreasedPremium(quoteData)
                End If
            End If

        Else
            _quoteForm.Label10.Visible = False
            _quoteForm.OptDecreasedBenefit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The argument is replaced by a fresh read of the form, so the HasRating and ShowOffer flags
    ''' come from the current form state. The offers are calculated in the order 2, 1, 3.
    ''' </summary>
    Public Sub CalculatedRatedCases(ByVal input As QuariNia.Products.GNR.GNR_Input)
        input = _quoteForm.GetQuoteInput()
        If input.HasRating Then

            If input.ShowOffer2 Then
                Dim offer2Quote As QuariNia.Products.GNR.GNR_Quote
                offer2Quote = CalculateQuoteOffer2()
            Else
                ' When offer 2 is switched off, its loading frame is hidden here.
                ' CalculateQuoteOffer2 is never reached in that case.
                _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
            End If

            If input.ShowOffer1 Then
                'Option 1
                Dim offer1Quote As QuariNia.Products.GNR.GNR_Quote
                offer1Quote = CalculateQuoteOffer1()
            End If

            If input.ShowOffer3 Then
                Dim offer3Quote As QuariNia.Products.GNR.GNR_Quote
                offer3Quote = CalculateQuoteOffer3()
            Else
                _quoteForm.frameRatedResultsOption3.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The shared print options are refreshed before every print call, so each offer is printed
    ''' with updated settings.
    ''' </summary>
    Private Sub CallPrint(ByVal quoteInput As QuariNia.Products.GNR.GNR_Input, ByVal broker As Broker, ByVal printOptions As PrintOptions)
        UpdatePrintOptions(printOptions)
        Printer.Print(quoteInput, broker, printOptions, GetConfigSettings())
    End Sub 'CallPrint

#End Region
#End Region

End Class 'GNR_Controller
End Namespace

' Connects the GNP quote form to calculation, printing and saving by holding one FrmGNP, reading
' its input with GetQuoteInput and pushing results back through its Display methods. A standard
' calculation runs on a copy of the input with rating loadings zeroed by GetStandardQuoteInput.
' When the form input carries a rating, two rated offers are built from a fresh standard
' calculation, then calculated and shown or printed. Form events are suppressed during calculation
' and closing and switched back on afterwards. Most members dereference _quoteForm without a null
' check, so ShowQuoteForm must run before them.
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.TalriLia.Products
Imports SyraNor.Quotes.UI.Interfaces
Imports SyraNor.Quotes.UI.Printing
Imports SyraNor.Quotes.TalriLia.Products.GNP

Namespace Products.GNP

    ''' <summary>
    ''' IQuoteController implementation for the GNP product; one instance drives one open FrmGNP at
    ''' a time through the _quoteForm field.
    ''' </summary>
    Friend Class GNP_Controller
        Implements IQuoteController

#Region "Properties, Fields"

        ''' <summary>
        ''' Set by ShowQuoteForm and reset to Nothing only when CloseQuoteForm actually closes the
        ''' form; only PolicyOwner, LifeAssured_1 and CloseQuoteForm tolerate it being Nothing.
        ''' </summary>
        Private _quoteForm As FrmGNP

        Public ReadOnly Property ProductId() As Calculator_Types Implements IQuoteController.ProductId
            Get
                Return Calculator_Types.GNP
            End Get
        End Property

        Public ReadOnly Property ProductDisplayName() As String Implements IQuoteController.ProductDisplayName
            Get
                Return GNP_Rules.GetProductDisplayName()
            End Get
        End Property

        ''' <summary>
        ''' Reads StartInputData, the input as loaded or last saved, so unsaved edits on the form
        ''' are not reflected here.
        ''' </summary>
        Public ReadOnly Property PolicyOwner() As QuariNia.Contacts.Client Implements IQuoteController.PolicyOwner
            Get
                If _quoteForm Is Nothing Then Return Nothing
                Return _quoteForm.StartInputData.PolicyOwner
            End Get
        End Property

        Public ReadOnly Property LifeAssured_1() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_1
            Get
                If _quoteForm Is Nothing Then Return Nothing
                Return _quoteForm.StartInputData.LifeAssured
            End Get
        End Property

        ''' <summary>
        ''' No second life assured is exposed for this product; callers always receive Nothing.
        ''' </summary>
        Public ReadOnly Property LifeAssured_2() As QuariNia.Contacts.Client Implements IQuoteController.LifeAssured_2
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Starts True; CalculateQuote sets it False after the first valid calculation that
        ''' produced warnings or information messages, so later calculations stay quiet until
        ''' something sets it back to True.
        ''' </summary>
        Public Property DisplayMessages() As Boolean = True Implements IQuoteController.DisplayMessages

#End Region

#Region "Methods of IQuoteController"

        ''' <summary>
        ''' Printing is refused only when the form's current premium type is T1; any other premium
        ''' type allows it.
        ''' </summary>
        Public Function IsPrintingAllowed() As Boolean Implements IQuoteController.IsPrintingAllowed
            Return Not _quoteForm.GetQuoteInput().PremiumType = PremiumType.T1
        End Function

        Public Function IsTransferToOnlineAllowed() As Boolean Implements IQuoteController.IsTransferToOnlineAllowed
            Return False
        End Function

        Public Sub SuppressEvents(suppress As Boolean) Implements IQuoteController.SuppressEvents
            _quoteForm.SuppressEvents = suppress
        End Sub

        ''' <summary>
        ''' A quoteId of 0 opens a new empty input, any other value loads the stored quote; the same
        ''' input is handed to both StartInputData and LastCalculationInputData, so a freshly opened
        ''' form begins with no unsaved changes.
        ''' </summary>
        Public Sub ShowQuoteForm(parentForm As MDIMain, quoteId As Integer) Implements IQuoteController.ShowQuoteForm
            _quoteForm = New FrmGNP()
            Dim quoteInput As GNP_Input
            If quoteId = 0 Then
                quoteInput = New GNP_Input()
            Else
                quoteInput = GNP_QuoteGet(quoteId)
            End If
            _quoteForm.StartInputData = quoteInput
            _quoteForm.LastCalculationInputData = quoteInput

            _quoteForm.MdiParent = parentForm
            _quoteForm.MainForm = parentForm

            _quoteForm.Show()
        End Sub

        Public Sub SetBrokerCommission(optionCode As CommissionOptions) Implements IQuoteController.SetBrokerCommission
            _quoteForm.BrokerCommissionCode = optionCode
        End Sub

        ''' <summary>
        ''' Returns True only when both input and output validation pass; on success it also runs
        ''' the decreased-benefit and rated-offer calculations.
        ''' </summary>
        Public Function CalculateQuote() As Boolean Implements IQuoteController.CalculateQuote
            Dim calcResult As Boolean = False
            ' Suppresses form events so values written to the form during calculation do not fire
            ' its handlers; re-enabled at the end of this method.
            _quoteForm.SuppressEvents = True

            Dim quoteInput As GNP_Input = _quoteForm.GetQuoteInput()
            quoteInput.RecalculationMode = RecalculationMode.Standard
            ' GetStandardQuoteInput zeroes the loadings on the object it is given, so the standard
            ' calculation never sees rating loadings.
            Dim quote As GNP_Quote = CallCalculate(GetStandardQuoteInput(quoteInput))

            If quote.InputValidationResult.IsValid Then
                If quote.OutputValidationResult.IsValid Then
                    If DisplayMessages Then
                        ' Valid output messages are shown only while DisplayMessages is True.
                        ShowResult(quote.OutputValidationResult, 1, 3, 0)

                        ' Warnings or information messages switch DisplayMessages off, so the same
                        ' messages are not repeated on every recalculation.
                        If quote.OutputValidationResult.FilterMessages(ErrorSeverity.Warning).Count > 0 OrElse _
                           quote.OutputValidationResult.FilterMessages(ErrorSeverity.Information).Count > 0 _
                        Then
                            DisplayMessages = False
                        End If
                    End If
                Else
                    If DisplayMessages Then
                        ShowResult(quote.OutputValidationResult)
                    End If
                End If
            Else
                ' Input validation failures are always shown, whatever DisplayMessages says.
                ShowResult(quote.InputValidationResult, 0, 0, 1)
            End If

            calcResult = False
            If quote.InputValidationResult.IsValid Then
                If quote.OutputValidationResult.IsValid Then

                    ' quoteInput had its loadings zeroed above, so the form input is read again
                    ' before it is stored on the quote and displayed.
                    quote.Input = _quoteForm.GetQuoteInput()

                    ' Records the input that produced the displayed output.
                    _quoteForm.LastCalculationInputData = quote.Input
                    _quoteForm.DisplayCalculationOutput(quote)

                    'Calculate Decreased Premium quote
                    calcResult = True
                    ' Each follow-up step runs its own calculation; the rated offers read the form
                    ' again and do not depend on this quote's input.
                    CalculatedDecreasedBenefitQuote(quote)

                    'Calculate Rated cases if applicable
                    CalculatedRatedCases(quote.Input)
                End If
            End If

            _quoteForm.SuppressEvents = False

            Return calcResult
        End Function

        ''' <summary>
        ''' Runs only when GNP_Rules allows it; RecalculationMode is changed on quote.Input itself,
        ''' so the caller's quote stays in DecreasedBenefit mode. A result that fails either
        ''' validation is dropped without a message.
        ''' </summary>
        Public Sub CalculatedDecreasedBenefitQuote(quote As GNP_Quote)
            If GNP_Rules.IsAllowed_DecreasedBenefitCalculation(quote) Then
                quote.Input.RecalculationMode = RecalculationMode.DecreasedBenefit
                Dim quoteDecreasedPremium As GNP_Quote = CallCalculate(quote.Input)

                If quoteDecreasedPremium.InputValidationResult.IsValid Then
                    If quoteDecreasedPremium.OutputValidationResult.IsValid Then
                        _quoteForm.DisplayCalculationDecreasedPremium(quoteDecreasedPremium)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' The argument is replaced at once by a fresh read from the form, so the rating checks
        ''' always use the form's current state.
        ''' </summary>
        Public Sub CalculatedRatedCases(input As GNP_Input)
            input = _quoteForm.GetQuoteInput()

            If input.HasRating Then
                ' Offer2 is calculated before Offer1; when Offer2 is not shown, its loading frame
                ' is hidden so it does not remain visible.
                If input.ShowOffer2 Then
                    CalculateQuoteOffer2()
                Else
                    _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
                End If

                If input.ShowOffer1 Then
                    CalculateQuoteOffer1()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Shows the options dialog, prints the selected offers, then clears the busy indicator and
        ''' disposes the dialog whether or not anything was printed.
        ''' </summary>
        Public Sub PrintQuote(broker As Broker) Implements IQuoteController.PrintQuote
            Dim printDialog As frmPrintOptions = SetupPrintOptionsForm()

            PrintOffers(printDialog, broker)

            printDialog.MainForm.ShowBusyGIF(False)
            printDialog.Dispose()
            printDialog = Nothing

        End Sub

        ''' <summary>
        ''' Returns True when no form is open or the form was closed; returns False and leaves the
        ''' form open with events re-enabled when the user cancels or saving fails.
        ''' </summary>
        Public Function CloseQuoteForm() As Boolean Implements IQuoteController.CloseQuoteForm
            Dim closingAllowed As Boolean = True

            If _quoteForm IsNot Nothing Then
                Dim result As Boolean = True
                _quoteForm.SuppressEvents = True
                ' Unsaved changes are detected by comparing the current input with StartInputData,
                ' which SaveQuote updates after every successful save.
                If Not _quoteForm.GetQuoteInput().IsEqual(_quoteForm.StartInputData) Then

                    Dim ErrMsg As String = GetLabelForTag(506)
                    Select Case _
                        MessageBox.Show(ErrMsg, "SyraNor", _
                                        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            ' Yes saves into the existing quote, or asks for a name if it is new;
                            ' the form closes only if the save succeeds.
                            result = SaveQuote(False)

                        Case DialogResult.No
                            result = True

                        Case DialogResult.Cancel
                            result = False
                    End Select

                End If

                If result Then
                    _quoteForm.Close()
                    _quoteForm.Dispose()
                    _quoteForm = Nothing
                Else
                    closingAllowed = False
                    _quoteForm.SuppressEvents = False
                End If
            End If

            Return closingAllowed
        End Function

        ''' <summary>
        ''' Returns True when the quote was saved or already matched the stored data; validation
        ''' failures show their messages and return False.
        ''' </summary>
        Public Function SaveQuote(saveAsNew As Boolean) As Boolean Implements IQuoteController.SaveQuote
            Dim result As Boolean = False
            Dim validationResult As ValidationResult
            Dim quoteInput As GNP_Input = _quoteForm.GetQuoteInput()

            ' Clearing the reference, name, description and client makes the quote count as new,
            ' so the save-name dialog below is shown and a separate quote is stored.
            If saveAsNew Then
                quoteInput.QuoteRef = 0
                quoteInput.QuoteName = String.Empty
                quoteInput.QuoteDescription = String.Empty
                quoteInput.ClientId = 0
            End If

            Dim errorFieldNames As String = String.Empty

            '-----------------------------------------------------------------------------------------------------------------------
            '   validate input data
            '-----------------------------------------------------------------------------------------------------------------------

            validationResult = GNP_Rules.IsValidQuoteInput(quoteInput)
            If validationResult.IsValid Then
                '-----------------------------------------------------------------------------------------------------------------------
                '   ask for a name for the saved quote
                '-----------------------------------------------------------------------------------------------------------------------
                If quoteInput.QuoteRef = 0 Then
                    Dim frmSave As frmOpen = New frmOpen()
                    frmSave.FormMode = modEnums.MODE.SAVEFORM
                    frmSave.MainForm = _quoteForm.MainForm
                    frmSave.Init()
                    frmSave.ShowDialog()
                    If frmSave.LastAction = 1 Then
                        quoteInput.QuoteName = frmSave.QuoteName
                        quoteInput.QuoteDescription = frmSave.QuoteDescription
                        GNP_QuoteSave(quoteInput)
                        result = True
                    End If
                    frmSave.Dispose()
                Else
                    ' For an existing quote, unchanged input counts as success without writing;
                    ' changed input is written only after OverwriteQuoteData confirms.
                    If Not _quoteForm.StartInputData.IsEqual(quoteInput) Then
                        If OverwriteQuoteData() Then
                            GNP_QuoteSave(quoteInput)
                            result = True
                        End If
                    Else
                        result = True
                    End If
                End If
                ' After a successful save StartInputData becomes the saved input, so
                ' CloseQuoteForm no longer reports changes, and the title becomes "name -
                ' description".
                If result Then
                    _quoteForm.StartInputData = quoteInput
                    _quoteForm.Text = quoteInput.QuoteName & " - " & quoteInput.QuoteDescription
                End If

            Else
                ShowResult(validationResult, 0, 0, 1)
            End If

            Return result
        End Function

        Public Sub TransferToOnline(broker As Broker) Implements IQuoteController.TransferToOnline
            'not implemented
        End Sub

#End Region

#Region "Printing"

        ''' <summary>
        ''' Prints nothing unless the dialog returns OK; otherwise the standard offer, Offer1 and
        ''' Offer2 are printed in that order, each one only if ticked, sharing one printOptions
        ''' object.
        ''' </summary>
        Private Sub PrintOffers(ByRef printDialog As frmPrintOptions, broker As Broker)
            Dim result As DialogResult = printDialog.ShowDialog(_quoteForm)

            If result = System.Windows.Forms.DialogResult.OK Then
                _quoteForm.MainForm.UpdateStatusBusy()
                Dim printOptions As PrintOptions = printDialog.GetPrintData()
                ' Fund document location comes from the FundPdfRoot application setting.
                printOptions.FundDocsPath = System.Configuration.ConfigurationManager.AppSettings("FundPdfRoot")
                printOptions.IsPrintingPI = True

                If printDialog.PrintStandardOffer Then
                    CallPrint(GetStandardQuoteInput(GetStandardQuoteInput(_quoteForm.GetQuoteInput())), broker, printOptions)
                End If

                If printDialog.PrintOffer1 Then
                    ' Clears any output file name left on the shared options, so a rated offer
                    ' does not reuse the file name of the previous printout.
                    If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then
                        printOptions.OutputFileName = String.Empty
                    End If

                    CallPrint(GetRatedQuoteOffer1(), broker, printOptions)
                End If

                If printDialog.PrintOffer2 Then
                    If Not String.IsNullOrEmpty(printOptions.OutputFileName) Then
                        printOptions.OutputFileName = String.Empty
                    End If

                    CallPrint(GetRatedQuoteOffer2(), broker, printOptions)
                End If
                _quoteForm.MainForm.UpdateStatusNormal()

            End If
        End Sub

        ''' <summary>
        ''' Which offers can be ticked is taken from the form's PrintOfferSettings.
        ''' </summary>
        Private Function SetupPrintOptionsForm() As frmPrintOptions
            Dim frmPrintOptions As frmPrintOptions = New frmPrintOptions()
            Dim quoteInput As GNP_Input = _quoteForm.GetQuoteInput()

            frmPrintOptions.ShowPrintType = True
            frmPrintOptions.MainForm = _quoteForm.MainForm
            Dim printOfferSettings As PrintOfferSettings = _quoteForm.GetPrintOfferSettings()
            frmPrintOptions.ShowOffer1 = printOfferSettings.IsPrintingAllowedOffer1
            frmPrintOptions.ShowOffer2 = printOfferSettings.IsPrintingAllowedOffer2
            frmPrintOptions.ShowOffer3 = printOfferSettings.IsPrintingAllowedOffer3

            Return frmPrintOptions
        End Function

#End Region

#Region "Calculation"

        ''' <summary>
        ''' Runs a standard calculation first, then takes a fresh form input that keeps its loadings
        ''' and fixes its benefits and maturity value from the standard output. Example: a standard
        ''' maturity value of 12345.5 becomes a basis amount of 12346 with AwayFromZero rounding.
        ''' </summary>
        Private Function GetRatedQuoteOffer1() As GNP_Input
            Dim quoteOffer1 As GNP_Quote = CallCalculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))
            quoteOffer1.Input = _quoteForm.GetQuoteInput()

            quoteOffer1.Input.LifeCoverBenefit.SumAssured = Math.Round(quoteOffer1.Output.LifeCoverBenefit.SumAssured, 0, MidpointRounding.AwayFromZero)
            quoteOffer1.Input.DisabilityBenefit.SumAssured = Math.Round(quoteOffer1.Output.DisabilityBenefit.SumAssured, 0, MidpointRounding.AwayFromZero)

            ' The critical illness amount is copied unrounded, and only when the benefit exists
            ' and may be overwritten.
            If quoteOffer1.Input.CriticalIllnessBenefit.HasBenefit Then
                If quoteOffer1.Input.CriticalIllnessBenefit.AllowToOverWrite Then
                    quoteOffer1.Input.CriticalIllnessBenefit.OverWriteToValue = quoteOffer1.Output.CriticalIllnessBenefit.SumAssured
                End If
            End If

            quoteOffer1.Input.CalculationBasisAmount = Math.Round(quoteOffer1.Output.MaturityValue, 0, MidpointRounding.AwayFromZero)

            ' Offer1 is calculated on the fund-at-maturity basis with zero inflation and is marked
            ' as rated.
            quoteOffer1.Input.InflationRate = CStr(0)
            quoteOffer1.Input.CalculationBasis = CalculationBasis.FundAtMaturity
            quoteOffer1.Input.CalculationOffer = QuariNia.Products.GNP.OfferOptions.Offer1
            quoteOffer1.Input.IsRated = True
            Return quoteOffer1.Input
        End Function

        ''' <summary>
        ''' Builds Offer2 from a standard calculation. Each sum assured is the standard amount
        ''' divided by one plus its percent loading; for example 100000 with PercentAdd 25 gives
        ''' 100000 / 1.25 = 80000. Convert.ToInt32 rounds halves to even, both before and after the
        ''' division.
        ''' </summary>
        Private Function GetRatedQuoteOffer2() As GNP_Input
            Dim quoteOffer2 As GNP_Quote = CallCalculate(GetStandardQuoteInput(_quoteForm.GetQuoteInput()))
            quoteOffer2.Input = _quoteForm.GetQuoteInput()
            quoteOffer2.Input.CalculationOffer = QuariNia.Products.GNP.OfferOptions.Offer2
            quoteOffer2.Input.IsRated = True
            If quoteOffer2.Input.LifeCoverBenefit.HasBenefit Then
                quoteOffer2.Input.LifeCoverBenefit.SumAssured = Convert.ToInt32(Convert.ToInt32(quoteOffer2.Output.LifeCoverBenefit.SumAssured) / (1.0 + (quoteOffer2.Input.LifeCoverBenefit.PercentAdd / 100.0)))
                ' Disability is adjusted only when life cover also has a benefit, because this
                ' check is nested inside the life cover check.
                If quoteOffer2.Input.DisabilityBenefit.HasBenefit Then
                    quoteOffer2.Input.DisabilityBenefit.SumAssured = Convert.ToInt32(Convert.ToInt32(quoteOffer2.Output.DisabilityBenefit.SumAssured) / (1.0 + (quoteOffer2.Input.DisabilityBenefit.PercentAdd / 100.0)))
                End If
            End If

            If quoteOffer2.Input.BUBenefit.HasBenefit Then
                quoteOffer2.Input.BUBenefit.SumAssured = Convert.ToInt32(Convert.ToInt32(quoteOffer2.Output.BUBenefit.SumAssured) / (1.0 + (quoteOffer2.Input.BUBenefit.PercentAdd / 100.0)))
            End If

            ' Unlike Offer1, the critical illness value is set here without checking
            ' AllowToOverWrite.
            If quoteOffer2.Input.CriticalIllnessBenefit.HasBenefit Then
                quoteOffer2.Input.CriticalIllnessBenefit.OverWriteToValue = Convert.ToInt32(Convert.ToInt32(quoteOffer2.Output.CriticalIllnessBenefit.SumAssured) / (1.0 + (quoteOffer2.Input.CriticalIllnessBenefit.PercentAdd / 100.0)))
            End If

            ' Offer2 uses the standard regular premium as its basis amount on the Premium_Led_B
            ' basis.
            quoteOffer2.Input.CalculationBasisAmount = quoteOffer2.Output.RegularPremium
            quoteOffer2.Input.CalculationBasis = CalculationBasis.Premium_Led_B
            Return quoteOffer2.Input
        End Function

        ''' <summary>
        ''' Zeroes every per-mille and percent loading on life, disability, BU and critical illness,
        ''' plus the WOP percent loading, on the object passed in, and returns that same object.
        ''' Unrated input is returned untouched.
        ''' </summary>
        Private Function GetStandardQuoteInput(ByVal quoteInput As GNP_Input) As GNP_Input
            If quoteInput.HasRating Then
                quoteInput.LifeCoverBenefit.PerMilleAdd = 0
                quoteInput.LifeCoverBenefit.PerMilleDur = 0
                quoteInput.LifeCoverBenefit.PercentAdd = 0
                quoteInput.DisabilityBenefit.PerMilleAdd = 0
                quoteInput.DisabilityBenefit.PercentAdd = 0
                quoteInput.DisabilityBenefit.PerMilleDur = 0
                quoteInput.BUBenefit.PercentAdd = 0
                quoteInput.BUBenefit.PerMilleAdd = 0
                quoteInput.BUBenefit.PerMilleDur = 0
                quoteInput.WOPBenefit.PercentAdd = 0
                quoteInput.CriticalIllnessBenefit.PercentAdd = 0
                quoteInput.CriticalIllnessBenefit.PerMilleAdd = 0
                quoteInput.CriticalIllnessBenefit.PerMilleDur = 0
            End If

            Return quoteInput
        End Function

        ''' <summary>
        ''' Same zeroing as GetStandardQuoteInput, but it leaves the BU and critical illness
        ''' loadings in place.
        ''' </summary>
        Private Function GetStandardQuoteRecalcModeDecraseBenefit(ByVal quoteInput As GNP_Input) As GNP_Input
            If quoteInput.HasRating Then
                quoteInput.LifeCoverBenefit.PerMilleAdd = 0
                quoteInput.LifeCoverBenefit.PerMilleDur = 0
                quoteInput.LifeCoverBenefit.PercentAdd = 0
                quoteInput.DisabilityBenefit.PerMilleAdd = 0
                quoteInput.DisabilityBenefit.PercentAdd = 0
                quoteInput.WOPBenefit.PercentAdd = 0
                quoteInput.DisabilityBenefit.PerMilleDur = 0
            End If

            Return quoteInput
        End Function

        ''' <summary>
        ''' Every calculation in this class goes through here with the settings from
        ''' GetConfigSettings.
        ''' </summary>
        Private Function CallCalculate(quoteInput As GNP_Input) As GNP_Quote
            Return SyraNor.Quotes.QuotationXpress.Calculator.Calculate(quoteInput, GetConfigSettings())
        End Function

        ''' <summary>
        ''' Client printouts keep product and fund PDFs separate and all other printout types merge
        ''' them; the flag is set on every call because printOptions is shared across offers.
        ''' </summary>
        Private Sub CallPrint(quoteInput As GNP_Input, broker As Broker, printOptions As QuariNia.Printing.PrintOptions)
            If printOptions.PrintoutType = PrintoutType.PrintForClient Then
                printOptions.IsMergingProdFundPdfs = False
            Else
                printOptions.IsMergingProdFundPdfs = True
            End If

            UpdatePrintOptions(printOptions)
            QuotationXpress.Printer.Print(quoteInput, broker, printOptions, GetConfigSettings())
        End Sub

        ''' <summary>
        ''' When input validation fails, nothing is shown. When output validation fails, messages
        ''' are always shown unless the benefit combination is invalid, in which case they appear
        ''' only while DisplayMessages is True.
        ''' </summary>
        Private Function CalculateQuoteOffer1() As GNP_Quote
            Dim calcQuoteOffer1 As GNP_Quote = CallCalculate(GetRatedQuoteOffer1())

            If calcQuoteOffer1.InputValidationResult.IsValid Then
                If calcQuoteOffer1.OutputValidationResult.IsValid Then
                    If DisplayMessages Then
                        ShowResult(calcQuoteOffer1.OutputValidationResult)
                    End If
                    _quoteForm.DisplayCalculationOutputOffer1(calcQuoteOffer1)
                Else
                    If Not GNP_Rules.IsBenefitCombinationInvalid(calcQuoteOffer1.Output) Then
                        ShowResult(calcQuoteOffer1.OutputValidationResult)
                    Else
                        If DisplayMessages Then
                            ShowResult(calcQuoteOffer1.OutputValidationResult, 0, 1, 0)
                        End If
                    End If

                End If
            End If

            Return calcQuoteOffer1
        End Function

        ''' <summary>
        ''' Any validation failure hides the Offer2 loading frame. Invalid output messages are shown
        ''' even when DisplayMessages is False.
        ''' </summary>
        Private Function CalculateQuoteOffer2() As GNP_Quote
            Dim calcQuoteOffer2 As GNP_Quote = CallCalculate(GetRatedQuoteOffer2())
            If calcQuoteOffer2.InputValidationResult.IsValid Then
                If calcQuoteOffer2.OutputValidationResult.IsValid Then
                    If DisplayMessages Then
                        ShowResult(calcQuoteOffer2.OutputValidationResult)
                    End If
                    If calcQuoteOffer2.OutputValidationResult.IsValid Then
                        _quoteForm.DisplayCalculationOutputOffer2(calcQuoteOffer2)
                    End If
                Else
                    ShowResult(calcQuoteOffer2.OutputValidationResult)
                    _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False

                End If
            Else
                _quoteForm._fmeLoading_ResultFundGrowth_1.Visible = False
            End If

            Return calcQuoteOffer2
        End Function

#End Region

    End Class

End Namespace

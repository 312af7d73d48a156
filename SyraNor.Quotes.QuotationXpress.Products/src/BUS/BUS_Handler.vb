Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports System.IO
Imports Domain = SyraNor.Quotes.QuariNia

Namespace BUS
'This handler provides an inteface to the calculation and printing assemblies and performs some
'required data conversions which the print and calc engines are not consumer aware and are not
'able to cope with.

Friend NotInheritable Class BUS_Handler

    ''' <summary>
    ''' The constructor is private because the class has only shared members and is never
    ''' instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " QUOTE GENERATION "

    ' This function generates the quote calculation using the data provided in the form.
    Public Shared Function Calculate(ByVal quoteInput As Domain.Products.BUS.BUS_Input, ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.BUS.BUS_Quote
        'setup and calculate using the calculator
        Dim quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator = GetCalculator(settings)
        ' This goes through CalcRecalc, so it may change the basis and basis amount on the
        ' caller's input before the quote comes back.
        Return CalcRecalc(quoteCalculator, quoteInput, settings)
    End Function

    ' This function generates the quote print using the data provided in the form.
    Public Shared Function Print(ByVal quoteInput As Domain.Products.BUS.BUS_Input,
                                 ByVal brokerData As Domain.Contacts.Broker,
                                 ByVal printInfo As Domain.Printing.PrintOptions,
                                 ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.BUS.BUS_PrintOutput
        Dim quoteResponse As New Domain.Products.BUS.BUS_PrintOutput
        Dim quote As Domain.Products.BUS.BUS_Quote

        'setup and calculate using the calculator
        Dim quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator = GetCalculator(settings)
        ' After a recalculation, both the quote and the calculator hold the results of the second
        ' run, so the printer sees the recalculated figures.
        quote = CalcRecalc(quoteCalculator, quoteInput, settings)

        'if we are applying business rules, then print only if there is a valid quote
        If settings.ApplyBusinessRules Then
            ' Input validity must be checked first. When the input is invalid, Calculate never
            ' sets OutputValidationResult, and AndAlso stops it from being read.
            If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
                Dim quoteprinter As BelveRa.PrintJob = New BelveRa.PrintJob
                ' The printer is given the calculator in the state left by the last calculation,
                ' not a fresh one.
                quoteResponse = quoteprinter.PrintQuoteBUS(quote, brokerData, printInfo, quoteCalculator)
            Else
                ' Nothing is printed here; the quote is returned so the caller can show its
                ' validation messages.
                quoteResponse = New Domain.Products.BUS.BUS_PrintOutput
                quoteResponse.Quote = quote
            End If
        Else
            ' With business rules off, Calculate never sets the validation results, so this branch
            ' prints without reading them.
            Dim quoteprinter As BelveRa.PrintJob = New BelveRa.PrintJob
            quoteResponse = quoteprinter.PrintQuoteBUS(quote, brokerData, printInfo, quoteCalculator)
        End If

        Return quoteResponse
    End Function
#End Region

#Region " PRIVATE METHODS "
    ' This routine assigns values from the quote record to the calculator object
    ' that is used to calculate the quote.
    Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator, _
                                       ByVal quoteInput As Domain.Products.BUS.BUS_Input)
        With quoteCalculator
            .LifeAssured_IsNonSmoker = quoteInput.LifeAssured.IsNonSmoker
            .LifeAssured_DateOfBirth = quoteInput.LifeAssured.DateOfBirth
            .LifeAssured_AgeAtCommencement = quoteInput.AgeAtCommencement
            ' PolicyStartDate must have a value here, because reading Nullable.Value throws when
            ' it is empty.
            .PolicyStartDate = quoteInput.PolicyStartDate.Value
            .CalculationMode = quoteInput.CalculationMode
            .CalculationBasis = quoteInput.CalculationBasis
            .CalculationBasisAmount = quoteInput.CalculationBasisAmount
            .PremiumFrequency = quoteInput.PremiumFrequency
            .ClaimEndAge = quoteInput.ClaimEndAge
            ' When CoverageEndAge is empty the property is left unassigned, so the calculator
            ' keeps the value it already held.
            If quoteInput.CoverageEndAge.HasValue Then
                .CoverageEndAge = quoteInput.CoverageEndAge.Value
            End If
            .DeferredPeriod = quoteInput.DeferredPeriod
            .LifeAssured_OccupationMaxAge = quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge
            .PostClaimEscalation = quoteInput.PostClaimEscalation
            .PreClaimIndexation = quoteInput.PreClaimIndexation
            .BrokerCommissionCode = quoteInput.BrokerCommissionCode
            If quoteInput.LoadingPercent.HasValue Then
                ' A whole-number percent is turned into a fraction for the calculator, for example
                ' 15 becomes 0.15.
                .LoadingPercent = quoteInput.LoadingPercent.Value / 100
            End If
            If quoteInput.LoadingPerMilleAdd.HasValue Then
                ' The per-mille loading is passed through unchanged, unlike the percent loading
                ' above.
                .LoadingPerMille = quoteInput.LoadingPerMilleAdd.Value
            End If
            .OccupationalClass = quoteInput.LifeAssured.OccupationDetails.OccupationClass
        End With
    End Sub

    ' This function uses the calculator to calculate the relevant
    ' values for appropriate display on screen.
    Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator) As Domain.Products.BUS.BUS_Output
        Dim quoteOutput As New Domain.Products.BUS.BUS_Output

        With quoteCalculator
            quoteOutput.MonthlyBenefit = .MonthlyBenefit
            quoteOutput.Premium = .Premium
            ' GetCOBE is read only after Calculate has run on the calculator.
            quoteOutput.Cobe = .GetCOBE()
        End With

        Return quoteOutput
    End Function

    ''' <summary>
    ''' Handles recalulation in case the user input exceeds the maximum  cover of 120000 p.a.
    ''' The handling deviates from the usual process, i.e. (Recalculate or perform a standard calculation)
    ''' The code is structured as follows:
    ''' -Perform calculation
    ''' -If the output value object is null, return from the CalcRecalc function, there is no room for recalculation
    ''' -If the calculation was sucessful skip recalculation and return
    ''' -If the calculated output hit the maximum exceeded MA rule, then recalculate
    ''' -If recalculation had to be performed, then an appropriate calculation basis is changed and the quote is re-calculated
    ''' -In case of recalculation, if the maximum exceeded MA rule does not hit then the maximum exceeded MA rule is returned and 
    '''  the recalculated output is returned 
    ''' </summary>
    Private Shared Function CalcRecalc(ByVal quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator,
                                       ByVal quoteInput As Domain.Products.BUS.BUS_Input,
                                       ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.BUS.BUS_Quote
        'Calculate quote from input
        Dim quote = Calculate(quoteCalculator, quoteInput, settings)
        'If either quote output, or output validation results are nothing, get out of this function
        If settings.ApplyBusinessRules AndAlso quote.Output IsNot Nothing AndAlso quote.OutputValidationResult IsNot Nothing AndAlso
            Not quote.OutputValidationResult.IsValid AndAlso quoteInput.CalculationOffer = Domain.Products.BUS.OfferOptions.Rate AndAlso
            Not TalriLia.Products.BUS.BUS_Rules.IsValid_PremiumCalculationBasisAmount(quoteInput, quote.Output).IsValid Then
            'validate for max exceeded
            If settings.IsRecalculating Then
                'Quote is valid but there are other messages that cause the validation object to be invalid. Store returned info message
                Dim warningMessage As Domain.Validation.ValidationMessage = Nothing
                ' Only the first Info message is kept, and it is saved before the recalculation
                ' below replaces the quote.
                For Each message In quote.OutputValidationResult.Messages
                    If message.Severity = Domain.Validation.ErrorSeverity.Info Then
                        warningMessage = message
                        Exit For
                    End If
                Next
                'use benefit amount to find best value to base the quote on
                If quote.Output.MonthlyBenefit * 12 > 120000 Then
                    quoteInput.CalculationBasisAmount = 10000
                Else
                    quoteInput.CalculationBasisAmount = 500
                End If
                ' This changes the caller's input object itself, so quote.Input and any later
                ' print will show the Benefit basis and the new amount.
                quoteInput.CalculationBasis = Domain.Products.BUS.CalculationBasis.Benefit
                ' The same calculator is reused, and SetupCalculator assigns every mapped field
                ' again from the updated input.
                quote = Calculate(quoteCalculator, quoteInput, settings)

                'after the quote has recalculated, is it actually valid
                If quote.Output IsNot Nothing AndAlso quote.OutputValidationResult IsNot Nothing AndAlso quote.OutputValidationResult.IsValid Then

                    ' Messages are replaced only when the recalculated output is valid; otherwise
                    ' the recalculation's own messages are left as they are.
                    If warningMessage IsNot Nothing Then
                        'add info message to inform the user what has happened
                        quote.OutputValidationResult.Messages.Clear()
                        quote.OutputValidationResult.Messages.Add(warningMessage)
                    End If
                End If

            Else

                'Calc and not recalc: Remove any info messages so user only sees warning 
                'This is not quite as simple. While it makes more sense to see the max exceeded MA warning. At the same time, that warning
                'uses monthly benefit and the business wanted to see the max exceeded premium warning that uses total premium.
                'Solution is:
                '1-Find the max exceeded MA warning
                '2-If a warning is found, then remove all other warnings and add the max exceeded MA warning. Other warnings are removed because
                'they could cause the computer automatic calculation flow to break, like invalid total of funds warning. We don`t want that to happen
                'but we`d like to see other errors.
                Dim warningMessage As Domain.Validation.ValidationMessage = Nothing
                ' Only the first Warning found is kept.
                For Each message In quote.OutputValidationResult.Messages
                    If message.Severity = Domain.Validation.ErrorSeverity.Warning Then
                        warningMessage = message
                        Exit For
                    End If
                Next

                'clear messages and re-add warning message (this will remove fatal, info messages) in case a warning is found
                If warningMessage IsNot Nothing Then
                    ' Once a warning is found, every other message is dropped, including any fatal
                    ' or info messages.
                    quote.OutputValidationResult.Messages.Clear()
                    quote.OutputValidationResult.Messages.Add(warningMessage)
                End If

            End If

        End If

        ' The first quote is returned untouched unless all of these hold: rules are applied,
        ' output and its validation exist, the output is invalid, the offer is Rate, and the
        ' premium calculation basis amount rule fails.
        Return quote
    End Function

    ' This function sets up the parameters of the calculator object, and
    ' then calculates a new quote.
    Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.BUSCalcEngine.BUSCalculator,
                                      ByVal quoteInput As Domain.Products.BUS.BUS_Input,
                                      ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.BUS.BUS_Quote

        Dim quote As New Domain.Products.BUS.BUS_Quote
        Dim isValid As Boolean = True

        'set any input
        quote.Input = quoteInput

        'validate input
        If settings.ApplyBusinessRules Then
            quote.InputValidationResult = TalriLia.Products.BUS.BUS_Rules.IsValidQuoteInput(quoteInput)
            isValid = quote.InputValidationResult.IsValid()
        End If

            ' When the input is invalid, Output and OutputValidationResult stay Nothing.
            ' CalcRecalc and Print both check for this.
            If isValid Then
                ' Calculate premium/funds value
                SetupCalculator(quoteCalculator, quoteInput)
                ' SetupCalculator must run before Calculate, or the calculator would work from the
                ' values of a previous run.
                quoteCalculator.Calculate()

                ' Update screen fields
                quote.Output = GetQuoteOutput(quoteCalculator)

                ' do we have minimum benefit
                If settings.ApplyBusinessRules Then
                    ' Output rules run only on a completed calculation, so the output passed to
                    ' them is never Nothing.
                    quote.OutputValidationResult = TalriLia.Products.BUS.BUS_Rules.IsValidQuoteOutput(quoteInput, quote.Output)
                End If
                End If

        Return quote
    End Function

    ' This function returns the calculator that is going to perform the quotation calculations.
    Private Shared Function GetCalculator(ByVal settings As Domain.Settings.ConfigSettings) As MivoTec.BUSCalcEngine.BUSCalculator
        Dim quoteCalculator As New MivoTec.BUSCalcEngine.BUSCalculator

        ' The configured file path is split into its file name and its directory, for example
        ' "C:\Rates\rates.mdb" gives "rates.mdb" and "C:\Rates".
        quoteCalculator.RatesDBName = Path.GetFileName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBpath = Path.GetDirectoryName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBpassword = "<rates-db-password>"

        Return quoteCalculator
    End Function

#End Region

End Class
End Namespace

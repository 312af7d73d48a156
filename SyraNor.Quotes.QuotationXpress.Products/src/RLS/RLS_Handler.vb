' Prices RLS quotes and builds printouts for them by driving an RLSCalculator. Inputs are
' optionally checked with RLS_Rules, copied onto a newly built calculator and calculated, and the
' results are copied into an RLS_Output held by an RLS_Quote. Both public entry points go through
' CalcRecalc. When business rules and recalculation are on and a Standard-mode quote fails output
' validation, CalcRecalc rewrites the quote's input to reset sum assured values and recalculates
' on the same calculator. The calculator's properties carry state from one run to the next, so
' SetupCalculator must run before every Calculate on it.
Imports System.IO

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine
Imports SyraNor.Quotes.BelveRa

Imports SyraNor.Quotes.TalriLia.Products.RLS
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.QuariNia.Validation

Namespace RLS
''' <summary>
''' Handles the calculation and printing of RLS formulas.
''' </summary>
Friend NotInheritable Class RLS_Handler

    ''' <summary>
    ''' The private constructor keeps the class from being instantiated, so callers use its Shared
    ''' methods.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Public Methods"

    ''' <summary>
    ''' Returns whatever CalcRecalc produced, so with recalculation on, the returned quote may hold
    ''' reset input values and the outputs calculated from them rather than from the inputs first
    ''' supplied.
    ''' </summary>
    Public Shared Function Calculate(quoteInput As RLS_Input,
                                     settings As Settings.ConfigSettings) As RLS_Quote

        Dim quoteCalculator As RLSCalculator = GetCalculator(settings)
        Return CalcRecalc(quoteCalculator, quoteInput, settings)


    End Function

    Public Shared Function Print(quoteInput As RLS_Input,
                                 brokerData As Contacts.Broker,
                                 printInfo As Printing.PrintOptions,
                                 settings As Settings.ConfigSettings) As _
                                 RLS_PrintOutput

        Dim quote As RLS_Quote
        Dim printout As New RLS_PrintOutput
        ' The same calculator is later handed to PrintJob, so the printout sees the calculator
        ' state from the last run on it, which is the reset run when CalcRecalc recalculated.
        Dim quoteCalculator As RLSCalculator = GetCalculator(settings)

        quote = CalcRecalc(quoteCalculator, quoteInput, settings)

        ' With business rules on, a printout is made only when both validations pass. Otherwise
        ' the caller gets an RLS_PrintOutput holding just the quote, so its validation messages
        ' can still be read.
        If settings.ApplyBusinessRules Then

            ' AndAlso matters here because the private Calculate leaves OutputValidationResult
            ' unset when input validation fails, so it is read only once the input is known to be
            ' valid.
            If quote.InputValidationResult.IsValid AndAlso
                quote.OutputValidationResult.IsValid Then

                Dim printJob As New PrintJob()
                printout = printJob.PrintQuoteRLS(quote, brokerData, printInfo,
                                                 quoteCalculator)
            Else
                printout = New RLS_PrintOutput

                printout.Quote = quote
            End If

        Else
            ' With business rules off nothing was validated, and the quote is printed as
            ' calculated.
            Dim printJob As New PrintJob()
            printout = printJob.PrintQuoteRLS(quote, brokerData, printInfo,
                                             quoteCalculator)
        End If

        Return printout

    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Only Rated and Unrated are mapped. Any other input mode, including Standard, leaves
    ''' quoteCalcMode at the enumeration's default value.
    ''' </summary>
    Private Shared Function GetCalculationMode(QuoteInputMode As _
                                               RLSCalculationMode) As _
                                               Enumerators.RLSCalculationMode

        Dim quoteCalcMode As Enumerators.RLSCalculationMode

        Select Case QuoteInputMode

            Case RLSCalculationMode.Rated
                quoteCalcMode = Enumerators.RLSCalculationMode.Rated
            Case RLSCalculationMode.Unrated
                quoteCalcMode = Enumerators.RLSCalculationMode.Unrated
        End Select

        Return quoteCalcMode

    End Function

    ''' <summary>
    ''' Every calculator property is overwritten on each call. ResetStandardInput reruns the same
    ''' calculator, so nothing from the previous run carries over.
    ''' </summary>
    Private Shared Sub SetupCalculator(quoteCalculator As RLSCalculator,
                                       quoteInput As RLS_Input)

        quoteCalculator.LifeAssured1_IsNonSmoker =
            quoteInput.LifeAssured1.IsNonSmoker
        quoteCalculator.LifeAssured1_IsMotorcyclist =
            quoteInput.LifeAssured1.IsMotorcyclist
        quoteCalculator.LifeAssured1_AgeAtCommencement =
            quoteInput.AgeAtCommencementLife1
        quoteCalculator.LifeAssured1_DateOfBirth =
            quoteInput.LifeAssured1.DateOfBirth

        quoteCalculator.LifeAssured2_IsNonSmoker =
            quoteInput.LifeAssured2.IsNonSmoker
        quoteCalculator.LifeAssured2_IsMotorcyclist =
            quoteInput.LifeAssured2.IsMotorcyclist
        quoteCalculator.LifeAssured2_AgeAtCommencement =
            quoteInput.AgeAtCommencementLife2
        quoteCalculator.LifeAssured2_DateOfBirth =
            quoteInput.LifeAssured2.DateOfBirth

        quoteCalculator.CalculationMode =
            GetCalculationMode(quoteInput.CalculationMode)
        quoteCalculator.CalculationBasis =
            quoteInput.CalculationBasis
        quoteCalculator.CalculationBasisAmount =
            quoteInput.CalculationBasisAmount
        quoteCalculator.BenefitBasis = quoteInput.BenefitBasis
        quoteCalculator.BrokerCommissionCode =
            quoteInput.BrokerCommissionCode
        ' Percent inputs become fractions: a cover ratio of 60 becomes 0.6, and the indexation
        ' rate goes through the PercentToDecimal extension.
        quoteCalculator.IndexationRate =
            quoteInput.IndexationRate.PercentToDecimal()
        quoteCalculator.Life1LifeCoverRatio =
            quoteInput.Life1LifeCoverRatio / 100
        quoteCalculator.Life1LifeCover = quoteInput.Life1LifeCover
        quoteCalculator.Life2LifeCoverRatio =
            quoteInput.Life2LifeCoverRatio / 100
        quoteCalculator.Life2LifeCover = quoteInput.Life2LifeCover
        ' CDate throws an InvalidCastException if PolicyStartDate cannot be converted to a date.
        quoteCalculator.PolicyStartDate = CDate(quoteInput.PolicyStartDate)
        quoteCalculator.PolicyTerm = quoteInput.PolicyTerm
        quoteCalculator.PremiumFrequency = quoteInput.PremiumFrequency
        quoteCalculator.ProductID = quoteInput.ProductId

        quoteCalculator.IsSecondLife = quoteInput.IsSecondLife
        quoteCalculator.IsRated = quoteInput.IsRated

        ' Loadings apply only to rated quotes. Percent loadings are divided by 100 (25 becomes
        ' 0.25), while per mille loadings pass through unchanged. Unrated quotes get explicit
        ' zeros, so loadings from an earlier rated run on the same calculator are cleared.
        If quoteInput.IsRated Then
            quoteCalculator.PerMilleAddLife1 =
                quoteInput.PerMilleAddLife1
            quoteCalculator.PerMilleAddLife2 =
                quoteInput.PerMilleAddLife2
            quoteCalculator.PercentAddLife1 =
                quoteInput.PercentAddLife1 / 100
            quoteCalculator.PercentAddLife2 =
                quoteInput.PercentAddLife2 / 100
        Else
            quoteCalculator.PerMilleAddLife1 = 0
            quoteCalculator.PerMilleAddLife2 = 0
            quoteCalculator.PercentAddLife1 = 0
            quoteCalculator.PercentAddLife2 = 0
        End If

    End Sub

    ''' <summary>
    ''' Reads results straight off the calculator, so it is meaningful only after
    ''' quoteCalculator.Calculate has run.
    ''' </summary>
    Private Shared Function GetQuoteOutput(quoteCalculator As _
                                           RLSCalculator) As RLS_Output

        Dim quoteOutput As New RLS_Output

        quoteOutput.Life1SumAssured = quoteCalculator.Life1SumAssured
        quoteOutput.Life2SumAssured = quoteCalculator.Life2SumAssured
        quoteOutput.RegularPremium = quoteCalculator.RegularPremium
        quoteOutput.IsMoneyLaunderingFormRequired =
            quoteCalculator.IsMoneyLaunderingFormRequired

        quoteOutput.Cobe = quoteCalculator.GetCOBE()

        Return quoteOutput

    End Function

    ''' <summary>
    ''' Calculates once, then resets and recalculates only when all of these hold: rules are
    ''' applied, output exists and failed validation, the mode is Standard, and
    ''' settings.IsRecalculating is set.
    ''' </summary>
    Private Shared Function CalcRecalc(quoteCalculator As RLSCalculator,
                                       quoteInput As RLS_Input,
                                       settings As Settings.ConfigSettings) _
                                       As RLS_Quote

        Dim quote As RLS_Quote = Calculate(quoteCalculator, quoteInput,
                                           settings)

        If settings.ApplyBusinessRules AndAlso
            quote.Output IsNot Nothing AndAlso
            quote.OutputValidationResult IsNot Nothing AndAlso
            quote.OutputValidationResult.IsValid = False AndAlso
            quoteInput.CalculationMode = RLSCalculationMode.Standard AndAlso
            settings.IsRecalculating Then

            Dim sumAssuredTrigger As ValidationMessage = Nothing

            'Get the Trigger that caused validation Message to fail
            For Each msg As ValidationMessage In
                quote.OutputValidationResult.Messages

                If msg.Severity = ErrorSeverity.Exception Then

                    sumAssuredTrigger = msg

                    Exit For
                End If
            Next

            ' Passed ByRef, so after this call quote is the recalculated quote, not the original
            ' one.
            ResetStandardInput(quoteCalculator, quote, settings)

            'Add the trigger Exception to the Validation Message Collection
            'after Standard Input Reset.
            If quote.Output IsNot Nothing AndAlso
                quote.OutputValidationResult IsNot Nothing AndAlso
                quote.OutputValidationResult.IsValid AndAlso
                sumAssuredTrigger IsNot Nothing Then

                quote.OutputValidationResult.Messages.Clear()
                quote.OutputValidationResult.Messages.Add(sumAssuredTrigger)
            End If
        End If

        Return quote

    End Function

    ''' <summary>
    ''' When rules are on and the input fails, the calculator is not run and Output and
    ''' OutputValidationResult are never assigned, which is why callers test them against Nothing.
    ''' When rules are off, neither validation result is assigned.
    ''' </summary>
    Private Shared Function Calculate(quoteCalculator As RLSCalculator,
                                      quoteInput As RLS_Input,
                                      settings As Settings.ConfigSettings) _
                                      As RLS_Quote

        Dim quote As New RLS_Quote
        Dim outputValid As Boolean = True

        quote.Input = quoteInput
        If settings.ApplyBusinessRules Then
            quote.InputValidationResult =
                RLS_Rules.IsValidQuoteInput(quoteInput)

            outputValid = quote.InputValidationResult.IsValid
        End If

        If outputValid Then

            SetupCalculator(quoteCalculator, quoteInput)
            quoteCalculator.Calculate()

            quote.Output = GetQuoteOutput(quoteCalculator)
            If settings.ApplyBusinessRules Then
                quote.OutputValidationResult =
                    RLS_Rules.IsValidQuoteOutput(quote.Output,
                                                 quoteInput)
            End If

        End If

        Return quote

    End Function

    ''' <summary>
    ''' Each call builds a fresh calculator. The rates database setting is split into file name and
    ''' folder, e.g. C:\data\rates.db gives rates.db and C:\data.
    ''' </summary>
    Private Shared Function GetCalculator(settings As _
                                          Settings.ConfigSettings) _
                                          As RLSCalculator

        Dim quoteCalculator As New RLSCalculator

        quoteCalculator.RatesDBName =
            Path.GetFileName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBPath =
            Path.GetDirectoryName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBPassword = "<rates-db-password>"

        Return quoteCalculator

    End Function

    ''' <summary>
    ''' Edits quote.Input in place, recalculates on the same calculator, and through ByRef replaces
    ''' the caller's quote with the recalculated one.
    ''' </summary>
    Private Shared Sub ResetStandardInput(quoteCalculator As RLSCalculator,
                                          ByRef quote As RLS_Quote,
                                          settings As Settings.ConfigSettings)

        Dim resetInput As RLS_Quote
        Dim calculated_for_Life2SumAssured As Decimal
        Dim calculated_for_Life1SumAssured As Decimal

        'This sets the value of the sumassured to 5000000 or 10000000
        Dim resetValue As Decimal = RLS_Rules.GetSumAssuredResetValue(quote.Output)

        'Reset to Calculation basis which limits to 5000000 or 10000000 value.
        If quote.Input.CalculationBasis = RLSCalculationBasis.Amount Then

            'Get the Premium value and Set to Minimum Premium.
            quote.Input.CalculationBasisAmount = RLS_Rules.GetMinimum_Premium(quote.Input)

            'Proportion the LifeCover value according to the CL1, CL2 ratio,

            quote.Input.Life1LifeCoverRatio =
            CInt((quote.Input.Life1LifeCover /
            (quote.Input.Life1LifeCover +
            quote.Input.Life2LifeCover)) * 100)

            ' Worked example: covers of 300000 and 100000 give Life1 ratio CInt(75) = 75 and Life2
            ' ratio 25. CInt rounds to the nearest integer, with halves going to the even number.
            quote.Input.Life2LifeCoverRatio =
             100 - quote.Input.Life1LifeCoverRatio

            ' Covers are cleared so the Premium-basis run derives them. Life2 is cleared only for
            ' second-life quotes.
            quote.Input.Life1LifeCover = 0
            If quote.Input.IsSecondLife Then
                quote.Input.Life2LifeCover = 0
            End If

            'Calculate Sum Calc basis Premium Amt to Quote.output.SumAsssured
            quote.Input.CalculationBasis = RLSCalculationBasis.Premium
            ' Running at the minimum premium on Premium basis yields the sum assured values that
            ' become the new covers below.
            resetInput = Calculate(quoteCalculator, quote.Input, settings)

            'Change input back to Amount
            quote.Input.CalculationBasis = RLSCalculationBasis.Amount
            ' No further calculation runs in this branch, so the quote returned is the
            ' Premium-basis result even though the input is switched back to Amount with zero
            ' amount.
            quote.Input.CalculationBasisAmount = 0

            'Set back the values of Life1,LIfe2 Life Cover after Re-calculation
            'using Calculation Basis set to "Premium" to set the value of both
            'Different ways.
            quote.Input.Life1LifeCover = resetInput.Output.Life1SumAssured
            If quote.Input.IsSecondLife Then
                quote.Input.Life2LifeCover = resetInput.Output.Life2SumAssured
            End If

        Else
            'Set the Calc Basis Premium Amount to 0
            quote.Input.CalculationBasisAmount = 0

            ' Both ratios must be non-zero here, since Decimal division by zero throws.
            If quote.Input.IsSecondLife Then

                ' With resetValue 5000000, calculated_for_Life2SumAssured is ratio1/ratio2 and
                ' calculated_for_Life1SumAssured is ratio2/ratio1. Any other reset value swaps
                ' them.
                If resetValue = 5000000 Then
                    'Life2 Covers ratio is lower
                    calculated_for_Life2SumAssured =
                    CDec(quote.Input.Life1LifeCoverRatio) /
                    CDec(quote.Input.Life2LifeCoverRatio)

                    'Life1 Covers ratio is lower
                    calculated_for_Life1SumAssured =
                    CDec(quote.Input.Life2LifeCoverRatio) /
                    CDec(quote.Input.Life1LifeCoverRatio)
                Else
                    calculated_for_Life2SumAssured =
                    CDec(quote.Input.Life2LifeCoverRatio) /
                    CDec(quote.Input.Life1LifeCoverRatio)

                    'Life1 Covers ratio is lower
                    calculated_for_Life1SumAssured =
                    CDec(quote.Input.Life1LifeCoverRatio) /
                    CDec(quote.Input.Life2LifeCoverRatio)
                End If

                ' Worked example: with ratios 40/60, resetValue 5000000 and Life1 sum assured not
                ' above Life2's, Life1 cover becomes 5000000×40/60 ≈ 3333333.33 and Life2 cover
                ' 5000000. With 10000000, Life1 is pinned at 10000000 and Life2 becomes
                ' 10000000×60/40 = 15000000.
                If quote.Output.Life1SumAssured <=
                    quote.Output.Life2SumAssured Then

                    If resetValue = 5000000 Then
                        'Life2 Covers ratio is lower
                        quote.Input.Life1LifeCover = resetValue * _
                        calculated_for_Life2SumAssured
                        quote.Input.Life2LifeCover = resetValue
                    Else
                        'Life1 Covers ratio is lower
                        quote.Input.Life2LifeCover = resetValue * _
                        calculated_for_Life2SumAssured
                        quote.Input.Life1LifeCover = resetValue
                    End If
                Else
                    ' When Life1's sum assured is larger, 5000000 pins Life1 at the reset value
                    ' and scales Life2 by ratio2/ratio1. Other reset values pin Life2 and scale
                    ' Life1 by ratio1/ratio2.
                    If resetValue = 5000000 Then
                        'Life1 Covers ratio is lower
                        quote.Input.Life2LifeCover = resetValue * _
                        calculated_for_Life1SumAssured
                        quote.Input.Life1LifeCover = resetValue
                    Else
                        'Life2 Covers ratio is lower
                        quote.Input.Life1LifeCover = resetValue * _
                        calculated_for_Life1SumAssured
                        quote.Input.Life2LifeCover = resetValue
                    End If
                End If
            Else
                ' A single-life quote simply takes the reset value as its Life1 cover.
                quote.Input.Life1LifeCover = resetValue
            End If

            quote.Input.CalculationBasis = RLSCalculationBasis.Amount
            ' The Amount-basis run with the new covers produces the quote that replaces the
            ' caller's.
            resetInput = Calculate(quoteCalculator, quote.Input, settings)

        End If

        ' This ByRef assignment is how CalcRecalc receives the reset result it then inspects.
        quote = resetInput

    End Sub

    ''' <summary>
    ''' Forces Rated mode and rewrites covers so that neither life is below sumAssuredResetValue.
    ''' Results are written into quoteInput, and nothing is recalculated here.
    ''' </summary>
    Private Sub ResetRatedSumAssuredInputs(quoteInput As RLS_Input,
                                           quoteOutput As RLS_Output)

        'This should never be modified locally
        'send it within method call

        Dim sumAssuredResetValue As Decimal = 50000
        Dim resetValue As Integer

        quoteInput.CalculationMode = RLSCalculationMode.Rated

        If quoteInput.CalculationBasis = RLSCalculationBasis.Amount Then
            quoteInput.CalculationBasisAmount = 0

            ' On Amount basis each cover becomes the calculated sum assured rounded up, floored at
            ' 50000. For example, 42000.5 becomes 50000 and 61234.2 becomes 61235.
            If quoteOutput.Life1SumAssured < sumAssuredResetValue Then
                resetValue =
                CInt(Math.Ceiling(sumAssuredResetValue))
            Else
                resetValue =
                CInt(Math.Ceiling(quoteOutput.Life1SumAssured))
            End If

            quoteInput.Life1LifeCover = resetValue

            If quoteInput.IsSecondLife Then

                If quoteOutput.Life2SumAssured < sumAssuredResetValue Then
                    resetValue =
                    CInt(Math.Ceiling(sumAssuredResetValue))
                Else
                    resetValue =
                    CInt(Math.Ceiling(quoteOutput.Life2SumAssured))
                End If

                quoteInput.Life2LifeCover = resetValue

            End If

        Else
            ' On any other basis the input switches to Amount with zero amount. The life with the
            ' lower sum assured is pinned at 50000 and the other is scaled by the ratios. For
            ' example, ratios 40 and 60 with Life1 not above Life2 give a Life2 cover of
            ' Ceiling(50000×60/40) = 75000 and a Life1 cover of 50000.
            quoteInput.CalculationBasisAmount = 0
            quoteInput.CalculationBasis = RLSCalculationBasis.Amount

            If quoteInput.IsSecondLife Then
                'It may not be possible but we consider the off chance
                If quoteOutput.Life1SumAssured <=
                    quoteOutput.Life2SumAssured Then

                    'Life1 having lower covers
                    resetValue =
                    CInt(Math.Ceiling(sumAssuredResetValue *
                    (CDbl(quoteInput.Life2LifeCoverRatio) /
                    quoteInput.Life1LifeCoverRatio)))

                    quoteInput.Life2LifeCover = resetValue

                    'In this case the Ratio should not go below
                    quoteInput.Life1LifeCover = sumAssuredResetValue

                Else
                    'Life2 having lower covers
                    resetValue =
                    CInt(Math.Ceiling(sumAssuredResetValue *
                    (CDbl(quoteInput.Life1LifeCoverRatio) /
                    quoteInput.Life2LifeCoverRatio)))

                    quoteInput.Life1LifeCover = resetValue

                    quoteInput.Life2LifeCover = sumAssuredResetValue

                End If

            Else
                ' A single-life quote takes the 50000 floor directly as its Life1 cover.
                quoteInput.Life1LifeCover = sumAssuredResetValue
            End If

        End If

    End Sub

#End Region

End Class

End Namespace

' Prices a GFV quote by building a calculator from the configured rates database, copying the
' input onto it, running it and copying its results into an output object. Both public methods go
' through the private Calculate. When business rules are on, the input is validated first, the
' engine runs only if the input is valid, and the output is validated afterwards. Print sends a
' quote to the print job only if both checks pass, or always when rules are off. Each public call
' builds its own calculator, so calls share no state.
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports Rules = SyraNor.Quotes.TalriLia.Products.GFV
Imports System.IO
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Enums
Imports PremiumFrequency = SyraNor.Quotes.QuariNia.Enums.eFrequency
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Settings

Namespace GFV

    ''' <summary>
    ''' Provides the (static) actions for the Guaranteed Fund Value product.
    ''' </summary>
    ''' <remarks></remarks>
    Friend NotInheritable Class GFV_Handler
        ''' <summary>
        ''' The private constructor stops instances from being created; every member is Shared.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "Publicly Exposed - Main Methods"

        ''' <summary>
        ''' Uses a new calculator for each call, so one quote's settings and results never carry
        ''' into the next.
        ''' </summary>
        Public Shared Function Calculate(ByVal quoteInput As GFV_Input, ByVal settings As ConfigSettings) As GFV_Quote
            Dim valberelCalculator As GFVCalculator = GFV_Handler.GetCalculator(settings)

            Return GFV_Handler.Calculate(valberelCalculator, quoteInput, settings)
        End Function

        ''' <summary>
        ''' Returns a print output that holds printed documents only when printing took place.
        ''' </summary>
        Public Shared Function Print(ByVal quoteInput As GFV_Input, ByVal brokerData As Broker, ByVal printInfo As PrintOptions, ByVal settings As ConfigSettings) As GFV_PrintOutput
            Dim quoteResults As New GFV_PrintOutput
            Dim valberelCalculator As GFVCalculator = GFV_Handler.GetCalculator(settings)
            Dim quote As GFV_Quote = GFV_Handler.Calculate(valberelCalculator, quoteInput, settings)

            If settings.ApplyBusinessRules Then
                ' If the input is invalid, the private Calculate never runs the engine and never
                ' sets OutputValidationResult. AndAlso stops that result from being read in that
                ' case.
                If quote.InputValidationResult.IsValid AndAlso _
                    quote.OutputValidationResult.IsValid Then

                    Dim quotePrintJob As New PrintJob

                    ' Passes the same calculator that produced the quote, so the print job works
                    ' from its computed state.
                    quoteResults = quotePrintJob.PrintQuoteGFV(quote, brokerData, printInfo, valberelCalculator)
                Else
                    'the table with the benefits
                    quoteResults = New GFV_PrintOutput
                    ' On a failed check nothing is printed; the result carries only the quote and
                    ' its validation results.
                    quoteResults.Quote = quote
                End If
            Else
                ' With rules off no validation has run, so the quote is printed whatever its
                ' values are.
                Dim quotePrintJob As New PrintJob

                quoteResults = quotePrintJob.PrintQuoteGFV(quote, brokerData, printInfo, valberelCalculator)
            End If

            Return quoteResults
        End Function

#End Region

#Region "Private Shared Methods"

        ''' <summary>
        ''' Must run before quoteCalculator.Calculate, because the engine reads all of its inputs
        ''' from these properties.
        ''' </summary>
        Private Shared Sub SetupCalculator(ByVal quoteCalculator As GFVCalculator, ByVal quoteInput As GFV_Input)
            'Probably check what input we get and initialize the calc

            If quoteInput.LifeAssured.IsNonSmoker Then
                quoteCalculator.bSmoke = False
            Else
                quoteCalculator.bSmoke = True
            End If

            ' Only the gender code "0" is treated as male; any other value sets bMale to False.
            If quoteInput.LifeAssured.Gender = "0" Then
                quoteCalculator.bMale = True
            Else
                quoteCalculator.bMale = False
            End If

            quoteCalculator.iOccupationalGroup = quoteInput.LifeAssured.OccupationDetails.OccupationGroup
            ' The engine's quote type is one higher than the input's basis, so basis 0 becomes
            ' quote type 1.
            quoteCalculator.iQuotetype = quoteInput.CalculationBasis + 1
            quoteCalculator.dCalcBasedOn = quoteInput.CalculationBasisAmount
            quoteCalculator.iRetirementAge = quoteInput.RetirementAge
            quoteCalculator.iAgeLast = quoteInput.AgeAtCommencement
            quoteCalculator.PostClaimEscalation = quoteInput.PostClaimEscalation.ToInt32()
            quoteCalculator.PreClaimIndexation = quoteInput.PreClaimIndexationCode
            quoteCalculator.DeferredPeriodCode = quoteInput.DeferredPeriodCode
            ' Derives the term from the two ages, so retiring at 65 after starting at 40 gives 25
            ' years.
            quoteCalculator.iPolicyTerm = quoteInput.RetirementAge - quoteInput.AgeAtCommencement

            ' Any product id other than GFV is priced as the SHF product type.
            If quoteInput.ProductId = Calculator_Types.GFV Then
                quoteCalculator.ProductType = Enumerators.GF_Types.GF_GFV
            Else
                quoteCalculator.ProductType = Enumerators.GF_Types.GF_SHF
            End If
            Select Case quoteInput.PremiumFrequency
                Case PremiumFrequency.Annually
                    quoteCalculator.iFrequency = Enumerators.eFreq.Annual
                Case PremiumFrequency.SemiAnnually
                    quoteCalculator.iFrequency = Enumerators.eFreq.SemiAnnual
                Case PremiumFrequency.Quarterly
                    quoteCalculator.iFrequency = Enumerators.eFreq.Quarterly
                Case PremiumFrequency.Monthly
                    quoteCalculator.iFrequency = Enumerators.eFreq.Monthly
                ' Frequencies not listed above fall back to monthly instead of leaving the engine
                ' value unset.
                Case Else
                    quoteCalculator.iFrequency = Enumerators.eFreq.Monthly
            End Select

            quoteCalculator.IsLifeLongCoverSelected = quoteInput.LifeLongCover
            quoteCalculator.PartSurrs = quoteInput.BrokerCommissionCode

            'validate GF Loading, if Nothing use Zero
            If quoteInput.GFLoading > 0 Then
                quoteCalculator.Benefits.GFLoading = quoteInput.GFLoading
            Else
                ' Negative loadings are also sent as zero, so -2 becomes 0.
                quoteCalculator.Benefits.GFLoading = 0
            End If

            'Benefits 
            '1. CriticalIness Benefit 
            quoteCalculator.Benefits.HasCriticalIllnessBenefit = quoteInput.CriticalIllnessBenefit.HasBenefit
            quoteCalculator.Benefits.CriticalIllness_PermilleAdd = quoteInput.CriticalIllnessBenefit.PerMilleAdd
            quoteCalculator.Benefits.CriticalIllness_PermilleDur = quoteInput.CriticalIllnessBenefit.PerMilleDur
            quoteCalculator.Benefits.CriticalIllness_PercentAdd = quoteInput.CriticalIllnessBenefit.PercentAdd

            're LTC Benefit 
            quoteCalculator.Benefits.HasLongTermCare = quoteInput.LongTermCareBenefit.HasBenefit
            quoteCalculator.Benefits.LongTermCare_PermilleAdd = quoteInput.LongTermCareBenefit.PerMilleAdd
            quoteCalculator.Benefits.LongTermCare_PermilleDur = quoteInput.LongTermCareBenefit.PerMilleDur
            quoteCalculator.Benefits.LongTermCare_PercentAdd = quoteInput.LongTermCareBenefit.PercentAdd

        End Sub

        ''' <summary>
        ''' Reads the engine's result properties. These are meaningful only after
        ''' quoteCalculator.Calculate has run on inputs set by SetupCalculator.
        ''' </summary>
        Private Shared Function GetQuoteOutput(ByVal quoteCalculator As GFVCalculator) As GFV_Output
            'Grab the calculated data
            'Pass it over to the UI 
            Dim quoteOutput As New GFV_Output

            quoteOutput.NetFreqPremium = quoteCalculator.dFreqPremium
            quoteOutput.LoadFreqPremium = quoteCalculator.dLoadFreqPremium
            quoteOutput.MonthlyBenefit = quoteCalculator.dMonthlyBenefit
            quoteOutput.LoadMonthlyBenefit = quoteCalculator.dLoadMonthlyBenefit
            quoteOutput.Cobe = quoteCalculator.GetCOBE()
            quoteOutput.NetFreqPremiumLoad = quoteCalculator.dFreqPremiumLoad

            'Benefits Populate GFVOutput object 
            quoteOutput.CriticalIllnessBenefit.SumAssured = CDbl(quoteCalculator.dCIbenefit)
            quoteOutput.CriticalIllnessBenefit.HasBenefit = quoteCalculator.HasCIBenefit

            ' Converts the engine's LTC figure to a monthly amount only when it is positive, so
            ' 2400 becomes 200. Zero or negative values give 0.
            quoteOutput.LongTermCareBenefit.SumAssured = IIf((quoteCalculator.dLTCbenefit > 0), CDec(quoteCalculator.dLTCbenefit / 12), 0.0)
            quoteOutput.LongTermCareBenefit.HasBenefit = quoteCalculator.HasLTCBenefit

            Return quoteOutput
        End Function

        ''' <summary>
        ''' Quote.Input is always set. Output and OutputValidationResult are set only if the engine
        ''' ran, and InputValidationResult is set only when rules apply.
        ''' </summary>
        Private Shared Function Calculate(ByVal quoteCalculator As GFVCalculator, ByVal quoteInput As GFV_Input, ByVal settings As ConfigSettings) As GFV_Quote
            Dim quote As New GFV_Quote
            ' Starts as True so that with rules off the engine always runs.
            Dim proccedWithCalculation As Boolean = True

            quote.Input = quoteInput

            If settings.ApplyBusinessRules Then
                quote.InputValidationResult = Rules.GFV_Rules.IsValidQuoteInput(quoteInput)
                proccedWithCalculation = quote.InputValidationResult.IsValid
            End If

            If proccedWithCalculation Then
                SetupCalculator(quoteCalculator, quoteInput)
                quoteCalculator.Calculate()
                quote.Output = GetQuoteOutput(quoteCalculator)

                If settings.ApplyBusinessRules Then
                    ' Output checks receive the input as well, so results are judged against what
                    ' was requested.
                    quote.OutputValidationResult = Rules.GFV_Rules.IsValidQuoteOutput(quoteInput, quote.Output)
                End If
            End If

            Return quote
        End Function

        ''' <summary>
        ''' Splits the configured rates file into name and folder, so D:\data\rates.mdb gives
        ''' rates.mdb and D:\data.
        ''' </summary>
        Private Shared Function GetCalculator(ByVal settings As ConfigSettings) As GFVCalculator
            Dim calculator As New GFVCalculator
            calculator.RatesDBName = Path.GetFileName(settings.RatesDatabaseFile)
            calculator.RatesDBPath = Path.GetDirectoryName(settings.RatesDatabaseFile)

            calculator.RatesDBPassword = "RATES_DB_PASSWORD_PLACEHOLDER"

            Return calculator
        End Function

#End Region

    End Class

End Namespace

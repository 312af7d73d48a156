Imports SyraNor.Quotes.MivoTec.GIRCalcEngine
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.QuotationXpress.Misc
Imports Rules = SyraNor.Quotes.TalriLia.Products.GIR
Imports System.IO
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.MivoTec.GIRCalcEngine.Enumerators
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Settings
Imports System.Configuration
Namespace GIR

    ''' <summary>
    ''' Provides the (static) actions for the Guaranteed Income For Life product.
    ''' </summary>
    ''' <remarks></remarks>
    Friend NotInheritable Class GIR_Handler
        Private Sub New()
        End Sub

#Region "Publicly Exposed - Main Methods"

        ''' <summary>
        ''' Sets a minimum and maximum premium ranges for the given input values
        ''' </summary>
        ''' <param name="quoteInput">Quote input values</param>
        ''' <param name="minPremium">Minium premium allowed, according to the rates</param>
        ''' <param name="maxPremium">Maximum premium allowed, according to the rates</param>
        ''' <remarks></remarks>
        Public Shared Sub SetPremiumLimits(ByVal quoteInput As GIR_Input, ByVal settings As ConfigSettings, ByRef minPremium As Double, ByRef maxPremium As Double)
            ' Limits apply only to a premium basis with an entered amount. Otherwise both limits
            ' are 0.
            If quoteInput.CalculationBasis = eCalculationBasis.Premium AndAlso quoteInput.CalculationBasisAmount > 0 Then
                Dim quoteCalculator As MivoTec.GIRCalcEngine.Calculator = GIR_Handler.GetCalculator(settings)
                ' The input is changed in place. The basis is switched to Period for the probe
                ' runs and put back after both runs.
                Dim quoteBasis = quoteInput.CalculationBasis 'Save the current calculation basis and temporary get the deferred period results
                quoteInput.CalculationBasis = eCalculationBasis.Period

                ' SPrem is set after setup, so the probe premium replaces whatever setup assigned.
                SetupCalculator(quoteCalculator, quoteInput)

                'MIN-PREMIUM case
                'From the desired deferral period, we get the initial payment, and then to get the minimun premium
                'we must input the initial payment as a target amount, and get the single premium. That singe resulting 
                'premiimum is the MIN one we can handle.
                If quoteInput.Sofort = eMaturityDateOption.Yes_May_15 OrElse quoteInput.Sofort = eMaturityDateOption.Yes_May_31 Then
                    'Enter the minimum allowed premium
                    quoteCalculator.SPrem = 10000.ToString()
                Else
                    quoteCalculator.SPrem = 20000.ToString
                End If

                quoteCalculator.RunCalcCode()

                ' The minimum is the payment the probe premium produces, rounded by PremiumRound.
                ' The maximum below is left unrounded.
                minPremium = PremiumRound(quoteCalculator.InitialPayment)

                'Max premium. Allow enough to cover for all purposes.
                quoteCalculator.SPrem = 1000000.ToString()
                quoteCalculator.RunCalcCode()
                maxPremium = quoteCalculator.InitialPayment
                quoteInput.CalculationBasis = quoteBasis

            Else
                minPremium = 0
                maxPremium = 0
            End If
        End Sub

        Public Shared Function Calculate(ByVal quoteInput As GIR_Input, ByVal settings As ConfigSettings) As GIR_Quote
            Dim valberelCalculator As MivoTec.GIRCalcEngine.Calculator = GIR_Handler.GetCalculator(settings)

            Return GIR_Handler.Calculate(valberelCalculator, quoteInput, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GIR_Input, ByVal brokerData As Broker, ByVal printInfo As PrintOptions, ByVal settings As ConfigSettings) As GIR_PrintOutput
            Dim quoteResults As New GIR_PrintOutput
            Dim valberelCalculator As MivoTec.GIRCalcEngine.Calculator = GIR_Handler.GetCalculator(settings)
            Dim quote As GIR_Quote = GIR_Handler.Calculate(valberelCalculator, quoteInput, settings)

            ' Merging of product and fund PDFs is turned off for Log_in_later before any printing.
            If quoteInput.Sofort = eMaturityDateOption.Log_in_later Then
                printInfo.IsMergingProdFundPdfs = False
            End If

            If settings.ApplyBusinessRules Then
                ' AndAlso order matters: Calculate leaves OutputValidationResult unassigned when
                ' the input is invalid.
                If quote.InputValidationResult.IsValid AndAlso _
                    quote.OutputValidationResult.IsValid Then

                    Dim quotePrintJob As New PrintJob

                    ' The fund document folder comes from the FundPdfRoot app setting and is set
                    ' only on this path.
                    printInfo.FundDocsPath = ConfigurationManager.AppSettings.Item("FundPdfRoot")

                    quoteResults = quotePrintJob.PrintQuoteGIR(quote, brokerData, printInfo, valberelCalculator)
                Else
                    'the table with the benefits
                    quoteResults = New GIR_PrintOutput
                    quoteResults.Quote = quote
                End If
            Else
                ' Without business rules the quote is printed as calculated and FundDocsPath is
                ' not set.
                Dim quotePrintJob As New PrintJob

                quoteResults = quotePrintJob.PrintQuoteGIR(quote, brokerData, printInfo, valberelCalculator)
            End If

            Return quoteResults
        End Function

#End Region

#Region "Private Shared Methods"

        Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.GIRCalcEngine.Calculator, ByVal quoteInput As GIR_Input)
            'Probably check what input we get and initialize the calc
            quoteCalculator.NumberAge = quoteInput.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
            quoteCalculator.FundSelected = quoteInput.FundId
            quoteCalculator.DateStart = quoteInput.PolicyStartDate.Value.ToString("dd-MM-yyyy")
            'Using the deferral period - not the retirement date
            quoteCalculator.DeferralPeriod = quoteInput.QuoteRetirementDate.Value.ToString("dd-MM-yyyy")
            Select Case quoteInput.Frequency
                Case Quotes.QuariNia.Products.GIR.ePaymentFrequency.Quarterly
                    quoteCalculator.SPremRegInc_Freq = eFreq.Quarterly
                Case Quotes.QuariNia.Products.GIR.ePaymentFrequency.SemiAnnually
                    quoteCalculator.SPremRegInc_Freq = eFreq.SemiAnnual
                Case Quotes.QuariNia.Products.GIR.ePaymentFrequency.Annually
                    quoteCalculator.SPremRegInc_Freq = eFreq.Annual
                Case Else   'Monthly
                    quoteCalculator.SPremRegInc_Freq = eFreq.Monthly
            End Select

            'depending on basis choosen
            Select Case quoteInput.CalculationBasis
                Case 0
                    quoteCalculator.Pknown = ePKnown.pKnown
                    quoteCalculator.SPrem = quoteInput.CalculationBasisAmount.ToString
                Case 1
                    quoteCalculator.Pknown = ePKnown.pUnKnown
                    quoteCalculator.TargetAmount = quoteInput.CalculationBasisAmount.ToString
            End Select

            Select Case quoteInput.LifeAssured.Gender
                ' Only "1" sets sexind to 1, and every other value sets 0.
                Case "1"
                    quoteCalculator.sexind = 1
                Case Else
                    quoteCalculator.sexind = 0
            End Select

            quoteCalculator.GrowthSelection = quoteInput.FundGrowthGroup
            quoteCalculator.IsGuaranteed = True
            quoteCalculator.IsRurup = False
            quoteCalculator.IsTrailer = quoteInput.IsTrailer
            quoteCalculator.InitialCommissionPercentage = GetInitialCommission(quoteInput.BrokerCommissionCode)
        End Sub

        Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.GIRCalcEngine.Calculator, ByVal quoteInput As GIR_Input) As GIR_Output
            'Grab the calculated data
            'Pass it over to the UI
            Dim quoteOutput As New GIR_Output

            quoteOutput.MaxInvoked = quoteCalculator.MaxInvoked
            quoteOutput.MinInvoked = quoteCalculator.MinInvoked

            ' The amounts are rounded to 2 decimals. The projected maturity value and annuity copy
            ' these rounded figures.
            quoteOutput.SinglePremium = Utility.Round(quoteCalculator.SinglePremium(1), 2)
            quoteOutput.InitialPayment = Utility.Round(quoteCalculator.InitialPayment, 2)

            quoteOutput.MaturityValue_Projected = quoteOutput.SinglePremium
            quoteOutput.ProjectedAnnuity = quoteOutput.InitialPayment

            ' This copies two 4 by 100 grids: the first index runs from 0 to 3 and the second from
            ' 0 to 99.
            Dim indexJ, indexK As Int16
            For indexJ = 0 To 99
                For indexK = 0 To 3
                    quoteOutput.YearlyRegularIncome(indexK, indexJ) = quoteCalculator.YearlyRegIncomeArray(indexK, indexJ)
                    quoteOutput.SurrenderValues(indexK, indexJ) = quoteCalculator.SVArrays(indexK, indexJ)
                Next
            Next

            quoteOutput.Cobe = quoteCalculator.GetCobe

            Return quoteOutput
        End Function

        Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.GIRCalcEngine.Calculator, ByVal quoteInput As GIR_Input, ByVal settings As ConfigSettings) As GIR_Quote
            Dim quote As New GIR_Quote
            Dim proccedWithCalculation As Boolean = True
            Dim fourkPerMinPremium As Double
            Dim fourKPerMaxPremium As Double

            'Bind to the originally typed values, after reseting base on some checks
            Rules.GIR_Rules.SetupReadOnlyProperties(quoteInput)

            quote.Input = quoteInput

            ' The limits are worked out on every call, even with rules off, using a separate
            ' calculator that runs twice.
            SetPremiumLimits(quoteInput, settings, fourkPerMinPremium, fourKPerMaxPremium)

            If settings.ApplyBusinessRules Then
                ' Validation gets the limits, which are 0 and 0 when the basis is not premium.
                quote.InputValidationResult = Rules.GIR_Rules.IsValidQuoteInput(quoteInput, fourkPerMinPremium, fourKPerMaxPremium)
                proccedWithCalculation = quote.InputValidationResult.IsValid
            End If

            If proccedWithCalculation Then
                SetupCalculator(quoteCalculator, quoteInput)
                quoteCalculator.RunCalcCode()
                quote.Output = GetQuoteOutput(quoteCalculator, quoteInput)

                If settings.ApplyBusinessRules Then
                    quote.OutputValidationResult = Rules.GIR_Rules.IsValidQuoteOutput(quote.Output)
                End If
            End If

            Return quote
        End Function

        Private Shared Function GetCalculator(ByVal settings As ConfigSettings) As MivoTec.GIRCalcEngine.Calculator
            Dim calculator As New MivoTec.GIRCalcEngine.Calculator
            calculator.RatesDBName = Path.GetFileName(settings.RatesDatabaseFile)
            calculator.RatesDBPath = Path.GetDirectoryName(settings.RatesDatabaseFile)

            calculator.RatesDBPassword = "RATES_DB_PASSWORD_PLACEHOLDER"

            Return calculator
        End Function

        ''' <summary>
        ''' The engine prices GIR by its initial-commission levels (1.5, 1.0, 0.5, 0.35 and 0.15 of
        ''' the premium, or none), which the screen offers, highest first, as VP, NP, DP, HP and the
        ''' bank option SAB. KP (no commission) and any other code pass on unchanged.
        ''' </summary>
        Private Shared Function GetInitialCommission(ByVal code As QuariNia.Enums.CommissionOptions) As DataAccess.Enumerators.CommissionOptions
            Select Case code
                Case QuariNia.Enums.CommissionOptions.VP
                    Return DataAccess.Enumerators.CommissionOptions.COMM_LOC_1_5_IC
                Case QuariNia.Enums.CommissionOptions.NP
                    Return DataAccess.Enumerators.CommissionOptions.COMM_LOC_1_0_IC
                Case QuariNia.Enums.CommissionOptions.DP
                    Return DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_5_IC
                Case QuariNia.Enums.CommissionOptions.HP
                    Return DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_35_IC
                Case QuariNia.Enums.CommissionOptions.SAB
                    Return DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_15_IC
                Case Else
                    Return CType(code, DataAccess.Enumerators.CommissionOptions)
            End Select
        End Function

        Private Shared Function PremiumRound(ByVal premium As Double) As Double
            ' The value is rounded to cents with midpoints away from zero, then the comparison is
            ' made in thousandths.
            Dim roundedPremium As Double = Math.Round(premium, 2, MidpointRounding.AwayFromZero)

            'If the rounding determines a higher increment than the specified
            'decimal places (in our case this is 5), a minus 1 cent could be added
            'to correct the rule infraction
            If ((roundedPremium * 1000) - (premium * 1000) >= 5) Then
                roundedPremium = roundedPremium - 0.01
            End If

            Return roundedPremium
        End Function

#End Region
    End Class
End Namespace

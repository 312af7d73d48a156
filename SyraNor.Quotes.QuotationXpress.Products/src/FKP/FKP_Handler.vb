Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports System.IO
Imports Domain = SyraNor.Quotes.QuariNia

Namespace FKP

'This handler provides an inteface to the calculation and printing assemblies and performs some
'required data conversions which the print and calc engines are not consumer aware and are not
'able to cope with.
Friend NotInheritable Class FKP_Handler

    Private Sub New()
    End Sub

#Region " QUOTE GENERATION "

    ' This function generates the quote calculation using the data provided in the form.
    Public Shared Function Calculate(ByVal quoteInput As Domain.Products.FKP.FKP_Input, ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.FKP.FKP_Quote
        'setup and calculate using the calculator
        Dim quoteCalculator As MivoTec.FKPCalcEngine.Calculator = GetCalculator(settings)
        ' Unlike BUS, there is no recalculation step; the quote is returned exactly as it was
        ' first calculated.
        Return Calculate(quoteCalculator, quoteInput, settings)
    End Function

    ' This function generates the quote print using the data provided in the form.
    Public Shared Function Print(ByVal quoteInput As Domain.Products.FKP.FKP_Input,
                                 ByVal brokerData As Domain.Contacts.Broker,
                                 ByVal printInfo As Domain.Printing.PrintOptions,
                                 ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.FKP.FKP_PrintOutput
        Dim quoteResponse As New Domain.Products.FKP.FKP_PrintOutput
        Dim quote As Domain.Products.FKP.FKP_Quote

        'setup and calculate using a localised calculator 
        'use object for COBE#
        Dim quoteCalculator As MivoTec.FKPCalcEngine.Calculator = GetCalculator(settings)
        quote = Calculate(quoteCalculator, quoteInput, settings)

        'if we are applying business rules, then print only if there is a valid quote
        If settings.ApplyBusinessRules Then
            ' The order matters. An invalid input leaves OutputValidationResult unset, and AndAlso
            ' skips reading it.
            If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
                Dim quoteprinter As BelveRa.PrintJob = New BelveRa.PrintJob
                quoteResponse = quoteprinter.PrintQuoteFKP(quote, brokerData, printInfo, quoteCalculator)
            Else
                quoteResponse = New Domain.Products.FKP.FKP_PrintOutput
                quoteResponse.Quote = quote
            End If
        Else
            Dim quoteprinter As BelveRa.PrintJob = New BelveRa.PrintJob
            ' With rules off, the validation results are never set, so printing goes ahead without
            ' checking them.
            quoteResponse = quoteprinter.PrintQuoteFKP(quote, brokerData, printInfo, quoteCalculator)
        End If

        Return quoteResponse
    End Function

#End Region

#Region " PRIVATE METHODS "

    ' This routine assigns values from the quote record to the calculator
    ' object that is used to calculate the quote.
    Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.FKPCalcEngine.Calculator,
                                       ByVal quoteInput As Domain.Products.FKP.FKP_Input)
        'this is our interop.. add any value conversion here
        With quoteCalculator
            ' Both dates are passed as day-month-year text, for example 5 March 1970 becomes
            ' "05-03-1970".
            .NumberAge = quoteInput.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
            ' This cast keeps the numeric value, so the two gender enums must use matching
            ' underlying values.
            .sexind = CType(quoteInput.LifeAssured.Gender, MivoTec.FKPCalcEngine.Enumerators.EnumGender)
            .DateStart = quoteInput.PolicyStartDate.Value.ToString("dd-MM-yyyy")
            .SPrem = quoteInput.SinglePremium.ToString()
            .GuaranteedPeriod = quoteInput.GuaranteedPeriod
            .AgeOrTerm = quoteInput.DurationCode 'see namespace for use of shorts as enums.
            .RetAge = quoteInput.RetirementAgeOrTerm.ToString()
            .Fundgrowth = Decimal.ToDouble(quoteInput.FundGrowthRateText.PercentToDecimal)
            .GrowthSelection = quoteInput.FundGrowthGroup
            .SPremTopUp1Mth = quoteInput.SinglePremiumTopUp1Mth.ToString()
            .SPremTopUp1 = quoteInput.SinglePremiumTopUp1.ToString()
            .SPremTopUp2Mth = quoteInput.SinglePremiumTopUp2Mth.ToString()
            .SPremTopUp2 = quoteInput.SinglePremiumTopUp2.ToString()
            .SPremParSurr1Mth = quoteInput.SinglePremiumPartSurrender1Mth.ToString()
            .SPremParSurr1 = quoteInput.SinglePremiumPartSurrender1.ToString()
            .SPremParSurr2Mth = quoteInput.SinglePremiumPartSurrender2Mth.ToString()
            .SPremParSurr2 = quoteInput.SinglePremiumPartSurrender2.ToString()
            .SPremRegInc = quoteInput.SinglePremiumRegularIncome.ToString()
            ' Frequency 1 maps to 3 and 2 maps to 6. Any other value, including 0, maps to 12.
            Select Case quoteInput.SinglePremiumRegularIncomeFrequency
                Case 1
                    .SPremRegInc_Freq = 3
                Case 2
                    .SPremRegInc_Freq = 6
                Case Else
                    .SPremRegInc_Freq = 12
            End Select
            .SPremRegIncStartMth = quoteInput.SinglePremiumRegularIncomeBeginMth.ToString()
            .SPremRegIncEndMth = quoteInput.SinglePremiumRegularIncomeEndMth.ToString()
            .PartSurrs = quoteInput.BrokerCommissionCode
            .APM_Percentage = quoteInput.APMFundPercentage
            Select Case quoteInput.FundSelection
                Case Domain.Products.FKP.FundSelection.ApmDirect, Domain.Products.FKP.FundSelection.ApmFilter
                    .APM_Percentage = quoteInput.APMFundPercentage
                Case Domain.Products.FKP.FundSelection.InvestmentGroup, Domain.Products.FKP.FundSelection.IndividualFunds
                    ' Funds are appended, not replaced, so running SetupCalculator twice on one
                    ' calculator would add each fund twice.
                    For Each Fund In quoteInput.Funds
                        .Funds.Add(New MivoTec.FKPCalcEngine.Fund(Fund.type.ToString(), Fund.percentage))
                    Next
            End Select
        End With
    End Sub

    ' This function uses the calculator to calculate the relevant
    ' values for appropriate display on screen.
    Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.FKPCalcEngine.Calculator, quoteInput As Domain.Products.FKP.FKP_Input) As Domain.Products.FKP.FKP_Output
        Dim quoteOutput As New Domain.Products.FKP.FKP_Output
        ' The growth rate, cast to Short, is the first index into FVArrays and into every annuity
        ' array read below.
        Dim nGrowthRate As Short = CType(quoteInput.FundGrowthRate, Short)

        With quoteCalculator
            quoteOutput.SinglePremium = Misc.Utility.Round(.SinglePremium, 2)
            Dim years As Short = CType(.iNumberOfYears, Short)
            ' The maturity value is the fund value at year iNumberOfYears for the chosen growth
            ' rate, rounded to whole units. Annuity values are rounded to 2 places.
            quoteOutput.MaturityValue = Misc.Utility.Round(.FVArrays(nGrowthRate, years), 0)
            quoteOutput.ExtrasMaturityValue = Misc.Utility.Round(.FundRateChosenSPExtras, 0)
            quoteOutput.AnnuityValue = Misc.Utility.Round(.NoGuaranteeAnnuityLevel(nGrowthRate), 2)
            quoteOutput.ExtrasAnnuityValue = Misc.Utility.Round(.SPExtrasNoGuaranteeAnnuity(nGrowthRate), 2)
            quoteOutput.IndexedAnnuityValue = Misc.Utility.Round(.NoGuaranteeAnnuityInd(nGrowthRate).ToString.ToDouble, 2)
            quoteOutput.ExtrasIndexedAnnuityValue = Misc.Utility.Round(.SPExtrasAnnuityInd(nGrowthRate), 2)
            quoteOutput.IsNegativeFENTATIAFund = .NegativeFENTATIAFund
            quoteOutput.MinInvoked = .MinInvoked
            quoteOutput.MaxInvoked = .MaxInvoked
            quoteOutput.MaxRegularDrawdownValue = Misc.Utility.Round(.MaxRegularDrawdownAmt, 0)

            Dim lngYear As Int16
            Dim Type As Int16
            ' This copies years 0 to 99 for types 0 to 3. The output arrays must therefore hold at
            ' least 100 years and a 4 by 100 grid.
            For lngYear = 0 To 99
                quoteOutput.FinalRegularPremium(lngYear) = Misc.Utility.Round(.FinalRegularPremium(lngYear), 2)
                For Type = 0 To 3
                    ' Fund values are converted to Decimal without rounding, unlike the summary
                    ' figures above.
                    quoteOutput.FundValues(Type, lngYear) = CType(.FVArrays(Type, lngYear), Decimal)
                Next
            Next

            quoteOutput.GAF10K = .GAF10K

            quoteOutput.Cobe = .GetCOBE()
        End With

        Return quoteOutput
    End Function

    ' This function sets up the parameters of the calculator object, and
    ' then calculates a new quote.
    Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.FKPCalcEngine.Calculator,
                                      ByVal quoteInput As Domain.Products.FKP.FKP_Input,
                                      ByVal settings As Domain.Settings.ConfigSettings) As Domain.Products.FKP.FKP_Quote

        Dim quote As New Domain.Products.FKP.FKP_Quote
        Dim isValid As Boolean = True

        'Setup input
        quote.Input = quoteInput

        'Validate input
        If settings.ApplyBusinessRules Then
            quote.InputValidationResult = TalriLia.Products.FKP.FKP_Rules.IsValidQuoteInput(quoteInput)
            isValid = quote.InputValidationResult.IsValid
        End If

        ' An invalid input leaves Output and OutputValidationResult as Nothing, which Print relies
        ' on through AndAlso.
        If isValid Then
            ' Calculate premium/funds value.
            SetupCalculator(quoteCalculator, quoteInput)
            ' RunCalcCode depends on every value assigned by SetupCalculator just above.
            quoteCalculator.RunCalcCode()

            ' Update screen fields.
            quote.Output = GetQuoteOutput(quoteCalculator, quoteInput)

            ' do we have invalid negative FENTATIA fund.
            If settings.ApplyBusinessRules Then
                quote.OutputValidationResult = TalriLia.Products.FKP.FKP_Rules.IsValidQuoteOutput(quoteInput, quote.Output)
            End If
        End If

        Return quote
    End Function

    ' This function returns the calculator that is going to perform the quotation calculations.
    Private Shared Function GetCalculator(ByVal settings As Domain.Settings.ConfigSettings) As MivoTec.FKPCalcEngine.Calculator
        'declare the calcuator 
        Dim quoteCalculator As New MivoTec.FKPCalcEngine.Calculator

        quoteCalculator.RatesDBName = Path.GetFileName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBPath = Path.GetDirectoryName(settings.RatesDatabaseFile)
        quoteCalculator.RatesDBPassword = "<rates-db-password>"

        Return quoteCalculator
    End Function

#End Region

End Class
End Namespace

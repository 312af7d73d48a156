' Turns a GNR quote input into a calculated quote, and optionally a printed quote, by driving a
' MivoTec GNR calculation engine. Each public entry point builds a fresh calculator from the
' configured rates database. The private Calculate then optionally validates the input, loads
' every input value into the calculator, runs it, copies its results into a GNR_Output and
' optionally validates that output. Print reuses the same calculator instance for calculation and
' printing, so the print engine sees the state left by RunCalcCode. The calculator must be set up,
' then run, then read, in that order.
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.TalriLia.Products.GNR
Imports SyraNor.Quotes.QuotationXpress.Misc

Namespace GNR

    ''' <summary>
    ''' Stateless helper: every member is Shared and each call works on its own calculator, so
    ''' concurrent calls share no engine state.
    ''' </summary>
    Friend NotInheritable Class GNR_Handler

        ''' <summary>
        ''' Private constructor so the class cannot be instantiated; callers use the Shared methods
        ''' only.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function Calculate(ByVal quoteInput As GNR_Input, ByVal settings As ConfigSettings) As GNR_Quote
            ' A new calculator per call keeps values set by an earlier quote from leaking into
            ' this one.
            Dim quoteCalculator As MivoTec.GNRCalcEngine.Calculator = GetCalculator(settings)
            Return Calculate(quoteCalculator, quoteInput, settings)
        End Function

        ''' <summary>
        ''' Returns a print result that always carries the calculated quote. When business rules are
        ''' on and either validation fails, only the quote is returned, with no printing, so the
        ''' caller can inspect the validation results.
        ''' </summary>
        Public Shared Function Print(ByVal quoteInput As GNR_Input, ByVal brokerData As Broker, ByVal printInfo As PrintOptions, ByVal settings As ConfigSettings) As GNR_PrintOutput
            ' This initial instance is replaced in every branch below.
            Dim printOut As New GNR_PrintOutput

            ' The same calculator is kept and handed to the print engine, which can then read
            ' values computed by Calculate.
            Dim quoteCalculator As MivoTec.GNRCalcEngine.Calculator = GetCalculator(settings)
            Dim quoteOutput As GNR_Quote = Calculate(quoteCalculator, quoteInput, settings)
            If settings.ApplyBusinessRules Then
                ' Both results are only set when ApplyBusinessRules is on, which is why this check
                ' sits inside that branch.
                If quoteOutput.InputValidationResult.IsValid AndAlso quoteOutput.OutputValidationResult.IsValid Then
                    Dim printEngine As New BelveRa.PrintJob
                    printOut = printEngine.PrintQuoteGNR(quoteOutput, brokerData, printInfo, quoteCalculator)
                Else
                    printOut = New GNR_PrintOutput
                    printOut.Quote = quoteOutput
                End If
            Else
                Dim printEngine As New BelveRa.PrintJob
                printOut = printEngine.PrintQuoteGNR(quoteOutput, brokerData, printInfo, quoteCalculator)
            End If

            Return printOut
        End Function

        ''' <summary>
        ''' Copies the input onto the calculator's properties before RunCalcCode. Any property not
        ''' assigned on a path below keeps the value the new calculator was constructed with.
        ''' </summary>
        Private Shared Sub SetupCalculator(ByVal quoteCalculator As SyraNor.Quotes.MivoTec.GNRCalcEngine.Calculator, ByVal quoteInput As GNR_Input)

            quoteCalculator.IsRatedCalculation = False

            quoteCalculator.RecalculationMode = quoteInput.RecalculationMode

            ' -1 for a non-smoker matches the integer value of True in Visual Basic; any other
            ' case sends 0.
            If quoteInput.LifeAssured.IsNonSmoker Then
                quoteCalculator.NSmok = -1
            Else
                quoteCalculator.NSmok = 0
            End If

            ' Dates go to the engine as dd-MM-yyyy text, so 5 March 1980 becomes "05-03-1980".
            ' Reading .Value assumes a date is present.
            quoteCalculator.NumberAge = quoteInput.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
            quoteCalculator.sexind = quoteInput.LifeAssured.Gender.ToInt16

            quoteCalculator.DateStart = quoteInput.PolicyStartDate.Value.ToString("dd-MM-yyyy")
            ' Convert.ToInt16 throws if DurationCode is outside the Int16 range.
            quoteCalculator.AgeOrTerm = Convert.ToInt16(quoteInput.DurationCode)
            quoteCalculator.AgeAtRetirement = quoteInput.AgeAtRetirement
            quoteCalculator.PolicyTerm = quoteInput.PolicyTerm
            quoteCalculator.MaturityDate = quoteInput.MaturityDate

            ' Freq is the number of premium payments per year, so Quarterly gives 4. A frequency
            ' not listed leaves Freq unchanged.
            Select Case quoteInput.PremiumFrequency
                Case QuariNia.Products.GNR.PremiumFrequency.Monthly
                    quoteCalculator.Freq = 12
                Case QuariNia.Products.GNR.PremiumFrequency.Quarterly
                    quoteCalculator.Freq = 4
                Case QuariNia.Products.GNR.PremiumFrequency.Semi_Annually
                    quoteCalculator.Freq = 2
                Case QuariNia.Products.GNR.PremiumFrequency.Annually
                    quoteCalculator.Freq = 1
            End Select

            quoteCalculator.GuaranteedPeriod = quoteInput.GuaranteedPeriod
            quoteCalculator.Dynamic = quoteInput.IndexationRate.PercentToInt16
            quoteCalculator.Inflation = quoteInput.InflationRate.PercentToInt16

            quoteCalculator.Fundgrowth = CDbl(quoteInput.FundGrowthRateText.PercentToDecimal)
            quoteCalculator.GrowthSelection = quoteInput.FundGrowthGroup

            ' =======================================================================
            ' Single Premium
            ' =======================================================================
            quoteCalculator.RPrem = 0
            ' Both premiums are zeroed first, so only the single-premium branch below can send
            ' non-zero values.
            quoteCalculator.SPrem = 0
            ' Single-premium bases pass the single premium directly, and the basis amount goes to
            ' RPrem; no target is set on this path.
            If quoteInput.CalculationBasis = CalculationBasis.SinglePremium Or quoteInput.CalculationBasis = CalculationBasis.CashRefund_SinglePremium Then
                quoteCalculator.Pknown = 0
                quoteCalculator.SPrem = CDbl(quoteInput.SinglePremium)
                quoteCalculator.RPrem = CDbl(quoteInput.CalculationBasisAmount)
            Else
                ' Pknown is 2 for Escalating and 1 for Level. Any other premium type leaves Pknown
                ' untouched.
                If quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.Escalating Then
                    quoteCalculator.Pknown = 2
                ElseIf quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.Level Then
                    quoteCalculator.Pknown = 1
                End If

                ' For target-driven bases, the engine receives the amount as text and, through
                ' TargetWhat, which quantity the amount fixes.
                quoteCalculator.TargetAmount = quoteInput.CalculationBasisAmount.ToString

                ' Both final-fund-value variants map to 0. A basis not listed here leaves
                ' TargetWhat unset.
                Select Case quoteInput.CalculationBasis
                    Case QuariNia.Products.GNR.CalculationBasis.FinalFundValue
                        quoteCalculator.TargetWhat = 0
                    Case QuariNia.Products.GNR.CalculationBasis.FinalFundValue_Shortened
                        quoteCalculator.TargetWhat = 0
                    Case QuariNia.Products.GNR.CalculationBasis.GuaranteedAnnuityAmount
                        quoteCalculator.TargetWhat = 1
                    Case QuariNia.Products.GNR.CalculationBasis.RegularPremium
                        quoteCalculator.TargetWhat = 3
                End Select
            End If

            quoteCalculator.PaymentTerm = quoteInput.ShortenedPremiumPaymentTerm

            quoteCalculator.FENTATIA_Percentage = quoteInput.FENTATIAFundPercentage
            quoteCalculator.APM_Percentage = quoteInput.APMFundPercentage

            ' For the two FENTATIA/APM-style selections, only the percentage is sent. For selected
            ' or existing funds, each input fund is appended to the calculator's Funds list by
            ' type name and percentage. Other selections send neither.
            Select Case quoteInput.FundSelection.Value
                Case FundSelection.FENTATIA_APM, FundSelection.PremiumDifferences
                    quoteCalculator.AMP_Percentage = quoteInput.APMFundPercentage
                Case FundSelection.FENTATIA_APM_SelectedFunds, FundSelection.ExistingFunds
                    For Each inputFund As QuariNia.Fund In quoteInput.Funds
                        quoteCalculator.Funds.Add(New MivoTec.GNRCalcEngine.Fund(inputFund.type.ToString, inputFund.percentage))
                    Next
            End Select

            ' Assigned from the broker commission code as it stands.
            quoteCalculator.PartSurrs = quoteInput.BrokerCommissionCode

            quoteCalculator.WOP = quoteInput.WOPBenefit.HasBenefit
            quoteCalculator.WOPBenefit_Indexation = quoteInput.WOPBenefit.IndexationRate

            quoteCalculator.OccupationClass = quoteInput.LifeAssured.OccupationDetails.OccupationClass

            ' =======================================================================
            ' This is for the Base Unit Benefit.
            ' =======================================================================
            quoteCalculator.HasBUBenefit = quoteInput.BUBenefit.HasBenefit

            ' Base Unit benefit values are copied whether or not HasBUBenefit is set.
            quoteCalculator.BUBenefit_ClaimEndAge = quoteInput.BUBenefit.ClaimEndAge
            quoteCalculator.BUBenefit_DeferredPeriod = quoteInput.BUBenefit.DeferredPeriod

            ' The end age is only sent when CoverageEndAge yields a value for this life assured;
            ' otherwise the calculator keeps its own.
            If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).HasValue Then
                quoteCalculator.BUBenefit_EndAge = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value
            End If

            quoteCalculator.BUBenefit_PostClaimEscalation = quoteInput.BUBenefit.PostClaimEscalation
            quoteCalculator.BUBenefit_PreClaimIndexation = quoteInput.BUBenefit.PreClaimIndexation

            quoteCalculator.BUBenefit_StartAge = quoteInput.BUBenefit.StartAge
            quoteCalculator.BUBenefit_SumAssured = quoteInput.BUBenefit.SumAssured

            ' Rating loadings are passed only for rated quotes; an unrated quote leaves these
            ' calculator properties at their defaults.
            If quoteInput.IsRated Then
                quoteCalculator.PercentAddWOP = quoteInput.WOPBenefit.PercentAdd
                quoteCalculator.BUBenefit_PerMilleAdd = quoteInput.BUBenefit.PerMilleAdd
                quoteCalculator.BUBenefit_PercentAdd = quoteInput.BUBenefit.PercentAdd
                quoteCalculator.BUBenefit_PerMilleDur = quoteInput.BUBenefit.PerMilleDur
            End If
            ' =======================================================================

        End Sub

        ''' <summary>
        ''' Reads results after RunCalcCode, since the number of years and all arrays come from the
        ''' completed run. Money values are rounded to 2 decimals through Utility.Round.
        ''' </summary>
        Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.GNRCalcEngine.Calculator, ByVal quoteInput As GNR_Input) As GNR_Output
            Dim quoteOutput As New GNR_Output

            ' GrowthRate1 is the growth-rate index used as the first subscript of the projection
            ' arrays below, and NoOfYears is the term column.
            Dim GrowthRate1 As Int16 = CShort(quoteInput.FundGrowthRate)
            Dim NoOfYears As Int16 = CShort(quoteCalculator.iNumberOfYears)
            ' MaxDefCov is the last FVArrays row copied: rows 0 to 3 normally, but only rows 0 to
            ' 2 when a fund growth group above 0 is chosen.
            Dim MaxDefCov As Int16 = 3
            If quoteInput.FundGrowthGroup > 0 Then
                MaxDefCov = 2
            End If

            quoteOutput.CRKCategory = quoteInput.CRKCategory
            quoteOutput.SinglePremium = Utility.Round(quoteCalculator.SinglePremium, 2)
            ' Int drops the fractional part, rounding toward negative infinity, so 12345.99
            ' becomes 12345.
            quoteOutput.MaturityValue = CDec(Int(quoteCalculator.SVArrays(GrowthRate1, NoOfYears)))
            quoteOutput.Projected_AnnuityIndex_PremiumIndex = Utility.Round(quoteCalculator.Projected_AnnuityIndex_PremiumIndex(GrowthRate1), 2)
            quoteOutput.Projected_AnnuityLevel_PremiumIndex = Utility.Round(quoteCalculator.Projected_AnnuityLevel_PremiumIndex(GrowthRate1), 2)
            quoteOutput.GuaranteedAnnuity_PremiumIndex = Utility.Round(quoteCalculator.GuaranteedAnnuity_PremiumIndex(GrowthRate1), 2)

            quoteOutput.RegularPremium = Utility.Round(quoteCalculator.RegularPremium, 2)

            ' =======================================================================
            ' This is for the Base Unit Benefit.
            ' =======================================================================
            quoteOutput.BUBenefit.SumAssured = quoteCalculator.OutputBU_SumAssured
            ' =======================================================================

            quoteOutput.FundRateFENTATIAGuar = CDec(Int(quoteCalculator.FundRateFENTATIAGuar(0)))

            ' Flags the engine raised during the run are copied through unchanged.
            quoteOutput.WOPBenefit.HasBenefit = quoteCalculator.OutputWOP
            quoteOutput.NegativeFund = quoteCalculator.NegativeFENTATIAFund
            quoteOutput.BenefitIncreaseMin = quoteCalculator.BenefitIncreaseMin
            quoteOutput.MaxInvoked = quoteCalculator.MaxInvoked
            quoteOutput.MinInvoked = quoteCalculator.MinInvoked

            ' A cash-refund single-premium quote always reports no recalculation, whatever the
            ' engine says.
            If quoteInput.CalculationBasis = QuariNia.Products.GNR.CalculationBasis.CashRefund_SinglePremium Then
                quoteOutput.IsRecalculationInvoked = False
            Else
                quoteOutput.IsRecalculationInvoked = quoteCalculator.IsRecalculationInvoked
            End If

            ' For escalating premiums, the sum of premiums is reported as the engine's single
            ' premium; otherwise the engine sums the final premiums.
            If quoteInput.PremiumType = QuariNia.Products.GNR.PremiumType.Escalating Then
                quoteOutput.SumOfPremiums = Utility.Round(quoteCalculator.SinglePremium, 2)
            Else
                quoteOutput.SumOfPremiums = Utility.Round(quoteCalculator.CalcFinalSumOfPremiums(), 2)
            End If

            ' Copies 100 yearly entries, indices 0 to 99. For each year it takes the final regular
            ' premium and fund values for rows 0 to MaxDefCov, so both engine arrays must cover
            ' these bounds.
            For i As Short = 0 To 99
                quoteOutput.FinalRegularPremium(i) = Utility.Round(quoteCalculator.FinalRegularPremium(i), 2)

                For j As Short = 0 To MaxDefCov
                    quoteOutput.FundValues(j, i) = CDec(quoteCalculator.FVArrays(j, i))
                Next
            Next

            ' Taken from the calculator after the run rather than from the input.
            quoteOutput.BUBenefit.HasBenefit = quoteCalculator.HasBUBenefit
            quoteOutput.GAF10K = quoteCalculator.GAF10K

            ' Rounded to 2 decimals before being stored as Double.
            quoteOutput.GAF = CDbl(Utility.Round(quoteCalculator.GAF, 2))

            quoteOutput.Cobe = quoteCalculator.GetCobe()

            ' The guaranteed annuity rate and level-premium guaranteed annuity are reported only
            ' for a fund that is 100% FENTATIA; any other split reports 0.
            If quoteInput.FENTATIAFundPercentage = 100 Then
                quoteOutput.AnnuityRateFENTATIAGuar = Utility.Round(quoteCalculator.AnnuityRateFENTATIAGuar, 2)
                quoteOutput.GuaranteedAnnuity_PremiumLevel = Utility.Round(quoteCalculator.GuaranteedAnnuity_PremiumLevel, 2)
            Else
                quoteOutput.AnnuityRateFENTATIAGuar = 0
                quoteOutput.GuaranteedAnnuity_PremiumLevel = 0
            End If

            quoteOutput.MaturityValue_Guaranteed_PremiumLevel = Utility.Round(quoteCalculator.MaturityValue_Guaranteed_PremiumLevel, 2)
            quoteOutput.MaturityValue_Projected_PremiumLevel = Utility.Round(quoteCalculator.MaturityValue_Projected_PremiumLevel(GrowthRate1), 2)

            quoteOutput.Projected_AnnuityIndex_PremiumLevel = Utility.Round(quoteCalculator.Projected_AnnuityIndex_PremiumLevel(GrowthRate1), 2)
            quoteOutput.Projected_AnnuityLevel_PremiumLevel = Utility.Round(quoteCalculator.Projected_AnnuityLevel_PremiumLevel(GrowthRate1), 2)

            ' The guaranteed maturity value is read from the FVArrays row chosen by the engine's
            ' guaranteed growth-rate index, at the NoOfYears column.
            quoteOutput.MaturityValue_Guaranteed_PremiumIndexed = Utility.Round(quoteCalculator.FVArrays(CShort(quoteCalculator.GrowthRates.GuaranteedGrowthRateIndex), NoOfYears), 2)

            quoteOutput.EffectiveGrowthRate = quoteCalculator.GrowthRates.EffectiveCostGrowthRate.Value

            ' Reads growth-rate index 3 directly, not GrowthRate1, so this value does not follow
            ' the input growth rate.
            quoteOutput.ProjectedAnnuity_MaxIndexation = Utility.Round(quoteCalculator.Projected_AnnuityLevel_PremiumIndex(3), 2)

            Return quoteOutput
        End Function

        ''' <summary>
        ''' Always returns a quote carrying the input. With business rules on and invalid input, the
        ''' calculator is never run and Output stays as the new GNR_Quote left it. With rules off,
        ''' the input is treated as valid, and neither validation result is assigned.
        ''' </summary>
        Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.GNRCalcEngine.Calculator, ByVal quoteInput As GNR_Input, ByVal settings As ConfigSettings) As GNR_Quote
            Dim quoteOutput As New GNR_Quote

            Dim isInputValid As Boolean = True

            quoteOutput.Input = quoteInput

            If settings.ApplyBusinessRules Then
                quoteOutput.InputValidationResult = GNR_Rules.IsValidQuoteInput(quoteInput)
                isInputValid = quoteOutput.InputValidationResult.IsValid

            End If

            If isInputValid Then
                ' The order matters: inputs must be set before RunCalcCode, and GetQuoteOutput
                ' reads state that only exists after the run.
                SetupCalculator(quoteCalculator, quoteInput)

                quoteCalculator.RunCalcCode()

                quoteOutput.Output = GetQuoteOutput(quoteCalculator, quoteInput)

                If settings.ApplyBusinessRules Then
                    ' Output validation also receives the input, so rules can compare results
                    ' against what was requested.
                    quoteOutput.OutputValidationResult = GNR_Rules.IsValidQuoteOutput(quoteOutput.Output, quoteOutput.Input)
                End If
            End If


            Return quoteOutput
        End Function

        ''' <summary>
        ''' Points a new calculator at the rates database by splitting the configured path, so
        ''' D:\data\rates.db gives the name rates.db and the directory D:\data.
        ''' </summary>
        Private Shared Function GetCalculator(ByVal settings As ConfigSettings) As SyraNor.Quotes.MivoTec.GNRCalcEngine.Calculator
            Dim quoteCalculator As New SyraNor.Quotes.MivoTec.GNRCalcEngine.Calculator
            quoteCalculator.RatesDBName = System.IO.Path.GetFileName(settings.RatesDatabaseFile)
            quoteCalculator.RatesDBPath = System.IO.Path.GetDirectoryName(settings.RatesDatabaseFile)
            quoteCalculator.RatesDBPassword = "RATES_DB_PASSWORD"
            Return quoteCalculator
        End Function
    End Class

End Namespace

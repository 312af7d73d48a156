' Produces a GNB quote, and optionally its printed output, by driving an external calculation
' engine. Both public entry points build a fresh engine through GetCalculator and then call the
' private Calculate. Calculate validates the input when business rules are on and copies input
' fields onto the engine in SetupCalculator. It then runs the engine and copies the results back
' through GetQuoteOutput before validating them. Print passes the same engine instance to the
' print job, so printing sees the state left by the calculation run. SetupCalculator must run
' before RunCalcCode, and GetQuoteOutput only after it.
Option Explicit On
Option Infer On

Imports SyraNor.Quotes.MivoTec.GenCalcEngine
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Products
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.TalriLia.Products.GNB
Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods
Imports SyraNor.Quotes.QuotationXpress.Misc.Utility

Namespace GNB
    ''' <summary>
    ''' All members are Shared and the constructor is private, so the class only groups functions
    ''' and holds no per-instance state.
    ''' </summary>
    Friend NotInheritable Class GNB_Handler
        Private Sub New()
        End Sub

        '*********************************************************************
        '
        ' Purpose/Comments: This is the only method referenced outside of QuotationXpress (ASP.Net website layer)
        '
        '*********************************************************************
        Public Shared Function Calculate(ByVal quoteInput As GNB_Input, ByVal settings As ConfigSettings) As GNB_Quote  '40154
            ' A new engine is created for every call, so no calculation state carries over from
            ' one quote to the next.
            Dim quoteCalculator As MivoTec.GenCalcEngine.Calculator = GetCalculator(settings)
            Return Calculate(quoteCalculator, quoteInput, settings)
        End Function

        '*********************************************************************
        '
        ' Purpose/Comments: This is the only method referenced outside of QuotationXpress (ASP.Net website layer)
        '
        '*********************************************************************

        Public Shared Function Print(ByVal quoteInput As GNB_Input, ByVal brokerData As Broker, ByVal printInfo As PrintOptions, ByVal settings As ConfigSettings) As GNB_PrintOutput
            Dim quoteOutput As New GNB_PrintOutput

            ' Print keeps its own reference to the engine because PrintQuoteGNB needs the same
            ' instance that produced the quote.
            Dim quoteCalculator As MivoTec.GenCalcEngine.Calculator = GetCalculator(settings)
            Dim quote As GNB_Quote = Calculate(quoteCalculator, quoteInput, settings)
            If settings.ApplyBusinessRules Then
                ' With business rules on, printing happens only when both input and output are
                ' valid. Otherwise the result carries just the quote, so the caller can read its
                ' validation messages.
                If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
                    Dim quotePrintJob As New PrintJob
                    quoteOutput = quotePrintJob.PrintQuoteGNB(quote, brokerData, printInfo, quoteCalculator)
                Else
                    quoteOutput = New GNB_PrintOutput()
                    quoteOutput.Quote = quote
                End If
            Else
                ' With business rules off, the quote is printed whatever its validation state.
                Dim quotePrintJob As New PrintJob
                quoteOutput = quotePrintJob.PrintQuoteGNB(quote, brokerData, printInfo, quoteCalculator)
            End If
            Return quoteOutput
        End Function

        ''' <summary>
        ''' Copies the input onto the engine's properties. DateOfBirth and PolicyStartDate are read
        ''' through .Value, so both must be set, and the engine receives them as dd-MM-yyyy strings.
        ''' </summary>
        Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.GenCalcEngine.Calculator, ByVal quoteInput As GNB_Input)
            quoteCalculator.ProductType = quoteInput.ProductId
            quoteCalculator.NumberAge = quoteInput.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
            quoteCalculator.Sexind = ToInt16(quoteInput.LifeAssured.Gender)
            quoteCalculator.DateStart = quoteInput.PolicyStartDate.Value.ToString("dd-MM-yyyy")

            quoteCalculator.AgeOrTerm = CType(quoteInput.DurationCode, Int16)
            quoteCalculator.AgeAtRetirement = quoteInput.RetirementAge
            quoteCalculator.PolicyTerm = quoteInput.PolicyTerm
            quoteCalculator.MaturityDate = quoteInput.MaturityDate

            'Set payment frequency
            Select Case quoteInput.PremiumFrequency
                ' Freq is the number of premium payments per year. A frequency not listed here
                ' leaves Freq at whatever the engine already holds.
                Case QuariNia.Products.GNB.PremiumFrequency.Monthly
                    quoteCalculator.Freq = 12
                Case QuariNia.Products.GNB.PremiumFrequency.Quarterly
                    quoteCalculator.Freq = 4
                Case QuariNia.Products.GNB.PremiumFrequency.SemiAnnual
                    quoteCalculator.Freq = 2
                Case QuariNia.Products.GNB.PremiumFrequency.Annual
                    quoteCalculator.Freq = 1
            End Select

            quoteCalculator.GuaranteedPeriod = quoteInput.GuaranteedPeriod
            quoteCalculator.Dynamic = quoteInput.IndexationRate
            ' An empty or missing inflation text means zero inflation. Any other text goes through
            ' PercentToInt16 before being widened to Integer.
            If String.IsNullOrEmpty(quoteInput.InflationRate) Then
                quoteCalculator.Inflation = 0
            Else
                quoteCalculator.Inflation = CInt(PercentToInt16(quoteInput.InflationRate))
            End If

            quoteCalculator.Fundgrowth = PercentToDecimal(quoteInput.FundGrowthRateText)
            quoteCalculator.GrowthSelection = CType(quoteInput.FundGrowthGroup, Int16)
            ' Both premium fields are reset before the branch below, so only the premium chosen by
            ' the calculation basis carries a value.
            quoteCalculator.RPrem = "0"
            quoteCalculator.SPrem = "0"
            ' A single-premium basis gives the engine known premiums (Pknown 0, with SPrem from
            ' SinglePremium and RPrem from CalculationBasisAmount). Every other basis instead
            ' gives a target amount and a TargetWhat from which the engine derives the premium. In
            ' that case Pknown is 2 for Single and 1 for SemiRegular.
            If quoteInput.CalculationBasis = CalculationBasis.SinglePremium Then
                quoteCalculator.Pknown = 0
                quoteCalculator.SPrem = CType(quoteInput.SinglePremium.ToString, Double)
                quoteCalculator.RPrem = CType(quoteInput.CalculationBasisAmount.ToString, Double)
            Else
                ' A premium type that is neither Single nor SemiRegular leaves Pknown unset.
                If quoteInput.PremiumType = PremiumType.Single Then
                    quoteCalculator.Pknown = 2
                ElseIf quoteInput.PremiumType = PremiumType.SemiRegular Then
                    quoteCalculator.Pknown = 1
                End If
                quoteCalculator.TargetAmount = quoteInput.CalculationBasisAmount.ToString
                Select Case quoteInput.CalculationBasis
                    ' TargetWhat selects what the target amount means: 0 for a maturity value
                    ' (guaranteed or projected), 1 for a guaranteed annuity, 2 for a projected
                    ' level annuity and 3 for a projected indexed annuity. A basis not listed
                    ' leaves TargetWhat unchanged.
                    Case CalculationBasis.MaturityValueGuaranteedPremiumLevelAugmentation, CalculationBasis.MaturityValueProjectedPremiumLevelAugmentation
                        quoteCalculator.TargetWhat = 0
                    Case CalculationBasis.GuaranteedAnnuityPremiumLevelFENTATIA
                        quoteCalculator.TargetWhat = 1
                    Case CalculationBasis.ProjectedAnnuityLevelPremiumLevelFENTATIA
                        quoteCalculator.TargetWhat = 2
                    Case CalculationBasis.ProjectedAnnuityIndexPremiumLevelFENTATIA
                        quoteCalculator.TargetWhat = 3
                End Select
            End If
            ' Only two smoker statuses reach the engine: NonSmoker, or StandardSmoker for everyone
            ' else.
            If quoteInput.LifeAssured.IsNonSmoker Then
                quoteCalculator.SmokerStatus = Enumerators.SmokerStatusType.NonSmoker
            Else
                quoteCalculator.SmokerStatus = Enumerators.SmokerStatusType.StandardSmoker
            End If
            quoteCalculator.ShortenedPaymentTerm = CInt(quoteInput.ShortenedPremiumPaymentTerm.ToString())
            quoteCalculator.PartSurrs = quoteInput.BrokerCommissionCode
            quoteCalculator.Wop = quoteInput.WOPBenefit.HasBenefit  'set this before Business rule execution
            quoteCalculator.WOPBenefit_Indexation = CInt(quoteInput.WOPBenefit.IndexationRate)
            quoteCalculator.HasBU = quoteInput.BUBenefit.HasBenefit
            quoteCalculator.BU_ClaimEndAge = quoteInput.BUBenefit.ClaimEndAge
            quoteCalculator.BU_DeferredPeriod = CInt(quoteInput.BUBenefit.DeferredPeriod)
            ' BU_EndAge is written only when a coverage end age can be derived for this life
            ' assured. Otherwise the engine keeps its existing value.
            If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).HasValue Then quoteCalculator.BU_EndAge = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value
            quoteCalculator.OccupationClass = quoteInput.LifeAssured.OccupationDetails.OccupationClass
            quoteCalculator.BU_PostClaimEscalation = CInt(quoteInput.BUBenefit.PostClaimEscalation)
            quoteCalculator.BU_PreClaimIndexation = CInt(quoteInput.BUBenefit.PreClaimIndexation)
            quoteCalculator.BU_StartAge = quoteInput.BUBenefit.StartAge
            quoteCalculator.BU_SumAssured = quoteInput.BUBenefit.SumAssured  ' Exploring the possibilty of setting the modal Sum assured value for the output rather than getting the same value from the Input object
            quoteCalculator.RecalculationMode = quoteInput.RecalculationMode
            'Track component - VALBEREL_Phase2_5
            If quoteInput.IsRated Then
                ' Rating loadings apply only to a rated quote whose benefit is present, and only
                ' values above zero are written. A zero loading leaves the engine's own value in
                ' place.
                If quoteInput.WOPBenefit.HasBenefit Then
                    If quoteInput.WOPBenefit.PercentAdd > 0 Then quoteCalculator.PercentAddWOP = CInt(quoteInput.WOPBenefit.PercentAdd.ToString)
                End If
                If quoteInput.BUBenefit.HasBenefit Then
                    If quoteInput.BUBenefit.PercentAdd > 0 Then quoteCalculator.BU_PercentAdd = quoteInput.BUBenefit.PercentAdd
                    If quoteInput.BUBenefit.PerMilleAdd > 0 Then quoteCalculator.BU_PerMilleAdd = quoteInput.BUBenefit.PerMilleAdd
                    If quoteInput.BUBenefit.PerMilleDur > 0 Then quoteCalculator.BU_PerMilleDur = quoteInput.BUBenefit.PerMilleDur
                End If
            End If
        End Sub

        ''' <summary>
        ''' Reads the engine's results after RunCalcCode and copies them into a new output object,
        ''' rounding most monetary values to two decimals.
        ''' </summary>
        Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.GenCalcEngine.Calculator, ByVal quoteInput As GNB_Input) As GNB_Output
            Dim quoteOutput As New GNB_Output
            ' The fund growth rate, truncated to Int16, is the first index into the engine's
            ' projected-value arrays. All projected figures below are therefore taken at the
            ' growth rate the broker chose.
            Dim PROJGrowthValue As Int16 = CShort(quoteInput.FundGrowthRate)
            ' FundGroup is the upper bound of the fund rows copied below. It is 3 by default and 2
            ' when FundGrowthGroup is above zero. For example, FundGrowthGroup = 1 copies rows 0
            ' to 2 and leaves row 3 of FundValues at its default.
            Dim FundGroup As Int16 = 3
            If quoteInput.FundGrowthGroup > 0 Then
                FundGroup = 2
            End If

            quoteOutput.Bus_WOP_Prem = 0

            quoteOutput.SinglePremium = Round(quoteCalculator.SinglePremium, 2)
            quoteOutput.IsRecalculationInvoked = quoteCalculator.IsRecalculationInvoked

            ' The engine's number of years is the second array index, so maturity figures are read
            ' at the final policy year.
            Dim numberOfYears As Int16 = CShort(quoteCalculator.iNumberOfYears)
            ' Set the maturity value with the appropriate growth rate and number of years based on the choice made by the broker - High, Low or Projected. :1193
            quoteOutput.MaturityValue = Round(quoteCalculator.SVArrays(PROJGrowthValue, numberOfYears), 2)
            quoteOutput.Projected_AnnuityIndex_PremiumIndex = Round(quoteCalculator.Projected_AnnuityIndex_PremiumIndex(PROJGrowthValue), 2)
            quoteOutput.Projected_AnnuityLevel_PremiumIndex = Round(quoteCalculator.Projected_AnnuityLevel_PremiumIndex(PROJGrowthValue), 2)

            ' The guaranteed annuity is always read at index 0, independent of the chosen growth
            ' rate.
            quoteOutput.GuaranteedAnnuity_PremiumIndex = Round(quoteCalculator.GuaranteedAnnuity_PremiumIndex(CType(0, Short)), 2)
            ' The guaranteed maturity value uses the engine's own guaranteed growth index rather
            ' than PROJGrowthValue.
            quoteOutput.GuaranteedMaturityValue = Round(quoteCalculator.FvArrays(quoteCalculator.GrowthRates.GuaranteedGrowthRateIndex, numberOfYears), 2)

            quoteOutput.RegularPremium = Round(quoteCalculator.RegularPremium, 2)
            quoteOutput.AnnuityRateFENTATIAGuar = Round(quoteCalculator.AnnuityRateFENTATIAGuar, 2)
            quoteOutput.IsNegativeFund = quoteCalculator.IsNegativeFund
            quoteOutput.MaxInvoked = quoteCalculator.MaxInvoked
            quoteOutput.MinInvoked = quoteCalculator.MinInvoked
            ' Copies 100 yearly entries (indexes 0 to 99). FinalRegularPremium is rounded to two
            ' decimals, while FundValues is only converted to Decimal, unrounded.
            For i As Short = 0 To 99
                quoteOutput.FinalRegularPremium(i) = Round(quoteCalculator.FinalRegularPremium(i), 2)
                For j As Short = 0 To FundGroup '3 =guaranteed units,1=high units,2= low units
                    quoteOutput.FundValues(j, i) = CType(quoteCalculator.FvArrays(j, i), Decimal)
                Next
            Next
            quoteOutput.GAF10K = quoteCalculator.GAF10K
            ' GAF is rounded to two decimals and then stored as Double, while GAF10K is copied
            ' unchanged.
            quoteOutput.GAF = CDbl(Round(quoteCalculator.GAF, 2))
            quoteOutput.Cobe = quoteCalculator.GetCOBE()

            quoteOutput.BUBenefit.SumAssured = quoteCalculator.BU_SumAssured 'set this for any recalculation. 
            ' The benefit flags are echoed from the engine rather than the input, so the output
            ' reflects what the engine actually calculated with.
            quoteOutput.BUBenefit.HasBenefit = quoteCalculator.HasBU
            quoteOutput.WOPBenefit.HasBenefit = quoteCalculator.Wop
            quoteOutput.MaturityValue_Guaranteed_PremiumLevel = Round(quoteCalculator.MaturityValue_Guaranteed_PremiumLevel, 2)
            quoteOutput.MaturityValue_Projected_PremiumLevel = Round(quoteCalculator.MaturityValue_Projected_PremiumLevel(PROJGrowthValue), 2)
            quoteOutput.GuaranteedAnnuity_PremiumLevel = Round(quoteCalculator.GuaranteedAnnuity_PremiumLevel, 2)
            quoteOutput.Projected_AnnuityIndex_PremiumLevel = Round(quoteCalculator.Projected_AnnuityIndex_PremiumLevel(PROJGrowthValue), 2)
            quoteOutput.Projected_AnnuityLevel_PremiumLevel = Round(quoteCalculator.Projected_AnnuityLevel_PremiumLevel(PROJGrowthValue), 2)


            Return quoteOutput
        End Function

        ''' <summary>
        ''' The returned quote always carries the input. InputValidationResult and
        ''' OutputValidationResult are filled only when business rules are on.
        ''' </summary>
        Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.GenCalcEngine.Calculator,
                                            ByVal quoteInput As GNB_Input,
                                            ByVal settings As ConfigSettings) As GNB_Quote
            Dim quote As New GNB_Quote
            Dim isValid As Boolean = True

            quote.Input = quoteInput

            If settings.ApplyBusinessRules Then
                quote.InputValidationResult = GNB_Rules.IsValidQuoteInput(quoteInput)
                isValid = quote.InputValidationResult.IsValid
            End If

            ' This combination is blocked even with business rules off.
            If isValid AndAlso quoteInput.WOPBenefit.IndexationRate = QuariNia.Enums.WOPIndexation.TenPercent AndAlso quoteInput.LifeAssured.OccupationDetails.OccupationClass = 10 Then
                ' The message is attached to PolicyStartDate with code 111 and Error severity.
                ' Setting isValid to False stops the calculation below from running.
                Dim str_errmsg As String = "Aus technischen Gründen steht dieser Service zur Zeit nicht zur Verfügung.<br> Bitte versuchen Sie es zu einem späteren Zeitpunkt noch einmal. Wir bedanken uns für Ihr Verständnis.10-10"
                quote.InputValidationResult.IsValid = False
                quote.InputValidationResult.Messages.Add(New ValidationMessage("PolicyStartDate", 111, str_errmsg, ErrorSeverity.Error))
                isValid = False
            End If

            ' For invalid input, the quote is returned without an Output, so callers must check
            ' validation before reading results.
            If isValid Then
                SetupCalculator(quoteCalculator, quoteInput)
                quoteCalculator.RunCalcCode()


                quote.Output = GetQuoteOutput(quoteCalculator, quoteInput)

                If settings.ApplyBusinessRules Then
                    ' Output validation runs only on a calculated output and only with business
                    ' rules on.
                    quote.OutputValidationResult = GNB_Rules.IsValidQuoteOutput(quote.Output)
                End If
            End If

            Return quote
        End Function

        ''' <summary>
        ''' Builds a new engine and points it at the rates database from the settings, splitting the
        ''' configured file path into a file name and a directory.
        ''' </summary>
        Private Shared Function GetCalculator(ByVal settings As ConfigSettings) As MivoTec.GenCalcEngine.Calculator
            Dim quoteCalculator As New MivoTec.GenCalcEngine.Calculator()
            quoteCalculator.RatesDBName = IO.Path.GetFileName(settings.RatesDatabaseFile)
            quoteCalculator.RatesDBPath = IO.Path.GetDirectoryName(settings.RatesDatabaseFile)
            quoteCalculator.RatesDBPassword = "RATES_DB_PASSWORD"
            Return quoteCalculator
        End Function

    End Class
End Namespace

' Prices a GNP quote with an external calculation engine and can also render it to a PDF.
' Calculate creates a calculator set up with the rates database location. When business rules are
' on, it validates the input. SetupCalculator then pushes the input onto the calculator,
' RunCalcCode runs the engine, and GetQuoteOutput copies the engine's results into a GNP_Output.
' When the input asks for it, the projected maturity value is passed as a single premium into a
' GIR quote to obtain an annuity figure. Print uses one calculator instance for both calculation
' and printing, so the print job sees the engine state left by the calculation.
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace GNP

  Friend NotInheritable Class GNP_Handler

    ''' <summary>
    ''' The private constructor prevents instances; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "CALCULATION"

    ''' <summary>
    ''' Each call builds a new calculator through GetCalculator, so engine state never carries over
    ''' from an earlier quote; the work is done by the private overload.
    ''' </summary>
    Public Shared Function Calculate(ByVal quoteInput As GNP_Input _
                                     , ByVal settings As QuariNia.Settings.ConfigSettings _
                                     ) As GNP_Quote

      Dim quoteCalculator As MivoTec.GNPCalcEngine.Calculator = GetCalculator(settings)
      Return Calculate(quoteCalculator, quoteInput, settings)
    End Function

#End Region


#Region "PRINTING"

    ''' <summary>
    ''' The calculator is kept in a local variable rather than created inside Calculate because
    ''' PrintQuoteGNP is given that same instance after RunCalcCode has filled it. With business
    ''' rules on, a PDF is produced only when both input and output validation pass; otherwise the
    ''' returned GNP_PrintOutput carries just the quote, so the caller can read its validation
    ''' messages. With rules off, the quote is always printed.
    ''' </summary>
    Public Shared Function Print(ByVal quoteInput As GNP_Input, ByVal brokerData As QuariNia.Contacts.Broker, ByVal printInfo As QuariNia.Printing.PrintOptions, ByVal settings As QuariNia.Settings.ConfigSettings) As GNP_PrintOutput

      ' This initial instance is replaced in every branch below.
      Dim pdfOutput As New GNP_PrintOutput
      Dim quote As GNP_Quote
      Dim quoteCalculator As MivoTec.GNPCalcEngine.Calculator = GetCalculator(settings)

      quote = Calculate(quoteCalculator, quoteInput, settings)

      If settings.ApplyBusinessRules Then
        If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then
          Dim valberelPrint As New BelveRa.PrintJob
          pdfOutput = valberelPrint.PrintQuoteGNP(quote, brokerData, printInfo, quoteCalculator)
        Else
          pdfOutput = New GNP_PrintOutput
          pdfOutput.Quote = quote
        End If
      Else
        Dim valberelPrint As New BelveRa.PrintJob
        pdfOutput = valberelPrint.PrintQuoteGNP(quote, brokerData, printInfo, quoteCalculator)
      End If


      Return pdfOutput

    End Function

#End Region


#Region "HELPERS"

    ''' <summary>
    ''' Copies the quote input onto the engine's properties; it must run before RunCalcCode. Some
    ''' fields are written more than once, and the last write wins.
    ''' </summary>
    Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.GNPCalcEngine.Calculator, ByVal quoteInput As GNP_Input)

      ' Known defaults for the benefit amounts and the rating flag; later steps overwrite most of
      ' these, but WOP_PercentAdd stays zero unless the quote is rated.
      quoteCalculator.LifeCover_SumAssured = 0
      quoteCalculator.HasLCBenefit = False
      quoteCalculator.DisabilityBenefit_SumAssured = 0
      quoteCalculator.DisabilityBenefit_Term = 0
      quoteCalculator.WOP_PercentAdd = 0
      quoteCalculator.IsRatedCalculation = False


      quoteCalculator.RecalculationMode = quoteInput.RecalculationMode

      If quoteInput.LifeAssured.IsNonSmoker Then
        quoteCalculator.SmokerStatus = MivoTec.GNPCalcEngine.Enumerators.SmokerStatusType.NonSmoker
      Else
        quoteCalculator.SmokerStatus = MivoTec.GNPCalcEngine.Enumerators.SmokerStatusType.Smoker
      End If

      ' Both dates go to the engine as "dd-MM-yyyy" strings, and NumberAge receives the date of
      ' birth rather than an age. DateOfBirth and PolicyStartDate must have values, or .Value
      ' throws InvalidOperationException.
      quoteCalculator.NumberAge = quoteInput.LifeAssured.DateOfBirth.Value.ToString("dd-MM-yyyy")
      quoteCalculator.Gender = quoteInput.LifeAssured.Gender.ToInt16
      quoteCalculator.PolicyStartDate = quoteInput.PolicyStartDate.Value.ToString("dd-MM-yyyy")
      ' AgeOrTerm receives the numeric value of the DurationCode enum.
      quoteCalculator.AgeOrTerm = Convert.ToInt16(quoteInput.DurationCode)

      quoteCalculator.AgeAtRetirement = quoteInput.AgeAtRetirement
      quoteCalculator.PolicyTerm = quoteInput.PolicyTerm
      quoteCalculator.MaturityDate = quoteInput.MaturityDate

      ' Maps the frequency to payments per year: Monthly 12, Quarterly 4, SemiAnnually 2, Annually
      ' 1. Any other value leaves the calculator's Frequency unchanged.
      Select Case quoteInput.PremiumFrequency
        Case QuariNia.Enums.eFrequency.Monthly
          quoteCalculator.Frequency = 12
        Case QuariNia.Enums.eFrequency.Quarterly
          quoteCalculator.Frequency = 4
        Case QuariNia.Enums.eFrequency.SemiAnnually
          quoteCalculator.Frequency = 2
        Case QuariNia.Enums.eFrequency.Annually
          quoteCalculator.Frequency = 1
      End Select

      quoteCalculator.GuaranteedPeriod = quoteInput.GuaranteedPeriod
      quoteCalculator.LifeCover_SumAssured = Convert.ToDouble(quoteInput.LifeCoverBenefit.SumAssured)
      quoteCalculator.Overwrite_CI = quoteInput.CriticalIllnessBenefit.AllowToOverWrite
      quoteCalculator.Overwrite_CI_Amount = quoteInput.CriticalIllnessBenefit.OverWriteToValue
      quoteCalculator.HasLCBenefit = quoteInput.LifeCoverBenefit.HasBenefit
      quoteCalculator.HasCIBenefit = quoteInput.CriticalIllnessBenefit.HasBenefit
      quoteCalculator.HasDBBenefit = quoteInput.DisabilityBenefit.HasBenefit
      quoteCalculator.DisabilityBenefit_SumAssured = Convert.ToDouble(quoteInput.DisabilityBenefit.SumAssured)
      quoteCalculator.DisabilityBenefit_Term = quoteInput.DisabilityBenefit.Term

      quoteCalculator.IndexationRate = quoteInput.IndexationRate.PercentToInt16
      quoteCalculator.CIbenefit = quoteInput.CriticalIllnessBenefit.HasBenefit
      ' Null or empty inflation text is sent as 0 instead of being converted by PercentToInt16.
      If String.IsNullOrEmpty(quoteInput.InflationRate) Then
        quoteCalculator.InflationRate = 0
      Else
        quoteCalculator.InflationRate = quoteInput.InflationRate.PercentToInt16
      End If
      quoteCalculator.Fundgrowth = quoteInput.FundGrowthRateText.PercentToDecimal
      quoteCalculator.GrowthSelection = Convert.ToInt16(quoteInput.FundGrowthGroup)
      quoteCalculator.FENTATIA_Percentage = quoteInput.FENTATIAFundPercentage

      ' Both premiums are cleared so that only the one chosen by the basis below is nonzero.
      quoteCalculator.RPrem = Decimal.Zero
      quoteCalculator.SPrem = Decimal.Zero
      ' On a single basis, Pknown is 0 and CalculationBasisAmount goes to RPrem next to the single
      ' premium. On other bases, Pknown is 2 for EndOfTerm and 1 for EndOfCurrentPeriod. Any other
      ' premium type leaves Pknown unset.
      If quoteInput.CalculationBasis = CalculationBasis.Single Then
        quoteCalculator.Pknown = 0
        quoteCalculator.SPrem = quoteInput.SinglePremium
        quoteCalculator.RPrem = quoteInput.CalculationBasisAmount
      Else
        If quoteInput.PremiumType = PremiumType.EndOfTerm Then
          quoteCalculator.Pknown = 2
        ElseIf quoteInput.PremiumType = PremiumType.EndOfCurrentPeriod Then
          quoteCalculator.Pknown = 1
        End If

        ' The target amount is passed as a string. TargetWhat is 0 for both known-premium bases, 1
        ' for a desired projected benefit and 3 for a desired maturity value; any other basis
        ' leaves it unset.
        quoteCalculator.TargetAmount = quoteInput.CalculationBasisAmount.ToString

        Select Case quoteInput.CalculationBasis
          Case CalculationBasis.KnownWholePremium
            quoteCalculator.TargetWhat = 0
          Case CalculationBasis.KnownInstalments
            quoteCalculator.TargetWhat = 0
          Case CalculationBasis.DesiredProjectedBenefit
            quoteCalculator.TargetWhat = 1
          Case CalculationBasis.DesiredMaturityValue
            quoteCalculator.TargetWhat = 3
        End Select
      End If

      quoteCalculator.PaymentTerm = quoteInput.ShortenedPremiumPaymentTerm
      quoteCalculator.PartSurrs = quoteInput.BrokerCommissionCode
      quoteCalculator.WOP = quoteInput.WOPBenefit.HasBenefit
      quoteCalculator.WOPBenefit_Indexation = quoteInput.WOPBenefit.IndexationRate
      quoteCalculator.OccupationClass = quoteInput.LifeAssured.OccupationDetails.OccupationClass

      quoteCalculator.HasBUBenefit = quoteInput.BUBenefit.HasBenefit
      quoteCalculator.BUBenefit_ClaimEndAge = quoteInput.BUBenefit.ClaimEndAge
      quoteCalculator.BUBenefit_DeferredPeriod = quoteInput.BUBenefit.DeferredPeriod
      ' CoverageEndAge depends on the life assured. BUBenefit_EndAge is written only when it
      ' returns a value; otherwise the calculator keeps its current end age.
      If quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).HasValue Then
        quoteCalculator.BUBenefit_EndAge = quoteInput.BUBenefit.CoverageEndAge(quoteInput.LifeAssured).Value
      End If
      quoteCalculator.BUBenefit_PostClaimEscalation = quoteInput.BUBenefit.PostClaimEscalation
      quoteCalculator.BUBenefit_PreClaimIndexation = quoteInput.BUBenefit.PreClaimIndexation
      quoteCalculator.BUBenefit_StartAge = quoteInput.BUBenefit.StartAge
      quoteCalculator.BUBenefit_SumAssured = quoteInput.BUBenefit.SumAssured

      quoteCalculator.FENTATIA_Percentage = quoteInput.FENTATIAFundPercentage
      quoteCalculator.APM_Percentage = quoteInput.APMFundPercentage


      ' FundSelection must have a value. Fixed selections set the APM percentage. Blended
      ' selections add one engine Fund per input fund, built from the fund type's name and its
      ' percentage. Any other selection adds no funds.
      Select Case quoteInput.FundSelection.Value
        Case FundSelection.ConventionalFixed, FundSelection.UnitizedFixed
          quoteCalculator.APM_Percentage = quoteInput.APMFundPercentage
        Case FundSelection.Blended, FundSelection.MultipleBlended
          For Each theFund As QuariNia.Fund In quoteInput.Funds
            quoteCalculator.Funds.Add(New MivoTec.GNPCalcEngine.Fund(theFund.type.ToString, theFund.percentage))
          Next
      End Select


      quoteCalculator.IsRatedCalculation = False

      ' Rating loadings for each benefit are copied only for rated quotes. For unrated quotes,
      ' IsRatedCalculation stays False and the loading properties keep their existing values.
      If quoteInput.IsRated Then
        quoteCalculator.IsRatedCalculation = True
        quoteCalculator.LF_PerMilleAdd = quoteInput.LifeCoverBenefit.PerMilleAdd
        quoteCalculator.LF_PerMilleDur = quoteInput.LifeCoverBenefit.PerMilleDur
        quoteCalculator.LF_PercentAdd = quoteInput.LifeCoverBenefit.PercentAdd
        quoteCalculator.DB_PermilleAdd = quoteInput.DisabilityBenefit.PerMilleAdd
        quoteCalculator.DB_PermilleDur = quoteInput.DisabilityBenefit.PerMilleDur
        quoteCalculator.DB_PercentAdd = quoteInput.DisabilityBenefit.PercentAdd
        quoteCalculator.WOP_PercentAdd = quoteInput.WOPBenefit.PercentAdd
        quoteCalculator.BUBenefit_PerMilleAdd = quoteInput.BUBenefit.PerMilleAdd
        quoteCalculator.BUBenefit_PercentAdd = quoteInput.BUBenefit.PercentAdd
        quoteCalculator.BUBenefit_PerMilleDur = quoteInput.BUBenefit.PerMilleDur


        quoteCalculator.PercentAddCI = quoteInput.CriticalIllnessBenefit.PercentAdd
        quoteCalculator.PerMilleAddCI = quoteInput.CriticalIllnessBenefit.PerMilleAdd
        quoteCalculator.PerMilleDurCI = quoteInput.CriticalIllnessBenefit.PerMilleDur

        If quoteInput.BUBenefit.HasRatings Then
          quoteCalculator.BUBenefit_PercentAdd = quoteInput.BUBenefit.PercentAdd
          quoteCalculator.BUBenefit_PerMilleAdd = quoteInput.BUBenefit.PerMilleAdd
        End If

      End If

    End Sub


    ''' <summary>
    ''' Reads results from the engine and must only be called after RunCalcCode. NumNgrowth is the
    ''' input growth rate used as the growth index into SVArrays and the projection arrays.
    ''' CalcRound is the engine's year count, used as the time index. MaxRounds sets how many
    ''' FVArrays growth rows are copied: rows 0 to 3 by default, 0 to 2 when FundGrowthGroup is
    ''' positive.
    ''' </summary>
    Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.GNPCalcEngine.Calculator, ByVal quoteInput As GNP_Input) As GNP_Output

      Dim quoteOutput As New GNP_Output()
      Dim NumNgrowth As Int16
      Dim CalcRound As Int16
      Dim MaxRounds As Int16
      NumNgrowth = Convert.ToInt16(quoteInput.FundGrowthRate)
      CalcRound = Convert.ToInt16(quoteCalculator.iNumberOfYears)
      MaxRounds = 3
      If quoteInput.FundGrowthGroup > 0 Then
        MaxRounds = 2
      End If

      ' The single premium is rounded to whole units; the other monetary results are rounded to
      ' two decimals.
      quoteOutput.SinglePremium = Misc.Utility.Round(quoteCalculator.SinglePremium, 0)
      quoteOutput.MaturityValue = Misc.Utility.Round(quoteCalculator.SVArrays(NumNgrowth, CalcRound), 2)
      ' The 6 percent column is found through the engine's GrowthRates lookup, not through
      ' NumNgrowth.
      quoteOutput.MaturityValueAt6percent = Misc.Utility.Round(quoteCalculator.SVArrays(quoteCalculator.GrowthRates.Get6PercNetGrowthRateIndex(6), CalcRound), 2)
      quoteOutput.Projected_AnnuityIndex_PremiumIndex = Misc.Utility.Round(quoteCalculator.Projected_AnnuityIndex_PremiumIndex(NumNgrowth), 2)
      quoteOutput.Projected_AnnuityLevel_PremiumIndex = Misc.Utility.Round(quoteCalculator.Projected_AnnuityLevel_PremiumIndex(NumNgrowth), 2)
      quoteOutput.GuaranteedAnnuity_PremiumIndex = Misc.Utility.Round(quoteCalculator.GuaranteedAnnuity_PremiumIndex, 2)
      quoteOutput.RegularPremium = Misc.Utility.Round(quoteCalculator.RegularPremium, 2)
      quoteOutput.LifeCoverBenefit.HasBenefit = quoteInput.LifeCoverBenefit.HasBenefit
      quoteOutput.DisabilityBenefit.HasBenefit = quoteInput.DisabilityBenefit.HasBenefit
      quoteOutput.BUBenefit.HasBenefit = quoteInput.BUBenefit.HasBenefit
      quoteOutput.CriticalIllnessBenefit.HasBenefit = quoteInput.CriticalIllnessBenefit.HasBenefit

      quoteOutput.LifeCoverBenefit.SumAssured = Misc.Utility.Round(quoteCalculator.OutputLifeCover_SumAssured, 2)
      quoteOutput.DisabilityBenefit.SumAssured = Misc.Utility.Round(quoteCalculator.OutputDisabilityBenefit, 2)

      ' The BU and critical illness sums are copied without rounding.
      quoteOutput.BUBenefit.SumAssured = quoteCalculator.OutputBU_SumAssured

      quoteOutput.CriticalIllnessBenefit.SumAssured = quoteCalculator.OutputCriticalIllness

      quoteOutput.FundRateFENTATIAGuar = Misc.Utility.Round(quoteCalculator.FundRateFENTATIAGuar(0), 2)


      quoteOutput.IsNegativeFund = quoteCalculator.IsNegativeFund
      quoteOutput.WOPBenefit.HasBenefit = quoteCalculator.OutputWOP
      quoteOutput.IsNegativeFund = quoteCalculator.IsNegativeFund

      quoteOutput.BenefitIncreaseMin = quoteCalculator.BenefitIncreaseMin
      quoteOutput.BenefitDecreaseMax = quoteCalculator.BenefitDecreaseMax
      quoteOutput.OSOPFailInd = quoteCalculator.SOP_Fail_Ind

      quoteOutput.MaxInvoked = quoteCalculator.MaxInvoked
      quoteOutput.MinInvoked = quoteCalculator.MinInvoked
      quoteOutput.IsRecalculationInvoked = quoteCalculator.IsRecalculationInvoked

      If quoteInput.PremiumType = PremiumType.EndOfTerm Then  'Sum of all premiums
        ' An EndOfTerm premium reports the engine's single premium as the total; other premium
        ' types ask the engine to compute the final sum.
        quoteOutput.SumOfPremiums = Misc.Utility.Round(quoteCalculator.SinglePremium, 2)
      Else
        quoteOutput.SumOfPremiums = Misc.Utility.Round(quoteCalculator.CalcFinalSumOfPremiums(), 2)
      End If

      ' Copies a fixed 100-year horizon, z = 0 to 99. FundValues holds growth rows by year, so
      ' with FundGrowthGroup 1, rows 0, 1 and 2 are filled for each year, which is 300 values.
      For z As Short = 0 To 99
        quoteOutput.FinalRegularPremium(z) = Misc.Utility.Round(quoteCalculator.FinalRegularPremium(z), 2)

        For y As Short = 0 To MaxRounds
          quoteOutput.FundValues(y, z) = Convert.ToDecimal(quoteCalculator.FVArrays(y, z))
        Next y
      Next z

      quoteOutput.GAF10K = quoteCalculator.GAF10K
      quoteOutput.GAF = Convert.ToDouble(Misc.Utility.Round(quoteCalculator.GAF, 2))
      quoteOutput.Cobe = quoteCalculator.GetCOBE
      ' Replaces the critical illness flag copied from the input earlier with the engine's own
      ' flag.
      quoteOutput.CriticalIllnessBenefit.HasBenefit = quoteCalculator.HasCIBenefit
      ' Guaranteed annuity rates are reported only for a fund that is 100 percent FENTATIA, otherwise
      ' zero.
      If quoteInput.FENTATIAFundPercentage = 100 Then
        quoteOutput.AnnuityRateFENTATIAGuar = Misc.Utility.Round(quoteCalculator.GuaranteedAnnuity_PremiumIndex, 2)
        quoteOutput.GuaranteedAnnuity_PremiumLevel = Misc.Utility.Round(quoteCalculator.GuaranteedAnnuity_PremiumLevel, 2)
      Else
        quoteOutput.AnnuityRateFENTATIAGuar = Decimal.Zero
        quoteOutput.GuaranteedAnnuity_PremiumLevel = Decimal.Zero
      End If
      ' Guaranteed values use the engine's GuaranteedGrowthRateIndex. Projected values use the
      ' input growth index NumNgrowth.
      quoteOutput.MaturityValue_Guaranteed_PremiumLevel = Misc.Utility.Round(quoteCalculator.MaturityValue_Projected_PremiumLevel(quoteCalculator.GrowthRates.GuaranteedGrowthRateIndex), 2)
      quoteOutput.MaturityValue_Projected_PremiumLevel = Misc.Utility.Round(quoteCalculator.MaturityValue_Projected_PremiumLevel(NumNgrowth), 2)
      quoteOutput.Projected_AnnuityIndex_PremiumLevel = Misc.Utility.Round(quoteCalculator.Projected_AnnuityIndex_PremiumLevel(NumNgrowth), 2)
      quoteOutput.Projected_AnnuityLevel_PremiumLevel = Misc.Utility.Round(quoteCalculator.Projected_AnnuityLevel_PremiumLevel(NumNgrowth), 2)
      quoteOutput.MaturityValue_Guaranteed_PremiumIndexed = Misc.Utility.Round(quoteCalculator.FVArrays(quoteCalculator.GrowthRates.GuaranteedGrowthRateIndex, CalcRound), 2)
      quoteOutput.BUBenefit.SumAssured = quoteCalculator.BUBenefit_SumAssured

      Return quoteOutput

    End Function

    ''' <summary>
    ''' The returned quote always carries the input. Output is filled only when the calculator
    ''' actually ran. With business rules off, neither validation step runs here.
    ''' </summary>
    Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.GNPCalcEngine.Calculator, ByVal quoteInput As GNP_Input, ByVal settings As QuariNia.Settings.ConfigSettings) As GNP_Quote

      Dim quote As New GNP_Quote

      Dim runCalculator As Boolean = True
      quote.Input = quoteInput

      If settings.ApplyBusinessRules Then
        quote.InputValidationResult = TalriLia.Products.GNP.GNP_Rules.IsValidQuoteInput(quoteInput)
        runCalculator = quote.InputValidationResult.IsValid
      End If

      ' Ten percent WOP indexation with occupation class 10 is rejected, reported against
      ' PolicyStartDate with code 111.
      If runCalculator AndAlso quoteInput.WOPBenefit.IndexationRate = QuariNia.Enums.WOPIndexation.TenPercent AndAlso quoteInput.LifeAssured.OccupationDetails.OccupationClass = 10 Then
        Dim strMessage As String = "Aus technischen Gründen steht dieser Service zur Zeit nicht zur Verfügung.<br> Bitte versuchen Sie es zu einem späteren Zeitpunkt noch einmal. Wir bedanken uns für Ihr Verständnis.10-10"
        quote.InputValidationResult.IsValid = False
        quote.InputValidationResult.Messages.Add(New QuariNia.Validation.ValidationMessage("PolicyStartDate", 111, strMessage, QuariNia.Validation.ErrorSeverity.Error))
        runCalculator = False
      End If

      If runCalculator Then

        ' The order matters: the engine must be fully configured before RunCalcCode, and
        ' GetQuoteOutput reads values that exist only after the run.
        SetupCalculator(quoteCalculator, quoteInput)

        quoteCalculator.RunCalcCode()

        quote.Output = GetQuoteOutput(quoteCalculator, quoteInput)

        If settings.ApplyBusinessRules Then
          ' Output validation receives both the output and the input, so its rules can compare
          ' results against what was requested.
          quote.OutputValidationResult = TalriLia.Products.GNP.GNP_Rules.IsValidQuoteOutput(quote.Output, quote.Input)
        End If

        ' The GIR annuity is attempted only when the input requests it and the GNP output passed
        ' validation. The GNP maturity value becomes the GIR single premium. An invalid GIR quote
        ' leaves the annuity fields as they are.
        If quoteInput.IsGIRAnnuityRequired AndAlso quote.OutputValidationResult.IsValid Then
          Try
            Dim gir_quote As QuariNia.Products.GIR.GIR_Quote
            gir_quote = Products.GIR.GIR_Handler.Calculate(GetGIRQuoteInput(quote), settings)
            If gir_quote.InputValidationResult.IsValid AndAlso gir_quote.OutputValidationResult.IsValid Then
              quote.Output.isValidGIRAnnuity = True
              quote.Output.projectedAnnuity_GIR = gir_quote.Output.InitialPayment
            End If
          Catch ex As Exception
            ' Debug.WriteLine produces output only in builds where the DEBUG symbol is defined.
            Debug.WriteLine("GR_Handler.GNP: " & ex.ToString)
            quote.Output.isValidGIRAnnuity = False
            quote.Output.projectedAnnuity_GIR = Decimal.Zero
          End Try
        End If

      End If

      Return quote

    End Function


    ''' <summary>
    ''' Splits the configured rates database path into a file name and a folder; for example,
    ''' "C:\data\rates.mdb" gives "rates.mdb" and "C:\data".
    ''' </summary>
    Private Shared Function GetCalculator(settings As QuariNia.Settings.ConfigSettings) As MivoTec.GNPCalcEngine.Calculator
      Dim calculator As New MivoTec.GNPCalcEngine.Calculator

      calculator.RatesDBName = IO.Path.GetFileName(settings.RatesDatabaseFile)
      calculator.RatesDBPath = IO.Path.GetDirectoryName(settings.RatesDatabaseFile)
      calculator.RatesDBPassword = "RATES_DB_PASSWORD"

      Return calculator
    End Function

    ''' <summary>
    ''' Builds an immediate-annuity input starting at retirement, using the GNP parties and the same
    ''' policy start date.
    ''' </summary>
    Private Shared Function GetGIRQuoteInput(gnpQuote As QuariNia.Products.GNP.GNP_Quote) As QuariNia.Products.GIR.GIR_Input

      Dim result As New QuariNia.Products.GIR.GIR_Input()
      gnpQuote.Input.PolicyOwner.CopyData(result.PolicyOwner)
      gnpQuote.Input.LifeAssured.CopyData(result.LifeAssured)

      result.PolicyStartDate = gnpQuote.Input.PolicyStartDate

      ' With AgeAtMaturity, the birth date is set to the start date minus AgeAtRetirement, so the
      ' GIR life is exactly that age at the start date. Otherwise the real birth date is moved
      ' back by RetirementAgeOrTerm years. For example, a life aged 40 with a 25-year term becomes
      ' 65 at the start date.
      If gnpQuote.Input.DurationCode = QuariNia.Products.GNP.Duration.AgeAtMaturity Then
        result.LifeAssured.DateOfBirth = gnpQuote.Input.PolicyStartDate.Value.AddYears(-gnpQuote.Input.AgeAtRetirement)
      Else
        result.LifeAssured.DateOfBirth = gnpQuote.Input.LifeAssured.DateOfBirth.Value.AddYears(-gnpQuote.Input.RetirementAgeOrTerm)
      End If

      ' Read-only properties and allowed dates are derived from the input as built so far, so they
      ' must come after the person data and start date have been copied.
      TalriLia.Products.GIR.GIR_Rules.SetupReadOnlyProperties(result)
      result.AllowedDates = TalriLia.Products.GIR.GIR_Rules.AllowedDates(result)


      ' The annuity is priced on a known single premium equal to the GNP maturity value, using the
      ' conventional fixed immediate growth group, the standard fund and no commission.
      result.CalculationBasis = MivoTec.ObtaTec.VALBEREL_RATES.KNOWN_BASIS.KB_SINGLE_PREMIUM
      result.CalculationBasisAmount = gnpQuote.Output.MaturityValue

      result.FundGrowthGroup = MivoTec.ObtaTec.VALBEREL_RATES.GROWTH_GROUP.GG_CONVENTIONAL_FIXED_IMMEDIATE
      result.FundId = MivoTec.ObtaTec.VALBEREL_RATES.FUND_ID.FI_STANDARD
      result.Sofort = QuariNia.Products.GIR.eMaturityDateOption.Custom

      ' The retirement date is taken from the GIR rules' default for the input assembled above.
      result.QuoteRetirementDate = TalriLia.Products.GIR.GIR_Rules.DefaultRetirementDate(result)

      result.BrokerCommissionCode = MivoTec.ObtaTec.VALBEREL_RATES.COMMISSION_CODE.CC_No_Comm
      Return result

    End Function


#End Region


  End Class

End Namespace

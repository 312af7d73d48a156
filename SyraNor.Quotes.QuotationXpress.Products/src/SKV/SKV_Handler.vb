#Region " Imports "

Imports SyraNor.Quotes.QuotationXpress.Misc
Imports SyraNor.Quotes.MivoTec.SKVCalcEngine
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Printing
Imports SyraNor.Quotes.TalriLia.Products.SKV

#End Region

Namespace SKV

  ''' -----------------------------------------------------------------------------
  ''' Project		 : QuotationXpress
  ''' Class		   : QuotationXpress.Products.SKV.SKV_Handler
  ''' 
  ''' ----------------------------------------------------------------------------- 
  ''' <summary>
  ''' This is single point entry for SKV Product related calculations and printing
  ''' </summary>
  ''' <remarks>
  ''' </remarks>
  ''' -----------------------------------------------------------------------------
  Friend NotInheritable Class SKV_Handler

    ''' <summary>
    ''' Only shared members are exposed; the private constructor prevents instances.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Single Point entry for calculate "
    ''' <summary>
    ''' Single Point entry for calculate
    ''' CalcUI call this method for calculation
    ''' If business rules are applied and the rules are NOT broken then proceed with calculation
    ''' Else set the output null
    ''' </summary>
    ''' <param name="quoteInput">Contains the input values for calculation</param>
    ''' <returns>Quotation details</returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Calculate(ByVal quoteInput As SKV_Input, ByVal settings As ConfigSettings) As SKV_Quote

      ' Create VALBEREL Calculator instance and setup configured settings
      Dim quoteCalculator As MivoTec.SKVCalcEngine.Calculator = GetCalculator(settings)

      ' Perform the calculation
      Return Calculate(quoteCalculator, quoteInput, settings)

    End Function
#End Region 'End of SinglePointEntryForCalculate

#Region "Single Point entry for print "
    ''' <summary>
    ''' Single Point entry for print 
    ''' Calcui call this method when the user want the result in a printable format(PDF)
    ''' If the business rules are applied and if it is valid then 
    ''' proceed to print with actual logic.Else set the output PrintOutput as empty object.
    ''' </summary>
    ''' <param name="quoteInput">Contains the input values for a quotation</param>
    ''' <param name="brokerData">Contains members about broker information for a particular quotation</param>
    ''' <param name="printInfo">Contains the members print specific information for a quotation</param>
    ''' <returns>Print information for a quotation</returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function Print(ByVal quoteInput As SKV_Input, ByVal brokerData As Broker, ByVal printInfo As PrintOptions, ByVal settings As ConfigSettings) As SKV_PrintOutput

      Dim printOutput As New SKV_PrintOutput

      ' Create VALBEREL Calculator instance and setup configured settings
      Dim quoteCalculator As MivoTec.SKVCalcEngine.Calculator = GetCalculator(settings)

      ' Perform the calculation
      Dim quote As SKV_Quote = Calculate(quoteCalculator, quoteInput, settings)

      ' With business rules off, the document is printed from whatever the calculation returned,
      ' without any validation.
      If settings.ApplyBusinessRules Then

        ' AndAlso is needed: OutputValidationResult is only assigned once the input has passed
        ' validation, so it must not be read when the input check failed.
        If quote.InputValidationResult.IsValid AndAlso quote.OutputValidationResult.IsValid Then

          ' Setup the isContractBondAmount and isLLDB flags which are dependent on business logic
          SetupCalculatorForPrinting(quoteCalculator, quote)

          ' Create a new print job and print quote
          Dim printJob As New BelveRa.PrintJob
          ' The same calculator that ran the calculation is passed in, so the print job works from
          ' its calculated state and the flags set just above.
          printOutput = printJob.PrintQuoteSKV(quote, brokerData, printInfo, quoteCalculator)

        Else

          'Make the calculated output as empty and set the input
          printOutput = New SKV_PrintOutput
          ' When validation fails, no document is produced; the caller gets a print output
          ' carrying only the quote, so it can still read the validation results.
          printOutput.Quote = quote

        End If

      Else

        'Setup the isContractBondAmount and isLLDB flags which are dependent on business logic
        SetupCalculatorForPrinting(quoteCalculator, quote)

        'Create a new print job and print quote
        Dim printJob As New BelveRa.PrintJob()
        printOutput = printJob.PrintQuoteSKV(quote, brokerData, printInfo, quoteCalculator)

      End If

      Return printOutput
    End Function
#End Region

#Region " Complex property translation methods "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Setup Calculator Properties as per the parameters provided 
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Shared Sub SetupCalculator(ByVal quoteCalculator As MivoTec.SKVCalcEngine.Calculator, ByVal quoteInput As SKV_Input)

      If quoteInput.IsDualLife Then
        quoteCalculator.lifeind = 1
      Else
        quoteCalculator.lifeind = 0
      End If

      ' The policy start date and life 1's birth date are read with .Value and no HasValue check,
      ' so an empty value throws here. With business rules off, nothing checks them beforehand.
      quoteCalculator.commdate = quoteInput.PolicyStartDate.Value

      ' Convert.ToInt16 throws if the value lies outside -32768 to 32767. The same applies to
      ' every Int16 conversion below.
      quoteCalculator.Calculationbasis = Convert.ToInt16(quoteInput.CalculationBasis)

      quoteCalculator.dob1 = quoteInput.LifeAssured1.DateOfBirth.Value

      ' Gender "0" maps to 0. Any other value, including an empty string, maps to 1.
      If quoteInput.LifeAssured1.Gender = "0" Then
        quoteCalculator.sex1 = 0
      Else
        quoteCalculator.sex1 = 1
      End If

      ' A non-smoker is sent as 1 and a smoker as 0.
      If quoteInput.LifeAssured1.IsNonSmoker Then
        quoteCalculator.smk1 = 1
      Else
        quoteCalculator.smk1 = 0
      End If

      quoteCalculator.Option1 = Convert.ToInt16(quoteInput.Life1CoverOption)

      If quoteInput.LifeAssured2.DateOfBirth.HasValue Then
        quoteCalculator.dob2 = quoteInput.LifeAssured2.DateOfBirth.Value
      Else
        ' Life 2's birth date can be empty on a single-life quote. The engine field takes a plain
        ' Date, so the same fixed date is passed whenever no value is given.
        quoteCalculator.dob2 = New Date(1000, 1, 1)
      End If

      If quoteInput.LifeAssured2.Gender = "0" Then
        ' The engine's sex2 stores the opposite of what it is given, so "0" is sent as 1 and life
        ' 2 is held as 0, as life 1 is.
        quoteCalculator.sex2 = 1
      Else
        quoteCalculator.sex2 = 0
      End If

      If quoteInput.LifeAssured2.IsNonSmoker Then
        quoteCalculator.smk2 = 1
      Else
        quoteCalculator.smk2 = 0
      End If

      quoteCalculator.Option2 = Convert.ToInt16(quoteInput.Life2CoverOption)

      ' The basis amount is always sent as monprem, whatever CalculationBasis is selected.
      quoteCalculator.monprem = Decimal.ToDouble(quoteInput.CalculationBasisAmount)

      quoteCalculator.PolTerm = Convert.ToInt16(quoteInput.PolicyTerm)

      If quoteInput.HasWholeOfLifeCover Then
        quoteCalculator.wol = 1
      Else
        quoteCalculator.wol = 0
      End If

      quoteCalculator.Freq = Convert.ToInt16(quoteInput.PremiumFrequency)

      quoteCalculator.index = Convert.ToInt16(quoteInput.IndexationRateCode)

      ' Only commission code "KP" sets PartSurrs to "12". Every other code sends "0". The engine
      ' takes this value as a string.
      If quoteInput.BrokerCommissionCode = QuariNia.Enums.CommissionOptions.KP Then
        quoteCalculator.PartSurrs = "12"
      Else
        quoteCalculator.PartSurrs = "0"
      End If

      quoteCalculator.ratiot1 = CDbl(quoteInput.Life1TotalBenefitsRatio)

      quoteCalculator.ratios1 = CDbl(quoteInput.Life1SeriousIllnessRatio)

      quoteCalculator.ratiol1 = CDbl(quoteInput.Life1LifeCoverRatio)

      quoteCalculator.sasi1 = Decimal.ToDouble(quoteInput.Life1SumAssuredSeriousIllness)

      quoteCalculator.salf1 = Decimal.ToDouble(quoteInput.Life1SumAssuredLifeCover)

      quoteCalculator.OccupationClass1 = Convert.ToInt16(quoteInput.LifeAssured1.OccupationDetails.OccupationClass)

      If quoteInput.HasLLDBLife1 Then
        quoteCalculator.LLDB1 = 1
      Else
        quoteCalculator.LLDB1 = 0
      End If

      If quoteInput.HasLife1CDB Then
        quoteCalculator.CDB1 = 1
      Else
        quoteCalculator.CDB1 = 0
      End If

      quoteCalculator.CDBsa1 = Decimal.ToDouble(quoteInput.Life1SumAssuredCDB)

      If quoteInput.HasWaiverOfPremium Then
        quoteCalculator.wopind = 1
      Else
        quoteCalculator.wopind = 0
      End If

      quoteCalculator.ratiot2 = CDbl(quoteInput.Life2TotalBenefitsRatio)

      quoteCalculator.ratios2 = CDbl(quoteInput.Life2SeriousIllnessRatio)

      quoteCalculator.RatioL2 = CDbl(quoteInput.Life2LifeCoverRatio)

      quoteCalculator.sasi2 = Decimal.ToDouble(quoteInput.Life2SumAssuredSeriousIllness)

      quoteCalculator.salf2 = Decimal.ToDouble(quoteInput.Life2SumAssuredLifeCover)

      quoteCalculator.OccupationClass2 = Convert.ToInt16(quoteInput.LifeAssured2.OccupationDetails.OccupationClass)

      If quoteInput.HasLLDBLife2 Then
        quoteCalculator.LLDB2 = 1
      Else
        quoteCalculator.LLDB2 = 0
      End If

      If quoteInput.HasLife2CDB Then
        quoteCalculator.CDB2 = 1
      Else
        quoteCalculator.CDB2 = 0
      End If

      quoteCalculator.CDBsa2 = Decimal.ToDouble(quoteInput.Life2SumAssuredCDB)

      quoteCalculator.loadlifeper = CDbl(quoteInput.Life1Percent)

      quoteCalculator.loadlifemill = CDbl(quoteInput.Life1PerMille)

      quoteCalculator.loadlifemillyears = CDbl(quoteInput.Life1MillYears)

      quoteCalculator.loadsiper = CDbl(quoteInput.Life1SeriousIllnessPercent)

      quoteCalculator.loadlifeper2 = CDbl(quoteInput.Life2Percent)

      quoteCalculator.loadlifemill2 = CDbl(quoteInput.Life2PerMille)

      quoteCalculator.loadlifemillyears2 = CDbl(quoteInput.Life2MillYears)

      quoteCalculator.loadsiper2 = CDbl(quoteInput.Life2SeriousIllnessPercent)

      quoteCalculator.loadwopper = CDbl(quoteInput.Life1WOPPercent)

      quoteCalculator.loadCDBper = CDbl(quoteInput.Life1CDBPercent)

      ' Only set for dual life. Otherwise the field keeps the value of the freshly created
      ' calculator, because GetCalculator builds a new one on every call.
      If quoteInput.IsDualLife Then
        quoteCalculator.loadCDBper2 = CDbl(quoteInput.Life2CDBPercent)
      End If

    End Sub
#End Region

#Region "Extract Calculated data from Calculator class to SKV_Output"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Extract Calculated data from Calculator class to SKV_Output
    ''' </summary>
    ''' <param name="quoteCalculator"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Shared Function GetQuoteOutput(ByVal quoteCalculator As MivoTec.SKVCalcEngine.Calculator) As SKV_Output

      Dim quoteOutput As New SKV_Output

      quoteOutput.Life1SumAssuredCDB = Utility.Round(quoteCalculator.OutputCDBFirstLifeAmount, 2)

      quoteOutput.Life2SumAssuredCDB = Utility.Round(quoteCalculator.OutputCDBSecondLifeAmount, 2)

      ' With cover option 2, the life cover sum is always reported as 2000, whatever the engine
      ' returned in Lifesa1.
      If quoteCalculator.Option1 = 2 Then
        quoteOutput.Life1SumAssuredLifeCover = Convert.ToDecimal(2000)
      Else
        quoteOutput.Life1SumAssuredLifeCover = Utility.Round(quoteCalculator.Lifesa1, 2)
      End If

      quoteOutput.Life1SumAssuredSeriousIllness = Utility.Round(quoteCalculator.Sisa1, 2)

      If quoteCalculator.Option2 = 2 Then
        quoteOutput.Life2SumAssuredLifeCover = Convert.ToDecimal(2000)
      Else
        quoteOutput.Life2SumAssuredLifeCover = Utility.Round(quoteCalculator.Lifesa2, 2)
      End If

      quoteOutput.Life2SumAssuredSeriousIllness = Utility.Round(quoteCalculator.Sisa2, 2)

      quoteOutput.CalculatedPremium = Utility.Round(quoteCalculator.Outprem, 2)

      quoteOutput.MinPremiumWholeOfLifeCheck = quoteCalculator.WOLMinPremCheck

      quoteOutput.IncTermCheck = quoteCalculator.IncTermCheck

      quoteOutput.WOLBothCheck = quoteCalculator.WOLbothCheck

      quoteOutput.PlanTermInYears = quoteCalculator.TermYears

      ' Premium and CalculatedPremium hold the same rounded Outprem value.
      quoteOutput.Premium = Utility.Round(quoteCalculator.Outprem, 2)

      quoteOutput.Life1SumAssuredLLDB = Utility.Round(quoteCalculator.OutputLLDBFirstLifeAmount, 2)

      quoteOutput.Life2SumAssuredLLDB = Utility.Round(quoteCalculator.OutputLLDBSecondLifeAmount, 2)

      quoteOutput.LoadedPremium = Utility.Round(quoteCalculator.LoadedPrem, 2)

      quoteOutput.MinTermCheck = quoteCalculator.MinTermCheck

      quoteOutput.Cobe = quoteCalculator.GetCobe()

      Return quoteOutput

    End Function
#End Region

  
#Region "Calculate "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Perform calculation after validating the input
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Shared Function Calculate(ByVal quoteCalculator As MivoTec.SKVCalcEngine.Calculator, ByVal quoteInput As SKV_Input, ByVal settings As ConfigSettings) As SKV_Quote

      ' Starts True so that, with business rules off, the calculation always runs, and neither
      ' validation result is assigned.
      Dim areValid As Boolean = True

      Dim quote As New SKV_Quote

      'Set the input values
      quote.Input = quoteInput

      'Check if rules apply
      If settings.ApplyBusinessRules Then

        quote.InputValidationResult = SKV_Rules.IsValidQuoteInput(quoteInput)
        areValid = quote.InputValidationResult.IsValid

      End If

      'Calculate
      If areValid Then

        'Set up the Calculator
        SetupCalculator(quoteCalculator, quoteInput)

        'Raise the calculate
        quoteCalculator.Calculate()

        'Get the output from completed calculation
        quote.Output = GetQuoteOutput(quoteCalculator)

        'Check if rules apply 
        If settings.ApplyBusinessRules Then

          ' Output rules get the input as well, because some checks depend on the choices that
          ' produced the figures.
          quote.OutputValidationResult = SKV_Rules.IsValidQuoteOutput(quoteInput, quote.Output)

        End If

      End If

      Return quote

    End Function
#End Region 'end of Calculate()

#Region "SetupCalculatorForPrinting "
    ''' <summary>
    ''' Set up the Calculator for printing.
    ''' </summary>
    ''' <param name="quoteCalculator"></param>
    ''' <param name="quote"></param>
    ''' <remarks></remarks>
    Private Shared Sub SetupCalculatorForPrinting(ByVal quoteCalculator As MivoTec.SKVCalcEngine.Calculator, ByVal quote As SKV_Quote)

      'Set Boolean values Final
      quoteCalculator.gbCDB1AsAmount = quote.Input.HasLife1CDB
      quoteCalculator.gbCDB2AsAmount = quote.Input.HasLife2CDB

      ' CDBsa1 and LLDB1 are read back from the calculator, so this must run after
      ' SetupCalculator. A positive CDB sum with LLDB set forces the amount flag even when
      ' HasLife1CDB is False.
      If quoteCalculator.LLDB1 = 1 AndAlso quoteCalculator.CDBsa1 > 0 Then
        quoteCalculator.gbCDB1AsAmount = True
      End If

      If quoteCalculator.LLDB2 = 1 AndAlso quoteCalculator.CDBsa2 > 0 Then
        quoteCalculator.gbCDB2AsAmount = True
      End If

    End Sub
#End Region 'end of SetupCalculatorForPrinting

#Region "Get Calculator "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Initialize and configure the calculator as required.
    ''' </summary>
    ''' <param name="settings">Contains the required settings for 
    ''' initializing and configuring the calculator</param>
    ''' <returns>Configured Calculator ready for use.</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Shared Function GetCalculator(ByVal settings As ConfigSettings) As MivoTec.SKVCalcEngine.Calculator

      ' A new engine instance per call means no inputs or results carry over from one quote to the
      ' next.
      Dim newCalculator As New MivoTec.SKVCalcEngine.Calculator

      ' Setup rates database
      newCalculator.RatesDBName = IO.Path.GetFileName(settings.RatesDatabaseFile)
      ' The configured full path is split for the engine. For example, C:\Rates\skv.mdb gives the
      ' name skv.mdb and the directory C:\Rates.
      newCalculator.RatesDBPath = IO.Path.GetDirectoryName(settings.RatesDatabaseFile)
      newCalculator.RatesDBPassword = "<RatesDatabasePassword>"

      Return newCalculator

    End Function
#End Region

  End Class
End Namespace

' Projects a single-premium investment to a retirement age and turns the result into annuity and
' illustration figures. Callers set inputs through pass-through properties that write into a Quote
' object, call RunCalcCode, then read results through read-only properties and the recordset
' builders. RunCalcCode prepares the quote and checks the requested regular drawdown.
' CalculateQuote then loads the rates and, for each growth-rate slot, runs a plain single-premium
' projection and a projection with top-ups, partial surrenders and regular income; both write into
' the shared Results object. CalcFinalValues converts the term-end fund values into annuity
' amounts and a yield figure, and CalcIllusSA fills an illustrative sum table. The table builders
' and the annuity loop assume four growth slots, indexes 0 to 3.
Imports log4net
Imports System.Reflection
Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports SyraNor.Quotes.MivoTec.FKPCalcEngine.Enumerators

Public Class Calculator
  ''' <summary>
  ''' Holds the inputs. Every settable property below reads or writes a field of this object, so it
  ''' must exist before any property is used; the constructor creates it through Initialize.
  ''' </summary>
  Private _Quote As Quote
  ''' <summary>
  ''' Holds the rate tables and the database settings. It is indexed by year through its default
  ''' property in both projections, and it supplies GrowthRates.
  ''' </summary>
  Private _Rates As Rates
  ''' <summary>
  ''' Written by the calculation routines. The read-only result properties return whatever it
  ''' currently holds, so they only reflect a calculation after RunCalcCode has returned.
  ''' </summary>
  Private _Results As Results
  ''' <summary>
  ''' Shared logger keyed on the declaring type. RunCalcCode uses it for entry, exit and timing
  ''' messages.
  ''' </summary>
  Protected Shared log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

  '===============================================================
  ' New Stuph for .Net
  '===============================================================
#Region "Properties"
  ''' <summary>
  ''' Like most input properties here, this forwards straight to a Quote field with no checks.
  ''' Inputs are only used when RunCalcCode runs, so setting one afterwards leaves existing results
  ''' unchanged.
  ''' </summary>
  Public Property APM_Percentage() As Double
    Get
      Return _Quote.APMPercentage
    End Get
    Set(ByVal Value As Double)
      _Quote.APMPercentage = Value
    End Set
  End Property

  Public Property Funds() As System.Collections.Generic.List(Of Fund)
    Get
      Funds = _Quote.Funds
    End Get
    Set(ByVal Value As System.Collections.Generic.List(Of Fund))
      _Quote.Funds = Value
    End Set
  End Property

  Public Property Product() As Short
    Get
      Product = _Quote.mvarProduct
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarProduct = Value
    End Set
  End Property

  ''' <summary>
  ''' Holds either a plain age or a date of birth. CalcAgeBasedTerm tells them apart by a dash or by
  ''' an eight-character length.
  ''' </summary>
  Public Property NumberAge() As String
    Get
      NumberAge = _Quote.iNumberAge
    End Get
    Set(ByVal vNumberAge As String)
      _Quote.iNumberAge = vNumberAge
    End Set
  End Property

  Public Property NSmok() As Short
    Get
      ' The Boolean comparison converts to Short, so a non-smoker reads as -1 and a smoker as 0.
      NSmok = (_Quote.Client.SmokerStatus = enumSmokerStatus.NON_SMOKER)
    End Get
    Set(ByVal Value As Short)
      ' Any non-zero value, not only -1, marks the client as a non-smoker.
      If Value Then
        _Quote.Client.SmokerStatus = enumSmokerStatus.NON_SMOKER
      Else
        _Quote.Client.SmokerStatus = enumSmokerStatus.Smoker
      End If
    End Set
  End Property

  Public Property DateStart() As String
    Get
      DateStart = _Quote.mvarDateStart
    End Get
    Set(ByVal Value As String)
      _Quote.mvarDateStart = Value
    End Set
  End Property

  Public Property Pknown() As Short
    Get
      Pknown = _Quote.mvarPKnown
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarPKnown = Value
    End Set
  End Property

  Public Property RetAge() As String
    Get
      RetAge = _Quote.mvarRetAge
    End Get
    Set(ByVal Value As String)
      _Quote.mvarRetAge = Value
    End Set
  End Property

  Public Property Freq() As Short
    Get
      Freq = _Quote.mvarFreq
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarFreq = Value
    End Set
  End Property

  Public Property SPrem() As String
    Get
      SPrem = _Quote.mvarSPrem
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPrem = Value
    End Set
  End Property


  '===================

  Public Property SPremTopUp1() As String
    Get
      SPremTopUp1 = _Quote.mvarSPremTopUp1
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremTopUp1 = Value
    End Set
  End Property

  Public Property SPremTopUp2() As String
    Get
      SPremTopUp2 = _Quote.mvarSPremTopUp2
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremTopUp2 = Value
    End Set
  End Property

  Public Property SPremTopUp1Mth() As String
    Get
      SPremTopUp1Mth = _Quote.mvarSPremTopUp1Mth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremTopUp1Mth = Value
    End Set
  End Property

  Public Property SPremTopUp2Mth() As String
    Get
      SPremTopUp2Mth = _Quote.mvarSPremTopUp2Mth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremTopUp2Mth = Value
    End Set
  End Property

  '==================


  Public Property SPremParSurr1() As String
    Get
      SPremParSurr1 = _Quote.mvarSPremParSurr1
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremParSurr1 = Value
    End Set
  End Property

  Public Property SPremParSurr2() As String
    Get
      SPremParSurr2 = _Quote.mvarSPremParSurr2
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremParSurr2 = Value
    End Set
  End Property

  Public Property SPremParSurr1Mth() As String
    Get
      SPremParSurr1Mth = _Quote.mvarSPremParSurr1Mth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremParSurr1Mth = Value
    End Set
  End Property

  Public Property SPremParSurr2Mth() As String
    Get
      SPremParSurr2Mth = _Quote.mvarSPremParSurr2Mth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremParSurr2Mth = Value
    End Set
  End Property

  '=======================================

  Public Property SPremRegInc() As String
    Get
      SPremRegInc = _Quote.mvarSPremRegInc
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremRegInc = Value
    End Set
  End Property

  Public Property SPremRegIncStartMth() As String
    Get
      SPremRegIncStartMth = _Quote.mvarSPremRegIncStartMth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremRegIncStartMth = Value
    End Set
  End Property

  Public Property SPremRegIncEndMth() As String
    Get
      SPremRegIncEndMth = _Quote.mvarSPremRegIncEndMth
    End Get
    Set(ByVal Value As String)
      _Quote.mvarSPremRegIncEndMth = Value
    End Set
  End Property

  Public Property SPremRegInc_Freq() As Short
    Get
      SPremRegInc_Freq = _Quote.mvarSPremRegInc_Freq
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarSPremRegInc_Freq = Value
    End Set
  End Property

  '=======================================
  Public Property Rateind() As String
    Get
      Rateind = _Quote.mvarRateind
    End Get
    Set(ByVal Value As String)
      _Quote.mvarRateind = Value
    End Set
  End Property

  ''' <summary>
  ''' Held as a percentage. RunRegDrawdownValidation22 divides it by 100, and
  ''' GrowthRates.GetGrowthRateIndex maps it to the growth slot read by FundRateChosen, FinalAnnuity
  ''' and GetFundGrowthIndex.
  ''' </summary>
  Public Property Fundgrowth() As Double
    Get
      Return _Quote.mvarfundgrowth
    End Get
    Set(ByVal Value As Double)
      _Quote.mvarfundgrowth = Value
    End Set
  End Property

  Public Property AgeOrTerm() As Short
    Get
      AgeOrTerm = _Quote.mvarAgeOrTerm
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarAgeOrTerm = Value
    End Set
  End Property


  Public Property PaymentTerm() As String
    Get
      PaymentTerm = _Quote.mvarPaymentTerm

    End Get
    Set(ByVal Value As String)
      _Quote.mvarPaymentTerm = Value
    End Set
  End Property


  ''' <summary>
  ''' Holds a CommissionOptions value. GetSPDeallocation turns it into the allocation multiplier
  ''' applied to the premium and to top-ups, and GetCOBE passes it to the rates lookup.
  ''' </summary>
  Public Property PartSurrs() As CommissionOptions
    Get
      PartSurrs = _Quote.PartSurrs
    End Get
    Set(ByVal Value As CommissionOptions)
      _Quote.PartSurrs = Value
    End Set
  End Property

  '----FM Charge
  Public ReadOnly Property FundMgmtFeePercent() As Double
    Get
      ' The charge is stored as a fraction. A charge of 0.0075 gives 0.75 here and 7.5 from the
      ' per-1000 property; both are rounded to two places with halves away from zero.
      FundMgmtFeePercent = Math.Round((_Quote.FundManagementCharge * 100), 2, MidpointRounding.AwayFromZero)
    End Get
  End Property

  Public ReadOnly Property FundMgmtFeePercentPer1000() As Double
    Get
      FundMgmtFeePercentPer1000 = Math.Round((_Quote.FundManagementCharge * 1000), 2, MidpointRounding.AwayFromZero)
    End Get
  End Property

  '----------------------
  Public Property InitialCommissionPercentage() As Double
    Get
      InitialCommissionPercentage = _Quote.mvarInitialCommissionPercentage
    End Get
    Set(ByVal Value As Double)
      _Quote.mvarInitialCommissionPercentage = Value
    End Set
  End Property

  Public Property RenewalCommissionPercentage() As Double
    Get
      RenewalCommissionPercentage = _Quote.mvarRenewalCommissionPercentage
    End Get
    Set(ByVal Value As Double)
      _Quote.mvarRenewalCommissionPercentage = Value
    End Set
  End Property

  '-----------------------------------------------------------

  Public Property SP_No_PolFee() As Boolean
    Get
      SP_No_PolFee = _Quote.mvarSP_No_PolFee
    End Get
    Set(ByVal Value As Boolean)
      _Quote.mvarSP_No_PolFee = Value
    End Set
  End Property

  '===============================================================
  ' FENTATIA Stuph
  '===============================================================

  Public Property DepotRate() As String
    Get
      DepotRate = _Quote.mvarDepotRate
    End Get
    Set(ByVal Value As String)
      _Quote.mvarDepotRate = Value
    End Set
  End Property

  Public Property PDOAmnt() As String
    Get
      PDOAmnt = _Quote.mvarPDOAmnt
    End Get
    Set(ByVal Value As String)
      _Quote.mvarPDOAmnt = Value
    End Set
  End Property

  '===============================================================
  'End of New Stuph for .Net
  '===============================================================

  Public Property TargetWhat() As Short
    Get
      TargetWhat = _Quote.mvarTargetWhat
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarTargetWhat = Value
    End Set
  End Property

  Public Property TargetAmount() As String
    Get
      TargetAmount = _Quote.mvarTargetAmount
    End Get
    Set(ByVal Value As String)
      _Quote.mvarTargetAmount = Value
    End Set
  End Property

  Public Property GrowthSelection() As Short
    Get
      GrowthSelection = _Quote.mvarGrowthSelection
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarGrowthSelection = Value
    End Set
  End Property

#Region " Out of Place Stuff "

  '----------------------------------------------------
  ' At the end of the old QUOTE calc routine, there were what I can
  ' only assume were left over Property Let statements.
  ' But, since they have no Property Get associated with them, I am
  ' unsure whether they are properties or not.  As such, we provide properties

  Public Property FENTATIA_Percentage() As Double
    Get
      FENTATIA_Percentage = _Quote.mvarFENTATIA_Percentage
    End Get
    Set(ByVal Value As Double)
      _Quote.mvarFENTATIA_Percentage = Value
    End Set
  End Property

  Public Property Overwrite_CI() As Short
    Get
      Overwrite_CI = _Quote.mvarOverwrite_CI
    End Get
    Set(ByVal Value As Short)
      _Quote.mvarOverwrite_CI = Value
    End Set
  End Property

  Public Property Overwrite_CI_Amount() As Double
    Get
      Overwrite_CI_Amount = _Quote.mvarOverwrite_CI_Amount
    End Get
    Set(ByVal Value As Double)
      _Quote.mvarOverwrite_CI_Amount = Value
    End Set
  End Property

  ''' <summary>
  ''' Written only from the default growth slot's extras projection. It is true if the fund went
  ''' below zero in any month.
  ''' </summary>
  Public ReadOnly Property SPremNegFund() As Boolean
    Get
      SPremNegFund = _Results.SP_NegFundValues
    End Get
  End Property

  ''' <summary>
  ''' Both drawdown results come from RunRegDrawdownValidation22, which runs before the projections
  ''' inside RunCalcCode.
  ''' </summary>
  Public ReadOnly Property MaxRegularDrawdownAmt() As Double
    Get
      MaxRegularDrawdownAmt = _Results.SP_MaxRegularDrawdownAmt
    End Get
  End Property

  Public ReadOnly Property RegularDrawdownAmtValidFlag() As Boolean
    Get
      RegularDrawdownAmtValidFlag = _Results.SP_ValidRegularDrawdownAmt
    End Get
  End Property

#End Region 'no place for this stuff, but made it anyway :-|

  Public ReadOnly Property ExampleYear() As Double
    Get
      ' Two thirds of the term, truncated: a 10-year term gives Int(6.67) = 6, and a 15-year term
      ' gives 10.
      ExampleYear = Int(_Results.iTermYear * (2 / 3))
    End Get
  End Property

  Public ReadOnly Property ExampleFundValue() As Double
    Get
      ' Fund value in ExampleYear at the default growth slot. Total_FundValue takes the year first
      ' and the rate index second.
      ExampleFundValue = _Results.Total_FundValue(ExampleYear, GrowthRates.DefaultGrowthRateIndex)
    End Get
  End Property

  Public ReadOnly Property ExampleRenewalCosts() As Double
    Get
      ' Adds the guarantee charge to the fund management charge for ExampleYear. GuaranteeCharge
      ' is written from an array the projection never fills, so this equals the charge amount
      ' alone.
      ExampleRenewalCosts = TotalRenewalCosts(ExampleYear)
    End Get
  End Property

#Region "Array Stuff"

  ''' <summary>
  ''' This is the default property, so calc(rate, year) works. The arguments are passed on in the
  ''' other order, because Total_FundValue takes the year first. GetFundTable and GetAnnuityTable
  ''' read through it for slots 0 to 3.
  ''' </summary>
  Default Public ReadOnly Property FVArrays(ByVal InterestRate As Integer, ByVal iYear As Integer) As Double
    Get
      Return _Results.Total_FundValue(iYear, InterestRate)
    End Get
  End Property

  ''' <summary>
  ''' The Ex variants read the projection with top-ups, partial surrenders and regular income rather
  ''' than the plain single-premium one.
  ''' </summary>
  Public ReadOnly Property FVArraysEx(ByVal InterestRate As Short, ByVal iYear As Short) As Double
    Get
      FVArraysEx = _Results.Total_FundValueExtra(iYear, InterestRate)
    End Get
  End Property

  '======================================
  Public ReadOnly Property SVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double
    Get
      SVArrays = _Results.Total_SurrenderValue(iYear, InterestRate)
    End Get
  End Property

  Public ReadOnly Property SVArraysEx(ByVal InterestRate As Short, ByVal iYear As Short) As Double
    Get
      SVArraysEx = _Results.Total_SurrenderValueExtra(iYear, InterestRate)
    End Get
  End Property


#End Region

#Region "Summary Stuff"
  Public ReadOnly Property iNumberOfYears() As Integer
    Get
      ' CalcFinalValues sets this to the policy term. GetFundTable and GetExtraFundTable produce
      ' one row per year up to it.
      iNumberOfYears = _Results.iTermYear
    End Get
  End Property

  Public ReadOnly Property dPremiumsPA() As Double
    Get
      ' Always 0. The projections here use only the single premium, top-ups and withdrawals.
      dPremiumsPA = 0.0#
    End Get
  End Property

#End Region

#Region "Table Stuff"

  Public ReadOnly Property ReductionInGrowth(ByVal iYear As Short) As Double
    Get
      ' Fund management charge taken in each year at the default growth slot, summed month by
      ' month in SinglePremiumFundCalculation.
      ReductionInGrowth = _Results.FundPercRedAmt(iYear)
    End Get
  End Property

  Public ReadOnly Property AnnualGrowth(ByVal iYear As Short) As Double
    Get
      ' Gross growth credited in each year at the default growth slot, before the charge is taken
      ' off.
      AnnualGrowth = _Results.FundGrowthAmt(iYear)
    End Get
  End Property

  ''' <summary>
  ''' Bonus, SurrenderPenalty, AdminFee, RenewalCosts, BidOfferSpread and RiskChargeAnnual all
  ''' return 0 for any year passed.
  ''' </summary>
  Public ReadOnly Property Bonus(ByVal iYear As Short) As Double
    Get
      Bonus = 0
    End Get
  End Property

  Public ReadOnly Property SurrenderPenalty(ByVal iYear As Short) As Double
    Get
      SurrenderPenalty = 0
    End Get
  End Property

  '------------------
  Public ReadOnly Property AdminFee(ByVal iYear As Short) As Double
    Get
      AdminFee = 0
    End Get
  End Property

  Public ReadOnly Property InitialCosts(ByVal iYear As Short) As Double
    Get
      ' Year 1 holds the part of the premium not allocated to the fund; later years come out as
      ' zero.
      InitialCosts = _Results.InitialCostsInYear(iYear)
    End Get
  End Property

  Public ReadOnly Property InitialCostsTotal() As Double
    Get
      ' Only year 1 carries initial costs, so reading year 1 gives the total.
      InitialCostsTotal = _Results.InitialCostsInYear(1)
    End Get
  End Property

  Public ReadOnly Property RenewalCosts(ByVal iYear As Short) As Double
    Get
      RenewalCosts = 0
    End Get
  End Property

  '------------------
  '--------
  Public ReadOnly Property BidOfferSpread(ByVal iYear As Short) As Double
    Get
      BidOfferSpread = 0
    End Get
  End Property

  Public ReadOnly Property RiskChargeAnnual(ByVal iYear As Short) As Double
    Get
      RiskChargeAnnual = 0
    End Get
  End Property

  Public ReadOnly Property GuaranteedChargeAnnual(ByVal iYear As Short) As Double
    Get
      GuaranteedChargeAnnual = _Results.GuaranteeCharge(iYear)
    End Get
  End Property
  '--------


  Public ReadOnly Property TotalRenewalCosts(ByVal iYear As Short) As Double
    Get
      ' GuaranteeCharge comes from an array that SinglePremiumFundCalculation leaves at zero, so
      ' this sum equals the yearly fund management charge.
      TotalRenewalCosts = _Results.GuaranteeCharge(iYear) + _Results.FundPercRedAmt(iYear)
    End Get
  End Property

  Public ReadOnly Property NoGuaranteeAnnuityInd(ByVal Intrate As Short) As Double
    Get
      ' Each annuity property floors the stored amount at zero, so a negative final fund shows as
      ' 0 rather than as a negative income.
      NoGuaranteeAnnuityInd = SharedFunctionality.MaxDouble(_Results.AnnuityIndLife(Intrate), 0)
    End Get
  End Property

  Public ReadOnly Property NoGuaranteeAnnuityLevel(ByVal Intrate As Short) As Double
    Get
      NoGuaranteeAnnuityLevel = SharedFunctionality.MaxDouble(_Results.AnnuityLevelLife(Intrate), 0)
    End Get
  End Property

  Public ReadOnly Property SPExtrasNoGuaranteeAnnuity(ByVal Intrate As Short) As Double
    Get
      Dim Result As Double = _Results.SP_ExtrasNonGuarAnnuityLife(Intrate)
      Return SharedFunctionality.MaxDouble(Result, 0)
    End Get
  End Property

  Public ReadOnly Property FiveYearAnnCertain(ByVal Intrate As Short) As Double
    Get
      FiveYearAnnCertain = 0
    End Get
  End Property

  Public ReadOnly Property GuaranteeAnnuity(ByVal Intrate As Short) As Double
    Get
      GuaranteeAnnuity = SharedFunctionality.MaxDouble(_Results.Total_FinalAnnuityGuaranteed(Intrate), 0)
    End Get
  End Property

  Public ReadOnly Property SPExtrasAnnuityInd(ByVal Intrate As Short) As Double
    Get
      SPExtrasAnnuityInd = SharedFunctionality.MaxDouble(_Results.SP_ExtrasAnnuityInd(Intrate), 0)
    End Get
  End Property
#End Region

  Public ReadOnly Property RegularPremium() As Double
    Get
      ' Always 0, like dPremiumsPA.
      RegularPremium = 0.0#
    End Get
  End Property

  Public ReadOnly Property SinglePremium() As Double
    Get
      SinglePremium = _Results.SinglePremium
    End Get
  End Property

  Public ReadOnly Property Frequency() As Double
    Get
      Frequency = _Quote.mvarFreq
    End Get
  End Property

#Region "Fund Value Summaries"
  Public ReadOnly Property FinalRegularPremium(ByVal Year As Short) As Double
    Get
      FinalRegularPremium = 0
      ' The single premium counts only in year 1. GetFundTable writes this value as the cumulative
      ' premium column.
      If Year = 1 Then FinalRegularPremium = FinalRegularPremium + _Results.SinglePremium
    End Get
  End Property

  Public ReadOnly Property FinalSinglePremium_Extras(ByVal Year As Short) As Double
    Get
      ' Net money in for one year of the extras projection: top-ups, less partial surrenders, less
      ' regular income, plus the single premium in year 1. For example, year 1 with a 50,000
      ' premium, no top-ups and 2,000 taken gives 48,000.
      FinalSinglePremium_Extras = _Results.SP_TopUpInYear(Year) - _Results.SP_PartSurrsInYear(Year) - _Results.SP_RegIncomeInYear(Year)
      If Year = 1 Then FinalSinglePremium_Extras = FinalSinglePremium_Extras + _Results.SinglePremium
    End Get
  End Property

  Public ReadOnly Property FundRateChosen() As Double
    Get
      ' Term-end fund value at the growth slot that matches the chosen fund growth percentage.
      FundRateChosen = _Results.Total_FundValue(_Results.iTermYear, GrowthRates.GetGrowthRateIndex(_Quote.mvarfundgrowth))
    End Get
  End Property

  Public ReadOnly Property FundRateChosenSPExtras() As Double
    Get
      Return _Results.Total_FundValueExtra(_Results.iTermYear, GrowthRates.GetGrowthRateIndex(_Quote.mvarfundgrowth))
    End Get
  End Property

  Public ReadOnly Property FundRateFENTATIAGuar(ByVal Year As Short) As Double
    Get
      FundRateFENTATIAGuar = 0
    End Get
  End Property
#End Region

  Public ReadOnly Property FinalAnnuity() As Double
    Get
      ' GR is a Double holding the integer slot index, and it is passed straight to
      ' AnnuityLevelLife.
      Dim GR As Double = GrowthRates.GetGrowthRateIndex(_Quote.mvarfundgrowth)
      ' Shows no level annuity when glblTargetWhat is 2. Otherwise it shows the level lifetime
      ' annuity at the chosen growth slot.
      Dim Temp As Double = If(_Quote.glblTargetWhat <> 2, _Results.AnnuityLevelLife(GR), 0)
      Return SharedFunctionality.MaxDouble(Temp, 0)
    End Get
  End Property

  Public ReadOnly Property MinInvoked() As Boolean
    Get
      MinInvoked = False
    End Get
  End Property

  Public ReadOnly Property MaxInvoked() As Boolean
    Get
      MaxInvoked = False
    End Get
  End Property

  '------------------------- misc properties 2 
  Public ReadOnly Property OriginalTerm() As Short
    Get
      OriginalTerm = _Quote.mvarTermForTerm
    End Get
  End Property

  Public ReadOnly Property Output_Commission() As Integer
    Get
      ' Returns the commission option enum as its integer value.
      Output_Commission = _Quote.PartSurrs
    End Get
  End Property

  Public ReadOnly Property OutputCriticalIllness() As Double
    Get
      OutputCriticalIllness = 0
    End Get
  End Property

  Public ReadOnly Property OutputRegularSOP(ByVal Year As Short) As Double
    Get
      OutputRegularSOP = 0
    End Get
  End Property

  Public ReadOnly Property OutputRegularUWPSOP(ByVal Year As Short) As Double
    Get
      OutputRegularUWPSOP = 0
    End Get
  End Property

  Public ReadOnly Property NegativeFENTATIAFund() As Boolean
    Get
      NegativeFENTATIAFund = False
    End Get
  End Property

  Public ReadOnly Property GAF() As Double
    Get
      GAF = _Results.GAF
    End Get
  End Property

  Public ReadOnly Property GAF10K() As Double
    Get
      GAF10K = _Results.GAFZeroPer10k
    End Get
  End Property


  Public ReadOnly Property AnnFactorLevel10K() As Double
    Get
      AnnFactorLevel10K = _Results.AnnFactorLevelPer10k
    End Get
  End Property

  Public ReadOnly Property AnnFactorInd10K() As Double
    Get
      AnnFactorInd10K = _Results.AnnFactorIndPer10k
    End Get
  End Property

  '---------------------------------------------------   

  Public Property sexind() As EnumGender
    Get
      sexind = _Quote.Client.Gender
    End Get
    Set(ByVal Value As EnumGender)
      _Quote.Client.Gender = Value
    End Set
  End Property

  '-- OK, so if the SP Extras is an annuity contract, then I do not need to retain this?
  Public Property GuaranteedPeriod() As Integer
    Get
      GuaranteedPeriod = _Quote.lGuaranteedPeriod
    End Get
    Set(ByVal Value As Integer)
      _Quote.lGuaranteedPeriod = Value
    End Set
  End Property

  ''' <summary>
  ''' Uses the same slot lookup as FundRateChosen, for callers that index the result arrays
  ''' themselves.
  ''' </summary>
  Public ReadOnly Property GetFundGrowthIndex() As Integer
    Get
      GetFundGrowthIndex = GrowthRates.GetGrowthRateIndex(_Quote.mvarfundgrowth)
    End Get
  End Property

  Public Property GuaranteedFunds() As Byte
    Get
      Return _Quote.m_byGuaranteedFunds
    End Get
    Set(ByVal Value As Byte)
      _Quote.m_byGuaranteedFunds = Value
    End Set
  End Property

  Public ReadOnly Property IllustratedAnnuityRate() As Double
    Get
      ' Read straight from the rates object, so it reflects whatever ReadInRates loaded.
      IllustratedAnnuityRate = _Rates.IllustratedAnnuityRate
    End Get
  End Property

#Region "Calculation Routines"

  ''' <summary>
  ''' The order of steps matters. Rates are loaded before the loop. Both projections must fill every
  ''' growth slot before CalcFinalValues reads slots 0 to 3. CalcIllusSA relies on the iTermYear
  ''' that CalcFinalValues sets.
  ''' </summary>
  Private Sub CalculateQuote()
    Dim j As Integer
    Dim GrowthArrayIndex As Integer
    Dim tempPremium As Double

    ' Loads the rates that both projections use, including the per-year factors read through
    ' _Rates' default property.
    _Rates.ReadInRates(_Quote)

    ' The whole set of projections runs twice; each pass writes to the same Results slots.
    Dim iCalcs As Short = 2

    For j = 1 To iCalcs
      ' For each growth slot, the slot's rate is converted into gross and net rates for the
      ' current fund management charge. Those rates are stored on the shared quote along with the
      ' slot index. Both projections use the index to choose where to write and whether to record
      ' the default-rate breakdown.
      For GrowthArrayIndex = 0 To (GrowthRates.Count - 1)
        tempPremium = _Quote.dSinglePrem
        '============================================================
        'reset the growhrates into the quote object.
        '============================================================
        _Quote.GrossGrowthRate = GrowthRates.GetGrowthRate(GrowthArrayIndex).GrossRate(_Quote.FundManagementCharge)
        _Quote.NetGrowthRate = GrowthRates.GetGrowthRate(GrowthArrayIndex).NetRate(_Quote.FundManagementCharge)
        _Quote.GrowthRateIndex = GrowthArrayIndex
        '============================================================

        _Results = SinglePremiumFundCalculation(_Quote, _Results)

        ' Each projection returns the Results object it was given, and that object is reassigned
        ' to _Results. The extras run reads the same quote state that was set above.
        _Results = SinglePremiumPlusExtrasFundCalculation(_Quote, _Results)

      Next
    Next
    CalcFinalValues()
    CalcIllusSA()
  End Sub

  Private Function TrmCheck(ByVal TermB As Integer) As Boolean
    Dim AGETERMB As Short
    ' Age next birthday plus the term must not exceed 76. Age next 60 with a 16-year term gives 76
    ' and passes; a 17-year term fails.
    AGETERMB = _Quote.Client.AgeNext + TermB
    If AGETERMB <= 76 Then
      TrmCheck = True
    Else
      TrmCheck = False
    End If
  End Function

  Public Function CalcFinalSumOfPremiums() As Double
    Return 0.0#
  End Function

  ''' <summary>
  ''' An explicit non-zero premium term wins. Otherwise AgeTerm 1 uses the retirement-age value as
  ''' the term, and AgeTerm 0 derives the term from age. Any other AgeTerm leaves the default result
  ''' of 0.
  ''' </summary>
  Private Function CalculatePaymentTerm(ByVal PremTerm As String, ByVal AgeTerm As Integer, ByVal RetAgeTerm As String) As Double
    'Currently, client's premium term in house is always Retirement Age...

    If Val(PremTerm) <> 0 Then
      CalculatePaymentTerm = CDbl(Val(PremTerm))
    ElseIf AgeTerm = 1 Then
      CalculatePaymentTerm = CDbl(Val(RetAgeTerm))
    ElseIf AgeTerm = 0 Then
      '(this is never relevant?  Term is always 1 (to retirement age)
      'Premium paid to retirement age
      CalculatePaymentTerm = CalcAgeBasedTerm()
    End If
  End Function

  Private Function CalcAgeBasedTerm() As Short

    Dim Temp As Short

    Dim DOB As Date
    Dim PolicyStart As Date

    Dim RET As Short
    Dim Age As Short

    ' The age field can be a date with dashes, an eight-character date without dashes, or a plain
    ' current age. Each path yields the age next birthday at policy start.
    If InStr(_Quote.iNumberAge, "-") > 0 Then
      DOB = SharedFunctionality.ReformatDOB(_Quote.iNumberAge)
      PolicyStart = SharedFunctionality.ReformatDOB(_Quote.mvarDateStart)
      Age = SharedFunctionality.GetAgeNextBirthday(DOB, PolicyStart)
    ElseIf InStr(_Quote.iNumberAge, "-") = 0 And Len(_Quote.iNumberAge) = 8 Then
      DOB = SharedFunctionality.ReformatDOB2(Trim(_Quote.iNumberAge))
      PolicyStart = Trim(Format(_Quote.mvarDateStart, "dd/mm/yyyy"))
      Age = SharedFunctionality.GetAgeNextBirthday(DOB, PolicyStart)
    Else
      PolicyStart = Trim(_Quote.mvarDateStart)
      ' A plain age is treated as the last birthday, so one is added to get the age next birthday.
      Age = CShort(_Quote.iNumberAge) + 1
    End If

    RET = CInt(Val(_Quote.mvarRetAge))

    ' The term counts both end years: age next birthday 55 and retirement age 65 give 65 - 55 + 1
    ' = 11.
    Temp = RET - Age + 1
    CalcAgeBasedTerm = Temp
  End Function

  ''' <summary>
  ''' Runs a full calculation. Inputs must already be set through the properties, and results can be
  ''' read once it returns. Timing and the exit message are logged even if a step throws.
  ''' </summary>
  Public Sub RunCalcCode()
    log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString)
    Dim sw As Stopwatch = Stopwatch.StartNew()
    Try
      _Quote.PrepareQuoteForCalculation()

      ' Lets the Windows Forms message loop process pending messages before the calculation
      ' starts.
      System.Windows.Forms.Application.DoEvents()

      ' Runs on the prepared quote before the projections and writes its own two results, which
      ' the projections do not read.
      RunRegDrawdownValidation22()

      CalculateQuote()

      ' Closes the rates database after the calculation. Any error raised by the close is ignored
      ' inside CloseRatesDBConnection.
      CloseRatesDBConnection()
    Finally
      sw.Stop()
      ' Elapsed time is logged in milliseconds, at Info level.
      log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, FKP, {0}, {1}", MethodBase.GetCurrentMethod().ToString, sw.ElapsedMilliseconds))
      log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString)
    End Try
  End Sub

#End Region

#Region " Indentical Copies of Original Functions "

#Region "IRR and RIY Calculations"

  ''' <summary>
  ''' Finds the annual rate at which the single premium, invested in month 1 and compounded monthly
  ''' over the term in months, grows to Matvalue, and returns it as a percentage. The rate is
  ''' bracketed between -1% and 10% and narrowed by linear interpolation. For example, 10,000 over
  ''' 120 months growing to 15,000 gives about 4.14.
  ''' </summary>
  Public Function GetRIY(ByVal Matvalue As Double) As Double
    Dim M1 As Double
    Dim M2 As Double
    Dim M3 As Double

    Dim Discount1 As Double
    Dim Discount2 As Double
    Dim RIY1 As Double
    Dim RiySPPrem As Double
    Dim MatV As Double

    Dim k As Integer
    Dim TERM As Integer

    Discount1 = -0.01
    Discount2 = 0.1
    TERM = _Quote.PolicyTermInMonths
    RiySPPrem = _Results.SinglePremium

    ' M1 and M2 are the maturity values at the two bracket rates. Only month 1 carries the
    ' premium, so each is simply the premium compounded over the whole term.
    For k = 1 To TERM
      If k > 1 Then RiySPPrem = 0
      M1 = (M1 + RiySPPrem) * ((1 + Discount1) ^ (1 / 12))
      M2 = (M2 + RiySPPrem) * ((1 + Discount2) ^ (1 / 12))
    Next
    ' Repeats until the trial maturity is within 0.01 of the target, because the squared gap must
    ' fall below 0.0001.
    Do
      RiySPPrem = _Results.SinglePremium
      ' Interpolates a trial rate from where Matvalue lies between M1 and M2.
      M3 = Discount1 + (Discount2 - Discount1) * ((Matvalue - M1) / (M2 - M1))
      MatV = 0#
      For k = 1 To TERM
        If k > 1 Then RiySPPrem = 0
        MatV = (MatV + RiySPPrem) * ((1 + M3) ^ (1 / 12))
      Next
      RiySPPrem = _Results.SinglePremium
      ' The trial replaces whichever bracket end lies on the same side of the target, so the
      ' target stays between the two ends.
      If MatV < Matvalue Then
        Discount1 = M3
        M1 = MatV
      Else
        Discount2 = M3
        M2 = MatV
      End If
    Loop Until (MatV - Matvalue) ^ 2 < 0.0001
    RIY1 = M3 * 100
    GetRIY = RIY1
  End Function

  Public ReadOnly Property RIY() As Double
    Get
      ' CalcFinalValues sets this by calling GetRIY on the default-slot fund value at term end.
      RIY = _Results.RIY

    End Get
  End Property

  Public ReadOnly Property EffectiveCostNetRatePlusFMCLessRIY() As Double
    Get
      ' Net rate plus the fund management charge, as a percentage, minus RIY, rounded to two
      ' places. For example, a net rate of 0.05, a charge of 0.01 and an RIY of 4.14 give 1.86.
      Return Math.Round(((GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) + _Quote.FundManagementCharge) * 100 - _Results.RIY), 2)
    End Get
  End Property

  Public ReadOnly Property EffectiveCostNetRateLessRIY() As Double
    Get
      Return Math.Round((GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) * 100 - _Results.RIY), 2)

    End Get
  End Property


  Public ReadOnly Property EffectiveCostNetRate() As Double
    Get
      'Original calcs returned the rounded value AND the error. 
      'In this version we should just return the value.
      Return Math.Round((GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) * 100), 2)
    End Get
  End Property

#End Region

#End Region

#Region " CREATION OF ANNUITY RECORDSET "

  ''' <summary>
  ''' Builds a one-row recordset. For each of the four growth slots it writes the rate label, the
  ''' term-end fund value, and the level and indexed annuities. A final update then adds the
  ''' default-rate figures.
  ''' </summary>
  Public Function GetAnnuityTable() As ADODB.Recordset
    Dim I As Short
    Dim GROSSGrowthRate As Double
    Dim EFFGrowthRate As Double

    Dim MyAnnuityRecord As ADODB.Recordset = CreateAnnuityRecordset()

    MyAnnuityRecord.AddNew()
    For I = 0 To 3
      ' The label is the growth rate's value with a percent sign appended.
      MyAnnuityRecord.Fields("GrowthRate" & I + 1).Value = (GrowthRates.GetGrowthRate(I)).Value & "%"
      'Non-Guarantee Values
      'Row 2
      MyAnnuityRecord.Fields("MaturityRate" & I + 1).Value = FVArrays(I, iNumberOfYears)

      MyAnnuityRecord.Fields("NoGuaranteeAnnuityLevel" & I + 1).Value = Me.NoGuaranteeAnnuityLevel(I)
      'Row 4
      MyAnnuityRecord.Fields("NoGuaranteeAnnuityInd" & I + 1).Value = Me.NoGuaranteeAnnuityInd(I)
      MyAnnuityRecord.Update()
    Next I
    ' GROSSGrowthRate is the default growth rate's value; EFFGrowthRate is its gross rate for the
    ' current fund management charge.
    GROSSGrowthRate = GrowthRates.DefaultGrowthRate.Value
    EFFGrowthRate = GrowthRates.DefaultGrowthRate.GrossRate(_Quote.FundManagementCharge)
    MyAnnuityRecord.Fields("GrossGrowthRate").Value = GROSSGrowthRate
    MyAnnuityRecord.Fields("EffectiveGrowthRate" & 3).Value = Math.Round(RIY, 2)
    ' For example, a default value of 6 and an RIY of 4.14 give 1.86 here.
    MyAnnuityRecord.Fields("RIY" & 3).Value = Math.Round(GROSSGrowthRate - RIY, 2)
    MyAnnuityRecord.Fields("RIYwithFMC" & 3).Value = Math.Round(EFFGrowthRate - Math.Round(RIY, 2), 2)
    MyAnnuityRecord.Update()

    Return MyAnnuityRecord

  End Function

  Private Function CreateAnnuityRecordset() As ADODB.Recordset
    Dim MyAnnuityRecord As New ADODB.Recordset
    MyAnnuityRecord = New ADODB.Recordset

    ' 3 is adUseClient. A client-side cursor lets a recordset built only from appended fields be
    ' opened without a connection.
    MyAnnuityRecord.CursorLocation = 3
    With MyAnnuityRecord.Fields
      .Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("MaturityRate1", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("MaturityRate2", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("MaturityRate3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("MaturityRate4", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("NoGuaranteeAnnuityLevel1", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuityLevel2", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuitylevel3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuitylevel4", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("NoGuaranteeAnnuityInd1", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuityInd2", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuityInd3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("NoGuaranteeAnnuityInd4", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("EffectiveGrowthRate3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("RIY3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("RIYwithFMC3", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("GrossGrowthRate", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

    End With
    ' Opening with no source creates an empty, updatable in-memory recordset with the appended
    ' fields.
    MyAnnuityRecord.Open()

    Return MyAnnuityRecord
  End Function

#End Region

#Region " CREATION OF FUND RECORDSET "

  Public Function GetFundTable() As ADODB.Recordset
    Dim I As Integer
    Dim J As Integer
    Dim AGE_00 As Short
    ' This is the age last birthday at start, so row J is labelled with age AGE_00 + J. Age next
    ' 56 gives 1/56, then 2/57, and so on.
    AGE_00 = _Quote.Client.AgeNext - 1

    Dim MyFundRecord As ADODB.Recordset = CreateFundRecordset()

    For J = 1 To iNumberOfYears
      MyFundRecord.AddNew()
      MyFundRecord.Fields("Year").Value = J & "/" & AGE_00 + J
      For I = 0 To 3
        MyFundRecord.Fields("GrowthRate" & I + 1).Value = (GrowthRates.GetGrowthRate(I)).Value & "%"
        ' Values are floored at zero for display; the stored results themselves can be negative.
        MyFundRecord.Fields("GrowthRate" & I + 1 & "SurrValue").Value = SharedFunctionality.MaxDouble(SVArrays(I, J), 0)
        MyFundRecord.Fields("GrowthRate" & I + 1 & "NomValue").Value = SharedFunctionality.MaxDouble(FVArrays(I, J), 0)
        ' The single premium appears in year 1 only, because FinalRegularPremium returns 0 for
        ' later years.
        MyFundRecord.Fields("CummPremium").Value = FinalRegularPremium(J)
        MyFundRecord.Update()
      Next
    Next
    Return MyFundRecord

  End Function

  ''' <summary>
  ''' Uses the same layout as GetFundTable, filled from the extras projection, with net money in per
  ''' year in the premium column.
  ''' </summary>
  Public Function GetExtraFundTable() As ADODB.Recordset
    Dim GrowthRateIndex As Short
    Dim J As Short
    Dim AGE_00 As Short
    AGE_00 = _Quote.Client.AgeNext - 1

    Dim MyFundRecord As ADODB.Recordset = CreateFundRecordset()

    For J = 1 To iNumberOfYears
      MyFundRecord.AddNew()
      MyFundRecord.Fields("Year").Value = J & "/" & AGE_00 + J
      '=============================================================================================================================
      For GrowthRateIndex = 0 To 3
        MyFundRecord.Fields("GrowthRate" & GrowthRateIndex + 1).Value = (GrowthRates.GetGrowthRate(GrowthRateIndex)).Value & "%"

        MyFundRecord.Fields("GrowthRate" & GrowthRateIndex + 1 & "SurrValue").Value = SharedFunctionality.MaxDouble(SVArraysEx(GrowthRateIndex, J), 0)
        MyFundRecord.Fields("GrowthRate" & GrowthRateIndex + 1 & "NomValue").Value = SharedFunctionality.MaxDouble(FVArraysEx(GrowthRateIndex, J), 0)
        MyFundRecord.Fields("CummPremium").Value = FinalSinglePremium_Extras(J)
        MyFundRecord.Update()

      Next

    Next
    Return MyFundRecord

  End Function

  ''' <summary>
  ''' Shared by both fund tables: four rate labels, a year label, a premium column, and nominal and
  ''' surrender values for each of the four slots.
  ''' </summary>
  Private Function CreateFundRecordset() As ADODB.Recordset
    Dim MyFundRecord As New ADODB.Recordset

    MyFundRecord.CursorLocation = 3

    With MyFundRecord.Fields
      .Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("Year", ADODB.DataTypeEnum.adVarChar, 20, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("CummPremium", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)

      .Append("GrowthRate1NomValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate1SurrValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate2NomValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate2SurrValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate3NomValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate3SurrValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate4NomValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
      .Append("GrowthRate4SurrValue", ADODB.DataTypeEnum.adDouble, 0, ADODB.FieldAttributeEnum.adFldUnspecified)
    End With
    MyFundRecord.Open()

    Return MyFundRecord

  End Function

#End Region

  Public Function GetCOBE() As String
    ' The code is looked up on the rates object by commission option.
    Return GetCoverageCobe(PartSurrs)
  End Function

  Friend Function GetCoverageCobe(ByVal CommissionOption As CommissionOptions) As String
    Return _Rates.GetCoverageCobe(CommissionOption)
  End Function

  'Dropped COBE in favour of proper properties.
  Public Function GetCOBEold() As String

    ' Maps the commission option, and whether guaranteed funds are selected, to a fixed code. Any
    ' option not listed returns an empty string.
    Dim Temp As String = ""

    If GuaranteedFunds = 0 Then
      Select Case PartSurrs
        Case CommissionOptions.FSA
          Temp = "B6AO"
        Case CommissionOptions.SPGOLD
          Temp = "B6BO"
        Case CommissionOptions.SPSILVER
          Temp = "B6CO"
        Case CommissionOptions.SPZERO
          Temp = "B6DO"
      End Select
    Else
      Select Case PartSurrs
        Case CommissionOptions.FSA
          Temp = "B6EO"
        Case CommissionOptions.SPGOLD
          Temp = "B6FO"
        Case CommissionOptions.SPSILVER
          Temp = "B6GO"
        Case CommissionOptions.SPZERO
          Temp = "B6HO"
      End Select
    End If

    Return Temp
  End Function

  ''' <summary>
  ''' The rates database name, path and password are stored on the rates object, not on this class.
  ''' </summary>
  Public Property RatesDBName() As String
    Get
      Return _Rates.RatesDBName
    End Get
    Set(ByVal datavalue As String)
      _Rates.RatesDBName = datavalue
    End Set
  End Property

  Public Property RatesDBPath() As String
    Get
      Return _Rates.RatesDBPath
    End Get
    Set(ByVal datavalue As String)
      _Rates.RatesDBPath = datavalue
    End Set
  End Property

  Public Property RatesDBPassword() As String
    Get
      Return _Rates.RatesDBPassword
    End Get
    Set(ByVal datavalue As String)
      _Rates.RatesDBPassword = datavalue
    End Set
  End Property

  Public ReadOnly Property GrowthRates() As ClsGrowthRates
    Get
      ' The growth-rate set belongs to the rates object, so it reflects whatever ReadInRates
      ' loaded.
      Return _Rates.RdRates.GrowthRates
    End Get
  End Property

  '============================================================
  'NEW MOdified CALCULATIONS
  '============================================================

#Region " Supporting Calculation functions "

  ''' <summary>
  ''' On the expense path, the fund is reduced by the initial annuity expense, then divided by the
  ''' factor and by one plus the renewal expense. Otherwise it is divided by the factor and by
  ''' 1.015. For example, 10,000 with a factor of 20 and no expenses gives 10,000 / 20 / 1.015 ≈
  ''' 492.61.
  ''' </summary>
  Private Function CalcFinalAnnuity(ByVal RetireFund As Double, ByVal AnnuityFactor As Double, ByVal ExpenseIndicator As Boolean) As Double
    Dim CFA As Double
    Dim CFADED As Double
    If ExpenseIndicator = True Then
      CFADED = RetireFund * (1 - Rates.InitialExpenseAnnuity) / AnnuityFactor / (1 + Rates.RenewalExpenseAnnuity)
    Else
      CFADED = RetireFund / AnnuityFactor / 1.015
    End If
    CFA = CFADED
    CalcFinalAnnuity = CFA
  End Function

  ''' <summary>
  ''' Each year adds the same amount: the term-end surrender value at growth slot 3 plus 1%. Year n
  ''' therefore holds Int(n times that amount), so a value of 20,000 gives 20,200, 40,400, 60,600
  ''' and so on. It depends on iTermYear having been set by CalcFinalValues.
  ''' </summary>
  Friend Sub CalcIllusSA()
    Dim SP_PartSurr As Double
    Dim dMonth As Integer

    For dMonth = 1 To _Results.iTermYear
      SP_PartSurr = SP_PartSurr + (_Results.SP_SurrenderValue(3)(_Results.iTermYear) * 1.01)
      _Results.dIllusSA(dMonth) = Int(SP_PartSurr)
    Next
  End Sub

#End Region


#Region " Main Calculation Functions "

  ''' <summary>
  ''' Projects the single premium month by month for the quote's growth slot and writes yearly fund
  ''' and surrender values into that slot. For the default slot it also records the yearly growth,
  ''' charge and initial-cost breakdown. Most inputs are read from _Quote rather than calcQuote;
  ''' these are the same object when called from CalculateQuote.
  ''' </summary>
  Friend Function SinglePremiumFundCalculation(ByVal calcQuote As Quote, ByRef _tmpResults As Results) As Results
    Dim J As Integer
    Dim Y As Integer
    Dim MonthCount As Integer
    Dim MonthlySinglePremGrowth As Double '======================================single premium growth rate / 12
    Dim MonthlySinglePremDilution As Double '====================================Discounted growthrate / 12
    Dim InflationAdj As Double '

    ' Month arrays hold 1200 entries and year arrays 100, so the term plus the extension years
    ' must fit within 100 years.
    Dim MonthlySPPremGrowth(1200) As Double
    Dim MonthlySPGrowthFMC(1200) As Double ' <========================================IndirectFMC
    Dim HoldAnnSPPremiums(100) As Double
    Dim AnnualFundMangmntChrge(100) As Double ' <=======================================IndirectFMC
    Dim CostsAmt(100) As Double
    Dim GC(100) As Double
    Dim AnnualCommisionAmount(100) As Double ' <========================================IndirectFMC
    Dim SPBalance As Double
    Dim SPtmp(100) As Double
    Dim SPTotal(100) As Double
    Dim SPTotalEx(100) As Double
    Dim SPDeallocation As Double
    Dim ExpenseLoading As Double
    Dim GrowthReduction As Double '==================================================Grossgrowthrate divided by netgrowthrate

    J = 0
    ' Monthly equivalent of the annual gross rate: 6% a year gives about 0.4868% a month.
    MonthlySinglePremGrowth = ((1 + calcQuote.GrossGrowthRate) ^ (1 / 12)) - 1 '=====================converts growth rate from annual to monthly rate 
    ' This is a monthly growth factor, not a rate, built from the net rate. It is used for every
    ' slot except the default one.
    MonthlySinglePremDilution = (1 + calcQuote.NetGrowthRate) ^ (1 / 12) '==================================Discounts the GrowthRate

    ' Monthly retention factor for the charge. A 1% annual charge gives about 0.99916, so about
    ' 0.084% of the fund is taken each month.
    GrowthReduction = (1 - calcQuote.FundManagementCharge) ^ (1 / 12)

    InflationAdj = 0.03
    SPDeallocation = GetSPDeallocation()
    ExpenseLoading = 0.95
    ' Despite its name, this array holds the fund. It starts at the premium times the allocation
    ' multiplier times 0.95, so 10,000 with a multiplier of 1.025 gives 9,737.50.
    AnnualCommisionAmount(0) = SPDeallocation * _Quote.dSinglePrem * ExpenseLoading '======================This has the FMC 
    ' The part of the premium not allocated, 262.50 in the example above. It becomes the year 1
    ' initial cost for the default slot.
    SPBalance = _Quote.dSinglePrem - (AnnualCommisionAmount(0)) '=========================================== no FMC 
    MonthlySPPremGrowth(0) = 0.0#
    MonthlySPGrowthFMC(0) = 0.0#
    _tmpResults.SinglePremium = _Quote.dSinglePrem

    For Y = 1 To _Quote.PolicyTerm '=============================================Repeat calculation for every year
      AnnualCommisionAmount(Y) = AnnualCommisionAmount(Y - 1)
      ' The number of months in year Y comes from the quote's default property.
      For MonthCount = 1 To _Quote(Y) '=======================================Repeat calculation for every month
        J = ((Y - 1) * 12) + MonthCount
        ' Non-default slots simply compound at the net factor. The default slot adds gross growth
        ' and then takes the charge off, recording both amounts for the summary tables.
        If _Quote.GrowthRateIndex <> GrowthRates.DefaultGrowthRateIndex Then
          AnnualCommisionAmount(Y) = AnnualCommisionAmount(Y) * MonthlySinglePremDilution

        Else
          MonthlySPPremGrowth(J) = AnnualCommisionAmount(Y) * MonthlySinglePremGrowth
          HoldAnnSPPremiums(Y) = HoldAnnSPPremiums(Y) + MonthlySPPremGrowth(J) '===========Cummulative Growth amt
          AnnualCommisionAmount(Y) = AnnualCommisionAmount(Y) + MonthlySPPremGrowth(J) '======Monthly Growth Amt = Annualgrowthamt 
          MonthlySPGrowthFMC(J) = AnnualCommisionAmount(Y) * (1 - GrowthReduction) '==========the monthly growth Amt * M.growthfactor(FMCReductedAmt)
          AnnualFundMangmntChrge(Y) = AnnualFundMangmntChrge(Y) + MonthlySPGrowthFMC(J) '=====Accumulates the fees
          AnnualCommisionAmount(Y) = AnnualCommisionAmount(Y) - MonthlySPGrowthFMC(J) '========fee is taken off 
        End If
      Next MonthCount
      ' The surrender value is the year-end fund less the single premium times a per-year factor
      ' from _Rates, which is indexed from 0.
      SPtmp(Y) = AnnualCommisionAmount(Y) - (_Rates(Y - 1) * (_Quote.dSinglePrem))
      SPTotal(Y) = AnnualCommisionAmount(Y)
      SPTotalEx(Y) = SPtmp(Y)
    Next Y

    ' Extension years continue past the term at gross growth with no charge. Their count is
    ' Min(10, 85 - age next - term + 1): age next 60 with a 10-year term gives 10, and age next 70
    ' gives 6. If the limit is zero or negative, no years are added.
    For Y = 1 To SharedFunctionality.MinInteger(10, 85 - _Quote.Client.AgeNext - _Quote.PolicyTerm + 1) '<=================================================Repeat calculation for every Year
      AnnualCommisionAmount(_Quote.PolicyTerm + Y) = AnnualCommisionAmount(_Quote.PolicyTerm + Y - 1)
      For MonthCount = 1 To 12 '<=======================================Repeat calculation for every month
        AnnualCommisionAmount(_Quote.PolicyTerm + Y) = AnnualCommisionAmount(_Quote.PolicyTerm + Y) * ((1 + calcQuote.GrossGrowthRate) ^ (1 / 12))
        ' In extension years the surrender value equals the fund value.
        SPtmp(_Quote.PolicyTerm + Y) = AnnualCommisionAmount(_Quote.PolicyTerm + Y)
        SPTotal(_Quote.PolicyTerm + Y) = AnnualCommisionAmount(_Quote.PolicyTerm + Y)
        SPTotalEx(_Quote.PolicyTerm + Y) = AnnualCommisionAmount(_Quote.PolicyTerm + Y)
      Next MonthCount
    Next Y

    For Y = 1 To _Quote.PolicyTerm + SharedFunctionality.MinInteger(10, 85 - _Quote.Client.AgeNext - _Quote.PolicyTerm + 1) '<=============================================Repeat calculation for every year
      _tmpResults.SP_SurrenderValue(_Quote.GrowthRateIndex)(Y) = SPtmp(Y) ' Null Penalty
      _tmpResults.SP_FundValue(_Quote.GrowthRateIndex)(Y) = AnnualCommisionAmount(Y) ' Null Bid/Offer
      _tmpResults.SP_Total_SurrenderValue(_Quote.GrowthRateIndex)(Y) = SPTotalEx(Y)
      _tmpResults.SP_Total_FundValue(_Quote.GrowthRateIndex)(Y) = SPTotal(Y)

      ' The growth, charge and cost breakdown is stored only for the default slot, because only
      ' that slot computes it.
      If _Quote.GrowthRateIndex = GrowthRates.DefaultGrowthRateIndex Then
        _tmpResults.FundGrowthAmt(Y) = HoldAnnSPPremiums(Y) ' Summary Growth
        _tmpResults.FundPercRedAmt(Y) = AnnualFundMangmntChrge(Y) ' FMC Amnt
        If Y = 1 Then
          ' CostsAmt is never filled here, so the year 1 initial cost is the unallocated premium
          ' and later years are zero.
          _tmpResults.InitialCostsInYear(Y) = CostsAmt(Y) + SPBalance
        Else
          _tmpResults.InitialCostsInYear(Y) = CostsAmt(Y)
        End If
        _tmpResults.GuaranteeCharge(Y) = GC(Y) 'Null 
      End If
    Next Y

    Return _tmpResults

  End Function

  'Calculate LOCAL Zero Partial Surrenders 
  Friend Function SinglePremiumPlusExtrasFundCalculation(ByVal calcQuote As Quote, ByRef _tmpResults As Results) As Results
    ' Projects the premium with up to two top-ups, two partial surrenders and regular income for
    ' calcQuote's growth slot. A first pass builds the monthly schedules. A second pass runs the
    ' fund month by month and charges withdrawals above a yearly free amount. Results are written
    ' per year into the slot's extras arrays.
    Dim SPDeallocation As Double
    Dim ExpenseLoading As Double
    Dim J As Integer
    Dim TotalInterest As Double
    Dim MonthlySinglePremDilution As Double
    Dim Y As Integer
    Dim InflationAdj As Double
    Dim LOCAL_SP_NegFundVals As Boolean
    Dim MonthCount As Integer
    Dim YearPartialActualAmnt As Double
    Dim FirstMonthSPPercentageAvThisIntRate As Double
    Dim ADMINFEESEX As Double
    Dim AnnualSPTopUp2 As Double
    Dim iYear As Integer
    Dim MonthlySinglePremGrowth As Double

    Dim SP_Interest(1200) As Double
    Dim SP_InterestEx(1200) As Double
    Dim YearGrowth(100) As Double
    Dim TotalGrowth(100) As Double
    Dim AnnualCommisionAmountEx(100) As Double ' <==========================================IndirectFMCEX
    Dim FirstMonth_SP_AvThisIntRate_Ex(100) As Double
    Dim FinalMonth_SP_AvThisIntRate(100) As Double
    Dim FinalMonth_SP_AvThisIntRate_Ex(100) As Double
    Dim SP_TopUp_Extra(1200) As Double
    Dim AnnualSPTopUp(100) As Double
    Dim SP_ParSurr(1200) As Double
    Dim AnnualPercRed_Ex(1200) As Double
    Dim AnnualSP_PartSurrs(100) As Double
    Dim SumFundMangmntChrgeEx(100) As Double
    Dim Total_Interest_Ex As Double = 0
    Dim SumInterest(100) As Double
    Dim MonthlySP_RegInc(1200) As Double
    Dim SP_Bal(1200) As Double
    Dim SP_TopUp_Extra2(1200) As Double
    Dim SP_TopUp_Extra3(1200) As Double
    Dim AnnualSPDilution(1200) As Double
    Dim LinkedComp(1200) As Double
    Dim LinkedComp_TopUp1(1200) As Double
    Dim LinkedComp_TopUp2(1200) As Double
    Dim AnnualSP_RegInc(100) As Double

    TotalInterest = 0
    J = 0
    SP_Bal(0) = calcQuote.dSinglePrem
    SP_TopUp_Extra2(0) = 0
    SP_TopUp_Extra3(0) = 0

    ' Unlike the single-premium routine, this variable is a growth factor rather than a rate: the
    ' fund is multiplied by it each month.
    MonthlySinglePremGrowth = (1 + calcQuote.NetGrowthRate) ^ (1 / 12) '================================discounted growthrate
    MonthlySinglePremDilution = (1 - calcQuote.FundManagementCharge / 100) ^ (1 / 12) 'single rate
    LOCAL_SP_NegFundVals = False
    For Y = 1 To calcQuote.PolicyTermInMonths

      ' Policy year for month Y: months 1 to 12 are year 1, and months 13 to 24 are year 2.
      iYear = 1 + Int((Y - 1) / 12)
      ' If both top-ups fall in the same month, only the first is scheduled; the two partial
      ' surrenders behave the same way.
      If Y = calcQuote.iSinglePrem_TopUp1Mth Then
        SP_TopUp_Extra(Y) = calcQuote.iSinglePrem_TopUp1
      ElseIf Y = calcQuote.iSinglePrem_TopUp2Mth Then
        SP_TopUp_Extra(Y) = calcQuote.iSinglePrem_TopUp2
      Else
        SP_TopUp_Extra(Y) = 0
      End If
      AnnualSPTopUp(iYear) = AnnualSPTopUp(iYear) + SP_TopUp_Extra(Y)


      ' The two top-up balances start as step functions: zero before their month and the full
      ' top-up from that month on. They are reduced later when withdrawals push an earlier balance
      ' below zero.
      If Y < calcQuote.iSinglePrem_TopUp1Mth Then
        SP_TopUp_Extra2(Y) = 0
      Else
        SP_TopUp_Extra2(Y) = calcQuote.iSinglePrem_TopUp1
      End If

      If Y < calcQuote.iSinglePrem_TopUp2Mth Then
        SP_TopUp_Extra3(Y) = 0
      Else
        SP_TopUp_Extra3(Y) = calcQuote.iSinglePrem_TopUp2
      End If

      If Y = calcQuote.iSinglePrem_ParSurr1Mth Then
        SP_ParSurr(Y) = calcQuote.iSinglePrem_ParSurr1
      ElseIf Y = calcQuote.iSinglePrem_ParSurr2Mth Then
        SP_ParSurr(Y) = calcQuote.iSinglePrem_ParSurr2
      Else
        SP_ParSurr(Y) = 0
      End If
      AnnualSP_PartSurrs(iYear) = AnnualSP_PartSurrs(iYear) + SP_ParSurr(Y)

      ' Per-year factors from _Rates, indexed by whole years elapsed: since the start for the
      ' premium, and since each top-up's month for the top-ups. Integer division means months 1 to
      ' 12 use index 0.
      LinkedComp(Y) = _Rates((Y - 1) \ 12)
      LinkedComp_TopUp1(Y) = _Rates((Y - calcQuote.iSinglePrem_TopUp1Mth) \ 12)
      LinkedComp_TopUp2(Y) = _Rates((Y - calcQuote.iSinglePrem_TopUp2Mth) \ 12)
      If Y >= calcQuote.iSinglePrem_RegIncStartMth Then
        If Y <= calcQuote.iSinglePrem_RegIncEndMth Then
          ' Income is paid from the start month to the end month every Freq months. A start of 13
          ' with Freq 3 pays in months 13, 16, 19 and so on.
          If Modulus(Y - calcQuote.iSinglePrem_RegIncStartMth, calcQuote.iSinglePrem_RegInc_Freq) = 0 Then
            MonthlySP_RegInc(Y) = calcQuote.iSinglePrem_RegInc
          Else
            MonthlySP_RegInc(Y) = 0
          End If
        Else
          MonthlySP_RegInc(Y) = 0
        End If
      Else
        MonthlySP_RegInc(Y) = 0
      End If
      AnnualSP_RegInc(iYear) = AnnualSP_RegInc(iYear) + MonthlySP_RegInc(Y)
    Next Y '================================================================= 

    InflationAdj = 0.03
    SPDeallocation = GetSPDeallocation()
    ExpenseLoading = 0.95
    ' The starting fund uses the same allocation multiplier and 0.95 loading as the single-premium
    ' routine. Each top-up is allocated the same way in the month it arrives.
    AnnualCommisionAmountEx(0) = SPDeallocation * calcQuote.dSinglePrem * ExpenseLoading
    SP_Interest(0) = 0
    SP_InterestEx(0) = 0
    For Y = 1 To calcQuote.PolicyTerm
      Total_Interest_Ex = 0
      SP_Interest(0) = 0
      SP_InterestEx(0) = 0
      AnnualCommisionAmountEx(Y) = AnnualCommisionAmountEx(Y - 1)
      For MonthCount = 1 To calcQuote(Y)
        J = ((Y - 1) * 12) + MonthCount
        AnnualCommisionAmountEx(Y) = AnnualCommisionAmountEx(Y) + SP_TopUp_Extra(J) * 0.95 * SPDeallocation

        ' 2ND EXTRAPOLATION CALC
        AnnualSPTopUp2 = (SP_ParSurr(J) + MonthlySP_RegInc(J)) / AnnualCommisionAmountEx(Y)
        ' This month's withdrawals plus last month's charge, taken as a share of the fund, are
        ' applied to the sum of the positive balances. The result is the amount taken from the
        ' premium balance.
        AnnualSPDilution(J) = (AnnualSPTopUp2 + AnnualPercRed_Ex(J - 1) / AnnualCommisionAmountEx(Y)) * (SharedFunctionality.MaxDouble(SP_Bal(J - 1), 0) + SharedFunctionality.MaxDouble(SP_TopUp_Extra2(J - 1), 0) + SharedFunctionality.MaxDouble(SP_TopUp_Extra3(J - 1), 0))
        ' end 2ND 

        SP_Bal(J) = SP_Bal(J - 1) - AnnualSPDilution(J)
        ' When the premium balance goes negative, the shortfall comes off the first top-up
        ' balance. A negative first top-up balance then spills into the second.
        If SP_Bal(J) < 0 Then SP_TopUp_Extra2(J) = calcQuote.iSinglePrem_TopUp1 + SP_Bal(J)
        If SP_TopUp_Extra2(J) < 0 Then SP_TopUp_Extra3(J) = calcQuote.iSinglePrem_TopUp2 + SP_TopUp_Extra2(J)
        ' The sum of the positive balances at the start of the month, each weighted by its
        ' per-year factor.
        TotalInterest = SharedFunctionality.MaxDouble(SP_Bal(J - 1), 0) * LinkedComp(J) + SharedFunctionality.MaxDouble(SP_TopUp_Extra2(J - 1), 0) * LinkedComp_TopUp1(J) + SharedFunctionality.MaxDouble(SP_TopUp_Extra3(J - 1), 0) * LinkedComp_TopUp2(J)
        ' The ratio used to charge withdrawals: the weighted balances divided by the rest of the
        ' fund.
        ADMINFEESEX = TotalInterest / (AnnualCommisionAmountEx(Y) - TotalInterest)
        If (SP_ParSurr(J) + MonthlySP_RegInc(J)) > 0 Then
          ' From month 13 on, 10% of last year's closing fund, less what has already been taken
          ' this year, may be withdrawn free. The excess is charged at the ratio above, never
          ' below zero. For example, a 100,000 fund with nothing yet taken and a 15,000 withdrawal
          ' gives 10,000 free and charges 5,000 times the ratio. In the first year nothing is
          ' free.
          If SumInterest(Y) <= 0.1 And J >= 13 Then
            FirstMonthSPPercentageAvThisIntRate = 0.1 - SumInterest(Y)
          Else
            FirstMonthSPPercentageAvThisIntRate = 0
          End If
          YearPartialActualAmnt = FirstMonthSPPercentageAvThisIntRate * AnnualCommisionAmountEx(Y - 1)
          AnnualPercRed_Ex(J) = SharedFunctionality.MaxDouble((SP_ParSurr(J) + MonthlySP_RegInc(J) - YearPartialActualAmnt) * ADMINFEESEX, 0)
        Else
          AnnualPercRed_Ex(J) = 0
        End If
        Total_Interest_Ex = Total_Interest_Ex + SP_ParSurr(J) + MonthlySP_RegInc(J)
        ' The share taken so far is updated after the free-amount check, so the first withdrawal
        ' of each year sees nothing taken yet.
        SumInterest(Y) = Total_Interest_Ex / AnnualCommisionAmountEx(Y - 1)
        SumFundMangmntChrgeEx(Y) = SumFundMangmntChrgeEx(Y) + AnnualPercRed_Ex(J)
        AnnualCommisionAmountEx(Y) = AnnualCommisionAmountEx(Y) - MonthlySP_RegInc(J)
        AnnualCommisionAmountEx(Y) = AnnualCommisionAmountEx(Y) - SP_ParSurr(J) - AnnualPercRed_Ex(J)
        ' Growth is applied after the month's withdrawals and charge.
        AnnualCommisionAmountEx(Y) = AnnualCommisionAmountEx(Y) * MonthlySinglePremGrowth
        ' Once set by any month in any year, the flag stays set.
        If AnnualCommisionAmountEx(Y) < 0 Then
          LOCAL_SP_NegFundVals = True
        End If
      Next MonthCount
      ' Year-end surrender value: the fund less each positive balance at month 12·Y times its
      ' per-year factor.
      FirstMonth_SP_AvThisIntRate_Ex(Y) = AnnualCommisionAmountEx(Y) - (SharedFunctionality.MaxDouble(SP_Bal(Y * 12), 0) * LinkedComp(Y * 12) + SharedFunctionality.MaxDouble(SP_TopUp_Extra2(Y * 12), 0) * LinkedComp_TopUp1(Y * 12) + SharedFunctionality.MaxDouble(SP_TopUp_Extra3(Y * 12), 0) * LinkedComp_TopUp2(Y * 12))
      FinalMonth_SP_AvThisIntRate(Y) = AnnualCommisionAmountEx(Y)
      FinalMonth_SP_AvThisIntRate_Ex(Y) = FirstMonth_SP_AvThisIntRate_Ex(Y)
    Next Y

    ' Extension years work as in the single-premium routine, but compound at the net factor.
    For Y = 1 To SharedFunctionality.MinInteger(10, 85 - calcQuote.Client.AgeNext - calcQuote.PolicyTerm + 1)
      AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y) = AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y - 1)
      For MonthCount = 1 To 12
        AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y) = AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y) * MonthlySinglePremGrowth
      Next MonthCount
      FirstMonth_SP_AvThisIntRate_Ex(calcQuote.PolicyTerm + Y) = AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y)
      FinalMonth_SP_AvThisIntRate(calcQuote.PolicyTerm + Y) = AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y)
      FinalMonth_SP_AvThisIntRate_Ex(calcQuote.PolicyTerm + Y) = AnnualCommisionAmountEx(calcQuote.PolicyTerm + Y)
    Next Y
    _tmpResults.SinglePremium = calcQuote.dSinglePrem

    For Y = 1 To calcQuote.PolicyTerm + SharedFunctionality.MinInteger(10, 85 - calcQuote.Client.AgeNext - calcQuote.PolicyTerm + 1)
      _tmpResults.SP_SurrenderValueExtra(calcQuote.GrowthRateIndex)(Y) = FirstMonth_SP_AvThisIntRate_Ex(Y) 'Zero Partials + No Penalty.
      _tmpResults.SP_FundValueExtra(calcQuote.GrowthRateIndex)(Y) = AnnualCommisionAmountEx(Y) 'Zero Partials + No B/O..Yes
      _tmpResults.SP_Total_SurrenderValueExtra(calcQuote.GrowthRateIndex)(Y) = FinalMonth_SP_AvThisIntRate_Ex(Y)
      _tmpResults.SP_Total_SurrenderValueExtra(calcQuote.GrowthRateIndex)(Y) = FinalMonth_SP_AvThisIntRate(Y)

      _tmpResults.SP_TopUpInYear(Y) = AnnualSPTopUp(Y)
      _tmpResults.SP_PartSurrsInYear(Y) = AnnualSP_PartSurrs(Y)
      _tmpResults.SP_RegIncomeInYear(Y) = AnnualSP_RegInc(Y)

      ' The negative-fund flag is published only from the default slot.
      If calcQuote.GrowthRateIndex = GrowthRates.DefaultGrowthRateIndex Then
        _tmpResults.SP_NegFundValues = LOCAL_SP_NegFundVals
      End If
    Next Y

    Return _tmpResults

  End Function

  Friend Sub CalcFinalValues()
    ' The term in years drives every term-end lookup below and the row counts of the tables.
    _Results.iTermYear = _Quote.PolicyTerm
    Dim ZeroInterest As Double = 0
    Dim GuaranteedFactor As Double
    Dim GuaranteedZeroFactor As Double
    Dim IndexedFactor As Double
    Dim LevelFactor As Double
    Dim I As Short

    ' The level and indexed factors use projected mortality at the annuity interest rate and
    ' differ only in the 0 versus 0.01 argument. The guaranteed factors use basic mortality at
    ' zero interest: one with the quote's guaranteed period and one with none.
    LevelFactor = _Rates.MortailityRates_Projected.CalculateAnnuityFactor(_Quote.iRetireAge, _Quote.iRetireYear, Rates.AnnuityInterestRate, 1, 0, _Quote.lGuaranteedPeriod, 0)
    IndexedFactor = _Rates.MortailityRates_Projected.CalculateAnnuityFactor(_Quote.iRetireAge, _Quote.iRetireYear, Rates.AnnuityInterestRate, 1, 0.01, _Quote.lGuaranteedPeriod, 0)
    GuaranteedFactor = _Rates.MortailityRates_Basic.CalcAnnuityFactor(_Quote.iRetireAge, _Quote.iRetireYear, ZeroInterest, 0.5, 0, _Quote.lGuaranteedPeriod, 0)
    GuaranteedZeroFactor = _Rates.MortailityRates_Basic.CalcAnnuityFactor(_Quote.iRetireAge, _Quote.iRetireYear, ZeroInterest, 0.5, 0, 0, 0)

    _Results.GAF = GuaranteedFactor
    ' The per-10,000 figures use the expense path for the guaranteed factors and the 1.015 path
    ' for the level and indexed factors.
    _Results.GAFPer10k = Math.Round(CalcFinalAnnuity(10000, GuaranteedFactor, True), 2)
    _Results.GAFZeroPer10k = Math.Round(CalcFinalAnnuity(10000, GuaranteedZeroFactor, True), 2)
    _Results.AnnFactorLevelPer10k = CalcFinalAnnuity(10000, LevelFactor, False)
    _Results.AnnFactorIndPer10k = CalcFinalAnnuity(10000, IndexedFactor, False)

    ' For each slot, three amounts come from Total_FundValue at term end and two from the extras
    ' fund value.
    For I = 0 To 3
      _Results.AnnuityLevelLife(I) = CalcFinalAnnuity(_Results.Total_FundValue(_Results.iTermYear, I), LevelFactor, False)
      _Results.AnnuityIndLife(I) = CalcFinalAnnuity(_Results.Total_FundValue(_Results.iTermYear, I), IndexedFactor, False)
      _Results.SP_FinalAnnuityGuaranteed(I) = CalcFinalAnnuity(_Results.Total_FundValue(_Results.iTermYear, I), GuaranteedFactor, True)
      _Results.SP_ExtrasNonGuarAnnuityLife(I) = CalcFinalAnnuity(_Results.SP_FundValueExtra(I)(_Results.iTermYear), LevelFactor, False)
      _Results.SP_ExtrasAnnuityInd(I) = CalcFinalAnnuity(_Results.SP_FundValueExtra(I)(_Results.iTermYear), IndexedFactor, False)
    Next I

    ' Uses the default-slot fund value at term end, so it must run after the projections and after
    ' iTermYear is set above.
    _Results.RIY = GetRIY(FVArrays(GrowthRates.DefaultGrowthRateIndex, iNumberOfYears))
  End Sub

  Private Function Modulus(ByVal Value As Integer, ByVal Divisor As Double) As Double
    ' The fractional part of Value / Divisor, scaled back by Divisor: 7 and 3 give about 1, and 6
    ' and 3 give 0.
    Modulus = (Value / Divisor - Int(Value / Divisor)) * Divisor
  End Function

#End Region


  ''' <summary>
  ''' Estimates the largest regular income the plan could support. It takes the present value of
  ''' money in at the fund growth rate, less discounted withdrawals and a fixed 1,500, and divides
  ''' by the discounted count of income payments, with a floor on that divisor set by the start
  ''' month. It records the maximum and whether the requested income is within it.
  ''' </summary>
  Friend Sub RunRegDrawdownValidation22()
    Dim AnnuityFactor As Double
    Dim MinFactor As Double
    Dim YearC As Integer
    Dim MDoff As Double
    Dim MaxMP As Double
    Dim MIR As Double
    Dim MReg As Double

    ' The growth input is a percentage, so 6 gives 0.06 a year, about 0.4868% a month. MDoff is
    ' the one-month discount factor.
    MIR = _Quote.mvarfundgrowth / 100
    MReg = ((1 + MIR) ^ (1 / 12)) - 1
    MDoff = (1 + MReg) ^ (-1)

    Dim TE1M As Double = _Quote.iSinglePrem_TopUp1Mth
    Dim TE2M As Double = _Quote.iSinglePrem_TopUp2Mth
    Dim SE1M As Double = _Quote.iSinglePrem_ParSurr1Mth
    Dim SE2M As Double = _Quote.iSinglePrem_ParSurr2Mth
    Dim REI As Double = _Quote.iSinglePrem_RegIncStartMth
    Dim RIC As Double = _Quote.iSinglePrem_RegIncEndMth

    ' 95% of the premium, matching the 0.95 loading used in the projections.
    MaxMP = _Quote.dSinglePrem * 0.95

    ' A top-up counts only if it arrives no later than the income start; it is discounted from its
    ' own month.
    If REI >= TE1M Then
      MaxMP = MaxMP + _Quote.iSinglePrem_TopUp1 * 0.95 * (MDoff ^ (TE1M - 1))
    End If

    If REI >= TE2M Then
      MaxMP = MaxMP + _Quote.iSinglePrem_TopUp2 * 0.95 * (MDoff ^ (TE2M - 1))
    End If

    ' Penalties plus admin and growth
    If SE1M <= 60 Then
      ' Partial surrenders in the first 60 months are loaded by 4.5%, and later ones are taken at
      ' face value. Each is discounted from its own month.
      MaxMP = MaxMP - _Quote.iSinglePrem_ParSurr1 * 1.045 * (MDoff ^ (SE1M - 1))
    Else
      MaxMP = MaxMP - _Quote.iSinglePrem_ParSurr1 * (MDoff ^ (SE1M - 1))
    End If

    If SE2M <= 60 Then
      MaxMP = MaxMP - _Quote.iSinglePrem_ParSurr2 * 1.045 * (MDoff ^ (SE2M - 1))
    Else
      MaxMP = MaxMP - _Quote.iSinglePrem_ParSurr2 * (MDoff ^ (SE2M - 1))
    End If

    ' A fixed 1,500, discounted from the income end month, is held back.
    MaxMP = MaxMP - 1500 * (MDoff ^ (RIC - 1))

    ' The counter moves by Freq each pass: the body adds Freq - 1 and Next adds 1, so Freq must be
    ' at least 1 or the loop never ends. For example, start 13, end 24 and Freq 3 sum the discount
    ' factors for months 13, 16, 19 and 22.
    For YearC = _Quote.iSinglePrem_RegIncStartMth To _Quote.iSinglePrem_RegIncEndMth
      AnnuityFactor = AnnuityFactor + (MDoff ^ (YearC - 1))
      YearC = YearC + _Quote.iSinglePrem_RegInc_Freq - 1
    Next

    ' The divisor is at least 12 / (rate × Freq), and the rate rises for later start months.
    ' Monthly income starting by month 24 gives 1 / (0.095 / 12) ≈ 126.3. A start after month 60
    ' sets no floor.
    If REI <= 24 Then
      MinFactor = 1 / ((0.095 * _Quote.iSinglePrem_RegInc_Freq) / 12)
    ElseIf REI <= 36 Then
      MinFactor = 1 / ((0.106 * _Quote.iSinglePrem_RegInc_Freq) / 12)
    ElseIf REI <= 48 Then
      MinFactor = 1 / ((0.113 * _Quote.iSinglePrem_RegInc_Freq) / 12)
    ElseIf REI <= 60 Then
      MinFactor = 1 / ((0.12 * _Quote.iSinglePrem_RegInc_Freq) / 12)
    End If

    If MinFactor > AnnuityFactor Then AnnuityFactor = MinFactor
    ' Truncated to whole units and never negative.
    _Results.SP_MaxRegularDrawdownAmt = Int(SharedFunctionality.MaxDouble(0, MaxMP / AnnuityFactor))

    ' A requested income equal to the maximum counts as valid.
    If _Results.SP_MaxRegularDrawdownAmt < _Quote.iSinglePrem_RegInc Then
      _Results.SP_ValidRegularDrawdownAmt = False
    Else
      _Results.SP_ValidRegularDrawdownAmt = True
    End If
  End Sub

  ''' <summary>
  ''' Allocation multiplier by commission option: FSA 1.00, SPGOLD 1.0125, SPSILVER 1.025, and
  ''' anything else 1.05. With the 0.95 loading, these allocate 95%, about 96.19%, about 97.38% and
  ''' 99.75% of each payment.
  ''' </summary>
  Private Function GetSPDeallocation() As Double
    Dim DEALL As Double

    DEALL = 100

    If _Quote.PartSurrs = CommissionOptions.FSA Then
      DEALL = DEALL + 0
    ElseIf _Quote.PartSurrs = CommissionOptions.SPSILVER Then
      DEALL = DEALL + 2.5
    ElseIf _Quote.PartSurrs = CommissionOptions.SPGOLD Then
      DEALL = DEALL + 1.25
    Else
      DEALL = DEALL + 5
    End If
    DEALL = DEALL / 100
    Return DEALL
  End Function

#End Region 'main calc code

  ''' <summary>
  ''' Creates fresh input, rate and result objects; every property forwards to one of them.
  ''' </summary>
  Private Sub Initialize()
    _Results = New Results
    _Quote = New Quote()
    _Rates = New Rates()
  End Sub

  Public Sub New()
    MyBase.New()
    Initialize()
  End Sub

  Friend Sub CloseRatesDBConnection()
    '---This is a bit lame and clunky
    On Error Resume Next
    ' Any error from the close is ignored, including one caused by RdRates or DataAccess being
    ' Nothing.
    _Rates.RdRates.DataAccess.Close()
  End Sub
End Class

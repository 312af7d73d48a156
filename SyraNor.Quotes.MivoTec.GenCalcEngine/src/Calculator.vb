Imports System.Math
Imports SyraNor.Quotes.DataAccess

Public Class Calculator
    Protected Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Indexation text that the Dynamic setter stores as 1.75 and GetCOBE writes back.
    ''' </summary>
    Private Const BBG_INDEXATION_RATE_TEXT As String = "BBG"

    ' internal objects
    Dim _Rates As Rates
    Dim _Results As Results
    Dim _Quote As Quote
    Dim _Tests As Tests
    Dim _AnnFactorInd10K As Double

    Public ReadOnly Property MaturityValue_Guaranteed_PremiumLevel() As Double
        Get
            Dim GrowthRateIndex As Int32
            GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex

            MaturityValue_Guaranteed_PremiumLevel = _Results.res(GrowthRateIndex).MaturityValue_Projected_PremiumLevel
        End Get
    End Property

    ''' <summary>
    ''' Default property indexed by growth-rate index. _Results.res is filled in GrowthRates
    ''' order, so it is valid only after RunCalcCode.
    ''' </summary>
    Default Public ReadOnly Property MaturityValue_Projected_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            MaturityValue_Projected_PremiumLevel = _Results.res(GrowthRateIndex).MaturityValue_Projected_PremiumLevel
        End Get
    End Property
    Public ReadOnly Property MaturityValue_Projected_PremiumIndex(ByVal GrowthRateIndex As Integer) As Double
        Get
            MaturityValue_Projected_PremiumIndex = _Results.res(GrowthRateIndex).MaturityValue_Projected_PremiumIndex
        End Get
    End Property

    Public ReadOnly Property GuaranteedAnnuity_PremiumLevel() As Double
        Get
            Dim GrowthRateIndex As Int32
            GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex

            GuaranteedAnnuity_PremiumLevel = _Results.res(GrowthRateIndex).GuaranteedAnnuity_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityLevel_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Projected_AnnuityLevel_PremiumLevel = _Results.res(GrowthRateIndex).Projected_AnnuityLevel_PremiumLevel
        End Get
    End Property
    Public ReadOnly Property Projected_AnnuityIndex_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Projected_AnnuityIndex_PremiumLevel = _Results.res(GrowthRateIndex).Projected_AnnuityIndex_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property GetPostYear11_AllocationRate() As String
        Get
            GetPostYear11_AllocationRate = Rates.GetPostYear11_AllocationRate(_Quote.CommissionOption)
        End Get
    End Property

    'Pricing Control Variable Hookup
    Public Property RecalculationMode() As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode
        Get
            RecalculationMode = _Quote.RecalculationMode
        End Get
        Set(ByVal Value As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode)
            _Quote.RecalculationMode = Value
        End Set
    End Property

    Public Property HasBU() As Boolean
        Get
            HasBU = _Quote.Benefits.HasBU
        End Get
        Set(ByVal Value As Boolean)
            _Quote.Benefits.HasBU = Value
        End Set
    End Property

    Public Property BU_SumAssured() As Double
        Get
            BU_SumAssured = _Quote.Benefits.BU_SumAssured
        End Get
        Set(ByVal Value As Double)
            _Quote.Benefits.BU_SumAssured = Value
        End Set
    End Property


    Public Property BU_StartAge() As Integer
        Get
            BU_StartAge = _Quote.Benefits.BU_StartAge
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_StartAge = Value
        End Set
    End Property


    Public Property BU_EndAge() As Integer
        Get
            BU_EndAge = _Quote.Benefits.BU_EndAge
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_EndAge = Value
        End Set
    End Property

    Public Property BU_ClaimEndAge() As Integer
        Get
            BU_ClaimEndAge = _Quote.Benefits.BU_ClaimEndAge
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_ClaimEndAge = Value
        End Set
    End Property

    Public Property BU_DeferredPeriod() As Integer
        Get
            BU_DeferredPeriod = _Quote.Benefits.BU_DeferredPeriod
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_DeferredPeriod = Value
        End Set
    End Property

    Public Property BU_PreClaimIndexation() As Integer
        Get
            BU_PreClaimIndexation = _Quote.Benefits.BU_PreClaimIndexation
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_PreClaimIndexation = Value
        End Set
    End Property

    Public Property BU_PostClaimEscalation() As Integer
        Get
            BU_PostClaimEscalation = _Quote.Benefits.BU_PostClaimEscalation
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_PostClaimEscalation = Value
        End Set
    End Property

    Public Property BU_PercentAdd() As Integer
        Get
            BU_PercentAdd = _Quote.Benefits.BU_PercentAdd
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_PercentAdd = Value
        End Set
    End Property

    Public Property BU_PerMilleAdd() As Integer
        Get
            BU_PerMilleAdd = _Quote.Benefits.BU_PerMilleAdd
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_PerMilleAdd = Value
        End Set
    End Property

    Public Property BU_PerMilleDur() As Integer
        Get
            BU_PerMilleDur = _Quote.Benefits.BU_PerMilleDur
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.BU_PerMilleDur = Value
        End Set
    End Property
    ''' <summary>
    ''' Annual premium = first-year instalment x frequency; 100 paid monthly gives 1200.
    ''' </summary>
    Public ReadOnly Property AnnualPremium() As Double
        Get
            AnnualPremium = DefaultResult.RP_Total_ByYear.ValueElement(0) * _Quote.FrequencyInternal
        End Get
    End Property

    Public Property NumberAge() As String
        Get
            NumberAge = _Quote.iNumberAge.ToString()
        End Get
        Set(ByVal Value As String)
            ' The value must parse with Convert.ToDateTime, or FormatException is thrown.
            _Quote.iNumberAge = Convert.ToDateTime(Value)
        End Set
    End Property


    ' CrystalToQuote - sexind
    Public Property sexind() As Int16
        Get
            sexind = _Quote.Client.iSex
        End Get
        Set(ByVal Value As Int16)
            'sexind is female if not 0
            If Value = 0 Then
                _Quote.Client.iSex = SyraNor.Quotes.MivoTec.GenCalcEngine.Enumerators.EnumGender.enumMale
            Else
                _Quote.Client.iSex = SyraNor.Quotes.MivoTec.GenCalcEngine.Enumerators.EnumGender.enumFemale
            End If
        End Set
    End Property


    ' CrystalToQuote - SmokerStatus
    Public Property SmokerStatus() As SyraNor.Quotes.MivoTec.GenCalcEngine.Enumerators.SmokerStatusType
        Get
            SmokerStatus = _Quote.Client.SmokerStatus
        End Get
        Set(ByVal Value As SyraNor.Quotes.MivoTec.GenCalcEngine.Enumerators.SmokerStatusType)
            _Quote.Client.SmokerStatus = Value
        End Set
    End Property

    ' CrystalToQuote - startdate
    Public Property DateStart() As String
        Get
            DateStart = _Quote.StartDate.ToString()
        End Get
        Set(ByVal Value As String)
            ' Parsed with the current culture; the getter returns the date in that culture's
            ' format.
            _Quote.StartDate = Convert.ToDateTime(Value)
        End Set
    End Property

    ' Future Functionality to be Enabled in UQE 4 
    ' CrystalToQuote - Pknown
    Public Property Pknown() As Int16
        Get
            Pknown = _Quote.mvarPKnown
        End Get
        Set(ByVal Value As Int16)
            _Quote.mvarPKnown = Value
        End Set
    End Property

    ' CrystalToQuote - polterm
    Public Property PolicyTerm() As Int32
        Get
            PolicyTerm = _Quote.PolicyTerm
        End Get
        Set(ByVal Value As Int32)
            _Quote.PolicyTerm = Value
        End Set
    End Property

    ' CrystalToQuote - PolicyMaturityDate
    Public Property MaturityDate As Date
        Get
            MaturityDate = _Quote.MaturityDate
        End Get
        Set(ByVal value As Date)
            _Quote.MaturityDate = value
        End Set
    End Property

    ' CrystalToQuote - ageret
    Public Property AgeAtRetirement() As Int32
        Get
            AgeAtRetirement = _Quote.AgeAtRetirement
        End Get
        Set(ByVal Value As Int32)
            _Quote.AgeAtRetirement = Value
        End Set
    End Property

    ' CrystalToQuote - freq
    Public Property Freq() As Int32
        Get
            'Val (Frequency) did not work here thus
            Freq = CShort(_Quote.FrequencyInternal)
        End Get
        Set(ByVal Value As Int32)
            _Quote.FrequencyInternal = Value
        End Set
    End Property

    ' CrystalToQuote - dynamic
    Public Property Dynamic() As String
        Get
            Dynamic = _Quote.Indexation.ToString()
        End Get
        Set(ByVal Value As String)
            ' A "%" sign is dropped, so "3%" and "3" are the same. A Nothing value passes this
            ' line and throws NullReferenceException at Equals; an empty string reaches
            ' Double.Parse and throws FormatException.
            If Not String.IsNullOrEmpty(Value) Then Value = Value.Replace("%", String.Empty)
            ' "BBG" is stored as 1.75, and GetCOBE turns 1.75 back into BBG, so the two must
            ' stay in step.
            If Value.Equals(BBG_INDEXATION_RATE_TEXT) Then
                _Quote.Indexation = 1.75
            Else
                ' Double.Parse uses the current culture, so the decimal separator follows the
                ' machine settings.
                _Quote.Indexation = Double.Parse(Value)
            End If
        End Set
    End Property

    ' CrystalToQuote - rprem
    Public Property RPrem() As Double
        Get
            RPrem = _Quote.RegularPremium
        End Get
        Set(ByVal Value As Double)
            _Quote.RegularPremium = Value
        End Set
    End Property

    ' CrystalToQuote - sprem
    Public Property SPrem() As Double
        Get
            SPrem = _Quote.SinglePremiumValue
        End Get
        Set(ByVal Value As Double)
            _Quote.SinglePremiumValue = Value
        End Set
    End Property

    ' CrystalToQuote - fundgrowth
    Public ReadOnly Property GetFundGrowthIndex() As Int32
        Get
            Return GrowthRates.GetGrowthRateIndex(_Quote.SelectedGrowthRate)
        End Get
    End Property

    Public Property Fundgrowth() As Double
        Get
            Fundgrowth = _Quote.SelectedGrowthRate
        End Get
        Set(ByVal Value As Double)
            _Quote.SelectedGrowthRate = Value
        End Set
    End Property


    ' FundFee
    ReadOnly Property FundMgmtFeePercent() As Double
        Get
            FundMgmtFeePercent = Rates.FundManagementFeePercent
        End Get
    End Property

    ' CrystalToQuote - inflation
    Public Property Inflation() As Int32
        Get
            Inflation = _Quote.Inflation
        End Get
        Set(ByVal Value As Int32)
            _Quote.Inflation = Value
        End Set
    End Property

    ' UQE4 Hookup

    Public Property AgeOrTerm() As Int16
        Get
            AgeOrTerm = _Quote.iAgeOrTerm
        End Get
        Set(ByVal Value As Int16)
            _Quote.iAgeOrTerm = Value
        End Set
    End Property

    'Future Functionality to be Enabled in UQE 4 
    ' Period

    Public Property ShortenedPaymentTerm() As Integer
        Get
            ShortenedPaymentTerm = _Quote.ShortenedPaymentTerm
        End Get
        Set(ByVal Value As Integer)
            _Quote.ShortenedPaymentTerm = Value
        End Set
    End Property

    ' CrystalToQuote - partsurrs
    Public Property PartSurrs() As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
        Get
            PartSurrs = _Quote.CommissionOption
        End Get
        Set(ByVal Value As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions)
            _Quote.CommissionOption = Value
        End Set
    End Property

    ' CrystalToQuote - percentaddwop
    Public Property PercentAddWOP() As Integer
        Get
            PercentAddWOP = _Quote.Benefits.WOPPercentAdd
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.WOPPercentAdd = Value
        End Set
    End Property

    ' CrystalToQuote - WOPCOB
    Public Property WOP() As Boolean
        Get
            WOP = _Quote.Benefits.HasWOP
        End Get
        Set(ByVal Value As Boolean)
            _Quote.Benefits.HasWOP = Value
        End Set
    End Property

    ' CrystalToQuote - Benefit indexation for WOP

    Public Property WOPBenefit_Indexation() As Integer
        Get
            WOPBenefit_Indexation = _Quote.Benefits.WOP_Indexation
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.WOP_Indexation = Value
        End Set
    End Property

    ' CrystalToQuote - targetwhat
    Public Property TargetWhat() As Int16
        Get
            TargetWhat = _Quote.TargetWhat
        End Get
        Set(ByVal Value As Int16)
            _Quote.TargetWhat = Value
        End Set
    End Property

    ' CrystalToQuote - targetamount
    Public Property TargetAmount() As String
        Get
            TargetAmount = _Quote.TargetAmount
        End Get
        Set(ByVal Value As String)
            _Quote.TargetAmount = Value
        End Set
    End Property

    ' CrystalToQuote - GrowthSelection
    Public Property GrowthSelection() As Int16
        Get
            GrowthSelection = GrowthRates.GrowthSelection
        End Get
        Set(ByVal Value As Int16)
            GrowthRates.GrowthSelection = Value
        End Set
    End Property
    '2:3 
    ' ExampleYear
    Public ReadOnly Property ExampleYear() As Double
        Get
            ' Two thirds of the term, rounded to a whole year: 20 gives 13 and 25 gives 17.
            ExampleYear = Math.Round(DefaultResult.TermInYears * 0.6666666666666666)
        End Get
    End Property


    ' ExampleFundValue
    Public ReadOnly Property ExampleFundValue() As Double
        Get
            ExampleFundValue = DefaultResult.Total_FundValue(CInt(ExampleYear))
        End Get
    End Property


    ' ExampleCosts det take from standard results or level results, does not seem to matter


    Public ReadOnly Property ExampleRenewalCosts() As Double
        Get
            ExampleRenewalCosts = TotalRenewalCosts(Math.Round(ExampleYear))
        End Get
    End Property

    ' FinalYearPremium


    Public ReadOnly Property FinalYearPremium() As Double
        Get
            FinalYearPremium = FinalRegularPremium(_Quote.PremiumTerm)
        End Get
    End Property
    ' FinalYearAllocCost

    Public ReadOnly Property FinalYearAllocCost() As Double
        Get
            FinalYearAllocCost = RenewalCosts(_Quote.PremiumTerm)
        End Get
    End Property

    ' CrystalToQuote - FVArrays
    Public ReadOnly Property FVArrays(ByVal InterestRate As Int32, ByVal iYear As Integer) As Double
        Get
            FVArrays = _Results.Res(InterestRate).Total_FundValue(iYear)
        End Get
    End Property

    ' CrystalToQuote - SVArrays
    Public ReadOnly Property SVArrays(ByVal InterestRate As Int32, ByVal iYear As Integer) As Double
        Get
            SVArrays = RP_AdjustNominalValue(_Results, InterestRate, iYear) + SP_AdjustNominalValue(_Results, InterestRate, iYear)
        End Get
    End Property

    ' CrystalToQuote - reduction
    ' simple rename, we are getting the unadjusted fund smid year values
    Public ReadOnly Property ReductionInGrowth(ByVal iYear As Int16) As Double
        Get
            ReductionInGrowth = DefaultResult.Total_FundPercentReductionInYear(iYear)
        End Get
    End Property

    ' CrystalToQuote - growth
    Public ReadOnly Property AnnualGrowth(ByVal iYear As Int16) As Double
        Get
            AnnualGrowth = DefaultResult.Total_FundGrowthInYear(iYear)
        End Get
    End Property

    ' CrystalToQuote - bonus
    Public ReadOnly Property Bonus(ByVal iYear As Int16) As Double
        Get
            Bonus = DefaultResult.BonusInYear.ValueElement(iYear)
        End Get
    End Property

    ' CrystalToQuote - spen
    Public ReadOnly Property SurrenderPenalty(ByVal iYear As Int16) As Double
        Get
            SurrenderPenalty = DefaultResult.Total_SurrenderPenalty(iYear)
        End Get
    End Property

    ' CrystalToQuote - admin fee 
    Public ReadOnly Property AdminFee(ByVal iYear As Int16) As Double
        Get
            AdminFee = DefaultResult.RP_AdminFee.ValueElement(iYear)
        End Get
    End Property

    ' CrystalToQuote - InitialCosts
    ' this number may be wrong, if you try to take away later costs
    ' need to use Standard.initailcostsinyear if change is required
    Public ReadOnly Property InitialCosts(ByVal iYear As Int16) As Double
        Get
            InitialCosts = DefaultResult.Total_InitailCostsInYear(iYear)
        End Get
    End Property

    ' CrystalToQuote - InitialCostsTotal
    Public ReadOnly Property InitialCostsTotal() As Double
        Get
            ' Sum of initial costs for year indices 0 to 5, six entries.
            InitialCostsTotal = DefaultResult.Total_InitailCostsInYear(0) + DefaultResult.Total_InitailCostsInYear(1) + DefaultResult.Total_InitailCostsInYear(2) + DefaultResult.Total_InitailCostsInYear(3) + DefaultResult.Total_InitailCostsInYear(4) + DefaultResult.Total_InitailCostsInYear(5)
        End Get
    End Property
    'Doc_Copy Changes 30012010
    ' InitialCosts per Frequency
    Public ReadOnly Property InitialCostsTotalByFrequency() As Double
        Get
            ' Total x Freq / 12: a total of 1200 gives 1200 monthly, 400 quarterly and 100
            ' annually.
            InitialCostsTotalByFrequency = InitialCostsTotal / (12 / Freq)
        End Get
    End Property
    ' CrystalToQuote - rencosts
    Public ReadOnly Property RenewalCosts(ByVal iYear As Int16) As Double
        Get
            RenewalCosts = DefaultResult.RP_RenewalPremiumCost_ByYear.ValueElement(iYear)
        End Get
    End Property

    ' CrystalToQuote - BidOfferSpread
    Public ReadOnly Property BidOfferSpread(ByVal iYear As Int16) As Double
        Get
            BidOfferSpread = DefaultResult.RP_BidOffer.ValueElement(iYear)
        End Get
    End Property

    ' CrystalToQuote - Year6AllocationCharge
    Public ReadOnly Property Year6AllocationCharge(ByVal iYear As Int16) As Double
        Get
            Year6AllocationCharge = DefaultResult.RP_Year6Allocation.ValueElement(iYear)
        End Get
    End Property

    ' CrystalToquote - RiskChargeAnnual
    Public ReadOnly Property RiskChargeAnnual(ByVal iYear As Int16) As Double
        Get
            RiskChargeAnnual = DefaultResult.RiskCharge(iYear)
        End Get
    End Property
    ' CrystalToQuote - UWPcharg
    Public ReadOnly Property GuaranteedChargeAnnual(ByVal iYear As Int16) As Double
        Get
            GuaranteedChargeAnnual = DefaultResult.Total_FENTATIACharge(iYear)
        End Get
    End Property
    ' CrystalToQuote - TotalRenewalCosts
    Public ReadOnly Property TotalRenewalCosts(ByVal iYear As Int16) As Double
        Get
            TotalRenewalCosts = DefaultResult.TotalRenewalCosts(iYear)
        End Get
    End Property
    ' CrystalToQuote - iNumberOfYears 
    ReadOnly Property iNumberOfYears() As Double
        Get
            iNumberOfYears = DefaultResult.TermInYears
        End Get
    End Property

    ''' <summary>
    ''' Gets the Default Growth Rate Results from the Result Set 
    ''' This is calculated using the Selected Growth Rate from the User 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property DefaultResult() As Result
        Get
            ' Result for the default growth rate; valid only after CalculateResults has filled
            ' _Results.
            Return _Results.res(GrowthRates.DefaultGrowthRateIndex)
        End Get
    End Property

    Private ReadOnly Property GuaranteedResult() As Result
        Get
            Return _Results.res(GrowthRates.GuaranteedGrowthRateIndex)
        End Get
    End Property

    ' CrystalToQuote - ProjAnnInd

    Public ReadOnly Property Projected_AnnuityIndex_PremiumIndex(ByVal Intrate As Int32) As Double
        Get
            Return SharedFunctionality.MaxDouble(_Results.res(Intrate).Projected_AnnuityIndex_PremiumIndex, 0)
        End Get
    End Property

    ' CrystalToQuote - ProjAnnLev
    Public ReadOnly Property Projected_AnnuityLevel_PremiumIndex(ByVal Intrate As Int32) As Double
        Get
            Return SharedFunctionality.MaxDouble(_Results.res(Intrate).Projected_AnnuityLevel_PremiumIndex, 0)
        End Get
    End Property

    ' CrystalToQuote - GuarAnn

    Public ReadOnly Property GuaranteedAnnuity_PremiumIndex(ByVal Intrate As Int16) As Double
        Get
            Return SharedFunctionality.MaxDouble(_Results.res(Intrate).GuaranteedAnnuity_PremiumIndex, 0)
        End Get
    End Property

    ' CrystalToQuote - RegPrem
    ' I think you can just take the .RegularPremium

    Public ReadOnly Property RegularPremium() As Double
        Get
            RegularPremium = DefaultResult.RP_Total_ByYear.ValueElement(0)
        End Get
    End Property

    ' CrystalToQuote - SinglePrem

    Public ReadOnly Property SinglePremium() As Double
        Get
            SinglePremium = DefaultResult.SinglePremium
        End Get
    End Property
    ' CrystalToQuote - OutputWOP
    Public ReadOnly Property OutputWOP() As Boolean
        Get
            OutputWOP = _Quote.Benefits.HasWOP
        End Get
    End Property

    ' CrystalToQuote - FinalRegularPremium

    Public ReadOnly Property FinalRegularPremium(ByVal Year As Int16) As Double
        Get
            ' Year 1 adds the single premium to that year's regular premium.
            FinalRegularPremium = DefaultResult.RegularPremium_ByYearArray.ValueElement(Year)
            '****Changed for Vantage - FinalPremium is added to the SinglePremium at Year 1
            If Year = 1 Then
                FinalRegularPremium = FinalRegularPremium + DefaultResult.SinglePremium
            End If
        End Get
    End Property

    ' CrystalToQuote - GenPrivateSOP
    Public ReadOnly Property GenPrivateSOP() As Double
        Get
            GenPrivateSOP = DefaultResult.FinalPremPaidNetOfWOP
        End Get
    End Property

    'Future Functionality to be Enabled in UQE 4 

    ' CrystalToQuote - AnnuityRateFENTATIAGuar (Interest Rate)
    Public ReadOnly Property AnnuityRateFENTATIAGuar() As Double
        Get
            Dim CheckRate As Double
            CheckRate = _Results.res(GrowthRates.GuaranteedGrowthRateIndex).GuaranteedAnnuity_PremiumIndex
            AnnuityRateFENTATIAGuar = CheckRate
        End Get
    End Property

    ' CrystalToQuote - MIN INVOKED
    Public ReadOnly Property MinInvoked() As Boolean
        Get
            MinInvoked = _Results.MinimumInvoked
        End Get
    End Property

    ' CrystalToQuote - MAX INVOKED
    Public ReadOnly Property MaxInvoked() As Boolean
        Get
            MaxInvoked = _Results.MaximumInvoked
        End Get
    End Property

    '1.2
    'CrystalToQuote - isnegative
    Public ReadOnly Property IsNegativeFund() As Boolean
        Get
            IsNegativeFund = _Tests.IsNegativeFund
        End Get
    End Property

    ' CrystalToQuote - IncreasedInContinuation
    Public ReadOnly Property BenefitIncreaseMin() As Boolean
        Get
            BenefitIncreaseMin = _Quote.Benefits.IncreaseMin
        End Get
    End Property


    ' CrystalToQuote - Decreased inContinuation
    Public ReadOnly Property BenefitDecreaseMax() As Boolean
        Get
            BenefitDecreaseMax = _Quote.Benefits.DecreaseMax
        End Get
    End Property
    ' CrystalToQuote - output_commission
    Public ReadOnly Property Output_Commission() As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
        Get
            Output_Commission = _Quote.CommissionOption
        End Get
    End Property

    ' CrystalToQuote - GAF

    Public ReadOnly Property GAF() As Double
        Get
            GAF = DefaultResult.GAF
        End Get
    End Property

    ' CrystalToQuote - GAF10K
    Public ReadOnly Property GAF10K() As Double
        Get
            GAF10K = DefaultResult.GAFPer10k
        End Get
    End Property

    'Future Functionality to be Enabled in UQE 4 
    ' CrystalToQuote - AnnFactLev
    ' Projected?
    Public ReadOnly Property AnnFactorLevel10K() As Double
        Get
            AnnFactorLevel10K = DefaultResult.AnnuityFactorLevelPer10k
        End Get
    End Property

    ' CrystalToQuote - AnnFactInd
    Public ReadOnly Property AnnFactorInd10K() As Double
        Get
            AnnFactorInd10K = _AnnFactorInd10K
        End Get
    End Property

    ' CrystalToQuote - YrOGBonus12
    Public ReadOnly Property Total12YearBonus() As Double
        Get
            Total12YearBonus = DefaultResult.Year12OnGoingBonus
        End Get
    End Property

    ' CrystalToQuote - FENTATIARegSOP
    Public ReadOnly Property OutputRegularUWPSOP(ByVal Year As Int16) As Double
        Get
            ' Months are counted back from maturity: for a 240-month term, year 5 is month 180
            ' and year 0 is the last month.
            OutputRegularUWPSOP = GuaranteedResult.RegularSOP_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (Year * 12))
        End Get
    End Property

    ' CrystalToQuote - NOMFUND (Fund Rate for FENTATIA)
    'this should probably be the guaranteed rates
    Public ReadOnly Property FundRateFENTATIAGuar(ByVal Year As Int16) As Double
        Get
            ' The single premium part counts only at year 0, the maturity month. The regular
            ' part counts only when the month index is 144 or more: for a 240-month term, year
            ' 8 (month 144) counts and year 9 (month 132) gives 0.
            FundRateFENTATIAGuar = 0
            ''single premuim component 
            If _Quote.SinglePremiumValue > 0 AndAlso Year = 0 Then
                '******50% Minumimum Added for SinglePremium 
                FundRateFENTATIAGuar = GuaranteedResult.SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths)

            End If
            ''regular premium component 
            If _Quote.RegularPremium > 0 Then
                If (_Quote.PolicyTermInMonths - (12 * Year)) >= 144 Then 'greater than 12 Years
                    FundRateFENTATIAGuar = FundRateFENTATIAGuar + GuaranteedResult.RP_FENTATIAGuarSV_ByMonth.ValueElement((_Quote.PolicyTermInMonths - (12 * Year)))
                End If
            End If

        End Get
    End Property


    Public Property GuaranteedPeriod() As Int32
        Get
            GuaranteedPeriod = _Quote.GuaranteedPeriod
        End Get
        Set(ByVal Value As Int32)
            _Quote.GuaranteedPeriod = value
        End Set
    End Property

#Region "Country and Product hookup"
    Public Property ProductType() As GenCalcEngine.Enumerators.GNBTypes
        Get
            Return _Quote.ProductType
        End Get
        Set(ByVal Value As GenCalcEngine.Enumerators.GNBTypes)
            _Quote.ProductType = Value
        End Set
    End Property
    Public Property OccupationClass() As Int32
        Get
            Return _Quote.Client.OccupationClass
        End Get
        Set(ByVal Value As Int32)
            _Quote.Client.OccupationClass = Value
        End Set
    End Property

    Public ReadOnly Property IllustratedAnnuityRate() As Double
        Get
            Return _Rates.IllustratedAnnuityRate
        End Get
    End Property
#End Region

#Region "Subroutine CalculateResults"

    ''' <summary>
    ''' Projects one Result per growth rate and adds them in index order, so _Results.res(i)
    ''' belongs to GrowthRates index i, which every indexed property relies on. The rates and
    ''' index are set on _Quote before each projection, since the regular premium projection
    ''' reads GrowthRateIndex to choose how growth is recorded.
    ''' </summary>
    Private Sub CalculateResults()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim sw As Stopwatch = Stopwatch.StartNew()

        Try
            Dim i As Integer
            Dim _CurrentResult As Result
            'Clear results 
            _Results.res.Clear()
            'Loop through growth rates then calculate proejcted maturity values
            For i = 0 To GrowthRates.Count - 1

                _Quote.GrossGrowthRate = GrowthRates.GetGrowthRate(i).GrossRate(_Quote.FundManagementCharge)
                _Quote.NetGrowthRate = GrowthRates.GetGrowthRate(i).NetRate(_Quote.FundManagementCharge)
                _Quote.GrowthRateIndex = i
                ' Regular projection unless contributions are single only; a single-only quote
                ' starts from an empty Result.
                If _Quote.ContributionsKnown <> Enumerators.enumContributionsType.enumSINGLE_KNOWN And _Quote.ContributionsKnown <> Enumerators.enumContributionsType.enumSingle_UNKNOWN Then
                    _CurrentResult = FundCalculation_RegularPremium(_Quote)
                Else
                    _CurrentResult = New Result
                End If
                ' The single premium part is added into the same Result, including
                ' single-unknown quotes whose premium the target step has solved.
                If _Quote.SinglePremiumValue <> 0 Or _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN Then
                    _CurrentResult = FundCalculation_SinglePremium(_Quote, _CurrentResult)
                End If

                _Results.res.Add(_CurrentResult)
            Next i

            ' Zero-indexation results are built after _Results is filled because they may be
            ' _Results itself.
            Calculate_FinalValues(_Results, Calculate_WithZeroIndexation())

        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try
    End Sub

#End Region

#Region "Subroutine FillFinal"
    ''' <summary>
    ''' Fills DefaultResult.RegularPremium_ByYearArray for years 1 to 80 with the annual
    ''' premium, instalment x frequency, and must run after CalculateResults. For a term given
    ''' in months (iAgeOrTerm = 0) that ends in a part year, only the instalments due in that
    ''' part year are counted.
    ''' </summary>
    Private Sub FillFinal()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try
            Dim sMonth As Integer
            Dim sMonth0 As Integer
            Dim i As Integer
            sMonth0 = _Quote.PolicyTermInMonths
            sMonth = sMonth0 Mod 12
            For i = 1 To 80
                ' Int(months / 12) + 1 is the part year: 245 months gives year 21 with 5
                ' months.
                If _Quote.iAgeOrTerm = 0 And ((sMonth <> 0) And i = Int(sMonth0 / 12) + 1) Then
                    With DefaultResult
                        Select Case _Quote.FrequencyInternal
                            Case Quotes.MivoTec.GenCalcEngine.Enumerators.FrequencyType.MONTHLY
                                ' Monthly: one instalment per month, e.g. 100 x 12 x 5 / 12 =
                                ' 500.
                                .RegularPremium_ByYearArray.ValueElement(i) = DefaultResult.RP_Total_ByYear.ValueElement(i - 1) * _Quote.FrequencyInternal * sMonth / 12
                            Case Quotes.MivoTec.GenCalcEngine.Enumerators.FrequencyType.HALF_YEARLY
                                ' Half-yearly: Int((months - 1) / 6) + 1 instalments, so 5
                                ' months gives 1 and 7 months gives 2.
                                .RegularPremium_ByYearArray.ValueElement(i) = ((DefaultResult.RP_Total_ByYear.ValueElement(i - 1)) * (_Quote.FrequencyInternal) * (Int((sMonth - 1) / 6) + 1)) / 2
                            Case Quotes.MivoTec.GenCalcEngine.Enumerators.FrequencyType.QUARTERLY
                                ' Quarterly: 5 months gives Int(4 / 3) + 1 = 2 instalments,
                                ' e.g. 300 x 4 x 2 / 4 = 600.
                                .RegularPremium_ByYearArray.ValueElement(i) = ((DefaultResult.RP_Total_ByYear.ValueElement(i - 1)) * (_Quote.FrequencyInternal) * (Int((sMonth - 1) / 3) + 1)) / 4
                            Case Quotes.MivoTec.GenCalcEngine.Enumerators.FrequencyType.ANNUAL
                                .RegularPremium_ByYearArray.ValueElement(i) = .RP_Total_ByYear.ValueElement(i - 1) * _Quote.FrequencyInternal
                        End Select
                    End With
                Else
                    With DefaultResult
                        .RegularPremium_ByYearArray.ValueElement(i) = DefaultResult.RP_Total_ByYear.ValueElement(i - 1) * _Quote.FrequencyInternal
                    End With
                End If
            Next

        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try
    End Sub
#End Region

#Region "Function CalcFinalSumOfPremiums"

    Public Function CalcFinalSumOfPremiums() As Double
        ''note: when paramaters set to 0 then no growth occurs
        Dim SumOfPremiums As Double

        SumOfPremiums = DefaultResult.FinalPremPaidNetOfWOP

        CalcFinalSumOfPremiums = SumOfPremiums
    End Function

#End Region

    ''' <summary>
    ''' Main Sub that starts the calculation
    ''' </summary>
    Public Sub RunCalcCode()

        ' Entry point. If a step throws, closing the rates database is skipped; the Finally
        ' block only logs.
        log.Info("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try

            ' for each quote set up calcultions hard coded for the moment
            Me._Quote.PrepareQuoteForCalculation()   'for Vantage

            ' Lets the Windows Forms message queue run before the long calculation, with the
            ' quote already prepared.
            System.Windows.Forms.Application.DoEvents()
            ' services performs all the calcualtion cycles
            Me.CalculateQuote()

            ' close the rates database
            Me.CloseRatesDBConnection()

        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString(), sw.ElapsedMilliseconds))
            log.Info("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try
    End Sub


    '**************************************************************************
    ' function to ensure that all data access is closed
    Friend Sub CloseRatesDBConnection()
        ' Any error while closing is ignored.
        On Error Resume Next
        Me._Rates.RdRates.DataAccess.Close()
    End Sub

    ''' <summary>
    ''' Reduction in yield, in percent. Projects the policy at the effective-cost growth rate to
    ''' get the surrender value at term. It then finds the annual rate at which the actual
    ''' premiums, compounded monthly, reach that value. EffectiveCostNetRateLessRIY reports the
    ''' difference.
    ''' </summary>
    Private Function GetRIY(ByVal _Quote As Quote) As Double
        Dim RIY As Double
        Dim PV As Double
        Dim Test As Double
        Dim Upper As Double
        Dim Lower As Double
        ' Starting bracket: -1% and 10% a year.
        Dim IPlus1 As Double = -0.01
        Dim IPrev As Double = 0.1

        Dim EffectiveCost As Double
        Dim i As Int32

        'Quote Clones To be Used for Calculation
        Dim CloneQuote As Quote
        CloneQuote = _Quote.Clone

        ' Assigning a fresh Benefits object, rather than changing its fields, gives the
        ' projection its own rider settings and leaves _Quote.Benefits as it was.
        CloneQuote.Benefits = New Benefits
        ' use the effective cost growth rate to calculate the RIY
        ' I think that this is a gross rate that includes fees which are deducted annually and monthly at the results level

        CloneQuote.GrowthRateIndex = GrowthRates.EffectiveCostGrowthRateIndex
        ' I think that this all needs recalculating with the selcted growth rate having been set up.

        CloneQuote.GrossGrowthRate = GrowthRates.EffectiveCostGrowthRate.GrossRate(_Quote.FundManagementCharge)
        CloneQuote.NetGrowthRate = GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge)

        ' Without a single premium, the first-year regular premium is projected and its
        ' surrender value at term is the target. With any single premium, only the single
        ' premium is used, even if regular premiums are also present.
        If DefaultResult.SinglePremium = 0 Then
            CloneQuote.RegularPremium = CDec(DefaultResult.RegularPremium_ByYear.ValueElement(0))

            EffectiveCost = FundCalculation_RegularPremium(CloneQuote).RP_SurrenderValue_ByYear.ValueElement(CloneQuote.PolicyTerm)

        Else
            EffectiveCost = FundCalculation_SinglePremium(CloneQuote, New SyraNor.Quotes.MivoTec.GenCalcEngine.Result).SP_SurrenderValue_ByYear.ValueElement(CloneQuote.PolicyTerm)

        End If


        Dim MiscPrem As Double
        MiscPrem = DefaultResult.SinglePremium

        '*******Normal Regular Premium Policy

        If Val(CloneQuote.ShortenedPaymentTerm) = 0 Then
            CloneQuote.PremiumTermInMonths = CloneQuote.PolicyTermInMonths
        Else
            CloneQuote.PremiumTermInMonths = Val(CloneQuote.ShortenedPaymentTerm) * 12
        End If

        ' Accumulates the single premium, paid in month 1 only, at both bracket rates. Value =
        ' SP x (1 + r)^(months / 12); 10000 over 120 months at 10% gives 25937.42.
        If DefaultResult.SinglePremium > 0 Then
            For i = 1 To CloneQuote.PolicyTermInMonths
                If i > 1 Then
                    MiscPrem = 0
                End If

                'Millman Method cannot use FindPremMonth function as Term to Maturity might be
                Test = (Test + MiscPrem) * ((1 + IPlus1) ^ (1 / 12))
                Upper = (Upper + MiscPrem) * ((1 + IPrev) ^ (1 / 12))
            Next


            ' False position: RIY = low + (high - low) x (target - value at low) / (value at
            ' high - value at low), and the bracket end on the same side of the target is
            ' replaced. With 9000 at -1% and 25937 at 10%, a target of 17468.5 gives 4.5%. The
            ' loop stops only when abs(PV - EffectiveCost) < 0.01.
            Do
                'Value Single Prem
                MiscPrem = DefaultResult.SinglePremium

                ' improvement on the bracketing process
                RIY = IPlus1 + ((IPrev - IPlus1) * ((EffectiveCost - Test) / (Upper - Test)))

                PV = 0
                For i = 1 To CloneQuote.PolicyTermInMonths
                    If i > 1 Then
                        MiscPrem = 0
                    End If
                    PV = (PV + MiscPrem) * ((1 + RIY) ^ (1 / 12))

                Next

                MiscPrem = DefaultResult.SinglePremium


                If PV < EffectiveCost Then
                    IPlus1 = RIY
                    Test = PV
                Else

                    IPrev = RIY
                    Upper = PV


                End If
            Loop Until ((PV - EffectiveCost) ^ 2) < 0.0001

            ' Converted to percent: 0.025 becomes 2.5.
            RIY = RIY * 100
        Else

            ' FindPremMonth(i \ 12, i Mod 12) puts each instalment in months 1, 13, 25 and so
            ' on for annual payers, and in every month for monthly payers. The amount is that
            ' policy year's RP_Total_ByYear((i - 1) \ 12).
            For i = 1 To _Quote.PolicyTermInMonths
                ' improvement on the bracketing process
                Test = (Test + FindPremMonth(i \ 12, i Mod 12, Freq, DefaultResult.RP_Total_ByYear.ValueElement((i - 1) \ 12))) * ((1 + IPlus1) ^ (1 / 12))
                Upper = (Upper + FindPremMonth(i \ 12, i Mod 12, Freq, DefaultResult.RP_Total_ByYear.ValueElement((i - 1) \ 12))) * ((1 + IPrev) ^ (1 / 12))

            Next

            ' Same false-position search over the regular premium stream.
            Do
                ' improvement on the bracketing process
                RIY = IPlus1 + ((IPrev - IPlus1) * ((EffectiveCost - Test) / (Upper - Test)))

                PV = 0
                For i = 1 To CloneQuote.PolicyTermInMonths
                    PV = (PV + FindPremMonth(i \ 12, i Mod 12, Freq, DefaultResult.RP_Total_ByYear.ValueElement((i - 1) \ 12))) * ((1 + RIY) ^ (1 / 12))

                Next

                If PV < EffectiveCost Then
                    IPlus1 = RIY
                    Test = PV
                Else
                    IPrev = RIY
                    Upper = PV
                End If
            Loop Until ((PV - EffectiveCost) ^ 2) < 0.0001

            RIY = RIY * 100

        End If

        Return RIY

    End Function

    'Doc_Copy Changes 27012010
    Public ReadOnly Property EffectiveCostNetRatePlusFMCLessRIY As Double
        Get
            ' Percent, to 2 decimals; RIY is already in percent. Net 0.05, charge 0.01 and RIY
            ' 1.2 give 6.00 - 1.2 = 4.80.
            Return System.Math.Round(((GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) + _Quote.FundManagementCharge) * 100) - _Results.RIY, 2)
        End Get
    End Property

    Public ReadOnly Property EffectiveCostNetRateLessRIY As Double
        Get
            Return System.Math.Round((GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) * 100) - _Results.RIY, 2)
        End Get
    End Property

    Public ReadOnly Property EffectiveCostNetRate As Double
        Get
            Return System.Math.Round(GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) * 100, 2)
        End Get
    End Property


    'CrystalToQuote - Annuity table
    Function GetAnnuityTable() As ADODB.Recordset
        'this is 1 pupmaturity values and 3 corresponding annuity values
        Dim outRS As ADODB.Recordset
        ' A single row across four growth rates, indices 0 to 3, so GrowthRates must hold at
        ' least four. Maturity values are taken at the default result's term year, and
        ' projected annuities are floored at zero by the properties.
        Dim i As Int16

        outRS = CreateAnnuityRecordset()
        '1 result sets need to be output
        'add the pup set or rows as it is called

        outRS.AddNew()
        'set the first two items for the set being calculated
        For i = 0 To 3
            outRS.Fields("GrowthRate" & i + 1).Value = GrowthRates.GetGrowthRate(i).Value & "%"

            outRS.Fields("MaturityRate" & i + 1).Value = Me.RP_AdjustNominalValue(_Results, i, CShort(iNumberOfYears)) + Me.SP_AdjustNominalValue(_Results, i, CShort(iNumberOfYears))

            'Future Functionality to be Enabled in UQE 4 
            outRS.Fields("NoGuaranteeAnnuityInd" & i + 1).Value = Projected_AnnuityIndex_PremiumIndex(i)
            outRS.Fields("NoGuaranteeAnnuityLevel" & i + 1).Value = Projected_AnnuityLevel_PremiumIndex(i)

            'Future Functionality to be Enabled in UQE 4 
            outRS.Fields("GuaranteedAnnuity" & i + 1).Value = Me.GuaranteedAnnuity_PremiumIndex(i)
        Next
        outRS.Update()
        GetAnnuityTable = outRS
    End Function
    Public ReadOnly Property RIY As Double
        Get
            Return _Results.RIY
        End Get
    End Property
    'CrystalToQuote - Annuity Recordset
    Private Function CreateAnnuityRecordset() As ADODB.Recordset
        'this is 1 pupmaturity values and 3 corresponding annuity values
        Dim outrstemp As ADODB.Recordset
        outrstemp = New ADODB.Recordset
        outrstemp = New ADODB.Recordset
        With outrstemp
            ' A client-side cursor lets a recordset built from appended fields be opened
            ' without a connection; fields must be appended before Open.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            With .Fields
                .Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("MaturityRate1", ADODB.DataTypeEnum.adDouble)
                .Append("MaturityRate2", ADODB.DataTypeEnum.adDouble)
                .Append("MaturityRate3", ADODB.DataTypeEnum.adDouble)
                .Append("MaturityRate4", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityInd1", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityInd2", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityInd3", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityInd4", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityLevel1", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityLevel2", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityLevel3", ADODB.DataTypeEnum.adDouble)
                .Append("NoGuaranteeAnnuityLevel4", ADODB.DataTypeEnum.adDouble)
                .Append("GuaranteedAnnuity1", ADODB.DataTypeEnum.adDouble)
                .Append("GuaranteedAnnuity2", ADODB.DataTypeEnum.adDouble)
                .Append("GuaranteedAnnuity3", ADODB.DataTypeEnum.adDouble)
                .Append("GuaranteedAnnuity4", ADODB.DataTypeEnum.adDouble)
            End With
            .Open()
        End With
        CreateAnnuityRecordset = outrstemp
    End Function

    Private Function CreatePUPRecordset() As ADODB.Recordset
        'this is 1 pupmaturity values and 3 corresponding annuity values
        Dim outrstemp As ADODB.Recordset
        outrstemp = New ADODB.Recordset
        outrstemp = New ADODB.Recordset
        With outrstemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            With .Fields
                .Append("Year", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("PupMaturityValue1", ADODB.DataTypeEnum.adDouble)
                .Append("PupAnnuityValue1", ADODB.DataTypeEnum.adDouble)

            End With
            .Open()
        End With
        CreatePUPRecordset = outrstemp
    End Function

    'CrystalToQuote - PUPTable
    'This is done different, here i denote it in dollars rather than factors

    Function GetPupTable() As ADODB.Recordset
        'this is 1 pupmaturity values and 3 corresponding annuity values
        Dim PUPMaturityValue As Double = 0
        ' PUP rows come from growth-rate index 0 only. The last year is dropped when its
        ' paid-up value is 0.
        Dim Index As Int32
        Dim OutRS As ADODB.Recordset
        Dim i As Int16 = 0
        Dim iAnnAge1 As Integer = _Quote.Client.AgeNext - 1
        Dim j As Integer


        'Create a New PUP Recordset
        OutRS = CreatePUPRecordset()
        Dim pupYears As Int32
        pupYears = Me.iNumberOfYears
        If Me._Results.res(i).PUP_MaturityValue.ValueElement(pupYears) = 0 Then
            pupYears = pupYears - 1
        End If
        'CrystalToQuote - PUPTable
        For j = 1 To pupYears
            Index = iAnnAge1 + j
            OutRS.AddNew()

            OutRS.Fields("Year").Value = j
            OutRS.Fields("GrowthRate1").Value = GrowthRates.GetGrowthRate(i).Value & "%"
            OutRS.Fields("PupMaturityValue1").Value = _Results.res(i).PUP_MaturityValue.ValueElement(j)
            OutRS.Fields("PupAnnuityValue1").Value = _Results.res(i).PUP_AnnuityValue.ValueElement(j)

            OutRS.Update()
        Next


        'For Output
        GetPupTable = OutRS
    End Function


    ' CrystalToQuote - FundTable
    Function GetFundTable() As ADODB.Recordset
        'Establish Variables
        Dim Index As Integer                      ' used for the first loop
        ' One row per policy year across four growth rates, indices 0 to 3. NomValue is the
        ' rate's fund floored at zero, lifted within the guarantee window to the guaranteed
        ' result's value. AdjNomValue is the adjusted value. SurrValue is the adjusted value
        ' less the surrender penalty, floored at zero.
        Dim Index2 As Int16                       ' used for the second loop 
        Dim iAnnAge1 As Int16                     ' Start Age
        Dim Fundrate1 As Double
        Dim GrtFundRate As Double
        Dim PUPMaturityValue As Double = 0
        Dim OutRS As ADODB.Recordset
        Dim Index3 As Integer = 0


        iAnnAge1 = _Quote.Client.AgeNext - 1

        'Create a New Fund Recordset
        OutRS = CreateFundRecordset()
        Dim temp As Int16
        With DefaultResult
            'Output the Results of PupMaturityValues
            For Index2 = 1 To iNumberOfYears

                ' The age for the row, written as "year/age": year 3 at age next birthday 41
                ' gives "3/43".
                Index = iAnnAge1 + Index2

                'Create a New record on the Output Recordset
                OutRS.AddNew()

                'Assign Age (Index2) and Year (Index)
                OutRS.Fields("Year").Value = CStr(Index2) & "/" & CStr(Index)

                For temp = 0 To 3
                    OutRS.Fields("GrowthRate" & CStr(temp + 1)).Value = GrowthRates.GetGrowthRate(temp).Value & "%"

                    'Fund rate for GrowthRate (i)
                    'Nominal Values are the raw values
                    Fundrate1 = _Results.Res(temp).Total_FundValue(Index2)
                    'modify for max at zero here

                    GrtFundRate = SharedFunctionality.MaxDouble(FVArrays(temp, Index2), 0)
                    'For Guaranteed Rates 290110
                    If _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumSINGLE_KNOWN Or _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN Then
                        Fundrate1 = SP_AdjustNominalValue(_Results, temp, Index2)
                        ' Single premium guarantee window: the year has reached the term and
                        ' the term is at least 120 months, so a 96-month term never qualifies.
                        If (Index2 * 12 >= _Quote.PolicyTermInMonths) And Index2 * 12 >= 120 Then ' and previously <=
                            '50% Minimum for SP Added
                            If (Index2 * 12) > _Quote.PolicyTermInMonths Then
                                ' The month index is capped at the term in a part final year:
                                ' 245 months in year 21 gives 245, not 252.
                                Index3 = _Quote.PolicyTermInMonths
                            Else
                                Index3 = Index2 * 12
                            End If
                            GrtFundRate = SharedFunctionality.MaxDouble(_Results.Res(temp).SP_FENTATIAFundValue_ByYear.ValueElement(Index2), GuaranteedResult.SP_FENTATIAGuarSV_ByMonth.ValueElement(Index3))
                            ' CQ RF 2270
                            GrtFundRate = SharedFunctionality.MaxDouble(GrtFundRate, 0)

                        End If
                    Else
                        Fundrate1 = RP_AdjustNominalValue(_Results, temp, Index2)
                        'Later used to retrieve from the Guaranteed Rates Result Set from Index(Year) * 12
                        If Index2 * 12 >= (_Quote.PolicyTermInMonths - (60)) And Index2 * 12 >= 144 Then 'and previously <=
                            ' Regular premium window: within the last 60 months and at least
                            ' 144 months in. A 240-month term gives years 15 to 20 and a
                            ' 180-month term years 12 to 15; the month index is capped at the
                            ' term.
                            If (Index2 * 12) > _Quote.PolicyTermInMonths Then
                                Index3 = _Quote.PolicyTermInMonths
                            Else
                                Index3 = Index2 * 12
                            End If
                            'Max of
                            ' '3)	Maximum of:
                            ' '•	the Fund value excluding the Guarantee FENTATIA calculated at the Guaranteed Growth Rate set for the Current Growth Rate + the period left on the Policy multiplied by 1/120th of the Difference between Fund based on the Current Growth Rate and the Guaranteed Fund value excluding the Guarantee FENTATIA, OR 
                            ' '•	the Guaranteed Fund Value excluding the Guarantee FENTATIA.
                            GrtFundRate = SharedFunctionality.MaxDouble(_Results.Res(temp).RP_FENTATIAFundValue_ByYear.ValueElement(Index2), GuaranteedResult.RP_FENTATIAGuarSV_ByMonth.ValueElement(Index3))
                            ' CQ RF 2270
                            GrtFundRate = SharedFunctionality.MaxDouble(GrtFundRate, 0)

                        End If
                    End If

                    OutRS.Fields("GrowthRate" & CStr(temp + 1) & "NomValue").Value = GrtFundRate

                    'Adj Nom Values remain consistent in both cases Regular & Single Premium
                    OutRS.Fields("GrowthRate" & CStr(temp + 1) & "AdjNomValue").Value = Fundrate1
                    OutRS.Fields("GrowthRate" & CStr(temp + 1) & "SurrValue").Value = SharedFunctionality.MaxDouble(Fundrate1 - (SharedFunctionality.MaxDouble(SurrenderPenalty(Index2), 0)), 0)

                Next
                'Set the Benefit Sum Assured
                If _Quote.Benefits.BU_StartAge <= Index And _Quote.Benefits.BU_EndAge >= Index Then
                    ' BU sum assured comes from result 0, taking the previous year index's
                    ' total times the year's premium-holiday adjustment, and only within the
                    ' BU age window.
                    OutRS.Fields("BUSumAssured").Value = _Results.res(0).Total_BU_SumAssured_ByYear.ValueElement(Index2 - 1) * Rates.BU_PremiumHolidayAdjustmentRates(Index2)
                Else
                    OutRS.Fields("BUSumAssured").Value = 0
                End If
                'CQ RF 3079
                OutRS.Fields("SurrenderPenalty").Value = SharedFunctionality.MaxDouble(SurrenderPenalty(Index2), 0)
                ' Year 1 includes the single premium through FinalRegularPremium.
                OutRS.Fields("CummPremium").Value = FinalRegularPremium(Index2)

                'Updates the recordset
                OutRS.Update()

            Next

        End With
        GetFundTable = OutRS
    End Function


    ''' <summary>
    ''' Calculates the Adjusted Nominal Maturity Value for the Single Premium 
    ''' Takes the Higher of the Zero Interest and Current Fund Rates for Years < 10
    ''' Takes the Higher of the Tarhet Interest ,Current Fund and Guaranteed for Years > 10
    ''' </summary>
    ''' <param name="Year"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SP_AdjustNominalValue(ByVal tmpresults As Results, ByVal GrowthRateIndex As Int32, ByVal Year As Int32) As Double
        ' Adjusted value of the single premium part, with the same three net-rate bands as
        ' RP_AdjustNominalValue but on a 120-month window. The reference fund is used before
        ' year 10, the value is blended over the last 120 months, and the own fund is kept
        ' from the term month on. Below the guaranteed rate the own fund is lifted to the
        ' guaranteed fund only in the term year, and only for terms of at least 10 years.
        Dim AdjNomValue As Double = 0.0
        With tmpresults
            'Values set to Index = GrowthRateIndex with Guaranteed Results
            'Guaranteed Fund Values
            AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)

            If GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) < GrowthRates.GuaranteedGrowthRate.NetRate(_Quote.FundManagementCharge) Then 'For Guaranteed rates
                'Guaranteed Fund Values
                If Year >= (10) And Year = .res(GrowthRateIndex).TermInYears Then
                    AdjNomValue = SharedFunctionality.MaxDouble(AdjNomValue, .res(GrowthRates.GuaranteedGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year))
                End If
            ElseIf GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) < GrowthRates.PenaltyGrowthRate.NetRate(_Quote.FundManagementCharge) Then 'For Default Retail Growth Rate
                If GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) <> GrowthRates.GuaranteedGrowthRate.NetRate(_Quote.FundManagementCharge) Then

                    'Current Fund Value (Policy < 10 Yrs)
                    If Year < 10 Then
                        'Fund Values at the Current Growth Rate for Year < 10 (Also tests for the Fund Value at Guaranteed Growth Rate)
                        AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.GuaranteedGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)

                        'Current Growth Rate Fund Results if Year*12 < Policy Term and within the last 120 months
                    ElseIf Year * 12 < _Quote.PolicyTermInMonths And ((Year * 12) >= (_Quote.PolicyTermInMonths - (120))) Then

                        ' Blend weight = (120 - months left) / 12 / 10: 0 at 120 months left,
                        ' 0.5 at 60, 0.9 at 12. For a 240-month term in year 15, ref 20000 and
                        ' own 26000 give 20000 + 600 x 5 = 23000.
                        AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.GuaranteedGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) + (SharedFunctionality.MaxDouble(.res(GrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) - SharedFunctionality.MaxDouble(.res(GrowthRates.GuaranteedGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)) / 10 * ((120 - ((_Quote.PolicyTermInMonths) - (Year * 12))) / 12)

                    ElseIf Year * 12 < _Quote.PolicyTermInMonths Then
                        ' Years from 10 on that are more than 120 months before maturity use
                        ' the reference alone.
                        AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.GuaranteedGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)
                    End If
                End If

            ElseIf GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) >= GrowthRates.PenaltyGrowthRate.NetRate(_Quote.FundManagementCharge) Then 'For Target Rates  >>= #1.10
                'Penalty Fund Values
                If Year < 10 Then
                    AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.PenaltyGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)
                    'Target Rates together with Current Rates
                ElseIf ((Year * 12 < _Quote.PolicyTermInMonths) And ((Year * 12) >= (_Quote.PolicyTermInMonths - (120)))) Then

                    AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.PenaltyGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) + (SharedFunctionality.MaxDouble(.res(GrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) - SharedFunctionality.MaxDouble(.res(GrowthRates.PenaltyGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)) / 10 * ((120 - ((_Quote.PolicyTermInMonths) - (Year * 12))) / 12)

                ElseIf Year * 12 < _Quote.PolicyTermInMonths Then
                    AdjNomValue = SharedFunctionality.MaxDouble(.res(GrowthRates.PenaltyGrowthRateIndex).SP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)

                End If
            End If
        End With
        SP_AdjustNominalValue = AdjNomValue
    End Function

    ''' <summary>
    ''' Adjusted value of the regular premium part for one growth rate and year, floored at
    ''' zero. Rates fall into bands by net rate: below the guaranteed rate, below the penalty
    ''' rate, and at or above the penalty rate. The two upper bands use a reference fund
    ''' (guaranteed or penalty rate) before year 12 and blend towards the rate's own fund from
    ''' 180 to 60 months before maturity. In the last 60 months they keep the own fund.
    ''' </summary>
    Private Function RP_AdjustNominalValue(ByVal tmpresults As Results, ByVal GrowthRateIndex As Int32, ByVal Year As Int32) As Double

        Dim AdjNomValue As Double = 0.0
        'Prepare Values for the Nominal Value to be dispalyed on the Fund Table 
        'If both Investment-Only and Standard Premiums are present 
        'modify to zero for results are effectively floored at zero

        AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)

        ' Below the guaranteed rate the own fund is kept. It is lifted to the guaranteed fund
        ' from year 12 within the last 60 months, and always in the term year.
        If GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) < GrowthRates.GuaranteedGrowthRate.NetRate(_Quote.FundManagementCharge) Then 'For Guaranteed rates

            'For Guaranteed Rates Only (Target Case and Default Rates for Published/Guranteed Rates). For Years > 10, the values can be higher, thus taking the max value
            If (Year >= 12 And (Year * 12 >= ((_Quote.PolicyTermInMonths) - (60)))) Or Year = _Quote.PolicyTerm Then
                AdjNomValue = SharedFunctionality.MaxDouble(AdjNomValue, tmpresults.res(GrowthRates.GuaranteedGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year))
            End If
        ElseIf GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) < GrowthRates.PenaltyGrowthRate.NetRate(_Quote.FundManagementCharge) Then
            'For the Current Rates

            If GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) <> GrowthRates.GuaranteedGrowthRate.NetRate(_Quote.FundManagementCharge) Then
                'Current Fund Value (Policy < 10 Yrs)
                If Year < 12 Then
                    ' Before year 12 the guaranteed-rate fund is the reference. A rate whose
                    ' net value equals the guaranteed one never reaches this branch and keeps
                    ' its own fund.
                    AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.GuaranteedGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)
                    'Check Sets Fund Values for Years between Term and Term_120 Months
                ElseIf Year * 12 < _Quote.PolicyTermInMonths - 60 And (Year * 12 >= (_Quote.PolicyTermInMonths - 180)) Then
                    ' Blend = ref + (own - ref) / 10 x (180 - months left) / 12. The weight
                    ' runs from 0 at 180 months left to 0.9 at 72. With 120 months left, ref
                    ' 10000 and own 14000, the result is 10000 + 400 x 5 = 12000.
                    AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.GuaranteedGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) + (SharedFunctionality.MaxDouble(tmpresults.res(GrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) - SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.GuaranteedGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)) / 10 * ((180 - ((_Quote.PolicyTermInMonths) - (Year * 12))) / 12)

                ElseIf Year * 12 < _Quote.PolicyTermInMonths - (60) Then
                    ' Years from 12 on that are still more than 180 months before maturity use
                    ' the reference alone.
                    AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.GuaranteedGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)

                End If
            End If
        ElseIf GrowthRates.GetGrowthRate(GrowthRateIndex).NetRate(_Quote.FundManagementCharge) >= GrowthRates.PenaltyGrowthRate.NetRate(_Quote.FundManagementCharge) Then

            'For Target Rates  >= #1.10 (Segreggation Criteion 1.2 < D1.10)

            'Penalty Fund Values
            If Year * 12 < 144 Then
                ' Same rules with the penalty-rate fund as reference; Year * 12 < 144 is the
                ' same test as Year < 12.
                AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.PenaltyGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)
                'Target Rates together with Current Rates
            ElseIf Year * 12 < _Quote.PolicyTermInMonths - (60) And (Year * 12 >= (_Quote.PolicyTermInMonths - (180))) Then
                AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.PenaltyGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) + (SharedFunctionality.MaxDouble(tmpresults.res(GrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0) - SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.PenaltyGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)) / 10 * ((180 - ((_Quote.PolicyTermInMonths) - (Year * 12))) / 12)
                'Sets for Years between Term and Term_120 Months
            ElseIf Year * 12 < _Quote.PolicyTermInMonths - (60) Then
                AdjNomValue = SharedFunctionality.MaxDouble(tmpresults.res(GrowthRates.PenaltyGrowthRateIndex).RP_FENTATIAFundValue_ByYear.ValueElement(Year), 0)
            End If

        End If
        RP_AdjustNominalValue = AdjNomValue

    End Function

    'CrystalToQuote - FundTable Recordset

    Private Function CreateFundRecordset() As ADODB.Recordset
        Dim OutRSTemp As ADODB.Recordset = New ADODB.RecordsetClass

        With OutRSTemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            With .Fields
                'Appends the Header Fields to the Recordset
                .Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("Year", ADODB.DataTypeEnum.adVarChar, 20)
                .Append("CummPremium", ADODB.DataTypeEnum.adDouble)
                'Nominal Value
                .Append("GrowthRate1NomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate1SurrValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate1AdjNomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate2NomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate2SurrValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate2AdjNomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate3NomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate3SurrValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate3AdjNomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate4NomValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate4SurrValue", ADODB.DataTypeEnum.adDouble)
                .Append("GrowthRate4AdjNomValue", ADODB.DataTypeEnum.adDouble)
                .Append("SurrenderPenalty", ADODB.DataTypeEnum.adDouble)
                .Append("SumofPremiums", ADODB.DataTypeEnum.adDouble)


                .Append("BUSumAssured", ADODB.DataTypeEnum.adDouble)


            End With
            .Open()
        End With
        CreateFundRecordset = OutRSTemp

    End Function


    '******Changes from 313 value to final fundvalue (CrystalToQuote Guaranteed Value)


    Public Function GetCOBE() As String
        ' Builds the code string as coverage, then "/" plus the BU code and "/" plus the WOP
        ' code when those riders are on. With both premiums or neither, coverage is empty and
        ' the string starts with "/".
        Dim Coverage As String = String.Empty
        Dim BU_Rate As String = String.Empty
        Dim WOP_Rate As String = String.Empty
        Dim Indexation As String = Dynamic


        ' Maps the 1.75 stored for the BBG text back to that text, the reverse of the Dynamic
        ' setter.
        If (Convert.ToDouble(Dynamic) * 100) = (Convert.ToDouble(1.75) * 100) Then Indexation = BBG_INDEXATION_RATE_TEXT

        ' coverage
        If SPrem > 0 And RPrem = 0 Then
            ' Single premium coverage is looked up with "0" as the indexation.
            Coverage = Rates.GetCoverageCobe(ProductType, PartSurrs, "0", Quotes.MivoTec.GenCalcEngine.Enumerators.PremiumTypeEnum.SinglePremium)
        ElseIf RPrem > 0 And SPrem = 0 Then
            Coverage = Rates.GetCoverageCobe(ProductType, PartSurrs, Indexation, Quotes.MivoTec.GenCalcEngine.Enumerators.PremiumTypeEnum.RegularPremium)
        Else
            Coverage = ""
        End If

        'For the different Commission Codes for Benefits Depending on whether Published or Guaranteed Rates is being printed - 
        If _Quote.Benefits.HasBU Then
            BU_Rate = Rates.GetBenefitCobe(Quotes.DataAccess.Enumerators.BenefitType.CriticalIllness_Calibr, Indexation, Enumerators.EnumFunctions.ToRateValue(_Quote.Benefits.BU_PostClaimEscalation).ToString)
            Coverage = String.Concat(Coverage, "/", BU_Rate)
        End If

        If _Quote.Benefits.HasWOP Then
            'depending on whether indexed 
            If _Quote.Benefits.WOP_Indexation = Quotes.MivoTec.GenCalcEngine.Enumerators.WOPIndexation.BBGPercent Then
                ' A WOP indexation of BBGPercent passes the BBG text instead of a rate.
                WOP_Rate = Rates.GetBenefitCobe(Quotes.DataAccess.Enumerators.BenefitType.WOP_Flex, Indexation, BBG_INDEXATION_RATE_TEXT)
            Else
                WOP_Rate = Rates.GetBenefitCobe(Quotes.DataAccess.Enumerators.BenefitType.WOP_Flex, Indexation, Enumerators.EnumFunctions.ToRateValue(_Quote.Benefits.WOP_Indexation).ToString)

            End If
            Coverage = Coverage & "/" & WOP_Rate
        End If

        Return Coverage

    End Function


    Public Property RatesDBName() As String
        Get
            Return _Rates.RatesDBName
        End Get
        Set(ByVal Value As String)
            _Rates.RatesDBName = Value
        End Set
    End Property


    Public Property RatesDBPath() As String
        Get
            Return _Rates.RatesDBPath
        End Get
        Set(ByVal Value As String)
            _Rates.RatesDBPath = Value
        End Set
    End Property

    Public Property RatesDBPassword() As String
        Get
            Return _Rates.RatesDBPassword
        End Get
        Set(ByVal Value As String)
            _Rates.RatesDBPassword = Value
        End Set
    End Property

    Public Property TargetType() As Integer
        Get
            Return _Quote.TargetWhat
        End Get
        Set(ByVal Value As Integer)
            _Quote.TargetWhat = Value
        End Set
    End Property


    Public ReadOnly Property GrowthRates() As Quotes.MivoTec.ObtaTec.ClsGrowthRates
        Get
            GrowthRates = _Rates.RdRates.GrowthRates
        End Get
    End Property


#Region "Private functions"
    ''' <summary>
    ''' Only for quotes whose contribution is unknown: solves the premium into _Quote, then
    ''' clears the benefit increase and decrease flags.
    ''' </summary>
    Private Sub Calculate_TargetValues()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try

            If _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_UNKNOWN Or _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN Then
                FundCalculation_TargetedCase(_Quote)
                _Quote.Benefits.IncreaseMin = False
                _Quote.Benefits.DecreaseMax = False
            End If

        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try
    End Sub

#End Region

#Region "Function Calculate_RetirementFund"


    ''' <summary>
    ''' Target value at term. Every target is first inflated over the term, target x (1 +
    ''' inflation)^term, and the result is rounded up to a whole unit.
    ''' </summary>
    Private Function Calculate_RetirementFund(ByVal quote As Quote) As Double
        Dim AnnuityFactor As Double     ' used in the calculation of the annuity factor


        Dim tempvalue As Double
        ' Fund target: 100000 at 2% over 10 years is 121899.44, giving 121900. Int(x +
        ' 0.99999) rounds up unless the fraction is below 0.00001.
        If quote.dSelectedTermTarget > 0 Then
            ' Retirement fund based on "fund of N dollars"
            tempvalue = Int((quote.dSelectedTermTarget * ((1 + quote.InflationasDecimal) ^ quote.PolicyTerm)) + 0.99999)
        Else
            If quote.TargetWhat = Enumerators.ClsEnumTargetWhat.enumtranspolann Then
                ' Basic Retirement Income at Retirement Date

                AnnuityFactor = _Rates.MortailityRates_Basic.CalcAnnuityFactor(quote.AgeAtRetirement, quote.MaturityDate.Year, 0, 0.5, 0.01, quote.GuaranteedPeriod, 0)

                ' Pension income target: inflated income x (1 + renewal expense) x annuity
                ' factor / (1 - initial expense).
                tempvalue = quote.dSelectedTermPensionTarget * ((1 + quote.InflationasDecimal) ^ quote.PolicyTerm)
                tempvalue = tempvalue * (1 + Rates.RenewalExpenseAnnuity) * AnnuityFactor
                tempvalue = tempvalue / (1 - Rates.InitialExpenseAnnuity)


                ' Int(x + 0.999999) rounds up unless the fraction is below 0.000001.
                tempvalue = Int(tempvalue + 0.999999)

            Else
                ' The guaranteed and non-guaranteed annuity targets differ only in the fifth
                ' factor argument, 0 against 0.01. Both then apply a flat 1.015 multiplier.
                If quote.TargetWhat = Enumerators.ClsEnumTargetWhat.enumTransGtdAnn Then

                    ' Guaranteed Annuity
                    AnnuityFactor = CDec(_Rates.MortailityRates_Projected.CalculateAnnuityFactor(quote.AgeAtRetirement, quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0, quote.GuaranteedPeriod, 0))

                Else
                    'Non Guaranteed annuity 
                    AnnuityFactor = CDec(_Rates.MortailityRates_Projected.CalculateAnnuityFactor(quote.AgeAtRetirement, quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0.01, quote.GuaranteedPeriod, 0))
                End If
                tempvalue = quote.dSelectedTermPensionTarget * ((1 + quote.InflationasDecimal) ^ quote.PolicyTerm)
                tempvalue = tempvalue * 1.015 * AnnuityFactor


                tempvalue = Int(tempvalue + 0.999999)

            End If
        End If
        Return tempvalue
    End Function

#End Region

#Region "Function FundCalculation_SinglePremium"
    ''' <summary>
    ''' Projects the single premium month by month into the Result passed in and returns that
    ''' same object, so a regular premium result can carry both parts. It writes the single
    ''' premium into RP_Tranche_ByYear(0), replacing any regular premium stored there.
    ''' </summary>
    Private Function FundCalculation_SinglePremium(ByVal quote As Quote, ByVal result As Result) As Result
        Dim Age As Int32
        Dim iyear As Integer
        Dim imonth As Integer
        Dim ipremmonth As Integer
        Dim TestRyder As Double = 0

        result.RP_Tranche_ByYear.ValueElement(0) = quote.SinglePremiumValue

        Dim MonthsThisYear As Int32

        'Calculate These
        Dim Deallocation As Double
        Dim BUCharge As Double
        Dim fundBeforeBUCharge As Double
        Dim Total_idash As Double
        Dim idash As Double
        Dim FundMgmtFeeFactor As Double


        ' idash is the net monthly rate. Total_idash grosses it up by the fund fee so that (1
        ' + Total_idash) x FundMgmtFeeFactor = 1 + idash. At net 5% and fee 1%: idash is about
        ' 0.4074%, Total_idash about 0.4915%, and the factor about 0.999163.
        ' FundManagementFeePercent is a percent, hence the / 100.
        idash = (1 + quote.NetGrowthRate) ^ (1 / 12) - 1 ' For the Net of basic Management Charge but he FMC is Subtracted from the Fund
        Total_idash = ((1 + quote.NetGrowthRate) / (1 - Rates.FundManagementFeePercent / 100)) ^ (1 / 12) - 1 'for total Monthly Growth Rate
        FundMgmtFeeFactor = (1 - Rates.FundManagementFeePercent / 100) ^ (1 / 12)
        Deallocation = 1 - Rates.GetDeallocationRate("SP", quote.PolicyTerm, 0, result.RP_Tranche_ByYear.ValueElement(0), quote.CommissionOption)
        'Adjusted Regular Premium taken into Account
        If result.RP_Tranche_ByYear.ValueElement(0) <> 0 Then ' will always be 12
            ' Opening fund = premium x (1 - deallocation rate) x bid/offer factor, and the
            ' difference is the year-1 initial cost. With rate 0.05 and factor 0.95, 10000
            ' gives 9025 and a cost of 975.
            result.SP_FENTATIAFundValue_ByYear.ValueElement(0) = Deallocation * result.RP_Tranche_ByYear.ValueElement(0) * Rates.BidOfferSpread
            result.SP_InitailCosts_ByYear.ValueElement(1) = (result.RP_Tranche_ByYear.ValueElement(0) - result.SP_FENTATIAFundValue_ByYear.ValueElement(0))
        End If

        For iyear = 1 To quote.PolicyTerm 'total years, could be part years,
            Age = quote.Client.AgeNext - 1 + iyear
            ' normalised fund var 6
            With result
                .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear - 1)
                'determine the number of months to be processed for this year. This accounts for the part year

                If (iyear = quote.PolicyTerm) Then
                    ' A whole-year term runs 12 months in its last year; otherwise the
                    ' remainder runs, e.g. 5 months for 245 months with a 21-year term.
                    If quote.PolicyTerm = (quote.PolicyTermInMonths / 12) Then
                        MonthsThisYear = 12
                    Else
                        MonthsThisYear = quote.PolicyTermInMonths Mod 12
                    End If
                Else
                    MonthsThisYear = 12
                End If
                ' Each month applies the unit charge, the BU charge and growth. On
                ' anniversaries counted back from maturity ((term months - month) Mod 12 = 0,
                ' e.g. months 5, 17 ... 245 for 245) it also adds the maturity bonus. That
                ' bonus lookup reads the Calculator's PolicyTerm and
                ' _Quote.PolicyTermInMonths, not the quote argument.
                For imonth = 1 To MonthsThisYear
                    'calculate the month index
                    ipremmonth = ((iyear - 1) * 12) + imonth
                    ' if true then standard - Yes sp is still in UWPS
                    .RegularSOP_ByMonth.ValueElement(ipremmonth) = quote.SinglePremiumValue

                    '1:3 regular UWPS but irrelevant for policy with single premiums

                    'calculate the monthly main fund charge
                    If .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) > 0 Then
                        .SP_FENTATIA_Charge.ValueElement(iyear) = .SP_FENTATIA_Charge.ValueElement(iyear) + (.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * Rates.Monthly_Unit_Charge)
                        .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) - (.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * Rates.Monthly_Unit_Charge)
                        ' FundMgmtFeeFactor is deducted in Calculator and not in results

                    End If

                    'calculate the monthly risk charge
                    ' this always nominal
                    result.SP_RiskCostsInYear.ValueElement(iyear) = result.SP_RiskCostsInYear.ValueElement(iyear) + TestRyder
                    result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) - TestRyder

                    'calculate the monthly BU Charge
                    result.BU_Charge_ByYear.ValueElement(iyear - 1) = 0
                    If quote.Benefits.HasBU Then
                        ' add recalc
                        If quote.Benefits.BU_StartAge <= Age And quote.Benefits.BU_EndAge >= Age Then
                            ' The BU charge here uses the flat BU_SumAssured, not an indexed
                            ' total, and applies only while the age is inside the BU window.
                            result.BU_Charge_ByYear.ValueElement(iyear - 1) = _Rates.Calculate_BURate(iyear, quote.Benefits.BU_PercentAdd, quote.Benefits.BU_PerMilleAdd, _
                                                                quote.Benefits.BU_PerMilleDur) * quote.Benefits.BU_SumAssured * 12
                        End If
                    End If
                    BUCharge = result.BU_Charge_ByYear.ValueElement(iyear - 1)
                    ' Fund before the BU charge, used to scale the return of premium by the
                    ' share of fund the charge leaves: 10000 falling to 9950 multiplies it by
                    ' 0.995.
                    fundBeforeBUCharge = result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear)
                    '*************************************************************************************/
                    '**
                    '** Changes Made:
                    '** 1. For Benefits taking a RyderBenefit where the Benefit is Coupled with the Main Policy
                    '**    and which therefore add to the Main Premium, for these types of Benefits Coupled with the Main Policy
                    '**    In the CET Policy, we calculate the Total Fund Value Amount (Including for the Main Fund Amount and Relevant Portion of the Coupled
                    '**    Benefit Fund Amount).  Remove the Portion Attributable to the Coupled Benefit Fund Amount from this Total Fund Value Amount 
                    '**    and against the Relevant Portion of the Total Fund Value Amount  (Relevant Portion = Proportion of Total Fund Value Amt-Coupled Benefit Fund Amt 
                    '**    (Net Fund Amt) / Total Benefit Fund Amt + Net Fund Amt), Charge the relevant Basic and Other Additional Charges.
                    '**
                    '**
                    '**    The calculation of the Return of Premium Amount for a Policy Fund, now needs to factor in this RyderBenefitCost Deduction.
                    '**    The Total Fund Amount for a Coupled Policy will now (unlike before) be less that the Defined Return Of Premium Amount.
                    '**
                    '** PPT Reference: Policy Continuation, RETURN OF PREMIUM ON SURRENDER
                    '**
                    '** Var Used: iyear Purpose: Current Year
                    '**         Result: All Structural directions utilised.
                    '**
                    '*************************************************************************************/

                    '***87#***
                    result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) - BUCharge
                    ' added for 2.62
                    If result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) > 0 Then
                        result.SP_ReturnOfPremium = result.SP_ReturnOfPremium * (result.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) / fundBeforeBUCharge)
                    Else ' need to adjust the final premium, but cannot go lower than 0
                        result.SP_ReturnOfPremium = result.SP_ReturnOfPremium - BUCharge
                    End If

                    '*********************************************************************************

                    'Fund growth for the month
                    If .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) > 0 Then
                        .SP_FundGrowthInYear.ValueElement(iyear) = .SP_FundGrowthInYear.ValueElement(iyear) + (.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * Total_idash)
                        .SP_FundPercentReductionInYear.ValueElement(iyear) = .SP_FundPercentReductionInYear.ValueElement(iyear) + (.SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * (1 + Total_idash) * (1 - FundMgmtFeeFactor))
                        .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * (1 + idash)
                    End If

                    'calculate and add maturity bonus into the policy, this is not a gaurentedd rate area
                    If ((quote.PolicyTermInMonths - ipremmonth) Mod 12 = 0) Then
                        '************************************
                        If .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) > 0 Then .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) * (1 + Rates.GetMaturityBonusSP(PolicyTerm - iyear, _Quote.PolicyTermInMonths \ 12))
                        '************************************
                    End If

                    'move some values across
                    If (ipremmonth = quote.PolicyTermInMonths) Then
                        ' The guaranteed value is non-zero only in the final month, which is
                        ' the month Calculate_FinalValues and FundRateFENTATIAGuar read.
                        .SP_FENTATIAGuarSV_ByMonth.ValueElement(ipremmonth) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear)
                    Else
                        .SP_FENTATIAGuarSV_ByMonth.ValueElement(ipremmonth) = 0
                    End If

                Next imonth
                ' The surrender penalty applies only in the first 12 years and while at least
                ' 60 months remain; whole-year terms pass remaining years + 1. It is a rate
                ' times the single premium.
                If iyear <= 12 And iyear * 12 <= (quote.PolicyTermInMonths - 60) Then
                    If quote.IsTermWholeYearOnly = True Then
                        .SP_SurrenderPenalty.ValueElement(iyear) = Rates.GetSurrenderPenaltySP(iyear, _Quote.PolicyTerm + 1 - iyear) * result.RP_Tranche_ByYear.ValueElement(0)
                    Else
                        .SP_SurrenderPenalty.ValueElement(iyear) = Rates.GetSurrenderPenaltySP(iyear, _Quote.PolicyTerm - iyear) * result.RP_Tranche_ByYear.ValueElement(0)
                    End If
                Else
                    .SP_SurrenderPenalty.ValueElement(iyear) = 0
                End If
                ' deduct to obtain the surrender value
                .SP_SurrenderValue_ByYear.ValueElement(iyear) = .SP_FENTATIAFundValue_ByYear.ValueElement(iyear) - .SP_SurrenderPenalty.ValueElement(iyear)

            End With

        Next iyear

        result.SinglePremium = quote.SinglePremiumValue

        result.TermInYears = quote.PolicyTerm

        FundCalculation_SinglePremium = result

    End Function
#End Region

#Region "Sub Calculate_FinalValues"
    ''' <summary>
    ''' Fills the maturity and annuity outputs on StandardResult from the standard results and
    ''' the zero-indexation LevelResults, then computes RIY. Without indexation both arguments
    ''' are the same object, so level and indexed figures come out equal.
    ''' </summary>
    Private Sub Calculate_FinalValues(ByRef StandardResult As Results, ByVal LevelResults As Results)
        Dim bestfit As Integer
        Dim AdjNomValue As Double
        Dim gtered1 As Double
        Dim gtered2 As Double
        Dim output As Integer
        Dim i As Integer
        Dim AnnuityIntRateGtee As Double
        Dim AnnuityLoading As Double
        Dim LevelAnnuityFactor As Double
        Dim IndexAnnuityFactor As Double

        bestfit = GrowthRates.DefaultGrowthRateIndex
        StandardResult.res(bestfit).TermInYears = _Quote.PolicyTerm

        AnnuityIntRateGtee = _Quote.dAnnuityIntRateGtee
        AnnuityLoading = 0.01
        LevelAnnuityFactor = _Rates.MortailityRates_Projected.CalculateAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0, _Quote.GuaranteedPeriod, 0)
        IndexAnnuityFactor = _Rates.MortailityRates_Projected.CalculateAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0.01, _Quote.GuaranteedPeriod, 0)
        ' gtered1 includes the guaranteed period and drives GAF and every guaranteed annuity.
        ' gtered2 differs only by a zero guaranteed period and is used only for GAFPer10k.
        gtered1 = _Rates.MortailityRates_Basic.CalcAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, AnnuityIntRateGtee, 0.5, AnnuityLoading, _Quote.GuaranteedPeriod, 0)
        gtered2 = _Rates.MortailityRates_Basic.CalcAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, AnnuityIntRateGtee, 0.5, AnnuityLoading, 0, 0)
        StandardResult.res(bestfit).GAF = gtered1
        StandardResult.res(bestfit).GAFPer10k = Math.Round(Rates.CalcFinalAnnuity(10000, gtered2, False), 2)

        'annuity
        'the factor and final annuity are calculated both level and later
        StandardResult.res(bestfit).AnnuityFactorLevelPer10k = Rates.CalcFinalAnnuity(10000, LevelAnnuityFactor, True)
        _AnnFactorInd10K = Rates.CalcFinalAnnuity(10000, IndexAnnuityFactor, True)

        'Allocate Results from Guaranteed Result to Projected and Guaranteed Results for including the Return of Premium on Death / WOP Event
        output = GrowthRates.GuaranteedGrowthRateIndex


        ' In both sets and for both premium parts, each rate's value at term is floored at the
        ' return of premium held by the guaranteed-rate result. Fund, surrender value and
        ' last-month guaranteed value are raised together so they agree.
        For i = 0 To GrowthRates.Count - 1

            'For the Sum of Premiums and the TriggeredGuarFund other than the Standard(Default) Growth Rate
            If LevelResults.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < LevelResults.res(output).RP_ReturnOfPremium Then
                LevelResults.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = LevelResults.res(output).RP_ReturnOfPremium
                LevelResults.res(i).RP_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = LevelResults.res(output).RP_ReturnOfPremium
                LevelResults.res(i).RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = LevelResults.res(output).RP_ReturnOfPremium
            End If


            'SINGLE PREMIUM CAUSED PROBLEMS IN UQE 2
            If LevelResults.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < LevelResults.res(output).SP_ReturnOfPremium Then
                LevelResults.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = LevelResults.res(output).SP_ReturnOfPremium
                LevelResults.res(i).SP_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = LevelResults.res(output).SP_ReturnOfPremium
                LevelResults.res(i).SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = LevelResults.res(output).SP_ReturnOfPremium
            End If
            'Calculation done on both Standard and Level Results due to Differences between Return of Premiums
            'Standard Set 
            If StandardResult.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < StandardResult.res(output).RP_ReturnOfPremium Then
                StandardResult.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = StandardResult.res(output).RP_ReturnOfPremium
                StandardResult.res(i).RP_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = StandardResult.res(output).RP_ReturnOfPremium
                StandardResult.res(i).RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = StandardResult.res(output).RP_ReturnOfPremium
            End If
            '' SINGLE PREMIUM CAUSED PROBLEMS IN UQE 2
            If StandardResult.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < StandardResult.res(output).SP_ReturnOfPremium Then
                StandardResult.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = StandardResult.res(output).SP_ReturnOfPremium
                StandardResult.res(i).SP_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = StandardResult.res(output).SP_ReturnOfPremium
                StandardResult.res(i).SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = StandardResult.res(output).SP_ReturnOfPremium
            End If

            ' Copied after the floors, so the zero-indexation arrays carry the floored final
            ' month.
            StandardResult.res(i).ZeroIndexation_RP_FENTATIAGuarSV_ByMonth = LevelResults.res(i).RP_FENTATIAGuarSV_ByMonth
            StandardResult.res(i).ZeroIndexation_RegularSOP_ByMonth = LevelResults.res(i).RegularSOP_ByMonth
            StandardResult.res(i).ZeroIndexation_SP_FENTATIAGuarSV_ByMonth = LevelResults.res(i).SP_FENTATIAGuarSV_ByMonth


            'Level Premium Maturity Values OG

            StandardResult.res(i).MaturityValue_Projected_PremiumLevel = Me.RP_AdjustNominalValue(LevelResults, i, PolicyTerm) + Me.SP_AdjustNominalValue(LevelResults, i, PolicyTerm)
            ' PremiumLevel values come from LevelResults and PremiumIndex values from
            ' StandardResult. The year passed is the Calculator's PolicyTerm.
            StandardResult.res(i).MaturityValue_Projected_PremiumIndex = Me.RP_AdjustNominalValue(StandardResult, i, PolicyTerm) + Me.SP_AdjustNominalValue(StandardResult, i, PolicyTerm)

            'projected annuity values level
            'the annuity factors are different for the level/index calculations

            AdjNomValue = Me.RP_AdjustNominalValue(LevelResults, i, PolicyTerm) + Me.SP_AdjustNominalValue(LevelResults, i, PolicyTerm)
            ' One adjusted value feeds three annuities: the level and index projected factors,
            ' and gtered1 for the guaranteed one.
            StandardResult.res(i).Projected_AnnuityLevel_PremiumLevel = Rates.CalcFinalAnnuity(AdjNomValue, LevelAnnuityFactor, True)
            StandardResult.res(i).Projected_AnnuityIndex_PremiumLevel = Rates.CalcFinalAnnuity(AdjNomValue, IndexAnnuityFactor, True)
            StandardResult.res(i).GuaranteedAnnuity_PremiumLevel = Rates.CalcFinalAnnuity(AdjNomValue, gtered1, False)
            'projected annuity values index

            AdjNomValue = Me.RP_AdjustNominalValue(StandardResult, i, PolicyTerm) + Me.SP_AdjustNominalValue(StandardResult, i, PolicyTerm)

            StandardResult.res(i).Projected_AnnuityLevel_PremiumIndex = Rates.CalcFinalAnnuity(AdjNomValue, LevelAnnuityFactor, True)
            StandardResult.res(i).Projected_AnnuityIndex_PremiumIndex = Rates.CalcFinalAnnuity(AdjNomValue, IndexAnnuityFactor, True)
            StandardResult.res(i).GuaranteedAnnuity_PremiumIndex = Rates.CalcFinalAnnuity(AdjNomValue, gtered1, False)
            StandardResult.res(i).TermInYears = _Quote.PolicyTerm
            'pup annuity
            Dim j As Int32
            ''Loop for Multiple Results 
            ''For each growth rate value of PUPAnnuityInput use FACTOR to calc PUPAnnuityValue()
            For j = 1 To _Quote.PolicyTerm
                'test this in duplicate and check the multiplcation order
                StandardResult.res(i).PUP_AnnuityValue.ValueElement(j) = Rates.CalcFinalAnnuity(StandardResult.res(i).PUP_MaturityValue.ValueElement(j), gtered1, False)
            Next

        Next
        ' RIY runs last because GetRIY reads DefaultResult, so results for every rate must
        ' already be in place.
        StandardResult.RIY = GetRIY(_Quote)

    End Sub
#End Region

#Region "Function Calculate_WithZeroIndexation"
    ''' <summary>
    ''' For a regular premium quote with indexation, projects every growth rate again on a clone
    ''' with indexation 0 and no BU pre-claim indexation; otherwise returns _Results itself.
    ''' Results are added in growth-rate order, so index i matches GrowthRates index i. Only
    ''' regular premium projections are made, so single premium fields of these results stay
    ''' empty.
    ''' </summary>
    Private Function Calculate_WithZeroIndexation() As SyraNor.Quotes.MivoTec.GenCalcEngine.Results
        'Create the results variable
        Dim ZeroIndexResults As New Results
        Dim tmpQuote As SyraNor.Quotes.MivoTec.GenCalcEngine.Quote

        If _Quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then

            'Regular Premium policy with indexation. We need to set it to 0 so that the for zero indexation calculation the results are recalculated
            If _Quote.Indexation <> 0 Then
                ' We always calculate the 0% indexation for RP because it is used to calculate the guaranteed
                Dim i As Integer

                tmpQuote = _Quote.Clone
                tmpQuote.Indexation = 0
                tmpQuote.Benefits.BU_PreClaimIndexation = Enumerators.PreClaimIndexation.None

                ' create the tmpresults class
                ZeroIndexResults = New Results
                'Loop through growth rates then calculate proejcted maturity values
                For i = 0 To GrowthRates.Count - 1
                    tmpQuote.GrossGrowthRate = GrowthRates.GetGrowthRate(i).GrossRate(_Quote.FundManagementCharge)
                    tmpQuote.NetGrowthRate = GrowthRates.GetGrowthRate(i).NetRate(_Quote.FundManagementCharge)
                    ' Also sets _Quote.GrowthRateIndex, which is left at the last rate after
                    ' the loop.
                    _Quote.GrowthRateIndex = i
                    tmpQuote.GrowthRateIndex = i

                    ZeroIndexResults.res.Add(FundCalculation_RegularPremium(tmpQuote))
                Next i
            Else
                ZeroIndexResults = _Results
            End If
        Else
            ' Single Premium or No contributiuions
            ZeroIndexResults = _Results
        End If
        Return ZeroIndexResults
    End Function
#End Region

#Region "Function FundCalculation(ByVal quote As Quote, ByVal TargetFund As Double) As Double"
    ''' <summary>
    ''' Returns value at term minus target: surrender value for regular premium, fund value for
    ''' single premium. It reads _Quote rather than the quote argument, so the premium the
    ''' solver sets must be on _Quote itself. Other contribution types return 0.
    ''' </summary>
    Private Function FundCalculation(ByVal quote As Quote, ByVal TargetFund As Double) As Double
        Dim FinalFund As Double

        'this routine was only called due to the reccursive nature of the target case
        'the goal here is to work out what contribution will lead to the mthefinal fund equalling TargerFundValue
        If _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_UNKNOWN Then
            FinalFund = FundCalculation_RegularPremium(_Quote).RP_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) - TargetFund
        ElseIf _Quote.ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN Then
            FinalFund = FundCalculation_SinglePremium(_Quote, New Result).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) - TargetFund
        End If

        Return FinalFund
    End Function
#End Region

#Region "Sub FundCalculation_TargetedCase"
    ''' <summary>
    ''' Solves for the regular or single premium that makes the projected value at term equal
    ''' the retirement target, by false position between the minimum and maximum contribution.
    ''' The solution is clamped to those bounds, rounded, and written into quote.
    ''' </summary>
    Private Sub FundCalculation_TargetedCase(ByRef quote As Quote)
        'this takes 2 values of contributionlowest and highest and runs the fundcalculationfunctionroutine on the quote
        'this will eventually give the contribution required to reach the final value
        Dim i As Integer
        Dim LowestContrib As Double
        Dim HighestContrib As Double
        Dim ContributionSolution As Double
        Dim Retirement_Fund As Double
        Dim MinAmount As Double
        Dim MaxAmount As Double
        Dim HighFund As Double
        Dim LowFund As Double
        Dim SolutionFund As Double

        Retirement_Fund = 0
        MinAmount = MinAmountCalc()
        MaxAmount = MaxAmountCalc()

        'get the growthrate
        quote.GrowthRateIndex = GrowthRates.GetGrowthRateIndex(quote.SelectedGrowthRate)
        ' Uses the selected rate's Value / 100 as the net rate, without NetRate's fund-charge
        ' adjustment.
        quote.NetGrowthRate = GrowthRates.GetGrowthRate(quote.GrowthRateIndex).Value / 100
        '1.2
        If quote.dSelectedTermTarget > 0 Or quote.dSelectedTermPensionTarget > 0 Then
            ' main procssing for the retirement fund required risk for 1.2
            Retirement_Fund = Calculate_RetirementFund(quote)

        End If

        If quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            ' Bounds are annual amounts; regular premium bounds are per instalment, so 600 a
            ' year paid monthly gives 50.
            LowestContrib = MinAmount / quote.FrequencyInternal
            HighestContrib = MaxAmount / quote.FrequencyInternal
        ElseIf quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            LowestContrib = MinAmount
            HighestContrib = MaxAmount
        End If

        'set up the params. Frequency is covered by the RPrem property
        If quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            quote.RegularPremium = LowestContrib
        ElseIf quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            quote.SinglePremiumValue = LowestContrib
        End If
        'get the final fund by declenining value calc
        LowFund = FundCalculation(quote, Retirement_Fund)
        If (quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium) Then
            quote.RegularPremium = HighestContrib
        ElseIf (quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium) Then
            quote.SinglePremiumValue = HighestContrib
        End If
        'highest fund
        HighFund = FundCalculation(quote, Retirement_Fund)
        ' SolutionFund starts at 0, so ContributionSolution = 0 forces the first pass. Each
        ' pass sets c = H - f(H) x (H - L) / (f(H) - f(L)); L = 50 with f = -2000 and H =
        ' 50000 with f = 900000 give about 160.7. The loop stops when abs(f) <= 0.01. If f(H)
        ' equals f(L), the step divides by zero.
        Do While ((SolutionFund) ^ 2) > 0.0001 Or ContributionSolution = 0
            ' After 150 passes the larger bound is taken and Int(x + 1) applied: 123.40 gives
            ' 124, and 124.00 gives 125.
            If i = 150 Then
                ContributionSolution = SharedFunctionality.MaxDouble(LowestContrib, HighestContrib)
                ContributionSolution = Int(ContributionSolution + 1)
                Exit Do
            End If

            ' improvement on the bracketing process
            'brackets the data
            ContributionSolution = HighestContrib - (HighFund * (HighestContrib - LowestContrib)) / (HighFund - LowFund)

            If quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
                quote.RegularPremium = ContributionSolution
            ElseIf quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
                quote.SinglePremiumValue = ContributionSolution
            End If

            SolutionFund = FundCalculation(quote, Retirement_Fund)

            ' A negative value means the fund falls short of the target, so this contribution
            ' becomes the new lower end.
            If SolutionFund < 0 Then
                LowestContrib = ContributionSolution
                LowFund = SolutionFund
            Else
                HighestContrib = ContributionSolution
                HighFund = SolutionFund
            End If
            i = i + 1

        Loop
        ' The loop moved the bounds, so they are recomputed before clamping.
        If quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            LowestContrib = MinAmount / quote.FrequencyInternal
            HighestContrib = MaxAmount / quote.FrequencyInternal
        ElseIf quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            LowestContrib = MinAmount
            HighestContrib = MaxAmount
        End If


        'MININVOKED
        _Results.MinimumInvoked = False
        _Results.MaximumInvoked = False


        ' Solutions outside the bounds are clamped and flagged on _Tests and _Results.
        If ContributionSolution < LowestContrib Then
            _Tests.IsMinimumInvoked = True
            _Results.MinimumInvoked = True
            ContributionSolution = LowestContrib
        End If
        If ContributionSolution > HighestContrib Then
            _Tests.IsMaximumInvoked = True
            _Results.MaximumInvoked = True
            ContributionSolution = HighestContrib
        End If

        If quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            ' Regular premium is rounded to cents, single premium to whole units, with
            ' midpoints away from zero.
            quote.RegularPremium = System.Math.Round(ContributionSolution, 2, MidpointRounding.AwayFromZero)
        ElseIf quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            quote.SinglePremiumValue = System.Math.Round(ContributionSolution, 0, MidpointRounding.AwayFromZero)
        End If

    End Sub
#End Region

#Region "Function MinAmountCalc"
    ''' <summary>
    ''' Minimum contributions, annual for regular premium: 1200 with BU, 900 with WOP only, else
    ''' 600. Single premium minimums are 10000 with BU, else 7000. Other premium types return 0.
    ''' </summary>
    Private Function MinAmountCalc() As Double
        If _Quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            If _Quote.Benefits.HasBU Then
                Return 1200
            ElseIf _Quote.Benefits.HasWOP Then
                Return 900
            Else
                Return 600
            End If
        ElseIf _Quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            If _Quote.Benefits.HasBU Then
                Return 10000
            Else
                Return 7000
            End If
        End If
    End Function

    ''' <summary>
    ''' Maximum contributions; Recalculate_Increased_RP and _SP use the same 600000 and 1000000.
    ''' Other premium types return 0.
    ''' </summary>
    Private Function MaxAmountCalc() As Double
        If _Quote.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            Return 600000
        ElseIf _Quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            Return 1000000
        End If
    End Function
#End Region

#Region "Sub CalculatePremiumRelatedValues(ByRef quote as Quote, Result)"
    ''' <summary>
    ''' Builds premium and BU sum assured schedules by year index, where index 0 is policy year
    ''' 1, filling results in place. There are three phases: premiums indexed up to
    ''' round_ceaseIndex, then level premiums until the premium term, then no premium. After
    ''' indexation stops, the BU total is carried unchanged.
    ''' </summary>
    Private Sub CalculatePremiumRelatedValues(ByVal quote As Quote, ByRef results As Result)
        'Calculates the Regular Permium related values
        Dim j As Integer

        'three time frames, 
        ' 1 The indexation and questions usually asked ,
        '2 the year when the prem, sum insured stop incresing and indexation ceases - at 
        'third the premium cease. PolicyTerm>premterm>IndexEndTerm
        ' in terms of commission models, the third phase which is premium terms surrender commission attacks zero
        Dim round_ceaseIndex As Integer
        Dim monthsremaining2 As Double

        ' Remainder months decide whether the term ends in a part year; 245 months leaves 5.
        monthsremaining2 = quote.PolicyTermInMonths Mod 12
        If monthsremaining2 = 0 Then  ' always 12 or less
            ' Indexation stops five years before a whole-year term and six before a part-year
            ' one, so a 20-year term indexes at indices 1 to 15. The index must also be below
            ' PremiumTerm.
            round_ceaseIndex = quote.PolicyTerm - 5
            ' is true if non 12 month term
        Else
            round_ceaseIndex = quote.PolicyTerm - 6
        End If
        ' initial - Just set up both values for the DefaultResult
        results.RP_Tranche_ByYear.ValueElement(0) = quote.RegularPremium
        results.RP_Total_ByYear.ValueElement(0) = results.RP_Tranche_ByYear.ValueElement(0)
        results.Total_BU_SumAssured_ByYear.ValueElement(0) = quote.Benefits.BU_SumAssured
        results.RegularPremium_ByYear.ValueElement(0) = results.RP_Total_ByYear.ValueElement(0)
        For j = 1 To quote.PolicyTerm
            'that is if can cease index then 


            If j <= round_ceaseIndex And j < quote.PremiumTerm Then

                ' Regular Premiums, do not seem to be excluded and that age 75
                ' Need To check what happens to the premiums after age 75 and what

                'CorrectRounding Errors
                ' this does not take into account the frequency, sums insured is the same for all frequencies indexed annually
                results.RP_Tranche_ByYear.ValueElement(j) = results.RP_Total_ByYear.ValueElement(j - 1) * quote.IndexationDecimal
                ' Each year's tranche is the previous total x IndexationDecimal. At 0.03, 100
                ' gives a tranche of 3.00 and a total of 103.00, then 3.09 and 106.09.
                results.RP_Total_ByYear.ValueElement(j) = results.RP_Total_ByYear.ValueElement(j - 1) + results.RP_Tranche_ByYear.ValueElement(j)

                ' The BU increase is truncated to twelfths, then rounded to a whole unit.
                ' 33333 x 3% = 999.99; x 12 = 11999.88; Int gives 11999; / 12 = 999.92;
                ' rounded gives 1000.
                results.BU_SumAssured_ByYear.ValueElement(j) = _
                Math.Round(Int(results.Total_BU_SumAssured_ByYear.ValueElement(j - 1) * _
                CDbl(Enumerators.EnumFunctions.ToRateValue(quote.Benefits.BU_PreClaimIndexation) / 100) * 12) / 12, 0, MidpointRounding.AwayFromZero)
                'end Rounding Errors Change 
                results.Total_BU_SumAssured_ByYear.ValueElement(j) = results.Total_BU_SumAssured_ByYear.ValueElement(j - 1) + results.BU_SumAssured_ByYear.ValueElement(j)


            ElseIf j < quote.PremiumTerm Then

                '    indexation terminates here - this handles end of Premium and
                ' indexation of premium as everything fums constant 
                ' only when j <=premterm

                results.RP_Tranche_ByYear.ValueElement(j) = 0

                'premium which just affects regular uwps (benefit is the same value, whilst premiums are below the premium cease year (and if starts after premium cease year))
                results.RP_Total_ByYear.ValueElement(j) = results.RP_Total_ByYear.ValueElement(j - 1)
                ' Indexation has finished but premiums are still due: the premium stays level
                ' and no tranche is added.
                results.BU_SumAssured_ByYear.ValueElement(j) = 0
                results.Total_BU_SumAssured_ByYear.ValueElement(j) = results.Total_BU_SumAssured_ByYear.ValueElement(j - 1)

            Else   '(when there are no more premuims payable
                ' BU CI sumassured starts after the premiums stop
                ' Contributions from sum assured do not exclude the final year as in other 
                ' contributions
                ' if 0 total insured or where BU is not loaded
                'VERY IMPORTANT IS HAS BU is turned off then ntohing is done here.

                results.RP_Tranche_ByYear.ValueElement(j) = 0
                ' From index PremiumTerm on no premium is due, so the last paying year is
                ' index PremiumTerm - 1.
                results.RP_Total_ByYear.ValueElement(j) = 0

                results.BU_SumAssured_ByYear.ValueElement(j) = 0
                results.Total_BU_SumAssured_ByYear.ValueElement(j) = results.Total_BU_SumAssured_ByYear.ValueElement(j - 1)

            End If
        Next j

    End Sub
#End Region

#Region "Function FundCalculation_RegularPremium(ByVal quote As Quote) As Result"
    ''' <summary>
    ''' Projects the regular premium fund month by month for one growth rate into a new Result.
    ''' Each yearly indexation increase is a separate tranche with its own deallocation rate by
    ''' duration. Each month the allocated premiums are added; then the unit charge, member fee
    ''' and rider charges come off; then growth, ongoing bonus and maturity bonus are applied.
    ''' The arrays hold months 0 to 1200 and tranche years 0 to 100, so a longer term raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Friend Function FundCalculation_RegularPremium(ByVal quote As Quote) As Result
        'Depending on logic add startup method, this is done as the monthly bonus are initially 0, the monthly risk charge is set by the quote RPDuration array, the memfee is set, all 
        '    other values are 0 but the var6 value also uses the 1st value of
        '    the preminuthly array (-1) + monthly zero. The risk charge duration need to be set up
        '    with association with time based icto and retirement age, 
        'quotes are different in money purchase to FENTATIA. The Investment fund element of the premium
        'is related to a different calculation. The operations in a quote are based on states of a system.

        Dim Monthsremaining As Integer                      ' to account for part years

        Dim monthBonus As Double

        Dim Deallocation_PC As Double
        Dim DiscountFactor As Double
        Dim j As Integer
        Dim iyear As Integer
        Dim rpyear As Integer
        Dim premmonth As Integer
        ' Member fee rises 3% a year: monthly fee = base x 1.03^(year - 1). A base of 5.00 is
        ' 5.30 in year 3.
        Dim MemFeeMonthly As Double = 0.03

        ' Add the results Classes
        Dim result As New Result
        Dim results As New ResultSetGroup
        Dim InitalfeeA As Double = 0
        Dim WOPCharge As Double
        Dim InitalFee As Double = 0


        result.GrowthRate = quote.NetGrowthRate
        result.GrowthRateIndex = quote.GrowthRateIndex
        result.Frequency = quote.FrequencyInternal


        Dim TempMonthlyFee As Double
        Dim RegularPrem As Double = quote.RegularPremium

        Dim PUNS(1200) As Double
        Dim BPN(100, 1200) As Double
        Dim PN(100, 1200) As Double
        Dim BonusArray(100) As Double

        Dim PO(1200) As Double
        Dim PNS(1200) As Double
        Dim BOPN(1200) As Double
        Dim BonusValue(1200) As Double

        'some temp vars
        Dim mem1 As Double              ' risk charge
        Dim TEMPmonmembfee As Double
        Dim Month1 As Integer
        Dim FeeReduction As Double      ' fund management fee taken in the month


        '*********************************************************************************

        'set the intial values of the variables
        result.RP_Tranche_ByYear.ValueElement(0) = RegularPrem




        Monthsremaining = quote.PolicyTermInMonths Mod 12
        CalculatePremiumRelatedValues(quote, result)   'ok

        ' Net monthly rate: 5% a year gives about 0.4074% a month, and twelve months compound
        ' back to exactly 5%.
        result.idash = (1 + quote.NetGrowthRate) ^ (1 / 12) - 1
        ' (1 + Total_idash) x FundMgmtFee_idash equals 1 + idash only when (1 + gross) x (1 -
        ' FundManagementCharge) equals 1 + net.
        result.Total_idash = (1 + quote.GrossGrowthRate) ^ (1 / 12) - 1
        ' FundManagementCharge is a decimal fraction here: 0.01 keeps 0.99^(1/12), about
        ' 0.999163, of the fund each month.
        result.FundMgmtFee_idash = (1 - quote.FundManagementCharge) ^ (1 / 12)

        'calculate the abolute member fee per month
        TEMPmonmembfee = Rates.CalculatePolicyFee(quote.FrequencyInternal, quote.PremiumTermInMonths \ 12, RegularPrem)

        ' Reference deallocation rate at duration 6. The initial-cost split below compares
        ' each tranche's own rate with it.
        Deallocation_PC = 1 - Rates.GetDeallocationRate("RP", 6, quote.PremiumTerm, quote.RegularPremium * quote.FrequencyInternal, quote.CommissionOption)

        result.RP_TotalPremiumsPaid = result.RP_Tranche_ByYear.ValueElement(quote.PolicyTerm - 1)

        '***************************************************************
        ' setstartup - review
        BonusValue(0) = 0                    ' already set to zero, yes cannot change
        FeeReduction = 0

        With result
            'this needs to be the policy term

            .TermInMonths = quote.PolicyTermInMonths
            .TermInYears = quote.PolicyTerm

            For iyear = 1 To quote.PolicyTerm

                ' monthly fee increases with the annual rate
                If iyear < quote.PremiumTermInMonths \ 12 Then

                    TEMPmonmembfee = Rates.CalculatePolicyFee(quote.FrequencyInternal, quote.PremiumTermInMonths \ 12, .RP_Tranche_ByYear(iyear - 1))

                Else
                    TEMPmonmembfee = Rates.CalculatePolicyFee(quote.FrequencyInternal, quote.PremiumTermInMonths \ 12, .RP_Tranche_ByYear(quote.PremiumTermInMonths \ 12))
                End If

                .RP_FundGrowthInYear.ValueElement(iyear) = 0
                .RP_FundPercentReduction_ByYear.ValueElement(iyear) = 0

                ' Holds the age in this policy year (age next birthday - 1 + year), checked
                ' against WOPEndAge and the BU age window.
                Month1 = quote.Client.AgeNext - 1 + iyear

                For j = 1 To 12
                    premmonth = ((iyear - 1) * 12) + j
                    ' stop if reached end of calculation

                    ' set up the values for the first growth month.. no growth
                    ' mn=1, iyear =1
                    If premmonth <= quote.PolicyTermInMonths Then

                        ' Months past a part-year term fail the test above, so a 245-month
                        ' term processes only five months in year 21.
                        PO(premmonth) = 0                       ' allocated premiums during the month are 0


                        ' Each earlier year's premium increase is its own tranche (rpyear),
                        ' allocated at a rate looked up by that tranche's duration iyear -
                        ' rpyear. Tranche 3, which starts in policy year 4, has duration 1
                        ' there.
                        For rpyear = 0 To iyear - 1

                            ' Past the premium term every tranche pays nothing and the running
                            ' sum of premiums stops growing.
                            If iyear > quote.PremiumTerm Then
                                'Year and Month corressponding to the PREMMENT

                                .RP_Tranche_ByYear.ValueElement(iyear - 1) = 0

                                PN(rpyear, iyear - 1) = 0
                                BPN(rpyear, iyear - 1) = 0
                                PUNS(premmonth) = PUNS(premmonth - 1)
                                .RP_InitailCostsToYear.ValueElement(iyear) = 0
                                .RP_BidOffer.ValueElement(iyear) = 0
                            Else

                                ' Premium due this month for this tranche: FindPremMonth gives
                                ' the full instalment in due months and 0 otherwise.
                                PN(rpyear, premmonth) = (FindPremMonth(iyear, j, quote.FrequencyInternal, .RP_Tranche_ByYear.ValueElement(rpyear)))
                                'allocation term charges
                                'DEALLOCATION TERM CHANGES
                                results(iyear - 1).ValueElement(rpyear) = Rates.GetDeallocationRate("RP", iyear - rpyear, quote.PremiumTerm - rpyear, quote.RegularPremium * quote.FrequencyInternal, quote.CommissionOption)
                                ' Allocated amount = premium x (1 - deallocation rate) x
                                ' bid/offer factor.
                                BPN(rpyear, premmonth) = PN(rpyear, premmonth) * (1 - results(iyear - 1).ValueElement(rpyear)) * (Rates.BidOfferSpread)
                            End If

                            InitalfeeA = 0

                            If PN(rpyear, j) <> 0 Then
                                If iyear < 6 Then
                                    ' contains 6, 7
                                    InitalfeeA = (Rates.BidOfferSpread) * PN(rpyear, 1) * ((Deallocation_PC) - (1 - results(iyear - 1).ValueElement(rpyear)))
                                End If
                            End If
                            InitalFee = 0
                            If PN(rpyear, j) <> 0 Then
                                If iyear < 11 Then
                                    'if renewal period finished then this value gradually declines
                                    InitalFee = (Rates.BidOfferSpread) * PN(rpyear, 1) * (1 - Deallocation_PC)
                                End If

                            End If

                            .RP_InitailCostsToYear.ValueElement(iyear) = .RP_InitailCostsToYear.ValueElement(iyear) + InitalfeeA
                            .RP_Year6Allocation.ValueElement(iyear) = .RP_Year6Allocation.ValueElement(iyear) + InitalFee

                            ' PO sums this month's allocations and PNS this month's premiums
                            ' paid. PUNS is the running sum of premiums, exposed as
                            ' RegularSOP_ByMonth.
                            PO(premmonth) = PO(premmonth) + BPN(rpyear, premmonth)


                            PNS(premmonth) = PNS(premmonth) + PN(rpyear, premmonth)

                            'Nomincal fund and SOP 
                            PUNS(premmonth) = PUNS(premmonth - 1) + PNS(premmonth)
                            .RegularSOP_ByMonth.ValueElement(premmonth) = PUNS(premmonth)
                            'RP_BidOffer Per year for AD RETAIL ANNALYSIS
                            .RP_BidOffer.ValueElement(iyear) = .RP_BidOffer.ValueElement(iyear) + (PN(rpyear, j) * (1 - Rates.BidOfferSpread))

                        Next rpyear


                        ' oldfund. this is the total fund before the months activity
                        BOPN(premmonth) = BOPN(premmonth - 1) + PO(premmonth)

                        ' gtot4  here it is the new premium
                        If PNS(premmonth) > 0 Then
                            ' Renewal cost is premium paid less amount allocated. At month 12
                            ' the initial-cost and year-6 allocation parts are taken out so
                            ' they are not counted twice.
                            .RP_RenewalPremiumCost_ByYear.ValueElement(iyear) = .RP_RenewalPremiumCost_ByYear.ValueElement(iyear) + PNS(premmonth) - PO(premmonth)
                        End If

                        If j = 12 Then
                            .RP_RenewalPremiumCost_ByYear.ValueElement(iyear) = .RP_RenewalPremiumCost_ByYear.ValueElement(iyear) - (.RP_InitailCostsToYear.ValueElement(iyear) + .RP_Year6Allocation.ValueElement(iyear))
                        End If

                        ' nv7 management charge on fund and monthly initial running costs
                        ' not main agreed running costs
                        ' vc1 charge in current month
                        If BOPN(premmonth) > 0 Then
                            ' The unit charge is taken only from a positive fund, and before
                            ' the member fee, so it is not charged on the fee.
                            .RP_FENTATIA_Charge_ByYear.ValueElement(iyear) = .RP_FENTATIA_Charge_ByYear.ValueElement(iyear) + (Rates.Monthly_Unit_Charge) * BOPN(premmonth)
                            BOPN(premmonth) = BOPN(premmonth) - (Rates.Monthly_Unit_Charge) * BOPN(premmonth)
                        End If

                        'calculat the absolute member fee per month. NV6 is monthly value

                        .MemFeeCharge_ByMonth.ValueElement(premmonth) = TEMPmonmembfee * (1 + MemFeeMonthly) ^ (iyear - 1)

                        ' The member fee comes off every month, even when the fund is zero or
                        ' negative.
                        .RP_AdminFee.ValueElement(iyear) = .RP_AdminFee.ValueElement(iyear) + .MemFeeCharge_ByMonth.ValueElement(premmonth)

                        'smaller than used previously 
                        BOPN(premmonth) = BOPN(premmonth) - .MemFeeCharge_ByMonth.ValueElement(premmonth)


                        'take off the risk charge
                        If quote.Benefits.HasWOP Then
                            'When the Product Supports Part Surrenders then the WOP Annual Flat Fee value is Based on the Fund Value at the Beginning of Year (This then also
                            'affects the WOP Monthly Charge )
                            WOPCharge = _Rates.Calculate_WOPRate(quote.Benefits.HasWOP, iyear - 1, quote.Benefits.WOPPercentAdd) * (.RP_Total_ByYear.ValueElement(iyear - 1) * quote.FrequencyInternal)

                        End If

                        ' The monthly deduction in mem1 uses WOPCharge from the block above,
                        ' which has no age or premium-term limit. This yearly figure applies
                        ' both limits and adds the previous year's figure to the current one.
                        If quote.Benefits.HasWOP AndAlso (quote.WOPEndAge >= Month1 And iyear <= quote.PremiumTerm) Then
                            .WOP_Charge_ByYear.ValueElement(iyear - 1) = _Rates.Calculate_WOPRate(quote.Benefits.HasWOP, iyear - 1, _Quote.Benefits.WOPPercentAdd) * (.RP_Tranche_ByYear.ValueElement(iyear - 1) * 12)                 'MODIFIED this remains flat within a year but the sum assured is halved 
                            ' the value is the annual premium.
                            If iyear > 1 Then
                                ' add in the charge to the present amount
                                .WOP_Charge_ByYear.ValueElement(iyear - 1) = .WOP_Charge_ByYear.ValueElement(iyear - 1) + .WOP_Charge_ByYear.ValueElement(iyear - 2)

                            End If
                        End If

                        'refresh at base level for the next month !! 
                        .BU_Charge_ByYear.ValueElement(iyear - 1) = 0

                        'iyear is year iterator default is 1 (first occurence), then iterates to 20, iyear - 1 == iyear -1
                        If quote.Benefits.HasBU Then
                            'benefit and age base ascending is zero based as it is zero that months occur)
                            ' iyear*12 is the maturity month,

                            If quote.Benefits.BU_StartAge <= Month1 And quote.Benefits.BU_EndAge >= Month1 Then
                                ' The BU charge is reset to 0 each month and charged only
                                ' while the age is inside BU_StartAge..BU_EndAge. It uses the
                                ' indexed total sum assured of the previous year index.
                                .BU_Charge_ByYear.ValueElement(iyear - 1) = _Rates.Calculate_BURate(iyear, quote.Benefits.BU_PercentAdd, quote.Benefits.BU_PerMilleAdd, quote.Benefits.BU_PerMilleDur) * .Total_BU_SumAssured_ByYear.ValueElement(iyear - 1) * 12
                                'the sumassured is total and retails, 
                                ' potential problem the retail thing, indexation etc, multiply by 12
                            End If
                        End If

                        ' take off the risk charge
                        mem1 = WOPCharge + .BU_Charge_ByYear.ValueElement(iyear - 1)

                        ' Fund before the rider charges, kept so the return of premium can
                        ' shrink by the same proportion the charges removed.
                        TempMonthlyFee = BOPN(premmonth)
                        BOPN(premmonth) = BOPN(premmonth) - mem1

                        ' Return of premium: this month's due premium is added, then the total
                        ' is scaled by fund after charges / fund before. Example: 1200 so far,
                        ' 100 due, fund 10000 falling to 9950 gives 1300 x 0.995 = 1293.50.
                        ' When the charges leave the fund at or below zero, the premium is
                        ' added and the charges are subtracted in full. The due-month test
                        ' uses Freq, the Calculator's frequency.
                        If BOPN(premmonth) > 0 Then
                            .RP_ReturnOfPremium = (.RP_ReturnOfPremium + FindPremMonth(((premmonth) \ 12), ((premmonth) Mod 12), Freq, .RP_Total_ByYear.ValueElement(((premmonth) - 1) \ 12))) * (BOPN(premmonth) / TempMonthlyFee)
                        Else 'need to adjust the final premium, but cannot go lower than 0
                            'RP_ReturnOfPremium diminished by WOPCharge and BUCharge for the month
                            .RP_ReturnOfPremium = .RP_ReturnOfPremium + (FindPremMonth(((premmonth) \ 12), ((premmonth) Mod 12), Freq, .RP_Total_ByYear.ValueElement(((premmonth) - 1) \ 12))) - mem1

                        End If
                        .RP_RiskCharge_ByYear.ValueElement(iyear) = mem1

                        '*********************************************************************************

                        If quote.ProductType = Enumerators.GNBTypes.GNB_UK Then
                            ' UK product only: the paid-up value is captured once a year, in
                            ' policy month 13 - start month (10 for a March start, 12 for
                            ' January), while whole policy years remain.
                            If (13 - quote.StartDate.Month) = j And iyear <= _Quote.PolicyTermInMonths \ 12 Then
                                .PUP_MaturityValue.ValueElement(iyear) = BOPN(premmonth)
                                .RP_ReturnOfPremium_FinalYear = .RP_ReturnOfPremium
                            End If
                        End If

                        'calculate and add maturityymonthly bonus for the reamaingin section
                        If BOPN(premmonth) > 0 Then
                            ' refer to the table which is the correct legal rate calculation
                            'calculate the no months elapsdd.
                            ' returns the amount of bonus declaired

                            If quote.GrowthRateIndex <> GrowthRates.DefaultGrowthRateIndex Then
                                ' Only the default growth rate splits growth into gross growth
                                ' and a fund fee, so that the yearly growth and reduction
                                ' figures exist. Other rates grow by the net monthly rate
                                ' directly.
                                BOPN(premmonth) = BOPN(premmonth) * (1 + .idash)
                            Else

                                BonusValue(premmonth) = BOPN(premmonth) * .Total_idash
                                .RP_FundGrowthInYear.ValueElement(iyear) = .RP_FundGrowthInYear.ValueElement(iyear) + BonusValue(premmonth)
                                BOPN(premmonth) = BOPN(premmonth) + BonusValue(premmonth)
                                FeeReduction = BOPN(premmonth) * (1 - .FundMgmtFee_idash)
                                .RP_FundPercentReduction_ByYear.ValueElement(iyear) = .RP_FundPercentReduction_ByYear.ValueElement(iyear) + FeeReduction
                                BOPN(premmonth) = BOPN(premmonth) - FeeReduction
                            End If
                        End If
                        'On going bonus at the end of year
                        monthBonus = BOPN(premmonth) * Rates.GetOnGoingBonus(premmonth, quote.PolicyTerm * 12, quote.FrequencyInternal, .RP_Total_ByYear.ValueElement(0))
                        ' Ongoing bonus on the fund. The first 12 years also feed
                        ' Year12OnGoingBonus through BonusArray.
                        If iyear <= 12 Then
                            BonusArray(iyear) = BonusArray(iyear) + monthBonus
                        End If
                        'MaturityyBonus at the end of term
                        monthBonus = monthBonus + BOPN(premmonth) * Rates.GetMaturityBonus(premmonth, quote.PolicyTermInMonths)

                        ' BonusInYear is assigned, not added to, so it holds the bonus of the
                        ' last month processed in the year.
                        .BonusInYear.ValueElement(iyear) = monthBonus
                        BOPN(premmonth) = BOPN(premmonth) + monthBonus


                        'place these in the arrays denoting the months, not the years since to about 12 variables
                        .RP_FENTATIAGuarSV_ByMonth.ValueElement(premmonth) = BOPN(premmonth)
                        ' The guaranteed value is kept for every month. The discount factor is
                        ' applied to the sum of premiums to give the surrender penalty.
                        DiscountFactor = SyraNor.Quotes.MivoTec.GenCalcEngine.Rates.Calculate_DiscountFactor(quote, iyear, j, premmonth)

                        ' for reference, see middle of misc premiums relating to imiscdya and imiscmonth
                        ' only tranfer to arrays at the end of each year to avoid anti nonliearities

                        'new code added since the act_nom_premmonth matter , nov14
                        ' from UQE, ensures that the legal value on the premium maturity is always equal to the nominal value fo the last month
                        If j = 12 Or premmonth = quote.PolicyTermInMonths Then
                            ' Yearly figures are stored at month 12, or at the last month of a
                            ' part-year term, so the value at maturity equals the last monthly
                            ' value. Surrender value = fund - sum of premiums x discount
                            ' factor.
                            .RP_FENTATIAFundValue_ByYear.ValueElement(iyear) = BOPN(premmonth)
                            .RP_SurrenderPenalty.ValueElement(iyear) = PUNS(premmonth) * DiscountFactor
                            .RP_SurrenderValue_ByYear.ValueElement(iyear) = .RP_FENTATIAFundValue_ByYear.ValueElement(iyear) - ((PUNS(premmonth) * DiscountFactor))    ' cannot go lower than 0
                        End If


                    End If
                Next j
                'the Year12Ongoing bonus is only calculated during each end month

                If iyear <= 12 Then
                    ' calculate the 12-year bonus using the cumulated figure
                    .Year12OnGoingBonus = .Year12OnGoingBonus + BonusArray(iyear)


                End If

            Next iyear
        End With
        '*********************************************************************************
        RollUp_PUP(quote, result)

        ' Sum of premiums at the last month of the term.
        result.FinalPremPaidNetOfWOP = result.RegularSOP_ByMonth.ValueElement(quote.PolicyTermInMonths)

        FundCalculation_RegularPremium = result
    End Function

    ''' <summary>
    ''' UK product only: rolls each year's captured paid-up value forward to maturity with net
    ''' growth, the bonus at the capture month, the unit charge and the next month's member fee.
    ''' PUN keeps the largest value seen at capture and at term. For other product types PUN
    ''' stays empty, so PUP_MaturityValue is replaced by an empty set.
    ''' </summary>
    Private Sub RollUp_PUP(ByRef _quote As Quote, ByRef _result As Result)

        Dim premmonth As Integer
        Dim PUN As New ResultSet
        If _quote.ProductType = Enumerators.GNBTypes.GNB_UK Then
            Dim iyear As Integer
            Dim imonth As Integer
            Dim i As Integer

            'PUP Calc
            'PUP and Bonus  
            For iyear = 1 To _quote.PolicyTerm
                'The counter is reset for the latest bonus addition though I suspect this is not required with the UK space

                'increase by bonus factor and deduct charges
                'ignore the 144 month constraint here. The PUp uses the same amounts before 
                For imonth = 1 To 12
                    premmonth = ((iyear - 1) * 12) + imonth
                    ' treated as part year
                    For i = 1 To iyear
                        'inverse bonus grabbed from the end tests in schedule 2
                        If i = iyear And imonth = 1 Then PUN.ValueElement(iyear) = SharedFunctionality.MaxDouble(_result.PUP_MaturityValue.ValueElement(iyear), PUN.ValueElement(iyear))
                        If imonth = (13 - _quote.StartDate.Month) Then
                            PUN.ValueElement(i) = SharedFunctionality.MaxDouble(_result.PUP_MaturityValue.ValueElement(i), PUN.ValueElement(i))
                        End If

                        ' Year i's value is rolled from its capture month (13 - start month)
                        ' on in its own year, and in every month of later years.
                        If i < iyear Or (i = iyear And imonth >= 13 - _quote.StartDate.Month) Then
                            ' Growth stops at the term month.
                            If premmonth <= _quote.PolicyTermInMonths Then _result.PUP_MaturityValue.ValueElement(i) = _result.PUP_MaturityValue.ValueElement(i) * (1 + _result.idash)
                            ' add on bonus
                            ' makes up to the end of term full term amount incl maturity bonus
                            'No charge necessary for motivational purposes
                            'This process must take place before the end of year in which
                            'the term ends. This remains here in case bonus added before the premium
                            'end
                            If i = iyear And imonth = 13 - _quote.StartDate.Month Then
                                ' The bonus is applied once, at the capture month of the
                                ' value's own year.
                                _result.PUP_MaturityValue.ValueElement(i) = _result.PUP_MaturityValue.ValueElement(i) * (1 + Rates.GetOnGoingBonus(premmonth, _quote.PolicyTerm * 12, _quote.FrequencyInternal, _result.RP_Total_ByYear.ValueElement(0)) + Rates.GetMaturityBonus(premmonth, _quote.PolicyTermInMonths))
                            End If

                            If premmonth < _quote.PolicyTermInMonths Then
                                'reduce for the 2 charges, carry forward suming etc, now
                                _result.PUP_MaturityValue.ValueElement(i) = _result.PUP_MaturityValue.ValueElement(i) - Rates.Monthly_Unit_Charge * _result.PUP_MaturityValue.ValueElement(i)
                                ' The fee taken is the next month's member fee; nothing is
                                ' charged in the term month itself.
                                _result.PUP_MaturityValue.ValueElement(i) = _result.PUP_MaturityValue.ValueElement(i) - (_result.MemFeeCharge_ByMonth.ValueElement(premmonth + 1))
                                ' PUP to this month

                            End If
                            If premmonth = _quote.PolicyTermInMonths Then
                                PUN.ValueElement(i) = SharedFunctionality.MaxDouble(_result.PUP_MaturityValue.ValueElement(i), PUN.ValueElement(i))
                            End If
                            ' The value for the last whole year is floored at the return of
                            ' premium captured in the main projection.
                            If i = _quote.PolicyTermInMonths \ 12 And premmonth = _quote.PolicyTermInMonths Then
                                PUN.ValueElement(i) = SharedFunctionality.MaxDouble(_result.RP_ReturnOfPremium_FinalYear, PUN.ValueElement(i))
                            End If


                        End If
                    Next i
                Next

            Next
        End If
        _result.PUP_MaturityValue = PUN
    End Sub

#End Region

#Region "Sub CalculateQuote( )"
    ''' <summary>
    ''' Order matters. Rates are read for the quote, the target step may set the premium, and
    ''' the recalculation step may raise the premium or cut the benefit. Only then are all rates
    ''' projected, and FillFinal reads the projected default result.
    ''' </summary>
    Friend Sub CalculateQuote()
        Try
            'Globally Clear Results Array
            _Results.Clear()

            'UWE Code
            _Rates.ReadInRates(_Quote)

            'Pre Calculations
            Calculate_TargetValues()
            'Check for below minimum etc
            RecalculationProcess(_Quote)
            'Calculate the results
            CalculateResults()

            FillFinal()
        Finally
            'Do nothing
        End Try
    End Sub

#End Region

#Region "Function FindPremMonth(Year, Month, Frequency, Premium)"
    ''' <summary>
    ''' Returns Premium when month (Year - 1) x 12 + Month is due for the frequency, else 0.
    ''' Frequencies other than 1, 2, 4 and 12 always give 0. A month is due when (month - 1) is
    ''' a multiple of 12 / Frequency, so quarterly gives months 1, 4, 7 and 10. VB Mod keeps the
    ''' dividend's sign, so a year of 0 also works: Year 0, Month 1 gives -11, and -12 Mod 12 =
    ''' 0, due.
    ''' </summary>
    Private Function FindPremMonth(ByVal Year As Integer, ByVal Month As Integer, ByVal Frequency As Integer, ByVal Premium As Double) As Double
        'find the premium in a particular month. Used to extract miscellaneous premium in a particular month

        'find the egneric year rather than the project year
        Dim monthNumber As Integer
        monthNumber = (((Year - 1) * 12) + Month)


        If Frequency = 1 Then
            If ((monthNumber - 1) Mod 12) = 0 Then
                FindPremMonth = Premium
            Else
                FindPremMonth = 0
            End If
        ElseIf Frequency = 2 Then
            If ((monthNumber - 1) Mod 6) = 0 Then
                FindPremMonth = Premium
            Else
                FindPremMonth = 0
            End If
        ElseIf Frequency = 4 Then
            If ((monthNumber - 1) Mod 3) = 0 Then
                FindPremMonth = Premium
            Else
                FindPremMonth = 0
            End If
        ElseIf Frequency = 12 Then
            If ((monthNumber - 1) Mod 1) = 0 Then
                FindPremMonth = Premium
            Else
                FindPremMonth = 0
            End If
        End If
    End Function
#End Region

#Region "Constructor"
    Public Sub New()
        'class initialization
        _Quote = New Quote
        _Results = New Results
        _Tests = New Tests
        _Rates = New Rates
    End Sub
#End Region

#Region "Function Recalculate_DecreasedBenefit_RP"


    ''' <summary>
    ''' Reduces BenefitActive_SumAssured until the fund at term, at the guaranteed rate, is half
    ''' the sum of premiums. It first tests the minimum benefit. If twice the fund is still
    ''' below the sum of premiums, both flags are set and 0 is returned. Otherwise it searches
    ''' between the minimum (passing) and the current benefit (failing) and truncates the result
    ''' to a whole unit.
    ''' </summary>
    Private Function Recalculate_DecreasedBenefit_RP(ByVal quote As Quote) As Decimal
        Dim SOPResults As SyraNor.Quotes.MivoTec.GenCalcEngine.Result
        Dim GenericFund As Double
        Dim GenericFund_LastValue As Double
        Dim GenericSOP As Double
        Dim GenericSOP_LastValue As Double
        Dim Counter As Integer
        Dim ReturnValue As Decimal
        Dim BU_SumAssured_LastValue As Double
        Dim BU_SumAssured As Double
        Dim CloneQuote As Quote
        CloneQuote = quote.Clone

        '1st step: Initial Testing
        BU_SumAssured_LastValue = quote.Benefits.BU_SumAssured
        BU_SumAssured = 0

        Counter = 1
        '1st step: Initial Testing_
        CloneQuote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        CloneQuote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.Value / 100
        BU_SumAssured = GetBenefitActiveToMinimum(CloneQuote)
        CloneQuote.Benefits.BenefitActive_SumAssured = BU_SumAssured

        SOPResults = FundCalculation_RegularPremium(CloneQuote)

        BU_SumAssured = CloneQuote.Benefits.BenefitActive_SumAssured
        GenericFund = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
        GenericSOP = SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) * 0.5
        _Tests.IsBenefitExceedsMax = (GenericFund * 2) < SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths)
        '*****SETS THE BENEFIT GOES MIN INVOKED FLAG

        _Tests.IsMinimumInvoked = (GenericFund * 2) < SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths)
        If _Tests.IsBenefitExceedsMax = False Then
            SOPResults.Clear()

            CloneQuote.Benefits.BenefitActive_SumAssured = _Quote.Benefits.BenefitActive_SumAssured 'Reset to original base Benefit Active
            SOPResults = FundCalculation_RegularPremium(CloneQuote)

            GenericSOP_LastValue = CloneQuote.Benefits.BenefitActive_SumAssured
            GenericFund_LastValue = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
            ' Stops when abs(2 x fund - sum of premiums) <= 0.1, or after 149 passes since
            ' Counter starts at 1. At 150 the last passing benefit is used.
            Do While (((SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) - SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths)) ^ 2) > 0.01 And Counter < 150

                SOPResults.Clear()
                ' Linear step between the passing point (BU_SumAssured, GenericFund) and the
                ' failing one, aiming at the fund GenericSOP from the first run. Benefit 100
                ' with fund 6000 and 1000 with fund 4000, against a target of 5000, give 550.
                CloneQuote.Benefits.BenefitActive_SumAssured = BU_SumAssured + (((GenericSOP_LastValue - BU_SumAssured) * (GenericSOP - GenericFund)) / (GenericFund_LastValue - GenericFund))

                SOPResults = FundCalculation_RegularPremium(CloneQuote)

                If (SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) < SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) Then
                    GenericSOP_LastValue = CloneQuote.Benefits.BenefitActive_SumAssured
                    GenericFund_LastValue = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                Else
                    BU_SumAssured = CloneQuote.Benefits.BenefitActive_SumAssured
                    GenericFund = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                End If
                Counter += 1
            Loop
            If Counter = 150 Then
                CloneQuote.Benefits.BenefitActive_SumAssured = BU_SumAssured
            End If
        Else
            CloneQuote.Benefits.BenefitActive_SumAssured = 0
        End If

        ReturnValue = CType(Fix(CloneQuote.Benefits.BenefitActive_SumAssured), Decimal)
        Return ReturnValue
    End Function
#End Region

#Region "Function GetBenefitActiveToMinimum"
    Friend Function GetBenefitActiveToMinimum(ByRef quote As Quote) As Decimal
        Dim ReturnValue As Decimal = 0
        If quote.Benefits.HasBU Then
            ReturnValue = 100
        End If
        GetBenefitActiveToMinimum = ReturnValue

    End Function
#End Region

#Region "Function Rucalculate_DecreasedBenefit_SP"


    ''' <summary>
    ''' Single premium form of the benefit reduction. The target is half the single premium, and
    ''' the search has no iteration limit.
    ''' </summary>
    Private Function Recalculate_DecreasedBenefit_SP(ByVal quote As Quote) As Decimal
        Dim SOPResults As SyraNor.Quotes.MivoTec.GenCalcEngine.Result
        Dim GenericFund As Double
        Dim GenericFund_LastValue As Double
        Dim GenericSOP As Double
        Dim GenericSOP_LastValue As Double
        Dim ReturnValue As Decimal
        Dim BU_SumAssured_LastValue As Double
        Dim BU_SumAssured As Double
        Dim CloneQuote As Quote
        CloneQuote = quote.Clone

        '1st step: Initial Testing
        BU_SumAssured_LastValue = quote.Benefits.BU_SumAssured
        BU_SumAssured = 0

        CloneQuote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        CloneQuote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.Value / 100
        BU_SumAssured = GetBenefitActiveToMinimum(CloneQuote)
        CloneQuote.Benefits.BenefitActive_SumAssured = BU_SumAssured


        SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)
        BU_SumAssured = CloneQuote.Benefits.BenefitActive_SumAssured
        GenericFund = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
        GenericSOP = quote.SinglePremiumValue * 0.5
        _Tests.IsBenefitExceedsMax = GenericFund < GenericSOP
        '*****SETS THE BENEFIT GOES MIN INVOKED FLAG
        _Tests.IsMinimumInvoked = GenericFund < GenericSOP
        If Not _Tests.IsBenefitExceedsMax Then
            SOPResults.Clear()
            CloneQuote.Benefits.BenefitActive_SumAssured = _Quote.Benefits.BenefitActive_SumAssured 'Reset to original base Benefit Active

            SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)
            GenericSOP_LastValue = CloneQuote.Benefits.BenefitActive_SumAssured
            GenericFund_LastValue = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)

            ' Stops when abs(2 x fund - single premium) <= 0.1.
            Do While (((SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) - SOPResults.SinglePremium) ^ 2) > 0.01

                SOPResults.Clear()
                CloneQuote.Benefits.BenefitActive_SumAssured = (BU_SumAssured + (((GenericSOP_LastValue - BU_SumAssured) * (GenericSOP - GenericFund)) / (GenericFund_LastValue - GenericFund)))
                SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)

                If (SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) < SOPResults.SinglePremium Then
                    GenericSOP_LastValue = CloneQuote.Benefits.BenefitActive_SumAssured
                    GenericFund_LastValue = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                Else
                    BU_SumAssured = CloneQuote.Benefits.BenefitActive_SumAssured
                    GenericFund = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                End If
            Loop
        Else
            CloneQuote.Benefits.BenefitActive_SumAssured = 0
        End If

        ReturnValue = CType(Fix(CloneQuote.Benefits.BenefitActive_SumAssured), Decimal)

        Return ReturnValue

    End Function
#End Region

#Region "Function Recalculate_DecreasedBenefit"


    Private Function Recalculate_DecreasedBenefit(ByRef quote As Quote) As Double

        Select Case quote.PremiumType
            Case Enumerators.PremiumTypeEnum.RegularPremium
                quote.Benefits.BenefitActive_SumAssured = Recalculate_DecreasedBenefit_RP(quote)
            Case Enumerators.PremiumTypeEnum.SinglePremium
                quote.Benefits.BenefitActive_SumAssured = Recalculate_DecreasedBenefit_SP(quote)
        End Select


    End Function
#End Region

#Region "Function Recalculate_Increased_RP"

    ''' <summary>
    ''' Raises the regular premium until the fund at term, at the guaranteed rate, reaches half
    ''' the sum of premiums. If even 600000 a year divided by frequency, the MaxAmountCalc cap,
    ''' fails, both flags are set and 0 is returned. Otherwise the bracket between the current
    ''' premium (failing) and the maximum (passing) is narrowed, and the result is rounded up to
    ''' a whole unit.
    ''' </summary>
    Private Function Recalculate_Increased_RP(ByVal quote As Quote) As Decimal
        Dim SOPResults As SyraNor.Quotes.MivoTec.GenCalcEngine.Result
        Dim GenericFund As Double
        Dim GenericFund_LastValue As Double
        Dim GenericSOP As Double
        Dim GenericSOP_LastValue As Double
        Dim Counter As Integer
        Dim GenericSOP_Half_LastValue As Double
        Dim ReturnValue As Decimal
        Dim BU_RP_LastValue As Double
        Dim BU_RP As Double
        Dim CloneQuote As Quote

        CloneQuote = quote.Clone


        GenericSOP_Half_LastValue = 0
        Counter = 0
        '1st step: Initial Testing
        CloneQuote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        CloneQuote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.Value / 100
        CloneQuote.RegularPremium = CDec(600000 / quote.FrequencyInternal)
        SOPResults = FundCalculation_RegularPremium(CloneQuote)
        BU_RP_LastValue = CloneQuote.RegularPremium
        GenericFund = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
        GenericSOP = SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) * 0.5
        _Tests.IsBenefitExceedsMax = GenericFund < GenericSOP
        '*****SETS THE BENEFIT GOES MAX INVOKED FLAG

        _Tests.IsMaximumInvoked = GenericFund < GenericSOP
        If Not _Tests.IsBenefitExceedsMax Then
            SOPResults.Clear()
            CloneQuote.RegularPremium = quote.RegularPremium
            SOPResults = FundCalculation_RegularPremium(CloneQuote)
            BU_RP = CloneQuote.RegularPremium
            GenericFund_LastValue = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
            GenericSOP_LastValue = SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) * 0.5

            ' Runs until the passing and failing ends are no more than 0.01 apart.
            Do While (BU_RP_LastValue - BU_RP) > 0.01

                Counter += 1

                CloneQuote.RegularPremium = CDec(BU_RP + (((BU_RP_LastValue - BU_RP) * (GenericSOP - GenericSOP_LastValue)) / (GenericFund - GenericFund_LastValue)))

                SOPResults = FundCalculation_RegularPremium(CloneQuote)

                If (SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) < SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) Then
                    BU_RP = CloneQuote.RegularPremium
                    GenericFund_LastValue = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                    GenericSOP_LastValue = SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) * 0.5
                Else
                    BU_RP_LastValue = CloneQuote.RegularPremium
                    GenericFund = SOPResults.RP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                    GenericSOP = SOPResults.RegularSOP_ByMonth.ValueElement(SOPResults.TermInMonths) * 0.5
                End If
            Loop

        Else
            CloneQuote.RegularPremium = 0
        End If

        ReturnValue = CType(SharedFunctionality.DecimalCeiling(CloneQuote.RegularPremium, 0), Decimal)

        Return ReturnValue
    End Function
#End Region

#Region "Function Recalculate_Increased_SP"

    ''' <summary>
    ''' Single premium form with a maximum of 1000000, the MaxAmountCalc cap, and half the
    ''' single premium as the target.
    ''' </summary>
    Private Function Recalculate_Increased_SP(ByVal quote As Quote) As Decimal

        Dim SOPResults As SyraNor.Quotes.MivoTec.GenCalcEngine.Result
        Dim GenericFund As Double
        Dim GenericFund_LastValue As Double
        Dim GenericSOP As Double
        Dim GenericSOP_LastValue As Double
        Dim GenericSOP_Half_LastValue As Double
        Dim ReturnValue As Decimal
        Dim BU_SP_LastValue As Double
        Dim BU_SP As Double
        Dim CloneQuote As Quote

        CloneQuote = quote.Clone
        GenericSOP_Half_LastValue = 0


        CloneQuote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        CloneQuote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.Value / 100
        CloneQuote.SinglePremiumValue = 1000000

        SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)
        BU_SP_LastValue = CloneQuote.SinglePremiumValue
        GenericFund = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
        GenericSOP = CloneQuote.SinglePremiumValue * 0.5
        _Tests.IsBenefitExceedsMax = GenericFund < GenericSOP
        _Tests.IsMaximumInvoked = GenericFund < GenericSOP
        If Not _Tests.IsBenefitExceedsMax Then
            SOPResults.Clear()
            CloneQuote.SinglePremiumValue = quote.SinglePremiumValue
            SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)
            BU_SP = CloneQuote.SinglePremiumValue
            GenericFund_LastValue = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
            GenericSOP_LastValue = CloneQuote.SinglePremiumValue * 0.5

            Do While (BU_SP_LastValue - BU_SP) > 0.01

                CloneQuote.SinglePremiumValue = CDec(BU_SP + (((BU_SP_LastValue - BU_SP) * (GenericSOP - GenericSOP_LastValue)) / (GenericFund - GenericFund_LastValue)))
                SOPResults.Clear()
                SOPResults = FundCalculation_SinglePremium(CloneQuote, New Result)

                If (SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm) * 2) < CloneQuote.SinglePremiumValue Then
                    BU_SP = CloneQuote.SinglePremiumValue
                    GenericFund_LastValue = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                    GenericSOP_LastValue = CloneQuote.SinglePremiumValue * 0.5
                Else
                    BU_SP_LastValue = CloneQuote.SinglePremiumValue
                    GenericFund = SOPResults.SP_FENTATIAFundValue_ByYear.ValueElement(CloneQuote.PolicyTerm)
                    GenericSOP = CloneQuote.SinglePremiumValue * 0.5
                End If
            Loop

        Else
            CloneQuote.SinglePremiumValue = 0
        End If

        ReturnValue = CType(SharedFunctionality.DecimalCeiling(CloneQuote.SinglePremiumValue, 0), Decimal)

        Return ReturnValue

    End Function
#End Region

#Region "Function Recalculate_IncreasedPremuim"
    Private Sub Recalculate_IncreasedPremuim(ByRef quote As Quote)

        Select Case quote.PremiumType
            Case Enumerators.PremiumTypeEnum.RegularPremium
                quote.RegularPremium = CDec(Recalculate_Increased_RP(quote))
            Case Enumerators.PremiumTypeEnum.SinglePremium
                quote.SinglePremiumValue = CDec(Recalculate_Increased_SP(quote))
        End Select


    End Sub
#End Region

#Region "Function IsRecalculationRequired"
    ''' <summary>
    ''' Writes the guaranteed growth rate and its index into testquote before projecting.
    ''' CalculateResults sets both fields again for every growth rate, so they are not restored
    ''' here.
    ''' </summary>
    Private Function IsRecalculationRequired(ByVal testquote As Quote) As Boolean
        Dim Results As SyraNor.Quotes.MivoTec.GenCalcEngine.Result
        testquote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        testquote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.Value / 100
        Dim retVal As Boolean = False

        Select Case testquote.PremiumType
            Case Enumerators.PremiumTypeEnum.RegularPremium

                Results = FundCalculation_RegularPremium(testquote)
                ' Regular premium test: recalculation is needed when twice the fund at term is
                ' below the sum of premiums at the end of the premium term, i.e. the fund is
                ' under half of what was paid. Example: premiums 60000 and fund 29000 give
                ' 58000 < 60000, so true.
                retVal = (Results.RP_FENTATIAFundValue_ByYear.ValueElement(testquote.PolicyTerm) * 2) < Results.RegularSOP_ByMonth.ValueElement(testquote.PremiumTermInMonths)

            Case Enumerators.PremiumTypeEnum.SinglePremium
                Results = FundCalculation_SinglePremium(testquote, New Result)
                ' Single premium uses the same half-of-premium test, against the single
                ' premium itself.
                retVal = (Results.SP_FENTATIAFundValue_ByYear.ValueElement(testquote.PolicyTerm) * 2) < testquote.SinglePremiumValue

        End Select

        Return retVal
    End Function
#End Region

#Region "Function RecalculationProcess"

    Private Function RecalculationProcess(ByRef quote As Quote) As Double
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try
            ' Only when the guaranteed-rate test fails: Premium mode raises the premium, and
            ' any other mode reduces the benefit.
            If IsRecalculationRequired(quote) Then

                'First Time Calculation One way or another
                If quote.RecalculationMode = SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode.Premium Then
                    _Tests.IsRecalculationInvoked = True
                    Recalculate_IncreasedPremuim(quote)
                Else
                    _Tests.IsRecalculationInvoked = True
                    Recalculate_DecreasedBenefit(quote)
                End If
            End If

        Finally
            sw.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString(), sw.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
        End Try

    End Function
#End Region

    'added 080907
    Public ReadOnly Property IsRecalculationInvoked() As Boolean
        Get
            Return _Tests.IsRecalculationInvoked

        End Get
    End Property


    ' CrystalToQuote - FENTATIARegSOP(nom)
    Public ReadOnly Property ZeroIndexation_RegularUWPSOP(ByVal Year As Int32) As Double
        Get
            ' Month counted back from maturity, as in OutputRegularUWPSOP.
            ZeroIndexation_RegularUWPSOP = DefaultResult.ZeroIndexation_RegularSOP_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (Year * 12))

        End Get
    End Property

    ' CrystalToQuote - NOMFUND (Fund Rate for FENTATIA Based on Growth Funnelling)
    Public ReadOnly Property ZeroIndexation_FundRateFENTATIAGuar(ByVal Year As Int16) As Double
        Get

            ZeroIndexation_FundRateFENTATIAGuar = 0

            'single premium component, otherwise regular premium component 
            If _Quote.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then

                If Year = 0 Then
                    '******50% Minumimum Added for SinglePremium
                    ZeroIndexation_FundRateFENTATIAGuar = GuaranteedResult.ZeroIndexation_SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths)
                End If
            Else
                ' Same 144-month rule as FundRateFENTATIAGuar, read from the zero-indexation
                ' copies; the result is floored at zero below.
                If _Quote.PolicyTermInMonths - (12 * Year) >= 144 Then
                    ZeroIndexation_FundRateFENTATIAGuar = GuaranteedResult.ZeroIndexation_RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (12 * Year))
                End If
            End If
            ZeroIndexation_FundRateFENTATIAGuar = SharedFunctionality.MaxDouble(ZeroIndexation_FundRateFENTATIAGuar, 0)

        End Get
    End Property
End Class

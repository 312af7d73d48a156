Option Explicit On
Option Strict On

Imports log4net
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine.Enumerators
Imports BenefitType = SyraNor.Quotes.DataAccess.Enumerators.BenefitType
Imports CommissionOptions = SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions

''' <summary>
''' GNP pension plan: a regular and/or single premium split between the FENTATIA fund (its net
''' premiums guaranteed at maturity) and unit-linked funds (APM and a blended selection), with
''' optional BU, waiver of premium, life cover, disability and critical-illness benefits. Set the
''' inputs, call RunCalcCode, then read the projections: one per growth rate of the selected
''' group, with indexed premiums and, for the PremiumLevel figures, with level premiums.
''' </summary>
Public Class Calculator

#Region " Variables "

    Protected Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private _Quote As Quote
    Private _Rates As Rates
    Private _Tests As Tests
    Private _Results As New List(Of Result)
    Private _LevelResults As New List(Of Result)
    Private _Yield As Double
    Private _GuaranteedAnnuityFactor As Double

#End Region

#Region " Constructors "

    Public Sub New()
        _Quote = New Quote
        _Rates = New Rates
        _Tests = New Tests
    End Sub

#End Region

#Region " Input properties "

    Public WriteOnly Property RatesDBName() As String
        Set(ByVal value As String)
            _Rates.RatesDBName = value
        End Set
    End Property

    Public WriteOnly Property RatesDBPath() As String
        Set(ByVal value As String)
            _Rates.RatesDBPath = value
        End Set
    End Property

    Public WriteOnly Property RatesDBPassword() As String
        Set(ByVal value As String)
            _Rates.RatesDBPassword = value
        End Set
    End Property

    Public Property RecalculationMode() As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode
        Get
            Return _Quote.RecalculationMode
        End Get
        Set(ByVal value As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode)
            _Quote.RecalculationMode = value
        End Set
    End Property

    Public Property SmokerStatus() As SmokerStatusType
        Get
            Return _Quote.Client.SmokerStatus
        End Get
        Set(ByVal value As SmokerStatusType)
            _Quote.Client.SmokerStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Date of birth as day-month-year text, for example "05-03-1970".
    ''' </summary>
    Public Property NumberAge() As String
        Get
            Return _Quote.NumberAge
        End Get
        Set(ByVal value As String)
            _Quote.NumberAge = value
        End Set
    End Property

    ''' <summary>
    ''' 0 male, 1 female.
    ''' </summary>
    Public Property Gender() As Short
        Get
            Return CShort(_Quote.Client.Gender)
        End Get
        Set(ByVal value As Short)
            _Quote.Client.Gender = CType(value, GenderType)
        End Set
    End Property

    ''' <summary>
    ''' Start date as day-month-year text, read in the current culture.
    ''' </summary>
    Public Property PolicyStartDate() As String
        Get
            Return _Quote.StartDateString
        End Get
        Set(ByVal value As String)
            _Quote.StartDateString = value
        End Set
    End Property

    ''' <summary>
    ''' 0 when the plan runs to an end age, 1 for a term in years.
    ''' </summary>
    Public Property AgeOrTerm() As Short
        Get
            Return CShort(_Quote.AgeOrTerm)
        End Get
        Set(ByVal value As Short)
            _Quote.AgeOrTerm = value
        End Set
    End Property

    Public Property AgeAtRetirement() As Integer
        Get
            Return _Quote.AgeAtRetirement
        End Get
        Set(ByVal value As Integer)
            _Quote.AgeAtRetirement = value
        End Set
    End Property

    Public Property PolicyTerm() As Integer
        Get
            Return _Quote.PolicyTerm
        End Get
        Set(ByVal value As Integer)
            _Quote.PolicyTerm = value
        End Set
    End Property

    Public Property MaturityDate() As Date
        Get
            Return _Quote.MaturityDate
        End Get
        Set(ByVal value As Date)
            _Quote.MaturityDate = value
        End Set
    End Property

    ''' <summary>
    ''' Payments a year: 12, 4, 2 or 1 (a single premium without a regular one needs none).
    ''' </summary>
    Public Property Frequency() As Short
        Get
            Return CShort(_Quote.Frequency)
        End Get
        Set(ByVal value As Short)
            _Quote.Frequency = CType(value, FrequencyType)
        End Set
    End Property

    ''' <summary>
    ''' Years for which the annuity is paid whether or not the annuitant lives.
    ''' </summary>
    Public Property GuaranteedPeriod() As Integer
        Get
            Return _Quote.GuaranteedPeriod
        End Get
        Set(ByVal value As Integer)
            _Quote.GuaranteedPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Yearly premium increase in percent.
    ''' </summary>
    Public Property IndexationRate() As Short
        Get
            Return _Quote.Dynamic
        End Get
        Set(ByVal value As Short)
            _Quote.Dynamic = value
        End Set
    End Property

    ''' <summary>
    ''' Inflation in percent a year, by which a target is raised to money of the maturity date.
    ''' </summary>
    Public Property InflationRate() As Short
        Get
            Return CShort(_Quote.Inflation)
        End Get
        Set(ByVal value As Short)
            _Quote.Inflation = value
        End Set
    End Property

    ''' <summary>
    ''' The growth rate (percent) of the group that a target is solved at.
    ''' </summary>
    Public Property Fundgrowth() As Double
        Get
            Return _Quote.FundGrowthRate
        End Get
        Set(ByVal value As Double)
            _Quote.FundGrowthRate = value
        End Set
    End Property

    ''' <summary>
    ''' The growth group whose rates are projected.
    ''' </summary>
    Public Property GrowthSelection() As Short
        Get
            Return CShort(GrowthRates.GrowthSelection)
        End Get
        Set(ByVal value As Short)
            GrowthRates.GrowthSelection = value
        End Set
    End Property

    Public Property FENTATIA_Percentage() As Decimal
        Get
            Return _Quote.FENTATIAPercentage
        End Get
        Set(ByVal value As Decimal)
            _Quote.FENTATIAPercentage = value
        End Set
    End Property

    Public Property APM_Percentage() As Decimal
        Get
            Return _Quote.APMPercentage
        End Get
        Set(ByVal value As Decimal)
            _Quote.APMPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' The funds of a blended selection with their shares.
    ''' </summary>
    Public ReadOnly Property Funds() As List(Of Fund)
        Get
            Return _Quote.Funds
        End Get
    End Property

    ''' <summary>
    ''' The regular premium (one instalment); solved for when it is the unknown.
    ''' </summary>
    Public Property RPrem() As Decimal
        Get
            Return _Quote.RegularPremium
        End Get
        Set(ByVal value As Decimal)
            _Quote.RegularPremium = value
        End Set
    End Property

    Public Property SPrem() As Decimal
        Get
            Return _Quote.SinglePremiumValue
        End Get
        Set(ByVal value As Decimal)
            _Quote.SinglePremiumValue = value
        End Set
    End Property

    ''' <summary>
    ''' 0 premiums known; 1 (or 4) regular premium solved for the target, 2 single premium solved
    ''' for the target; 3 regular known, paid yearly.
    ''' </summary>
    Public Property Pknown() As Short
        Get
            Return CShort(_Quote.PremiumKnown)
        End Get
        Set(ByVal value As Short)
            _Quote.PremiumKnown = value
        End Set
    End Property

    ''' <summary>
    ''' 0 a maturity value; 1 a projected level pension, 2 a guaranteed pension, 3 a projected
    ''' pension rising 1 percent a year (pensions a month, in today's money).
    ''' </summary>
    Public Property TargetWhat() As Short
        Get
            Return CShort(_Quote.TargetWhat)
        End Get
        Set(ByVal value As Short)
            _Quote.TargetWhat = value
        End Set
    End Property

    Public Property TargetAmount() As String
        Get
            Return _Quote.TargetAmount
        End Get
        Set(ByVal value As String)
            _Quote.TargetAmount = value
        End Set
    End Property

    ''' <summary>
    ''' A shortened premium payment term in years; 0 pays to the end (at most to age 75).
    ''' </summary>
    Public Property PaymentTerm() As Integer
        Get
            Return _Quote.PaymentTerm
        End Get
        Set(ByVal value As Integer)
            _Quote.PaymentTerm = value
        End Set
    End Property

    ''' <summary>
    ''' The broker's commission option.
    ''' </summary>
    Public Property PartSurrs() As CommissionOptions
        Get
            Return _Quote.CommissionOption
        End Get
        Set(ByVal value As CommissionOptions)
            _Quote.CommissionOption = value
        End Set
    End Property

    Public Property OccupationClass() As Integer
        Get
            Return _Quote.Client.OccupationClass
        End Get
        Set(ByVal value As Integer)
            _Quote.Client.OccupationClass = value
        End Set
    End Property

    Public Property IsRatedCalculation() As Boolean
        Get
            Return _Quote.Benefits.IsRated
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.IsRated = value
        End Set
    End Property

    Public Property WOP() As Boolean
        Get
            Return _Quote.Benefits.HasWOP
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.HasWOP = value
        End Set
    End Property

    Public Property WOPBenefit_Indexation() As Integer
        Get
            Return _Quote.Benefits.WOP_Indexation
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.WOP_Indexation = CType(value, WOPIndexation)
        End Set
    End Property

    Public Property WOP_PercentAdd() As Integer
        Get
            Return _Quote.Benefits.WOPPercentAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.WOPPercentAdd = value
        End Set
    End Property

    Public Property HasBUBenefit() As Boolean
        Get
            Return _Quote.Benefits.HasBU
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.HasBU = value
        End Set
    End Property

    ''' <summary>
    ''' The BU benefit a month.
    ''' </summary>
    Public Property BUBenefit_SumAssured() As Double
        Get
            Return _Quote.Benefits.BU_SumAssured
        End Get
        Set(ByVal value As Double)
            _Quote.Benefits.BU_SumAssured = value
        End Set
    End Property

    Public Property BUBenefit_StartAge() As Integer
        Get
            Return _Quote.Benefits.BU_StartAge
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_StartAge = value
        End Set
    End Property

    Public Property BUBenefit_EndAge() As Integer
        Get
            Return _Quote.Benefits.BU_EndAge
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_EndAge = value
        End Set
    End Property

    Public Property BUBenefit_ClaimEndAge() As Integer
        Get
            Return _Quote.Benefits.BU_ClaimEndAge
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_ClaimEndAge = value
        End Set
    End Property

    Public Property BUBenefit_DeferredPeriod() As Integer
        Get
            Return _Quote.Benefits.BU_DeferredPeriod
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_DeferredPeriod = CType(value, DeferredPeriod)
        End Set
    End Property

    Public Property BUBenefit_PreClaimIndexation() As Integer
        Get
            Return _Quote.Benefits.BU_PreClaimIndexation
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_PreClaimIndexation = CType(value, PreClaimIndexation)
        End Set
    End Property

    Public Property BUBenefit_PostClaimEscalation() As Integer
        Get
            Return _Quote.Benefits.BU_PostClaimEscalation
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_PostClaimEscalation = CType(value, PostClaimEscalation)
        End Set
    End Property

    Public Property BUBenefit_PercentAdd() As Integer
        Get
            Return _Quote.Benefits.BU_PercentAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_PercentAdd = value
        End Set
    End Property

    Public Property BUBenefit_PerMilleAdd() As Integer
        Get
            Return _Quote.Benefits.BU_PerMilleAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_PerMilleAdd = value
        End Set
    End Property

    Public Property BUBenefit_PerMilleDur() As Integer
        Get
            Return _Quote.Benefits.BU_PerMilleDur
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.BU_PerMilleDur = value
        End Set
    End Property

    Public Property HasLCBenefit() As Boolean
        Get
            Return _Quote.Benefits.HasLifeCover
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.HasLifeCover = value
        End Set
    End Property

    ''' <summary>
    ''' Death benefit; kept between the limits on the sum of premiums when the quote runs.
    ''' </summary>
    Public Property LifeCover_SumAssured() As Double
        Get
            Return _Quote.Benefits.LifeCover_SumAssured
        End Get
        Set(ByVal value As Double)
            _Quote.Benefits.LifeCover_SumAssured = value
        End Set
    End Property

    Public Property LF_PercentAdd() As Integer
        Get
            Return _Quote.Benefits.LifeCover_PercentAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.LifeCover_PercentAdd = value
        End Set
    End Property

    Public Property LF_PerMilleAdd() As Integer
        Get
            Return _Quote.Benefits.LifeCover_PermilleAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.LifeCover_PermilleAdd = value
        End Set
    End Property

    Public Property LF_PerMilleDur() As Integer
        Get
            Return _Quote.Benefits.LifeCover_PermilleDurn
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.LifeCover_PermilleDurn = value
        End Set
    End Property

    Public Property HasDBBenefit() As Boolean
        Get
            Return _Quote.Benefits.HasDisability
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.HasDisability = value
        End Set
    End Property

    ''' <summary>
    ''' Lump sum paid on disability within DisabilityBenefit_Term years (0: the whole term).
    ''' </summary>
    Public Property DisabilityBenefit_SumAssured() As Double
        Get
            Return _Quote.Benefits.Disability_SumAssured
        End Get
        Set(ByVal value As Double)
            _Quote.Benefits.Disability_SumAssured = value
        End Set
    End Property

    Public Property DisabilityBenefit_Term() As Integer
        Get
            Return _Quote.Benefits.Disability_Term
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.Disability_Term = value
        End Set
    End Property

    Public Property DB_PercentAdd() As Integer
        Get
            Return _Quote.Benefits.Disability_PercentAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.Disability_PercentAdd = value
        End Set
    End Property

    Public Property DB_PermilleAdd() As Integer
        Get
            Return _Quote.Benefits.Disability_PermilleAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.Disability_PermilleAdd = value
        End Set
    End Property

    Public Property DB_PermilleDur() As Integer
        Get
            Return _Quote.Benefits.Disability_PermilleDurn
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.Disability_PermilleDurn = value
        End Set
    End Property

    Public Property HasCIBenefit() As Boolean
        Get
            Return _Quote.Benefits.HasCriticalIllnessBenefit
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.HasCriticalIllnessBenefit = value
        End Set
    End Property

    ''' <summary>
    ''' The same flag as HasCIBenefit.
    ''' </summary>
    Public Property CIbenefit() As Boolean
        Get
            Return HasCIBenefit
        End Get
        Set(ByVal value As Boolean)
            HasCIBenefit = value
        End Set
    End Property

    ''' <summary>
    ''' With Overwrite_CI the critical-illness sum is Overwrite_CI_Amount; otherwise it is the
    ''' sum of premiums.
    ''' </summary>
    Public Property Overwrite_CI() As Boolean
        Get
            Return _Quote.Benefits.CriticalIllness_Overwrite
        End Get
        Set(ByVal value As Boolean)
            _Quote.Benefits.CriticalIllness_Overwrite = value
        End Set
    End Property

    Public Property Overwrite_CI_Amount() As Double
        Get
            Return _Quote.Benefits.CriticalIllness_Overwrite_Amount
        End Get
        Set(ByVal value As Double)
            _Quote.Benefits.CriticalIllness_Overwrite_Amount = value
        End Set
    End Property

    Public Property PercentAddCI() As Integer
        Get
            Return _Quote.Benefits.CriticalIllness_PercentAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.CriticalIllness_PercentAdd = value
        End Set
    End Property

    Public Property PerMilleAddCI() As Integer
        Get
            Return _Quote.Benefits.CriticalIllness_PermilleAdd
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.CriticalIllness_PermilleAdd = value
        End Set
    End Property

    Public Property PerMilleDurCI() As Integer
        Get
            Return _Quote.Benefits.CriticalIllness_PermilleDurn
        End Get
        Set(ByVal value As Integer)
            _Quote.Benefits.CriticalIllness_PermilleDurn = value
        End Set
    End Property

#End Region

#Region " Results "

    Public ReadOnly Property GrowthRates() As ObtaTec.ClsGrowthRates
        Get
            Return _Rates.RdRates.GrowthRates
        End Get
    End Property

    Private ReadOnly Property DefaultResult() As Result
        Get
            Return _Results(GrowthRates.DefaultGrowthRateIndex)
        End Get
    End Property

    Private ReadOnly Property EffectiveRateResult() As Result
        Get
            Return _Results(GrowthRates.EffectiveCostGrowthRateIndex)
        End Get
    End Property

    Private ReadOnly Property GuaranteedResult() As Result
        Get
            Return _Results(GrowthRates.GuaranteedGrowthRateIndex)
        End Get
    End Property

    ''' <summary>
    ''' Index of Fundgrowth in the growth group (0 when it is not one of its rates).
    ''' </summary>
    Public ReadOnly Property GetFundGrowthIndex() As Integer
        Get
            Return GrowthRates.GetGrowthRateIndex(_Quote.FundGrowthRate)
        End Get
    End Property

    ''' <summary>
    ''' Policy years, counting a final part year.
    ''' </summary>
    Public ReadOnly Property iNumberOfYears() As Double
        Get
            Return DefaultResult.PolicyTerm
        End Get
    End Property

    Public ReadOnly Property RegularPremium() As Double
        Get
            Return CDbl(_Quote.RegularPremium)
        End Get
    End Property

    Public ReadOnly Property SinglePremium() As Double
        Get
            Return CDbl(_Quote.SinglePremiumValue)
        End Get
    End Property

    ''' <summary>
    ''' The first year's instalment times the payments a year.
    ''' </summary>
    Public ReadOnly Property AnnualPremium() As Double
        Get
            Return CDbl(_Quote.RegularPremium) * CInt(_Quote.FrequencyInternal)
        End Get
    End Property

    ''' <summary>
    ''' Premiums paid in the policy year (from 1), the single premium in the first.
    ''' </summary>
    Public ReadOnly Property FinalRegularPremium(ByVal year As Short) As Double
        Get
            Return DefaultResult.PremiumPaid_ByYear(year)
        End Get
    End Property

    ''' <summary>
    ''' All premiums to maturity, single premium included.
    ''' </summary>
    Public Function CalcFinalSumOfPremiums() As Double
        Return DefaultResult.SOP_ByMonth(DefaultResult.PolicyTermInMonths)
    End Function

    Public ReadOnly Property OutputSOP() As Double
        Get
            Return CalcFinalSumOfPremiums()
        End Get
    End Property

    ''' <summary>
    ''' Fund value at the end of the policy year at growth rate index InterestRate.
    ''' </summary>
    Public ReadOnly Property FVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _Results(InterestRate).FundValue(iYear)
        End Get
    End Property

    Public ReadOnly Property SVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _Results(InterestRate).SurrenderValue(iYear)
        End Get
    End Property

    Public ReadOnly Property MaturityValue_Projected_PremiumIndex(ByVal GrowthRateIndex As Short) As Double
        Get
            Return _Results(GrowthRateIndex).MaturityValue
        End Get
    End Property

    ''' <summary>
    ''' Maturity value had the premium stayed at its first-year level.
    ''' </summary>
    Public ReadOnly Property MaturityValue_Projected_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return _LevelResults(GrowthRateIndex).MaturityValue
        End Get
    End Property

    ''' <summary>
    ''' Monthly pensions from the maturity value: level or rising 1 percent a year, from indexed
    ''' or from level premiums. Negative values read as 0.
    ''' </summary>
    Public ReadOnly Property Projected_AnnuityLevel_PremiumIndex(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return Math.Max(_Results(GrowthRateIndex).Projected_AnnuityLevel_PremiumIndex, 0)
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityIndex_PremiumIndex(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return Math.Max(_Results(GrowthRateIndex).Projected_AnnuityIndex_PremiumIndex, 0)
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityLevel_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return Math.Max(_LevelResults(GrowthRateIndex).Projected_AnnuityLevel_PremiumIndex, 0)
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityIndex_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return Math.Max(_LevelResults(GrowthRateIndex).Projected_AnnuityIndex_PremiumIndex, 0)
        End Get
    End Property

    ''' <summary>
    ''' Guaranteed monthly pension from the maturity value at the guaranteed growth rate.
    ''' </summary>
    Public ReadOnly Property GuaranteedAnnuity_PremiumIndex() As Double
        Get
            Return Math.Max(GuaranteedResult.GuaranteedAnnuity_PremiumIndex, 0)
        End Get
    End Property

    Public ReadOnly Property GuaranteedAnnuity_PremiumLevel() As Double
        Get
            Return Math.Max(_LevelResults(GrowthRates.GuaranteedGrowthRateIndex).GuaranteedAnnuity_PremiumIndex, 0)
        End Get
    End Property

    ''' <summary>
    ''' Guaranteed annuity factor: the value of a pension of 1 a month at retirement.
    ''' </summary>
    Public ReadOnly Property GAF() As Double
        Get
            Return _GuaranteedAnnuityFactor
        End Get
    End Property

    ''' <summary>
    ''' Guaranteed pension a month per 10,000 of fund.
    ''' </summary>
    Public ReadOnly Property GAF10K() As Double
        Get
            Return Math.Round(CalcFinalAnnuity(10000, _GuaranteedAnnuityFactor), 2)
        End Get
    End Property

    ''' <summary>
    ''' Interest (percent) of the illustrated annuity.
    ''' </summary>
    Public ReadOnly Property IllustratedAnnuityRate() As Double
        Get
            Return Rates.AnnuityInterestRate
        End Get
    End Property

    ''' <summary>
    ''' Guaranteed FENTATIA value had the plan matured Year years earlier: the FENTATIA fund at
    ''' the guaranteed growth rate, at least its net premiums.
    ''' </summary>
    Public ReadOnly Property FundRateFENTATIAGuar(ByVal Year As Short) As Double
        Get
            Return FENTATIAGuarantee(GuaranteedResult, Year)
        End Get
    End Property

    Public ReadOnly Property ZeroIndexation_FundRateFENTATIAGuar(ByVal Year As Short) As Double
        Get
            Return FENTATIAGuarantee(_LevelResults(GrowthRates.GuaranteedGrowthRateIndex), Year)
        End Get
    End Property

    ''' <summary>
    ''' FENTATIA share of the premiums paid to Year years before maturity; -1 past the term.
    ''' </summary>
    Public ReadOnly Property OutputRegularUWPSOP(ByVal Year As Short) As Double
        Get
            If Year > DefaultResult.PolicyTerm Then Return -1
            Return DefaultResult.UWPSOP_ByMonth(DefaultResult.PolicyTermInMonths - Year * 12)
        End Get
    End Property

    Public ReadOnly Property ZeroIndexation_RegularUWPSOP(ByVal Year As Integer) As Double
        Get
            Dim level As Result = _LevelResults(GrowthRates.DefaultGrowthRateIndex)
            Return level.UWPSOP_ByMonth(level.PolicyTermInMonths - Year * 12)
        End Get
    End Property

    Public ReadOnly Property OutputLifeCover_SumAssured() As Double
        Get
            If Not _Quote.Benefits.HasLifeCover Then Return 0
            Return _Quote.Benefits.Calculated_LifeCover_SumAssured(CalcFinalSumOfPremiums())
        End Get
    End Property

    Public ReadOnly Property OutputDisabilityBenefit() As Double
        Get
            Return If(_Quote.Benefits.HasDisability, _Quote.Benefits.Disability_SumAssured, 0)
        End Get
    End Property

    Public ReadOnly Property OutputCriticalIllness() As Double
        Get
            Return If(_Quote.Benefits.HasCriticalIllnessBenefit, _Quote.Benefits.CriticalIllness_SumAssured, 0)
        End Get
    End Property

    Public ReadOnly Property OutputBU_SumAssured() As Double
        Get
            Return _Quote.Benefits.BU_SumAssured
        End Get
    End Property

    Public ReadOnly Property OutputWOP() As Boolean
        Get
            Return _Quote.Benefits.HasWOP
        End Get
    End Property

    ''' <summary>
    ''' The charges took the fund below zero at the guaranteed growth rate.
    ''' </summary>
    Public ReadOnly Property IsNegativeFund() As Boolean
        Get
            Return _Tests.IsNegativeFund
        End Get
    End Property

    ''' <summary>
    ''' The maturity value at the guaranteed growth rate is below the sum of premiums.
    ''' </summary>
    Public ReadOnly Property SOP_Fail_Ind() As Boolean
        Get
            Return GuaranteedResult.MaturityValue < CalcFinalSumOfPremiums()
        End Get
    End Property

    ''' <summary>
    ''' The life cover was raised to its minimum share of the premiums.
    ''' </summary>
    Public ReadOnly Property BenefitIncreaseMin() As Boolean
        Get
            Return _Quote.Benefits.IncreaseMin
        End Get
    End Property

    ''' <summary>
    ''' The life cover was cut to its maximum share of the premiums.
    ''' </summary>
    Public ReadOnly Property BenefitDecreaseMax() As Boolean
        Get
            Return _Quote.Benefits.DecreaseMax
        End Get
    End Property

    ''' <summary>
    ''' A solved or raised premium was held at its minimum or maximum.
    ''' </summary>
    Public ReadOnly Property MinInvoked() As Boolean
        Get
            Return _Tests.IsMinimumInvoked
        End Get
    End Property

    Public ReadOnly Property MaxInvoked() As Boolean
        Get
            Return _Tests.IsMaximumInvoked
        End Get
    End Property

    ''' <summary>
    ''' The benefits failed at the guaranteed growth rate, so the premium was raised or the
    ''' benefit cut (RecalculationMode).
    ''' </summary>
    Public ReadOnly Property IsRecalculationInvoked() As Boolean
        Get
            Return _Tests.IsRecalculationInvoked
        End Get
    End Property

    ''' <summary>
    ''' Yearly management charge of the funds held, in percent and per mille.
    ''' </summary>
    Public ReadOnly Property FundMgmtFeePercent() As Double
        Get
            Return CDbl(_Quote.FundManagementCharge()) * 100
        End Get
    End Property

    Public ReadOnly Property FundMgmtFeePercentPer1000() As Double
        Get
            Return CDbl(_Quote.FundManagementCharge()) * 1000
        End Get
    End Property

    ''' <summary>
    ''' Policy fees of the policy year.
    ''' </summary>
    Public ReadOnly Property AdminFee(ByVal iYear As Short) As Double
        Get
            Return DefaultResult.AdminFee_ByYear(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Bid-offer spread on the unit-linked allocations of the policy year.
    ''' </summary>
    Public ReadOnly Property BidOfferSpread(ByVal iYear As Short) As Double
        Get
            Return DefaultResult.BidOffer_ByYear(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Allocation charges at the rate of the sixth year on, over the first iYear years.
    ''' </summary>
    Public ReadOnly Property Year6AllocationCharge(ByVal iYear As Short) As Double
        Get
            Return Result.SumOfYears(DefaultResult.Year6Allocation_ByYear, 1, iYear)
        End Get
    End Property

    ''' <summary>
    ''' Allocation charges above the rate of the sixth year on: the initial costs.
    ''' </summary>
    Public ReadOnly Property InitialCostsTotal() As Double
        Get
            Return Result.SumOfYears(DefaultResult.InitialCosts_ByYear, 1, DefaultResult.PolicyTerm)
        End Get
    End Property

    Public ReadOnly Property GetPostYear11_AllocationRate() As String
        Get
            Return Rates.GetPostYear11_AllocationRate(_Quote.PremiumTerm, _Quote.CommissionOption)
        End Get
    End Property

    ''' <summary>
    ''' Loyalty bonuses of the first 12 years at the effective-cost growth rate.
    ''' </summary>
    Public ReadOnly Property Total12YearBonus() As Double
        Get
            Return Result.SumOfYears(EffectiveRateResult.Bonus_ByYear, 1, 12)
        End Get
    End Property

    ''' <summary>
    ''' The cost example's year, two thirds into the term.
    ''' </summary>
    Public ReadOnly Property ExampleYear() As Double
        Get
            Return Math.Round(DefaultResult.PolicyTerm * 2 / 3)
        End Get
    End Property

    Public ReadOnly Property ExampleFundValue() As Double
        Get
            Return DefaultResult.FundValue(CInt(ExampleYear))
        End Get
    End Property

    ''' <summary>
    ''' Ongoing costs (allocation charges at the later rate, bid-offer spread, policy fees and
    ''' FENTATIA guarantee charge) to the example year at the effective-cost growth rate.
    ''' </summary>
    Public ReadOnly Property ExampleRenewalCosts() As Double
        Get
            Return Result.SumOfYears(EffectiveRateResult.RenewalCosts_ByYear, 1, CInt(ExampleYear))
        End Get
    End Property

    ''' <summary>
    ''' The effective-cost growth rate net of fund charges, in percent.
    ''' </summary>
    Public ReadOnly Property EffectiveCostNetRate() As Double
        Get
            Return Math.Round(EffectiveCostNetGrowth * 100, 2)
        End Get
    End Property

    ''' <summary>
    ''' Reduction in yield by the plan's charges: that net rate less the yield of the money
    ''' invested (premiums less rider costs) at the effective-cost maturity value.
    ''' </summary>
    Public ReadOnly Property EffectiveCostNetRateLessRIY() As Double
        Get
            Return Math.Round(EffectiveCostNetGrowth * 100 - _Yield, 2)
        End Get
    End Property

    ''' <summary>
    ''' The same reduction in yield including the fund management charge.
    ''' </summary>
    Public ReadOnly Property EffectiveCostNetRatePlusFMCLessRIY() As Double
        Get
            Return Math.Round((EffectiveCostNetGrowth + CDbl(_Quote.FundManagementCharge())) * 100 - _Yield, 2)
        End Get
    End Property

    Private ReadOnly Property EffectiveCostNetGrowth() As Double
        Get
            Return GrowthRates.EffectiveCostGrowthRate.NetRate(CDbl(_Quote.FundManagementCharge()))
        End Get
    End Property

#End Region

#Region " Calculation "

    ''' <summary>
    ''' Runs the quote: ages and terms, rates, a solved premium, the benefit limits and the
    ''' recalculation at the guaranteed growth rate, then the projections at every growth rate.
    ''' </summary>
    Public Sub RunCalcCode()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim stpLog As Stopwatch = Stopwatch.StartNew
        Try
            Clear()
            _Quote.PrepareQuoteForCalculation()
            _Rates.ReadInRates(_Quote)

            Calculate_TargetValues()
            SetBenefitSums()
            RecalculationProcess()
            ApplyLifeCoverLimits()
            CalculateResults()
        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, GNP, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    Private Sub Clear()
        _Tests = New Tests
        _Results.Clear()
        _LevelResults.Clear()
        _Quote.Clear()
        _Quote.Benefits.IncreaseMin = False
        _Quote.Benefits.DecreaseMax = False
    End Sub

    Private Sub SetGrowthRate(ByVal quote As Quote, ByVal index As Integer)
        quote.GrowthRateIndex = index
        quote.NetGrowthRate = GrowthRates.GetGrowthRate(index).NetRate(CDbl(quote.FundManagementCharge()))
        quote.GrossGrowthRate = GrowthRates.GetGrowthRate(index).GrossRate(CDbl(quote.FundManagementCharge()))
    End Sub

    ''' <summary>
    ''' For an unknown premium: the premium (between the minimum and the maximum) whose fund at
    ''' maturity, at the chosen growth rate, reaches the target. A regular premium is rounded up
    ''' to the cent, a single premium to whole units.
    ''' </summary>
    Private Sub Calculate_TargetValues()
        Dim contributions As ContributionsType = _Quote.ContributionsKnown
        If contributions <> ContributionsType.enumREGULAR_UNKNOWN AndAlso contributions <> ContributionsType.enumSingle_UNKNOWN Then Return

        Dim isRegular As Boolean = contributions = ContributionsType.enumREGULAR_UNKNOWN
        Dim payments As Integer = If(isRegular, CInt(_Quote.FrequencyInternal), 1)
        Dim minimum As Double = CDbl(_Quote.MinAmountCalc()) / payments
        Dim maximum As Double = CDbl(_Quote.MaxAmountCalc()) / payments
        Dim target As Double = RequiredMaturityFund(_Quote)
        Dim trial As Quote = _Quote.Clone()
        SetGrowthRate(trial, GetFundGrowthIndex)

        Dim fundAt As Func(Of Double, Double) =
            Function(premium As Double) As Double
                If isRegular Then trial.RegularPremium = CDec(premium) Else trial.SinglePremiumValue = CDec(premium)
                Return Project(trial).MaturityValue
            End Function

        Dim premiumFound As Double
        If fundAt(minimum) >= target Then
            premiumFound = minimum
            _Tests.IsMinimumInvoked = True
        ElseIf fundAt(maximum) < target Then
            premiumFound = maximum
            _Tests.IsMaximumInvoked = True
        Else
            ' The fund rises with the premium: halve the bracket until it is below a cent.
            Dim low As Double = minimum, high As Double = maximum
            Do While high - low > 0.001
                Dim middle As Double = (low + high) / 2
                If fundAt(middle) < target Then low = middle Else high = middle
            Loop
            premiumFound = high
        End If

        If isRegular Then
            _Quote.RegularPremium = CDec(SharedFunctionality.DecimalCeiling(Math.Round(premiumFound, 6), 2))
        Else
            _Quote.SinglePremiumValue = CDec(Math.Ceiling(Math.Round(premiumFound, 6)))
        End If
    End Sub

    ''' <summary>
    ''' The fund a target needs at maturity, raised by inflation over the term and rounded up to
    ''' whole units: the maturity value itself, or the fund that buys the pension.
    ''' </summary>
    Private Function RequiredMaturityFund(ByVal quote As Quote) As Double
        Dim inflation As Double = (1 + quote.InflationDecimal) ^ quote.PolicyTerm
        If quote.SelectedTermTarget > 0 Then Return Math.Ceiling(quote.SelectedTermTarget * inflation - 0.000001)
        If quote.SelectedTermPensionTarget <= 0 Then Return 0

        Dim factor As Double
        Select Case quote.TargetWhat
            Case 1
                factor = ProjectedAnnuityFactor(0)
            Case 2
                factor = GuaranteedAnnuityFactor()
            Case Else
                factor = ProjectedAnnuityFactor(0.01)
        End Select
        ' The inverse of CalcFinalAnnuity.
        Return Math.Ceiling(quote.SelectedTermPensionTarget * inflation * factor * (1 + Rates.RenewalExpenseAnnuity) / (1 - Rates.InitialExpenseAnnuity) - 0.000001)
    End Function

    ''' <summary>
    ''' The critical-illness sum: the amount given with Overwrite_CI, else the sum of premiums.
    ''' The life cover is then held between its limits.
    ''' </summary>
    Private Sub SetBenefitSums()
        If _Quote.Benefits.HasCriticalIllnessBenefit Then
            If _Quote.Benefits.CriticalIllness_Overwrite Then
                _Quote.Benefits.CriticalIllness_SumAssured = _Quote.Benefits.CriticalIllness_Overwrite_Amount
            Else
                _Quote.Benefits.CriticalIllness_SumAssured = SumOfPremiums(_Quote)
            End If
        End If
        ApplyLifeCoverLimits()
    End Sub

    Private Function SumOfPremiums(ByVal quote As Quote) As Double
        Dim trial As Quote = quote.Clone()
        SetGrowthRate(trial, GrowthRates.DefaultGrowthRateIndex)
        Dim projection As Result = Project(trial)
        Return projection.SOP_ByMonth(projection.PolicyTermInMonths)
    End Function

    ''' <summary>
    ''' Life cover of at least 60 percent of the premiums (101 percent of a single premium) and
    ''' 3,000, and at most 300 percent of the premiums and 5,000,000. A sum moved to a limit sets
    ''' BenefitIncreaseMin or BenefitDecreaseMax.
    ''' </summary>
    Private Sub ApplyLifeCoverLimits()
        If Not _Quote.Benefits.HasLifeCover Then Return
        Dim premiums As Double = SumOfPremiums(_Quote)
        Dim minimumShare As Double = If(_Quote.PremiumType = PremiumTypeEnum.SinglePremium, 1.01, 0.6)
        Dim minimum As Double = Math.Ceiling(Math.Max(premiums * minimumShare, 3000) - 0.000001)
        Dim maximum As Double = Math.Floor(Math.Min(premiums * 3, 5000000) + 0.000001)
        If _Quote.Benefits.LifeCover_SumAssured < minimum Then
            _Quote.Benefits.LifeCover_SumAssured = minimum
            _Quote.Benefits.IncreaseMin = True
        ElseIf _Quote.Benefits.LifeCover_SumAssured > maximum Then
            _Quote.Benefits.LifeCover_SumAssured = maximum
            _Quote.Benefits.DecreaseMax = True
        End If
    End Sub

    ''' <summary>
    ''' A quote with benefits fails at the guaranteed growth rate when its fund goes below zero or
    ''' ends under half the premiums.
    ''' </summary>
    Private Function FailsAtGuaranteedRate(ByVal quote As Quote) As Boolean
        Dim trial As Quote = quote.Clone()
        SetGrowthRate(trial, GrowthRates.GuaranteedGrowthRateIndex)
        Dim projection As Result = Project(trial)
        Return projection.IsNegativeFund OrElse projection.MaturityValue * 2 < projection.SOP_ByMonth(projection.PolicyTermInMonths)
    End Function

    ''' <summary>
    ''' When the benefits fail at the guaranteed growth rate, IncreasePremium raises the premium
    ''' (to whole units, at most to the maximum) and DecreaseBenefit cuts the first held benefit
    ''' of BU, critical illness, disability and life cover (to whole units) until they pass.
    ''' </summary>
    Private Sub RecalculationProcess()
        Dim benefits As Benefits = _Quote.Benefits
        If Not (benefits.HasBU Or benefits.HasWOP Or benefits.HasLifeCover Or benefits.HasDisability Or benefits.HasCriticalIllnessBenefit) Then Return
        If Not FailsAtGuaranteedRate(_Quote) Then Return

        _Tests.IsRecalculationInvoked = True
        Dim trial As Quote = _Quote.Clone()
        Dim passes As Func(Of Double, Boolean)
        Dim low, high As Double

        If _Quote.RecalculationMode = SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode.IncreasePremium Then
            Dim isRegular As Boolean = _Quote.PremiumType = PremiumTypeEnum.RegularPremium
            passes = Function(premium As Double) As Boolean
                         If isRegular Then trial.RegularPremium = CDec(premium) Else trial.SinglePremiumValue = CDec(premium)
                         Return Not FailsAtGuaranteedRate(trial)
                     End Function
            low = CDbl(If(isRegular, _Quote.RegularPremium, _Quote.SinglePremiumValue))
            high = CDbl(_Quote.MaxAmountCalc()) / If(isRegular, CInt(_Quote.FrequencyInternal), 1)
            If Not passes(high) Then
                _Tests.IsMaximumInvoked = True
                low = high
            End If
            Do While high - low > 0.001
                Dim middle As Double = (low + high) / 2
                If passes(middle) Then high = middle Else low = middle
            Loop
            Dim raised As Decimal = CDec(SharedFunctionality.DecimalCeiling(Math.Round(high, 6), 0))
            If isRegular Then _Quote.RegularPremium = raised Else _Quote.SinglePremiumValue = raised
        Else
            passes = Function(sumAssured As Double) As Boolean
                         trial.Benefits.BenefitActive_SumAssured = sumAssured
                         Return Not FailsAtGuaranteedRate(trial)
                     End Function
            low = 0
            high = benefits.BenefitActive_SumAssured
            Do While high - low > 0.001
                Dim middle As Double = (low + high) / 2
                If passes(middle) Then low = middle Else high = middle
            Loop
            benefits.BenefitActive_SumAssured = Math.Truncate(Math.Round(low, 6))
        End If
    End Sub

    ''' <summary>
    ''' Projects every growth rate of the group, with indexed premiums and, when the premium
    ''' rises, with the first year's premium held level; then the pensions and the yield.
    ''' </summary>
    Private Sub CalculateResults()
        Dim levelQuote As Quote = _Quote.Clone()
        levelQuote.Dynamic = 0
        levelQuote.Benefits.BU_PreClaimIndexation = PreClaimIndexation.None

        Dim levelFactor As Double = ProjectedAnnuityFactor(0)
        Dim indexedFactor As Double = ProjectedAnnuityFactor(0.01)
        _GuaranteedAnnuityFactor = GuaranteedAnnuityFactor()

        For index As Integer = 0 To GrowthRates.Count - 1
            SetGrowthRate(_Quote, index)
            Dim indexed As Result = Project(_Quote)
            Dim level As Result = indexed
            If _Quote.Dynamic <> 0 Then
                SetGrowthRate(levelQuote, index)
                level = Project(levelQuote)
            End If
            For Each projection As Result In {indexed, level}
                projection.Projected_AnnuityLevel_PremiumIndex = CalcFinalAnnuity(projection.MaturityValue, levelFactor)
                projection.Projected_AnnuityIndex_PremiumIndex = CalcFinalAnnuity(projection.MaturityValue, indexedFactor)
                projection.GuaranteedAnnuity_PremiumIndex = CalcFinalAnnuity(projection.MaturityValue, _GuaranteedAnnuityFactor)
            Next
            _Results.Add(indexed)
            _LevelResults.Add(level)
        Next

        _Tests.IsNegativeFund = GuaranteedResult.IsNegativeFund
        _Yield = GetYield(EffectiveRateResult)
    End Sub

    Private Function ProjectedAnnuityFactor(ByVal indexation As Double) As Double
        Return _Rates.MortalityRates_Projected.CalculateAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, indexation, _Quote.GuaranteedPeriod, 0)
    End Function

    Private Function GuaranteedAnnuityFactor() As Double
        Return _Rates.MortalityRates_Basic.CalcAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRateGtee, 0.5, 0, _Quote.GuaranteedPeriod, 0)
    End Function

    ''' <summary>
    ''' Monthly pension a fund buys: less the initial annuity expense, over the annuity factor,
    ''' loaded by the renewal annuity expense.
    ''' </summary>
    Private Shared Function CalcFinalAnnuity(ByVal fund As Double, ByVal annuityFactor As Double) As Double
        Return fund * (1 - Rates.InitialExpenseAnnuity) / annuityFactor / (1 + Rates.RenewalExpenseAnnuity)
    End Function

    ''' <summary>
    ''' The yearly rate (percent) at which the money invested, compounded monthly from the month
    ''' it is paid, grows to the projection's maturity value.
    ''' </summary>
    Private Shared Function GetYield(ByVal projection As Result) As Double
        Dim target As Double = projection.MaturityValue
        Dim accumulate As Func(Of Double, Double) =
            Function(rate As Double) As Double
                Dim monthly As Double = (1 + rate) ^ (1 / 12)
                Dim fund As Double = 0
                For m As Integer = 1 To projection.PolicyTermInMonths
                    fund = (fund + projection.Contribution_ByMonth(m)) * monthly
                Next
                Return fund
            End Function
        Dim low As Double = -0.99, high As Double = 1
        For iteration As Integer = 1 To 60
            Dim middle As Double = (low + high) / 2
            If accumulate(middle) < target Then low = middle Else high = middle
        Next
        Return (low + high) / 2 * 100
    End Function

    ''' <summary>
    ''' Month by month at the quote's growth rate: premiums less BU and WOP costs are allocated
    ''' (less the allocation charge of their policy year), the FENTATIA share to the FENTATIA fund,
    ''' the rest to units at the bid-offer spread; then the guarantee charge, policy fee and risk
    ''' charges come off, both funds grow at the net rate, loyalty bonuses are added from the
    ''' sixth anniversary, and at maturity the FENTATIA fund is raised to its net premiums.
    ''' </summary>
    Private Function Project(ByVal quote As Quote) As Result
        Dim result As New Result
        Dim benefits As Benefits = quote.Benefits
        Dim months As Integer = quote.PolicyTermInMonths
        Dim frequency As FrequencyType = quote.FrequencyInternal
        Dim fentatiaShare As Double = quote.FENTATIA_Decimal
        Dim growth As Double = (1 + quote.NetGrowthRate) ^ (1 / 12) - 1
        Dim regularPremium As Double = CDbl(quote.RegularPremium)
        Dim singlePremium As Double = CDbl(quote.SinglePremiumValue)
        Dim premiumMonths As Integer = Math.Min(quote.PremiumTermInMonths, months)
        Dim renewalRate As Double = 0
        If regularPremium > 0 Then renewalRate = Rates.GetDeallocationRate("RP", 6, quote.PremiumTerm, quote.CommissionOption)

        result.PolicyTermInMonths = months
        result.PolicyTerm = CInt(Math.Ceiling(months / 12))
        SetPremiumSchedule(quote, result)

        Dim fentatia, units, guarantee, premiumsPaid As Double
        For m As Integer = 1 To months
            Dim year As Integer = (m - 1) \ 12 + 1
            Dim age As Integer = quote.Client.AgeNext + year - 1
            Dim paid As Double = 0, riderCosts As Double = 0
            Dim hasBUCover As Boolean = benefits.HasBU AndAlso age >= benefits.BU_StartAge AndAlso age <= benefits.BU_EndAge
            Dim buCost As Double = 0
            If hasBUCover Then buCost = _Rates.Calculate_BURate(age, benefits.BU_StartAge, year, benefits.BU_PercentAdd, benefits.BU_PerMilleAdd, benefits.BU_PerMilleDur) * result.BU_SumAssured_ByYear(year - 1) * 12

            ' Allocation: the single premium in the first month, the regular premium in the months
            ' it falls due.
            If m = 1 AndAlso singlePremium > 0 Then
                Dim chargeRate As Double = Rates.GetDeallocationRate("SP", 1, quote.PolicyTerm, quote.CommissionOption)
                Allocate(result, year, singlePremium, chargeRate, fentatiaShare, fentatia, units, guarantee)
                result.InitialCosts_ByYear(year) += singlePremium * chargeRate
                paid += singlePremium
            End If

            If regularPremium > 0 AndAlso m <= premiumMonths AndAlso SharedFunctionality.HasMonthPremium((m - 1) Mod 12 + 1, frequency) Then
                Dim instalment As Double = result.Premium_ByYear(year - 1)
                ' BU and WOP are paid with each instalment: a month of cover for each month the
                ' instalment covers.
                Dim buCharge As Double = buCost * 12 / CInt(frequency)
                Dim wopCharge As Double = 0
                If benefits.HasWOP AndAlso age <= quote.WOPEndAge Then wopCharge = _Rates.Calculate_WOPRate(year - 1, benefits.WOPPercentAdd) * instalment * 12
                Dim net As Double = Math.Max(instalment - buCharge - wopCharge, 0)
                Dim chargeRate As Double = Rates.GetDeallocationRate("RP", year, quote.PremiumTerm, quote.CommissionOption)
                Allocate(result, year, net, chargeRate, fentatiaShare, fentatia, units, guarantee)
                result.InitialCosts_ByYear(year) += net * Math.Max(chargeRate - renewalRate, 0)
                result.Year6Allocation_ByYear(year) += net * Math.Min(chargeRate, renewalRate)
                result.RenewalCosts_ByYear(year) += net * Math.Min(chargeRate, renewalRate)
                paid += instalment
                riderCosts += instalment - net
            End If

            ' Monthly charges: the FENTATIA guarantee charge, then the policy fee and risk costs
            ' shared between the funds by value.
            Dim guaranteeCharge As Double = Math.Max(fentatia, 0) * Rates.Monthly_Unit_Charge
            fentatia -= guaranteeCharge
            Dim riskCost As Double = 0
            ' BU cover that no instalment pays for (a single premium, or after the premium term) is
            ' charged to the fund each month.
            If hasBUCover AndAlso (regularPremium = 0 OrElse m > premiumMonths) Then riskCost += buCost
            If benefits.HasLifeCover Then
                riskCost += _Rates.Calculate_RiskRate(BenefitType.LC, year, benefits.LifeCover_PercentAdd, benefits.LifeCover_PermilleAdd, benefits.LifeCover_PermilleDurn) / 12 *
                            Math.Max(benefits.LifeCover_SumAssured - (fentatia + units), 0)
            End If
            If benefits.HasDisability AndAlso (benefits.Disability_Term = 0 OrElse year <= benefits.Disability_Term) Then
                riskCost += _Rates.Calculate_RiskRate(BenefitType.DB, year, benefits.Disability_PercentAdd, benefits.Disability_PermilleAdd, benefits.Disability_PermilleDurn) / 12 * benefits.Disability_SumAssured
            End If
            If benefits.HasCriticalIllnessBenefit Then
                riskCost += _Rates.Calculate_RiskRate(BenefitType.CI, year, benefits.CriticalIllness_PercentAdd, benefits.CriticalIllness_PermilleAdd, benefits.CriticalIllness_PermilleDurn) / 12 * benefits.CriticalIllness_SumAssured
            End If
            Dim fentatiaPart As Double = fentatiaShare
            If fentatia > 0 AndAlso units > 0 Then
                fentatiaPart = fentatia / (fentatia + units)
            ElseIf fentatia > 0 Then
                fentatiaPart = 1
            ElseIf units > 0 Then
                fentatiaPart = 0
            End If
            Dim fundCharges As Double = Rates.PolicyFee + riskCost
            fentatia -= fundCharges * fentatiaPart
            units -= fundCharges * (1 - fentatiaPart)
            If fentatia + units < 0 Then result.IsNegativeFund = True
            result.AdminFee_ByYear(year) += Rates.PolicyFee
            result.RenewalCosts_ByYear(year) += Rates.PolicyFee + guaranteeCharge

            If fentatia > 0 Then fentatia *= 1 + growth
            If units > 0 Then units *= 1 + growth

            If m Mod 12 = 0 AndAlso year >= 6 Then
                Dim bonus As Double = (Math.Max(fentatia, 0) + Math.Max(units, 0)) * Rates.LoyaltyBonus
                fentatia += Math.Max(fentatia, 0) * Rates.LoyaltyBonus
                units += Math.Max(units, 0) * Rates.LoyaltyBonus
                result.Bonus_ByYear(year) += bonus
            End If

            If m = months AndAlso fentatiaShare > 0 Then fentatia = Math.Max(fentatia, guarantee)

            premiumsPaid += paid
            result.PremiumPaid_ByYear(year) += paid
            result.SOP_ByMonth(m) = premiumsPaid
            result.UWPSOP_ByMonth(m) = premiumsPaid * fentatiaShare
            result.FENTATIAFundValue_ByMonth(m) = fentatia
            result.FENTATIAGuarantee_ByMonth(m) = guarantee
            result.Contribution_ByMonth(m) = paid - riderCosts - riskCost
            If m Mod 12 = 0 OrElse m = months Then
                result.FENTATIAFundValue_ByYear(year) = fentatia
                result.ULFundValue_ByYear(year) = units
            End If
        Next

        ' Surrender in the penalty years costs a share of the fund by the years remaining.
        For year As Integer = 1 To Math.Min(quote.LastSurrenderPenaltyYear, result.PolicyTerm - 1)
            result.SurrenderPenalty_ByYear(year) = Math.Max(result.FundValue(year), 0) * Rates.GetSurrenderFactor(result.PolicyTerm - year)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Puts an amount less its allocation charge into the funds: the FENTATIA share into the
    ''' FENTATIA fund, the rest into units less the bid-offer spread. The FENTATIA share of the
    ''' amount is added to the FENTATIA guarantee.
    ''' </summary>
    Private Shared Sub Allocate(ByVal result As Result, ByVal year As Integer, ByVal amount As Double, ByVal chargeRate As Double, ByVal fentatiaShare As Double,
                                ByRef fentatia As Double, ByRef units As Double, ByRef guarantee As Double)
        Dim allocated As Double = amount * (1 - chargeRate)
        Dim toUnits As Double = allocated * (1 - fentatiaShare)
        fentatia += allocated * fentatiaShare
        units += toUnits * Rates.BidOfferSpread
        result.BidOffer_ByYear(year) += toUnits * (1 - Rates.BidOfferSpread)
        result.RenewalCosts_ByYear(year) += toUnits * (1 - Rates.BidOfferSpread)
        guarantee += amount * fentatiaShare
    End Sub

    ''' <summary>
    ''' Instalment and BU benefit of each policy year (from 0): both rise by their indexation
    ''' every year except the last five of the term, and the instalment ends with the premium
    ''' term.
    ''' </summary>
    Private Shared Sub SetPremiumSchedule(ByVal quote As Quote, ByVal result As Result)
        Dim buIndexation As Double = CDbl(quote.Benefits.BU_PreClaimIndexation.ToRateValue()) / 100
        result.Premium_ByYear(0) = CDbl(quote.RegularPremium)
        result.BU_SumAssured_ByYear(0) = quote.Benefits.BU_SumAssured
        For year As Integer = 1 To result.PolicyTerm - 1
            Dim rises As Boolean = year <= result.PolicyTerm - 5
            result.Premium_ByYear(year) = If(year < quote.PremiumTerm, result.Premium_ByYear(year - 1) * If(rises, 1 + quote.EscalationDecimal, 1), 0)
            result.BU_SumAssured_ByYear(year) = result.BU_SumAssured_ByYear(year - 1) * If(rises, 1 + buIndexation, 1)
        Next
    End Sub

    Private Shared Function FENTATIAGuarantee(ByVal projection As Result, ByVal yearsBefore As Integer) As Double
        Dim month As Integer = projection.PolicyTermInMonths - yearsBefore * 12
        If month < 1 Then Return 0
        Return Math.Max(projection.FENTATIAFundValue_ByMonth(month), projection.FENTATIAGuarantee_ByMonth(month))
    End Function

#End Region

#Region " Tariff code and tables "

    ''' <summary>
    ''' The plan's tariff code (for a pure regular or a pure single premium), then one code per
    ''' rider, joined by "/".
    ''' </summary>
    Public Function GetCOBE() As String
        Dim cobe As String = String.Empty
        Dim indexation As Integer = _Quote.Dynamic
        If _Quote.SinglePremiumValue > 0 AndAlso _Quote.RegularPremium = 0 Then
            cobe = Rates.GetCoverageCobe(_Quote.CommissionOption, 0, PremiumTypeEnum.SinglePremium)
        ElseIf _Quote.RegularPremium > 0 AndAlso _Quote.SinglePremiumValue = 0 Then
            cobe = Rates.GetCoverageCobe(_Quote.CommissionOption, indexation, PremiumTypeEnum.RegularPremium)
        End If
        Dim benefits As Benefits = _Quote.Benefits
        If benefits.HasBU Then cobe &= "/" & Rates.GetBenefitCobe(BenefitType.BU, indexation, benefits.BU_PostClaimEscalation.ToRateValue())
        If benefits.HasWOP Then cobe &= "/" & Rates.GetBenefitCobe(BenefitType.WOP, indexation, benefits.WOP_Indexation.ToRateValue())
        If benefits.HasLifeCover Then cobe &= "/" & Rates.GetBenefitCobe(BenefitType.LC, indexation, 0)
        If benefits.HasDisability Then cobe &= "/" & Rates.GetBenefitCobe(BenefitType.DB, indexation, 0)
        If benefits.HasCriticalIllnessBenefit Then cobe &= "/" & Rates.GetBenefitCobe(BenefitType.CI, indexation, 0)
        Return cobe
    End Function

    ''' <summary>
    ''' One record: for the first four growth rates, the rate, the maturity value and the
    ''' projected level and rising pensions.
    ''' </summary>
    Public Function GetAnnuityTable() As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Dim shown As Integer = Math.Min(GrowthRates.Count, 4)
        For i As Integer = 1 To shown
            rs.Fields.Append("GrowthRate" & i, ADODB.DataTypeEnum.adVarChar, 20)
            rs.Fields.Append("MaturityRate" & i, ADODB.DataTypeEnum.adDouble)
            rs.Fields.Append("NoGuaranteeAnnuityLevel" & i, ADODB.DataTypeEnum.adDouble)
            rs.Fields.Append("NoGuaranteeAnnuityInd" & i, ADODB.DataTypeEnum.adDouble)
        Next
        rs.Open()
        rs.AddNew()
        For i As Integer = 0 To shown - 1
            rs.Fields("GrowthRate" & (i + 1)).Value = GrowthRates.GetGrowthRate(i).Value & "%"
            rs.Fields("MaturityRate" & (i + 1)).Value = _Results(i).MaturityValue
            rs.Fields("NoGuaranteeAnnuityLevel" & (i + 1)).Value = Projected_AnnuityLevel_PremiumIndex(i)
            rs.Fields("NoGuaranteeAnnuityInd" & (i + 1)).Value = Projected_AnnuityIndex_PremiumIndex(i)
        Next
        rs.Update()
        Return rs
    End Function

    ''' <summary>
    ''' One record per policy year ("year/age"): fund and surrender values at the first four
    ''' growth rates, the surrender penalty, the premiums of the year and to date, and the BU
    ''' benefit while it is covered.
    ''' </summary>
    Public Function GetFundTable() As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Dim shown As Integer = Math.Min(GrowthRates.Count, 4)
        rs.Fields.Append("Year", ADODB.DataTypeEnum.adVarChar, 20)
        For i As Integer = 1 To shown
            rs.Fields.Append("GrowthRate" & i, ADODB.DataTypeEnum.adVarChar, 20)
            rs.Fields.Append("GrowthRate" & i & "NomValue", ADODB.DataTypeEnum.adDouble)
            rs.Fields.Append("GrowthRate" & i & "SurrValue", ADODB.DataTypeEnum.adDouble)
        Next
        rs.Fields.Append("SurrenderPenalty", ADODB.DataTypeEnum.adDouble)
        rs.Fields.Append("CummPremium", ADODB.DataTypeEnum.adDouble)
        rs.Fields.Append("SumofPremiums", ADODB.DataTypeEnum.adDouble)
        rs.Fields.Append("BUSumAssured", ADODB.DataTypeEnum.adDouble)
        rs.Open()

        Dim benefits As Benefits = _Quote.Benefits
        For year As Integer = 1 To DefaultResult.PolicyTerm
            Dim age As Integer = _Quote.Client.AgeNext - 1 + year
            rs.AddNew()
            rs.Fields("Year").Value = year & "/" & age
            For i As Integer = 0 To shown - 1
                rs.Fields("GrowthRate" & (i + 1)).Value = GrowthRates.GetGrowthRate(i).Value & "%"
                rs.Fields("GrowthRate" & (i + 1) & "NomValue").Value = Math.Max(_Results(i).FundValue(year), 0)
                rs.Fields("GrowthRate" & (i + 1) & "SurrValue").Value = Math.Max(_Results(i).SurrenderValue(year), 0)
            Next
            rs.Fields("SurrenderPenalty").Value = DefaultResult.SurrenderPenalty_ByYear(year)
            rs.Fields("CummPremium").Value = DefaultResult.PremiumPaid_ByYear(year)
            rs.Fields("SumofPremiums").Value = DefaultResult.SOP_ByMonth(Math.Min(year * 12, DefaultResult.PolicyTermInMonths))
            rs.Fields("BUSumAssured").Value = If(benefits.HasBU AndAlso age >= benefits.BU_StartAge AndAlso age <= benefits.BU_EndAge, DefaultResult.BU_SumAssured_ByYear(year - 1), 0)
            rs.Update()
        Next
        Return rs
    End Function

#End Region

End Class

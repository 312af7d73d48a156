' Projects a regular- and single-premium policy quote over its term. Callers set inputs through
' properties that forward into a private Quote, call RunCalcCode, and then read figures and ADODB
' tables taken from a list of Result rows, one per growth rate. RunCalcCode clears state and
' prepares the quote, then CalculateQuote loads rates and solves for an unknown premium by a
' false-position search. It may then raise the premium or cut the BU benefit when a
' guaranteed-rate projection fails its tests, and projects every growth rate month by month.
' Calculate_FinalValues adds zero-indexation copies, a guaranteed floor on the FENTATIA fund,
' annuity figures and RIY, and FillFinal writes the yearly premium array. Most outputs read one of
' three rows chosen by GrowthRates indices, so they only hold values after a run, and the quote
' then carries the solved premium rather than only what the caller set.
#Region " Options "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports System.Math
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine.Enumerators
Imports SyraNor.Quotes.DataAccess
Imports log4net

#End Region

Public Class Calculator

#Region " Variables "

    ''' <summary>
    ''' Shared logger for the class. Each calculation step logs Enter and Exit at Debug level and
    ''' its elapsed milliseconds at Info level as a "Perfstats" line, so timing can be read per step
    ''' from the log.
    ''' </summary>
    Protected Shared log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' The one input object that nearly every property forwards to. The calculation steps receive
    ''' it ByRef and write the solved premium, growth rates and benefit sums back into it, so after
    ''' a run it no longer holds only what the caller set.
    ''' </summary>
    Private _Quote As Quote
    ''' <summary>
    ''' One Result per growth rate, added in GrowthRates order, so res(i) belongs to growth-rate
    ''' index i. CalculateResults clears and refills it, which means the output properties read
    ''' stale or empty rows until a run has finished.
    ''' </summary>
    Private _Results As Results
    ''' <summary>
    ''' Holds the flags set while solving and recalculating: minimum or maximum invoked,
    ''' recalculation invoked, benefit exceeds maximum. IsRecalculationInvoked, MinInvoked,
    ''' MaxInvoked and BenefitIncreaseMin read them, and Clear resets them at the start of each run.
    ''' </summary>
    Private _Tests As Tests

    ''' <summary>
    ''' Source of rate tables, growth rates and mortality objects. The RatesDB setters configure it,
    ''' and ReadInRates(_Quote) in CalculateQuote loads it. The GrowthRates property reads through
    ''' _Rates.RdRates, so every index lookup depends on this object.
    ''' </summary>
    Private _Rates As Rates

#End Region

#Region " Properties "

    Public Property Funds() As Generic.List(Of Fund)
        Get
            ' Passes the quote's fund list through unchanged. The projections in this class do not
            ' read it.
            Return _Quote.Funds
        End Get
        Set(ByVal value As Generic.List(Of Fund))
            _Quote.Funds = value
        End Set
    End Property

    Public ReadOnly Property MaturityValue_Guaranteed_PremiumLevel() As Double
        Get
            Dim IntRateIndex As Integer

            ' The guaranteed row's PremiumLevel maturity value. Calculate_FinalValues sets it from
            ' the zero-indexation total surrender value at term, after the FENTATIA floor has been
            ' applied.
            IntRateIndex = GrowthRates.GuaranteedGrowthRateIndex

            Return _Results.res(IntRateIndex).MaturityValue_Projected_PremiumLevel

        End Get
    End Property

    Default Public ReadOnly Property MaturityValue_Projected_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            ' Default indexed property. GrowthRateIndex is a zero-based position in res, the same
            ' numbering as GrowthRates, so an index at or beyond GrowthRates.Count fails in the
            ' list lookup.
            Return _Results.res(GrowthRateIndex).MaturityValue_Projected_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property GuaranteedAnnuity_PremiumLevel() As Double
        Get
            Dim IntRateIndex As Integer
            IntRateIndex = GrowthRates.GuaranteedGrowthRateIndex
            ' PremiumLevel annuity at the guaranteed row, worked out from the zero-indexation
            ' maturity value with the basic annuity factor (dSpecialFactor) and without the
            ' expense divisor.
            Return _Results.res(IntRateIndex).GuaranteedAnnuity_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityLevel_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            ' Unlike the PremiumIndex variants below, the PremiumLevel annuities are returned
            ' without a floor at 0.
            Return _Results.res(GrowthRateIndex).Projected_AnnuityLevel_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityIndex_PremiumLevel(ByVal GrowthRateIndex As Integer) As Double
        Get
            Return _Results.res(GrowthRateIndex).Projected_AnnuityIndex_PremiumLevel
        End Get
    End Property

    Public ReadOnly Property GetPostYear11_AllocationRate() As String
        Get
            ' Looked up from the Rates class by the quote's commission option alone, so it does
            ' not need a calculation run first.
            Return Rates.GetPostYear11_AllocationRate(_Quote.CommissionOption)
        End Get
    End Property

    Public Property IsRatedCalculation() As Boolean
        Get
            ' Rating and BU inputs below forward straight to the quote's Benefits object.
            ' FundCalculation_RegularPremium reads the BU fields when it works out yearly BU
            ' charges and sum-assured growth.
            Return _Quote.Benefits.IsRated
        End Get

        Set(ByVal value As Boolean)

            _Quote.Benefits.IsRated = value

        End Set

    End Property

    Public ReadOnly Property OutputBU_SumAssured() As Double
        Get
            Return _Quote.Benefits.BU_SumAssured
        End Get
    End Property

    Public Property HasBUBenefit() As Boolean
        Get
            Return _Quote.Benefits.HasBU
        End Get

        Set(ByVal value As Boolean)
            _Quote.Benefits.HasBU = value
        End Set

    End Property

    Public Property BUBenefit_SumAssured() As Double
        Get
            Return _Quote.Benefits.BU_SumAssured
        End Get

        Set(ByVal value As Double)
            _Quote.Benefits.BU_SumAssured = value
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

    Private ReadOnly Property DefaultResult() As Result
        Get
            ' DefaultResult, EffectiveRateResult and GuaranteedResult pick the rows that most
            ' outputs read. Each lookup happens on every call, so it follows whatever GrowthRates
            ' reports at that moment and needs res to hold at least that many rows.
            Return _Results.res(GrowthRates.DefaultGrowthRateIndex)
        End Get
    End Property

    Private ReadOnly Property EffectiveRateResult() As Result
        Get
            ' The effective-cost row feeds the renewal-cost maxima, TotalRenewalCosts,
            ' Total12YearBonus and, through FVArrays, the RIY solve.
            Return _Results.res(GrowthRates.EffectiveCostGrowthRateIndex)
        End Get
    End Property

    Private ReadOnly Property GuaranteedResult() As Result
        Get
            ' The guaranteed row supplies the FENTATIA guaranteed surrender values and the
            ' zero-indexation series read by the ZeroIndexation properties.
            Return _Results.res(GrowthRates.GuaranteedGrowthRateIndex)
        End Get
    End Property

    '/////////////////////////////////////////////////////////////////////////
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
            ' CType turns any integer into DeferredPeriod without a range check, so an undefined
            ' value is stored as given.
            _Quote.Benefits.BU_DeferredPeriod = CType(value, DeferredPeriod)
        End Set
    End Property

    Public Property BUBenefit_PreClaimIndexation() As Integer

        Get
            Return _Quote.Benefits.BU_PreClaimIndexation
        End Get

        Set(ByVal value As Integer)
            ' Same cast pattern as the deferred period. FundCalculation_RegularPremium and
            ' CalculatePremiumRelatedValues turn this value into a rate through ToRateValue when
            ' they grow the BU sum assured.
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
            ' PerMilleAdd and PerMilleDur feed Calculate_BURate and the correction applied in the
            ' year after BU_PerMilleDur inside FundCalculation_RegularPremium.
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

    Public ReadOnly Property AnnualPremium() As Double
        Get
            ' RP_Total_ByYear(0) holds the per-payment regular premium, because
            ' CalculatePremiumRelatedValues copies quote.RegularPremium there. The result is that
            ' figure scaled by the external frequency: a payment of 100 with FrequencyExternal 12
            ' gives 1200.
            Return DefaultResult.RP_Total_ByYear.ValueElement(0) * _Quote.FrequencyExternal
        End Get
    End Property

    Public WriteOnly Property RatesDBName() As String
        Set(ByVal value As String)
            ' The three RatesDB setters only configure _Rates. The database is read during
            ' CalculateQuote and closed at the end of RunCalcCode.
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

    Public Property NumberAge() As String
        Get
            Return _Quote.NumberAge
        End Get

        Set(ByVal Value As String)
            _Quote.NumberAge = Value
        End Set
    End Property

    Public Property sexind() As Short
        Get
            ' Gender goes through Int32 into EnumGender on set and comes back as a Short, so its
            ' numeric value is whatever EnumGender assigns.
            Return CShort(_Quote.Client.Gender)
        End Get

        Set(ByVal Value As Short)
            _Quote.Client.Gender = CType(Convert.ToInt32(Value), EnumGender)
        End Set
    End Property

    Public Property NSmok() As Short
        Get
            ' CShort of a Boolean gives -1 for True and 0 for False, so a non-smoker reads back as
            ' -1 and a smoker as 0.
            Return CShort(_Quote.Client.SmokerStatus = enumSmokerStatus.NON_SMOKER)
        End Get

        Set(ByVal Value As Short)
            ' Only 0 means smoker; any other value, including the -1 the getter returns, sets
            ' non-smoker, so a read-then-write round trip keeps the status.
            If (Value = 0) Then

                _Quote.Client.SmokerStatus = enumSmokerStatus.Smoker

            Else

                _Quote.Client.SmokerStatus = CType(enumSmokerStatus.NON_SMOKER, enumSmokerStatus)
            End If
        End Set
    End Property

    Public Property DateStart() As String

        Get
            Return _Quote.StartDateString
        End Get

        Set(ByVal Value As String)
            _Quote.StartDateString = Value
        End Set
    End Property

    Public Property Pknown() As Short
        Get
            ' A non-zero value makes CalcFinalSumOfPremiums use the projected first-year premium
            ' instead of the quote's RegularPremium field.
            Return CShort(_Quote.mvarPKnown)
        End Get

        Set(ByVal Value As Short)
            _Quote.mvarPKnown = Value
        End Set
    End Property

    Public Property MaturityDate() As Date
        Get
            Return _Quote.MaturityDate
        End Get
        Set(ByVal Value As Date)
            _Quote.MaturityDate = Value
        End Set
    End Property

    Public Property PolicyTerm() As Integer
        Get
            Return _Quote.PolicyTerm
        End Get

        Set(ByVal Value As Integer)
            _Quote.PolicyTerm = Value
        End Set
    End Property

    Public Property AgeAtRetirement() As Integer
        Get
            Return _Quote.AgeAtRetirement
        End Get

        Set(ByVal Value As Integer)
            _Quote.AgeAtRetirement = Value
        End Set
    End Property

    Public Property Freq() As Short
        Get
            ' Sets only the external frequency. The projections use FrequencyInternal, which this
            ' property does not touch.
            Return CShort(_Quote.FrequencyExternal)
        End Get
        Set(ByVal Value As Short)
            _Quote.FrequencyExternal = Value
        End Set
    End Property

    Public Property Dynamic() As Short
        Get
            Return CShort(_Quote.Dynamic)
        End Get
        Set(ByVal Value As Short)
            _Quote.Dynamic = Value
        End Set
    End Property

    Public Property RPrem() As Double
        Get
            Return _Quote.RegularPremium
        End Get

        Set(ByVal Value As Double)
            _Quote.RegularPremium = Value
        End Set
    End Property

    Public Property SPrem() As Double
        Get
            Return _Quote.SinglePremiumValue
        End Get

        Set(ByVal Value As Double)
            _Quote.SinglePremiumValue = Value
        End Set
    End Property

    Public Property Fundgrowth() As Double
        Get
            Return _Quote.UserGrowthRate
        End Get

        Set(ByVal Value As Double)
            _Quote.UserGrowthRate = Value
        End Set
    End Property

    Public ReadOnly Property FundMgmtFeePercent() As Double
        Get
            ' The fund management charge is held as a decimal, so 0.012 is reported as 1.2.
            Return _Quote.FundManagementCharge * 100
        End Get
    End Property

    Public Property Inflation() As Short
        Get
            Return CShort(_Quote.InflationPercent)
        End Get
        Set(ByVal Value As Short)
            _Quote.InflationPercent = Value
        End Set
    End Property

    Public Property AgeOrTerm() As Short
        Get
            ' iAgeOrTerm 0 lets FillFinal charge a partial final year and makes
            ' CalculatePaymentTerm use the age-based term. A value of 1 makes CalculatePaymentTerm
            ' use AgeAtRetirement as the term.
            Return CShort(_Quote.iAgeOrTerm)
        End Get
        Set(ByVal Value As Short)
            _Quote.iAgeOrTerm = Value
        End Set
    End Property

    Public Property PaymentTerm() As Integer
        Get
            Return _Quote.PaymentTerm
        End Get
        Set(ByVal Value As Integer)
            _Quote.PaymentTerm = Value
        End Set
    End Property

    Public Property PartSurrs() As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
        Get
            ' Despite the name, this is the commission option. It selects deallocation rates, the
            ' post-year-11 allocation rate and the Cobe lookup.
            Return _Quote.CommissionOption
        End Get
        Set(ByVal Value As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions)
            _Quote.CommissionOption = Value
        End Set
    End Property

    Public Property PercentAddWOP() As Integer
        Get
            Return _Quote.Benefits.WOPPercentAdd
        End Get
        Set(ByVal Value As Integer)
            _Quote.Benefits.WOPPercentAdd = Value

        End Set
    End Property

    Public Property WOP() As Boolean
        Get
            Return _Quote.Benefits.HasWOP
        End Get

        Set(ByVal Value As Boolean)
            _Quote.Benefits.HasWOP = Value
        End Set

    End Property

    Public Property WOPBenefit_Indexation() As Integer
        Get
            Return _Quote.Benefits.WOP_Indexation
        End Get

        Set(ByVal Value As Integer)
            ' Cast to WOPIndexation without a range check. GetCobe turns it into a rate value
            ' through ToRateValue.
            _Quote.Benefits.WOP_Indexation = CType(Value, WOPIndexation)
        End Set
    End Property

    Public Property TargetWhat() As Short
        Get
            Return CShort(_Quote.TargetWhat)
        End Get
        Set(ByVal Value As Short)
            _Quote.TargetWhat = Value
        End Set

    End Property

    Public Property TargetAmount() As String
        Get
            Return _Quote.TargetAmount
        End Get

        Set(ByVal Value As String)
            _Quote.TargetAmount = Value
        End Set
    End Property

    Public Property GrowthSelection() As Short
        Get
            ' Goes through GrowthRates, and so through _Rates.RdRates, unlike the other inputs,
            ' which live on the quote.
            Return CShort(GrowthRates.GrowthSelection)
        End Get
        Set(ByVal Value As Short)
            GrowthRates.GrowthSelection = CInt(Value)
        End Set
    End Property

    Public ReadOnly Property GetFundGrowthIndex() As Integer

        Get

            ' The same mapping from user growth rate to index that TargetVariablesGNR uses when it
            ' solves for the premium.
            Return CType(GrowthRates.GetGrowthRateIndex(_Quote.UserGrowthRate), Integer)

        End Get

    End Property

    Public Property FENTATIA_Percentage() As Double
        Get

            ' The FENTATIA percentage is held as a whole-number percent. The single-premium
            ' projection divides it by 100 to split each premium between the UL and FENTATIA
            ' funds.
            FENTATIA_Percentage = _Quote.FENTATIAPercentage

        End Get

        Set(ByVal Value As Double)
            _Quote.FENTATIAPercentage = Value
        End Set

    End Property

    Public Property APM_Percentage() As Double

        Get

            APM_Percentage = _Quote.APMPercentage

        End Get

        Set(ByVal Value As Double)

            _Quote.APMPercentage = Value

        End Set

    End Property

    Public ReadOnly Property ExampleYear() As Double

        Get

            ' Two thirds of the default row's term, rounded. A 20-year term gives 13.33, which
            ' becomes 13, and a 15-year term gives 10.
            ExampleYear = Round(DefaultResult.PolicyTerm * (2 / 3))

        End Get
    End Property

    Public ReadOnly Property ExampleFundValue() As Double

        Get

            ' The fund value at ExampleYear comes from the default row, but ExampleRenewalCosts
            ' goes through TotalRenewalCosts and so reads the effective-cost row.
            ExampleFundValue = DefaultResult.Total_FundValue(CType(Round(ExampleYear), Short))

        End Get
    End Property

    Public ReadOnly Property ExampleRenewalCosts() As Double

        Get

            ExampleRenewalCosts = TotalRenewalCosts(CType(Round(ExampleYear), Short))

        End Get
    End Property

    Public ReadOnly Property FVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double

        Get

            ' Despite the name, InterestRate is a growth-rate index into res and iYear is a policy
            ' year. GetFundTable and GetAnnuityTable call this for indices 0 to 3.
            FVArrays = _Results.res(InterestRate).Total_FundValue(iYear)

        End Get
    End Property

    Public ReadOnly Property SVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double

        Get

            SVArrays = _Results.res(InterestRate).Total_SurrenderValue(iYear)

        End Get
    End Property

    Public ReadOnly Property ReductionInGrowth(ByVal iYear As Short) As Double

        Get

            ' The year-indexed figures below all read the default row, so they describe the
            ' projection at GrowthRates.DefaultGrowthRateIndex.
            ReductionInGrowth = DefaultResult.Total_FundPercentReductionInYear(iYear)

        End Get
    End Property

    Public ReadOnly Property AnnualGrowth(ByVal iYear As Short) As Double

        Get

            AnnualGrowth = DefaultResult.Total_FundGrowthInYear(iYear)

        End Get
    End Property

    Public ReadOnly Property Bonus(ByVal iYear As Short) As Double

        Get

            ' Within a year FundCalculation_RegularPremium assigns BonusInYear rather than adding
            ' to it, so this is the bonus of the last projected month in that year.
            Bonus = DefaultResult.BonusInYear.ValueElement(iYear)

        End Get
    End Property

    Public ReadOnly Property SurrenderPenalty(ByVal iYear As Short) As Double

        Get

            SurrenderPenalty = DefaultResult.RP_SurrenderPenalty.ValueElement(iYear)

        End Get
    End Property

    Public ReadOnly Property AdminFee(ByVal iYear As Short) As Double

        Get

            AdminFee = DefaultResult.RP_AdminFee.ValueElement(iYear)

        End Get
    End Property

    Public ReadOnly Property MaxAdminFee() As Double

        Get

            ' Highest admin fee over all years of the default row.
            MaxAdminFee = DefaultResult.RP_AdminFee.MaxValue

        End Get
    End Property

    Public ReadOnly Property MaxRenewalCostOverPremuium1to10() As Double

        Get

            ' RenewalCostOverPremium is written at YearIndex, starting at 1, so the range 1 to 10
            ' covers policy years 1 to 10. The ratio is scaled to a percent.
            MaxRenewalCostOverPremuium1to10 = EffectiveRateResult.RenewalCostOverPremium.MaxValue(1, 10) * 100

        End Get
    End Property

    Public ReadOnly Property MaxRenewalCostOverPremuium11on() As Double

        Get

            ' Values come from the effective-cost row, while the upper bound is the default row's
            ' element count.
            MaxRenewalCostOverPremuium11on = EffectiveRateResult.RenewalCostOverPremium.MaxValue(11, DefaultResult.RenewalCostOverPremium.Count) * 100

        End Get
    End Property

    Public ReadOnly Property MaxInitailCostOverPremium1to5() As Double

        Get

            ' initalCostsOverPremium is written at YearIndex - 1, so elements 0 to 4 are policy
            ' years 1 to 5.
            MaxInitailCostOverPremium1to5 = DefaultResult.initalCostsOverPremium.MaxValue(0, 4) * 100

        End Get
    End Property

    Public ReadOnly Property MaxInitailCostOverPremium6on() As Double

        Get

            ' From element 5, which is policy year 6, to the end of the series, scaled to a
            ' percent.
            MaxInitailCostOverPremium6on = DefaultResult.initalCostsOverPremium.MaxValue(5, DefaultResult.initalCostsOverPremium.Count) * 100

        End Get

    End Property

    Public ReadOnly Property InitialCosts(ByVal iYear As Short) As Double

        Get

            InitialCosts = DefaultResult.Total_InitailCostsInYear(iYear)

        End Get
    End Property

    Public ReadOnly Property InitialCostsTotal() As Double

        Get

            ' Regular initial costs summed over all years, plus the single initial cost that
            ' FundCalculation_SinglePremium takes at outset.
            InitialCostsTotal = DefaultResult.RP_InitailCostsInYear.Sum + DefaultResult.SP_InitailCosts

        End Get

    End Property

    Public ReadOnly Property RenewalCosts(ByVal iYear As Short) As Double

        Get

            RenewalCosts = DefaultResult.RP_RenewalPremiumCost.ValueElement(iYear)

        End Get
    End Property

    Public ReadOnly Property BidOfferSpread(ByVal iYear As Short) As Double

        Get

            BidOfferSpread = DefaultResult.RP_BidOffer.ValueElement(iYear)

        End Get
    End Property

    Public ReadOnly Property Year6AllocationCharge(ByVal iYear As Short) As Double

        Get

            ' A running total of the year-6 allocation series from element 0 through iYear.
            Year6AllocationCharge = DefaultResult.RP_Year6Allocation.Sum(0, iYear)

        End Get
    End Property

    Public ReadOnly Property RiskChargeAnnual(ByVal iYear As Short) As Double

        Get

            Return DefaultResult.RiskCharge(iYear)

        End Get
    End Property

    Public ReadOnly Property TotalInitailCoststoInvestedPremiumRatio() As Double

        Get

            ' Initial costs divided by the total premiums paid less all WOP and BU charges. If the
            ' denominator is zero, Double division gives Infinity or NaN rather than throwing.
            TotalInitailCoststoInvestedPremiumRatio = InitialCostsTotal / (DefaultResult.RP_SOP_ByMonth.Sum - DefaultResult.WOP_Charge_ByYear.Sum - DefaultResult.BU_Charge_ByYear.Sum)

        End Get

    End Property

    Public ReadOnly Property TotalBUcharges() As Double

        Get

            TotalBUcharges = DefaultResult.TotalBUChargesPaid

        End Get

    End Property

    Public ReadOnly Property BU_Charge_ByYear(ByVal Year As Integer) As Double

        Get

            BU_Charge_ByYear = DefaultResult.BU_Charge_ByYear.ValueElement(Year)

        End Get

    End Property

    Public ReadOnly Property TotalWOPcharges() As Double

        Get

            TotalWOPcharges = DefaultResult.TotalWOPChargesPaid

        End Get

    End Property

    Public ReadOnly Property WOP_Charge_ByYear(ByVal Year As Integer) As Double

        Get

            WOP_Charge_ByYear = DefaultResult.WOP_Charge_ByYear.ValueElement(Year)

        End Get

    End Property

    Public ReadOnly Property Total_Benefit_Charge_byYear(ByVal year As Integer) As Double

        Get

            ' The default row's per-year total of benefit charges;
            ' RegularPremiumLessBenefitsCharge subtracts element 0 of it.
            Total_Benefit_Charge_byYear = DefaultResult.Total_Benefit_Charge_byYear(year)

        End Get

    End Property

    Public ReadOnly Property TotalBenefitscharge() As Double

        Get

            TotalBenefitscharge = DefaultResult.TotalBenefitsChargesPaid

        End Get

    End Property

    Public ReadOnly Property GuaranteedChargeAnnual(ByVal iYear As Short) As Double

        Get

            GuaranteedChargeAnnual = DefaultResult.Total_FENTATIACharge(iYear)

        End Get

    End Property

    Public ReadOnly Property TotalRenewalCosts(ByVal iYear As Short) As Double

        Get

            ' Read from the effective-cost row, not the default row, so renewal costs follow the
            ' effective-cost growth rate.
            TotalRenewalCosts = EffectiveRateResult.TotalRenewalCosts(iYear)

        End Get

    End Property

    Public ReadOnly Property iNumberOfYears() As Double

        Get

            iNumberOfYears = DefaultResult.PolicyTerm

        End Get

    End Property

    Public ReadOnly Property dPremiumsPA() As Double

        Get

            ' Per-payment premium of the first year. RegularPremium returns the same value.
            dPremiumsPA = DefaultResult.RP_Total_ByYear.ValueElement(0)

        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityIndex_PremiumIndex(ByVal Intrate As Integer) As Double

        Get

            ' The PremiumIndex annuities are floored at 0, so a negative projection reports 0.
            Projected_AnnuityIndex_PremiumIndex = MaxDouble(_Results.res(Intrate).Projected_AnnuityIndex_PremiumIndex, 0#)

        End Get
    End Property

    Public ReadOnly Property Projected_AnnuityLevel_PremiumIndex(ByVal Intrate As Integer) As Double

        Get

            Projected_AnnuityLevel_PremiumIndex = MaxDouble(_Results.res(Intrate).Projected_AnnuityLevel_PremiumIndex, 0#)

        End Get
    End Property


    Public ReadOnly Property Projected_AnnuityGAF_PremiumIndex(ByVal Intrate As Integer) As Double

        Get

            ' Set in Calculate_FinalValues by scaling the fund value at term by GAF10K per 10,000
            ' and rounding to a whole number. It has no floor.
            Projected_AnnuityGAF_PremiumIndex = _Results.res(Intrate).Projected_AnnuityGAF_PremiumIndex

        End Get
    End Property

    Public ReadOnly Property Guaranteed_FENTATIA_MonthlyValue() As Double

        Get

            ' This is the guaranteed FENTATIA value at maturity, taken per 10,000, times the
            ' zero-indexation guaranteed annuity per 10,000.
            Guaranteed_FENTATIA_MonthlyValue = Convert.ToDouble(FundRateFENTATIAGuar(0) / 10000 * GAF0Per10K)
        End Get
    End Property

    Public ReadOnly Property FiveYearAnnCertain(ByVal Intrate As Short) As Double

        Get

            FiveYearAnnCertain = 0

        End Get
    End Property

    Public ReadOnly Property GuaranteedAnnuity_PremiumIndex(ByVal Intrate As Short) As Double

        Get

            ' Guaranteed annuity from the indexed surrender value at term, using the basic factor,
            ' floored at 0.
            GuaranteedAnnuity_PremiumIndex = MaxDouble(_Results.res(Intrate).GuaranteedAnnuity_PremiumIndex, 0#)

        End Get
    End Property

    Public ReadOnly Property RegularPremium() As Double

        Get

            RegularPremium = DefaultResult.RP_Total_ByYear.ValueElement(0)

        End Get
    End Property

    Public ReadOnly Property RegularPremiumLessBenefitsCharge() As Double
        Get
            ' Year 0 of the benefit charges lines up with the first-year premium in
            ' RP_Total_ByYear(0).
            RegularPremiumLessBenefitsCharge = RegularPremium - Total_Benefit_Charge_byYear(0)
        End Get
    End Property

    Public ReadOnly Property SinglePremium() As Double

        Get

            SinglePremium = DefaultResult.SinglePremium

        End Get
    End Property

    Public ReadOnly Property OutputWOP() As Boolean

        Get

            OutputWOP = _Quote.Benefits.HasWOP

        End Get
    End Property

    Public ReadOnly Property FinalRegularPremium(ByVal Year As Short) As Double

        Get

            ' YearlyPremArray is filled only by FillFinal for years 1 to 80, and the single
            ' premium is counted once, in year 1.
            FinalRegularPremium = DefaultResult.YearlyPremArray.ValueElement(Year)

            If Year = 1 Then FinalRegularPremium = FinalRegularPremium + DefaultResult.SinglePremium

        End Get

    End Property

    Public ReadOnly Property FundRateFENTATIAGuar(ByVal Year As Short) As Double

        Get

            ' Year counts back from maturity: Year 0 is the term month and Year n is n years
            ' before it.
            FundRateFENTATIAGuar = 0

            ' The single-premium guaranteed value is added only for Year 0, which is the only
            ' point FundCalculation_SinglePremium records it.
            If _Quote.SinglePremiumValue > 0 AndAlso Year = 0 Then

                FundRateFENTATIAGuar = GuaranteedResult.SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths)

            End If

            If _Quote.RegularPremium > 0 Then

                ' The regular part is added only while the month index stays at or above 144. For
                ' a 240-month term, Year 5 gives month 180 and counts, while Year 10 gives month
                ' 120 and adds nothing.
                If _Quote.PolicyTermInMonths - (12 * Year) >= 144 Then

                    FundRateFENTATIAGuar = FundRateFENTATIAGuar + GuaranteedResult.RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (12 * Year))

                End If

            End If

            FundRateFENTATIAGuar = FundRateFENTATIAGuar

        End Get

    End Property

    Public ReadOnly Property AnnuityRateFENTATIAGuar() As Double

        Get

            ' The same guaranteed-row annuity as
            ' GuaranteedAnnuity_PremiumIndex(GuaranteedGrowthRateIndex), floored at 0.
            AnnuityRateFENTATIAGuar = MaxDouble(_Results.res(GrowthRates.GuaranteedGrowthRateIndex).GuaranteedAnnuity_PremiumIndex, 0#)

        End Get

    End Property

    Private ReadOnly Property Projected_AnnuityLevel_PremiumIndex() As Double
        Get

            ' A parameterless private overload that reads the row for the user's growth rate. When
            ' TargetWhat is 2 it returns 0.
            If (_Quote.TargetWhat <> 2) Then

                Return MaxDouble(_Results.res(GrowthRates.GetGrowthRateIndex(_Quote.UserGrowthRate)).Projected_AnnuityLevel_PremiumIndex, 0.0)

            Else
                Return MaxDouble(0.0, 0.0)
            End If

        End Get
    End Property

    Public ReadOnly Property IsRecalculationInvoked() As Boolean

        Get

            ' Set by RecalculationProcess whenever IsRecalculationRequired returned True, for
            ' either recalculation mode.
            Return _Tests.IsRecalculationInvoked

        End Get

    End Property

    Public ReadOnly Property MinInvoked() As Boolean

        Get

            ' Set by TargetVariablesGNR when the solved premium was clamped to the minimum, and
            ' also set by Recalculate_DecreasedBenefit_RP.
            Return _Tests.IsMinimumInvoked

        End Get

    End Property


    Public ReadOnly Property MaxInvoked() As Boolean

        Get

            Return _Tests.IsMaximumInvoked

        End Get

    End Property

    Public ReadOnly Property BenefitIncreaseMin() As Boolean

        Get

            ' Calculate_TargetValues resets this to False each time it solves for an unknown
            ' contribution.
            Return _Tests.glblBenfitIncreaseMin

        End Get

    End Property

    Public ReadOnly Property Output_Commission() As Integer

        Get

            Output_Commission = _Quote.CommissionOption

        End Get

    End Property

    Public ReadOnly Property SOPlessBenefitCharges() As Double

        Get

            ' Premiums paid up to the end of the term, less the total BU and WOP charges of the
            ' default row.
            Return OutputRegularSOP(CType(iNumberOfYears, Integer)) - TotalBUcharges - TotalWOPcharges

        End Get

    End Property

    Public ReadOnly Property OutputRegularSOP(ByVal Year As Integer) As Double

        Get
            ' Year is turned into months and capped. With a single premium, or when the policy and
            ' premium terms match, the cap is the term in months.
            If _Quote.SinglePremium > 0 Then
                If _Quote.PolicyTermInMonths > Year * 12 Then
                    Return RegularSOP(Year * 12)
                Else
                    Return RegularSOP(_Quote.PolicyTermInMonths)
                End If
            Else
                If _Quote.PolicyTerm = _Quote.PremiumTerm Then
                    If _Quote.PolicyTermInMonths > Year * 12 Then
                        Return RegularSOP(Year * 12)
                    Else
                        Return RegularSOP(_Quote.PolicyTermInMonths)
                    End If

                Else  'Cannot do a MATH.SIGN because if Commission option 2(Full Level Commission)is chosen, the PolicyTermInMonths(CoverageTermMonths) and PremiumTermInMonths(PolicyTermMonths) are equal. But in case of other commissions the PolicyTermInMonths(CoverageTermMonths) can and will be less than or equal to PremiumTermInMonths(PolicyTermMonths) - This is done to prevent Premium payments after the coverage ends.
                    ' Otherwise the cap is the premium term in whole years. With a premium term of
                    ' 10, a policy term of 15 and Year 12, this reads RegularSOP(120).
                    If _Quote.PremiumTerm >= Year Then

                        Return RegularSOP(Year * 12)
                    Else
                        Return RegularSOP(_Quote.PremiumTerm * 12)
                    End If
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property OutputRegularUWPSOP(ByVal Year As Short) As Double

        Get

            ' Year counts back from maturity. A Year beyond the term returns -1 instead of
            ' indexing a negative month, and with 240 months Year 3 reads month 204.
            If DefaultResult.PolicyTerm < Year Then
                OutputRegularUWPSOP = -1
            Else
                OutputRegularUWPSOP = RegularUWPSOP(_Quote.PolicyTermInMonths - (Year * 12))
            End If

        End Get
    End Property

    Public ReadOnly Property ZeroIndexation_RegularUWPSOPLessCharges(ByVal Year As Integer) As Double

        Get

            ' Same counting back from maturity, but with no -1 guard, so a Year beyond the term
            ' indexes a negative month.
            ZeroIndexation_RegularUWPSOPLessCharges = DefaultResult.ZeroIndexation_RP_UWPSOP_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (Year * 12))
            ' The FENTATIA charge subtracted is that of policy year PolicyTerm - Year, which
            ' matches the month counted back above.
            ZeroIndexation_RegularUWPSOPLessCharges -= DefaultResult.RP_FENTATIA_Charge_ByYear.ValueElement(_Quote.PolicyTerm - Year)

        End Get

    End Property

    Public ReadOnly Property RegularUWPSOPLessCharges(ByVal Year As Short) As Double

        Get

            If (DefaultResult.PolicyTerm < Year) Then
                Return -1
            Else
                Return RegularUWPSOP(_Quote.PolicyTermInMonths - (Year * 12)) - DefaultResult.RP_FENTATIA_Charge_ByYear.ValueElement(_Quote.PolicyTerm - Year)
            End If

        End Get

    End Property

    Public ReadOnly Property NegativeFENTATIAFund() As Boolean

        Get

            Return False

        End Get
    End Property

    Public ReadOnly Property GAF() As Double

        Get

            ' The GAF figures are written only on the default row by Calculate_FinalValues, so
            ' other rows hold 0 for them.
            GAF = DefaultResult.g_dGAF

        End Get
    End Property

    Public ReadOnly Property GAF10K() As Double

        Get

            ' Set by CalcFinalAnnuity on 10,000 with the basic factor and no expense divisor,
            ' rounded to 2 places. Projected_AnnuityGAF_PremiumIndex scales by it.
            GAF10K = DefaultResult.dGAFPer10k

        End Get
    End Property

    Public ReadOnly Property GAF0Per10K() As Double

        Get

            GAF0Per10K = DefaultResult.dGAFzeroPer10k

        End Get
    End Property

    Public ReadOnly Property GAFperMaturityValue(ByVal growthrateIndex As Integer) As Double

        Get

            ' Written for every row before that row's FENTATIA floor is applied.
            Return _Results.res(growthrateIndex).GAFPerMaturityValue

        End Get
    End Property

    Public ReadOnly Property AnnFactorLevel10K() As Double

        Get

            AnnFactorLevel10K = DefaultResult.dAnnFactorLevelPer10k

        End Get
    End Property

    Public ReadOnly Property AnnFactorInd10K() As Double

        Get

            AnnFactorInd10K = DefaultResult.dAnnFactorIndPer10k

        End Get
    End Property

    Public ReadOnly Property Total12YearBonus() As Double

        Get

            ' Sum of the ongoing bonuses of the first 12 policy years at the effective-cost rate.
            Total12YearBonus = EffectiveRateResult.dYear12OnGoingBonus

        End Get
    End Property

    Public Property GuaranteedPeriod() As Integer
        Get
            Return _Quote.GuaranteedPeriod
        End Get
        Set(value As Integer)
            _Quote.GuaranteedPeriod = value
        End Set
    End Property

    Public ReadOnly Property GrowthRates() As ClsGrowthRates
        Get
            ' Every growth-rate index lookup in the class goes through here, so rates must be
            ' loaded before any calculation or indexed output is used.
            Return _Rates.RdRates.GrowthRates
        End Get
    End Property

    Public ReadOnly Property FENTATIAGuarSV(ByVal index As Integer) As Double
        Get
            ' Reads the guaranteed row's month series. GetFundTable calls it with a month index
            ' capped at the term.
            Return (GuaranteedResult.RP_FENTATIAGuarSV_ByMonth.ValueElement(index))
        End Get
    End Property

    Public ReadOnly Property RegularSOP(ByVal index As Integer) As Double
        Get
            ' RP_SOP_ByMonth holds running totals of gross tranche premiums, so element n is the
            ' premiums paid through month n.
            Return (DefaultResult.RP_SOP_ByMonth.ValueElement(index))
        End Get
    End Property

    Public ReadOnly Property RegularUWPSOP(ByVal index As Integer) As Double
        Get
            Return (DefaultResult.RP_UWPSOP_ByMonth.ValueElement(index))
        End Get
    End Property

    Public Property RecalculationMode() As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode
        Get
            Return _Quote.RecalculationMode
        End Get
        Set(value As SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode)
            _Quote.RecalculationMode = value
        End Set
    End Property
#End Region

#Region " OUTPUT "

    Private Sub CalculateResults(ByRef quote As Quote)
        ' Fills _Results with one projection per growth rate and then runs Calculate_FinalValues
        ' over them.
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpLog As Stopwatch = Stopwatch.StartNew

        Try

            ' Rows are added rather than replaced, so the list must be emptied first, or a second
            ' run would leave res(i) pointing at the old rows.
            _Results.res.Clear()

            'Fund Value did not calculate correctly -> ensure to Calculate for all Ranges of Growth Rates

            For index As Integer = 0 To GrowthRates.Count - 1 'Total number of Growth lines
                quote.GrowthRateIndex = index
                ' The gross and net annual rates both depend on the fund management charge. Each
                ' projection turns them into monthly rates.
                quote.GrossGrowthRate = GrowthRates.GetGrowthRate(index).GrossRate(quote.FundManagementCharge)
                quote.NetGrowthRate = GrowthRates.GetGrowthRate(index).NetRate(quote.FundManagementCharge)

                Dim intermediateResult As Result

                ' A regular projection runs unless the contributions are single, known or unknown.
                ' Single-only quotes start from an empty Result.
                If quote.ContributionsKnown <> enumContributionsType.enumSINGLE_KNOWN And
                 quote.ContributionsKnown <> enumContributionsType.enumSingle_UNKNOWN Then
                    intermediateResult = FundCalculation_RegularPremium(quote)
                Else
                    intermediateResult = New Result
                End If

                ' A single-premium projection is added to the same Result when there is a single
                ' premium, or when the single amount is being solved for.
                If quote.SinglePremium <> 0 Or quote.ContributionsKnown = enumContributionsType.enumSingle_UNKNOWN Then
                    intermediateResult = FundCalculation_SinglePremium(quote, intermediateResult)
                End If

                ' Adding in loop order keeps res(i) aligned with growth-rate index i.
                ' Calculate_FinalValues runs after the loop because CalculateWithZeroIndexation
                ' reads DefaultResult's first-year premium, which only exists once this list is
                ' full.
                _Results.res.Add(intermediateResult)
            Next

            'Calculate probable results without indexation
            Calculate_FinalValues(_Results, CalculateWithZeroIndexation)

        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try

    End Sub

    Private Sub FillFinal()
        ' Writes YearlyPremArray for periods 1 to 80 on the default row only. Period p is
        ' RP_Total_ByYear(p - 1) times FrequencyInternal, so FinalRegularPremium and GetFundTable
        ' depend on this running after CalculateResults.
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpLog As Stopwatch = Stopwatch.StartNew
        Try

            Dim iIndex, iYear As Integer

            iIndex = GrowthRates.DefaultGrowthRateIndex

            ' The 80 periods are fixed and do not depend on the term.
            For period = 1 To 80
                'Used to find the premiums 
                'for the targets of monthly premium
                'below the minimum Target
                iYear = _Quote.PolicyTermInMonths

                Dim remainder As Integer = iYear Mod 12
                ' A partial final year applies only when iAgeOrTerm is 0 and the term is not whole
                ' years. It lands on period Int(months / 12) + 1; with 125 months the remainder is
                ' 5 and the period is 11.
                If _Quote.iAgeOrTerm = 0 And remainder <> 0 And period = Int(iYear / 12) + 1 Then

                    Select Case _Quote.FrequencyInternal

                        Case FrequencyType.MONTHLY
                            ' The monthly case charges remainder / 12 of a year. With a
                            ' per-payment premium P, FrequencyInternal 12 and remainder 5, this
                            ' gives 5P.
                            _Results.res(iIndex).YearlyPremArray.ValueElement(period) = _Results.res(iIndex).RP_Total_ByYear.ValueElement(period - 1) * CType(_Quote.FrequencyInternal, Integer) * remainder / 12

                        Case FrequencyType.HALF_YEARLY
                            ' The half-yearly case counts started half-years: for remainder 5,
                            ' Int(4 / 6) + 1 = 1 of 2.
                            _Results.res(iIndex).YearlyPremArray.ValueElement(period) = _Results.res(iIndex).RP_Total_ByYear.ValueElement(period - 1) * CType(_Quote.FrequencyInternal, Integer) * (Int((remainder - 1) / 6) + 1) / 2

                        Case FrequencyType.QUARTERLY
                            ' The quarterly case counts started quarters: for remainder 5, Int(4 /
                            ' 3) + 1 = 2 of 4, so with FrequencyInternal 4 it gives 2P.
                            _Results.res(iIndex).YearlyPremArray.ValueElement(period) = _Results.res(iIndex).RP_Total_ByYear.ValueElement(period - 1) * CType(_Quote.FrequencyInternal, Integer) * (Int((remainder - 1) / 3) + 1) / 4

                        Case FrequencyType.ANNUAL
                            ' An annual payment is charged in full even for a partial final year.
                            _Results.res(iIndex).YearlyPremArray.ValueElement(period) = _Results.res(iIndex).RP_Total_ByYear.ValueElement(period - 1) * CType(_Quote.FrequencyInternal, Integer)

                    End Select

                Else

                    _Results.res(iIndex).YearlyPremArray.ValueElement(period) = _Results.res(iIndex).RP_Total_ByYear.ValueElement(period - 1) * CType(_Quote.FrequencyInternal, Integer)

                End If

            Next period
        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try

    End Sub

    Public Function CalcFinalSumOfPremiums() As Double ' SumOfPremium

        'If part surrenders is not available then Total of regular premiums does not take the part surrender into account.
        Dim PaymentTerminMonths As Integer

        ' A PaymentTerm of 0 means premiums run for the whole term in months.
        If PaymentTerm = 0 Then
            PaymentTerminMonths = _Quote.PolicyTermInMonths
        Else
            PaymentTerminMonths = PaymentTerm * 12
        End If

        ' CalculatePaymentTerm is still evaluated. With PaymentTerm 0 and iAgeOrTerm 0 it parses
        ' NumberAge as a date through CalcAgeBasedTerm, so an unparseable NumberAge throws here.
        Dim ModifiedPaymentTerm As Double = CalculatePaymentTerm(_Quote.PaymentTerm, _Quote.iAgeOrTerm, _Quote.AgeAtRetirement)
        Dim REAL_PUP As Double 'Real payments per year

        ' Counts whole payments: months divided by the months between payments. With 125 months
        ' and FrequencyExternal 4 that is 125 \ 3 = 41.
        ModifiedPaymentTerm = PaymentTerminMonths \ CInt(12 / _Quote.FrequencyExternal)

        ' A started payment period counts as a payment, so 125 Mod 3 = 2 raises the count to 42.
        If PaymentTerminMonths Mod (12 / _Quote.FrequencyExternal) > 0 Then
            'PAO code approach, if not in the payment time yet, do not include the payment counted so far
            'In the current year
            ModifiedPaymentTerm = ModifiedPaymentTerm + 1

        End If
        Dim annualpremium As Double

        ' With mvarPKnown set, the solved or projected first-year premium is used; otherwise it is
        ' the quote's RegularPremium field.
        If _Quote.mvarPKnown <> 0 Then
            annualpremium = DefaultResult.RP_Total_ByYear.ValueElement(0)
        Else
            annualpremium = _Quote.RegularPremium
        End If

        ' The payment count times the per-payment premium. 42 payments of 100 return 4200.
        REAL_PUP = ModifiedPaymentTerm * annualpremium

        Return REAL_PUP
    End Function

    Private Function CalculatePaymentTerm(ByVal PremTerm As Integer, ByVal AgeTerm As Integer, ByVal RetAgeTerm As Integer) As Double

        Dim ModifiedPaymentTerm As Double

        ' A non-zero premium term wins. Then iAgeOrTerm 1 takes AgeAtRetirement itself as the
        ' term, and 0 takes the age-based term. Any other value leaves the result at 0.
        If Val(PremTerm) <> 0 Then

            ModifiedPaymentTerm = Val(PremTerm)

        ElseIf AgeTerm = 1 Then

            ModifiedPaymentTerm = RetAgeTerm

        ElseIf AgeTerm = 0 Then ' payment terms until retirement

            ModifiedPaymentTerm = CalcAgeBasedTerm()

        End If

        Return ModifiedPaymentTerm
    End Function

    Private Function CalcAgeBasedTerm() As Integer

        Dim AgeToday As Integer
        Dim PayTermFinal As Integer

        ' NumberAge is parsed as the date of birth, and the age next birthday is taken at the
        ' quote's start date.
        AgeToday = GetAgeNextBirthday(Convert.ToDateTime(_Quote.NumberAge), _Quote.StartDate)

        ' Counts both end years: retiring at 65 with an age next birthday of 40 gives 26 years.
        PayTermFinal = _Quote.AgeAtRetirement - AgeToday + 1

        Return PayTermFinal
    End Function

    Public Sub Clear()
        ' Tests, results and quote are all reset. RunCalcCode calls this before
        ' PrepareQuoteForCalculation, so the preparation works on a cleared state.
        _Tests.Clear()
        _Quote.AnnuityGuar = False
        _Results.Clear()
        _Quote.Clear()

    End Sub
    Public Sub CalculateQuote()

        ' The order matters. Rates must load before any GrowthRates lookup. The target solve sets
        ' the premium that the recalculation tests, and the recalculation can change the premium
        ' or benefit before the per-rate projections run. FillFinal reads the default row, so it
        ' comes last.
        _Rates.ReadInRates(_Quote)

        Calculate_TargetValues(_Quote)

        RecalculationProcess(_Quote)

        CalculateResults(_Quote)

        FillFinal()

    End Sub

    Public Sub RunCalcCode()

        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpLog As Stopwatch = Stopwatch.StartNew

        Try

            Clear()

            ' Preparation runs after Clear and before CalculateQuote. The DoEvents call after it
            ' lets a Windows Forms progress dialog repaint during the run.
            _Quote.PrepareQuoteForCalculation()

            'Added for small dialogs with progress bar 
            System.Windows.Forms.Application.DoEvents()

            CalculateQuote()

            ' This runs only when CalculateQuote returns normally; the Finally block only stops
            ' the timer and logs.
            CloseRatesDBConnection()

        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, GNR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try

    End Sub

    Public Function GetCobe() As String

        Dim strCobe As String
        Dim strCobe1, strCobe2 As String

        strCobe1 = String.Empty
        strCobe2 = String.Empty
        strCobe = String.Empty

        ' A single-only or regular-only quote picks a coverage code; a quote with both premiums,
        ' or neither, gets an empty base. The single lookup passes 0 in the Dynamic position.
        If SinglePremium > 0 And RegularPremium = 0 Then
            strCobe = Rates.GetCoverageCobe(PartSurrs, 0, PremiumType.SinglePremium)
        ElseIf RegularPremium > 0 And SinglePremium = 0 Then
            strCobe = Rates.GetCoverageCobe(PartSurrs, Dynamic, PremiumType.RegularPremium)
        Else
            strCobe = ""
        End If

        ' Each benefit appends "/" and its own code. A regular quote with BU and WOP gives
        ' "base/bu/wop", and a quote with neither premium but BU gives "/bu".
        If _Quote.Benefits.HasBU = True Then
            strCobe = strCobe & "/" & Rates.GetBenefitCobe(SyraNor.Quotes.DataAccess.Enumerators.BenefitType.BU, _Quote.Dynamic, _Quote.Benefits.BU_PostClaimEscalation.ToRateValue)
        End If

        If _Quote.Benefits.HasWOP = True Then
            strCobe = strCobe & "/" & Rates.GetBenefitCobe(SyraNor.Quotes.DataAccess.Enumerators.BenefitType.WOP, _Quote.Dynamic, _Quote.Benefits.WOP_Indexation.ToRateValue)
        End If

        Return (strCobe)

    End Function

    Public Function GetRIY(ByVal Matvalue As Double) As Double

        ' Solves for the annual rate at which the contributions, compounded monthly by (1 +
        ' r)^(1/12), reach Matvalue, and returns it as a percent. The search is false position,
        ' starting from the bracket -1% to 10%.
        Dim i, r1, r2, rm1, rm2, Mfund, drate As Double
        Dim n As Integer

        r1 = -0.01
        r2 = 0.1

        rm1 = 0
        rm2 = 0
        Mfund = 0
        i = 0

        ' A single premium is paid in month 1 only. For 10000 over 120 months, a Matvalue of 16289
        ' solves to about 5%, because 1.05^10 is about 1.6289.
        If DefaultResult.SinglePremium > 0 Then  'Single Premium

            For n = 1 To _Quote.PolicyTermInMonths
                If n <= 1 Then
                    i = DefaultResult.SinglePremium
                Else
                    i = 0
                End If
                ' Fund values at the two bracket ends. Each month's contribution is added before
                ' that month's growth.
                rm1 = (rm1 + i) * (1 + r1) ^ (1 / 12)
                rm2 = (rm2 + i) * (1 + r2) ^ (1 / 12)
            Next n

            Do
                i = DefaultResult.SinglePremium
                ' Linear interpolation between the bracket ends on the gap to Matvalue. This
                ' yields a new trial rate even when Matvalue lies outside the two end values.
                drate = r1 + (r2 - r1) * ((Matvalue - rm1) / (rm2 - rm1))

                Mfund = 0

                For n = 1 To _Quote.PolicyTermInMonths
                    If n <= 1 Then
                        i = DefaultResult.SinglePremium
                    Else
                        i = 0
                    End If
                    Mfund = (Mfund + i) * (1 + drate) ^ (1 / 12)
                Next n
                i = DefaultResult.SinglePremium

                ' A trial below target replaces the low end and one above replaces the high end,
                ' so the bracket narrows from whichever side the trial falls.
                If Mfund < Matvalue Then
                    r1 = drate
                    rm1 = Mfund
                Else
                    r2 = drate
                    rm2 = Mfund
                End If
            Loop Until ((Mfund - Matvalue) ^ 2) < 0.0001
            ' The loop has no iteration limit and ends only when the squared gap is under 0.0001,
            ' that is, within 0.01 of Matvalue.
            GetRIY = drate * 100
        Else      'Regular Premium

            For n = 1 To _Quote.PolicyTermInMonths

                ' Regular contributions are the premium paid in the month less that month's BU and
                ' WOP charges, so the rate is measured on the net premium.
                i = DefaultResult.PremiumPaidInMonth(n) - DefaultResult.BUChargePaidInMonth(n) - DefaultResult.WOPChargePaidInMonth(n)

                rm1 = (rm1 + i) * (1 + r1) ^ (1 / 12)
                rm2 = (rm2 + i) * (1 + r2) ^ (1 / 12)

            Next n

            Do
                drate = r1 + (r2 - r1) * ((Matvalue - rm1) / (rm2 - rm1))

                Mfund = 0

                For n = 1 To _Quote.PolicyTermInMonths

                    i = DefaultResult.PremiumPaidInMonth(n) - DefaultResult.BUChargePaidInMonth(n) - DefaultResult.WOPChargePaidInMonth(n)
                    Mfund = (Mfund + i) * (1 + drate) ^ (1 / 12)

                Next n

                If Mfund < Matvalue Then
                    r1 = drate
                    rm1 = Mfund
                Else
                    rm2 = Mfund
                    r2 = drate
                End If

            Loop Until ((Mfund - Matvalue) ^ 2) < 0.0001

            ' Same tolerance as the single case, returned as a percent.
            GetRIY = drate * 100

        End If

    End Function


    Public Function GetAnnuityTable() As ADODB.Recordset

        Dim rs As ADODB.Recordset
        Dim Index As Short
        Dim dTempMaturityValue As Double

        ' The table holds one record for four growth rates, so GrowthRates must have at least
        ' indices 0 to 3.
        rs = CreateAnnuityRecordset()

        rs.AddNew()

        For Index = 0 To 3

            rs.Fields("GrowthRate" & CStr(Index + 1)).Value = CStr(GrowthRates.GetGrowthRate(Index).Value) & "%"
            ' Maturity is read at iNumberOfYears, the default row's term, for every growth rate.
            rs.Fields("MaturityRate" & CStr(Index + 1)).Value = FVArrays(Index, CShort(iNumberOfYears))

            ' Calls the public indexed overloads, which floor the annuities at 0.
            rs.Fields("NoGuaranteeAnnuityLevel" & CStr(Index + 1)).Value = Projected_AnnuityLevel_PremiumIndex(Index)
            rs.Fields("NoGuaranteeAnnuityInd" & CStr(Index + 1)).Value = Projected_AnnuityIndex_PremiumIndex(Index)

            rs.Update()
        Next Index

        dTempMaturityValue = FVArrays(CType(GrowthRates.EffectiveCostGrowthRateIndex, Short), CShort(iNumberOfYears))

        rs.Update()
        ' Repeated Updates act on the same record added above, so the returned recordset holds one
        ' row.
        GetAnnuityTable = rs

    End Function

    Public ReadOnly Property RIY() As Double
        Get
            ' Set once per run, at the end of Calculate_FinalValues, from the effective-cost row's
            ' fund value at term.
            RIY = _Results.RIY
        End Get
    End Property

    Public ReadOnly Property EffectiveCostGrossRateLessRIY() As Double

        Get

            ' Gross effective-cost rate as a percent, less RIY, rounded to 2 places. A gross rate
            ' of 0.06 and an RIY of 1.234 give 4.77.
            EffectiveCostGrossRateLessRIY = _
            Round(GrowthRates.EffectiveCostGrowthRate.GrossRate(_Quote.FundManagementCharge) * 100 - _Results.RIY, 2)

        End Get

    End Property

    Public ReadOnly Property EffectiveCostRateLessRIY() As Double

        Get

            ' Same as the gross variant, but based on the net rate after the fund management
            ' charge.
            EffectiveCostRateLessRIY = _
            Round(GrowthRates.EffectiveCostGrowthRate.NetRate(_Quote.FundManagementCharge) * 100 - _Results.RIY, 2)
        End Get

    End Property

    Public ReadOnly Property EffectiveCostGrossRate() As Double

        Get

            EffectiveCostGrossRate = Round(GrowthRates.EffectiveCostGrowthRate.GrossRate(_Quote.FundManagementCharge) * 100, 2)

        End Get

    End Property

    Public ReadOnly Property IllustratedAnnuityRate() As Double

        Get

            IllustratedAnnuityRate = _Rates.IllustratedAnnuityRate

        End Get
    End Property

    Private Function CreateAnnuityRecordset() As ADODB.Recordset

        ' A client-side recordset with appended fields and no source, opened empty so rows can be
        ' added in memory.
        Dim rs As New ADODB.Recordset
        Dim fields As ADODB.Fields

        rs = New ADODB.Recordset

        With rs

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            fields = .Fields

            fields.Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20)

            fields.Append("MaturityRate1", ADODB.DataTypeEnum.adDouble)
            fields.Append("MaturityRate2", ADODB.DataTypeEnum.adDouble)
            fields.Append("MaturityRate3", ADODB.DataTypeEnum.adDouble)
            fields.Append("MaturityRate4", ADODB.DataTypeEnum.adDouble)

            fields.Append("NoGuaranteeAnnuityLevel1", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuityLevel2", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuitylevel3", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuitylevel4", ADODB.DataTypeEnum.adDouble)

            fields.Append("NoGuaranteeAnnuityInd1", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuityInd2", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuityInd3", ADODB.DataTypeEnum.adDouble)
            fields.Append("NoGuaranteeAnnuityInd4", ADODB.DataTypeEnum.adDouble)

            fields = Nothing

            .Open()

        End With

        Return rs

    End Function

    Public Function GetFundTable() As ADODB.Recordset

        Dim rs As ADODB.Recordset
        Dim a As Integer
        Dim i, iYear, EndYear As Integer
        Dim tempTarget As Double = 0

        ' EndYear is one less than the age next birthday, so with AgeNext 41 policy year 1 is
        ' labelled "1/41" and a is the age in that year.
        EndYear = CShort(_Quote.Client.AgeNext - 1)

        rs = CreateFundRecordset()

        Dim guaranteeMonth As Integer = 0

        For iYear = 1 To CInt(iNumberOfYears)
            rs.AddNew()

            a = EndYear + iYear

            rs.Fields("Year").Value = CStr(iYear) & "/" & CStr(a)

            For i = 0 To 3
                rs.Fields("GrowthRate" & CStr(i + 1)).Value = CStr(GrowthRates.GetGrowthRate(i).Value) & "%"
                ' Surrender values are floored at 0. The nominal value starts as the fund value
                ' floored at 0 and is replaced inside the guarantee window below.
                rs.Fields("GrowthRate" & CStr(i + 1) & "SurrValue").Value = MaxDouble(SVArrays(CShort(i), CShort(iYear)), 0#)
                tempTarget = MaxDouble(FVArrays(CShort(i), CShort(iYear)), 0#)

                Dim t10 As Integer
                Dim t60 As Integer

                t10 = 0
                t60 = 0

                'The minimum guaranteed withrawal period is either
                'the fist 10 years for single premiums or the first 5 years for regular premiums

                If _Quote.PremiumType = PremiumType.SinglePremium Then
                    ' Single premiums use a start year of 10 and no window before the end. Regular
                    ' premiums use a start year of 12 and a window of 60 months before the end.
                    t10 = 10
                Else
                    t10 = 12
                    t60 = 60
                End If

                ' For a 240-month regular term the window is years 15 to 20: year 15 is the first
                ' with 15 * 12 >= 180, and it is past year 12. A single premium over 15 years
                ' qualifies only in year 15.
                If iYear * 12 >= _Quote.PolicyTermInMonths - t60 _
                And iYear >= (t10) Then ' 5 years from the end or later, but not before year 10/12 of the contract. both on GAF targets. And a lump sum Gtd at the end of the contract if values are not taken out from the minumum gtd withdrawal period
                    ' The guarantee month is capped at the term, so a partial last year reads the
                    ' term month.
                    If iYear * 12 > _Quote.PolicyTermInMonths Then
                        guaranteeMonth = _Quote.PolicyTermInMonths
                    Else
                        guaranteeMonth = iYear * 12
                    End If

                    If _Quote.PremiumType = PremiumType.RegularPremium Then
                        Dim TempULFundValue_I As Double = _Results.res(i).RP_ULFundValue_ByYear.ValueElement(iYear)

                        ' Inside the window, the nominal value is the UL fund plus the larger
                        ' of the FENTATIA fund and the guaranteed FENTATIA value at that month, floored
                        ' at 0.
                        tempTarget = MaxDouble(TempULFundValue_I + MaxDouble(_Results.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(iYear), FENTATIAGuarSV(guaranteeMonth)), 0#)

                    Else
                        ' The single-premium nominal value uses the same rule, but reads the
                        ' guaranteed row's single-premium guaranteed value directly.
                        tempTarget = MaxDouble(_Results.res(i).SP_ULFundValue_ByYear.ValueElement(iYear) + MaxDouble(_Results.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(iYear), GuaranteedResult.SP_FENTATIAGuarSV_ByMonth.ValueElement(guaranteeMonth)), 0#)

                    End If
                End If

                ' This is written for every growth rate and year, whether or not the window
                ' applied.
                rs.Fields("GrowthRate" & CStr(i + 1) & "NomValue").Value = tempTarget
            Next i
            ' BU sum assured is shown only while the age a is within the BU start and end ages.
            ' The figure comes from row 0's sum-assured series times a premium-holiday adjustment
            ' for that year.
            If _Quote.Benefits.BU_StartAge <= a And _Quote.Benefits.BU_EndAge >= a Then
                rs.Fields("BUSumAssured").Value = _Results.res(0).BU_SumAssured_ByYear.Sum(iYear - 1) * Convert.ToDouble(Rates.BU_PremiumHolidayAdjustmentRates(iYear))
            Else
                rs.Fields("BUSumAssured").Value = 0
            End If
            ' Receives FinalRegularPremium for the year, which includes the single premium in year
            ' 1.
            rs.Fields("CummPremium").Value = FinalRegularPremium(CType(iYear, Short))

            rs.Update()
        Next iYear


        Return rs


    End Function

    Private Function CreateFundRecordset() As ADODB.Recordset

        Dim rs As ADODB.Recordset
        Dim fields As ADODB.Fields

        rs = New ADODB.Recordset

        With rs

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            fields = .Fields

            fields.Append("GrowthRate1", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate2", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate3", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("GrowthRate4", ADODB.DataTypeEnum.adVarChar, 20)

            fields.Append("Year", ADODB.DataTypeEnum.adVarChar, 20)
            fields.Append("CummPremium", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate1NomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate1SurrValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate1AdjNomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate2NomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate2SurrValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate2AdjNomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate3NomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate3SurrValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate3AdjNomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate4NomValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate4SurrValue", ADODB.DataTypeEnum.adDouble)
            fields.Append("GrowthRate4AdjNomValue", ADODB.DataTypeEnum.adDouble)


            fields.Append("SurrenderPenalty", ADODB.DataTypeEnum.adDouble)
            fields.Append("SumofPremiums", ADODB.DataTypeEnum.adDouble)
            fields.Append("BUSumAssured", ADODB.DataTypeEnum.adDouble)

            fields = Nothing

            .Open()

        End With

        Return rs

    End Function

    Private Function CalcFinalAnnuity(ByVal RetireFund As Double, ByVal AnnuityFactor As Double, ByVal ExpenseIndicator As Boolean) As Double

        ' With expenses, the fund is divided by the factor and then by 1.015: 10000 with a factor
        ' of 200 gives about 49.26. A zero factor gives Infinity.
        If ExpenseIndicator = True Then 'With expenses included

            CalcFinalAnnuity = RetireFund / AnnuityFactor / 1.015

        Else  'Expenses deducted from the Accumulation rate

            ' Without that divisor, the fund is first cut by the initial annuity expense and the
            ' result is divided by one plus the renewal expense.
            CalcFinalAnnuity = RetireFund * (1 - Rates.InitialExpenseAnnuity) / AnnuityFactor / (1 + Rates.RenewalExpenseAnnuity)

        End If

    End Function

#End Region

#Region " TARGET VALUES "

    Private Sub Calculate_TargetValues(ByRef quote As Quote)
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpLog As Stopwatch = Stopwatch.StartNew

        Try

            ' Runs only when the contribution is unknown; a known premium passes through
            ' untouched.
            If (quote.ContributionsKnown = enumContributionsType.enumREGULAR_UNKNOWN Or quote.ContributionsKnown = enumContributionsType.enumSingle_UNKNOWN) Then


                Dim targetvalue As Decimal

                ' TargetVariablesGNR returns a premium already clamped to the minimum and maximum
                ' and rounded to 2 places.
                targetvalue = TargetVariablesGNR(quote)


                Dim dTemp As Boolean = True

                _Tests.glblBenfitIncreaseMin = False


                If quote.PremiumType = PremiumType.RegularPremium Then

                    ' The regular premium is stored as solved, per payment, with its 2 decimals.
                    quote.RegularPremium = Convert.ToDouble(targetvalue)
                Else
                    ' Single premiums are rounded to a whole amount, with halves away from zero
                    ' (12345.5 becomes 12346). Both single-premium fields receive it because the
                    ' projections read SinglePremiumValue and the outputs read SinglePremium.
                    quote.SinglePremium = Convert.ToDouble(System.Math.Round(targetvalue, 0, MidpointRounding.AwayFromZero))
                    quote.SinglePremiumValue = Convert.ToDouble(System.Math.Round(targetvalue, 0, MidpointRounding.AwayFromZero))
                End If
            End If

        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try

    End Sub
    Private Function Calculate_RetirementFund(ByVal quote As Quote) As Double

        Dim maturityFund As Double
        Dim AnnuityFactor As Double

        ' A maturity target takes precedence. It is inflated over the term and rounded up: 100000
        ' at 2% for 10 years is 121899.44, which becomes 121900.
        If quote.SelectedTermTarget > 0 Then ' Maturity Target

            ' Adding 0.99999 before Int rounds any fraction up, except fractions under 0.00001,
            ' which are dropped.
            maturityFund = Int(quote.SelectedTermTarget * (1 + quote.InflationDecimal) ^ quote.PolicyTerm + 0.99999)

        ElseIf quote.TargetWhat = 2 Then ' Pension Target (Choice 2)

            quote.AnnuityGuar = True
            quote.AnnuityGuar = False
            ' The pension-target case uses the basic mortality factor, so it inverts
            ' CalcFinalAnnuity without the expense divisor: it multiplies by one plus the renewal
            ' expense and divides by one minus the initial expense.
            AnnuityFactor = _Rates.objMortailityRates_Basic.CalcAnnuityFactor(quote.AgeAtRetirement, quote.MaturityDate.Year, 0, 0.5, 0.01, quote.GuaranteedPeriod, 0)
            ' The pension target is inflated over the term, like the maturity target above.
            maturityFund = quote.dSelectedTermPensionTarget * (1 + quote.InflationDecimal) ^ quote.PolicyTerm
            maturityFund = maturityFund * (1 + Rates.RenewalExpenseAnnuity) * AnnuityFactor
            maturityFund = (maturityFund / (1 - Rates.InitialExpenseAnnuity))
            maturityFund = Int(maturityFund + 0.999999)

        Else

            If quote.TargetWhat = 1 Then
                ' TargetWhat 1 takes the projected factor with 0 in the position that
                ' Calculate_FinalValues uses for the level factor. The other choice passes 0.01,
                ' as the indexed factor does there.
                AnnuityFactor = CDbl(CDec(_Rates.objMortailityRates_Projected.CalculateAnnuityFactor(quote.AgeAtRetirement,
                                                                                      quote.MaturityDate.Year,
                                                                                      Rates.AnnuityInterestRate,
                                                                                      1, 0, quote.GuaranteedPeriod, 0)))
            Else

                ' Pensions target with expenses (Choice 3)
                AnnuityFactor = CDbl(CDec(_Rates.objMortailityRates_Projected.CalculateAnnuityFactor(quote.AgeAtRetirement,
                                                                                      quote.MaturityDate.Year,
                                                                                      Rates.AnnuityInterestRate,
                                                                                      1, 0.01, quote.GuaranteedPeriod, 0)))
            End If


            'with expenses included	'BACKEND:	'off by default, only from other products as a parameter

            maturityFund = quote.dSelectedTermPensionTarget * (1 + quote.InflationDecimal) ^ quote.PolicyTerm
            ' Multiplying by 1.015 inverts the expense-included form of CalcFinalAnnuity. For
            ' example, a target of 50 a period with a factor of 200 needs a fund of 10150.
            maturityFund = maturityFund * 1.015 * AnnuityFactor
            maturityFund = Int(maturityFund + 0.999999)

        End If
        Return maturityFund

    End Function

    ''' <summary>
    ''' This adds the single-premium projection to the given Result, which may already hold the
    ''' regular projection, and returns that same object. After deallocation, the premium is
    ''' split between the UL and FENTATIA funds by FENTATIA_Percentage.
    ''' </summary>
    Private Function FundCalculation_SinglePremium(ByVal quote As Quote, ByVal result As Result) As Result


        ' The term and premium term are taken from _Quote rather than the quote argument, while
        ' the growth fields come from the argument.
        result.GrowthRateIndex = quote.GrowthRateIndex
        result.GrowthRate = quote.NetGrowthRate
        result.PolicyTerm = _Quote.PolicyTerm
        result.PremiumTerm = _Quote.PremiumTerm

        result.Frequency = quote.FrequencyInternal

        Dim dTemp1 As Double
        Dim iAge As Integer
        Dim dFentatiaFract As Double
        Dim dGrowth As Double
        Dim dGrowthRisk As Double
        Dim iMonths, iPolicyMonths As Integer
        Dim ULFundValue As ResultSet = New ResultSet
        Dim FentatiaFundValue As ResultSet = New ResultSet
        Dim iYear, iPolicyYears, iMonthInd As Integer

        iPolicyYears = quote.PolicyTerm
        iPolicyMonths = quote.PolicyTermInMonths()

        ' The annual rate is turned into a monthly compound rate. 5% net gives about 0.4074% a
        ' month, because 1.05^(1/12) is about 1.004074.
        dGrowth = (1 + quote.NetGrowthRate) ^ (1 / 12) - 1
        dGrowthRisk = (1 + quote.GrossGrowthRate) ^ (1 / 12) - 1

        ' A monthly retention factor from the annual management charge. A charge of 0.012 gives
        ' about 0.99899.
        dFentatiaFract = (1 - quote.FundManagementCharge) ^ (1 / 12)
        ' One minus the deallocation rate is the share of the premium allocated; a deallocation of
        ' 0.05 leaves 0.95.
        dTemp1 = 1 - Rates.GetDeallocationRate("SP", iPolicyYears, 0, quote.SinglePremiumValue, quote.CommissionOption)

        'Now assignment ith single premium value
        If quote.SinglePremiumValue <> 0 Then

            ' For 10000 with 0.95 allocated and a FENTATIA share of 60%, the UL fund gets 3800 and
            ' the FENTATIA fund 5700. The initial cost is 500 (ratio 0.05), and the return of
            ' premium is 6000, taken from the gross premium.
            ULFundValue.ValueElement(0) = dTemp1 * quote.SinglePremiumValue * (1 - FENTATIA_Percentage / 100)

            FentatiaFundValue.ValueElement(0) = dTemp1 * quote.SinglePremiumValue * (FENTATIA_Percentage / 100)

            result.SP_InitailCosts = quote.SinglePremiumValue - (ULFundValue.ValueElement(0) + FentatiaFundValue.ValueElement(0))

            result.initalCostsOverPremium.ValueElement(0) = result.SP_InitailCosts / quote.SinglePremiumValue

            result.SP_ReturnOfPremium = quote.SinglePremiumValue * (FENTATIA_Percentage / 100)
        End If

        For iYear = 1 To iPolicyYears

            iAge = quote.Client.AgeNext + iYear - 1

            ' Check for extrapolated months at the end of the term.

            If iYear = iPolicyYears Then

                ' The last year has 12 months only when the term is whole years. Otherwise it has
                ' months Mod 12; with 125 months and 11 policy years that is 5.
                If iPolicyYears = (iPolicyMonths / 12) Then
                    iMonthInd = 12
                Else

                    iMonthInd = iPolicyMonths Mod 12

                End If

            Else

                iMonthInd = 12

            End If


            For j = 1 To iMonthInd

                iMonths = ((iYear - 1) * 12) + j

                ULFundValue.ValueElement(iMonths) = ULFundValue.ValueElement(iMonths - 1)
                FentatiaFundValue.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths - 1)
                ' Every projected month receives the FENTATIA share of the single premium. On a
                ' Result that already holds a regular projection, this replaces those months'
                ' regular values.
                result.RP_UWPSOP_ByMonth.ValueElement(iMonths) = quote.SinglePremiumValue * (FENTATIA_Percentage / 100)

                FentatiaFundValue.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths - 1)
                ULFundValue.ValueElement(iMonths) = ULFundValue.ValueElement(iMonths - 1)
                result.UWPsplitPercentage.ValueElement(iMonths) = quote.FENTATIA_Decimal
                ' The FENTATIA share of the fund is the FENTATIA balance over the total when both
                ' balances are positive. It is 1 when only the FENTATIA fund had value last month,
                ' and it falls back to FENTATIA_Decimal otherwise.
                If FentatiaFundValue.ValueElement(iMonths) > 0 And ULFundValue.ValueElement(iMonths) > 0 Then
                    result.UWPsplitPercentage.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths) / (FentatiaFundValue.ValueElement(iMonths) + ULFundValue.ValueElement(iMonths))
                ElseIf FentatiaFundValue.ValueElement(iMonths - 1) > 0 Then
                    result.UWPsplitPercentage.ValueElement(iMonths) = 1

                End If


                ' The unit charge is summed per year and then deducted. MaxDouble keeps the
                ' deduction at 0 or more, so a negative balance is not increased.
                result.SP_FENTATIA_Charge.ValueElement(iYear) = result.SP_FENTATIA_Charge.ValueElement(iYear) + (FentatiaFundValue.ValueElement(iMonths) * Rates.Monthly_Unit_Charge)
                FentatiaFundValue.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths) - MaxDouble(FentatiaFundValue.ValueElement(iMonths) * Rates.Monthly_Unit_Charge, 0.0)

                dTemp1 = FentatiaFundValue.ValueElement(iMonths)
                ' Risk costs and the percent-reduction figures are worked out on the post-charge
                ' balances at the gross rate. They are statistics only and do not change either
                ' fund.
                result.SP_RiskCostsInYear.ValueElement(iYear) = result.SP_RiskCostsInYear.ValueElement(iYear) + (ULFundValue.ValueElement(iMonths) * dGrowthRisk)
                result.SP_RiskCostsInYear.ValueElement(iYear) = result.SP_RiskCostsInYear.ValueElement(iYear) + (FentatiaFundValue.ValueElement(iMonths) * dGrowthRisk)

                result.SP_FundPercentReductionInYear.ValueElement(iYear) = result.SP_FundPercentReductionInYear.ValueElement(iYear) + (ULFundValue.ValueElement(iMonths) * (1 + dGrowthRisk) * (1 - dFentatiaFract))
                result.SP_FundPercentReductionInYear.ValueElement(iYear) = result.SP_FundPercentReductionInYear.ValueElement(iYear) + (FentatiaFundValue.ValueElement(iMonths) * (1 + dGrowthRisk) * (1 - dFentatiaFract))

                ' Net growth applies only to positive balances, so a fund at or below zero stays
                ' as it is.
                If ULFundValue.ValueElement(iMonths) > 0 Then
                    ULFundValue.ValueElement(iMonths) = ULFundValue.ValueElement(iMonths) * (dGrowth + 1)
                End If
                If FentatiaFundValue.ValueElement(iMonths) > 0 Then
                    FentatiaFundValue.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths) * (dGrowth + 1)
                End If

                ' Balances are captured at each year end and at the term month, so a partial last
                ' year is still recorded.
                If quote.PolicyTermInMonths = iMonths Or iMonths Mod 12 = 0 Then

                    ' At the maturity month the maturity bonus is applied. The resulting FENTATIA
                    ' value is stored as the guaranteed surrender value for that month.
                    If quote.PolicyTermInMonths = iMonths Then
                        If ULFundValue.ValueElement(iMonths) > 0 Then
                            ULFundValue.ValueElement(iMonths) = ULFundValue.ValueElement(iMonths) * (1 + Rates.GetMaturityBonusSP(iPolicyYears - iYear, quote.PolicyTermInMonths \ 12))
                        End If

                        If FentatiaFundValue.ValueElement(iMonths) > 0 Then
                            FentatiaFundValue.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths) * (1 + Rates.GetMaturityBonusSP(iPolicyYears - iYear, quote.PolicyTermInMonths \ 12))
                        End If

                        ' The FENTATIA value after the maturity bonus becomes the guaranteed
                        ' surrender value at that month. FundRateFENTATIAGuar reads it from the
                        ' guaranteed row at the term month.
                        result.SP_FENTATIAGuarSV_ByMonth.ValueElement(iMonths) = FentatiaFundValue.ValueElement(iMonths)
                    End If

                    ' A year's value is written only when positive, so a non-positive year keeps
                    ' whatever the Result already held there.
                    If ULFundValue.ValueElement(iMonths) > 0 Then
                        result.SP_ULFundValue_ByYear.ValueElement(iYear) = ULFundValue.ValueElement(iMonths)
                    End If

                    If FentatiaFundValue.ValueElement(iMonths) > 0 Then
                        result.SP_FENTATIAFundValue_ByYear.ValueElement(iYear) = FentatiaFundValue.ValueElement(iMonths)
                    End If
                End If


            Next j

            ' No surrender penalty is applied here; the single-premium surrender values equal the
            ' fund values.
            result.SP_FENTATIA_SurrenderValue_ByYear.ValueElement(iYear) = result.SP_FENTATIAFundValue_ByYear.ValueElement(iYear)
            result.SP_UL_SurrenderValue_ByYear.ValueElement(iYear) = result.SP_ULFundValue_ByYear.ValueElement(iYear)

            result.UWPSOP_LessBenefitChargesByYear.ValueElement(iYear) = (result.SinglePremium - (result.BU_Charge_ByYear.ValueElement(iYear) - result.WOP_Charge_ByYear.ValueElement(iYear))) * FENTATIA_Percentage

        Next iYear

        'In the output form we need to use the correct single premium value.
        result.SinglePremium = quote.SinglePremium

        Return result

    End Function

    Private Function Recalculate_DecreasedBenefit_RP(ByVal quote As Quote) As Decimal

        Dim dCalcFund, dCalcPerc, dLastFund As Double
        Dim dDesiredThreshold, dDesiredFund, dMiddleFund As Double
        Dim dDesiredPerc, dLastPerc As Double
        Dim prevPercentIsbelowMin, prevFundIsbelowMin As Double
        Dim Result As Result
        Dim QuoteTemp As Quote

        ' All trials run on a clone at the guaranteed growth rate. The search varies
        ' BenefitActive_SumAssured, which the returned value replaces on the caller's quote.
        QuoteTemp = quote.Clone

        ' The requested BU sum assured is the upper start point. The ratio target is 0.49 with BU
        ' and 0.4 otherwise.
        dDesiredFund = quote.Benefits.BU_SumAssured
        dDesiredPerc = 0

        If HasBUBenefit = True Then dDesiredThreshold = 0.49 Else dDesiredThreshold = 0.4

        QuoteTemp.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        QuoteTemp.GrossGrowthRate = GrowthRates.GuaranteedGrowthRate.GrossRate(QuoteTemp.FundManagementCharge)
        QuoteTemp.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.NetRate(QuoteTemp.FundManagementCharge)

        ' The lower start point is GetBenefitActiveToMinimum: 100 with BU, 0 otherwise.
        QuoteTemp.Benefits.BenefitActive_SumAssured = CDbl(GetBenefitActiveToMinimum(QuoteTemp))

        Result = FundCalculation_RegularPremium(QuoteTemp)
        Result.SetPremiumRatioValues(quote.FrequencyInternal)

        ' prevFundIsbelowMin holds the lower benefit and prevPercentIsbelowMin holds the fund
        ' value at term for it, not a percentage. dLastFund is half the total premiums and
        ' dLastPerc is the charge ratio at that benefit.
        prevFundIsbelowMin = QuoteTemp.Benefits.BenefitActive_SumAssured
        prevPercentIsbelowMin = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
        dLastFund = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5
        dLastPerc = CDbl(Result.MaxPremiumChargeRatio)

        ' Not(Not A AndAlso V) reduces to A OrElse Not V: set when the fund at term times 2 is
        ' below total premiums, or when the charge ratio fails. Both flags get the same value.
        _Tests.IsBenefitExceedsMax = Not (Not (prevPercentIsbelowMin * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths)) AndAlso Result.IsChargePremiumRatioValid = True)
        _Tests.IsMinimumInvoked = Not (Not (prevPercentIsbelowMin * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths)) AndAlso Result.IsChargePremiumRatioValid = True)
        If Not (_Tests.IsBenefitExceedsMax = True And Result.IsChargePremiumRatioValid = True) Or Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm) * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) Then
            Result.Clear()
            ' Retries at the full requested benefit. If that also fails the ratio test, the search
            ' below moves between the last passing and the last failing benefit.
            QuoteTemp.Benefits.BenefitActive_SumAssured = dDesiredFund
            Result = FundCalculation_RegularPremium(QuoteTemp)

            Result.SetPremiumRatioValues(quote.FrequencyInternal)

            dMiddleFund = dDesiredFund
            dCalcFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
            dCalcPerc = CDbl(Result.MaxPremiumChargeRatio)


            If Result.IsChargePremiumRatioValid = False Then
                ' Stops when the squared gap between ratio and threshold is at or below 1e-11, so
                ' the ratio ends within about 3.2e-6 of it.
                Do While (CDbl(Result.MaxPremiumChargeRatio) - dDesiredThreshold) ^ 2 > 0.00000000001

                    ' Interpolates the benefit on the charge ratio toward the threshold. From 100
                    ' at 0.30 and 1000 at 0.60, a 0.49 target gives 100 + 0.19 / 0.30 * 900 = 670.
                    QuoteTemp.Benefits.BenefitActive_SumAssured = prevFundIsbelowMin + (dDesiredThreshold - dLastPerc) / (dCalcPerc - dLastPerc) * (dMiddleFund - prevFundIsbelowMin)

                    Result = FundCalculation_RegularPremium(QuoteTemp)
                    Result.SetPremiumRatioValues(quote.FrequencyInternal)
                    ' A failing trial becomes the new upper benefit and a passing one the new
                    ' lower benefit, keeping the threshold bracketed.
                    If Result.IsChargePremiumRatioValid = False Then
                        dMiddleFund = QuoteTemp.Benefits.BenefitActive_SumAssured
                        dCalcFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                        dCalcPerc = CDbl(Result.MaxPremiumChargeRatio)
                    Else
                        prevFundIsbelowMin = QuoteTemp.Benefits.BenefitActive_SumAssured
                        prevPercentIsbelowMin = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                        dLastPerc = CDbl(Result.MaxPremiumChargeRatio)

                    End If

                Loop



            End If

            ' A second search runs when the fund at term is still under half the premiums. It
            ' interpolates on the fund value toward half the total premiums, starting from the
            ' minimum benefit.
            If Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm) * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) Then
                dMiddleFund = QuoteTemp.Benefits.BenefitActive_SumAssured
                dCalcFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)

                prevFundIsbelowMin = CDbl(GetBenefitActiveToMinimum(QuoteTemp))

                ' If the benefit already sits at the minimum, no smaller benefit is tried and the
                ' result is 0.
                If dMiddleFund <> prevFundIsbelowMin Then

                    QuoteTemp.Benefits.BenefitActive_SumAssured = prevFundIsbelowMin

                    Result = FundCalculation_RegularPremium(QuoteTemp)

                    Result.SetPremiumRatioValues(quote.FrequencyInternal)

                    prevFundIsbelowMin = QuoteTemp.Benefits.BenefitActive_SumAssured

                    prevPercentIsbelowMin = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)

                    dLastFund = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5

                    ' The loop continues until the fund at term times 2 reaches the total
                    ' premiums, and has no iteration limit.
                    Do While Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm) * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths)

                        Result.Clear()

                        QuoteTemp.Benefits.BenefitActive_SumAssured = prevFundIsbelowMin + (dMiddleFund - prevFundIsbelowMin) * (dLastFund - prevPercentIsbelowMin) / (dCalcFund - prevPercentIsbelowMin)

                        Result = FundCalculation_RegularPremium(QuoteTemp)
                        Result.SetPremiumRatioValues(quote.FrequencyInternal)

                        If Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm) * 2 < Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) Then

                            dMiddleFund = QuoteTemp.Benefits.BenefitActive_SumAssured
                            dCalcFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                            dCalcPerc = CDbl(Result.MaxPremiumChargeRatio)

                        Else
                            prevFundIsbelowMin = QuoteTemp.Benefits.BenefitActive_SumAssured
                            prevPercentIsbelowMin = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                            dLastPerc = CDbl(Result.MaxPremiumChargeRatio)

                        End If

                    Loop

                Else
                    QuoteTemp.Benefits.BenefitActive_SumAssured = 0

                End If

            End If

        Else
            QuoteTemp.Benefits.BenefitActive_SumAssured = 0
        End If

        ' Truncated toward zero, so 670.8 becomes 670.
        Recalculate_DecreasedBenefit_RP = CDec(Math.Truncate(QuoteTemp.Benefits.BenefitActive_SumAssured))

    End Function

    Private Function Recalculate_DecreasedBenefit(ByRef quote As Quote) As Double

        Select Case quote.PremiumType

            Case PremiumType.RegularPremium
                ' Only regular premiums are recalculated; for a single premium the quote is left
                ' unchanged.
                quote.Benefits.BenefitActive_SumAssured = Convert.ToDouble(Recalculate_DecreasedBenefit_RP(quote))

            Case PremiumType.SinglePremium

        End Select

    End Function

    Private Function Recalculate_Increased_RP(ByVal quote As Quote) As Double

        Dim dCalcFund, dCalcPerc, dLastFund As Double
        Dim dDesiredFund, dMiddleFund As Double
        Dim dLastPerc As Double
        Dim Result As Result
        Dim QuoteTemp As Quote
        Dim dInitialValue As Double
        Dim iIterations As Integer

        'Need to create a new, temporary Quote variable to protect the original

        QuoteTemp = quote.Clone
        ' The trials run on a clone at the guaranteed rate, so the caller's premium changes only
        ' through the returned value.
        dInitialValue = 0
        iIterations = 0
        QuoteTemp.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        QuoteTemp.GrossGrowthRate = GrowthRates.GuaranteedGrowthRate.GrossRate(QuoteTemp.FundManagementCharge)
        QuoteTemp.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.NetRate(QuoteTemp.FundManagementCharge)

        ' The upper probe is 600000 spread over FrequencyInternal payments, for example 50000 with
        ' 12.
        QuoteTemp.RegularPremium = CDbl(CDec(600000 / quote.FrequencyInternal))

        Result = FundCalculation_RegularPremium(QuoteTemp)  'At 2 X contribution level, using guaranteed Growth

        dDesiredFund = QuoteTemp.RegularPremium
        dMiddleFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)

        dLastFund = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5

        ' Both flags are set when even the upper probe leaves the fund at term below half the
        ' premiums.
        _Tests.IsBenefitExceedsMax = (dMiddleFund < dLastFund)
        _Tests.IsMaximumInvoked = (dMiddleFund < dLastFund)

        Result.SetPremiumRatioValues(QuoteTemp.FrequencyInternal)

        ' If the upper probe fails on fund value but passes the charge-ratio test, the search is
        ' skipped and the premium becomes 0.
        If Not (_Tests.IsBenefitExceedsMax = True And Result.IsChargePremiumRatioValid = True) Then
            Result.Clear()

            ' The lower end is the quote's current premium, which failed the test in
            ' IsRecalculationRequired.
            QuoteTemp.RegularPremium = quote.RegularPremium
            Result = FundCalculation_RegularPremium(QuoteTemp)

            dCalcFund = QuoteTemp.RegularPremium
            dCalcPerc = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
            dLastPerc = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5

            ' Iterates until the upper and lower premiums are within 0.01 of each other.
            Do While dDesiredFund - dCalcFund > 0.01

                iIterations = iIterations + 1

                ' The next trial is placed between the ends using the change in half total
                ' premiums over the change in fund value at term across the bracket.
                QuoteTemp.RegularPremium = CDbl(CDec(dCalcFund + ((dDesiredFund - dCalcFund) * (dLastFund - dLastPerc) / (dMiddleFund - dCalcPerc))))

                Result = FundCalculation_RegularPremium(QuoteTemp)
                Result.SetPremiumRatioValues(QuoteTemp.FrequencyInternal)

                ' A trial that fails either test raises the lower end; a passing trial lowers the
                ' upper end.
                If Result.IsChargePremiumRatioValid = False Or Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm) * 2 < Result.RP_SOP_ByMonth.ValueElement(QuoteTemp.PolicyTermInMonths) Then

                    dCalcFund = QuoteTemp.RegularPremium
                    dCalcPerc = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                    dLastPerc = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5
                Else
                    dDesiredFund = QuoteTemp.RegularPremium
                    dMiddleFund = Result.RP_FundValue_ByYear(QuoteTemp.PolicyTerm)
                    dLastFund = Result.RP_SOP_ByMonth.ValueElement(Result.PolicyTermInMonths) * 0.5
                End If
            Loop
        Else
            ' This 0 becomes the caller's regular premium through Recalculate_IncreasedPremuim.
            QuoteTemp.RegularPremium = 0
        End If

        ' The last trial premium goes through DecimalCeiling with 0 places.
        Recalculate_Increased_RP = DecimalCeiling(QuoteTemp.RegularPremium, 0)

    End Function

    ''' <summary>
    ''' Caclculate the minimum amount accordingly to GNR who calculates the minimum
    ''' premiums differently from other products.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetBenefitActiveToMinimum(ByRef quote As Quote) As Decimal
        ' The minimum benefit is 100 with BU and 0 otherwise. The quote is not changed despite
        ' being passed ByRef.
        Dim item As Decimal = 0
        If quote.Benefits.HasBU Then item = 100L

        Return item
    End Function

    ''' <summary>
    ''' Performs the respective recalculation when the premium is increased.
    ''' </summary>
    ''' <remarks>If this method is invoked by an increase in the benefit, the <i>RecalculationMode</i> value of 
    ''' the quote has to be <b>PremiumIncrease</b> before calling.</remarks>
    Private Sub Recalculate_IncreasedPremuim(ByRef quote As Quote)

        ' Only regular premiums are raised, and the result is written to the caller's quote;
        ' single premiums are left unchanged.
        Select Case quote.PremiumType

            Case PremiumType.RegularPremium
                quote.RegularPremium = Recalculate_Increased_RP(quote)

            Case PremiumType.SinglePremium

        End Select

    End Sub

    Private Function IsRecalculationRequired(ByVal testquote As Quote) As Boolean

        ' Tests at the guaranteed growth rate by writing that rate into the quote passed in.
        testquote.GrowthRateIndex = GrowthRates.GuaranteedGrowthRateIndex
        testquote.NetGrowthRate = GrowthRates.GuaranteedGrowthRate.NetRate(testquote.FundManagementCharge)
        testquote.GrossGrowthRate = GrowthRates.GuaranteedGrowthRate.GrossRate(testquote.FundManagementCharge)

        Dim bResult As Boolean = False

        ' With no activated benefits no recalculation is ever required.
        If testquote.Benefits.NoOfBenefitsActivated > 0 Then

            Dim tempResult As Result

            Select Case testquote.PremiumType
                Case PremiumType.RegularPremium

                    tempResult = FundCalculation_RegularPremium(testquote)

                    tempResult.SetPremiumRatioValues(testquote.FrequencyInternal)

                    ' Required when the fund at term times 2 is below total premiums, or when the
                    ' charge ratio fails, because Not(Not A AndAlso V) = False reduces to A Or Not
                    ' V.
                    bResult = (Not (tempResult.RP_FundValue_ByYear(testquote.PolicyTerm) * 2 <
                                         tempResult.RP_SOP_ByMonth.ValueElement(testquote.PolicyTermInMonths)) AndAlso tempResult.
                                    IsChargePremiumRatioValid = True) = False

                Case PremiumType.SinglePremium

                    tempResult = FundCalculation_SinglePremium(testquote, New Result)

                    ' A single premium is required to be recalculated when its fund at term is
                    ' under half of SinglePremiumValue.
                    bResult = (tempResult.SP_FundValue_ByYear(testquote.PolicyTerm) * 2 < testquote.SinglePremiumValue)

            End Select
        End If

        Return bResult
    End Function

    Private Function RecalculationProcess(ByRef quote As Quote) As Double
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpLog As Stopwatch = Stopwatch.StartNew

        Try

            If IsRecalculationRequired(quote) Then

                ' PremiumIncrease raises the premium; every other mode reduces the benefit. Either
                ' way the recalculation flag is set.
                If quote.RecalculationMode = SyraNor.Quotes.DataAccess.Enumerators.RecalculationMode.PremiumIncrease Then

                    _Tests.IsRecalculationInvoked = True
                    Recalculate_IncreasedPremuim(quote)

                Else
                    _Tests.IsRecalculationInvoked = True
                    Recalculate_DecreasedBenefit(quote)

                End If

            End If
        Finally
            stpLog.Stop()
            log.Info(String.Format("Perfstats : SUB_CALC_TIME, GNR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), stpLog.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Function

#End Region

#Region " FINAL VALUES "

    Private Sub Calculate_FinalValues(ByRef StandardResult As Results, ByVal LevelResults As Results)

        Dim iIndex, iGuarIndex As Integer
        Dim dTempMaturityValue As Double
        Dim dNonGuarGAF As Double

        ''Get the variables assigned in a temporary array
        iIndex = GrowthRates.DefaultGrowthRateIndex
        ' StandardResult is _Results here. LevelResults is either a separate zero-indexation set
        ' or, when CalculateWithZeroIndexation did not recompute, that same object.
        iGuarIndex = GrowthRates.GuaranteedGrowthRateIndex
        dNonGuarGAF = 0

        Dim RegularAnnuityFactorWithExpenses, RegularAnnuityFactorIndWithExpenses, dSpecialFactor, dSpecialFactorzeroindexation As Double
        Dim dSVTemp As Double

        ' The projected factors use the annuity interest rate: the level factor passes 0 and the
        ' indexed factor 0.01 in the same position, matching Calculate_RetirementFund.
        RegularAnnuityFactorWithExpenses = _Rates.objMortailityRates_Projected.CalculateAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0, _Quote.GuaranteedPeriod, 0)
        RegularAnnuityFactorIndWithExpenses = _Rates.objMortailityRates_Projected.CalculateAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, Rates.AnnuityInterestRate, 1, 0.01, _Quote.GuaranteedPeriod, 0)

        ' The basic factors pass dNonGuarGAF, which is 0, as interest. One uses the quote's
        ' guaranteed period and the other uses 0.
        dSpecialFactor = _Rates.objMortailityRates_Basic.CalcAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, dNonGuarGAF, 0.5, 0, _Quote.GuaranteedPeriod, 0)
        dSpecialFactorzeroindexation = _Rates.objMortailityRates_Basic.CalcAnnuityFactor(_Quote.AgeAtRetirement, _Quote.MaturityDate.Year, dNonGuarGAF, 0.5, 0, 0, 0)
        StandardResult.res(iIndex).g_dGAF = dSpecialFactor
        ' Per-10,000 figures go only on the default row, and GAF10K reads this one, so it must be
        ' set before the loop uses it.
        StandardResult.res(iIndex).dGAFPer10k = Round(CalcFinalAnnuity(10000, dSpecialFactor, False), 2)  ' (g_dRenewalExpns)


        '/******************************************************************************************/
        '/*                                     ADDED FOR Page 4 in PIL                          */
        '/*                                      notshown on page 4                            */
        'There the GAF-algo is also used - this if the case if we add for PIL
        '1.1 Scenario illustrations
        'Page 4 - Scenario 1 Maturity Values at growth rates
        'dGAFzeroPer10k value is given below in page-4 to know the fund value of zero indexation

        StandardResult.res(iIndex).dGAFzeroPer10k = Round(CalcFinalAnnuity(10000, dSpecialFactorzeroindexation, False), 2)
        ' The projected per-10,000 figures use the expense-included form, dividing by 1.015.
        StandardResult.res(iIndex).dAnnFactorLevelPer10k = CalcFinalAnnuity(10000, RegularAnnuityFactorWithExpenses, True)


        StandardResult.res(iIndex).dAnnFactorIndPer10k = CalcFinalAnnuity(10000, RegularAnnuityFactorIndWithExpenses, True)

        '/*****************************************************************************************/


        For i As Integer = 0 To GrowthRates.Count - 1
            ' This is computed before this row's FENTATIA values are floored below, so it does not
            ' include any raise made there.
            StandardResult.res(i).GAFPerMaturityValue = Math.Round(CalcFinalAnnuity(StandardResult.res(i).Total_SurrenderValue(_Quote.PolicyTerm), dSpecialFactor, False), 2)
            ' Zero-indexation series are copied by reference from LevelResults. When both sets are
            ' the same object, a row points at its own series.
            StandardResult.res(i).ZeroIndexation_RP_FENTATIAGuarSV_ByMonth = LevelResults.res(i).RP_FENTATIAGuarSV_ByMonth
            StandardResult.res(i).ZeroIndexation_RP_UWPSOP_ByMonth = LevelResults.res(i).RP_UWPSOP_ByMonth
            StandardResult.res(i).ZeroIndexation_SP_FENTATIAGuarSV_ByMonth = LevelResults.res(i).SP_FENTATIAGuarSV_ByMonth

            StandardResult.res(i).ZeroIndexation_UWPSOP_LessBenefitChargesByYear = LevelResults.res(i).UWPSOP_LessBenefitChargesByYear

            ' This is the guaranteed floor. For every growth rate, the FENTATIA fund at term is
            ' raised to at least the larger of two figures from the guaranteed-rate row: its
            ' return of premium or its FENTATIA fund. The surrender value and the guaranteed value
            ' at the term month are raised with it. The floor covers regular and single
            ' premiums, level and indexed results alike.
            dTempMaturityValue = MaxDouble(LevelResults.res(iGuarIndex).RP_ReturnOfPremium, LevelResults.res(iGuarIndex).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm))
            ' Each floor compares a row with the guaranteed row of the same set. When LevelResults
            ' is _Results, the level and standard floors raise the same rows twice to the same
            ' value.
            If LevelResults.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < dTempMaturityValue Then
                LevelResults.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                LevelResults.res(i).RP_FENTATIA_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                LevelResults.res(i).RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = dTempMaturityValue

            End If

            dTempMaturityValue = MaxDouble(LevelResults.res(iGuarIndex).SP_ReturnOfPremium, LevelResults.res(iGuarIndex).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm))
            If LevelResults.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < dTempMaturityValue Then
                LevelResults.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                LevelResults.res(i).SP_FENTATIA_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                LevelResults.res(i).SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = dTempMaturityValue

            End If

            dTempMaturityValue = MaxDouble(StandardResult.res(iGuarIndex).RP_ReturnOfPremium, StandardResult.res(iGuarIndex).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm))
            If StandardResult.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < dTempMaturityValue Then
                StandardResult.res(i).RP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                StandardResult.res(i).RP_FENTATIA_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                StandardResult.res(i).RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = dTempMaturityValue

            End If

            dTempMaturityValue = MaxDouble(StandardResult.res(iGuarIndex).SP_ReturnOfPremium, StandardResult.res(iGuarIndex).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm))
            If StandardResult.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) < dTempMaturityValue Then
                StandardResult.res(i).SP_FENTATIAFundValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                StandardResult.res(i).SP_FENTATIA_SurrenderValue_ByYear.ValueElement(_Quote.PolicyTerm) = dTempMaturityValue
                StandardResult.res(i).SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths) = dTempMaturityValue

            End If

            ' Level figures use LevelResults' surrender value at term after its floor; the index
            ' figures below use StandardResult's.
            dSVTemp = LevelResults.res(i).Total_SurrenderValue(_Quote.PolicyTerm)
            StandardResult.res(i).MaturityValue_Projected_PremiumLevel = dSVTemp
            StandardResult.res(i).Projected_AnnuityLevel_PremiumLevel = CalcFinalAnnuity(dSVTemp, RegularAnnuityFactorWithExpenses, True)
            StandardResult.res(i).Projected_AnnuityIndex_PremiumLevel = CalcFinalAnnuity(dSVTemp, RegularAnnuityFactorIndWithExpenses, True)
            StandardResult.res(i).GuaranteedAnnuity_PremiumLevel = CalcFinalAnnuity(dSVTemp, dSpecialFactor, False) 'changed dNonGuarGaf to dSpecialFactor

            dSVTemp = StandardResult.res(i).Total_SurrenderValue(_Quote.PolicyTerm)
            StandardResult.res(i).Projected_AnnuityLevel_PremiumIndex = CalcFinalAnnuity(dSVTemp, RegularAnnuityFactorWithExpenses, True)
            StandardResult.res(i).Projected_AnnuityIndex_PremiumIndex = CalcFinalAnnuity(dSVTemp, RegularAnnuityFactorIndWithExpenses, True)
            StandardResult.res(i).GuaranteedAnnuity_PremiumIndex = CalcFinalAnnuity(dSVTemp, dSpecialFactor, False) 'changed dNonGuarGaf to dSpecialFactor
            ' Scales the fund value at term by the default row's per-10,000 GAF and rounds to a
            ' whole number.
            StandardResult.res(i).Projected_AnnuityGAF_PremiumIndex = Math.Round(StandardResult.res(i).Total_FundValue(CType(iNumberOfYears, Integer)) / 10000 * GAF10K, 0)

        Next

        ' RIY is solved last, on the effective-cost row's fund value at term after the floors.
        StandardResult.RIY = GetRIY(FVArrays(CType(GrowthRates.EffectiveCostGrowthRateIndex, Short), CShort(iNumberOfYears)))

    End Sub


#End Region

#Region " Recursive Function "


    Private Function Do_Fund_Calculation(ByVal quote As Quote, ByVal Premium As Double, ByRef TargetFund As Double) As Double

        ' Writes the trial premium into the quote and returns the fund at term minus the target,
        ' so a negative value means the premium is too low.
        If quote.ContributionsKnown = enumContributionsType.enumREGULAR_UNKNOWN Then

            quote.RegularPremium = Premium

            Do_Fund_Calculation = FundCalculation_RegularPremium(quote).RP_FundValue_ByYear(quote.PolicyTerm) - TargetFund

        ElseIf quote.ContributionsKnown = enumContributionsType.enumSingle_UNKNOWN Then
            ' The single case writes SinglePremiumValue, which FundCalculation_SinglePremium
            ' reads.
            quote.SinglePremiumValue = Premium

            Do_Fund_Calculation = FundCalculation_SinglePremium(quote, New Result).SP_FundValue_ByYear(quote.PolicyTerm) - TargetFund

        End If


    End Function

    Private Function TargetVariablesGNR(ByVal quote As Quote) As Decimal
        Dim dY, dY0, dX0, dX1, dXnew, dYnew As Double
        Dim iCount As Integer
        Dim dTempTarget As Double
        ' Bounds are annual for regular premiums and are divided into per-payment amounts below.
        ' The minimum depends on the premium type and on BU and WOP.
        Dim dMinAmount As Decimal = MinAmountCalc()
        Dim dMaxAmount As Decimal = MaxAmountCalc()

        'Set Intrate on the actual Growth Rate
        quote.GrowthRateIndex = GrowthRates.GetGrowthRateIndex(quote.UserGrowthRate)
        ' Projects at the user's growth rate, not the default rate.
        quote.GrossGrowthRate = GrowthRates.GetGrowthRate(quote.GrowthRateIndex).GrossRate(quote.FundManagementCharge)
        quote.NetGrowthRate = GrowthRates.GetGrowthRate(quote.GrowthRateIndex).NetRate(quote.FundManagementCharge)

        ' With no target, the residual is the fund itself, so the search heads toward the premium
        ' giving a fund of 0 and the clamp below then applies.
        If quote.SelectedTermTarget + quote.dSelectedTermPensionTarget = 0 Then
            dTempTarget = 0
        ElseIf quote.SelectedTermTarget > 0 Then

            dTempTarget = Calculate_RetirementFund(quote)

        ElseIf quote.dSelectedTermPensionTarget > 0 Then
            dTempTarget = Calculate_RetirementFund(quote)
        Else
            dTempTarget = 0
        End If


        If quote.PremiumType = PremiumType.RegularPremium Then
            ' An annual minimum of 1200 with FrequencyInternal 12 gives a per-payment bound of
            ' 100.
            dX0 = Convert.ToDouble(dMinAmount / quote.FrequencyInternal)
            dX1 = Convert.ToDouble(dMaxAmount / quote.FrequencyInternal)
        ElseIf quote.PremiumType = PremiumType.SinglePremium Then
            dX0 = Convert.ToDouble(dMinAmount)
            dX1 = Convert.ToDouble(dMaxAmount)
        End If

        dY0 = Do_Fund_Calculation(quote, dX0, dTempTarget)
        dY = Do_Fund_Calculation(quote, dX1, dTempTarget)

        Do
            ' After 150 iterations the search stops and takes the larger end of the bracket.
            If iCount = 150 Then
                dXnew = MaxDouble(dX0, dX1)
                Exit Do
            End If

            ' False position: the secant through the two ends crosses zero at the next trial
            ' premium.
            dXnew = dX1 - dY * (dX1 - dX0) / (dY - dY0)

            dYnew = Do_Fund_Calculation(quote, dXnew, dTempTarget)

            ' A negative residual replaces the low end and any other replaces the high end.
            If dYnew < 0 Then
                dX0 = dXnew
                dY0 = dYnew
            Else
                dX1 = dXnew
                dY = dYnew
            End If

            iCount = iCount + 1

        Loop Until dYnew ^ 2 < 0.0001

        ' The bounds are reset because the search moved dX0 and dX1; the clamp must use the
        ' original limits.
        If quote.PremiumType = PremiumType.RegularPremium Then
            dX0 = Convert.ToDouble(dMinAmount / quote.FrequencyInternal)
            dX1 = Convert.ToDouble(dMaxAmount / quote.FrequencyInternal)
        ElseIf quote.PremiumType = PremiumType.SinglePremium Then
            dX0 = Convert.ToDouble(dMinAmount)
            dX1 = Convert.ToDouble(dMaxAmount)
        End If

        _Tests.IsMaximumInvoked = False
        _Tests.IsMinimumInvoked = False

        ' A solved premium of 80 against a minimum of 100 becomes 100 and sets IsMinimumInvoked.
        If dXnew < dX0 Then

            _Tests.IsMinimumInvoked = True
            dXnew = dX0

        ElseIf dXnew > dX1 Then

            _Tests.IsMaximumInvoked = True
            dXnew = dX1

        End If

        ' Rounded to 2 places.
        TargetVariablesGNR = CDec(System.Math.Round(dXnew, 2))


    End Function

    Private Function MinAmountCalc() As Decimal
        Dim dMinAmount As Decimal
        dMinAmount = CDec(0)

        ' Reads _Quote rather than a parameter. TargetVariablesGNR receives _Quote through
        ' Calculate_TargetValues, so both refer to the same quote.
        If _Quote.PremiumType = PremiumType.RegularPremium Then

            dMinAmount = 600

            ' BU outranks WOP: a quote with both gets 1200, and WOP alone gets 900.
            If _Quote.Benefits.HasBU Then

                dMinAmount = 1200

            ElseIf _Quote.Benefits.HasWOP Then

                dMinAmount = 900

            End If

        ElseIf _Quote.PremiumType = PremiumType.SinglePremium Then

            ' Single premiums have a minimum of 10000 with BU and 7000 otherwise. A quote of
            ' neither type gets 0.
            If _Quote.Benefits.HasBU Then

                dMinAmount = 10000

            Else

                dMinAmount = 7000

            End If

        End If

        Return dMinAmount
    End Function

    Private Function MaxAmountCalc() As Decimal
        Dim dMaxAmount As Decimal

        ' A quote of neither type gets 0 as its maximum.
        If _Quote.PremiumType = PremiumType.RegularPremium Then
            dMaxAmount = 600000
        ElseIf _Quote.PremiumType = PremiumType.SinglePremium Then
            dMaxAmount = 1000000
        End If
        Return dMaxAmount
    End Function

    Friend Function GEN_Regular_SOP(ByVal n As Integer) As Double

        Dim iIndex As Integer
        Dim RegularSOP As Double

        RegularSOP = 0

        ' Sums the first n years' per-payment premiums times FrequencyInternal. Premiums of 100,
        ' 110 and 121 with FrequencyInternal 12 give 3972 for n = 3.
        For iIndex = 0 To n - 1

            RegularSOP = RegularSOP + (DefaultResult.RP_Total_ByYear.ValueElement(iIndex) * _Quote.FrequencyInternal)

        Next iIndex
        GEN_Regular_SOP = RegularSOP
    End Function

    Private Sub CalculatePremiumRelatedValues(ByVal quote As Quote, ByRef result As Result)

        Dim BU_SumAssuredMapped As Integer
        Dim remainder As Integer

        ' When the term is not whole years, indexation stops one year earlier: at term minus 6
        ' instead of term minus 5.
        remainder = quote.PolicyTermInMonths Mod 12

        ''Arrays of the premium values initial values'
        If remainder = 0 Then 'This is new addition for the fix the missing last month premium

            BU_SumAssuredMapped = quote.PolicyTerm - 5

        Else

            BU_SumAssuredMapped = quote.PolicyTerm - 6

        End If

        ' Year 0 holds the starting premium both as its own tranche and as the running total.
        result.RP_Tranche_ByYear.ValueElement(0) = quote.RegularPremium 'Current Year'
        result.RP_Total_ByYear.ValueElement(0) = quote.RegularPremium 'Current Year'
        result.BU_SumAssured_ByYear.ValueElement(0) = quote.Benefits.BU_SumAssured
        For Yearcounter = 1 To quote.PolicyTerm

            ' Each indexed year adds a tranche of the previous total times dIndexation. With 100
            ' and 0.05, year 1 totals 105 and year 2 totals 110.25.
            If Yearcounter <= BU_SumAssuredMapped And Yearcounter < quote.PremiumTerm Then

                result.RP_Tranche_ByYear.ValueElement(Yearcounter) = result.RP_Total_ByYear.ValueElement(Yearcounter - 1) * quote.dIndexation
                result.RP_Total_ByYear.ValueElement(Yearcounter) = result.RP_Total_ByYear.ValueElement(Yearcounter - 1) + result.RP_Tranche_ByYear.ValueElement(Yearcounter)
                ' The year's BU sum-assured increase is the series' Sum times the pre-claim rate /
                ' 100 times 12, truncated, divided by 12 and rounded. A Sum of 1000 at rate 3
                ' gives 30.
                result.BU_SumAssured_ByYear.ValueElement(Yearcounter) = Math.Round(Int(result.BU_SumAssured_ByYear.Sum * Convert.ToDouble(EnumFunctions.ToRateValue(quote.Benefits.BU_PreClaimIndexation) / 100) * 12) / 12, 0, MidpointRounding.AwayFromZero)
            ElseIf Yearcounter < _Quote.PremiumTerm Then
                ' After indexation stops and before the premium term ends, the premium stays flat
                ' with no new tranche.
                result.RP_Tranche_ByYear.ValueElement(Yearcounter) = 0
                result.RP_Total_ByYear.ValueElement(Yearcounter) = result.RP_Total_ByYear.ValueElement(Yearcounter - 1)
                result.BU_SumAssured_ByYear.ValueElement(Yearcounter) = 0
            Else
                'Changing this setting to the not paying in the years after the premuim term - eg 10 years - 10% of original premuim after 65 instead of 2½
                result.RP_Tranche_ByYear.ValueElement(Yearcounter) = 0
                ' From the premium term on, no premium is paid.
                result.RP_Total_ByYear.ValueElement(Yearcounter) = 0
                result.BU_SumAssured_ByYear.ValueElement(Yearcounter) = 0
            End If

        Next Yearcounter


    End Sub

    ''' <summary>
    ''' This is a month-by-month projection of a regular-premium policy at the quote's current
    ''' growth rate. Each year's premium increase is its own tranche (iIndexSplit), with a
    ''' deallocation rate taken from that tranche's duration and remaining term. Within each
    ''' month the order is: allocate premiums, FENTATIA unit charge, admin fee, growth, bonuses, then
    ''' the year-end capture. Moving a step changes the balance each later charge applies to.
    ''' </summary>
    Private Function FundCalculation_RegularPremium(ByVal quote As Quote) As Result

        Dim dBenefitCharges As Double
        Dim iAge, iMonths As Integer
        Dim rs As ResultSetGroup
        Dim dFentatiaFract, dGrowth, dTemp1, PolicyFee, dTempAdminFee As Double
        Dim dBonusInYear As ResultSet
        Dim dBonusUL, dBonusFENTATIA, dBFPremVert As Double
        Dim iMonthCorrect As Integer
        Dim Result As New Result

        Result.GrowthRateIndex = quote.GrowthRateIndex  'Set result growth rate to index number passed
        Result.GrowthRate = quote.NetGrowthRate  'Intrates are passed as numbers so put them back in the Current state ( not running previous alloc)
        Result.PolicyTermInMonths = quote.PolicyTermInMonths

        Result.PolicyTerm = quote.PolicyTerm
        Result.PremiumTerm = quote.PremiumTerm
        Result.Frequency = quote.FrequencyInternal
        'Arrays of the premium values initial values'
        iMonths = 0
        rs = New ResultSetGroup
        Dim FundGrowth_ByMonth As ResultSet = New ResultSet
        Dim FundReduction_ByMonth As ResultSet = New ResultSet
        dBonusInYear = New ResultSet
        Dim trs2 As ResultSetGroup
        Dim Mbf As ResultSetGroup = New ResultSetGroup
        Dim BFSOP As ResultSetGroup = New ResultSetGroup
        trs2 = New ResultSetGroup
        Dim tempRs_RP_ULFundValue_ByYear, tempRs_RP_FENTATIAFundValue_ByYear, TotalFundValue_ByMonth, Mbf_ByMonth, BFSOP_ByMonth As ResultSet
        Dim intLoop As Integer
        Dim dTemp0, dBUcharge, dGrowthRisk, dWOPcharge As Double
        Dim Tranche_ByMonth As ResultSet = New ResultSet
        TotalFundValue_ByMonth = New ResultSet
        Mbf_ByMonth = New ResultSet
        BFSOP_ByMonth = New ResultSet
        tempRs_RP_FENTATIAFundValue_ByYear = New ResultSet
        tempRs_RP_ULFundValue_ByYear = New ResultSet
        Dim dMaturityBonus, dTotalFund, dFENTATIAFundValue As Double
        Dim iIndexSplit As Integer

        ' Months beyond whole years; 0 when the term is whole years.
        iMonthCorrect = quote.PolicyTermInMonths Mod 12
        CalculatePremiumRelatedValues(quote, Result)
        'Now define periodic rates depending on annum rates
        dGrowth = (1 + quote.NetGrowthRate) ^ (1 / 12) - 1                 '12/12
        ' Gross and net rates are turned into monthly compound rates. Only the net rate moves the
        ' fund balances.
        dGrowthRisk = (1 + quote.GrossGrowthRate) ^ (1 / 12) - 1                 '12/12
        'Amount of risk cost factor
        dFentatiaFract = (1 - quote.FundManagementCharge) ^ (1 / 12)


        For YearIndex = 1 To quote.PolicyTerm        'Resetting the variables for an annual cycle

            If YearIndex < (quote.PremiumTermInMonths \ 12) Then
                ' The policy fee is based on the year's premium while within the premium term.
                ' Later years use the last premium year: with a 120-month premium term, year 12
                ' uses RP_Total_ByYear(9).
                PolicyFee = Rates.CalculatePolicyFee(quote.FrequencyInternal, quote.PremiumTermInMonths \ 12, Result.RP_Total_ByYear.ValueElement(YearIndex - 1))
            Else
                PolicyFee = Rates.CalculatePolicyFee(quote.FrequencyInternal, quote.PremiumTermInMonths \ 12, Result.RP_Total_ByYear.ValueElement(quote.PremiumTermInMonths \ 12 - 1))
            End If

            iAge = quote.Client.AgeNext + YearIndex - 1
            'Reset extrapolation calculation fields'
            Result.RP_FundGrowthInYear.ValueElement(YearIndex) = 0
            ' The per-year accumulators are cleared at the start of each year, before the month
            ' loop adds to them.
            Result.RP_FundPercentReductionInYear.ValueElement(YearIndex) = 0
            Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) = 0
            'Calculate the charge for Buffer Unit, calculate VertEntry

            If quote.Benefits.HasBU Then
                ' The BU charge applies only while the age is within the BU ages. Each year adds
                ' its charge to the previous year's, so the charge covers every sum-assured layer
                ' so far.
                If quote.Benefits.BU_StartAge <= iAge And quote.Benefits.BU_EndAge >= iAge Then
                    Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) = _Rates.Calculate_BURate(YearIndex, quote.Benefits.BU_PercentAdd, quote.Benefits.BU_PerMilleAdd, quote.Benefits.BU_PerMilleDur) * (Result.BU_SumAssured_ByYear.ValueElement(YearIndex - 1) * 12) * (12 / quote.FrequencyInternal)
                    If (YearIndex > 1) Then Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) = Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) + Result.BU_Charge_ByYear.ValueElement(YearIndex - 2)

                    '/* An extra amount should be subtracted in the annual charge calculation at the beginning of the year when new children are added,
                    'over the regular premiums set up during last year.
                    'This solves the double charging. */
                    If quote.Benefits.BU_PerMilleDur = YearIndex - 1 Then
                        ' The correction applies only in the year after BU_PerMilleDur, and only
                        ' when BU_PerMilleDur is above 0.
                        If quote.Benefits.BU_PerMilleDur > 0 Then
                            Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) = Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) - Result.BU_SumAssured_ByYear.Sum(YearIndex - 2) * (quote.Benefits.BU_PerMilleAdd * 12) / (quote.FrequencyInternal * 1000)
                        End If
                    End If
                End If
            End If


            If quote.Benefits.HasWOP Then
                ' WOP is charged on the year's tranche while within the WOP end age and the
                ' premium term, and is layered onto the previous year's charge like BU.
                If iAge <= quote.WOPEndAge And YearIndex <= quote.PremiumTerm Then
                    Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1) = _Rates.Calculate_WOPRate(quote.Benefits.HasWOP, YearIndex - 1, _Quote.Benefits.WOPPercentAdd) * (Result.RP_Tranche_ByYear.ValueElement(YearIndex - 1) * 12)
                    If YearIndex > 1 Then Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1) = Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1) + Result.WOP_Charge_ByYear.ValueElement(YearIndex - 2)
                End If

            End If


            'Results for PerformChanges, months are considered separately annual assumptions are applied as the average

            For ix = 1 To 12
                ' Months past the term are skipped, so a partial last year stops at the term
                ' month.
                iMonths = ((YearIndex - 1) * 12) + ix

                Mbf_ByMonth.ValueElement(iMonths) = 0

                If iMonths <= quote.PolicyTermInMonths Then

                    ' Each year's increase is its own tranche. Its deallocation rate uses its
                    ' duration (YearIndex - iIndexSplit) and the premium term left to it.
                    For iIndexSplit = 0 To YearIndex - 1

                        FundGrowth_ByMonth.ValueElement(0) = 0
                        FundReduction_ByMonth.ValueElement(0) = 0
                        If YearIndex > quote.PremiumTerm Then

                            Mbf(YearIndex - 1).ValueElement(iIndexSplit) = 0
                            Result.RP_InitailCostsInYear.ValueElement(YearIndex - 1) = 0
                            Result.RP_BidOffer.ValueElement(YearIndex) = 0
                        Else

                            rs(YearIndex - 1).ValueElement(iIndexSplit) = Rates.GetDeallocationRate("RP", YearIndex - iIndexSplit, quote.PremiumTerm - iIndexSplit, quote.RegularPremium * quote.FrequencyInternal, quote.CommissionOption)

                            ' Member transaction cost of allocation as a result of assumed additional premium
                            dTemp0 = 1 - Rates.GetDeallocationRate("RP", 6, quote.PremiumTerm - iIndexSplit, quote.RegularPremium * quote.FrequencyInternal, quote.CommissionOption)

                            ' The initial cost of a tranche is the excess of the duration-6
                            ' allocation over its own allocation, floored at 0. With 0.97 against
                            ' 0.80 on 100, it is 17.
                            dMaturityBonus = 0
                            dTemp1 = 0

                            ' Premiums are allocated only in payment months. Other months run
                            ' charges and growth on the existing balance.
                            If HasMonthPremium(ix, quote.FrequencyInternal) Then

                                If YearIndex < 11 Then

                                    Result.RP_Year6Allocation.ValueElement(YearIndex) = (Result.RP_Total_ByYear.ValueElement(iIndexSplit) - Result.BU_Charge_ByYear.ValueElement(0) - Result.WOP_Charge_ByYear.ValueElement(0)) * (1 - dTemp0 - 0.05)

                                End If

                                ' Benefit charges are taken from tranche 0 onward, and each
                                ' tranche absorbs what it can. Charges of 30 over tranches of 20
                                ' and 15 leave net premiums of 0 and 5.
                                If iIndexSplit = 0 Then
                                    dBenefitCharges = Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) + Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1)
                                End If

                                BFSOP(iMonths).ValueElement(iIndexSplit) = MaxDouble(Result.RP_Tranche_ByYear.ValueElement(iIndexSplit) - dBenefitCharges, 0#)

                                Mbf(iMonths).ValueElement(iIndexSplit) = BFSOP(iMonths).ValueElement(iIndexSplit) * (1 - rs(YearIndex - 1).ValueElement(iIndexSplit))
                                trs2(iMonths).ValueElement(iIndexSplit) = MaxDouble(Result.RP_Tranche_ByYear.ValueElement(iIndexSplit), 0)

                                dTemp1 = MaxDouble(BFSOP(iMonths).ValueElement(iIndexSplit) * (dTemp0 - (1 - rs(YearIndex - 1).ValueElement(iIndexSplit))), 0#)

                                Result.RP_InitailCostsInYear.ValueElement(YearIndex - 1) = Result.RP_InitailCostsInYear.ValueElement(YearIndex - 1) + dTemp1

                                dBenefitCharges = MaxDouble(dBenefitCharges - Result.RP_Tranche_ByYear.ValueElement(iIndexSplit), 0#)

                                ' A running total of gross tranche premiums over the whole
                                ' projection. It is never reset, so RP_SOP_ByMonth holds
                                ' cumulative premiums.
                                dBFPremVert += Result.RP_Tranche_ByYear.ValueElement(iIndexSplit)

                                Result.RP_BidOffer.ValueElement(YearIndex) = Result.RP_BidOffer.ValueElement(YearIndex) + BFSOP(iMonths).ValueElement(iIndexSplit) * (1 - Rates.BidOfferSpread)

                            End If

                        End If

                        Result.RP_UWPSOP_ByMonth.ValueElement(iMonths) = dBFPremVert * quote.FENTATIA_Decimal
                        Result.RP_SOP_ByMonth.ValueElement(iMonths) = dBFPremVert

                        BFSOP_ByMonth.ValueElement(iMonths) = BFSOP_ByMonth.ValueElement(iMonths) + BFSOP(iMonths).ValueElement(iIndexSplit)
                        Mbf_ByMonth.ValueElement(iMonths) = Mbf_ByMonth.ValueElement(iMonths) + Mbf(iMonths).ValueElement(iIndexSplit)
                        Tranche_ByMonth.ValueElement(iMonths) = Tranche_ByMonth.ValueElement(iMonths) + Result.RP_Tranche_ByYear.ValueElement(iIndexSplit)

                    Next

                    ' The year's initial costs as a ratio of the year's annual premium net of BU
                    ' and WOP charges.
                    Result.initalCostsOverPremium.ValueElement(YearIndex - 1) = Result.RP_InitailCostsInYear.ValueElement(YearIndex - 1) / ((Result.RP_Total_ByYear.ValueElement(YearIndex - 1) - Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) - Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1)) * quote.FrequencyInternal)

                    'Put an entry in the Fentatia when FENTATIA % is 90% allocated in FENTATIA and 10% allocated to ULp'
                    'the FENTATIA must take relations between ul to fentatia into consideration'

                    Result.UWPsplitPercentage.ValueElement(iMonths) = quote.FENTATIA_Decimal

                    ' The FENTATIA share of the fund is taken from last month's balances and used
                    ' below to split the admin fee.
                    If tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths - 1) > 0 And tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths - 1) > 0 Then

                        ' The FENTATIA share is taken from last month's closing balances, before
                        ' this month's allocation.
                        Result.UWPsplitPercentage.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths - 1) / TotalFundValue_ByMonth.ValueElement(iMonths - 1)

                    ElseIf tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths - 1) > 0 Then

                        Result.UWPsplitPercentage.ValueElement(iMonths) = 1

                    End If

                    'END Put an entry in the Fentatia when FENTATIA % is 90% allocated in FENTATIA and 10% allocated to ULp'

                    tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths - 1) + Mbf_ByMonth.ValueElement(iMonths) * quote.FENTATIA_Decimal
                    ' The month's allocated premium is split by FENTATIA_Decimal: 95 allocated at
                    ' 0.6 puts 57 in FENTATIA and 38 in UL.
                    tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths - 1) + Mbf_ByMonth.ValueElement(iMonths) * (1 - quote.FENTATIA_Decimal)

                    If Tranche_ByMonth.ValueElement(iMonths) > 0 Then
                        ' Renewal cost is the unallocated part of each month's net premium. At the
                        ' year end the year's initial costs are subtracted and the remainder is
                        ' expressed against the net annual premium.
                        Result.RP_RenewalPremiumCost.ValueElement(YearIndex) = Result.RP_RenewalPremiumCost.ValueElement(YearIndex) + BFSOP_ByMonth.ValueElement(iMonths) - Mbf_ByMonth.ValueElement(iMonths)
                    End If

                    If ix = 12 Or iMonths = quote.PolicyTermInMonths Then
                        Result.RP_RenewalPremiumCost.ValueElement(YearIndex) = Result.RP_RenewalPremiumCost.ValueElement(YearIndex) - Result.RP_InitailCostsInYear.ValueElement(YearIndex - 1)
                        Result.RenewalCostOverPremium.ValueElement(YearIndex) = Result.RP_RenewalPremiumCost.ValueElement(YearIndex) / ((Result.RP_Total_ByYear.ValueElement(YearIndex - 1) - Result.BU_Charge_ByYear.ValueElement(YearIndex - 1) - Result.WOP_Charge_ByYear.ValueElement(YearIndex - 1)) * quote.FrequencyInternal)
                    End If

                    ' The unit charge falls only on the FENTATIA fund, after allocation and before
                    ' the admin fee.
                    Result.RP_FENTATIA_Charge_ByYear.ValueElement(YearIndex) = Result.RP_FENTATIA_Charge_ByYear.ValueElement(YearIndex) + (Rates.Monthly_Unit_Charge * tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths))
                    tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) - Rates.Monthly_Unit_Charge * tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths)

                    ' The policy fee is charged every projected month, whether or not a premium is
                    ' paid.
                    dTempAdminFee = PolicyFee
                    Result.RP_AdminFee.ValueElement(YearIndex) = Result.RP_AdminFee.ValueElement(YearIndex) + dTempAdminFee

                    ' The admin fee is split between the two funds by that FENTATIA share, so a
                    ' fund holding nothing pays nothing.
                    tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) - dTempAdminFee * Result.UWPsplitPercentage.ValueElement(iMonths)
                    ' The admin fee is split by last month's FENTATIA share: 10 at a share of 0.6
                    ' takes 6 from FENTATIA and 4 from UL.
                    tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) - dTempAdminFee * (1 - Result.UWPsplitPercentage.ValueElement(iMonths))

                    dTotalFund = MaxDouble(tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) + tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths), 0#)
                    dFENTATIAFundValue = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths)

                    ' When FENTATIA_Percentage is above 0, the return of premium builds up from
                    ' the FENTATIA share of each month's net premium.
                    If FENTATIA_Percentage > 0 Then
                        If tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) > 0 Then
                            Result.RP_ReturnOfPremium = (Result.RP_ReturnOfPremium + BFSOP_ByMonth.ValueElement(iMonths) * quote.FENTATIA_Decimal) * (tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) / dFENTATIAFundValue)
                        Else
                            Result.RP_ReturnOfPremium = Result.RP_ReturnOfPremium + BFSOP_ByMonth.ValueElement(iMonths) * quote.FENTATIA_Decimal
                        End If
                    End If

                    If FENTATIA_Percentage > 0 And iMonths <= _Quote.PolicyTermInMonths Then
                        Result.RP_SumOfRiders.ValueElement(iMonths) = trs2(iMonths).Sum - BFSOP_ByMonth.ValueElement(iMonths)
                        Result.UWPSOP_LessBenefitChargesByYear.ValueElement(iMonths) = Result.RP_UWPSOP_ByMonth.ValueElement(iMonths) - Result.RP_SumOfRiders.Sum * FENTATIA_Percentage / 100
                    End If

                    TotalFundValue_ByMonth.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) + tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths)

                    ' Growth at the gross rate and the management-charge reduction are worked out
                    ' on a separate total. They feed RP_FundGrowthInYear and
                    ' RP_FundPercentReductionInYear only, and the total is replaced after the
                    ' bonuses.
                    If TotalFundValue_ByMonth.ValueElement(iMonths) > 0 Then
                        FundGrowth_ByMonth.ValueElement(iMonths) = TotalFundValue_ByMonth.ValueElement(iMonths) * dGrowthRisk
                        Result.RP_FundGrowthInYear.ValueElement(YearIndex) = Result.RP_FundGrowthInYear.ValueElement(YearIndex) + FundGrowth_ByMonth.ValueElement(iMonths)
                        TotalFundValue_ByMonth.ValueElement(iMonths) = TotalFundValue_ByMonth.ValueElement(iMonths) + FundGrowth_ByMonth.ValueElement(iMonths)
                        FundReduction_ByMonth.ValueElement(iMonths) = TotalFundValue_ByMonth.ValueElement(iMonths) * (1 - dFentatiaFract)
                        Result.RP_FundPercentReductionInYear.ValueElement(YearIndex) = Result.RP_FundPercentReductionInYear.ValueElement(YearIndex) + FundReduction_ByMonth.ValueElement(iMonths)
                        TotalFundValue_ByMonth.ValueElement(iMonths) = TotalFundValue_ByMonth.ValueElement(iMonths) - FundReduction_ByMonth.ValueElement(iMonths)
                    End If

                    ' Net growth applies only to positive balances, as in the single-premium
                    ' projection.
                    If tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) > 0 Then tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) * (1 + dGrowth)
                    If tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) > 0 Then tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) * (1 + dGrowth)

                    ' The ongoing bonus falls on balances floored at 0. Only the first 12 policy
                    ' years are summed into dYear12OnGoingBonus.
                    dBonusFENTATIA = MaxDouble(tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths), 0#) * Rates.GetOnGoingBonus(iMonths, quote.PolicyTerm * 12, quote.FrequencyInternal, quote.RegularPremium)
                    dBonusUL = MaxDouble(tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths), 0#) * Rates.GetOnGoingBonus(iMonths, quote.PolicyTerm * 12, quote.FrequencyInternal, quote.RegularPremium)

                    If YearIndex <= 12 Then
                        dBonusInYear.ValueElement(YearIndex) = dBonusInYear.ValueElement(YearIndex) + dBonusFENTATIA + dBonusUL
                    End If

                    'Maturity Bonus will be applied to the existing fund value
                    dBonusFENTATIA = dBonusFENTATIA + tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) * Rates.GetMaturityBonus(iMonths, quote.PolicyTermInMonths)
                    ' The maturity bonus is added on top of the ongoing bonus, and is applied to
                    ' the balance as it stands, without a floor.
                    dBonusUL = dBonusUL + tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) * Rates.GetMaturityBonus(iMonths, quote.PolicyTermInMonths)

                    Result.BonusInYear.ValueElement(YearIndex) = dBonusFENTATIA + dBonusUL

                    tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) + dBonusFENTATIA
                    tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) = tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths) + dBonusUL
                    TotalFundValue_ByMonth.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths) + tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths)

                    ' Every month's FENTATIA value after bonuses is kept as its guaranteed
                    ' surrender value at this run's growth rate. Readers take these figures from
                    ' the guaranteed row.
                    Result.RP_FENTATIAGuarSV_ByMonth.ValueElement(iMonths) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths)

                    'Added code if term included in premiums.

                    If iMonthCorrect = 0 Then
                        intLoop = quote.PolicyTerm - YearIndex + 1
                    ElseIf quote.iAgeOrTerm = 0 Then
                        intLoop = CInt((quote.PolicyTermInMonths + 12 - quote.PolicyTermInMonths Mod 12 - (YearIndex - 1) * 12 - ix) / 12) + 1
                    End If

                    ' Year-end and term-month values are captured after bonuses. The surrender
                    ' values equal the fund values.
                    If ix = 12 Or iMonths = quote.PolicyTermInMonths Then

                        Result.RP_FENTATIAFundValue_ByYear.ValueElement(YearIndex) = tempRs_RP_FENTATIAFundValue_ByYear.ValueElement(iMonths)

                        Result.RP_FENTATIA_SurrenderValue_ByYear.ValueElement(YearIndex) = Result.RP_FENTATIAFundValue_ByYear.ValueElement(YearIndex)

                        Result.RP_ULFundValue_ByYear.ValueElement(YearIndex) = tempRs_RP_ULFundValue_ByYear.ValueElement(iMonths)
                        Result.RP_UL_SurrenderValue_ByYear.ValueElement(YearIndex) = Result.RP_ULFundValue_ByYear.ValueElement(YearIndex)

                        Result.RP_SurrenderPenalty.ValueElement(YearIndex) = Result.RP_FundValue_ByYear(YearIndex)

                        Result.UWPSOP_LessBenefitChargesByYear.ValueElement(YearIndex) = Result.RP_UWPSOP_ByMonth.ValueElement(iMonths) - (dBUcharge + dWOPcharge) * (FENTATIA_Percentage / 100)

                    End If

                End If

            Next ix

        Next YearIndex

        ' Summed after the loop, so a partial twelfth year contributes only its projected months.
        Result.dYear12OnGoingBonus = dBonusInYear.Sum

        FundCalculation_RegularPremium = Result

    End Function

#End Region

#Region " Support Functions "

    ''' <summary>
    ''' Premiums over the remaining term: 100 a payment, 12 payments a year, term 20 and s 5 give
    ''' 18000.
    ''' </summary>
    Private Function GetSumofPremiums(ByVal s As Integer, ByVal Prem As Decimal, ByVal Freq As Integer, ByVal PremTerm As Integer) As Decimal

        GetSumofPremiums = Prem * (PremTerm - s) * Freq

    End Function

    Private Function GetSPenYears(ByVal PremTerm As Double) As Double

        ' Bands by premium term: up to 17 gives 4, up to 20 gives 6, up to 25 gives 7. Beyond that
        ' it is the term minus 18, so 30 gives 12.
        If PremTerm <= 17 Then
            GetSPenYears = 4
        ElseIf PremTerm <= 20 Then
            GetSPenYears = 6
        ElseIf PremTerm <= 25 Then
            GetSPenYears = 7
        Else
            GetSPenYears = PremTerm - 18
        End If

    End Function

#End Region

#Region " Constructors/Destructors "

    Public Sub New()
        ' Nothing is read here. Rates load only in CalculateQuote, so GrowthRates lookups before a
        ' run depend on what the Rates constructor sets.
        _Rates = New Rates()
        _Results = New Results()
        _Quote = New Quote()
        _Tests = New Tests()

    End Sub

#End Region

#Region " Database Interface "

    Friend Sub CloseRatesDBConnection()

        ' Any error raised while closing is ignored, so RunCalcCode always reaches its logging.
        On Error Resume Next
        _Rates.RdRates.DataAccess.Close()

    End Sub

#End Region

#Region " ZERO INDEXATION CALCULATIONS "

    Private Function CalculateWithZeroIndexation() As Results

        Dim ZeroIndexationResults As New Results

        ' Recomputes only for regular premiums with Dynamic set. The clone has no premium
        ' increase, no pre-claim indexation, and a premium fixed at the default row's first-year
        ' figure.
        If _Quote.PremiumType = PremiumType.RegularPremium Then

            'If Annual Premium Increases or BU % Increase is zero then no need to calculate again!
            If _Quote.Dynamic <> 0 Then

                Dim ZeroIndexationQuote As Quote = _Quote.Clone()
                ZeroIndexationQuote.Dynamic = 0
                ZeroIndexationQuote.Benefits.BU_PreClaimIndexation = PreClaimIndexation.None

                ZeroIndexationQuote.RegularPremium = CDbl(CDec(DefaultResult.RP_Total_ByYear.ValueElement(0)))

                For index As Integer = 0 To GrowthRates.Count - 1
                    ZeroIndexationQuote.GrossGrowthRate = GrowthRates.GetGrowthRate(index).GrossRate(ZeroIndexationQuote.FundManagementCharge)
                    ZeroIndexationQuote.NetGrowthRate = GrowthRates.GetGrowthRate(index).NetRate(ZeroIndexationQuote.FundManagementCharge)
                    ZeroIndexationQuote.GrowthRateIndex = index
                    ' Rows are added in growth-rate order, so they line up with _Results for
                    ' Calculate_FinalValues.
                    ZeroIndexationResults.res.Add(FundCalculation_RegularPremium(ZeroIndexationQuote))
                Next
            Else

                ' Otherwise the live _Results object is returned, so the floors applied to
                ' LevelResults change the same rows.
                ZeroIndexationResults = _Results

            End If
        Else
            ZeroIndexationResults = _Results

        End If

        Return ZeroIndexationResults
    End Function

    Public ReadOnly Property ZeroIndexation_RegularUWPSOP(ByVal Year As Integer) As Double
        Get
            ' Year counts back from maturity, so with a 240-month term Year 2 reads month 216.
            Return DefaultResult.ZeroIndexation_RP_UWPSOP_ByMonth.ValueElement(_Quote.PolicyTermInMonths - Year * 12)
        End Get
    End Property

    Public ReadOnly Property ZeroIndexation_FundRateFENTATIAGuar(ByVal Year As Short) As Double

        Get

            ZeroIndexation_FundRateFENTATIAGuar = 0

            ' Chosen by premium type rather than by which premium is present, unlike
            ' FundRateFENTATIAGuar. The single value appears only for Year 0, and the regular
            ' value only from month 144 on.
            If _Quote.PremiumType = PremiumType.SinglePremium Then

                If (Year = 0) Then
                    ZeroIndexation_FundRateFENTATIAGuar = GuaranteedResult.ZeroIndexation_SP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths)
                End If

            ElseIf (_Quote.PolicyTermInMonths - (12 * Year)) >= 144 Then

                ZeroIndexation_FundRateFENTATIAGuar = GuaranteedResult.ZeroIndexation_RP_FENTATIAGuarSV_ByMonth.ValueElement(_Quote.PolicyTermInMonths - (12 * Year))

            End If

            ' Floored at 0, unlike FundRateFENTATIAGuar.
            ZeroIndexation_FundRateFENTATIAGuar = MaxDouble(ZeroIndexation_FundRateFENTATIAGuar, 0.0)

        End Get
    End Property

    Public ReadOnly Property ZeroIndexation_UWPSOP_LessBenefitChargesByYear(ByVal Year As Short) As Double

        Get

            ' Read from the guaranteed row at the month counted back from maturity.
            ZeroIndexation_UWPSOP_LessBenefitChargesByYear = GuaranteedResult.ZeroIndexation_UWPSOP_LessBenefitChargesByYear.ValueElement(_Quote.PolicyTermInMonths - (Year * 12))

        End Get

    End Property

    Public ReadOnly Property UWPSOP_LessBenefitChargesByYear(ByVal Year As Short) As Double

        Get

            UWPSOP_LessBenefitChargesByYear = GuaranteedResult.UWPSOP_LessBenefitChargesByYear.ValueElement(_Quote.PolicyTermInMonths - (Year * 12))

        End Get

    End Property

#End Region

#Region " Additional Properties "

    ''' <summary>
    ''' Kept in this field, not on the quote, unlike APM_Percentage, which forwards to
    ''' _Quote.APMPercentage.
    ''' </summary>
    Dim _AMP_Percentage As Integer
    Public Property AMP_Percentage() As Integer
        Get
            Return _AMP_Percentage
        End Get
        Set(ByVal value As Integer)
            _AMP_Percentage = value
        End Set
    End Property
#End Region

End Class

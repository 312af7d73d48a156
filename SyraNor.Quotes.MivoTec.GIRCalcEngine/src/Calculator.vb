' Projects a single-premium fund for a quote month by month under each growth rate in the rate
' set, and exposes the per-year results through properties and a fund-table recordset. Callers
' fill the input properties, which write straight into the quote object, and then call
' RunCalcCode. RunCalcCode prepares the quote and reads the rates. When contributions are
' SINGLE_UNKNOWN it solves the premium from a target pension, and it then runs
' FundCalculation_SinglePremium once for each growth-rate index. Before each run the quote's
' GrowthRateIndex, GrossGrowthRate, NetGrowthRate and Premium are rewritten, and the run stores
' its yearly figures in the results arrays under that index. Output properties and GetFundTable
' read those arrays, so they should be read after RunCalcCode finishes.
Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports SyraNor.Quotes.DataAccess
Imports log4net
Imports System.Windows.Forms

''' <summary>
''' Each instance owns one quote, one rate set, one result set and one set of test flags, all
''' created in New; the properties and calculation methods work through these objects, so an
''' instance carries the state of a single quote.
''' </summary>
Public Class Calculator

#Region "Private members"
    ''' <summary>
    ''' Rate tables plus the growth-rate set; the RatesDB properties store their values here before
    ''' CalculateQuote reads the rates in.
    ''' </summary>
    Private _rates As Rates
    ''' <summary>
    ''' Holds the inputs and also working values (growth-rate index, gross and net rates, premium)
    ''' that the calculation methods overwrite before each projection run.
    ''' </summary>
    Private _quote As Quote
    ''' <summary>
    ''' Filled by CalcPremSumAss with arrays indexed by (year, growth-rate index); CalcLifeRoutine
    ''' also stores the solved premium here in dMaximumCoverPrem.
    ''' </summary>
    Private _results As Results
    ''' <summary>
    ''' Records whether TargetVariables clamped the premium to its minimum or maximum; MinInvoked
    ''' and MaxInvoked read it back.
    ''' </summary>
    Private _tests As Tests
    ''' <summary>
    ''' Shared logger keyed to the declaring type; RunCalcCode writes entry, exit and timing lines
    ''' to it.
    ''' </summary>
    Protected Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region 'Private members

#Region "Properties"

    Public Property Cobe As String
        Get
            Return _quote.Cobe
        End Get
        Set(ByVal value As String)
            _quote.Cobe = value
        End Set
    End Property
    Public ReadOnly Property PolicyAdminFee() As Double
        Get
            Return Rates.AnnualPolicyFee
        End Get
    End Property
    ''' <summary>
    ''' Monthly share of the annual policy fee; an annual fee of 60 gives 5.
    ''' </summary>
    Public ReadOnly Property MonthlyAdminFee() As Double
        Get
            Return (Rates.AnnualPolicyFee / 12)
        End Get
    End Property
    ''' <summary>
    ''' Growth-rate set held by _rates; the projection compares the quote's index with its
    ''' DefaultGrowthRateIndex and EffectiveCostGrowthRateIndex to decide which figures to compute.
    ''' </summary>
    Public Property GrowthRates As ObtaTec.ClsGrowthRates
        Get
            Return _rates.objGrowthRates
        End Get
        Set(value As ObtaTec.ClsGrowthRates)
            _rates.objGrowthRates = value
        End Set
    End Property
    ''' <summary>
    ''' FundCalculation_SinglePremium writes the opening fund value here on every run, so after
    ''' CalcPremSumAss it reflects the last growth-rate index processed.
    ''' </summary>
    Public Property glbInitialFundValue() As Double
        Get
            Return _quote.InitialFundValue
        End Get
        Set(ByVal value As Double)
            _quote.InitialFundValue = value
        End Set
    End Property
#End Region 'Properties

    ''' <summary>
    ''' The premium is solved from the target pension and saved as dMaximumCoverPrem only for
    ''' SINGLE_UNKNOWN contributions, and CalcPremSumAss then uses it as the premium; for other
    ''' types nothing is stored here and the entered single premium is used.
    ''' </summary>
    Private Sub CalcLifeRoutine()

        If _quote.ContributionsKnown = Enumerators.ContributionType.SINGLE_UNKNOWN Then
            _results.dMaximumCoverPrem = TargetVariables()
        End If

    End Sub
    ''' <summary>
    ''' Runs the projection for the growth rate currently set on the quote. The opening fund is the
    ''' premium after the deallocation rate and the bid/offer spread. Each month the trailer fee,
    ''' the unit charge on the benefit base, the inflating policy fee and any income are deducted,
    ''' and growth net of the fund management fee is added. Yearly fund, surrender value, income,
    ''' benefit base and charges go into results under _quote.GrowthRateIndex. Both callers pass
    ''' _quote, so the field and the Quote parameter are the same object.
    ''' </summary>
    Private Function FundCalculation_SinglePremium(ByRef results As Results, ByVal Quote As Quote) As Double
        ' *****************************************************************************
        ' *
        ' * FUNCTION - FundCalculation_SinglePremium
        ' *
        ' * PURPOSE  - This function calculates the corresponding fund value of the
        ' *            single premium quote.
        ' *
        ' * INPUT    - results - The results to be filled in
        ' *            Quote - The quote being calculated
        ' *
        ' * OUTPUT   - Single Premium Fund at Maturity as double
        ' *****************************************************************************

        Dim lFundSum_FMC_full As ResultSet = New ResultSet()
        Dim lSinglePremiumSum As ResultSet = New ResultSet()
        Dim lSPremSharePolFee_FMC As ResultSet = New ResultSet()
        Dim lBonusSum_FMC As ResultSet = New ResultSet()
        Dim lSinglePremiumSum_FMC As ResultSet = New ResultSet()
        Dim lFundSum_FMC As ResultSet = New ResultSet()
        ' lMonthlyCharge(lYear) is the running fund value within year lYear; after the month loop
        ' it holds that year's closing fund, and index 0 holds the opening fund.
        Dim lMonthlyCharge As ResultSet = New ResultSet()
        Dim lSurrSingleFund_FMC As ResultSet = New ResultSet()
        Dim lDeferralTimeLine1 As ResultSet = New ResultSet()
        Dim lRegIncomeYearly As ResultSet = New ResultSet()

        Dim lYear As Integer
        Dim dMonthlyGrowthRate As Double
        Dim dMonthlyFundMgmtFee As Double
        Dim dMonthlyUnitCharge As Double
        Dim lMonth As Integer
        Dim dTimeToDeferral As Double
        Dim BidOfferCharge As Double
        Dim lMonthNoYearEndBase As Integer
        Dim dMonthlyFundFactor As Double
        Dim lYearEndBase As Integer
        Dim dAdminFee As Double
        Dim dReg_Income As Double

        Dim dMonthlyCharge As Double
        Dim ldTimeToDeferralDB As Double
        Dim lMgmtFeeData As ResultSet = New ResultSet()
        Dim dSPAnnualTrailerFee As Double
        Dim lSurrPenaltyAmt As ResultSet = New ResultSet()
        ' dTimeline(lYear) is the benefit base for year lYear; the unit charge and the income are
        ' calculated on it rather than on the fund.
        Dim dTimeline As ResultSet = New ResultSet()
        Dim dSinglePremFund As Double
        ' Counts policy months across all years starting from 1, so lFundSum_FMC_full(n) is the
        ' fund at the end of month n; GetRIY is given the entry for the last deferral month.
        Dim runningMonth As Integer


        runningMonth = 1
        ' NetGrowthRate is an annual rate already set for the current growth-rate index by
        ' TargetVariables or CalcPremSumAss; it is turned into monthly steps below.
        dMonthlyGrowthRate = _quote.NetGrowthRate

        'First element of the Single Premium Base array will contain the single 
        'premium amount

        results.Prem(0) = _quote.Premium

        'changed rate from surrender factor to deallocation rate
        dSinglePremFund = Rates.DeallotcationRate

        dSPAnnualTrailerFee = _rates.GetTrailerFee(Quote)

        dMonthlyFundMgmtFee = _rates.GetSP_FundMgmtFee(Quote)
        ' The unit charge becomes a monthly rate here, while the fund management fee stays annual
        ' because the formulas below take its twelfth root.
        dMonthlyUnitCharge = _rates.GetSP_UnitCharge(Quote) / 12

        ' dReg_Income is the monthly policy fee, inflated each year in the loop: an annual fee of
        ' 120 with 2% inflation deducts 10 a month in year 1 and 10 × 1.02² = 10.404 a month in
        ' year 3.
        dReg_Income = (Rates.AnnualPolicyFee / 12)

        ' Deferral in years, possibly fractional: 30 months gives 2.5. The term computed next is
        ' SharedFunctionality.MaxInteger of 30 and 91 minus age next birthday, so a client aged 65
        ' next birthday compares 26 with 30.
        dTimeToDeferral = Quote.DeferralPeriodInMonths / 12
        '************** Benefit base calculations *************************'
        'Calculate dynamicaly how many years supplemetn benefit base calculations should run'
        'Calculations goes to age 90, or last anniversary before age will reach 90years'
        Dim lMaxTermYears As Integer = SharedFunctionality.MaxInteger(30, 90 - Quote.client.AgeNextBirthday + 1)

        ' These factors are computed for the default growth rate only. The gross-up
        ' ((1+g)/(1−f))^(1/12)−1, followed by the (1−f)^(1/12) charge, nets to (1+g)^(1/12) a
        ' month. With g = 0.04 and f = 0.01, growth adds about 0.4114% and the charge keeps
        ' 0.999163, giving 1.003274 net. Other indices grow at (1+g)^(1/12) in the month loop with
        ' no fee split.
        If _quote.GrowthRateIndex = GrowthRates.DefaultGrowthRateIndex() Then
            dMonthlyFundFactor = Math.Pow((1 + dMonthlyGrowthRate) / (1 - dMonthlyFundMgmtFee), (1 / 12)) - 1
            dMonthlyCharge = Math.Pow((1 - dMonthlyFundMgmtFee), (1 / 12))
            ' Stored as a percentage to three places: 0.01 becomes 1.
            results.FundManagementPercentFee = Math.Round(dMonthlyFundMgmtFee * 100, 3)
        End If

        ' Opening fund is premium × deallocation rate × bid/offer spread, e.g. 100000 × 0.98 ×
        ' 0.95 = 93100; the initial cost reported later is the premium minus this value.
        lMonthlyCharge(0) = dSinglePremFund * results.Prem(0) * Rates.BidOfferSpread
        glbInitialFundValue = lMonthlyCharge(0)
        lYearEndBase = 0
        lSinglePremiumSum(0) = 0
        lSPremSharePolFee_FMC(0) = 0
        lSurrPenaltyAmt(0) = 0
        ' The benefit base starts at the opening fund; each later year's base is passed through
        ' MaxDouble with the previous year's base as one of the arguments.
        dTimeline(0) = lMonthlyCharge(0)

        'Loop for each Year starting from year 1
        For lYear = 1 To lMaxTermYears
            'To calculate the amount in a year after first year
            'The amount in the last month of the previous year is taken as opening 
            'value for the current year

            If lYear > lDeferralTimeLine1(lYearEndBase) Then
                ' At the start of each year the index-0 month sums are reset, this year's charge
                ' total and trailer amount are cleared, and the fund opens at last year's closing
                ' value.
                lSinglePremiumSum(0) = 0
                lSPremSharePolFee_FMC(0) = 0
                lFundSum_FMC(lYear) = 0
                lSurrPenaltyAmt(lYear) = 0
                lMonthlyCharge(lYear) = lMonthlyCharge(lYear - 1)

                'Benefit base calculations
                If ((lYear <= dTimeToDeferral + 1) And (lYear > 1)) Then
                    ' Years 2 to deferral+1 take MaxDouble of three values. The first is the bonus
                    ' roll-up base0 × (1 + rate × (year−1)). The second is base0 plus half the
                    ' fund's gain over base0, where the fund is still the opening value. The third
                    ' is last year's base. With base0 93100, rate 0.05, year 3 and an opening fund
                    ' of 110000, the first two are 102410 and 101550.
                    dTimeline(lYear) = SharedFunctionality.MaxDouble(dTimeline(0) * (1 + (Rates.DeferralBonusRate * (lYear - 1))), SharedFunctionality.MaxDouble(dTimeline(0) * (1 + 0.5 * (lMonthlyCharge(lYear) - dTimeline(0)) / dTimeline(0)), dTimeline(lYear - 1)))
                Else
                    ' Year 1 and the years after deferral+1 get no roll-up, only the half-gain
                    ' value against last year's base; in year 1 the opening fund equals base0, so
                    ' both arguments equal base0.
                    dTimeline(lYear) = SharedFunctionality.MaxDouble(dTimeline(0) * (1 + 0.5 * (lMonthlyCharge(lYear) - dTimeline(0)) / dTimeline(0)), dTimeline(lYear - 1))
                End If
                For lMonth = 1 To 12
                    ' Policy month number across the whole term: year 3, month 2 gives 26; the
                    ' month-indexed sets use it.
                    lMonthNoYearEndBase = ((lYear - 1) * 12 + lMonth)
                    ldTimeToDeferralDB = dTimeToDeferral * 12
                    ' Trailer amount for this month; it is overwritten each month, but it is also
                    ' added to the year's charge total below, so each month counts.
                    lSurrPenaltyAmt(lYear) = lMonthlyCharge(lYear) * dSPAnnualTrailerFee
                    lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - (lMonthlyCharge(lYear) * dSPAnnualTrailerFee)
                    ' The unit charge is taken on the benefit base, not on the fund.
                    lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - (dMonthlyUnitCharge * dTimeline(lYear))
                    lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - (dReg_Income * Math.Pow((1 + Rates.PolicyFeeInflation), (lYear - 1)))
                    lRegIncomeYearly(lYear) = 0
                    ' Income is paid once the month is past the deferral and the months since the
                    ' deferral ended, minus one, are a multiple of the frequency value. With 24
                    ' deferral months and a frequency value of 3, months 25, 28, 31 and so on pay,
                    ' each base × withdrawal rate × 3/12.
                    If (lMonthNoYearEndBase > ldTimeToDeferralDB) AndAlso (Modulus((lMonthNoYearEndBase - 1) - (dTimeToDeferral * 12), _quote.RegularIncome_Frequency) = 0) Then
                        lRegIncomeYearly(lMonthNoYearEndBase) = dTimeline(lYear) * (Rates.GetWithdrawalRate(Quote.AgeAttainedAtIncomeStartDate)) * CInt(_quote.RegularIncome_Frequency) / 12
                    End If

                    ' With a deferral, income leaves the fund before growth; with no deferral it
                    ' is deducted further down, after growth and charges. A deferral of 2.5 years
                    ' lets years 3 onward pass this test.
                    If (lYear > dTimeToDeferral) And (dTimeToDeferral > 0) Then
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - lRegIncomeYearly(lMonthNoYearEndBase)
                    End If

                    ' Growth indices other than the default grow at the monthly equivalent of the
                    ' net rate and record no separate growth or fee amounts.
                    If _quote.GrowthRateIndex <> GrowthRates.DefaultGrowthRateIndex Then
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear) * Math.Pow((1 + dMonthlyGrowthRate), (1 / 12))
                    Else ' // Single Premiums.. Otherwise
                        ' The month's growth comes from the grossed-up factor and is added to the
                        ' fund; the management fee is then taken from the grown fund, and both
                        ' amounts are summed per year.
                        lSinglePremiumSum(lMonthNoYearEndBase) = lMonthlyCharge(lYear) * dMonthlyFundFactor
                        lBonusSum_FMC(lYear) = lBonusSum_FMC(lYear) + lSinglePremiumSum(lMonthNoYearEndBase)
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear) + lSinglePremiumSum(lMonthNoYearEndBase)
                        lSPremSharePolFee_FMC(lMonthNoYearEndBase) = (lMonthlyCharge(lYear) * (1 - dMonthlyCharge))
                        lSinglePremiumSum_FMC(lYear) = lSinglePremiumSum_FMC(lYear) + lSPremSharePolFee_FMC(lMonthNoYearEndBase)
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - lSPremSharePolFee_FMC(lMonthNoYearEndBase)
                    End If

                    ' The month's charges are added to the year total: management fee, inflated
                    ' policy fee, unit charge and trailer amount; this total is reported as
                    ' dGuaranteeCharge.
                    If dTimeToDeferral > 0 Then
                        lFundSum_FMC(lYear) = lSPremSharePolFee_FMC(lMonthNoYearEndBase) + lFundSum_FMC(lYear) + dReg_Income * Math.Pow((1 + Rates.PolicyFeeInflation), (lYear - 1)) + dMonthlyUnitCharge * dTimeline(lYear) + lSurrPenaltyAmt(lYear)
                    ElseIf dTimeToDeferral = 0 Then
                        lFundSum_FMC(lYear) = lSPremSharePolFee_FMC(lMonthNoYearEndBase) + lFundSum_FMC(lYear) + dReg_Income * Math.Pow((1 + Rates.PolicyFeeInflation), (lYear - 1)) + dMonthlyUnitCharge * dTimeline(lYear) + lSurrPenaltyAmt(lYear)
                    End If
                    ' Income paid this month is summed into the year and reported as
                    ' dSP_RegIncomeInYear.
                    lMgmtFeeData(lYear) = lMgmtFeeData(lYear) + lRegIncomeYearly(lMonthNoYearEndBase)

                    ' The first income month is deferral months + 1 (month 25 for a 24-month
                    ' deferral); its payment is kept and reported as dFirstIncPayment.
                    If lMonthNoYearEndBase = ((dTimeToDeferral * 12) + 1) Then
                        dAdminFee = lRegIncomeYearly(lMonthNoYearEndBase)
                    End If

                    If dTimeToDeferral = 0 Then
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear) - lRegIncomeYearly(lMonthNoYearEndBase)
                    Else
                        lMonthlyCharge(lYear) = lMonthlyCharge(lYear)
                    End If
                    ' Records the month-end fund by running month for GetRIY.
                    lFundSum_FMC_full(runningMonth) = lMonthlyCharge(lYear)
                    runningMonth = runningMonth + 1
                Next lMonth

                ' Surrender factors apply in years 1 to 5 only, each as a share of the original
                ' premium: with a factor of 0.04, a premium of 100000 and a fund of 95000, the
                ' surrender value is 91000.
                If (lYear <= 5) Then
                    BidOfferCharge = Rates.SurrenderFactors(lYear)
                Else
                    BidOfferCharge = 0
                End If

                lSurrSingleFund_FMC(lYear) = lMonthlyCharge(lYear) - (BidOfferCharge * results.Prem(0))
            End If
        Next lYear

        ' dSinglePrem comes from SinglePremiumValue rather than Premium; GetRIY uses it as the
        ' invested amount.
        results.dSinglePrem = Quote.SinglePremiumValue ' Initial Single Premium to invest
        ' Set Maturity values here
        results.dFirstIncPayment(_quote.GrowthRateIndex) = dAdminFee
        ' Each year's figures go into the column for the current growth-rate index only, leaving
        ' the columns from other runs untouched.
        For lYear = 1 To lMaxTermYears
            results.dSingleSV(lYear, _quote.GrowthRateIndex) = lSurrSingleFund_FMC(lYear)
            ' Single Fund Value
            results.dSingleFund(lYear, _quote.GrowthRateIndex) = lMonthlyCharge(lYear)

            results.dSP_RegIncomeInYear(lYear, _quote.GrowthRateIndex) = lMgmtFeeData(lYear)

            results.dSP_BenefitBase(lYear, _quote.GrowthRateIndex) = dTimeline(lYear)

            ' Cost and yield figures are produced for the effective-cost growth index only. The
            ' RIY inputs do not depend on lYear, so recomputing it each year gives the same value.
            If (_quote.GrowthRateIndex = GrowthRates.EffectiveCostGrowthRateIndex) Then
                ' Initial cost is premium minus opening fund: 100000 − 93100 = 6900.
                If lYear = 1 Then
                    ' Initial Cost
                    results.dInitialCost(lYear) = (_quote.Premium - lMonthlyCharge(0))
                End If

                'Fund Management
                results.dManagementFee(lYear) = lSinglePremiumSum_FMC(lYear)
                results.dGuaranteeCharge(lYear) = lFundSum_FMC(lYear)
                results.GrossGrowthRate = CDbl(_quote.GrossGrowthRate)
                ' The yield is solved from the fund at the end of the last deferral month, e.g.
                ' month 120 for a 10-year deferral.
                results.RIY = Math.Round(GetRIY(lFundSum_FMC_full(Quote.DeferralPeriodInMonths), results, Quote), 2)

                ' Net growth in percent minus the solved yield, e.g. 4 − 2.35 = 1.65, rounded to
                ' two places with Decimal.Round's default midpoint-to-even rule; the next step
                ' adds the fund management fee percentage back.
                results.GrowthRatelessRIY = Decimal.Round(Convert.ToDecimal(_quote.NetGrowthRate * 100 - results.RIY), 2)
                results.RIYwithFMC = Decimal.Round(results.GrowthRatelessRIY + (Convert.ToDecimal(_rates.GetSP_FundMgmtFee(_quote)) * 100), 2)
            End If
        Next lYear
        'returning back the term year
        results.iTermYear = lMaxTermYears
        ' Returns the closing fund of the final term year; both callers in this class ignore it.
        dSinglePremFund = lMonthlyCharge(lMaxTermYears)
        Return dSinglePremFund
        ' *******************************************************************************************
        ' * Function Name    : FundCalculation_SinglePremium ( )
        ' *******************************************************************************************
    End Function

    ''' <summary>
    ''' Finds the annual rate that grows the single premium, paid in month 1 and compounded monthly
    ''' over the deferral months, into Matvalue. It searches by false position between −30% and +30%
    ''' and returns the rate in percent. A premium of 100000 over 120 months grows to 100000 ×
    ''' (1+r)^10, so a Matvalue of 148024 gives about 4.
    ''' </summary>
    Private Function GetRIY(ByVal Matvalue As Double, ByRef results As Results, ByVal Quote As Quote) As Double
        Dim limit1, limit2, Year, PMT As Double
        Dim multiple As Integer
        Dim ilimit1ITD, ilimit2ITD, ipremium As Double
        Dim ideferral As Integer


        ' Search bracket; the ITD values computed next are the premium grown at each bound.
        limit1 = -0.3
        limit2 = +0.3

        ilimit1ITD = 0
        ilimit2ITD = 0

        ipremium = results.dSinglePrem
        ideferral = CInt(Quote.DeferralPeriodInMonths)

        'since premium is paid only in first month hence we dont need monthly premium payment
        For multiple = 1 To ideferral
            ' The premium enters in month 1 only.
            If multiple > 1 Then ipremium = 0
            ilimit1ITD = (ilimit1ITD + ipremium) * Math.Pow((1 + limit1), (1 / 12))
            ilimit2ITD = (ilimit2ITD + ipremium) * Math.Pow((1 + limit2), (1 / 12))
        Next multiple

        Do

            ipremium = results.dSinglePrem

            ' Interpolates the rate between the bounds according to where Matvalue lies between
            ' their grown values.
            PMT = limit1 + (limit2 - limit1) * ((Matvalue - ilimit1ITD) / (ilimit2ITD - ilimit1ITD))

            Year = 0
            For multiple = 1 To ideferral
                If multiple > 1 Then ipremium = 0
                Year = (Year + ipremium) * Math.Pow((1 + PMT), (1 / 12))
            Next multiple

            ipremium = results.dSinglePrem
            ' A grown value below the target means the rate is too low, so the lower bound moves
            ' up; otherwise the upper bound moves down.
            If (Year < Matvalue) Then
                limit1 = PMT
                ilimit1ITD = Year
            Else
                limit2 = PMT
                ilimit2ITD = Year
            End If
        Loop Until Math.Pow(Year - Matvalue, 2) < 0.0001

        ' The loop stops once the squared gap is under 0.0001, i.e. the grown value is within 0.01
        ' of Matvalue; the rate is returned times 100.
        GetRIY = PMT * 100
    End Function

#Region "Premium Calculation Functions"

    ''' <summary>
    ''' Solves the single premium needed for the target pension using the first growth-rate index,
    ''' clamps it to 10000..1000000 and sets the test flags. The premium is target fund / (0.95 ×
    ''' deallocation rate × (1 + whole deferral years × DeferralBonusRate)). A target fund of
    ''' 150000, rate 0.98, 10 years and bonus 0.05 give 150000 / 1.3965 ≈ 107411.39.
    ''' </summary>
    Private Function TargetVariables() As Double
        Dim annualfactorNom As Double

        'second line of the function TargetVariableCalculations
        Dim dSurrFactor As Double
        dSurrFactor = Rates.DeallotcationRate

        Dim requiredPremium As Double

        Dim MinSinglePrem As Integer
        Dim MaxSinglePrem As Double

        Dim SurrFundValTemp As Double

        MinSinglePrem = 10000
        MaxSinglePrem = 1000000

        Dim dMinPremium As Double
        Dim dMaxPremium As Double
        Dim deferralyear As Integer

        ' Integer division drops part-years: 30 months gives 2.
        deferralyear = CInt(_quote.DeferralPeriodInMonths) \ 12

        'This multiple is only required in order to pass these rates to 
        'the single premium code
        _quote.GrowthRateIndex = GrowthRates.GetGrowthRateIndex(0)
        ' Rates for the first growth index are set on the quote first, so a clamped projection
        ' below runs with them.
        _quote.GrossGrowthRate = GrowthRates.GetGrowthRate(_quote.GrowthRateIndex).GrossRate(_rates.GetSP_FundMgmtFee(_quote))
        _quote.NetGrowthRate = GrowthRates.GetGrowthRate(_quote.GrowthRateIndex).NetRate(_rates.GetSP_FundMgmtFee(_quote))

        annualfactorNom = 1 + deferralyear * Rates.DeferralBonusRate


        ' A zero target gives a zero premium, which falls under the minimum and is raised to
        ' 10000.
        If _quote.SelectedTermPensionTarget = 0 Then
            SurrFundValTemp = 0
        Else
            SurrFundValTemp = CalcTargetFund(_quote.SelectedTermPensionTarget)
        End If

        'since RST doesnot use the formula explicitly described in the documentation
        'the formula give volume printed in the document require some enhancement
        'first collecting the sum of purchase price factors separately to the next year amount

        requiredPremium = SurrFundValTemp / (0.95 * dSurrFactor * annualfactorNom)
        ' Stored on the quote so that dSinglePrem in the later projections matches the solved
        ' premium.
        _quote.SinglePremiumValue = SurrFundValTemp / (0.95 * dSurrFactor * annualfactorNom)


        'This section will adjust the premium because of non affordable amount.
        dMinPremium = MinSinglePrem
        dMaxPremium = MaxSinglePrem

        dMinPremium = MinSinglePrem
        dMaxPremium = MaxSinglePrem
        Dim results As Results

        ' When clamped, the quote premium is reset and a projection runs into a local Results that
        ' is then dropped. _results is unaffected, though glbInitialFundValue is rewritten. Both
        ' checks cannot trigger together, since the bounds are ordered.
        If requiredPremium < dMinPremium Then
            _tests.MinimumInvoked = True
            requiredPremium = MinSinglePrem
            _quote.SinglePremiumValue = MinSinglePrem
            _quote.Premium = dMinPremium
            results = New Results()
            Call FundCalculation_SinglePremium(results, _quote)
        Else
            _tests.MinimumInvoked = False
        End If


        If requiredPremium > dMaxPremium Then
            _tests.MaximumInvoked = True
            requiredPremium = MaxSinglePrem
            _quote.SinglePremiumValue = MaxSinglePrem
            _quote.Premium = dMaxPremium
            results = New Results()
            FundCalculation_SinglePremium(results, _quote)
        Else
            _tests.MaximumInvoked = False
        End If

        'Regulatory direction for SDR 2, Issue 2
        TargetVariables = requiredPremium
        Exit Function

    End Function

    ''' <summary>
    ''' Fund needed for the pension: pension ÷ withdrawal rate × payments per year, treating the
    ''' frequency value as months between payments; 1500 quarterly (value 3) at a rate of 0.04 gives
    ''' 1500 / 0.04 × 4 = 150000.
    ''' </summary>
    Private Function CalcTargetFund(ByVal Pension As Double) As Double
        'third line
        Dim DeferralYears As Double
        Dim WithDrawalRate As Double
        Dim temp As Double

        DeferralYears = _quote.DeferralPeriodInMonths / 12
        WithDrawalRate = Rates.GetWithdrawalRate(_quote.AgeAttainedAtIncomeStartDate)

        temp = Pension / WithDrawalRate * (12 / CInt(_quote.RegularIncome_Frequency))

        CalcTargetFund = temp
        Exit Function

    End Function

#End Region 'Premium Calculation Functions

#Region "Utility Functions"
    ''' <summary>
    ''' Fractional part of n/F scaled back by F, used to test whether a month falls on a payment; 6
    ''' and 3 give exactly 0, and 7 and 3 give 1 up to floating-point rounding. Int floors, so a
    ''' negative n yields a non-negative result.
    ''' </summary>
    Private Function Modulus(ByVal n As Integer, ByVal F As Double) As Double
        Modulus = (n / F - Int(n / F)) * F
    End Function

#End Region 'Utility Functions


#Region "GetCalculations"
    ''' <summary>
    ''' Rates must be read before CalcLifeRoutine, because the premium solve uses the withdrawal,
    ''' deallocation and growth rates.
    ''' </summary>
    Public Sub CalculateQuote()
        'Changed this function so as to directly extract the rates from the
        '"Rates.MDB" database.

        _rates.ReadInRates(_quote)

        CalcLifeRoutine()
    End Sub
#End Region

#Region "input properties"
    ''' <summary>
    ''' Stored on the rates object for ReadInRates.
    ''' </summary>
    Public WriteOnly Property RatesDBName() As String
        Set(ByVal value As String)
            _rates.RatesDBName = value
        End Set
    End Property
    Public WriteOnly Property RatesDBPath() As String
        Set(ByVal value As String)
            _rates.RatesDBPath = value
        End Set
    End Property
    Public WriteOnly Property RatesDBPassword() As String
        Set(ByVal value As String)
            _rates.RatesDBPassword = value
        End Set
    End Property
    ''' <summary>
    ''' Carries the client's date of birth as text; the setter parses with Convert.ToDateTime, which
    ''' follows the current culture and throws FormatException on unparseable text.
    ''' </summary>
    Public Property NumberAge() As String
        Get
            Return _quote.client.DateOfBirth.ToString()
        End Get
        Set(ByVal value As String)
            _quote.client.DateOfBirth = Convert.ToDateTime(value)
        End Set
    End Property
    ''' <summary>
    ''' Any value other than eMale sets female.
    ''' </summary>
    Public Property sexind() As Enumerators.eSex
        Get
            If _quote.client.Gender = Enumerators.EnumGender.enumMale Then
                Return Enumerators.eSex.eMale
            Else
                Return Enumerators.eSex.eFemale
            End If
        End Get
        Set(ByVal value As Enumerators.eSex)
            If value = Enumerators.eSex.eMale Then
                _quote.client.Gender = Enumerators.EnumGender.enumMale
            Else
                _quote.client.Gender = Enumerators.EnumGender.enumFemale
            End If
        End Set
    End Property
    ''' <summary>
    ''' Any value other than eSmoker sets non-smoker.
    ''' </summary>
    Public Property NSmok() As Enumerators.eSmoker
        Get
            If _quote.client.SmokerStatus = Enumerators.enumSmokerStatus.SMOKER Then
                Return Enumerators.eSmoker.eSmoker
            Else
                Return Enumerators.eSmoker.eNonSmoker
            End If
        End Get
        Set(ByVal value As Enumerators.eSmoker)
            If value = Enumerators.eSmoker.eSmoker Then
                _quote.client.SmokerStatus = Enumerators.enumSmokerStatus.SMOKER
            Else
                _quote.client.SmokerStatus = Enumerators.enumSmokerStatus.NON_SMOKER
            End If
        End Set
    End Property

    Public Property DateStart() As String
        Get
            Return _quote.PolicyStartDate.ToString()
        End Get
        Set(ByVal value As String)

            _quote.PolicyStartDate = Convert.ToDateTime(value)
        End Set
    End Property
    ''' <summary>
    ''' CalcLifeRoutine and CalcPremSumAss compare this with SINGLE_UNKNOWN to choose between the
    ''' solved and the entered premium.
    ''' </summary>
    Public Property Pknown() As Enumerators.ePKnown
        Get
            Return _quote.ContributionsKnown
        End Get
        Set(ByVal value As Enumerators.ePKnown)
            _quote.ContributionsKnown = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text; RegIncomeArray and GetFundTable treat it as a date when IsDate accepts it, and
    ''' otherwise GetFundTable reads it as a number of years.
    ''' </summary>
    Public Property DeferralPeriod() As String
        Get
            Return _quote.DeferralPeriod
        End Get
        Set(ByVal value As String)
            _quote.DeferralPeriod = value

        End Set
    End Property
    Public Property SPrem() As String
        Get
            Return _quote.SinglePremiumValue.ToString()
        End Get
        Set(ByVal value As String)
            If Val(value) = 0 Then
                _quote.SinglePremiumValue = 0
            Else
                _quote.SinglePremiumValue = Convert.ToDouble(value)
            End If
        End Set
    End Property
    Public Property FundSelected() As Short
        Get
            Return _quote.FundIndex
        End Get
        Set(ByVal value As Short)
            _quote.FundIndex = value
        End Set
    End Property
    Public Property SPremRegInc_Freq() As Enumerators.eFreq
        Get
            Return _quote.RegularIncome_Frequency
        End Get
        Set(ByVal value As Enumerators.eFreq)
            _quote.RegularIncome_Frequency = value
        End Set
    End Property
    Public Property InitialCommissionPercentage() As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
        Get
            Return _quote.InitialCommissionPercentage
        End Get
        Set(ByVal value As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions)
            _quote.InitialCommissionPercentage = value
        End Set
    End Property
#End Region 'input properties

#Region "New Field"
    Public Property TargetAmount() As String
        Get
            Return _quote.SelectedTermPensionTarget.ToString()
        End Get
        Set(ByVal value As String)
            ' Zero or non-numeric text is ignored, leaving the previous target; a zero target
            ' makes TargetVariables fall back to the minimum premium.
            If Val(value) <> 0 Then _quote.SelectedTermPensionTarget = CDbl(value)
        End Set
    End Property
#End Region 'New Field

#Region "deprecated properties"
    Public Property GrowthSelection() As Integer
        Get
            Return GrowthRates.GrowthSelection
        End Get
        Set(ByVal value As Integer)
            GrowthRates.GrowthSelection = value
        End Set
    End Property
#End Region 'deprecated properties

#Region "output properties"

    Public ReadOnly Property SPremNegFund() As Object
        Get
            Return _results.dSP_NegFundValues
        End Get
    End Property
    Public ReadOnly Property MaxRegularDrawdownAmt() As Double
        Get
            Return _results.dSP_MaxRegularDrawdownAmt()
        End Get
    End Property
    Public ReadOnly Property RegularDrawdownAmtValidFlag() As Boolean
        Get
            Return _results.dSP_ValidRegularDrawdownAmt()
        End Get
    End Property

    ''' <summary>
    ''' Fixed year used by ExampleFundValue and ExampleRenewalCosts.
    ''' </summary>
    Public ReadOnly Property ExampleYear() As Double
        Get
            Return 10
        End Get
    End Property
    Public ReadOnly Property ExampleFundValue() As Double
        Get
            Return _results.dTotalFund(CInt(ExampleYear()), GrowthRates.DefaultGrowthRateIndex())
        End Get
    End Property
    Public ReadOnly Property ExampleRenewalCosts() As Double
        Get
            Return TotalRenewalCosts(CShort(ExampleYear()))
        End Get
    End Property
    ''' <summary>
    ''' Default property; the arguments come as (rate, year), but the arrays are indexed (year,
    ''' rate).
    ''' </summary>
    Default Public ReadOnly Property FVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _results.dTotalFund(iYear, InterestRate)
        End Get
    End Property

    Public ReadOnly Property SVArrays(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _results.dTotalSV(iYear, InterestRate)
        End Get
    End Property
    Public ReadOnly Property YearlyRegIncomeArray(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _results.dSP_RegIncomeInYear(iYear, InterestRate)
        End Get
    End Property
    Public ReadOnly Property BenefitBaseArray(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Return _results.dSP_BenefitBase(iYear, InterestRate)
        End Get
    End Property
    ''' <summary>
    ''' One more than the projected term; GetFundTable loops up to this value.
    ''' </summary>
    Public ReadOnly Property iNumberOfYears() As Double
        Get
            Return _results.iTermYear + 1
        End Get
    End Property

    Public ReadOnly Property AnnualGrowth(ByVal iYear As Short) As Double
        Get
            Return _results.dRegularAnnFundGrowthAmt(iYear)
        End Get
    End Property

    Public ReadOnly Property Bonus(ByVal iYear As Short) As Double
        Get
            Return _results.BonusInYear(iYear)
        End Get
    End Property

    Public ReadOnly Property SurrenderPenalty(ByVal iYear As Short) As Double
        Get
            Return _results.dRegularSurrPen(iYear)
        End Get
    End Property

    Public ReadOnly Property AdminFee(ByVal iYear As Short) As Double
        Get
            Return _results.dRegularAdminFee(iYear)
        End Get
    End Property

    Public ReadOnly Property InitialCosts(ByVal iYear As Short) As Double
        Get
            Return _results.dInitialCost(iYear)
        End Get
    End Property
    Public ReadOnly Property InitialCostsTotal() As Double
        Get
            ' Sums years 1 to 5, while FundCalculation_SinglePremium writes dInitialCost(1) only.
            Return InitialCosts(1) + InitialCosts(2) + InitialCosts(3) + InitialCosts(4) + InitialCosts(5)
        End Get
    End Property
    Public ReadOnly Property RenewalCosts(ByVal iYear As Short) As Double
        Get
            Return _results.dManagementFee(iYear)
        End Get
    End Property
    Public ReadOnly Property BidOfferSpread(ByVal iYear As Short) As Double
        Get
            Return _results(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 for every year.
    ''' </summary>
    Public ReadOnly Property RiskChargeAnnual(ByVal iYear As Short) As Double
        Get
            Return 0
        End Get
    End Property
    Public ReadOnly Property GuaranteedChargeAnnual(ByVal iYear As Short) As Double
        Get
            Return _results.dGuaranteeCharge(iYear)
        End Get
    End Property
    ''' <summary>
    ''' Returns the same figure as GuaranteedChargeAnnual.
    ''' </summary>
    Public ReadOnly Property TotalRenewalCosts(ByVal iYear As Short) As Double
        Get
            Return _results.dGuaranteeCharge(iYear)
        End Get
    End Property

    ''' <summary>
    ''' The premium is reported in year 1; other years return Nothing, which for a Double is 0.
    ''' </summary>
    Public ReadOnly Property SinglePremium(ByVal Year As Short) As Double
        Get
            If Year = 1 Then
                Return _results.dSinglePrem
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property FundRateChosen() As Double
        Get
            ' Surrender value at the final term year for the first growth-rate index.
            Return _results.dTotalSV(_results.iTermYear, GrowthRates.GetGrowthRateIndex(0))
        End Get
    End Property

    Public ReadOnly Property FinalAnnuity() As Double
        Get

            Return SharedFunctionality.MaxDouble(_results.dAnnuityLife(GrowthRates.GetGrowthRateIndex(0)), 0)
        End Get
    End Property

    Public ReadOnly Property MinInvoked() As Boolean
        Get
            Return _tests.MinimumInvoked
        End Get
    End Property
    Public ReadOnly Property MaxInvoked() As Boolean
        Get
            Return _tests.MaximumInvoked
        End Get
    End Property

    Public ReadOnly Property Output_Commission() As Integer
        Get
            Return _quote.InitialCommissionPercentage
        End Get
    End Property
    ''' <summary>
    ''' The result is dFirstIncPayment(0), the first income payment from the run for growth-rate
    ''' index 0; the YearlyRegIncomeArray value is replaced on the next step.
    ''' </summary>
    Public ReadOnly Property InitialPayment() As Double
        Get
            Dim dTimeToDeferral As Double
            Dim sngNomIncrease As Double
            dTimeToDeferral = _quote.DeferralPeriodInMonths / 12
            InitialPayment = YearlyRegIncomeArray(1, 1 + dTimeToDeferral)
            InitialPayment = _results.dFirstIncPayment(0)
            sngNomIncrease = InitialPayment

            Return sngNomIncrease
        End Get
    End Property
    Public Property IsGuaranteed() As Boolean
        Get
            Return _quote.IsGuaranteed
        End Get
        Set(ByVal value As Boolean)
            _quote.IsGuaranteed = value
        End Set
    End Property
    Public Property IsRurup() As Boolean
        Get
            Return _quote.IsRuerupSelected
        End Get
        Set(ByVal value As Boolean)
            _quote.IsRuerupSelected = value
        End Set
    End Property
    ''' <summary>
    ''' Selects the trailer letter in GetCobe's commission code.
    ''' </summary>
    Public Property IsTrailer() As Boolean
        Get
            Return _quote.IsTrailer
        End Get
        Set(ByVal value As Boolean)
            _quote.IsTrailer = value
        End Set
    End Property
    Public Property FundManagementFee() As Double
        Get
            Return _quote.FundManagementFee
        End Get
        Set(value As Double)
            _quote.FundManagementFee = value
        End Set
    End Property

    Public Property FundUnitCharge() As Double
        Get
            Return _quote.FundUnitCharge
        End Get
        Set(value As Double)
            _quote.FundUnitCharge = value
        End Set
    End Property


    Public ReadOnly Property FundName(ByVal index As Integer) As String
        Get
            Return Rates.Funds(index).Name
        End Get
    End Property

    ''' <summary>
    ''' Opening fund of the most recent projection run.
    ''' </summary>
    Public ReadOnly Property InitialFundValue() As Double
        Get
            Return (glbInitialFundValue)
        End Get
    End Property

    ''' <summary>
    ''' Splits a year's income into a per-payment amount by counting the payments in that year. In
    ''' the first drawdown year, when DeferralPeriod is a date, only the months left after the
    ''' deferral count. If dtdiff gives 4 years and 53 months, year 5 has 12 − 5 = 7 months, so
    ''' quarterly income of 3000 is split over 7 \ 3 + 1 = 3 payments of 1000.
    ''' </summary>
    Public ReadOnly Property RegIncomeArray(ByVal InterestRate As Short, ByVal iYear As Short) As Double
        Get
            Dim initialdrawdownamount As Double
            initialdrawdownamount = _results.dSP_RegIncomeInYear(iYear, InterestRate)

            Dim isFirstDrawdown As Boolean = False
            Dim divisorforfrequency As Integer
            Dim divisormonths As Integer

            ' Zero income is returned unchanged, with no division.
            If Not initialdrawdownamount = 0 Then
                'to get total months to be divided we need to subtract deferral year months from 12 months
                'if deferral years contains month instead of year then the year figure will come in and in 
                'the loop only when the year gets equal to deferral years we will know that is at this point we need to find out the exact month
                'when is the first withdrawal month
                divisormonths = 12
                If IsDate(_quote.DeferralPeriod) Then
                    Dim tempdeferralyears As Integer
                    tempdeferralyears = SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eYears, _quote.PolicyStartDate.ToString(), _quote.DeferralPeriod)
                    tempdeferralyears = tempdeferralyears + 1

                    Select Case tempdeferralyears
                        Case iYear
                            divisormonths = divisormonths - (SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eMonths, _quote.PolicyStartDate.ToString(), _quote.DeferralPeriod) Mod 12)
                            isFirstDrawdown = True
                    End Select
                End If

                ' Half-yearly and quarterly counts round a partial period up; yearly counts one
                ' payment regardless of the months left.
                Select Case _quote.RegularIncome_Frequency
                    Case Enumerators.eFreq.eHalfYearly
                        If (divisormonths Mod 6) <> 0 Then
                            divisorforfrequency = (divisormonths \ 6) + 1
                        Else
                            divisorforfrequency = divisormonths \ 6
                        End If

                    Case Enumerators.eFreq.eMonthly
                        divisorforfrequency = divisormonths

                    Case Enumerators.eFreq.eQuaterly
                        If (divisormonths Mod 3) <> 0 Then
                            divisorforfrequency = (divisormonths \ 3) + 1
                        Else
                            divisorforfrequency = divisormonths \ 3
                        End If

                    Case Enumerators.eFreq.eYearly
                        divisorforfrequency = 1

                End Select
                initialdrawdownamount = initialdrawdownamount / divisorforfrequency
            End If

            Return initialdrawdownamount
        End Get
    End Property

#End Region 'output properties

    ''' <summary>
    ''' For each growth-rate index from 0 to Count−1, sets the index, the gross and net rates and
    ''' the premium on the quote, then projects into _results. Each run fills its own index column,
    ''' while single values such as iTermYear, dSinglePrem and glbInitialFundValue keep what the
    ''' last index left.
    ''' </summary>
    Private Sub CalcPremSumAss()
        ' *******************************************************************************************
        ' * Function Name    : CalcPremSumAss ( )
        ' *
        ' * Purpose          : This function calculates the sum assured for a premium
        ' *
        ' * Input            : None
        ' *
        ' * Output           : None
        ' *
        ' *******************************************************************************************
        Dim t As Integer
        Dim lPremium As Double


        For t = 0 To GrowthRates.Count() - 1

            ' SINGLE_UNKNOWN uses the premium solved by CalcLifeRoutine, so CalculateQuote must
            ' run first.
            If _quote.ContributionsKnown = Enumerators.ContributionType.SINGLE_UNKNOWN Then
                lPremium = _results.dMaximumCoverPrem()
            Else
                lPremium = _quote.SinglePremiumValue
            End If

            _quote.GrowthRateIndex = t
            _quote.GrossGrowthRate = GrowthRates.GetGrowthRate(t).GrossRate(_rates.GetSP_FundMgmtFee(_quote))
            _quote.NetGrowthRate = GrowthRates.GetGrowthRate(t).NetRate(_rates.GetSP_FundMgmtFee(_quote))
            _quote.Premium = lPremium

            'send results as a ByRef for performance reasons

            'Please note this function has return type but we are ignoring it. This
            'is as per original code

            Call FundCalculation_SinglePremium(_results, _quote)

        Next t

        ' *******************************************************************************************
        ' * End Function     : CalcPremSumAss ( )
        ' *******************************************************************************************
    End Sub


#Region "Run Calcs"
    ''' <summary>
    ''' Order matters: PrepareForCalculation runs first, then CalculateQuote reads the rates and
    ''' solves the premium, then CalcPremSumAss runs the projections that depend on both. Finally
    ''' logs the elapsed time and exit even when an exception escapes; with no Catch, the exception
    ''' still reaches the caller.
    ''' </summary>
    Public Sub RunCalcCode()
        log.Info("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim t As Stopwatch = Stopwatch.StartNew()
        Try
            _quote.PrepareForCalculation()

            ' Lets Windows Forms process pending messages before the calculation, so UI event
            ' handlers can run at this point.
            Application.DoEvents()

            Me.CalculateQuote()
            Me.CalcPremSumAss()

        Finally
            t.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, GIR, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), t.ElapsedMilliseconds))
            log.Info("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

#End Region

#Region "isGIRCobe"
    Public Function IsGirCobe(ByVal Cobe As String) As Boolean
        Return Rates.IsGIRCobe(Cobe)
    End Function

#End Region
#Region "Get COBC Value"
    ''' <summary>
    ''' Builds "V" + cover letter + commission letter + "6". Guaranteed gives A or B, otherwise C or
    ''' D, with the second letter of each pair when IsRurup is set; guaranteed, not Rurup,
    ''' COMM_LOC_0_5_IC with trailer gives "VAH6". An unmatched commission option leaves the letter
    ''' empty and gives a three-character code.
    ''' </summary>
    Public Function GetCobe() As String
        'The quick easy way of generating Cobe.
        Dim CoverType As String
        Dim Comm As String = String.Empty
        Dim Cob As String

        If IsGuaranteed Then
            CoverType = IIf(IsRurup, "B", "A")
        Else
            CoverType = IIf(IsRurup, "D", "C")
        End If

        Select Case _quote.InitialCommissionPercentage
            Case Quotes.DataAccess.Enumerators.CommissionOptions.ZERO_COMMISSION
                Comm = "K"
            Case Quotes.DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_15_IC
                Comm = IIf(IsTrailer, "J", "E")
            Case Quotes.DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_35_IC
                Comm = IIf(IsTrailer, "I", "D")
            Case Quotes.DataAccess.Enumerators.CommissionOptions.COMM_LOC_0_5_IC
                Comm = IIf(IsTrailer, "H", "C")
            Case Quotes.DataAccess.Enumerators.CommissionOptions.COMM_LOC_1_0_IC
                Comm = IIf(IsTrailer, "G", "B")
            Case Quotes.DataAccess.Enumerators.CommissionOptions.COMM_LOC_1_5_IC
                Comm = IIf(IsTrailer, "F", "A")
        End Select
        Cob = "V" + CoverType + Comm + "6"

        Return (Cob)
    End Function
#End Region

    ''' <summary>
    ''' Creates the objects that the properties dereference; no rates are read until CalculateQuote.
    ''' </summary>
    Public Sub New()
        _quote = New Quote()
        _results = New Results()
        _rates = New Rates()
        _tests = New Tests()
    End Sub

#Region "Pension Date Calculations"
    ''' <summary>
    ''' Returns the commencement date when the income start is one calendar month later on the same
    ''' day, otherwise the income start date. DateDiff counts month boundaries, so the 15th to the
    ''' 15th of the next month returns the commencement date, while the 31st to the 28th of the next
    ''' month returns the income start.
    ''' </summary>
    Function CalculatePensionDate(ByVal dtCommencementDate As DateTime, ByVal dtIncomeStartDate As DateTime) As DateTime

        '-- Check if the income start date and the commencement date are the same, or within the same month ( under the same anniversary )
        Dim kMonths As Integer = DateDiff(DateInterval.Month, dtCommencementDate, dtIncomeStartDate)
        If kMonths = 1 And dtCommencementDate.Day = dtIncomeStartDate.Day Then
            Return dtCommencementDate
        Else
            Return dtIncomeStartDate
        End If
    End Function

    ''' <summary>
    ''' Pins the day to 28 by text, then adds the deferral years, or one payment interval when there
    ''' is no deferral. The first two characters of the date's string form are compared with 28,
    ''' which relies on a culture whose short date begins with a two-digit day. An unmatched
    ''' frequency leaves dRet empty, and converting that to DateTime throws.
    ''' </summary>
    Function CalculateMaturityDate(ByVal dtCommencementDate As DateTime, ByVal ideferral As Int16, ByVal eFrequency As Enumerators.eFreq) As DateTime

        Dim dRet As String = String.Empty

        If CType(Left(dtCommencementDate, 2), Int16) > 28 Then
            dtCommencementDate = "28" + Right(Trim(dtCommencementDate), Len(Trim(dtCommencementDate)) - 2)
        Else
            dtCommencementDate = dtCommencementDate
        End If

        If ideferral > 0 Then
            dRet = DateAdd(DateInterval.Year, ideferral, dtCommencementDate)
        Else
            Select Case eFrequency
                Case Enumerators.eFreq.eMonthly
                    dRet = DateAdd(DateInterval.Month, 1, dtCommencementDate)
                Case Enumerators.eFreq.eQuaterly
                    dRet = DateAdd(DateInterval.Month, 3, dtCommencementDate)
                Case Enumerators.eFreq.eHalfYearly
                    dRet = DateAdd(DateInterval.Month, 6, dtCommencementDate)
                Case Enumerators.eFreq.eYearly
                    dRet = DateAdd(DateInterval.Year, 1, dtCommencementDate)
            End Select
        End If

        Return CType(dRet, DateTime)


    End Function

#End Region
#Region "Fund Table"
    ''' <summary>
    ''' Builds a client-side recordset of selected policy years, with income, fund and surrender
    ''' columns for growth indices 1 to 3. During the deferral it lists years 1–4 and multiples of
    ''' 5. From the deferral end it lists the next five years, then multiples of 5 below 90 minus
    ''' age (up to 30 for clients aged 61 or more), plus the year age 90 is reached. Age 55 with a
    ''' 10-year deferral lists 1–5, 10–14, 15, 20, 25, 30 and 35, within iNumberOfYears.
    ''' </summary>
    Public Function GetFundTable() As ADODB.Recordset
10:     On Error GoTo Errhandler

        Dim lYear As Integer
        Dim lCurrentYear As Integer
        Dim lRet As ADODB.Recordset
        ' Deferral end in policy years; a date-based deferral with leftover months rounds up, so 4
        ' years and 5 months gives 5.
        Dim lDeferralEnd As Integer
        Dim lDeferralMonth As Integer
        Dim blnTmp As Boolean
        Dim GrowthRateIndex As Integer

20:     lCurrentYear = iNumberOfYears
30:     lRet = CreateFundRecordset()
40:     lRet.Open()
50:     If IsDate(DeferralPeriod) <> True Then
60:         lDeferralEnd = CShort(DeferralPeriod)
70:     Else
80:         lDeferralMonth = SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eMonths, (DateStart), (DeferralPeriod)) Mod 12
90:         lDeferralEnd = SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eYears, (DateStart), (DeferralPeriod))
100:        If lDeferralMonth <> 0 Then
110:            lDeferralEnd = lDeferralEnd + 1
120:        End If
130:    End If

140:    For lYear = 1 To lCurrentYear
150:        If lYear < lDeferralEnd Then
160:            blnTmp = lYear < 5 Or (lYear Mod 5 = 0)
170:        Else
180:            If _quote.client.AgeNextBirthday - 1 < 61 Then
190:                blnTmp = lYear < lDeferralEnd + 5 Or (lYear Mod 5 = 0 And lYear < (90 - (_quote.client.AgeNextBirthday - 1))) Or lYear + (_quote.client.AgeNextBirthday - 1) = 90
200:            Else
210:                blnTmp = lYear < lDeferralEnd + 5 Or (lYear Mod 5 = 0 And lYear < 31)
220:            End If
230:        End If

240:        If blnTmp Then

250:            lRet.AddNew()

350:            lRet.Fields("Year").Value = lYear
                ' Year and age pair, the age being year plus age next birthday minus 1: year 5 at
                ' 56 gives "5/60".
                lRet.Fields("YearAge").Value = (lYear & "/" & CStr(lYear + (_quote.client.AgeNextBirthday - 1)))
360:            lRet.Fields("CummPremium").Value = lYear
                ' The single premium shows in year 1 only.
                If lYear = 1 Then
                    lRet.Fields("SOP").Value = _results.dSinglePrem

                Else
                    lRet.Fields("SOP").Value = 0
                End If

370:            For GrowthRateIndex = 1 To 3
                    ' Labels come from GetGrowthRate(i).Value with "%" appended; the table uses
                    ' indices 1 to 3, although the projections run from index 0.
                    lRet.Fields("GrowthRate" & GrowthRateIndex).Value = GrowthRates.GetGrowthRate(GrowthRateIndex).Value & "%"
380:                lRet.Fields("GrowthRateNomValue" & GrowthRateIndex).Value = RegIncomeArray(GrowthRateIndex, lYear)
390:                lRet.Fields("GrowthRateSurrValue" & GrowthRateIndex).Value = FVArrays(GrowthRateIndex, lYear)
400:                If IsRurup Then
410:                    lRet.Fields("GrowthRateValue" & GrowthRateIndex).Value = SVArrays(GrowthRateIndex, lYear)
420:                Else
430:                    lRet.Fields("GrowthRateValue" & GrowthRateIndex).Value = SVArrays(GrowthRateIndex, lYear)
440:                End If
450:            Next GrowthRateIndex
460:            lRet.Update()
470:        End If
480:    Next lYear

520:    GetFundTable = lRet
530:    Exit Function

' Reached on any runtime error. Erl gives the numeric label of the last labelled line executed,
' and because GetFundTable was never assigned, the function returns Nothing after the message box.
Errhandler:

        ' The message box is modal and holds the caller until it is dismissed.
        MsgBox(Err.Description & " at line :" & Erl() & vbNewLine & vbNewLine & "Ref #" & Err.Number, MsgBoxStyle.Critical, "Error in GetFundTable")

    End Function
#End Region
#Region "Temp Functions"
    Public ReadOnly Property FundManagementPercentFee() As Double
        Get
            Return _results.FundManagementPercentFee
        End Get
    End Property

    Public ReadOnly Property GrossGrowthRate() As Double
        Get

            ' Rounded to two places with Math.Round's default midpoint-to-even rule.
            Return Math.Round(_results.GrossGrowthRate, 2)
        End Get
    End Property
    Public ReadOnly Property RIYwithFMC() As Double
        Get
            Return _results.RIYwithFMC
        End Get
    End Property
    Public ReadOnly Property RIY() As Double
        Get
            Return Math.Round(_results.RIY, 2)
        End Get
    End Property

    Public ReadOnly Property GrowthRatelessRIY() As Double
        Get
            Return Math.Round(_results.GrowthRatelessRIY, 2)
        End Get
    End Property

    ''' <summary>
    ''' The field names must match the strings GetFundTable writes, and the fields are appended
    ''' before Open; SurrenderPenalty is defined but GetFundTable does not fill it.
    ''' </summary>
    Private Function CreateFundRecordset() As ADODB.Recordset
        Dim rCreateFundRecordset As ADODB.Recordset
        rCreateFundRecordset = New ADODB.Recordset
        With rCreateFundRecordset
            .CursorLocation = 3 'adUseClient
            With .Fields
                Call .Append("GrowthRate1", 200, 20, -1)
                Call .Append("GrowthRate2", 200, 20, -1)
                Call .Append("GrowthRate3", 200, 20, -1)
                Call .Append("Year", 200, 20, -1)
                Call .Append("YearAge", 200, 20, -1)
                Call .Append("CummPremium", 5, , -1)
                Call .Append("GrowthRateNomValue1", 5, 0, -1)
                Call .Append("GrowthRateSurrValue1", 5, 0, -1)
                Call .Append("GrowthRateValue1", 5, 0, -1)
                Call .Append("GrowthRateNomValue2", 5, 0, -1)
                Call .Append("GrowthRateSurrValue2", 5, 0, -1)
                Call .Append("GrowthRateValue2", 5, 0, -1)
                Call .Append("GrowthRateNomValue3", 5, 0, -1)
                Call .Append("GrowthRateSurrValue3", 5, 0, -1)
                Call .Append("GrowthRateValue3", 5, 0, -1)
                Call .Append("SurrenderPenalty", 5, 0, -1)
                Call .Append("SOP", 5, 0, -1)
            End With
        End With
        Return rCreateFundRecordset
    End Function

#End Region

End Class

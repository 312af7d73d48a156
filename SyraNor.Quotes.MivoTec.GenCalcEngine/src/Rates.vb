' Loads product rate tables from an OLE DB rates database, narrows them to one quote, and answers
' rate, bonus, fee and code lookups for pricing code. ReadInRates runs Load and then Filter. Load
' reads everything once per process behind the Shared AreRatesLoaded flag, while Filter runs on
' every call. Shared fields and lists hold product properties, surrender factors, code tables,
' deallocation rates and the annuity interest rate, so every instance sees the tables and the
' values from the last quote filtered. Many functions are fixed banded schedules that return
' fractions (5 becomes 0.05); the rest read the loaded tables and need ReadInRates to have run
' first.
Option Strict On
Option Explicit On
Imports log4net
Imports SyraNor.Quotes.MivoTec
Imports SyraNor.Quotes.MivoTec.GenCalcEngine.Enumerators
Public Class Rates

	''' <summary>
	''' Shared and written only by AssignAnnuityInterestRate during Filter, so it holds the band of
	''' the last quote filtered, in percent (for example 1.3, not 0.013).
	''' </summary>
	Friend Shared AnnuityInterestRate As Double

       ''' <summary>
       ''' Annuity Interest Rate has been displayed in quote letter as Illustrated Annuity Interest Rate
       '''  </summary>
       Public ReadOnly Property IllustratedAnnuityRate() As Double
           Get
               ' The value is read from the Shared field, so any instance reports the rate set by
               ' the most recent Filter call from any instance.
               Return AnnuityInterestRate
           End Get
       End Property

	''' <summary>
	''' The Shared product properties below are filled by SetProductProperties during the first Load
	''' and stay zero until then.
	''' </summary>
	Friend Shared Unit_Charge As Double
	''' <summary>
	''' Derived as Unit_Charge / 12, for example 6 becomes 0.5 per month.
	''' </summary>
	Friend Shared Monthly_Unit_Charge As Double
	Friend Shared BidOfferSpread As Double
	Friend Shared FundManagementFeePercent As Double
	Friend Shared InitialExpenseCharge As Double
	Friend Shared RenewalExpenseAnnuity As Double
	Friend Shared InitialExpenseAnnuity As Double
       ''' <summary>
       ''' Evaluates to 0.015 as a Decimal and is not read from the database.
       ''' </summary>
       Friend Shared FENTATIA_FundManagementCharge As Decimal = 15D / 1000

	''' <summary>
	''' Shared across all instances, so only the first Load in the process reads the database; it
	''' becomes True only after every loader has returned without an exception.
	''' </summary>
	Private Shared AreRatesLoaded As Boolean = False

	''' <summary>
	''' The name, path and password must be set by the caller before ReadInRates, because Load
	''' copies them onto RdRates before opening the connection.
	''' </summary>
	Friend RatesDBName As String
	Friend RatesDBPath As String
	Friend RatesDBPassword As String

	''' <summary>
	''' Created empty by the constructor and loaded in Load; its DataAccess connection is the one
	''' every loader below reads from.
	''' </summary>
	Friend RdRates As ObtaTec.ClsRdRates

	Friend MortailityRates_Basic As ObtaTec.BasicMortalityRates
	Friend MortailityRates_Projected As ObtaTec.ProjectedMortalityRates
	Friend MortailityRates_Guaranteed As ObtaTec.GuaranteedMortalityRates

	''' <summary>
	''' The BU and WOP rate holders are instance fields that Load fills and Filter narrows to the
	''' quote's occupation, smoker status and ages.
	''' </summary>
	Private BURates As ObtaTec.BU.Rates
	Private WOPRates As ObtaTec.WOP.Rates

	''' <summary>
	''' Holds every deallocation row for all commission types; FilteredDeallocationRates is rebuilt
	''' from it on each Filter, and GetDeallocationRate searches only the filtered list.
	''' </summary>
	Friend Shared DeallocationRates As List(Of DeallocationRate)
	Private Shared FilteredDeallocationRates As List(Of DeallocationRate)


	''' <summary>
	''' Kept in percent, so 1.75 means 1.75% rather than a fraction.
	''' </summary>
	Friend Const BBG_INDEXATION_RATE As Double = 1.75			'1.75%
	Friend Const BBG_INDEXATION_RATE_TEXT As String = "BBG"

	''' <summary>
	''' Filled in Id order by LoadSurrenderFactors; Calculate_DiscountFactor indexes it by the
	''' number of policy years remaining.
	''' </summary>
	Friend Shared SurrenderFactors As List(Of Double)
	Friend Shared CoverageCobesList As List(Of CoverageCobe)
	Friend Shared BenefitCobesList As List(Of BenefitCobe)

	''' <summary>
	''' One logger for the class, named after the declaring type found through reflection.
	''' </summary>
	Protected Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

	''' <summary>
	''' A penalty applies only when more than five years remain; the year bands are then 1–4 at 5%,
	''' 5–8 at 4%, 9–10 at 3% and 11–12 at 2%, and any other year gives zero.
	''' </summary>
	Friend Shared Function GetSurrenderPenaltySP(ByVal Year As Integer, ByVal YearsRemaining As Integer) As Double
		Dim SPenYears As Double = 0
		If YearsRemaining > 5 Then
			Select Case True
                   Case Year >= 1 And Year <= 4 : SPenYears = 5
                   Case Year >= 5 And Year <= 8 : SPenYears = 4
                   Case Year >= 9 And Year <= 10 : SPenYears = 3
                   Case Year >= 11 And Year <= 12 : SPenYears = 2
			End Select
		End If
		' Returned as a fraction, for example Year 6 with 10 years remaining gives 4 / 100 = 0.04.
		Return SPenYears / 100
	End Function


       ''' <summary>
       '''  New constructor for Rates
       ''' </summary>
       ''' <remarks></remarks>
       Public Sub New()
           ' Each holder starts empty here; nothing is read from the database until ReadInRates
           ' calls Load.
           RdRates = New ObtaTec.ClsRdRates
           BURates = New ObtaTec.BU.Rates
           WOPRates = New ObtaTec.WOP.Rates
           MortailityRates_Basic = New ObtaTec.BasicMortalityRates
           MortailityRates_Guaranteed = New ObtaTec.GuaranteedMortalityRates
           MortailityRates_Projected = New ObtaTec.ProjectedMortalityRates
       End Sub

       ''' <summary>
       ''' Calculates Discount Factor
       ''' </summary>
       ''' <param name="quote"></param>
       ''' <param name="iloop"></param>
       ''' <param name="m"></param>
       ''' <param name="currentmonth"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function Calculate_DiscountFactor(ByRef quote As Quote, ByRef iloop As Integer, ByVal m As Integer, ByRef currentmonth As Integer) As Double
           Dim DFactor As Double = 0
           ' The discount factor applies only before the last 60 months of the premium term and
           ' only within the penalty window from Calculate_SPenYears.
           Dim TermInMonths As Integer = quote.PremiumTermInMonths

           ' Years left including the current one; for PolicyTerm 20 and iloop 3 this gives p =
           ' 18.
           Dim p As Integer = quote.PolicyTerm - iloop + 1

           ' The months elapsed are (iloop - 1) * 12 + m. For example, with a term of 240 months,
           ' iloop 3 and m 5, that is 29 months, which is below 180. Calculate_SPenYears(240)
           ' gives 72, so if currentmonth is at most 72 the factor is SurrenderFactors(18);
           ' otherwise it stays 0.
           If (iloop - 1) * 12 + m < TermInMonths - 60 And currentmonth <= Calculate_SPenYears(TermInMonths) Then
               ' MinInteger is passed p with 40, so no more than 40 remaining years are used as
               ' the index into the factor list.
               DFactor = SurrenderFactors(MinInteger(p, 40))
           End If

           Return DFactor
       End Function

       ''' <summary>
       ''' Calculate the Number of Years for which charges are applied in the event of surrender.
       ''' </summary>
       ''' <param name="PremTerm">Term of the Policy</param>
       ''' <returns>Number of Years for which charges are applicable</returns>
       ''' <remarks></remarks>
       Friend Shared Function Calculate_SPenYears(ByVal PremTerm As Double) As Double
           ' The term is rounded up to whole years before banding. A term of 310 months becomes
           ' 312, which lands in the last band, and that band then works from the unrounded 310,
           ' giving 310 - 216 = 94.
           Dim PremTermYears As Double = Math.Ceiling(PremTerm / 12) * 12
           ' The result is in the same units as PremTerm (months when called from
           ' Calculate_DiscountFactor): 48, 72 or 84 for terms up to 17, 20 or 25 years.
           Select Case PremTermYears
               Case Is <= 204 : Calculate_SPenYears = 48
               Case Is <= 240 : Calculate_SPenYears = 72
               Case Is <= 300 : Calculate_SPenYears = 84
               Case Else : Calculate_SPenYears = PremTerm - 216
           End Select
       End Function


       ''' <summary>
       ''' Post year 11 allocation rate for the policy
       ''' </summary>
       ''' <param name="CommissionOption">Commission Option as Display text</param>
       ''' <returns>Allocation Rate</returns>
       ''' <remarks></remarks>
       Friend Shared Function GetPostYear11_AllocationRate(ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions) As String
           ' A commission option not named in any Case returns the empty string.
           Dim rate As String = String.Empty

           Select Case CommissionOption
               Case DataAccess.Enumerators.CommissionOptions.Option_0_Up_front_0_Trail, DataAccess.Enumerators.CommissionOptions.Option_1_Up_front_4_Trail, _
                    DataAccess.Enumerators.CommissionOptions.Option_4_Up_front_0_Trail, DataAccess.Enumerators.CommissionOptions.NonStandard
                   ' Each rate is returned as display text with a comma as the decimal mark, not
                   ' as a number.
                   rate = "101,00 %"
               Case DataAccess.Enumerators.CommissionOptions.Option_5_Up_front_0_Trail
                   rate = "102,00 %"
               Case DataAccess.Enumerators.CommissionOptions.Option_2_Up_front_2_Trail, DataAccess.Enumerators.CommissionOptions.Option_3_Up_front_0_Trail
                   rate = "100,00 %"
               Case DataAccess.Enumerators.CommissionOptions.Option_7_Up_front_0_Trail
                   rate = "102,50 %"
           End Select

           Return rate
       End Function


       ''' <summary>
       ''' Deallocation Rate Based on the premiumtype , Term, Premium and Rollup Year
       ''' </summary>
       ''' <param name="PremiumType"></param>
       ''' <param name="CurrentRollupYear"></param>
       ''' <param name="Term"></param>
       ''' <param name="Premium"></param>
       ''' <param name="commissionType"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function GetDeallocationRate(ByVal PremiumType As String, ByVal CurrentRollupYear As Integer, ByVal Term As Integer, ByVal Premium As Double, ByVal commissionType As DataAccess.Enumerators.CommissionOptions) As Double
           Dim matchingRate As DeallocationRate
           Dim _DealocationRate As Double = 0
           ' The premium is passed through DecimalCeiling with 2 before being compared with the
           ' band limits, so the bands work on a two-decimal value.
           Dim decPremium As Double = DecimalCeiling(Premium, 2)
           ' Rollup years and terms above 35 are both clamped to the 35 rows, so a 40-year term
           ' reads the same rate as a 35-year one.
           CurrentRollupYear = MinInteger(CurrentRollupYear, 35)
           Term = MinInteger(Term, 35)

           ' The amount and rollup bands are inclusive at both ends, and the term must match
           ' exactly. The list searched is the one narrowed by FilterDeallocationRates, so
           ' ReadInRates must have run for this quote's commission option. Find returns the first
           ' row that fits, in load order.
           matchingRate = FilteredDeallocationRates.Find(Function(dr) dr.PremuimType = PremiumType And dr.CommissionType = commissionType And dr.MaxAmount >= decPremium And dr.MinAmount <= decPremium And _
                                                                       dr.MinRollup <= CurrentRollupYear And dr.MaxRollup >= CurrentRollupYear And dr.Term = Term)


           _DealocationRate = matchingRate.Rate
           GetDeallocationRate = _DealocationRate
       End Function

       ''' <summary>
       ''' GNB On Going Bonus
       ''' </summary>
       ''' <param name="imonth"></param>
       ''' <param name="iTermMonths"></param>
       ''' <param name="Freq"></param>
       ''' <param name="Premium"></param>
       ''' <returns>On going bonus rate</returns>
       ''' <remarks></remarks>
       Friend Shared Function GetOnGoingBonus(ByVal imonth As Integer, ByVal iTermMonths As Integer, ByVal Freq As Integer, ByVal Premium As Double) As Double
           Dim RateOnGoingBonus As Double


           ' The one-off bonus is paid only at month 144 (the end of year 12). A term of 15 years
           ' or less gets 6% when Freq * Premium exceeds 1199 and 4.5% otherwise; a term of 16–20
           ' years gets 4.5%; a longer term gets 3%.
           If imonth = 12 * 12 Then
               If iTermMonths <= 15 * 12 Then
                   If Freq * Premium > 1199 Then
                       RateOnGoingBonus = 6
                   Else
                       RateOnGoingBonus = 4.5
                   End If
               ElseIf iTermMonths > 15 * 12 And iTermMonths <= 20 * 12 Then
                   RateOnGoingBonus = 4.5
               Else
                   RateOnGoingBonus = 3
               End If
           End If
           Dim RateOnGoingBonusfromYear6 As Double
           ' On every anniversary a yearly bonus is added: 0.4% for years 6 to 14 and 0.6% from
           ' year 15. imonth / 12 is a whole number here because the Mod test has already passed.
           If imonth Mod 12 = 0 Then
               If imonth / 12 > 5 And imonth / 12 < 15 Then
                   RateOnGoingBonusfromYear6 = 0.4
               ElseIf imonth / 12 >= 15 Then
                   RateOnGoingBonusfromYear6 = 0.6
               End If

           End If

           ' For example, month 144 with a term of 180 months, Freq 12 and Premium 100 gives 1200
           ' > 1199, so 6 + 0.4 = 6.4, returned as 0.064. Any month that is not an anniversary
           ' returns 0.
           GetOnGoingBonus = (RateOnGoingBonus + RateOnGoingBonusfromYear6) / 100
       End Function

       ''' <summary>
       ''' Calculate final Annuity
       ''' </summary>
       ''' <param name="RetireFund"></param>
       ''' <param name="AnnuityFactor"></param>
       ''' <param name="ExpenseIndicator"></param>
       ''' <returns>Final Annuity according to the Annuity Factor , After addition of charges</returns>
       ''' <remarks></remarks>
       Friend Shared Function CalcFinalAnnuity(ByVal RetireFund As Double, ByVal AnnuityFactor As Double, ByVal ExpenseIndicator As Boolean) As Double
           ' When ExpenseIndicator is set, a fixed 1.5% loading is used; for example 100000 / 20 /
           ' 1.015 is about 4926.11.
           If ExpenseIndicator Then
               CalcFinalAnnuity = RetireFund / AnnuityFactor / (1 + 0.015)
           Else
               ' Otherwise the initial and renewal annuity expenses loaded by SetProductProperties
               ' are applied, so the result depends on Load having run first.
               CalcFinalAnnuity = RetireFund * (1 - InitialExpenseAnnuity) / AnnuityFactor / (1 + RenewalExpenseAnnuity)
           End If
       End Function

       ''' <summary>
       ''' Calculate Policy Fee
       ''' </summary>
       ''' <param name="Frequency"></param>
       ''' <param name="Term"></param>
       ''' <param name="Prem"></param>
       ''' <returns>Fees amount</returns>
       ''' <remarks></remarks>
       Friend Shared Function CalculatePolicyFee(ByVal Frequency As FrequencyType, ByVal Term As Integer, ByVal Prem As Double) As Double
           Dim AEF As Double
           Dim PolFee As Double
           Dim PentannualThreshold As Double
           ' Both thresholds scale with the NoOfMonths(Frequency) result. For example, if that
           ' returns 1, the limits are 60 and 100, and a term of 18 with premium 80 falls between
           ' them and gets 4.63.
           AEF = 60 * NoOfMonths(Frequency)
           PentannualThreshold = 100 * NoOfMonths(Frequency)
           Select Case Term
               Case Is < 16
                   ' A premium exactly at a threshold takes the lower fee because the tests use
                   ' >=.
                   If PentannualThreshold >= Prem Then
                       PolFee = 3.89
                   Else : PolFee = 4.63
                   End If
               ' A term of 16 to 20 has three tiers, while a term under 16 has only the two tiers
               ' split at the larger threshold.
               Case 16 To 20
                   If AEF >= Prem Then
                       PolFee = 3.89
                   ElseIf PentannualThreshold >= Prem Then
                       PolFee = 4.63
                   Else : PolFee = 5.55
                   End If
               ' Terms of 21 and above move each tier up one fee step, ending at 6.05 above the
               ' larger threshold.
               Case Is >= 21
                   If AEF >= Prem Then
                       PolFee = 4.63
                   ElseIf PentannualThreshold >= Prem Then
                       PolFee = 5.55
                   Else : PolFee = 6.05
                   End If
           End Select
           Return PolFee
       End Function


       ''' <summary>
       ''' Lookup function on the premium Holiday Adjustment table
       ''' </summary>
       ''' <param name="year"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function BU_PremiumHolidayAdjustmentRates(ByVal year As Integer) As Decimal
           Dim Values As Decimal
           Values = 0

           ' The adjustment steps up by 5% every five years: 0 before year 6, then 0.05, 0.10, and
           ' 0.15 from year 16 onward.
           Select Case True
               Case year < 6 : Values = 0
               Case year >= 6 And year < 11 : Values = 0.05D
               Case year >= 11 And year < 16 : Values = 0.1D
               Case year >= 16 : Values = 0.15D
           End Select

           Return Values
       End Function

       ''' <summary>
       ''' Calculate Maturity Bonus SP
       ''' </summary>
       ''' <param name="YearRemaining"></param>
       ''' <param name="Term"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function GetMaturityBonusSP(ByVal YearRemaining As Integer, ByVal Term As Integer) As Double
           Dim _ReturnValue As Double = 0

           ' The maturity bonus at YearRemaining 0 rises with the term band from 7% to 9%. Terms
           ' of 15 and over also pay 2% when 1, 2, 3 or 4 years remain, the allowed count growing
           ' by one per band.
           Select Case True
               Case Term < 15                        '<15
                   If YearRemaining = 0 Then
                       _ReturnValue = 7
                   End If
               Case Term >= 15 And Term < 20         '15-19
                   If YearRemaining = 0 Then
                       _ReturnValue = 7.5
                   ElseIf YearRemaining <= 1 Then
                       _ReturnValue = 2
                   End If
               Case Term >= 20 And Term < 25         '20-24
                   If YearRemaining = 0 Then
                       _ReturnValue = 8
                   ElseIf YearRemaining <= 2 Then
                       _ReturnValue = 2
                   End If
               Case Term >= 25 And Term < 35         '25-34
                   If YearRemaining = 0 Then
                       _ReturnValue = 8.5
                   ElseIf YearRemaining <= 3 Then
                       _ReturnValue = 2
                   End If
               Case Term >= 35                        '35+
                   If YearRemaining = 0 Then
                       _ReturnValue = 9
                   ElseIf YearRemaining <= 4 Then
                       _ReturnValue = 2
                   End If
           End Select
           ' Converted to a fraction, for example a 22-year term with 2 years remaining gives 2 /
           ' 100 = 0.02.
           GetMaturityBonusSP = _ReturnValue / 100
       End Function

       ''' <summary>
       ''' Calculate Maturity Bonus 
       ''' </summary>
       ''' <param name="imonth"></param>
       ''' <param name="iTermMonths"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function GetMaturityBonus(ByVal imonth As Integer, ByVal iTermMonths As Integer) As Double
           Dim MBonus As Double
           Dim RateMaturityBonus As Double

           ' The maturity bonus is 3.5% at maturity and at each of the three anniversaries before
           ' it (12, 24 and 36 months earlier); every other month gives 0.
           If imonth = iTermMonths Then
               RateMaturityBonus = 3.5
           ElseIf imonth = iTermMonths - 12 Then
               RateMaturityBonus = 3.5
           ElseIf imonth = iTermMonths - 24 Then
               RateMaturityBonus = 3.5
           ElseIf imonth = iTermMonths - 36 Then
               RateMaturityBonus = 3.5
           End If

           MBonus = RateMaturityBonus / 100
           GetMaturityBonus = MBonus
       End Function

       ''' <summary>
       ''' Calculates WOP rates
       ''' </summary>
       ''' <param name="HasWOP"></param>
       ''' <param name="Year"></param>
       ''' <param name="WOPPercentAdd"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Function Calculate_WOPRate(ByVal HasWOP As Boolean, ByVal Year As Integer, ByVal WOPPercentAdd As Integer) As Double
           ' The result is 0 when WOP is absent, when Year is past the last index of the filtered
           ' rates, or when the stored rate is 1 or more.
           Calculate_WOPRate = 0
           If HasWOP Then
               If Year > WOPRates.Rates.Count - 1 Then
                   Calculate_WOPRate = 0
               ElseIf WOPRates.Rates(Year).Rate >= 1 Then
                   Calculate_WOPRate = 0
               Else
                   ' Here the list is indexed by Year itself, while Calculate_BURate reads index
                   ' Year - 1.
                   Calculate_WOPRate = CDbl(WOPRates.Rates(Year).Rate)
                   ' For example, a rate of 0.002 with WOPPercentAdd 50 gives 0.002 * 1.5 = 0.003.
                   Calculate_WOPRate = Calculate_WOPRate * (1 + (WOPPercentAdd / 100))
               End If
           End If
       End Function

       ''' <summary>
       ''' GetRPQRate
       ''' </summary>
       ''' <param name="Year"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Function GetRPQRate(ByVal Year As Integer) As Double
           Dim qRate As Double = 0
           Dim maxRate As Double = 0
           ' Reads the QF table loaded into RdRates; Year is 1-based, so Qrates(Year - 1) is that
           ' year's rate.
           Dim qfRates As ObtaTec.QF = RdRates.RatesQF

           Select Case True
               ' A year past the table, or a stored rate of 1 or more, returns 1 at once.
               Case Year > qfRates.Count
                   Return 1
               Case qfRates.Qrates(Year - 1) >= 1
                   Return 1
               Case Else
                   ' The rate q becomes q / (1 - q), capped at 1 and then split into a monthly
                   ' value. For example, q = 0.2 gives 0.2 / 0.8 = 0.25, and 0.25 / 12 is about
                   ' 0.0208.
                   qRate = qfRates.Qrates(Year - 1) / (1 - qfRates.Qrates(Year - 1))
                   maxRate = 1
                   qRate = MinDouble(qRate, maxRate)
                   qRate = qRate / 12

           End Select
           qfRates = Nothing
           Return qRate
       End Function

       ''' <summary>
       ''' GetSPQRate
       ''' </summary>
       ''' <param name="Year"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Function GetSPQRate(ByVal Year As Integer) As Double
           Dim qRate As Double = 0
           Dim maxRate As Double = 0
           Dim qfRates As ObtaTec.QF = RdRates.RatesQF
           Select Case True
               Case Year > qfRates.Count
                   Return 1
               Case qfRates.Qrates(Year - 1) >= 1
                   Return 1
               Case Else
                   ' The same conversion as GetRPQRate but without the division by 12, so q = 0.2
                   ' returns 0.25.
                   qRate = qfRates.Qrates(Year - 1) / (1 - qfRates.Qrates(Year - 1))
                   maxRate = 1
                   qRate = MinDouble(qRate, maxRate)
           End Select
           qfRates = Nothing
           Return qRate
       End Function


	Private Sub Load(ByVal _quote As Quote)
		log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
		Dim loadTimer As Stopwatch = Stopwatch.StartNew()

           Try
			' Because the flag is Shared, only the first instance in the process reaches the
			' database; later calls skip straight to the timing log in Finally.
			If Not AreRatesLoaded Then
				log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, GNB, {0}", System.Reflection.MethodBase.GetCurrentMethod.ToString))
				'set the database name, path and password
                   With RdRates
                       ' The connection settings must be copied before SetUpDataAccess, which
                       ' opens the DataAccess connection used by every loader below.
                       .RatesDBName = RatesDBName
                       .RatesDBPath = RatesDBPath
                       .RatesDBPassword = RatesDBPassword
                   End With
                   RdRates.SetUpDataAccess()
                   RdRates.GrowthRates.Load(RdRates.DataAccess)
                   ' Product properties are read early, before the other tables, and
                   ' CalcFinalAnnuity and the unit charges depend on them.
                   SetProductProperties(RdRates.DataAccess)
				WOPRates.Load(RdRates.DataAccess)
                   BURates.Load(RdRates.DataAccess)

                   MortailityRates_Projected.Load(RdRates.DataAccess)
                   MortailityRates_Basic.Load(RdRates.DataAccess)
                   MortailityRates_Guaranteed.Load(RdRates.DataAccess)

                   LoadSurrenderFactors(RdRates.DataAccess)

                   LoadCoverageCobes(RdRates.DataAccess)
                   LoadBenefitCobes(RdRates.DataAccess)
                   LoadDeallocationRates(RdRates.DataAccess)

				' The flag is set only after every loader has returned, so an exception in any
				' loader leaves it False and the next call tries the whole load again.
				AreRatesLoaded = True
                   RdRates.DataAccess.Close()
               End If
		Finally
			' The Finally block logs elapsed milliseconds whether or not loading ran or succeeded.
			loadTimer.Stop()
			log.Info(String.Format("Perfstats : LOAD_RATES, GNB, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod.ToString, loadTimer.ElapsedMilliseconds))
			log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
		End Try
	End Sub

	Private Sub Filter(ByVal _quote As Quote)
		log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
		Dim filterTimer As Stopwatch = Stopwatch.StartNew()
           Try
               ' Filtering runs on every ReadInRates call, so the narrowed tables always reflect
               ' the quote passed most recently.
               RdRates.GrowthRates.Filter("GEN")
               FilterDeallocationRates(_quote.CommissionOption)
               If _quote.Benefits.HasBU Then
                   ' BU rates are narrowed only when the quote has the BU benefit. The smoker flag
                   ' passed is True only for NON_SMOKER, and the start, end and claim-end ages
                   ' come from the benefit settings.
                   BURates.Filter(CType(_quote.Client.OccupationClass, ObtaTec.BU.BUOccupationalGroup), CType(_quote.Benefits.BU_DeferredPeriod, ObtaTec.BU.DeferredPeriod), CType(_quote.Benefits.BU_PostClaimEscalation, ObtaTec.BU.PostClaimEscalation), _quote.Client.SmokerStatus = Enumerators.SmokerStatusType.NON_SMOKER, _quote.Benefits.BU_StartAge, _quote.Benefits.BU_EndAge, _quote.Benefits.BU_ClaimEndAge, "BU_Rider")
               End If
			If _quote.Benefits.HasWOP Then
                   ' WOP rates use AgeNext - 1 as the starting age and the quote's WOP end and
                   ' claim-end ages.
                   WOPRates.Filter(CType(_quote.Client.OccupationClass, ObtaTec.WOP.OccupationalGroup), CType(_quote.Benefits.WOP_Indexation, ObtaTec.WOP.Indexation), _quote.Client.SmokerStatus = Enumerators.SmokerStatusType.NON_SMOKER, _quote.Client.AgeNext - 1, _quote.WOPEndAge, _quote.WOPClaimEndAge, "WOP_Rider")
               End If

               ' The annuity rate is set last and written to a Shared field, so it is replaced for
               ' all instances on each filter.
               AssignAnnuityInterestRate(_quote)
           Finally
               filterTimer.Stop()
			log.Info(String.Format("Perfstats : FILTER_RATES, GNB, {0},{1}", System.Reflection.MethodBase.GetCurrentMethod.ToString, filterTimer.ElapsedMilliseconds))
			log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod.ToString)
           End Try
       End Sub

       ''' <summary>
       ''' AssignAnnuityInterestRate
       ''' </summary>
       ''' <param name="quote"></param>
       ''' <remarks></remarks>
       Private Sub AssignAnnuityInterestRate(ByVal quote As Quote)
           Select Case True
               ' The rate steps up by 0.15 for each year of term from 1.0 below 24 months to 1.6
               ' from 60 months; for example, 40 months gives 1.3.
               Case quote.PolicyTermInMonths < 24
                   AnnuityInterestRate = 1
               Case quote.PolicyTermInMonths < (36) : AnnuityInterestRate = 1.15
               Case quote.PolicyTermInMonths < (48) : AnnuityInterestRate = 1.3
               Case quote.PolicyTermInMonths < (60) : AnnuityInterestRate = 1.45
               Case Else : AnnuityInterestRate = 1.6
           End Select
       End Sub


       ''' <summary>
       ''' ReadInRates
       ''' </summary>
       ''' <param name="_quote"></param>
       ''' <remarks></remarks>
       Friend Sub ReadInRates(ByVal _quote As Quote)
		' Load must come before Filter because Filter narrows lists and holders that Load fills.
		Me.Load(_quote)
		Me.Filter(_quote)
	End Sub

       ''' <summary>
       ''' Load the Deallocation Rates
       ''' </summary>
       ''' <param name="oleDbConnection"></param>
       ''' <remarks></remarks>
       Private Sub LoadDeallocationRates(ByVal oleDbConnection As System.Data.OleDb.OleDbConnection)

		Dim objDeallocationRate As DeallocationRate

		Dim sSQL As String = "SELECT * FROM GNB_DeallocationRates"
		'Return data from the query
		Dim objRecSet As DataTable = New DataTable

		' A new list replaces any earlier one, so reloading does not add duplicate rows.
		DeallocationRates = New List(Of DeallocationRate)
           DeallocationRates.Clear()

		' Every row of the table is kept, whatever its commission type; narrowing happens later in
		' FilterDeallocationRates.
		objRecSet = SyraNor.Quotes.DataAccess.OleDbUtils.ExecuteTable(oleDbConnection, sSQL)
		For Each drRow As DataRow In objRecSet.Rows
			objDeallocationRate = New DeallocationRate()

               objDeallocationRate.PremuimType = DataAccess.OleDbUtils.ReadAsString(drRow("PremiumType"))
               objDeallocationRate.CommissionType = DataAccess.OleDbUtils.ReadAsCommissionOption(drRow("CommissionType"))
               objDeallocationRate.Term = DataAccess.OleDbUtils.ReadAsInt32(drRow("Term"))
               objDeallocationRate.MinAmount = DataAccess.OleDbUtils.ReadAsDouble(drRow("MinAmount"))
               objDeallocationRate.MaxAmount = DataAccess.OleDbUtils.ReadAsDouble(drRow("MaxAmount"))
               objDeallocationRate.MaxRollup = DataAccess.OleDbUtils.ReadAsInt32(drRow("MaxRollup"))
               objDeallocationRate.MinRollup = DataAccess.OleDbUtils.ReadAsInt32(drRow("MinRollup"))
               objDeallocationRate.Rate = DataAccess.OleDbUtils.ReadAsDouble(drRow("rate"))

			DeallocationRates.Add(objDeallocationRate)
		Next
	End Sub

       ''' <summary>
       ''' Filter the Deallocation Rates
       ''' </summary>
       ''' <param name="CommissionOption"></param>
       ''' <remarks></remarks>
       Private Sub FilterDeallocationRates(ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions)

           ' FindAll builds a new list, so DeallocationRates keeps every row and the filter can be
           ' repeated for another commission option.
           FilteredDeallocationRates = DeallocationRates.FindAll(Function(dr As SyraNor.Quotes.MivoTec.GenCalcEngine.DeallocationRate) dr.CommissionType = CommissionOption)
       End Sub

       ''' <summary>
       ''' BU rates
       ''' </summary>
       ''' <param name="Year"></param>
       ''' <param name="PercentAdd"></param>
       ''' <param name="PerMilleAdd"></param>
       ''' <param name="PerMilleDuration"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Function Calculate_BURate(ByVal Year As Integer, ByVal PercentAdd As Integer, ByVal PerMilleAdd As Integer, ByVal PerMilleDuration As Integer) As Double
           ' Year is 1-based here. A year past the table, or a stored rate of 1 or more, returns
           ' 1.
           If Year > BURates.Count Then
               Calculate_BURate = 1
           ElseIf BURates.Rates(Year - 1).Rate >= 1 Then
               Calculate_BURate = 1
           Else
               Calculate_BURate = CDbl(BURates.Rates(Year - 1).Rate)
               ' PercentAdd scales the base rate by 1 + PercentAdd / 100.
               Calculate_BURate = Calculate_BURate * (1 + (PercentAdd / 100))
               ' The per-mille loading is an annual figure spread monthly (/1000 /12). It applies
               ' up to PerMilleDuration, and a duration of 0 means every year. For example, rate
               ' 0.001, PercentAdd 25, PerMilleAdd 2, duration 5 and Year 3 give 0.00125 +
               ' 0.000167, about 0.00142.
               If PerMilleAdd > 0 AndAlso (Year <= PerMilleDuration OrElse PerMilleDuration = 0) Then
                   Calculate_BURate = Calculate_BURate + (PerMilleAdd / 12000)
               End If
           End If
           Return Calculate_BURate
       End Function

       ''' <summary>
       ''' LoadCoveragecobes
       ''' </summary>
       ''' <param name="objDataAccess"></param>
       ''' <remarks></remarks>
       Private Sub LoadCoverageCobes(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
           Dim objCoverageCobe As CoverageCobe
           Dim sSQL As String = "Select * from GNB_Cobes"
           ' A new list replaces any earlier one each time the tables are loaded.
           CoverageCobesList = New List(Of CoverageCobe)
           CoverageCobesList.Clear()
           Dim objRecSet As DataTable = New DataTable
           objRecSet = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, sSQL)
           For Each drRow As DataRow In objRecSet.Rows
               objCoverageCobe = New CoverageCobe

               ' CommissionOptionEnum is read as a string, converted to a commission option, and
               ' matched in GetCoverageCobe.
               objCoverageCobe.CommissionOption = DataAccess.OleDbUtils.ReadAsCommissionOption(CType(drRow("CommissionOptionEnum"), String))
               objCoverageCobe.IndexationRate = CType(drRow("IndexationRate"), String)
               ' Any PremiumType other than "S" maps to RegularPremium.
               objCoverageCobe.PremiumType = CType(IIf(CType(drRow("PremiumType"), String) = "S", CType(PremiumTypeEnum.SinglePremium, Integer), CType(PremiumTypeEnum.RegularPremium, Integer)), PremiumTypeEnum)
               objCoverageCobe.TextValue = CType(drRow("Cobe"), String)
               ' The product text is mapped through ReadAsProductType, so names outside its three
               ' cases become the enum's zero value.
               objCoverageCobe.Product = ReadAsProductType(CType(drRow("Product"), String))
               CoverageCobesList.Add(objCoverageCobe)

           Next

       End Sub

       ''' <summary>
       ''' LoadBenefitCobes
       ''' </summary>
       ''' <param name="objDataAccess"></param>
       ''' <remarks></remarks>
       Private Sub LoadBenefitCobes(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
           Dim objBenefitCobe As BenefitCobe
           Dim objRecSet As DataTable = New DataTable
           ' A new list replaces any earlier one each time the tables are loaded.
           BenefitCobesList = New List(Of BenefitCobe)
           BenefitCobesList.Clear()
           Dim sSQL As String = "Select * from GNB_BenefitCobes"
           objRecSet = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, sSQL)
           For Each drRow As DataRow In objRecSet.Rows
               objBenefitCobe = New BenefitCobe
               ' The benefit code and both indexation strings form the key GetBenefitCobe matches
               ' on; the Cobe column is the text returned.
               objBenefitCobe.BenefitCode = DataAccess.OleDbUtils.ReadAsBenefitType(drRow("BenefitCode"))
               objBenefitCobe.PremiumIndexation = DataAccess.OleDbUtils.ReadAsString(drRow("PremiumIndexation"))
               objBenefitCobe.BenefitIndexation = DataAccess.OleDbUtils.ReadAsString(drRow("BenefitIndexation"))
               objBenefitCobe.TextValue = DataAccess.OleDbUtils.ReadAsString(drRow("Cobe"))
               BenefitCobesList.Add(objBenefitCobe)
           Next
       End Sub

       ''' <summary>
       ''' Get  Annuity Cobes
       ''' </summary>
       ''' <param name="productType"></param>
       ''' <param name="CommissionOption"></param>
       ''' <param name="IndexationRate"></param>
       ''' <param name="PremiumType"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function GetCoverageCobe(ByVal productType As GNBTypes, ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions, ByVal IndexationRate As String, ByVal PremiumType As PremiumTypeEnum) As String
           ' All four fields must match. Find returns the first matching row in table order, and
           ' the list is filled only by the first Load.
           Return CoverageCobesList.Find(Function(p) p.Product = productType And p.CommissionOption = CommissionOption And p.PremiumType = PremiumType And p.IndexationRate = IndexationRate).TextValue
       End Function

       ''' <summary>
       '''  Returns Benefit Cobes
       ''' </summary>
       ''' <param name="BenefitCode"></param>
       ''' <param name="PremiumIndexation"></param>
       ''' <param name="BenefitIndexation"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Friend Shared Function GetBenefitCobe(ByVal BenefitCode As DataAccess.Enumerators.BenefitType, ByVal PremiumIndexation As String, ByVal BenefitIndexation As String) As String
           ' The match is on benefit code plus both indexation strings, and the first row in table
           ' order wins.
           Return BenefitCobesList.Find(Function(p) p.BenefitCode = BenefitCode And p.PremiumIndexation = PremiumIndexation And p.BenefitIndexation = BenefitIndexation).TextValue
       End Function

       ''' <summary>
       ''' Set Product Properties
       ''' </summary>
       ''' <param name="objDataAccess"></param>
       ''' <remarks></remarks>
       Private Shared Sub SetProductProperties(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)
           Dim sSQL As String = "Select * from GNB_Properties"
           Dim objRecSet As DataTable = New DataTable


           objRecSet = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, sSQL)

           ' Each row overwrites the same Shared fields, so if the table holds several rows the
           ' last one read decides every property.
           For Each drRow As DataRow In objRecSet.Rows
               Unit_Charge = DataAccess.OleDbUtils.ReadAsDouble(drRow("Unit_Charge"))
               ' The monthly charge is derived from the annual one rather than read, so it always
               ' equals Unit_Charge / 12.
               Monthly_Unit_Charge = Unit_Charge / 12
               FundManagementFeePercent = DataAccess.OleDbUtils.ReadAsDouble(drRow("FundMgmtFeePercent"))
               BidOfferSpread = DataAccess.OleDbUtils.ReadAsDouble(drRow("BidOfferSpread"))

               InitialExpenseCharge = DataAccess.OleDbUtils.ReadAsDouble(drRow("InitialExpenseCharge"))
               RenewalExpenseAnnuity = DataAccess.OleDbUtils.ReadAsDouble(drRow("RenewalExpenseAnnuity"))
               InitialExpenseAnnuity = DataAccess.OleDbUtils.ReadAsDouble(drRow("InitialExpenseAnnuity"))

           Next

       End Sub

       ''' <summary>
       ''' Load the Surrender Factors
       ''' </summary>
       ''' <param name="objDataAccess"></param>
       ''' <remarks></remarks>
       Private Sub LoadSurrenderFactors(ByVal objDataAccess As System.Data.OleDb.OleDbConnection)


           Dim objRecSet As DataTable = New DataTable
		' A new list replaces any earlier one, so reloading starts from an empty factor list.
		SurrenderFactors = New List(Of Double)


           SurrenderFactors.Clear()

           ' Ordering by Id makes list position follow Id order, which Calculate_DiscountFactor
           ' relies on when it indexes by remaining years.
           Dim sSQL As String = "Select * from GNB_SurrenderFactors order by Id"

		objRecSet = SyraNor.Quotes.DataAccess.OleDbUtils.ExecuteTable(objDataAccess, sSQL)

		For Each drRow As DataRow In objRecSet.Rows
			SurrenderFactors.Add(SyraNor.Quotes.DataAccess.OleDbUtils.ReadAsDouble(drRow("Rate")))
		Next

       End Sub

       ''' <summary>
       ''' Return the Product type based on string Value
       ''' </summary>
       ''' <param name="Product"></param>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Public Shared Function ReadAsProductType(ByVal Product As String) As GNBTypes
           ' Left unassigned, result keeps the enum's zero value when Product matches none of the
           ' three names.
           Dim result As GNBTypes
           Select Case True
               ' Matching compares against each enum member's name text, so the string must match
               ' exactly, including case.
               Case Product = GNBTypes.GNB_DV.ToString
                   result = GNBTypes.GNB_DV
               Case Product = GNBTypes.GNB_DZ.ToString
                   result = GNBTypes.GNB_DZ
               Case Product = GNBTypes.GNB_UK.ToString
                   result = GNBTypes.GNB_UK
           End Select

           Return result
       End Function
   End Class

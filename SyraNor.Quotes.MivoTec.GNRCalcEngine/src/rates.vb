' Loads a savings product's rate tables from an OLE DB database, narrows them to one quote, and
' answers per-month and per-year rate lookups for the calculation engine. ReadInRates is the entry
' point: Load fills the shared lists and product properties once per process, guarded by the
' shared AreLoaded flag, and then Filter narrows the ObtaTec rate objects and the deallocation
' list to the quote's age, smoker status, options and commission option. The lookup functions read
' this filtered state, so they only give meaningful results after ReadInRates has run. The shared
' fields are visible to every Rates instance, and each Filter call overwrites them.
Imports System.Math
Imports System.Reflection
Imports log4net


Public Class Rates

#Region "         Variablen"
    ''' <summary>
    ''' Shared by every instance and set to True only after every load step has finished, so an
    ''' exception part-way through leaves it False and the next ReadInRates call repeats the whole
    ''' load.
    ''' </summary>
    Shared AreLoaded As Boolean = False
    Protected Shared log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Set per quote by AssignAnnuityInterestRate from the policy-term band; because it is Shared,
    ''' it holds the value from the most recently filtered quote.
    ''' </summary>
    Friend Shared AnnuityInterestRate As Double
    ''' <summary>
    ''' Read from the first row of GNR_Properties by LoadProductProperties.
    ''' </summary>
    Friend Shared AnnuityInterestRateGtee As Double

    ''' <summary>
    ''' Holds the database settings and the connection (DataAccess) that every loader in Load reads
    ''' through before the connection is closed.
    ''' </summary>
    Friend RdRates As ObtaTec.ClsRdRates
    Friend objMortailityRates_Basic As ObtaTec.BasicMortalityRates
    Friend objMortailityRates_Projected As ObtaTec.ProjectedMortalityRates
    Friend objMortailityRates_Guaranteed As ObtaTec.GuaranteedMortalityRates
    Friend BURates As ObtaTec.BU.Rates

    Private WOPRates As ObtaTec.WOP.Rates

    ''' <summary>
    ''' Every row of GNR_DeallocationRates; FilterDeallocationRates builds the per-quote subset from
    ''' it.
    ''' </summary>
    Friend Shared DeallocationRates As List(Of DeallocationRate)
    ''' <summary>
    ''' Only the rows matching the current quote's commission option; GetDeallocationRate searches
    ''' this list, so Filter must run before that lookup.
    ''' </summary>
    Private Shared FilteredDeallocationRates As List(Of DeallocationRate)
    Private Shared FundCharges As List(Of Fund)

    ''' <summary>
    ''' Holds 42 slots (0..41); AssignSurrenderFactor fills 0..40 and leaves slot 41 at 0, and
    ''' Calculate_DiscountFactor indexes it by whole remaining years passed through MinInteger with
    ''' 40.
    ''' </summary>
    Friend Shared SurrenderFactors(41) As Double
    ''' <summary>
    ''' Holds 21 slots (0..20); AssignSPSurrFac fills only 0..15, so slots 16..20 keep the default
    ''' 0.
    ''' </summary>
    Friend Shared SP_SurrenderFactors(20) As Double

    Public Overloads ReadOnly Property IllustratedAnnuityRate() As Double
        Get
            Return AnnuityInterestRate
        End Get
    End Property

    ''' <summary>
    ''' calculates the Discount Factor for the given month
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    ''' <param name="Currentmonth">Month under consideration</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Calculate_DiscountFactor(ByRef quote As Quote, ByVal Currentmonth As Integer) As Double
        ' Returns 1 during the first 12 months unless CommissionOption is 9; otherwise it returns
        ' SurrenderFactors indexed by the remaining years. For example, term 240 months at month
        ' 120 leaves 10 years and gives SurrenderFactors(10) = 0.04, while month 12 with option 9
        ' leaves 19 years and gives 0.05.
        Dim SurrFactor As Double = 0
        ' The / operator yields a Double, so a partial year such as 7.5 is kept for DecimalCeiling
        ' instead of being truncated.
        Dim YearRemaining As Double = (quote.PolicyTermInMonths - Currentmonth) / 12
        If Currentmonth <= 12 And quote.CommissionOption <> 9 Then
            SurrFactor = 1
        Else
            SurrFactor = Rates.SurrenderFactors(MinInteger(DecimalCeiling(YearRemaining, 0), 40))
        End If
        Return SurrFactor
    End Function


    ''' <summary>
    ''' calculates the Discount Factor for the given month for Single Premium Quotes
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    ''' <param name="Currentmonth">Month under consideration</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Calculate_SP_DiscountFactor(ByRef quote As Quote, ByVal Currentmonth As Integer) As Double
        ' Has no first-year exemption, and the cap is the array's upper bound (20). For example,
        ' term 120 months at month 60 gives index 5 and factor 0.04, and any remaining-year index
        ' from 16 to 20 reads 0.
        Dim SurrFactor As Double = 0
        Dim YearRemaining As Double = (quote.PolicyTermInMonths - Currentmonth) / 12
        SurrFactor = Rates.SP_SurrenderFactors(MinInteger(DecimalCeiling(YearRemaining, 0), UBound(Rates.SP_SurrenderFactors)))
        Return SurrFactor
    End Function


#End Region


#Region "         Load"


    ''' <summary>
    ''' Loads all required rates from Database
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    Private Sub Load(ByVal quote As Quote)
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
        Dim stopwatch As Stopwatch = Stopwatch.StartNew()

        Try
            ' Each quote after the first skips all database work and reuses the shared lists and
            ' the already loaded ObtaTec objects.
            If AreLoaded = False Then

                log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, GNR, {0}", MethodBase.GetCurrentMethod().ToString()))

                ' The instance's RatesDBName, RatesDBPath and RatesDBPassword must be set before
                ' the first ReadInRates call; they are ignored once AreLoaded is True.
                With RdRates
                    .RatesDBName = Me.RatesDBName
                    .RatesDBPath = Me.RatesDBPath
                    .RatesDBPassword = Me.RatesDBPassword
                End With

                ' SetUpDataAccess must come before RdRates.Load and before every loader below,
                ' since they all read through RdRates.DataAccess.
                RdRates.SetUpDataAccess()
                RdRates.Load()
                LoadProductProperties(RdRates.DataAccess)

                WOPRates.Load(RdRates.DataAccess)
                BURates.Load(RdRates.DataAccess)

                objMortailityRates_Projected.Load(RdRates.DataAccess)
                objMortailityRates_Basic.Load(RdRates.DataAccess)
                LoadCoverageCobes(RdRates.DataAccess)
                LoadDeallocationRates(RdRates.DataAccess)
                LoadBenefitCobes(RdRates.DataAccess)
                LoadFundCharges(RdRates.DataAccess)
                ' The connection is closed only when every loader has succeeded; an exception
                ' skips the close and propagates out through the Finally.
                RdRates.DataAccess.Close()

                AreLoaded = True

            End If

        Finally
            ' Runs even when the load was skipped or threw, so the timing is always logged,
            ' including near-zero times for cached calls.
            stopwatch.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, GNR, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stopwatch.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Replaces FundCharges with one Fund per row of GNR_FundCharges, mapping the Value column to
    ''' charge; AssignFundCharges later looks these up by code.
    ''' </summary>
    Private Sub LoadFundCharges(ByVal objDataAccess As OleDb.OleDbConnection)
        Dim objDatatable As New DataTable
        Dim dr As DataRow
        Dim strquery As String
        Dim fundItem As Fund

        strquery = "Select * from GNR_FundCharges"
        FundCharges = New List(Of Fund)
        FundCharges.Clear()
        objDatatable = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, strquery)
        For Each dr In objDatatable.Rows
            fundItem = New Fund()
            fundItem.name = DataAccess.OleDbUtils.ReadAsString(dr.Item("Name"))
            fundItem.code = DataAccess.OleDbUtils.ReadAsString(dr.Item("Code"))
            fundItem.charge = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("Value"))
            fundItem.order = DataAccess.OleDbUtils.ReadAsInt32(dr.Item("Order"))
            fundItem.assetClass = DataAccess.OleDbUtils.ReadAsString(dr.Item("assetClass"))
            FundCharges.Add(fundItem)
        Next
    End Sub

    ''' <summary>
    ''' Filters Loaded Rates object wrt quote data and calculation scenario (named mode)
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    ''' <remarks></remarks>
    Private Sub Filter(ByVal quote As Quote)
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
        Dim stopwatch As Stopwatch = Stopwatch.StartNew()

        Try
            ' Narrows the main rate tables to the client's age-next-birthday and smoker status;
            ' Smoker maps to the library's Smoker value and every other status maps to NonSmoker.
            RdRates.Filter( _
                False, _
                False, _
                False, _
                quote.Client.AgeNext, _
                IIf(quote.Client.SmokerStatus = Enumerators.enumSmokerStatus.Smoker, ObtaTec.ClsRdRates.eSmokerStatus.Smoker, ObtaTec.ClsRdRates.eSmokerStatus.NonSmoker))

            ' Must run on each quote, because GetDeallocationRate reads only the subset this call
            ' produces.
            FilterDeallocationRates(quote.CommissionOption)

            RdRates.GrowthRates.Filter("GNR")
            ' BU rates are filtered only when the quote has the BU benefit, so Calculate_BURate
            ' reflects whatever state BURates was last left in when HasBU is False. Here the
            ' smoker argument is True only for NON_SMOKER.
            If quote.Benefits.HasBU Then
                BURates.Filter(quote.Client.OccupationClass,
                               quote.Benefits.BU_DeferredPeriod,
                               quote.Benefits.BU_PostClaimEscalation,
                               quote.Client.SmokerStatus = Enumerators.enumSmokerStatus.NON_SMOKER,
                               quote.Benefits.BU_StartAge,
                               quote.Benefits.BU_EndAge,
                               quote.Benefits.BU_ClaimEndAge,
                               "GNR_BU_Rider")
            End If
            ' Passes AgeNext - 1 as the age, unlike the main rate filter above, which takes
            ' AgeNext unchanged.
            If quote.Benefits.HasWOP Then
                WOPRates.Filter(
                    quote.Client.OccupationClass,
                    quote.Benefits.WOP_Indexation,
                    quote.Client.SmokerStatus = Enumerators.enumSmokerStatus.NON_SMOKER,
                    (quote.Client.AgeNext - 1),
                    quote.WOPEndAge,
                    quote.WOPClaimEndAge,
                    "GNR_WOP_Rider")
            End If
            ' Both steps rely on data from Load: FundCharges for the fund lookup and the quote
            ' term for the annuity band.
            AssignFundCharges(quote)
            AssignAnnuityInterestRate(quote)
        Finally
            stopwatch.Stop()
            log.Info(String.Format("Perfstats : FILTER_RATES, GNR, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stopwatch.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Select Case True takes the first true case, so each band's lower bound comes from the case
    ''' before it: under 24 months gives 1, 24..35 gives 1.15, 36..47 gives 1.3, 48..59 gives 1.45,
    ''' and 60 or more gives 1.6; for example, a 30-month term gives 1.15.
    ''' </summary>
    Private Sub AssignAnnuityInterestRate(ByVal quote As Quote)
        Select Case True
            Case quote.PolicyTermInMonths < 24
                AnnuityInterestRate = 1

            Case quote.PolicyTermInMonths < 36
                AnnuityInterestRate = 1.15

            Case quote.PolicyTermInMonths < 48
                AnnuityInterestRate = 1.3

            Case quote.PolicyTermInMonths < 60
                AnnuityInterestRate = 1.45

            Case Else
                AnnuityInterestRate = 1.6

        End Select
    End Sub


    ''' <summary>
    ''' Sets fund charges
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    Private Sub AssignFundCharges(ByVal quote As Quote)
        ' Fills each quote fund's charge, name, order and asset class from the FundCharges entry
        ' with the same code, then sorts the quote's funds by that order; a quote with no funds is
        ' left unchanged.
        Dim tempFund As Fund
        If _
            quote.Funds.Count > 0 _
        Then
            For Each quoteFund In quote.Funds
                tempFund = FundCharges.Find(
                    Function(dr As Fund)
                        Return dr.code = quoteFund.code
                    End Function)
                quoteFund.charge = tempFund.charge
                quoteFund.name = tempFund.name
                quoteFund.order = tempFund.order
                quoteFund.assetClass = tempFund.assetClass
            Next
            ' List.Sort is not stable, so funds sharing an order value may change their relative
            ' position.
            quote.Funds.Sort(
                Function(x As Fund, y As Fund)
                    Return x.order.CompareTo(y.order)
                End Function
            )
        End If
    End Sub

    ''' <summary>
    ''' Loads and filters the rates for the quote
    ''' </summary>
    ''' <param name="quote">Quote Object</param>
    ''' <remarks></remarks>
    Friend Sub ReadInRates(ByVal quote As Quote)
        ' Load must precede Filter, because Filter reads the lists and rate objects that Load
        ' fills.
        Call Load(quote)
        Call Filter(quote)
    End Sub

#End Region

#Region "         WOP"

    ''' <summary>
    ''' Year is a zero-based index into WOPRates.Rates, unlike the BU and life-cover lookups, which
    ''' use Year - 1. It returns 0 when WOP is absent, when the year is past the table or when the
    ''' stored rate is 1 or more; otherwise it returns the rate raised by WOPPercentAdd percent, so
    ''' 0.002 with 50 gives 0.003.
    ''' </summary>
    Friend Function Calculate_WOPRate(ByVal HasWOP As Boolean, ByVal Year As Integer, ByVal WOPPercentAdd As Integer) As Double
        Dim WOPRate As Double = 0

        If HasWOP Then
            If Year > WOPRates.Rates.Count - 1 Then ' Count - 1 is the last year 
                WOPRate = 0
            ElseIf WOPRates.Rates(Year).Rate >= 1 Then
                WOPRate = 0
            Else
                WOPRate = WOPRates.Rates(Year).Rate
                ' Integer / Integer gives a Double in Visual Basic, so 50 / 100 is 0.5 and not 0.
                WOPRate *= 1 + (WOPPercentAdd / 100)

            End If
        End If
        Return WOPRate

    End Function


    ''' <summary>
    ''' Fills SurrenderFactors by remaining whole years: 0..5 get 0, 6..16 get 0.04, 17..24 get
    ''' 0.05, 25..31 get 0.055, 32..34 get 0.06, and 35..40 get 0.07.
    ''' </summary>
    Private Sub AssignSurrenderFactor()

        For i As Integer = 0 To 5
            Rates.SurrenderFactors(i) = 0
        Next

        For i As Integer = 6 To 16
            Rates.SurrenderFactors(i) = 0.04
        Next

        For i As Integer = 17 To 24
            Rates.SurrenderFactors(i) = 0.05
        Next

        For i As Integer = 25 To 30
            Rates.SurrenderFactors(i) = 0.055
        Next
        Rates.SurrenderFactors(31) = 0.055
        Rates.SurrenderFactors(32) = 0.06
        Rates.SurrenderFactors(33) = 0.06
        Rates.SurrenderFactors(34) = 0.06
        For i As Integer = 35 To 40
            Rates.SurrenderFactors(i) = 0.07
        Next

    End Sub

    ''' <summary>
    ''' Sets SP_SurrenderFactors 0..15 to 0.04 and leaves 16..20 at 0.
    ''' </summary>
    Private Sub AssignSPSurrFac()
        Rates.SP_SurrenderFactors(0) = 0.04
        Rates.SP_SurrenderFactors(1) = 0.04
        Rates.SP_SurrenderFactors(2) = 0.04
        Rates.SP_SurrenderFactors(3) = 0.04
        Rates.SP_SurrenderFactors(4) = 0.04
        Rates.SP_SurrenderFactors(5) = 0.04
        Rates.SP_SurrenderFactors(6) = 0.04
        Rates.SP_SurrenderFactors(7) = 0.04
        Rates.SP_SurrenderFactors(8) = 0.04
        Rates.SP_SurrenderFactors(9) = 0.04
        Rates.SP_SurrenderFactors(10) = 0.04
        Rates.SP_SurrenderFactors(11) = 0.04
        Rates.SP_SurrenderFactors(12) = 0.04
        Rates.SP_SurrenderFactors(13) = 0.04
        Rates.SP_SurrenderFactors(14) = 0.04
        Rates.SP_SurrenderFactors(15) = 0.04
    End Sub

    ''' <summary>
    ''' Each construction creates fresh ObtaTec rate objects and rewrites the shared surrender
    ''' tables with the same constant values.
    ''' </summary>
    Public Sub New()

        RdRates = New ObtaTec.ClsRdRates
        WOPRates = New ObtaTec.WOP.Rates
        BURates = New ObtaTec.BU.Rates
        objMortailityRates_Basic = New ObtaTec.BasicMortalityRates
        objMortailityRates_Guaranteed = New ObtaTec.GuaranteedMortalityRates
        objMortailityRates_Projected = New ObtaTec.ProjectedMortalityRates

        Call AssignSurrenderFactor()
        Call AssignSPSurrFac()

    End Sub

#End Region

#Region "         BU"

    ''' <summary>
    ''' Year is one-based. It returns 1 when Year is past BURates.Count or when the stored rate is 1
    ''' or more. Otherwise the stored rate is raised by PercentAdd percent and, while Year is within
    ''' PerMilleDuration or the duration is 0, PerMilleAdd / 12000 is added. For example, 0.001 with
    ''' 20 percent and 3 per mille over 5 years gives 0.0012 + 0.00025 = 0.00145 in year 4 and
    ''' 0.0012 in year 6.
    ''' </summary>
    Friend Function Calculate_BURate(ByVal Year As Integer, ByVal PercentAdd As Integer, ByVal PerMilleAdd As Integer, ByVal PerMilleDuration As Integer) As Double
        Dim BURate As Double

        If Year > BURates.Count Then
            BURate = 1
        ElseIf BURates.Rates(Year - 1).Rate >= 1 Then
            BURate = 1
        Else
            BURate = BURates.Rates(Year - 1).Rate
            BURate *= 1 + (PercentAdd / 100)
            If PerMilleAdd > 0 Then
                If Year <= PerMilleDuration Or PerMilleDuration = 0 Then
                    BURate += PerMilleAdd / 12000
                End If

            End If
        End If

        Return BURate

    End Function


#End Region

#Region "         Disability"
    ''' <summary>
    ''' Applies the same rules and additions as Calculate_BURate to the filtered RatesQF.Qrates
    ''' table, with 1 returned past the table's Count or for a stored rate of 1 or more.
    ''' </summary>
    Friend Function Calculate_LifeCoverRate(ByVal Year As Integer, ByVal PercentAdd As Integer, ByVal PerMilleAdd As Integer, ByVal PerMilleDuration As Integer) As Double
        Dim DiRate As Double

        With RdRates.RatesQF

            If Year > .Count Then
                DiRate = 1
            ElseIf .Qrates(Year - 1) >= 1 Then
                DiRate = 1
            Else
                DiRate = MinDouble(.Qrates(Year - 1), 1)
                DiRate *= 1 + (PercentAdd / 100)
                If PerMilleAdd > 0 Then
                    If Year <= PerMilleDuration Or PerMilleDuration = 0 Then
                        DiRate += PerMilleAdd / 12000
                    End If

                End If
            End If

        End With

        Return DiRate
    End Function

#End Region

#Region "         BenefitCobes"
    ''' <summary>
    ''' Returns a Decimal by policy year: years below 6 give 0, 6..10 give 0.05, 11..15 give 0.1,
    ''' and 16 and above give 0.15.
    ''' </summary>
    Friend Shared Function BU_PremiumHolidayAdjustmentRates(year As Integer) As Decimal
        Dim rate As Decimal = 0.0
        Select Case True
            Case year < 6
                rate = 0
            Case year >= 6 And year < 11
                rate = 0.05D
            Case year >= 11 And year < 16
                rate = 0.1D
            Case year >= 16
                rate = 0.15D
        End Select
        Return rate
    End Function

    ''' <summary>
    ''' Returns how far the death-benefit sum exceeds the fund value, floored at 0 through
    ''' MaxDouble; a DB_SA of 0 compares the fund value with itself, which yields 0.
    ''' </summary>
    Private Function GetFENTATIA_SumatRisk(ByVal DB_SA As Double, ByVal FundValue As Double) As Double
        Dim FENTATIA_SumAtRisk As Double
        Dim TempDB_SA As Double
        If DB_SA = 0 Then
            TempDB_SA = MaxDouble(FundValue, FundValue)
        Else
            TempDB_SA = MaxDouble(DB_SA, FundValue)
        End If

        FENTATIA_SumAtRisk = TempDB_SA - FundValue
        FENTATIA_SumAtRisk = MaxDouble(FENTATIA_SumAtRisk, 0)
        Return FENTATIA_SumAtRisk
    End Function


    ''' <summary>
    ''' Returns a nonzero value only when YearRemaining is 0, with the percentage set by term band:
    ''' under 15 gives 6, 15..19 gives 6.5, 20..24 gives 7.5, 25..34 gives 8.5, and 35 or more gives
    ''' 9. The result is divided by 100, so term 22 gives 0.075.
    ''' </summary>
    Friend Shared Function GetMaturityBonusSP(ByVal YearRemaining As Integer, ByVal Term As Integer) As Double
        Dim MaturityBonus As Double = 0

        Select Case True
            Case Term < 15
                If YearRemaining = 0 Then MaturityBonus = 6
            Case Term >= 15 And Term < 20
                If YearRemaining = 0 Then MaturityBonus = 6.5
            Case Term >= 20 And Term < 25
                If YearRemaining = 0 Then MaturityBonus = 7.5
            Case Term >= 25 And Term < 35
                If YearRemaining = 0 Then MaturityBonus = 8.5
            Case Term >= 35
                If YearRemaining = 0 Then MaturityBonus = 9

        End Select

        Return MaturityBonus / 100
    End Function


    ''' <summary>
    ''' Adds two percentage parts and divides by 100. The term part applies only at month 144, and
    ''' the anniversary part applies at each multiple of 12 months after year 5. For example, month
    ''' 144 with a 180-month term, Freq 12 and Premium 100 has a Freq * Premium of 1200, which is
    ''' above 1199, so the sum is 6 + 0.4 and the result is 0.064.
    ''' </summary>
    Friend Shared Function GetOnGoingBonus(ByVal imonth As Integer, ByVal iTermMonths As Integer, ByVal Freq As Integer, ByVal Premium As Double) As Double
        Dim OnGoingBonus_Term As Double
        If imonth = 144 Then
            If iTermMonths <= 15 * 12 Then
                If Freq * Premium > 1199 Then
                    OnGoingBonus_Term = 6
                Else
                    OnGoingBonus_Term = 4.5
                End If
            ElseIf iTermMonths > 15 * 12 And iTermMonths <= 20 * 12 Then
                OnGoingBonus_Term = 4.5
            Else
                OnGoingBonus_Term = 3
            End If
        End If

        Dim OnGoingBonus_AnniversaryDate As Double

        If imonth Mod 12 = 0 Then

            ' This division is reached only when imonth is a multiple of 12, so the quotient is a
            ' whole number of years; years 1..5 add nothing.
            If imonth / 12 > 5 And imonth / 12 < 15 Then
                OnGoingBonus_AnniversaryDate = 0.4
            ElseIf imonth / 12 >= 15 Then
                OnGoingBonus_AnniversaryDate = 0.6

            End If
        End If

        Return (OnGoingBonus_Term + OnGoingBonus_AnniversaryDate) / 100
    End Function


    ''' <summary>
    ''' Returns a display string with a comma as the decimal separator rather than a number; any
    ''' commission option not listed returns String.Empty.
    ''' </summary>
    Friend Shared Function GetPostYear11_AllocationRate(ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions) As String
        Dim PostYear11_IntRate As String = String.Empty

        Select Case CommissionOption
            Case DataAccess.Enumerators.CommissionOptions.CHOICE01, DataAccess.Enumerators.CommissionOptions.CHOICE02, DataAccess.Enumerators.CommissionOptions.CHOICE06, DataAccess.Enumerators.CommissionOptions.CHOICE08
                PostYear11_IntRate = "101,00 %"

            Case DataAccess.Enumerators.CommissionOptions.CHOICE04
                PostYear11_IntRate = "102,00 %"

            Case DataAccess.Enumerators.CommissionOptions.CHOICE05, DataAccess.Enumerators.CommissionOptions.CHOICE07
                PostYear11_IntRate = "100,00 %"

            Case DataAccess.Enumerators.CommissionOptions.CHOICE09
                PostYear11_IntRate = "102,50 %"

        End Select
        Return PostYear11_IntRate
    End Function


    ''' <summary>
    ''' Returns 0.035 in the final month of the term and at 12, 24 and 36 months before it, and 0
    ''' otherwise; with a 120-month term, months 84, 96, 108 and 120 qualify. iTerminMonths is
    ''' passed ByRef but is never changed.
    ''' </summary>
    Friend Shared Function GetMaturityBonus(ByVal imonth As Integer, ByRef iTerminMonths As Integer) As Double

        Dim MaturityBonus As Double
        If imonth = iTerminMonths Then
            MaturityBonus = 3.5
        ElseIf imonth = iTerminMonths - 12 Then
            MaturityBonus = 3.5
        ElseIf imonth = iTerminMonths - 24 Then
            MaturityBonus = 3.5
        ElseIf imonth = iTerminMonths - 36 Then
            MaturityBonus = 3.5
        End If
        Return MaturityBonus / 100
    End Function
    Friend Shared CoverageCobesList As List(Of CoverageCobe)
    Friend Shared BenefitCobesList As List(Of BenefitCobe)

    ''' <summary>
    ''' Rebuilds CoverageCobesList from GNR_Cobes; a PremiumType of "R" maps to RegularPremium, and
    ''' any other text maps to SinglePremium.
    ''' </summary>
    Private Sub LoadCoverageCobes(ByVal objDataAccess As OleDb.OleDbConnection)
        Dim objDatatable As New DataTable
        Dim dr As DataRow

        CoverageCobesList = New List(Of CoverageCobe)
        Dim strquery As String

        Dim objcoverageCobes As CoverageCobe

        CoverageCobesList.Clear()

        strquery = "Select * from GNR_Cobes"
        objDatatable = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, strquery)
        For Each dr In objDatatable.Rows

            objcoverageCobes = New CoverageCobe()
            objcoverageCobes.CommissionOption = DataAccess.OleDbUtils.ReadAsCommissionOption(dr.Item("CommissionOptionEnum"))
            objcoverageCobes.IndexationRate = DataAccess.OleDbUtils.ReadAsInt32(dr.Item("IndexationRate"))
            objcoverageCobes.PremiumType = IIf(DataAccess.OleDbUtils.ReadAsString(dr.Item("PremiumType")) = "R", Enumerators.PremiumType.RegularPremium, Enumerators.PremiumType.SinglePremium)
            objcoverageCobes.TextValue = DataAccess.OleDbUtils.ReadAsString(dr.Item("Cobe"))
            CoverageCobesList.Add(objcoverageCobes)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds BenefitCobesList from GNR_BenefitCobes, keyed by benefit code, premium indexation
    ''' and benefit indexation.
    ''' </summary>
    Private Sub LoadBenefitCobes(ByVal objDataAccess As OleDb.OleDbConnection)

        Dim objDatatable As New DataTable

        Dim objBenefitCobes As BenefitCobe
        Dim dr As DataRow

        Dim strquery As String
        strquery = "Select * from GNR_BenefitCobes"
        BenefitCobesList = New List(Of BenefitCobe)

        BenefitCobesList.Clear()
        objDatatable = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, strquery)
        For Each dr In objDatatable.Rows
            objBenefitCobes = New BenefitCobe()

            objBenefitCobes.BenefitCode = DataAccess.OleDbUtils.ReadAsBenefitType(dr.Item("BenefitCode"))
            objBenefitCobes.PremiumIndexation = DataAccess.OleDbUtils.ReadAsInt32(dr.Item("PremiumIndexation"))
            objBenefitCobes.BenefitIndexation = DataAccess.OleDbUtils.ReadAsInt32(dr.Item("BenefitIndexation"))
            objBenefitCobes.TextValue = DataAccess.OleDbUtils.ReadAsString(dr.Item("Cobe"))

            BenefitCobesList.Add(objBenefitCobes)
        Next
    End Sub

    Friend Shared Function GetCoverageCobe(ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions, ByVal IndexationRate As Integer, PremiumType As Enumerators.PremiumType) As String
        ' List.Find returns the first match in table row order, so a duplicate key combination
        ' resolves to the earliest row loaded.
        Dim foundCobe As CoverageCobe = CoverageCobesList.Find(Function(p) p.CommissionOption = CommissionOption And p.PremiumType = PremiumType And p.IndexationRate = IndexationRate)
        Return foundCobe.TextValue

    End Function

    Friend Shared Function GetBenefitCobe(ByVal BenefitCode As DataAccess.Enumerators.BenefitType,
                                          ByVal PremiumIndexation As Integer,
                                          ByVal BenefitIndexation As Integer) As String
        ' Matches on all three keys, and, as with coverage cobes, the first row in load order
        ' wins.
        Dim foundCobe As BenefitCobe = BenefitCobesList.Find(Function(p) p.BenefitCode = BenefitCode And p.PremiumIndexation = PremiumIndexation And p.BenefitIndexation = BenefitIndexation)
        Return foundCobe.TextValue
    End Function

#End Region


#Region "         Product Properties"
    ''' <summary>
    ''' Charge for the Units allocated to the plan fund
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Unit_Charge As Double

    ''' <summary>
    ''' Derived at load time as the annual Unit_Charge divided by 12, so a loaded 0.012 becomes
    ''' 0.001.
    ''' </summary>
    Friend Shared Monthly_Unit_Charge As Double
    ''' <summary>
    ''' Fixed in code rather than read from GNR_Properties; the same applies to the next line.
    ''' </summary>
    Friend Shared FENTATIA_FundManagementCharge As Double = 0.0151
    Friend Shared APM_FundManagementCharge As Double = 0.016

    ''' <summary>
    ''' Bid Offer Spread on Unit Funds
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared BidOfferSpread As Double
    ''' <summary>
    ''' Inflation on annual policy fee
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared PolicyFeeInflation As Double
    ''' <summary>
    ''' Read from GNR_Properties by LoadProductProperties, along with the two annuity expense values
    ''' below.
    ''' </summary>
    Friend Shared InitialExpenseCharge As Double
    Friend Shared RenewalExpenseAnnuity As Double
    Friend Shared InitialExpenseAnnuity As Double

    ''' <summary>
    ''' Loads the product properties from Database
    ''' </summary>
    ''' <param name="objDataAccess">Database connection</param>
    Private Shared Sub LoadProductProperties(ByVal objDataAccess As OleDb.OleDbConnection)
        ' Only the first row of GNR_Properties is used (Exit For); an empty table leaves every
        ' property at its previous or default value.
        Dim objDatatable As New DataTable
        Dim dr As DataRow
        Dim strquery As String = "Select * from GNR_Properties"

        objDatatable = DataAccess.OleDbUtils.ExecuteTable(objDataAccess, strquery)
        For Each dr In objDatatable.Rows
            AnnuityInterestRateGtee = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("AnnuityIntRateGtee"))
            Unit_Charge = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("Unit_Charge"))
            Monthly_Unit_Charge = Unit_Charge / 12
            BidOfferSpread = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("BidOfferSpread"))
            PolicyFeeInflation = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("PolicyFeeInflation"))
            InitialExpenseCharge = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("InitialExpenseCharge"))
            RenewalExpenseAnnuity = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("RenewalExpenseAnnuity"))
            InitialExpenseAnnuity = DataAccess.OleDbUtils.ReadAsDouble(dr.Item("InitialExpenseAnnuity"))
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Calculates Policy fee for different Premiums, Terms and Frequencies
    ''' </summary>
    ''' <param name="Frequency"></param>
    ''' <param name="Term"></param>
    ''' <param name="Prem"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function CalculatePolicyFee(ByVal Frequency As Enumerators.FrequencyType, ByVal Term As Integer, ByVal Prem As Double) As Double
        ' Picks a flat fee from the term band and two premium thresholds, which are 60 and 100
        ' times NoOfMonths(Frequency). Terms under 16 give 3.5 up to the upper threshold and 4.17
        ' above it. Terms 16..20 give 3.5, 4.17 or 5, and terms 21 and up give 4.17, 5 or 5.42.
        ' For example, if NoOfMonths gives 3, the thresholds are 180 and 300, so term 18 with
        ' premium 250 gives 4.17.
        Dim Level1PolicyFee As Double = 0
        Dim Level1strategy As Double = 60 * Enumerators.EnumFunctions.NoOfMonths(Frequency)
        Dim Level2strategy As Double = 100 * Enumerators.EnumFunctions.NoOfMonths(Frequency)

        Select Case Term
            Case Is < 16

                If Level2strategy >= Prem Then
                    Level1PolicyFee = 3.5
                Else
                    Level1PolicyFee = 4.17
                End If

            Case 16 To 20

                If Level1strategy >= Prem Then
                    Level1PolicyFee = 3.5
                ElseIf Level2strategy >= Prem Then
                    Level1PolicyFee = 4.17
                Else
                    Level1PolicyFee = 5
                End If

            Case Is >= 21

                If Level1strategy >= Prem Then
                    Level1PolicyFee = 4.17
                ElseIf Level2strategy >= Prem Then
                    Level1PolicyFee = 5
                Else
                    Level1PolicyFee = 5.420000000000001
                End If
        End Select

        Return Level1PolicyFee
    End Function

    ''' <summary>
    ''' Caps the rollup year and the term at 35 via MinInteger and passes the premium through
    ''' DecimalCeiling to 2 places. It then returns the rate of the first filtered row whose premium
    ''' type and commission match, whose inclusive amount and rollup ranges contain those values,
    ''' and whose Term equals the capped term; a term of 40 therefore uses the term-35 rows.
    ''' </summary>
    Friend Shared Function GetDeallocationRate(ByVal PremiumType As String, ByVal CurrentRollupYear As Integer, ByVal Term As Integer, ByVal Premium As Double, ByVal commissionType As DataAccess.Enumerators.CommissionOptions) As Double
        Dim foundRate As DeallocationRate
        Dim Rate As Double = 0

        Dim CurrentRollupYear_Local = MinInteger(CurrentRollupYear, 35)
        Dim term_Local = MinInteger(Term, 35)
        Dim premium_Local As Double = DecimalCeiling(Premium, 2)

        foundRate = FilteredDeallocationRates.Find(
            Function(dr As DeallocationRate)
                Return _
                    dr.PremuimType = PremiumType And
                    dr.CommissionType = commissionType And
                    dr.MaxAmount >= premium_Local And
                    dr.MinAmount <= premium_Local And
                    dr.MinRollup <= CurrentRollupYear_Local And
                    dr.MaxRollup >= CurrentRollupYear_Local And
                    dr.Term = term_Local
            End Function)

        Rate = foundRate.Rate


        Return Rate
    End Function

    ''' <summary>
    ''' Replaces DeallocationRates with every row of GNR_DeallocationRates; the rollup and amount
    ''' bounds are stored as read and are compared inclusively by GetDeallocationRate.
    ''' </summary>
    Private Sub LoadDeallocationRates(oleDbConnection As OleDb.OleDbConnection)
        DeallocationRates = New List(Of DeallocationRate)
        Dim strquery As String = "SELECT * FROM GNR_DeallocationRates "
        Dim newRate As DeallocationRate
        Dim dt As New DataTable
        DeallocationRates.Clear()
        dt = DataAccess.OleDbUtils.ExecuteTable(oleDbConnection, strquery)

        For Each dr As DataRow In dt.Rows
            newRate = New DeallocationRate
            newRate.PremuimType = DataAccess.OleDbUtils.ReadAsString(dr("PremiumType"))
            newRate.CommissionType = DataAccess.OleDbUtils.ReadAsCommissionOption(dr("CommissionType"))
            newRate.Term = DataAccess.OleDbUtils.ReadAsInt32(dr("Term"))
            newRate.MinAmount = DataAccess.OleDbUtils.ReadAsDouble(dr("MinAmount"))
            newRate.MaxAmount = DataAccess.OleDbUtils.ReadAsDouble(dr("MaxAmount"))
            newRate.MaxRollup = DataAccess.OleDbUtils.ReadAsInt32(dr("MaxRollup"))
            newRate.MinRollup = DataAccess.OleDbUtils.ReadAsInt32(dr("MinRollup"))
            newRate.Rate = DataAccess.OleDbUtils.ReadAsDouble(dr("rate"))
            DeallocationRates.Add(newRate)
        Next
    End Sub

    ''' <summary>
    ''' Builds a new list on each call, holding only the rows whose CommissionType equals the
    ''' quote's option, and assigns it to the shared field.
    ''' </summary>
    Private Sub FilterDeallocationRates(ByVal CommissionOption As DataAccess.Enumerators.CommissionOptions)
        FilteredDeallocationRates = DeallocationRates.FindAll(
            Function(dr As DeallocationRate)
                Return dr.CommissionType = CommissionOption
            End Function)
    End Sub


#End Region


    ''' <summary>
    ''' Used only by the first successful Load, which copies these into RdRates before opening the
    ''' database.
    ''' </summary>
    Friend RatesDBName As String
    Friend RatesDBPath As String
    Friend RatesDBPassword As String
End Class

Option Strict On
Option Explicit On

Imports System.Reflection
Imports log4net
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine.Enumerators
Imports BenefitType = SyraNor.Quotes.DataAccess.Enumerators.BenefitType
Imports CommissionOptions = SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions

''' <summary>
''' The GNP tariff: product properties, fund charges, allocation charges, surrender factors and
''' tariff codes from the GNP_ tables, with the growth rates, death, disability and
''' critical-illness rates, annuity mortality and BU and WOP rider rates read through ObtaTec.
''' The tables are read once per process (Shared); the filtered rates belong to the instance.
''' </summary>
Friend Class Rates

#Region " Variables "

    Protected Shared log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    Private Shared AreLoaded As Boolean = False

    Friend RatesDBName As String
    Friend RatesDBPath As String
    Friend RatesDBPassword As String

    Friend RdRates As ObtaTec.ClsRdRates
    Friend MortalityRates_Basic As ObtaTec.BasicMortalityRates
    Friend MortalityRates_Projected As ObtaTec.ProjectedMortalityRates
    ''' <summary>
    ''' Yearly death, disability and critical-illness rates from the age next birthday on, set by
    ''' Filter for the benefits the quote holds.
    ''' </summary>
    Private LifeRates, DisabilityRates, CriticalIllnessRates As Double()
    Private BURates As ObtaTec.BU.Rates
    Private WOPRates As ObtaTec.WOP.Rates

    ''' <summary>
    ''' Yearly management charges (fractions) of the FENTATIA and APM funds, from GNP_FundCharges.
    ''' </summary>
    Friend Shared FENTATIA_FundManagementCharge As Decimal
    Friend Shared APM_FundManagementCharge As Decimal

    ''' <summary>
    ''' Guarantee charge on the FENTATIA fund, a twelfth of the yearly Unit_Charge each month.
    ''' </summary>
    Friend Shared Monthly_Unit_Charge As Double
    ''' <summary>
    ''' Share of an allocation to the unit-linked funds that buys units (the rest is the spread).
    ''' </summary>
    Friend Shared BidOfferSpread As Double
    ''' <summary>
    ''' Policy fee taken from the fund each month.
    ''' </summary>
    Friend Shared PolicyFee As Double
    ''' <summary>
    ''' Share of the fund added at each anniversary from the sixth year on.
    ''' </summary>
    Friend Shared LoyaltyBonus As Double
    Friend Shared InitialExpenseAnnuity As Double
    Friend Shared RenewalExpenseAnnuity As Double
    ''' <summary>
    ''' Interest (percent) of the illustrated and of the guaranteed annuity factors.
    ''' </summary>
    Friend Shared AnnuityInterestRate As Double
    Friend Shared AnnuityInterestRateGtee As Double

    Private Shared FundCharges As List(Of Fund)
    Private Shared DeallocationRates As DataTable
    Private Shared ReadOnly DeallocationRateCache As New Dictionary(Of String, Double)
    Private Shared SurrenderFactors(40) As Double
    Private Shared CoverageCobes As DataTable
    Private Shared BenefitCobes As DataTable

#End Region

#Region " Load and filter "

    Public Sub New()
        RdRates = New ObtaTec.ClsRdRates
        MortalityRates_Basic = New ObtaTec.BasicMortalityRates
        MortalityRates_Projected = New ObtaTec.ProjectedMortalityRates
        BURates = New ObtaTec.BU.Rates
        WOPRates = New ObtaTec.WOP.Rates
    End Sub

    ''' <summary>
    ''' Loads the tables (first call only) and filters them for the quote. Quote.Client.AgeNext
    ''' must be set.
    ''' </summary>
    Friend Sub ReadInRates(ByVal quote As Quote)
        Load()
        Filter(quote)
    End Sub

    Private Sub Load()
        log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
        Dim stopwatch As Stopwatch = Stopwatch.StartNew()
        Try
            ' The ObtaTec tables are loaded through RdRates' connection; the loads keep their own
            ' once-per-process flags, so each one is called on every first load here.
            RdRates.RatesDBName = RatesDBName
            RdRates.RatesDBPath = RatesDBPath
            RdRates.RatesDBPassword = RatesDBPassword
            RdRates.SetUpDataAccess()
            Try
                RdRates.Load()
                RdRates.GrowthRates.Load(RdRates.DataAccess)
                If Not AreLoaded Then
                    log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, GNP, {0}", MethodBase.GetCurrentMethod().ToString()))
                    WOPRates.Load(RdRates.DataAccess)
                    BURates.Load(RdRates.DataAccess)
                    MortalityRates_Basic.Load(RdRates.DataAccess)
                    MortalityRates_Projected.Load(RdRates.DataAccess)
                    LoadProductProperties(RdRates.DataAccess)
                    LoadFundCharges(RdRates.DataAccess)
                    DeallocationRates = LoadWithOption(RdRates.DataAccess, "SELECT * FROM GNP_DeallocationRates", "CommissionType")
                    For Each dr As DataRow In OleDbUtils.ExecuteTable(RdRates.DataAccess, "SELECT * FROM GNP_SurrenderFactors").Rows
                        SurrenderFactors(OleDbUtils.ReadAsInt32(dr("Id"))) = OleDbUtils.ReadAsDouble(dr("Rate"))
                    Next
                    CoverageCobes = LoadWithOption(RdRates.DataAccess, "SELECT * FROM GNP_Cobes", "CommissionOptionEnum")
                    BenefitCobes = OleDbUtils.ExecuteTable(RdRates.DataAccess, "SELECT * FROM GNP_BenefitCobes")
                    BenefitCobes.Columns.Add("Benefit", GetType(Integer))
                    For Each dr As DataRow In BenefitCobes.Rows
                        dr("Benefit") = CInt(OleDbUtils.ReadAsBenefitType(dr("BenefitCode")))
                    Next
                    AreLoaded = True
                End If
            Finally
                RdRates.DataAccess.Close()
            End Try
        Finally
            stopwatch.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, GNP, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stopwatch.ElapsedMilliseconds))
            log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Reads a table whose rows are keyed by a commission option's name, adding that option's
    ''' value as the column Commission (enum names have aliases, so rows are matched by value).
    ''' </summary>
    Private Shared Function LoadWithOption(ByVal connection As OleDb.OleDbConnection, ByVal sql As String, ByVal optionColumn As String) As DataTable
        Dim table As DataTable = OleDbUtils.ExecuteTable(connection, sql)
        table.Columns.Add("Commission", GetType(Integer))
        For Each dr As DataRow In table.Rows
            dr("Commission") = CInt(OleDbUtils.ReadAsCommissionOption(dr(optionColumn)))
        Next
        Return table
    End Function

    Private Shared Sub LoadProductProperties(ByVal connection As OleDb.OleDbConnection)
        ' Only the first row is read.
        For Each dr As DataRow In OleDbUtils.ExecuteTable(connection, "SELECT * FROM GNP_Properties").Rows
            Monthly_Unit_Charge = OleDbUtils.ReadAsDouble(dr("Unit_Charge")) / 12
            BidOfferSpread = OleDbUtils.ReadAsDouble(dr("BidOfferSpread"))
            PolicyFee = OleDbUtils.ReadAsDouble(dr("PolicyFee"))
            LoyaltyBonus = OleDbUtils.ReadAsDouble(dr("LoyaltyBonus"))
            InitialExpenseAnnuity = OleDbUtils.ReadAsDouble(dr("InitialExpenseAnnuity"))
            RenewalExpenseAnnuity = OleDbUtils.ReadAsDouble(dr("RenewalExpenseAnnuity"))
            AnnuityInterestRate = OleDbUtils.ReadAsDouble(dr("AnnuityIntRate"))
            AnnuityInterestRateGtee = OleDbUtils.ReadAsDouble(dr("AnnuityIntRateGtee"))
            Exit For
        Next
    End Sub

    Private Shared Sub LoadFundCharges(ByVal connection As OleDb.OleDbConnection)
        FundCharges = New List(Of Fund)
        For Each dr As DataRow In OleDbUtils.ExecuteTable(connection, "SELECT * FROM GNP_FundCharges").Rows
            Dim fundItem As New Fund(OleDbUtils.ReadAsString(dr("Code")), 0)
            fundItem.name = OleDbUtils.ReadAsString(dr("Name"))
            fundItem.charge = OleDbUtils.ReadAsDecimal(dr("Value"))
            fundItem.order = OleDbUtils.ReadAsInt32(dr("Order"))
            FundCharges.Add(fundItem)
        Next
        FENTATIA_FundManagementCharge = FundCharges.Find(Function(f) f.code = "FENTATIA").charge
        APM_FundManagementCharge = FundCharges.Find(Function(f) f.code = "APM").charge
    End Sub

    Private Sub Filter(ByVal quote As Quote)
        Dim isNonSmoker As Boolean = quote.Client.SmokerStatus = SmokerStatusType.NonSmoker
        Dim smoker As ObtaTec.ClsRdRates.eSmokerStatus = If(isNonSmoker, ObtaTec.ClsRdRates.eSmokerStatus.NonSmoker, ObtaTec.ClsRdRates.eSmokerStatus.Smoker)

        ' Death, disability and critical-illness rates run from the age next birthday upward.
        RdRates.RatesDisBen.DisBenRates.Clear()
        RdRates.Filter(quote.Benefits.HasLifeCover, quote.Benefits.HasDisability, quote.Benefits.HasCriticalIllnessBenefit, quote.Client.AgeNext, smoker)
        If quote.Benefits.HasLifeCover Then LifeRates = Enumerable.Range(0, RdRates.RatesQF.Count).Select(Function(i) RdRates.RatesQF.Qrates(i)).ToArray()
        If quote.Benefits.HasDisability Then DisabilityRates = RdRates.RatesDisBen.DisBenRates.ToArray()
        If quote.Benefits.HasCriticalIllnessBenefit Then CriticalIllnessRates = RdRates.RatesCISA.CISARate
        RdRates.GrowthRates.Filter("GNP")

        ' GNP is not a Rurup product, so it reads the BU_Rider and WOP_Rider tables.
        If quote.Benefits.HasBU Then
            BURates.Filter(CType(quote.Client.OccupationClass, ObtaTec.BU.BUOccupationalGroup),
                           CType(quote.Benefits.BU_DeferredPeriod, ObtaTec.BU.DeferredPeriod),
                           CType(quote.Benefits.BU_PostClaimEscalation, ObtaTec.BU.PostClaimEscalation),
                           isNonSmoker, quote.Benefits.BU_StartAge, quote.Benefits.BU_EndAge, quote.Benefits.BU_ClaimEndAge, "BU_Rider")
        End If
        If quote.Benefits.HasWOP Then
            WOPRates.Filter(CType(quote.Client.OccupationClass, ObtaTec.WOP.OccupationalGroup),
                            CType(quote.Benefits.WOP_Indexation, ObtaTec.WOP.Indexation),
                            isNonSmoker, quote.Client.AgeNext - 1, quote.WOPEndAge, quote.WOPClaimEndAge, "WOP_Rider")
        End If

        ' Each fund of a blended selection takes its name, order and charge from GNP_FundCharges,
        ' and the funds are listed in that order.
        For Each quoteFund As Fund In quote.Funds
            Dim tableFund As Fund = FundCharges.Find(Function(f) f.code = quoteFund.code)
            quoteFund.name = tableFund.name
            quoteFund.order = tableFund.order
            quoteFund.charge = tableFund.charge
        Next
        quote.Funds.Sort(Function(x, y) x.order.CompareTo(y.order))
    End Sub

#End Region

#Region " Rates "

    ''' <summary>
    ''' Share of a premium kept back as allocation charge: by premium type ("RP" or "SP"),
    ''' commission option, term (capped at 40) and policy year of the premium.
    ''' </summary>
    Friend Shared Function GetDeallocationRate(ByVal premiumType As String, ByVal policyYear As Integer, ByVal term As Integer,
                                               ByVal commissionOption As CommissionOptions) As Double
        ' A projection asks for the same few rates every month, so each is looked up once.
        Dim key As String = String.Join("|", premiumType, policyYear, Math.Min(Math.Max(term, 0), 40), CInt(commissionOption))
        Dim rate As Double
        If Not DeallocationRateCache.TryGetValue(key, rate) Then
            Dim rows As DataRow() = DeallocationRates.Select(String.Format(Globalization.CultureInfo.InvariantCulture,
                "PremiumType = '{0}' AND Commission = {1} AND Term = {2} AND MinRollup <= {3} AND MaxRollup >= {3}",
                premiumType, CInt(commissionOption), Math.Min(Math.Max(term, 0), 40), policyYear))
            rate = OleDbUtils.ReadAsDouble(rows(0)("Rate"))
            DeallocationRateCache(key) = rate
        End If
        Return rate
    End Function

    ''' <summary>
    ''' Surrender penalty (a fraction of the fund) by whole years remaining, capped at 40.
    ''' </summary>
    Friend Shared Function GetSurrenderFactor(ByVal yearsRemaining As Integer) As Double
        Return SurrenderFactors(Math.Min(Math.Max(yearsRemaining, 0), 40))
    End Function

    ''' <summary>
    ''' Allocation rate after the eleventh year, as printed: "98,00 %" in a German culture.
    ''' </summary>
    Friend Shared Function GetPostYear11_AllocationRate(ByVal term As Integer, ByVal commissionOption As CommissionOptions) As String
        Return FormatNumber((1 - GetDeallocationRate("RP", 12, term, commissionOption)) * 100, 2) & " %"
    End Function

    ''' <summary>
    ''' BU rider cost a month per unit of yearly benefit at the given age, loaded by PercentAdd
    ''' percent and, in the first PerMilleDuration years (all years for 0), by PerMilleAdd per
    ''' mille a year. Ages outside the filtered cover give 0.
    ''' </summary>
    Friend Function Calculate_BURate(ByVal age As Integer, ByVal startAge As Integer, ByVal year As Integer, ByVal percentAdd As Integer,
                                     ByVal perMilleAdd As Integer, ByVal perMilleDuration As Integer) As Double
        Dim index As Integer = age - startAge - 1
        If index < 0 OrElse index >= BURates.Count Then Return 0
        Dim rate As Double = CDbl(BURates.Rates(index).Rate) * (1 + percentAdd / 100)
        If perMilleAdd > 0 AndAlso (year <= perMilleDuration OrElse perMilleDuration = 0) Then rate += perMilleAdd / 12000
        Return rate
    End Function

    ''' <summary>
    ''' WOP rider cost: a share of the yearly premium each month, for the zero-based policy year,
    ''' loaded by PercentAdd percent. Years past the filtered table give 0.
    ''' </summary>
    Friend Function Calculate_WOPRate(ByVal yearIndex As Integer, ByVal percentAdd As Integer) As Double
        If yearIndex < 0 OrElse yearIndex >= WOPRates.Rates.Count Then Return 0
        Return CDbl(WOPRates.Rates(yearIndex).Rate) * (1 + percentAdd / 100)
    End Function

    ''' <summary>
    ''' Yearly death, disability or critical-illness rate for the one-based policy year, loaded by
    ''' PercentAdd percent and, in the first PerMilleDuration years (all years for 0), by
    ''' PerMilleAdd per mille. Years past the table give 1.
    ''' </summary>
    Friend Function Calculate_RiskRate(ByVal benefit As BenefitType, ByVal year As Integer, ByVal percentAdd As Integer,
                                       ByVal perMilleAdd As Integer, ByVal perMilleDuration As Integer) As Double
        Dim rates As Double()
        Select Case benefit
            Case BenefitType.LC
                rates = LifeRates
            Case BenefitType.DB
                rates = DisabilityRates
            Case Else
                rates = CriticalIllnessRates
        End Select
        If year > rates.Length Then Return 1
        Dim rate As Double = Math.Min(rates(year - 1), 1) * (1 + percentAdd / 100)
        If perMilleAdd > 0 AndAlso (year <= perMilleDuration OrElse perMilleDuration = 0) Then rate += perMilleAdd / 1000
        Return rate
    End Function

    ''' <summary>
    ''' Tariff code of the plan: by commission option, premium type and indexation (percent).
    ''' </summary>
    Friend Shared Function GetCoverageCobe(ByVal commissionOption As CommissionOptions, ByVal indexationRate As Integer,
                                           ByVal premiumType As PremiumTypeEnum) As String
        Dim rows As DataRow() = CoverageCobes.Select(String.Format("Commission = {0} AND IndexationRate = {1} AND PremiumType = '{2}'",
            CInt(commissionOption), indexationRate, If(premiumType = PremiumTypeEnum.SinglePremium, "S", "R")))
        Return OleDbUtils.ReadAsString(rows(0)("Cobe"))
    End Function

    ''' <summary>
    ''' Tariff code of a rider: by benefit, premium indexation and benefit indexation (percent).
    ''' </summary>
    Friend Shared Function GetBenefitCobe(ByVal benefit As BenefitType, ByVal premiumIndexation As Integer, ByVal benefitIndexation As Integer) As String
        Dim rows As DataRow() = BenefitCobes.Select(String.Format("Benefit = {0} AND PremiumIndexation = {1} AND BenefitIndexation = {2}",
            CInt(benefit), premiumIndexation, benefitIndexation))
        Return OleDbUtils.ReadAsString(rows(0)("Cobe"))
    End Function

#End Region

End Class

' Quotes a monthly benefit cover from a per-age rate table. Calculate loads two shared rate tables
' once per process and picks one rate by age and by a column named from claim end age, deferred
' period, post-claim escalation and smoker status. It scales that rate by an occupational factor,
' derives premium from benefit or benefit from premium, and then applies loadings. Results live in
' private fields that the result properties pick through CalculationMode, so every input must be
' set and Calculate run before any result is read.
Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.DataAccess
Imports System.Data.OleDb
Imports System.Reflection

Public Class BUSCalculator

    Protected Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Months per year, and also the payment count NoOfPayments returns for monthly frequency.
    ''' </summary>
    Private Const FREQ_YEARLY As Integer = 12
    Private Const GROSS_NET_FACTOR As Decimal = 1.4285714285714285714285714286D
    Private Const POLICY_FEE_YEARLY As Decimal = 30D
    ''' <summary>
    ''' Share of term premiums charged as initial costs for full commission; the NilComm share below
    ''' applies to every other commission code.
    ''' </summary>
    Private Const InitailCostsPercent As Decimal = 0.0775D
    Private Const RENEWAL_COSTS_YEARLY As Decimal = 71.76
    Private Const InitailCostsPercentNilComm As Decimal = 0.0175D

    Public Sub New()

    End Sub

#Region " Public Properties"
    ''' <summary>
    ''' Selects which stored result the properties return: 0 keeps the lead calculation, 1 loads the
    ''' premium for the same benefit, and 2 lowers the benefit instead; any other value makes
    ''' Premium and MonthlyBenefit return 0.
    ''' </summary>
    Public Property CalculationMode() As Integer

    Public Property OccupationalClass() As Integer


    Public Property LifeAssured_IsNonSmoker() As Boolean

    Public Property LifeAssured_DateOfBirth() As Nullable(Of DateTime)


    ''' <summary>
    ''' Rate rows are matched on this age plus one, and the term in years used by costs and the
    ''' premium holiday table is CoverageEndAge minus this age.
    ''' </summary>
    Public Property LifeAssured_AgeAtCommencement() As Integer


    Public Property LifeAssured_OccupationMaxAge() As Integer


    Public Property PolicyStartDate() As DateTime


    Public Property PremiumFrequency() As Integer


    Public Property DeferredPeriod() As Integer


    ''' <summary>
    ''' Compared to BUSCalculationBasis.Benefit: that value treats CalculationBasisAmount as the
    ''' monthly benefit, and anything else treats it as the premium per payment.
    ''' </summary>
    Public Property CalculationBasis() As Integer


    Public Property CalculationBasisAmount() As Decimal


    Public Property CoverageEndAge() As Integer


    Public Property ClaimEndAge() As Integer


    Public Property PreClaimIndexation() As Integer


    Public Property PostClaimEscalation() As Integer


    Public Property BrokerCommissionCode() As SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions


    Public Property LoadingPercent() As Decimal


    ''' <summary>
    ''' Per mille of annual benefit per year; dividing by 12000 puts it on the monthly scale
    ''' StandardRate uses.
    ''' </summary>
    Public Property LoadingPerMille() As Integer


    Public Property RatesDBName() As String


    Public Property RatesDBpath() As String


    Public Property RatesDBpassword() As String

    ''' <summary>
    ''' Shared by every instance: once set, later calls reuse the cached tables and ignore their own
    ''' database settings.
    ''' </summary>
    Private Shared areRatesLoaded As Boolean = False

    ''' <summary>
    ''' Rows for full commission; the table below serves every other commission code.
    ''' </summary>
    Private Shared Rates100Comm As DataTable

    Private Shared Rates0Comm As DataTable

    ''' <summary>
    ''' Result state set by Calculate and read by the result properties; Calculate does not reset
    ''' it, so a call that exits early leaves the previous values.
    ''' </summary>
    Private _Premium As Decimal
    Private _AnnualPremium As Decimal
    Private _MonthlyBenefitRounded As Decimal
    Private _MonthlyBenefitNonRounded As Decimal
    Private _AnnualBenefit As Decimal
    Private _PremiumFixBenefit As Decimal
    Private _MonthlyFixBenefit As Decimal

#End Region

#Region " Public Results properties"


    Public ReadOnly Property RenewalCostYearly() As Decimal
        Get
            Return RENEWAL_COSTS_YEARLY
        End Get
    End Property


    Public ReadOnly Property RenewalCostMonthly() As Decimal
        Get
            Return (RENEWAL_COSTS_YEARLY / FREQ_YEARLY)
        End Get
    End Property


    ''' <summary>
    ''' Recomputed from the mode-selected premium, rounded to cents, times the payment count, so a
    ''' value set here is not read back; the setter fills the field RiskChargeAnnual uses.
    ''' </summary>
    Public Property AnnualPremium() As Decimal
        Get
            Dim monthlyPrem As Decimal = GetPremium()
            Return Math.Round(monthlyPrem, 2, MidpointRounding.AwayFromZero) * NoOfPayments()
        End Get
        Set(ByVal Value As Decimal)
            _AnnualPremium = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter writes the field GetPremium returns in modes 0 and 2; mode 1 reads the loaded
    ''' premium instead.
    ''' </summary>
    Public Property Premium() As Decimal
        Get
            Dim monthlyPrem As Decimal = GetPremium()
            Return Math.Round(monthlyPrem, 2, MidpointRounding.AwayFromZero)
        End Get
        Set(ByVal Value As Decimal)
            _Premium = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter writes the rounded benefit that modes 0 and 1 return; mode 2 returns the reduced
    ''' benefit from CalculateRatedCases.
    ''' </summary>
    Public Property MonthlyBenefit() As Decimal
        Get
            Dim bnft As Decimal = GetMonthlyBenefit()
            Return Math.Round(bnft, 2, MidpointRounding.AwayFromZero)
        End Get
        Set(ByVal Value As Decimal)
            _MonthlyBenefitRounded = Value
        End Set
    End Property


    ''' <summary>
    ''' In premium-led quotes this is the whole-unit monthly benefit times 12, not the raw result of
    ''' the rate division.
    ''' </summary>
    Public Property AnnualBenefit() As Decimal
        Get
            Return Math.Round(_AnnualBenefit, 2, MidpointRounding.AwayFromZero)
        End Get
        Set(ByVal Value As Decimal)
            _AnnualBenefit = Value
        End Set
    End Property


    ''' <summary>
    ''' Whole-term premium times a cost share. Example: annual premium 318, cover end age 65, age 35
    ''' gives 318 × 30 × 0.0775 = 739.35 with full commission, otherwise 318 × 30 × 0.0175 = 166.95.
    ''' </summary>
    Public ReadOnly Property InitialCosts() As Decimal
        Get

            If BrokerCommissionCode = CommissionOptions.Commission_100 Then
                Return Math.Round(((Me.AnnualPremium * (Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement) * InitailCostsPercent)), 2, MidpointRounding.AwayFromZero)
            Else
                Return Math.Round(((Me.AnnualPremium * (Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement) * InitailCostsPercentNilComm)), 2, MidpointRounding.AwayFromZero)
            End If

        End Get
    End Property


    ''' <summary>
    ''' Term premiums from the stored annual premium field, less initial costs and term policy fees;
    ''' continuing the example with 318 stored, 9540 − 739.35 − 900 = 7900.65.
    ''' </summary>
    Public ReadOnly Property RiskChargeAnnual() As Decimal
        Get
            Return Math.Round(((_AnnualPremium * (Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement)) - Me.InitialCosts - (POLICY_FEE_YEARLY * (Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement))), 2, MidpointRounding.AwayFromZero)
        End Get
    End Property

    Public ReadOnly Property AdminFee() As Decimal
        Get
            Return POLICY_FEE_YEARLY
        End Get
    End Property

    ''' <summary>
    ''' Rate per unit of annual benefit per month after the occupational factor; the annual premium
    ''' before fees is annual benefit × this rate × 12.
    ''' </summary>
    Private Property StandardRate() As Decimal

#End Region

    ''' <summary>
    ''' Values outside 0 to 3 leave the Int16 default of 0, and the Decimal divisions by it in the
    ''' lead step and GetPolicyFee then throw DivideByZeroException.
    ''' </summary>
    Private Function NoOfPayments() As Int16

        Dim NumberOfPayments As Int16

        Select Case Me.PremiumFrequency
            Case 0
                NumberOfPayments = FREQ_YEARLY
            Case 1
                NumberOfPayments = 4
            Case 2
                NumberOfPayments = 2
            Case 3
                NumberOfPayments = 1
        End Select

        Return NumberOfPayments
    End Function
    ''' <summary>
    ''' Order matters: the shared tables must be loaded before FilterRates reads them, and
    ''' CalculateRatedCases needs the fields the lead step writes. A zero rate ends the call before
    ''' any result field changes, while the Finally block still logs the timing.
    ''' </summary>
    Public Sub Calculate()
        log.Debug("Enter: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim stpw As Stopwatch = Stopwatch.StartNew

        Try
            'Input: Rate table, Fees and costs data, BrokerCommissionCode
            'Input: Occupation class, life assured age, IsNonSmoker, deferred period, PostClaimEscalation 

            Me.LoadBuRates()
            StandardRate = FilterRates()
            If (StandardRate = 0D) Then Exit Sub
            If Me.CalculationBasis = Enumerators.BUSCalculationBasis.Benefit Then
                CalculateBenefitLead()
            Else
                CalculatePremiumLead()
            End If
            CalculateRatedCases()
        Finally
            stpw.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, BUS, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stpw.ElapsedMilliseconds))
            log.Debug("Exit: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Joins the coverage and benefit codes with a backslash; a commission code matching neither
    ''' case leaves both parts empty, which yields just the separator.
    ''' </summary>
    Public Function GetCOBE() As String
        Return GetCoverageCobe() & "\" & GetBenefitCobe()
    End Function

    ''' <summary>
    ''' Benefit share for a premium holiday in a given policy year. The band gives 0 up to year 5,
    ''' then 0.05, 0.1 and 0.15; with 3% indexation it also grows by 1.03 per year, but after year
    ''' term − 3 the exponent stays at term − 4. Example, term 20, indexed: year 8 gives 0.05 ×
    ''' 1.03^7 ≈ 0.0615, and year 19 gives 0.15 × 1.03^16 ≈ 0.2407.
    ''' </summary>
    Private Function GetPremiumHolidayRate(ByVal year As Integer) As Decimal

        Dim Rate As Decimal = 1.0, ArrearsInflation As Decimal = 0.0, PolicyEndYear As Integer

        If PreClaimIndexation = Enumerators.BUSPreClaimEscalation.ThreePercent Then
            Rate = Rate + 0.03
        End If

        PolicyEndYear = Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement

        Select Case True
            Case (year <= 5)
                ArrearsInflation = 0.0
            Case (year > 5 And year <= 10)
                ArrearsInflation = 0.05
            Case (year > 10 And year <= 15)
                ArrearsInflation = 0.1
            Case (year > 15)
                ArrearsInflation = 0.15
        End Select


        If (year <= PolicyEndYear - 3) Then
            Rate = ArrearsInflation * (Rate ^ (year - 1))
        Else
            Rate = ArrearsInflation * (Rate ^ (PolicyEndYear - 4))
        End If

        Return Rate

    End Function


    ''' <summary>
    ''' Without indexation, one row per band, with labels cut at the term end; with indexation, one
    ''' row per policy year. Each value is the mode-selected monthly benefit times
    ''' GetPremiumHolidayRate, so the first band is always 0 and is added even for terms under five
    ''' years.
    ''' </summary>
    Public Function GetPremiumHolidayTable() As DataTable
        'To create a DataTable just for dispaly here
        Dim dataTable As New DataTable(), EndYear As Integer, i As Integer

        dataTable.Columns.Add("Year", GetType(System.String))
        dataTable.Columns.Add("BenefitValue", GetType(System.Decimal))
        EndYear = Me.CoverageEndAge - Me.LifeAssured_AgeAtCommencement

        If PreClaimIndexation = Enumerators.BUSPreClaimEscalation.None Then
            dataTable.Rows.Add("2 bis 5", GetMonthlyBenefit() * GetPremiumHolidayRate(5))
            If EndYear >= 6 Then
                If EndYear <= 10 Then
                    dataTable.Rows.Add("6 bis " & EndYear.ToString(), GetMonthlyBenefit() * GetPremiumHolidayRate(10))
                Else
                    dataTable.Rows.Add("6 bis 10", GetMonthlyBenefit() * GetPremiumHolidayRate(10))
                End If
            End If

            If EndYear >= 11 Then
                If EndYear <= 15 Then
                    dataTable.Rows.Add("11 bis " & EndYear.ToString(), GetMonthlyBenefit() * GetPremiumHolidayRate(15))
                Else
                    dataTable.Rows.Add("11 bis 15", GetMonthlyBenefit() * GetPremiumHolidayRate(15))
                End If
            End If
            If EndYear >= 16 Then
                dataTable.Rows.Add("16 und mehr", GetMonthlyBenefit() * GetPremiumHolidayRate(16))
            End If
        Else
            ' The integer year is stored in the String Year column; a term under one year adds no
            ' rows.
            For i = 1 To EndYear
                dataTable.Rows.Add(i, GetMonthlyBenefit() * GetPremiumHolidayRate(i))
            Next
        End If
        Return dataTable


    End Function

#Region "Calculation of MonthlyBenefit, MonthlyPremium, AnnualPremium etc"
    ''' <summary>
    ''' Example, monthly payments: benefit 1000 and rate 0.002 give annual benefit 12000, annual
    ''' premium 12000 × 0.002 × 12 + 30 = 318, and 318 / 12 = 26.50 per payment.
    ''' </summary>
    Private Sub CalculateBenefitLead()
        _AnnualBenefit = CalculationBasisAmount * FREQ_YEARLY 'Monthly benefit input * 12 months
        _MonthlyBenefitRounded = CalculationBasisAmount
        _AnnualPremium = ((_AnnualBenefit * StandardRate * FREQ_YEARLY) + POLICY_FEE_YEARLY)
        _Premium = _AnnualPremium / NoOfPayments()
    End Sub

    ''' <summary>
    ''' Reverses the benefit-led formula: 26.50 monthly gives 318 a year, so (318 − 30) / (0.002 ×
    ''' 12) = 12000, i.e. 1000 a month. The benefit is rounded to whole units and the annual figure
    ''' rebuilt from it, while the unrounded value is kept for CalculateRatedCases.
    ''' </summary>
    Private Sub CalculatePremiumLead()
        _Premium = CalculationBasisAmount
        _AnnualPremium = _Premium * NoOfPayments()
        _AnnualBenefit = (_AnnualPremium - POLICY_FEE_YEARLY) / (StandardRate * FREQ_YEARLY)
        _MonthlyBenefitNonRounded = _AnnualBenefit / FREQ_YEARLY
        _MonthlyBenefitRounded = Math.Round(_MonthlyBenefitNonRounded, 0, MidpointRounding.AwayFromZero)
        _AnnualBenefit = (_MonthlyBenefitRounded * FREQ_YEARLY)
    End Sub

    ''' <summary>
    ''' The gross rate adds the percent loading and the per-mille loading on the monthly scale, and
    ''' LoadingFactor is its relative excess over the standard rate. Example: rate 0.002,
    ''' LoadingPercent 0.5 and no per mille give GrossRate 0.003 and LoadingFactor 0.5, so an
    ''' unrounded benefit of 1000 becomes 1000 / 1.5 ≈ 666.67, rounded to 667. Mode 0 changes
    ''' nothing here.
    ''' </summary>
    Private Sub CalculateRatedCases()

        Dim LoadingFactor As Decimal, GrossRate As Decimal, LoadingAmount As Decimal, policyFee As Decimal
        Dim RidersNetPremium As Double, GrossPremium As Decimal

        GrossRate = StandardRate * (1D + LoadingPercent) + (Me.LoadingPerMille / 12000D)
        LoadingFactor = (GrossRate / StandardRate) - 1
        policyFee = GetPolicyFee()
        GrossPremium = Math.Round(_Premium - policyFee, 2, MidpointRounding.AwayFromZero)
        _MonthlyFixBenefit = Math.Round(_MonthlyBenefitNonRounded / (1D + LoadingFactor), 0, MidpointRounding.AwayFromZero)

        RidersNetPremium = (FREQ_YEARLY * (StandardRate * (FREQ_YEARLY / NoOfPayments)))

        Select Case CalculationMode

            ' Keeps the benefit and sums the base premium, the percent loading and the per-mille
            ' loading, each rounded to cents, plus the per-payment fee. Monthly example: 24 + 12 +
            ' 0 + 2.50 = 38.50, stored apart so _Premium stays unloaded.
            Case 1  ' Fixed Benefit, loading in Premium

                _PremiumFixBenefit = Math.Round(_MonthlyBenefitRounded * FREQ_YEARLY * (StandardRate * (FREQ_YEARLY / NoOfPayments)), 2, MidpointRounding.AwayFromZero) _
                                    + Math.Round((_MonthlyBenefitRounded * FREQ_YEARLY * LoadingPercent) * (StandardRate * (FREQ_YEARLY / NoOfPayments)), 2, MidpointRounding.AwayFromZero) _
                                    + Math.Round((_MonthlyBenefitRounded * FREQ_YEARLY * LoadingPerMille) / (1000 * NoOfPayments), 2, MidpointRounding.AwayFromZero) _
                                    + policyFee
            ' Prices the reduced benefit on the same terms and overwrites _Premium: 667 gives
            ' 16.01 + 8.00 + 0 + 2.50 = 26.51, close to the original 26.50.
            Case 2  ' Decreased Benefit, loading in Benefit

                _Premium = Math.Round(_MonthlyFixBenefit * FREQ_YEARLY * (StandardRate * (FREQ_YEARLY / NoOfPayments)), 2, MidpointRounding.AwayFromZero) _
                                    + Math.Round((_MonthlyFixBenefit * FREQ_YEARLY * LoadingPercent) * (StandardRate * (FREQ_YEARLY / NoOfPayments)), 2, MidpointRounding.AwayFromZero) _
                                    + Math.Round((_MonthlyFixBenefit * FREQ_YEARLY * LoadingPerMille) / (1000 * NoOfPayments), 2, MidpointRounding.AwayFromZero) _
                                    + policyFee
        End Select


    End Sub
#End Region

    Private Function GetMonthlyBenefit() As Decimal

        Dim monthlyBnft As Decimal

        Select Case (CalculationMode)
            Case 0
                monthlyBnft = _MonthlyBenefitRounded
            Case 1
                monthlyBnft = _MonthlyBenefitRounded
            Case 2
                monthlyBnft = _MonthlyFixBenefit
        End Select

        Return monthlyBnft

    End Function

    ''' <summary>
    ''' Mode 1 returns the loaded premium, and modes 0 and 2 return the field the lead and rated
    ''' steps write; other modes return 0.
    ''' </summary>
    Private Function GetPremium() As Decimal

        Dim monthlyPrem As Decimal

        Select Case (CalculationMode)
            Case 0
                monthlyPrem = _Premium
            Case 1
                monthlyPrem = _PremiumFixBenefit
            Case 2
                monthlyPrem = _Premium
        End Select

        Return monthlyPrem

    End Function

#Region " Method to get the  coverage and benefit cobes"
    ''' <summary>
    ''' Chosen by commission option and pre-claim indexation; unmatched commission codes return an
    ''' empty string.
    ''' </summary>
    Private Function GetCoverageCobe() As String

        Dim COBE As String = String.Empty

        Select Case Me.BrokerCommissionCode
            Case CommissionOptions.Commission_0
                If Me.PreClaimIndexation = Enumerators.BUSPreClaimEscalation.ThreePercent Then
                    COBE = "FJDF"
                Else
                    COBE = "FJBF"
                End If
            Case CommissionOptions.Commission_100
                If Me.PreClaimIndexation = Enumerators.BUSPreClaimEscalation.ThreePercent Then
                    COBE = "FJCF"
                Else
                    COBE = "FJAF"
                End If
        End Select

        Return COBE
    End Function

    ''' <summary>
    ''' Same scheme, further split by post-claim escalation.
    ''' </summary>
    Private Function GetBenefitCobe() As String

        Dim COBE As String = String.Empty

        Select Case Me.BrokerCommissionCode
            Case CommissionOptions.Commission_0
                If Me.PreClaimIndexation = Enumerators.BUSPreClaimEscalation.ThreePercent Then
                    If Me.PostClaimEscalation = Enumerators.BUSPostClaimEscalation.ThreePercent Then
                        COBE = "F7AM"
                    Else
                        COBE = "F6AM"
                    End If
                Else
                    If Me.PostClaimEscalation = Enumerators.BUSPostClaimEscalation.ThreePercent Then
                        COBE = "F8AM"
                    Else
                        COBE = "F5AM"
                    End If
                End If
            Case CommissionOptions.Commission_100
                If Me.PreClaimIndexation = Enumerators.BUSPreClaimEscalation.ThreePercent Then
                    If Me.PostClaimEscalation = Enumerators.BUSPostClaimEscalation.ThreePercent Then
                        COBE = "F3AM"
                    Else
                        COBE = "F2AM"
                    End If
                Else
                    If Me.PostClaimEscalation = Enumerators.BUSPostClaimEscalation.ThreePercent Then
                        COBE = "F4AM"
                    Else
                        COBE = "F1AM"
                    End If
                End If
        End Select

        Return COBE
    End Function
#End Region

#Region "Filter and Load Rates from Access to DataTable"
    ''' <summary>
    ''' Filters the commission-matched table on age plus one. If several rows match, the last one
    ''' wins; if none match, the rate stays 0 and Calculate stops. A column name absent from the
    ''' table makes the row indexer throw, and an occupational class without a factor also yields 0.
    ''' </summary>
    Private Function FilterRates() As Decimal
        log.Debug("Enter: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim stpw As Stopwatch = Stopwatch.StartNew
        Try
            Dim filterOn As String, lookUpColumn As String
            Dim BusRateSet As DataRow(), rateRow As DataRow
            Dim Rate As Decimal = 0.0

            lookUpColumn = getLookUpColumn()
            filterOn = "Age = " & (Me.LifeAssured_AgeAtCommencement + 1).ToString()

            If Me.BrokerCommissionCode = CommissionOptions.Commission_100 Then
                BusRateSet = Rates100Comm.Select(filterOn)
            Else
                BusRateSet = Rates0Comm.Select(filterOn)
            End If

            For Each rateRow In BusRateSet
                Rate = rateRow(lookUpColumn)

            Next
            Return (Rate * GetAdjustmentFactor)
        Finally
            stpw.Stop()
            log.Info(String.Format("Perfstats : FILTER_RATES,BUS, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stpw.ElapsedMilliseconds))
            log.Debug("Exit: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Function

    ''' <summary>
    ''' Queries run only while the shared flag is unset. The connection is closed even if a query
    ''' fails, and the flag is set only after both queries succeed, so the next call tries again
    ''' after a failure.
    ''' </summary>
    Private Sub LoadBuRates()
        log.Debug("Enter: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim stpw As Stopwatch = Stopwatch.StartNew
        Try
            If areRatesLoaded = False Then
                log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, BUS, {0}", MethodBase.GetCurrentMethod().ToString()))

                Dim mdbConn As OleDb.OleDbConnection
                mdbConn = OleDbUtils.GetMdbConn(Me.RatesDBpath & "\" & Me.RatesDBName, RatesDBpassword, False)
                mdbConn.Open()
                Try

                Rates100Comm = New DataTable()
                Dim strSel As String = "SELECT * FROM [BUS_Comm100]"
                Rates100Comm = OleDbUtils.ExecuteTable(mdbConn, strSel)

                Rates0Comm = New DataTable()
                strSel = "SELECT * FROM [BUS_Comm0]"
                Rates0Comm = OleDbUtils.ExecuteTable(mdbConn, strSel)

                Finally
                    mdbConn.Close()
                End Try
                mdbConn = Nothing
                areRatesLoaded = True
            End If
        Finally
            stpw.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES,BUS, {0}, {1}", MethodBase.GetCurrentMethod().ToString(), stpw.ElapsedMilliseconds))
            log.Debug("Exit: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Builds the rate column name: for example, ClaimEndAge 65, three months deferred, no
    ''' post-claim escalation and a non-smoker give "65_DP3_LEV_NSM". An unmatched enum value leaves
    ''' its part empty.
    ''' </summary>
    Private Function getLookUpColumn() As String

        Dim ArrearsIntFlagStr, DeferralPeriodStr, IsNonSmoker, LookupValue As String

        LookupValue = String.Empty : ArrearsIntFlagStr = String.Empty : DeferralPeriodStr = String.Empty : IsNonSmoker = String.Empty

        Select Case Me.DeferredPeriod
            Case Enumerators.BUSDeferredPeriod.None
                DeferralPeriodStr = "DP0"
            Case Enumerators.BUSDeferredPeriod.ThreeMonths
                DeferralPeriodStr = "DP3"
            Case Enumerators.BUSDeferredPeriod.SixMonths
                DeferralPeriodStr = "DP6"
        End Select

        Select Case Me.PostClaimEscalation
            Case Enumerators.BUSPostClaimEscalation.None
                ArrearsIntFlagStr = "LEV"
            Case Enumerators.BUSPostClaimEscalation.ThreePercent
                ArrearsIntFlagStr = "INC"
        End Select

        If Me.LifeAssured_IsNonSmoker Then
            IsNonSmoker = "NSM"
        Else
            IsNonSmoker = "SM"
        End If

        LookupValue = Me.ClaimEndAge.ToString() & "_" & DeferralPeriodStr & "_" & ArrearsIntFlagStr & "_" & IsNonSmoker
        Return LookupValue
    End Function


    Private Function BUSRateLookupQuery() As String
        Dim BusQuery As String = String.Empty, TableName As String = String.Empty, Flag As String = String.Empty
        Dim lookup As String = String.Empty, DeferralPeriodStr As String = String.Empty

        TableName = String.Empty : lookup = String.Empty : Flag = String.Empty : DeferralPeriodStr = String.Empty

        If Me.BrokerCommissionCode = CommissionOptions.Commission_100 Then
            TableName = "[BUS_Comm100]"
        Else
            TableName = "[BUS_Comm0]"
        End If

        Select Case Me.DeferredPeriod
            Case Enumerators.BUSDeferredPeriod.None
                DeferralPeriodStr = "DP0"
            Case Enumerators.BUSDeferredPeriod.ThreeMonths
                DeferralPeriodStr = "DP3"
            Case Enumerators.BUSDeferredPeriod.SixMonths
                DeferralPeriodStr = "DP6"
        End Select

        Select Case Me.PostClaimEscalation
            Case Enumerators.BUSPostClaimEscalation.None
                Flag = "LEV"
            Case Enumerators.BUSPostClaimEscalation.ThreePercent
                Flag = "INC"
        End Select

        Dim IsNonSmoker As String = String.Empty
        If Me.LifeAssured_IsNonSmoker Then
            IsNonSmoker = "NSM"
        Else
            IsNonSmoker = "SM"
        End If

        lookup = "[" + Me.ClaimEndAge.ToString() + "_" + DeferralPeriodStr + "_" + Flag + "_" + IsNonSmoker + "]"
        BusQuery = "SELECT " + lookup + " FROM " + TableName + " WHERE Age = " + (Me.LifeAssured_AgeAtCommencement + 1).ToString() + ""
        Return BusQuery

    End Function

    ''' <summary>
    ''' Multiplier on the table rate that rises from 1 for Group1 to 5.07 for Group10; a class
    ''' outside 1 to 10 gives 0.
    ''' </summary>
    Private Function GetAdjustmentFactor() As Decimal

        Dim adjustFactor As Decimal
        Select Case Me.OccupationalClass
            Case Enumerators.BUSOccupationalGroup.Group1
                adjustFactor = 1
            Case Enumerators.BUSOccupationalGroup.Group2
                adjustFactor = 1.035
            Case Enumerators.BUSOccupationalGroup.Group3
                adjustFactor = 1.19
            Case Enumerators.BUSOccupationalGroup.Group4
                adjustFactor = 1.47
            Case Enumerators.BUSOccupationalGroup.Group5
                adjustFactor = 1.655
            Case Enumerators.BUSOccupationalGroup.Group6
                adjustFactor = 2.01
            Case Enumerators.BUSOccupationalGroup.Group7
                adjustFactor = 2.27
            Case Enumerators.BUSOccupationalGroup.Group8
                adjustFactor = 2.54
            Case Enumerators.BUSOccupationalGroup.Group9
                adjustFactor = 3.1415
            Case Enumerators.BUSOccupationalGroup.Group10
                adjustFactor = 5.07
        End Select

        Return adjustFactor
    End Function
#End Region

    ''' <summary>
    ''' Yearly fee per payment, e.g. 30 / 4 = 7.50 quarterly.
    ''' </summary>
    Private Function GetPolicyFee() As Decimal
        Return POLICY_FEE_YEARLY / NoOfPayments()
    End Function

End Class

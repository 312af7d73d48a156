#Region "Imports"
Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.DataAccess.Enumerators
Imports log4net
Imports System.IO
#End Region

''' <summary>
''' Term life calculator for one or two lives: set the input properties, call Calculate, then
''' read the premium, sum assured and cost properties. Calculate writes back to Life1LifeCover
''' and Life2LifeCover and briefly switches CalculationBasis and CalculationMode. An instance
''' therefore carries state between calls, and its properties can show intermediate values while
''' Calculate runs.
''' </summary>
Public Class RLSCalculator

#Region "Constants"
    ''' <summary>
    ''' The fee is 1 per month at every frequency: 1 x 12, 3 x 4, 6 x 2 and 12 x 1 all give 12 a
    ''' year. That is the 12 added and taken off in the annual premium and benefit formulas.
    ''' </summary>
    Private Const ANNUAL_POLICY_FEE As Integer = 12 'Annual premium based policy fee for RLO K model
    Private Const SEMI_ANNUAL_POLICY_FEE As Integer = 6 'Semi-Annual premium based policy fee for RLO K model
    Private Const QUARTERLY_POLICY_FEE As Integer = 3 'Quarterly premium based policy fee for RLO K model
    Private Const MONTHLY_POLICY_FEE As Integer = 1 'Monthly premium based policy fee for RLO K model
    Private Const YEARLY_FREQUENCY As Integer = 12
    ''' <summary>
    ''' This is 1,000 for per mille times 12 months. Dividing an annual per mille extra by it
    ''' gives a monthly rate per unit of cover, e.g. 3 / 12000 = 0.00025, which on 100,000 cover
    ''' is 25 a month or 300 a year.
    ''' </summary>
    Private Const PER_MILLE_AMOUNT As Integer = 12000

    Private Const INITIAL_RATE_RLK As Decimal = 0.1225D
    Private Const INITIAL_RATE_RLO As Decimal = 0.1125D
    Private Const INITIAL_RATE_RLO_KP As Decimal = 0.0225D
    Private Const RENEWAL_COST As Decimal = 30D
    Private Const MONEY_LAUNDERING_MIN As Decimal = 83.33D
    Private Const TWO_DECIMAL_ROUNDING_ADJ As Decimal = 0.005D
    ''' <summary>
    ''' RENEWAL_COST spread over a year: 30 / 12 = 2.5.
    ''' </summary>
    Private Const MONTHLY_RENEWAL_COST As Decimal = 2.5D
#End Region

#Region "Private Varrs"

    ''' <summary>
    ''' Shared by every instance in the process and filled once by LoadRates; after that the
    ''' tables are only read.
    ''' </summary>
    Private Shared RatesRLO100Comm As DataTable
    Private Shared RatesRLO0Comm As DataTable
    Private Shared RatesRLKComm As DataTable

    Private _LifeAssured1_IsNonSmoker As Boolean
    Private _LifeAssured1_IsMotorcyclist As Boolean
    Private _LifeAssured1_AgeAtCommencement As Integer
    Private _LifeAssured1_DateOfBirth As Nullable(Of DateTime)

    Private _LifeAssured2_IsNonSmoker As Boolean
    Private _LifeAssured2_IsMotorcyclist As Boolean
    Private _LifeAssured2_AgeAtCommencement As Integer
    Private _LifeAssured2_DateOfBirth As Nullable(Of DateTime)

    Private _ProductID As Integer
    Private _PolicyStartDate As DateTime

    Private _CalculationBasis As Integer
    Private _CalculationBasisAmount As Decimal
    Private _PremiumFrequency As Integer
    Private _BenefitBasis As Integer

    Private _PolicyTerm As Integer
    Private _IndexationRate As Decimal

    Private _Life1LifeCoverRatio As Decimal
    Private _Life2LifeCoverRatio As Decimal
    Private _Life1LifeCover As Decimal
    Private _Life2LifeCover As Decimal

    Private _PerMilleAddLife1 As Integer
    Private _PerMilleAddLife2 As Integer
    Private _PercentAddLife1 As Decimal
    Private _PercentAddLife2 As Decimal

    Private _BrokerCommissionCode As CommissionOptions

    Private _IsRated As Boolean

    Private _IsSecondLife As Boolean
    Private _CalculationMode As Enumerators.RLSCalculationMode

    Private _RatesDBName As String
    Private _RatesDBPath As String
    Private _RatesDBPassword As String

    Private _RateLife1 As Decimal
    Private _RateLife2 As Decimal
    Private _LoadedRateLife1 As Decimal
    Private _LoadedRateLife2 As Decimal
    Private _AnnualPremium As Double

    Dim _RegularPremium1 As Decimal
    Dim _Life1SumAssured1 As Decimal
    Dim _Life2SumAssured1 As Decimal

    Dim _LoadedLife1SumAssured1 As Decimal
    Dim _LoadedLife2SumAssured1 As Decimal
    Dim _LoadedRegularPremium1 As Decimal

    Protected Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Set only after all three tables have loaded, so a failed load leaves it False and the
    ''' next Calculate tries again. Once it is True, later changes to RatesDBPath, RatesDBName
    ''' or RatesDBPassword on any instance have no effect.
    ''' </summary>
    Shared areRatesLoaded As Boolean = False
#End Region

#Region "Public Properties"

    Public Property LifeAssured1_IsNonSmoker() As Boolean
        Get
            Return _LifeAssured1_IsNonSmoker
        End Get
        Set(value As Boolean)
            _LifeAssured1_IsNonSmoker = value
        End Set
    End Property

    Public Property LifeAssured1_IsMotorcyclist() As Boolean
        Get
            Return _LifeAssured1_IsMotorcyclist
        End Get
        Set(value As Boolean)
            _LifeAssured1_IsMotorcyclist = value
        End Set
    End Property

    Public Property LifeAssured1_AgeAtCommencement() As Int32
        Get
            Return _LifeAssured1_AgeAtCommencement
        End Get
        Set(value As Int32)
            _LifeAssured1_AgeAtCommencement = value
        End Set
    End Property

    Public Property LifeAssured1_DateOfBirth() As Nullable(Of DateTime)
        Get
            Return _LifeAssured1_DateOfBirth
        End Get
        Set(value As Nullable(Of DateTime))
            _LifeAssured1_DateOfBirth = value
        End Set
    End Property

    Public Property LifeAssured2_IsNonSmoker() As Boolean
        Get
            Return _LifeAssured2_IsNonSmoker
        End Get
        Set(value As Boolean)
            _LifeAssured2_IsNonSmoker = value
        End Set
    End Property

    Public Property LifeAssured2_IsMotorcyclist() As Boolean
        Get
            Return _LifeAssured2_IsMotorcyclist
        End Get
        Set(value As Boolean)
            _LifeAssured2_IsMotorcyclist = value
        End Set
    End Property

    Public Property LifeAssured2_AgeAtCommencement() As Int32
        Get
            Return _LifeAssured2_AgeAtCommencement
        End Get
        Set(value As Int32)
            _LifeAssured2_AgeAtCommencement = value
        End Set
    End Property

    Public Property LifeAssured2_DateOfBirth() As Nullable(Of DateTime)
        Get
            Return _LifeAssured2_DateOfBirth
        End Get
        Set(value As Nullable(Of DateTime))
            _LifeAssured2_DateOfBirth = value
        End Set
    End Property

    Public Property ProductID() As Int32
        Get
            Return _ProductID
        End Get
        Set(value As Int32)
            _ProductID = value
        End Set
    End Property


    Public Property PolicyStartDate() As DateTime
        Get
            Return _PolicyStartDate
        End Get
        Set(value As DateTime)
            _PolicyStartDate = value
        End Set
    End Property


    Public Property CalculationBasis() As Int32
        Get
            Return _CalculationBasis
        End Get
        Set(value As Int32)
            _CalculationBasis = value
        End Set
    End Property

    Public Property CalculationBasisAmount() As Decimal
        Get
            Return _CalculationBasisAmount
        End Get
        Set(value As Decimal)
            _CalculationBasisAmount = value
        End Set
    End Property

    Public Property PremiumFrequency() As Int32
        Get
            Return _PremiumFrequency
        End Get
        Set(value As Int32)
            _PremiumFrequency = value
        End Set
    End Property

    Public Property BenefitBasis() As Int32
        Get
            Return _BenefitBasis
        End Get
        Set(value As Int32)
            _BenefitBasis = value
        End Set
    End Property


    Public Property PolicyTerm() As Int32
        Get
            Return _PolicyTerm
        End Get
        Set(value As Int32)
            _PolicyTerm = value
        End Set
    End Property

    Public Property IndexationRate() As Decimal
        Get
            Return _IndexationRate
        End Get
        Set(value As Decimal)
            _IndexationRate = value
        End Set
    End Property

    Public Property Life1LifeCoverRatio() As Decimal
        Get
            Return _Life1LifeCoverRatio
        End Get
        Set(value As Decimal)
            _Life1LifeCoverRatio = value
        End Set
    End Property


    Public Property Life2LifeCoverRatio() As Decimal
        Get
            Return _Life2LifeCoverRatio
        End Get
        Set(value As Decimal)
            _Life2LifeCoverRatio = value
        End Set
    End Property

    Public Property Life1LifeCover() As Decimal
        Get
            Return _Life1LifeCover
        End Get
        Set(value As Decimal)
            _Life1LifeCover = value
        End Set
    End Property

    Public Property Life2LifeCover() As Decimal
        Get
            Return _Life2LifeCover
        End Get
        Set(value As Decimal)
            _Life2LifeCover = value
        End Set
    End Property

    Public Property PerMilleAddLife1() As Int32
        Get
            Return _PerMilleAddLife1
        End Get
        Set(value As Int32)
            _PerMilleAddLife1 = value
        End Set
    End Property

    Public Property PerMilleAddLife2() As Int32
        Get
            Return _PerMilleAddLife2
        End Get
        Set(value As Int32)
            _PerMilleAddLife2 = value
        End Set
    End Property

    Public Property PercentAddLife1() As Decimal
        Get
            Return _PercentAddLife1
        End Get
        Set(value As Decimal)
            _PercentAddLife1 = value
        End Set
    End Property

    Public Property PercentAddLife2() As Decimal
        Get
            Return _PercentAddLife2
        End Get
        Set(value As Decimal)
            _PercentAddLife2 = value
        End Set
    End Property

    Public Property BrokerCommissionCode() As CommissionOptions
        Get
            Return _BrokerCommissionCode
        End Get
        Set(value As CommissionOptions)
            _BrokerCommissionCode = value
        End Set
    End Property

    Public Property IsRated() As Boolean
        Get
            Return _IsRated
        End Get
        Set(value As Boolean)
            _IsRated = value
        End Set
    End Property


    Public Property IsSecondLife() As Boolean
        Get
            Return _IsSecondLife
        End Get
        Set(value As Boolean)
            _IsSecondLife = value
        End Set
    End Property

    ''' <summary>
    ''' Standard reports the unloaded premium and sums assured. IncreasePremium reports the
    ''' loaded premium with the unloaded sums assured. ReduceBenefit reports the unloaded
    ''' premium with the loaded, reduced sums assured.
    ''' </summary>
    Public Property CalculationMode() As Enumerators.RLSCalculationMode
        Get
            Return _CalculationMode
        End Get
        Set(value As Enumerators.RLSCalculationMode)
            _CalculationMode = value
        End Set
    End Property


    Public Property RatesDBName() As String
        Get
            Return _RatesDBName
        End Get
        Set(value As String)
            _RatesDBName = value
        End Set
    End Property

    Public Property RatesDBPath() As String
        Get
            Return _RatesDBPath
        End Get
        Set(value As String)
            _RatesDBPath = value
        End Set
    End Property

    Public Property RatesDBPassword() As String
        Get
            Return _RatesDBPassword
        End Get
        Set(value As String)
            _RatesDBPassword = value
        End Set
    End Property
#End Region

#Region "Public Read Only Properties"
    ''' <summary>
    ''' Monthly renewal costs to be used for  money laundering form check
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MonthlyRenewalCosts As Decimal
        Get
            Return MONTHLY_RENEWAL_COST
        End Get
    End Property


    Public Property AnnualPremium() As Decimal
        Get
            ' A mode outside the three cases leaves regPrem at 0. An unrecognised frequency
            ' gives 0 occurrences, so the annual premium is 0 either way.
            Dim annualPrem As Decimal
            Dim regPrem As Decimal
            Select Case Me.CalculationMode
                Case Enumerators.RLSCalculationMode.Standard
                    regPrem = _RegularPremium
                Case Enumerators.RLSCalculationMode.IncreasePremium
                    regPrem = _LoadedRegularPremium
                Case Enumerators.RLSCalculationMode.ReduceBenefit
                    regPrem = _RegularPremium
            End Select

            annualPrem = regPrem * GetFrequencyOccurencesPerYear()
            Return annualPrem
        End Get
        'sales letter expects annual premiums and calculate directly for quick quote using base classes so we are setting an annual premium 
        Set(ByVal value As Decimal)
            _AnnualPremium = value
        End Set
    End Property


    ''' <summary>
    ''' Return the regular premium for the frequency chosen
    ''' </summary>
    ''' <value>TypeName</value>
    ''' <returns>TypeName</returns>
    ''' <remarks>monthly/quarterly/semi-anually/annually</remarks>
    Public Property RegularPremium() As Decimal
        Get
            Dim regPrem As Decimal
            Select Case Me.CalculationMode
                Case Enumerators.RLSCalculationMode.Standard
                    regPrem = _RegularPremium
                Case Enumerators.RLSCalculationMode.IncreasePremium
                    regPrem = _LoadedRegularPremium
                Case Enumerators.RLSCalculationMode.ReduceBenefit
                    regPrem = _RegularPremium
            End Select
            Return regPrem
        End Get
        Set(ByVal value As Decimal)
            ' Writes the unloaded field only. In IncreasePremium mode the getter still returns
            ' the loaded premium, and Calculate overwrites this value.
            _RegularPremium = value
        End Set
    End Property


    Public Property Life1SumAssured() As Decimal
        Get
            Dim sumAssured As Decimal
            'calculate benefit
            Select Case Me.CalculationMode
                Case Enumerators.RLSCalculationMode.Standard
                    sumAssured = _Life1SumAssured
                Case Enumerators.RLSCalculationMode.IncreasePremium
                    sumAssured = _Life1SumAssured
                Case Enumerators.RLSCalculationMode.ReduceBenefit
                    sumAssured = _LoadedLife1SumAssured
            End Select
            Return sumAssured
        End Get
        Set(ByVal value As Decimal)
            ' Writes the unloaded field only. In ReduceBenefit mode the getter still returns
            ' the loaded sum, and Calculate overwrites this value.
            _Life1SumAssured = value
        End Set
    End Property

    Public Property Life2SumAssured() As Decimal
        Get
            Dim sumAssured As Decimal
            'calculate benefit
            Select Case Me.CalculationMode
                Case Enumerators.RLSCalculationMode.Standard
                    sumAssured = _Life2SumAssured
                Case Enumerators.RLSCalculationMode.IncreasePremium
                    sumAssured = _Life2SumAssured
                Case Enumerators.RLSCalculationMode.ReduceBenefit
                    sumAssured = _LoadedLife2SumAssured
            End Select
            Return sumAssured
        End Get
        Set(ByVal value As Decimal)
            _Life2SumAssured = value
        End Set
    End Property

    Public ReadOnly Property InitialCosts() As Decimal
        Get
            Dim costs As Decimal
            Select Case Me.CalculationMode
                Case Enumerators.RLSCalculationMode.Standard
                    ' Standard rounds the annual premium to pence first. The other modes
                    ' rebuild the loaded premium from its separately rounded parts. Example:
                    ' annual premium 372, term 20, rate 0.1125 gives 372 x 20 x 0.1125 =
                    ' 837.00.
                    costs = Math.Round(Me.AnnualPremium, 2, MidpointRounding.AwayFromZero) * PolicyTerm * GetInitialRate()
                Case Enumerators.RLSCalculationMode.IncreasePremium
                    costs = GetLoadedFreqNetPremium() * GetFrequencyOccurencesPerYear() * PolicyTerm * GetInitialRate()
                Case Enumerators.RLSCalculationMode.ReduceBenefit
                    costs = GetLoadedFreqNetPremium() * GetFrequencyOccurencesPerYear() * PolicyTerm * GetInitialRate()
            End Select

            costs = Math.Round(costs, 2, MidpointRounding.AwayFromZero)
            Return costs
        End Get
    End Property

    ''' <summary>
    ''' Return the Renewal Cost for the specified frequency for RLS In year 7, or in every 5th year when there is no money laundering form required
    ''' </summary>
    ''' <value>TypeName</value>
    ''' <returns>TypeName</returns>
    ''' <remarks>Monthly/Quarterly/Semi-Annual/Annual costs.</remarks>
    Public ReadOnly Property RenewalCosts() As Decimal
        Get
            ' The same 30 is returned for every frequency, product and mode.
            Return RENEWAL_COST
        End Get
    End Property
    ''' <summary>
    ''' Return if Money LaunderingFormCheck Is Required
    ''' </summary>
    ''' <value>TypeName</value>
    ''' <returns>True</returns>
    ''' <remarks>Money LaunderingFormCheck is Required if needed.</remarks>
    Public ReadOnly Property IsMoneyLaunderingFormRequired() As Boolean
        Get
            ' Re-runs the year-by-year check on every read, at two rate lookups per policy
            ' year. Read it after Calculate, whose rates and inputs it uses.
            Return MoneyLaunderingFormCheck()
        End Get
    End Property

#End Region

#Region "Private Properties"

    Private Property RateLife1() As Decimal
        Get
            Return _RateLife1
        End Get
        Set(value As Decimal)
            _RateLife1 = value
        End Set
    End Property

    Private Property RateLife2() As Decimal
        Get
            Return _RateLife2
        End Get
        Set(value As Decimal)
            _RateLife2 = value
        End Set
    End Property

    Private Property LoadedRateLife1() As Decimal
        Get
            Return _LoadedRateLife1
        End Get
        Set(value As Decimal)
            _LoadedRateLife1 = value
        End Set
    End Property


    Private Property LoadedRateLife2() As Decimal
        Get
            Return _LoadedRateLife2
        End Get
        Set(value As Decimal)
            _LoadedRateLife2 = value
        End Set
    End Property

    Private Property _RegularPremium() As Decimal
        Get
            Return _RegularPremium1
        End Get
        Set(value As Decimal)
            _RegularPremium1 = value
        End Set
    End Property


    Private Property _Life1SumAssured() As Decimal
        Get
            Return _Life1SumAssured1
        End Get
        Set(value As Decimal)
            _Life1SumAssured1 = value
        End Set
    End Property

    Private Property _Life2SumAssured() As Decimal
        Get
            Return _Life2SumAssured1
        End Get
        Set(value As Decimal)
            _Life2SumAssured1 = value
        End Set
    End Property


    Private Property _LoadedLife1SumAssured() As Decimal
        Get
            Return _LoadedLife1SumAssured1
        End Get
        Set(value As Decimal)
            _LoadedLife1SumAssured1 = value
        End Set
    End Property


    Private Property _LoadedLife2SumAssured() As Decimal
        Get
            Return _LoadedLife2SumAssured1
        End Get
        Set(value As Decimal)
            _LoadedLife2SumAssured1 = value
        End Set
    End Property


    Private Property _LoadedRegularPremium() As Decimal
        Get
            Return _LoadedRegularPremium1
        End Get
        Set(value As Decimal)
            _LoadedRegularPremium1 = value
        End Set
    End Property

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Main method for all RLO based calculators
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Calculate()
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim watch As Stopwatch = Stopwatch.StartNew
        Try
            'Load All Rates - cached
            LoadRates()

            ' get the rates from the existing rates spreadsheet that are applicable for the entered protection term 
            ' also need to determine if premiums rates will be used or loaded rates (loaded rates applicable for additional ratings).
            RateLife1 = FilterRates(1, 0)
            ' Rates must be set before GetBenefit, which divides by them for premium-led
            ' quotes. A single-life quote forces life 2's rate to 0, so life 2 adds nothing to
            ' premiums or to the divisors.
            If IsSecondLife Then
                RateLife2 = FilterRates(2, 0)
            Else
                RateLife2 = 0
            End If

            'Calculate benefit after rates are loaded
            _Life1SumAssured = GetBenefit(1)
            ' Benefits must be in place before GetFrequencyPremium, which prices these sums
            ' assured for sum-assured quotes. For premium-led quotes the benefit is what the
            ' net premium buys, split by the cover ratios.
            _Life2SumAssured = GetBenefit(2)

            ' For premium-led quotes the regular premium is the entered amount unchanged;
            ' otherwise it is priced from the sums assured just set.
            _RegularPremium = GetFrequencyPremium()

            ' if this quote is being rated
            If IsRated Then

                ' PercentAdd is a fraction, where 0.5 adds 50%, and PerMilleAdd is an annual
                ' amount per 1,000 of cover. The / on the two integers gives a fraction, not
                ' integer division. Example: rate 0.0001, PercentAdd 0.5 and PerMille 3 give
                ' 0.00015 + 0.00025 = 0.0004 per month.
                LoadedRateLife1 = ((RateLife1 * (1 + (PercentAddLife1))) + (PerMilleAddLife1 / PER_MILLE_AMOUNT))
                LoadedRateLife2 = ((RateLife2 * (1 + (PercentAddLife2))) + (PerMilleAddLife2 / PER_MILLE_AMOUNT))

                Select Case CalculationBasis
                    Case Enumerators.RLSCalculationBasis.sumAssured

                        ' A life with no extras keeps its unloaded sum assured. The exception
                        ' is joint life, where each benefit depends on both lives' loaded
                        ' rates.
                        If ((PercentAddLife1 + (PerMilleAddLife1)) > 0) Or (BenefitBasis = Enumerators.BenefitBasis.jointLife) Then
                            _LoadedLife1SumAssured = GetLoadedBenefit(1)
                        Else
                            _LoadedLife1SumAssured = _Life1SumAssured
                        End If


                        If ((PercentAddLife2 + (PerMilleAddLife2)) > 0) Or (BenefitBasis = Enumerators.BenefitBasis.jointLife) Then
                            _LoadedLife2SumAssured = GetLoadedBenefit(2)
                        Else
                            _LoadedLife2SumAssured = _Life2SumAssured
                        End If

                    Case Enumerators.RLSCalculationBasis.premiumClient


                        ' Premium-led: both benefits are always recomputed at the loaded
                        ' rates, so the entered premium buys less cover.
                        _LoadedLife1SumAssured = GetLoadedBenefit(1)
                        _LoadedLife2SumAssured = GetLoadedBenefit(2)
                        _LoadedLife2SumAssured = _LoadedLife2SumAssured

                End Select
                ' Get USPs as per selected frequency
                _LoadedRegularPremium = GetLoadedFreqNetPremium()
            End If

            'rounding to caluclated fields
            _RegularPremium = Math.Round(_RegularPremium, 2, MidpointRounding.AwayFromZero)
            ' Rounding to pence must come before RecalulatePremiumLead, whose whole-number
            ' test looks at these rounded values; 52345.999 becomes 52346.00 and counts as
            ' whole.
            _Life1SumAssured = Math.Round(_Life1SumAssured, 2, MidpointRounding.AwayFromZero)
            _Life2SumAssured = Math.Round(_Life2SumAssured, 2, MidpointRounding.AwayFromZero)

            ' The loaded fields are only set for rated quotes. Otherwise they keep the values
            ' from an earlier Calculate on this instance, or 0 on a new one, and are rounded
            ' again here.
            _LoadedLife1SumAssured = Math.Round(_LoadedLife1SumAssured, 2, MidpointRounding.AwayFromZero)
            _LoadedLife2SumAssured = Math.Round(_LoadedLife2SumAssured, 2, MidpointRounding.AwayFromZero)
            _LoadedRegularPremium = Math.Round(_LoadedRegularPremium, 2, MidpointRounding.AwayFromZero)

            'Recalulate for premium lead scenarios
            RecalulatePremiumLead()

        Finally

            watch.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, RLS, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), watch.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        End Try

    End Sub

    ''' <summary>
    ''' Method to recalcuate if the premium leads (life cover and premium are the same then)
    ''' </summary>
    ''' <remarks>RLSBenefitLead is not calculated correctly.</remarks>
    Private Sub RecalulatePremiumLead()

        ' Calculate calls this on every run. The recursion stops because each inner Calculate
        ' runs with CalculationBasis already set to sumAssured, and in the reduce-benefit path
        ' also with CalculationMode Standard. So the inner call never takes a branch that
        ' calls Calculate again.
        Dim isPremiumLead = Me.CalculationBasis = Enumerators.RLSCalculationBasis.premiumClient

        Select Case CalculationMode
            Case Enumerators.RLSCalculationMode.Standard, Enumerators.RLSCalculationMode.IncreasePremium
                If isPremiumLead Then
                    If (_Life1SumAssured <> Math.Round(_Life1SumAssured, 0)) Or _
                       (_Life2SumAssured <> Math.Round(_Life2SumAssured, 0)) Then

                        ' Switching the basis first does two things. GetFrequencyPremium below
                        ' then prices the current sums assured instead of returning
                        ' CalculationBasisAmount, and the inner Calculate treats the rounded
                        ' covers as fixed inputs.
                        CalculationBasis = Enumerators.RLSCalculationBasis.sumAssured

                        ' An annual premium of 90 or less rounds the cover up, e.g. 52345.20
                        ' becomes 52346. Above that, Math.Round(x, 0) on Decimal rounds half
                        ' to even, so 52344.50 gives 52344 and 52345.50 gives 52346, unlike
                        ' the AwayFromZero rounding used elsewhere.
                        If GetFrequencyPremium() * GetFrequencyOccurencesPerYear() <= 90 Then
                            'Round up when annual premium is <=£90                                
                            Life1LifeCover = System.Math.Ceiling(_Life1SumAssured)
                            ' Life1LifeCover and Life2LifeCover are public inputs, and they
                            ' keep these rounded values after Calculate returns.
                            Life2LifeCover = System.Math.Ceiling(_Life2SumAssured)
                        Else
                            'Round to nearest integer
                            Life1LifeCover = Math.Round(_Life1SumAssured, 0)
                            Life2LifeCover = Math.Round(_Life2SumAssured, 0)
                        End If


                        'For premium lead scenario after adding precentage adds there might be a difference in value reflected
                        'sum assureds being off by (for e.g. £90.01), hence recalculating them.
                        'The recalculation will be done once.
                        Calculate()

                        ' Restored only after the inner Calculate returns normally; if it
                        ' throws, the instance is left on sumAssured.
                        CalculationBasis = Enumerators.RLSCalculationBasis.premiumClient
                    End If
                End If

            Case Enumerators.RLSCalculationMode.ReduceBenefit

                'For reduce benefit premium lead calculation
                If isPremiumLead Then
                    CalculationBasis = Enumerators.RLSCalculationBasis.sumAssured
                End If

                ' This test does not depend on isPremiumLead, so sum-assured reduce-benefit
                ' quotes are also rounded to whole covers when their loaded sums are not
                ' whole.
                If Not (_LoadedLife1SumAssured = Math.Round(_LoadedLife1SumAssured, 0)) Or _
                    Not (_LoadedLife2SumAssured = Math.Round(_LoadedLife2SumAssured, 0)) Then

                    If GetFrequencyPremium() * GetFrequencyOccurencesPerYear() <= 90 Then
                        'Round up when annual premium is <=£90                            
                        Life1LifeCover = System.Math.Ceiling(_LoadedLife1SumAssured)
                        Life2LifeCover = System.Math.Ceiling(_LoadedLife2SumAssured)
                    Else
                        'Round to nearest integer
                        Life1LifeCover = Math.Round(_LoadedLife1SumAssured, 0)
                        Life2LifeCover = Math.Round(_LoadedLife2SumAssured, 0)
                    End If

                    ' The inner Calculate must run in Standard mode so it prices the whole
                    ' covers directly. Since CalculationBasis is sumAssured it does not come
                    ' back into this branch.
                    CalculationMode = Enumerators.RLSCalculationMode.Standard

                    Calculate()

                    ' The reported reduced sums come from the recalculated unloaded sums,
                    ' which hold the whole covers set above, rounded again on the same 90
                    ' threshold.
                    If GetFrequencyPremium() * GetFrequencyOccurencesPerYear() <= 90 Then
                        'Round up when annual premium is <=£90                            
                        _LoadedLife1SumAssured = Math.Ceiling(_Life1SumAssured)
                        _LoadedLife2SumAssured = Math.Ceiling(_Life2SumAssured)
                    Else
                        'Round to nearest integer
                        _LoadedLife1SumAssured = Math.Round(_Life1SumAssured, 0)
                        _LoadedLife2SumAssured = Math.Round(_Life2SumAssured, 0)
                    End If

                    ' ReduceBenefit mode reports _RegularPremium, so the loaded premium is
                    ' copied here to be what RegularPremium and AnnualPremium return.
                    _RegularPremium = _LoadedRegularPremium

                    ' Restored only on normal return; if the inner Calculate throws, the mode
                    ' stays Standard.
                    CalculationMode = Enumerators.RLSCalculationMode.ReduceBenefit


                End If

                If isPremiumLead Then
                    'Reset to prevoius vlaue
                    CalculationBasis = Enumerators.RLSCalculationBasis.premiumClient
                End If


        End Select
    End Sub
    ''' <summary>
    ''' Calculates a COBE String
    ''' </summary>
    ''' <returns>COBE String</returns>
    ''' <remarks></remarks>
    Public Function GetCOBE() As String
        Const COVERAGE_MODEL_FLAG As String = "F" '"F" flag is Fixed Term Fixed Sum Assured
        Dim indexationFlag As String
        Const CLASS_OF_RISK_FLAG As String = "M" '"M" flag is Multi Class of risk Flag
        Dim coverageMixCode As String
        Const LIFE_NO1 As String = "/"
        Dim lifeMixCode As String
        Dim lifeMixCode2 As String
        Const COVERAGE_TYPE_FLAG As String = "W"
        Dim sbCOBE As System.IO.StringWriter
        Dim modelCode As String = String.Empty

        ' Only RLO and RLS set a model code; any other ProductID leaves it empty.
        Select Case ProductID
            Case Enumerators.RLSProductID.RLO
                modelCode = "K"
            Case Enumerators.RLSProductID.RLS
                modelCode = "X"
        End Select

        If IndexationRate = 0 Then
            indexationFlag = "L" 'L flag represents level (no indexation)
        Else
            indexationFlag = "I" 'I flag Represents index ( rates of indexation > 0)
        End If

        coverageMixCode = GetCoverageMixCodeForCobe()
        lifeMixCode = GetLifeMixCodeForCobe(LifeAssured1_IsMotorcyclist)

        lifeMixCode2 = String.Empty
        If IsSecondLife Then
            lifeMixCode2 = GetLifeMixCodeForCobe(LifeAssured2_IsMotorcyclist)
        End If

        ' The layout is model, indexation, coverage mix, F, then /, model, indexation, life
        ' mix, M. A second life adds /, model, indexation, life mix, W. Example: RLS, level,
        ' BrokerLevel100, single life, no motorcyclist gives XLAF/XLHM.
        sbCOBE = New StringWriter

        sbCOBE.Write(modelCode)
        sbCOBE.Write(indexationFlag)
        sbCOBE.Write(coverageMixCode)
        sbCOBE.Write(COVERAGE_MODEL_FLAG)

        sbCOBE.Write(LIFE_NO1)

        sbCOBE.Write(modelCode)
        sbCOBE.Write(indexationFlag)
        sbCOBE.Write(lifeMixCode)
        sbCOBE.Write(CLASS_OF_RISK_FLAG)

        ' Appended whenever IsSecondLife is set, whether or not the basis is joint life.
        If IsSecondLife Then
            sbCOBE.Write(LIFE_NO1)
            sbCOBE.Write(modelCode)
            sbCOBE.Write(indexationFlag)
            sbCOBE.Write(lifeMixCode2)
            sbCOBE.Write(COVERAGE_TYPE_FLAG)
        End If

        Return sbCOBE.ToString()
    End Function


#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Get Net Annual Premium
    ''' </summary>
    ''' <returns>Net Annual premium</returns>
    ''' <remarks></remarks>
    Private Function GetNetAnnualPremium() As Decimal
        Dim annualNetPrem As Decimal

        ' Both branches return an annual figure that includes the 12 a year policy fee. Sum
        ' assured: 300000 at 0.0001 gives 300000 x 0.0001 x 12 + 12 = 372. Premium-led: a
        ' quarterly 93 gives 93 x 12 / 3 = 372. An unknown frequency makes the divisor 0 and
        ' the Decimal division throws; an unknown basis returns 0.
        Select Case CalculationBasis
            Case Enumerators.RLSCalculationBasis.sumAssured
                annualNetPrem = ((((Life1LifeCover * RateLife1) + (Life2LifeCover * RateLife2)) * 12) + 12)

            Case Enumerators.RLSCalculationBasis.premiumClient
                annualNetPrem = (CalculationBasisAmount * 12) / GetMonthsPerFrequency()

        End Select

        Return annualNetPrem
    End Function

    ''' <summary>
    ''' Get Benefit
    ''' </summary>
    ''' <returns>Benefit for  selected life</returns>
    ''' <remarks></remarks>
    Private Function GetBenefit(ByVal currentLife As Int32) As Decimal

        Dim netAnnualPremium As Decimal
        Dim sum As Decimal
        Dim lifeCoverRatio As Decimal
        ' A life number other than 1 or 2 leaves ratio and cover at 0, so a sum-assured
        ' benefit is 0.
        Select Case currentLife
            Case Enumerators.LifeAssured.LifeNumber1
                lifeCoverRatio = Life1LifeCoverRatio
                sum = Life1LifeCover
            Case Enumerators.LifeAssured.LifeNumber2
                lifeCoverRatio = Life2LifeCoverRatio
                sum = Life2LifeCover
        End Select
        Dim benefit As Decimal

        ' Premium-led takes off the 12 fee and divides by the ratio-weighted monthly rate
        ' times 12, then takes this life's share. Example: 372 a year, single life, rate
        ' 0.0001, ratio 1 gives 360 / 0.0012 = 300000. If both weighted rates are 0 the
        ' Decimal division throws.
        Select Case CalculationBasis
            Case Enumerators.RLSCalculationBasis.sumAssured
                benefit = sum
            Case Enumerators.RLSCalculationBasis.premiumClient
                netAnnualPremium = GetNetAnnualPremium()
                benefit = (((netAnnualPremium - 12) / (((RateLife1 * Life1LifeCoverRatio _
                ) + (RateLife2 * Life2LifeCoverRatio)) * 12)) * lifeCoverRatio)


        End Select
        Return benefit
    End Function
    Private Function GetInitialRate() As Decimal
        Dim initialRate As Decimal
        ' Products other than RLO and RLS get 0, so their initial costs are 0. For RLS, any
        ' commission code other than BrokerLevel0 takes the higher rate.
        Select Case ProductID
            Case Enumerators.RLSProductID.RLO
                initialRate = INITIAL_RATE_RLK
            Case Enumerators.RLSProductID.RLS
                If BrokerCommissionCode = CommissionOptions.BrokerLevel0 Then
                    initialRate = INITIAL_RATE_RLO_KP
                Else
                    initialRate = INITIAL_RATE_RLO
                End If
        End Select
        Return initialRate
    End Function

    Private Function GetFrequencyPremium() As Decimal
        Dim freqPrem As Decimal ' Stores the premium value basing on frequency
        ' An unknown basis returns 0.
        Select Case CalculationBasis
            Case Enumerators.RLSCalculationBasis.sumAssured
                freqPrem = GetFreqPrem()
            Case Enumerators.RLSCalculationBasis.premiumClient  ' premium lead
                freqPrem = CalculationBasisAmount
        End Select
        Return freqPrem
    End Function
    Private Function GetMonthsPerFrequency() As Int16
        Dim monthsPerFreq As Int16 = 0
        ' An unrecognised frequency returns 0. That zeroes frequency premiums and makes
        ' premium-led annualising divide by zero.
        Select Case PremiumFrequency
            Case Enumerators.Frequency.Monthly
                monthsPerFreq = 1
            Case Enumerators.Frequency.Quarterly
                monthsPerFreq = 3
            Case Enumerators.Frequency.SemiAnnually
                monthsPerFreq = 6
            Case Enumerators.Frequency.Annually
                monthsPerFreq = 12
        End Select
        Return monthsPerFreq
    End Function
    ''' <summary>
    ''' Function to get number of occurences in a Year based on the set Frequency
    ''' </summary>
    ''' <returns>Number of occurence in a Year</returns>
    ''' <remarks></remarks>
    Private Function GetFrequencyOccurencesPerYear() As Int16
        Dim occurencesPerYear As Int16 = 0
        'Populate occurs    
        Select Case PremiumFrequency
            Case Enumerators.Frequency.Monthly
                occurencesPerYear = 12
            Case Enumerators.Frequency.Quarterly
                occurencesPerYear = 4
            Case Enumerators.Frequency.SemiAnnually
                occurencesPerYear = 2
            Case Enumerators.Frequency.Annually
                occurencesPerYear = 1
        End Select
        Return occurencesPerYear
    End Function

    Private Function GetFreqPrem() As Decimal
        Const BASIC_POLICY_FEE As Decimal = 1
        Dim policyFee As Decimal
        Dim freqPrem As Decimal
        Dim life1PremiumTotal As Decimal
        Dim life2PremiumTotal As Decimal
        Select Case PremiumFrequency
            Case Enumerators.Frequency.Monthly
                policyFee = BASIC_POLICY_FEE
            Case Enumerators.Frequency.Quarterly
                policyFee = QUARTERLY_POLICY_FEE
            Case Enumerators.Frequency.SemiAnnually
                policyFee = SEMI_ANNUAL_POLICY_FEE
            Case Enumerators.Frequency.Annually
                policyFee = ANNUAL_POLICY_FEE
        End Select

        'Calculate freq premium
        life1PremiumTotal = (Math.Round(_Life1SumAssured * RateLife1 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero)) '(2 decimal)
        ' Each life is rounded to pence before the fee is added, so the total can differ by a
        ' penny from rounding the sum. Example: 100000 x 0.00012345 x 1 = 12.345 rounds to
        ' 12.35, and with fee 1 the monthly premium is 13.35. Uses _Life1SumAssured, so
        ' GetBenefit must run first.
        life2PremiumTotal = (Math.Round(_Life2SumAssured * RateLife2 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero))
        freqPrem = life1PremiumTotal + life2PremiumTotal + policyFee

        Return freqPrem
    End Function


    Private Function GetLoadedFreqNetPremium() As Decimal
        Const BASIC_POLICY_FEE As Decimal = 1
        Dim policyFee As Decimal
        Dim loadedFreqNetPremium As Decimal
        Dim life1PremiumTotal As Decimal
        Dim life2PremiumTotal As Decimal
        'Populate occurs
        Select Case PremiumFrequency
            Case Enumerators.Frequency.Monthly
                policyFee = BASIC_POLICY_FEE
            Case Enumerators.Frequency.Quarterly
                policyFee = QUARTERLY_POLICY_FEE
            Case Enumerators.Frequency.SemiAnnually
                policyFee = SEMI_ANNUAL_POLICY_FEE
            Case Enumerators.Frequency.Annually
                policyFee = ANNUAL_POLICY_FEE
        End Select


        ' Base premium, percentage extra and per mille extra are each rounded to pence before
        ' they are summed. Example, monthly, cover 100000, rate 0.0001, PercentAdd 0.5,
        ' PerMille 3: 10.00 + 5.00 + 25.00 plus fee 1 gives 41.00. The unloaded sums assured
        ' are priced, so in IncreasePremium mode the cover stays the same and the premium
        ' grows.
        life1PremiumTotal = Math.Round(_Life1SumAssured * RateLife1 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero) + Math.Round(_Life1SumAssured * RateLife1 * PercentAddLife1 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero) + Math.Round((_Life1SumAssured * PerMilleAddLife1 * GetMonthsPerFrequency() / PER_MILLE_AMOUNT), 2, MidpointRounding.AwayFromZero)
        life2PremiumTotal = Math.Round(_Life2SumAssured * RateLife2 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero) + Math.Round(_Life2SumAssured * RateLife2 * PercentAddLife2 * GetMonthsPerFrequency(), 2, MidpointRounding.AwayFromZero) + Math.Round((_Life2SumAssured * PerMilleAddLife2 * GetMonthsPerFrequency() / PER_MILLE_AMOUNT), 2, MidpointRounding.AwayFromZero)
        loadedFreqNetPremium = life1PremiumTotal + life2PremiumTotal + policyFee

        Return loadedFreqNetPremium
    End Function
    ''' <summary>
    ''' Calculate the loaded Benefit
    ''' </summary>
    ''' <returns>Benefit</returns>
    ''' <remarks></remarks>
    Private Function GetLoadedBenefit(ByVal currentLife As Int32) As Decimal
        Dim lifeASWeightage As Decimal 'Stores the Life assured sum assured weightage
        Dim loadedBenefit As Decimal
        Dim netAnnualPremium As Decimal
        Dim rate As Decimal ' Stores the rate value
        Dim lifeCoverRatio As Decimal
        Dim hypotheticalRate As Decimal

        Select Case currentLife
            Case Enumerators.LifeAssured.LifeNumber1
                lifeCoverRatio = Life1LifeCoverRatio
                ' Dividing by the total of both sums assured throws when both are 0; the
                ' rate-weighted share below throws when both priced amounts are 0.
                lifeASWeightage = _Life1SumAssured / (_Life1SumAssured + _Life2SumAssured)
                'WEIGHTED RATES = BASIC RATES of LIFEn x (SAn/SA)
                hypotheticalRate = (RateLife1 * _Life1SumAssured / (RateLife1 * _Life1SumAssured + _
                                                                RateLife2 * _Life2SumAssured))
                rate = LoadedRateLife1
            Case Enumerators.LifeAssured.LifeNumber2
                lifeCoverRatio = Life2LifeCoverRatio
                lifeASWeightage = _Life2SumAssured / (_Life1SumAssured + _Life2SumAssured)
                'WEIGHTED RATES = BASIC RATES of LIFEn x (SAn/SA)
                hypotheticalRate = (RateLife2 * _Life2SumAssured / (RateLife1 * _Life1SumAssured + _
                                                                RateLife2 * _Life2SumAssured))
                rate = LoadedRateLife2
        End Select

        netAnnualPremium = GetNetAnnualPremium()
        Select Case CalculationBasis
            Case Enumerators.RLSCalculationBasis.sumAssured
                ' Joint life uses one blended loaded rate weighted by the entered covers, then
                ' splits the result by each life's share of the unloaded sums assured.
                If BenefitBasis <> Enumerators.BenefitBasis.jointLife Then  'BENEFIT FOR LIFEn = NET ANNUAL PREMIUM X (WEIGHTED RATES/LOADED RATES)
                    ' This life's share of the base premium divided by its loaded rate. Single
                    ' life, 300000 at 0.0001 with loaded rate 0.00015 gives 360 x 1 / 0.0018 =
                    ' 200000, the cover the unloaded premium buys at the loaded rate.
                    loadedBenefit = ((netAnnualPremium - 12) * hypotheticalRate) / (rate * 12)
                Else
                    'BENEFIT FOR LIFEn = D10 x (n/P10) - difference added here from rds
                    loadedBenefit = ((netAnnualPremium - 12) / (((LoadedRateLife1 * (Life1LifeCover / (Life1LifeCover + Life2LifeCover))) + _
                                                                 (LoadedRateLife2 * (Life2LifeCover / (Life1LifeCover + Life2LifeCover))) _
                                                                 ) * 12)) * lifeASWeightage

                End If
            ' Same formula as GetBenefit for premium-led quotes, but at the loaded rates.
            Case Enumerators.RLSCalculationBasis.premiumClient
                'is not applicable for LBA  hence we'll be reaching only suma assured calculation method first only

                loadedBenefit = ((netAnnualPremium - 12) / (((LoadedRateLife1 * Life1LifeCoverRatio) + (LoadedRateLife2 * _
                                                           Life2LifeCoverRatio)) * 12)) * lifeCoverRatio
        End Select
        Return loadedBenefit
    End Function

    ''' <summary>
    ''' It returns the respective Rates lookup column based on the corresponding Life's Smoker Indicator and Motorcyclist Indicator value
    ''' </summary>
    ''' <returns>CStr</returns>
    ''' <remarks></remarks>
    Private Function getLookUpColumn(ByVal currentLife As Int32) As String
        Dim lifeAssuredIsMotorcyclist As Boolean
        Dim lifeAssuredIsNonSmoker As Boolean
        Dim returnColumnValue As String
        returnColumnValue = String.Empty

        'Fetch Life 1
        If currentLife = Enumerators.LifeAssured.LifeNumber1 Then
            ' Any life number other than 1 reads life 2's flags.
            lifeAssuredIsNonSmoker = LifeAssured1_IsNonSmoker
            lifeAssuredIsMotorcyclist = LifeAssured1_IsMotorcyclist
        Else ' fetch Life 2
            lifeAssuredIsNonSmoker = LifeAssured2_IsNonSmoker
            lifeAssuredIsMotorcyclist = LifeAssured2_IsMotorcyclist
        End If

        'Determine lookup Column
        'Joint benefit basis are given special loaded rates
        If BenefitBasis = Enumerators.BenefitBasis.singleLife Then
            ' Every BenefitBasis other than singleLife uses the _JL columns. The names
            ' returned must match column names in the rate tables.
            If (lifeAssuredIsNonSmoker = False) Then
                If (lifeAssuredIsMotorcyclist = True) Then
                    returnColumnValue = "MC_SMK"
                Else
                    returnColumnValue = "NMC_SMK"
                End If
            Else
                If (lifeAssuredIsMotorcyclist = True) Then
                    returnColumnValue = "MC_NSMK"
                Else
                    returnColumnValue = "NMC_NSMK"
                End If
            End If
        Else
            If (lifeAssuredIsNonSmoker = False) Then
                If (lifeAssuredIsMotorcyclist = True) Then
                    returnColumnValue = "MC_SMK_JL"
                Else
                    returnColumnValue = "NMC_SMK_JL"
                End If
            Else
                If (lifeAssuredIsMotorcyclist = True) Then
                    returnColumnValue = "MC_NSMK_JL"
                Else
                    returnColumnValue = "NMC_NSMK_JL"
                End If
            End If

        End If

        Return returnColumnValue

    End Function

    ''' <summary>
    ''' It builds the filter expression based on the relevant age and the remaining term
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getFilterExpression(ByVal currentLife As Int32, ByVal runYear As Int32) As String
        Dim ageAtCommencement As Int32
        If currentLife = Enumerators.LifeAssured.LifeNumber1 Then
            ageAtCommencement = LifeAssured1_AgeAtCommencement + runYear
        Else
            ageAtCommencement = LifeAssured2_AgeAtCommencement + runYear
        End If

        ' Rows are keyed by one above the age at commencement plus elapsed years, and by the
        ' remaining term. Example: age 40, term 20 and runYear 3 give "Age = 44 and term =
        ' 17".
        Return "Age = " & (ageAtCommencement + 1) & " and term = " & (PolicyTerm - runYear)
    End Function

    ''' <summary>
    ''' Load All the Rates
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadRates()

        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim watch As Stopwatch = Stopwatch.StartNew
        Try
            ' The three tables are read once per process; see areRatesLoaded.
            If Not areRatesLoaded Then

                log.Info(String.Format("Perfstats : LOAD_RATES_FLAG, RLS, {0}", System.Reflection.MethodBase.GetCurrentMethod().ToString()))
                Dim ratesDBConnection As OleDb.OleDbConnection = OleDbUtils.GetMdbConn((RatesDBPath & "\") & RatesDBName, RatesDBPassword, False)
                ratesDBConnection.Open()
                Try

                Dim strSelect As String
                RatesRLO100Comm = New DataTable
                strSelect = "SELECT * FROM [RLO_Comm100]"
                RatesRLO100Comm = OleDbUtils.ExecuteTable(ratesDBConnection, strSelect)

                RatesRLO0Comm = New DataTable
                strSelect = "SELECT * FROM [RLO_Comm0]"
                RatesRLO0Comm = OleDbUtils.ExecuteTable(ratesDBConnection, strSelect)

                RatesRLKComm = New DataTable
                strSelect = "SELECT * FROM [RLK]"
                RatesRLKComm = OleDbUtils.ExecuteTable(ratesDBConnection, strSelect)

                Finally
                    ratesDBConnection.Close()
                End Try
                ratesDBConnection = Nothing
                areRatesLoaded = True
            End If

        Finally
            watch.Stop()
            log.Info(String.Format("Perfstats : LOAD_RATES, RLS, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), watch.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Filter the rates from the dataview 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function FilterRates(ByVal currentLife As Int32, ByVal runYear As Int32) As Decimal
        log.Debug("Enter: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())
        Dim rate As Decimal
        Dim rowExpr As DataRow() = Nothing

        Dim watch As Stopwatch = Stopwatch.StartNew
        Try
            Dim lookUpColumn As String = getLookUpColumn(currentLife)
            Dim filterExpression As String = getFilterExpression(currentLife, runYear)

            ' Product IDs are matched as literals here. Any other value leaves rowExpr Nothing
            ' and the For Each below throws. Only BrokerLevel100 reads the 100 table; every
            ' other commission code reads the 0 table.
            Select Case ProductID
                Case 27
                    rowExpr = RatesRLKComm.Select(filterExpression)

                Case 28

                    If BrokerCommissionCode = CommissionOptions.BrokerLevel100 Then
                        rowExpr = RatesRLO100Comm.Select(filterExpression)
                    Else
                        rowExpr = RatesRLO0Comm.Select(filterExpression)
                    End If
            End Select
            ' With several matching rows the last one wins. With none the rate stays 0, which
            ' makes premium-led benefit divisions throw later. A DBNull cell fails the
            ' conversion to Decimal.
            For Each ratesRow In rowExpr
                rate = ratesRow(lookUpColumn)
            Next
            Return rate
        Finally
            watch.Stop()
            log.Info(String.Format("Perfstats : FILTER_RATES, RLS, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString(), watch.ElapsedMilliseconds))
            log.Debug("Exit: " & System.Reflection.MethodBase.GetCurrentMethod().ToString())

        End Try
    End Function


    '<summary>
    '      money laundering form is required if the aggregate annual USP in any year of the policy term exceeds the minimum limit
    '</summary>
    '<returns>true/false</returns>
    Private Function MoneyLaunderingFormCheck() As Boolean

        ' Stays False when PolicyTerm is 0 or less, since the loop does not run.
        Dim isMLFormRequired As Boolean = False
        Dim annualUSPLife1() As Decimal
        Dim annualUSPLife2() As Decimal
        Dim aggregateAnnualUSP() As Decimal
        Dim monthlyIndexationFactor As Decimal

        'Calculate Benefit
        Dim life1Benefit As Decimal = GetBenefit(Enumerators.LifeAssured.LifeNumber1)
        ' GetBenefit uses the current CalculationBasis and, for premium-led quotes, RateLife1
        ' and RateLife2 from the last Calculate.
        Dim life2Benefit As Decimal = GetBenefit(Enumerators.LifeAssured.LifeNumber2)
        monthlyIndexationFactor = IndexationRate

        ' Each year looks up rates at the advanced age and the remaining term.
        For runYear = 0 To PolicyTerm - 1

            ' fetching rates for loop of term
            Dim yearRateLife1 As Decimal = FilterRates(Enumerators.LifeAssured.LifeNumber1, runYear)
            Dim yearRateLife2 As Decimal = FilterRates(Enumerators.LifeAssured.LifeNumber2, runYear)

            'stops the indexation
            ' Stop indexation from Pol year4 onwards based on annual cost reduction spreadsheet - cashflow tab 
            If (runYear > (PolicyTerm - 4)) Then
                ' runYear above PolicyTerm - 4 covers the last three years; for a 10-year
                ' term, runYear 7, 8 and 9 use no indexation.
                monthlyIndexationFactor = 0
            End If

            'annual usp add and  on loop 
            ReDim Preserve annualUSPLife1(runYear)
            ReDim Preserve annualUSPLife2(runYear)
            ReDim Preserve aggregateAnnualUSP(runYear)

            ' Benefit increase value addition to indexation

            annualUSPLife1(runYear) = life1Benefit * (1 + (monthlyIndexationFactor / 100)) ^ runYear
            ' IndexationRate is a percentage compounded yearly: 100000 at 3 is 100000 x 1.03 ^
            ' 2 = 106090 in runYear 2. The ^ is evaluated in Double.
            annualUSPLife2(runYear) = life2Benefit * (1 + (monthlyIndexationFactor / 100)) ^ runYear

            'Aggregating annual usp for every year in case of multiple years

            If runYear = 0 Then
                'Year 0
                aggregateAnnualUSP(runYear) = annualUSPLife1(runYear) * yearRateLife1 + annualUSPLife2(runYear) * yearRateLife2 + 1
            Else
                'Year 1 onwards
                aggregateAnnualUSP(runYear) = aggregateAnnualUSP(runYear - 1) + (annualUSPLife1(runYear) - annualUSPLife1(runYear - 1)) * yearRateLife1 + (annualUSPLife2(runYear) - annualUSPLife2(runYear - 1)) * yearRateLife2
            End If

            ' The aggregate is a monthly figure. Year 0 is benefit times the monthly rate plus
            ' the 1 monthly fee, and each later year adds only the benefit increase priced at
            ' that year's rate. The first year over the limit ends the loop.
            If aggregateAnnualUSP(runYear) > MONEY_LAUNDERING_MIN Then
                isMLFormRequired = True 'Exit loop as soon as the Money laundering check on any year of policy term gets satifisfed.
                Exit For
            End If
        Next
        Return isMLFormRequired
    End Function

    Private Function GetCoverageMixCodeForCobe() As String
        Dim coverageMixCode As String = String.Empty
        ' Joint codes apply only when there is a second life and the basis is joint life. RLO
        ' ignores commission. RLS splits by BrokerLevel100 and BrokerLevel0, and any other
        ' commission code returns an empty string, as does any IndexationRate other than 0, 3
        ' or 5.
        If ProductID = Enumerators.RLSProductID.RLO Then

            'covergae mix flags                                                                  indexation factor    
            '          A =  "LEVEL" RLO EXCLUSIV flag - no commission in case of Life0 and 100% in case of Life100                   (0%)
            '          B =  "INC3%" RLO EXCLUSIV flag - no commission in case of Life0 and 100% in case of Life100 indexed at 3% per year    (3%)
            '          C =  "INC5%" RLO EXCLUSIV flag - no commission in case of Life0 and 100% in case of Life100 indexed at 5% per year    (5%)

            If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then

                Select Case IndexationRate

                    '          G = RLO EXCLUSIV LEVEL JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100                              (0%)
                    '          H = RLO EXCLUSIV 3% INDEXED JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100 3% indexation          (3%)
                    '          I = RLO EXCLUSIV 5% INDEXED JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100 5% indexation          (5%)

                    Case 0
                        coverageMixCode = "G"
                    Case 3
                        coverageMixCode = "H"
                    Case 5
                        coverageMixCode = "I"
                End Select
            Else
                Select Case IndexationRate
                    Case 0
                        coverageMixCode = "A"
                    Case 3
                        coverageMixCode = "B"
                    Case 5
                        coverageMixCode = "C"
                End Select
            End If

        ElseIf ProductID = Enumerators.RLSProductID.RLS Then
            If BrokerCommissionCode = CommissionOptions.BrokerLevel100 Then
                'covergae mix flags                                                                  indexation factor
                '          A = RLO EXCLUSIV LEVEL flag - no commission in case of Life0 and 100% in case of Life100                 (0%)
                '          B = RLO EXCLUSIV 3% INDEXED flag - no commission in case of Life0 and 100% in case of Life100            (3%)
                '          C = RLO EXCLUSIV 5% INDEXED flag - no commission in case of Life0 and 100% in case of Life100 5% indexation          (5%)
                If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then

                    Select Case IndexationRate

                        '          G = RLO EXCLUSIV LEVEL JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100                              (0%)
                        '          H = RLO EXCLUSIV 3% INDEXED JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100                         (3%)
                        '          I = RLO EXCLUSIV 5% INDEXED JOINT LIFE flag - no commission in case of Life0 and 100% in case of Life100                         (5%)

                        Case 0
                            coverageMixCode = "G"

                        Case 3
                            coverageMixCode = "H"

                        Case 5
                            coverageMixCode = "I"

                    End Select
                Else
                    Select Case IndexationRate
                        '          A = RLO EXCLUSIV LEVEL  flag - no commission in case of Life0 and 100% in case of Life100                                      (0%)
                        '          B = RLO EXCLUSIV 3% INDEXED flag - no commission in case of Life0 and 100% in case of Life100 indexed at 3% per year           (3%)
                        '          C = RLO EXCLUSIV 5% INDEXED flag - no commission in case of Life0 and 100% in case of Life100 indexed at 5% per year           (5%)
                        Case 0
                            coverageMixCode = "A"

                        Case 3
                            coverageMixCode = "B"

                        Case 5
                            coverageMixCode = "C"

                    End Select
                End If
            ElseIf BrokerCommissionCode = CommissionOptions.BrokerLevel0 Then
                'covergae mix flags                                                                  indexation factor

                '          J = RLO UNLIMITED LEVEL flag - no commission in case of both Lifes                                              (0%)
                '          K = RLO UNLIMITED 3% INDEXED flag - no commission in case of both Lifes 3% indexation                           (3%)
                '          L = RLO UNLIMITED 5% INDEXED  flag - no commission in case of both Lifes 5% indexation.                         (5%)

                '          D = RLO EXCLUSIV LEVEL INDIVIDUAL LIFE flag - no commission in case in case of both Lifes                                                  (0%)
                '          E = RLO EXCLUSIV 3% INDEXED INDIVIDUAL LIFE flag - no commission in case in case of both Lifes - 3% indexation                  (3%)
                '          F = RLO EXCLUSIV 5% INDEXED INDIVIDUAL LIFE flag - no commission in case of both Lifes - 5% indexation     (5%)


                If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then

                    Select Case IndexationRate
                        '         J = RLO UNLIMITED LEVEL flag - no commission in case of both Lifes                     (0%)
                        '         K = RLO UNLIMITED 3% INDEXED flag - no commission in case of both Lifes 3% indexation  (3%)
                        '         L = RLO UNLIMITED 5% INDEXED  flag - no commission in case of both Lifes 5% indexation.(5%)
                        Case 0
                            coverageMixCode = "J"

                        Case 3
                            coverageMixCode = "K"

                        Case 5
                            coverageMixCode = "L"
                    End Select
                Else
                    Select Case IndexationRate
                        '         D = RLO EXCLUSIV LEVEL INDIVIDUAL LIFE flag - no commission in case in case of both Lifes        (0%)
                        '         E = RLO EXCLUSIV 3% INDEXED INDIVIDUAL LIFE flag - no commission in case of both Lifes - 3% indexation (3%)
                        '         F = RLO EXCLUSIV 5% INDEXED INDIVIDUAL LIFE flag - no commission in case of both Lifes - 5% indexation (5%)
                        Case 0
                            coverageMixCode = "D"

                        Case 3
                            coverageMixCode = "E"

                        Case 5
                            coverageMixCode = "F"

                    End Select
                End If
            End If
        End If
        Return coverageMixCode
    End Function
    Private Function GetLifeMixCodeForCobe(ByVal isMotorcyclist As Boolean) As String
        Dim lifeMixCode As String = String.Empty
        ' The code set depends on IsSecondLife and BenefitBasis, not on which life is being
        ' coded. On a joint-life quote both lives get codes from the same set and differ only
        ' by motorcyclist status.
        If ProductID = Enumerators.RLSProductID.RLO Then

            ' life mix flags                                                                  indexation factor    
            '          E = RLO EXCLUSIV Motorcyclists LEVEL flag                                           (0%)
            '          F = RLO EXCLUSIV Motorcyclists 3% INDEXED flag                      (3%)
            '          G = RLO EXCLUSIV Motorcyclists 5% INDEXED flag                      (5%)
            '          H = RLO EXCLUSIV LEVEL flag                                                   (0%)
            '          I = RLO EXCLUSIV 3% INDEXED flag                             (3%)
            '          J = RLO EXCLUSIV 5% INDEXED flag                             (5%)
            If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then
                If isMotorcyclist Then
                    Select Case IndexationRate
                        '          K = RLO EXCLUSIV Motorcyclists 2nd life  LEVEL               (0%)
                        '          L = RLO EXCLUSIV Motorcyclists 2nd life  3% INDEXED          (3%)
                        '          M = RLO EXCLUSIV Motorcyclists 2nd life  5% INDEXED          (5%)
                        Case 0
                            lifeMixCode = "K"
                        Case 3
                            lifeMixCode = "L"
                        Case 5
                            lifeMixCode = "M"
                    End Select
                Else
                    Select Case IndexationRate
                        '        O = RLO EXCLUSIV 2nd life LEVEL                               (0%)
                        '        P = RLO EXCLUSIV 2nd life 3% INDEXED                          (3%)
                        '        Q = RLO EXCLUSIV 2nd life 5% INDEXED                          (5%)
                        Case 0
                            lifeMixCode = "O"
                        Case 3
                            lifeMixCode = "P"
                        Case 5
                            lifeMixCode = "Q"
                    End Select
                End If
            Else
                If isMotorcyclist Then
                    Select Case IndexationRate
                        '          E = RLO EXCLUSIV Motorcyclists LEVEL flag                                           (0%)
                        '          F = RLO EXCLUSIV Motorcyclists 3% INDEXED flag                      (3%)
                        '          G = RLO EXCLUSIV Motorcyclists 5% INDEXED flag                      (5%)
                        Case 0
                            lifeMixCode = "E"
                        Case 3
                            lifeMixCode = "F"
                        Case 5
                            lifeMixCode = "G"
                    End Select
                Else
                    Select Case IndexationRate

                        '          H = RLO EXCLUSIV LEVEL flag                                                   (0%)
                        '          I = RLO EXCLUSIV 3% INDEXED flag                             (3%)
                        '          J = RLO EXCLUSIV 5% INDEXED flag                             (5%)
                        Case 0
                            lifeMixCode = "H"
                        Case 3
                            lifeMixCode = "I"
                        Case 5
                            lifeMixCode = "J"
                    End Select
                End If
            End If

        ElseIf ProductID = Enumerators.RLSProductID.RLS Then
            'life mix flags                                                                  indexation factor    
            '      E = RLS EXCLUSIV Motorcyclists LEVEL flag                                             (0%)
            '      F = RLS EXCLUSIV Motorcyclists 3% INDEXED flag                        (3%)
            '      G = RLS EXCLUSIV Motorcyclists 5% INDEXED flag                        (5%)
            '      H = RLS EXCLUSIV LEVEL flag                                                     (0%)
            '      I = RLS EXCLUSIV 3% INDEXED flag                               (3%)
            '      J = RLS EXCLUSIV 5% INDEXED flag                               (5%)

            If BrokerCommissionCode = CommissionOptions.BrokerLevel100 Then

                If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then
                    If isMotorcyclist Then
                        Select Case IndexationRate

                            '      K = RLS EXCLUSIV Motorcyclists 2nd life  LEVEL               (0%)
                            '      L = RLS EXCLUSIV Motorcyclists 2nd life  3% INDEXED          (3%)
                            '      M = RLS EXCLUSIV Motorcyclists 2nd life  5% INDEXED          (5%)
                            Case 0
                                lifeMixCode = "K"
                            Case 3
                                lifeMixCode = "L"
                            Case 5
                                lifeMixCode = "M"
                        End Select
                    Else
                        Select Case IndexationRate
                            '      O = RLS EXCLUSIV 2nd life LEVEL                               (0%)
                            '      P = RLS EXCLUSIV 2nd life 3% INDEXED                          (3%)
                            '      Q = RLS EXCLUSIV 2nd life 5% INDEXED                          (5%)
                            Case 0
                                lifeMixCode = "O"
                            Case 3
                                lifeMixCode = "P"
                            Case 5
                                lifeMixCode = "Q"
                        End Select
                    End If
                Else
                    If isMotorcyclist Then
                        Select Case IndexationRate
                            '          E = RLS EXCLUSIV Motorcyclists LEVEL flag                                           (0%)
                            '          F = RLS EXCLUSIV Motorcyclists 3% INDEXED flag                      (3%)
                            '          G = RLS EXCLUSIV Motorcyclists 5% INDEXED flag                      (5%)
                            Case 0
                                lifeMixCode = "E"
                            Case 3
                                lifeMixCode = "F"
                            Case 5
                                lifeMixCode = "G"
                        End Select
                    Else
                        Select Case IndexationRate

                            '          H = RLS EXCLUSIV LEVEL flag                                                   (0%)
                            '          I = RLS EXCLUSIV 3% INDEXED flag                             (3%)
                            '          J = RLS EXCLUSIV 5% INDEXED flag                             (5%)
                            Case 0
                                lifeMixCode = "H"
                            Case 3
                                lifeMixCode = "I"
                            Case 5
                                lifeMixCode = "J"
                        End Select
                    End If
                End If

                '      X = RLS UNLIMITED Motorcyclists LEVEL flag                   (0%)
                '      Y = RLS UNLIMITED Motorcyclists 3% INDEXED flag             (3%)
                '   Z = RLS UNLIMITED Motorcyclists 5% INDEXED flag             (5%)
                '      A = RLS UNLIMITED LEVEL flag                                        (0%)
                '      B = RLS UNLIMITED 3% INDEXED flag                           (3%)
                '      C = RLS UNLIMITED 5% INDEXED flag                           (5%)
                '      R = RLS UNLIMITED Motorcyclists  2nd life LEVEL flag                (0%)
                '      S = RLS UNLIMITED Motorcyclists 2nd life 3% INDEXED flag (3%)
                '  T = RLS UNLIMITED Motorcyclists 2nd life 5% INDEXED flag (5%)
                '    U = RLS UNLIMITED 2nd life LEVEL flag                               (0%)
                '      V = RLS UNLIMITED 2nd life 3% INDEXED flag                  (3%)
                '      W = RLS UNLIMITED 2nd life 5% INDEXED flag                  (5%)

            ElseIf BrokerCommissionCode = CommissionOptions.BrokerLevel0 Then

                ' For RLS BrokerLevel0, joint life uses X to Z and A to C; other cases use R
                ' to W.
                If IsSecondLife And BenefitBasis = Enumerators.BenefitBasis.jointLife Then
                    If isMotorcyclist Then
                        '      X = RLS UNLIMITED Motorcyclists LEVEL flag                   (0%)
                        Select Case IndexationRate
                            Case 0
                                lifeMixCode = "X"
                                '      Y = RLS UNLIMITED Motorcyclists 3% INDEXED flag             (3%)
                            Case 3
                                lifeMixCode = "Y"
                                '   Z = RLS UNLIMITED Motorcyclists 5% INDEXED flag             (5%)
                            Case 5
                                lifeMixCode = "Z"
                        End Select
                    Else
                        Select Case IndexationRate
                            '      A = RLS UNLIMITED LEVEL flag                                        (0%)
                            Case 0
                                lifeMixCode = "A"
                                '      B = RLS UNLIMITED 3% INDEXED flag                           (3%)
                            Case 3
                                lifeMixCode = "B"
                                '      C = RLS UNLIMITED 5% INDEXED flag                           (5%)
                            Case 5
                                lifeMixCode = "C"
                        End Select
                    End If
                Else
                    If isMotorcyclist Then
                        Select Case IndexationRate

                            '      R = RLS UNLIMITED Motorcyclists  2nd life LEVEL flag                (0%)
                            Case 0
                                lifeMixCode = "R"
                                '      S = RLS UNLIMITED Motorcyclists 2nd life 3% INDEXED flag            (3%)
                            Case 3
                                lifeMixCode = "S"
                                '      T = RLS UNLIMITED Motorcyclists 2nd life 5% INDEXED flag            (5%)
                            Case 5
                                lifeMixCode = "T"
                        End Select
                    Else
                        Select Case IndexationRate
                            '      U = RLS UNLIMITED 2nd life LEVEL flag                               (0%)
                            Case 0
                                lifeMixCode = "U"
                                '      V = RLS UNLIMITED 2nd life 3% INDEXED flag                          (3%)
                            Case 3
                                lifeMixCode = "V"
                                '      W = RLS UNLIMITED 2nd life 5% INDEXED flag                          (5%)
                            Case 5
                                lifeMixCode = "W"
                        End Select
                    End If
                End If
            End If
        End If
        Return lifeMixCode
    End Function

    Public Function DecimalCeiling(ByVal DoubleValue As Double,
                                ByVal PlaceOfDecimals As Integer) _
                                As Decimal

        ' Works in Double: DecimalCeiling(12.341, 2) is 12.35. Values not exact in binary can
        ' step up, as 1.1 x 100 is 110.00000000000001, so DecimalCeiling(1.1, 2) gives 1.11.
        ' Negative values move toward zero: -1.239 gives -1.23.
        Return (Math.Ceiling(DoubleValue *
                  (10 ^ PlaceOfDecimals)) / (10 ^ PlaceOfDecimals))
    End Function

    Public Function DecimalTruncate(ByVal DoubleValue As Double,
                                    ByVal PlaceOfDecimals As Integer) _
                                    As Decimal

        ' Drops digits toward zero: DecimalTruncate(12.349, 2) is 12.34 and -12.349 gives
        ' -12.34. The product is in Double, so an input stored just below a hundredth can lose
        ' that hundredth.
        Return (Math.Truncate(DoubleValue *
                  (10 ^ PlaceOfDecimals)) / (10 ^ PlaceOfDecimals))
    End Function


#End Region
End Class

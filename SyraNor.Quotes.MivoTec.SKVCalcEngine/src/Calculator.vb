' Prices a unit-linked protection policy for one or two lives: it finds the premium, sums assured
' or term that make a month-by-month projected fund reach a target of 125 at the end of the term,
' then projects the fund at four growth rates and tabulates premiums, sums assured and yearly cost
' components. Callers set inputs through properties that mostly forward to a Quote, set the rate
' database details, then call Calculate. Calculate reads rates, derives ages, term, basis and
' charge arrays, solves by PerformCalcs (level premium) or PerformCalcsIncr (yearly indexed
' premiums), copies per-year sums assured into output grids and finishes with
' PutFundAtDifferentRates. Almost every routine reads and overwrites shared state on the class,
' _quote and _results (term, sums assured, loadings, growth rate, charge arrays), so the order of
' calls matters and outputs are meaningful only after Calculate. Premium10 runs a second,
' independent Calculator over the final term plus 10 years.
Imports SyraNor.Quotes.MivoTec.ObtaTec
Imports ADODB
Imports log4net

Public Class Calculator

#Region " Constants "

    ''' <summary>
    ''' Age cap for the whole model: whole-of-life policies end at the older life's 100th birthday,
    ''' Max_Term is 100 minus the older completed age, and Calculate copies output grids for years 1
    ''' to 100.
    ''' </summary>
    Const Max_Age As Integer = 100
    ''' <summary>
    ''' Used both as the minimum term in years (CalcTerm raises shorter terms to 12 years, 144
    ''' months) and as the number of months in a year in most month arithmetic, so changing it
    ''' changes both; PartSurrs is also compared with its text form "12".
    ''' </summary>
    Const Min_Term As Integer = 12
    ''' <summary>
    ''' Indexation of sums assured and the waiver charge on premiums stop once the attained age
    ''' passes this age; TermToSixtyFive and the allocation formulas also cap ages with it.
    ''' </summary>
    Const Age_Stop_Indexing As Integer = 65
    Const Age_Stop_WoP As Integer = 65
    ''' <summary>
    ''' CDB charges stop at the first commencement anniversary on or after this birthday and CDB
    ''' sums assured stop indexing after this age; the same value also serves as a bonus year, an
    ''' allocation age band and a month threshold in CalcTerm.
    ''' </summary>
    Const Age_Stop_CDB As Integer = 60

    ''' <summary>
    ''' On the premium basis any positive sum assured that comes out below this sets Sum_results
    ''' after the solve.
    ''' </summary>
    Const MinSumAssured As Integer = 10000

    ''' <summary>
    ''' CDB sums assured must lie in 500..2000; CheckCDB_SAs zeroes amounts below the minimum and
    ''' caps amounts above the maximum, and SumAss and NewVarsCalc cap indexed CDB amounts at the
    ''' maximum.
    ''' </summary>
    Const Max_CDB_SA As Integer = 2000
    Const Min_CDB_SA As Integer = 500
    ''' <summary>
    ''' Every solver looks for the premium or sum assured that makes the projected end-of-term fund
    ''' equal this value, working on fund minus 125 so the root is zero.
    ''' </summary>
    Const Fund_Target As Integer = 125
    ''' <summary>
    ''' Life sum assured forced for a life whose option is 2, in FundValue, SumAss and NewVarsCalc.
    ''' </summary>
    Const minlife As Integer = 2000
    ''' <summary>
    ''' Minimum premium per month; MinimumPremiumCheck multiplies it by the months in a payment
    ''' period, giving 90 quarterly or 360 annually.
    ''' </summary>
    Const minprem As Integer = 30
    ''' <summary>
    ''' Length in years of the extra period after the term used by ExtraCalc, RefreshAge2 and
    ''' Premium10; it is also the first bonus year.
    ''' </summary>
    Const Extraterm As Integer = 10

#End Region        'Constants

#Region " Objects "

    ''' <summary>
    ''' Rate tables and the growth-rate set; Calculate loads them with Read before any rate lookup.
    ''' </summary>
    Private _rates As New Rates
    ''' <summary>
    ''' Inputs set through the properties below plus working values shared by all calculation
    ''' routines; several routines overwrite its fields (loadings, term, ages, growth rate) during a
    ''' run.
    ''' </summary>
    Private _quote As Quote
    ''' <summary>
    ''' Per-month charge arrays, per-year sums assured, fund values and cost records written during
    ''' the calculation and read by the output properties.
    ''' </summary>
    Private _results As Results
    ''' <summary>
    ''' Shared logger; Calculate writes entry, exit and elapsed-time lines through it.
    ''' </summary>
    Protected Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Policy fees at indexes 1 to 4; the fund projections read only element 4. SetupInitialVars
    ''' resets them on every Calculate because NewVarsCalc inflates them in place.
    ''' </summary>
    Private policyfee() As Double = New Double(4) {}

#End Region        'Objects

#Region " Variables "

    ''' <summary>
    ''' Completed years (2), extra months (1) and extra days (0) of life 1 at commencement, from
    ''' CalculateTimeFrom; RefreshAge2 later adds the term to element 2.
    ''' </summary>
    Private age(3) As Integer
    ''' <summary>
    ''' Same breakdown for life 2.
    ''' </summary>
    Private age2(3) As Integer
    ''' <summary>
    ''' Years (2), months (1) and days (0) from commencement to the end date; CalcTerm and
    ''' RefreshAge2 rewrite element 2 when the term changes, and element 2 is the term reported in
    ''' outputs.
    ''' </summary>
    Private term(3) As Integer
    ''' <summary>
    ''' Months between payments (1, 3, 6 or 12), set from the frequency input in RefreshCalcBasis;
    ''' payments and allocations fall in months where (month - 1) Mod MonthsPerPeriod = 0.
    ''' </summary>
    Public MonthsPerPeriod As Integer
    Public SumAssured As Double                'this is the FIRST SA
    Public SumAssured2 As Double            'second SA
    Public SumAssuredLife As Double            'First Life SA
    Public SumAssuredLife2 As Double        'second Life SA
    Public SumAssuredT As Double            'is Total SA used for Premium
    Public SumAssuredCDB As Double            'first CDB SA
    Public SumAssuredCDB2 As Double         'Second CDB SA
    ''' <summary>
    ''' Set when CheckCDB_SAs has fixed a CDB sum assured at zero or the maximum; while set,
    ''' FundValue uses the stored SumAssuredCDB instead of the amount derived from the trial sum
    ''' assured.
    ''' </summary>
    Private CDB_Capped As Boolean
    Private CDB_Capped2 As Boolean
    ''' <summary>
    ''' True once the matching CDB amount is in range, not selected, or capped; CheckCDB_SAs loops
    ''' until both are true.
    ''' </summary>
    Private CDB_SA_ok As Boolean
    Private CDB_SA2_ok As Boolean
    Public SumAssuredFinal As Double
    Public SumAssuredFinal2 As Double
    Public SumAssuredLifeFinal As Double
    Public SumAssuredLifeFinal2 As Double
    Public SumAssuredCDBFinal As Double
    Public SumAssuredCDBFinal2 As Double
    ''' <summary>
    ''' Level premium for the extra period, from ExtraCalc.
    ''' </summary>
    Public ExtraPrem As Double
    Public AllocatedPremium As Double
    Public NetPremium As Double
    Public NetPremium2 As Double
    ''' <summary>
    ''' Premium before percentage loadings: the solved premium on the sum-assured basis, or the
    ''' input premium on the premium and both bases.
    ''' </summary>
    Private PremLessLoading As Double
    ''' <summary>
    ''' Premium after percentage loadings; equal to PremLessLoading for an unrated case.
    ''' </summary>
    Private PercentLoadPrem As Double
    ''' <summary>
    ''' Policy years at which a 5% bonus is added to the fund: 10, 15 and so on to 100, filled in
    ''' RefreshCalcBasis; IsBonusMonth reads indexes 0 to 18.
    ''' </summary>
    Private BonusYears(20) As Integer
    ''' <summary>
    ''' Term in years for term policies; RefreshAge2 replaces it with the extra period length after
    ''' using it to place the extended end date.
    ''' </summary>
    Public TermTot As Integer
    ''' <summary>
    ''' Set from the index input in RefreshIndexation; PerformCalcsIncr switches it off and back on
    ''' while it works, and later routines pick the indexed projection by it.
    ''' </summary>
    Public IsIndexation As Boolean
    ''' <summary>
    ''' When True, FundValue stops forcing option-2 life cover to minlife; ExtraCalc sets it for
    ''' indexed cases and Calculate clears it.
    ''' </summary>
    Public ExtraCalcLive As Boolean
    Public InputAmount As Double
    Public PeriodsPerYear As Integer
    Public PremiumAllocationRate As Double
    Public InitialAllocationRate As Double
    Public IndexationAmount As Double
    Public TermFinal As Integer
    Public Outprem As Double
    Public LoadedPrem As Double
    Public TenYearPrem As Double
    ''' <summary>
    ''' Set by CalcTerm when the supported term was raised to the 12-year minimum.
    ''' </summary>
    Public MinTermCheck As Boolean
    ''' <summary>
    ''' CalcTerm sets WOLbothCheck when the fund lasts into the final year of the maximum term; the
    ''' callers move it into WOLMinPremCheck so a raised premium is reported rather than a longer
    ''' term.
    ''' </summary>
    Public WOLMinPremCheck As Boolean
    Public WOLbothCheck As Boolean
    Public Sum_results As Boolean
    ''' <summary>
    ''' True when raising a premium to the minimum made CalcTerm lengthen the term beyond its
    ''' starting value.
    ''' </summary>
    Public IncTermCheck As Boolean
    ''' <summary>
    ''' Set in PerformCalcsIncr when the level premium hit the minimum; InterpolateFundValuesIncr
    ''' then raises each solved yearly premium to the minimum.
    ''' </summary>
    Public MinKick As Boolean
    Public Lifesa1 As Double
    Public Sisa1 As Double
    Public Lifesa2 As Double
    Public Sisa2 As Double
    Public TermYears As Integer
    ''' <summary>
    ''' Counts FundValue calls during one Calculate.
    ''' </summary>
    Public FundValueLoopCounter As Integer

#End Region        'Variables

#Region " Properties "

    ''' <summary>
    ''' Error flag held by the rates object, exposed so the caller can check or clear it.
    ''' </summary>
    Public Property bErrorWithRates() As Boolean
        Get
            Return _rates.bErrorWithRates
        End Get
        Set(ByVal value As Boolean)
            _rates.bErrorWithRates = value
        End Set
    End Property

    ''' <summary>
    ''' First commencement anniversary on or after life 1's 60th birthday: the anniversary in the
    ''' birthday's year is moved a year later if it falls before the birthday, so a May birthday
    ''' with March commencement gives the following March. FundValue stops life 1's CDB charge after
    ''' this month.
    ''' </summary>
    Public ReadOnly Property Date_Stop_CDB1() As Date
        Get
            Dim StopDate As Date = _quote.Client1.DateOfBirth.AddYears(Age_Stop_CDB)
            Dim AnnivDate As Date = DateSerial(Year(_quote.Client1.DateOfBirth.AddYears(Age_Stop_CDB)), _quote.mvarcommdate.Month, _quote.mvarcommdate.Day)
            If AnnivDate < StopDate Then
                Return AnnivDate.AddYears(1)
            Else
                Return AnnivDate
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same rule for life 2's 60th birthday.
    ''' </summary>
    Public ReadOnly Property Date_Stop_CDB2() As Date
        Get
            Dim StopDate As Date = _quote.Client2.DateOfBirth.AddYears(Age_Stop_CDB)
            Dim AnnivDate As Date = DateSerial(Year(_quote.Client2.DateOfBirth.AddYears(Age_Stop_CDB)), _quote.mvarcommdate.Month, _quote.mvarcommdate.Day)
            If AnnivDate < StopDate Then
                Return AnnivDate.AddYears(1)
            Else
                Return AnnivDate
            End If
        End Get
    End Property

    ''' <summary>
    ''' Payments per year from the period length, e.g. 3 months gives 4; MonthsPerPeriod is only set
    ''' during Calculate, so read this afterwards.
    ''' </summary>
    Public ReadOnly Property NoOfPaymentsPerYear() As Integer
        Get
            Return CInt(12 / MonthsPerPeriod)
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property: the year's policy fee cost spread over 12 months, e.g. 69.6 a year
    ''' gives 5.80.
    ''' </summary>
    Default Public ReadOnly Property MonthlyAdminFee(ByVal iYear As Integer) As Double
        Get
            Return _results.PolicyFeeVVGCosts(iYear) / 12
        End Get
    End Property

    ''' <summary>
    ''' Annualised premium: the unloaded reported premium when no loading of any kind is present,
    ''' otherwise the loaded premium, times payments per year.
    ''' </summary>
    Public ReadOnly Property AnnualPremium() As Double
        Get
            Dim Rated As Double = RatedNoIndicator(_quote.Benefit1.mvarloadlifeper, _quote.Benefit1.mvarloadlifemill, _quote.Benefit1.mvarloadsiper, _
                _quote.mvarloadwopper1, _quote.Benefit2.mvarloadlifeper, _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadsiper, _
                _quote.Benefit1.mvarloadCDBper, _quote.Benefit2.mvarloadCDBper)
            If Rated = 0 Then
                Return Outprem * NoOfPaymentsPerYear
            Else
                Return LoadedPrem * NoOfPaymentsPerYear
            End If
        End Get
    End Property

    ''' <summary>
    ''' Location and password for the rate database, held on the rates object; Premium10 copies all
    ''' three into its second calculator.
    ''' </summary>
    Public Property RatesDBName() As String
        Get
            Return _rates.RatesDBName
        End Get
        Set(ByVal value As String)
            _rates.RatesDBName = value
        End Set
    End Property

    Public Property RatesDBPath() As String
        Get
            Return _rates.RatesDBPath
        End Get
        Set(ByVal value As String)
            _rates.RatesDBPath = value
        End Set
    End Property

    Public Property RatesDBPassword() As String
        Get
            Return _rates.RatesDBPassword
        End Get
        Set(ByVal value As String)
            _rates.RatesDBPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Nonzero means a second life is present; the calculation tests it for &lt;&gt; 0 while
    ''' GetCobe and Premium10 test it for 1.
    ''' </summary>
    Public Property lifeind() As Integer
        Get
            Return _quote.mvarlifeind
        End Get
        Set(ByVal value As Integer)
            _quote.mvarlifeind = value
        End Set
    End Property

    ''' <summary>
    ''' Fixed at 1.5, matching the 0.985 annual reduction in growth that the projections apply at
    ''' the default 6% rate.
    ''' </summary>
    Public ReadOnly Property FundMgmtFeePercent() As Double
        Get
            Return 1.5
        End Get
    End Property

    Public ReadOnly Property ReductionInGrowth(ByVal iYear As Integer) As Double
        Get
            Return _results.FundVVGRedInGrowth(iYear)
        End Get
    End Property

    Public ReadOnly Property AnnualGrowth(ByVal iYear As Integer) As Double
        Get
            Return _results.FundVVGGrowthAnnual(iYear)
        End Get
    End Property

    Public ReadOnly Property Bonus(ByVal iYear As Integer) As Double
        Get
            Return _results.BonusVVGInYear(iYear)
        End Get
    End Property

    ''' <summary>
    ''' No surrender penalty is modelled, so surrender values equal fund values.
    ''' </summary>
    Public ReadOnly Property SurrenderPenalty(ByVal iYear As Integer) As Double
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property AdminFee(ByVal iYear As Integer) As Double
        Get
            Return _results.PolicyFeeVVGCosts(iYear)
        End Get
    End Property

    Public ReadOnly Property InitialCosts(ByVal iYear As Integer) As Double
        Get
            Return _results.InitialVVGPremCosts(iYear)
        End Get
    End Property

    Public ReadOnly Property RenewalCosts(ByVal iYear As Integer) As Double
        Get
            Return _results.RenewalVVGPremCosts(iYear)
        End Get
    End Property

    Public ReadOnly Property BOSpread(ByVal iYear As Integer) As Double
        Get
            Return _results.BidOfferVVGPremCosts(iYear)
        End Get
    End Property

    Public ReadOnly Property RiskChargeAnnual(ByVal iYear As Integer) As Double
        Get
            Return _results.TotalVVGRiskDeductions(iYear)
        End Get
    End Property

    Public ReadOnly Property GuaranteedChargeAnnual(ByVal iYear As Integer) As Double
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Renewal-side cost total for a year: bid/offer, policy fee, risk deductions, renewal premium
    ''' costs and reduction in growth, all from the arrays copied at the end of
    ''' PutFundAtDifferentRates.
    ''' </summary>
    Public ReadOnly Property TotalRenewalCosts(ByVal iYear As Integer) As Double
        Get
            Return _results.BidOfferVVGPremCosts(iYear) + _results.PolicyFeeVVGCosts(iYear) + _results.TotalVVGRiskDeductions(iYear) + RenewalCosts(iYear) + ReductionInGrowth(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Input properties from here on mostly store straight into the quote; Calculate reads them, so
    ''' set them all before calling it.
    ''' </summary>
    Public Property commdate() As Date
        Get
            Return _quote.mvarcommdate
        End Get
        Set(ByVal value As Date)
            _quote.mvarcommdate = value
        End Set
    End Property

    ''' <summary>
    ''' 0 selects the sum-assured basis, 1 the premium basis and 2 both; RefreshCalcBasis translates
    ''' the code.
    ''' </summary>
    Public Property Calculationbasis() As Integer
        Get
            Return _quote.mvarcalcbasis
        End Get
        Set(ByVal value As Integer)
            _quote.mvarcalcbasis = value
        End Set
    End Property

    Public Property dob1() As Date
        Get
            Return _quote.Client1.DateOfBirth
        End Get
        Set(ByVal value As Date)
            _quote.Client1.DateOfBirth = value
        End Set
    End Property

    Public Property sex1() As Integer
        Get
            Return _quote.Client1.Gender
        End Get
        Set(ByVal value As Integer)
            _quote.Client1.Gender = value
        End Set
    End Property

    Public Property smk1() As Integer
        Get
            Return _quote.Client1.SmokerStatus
        End Get
        Set(ByVal value As Integer)
            _quote.Client1.SmokerStatus = value
        End Set
    End Property

    Public Property Option1() As Integer
        Get
            Return _quote.Client1.mvaropt
        End Get
        Set(ByVal value As Integer)
            _quote.Client1.mvaropt = value
        End Set
    End Property

    Public Property dob2() As Date
        Get
            Return _quote.Client2.DateOfBirth
        End Get
        Set(ByVal value As Date)
            ' Dates on or before the cut-off in the code count as unset and are replaced by life
            ' 1's date of birth, so a single-life quote still yields valid ages for life 2.
            If value <= #1/1/1900# Then
                value = _quote.Client1.DateOfBirth
            End If
            _quote.Client2.DateOfBirth = value
        End Set
    End Property

    Public Property sex2() As Integer
        Get
            Return _quote.Client2.Gender
        End Get
        Set(ByVal value As Integer)
            ' The setter stores the opposite flag: 0 is stored as 1 and any other value as 0, so
            ' reading back does not return what was written; Premium10 inverts before writing to
            ' keep the stored value.
            If value = 0 Then
                _quote.Client2.Gender = 1
            Else
                _quote.Client2.Gender = 0
            End If
        End Set
    End Property

    Public Property smk2() As Integer
        Get
            Return _quote.Client2.SmokerStatus
        End Get
        Set(ByVal value As Integer)
            _quote.Client2.SmokerStatus = value
        End Set
    End Property

    Public Property Option2() As Integer
        Get
            Return _quote.Client2.mvaropt
        End Get
        Set(ByVal value As Integer)
            _quote.Client2.mvaropt = value
        End Set
    End Property

    ''' <summary>
    ''' Input premium per payment; used as the fixed premium on the premium and both bases and
    ''' reported as Outprem on those bases.
    ''' </summary>
    Public Property monprem() As Double
        Get
            Return _quote.mvarmonprem
        End Get
        Set(ByVal value As Double)
            _quote.mvarmonprem = value
        End Set
    End Property

    ''' <summary>
    ''' 1 selects whole of life, ending at the older life's 100th birthday; any other value uses
    ''' PolTerm years.
    ''' </summary>
    Public Property wol() As Integer
        Get
            Return _quote.mvarwol
        End Get
        Set(ByVal value As Integer)
            _quote.mvarwol = value
        End Set
    End Property

    Public Property PolTerm() As Integer
        Get
            Return _quote.mvarterm
        End Get
        Set(ByVal value As Integer)
            _quote.mvarterm = value
        End Set
    End Property

    ''' <summary>
    ''' Frequency code: 0 monthly, 1 quarterly, 2 six-monthly, 3 annual, as mapped in
    ''' RefreshCalcBasis.
    ''' </summary>
    Public Property Freq() As Integer
        Get
            Return _quote.mvarfreq
        End Get
        Set(ByVal value As Integer)
            _quote.mvarfreq = value
        End Set
    End Property

    ''' <summary>
    ''' 1 turns on 3% yearly indexation in RefreshIndexation; GetCobe also tests it for 0.
    ''' </summary>
    Public Property index() As Integer
        Get
            Return _quote.mvarindex
        End Get
        Set(ByVal value As Integer)
            _quote.mvarindex = value
        End Set
    End Property

    ''' <summary>
    ''' Splits of the solved total sum assured on the premium basis: ratios and ratiol divide a
    ''' life's share between SI and life cover, ratiot divides the total between the lives; see
    ''' RefreshCalcBasis.
    ''' </summary>
    Public Property ratiot1() As Double
        Get
            Return _quote.mvarratiot1
        End Get
        Set(ByVal value As Double)
            _quote.mvarratiot1 = value
        End Set
    End Property

    Public Property ratios1() As Double
        Get
            Return _quote.mvarratios1
        End Get
        Set(ByVal value As Double)
            _quote.mvarratios1 = value
        End Set
    End Property

    Public Property ratiol1() As Double
        Get
            Return _quote.mvarratiol1
        End Get
        Set(ByVal value As Double)
            _quote.mvarratiol1 = value
        End Set
    End Property

    Public Property sasi1() As Double
        Get
            Return _quote.mvarsasi1
        End Get
        Set(ByVal value As Double)
            _quote.mvarsasi1 = value
        End Set
    End Property

    Public Property salf1() As Double
        Get
            Return _quote.mvarsalf1
        End Get
        Set(ByVal value As Double)
            _quote.mvarsalf1 = value
        End Set
    End Property

    ''' <summary>
    ''' CDB input amount, used on the sum-assured and both bases; on the premium basis the CDB
    ''' amount is derived from the SI sum assured instead.
    ''' </summary>
    Public Property CDBsa1() As Double
        Get
            Return _quote.mvarsaCDB1
        End Get
        Set(ByVal value As Double)
            _quote.mvarsaCDB1 = value
        End Set
    End Property

    ''' <summary>
    ''' Reported CDB and LLDB amounts for life 1, set in PutFundAtDifferentRates; Premium10 passes
    ''' the CDB amount into its second run.
    ''' </summary>
    Public Property OutputCDBFirstLifeAmount() As Double
        Get
            Return _results.Life1.CDBsaOut
        End Get
        Set(ByVal value As Double)
            _results.Life1.CDBsaOut = value
        End Set
    End Property

    Public Property OutputLLDBFirstLifeAmount() As Double
        Get
            Return _results.Life1.LLDBsaOut
        End Get
        Set(ByVal value As Double)
            _results.Life1.LLDBsaOut = value
        End Set
    End Property

    ''' <summary>
    ''' LLDB flag: passed to every rate lookup, and when nonzero the SI sum assured is reported as
    ''' the LLDB amount.
    ''' </summary>
    Public Property LLDB1() As Integer
        Get
            Return _quote.mvarLLDB1
        End Get
        Set(ByVal value As Integer)
            _quote.mvarLLDB1 = value
        End Set
    End Property

    ''' <summary>
    ''' On the premium basis the CDB sum assured is SI sum assured × 0.01 × this value and the CDB
    ''' charge applies only when it is 1; GetCobe also tests it for 1.
    ''' </summary>
    Public Property CDB1() As Integer
        Get
            Return _quote.mvarCDB1
        End Get
        Set(ByVal value As Integer)
            _quote.mvarCDB1 = value
        End Set
    End Property

    ''' <summary>
    ''' Occupation classes 3 and 4 get extra CDB loads from Rates in SetUpArray; GetCobe adds a CDB
    ''' code only for classes up to 4.
    ''' </summary>
    Public Property OccupationClass1() As Integer
        Get
            Return _quote.mvarCDBOccu1
        End Get
        Set(ByVal value As Integer)
            _quote.mvarCDBOccu1 = value
        End Set
    End Property

    ''' <summary>
    ''' Waiver flag passed to every rate lookup; GetCobe adds a waiver code when it is 1.
    ''' </summary>
    Public Property wopind() As Integer
        Get
            Return _quote.mvarwop
        End Get
        Set(ByVal value As Integer)
            _quote.mvarwop = value
        End Set
    End Property

    Public Property ratiot2() As Double
        Get
            Return _quote.mvarratiot2
        End Get
        Set(ByVal value As Double)
            _quote.mvarratiot2 = value
        End Set
    End Property

    Public Property ratios2() As Double
        Get
            Return _quote.mvarratios2
        End Get
        Set(ByVal value As Double)
            _quote.mvarratios2 = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on the quote as text: the setter converts with CStr and the getter with CDbl, and
    ''' RefreshCalcBasis converts again when computing ratios.
    ''' </summary>
    Public Property RatioL2() As Double
        Get
            Return CDbl(_quote.mvarratiol2)
        End Get
        Set(ByVal value As Double)
            _quote.mvarratiol2 = CStr(value)
        End Set
    End Property

    Public Property sasi2() As Double
        Get
            Return _quote.mvarsasi2
        End Get
        Set(ByVal value As Double)
            _quote.mvarsasi2 = value
        End Set
    End Property

    Public Property salf2() As Double
        Get
            Return _quote.mvarsalf2
        End Get
        Set(ByVal value As Double)
            _quote.mvarsalf2 = value
        End Set
    End Property

    Public Property CDBsa2() As Double
        Get
            Return _quote.mvarsaCDB2
        End Get
        Set(ByVal value As Double)
            _quote.mvarsaCDB2 = value
        End Set
    End Property

    Public Property OutputCDBSecondLifeAmount() As Double
        Get
            Return _results.Life2.CDBsaOut
        End Get
        Set(ByVal value As Double)
            _results.Life2.CDBsaOut = value
        End Set
    End Property

    Public Property OutputLLDBSecondLifeAmount() As Double
        Get
            Return _results.Life2.LLDBsaOut
        End Get
        Set(ByVal value As Double)
            _results.Life2.LLDBsaOut = value
        End Set
    End Property

    Public Property LLDB2() As Integer
        Get
            Return _quote.mvarLLDB2
        End Get
        Set(ByVal value As Integer)
            _quote.mvarLLDB2 = value
        End Set
    End Property

    Public Property CDB2() As Integer
        Get
            Return _quote.mvarCDB2
        End Get
        Set(ByVal value As Integer)
            _quote.mvarCDB2 = value
        End Set
    End Property

    Public Property OccupationClass2() As Integer
        Get
            Return _quote.mvarCDBOccu2
        End Get
        Set(ByVal value As Integer)
            _quote.mvarCDBOccu2 = value
        End Set
    End Property

    ''' <summary>
    ''' Rating inputs for life 1: percentage loadings on life, SI and CDB charges, a per-mille life
    ''' loading with the years it lasts (0 means the whole term), and the waiver loading; any
    ''' nonzero value makes the case rated.
    ''' </summary>
    Public Property loadlifeper() As Double
        Get
            Return _quote.Benefit1.mvarloadlifeper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit1.mvarloadlifeper = value
        End Set
    End Property

    Public Property loadlifemill() As Double
        Get
            Return _quote.Benefit1.mvarloadlifemill
        End Get
        Set(ByVal value As Double)
            _quote.Benefit1.mvarloadlifemill = value
        End Set
    End Property

    Public Property loadlifemillyears() As Double
        Get
            Return _quote.Benefit1.mvarloadlifemillyears
        End Get
        Set(ByVal value As Double)
            _quote.Benefit1.mvarloadlifemillyears = value
        End Set
    End Property

    Public Property loadsiper() As Double
        Get
            Return _quote.Benefit1.mvarloadsiper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit1.mvarloadsiper = value
        End Set
    End Property

    Public Property loadwopper() As Double
        Get
            Return _quote.mvarloadwopper1
        End Get
        Set(ByVal value As Double)
            _quote.mvarloadwopper1 = value
        End Set
    End Property

    Public Property loadCDBper() As Double
        Get
            Return _quote.Benefit1.mvarloadCDBper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit1.mvarloadCDBper = value
        End Set
    End Property

    ''' <summary>
    ''' Same loadings for life 2; the waiver loading is held once for the whole quote.
    ''' </summary>
    Public Property loadlifeper2() As Double
        Get
            Return _quote.Benefit2.mvarloadlifeper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit2.mvarloadlifeper = value
        End Set
    End Property

    Public Property loadlifemill2() As Double
        Get
            Return _quote.Benefit2.mvarloadlifemill
        End Get
        Set(ByVal value As Double)
            _quote.Benefit2.mvarloadlifemill = value
        End Set
    End Property

    Public Property loadlifemillyears2() As Double
        Get
            Return _quote.Benefit2.mvarloadlifemillyears
        End Get
        Set(ByVal value As Double)
            _quote.Benefit2.mvarloadlifemillyears = value
        End Set
    End Property

    Public Property loadsiper2() As Double
        Get
            Return _quote.Benefit2.mvarloadsiper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit2.mvarloadsiper = value
        End Set
    End Property

    Public Property loadCDBper2() As Double
        Get
            Return _quote.Benefit2.mvarloadCDBper
        End Get
        Set(ByVal value As Double)
            _quote.Benefit2.mvarloadCDBper = value
        End Set
    End Property

    ''' <summary>
    ''' Cumulative premiums paid to the end of the year, filled by PutFundAtDifferentRates.
    ''' </summary>
    Public ReadOnly Property PremiumInYear(ByVal iYear As Integer) As Double
        Get
            Return _results(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Premium per payment in the year; TotalPremiumInYear scales it to a year by payments per
    ''' year.
    ''' </summary>
    Public ReadOnly Property PremiumPerPeriodInYear(ByVal iYear As Integer) As Double
        Get
            Return _results.PeriodPrem(iYear)
        End Get
    End Property

    Public ReadOnly Property TotalPremiumInYear(ByVal iYear As Integer) As Double
        Get
            Return _results.PeriodPrem(iYear) * 12 / MonthsPerPeriod
        End Get
    End Property

    ''' <summary>
    ''' Yearly grids filled at the end of Calculate for years 1 to 100: SI sums assured here, life
    ''' and CDB sums assured below.
    ''' </summary>
    Public ReadOnly Property SISA1InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life1(iYear)
        End Get
    End Property

    Public ReadOnly Property SISA2InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life2(iYear)
        End Get
    End Property

    Public ReadOnly Property LifeSA1InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life1.GridLifeSA(iYear)
        End Get
    End Property

    Public ReadOnly Property LifeSA2InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life2.GridLifeSA(iYear)
        End Get
    End Property

    Public ReadOnly Property CDBSA1InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life1.GridCDBSA(iYear)
        End Get
    End Property

    Public ReadOnly Property CDBSA2InYear(ByVal iYear As Integer) As Double
        Get
            Return _results.Life2.GridCDBSA(iYear)
        End Get
    End Property

    ''' <summary>
    ''' Sum of the first five years of initial costs; both projections only record initial costs
    ''' within the first 60 months.
    ''' </summary>
    Public ReadOnly Property InitialCostsTotal() As Double
        Get
            Return InitialCosts(1) + InitialCosts(2) + InitialCosts(3) + InitialCosts(4) + InitialCosts(5)
        End Get
    End Property

    ''' <summary>
    ''' Year used for the illustration: for whole of life, 100 minus the older ANB (ANBs 45 and 50
    ''' give 50), otherwise 10 for terms under 40 years and 15 for longer.
    ''' </summary>
    Public ReadOnly Property ExampleYear() As Double
        Get
            If _quote.mvarwol = 1 Then
                Return Max_Age - SharedFunctionality.MaxInteger(_quote.Client1.Age, _quote.Client2.Age)
            ElseIf TermFinal < 40 Then
                Return 10
            Else
                Return 15
            End If
        End Get
    End Property

    ''' <summary>
    ''' Fund at ExampleYear under the default growth rate, from the yearly table filled by
    ''' PutFundAtDifferentRates.
    ''' </summary>
    Public ReadOnly Property ExampleFundValue() As Double
        Get
            Return Me.GetFundValues(CInt(ExampleYear), GrowthRates.DefaultGrowthRateIndex)
        End Get
    End Property

    ''' <summary>
    ''' Renewal-side costs in the example year without the risk charge.
    ''' </summary>
    Public ReadOnly Property ExampleRenewalCosts() As Double
        Get
            Return TotalRenewalCosts(CInt(ExampleYear)) - RiskChargeAnnual(CInt(ExampleYear))
        End Get
    End Property

    ''' <summary>
    ''' Growth-rate set on the rates object; PutFundAtDifferentRates projects at indexes 0 to 3 and
    ''' GetFundTable labels its columns from it.
    ''' </summary>
    Public Property GrowthRates() As ClsGrowthRates
        Get
            Return _rates.m_objGrowthRates
        End Get
        Set(ByVal value As ClsGrowthRates)
            _rates.m_objGrowthRates = value
        End Set
    End Property

    ''' <summary>
    ''' Marks the CDB input as an amount rather than a flag; GetCobe reads it.
    ''' </summary>
    Public WriteOnly Property gbCDB1AsAmount() As Boolean
        Set(ByVal value As Boolean)
            _results.Life1.gboolCDBAsAmount = value
        End Set
    End Property

    Public WriteOnly Property gbCDB2AsAmount() As Boolean
        Set(ByVal value As Boolean)
            _results.Life2.gboolCDBAsAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Results of Premium10: Premium12 is the level premium over the term plus 10 years and
    ''' Premium22 the per-payment premium after the term.
    ''' </summary>
    Public Property Premium22() As Double
        Get
            Return _results.m_dPremium22
        End Get
        Set(ByVal value As Double)
            _results.m_dPremium22 = value
        End Set
    End Property

    Public Property Premium12() As Double
        Get
            Return _results.m_dPremium12
        End Get
        Set(ByVal value As Double)
            _results.m_dPremium12 = value
        End Set
    End Property

    Public Property PartSurrs() As String
        Get
            Return _quote.mvarPartSurrs
        End Get
        Set(ByVal value As String)
            _quote.mvarPartSurrs = value
        End Set
    End Property

#End Region        'Properties

    ''' <summary>
    ''' Runs a complete quote: read rates, record the original term, derive ages, term, basis and
    ''' charges, solve the premium or sums assured, copy per-year sums assured to output grids, then
    ''' project at every growth rate. Exceptions propagate to the caller; only the timing log runs
    ''' regardless.
    ''' </summary>
    Public Sub Calculate()
        log.Debug("Enter: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())

        Dim _sw As Stopwatch = Stopwatch.StartNew
        Try

            _rates.Read()

            ' Must run before RefreshVars: FundValueIncrFinal compares its month count with this
            ' value to decide whether to record cost arrays, and later steps such as CalcTerm and
            ' RefreshAge2 change the working term.
            _quote.mvarVVGOrigTerm = GetVVGOrigTerm()

            FundValueLoopCounter = 0
            ' Rebuilds policy fees, ages, term, indexation, basis, frequency and charge arrays
            ' from the inputs at the start of every run.
            RefreshVars()

            'Reset Extra Calc Indicator
            ExtraCalcLive = False

            ' The indexed path solves one premium per year; the level path one premium for the
            ' whole term.
            If IsIndexation Then
                PerformCalcsIncr()
            Else
                PerformCalcs()
            End If

            ' Copies the per-year sums assured held in SumAssSI, SumAssLife and SumAssCDB into the
            ' grids read by SISA1InYear and the related properties.
            For iYear As Integer = 1 To Max_Age
                _results.Life1(iYear) = _results.Life1.SumAssSI(iYear)
                _results.Life2(iYear) = _results.Life2.SumAssSI(iYear)
                _results.Life1.GridLifeSA(iYear) = _results.Life1.SumAssLife(iYear)
                _results.Life2.GridLifeSA(iYear) = _results.Life2.SumAssLife(iYear)
                _results.Life1.GridCDBSA(iYear) = _results.Life1.SumAssCDB(iYear)
                _results.Life2.GridCDBSA(iYear) = _results.Life2.SumAssCDB(iYear)
            Next iYear

            ' Projection and output step; it also runs the extra-period calculation, which changes
            ' ages, fees and charge arrays, so nothing later in a run should rely on those.
            PutFundAtDifferentRates()

        Finally
            ' Elapsed time is logged even when the calculation throws.
            _sw.Stop()
            log.Info(String.Format("Perfstats : TOTAL_CALC_TIME, SKV, {0}, {1}", System.Reflection.MethodBase.GetCurrentMethod().ToString, _sw.ElapsedMilliseconds))
            log.Debug("Exit: " + System.Reflection.MethodBase.GetCurrentMethod().ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Level-premium calculation. Charges are first built without percentage loadings and with the
    ''' waiver loading at zero to solve the base premium or sums assured; if any loading is present,
    ''' charges are rebuilt with loadings and the premium is solved again. Each result is checked
    ''' against the minimum premium, which can lengthen the term.
    ''' </summary>
    Private Sub PerformCalcs()

        Dim WoP_Loading As Double
        Dim TempCounter As Integer
        Dim PremiumPercentLoading As Integer
        MinTermCheck = False            'minimum term reached on contracts below 10k
        _quote.projectcheck = False            'initial variable for projection
        ' Per-mille charges stay off in the fund projection until the rated step turns this on.
        _quote.loadcheck = False

        '---------------pertinent to SKV code only
        Sum_results = False

        ' Builds charge arrays with percentage loadings removed; the quote's loadings are restored
        ' afterwards.
        NonRatedSetup()
        WOLbothCheck = False
        WOLMinPremCheck = False
        IncTermCheck = False

        WoP_Loading = _quote.mvarloadwopper1            'store the loading fo use later
        ' The waiver loading is restored only in the rated branch; in an unrated case it was
        ' already zero, since RatedNoIndicator includes it.
        _quote.mvarloadwopper1 = 0
        ' Term in years before any CalcTerm, used to tell whether raising the premium lengthened
        ' the term.
        TempCounter = term(2)

        'moving on the the standard calculations now

        'Below is for sums assured
        CDB_Capped = False
        CDB_Capped2 = False
        CDB_SA_ok = False
        CDB_SA2_ok = False

        If _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnSumAssured Then

            ' Solves for the premium between 0 and an upper guess of total sums assured / 3 ×
            ' months per period / term months, e.g. 150000 / 3 × 1 / 120 = 416.67 for a monthly
            ' 10-year case.
            PremLessLoading = InterpolateFundValues(Enumerators.CalcBasisType.BasedOnSumAssured, 0, (SumAssured + SumAssured2 _
                + SumAssuredLife + SumAssuredLife2) / 3 * MonthsPerPeriod / _quote.TermInMonths)
            ' Mincheck is the larger of the solved premium and the minimum for the payment
            ' frequency.
            _results.Mincheck = MinimumPremiumCheck(minprem, PremLessLoading, _quote.PaymentFrequency)

            ' Int drops the pence, so with a minimum of 30 the check only wins when the solved
            ' premium is below 30.
            If Int(_results.Mincheck) > PremLessLoading Then
                PremLessLoading = _results.Mincheck
                ' A higher premium can carry the fund for longer, so CalcTerm reprojects with it
                ' and may lengthen the term.
                CalcTerm(PremLessLoading)

                If term(2) > TempCounter Then
                    IncTermCheck = True        ' show warning just increased term
                Else
                    IncTermCheck = False
                End If

                If WOLbothCheck Then
                    WOLMinPremCheck = True                                'sum wol so dont want to calc term here but min prem
                    WOLbothCheck = False
                    IncTermCheck = False
                Else
                    WOLMinPremCheck = False
                End If
            End If                'hit minimum premium, increase term

        ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnPremium Then

            ' Premium basis: solves for the total sum assured between 0 and 10,000,000 that gives
            ' the target fund at the input premium.
            SumAssuredT = InterpolateFundValues(Enumerators.CalcBasisType.BasedOnPremium, 0, 10000000)

            'sum assured take the interpolated term first
            SumAssured = SumAssuredT * _results.Life1.Rat
            SumAssuredLife = SumAssuredT * _results.Life1.RatL
            SumAssured2 = SumAssuredT * _results.Life2.Rat
            SumAssuredLife2 = SumAssuredT * _results.Life2.RatL

            'CDB now
            SumAssuredCDB = SumAssured * 0.01 * _quote.mvarCDB1
            ' CDB cover is SI sum assured × 0.01 × CDB flag, e.g. 80000 with flag 1 gives 800.
            SumAssuredCDB2 = SumAssured2 * 0.01 * _quote.mvarCDB2

            ' Re-solves the sums assured if either CDB amount falls outside 500..2000, fixing it
            ' at 0 or 2000.
            CheckCDB_SAs()

            ' Marks a result where a selected benefit came out positive but below 10000; the
            ' figures themselves are not changed.
            If (SumAssured > 0 And SumAssured < MinSumAssured) Or _
              (SumAssuredLife > 0 And SumAssuredLife < MinSumAssured) Or _
              (SumAssured2 > 0 And SumAssured2 < MinSumAssured) Or _
              (SumAssuredLife2 > 0 And SumAssuredLife2 < MinSumAssured) Then

                Sum_results = True
            End If

        ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth Then

            'sum assured premium null here,
            CalcTerm(PremLessLoading)
        End If


        'premium percentage loading ends up being
        '    {1-<current percentage loading>}
        '---------------------    * <current premium>
        '   {1-<new percentage loading>}

        PremiumPercentLoading = RatedNoIndicator(_quote.Benefit1.mvarloadlifeper, _quote.Benefit1.mvarloadlifemill, _quote.Benefit1.mvarloadsiper, _
            WoP_Loading, _quote.Benefit2.mvarloadlifeper, _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadsiper, _
            _quote.Benefit1.mvarloadCDBper, _quote.Benefit2.mvarloadCDBper)

        ' Unrated: the base premium is final.
        If PremiumPercentLoading = 0 Then                    'not rated
            PercentLoadPrem = PremLessLoading
            NetPremium = PremLessLoading
        Else
            _quote.mvarloadwopper1 = WoP_Loading                'set the loading back
            ' Rebuilds the charge arrays with the percentage and waiver loadings now in place.
            SetUpArray()
            ' Turns on per-mille charges in the fund projection for the rated solve.
            _quote.loadcheck = True
            ' Re-solves the premium with loaded charges, rounded up to 2 places.
            PercentLoadPrem = PercentLoadCalc()
            _results.Mincheck = MinimumPremiumCheck(minprem, PercentLoadPrem, _quote.PaymentFrequency)
            ' Round_Up adds 0.01 to a whole number, so it is applied only when there are
            ' fractional pence: 40 stays 40 but 40.123 becomes 40.13.
            If Int(PercentLoadPrem) <> PercentLoadPrem Then
                PercentLoadPrem = Round_Up(PercentLoadPrem, 2)
            End If

            If Int(_results.Mincheck) > PercentLoadPrem Then
                PercentLoadPrem = _results.Mincheck
                CalcTerm(PercentLoadPrem)
                If WOLbothCheck Then
                    WOLMinPremCheck = True                 'sum wol so dont want to calc term here but min prem
                    WOLbothCheck = False
                Else
                    WOLMinPremCheck = False
                End If
            End If            'hit minimum premium, increase term


            ' Both loaded premiums get the same value; PutFundAtDifferentRates picks one per month
            ' from the loading period.
            NetPremium = PercentLoadPrem

            NetPremium2 = PercentLoadPrem
        End If            'rated
    End Sub

    ''' <summary>
    ''' Indexed calculation, where sums assured and premiums rise 3% a year until 65. It builds the
    ''' indexed sums assured, solves a level premium as if not indexed to test the minimum premium
    ''' (possibly lengthening the term), rebuilds the sums assured for the final term and then
    ''' solves a premium for each year. Rated cases repeat the yearly solve with loadings.
    ''' </summary>
    Private Sub PerformCalcsIncr()

        Dim WoP_loading As Double
        Dim TempCounter As Integer
        Dim PremiumPercentLoading As Integer

        MinTermCheck = False            'minimum term reached on contracts below 10k
        _quote.projectcheck = False            'initial variable for projection
        _quote.loadcheck = False

        '---------------pertinent to SKV code only
        Sum_results = False

        NonRatedSetup()
        WOLbothCheck = False
        WOLMinPremCheck = False
        IncTermCheck = False
        ' Cleared here because the yearly solve reads it for every year.
        MinKick = False

        WoP_loading = _quote.mvarloadwopper1            'store the loading fo use later
        _quote.mvarloadwopper1 = 0
        TempCounter = term(2)

        'Indexation calc
        'need to calc initial premiums
        'then have enhancing premium after

        If _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnPremium Then

            ' As in PerformCalcs, solves the total sum assured for the input premium; on the
            ' sum-assured basis the sums assured come straight from the inputs.
            SumAssuredT = InterpolateFundValues(Enumerators.CalcBasisType.BasedOnPremium, 0, 10000000)

            'sum assured take the interpolated term first
            SumAssured = SumAssuredT * _results.Life1.Rat
            SumAssuredLife = SumAssuredT * _results.Life1.RatL
            SumAssured2 = SumAssuredT * _results.Life2.Rat
            SumAssuredLife2 = SumAssuredT * _results.Life2.RatL

            'CDB now
            SumAssuredCDB = SumAssured * 0.01 * _quote.mvarCDB1
            SumAssuredCDB2 = SumAssured2 * 0.01 * _quote.mvarCDB2

            CheckCDB_SAs()

            If (SumAssured > 0 And SumAssured < MinSumAssured) Or _
              (SumAssuredLife > 0 And SumAssuredLife < MinSumAssured) Or _
              (SumAssured2 > 0 And SumAssured2 < MinSumAssured) Or _
              (SumAssuredLife2 > 0 And SumAssuredLife2 < MinSumAssured) Then

                Sum_results = True
            End If

        ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth Then

            'sum assured premium null here,
            CalcTerm(PremLessLoading)
        End If


        ' Per-year sums assured for the current term with indexation; the level check below needs
        ' them.
        SumAss()

        'this means both the final year premium terms and the basic should compare well as when are are
        'calced on inc the first year rate mkes invest equal 125

        If _quote.Calcbasis <> Enumerators.CalcBasisType.BasedOnBoth Then


            IsIndexation = False            'stops the charage forecasts for inc

            ' Level premium for the current sums assured, used only to see whether the minimum
            ' applies and whether the term must change.
            PremLessLoading = InterpolateFundValues(Enumerators.CalcBasisType.BasedOnSumAssured, 0, (SumAssured + SumAssured2 + SumAssuredLife + _
                SumAssuredLife2) / 3 * MonthsPerPeriod / _quote.TermInMonths)


            _results.Mincheck = MinimumPremiumCheck(minprem, PremLessLoading, _quote.PaymentFrequency)
            If Int(_results.Mincheck) > PremLessLoading Then
                ' Tells the yearly solve to raise each year's premium to the minimum too.
                MinKick = True
                IsIndexation = False          'dont do calcs as if inc
                'as minimum premium means both equal 125
                PremLessLoading = _results.Mincheck
                CalcTerm(PremLessLoading)

                If term(2) > TempCounter Then
                    IncTermCheck = True        'show warning just increased term
                Else
                    IncTermCheck = False
                End If

                If WOLbothCheck Then
                    WOLMinPremCheck = True            'sum wol so dont want to calc term here but min prem
                    WOLbothCheck = False
                    IncTermCheck = False
                Else
                    WOLMinPremCheck = False
                End If
            End If            'hit minimum premium, increase term

        End If

        'now rerun all the code
        IsIndexation = True            'now run actual indexation calcs
        ' Runs again because CalcTerm may have changed the term and so the number of years to
        ' fill.
        SumAss()

        ' Yearly premiums go into IncrPremiumArray; year 1's premium is returned and becomes the
        ' base premium.
        PremLessLoading = InterpolateFundValuesIncr()


        PremiumPercentLoading = RatedNoIndicator(_quote.Benefit1.mvarloadlifeper, _quote.Benefit1.mvarloadlifemill, _
            _quote.Benefit1.mvarloadsiper, _
            WoP_loading, _quote.Benefit2.mvarloadlifeper, _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadsiper, _
            _quote.Benefit1.mvarloadCDBper, _quote.Benefit2.mvarloadCDBper)

        'premium percentage loading ends up being
        '    {1-<current percentage loading>}
        '--------------------    * <current premium>
        '   {1-<new percentage loading>}

        If PremiumPercentLoading = 0 Then                    'not rated
            PercentLoadPrem = PremLessLoading
            NetPremium = PremLessLoading
        Else
            _quote.mvarloadwopper1 = WoP_loading                'set the loading back
            SetUpArray()

            _quote.loadcheck = True

            ' Same yearly solve with loaded charges, rounded up to 2 places.
            PercentLoadPrem = PercentLoadCalcIncr()
            _results.Mincheck = MinimumPremiumCheck(minprem, PercentLoadPrem, _quote.PaymentFrequency)
            If Int(PercentLoadPrem) <> PercentLoadPrem Then
                PercentLoadPrem = Round_Up(PercentLoadPrem, 2)
            End If

            If Int(_results.Mincheck) > PercentLoadPrem Then
                PercentLoadPrem = _results.Mincheck
                CalcTerm(PercentLoadPrem)
                If WOLbothCheck Then
                    WOLMinPremCheck = True     'sum wol so dont want to calc term here but min prem
                    WOLbothCheck = False
                Else
                    WOLMinPremCheck = False
                End If
            End If        'hit minimum premium, increase term

            NetPremium = PercentLoadPrem

            NetPremium2 = PercentLoadPrem
        End If            'rated

    End Sub

    ''' <summary>
    ''' Brings the CDB sums assured on the premium basis inside 500..2000. An amount below 500
    ''' becomes 0 and one above 2000 becomes 2000, marked capped; the total sum assured is then
    ''' re-solved because the CDB charge changed, and uncapped CDB amounts follow the new SI sums.
    ''' When both are below 500 only the smaller is zeroed per pass (life 2 on a tie), so the other
    ''' is retried with the re-solved sum first.
    ''' </summary>
    Private Sub CheckCDB_SAs()
        'first check if the 500 minima initially applies

        If _quote.mvarCDB1 = 0 Or (SumAssuredCDB >= Min_CDB_SA And SumAssuredCDB <= Max_CDB_SA) Then
            ' A life without CDB cover counts as in range.
            CDB_SA_ok = True
        Else
            CDB_SA_ok = False
        End If
        If _quote.mvarCDB2 = 0 Or (SumAssuredCDB2 >= Min_CDB_SA And SumAssuredCDB2 <= Max_CDB_SA) Then
            CDB_SA2_ok = True
        Else
            CDB_SA2_ok = False
        End If

        'here i need to account for 1x500 2x2000
        'or 1x2000 2x500,
        'or 1x500 1x2000
        'therefore the fact that they get treated differently.

        While Not (CDB_SA_ok And CDB_SA2_ok)

            ' Both out of range: the four mixes of too small and too large.
            If (Not CDB_SA_ok) And (Not CDB_SA2_ok) Then
                If SumAssuredCDB < Min_CDB_SA And SumAssuredCDB2 < Min_CDB_SA Then
                    If SumAssuredCDB >= SumAssuredCDB2 Then
                        CDB_Capped2 = True
                        SumAssuredCDB2 = 0
                    Else
                        CDB_Capped = True
                        SumAssuredCDB = 0
                    End If
                ElseIf SumAssuredCDB > Max_CDB_SA And SumAssuredCDB2 > Max_CDB_SA Then
                    CDB_Capped = True
                    CDB_Capped2 = True
                    SumAssuredCDB = Max_CDB_SA
                    SumAssuredCDB2 = Max_CDB_SA
                ElseIf SumAssuredCDB > Max_CDB_SA And SumAssuredCDB2 < Min_CDB_SA Then
                    CDB_Capped = True
                    CDB_Capped2 = False
                    SumAssuredCDB = Max_CDB_SA
                ElseIf SumAssuredCDB < Min_CDB_SA And SumAssuredCDB2 > Max_CDB_SA Then
                    CDB_Capped = False
                    CDB_Capped2 = True
                    SumAssuredCDB2 = Max_CDB_SA
                End If
            ElseIf CDB_SA_ok And Not CDB_SA2_ok Then
                If SumAssuredCDB2 < Min_CDB_SA Then
                    CDB_Capped2 = True
                    SumAssuredCDB2 = 0
                ElseIf SumAssuredCDB2 > Max_CDB_SA Then
                    CDB_Capped2 = True
                    SumAssuredCDB2 = Max_CDB_SA
                End If
            ElseIf Not CDB_SA_ok And CDB_SA2_ok Then
                If SumAssuredCDB < Min_CDB_SA Then
                    CDB_Capped = True
                    SumAssuredCDB = 0
                ElseIf SumAssuredCDB > Max_CDB_SA Then
                    CDB_Capped = True
                    SumAssuredCDB = Max_CDB_SA
                End If
            End If

            ' Re-solve starts its search from the current life 1 SI sum assured as the lower
            ' point; capping changed the fund, so the total must be found again before the bounds
            ' are rechecked.
            SumAssuredT = InterpolateFundValues(Enumerators.CalcBasisType.BasedOnPremium, SumAssured, 10000000)
            'sum assured take the interpolated term first
            SumAssured = SumAssuredT * _results.Life1.Rat
            SumAssuredLife = SumAssuredT * _results.Life1.RatL
            SumAssured2 = SumAssuredT * _results.Life2.Rat
            SumAssuredLife2 = SumAssuredT * _results.Life2.RatL

            'CDB now
            If CDB_Capped Then
                ' A capped amount keeps its fixed value; only uncapped amounts follow the new SI
                ' sum assured.
                SumAssuredCDB = SumAssuredCDB
            Else
                SumAssuredCDB = SumAssured * 0.01 * _quote.mvarCDB1
            End If
            If CDB_Capped2 Then
                SumAssuredCDB2 = SumAssuredCDB2
            Else
                SumAssuredCDB2 = SumAssured2 * 0.01 * _quote.mvarCDB2
            End If

            ' Capped counts as settled, which is what ends the loop after a cap.
            If CDB_Capped Or (SumAssuredCDB >= Min_CDB_SA And SumAssuredCDB <= Max_CDB_SA) Then
                CDB_SA_ok = True
            Else
                CDB_SA_ok = False
            End If
            If CDB_Capped2 Or (SumAssuredCDB2 >= Min_CDB_SA And SumAssuredCDB2 <= Max_CDB_SA) Then
                CDB_SA2_ok = True
            Else
                CDB_SA2_ok = False
            End If

        End While


    End Sub

    ''' <summary>
    ''' Policy fees by index; reset on every Calculate since NewVarsCalc multiplies them by 1.03 to
    ''' the term, e.g. 69.6 becomes about 93.54 after 10 years.
    ''' </summary>
    Private Sub SetupInitialVars()
        policyfee(1) = 5.8
        policyfee(2) = 17.4
        policyfee(3) = 34.8
        policyfee(4) = 69.6
    End Sub

    ''' <summary>
    ''' Ages and term come first because RefreshCalcBasis uses the maximum term and finishes by
    ''' building the charge and allocation arrays from the new ages, indexation and basis.
    ''' </summary>
    Private Sub RefreshVars()
        SetupInitialVars()

        RefreshAge()        'refresh ages
        RefreshIndexation()        'to check if incremental or not
        RefreshCalcBasis()
    End Sub

    ''' <summary>
    ''' Derives the ages, age next birthday, end date, term and maximum term from the dates of
    ''' birth, the commencement date and the term inputs.
    ''' </summary>
    Private Sub RefreshAge()
        Dim anb As Integer
        Dim anb2 As Integer
        Dim dummydate As Date

        '---------------pertinent to SKV code only
        'set up average age/term for weredoing
        age(2) = CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age(1) = CalculateTimeFrom(Enumerators.AgeComponent.m, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age(0) = CalculateTimeFrom(Enumerators.AgeComponent.d, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age2(2) = CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.Client2.DateOfBirth, _quote.mvarcommdate)
        age2(1) = CalculateTimeFrom(Enumerators.AgeComponent.m, _quote.Client2.DateOfBirth, _quote.mvarcommdate)
        age2(0) = CalculateTimeFrom(Enumerators.AgeComponent.d, _quote.Client2.DateOfBirth, _quote.mvarcommdate)

        ' Age next birthday: completed years plus one unless commencement falls exactly on the
        ' birthday, so 39y 4m 2d gives 40 and 40y 0m 0d also gives 40.
        If age(1) = 0 And age(0) = 0 Then
            anb = age(2)
        Else : anb = age(2) + 1
        End If
        _quote.Client1.Age = anb

        If age2(1) = 0 And age2(0) = 0 Then
            anb2 = age2(2)
        Else : anb2 = age2(2) + 1
        End If
        _quote.Client2.Age = anb2

        'bigage is a variable that holds the difference between 40 and the age of
        'oldest life in the quote.

        If _quote.mvarlifeind <> 0 Then
            ' bigage is how far the older life (or life 1 alone) is above 40, floored at 0, e.g.
            ' ANB 47 gives 7.
            _quote.bigage = SharedFunctionality.MaxInteger(anb, anb2)
        Else
            _quote.bigage = anb
        End If

        If _quote.bigage < 40 Then
            _quote.bigage = 0
        Else
            _quote.bigage = _quote.bigage - 40
        End If

        ' Unlike Client.Age this is always completed years plus one, even on an exact birthday;
        ' charge rates and allocation bands use it.
        _quote.ANB_atPolicyAnn = age(2) + 1
        _quote.ANB2_atPolicyAnn = age2(2) + 1
        'set the dates and select the smallest term needed
        If _quote.mvarwol = 1 Then

            ' Whole of life ends on the 100th birthday of the older life (earlier date of birth),
            ' or of life 1 when single.
            If _quote.Client1.DateOfBirth < _quote.Client2.DateOfBirth Or _quote.mvarlifeind = 0 Then
                dummydate = _quote.Client1.DateOfBirth
            Else : dummydate = _quote.Client2.DateOfBirth
            End If

            _quote.Enddate = DateSerial(Year(dummydate) + Max_Age, Month(dummydate), Day(dummydate))

        Else
            TermTot = _quote.mvarterm
            ' Term policies end on the commencement date plus the term in years.
            _quote.Enddate = DateSerial(Year(_quote.mvarcommdate) + TermTot, Month(_quote.mvarcommdate), Day(_quote.mvarcommdate))

        End If

        ' Term split into years, months and days; only whole years count toward TermInMonths.
        term(2) = CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.mvarcommdate, _quote.Enddate)
        term(1) = CalculateTimeFrom(Enumerators.AgeComponent.m, _quote.mvarcommdate, _quote.Enddate)
        term(0) = CalculateTimeFrom(Enumerators.AgeComponent.d, _quote.mvarcommdate, _quote.Enddate)

        _quote.TermInMonths = Min_Term * term(2)            'instead of needing yrs=0.5, there is need for max terms on quarterly etc
        ' Maximum term: years left until the older life's completed age reaches 100; SetUpArray
        ' and CalcTerm size their loops from it.
        If _quote.mvarlifeind = 0 Then
            _quote.Max_Term = Max_Age - age(2)
        Else
            _quote.Max_Term = Max_Age - SharedFunctionality.MaxInteger(age(2), age2(2))
        End If

    End Sub

    ''' <summary>
    ''' Returns the term in whole years from commencement to the end date by the same rules as
    ''' RefreshAge; as a side effect it sets age, age2, bigage, the ANB fields, the end date and
    ''' TermTot.
    ''' </summary>
    Public Function GetVVGOrigTerm() As Integer

        Dim anb As Integer
        Dim anb2 As Integer
        Dim dummydate As Date

        '---------------pertinent to SKV code only
        'set up average age/term for weredoing
        age(2) = CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age(1) = CalculateTimeFrom(Enumerators.AgeComponent.m, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age(0) = CalculateTimeFrom(Enumerators.AgeComponent.d, _quote.Client1.DateOfBirth, _quote.mvarcommdate)
        age2(2) = CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.Client2.DateOfBirth, _quote.mvarcommdate)
        age2(1) = CalculateTimeFrom(Enumerators.AgeComponent.m, _quote.Client2.DateOfBirth, _quote.mvarcommdate)
        age2(0) = CalculateTimeFrom(Enumerators.AgeComponent.d, _quote.Client2.DateOfBirth, _quote.mvarcommdate)

        If age(1) = 0 And age(0) = 0 Then
            anb = age(2)
        Else : anb = CShort(age(2) + 1)
        End If

        If age2(1) = 0 And age2(0) = 0 Then
            anb2 = age2(2)
        Else : anb2 = CShort(age2(2) + 1)
        End If

        'bigage is a variable that holds the difference between 40 and the age of
        'oldest life in the quote.

        If _quote.mvarlifeind <> 0 Then
            _quote.bigage = SharedFunctionality.MaxInteger(anb, anb2)
        Else
            _quote.bigage = anb
        End If

        If _quote.bigage < 40 Then
            _quote.bigage = 0
        Else
            _quote.bigage = CShort(_quote.bigage - 40)
        End If

        _quote.ANB_atPolicyAnn = CShort(age(2) + 1)
        _quote.ANB2_atPolicyAnn = CShort(age2(2) + 1)
        'set the dates and select the smallest term needed
        If _quote.mvarwol = 1 Then

            If _quote.Client1.DateOfBirth < _quote.Client2.DateOfBirth Or _quote.mvarlifeind = 0 Then
                dummydate = _quote.Client1.DateOfBirth
            Else : dummydate = _quote.Client2.DateOfBirth
            End If

            _quote.Enddate = DateSerial(Year(dummydate) + Max_Age, Month(dummydate), Day(dummydate))

        Else
            TermTot = _quote.mvarterm
            _quote.Enddate = DateSerial(Year(_quote.mvarcommdate) + TermTot, Month(_quote.mvarcommdate), Day(_quote.mvarcommdate))

        End If

        Return CalculateTimeFrom(Enumerators.AgeComponent.y, _quote.mvarcommdate, _quote.Enddate)

    End Function

    ''' <summary>
    ''' Moves the ages on by the term and sets up the 10-year extra period after it for ExtraCalc;
    ''' months and days of age are kept, so ANB follows the same rule as at commencement.
    ''' </summary>
    Private Sub RefreshAge2()

        Dim anb As Integer
        Dim anb2 As Integer

        'the current ages etc will reflect the end of the PoP so now refresh for second period

        'add term ages to both lives
        age(2) = age(2) + term(2)
        age2(2) = age2(2) + term(2)

        If age(1) = 0 And age(0) = 0 Then
            anb = age(2)
        Else : anb = age(2) + 1
        End If

        If age2(1) = 0 And age2(0) = 0 Then
            anb2 = age2(2)
        Else : anb2 = age2(2) + 1
        End If

        'bigage is a variable that holds the difference between 40 and the age of
        'oldest life in the quote.

        If _quote.mvarlifeind <> 0 Then
            _quote.bigage = SharedFunctionality.MaxInteger(anb, anb2)
        Else
            _quote.bigage = anb
        End If

        If _quote.bigage < 40 Then
            _quote.bigage = 0
        Else
            _quote.bigage = _quote.bigage - 40
        End If


        _quote.ANB_atPolicyAnn = age(2) + 1
        _quote.ANB2_atPolicyAnn = age2(2) + 1

        'set the dates and select the smallest term needed
        If _quote.mvarwol = 1 Then

            Dim dummyDate As Date
            If _quote.Client1.DateOfBirth < _quote.Client2.DateOfBirth Or _quote.mvarlifeind = 0 Then
                dummyDate = _quote.Client1.DateOfBirth
            Else : dummyDate = _quote.Client2.DateOfBirth
            End If

            _quote.Enddate = DateSerial(Year(dummyDate) + Max_Age, Month(dummyDate), Day(dummyDate))

        Else
            ' End date is commencement plus the original term plus 10 years; TermTot still holds
            ' the original term here and becomes 10 only on the next line.
            _quote.Enddate = DateSerial(Year(_quote.mvarcommdate) + TermTot + Extraterm, Month(_quote.mvarcommdate), Day(_quote.mvarcommdate))
            TermTot = Extraterm
        End If

        ' term(2) and TermInMonths now describe only the 10-year extra period, 120 months.
        term(2) = Extraterm
        _quote.TermInMonths = (Min_Term * Extraterm)

        ' Maximum term is recomputed from the advanced ages, so the charge arrays built next start
        ' at the later ages.
        If _quote.mvarlifeind = 0 Then
            _quote.Max_Term = Max_Age - age(2)
        Else
            _quote.Max_Term = Max_Age - SharedFunctionality.MaxInteger(age(2), age2(2))
        End If

    End Sub

    ''' <summary>
    ''' Allocation rate for the first five years: 0.64 when PartSurrs is "12"; otherwise 0.33 plus
    ''' 1% for each year the older ANB exceeds 40, with the ANB capped at 65, so ANB 52 gives 0.45,
    ''' ANB 70 gives 0.58 and ANB 35 gives 0.33.
    ''' </summary>
    Private Function Five_Yr_Alloc() As Double

        Select Case PartSurrs
            Case CStr(Min_Term)
                Return 0.64
            Case Else
                Return 0.33 + SharedFunctionality.MaxInteger(SharedFunctionality.MinInteger(SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn), Age_Stop_Indexing) - 40, 0) * 0.01
        End Select

    End Function

    ''' <summary>
    ''' Same rule for a premium increase starting year years into the policy; the offset is added
    ''' after the cap at 65, so ANB 60 with year 8 gives 0.33 + 0.28 = 0.61.
    ''' </summary>
    Private Function Five_YrTranch_Alloc(ByRef year As Integer) As Double

        Select Case PartSurrs
            Case CStr(Min_Term)
                Return 0.64
            Case Else
                Return 0.33 + SharedFunctionality.MaxInteger(SharedFunctionality.MinInteger(SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn), Age_Stop_Indexing) + year - 40, 0) * 0.01
        End Select

    End Function

    ''' <summary>
    ''' Difference between two dates as years, months and days with borrowing, returning the part
    ''' chosen by Unit.
    ''' </summary>
    Private Function CalculateTimeFrom(ByRef Unit As Enumerators.AgeComponent, ByRef Date1 As Date, ByRef Date2 As Date) As Integer

        'Returns age in  D mode, y,m,d mode

        Dim y, m, d As Integer

        y = Date2.Year - Date1.Year
        m = Date2.Month - Date1.Month
        d = Date2.Day - Date1.Day

        ' A negative month borrows a year; a negative day borrows a month and adds the length of
        ' the month before Date2's month. From the 20th of month 8 to the 5th of month 3, 30
        ' calendar years on: y 30, m -5, d -15 becomes y 29, m 7, then m 6, d 13 when that
        ' February has 28 days.
        Do While m < 0 Or d < 0

            If m < 0 Then
                m = m + Min_Term
                y = y - 1
            End If

            If d < 0 Then
                m = m - 1
                ' The OA-date subtraction is one more than the previous month's length, and Day of
                ' that serial counted from the OA epoch gives that length: 32 gives day 31, 29
                ' gives day 28.
                d = d + Day(Date.FromOADate(DateSerial(Year(Date2), Month(Date2), 2).ToOADate - _
                    DateSerial(Year(Date2), Month(Date2) - 1, 1).ToOADate))
            End If
        Loop

        Select Case Unit
            Case Enumerators.AgeComponent.y
                CalculateTimeFrom = y
            Case Enumerators.AgeComponent.m
                CalculateTimeFrom = m
            Case Enumerators.AgeComponent.d
                CalculateTimeFrom = d
        End Select

    End Function

    ''' <summary>
    ''' Index flag 1 gives 3% a year increases; otherwise the rate is 0 and SumAss keeps every year
    ''' equal.
    ''' </summary>
    Private Sub RefreshIndexation()
        If _quote.mvarindex = 1 Then
            IsIndexation = True
            IndexationAmount = 0.03
        Else
            IsIndexation = False
            IndexationAmount = 0
        End If

    End Sub

    ''' <summary>
    ''' Maps the basis and frequency inputs onto the quote, copies the input sums assured or premium
    ''' into the working fields, fills the bonus years, sets the 6% default growth and builds the
    ''' charge and allocation arrays.
    ''' </summary>
    Private Sub RefreshCalcBasis()
        ' translate calcbasis to what i use in rest of code

        If _quote.mvarcalcbasis = 0 Then
            _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnSumAssured
            SumAssured = _quote.mvarsasi1
            SumAssured2 = _quote.mvarsasi2
            SumAssuredLife = _quote.mvarsalf1
            SumAssuredLife2 = _quote.mvarsalf2
            SumAssuredCDB = _quote.mvarsaCDB1
            SumAssuredCDB2 = _quote.mvarsaCDB2
            'premium def not here as built in to sa calcs
        ElseIf _quote.mvarcalcbasis = 1 Then
            _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnPremium
            ' On the premium basis the input premium is the fixed premium that the sums assured
            ' are solved for.
            PremLessLoading = _quote.mvarmonprem

            ' Shares of the total sum assured: a single life splits between SI and life cover as
            ' ratios1 : ratiol1; joint lives also split between the lives as ratiot1 : ratiot2, so
            ' 60/40 with 1/1 gives life 1 SI 0.3 and life 1 life cover 0.2.
            If _quote.mvarlifeind = 0 Then
                _results.Life1.Rat = _quote.mvarratios1 / (_quote.mvarratios1 + _quote.mvarratiol1)
                _results.Life1.RatL = _quote.mvarratiol1 / (_quote.mvarratios1 + _quote.mvarratiol1)
                _results.Life2.Rat = 0
                _results.Life2.RatL = 0
            Else
                _results.Life1.Rat = _quote.mvarratios1 / (_quote.mvarratios1 + _quote.mvarratiol1) * (_quote.mvarratiot1 / (_quote.mvarratiot1 + _quote.mvarratiot2))
                _results.Life1.RatL = _quote.mvarratiol1 / (_quote.mvarratios1 + _quote.mvarratiol1) * (_quote.mvarratiot1 / (_quote.mvarratiot1 + _quote.mvarratiot2))
                _results.Life2.Rat = _quote.mvarratios2 / (_quote.mvarratios2 + CDbl(_quote.mvarratiol2)) * (_quote.mvarratiot2 / (_quote.mvarratiot1 + _quote.mvarratiot2))
                _results.Life2.RatL = CDbl(_quote.mvarratiol2) / (_quote.mvarratios2 + CDbl(_quote.mvarratiol2)) * (_quote.mvarratiot2 / (_quote.mvarratiot1 + _quote.mvarratiot2))
            End If

        ElseIf _quote.mvarcalcbasis = 2 Then
            _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth
            'premium def not here as built in to sa calcs
            PremLessLoading = _quote.mvarmonprem
            SumAssured = _quote.mvarsasi1
            SumAssured2 = _quote.mvarsasi2
            SumAssuredLife = _quote.mvarsalf1
            SumAssuredLife2 = _quote.mvarsalf2
            ' Both basis: the term starts at the maximum and CalcTerm later cuts it to what the
            ' input premium can carry.
            term(2) = _quote.Max_Term
            SumAssuredCDB = _quote.mvarsaCDB1
            SumAssuredCDB2 = _quote.mvarsaCDB2
        End If

        'set up payment frequency
        Select Case _quote.mvarfreq
            Case 0
                _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Monthly
                MonthsPerPeriod = 1
            Case 1
                _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Quarterly
                MonthsPerPeriod = 3
            Case 2
                _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.SixMonthly
                MonthsPerPeriod = 6
            Case 3
                _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Annually
                MonthsPerPeriod = Min_Term
        End Select

        ' Bonus years 10 to 100 in steps of 5; several indexes and values are written with
        ' constants that equal them.
        BonusYears(0) = Extraterm
        BonusYears(1) = 15
        BonusYears(2) = 20
        BonusYears(3) = 25
        BonusYears(4) = minprem
        BonusYears(5) = 35
        BonusYears(6) = 40
        BonusYears(7) = 45
        BonusYears(8) = 50
        BonusYears(9) = 55
        BonusYears(Extraterm) = Age_Stop_CDB
        BonusYears(11) = 65
        BonusYears(Min_Term) = 70
        BonusYears(13) = 75
        BonusYears(14) = 80
        BonusYears(15) = 85
        BonusYears(16) = 90
        BonusYears(17) = 95
        BonusYears(18) = Max_Age

        'i want to default the var_grate in here as well then it wont change
        _quote.var_grate = 0.06

        ' Charge arrays need the ages, basis and indexation set above; the allocation rate needs
        ' the ANBs.
        SetUpArray()
        SetUpAllocArray()

    End Sub

    Private Function InterpolateFundValues(ByRef Basis As Enumerators.CalcBasisType, ByRef point1 As Double, ByRef point2 As Double) As Double

        'This routine interpolates to get a value of 125 in the fund
        'point1 and point2 are values which will give a fund 1 & 2 on
        'either side of 125

        Dim x1, y1, x2, y2 As Double
        Dim xnew As Double
        Dim iCounter As Integer
        Dim Tolerance As Double

        x1 = point1
        x2 = point2
        iCounter = 0
        ' Starting tolerance 1 forces at least one step.
        Tolerance = 1

        ' Regula falsi: each new point replaces the bracket end whose result has the same sign,
        ' keeping the root bracketed. On the sum-assured basis x is the premium and the search
        ' stops within 0.01 of the target; on the premium basis x is the total sum assured split
        ' by the ratios and it stops within 0.1. After 150 steps it returns the larger end
        ' (premium) or the smaller end (sum assured).
        Select Case Basis
            Case Enumerators.CalcBasisType.BasedOnSumAssured

                y1 = FundValue(x1, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, _
                    _quote.TermInMonths, False, SumAssuredCDB, SumAssuredCDB2) - Fund_Target
                y2 = FundValue(x2, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, _
                    _quote.TermInMonths, False, SumAssuredCDB, SumAssuredCDB2) - Fund_Target

                Do Until Tolerance ^ 2 < 0.0001
                    If iCounter = 150 Then                                  'if a value cannot be found
                        xnew = SharedFunctionality.MaxDouble(x1, x2)        ' return the biggest figure
                        Exit Do
                    End If

                    ' Secant point, e.g. x1 0 giving -200 and x2 400 giving +100 yields 400 − 100
                    ' × 400 / 300 = 266.67.
                    xnew = x2 - y2 * (x2 - x1) / (y2 - y1)
                    Tolerance = FundValue(xnew, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, _
                        _quote.TermInMonths, False, SumAssuredCDB, SumAssuredCDB2) - Fund_Target

                    If Tolerance < 0 Then
                        x1 = xnew
                        y1 = FundValue(x1, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, _
                            _quote.TermInMonths, False, SumAssuredCDB, SumAssuredCDB2) - Fund_Target
                    Else
                        x2 = xnew
                        y2 = FundValue(x2, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, _
                            _quote.TermInMonths, False, SumAssuredCDB, SumAssuredCDB2) - Fund_Target
                    End If
                    iCounter = iCounter + 1

                Loop

            Case Enumerators.CalcBasisType.BasedOnPremium

                ' CDB sums assured follow the trial total as total × SI share × 0.01 × CDB flag,
                ' unless FundValue uses a capped amount instead.
                y1 = FundValue(PremLessLoading, x1 * _
                    _results.Life1.Rat, x1 * _results.Life2.Rat, x1 * _results.Life1.RatL, x1 * _
                    _results.Life2.RatL, _quote.TermInMonths, False, x1 * _results.Life1.Rat * 0.01 * _
                    _quote.mvarCDB1, x1 * _results.Life2.Rat * 0.01 * _quote.mvarCDB2) - Fund_Target

                y2 = FundValue(PremLessLoading, x2 * _
                    _results.Life1.Rat, x2 * _results.Life2.Rat, x2 * _results.Life1.RatL, x2 * _
                    _results.Life2.RatL, _quote.TermInMonths, False, x2 * _results.Life1.Rat * 0.01 * _
                    _quote.mvarCDB1, x2 * _results.Life2.Rat * 0.01 * _quote.mvarCDB2) - Fund_Target

                Do Until Tolerance ^ 2 < 0.01
                    If iCounter = 150 Then        'if a value cannot be found
                        xnew = SharedFunctionality.MinDouble(x1, x2)
                        Exit Do
                    End If

                    xnew = x2 - y2 * (x2 - x1) / (y2 - y1)
                    Tolerance = FundValue(PremLessLoading, xnew * _
                        _results.Life1.Rat, xnew * _results.Life2.Rat, xnew * _results.Life1.RatL, xnew * _
                        _results.Life2.RatL, _quote.TermInMonths, False, xnew * _results.Life1.Rat * 0.01 * _
                        _quote.mvarCDB1, xnew * _results.Life2.Rat * 0.01 * _quote.mvarCDB2) - Fund_Target

                    If Tolerance < 0 Then
                        x1 = xnew
                        y1 = FundValue(PremLessLoading, x1 * _
                        _results.Life1.Rat, x1 * _results.Life2.Rat, x1 * _results.Life1.RatL, x1 * _
                        _results.Life2.RatL, _quote.TermInMonths, False, x1 * _results.Life1.Rat * 0.01 * _
                        _quote.mvarCDB1, x1 * _results.Life2.Rat * 0.01 * _quote.mvarCDB2) - Fund_Target
                    Else
                        x2 = xnew
                        y2 = FundValue(PremLessLoading, x2 * _
                        _results.Life1.Rat, x2 * _results.Life2.Rat, x2 * _results.Life1.RatL, x2 * _
                        _results.Life2.RatL, _quote.TermInMonths, False, x2 * _results.Life1.Rat * 0.01 * _
                        _quote.mvarCDB1, x2 * _results.Life2.Rat * 0.01 * _quote.mvarCDB2) - Fund_Target
                    End If

                    iCounter = iCounter + 1

                Loop

        End Select

        InterpolateFundValues = xnew


    End Function

    ''' <summary>
    ''' Works year by year because each year's projection starts from the fund stored at the end of
    ''' the year before. A year keeps last year's premium plus 3% if that still gives a fund above
    ''' 125; otherwise a premium is solved between 0 and 5000. Once indexing stops the premium stays
    ''' level. FundValueIncrFinal then reprojects the whole term with the final premiums, and year
    ''' 1's premium is returned.
    ''' </summary>
    Private Function InterpolateFundValuesIncr() As Double

        'This routine interpolates to get a value of 125 in the fund
        'for the premium of each year of an indexed contract

        Dim x1, y1, x2, y2 As Double
        Dim trialPremium As Double
        Dim Difference As Double
        Dim TempDiff As Double
        Dim iCounter As Integer
        Dim FundResult As Double
        Dim TestToleranceCheck As Boolean
        Dim Term_Req1 As Integer
        Dim Term_Req2 As Integer
        Dim finalIndexedYear As Integer

        iCounter = 0
        x1 = 0
        x2 = 5000
        FundResult = 1
        ' Term in years and years until the older life is past 65; premiums are solved only while
        ' both last.
        Term_Req1 = CInt(_quote.TermInMonths / 12)
        Term_Req2 = TermToSixtyFive()
        finalIndexedYear = SharedFunctionality.MinInteger(Term_Req1, Term_Req2)

        For iYear As Integer = 1 To Term_Req1

            If iYear <= Term_Req1 And iYear <= Term_Req2 Then

                If iYear > 1 Then

                    ' Fund from this year onward if the premium is only indexed by 3%, compared
                    ' with the target directly.
                    FundResult = FundValueIncr(_results.IncrPremiumArray(iYear - 1) * 1.03, _quote.TermInMonths, False, iYear)
                    If FundResult > Fund_Target Then
                        'fund value is effectively the aggregeate fund for invested premiums
                        _results.IncrPremiumArray(iYear) = _results.IncrPremiumArray(iYear - 1) * 1.03
                        Continue For
                    End If

                End If
                ' Fresh bracket for this year's solve.
                iCounter = 0
                x1 = 0
                x2 = 5000
                FundResult = 1
                TestToleranceCheck = False

                y1 = FundValueIncr(x1, _quote.TermInMonths, False, iYear) - Fund_Target
                y2 = FundValueIncr(x2, _quote.TermInMonths, False, iYear) - Fund_Target

                Do Until TestToleranceCheck
                    If iCounter = 150 Then        'if a value cannot be found
                        trialPremium = SharedFunctionality.MaxDouble(x1, x2)            'return the biggest figure
                        Exit Do
                    End If

                    trialPremium = x2 - y2 * (x2 - x1) / (y2 - y1)
                    FundResult = FundValueIncr(trialPremium, _quote.TermInMonths, False, iYear) - Fund_Target

                    If FundResult < 0 Then
                        TempDiff = trialPremium - x1
                        x1 = trialPremium
                        y1 = FundValueIncr(x1, _quote.TermInMonths, False, iYear) - Fund_Target
                    Else
                        TempDiff = x2 - trialPremium
                        x2 = trialPremium
                        y2 = FundValueIncr(x2, _quote.TermInMonths, False, iYear) - Fund_Target
                    End If
                    iCounter = iCounter + 1
                    ' Looser stopping rule before the final indexed year; see CalculateTolerance.
                    TestToleranceCheck = CalculateTolerance(FundResult, TempDiff, iYear, finalIndexedYear)

                Loop

                ' Minimum premium case: raise the solved premium to the minimum and reproject so
                ' the stored year-end fund matches it.
                If MinKick Then
                    _results.IncrPremiumArray(iYear) = MinimumPremiumCheck(minprem, trialPremium, _quote.PaymentFrequency)
                    FundResult = FundValueIncr(_results.IncrPremiumArray(iYear), _quote.TermInMonths, False, iYear)
                ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth Then
                    _results.IncrPremiumArray(iYear) = SharedFunctionality.MaxDouble(trialPremium, PremLessLoading)
                    FundResult = FundValueIncr(_results.IncrPremiumArray(iYear), _quote.TermInMonths, False, iYear)
                Else
                    _results.IncrPremiumArray(iYear) = trialPremium
                End If

            Else
                ' Past the indexing years the premium stays at last year's figure, and the year is
                ' projected only to store its year-end fund.
                _results.IncrPremiumArray(iYear) = _results.IncrPremiumArray(iYear - 1)
                FundResult = FundValueIncr(_results.IncrPremiumArray(iYear), _quote.TermInMonths, False, iYear)
            End If

        Next iYear

        ' Final full-term projection with all yearly premiums; it fills ValueArray and, for the
        ' original term at 6%, the cost arrays.
        Difference = FundValueIncrFinal(_quote.TermInMonths)

        InterpolateFundValuesIncr = _results.IncrPremiumArray(1)

    End Function

    ''' <summary>
    ''' Before the final indexed year a solve stops when the fund is within about 0.995 of the
    ''' target or the bracket end moved by less than 0.01; in the final indexed year it must be
    ''' within 0.01. Later years are never solved, so no rule is set for them.
    ''' </summary>
    Private Function CalculateTolerance(ByRef Fund As Double, ByRef Diff As Double, ByRef year As Integer, ByRef FIncYear As Integer) As Boolean

        Diff = Math.Abs(Diff)
        If year < FIncYear Then
            If (Fund ^ 2 < 0.99 Or Diff < 0.01) Then
                CalculateTolerance = True
            Else : CalculateTolerance = False
            End If
        ElseIf year = FIncYear Then
            If Fund ^ 2 < 0.0001 Then
                CalculateTolerance = True
            Else : CalculateTolerance = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Years of indexing left: 65 minus the older ANB plus 1, e.g. ANB 50 gives 16; zero or
    ''' negative once the older life is past 65.
    ''' </summary>
    Private Function TermToSixtyFive() As Integer
        Dim anb_inner As Integer
        anb_inner = SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn)
        TermToSixtyFive = Age_Stop_Indexing - anb_inner + 1
    End Function

    ''' <summary>
    ''' Same search as the sum-assured case of InterpolateFundValues, but over the 120-month extra
    ''' period with the indexed final sums assured; returns the larger bracket end after 150 steps.
    ''' </summary>
    Private Function InterpolateFundValuesExtra(ByRef point1 As Double, ByRef point2 As Double) As Double

        'This routine interpolates to get a value of 125 in the fund
        'point1 and point2 are values which will give a fund 1 & 2 on
        'either side of 125

        Dim x1, y1, x2, y2 As Double
        Dim xnew As Double
        Dim iCounter As Integer
        Dim Tolerance As Double

        x1 = point1
        x2 = point2
        iCounter = 0
        Tolerance = 1

        y1 = FundValue(x1, SumAssuredFinal, SumAssuredFinal2, SumAssuredLifeFinal, SumAssuredLifeFinal2, Min_Term * Extraterm, False, SumAssuredCDBFinal, SumAssuredCDBFinal2) - Fund_Target
        y2 = FundValue(x2, SumAssuredFinal, SumAssuredFinal2, SumAssuredLifeFinal, SumAssuredLifeFinal2, Min_Term * Extraterm, False, SumAssuredCDBFinal, SumAssuredCDBFinal2) - Fund_Target

        Do Until Tolerance ^ 2 < 0.0001
            If iCounter = 150 Then            'if a value cannot be found
                xnew = SharedFunctionality.MaxDouble(x1, x2)                'return the biggest figure
                Exit Do
            End If

            xnew = x2 - y2 * (x2 - x1) / (y2 - y1)
            Tolerance = FundValue(xnew, SumAssuredFinal, SumAssuredFinal2, SumAssuredLifeFinal, SumAssuredLifeFinal2, Min_Term * Extraterm, False, SumAssuredCDBFinal, SumAssuredCDBFinal2) - Fund_Target

            If Tolerance < 0 Then
                x1 = xnew
                y1 = FundValue(x1, SumAssuredFinal, SumAssuredFinal2, SumAssuredLifeFinal, SumAssuredLifeFinal2, Min_Term * Extraterm, False, SumAssuredCDBFinal, SumAssuredCDBFinal2) - Fund_Target
            Else
                x2 = xnew
                y2 = FundValue(x2, SumAssuredFinal, SumAssuredFinal2, SumAssuredLifeFinal, SumAssuredLifeFinal2, Min_Term * Extraterm, False, SumAssuredCDBFinal, SumAssuredCDBFinal2) - Fund_Target
            End If
            iCounter = iCounter + 1

        Loop
        InterpolateFundValuesExtra = xnew


    End Function

    ''' <summary>
    ''' Projects the fund month by month for argMonths at the given premium and sums assured and
    ''' returns the final fund. Each month: policy fee out, allocated premium in on payment months,
    ''' waiver, CDB and risk charges out, growth, and a 5% bonus in bonus months. FillArray records
    ''' the monthly fund in ValueArray; FillArray at the 6% default rate also records the yearly
    ''' cost components.
    ''' </summary>
    Private Function FundValue(ByVal argPremium As Double, _
                              ByVal argSumAssured As Double, _
                              ByVal argSumAssured2 As Double, _
                              ByVal argSumAssuredLife As Double, _
                              ByVal argSumAssuredLife2 As Double, _
                              ByVal argMonths As Integer, _
                              ByVal FillArray As Boolean, _
                              ByVal argSumAssuredCDB As Double, _
                              ByVal argSumAssuredCDB2 As Double) As Double

        Dim iMon As Integer
        Dim iYear As Integer
        Dim Year_End As Integer
        Dim Fund As Double
        Dim WoPCost As Double
        Dim InvestmentReturn As Double
        Dim GrowthReduction As Double
        Dim FundGrowthAnnual As Double
        Dim Deductions As Double
        Dim DeductionsCDB1 As Double
        Dim DeductionsCDB2 As Double
        Dim MonthsToCDBStop1 As Long
        Dim MonthsToCDBStop2 As Long
        Dim CDBtempsa1 As Double
        Dim CDBtempsa2 As Double
        Dim LFC1 As Double
        Dim sic1 As Double
        Dim LFCLIVE As Double
        Dim PremPlusDeathBen As Double
        Dim PremPlusDeath As Double

        Dim Premium2() As Double
        Dim SumAssured() As Double
        Dim SumAssured2() As Double
        Dim SumAssuredLife() As Double
        Dim SumAssuredLife2() As Double
        Dim AllocPrem() As Double
        Dim MillCosts() As Double
        Dim UseProportion() As Double
        Dim CDBSumAss1() As Double
        Dim CDBSumAss2() As Double
        Dim ActPrem1() As Double
        Dim ActPrem2() As Double

        FundValueLoopCounter = FundValueLoopCounter + 1

        '----------------------------------------------------------------------------------------------------
        'use this to setup charges for each life for each year
        '----------------------------------------------------------------------------------------------------

        If Not CDB_Capped And Not CDB_Capped2 Then
            CDBtempsa1 = argSumAssuredCDB * 12
            CDBtempsa2 = argSumAssuredCDB2 * 12
        ElseIf CDB_Capped And Not CDB_Capped2 Then
            CDBtempsa1 = SumAssuredCDB * 12
            CDBtempsa2 = argSumAssuredCDB2 * 12
        ElseIf CDB_Capped And CDB_Capped2 Then
            CDBtempsa1 = SumAssuredCDB * 12
            CDBtempsa2 = SumAssuredCDB2 * 12
        ElseIf Not CDB_Capped And CDB_Capped2 Then
            CDBtempsa1 = argSumAssuredCDB * 12
            CDBtempsa2 = SumAssuredCDB2 * 12
        End If

        'Allocate first month premiums

        _quote.SpecAllocMonths = NAP(argPremium, CInt(_quote.PaymentFrequency))

        ' Option-2 life cover is fixed at minlife except during the indexed extra calculation.
        If _quote.Client1.mvaropt = 2 And ExtraCalcLive = False Then
            argSumAssuredLife = minlife
        End If

        If _quote.Client2.mvaropt = 2 And _quote.mvarlifeind <> 0 And ExtraCalcLive = False Then
            argSumAssuredLife2 = minlife
        End If

        'redim the arrays
        Year_End = CInt(Int(argMonths / 12) + 2)
        ReDim Premium2(argMonths + 1)
        ReDim SumAssured(Year_End)
        ReDim SumAssured2(Year_End)
        ReDim SumAssuredLife(Year_End)
        ReDim SumAssuredLife2(Year_End)
        ReDim AllocPrem(argMonths + 1)
        ReDim MillCosts(argMonths + 1)
        ReDim UseProportion(argMonths + 1)
        ReDim CDBSumAss1(Year_End)
        ReDim CDBSumAss2(Year_End)
        ReDim ActPrem1(Year_End * Min_Term)
        ReDim ActPrem2(Year_End * Min_Term)

        Fund = 0
        ' Every month uses the full proportion of premium.
        For iMon = 0 To argMonths + 1
            If _quote.mvarfreq = 3 Then
                UseProportion(iMon) = 1
            Else
                UseProportion(iMon) = 1
            End If
            AllocPrem(iMon) = 0
            MillCosts(iMon) = 0
        Next iMon

        ' Waiver rate looked up once at the starting ANB and applied to each payment while
        ' indexing continues.
        WoPCost = _rates.GetRate(Enumerators.RateType.wop, _quote.ANB_atPolicyAnn, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

        '1st day of 1st iMonth is day of policy annv
        If FillArray And _quote.var_grate = 0.06 Then
            ' Initial cost totals are built up by addition below, so they are cleared first; only
            ' the 6% run records costs.
            _results._InitialPremCosts.Clear()
        End If

        For iMon = 1 To argMonths

            ' During projection each month's premium comes from the schedule
            ' PutFundAtDifferentRates stored on the quote, so a loading that ends part-way changes
            ' the premium.
            If _quote.projectcheck Then
                argPremium = _quote(iMon)
            End If

            iYear = CInt(Int((iMon - 1) / 12) + 1)

            ' (iMon − 1) Mod 1 is always 0, so the fee comes off every month: 69.6 / 12 = 5.80 in
            ' year 1, rising 3% a year to 5.974 in year 2.
            If (iMon - 1) Mod 1 = 0 Then
                Fund = Fund - (policyfee(4) / 12) * (1.03 ^ (iYear - 1))
                If FillArray And _quote.var_grate = 0.06 Then
                    _results.PolicyFeeCosts(iYear) = policyfee(4) * 1.03 ^ (iYear - 1)
                End If
            End If

            ' Payment months are month 1 and every MonthsPerPeriod months after; the year's sums
            ' assured are set in these months too.
            If (iMon - 1) Mod MonthsPerPeriod = 0 Then
                Premium2(iMon) = argPremium

                SumAssured(iYear) = argSumAssured
                SumAssured2(iYear) = argSumAssured2
                SumAssuredLife(iYear) = argSumAssuredLife
                SumAssuredLife2(iYear) = argSumAssuredLife2
                CDBSumAss1(iYear) = CDBtempsa1
                CDBSumAss2(iYear) = CDBtempsa2

            Else
                Premium2(iMon) = 0
            End If

            ' The four frequency blocks are identical. In the first SpecAllocMonths (60) months
            ' each payment allocates the first premium × five-year rate × 0.95, afterwards the
            ' premium from 60 months earlier × 0.95 × allocation rate. With 100 monthly at ANB 45
            ' that is 36.10 allocated, 55.10 initial cost and 8.80 renewal cost, then 91.20
            ' allocated and 8.80 renewal cost after year 5.
            If _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Annually Then
                If iMon <= _quote.SpecAllocMonths Then
                    'First Year Only
                    AllocPrem(iMon) = Premium2(1) * Five_Yr_Alloc() * 0.95
                    MillCosts(iMon) = (Premium2(1) * PremiumAllocationRate * 0.95)
                    ActPrem1(iMon) = MillCosts(iMon) - AllocPrem(iMon)
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon) - ActPrem1(iMon)
                ElseIf iMon > _quote.SpecAllocMonths Then
                    ' Because 60 is a multiple of every period length, month iMon − 60 is a
                    ' payment month exactly when iMon is.
                    AllocPrem(iMon) = Premium2(CInt(iMon - _quote.SpecAllocMonths)) * UseProportion(iMon) * 0.95 * PremiumAllocationRate
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon)
                End If
            End If

            If _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.SixMonthly Then
                If iMon <= _quote.SpecAllocMonths Then
                    'First Year Only
                    AllocPrem(iMon) = Premium2(1) * Five_Yr_Alloc() * 0.95
                    MillCosts(iMon) = (Premium2(1) * PremiumAllocationRate * 0.95)
                    ActPrem1(iMon) = MillCosts(iMon) - AllocPrem(iMon)
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon) - ActPrem1(iMon)
                ElseIf iMon > _quote.SpecAllocMonths Then
                    AllocPrem(iMon) = Premium2(CInt(iMon - _quote.SpecAllocMonths)) * UseProportion(iMon) * 0.95 * PremiumAllocationRate
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon)
                End If
            End If

            If _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Quarterly Then
                If iMon <= _quote.SpecAllocMonths Then
                    'First Year Only
                    AllocPrem(iMon) = Premium2(1) * Five_Yr_Alloc() * 0.95
                    MillCosts(iMon) = (Premium2(1) * PremiumAllocationRate * 0.95)
                    ActPrem1(iMon) = MillCosts(iMon) - AllocPrem(iMon)
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon) - ActPrem1(iMon)
                ElseIf iMon > _quote.SpecAllocMonths Then
                    AllocPrem(iMon) = Premium2(CInt(iMon - _quote.SpecAllocMonths)) * UseProportion(iMon) * 0.95 * PremiumAllocationRate
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon)
                End If
            End If

            If _quote.PaymentFrequency = Enumerators.PaymentFrequencyType.Monthly Then
                If iMon <= _quote.SpecAllocMonths Then
                    'First Year Only
                    AllocPrem(iMon) = Premium2(1) * Five_Yr_Alloc() * 0.95
                    MillCosts(iMon) = (Premium2(1) * PremiumAllocationRate * 0.95)
                    ActPrem1(iMon) = MillCosts(iMon) - AllocPrem(iMon)
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon) - ActPrem1(iMon)
                ElseIf iMon > _quote.SpecAllocMonths Then
                    AllocPrem(iMon) = Premium2(CInt(iMon - _quote.SpecAllocMonths)) * UseProportion(iMon) * 0.95 * PremiumAllocationRate
                    ActPrem2(iMon) = (Premium2(iMon)) - AllocPrem(iMon)
                End If
            End If

            ' Costs only arise in payment months.
            If (iMon - 1) Mod MonthsPerPeriod <> 0 Then
                ActPrem1(iMon) = 0
                ActPrem2(iMon) = 0
            End If

            ' Yearly cost records are reset in the first month of each year (months 1, 13 and so
            ' on) and accumulated monthly; bid/offer cost is always 0.
            If FillArray And _quote.var_grate = 0.06 Then
                If (iMon - 1) Mod Min_Term = 0 Then
                    _results.RenewalPremCosts(iYear) = 0
                    _results.TotalRiskDeductions(iYear) = 0
                    _results.FundGrowthAnnual(iYear) = 0
                End If
                _results.InitialPremCosts(iYear) = _results.InitialPremCosts(iYear) + ActPrem1(iMon)
                _results.RenewalPremCosts(iYear) = _results.RenewalPremCosts(iYear) + ActPrem2(iMon)
                _results.BidOfferPremCosts(iYear) = 0
            End If

            'at start of each MONTH
            If (iMon - 1) Mod MonthsPerPeriod = 0 Then
                ' Allocated premium enters the fund only in payment months.
                Fund = Fund + AllocPrem(iMon)
            End If

            InvestmentReturn = 0
            'All CDB premiums are paid at the beginning of the month and deducted from the investment return

            If _quote.ANB_atPolicyAnn + (iYear - 1) <= Age_Stop_Indexing Then
                InvestmentReturn = InvestmentReturn + (Premium2(iMon) * WoPCost)
            End If

            ' Months from commencement to each life's CDB stop anniversary; a life's CDB charge
            ' applies up to and including that month.
            MonthsToCDBStop1 = DateDiff(DateInterval.Month, _quote.mvarcommdate, Date_Stop_CDB1)
            MonthsToCDBStop2 = DateDiff(DateInterval.Month, _quote.mvarcommdate, Date_Stop_CDB2)
            If iMon <= MonthsToCDBStop1 Or iMon <= MonthsToCDBStop2 Then
                If iMon > MonthsToCDBStop1 Then
                    DeductionsCDB1 = 0
                    DeductionsCDB2 = _results.Life2.ChargeForCDBCover(iMon) * CDBSumAss2(iYear)
                ElseIf iMon > MonthsToCDBStop2 Then
                    DeductionsCDB1 = _results.Life1.ChargeForCDBCover(iMon) * CDBSumAss1(iYear)
                    DeductionsCDB2 = 0
                ElseIf iMon <= MonthsToCDBStop1 And iMon <= MonthsToCDBStop2 Then
                    DeductionsCDB1 = _results.Life1.ChargeForCDBCover(iMon) * CDBSumAss1(iYear)
                    DeductionsCDB2 = _results.Life2.ChargeForCDBCover(iMon) * CDBSumAss2(iYear)
                End If
            Else
                DeductionsCDB1 = 0
                DeductionsCDB2 = 0
            End If

            InvestmentReturn = InvestmentReturn + DeductionsCDB1 + DeductionsCDB2

            ' sic1 is the chance that life 2 makes no claim this month and LFC1 the same for life
            ' 1; for a single life life 2's charges are zero, so sic1 is 1 and only life-1 cases
            ' contribute.
            sic1 = 1 - (_results.Life2.ChargeForSICover(iMon) + _results.Life2.ChargeForLFCover(iMon))

            LFC1 = 1 - (_results.Life1.ChargeForSICover(iMon) + _results.Life1.ChargeForLFCover(iMon))

            PremPlusDeathBen = 0
            PremPlusDeath = 0
            ' Fund used to offset death benefits, never below zero.
            Deductions = SharedFunctionality.MaxDouble(Fund, 0)

            ' Eight claim cases for the two lives (life or SI cover of each, alone or together);
            ' each adds its claim probability × benefit only while the benefit exceeds the fund.
            If SumAssuredLife(iYear) + SumAssuredLife2(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * (SumAssuredLife(iYear) + SumAssuredLife2(iYear))
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssuredLife(iYear) + SumAssured2(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * (SumAssuredLife(iYear) + SumAssured2(iYear))
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssuredLife(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForLFCover(iMon) * sic1
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * SumAssuredLife(iYear)
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssured(iYear) + SumAssuredLife2(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * (SumAssured(iYear) + SumAssuredLife2(iYear))
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssured(iYear) + SumAssured2(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * (SumAssured(iYear) + SumAssured2(iYear))
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssured(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life1.ChargeForSICover(iMon) * sic1
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * SumAssured(iYear)
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssuredLife2(iYear) - Deductions > 0 Then
                LFCLIVE = LFC1 * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * SumAssuredLife2(iYear)
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            If SumAssured2(iYear) - Deductions > 0 Then
                LFCLIVE = _results.Life2.ChargeForSICover(iMon) * LFC1
                PremPlusDeathBen = PremPlusDeathBen + LFCLIVE * SumAssured2(iYear)
                PremPlusDeath = PremPlusDeath + LFCLIVE
            End If

            ' Risk charge = (Σ q × benefit − Σ q × fund) / (1 − Σ q); a single case with q 0.001,
            ' benefit 100000 and fund 5000 gives 95 / 0.999 = 95.10.
            InvestmentReturn = InvestmentReturn + (PremPlusDeathBen - PremPlusDeath * Deductions) / (1 - PremPlusDeath)

            ' Per-mille loadings are charged on benefit minus fund only in the rated pass.
            If _quote.loadcheck = True Then        'percent loading add/charge
                InvestmentReturn = InvestmentReturn _
                    + PerMill(_quote.Benefit1.mvarloadlifemill, _quote.Benefit1.mvarloadlifemillyears, SumAssuredLife(iYear), _
                    _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadlifemillyears, SumAssuredLife2(iYear), iYear, Deductions)
            End If

            ' All charges come off before growth is applied.
            Fund = Fund - InvestmentReturn

            If FillArray And _quote.var_grate = 0.06 Then
                _results.TotalRiskDeductions(iYear) = _results.TotalRiskDeductions(iYear) + InvestmentReturn
            End If

            '-------------------------------------------------
            'monthly growth of the fund

            If _quote.var_grate <> 0.06 Then
                _quote.var_grate = _quote.var_grate
            Else
                ' At the 6% default, gross growth is 1.06 / 0.985 − 1 ≈ 7.61% and the 1.5%
                ' reduction is applied separately, netting 6%; recording both gives the growth and
                ' reduction-in-growth outputs.
                FundGrowthAnnual = ((1 + _quote.var_grate) / 0.985) - 1
                GrowthReduction = 0.985
            End If

            ' A negative fund is left as it is, without growth.
            If Fund <= 0 Then
                Fund = Fund * 1
            ElseIf _quote.var_grate <> 0.06 Then
                ' Other growth rates compound directly with no separate reduction.
                Fund = Fund * ((1 + _quote.var_grate) ^ (1 / 12))
            Else
                If FillArray Then
                    _results.FundGrowthAnnual(iYear) = _results.FundGrowthAnnual(iYear) + Fund * (((1 + FundGrowthAnnual) ^ (1 / 12)) - 1)
                End If
                Fund = Fund * ((1 + FundGrowthAnnual) ^ (1 / 12))

                If FillArray Then
                    If iMon = 1 Or iMon Mod Min_Term = 1 Then
                        _results.FundRedInGrowth(iYear) = 0
                    End If
                    _results.FundRedInGrowth(iYear) = _results.FundRedInGrowth(iYear) + Fund * (1 - (GrowthReduction ^ (1 / 12)))
                End If
                Fund = Fund * (GrowthReduction ^ (1 / 12))
            End If

            ' Bonus of 5% of a positive fund at the end of each bonus month (policy years 10, 15
            ' and so on to 100).
            If IsBonusMonth(iMon) And Fund > 0 Then
                If FillArray And _quote.var_grate = 0.06 Then
                    _results.BonusInYear(iYear) = Fund * 0.05
                End If
                Fund = Fund * 1.05
            End If

            If FillArray Then
                ' ValueArray keeps the fund after each month; CalcTerm and PutFundAtDifferentRates
                ' read it.
                _results.ValueArray(iMon) = Fund
            End If
        Next iMon

        Return Fund

    End Function

    ''' <summary>
    ''' Projects from the start of YearCount to the end of the term, beginning from the fund stored
    ''' at the end of the year before and assuming argPremium is paid from this year on. Sums
    ''' assured are held at this year's values for all later months. Stores the fund at the end of
    ''' YearCount for the next year's solve.
    ''' </summary>
    Private Function FundValueIncr(ByVal argPremium As Double, _
                              ByVal argMonths As Integer, _
                              ByVal FillArray As Boolean, _
                              ByRef YearCount As Integer) As Double

        'initial premium
        'break if first year and term to 65 / term10

        Dim Fund As Double = 0
        Dim iMon As Integer
        Dim iYear As Integer
        Dim MonthFreq As Integer
        Dim UsefulRec As Integer

        Dim DeductionsCDB1 As Double
        Dim DeductionsCDB2 As Double
        Dim LFC1 As Double
        Dim sic2 As Double
        Dim Deductions As Double
        Dim PremPlusDeathBen As Double
        Dim PremPlusDeath As Double
        Dim iCLLive As Double
        Dim ICRate As Double
        Dim InvestmentReturn As Double

        ' First month of YearCount, e.g. year 3 starts at month 25.
        UsefulRec = (YearCount - 1) * Min_Term + 1

        ' YearEndFund(0) is the starting point for year 1; later entries are written by earlier
        ' calls in year order.
        Fund = _results.YearEndFund(YearCount - 1) + Fund            'Add last years funds to this years value
        MonthFreq = CInt(_quote.PaymentFrequency)

        For iMon = UsefulRec To argMonths 'end of pop and end of investigation time

            iYear = CInt(Int((iMon - 1) / 12) + 1)
            ' Records this month's payment and the allocation from the tranche rules, which rely
            ' on payments recorded for earlier years.
            _results.IncrPremiumArrayMth(iMon) = PremiumPaidInMonth(argPremium, iYear, YearCount, iMon, MonthFreq)
            _results.IncrAllocPremiumArray(iMon) = CalculateVVGAllocPremium(iMon, YearCount)

            If (iMon - 1) Mod 1 = 0 Then
                Fund = Fund - (policyfee(4) / 12) * (1.03 ^ (iYear - 1))
            End If
            If (iMon - 1) Mod MonthsPerPeriod = 0 Then
                ' 95% of the allocated premium enters the fund.
                Fund = Fund + ((0.95) * (_results.IncrAllocPremiumArray(iMon)))
            End If

            '------------------------------------------------------------------------
            ICRate = _rates.GetRate(Enumerators.RateType.wop, _quote.ANB_atPolicyAnn, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)
            InvestmentReturn = 0

            ' Waiver charge in payment months while life 1's attained age is at most 65.
            If PremiumNow(_quote.PaymentFrequency, iMon) = True Then
                If _quote.ANB_atPolicyAnn + (iYear - 1) <= Age_Stop_Indexing Then
                    InvestmentReturn = InvestmentReturn + (argPremium * ICRate)
                End If
            End If

            ' CDB charges use this year's CDB sums assured for every later month, with no
            ' stop-date test here.
            DeductionsCDB1 = _results.Life1.ChargeForCDBCover(iMon) * _results.Life1.SumAssCDB(YearCount) * 12
            DeductionsCDB2 = _results.Life2.ChargeForCDBCover(iMon) * _results.Life2.SumAssCDB(YearCount) * 12

            InvestmentReturn = InvestmentReturn + DeductionsCDB1 + DeductionsCDB2

            sic2 = 1 - (_results.Life2.ChargeForSICover(iMon) + _results.Life2.ChargeForLFCover(iMon))
            LFC1 = 1 - (_results.Life1.ChargeForSICover(iMon) + _results.Life1.ChargeForLFCover(iMon))

            PremPlusDeathBen = 0
            PremPlusDeath = 0
            Deductions = SharedFunctionality.MaxDouble(Fund, 0)

            If _results.Life1.SumAssLife(YearCount) + _results.Life2.SumAssLife(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssLife(YearCount) + _results.Life2.SumAssLife(YearCount))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssLife(YearCount) + _results.Life2.SumAssSI(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssLife(YearCount) + _results.Life2.SumAssSI(YearCount))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssLife(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * sic2
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life1.SumAssLife(YearCount)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(YearCount) + _results.Life2.SumAssLife(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssSI(YearCount) + _results.Life2.SumAssLife(YearCount))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(YearCount) + _results.Life2.SumAssSI(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssSI(YearCount) + _results.Life2.SumAssSI(YearCount))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * sic2
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life1.SumAssSI(YearCount)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life2.SumAssLife(YearCount) - Deductions > 0 Then
                iCLLive = LFC1 * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life2.SumAssLife(YearCount)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life2.SumAssSI(YearCount) - Deductions > 0 Then
                iCLLive = _results.Life2.ChargeForSICover(iMon) * LFC1
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life2.SumAssSI(YearCount)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            InvestmentReturn = InvestmentReturn + ((PremPlusDeathBen - PremPlusDeath * Deductions) / (1 - PremPlusDeath))

            If _quote.loadcheck = True Then        'percent loading add/charge
                InvestmentReturn = InvestmentReturn _
                    + PerMill(_quote.Benefit1.mvarloadlifemill, _quote.Benefit1.mvarloadlifemillyears, _results.Life1.SumAssLife(YearCount), _
                    _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadlifemillyears, _results.Life2.SumAssLife(YearCount), iYear, Deductions)
            End If

            '-------------------------------------------------

            Fund = Fund - InvestmentReturn

            If Fund <= 0 Then
                Fund = Fund * 1
            Else
                ' Plain monthly compounding at var_grate.
                Fund = Fund * ((1 + _quote.var_grate) ^ (1 / 12))
            End If

            If IsBonusMonth(iMon) And Fund > 0 Then
                Fund = Fund * 1.05
            End If

            If FillArray = True Then
                _results.ValueArray(iMon) = Fund
            End If

            ' At month 12 × YearCount the fund is saved as this year's year-end fund.
            If iMon / 12 = YearCount Then
                _results.YearEndFund(YearCount) = Fund
            End If

        Next iMon

        Return Fund

    End Function

    ''' <summary>
    ''' True in payment months: every month for monthly, months 1, 4, 7 for quarterly, 1, 7, 13 for
    ''' six-monthly and 1, 13, 25 for annual.
    ''' </summary>
    Private Function PremiumNow(ByRef Frequency As Enumerators.PaymentFrequencyType, ByRef Month As Integer) As Boolean

        If Frequency = Enumerators.PaymentFrequencyType.Monthly Then
            PremiumNow = True
        ElseIf Frequency = Enumerators.PaymentFrequencyType.Quarterly And (Month - 1) / 3 = Int((Month - 1) / 3) Then
            PremiumNow = True
        ElseIf Frequency = Enumerators.PaymentFrequencyType.SixMonthly And (Month - 1) / 6 = Int((Month - 1) / 6) Then
            PremiumNow = True
        ElseIf Frequency = Enumerators.PaymentFrequencyType.Annually And (Month - 1) / 12 = Int((Month - 1) / 12) Then
            PremiumNow = True
        Else
            PremiumNow = False
        End If

    End Function

    ''' <summary>
    ''' Full projection from month 1 using each year's premium from IncrPremiumArray and the tranche
    ''' allocation; it always fills ValueArray. Cost arrays are recorded only when argMonths equals
    ''' the original term in months and the rate is the 6% default.
    ''' </summary>
    Private Function FundValueIncrFinal(ByVal argMonths As Integer) As Double

        'this calculates final answer as well now

        'loop around and store figures and complete the final calculations
        Dim Fund As Double
        Dim iMon As Integer
        Dim iYear As Integer

        Dim ACRate As Double
        Dim DeductionsCDB1 As Double
        Dim DeductionsCDB2 As Double

        Dim LFC1 As Double
        Dim sic2 As Double
        Dim Deductions As Double
        Dim PremPlusDeathBen As Double
        Dim PremPlusDeath As Double
        Dim iCLLive As Double
        Dim InvestmentReturn As Double
        Dim FundGrowthAnnual As Double
        Dim GrowthReduction As Double

        'testing if this is the beginning, for use with renewal commission and the daily rates
        Dim BuildCostArray As Boolean

        'just checking if this is the start processing year or not
        If argMonths = _quote.mvarVVGOrigTerm * Min_Term Then BuildCostArray = True Else BuildCostArray = False

        Fund = 0
        Dim UsefulRec As Integer
        UsefulRec = 1

        Dim MonthFreq As Integer
        MonthFreq = CInt(_quote.PaymentFrequency)

        For iMon = UsefulRec To argMonths        'end of pop and end of investigation time
            iYear = CInt(Int((iMon - 1) / 12) + 1)
            _results.IncrAllocPremiumArrayFinal(iMon) = CalculateVVGAllocPremium(iMon, iYear)

            'initial and renewal costs for each year
            If BuildCostArray And _quote.var_grate = 0.06 Then
                ' Initial costs for years 1 to 5: the first month's initial commission × payments
                ' per year × 0.95, with code 1 giving 12 payments down to code 4 giving 1.
                If iYear <= 5 Then
                    If MonthFreq = 1 Then
                        _results.InitialPremCosts(iYear) = (_results.InitialCommMth(1) * 12) * 0.95
                    ElseIf MonthFreq = 2 Then
                        _results.InitialPremCosts(iYear) = (_results.InitialCommMth(1) * 4) * 0.95
                    ElseIf MonthFreq = 3 Then
                        _results.InitialPremCosts(iYear) = (_results.InitialCommMth(1) * 2) * 0.95
                    ElseIf MonthFreq = 4 Then
                        _results.InitialPremCosts(iYear) = (_results.InitialCommMth(1) * 1) * 0.95
                    End If
                Else : _results.InitialPremCosts(iYear) = 0
                End If

                'reset for each year
                If iMon = UsefulRec Or iMon Mod Min_Term = 1 Then
                    ' Yearly totals restart in the first month of each year.
                    _results.RenewalPremCosts(iYear) = 0
                    _results.FundRedInGrowth(iYear) = 0
                    _results.TotalRiskDeductions(iYear) = 0
                    _results.FundGrowthAnnual(iYear) = 0
                End If

                'take renewal costs out of a difference basis
                _results.RenewalPremCosts(iYear) = _results.RenewalPremCosts(iYear) + (_results.IncrPremiumArrayMth(iMon) - _results.InitialPremCosts(iYear) / 12 - (_results.IncrAllocPremiumArrayFinal(iMon) * 0.95))
            End If
            If (iMon - 1) Mod 1 = 0 Then
                Fund = Fund - (policyfee(4) / 12) * (1.03 ^ (iYear - 1))
                If BuildCostArray And _quote.var_grate = 0.06 Then
                    _results.PolicyFeeCosts(iYear) = (policyfee(4)) * 1.03 ^ (iYear - 1)
                End If
            End If

            If (iMon - 1) Mod MonthsPerPeriod = 0 Then
                Fund = Fund + 0.95 * (_results.IncrAllocPremiumArrayFinal(iMon))

                If BuildCostArray And _quote.var_grate = 0.06 Then
                    _results.BidOfferPremCosts(iYear) = 0
                End If
            End If

            ' Waiver charge on this year's premium while life 1 is at most 65.
            ACRate = _rates.GetRate(Enumerators.RateType.wop, _quote.ANB_atPolicyAnn, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)
            InvestmentReturn = 0

            If PremiumNow(_quote.PaymentFrequency, iMon) = True Then
                If _quote.ANB_atPolicyAnn + (iYear - 1) <= Age_Stop_Indexing Then
                    InvestmentReturn = InvestmentReturn + (_results.IncrPremiumArray(iYear) * ACRate)
                End If
            End If

            'All CDB premiums are paid at the beginning of iMonth and deducted from the investment return

            DeductionsCDB1 = _results.Life1.ChargeForCDBCover(iMon) * _results.Life1.SumAssCDB(iYear) * 12
            DeductionsCDB2 = _results.Life2.ChargeForCDBCover(iMon) * _results.Life2.SumAssCDB(iYear) * 12

            InvestmentReturn = InvestmentReturn + DeductionsCDB1 + DeductionsCDB2

            sic2 = 1 - (_results.Life2.ChargeForSICover(iMon) + _results.Life2.ChargeForLFCover(iMon))
            LFC1 = 1 - (_results.Life1.ChargeForSICover(iMon) + _results.Life1.ChargeForLFCover(iMon))

            PremPlusDeathBen = 0
            PremPlusDeath = 0
            Deductions = SharedFunctionality.MaxDouble(Fund, 0)

            If _results.Life1.SumAssLife(iYear) + _results.Life2.SumAssLife(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssLife(iYear) + _results.Life2.SumAssLife(iYear))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssLife(iYear) + _results.Life2.SumAssSI(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssLife(iYear) + _results.Life2.SumAssSI(iYear))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssLife(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForLFCover(iMon) * sic2
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life1.SumAssLife(iYear)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(iYear) + _results.Life2.SumAssLife(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssSI(iYear) + _results.Life2.SumAssLife(iYear))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(iYear) + _results.Life2.SumAssSI(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * _results.Life2.ChargeForSICover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * (_results.Life1.SumAssSI(iYear) + _results.Life2.SumAssSI(iYear))
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life1.SumAssSI(iYear) - Deductions > 0 Then
                iCLLive = _results.Life1.ChargeForSICover(iMon) * sic2
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life1.SumAssSI(iYear)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life2.SumAssLife(iYear) - Deductions > 0 Then
                iCLLive = LFC1 * _results.Life2.ChargeForLFCover(iMon)
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life2.SumAssLife(iYear)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            If _results.Life2.SumAssSI(iYear) - Deductions > 0 Then
                iCLLive = _results.Life2.ChargeForSICover(iMon) * LFC1
                PremPlusDeathBen = PremPlusDeathBen + iCLLive * _results.Life2.SumAssSI(iYear)
                PremPlusDeath = PremPlusDeath + iCLLive
            End If

            InvestmentReturn = InvestmentReturn + ((PremPlusDeathBen - PremPlusDeath * Deductions) / (1 - PremPlusDeath))

            If _quote.loadcheck = True Then        'percent loading add/charge
                InvestmentReturn = InvestmentReturn _
                    + PerMill(_quote.Benefit1.mvarloadlifemill, _quote.Benefit1.mvarloadlifemillyears, _results.Life1.SumAssLife(iYear), _
                    _quote.Benefit2.mvarloadlifemill, _quote.Benefit2.mvarloadlifemillyears, _results.Life2.SumAssLife(iYear), iYear, Deductions)
            End If

            '-------------------------------------------------
            'add to fund decreases here
            Fund = Fund - InvestmentReturn
            If BuildCostArray And _quote.var_grate = 0.06 Then
                'Take total risk deductions from the Fund Value
                _results.TotalRiskDeductions(iYear) = _results.TotalRiskDeductions(iYear) + InvestmentReturn
            End If

            '-------------------------------------
            'monthly growth of the fund, annual growth and reduction in growth

            If _quote.var_grate <> 0.06 Then
                _quote.var_grate = _quote.var_grate
            Else
                FundGrowthAnnual = ((1 + _quote.var_grate) / 0.985) - 1
                GrowthReduction = 0.985
            End If

            If Fund <= 0 Then
                Fund = Fund * 1
            ElseIf _quote.var_grate <> 0.06 Then
                Fund = Fund * ((1 + _quote.var_grate) ^ (1 / 12))
            Else
                If BuildCostArray Then
                    _results.FundGrowthAnnual(iYear) = _results.FundGrowthAnnual(iYear) + Fund * (((1 + FundGrowthAnnual) ^ (1 / 12)) - 1)
                End If
                Fund = Fund * ((1 + FundGrowthAnnual) ^ (1 / 12))
                If BuildCostArray Then
                    _results.FundRedInGrowth(iYear) = _results.FundRedInGrowth(iYear) + Fund * (1 - (GrowthReduction ^ (1 / 12)))
                End If
                Fund = Fund * (GrowthReduction ^ (1 / 12))
            End If

            If IsBonusMonth(iMon) And Fund > 0 Then
                If BuildCostArray And _quote.var_grate = 0.06 Then
                    _results.BonusInYear(iYear) = Fund * 0.05
                End If
                Fund = Fund * 1.05
            End If
            ' Always records the monthly fund, which PutFundAtDifferentRates reads for the yearly
            ' table.
            _results.ValueArray(iMon) = Fund

        Next iMon

        Return Fund

    End Function

    ''' <summary>
    ''' Each year's rise in premium is a tranche; row y of TrancheInfoHolder holds 1 the rise, 2 the
    ''' first-five-year rate, 3 the later rate, 4 rise × (3 − 2) for initial commission, 5 rise × (1
    ''' − 3) for renewal. Allocation to date adds each tranche at its first rate and, five years on,
    ''' lifts it to its later rate: 100 in year 1 at 0.45/0.96 allocates 45 in years 1 to 5 and 96
    ''' from year 6. The year argument only triggers the reset; the working year comes from Month.
    ''' </summary>
    Private Function CalculateVVGAllocPremium(ByRef Month As Integer, ByRef year As Integer) As Double

        'Works out the premium allocated to the fund in the month, tranche by tranche,
        'and keeps the initial and renewal commission figures up to date

        Dim TrancheCount As Integer
        Dim TrancheIndex As Integer

        Dim iYear As Integer

        iYear = CInt(Int((Month - 1) / 12) + 1)

        'if first iMonth of first iYear then reset things
        If Month = 1 And year = 1 Then
            'resize the arrays as well to the max potential amount required
            ReDim _results.TrancheInfoHolder(Max_Age, 5)
            ' Month 1 of year 1 resizes the tranche and commission arrays for up to 100 years,
            ' clearing figures from earlier runs.
            ReDim _results.AllocToDate(Max_Age)
            ReDim _results.InitialCommMth(Min_Term * Max_Age)
            ReDim _results.RenewalCommMth(Min_Term * Max_Age)
        End If

        'reset the total renewal allocation to zero
        If Month Mod Min_Term = 0 Or Month = 1 Then
            ' Renewal total restarts on month 1 and on each multiple of 12.
            _results.CumulativeRenewalIndxCases = 0
        End If

        CalculateVVGAllocPremium = 0

        ' Allocation happens only in payment months; other months return 0.
        If (Month - 1) Mod MonthsPerPeriod = 0 Then

            If iYear = 1 Then

                _results.TrancheInfoHolder(iYear, 1) = _results.IncrPremiumArrayMth(1)
                _results.TrancheInfoHolder(iYear, 2) = Five_YrTranch_Alloc(iYear - 1)
                _results.TrancheInfoHolder(iYear, 3) = TrancheBased_YR6_On_Alloc(iYear - 1)
                _results.TrancheInfoHolder(iYear, 4) = _results.IncrPremiumArrayMth(1) * (_results.TrancheInfoHolder(iYear, 3) - _results.TrancheInfoHolder(iYear, 2))
                _results.TrancheInfoHolder(iYear, 5) = _results.IncrPremiumArrayMth(1) * (1 - _results.TrancheInfoHolder(iYear, 3))

            ElseIf iYear > 1 Then
                ' Tranche size is the rise in the payment at the first month of this year over
                ' that of last year.
                _results.TrancheInfoHolder(iYear, 1) = _results.IncrPremiumArrayMth(1 + (iYear - 1) * Min_Term) - _results.IncrPremiumArrayMth(1 + (iYear - 2) * Min_Term)
                _results.TrancheInfoHolder(iYear, 2) = Five_YrTranch_Alloc(iYear - 1)
                _results.TrancheInfoHolder(iYear, 3) = TrancheBased_YR6_On_Alloc(iYear - 1)
                _results.TrancheInfoHolder(iYear, 4) = _results.TrancheInfoHolder(iYear, 1) * (_results.TrancheInfoHolder(iYear, 3) - _results.TrancheInfoHolder(iYear, 2))

                _results.TrancheInfoHolder(iYear, 5) = _results.TrancheInfoHolder(iYear, 1) * (1 - _results.TrancheInfoHolder(iYear, 3))

            End If

            If iYear = 1 Then
                _results.AllocToDate(iYear) = _results.TrancheInfoHolder(iYear, 1) * _results.TrancheInfoHolder(iYear, 2)
            ElseIf iYear < 6 Then
                _results.AllocToDate(iYear) = _results.AllocToDate(iYear - 1) + (_results.TrancheInfoHolder(iYear, 1) * _results.TrancheInfoHolder(iYear, 2))
            Else
                ' From year 6 the tranche started five years earlier moves from its
                ' first-five-year rate to its later rate.
                _results.AllocToDate(iYear) = _results.AllocToDate(iYear - 1) + (_results.TrancheInfoHolder(iYear, 1) * _results.TrancheInfoHolder(iYear, 2)) + (_results.TrancheInfoHolder(iYear - 5, 1) * (_results.TrancheInfoHolder(iYear - 5, 3) - _results.TrancheInfoHolder(iYear - 5, 2)))
            End If

            _results.CumulativeRenewalIndxCases = _results.CumulativeRenewalIndxCases + _results.TrancheInfoHolder(iYear, 5)

            _results.RenewalCommMth(Month) = _results.CumulativeRenewalIndxCases

            TrancheCount = SharedFunctionality.MinInteger(4, iYear)

            ' This month's initial commission adds the commission part of rows iYear down to iYear
            ' − min(4, iYear).
            For TrancheIndex = 0 To TrancheCount
                _results.InitialCommMth(Month) = _results.InitialCommMth(Month) + _results.TrancheInfoHolder(iYear - TrancheIndex, 4)
            Next TrancheIndex

            CalculateVVGAllocPremium = _results.AllocToDate(iYear)

        Else

            CalculateVVGAllocPremium = 0

        End If

    End Function

    ''' <summary>
    ''' Rate from year 6 on for a tranche starting Tranche_Start years in, banded by the older ANB
    ''' plus that offset: 0.97, 0.98, 0.99, 1.00 from 0, 40, 50, 60 when PartSurrs is "12", else
    ''' 0.95 to 0.98, and 0.99 at 100 or over; ANB 45 with offset 0 gives 0.96.
    ''' </summary>
    Private Function TrancheBased_YR6_On_Alloc(ByRef Tranche_Start As Integer) As Double

        Dim AnbAt6 As Integer
        AnbAt6 = SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn) + Tranche_Start

        Select Case PartSurrs
            Case CStr(Min_Term)

                Select Case AnbAt6
                    Case Is >= Max_Age
                        Return 0.99
                    Case Is >= Age_Stop_CDB
                        Return 1.0
                    Case Is >= 50
                        Return 0.99
                    Case Is >= 40
                        Return 0.98
                    Case Is >= 0
                        Return 0.97
                End Select
            Case Else
                Select Case AnbAt6
                    Case Is >= Max_Age
                        Return 0.99
                    Case Is >= Age_Stop_CDB
                        Return 0.98
                    Case Is >= 50
                        Return 0.97
                    Case Is >= 40
                        Return 0.96
                    Case Is >= 0
                        Return 0.95
                End Select

        End Select

    End Function

    ''' <summary>
    ''' Returns Premium in payment months for the frequency code and 0 otherwise: code 1 pays every
    ''' month, 2 every third, 3 every sixth, 4 every twelfth; any other code gives 0.
    ''' </summary>
    Private Function PremiumPaidInMonth(ByRef Premium As Double, ByRef Curr_Year As Integer, ByRef year As Integer, ByRef Month As Integer, ByRef Frequency As Integer) As Double
        Dim Payment As Double
        If Frequency = 1 Then
            Payment = Premium
        ElseIf Frequency = 2 Then
            If Int((Month - 1) / 3) = (Month - 1) / 3 Then
                Payment = Premium
            Else
                Payment = 0
            End If
        ElseIf Frequency = 3 Then
            If Int((Month - 1) / 6) = (Month - 1) / 6 Then
                Payment = Premium
            Else
                Payment = 0
            End If

        ElseIf Frequency = 4 Then
            If Int((Month - 1) / 12) = (Month - 1) / 12 Then
                Payment = Premium
            Else
                Payment = 0
            End If

        End If
        PremiumPaidInMonth = Payment
    End Function

    ''' <summary>
    ''' The loop index counts months although named iYear; attained age is the starting ANB plus
    ''' whole years elapsed. Rates are multiplied by 1 + loading / 100, so 0.0004 with a 50% loading
    ''' gives 0.0006. Option 1 charges life only, 2 and 4 SI and life, 3 uses the accident rate
    ''' minus the life rate for SI; other options leave the entries as they were.
    ''' </summary>
    Private Sub SetUpArray()

        'This routine sets up the monthly charge rates for the SI, life and CDB
        'cover of each life.

        Dim current_age As Integer
        Dim current_age2 As Integer
        Dim SIRate, LFRate, ACRate, CDbRate As Double
        Dim SIRate2, LFRate2, ACRate2, CDbRate2 As Double
        Dim msi1, msi2, msi3, msi4 As Double
        Dim iYear As Integer

        For iYear = 1 To Min_Term * _quote.Max_Term

            'get current age
            current_age = CInt(_quote.ANB_atPolicyAnn + Int((iYear - 1) / 12))

            ' SI charge is the SI rate times the chance of no life claim.
            SIRate = _rates.GetRate(Enumerators.RateType.SI, current_age, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1) _
                * (1 - _rates.GetRate(Enumerators.RateType.Life, current_age, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1))

            LFRate = _rates.GetRate(Enumerators.RateType.Life, current_age, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            ACRate = _rates.GetRate(Enumerators.RateType.Acc, current_age, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            CDbRate = _rates.GetRate(Enumerators.RateType.CDb, current_age, _quote.Client1.SmokerStatus, _quote.mvarLLDB1, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            msi1 = (ACRate - LFRate) * (1 + _quote.Benefit1.mvarloadsiper / 100)
            msi2 = LFRate * (1 + _quote.Benefit1.mvarloadlifeper / 100)
            SIRate = SIRate * (1 + _quote.Benefit1.mvarloadsiper / 100)
            LFRate = LFRate * (1 + _quote.Benefit1.mvarloadlifeper / 100)

            ' Occupation classes 3 and 4 also multiply by the extra loads from Rates; classes
            ' outside 1 to 4 keep the raw rate.
            If _quote.mvarCDBOccu1 = 1 Then
                CDbRate = CDbRate * (1 + _quote.Benefit1.mvarloadCDBper / 100)
            ElseIf _quote.mvarCDBOccu1 = 2 Then
                CDbRate = CDbRate * (1 + _quote.Benefit1.mvarloadCDBper / 100)
            ElseIf _quote.mvarCDBOccu1 = 3 Then
                CDbRate = CDbRate * (1 + _quote.Benefit1.mvarloadCDBper / 100) * Rates.CDB_OccCls3_Load
            ElseIf _quote.mvarCDBOccu1 = 4 Then
                CDbRate = CDbRate * (1 + _quote.Benefit1.mvarloadCDBper / 100) * Rates.CDB_OccCls4_Load
            End If

            If _quote.Client1.mvaropt = 3 Then
                _results.Life1.ChargeForSICover(iYear) = msi1
                _results.Life1.ChargeForLFCover(iYear) = msi2
            End If

            If _quote.Client1.mvaropt = 4 Then
                _results.Life1.ChargeForSICover(iYear) = SIRate
                _results.Life1.ChargeForLFCover(iYear) = LFRate
            End If

            If _quote.Client1.mvaropt = 2 Then
                _results.Life1.ChargeForSICover(iYear) = SIRate
                _results.Life1.ChargeForLFCover(iYear) = LFRate
            End If

            If _quote.Client1.mvaropt = 1 Then
                _results.Life1.ChargeForSICover(iYear) = 0
                _results.Life1.ChargeForLFCover(iYear) = LFRate
            End If

            ' CDB charge applies on the premium basis when the CDB flag is 1, on the both basis
            ' always, and on the sum-assured basis when a CDB amount was entered.
            If _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnPremium And _quote.mvarCDB1 = 1 Then
                _results.Life1.ChargeForCDBCover(iYear) = CDbRate
            ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth Or (_quote.Calcbasis = Enumerators.CalcBasisType.BasedOnSumAssured And _quote.mvarsaCDB1 <> 0) Then
                _results.Life1.ChargeForCDBCover(iYear) = CDbRate
            Else
                _results.Life1.ChargeForCDBCover(iYear) = 0
            End If

        Next

        For iYear = 1 To Min_Term * _quote.Max_Term

            current_age2 = CInt(_quote.ANB2_atPolicyAnn + Int((iYear - 1) / 12))        'current age 2

            SIRate2 = _rates.GetRate(Enumerators.RateType.SI, current_age2, _quote.Client2.SmokerStatus, _quote.mvarLLDB2, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1) _
                * (1 - _rates.GetRate(Enumerators.RateType.Life, current_age2, _quote.Client2.SmokerStatus, _quote.mvarLLDB2, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1))

            LFRate2 = _rates.GetRate(Enumerators.RateType.Life, current_age2, _quote.Client2.SmokerStatus, _quote.mvarLLDB2, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            ACRate2 = _rates.GetRate(Enumerators.RateType.Acc, current_age2, _quote.Client2.SmokerStatus, _quote.mvarLLDB2, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            CDbRate2 = _rates.GetRate(Enumerators.RateType.CDb, current_age2, _quote.Client2.SmokerStatus, _quote.mvarLLDB2, _quote.mvarwop, IndexationAmount, _quote.mvarloadwopper1)

            msi3 = (ACRate2 - LFRate2) * (1 + _quote.Benefit2.mvarloadsiper / 100)
            msi4 = LFRate2 * (1 + _quote.Benefit2.mvarloadlifeper / 100)
            SIRate2 = SIRate2 * (1 + _quote.Benefit2.mvarloadsiper / 100)
            LFRate2 = LFRate2 * (1 + _quote.Benefit2.mvarloadlifeper / 100)

            If _quote.mvarCDBOccu2 = 1 Then
                CDbRate2 = CDbRate2 * (1 + _quote.Benefit2.mvarloadCDBper / 100)
            ElseIf _quote.mvarCDBOccu2 = 2 Then
                CDbRate2 = CDbRate2 * (1 + _quote.Benefit2.mvarloadCDBper / 100)
            ElseIf _quote.mvarCDBOccu2 = 3 Then
                CDbRate2 = CDbRate2 * Rates.CDB_OccCls3_Load * (1 + _quote.Benefit2.mvarloadCDBper / 100)
            ElseIf _quote.mvarCDBOccu2 = 4 Then
                CDbRate2 = CDbRate2 * Rates.CDB_OccCls4_Load * (1 + _quote.Benefit2.mvarloadCDBper / 100)
            End If

            ' Without a second life its SI and life charges are zero, which removes every joint
            ' claim case from the fund routines.
            If _quote.mvarlifeind <> 0 Then

                If _quote.Client2.mvaropt = 3 Then
                    _results.Life2.ChargeForSICover(iYear) = msi3
                    _results.Life2.ChargeForLFCover(iYear) = msi4
                End If
                If _quote.Client2.mvaropt = 4 Then
                    _results.Life2.ChargeForSICover(iYear) = SIRate2
                    _results.Life2.ChargeForLFCover(iYear) = LFRate2
                End If
                If _quote.Client2.mvaropt = 2 Then
                    _results.Life2.ChargeForSICover(iYear) = SIRate2
                    _results.Life2.ChargeForLFCover(iYear) = LFRate2
                End If
                If _quote.Client2.mvaropt = 1 Then
                    _results.Life2.ChargeForSICover(iYear) = 0
                    _results.Life2.ChargeForLFCover(iYear) = LFRate2
                End If
            Else
                _results.Life2.ChargeForSICover(iYear) = 0
                _results.Life2.ChargeForLFCover(iYear) = 0
            End If

            If _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnPremium And _quote.mvarCDB2 = 1 Then
                _results.Life2.ChargeForCDBCover(iYear) = CDbRate2
            ElseIf _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnBoth Or (_quote.Calcbasis = Enumerators.CalcBasisType.BasedOnSumAssured And CDBsa2 <> 0) Then
                _results.Life2.ChargeForCDBCover(iYear) = CDbRate2
            Else
                _results.Life2.ChargeForCDBCover(iYear) = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Per-year sums assured for years 1 to the term: year 1 from the working fields, later years
    ''' indexed while the older life's attained age is at most 65, so older ANB 63 grows in years 2
    ''' and 3 and stays flat from year 4. CDB amounts index until each life's age 60 and are capped
    ''' at 2000.
    ''' </summary>
    Private Sub SumAss()

        Dim YearCount As Integer
        Dim yearcountVVG As Integer
        Dim MaxAge As Integer

        YearCount = CInt(_quote.TermInMonths / 12)
        MaxAge = SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn)

        For yearcountVVG = 1 To YearCount

            If yearcountVVG = 1 Then
                _results.Life1.SumAssSI(yearcountVVG) = SumAssured
                _results.Life2.SumAssSI(yearcountVVG) = SumAssured2
                _results.Life1.SumAssLife(yearcountVVG) = SumAssuredLife
                _results.Life2.SumAssLife(yearcountVVG) = SumAssuredLife2

                ' Option-2 life cover is fixed at minlife here as in FundValue.
                If _quote.Client1.mvaropt = 2 Then _results.Life1.SumAssLife(yearcountVVG) = minlife
                If _quote.Client2.mvaropt = 2 And _quote.mvarlifeind <> 0 Then _results.Life2.SumAssLife(yearcountVVG) = minlife
            Else
                'no indexation after 65 so need to stop increases here
                If (yearcountVVG + MaxAge) - 1 <= Age_Stop_Indexing Then
                    _results.Life1.SumAssSI(yearcountVVG) = _results.Life1.SumAssSI(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssSI(yearcountVVG) = _results.Life2.SumAssSI(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life1.SumAssLife(yearcountVVG) = _results.Life1.SumAssLife(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssLife(yearcountVVG) = _results.Life2.SumAssLife(yearcountVVG - 1) * (1 + IndexationAmount)
                Else
                    _results.Life1.SumAssSI(yearcountVVG) = _results.Life1.SumAssSI(yearcountVVG - 1)
                    _results.Life2.SumAssSI(yearcountVVG) = _results.Life2.SumAssSI(yearcountVVG - 1)
                    _results.Life1.SumAssLife(yearcountVVG) = _results.Life1.SumAssLife(yearcountVVG - 1)
                    _results.Life2.SumAssLife(yearcountVVG) = _results.Life2.SumAssLife(yearcountVVG - 1)
                End If
            End If

            'SICDB here
            If yearcountVVG = 1 Then
                _results.Life1.SumAssCDB(yearcountVVG) = SumAssuredCDB
            Else
                If (yearcountVVG + _quote.ANB_atPolicyAnn) - 1 <= Age_Stop_CDB Then                    'just to set the increases to stop at 60 for cdb
                    _results.Life1.SumAssCDB(yearcountVVG) = _results.Life1.SumAssCDB(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life1.SumAssCDB(yearcountVVG) = SharedFunctionality.MinDouble(_results.Life1.SumAssCDB(yearcountVVG), Max_CDB_SA)
                Else
                    _results.Life1.SumAssCDB(yearcountVVG) = _results.Life1.SumAssCDB(yearcountVVG - 1)
                End If
            End If
            If yearcountVVG = 1 Then
                _results.Life2.SumAssCDB(yearcountVVG) = SumAssuredCDB2
            Else
                If (yearcountVVG + _quote.ANB2_atPolicyAnn) - 1 <= Age_Stop_CDB Then
                    _results.Life2.SumAssCDB(yearcountVVG) = _results.Life2.SumAssCDB(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssCDB(yearcountVVG) = SharedFunctionality.MinDouble(_results.Life2.SumAssCDB(yearcountVVG), Max_CDB_SA)
                Else
                    _results.Life2.SumAssCDB(yearcountVVG) = _results.Life2.SumAssCDB(yearcountVVG - 1)
                End If
            End If
        Next yearcountVVG
    End Sub

    ''' <summary>
    ''' Same as SumAss but starting from the indexed final sums assured for the extra period; past a
    ''' life's CDB stop age nothing is written for the year, so those entries keep what earlier runs
    ''' stored.
    ''' </summary>
    Private Sub SumAssExtra()

        Dim YearCount As Integer
        Dim yearcountVVG As Integer
        Dim MaxAge As Integer

        YearCount = CInt(_quote.TermInMonths / 12)
        MaxAge = SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn)

        For yearcountVVG = 1 To YearCount

            If yearcountVVG = 1 Then
                _results.Life1.SumAssSI(yearcountVVG) = SumAssuredFinal
                _results.Life2.SumAssSI(yearcountVVG) = SumAssuredFinal2
                _results.Life1.SumAssLife(yearcountVVG) = SumAssuredLifeFinal
                _results.Life2.SumAssLife(yearcountVVG) = SumAssuredLifeFinal2
            Else
                'no indexation after 65 so need to stop increases here
                If (yearcountVVG + MaxAge) - 1 <= Age_Stop_Indexing Then
                    _results.Life1.SumAssSI(yearcountVVG) = _results.Life1.SumAssSI(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssSI(yearcountVVG) = _results.Life2.SumAssSI(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life1.SumAssLife(yearcountVVG) = _results.Life1.SumAssLife(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssLife(yearcountVVG) = _results.Life2.SumAssLife(yearcountVVG - 1) * (1 + IndexationAmount)
                Else
                    _results.Life1.SumAssSI(yearcountVVG) = _results.Life1.SumAssSI(yearcountVVG - 1)
                    _results.Life2.SumAssSI(yearcountVVG) = _results.Life2.SumAssSI(yearcountVVG - 1)
                    _results.Life1.SumAssLife(yearcountVVG) = _results.Life1.SumAssLife(yearcountVVG - 1)
                    _results.Life2.SumAssLife(yearcountVVG) = _results.Life2.SumAssLife(yearcountVVG - 1)
                End If
            End If

            'SICDB here
            If yearcountVVG = 1 Then
                _results.Life1.SumAssCDB(yearcountVVG) = SumAssuredCDBFinal
            Else
                If (yearcountVVG + _quote.ANB_atPolicyAnn) - 1 <= Age_Stop_CDB Then          'just to set the increases to stop at 60 for cdb
                    _results.Life1.SumAssCDB(yearcountVVG) = _results.Life1.SumAssCDB(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life1.SumAssCDB(yearcountVVG) = SharedFunctionality.MinDouble(_results.Life1.SumAssCDB(yearcountVVG), Max_CDB_SA)
                End If
            End If
            If yearcountVVG = 1 Then
                _results.Life2.SumAssCDB(yearcountVVG) = SumAssuredCDBFinal2
            Else
                If (yearcountVVG + _quote.ANB2_atPolicyAnn) - 1 <= Age_Stop_CDB Then
                    _results.Life2.SumAssCDB(yearcountVVG) = _results.Life2.SumAssCDB(yearcountVVG - 1) * (1 + IndexationAmount)
                    _results.Life2.SumAssCDB(yearcountVVG) = SharedFunctionality.MinDouble(_results.Life2.SumAssCDB(yearcountVVG), Max_CDB_SA)
                End If
            End If
        Next yearcountVVG
    End Sub

    ''' <summary>
    ''' Bands by the older ANB: 0.95, 0.96, 0.97, 0.98 from ANB 0, 40, 50, 60 (0.97 to 1.00 when
    ''' PartSurrs is "12") and 0.99 at 100 or over, so ANB 45 gives 0.96; the initial 1 is replaced
    ''' once a band is chosen.
    ''' </summary>
    Public Sub SetUpAllocArray()

        ' the purpose of this routine is to set up the premium allocation rate

        Dim AnbAt6 As Integer
        Dim AllocRate As Double
        AnbAt6 = SharedFunctionality.MaxInteger(_quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn)

        'PremiumAllocationRate = percentage of premium allocated to the plan
        PremiumAllocationRate = 1

        Select Case PartSurrs
            Case CStr(Min_Term)

                Select Case AnbAt6
                    Case Is >= Max_Age
                        AllocRate = 0.99
                    Case Is >= Age_Stop_CDB
                        AllocRate = 1.0
                    Case Is >= 50
                        AllocRate = 0.99
                    Case Is >= 40
                        AllocRate = 0.98
                    Case Is >= 0
                        AllocRate = 0.97
                End Select
            Case Else
                Select Case AnbAt6
                    Case Is >= Max_Age
                        AllocRate = 0.99
                    Case Is >= Age_Stop_CDB
                        AllocRate = 0.98
                    Case Is >= 50
                        AllocRate = 0.97
                    Case Is >= 40
                        AllocRate = 0.96
                    Case Is >= 0
                        AllocRate = 0.95
                End Select
        End Select

        PremiumAllocationRate = AllocRate
    End Sub

    ''' <summary>
    ''' Final projection and output stage: builds the monthly premium schedule, projects the fund at
    ''' four growth rates into FundArrayRate, fills cumulative premiums and sums assured for each
    ''' year, runs the extra-period calculation, sets the reported premiums and sums assured, and
    ''' copies yearly cost records into the output arrays.
    ''' </summary>
    Private Sub PutFundAtDifferentRates()

        Dim policyYear As Integer
        Dim OutputfundFinal As Double
        Dim iMonth As Integer

        ' Final term in years after any CalcTerm change.
        TermFinal = term(2)

        For iMonth = 1 To Min_Term * _quote.Max_Term

            ' The loading period for the month (1, 2 or 0) picks which premium applies; the years
            ' are wrapped in parentheses, which passes copies, so PerMillCheck's defaulting does
            ' not change the quote.
            _quote.MillCheck = PerMillCheck(_quote.Benefit1.mvarloadlifemill, _quote.Benefit2.mvarloadlifemill, (_quote.Benefit1.mvarloadlifemillyears), (_quote.Benefit2.mvarloadlifemillyears), iMonth)

            If _quote.MillCheck = 1 Then
                _quote(iMonth) = NetPremium
            ElseIf _quote.MillCheck = 2 Then
                _quote(iMonth) = NetPremium2
            Else
                _quote(iMonth) = PercentLoadPrem
            End If

        Next iMonth

        Dim GrowthRateIndex As Integer

        'loop through each growth rate and store the fund values for each year

        For GrowthRateIndex = 0 To 3

            ' var_grate is set per rate; cost records are taken only when the rate equals the 6%
            ' default.
            _quote.var_grate = GrowthRates.GetGrowthRate(GrowthRateIndex).Value / 100

            _quote.projectcheck = True            'this should make the program project the prem

            If IsIndexation Then
                ' Indexed cases reproject with the yearly premiums; level cases run FundValue over
                ' the maximum term with FillArray on.
                OutputfundFinal = FundValueIncrFinal(_quote.TermInMonths)
            Else
                OutputfundFinal = _
                    FundValue(NetPremium, SumAssured, SumAssured2, SumAssuredLife, _
                    SumAssuredLife2, Min_Term * _quote.Max_Term, True, SumAssuredCDB, SumAssuredCDB2)
            End If

            For policyYear = 1 To term(2)
                If policyYear > 0 Then
                    ' Fund at each policy year end (month 12 × year), floored at zero.
                    _results.FundArrayRate(GrowthRateIndex)(policyYear) = SharedFunctionality.MaxDouble(_results.ValueArray(Min_Term * policyYear), 0)
                Else
                    _results.FundArrayRate(GrowthRateIndex)(policyYear) = 0
                End If
            Next policyYear

        Next GrowthRateIndex

        Dim paymentsPerYear As Integer

        ' Payment count from the frequency code, using the same 1 to 4 tests as
        ' PremiumPaidInMonth.
        paymentsPerYear = CalcPremiumsPerYear(CInt(_quote.PaymentFrequency))

        For policyYear = 1 To term(2)
            If IsIndexation Then
                If policyYear = 1 Then
                    ' Indexed: cumulative premium adds each year's payment × payments per year, so
                    ' 50 monthly then 51.50 gives 600 then 1218.
                    _results(policyYear) = _results.IncrPremiumArray(1) * paymentsPerYear
                    _results.PeriodPrem(policyYear) = _results.IncrPremiumArray(1)
                Else
                    _results(policyYear) = _results(policyYear - 1) + ((_results.IncrPremiumArray(policyYear) * paymentsPerYear))
                    _results.PeriodPrem(policyYear) = _results.IncrPremiumArray(policyYear)
                End If

            Else
                ' Level: SumPremiums grows the schedule entry numbered policyYear by the
                ' indexation rate up to age 65 and sums to this year.
                _results(policyYear) = SumPremiums(_quote(policyYear), CInt(_quote.PaymentFrequency), policyYear, IndexationAmount, _quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn, Age_Stop_Indexing)
                _results.PeriodPrem(policyYear) = _quote(1)
            End If
        Next policyYear

        For policyYear = 1 To term(2)
            If IsIndexation Then
                ' Indexed cases report the largest of each year's grid sums assured; level cases
                ' the largest input sum assured indexed up to age 65.
                _results.SumAssuredOutPut(policyYear) = SumOutPutIncr(SumAssured, SumAssuredLife, SumAssured2, SumAssuredLife2, policyYear)
            Else
                _results.SumAssuredOutPut(policyYear) = SumOutPut(SumAssured, SumAssuredLife, SumAssured2, SumAssuredLife2, policyYear, IndexationAmount, _quote.ANB_atPolicyAnn, _quote.ANB2_atPolicyAnn, Age_Stop_Indexing)
            End If

        Next policyYear

        'EXTRAPREM calcs in here

        If term(2) >= Min_Term Then

            ' The extra calculation uses its own premiums and sums assured, so the monthly
            ' schedule is switched off.
            _quote.projectcheck = False            'final sequence figures
            ' Needs a term of at least 12 years; it changes ages, fees, loadings and charge
            ' arrays, so it runs after the projections.
            ExtraPrem = ExtraCalc()
            If Int(ExtraPrem) <> ExtraPrem Then
                ExtraPrem = Round_Up(ExtraPrem, 2)
            End If
        Else
            ExtraPrem = 0
        End If

        ' Reported premium: the solved unloaded premium on the sum-assured basis, otherwise the
        ' input premium.
        If _quote.Calcbasis = Enumerators.CalcBasisType.BasedOnSumAssured Then
            Outprem = PremLessLoading
        Else
            Outprem = monprem
        End If

        LoadedPrem = NetPremium
        TenYearPrem = ExtraPrem

        Lifesa1 = SumAssuredLife
        Sisa1 = SumAssured
        Lifesa2 = SumAssuredLife2
        Sisa2 = SumAssured2

        _results.Life1.CDBsaOut = SumAssuredCDB
        _results.Life2.CDBsaOut = SumAssuredCDB2

        ' LLDB amount equals the SI sum assured when LLDB is selected.
        If _quote.mvarLLDB1 = 0 Then
            _results.Life1.LLDBsaOut = 0
        Else
            _results.Life1.LLDBsaOut = SumAssured
        End If
        If _quote.mvarLLDB2 = 0 Then
            _results.Life2.LLDBsaOut = 0
        Else
            _results.Life2.LLDBsaOut = SumAssured2
        End If

        TermYears = TermFinal

        ' Copies the yearly cost records into the arrays that the cost properties read, for years
        ' 1 to the final term.
        For iYear As Integer = 1 To TermFinal
            _results.InitialVVGPremCosts(iYear) = _results.InitialPremCosts(iYear)
            _results.RenewalVVGPremCosts(iYear) = _results.RenewalPremCosts(iYear)
            _results.BidOfferVVGPremCosts(iYear) = _results.BidOfferPremCosts(iYear)
            _results.PolicyFeeVVGCosts(iYear) = _results.PolicyFeeCosts(iYear)
            _results.TotalVVGRiskDeductions(iYear) = _results.TotalRiskDeductions(iYear)
            _results.BonusVVGInYear(iYear) = _results.BonusInYear(iYear)
            _results.FundVVGGrowthAnnual(iYear) = _results.FundGrowthAnnual(iYear)
            _results.FundVVGRedInGrowth(iYear) = _results.FundRedInGrowth(iYear)
        Next iYear

    End Sub

    ''' <summary>
    ''' Payments per year: code 1 gives 12, 2 gives 4, 3 gives 2 and anything else 1.
    ''' </summary>
    Private Function CalcPremiumsPerYear(ByRef Freq As Integer) As Integer
        If Freq = 1 Then
            CalcPremiumsPerYear = 12
        ElseIf Freq = 2 Then
            CalcPremiumsPerYear = 4
        ElseIf Freq = 3 Then
            CalcPremiumsPerYear = 2
        Else
            CalcPremiumsPerYear = 1
        End If
    End Function

    ''' <summary>
    ''' Fund at the end of year iYear for growth rate index igrowth, as stored by
    ''' PutFundAtDifferentRates with negatives shown as 0.
    ''' </summary>
    Public Function GetFundValues(ByRef iYear As Integer, ByRef igrowth As Integer) As Double
        Return _results.FundArrayRate(igrowth)(iYear)
    End Function

    ''' <summary>
    ''' Same figure as GetFundValues, since no surrender penalty is applied.
    ''' </summary>
    Public Function GetSurrValues(ByRef iYear As Integer, ByRef igrowth As Integer) As Double

        GetSurrValues = _results.FundArrayRate(igrowth)(iYear)

    End Function

    ''' <summary>
    ''' Cumulative premiums to the end of iYear.
    ''' </summary>
    Public Function GetTotPrems(ByRef iYear As Integer) As Double
        Return _results(iYear)
    End Function

    ''' <summary>
    ''' Largest sum assured for iYear.
    ''' </summary>
    Public Function GetSumAssured(ByRef iYear As Integer) As Double
        Return _results.SumAssuredOutPut(iYear)

    End Function

    ''' <summary>
    ''' Projects the fund over the maximum term at this premium and takes the last month with a
    ''' positive fund as the supported term, cut to whole years and raised to 12 years if shorter;
    ''' last positive month 151 gives 12 years (144 months), month 100 gives 8 years, raised to 12
    ''' with MinTermCheck set.
    ''' </summary>
    Private Sub CalcTerm(ByRef Premium As Double)
        'Determine the latest month during the term when the fund can be supported.

        Dim FundCheck As Double
        Dim ForcedSurrenderValue As Integer
        Dim RestartMonth As Integer
        Dim iMonth As Integer

        FundCheck = FundValue(Premium, SumAssured, SumAssured2, SumAssuredLife, SumAssuredLife2, Min_Term * _quote.Max_Term, True, SumAssuredCDB, SumAssuredCDB2)

        ForcedSurrenderValue = 0
        RestartMonth = 0
        ' Scans to the start of the final year; a fund that turns positive again after month 60
        ' marks a restart, and the scan stops at a later month where the fund is below minus the
        ' yearly policy fee.
        For iMonth = 1 To ((_quote.Max_Term - 1) * Min_Term)
            If _results.ValueArray(iMonth) < 0 And iMonth > RestartMonth And RestartMonth <> 0 And _results.ValueArray(iMonth) < policyfee(4) * (-1) Then
                Exit For
            End If
            If _results.ValueArray(iMonth) > 0 Then
                ForcedSurrenderValue = iMonth
                If _results.ValueArray(iMonth - 1) < 0 And iMonth > Age_Stop_CDB Then
                    RestartMonth = iMonth
                End If
            End If
        Next

        ' Reaching the final year of the maximum term means the premium carries the fund for life;
        ' callers then report a minimum premium instead of a longer term.
        If (ForcedSurrenderValue >= Min_Term * (_quote.Max_Term - 1)) Then
            WOLbothCheck = True
        Else
            WOLbothCheck = False
        End If

        _quote.TermInMonths = ForcedSurrenderValue
        term(2) = CInt(Int(_quote.TermInMonths / 12))
        _quote.TermInMonths = (term(2) * Min_Term)
        ' Always 0 here, since TermInMonths is a whole number of years.
        term(1) = _quote.TermInMonths Mod Min_Term
        term(0) = 0

        If term(2) < Min_Term Then
            MinTermCheck = True
            term(2) = Min_Term
            _quote.TermInMonths = 144
        End If

    End Sub

    ''' <summary>
    ''' True when Month / 12 equals one of BonusYears(0..18), i.e. months 120, 180 and so on to
    ''' 1200.
    ''' </summary>
    Private Function IsBonusMonth(ByRef Month As Integer) As Boolean
        Dim x As Integer
        IsBonusMonth = False

        For x = 0 To 18
            If Month / 12 = BonusYears(x) Then IsBonusMonth = True
        Next x

    End Function

    ''' <summary>
    ''' Returns the larger of the current premium and the minimum for the frequency: 30 monthly, 90
    ''' quarterly, 180 six-monthly, 360 annually; an unlisted frequency returns 0.
    ''' </summary>
    Private Function MinimumPremiumCheck(ByRef minpremium As Integer, ByRef currprem As Double, ByRef Freq As Enumerators.PaymentFrequencyType) As Double


        Select Case Freq
            Case Enumerators.PaymentFrequencyType.Monthly
                If minpremium > currprem Then
                    MinimumPremiumCheck = minpremium
                Else : MinimumPremiumCheck = currprem
                End If
            Case Enumerators.PaymentFrequencyType.Quarterly
                If minpremium * 3 > currprem Then
                    MinimumPremiumCheck = minpremium * 3
                Else : MinimumPremiumCheck = currprem
                End If
            Case Enumerators.PaymentFrequencyType.SixMonthly
                If minpremium * 6 > currprem Then
                    MinimumPremiumCheck = minpremium * 6
                Else : MinimumPremiumCheck = currprem
                End If
            Case Enumerators.PaymentFrequencyType.Annually
                If minpremium * Min_Term > currprem Then
                    MinimumPremiumCheck = minpremium * Min_Term
                Else : MinimumPremiumCheck = currprem
                End If
        End Select

    End Function

    ''' <summary>
    ''' Number of months at the first-year allocation rate: always 60, whatever the premium or
    ''' frequency.
    ''' </summary>
    Private Function NAP(ByRef Premium As Double, ByRef Frequency As Double) As Double
        'default number of months is 60
        NAP = 60

    End Function

    ''' <summary>
    ''' Rounds up by truncating and adding one unit: 12.341 → 1234.1 → 1235 → 12.35. A value already
    ''' exact gains a unit (40 → 40.01), so callers test for fractions first.
    ''' </summary>
    Private Function Round_Up(ByVal Number As Double, ByVal NumPlaces As Integer) As Double
        Dim Temp_Num As Double

        ' Multiply the number by 10 raised to the number of decimal
        ' places the answer is to be rounded off to.
        Temp_Num = Number * System.Math.Pow(10, CDbl(NumPlaces))

        ' Round the number up.
        Temp_Num = Fix(Temp_Num) + 1

        ' Divide by 10 raised to the number of decimal places.
        Temp_Num = Temp_Num / (System.Math.Pow(10, CDbl(NumPlaces)))

        Return Temp_Num
    End Function

    ''' <summary>
    ''' Each calculator owns its own rates, results and quote objects, so Premium10's second
    ''' instance shares no state with this one.
    ''' </summary>
    Public Sub New()
        _rates = New Rates
        _results = New Results
        _quote = New Quote
    End Sub

    ''' <summary>
    ''' Premium for the 10-year extra period after the term. It changes this object's ages, fees,
    ''' loadings and charge arrays through NewVarsCalc, so it belongs at the end of a run.
    ''' Non-indexed cases, and indexed cases already past 65, get a level premium; other indexed
    ''' cases get yearly premiums.
    ''' </summary>
    Public Function ExtraCalc() As Double

        Dim ExtraInquire As Boolean

        '-------------------

        ExtraInquire = Extraind()              'Is a full extra calc possible

        If IsIndexation = True Then
            ' Keeps option-2 life cover at its indexed value instead of resetting it to minlife in
            ' FundValue.
            ExtraCalcLive = True
        End If

        If ExtraInquire = False Then           'No Extra Determinable
            ExtraCalc = 0

        Else                                   'extra estimate
            NewVarsCalc()                      'Determine new base ages, sisa etc for extra calc

            If IsIndexation = False Or TermToSixtyFive() <= 0 Then
                ' Upper guess: total final sums assured / 3 × months per period / 120.
                ExtraCalc = InterpolateFundValuesExtra(0, (SumAssuredFinal + SumAssuredFinal2 + SumAssuredLifeFinal + SumAssuredLifeFinal2) / 3 * MonthsPerPeriod / 120)          'INTERPOLATE THE FUND FOR THE EXTRAS
            Else
                SumAssExtra()            'match the sums assured for the extra with the sums assured of the basic
                'INTERPOLATE THE FUND FOR THE EXTRAS
                ExtraCalc = InterpolateFundValuesIncr()
            End If

        End If

    End Function

    ''' <summary>
    ''' An extra period is possible only if the term ends by age 89, measured as term years plus the
    ''' older completed age: 25 + 60 = 85 is True; whole of life counts as 100 and is always False.
    ''' </summary>
    Public Function Extraind() As Boolean

        Dim temp As Integer

        If _quote.mvarwol <> 1 Then
            temp = term(2) + SharedFunctionality.MaxInteger(age(2), age2(2))
        Else
            temp = Max_Age
        End If

        If temp <= 89 Then
            Extraind = True
        Else
            Extraind = False
        End If

    End Function

    ''' <summary>
    ''' Cumulative premiums to the end of year year. Each year adds the yearly premium grown
    ''' by Inflation, rounded to 2 places. The growth stops after max = age_stop - (older ANB - 1)
    ''' years. Example: 50 a month at 3% with ANBs 40 and 38 gives max = 26, and 600 + 618 = 1218
    ''' after two years.
    ''' </summary>
    Public Function SumPremiums(ByRef Premium As Double, ByRef Frequency As Integer, ByRef year As Integer, ByRef Inflation As Double, ByRef age1 As Integer, ByRef age2 As Integer, ByRef age_stop As Double) As Double

        'This function calculates the sum of this years premium and all previous years (inflation inflated) premiums

        Dim i As Integer
        Dim max As Integer
        Dim Sum As Double
        ' max counts the indexed years; after it each year repeats the last indexed yearly
        ' premium, and frequency codes outside 1 to 4 add nothing.
        max = CInt(age_stop - SharedFunctionality.MaxInteger(age1 - 1, age2 - 1))
        Sum = 0

        For i = 1 To year
            If Frequency = 1 Then                       'Monthly Premiums
                If i <= max Then
                    Sum = Sum + System.Math.Round(Premium * 12 * (1 + Inflation) ^ (i - 1), 2)
                Else
                    Sum = Sum + System.Math.Round(Premium * 12 * (1 + Inflation) ^ (max - 1), 2)
                End If
            ElseIf Frequency = 2 Then              'Quarterly Premiums
                If i <= max Then
                    Sum = Sum + System.Math.Round(Premium * 4 * (1 + Inflation) ^ (i - 1), 2)
                Else
                    Sum = Sum + System.Math.Round(Premium * 4 * (1 + Inflation) ^ (max - 1), 2)
                End If
            ElseIf Frequency = 3 Then              'Six Monthly Premiums
                If i <= max Then
                    Sum = Sum + System.Math.Round(Premium * 2 * (1 + Inflation) ^ (i - 1), 2)
                Else
                    Sum = Sum + System.Math.Round(Premium * 2 * (1 + Inflation) ^ (max - 1), 2)
                End If
            ElseIf Frequency = 4 Then              'Annual Premiums
                If i <= max Then
                    Sum = Sum + System.Math.Round(Premium * (1 + Inflation) ^ (i - 1), 2)
                Else
                    Sum = Sum + System.Math.Round(Premium * (1 + Inflation) ^ (max - 1), 2)
                End If
            End If
        Next i

        SumPremiums = Sum

    End Function


    ''' <summary>
    ''' Largest of the four starting sums assured, indexed by Inflation for up to max years and
    ''' rounded to 2 places, so 100000 at 3% gives 106090 in year 3.
    ''' </summary>
    Public Function SumOutPut(ByRef sasi1 As Double, ByRef salf1 As Double, ByRef sasi2 As Double, ByRef salf2 As Double, ByRef year As Integer, ByRef Inflation As Double, ByRef age1 As Integer, ByRef age2 As Integer, ByRef age_stop As Double) As Double

        'This function calculates the sum assured of this year inflated from the largest starting sum assured
        Dim max As Integer
        Dim answer As Double
        Dim max_sasi As Double

        max = CInt(age_stop - SharedFunctionality.MaxInteger(age1 - 1, age2 - 1))
        max_sasi = SharedFunctionality.MaxDouble(SharedFunctionality.MaxDouble(sasi1, sasi2), SharedFunctionality.MaxDouble(salf1, salf2))
        answer = 0

        If year <= max Then
            answer = System.Math.Round(max_sasi * (1 + Inflation) ^ (year - 1), 2)
        Else
            answer = System.Math.Round(max_sasi * (1 + Inflation) ^ (max - 1), 2)
        End If

        SumOutPut = answer
    End Function

    ''' <summary>
    ''' Reads the grids filled at the end of Calculate for this year, so it depends on that copy
    ''' having run.
    ''' </summary>
    Public Function SumOutPutIncr(ByRef First As Double, ByRef Second As Double, ByRef Third As Double, ByRef Fourth As Double, ByRef year As Integer) As Double

        'This function returns the largest sum assured of the year
        Dim answer As Double
        Dim max_sasi1 As Double
        Dim max_sasi2 As Double

        answer = 0
        max_sasi1 = SharedFunctionality.MaxDouble(_results.Life1(year), _results.Life1.GridLifeSA(year))
        max_sasi2 = SharedFunctionality.MaxDouble(_results.Life2(year), _results.Life2.GridLifeSA(year))
        answer = SharedFunctionality.MaxDouble(max_sasi1, max_sasi2)
        SumOutPutIncr = answer
    End Function

    Private Sub NewVarsCalc()

        'This routine calculates all the new variables needed when
        'performing the extra calculation

        Dim IndexYears As Integer
        Dim Cap_CDB As Integer
        Dim Cap_CDB2 As Integer

        'First Adjust Sums Assured by inflation

        IndexYears = SharedFunctionality.MaxInteger(Age_Stop_Indexing - SharedFunctionality.MaxInteger(age(2), age2(2)) - 1, 0)
        ' Indexed years: 65 minus the older completed age minus 1, floored at 0, replaced by the
        ' full term when that exceeds term − 1; age 50 with a 20-year term gives 14, a factor of
        ' 1.03^14 ≈ 1.5126.
        If IndexYears > term(2) - 1 Then IndexYears = term(2)
        SumAssuredFinal = SumAssured * (1 + IndexationAmount) ^ IndexYears
        SumAssuredFinal2 = SumAssured2 * (1 + IndexationAmount) ^ IndexYears
        ' Option-2 life cover is reset to minlife on the working fields themselves before
        ' indexing.
        If _quote.Client1.mvaropt = 2 Then SumAssuredLife = minlife
        If _quote.Client2.mvaropt = 2 Then SumAssuredLife2 = minlife
        SumAssuredLifeFinal = SumAssuredLife * (1 + IndexationAmount) ^ IndexYears
        SumAssuredLifeFinal2 = SumAssuredLife2 * (1 + IndexationAmount) ^ IndexYears

        'Second, adjust CDB Sum Assured By Inflation, capped at age 60

        Cap_CDB = SharedFunctionality.MaxInteger(Age_Stop_CDB - age(2) - 1, 0)
        ' CDB indexing runs up to each life's age 60 with the same term limit, and the result is
        ' capped at 2000.
        Cap_CDB2 = SharedFunctionality.MaxInteger(Age_Stop_CDB - age2(2) - 1, 0)
        If Cap_CDB > term(2) - 1 Then Cap_CDB = term(2)
        If Cap_CDB2 > term(2) - 1 Then Cap_CDB2 = term(2)
        SumAssuredCDBFinal = SharedFunctionality.MinDouble(SumAssuredCDB * (1 + IndexationAmount) ^ Cap_CDB, Max_CDB_SA)
        SumAssuredCDBFinal2 = SharedFunctionality.MinDouble(SumAssuredCDB2 * (1 + IndexationAmount) ^ Cap_CDB2, Max_CDB_SA)

        'Third, adjust policyfee by 3% PA.

        policyfee(1) = policyfee(1) * 1.03 ^ term(2)
        ' All four fees rise 3% for each term year, so the extra period starts from the fee
        ' reached at the end of the term.
        policyfee(2) = policyfee(2) * 1.03 ^ term(2)
        policyfee(3) = policyfee(3) * 1.03 ^ term(2)
        policyfee(4) = policyfee(4) * 1.03 ^ term(2)

        'Fourth, Adjust Permillage Rates.

        RefreshLoadings()

        'Finally, adjust ages & terms by 10 years.

        RefreshAge2()

        ' Charge and allocation arrays rebuilt for the later ages set by RefreshAge2.
        SetUpArray()
        SetUpAllocArray()

        'Reset variable grate to original default value of 6%

        _quote.var_grate = 0.06

    End Sub

    ''' <summary>
    ''' Monthly charge = loading per mille × (benefit − fund) / 1000 / 12 while curryear is within
    ''' the loading years, with 0 meaning the whole term; 2 per mille on 100000 with a fund of 10000
    ''' gives 15 a month.
    ''' </summary>
    Public Function PerMill(ByRef loadlife1 As Double, ByRef yearslife1 As Double, ByRef salife1 As Double, ByRef loadlife2 As Double, ByRef yearslife2 As Double, ByRef salife2 As Double, ByRef curryear As Integer, ByRef fundValue As Double) As Double

        'This routine calculates the permillage charge for each life
        'if no years for loadings then the charge applies for the whole term

        Dim chrg1 As Double
        Dim chrg2 As Double

        If yearslife1 = 0 Or curryear <= yearslife1 Then
            chrg1 = loadlife1 * (salife1 - fundValue) / 1000 / 12
        Else
            chrg1 = 0
        End If

        If yearslife2 = 0 Or curryear <= yearslife2 Then
            chrg2 = loadlife2 * (salife2 - fundValue) / 1000 / 12
        Else
            chrg2 = 0
        End If

        PerMill = chrg1 + chrg2

    End Function

    ''' <summary>
    ''' Per-mille charges stay on in the extra period only when no life has a per-mille loading
    ''' without a year limit; a limited loading is then charged by PerMill within its years only.
    ''' </summary>
    Private Sub RefreshLoadings()

        If (_quote.Benefit1.mvarloadlifemillyears = 0 And _quote.Benefit1.mvarloadlifemill <> 0) Or _
          (_quote.Benefit2.mvarloadlifemillyears = 0 And _quote.Benefit2.mvarloadlifemill <> 0) Then
            _quote.loadcheck = False
        Else
            _quote.loadcheck = True
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 within the shorter loading period, 2 within the longer and 0 after; with only one
    ''' loading present, 1 within its years. A loading with 0 years lasts 100 years. With 3 per
    ''' mille for 5 years and 2 for 10, months 1 to 60 give 1, 61 to 120 give 2, later months 0.
    ''' </summary>
    Public Function PerMillCheck(ByRef rate1 As Double, ByRef rate2 As Double, ByRef Years1 As Double, ByRef Years2 As Double, ByRef Month As Integer) As Integer
        'splits the policy into sections depending on the loading terms
        Dim loadingPeriod As Integer
        If rate1 > 0 And Years1 = 0 Then Years1 = 100        'after default value
        If rate2 > 0 And Years2 = 0 Then Years2 = 100

        If (rate1 + rate2) > 0 Then            'so at least one rate is in existence

            If Int((Month - 1) / 12) < SharedFunctionality.MinDouble(Years1, Years2) Then
                loadingPeriod = 1        'first loading used rate1

            ElseIf Int((Month - 1) / 12) < SharedFunctionality.MaxDouble(Years1, Years2) Then
                loadingPeriod = 2
            Else
                loadingPeriod = 0        'for longer terms
            End If

        End If

        If rate1 * rate2 = 0 Then
            If Int((Month - 1) / 12) < SharedFunctionality.MaxDouble(Years1, Years2) Then
                loadingPeriod = 1
            Else
                loadingPeriod = 0
            End If
        End If

        PerMillCheck = loadingPeriod

    End Function

    ''' <summary>
    ''' Rated level premium: the sum-assured solve with loaded charges, rounded up to 2 places.
    ''' </summary>
    Private Function PercentLoadCalc() As Double

        PercentLoadCalc = Round_Up(InterpolateFundValues(Enumerators.CalcBasisType.BasedOnSumAssured, 0, (SumAssured + SumAssured2 + SumAssuredLife + SumAssuredLife2) / 3 * MonthsPerPeriod / _quote.TermInMonths), 2)

    End Function

    ''' <summary>
    ''' Rated indexed premium for year 1, rounded up to 2 places.
    ''' </summary>
    Private Function PercentLoadCalcIncr() As Double

        PercentLoadCalcIncr = Round_Up(InterpolateFundValuesIncr(), 2)

    End Function

    Private Sub NonRatedSetup()
        'First Set all loadings to zero.

        Dim TempLloadlifeperNR As Double
        Dim TempLbloadlifeperNR As Double
        Dim Temploadsiper2NR As Double
        Dim Temploadsiper1NR As Double
        Dim TemploadCDBpercentNR As Double
        Dim TemploadCDBpercentNR2 As Double

        ' Saved so the quote's loadings are unchanged once the unloaded charge arrays are built;
        ' per-mille and waiver loadings are not touched here.
        TempLloadlifeperNR = _quote.Benefit1.mvarloadlifeper
        Temploadsiper1NR = _quote.Benefit1.mvarloadsiper
        TempLbloadlifeperNR = _quote.Benefit2.mvarloadlifeper
        Temploadsiper2NR = _quote.Benefit2.mvarloadsiper
        TemploadCDBpercentNR = _quote.Benefit1.mvarloadCDBper
        TemploadCDBpercentNR2 = _quote.Benefit2.mvarloadCDBper

        _quote.Benefit1.mvarloadlifeper = 0
        _quote.Benefit1.mvarloadsiper = 0
        _quote.Benefit2.mvarloadlifeper = 0
        _quote.Benefit2.mvarloadsiper = 0
        _quote.Benefit1.mvarloadCDBper = 0
        _quote.Benefit2.mvarloadCDBper = 0

        SetUpArray()

        _quote.Benefit1.mvarloadlifeper = TempLloadlifeperNR
        _quote.Benefit1.mvarloadsiper = Temploadsiper1NR
        _quote.Benefit2.mvarloadlifeper = TempLbloadlifeperNR
        _quote.Benefit2.mvarloadsiper = Temploadsiper2NR
        _quote.Benefit1.mvarloadCDBper = TemploadCDBpercentNR
        _quote.Benefit2.mvarloadCDBper = TemploadCDBpercentNR2


    End Sub

    ''' <summary>
    ''' 1 when the nine loadings add up to anything but 0, else 0.
    ''' </summary>
    Private Function RatedNoIndicator(ByRef Lifeloadingper As Double, ByRef Lifeloadingmill As Double, ByRef siloadingper As Double, ByRef woploadingper As Double, ByRef Lifeloadingper2 As Double, ByRef Lifeloadingmill2 As Double, ByRef siloadingper2 As Double, ByRef CDBloadingper As Double, ByRef CDBloadingper2 As Double) As Integer

        If Lifeloadingper + Lifeloadingmill + siloadingper + woploadingper + Lifeloadingper2 + Lifeloadingmill2 + siloadingper2 + CDBloadingper + CDBloadingper2 = 0 Then
            RatedNoIndicator = 0
        Else : RatedNoIndicator = 1
        End If

    End Function

    Public Function GetFundTable() As Recordset
        Dim show_year As Boolean
        Dim tempGetFundTable As Recordset
        Dim i As Integer
        Dim policyYear As Integer

        tempGetFundTable = CreateFundRecordset()
        'this gives a recordset with cols as folows:
        'GrowthRate1, GrowthRate2, GrowthRate3, GrowthRate4, Year, CummPremium and the values per growth rate
        'one row is added for every year that needs to be shown

        For policyYear = 1 To TermYears
            ' Rows for years 1 to 12, every fifth year and the last year, so a 23-year term shows
            ' 1 to 12, 15, 20 and 23.
            show_year = False
            If policyYear <= Min_Term Then
                show_year = True
            ElseIf policyYear Mod 5 = 0 Then 'if is every 5 years
                show_year = True
            ElseIf policyYear = TermYears Then 'if is end of term year
                show_year = True
            End If

            If show_year = True Then
                tempGetFundTable.AddNew()
                tempGetFundTable.Fields("Year").Value = policyYear
                For i = 0 To 3
                    tempGetFundTable.Fields("GrowthRate" & i + 1).Value = GrowthRates.GetGrowthRate(i).Value & "%"
                    tempGetFundTable.Fields("GrowthRate" & i + 1 & "SurrValue").Value = GetFundValues(policyYear, i)
                    ' Nominal value is the larger of the year's sum assured and fund.
                    If GetSumAssured(policyYear) > GetFundValues(policyYear, i) Then
                        tempGetFundTable.Fields("GrowthRate" & i + 1 & "NomValue").Value = GetSumAssured(policyYear)
                    Else : tempGetFundTable.Fields("GrowthRate" & i + 1 & "NomValue").Value = GetFundValues(policyYear, i)
                    End If
                    ' Cumulative premium is the same for every growth rate and is rewritten once
                    ' per rate.
                    tempGetFundTable.Fields("CummPremium").Value = GetTotPrems(policyYear)
                Next i
                tempGetFundTable.Update()
            End If
        Next policyYear

        Return tempGetFundTable
    End Function

    ''' <summary>
    ''' In-memory client-side recordset with a text label per growth rate, the year as text and
    ''' numeric columns for cumulative premium, nominal and surrender values.
    ''' </summary>
    Private Function CreateFundRecordset() As Recordset
        Dim RS As Recordset
        RS = New Recordset
        RS.CursorLocation = CursorLocationEnum.adUseClient
        With RS.Fields
            .Append("GrowthRate1", DataTypeEnum.adVarChar, 20)
            .Append("GrowthRate2", DataTypeEnum.adVarChar, 20)
            .Append("GrowthRate3", DataTypeEnum.adVarChar, 20)
            .Append("GrowthRate4", DataTypeEnum.adVarChar, 20)
            .Append("Year", DataTypeEnum.adVarChar, 20)
            .Append("CummPremium", DataTypeEnum.adDouble)
            .Append("GrowthRate1NomValue", DataTypeEnum.adDouble)
            .Append("GrowthRate2NomValue", DataTypeEnum.adDouble)
            .Append("GrowthRate3NomValue", DataTypeEnum.adDouble)
            .Append("GrowthRate4NomValue", DataTypeEnum.adDouble)
            .Append("GrowthRate1SurrValue", DataTypeEnum.adDouble)
            .Append("GrowthRate2SurrValue", DataTypeEnum.adDouble)
            .Append("GrowthRate3SurrValue", DataTypeEnum.adDouble)
            .Append("GrowthRate4SurrValue", DataTypeEnum.adDouble)
        End With
        RS.Open()
        Return RS
    End Function

    ''' <summary>
    ''' Builds a slash-separated code string from the PartSurrs variant, each life's cover option
    ''' and LLDB flag, CDB selection with occupation class, and the waiver flag; the two-letter
    ''' infix depends on the index flag.
    ''' </summary>
    Public Function GetCobe() As String
        Dim Cobe1 As String = ""
        Dim CDBs1 As String
        Dim Cobe2 As String = ""
        Dim CDBs2 As String
        Dim MidLife1 As String = ""
        Dim Companions As String = ""
        Dim returnstring As String

        returnstring = ""
        CDBs1 = ""
        CDBs2 = ""

        If index = 0 Then
            MidLife1 = "SL"
        Else
            MidLife1 = "SI"
        End If

        ' Integer options are matched against string cases, which VB converts; option 0 gives an
        ' empty segment.
        Select Case Option1
            Case "0"
                Cobe1 = ""
            Case "1"
                Cobe1 = MidLife1 & "CM"
            Case "2"
                If LLDB1 = 1 Then
                    Cobe1 = MidLife1 & "CM/" & MidLife1 & "OD"
                Else : Cobe1 = MidLife1 & "CM/" & MidLife1 & "MD"
                End If
            Case "3"
                If LLDB1 = 1 Then
                    Cobe1 = MidLife1 & "CM/" & MidLife1 & "LD"
                Else : Cobe1 = MidLife1 & "CM/" & MidLife1 & "JD"
                End If
            Case "4"
                If LLDB1 = 1 Then
                    Cobe1 = MidLife1 & "CM/" & MidLife1 & "OD"
                Else : Cobe1 = MidLife1 & "CM/" & MidLife1 & "MD"
                End If
        End Select

        Select Case PartSurrs
            Case CStr(Min_Term)
                If index = 0 Then
                    returnstring = "TJLF" & "/" & Cobe1
                Else : returnstring = "TJIF" & "/" & Cobe1
                End If
            Case Else
                If index = 0 Then
                    returnstring = "TKLF" & "/" & Cobe1
                Else : returnstring = "TKIF" & "/" & Cobe1
                End If
        End Select

        'second life
        If lifeind = 1 Then
            Select Case Option2
                Case "0"
                    Cobe2 = ""
                Case "1"
                    Cobe2 = MidLife1 & "CW"
                Case "2"
                    If LLDB2 = 1 Then
                        Cobe2 = MidLife1 & "CW/" & MidLife1 & "OE"
                    Else : Cobe2 = MidLife1 & "CW/" & MidLife1 & "ME"
                    End If
                Case "3"
                    If LLDB2 = 1 Then
                        Cobe2 = MidLife1 & "CW/" & MidLife1 & "LE"
                    Else : Cobe2 = MidLife1 & "CW/" & MidLife1 & "JE"
                    End If
                Case "4"
                    If LLDB2 = 1 Then
                        Cobe2 = MidLife1 & "CW/" & MidLife1 & "OE"
                    Else : Cobe2 = MidLife1 & "CW/" & MidLife1 & "ME"
                    End If
            End Select
        End If

        If Cobe2 <> "" Then returnstring = returnstring & "/" & Cobe2

        'CDb's
        If OccupationClass1 <= 4 Then
            ' And binds tighter than Or, so this reads CDB1 = 1 Or (amount > 0 And flag), the
            ' grouping written out explicitly for life 2.
            If CDB1 = 1 Or CDBsa1 > 0 And _results.Life1.gboolCDBAsAmount Then
                CDBs1 = "/" & MidLife1 & Trim(CStr(OccupationClass1)) & "H"
            Else : CDBs1 = ""
            End If
        End If

        If returnstring <> "" Then returnstring = returnstring & CDBs1

        If lifeind = 1 Then
            If OccupationClass2 <= 4 Then
                If CDB2 = 1 Or (CDBsa2 > 0 And _results.Life2.gboolCDBAsAmount) Then
                    CDBs2 = "/" & MidLife1 & Trim(CStr(OccupationClass2)) & "X"
                Else : CDBs2 = ""
                End If
            End If
            returnstring = returnstring & CDBs2

        End If

        If wopind = 1 Then
            Companions = "/" & MidLife1 & "AP"
        Else : Companions = ""
        End If

        returnstring = returnstring & Companions

        Return returnstring

    End Function

    '''''------------------------------

    Public Sub Premium10(ByRef DynamicRate As String)

        'This does a quick calc over the term plus the extra term to return the premiums

        Dim OutPremium As Double
        Dim InPremium As Double
        ' A separate Calculator is run on the sum-assured basis over the final term plus 10 years
        ' with this run's reported sums assured, so Calculate must already have run on this
        ' object.
        Dim extendedCalc As New Calculator

        With extendedCalc

            .lifeind = lifeind
            .commdate = commdate
            .Calculationbasis = 0        ' SumAssured.
            .dob1 = dob1
            .sex1 = sex1
            .smk1 = smk1
            .Option1 = Option1
            ' dob2 is passed even for a single life; the setter falls back to life 1's date when
            ' it is unset.
            .dob2 = dob2


            If lifeind = 1 Then
                ' The sex2 setter inverts its value, so the stored flag is inverted before passing
                ' it, leaving the copy's stored value equal to this one's.
                If sex2 = 1 Then
                    .sex2 = 0
                Else
                    .sex2 = 1
                End If

                .smk2 = smk2
                .Option2 = Option2
            End If

            .monprem = monprem
            .wol = wol
            .PolTerm = TermFinal + Extraterm
            .Freq = Freq
            .index = index
            ' All of each life's cover goes to life cover (SI share 0, life share 100); these
            ' ratios are read only on the premium basis.
            .ratiot1 = 1
            .ratios1 = 0
            .ratiol1 = 100
            .sasi1 = Sisa1
            .salf1 = Lifesa1
            .LLDB1 = LLDB1
            .CDBsa1 = OutputCDBFirstLifeAmount
            .OccupationClass1 = OccupationClass1
            .wopind = wopind
            If lifeind = 1 Then                                 'Joint Life Calc
                .ratiot2 = 1
                .ratios2 = 0
                .RatioL2 = 100
                .sasi2 = Sisa2
                .salf2 = Lifesa2
                .LLDB2 = LLDB2
                .CDBsa2 = OutputCDBSecondLifeAmount
                .OccupationClass2 = OccupationClass2
            End If

            .RatesDBName = RatesDBName
            .RatesDBPath = RatesDBPath
            .RatesDBPassword = RatesDBPassword
        End With

        extendedCalc.Calculate()
        ' Outprem of a sum-assured run is its solved unloaded premium.
        OutPremium = extendedCalc.Outprem

        ' Premium for the first year after the term, as the difference of cumulative premiums
        ' between that year and the last term year, e.g. 12000 and 12720 give 720, then divided
        ' per payment (60 monthly); annual needs no division.
        If DynamicRate = "3%" Then
            'difference in premiums between the final year and the year after, per payment
            InPremium = extendedCalc.PremiumInYear(TermFinal + 1) - extendedCalc.PremiumInYear(TermFinal)
            Select Case extendedCalc.Freq
                Case 0
                    InPremium = InPremium / 12
                Case 1
                    InPremium = InPremium / 4
                Case 2
                    InPremium = InPremium / 2
                Case 3
            End Select
        Else
            InPremium = OutPremium
        End If

        extendedCalc = Nothing

        Premium12 = OutPremium
        Premium22 = InPremium

    End Sub

End Class

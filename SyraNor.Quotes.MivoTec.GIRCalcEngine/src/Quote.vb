''' <summary>
''' Holds the inputs of one GIR quote together with values derived from them. Rates reads Cobe,
''' FundIndex, IsTrailer and InitialCommissionPercentage to pick fund fees, trailer fees and the
''' deallocation rate. PrepareForCalculation turns the client's date of birth, PolicyStartDate and
''' DeferralPeriod into age next birthday, the deferred flag, the deferral in months and the age at
''' which income starts. Those three inputs must therefore be set before PrepareForCalculation runs,
''' and the derived properties stay stale until it does.
''' </summary>
Class Quote
    Friend GrossGrowthRate As Double
    Friend NetGrowthRate As Double
    Friend Premium As Double
    Friend GrowthRateIndex As Integer
    ''' <summary>
    ''' Left empty, Rates treats the quote as belonging to the latest product version found in
    ''' GIR_Cobes when it loads funds.
    ''' </summary>
    Friend Cobe As String = String.Empty

    ''' <summary>
    ''' Created up front so PrepareForCalculation can write AgeNextBirthday directly; assigning
    ''' Nothing to client makes that call throw a NullReferenceException.
    ''' </summary>
    Private _client As New Client
    Friend Property client() As Client
        Get
            Return Me._client
        End Get
        Set(ByVal value As Client)
            Me._client = value
        End Set
    End Property

    Private _InitialFundValue As Double
    Friend Property InitialFundValue() As Double
        Get
            Return Me._InitialFundValue
        End Get
        Set(ByVal value As Double)
            Me._InitialFundValue = value
        End Set
    End Property

    Private _RegularIncome_Frequency As Enumerators.eFreq
    Friend Property RegularIncome_Frequency() As Enumerators.eFreq
        Get
            Return Me._RegularIncome_Frequency
        End Get
        Set(ByVal value As Enumerators.eFreq)
            Me._RegularIncome_Frequency = value
        End Set
    End Property

    ''' <summary>
    ''' Despite the name this holds a commission option, which Rates.FilterDeallocationRate maps to
    ''' a GIR_DeallocationRate column.
    ''' </summary>
    Private _InitialCommissionPercentage As Quotes.DataAccess.Enumerators.CommissionOptions
    Friend Property InitialCommissionPercentage() As Quotes.DataAccess.Enumerators.CommissionOptions
        Get
            Return Me._InitialCommissionPercentage
        End Get
        Set(ByVal value As Quotes.DataAccess.Enumerators.CommissionOptions)
            Me._InitialCommissionPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' Either a date on which income starts or a number of years, possibly fractional;
    ''' PrepareForCalculation branches on IsDate to tell them apart.
    ''' </summary>
    Private _DeferralPeriod As String
    Friend Property DeferralPeriod() As String
        Get
            Return Me._DeferralPeriod
        End Get
        Set(ByVal value As String)
            Me._DeferralPeriod = value
        End Set
    End Property

    Private _DeferralPeriodInMonths As Double
    Friend Property DeferralPeriodInMonths() As Double
        Get
            Return Me._DeferralPeriodInMonths
        End Get
        Set(ByVal value As Double)
            Me._DeferralPeriodInMonths = value
        End Set
    End Property

    Private _IsDeferred as Boolean
    Public Property IsDeferred() as Boolean
        Get
            Return Me._IsDeferred
        End Get
        Set(ByVal value As Boolean)
            Me._IsDeferred = value
        End Set
    End Property

    Private _IsRuerupSelected As Boolean
    Friend Property IsRuerupSelected() As Boolean
        Get
            Return Me._IsRuerupSelected
        End Get
        Set(ByVal value As Boolean)
            Me._IsRuerupSelected = value
        End Set
    End Property

    Private _IsGuaranteed As Boolean
    Friend Property IsGuaranteed() As Boolean
        Get
            Return Me._IsGuaranteed
        End Get
        Set(ByVal value As Boolean)
            Me._IsGuaranteed = value
        End Set
    End Property

    Private _IsTrailer As Boolean
    Friend Property IsTrailer() As Boolean
        Get
            Return Me._IsTrailer
        End Get
        Set(ByVal value As Boolean)
            Me._IsTrailer = value
        End Set
    End Property

    Private _FundManagementFee As Double
    Friend Property FundManagementFee() As Double
        Get
            Return Me._FundManagementFee
        End Get
        Set(ByVal value As Double)
            Me._FundManagementFee = value
        End Set
    End Property

    Private _FundUnitCharge As Double
    Friend Property FundUnitCharge() As Double
        Get
            Return Me._FundUnitCharge
        End Get
        Set(ByVal value As Double)
            Me._FundUnitCharge = value
        End Set
    End Property

    ''' <summary>
    ''' Zero-based position in Rates.Funds, used directly as a list index by the fee getters.
    ''' </summary>
    Private _FundIndex As Short
    Friend Property FundIndex() As Short
        Get
            Return Me._FundIndex
        End Get
        Set(ByVal value As Short)
            Me._FundIndex = value
        End Set
    End Property

    Private _PolicyStartDate as Date
    Friend Property PolicyStartDate() as Date
        Get
            Return Me._PolicyStartDate
        End Get
        Set(ByVal value As Date)
            Me._PolicyStartDate = value
        End Set
    End Property

    Private _ContributionsKnown As Enumerators.ContributionType = Enumerators.ContributionType.SINGLE_KNOWN
    Friend Property ContributionsKnown() As Enumerators.ContributionType
        Get
            Return Me._ContributionsKnown
        End Get
        Set(ByVal value As Enumerators.ContributionType)
            Me._ContributionsKnown = value
        End Set
    End Property

    Private _SinglePremiumValue As Double = 0.0
    Friend Property SinglePremiumValue() As Double
        Get
            Return Me._SinglePremiumValue
        End Get
        Set(ByVal value As Double)
            Me._SinglePremiumValue = value
        End Set
    End Property

    Private _SelectedTermPensionTarget As Double
    Friend Property SelectedTermPensionTarget() As Double
        Get
            Return Me._SelectedTermPensionTarget
        End Get
        Set(ByVal value As Double)
            Me._SelectedTermPensionTarget = value
        End Set
    End Property

    private _AgeAttainedAtIncomeStartDate as Integer 
    friend Property AgeAttainedAtIncomeStartDate as Integer
        get
            return Me._AgeAttainedAtIncomeStartDate
        end get
        set(ByVal value as Integer)
            Me._AgeAttainedAtIncomeStartDate = value
        end set
    end Property

    ''' <summary>
    ''' Recomputes all derived fields from the current inputs and can be called again after any of
    ''' them changes.
    ''' </summary>
    Friend Sub PrepareForCalculation()
        Me.client.AgeNextBirthday = SharedFunctionality.GetAgeNextBirthday(Me.client.DateOfBirth, Me.PolicyStartDate)
        ' Dates are passed to SharedFunctionality as strings, formatted with the current culture
        ' by Date.ToString.
        Me.IsDeferred = SharedFunctionality.IsDeffered(Me.PolicyStartDate.ToString(), Me.DeferralPeriod)
        If IsDate(Me.DeferralPeriod) Then
            ' Date case: the deferral runs from policy start to that date, and the income-start
            ' age is measured from birth to the same date.
            Me.DeferralPeriodInMonths = SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eMonths, Me.PolicyStartDate.ToString, Me.DeferralPeriod)
            Me.AgeAttainedAtIncomeStartDate = SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eYears, Me.client.DateOfBirth.ToString, Me.DeferralPeriod)
        Else
            ' Number case: years become months, so "2.5" gives 30. A value that is neither a date
            ' nor a number, including an empty string, makes CDbl throw an InvalidCastException.
            Me.DeferralPeriodInMonths = CDbl(Me.DeferralPeriod) * 12
            ' Age at policy start plus the deferral years, then CInt, which rounds half to even:
            ' 40 years plus "2.5" gives 42.5 and rounds to 42, while 40 plus "3.5" gives 43.5 and
            ' rounds to 44.
            Me.AgeAttainedAtIncomeStartDate = CInt(SharedFunctionality.dtdiff(SharedFunctionality.IntervalType.eYears, Me.client.DateOfBirth.ToString, Me.PolicyStartDate.ToString) + CDbl(Me.DeferralPeriod))
        End If
    End Sub

End Class

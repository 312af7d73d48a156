' Holds every input for a GNB quote and derives policy dates and ages from them. The constructor
' fills in defaults and branches on the product id for the indexation rate. A new instance
' therefore already has its two clients and both benefit settings, which most derived properties
' dereference. DurationCode decides how RetirementAgeOrTerm is read: 0 means a target age, and any
' other value means a term in years. AgeAtCommencement feeds PolicyTerm and RetirementAge, and
' these feed MaturityDate, the BU end dates and PremiumPaymentEndDate. IsEqual compares two
' instances field by field.
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Enums.Enumerations
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Contacts


Namespace Products.GNB

    Public Class GNB_Input
        Implements IQuoteInput

#Region "Variables"
        ''' <summary>
        ''' Default growth rates in percent. The constructor joins all four into FundGrowthGroupText
        ''' and uses the third one alone for FundGrowthRateText.
        ''' </summary>
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_1 As Integer = 1
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_2 As Integer = 4
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_3 As Integer = 6
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_4 As Integer = 8

        Private _IsRated As Boolean
        Private _CalculationOffer As OfferOptions
        Private _RecalculationMode As RecalculationMode
        Private _BUBenefit As BUSettings
        Private _PolicyOwner As Client
        Private _LifeAssured As Client
        Private _BrokerId As Integer
        Private _ProductId As Calculator_Types
        Private _QuoteRef As Integer
        Private _QuoteName As String
        Private _QuoteDescription As String
        Private _BrokerCommissionCode As CommissionOptions
        ''' <summary>
        ''' Nullable. MaturityDate, both BU end dates and PremiumPaymentEndDate read .Value and
        ''' throw InvalidOperationException when it is Nothing, while AgeAtCommencement falls back
        ''' to 0 instead.
        ''' </summary>
        Private _PolicyStartDate As Date?
        Private _PremiumType As PremiumType
        Private _CalculationBasis As CalculationBasis
        Private _CalculationBasisAmount As Decimal
        Private _PremiumFrequency As Integer
        ''' <summary>
        ''' 0 makes RetirementAgeOrTerm an age to retire at, and any other value makes it a term in
        ''' years. MaturityDate, however, computes a date only for 0 and 1.
        ''' </summary>
        Private _DurationCode As Integer
        Private _RetirementAgeOrTerm As Integer
        Private _GuaranteedPeriod As Integer
        Private _ShortenedPremiumPaymentCheck As Boolean
        ''' <summary>
        ''' Any positive value fixes PremiumPaymentEndDate to the start date plus this many years,
        ''' ahead of every other rule there.
        ''' </summary>
        Private _ShortenedPremiumPaymentTerm As Decimal
        Private _FundGrowthGroupText As String
        Private _FundGrowthGroup As Integer
        Private _FundGrowthRateType As GrowthRateGroupType
        Private _FundGrowthRateText As String
        Private _FundGrowthRate As Integer
        Private _IndexationRate As String
        Private _InflationRate As String
        Private _WOPBenefit As WOPSettings
        Private _SinglePremium As Decimal
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Creates a new Quote object and initialises it with default settings
        ''' </summary>
        Public Sub New(ByVal product As Calculator_Types)
            'sets instance variables to their default values

            Me.ProductId = product
            ' ProductId is assigned before this because the branches below read it back through
            ' the property. Fresh Client objects are created so that ClientId, AgeAtCommencement
            ' and the date properties can dereference them.
            Me.PolicyOwner = New Client
            Me.LifeAssured = New Client
            Me.QuoteName = String.Empty
            Me.QuoteDescription = String.Empty
            ' With a start date set here, the date properties work on a new instance as soon as a
            ' birth date is given.
            Me.PolicyStartDate = QuariNia.SharedFunctionality.modSharedFunctionality.GetDefaultPolicyStartDate
            Me.PremiumType = PremiumType.Regular_Prem
            ' The & operator turns the integer constants into text, giving "1; 4; 6; 8%" here and
            ' "6%" for the single rate below.
            Me.FundGrowthGroupText = GNB_FENTATIA_DEFAULT_GROWTH_RATE_1 & "; " _
                                  & GNB_FENTATIA_DEFAULT_GROWTH_RATE_2 & "; " _
                                  & GNB_FENTATIA_DEFAULT_GROWTH_RATE_3 & "; " _
                                  & GNB_FENTATIA_DEFAULT_GROWTH_RATE_4 & "%"
            Me.FundGrowthRateText = GNB_FENTATIA_DEFAULT_GROWTH_RATE_3 & "%"
            ' GNB_DV starts with indexation "BBG"; every other product starts at "0%".
            If Me.ProductId = Calculator_Types.GNB_DV Then
                Me.IndexationRate = "BBG"
            Else
                Me.IndexationRate = "0%"
            End If
            Me.InflationRate = "0%"
            Me.BrokerCommissionCode = CommissionOptions.VP
            Me.GuaranteedPeriod = 0
            Me.BUBenefit = New BUSettings
            ' PostClaimEscalation starts as OnePercent whatever the product.
            If Me.ProductId = Calculator_Types.GNB_DV Then
                Me.BUBenefit.PostClaimEscalation = PostClaimEscalation.OnePercent
            Else
                Me.BUBenefit.PostClaimEscalation = PostClaimEscalation.OnePercent
            End If

            Me.WOPBenefit = New WOPSettings
            Me.LifeAssured.IsOccupationDetailsRequired = True
            Me.RecalculationMode = RecalculationMode.IncreasePremium
            Me.IsRated = False
            ' HasRating and the ShowOffer flags are auto-properties that are already False. These
            ' assignments only make the starting state explicit.
            Me.HasRating = False

            Me.ShowOffer1 = False
            Me.ShowOffer2 = False
            Me.ShowOffer3 = False
        End Sub
#End Region

#Region "Properties"

        Public Property IsRated() As Boolean
            Get
                Return _IsRated
            End Get
            Set(ByVal value As Boolean)
                _IsRated = value
            End Set
        End Property
        ''' <summary>
        ''' Specifies the type of calculation that should be applied to the BB/BU benefit
        ''' </summary>
        Public Property CalculationOffer() As OfferOptions
            Get
                Return _CalculationOffer
            End Get
            Set(ByVal value As OfferOptions)
                _CalculationOffer = value
            End Set
        End Property

        Public Property RecalculationMode() As RecalculationMode
            Get
                Return _RecalculationMode
            End Get
            Set(ByVal value As RecalculationMode)
                _RecalculationMode = value
            End Set
        End Property

        ''' <summary>
        ''' Only the BU benefit is counted, so the result is 0 or 1. WOP is not counted here,
        ''' although HasBenefits looks at it. Throws if BUBenefit is Nothing.
        ''' </summary>
        Public ReadOnly Property NoOfBenefitsSelect() As Integer
            Get
                Dim noOfBenefits As Integer = 0
                If Me.BUBenefit.HasBenefit Then noOfBenefits += 1
                Return noOfBenefits
            End Get
        End Property
        ''' <summary>
        ''' Gets/Sets the benefit associated with the business protection benefit.
        ''' </summary>
        Public Property BUBenefit() As BUSettings
            Get
                Return _BUBenefit
            End Get
            Set(ByVal value As BUSettings)
                _BUBenefit = value
            End Set
        End Property

        ''' <summary>
        ''' Policy Owner
        ''' </summary>
        Public Property PolicyOwner() As Client
            Get
                Return _PolicyOwner
            End Get
            Set(ByVal value As Client)
                _PolicyOwner = value
            End Set
        End Property

        ''' <summary>
        ''' Life Assured
        ''' </summary>
        Public Property LifeAssured() As Client
            Get
                Return _LifeAssured
            End Get
            Set(ByVal value As Client)
                _LifeAssured = value
            End Set
        End Property

        Public Property BrokerId() As Integer Implements IQuoteInput.BrokerId
            Get
                Return _BrokerId
            End Get
            Set(ByVal value As Integer)
                _BrokerId = value
            End Set
        End Property

        Public Property ProductId() As Calculator_Types Implements IQuoteInput.ProductId
            Get
                Return _ProductId
            End Get
            Set(ByVal value As Calculator_Types)
                _ProductId = value
            End Set
        End Property

        Public Property QuoteRef() As Integer Implements IQuoteInput.QuoteRef
            Get
                Return _QuoteRef
            End Get
            Set(ByVal value As Integer)
                _QuoteRef = value
            End Set
        End Property

        Public Property QuoteName() As String Implements IQuoteInput.QuoteName
            Get
                Return _QuoteName
            End Get
            Set(ByVal value As String)
                _QuoteName = value
            End Set
        End Property

        Public Property QuoteDescription() As String Implements IQuoteInput.QuoteDescription
            Get
                Return _QuoteDescription
            End Get
            Set(ByVal value As String)
                _QuoteDescription = value
            End Set
        End Property

        Public Property BrokerCommissionCode() As CommissionOptions
            Get
                Return _BrokerCommissionCode
            End Get
            Set(ByVal value As CommissionOptions)
                _BrokerCommissionCode = value
            End Set
        End Property

        Public Property PolicyStartDate() As Date? Implements IQuoteInput.PolicyStartDate
            Get
                Return _PolicyStartDate
            End Get
            Set(ByVal value As Date?)
                _PolicyStartDate = value
            End Set
        End Property

        Public Property PremiumType() As PremiumType
            Get
                Return _PremiumType
            End Get
            Set(ByVal value As PremiumType)
                _PremiumType = value
            End Set
        End Property

        Public Property CalculationBasis() As CalculationBasis
            Get
                Return _CalculationBasis
            End Get
            Set(ByVal value As CalculationBasis)
                _CalculationBasis = value
            End Set
        End Property

        Public Property CalculationBasisAmount() As Decimal
            Get
                Return _CalculationBasisAmount
            End Get
            Set(ByVal value As Decimal)
                _CalculationBasisAmount = value
            End Set
        End Property

        Public Property PremiumFrequency() As Integer
            Get
                Return _PremiumFrequency
            End Get
            Set(ByVal value As Integer)
                _PremiumFrequency = value
            End Set
        End Property

        Public Property DurationCode() As Integer
            Get
                Return _DurationCode
            End Get
            Set(ByVal value As Integer)
                _DurationCode = value
            End Set
        End Property

        Public Property RetirementAgeOrTerm() As Integer
            Get
                Return _RetirementAgeOrTerm
            End Get
            Set(ByVal value As Integer)
                _RetirementAgeOrTerm = value
            End Set
        End Property

        Public Property GuaranteedPeriod() As Integer
            Get
                Return _GuaranteedPeriod
            End Get
            Set(ByVal value As Integer)
                _GuaranteedPeriod = value
            End Set
        End Property

        Public Property ShortenedPremiumPaymentCheck() As Boolean
            Get
                Return _ShortenedPremiumPaymentCheck
            End Get
            Set(ByVal value As Boolean)
                _ShortenedPremiumPaymentCheck = value
            End Set
        End Property

        Public Property ShortenedPremiumPaymentTerm() As Decimal
            Get
                Return _ShortenedPremiumPaymentTerm
            End Get
            Set(ByVal value As Decimal)
                _ShortenedPremiumPaymentTerm = value
            End Set
        End Property

        Public Property FundGrowthGroupText() As String
            Get
                Return _FundGrowthGroupText
            End Get
            Set(ByVal value As String)
                _FundGrowthGroupText = value
            End Set
        End Property

        ''' <summary>
        ''' Values of FundGrowthGroup, as GrowthRateGroupType: gross 0, net 1.
        ''' </summary>
        Public Enum FundGrowthGroups
            Brutto = 0
            Netto = 1
        End Enum

        Public Property FundGrowthGroup() As Integer
            Get
                Return _FundGrowthGroup
            End Get
            Set(ByVal value As Integer)
                _FundGrowthGroup = value
            End Set
        End Property

        Public Property FundGrowthRateType() As GrowthRateGroupType
            Get
                Return _FundGrowthRateType
            End Get
            Set(ByVal value As GrowthRateGroupType)
                _FundGrowthRateType = value
            End Set
        End Property

        Public Property FundGrowthRateText() As String
            Get
                Return _FundGrowthRateText
            End Get
            Set(ByVal value As String)
                _FundGrowthRateText = value
            End Set
        End Property

        Public Property FundGrowthRate() As Integer
            Get
                Return _FundGrowthRate
            End Get
            Set(ByVal value As Integer)
                _FundGrowthRate = value
            End Set
        End Property

        Public Property IndexationRate() As String
            Get
                Return _IndexationRate
            End Get
            Set(ByVal value As String)
                _IndexationRate = value
            End Set
        End Property

        Public Property InflationRate() As String
            Get
                Return _InflationRate
            End Get
            Set(ByVal value As String)
                _InflationRate = value
            End Set
        End Property

        Public Property WOPBenefit() As WOPSettings
            Get
                Return _WOPBenefit
            End Get
            Set(ByVal value As WOPSettings)
                _WOPBenefit = value
            End Set
        End Property

        Public Property SinglePremium() As Decimal
            Get
                Return _SinglePremium
            End Get
            Set(ByVal value As Decimal)
                _SinglePremium = value
            End Set
        End Property

        ''' <summary>
        ''' The getter reads the policy owner only, while the setter writes the same id to both the
        ''' policy owner and the life assured. The two ids therefore match only when set through
        ''' this property.
        ''' </summary>
        Public Property ClientId() As Integer Implements IQuoteInput.ClientId
            Get
                Return PolicyOwner.ClientId
            End Get
            Set(ByVal value As Integer)
                PolicyOwner.ClientId = value
                LifeAssured.ClientId = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the date that BU benefit ends
        ''' </summary>
        Public ReadOnly Property BUClaimEndDate() As Date
            Get
                ' "And" evaluates both sides, so ClaimEndAge is read even when DurationCode is not
                ' 0. In age mode, a claim that ends at the retirement age ends on the maturity
                ' date itself. Otherwise the claim ends at the start date plus the years that
                ' BUSettings computes from the commencement age to the claim end age.
                If Me.DurationCode = 0 And Me.BUBenefit.ClaimEndAge = RetirementAge Then
                    Return Me.MaturityDate
                Else
                    Return Me.PolicyStartDate.Value.AddYears(Me.BUBenefit.YearsToClaimEndAge(Me.AgeAtCommencement))
                End If
            End Get
        End Property

        Public ReadOnly Property BUEndCoverageDate() As Date
            Get
                ' Same rule as BUClaimEndDate, but the coverage end age and coverage years are worked
                ' out for the life assured.
                If Me.DurationCode = 0 And Me.BUBenefit.CoverageEndAge(Me.LifeAssured) = Me.RetirementAge Then
                    Return Me.MaturityDate
                Else
                    Return Me.PolicyStartDate.Value.AddYears(Me.BUBenefit.YearsToCoverageEndAge(Me.LifeAssured, Me.AgeAtCommencement))
                End If
            End Get
        End Property

        ''' <summary>
        ''' Age at commencement
        ''' </summary>
        ''' <remarks>Age based on the birthdate of the first life assured</remarks>
        Public ReadOnly Property AgeAtCommencement() As Integer
            Get
                ' Stays 0 when either the birth date or the start date is missing. PolicyTerm and
                ' RetirementAge then treat the life assured as age 0.
                Dim intAgeAtCommencement As Integer = 0
                If Me.LifeAssured.DateOfBirth.HasValue Then
                    If Me.PolicyStartDate.HasValue Then
                        intAgeAtCommencement = modSharedFunctionality.GetAgeAtCommencement(Me.LifeAssured.DateOfBirth.Value, Me.PolicyStartDate.Value)
                    End If
                End If
                Return intAgeAtCommencement
            End Get
        End Property

        ''' <summary>
        ''' Policy term
        ''' </summary>
        ''' <remarks>Calculates the policy term based on the retirement age or term, and age at commencement</remarks>
        Public ReadOnly Property PolicyTerm() As Integer
            Get
                Dim intPolicyTerm As Integer = 0
                ' Example: in age mode, RetirementAgeOrTerm 65 with commencement age 40 gives 25.
                ' In term mode, 20 gives 20 whatever the age. Without a birth date, the age-mode
                ' term equals the full target age.
                If Me.DurationCode = 0 Then intPolicyTerm = Me.RetirementAgeOrTerm - Me.AgeAtCommencement Else intPolicyTerm = Me.RetirementAgeOrTerm
                Return intPolicyTerm
            End Get
        End Property

        ''' <summary>
        ''' Retirement age
        ''' </summary>
        ''' <remarks>Calculates retirement age based on the Duration code and Age at commencement</remarks>
        Public ReadOnly Property RetirementAge() As Integer
            Get
                Dim intRetirementAge As Integer = 0
                ' The inverse of PolicyTerm. Age mode returns the target age as given, and term
                ' mode adds the term to the commencement age, e.g. 40 + 20 = 60.
                If Me.DurationCode = 0 Then intRetirementAge = Me.RetirementAgeOrTerm Else intRetirementAge = Me.AgeAtCommencement + Me.RetirementAgeOrTerm
                Return intRetirementAge
            End Get
        End Property

        ''' <summary>
        ''' Maturity date
        ''' </summary>
        ''' <remarks>Calculates the Maturity date based on dob, policy start date, Duration code and it's term</remarks>
        Public ReadOnly Property MaturityDate() As Date
            Get
                ' Left at the default Date value when DurationCode is neither 0 nor 1.
                Dim dtmMaturityDate As Date
                Dim dtmDOB As Date? = Me.LifeAssured.DateOfBirth
                If Me.DurationCode = 0 Then
                    ' Birth year plus age, in the birth month, on the policy start day. A start day
                    ' that does not exist in that month becomes the month's last day, e.g. day 31
                    ' in April becomes 30.
                    dtmMaturityDate = RepairDate(Me.PolicyStartDate.Value.Day, Me.LifeAssured.DateOfBirth.Value.Month, dtmDOB.Value.Year + Me.RetirementAgeOrTerm)
                    ' When the birth day comes after the start day, the date moves one month
                    ' later, so it lands on the start day after the birthday of the target age.
                    ' Example: birth day 20 and start day 10 give day 10 of the month after the
                    ' birth month.
                    If Me.LifeAssured.DateOfBirth.Value.Day > Me.PolicyStartDate.Value.Day Then dtmMaturityDate = dtmMaturityDate.AddMonths(1)
                ElseIf Me.DurationCode = 1 Then
                    ' Term mode is the start date plus the term. AddYears moves 29 February to 28
                    ' February in a non-leap target year.
                    dtmMaturityDate = Me.PolicyStartDate.Value.AddYears(Me.RetirementAgeOrTerm)
                End If
                Return dtmMaturityDate
            End Get
        End Property

        Public ReadOnly Property PremiumPaymentEndDate() As Date
            Get
                Dim dtmPremiumPaymentEndDate As Date
                Dim dtmDOB As Date? = Me.LifeAssured.DateOfBirth
                Dim dtmPolicyStartDate As Date? = Me.PolicyStartDate

                ' The branches are tried in order. A positive shortened term wins first, then the
                ' age-75 cap, then the term-mode rule. The last branch covers age mode and any
                ' duration code other than 1.
                If Val(Me.ShortenedPremiumPaymentTerm) > 0 Then
                    ' AddYears takes an Integer, so VB's implicit conversion rounds a fractional
                    ' term to whole years, with ties going to the even number (10.5 becomes 10).
                    dtmPremiumPaymentEndDate = dtmPolicyStartDate.Value.AddYears(Me.ShortenedPremiumPaymentTerm)
                ElseIf Val(Me.ShortenedPremiumPaymentTerm) = 0 And Me.AgeAtCommencement + Me.PolicyTerm > 75 Then
                    Dim dtmMaxEndDate As Date
                    dtmMaxEndDate = Me.PolicyStartDate.Value.AddYears(75 - Me.AgeAtCommencement)
                    dtmPremiumPaymentEndDate = dtmMaxEndDate
                ElseIf Val(Me.ShortenedPremiumPaymentTerm) = 0 And Me.DurationCode = 1 Then
                    Dim dtmMaturityDate As Date
                    Dim dtmPremiumEndDate As Date
                    'To avoid turning into 1 jan, I add the year first, then set month and day
                    dtmMaturityDate = dtmPolicyStartDate.Value.AddYears(Me.RetirementAgeOrTerm)
                    ' January is used because it has 31 days, so any start day is valid. AddMonths
                    ' then moves to the maturity month and clamps the day to that month's last
                    ' day, e.g. start day 31 with maturity in April gives day 30.
                    dtmPremiumEndDate = New Date(dtmMaturityDate.Year, 1, Me.PolicyStartDate.Value.Day)
                    dtmPremiumEndDate = dtmPremiumEndDate.AddMonths(dtmMaturityDate.Month - 1)
                    ' A rebuilt date that falls before maturity moves one month later, so the
                    ' result is never before the maturity date.
                    If dtmPremiumEndDate < dtmMaturityDate Then
                        dtmPremiumEndDate = dtmPremiumEndDate.AddMonths(1)
                    End If
                    dtmPremiumPaymentEndDate = dtmPremiumEndDate
                Else
                    Dim dtmPaymentEndDate As Date
                    ' In age mode this is the birthday at the target age, e.g. the birth date plus
                    ' 65 years.
                    dtmPaymentEndDate = dtmDOB.Value.AddYears(Me.RetirementAgeOrTerm)
                    dtmPremiumPaymentEndDate = dtmPaymentEndDate
                    ' When the birth day comes after the start day, the end date moves to the
                    ' start day of the following month, wrapping December to January of the next
                    ' year; otherwise the birthday itself is kept. Example: birth day 20 in March
                    ' with start day 10 gives day 10 of April.
                    If dtmDOB.Value.Day > dtmPolicyStartDate.Value.Day Then
                        If Month(dtmPaymentEndDate) < 12 Then
                            dtmPaymentEndDate = RepairDate(Me.PolicyStartDate.Value.Day, dtmPaymentEndDate.Month + 1, dtmPaymentEndDate.Year)
                        Else
                            dtmPaymentEndDate = RepairDate(Me.PolicyStartDate.Value.Day, "01", dtmPaymentEndDate.Year + 1)
                        End If
                        dtmPremiumPaymentEndDate = dtmPaymentEndDate
                    End If
                End If
                Return dtmPremiumPaymentEndDate
            End Get
        End Property

#Region "ICIS"
        Public ReadOnly Property AgeAtPremiumPaymentEndDate() As Double
            Get
                ' Whole years between the birth date and the premium end date, computed by the
                ' DateDifference extension. Throws when the birth date is missing, and also raises
                ' any exception from PremiumPaymentEndDate.
                Return Me.LifeAssured.DateOfBirth.Value.DateDifference(Me.PremiumPaymentEndDate, IntervalType.Years, PrecisionType.ToWholeDifference)
            End Get
        End Property
#End Region

#End Region

#Region "Functions"

        ''' <summary>
        ''' Determines whether the GNB input has benefits selected
        ''' </summary>
        Public ReadOnly Property HasBenefits() As Boolean
            Get
                ' True when either benefit is present. Because of AndAlso, WOPBenefit is read only
                ' when the BU benefit is absent.
                If Not Me.BUBenefit.HasBenefit AndAlso Not Me.WOPBenefit.HasBenefit Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property
        ''' <summary>
        ''' True only when every listed field matches and BUBenefit.IsEqual holds in both
        ''' directions: the condition calls it on the other instance, and the result calls it on
        ''' this one. Strings use VB's =, so Nothing equals an empty string, and dates go through
        ''' NDateChanged. The life assured is compared by gender and birth date only. The policy
        ''' owner, broker id, product id, the integer fund growth fields, offer, recalculation mode
        ''' and the rating and offer flags are not compared.
        ''' </summary>
        Public Function IsEqual(ByVal quoteInput As GNB_Input) As Boolean
            Dim blnOutput As Boolean = False
            If quoteInput.QuoteRef = Me.QuoteRef AndAlso _
                quoteInput.QuoteName = Me.QuoteName AndAlso _
                quoteInput.QuoteDescription = Me.QuoteDescription AndAlso _
                quoteInput.PremiumFrequency = Me.PremiumFrequency AndAlso _
                quoteInput.PremiumType = Me.PremiumType AndAlso _
                quoteInput.RetirementAgeOrTerm = Me.RetirementAgeOrTerm AndAlso _
                quoteInput.ShortenedPremiumPaymentCheck = Me.ShortenedPremiumPaymentCheck AndAlso _
                quoteInput.ShortenedPremiumPaymentTerm = Me.ShortenedPremiumPaymentTerm AndAlso _
                quoteInput.CalculationBasis = Me.CalculationBasis AndAlso _
                quoteInput.SinglePremium = Me.SinglePremium AndAlso _
                (quoteInput.GuaranteedPeriod = Me.GuaranteedPeriod OrElse (Me.GuaranteedPeriod = 0 AndAlso quoteInput.GuaranteedPeriod = -1)) AndAlso _
                quoteInput.FundGrowthGroupText = Me.FundGrowthGroupText AndAlso _
                quoteInput.FundGrowthRateText = Me.FundGrowthRateText AndAlso _
                quoteInput.InflationRate = Me.InflationRate AndAlso _
                quoteInput.IndexationRate = Me.IndexationRate AndAlso _
                quoteInput.BrokerCommissionCode = Me.BrokerCommissionCode AndAlso _
                quoteInput.WOPBenefit.IsEqual(Me.WOPBenefit) AndAlso _
                quoteInput.CalculationBasisAmount = Me.CalculationBasisAmount AndAlso _
                quoteInput.DurationCode = Me.DurationCode AndAlso _
                quoteInput.LifeAssured.Gender = Me.LifeAssured.Gender AndAlso _
                Not Me.LifeAssured.DateOfBirth.NDateChanged(quoteInput.LifeAssured.DateOfBirth) AndAlso _
                Not Me.PolicyStartDate.NDateChanged(quoteInput.PolicyStartDate) AndAlso _
                quoteInput.BUBenefit.IsEqual(Me.BUBenefit) AndAlso _
                quoteInput.WOPBenefit.IsEqual(Me.WOPBenefit) Then blnOutput = Me.BUBenefit.IsEqual(quoteInput.BUBenefit)

            Return blnOutput
        End Function

        ''' <summary>
        ''' Plain flags with no logic that read False until set. None of them takes part in IsEqual.
        ''' </summary>
        Public Property HasRating As Boolean
        Public Property ShowOffer1() As Boolean
        Public Property ShowOffer2() As Boolean
        Public Property ShowOffer3() As Boolean

#End Region

    End Class

End Namespace

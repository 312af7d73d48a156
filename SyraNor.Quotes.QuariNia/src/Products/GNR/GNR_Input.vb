' Holds every input for one GNR quote and derives from them the ages, terms and end dates the
' calculator works with. The constructor seeds defaults, creating fresh PolicyOwner and
' LifeAssured clients and a start date from GetDefaultPolicyStartDate. Most derived properties
' read LifeAssured.DateOfBirth and PolicyStartDate through .Value, so both must hold a value
' before they are read. DurationCode decides whether RetirementAgeOrTerm is an age (0) or a term
' in years (1), and AgeAtCommencement, PolicyTerm, AgeAtRetirement, MaturityDate,
' PremiumPaymentEndDate and WopEndDate all build on that choice. IsEqual compares two inputs field
' by field, and ClientId writes through to both clients.
Option Strict On
Option Explicit On

Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Benefits

Namespace Products.GNR

''' <summary>
''' This class represents an input for Group connect dynamic calculator.
''' </summary>
Public Class GNR_Input
    Implements IQuoteInput

#Region "Constructors"

    Public Sub New()
        ' The ProductId setter ignores its value, so this assignment has no effect; the getter
        ' always returns GNR.
        ProductId = Enums.Calculator_Types.GNR
        PolicyOwner = New Client()
        LifeAssured = New Client()
        BrokerId = 0
        Funds = New List(Of Fund)
        QuoteRef = 0
        QuoteName = String.Empty
        QuoteDescription = String.Empty
        PolicyStartDate = GetDefaultPolicyStartDate()
        FENTATIAFundPercentage = 0
        ' Must follow the creation of LifeAssured above, otherwise it would set the flag on a
        ' client that is then replaced.
        LifeAssured.IsOccupationDetailsRequired = True
        GuaranteedPeriod = 0
        PremiumType = PremiumType.Regular_Prem
        CalculationBasis = CalculationBasis.Premium_Led_B
        CalculationBasisAmount = 0
        PremiumFrequency = 0
        BrokerCommissionCode = CommissionOptions.VP
        SinglePremium = 0
        DurationCode = 0
        RetirementAgeOrTerm = 0
        ShortPaymentTermCheck = 0
        ShortenedPremiumPaymentTerm = 0
        FundGrowthGroup = 0
        FundGrowthRate = 0
        FundGrowthRateType = GrowthRateGroupType.GrossRates
        ' Growth, indexation and inflation rates are kept as percent text, and IsEqual compares
        ' them as strings, so "5%" and "5.0%" count as different inputs.
        FundGrowthRateText = "5%"
        IndexationRate = "3%"
        InflationRate = "0%"
        PerMilleDurLife = 0
        PercentAddLife = 0
        PerMilleAddLife = 0
        PerMilleDurDisability = 0
        PercentAddDisability = 0
        PerMilleAddDisability = 0
        ClientId = 0
        HasRating = False
        IsRated = False
        ShowOffer1 = False
        ShowOffer2 = False
        ShowOffer3 = False
        CalculationOffer = OfferOptions.StandardOption
        BUBenefit = New BUSettings()
        HasBuBenefit = False
        WOPBenefit = New WOPSettings()
        spPaymentMode = sp_PaymentMode.Einzahlung
        RecalculationMode = RecalculationMode.IncreasePremium
        AnnuityType = AnnuityType.TeilDynamishce
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Not compared by IsEqual, unlike AnnuityType below.
    ''' </summary>
    Public Property RecalculationMode As RecalculationMode
    Public Property AnnuityType As AnnuityType

    Public Property Funds As List(Of Fund)

    ''' <summary>
    ''' Returns the later of the 62nd birthday and the start date plus a minimum wait. Example: born
    ''' 1970-03-10, regular premium starting 2030-06-01 gives a 62nd birthday of 2032-03-10, while
    ''' start plus 5 years is 2035-06-01, so 2035-06-01 is returned.
    ''' </summary>
    Public ReadOnly Property EarliestRetirementDate As Date
        Get
            ' The initial 5 is always overwritten by the branch below; single premium waits 1
            ' year, every other premium type 5.
            Dim yearsToAdd As Integer = 5
            Dim retirementDate As Date = LifeAssured.DateOfBirth.Value.AddYears(62)

            If PremiumType = PremiumType.Single_Prem Then
                yearsToAdd = 1
            Else
                yearsToAdd = 5
            End If

            If retirementDate < (PolicyStartDate.Value.AddYears(yearsToAdd)) Then
                retirementDate = PolicyStartDate.Value.AddYears(yearsToAdd)
            End If
            Return retirementDate

        End Get
    End Property

    ''' <summary>
    ''' Example: with UWPwithSingleFunds, funds summing to 70 and a FENTATIA share of 30 give 100.
    ''' </summary>
    Public ReadOnly Property TotalPrecentOfAssignedFunds As Integer

        Get
            Dim totalPrecent As Integer = 0
            If Me.FundSelection.HasValue Then
                totalPrecent = 100

                ' Only these two selections sum the fund shares with the FENTATIA share. Other
                ' selections report a fixed 100, and no selection reports 0.
                If Me.FundSelection = Products.GNR.FundSelection.UWPwithSingleFunds Or Me.FundSelection = Products.GNR.FundSelection.SingleFundsOnly Then
                    totalPrecent = Funds.Percentage + FENTATIAFundPercentage
                End If
            End If

            Return totalPrecent
        End Get
    End Property
    Public Property FundSelection As FundSelection?

    Public ReadOnly Property totalNumberOfAssignedFunds As Integer
        Get
            Dim currentTotal As Integer = Funds.Count

            ' The FENTATIA fund counts as one more fund when FENTATIACheck is set.
            If FENTATIACheck = True Then
                currentTotal += 1
            End If

            Return currentTotal
        End Get
    End Property

    Public Property WOPBenefit As WOPSettings
    Public Property BUBenefit As BUSettings
    ''' <summary>
    ''' Separate from BUBenefit.HasBenefit; HasBenefits and NoOfBenefitsSelect read the latter,
    ''' while IsEqual compares both.
    ''' </summary>
    Public Property HasBuBenefit As Boolean

    Public Property PolicyOwner As Client
    Public Property LifeAssured As Client

    Public Property BrokerId As Integer Implements IQuoteInput.BrokerId

    Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef

    ''' <summary>
    ''' Should represent short summary of quote
    ''' </summary>
    Public Property QuoteName As String Implements IQuoteInput.QuoteName
    ''' <summary>
    ''' Should represent details of quote
    ''' </summary>
    Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription

    Public Property PolicyStartDate As Date? Implements IQuoteInput.PolicyStartDate


    Public Property FENTATIACheck As Boolean

    ''' <summary>
    ''' Example: a 100 percent FENTATIA share with PolicyTerm 20 gives CRK_1, and with 21 gives
    ''' CRK_2; any share from 50 up, other than exactly 100 (so including values above 100), gives
    ''' CRK_3; anything below 50, including 0, gives CRK_4.
    ''' </summary>
    Public ReadOnly Property CRKCategory As CRKCategory

        Get
            Dim _CRK As CRKCategory

            Select Case FENTATIAFundPercentage
                Case 100
                    If PolicyTerm <= 20 Then
                        _CRK = CRKCategory.CRK_1
                    Else
                        _CRK = CRKCategory.CRK_2
                    End If
                Case Is >= 50 : _CRK = CRKCategory.CRK_3
                Case Else : _CRK = CRKCategory.CRK_4
            End Select

            Return _CRK
        End Get

    End Property

    Public Property spPaymentMode As sp_PaymentMode?

    Public Property FENTATIAFundPercentage As Integer
    Public Property APMFundPercentage As Integer

    Public Property GuaranteedPeriod As Integer

    Public Property PremiumType As PremiumType

    Public Property CalculationBasis As CalculationBasis

    Public Property CalculationBasisAmount As Decimal

    Public Property PremiumFrequency As Integer
    Public Property BrokerCommissionCode As CommissionOptions

    ''' <summary>
    ''' 0 means RetirementAgeOrTerm is a retirement age and 1 means a term in years; the derived
    ''' properties below branch on these two values.
    ''' </summary>
    Public Property DurationCode As Integer
    ''' <summary>
    ''' Either copies client's age (if duration code = 0) or stores number of years to the maturity date
    ''' </summary>
    Public Property RetirementAgeOrTerm As Integer
    ''' <summary>
    ''' Zero means premiums run for the whole PolicyTerm; any other value switches PremiumTerm to
    ''' ShortenedPremiumPaymentTerm.
    ''' </summary>
    Public Property ShortPaymentTermCheck As Integer
    ''' <summary>
    ''' PremiumPaymentEndDate tests this value itself, not ShortPaymentTermCheck, so a positive
    ''' value here shortens the payment end date even when the check is 0.
    ''' </summary>
    Public Property ShortenedPremiumPaymentTerm As Decimal
    Public Property FundGrowthGroupText As String
    Public Property FundGrowthGroup As Integer
    Public Property FundGrowthRate As Integer
    Public Property FundGrowthRateType As GrowthRateGroupType
    Public Property FundGrowthRateText As String
    Public Property IndexationRate As String
    Public Property InflationRate As String

    Public Property CalculationOffer As OfferOptions

    Public Property SinglePremium As Decimal

    Public Property PerMilleDurLife As Decimal
    Public Property PercentAddLife As Decimal
    Public Property PerMilleAddLife As Decimal
    Public Property PerMilleDurDisability As Decimal
    Public Property PercentAddDisability As Decimal
    Public Property PerMilleAddDisability As Decimal

    Public Property HasRating As Boolean
    Public Property IsRated As Boolean

    Public Property ShowOffer1 As Boolean
    Public Property ShowOffer2 As Boolean
    Public Property ShowOffer3 As Boolean

    Public Property ProductId As Enums.Calculator_Types Implements IQuoteInput.ProductId
        Get
            Return Enums.Calculator_Types.GNR
        End Get
        Set(value As Enums.Calculator_Types)
        End Set
    End Property

    ''' <summary>
    ''' Constant 0 whatever the inputs.
    ''' </summary>
    Public ReadOnly Property Loading() As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The getter reads only PolicyOwner, while the setter keeps both clients in step; changing
    ''' ClientId on a client directly can leave the two ids different.
    ''' </summary>
    Public Property ClientId As Integer Implements IQuoteInput.ClientId
        Get
            Return PolicyOwner.ClientId
        End Get
        Set(value As Integer)
            PolicyOwner.ClientId = value
            LifeAssured.ClientId = value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 when either date is missing, which in turn makes PolicyTerm with DurationCode 0
    ''' equal to the full retirement age.
    ''' </summary>
    Public ReadOnly Property AgeAtCommencement As Integer
        Get
            Dim _AgeAtCommencement As Integer = 0
            If LifeAssured.DateOfBirth.HasValue Then
                If PolicyStartDate.HasValue Then
                    _AgeAtCommencement = GetAgeAtCommencement(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value)
                End If
            End If
            Return _AgeAtCommencement
        End Get
    End Property

    ''' <summary>
    ''' Example: DurationCode 1, a term of 25 and an age at commencement of 40 give 65. Any
    ''' DurationCode other than 0 or 1 leaves the result at 0.
    ''' </summary>
    Public ReadOnly Property AgeAtRetirement As Integer
        Get

            Dim _AgeAtRetirement As Integer
            'Age at retirement = 
            'retirement age if duration code is age
            If DurationCode = 0 Then
                _AgeAtRetirement = RetirementAgeOrTerm
            ElseIf DurationCode = 1 Then
                'Age at retirement = Age at commencement + term 
                _AgeAtRetirement = RetirementAgeOrTerm + AgeAtCommencement
            End If

            Return _AgeAtRetirement
        End Get
    End Property

    ''' <summary>
    ''' Every non-zero DurationCode is treated as a term here, unlike AgeAtRetirement. Example:
    ''' DurationCode 0, retirement age 65, age at commencement 40 gives 25.
    ''' </summary>
    Public ReadOnly Property PolicyTerm() As Integer
        Get
            Dim _PolicyTerm As Integer = 0
            If DurationCode = 0 Then
                _PolicyTerm = RetirementAgeOrTerm - AgeAtCommencement
            Else
                _PolicyTerm = RetirementAgeOrTerm
            End If
            Return _PolicyTerm
        End Get
    End Property

    Public ReadOnly Property PremiumTerm As Integer
        Get
            Dim _PremiumTerm As Integer = 0
            If ShortPaymentTermCheck = 0 Then
                _PremiumTerm = PolicyTerm
            Else
                ' CInt rounds to the nearest whole number with halves going to the even one, so a
                ' shortened term of 12.5 gives 12.
                _PremiumTerm = CInt(ShortenedPremiumPaymentTerm)
            End If
            Return _PremiumTerm
        End Get
    End Property

    ''' <summary>
    ''' With an age basis the date takes the start date's day in the birth month of the retirement
    ''' year, moved one month on when the birthday falls later in the month than the start day.
    ''' Example: born 1980-05-20, start day 1, age 65 gives 2045-05-01, then 2045-06-01.
    ''' DurationCode values other than 0 and 1 return the default Date.
    ''' </summary>
    Public ReadOnly Property MaturityDate As Date
        Get
            Dim _MaturityDate As Date
            If DurationCode = 0 Then
                _MaturityDate = RepairDate(PolicyStartDate.Value.Day, LifeAssured.DateOfBirth.Value.Month, LifeAssured.DateOfBirth.Value.Year + RetirementAgeOrTerm)
                If LifeAssured.DateOfBirth.Value.Day > PolicyStartDate.Value.Day Then
                    _MaturityDate = _MaturityDate.AddMonths(1)
                End If
            ElseIf DurationCode = 1 Then
                _MaturityDate = PolicyStartDate.Value.AddYears(RetirementAgeOrTerm)
            End If
            Return _MaturityDate
        End Get
    End Property

    ''' <summary>
    ''' When the BU claim end age equals the retirement age on an age basis, MaturityDate is reused
    ''' so both dates agree; otherwise the years come from BUBenefit and must have a value.
    ''' </summary>
    Public ReadOnly Property BUClaimEndDate As Date
        Get
            Dim _claimEndDate As Date
            If DurationCode = 0 And BUBenefit.ClaimEndAge = AgeAtRetirement Then
                _claimEndDate = MaturityDate
            Else
                _claimEndDate = PolicyStartDate.Value.AddYears(BUBenefit.YearsToClaimEndAge(AgeAtCommencement).Value)
            End If
            Return _claimEndDate
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as BUClaimEndDate, but using the coverage end age, which also depends on the
    ''' life assured.
    ''' </summary>
    Public ReadOnly Property BUEndCoverageDate As Date
        Get
            Dim _coverageEndDate As Date
            If DurationCode = 0 And BUBenefit.CoverageEndAge(LifeAssured).Value = AgeAtRetirement Then
                _coverageEndDate = MaturityDate
            Else
                _coverageEndDate = PolicyStartDate.Value.AddYears(BUBenefit.YearsToCoverageEndAge(LifeAssured, AgeAtCommencement).Value)
            End If
            Return _coverageEndDate
        End Get
    End Property

    ''' <summary>
    ''' Example: age at commencement 40 gives the start date plus 45 years.
    ''' </summary>
    Public ReadOnly Property MaxRetirementDate As Date
        Get
            Return PolicyStartDate.Value.AddYears(85 - AgeAtCommencement)
        End Get
    End Property

    ''' <summary>
    ''' Branches are tried in order: an explicit shortened term, then a cap at age 75, then a term
    ''' basis, then an age basis. Example for the cap: age 50 with a 30-year term reaches 80, so
    ''' payments end at the start date plus 25 years.
    ''' </summary>
    Public ReadOnly Property PremiumPaymentEndDate As Date
        Get
            Dim _PremiumPaymentEndDate As Date
            Dim monthsToAdd As Integer
            Dim termExpiryDate As Date

            If (Val(ShortenedPremiumPaymentTerm) > 0) Then
                ' CType rounds the decimal term to a whole number of years before it is added.
                _PremiumPaymentEndDate = PolicyStartDate.Value.AddYears(CType(ShortenedPremiumPaymentTerm, Integer))
            ElseIf (Val(ShortenedPremiumPaymentTerm) = 0 And (AgeAtCommencement + PolicyTerm) > 75) Then
                _PremiumPaymentEndDate = PolicyStartDate.Value.AddYears(75 - AgeAtCommencement)
                Return _PremiumPaymentEndDate
            ElseIf Val(ShortenedPremiumPaymentTerm) = 0 And (DurationCode = 1) Then
                _PremiumPaymentEndDate = PolicyStartDate.Value.AddYears(RetirementAgeOrTerm)
                monthsToAdd = _PremiumPaymentEndDate.Month - 1
                ' January always has 31 days, so building the date in January accepts any start
                ' day; AddMonths then moves it back to the target month and clamps the day to that
                ' month's length.
                termExpiryDate = New Date(_PremiumPaymentEndDate.Year, 1, PolicyStartDate.Value.Day)
                termExpiryDate = termExpiryDate.AddMonths(monthsToAdd)
                ' Example: start 2030-03-15 with term 20 gives 2050-03-15; rebuilding from
                ' 2050-01-15 plus two months gives the same date, so no extra month is added.
                If termExpiryDate < _PremiumPaymentEndDate Then
                    termExpiryDate = termExpiryDate.AddMonths(1)
                End If

                Return termExpiryDate
            Else

                ' Age basis, and any DurationCode other than 1, takes the birthday at the
                ' retirement age and realigns it to the start day, as MaturityDate does.
                termExpiryDate = LifeAssured.DateOfBirth.Value.AddYears(RetirementAgeOrTerm)
                _PremiumPaymentEndDate = termExpiryDate
                If LifeAssured.DateOfBirth.Value.Day > PolicyStartDate.Value.Day Then

                    ' A December birthday rolls over to month 1 of the following year, because
                    ' month 13 does not exist.
                    If Month(termExpiryDate) < 12 Then
                        termExpiryDate = RepairDate(PolicyStartDate.Value.Day, termExpiryDate.Month + 1, termExpiryDate.Year)
                    Else
                        termExpiryDate = RepairDate(PolicyStartDate.Value.Day, Convert.ToInt32("01"), termExpiryDate.Year + 1)
                    End If

                    _PremiumPaymentEndDate = termExpiryDate
                Else
                    termExpiryDate = RepairDate(PolicyStartDate.Value.Day, termExpiryDate.Month, termExpiryDate.Year)

                    _PremiumPaymentEndDate = termExpiryDate
                End If


            End If
            Return _PremiumPaymentEndDate


        End Get
    End Property

    Public ReadOnly Property AgeAtPremiumPaymentEndDate As Double
        Get
            Dim _ageAtPremiumPaymentEndDate As Double
            ' Whole years between birth and the premium payment end date, so it inherits every
            ' branch of PremiumPaymentEndDate.
            _ageAtPremiumPaymentEndDate = DateDifference(LifeAssured.DateOfBirth.Value, PremiumPaymentEndDate, IntervalType.Years, PrecisionType.ToWholeDifference)

            Return _ageAtPremiumPaymentEndDate
        End Get
    End Property

    ''' <summary>
    ''' Only the BU benefit is counted, so the result is 0 or 1 even when a WOP benefit is present.
    ''' </summary>
    Public ReadOnly Property NoOfBenefitsSelect As Integer
        Get

            Dim NoOfBenefits As Integer = 0
            If BUBenefit.HasBenefit Then
                NoOfBenefits = 1
            End If

            Return NoOfBenefits
        End Get
    End Property

    ''' <summary>
    ''' Result is the earlier of the premium payment end date and the first start-date anniversary
    ''' after the 67th birthday. Example: born 1970-08-10, start 2030-03-01: 2037-03-01 is not after
    ''' 2037-08-10, so the anniversary becomes 2038-03-01, and that is returned if it falls before
    ''' the premium payment end date.
    ''' </summary>
    Public ReadOnly Property WopEndDate As Date
        Get
            'Smallest of the following two
            '1. Date when the life assured turns age 67. (Matures On that day.)
            '2. Premium payment end date.

            'Check for Policy start date's day of the month is less than the life assured's date of birth.
            'Append the year to the date of month is the mutual string and 
            'if its year is greater than 67 add one year. 

            Dim ActualDate As Date
            Dim ThresholdDate As Date
            Dim tempdate As Date

            ActualDate = PremiumPaymentEndDate

            ThresholdDate = New Date(Year(LifeAssured.DateOfBirth.Value.AddYears(67)), Month(PolicyStartDate.Value), Day(PolicyStartDate.Value))

            ' An anniversary on the 67th birthday itself is not after it, so it also moves to the
            ' next year.
            If ThresholdDate > New Date(Year(LifeAssured.DateOfBirth.Value.AddYears(67)), Month(LifeAssured.DateOfBirth.Value), Day(LifeAssured.DateOfBirth.Value)) Then
                tempdate = New Date(Year(LifeAssured.DateOfBirth.Value.AddYears(67)), Month(PolicyStartDate.Value), Day(PolicyStartDate.Value))
            Else
                tempdate = New Date(Year(LifeAssured.DateOfBirth.Value.AddYears(67)) + 1, Month(PolicyStartDate.Value), Day(PolicyStartDate.Value))
            End If


            If tempdate < ActualDate Then
                ActualDate = tempdate
            End If

            Return ActualDate


        End Get
    End Property

#End Region

#Region "Functions"
    ''' <summary>
    ''' quoteInput and its LifeAssured, WOPBenefit, BUBenefit and Funds must all be set, because
    ''' each is read directly. VB string comparison treats Nothing as equal to an empty string, so
    ''' an unset FundGrowthGroupText matches "".
    ''' </summary>
    Public Function IsEqual(quoteInput As GNR_Input) As Boolean
        Dim isEqualReturn As Boolean = True


        ' OrElse stops at the first difference. Fields not listed here do not affect equality,
        ' including FundSelection, FENTATIACheck, APMFundPercentage, ClientId, BrokerId,
        ' CalculationOffer, spPaymentMode, RecalculationMode and the per-mille and percent rates.
        If quoteInput.QuoteRef <> QuoteRef _
                OrElse quoteInput.QuoteName <> QuoteName _
                OrElse quoteInput.QuoteDescription <> QuoteDescription _
                OrElse quoteInput.LifeAssured.Gender <> LifeAssured.Gender _
                OrElse LifeAssured.DateOfBirth.NDateChanged(quoteInput.LifeAssured.DateOfBirth) _
                OrElse PolicyStartDate.NDateChanged(quoteInput.PolicyStartDate) _
                OrElse quoteInput.FENTATIAFundPercentage <> FENTATIAFundPercentage _
                OrElse quoteInput.GuaranteedPeriod <> GuaranteedPeriod _
                OrElse quoteInput.WOPBenefit.PercentAdd <> WOPBenefit.PercentAdd _
                OrElse quoteInput.PremiumType <> PremiumType _
                OrElse quoteInput.CalculationBasis <> CalculationBasis _
                OrElse quoteInput.CalculationBasisAmount <> CalculationBasisAmount _
                OrElse quoteInput.PremiumFrequency <> PremiumFrequency _
                OrElse quoteInput.BrokerCommissionCode <> BrokerCommissionCode _
                OrElse quoteInput.SinglePremium <> SinglePremium _
                OrElse quoteInput.DurationCode <> DurationCode _
                OrElse quoteInput.RetirementAgeOrTerm <> RetirementAgeOrTerm _
                OrElse quoteInput.ShortPaymentTermCheck <> ShortPaymentTermCheck _
                OrElse quoteInput.ShortenedPremiumPaymentTerm <> ShortenedPremiumPaymentTerm _
                OrElse quoteInput.FundGrowthGroupText <> FundGrowthGroupText _
                OrElse quoteInput.FundGrowthRateText <> FundGrowthRateText _
                OrElse quoteInput.IndexationRate <> IndexationRate _
                OrElse quoteInput.InflationRate <> InflationRate _
                OrElse quoteInput.WOPBenefit.HasBenefit <> WOPBenefit.HasBenefit _
                OrElse quoteInput.HasBuBenefit <> HasBuBenefit _
                OrElse Not quoteInput.BUBenefit.IsEqual(BUBenefit) _
                OrElse Not quoteInput.Funds.AreEqual(Funds) _
                OrElse quoteInput.AnnuityType <> AnnuityType Then

            isEqualReturn = False
        End If

        Return isEqualReturn
    End Function

    ''' <summary>
    ''' Reads BUBenefit.HasBenefit rather than HasBuBenefit, so it returns True when either settings
    ''' object reports a benefit.
    ''' </summary>
    Public Function HasBenefits() As Boolean

        If BUBenefit.HasBenefit = False _
            AndAlso WOPBenefit.HasBenefit = False Then
            Return False
        End If

        Return True

    End Function
#End Region

End Class
End Namespace

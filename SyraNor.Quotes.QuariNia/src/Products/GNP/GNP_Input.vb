' Holds every input for one GNP quote and derives policy ages, terms and dates from those inputs.
' The constructor sets defaults and creates the two Client objects, the benefit settings and an
' empty fund list. The derived properties can read those objects, and ClientId can write to both
' clients, as soon as the object exists. The derived values feed each other: AgeAtCommencement
' feeds PolicyTerm and AgeAtRetirement, which feed PremiumTerm, MaturityDate, the BU end dates and
' PremiumPaymentEndDate. Most of them call .Value on PolicyStartDate or the life assured's
' DateOfBirth, so those must be set before they are read. IsEqual checks a fixed set of fields
' against another input, and CloneFunds copies the fund list item by item.
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.Constants
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace Products.GNP

    ''' <summary>
    ''' Implements IQuoteInput through BrokerId, QuoteRef, QuoteName, QuoteDescription,
    ''' PolicyStartDate, ProductId and ClientId. The other members belong to this product only.
    ''' </summary>
    Public Class GNP_Input
        Implements IQuoteInput
#Region " Constructor "
        Sub New()
            ' This assignment has no effect, because the ProductId setter discards its value and
            ' the getter always returns Calculator_Types.GNP.
            ProductId = Calculator_Types.GNP
            PolicyOwner = New Client
            ' LifeAssured must exist before the IsOccupationDetailsRequired assignment further
            ' down and before ClientId is set. The ClientId setter writes into both PolicyOwner
            ' and LifeAssured.
            LifeAssured = New Client
            BrokerId = 0
            QuoteRef = 0
            QuoteName = String.Empty
            QuoteDescription = String.Empty
            ' PolicyStartDate is nullable. BUClaimEndDate, BUEndCoverageDate, MaturityDate and
            ' PremiumPaymentEndDate all read its value, so they throw if it is later set to
            ' Nothing.
            PolicyStartDate = GetDefaultPolicyStartDate()
            GuaranteedPeriod = 0
            PremiumType = PremiumType.Regular_Prem
            CalculationBasis = CalculationBasis.Premium_Led_B
            CalculationBasisAmount = 0
            PremiumFrequency = 0
            BrokerCommissionCode = CommissionOptions.VP
            SinglePremium = 0
            DurationCode = 0
            RetirementAgeOrTerm = 0
            SinglePremiumTopUp = 0
            ShortPaymentTermCheck = 0
            ShortenedPremiumPaymentTerm = 0
            FundGrowthRateType = GrowthRateGroupType.NetRates
            ' The growth settings are kept both as text and as integers. IsEqual compares only the
            ' text forms, FundGrowthGroupText and FundGrowthRateText, and not FundGrowthGroup or
            ' FundGrowthRate.
            FundGrowthGroupText = "1; 4; 6; 8%"
            FundGrowthGroup = 0
            FundGrowthRate = 0
            FundGrowthRateText = "6%"
            ' Indexation and inflation rates are stored as percentage strings, and IsEqual
            ' compares them as plain text.
            IndexationRate = "3%"
            InflationRate = "0%"
            HasFENTATIAFunds = False
            FENTATIAFundPercentage = 0
            LifeAssured.IsOccupationDetailsRequired = True
            ' This goes through the ClientId property, so it resets the ClientId of both clients
            ' created above.
            ClientId = 0
            IsRated = False
            HasRating = False
            ShowOffer1 = False
            ShowOffer2 = False
            CalculationOffer = OfferOptions.StandardOption

            ' After construction none of the five benefit objects is Nothing. NoOfBenefitsSelect,
            ' HasBenefits and IsEqual read them without any null check.
            BUBenefit = New BUSettings
            WOPBenefit = New WOPSettings
            DisabilityBenefit = New DisablilityBenefitSettings
            LifeCoverBenefit = New LifeCoverBenefit
            CriticalIllnessBenefit = New CriticalIllnessBenefit
            RecalculationMode = Products.GNP.RecalculationMode.IncreasePremium
            ' Starts as an empty list, so CloneFunds and totalNumberOfAssignedFunds work on a new
            ' input. Replacing the list through the setter bypasses this default.
            Funds = New List(Of Fund)
        End Sub   'New
#End Region

#Region " Properties for GNP "

        ''' <summary>
        ''' Can be replaced or set to Nothing through the setter. totalNumberOfAssignedFunds treats
        ''' Nothing as zero funds, but CloneFunds and the single-fund branch of
        ''' TotalPrecentOfAssignedFunds expect a list.
        ''' </summary>
        Public Property Funds As List(Of Fund)

        ''' <summary>
        ''' Compared by IsEqual but not added into TotalPrecentOfAssignedFunds.
        ''' </summary>
        Public Property APMFundPercentage As Integer

        Public Property IsGIRAnnuityRequired As Boolean


        ''' <summary>
        ''' Kept separate from FENTATIACheck and not synchronised with it by this class. IsEqual
        ''' compares this flag, while totalNumberOfAssignedFunds reads FENTATIACheck.
        ''' </summary>
        Public Property HasFENTATIAFunds As Boolean
        Public Property BUBenefit As BUSettings

        ''
        '' Property WOPBenefit enabled for GNP
        ''
        Public Property WOPBenefit As WOPSettings
        Public Property DisabilityBenefit As DisablilityBenefitSettings
        Public Property LifeCoverBenefit As LifeCoverBenefit
        Public Property CriticalIllnessBenefit As CriticalIllnessBenefit
        Public Property PolicyOwner As Client
        Public Property LifeAssured As Client
        Public Property BrokerId As Integer Implements Interfaces.IQuoteInput.BrokerId
        Public Property QuoteRef As Integer Implements Interfaces.IQuoteInput.QuoteRef
        Public Property QuoteName As String Implements Interfaces.IQuoteInput.QuoteName
        Public Property QuoteDescription As String Implements Interfaces.IQuoteInput.QuoteDescription
        Public Property PolicyStartDate As Date? Implements Interfaces.IQuoteInput.PolicyStartDate


        Public Property FENTATIACheck As Boolean
        Public Property GuaranteedPeriod As Integer
        Public Property PremiumType As Products.GNP.PremiumType
        Public Property RecalculationMode As Products.GNP.RecalculationMode
        Public Property CalculationBasis As Products.GNP.CalculationBasis
        Public Property CalculationBasisAmount As Decimal
        Public Property PremiumFrequency As Integer
        Public Property BrokerCommissionCode As Enums.CommissionOptions
        ''' <summary>
        ''' Chooses how RetirementAgeOrTerm is read. With Duration_Types.EndAge it is a target age,
        ''' and with Duration_Types.Term it is a number of years. PolicyTerm, AgeAtRetirement,
        ''' MaturityDate and PremiumPaymentEndDate all branch on it.
        ''' </summary>
        Public Property DurationCode As Integer
        Public Property RetirementAgeOrTerm As Integer

        Public Property SinglePremiumTopUp As Integer
        ''' <summary>
        ''' Compared with ShortedTermPayment.Disable in PremiumTerm. Any other value makes
        ''' ShortenedPremiumPaymentTerm the premium term.
        ''' </summary>
        Public Property ShortPaymentTermCheck As Integer
        ''' <summary>
        ''' A term in years. A positive value takes priority in PremiumPaymentEndDate over every
        ''' other rule.
        ''' </summary>
        Public Property ShortenedPremiumPaymentTerm As Integer

        Public Property FundGrowthGroupText As String
        Public Property FundGrowthGroup As Integer
        Public Property FundGrowthRate As Integer
        Public Property FundGrowthRateText As String
        Public Property IndexationRate As String
        Public Property InflationRate As String

        ''<summary>
        ''Returns the total % of funds assigned for the given quote 
        ''by considering users selection of Single Fund - FENTATIA and User can use fund
        ''for the given quote but user can not allocate more than 100% of the total,
        ''combining funds (using percentage) and FENTATIA.
        ''</summary>
        ''<value>Read only property</value>
        ''<returns>Integer value- total percentage of funds</returns>
        ''<remarks></remarks>
        Public ReadOnly Property TotalPrecentOfAssignedFunds As Integer
            Get
                '' Calls method for returning total fund percentage

                Dim totalPercentage As Integer = 0
                ' No fund selection gives 0. Other selections give 100, except the two single-fund
                ' choices, which add Funds.Percentage to FENTATIAFundPercentage, for example 60 + 40 =
                ' 100. Those two need Funds to be set.
                If FundSelection IsNot Nothing Then
                    totalPercentage = 100
                    If FundSelection.Value = Products.GNP.FundSelection.UWPwithSingleFunds Or FundSelection.Value = Products.GNP.FundSelection.SingleFundsOnly Then
                        totalPercentage = Funds.Percentage + FENTATIAFundPercentage
                    End If
                End If
                Return totalPercentage
            End Get

        End Property
        Public Property CalculationOffer As OfferOptions
        Public Property SinglePremium As Decimal
        Public Property FENTATIAFundPercentage As Integer
        Public Property IsRated As Boolean
        Public Property HasRating As Boolean
        Public Property ShowOffer1 As Boolean
        Public Property ShowOffer2 As Boolean
        ''' <summary>
        ''' Always reports GNP, whatever is assigned, so this input can never carry another product
        ''' id.
        ''' </summary>
        Public Property ProductId As Enums.Calculator_Types Implements Interfaces.IQuoteInput.ProductId
            Get
                Return Calculator_Types.GNP
            End Get
            Set(value As Enums.Calculator_Types)

            End Set
        End Property

#End Region

#Region " Calculate Properties "
        ''' <summary>
        ''' WOP is counted only when BU is not selected, so a quote with BU and WOP counts them as
        ''' one. Example: BU, WOP and life cover gives 1 + 0 + 1 = 2.
        ''' </summary>
        Public ReadOnly Property NoOfBenefitsSelect As Integer
            Get
                Dim count As Integer = 0
                If BUBenefit.HasBenefit Then count += 1
                If WOPBenefit.HasBenefit And Not BUBenefit.HasBenefit Then count += 1
                If CriticalIllnessBenefit.HasBenefit Then count += 1
                If LifeCoverBenefit.HasBenefit Then count += 1
                If DisabilityBenefit.HasBenefit Then count += 1

                Return count
            End Get
        End Property
        ''' <summary>
        ''' Always 0.
        ''' </summary>
        ReadOnly Property Loading As Integer
            Get
                Return 0
            End Get
        End Property
        ''' <summary>
        ''' When the claim end age is the retirement age under EndAge, MaturityDate is reused, so
        ''' both dates come out identical, including its month shift. Otherwise whole years are
        ''' added to the start date. If YearsToClaimEndAge returned 25 for a start of 10 Jun 2020,
        ''' the result would be 10 Jun 2045. It throws if that call returns Nothing.
        ''' </summary>
        ReadOnly Property BUClaimEndDate As Date
            ''
            ''
            Get

                If (DurationCode = Duration_Types.EndAge AndAlso BUBenefit.ClaimEndAge = AgeAtRetirement) Then
                    Return Me.MaturityDate
                Else
                    Return PolicyStartDate.Value.AddYears(BUBenefit.YearsToClaimEndAge(AgeAtCommencement).Value)
                End If

            End Get
        End Property
        ''' <summary>
        ''' Same rule as BUClaimEndDate, comparing the BU coverage end age with the retirement age.
        ''' </summary>
        ReadOnly Property BUEndCoverageDate As Date
            Get
                ' Same pattern as BUClaimEndDate, but CoverageEndAge and YearsToCoverageEndAge
                ' also take LifeAssured. Each of their nullable results must have a value, or
                ' .Value throws.
                If (DurationCode = Duration_Types.EndAge AndAlso BUBenefit.CoverageEndAge(LifeAssured).Value = AgeAtRetirement) Then
                    Return Me.MaturityDate
                Else
                    Return PolicyStartDate.Value.AddYears(BUBenefit.YearsToCoverageEndAge(LifeAssured, AgeAtCommencement).Value)
                End If
            End Get
        End Property

        ''' <summary>
        ''' The getter reads only PolicyOwner, while the setter writes both clients. Changing
        ''' LifeAssured.ClientId directly is therefore not reflected here.
        ''' </summary>
        Public Property ClientId As Integer Implements Interfaces.IQuoteInput.ClientId
            Get
                Return PolicyOwner.ClientId
            End Get
            Set(value As Integer)
                PolicyOwner.ClientId = value
                LifeAssured.ClientId = value
            End Set
        End Property

        ''' <summary>
        ''' Calculate Policy Holder Age 
        ''' </summary>
        ''' <returns>LifeAssured Age</returns>
        ''' <remarks></remarks>
        ReadOnly Property AgeAtCommencement As Integer
            Get
                ' Stays 0 when either date is missing. That 0 flows on, so under EndAge PolicyTerm
                ' becomes the whole target age and, under Term, AgeAtRetirement equals the term.
                Dim Age As Integer = 0

                If LifeAssured.DateOfBirth IsNot Nothing AndAlso PolicyStartDate IsNot Nothing Then
                    Age = GetAgeAtCommencement(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value)
                End If

                Return Age
            End Get
        End Property

        ''' <summary>
        ''' Under EndAge, a target age of 65 at age 40 gives 65 - 40 = 25. Under Term, 20 gives 20.
        ''' Under EndAge the result can be negative if the age at commencement exceeds the target
        ''' age.
        ''' </summary>
        ReadOnly Property PolicyTerm As Integer
            Get
                Dim Term As Integer = 0
                If (DurationCode = Duration_Types.EndAge) Then
                    Term = RetirementAgeOrTerm - AgeAtCommencement
                Else
                    Term = RetirementAgeOrTerm
                End If
                Return Term
            End Get
        End Property
        ''
        '' Property to show single premium number for offer 3
        ''
        ReadOnly Property ShowOffer3 As Boolean
            Get
                ' Always False, whatever the other offer flags hold.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns the full PolicyTerm only when the check equals Disable. Otherwise it returns the
        ''' shortened term as stored, even if that is 0.
        ''' </summary>
        ReadOnly Property PremiumTerm As Integer
            Get
                Dim Term As Integer = 0
                If ShortPaymentTermCheck = ShortedTermPayment.Disable Then
                    Term = PolicyTerm
                Else
                    Term = ShortenedPremiumPaymentTerm
                End If
                Return Term
            End Get
        End Property

        ''' <summary>
        ''' Returns True at the first selected benefit. Unlike NoOfBenefitsSelect, WOP counts here
        ''' even when BU is selected.
        ''' </summary>
        ReadOnly Property HasBenefits As Boolean
            Get
                If BUBenefit.HasBenefit Then Return True
                If WOPBenefit.HasBenefit Then Return True
                If CriticalIllnessBenefit.HasBenefit Then Return True
                If LifeCoverBenefit.HasBenefit Then Return True
                If DisabilityBenefit.HasBenefit Then Return True
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Age 0 is returned for any DurationCode that is neither EndAge nor Term. Under Term, 20
        ''' years from age 40 gives 40 + 20 = 60.
        ''' </summary>
        ReadOnly Property AgeAtRetirement As Integer
            Get
                Dim Age As Integer
                If DurationCode = Duration_Types.EndAge Then
                    Age = RetirementAgeOrTerm
                ElseIf DurationCode = Duration_Types.Term Then
                    Age = RetirementAgeOrTerm + AgeAtCommencement
                End If
                Return Age
            End Get
        End Property
        ''' <summary>
        ''' For EndAge, the year is the birth year plus the target age, the month is the birth month
        ''' and the day is the start day; a birth day later than the start day adds a month.
        ''' Example: born 20 Mar 1980, start 10 Jun 2020, age 65 gives 10 Mar 2045, then 10 Apr
        ''' 2045. When the start day does not exist in the birth month, such as day 31 with April,
        ''' the last day of that month is used. Any other DurationCode returns the default Date.
        ''' </summary>
        ReadOnly Property MaturityDate As Date
            Get
                ' Remains the default Date when DurationCode is neither EndAge nor Term.
                Dim MatDate As Date
                If DurationCode = Duration_Types.EndAge Then
                    MatDate = RepairDate(PolicyStartDate.Value.Day, LifeAssured.DateOfBirth.Value.Month, LifeAssured.DateOfBirth.Value.Year + RetirementAgeOrTerm)
                    If (LifeAssured.DateOfBirth.Value.Day > PolicyStartDate.Value.Day) Then
                        MatDate = MatDate.AddMonths(1)
                    End If
                ElseIf DurationCode = Duration_Types.Term Then
                    ' Under Term, Date.AddYears keeps the start day and month. A 29 Feb start that
                    ' lands in a non-leap year becomes 28 Feb.
                    MatDate = PolicyStartDate.Value.AddYears(RetirementAgeOrTerm)
                End If
                Return MatDate
            End Get
        End Property
        '' property to get the total number of assigned funds to a quote
        ReadOnly Property totalNumberOfAssignedFunds As Integer
            Get
                ' Assigning to the property name uses it as the return variable, so the additions
                ' below build on this value. A Funds of Nothing counts as zero funds.
                If (IsNothing(Funds)) Then
                    totalNumberOfAssignedFunds = 0
                Else
                    totalNumberOfAssignedFunds = Funds.Count
                End If
                ' A set FENTATIACheck adds one slot to the count. Example: three funds with the
                ' check set gives 4.
                If Me.FENTATIACheck Then
                    totalNumberOfAssignedFunds += 1
                End If
            End Get
        End Property
        ''Property to get Premium Payment End Date
        ReadOnly Property PremiumPaymentEndDate As Date
            Get
                ' The branches are tested in order and the first match wins. A positive
                ' ShortenedPremiumPaymentTerm gives the start date plus that many years, whatever
                ' the duration type.
                If (Val(ShortenedPremiumPaymentTerm) > 0) Then
                    Return CDate(PolicyStartDate).AddYears(Me.ShortenedPremiumPaymentTerm)
                ElseIf (Val(ShortenedPremiumPaymentTerm) = ShortedTermPayment.Disable And (Me.AgeAtCommencement + Me.PolicyTerm > 75)) Then
                    Return CDate(PolicyStartDate).AddYears(75 - AgeAtCommencement)
                ElseIf (Val(ShortenedPremiumPaymentTerm) = ShortedTermPayment.Disable And DurationCode = Duration_Types.Term) Then
                    Dim tmpRefPremiumPaymentEndDate As Date = CDate(PolicyStartDate).AddYears(RetirementAgeOrTerm)
                    Dim tmpPremiumPaymentEndDate As Date
                    tmpPremiumPaymentEndDate = New Date(tmpRefPremiumPaymentEndDate.Year, 1, CDate(PolicyStartDate).Day)
                    tmpPremiumPaymentEndDate = tmpPremiumPaymentEndDate.AddMonths(tmpRefPremiumPaymentEndDate.Month - 1)
                    If tmpPremiumPaymentEndDate < tmpRefPremiumPaymentEndDate Then
                        tmpPremiumPaymentEndDate = tmpPremiumPaymentEndDate.AddMonths(1)
                    End If
                    Return tmpPremiumPaymentEndDate
                End If
                ' Reached for the remaining cases, such as EndAge within the age-75 limit. The
                ' date of birth plus the target age is moved to the start day, and a birth day
                ' later than the start day pushes it one month on. Example: born 20 Dec 1980,
                ' start 10 Jun 2020, age 65 gives 20 Dec 2045, then 10 Jan 2046.
                Dim paymentEndDate As Date = LifeAssured.DateOfBirth.Value.AddYears(RetirementAgeOrTerm)
                If (LifeAssured.DateOfBirth.Value.Day > CDate(PolicyStartDate).Day) Then
                    If Month(paymentEndDate) < 12 Then
                        paymentEndDate = RepairDate(CDate(PolicyStartDate).Day, paymentEndDate.Month + 1, paymentEndDate.Year)
                    Else
                        ' December rolls over into January of the following year.
                        paymentEndDate = RepairDate(CDate(PolicyStartDate).Day, Convert.ToInt32("01"), paymentEndDate.Year + 1)
                    End If
                Else
                    paymentEndDate = RepairDate(CDate(PolicyStartDate).Day, paymentEndDate.Month, paymentEndDate.Year)
                End If
                Return paymentEndDate
            End Get
        End Property
        '' prperty to get the age at which premium payment will end
        ReadOnly Property AgeAtPremiumPaymentEndDate As Double
            Get
                ' The whole-year difference between the date of birth and PremiumPaymentEndDate,
                ' returned as Double. It throws if the date of birth is missing.
                Return DateDifference(LifeAssured.DateOfBirth.Value, PremiumPaymentEndDate, IntervalType.Years, PrecisionType.ToWholeDifference)
            End Get
        End Property

        ''' <summary>
        ''' Nothing means no fund selection, which makes TotalPrecentOfAssignedFunds return 0.
        ''' </summary>
        Public Property FundSelection As FundSelection?
        Public Property FundGrowthRateType As GrowthRateGroupType


        ''' <summary>
        ''' The nested If yields 1 only when every listed field matches, and 0 at the first
        ''' difference. It becomes a Boolean on return, with 0 as False and 1 as True. Funds,
        ''' FundSelection, FENTATIACheck, RecalculationMode, CalculationOffer and the policy owner are
        ''' not compared, so quotes that differ only there count as equal. quoteInput must not be
        ''' Nothing.
        ''' </summary>
        Public Function IsEqual(ByVal quoteInput As GNP_Input) As Boolean
            'Compares the quoteinput fields with the new quoteinput fields and return true if they are equal.

            Dim isEqualQuote As Boolean = True
            ' If() evaluates only the branch it picks, so comparison stops at the first
            ' difference. Dates are compared through NDateChanged, and each benefit is compared by
            ' its own IsEqual, so those members decide what counts as a change there.
            isEqualQuote = If(quoteInput.QuoteRef <> Me.QuoteRef,
                            0,
                            If(quoteInput.QuoteName <> Me.QuoteName,
                               0,
                               If(quoteInput.QuoteDescription <> Me.QuoteDescription,
                                  0,
                                  If(quoteInput.LifeAssured.Gender <> Me.LifeAssured.Gender,
                                     0,
                                     If(Me.LifeAssured.DateOfBirth.NDateChanged(quoteInput.LifeAssured.DateOfBirth),
                                        0,
                                        If(Me.PolicyStartDate.NDateChanged(quoteInput.PolicyStartDate),
                                           0,
                                           If(quoteInput.GuaranteedPeriod <> Me.GuaranteedPeriod,
                                              0,
                                              If(quoteInput.PremiumType <> Me.PremiumType,
                                                 0,
                                                 If(quoteInput.CalculationBasis <> Me.CalculationBasis,
                                                    0,
                                                    If(quoteInput.CalculationBasisAmount <> Me.CalculationBasisAmount,
                                                       0,
                                                       If(quoteInput.PremiumFrequency <> Me.PremiumFrequency,
                                                          0,
                                                          If(quoteInput.BrokerCommissionCode <> Me.BrokerCommissionCode,
                                                             0,
                                                             If(quoteInput.SinglePremium <> Me.SinglePremium,
                                                                0,
                                                                If(quoteInput.DurationCode <> Me.DurationCode,
                                                                   0,
                                                                   If(quoteInput.RetirementAgeOrTerm <> Me.RetirementAgeOrTerm,
                                                                      0,
                                                                      If(quoteInput.SinglePremiumTopUp <> Me.SinglePremiumTopUp,
                                                                         0,
                                                                         If(quoteInput.ShortPaymentTermCheck <> Me.ShortPaymentTermCheck,
                                                                            0,
                                                                            If(quoteInput.ShortenedPremiumPaymentTerm <> Me.ShortenedPremiumPaymentTerm,
                                                                               0,
                                                                               If(quoteInput.FundGrowthGroupText <> Me.FundGrowthGroupText,
                                                                                  0,
                                                                                  If(quoteInput.FundGrowthRateText <> Me.FundGrowthRateText,
                                                                                     0,
                                                                                     If(quoteInput.IndexationRate <> Me.IndexationRate,
                                                                                        0,
                                                                                        If(quoteInput.InflationRate <> Me.InflationRate,
                                                                                           0,
                                                                                           If(quoteInput.LifeAssured.IsNonSmoker <> Me.LifeAssured.IsNonSmoker,
                                                                                              0,
                                                                                              If(quoteInput.LifeAssured.Gender <> Me.LifeAssured.Gender,
                                                                                                 0,
                                                                                                 If(Not quoteInput.BUBenefit.IsEqual(Me.BUBenefit),
                                                                                                    0,
                                                                                                    If(Not quoteInput.WOPBenefit.IsEqual(Me.WOPBenefit),
                                                                                                       0,
                                                                                                       If(Not quoteInput.DisabilityBenefit.IsEqual(Me.DisabilityBenefit),
                                                                                                          0,
                                                                                                          If(Not quoteInput.LifeCoverBenefit.IsEqual(Me.LifeCoverBenefit),
                                                                                                             0,
                                                                                                             If(Not quoteInput.CriticalIllnessBenefit.IsEqual(Me.CriticalIllnessBenefit),
                                                                                                                0,
                                                                                                                If(quoteInput.HasFENTATIAFunds <> Me.HasFENTATIAFunds,
                                                                                                                   0,
                                                                                                                   If(quoteInput.FENTATIAFundPercentage <> Me.FENTATIAFundPercentage,
                                                                                                                      0,
                                                                                                                      If(quoteInput.APMFundPercentage <> Me.APMFundPercentage,
                                                                                                                         0, 1))))))))))))))))))))))))))))))))
            Return isEqualQuote
        End Function
        ''' <summary>
        ''' Returns a new list holding each fund's Clone, so adding to or removing from the result
        ''' leaves Funds untouched. How deep each copy goes depends on Fund.Clone. It throws if
        ''' Funds is Nothing.
        ''' </summary>
        Public Function CloneFunds() As List(Of Fund)
            Dim lstFunds As New List(Of Fund)
            For Each _f As Fund In Funds
                lstFunds.Add(_f.Clone)
            Next
            Return lstFunds
        End Function

#End Region

    End Class

End Namespace

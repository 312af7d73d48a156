' Holds every entry for one FKP quote and derives figures from those entries. The derived figures
' are age at commencement, term in months, retirement age, fund totals and month offsets for
' top-ups, partial surrenders and regular income. Each derived value is worked out on every read
' from the stored fields, so it follows changes to PolicyStartDate, the life assured's birth date,
' DurationCode and RetirementAgeOrTerm. DurationCode decides whether RetirementAgeOrTerm is read
' as an age or as a term in years. IsEqual checks a chosen subset of fields against another input,
' and CloneFunds hands out a separate fund list.
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Interfaces


Namespace Products.FKP

    Public Class FKP_Input
        Implements IQuoteInput

        Public Property APMFundPercentage() As Int32
        ''' <summary>
        ''' Funds, PolicyOwner and LifeAssured each start as a new object per instance, so the
        ''' derived properties read them without null checks unless a caller sets them to Nothing.
        ''' </summary>
        Public Property Funds() As List(Of Fund) = New List(Of Fund)
        Public Property PolicyOwner() As Client = New Client
        Public Property LifeAssured() As Client = New Client
        Public Property BrokerId() As Int32 Implements IQuoteInput.BrokerId
        Public Property ProductId() As Calculator_Types = Calculator_Types.FKP Implements IQuoteInput.ProductId
        Public Property QuoteRef() As Int32 Implements IQuoteInput.QuoteRef
        Public Property QuoteName() As String = Nothing Implements IQuoteInput.QuoteName
        Public Property QuoteDescription() As String = Nothing Implements IQuoteInput.QuoteDescription
        Public Property BrokerCommissionCode() As CommissionOptions = CommissionOptions.VP
        ''' <summary>
        ''' Filled from GetDefaultPolicyStartDate when the object is built. While it is Nothing,
        ''' every month offset, the age at commencement and an age-based term all come back as 0.
        ''' </summary>
        Public Property PolicyStartDate() As DateTime? = GetDefaultPolicyStartDate() Implements IQuoteInput.PolicyStartDate
        ''' <summary>
        ''' 0 means RetirementAgeOrTerm holds a retirement age, and any other value means it holds a
        ''' term in years. PolicyTermMonths and RetirementAge both branch on this.
        ''' </summary>
        Public Property DurationCode() As Int32
        Public Property RetirementAgeOrTerm() As Int32
        Public Property GuaranteedPeriod() As Int32 = 0

        ''' <summary>
        ''' IsEqual compares these text forms of the growth settings, not FundGrowthGroup or
        ''' FundGrowthRate.
        ''' </summary>
        Public Property FundGrowthGroupText() As String = "0; 3; 6; 9%"
        Public Property FundGrowthGroup() As Int32
        Public Property FundGrowthRateText() As String = "3%"
        Public Property FundGrowthRate() As Int32

        ' These properties are only applicable for Single Premium policies.
        Public Property SinglePremium() As Decimal
        Public Property TopUpMonth1() As Int32
        Public Property TopUpYear1() As Int32
        ''' <summary>
        ''' This and each of the other ...Mth properties below is recomputed on every read from its
        ''' month and year pair through MonthsOffset, so moving PolicyStartDate shifts all of them.
        ''' </summary>
        Public ReadOnly Property SinglePremiumTopUp1Mth() As Int16
            Get
                Return MonthsOffset(TopUpMonth1, TopUpYear1)
            End Get
        End Property

        Public Property SinglePremiumTopUp1() As Decimal
        Public Property TopUpMonth2() As Int32
        Public Property TopUpYear2() As Int32
        Public ReadOnly Property SinglePremiumTopUp2Mth() As Int16
            Get
                Return MonthsOffset(TopUpMonth2, TopUpYear2)
            End Get
        End Property

        Public Property SinglePremiumTopUp2() As Decimal
        Public Property PartialSurrMonth1() As Int32
        Public Property PartialSurrYear1() As Int32
        Public ReadOnly Property SinglePremiumPartSurrender1Mth() As Int16
            Get
                Return MonthsOffset(PartialSurrMonth1, PartialSurrYear1)
            End Get
        End Property

        Public Property SinglePremiumPartSurrender1() As Decimal
        Public Property PartialSurrMonth2() As Int32
        Public Property PartialSurrYear2() As Int32
        Public ReadOnly Property SinglePremiumPartSurrender2Mth() As Int16
            Get
                Return MonthsOffset(PartialSurrMonth2, PartialSurrYear2)
            End Get
        End Property

        Public Property SinglePremiumPartSurrender2() As Decimal
        Public Property SinglePremiumRegularIncomeFrequency() As Int32
        Public Property RegIncomeBeginMonth() As Int32
        Public Property RegIncomeBeginYear() As Int32
        Public ReadOnly Property SinglePremiumRegularIncomeBeginMth() As Int16
            Get
                Return MonthsOffset(RegIncomeBeginMonth, RegIncomeBeginYear)
            End Get
        End Property

        Public Property RegIncomeEndMonth() As Int32
        Public Property RegIncomeEndYear() As Int32
        Public ReadOnly Property SinglePremiumRegularIncomeEndMth() As Int16
            Get
                Return MonthsOffset(RegIncomeEndMonth, RegIncomeEndYear)
            End Get
        End Property

        Public Property SinglePremiumRegularIncome() As Decimal

        ''' <summary>
        ''' Setting writes the same id to both PolicyOwner and LifeAssured, but reading returns only
        ''' PolicyOwner's id. A later direct change to LifeAssured.ClientId is therefore not seen
        ''' here.
        ''' </summary>
        Public Property ClientId() As Int32 Implements IQuoteInput.ClientId
            Get
                Return PolicyOwner.ClientId
            End Get
            Set(value As Int32)
                PolicyOwner.ClientId = value
                LifeAssured.ClientId = value
            End Set
        End Property
        Public ReadOnly Property AgeAtCommencement() As Int32
            Get
                Dim result As Int32 = 0
                ' Stays 0 when either date is missing, so a missing birth date cannot be told
                ' apart from an age of 0.
                If LifeAssured.DateOfBirth IsNot Nothing AndAlso PolicyStartDate IsNot Nothing Then result = GetAgeAtCommencement(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value)
                Return result
            End Get
        End Property

        Public ReadOnly Property PolicyTermMonths() As Int32
            Get
                Dim result As Int32 = 0
                If Me.DurationCode = 0 Then
                    If LifeAssured.DateOfBirth IsNot Nothing Then
                        If PolicyStartDate IsNot Nothing Then
                            ' Age mode counts the term from the policy start to the date
                            ' GetRetirementDateForAge returns, as a calendar-month difference that
                            ' ignores the day. For example, start month 3 and retirement month 7
                            ' four years later give 4*12 + 7 - 3 = 52.
                            Dim retirementDate = GetRetirementDateForAge(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value, RetirementAgeOrTerm)
                            result = ((retirementDate.Year - PolicyStartDate.Value.Year) * 12) + retirementDate.Month - PolicyStartDate.Value.Month
                        End If
                    End If
                Else
                    ' Term mode needs no dates: a term of 15 years gives 15 * 12 = 180 months.
                    result = RetirementAgeOrTerm * 12
                End If
                Return result
            End Get
        End Property
        Public ReadOnly Property RetirementAge() As Int32
            Get
                Dim result As Int32 = 0
                If Me.DurationCode = 0 Then
                    result = RetirementAgeOrTerm
                Else
                    ' Term mode adds the term to the age at commencement, so age 40 with a term of
                    ' 20 gives 60. With no birth date the age is 0, and the result is just the
                    ' term.
                    result = AgeAtCommencement + RetirementAgeOrTerm
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' This is 0 when no selection is made and 100 for selections other than the two
        ''' single-fund kinds. Those two add the FENTATIA share to the Funds total.
        ''' </summary>
        Public ReadOnly Property TotalPrecentOfAssignedFunds() As Int32
            Get
                Dim result As Int32 = 0
                If Me.FundSelection IsNot Nothing Then
                    result = 100
                    ' Only these two selections add up the actual shares. For example, Funds
                    ' totalling 70 plus a FENTATIA share of 30 gives 100.
                    If Me.FundSelection.Value = Products.FKP.FundSelection.UWPwithSingleFunds Or Me.FundSelection.Value = Products.FKP.FundSelection.SingleFundsOnly Then
                        result = Funds.Percentage + Me.FENTATIAFundPercentage
                    End If
                End If
                Return result
            End Get
        End Property

        Public Property FundSelection() As FundSelection?
        Public Property FENTATIACheck() As Boolean
        ''' <summary>
        ''' The FENTATIA fund is not held in Funds, so it is counted separately when FENTATIACheck is set.
        ''' </summary>
        Public ReadOnly Property totalNumberOfAssignedFunds() As Int32
            Get
                Dim result As Int32 = Funds.Count
                If FENTATIACheck Then
                    result += 1
                End If

                Return result
            End Get
        End Property
        Public Property FENTATIAFundPercentage() As Int32
        Public Property FGRate() As FGR
        Public Property FundGrowthRateType As GrowthRateGroupType

        ''' <summary>
        ''' Only the fields listed are compared. Funds, FundSelection, the FENTATIA settings and the
        ''' top-up, surrender and premium amounts do not affect the result. The argument must not be
        ''' Nothing.
        ''' </summary>
        Public Function IsEqual(ByVal quoteInput As FKP_Input) As Boolean
            ' Strings are compared with the VB <> operator, which treats Nothing and an empty
            ' string as equal. BrokerId, PolicyOwner, APMFundPercentage, FGRate and the numeric
            ' FundGrowthGroup and FundGrowthRate are not compared either.
            Dim result As Boolean = True

            ' GuaranteedPeriod counts as equal when it is 0 here and -1 in the argument, but not
            ' the other way round. Dates go through NDateChanged. quoteInput.LifeAssured must be
            ' set, or the Gender read throws.
            If (quoteInput.QuoteRef <> QuoteRef) OrElse
               (quoteInput.QuoteName <> QuoteName) OrElse
               (quoteInput.QuoteDescription <> QuoteDescription) OrElse
               (quoteInput.LifeAssured.Gender <> LifeAssured.Gender) OrElse
               LifeAssured.DateOfBirth.NDateChanged(quoteInput.LifeAssured.DateOfBirth) OrElse
               PolicyStartDate.NDateChanged(quoteInput.PolicyStartDate) OrElse
               (quoteInput.SinglePremium <> SinglePremium) OrElse
               (quoteInput.GuaranteedPeriod <> GuaranteedPeriod And Not (GuaranteedPeriod = 0 And quoteInput.GuaranteedPeriod = -1)) OrElse
               (quoteInput.DurationCode <> DurationCode) OrElse
               (quoteInput.RetirementAgeOrTerm <> RetirementAgeOrTerm) OrElse
               (quoteInput.FundGrowthRateText <> FundGrowthRateText) OrElse
               (quoteInput.FundGrowthGroupText <> FundGrowthGroupText) OrElse
               (quoteInput.BrokerCommissionCode <> BrokerCommissionCode) OrElse
               (quoteInput.TopUpMonth1 <> TopUpMonth1) OrElse
               (quoteInput.TopUpYear1 <> TopUpYear1) OrElse
               (quoteInput.TopUpMonth2 <> TopUpMonth2) OrElse
               (quoteInput.TopUpYear2 <> TopUpYear2) OrElse
               (quoteInput.PartialSurrMonth1 <> PartialSurrMonth1) OrElse
               (quoteInput.PartialSurrYear1 <> PartialSurrYear1) OrElse
               (quoteInput.PartialSurrMonth2 <> PartialSurrMonth2) OrElse
               (quoteInput.PartialSurrYear2 <> PartialSurrYear2) OrElse
               (quoteInput.RegIncomeBeginMonth <> RegIncomeBeginMonth) OrElse
               (quoteInput.RegIncomeBeginYear <> RegIncomeBeginYear) OrElse
               (quoteInput.RegIncomeEndMonth <> RegIncomeEndMonth) OrElse
               (quoteInput.RegIncomeEndYear <> RegIncomeEndYear) OrElse
               (quoteInput.SinglePremiumRegularIncome <> SinglePremiumRegularIncome) OrElse
               (quoteInput.SinglePremiumRegularIncomeFrequency <> SinglePremiumRegularIncomeFrequency) OrElse
               (quoteInput.FundGrowthRateType <> FundGrowthRateType) Then
                result = False
            End If

            Return result
        End Function

        ''' <summary>
        ''' Gives a 1-based month number counted from the policy start month, so the start month
        ''' itself is 1. For example, start month 3 and an event in month 5 of the next year give 12
        ''' + 5 - 3 + 1 = 15. The quoteInput argument carries the month, and the result is 0 when
        ''' there is no start date.
        ''' </summary>
        Private Function MonthsOffset(quoteInput As Int32, refYear As Int32) As Int16
            Dim result As Int16 = 0

            If Me.PolicyStartDate IsNot Nothing Then
                Dim psd As DateTime = PolicyStartDate.Value
                ' Convert.ToInt16 throws OverflowException if the result falls outside the Int16
                ' range.
                result = Convert.ToInt16((refYear - psd.Year) * 12 + quoteInput - psd.Month + 1)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Builds a new list of each fund's Clone result, so adding to or removing from the
        ''' returned list leaves Funds untouched.
        ''' </summary>
        Public Function CloneFunds() As List(Of Fund)
            Dim result As New List(Of Fund)
            For Each currentFund As Fund In Funds
                result.Add(currentFund.Clone())
            Next

            Return result
        End Function
    End Class

End Namespace

' Gathers the inputs for one quote and derives the working figures from them. Callers set the raw
' fields and then call PrepareQuoteForCalculation, which fixes PremiumType, Client.AgeNext,
' ContributionsKnown, the two target fields and the premium term. PaymentEndAge and the WOP end
' ages read Client.AgeNext, so they depend on that call having run. Term properties such as
' PolicyTermInMonths and LastSurrenderPenaltyMonth are recomputed from StartDate and MaturityDate
' on every read. Clone gives the copy its own Benefits and Client so it can be changed without
' touching the source.
Option Strict On
Friend Class Quote
    Friend RecalculationMode As DataAccess.Enumerators.RecalculationMode
    Friend Client As New Client()
    'Necessary for Bring your own growth rate
    Friend NetGrowthRate As Double
    Friend GrossGrowthRate As Double
    'Necessary for Bring your own growth rate

    Friend GrowthRateIndex As Integer

    Friend TargetAmount As String

    Friend TargetWhat As Integer
    Friend SelectedGrowthRate As Double

    ''' <summary>
    ''' Read only by PrepareQuoteForCalculation, where 1 forces a regular premium and 2 selects
    ''' single premium unless a regular premium is present.
    ''' </summary>
    Friend mvarPKnown As Integer '(0 Both known ;1 Premium known; 2 Contribution known)
    Friend BBGDynamikOption As Boolean

    '    'param1
    Friend Indexation As Double

    '    'param2
    Friend Inflation As Integer

    Friend RegularPremium As Double 'ipaid. Formerly known as  Param3a;
    '    'Param3b
    Friend SinglePremiumValue As Double = 0.0
    Friend FrequencyInternal As Enumerators.FrequencyType = Enumerators.FrequencyType.SINGLE_PREM
    Friend CommissionOption As DataAccess.Enumerators.CommissionOptions

    '    'Param4
    Friend ShortenedPaymentTerm As Integer ' formerly known as length
    '    'param5

    Friend StartDate As Date
    Friend GuaranteedPeriod As Integer
    Friend dAnnuityIntRateGtee As Double

    '    'Might not be necessary
    Friend ContributionsKnown As Enumerators.enumContributionsType =
Enumerators.enumContributionsType.enumREGULAR_KNOWN
    Friend dSelectedTermTarget As Double = 0.0
    Friend dSelectedTermPensionTarget As Double = 0.0
    Friend PremiumTerm As Integer ' Length
    Friend PremiumTermInMonths As Integer
    '    'NumberDate
    Friend iNumberAge As Date
    Friend iAgeOrTerm As Integer

    Public PremiumType As Enumerators.PremiumTypeEnum =
        Enumerators.PremiumTypeEnum.RegularPremium

    Friend ProductType As Enumerators.GNBTypes

    Public Benefits As New Benefits()
    Private _PolicyTerm As Integer
    Public MaturityDate As Date
    Public Function FENTATIA_FMC() As Decimal
        FENTATIA_FMC = Rates.FENTATIA_FundManagementCharge
    End Function

    Public Function FundManagementCharge() As Decimal
        FundManagementCharge = FENTATIA_FMC()
    End Function
    Private _OverWritePremium As Double
    Public AgeAtRetirement As Integer

    ''' <summary>
    ''' Inflation is an Integer percent and / divides as Double in VB, so 3 gives 0.03, not 0.
    ''' </summary>
    Friend ReadOnly Property InflationasDecimal As Double
        Get
            Return Me.Inflation / 100
        End Get
    End Property
    Friend Property PolicyTerm As Integer
        Get
            Return _PolicyTerm

        End Get
        Set(ByVal value As Integer)
            _PolicyTerm = value

        End Set
    End Property

    Friend ReadOnly Property IndexationDecimal As Double
        Get
            Return Me.Indexation / 100
        End Get
    End Property

    Public Property OverWritePremium As Double
        Get
            Return _OverWritePremium
        End Get
        Set(ByVal value As Double)
            _OverWritePremium = value
        End Set
    End Property


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Tiered on the term in months: up to 204 gives 48, up to 240 gives 72, up to 300 gives 84,
    ''' longer terms give term minus 216 (360 gives 144). The result is then cut so at least 60
    ''' months remain: a 100-month term gives 48, leaving 52, so it becomes 40; a term under 60
    ''' months yields a negative value.
    ''' </summary>
    Public ReadOnly Property LastSurrenderPenaltyMonth As Integer
        Get
            Dim m As Integer

            If Me.PolicyTermInMonths <= 204 Then
                m = 48
            ElseIf Me.PolicyTermInMonths <= 240 Then
                m = 72
            ElseIf Me.PolicyTermInMonths <= 300 Then
                m = 84
            Else
                m = Me.PolicyTermInMonths - 216
            End If

            If PolicyTermInMonths - m < 60 Then
                m = PolicyTermInMonths - 60
            End If

            LastSurrenderPenaltyMonth = m
        End Get
    End Property

    ''' <summary>
    ''' Integer division truncates, so 40 months gives 3.
    ''' </summary>
    Public ReadOnly Property LastSurrenderPenaltyYear As Integer
        Get
            LastSurrenderPenaltyYear = (Me.LastSurrenderPenaltyMonth) \ 12
        End Get
    End Property

    Public ReadOnly Property IsTermWholeYearOnly As Boolean
        Get
            IsTermWholeYearOnly = Month(StartDate) = Month(MaturityDate)
        End Get
    End Property

    ''' <summary>
    ''' DateDiff by month ignores the day of month, and a MaturityDate before StartDate gives a
    ''' negative term.
    ''' </summary>
    Public ReadOnly Property PolicyTermInMonths As Integer
        Get
            PolicyTermInMonths = CInt(DateDiff(DateInterval.Month, Me.StartDate, Me.MaturityDate))
        End Get
    End Property

    ''' <summary>
    ''' With no shortened term this is AgeAtRetirement; otherwise it is the age next birthday in the
    ''' last paying year, e.g. AgeNext 40 and a 10-year term give 49.
    ''' </summary>
    Public ReadOnly Property PaymentEndAge() As Integer
        Get
            Return If(ShortenedPaymentTerm = 0, AgeAtRetirement, ShortenedPaymentTerm + Me.Client.AgeNext - 1)
        End Get
    End Property

    ''' <summary>
    ''' Without BU the cap is AgeAtRetirement rather than PaymentEndAge, so a shortened payment term
    ''' does not lower it there, unlike WOPClaimEndAge.
    ''' </summary>
    Public ReadOnly Property WOPEndAge() As Integer

        Get

            If Me.Benefits.HasBU Then
                Return MinInteger(Me.PaymentEndAge, Me.Benefits.BU_EndAge)
            Else
                Return MinInteger(Me.AgeAtRetirement, 67)
            End If

        End Get
    End Property
    Public ReadOnly Property WOPClaimEndAge() As Integer

        Get

            If Me.Benefits.HasBU Then
                Return MinInteger(Me.PaymentEndAge, Me.Benefits.BU_ClaimEndAge)
            Else
                Return MinInteger(Me.PaymentEndAge, 67)
            End If

        End Get
    End Property

    ''' <summary>
    ''' MemberwiseClone alone would leave both quotes sharing one Benefits and one Client, so these
    ''' are cloned separately; their shallow clones suffice as they hold only value-type fields.
    ''' </summary>
    Public Function Clone() As Quote

        Dim ResultQuote As Quote = CType(Me.MemberwiseClone(), Quote)

        ResultQuote.Benefits = Me.Benefits.Clone()
        ResultQuote.Client = Me.Client.Clone()
        Return ResultQuote

    End Function

    ''' <summary>
    ''' AgeNext must be set before the premium-term step that reads it, and the frequency override
    ''' before ContributionsKnown, which reads FrequencyInternal. Fields no branch matches keep
    ''' whatever value they already hold.
    ''' </summary>
    Friend Sub PrepareQuoteForCalculation()

        ' A positive RegularPremium wins over mvarPKnown = 2; if neither test matches, PremiumType
        ' keeps its current value.
        If Me.RegularPremium > 0 Or mvarPKnown = 1 Then
            Me.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium
        ElseIf Me.mvarPKnown = 2 Or Me.SinglePremiumValue > 0 Then
            Me.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium
        End If

        Me.Client.AgeNext = SharedFunctionality.GetAgeNextBirthday(iNumberAge, Me.StartDate)

        Me.dAnnuityIntRateGtee = 0
        ' A single premium with no regular premium forces SINGLE_PREM here, so with mvarPKnown = 0
        ' the next step yields SINGLE_KNOWN.
        If Val(Me.RegularPremium) = 0 And Val(Me.SinglePremiumValue) <> 0.0 Then
            Me.FrequencyInternal = Enumerators.FrequencyType.SINGLE_PREM
        End If

        'Populate ContributionsKnown
        If Me.mvarPKnown = 0 Then
            If Me.FrequencyInternal = Enumerators.FrequencyType.SINGLE_PREM Then
                Me.ContributionsKnown = Enumerators.enumContributionsType.enumSINGLE_KNOWN
            Else
                Me.ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN
            End If
        ElseIf Me.mvarPKnown = 1 Then
            Me.ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_UNKNOWN
        ElseIf Me.mvarPKnown = 2 Then
            ' For mvarPKnown outside 0 to 2 no branch runs and ContributionsKnown keeps its
            ' previous value.
            Me.ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN
        End If

        'Populate 'dSelectedTermTarget' and 'dSelectedTermPensionTarget'


        If Me.ContributionsKnown <> Enumerators.enumContributionsType.enumREGULAR_KNOWN Then
            ' A nonzero TargetAmount goes to dSelectedTermTarget when TargetWhat is 0 and to
            ' dSelectedTermPensionTarget when it is 1, 2 or 3; e.g. "50000" with TargetWhat 2 and
            ' mvarPKnown 1 sets the pension target to 50000. A zero amount leaves both fields
            ' unchanged.
            If Val(Me.TargetAmount) <> 0.0 And Me.TargetWhat = 0 Then
                Me.dSelectedTermTarget = CDbl(Me.TargetAmount)
            End If
            If Val(Me.TargetAmount) <> 0.0 And (Me.TargetWhat = 1 Or Me.TargetWhat = 2 Or Me.TargetWhat = 3) Then
                Me.dSelectedTermPensionTarget = CDbl(Me.TargetAmount)
            End If
        Else
            If Val(Me.TargetAmount) <> 0.0 And Me.TargetWhat = 0 Then
                Me.dSelectedTermTarget = CDbl(Me.TargetAmount)
            End If

            If Val(Me.TargetAmount) <> 0.0 And (Me.TargetWhat = 1 Or Me.TargetWhat = 2 Or Me.TargetWhat = 3) Then
                Me.dSelectedTermPensionTarget = CDbl(Me.TargetAmount)
            End If

            ' In this branch contributions are REGULAR_KNOWN, so both targets just copied are
            ' reset and such a quote carries no target.
            If ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN Then
                Me.dSelectedTermTarget = 0
                Me.dSelectedTermPensionTarget = 0
            End If
        End If

        'Populate 'PremiumTerm' - Length of premium payments in years

        If Val(Me.ShortenedPaymentTerm) = 0 Then
            ' Payments run for the policy term but stop after age next birthday 75: AgeNext 60 and
            ' a 20-year term give 16 years, and months are the lower of 192 and
            ' PolicyTermInMonths.
            Me.PremiumTerm = CInt(MinDouble(CDbl(Me.PolicyTerm), 75 - Me.Client.AgeNext + 1))
            Me.PremiumTermInMonths = MinInteger(Me.PremiumTerm * 12, Me.PolicyTermInMonths)
        Else

            ' A shortened term is taken as given, and its months are not capped by
            ' PolicyTermInMonths as in the branch above.
            Me.PremiumTerm = CInt(Val(Me.ShortenedPaymentTerm))
            Me.PremiumTermInMonths = CInt(Val(Me.ShortenedPaymentTerm) * 12)
        End If
    End Sub

End Class

' Holds one quote's inputs and derives the values the calculation needs from them. These include
' the term in months, payment and WOP end ages, premium frequency and type, payments per year,
' fund charges, surrender-penalty timing and premium limits. Callers fill the public fields, then
' PrepareQuoteForCalculation derives the client's age next birthday, protected premium, targets
' and premium term. Members such as TermCheck, PaymentEndAge and WOPEndAge read those results, so
' that call must come first. Most derived values are recomputed on every read rather than cached,
' and Clone copies the quote with its own Benefits and Client.
Option Strict On
Option Explicit On

Imports SyraNor.Quotes.DataAccess

Friend Class Quote


#Region " Variable Declarations "
    Friend RecalculationMode As DataAccess.Enumerators.RecalculationMode
    Friend MustOverWritePremium As Boolean = False
    Friend NetGrowthRate As Double
    Friend GrossGrowthRate As Double
    Friend GrowthRateIndex As Integer

    'Primary
    Public NumberAge As String
    Public StartDateString As String
    ''' <summary>
    ''' Code read by ContributionsKnown, FrequencyInternal, PremiumType and
    ''' PrepareQuoteForCalculation. The value 3 also forces annual frequency.
    ''' </summary>
    Public PremiumKnown As Integer
    Public AgeAtRetirement As Integer
    ''' <summary>
    ''' A whole percentage read by EscalationDecimal and IndexationDecimal, so 3 becomes 0.03.
    ''' </summary>
    Public [Dynamic] As Short
    Public MaturityDate As Date

    Public RegularPremium As Decimal
    Public SinglePremiumValue As Decimal
    Public FundGrowthRate As Double
    Public Inflation As Integer
    Public PaymentTerm As Integer
    Public CommissionOption As DataAccess.Enumerators.CommissionOptions
    ''' <summary>
    ''' PrepareQuoteForCalculation uses this to pick the target filled from TargetAmount. 0 sets
    ''' SelectedTermTarget, 1 to 3 set SelectedTermPensionTarget, and any other value sets neither.
    ''' </summary>
    Public TargetWhat As Integer
    Public TargetAmount As String
    Public AnnuityGuar As Boolean
    Public GuaranteedPeriod As Integer
    Public OptFundGrowth As Double
    Public ProtPrem As Double
    Public SelectedTermTarget As Double
    Public SelectedTermPensionTarget As Double
    ''' <summary>
    ''' Created empty by the constructor and summed by SingleFundFMC. Clone shares this same list
    ''' object with the copy.
    ''' </summary>
    Public Funds As List(Of Fund)
    Public PolicyTerm As Integer
    ''' <summary>
    ''' Whole-number percentages, which FENTATIA_FMC, FENTATIA_Decimal and AMP_FMC divide by 100.
    ''' </summary>
    Public FENTATIAPercentage As Decimal
    Public APMPercentage As Decimal

    Public IsPolicyTermWholeYears As Boolean 'True if policy term is in whole years, false otherwise.  Term remainder in months if False.
    Public PremiumTerm As Integer
    Public PremiumTermInMonths As Integer 'For months function.
    ''' <summary>
    ''' NoOfPaymentsInYear shortens the final part-year only when this is 0.
    ''' </summary>
    Public AgeOrTerm As Integer
    Public Benefits As New Benefits
    Public Client As New Client
    Public Frequency As Enumerators.FrequencyType
    ''' <summary>
    ''' Adds PolicyFundCharge across all funds, and an empty list returns 0. Funds must not be
    ''' Nothing, which holds as long as the constructor's list is kept.
    ''' </summary>
    Public Function SingleFundFMC() As Decimal
        Dim d As Decimal = 0
        If Me.Funds.Count > 0 Then
            Dim f As Fund
            For Each f In Me.Funds
                d = d + f.PolicyFundCharge
            Next f
        End If
        Return d
    End Function
    ''' <summary>
    ''' Examples: a 360-month term gives 360 − 216 = 144, leaving 216 months after it. A 100-month
    ''' term first gives 48, but 100 − 48 = 52 is under 60, so it becomes 40. A term of exactly 60
    ''' months gives 0, and shorter terms give a negative month.
    ''' </summary>
    Public ReadOnly Property LastSurrenderPenaltyMonth() As Integer
        Get

            Dim pen As Integer
            If PolicyTermInMonths <= 204 Then
                'Surr Pen Mth4=48
                pen = 48
            ElseIf PolicyTermInMonths <= 240 Then
                'Surr Pen Mth4=72
                pen = 72
            ElseIf PolicyTermInMonths <= 300 Then
                'Surr Pen Mth4=84
                pen = 84
            Else ' policy term greater than 300 months i.e. 25 years
                'Surr Pen Mth4=policy term in months less 216 months
                pen = PolicyTermInMonths - 216
            End If
            ' SurrPenMth4 should never be less than 5 years
            ' set to 60 if 60 greater than policy term
            If PolicyTermInMonths - pen < 60 Then pen = PolicyTermInMonths - 60
            Return pen
        End Get
    End Property
    ''' <summary>
    ''' Integer division drops the remainder, so 144 gives 12 and 40 gives 3.
    ''' </summary>
    Public ReadOnly Property LastSurrenderPenaltyYear() As Integer
        Get
            Return Me.LastSurrenderPenaltyMonth \ 12
        End Get
    End Property
    Public Function FENTATIA_FMC() As Decimal
        Return (FENTATIAPercentage / 100) * Rates.FENTATIA_FundManagementCharge
    End Function
    Public Function AMP_FMC() As Decimal
        Return (APMPercentage / 100) * Rates.APM_FundManagementCharge
    End Function
    ''' <summary>
    ''' Per-fund charges plus the FENTATIA and APM charges, each weighted by its percentage. For
    ''' example, FENTATIAPercentage 40 takes 0.4 of Rates.FENTATIA_FundManagementCharge.
    ''' </summary>
    Public Function FundManagementCharge() As Decimal
        Return SingleFundFMC() + AMP_FMC() + FENTATIA_FMC()
    End Function
    ''' <summary>
    ''' DateDiff counts calendar-month boundaries crossed and ignores the day of the month. A start
    ''' late in one month and a maturity early in the next therefore count as 1. StartDateString is
    ''' re-parsed on every read.
    ''' </summary>
    Public ReadOnly Property PolicyTermInMonths() As Integer
        Get
            Return CInt(DateDiff(DateInterval.Month, Me.StartDate, Me.MaturityDate))
        End Get
    End Property
    ''' <summary>
    ''' PaymentTerm 0 means payments run to AgeAtRetirement. Otherwise the age at the last payment
    ''' is AgeNext + PaymentTerm − 1, e.g. AgeNext 30 and a 20-year term give 49.
    ''' </summary>
    Public ReadOnly Property PaymentEndAge() As Integer
        Get
            If Me.PaymentTerm = 0 Then
                Return Me.AgeAtRetirement
            Else
                Return Me.PaymentTerm + Me.Client.AgeNext - 1
            End If
        End Get
    End Property
    ''' <summary>
    ''' WOP ends at the earlier of the payment end age and either BU_EndAge (when BU is selected) or
    ''' 67. For example, a PaymentEndAge of 70 without BU gives 67.
    ''' </summary>
    Public ReadOnly Property WOPEndAge() As Integer
        Get
            If Me.Benefits.HasBU Then
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, Me.Benefits.BU_EndAge)
            Else
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, 67)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as WOPEndAge, but capped by BU_ClaimEndAge when BU is selected.
    ''' </summary>
    Public ReadOnly Property WOPClaimEndAge() As Integer
        Get
            If Me.Benefits.HasBU Then
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, Me.Benefits.BU_ClaimEndAge)
            Else
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, 67)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Resets the four values PrepareQuoteForCalculation writes. That method overwrites a target
    ''' only when TargetAmount is non-zero, so without Clear a target from an earlier preparation
    ''' can survive.
    ''' </summary>
    Public Sub Clear()
        OptFundGrowth = 0
        ProtPrem = 0
        SelectedTermTarget = 0
        SelectedTermPensionTarget = 0
    End Sub

#End Region
    ''' <summary>
    ''' CType parses StartDateString with the current culture on every read. A string that is not a
    ''' date throws InvalidCastException, which then surfaces through PolicyTermInMonths and
    ''' everything built on it.
    ''' </summary>
    Friend ReadOnly Property StartDate() As Date
        Get
            Return CType(StartDateString, Date)
        End Get
    End Property
    ''' <summary>
    ''' PremiumKnown 3 forces ANNUAL whatever Frequency says. The single-premium test runs last, so
    ''' a zero RegularPremium with a non-zero SinglePremiumValue yields SINGLE_PREM even when annual
    ''' was forced. A Frequency outside the four listed values leaves the enumerator's zero value.
    ''' </summary>
    Friend ReadOnly Property FrequencyInternal() As Enumerators.FrequencyType
        Get
            Dim _Frequency As Enumerators.FrequencyType

            If (Me.Frequency = Enumerators.FrequencyType.ANNUAL Or Me.PremiumKnown = 3) Then
                _Frequency = Enumerators.FrequencyType.ANNUAL
            ElseIf Me.Frequency = Enumerators.FrequencyType.HALF_YEARLY Then
                _Frequency = Enumerators.FrequencyType.HALF_YEARLY
            ElseIf Me.Frequency = Enumerators.FrequencyType.QUARTERLY Then
                _Frequency = Enumerators.FrequencyType.QUARTERLY
            ElseIf Me.Frequency = Enumerators.FrequencyType.MONTHLY Then
                _Frequency = Enumerators.FrequencyType.MONTHLY
            End If

            If (Me.RegularPremium = Decimal.Zero And Me.SinglePremiumValue <> Decimal.Zero) Then
                _Frequency = Enumerators.FrequencyType.SINGLE_PREM
            End If

            Return _Frequency
        End Get
    End Property

    ''' <summary>
    ''' PremiumKnown 0 splits on frequency into single known or regular known. 1 and 4 map to
    ''' regular unknown, 2 to single unknown and 3 to regular known, and any other code returns the
    ''' enumerator's zero value.
    ''' </summary>
    Friend ReadOnly Property ContributionsKnown() As Enumerators.ContributionsType

        Get

            Dim _contributions As Enumerators.ContributionsType

            If PremiumKnown = 0 Then

                If (Me.FrequencyInternal = Enumerators.FrequencyType.SINGLE_PREM) Then

                    _contributions = Enumerators.ContributionsType.enumSINGLE_KNOWN
                Else

                    _contributions = Enumerators.ContributionsType.enumREGULAR_KNOWN
                End If

            ElseIf PremiumKnown = 1 Then

                _contributions = Enumerators.ContributionsType.enumREGULAR_UNKNOWN

            ElseIf PremiumKnown = 2 Then

                _contributions = Enumerators.ContributionsType.enumSingle_UNKNOWN

            ElseIf PremiumKnown = 4 Then

                _contributions = Enumerators.ContributionsType.enumREGULAR_UNKNOWN

            ElseIf PremiumKnown = 3 Then

                _contributions = Enumerators.ContributionsType.enumREGULAR_KNOWN

            End If

            Return _contributions

        End Get

    End Property

    ''' <summary>
    ''' Inflation is a whole percentage, and / on Integers yields a Double, so 3 becomes 0.03 with
    ''' no truncation.
    ''' </summary>
    Friend ReadOnly Property InflationDecimal() As Double

        Get
            Return Me.Inflation / 100
        End Get

    End Property

    Friend ReadOnly Property EscalationDecimal() As Double

        Get

            Return Me.Dynamic / 100

        End Get

    End Property

    ''' <summary>
    ''' The same value as EscalationDecimal, converted to Decimal for Decimal arithmetic.
    ''' </summary>
    Friend ReadOnly Property IndexationDecimal() As Decimal

        Get
            Return CDec(Me.Dynamic / 100)
        End Get

    End Property

    ''' <summary>
    ''' Uses the numeric value of FrequencyInternal as the yearly payment count. Only the year after
    ''' the last whole year is scaled down, and only when AgeOrTerm is 0 and the term leaves spare
    ''' months. Example, 125 months: Year 11 has 5 spare months. Quarterly counts Int(4/3)+1 = 2
    ''' started quarters and takes 2/4 of the yearly count, half-yearly takes 1/2, and monthly takes
    ''' 5/12. CInt rounds to the nearest integer, with ties to even. SINGLE_PREM matches no Case in
    ''' that year and gives 0.
    ''' </summary>
    Friend Function NoOfPaymentsInYear(ByVal Year As Integer) As Integer

        Dim iNoOfPayments As Integer = 0
        Dim iMonthDiff As Integer = CInt(Me.PolicyTermInMonths Mod 12)

        If Me.AgeOrTerm = 0 And iMonthDiff <> 0 And Year = Int(Me.PolicyTermInMonths / 12) + 1 Then
            Select Case FrequencyInternal
                Case Enumerators.FrequencyType.MONTHLY
                    iNoOfPayments = CInt(FrequencyInternal * iMonthDiff / 12)
                Case Enumerators.FrequencyType.HALF_YEARLY
                    iNoOfPayments = CInt(FrequencyInternal * (Int((iMonthDiff - 1) / 6) + 1) / 2)
                Case Enumerators.FrequencyType.QUARTERLY
                    iNoOfPayments = CInt(FrequencyInternal * (Int((iMonthDiff - 1) / 3) + 1) / 4)
                Case Enumerators.FrequencyType.ANNUAL
                    iNoOfPayments = CInt(FrequencyInternal)
            End Select
        Else
            iNoOfPayments = CInt(Me.FrequencyInternal)
        End If

        Return iNoOfPayments

    End Function

    Friend ReadOnly Property FENTATIA_Decimal() As Double

        Get
            Return CDbl((FENTATIAPercentage / 100))
        End Get

    End Property

    ''' <summary>
    ''' Regular wins whenever RegularPremium is positive or PremiumKnown is 1, even if a single
    ''' premium is also set. Otherwise single applies for PremiumKnown 2 or a single-only amount.
    ''' With neither, the enumerator's zero value is returned.
    ''' </summary>
    Friend ReadOnly Property PremiumType() As Enumerators.PremiumTypeEnum
        Get
            Dim premType As Enumerators.PremiumTypeEnum
            If (Val(Me.RegularPremium) > 0 Or Me.PremiumKnown = 1) Then
                premType = Enumerators.PremiumTypeEnum.RegularPremium
            ElseIf (Me.PremiumKnown = 2 Or (Me.SinglePremiumValue > 0 And Me.RegularPremium = Decimal.Zero)) Then
                premType = Enumerators.PremiumTypeEnum.SinglePremium
            End If
            Return premType
        End Get
    End Property


    ''' <summary>
    ''' Creates the Funds list so SingleFundFMC can iterate it. Setting RecalculationMode to Nothing
    ''' gives the enumerator's zero value.
    ''' </summary>
    Public Sub New()
        Me.RecalculationMode = Nothing
        Me.Funds = New List(Of Fund)
    End Sub


    ''' <summary>
    ''' For regular premiums the minimum is 1200 if BU, critical illness, life cover or disability
    ''' is selected, 900 for WOP alone, else 600. For single premiums it is 10000 with BU, else
    ''' 7000. It returns 0 when PremiumType is neither, and PremiumType is recomputed at each
    ''' comparison.
    ''' </summary>
    Friend Function MinAmountCalc() As Decimal
        Dim amount As Decimal = Nothing
        If Me.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            If Me.Benefits.HasBU Or Me.Benefits.HasCriticalIllnessBenefit Or Me.Benefits.HasLifeCover Or Me.Benefits.HasDisability Then
                amount = 1200
            ElseIf Me.Benefits.HasWOP Then
                amount = 900
            Else
                amount = 600
            End If
        ElseIf Me.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            If Me.Benefits.HasBU Then
                amount = 10000
            Else
                amount = 7000
            End If
        End If
        Return amount
    End Function

    ''' <summary>
    ''' 600000 for regular, 1000000 for single, 0 otherwise.
    ''' </summary>
    Friend Function MaxAmountCalc() As Decimal
        Dim amount As Decimal = Nothing
        If Me.PremiumType = Enumerators.PremiumTypeEnum.RegularPremium Then
            amount = 600000
        ElseIf Me.PremiumType = Enumerators.PremiumTypeEnum.SinglePremium Then
            amount = 1000000
        End If
        Return amount
    End Function
    ''' <summary>
    ''' Passes when AgeNext + PremiumTerm is at most 76, e.g. 40 + 36 passes and 40 + 37 fails. Both
    ''' inputs are set by PrepareQuoteForCalculation, so call that first.
    ''' </summary>
    Friend Function TermCheck() As Boolean
        Dim TermAge As Double = 76
        Dim LastPayNextBirthDay As Integer = Me.Client.AgeNext + Me.PremiumTerm
        Return LastPayNextBirthDay <= TermAge
    End Function

    ''' <summary>
    ''' Order matters here: AgeNext is set first because the premium-term cap uses it. ReformatDOB
    ''' turns NumberAge into a date string before CDate parses it. For regular-known contributions
    ''' both targets are zeroed after being copied, so that branch ends with no targets. Premium
    ''' term is set only for regular contributions, so single-premium quotes keep the PremiumTerm
    ''' they already had.
    ''' </summary>
    Friend Sub PrepareQuoteForCalculation()
        Dim dateOfBirth As Date
        Dim quoteStartDate As String = Me.StartDateString
        Dim startAge As String = Me.NumberAge
        Dim ageOrTerm As Integer = Me.AgeOrTerm
        Dim ageAtRetirement As Integer = Me.AgeAtRetirement
        dateOfBirth = CDate(SharedFunctionality.ReformatDOB(startAge))
        dateOfBirth = CDate(SharedFunctionality.ReformatDOB(startAge))

        Me.Client.AgeNext = SharedFunctionality.GetAgeNextBirthday(dateOfBirth, Me.StartDate)

        Me.OptFundGrowth = Me.FundGrowthRate

        ' ProtPrem holds RegularPremium only when PremiumKnown is 0 and the premium is non-zero;
        ' otherwise it is 0.
        If (Val(Me.RegularPremium) = 0 Or Me.PremiumKnown <> 0) Then Me.ProtPrem = 0 Else Me.ProtPrem = CDbl(Me.RegularPremium)

        If (Me.ContributionsKnown <> Enumerators.ContributionsType.enumREGULAR_KNOWN) Then

            'for singleKnown (& Regular Unknown)

            If Val(Me.TargetAmount) <> 0 And Me.TargetWhat = 0 Then
                Me.SelectedTermTarget = CDbl(Me.TargetAmount)
            End If
            If Val(Me.TargetAmount) <> 0 And (Me.TargetWhat = 1 Or Me.TargetWhat = 2 Or Me.TargetWhat = 3) Then
                Me.SelectedTermPensionTarget = CDbl(Me.TargetAmount)
            End If

        Else
            'Regular known

            If Val(Me.TargetAmount) <> 0 And Me.TargetWhat = 0 Then
                Me.SelectedTermTarget = CDbl(Me.TargetAmount)
            End If
            If Val(Me.TargetAmount) <> 0 And (Me.TargetWhat = 1 Or Me.TargetWhat = 2 Or Me.TargetWhat = 3) Then
                Me.SelectedTermPensionTarget = CDbl(Me.TargetAmount)
            End If

            If Me.ContributionsKnown = Enumerators.ContributionsType.enumREGULAR_KNOWN Then
                Me.SelectedTermTarget = 0
                Me.SelectedTermPensionTarget = 0
            End If

        End If

        If (Me.ContributionsKnown = Enumerators.ContributionsType.enumREGULAR_KNOWN Or Me.ContributionsKnown = Enumerators.ContributionsType.enumREGULAR_UNKNOWN) Then
            If Me.PaymentTerm = 0 Then
                ' Caps premium years so the last payment falls at age-next 75. AgeNext 40 gives
                ' 36, so a 40-year PolicyTerm pays for 36 years, and PremiumTermInMonths becomes
                ' the smaller of 432 and the term in months. An explicit PaymentTerm is taken as
                ' given, with no such cap.
                Dim maxPossiblePP As Integer = 75 - Me.Client.AgeNext + 1
                Me.PremiumTerm = If(Me.PolicyTerm > maxPossiblePP, maxPossiblePP, Me.PolicyTerm)
                Me.PremiumTermInMonths = SharedFunctionality.MinInteger(Me.PremiumTerm * 12, Me.PolicyTermInMonths)
            Else
                Me.PremiumTerm = Me.PaymentTerm
                Me.PremiumTermInMonths = Me.PremiumTerm * 12
            End If
        End If


        ' True when the month count divides by 12, e.g. 120 months; 125 months gives False.
        Me.IsPolicyTermWholeYears = ((Me.PolicyTermInMonths Mod 12) = 0)
    End Sub


    ''' <summary>
    ''' MemberwiseClone copies fields shallowly, so Benefits and Client are replaced with their own
    ''' clones to keep edits to the copy from reaching the original. The Funds list object is still
    ''' shared by both quotes.
    ''' </summary>
    Public Function Clone() As Quote
        Dim returnQuote As Quote = CType(Me.MemberwiseClone, Quote)
        returnQuote.Benefits = Me.Benefits.Clone
        returnQuote.Client = Me.Client.Clone
        Return returnQuote
    End Function

End Class

Option Strict On

Imports Microsoft.VisualBasic.DateAndTime
Imports SyraNor.Quotes.DataAccess

Public Class Quote

#Region "Variables"

#Region "Module Level variables "
    Friend Client As Client
    Friend Benefits As Benefits

#End Region

#Region "Input Box variables "
    Public NumberAge As String
    Public StartDateString As String


    Public mvarPKnown As Integer
    Public AgeAtRetirement As Integer

    Friend NetGrowthRate As Double

    Friend GrossGrowthRate As Double
    Friend GrowthRateIndex As Integer
    Friend GrowthRateType As DataAccess.Enumerators.GrowthRateType
    Friend RecalculationMode As DataAccess.Enumerators.RecalculationMode
    Friend OverWritePremium As Double = 0
    Friend MustOverWritePremium As Boolean = False
    Public FrequencyExternal As Integer
    Friend FrequencyInternal As Enumerators.FrequencyType
    Public PremiumTermInMonths As Integer
    Public Dynamic As Integer
    Public RegularPremium As Double
    Public SinglePremiumValue As Double
    Public UserGrowthRate As Double
    Public InflationPercent As Integer


    Public PaymentTerm As Integer

    ' WOP Variables
    Public TargetWhat As Integer

    Public TargetAmount As String
    Public Funds As List(Of Fund)

    Public mvarTermForTerm As Integer
    Public mvarPremForPrem As Double
    Public mvarFENTATIATempPrem As Decimal
    Public mvarSAForPrem As Double

    Public AnnuityGuar As Boolean

    ''' <summary>
    ''' Worked figures: 204 months gives 48, 240 gives 72, 360 gives 144. A 100 month term gives 48
    ''' at first, but that leaves only 52 months, so it drops to 40. A term of 60 months or less
    ''' gives 0 or below.
    ''' </summary>
    Public ReadOnly Property LastSurrenderPenaltyMonth As Integer

        Get
            Dim lMonths As Integer
            If PolicyTermInMonths <= 204 Then             '17 years
                lMonths = 48
            ElseIf PolicyTermInMonths <= 240 Then         '20 years
                lMonths = 72
            ElseIf PolicyTermInMonths <= 300 Then         '25 years
                lMonths = 84
            Else 'PolicyTermInMonths > 300
                lMonths = PolicyTermInMonths - 216
            End If
            If PolicyTermInMonths - lMonths < 60 Then ' ensure at least 5 years of original surrender penalty applies
                lMonths = PolicyTermInMonths - 60
            End If
            Return lMonths

        End Get
    End Property
    Public ReadOnly Property LastSurrenderPenaltyYear As Integer

        Get
            ' Integer division truncates, so 40 months gives year 3.
            Return LastSurrenderPenaltyMonth \ 12

        End Get

    End Property
#End Region


#Region "Ordinary Life Calculu Results "
    Friend PremiumType As Enumerators.PremiumType
    Public FENTATIAPercentage As Double         ' Added Aug 2016 - FENTATIA quote changes 
    Public APMPercentage As Double         ' Added Aug 2016 - APM quote changes 
    Friend GuaranteedPeriod As Integer
    Friend ContributionsKnown As Enumerators.enumContributionsType
    Friend SinglePremium As Double
    Friend dProtPrem As Decimal
    Friend SelectedTermTarget As Double
    Friend dSelectedTermPensionTarget As Double
    Friend CommissionOption As DataAccess.Enumerators.CommissionOptions
#End Region

#Region "Local Calculated Variables "

    Friend PolicyTerm As Integer                               ' Seems to be used in GNR & VALBEREL 
    Public MaturityDate As DateTime
    Friend PremiumTerm As Integer
    Friend iAgeOrTerm As Integer
#End Region


#End Region   ' Variables

#Region "Functions "
    ''' <summary>
    ''' An empty Funds list gives 0.
    ''' </summary>
    Public Function SingleFundFMC() As Double

        Dim dFMCTotal As Double = 0.0
        If Funds.Count > 0 Then
            For Each lFund As Fund In Funds
                dFMCTotal = dFMCTotal + lFund.PolicyFundCharge
            Next
        End If
        Return dFMCTotal
    End Function

    Public Function FENTATIA_FMC() As Double

        ' FENTATIAPercentage is a whole percentage, so 50 applies half of the FENTATIA charge.
        Return (FENTATIAPercentage / 100) * Rates.FENTATIA_FundManagementCharge

    End Function
    Public Function AMP_FMC() As Double

        Return APMPercentage / 100 * Rates.APM_FundManagementCharge

    End Function

    Public Function FundManagementCharge() As Double
        ' The total charge is the sum of the policy fund charges plus the APM and FENTATIA shares.
        Return SingleFundFMC() + AMP_FMC() + FENTATIA_FMC()
    End Function

#End Region

#Region "Properties "
    ''' <summary>
    ''' A PaymentTerm of 0 means premiums run to AgeAtRetirement. Otherwise this is the age in the
    ''' final payment year: age next 30 with a term of 10 gives 39. It relies on Client.AgeNext,
    ''' which is set in PrepareQuoteForCalculation.
    ''' </summary>
    Public ReadOnly Property PaymentEndAge As Integer

        Get

            Dim endAge As Integer
            If PaymentTerm = 0 Then
                endAge = AgeAtRetirement
            Else
                endAge = PaymentTerm + Me.Client.AgeNext - 1
            End If

            PaymentEndAge = endAge
        End Get
    End Property
    Public ReadOnly Property WOPEndAge As Integer
        Get
            ' With BU, the earlier of the payment end age and BU_EndAge applies. Without BU, the
            ' retirement age applies, capped at 67.
            If Me.Benefits.HasBU Then
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, Me.Benefits.BU_EndAge)
            Else
                Return SharedFunctionality.MinInteger(AgeAtRetirement, 67)
            End If
        End Get
    End Property
    Public ReadOnly Property WOPClaimEndAge As Integer
        Get
            ' In the OD System when the one of the Benefit units has reached maturity say if fourteen of the fifteen benefits have 
            '   maturity but the fifteenth has been levied an 'extra' then the benefit is terminated at the 67th/AOR birthday
            If Me.Benefits.HasBU Then
                '   this event is recorded as !WOP_ClaimEndAge and when this occurs the benefits of the (to all intents and purposes) terminated
                '   benefit no longer continues to escalate. For Maturity values this was achieved (in-effect)  by passing a value of 68 for the 
                '   term but for WOP and PUS values this was achieve by setting the value of the Escalation to zero (the Indexation is set to zero as well
                '   but as there are no Indexation for WOPs the Indexation value is of no consequence ) but otherwise functions the same, 
                '   For example the hardcoded 67 has been removed therefore on the 68th/AOR birthday the Escalation = 0 
                '                   (as the Escalation does not apply and there has been one escalation). 
                '                   This only applies to cases that underwent maturity but other benefits continue until AOR 
                '----------------------------------------------------------------------------------------------------------------------------------------------
                '
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, Me.Benefits.BU_ClaimEndAge)

            Else
                ' Without BU, claims stop at the payment end age or 67, whichever is earlier.
                Return SharedFunctionality.MinInteger(Me.PaymentEndAge, 67)

            End If

        End Get
    End Property
    Public ReadOnly Property FENTATIA_Decimal() As Double ' Added Aug 2016 - FENTATIA quote changes
        Get
            Return FENTATIAPercentage / 100
        End Get

    End Property
    Friend ReadOnly Property DateOfBirth As Date
        Get
            ' NumberAge is parsed as a date using the current culture, and a string that is not a
            ' date throws.
            Return Convert.ToDateTime(NumberAge)
        End Get
    End Property

    Friend ReadOnly Property InflationDecimal As Double
        Get
            Return InflationPercent / 100
        End Get
    End Property

    Friend ReadOnly Property dEscalation() As Double
        Get
            ' dEscalation and dIndexation both come from Dynamic. The "/" operator gives a Double,
            ' so 3 gives 0.03 and is not truncated.
            Return Dynamic / 100
        End Get
    End Property

    Friend ReadOnly Property dIndexation() As Double
        Get
            Return Dynamic / 100

        End Get
    End Property

    Friend ReadOnly Property StartDate As Date
        'v-PASM Change-v
        Get
            ' The conversion follows the current culture, and a string that is not a date throws
            ' InvalidCastException.
            Return CType(StartDateString, Date)
            'v-PASM Change-v
        End Get
    End Property

    Public ReadOnly Property PolicyTermInMonths() As Integer
        Get
            ' DateDiff counts month boundaries crossed and ignores the day of the month, so one
            ' day across a month end counts as one month.
            Return Convert.ToInt32(DateDiff(DateInterval.Month, StartDate, MaturityDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

        End Get
    End Property
#End Region


    Friend Sub Clear()
        ' ************************************************************************************************************************
        '  Purpose:- This procedure makes sure all fields relevant to the quote calculations are cleared and not left with 
        '            values that can be confused with the current calculation
        ' ************************************************************************************************************************

        FrequencyInternal = CType(0, Enumerators.FrequencyType)
        ' These defaults stand whenever the branches in PrepareQuoteForCalculation set nothing,
        ' for example an mvarPKnown of 3.
        ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN
        SinglePremium = 0
        dProtPrem = 0
        ' Zero any values that can be entered as a Target
        SelectedTermTarget = 0
        dSelectedTermPensionTarget = 0
        PremiumType = Enumerators.PremiumType.RegularPremium
        mvarSAForPrem = 0
        AnnuityGuar = False


    End Sub

    Friend Sub PrepareQuoteForCalculation()


        Const MaxPremiumAge As Integer = 75
        Dim MaxPremiumTerm As Integer

        ' Must run first: PremiumType and ContributionsKnown keep these defaults when no condition
        ' below matches. FrequencyInternal stays 0 for any FrequencyExternal other than 1, 2, 4 or
        ' 12.
        Clear()
        '' ************************************************************************************************************************
        ''  Purpose:- Some data transfer & inter-conversion to facilitate use on screens & output
        ''************************************************************************************************************************


        Me.Client.AgeNext = SharedFunctionality.GetAgeNextBirthday(DateOfBirth, StartDate)


        ' ************* Default unknown items to 'Known' Component  ******************************************************************
        '   If there is no premium value entered in either single or Regular or the "Known" flag is set (i.e. != 0) the Regular Premium 
        '           is set as the known value also see (mvarPKnown = Q_P_KNOWN3 below) for how frequency default is used
        '   If the "Known" flag is set for the single but there is no single value but there is a regular premium amount entered the 
        '       "known" flag is overwritten to interpret that the regular is known 
        '       (Added logic here, the CntPremium() returns zero if the premium type >< Premiumtype.SinglePremium ' v-PASM Change-v
        '     added 12 Nov 2008
        'v-PASM Change-v
        If Val(RegularPremium) > 0 Or mvarPKnown = 1 Then
            ' The regular test comes first, so a positive regular premium wins even when
            ' mvarPKnown is 2.
            PremiumType = Enumerators.PremiumType.RegularPremium
        ElseIf mvarPKnown = 2 Or (SinglePremiumValue > 0 And RegularPremium = 0) Then
            PremiumType = Enumerators.PremiumType.SinglePremium
        End If
        'v-PASM Change-v
        ' For the premium frequency "Known" and "Unknown" are equivalent options 
        '   so combine to the same process
        If FrequencyExternal = 1 Or mvarPKnown = 3 Then
            ' An mvarPKnown of 3 forces annual whatever FrequencyExternal holds.
            FrequencyInternal = Enumerators.FrequencyType.ANNUAL
        ElseIf FrequencyExternal = 2 Then
            FrequencyInternal = Enumerators.FrequencyType.HALF_YEARLY
        ElseIf FrequencyExternal = 4 Then
            FrequencyInternal = Enumerators.FrequencyType.QUARTERLY
        ElseIf FrequencyExternal = 12 Then
            FrequencyInternal = Enumerators.FrequencyType.MONTHLY
        End If

        ' This must follow the frequency mapping so that it overrides it: zero regular with a
        ' non-zero single always ends as SINGLE_PREM.
        If RegularPremium = 0 And SinglePremiumValue <> 0 Then           ' When Regular is zero and Single is non-zero force the Premium Frequency to single 
            ' Necessary for cases when there is no Premium Frequency is set but the premium amount is known as a "single" 
            '  from SAVING PREMIUM screen where there is just a yes/no regular premium option and no single premium option
            FrequencyInternal = Enumerators.FrequencyType.SINGLE_PREM
        End If

        ' Values other than 0, 1 or 2 leave ContributionsKnown at the enumREGULAR_KNOWN default
        ' from Clear.
        If mvarPKnown = 0 Then
            If FrequencyInternal = Enumerators.FrequencyType.SINGLE_PREM Then
                ContributionsKnown = Enumerators.enumContributionsType.enumSINGLE_KNOWN
            Else
                ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN
            End If

        ElseIf mvarPKnown = 1 Then
            ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_UNKNOWN
        ElseIf mvarPKnown = 2 Then
            ContributionsKnown = Enumerators.enumContributionsType.enumSingle_UNKNOWN
        End If
        ' dProtPrem carries the premium only when it is a known regular amount.
        If RegularPremium = 0 Or mvarPKnown <> 0 Then
            dProtPrem = 0
        Else
            dProtPrem = CType(RegularPremium, Decimal)
        End If

        SinglePremium = SinglePremiumValue

        ' ClearIrrelevantTargets:- Some additional preparation: for each premium contributions type KNOWN
        '                                      VALBEREL still needs some data in the Target fields that are relevant to that premium 
        '                                       contributions type:  These are SelectedTermTarget & dSelectedTermPensionTarget

        If ContributionsKnown <> Enumerators.enumContributionsType.enumREGULAR_KNOWN Then
            ' A TargetWhat of 0 feeds the term target, and 1 to 3 feed the pension target. Any
            ' other value sets neither.
            If Val(TargetAmount) <> 0 And TargetWhat = 0 Then SelectedTermTarget = CDbl(TargetAmount)
            If Val(TargetAmount) <> 0 And TargetWhat > 0 And TargetWhat < 4 Then dSelectedTermPensionTarget = CDbl(TargetAmount)
        Else
            If Val(TargetAmount) <> 0 And TargetWhat = 0 Then SelectedTermTarget = CDbl(TargetAmount)
            If Val(TargetAmount) <> 0 And TargetWhat > 0 And TargetWhat < 4 Then dSelectedTermPensionTarget = CDbl(TargetAmount)
            ' In this branch both targets always end at zero, whatever the lines above assigned.
            If ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN Then
                SelectedTermTarget = 0
                dSelectedTermPensionTarget = 0
            End If

        End If

        If ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_KNOWN Or ContributionsKnown = Enumerators.enumContributionsType.enumREGULAR_UNKNOWN Then
            If PaymentTerm = 0 Then
                ' Premiums stop at age 75: age next 50 gives a maximum of 26 years. PolicyTerm
                ' must already be set.
                MaxPremiumTerm = MaxPremiumAge - Me.Client.AgeNext + 1
                If PolicyTerm > MaxPremiumTerm Then
                    PremiumTerm = MaxPremiumTerm
                Else
                    PremiumTerm = PolicyTerm
                End If
                ' Capped by the date-based term, so a 20 year premium term over a 230 month policy
                ' gives 230.
                PremiumTermInMonths = SharedFunctionality.MinInteger(PremiumTerm * 12, Me.PolicyTermInMonths)
            Else
                PremiumTerm = PaymentTerm
                ' An explicit PaymentTerm is taken as given, with no cap at age 75 or at the
                ' policy term.
                PremiumTermInMonths = CInt(PremiumTerm * 12)
            End If
        End If
    End Sub
    Public Function Clone() As Quote
        ' The copy shares the same Client, Benefits and Funds list as the source until those
        ' fields are replaced.
        Clone = CType(MemberwiseClone(), Quote)        ' This reproduces a copy of everything included in quote.
        ' Client, Benefits and Quotes must be individually cloned
        ' clone any Back referencing Properties or Methods . i.e. Parent, Parent.Parent....
    End Function

    Public Sub New()
        Me.Client = New Client
        Me.Benefits = New Benefits
        ' Funds starts empty, so SingleFundFMC gives 0 until funds are added.
        Funds = New List(Of Fund)

    End Sub

End Class

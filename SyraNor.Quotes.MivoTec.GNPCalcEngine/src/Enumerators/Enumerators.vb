Namespace Enumerators

    ''' <summary>
    ''' Gender of the life assured: 0 male, 1 female, as the quotes code it.
    ''' </summary>
    Public Enum GenderType
        Male = 0
        Female = 1
    End Enum

    ''' <summary>
    ''' -1 is the integer value of True in Visual Basic.
    ''' </summary>
    Public Enum SmokerStatusType
        Smoker = -1
        NonSmoker = 0
    End Enum

    ''' <summary>
    ''' Positions, not percentages: FivePercent is 4 and TenPercent is 6 (ToRateValue gives the
    ''' percent).
    ''' </summary>
    Public Enum WOPIndexation
        None = 0
        OnePercent = 1
        BBGPercent = 2
        ThreePercent = 3
        FivePercent = 4
        SevenPercent = 5
        TenPercent = 6
    End Enum

    Public Enum DeferredPeriod
        None = 0
        ThreeMonths = 1
        SixMonths = 2
    End Enum

    Public Enum PreClaimIndexation
        None = 0
        OnePercent = 1
        OneandHalfPercent = 2
        TwoandHalfPercent = 3
        ThreeandHalfPercent = 4
        FivePercent = 5
    End Enum

    Public Enum PostClaimEscalation
        None = 0
        OnePercent = 1
        ThreePercent = 2
    End Enum

    ''' <summary>
    ''' After SINGLE_PREM (0, also what an unset frequency reads as), the values equal the
    ''' payments a year.
    ''' </summary>
    Public Enum FrequencyType
        SINGLE_PREM = 0
        ANNUAL = 1
        HALF_YEARLY = 2
        QUARTERLY = 4
        MONTHLY = 12
    End Enum

    ''' <summary>
    ''' Which premium is known and which is solved for a target (Quote.ContributionsKnown).
    ''' </summary>
    Public Enum ContributionsType
        enumREGULAR_KNOWN = 0
        enumREGULAR_UNKNOWN = 1
        enumSingle_UNKNOWN = 2
        enumSINGLE_KNOWN = 3
    End Enum

    Public Enum PremiumTypeEnum
        RegularPremium = 0
        SinglePremium = 1
    End Enum

End Namespace

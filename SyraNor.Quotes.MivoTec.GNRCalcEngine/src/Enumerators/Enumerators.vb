' Named integer codes the calculation engine uses for gender, smoker status, contribution and
' premium type, payment frequency, indexation and escalation options, deferred period and
' occupational class. Members declared Friend can be used only inside this assembly.
Namespace Enumerators

#Region " ENUMERATED VALUES"

    Public Enum EnumGender
        enumMale = 0
        enumFemale = 1
    End Enum


    ''' <summary>
    ''' The values are ordinal positions, not rates. FivePercent is 4 and TenPercent is 6, so
    ''' converting a member to a number does not give its percentage.
    ''' </summary>
    Public Enum WOPIndexation
        None = 0
        OnePercent = 1  'Percentage value
        BBGPercent = 2
        ThreePercent = 3
        FivePercent = 4
        SevenPercent = 5
        TenPercent = 6
    End Enum
    Public Enum PostClaimEscalation
        None = 0
        OnePercent = 1
        ThreePercent = 2
    End Enum

    Public Enum PreClaimIndexation
        None = 0
        OnePercent = 1
        OneandHalfPercent = 2
        TwoandHalfPercent = 3
        ThreeandHalfPercent = 4
        FivePercent = 5
    End Enum


    Friend Enum PremiumType
        RegularPremium = 0
        SinglePremium = 1
    End Enum

    ''' <summary>
    ''' Smoker is -1 and NON_SMOKER is 0, the integer values Visual Basic gives True and False.
    ''' </summary>
    Public Enum enumSmokerStatus
        Smoker = -1
        NON_SMOKER = 0
    End Enum

    Public Enum enumContributionsType
        enumREGULAR_KNOWN = 0
        enumREGULAR_UNKNOWN = 1
        enumSingle_UNKNOWN = 2
        enumSINGLE_KNOWN = 3

    End Enum

    ''' <summary>
    ''' ANNUAL through MONTHLY equal the number of payments per year, while SINGLE_PREM sits at 100,
    ''' outside that set.
    ''' </summary>
    Public Enum FrequencyType
        ANNUAL = 1
        HALF_YEARLY = 2
        QUARTERLY = 4
        MONTHLY = 12
        SINGLE_PREM = 100 'Use to differentiate between single and regular premium
    End Enum

    Friend Enum DeferredPeriod
        None = 0
        ThreeMonths = 1
        SixMonths = 2
    End Enum

    ''' <summary>
    ''' Occupational class of the life insured
    ''' Use to determine Annuity rate for specific ages
    ''' </summary>
    Friend Enum OccupationalClass
        Class0 = 0 'DefaultClass
        Class1 = 1
        Class2 = 2
        Class3 = 3
        Class4 = 4
        Class5 = 5
        Class6 = 6
        Class7 = 7
        Class8 = 8
        Class9 = 9
        Class10 = 10
    End Enum
#End Region

End Namespace

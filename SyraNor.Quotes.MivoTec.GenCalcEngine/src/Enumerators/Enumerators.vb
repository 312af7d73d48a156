Namespace Enumerators
    Public Enum GNBTypes
        GNB_DV = 3
        GNB_DZ = 2
        GNB_UK = 4
    End Enum

    Public Enum SmokerStatusType
        ''' <summary>
        ''' -1 and 0 are what True and False convert to as integers in Visual Basic.
        ''' </summary>
        Smoker = -1
        NON_SMOKER = 0
        ' Other names the quote handler uses for the values above.
        StandardSmoker = Smoker
        NonSmoker = NON_SMOKER
    End Enum

    ''' <summary>
    ''' enumMale is 0 and enumFemale 1 by declaration order, as in enumContributionsType. Inserting
    ''' a member shifts the later values.
    ''' </summary>
    Public Enum EnumGender As Integer
        enumMale
        enumFemale
    End Enum

    Friend Enum DeferredPeriod
        None = 0
        ThreeMonths = 1
        SixMonths = 2
    End Enum

    ''' <summary>
    ''' After SINGLE_PREM (0), the values equal payments per year: 1, 2, 4, 12.
    ''' </summary>
    Friend Enum FrequencyType
        SINGLE_PREM
        ANNUAL
        HALF_YEARLY
        QUARTERLY = 4
        MONTHLY = 12
    End Enum

    Friend Enum OccupationalClass
        Class0 = 0
        Class1 = 1
        ''' <summary>
        ''' Class2 to Class10 take 2 to 10 by counting on from Class1.
        ''' </summary>
        Class2
        Class3
        Class4
        Class5
        Class6
        Class7
        Class8
        Class9
        Class10
    End Enum

    Friend Enum PremiumTypeEnum
        RegularPremium = 0
        SinglePremium = 1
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

    Public Enum WOPIndexation
        None = 0
        OnePercent = 1
        BBGPercent = 2 'HOGAN BBG RATE
        ThreePercent = 3
        FivePercent = 4
        SevenPercent = 5
        TenPercent = 6
    End Enum

    ''' <summary>
    ''' The annuity a target amount is for (Calculator.TargetWhat): 1 the guaranteed annuity on the
    ''' basic mortality table, 2 the projected level annuity; other values (3) the projected indexed
    ''' annuity, and 0 a maturity value.
    ''' </summary>
    Friend Enum ClsEnumTargetWhat
        enumtranspolann = 1
        enumTransGtdAnn = 2
    End Enum

    Public Enum enumContributionsType As Integer
        enumREGULAR_KNOWN
        enumREGULAR_UNKNOWN
        enumSingle_UNKNOWN
        enumSINGLE_KNOWN
    End Enum
End Namespace

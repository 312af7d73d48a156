' Defines the option sets a quote is built from: sex, smoker status, payment frequency, deferral,
' growth choice, renewal commission and whether the premium is known or targeted.
Namespace Enumerators

    Public Enum eSex
        eMale
        eFemale
    End Enum

    Public Enum eFreq
        ''' <summary>
        ''' Each frequency's value is the number of months between payments, so 12 divided by it
        ''' gives payments per year, e.g. eQuaterly gives 12 / 3 = 4.
        ''' </summary>
        eMonthly = 1
        eQuaterly = 3
        eHalfYearly = 6
        eYearly = 12
        ' Other names the quote handler uses for the values above.
        Monthly = eMonthly
        Quarterly = eQuaterly
        SemiAnnual = eHalfYearly
        Annual = eYearly
    End Enum

    Public Enum eDeferralOption
        eImmediate
        eDeferred
    End Enum

    Public Enum eSmoker
        eSmoker
        eNonSmoker
    End Enum

    Public Enum eTargetInvestmentIncome
        BasedOnPortfioSurplus
        SpecifiedPercentage
        SpecifiedAmount
    End Enum
    Public Enum eGrowthSelection
        eGrowth0169
        eGrowth2468
    End Enum

    Public Enum eRenewalCommissionPercentage
        eNoRenewalCommission
        eRenewalCommissionSelected
    End Enum

    Public Enum ePKnown
        ePremiumKnown
        eTargetSinglePremium
        ' Other names the quote handler uses for the values above.
        pKnown = ePremiumKnown
        pUnKnown = eTargetSinglePremium
    End Enum
    Friend Enum ContributionType
        SINGLE_KNOWN
        SINGLE_UNKNOWN
    End Enum

    Public Enum enumSmokerStatus
        ''' <summary>
        ''' SMOKER is -1 and NON_SMOKER is 0, the Integer values Visual Basic gives True and False,
        ''' so CInt of a Boolean smoker flag lands on the matching member.
        ''' </summary>
        SMOKER = -1
        NON_SMOKER = 0
    End Enum

    Public Enum EnumGender
        enumMale
        enumFemale
    End Enum

End Namespace

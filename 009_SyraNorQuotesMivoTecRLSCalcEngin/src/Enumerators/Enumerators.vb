Namespace Enumerators

    Friend Enum RLSCalculationBasis
        Benefit = 0
        Premium = 1
    End Enum

    Friend Enum RLSBenefitBasis
        Dual_Life = 0
        Joint_Life = 1
    End Enum

    Friend Enum RLSPremiumFrequency
        Monthly = 0
        Quarterly = 1
        Half_Yearly = 2
        Yearly = 3
    End Enum

    Friend Enum RLSProductID
        ''' <summary>
        ''' Komfort RLS
        ''' </summary>
        RLS_Komfort = 27
        ''' <summary>
        ''' Optimal RLS
        ''' </summary>
        RLS_Optimal = 28
    End Enum

    ''' <summary>
    ''' corresponding to both client in one RLS 
    ''' </summary>
    Friend Enum Client
        ''' <summary>
        ''' Numbering starts at 1, so an unset Client (default 0) matches no member.
        ''' </summary>
        FirstLife = 1
        SecondLife = 2
    End Enum

    ''' <summary>
    ''' Public, unlike the other enums here, so code outside this assembly can choose it.
    ''' </summary>
    Public Enum RLSCalculationMode
        Standard = 0
        IncreasePremium = 1
        ReduceBenefit = 2
    End Enum
End Namespace

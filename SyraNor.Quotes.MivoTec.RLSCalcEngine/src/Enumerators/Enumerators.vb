Namespace Enumerators

    Friend Enum RLSCalculationBasis
        Benefit = 0
        Premium = 1
        ' Other names the calculator uses for the values above.
        sumAssured = Benefit
        premiumClient = Premium
    End Enum

    Friend Enum BenefitBasis
        Dual_Life = 0
        Joint_Life = 1
        ' Other names the calculator uses for the values above: each life covered on its own, or
        ' both on one joint basis.
        singleLife = Dual_Life
        jointLife = Joint_Life
    End Enum

    Friend Enum Frequency
        Monthly = 0
        Quarterly = 1
        Half_Yearly = 2
        Yearly = 3
        ' Other names the calculator uses for the values above.
        SemiAnnually = Half_Yearly
        Annually = Yearly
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
        ' Other names the calculator uses for the values above: RLO prices from the RLK table
        ' whatever the commission, RLS from the RLO tables split by commission.
        RLO = RLS_Komfort
        RLS = RLS_Optimal
    End Enum

    ''' <summary>
    ''' corresponding to both client in one RLS 
    ''' </summary>
    Friend Enum LifeAssured
        ''' <summary>
        ''' Numbering starts at 1, so an unset Client (default 0) matches no member.
        ''' </summary>
        FirstLife = 1
        SecondLife = 2
        ' Other names the calculator uses for the values above.
        LifeNumber1 = FirstLife
        LifeNumber2 = SecondLife
    End Enum

    ''' <summary>
    ''' Public, unlike the other enums here, so code outside this assembly can choose it.
    ''' </summary>
    Public Enum RLSCalculationMode
        Standard = 0
        IncreasePremium = 1
        ReduceBenefit = 2
        ' Other names the callers use for the values above: a rated quote keeps its cover and
        ' pays the loaded premium.
        Rated = IncreasePremium
        Unrated = Standard
    End Enum
End Namespace

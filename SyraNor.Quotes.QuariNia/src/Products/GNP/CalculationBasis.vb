' Calculation bases: five core members at 0 to 4, further bases fixed at 6 to 13 and 17 to 19
' (leaving 5 and 14 to 16 unassigned), and aliases for the core five.
Namespace Products.GNP

    Public Enum CalculationBasis
        
        Premium_Led_B
        
        Target_MaturityVal_MG
        
        Target_GuarMaturityVal_GG
        
        Target_Annuity_MM
        
        Target_DynamicAnnuity
        ' Further values the callers use.
        EquityIndex = 6
        FENTATIAPercantage = 7
        FundAtMaturity = 8
        FundBased = 9
        GuaranteeRegularPremium = 10
        Income = 11
        MaturityAmount = 12
        NetBenefit = 13
        SinglePremium = 17
        Specified = 18
        Balanced = 19
        ' Other names the callers use for the values above.
        [Single] = Premium_Led_B
        ''' <summary>
        ''' Five names, among them Premium, ReferenceDate and [Single], equal Premium_Led_B (0),
        ''' while KnownWholePremium and BenefitAmount both equal Target_MaturityVal_MG (1).
        ''' </summary>
        PremiumAmount = Premium_Led_B
        KnownWholePremium = Target_MaturityVal_MG
        KnownInstalments = Target_GuarMaturityVal_GG
        DesiredProjectedBenefit = Target_Annuity_MM
        DesiredMaturityValue = Target_DynamicAnnuity
        RegularPremiumAmount = Premium_Led_B
        Premium = Premium_Led_B
        ReferenceDate = Premium_Led_B
        BenefitAmount = Target_MaturityVal_MG
    End Enum
End Namespace

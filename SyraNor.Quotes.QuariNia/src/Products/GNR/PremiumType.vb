Namespace Products.GNR


    ''' <summary>
    ''' Single_Prem is 0, Regular_Prem 1 and Both 2, not a combination.
    ''' </summary>
    Public Enum PremiumType
        Single_Prem
        Regular_Prem
        Both
        ' Further values the callers use.
        EscalationIndexationFlat = 3
        IncreasingPremium = 4
        PT_Fixed = 5
        PT_Target = 6
        SingleIncreasing = 7
        ' Other names the callers use for the values above.
        [Single] = Single_Prem
        SinglePremium = Single_Prem
        LumpSum = Single_Prem
        Regular = Regular_Prem
        RegularPremium = Regular_Prem
        Escalating = Regular_Prem
        Level = Both
        BothSingleAndRegular = Both
        REGULAR_AND_SINGLE = Both
        SinglePremiumWithRP = Both
    End Enum
End Namespace

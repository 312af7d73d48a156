Namespace Benefits
    
    ''' <summary>
    ''' OnePercent is 1 here, while in the BUS PreClaimIndexation 1 is ThreePercent.
    ''' </summary>
    Public Enum PreClaimIndexation
        
        ''' <summary>
        ''' With no explicit values the first six members run 0 to 5, so FivePercent is 5 and
        ''' INDIVIDUAL continues at 6.
        ''' </summary>
        None
        
        OnePercent
        
        OneandHalfPercent
        
        TwoandHalfPercent
        
        ThreeandHalfPercent
        
        FivePercent
        ' Further values the callers use.
        INDIVIDUAL = 6
        ''' <summary>
        ''' The numbers follow declaration order, not the rate: Seven__pct is 7, but Ten__pct is 8
        ''' and Three__pct is 9.
        ''' </summary>
        Seven__pct = 7
        Ten__pct = 8
        Three__pct = 9
        VarLebenshaltungskostenindex = 10
        VariableBegrenzt_4StatIndex = 11
        VariableBegrenzt_6StatIndex = 12
        VariableBegrenzt_8StatIndex = 13
        sixPercent = 14
        ' Other names the callers use for the values above.
        IndexedZero = None
        ''' <summary>
        ''' Each alias shares its target's value, so ToString or Enum.GetName on such a value may
        ''' give any of the names sharing it, not the one that was assigned.
        ''' </summary>
        NO = None
        Zero__pct = None
        IndexedOne = OnePercent
        ONE = OnePercent
        IndexedOnePointFive = OneandHalfPercent
        ONE_AND_A_HALF = OneandHalfPercent
        one_and_aHalfPercent = OneandHalfPercent
        IndexedTwoPointFive = TwoandHalfPercent
        TWO_AND_A_HALF = TwoandHalfPercent
        two_and_aHalfPercent = TwoandHalfPercent
        IndexedThreePointFive = ThreeandHalfPercent
        THREE_AND_A_HALF = ThreeandHalfPercent
        three_and_aHalfPercent = ThreeandHalfPercent
        IndexedFive = FivePercent
        FIVE = FivePercent
        Five__pct = FivePercent
        Garantiert5Proz = FivePercent
    End Enum

End Namespace

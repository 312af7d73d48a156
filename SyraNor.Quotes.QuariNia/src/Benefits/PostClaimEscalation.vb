Namespace Benefits

    ''' <summary>
    ''' ThreePercent is 2 here but 1 in the BUS PostClaimEscalation enum.
    ''' </summary>
    Public Enum PostClaimEscalation
        
        None

        
        OnePercent

        
        ThreePercent
        ' Further values the callers use.
        Wahlbaustein_1_5_Prozent = 3
        RPI = 4
        MatchCalcVariant = 5
        ' Other names the callers use for the values above.
        Zero = None
        NoIndexation = None
        Wahlbaustein_Nein = None
        Constant = None
        One = OnePercent
        Three = ThreePercent
        Two = ThreePercent
    End Enum
End Namespace

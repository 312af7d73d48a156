Namespace Products.BUS

    
    ''' <summary>
    ''' ThreePercent is 1 here, OnePercent in Benefits.PreClaimIndexation; never cast between them.
    ''' </summary>
    Public Enum PreClaimIndexation
        
        None
        
        ThreePercent
        ' Other names the callers use for the values above.
        Level = None
        NO_INDEXATION = None
        ZERO_PERCENT = None
        THREE_PERCENT = ThreePercent
        Three = ThreePercent
        Yes = ThreePercent
    End Enum
End Namespace

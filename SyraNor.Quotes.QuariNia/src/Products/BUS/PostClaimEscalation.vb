Namespace Products.BUS

    
    ''' <summary>
    ''' ThreePercent is 1 here but 2 in Benefits.PostClaimEscalation; avoid casting.
    ''' </summary>
    Public Enum PostClaimEscalation
        
        None
        
        ThreePercent
        ' Other names the callers use for the values above.
        Level = None
        NO_ESCALATION = None
        ZERO_PERCENT = None
        THREE_PERCENT = ThreePercent
        Three = ThreePercent
    End Enum
End Namespace

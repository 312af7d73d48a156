Namespace Products.BUS

    
    ''' <summary>
    ''' ThreePercent is 1 here but 2 in Benefits.PostClaimEscalation; avoid casting.
    ''' </summary>
    Public Enum PostClaimEscalation
        
        None
        
        ThreePercent
    End Enum
End Namespace

Namespace Products.BUS

    
    ''' <summary>
    ''' ThreePercent is 1 here, OnePercent in Benefits.PreClaimIndexation; never cast between them.
    ''' </summary>
    Public Enum PreClaimIndexation
        
        None
        
        ThreePercent
    End Enum
End Namespace

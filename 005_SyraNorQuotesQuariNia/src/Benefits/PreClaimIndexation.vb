Namespace Benefits
    
    ''' <summary>
    ''' OnePercent is 1 here, while in the BUS PreClaimIndexation 1 is ThreePercent.
    ''' </summary>
    Public Enum PreClaimIndexation
        
        None
        
        OnePercent
        
        OneandHalfPercent
        
        TwoandHalfPercent
        
        ThreeandHalfPercent
        
        FivePercent
    End Enum

End Namespace

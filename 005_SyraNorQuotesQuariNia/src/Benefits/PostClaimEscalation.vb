Namespace Benefits

    ''' <summary>
    ''' ThreePercent is 2 here but 1 in the BUS PostClaimEscalation enum.
    ''' </summary>
    Public Enum PostClaimEscalation
        
        None

        
        OnePercent

        
        ThreePercent
    End Enum
End Namespace

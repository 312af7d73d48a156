Namespace Products.SKV
    ''' <summary>
    ''' Starts at 1, so values run 1 to 4 and 0 is undefined.
    ''' </summary>
    Public Enum SKVCoverOptions
        LifeCoverOnly = 1
        SeriousIllnessCoverOnly
        AcceleratedCoverType
        DualCoverType
    End Enum
End Namespace

Namespace Products.SKV
    ''' <summary>
    ''' Starts at 1, so values run 1 to 4 and 0 is undefined.
    ''' </summary>
    Public Enum SKVCoverOptions
        LifeCoverOnly = 1
        SeriousIllnessCoverOnly
        AcceleratedCoverType
        DualCoverType
        ' Further values the callers use.
        None = 0
        ' Other names the callers use for the values above.
        LifeCover = LifeCoverOnly
        SeriousIllnessCover = SeriousIllnessCoverOnly
        Both = DualCoverType
    End Enum
End Namespace

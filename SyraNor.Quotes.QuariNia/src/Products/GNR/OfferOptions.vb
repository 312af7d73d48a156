Namespace Products.GNR


    ''' <summary>
    ''' Four values, 0 to 3, matching the GNP and FKP OfferOptions.
    ''' </summary>
    Public Enum OfferOptions
        StandardOption
        OfferOption1
        OfferOption2
        OfferOption3
        ' Further values the callers use.
        Choice = 4
        Classics = 5
        CoverageAmount = 6
        MaturityAmount = 7
        Premium = 8
        ' Other names the callers use for the values above.
        Standard = StandardOption
        OfferOne = OfferOption1
        OfferTwo = OfferOption2
    End Enum

End Namespace

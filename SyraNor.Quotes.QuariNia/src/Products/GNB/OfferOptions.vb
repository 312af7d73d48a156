Namespace Products.GNB

    ''' <summary>
    ''' StandardOption is 0, plus three offer options with values 1 to 3.
    ''' </summary>
    Public Enum OfferOptions
        StandardOption
        OfferOption1
        OfferOption2
        OfferOption3
        ' Other names the callers use for the values above.
        Offer1 = OfferOption1
        Offer2 = OfferOption2
    End Enum

End Namespace

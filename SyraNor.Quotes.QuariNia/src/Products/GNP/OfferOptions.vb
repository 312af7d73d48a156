Namespace Products.GNP

    ''' <summary>
    ''' StandardOption is 0, then OfferOption1 to OfferOption3 as 1 to 3.
    ''' </summary>
    Public Enum OfferOptions
        
        StandardOption
        
        OfferOption1
        
        OfferOption2
        
        OfferOption3
        ' Further values the callers use.
        BenefitIncrease = 4
        SameAmount = 5
        SameTerm = 6
        ' Other names the callers use for the values above.
        Offer1 = OfferOption1
        Offer2 = OfferOption2
    End Enum
End Namespace

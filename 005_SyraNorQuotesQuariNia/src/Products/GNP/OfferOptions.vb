Namespace Products.GNP

    ''' <summary>
    ''' StandardOption is 0, then OfferOption1 to OfferOption3 as 1 to 3.
    ''' </summary>
    Public Enum OfferOptions
        
        StandardOption
        
        OfferOption1
        
        OfferOption2
        
        OfferOption3
    End Enum
End Namespace

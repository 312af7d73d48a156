Namespace Products.GNR


    ''' <summary>
    ''' Four values, 0 to 3, matching the GNP and FKP OfferOptions.
    ''' </summary>
    Public Enum OfferOptions
        StandardOption
        OfferOption1
        OfferOption2
        OfferOption3
    End Enum

End Namespace

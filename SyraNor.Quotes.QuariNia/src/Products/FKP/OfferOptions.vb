' Offer choices from StandardOption at 0 to OfferOption3 at 3.
Namespace Products.FKP

    Public Enum OfferOptions
		
		StandardOption
		
		OfferOption1
		
        OfferOption2
		
        OfferOption3
	End Enum
	
End Namespace

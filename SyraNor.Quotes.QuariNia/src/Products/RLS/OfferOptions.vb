Namespace Products.RLS

	''' <summary>
	''' Four options, 0 to 3; the BUS and GFV enums define only three.
	''' </summary>
	Public Enum OfferOptions

        StandardOption
		
		OfferOption1
		
        OfferOption2
		
		OfferOption3
		' Other names the callers use for the values above.
		Standard = StandardOption
		Offer1 = OfferOption1
		Offer2 = OfferOption2
		Rated = OfferOption2
		Offer3 = OfferOption3
	End Enum

End Namespace

Namespace Products.GFV

	''' <summary>
	''' StandardOption is 0, with only two offer options, unlike FKP, GNP and RLS.
	''' </summary>
	Public Enum OfferOptions
	
		StandardOption
		
		OfferOption1
		
		OfferOption2
		' Other names the callers use for the values above.
		StandardFounder = StandardOption
		Offer1Founder = OfferOption1
		Offer2Founder = OfferOption2
		Bid = StandardOption
		Load = OfferOption1
		Both = OfferOption2
	End Enum
End Namespace

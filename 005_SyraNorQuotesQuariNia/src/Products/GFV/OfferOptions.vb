Namespace Products.GFV

	''' <summary>
	''' StandardOption is 0, with only two offer options, unlike FKP, GNP and RLS.
	''' </summary>
	Public Enum OfferOptions
	
		StandardOption
		
		OfferOption1
		
		OfferOption2
	End Enum
End Namespace

' Offer choices with fixed values 0 to 3, where 0 means no offer option.
Namespace Printing
	
	Public Enum OfferOptions
		
		OfferOptionNone=0
		
		OfferOption1=1
		
		OfferOption2=2
		
		OfferOption3=3
	End Enum
	
End Namespace

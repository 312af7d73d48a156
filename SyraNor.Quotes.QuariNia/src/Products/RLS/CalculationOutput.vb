' Outputs Standard, Offer1 and Offer2, numbered 0 to 2.
Namespace Products.RLS

	Public Enum CalculationOutput
		
		Standard
		
		Offer1
		
		Offer2
	End Enum

End Namespace

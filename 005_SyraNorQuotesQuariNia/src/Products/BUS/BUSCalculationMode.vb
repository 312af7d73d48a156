Namespace Products.BUS
	
	''' <summary>
	''' Same member order and values as RLSCalculationMode, but a distinct type.
	''' </summary>
	Public Enum BUSCalculationMode
		
		Standard
		
		IncreasePremium
		
		ReduceBenefit
	End Enum
	
End Namespace

Namespace Products.BUS
	
	''' <summary>
	''' Same member order and values as RLSCalculationMode, but a distinct type.
	''' </summary>
	Public Enum BUSCalculationMode
		
		Standard
		
		IncreasePremium
		
		ReduceBenefit
		' Other names the callers use for the values above.
		Regular = Standard
		Benefit_Amount = IncreasePremium
		Premium_Amount = ReduceBenefit
	End Enum
	
End Namespace

Namespace Products.RLS

	''' <summary>
	''' Standard is 0; adjustment modes follow and match BUSCalculationMode numerically.
	''' </summary>
	Public Enum RLSCalculationMode
		
		Standard
		
		IncreasePremium
		
		ReduceBenefit
	End Enum
End Namespace

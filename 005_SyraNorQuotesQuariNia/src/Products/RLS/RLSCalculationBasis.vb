Namespace Products.RLS

	''' <summary>
	''' Benefit is 0 and Premium 1, like the BUS CalculationBasis.
	''' </summary>
	Public Enum RLSCalculationBasis
		
		Benefit
		
		Premium
	End Enum

End Namespace

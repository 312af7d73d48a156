Namespace Products.BUS

	''' <summary>
	''' Benefit is 0 and therefore the default basis when unset.
	''' </summary>
	Public Enum CalculationBasis
		Benefit
		
		Premium
	End Enum

End Namespace

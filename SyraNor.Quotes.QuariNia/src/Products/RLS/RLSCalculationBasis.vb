Namespace Products.RLS

	''' <summary>
	''' Benefit is 0 and Premium 1, like the BUS CalculationBasis.
	''' </summary>
	Public Enum RLSCalculationBasis
		
		Benefit
		
		Premium
		' Further values the callers use.
		Minimum = 2
		' Other names the callers use for the values above.
		LifeCover = Benefit
		LifeCoverAmount = Benefit
		LifeCoverInput = Benefit
		Amount = Benefit
		PremiumInput = Premium
		RegularPremium = Premium
		' The quotes screen's names for what the calculation gives: the premium from the cover,
		' the sum assured from the premium.
		PremiumValue = Benefit
		SumAssured = Premium
	End Enum

End Namespace

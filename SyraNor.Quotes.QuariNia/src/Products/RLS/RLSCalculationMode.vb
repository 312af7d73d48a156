Namespace Products.RLS

	''' <summary>
	''' Standard is 0; adjustment modes follow and match BUSCalculationMode numerically.
	''' </summary>
	Public Enum RLSCalculationMode
		
		Standard
		
		IncreasePremium
		
		ReduceBenefit
		' Further values the callers use.
		Rated = 3
		IncomeProtection = 4
		CalculationBasisAmount = 5
		' Other names the callers use for the values above.
		Unrated = Standard
		NonRatedMode = Standard
		SumAssured = IncreasePremium
	End Enum
End Namespace

Namespace Products.RLS

	''' <summary>
	''' Dual_Life is 0, so an unset basis reads as Dual_Life.
	''' </summary>
	Public Enum RLSBenefitBasis

		Dual_Life

		Joint_Life
		' Further values the callers use.
		SameSumAssured = 2
		RatioOfSumsAssured = 3
		CancellationBenefit = 4
		MortgageAmount = 5
		' Other names the callers use for the values above.
		Husband_And_Wife = Joint_Life

	End Enum

End Namespace

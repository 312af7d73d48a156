Namespace Products.RLS

	''' <summary>
	''' Dual_Life is 0, so an unset basis reads as Dual_Life.
	''' </summary>
	Public Enum RLSBenefitBasis

		Dual_Life

		Joint_Life
		' Other names the callers use for the values above: the screen's ratio of sums assured and
		' the exchange's ACB are Dual_Life, its same sum assured and the mortgage amount Joint_Life.
		Husband_And_Wife = Joint_Life
		SameSumAssured = Joint_Life
		RatioOfSumsAssured = Dual_Life
		CancellationBenefit = Dual_Life
		MortgageAmount = Joint_Life

	End Enum

End Namespace

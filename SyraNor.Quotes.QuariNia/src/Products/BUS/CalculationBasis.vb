Namespace Products.BUS

	''' <summary>
	''' Benefit is 0 and therefore the default basis when unset.
	''' </summary>
	Public Enum CalculationBasis
		Benefit
		
		Premium
		' Further values the callers use.
		MaximumBenefit = 2
		' Other names the callers use for the values above.
		BenefitAmount = Benefit
		CoverAmount = Benefit
		MonthlyBenefit = Benefit
		ContribAmount = Premium
		Contributions = Premium
	End Enum

End Namespace

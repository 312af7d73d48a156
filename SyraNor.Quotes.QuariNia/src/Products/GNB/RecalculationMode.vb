Namespace Products.GNB

	''' <summary>
	''' IncreasePremium is 0 and DecreaseBenefit 1, as in FKP, GNP and GNR.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
		' Further values the callers use.
		CalculateStandard = 2
		Guaranteed = 3
		GuaranteedSumAssured = 4
		Recalculate = 5
		WOPOnly = 6
		' Other names the callers use for the values above.
		IncreasedPremium = IncreasePremium
		DecreasedBenefit = DecreaseBenefit
		CalculateDecreasedBenefit = DecreaseBenefit
	End Enum

End Namespace

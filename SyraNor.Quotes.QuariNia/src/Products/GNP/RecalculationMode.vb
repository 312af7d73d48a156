Namespace Products.GNP

	''' <summary>
	''' IncreasePremium is 0, the default when no mode is set.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
		' Further values the callers use.
		RegularPremium = 2
		SinglePremium = 3
		Standard = 4
		' Other names the callers use for the values above.
		DecreasedBenefit = DecreaseBenefit
	End Enum

End Namespace

Namespace Products.GNR


	''' <summary>
	''' DecreaseBenefit is 1; this product has no Standard member.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
		' Further values the callers use.
		CRK = 2
		FSV = 3
		Standard = 4
		TermDecrease = 5
		' Other names the callers use for the values above.
		PremiumIncrease = IncreasePremium
		DecreasedBenefit = DecreaseBenefit
	End Enum

End Namespace

Namespace Products.FKP

	''' <summary>
	''' Explicit 0 and 1, same values as the GIR, GNP, GNR and GNB copies.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1

	End Enum

End Namespace

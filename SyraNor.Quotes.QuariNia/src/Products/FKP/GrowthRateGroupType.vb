Namespace Products.FKP

	''' <summary>
	''' Explicit 0 and 1, same values as the GIR, GNP, GNR and GNB copies.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1
		' Further values the callers use.
		Group1 = 2
		High = 3
		Low = 4
		' Other names the callers use for the values above.
		GROSS = GrossRates
		Bruto = GrossRates
		NET = NetRates
		Netto = NetRates

	End Enum

End Namespace

Namespace Products.GNB

	''' <summary>
	''' Explicit 0 and 1, identical to the other product GrowthRateGroupType enums.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1
		' Other names the callers use for the values above.
		Brutto = GrossRates
		Net = NetRates
		Netto = NetRates

	End Enum

End Namespace

Namespace Products.GNP

	''' <summary>
	''' Explicit 0 and 1, so numeric values stay fixed if members are reordered.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0
		
		NetRates=1
		' Other names the callers use for the values above.
		Gross = GrossRates
		Net = NetRates

	End Enum

End Namespace

Namespace Products.GNR

	''' <summary>
	''' GrossRates is 0 and the default when unset; NetRates is 1.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1

	End Enum

End Namespace

Namespace Products.GNR

	''' <summary>
	''' GrossRates is 0 and the default when unset; NetRates is 1.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1
		' Further values the callers use.
		Flat = 2
		GrossedUp12 = 3
		Untisub = 4
		' Other names the callers use for the values above.
		Brutto = GrossRates
		NET = NetRates

	End Enum

End Namespace

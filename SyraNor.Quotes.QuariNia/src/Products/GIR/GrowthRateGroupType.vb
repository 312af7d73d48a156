Namespace Products.GIR

	''' <summary>
	''' GrossRates 0, NetRates 1; a separate type from the FKP copy.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1
		' Other names the callers use for the values above.
		Gross = GrossRates
		Net = NetRates

	End Enum

End Namespace

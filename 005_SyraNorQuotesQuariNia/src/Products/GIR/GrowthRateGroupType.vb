Namespace Products.GIR

	''' <summary>
	''' GrossRates 0, NetRates 1; a separate type from the FKP copy.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1

	End Enum

End Namespace

Namespace Products.GNB

	''' <summary>
	''' Explicit 0 and 1, identical to the other product GrowthRateGroupType enums.
	''' </summary>
	Public Enum GrowthRateGroupType

		GrossRates=0

		NetRates=1

	End Enum

End Namespace

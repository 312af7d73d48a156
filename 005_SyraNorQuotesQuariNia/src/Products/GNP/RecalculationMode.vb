Namespace Products.GNP

	''' <summary>
	''' IncreasePremium is 0, the default when no mode is set.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
	End Enum

End Namespace

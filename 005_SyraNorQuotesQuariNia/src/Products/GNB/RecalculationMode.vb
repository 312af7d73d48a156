Namespace Products.GNB

	''' <summary>
	''' IncreasePremium is 0 and DecreaseBenefit 1, as in FKP, GNP and GNR.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
	End Enum

End Namespace

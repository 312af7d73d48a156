Namespace Products.GNR


	''' <summary>
	''' DecreaseBenefit is 1; this product has no Standard member.
	''' </summary>
	Public Enum RecalculationMode

		IncreasePremium

		DecreaseBenefit
	End Enum

End Namespace

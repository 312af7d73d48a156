' Two members whose values, 0 and 1, match their suffixes.
Namespace Products.FKP

	Public Enum FGR

		FGR_0
		FGR_1

	End Enum

End Namespace

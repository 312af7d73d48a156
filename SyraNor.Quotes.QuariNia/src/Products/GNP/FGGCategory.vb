' Six categories, each equal to its suffix, 0 to 5.
Namespace Products.GNP

	Public Enum FGGCategory

		FGG_0
		FGG_1
		FGG_2
		FGG_3
		FGG_4
		FGG_5

	End Enum

End Namespace

' Three categories whose values match their suffixes, 0 to 2.
Namespace Products.GNB

	Public Enum FGGCategory

		FGG_0

		FGG_1

		FGG_2

	End Enum

End Namespace

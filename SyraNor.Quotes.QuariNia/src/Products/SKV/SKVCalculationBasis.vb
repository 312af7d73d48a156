' Bases 0 to 2: sum assured, premium, or both.
Namespace Products.SKV
	Public Enum SKVCalculationBasis
		SumAssured
		Premium
		SumAssured_And_Premium
	End Enum
End Namespace

Namespace Products.GNR

	''' <summary>
	''' Values run 1 to 4, so zero, the default, is undefined.
	''' </summary>
	Public Enum BenefitOptions
		
		None = 1

		DBOnly

		All
	
		WOPOnly
		
	End Enum

End Namespace

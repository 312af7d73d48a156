Namespace Products.GNP

	''' <summary>
	''' Same names and values as the FKP, GNB and GNR PremiumType enums.
	''' </summary>
	Public Enum PremiumType
		
		Single_Prem
		
		Regular_Prem
		
		Both
	End Enum

End Namespace

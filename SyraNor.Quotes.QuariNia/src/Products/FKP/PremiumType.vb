' Premium kinds: single 0, regular 1, both 2.
Namespace Products.FKP
	Public Enum PremiumType
		
		Single_Prem
		
		Regular_Prem
		
		Both
	End Enum
End Namespace

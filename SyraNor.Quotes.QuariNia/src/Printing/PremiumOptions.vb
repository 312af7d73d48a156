' Premium choices: single 0, regular 1, both 2.
Namespace Printing
	Public Enum PremiumOptions
	
		SinglePremium
		
		RegularPremium
		
		Both
	End Enum
End Namespace

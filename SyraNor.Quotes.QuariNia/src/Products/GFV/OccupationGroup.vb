' Groups start at 1, so 0 matches none; GroupAPlus is 3.
Namespace Products.GFV

	Public Enum OccupationGroup
		
		GroupA = 1
		
		GroupB = 2
		
		GroupAPlus = 3
	End Enum

End Namespace

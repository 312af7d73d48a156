' Ordinals First, Second and Third, numbered 0, 1 and 2.
Namespace Products.GFV

	Public Enum OptionOrdinal
		
		First
	
		Second
	
		Third
	End Enum

End Namespace

Namespace Products.BUS

	''' <summary>
	''' HalfYearly lacks the underscore other Frequency enums use, so name parsing differs.
	''' </summary>
	Public Enum Frequency
		
		Monthly
		
		Quarterly
		
		HalfYearly
		
        Yearly
		
	End Enum
	
	
End Namespace

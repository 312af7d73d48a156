Namespace Products.BUS

	''' <summary>
	''' HalfYearly lacks the underscore other Frequency enums use, so name parsing differs.
	''' </summary>
	Public Enum Frequency
		
		Monthly
		
		Quarterly
		
		HalfYearly
		
        Yearly
        ' Further values the callers use.
        Fortnightly = 4
        ' Other names the callers use for the values above.
        Annual = Yearly
        Semiannual = HalfYearly
        Half_Yearly = HalfYearly
		
	End Enum
	
	
End Namespace

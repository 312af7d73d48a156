Namespace Products.GNR

	''' <summary>
	''' Values run 1 to 4, so zero, the default, is undefined.
	''' </summary>
	Public Enum BenefitOptions
		
		None = 1

		DBOnly

		All
	
		WOPOnly
		' Further values the callers use.
		Allowable_WithOUT_OVERRIDE = 5
		Allowable_With_OVERRIDE = 6
		Mandatory = 7
		[Optional] = 8
		' Other names the callers use for the values above.
		NotAllowable = None
		
	End Enum

End Namespace

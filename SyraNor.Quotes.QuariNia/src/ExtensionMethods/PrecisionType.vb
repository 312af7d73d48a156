Namespace ExtensionMethods
	
	''' <summary>
	''' ToWholeDifference is 0, the default when no precision is chosen.
	''' </summary>
	Public Enum PrecisionType
		
		ToWholeDifference=0
		
		ToTypeDifference=1
		' A started year or month counts as a full one (used by the GNP date rules).
		AlwaysFullPeriods=2
		' Other names the callers use for the values above.
		Floor = ToWholeDifference
		Year = ToWholeDifference
		Exact = ToTypeDifference
		Standared = ToTypeDifference
		Epsilon = ToTypeDifference
	End Enum
	
End Namespace

Namespace ExtensionMethods
	
	''' <summary>
	''' ToWholeDifference is 0, the default when no precision is chosen.
	''' </summary>
	Public Enum PrecisionType
		
		ToWholeDifference=0
		
		ToTypeDifference=1
	End Enum
	
End Namespace

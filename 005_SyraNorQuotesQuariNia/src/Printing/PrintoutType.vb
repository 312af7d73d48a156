Namespace Printing
	''' <summary>
	''' Implicit 0 to 3; BothReports is its own value, not a flag combination.
	''' </summary>
	Public Enum PrintoutType
	
		LongReport
		
		ShortReport
		
		BothReports
		
		PUPReport
	End Enum
End Namespace

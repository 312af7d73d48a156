Namespace ExtensionMethods

	
	''' <summary>
	''' Days is 0, so an unset IntervalType means days.
	''' </summary>
	Public Enum IntervalType
		Days
		
		Months
		
		Years
		' Other names the callers use for the values above.
		Month = Months
		Year = Years
	End Enum
	
End Namespace

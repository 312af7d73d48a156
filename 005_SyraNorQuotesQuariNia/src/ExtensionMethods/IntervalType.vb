Namespace ExtensionMethods

	
	''' <summary>
	''' Days is 0, so an unset IntervalType means days.
	''' </summary>
	Public Enum IntervalType
		Days
		
		Months
		
		Years
	End Enum
	
End Namespace

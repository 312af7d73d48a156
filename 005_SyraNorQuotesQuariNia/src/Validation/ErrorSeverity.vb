Namespace Validation
	
	''' <summary>
	''' Declaration order is not sort order; SortMessages ranks Failure, Warning, Info, Success.
	''' </summary>
	Public Enum ErrorSeverity
		
		Failure
		
		Success
		
		Warning
		
		Info
	End Enum
	
End Namespace

Namespace Validation
	
	''' <summary>
	''' Declaration order is not sort order; SortMessages ranks Failure, Warning, Info, Success.
	''' </summary>
	Public Enum ErrorSeverity
		
		Failure
		
		Success
		
		Warning
		
		Info
		' Further values the callers use.
		HardWarning = 4
		' Other names the callers use for the values above.
		[Error] = Failure
		ErrorResult = Failure
		Block = Failure
		WarningResult = Warning
		PoperRelation = Warning
		PoperInputRequired = Warning
		Information = Info
		InformationalResult = Info
		CustomerFriendlyInformation = Info
		Notice = Info
		Exception = Info
	End Enum
	
End Namespace

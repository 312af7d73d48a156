Namespace Enums
	
	''' <summary>
	''' Explicit values 0 to 2, so None is the default when unset.
	''' </summary>
	Public Enum DeferredPeriod
		
		None=0
		
		ThreeMonths=1
		
		SixMonths=2
	End Enum
	
End Namespace

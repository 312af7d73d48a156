Namespace Enums
	
	''' <summary>
	''' Explicit values 0 to 2, so None is the default when unset.
	''' </summary>
	Public Enum DeferredPeriod
		
		None=0
		
		ThreeMonths=1
		
		SixMonths=2
		' Other names the callers use for the values above.
		Zero = None
		ZeroDays = None
		ZERO_DAYS = None
		ONE_DAY = None
		Three = ThreeMonths
		THREE_MONTH = ThreeMonths
		THREE_MONTHS = ThreeMonths
		Six = SixMonths
		SIX_MONTH = SixMonths
		SIX_MONTHS = SixMonths
	End Enum
	
End Namespace

' Layouts with fixed values: Standard 0, ForPrePrinted 1, Other 2.
Namespace Printing
	
	Public Enum ReportLayout
		
		Standard=0
		
		ForPrePrinted=1
		
		Other=2
	End Enum
	
End Namespace

Namespace Printing

	''' <summary>
	''' ToPDF to ToWindow take 0 to 2; ToPrinter is 5, so 3 and 4 are undefined.
	''' </summary>
	Public Enum OutputType
		
        ToPDF
		
		ToDOC
		
		ToWindow
		
		ToPrinter=5
		' Other names the callers use for the values above.
		TextDocument = ToPDF
		Excel = ToDOC
		FilePreview = ToWindow
		PreviewWindow = ToWindow
		Printer = ToPrinter
		PrintJob = ToPrinter
	End Enum
	
End Namespace

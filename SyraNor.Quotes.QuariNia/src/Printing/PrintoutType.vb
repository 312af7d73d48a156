' Report kinds LongReport to PUPReport take 0 to 3 in order, further kinds are fixed at 4 to 7 and
' 9, and every alias resolves to one of the first four.
Namespace Printing
	Public Enum PrintoutType
	
		LongReport
		
		ShortReport
		
		BothReports
		
		PUPReport
		' Further values the callers use.
		SingleProductShortFundDocs = 4
		PrintOffer1 = 5
		PrintForClient = 6
		Email = 7
		''' <summary>
		''' Nothing is assigned 8, so casting 8 yields a value with no member name.
		''' </summary>
		ImmediateAnnuity = 9
		' Other names the callers use for the values above.
		Full = LongReport
		AccumulatedPDF = LongReport
		FullPrintout = LongReport
		Fullversion = LongReport
		Complete = LongReport
		Illustration = LongReport
		AdviserCopy = LongReport
		Standard = LongReport
		[Default] = LongReport
		Print = LongReport
		[Short] = ShortReport
		Shortversion = ShortReport
		Condense = ShortReport
		Confirmation = ShortReport
		ClientCopy = ShortReport
		DetailsOnly = ShortReport
		Both = BothReports
		PUP = PUPReport
	End Enum
End Namespace

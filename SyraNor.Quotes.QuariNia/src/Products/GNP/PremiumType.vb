Namespace Products.GNP

	''' <summary>
	''' Same names and values as the FKP, GNB and GNR PremiumType enums.
	''' </summary>
	Public Enum PremiumType
		
		Single_Prem
		
		Regular_Prem
		
		Both
		' Further values the callers use.
		Fixed = 4
		Guaranteed = 5
		IncreasingRegularPremium = 6
		Inflation = 7
		T1 = 9
		Target = 10
		UntilPolicyEnd = 11
		UntilRetirement = 12
		' Other names the callers use for the values above.
		[Single] = Single_Prem
		SinglePremium = Single_Prem
		EM = Single_Prem
		Regular = Regular_Prem
		RegularPremium = Regular_Prem
		RP = Regular_Prem
		' For a target the GNP handler has the engine solve a single premium (Pknown 2) for EndOfTerm
		' and a regular one (Pknown 1) for EndOfCurrentPeriod.
		EndOfTerm = Single_Prem
		EndOfCurrentPeriod = Regular_Prem
		Einmalbeitrag = Single_Prem
		Laufendebeitraege = Regular_Prem
		Final = EndOfCurrentPeriod
		One = EndOfTerm
	End Enum

End Namespace

Namespace Products.GNB

	''' <summary>
	''' Both is 2, a value of its own, not a combination.
	''' </summary>
	Public Enum PremiumType

		Single_Prem

		Regular_Prem

		Both
		' Further values the callers use.
		Fix = 3
		Scheduled = 5
		SinglePremiumIndex = 6
		SinglePremiumLevel = 7
		Turning = 8
		WavierOfPremium = 9
		' Other names the callers use for the values above.
		[Single] = Single_Prem
		singlePremium = Single_Prem
		PT_SINGLE = Single_Prem
		Regular = Regular_Prem
		Monthly = Regular_Prem
		regularPremium = Regular_Prem
		PT_PERIODIC = Regular_Prem
		LevelPremium = Regular_Prem
		Rating = Regular_Prem
		AllowForBoth = Both
		SemiRegular = Regular_Prem
	End Enum

End Namespace

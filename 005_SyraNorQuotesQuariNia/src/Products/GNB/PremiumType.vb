Namespace Products.GNB

	''' <summary>
	''' Both is 2, a value of its own, not a combination.
	''' </summary>
	Public Enum PremiumType

		Single_Prem

		Regular_Prem

		Both
	End Enum

End Namespace

' Two codes fixed at 6 and 12, so 0 matches neither.
Namespace Products.RLS

	Public Enum RLSBrokerCommissionCode

		Commission100 = 6
		
		Commission0 = 12
	End Enum

End Namespace

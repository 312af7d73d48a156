' Benefit kinds numbered 0 to 3 in declaration order.
Namespace Products.FKP

	Public Enum BenefitType

		WOP
		
        BU
		
        Disablity
		
        LifeCover

	End Enum

End Namespace

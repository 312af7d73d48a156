' Numbering starts at 1, so an unset value, 0, matches no member.
Namespace Products.FKP

	Public Enum BenefitOptions
		
        None = 1
		
        DBOnly
		
        All
		
		WOPOnly
	End Enum

End Namespace

' Payment modes 0 to 2, the last named after both others.
Namespace Products.FKP

	Public Enum sp_PaymentMode
		
		Einzahlung
		
		Kapitalubertragung
		
        Einzahlung_Kapitalubertragung
		
	End Enum
	
End Namespace

' A premium-led basis at 0 and four target bases at 1 to 4.
Namespace Products.FKP
    Public Enum CalculationBasis
		
		Premium_Led_B
		
        Target_MaturityVal_MG
		
		Target_GuarMaturityVal_GG
		
		Target_Annuity_MM
		
        Target_DynamicAnnuity
	End Enum
End Namespace

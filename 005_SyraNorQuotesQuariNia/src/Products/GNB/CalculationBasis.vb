Namespace Products.GNB

	Public Enum CalculationBasis

		Premium_Led_B

		Target_MaturityVal_MG

		Target_GuarMaturityVal_GG

		Target_Annuity_MM

        ''' <summary>
        ''' Inserted before Target_DynamicAnnuity, which is therefore 5 here, not 4.
        ''' </summary>
        Target_GuarAnnuity_GM

		Target_DynamicAnnuity
	End Enum

End Namespace

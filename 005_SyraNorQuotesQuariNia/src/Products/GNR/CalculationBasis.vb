Namespace Products.GNR

	Public Enum CalculationBasis

		Premium_Led_B

		Target_MaturityVal_MG

		Target_GuarMaturityVal_GG

		Target_Annuity_MM

		Target_DynamicAnnuity

		''' <summary>
		''' Target_BUZ is 5, appended last so earlier values match FKP and GNP.
		''' </summary>
		Target_BUZ
	End Enum
End Namespace

Namespace Products.GNB

	''' <summary>
	''' Premium_Led_B is the first member, 0, so an unset calculation basis reads as premium-led.
	''' </summary>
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
		' Further values the callers use.
		Benefit = 7
		''' <summary>
		''' Values 6, 8 and 11 have no member, so casting them gives an undefined CalculationBasis.
		''' </summary>
		Funding = 9
		IncomeStepUp = 10
		MaturityValueAchieveTargetIncomeofLikeDesiredLifestyle = 12
		MaturityValueMaintainCurrentPremiumOriginalLifestyle = 13
		MonthlyAnnuity = 14
		NetBenefit = 15
		Output = 16
		''' <summary>
		''' Value 17 is skipped before Target.
		''' </summary>
		Target = 18
		AnnuityForLife = 19
		Capital = 20
		FormerTermAnnuity = 21
		' Other names the callers use for the values above.
		SinglePremium = Premium_Led_B
		''' <summary>
		''' Premium_Led_B and six aliases share 0, so a Select Case on the value cannot tell them
		''' apart.
		''' </summary>
		Amount = Premium_Led_B
		Premiums = Premium_Led_B
		Input = Premium_Led_B
		CalculationBasisOnSinglePremium = Premium_Led_B
		PremiumToTargetAmountATRate = Premium_Led_B
		MaturityValueProjectedPremiumLevelAugmentation = Target_MaturityVal_MG
		MaturityValue = Target_MaturityVal_MG
		MaturityValueGuaranteedPremiumLevelAugmentation = Target_GuarMaturityVal_GG
		GuaranteedAnnuityPremiumLevelFENTATIA = Target_GuarAnnuity_GM
		ProjectedAnnuityLevelPremiumLevelFENTATIA = Target_Annuity_MM
		''' <summary>
		''' This alias is 5, the value Target_DynamicAnnuity takes after the insertion, not 4.
		''' </summary>
		ProjectedAnnuityIndexPremiumLevelFENTATIA = Target_DynamicAnnuity
	End Enum

End Namespace

' Calculation bases: six core members at 0 to 5, further bases fixed from 6 to 25 with 15
' unassigned, and aliases for the core six.
Namespace Products.GNR

	Public Enum CalculationBasis

		Premium_Led_B

		Target_MaturityVal_MG

		Target_GuarMaturityVal_GG

		Target_Annuity_MM

		Target_DynamicAnnuity

		Target_BUZ
		' Further values the callers use.
		CB_CoverageAmount = 6
		CB_Income = 7
		CB_IncomeTerm = 8
		CB_MonthlyIncome = 9
		CashRefund_SinglePremium = 10
		FundsOnly = 11
		MATURITY_VALUE = 12
		MINIMUM_PREMIUM = 13
		NetBenefit = 14
		Premium = 16
		REGULAR_PREMIUM = 17
		SINGLE_GUARANTEEDANNUITY = 18
		SINGLE_PREMIUM = 19
		SolveForPremium = 20
		Target = 21
		ZV_PA_Brutto = 22
		ZV_PA_Netto = 23
		CB_BenefitIndexation = 24
		CB_PreClaimIndexation = 25
		' Other names the callers use for the values above.
		SinglePremium = Premium_Led_B
		OverrideBonus = Premium_Led_B
		FinalFundValue = Target_MaturityVal_MG
		FinalFundValue_Shortened = Target_GuarMaturityVal_GG
		GuaranteedAnnuityAmount = Target_Annuity_MM
		''' <summary>
		''' RegularPremium equals Target_DynamicAnnuity (4), and SinglePremium equals Premium_Led_B
		''' (0). Both are distinct from the members REGULAR_PREMIUM (17) and SINGLE_PREMIUM (19).
		''' </summary>
		RegularPremium = Target_DynamicAnnuity
		BURente = Target_BUZ
	End Enum
End Namespace

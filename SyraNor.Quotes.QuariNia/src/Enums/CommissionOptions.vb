Namespace Enums
	
	''' <summary>
	''' Explicit values start at 1, so a zero value names no member.
	''' </summary>
	Public Enum CommissionOptions
		
		''' <summary>
		''' Members up to Trailer carry explicit values 1 to 11, so inserting a member above them
		''' leaves their stored numbers unchanged.
		''' </summary>
		VP=1
		
		VP78=2
		
		NP=3
		
		DP=4
		
		DPLAP=5
		
		HP=6
		
		LAP=7
		
		LAP5=8
		
		KP=9
		
		SAB=10
		
		Trailer=11
		' Further values the callers use.
		AB10 = 12
		Alpha = 13
		Amount = 14
		AutomaticPremiumLoan = 15
		AutomaticPremiumLoanWithIndexation = 16
		BC95 = 17
		BCN_1_EXT_VERGUETUNG = 18
		BCN_2_EXT_VERGUETUNG = 19
		BCN_3_EXT_VERGUETUNG = 20
		BDC1_UND_BDC1X = 21
		BONUS2HighYear2to10 = 22
		BONUS30A10B45b = 23
		BONUS30A10B50 = 24
		BONUS30A15B55 = 25
		BONUS30A15B80 = 26
		BONUS30A25B60 = 27
		BONUS30A30B40 = 28
		BROKER_COMMISSION_NB = 29
		Broker = 30
		''' <summary>
		''' Values 31 to 33 belong to no member, so Enum.IsDefined returns False for them.
		''' </summary>
		FLAT05PCT = 34
		FLAT075PCT = 35
		FLAT1PCT = 36
		FLD50 = 37
		FLD75 = 38
		Flat = 39
		FlatFeeInitial = 40
		FlatFeeRenewal = 41
		FlatZero = 42
		FrenchCanalOnly = 43
		Graded = 44
		Gross = 45
		Gross1 = 46
		Gross2 = 47
		Keine_Vergütung = 48
		Level100 = 49
		Level10Year = 50
		Level15Year = 51
		Level20Year = 52
		Level_25 = 53
		ModifiedGrade = 54
		ModifiedGrade5Year = 55
		ModifiedLevel = 56
		NOCOM = 57
		N_A = 58
		Nil = 59
		NoCommission = 60
		NoCommissions = 61
		''' <summary>
		''' Value 62 is skipped between NoCommissions and NoUplift.
		''' </summary>
		NoUplift = 63
		NonSelected = 64
		''' <summary>
		''' None holds 0, the default of any CommissionOptions variable, so an unset value reads as
		''' None.
		''' </summary>
		None = 0
		OnePointFiveZero = 65
		OnePointFourZero = 66
		OnePointOneZero = 67
		OnePointThreeZero = 68
		OnePointTwoZero = 69
		OnePointZeroZero = 70
		Option10 = 71
		Option2 = 72
		''' <summary>
		''' Brackets let the keyword Select serve as a member name, and value 73 is skipped just
		''' before it.
		''' </summary>
		[Select] = 74
		SetZero = 75
		Standard = 76
		Surrender1 = 77
		Surrender2 = 78
		Surrender3 = 79
		Surrender4 = 80
		Surrender5 = 81
		Surrender6 = 82
		SyraNor_Sparkasse_Vertriebsmanager_und_Hauptberufliche_Berater = 83
		''' <summary>
		''' Value 84 is skipped before V3X4.
		''' </summary>
		V3X4 = 85
		V4X4 = 86
		V5X6 = 87
		V7X4 = 88
		V8X0 = 89
		VARI05PCTP1LE = 90
		VARI1PCTP1LE = 91
		VV70 = 92
		Veranstalter = 93
		Vergütung_für_VKB_mit_UBA = 94
		ZeroPointFiveZero = 95
		ZeroPointZeroZero = 96
		noCommission_VV50 = 97
		reducedBC = 98
		' Other names the callers use for the values above.
		Commission_Vormals_Prov = VP
		Commission_Vormals_Prov78 = VP78
		Commission_NP = NP
		Commission_DP = DP
		Commission_DPLAP = DPLAP
		Commission_HP = HP
		Commission_LAP = LAP
		Commission_LAP5 = LAP5
		LAP5A = LAP5
		Commission_KP = KP
		Commission_SAB = SAB
		GIRTrailerCommissionOption = Trailer
		''' <summary>
		''' An alias is the same number as its target, so Plan equals VP and
		''' Commission_Vormals_Prov, and ToString on 1 may return any of these names.
		''' </summary>
		Plan = VP
		Commission_KBP = Trailer
	End Enum
	
End Namespace

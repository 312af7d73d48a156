Namespace Enums

	''' <summary>
	''' Values 1 to 38 are explicit and contiguous. The default value 0 is not a member, so unset
	''' fields need checking.
	''' </summary>
	Public Enum FundType
		
		''' <summary>
		''' Every code name has its own value and none is an alias, so ToString returns the declared
		''' name for each member.
		''' </summary>
		XSEDD=1
		
		XSEDB=2
		
		XAERA=3
		
		XJPRD=4
		
		XSECM=5
		
		XSEBM=6
		
		XSEAM=7
		
		XFTPI=8
		
		XUPPB=9
		
		XSKN5=10
		
		XSEIP=11
		
		XSEIT=12
		
		XSDIT=13
		
		XSSIT=14
		
		XSEDE=15
		
		XFDEE=16
		
		XTNUS=17
		
		XINAE=18
		
		XSEIE=19
		
		XMLEM=20
		
		XSDIV=21
		
		XSKN4=22
		
		XSETH=23
		
		XSGRN=24
		
		XSKN1=25
		
		XSKN3=26
		
		XSKN7=27
		
		XSKN8=28
		
		XSK10=29
		
		XRUWP5 = 30

		XRUWP6 = 31

        ''' <summary>
        ''' XUEAA and XUEAS take 32 and 33, and the VSA and BUWP codes that follow close the first
        ''' block at 38.
        ''' </summary>
        XUEAA = 32

        XUEAS = 33

        VSAB4 = 34

        VSAC4 = 35

        VSAD4 = 36

        BUWP5 = 37

        BUWP6 = 38
        ' Further values the callers use.
        MINIMUM_RENTEN_GARANTIE_FOND_EB = 39
        MINIMUM_RENTEN_GARANTIE_FOND_LB = 40
        ANLAGEPOLITIK_MANAGEMENT = 41
        ANLAGESTRATEGIE_GARANT = 42
        AktienAsien = 43
        AktienChance_Umwelt = 44
        AktienChance_Verantwortung = 45
        AktienEuropa = 46
        AktienInternational = 47
        AktienUSA = 48
        CarmignacInvestissement = 49
        CarmignacPatrimoine = 50
        DeutscheAktien = 51
        DividendePlus = 52
        EthnaAKTIV = 53
        EuroAusgewogen = 54
        EuroDynamisch = 55
        EuroSicherheit = 56
        FvSMultipleOpportunities = 57
        GIRBalance = 58
        GIRChance = 59
        GIRDefensiv = 60
        Geldwerte = 61
        IncomePlus = 62
        IndexEuro = 63
        IndexUK = 64
        IndexUS = 65
        MG_GlobalThemes = 66
        MG_OptimalIncome = 67
        MWPrivat = 68
        PerspektiveBalance = 69
        PerspektiveInternational = 70
        RentenAusgewogen = 71
        RentenDynamisch = 72
        RentenEuroDE = 73
        SHORT_TERM_ESTER_AUFSCHUB = 74
        SHORT_TERM_EURO_AUFSCHUB = 75
        SHORT_TERM_VARIABEL_AUFSCHUB = 76
        ''' <summary>
        ''' Zukunftsmaerkte, at 77, is the highest value, so casting 78 or more gives no member.
        ''' </summary>
        Zukunftsmaerkte = 77

	End Enum
	
End Namespace

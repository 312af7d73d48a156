Namespace Enums
	''' <summary>
	''' Values run 1 to 48 with gaps at 7 to 18, 22 to 26 and 30, and 0 is not a member, so a field
	''' left unset holds no named type.
	''' </summary>
	Public Enum Calculator_Types
		
        GFV = 1
		
        GNB_PZ = 2
		
        GNB_DV = 3
		
        GNB_UK = 4
		
        SKV = 5
		
        GNP = 6

        ''' <summary>
        ''' FKP jumps from 6 to 19, so an integer from 7 to 18 cast to this enum has no name, and
        ''' Enum.IsDefined returns False for it.
        ''' </summary>
        FKP = 19
        
        GNR = 20

        GIR = 21

        ''' <summary>
        ''' RLS_Komfort and RLS_Optimal share values 27 and 28 with RLSTypes.
        ''' </summary>
        RLS_Komfort = 27
        
        RLS_Optimal = 28
        
        BUS = 29

        GFP = 31

        GNP_P = 32
        ' Further values the callers use.
        IRE1 = 33
        ''' <summary>
        ''' IRE1 to IRE5 are contiguous from 33 to 37, so IRE1 plus n minus 1 gives IREn for n from
        ''' 1 to 5.
        ''' </summary>
        IRE2 = 34
        IRE3 = 35
        IRE4 = 36
        IRE5 = 37
        RichessePlus = 38
        SyraNorterm10 = 39
        SyraNorterma65 = 40
        GWL = 41
        SyraNortermConv = 42
        Ciber = 43
        GnAbsicherungLeben = 44
        INP = 45
        SAL = 46
        GNB_LePP = 47
        GNB_LePP_Orig = 48
        ' Other names the callers use for the values above.
        GFV_OLD = GFV
        ''' <summary>
        ''' Each name below has the same number as its target, so ToString on a shared value such as
        ''' 3 may give any of its names, and Select Case cannot tell GNB from GNB_DV.
        ''' </summary>
        GNB_Pensionszusage = GNB_PZ
        GNBZ = GNB_PZ
        GnbMaster = GNB_PZ
        DIREKTZUSAGE = GNB_PZ
        GND = GNB_PZ
        GNB_Direktversicherung = GNB_DV
        GNB_Vorsorge = GNB_DV
        GnbMarket = GNB_DV
        DIREKTVERSICHERUNG = GNB_DV
        GNB = GNB_DV
        BBG = GNB_DV
        GNB_BBG = GNB_DV
        GNB_ARV_Fix = GNB_DV
        GNB_ARV_Dyn = GNB_DV
        Deferred_Guaranteed_Annuity = GNB_DV
        Immediate_Guaranteed_Annuity = GNB_DV
        Guaranteed_Return_of_Premium_Annuity = GNB_DV
        RetirementPlanner = GNB_DV
        RetirementPlanner06 = GNB_DV
        RetirementPlannerV06 = GNB_DV
        GNB_Unterstützungskasse = GNB_UK
        GNB_UKasse = GNB_UK
        GNB_Kapital = GNB_UK
        GnbFromOutSystems = GNB_UK
        RUECKDECKUNGSVERSICHERUNG = GNB_UK
        Security_class_V = SKV
        GNPension_Plus = GNP
        Fokus30product = FKP
        GnRentePlus = GNR
        GNRente_Indexee = GIR
        RLK = RLS_Komfort
        Calc_RLK = RLS_Komfort
        RLS = RLS_Komfort
        Risk_Life_Solution_Standard = RLS_Komfort
        RLS_CLMT_KOMFORT = RLS_Komfort
        RechercheLongHaul = RLS_Komfort
        CLPP_ECO = RLS_Komfort
        RLO = RLS_Optimal
        Calc_RLO = RLS_Optimal
        RLS_MIRL = RLS_Optimal
        Risk_Life_Solution_Optional = RLS_Optimal
        RLS_CLMT_OPTIMAL = RLS_Optimal
        RechercheLongHaul_exp = RLS_Optimal
        RLOptimal = RLS_Optimal
        RisklebenRenterNoBMI = RLS_Optimal
        LCL_29_RLS_V1 = RLS_Optimal
        RLD = RLS_Optimal
        CLPP_ECO_LIFE = RLS_Optimal
        ''' <summary>
        ''' Premium input maps to RLS_Komfort (27) and cover input to RLS_Optimal (28), so these two
        ''' names never compare equal.
        ''' </summary>
        RevisingLifeCoverWithPremiumInput = RLS_Komfort
        RevisingLifeCoverWithCoverInput = RLS_Optimal
        BanquiersPlus = BUS
        Broker_Untrained_Salaried = BUS
        GFV_Master = GFP
        GFV_PLUS = GFP
        Premium = GFP
        GNL = GNP_P
		
	End Enum
End Namespace

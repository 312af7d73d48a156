Namespace Enums
	Public Enum Calculator_Types
		
        GFV = 1
		
        GNB_PZ = 2
		
        GNB_DV = 3
		
        GNB_UK = 4
		
        SKV = 5
		
        GNP = 6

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
		
	End Enum
End Namespace

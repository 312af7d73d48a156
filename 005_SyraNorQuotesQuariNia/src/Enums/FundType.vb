Namespace Enums

	''' <summary>
	''' Values 1 to 38 are explicit and contiguous. The default value 0 is not a member, so unset
	''' fields need checking.
	''' </summary>
	Public Enum FundType
		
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

        XUEAA = 32

        XUEAS = 33

        VSAB4 = 34

        VSAC4 = 35

        VSAD4 = 36

        BUWP5 = 37

        BUWP6 = 38

	End Enum
	
End Namespace

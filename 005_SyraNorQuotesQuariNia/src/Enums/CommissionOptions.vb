Namespace Enums
	
	''' <summary>
	''' Explicit values start at 1, so a zero value names no member.
	''' </summary>
	Public Enum CommissionOptions
		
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
	End Enum
	
End Namespace

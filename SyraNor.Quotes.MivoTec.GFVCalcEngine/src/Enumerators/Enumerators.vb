' Named numeric codes for quote options; some values carry meaning themselves, so an Integer cast
' gives a usable number.
Option Strict On
Option Explicit On
Namespace Enumerators

	Public Enum QuoteType
		Premium = 3
		AnnunalBenefit = 2
		MonthlyBenefit = 1
	End Enum

	''' <summary>
	''' Each member's value is the age in years, so casting gives the age directly.
	''' </summary>
	Public Enum CessationAge
		FiftyFive = 55
		Sixty = 60
		SixtyTwo = 62
		SixtyFive = 65
		SixtySeven = 67
	End Enum

    Public Enum GFVOccupationalGroup
        A = 1
        B = 2
        Aplus = 3
        NA = 4
    End Enum

	Public Enum GFVDeferredPeriodCode
		None = 0
		SixMonths = 1
		Year = 2
	End Enum

	Public Enum GFVPostClaimEscalation
		None = 0
		ThreePercent = 1
	End Enum

	Public Enum GF_Types
		GFV = 1
		GFP = 31
		' Other names the callers use for the values above.
		GF_GFV = GFV
		grp_fin_Value = GFV
		GF_SHF = GFP
		grp_fin_Proceed = GFP
	End Enum

	''' <summary>
	''' Months per payment, the unit of GFVCalculator.iFrequency.
	''' </summary>
	Public Enum eFreq
		Monthly = GFVCalculator.FREQ_MONTHLY
		Quarterly = GFVCalculator.FREQ_QUARTERLY
		SemiAnnual = GFVCalculator.FREQ_HALFYEARLY
		Annual = GFVCalculator.FREQ_YEARLY
	End Enum


End Namespace

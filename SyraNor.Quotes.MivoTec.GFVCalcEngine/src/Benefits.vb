' Holds a quote's benefit choices: a flag for each of three benefits plus integer loading values
' for each, with Clone giving an independent copy.
Option Strict On
Option Explicit On
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine.Enumerators

Public Class Benefits
	Public Property HasGFBenefit() As Boolean
	Public Property GFLoading() As Integer
	Public Property HasCriticalIllnessBenefit() As Boolean
	Public Property CriticalIllness_PermilleAdd() As Integer
	Public Property CriticalIllness_PermilleDur() As Integer
	Public Property CriticalIllness_PercentAdd() As Integer
	Public Property HasLongTermCare() As Boolean
	Public Property LongTermCare_PermilleAdd() As Integer
	Public Property LongTermCare_PermilleDur() As Integer
	Public Property LongTermCare_PercentAdd() As Integer

	Friend Property IsRated() As Boolean
	Public Function hasRatings() As Boolean
		Dim rated As Boolean = False

		If Not rated AndAlso HasGFBenefit Then
		End If

		If Not rated AndAlso HasLongTermCare Then
		End If

		If Not rated AndAlso HasCriticalIllnessBenefit Then
		End If
	End Function

	''' <summary>
	''' The Integer loadings keep their default of 0, so a new instance starts with no benefits and
	''' no loadings.
	''' </summary>
	Public Sub New()
		HasGFBenefit = False
		HasLongTermCare = False
		HasCriticalIllnessBenefit = False

	End Sub

	''' <summary>
	''' MemberwiseClone copies each field, and every property here is Boolean or Integer, so the
	''' copy shares no state with the original.
	''' </summary>
	Public Function Clone() As Benefits
		Return DirectCast(MemberwiseClone(), Benefits)
	End Function

End Class

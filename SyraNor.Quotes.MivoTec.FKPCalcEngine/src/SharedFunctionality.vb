Friend Class SharedFunctionality

	''' <summary>
	''' When MyAgeOrTerm is 1, MyRetAge is a term added to the plan start year; any other value
	''' makes it an age added to the birth year.
	''' </summary>
	Public Shared Function GetFinalYear(ByVal sTempDOB As DateTime, ByVal PlanStartDate As DateTime, ByVal MyRetAge As Integer, ByVal MyAgeOrTerm As Integer) As Integer
		Static intDefaultStartMonth As Integer
		Static intDefaultStartDay As Integer
		Static intRetDate As Integer
		Static intMonth As Integer
		Static intDay As Integer
		Static intYear As Integer
		Static intDefaultStartDate As Integer

		If MyAgeOrTerm = 1 Then
			intRetDate = PlanStartDate.Year + MyRetAge 'If issue date is used. Value will contain issue year.
		Else
			intMonth = sTempDOB.Month '"00"
			intDay = sTempDOB.Day '"00"
			intYear = sTempDOB.Year '"0000"
			intDefaultStartDate = PlanStartDate.Day
			If intDefaultStartDate < intDay Then
				intDefaultStartMonth = (intMonth Mod 12) + 1
			Else
				intDefaultStartMonth = intMonth
			End If
			intDefaultStartDay = intDefaultStartDate
			' A December birthday whose day comes after the start day rolls into the next year,
			' e.g. DOB 1960-12-20, start day 5, age 65 gives 2026.
			If intDefaultStartDate < intDay And intMonth = 12 Then
				intRetDate = intYear + MyRetAge + 1
			Else
				intRetDate = intYear + MyRetAge
			End If
		End If
		GetFinalYear = intRetDate
	End Function
	''' <summary>
	''' Equal values return b.
	''' </summary>
	Public Shared Function MaxDouble(ByRef a As Double, ByRef b As Double) As Double
		'Used in VALBEREL Keyword files
		Return (If(a > b, a, b))
	End Function

	Public Shared Function MaxInteger(ByRef a As Integer, ByRef b As Integer) As Integer
		'Used in VALBEREL Keyword files
		Return (If(a > b, a, b))
	End Function

	Public Shared Function MinDouble(ByRef a As Double, ByRef b As Double) As Double
		'Used in VALBEREL Keyword files
		Return (If(a < b, a, b))
	End Function

	Public Shared Function MinInteger(ByRef a As Integer, ByRef b As Integer) As Integer
		'Used in VALBEREL Keyword files
		Return (If(a < b, a, b))
	End Function

	Public Shared Function ReformatDOB(ByRef sDOB As String) As String
		'Used in VALBEREL Keyword files
		'Reformats dates from MM-DD-YYYY to MM/DD/YYYY
		If InStr(sDOB, "-") > 0 Then
			' sDOB is ByRef, so the caller's string also gets the slashes.
			Do
				Mid(sDOB, InStr(sDOB, "-"), 1) = "/"
			Loop Until InStr(sDOB, "-") <= 0
		End If
		Return sDOB
	End Function

	''' <summary>
	''' CDbl throws if the first character is not numeric or the string is empty.
	''' </summary>
	Public Shared Function ReformatDOB2(ByRef sDOB As String) As String
		'Used in VALBEREL Keyword files
		'Reformats DOB from 119440101 to 19440101
		If CDbl(Left(sDOB, 1)) = 0 Then
			ReformatDOB2 = Format(sDOB, "0#/##/####")
		Else
			ReformatDOB2 = Format(sDOB, "##/##/####")
		End If
	End Function

	Public Shared Function GetAgeNextBirthday(ByRef sTempDOB As DateTime, ByRef PlanStartDate As DateTime) As Integer
		'   INPUT:
		'       sTempDOB is a Date corresponding to the insured's date of birth.
		'       PlanStartDate is a Date corresponding to the reference date.
		'   OUTPUT:
		'       Returns the insured's age for life insurance underwriting purposes.

		Dim iTempRunDateDay As Integer
		Dim iTempDOBMonth As Integer
		Dim iTempDOBDay As Integer
		Dim iTempRunDateMonth As Integer
		Dim iTempDifference As Long


		' DateDiff by Year counts only calendar-year boundaries, so one is added and then removed
		' if the birthday is still ahead, e.g. DOB 1980-06-15, start 2024-03-01 gives 44.
		iTempDifference = DateDiff(DateInterval.Year, sTempDOB, PlanStartDate) + 1   'Plus 1 missing in the Original rate file
		iTempDOBMonth = sTempDOB.Month '"00"
		iTempDOBDay = sTempDOB.Day
		iTempRunDateMonth = PlanStartDate.Month
		iTempRunDateDay = PlanStartDate.Day

		If iTempDOBMonth > iTempRunDateMonth Then
			iTempDifference = iTempDifference - 1
		ElseIf iTempDOBMonth = iTempRunDateMonth AndAlso iTempDOBDay > iTempRunDateDay Then
			iTempDifference = iTempDifference - 1
		End If
		GetAgeNextBirthday = CType(iTempDifference, Integer)
	End Function

	Public Shared Function GetNumMonths(ByVal DOB As DateTime, ByVal StartDate As DateTime, ByVal MyRetAge As Integer, ByVal MyAgeOrTerm As Integer) As Integer
		Dim intMonth As Integer
		Dim intDay As Integer
		Dim intYear As Integer
		Dim intDefaultStartDate As Integer
		Dim intDefaultStartMonth As Integer
		Dim intDefaultStartDay As Integer
		Dim intRetDate As Integer
		Dim MaturityDate As DateTime

		If MyAgeOrTerm = 1 Then
			' For a term the month count is simply years times twelve.
			GetNumMonths = MyRetAge * 12
		Else
			'Calculating Retirement/Termination date.
			intMonth = DOB.Month '"00"
			intDay = DOB.Day '"00"
			intYear = DOB.Year '"0000"
			intDefaultStartDate = StartDate.Day

			' Mod 12 wraps December to January when the maturity moves one month later.
			If intDefaultStartDate < intDay Then
				intDefaultStartMonth = (intMonth Mod 12) + 1
			Else
				intDefaultStartMonth = intMonth
			End If
			intDefaultStartDay = intDefaultStartDate
			If intDefaultStartDate < intDay And intMonth = 12 Then
				intRetDate = intYear + MyRetAge + 1
			Else
				intRetDate = intYear + MyRetAge
			End If
			' The day is clamped so the DateTime constructor does not throw, e.g. start day 31
			' with a June maturity becomes 30.
			If intDefaultStartDay > DateTime.DaysInMonth(intRetDate, intDefaultStartMonth) Then
				intDefaultStartDay = DateTime.DaysInMonth(intRetDate, intDefaultStartMonth)
			End If
			'We now need to convert this retirement date into the end of the month in which the retirement day falls
			MaturityDate = New DateTime(intRetDate, intDefaultStartMonth, intDefaultStartDay)
			'We have the Maturity Date so now we get the number of months between the start date and the Maturity Date
			GetNumMonths = CType(DateDiff(DateInterval.Month, StartDate, MaturityDate), Integer)
		End If
	End Function

	''' <summary>
	''' Only February and the 30-day months are capped; other months return the day unchanged.
	''' </summary>
	Public Shared Function LastDateOfTheMonth(ByRef intDay As Integer, ByRef intMonth As Integer) As String
		Dim DayNumber As Integer
		DayNumber = intDay
		Select Case intMonth
			Case 2
				If intDay > 28 Then
					DayNumber = 28
				End If
			Case 4, 6, 9, 11
				If intDay > 30 Then
					DayNumber = 30
				End If
		End Select
		LastDateOfTheMonth = CType(DayNumber, String)
	End Function
End Class

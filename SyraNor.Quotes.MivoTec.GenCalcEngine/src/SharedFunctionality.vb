''' <summary>
''' Stateless helpers for a month-by-month premium projection: whether a premium is due in a given
''' policy month, rounding up to a number of decimals, choosing a larger or smaller value, and age
''' next birthday at plan start.
''' </summary>
Friend Class SharedFunctionality
    Public Shared Function HasMonthPremium(ByVal CurrentMonth As Integer, ByVal Frequency As Enumerators.FrequencyType) As Boolean
        Dim MonthPremium As Boolean = False
        ' Months count from 1. A frequency not matched below, including an undefined enum value,
        ' leaves the result False.
        If Frequency = Enumerators.FrequencyType.SINGLE_PREM Then
            MonthPremium = CurrentMonth = 1
        ElseIf Frequency = Enumerators.FrequencyType.ANNUAL Then
            ' Subtracting 1 makes month 1 the first due month, so annual premiums fall in months
            ' 1, 13, 25. The later branches give 1, 7, 13 and 1, 4, 7.
            If (CurrentMonth - 1) Mod 12 = 0 Then
                MonthPremium = True
            End If

        ElseIf Frequency = Enumerators.FrequencyType.HALF_YEARLY Then
            If (CurrentMonth - 1) Mod 6 = 0 Then
                MonthPremium = True
            End If

        ElseIf Frequency = Enumerators.FrequencyType.QUARTERLY Then
            If (CurrentMonth - 1) Mod 3 = 0 Then
                MonthPremium = True
            End If

        ElseIf Frequency = Enumerators.FrequencyType.MONTHLY Then
            MonthPremium = True
        End If

        Return MonthPremium
    End Function

    Public Shared Function DecimalCeiling(ByVal DoubleValue As Double, ByVal PlaceOfDecimals As Integer) As Double
        ' Rounds toward positive infinity at the chosen place: 2.341 to 2 places gives 234.1, then
        ' 235, then 2.35, while -2.349 gives -2.34.
        DecimalCeiling = (Math.Ceiling((DoubleValue) * (10 ^ PlaceOfDecimals))) / (10 ^ PlaceOfDecimals)
    End Function

    Public Shared Function MaxDouble(ByRef a As Double, ByRef b As Double) As Double
        ' On a tie b is returned, and the ByRef arguments are only read.
        If (a > b) Then
            Return a
        Else
            Return b
        End If
    End Function

    Public Shared Function MaxInteger(ByRef a As Integer, ByRef b As Integer) As Integer
        If (a > b) Then
            Return a
        Else
            Return b
        End If
    End Function

    Public Shared Function MinDouble(ByRef a As Double, ByRef b As Double) As Double
        If (a < b) Then
            Return a
        Else
            Return b
        End If
    End Function

    Public Shared Function MinInteger(ByRef a As Integer, ByRef b As Integer) As Integer
        If (a < b) Then
            Return a
        Else
            Return b
        End If
    End Function

    Public Shared Function GetAgeNextBirthday(ByRef sTempDOB As Date, ByRef PlanStartDate As Date) As Integer
        Dim lTemp As Long
        Dim iTempDateMonth As Integer
        Dim iTempDateDay As Integer
        Dim iTempYearMonth As Integer
        Dim iTempYearDay As Integer
        ' A year DateDiff counts only calendar-year boundaries, so 1 is added and then taken back
        ' below if the birthday is still to come: 15 Aug 1980 to 1 Mar 2020 gives 40 + 1 - 1 = 40.
        lTemp = (DateDiff(DateInterval.Year, sTempDOB, PlanStartDate) + 1)
        iTempDateMonth = sTempDOB.Month
        iTempDateDay = sTempDOB.Day
        iTempYearMonth = PlanStartDate.Month
        iTempYearDay = PlanStartDate.Day
        If iTempDateMonth > iTempYearMonth Then
            lTemp = lTemp - 1
        ElseIf (iTempDateMonth = iTempYearMonth) Then
            ' A start date on the birthday itself keeps the added year: 15 Mar 1980 to 15 Mar 2020
            ' gives 41.
            If iTempDateDay > iTempYearDay Then
                lTemp = lTemp - 1
            End If
        End If
        GetAgeNextBirthday = Convert.ToInt32(lTemp)
    End Function
End Class

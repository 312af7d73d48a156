''' <summary>
''' Supplies shared, stateless date arithmetic and min/max helpers for the calculation engine. The
''' date helpers take strings converted with CDate, which parses using the current culture, or Date
''' values. They count completed years or months the way anniversaries fall, cutting a period short
''' when its end day comes before its start day. Results uses MaxDouble to floor fund and surrender
''' values at zero.
''' </summary>
Friend Class SharedFunctionality

    Public Enum IntervalType
        eYears
        eMonths
    End Enum

    ''' <summary>
    ''' True only when dt2 is exactly one calendar month after dt1. DateAdd clamps to the month end,
    ''' so 31 January matches 28 February, or 29 in a leap year.
    ''' </summary>
    Public Shared Function IsDeffered(ByRef dt1 As String, ByRef dt2 As String) As Boolean

        Dim Date1 As DateTime
        Date1 = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, CDate(dt1))

        Dim Date2 As DateTime
        Date2 = CDate(dt2)

        IsDeffered = (Date1 = Date2)

    End Function

    ''' <summary>
    ''' Counts completed years or months from dt1 to dt2. Any other interval value leaves the result
    ''' at 0.
    ''' </summary>
    Public Shared Function dtdiff(ByRef eInterval As IntervalType, ByRef dt1 As String, ByRef dt2 As String) As Integer

        Dim iFinal As Integer
        Dim iDay1 As Integer
        Dim iDay2 As Integer
        Dim iYear1 As Integer
        Dim iYear2 As Integer
        Dim iMonth1 As Integer
        Dim iMonth2 As Integer
        Dim iDayDiff As Integer
        Dim iMonthDiff As Integer

        iYear1 = CDate(dt1).Year
        iYear2 = CDate(dt2).Year
        iMonth1 = CDate(dt1).Month
        iMonth2 = CDate(dt2).Month
        iDay1 = CDate(dt1).Day
        iDay2 = CDate(dt2).Day

        iFinal = iYear2 - iYear1
        iMonthDiff = iMonth2 - iMonth1

        Select Case eInterval

            Case IntervalType.eYears

                iDayDiff = iDay2 - iDay1

                ' The year gap drops by one when dt2's month and day fall before dt1's, e.g. 15
                ' Jun 2000 to 14 Jun 2010 gives 9.
                If iMonthDiff < 0 Then
                    iFinal = iFinal - 1
                ElseIf iMonthDiff = 0 Then
                    If iDayDiff < 0 Then
                        iFinal = iFinal - 1
                    End If
                End If

                dtdiff = iFinal

            Case IntervalType.eMonths

                If iMonthDiff < 0 Then
                    ' Both branches yield iFinal * 12 + iMonthDiff, e.g. Nov 2019 to Feb 2021
                    ' gives iFinal 2 and iMonthDiff -9, so 15 months.
                    iMonthDiff = (((iFinal - 1) * 12) + (12 + iMonthDiff))
                Else
                    iMonthDiff = iFinal * 12 + iMonthDiff
                End If

                ' Caps dt1's day at the end month's length so a month-end start counts as
                ' complete, e.g. 31 Jan to 28 Feb caps day 31 to 28, the day gap is 0 and the
                ' result is 1. February is capped at 28 even in a leap year.
                Select Case iMonth2
                    Case 2
                        If iDay1 > 28 Then iDay1 = 28
                    Case 4, 6, 9, 11
                        If iDay1 > 30 Then iDay1 = 30
                End Select

                iDayDiff = iDay2 - iDay1

                If iDayDiff < 0 Then
                    dtdiff = iMonthDiff - 1
                Else
                    dtdiff = iMonthDiff
                End If

        End Select

    End Function

    ''' <summary>
    ''' On a tie b is returned, as in the other three helpers.
    ''' </summary>
    Public Shared Function MaxDouble(ByRef a As Double, ByRef b As Double) As Double

        If a > b Then
            MaxDouble = a
        Else
            MaxDouble = b
        End If

    End Function

    Public Shared Function MaxInteger(ByRef a As Integer, ByRef b As Integer) As Integer

        If a > b Then
            MaxInteger = a
        Else
            MaxInteger = b
        End If

    End Function

    Public Shared Function MinDouble(ByRef a As Double, ByRef b As Double) As Double

        If a < b Then
            MinDouble = a
        Else
            MinDouble = b
        End If

    End Function

    Public Shared Function MinInteger(ByRef a As Integer, ByRef b As Integer) As Integer

        If a < b Then
            MinInteger = a
        Else
            MinInteger = b
        End If

    End Function

    ''' <summary>
    ''' Age at the next birthday after PlanStartDate: the calendar-year gap plus one, less one if
    ''' that year's birthday falls after the start date. For example, DOB 10 Sep 1980 with start 1
    ''' Mar 2020 gives 40 + 1 - 1 = 40, while a birthday on the start date itself keeps the extra
    ''' year.
    ''' </summary>
    Public Shared Function GetAgeNextBirthday(ByRef sTempDOB As Date, ByRef PlanStartDate As Date) As Integer
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim lYear As Long
        Dim iAge As Integer

        Dim iStartMonth As Integer
        Dim iStartDay As Integer


        lYear = DateDiff(DateInterval.Year, sTempDOB, PlanStartDate) + 1
        iMonth = sTempDOB.Month
        iDay = sTempDOB.Day

        iStartMonth = PlanStartDate.Month
        iStartDay = PlanStartDate.Day

        If iMonth > iStartMonth Then
            lYear = lYear - 1
        ElseIf iMonth = iStartMonth Then
            If iDay > iStartDay Then
                lYear = lYear - 1
            End If
        End If

        iAge = CInt(lYear)
        Return iAge
    End Function

    Public Shared Function GetNumMonths(ByVal DOB As Date, ByVal StartDate As Date, ByVal MyRetAge As Integer, ByVal MyAgeOrTerm As Integer) As Integer

        Dim iTotNumMonths As Integer

        ' With MyAgeOrTerm = 1, MyRetAge is taken as a term in years, e.g. 10 gives 120 months.
        If MyAgeOrTerm = 1 Then
            iTotNumMonths = MyRetAge * 12
        Else
            Dim bMonth As Integer
            Dim bDay As Integer
            Dim bYear As Integer

            Dim mMonth As Integer
            Dim mDay As Integer
            Dim mYear As Integer

            Dim d As Date
            bMonth = DOB.Month
            bDay = DOB.Day
            bYear = DOB.Year

            With StartDate
                ' Targets the birthday month at age MyRetAge, moved on one month when the start
                ' day is earlier than the birth day, and uses the start day. For example, DOB 20
                ' Dec 1960, start 5 Mar 2020 and age 65 give month 1, year 2026, so d is 5 Jan
                ' 2026 and the result is 70 months.
                If .Day < bDay Then
                    mMonth = bMonth Mod 12 + 1
                Else
                    mMonth = bMonth
                End If
                mDay = .Day

                If .Day < bDay And bMonth = 12 Then
                    mYear = bYear + MyRetAge + 1
                Else
                    mYear = bYear + MyRetAge
                End If

                ' Clamps the day to the target month's length, so a start on the 31st aimed at
                ' April uses 30.
                If mDay > DateTime.DaysInMonth(mYear, mMonth) Then mDay = DateTime.DaysInMonth(mYear, mMonth)

                d = New Date(mYear, mMonth, mDay)
                iTotNumMonths = CInt(DateDiff(DateInterval.Month, StartDate, d))
            End With
        End If
        Return iTotNumMonths

    End Function

End Class

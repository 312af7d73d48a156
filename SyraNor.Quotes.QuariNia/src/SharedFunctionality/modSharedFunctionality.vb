' Shared date helpers for quote calculations. They compute whole-year age at commencement, a
' default policy start date, a retirement date aligned to the policy start day, and a date whose
' day is clamped to its month's length.
Namespace SharedFunctionality
Public Module modSharedFunctionality

    Public Function GetAgeAtCommencement(Birthday As Date, CommenceDate As Date) As Integer
        Dim MonthsDiff As Integer, DaysDiff As Integer
        Dim TempAge As Integer = 0
        MonthsDiff = DatePart("m", CommenceDate) - DatePart("m", Birthday)
        DaysDiff = DatePart("d", CommenceDate) - DatePart("d", Birthday)
        TempAge = DatePart("yyyy", CommenceDate) - DatePart("yyyy", Birthday)

        ' Age is the difference in years, less one when the birthday month and day have not yet
        ' been reached. For example, commencing 40 calendar years after birth but five days before
        ' the birthday gives 39.
        If MonthsDiff < 0 Then
            TempAge -= 1
        ElseIf MonthsDiff = 0 And DaysDiff < 0 Then
            TempAge -= 1
        End If

        GetAgeAtCommencement = TempAge
    End Function

    Public Function GetDefaultPolicyStartDate() As Date

        GetDefaultPolicyStartDate = Date.Today ' Default to 1st of next month with 3 day leeway
        GetDefaultPolicyStartDate = GetDefaultPolicyStartDate.AddMonths(1)
        GetDefaultPolicyStartDate = GetDefaultPolicyStartDate.AddDays(1 - GetDefaultPolicyStartDate.Day)

        ' Moves on one more month when the 1st of next month is under four days away. For example,
        ' running three days before month end gives a 1st that is too close, so the start becomes
        ' the 1st of the month after.
        If GetDefaultPolicyStartDate < Date.Today.AddDays(4) Then
            GetDefaultPolicyStartDate = GetDefaultPolicyStartDate.AddMonths(1)
        End If

    End Function

    Public Function GetRetirementDateForAge(dateOfBirth As Date, policyStartDate As Date, retirementAge As Integer) As Date

        ' Starts in January of the retirement year on the policy start's day, moves to the
        ' retirement month, then adds a month if that falls before the exact birthday. For
        ' example, a birthday on day 20 and a policy day of 1 give the 1st of the next month.
        Dim dteRetirement As Date = dateOfBirth.AddYears(retirementAge)
        GetRetirementDateForAge = New Date(dteRetirement.Year, 1, policyStartDate.Day)
        GetRetirementDateForAge = GetRetirementDateForAge.AddMonths(dteRetirement.Month - 1)
        If GetRetirementDateForAge < dteRetirement Then GetRetirementDateForAge = GetRetirementDateForAge.AddMonths(1)

    End Function

    ''' <summary>
    ''' Clamps day to the month's last valid day, using Gregorian leap-year rules for February, and
    ''' writes the clamped value back through ByRef. Only days that are too large are changed. A day
    ''' below 1 or a month outside 1 to 12 still makes New Date throw ArgumentOutOfRangeException.
    ''' </summary>
    Friend Function RepairDate(ByRef day As Integer, ByRef month As Integer, ByRef year As Integer) As Date
        Select Case month
            Case 1, 3, 5, 7, 8, 10, 12
                If day > 31 Then
                    day = 31
                End If
            Case 4, 6, 9, 11
                If day > 30 Then
                    day = 30
                End If
            Case 2
                If (((year Mod 4 = 0) And (Not (year Mod 100 = 0))) Or (year Mod 400 = 0)) Then
                    If day > 29 Then
                        day = 29
                    End If
                Else
                    If day > 28 Then
                        day = 28
                    End If
                End If
        End Select
        ' The Date is built directly from its parts, independent of the current culture.
        RepairDate = New Date(year, month, day)
    End Function

End Module
End Namespace

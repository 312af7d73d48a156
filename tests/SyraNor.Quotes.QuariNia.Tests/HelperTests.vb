Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.Validation

Public Class HelperTests

    <Fact>
    Public Sub PercentTexts_ConvertToIndexations()
        ' The texts map both ways: "Keine" gives None. For post-claim escalation, "2%" gives None
        ' while "3%" gives ThreePercent.
        Assert.Equal(WOPIndexation.TenPercent, "10%".PercentToWOPIndexation())
        Assert.Equal(WOPIndexation.None, "Keine".PercentToWOPIndexation())
        Assert.Equal("10%", WOPIndexation.TenPercent.WOPIndexationToString())
        Assert.Equal(Benefits.PreClaimIndexation.FivePercent, "5%".PercentToPreClaimIndexation())
        Assert.Equal(Benefits.PostClaimEscalation.None, "2%".PercentToPostClaimEscalation())
        Assert.Equal(Benefits.PostClaimEscalation.ThreePercent, "3%".PercentToPostClaimEscalation())
    End Sub

    <Fact>
    Public Sub DateDifference_WholeAndCalendarPeriods()
        ' One day short of a year shows how the two precisions differ. ToWholeDifference counts
        ' only completed periods, giving 0 years or 11 months. ToTypeDifference gives 1 year
        ' across 2020 to 2021.
        Assert.Equal(0.0, DateDifference(#3/15/2020#, #3/14/2021#, IntervalType.Years, PrecisionType.ToWholeDifference))
        Assert.Equal(1.0, DateDifference(#3/15/2020#, #3/14/2021#, IntervalType.Years, PrecisionType.ToTypeDifference))
        Assert.Equal(11.0, DateDifference(#3/15/2020#, #3/14/2021#, IntervalType.Months, PrecisionType.ToWholeDifference))
        ' With no precision given, reversed dates give a negative count: -12 months.
        Assert.Equal(-12.0, DateDifference(#3/15/2021#, #3/15/2020#, IntervalType.Months))
    End Sub

    <Fact>
    Public Sub AgeAtCommencement_CountsTheBirthday()
        ' Age counts completed years only. The day before the 40th birthday is still 39.
        Assert.Equal(39, GetAgeAtCommencement(#3/15/1980#, #3/14/2020#))
        Assert.Equal(40, GetAgeAtCommencement(#3/15/1980#, #3/15/2020#))
    End Sub

    <Fact>
    Public Sub RetirementDateForAge_FallsOnTheStartDay()
        ' The birthday (20 June 2035) is moved onto the start day. Day 5 falls after the 20th, so
        ' the date passes to 5 July.
        Assert.Equal(#7/5/2035#, GetRetirementDateForAge(#6/20/1970#, #1/5/2024#, 65))
        ' June has no 31st, so a start day of 31 becomes the month's last day, 30 June.
        Assert.Equal(#6/30/2035#, GetRetirementDateForAge(#6/20/1970#, #1/31/2024#, 65))
    End Sub

    <Fact>
    Public Sub DefaultPolicyStartDate_IsAFirstOfMonthAtLeastFourDaysAhead()
        ' This result depends on today's date, so only its bounds are checked: a first of the
        ' month, at least four days ahead and within two months.
        Dim start As Date = GetDefaultPolicyStartDate()
        Assert.Equal(1, start.Day)
        Assert.True(start >= Date.Today.AddDays(4))
        Assert.True(start <= Date.Today.AddMonths(2))
    End Sub

    <Fact>
    Public Sub ThreeArgumentMessage_IsAFailureSortedFirst()
        ' The first message is built with an explicit Information severity, while the second uses
        ' the three-argument constructor. This shows that the three-argument form defaults to
        ' Failure and that sorting puts failures ahead of information. The asserted MethodName
        ' shows the message records the method that created it, as Class.Method.
        Dim result As New ValidationResult()
        result.Messages.Add(New ValidationMessage("A", 1, "info", ErrorSeverity.Information))
        result.Messages.Add(New ValidationMessage("B", 2, "failed"))
        result.SortMessages()
        Assert.Equal("B", result.Messages(0).RelatesTo)
        Assert.Equal(ErrorSeverity.Failure, result.Messages(0).Severity)
        Assert.Equal("HelperTests.ThreeArgumentMessage_IsAFailureSortedFirst", result.Messages(0).MethodName)
    End Sub

End Class

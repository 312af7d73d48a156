Imports System.Globalization
Imports System.Threading
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Products.GNR

Public Class InputTests
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run before the constructor body. This field therefore keeps the culture
    ''' in force before de-DE is set, and Dispose puts it back.
    ''' </summary>
    Private ReadOnly _culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        ' The program runs in de-DE (modMain).
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = _culture
    End Sub

    ''' <summary>
    ''' Going by the tests below, a durationCode of 0 makes ageOrTerm a retirement age and a
    ''' durationCode of 1 makes it a term in years.
    ''' </summary>
    Private Shared Function NewGnr(ByVal dob As Date, ByVal start As Date, ByVal durationCode As Integer, ByVal ageOrTerm As Integer) As GNR_Input
        Dim input As New GNR_Input()
        input.LifeAssured.DateOfBirth = dob
        input.PolicyStartDate = start
        input.DurationCode = durationCode
        input.RetirementAgeOrTerm = ageOrTerm
        Return input
    End Function

    <Fact>
    Public Sub GnrIsEqual_SeesBenefitAndFundChanges()
        Dim a As GNR_Input = NewGnr(#3/20/1980#, #6/1/2024#, 0, 65)
        Dim b As GNR_Input = NewGnr(#3/20/1980#, #6/1/2024#, 0, 65)
        a.Funds.Add(New Fund(Enums.FundType.XSEDD, 40))
        b.Funds.Add(New Fund(Enums.FundType.XSEDD, 40))
        ' Two inputs built with the same values and funds compare equal.
        Assert.True(a.IsEqual(b))

        ' A change in one benefit setting alone breaks equality.
        b.BUBenefit.ClaimEndAge = 60
        Assert.False(a.IsEqual(b))
        ' Restoring ClaimEndAge first means that the inequality at the next check comes from the
        ' fund percentage only.
        b.BUBenefit.ClaimEndAge = a.BUBenefit.ClaimEndAge
        b.Funds(0).percentage = 50
        Assert.False(a.IsEqual(b))
    End Sub

    <Fact>
    Public Sub GnpIsEqual_ComparesEachBenefit()
        Dim a As New GNP_Input()
        Dim b As New GNP_Input()
        ' Two default GNP inputs compare equal.
        Assert.True(a.IsEqual(b))
        b.LifeCoverBenefit.SumAssured = 50000D
        Assert.False(a.IsEqual(b))
        ' The sum assured is put back to 0D, so that the WOP indexation is the change the last
        ' assertion tests.
        b.LifeCoverBenefit.SumAssured = 0D
        b.WOPBenefit.IndexationRate = Enums.WOPIndexation.ThreePercent
        Assert.False(a.IsEqual(b))
    End Sub

    <Fact>
    Public Sub GnbIsEqual_AnUnsetGuaranteedPeriodHidesNoOtherChange()
        ' FrmGNB sends -1 while no guaranteed period is chosen; a new input holds 0.
        Dim start As New Products.GNB.GNB_Input(Enums.Calculator_Types.GNB_DV)
        ' A guaranteed period of -1 compares equal to the new input's 0.
        Dim current As New Products.GNB.GNB_Input(Enums.Calculator_Types.GNB_DV) With {.GuaranteedPeriod = -1}
        Assert.True(start.IsEqual(current))
        ' The unset guaranteed period does not hide a change of retirement age.
        current.RetirementAgeOrTerm = 67
        Assert.False(start.IsEqual(current))
    End Sub

    <Fact>
    Public Sub MaturityDate_StartDayMissingInTheBirthMonthGivesItsLastDay()
        ' Born in April, start on the 31st, age 65: 31 April 2045 does not exist.
        Assert.Equal(#4/30/2045#, NewGnr(#4/10/1980#, #5/31/2024#, 0, 65).MaturityDate)
        ' The GNP and GNB inputs clamp the missing 31 April 2045 to the month's last day, just as
        ' GNR does.
        Dim gnp As New GNP_Input() With {.PolicyStartDate = #5/31/2024#, .RetirementAgeOrTerm = 65}
        gnp.LifeAssured.DateOfBirth = #4/10/1980#
        Assert.Equal(#4/30/2045#, gnp.MaturityDate)
        Dim gnb As New Products.GNB.GNB_Input(Enums.Calculator_Types.GNB_DV) With {.PolicyStartDate = #5/31/2024#, .RetirementAgeOrTerm = 65}
        gnb.LifeAssured.DateOfBirth = #4/10/1980#
        Assert.Equal(#4/30/2045#, gnb.MaturityDate)
    End Sub

    <Fact>
    Public Sub GnrPremiumPaymentEndDate_FollowsTheBranches()
        ' Age-based: 65th birthday moved onto the start day, one month on (born on the 20th, start on the 10th).
        Assert.Equal(#4/10/2045#, NewGnr(#3/20/1980#, #6/10/2024#, 0, 65).PremiumPaymentEndDate)
        ' Age 60 at start with retirement at 80 is capped at age 75.
        Assert.Equal(#1/1/2035#, NewGnr(#1/1/1960#, #1/1/2020#, 0, 80).PremiumPaymentEndDate)
        ' A term on 29 Feb ends on the last day of February.
        Assert.Equal(#2/28/2030#, NewGnr(#5/5/1980#, #2/29/2020#, 1, 10).PremiumPaymentEndDate)
        ' A shortened term wins; 10.5 years round to 10.
        Dim shortened As GNR_Input = NewGnr(#3/20/1980#, #6/10/2024#, 0, 65)
        ' The shortened term overrides the age-based end of 10 April 2045. It rounds to 10 years,
        ' so the end is 10 June 2034.
        shortened.ShortenedPremiumPaymentTerm = 10.5D
        Assert.Equal(#6/10/2034#, shortened.PremiumPaymentEndDate)
    End Sub

    <Fact>
    Public Sub GnrBuDates_UseTheCoverageEndAge()
        Dim input As GNR_Input = NewGnr(#3/20/1980#, #6/10/2024#, 0, 65)
        ' ClaimEndAge matches the retirement age of 65, so the coverage end falls on the maturity
        ' date.
        input.LifeAssured.OccupationDetails.OccupationClass = 2
        input.BUBenefit.ClaimEndAge = 65
        ' Coverage ends at retirement, so the maturity date is taken.
        Assert.Equal(input.MaturityDate, input.BUEndCoverageDate)
        ' An occupation limited to 60 ends cover 16 years after the start at age 44.
        input.LifeAssured.OccupationDetails.MaxRetirementAge = 60
        ' The life is 44 at the start (born March 1980, start June 2024). Age 60 is 16 years on,
        ' which gives 10 June 2040.
        Assert.Equal(#6/10/2040#, input.BUEndCoverageDate)
        ' The claim end date still follows ClaimEndAge 65, not the occupation's limit.
        Assert.Equal(input.MaturityDate, input.BUClaimEndDate)
    End Sub

    <Fact>
    Public Sub BuCoverageEndAge_RulesOfTheOccupation()
        Dim life As New Contacts.Client()
        Dim bu As New BUSettings With {.ClaimEndAge = 60}
        life.OccupationDetails.OccupationClass = 0
        ' Occupation class 0 gives no coverage end age at all.
        Assert.False(bu.CoverageEndAge(life).HasValue)
        life.OccupationDetails.OccupationClass = 1
        Assert.Equal(60, bu.CoverageEndAge(life).Value)
        ' A maximum retirement age of 55, below the claim end age of 60, wins. A maximum of 62
        ' leaves 60.
        life.OccupationDetails.MaxRetirementAge = 55
        Assert.Equal(55, bu.CoverageEndAge(life).Value)
        life.OccupationDetails.MaxRetirementAge = 62
        Assert.Equal(60, bu.CoverageEndAge(life).Value)
        ' The result is not always the smaller age: a claim end age of 45 with a maximum of 50
        ' gives 50.
        bu.ClaimEndAge = 45
        life.OccupationDetails.MaxRetirementAge = 50
        Assert.Equal(50, bu.CoverageEndAge(life).Value)
        ' Years to the coverage end age count from the given age: 50 - 40 = 10.
        Assert.Equal(10, bu.YearsToCoverageEndAge(life, 40).Value)
    End Sub

End Class

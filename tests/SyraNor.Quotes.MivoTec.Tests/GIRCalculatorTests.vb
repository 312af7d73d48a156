Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GIRCalcEngine
Imports SyraNor.Quotes.MivoTec.GIRCalcEngine.Enumerators

Public Class GIRCalculatorTests
    Implements IDisposable

    ' The engine reads and prints its day-month-year dates in the culture the program's Main sets.
    Private ReadOnly culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    ''' <summary>
    ''' A 65-year-old (born 15-03-1960) starting on 01-04-2025 with income from 01-04-2030, paid
    ''' monthly from the first fund (1% management fee, 1% unit charge a year), growth group 0
    ''' (net 0, 3, 6 and 9%), no commission.
    ''' </summary>
    Private Shared Function RunQuote(configure As Action(Of Calculator)) As Calculator
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.NumberAge = "15-03-1960"
        calc.DateStart = "01-04-2025"
        calc.DeferralPeriod = "01-04-2030"
        calc.sexind = eSex.eMale
        calc.FundSelected = 0
        calc.GrowthSelection = 0
        calc.SPremRegInc_Freq = eFreq.Monthly
        calc.InitialCommissionPercentage = CommissionOptions.ZERO_COMMISSION
        calc.IsGuaranteed = True
        configure(calc)
        calc.RunCalcCode()
        Return calc
    End Function

    <Fact>
    Public Sub SinglePremiumBuildsTheFundAndTheIncomeFromTheBenefitBase()
        Dim calc = RunQuote(Sub(c)
                                c.Pknown = ePKnown.pKnown
                                c.SPrem = "100000"
                            End Sub)

        ' No commission invests 0.97 of the premium.
        Assert.Equal(97000.0, calc.InitialFundValue, 6)
        ' At 0% growth a year's unit charge (1% of the 97000 benefit base) and fee (60) come off.
        Assert.Equal(95970.0, calc.FVArrays(0, 1), 6)
        ' The base rolls up 5% a year over the 5 deferral years to 121250; the first monthly
        ' income at age 70 is 121250 * (0.005 + 0.0005 * 70) / 12.
        Assert.Equal(121250.0, calc.BenefitBaseArray(0, 6), 6)
        Assert.Equal(404.166667, calc.InitialPayment, 6)
        Assert.Equal(100000.0, calc.SinglePremium(1))
        Assert.Equal("VAK6", calc.GetCobe())

        ' Years 1 to 9, then every fifth year up to 30.
        Dim table = calc.GetFundTable()
        Dim years As New List(Of String)
        table.MoveFirst()
        Do Until table.EOF
            years.Add(CStr(table.Fields("Year").Value))
            table.MoveNext()
        Loop
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30"}, years.ToArray())
        table.MoveFirst()
        Assert.Equal(100000.0, CDbl(table.Fields("SOP").Value))
        Assert.Equal("3%", CStr(table.Fields("GrowthRate1").Value))
        Assert.Equal(calc.FVArrays(1, 1), CDbl(table.Fields("GrowthRateSurrValue1").Value))
    End Sub

    <Theory>
    <InlineData(500, 130222.46, False)>
    <InlineData(20, 10000, True)>
    Public Sub TargetIncomeSetsThePremiumWithinItsLimits(monthlyIncome As Double, premium As Double, minimumInvoked As Boolean)
        ' 500 a month needs a base of 500 / 0.04 * 12 = 150000, bought with 150000 / (0.95 * 0.97 *
        ' 1.25) = 130222.46. 20 a month would need less than the 10000 minimum.
        Dim calc = RunQuote(Sub(c)
                                c.Pknown = ePKnown.pUnKnown
                                c.TargetAmount = monthlyIncome.ToString()
                            End Sub)

        Assert.Equal(premium, calc.SinglePremium(1), 2)
        Assert.Equal(minimumInvoked, calc.MinInvoked)
        Assert.False(calc.MaxInvoked)
    End Sub

End Class

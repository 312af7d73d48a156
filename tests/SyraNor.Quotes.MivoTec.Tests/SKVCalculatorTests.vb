Imports SyraNor.Quotes.MivoTec.SKVCalcEngine

Public Class SKVCalculatorTests

    <Fact>
    Public Sub LifeCoverPremiumLeavesTheTargetFundAtTheEndOfTheTerm()
        ' One life, born 15-03-1985, from 01-04-2025 (age next birthday 41), non-smoker, life cover
        ' only (option 1) of 100000 for 20 years, paid monthly, as the quote handler sets it up.
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.lifeind = 0
        calc.commdate = New Date(2025, 4, 1)
        calc.Calculationbasis = 0
        calc.dob1 = New Date(1985, 3, 15)
        calc.smk1 = 1
        calc.Option1 = 1
        calc.dob2 = New Date(1000, 1, 1)
        calc.PolTerm = 20
        calc.Freq = 0
        calc.PartSurrs = "0"
        calc.salf1 = 100000

        calc.Calculate()

        ' The premium P is the one whose monthly projection ends with 125 in the fund after 20
        ' years at 6%: each month the fee (5.80, rising 3% a year) comes off, 0.95 * 0.34 * P
        ' (first 60 months, age 41) or else 0.95 * 0.96 * P goes in, and the cover costs
        ' q / (1 - q) of 100000 less the fund, with q the shipped life rate 0.00001 * 1.08^age from
        ' age 41 on; a 5% bonus is added after years 10, 15 and 20. That P is 75.91.
        Assert.Equal(75.91, calc.Outprem, 2)
        Assert.Equal(12 * calc.Outprem, calc.AnnualPremium, 6)
        Assert.Equal(125.0, calc.GetFundValues(20, calc.GrowthRates.DefaultGrowthRateIndex), 1)
        ' The first 60 months keep back 0.96 - 0.34 of the allocated premium as initial costs.
        Assert.Equal(12 * calc.Outprem * 0.95 * 0.62, calc.InitialCosts(1), 6)
        Assert.Equal(100000.0, calc.Lifesa1)
        Assert.Equal(20, calc.TermYears)
        ' Regular commission, level cover, life cover on life 1.
        Assert.Equal("TKLF/SLCM", calc.GetCobe())

        ' Years 1 to 12, then 15 and 20.
        Dim table = calc.GetFundTable()
        Dim years As New List(Of String)
        Dim premiums, nominal As Double
        table.MoveFirst()
        Do Until table.EOF
            years.Add(CStr(table.Fields("Year").Value))
            premiums = CDbl(table.Fields("CummPremium").Value)
            nominal = CDbl(table.Fields("GrowthRate3NomValue").Value)
            table.MoveNext()
        Loop
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "15", "20"}, years.ToArray())
        ' In year 20: the premiums paid, and the cover, larger than the fund.
        Assert.Equal(20 * 910.9, premiums, 6)
        Assert.Equal(100000.0, nominal)
    End Sub

    <Fact>
    Public Sub PremiumLiftedToTheMinimumCountsTheYearsCostsOnce()
        ' As above with 20000 of life cover: the solved premium is below the minimum of 30 a
        ' month, so it is lifted to 30 and the term re-derived by a projection of its own.
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.lifeind = 0
        calc.commdate = New Date(2025, 4, 1)
        calc.Calculationbasis = 0
        calc.dob1 = New Date(1985, 3, 15)
        calc.smk1 = 1
        calc.Option1 = 1
        calc.dob2 = New Date(1000, 1, 1)
        calc.PolTerm = 20
        calc.Freq = 0
        calc.PartSurrs = "0"
        calc.salf1 = 20000

        calc.Calculate()

        Assert.Equal(30.0, calc.Outprem)
        ' Each month keeps back what the 0.95 * 0.96 allocation leaves of the premium.
        Assert.Equal(12 * 30 * (1 - 0.95 * 0.96), calc.RenewalCosts(1), 6)
    End Sub

End Class

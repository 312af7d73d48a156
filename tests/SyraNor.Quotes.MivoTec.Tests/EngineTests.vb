Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine.Enumerators
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine
Imports SyraNor.Quotes.MivoTec.BUSCalcEngine
Imports SyraNor.Quotes.MivoTec.FKPCalcEngine

''' <summary>
''' The shipped Rates database, which the build makes from its SQL in SyraNorData beside the test
''' assembly. The engines join folder and name with a backslash, as the quote handlers hand them over.
''' </summary>
Friend Module RatesDatabase
    Friend ReadOnly Property Folder As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SyraNorData")
        End Get
    End Property

    Friend Const Name As String = "RDD_MASTER"
    Friend Const Password As String = "<rates-db-password>"
End Module

Public Class GFVCalculatorTests

    Private Shared Function NewCalculator(product As GF_Types) As GFVCalculator
        Dim calc As New GFVCalculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.ProductType = product
        calc.iAgeLast = 40
        calc.iPolicyTerm = 25
        Return calc
    End Function

    <Fact>
    Public Sub MonthlyBenefitQuoteIsPricedFromItsGroupTable()
        ' GFV, non-smoker, group A, row Age 41, column CA65_DP6_LEV_100: 0.00225 a month per unit of
        ' annual benefit. 1000 a month is 12000 a year: 12000 * 0.00225 + 4 fee = 31.00 a month.
        Dim calc = NewCalculator(GF_Types.GF_GFV)
        calc.iOccupationalGroup = GFVOccupationalGroup.A
        calc.iRetirementAge = CessationAge.SixtyFive
        calc.DeferredPeriodCode = GFVDeferredPeriodCode.SixMonths
        calc.iFrequency = eFreq.Monthly
        calc.iQuotetype = QuoteType.MonthlyBenefit
        calc.dCalcBasedOn = 1000
        calc.PartSurrs = CommissionOptions.VP

        calc.Calculate()

        Assert.Equal(31D, calc.dFreqPremium)
        Assert.Equal(1000D, calc.dMonthlyBenefit)
        Assert.Equal(372D, calc.dAnnFreqPremium)
        Assert.Equal("EZ1F/EYAP", calc.GetCOBE())
        ' Full commission costs 7.75% of the premiums to the cessation age: 31 * 12 * 25 * 0.0775.
        Assert.Equal(720.75D, calc.InitialCosts(calc.dFreqPremium))
    End Sub

    <Fact>
    Public Sub PremiumQuoteWithRidersBuysAWholeMonthlyBenefit()
        ' GFP, smoker, group B, cessation 60, no deferred period, no commission, quarterly, with CI
        ' and LTC riders. Rates at Age 41: cover 0.003695, CI 0.00087, LTC 0.000541. A quarterly
        ' premium of 150 is 600 a year: (600 - 48) / (0.005106 * 12) = 9009.01 a year, 750.75 a
        ' month, rounded to 751. The premium is then priced again from 751 * 12 = 9012:
        ' 99.90 + 14.63 + 23.52 + 12 fee = 150.05.
        Dim calc = NewCalculator(GF_Types.GF_SHF)
        calc.bSmoke = True
        calc.iOccupationalGroup = GFVOccupationalGroup.B
        calc.iRetirementAge = CessationAge.Sixty
        calc.DeferredPeriodCode = GFVDeferredPeriodCode.None
        calc.iFrequency = eFreq.Quarterly
        calc.iQuotetype = QuoteType.Premium
        calc.dCalcBasedOn = 150
        calc.PartSurrs = CommissionOptions.KP
        calc.Benefits.HasCriticalIllnessBenefit = True
        calc.Benefits.HasLongTermCare = True

        calc.Calculate()

        Assert.Equal(751D, calc.dMonthlyBenefit)
        Assert.Equal(9012D, calc.dCIbenefit)
        Assert.Equal(150.05D, calc.dFreqPremium)
        Assert.Equal("GZ1K/GYBQ/GCAQ/GLAQ", calc.GetCOBE())
        ' No commission costs 1.75%: 150.05 * 4 * 20 * 0.0175.
        Assert.Equal(210.07D, Math.Round(calc.InitialCosts(calc.dFreqPremium), 2))
    End Sub

    <Fact>
    Public Sub SumAssuredTableGrowsByBandAndEndsWithEnde()
        Dim calc = NewCalculator(GF_Types.GF_GFV)
        calc.iPolicyTerm = 16
        calc.dMonthlyBenefit = 1000

        Dim table = calc.GetSumAssuredTable(1)

        ' 0% of the benefit in years 1 to 5, 5% in 6 to 10, 10% in 11 to 15, 15% from year 16.
        Dim years As New List(Of String), sums As New List(Of Double)
        table.MoveFirst()
        Do Until table.EOF
            years.Add(CStr(table.Fields("Year").Value))
            sums.Add(CDbl(table.Fields("SumAssured").Value))
            table.MoveNext()
        Loop
        Assert.Equal(16, years.Count)
        Assert.Equal({"1", "5", "6", "11", "Ende"}, {years(0), years(4), years(5), years(10), years(15)})
        Assert.Equal({0.0, 0.0, 50.0, 100.0, 150.0}, {sums(0), sums(4), sums(5), sums(10), sums(15)})
    End Sub

End Class

Public Class RLSCalculatorTests

    <Fact>
    Public Sub SumAssuredQuoteIsPricedFromTheCommissionTable()
        ' RLS Optimal (product 28) with full commission reads RLO_Comm100. Row Age 41, Term 20,
        ' column NMC_NSMK: 0.000076 a month per unit of cover. 100000 * 0.000076 + 1 fee = 8.60.
        Dim calc As New RLSCalculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.ProductID = 28
        calc.BrokerCommissionCode = CommissionOptions.VP
        calc.LifeAssured1_IsNonSmoker = True
        calc.LifeAssured1_AgeAtCommencement = 40
        calc.PolicyTerm = 20
        calc.CalculationMode = RLSCalcEngine.Enumerators.RLSCalculationMode.Standard
        calc.CalculationBasis = 0
        calc.Life1LifeCover = 100000
        calc.Life1LifeCoverRatio = 1
        calc.PremiumFrequency = 0
        calc.BenefitBasis = 0
        calc.IndexationRate = 0

        calc.Calculate()

        Assert.Equal(8.6D, calc.RegularPremium)
        Assert.Equal(103.2D, calc.AnnualPremium)
        Assert.Equal(100000D, calc.Life1SumAssured)
        Assert.Equal("XLAF/XLHM", calc.GetCOBE())
        Assert.False(calc.IsMoneyLaunderingFormRequired)
    End Sub

End Class

Public Class BUSCalculatorTests

    <Fact>
    Public Sub BenefitQuoteIsPricedFromTheCommissionTable()
        ' Full commission reads BUS_Comm100. Row Age 41, column 65_DP3_LEV_NSM: 0.003185. A monthly
        ' benefit of 1000 is 12000 a year: 12000 * 0.003185 * 12 + 30 fee = 488.64 a year, 40.72 a
        ' month.
        Dim calc As New BUSCalculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBpath = RatesDatabase.Folder
        calc.RatesDBpassword = RatesDatabase.Password
        calc.BrokerCommissionCode = CommissionOptions.VP
        calc.OccupationalClass = 1
        calc.LifeAssured_IsNonSmoker = True
        calc.LifeAssured_AgeAtCommencement = 40
        calc.ClaimEndAge = 65
        calc.CoverageEndAge = 65
        calc.DeferredPeriod = 1
        calc.CalculationBasis = 0
        calc.CalculationBasisAmount = 1000
        calc.PremiumFrequency = 0
        calc.CalculationMode = 0

        calc.Calculate()

        Assert.Equal(40.72D, Math.Round(calc.Premium, 2))
        Assert.Equal(488.64D, Math.Round(calc.AnnualPremium, 2))
        Assert.Equal(1000D, calc.MonthlyBenefit)
        Assert.Equal("FJAF\F1AM", calc.GetCOBE())

        Dim holiday = calc.GetPremiumHolidayTable()
        Assert.Equal({"2 bis 5", "6 bis 10", "11 bis 15", "16 und mehr"}, holiday.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Year"))).ToArray())
        Assert.Equal(150D, CDec(holiday.Rows(3)("BenefitValue")))
    End Sub

End Class

Public Class FKPCalculatorTests

    Private Shared Function RunQuote(commission As CommissionOptions) As Calculator
        ' A single premium of 10000 for a 40-year-old, to age 65, in the APM fund (1.55% charge),
        ' growth group 0 (gross 0, 3, 6 and 9%).
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.NumberAge = "15-03-1985"
        calc.sexind = 0
        calc.DateStart = "01-04-2025"
        calc.SPrem = "10000"
        calc.GuaranteedPeriod = 0
        calc.AgeOrTerm = 0
        calc.RetAge = "65"
        calc.Fundgrowth = 6
        calc.GrowthSelection = 0
        calc.SPremTopUp1Mth = "0"
        calc.SPremTopUp1 = "0"
        calc.SPremTopUp2Mth = "0"
        calc.SPremTopUp2 = "0"
        calc.SPremParSurr1Mth = "0"
        calc.SPremParSurr1 = "0"
        calc.SPremParSurr2Mth = "0"
        calc.SPremParSurr2 = "0"
        calc.SPremRegInc = "0"
        calc.SPremRegInc_Freq = 12
        calc.SPremRegIncStartMth = "0"
        calc.SPremRegIncEndMth = "0"
        calc.PartSurrs = commission
        calc.APM_Percentage = 100
        ' The engine reads the day-month-year dates in the culture the program's Main sets.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            calc.RunCalcCode()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Return calc
    End Function

    <Theory>
    <InlineData(CommissionOptions.VP, 9352.75, "B6AO")>
    <InlineData(CommissionOptions.HP, 9586.57, "B6CO")>
    Public Sub SinglePremiumProjectionFollowsCommissionAndGrowthRate(commission As CommissionOptions, firstYearAtNoGrowth As Double, cobe As String)
        ' 95% of the premium is allocated, times 1.025 at half commission, and the 1.55% APM
        ' charge comes off each year: 10000 * 0.95 * 0.9845 = 9352.75 with full commission.
        Dim calc = RunQuote(commission)
        Dim years = CShort(calc.iNumberOfYears)

        Assert.Equal(25, years)
        Assert.Equal(firstYearAtNoGrowth, calc.FVArrays(0, 1), 2)
        For i As Short = 1 To 3
            Assert.True(calc.FVArrays(i, years) > calc.FVArrays(CShort(i - 1), years))
        Next
        Assert.True(calc.NoGuaranteeAnnuityLevel(2) > 0)
        Assert.Equal(cobe, calc.GetCOBE())

        Dim fundTable = calc.GetFundTable()
        Dim rows = 0
        fundTable.MoveFirst()
        Do Until fundTable.EOF
            rows += 1
            fundTable.MoveNext()
        Loop
        Assert.Equal(CInt(years), rows)
    End Sub

End Class

Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine

Public Class GNRCalculatorTests
    Implements IDisposable

    ' The engine reads its day-month-year dates in the culture the program's Main sets.
    Private ReadOnly culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    ''' <summary>
    ''' A non-smoker born 15-03-1985 (age next birthday 41), from 01-04-2025 to retirement at 65
    ''' (25 years), full commission, half in the FENTATIA fund (1.51% charge) and half in APM
    ''' (1.6%), growth group 0 (gross 0, 3, 6 and 9%), as the quote handler sets it up.
    ''' </summary>
    Private Shared Function NewCalculator(singlePremium As Double, regularPremium As Double) As Calculator
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.IsRatedCalculation = False
        calc.NSmok = -1
        calc.NumberAge = "15-03-1985"
        calc.DateStart = "01-04-2025"
        calc.AgeAtRetirement = 65
        calc.PolicyTerm = 25
        calc.MaturityDate = New Date(2050, 4, 1)
        calc.Freq = 12
        calc.Dynamic = 0
        calc.Inflation = 0
        calc.Fundgrowth = 6
        calc.GrowthSelection = 0
        calc.Pknown = 0
        calc.SPrem = singlePremium
        calc.RPrem = regularPremium
        calc.FENTATIA_Percentage = 50
        calc.APM_Percentage = 50
        calc.PartSurrs = CommissionOptions.CHOICE01
        calc.OccupationClass = 1
        Return calc
    End Function

    <Fact>
    Public Sub SinglePremiumIsAllocatedAndProjectedPerFund()
        Dim calc = NewCalculator(10000, 0)

        calc.RunCalcCode()

        ' Full commission keeps back 0.01 + 0.04 of a single premium.
        Assert.Equal(500.0, calc.InitialCosts(1), 6)
        ' At 0% gross both halves of 9500 lose the 1.555% management charge (net growth -1.555%)
        ' in a year; the FENTATIA half also pays 0.6% / 12 a month: 4750 * 0.98445 * (1 +
        ' 0.9995^12) = 9324.30.
        Assert.Equal(4750 * 0.98445 * (1 + Math.Pow(0.9995, 12)), calc.FVArrays(0, 1), 6)
        Assert.Equal(10000.0, calc.SinglePremium)
        Assert.Equal("NSA0", calc.GetCobe())

        ' One row per policy year, shown as year/age; one row of maturity values and annuities.
        Dim years As New List(Of String)
        Dim table = calc.GetFundTable()
        table.MoveFirst()
        Do Until table.EOF
            years.Add(CStr(table.Fields("Year").Value))
            table.MoveNext()
        Loop
        Assert.Equal(25, years.Count)
        Assert.Equal({"1/41", "25/65"}, {years(0), years(24)})
        Dim annuities = calc.GetAnnuityTable()
        annuities.MoveFirst()
        Assert.Equal("6%", CStr(annuities.Fields("GrowthRate3").Value))
        Assert.Equal(calc.FVArrays(2, 25), CDbl(annuities.Fields("MaturityRate3").Value))
    End Sub

    <Fact>
    Public Sub RiderChargesComeFromTheRiderTables()
        ' A monthly 100 with a BU rider of 1000 a month (claims to 65 after 3 months) and waiver
        ' of premium.
        Dim calc = NewCalculator(0, 100)
        calc.HasBUBenefit = True
        calc.BUBenefit_SumAssured = 1000
        calc.BUBenefit_StartAge = 40
        calc.BUBenefit_EndAge = 65
        calc.BUBenefit_ClaimEndAge = 65
        calc.BUBenefit_DeferredPeriod = 1
        calc.WOP = True

        calc.RunCalcCode()

        ' GNR_BU_Rider, age 41, level, column 65_DP3_NSM: (0.0008 + 0.00004 * 26) * 1.4 = 0.002576
        ' a month per unit of yearly benefit: 0.002576 * 12000 = 30.912 with each payment.
        Assert.Equal(30.912, calc.BU_Charge_ByYear(0), 6)
        ' GNR_WOP_Rider, age 41, level, column 65_NSM: (0.0015 + 0.0001 * 26) * 1.4 = 0.00574 of
        ' the yearly premium: 6.888 with each payment.
        Assert.Equal(6.888, calc.WOP_Charge_ByYear(0), 6)
        Assert.Equal("NRA0/NU0-0/NW0-0", calc.GetCobe())
        Assert.True(calc.FVArrays(2, 25) > calc.FVArrays(0, 25))
    End Sub

End Class

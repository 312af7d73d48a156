Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GenCalcEngine

Public Class GNBCalculatorTests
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
    ''' A Direktversicherung for a non-smoker born 15-03-1985 (age next birthday 41), from
    ''' 01-04-2025 to retirement at 65 (25 years), full commission, growth group 0 (gross 0, 3, 6
    ''' and 9%), as the quote handler sets it up.
    ''' </summary>
    Private Shared Function NewCalculator(singlePremium As Double, regularPremium As Double) As Calculator
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.ProductType = Enumerators.GNBTypes.GNB_DV
        calc.NumberAge = "15-03-1985"
        calc.DateStart = "01-04-2025"
        calc.AgeAtRetirement = 65
        calc.PolicyTerm = 25
        calc.MaturityDate = New Date(2050, 4, 1)
        calc.Freq = 12
        calc.Dynamic = "0"
        calc.Fundgrowth = 6
        calc.GrowthSelection = 0
        calc.Pknown = 0
        calc.SPrem = singlePremium
        calc.RPrem = regularPremium
        calc.SmokerStatus = Enumerators.SmokerStatusType.NonSmoker
        calc.PartSurrs = CommissionOptions.Option_0_Up_front_0_Trail
        calc.OccupationClass = 1
        Return calc
    End Function

    <Fact>
    Public Sub SinglePremiumIsAllocatedAndProjected()
        Dim calc = NewCalculator(10000, 0)

        calc.RunCalcCode()

        ' Full commission keeps back 0.01 + 0.04 of a single premium, and 0.95 of the rest is
        ' invested: 9025.
        Assert.Equal(9025.0, calc.FVArrays(0, 0), 6)
        Assert.Equal(975.0, calc.InitialCosts(1), 6)
        ' At 0% gross the fund loses the 1.5% management fee (net growth -1.5%) and 0.6% / 12 a
        ' month of unit charge in a year.
        Assert.Equal(9025 * 0.985 * Math.Pow(0.9995, 12), calc.FVArrays(0, 1), 6)
        Assert.Equal(10000.0, calc.SinglePremium)
        Assert.Equal("B3SA0", calc.GetCOBE())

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
        Assert.Equal(calc.Projected_AnnuityLevel_PremiumIndex(2), CDbl(annuities.Fields("NoGuaranteeAnnuityLevel3").Value))
    End Sub

    <Fact>
    Public Sub RiderChargesRaiseTheRegularPremiumToTheGuaranteedMinimum()
        ' A monthly 100 with a BU rider of 1000 a month (claims to 65 after 3 months) and waiver
        ' of premium: after the BU_Rider and WOP_Rider charges the fund at the guaranteed 0% would
        ' not return half the premiums, so the premium is raised to the whole amount that does.
        Dim calc = NewCalculator(0, 100)
        calc.HasBU = True
        calc.BU_SumAssured = 1000
        calc.BU_StartAge = 40
        calc.BU_EndAge = 65
        calc.BU_ClaimEndAge = 65
        calc.BU_DeferredPeriod = 1
        calc.WOP = True

        calc.RunCalcCode()

        Assert.True(calc.IsRecalculationInvoked)
        Assert.Equal(136.0, calc.RegularPremium)
        Assert.Equal(136.0 * 12 * 25, calc.CalcFinalSumOfPremiums())
        Assert.Equal("B3LA0/BU0-0/BW0-0", calc.GetCOBE())
    End Sub

End Class

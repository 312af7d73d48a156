Imports SyraNor.Quotes.DataAccess.Enumerators
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine

' The engines load their rates once per process into tables they share (through ObtaTec), as the
' single-threaded program does; the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class GNPCalculatorTests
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
    ''' A male non-smoker born 15-03-1985 (age next birthday 41), from 01-04-2025 to age 65 (300
    ''' months), occupation class 1, premiums known, as the quote handler sets it up.
    ''' </summary>
    Private Shared Function NewCalculator(growthGroup As Short, fundGrowth As Double, commission As CommissionOptions) As Calculator
        Dim calc As New Calculator
        calc.RatesDBName = RatesDatabase.Name
        calc.RatesDBPath = RatesDatabase.Folder
        calc.RatesDBPassword = RatesDatabase.Password
        calc.RecalculationMode = RecalculationMode.IncreasePremium
        calc.SmokerStatus = Enumerators.SmokerStatusType.NonSmoker
        calc.NumberAge = "15-03-1985"
        calc.Gender = 0
        calc.PolicyStartDate = "01-04-2025"
        calc.AgeOrTerm = 0
        calc.AgeAtRetirement = 65
        calc.PolicyTerm = 25
        calc.MaturityDate = New Date(2050, 4, 1)
        calc.Frequency = 12
        calc.IndexationRate = 0
        calc.InflationRate = 0
        calc.Fundgrowth = fundGrowth
        calc.GrowthSelection = growthGroup
        calc.Pknown = 0
        calc.PartSurrs = commission
        calc.OccupationClass = 1
        Return calc
    End Function

    <Fact>
    Public Sub SinglePremiumIsAllocatedChargedAndProjectedAtEachGrowthRate()
        ' 10000 without commission, half in the APM fund and half in the fund XSEDB, growth group 2
        ' (net 0, 2, 4 and 5%).
        Dim calc = NewCalculator(2, 4, CommissionOptions.KP)
        calc.SPrem = 10000
        calc.APM_Percentage = 50
        calc.Funds.Add(New Fund("XSEDB", 50))

        calc.RunCalcCode()

        ' Fund management charges from GNP_FundCharges: APM 0.016 and XSEDB 0.011, half each.
        Assert.Equal("XSEDB", calc.Funds(0).name)
        Assert.Equal(1.35, calc.FundMgmtFeePercent, 6)

        ' Allocation charge 0.01, then 2% bid-offer spread on the units: 9702 invested. The policy
        ' fee of 3.5 a month comes off the fund: 9660 after a year at 0%.
        Assert.Equal(100.0, calc.InitialCostsTotal, 6)
        Assert.Equal(198.0, calc.BidOfferSpread(1), 6)
        Assert.Equal(42.0, calc.AdminFee(1), 6)
        Assert.Equal(9660.0, calc.FVArrays(0, 1), 6)
        ' In the penalty years (7 of a 300-month term) surrender costs 0.002 a year remaining.
        Assert.Equal(9660 * (1 - 0.048), calc.SVArrays(0, 1), 6)
        ' From the sixth anniversary a loyalty bonus of 0.4% of the fund: (9702 - 72 * 3.5) * 1.004.
        Assert.Equal((9702 - 72 * 3.5) * 1.004, calc.FVArrays(0, 6), 6)
        ' At 4% net the fund grows monthly at 1.04^(1/12) after each fee.
        Dim g = Math.Pow(1.04, 1 / 12) - 1
        Assert.Equal(9702 * 1.04 - 3.5 * (1 + g) * 0.04 / g, calc.FVArrays(2, 1), 6)
        Assert.Equal(25.0, calc.iNumberOfYears)
        Assert.Equal(calc.FVArrays(2, 25), calc.SVArrays(2, 25))
        Assert.Equal(10000.0, calc.CalcFinalSumOfPremiums())
        Assert.Equal("PSI0", calc.GetCOBE())

        ' One row per policy year, shown as year/age; one row of maturity values and pensions.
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
        Assert.Equal("4%", CStr(annuities.Fields("GrowthRate3").Value))
        Assert.Equal(calc.FVArrays(2, 25), CDbl(annuities.Fields("MaturityRate3").Value))
        Assert.True(calc.Projected_AnnuityLevel_PremiumIndex(2) > calc.Projected_AnnuityIndex_PremiumIndex(2))
    End Sub

    <Fact>
    Public Sub RiderCostsComeOutOfEachInstalmentAndLifeCoverIsHeldToItsMinimum()
        ' 200 a month, full commission, half FENTATIA and half APM, growth group 0 (2.54, 3, 6, 9%),
        ' a BU benefit of 1000 a month (claims to 65 after 3 months), waiver of premium and a life
        ' cover of 1000.
        Dim calc = NewCalculator(0, 6, CommissionOptions.VP)
        calc.RPrem = 200
        calc.FENTATIA_Percentage = 50
        calc.APM_Percentage = 50
        calc.HasBUBenefit = True
        calc.BUBenefit_SumAssured = 1000
        calc.BUBenefit_StartAge = 40
        calc.BUBenefit_EndAge = 65
        calc.BUBenefit_ClaimEndAge = 65
        calc.BUBenefit_DeferredPeriod = 1
        calc.WOP = True
        calc.HasLCBenefit = True
        calc.LifeCover_SumAssured = 1000

        calc.RunCalcCode()

        ' BU_Rider, age 41, level, column 65_DP3_NSM: (0.0008 + 0.00004 * 26) * 1.4 = 0.002576 a
        ' month per unit of yearly benefit, 30.912 with each instalment; WOP_Rider, age 41, level,
        ' 65_NSM: (0.0015 + 0.0001 * 26) * 1.4 = 0.00574 of the yearly premium, 13.776. The rest,
        ' 155.312, bears the allocation charge of a 25-year term: 0.375 in the first year, of
        ' which the 0.02 of the later years counts as the year-6 allocation charge.
        Dim net = 200 - 30.912 - 13.776
        Assert.Equal(12 * net * 0.02, calc.Year6AllocationCharge(1), 6)
        Assert.Equal(2400.0, calc.AnnualPremium)
        Assert.Equal(60000.0, calc.CalcFinalSumOfPremiums())
        Assert.False(calc.IsRecalculationInvoked)
        ' The life cover is raised to 60% of the premiums.
        Assert.True(calc.BenefitIncreaseMin)
        Assert.Equal(36000.0, calc.OutputLifeCover_SumAssured)
        Assert.Equal("PRA0/PU0-0/PW0-0/PL0-0", calc.GetCOBE())
        Assert.False(calc.IsNegativeFund)
    End Sub

    <Fact>
    Public Sub FentatiaFundIsRaisedToItsPremiumsAtMaturity()
        ' 10000 all in the FENTATIA fund, growth group 2: at the guaranteed 0% the allocation
        ' charge, the guarantee charge and the fees leave less than the premium, which is paid.
        Dim calc = NewCalculator(2, 4, CommissionOptions.KP)
        calc.SPrem = 10000
        calc.FENTATIA_Percentage = 100

        calc.RunCalcCode()

        ' Each month 0.006 / 12 of the fund and then 3.5 come off the 9900 allocated.
        Dim kept = Math.Pow(1 - 0.0005, 12)
        Assert.Equal(9900 * kept - 3.5 * (1 - kept) / 0.0005, calc.FVArrays(0, 1), 6)
        Assert.True(calc.FVArrays(0, 24) < 10000)
        Assert.Equal(10000.0, calc.FVArrays(0, 25))
        Assert.Equal(10000.0, calc.FundRateFENTATIAGuar(0))
        Assert.False(calc.SOP_Fail_Ind)
        Assert.True(calc.FVArrays(3, 25) > 10000)
    End Sub

    <Fact>
    Public Sub RegularPremiumIsSolvedForATargetMaturityValue()
        ' A maturity value of 50000 at 6% (growth group 0), the regular premium unknown.
        Dim calc = NewCalculator(0, 6, CommissionOptions.VP)
        calc.APM_Percentage = 100
        calc.Pknown = 1
        calc.TargetWhat = 0
        calc.TargetAmount = "50000"

        calc.RunCalcCode()

        ' The premium is the smallest in cents that reaches the target.
        Dim premium = calc.RegularPremium
        Assert.Equal(Math.Round(premium, 2), premium)
        Assert.True(calc.FVArrays(2, 25) >= 50000)
        Dim lower = NewCalculator(0, 6, CommissionOptions.VP)
        lower.APM_Percentage = 100
        lower.RPrem = CDec(premium - 0.01)
        lower.RunCalcCode()
        Assert.True(lower.FVArrays(2, 25) < 50000)
        Assert.False(calc.MinInvoked Or calc.MaxInvoked)
    End Sub

    <Fact>
    Public Sub BenefitsFailingAtTheGuaranteedRateRaiseThePremiumOrCutTheBenefit()
        ' 50 a month cannot carry a BU benefit of 3000 a month: 0.002576 * 36000 = 92.74 an
        ' instalment leaves nothing to invest, and the fees take the fund below zero.
        Dim quote = Function(mode As RecalculationMode) As Calculator
                        Dim calc = NewCalculator(0, 6, CommissionOptions.VP)
                        calc.RecalculationMode = mode
                        calc.RPrem = 50
                        calc.APM_Percentage = 100
                        calc.HasBUBenefit = True
                        calc.BUBenefit_SumAssured = 3000
                        calc.BUBenefit_StartAge = 40
                        calc.BUBenefit_EndAge = 65
                        calc.BUBenefit_ClaimEndAge = 65
                        calc.BUBenefit_DeferredPeriod = 1
                        calc.RunCalcCode()
                        Return calc
                    End Function
        Dim guaranteed As Short = 0

        ' At the guaranteed 2.54% the fund must end at half the premiums or more.
        Dim cut = quote(RecalculationMode.DecreaseBenefit)
        Assert.True(cut.IsRecalculationInvoked)
        Assert.Equal(50.0, cut.RegularPremium)
        Assert.InRange(cut.OutputBU_SumAssured, 1, 2999)
        Assert.Equal(Math.Truncate(cut.OutputBU_SumAssured), cut.OutputBU_SumAssured)
        Assert.True(cut.FVArrays(guaranteed, 25) * 2 >= cut.CalcFinalSumOfPremiums())

        Dim raised = quote(RecalculationMode.IncreasePremium)
        Assert.True(raised.IsRecalculationInvoked)
        Assert.Equal(3000.0, raised.OutputBU_SumAssured)
        Assert.True(raised.RegularPremium > 92.74)
        Assert.Equal(Math.Ceiling(raised.RegularPremium), raised.RegularPremium)
        Assert.True(raised.FVArrays(guaranteed, 25) * 2 >= raised.CalcFinalSumOfPremiums())
        Assert.False(raised.IsNegativeFund)
    End Sub

End Class

using System;
using System.Globalization;
using System.Threading;
using BriroBex.Common;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;
using Xunit;

// The engines load their rates once per process into shared tables; the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BriroBex.Tests
{
    using BUS = SyraNor.Quotes.QuariNia.Products.BUS;
    using FKP = SyraNor.Quotes.QuariNia.Products.FKP;
    using GFV = SyraNor.Quotes.QuariNia.Products.GFV;
    using GIR = SyraNor.Quotes.QuariNia.Products.GIR;
    using GNB = SyraNor.Quotes.QuariNia.Products.GNB;
    using GNP = SyraNor.Quotes.QuariNia.Products.GNP;
    using GNR = SyraNor.Quotes.QuariNia.Products.GNR;
    using RLS = SyraNor.Quotes.QuariNia.Products.RLS;
    using SKV = SyraNor.Quotes.QuariNia.Products.SKV;

    /// <summary>
    /// Runs each test in the culture the programs set, in which the engines read their
    /// day-month-year dates.
    /// </summary>
    public abstract class QuoteTest : IDisposable
    {
        private readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

        protected QuoteTest()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        public void Dispose()
        {
            Thread.CurrentThread.CurrentCulture = culture;
        }

        /// <summary>
        /// A non-smoking office worker (occupation class and group 1) of the given age at the
        /// start date, born three months before that birthday, as the advisory program's mappers
        /// build the insured person.
        /// </summary>
        internal static Client NewClient(DateTime start, int age)
        {
            DateTime birthday = start.AddYears(-age).AddMonths(-3);
            return CLHelper.generateClient(false, age, Geschlecht.MAENNLICH, false, false, string.Empty, "Jonas", "Keller",
                new DateTimeJN(birthday.Year, birthday.Month, birthday.Day), null, null, "Architekt", 1, 1, false,
                Berufsgruppe.ANGESTELLTER, string.Empty, string.Empty, Contact_Enums.DeskworkAllocation.Allocation75To100,
                Contact_Enums.EducationLevels.AcademicDegree, 67);
        }
    }

    /// <summary>
    /// Without offer or proposal parameters each product's entry only calculates, and hands back
    /// the engine's figures.
    /// </summary>
    public class CalculateModeTests : QuoteTest
    {
        [Fact]
        public void GfvGivesTheEnginesPremium()
        {
            GFV.GFV_Input input = new GFV.GFV_Input(Calculator_Types.GFV);
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.RetirementAge = 65;
            input.DeferredPeriodCode = 1;
            input.CalculationBasisAmount = 1000;

            GFV.GFV_Quote quote = BriroBex.GFV.Calc_GFV.berechne_GFV(input, null, null).Quote;

            // GFV_NonSmoker_GroupA, age 41, CA65_DP6_LEV_100: 12000 * 0.00225 + 4 fee = 31.00 a month.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(31m, quote.Output.NetFreqPremium);
        }

        [Fact]
        public void RlsGivesTheEnginesPremium()
        {
            RLS.RLS_Input input = new RLS.RLS_Input(Calculator_Types.RLS_Optimal);
            input.LifeAssured1 = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.CalculationBasis = RLS.RLSCalculationBasis.Benefit;
            input.Life1LifeCover = 100000;
            input.IndexationRate = "0%";

            RLS.RLS_Quote quote = BriroBex.RLS.Calc_RLS.berechne_RLS(input, null, null).Quote;

            // RLO_Comm100, age 41, term 20, NMC_NSMK: 100000 * 0.000076 + 1 fee = 8.60 a month.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(8.6m, quote.Output.RegularPremium);
        }

        [Fact]
        public void SkvGivesTheEnginesPremium()
        {
            SKV.SKV_Input input = new SKV.SKV_Input();
            input.LifeAssured1 = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.Life1CoverOption = 1;
            input.Life1SumAssuredLifeCover = 100000;
            input.PolicyTerm = 20;

            SKV.SKV_Quote quote = BriroBex.SKV.Calc_SKV.berechne_SKV(input, null, null).Quote;

            // The premium whose monthly projection at 6% leaves the target fund after 20 years.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(75.91m, quote.Output.CalculatedPremium);
        }

        [Fact]
        public void BusGivesTheEnginesPremium()
        {
            BUS.BUS_Input input = new BUS.BUS_Input();
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.ClaimEndAge = 65;
            input.DeferredPeriod = DeferredPeriod.ThreeMonths;
            input.CalculationBasis = BUS.CalculationBasis.Benefit;
            input.CalculationBasisAmount = 1000;
            input.PremiumFrequency = BUS.Frequency.Monthly;

            BUS.BUS_Quote quote = BriroBex.BUS.Calc_BUS.berechne_BUS(input, null, null).Quote;

            // BUS_Comm100, age 41, 65_DP3_LEV_NSM: (12000 * 0.003185 * 12 + 30 fee) / 12 = 40.72 a month.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(40.72m, Math.Round(quote.Output.Premium, 2));
        }

        [Fact]
        public void FkpGivesTheEnginesProjection()
        {
            FKP.FKP_Input input = new FKP.FKP_Input();
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.SinglePremium = 10000;
            input.RetirementAgeOrTerm = 65;
            input.FundSelection = FKP.FundSelection.ApmDirect;
            input.APMFundPercentage = 100;
            input.FundGrowthGroup = 0;
            input.FundGrowthRate = CLHelper.getIndexOfRenditeFKPGroup0(6);

            FKP.FKP_Quote quote = BriroBex.FKP.Calc_FKP.berechne_FKP(input).Quote;

            // 95% allocated at full commission, less the 1.55% APM charge: 10000 * 0.95 * 0.9845;
            // the maturity value is the fund at 6%, the third rate of growth group 0.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(9352.75m, Math.Round(quote.Output.get_FundValues(0, 1), 2));
            Assert.Equal(Math.Round(quote.Output.get_FundValues(2, 25), 0, MidpointRounding.AwayFromZero), quote.Output.MaturityValue);
        }

        [Fact]
        public void GnpGivesTheEnginesProjection()
        {
            GNP.GNP_Input input = new GNP.GNP_Input();
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.PremiumType = GNP.PremiumType.Single_Prem;
            input.CalculationBasis = GNP.CalculationBasis.Single;
            input.SinglePremium = 10000;
            input.RetirementAgeOrTerm = 65;
            input.FundSelection = GNP.FundSelection.Anageb_Partizipation;
            input.APMFundPercentage = 100;
            input.FundGrowthGroup = 2;
            input.FundGrowthRate = 2;
            input.IndexationRate = "0%";
            input.BrokerCommissionCode = CommissionOptions.KP;

            GNP.GNP_Quote quote = BriroBex.GNP.Calc_GNP.berechne_GNP(input, null).Quote;

            // 9702 is invested after the allocation charge and the bid-offer spread, less the
            // policy fee of 3.50 a month: 9660 after a year at 0%.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(9660m, Math.Round(quote.Output.get_FundValues(0, 1), 6));
            Assert.Equal(Math.Round(quote.Output.get_FundValues(2, 25), 2, MidpointRounding.AwayFromZero), quote.Output.MaturityValue);
        }

        [Fact]
        public void GnbGivesTheEnginesProjection()
        {
            GNB.GNB_Input input = new GNB.GNB_Input(Calculator_Types.GNB_DV);
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.PremiumType = GNB.PremiumType.Single_Prem;
            input.CalculationBasis = GNB.CalculationBasis.SinglePremium;
            input.SinglePremium = 10000;
            input.RetirementAgeOrTerm = 65;
            input.FundGrowthRate = CLHelper.getIndexOfRendite(6);
            input.IndexationRate = "0%";

            GNB.GNB_Quote quote = BriroBex.GNB.Calc_GNB.berechne_GNB(input, null).Quote;

            // 9025 is invested; the maturity value is the fund at 6%, the third rate of growth group 0.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(9025m, quote.Output.get_FundValues(0, 0));
            Assert.Equal(Math.Round(quote.Output.get_FundValues(2, 25), 2, MidpointRounding.AwayFromZero), quote.Output.MaturityValue);
        }

        [Fact]
        public void GnrGivesTheEnginesProjection()
        {
            GNR.GNR_Input input = new GNR.GNR_Input();
            input.LifeAssured = input.PolicyOwner = NewClient(input.PolicyStartDate.Value, 40);
            input.PremiumType = GNR.PremiumType.Single_Prem;
            input.CalculationBasis = GNR.CalculationBasis.SinglePremium;
            input.SinglePremium = 10000;
            input.RetirementAgeOrTerm = 65;
            input.FundSelection = GNR.FundSelection.FENTATIA_APM;
            input.FENTATIAFundPercentage = 50;
            input.APMFundPercentage = 50;
            input.FundGrowthRate = CLHelper.getIndexOfRendite(6);
            input.IndexationRate = "0%";

            GNR.GNR_Quote quote = BriroBex.GNR.Calc_GNR.berechne_GNR(input, null).Quote;

            // At 0% gross both halves of the 9500 allocated lose the 1.555% charge in a year; the
            // FENTATIA half also pays 0.6% / 12 a month.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(Math.Round(4750 * 0.98445 * (1 + Math.Pow(0.9995, 12)), 2), Math.Round((double)quote.Output.get_FundValues(0, 1), 2));
            Assert.Equal(Math.Floor(quote.Output.get_FundValues(2, 25)), quote.Output.MaturityValue);
        }

        [Fact]
        public void GirGivesTheEnginesIncome()
        {
            GIR.GIR_Quote quote = BriroBex.GIR.Calc_GIR.berechne_GIR(OfferTests.NewGirInput(), null).Quote;

            // Without commission 97% of the premium is invested; it rolls up 5% a year for five
            // years and pays 4% of that a year from 70: 100000 * 0.97 * 1.25 * 0.04 / 12.
            Assert.True(quote.OutputValidationResult.IsValid);
            Assert.Equal(100000m, quote.Output.SinglePremium);
            Assert.Equal(404.17m, quote.Output.InitialPayment);
        }
    }
}

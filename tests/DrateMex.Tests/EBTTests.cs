using DrateMex.EBT.ApplicationControls;
using EvnoTo.EBT.Model.SzenarioDaten;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>Screens of the EBT module (screens: run under xvfb).</summary>
    public class EBTTests : DrateMexTest
    {
        public EBTTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// A GIR strategy chosen in the scenario while the investment screen shows "nein" stays
        /// chosen when the screen is refreshed.
        /// </summary>
        [Fact]
        public void InvestmentScreenKeepsTheGirChoice()
        {
            EBTSzenario s = fixture.Oeffne<EBTSzenario>("EBT");
            s.getVersorgungswegCLFKP().setAnlagebetrag(50000m);
            s.getVersorgungswegCLFKP().setUmsetzung(true);
            using (Investment investment = new Investment())
            {
                investment.DataUpdated();
                s.setUmsetzungInvestGIR(true);
                investment.DataUpdated();
                Assert.True(s.isUmsetzungInvestGIR());
            }
        }

        /// <summary>
        /// With a retirement age of 62 the deferral stays within GIR's 20 years, so the engine
        /// quotes the deferred GIR for 50,000 on its fixed retirement date.
        /// </summary>
        [Fact]
        public void DeferredGirIsQuotedForItsRetirementDate()
        {
            EBTSzenario s = fixture.Oeffne<EBTSzenario>("EBT");
            s.getKunde().getInteressent().getGrunddaten().setRentenbeginnAlterVALBEREL(62);
            VersorgungswegPRIDEREN gir = s.getVersorgungswegPRIDEREN();
            gir.setAnlagebetrag(50000m);

            Assert.True(gir.validate());
            Assert.True(gir.getRente() > 0m);
        }
    }
}

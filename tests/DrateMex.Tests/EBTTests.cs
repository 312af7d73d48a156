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
    }
}

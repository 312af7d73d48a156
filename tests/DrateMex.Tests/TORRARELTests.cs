using Common_Base_Calc.Types.Enums;
using DrateMex.TORRAREL.CustomControls;
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>Screens of the TORRAREL module (screens: run under xvfb).</summary>
    public class TORRARELTests : DrateMexTest
    {
        public TORRARELTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>A share of the payout typed to the tenth of a percent stays as typed when the calculation screen is filled.</summary>
        [Fact]
        public void CalculationScreenKeepsAFinerShare()
        {
            TORRARELSzenario s = fixture.Oeffne<TORRARELSzenario>("TORRAREL");
            s.getPersonendatenTORRAREL(VIPA.VI).setProzentAuszahlungssumme(0.755m);
            using (ctrlBerechnung berechnung = new ctrlBerechnung())
            {
                berechnung.setData(VIPA.VI);
                Assert.Equal(0.755m, s.getPersonendatenTORRAREL(VIPA.VI).getProzentAuszahlungssumme());
            }
        }
    }
}

using System.Reflection;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;
using DrateMex.VALNENOCustom;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>The employer module's customised screens (screens: run under xvfb).</summary>
    public class VALNENOTests : DrateMexTest
    {
        public VALNENOTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>
        /// The single consultation's benefits tab quotes the employee's conversion of 100 a month
        /// with the group's GNB settings and shows the guaranteed pension of the first proposal.
        /// </summary>
        [Fact]
        public void BenefitsTabShowsTheGuaranteedPensionOfTheConversion()
        {
            BAVGRSzenarioCL s = fixture.Oeffne<BAVGRSzenarioCL>("BAVGR2");
            s.getKunde().getInteressent().setBerufsgruppe(Berufsgruppe.ArbeitnehmerSV);
            s.getPersonBAVGR(VIPA.VI).getBAVVorschlag(1).setBeitragsvorgabe(Beitragsvorgabe.Bruttoumwandlung);
            s.getPersonBAVGR(VIPA.VI).getBAVVorschlag(1).setBruttoumwandlung(100m);
            MitarbeitergruppeVALBEREL gruppe = new MitarbeitergruppeVALBEREL();

            using (UCLeistungen leistungen = new UCLeistungen())
            {
                leistungen.setData(s.getKunde(), gruppe.getBerechnungssystemGNB(), gruppe.getWertentwicklungGNB(), VorgabeAngebote.V1);

                object vorschlag1 = Feld(leistungen, "uCbAVLeistungenVorschlag1");
                Assert.Equal(100m, ((CurrencyInput)Feld(vorschlag1, "naBAVBeitrag")).Value);
                Assert.True(((CurrencyInput)Feld(vorschlag1, "naGarantieRente")).Value > 0);
            }
        }

        private static object Feld(object o, string name)
        {
            return o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o);
        }
    }
}

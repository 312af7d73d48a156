using System.Reflection;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;
using DrateMex.FenleBexCustom;
using EvnoTo.Model.SzenarioDaten.FenleBex;
using Infragistics.Win.UltraWinTabControl;
using Xunit;

namespace DrateMex.Tests
{
    /// <summary>Screens of the FenleBex module (screens: run under xvfb).</summary>
    public class FenleBexTests : DrateMexTest
    {
        public FenleBexTests(DrateMexFixture fixture) : base(fixture)
        {
        }

        /// <summary>The net cost screen's Riester tab, once selected, shows the Riester pension's gross contribution.</summary>
        [Fact]
        public void NetCostRiesterTabShowsTheRiesterContribution()
        {
            JalteBex s = fixture.Oeffne<JalteBex>("FenleBex");
            // With a constant gross contribution the module offers the Riester pension beside the others.
            s.getKunde().getBerechnungsparameter().getNettoaufwand().setNettoaufwandBerechnung(NettoaufwandBerechnung.BRUTTO_ZU_NETTO);
            using (Nettoaufwand seite = new Nettoaufwand())
            {
                seite.DataUpdated();
                UltraTabControl tabs = Feld<UltraTabControl>(seite, "utabControlNettoAufwand");
                Assert.True(tabs.Tabs["utabRiester"].Visible);
                tabs.SelectedTab = tabs.Tabs["utabRiester"];
                Assert.NotEqual(0m, s.getVersorgungsWegRiester().getBruttobeitrag());
                Assert.Equal(s.getVersorgungsWegRiester().getBruttobeitrag(), Feld<CurrencyInput>(Feld<Control>(seite, "nettoAufwandRiester"), "neBruttobeitrag").Value);
            }
        }

        private static T Feld<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(o);
        }
    }
}

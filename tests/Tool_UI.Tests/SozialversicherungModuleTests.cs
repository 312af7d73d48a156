/*
 * Opens the health and care insurance modules on a new customer from the shared UIFixture. Each
 * test compares labels, fields and grid cells on the module's screens with the outputs of the
 * customer's scenario.
 */
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Grids;
using Tool_Core.ALVOVIA.Model.SzenarioDaten;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.WELDEBEX.Model.SzenarioDaten;
using Xunit;

namespace Tool_UI.Tests
{
    /// <summary>
    /// The health and care insurance modules, each opened on a new customer and calculated by its
    /// screens.
    /// </summary>
    [Collection("UI")]
    public class SozialversicherungModuleTests
    {
        private readonly UIFixture fixture;

        public SozialversicherungModuleTests(UIFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void ALVOVIAShowsTheContributionsInOldAgeAndTheStatusThatApplies()
        {
            var kunde = fixture.NeuerKunde("ALVOVIA");
            Control personendaten = fixture.Zeige(0);
            // "Muster" is the surname NeuerKunde gives every customer.
            Assert.Equal("Muster", UIFixture.Feld<Control>(personendaten, "NameVi").Text);
            // Without the statutory pension claim the client is insured voluntarily in old age.
            UIFixture.Feld<RadioButton>(personendaten, "rdbAnspruchGRVNein").Checked = true;
            Assert.Equal("freiwillig versichert", UIFixture.Privat<Label>(personendaten, "lblErgebnis").Text);

            ALVOVIASzenario s = (ALVOVIASzenario)kunde.getSzenario();
            // Set after screen 0 and before screen 1, so the contributions page is built with this
            // pension income.
            s.getEinnahmeGesetzlRente().setEinnahme(1500m);
            Control beitraege = fixture.Zeige(1);
            // Both sides use "C2" with the current culture, so the text comparison holds whatever
            // culture the run uses.
            Assert.Equal(s.getOutputGKVPVPflichtversichert().getGesamtbeitrag().ToString("C2"),
                UIFixture.Feld<Label>(beitraege, "lblGesamtbeitragPV").Text);

            // The results page names the status that applies and lists both contributions.
            Control ergebnis = fixture.Zeige(2);
            Assert.Contains("freiwillig versichert", UIFixture.Privat<Label>(ergebnis, "lblStatus").Text);
            MainGrid grid = UIFixture.Privat<MainGrid>(ergebnis, "gridErgebnis");
            // The grid has five rows, and cell 2 of the last row (index 4) carries the voluntary
            // member's own share.
            Assert.Equal(5, grid.Rows.Count);
            Assert.Equal(s.getOutputGKVPVFreiwilligVersichert().getEigenanteil(), grid.Rows[4].Cells[2].Value);
        }

        [Fact]
        public void KVNRShowsTheStatutoryContributionPerMonth()
        {
            var kunde = fixture.NeuerKunde("KVNR");
            Control einkommen = fixture.Zeige(0);
            KVNRSzenario s = (KVNRSzenario)kunde.getSzenario();
            decimal jahresbeitrag = s.getPersonenDatenKVNR_VI().getOutputKVNRServices()[0].getGKV().getBeitrag();
            Assert.True(jahresbeitrag > 0);
            // Find returns every naBeitragKVPV control nested on the page, and each is converted
            // to its amount. The assertion passes if any of them shows the yearly contribution
            // divided by 12.
            Assert.Contains(jahresbeitrag / 12, System.Array.ConvertAll(einkommen.Controls.Find("naBeitragKVPV", true), UIFixture.Betrag));
            // Only checks that the "Empfehlung" screen can be built and shown.
            fixture.Zeige(1);
        }

        [Fact]
        public void WELDEBEXShowsThePrepaymentOfThePrivateInsurance()
        {
            var kunde = fixture.NeuerKunde("WELDEBEX");
            fixture.Zeige(0);
            WELDEBEXSzenario s = (WELDEBEXSzenario)kunde.getSzenario();
            Control vorauszahlung = fixture.Zeige(1);
            Assert.Equal(s.getEinmalzahlung(VIPA.INTERESSENT).ToString("C2"),
                UIFixture.Feld<Control>(vorauszahlung, "lblVorauszahlungVI").Text);
        }
    }
}

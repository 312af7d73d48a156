/*
 * Drives Windows Forms dialogs and panels against the UiFixture customer and checks what they show
 * and what they write into the model. Each test creates the form and shows it, and where needed
 * runs DoEvents before it reads controls. Private controls and handlers are reached through
 * UiFixture.Feld and UiFixture.Aufruf by their names. The tests cover the report preview, the help
 * box with and without a help file, the chart colour in the print options, cancelling tax-class
 * changes, switching to private health insurance, the survivor-pension panel and the target
 * pension in the BAV entry dialog.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Common_Base.Config;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationFrames.Beitragserfassungen;
using Common_UI.Components.Input;
using Common_UI.CustomControls.Beitragserfassung;
using Common_UI.CustomControls;
using Xunit;

namespace Common_UI.Tests
{
    /// <summary>
    /// The UiFixture of the "UI" collection is shared, and the tests of that collection run one at
    /// a time because they touch the shared static context.
    /// </summary>
    [Collection("UI")]
    public class DialogTests
    {
        private readonly UiFixture fixture;

        public DialogTests(UiFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void DokumentenAnsichtShowsTheGeneratedReport()
        {
            fixture.NeuerKunde();
            // The dialog generates the report itself through TXTextGenReportBasis for the customer
            // just registered.
            using (DokumentenAnsichtDOC dialog = new DokumentenAnsichtDOC("Analyse", new TXTextGenReportBasis(), "Musterfrau_Analyse", true, true))
            {
                dialog.Show();
                // DoEvents processes pending window messages, so the shown dialog finishes loading
                // before its controls are read.
                System.Windows.Forms.Application.DoEvents();

                // The text control sits two levels down: the dialog's dokumentenAnsicht1 holds
                // textControl1.
                TXTextControl.TextControl text = UiFixture.Feld<TXTextControl.TextControl>(
                    UiFixture.Feld<Control>(dialog, "dokumentenAnsicht1"), "textControl1");
                Assert.Contains("Musterfrau", text.Text);
                Assert.Contains("Erika", text.Text);
                Assert.DoesNotContain("<Name_{VI}>", text.Text);
                Assert.Equal("Musterfrau_Analyse", dialog.DocumentName);
            }
        }

        [Fact]
        public void InfoBoxShowsTheHelpTextOfItsIdentifier()
        {
            // The box looks up its text as the identifier plus .htm in the info-box texts path;
            // the folder is created because the fresh data root may lack it.
            string pfad = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpInfoBoxTextePath();
            Directory.CreateDirectory(pfad);
            File.WriteAllText(pfad + "InfoTest.htm",
                "<html><head><style>p { color: red }</style></head><body><h1>Hotline</h1>"
                + "<p>Telefon &amp; E-Mail:<br>service@example.org</p><ul><li>Montag</li><li>Freitag</li></ul></body></html>");
            try
            {
                // A second box whose identifier has no file checks the fallback text.
                using (HTMLInfoBox box = new HTMLInfoBox("InfoTest", "Hotline", "Service"))
                using (HTMLInfoBox ohneText = new HTMLInfoBox("InfoGibtEsNicht", "Hotline", "Service"))
                {
                    box.Show();
                    ohneText.Show();
                    System.Windows.Forms.Application.DoEvents();

                    // The expected string shows how the box renders the HTML: style content is
                    // dropped, &amp; is decoded, line breaks and block ends become newlines and
                    // list items get a bullet. Carriage returns are removed before comparing.
                    Assert.Equal("Hotline\nTelefon & E-Mail:\nservice@example.org\n\n• Montag\n• Freitag", box.webBrowser1.Text.Replace("\r", ""));
                    Assert.Equal("Hotline", box.lblTitel.Text);
                    Assert.Equal("Zu diesem Thema sind leider keine weiteren Informationen verfügbar.", ohneText.webBrowser1.Text);
                }
            }
            finally
            {
                // finally removes the help file even when an assertion fails, so later tests do
                // not find it.
                File.Delete(pfad + "InfoTest.htm");
            }
        }

        /// <summary>
        /// Text typed into the editable graphics combo of the print options matches no entry: the
        /// dialog stays open and the chosen chart colour stays.
        /// </summary>
        [Fact]
        public void DruckoptionenKeepTheChartColourWhenTextIsTyped()
        {
            using (Druckoptionen dialog = new Druckoptionen())
            {
                dialog.Show();
                System.Windows.Forms.Application.DoEvents();
                // The colour read after the dialog has loaded is the value that must stay.
                GraphicsColor farbe = UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe();

                // Typing replaces the selection by the text.
                dialog.cbDruckGrafiken.SelectedIndex = -1;
                // Setting Text while no item is selected stands for typing a name that no entry
                // has.
                dialog.cbDruckGrafiken.Text = "Blau";

                Assert.Equal(farbe, UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            }
        }

        /// <summary>
        /// A married couple, both employed, in classes 4/4: choosing class 3 gives the partner class 5;
        /// cancelling puts both classes back.
        /// </summary>
        [Fact]
        public void LohnsteuerdatenCancelRestoresThePartnersTaxClass()
        {
            Kunde kunde = fixture.NeuerKunde();
            kunde.setVerheiratet(true);
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.Angestellter_gesetzlich_krankenversichert);
            kunde.getEhegatte().setBerufsgruppe(Berufsgruppe.Angestellter_gesetzlich_krankenversichert);
            kunde.getInteressent().setLohnsteuerklasse(Lohnsteuerklasse.IV);
            kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.IV);
            using (ErfassungLohnsteuerdaten dialog = new ErfassungLohnsteuerdaten(VIPA.V))
            {
                dialog.Show();
                System.Windows.Forms.Application.DoEvents();
                // Setting the combo's value alone is enough for the partner to move to class V;
                // nothing is saved before the check.
                UiFixture.Feld<Infragistics.Win.UltraWinEditors.UltraComboEditor>(dialog, "cbLohnsteuerklasse").Value = Lohnsteuerklasse.III;
                Assert.Equal(Lohnsteuerklasse.V, kunde.getEhegatte().getLohnsteuerklasse());

                // The cancel handler is called directly instead of through a click; afterwards
                // both classes must be IV again.
                UiFixture.Aufruf(dialog, "btnAbbrechen_Click", dialog, EventArgs.Empty);

                Assert.Equal(Lohnsteuerklasse.IV, kunde.getInteressent().getLohnsteuerklasse());
                Assert.Equal(Lohnsteuerklasse.IV, kunde.getEhegatte().getLohnsteuerklasse());
            }
        }

        [Fact]
        public void SozialversicherungStoresThePrivateContributionAfterTheSwitchToPrivate()
        {
            Kunde kunde = fixture.NeuerKunde();
            using (Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung maske = new Common_UI.DetailmaskeSozialversicherung.DetailmaskeSozialversicherung())
            {
                // setData loads the values of person VI; the new customer starts with KRV_Pflicht
                // checked.
                maske.setData(VIPA.VI);
                Assert.True(maske.KRV_Pflicht.Checked);

                maske.KRV_Private.Checked = true;
                maske.beitragKrankenversicherung.Value = 4800m;
                // Validated is raised by hand because the field never loses focus here; the
                // asserts after it check what the handler stored.
                UiFixture.Aufruf(maske, "beitragKrankenversicherung_Validated", maske, EventArgs.Empty);

                Assert.Equal(Krankenversicherung.PRIVAT, kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().getStatusKrankenversicherung());
                Assert.Equal(4800m, kunde.getPerson(VIPA.VI).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben());
            }
        }

        [Fact]
        public void GesetzlicheRenteShowsTheSurvivorPensionOnceTheCustomerMarries()
        {
            Kunde kunde = fixture.NeuerKunde();
            // fillGesetzlicheRenten creates the statutory pension entries for VI, and the first
            // one is shown.
            kunde.getVersorgungssituation().fillGesetzlicheRenten(VIPA.VI);
            GesetzlicheRente rente = (GesetzlicheRente)kunde.getVersorgungssituation()
                .getVersorgungsweg(VersorgungswegType.GESETZLICHE_RENTE, VIPA.VI).get(0);
            using (Form form = new Form())
            using (UCGesetzlicheRente panel = new UCGesetzlicheRente())
            {
                panel.setData(rente);
                form.Controls.Add(panel);
                form.Show();
                // The customer is still single, so the survivor-pension group is hidden.
                Assert.False(UiFixture.Feld<Control>(panel, "grpHinterbliebenenRente").Visible);

                kunde.setVerheiratet(true);
                // The panel gets the same pension again after the marriage; the checks show that
                // visibility follows the marital state at this call.
                panel.setData(rente);

                Assert.True(UiFixture.Feld<Control>(panel, "grpHinterbliebenenRente").Visible);
                Assert.True(UiFixture.Feld<Control>(panel, "pnlWitwenrente").Visible);
                // Only the widow or widower part shows; the half-orphan part stays hidden.
                Assert.False(UiFixture.Feld<Control>(panel, "pnlHalbweisenrente").Visible);
            }
        }

        /// <summary>
        /// The BAV entry dialog with the net contribution given and a target pension, shown monthly
        /// (the monthly net has more than two decimals) and yearly: leaving the net field unchanged
        /// keeps the target pension; a changed net resets it.
        /// </summary>
        [Fact]
        public void ErfassungBAVKeepsTheTargetPensionWhenTheNetIsLeftUnchanged()
        {
            Kunde kunde = fixture.NeuerKunde();
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.Angestellter_gesetzlich_krankenversichert);
            // The BAV data used by the dialog lives in the scenario's recommended pension
            // products.
            VersorgungsWegBetrieblicheAltersVorsorge bav = ((AVCommonSzenario)kunde.getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge();
            bav.setBeitragsvorgabe(VIPA.VI, Beitragsvorgabe.Nettobeitrag);
            bav.setSparleistungAktuellesJahr(VIPA.VI, 1000m);
            // Both display modes run with the same data, so the preset is reapplied at the start
            // of each round.
            foreach (bool monatlich in new[] { true, false })
            {
                // This presets a target pension of 300, which the first checks expect to survive
                // an unchanged net.
                bav.setValuesVorgabeWerte(300m, 0m, true, false, 0m, VIPA.VI);
                using (ErfassungBAV dialog = new ErfassungBAV(bav, monatlich, true))
                {
                    dialog.Show();
                    BAV panel = UiFixture.Feld<BAV>(dialog, "bAVVI");
                    CurrencyInput netto = UiFixture.Feld<CurrencyInput>(panel, "neNettobeitrag");

                    // Validating the net field without changing it must keep the target pension
                    // and leave VorgabeWerteReset false.
                    UiFixture.Aufruf(panel, "neNettobeitrag_Validated", panel, EventArgs.Empty);
                    Assert.True(bav.isRenteAnpassen());
                    Assert.Equal(300m, bav.getBruttorenteEingegebenEdit());
                    Assert.False(panel.VorgabeWerteReset);

                    // A net that is 10 higher counts as changed, so the target pension is dropped
                    // and VorgabeWerteReset is set.
                    netto.Value += 10m;
                    UiFixture.Aufruf(panel, "neNettobeitrag_Validated", panel, EventArgs.Empty);
                    Assert.False(bav.isRenteAnpassen());
                    Assert.True(panel.VorgabeWerteReset);
                }
            }
        }
    }
}

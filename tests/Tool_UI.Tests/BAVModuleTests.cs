/*
 * Runs the company pension modules through their screens. Each test makes a new customer with the
 * shared UIFixture and opens screens by their index in the module's navigation, mostly showing
 * index 0 before a later page. It then changes the model or a control and compares what the screen
 * shows with values the model or a service computes. Some tests instead host a control or dialog
 * in a form of their own and check the customer's data once that form or dialog is closed.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;
using EvraRia.Util;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.BAVArbG.Model.SzenarioDaten;
using Tool_Core.BAVCheck.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.UKR.Model.Adapter.RenditeVergleich;
using Tool_Core.UKR.Model.SzenarioDaten;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;
using Tool_UI.VALNENO.ApplicationFrames;
using Tool_UI.VALNENO.CustomControls;
using Xunit;

namespace Tool_UI.Tests
{
    /// <summary>
    /// The company pension modules, each opened on a new customer and calculated by its screens.
    /// </summary>
    [Collection("UI")]
    public class BAVModuleTests
    {
        /// <summary>
        /// Shared by every test of the "UI" collection. Each NeuerKunde call replaces the customer
        /// the previous test left in the context, and each Zeige disposes the previous screen's
        /// form.
        /// </summary>
        private readonly UIFixture fixture;

        public BAVModuleTests(UIFixture fixture)
        {
            this.fixture = fixture;
        }

        [Fact]
        public void BAVArbGShowsTheEmployerSavings()
        {
            // In the fixture's module table, index 0 is "Daten" and index 1 is "ErgebnisBAV". The
            // model is changed between the two calls, so the result page is built from 10
            // employees and a conversion of 1200.
            var kunde = fixture.NeuerKunde("BAVArbG");
            fixture.Zeige(0);
            var bav = ((BAVArbGSzenario)kunde.getSzenario()).getBAVArbG();
            bav.setAnzahlMA_VerdienstZwischenParagraph100_BBGKV(10);
            bav.setBruttoentgeltumwandlung(1200m);
            Control ergebnis = fixture.Zeige(1);
            // The route is chosen on the result page; a direct insurance saves social charges.
            UIFixture.Feld<UltraComboEditor>(ergebnis, "cbBAVWeg").Value = Rententyp.DIREKTVERSICHERUNG;
            // The model holds 1200 and the field shows 100, a twelfth of it.
            Assert.Equal(100m, UIFixture.Wert(ergebnis, "neBruttoentgeltumwandlung_SZ1"));
            // The savings are read from the model after the route is chosen. This check rules out
            // a zero, which would let the next comparison pass without any calculation.
            Assert.True(bav.getOutputArbGR().getSVErsparnis() > 0);
            Assert.Equal(bav.getOutputArbGR().getSVErsparnis(), UIFixture.Wert(ergebnis, "naSV_Ersparnis_SZ1"));
            Assert.Equal(bav.getOutputArbGR().getErsparnisNachSteuer(), UIFixture.Wert(ergebnis, "naErsparnisNachSteuer_SZ1"));
        }

        [Fact]
        public void BAVCheckShowsTheMarginalTaxRateOfTheRecommendation()
        {
            var kunde = fixture.NeuerKunde("BAVCheck");
            fixture.Zeige(0);
            // Index 3 is "Empfehlung"; screens 1 and 2 are never opened. The rate is a fraction,
            // hence the range 0.2 to 0.45.
            Control empfehlung = fixture.Zeige(3);
            decimal satz = UIFixture.Wert(empfehlung, "neGrenzsteuersatzAnsparphase");
            Assert.Equal(Common_Core.Util.SteuerUtil.getGrenzsteuersatzGesamtHeute(kunde), satz);
            Assert.InRange(satz, 0.2m, 0.45m);
        }

        [Fact]
        public void BAVGR2TakesTheIncomeAndShowsThePayslip()
        {
            var kunde = fixture.NeuerKunde("BAVGR2");
            // Set before the first screen is shown, so every screen opened afterwards starts from
            // this occupational group.
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.Angestellter_gesetzlich_krankenversichert);
            fixture.Zeige(0);
            // The income page's own control (UCEinkommen) shows and takes the monthly salary.
            Control einkommen = fixture.Zeige(1);
            // The salary field sits inside the page's ucEinkommenVI control, so two lookups are
            // chained: first that control, then its neArbeitseinkommen field. The field starts at
            // the 4,000 that NeuerKunde enters.
            CurrencyInput gehalt = UIFixture.Privat<CurrencyInput>(UIFixture.Privat<object>(einkommen, "ucEinkommenVI"), "neArbeitseinkommen");
            Assert.Equal(4000m, gehalt.Value);
            gehalt.Value = 5000m;
            // Validiere raises Enter and Validated, and the model is checked for 5000 only after
            // it.
            UIFixture.Validiere(gehalt);
            Assert.Equal(5000m, Common_Core.Module.ModulEinkommen.getArbeitseinkommenAktuellesJahr(kunde, VIPA.VI, true));

            Control empfehlung = fixture.Zeige(2);
            // Index 2 is "Empfehlung". For 5000 gross, a net pay between 2500 and 4000 is
            // expected.
            decimal netto = UIFixture.Wert(empfehlung, "naNettoverdienst");
            Assert.InRange(netto, 2500m, 4000m);
        }

        [Fact]
        public void BAVGR2OffersTheFirstTimeVLSubsidyToAPersonWithoutVL()
        {
            var kunde = fixture.NeuerKunde("BAVGR2");
            fixture.Zeige(0);
            ((BAVGRSzenario2)kunde.getSzenario()).getPersonBAVGR(VIPA.VI).getBAVDatenWeg1().setVLUmwandlung(true);
            var lohn = kunde.getPerson(VIPA.VI).getLohndaten();
            // The screens for one route (with its proposals) and for two routes.
            foreach (Common_UI.ApplicationImplementation.Base.UIBasisControl weg in new Common_UI.ApplicationImplementation.Base.UIBasisControl[] {
                new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung(), new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung2() })
            {
                // Reset at the start of each pass because the previous pass ends with an employer
                // VL of 20. Only these two amounts are reset.
                lohn.setVLBeitragArbeitgeber(0m);
                lohn.setVLBeitragArbeitnehmer(0m);
                // Each control is hosted in its own form. Leaving the using block disposes the
                // form and the control with it.
                using (Form form = new Form())
                {
                    form.Controls.Add(weg);
                    form.Show();
                    // setData is called through each control's own type, with the client and the
                    // customer.
                    if (weg is Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung)
                        ((Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung)weg).setData(VIPA.VI, null, kunde);
                    else
                        ((Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlung2)weg).setData(VIPA.VI, null, kunde);
                    Control erstbezug = UIFixture.Privat<Control>(weg, "panelVLErstbezug");
                    Control invest = UIFixture.Privat<Control>(weg, "panel1");
                    // VL converted and none paid yet: the first-time subsidy field is shown and takes the amount.
                    Assert.True(erstbezug.Visible, weg.Name);
                    Assert.False(invest.Visible);
                    UIFixture.Privat<CurrencyInput>(weg, "neVLErstbezug").Value = 26m;
                    // Read back without Validiere, so setting Value alone must already have
                    // reached the pay data.
                    Assert.Equal(26m, lohn.getVLBeitragArbeitgeberErstbezug());

                    // VL already paid: the investment option takes its place.
                    lohn.setVLBeitragArbeitgeber(20m);
                    // fillGUI re-reads the pay data, now with an employer VL of 20, and the two
                    // panels must swap visibility.
                    weg.fillGUI();
                    Assert.False(erstbezug.Visible);
                    Assert.True(invest.Visible);
                }
            }
        }

        [Fact]
        public void BAVGR2PayDataCancelKeepsThe40bContribution()
        {
            var kunde = fixture.NeuerKunde("BAVGR2");
            fixture.Zeige(0);
            // A direct-pension route for the client with a saving of 1200, added before the dialog
            // opens; it is the record the dialog must leave in place.
            var weg = new Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand(VersorgungswegType.DIREKTVERSORGUNG_ET);
            weg.setVipa(VIPA.VI);
            weg.setSparleistung(1200m);
            kunde.getVersorgungssituation().addVersorgungsweg(weg);
            using (var dialog = new Tool_UI.BAVGR2.ApplicationFrames.ErfassungLohndaten(kunde, VIPA.VI))
            {
                dialog.Show();
                // Ja shows the contribution; Nein, then Abbrechen, leaves the record as it was.
                UIFixture.Privat<RadioButton>(dialog, "rdbJa").Checked = true;
                UIFixture.Privat<RadioButton>(dialog, "rdbNein").Checked = true;
                // Cancel is clicked after the answers are switched from Ja to Nein.
                dialog.btnAbbrechen.PerformClick();
            }
            // Exactly one route of this type for the client: the dialog neither removed the record
            // nor added a second one.
            Assert.Equal(1, kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.DIREKTVERSORGUNG_ET, VIPA.VI).size());
        }

        [Fact]
        public void UKRShowsTheEmployerSubsidyOfTheSupportFund()
        {
            var kunde = fixture.NeuerKunde("UKR");
            Control beitragsvorgabe = fixture.Zeige(0);
            UKRSzenario s = (UKRSzenario)kunde.getSzenario();
            // The subsidy is held per year in the model and shown per month, so the field must
            // equal it divided by 12.
            Assert.Equal(s.getVersorgungsWegBAVUnterstuetzungskasse().getArbeitgeberFoerderung(VIPA.INTERESSENT) / 12,
                UIFixture.Wert(beitragsvorgabe, "naAGZuschuss_I"));
            // The savings product must earn before tax what the fund yields after tax.
            Control renditevergleich = fixture.Zeige(1);
            decimal nachSteuer = UIFixture.Wert(renditevergleich, "naRenditeGesamt1");
            // The screen's after-tax yield is fed into the comparison service together with the
            // scenario's yield target and individual pre-tax yield. The pre-tax yield the service
            // computes must match the screen's field.
            Assert.Equal(new RenditeServiceVergleich(new InputRenditeVergleich(kunde, nachSteuer, s.getRenditevorgabe(), s.getIndividuelleRenditeVorSteuer())).getOutputRendite().getRenditeVorSteuer(),
                UIFixture.Wert(renditevergleich, "neRenditeVorSteuer"));
        }

        [Fact]
        public void UKRKeepsTheRetirementAgeWhenTheAgeFieldIsCleared()
        {
            var kunde = fixture.NeuerKunde("UKR");
            Control beitragsvorgabe = fixture.Zeige(0);
            // Read before the combo is cleared so it can be compared with the value afterwards.
            int alter = kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.INTERESSENT);
            // The retirement-age combo is editable; the user clears it.
            UIFixture.Feld<UltraComboEditor>(beitragsvorgabe, "cbRentenbeginn").Value = null;
            Assert.Equal(alter, kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.INTERESSENT));
        }

        [Fact]
        public void VALNENOAdvisesOneEmployeeAndTakesTheChangesBack()
        {
            var kunde = fixture.NeuerKunde("VALNENO");
            fixture.Zeige(0);
            // A one-employee group is built by hand and added to the scenario before index 3,
            // "Einzelberatung", is shown.
            Mitarbeitergruppe gruppe = new Mitarbeitergruppe();
            Mitarbeiter m = new Mitarbeiter();
            m.setName("Muster");
            m.setVorname("Max");
            m.setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            m.setBundesland(Bundesland.BaWue);
            m.setLohnsteuerklasse(Lohnsteuerklasse.I);
            m.setBruttogehalt(48000m);
            m.setKrankenversicherung(Krankenversicherung.GKV);
            m.setRentenbeginnalter(67);
            gruppe.getMitarbeiter().add(m);
            ((VALNENOSzenario)kunde.getSzenario()).getMitarbeitergruppen().add(gruppe);
            fixture.Zeige(3);

            // As the single-consultation screen opens it: the employee's data on the personal
            // data tab (UCPersonendaten), the salary-conversion tabs beside it.
            using (EinzelberatungDialog dialog = new EinzelberatungDialog(m, Rententyp.DIREKTVERSICHERUNG_NACH_72))
            {
                UCPersonendaten personendaten = UIFixture.Privat<UCPersonendaten>(dialog, "ucPersonendaten1");
                UltraTextEditor name = UIFixture.Privat<UltraTextEditor>(personendaten, "txtName");
                CurrencyInput brutto = UIFixture.Privat<CurrencyInput>(personendaten, "neBruttogehalt");
                // These checks run before Show, so the dialog's constructor alone must fill the
                // tab with the employee's data.
                Assert.Equal("Muster", name.Text);
                Assert.Equal(48000m, brutto.Value);

                dialog.Show();
                // The name is changed without Validiere; the salary is changed and then passed
                // through Validiere.
                name.Text = "Beispiel";
                brutto.Value = 50000m;
                UIFixture.Validiere(brutto);
                // DialogResult is set to OK before Close, and the asserts after the block expect
                // the edits to be on the employee.
                dialog.DialogResult = DialogResult.OK;
                dialog.Close();
            }
            Assert.Equal("Beispiel", m.getName());
            Assert.Equal(50000m, m.getBruttogehalt());
        }

        [Fact]
        public void VALNENOCampaignTakesTypedTextAsNoCampaign()
        {
            // No screen is shown here. The dialog works on a group that is never added to the
            // scenario.
            fixture.NeuerKunde("VALNENO");
            Mitarbeitergruppe gruppe = new Mitarbeitergruppe();
            gruppe.setSchnellkampagne(Kampagnenauswahl.DETAILLIERTEKAMPAGNE);
            using (Berechnungsvorgaben dialog = new Berechnungsvorgaben(gruppe, false))
            {
                dialog.Show();
                dialog.cbTarifauswahl.Value = Rententyp.E;
                // Typing replaces the selection by the text.
                dialog.cbKampagne.SelectedIndex = -1;
                dialog.cbKampagne.Text = "Sommer";
                // With typed text no campaign is selected, and the import button stays disabled.
                Assert.False(dialog.btnImportieren.Enabled);
                dialog.btnOk.PerformClick();
            }
            // OK with text that matches no campaign stores "no selection" instead of the detailed
            // campaign the group had before.
            Assert.Equal(Kampagnenauswahl.KEINEAUSWAHL, gruppe.getSchnellkampagne());
        }

        [Fact]
        public void VALNENOTariffKeepsTheGroupsTariffWhenTextIsTyped()
        {
            fixture.NeuerKunde("VALNENO");
            Mitarbeitergruppe gruppe = new Mitarbeitergruppe();
            gruppe.setRententyp(Rententyp.DKAV);
            using (Berechnungsvorgaben dialog = new Berechnungsvorgaben(gruppe, false))
            {
                dialog.Show();
                // The index is cleared first, so the text set next is free text that selects no
                // tariff item.
                dialog.cbTarifauswahl.SelectedIndex = -1;
                dialog.cbTarifauswahl.Text = "Sommer";
                dialog.btnOk.PerformClick();
            }
            // The group still holds DKAV, so typed text does not replace its tariff.
            Assert.Equal(Rententyp.DKAV, gruppe.getRententyp());
        }
    }
}

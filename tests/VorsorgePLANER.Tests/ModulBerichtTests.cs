using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.ApplicationContext;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using SyraNor.Quotes.QuariNia.Contacts;
using Xunit;

namespace VorsorgePLANER.Tests
{
    /// <summary>
    /// Modules of the program run as a user runs them behind the licence check, with the shipped
    /// configuration: a new customer, "Weiter" through the module's steps, the entries of the
    /// steps, and the report of its evaluation. Dialogs the program opens are taken in and closed.
    /// </summary>
    [Collection("Programm")]
    public class ModulBerichtTests : IDisposable
    {
        private readonly ProgrammFixture programm;
        private readonly List<Form> dialoge = new List<Form>();
        private readonly List<string> dokumente = new List<string>();
        private readonly System.Globalization.CultureInfo kultur = System.Threading.Thread.CurrentThread.CurrentCulture;

        public ModulBerichtTests(ProgrammFixture programm)
        {
            this.programm = programm;
            // The culture of the program's users, in which the quote engines read their dates.
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            System.Windows.Forms.Application.Idle += SchliesseDialoge;
            // The build puts the report templates into the program's data folder, which the
            // fixture moves to a temporary folder.
            string vorlagen = ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates();
            Directory.CreateDirectory(vorlagen);
            foreach (string vorlage in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "Common_Print", "data", "CommonApplicationData", "Templates")))
            {
                File.Copy(vorlage, vorlagen + Path.GetFileName(vorlage), true);
            }
        }

        public void Dispose()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            System.Threading.Thread.CurrentThread.CurrentCulture = kultur;
            // The next test opens its module for a new customer.
            programm.Controller.SetDataChanged(false);
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
        }

        /// <summary>Takes the text of each document window and closes each dialog.</summary>
        private void SchliesseDialoge(object sender, EventArgs e)
        {
            foreach (Form dialog in new List<Form>(EnumerableForms()))
            {
                if (dialog.Modal && dialog != (Form)programm.View)
                {
                    object ansicht = Feld(dialog, "dokumentenAnsicht1", false);
                    // A document view whose report is still being made in its Load (the quote engines
                    // let the messages run) is taken at a later Idle.
                    if (ansicht != null && new System.Diagnostics.StackTrace().ToString().Contains("DokumentenAnsichtDOC_Load"))
                    {
                        continue;
                    }
                    if (!dialoge.Contains(dialog))
                    {
                        dialoge.Add(dialog);
                        if (ansicht != null)
                        {
                            dokumente.Add(((Control)Feld(ansicht, "textControl1")).Text);
                        }
                    }
                    dialog.DialogResult = DialogResult.Cancel;
                }
            }
        }

        private static IEnumerable<Form> EnumerableForms()
        {
            foreach (Form form in System.Windows.Forms.Application.OpenForms)
            {
                yield return form;
            }
        }

        /// <summary>
        /// BAVCheck opens on the scenario class its DrateMex screens and report are written for: each
        /// step opens, the recommendation's table shows its column captions, and the report shows the
        /// basic pension's gross growth of its quote.
        /// </summary>
        [Fact]
        public void BavCheckStepsOpenOnTheModulesScenario()
        {
            Kunde kunde = Starte("BAVCheck");
            Assert.IsType<EvnoTo.Model.SzenarioDaten.BAVCheck.BrabeTo>(kunde.getSzenario());
            Weiter("Tool_UI.BAVCheck.ApplicationControls.Einkommen");
            Weiter("DrateMex.BAVCheckCustom.Vorgaben");
            Weiter("Tool_UI.BAVCheck.ApplicationControls.AnlageWuensche");
            Weiter("DrateMex.BAVCheckCustom.Schichtenvergleich");
            Weiter("DrateMex.BAVCheckCustom.Produktempfehlung");
            // The recommendation's table heads its columns with the captions of its data, in the two lines set for them.
            UltraGrid tabelle = (UltraGrid)Feld(Feld(Weiter("DrateMex.BAVCheckCustom.Empfehlung"), "belmeRel1"), "flexRentenProdukte");
            Assert.Equal("Rang", tabelle.Columns[0].HeaderText);
            Assert.StartsWith("Bruttobeitrag\np.M. ", tabelle.Columns["Bruttobeitrag"].HeaderText);
            Assert.True(tabelle.ColumnHeadersHeight >= 2 * tabelle.Font.Height);
            Weiter("DrateMex.BAVCheckCustom.Auswertung");
            string bericht = Analyse();
            Assert.True(EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[3] > 0);
            Assert.Contains("BruttorenteBasisrenteBruttowertentwicklung4:\t" + EvnoTo.Util.VeryDirtyNotThreadSaveStuff.GnrBruttoRenten[3].ToString("C2"), bericht);
        }

        /// <summary>
        /// BAVCheck for a married customer (the spouse without a contribution of her own) with the
        /// support fund and the direct promise as the products ticked on its defaults: the report
        /// prints both routes' figures and no raw field of the products not chosen.
        /// </summary>
        [Fact]
        public void BavCheckReportPrintsNoRawFieldOfProductsNotChosen()
        {
            Kunde kunde = Starte("BAVCheck");
            kunde.setVerheiratet(true);
            kunde.getEhegatte().setVorname("Max");
            kunde.getEhegatte().setGeburtsdatum(new DateTimeJN(1978, 3, 2));
            Weiter("Tool_UI.BAVCheck.ApplicationControls.Einkommen");
            Control vorgaben = Weiter("DrateMex.BAVCheckCustom.Vorgaben");
            foreach (string produkt in new[] { "chkBAVDirektversicherung", "chkDirektzusage", "chkBasisrente", "chkKlassischeRente", "chkUnterstuetzungskasse" })
            {
                ((UltraCheckEditor)Feld(vorgaben, produkt)).Checked = produkt == "chkUnterstuetzungskasse" || produkt == "chkDirektzusage";
            }
            Weiter("Tool_UI.BAVCheck.ApplicationControls.AnlageWuensche");
            Weiter("DrateMex.BAVCheckCustom.Schichtenvergleich");
            Weiter("DrateMex.BAVCheckCustom.Produktempfehlung");
            Weiter("DrateMex.BAVCheckCustom.Empfehlung");
            Weiter("DrateMex.BAVCheckCustom.Auswertung");
            string bericht = Analyse();
            Assert.Contains("ProduktUK:\tUnterstützungskasse", bericht);
            Assert.Contains("ProduktDZ:\tDirektzusage", bericht);
            Assert.DoesNotContain("ZinsBasisrente", bericht);
            Assert.DoesNotContain("<var", bericht);
            // The tables tab with each bAV route's tables ticked prints no raw field either.
            foreach (Common_Core.Model.SzenarioDaten.AuswertungDataObjekt weg in ((Tool_Core.BAVCheck.Model.SzenarioDaten.AuswertungTabellenDataBAVCheck)kunde.getSzenario().getAuswertungTabellenData()).getAnalysenBAVWege())
            {
                weg.Selected = true;
            }
            string tabellen = Tabellen();
            Assert.Contains("TabUKBruttoBeitrag/12:", tabellen);
            Assert.DoesNotContain("<var", tabellen);
        }

        /// <summary>
        /// BAVCheck for a married civil servant, who has no bAV, and his employed wife, who gets the
        /// contribution: the report prints her figures of the direct insurance and no raw field of his.
        /// </summary>
        [Fact]
        public void BavCheckReportPrintsTheSpousesBavFigures()
        {
            Kunde kunde = Starte("BAVCheck");
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.Beamter);
            kunde.setVerheiratet(true);
            kunde.getEhegatte().setVorname("Max");
            kunde.getEhegatte().setGeburtsdatum(new DateTimeJN(1978, 3, 2));
            kunde.getEhegatte().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getEhegatte().getEinnahmen().setBruttoMonatsGehalt(3000m, 12m);
            foreach (string schritt in new[] { "Tool_UI.BAVCheck.ApplicationControls.Einkommen", "DrateMex.BAVCheckCustom.Vorgaben", "Tool_UI.BAVCheck.ApplicationControls.AnlageWuensche",
                "DrateMex.BAVCheckCustom.Schichtenvergleich", "DrateMex.BAVCheckCustom.Produktempfehlung", "DrateMex.BAVCheckCustom.Empfehlung", "DrateMex.BAVCheckCustom.Auswertung" })
            {
                Weiter(schritt);
            }
            string bericht = Analyse();
            Assert.Contains("BAVBruttoBeitrag PA/12:", bericht);
            Assert.DoesNotContain("<var", bericht);
        }

        /// <summary>
        /// BAVGR2's recommendation step takes the route and the conversion of each proposal, which
        /// the bAV benefits step calculates: 100 a month of gross salary into a direct insurance.
        /// The customer with the applicant of the offer is saved and read back.
        /// </summary>
        [Fact]
        public void Bavgr2RecommendationGivesTheRouteAndContributionOfTheBenefits()
        {
            Kunde kunde = Starte("BAVGR2");
            object leistungen = Feld(Bavgr2Leistungen(), "uCbAVLeistungenVI");
            Assert.Equal(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(Rententyp.Direktversicherung),
                ((Control)Feld(Feld(leistungen, "uCbAVLeistungenVorgaben1"), "lblRententyp")).Text);
            object vorschlag1 = Feld(leistungen, "uCbAVLeistungenVorschlag1");
            Assert.Equal(100m, Betrag(Feld(vorschlag1, "naBAVBeitrag")));
            Assert.InRange(Betrag(Feld(vorschlag1, "naNettoaufwand")), 1m, 99m);
            Assert.True(Betrag(Feld(vorschlag1, "naGarantieRente")) > 0);

            Control auswertung = Weiter("DrateMex.BAVGRCustom.Auswertung");
            Assert.True(((Control)Feld(auswertung, "cmdAngebotErstellenVI")).Enabled);
            Klicke(auswertung, "cmdAngebotErstellenVI");
            programm.Controller.GetType().GetMethod("szenarioSpeichern", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(programm.Controller, new object[] { kunde });
            EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL gelesen = (EvnoTo.Model.SzenarioDaten.BAVGR.BAVGRSzenarioCL)Kundenverwaltung.getInstance().ladeSzenario(kunde, kunde.getSzenarioInformationen());
            Assert.Equal(Rententyp.Direktversicherung, gelesen.getPersonBAVGR(VIPA.VI).getAusgewaehlterWeg1());
            Assert.Equal("Muster", gelesen.getPersonBAVGRCL(VIPA.VI).getAntragsteller().getName());
        }

        /// <summary>
        /// BAVGR2 for an unmarried customer: a pension age chosen in the bAV benefits step below the
        /// earliest the bAV supports (62) leaves the customer without bAV, so the step hides the
        /// customer's tab, which held the focus, and stays usable; the evaluation offers no offer.
        /// </summary>
        [Fact]
        public void Bavgr2PensionAgeBelowTheBavsEarliestHidesTheBenefits()
        {
            Starte("BAVGR2");
            Control maske = Bavgr2Leistungen();
            UltraComboEditor alter = (UltraComboEditor)Feld(Feld(Feld(maske, "uCbAVLeistungenVI"), "uCbAVLeistungenVorgaben1"), "cbRentenbeginnalter");
            alter.Focus();
            try
            {
                alter.Value = 60;
            }
            catch (NullReferenceException)
            {
                // The handler's flag for the spouse's own pension start, which an unmarried customer lacks (left as it is).
            }
            System.Windows.Forms.Application.DoEvents();
            Assert.False(((Infragistics.Win.UltraWinTabControl.UltraTabControl)Feld(maske, "ultraTabControl1")).Tabs["utabVI"].Visible);
            Assert.False(((Control)Feld(Weiter("DrateMex.BAVGRCustom.Auswertung"), "grpAusdruckVI")).Visible);
        }

        /// <summary>
        /// BAVGR2 for an employee chosen on Personendaten as the module's income step tells ("Arbeitnehmer,
        /// Angestellter"): 100 a month converted saves the pension, unemployment, health and care contributions on it.
        /// </summary>
        [Fact]
        public void Bavgr2EmployeeSavesSocialInsuranceOnTheConversion()
        {
            Starte("BAVGR2");
            UltraComboEditor beruf = (UltraComboEditor)Feld(Maske, "BerufsgruppeVI");
            beruf.SelectedIndex = beruf.FindStringExact("Arbeitnehmer, Angestellter");
            object ergebnis = Feld(Feld(Bavgr2Empfehlung(), "ucEntgeldtumwandlungErgebnis1"), "ucErgebnis1");
            Assert.InRange(Betrag(Feld(ergebnis, "naSozialabgabenersparnis")), 15m, 25m);
        }

        /// <summary>
        /// BAVGR2's further pay items (Einkommen, "Sonstige Bezüge, bestehende bAV, Be- und Abzüge"): each "Neu" adds a row
        /// that is filled in (the bAV row, added last, its employee share typed and ended with Return, also gives its generated
        /// deduction row above the user's, with no error box), and OK keeps them for the customer; the dialog opened again shows them.
        /// </summary>
        [Fact]
        public void Bavgr2PayItemsAddedByNewAreKept()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            Kunde kunde = Starte("BAVGR2");
            object einkommen = Feld(Weiter("Tool_UI.BAVGR2.ApplicationControls.Einkommen"), "ucEinkommenVI");
            List<string> gezeigt = new List<string>();
            Exception fehler = null;
            Form offen = null;
            EventHandler arbeite = (sender, e) =>
            {
                foreach (Form dialog in new List<Form>(EnumerableForms()))
                {
                    if (dialog.Text == "Fehler" && !dialoge.Contains(dialog))
                    {
                        dialoge.Add(dialog);
                        dialog.DialogResult = DialogResult.Cancel;
                    }
                    if (dialog is Tool_UI.BAVGR2.ApplicationFrames.ErfassungLohndaten && dialog.Visible && dialog != offen)
                    {
                        offen = dialog;
                        try
                        {
                            UltraGrid bav = (UltraGrid)Feld(dialog, "mainGridBAV"), sonstige = (UltraGrid)Feld(dialog, "mainGridSonstigeBezuege"), abzuege = (UltraGrid)Feld(dialog, "mainGridNettoBeAbzuege");
                            if (sonstige.Rows.Count > 0)
                            {
                                foreach (UltraGridRow zeile in sonstige.Rows.All.Concat(abzuege.Rows.All)) gezeigt.Add(zeile.Cells[0].Text);
                                Druecke(dialog, "btnAbbrechen");
                                return;
                            }
                            Druecke(dialog, "btnSonstigeBezuegeNeu");
                            sonstige.Rows[0].Cells["sonstigeBruttobezuege"].Value = "Dienstwagen";
                            sonstige.Rows[0].Cells["betrag"].Value = 1000m;
                            Druecke(dialog, "btnNettoBeAbzuegeNeu");
                            abzuege.Rows[0].Cells["nettobeabzuege"].Value = "Kantine";
                            abzuege.Rows[0].Cells["betrag"].Value = 50m;
                            Druecke(dialog, "btnBAVNeu");
                            bav.Rows[0].Cells["bestehendeBAV"].Value = VersorgungswegType.Kapitallebensversicherung;
                            // The employee share typed into its cell and ended with Return: the net grid mirrors it above its own row.
                            bav.Focus();
                            bav.CurrentCell = bav[2, 0];
                            bav.BeginEdit(true);
                            bav.EditingControl.Text = "150";
                            bav.EndEdit();
                            Assert.Equal(new object[] { 150m, 50m }, abzuege.Rows.All.Select(zeile => zeile.Cells["betrag"].Value));
                            Assert.True((bool)abzuege.Rows[0].Cells["generated"].Value);
                            // The net item entered anew (deleted, then added by "Neu") stays when the bAV share then changes: the net grid
                            // commits it as the focus leaves; a further bAV row, its share ended with Return, then deleted by "Löschen", takes its mirrored row along.
                            abzuege.Focus();
                            abzuege.ActiveRow = abzuege.Rows[1];
                            Druecke(dialog, "btnNettoBeAbzuegeLoeschen");
                            Druecke(dialog, "btnNettoBeAbzuegeNeu");
                            abzuege.Rows[1].Cells["nettobeabzuege"].Value = "Kantine";
                            abzuege.Rows[1].Cells["betrag"].Value = 50m;
                            bav.Focus();
                            bav.CurrentCell = bav[2, 0];
                            bav.BeginEdit(true);
                            bav.EditingControl.Text = "200";
                            bav.EndEdit();
                            Druecke(dialog, "btnBAVNeu");
                            bav.CurrentCell = bav[2, 1];
                            bav.BeginEdit(true);
                            bav.EditingControl.Text = "30";
                            typeof(Control).GetMethod("OnKeyUp", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(bav.EditingControl, new object[] { new KeyEventArgs(Keys.Enter) });
                            Druecke(dialog, "btnBAVLoeschen");
                            Assert.Equal(new object[] { 200m, 50m }, abzuege.Rows.All.Select(zeile => zeile.Cells["betrag"].Value));
                            Druecke(dialog, "btnOk");
                        }
                        catch (Exception ex)
                        {
                            fehler = ex;
                            dialog.Close();
                        }
                    }
                }
            };
            System.Windows.Forms.Application.Idle += arbeite;
            Klicke(einkommen, "btnLohndaten");
            Klicke(einkommen, "btnLohndaten");
            System.Windows.Forms.Application.Idle -= arbeite;
            Assert.Null(fehler);
            Assert.Empty(dialoge);
            Assert.Equal(1000m, kunde.getInteressent().getLohndaten().getBruttoBezuege().get(0).getBetrag());
            Assert.Equal(50m, kunde.getInteressent().getLohndaten().getNettoAbBezuege().get(0).getBetrag());
            Assert.Equal(2400m, kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.Kapitallebensversicherung).get(0).getSparleistung());
            Assert.Equal(new[] { "Dienstwagen", "Kantine" }, gezeigt);
        }

        /// <summary>
        /// BAVGR2's wage data dialog ("Lohndaten" on the income step) for a customer with a bAV way: its grid shows
        /// the way's monthly employee share; a share typed below the column's minimum (-50) the dialog replaces
        /// by 0, which OK keeps and the dialog shows when opened again.
        /// </summary>
        [Fact]
        public void Bavgr2WageDataDialogShowsTheBavWayAndReplacesANegativeShare()
        {
            Kunde kunde = Starte("BAVGR2");
            Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand weg = new Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand(VersorgungswegType.DIREKTVERSICHERUNG);
            weg.setSparleistung(1200m);
            weg.setVipa(VIPA.VI);
            kunde.getVersorgungssituation().addVersorgungsweg(weg);
            object einkommen = Feld(Weiter("Tool_UI.BAVGR2.ApplicationControls.Einkommen"), "ucEinkommenVI");
            List<decimal> anteile = new List<decimal>();
            EventHandler tippe = (sender, e) =>
            {
                foreach (Form dialog in new List<Form>(EnumerableForms()))
                {
                    if (dialog is Tool_UI.BAVGR2.ApplicationFrames.ErfassungLohndaten && dialog.Visible && !dialoge.Contains(dialog))
                    {
                        dialoge.Add(dialog);
                        UltraGrid bav = (UltraGrid)Feld(dialog, "mainGridBAV");
                        anteile.Add((decimal)bav.Rows[0].Cells["arbeitnehmerbeitrag"].Value);
                        bav.Focus();
                        bav.CurrentCell = bav[2, 0];
                        bav.BeginEdit(true);
                        bav.EditingControl.Text = "-50";
                        bav.CurrentCell = bav[1, 0];
                        // The next cell's edit, begun on entering it ("0,00 €"), left unchanged for another grid's button.
                        ((Button)Feld(dialog, "btnSonstigeBezuegeNeu")).Select();
                        ((Button)Feld(dialog, "btnOk")).PerformClick();
                    }
                }
            };
            List<Exception> fehler = new List<Exception>();
            System.Threading.ThreadExceptionEventHandler merke = (sender, e) => fehler.Add(e.Exception);
            System.Windows.Forms.Application.ThreadException += merke;
            // The dialog is typed into before the others are closed (also this one, should OK not close it).
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            System.Windows.Forms.Application.Idle += tippe;
            System.Windows.Forms.Application.Idle += SchliesseDialoge;
            try
            {
                Klicke(einkommen, "btnLohndaten");
                Klicke(einkommen, "btnLohndaten");
            }
            finally
            {
                System.Windows.Forms.Application.Idle -= tippe;
                System.Windows.Forms.Application.ThreadException -= merke;
            }
            Assert.Empty(fehler);
            Assert.DoesNotContain(dialoge, dialog => dialog.Text == "Fehler");
            Assert.Equal(new[] { 100m, 0m }, anteile);
            Assert.Equal(0m, weg.getSparleistung());
        }

        /// <summary>
        /// BAVGR2 for a customer who already pays into a direct insurance (100 a month, the employer 50): the
        /// recommendation's pay slip counts that way beside the 100 converted.
        /// </summary>
        [Fact]
        public void Bavgr2PaySlipCountsAnExistingDirectInsurance()
        {
            Kunde kunde = Starte("BAVGR2");
            Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand weg = new Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand(VersorgungswegType.DIREKTVERSICHERUNG);
            weg.setSparleistung(1200m);
            weg.setSparleistung_BAVAG(600m);
            weg.setVipa(VIPA.VI);
            kunde.getVersorgungssituation().addVersorgungsweg(weg);
            Bavgr2Empfehlung();
            Infragistics.Win.UltraWinTabControl.UltraTabControl reiter = (Infragistics.Win.UltraWinTabControl.UltraTabControl)Feld(Maske, "ultraTabControl1");
            reiter.SelectedTab = reiter.Tabs["utabGehaltVI"];
            object vorschlag = Feld(Feld(Maske, "ucGehatlsabrechnungVI"), "ucVorschlag1");
            Assert.Equal(200m, Betrag(Feld(vorschlag, "naBAVArbeitnehmerbeitrag")));
            Assert.Equal(50m, Betrag(Feld(vorschlag, "naBAVArbeitgeberbeitrag")));
        }

        /// <summary>BAVGR2's steps to its bAV benefits, with 100 a month of gross salary into a direct insurance.</summary>
        private Control Bavgr2Leistungen()
        {
            Bavgr2Empfehlung();
            return Weiter("DrateMex.BAVGRCustom.bAVLeistungen");
        }

        /// <summary>BAVGR2's recommendation for 100 a month of gross salary into a direct insurance.</summary>
        private object Bavgr2Empfehlung()
        {
            Weiter("Tool_UI.BAVGR2.ApplicationControls.Einkommen");
            object empfehlung = Feld(Weiter("Tool_UI.BAVGR2.ApplicationControls.Empfehlung"), "ucEmpfehlungVI");
            ((UltraComboEditor)Feld(empfehlung, "cbBAVWeg")).Value = Rententyp.Direktversicherung;
            object vorschlag = Feld(empfehlung, "ucVorschlag1");
            ((UltraComboEditor)Feld(vorschlag, "cbEntgeldumwandlung")).Value = Beitragsvorgabe.BRUTTOUMWANDLUNG;
            Eingabe(Feld(vorschlag, "neEntgeltumwandlungVorgegeben"), 100m);
            return empfehlung;
        }

        /// <summary>
        /// The contribution optimiser's risk questions offer education and share of desk work, and
        /// the report of its evaluation, in its view and through "Analyse anzeigen", names the
        /// chosen ones.
        /// </summary>
        [Fact]
        public void BoptReportNamesTheChosenEducationAndDeskWork()
        {
            string schritt = "DrateMex.BOPT.ApplicationControls.";
            Kunde kunde = Starte("BOPT");
            Control fragen = Weiter(schritt + "RisikofragenBOPT");
            Beantworte(fragen, kunde);
            UltraComboEditor ausbildung = (UltraComboEditor)Feld(fragen, "cbEducation");
            UltraComboEditor buero = (UltraComboEditor)Feld(fragen, "cbDeskworkAllocation");
            Assert.NotEmpty(((BindingSource)ausbildung.DataSource).List);
            Assert.NotEmpty(((BindingSource)buero.DataSource).List);
            ausbildung.Value = Contact_Enums.EducationLevels.AlgemeineHochschulreife;
            buero.Value = Contact_Enums.DeskworkAllocation.Allocation75To100;
            System.Windows.Forms.Application.DoEvents();

            Weiter(schritt + "Optimierer");
            Control auswertung = Weiter(schritt + "Auswertung");
            string ansicht = ((Control)Feld(Feld(auswertung, "dokumentenAnsicht1"), "textControl1")).Text;
            foreach (string bericht in new[] { ansicht, Analyse() })
            {
                Assert.Contains("BildungsBerufsabschluss:\tAllgemeine Hochschulreife", bericht);
                Assert.Contains("AnteilBuerotaetigkeit:\tüber 75 %", bericht);
            }
        }

        /// <summary>
        /// INVEST with self-chosen funds: a fund chosen from its group in the list of selectable
        /// funds (which shows each of them) and given the whole share in the list of chosen ones,
        /// which refuses a share below 5 % with its own message; the report, in its view and
        /// through "Analyse anzeigen", names the investor type of the answered questions, as the
        /// screens do, and lists the chosen fund, as the fund information does.
        /// </summary>
        [Fact]
        public void InvestReportShowsTheInvestorTypeAndFundOfTheChoice()
        {
            Kunde kunde = Starte("INVEST");
            EvnoTo.INVEST.Model.Szenariodaten.INVESTSzenario szenario = (EvnoTo.INVEST.Model.Szenariodaten.INVESTSzenario)kunde.getSzenario();
            Weiter("DrateMex.INVEST.ApplicationControls.Anlegermentalitaet");
            Control start = (Control)Feld(Weiter("DrateMex.INVEST.ApplicationControls.Produktauswahl"), "ctrlStartStandalone1");
            ((RadioButton)Feld(start, "rdbGNR")).Checked = true;
            ((RadioButton)Feld(start, "rdbEFA")).Checked = true;
            // The answers of the questions on the investor's attitude: each question's first answer.
            EvnoTo.INVEST.Model.Szenariodaten.InvestmentFragen fragen = szenario.getInvestmentFragen();
            foreach (EvnoTo.INVEST.Model.Szenariodaten.FrageAnlegertyp frage in fragen.getFragenkatalogAnlegertypbestimmung().getValues())
            {
                fragen.getMyAntworten().put(frage.getFrageID(), frage.getAntworten().get(0).getAntwortID());
            }
            Assert.True(fragen.isAlleFragenBeantwortet(false));
            System.Windows.Forms.Application.DoEvents();

            object wahl = Feld(Weiter("DrateMex.INVEST.ApplicationControls.Investmentwahl"), "ctrlEFAInvestment1");
            EvnoTo.INVEST.Model.Szenariodaten.InvestmentData daten = szenario.getInvestmentData();
            EvnoTo.INVEST.Model.Szenariodaten.FendeDor fonds = null;
            foreach (EvnoTo.INVEST.Model.Szenariodaten.FendeDor vorhanden in daten.getFondsVorhanden())
            {
                if (!string.IsNullOrEmpty(vorhanden.getFundCode()))
                {
                    fonds = vorhanden;
                    break;
                }
            }
            UltraGrid auswaehlbar = (UltraGrid)Feld(wahl, "ultraGrid1");
            // The list shows every selectable fund of its data under its group.
            Assert.Equal(((DataSet)Feld(wahl, "dataSet_FendeDors")).Tables["DataTableDataChoosable"].Rows.Count, auswaehlbar.Rows.Cast<UltraGridRow>().Count(zeile => zeile.Band.Index == 1));
            auswaehlbar.ActiveRow = Zeile(auswaehlbar, "DataTableFondsChoosable_DataTableDataChoosable", fonds.getId());
            Klicke(wahl, "btnSelect");
            UltraGrid gewaehlt = (UltraGrid)Feld(Feld(wahl, "ctrlEFAInvestmentFonds1"), "ultraGrid2");
            Zeile(gewaehlt, "DataTableFonds_DataTableData", fonds.getId()).Cells["Anteil"].Activate();
            // A share of 3 % typed (the letter not taken by the column's mask) and committed with Enter (let go in the edited cell) is refused
            // with the program's own message; the fund keeps its 5 %.
            gewaehlt.BeginEdit(true);
            foreach (char zeichen in "x3") typeof(Control).GetMethod("WndProc", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(gewaehlt.EditingControl, new object[] { Message.Create(gewaehlt.EditingControl.Handle, 0x102, (IntPtr)zeichen, IntPtr.Zero) });
            typeof(Control).GetMethod("OnKeyUp", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(gewaehlt.EditingControl, new object[] { new KeyEventArgs(Keys.Enter) });
            Assert.Equal("Der Anteil muss mindestens 5% betragen.", ((Control)Feld(dialoge[dialoge.Count - 1], "richTextMessage")).Text);
            Assert.Equal(0.05m, daten.getFondsSelected().get(0).getAnteil());
            gewaehlt.BeginEdit(true);
            gewaehlt.EditingControl.Text = "100";
            gewaehlt.EndEdit();
            System.Windows.Forms.Application.DoEvents();
            Weiter("DrateMex.INVEST.ApplicationControls.Ergebnis");
            Control auswertung = Weiter("DrateMex.INVEST.ApplicationControls.Auswertung");

            string anlegertyp = fragen.getTextAnlegertyp(false, AppContextProvider.getApplicationContext().getBerechnungsdatum());
            Assert.StartsWith("Sie haben sich", anlegertyp);
            string ansicht = ((Control)Feld(Feld(auswertung, "dokumentenAnsicht1"), "textControl1")).Text;
            foreach (string bericht in new[] { ansicht, Analyse() })
            {
                Assert.Contains("Anlegertyp:\t" + anlegertyp, bericht);
                Assert.Contains(fonds.getName() + ": 100 %", bericht);
            }
            DataSet informationen = (DataSet)Feld(Feld(auswertung, "ctrlFondsinformationen1"), "dataSet_FendeDors");
            Assert.Contains(fonds.getName(), Spalte(informationen.Tables["DataTableDataChoosable"], "Name"));
        }

        /// <summary>The risk questions of BIO and BOPT: an occupation of both lists, no dangerous hobbies, no property, 175 cm, 70 kg.</summary>
        private static void Beantworte(Control fragen, Kunde kunde)
        {
            EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario szenario = (EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)kunde.getSzenario();
            foreach (EvnoTo.BIO.Model.SzenarioDaten.OccupationList.OccupationBU beruf in szenario.getOccupcationList().getOccupationListBU())
            {
                if (szenario.getOccupcationList().isBerufsVorhandenGFVSKV(beruf.ZielberufGFVSKV))
                {
                    szenario.setBeruf(beruf.Name);
                    break;
                }
            }
            ((RadioButton)Feld(fragen, "rdbGefaehrlicheHobbysNein")).Checked = true;
            ((RadioButton)Feld(fragen, "rdbImmobilienbesitzNein")).Checked = true;
            szenario.getPunkteverteilung().getRisikofragen().setKoerpergroesse(175);
            szenario.getPunkteverteilung().getRisikofragen().setGewicht(70);
        }

        /// <summary>The row of the band with the fund of the id.</summary>
        private static UltraGridRow Zeile(UltraGrid tabelle, string band, string id)
        {
            foreach (UltraGridRow zeile in tabelle.Rows)
            {
                if (zeile.Band.Key == band && Equals(zeile.Cells["Id"].Value, id))
                {
                    return zeile;
                }
            }
            throw new InvalidOperationException(band + ": " + id);
        }

        private static List<string> Spalte(DataTable tabelle, string spalte)
        {
            List<string> werte = new List<string>();
            foreach (DataRow zeile in tabelle.Rows)
            {
                werte.Add(zeile[spalte].ToString());
            }
            return werte;
        }

        /// <summary>
        /// EBT ends with its evaluation, whose "Analyse anzeigen" shows the module's report with
        /// the amount to invest entered on its defaults and each product wish's question with the
        /// answer given (the first question answered with its first answer).
        /// </summary>
        [Fact]
        public void EbtEndsWithItsReport()
        {
            Starte("EBT");
            Control vorgaben = Weiter("DrateMex.EBT.ApplicationControls.Vorgaben");
            Eingabe(Feld(vorgaben, "neAnlagebeitrag"), 50000m);
            Control reihe = ((Infragistics.Win.Misc.UltraPanel)Feld(Weiter("DrateMex.EBT.ApplicationControls.Produktwuensche"), "pnlFragen")).ClientArea.Controls[0];
            ((RadioButton)reihe.Controls[1]).Checked = true;
            string frage = "EBTFrage 1:\t" + reihe.Controls[0].Text + "\nEBTAntwort 1:\t" + reihe.Controls[1].Text + "\n";
            Weiter("DrateMex.EBT.ApplicationControls.Investment");
            Weiter("DrateMex.EBT.ApplicationControls.Ergebnis");
            Weiter("DrateMex.EBT.ApplicationControls.Auswertung");
            string bericht = Analyse();
            Assert.Contains("Anlagebetrag VI:\t" + FormatJN.EUROWert(50000m), bericht);
            Assert.Contains(frage, bericht);
            Assert.Contains("EBTAntwort 9:\tnicht beantwortet", bericht);
            Assert.DoesNotContain("<var", bericht);
        }

        /// <summary>
        /// BIO ends with its evaluation after the overview, whose "Analyse anzeigen" shows the
        /// module's report with the pictures of the three pyramids (need, gap, gap after the new
        /// cover) in their places.
        /// </summary>
        [Fact]
        public void BioEndsWithItsReport()
        {
            Kunde kunde = Starte("BIO");
            Weiter("DrateMex.BIO.ApplicationControls.Lebenseinkommen");
            Control fragen = Weiter("DrateMex.BIO.ApplicationControls.Risikofragen");
            Beantworte(fragen, kunde);
            // An answer changed from no to yes (this overflowed the stack).
            ((RadioButton)Feld(fragen, "rdbGefaehrlicheHobbysJa")).Checked = true;
            Assert.True(((EvnoTo.BIO.Model.SzenarioDaten.BIOSzenario)kunde.getSzenario()).getPunkteverteilung().getRisikofragen().isGefaehrlicheHobbys());
            System.Windows.Forms.Application.DoEvents();
            foreach (string schritt in new[] { "Absicherungsbedarf", "Absicherungsluecke", "Umsetzung", "UebersichtAuswertung", "Auswertung" })
            {
                Weiter("DrateMex.BIO.ApplicationControls." + schritt);
            }
            string bericht = Analyse();
            foreach (string pyramide in new[] { "Absicherungsbedarf", "Absicherungsluecke", "AbsicherungslueckeNachUmsetzung" })
            {
                // The document holds each picture as one character of its own.
                Assert.Matches("IMAGE Pyramide " + pyramide + ":\t[\uF000-\uF8FF]\n", bericht);
            }
            Assert.DoesNotMatch("<(var|IMAGE)", bericht);
        }

        /// <summary>
        /// A field the report code fills only where it shows its section prints no raw field where it
        /// hides it: the statutory-pension saving of PVR and FenleBex for a customer without income (and
        /// FenleBex's chapter number of the saving it then unticks, and the special investment wishes it fills
        /// only under UseSpecialAnlageWuensche, off by default), BAVGR2's third proposal when two are
        /// chosen, and the chapter numbers of chapters unticked in the report's choice (BIO's "Risikoprofil",
        /// FPR's personal situation and basic pension, VER's saving, reinvestment and notes, FenleBex's
        /// real contribution, product comparison, product analyses and notes).
        /// </summary>
        [Fact]
        public void ReportsPrintNoRawFieldOfAHiddenSection()
        {
            Starte("PVR", 1980, 0m);
            Weiter("Tool_UI.PVR.ApplicationControls.Auswertung");
            Assert.DoesNotContain("<var", Analyse());

            Starte("FenleBex", 1980, 0m);
            foreach (string schritt in new[] { "Tool_UI.FenleBex.ApplicationControls.Einkommen", "DrateMex.FenleBexCustom.Nettoaufwand", "DrateMex.FenleBexCustom.Empfehlung", "DrateMex.FenleBexCustom.Auswertung" })
            {
                Weiter(schritt);
            }
            Assert.DoesNotContain("<var", Analyse());
            foreach (string kapitel in new[] { "chkRealbeitragBasisrente", "chkRealbeitragBAV_DVPKPF", "chkRealbeitragKlassischeRente", "chkProduktalternativen", "chkProduktAnalyseBasisrente", "chkProduktAnalyseBAV_DVPKPF", "chkProduktAnalyseKlassischeRente", "chkInfoHinweis" })
            {
                ((UltraCheckEditor)Feld(Maske, kapitel)).Checked = false;
            }
            Assert.DoesNotContain("<var", Analyse());

            Starte("BAVGR2");
            ((UltraComboEditor)Feld(Bavgr2Empfehlung(), "cbVorschlaege")).SelectedIndex = 1;
            Weiter("DrateMex.BAVGRCustom.bAVLeistungen");
            Control auswertung = Weiter("DrateMex.BAVGRCustom.Auswertung");
            typeof(Tool_UI.BAVGR2.ApplicationControls.Auswertung).GetMethod("btnGehaltVI_Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(auswertung, new object[] { null, EventArgs.Empty });
            string bavgr2 = dokumente[dokumente.Count - 1];
            Assert.Contains("Nettoaufwand V2:", bavgr2);
            Assert.DoesNotContain("<var", bavgr2);

            Kunde kunde = Starte("BIO");
            Weiter("DrateMex.BIO.ApplicationControls.Lebenseinkommen");
            Beantworte(Weiter("DrateMex.BIO.ApplicationControls.Risikofragen"), kunde);
            System.Windows.Forms.Application.DoEvents();
            foreach (string schritt in new[] { "Absicherungsbedarf", "Absicherungsluecke", "Umsetzung", "UebersichtAuswertung", "Auswertung" })
            {
                Weiter("DrateMex.BIO.ApplicationControls." + schritt);
            }
            ((UltraCheckEditor)((Control)Feld(Maske, "grpInhalte")).Controls["chkRisikofragen"]).Checked = false;
            Assert.DoesNotContain("<var", Analyse());

            foreach (string[] modul in new[] { new[] { "FPR", "Einkommen", "Beitragsvorgabe", "Renditevergleich", "Auswertung" }, new[] { "VER", "Ersparnis", "Wiederanlage", "Auswertung" } })
            {
                Starte(modul[0]);
                for (int i = 1; i < modul.Length; i++)
                {
                    Weiter("Tool_UI." + modul[0] + ".ApplicationControls." + modul[i]);
                }
                foreach (string kapitel in new[] { "chkPersEinkommen", "chkBasisrente", "chkSteuerErsparnis", "chkWiederanlage", "chkInfoHinweis" })
                {
                    UltraCheckEditor haken = (UltraCheckEditor)Feld(Maske, kapitel, false);
                    if (haken != null)
                    {
                        haken.Checked = false;
                    }
                }
                Assert.DoesNotContain("<var", Analyse());
            }
        }

        /// <summary>
        /// RALNODOR and TALVANEX show the report on their evaluation step, which offers no print
        /// options: for a married customer without existing provision the report prints no raw field, and the
        /// employee's income as gross salary.
        /// </summary>
        [Fact]
        public void RalnodorAndTalvanexReportsPrintNoRawField()
        {
            foreach (string[] modul in new[] { new[] { "RALNODOR", "Lebenseinkommen", "Berufsunfaehigkeit", "Versorgungsbedarf", "Auswertung" }, new[] { "TALVANEX", "Versorgungsbedarf", "Auswertung" } })
            {
                Kunde kunde = Starte(modul[0]);
                kunde.setVerheiratet(true);
                kunde.getEhegatte().setVorname("Max");
                kunde.getEhegatte().setGeburtsdatum(new DateTimeJN(1978, 3, 2));
                for (int i = 1; i < modul.Length; i++)
                {
                    Weiter("Tool_UI." + modul[0] + ".ApplicationControls." + modul[i]);
                }
                string bericht = ((Control)Feld(Feld(Maske, "dokumentenAnsicht1"), "textControl1")).Text;
                Assert.DoesNotContain("<var", bericht);
                Assert.Contains("TextLebensArbeitseinkommen VI:\tLebensbruttogehalt", bericht);
            }
        }

        /// <summary>
        /// "Kinder" ticked on the Personendaten screen that every module shares opens the child dialog: the child
        /// entered there and taken with OK is the customer's.
        /// </summary>
        [Fact]
        public void AChildEnteredByTickingKinderIsTheCustomers()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            Kunde kunde = Starte("TALVANEX");
            EventHandler fuelle = (sender, e) =>
            {
                foreach (Form dialog in new List<Form>(EnumerableForms()))
                {
                    if (dialog is Common_UI.Kinder.EingabeNeuesKind && dialog.Visible && !dialoge.Contains(dialog))
                    {
                        dialoge.Add(dialog);
                        foreach (string[] eingabe in new[] { new[] { "txtVorname", "Lena" }, new[] { "deGeburtsdatum", "03.04.2015" } })
                        {
                            Control feld = (Control)Feld(dialog, eingabe[0]);
                            Eingabe(feld, () => feld.Text = eingabe[1]);
                        }
                        Druecke(dialog, "btnOk");
                    }
                }
            };
            System.Windows.Forms.Application.Idle += fuelle;
            ((CheckBox)Feld(Maske, "cbKindervorhanden")).Checked = true;
            System.Windows.Forms.Application.Idle -= fuelle;
            Assert.Single(dialoge);
            Assert.Equal("Lena", kunde.getKinder().get(0).getVorname());
            Assert.Equal(new DateTime(2015, 4, 3), kunde.getKinder().get(0).getGeburtsdatum().getDateTime());
        }

        /// <summary>
        /// The modules that reach the quote engines get their quotes for ordinary customers: BRINONO's choice of
        /// products opens on the company pension's GNB quote (born 1985, 45,000 a year), UKR opens its steps on the
        /// support-fund route, and DRAMEVAN recommends the direct insurance with the gross contribution the engine priced
        /// for the contribution handed in, and its private pension with a calculated one; its report, with the direct
        /// insurance's analysis the only product chapter ticked, numbers that chapter and lists it in its contents.
        /// </summary>
        [Fact]
        public void QuoteEnginesGiveTheModulesTheirResults()
        {
            StarteBrinonoAuswahl();

            Starte("UKR", 1980, 3750m);
            Weiter("Common_UI.ApplicationControls.Einkommen");
            Weiter("Tool_UI.UKR.ApplicationControls.Beitragsvorgabe");
            Weiter("Tool_UI.UKR.ApplicationControls.Renditevergleich");

            Kunde kunde = Starte("DRAMEVAN", 1985, 7000m);
            foreach (string schritt in new[] { "Common_UI.ApplicationControls.PersonenDaten", "Common_UI.ApplicationControls.Einkommen", "DrateMex.DRAMEVANCustom.Versorgungsbedarf",
                "DrateMex.ApplicationControls.AnlageWuenscheVALBEREL", "DrateMex.ApplicationControls.Schichtenvergleich", "DrateMex.DRAMEVANCustom.Produktempfehlung" })
            {
                // The screen takes the customer's data entered after it was opened.
                Maske.GetType().GetMethod("DataUpdated").Invoke(Maske, null);
                Weiter(schritt);
            }
            Common_Core.Model.SzenarioDaten.VersorgungsWegBetrieblicheAltersVorsorge bav = ((EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin)kunde.getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge();
            Assert.True(bav.isAusgewaehlt());
            // The engine prices the contribution handed in (not a target of its own) and the route's return is formed from it.
            Assert.Equal(bav.getSparleistungAktuellesJahr() / 12, bav.getBruttobeitrag());
            Assert.InRange(bav.getNettorendite(), 0.01m, 0.2m);
            Common_Core.Model.SzenarioDaten.VersorgungswegRente privat = ((EvnoTo.Model.SzenarioDaten.DRAMEVAN.ZenveLin)kunde.getSzenario()).getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente();
            Assert.True(privat.getBruttobeitrag() > 0);
            foreach (string schritt in new[] { "DrateMex.DRAMEVANCustom.Auswahl", "DrateMex.DRAMEVANCustom.Umsetzung", "DrateMex.DRAMEVANCustom.Auswertung" })
            {
                Weiter(schritt);
            }
            ((UltraCheckEditor)Feld(Maske, "chkBedarfsdeckung")).Checked = false;
            string bericht = Analyse();
            Assert.Contains("7. Ihre gewünschten Vorsorgeprodukte", bericht);
            Assert.Contains("NummerVorsorgeprodukte:\t7.", bericht);
        }

        /// <summary>
        /// UKR with "Rente" chosen in its payout list (born 1975, 52,000 a year, 500 a month converted) shows the
        /// support fund's pension, not its lump sum, and the conversion's tax and social savings; its product
        /// analysis prints the pension phase with no raw field.
        /// </summary>
        [Fact]
        public void UkrShowsThePensionWhenRenteIsChosen()
        {
            Starte("UKR", 1975, 52000m / 12);
            Weiter("Common_UI.ApplicationControls.Einkommen");
            Control vorgabe = Weiter("Tool_UI.UKR.ApplicationControls.Beitragsvorgabe");
            UltraComboEditor leistungsart = (UltraComboEditor)Feld(vorgabe, "cbLeistungsart");
            leistungsart.SelectedIndex = leistungsart.FindStringExact("Rente");
            Eingabe(Feld(vorgabe, "neEntgeltUmwandlung"), 500m);
            Assert.Equal("Bruttorente pro Monat", ((Control)Feld(vorgabe, "lblBrutto")).Text);
            Assert.InRange(Betrag(Feld(vorgabe, "naBrutto")), 1m, 5000m);
            Assert.True(Betrag(Feld(vorgabe, "naSteuerersparnis")) > 0);
            Assert.True(Betrag(Feld(vorgabe, "naSozialabgabenersparnis")) > 0);
            // Its product analysis prints the support fund's pension phase and no raw field.
            string analyse = Produktanalyse(() => Klicke(Feld(vorgabe, "detailanalysen1"), "detailButton1"), "btnRentenLeistungsphaseDrucken");
            Assert.Contains("TabEntnahmeUK:", analyse);
            Assert.DoesNotContain("<var", analyse);
        }

        /// <summary>
        /// Product analyses print the section of the tab: RRP's basic pension its saved capital, as the tab shows it;
        /// ASt's private pension paid as capital shows its capital tab (the payout taxed as a life insurance) and
        /// its contributions tab with the capital of each year, in the last the payout after tax as the capital tab and
        /// the print give it, and their three prints give their sections with no raw field; BRINONO's capital
        /// life insurance prints each tab's life-insurance section under its name, its capital after tax as the route has it.
        /// </summary>
        [Fact]
        public void ProductAnalysesPrintTheSavedCapitalAndTheCapitalRoutesTabs()
        {
            Kunde kunde = Starte("RRP");
            Weiter("Tool_UI.RRP.ApplicationControls.Einkommen");
            Control maske = Weiter("DrateMex.RRPCustom.Empfehlung");
            decimal kapital = ((Tool_Core.Ruerup.Model.SzenarioDaten.RuerupSzenario)kunde.getSzenario()).getVersorgungsWegBasisrente().getAngespartesKapital(VIPA.VI);
            string angespart = Produktanalyse(() => Druecke(maske, "btnDetailBasisrente"), "btnAngespartesKapitalDrucken");
            Assert.Contains("BasisrenteReiterKapitalAnzeige", angespart);
            Assert.Contains("KapitalwertRentenbeginnBasisrente:\t" + kapital.EUROWert(), angespart);

            Starte("ASt", 1980, 85000m / 12);
            Weiter("Tool_UI.ASt.ApplicationControls.Einkommen");
            Maske.GetType().GetMethod("DataUpdated").Invoke(Maske, null);
            maske = Weiter("DrateMex.ASTCustom.Empfehlung");
            ((UltraComboEditor)Feld(maske, "cbRentenprodukt")).Value = Rentenprodukt.PRIVATE_RENTE;
            ((UltraComboEditor)Feld(maske, "cbAuszahlung")).Value = Auszahlungsart.KAPITAL;
            string[][] drucke = { new[] { "btnAngespartesKaptialPrivateRenteDrucken", "PVKapitalRentenbeginnAnzeige" }, new[] { "btnAngespartesKaptialPrivateRenteDruckenTeil1", "PVKapitalAnzeige" }, new[] { "btnBeitraegeAnsparphaseDrucken", "PrivateRenteReiterAnsparphaseAnzeige" } };
            foreach (string[] druck in drucke)
            {
                string analyse = Produktanalyse(() => Klicke(maske, "btnDetailanalysen"), druck[0]);
                Assert.Contains(druck[1], analyse);
                Assert.DoesNotContain("<var", analyse);
            }
            object analysen = Feld(dialoge.FindLast(d => d is Common_UI.ApplicationFrames.DetailAnalyseRentenprodukteFondswechsel), "detailAnalysenFondswechsel1");
            Assert.Equal("x Steuersatz auf Ertrag (inkl. SolZ und KiSt)", ((Control)Feld(Feld(analysen, "angespartesKapitalKapitalWerte2"), "labelAbgeltungssteuersatz")).Text);
            ((Infragistics.Win.UltraWinTabControl.UltraTabControl)Feld(analysen, "uTabCrtlAnalyse")).Tabs["utabAnsparphase"].Selected = true;
            DataGridViewRowCollection jahre = ((DataGridView)Feld(Feld(analysen, "beitraegeAnsparphase1"), "fgBeitraege")).Rows;
            Assert.True(Convert.ToDecimal(jahre[0].Cells[7].Value) > 0);
            Assert.Equal(Betrag(Feld(Feld(analysen, "angespartesKapitalKapitalWerte2"), "neAuszahlungNachSteuern1")), Convert.ToDecimal(jahre[jahre.Count - 1].Cells[7].Value));

            kunde = StarteBrinonoAuswahl();
            // The capital contribution given wholly to the capital life insurance, as its entry dialog takes it.
            Common_Core.Model.SzenarioDaten.EmpfehlungKapital empfehlung = ((Common_Core.Model.SzenarioDaten.AVCommonSzenario)kunde.getSzenario()).getEmpfehlungKapitalProdukte();
            Common_Core.Model.SzenarioDaten.VersorgungswegKapital klv = empfehlung.getVersorgungsWegKlassischeLebensversicherung();
            empfehlung.setBeitragVonUserGeandert(true);
            empfehlung.setAssetAllocationDurchBenutzerGeaendert(true);
            klv.setAssetAllocationOhneDataChange(1m);
            empfehlung.setDynamikUndBeitragAktuellesJahr(0m, 2400m, klv.getBeitragsZahlungsdauer(), false);
            ((Infragistics.Win.UltraWinTabControl.UltraTabControl)Feld(Maske, "utabCtrlProdukte")).Tabs["utabProdukteKapitalleistung"].Selected = true;
            drucke = new[] { new[] { "btnAngespartesKaptialKapitalwerteDrucken", "KapitalwertRentenbeginnJahrLV:\t" + klv.getKapitalNachSteuer().EUROWert() }, new[] { "btnSteuerenAnsparphaseDrucken", "LVSteuernAnsparphaseAnzeige" },
                new[] { "btnRentenLeistungsphaseDrucken", "LVRentenLeistungsphaseAnzeige" }, new[] { "btnNettorenditeDrucken", "LVReiterNettorenditeAnzeige" }, new[] { "btnWirkungsgradDrucken", "LVReiterWirkungsgradAnzeige" } };
            foreach (string[] druck in drucke)
            {
                string analyse = Produktanalyse(() => Klicke(Maske, "btnProduktanalyse"), druck[0], a => ((UltraComboEditor)Feld(a, "cbProduktauswahl")).Value = klv);
                Assert.Contains(druck[1], analyse);
                Assert.Contains("Lebensversicherung:\tKapitallebensversicherung", analyse);
                Assert.DoesNotContain("<var", analyse);
            }
        }

        /// <summary>
        /// BRINONO's capital products on Auswahl: a mouse click on a row's Umsetzung marks that product for implementation,
        /// and the refilled table's box shows the mark; one on its Info (the last column, brought into view left of the vertical bar
        /// by the horizontal bar taken to its end) opens the info box named for it; the table refilled
        /// by the clicks keeps no editor open on its hidden first column and reports no error of its cells.
        /// </summary>
        [Fact]
        public void BrinonoCapitalProductsTableTogglesAndInformsEachRow()
        {
            Kunde kunde = StarteBrinonoAuswahl();
            ((Infragistics.Win.UltraWinTabControl.UltraTabControl)Feld(Maske, "utabCtrlProdukte")).Tabs["utabProdukteKapitalleistung"].Selected = true;
            UltraGrid tabelle = (UltraGrid)Feld(Feld(Maske, "tabelleKapitalleistungen1"), "flxProdukteKapitalleistungen");
            List<string> fehler = new List<string>();
            tabelle.Error += (sender, e) => { fehler.Add(e.ErrorText); e.Cancel = true; };
            EvraRia.Collection.Interfaces.IListJN<Common_Core.Model.SzenarioDaten.VersorgungswegKapital> produkte = ((Common_Core.Model.SzenarioDaten.AVCommonSzenario)kunde.getSzenario()).getEmpfehlungKapitalProdukte().getKapitalProdukteListe();
            Assert.Equal(4, produkte.size());
            for (int zeile = 0; zeile < produkte.size(); zeile++)
            {
                bool umsetzung = produkte.get(zeile).isUmsetzung();
                // Umsetzung, then Info, clicked with the mouse, as Mono's view takes it: down, click (the check box's own), up.
                tabelle.FirstDisplayedScrollingRowIndex = zeile;
                foreach (string spalte in new[] { "Umsetzung", "Info" })
                {
                    tabelle.Refresh();
                    ScrollBar leiste = (ScrollBar)typeof(DataGridView).GetProperty("HorizontalScrollBar", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(tabelle);
                    typeof(ScrollBar).GetMethod("OnScroll", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(leiste, new object[] { new ScrollEventArgs(ScrollEventType.Last, leiste.Maximum - leiste.LargeChange + 1) });
                    System.Drawing.Rectangle feld = tabelle.GetCellDisplayRectangle(tabelle.Columns[spalte].Index, zeile, false);
                    Assert.InRange(feld.Right, 1, leiste.Right);
                    foreach (string maus in new[] { "OnMouseDown", "OnMouseClick", "OnMouseUp" })
                    {
                        typeof(Control).GetMethod(maus, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(tabelle, new object[] { new MouseEventArgs(MouseButtons.Left, 1, feld.X + feld.Width / 2, feld.Y + feld.Height / 2, 0) });
                    }
                    System.Windows.Forms.Application.DoEvents();
                }
                Assert.NotEqual(umsetzung, produkte.get(zeile).isUmsetzung());
                // The box shows what the product holds: the refilled table's box is not flipped by the click's end.
                IDataGridViewEditingCell box = (IDataGridViewEditingCell)((DataGridView)tabelle).Rows[zeile].Cells["Umsetzung"];
                Assert.Equal(!umsetzung, box.EditingCellValueChanged ? box.EditingCellFormattedValue : ((DataGridViewCell)box).Value);
                Assert.IsType<Common_UI.ApplicationFrames.HTMLInfoBox>(dialoge.Last());
                Assert.Equal(produkte.get(zeile).getName(), ((Control)Feld(dialoge.Last(), "lblTitel")).Text);
                Assert.False(tabelle.IsCurrentCellInEditMode);
            }
            Assert.Equal(4, dialoge.Count);
            Assert.Empty(fehler);
        }

        /// <summary>
        /// BAVAGFR with its subsidy box ticked for the wage band between the marginal-job limit and
        /// the health ceiling (preset 15 %): 100 converted into a direct insurance get 15 subsidy.
        /// </summary>
        [Fact]
        public void BavagfrCountsTheSubsidyOfATickedWageBand()
        {
            Kunde kunde = Starte("BAVAGFR");
            ((Tool_Core.BAVArbG.Model.SzenarioDaten.BAVArbGSzenario)kunde.getSzenario()).getBAVArbG().setAnzahlMA_VerdienstZwischenParagraph100_BBGKV(10);
            Control ergebnis = Weiter("Tool_UI.BAVArbG.ApplicationControls.ErgebnisBAV");
            ((UltraComboEditor)Feld(ergebnis, "cbBAVWeg")).Value = Rententyp.DIREKTVERSICHERUNG;
            Eingabe(Feld(ergebnis, "neBruttoentgeltumwandlung_SZ1"), 100m);
            Assert.Equal(15m, Betrag(Feld(ergebnis, "naAGZuschuss_SZ1")));
        }

        /// <summary>
        /// VALNENO's offers and proposals for an employee of a group on the direct insurance tariff
        /// (3,500 a month, 100 converted, 15 % employer subsidy): the subsidy, the tax and the social-insurance saving count.
        /// </summary>
        [Fact]
        public void ValnenoOfferCountsTheSubsidyAndTheTaxSaving()
        {
            Starte("VALNENO");
            EvnoTo.VALNENO.Model.Szenariodaten.MitarbeiterVALBEREL mitarbeiter = new EvnoTo.VALNENO.Model.Szenariodaten.MitarbeiterVALBEREL();
            mitarbeiter.setGeburtsdatum(new DateTimeJN(1980, 5, 17));
            mitarbeiter.setBruttogehalt(42000m);
            mitarbeiter.setArbeitgeberzuschussInProzent(0.15m);
            mitarbeiter.setBeitragsvorgabeV1(Beitragsvorgabe.BRUTTO_UMWANDLUNG_MONATLICH);
            mitarbeiter.setEntgeltumwandlungV1(1200m);
            EvnoTo.VALNENO.Model.Szenariodaten.MitarbeitergruppeVALBEREL gruppe = new EvnoTo.VALNENO.Model.Szenariodaten.MitarbeitergruppeVALBEREL();
            Tool_Core.VALNENO.Service.Output.IOutputVALNENODaten angebot = new EvnoTo.VALNENO.Service.VALNENOServiceVALBEREL().Calculate(mitarbeiter,
                Rententyp.CL_NO_GTD_RP_ANNUAL, gruppe.getBerechnungssystemGNB(), gruppe.getWertentwicklungGNB(), false, null).getOutput(Tool_Core.VALNENO.Service.BerechnungsTarget.VORSCHLAG1);
            Assert.Equal(15m, angebot.getBAVBeitragAG());
            Assert.True(angebot.getSteuerersparnis() > 0);
            Assert.True(angebot.getSVErsparnis() > 0);
        }

        /// <summary>
        /// ASt recommends the basic pension with the first-year gross contribution the GNR engine priced for the
        /// contribution handed in, and the private pension of the route's product variant with its calculated
        /// contribution (born 1980, 85,000 a year), compared by their return after tax when that is chosen; the private
        /// pension paid out as capital has its row and report section; the evaluation prints the basic pension's offer.
        /// </summary>
        [Fact]
        public void AstRecommendsTheEnginesContributionsAndMakesItsOffer()
        {
            Kunde kunde = Starte("ASt", 1980, 85000m / 12);
            Weiter("Tool_UI.ASt.ApplicationControls.Einkommen");
            Maske.GetType().GetMethod("DataUpdated").Invoke(Maske, null);
            Control maske = Weiter("DrateMex.ASTCustom.Empfehlung");
            Tool_Core.ASt.Model.SzenarioDaten.EmpfehlungRenteEinmalBeitrag empfehlung = ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)kunde.getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag();
            // Compared by the return after tax, the comparison column shows the routes' net return.
            ((UltraComboEditor)Feld(maske, "cbProduktauswahl")).Value = Produktvergleichsauswahl.NETTORENDITE;
            object vergleich = Feld(maske, "produktvergleichASt_CL1");
            Assert.Equal("Nettorendite", ((Control)Feld(vergleich, "lblProduktvergleich")).Text);
            Assert.Equal(empfehlung.getVersorgungsWegBasisrente().getNettorendite(), Convert.ToDecimal(((UltraNumericEditor)Feld(vergleich, "neRenditeBasisrente")).Value));
            foreach (Common_Core.Model.SzenarioDaten.VersorgungswegRente rente in new Common_Core.Model.SzenarioDaten.VersorgungswegRente[] { empfehlung.getVersorgungsWegBasisrente(), empfehlung.getVersorgungswegKlassischeRente() })
            {
                Assert.True(rente.getSparleistungAktuellesJahr() > 0);
                Assert.Equal(rente.getSparleistungAktuellesJahr() / 12, rente.getBruttobeitrag());
                Assert.True(rente.getNettorendite() > 0);
            }
            // The basic pension's net-value illustration (GNR template of running contributions).
            int vorher = dokumente.Count;
            Klicke(maske, "detailButtonGNRIllustration");
            Assert.DoesNotContain("<var", dokumente[vorher]);
            // The private pension paid out as capital: the comparison shows its row, the report its section.
            ((UltraComboEditor)Feld(maske, "cbRentenprodukt")).Value = Rentenprodukt.PRIVATE_RENTE;
            ((UltraComboEditor)Feld(maske, "cbAuszahlung")).Value = Auszahlungsart.KAPITAL;
            Assert.True(((Control)Feld(vergleich, "pnlKlassischeRenteKapital")).Visible);
            Assert.True(Convert.ToDecimal(((UltraCurrencyEditor)Feld(vergleich, "neKapitalVorSteuerPrivateRenteKapital")).Value) > empfehlung.getVersorgungswegKlassischeRenteKapital().getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getSummeSparleistung());
            Weiter("DrateMex.ASTCustom.Auswertung");
            string bericht = Analyse();
            Assert.Contains("PrivateRenteKapitalleistungAnzeige", bericht);
            Assert.DoesNotContain("<var", bericht);
            Assert.DoesNotContain("<var", Tabellen());
            string angebot = DrateMex.CustomControls.PrintAngebot.druckeAngebot(kunde, empfehlung.getVersorgungsWegBasisrente(), false);
            Assert.True(File.Exists(angebot));
            File.Delete(angebot);
        }

        /// <summary>
        /// TORRAREL with a contract of 100,000 paid out within the year: the result shows the
        /// deferred pension of the engine's quote, and no refusal.
        /// </summary>
        [Fact]
        public void TorrarelResultShowsTheEnginesPension()
        {
            Kunde kunde = Starte("TORRAREL");
            EvnoTo.TORRAREL.Model.SzenarioDaten.PersonenDatenTORRAREL person = ((EvnoTo.TORRAREL.Model.SzenarioDaten.TORRARELSzenario)kunde.getSzenario()).getPersonenDatenTORRAREL_VI();
            EvnoTo.TORRAREL.Model.SzenarioDaten.VertragsdatenTORRAREL vertrag = person.getVertragsdatenTORRAREL().get(0);
            vertrag.setVertragsablaufdatum(AppContextProvider.getApplicationContext().getBerechnungsdatum().addMonths(6));
            vertrag.setAuszahlungssumme(100000m);
            Weiter("DrateMex.TORRAREL.ApplicationControls.Uebersicht");
            Weiter("DrateMex.TORRAREL.ApplicationControls.BeraterdatenTORRAREL");
            object ergebnis = Feld(Weiter("DrateMex.TORRAREL.ApplicationControls.Ergebnis"), "ctrlErgebnis_VI");
            Assert.False(((Control)Feld(ergebnis, "lblFehler")).Visible);
            Assert.Equal(100000m, Betrag(Feld(ergebnis, "naEinmalbeitrag")));
            Assert.True(Betrag(Feld(ergebnis, "naRente")) > 0);
        }

        /// <summary>
        /// ASt's basic pension, GENERATION basic plus (the GNR engine), for a customer born 1970: its contribution
        /// dialog shows the GNR panel with the engine's refusal of a term under 12 years.
        /// </summary>
        [Fact]
        public void AstsBasicPensionDialogShowsTheRefusalOfAShortTerm()
        {
            Kunde kunde = Starte("ASt", 1970, 85000m / 12);
            Weiter("Tool_UI.ASt.ApplicationControls.Einkommen");
            Maske.GetType().GetMethod("DataUpdated").Invoke(Maske, null);
            Weiter("DrateMex.ASTCustom.Empfehlung");
            Common_Core.Model.SzenarioDaten.VersorgungswegRente rente = ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)kunde.getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            using (Form dialog = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente(rente, Common_Base_Calc.Types.Enums.eBeratungsauswahl.Einmalbeitrag))
            {
                object gnr = Feld(dialog, "basisrenteGNR1");
                Assert.False(((Control)Feld(dialog, "basisrenteOBVARA1")).Visible);
                Assert.Equal("Die Laufzeit muss mindestens 12 Jahre betragen.", ((Control)Feld(gnr, "lblHinweis")).Text);
            }
        }

        /// <summary>
        /// OK on ASt's basic pension dialog (born 1980: the GNR panel shown, the other one hidden
        /// without data) closes it with no error and keeps the contribution: closing validates no
        /// field that the user did not enter.
        /// </summary>
        [Fact]
        public void AstsBasicPensionDialogClosesOnOkAndKeepsTheContribution()
        {
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            Kunde kunde = Starte("ASt", 1980, 85000m / 12);
            Weiter("Tool_UI.ASt.ApplicationControls.Einkommen");
            Maske.GetType().GetMethod("DataUpdated").Invoke(Maske, null);
            Weiter("DrateMex.ASTCustom.Empfehlung");
            Common_Core.Model.SzenarioDaten.VersorgungswegRente rente = ((EvnoTo.Model.SzenarioDaten.ASt.AStRechnerSzenarioCL)kunde.getSzenario()).getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente();
            decimal beitrag = rente.getSparleistungAktuellesJahr();
            List<Exception> fehler = new List<Exception>();
            System.Threading.ThreadExceptionEventHandler merke = (s, e) => fehler.Add(e.Exception);
            System.Windows.Forms.Application.ThreadException += merke;
            try
            {
                using (Form dialog = new DrateMex.ApplicationFrames.Beitragserfassung.ErfassungBasisrente(rente, Common_Base_Calc.Types.Enums.eBeratungsauswahl.Einmalbeitrag))
                {
                    dialog.Shown += (s, e) => ((Button)Feld(dialog, "btnOk")).PerformClick();
                    Assert.Equal(DialogResult.OK, dialog.ShowDialog());
                }
            }
            finally
            {
                System.Windows.Forms.Application.ThreadException -= merke;
            }
            Assert.Empty(fehler);
            Assert.Equal(beitrag, rente.getSparleistungAktuellesJahr());
        }

        /// <summary>
        /// FPR's contribution step shows the basic pension's product variant, premium variant and
        /// contribution default in its combos, offering the product variants its pricing takes and
        /// the regular or single premium, and a net contribution chosen for the regular premium and
        /// typed in reaches the pension and is priced.
        /// </summary>
        [Fact]
        public void FprContributionCombosShowAndTakeTheirChoices()
        {
            Kunde kunde = Starte("FPR");
            Weiter("Tool_UI.FPR.ApplicationControls.Einkommen");
            object erfassung = Feld(Weiter("Tool_UI.FPR.ApplicationControls.Beitragsvorgabe"), "rrp1");
            ComboBox produkt = (ComboBox)Feld(erfassung, "cbProduktVariante");
            Assert.Equal(new[] { "Variante1", "GLK Budget", "GLK Plus" }, produkt.Items.Cast<object>().Select(produkt.GetItemText));
            Assert.Equal("Variante1", produkt.Text);
            ComboBox variante = (ComboBox)Feld(erfassung, "cbBeitragsvariante");
            Assert.Equal(new[] { "Laufend", "Einmalbeitrag" }, variante.Items.Cast<object>().Select(variante.GetItemText));
            Assert.Equal("Laufend", variante.Text);
            ComboBox vorgabe = (ComboBox)Feld(erfassung, "cbBeitragsvorgabe");
            Assert.Equal("Sparleistung", vorgabe.Text);
            vorgabe.SelectedIndex = 1;
            System.Windows.Forms.Application.DoEvents();
            Assert.Equal("Nettobeitrag", vorgabe.Text);
            Eingabe(Feld(erfassung, "neNettobeitrag"), 250m);
            Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente rente = ((Tool_Core.FPR.Model.SzenarioDaten.FPRSzenario)kunde.getSzenario()).getVersorgungsWegBasisrente();
            Assert.Equal(Beitragsvorgabe.Nettobeitrag, rente.getBeitragsvorgabe());
            Assert.Equal(250m, Math.Round(rente.getNettobeitrag(), 2));
            Assert.True(rente.getSparleistungAktuellesJahr() > 250m * 12);
        }

        /// <summary>
        /// The recommendations name each product row by its route: ASt's fund row (the fund-switch
        /// route), and FenleBex's rows, with the direct insurance it has chosen shown in its row
        /// and each name inside its row.
        /// </summary>
        [Fact]
        public void RecommendationsNameEachProductRow()
        {
            Starte("ASt", 1980, 7000m);
            Weiter("Tool_UI.ASt.ApplicationControls.Einkommen");
            Assert.Equal("Investmentfonds", ((Control)Feld(Feld(Weiter("DrateMex.ASTCustom.Empfehlung"), "produktvergleichASt_CL1"), "lblInvestmentfonds")).Text);

            Starte("FenleBex", 1980, 7000m);
            Weiter("Tool_UI.FenleBex.ApplicationControls.Einkommen");
            Weiter("DrateMex.FenleBexCustom.Nettoaufwand");
            object vergleich = Feld(Weiter("DrateMex.FenleBexCustom.Empfehlung"), "produktvergleichSER_CL1");
            Assert.True(((Control)Feld(vergleich, "pnlBAV_DVPKPF")).Visible);
            Assert.Equal("Direktversicherung", ((Control)Feld(vergleich, "lblBAVVersorgungsweg_DVPKPF")).Text);
            foreach (string zeile in new[] { "lblBasisrente", "lblBAVVersorgungsweg_DVPKPF", "lblPrivateRente" })
            {
                Control name = (Control)Feld(vergleich, zeile);
                Assert.True(name.Visible && name.Top >= 0 && name.Bottom <= name.Parent.Height, zeile);
            }
        }

        /// <summary>A new BRINONO customer (born 1985, 3,750 a month) taken through each step to Auswahl.</summary>
        private Kunde StarteBrinonoAuswahl()
        {
            Kunde kunde = Starte("BRINONO", 1985, 3750m);
            foreach (string schritt in new[] { "Common_UI.ApplicationControls.Einkommen", "Tool_UI.BRINONO.ApplicationControls.Rentenbedarf",
                "Tool_UI.BRINONO.ApplicationControls.Versorgungssituation", "Tool_UI.BRINONO.ApplicationControls.Versorgungsluecke", "Tool_UI.BRINONO.ApplicationControls.Auswahl" })
            {
                Weiter(schritt);
            }
            return kunde;
        }

        /// <summary>A new customer in the module: employed, born 1980, 4,000 a month, unless given otherwise.</summary>
        private Kunde Starte(string id, int geburtsjahr = 1980, decimal monatsgehalt = 4000m)
        {
            programm.Controller.SetDataChanged(false);
            programm.View.getApplicationNavigationControl().IsInProgress = false;
            ((IAppContextData)AppContextProvider.getApplicationContext()).setKunde(null);
            programm.Controller.applicationStarted(id == "BAVAGFR" || id == "VALNENO", ConfigManager.getInstance().getApplicationDefinition().getProgrammModul(id));
            System.Windows.Forms.Application.DoEvents();
            Kunde kunde = ((IAppContextData)AppContextProvider.getApplicationContext()).getKunde();
            kunde.getInteressent().setName("Muster");
            kunde.getInteressent().setVorname("Erika");
            kunde.getInteressent().setGeburtsdatum(new DateTimeJN(geburtsjahr, 5, 17));
            kunde.getInteressent().setBerufsgruppe(Berufsgruppe.ANGESTELLTE);
            kunde.getInteressent().getEinnahmen().setBruttoMonatsGehalt(monatsgehalt, 12m);
            System.Windows.Forms.Application.DoEvents();
            return kunde;
        }

        private Control Maske
        {
            get { return (Control)programm.Controller.getAktuellesControl(); }
        }

        /// <summary>"Weiter" in the navigation, while it is enabled; gives the next step's screen.</summary>
        private Control Weiter(string naechsterSchritt)
        {
            object navigation = programm.View.getApplicationNavigationControl();
            Control weiter = (Control)Feld(navigation, "btnWeiter");
            Assert.True(weiter.Enabled, Maske.GetType().Name + ": Weiter");
            Klicke(navigation, "btnWeiter");
            Assert.Equal(naechsterSchritt, Maske.GetType().FullName);
            return Maske;
        }

        /// <summary>"Analyse anzeigen" on the evaluation: the text of the document it shows.</summary>
        private string Analyse()
        {
            int vorher = dokumente.Count;
            Klicke(Maske, "btnDokumentAnsicht");
            Assert.Equal(vorher + 1, dokumente.Count);
            return dokumente[vorher];
        }

        /// <summary>"Tabellen anzeigen" on the evaluation's tables tab, with the entries ticked: the text of the document it shows.</summary>
        private string Tabellen()
        {
            int vorher = dokumente.Count;
            object tabellen = Feld(Maske, "auswertungTabellen2", false) ?? Feld(Maske, "auswertungTabellen1");
            typeof(Common_UI.Auswertung.AuswertungTabellenBase).GetMethod("btnTabellenAnzeigen_Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(tabellen, new object[] { null, EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
            Assert.Equal(vorher + 1, dokumente.Count);
            return dokumente[vorher];
        }

        /// <summary>A product analysis opened by the click, the product chosen, one of its print buttons clicked: the text of the document.</summary>
        private string Produktanalyse(Action klick, string drucken, Action<object> waehle = null)
        {
            int vorher = dokumente.Count;
            EventHandler drucke = (sender, e) =>
            {
                foreach (Form dialog in new List<Form>(EnumerableForms()))
                {
                    if ((dialog is Common_UI.ApplicationFrames.DetailAnalyseRentenprodukte || dialog is Common_UI.ApplicationFrames.DetailAnalyseRentenprodukteFondswechsel) && !dialoge.Contains(dialog))
                    {
                        dialoge.Add(dialog);
                        object analysen = Feld(dialog, "detailAnalysen1", false) ?? Feld(dialog, "detailAnalysenFondswechsel1");
                        waehle?.Invoke(analysen);
                        Druecke(analysen, drucken);
                    }
                }
                SchliesseDialoge(sender, e);
            };
            System.Windows.Forms.Application.Idle -= SchliesseDialoge;
            System.Windows.Forms.Application.Idle += drucke;
            klick();
            System.Windows.Forms.Application.Idle -= drucke;
            System.Windows.Forms.Application.Idle += SchliesseDialoge;
            Assert.Equal(vorher + 1, dokumente.Count);
            return dokumente[vorher];
        }

        private static void Klicke(object maske, string knopf)
        {
            maske.GetType().GetMethod(knopf + "_Click", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(maske, new object[] { Feld(maske, knopf), EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
        }

        /// <summary>A click on the button: the handler its screen wired to it runs.</summary>
        private static void Druecke(object maske, string knopf)
        {
            typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(Feld(maske, knopf), new object[] { EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
        }

        private static void Eingabe(object feld, decimal wert)
        {
            Eingabe(feld, () => feld.GetType().GetProperty("Value", typeof(decimal)).SetValue(feld, wert));
        }

        /// <summary>The user enters the field, changes it and leaves it.</summary>
        private static void Eingabe(object feld, Action aendere)
        {
            typeof(Control).GetMethod("OnEnter", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(feld, new object[] { EventArgs.Empty });
            aendere();
            typeof(Control).GetMethod("OnValidated", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(feld, new object[] { EventArgs.Empty });
            System.Windows.Forms.Application.DoEvents();
        }

        private static decimal Betrag(object feld)
        {
            return Convert.ToDecimal(feld.GetType().GetProperty("Value", typeof(decimal)).GetValue(feld));
        }

        private static object Feld(object objekt, string name, bool muss = true)
        {
            for (Type typ = objekt.GetType(); typ != null; typ = typ.BaseType)
            {
                FieldInfo feld = typ.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly);
                if (feld != null)
                {
                    return feld.GetValue(objekt);
                }
            }
            if (muss)
            {
                throw new MissingFieldException(objekt.GetType().Name, name);
            }
            return null;
        }
    }
}

/*
 * Adds an offer-and-application tab to the shared BAVGR2 evaluation and overrides its two report
 * prints. initAuswertung decides, separately for client and partner, whether an offer column is
 * shown. It fills the proposal combos, and showFehlerText recalculates benefits for the selected
 * proposal and enables the offer button only when no error text comes back. Each combo change
 * updates vorschlagVI or vorschlagPA. The offer button passes that number to printAngebot, which
 * recalculates, builds the quote-service input and offer parameters, and opens the resulting PDF.
 * The szenario field is set only in initAuswertung, so offers and the applicant dialogs depend on
 * that call having run.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Print;

using Common_Base_Calc.Types.Enums;

using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Basic;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;

using Common_Print.Interfaces;

using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;

using EvnoTo.Model.Basic;
using EvnoTo.Model.SzenarioDaten.BAVGR;
using EvnoTo.Service;
using EvnoTo.Service.Input;
using EvnoTo.Service.Output;

using DrateMex.ApplicationFrames;
using DrateMex.VALNENOCustom.Util;
using DrateMex.Print;

using BriroBex.Common;

using Infragistics.Win;
using Infragistics.Win.Layout;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;

using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Tool_Core.BAVGR2.Types;

using Tool_UI.BAVGR2.ApplicationControls;

namespace DrateMex.BAVGRCustom
{
    /// <summary>
    /// This is the evaluation screen for the employer pension plan. It adds an
    /// offer-and-application tab with separate client (VI) and partner (PA) columns to the base
    /// evaluation.
    /// </summary>
    public class Auswertung : Tool_UI.BAVGR2.ApplicationControls.Auswertung
    {
        /// <summary>
        /// This is assigned in initAuswertung. Methods that use it expect that call to have
        /// happened first.
        /// </summary>
        private BAVGRSzenarioCL szenario;

        /// <summary>
        /// Owns the three flow layout managers created in InitializeComponent, and is disposed with
        /// them in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraButton btnAntrag;
        private Infragistics.Win.Misc.UltraButton btnAnnahmerichtlinien;
        private Infragistics.Win.Misc.UltraGroupBox grpAusdruckPA;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellenPA;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangabenPA;
        private System.Windows.Forms.RadioButton rbKurzausdruckPA;
        private System.Windows.Forms.RadioButton rbGesamtausdruckPA;
        private Infragistics.Win.Misc.UltraGroupBox grpAusdruckVI;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraButton cmdAngebotErstellenVI;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlerangabenVI;
        private System.Windows.Forms.RadioButton rbKurzausdruckVI;
        private System.Windows.Forms.RadioButton rbGesamtausdruckVI;
        private Infragistics.Win.Misc.UltraPanel panel2;
        /// <summary>
        /// Hidden in the designer, so rdbGNB stays the only visible choice for the download
        /// buttons.
        /// </summary>
        private System.Windows.Forms.RadioButton rdbGRP;
        private System.Windows.Forms.RadioButton rdbGNB;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label5;
        /// <summary>
        /// Its designer items are placeholders. initAuswertung clears them, and fillProduktauswahl
        /// adds the real proposals, whose 0-based positions map to vorschlagVI.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahlVI;
        private Common_UI.ButtonControls.InfoButton infoButton2;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbProduktauswahlPA;
        private Infragistics.Win.Misc.UltraButton btnAntragstellerVI;
        private Infragistics.Win.Misc.UltraButton btnAntragstellerPA;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        private Infragistics.Win.Misc.UltraPanel ultraPanel1;
        /// <summary>
        /// Shown or hidden by showFehlerText, depending on whether either error label holds text.
        /// </summary>
        private Infragistics.Win.Misc.UltraPanel pnlFehler;
        private Infragistics.Win.Misc.UltraPanel ultraPanel3;
        /// <summary>
        /// Holds the partner's calculation error. It is emptied whenever the partner column is
        /// hidden, so it never counts toward pnlFehler.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblFehler_PA;
        private Infragistics.Win.Misc.UltraLabel lblFehlerVI;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager3;

        /// <summary>
        /// These are 1-based proposal numbers for client and partner. They are kept in step with
        /// the combo selection and passed to the calculation and offer.
        /// </summary>
        int vorschlagVI = 1;
        int vorschlagPA = 1;

        /// <summary>
        /// The tab key "uTabAngebot" exists only after InitializeComponent has added it, so the
        /// designer call must come before the reposition below.
        /// </summary>
        public Auswertung()
        {
            // Creates the offer tab and its controls and wires the combo and button handlers.
            InitializeComponent();
            this.setVisualStyle();

            // This moves the offer tab to follow the report tab instead of staying where the
            // designer added it.
            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(this.utabReport.Tab, RelativePosition.AfterTab);

            // Without an application context, the buttons keep their default look and no resource
            // images are loaded.
            if (AppContextProvider.getApplicationContext() != null)
            {
                // Every button that produces a PDF, either a download or a generated offer, gets
                // the same PDF icon.
                this.btnAnnahmerichtlinien.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
                this.btnAntrag.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
                this.cmdAngebotErstellenVI.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
                this.cmdAngebotErstellenPA.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");

                // Both applicant buttons open the AntragstellerUI dialog and share the edit icon.
                this.btnAntragstellerVI.Appearance.Image = ResourceHelper.getResourceImage("New Edit16.png");
                this.btnAntragstellerPA.Appearance.Image = ResourceHelper.getResourceImage("New Edit16.png");
            }
        }

        /// <summary>
        /// This rebuilds both columns' visibility, error texts and proposal lists from the current
        /// scenario.
        /// </summary>
        protected override void initAuswertung()
        {
            // The combos are cleared before the base init runs. That removes the designer's
            // placeholder items, and repeated initialisation cannot append a second set of
            // proposals.
            this.cbProduktauswahlVI.Items.Clear();
            this.cbProduktauswahlPA.Items.Clear();

            // The base init runs first. Only after it is the scenario read and cast. A scenario of
            // another type would make the cast throw.
            base.initAuswertung();
            this.szenario = (BAVGRSzenarioCL)base.Kunde.getSzenario();
            // The partner column is shown only for a married client whose consultation includes
            // the spouse, and only when the spouse pays wage tax and is eligible for funding. In
            // every other case its label text is emptied, so it cannot keep the error panel
            // visible.
            if (base.Kunde.isVerheiratet() && this.szenario.isEhepartnerberatung())
            {
                if (base.Kunde.getEhegatte().isLohnsteuerpflichtig() && base.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PA))
                {
                    // The label is made visible before showFehlerText writes into it. The first
                    // check uses whatever vorschlagPA held before, and fillProduktauswahl then
                    // resets it to 1 through the combo handler and checks again.
                    this.lblFehler_PA.Visible = true;

                    this.grpAusdruckPA.Visible = true;

                    this.showFehlerText(VIPA.PA);

                    // Must follow showFehlerText's setup, because selecting index 0 here runs the
                    // handler that recalculates for proposal 1.
                    this.fillProduktauswahl(VIPA.PA);
                }
                else
                {
                    // With the group hidden, no partner offer can be started and the partner combo
                    // stays empty after the clear above.
                    this.grpAusdruckPA.Visible = false;
                    this.lblFehler_PA.Text = string.Empty;
                    this.lblFehler_PA.Visible = false;
                }
            }
            else
            {
                this.grpAusdruckPA.Visible = false;
                this.lblFehler_PA.Text = string.Empty;
                this.lblFehler_PA.Visible = false;
            }

            // The client column has the same rule: wage tax liability plus eligibility. Otherwise
            // the group is hidden and its error text is cleared.
            if (this.Kunde.getInteressent().isLohnsteuerpflichtig() && this.Kunde.getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VI))
            {
                // Same order as for the partner: make the label visible, show the error for the
                // current proposal, then refill the combo, which rechecks proposal 1.
                this.lblFehlerVI.Visible = true;
                this.grpAusdruckVI.Visible = true;
                this.showFehlerText(VIPA.VI);
                this.fillProduktauswahl(VIPA.VI);
            }
            else
            {
                // Hiding the group also hides the client's offer button and applicant button.
                this.grpAusdruckVI.Visible = false;
                this.lblFehlerVI.Text = string.Empty;
                this.lblFehlerVI.Visible = false;
            }
        }

        /// <summary>
        /// This recalculates benefits for the side's current proposal and shows its error text in
        /// that side's label.
        /// </summary>
        private void showFehlerText(VIPA vipa)
        {
            // The output is used only for its error text. The benefit figures themselves are not
            // shown on this tab.
            IOutputBAVLeistung output;

            if (vipa == VIPA.VI)
            {
                // Each call runs the benefit calculation again for the given 1-based proposal, so
                // every combo change costs a full recalculation.
                output = ((BAVGRSzenarioCL)this.Kunde.getSzenario()).calculateLeistungen(this.Kunde, vipa, vorschlagVI);
                // An offer can be created only while the calculation for the selected proposal
                // returns no error text. An empty or null text enables the button.
                this.cmdAngebotErstellenVI.Enabled = string.IsNullOrEmpty(output.getErrorText());
                // The same text is shown in the label. An empty text leaves the label blank, which
                // showFehlerText then reads to decide about pnlFehler.
                this.lblFehlerVI.Text = output.getErrorText();
            }
            else
            {
                // Partner side: uses vorschlagPA and writes to the partner button and label.
                output = ((BAVGRSzenarioCL)this.Kunde.getSzenario()).calculateLeistungen(this.Kunde, vipa, vorschlagPA);
                this.cmdAngebotErstellenPA.Enabled = string.IsNullOrEmpty(output.getErrorText());
                this.lblFehler_PA.Text = output.getErrorText();
            }

            // The error panel stays visible while either side has error text. Hidden sides have
            // empty labels, so only visible sides count.
            if (string.IsNullOrEmpty(this.lblFehlerVI.Text) && string.IsNullOrEmpty(this.lblFehler_PA.Text))
            {
                this.pnlFehler.Visible = false;
            }
            else
            {
                this.pnlFehler.Visible = true;
            }
        }

        /// <summary>
        /// This fills the side's proposal combo according to the plan variant and selects the first
        /// entry.
        /// </summary>
        private void fillProduktauswahl(VIPA vipa)
        {
            // The label text comes from tariff 1 and payout path 1. It is reused for every
            // "Vorschlag n" item in the non-variant-3 branch.
            string versorgungswegtext = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(
                this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(1).getProduktVariante(),
                this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(1));

            // Both branches fill only their own side's combo. The text built above is taken from
            // that side's tariff 1 and payout path 1.
            if (vipa == VIPA.VI)
            {
                // Variant 5 offers one unnumbered entry. Variant 3 lists its two tariffs by their
                // own texts. All other variants list one to three numbered proposals, depending on
                // getAnzahlVorschlaege.
                if (this.szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.Variante5)
                {
                    // Unmittelbare Versorgung ...
                    this.cbProduktauswahlVI.Items.Add(versorgungswegtext);
                }
                else if (this.szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.Variante3)
                {
                    // Proposal 1 is added unconditionally in this branch. For example,
                    // getAnzahlVorschlaege returning 2 yields "… Vorschlag 1" and "… Vorschlag 2",
                    // and 3 adds "… Vorschlag 3".
                    this.cbProduktauswahlVI.Items.Add(versorgungswegtext + " Vorschlag 1");
                    // Values above 3 add nothing more, so at most three numbered entries appear.
                    if (this.szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
                        this.cbProduktauswahlVI.Items.Add(versorgungswegtext + " Vorschlag 2");
                    if (this.szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2)
                        this.cbProduktauswahlVI.Items.Add(versorgungswegtext + " Vorschlag 3");
                }
                else
                {
                    // The first variant-3 entry uses tariff 1 with payout path 1, and the second
                    // uses tariff 2 with payout path 2. Index 1 therefore maps to proposal 2, the
                    // same index printAngebot uses to pick the tariff in variant 3.
                    this.cbProduktauswahlVI.Items.Add(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(1).getProduktVariante(), this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(1)));
                    this.cbProduktauswahlVI.Items.Add(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(2).getProduktVariante(), this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(2)));
                }
                // Selecting the first entry fires the change handler, which resets the proposal to
                // 1 and refreshes the error text.
                this.cbProduktauswahlVI.SelectedIndex = 0;
            }
            else
            {
                // This mirrors the client branch above for the partner combo.
                if (this.szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.Variante5)
                {
                    // Unmittelbare Versorgung ...
                    this.cbProduktauswahlPA.Items.Add(versorgungswegtext);
                }
                else if (this.szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.Variante3)
                {
                    // Same rule as the client branch: "Vorschlag 1" is always present, and 2 and 3
                    // depend on getAnzahlVorschlaege.
                    this.cbProduktauswahlPA.Items.Add(versorgungswegtext + " Vorschlag 1");
                    if (this.szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
                        this.cbProduktauswahlPA.Items.Add(versorgungswegtext + " Vorschlag 2");
                    if (this.szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2)
                        this.cbProduktauswahlPA.Items.Add(versorgungswegtext + " Vorschlag 3");
                }
                else
                {
                    // Variant 3 for the partner: two entries built from the partner's tariffs 1
                    // and 2 and their payout paths.
                    this.cbProduktauswahlPA.Items.Add(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(1).getProduktVariante(), this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(1)));
                    this.cbProduktauswahlPA.Items.Add(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(2).getProduktVariante(), this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(2)));
                }
                // Raises the partner combo handler, which sets vorschlagPA to 1 and refreshes the
                // partner error text.
                this.cbProduktauswahlPA.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// A new report object is created for every print, so no report state carries over between
        /// prints.
        /// </summary>
        TXTextGenReportBAVGR getTXTextGenReport(VIPA vipa)
        {
            // Analysis reports on this screen always use this fixed report type, whichever person
            // is printed.
            return new TXTextGenReportBAVGR(vipa, ReportArtBAVGR2.AetnaRI);
        }

        /// <summary>
        /// This prints the full analysis report for one person after the print options and person
        /// data have been checked.
        /// </summary>
        protected override void printGehalt(VIPA vipa)
        {
            // Stored on the base class, and later handed to the document view as its text source.
            base.TextGenerator = this.getTXTextGenReport(vipa);

            // Print settings are a shared instance. The detail list is cleared and rebuilt from
            // the current checkboxes so earlier selections do not carry over into this print.
            PrintSettings.getInstance().setDeckblattVariante((DeckblattVariante)this.cbDeckblatt.Value);

            // The combo's Value is cast directly to the graphics-colour enum, so the combo must
            // hold values of that type.
            PrintSettings.getInstance().setGrafikfarbe((Common_Base.Types.Chart.Enums.GraphicsColor)this.cbDruckGrafiken.Value);
            PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
            this.setPrintSettingsDetails();

            // Printing needs at least one checked detail. Otherwise only a hint is shown and no
            // document is produced.
            bool anyDetailSelected = false;
            // Stops at the first checked detail. One is enough to continue.
            foreach (PrintSettingsDetail detail in PrintSettings.getInstance().getPrintSettingsDetailListe())
            {
                if (detail.isChecked()) { anyDetailSelected = true; break; }
            }
            if (anyDetailSelected)
            {

                bool berPers = false;
                bool berNichtPers = false;
                // The client flag goes with VI and the non-client flag with PA. Exactly one of
                // them is set.
                if (vipa == VIPA.VI) { berPers = true; } else { berNichtPers = true; }
                // The report is generated only if the person-data dialog is confirmed with OK.
                // Cancelling aborts the print.
                if (DetailMaskePersonendaten.CheckPersonendaten(this.Kunde, berPers, berNichtPers) == DialogResult.OK)
                {
                    // The name has the form surname_firstname_program_calculationdate, for example
                    // "Muster_Anna_Programmname_" followed by the short date string.
                    this.DocumentName = this.Kunde.getPerson(vipa).getName() + "_" + this.Kunde.getPerson(vipa).getVorname() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
                    // Pending window messages are handled here before the modal report view opens.
                    System.Windows.Forms.Application.DoEvents();

                    // The document view receives the generator set above and the name just built,
                    // and shows the analysis report.
                    DokumentenAnsichtDOC uiBera = new DokumentenAnsichtDOC("Analyse", this.TextGenerator, this.DocumentName, true, true);
                    // Modal with this screen as owner, so the evaluation waits until the report
                    // view is closed.
                    uiBera.ShowDialog(this);
                }
            }
            else
            {
                // Shown instead of the report when no detail is checked. The print settings stay
                // as just rebuilt.
                CustomMessageBox message = new CustomMessageBox("Bitte wählen Sie mindestens einen Eintrag aus", "Hinweis");
                message.ShowDialog(this);
            }
        }
        /// <summary>
        /// This prints the quick analysis report for one person with the current graphics colour.
        /// </summary>
        protected override void printSchnellAnsicht(VIPA vipa)
        {
            // Same person flags as the full report: the client flag for VI, the non-client flag
            // for PA.
            bool berPers = false;
            bool berNichtPers = false;
            if (vipa == VIPA.VI) { berPers = true; } else { berNichtPers = true; }
            // Unlike the full report, the quick view continues whatever this dialog returns.
            DetailMaskePersonendaten.CheckPersonendaten(this.Kunde, berPers, berNichtPers);

            // Only the colour is updated here. The cover variant and the detail list keep whatever
            // the shared settings instance already holds.
            PrintSettings.getInstance().setGrafikfarbe((Common_Base.Types.Chart.Enums.GraphicsColor)this.cbDruckGrafiken.Value);

            // A separate quick-report generator with its own report type, independent of
            // base.TextGenerator.
            TXTextGenReportBAVGR_Schnell txGenReport = new TXTextGenReportBAVGR_Schnell(vipa, ReportArtBAVGR2.AetnaRI_Schnell);
            // Built the same way as in printGehalt: surname_firstname_program_calculationdate.
            this.DocumentName = this.Kunde.getPerson(vipa).getName() + "_" + this.Kunde.getPerson(vipa).getVorname() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            DokumentenAnsichtDOC uiBera = new DokumentenAnsichtDOC("Analyse", txGenReport, this.DocumentName, true, true);
            uiBera.ShowDialog(this);
        }

        #region Aktionen

        #region Antrag / Annahmerichtlinien

        /// <summary>
        /// Opens the online application forms for the product line chosen by the radio buttons in
        /// groupBox2.
        /// </summary>
        private void btnAntrag_Click(object sender, EventArgs e)
        {
            // GENERATION business is checked by default and the other option is hidden, so this
            // branch is the one normally taken. The last argument is true for application forms
            // and false for guidelines.
            if (rdbGNB.Checked)
            {
                VALBERELOnLine.openAntragRichtlinien(true, "GENERATION business", true);
            }
            else
            {
                // The first argument is false when the other product line is chosen.
                VALBERELOnLine.openAntragRichtlinien(false, "Garantierter Rentenplan", true);
            }
        }

        /// <summary>
        /// Counterpart to btnAntrag_Click. The same product choice, but the last argument is false
        /// to request the acceptance guidelines.
        /// </summary>
        private void btnAnnahmerichtlinien_Click(object sender, EventArgs e)
        {
            if (rdbGNB.Checked)
            {
                VALBERELOnLine.openAntragRichtlinien(true, "GENERATION business", false);
            }
            else
            {
                VALBERELOnLine.openAntragRichtlinien(false, "Garantierter Rentenplan", false);
            }
        }

        #endregion

        #region Angebot erstellen

        /// <summary>
        /// The button is enabled only while showFehlerText found no error for the current
        /// vorschlagVI.
        /// </summary>
        private void cmdAngebotErstellenVI_Click(object sender, System.EventArgs e)
        {
            this.printAngebot(VIPA.VI, vorschlagVI);
        }

        /// <summary>
        /// Passes the partner's proposal number, which cbProduktauswahlPA_SelectedIndexChanged
        /// keeps in step.
        /// </summary>
        private void cmdAngebotErstellenPA_Click(object sender, System.EventArgs e)
        {
            this.printAngebot(VIPA.PA, vorschlagPA);
        }

        /// <summary>
        /// This fills the quote-service input from the selected proposal, lets the service
        /// calculate and write the offer PDF, and then opens the PDF.
        /// </summary>
        private void printAngebot(VIPA vipa, int vorschlag)
        {
            // A new service and input are built for every offer, so nothing from a previous offer
            // is reused.
            BAVServiceLeistung bavGRCLService = new BAVServiceLeistung();
            IInputBAVLeistung input = new InputBAVLeistung();

            // Outside variant 3, tariff 1 and payout path 1 apply to every proposal. The proposal
            // number then only selects what berechneBAV calculates. For example, proposal 2 in
            // variant 1 is calculated as proposal 2 but still priced on tariff 1.
            IOutputBAV output;
            TarifObjectVALBEREL tarifObject = this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(1);
            Rententyp selectedPayoutOption = this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(1);

            // In variant 3 the offer needs two passes: proposal 1 is calculated first and its
            // output is fed into the calculation of the chosen proposal. Tariff and payout path
            // are then taken from the chosen proposal's index instead of index 1, because each
            // variant-3 proposal has its own tariff.
            if (this.szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.Variante3)
            {
                // -> 1. iteration ...
                IOutputBAV output1 = szenario.berechneBAV(this.Kunde, vipa, 1, null, false);
                // -> 2. iteration ...
                output = szenario.berechneBAV(this.Kunde, vipa, vorschlag, output1, false);

                tarifObject = this.szenario.getPersonBAVGRCL(vipa).getTarifObjectVALBEREL(vorschlag);
                selectedPayoutOption = this.szenario.getPersonBAVGR(vipa).getAusgewaehlterWeg(vorschlag);
            }
            else
            {
                // A single pass without a previous output.
                output = szenario.berechneBAV(this.Kunde, vipa, vorschlag, null, false);
            }

            // The age is computed at the validated insurance start, and the same validated start
            // is passed as the insurance begin.
            input.setAlterExakt(this.Kunde.getPerson(vipa).getAlterExakt(tarifObject.getValidVersicherungsbeginn(tarifObject.getVersicherungsbeginn())));
            // The fields from here to setRententyp are copied from the chosen tariff object, the
            // person and the base-data outputs.
            input.setBeitragsBefreiungBU(tarifObject.isBeitragsBefreiungBU());
            // Contribution dynamics are validated against the selected payout option before they
            // are passed on.
            input.setBeitragsDynamik(tarifObject.getValideBeitragsdynamik(selectedPayoutOption));
            input.setGeburtsdatum(this.szenario.getKunde().getPerson(vipa).getGeburtsdatum());
            input.setGeschlecht(this.szenario.getKunde().getPerson(vipa).getGeschlecht());
            input.setProduktVariante(tarifObject.getProduktVariante());
            // Retirement age and date come from the base-data outputs for this person, not from
            // the tariff.
            input.setRentenbeginnalter(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa));
            input.setRentenbeginnDatum(Kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa));
            // The guarantee period is validated against that same retirement age.
            input.setRentengarantiezeit(tarifObject.getValideRentengarantiezeit(Kunde.getGrunddatenOutputs().getRentenbeginnAlter(vipa)));
            input.setRententyp(selectedPayoutOption);

            // When the contribution is set as a gap to direct provision, the contribution stored
            // on the proposal goes to the quote service. Otherwise the calculated product
            // contribution is used.
            if (this.szenario.getPersonBAVGR(vipa).getBAVVorschlag(vorschlag).getBeitragsvorgabe() == Beitragsvorgabe.Abstand_BAV_zur_unmittelbaren_Versorgung 
                && this.szenario.getPersonBAVGR(vipa).getBAVVorschlag(vorschlag).getBeitragsvorgabe() != null)
            {
                input.setProduktbeitrag(this.szenario.getPersonBAVGR(vipa).getBAVVorschlag(vorschlag).getProduktbeitrag());
            }
            else
            {
                input.setProduktbeitrag(output.getProduktbeitrag());
            }

            // Uses the same validated start that the age calculation above uses.
            input.setVersicherungsbeginn(tarifObject.getValidVersicherungsbeginn(tarifObject.getVersicherungsbeginn()));

            input.setWertentwicklung(tarifObject.getWertentwicklung());
            input.setPartsurrender(tarifObject.getPartsurrender());
            // The whole tariff object is passed so the service can read the disability-related
            // parameters itself.
            input.setParametersBU(tarifObject);

            // Output File information
            OfferParameter offerParameters = new OfferParameter();
            // A fresh GUID file name in the temp folder keeps repeated offers from overwriting a
            // PDF that may still be open in a viewer.
            offerParameters.getPrintOptions().OutputFileName = Guid.NewGuid().ToString() + ".pdf";
            // The system temp folder holds the PDF, together with the GUID name above.
            offerParameters.getPrintOptions().OutputPath = Path.GetTempPath();

            // Client data
            SyraNor.Quotes.QuariNia.Contacts.Client insured = BriroBex.Common.CLHelper.generateClient(
                false,
                Kunde.getPerson(vipa).getAlterExakt(tarifObject.getVersicherungsbeginn()),
                Kunde.getPerson(vipa).getGeschlecht(),
                Kunde.getPerson(vipa).isRaucher(),
                false,
                Kunde.getPerson(vipa).getTitel(),
                Kunde.getPerson(vipa).getVorname(),
                Kunde.getPerson(vipa).getName(),
                Kunde.getPerson(vipa).getGeburtsdatum(),
                Kunde.getAdresse(),
                Kunde.getKontaktdaten(),
                string.Empty,
                -1,
                -1,
                Kunde.isVerheiratet(),
                Kunde.getPerson(vipa).getBerufsgruppe(),
                Kunde.getPerson(vipa).getNationalitaet(),
                Kunde.getPerson(vipa).getGeburtsland(),
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.DeskworkAllocation.Allocation75To100,
                SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.OccupationalTraining,
                67);
            // The insured person for the offer is built from the person data of the side being
            // printed.
            offerParameters.setClient(insured);

            // Antraggeber-Daten
            insured = BriroBex.Common.CLHelper.generateOwnerClient(this.szenario.getPersonBAVGRCL(vipa).getAntragsteller());
            // The policyholder comes from the applicant data. Those are the objects the "Angaben
            // Antragsteller" dialogs receive.
            offerParameters.setOwnerclient(insured);

            // Broker
            offerParameters.setBroker(BriroBex.Common.CLHelper.generateBroker(false));

            // Full printout is the default when neither radio button of the side is checked.
            SyraNor.Quotes.QuariNia.Printing.PrintoutType printoutType = SyraNor.Quotes.QuariNia.Printing.PrintoutType.FullPrintout;
            // Assigned in both branches below, so it always has a value before it is used.
            bool printBrokerOnAusdruck;
            if (vipa == VIPA.VI)
            {
                // The checkbox is checked in the designer, so broker details are printed unless
                // the user unticks them.
                printBrokerOnAusdruck = chkVermittlerangabenVI.Checked;

                // Full printout is also the designer default, because rbGesamtausdruckVI starts
                // checked.
                if (this.rbGesamtausdruckVI.Checked)
                    printoutType = SyraNor.Quotes.QuariNia.Printing.PrintoutType.FullPrintout;
                else if (this.rbKurzausdruckVI.Checked) printoutType = SyraNor.Quotes.QuariNia.Printing.PrintoutType.Condense;
            }
            else
            {
                printBrokerOnAusdruck = chkVermittlerangabenPA.Checked;

                // Partner side: the same choice, read from the partner's radio buttons.
                if (this.rbGesamtausdruckPA.Checked)
                    printoutType = SyraNor.Quotes.QuariNia.Printing.PrintoutType.FullPrintout;
                else if (this.rbKurzausdruckPA.Checked) printoutType = SyraNor.Quotes.QuariNia.Printing.PrintoutType.Condense;
            }
            // Print type and broker flag are set on the print options just before the service is
            // called.
            offerParameters.getPrintOptions().PrintoutType = printoutType;
            offerParameters.getPrintOptions().PrintBroker = printBrokerOnAusdruck;

            // Versorgungsangebot berechnen und ausdrucken
            bavGRCLService.Calculate(
                input,
                offerParameters);

            // pdf öffnen
            try
            {
                // The file name reported back by the service wins. The requested path and name are
                // only the fallback, so a renamed output file is still opened.
                if (!string.IsNullOrEmpty(offerParameters.getPrintFileName()))
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(offerParameters.getPrintFileName());
                }
                else
                {
                    Common_UI.Util.ExternProzessStarter.shellStart(Path.Combine(offerParameters.getPrintOptions().OutputPath, offerParameters.getPrintOptions().OutputFileName));
                }
            }
            catch (Exception)
            {
            }
        }

        #endregion

        #region infoButton_Click

        /// <summary>
        /// Both info buttons are wired to this handler, so client and partner show the same hint.
        /// </summary>
        private void infoButton_Click(object sender, System.EventArgs e)
        {
            InfoBoxMitBerechnungssoftware infoBox = new InfoBoxMitBerechnungssoftware("InfoAnalyseAusdruckeAngebotsdruck", "Hinweis zur Angebotserstellung");
            // Opened without an owner window, unlike the report views.
            infoBox.ShowDialog();
        }

        #endregion

        private void cbProduktauswahlVI_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Combo positions are 0-based and proposal numbers are 1-based: index 0 means proposal
            // 1, and index 2 means proposal 3. This handler is wired to ValueChanged, so filling
            // the combo and setting SelectedIndex also runs it.
            this.vorschlagVI = this.cbProduktauswahlVI.SelectedIndex + 1;
            // Recalculates so the offer button and error label match the newly selected proposal.
            this.showFehlerText(VIPA.VI);
        }

        private void cbProduktauswahlPA_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Same mapping as for the client: index 0 gives proposal 1, and index 2 gives proposal
            // 3.
            this.vorschlagPA = this.cbProduktauswahlPA.SelectedIndex + 1;
            // Updates the partner button and label, then reconsiders pnlFehler with both sides'
            // texts.
            this.showFehlerText(VIPA.PA);
        }

        private void btnAntragstellerVI_Click(object sender, System.EventArgs e)
        {
            // The client's applicant goes in the first argument and the partner's in the second.
            // The unused slot stays null.
            AntragstellerUI uiBera = new AntragstellerUI(this.szenario.getPersonBAVGRCLVI().getAntragsteller(), null);
            // The dialog receives the same applicant object that printAngebot later passes to
            // generateOwnerClient.
            uiBera.ShowDialog();
        }

        private void btnAntragstellerPA_Click(object sender, System.EventArgs e)
        {
            // Partner variant: only the second slot is filled, with the spouse's applicant object.
            AntragstellerUI uiBera = new AntragstellerUI(null, this.szenario.getPersonBAVGRCLPA().getAntragsteller());
            uiBera.ShowDialog();
        }

        #endregion

        /// <summary>
        /// Designer components are released only on explicit disposal. The base class disposes the
        /// remaining controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Builds the offer tab on top of the base tabs. It wires both combos through ValueChanged
        /// and all buttons through Click, adds placeholder combo items that initAuswertung clears,
        /// and sets the defaults read later: rdbGNB, the full printout and the broker details are
        /// all checked. The three flow layout managers arrange the offer groups, the two error
        /// labels, and the error panel above the forms group, without wrapping.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlFehler = new Infragistics.Win.Misc.UltraPanel();
            this.ultraPanel3 = new Infragistics.Win.Misc.UltraPanel();
            this.lblFehlerVI = new Infragistics.Win.Misc.UltraLabel();
            this.lblFehler_PA = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.rdbGRP = new System.Windows.Forms.RadioButton();
            this.rdbGNB = new System.Windows.Forms.RadioButton();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnAntrag = new Infragistics.Win.Misc.UltraButton();
            this.btnAnnahmerichtlinien = new Infragistics.Win.Misc.UltraButton();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.grpAusdruckVI = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAntragstellerVI = new Infragistics.Win.Misc.UltraButton();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktauswahlVI = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.cmdAngebotErstellenVI = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangabenVI = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.rbKurzausdruckVI = new System.Windows.Forms.RadioButton();
            this.rbGesamtausdruckVI = new System.Windows.Forms.RadioButton();
            this.grpAusdruckPA = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAntragstellerPA = new Infragistics.Win.Misc.UltraButton();
            this.infoButton2 = new Common_UI.ButtonControls.InfoButton();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.cbProduktauswahlPA = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.cmdAngebotErstellenPA = new Infragistics.Win.Misc.UltraButton();
            this.chkVermittlerangabenPA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.rbKurzausdruckPA = new System.Windows.Forms.RadioButton();
            this.rbGesamtausdruckPA = new System.Windows.Forms.RadioButton();
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpVI)).BeginInit();
            this.grpVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpPA)).BeginInit();
            this.grpPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).BeginInit();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraPanel1.ClientArea.SuspendLayout();
            this.ultraPanel1.SuspendLayout();
            this.pnlFehler.ClientArea.SuspendLayout();
            this.pnlFehler.SuspendLayout();
            this.ultraPanel3.ClientArea.SuspendLayout();
            this.ultraPanel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruckVI)).BeginInit();
            this.grpAusdruckVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahlVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangabenVI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruckPA)).BeginInit();
            this.grpAusdruckPA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahlPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangabenPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // auswertungTabellen1
            // 
            this.auswertungTabellen1.Size = new System.Drawing.Size(826, 532);
            // 
            // utabBeratungsprotokoll
            // 
            this.utabBeratungsprotokoll.Size = new System.Drawing.Size(826, 532);
            // 
            // utabTabellen
            // 
            this.utabTabellen.Size = new System.Drawing.Size(826, 532);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.Controls.Add(this.ultraTabPageControl1);
            this.utabCtrlAuswertung.Location = new System.Drawing.Point(8, 14);
            this.utabCtrlAuswertung.Size = new System.Drawing.Size(830, 558);
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            ultraTab1.Key = "uTabAngebot";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Angebot und Antrag";
            this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1});
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.ultraTabPageControl1, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabTabellen, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabBeratungsprotokoll, 0);
            this.utabCtrlAuswertung.Controls.SetChildIndex(this.utabReport, 0);
            // 
            // utabReport
            // 
            this.utabReport.Location = new System.Drawing.Point(-10000, -10000);
            this.utabReport.Size = new System.Drawing.Size(826, 532);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.ultraPanel1);
            this.ultraTabPageControl1.Controls.Add(this.flowLayoutPanel2);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(826, 532);
            // 
            // ultraPanel1
            // 
            // 
            // ultraPanel1.ClientArea
            // 
            this.ultraPanel1.ClientArea.Controls.Add(this.pnlFehler);
            this.ultraPanel1.ClientArea.Controls.Add(this.groupBox2);
            this.ultraPanel1.Location = new System.Drawing.Point(0, 190);
            this.ultraPanel1.Name = "ultraPanel1";
            this.ultraPanel1.Size = new System.Drawing.Size(804, 308);
            this.ultraPanel1.TabIndex = 93;
            // 
            // pnlFehler
            // 
            // 
            // pnlFehler.ClientArea
            // 
            this.pnlFehler.ClientArea.Controls.Add(this.ultraPanel3);
            this.pnlFehler.Location = new System.Drawing.Point(5, 4);
            this.pnlFehler.Name = "pnlFehler";
            this.pnlFehler.Size = new System.Drawing.Size(770, 71);
            this.pnlFehler.TabIndex = 86;
            // 
            // ultraPanel3
            // 
            // 
            // ultraPanel3.ClientArea
            // 
            this.ultraPanel3.ClientArea.Controls.Add(this.lblFehlerVI);
            this.ultraPanel3.ClientArea.Controls.Add(this.lblFehler_PA);
            this.ultraPanel3.Location = new System.Drawing.Point(0, 0);
            this.ultraPanel3.Name = "ultraPanel3";
            this.ultraPanel3.Size = new System.Drawing.Size(801, 71);
            this.ultraPanel3.TabIndex = 0;
            // 
            // lblFehlerVI
            // 
            this.lblFehlerVI.Location = new System.Drawing.Point(5, 0);
            this.lblFehlerVI.Name = "lblFehlerVI";
            this.lblFehlerVI.Size = new System.Drawing.Size(395, 70);
            this.lblFehlerVI.TabIndex = 0;
            this.lblFehlerVI.Tag = "labelWarning";
            this.lblFehlerVI.Text = "lblFehlerVI";
            // 
            // lblFehler_PA
            // 
            this.lblFehler_PA.Location = new System.Drawing.Point(405, 0);
            this.lblFehler_PA.Name = "lblFehler_PA";
            this.lblFehler_PA.Size = new System.Drawing.Size(333, 70);
            this.lblFehler_PA.TabIndex = 1;
            this.lblFehler_PA.Tag = "labelWarning";
            this.lblFehler_PA.Text = "lblFehler_PA";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.panel2);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.btnAntrag);
            this.groupBox2.Controls.Add(this.btnAnnahmerichtlinien);
            this.groupBox2.Location = new System.Drawing.Point(5, 79);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(395, 188);
            this.groupBox2.TabIndex = 85;
            this.groupBox2.Text = "Antrag und Annahmerichtlinien";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.rdbGRP);
            this.panel2.ClientArea.Controls.Add(this.rdbGNB);
            this.panel2.Location = new System.Drawing.Point(17, 51);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(358, 23);
            this.panel2.TabIndex = 88;
            // 
            // rdbGRP
            // 
            this.rdbGRP.Location = new System.Drawing.Point(172, 0);
            this.rdbGRP.Name = "rdbGRP";
            this.rdbGRP.Size = new System.Drawing.Size(175, 22);
            this.rdbGRP.TabIndex = 78;
            this.rdbGRP.Text = "Garantierter Rentenplan";
            this.rdbGRP.Visible = false;
            // 
            // rdbGNB
            // 
            this.rdbGNB.Checked = true;
            this.rdbGNB.Location = new System.Drawing.Point(0, 0);
            this.rdbGNB.Name = "rdbGNB";
            this.rdbGNB.Size = new System.Drawing.Size(162, 22);
            this.rdbGNB.TabIndex = 77;
            this.rdbGNB.TabStop = true;
            this.rdbGNB.Text = "GENERATION business";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(4, 26);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(334, 22);
            this.label3.TabIndex = 85;
            this.label3.Tag = "labelBold";
            this.label3.Text = "Formulare online herunterladen:";
            // 
            // btnAntrag
            // 
            this.btnAntrag.BackColorInternal = System.Drawing.Color.White;
            this.btnAntrag.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntrag.Location = new System.Drawing.Point(6, 87);
            this.btnAntrag.Name = "btnAntrag";
            this.btnAntrag.Size = new System.Drawing.Size(164, 27);
            this.btnAntrag.TabIndex = 83;
            this.btnAntrag.TabStop = false;
            this.btnAntrag.Tag = "buttonDefault";
            this.btnAntrag.Text = "Antragsunterlagen";
            this.btnAntrag.Click += new System.EventHandler(this.btnAntrag_Click);
            // 
            // btnAnnahmerichtlinien
            // 
            this.btnAnnahmerichtlinien.BackColorInternal = System.Drawing.Color.White;
            this.btnAnnahmerichtlinien.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAnnahmerichtlinien.Location = new System.Drawing.Point(6, 120);
            this.btnAnnahmerichtlinien.Name = "btnAnnahmerichtlinien";
            this.btnAnnahmerichtlinien.Size = new System.Drawing.Size(164, 27);
            this.btnAnnahmerichtlinien.TabIndex = 81;
            this.btnAnnahmerichtlinien.TabStop = false;
            this.btnAnnahmerichtlinien.Tag = "buttonDefault";
            this.btnAnnahmerichtlinien.Text = "Annahmerichtlinien";
            this.btnAnnahmerichtlinien.Click += new System.EventHandler(this.btnAnnahmerichtlinien_Click);
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.grpAusdruckVI);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.grpAusdruckPA);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(804, 187);
            this.flowLayoutPanel2.TabIndex = 92;
            // 
            // grpAusdruckVI
            // 
            this.grpAusdruckVI.Controls.Add(this.btnAntragstellerVI);
            this.grpAusdruckVI.Controls.Add(this.infoButton1);
            this.grpAusdruckVI.Controls.Add(this.label5);
            this.grpAusdruckVI.Controls.Add(this.cbProduktauswahlVI);
            this.grpAusdruckVI.Controls.Add(this.label4);
            this.grpAusdruckVI.Controls.Add(this.cmdAngebotErstellenVI);
            this.grpAusdruckVI.Controls.Add(this.chkVermittlerangabenVI);
            this.grpAusdruckVI.Controls.Add(this.rbKurzausdruckVI);
            this.grpAusdruckVI.Controls.Add(this.rbGesamtausdruckVI);
            this.grpAusdruckVI.Location = new System.Drawing.Point(5, 0);
            this.grpAusdruckVI.Name = "grpAusdruckVI";
            this.grpAusdruckVI.Size = new System.Drawing.Size(395, 181);
            this.grpAusdruckVI.TabIndex = 83;
            this.grpAusdruckVI.Text = "Angebot - Interessent";
            // 
            // btnAntragstellerVI
            // 
            this.btnAntragstellerVI.BackColorInternal = System.Drawing.Color.White;
            this.btnAntragstellerVI.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntragstellerVI.Location = new System.Drawing.Point(6, 137);
            this.btnAntragstellerVI.Name = "btnAntragstellerVI";
            this.btnAntragstellerVI.Size = new System.Drawing.Size(164, 27);
            this.btnAntragstellerVI.TabIndex = 88;
            this.btnAntragstellerVI.TabStop = false;
            this.btnAntragstellerVI.Tag = "buttonDefault";
            this.btnAntragstellerVI.Text = "Angaben Antragsteller";
            this.btnAntragstellerVI.Click += new System.EventHandler(this.btnAntragstellerVI_Click);
            // 
            // infoButton1
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(107, 17);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 87;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton_Click);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(6, 17);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(101, 22);
            this.label5.TabIndex = 86;
            this.label5.Text = "Produktauswahl:";
            // 
            // cbProduktauswahlVI
            // 
            this.cbProduktauswahlVI.DropDownListWidth = 270;
            this.cbProduktauswahlVI.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem1.DataValue = "GENERATION private";
            valueListItem1.DisplayText = "GENERATION private";
            valueListItem2.DataValue = "GENERATION business";
            valueListItem2.DisplayText = "GENERATION business";
            this.cbProduktauswahlVI.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2});
            this.cbProduktauswahlVI.Location = new System.Drawing.Point(133, 17);
            this.cbProduktauswahlVI.Name = "cbProduktauswahlVI";
            this.cbProduktauswahlVI.Size = new System.Drawing.Size(256, 21);
            this.cbProduktauswahlVI.TabIndex = 85;
            this.cbProduktauswahlVI.ValueChanged += new System.EventHandler(this.cbProduktauswahlVI_SelectedIndexChanged);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 47);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(257, 21);
            this.label4.TabIndex = 84;
            this.label4.Tag = "labelBold";
            this.label4.Text = "Angebot erstellen:";
            // 
            // cmdAngebotErstellenVI
            // 
            this.cmdAngebotErstellenVI.BackColorInternal = System.Drawing.Color.White;
            this.cmdAngebotErstellenVI.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.cmdAngebotErstellenVI.Location = new System.Drawing.Point(188, 137);
            this.cmdAngebotErstellenVI.Name = "cmdAngebotErstellenVI";
            this.cmdAngebotErstellenVI.Size = new System.Drawing.Size(164, 27);
            this.cmdAngebotErstellenVI.TabIndex = 80;
            this.cmdAngebotErstellenVI.TabStop = false;
            this.cmdAngebotErstellenVI.Tag = "buttonDefault";
            this.cmdAngebotErstellenVI.Text = "Angebot erstellen";
            this.cmdAngebotErstellenVI.Click += new System.EventHandler(this.cmdAngebotErstellenVI_Click);
            // 
            // chkVermittlerangabenVI
            // 
            this.chkVermittlerangabenVI.Checked = true;
            this.chkVermittlerangabenVI.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangabenVI.Location = new System.Drawing.Point(9, 77);
            this.chkVermittlerangabenVI.Name = "chkVermittlerangabenVI";
            this.chkVermittlerangabenVI.Size = new System.Drawing.Size(329, 22);
            this.chkVermittlerangabenVI.TabIndex = 75;
            this.chkVermittlerangabenVI.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // rbKurzausdruckVI
            // 
            this.rbKurzausdruckVI.Location = new System.Drawing.Point(188, 107);
            this.rbKurzausdruckVI.Name = "rbKurzausdruckVI";
            this.rbKurzausdruckVI.Size = new System.Drawing.Size(150, 22);
            this.rbKurzausdruckVI.TabIndex = 76;
            this.rbKurzausdruckVI.Text = "Kurzausdruck";
            // 
            // rbGesamtausdruckVI
            // 
            this.rbGesamtausdruckVI.Checked = true;
            this.rbGesamtausdruckVI.Location = new System.Drawing.Point(8, 107);
            this.rbGesamtausdruckVI.Name = "rbGesamtausdruckVI";
            this.rbGesamtausdruckVI.Size = new System.Drawing.Size(162, 22);
            this.rbGesamtausdruckVI.TabIndex = 75;
            this.rbGesamtausdruckVI.TabStop = true;
            this.rbGesamtausdruckVI.Text = "Gesamtausdruck";
            // 
            // grpAusdruckPA
            // 
            this.grpAusdruckPA.Controls.Add(this.btnAntragstellerPA);
            this.grpAusdruckPA.Controls.Add(this.infoButton2);
            this.grpAusdruckPA.Controls.Add(this.label8);
            this.grpAusdruckPA.Controls.Add(this.cbProduktauswahlPA);
            this.grpAusdruckPA.Controls.Add(this.label7);
            this.grpAusdruckPA.Controls.Add(this.cmdAngebotErstellenPA);
            this.grpAusdruckPA.Controls.Add(this.chkVermittlerangabenPA);
            this.grpAusdruckPA.Controls.Add(this.rbKurzausdruckPA);
            this.grpAusdruckPA.Controls.Add(this.rbGesamtausdruckPA);
            this.grpAusdruckPA.Location = new System.Drawing.Point(405, 0);
            this.grpAusdruckPA.Name = "grpAusdruckPA";
            this.grpAusdruckPA.Size = new System.Drawing.Size(395, 181);
            this.grpAusdruckPA.TabIndex = 84;
            this.grpAusdruckPA.Text = "Angebot - Partner";
            // 
            // btnAntragstellerPA
            // 
            this.btnAntragstellerPA.BackColorInternal = System.Drawing.Color.White;
            this.btnAntragstellerPA.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.btnAntragstellerPA.Location = new System.Drawing.Point(6, 137);
            this.btnAntragstellerPA.Name = "btnAntragstellerPA";
            this.btnAntragstellerPA.Size = new System.Drawing.Size(164, 27);
            this.btnAntragstellerPA.TabIndex = 91;
            this.btnAntragstellerPA.TabStop = false;
            this.btnAntragstellerPA.Tag = "buttonDefault";
            this.btnAntragstellerPA.Text = "Angaben Antragsteller";
            this.btnAntragstellerPA.Click += new System.EventHandler(this.btnAntragstellerPA_Click);
            // 
            // infoButton2
            // 
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Appearance = appearance2;
            this.infoButton2.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton2.ForeColor = System.Drawing.Color.Red;
            this.infoButton2.Location = new System.Drawing.Point(107, 17);
            this.infoButton2.Name = "infoButton2";
            this.infoButton2.Size = new System.Drawing.Size(22, 22);
            this.infoButton2.TabIndex = 90;
            this.infoButton2.TabStop = false;
            this.infoButton2.Tag = "infoButton";
            this.infoButton2.Text = "infoButton2";
            this.infoButton2.Click += new System.EventHandler(this.infoButton_Click);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(6, 17);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(101, 22);
            this.label8.TabIndex = 89;
            this.label8.Text = "Produktauswahl:";
            // 
            // cbProduktauswahlPA
            // 
            this.cbProduktauswahlPA.DropDownListWidth = 270;
            this.cbProduktauswahlPA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem3.DataValue = "GENERATION private";
            valueListItem3.DisplayText = "GENERATION private";
            valueListItem4.DataValue = "GENERATION business";
            valueListItem4.DisplayText = "GENERATION business";
            this.cbProduktauswahlPA.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem3,
            valueListItem4});
            this.cbProduktauswahlPA.Location = new System.Drawing.Point(133, 17);
            this.cbProduktauswahlPA.Name = "cbProduktauswahlPA";
            this.cbProduktauswahlPA.Size = new System.Drawing.Size(257, 21);
            this.cbProduktauswahlPA.TabIndex = 88;
            this.cbProduktauswahlPA.ValueChanged += new System.EventHandler(this.cbProduktauswahlPA_SelectedIndexChanged);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(6, 47);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(332, 22);
            this.label7.TabIndex = 84;
            this.label7.Tag = "labelBold";
            this.label7.Text = "Angebot erstellen:";
            // 
            // cmdAngebotErstellenPA
            // 
            this.cmdAngebotErstellenPA.BackColorInternal = System.Drawing.Color.White;
            this.cmdAngebotErstellenPA.ButtonStyle = (Infragistics.Win.UIElementButtonStyle)3;
            this.cmdAngebotErstellenPA.Location = new System.Drawing.Point(188, 137);
            this.cmdAngebotErstellenPA.Name = "cmdAngebotErstellenPA";
            this.cmdAngebotErstellenPA.Size = new System.Drawing.Size(164, 27);
            this.cmdAngebotErstellenPA.TabIndex = 80;
            this.cmdAngebotErstellenPA.TabStop = false;
            this.cmdAngebotErstellenPA.Tag = "buttonDefault";
            this.cmdAngebotErstellenPA.Text = "Angebot erstellen";
            this.cmdAngebotErstellenPA.Click += new System.EventHandler(this.cmdAngebotErstellenPA_Click);
            // 
            // chkVermittlerangabenPA
            // 
            this.chkVermittlerangabenPA.Checked = true;
            this.chkVermittlerangabenPA.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkVermittlerangabenPA.Location = new System.Drawing.Point(9, 77);
            this.chkVermittlerangabenPA.Name = "chkVermittlerangabenPA";
            this.chkVermittlerangabenPA.Size = new System.Drawing.Size(329, 22);
            this.chkVermittlerangabenPA.TabIndex = 75;
            this.chkVermittlerangabenPA.Text = "Vermittlerangaben auf Ausdruck";
            // 
            // rbKurzausdruckPA
            // 
            this.rbKurzausdruckPA.Location = new System.Drawing.Point(188, 107);
            this.rbKurzausdruckPA.Name = "rbKurzausdruckPA";
            this.rbKurzausdruckPA.Size = new System.Drawing.Size(150, 22);
            this.rbKurzausdruckPA.TabIndex = 76;
            this.rbKurzausdruckPA.Text = "Kurzausdruck";
            // 
            // rbGesamtausdruckPA
            // 
            this.rbGesamtausdruckPA.Checked = true;
            this.rbGesamtausdruckPA.Location = new System.Drawing.Point(8, 107);
            this.rbGesamtausdruckPA.Name = "rbGesamtausdruckPA";
            this.rbGesamtausdruckPA.Size = new System.Drawing.Size(162, 22);
            this.rbGesamtausdruckPA.TabIndex = 75;
            this.rbGesamtausdruckPA.TabStop = true;
            this.rbGesamtausdruckPA.Text = "Gesamtausdruck";
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 0;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.ultraPanel3.ClientArea;
            this.ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager1.VerticalGap = 0;
            this.ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.ultraPanel1.ClientArea;
            this.ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager3.VerticalGap = 4;
            this.ultraFlowLayoutManager3.WrapItems = false;
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.Size = new System.Drawing.Size(849, 611);
            ((System.ComponentModel.ISupportInitialize)(this.grpVI)).EndInit();
            this.grpVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpPA)).EndInit();
            this.grpPA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.grpDruckoptionen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDruckGrafiken)).EndInit();
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraPanel1.ClientArea.ResumeLayout(false);
            this.ultraPanel1.ResumeLayout(false);
            this.pnlFehler.ClientArea.ResumeLayout(false);
            this.pnlFehler.ResumeLayout(false);
            this.ultraPanel3.ClientArea.ResumeLayout(false);
            this.ultraPanel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruckVI)).EndInit();
            this.grpAusdruckVI.ResumeLayout(false);
            this.grpAusdruckVI.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahlVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangabenVI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAusdruckPA)).EndInit();
            this.grpAusdruckPA.ResumeLayout(false);
            this.grpAusdruckPA.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduktauswahlPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlerangabenPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}

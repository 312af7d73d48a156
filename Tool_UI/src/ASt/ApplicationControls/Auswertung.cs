/*
 * Builds the report tab of this tool on top of the common report screen. The constructor lays out
 * two extra group boxes, puts this tool's own tables control on the tables tab, and for AST_BU
 * relabels the date field. When the base class calls initAuswertung, it sets the text generator,
 * file name and date. It may switch the scenario to the classic pension and caps the fund switch
 * count. It then checks and enables one box of each option pair and writes product names into
 * their labels. Print settings later read both group boxes, and the date editor writes back to the
 * scenario when it is validated.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using EvraRia.Util;

using Common_Base.Config;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;

using Tool_Core.ASt.Model;
using Tool_Core.ASt.Model.SzenarioDaten;

namespace Tool_UI.ASt.ApplicationControls
{
    /// <summary>
    /// Report screen for this tool that adds the recommendation and information group boxes to the
    /// base report tab.
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        /// <summary>
        /// Designer container; Dispose releases it only when it is not null.
        /// </summary>
        private IContainer components;

        /// <summary>
        /// These check boxes reach the print settings through setPrintSettingsDetails, which reads
        /// them from their group boxes.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBreakEvenAlter;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktanalyseKapital;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRenteKapital;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseKlassischeRente;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseBasisrente;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktalternativen;
        /// <summary>
        /// Passed with grpInformation to getPrintSettingsDetailsFromGroupbox, so a check box added
        /// to either group box is picked up for printing without further code.
        /// </summary>
        public Infragistics.Win.Misc.UltraGroupBox grpSparplan;
        public Infragistics.Win.Misc.UltraGroupBox grpInformation;

        /// <summary>
        /// Partner of chkProduktanalyseKapital; its designer text ends in "- Kapital", while the
        /// other box ends in "- Rente", so the names do not show which is the pension variant.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktanalyseKapitalKapital;
        /// <summary>
        /// Holds "Analyse vom" from the designer; the constructor changes it to "Beratung vom" for
        /// AST_BU.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel label3;
        /// <summary>
        /// Filled from the scenario in initAuswertung and written back to it in
        /// Beratungsdatum_Validated.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;

        public Auswertung()
        {
            InitializeComponent();
            this.loadCustomAuswertung();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);

            // Without an application context the configuration lookup below is skipped, so the
            // label keeps its designer text.
            if (AppContextProvider.getApplicationContext() == null) 
                return;

            // Only for AST_BU does the date label read as a consultation date rather than an
            // analysis date.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.AST_BU)
                label3.Text = "Beratung vom";        
        }


        /// <summary>
        /// Besides the UI, this changes model state: the scenario's selected pension product and
        /// its fund switch count can both be overwritten here.
        /// </summary>
        protected override void initAuswertung()
        {
            // The base part runs first, so the assignments below take effect after it.
            base.initAuswertung();

            // The cast assumes the customer's scenario is always an AStRechnerSzenario.
            AStRechnerSzenario szenario = (AStRechnerSzenario) Kunde.getSzenario();

            // generates the text for the report
            this.TextGenerator = this.getTXTextGenReport();

            // set the output filename
            this.DocumentName = Kunde.getInteressent().getName() + "_" +
                                Kunde.getInteressent().getVorname() + "_" +
                                Kunde.getAktuellesProgramm().getProgrammName() + "_" +
                                AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            // default values for the beratungsvorschlag
            Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();

            // This must run before the product check below: when the insured person's pension
            // start age is below the earliest subsidised start age for Basisrente, the scenario is
            // switched to the classic pension, so the Basisrente branch is never taken for that
            // case.
            if (Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERT_1) < Kunde.getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente())
            {
                // The product is set on the scenario itself, so the switch outlasts this screen
                // and the checks below see it.
                szenario.setSelectedRentenprodukt(Rentenprodukt.KLASSISCHEN_RENTE);
            }

            // Exactly one option of each pair is checked and enabled: the Basisrente or classic
            // pension analysis, and the fund analysis for pension or for capital. Basisrente
            // always counts as the pension variant; otherwise the payout type decides.
            if (szenario.getSelectedRentenprodukt().Equals(Rentenprodukt.BASISRENTE))
            {
                // With Basisrente, both classic pension boxes are unchecked and disabled, so only
                // the Basisrente analysis can be chosen for printing.
                this.chkProduktAnalyseBasisrente.Checked = true;
                this.chkProduktAnalyseBasisrente.Enabled = true;
                this.chkProduktAnalyseKlassischeRente.Checked = false;
                this.chkProduktAnalyseKlassischeRente.Enabled = false;
                this.chkProduktAnalyseKlassischeRenteKapital.Checked = false;
                this.chkProduktAnalyseKlassischeRenteKapital.Enabled = false;

                // The fund box with the "- Rente" text is the one enabled here, together with
                // Basisrente.
                this.chkProduktanalyseKapital.Checked = true;
                this.chkProduktanalyseKapital.Enabled = true;
                this.chkProduktanalyseKapitalKapital.Checked = false;
                this.chkProduktanalyseKapitalKapital.Enabled = false;
            }
            else
            {
                // The Basisrente box is off in both payout branches below.
                this.chkProduktAnalyseBasisrente.Checked = false;
                this.chkProduktAnalyseBasisrente.Enabled = false;

                // Only RENTE leads to the pension boxes; any other payout type goes to the capital
                // boxes.
                if (szenario.getAuszahlungsart().Equals(Auszahlungsart.RENTE))
                {
                    this.chkProduktAnalyseKlassischeRente.Checked = true;
                    this.chkProduktAnalyseKlassischeRente.Enabled = true;
                    this.chkProduktAnalyseKlassischeRenteKapital.Checked = false;
                    this.chkProduktAnalyseKlassischeRenteKapital.Enabled = false;

                    this.chkProduktanalyseKapital.Checked = true;
                    this.chkProduktanalyseKapital.Enabled = true;
                    this.chkProduktanalyseKapitalKapital.Checked = false;
                    this.chkProduktanalyseKapitalKapital.Enabled = false;
                }
                else
                {
                    // Capital payout: in both pairs the "Kapital" box is the checked and enabled
                    // one.
                    this.chkProduktAnalyseKlassischeRente.Checked = false;
                    this.chkProduktAnalyseKlassischeRente.Enabled = false;
                    this.chkProduktAnalyseKlassischeRenteKapital.Checked = true;
                    this.chkProduktAnalyseKlassischeRenteKapital.Enabled = true;

                    this.chkProduktanalyseKapital.Checked = false;
                    this.chkProduktanalyseKapital.Enabled = false;
                    this.chkProduktanalyseKapitalKapital.Checked = true;
                    this.chkProduktanalyseKapitalKapital.Enabled = true;
                }
            }

            // The label texts hold a {0} placeholder that string.Format fills only once; a second
            // run of initAuswertung on the same controls finds no placeholder and keeps the first
            // product name.
            this.chkProduktAnalyseBasisrente.Text = string.Format(chkProduktAnalyseBasisrente.Text, szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegBasisrente().getProdukt());
            // All three labels are filled whichever branch ran above, so disabled boxes show their
            // product name too.
            this.chkProduktAnalyseKlassischeRente.Text = string.Format(chkProduktAnalyseKlassischeRente.Text, szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRente().getProdukt());
            // The capital label takes its product from its own route,
            // getVersorgungswegKlassischeRenteKapital, not from the pension route.
            this.chkProduktAnalyseKlassischeRenteKapital.Text = string.Format(chkProduktAnalyseKlassischeRenteKapital.Text, szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungswegKlassischeRenteKapital().getProdukt());
            // Fund product name used in both fund labels below.
            string varInvestmentfonds;
            // The fund product for the labels and the switch limit comes from the pension fund for
            // the RISIKO variant and from the equity fund for every other variant.
            if (szenario.getVersorgungsluecke().getProduktVariante() == ProduktVariante.RISIKO)
            {
                varInvestmentfonds = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getProdukt();
                // If more fund switches are set than whole calendar years lie between contribution
                // start and pension start, the count is cut to that year span minus one. Example:
                // start 2020, pension 2035 gives a span of 15, so a count of 20 becomes 14; a
                // count of exactly 15 is left as it is.
                if (szenario.getAnzahlFondswechsel() > szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getRentenbeginnJahr().getYear() - szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getBeitragsbeginn().getYear())
                {
                    szenario.setAnzahlFondswechsel((szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getRentenbeginnJahr().getYear() - szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegRentenFonds().getBeitragsbeginn().getYear()) - 1);
                }
            }
            else
            {
                varInvestmentfonds = szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getProdukt();
                // This is the same cap as in the RISIKO branch, with the years taken from the
                // equity fund route.
                if (szenario.getAnzahlFondswechsel() > szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getRentenbeginnJahr().getYear() - szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getBeitragsbeginn().getYear())
                {
                    szenario.setAnzahlFondswechsel((szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getRentenbeginnJahr().getYear() - szenario.getEmpfehlungRentenProdukteEinmalBeitrag().getVersorgungsWegAktienFonds().getBeitragsbeginn().getYear()) - 1);
                }
            }
            // The fund labels use the literal token <varInvestmentfonds> instead of {0}; as with
            // the format calls, the replacement only takes effect while the token is still in the
            // text.
            this.chkProduktanalyseKapital.Text = chkProduktanalyseKapital.Text.Replace("<varInvestmentfonds>", varInvestmentfonds);
            this.chkProduktanalyseKapitalKapital.Text = chkProduktanalyseKapitalKapital.Text.Replace("<varInvestmentfonds>", varInvestmentfonds);
        }

        private void loadCustomAuswertung()
        {
            // The inherited tables control is replaced by this tool's own version; it has to be
            // removed from the tab first so the tab does not hold both.
            this.utabTabellen.Controls.Remove(auswertungTabellen1);
            // The new instance is assigned to the inherited field auswertungTabellen1, so
            // base-class code that uses that field reaches this tool's tables control.
            auswertungTabellen1 = new Tool_UI.ASt.Auswertung.AuswertungTabellen();
            // Docked to fill the tab, like the control it replaces.
            this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.utabTabellen.Controls.Add(auswertungTabellen1);
        }

        protected override void setPrintSettingsDetails()
        {
            // The base entries are gathered first, so this screen's options are listed after them.
            base.setPrintSettingsDetails();
            // Adds the check boxes of both group boxes of this screen to the print settings after
            // the base ones.
            base.getPrintSettingsDetailsFromGroupbox(grpSparplan);
            base.getPrintSettingsDetailsFromGroupbox(grpInformation);
        }

        /// <summary>
        /// Creates a new generator on every call; initAuswertung stores it in TextGenerator.
        /// </summary>
        private Tool_Print.ASt.Print.TXTextGenReport getTXTextGenReport()
        {
            return new Tool_Print.ASt.Print.TXTextGenReport();
        }

        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // The typed text is parsed when the editor loses focus and written back to the
            // scenario, so the date survives a reload of the screen.
            this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
        }

        /// <summary>
        /// The container is disposed only when disposing is true, that is on an explicit Dispose
        /// call and not from a finalizer.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null)) components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the two group boxes and moves or resizes inherited controls. The inherited
        /// containers suspend layout before the changes and resume it afterwards. BeginInit and
        /// EndInit bracket the tab control and the date editor, so their settings are applied as
        /// one batch.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpSparplan = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkProduktanalyseKapitalKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBreakEvenAlter = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktanalyseKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRenteKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseKlassischeRente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktAnalyseBasisrente = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkProduktalternativen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.grpSparplan.SuspendLayout();
            this.SuspendLayout();



            // overwritten controls from Common_UI
            this.chkPersEinkommen.Location = new System.Drawing.Point(10, 55);
            this.chkPersEinkommen.Size = new System.Drawing.Size(355, 19);

            this.chkDeckblatt.Location = new System.Drawing.Point(10, 29);
            this.chkDeckblatt.Size = new System.Drawing.Size(355, 19);

            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnDokumentAnsicht.Location = new System.Drawing.Point(334, 412);

            this.grpInhalte.Size = new System.Drawing.Size(374, 88);

            this.grpDruckoptionen.Location = new System.Drawing.Point(6, 319);
            this.grpDruckoptionen.Size = new System.Drawing.Size(754, 74);

            this.label6.Location = new System.Drawing.Point(37, 89);


            // UltraTabControl utabCtrlAuswertung
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;

            this.utabReport.Controls.Add(grpSparplan);
            this.utabReport.Controls.Add(grpInformation);
            this.utabReport.Controls.SetChildIndex(grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(grpSparplan, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);


            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(Beratungsdatum);
            this.grpInformation.Controls.Add(label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(386, 6);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 88);
            this.grpInformation.TabIndex = 64;
            this.grpInformation.TabStop = false;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(262, 58);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 40;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(22, 58);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 39;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(333, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // grpSparplan
            // 
            this.grpSparplan.Controls.Add(this.chkProduktanalyseKapitalKapital);
            this.grpSparplan.Controls.Add(this.chkBreakEvenAlter);
            this.grpSparplan.Controls.Add(this.chkProduktanalyseKapital);
            this.grpSparplan.Controls.Add(this.chkProduktAnalyseKlassischeRenteKapital);
            this.grpSparplan.Controls.Add(this.chkProduktAnalyseKlassischeRente);
            this.grpSparplan.Controls.Add(this.chkProduktAnalyseBasisrente);
            this.grpSparplan.Controls.Add(this.chkProduktalternativen);
            this.grpSparplan.Location = new System.Drawing.Point(6, 100);
            this.grpSparplan.Name = "grpSparplan";
            this.grpSparplan.Size = new System.Drawing.Size(374, 213);
            this.grpSparplan.TabIndex = 65;
            this.grpSparplan.TabStop = false;
            this.grpSparplan.Text = "Empfehlung";
            // 
            // chkProduktanalyseKapitalKapital
            // 
            this.chkProduktanalyseKapitalKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktanalyseKapitalKapital.Checked = true;
            this.chkProduktanalyseKapitalKapital.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktanalyseKapitalKapital.Location = new System.Drawing.Point(10, 159);
            this.chkProduktanalyseKapitalKapital.Name = "chkProduktanalyseKapitalKapital";
            this.chkProduktanalyseKapitalKapital.Size = new System.Drawing.Size(355, 19);
            this.chkProduktanalyseKapitalKapital.TabIndex = 45;
            this.chkProduktanalyseKapitalKapital.Text = "Produktanalyse <varInvestmentfonds> - Kapital";
            // 
            // chkBreakEvenAlter
            // 
            this.chkBreakEvenAlter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBreakEvenAlter.Checked = true;
            this.chkBreakEvenAlter.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkBreakEvenAlter.Location = new System.Drawing.Point(10, 185);
            this.chkBreakEvenAlter.Name = "chkBreakEvenAlter";
            this.chkBreakEvenAlter.Size = new System.Drawing.Size(355, 19);
            this.chkBreakEvenAlter.TabIndex = 44;
            this.chkBreakEvenAlter.Text = "Ermittlung Break-Even-Alter";
            // 
            // chkProduktanalyseKapital
            // 
            this.chkProduktanalyseKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktanalyseKapital.Checked = true;
            this.chkProduktanalyseKapital.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktanalyseKapital.Location = new System.Drawing.Point(10, 133);
            this.chkProduktanalyseKapital.Name = "chkProduktanalyseKapital";
            this.chkProduktanalyseKapital.Size = new System.Drawing.Size(355, 19);
            this.chkProduktanalyseKapital.TabIndex = 43;
            this.chkProduktanalyseKapital.Text = "Produktanalyse <varInvestmentfonds> - Rente";
            // 
            // chkProduktAnalyseKlassischeRenteKapital
            // 
            this.chkProduktAnalyseKlassischeRenteKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRenteKapital.Checked = true;
            this.chkProduktAnalyseKlassischeRenteKapital.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRenteKapital.Location = new System.Drawing.Point(10, 107);
            this.chkProduktAnalyseKlassischeRenteKapital.Name = "chkProduktAnalyseKlassischeRenteKapital";
            this.chkProduktAnalyseKlassischeRenteKapital.Size = new System.Drawing.Size(355, 19);
            this.chkProduktAnalyseKlassischeRenteKapital.TabIndex = 42;
            this.chkProduktAnalyseKlassischeRenteKapital.Text = "Produktanalyse {0} - Kapital";
            // 
            // chkProduktAnalyseKlassischeRente
            // 
            this.chkProduktAnalyseKlassischeRente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseKlassischeRente.Checked = true;
            this.chkProduktAnalyseKlassischeRente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseKlassischeRente.Location = new System.Drawing.Point(10, 81);
            this.chkProduktAnalyseKlassischeRente.Name = "chkProduktAnalyseKlassischeRente";
            this.chkProduktAnalyseKlassischeRente.Size = new System.Drawing.Size(355, 19);
            this.chkProduktAnalyseKlassischeRente.TabIndex = 41;
            this.chkProduktAnalyseKlassischeRente.Text = "Produktanalyse {0} - Rente";
            // 
            // chkProduktAnalyseBasisrente
            // 
            this.chkProduktAnalyseBasisrente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseBasisrente.Checked = true;
            this.chkProduktAnalyseBasisrente.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseBasisrente.Location = new System.Drawing.Point(10, 55);
            this.chkProduktAnalyseBasisrente.Name = "chkProduktAnalyseBasisrente";
            this.chkProduktAnalyseBasisrente.Size = new System.Drawing.Size(355, 19);
            this.chkProduktAnalyseBasisrente.TabIndex = 40;
            this.chkProduktAnalyseBasisrente.Text = "Produktanalyse {0}";
            // 
            // chkProduktalternativen
            // 
            this.chkProduktalternativen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktalternativen.Checked = true;
            this.chkProduktalternativen.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktalternativen.Location = new System.Drawing.Point(10, 29);
            this.chkProduktalternativen.Name = "chkProduktalternativen";
            this.chkProduktalternativen.Size = new System.Drawing.Size(355, 19);
            this.chkProduktalternativen.TabIndex = 39;
            this.chkProduktalternativen.Text = "Produktvergleich";
            // 
            // Auswertung
            // 
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.grpSparplan.ResumeLayout(false);
            this.ResumeLayout(false);
        }

       
    }
}

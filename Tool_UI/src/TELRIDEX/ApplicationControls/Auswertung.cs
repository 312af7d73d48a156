/*
 * Shows the Riester report screen, built on the shared evaluation control, and adds two group
 * boxes to its report tab: a recommendation row and an information box. The constructor builds
 * these controls, swaps in the Riester tables control, applies the visual style and may relabel
 * the date. initAuswertung then runs after the base initialization. It sets the report generator
 * and the document names, loads the consultation date from the client's scenario, and lays out the
 * recommendation row according to the tariff finder settings and the Riester path's ignore flag.
 * When printing, setPrintSettingsDetails adds both group boxes to the selection, and editing the
 * date writes it back to the scenario.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;

using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Print.Interfaces;
using EvraRia.Util;

using Tool_Core.Riester.Model.SzenarioDaten;

using Tool_Print.TELRIDEX.Print;

using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;

using Infragistics.Win;

namespace Tool_UI.TELRIDEX.ApplicationControls
{
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {

        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Checkbox for the Riester product analysis. initAuswertung changes its text and width
        /// depending on whether the tariff finder is active.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkProduktAnalyseRiester;

        private Infragistics.Win.Misc.UltraGroupBox grpEmpfehlung;
        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        /// <summary>
        /// Starts checked, so the projection note is part of the report unless the user clears it.
        /// </summary>
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel flowLayoutPanel1;
        private Infragistics.Win.Misc.UltraPanel pnlUeberschrift;
        private Infragistics.Win.Misc.UltraPanel pnlRiester;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        /// <summary>
        /// Tariff comparison checkbox at x=293. It is shown only in tariff finder mode, and there
        /// it is enabled only when a comparison can be produced.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRiesterTarife;
        /// <summary>
        /// Stacks the header panel and the Riester panel inside flowLayoutPanel1 with a 4-pixel
        /// vertical gap.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

        public Auswertung()
        {
            InitializeComponent(); 
            // Replaces the base tables control on the tables tab before the screen is shown.
            loadCustomAuswertung();

            this.setVisualStyle();

            // In the Dynamisch programme variant the date label reads as a consultation date
            // instead of an analysis date.
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung().Equals(Programmkennung.Dynamisch))
                label3.Text = "Beratung vom";

        }

        protected override void initAuswertung()
        {
            base.initAuswertung();

            // This is the Riester report generator that the report view uses to build the
            // document.
            this.TextGenerator = getTXTextGenReport();
            // Document names combine surname, first name, a fixed label and the short calculation
            // date, e.g. surname_firstname_Riester-Rechner_ followed by that date.
            this.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Riester-Rechner_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            // The broker protocol gets its own default name from the same parts, with
            // Vermittlerprotokoll as the fixed label.
            beratungsprotokoll1.DefaultDocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_Vermittlerprotokoll_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
            beratungsprotokoll1.DocumentTitel = "Vermittler-Protokoll";

            // The editor is filled from the scenario's consultation date; Beratungsdatum_Validated
            // writes later edits back to the scenario.
            Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();

            // The cast requires the current scenario to be a RiesterSzenario; any other scenario
            // type throws InvalidCastException here.
            RiesterSzenario riesterszenario = (RiesterSzenario)Kunde.getSzenario();
            // Tariff finder mode needs both the application licence flag and the user's setting;
            // it shows the column header panel and shortens the analysis box to 217 wide so the
            // tariff box at x=293 sits under the "Tarife" header.
            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder() && UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
            {
                this.chkProduktAnalyseRiester.Text = "Riester-Rente";
                this.pnlUeberschrift.Visible = true;
                this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
                this.chkRiesterTarife.Visible = true;

                // Builds the tariff finder query from the scenario's tariff finder list for the
                // Riester pension type; the service below produces its output from this query.
                IInputTarifFinder inputTarifFinder = new InputTarifFinder(Kunde.getSzenario().getTariffinderTarife(), Rententyp.RIESTER_RENTE, false);
                TariffinderService tarifinderService = new TariffinderService(inputTarifFinder);
                // The tariff comparison is offered only when the tariff finder returns at least
                // one tariff and the weighting sum for RIESTER_RENTE is exactly 1.0; otherwise the
                // box is disabled and cleared so the report cannot request an empty comparison.
                if (tarifinderService.getOutputTarifFinder().getTarifListe().size() <= 0 || !riesterszenario.getTariffinderTarife().getSummeGewichtung(Rententyp.RIESTER_RENTE).Equals(1.0M))
                {
                    this.chkRiesterTarife.Enabled = false;
                    this.chkRiesterTarife.Checked = false;
                }
                else
                {
                    this.chkRiesterTarife.Enabled = true;
                    this.chkRiesterTarife.Checked = true;
                }
            }
            else
            {
                // Without the tariff finder the header is hidden and the analysis box is widened
                // to 285 with its full label, since it stands alone in the row.
                this.pnlUeberschrift.Visible = false;
                this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
                this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(285, 22);
                this.chkRiesterTarife.Visible = false;
                this.chkRiesterTarife.Checked = false;

            }
            // The Riester path is always marked selected on this screen; if it is flagged ignore,
            // both Riester boxes are hidden and unchecked so neither section reaches the printed
            // report.
            riesterszenario.getVersorgungsWegRiester().setSelektiert(true);
            if (riesterszenario.getVersorgungsWegRiester().isIgnore())
            {
                chkProduktAnalyseRiester.Visible = false;
                chkProduktAnalyseRiester.Checked = false;

                chkRiesterTarife.Visible = false;
                chkRiesterTarife.Checked = false;
            }
        }


        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();
            // Both extra group boxes are read after the base settings so the Riester choices and
            // the projection note are added to the print selection.
            this.getPrintSettingsDetailsFromGroupbox(this.grpEmpfehlung);
            this.getPrintSettingsDetailsFromGroupbox(this.grpInformation);
        }

        private void loadCustomAuswertung()
        {
            // Swaps the base tables control for the Riester-specific one, keeping it docked in the
            // same tab page.
            this.utabTabellen.Controls.Remove(this.auswertungTabellen1);
            // The new control is the TELRIDEX tables control; the old instance is detached from
            // the tab page before it is replaced.
            this.auswertungTabellen1 = new Tool_UI.TELRIDEX.Auswertung.AuswertungTabellen();
            this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.utabTabellen.Controls.Add(this.auswertungTabellen1);
        }

        private Tool_Print.TELRIDEX.Print.TXTextGenReport getTXTextGenReport()
        {
            return new Tool_Print.TELRIDEX.Print.TXTextGenReport();
        }

        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            // The typed text is parsed on validation, so the scenario's consultation date follows
            // what the editor shows rather than its Value.
            Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(Beratungsdatum.Text));
        }

        /// <summary>
        /// Disposes the designer components, such as the flow layout manager, before the base
        /// control releases its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: the recommendation group holds the flow panel with the column header
        /// row (Analyse at x=196, Tarife at x=271) and the Riester row. The information group holds
        /// the projection note checkbox, the date label and the date editor, whose Validated
        /// handler is attached here. Layout is suspended on all affected containers first and
        /// resumed at the end.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.chkProduktAnalyseRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfehlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlUeberschrift = new Infragistics.Win.Misc.UltraPanel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlRiester = new Infragistics.Win.Misc.UltraPanel();
            this.chkRiesterTarife = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
            this.grpInhalte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).BeginInit();
            this.grpEmpfehlung.SuspendLayout();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlUeberschrift.ClientArea.SuspendLayout();
            this.pnlUeberschrift.SuspendLayout();
            this.pnlRiester.ClientArea.SuspendLayout();
            this.pnlRiester.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).BeginInit();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpEmpfehlung);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpEmpfehlung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            // 
            // chkProduktAnalyseRiester
            // 
            this.chkProduktAnalyseRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkProduktAnalyseRiester.Checked = true;
            this.chkProduktAnalyseRiester.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProduktAnalyseRiester.Location = new System.Drawing.Point(22, 0);
            this.chkProduktAnalyseRiester.Name = "chkProduktAnalyseRiester";
            this.chkProduktAnalyseRiester.Size = new System.Drawing.Size(217, 22);
            this.chkProduktAnalyseRiester.TabIndex = 20;
            this.chkProduktAnalyseRiester.Text = "Produktanalyse Riester-Rente";
            // 
            // grpEmpfehlung
            // 
            this.grpEmpfehlung.Controls.Add(this.flowLayoutPanel1);
            this.grpEmpfehlung.Location = new System.Drawing.Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new System.Drawing.Size(374, 190);
            this.grpEmpfehlung.TabIndex = 61;
            this.grpEmpfehlung.Text = "Empfehlung";
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlUeberschrift);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlRiester);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 25);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(374, 104);
            this.flowLayoutPanel1.TabIndex = 21;
            // 
            // pnlUeberschrift.ClientArea
            // 
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label5);
            this.pnlUeberschrift.ClientArea.Controls.Add(this.label4);
            this.pnlUeberschrift.Location = new System.Drawing.Point(0, 4);
            this.pnlUeberschrift.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlUeberschrift.Name = "pnlUeberschrift";
            this.pnlUeberschrift.Size = new System.Drawing.Size(374, 22);
            this.pnlUeberschrift.TabIndex = 0;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(271, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 22);
            this.label5.TabIndex = 49;
            this.label5.Text = "Tarife";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(196, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(69, 22);
            this.label4.TabIndex = 48;
            this.label4.Text = "Analyse";
            // 
            // pnlRiester.ClientArea
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.chkRiesterTarife);
            this.pnlRiester.ClientArea.Controls.Add(this.chkProduktAnalyseRiester);
            this.pnlRiester.Location = new System.Drawing.Point(0, 30);
            this.pnlRiester.Margin = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(374, 22);
            this.pnlRiester.TabIndex = 1;
            // 
            // chkRiesterTarife
            // 
            this.chkRiesterTarife.Location = new System.Drawing.Point(293, 0);
            this.chkRiesterTarife.Name = "chkRiesterTarife";
            this.chkRiesterTarife.Size = new System.Drawing.Size(22, 22);
            this.chkRiesterTarife.TabIndex = 23;
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 216);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 190);
            this.grpInformation.TabIndex = 60;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Validated += new System.EventHandler(this.Beratungsdatum_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(24, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(124, 19);
            this.label3.TabIndex = 43;
            this.label3.Text = "Analyse vom";
            // 
            // chkInfoHinweis
            // 
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInfoHinweis.Location = new System.Drawing.Point(22, 29);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new System.Drawing.Size(285, 19);
            this.chkInfoHinweis.TabIndex = 38;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            ((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
            this.grpInhalte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkProduktAnalyseRiester)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfehlung)).EndInit();
            this.grpEmpfehlung.ResumeLayout(false);
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlUeberschrift.ClientArea.ResumeLayout(false);
            this.pnlUeberschrift.ResumeLayout(false);
            this.pnlRiester.ClientArea.ResumeLayout(false);
            this.pnlRiester.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkRiesterTarife)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInformation)).EndInit();
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInfoHinweis)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}

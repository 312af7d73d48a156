/*
 * Extends the shared evaluation control with Wohn-Riester report options: a group of
 * financing-alternative checkboxes and an information group with a consultation date editor.
 * initAuswertung runs after the base initialisation. It picks the report generator, builds the
 * document name, loads the date from the scenario and toggles the Riester-Renten option. Edits to
 * the date flow back to the scenario on validation, and both groups feed the print settings.
 */
namespace Tool_UI.WRR.ApplicationControls
{
    using Common_Base.Application;
    using Common_Base.Config;
    using Common_Core.UserConfig;
    using Common_UI.ApplicationControls;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using System.Windows.Forms.VisualStyles;
    using Tool_Core.WRR.Model.SzenarioDaten;
    using Tool_Print.WRR.Print;
    using EvraRia.Util;
    using Infragistics.Win.UltraWinChart;
    using Common_Base_Calc.Types.Enums;

    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        private IContainer components;
        private UltraGroupBox grpEmpfehlung;
        private UltraGroupBox grpInformation;
        public UltraCheckEditor chkInfoHinweis;
        private UltraCheckEditor chkWuenscheZiele;
        private UltraCheckEditor chkWohnRiesterVergleich;
        private UltraCheckEditor chkRiesterRentenVertrag;
        private UltraCheckEditor chkBausparvertragMitRiester;
        private UltraDateTimeEditor Beratungsdatum;
        private UltraLabel label3;

        public Auswertung()
        {
            this.InitializeComponent();
            // Hides the tab with key utabTabellen.
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
            // Under the VP program ID the date label reads "Beratung vom" instead of the designer
            // text "Analyse vom".
            if (ConfigManager.getInstance().getApplicationSettings().getProgrammkennung() == Programmkennung.VP)
            {
                this.label3.Text = "Beratung vom";
            }
        }

        protected override void initAuswertung()
        {
            base.initAuswertung();

            this.TextGenerator = this.getTXTextGenReport();
            // Surname comes before first name: Name "A" and Vorname "B" give
            // "A_B_Wohn-Riester-Rechner_" followed by the calculation date as a short date string.
            this.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname() + "_Wohn-Riester-Rechner_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            this.Beratungsdatum.Value = this.Kunde.getSzenario().getBeratungsDatum().getDateTime();

            // The cast requires the scenario to be a WRRSzenario; any other type throws
            // InvalidCastException.
            WRRSzenario szenario = (WRRSzenario)this.Kunde.getSzenario();

            // The option is offered and preselected only when the Wohn-Riester path has a non-zero
            // saving duration and the custom setting allows it. Otherwise it is hidden and
            // unchecked, and the Bauspar checkbox is relabelled.
            if (szenario.getVersorgungsWegWohnRiester().getAnsparDauer() != 0 && UserConfigManager.getInstance().getCustomSettings().isUseRiesterRentenVertrag())
            {
                this.chkRiesterRentenVertrag.Visible = true;
                this.chkRiesterRentenVertrag.Checked = true;
                this.chkBausparvertragMitRiester.Text = "Finanzierung mit Riester-Bausparvertrag";
            }
            else
            {
                this.chkRiesterRentenVertrag.Visible = false;
                this.chkRiesterRentenVertrag.Checked = false;
                this.chkBausparvertragMitRiester.Text = "Finanzierung mit Wohn-Riester-Förderung";
            }
        }

        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();

            // Besides the base settings, both WRR groups are read for their print settings.
            this.getPrintSettingsDetailsFromGroupbox(this.grpEmpfehlung);
            this.getPrintSettingsDetailsFromGroupbox(this.grpInformation);
        }

        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }

        private void Beratungsdatum_Validated (object sender, EventArgs e)
        {
            // Parses the editor's Text, not its Value, and stores the result as the scenario's
            // consultation date.
            this.Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
        }

        protected override void Dispose(bool disposing)
        {
            // components is never assigned in InitializeComponent, so the null check is needed.
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Layout is suspended on every affected container before the controls are added and
        /// resumed at the end. Each SetChildIndex(..., 0) moves that control to the front, so the
        /// last one set ends up at index 0.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpEmpfehlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkRiesterRentenVertrag = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBausparvertragMitRiester = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkWohnRiesterVergleich = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkWuenscheZiele = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            this.utabCtrlAuswertung.BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.grpEmpfehlung.SuspendLayout();
            this.grpInformation.SuspendLayout();
            this.Beratungsdatum.BeginInit();
            this.SuspendLayout();
            //
            // btnDokumentAnsicht
            //
            this.btnDokumentAnsicht.Appearance.BorderColor = Color.FromArgb(0x7f, 0x9d, 0xb9);
            //
            // grpInhalte
            //
            this.grpInhalte.Controls.Add(this.chkWuenscheZiele);
            this.grpInhalte.Controls.Add(this.chkWohnRiesterVergleich);
            this.grpInhalte.Controls.SetChildIndex(this.chkDeckblatt, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkPersEinkommen, 0);
            this.grpInhalte.Controls.SetChildIndex(this.label6, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkWohnRiesterVergleich, 0);
            this.grpInhalte.Controls.SetChildIndex(this.chkWuenscheZiele, 0);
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
            // grpEmpfehlung
            //
            this.grpEmpfehlung.Controls.Add(this.chkRiesterRentenVertrag);
            this.grpEmpfehlung.Controls.Add(this.chkBausparvertragMitRiester);
            this.grpEmpfehlung.Location = new Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new Size(374, 204);
            this.grpEmpfehlung.TabIndex = 0x3d;
            this.grpEmpfehlung.TabStop = false;
            this.grpEmpfehlung.Text = "Details Baufinanzierungsalternativen";
            //
            // chkRiesterRentenVertrag
            //
            this.chkRiesterRentenVertrag.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRiesterRentenVertrag.Checked = true;
            this.chkRiesterRentenVertrag.CheckState = CheckState.Checked;
            this.chkRiesterRentenVertrag.Location = new Point(0x16, 0x37);
            this.chkRiesterRentenVertrag.Name = "chkRiesterRentenVertrag";
            this.chkRiesterRentenVertrag.Size = new Size(0x14d, 0x13);
            this.chkRiesterRentenVertrag.TabIndex = 0x16;
            this.chkRiesterRentenVertrag.Text = "Finanzierung mit Riester-Renten-Vertrag";
            //
            // chkBausparvertragMitRiester
            //
            this.chkBausparvertragMitRiester.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBausparvertragMitRiester.Checked = true;
            this.chkBausparvertragMitRiester.CheckState = CheckState.Checked;
            this.chkBausparvertragMitRiester.Location = new Point(0x16, 0x1d);
            this.chkBausparvertragMitRiester.Name = "chkBausparvertragMitRiester";
            this.chkBausparvertragMitRiester.Size = new Size(0x14d, 0x13);
            this.chkBausparvertragMitRiester.TabIndex = 0x15;
            this.chkBausparvertragMitRiester.Text = "Finanzierung mit Riester-Bausparvertrag";
            //
            // grpInformation
            //
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new Point(390, 0xd8);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new Size(374, 190);
            this.grpInformation.TabIndex = 0x3c;
            this.grpInformation.TabStop = false;
            this.grpInformation.Text = "Informationen und Hinweise";
            //
            // Beratungsdatum
            //
            this.Beratungsdatum.Location = new Point(0x105, 0x37);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new Size(0x60, 0x15);
            this.Beratungsdatum.TabIndex = 0x2e;
            this.Beratungsdatum.Validated += this.Beratungsdatum_Validated;
            //
            // label3
            //
            this.label3.Location = new Point(0x18, 0x37);
            this.label3.Name = "label3";
            this.label3.Size = new Size(0x7c, 0x13);
            this.label3.TabIndex = 0x2d;
            this.label3.Text = "Analyse vom";
            //
            // chkInfoHinweis
            //
            this.chkInfoHinweis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInfoHinweis.Checked = true;
            this.chkInfoHinweis.CheckState = CheckState.Checked;
            this.chkInfoHinweis.Location = new Point(0x16, 0x1d);
            this.chkInfoHinweis.Name = "chkInfoHinweis";
            this.chkInfoHinweis.Size = new Size(0x14d, 0x13);
            this.chkInfoHinweis.TabIndex = 0x26;
            this.chkInfoHinweis.Text = "Dokumentation der prognostizierten Werte";
            //
            // chkWohnRiesterVergleich
            //
            this.chkWohnRiesterVergleich.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWohnRiesterVergleich.Checked = true;
            this.chkWohnRiesterVergleich.CheckState = CheckState.Checked;
            this.chkWohnRiesterVergleich.Location = new Point(0x16, 0x6b);
            this.chkWohnRiesterVergleich.Name = "chkWohnRiesterVergleich";
            this.chkWohnRiesterVergleich.Size = new Size(0x132, 0x13);
            this.chkWohnRiesterVergleich.TabIndex = 0x25;
            this.chkWohnRiesterVergleich.Text = "Wohn-Riester-Vergleich";
            //
            // chkWuenscheZiele
            //
            this.chkWuenscheZiele.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWuenscheZiele.Checked = true;
            this.chkWuenscheZiele.CheckState = CheckState.Checked;
            this.chkWuenscheZiele.Location = new Point(0x16, 0x51);
            this.chkWuenscheZiele.Name = "chkWuenscheZiele";
            this.chkWuenscheZiele.Size = new Size(0x133, 0x13);
            this.chkWuenscheZiele.TabIndex = 0x26;
            this.chkWuenscheZiele.Text = "Wünsche und Ziele";
            //
            // Auswertung
            //
            this.AutoScaleMode = AutoScaleMode.None;
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabBeratungsprotokoll.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            this.utabCtrlAuswertung.EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.grpEmpfehlung.ResumeLayout(false);
            this.grpInformation.ResumeLayout(false);
            this.grpInformation.PerformLayout();
            this.Beratungsdatum.EndInit();
            this.ResumeLayout(false);

        }
    }
}

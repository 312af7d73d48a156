/*
 * Extends the shared evaluation control with a report tab for the savings calculator. The
 * constructor hides the tables tab and retitles the date label for the SimulationVORSORGE program.
 * initAuswertung, which the base class calls, sets the report generator and the output file name
 * and shows the scenario's consultation date. A Validated handler writes edits back to that date.
 * setPrintSettingsDetails adds the print options from the two extra group boxes to those the base
 * class gathers.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using Common_UI.ApplicationControls;
using Common_UI.CustomControls;
using Common_Base_Calc.Types;
using Common_Base_Calc;
using ZaldeNor;
using Tool_Print.VER.Print;
using Common_Print.Interfaces;
using Common_Base.Application;
using Common_Base.Config;
using EvraRia.Util;
namespace Tool_UI.VER.ApplicationControls
{
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        #region member
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkSteuerErsparnis;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWiederanlage;
        private Infragistics.Win.Misc.UltraGroupBox grpEmpfehlung;

        private Infragistics.Win.Misc.UltraGroupBox grpInformation;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInfoHinweis;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor Beratungsdatum;
        private Infragistics.Win.Misc.UltraLabel label3;
        #endregion //Membervariablen

        #region Konstruktor und Init

        /// <summary>
        /// Constructor
        /// </summary>
        public Auswertung()
        {
            InitializeComponent();
            // The tables tab is hidden here, and InitializeComponent also moves its page to
            // -10000,-10000, off screen.
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;

            setVisualStyle();

            // Überschriften der Analysen je nach Modul einstellen...
            if (Common_Base.Config.ConfigManager .getInstance ().getApplicationSettings ().getProgrammkennung () 
                == Common_Base_Calc.Types.Enums.Programmkennung.SimulationVORSORGE)
            {
                // label3 starts as "Analyse vom" from InitializeComponent and changes only for
                // this program identifier.
                label3.Text = "Beratung vom";
            }
        }

        protected override void initAuswertung()
        {
            // The base setup runs first, so the generator and name set below replace whatever it
            // assigned.
            base.initAuswertung();


            TextGenerator = getTXTextGenReport();
            // For surname S and first name F the name is "S_F_Vorsorge-Ersparnis-Rechner_" plus
            // the calculation date's short form; the date editor is then filled from the scenario.
            DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() +
                "_Vorsorge-Ersparnis-Rechner_" +
                AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

            //Kunden-Beratungsdatum in Berechnungsdatum speichern
            this.Beratungsdatum.Value = Kunde.getSzenario().getBeratungsDatum().getDateTime();
        }


        protected override void setPrintSettingsDetails()
        {
            base.setPrintSettingsDetails();

            // The boxes hold chkSteuerErsparnis, chkWiederanlage, chkInfoHinweis and the date
            // editor, all set up in InitializeComponent.
            getPrintSettingsDetailsFromGroupbox(
                this.grpEmpfehlung);

            getPrintSettingsDetailsFromGroupbox(
                this.grpInformation);
        }

        #endregion //Konstruktor und Init

        #region FUNKTIONEN
        //
        //Druck
        //
        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }
        #endregion//FUNKTIONEN

        #region EREIGNISDEFINITIONEN
        /// <summary>
        /// Round trip with initAuswertung: the editor's text is parsed with DateTimeJN.tryParse and
        /// stored on the scenario when the editor is validated.
        /// </summary>
        private void Beratungsdatum_Validated(object sender, EventArgs e)
        {
            //Berechnungdatum in Kunden-Beratungsdatum speichern
            Kunde.getSzenario().setBeratungsDatum(DateTimeJN.tryParse(this.Beratungsdatum.Text));
        }

        #endregion //EREIGNISDEFINITIONEN
        #region Designer
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// All three new check boxes start out checked.
        /// </summary>
        private void InitializeComponent()
        {
            this.chkSteuerErsparnis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkWiederanlage = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfehlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.grpInformation = new Infragistics.Win.Misc.UltraGroupBox();
            this.Beratungsdatum = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.chkInfoHinweis = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.grpEmpfehlung.SuspendLayout();
            this.grpInformation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // utabTabellen
            // 
            this.utabTabellen.Location = new System.Drawing.Point(-10000, -10000);
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.grpEmpfehlung);
            this.utabReport.Controls.Add(this.grpInformation);
            this.utabReport.Location = new System.Drawing.Point(2, 24);

            this.utabReport.Controls.SetChildIndex(this.grpInformation, 0);
            this.utabReport.Controls.SetChildIndex(this.grpEmpfehlung, 0);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);

            // 
            // chkSteuerErsparnis
            // 
            this.chkSteuerErsparnis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkSteuerErsparnis.Checked = true;
            this.chkSteuerErsparnis.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkSteuerErsparnis.Location = new System.Drawing.Point(22, 29);
            this.chkSteuerErsparnis.Name = "chkSteuerErsparnis";
            this.chkSteuerErsparnis.Size = new System.Drawing.Size(285, 19);
            this.chkSteuerErsparnis.TabIndex = 14;
            this.chkSteuerErsparnis.Text = "Vorsorge-Ersparnis";
            // 
            // chkWiederanlage
            // 
            this.chkWiederanlage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWiederanlage.Checked = true;
            this.chkWiederanlage.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkWiederanlage.Location = new System.Drawing.Point(22, 55);
            this.chkWiederanlage.Name = "chkWiederanlage";
            this.chkWiederanlage.Size = new System.Drawing.Size(285, 19);
            this.chkWiederanlage.TabIndex = 15;
            this.chkWiederanlage.Text = "Wiederanlage";
            // 
            // grpEmpfehlung
            // 
            this.grpEmpfehlung.Controls.Add(this.chkWiederanlage);
            this.grpEmpfehlung.Controls.Add(this.chkSteuerErsparnis);
            this.grpEmpfehlung.Location = new System.Drawing.Point(390, 6);
            this.grpEmpfehlung.Name = "grpEmpfehlung";
            this.grpEmpfehlung.Size = new System.Drawing.Size(374, 190);
            this.grpEmpfehlung.TabIndex = 57;
            this.grpEmpfehlung.TabStop = false;
            this.grpEmpfehlung.Text = "Empfehlung";
            // 
            // grpInformation
            // 
            this.grpInformation.Controls.Add(this.Beratungsdatum);
            this.grpInformation.Controls.Add(this.label3);
            this.grpInformation.Controls.Add(this.chkInfoHinweis);
            this.grpInformation.Location = new System.Drawing.Point(390, 216);
            this.grpInformation.Name = "grpInformation";
            this.grpInformation.Size = new System.Drawing.Size(374, 190);
            this.grpInformation.TabIndex = 56;
            this.grpInformation.TabStop = false;
            this.grpInformation.Text = "Informationen und Hinweise";
            // 
            // Beratungsdatum
            // 
            this.Beratungsdatum.Location = new System.Drawing.Point(235, 59);
            this.Beratungsdatum.Name = "Beratungsdatum";
            this.Beratungsdatum.Size = new System.Drawing.Size(96, 21);
            this.Beratungsdatum.TabIndex = 44;
            this.Beratungsdatum.Tag = null;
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
            // Auswertung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "Auswertung";
            this.grpInhalte.ResumeLayout(false);
            this.grpDruckoptionen.ResumeLayout(false);
            this.utabTabellen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
            this.utabCtrlAuswertung.ResumeLayout(false);
            this.utabReport.ResumeLayout(false);
            this.utabReport.PerformLayout();
            this.grpEmpfehlung.ResumeLayout(false);
            this.grpInformation.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Beratungsdatum)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion //Designer

    }
}

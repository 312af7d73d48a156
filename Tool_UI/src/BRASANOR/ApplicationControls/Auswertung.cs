/*
 * Shows only the generated report of the base evaluation view, with the protocol and tables tabs
 * hidden. The constructor builds the viewer and hides those tabs. On load, the base setup runs
 * first. Then the user's cover-page and chart-colour settings are copied into the print settings,
 * a report generator and document name are set, and the report is generated into the viewer before
 * it is shown.
 */
using System;
using System.Windows.Forms;


using System.Drawing.Printing;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinChart;

using EvraRia;

using Common_Core.Util;
using Common_UI.CustomControls;
using Common_Print.Interfaces;

namespace Tool_UI.BRASANOR.ApplicationControls
{
    using BaseClasses = Common_UI.ApplicationControls.Auswertung;

    /// <summary>
    /// Evaluation view that shows only the generated report, with the user's cover-page and
    /// chart-colour settings applied.
    /// </summary>
    public class Auswertung : BaseClasses
    {
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Fills the report tab, docked over the base controls that the designer code hides.
        /// </summary>
        private DokumentenAnsicht dokumentenAnsicht1;

        public Auswertung()
        {
            InitializeComponent();

            // The keys must match the tab keys defined by the base view; the report tab holding
            // the viewer stays visible.
            utabCtrlAuswertung.Tabs["utabBeratungsprotokoll"].Visible = false;
            utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            setVisualStyle();
        }

        protected override void Auswertung_Load(object sender, EventArgs e)
        {
            // Runs the base load before the viewer is configured.
            base.Auswertung_Load(sender, e);
            // The viewer stays hidden until GenerateReport has run, so the tab never shows it
            // half-built.
            dokumentenAnsicht1.Visible = false;

            // Both settings go into the shared PrintSettings instance before GenerateReport and
            // stay there after this view.
            Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());

            // The generator and the name must be set before GenerateReport below.
            dokumentenAnsicht1.TextGenerator = getTXTextGenReport();
            // Yields "Name_Vorname_Tilgungsaussetzungs-Rechner"; a null part becomes empty,
            // leaving e.g. "_Vorname_…".
            dokumentenAnsicht1.DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + "Tilgungsaussetzungs-Rechner";

            // Set before generation so the report is built with the disclaimer.
            dokumentenAnsicht1.UseDisclaimer = true;
            dokumentenAnsicht1.GenerateReport();
            // Shown again only after GenerateReport returns.
            dokumentenAnsicht1.Visible = true;
        }

        private Tool_Print.BRASANOR.Print.TXTextGenReport getTXTextGenReport()
        {
            // A new generator is created on each call, so every load starts from a fresh one.
            return new Tool_Print.BRASANOR.Print.TXTextGenReport();
        }

        #region Dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // This class's InitializeComponent never assigns components, so the null check keeps
            // Dispose from failing.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.dokumentenAnsicht1 = new Common_UI.CustomControls.DokumentenAnsicht();
            this.grpInhalte.SuspendLayout();
            this.grpDruckoptionen.SuspendLayout();
            this.utabBeratungsprotokoll.SuspendLayout();
            this.utabTabellen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
            this.utabCtrlAuswertung.SuspendLayout();
            this.utabReport.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnDokumentAnsicht.Visible = false;
            // 
            // grpInhalte
            // 
            this.grpInhalte.Visible = false;
            // 
            // grpDruckoptionen
            // 
            this.grpDruckoptionen.Visible = false;
            // 
            // utabTabellen
            // 
            this.utabTabellen.Location = new System.Drawing.Point(-10000, -10000);
            // 
            // utabCtrlAuswertung
            // 
            this.utabCtrlAuswertung.TabPageMargins.ForceSerialization = true;
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.dokumentenAnsicht1);
            this.utabReport.Location = new System.Drawing.Point(2, 24);
            this.utabReport.Controls.SetChildIndex(this.grpDruckoptionen, 0);
            this.utabReport.Controls.SetChildIndex(this.grpInhalte, 0);
            this.utabReport.Controls.SetChildIndex(this.btnDokumentAnsicht, 0);
            this.utabReport.Controls.SetChildIndex(this.dokumentenAnsicht1, 0);
            // 
            // dokumentenAnsicht1
            // 
            this.dokumentenAnsicht1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dokumentenAnsicht1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dokumentenAnsicht1.Location = new System.Drawing.Point(0, 0);
            this.dokumentenAnsicht1.Name = "dokumentenAnsicht1";
            this.dokumentenAnsicht1.Size = new System.Drawing.Size(775, 532);
            this.dokumentenAnsicht1.TabIndex = 0;
            this.dokumentenAnsicht1.Tag = "ignore";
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
            this.ResumeLayout(false);

        }

        #endregion

        #endregion
    }
}

/*
 * Specializes the shared evaluation control so that its report tab holds a single document view in
 * place of the inherited print options, contents group and document button. The constructor builds
 * the controls, hides the tables tab and applies the visual style. On load, the base handler runs
 * first. The document view is then given a report generator, a document name made from the
 * customer's prospect and current program, and a disclaimer flag, and it generates the report.
 */
namespace Tool_UI.BAVArbG.ApplicationControls
{
    using Common_UI.ApplicationControls;
    using Common_UI.CustomControls;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinGrid;
    using Infragistics.Win.UltraWinMaskedEdit;
    using Infragistics.Win.UltraWinTabControl;
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using Tool_Print.BAVArbG.Print;

    /// <summary>
    /// Auswertung
    /// </summary>
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        private System.ComponentModel.IContainer components = null;

        #region Konstruktor/Initialisierung

        private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;

        public Auswertung()
        {
            InitializeComponent();

            // Userdefined Code
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;
            this.setVisualStyle();
        }

        /// <summary>
        /// The view stays hidden while it is configured and generating, and is shown only after
        /// GenerateReport returns.
        /// </summary>
        protected override void Auswertung_Load(object sender, EventArgs e)
        {
            base.Auswertung_Load(sender, e);
            this.dokumentenAnsicht1.Visible = false;
            this.dokumentenAnsicht1.TextGenerator = this.getTXTextGenReport();
            // Joined with an underscore, so prospect "A" and program "B" give "A_B".
            this.dokumentenAnsicht1.DocumentName = this.Kunde.getInteressent().getName() + "_" +
                                                   this.Kunde.getAktuellesProgramm().getProgrammName();
            this.dokumentenAnsicht1.UseDisclaimer = true;
            this.dokumentenAnsicht1.GenerateReport();

            this.dokumentenAnsicht1.Visible = true;
        }

        /// <summary>
        /// Returns a new generator on each call, so each load gets its own instance.
        /// </summary>
        private TXTextGenReport getTXTextGenReport()
        {
            return new TXTextGenReport();
        }


        #endregion

        #region Dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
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
    }
}

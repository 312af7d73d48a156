/*
 * Turns the inherited evaluation screen into one embedded document viewer that builds its report
 * as soon as the control loads. The constructor creates the viewer and hides the tables tab, and
 * the designer section hides the print option groups and the document button. On load, the base
 * load runs first and the person data is checked. The user's cover page and chart colour then go
 * into the shared print settings, and the viewer gets a generator, a name and the disclaimer flag
 * before GenerateReport.
 */
using System;
using System.Windows.Forms;

namespace Tool_UI.RALNODOR.ApplicationControls
{
    public class Auswertung : Common_UI.ApplicationControls.Auswertung
    {
        #region Variablen

        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Docked to fill the report tab and moved to the front of its z-order in
        /// InitializeComponent, so it covers the hidden print options.
        /// </summary>
        private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;

        #endregion

        #region Konstruktor

        public Auswertung()
        {
            this.InitializeComponent();
            // Hidden in code after InitializeComponent; the designer section only moves this tab
            // page off-screen.
            this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;

            this.setVisualStyle();
        }
        #endregion

        #region Methoden

        protected override void initAuswertung()
        {
            // Pending window messages are processed before the base initialisation runs, so other
            // event handlers can run re-entrantly at this point.
            System.Windows.Forms.Application.DoEvents();
            base.initAuswertung();
        }

        protected override void Auswertung_Load(object sender, EventArgs e)
        {
            base.Auswertung_Load(sender, e);
            Common_UI.ApplicationFrames.DetailMaskePersonendaten.CheckPersonendaten(this.Kunde);
            // The viewer stays hidden while the report is generated and is shown again afterwards.
            this.dokumentenAnsicht1.Visible = false;

            // The user's cover page and chart colour are stored in the shared PrintSettings
            // instance before GenerateReport below runs.
            Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
            Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
            // A new generator is created on every load, so the viewer never reuses one from an
            // earlier report.
            this.dokumentenAnsicht1.TextGenerator = GetTXTextGenReport();
            // Throws if the prospect or current programme is null. For example, names "Alpha" and
            // "Beta" give "Alpha_Beta".
            this.dokumentenAnsicht1.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName();
            this.dokumentenAnsicht1.UseDisclaimer = true;
            this.dokumentenAnsicht1.GenerateReport();
            this.dokumentenAnsicht1.Visible = true;
        }

        #region Textgenerators

        private Common_Print.TextGenerators.TXTextGenReportBasis GetTXTextGenReport()
        {
            return new Common_Print.TextGenerators.TXTextGenReportBasis();
        }
        #endregion


		protected override void Dispose(bool disposing)
		{
			// InitializeComponent never assigns components, so it can be null here.
			if (disposing && (components != null))
			{
				components.Dispose();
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
            this.dokumentenAnsicht1.TabIndex = 14;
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

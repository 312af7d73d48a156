/*
 * A variant of the shared Auswertung control that hides the tables tab and shows a generated
 * document view on the report tab. The constructor stops after InitializeComponent when no
 * application context exists, so the control can be built without touching tabs or styles. On
 * load, the base load runs first. It then checks the customer's personal data and copies the
 * cover-sheet and chart-colour choices into the shared print settings. Finally it gives a
 * TXTextGenReport to the document view and generates the report while the view is hidden.
 */
using Common_Core.Util;
using Common_Print.Interfaces;
using Common_UI.ApplicationControls;
using Common_UI.ApplicationFrames;
using Common_UI.CustomControls;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Config.Entities.Interfaces;
namespace Tool_UI.WELDEBEX.ApplicationControls
{
	public class Auswertung : Common_UI.ApplicationControls.Auswertung
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Initialisiert ein neues Auswertungssteuerelement.
		/// </summary>
		public Auswertung()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();



			if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
			{
				return;
			}

			this.utabCtrlAuswertung.Tabs["utabTabellen"].Visible = false;

			this.setVisualStyle();
		}

		protected override void initAuswertung()
		{
			// Lets pending window messages be processed before the base initialisation runs.
			System.Windows.Forms.Application.DoEvents();
			base.initAuswertung();
		}

		protected override void Auswertung_Load(object sender, EventArgs e)
		{
			base.Auswertung_Load(sender, e);
			Common_UI.ApplicationFrames.DetailMaskePersonendaten.CheckPersonendaten(Kunde);
			this.dokumentenAnsicht1.Visible = false;
			// The user's cover-sheet and chart-colour choices are placed in the shared print
			// settings before the report is generated below.
			Common_Base.Print.PrintSettings.getInstance().setDeckblattVariante(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getDeckblatt());
			Common_Base.Print.PrintSettings.getInstance().setGrafikfarbe(Common_Core.UserConfig.UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe());
			this.dokumentenAnsicht1.TextGenerator = GetTXTextGenReport();
			// Joins the prospect's name and the current programme name with an underscore, so Name
			// and Plan give Name_Plan.
			this.dokumentenAnsicht1.DocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getAktuellesProgramm().getProgrammName();
			this.dokumentenAnsicht1.UseDisclaimer = true;
			this.dokumentenAnsicht1.GenerateReport();
			this.dokumentenAnsicht1.Visible = true;
		}

		/// <summary>
		/// Liefert den projektspezifisch anzupassenden TXTextGen-Aufbau.
		/// </summary>
		/// <returns>Die Instanz von TXTextGen.</returns>
		private Tool_Print.WELDEBEX.Print.TXTextGenReport GetTXTextGenReport()
		{
			// A new report builder is created on each call.
			return new Tool_Print.WELDEBEX.Print.TXTextGenReport();
		}

		#region Component Designer generated code

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
        {

            this.dokumentenAnsicht1 = new Common_UI.CustomControls.DokumentenAnsicht();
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
            this.SuspendLayout();
            // 
            // utabReport
            // 
            this.utabReport.Controls.Add(this.dokumentenAnsicht1);
            this.utabReport.Location = new System.Drawing.Point(1, 23);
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
            this.dokumentenAnsicht1.Style = null;
            this.dokumentenAnsicht1.TabIndex = 15;
            this.dokumentenAnsicht1.Tag = "ignore";
            // 
            // Auswertung
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "Auswertung";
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
            this.ResumeLayout(false);

        }
		#endregion

		private Common_UI.CustomControls.DokumentenAnsicht dokumentenAnsicht1;

    }
}

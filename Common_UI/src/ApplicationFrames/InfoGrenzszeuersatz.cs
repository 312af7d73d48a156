/*
 * Shows, read-only, the marginal rates of income tax, church tax and solidarity surcharge taken
 * from the output of a SteuerService passed in. The constructor builds the controls, copies the
 * three rates into them and then applies the visual style. The Cancel button is hidden, so the
 * only way out is the relabelled OK button, which just closes the form.
 */
using System;
using System.Windows.Forms;
using Common_Core.Model.Adapter.Steuer;

namespace Common_UI.ApplicationFrames
{
	public class InfoGrenzszeuersatz : Common_UI.ApplicationImplementation.Base.UIDetailmasken
	{

		#region Member attributes

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		#region UI controls

		private Common_UI.Components.Input.PercentageInput neEinkommenssteuer;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Infragistics.Win.Misc.UltraLabel label2;
		private Infragistics.Win.Misc.UltraLabel label1;
		private Common_UI.Components.Input.PercentageInput neSolidaritaetszuschlag;
		private Common_UI.Components.Input.PercentageInput neKirchensteuer;
		private Infragistics.Win.Misc.UltraLabel label4;
		#endregion

		#region privat properties

		#endregion

		#endregion

		#region Counstructor / Destructor

		/// <summary>
		/// initialisieren der Komponente
		/// </summary>
		public InfoGrenzszeuersatz(SteuerService service)
		{
			//
			// Required for Windows Form Designer support
			//
			this.InitializeComponent();
			// Needs the inputs created by InitializeComponent; the service's output is read once
			// here, so later changes to it are not shown.
			this.fillGUI(service);
			this.setVisualStyle();			
		}

		#endregion

		#region private methodes
		private void fillGUI(SteuerService service )
		{
            this.neEinkommenssteuer.Value = service.getOutput().getGrenzsteuersatzEinkommensteuer();
			this.neKirchensteuer.Value = service.getOutput().getGrenzsteuersatzKirchensteuer();
			// The three inputs are ReadOnly and not tab stops, so they only display these values.
			this.neSolidaritaetszuschlag.Value = service.getOutput().getGrenzsteuersatzSoli();
	
			((Control)this.btnOk).Focus();
		}
		#endregion
		#region UI events

		/// <summary>
		/// setzen des Fenstertitels
		/// </summary>
		private void InfoEinkommensSteuer_Load(object sender, System.EventArgs e)
		{
			this.Text = "Analyse Einkommen";
		}

		/// <summary>
		/// Closes without setting DialogResult or writing anything back.
		/// </summary>
		private void btnOk_Click(object sender, System.EventArgs e)
		{
			Close();
		}


		#endregion

		#region Component Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InfoGrenzszeuersatz));
			this.neSolidaritaetszuschlag = new Common_UI.Components.Input.PercentageInput();
			this.neKirchensteuer = new Common_UI.Components.Input.PercentageInput();
			this.neEinkommenssteuer = new Common_UI.Components.Input.PercentageInput();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.pnlHeader.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(329, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(83, 13);
			this.lblTitel.Text = "Grenzsteuersatz";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(249, 224);
			this.btnAbbrechen.Visible = false;
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(116, 219);
			this.btnOk.Size = new System.Drawing.Size(105, 25);
			this.btnOk.Text = "Schließen";
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// neSolidaritaetszuschlag
			// 
			this.neSolidaritaetszuschlag.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neSolidaritaetszuschlag.Location = new System.Drawing.Point(236, 97);
			this.neSolidaritaetszuschlag.Name = "neSolidaritaetszuschlag";
			this.neSolidaritaetszuschlag.ReadOnly = true;
			this.neSolidaritaetszuschlag.Size = new System.Drawing.Size(80, 21);
			this.neSolidaritaetszuschlag.TabIndex = 5;
			this.neSolidaritaetszuschlag.TabStop = false;
			this.neSolidaritaetszuschlag.Tag = null;
			// 
			// neKirchensteuer
			// 
			this.neKirchensteuer.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neKirchensteuer.Location = new System.Drawing.Point(236, 71);
			this.neKirchensteuer.Name = "neKirchensteuer";
			this.neKirchensteuer.ReadOnly = true;
			this.neKirchensteuer.Size = new System.Drawing.Size(80, 21);
			this.neKirchensteuer.TabIndex = 4;
			this.neKirchensteuer.TabStop = false;
			this.neKirchensteuer.Tag = null;
			// 
			// neEinkommenssteuer
			// 
			this.neEinkommenssteuer.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.neEinkommenssteuer.Location = new System.Drawing.Point(236, 45);
			this.neEinkommenssteuer.Name = "neEinkommenssteuer";
			this.neEinkommenssteuer.ReadOnly = true;
			this.neEinkommenssteuer.Size = new System.Drawing.Size(80, 21);
			this.neEinkommenssteuer.TabIndex = 3;
			this.neEinkommenssteuer.TabStop = false;
			this.neEinkommenssteuer.Tag = null;
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(12, 97);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(214, 21);
			this.label3.TabIndex = 2;
			this.label3.Text = "Grenzsteuersatz Solidaritätszuschlag";
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(12, 71);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(214, 21);
			this.label2.TabIndex = 1;
			this.label2.Text = "Grenzsteuersatz Kirchensteuer";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(12, 45);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(214, 21);
			this.label1.TabIndex = 0;
			this.label1.Text = "Grenzsteuersatz Einkommensteuer";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(12, 128);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(301, 72);
			this.label4.TabIndex = 2;
			this.label4.Text = "Der ausgewiesene Grenzsteuersatz zur Kirchensteuer berücksichtigt die Abzugsfähig" +
                "keit der Kirchensteuer als Sonderausgabe bei der Einkommensteuer.";
			// 
			// InfoGrenzszeuersatz
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(329, 251);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.neSolidaritaetszuschlag);
			this.Controls.Add(this.neKirchensteuer);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.neEinkommenssteuer);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label3);
			this.Name = "InfoGrenzszeuersatz";
			this.Text = "Analyse Einkommen";
			this.Titel = "Grenzsteuersatz";
			this.Load += new System.EventHandler(this.InfoEinkommensSteuer_Load);
			this.Controls.SetChildIndex(this.label3, 0);
			this.Controls.SetChildIndex(this.label2, 0);
			this.Controls.SetChildIndex(this.neEinkommenssteuer, 0);
			this.Controls.SetChildIndex(this.label1, 0);
			this.Controls.SetChildIndex(this.neKirchensteuer, 0);
			this.Controls.SetChildIndex(this.neSolidaritaetszuschlag, 0);
			this.Controls.SetChildIndex(this.label4, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion
	}
}

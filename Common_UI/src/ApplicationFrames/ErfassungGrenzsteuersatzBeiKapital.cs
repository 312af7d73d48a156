/*
 * Lets the user choose between a calculated and an individually entered tax rate for a capital
 * payout, and writes the choice to the client only on OK. The constructor builds the controls and
 * calls fillGUI, which reads the client's flag into the radio buttons. Their CheckedChanged
 * handlers toggle the field's enabled state and call setGrenzsteuersatz, which shows either the
 * stored individual rate or the SteuerUtil rate. The Validated handler clamps typed input, and
 * btnOk_Click stores the flag and the field value in the client's tax data.
 */
using System;
using System.Windows.Forms;
using Common_Core.Util;

namespace Common_UI.ApplicationFrames
{
	/// <summary>
	/// Dialog for the tax rate on a lump-sum capital payout. Unlike the savings-phase dialog,
	/// nothing is written to the client until OK, so cancelling needs no restore.
	/// </summary>
	public class ErfassungGrenzsteuersatzBeiKapital : Common_UI.ApplicationImplementation.Base.UIDetailmasken
	{
		/// <summary>
		/// Set while fillGUI fills the controls so that neGrenzsteuersatz_Validated skips clamping;
		/// the CheckedChanged handlers do not check it.
		/// </summary>
		private bool updating;

		private System.ComponentModel.IContainer components;

		private Infragistics.Win.Misc.UltraPanel pnlCenter;

		private Infragistics.Win.Misc.UltraGroupBox grpSteuersatz;

		protected Common_UI.Components.Input.PercentageInput neGrenzsteuersatz;

		protected Infragistics.Win.Misc.UltraLabel lblGrenzsteuersatz;

		private Infragistics.Win.Misc.UltraLabel lblBerechnet;

		private RadioButton rdbNEIN;

		protected RadioButton rdbJA;

		public ErfassungGrenzsteuersatzBeiKapital()
		{
			this.InitializeComponent();
			this.Text = "Steuersatz bei Kapital";
			this.registerKeyEventHandler(this);
			this.setVisualStyle();
			this.fillGUI();
		}

		private void fillGUI()
		{
			if (!this.updating)
			{
				this.updating = true;
				// Setting ja and then nein fires both CheckedChanged handlers, which set the
				// field's enabled state and value.
				this.rdbJA.Checked = this.Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzKapitalauszahlungEingegeben();
				this.rdbNEIN.Checked = !this.rdbJA.Checked;
				this.setGrenzsteuersatz();
				this.updating = false;
			}
		}

		/// <summary>
		/// Virtual, so a derived dialog can change which rate the field shows; the label text
		/// follows the ja/nein state.
		/// </summary>
		protected virtual void setGrenzsteuersatz()
		{
			if (this.rdbJA.Checked)
			{
				this.lblGrenzsteuersatz.Text = "angepasster Steuersatz";
				// Adjusted mode shows the stored individual rate; calculated mode shows the
				// savings-phase rate from SteuerUtil.
				this.neGrenzsteuersatz.Value = this.Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzKapitalauszahlungIndividuell();
				return;
			}
			this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
			decimal grenzsteuersatzGesamtHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(this.Kunde);
			this.neGrenzsteuersatz.Value = grenzsteuersatzGesamtHeute;
		}

		private void rdbJA_CheckedChanged(object sender, EventArgs e)
		{
			// The field is editable only in adjusted mode; in calculated mode it just displays the
			// SteuerUtil value.
			this.neGrenzsteuersatz.Enabled = this.rdbJA.Checked;
			this.setGrenzsteuersatz();
		}

		private void rdbNEIN_CheckedChanged(object sender, EventArgs e)
		{
			// Both buttons are wired, so one toggle runs setGrenzsteuersatz twice; the result is
			// the same either way.
			this.neGrenzsteuersatz.Enabled = !this.rdbNEIN.Checked;
			this.setGrenzsteuersatz();
		}

		private void btnOk_Click(object sender, EventArgs e)
		{
			// The flag is read from the ja button at click time, so the stored mode is the one on
			// screen.
			this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzKapitalauszahlungEingegeben(this.rdbJA.Checked);
			// The field's current value is stored even in calculated mode, so it overwrites the
			// individual rate with the calculated one.
			this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzKapitalauszahlungIndividuell((decimal)this.neGrenzsteuersatz.Value);
			base.DialogResult = System.Windows.Forms.DialogResult.OK;
			base.Close();
		}

		private void btnAbbrechen_Click(object sender, EventArgs e)
		{
			base.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			base.Close();
		}

		private void neGrenzsteuersatz_Validated(object sender, EventArgs e)
		{
			if (!this.updating)
			{
				// Limits the field to 0 through 0.5 (50%); only the field changes here, and the
				// client is updated on OK.
				decimal steuersatzKapital = (decimal)this.neGrenzsteuersatz.Value;
				if (steuersatzKapital < 0m)
				{
					// A negative value is reset to 0 without a notice, unlike the upper limit.
					this.neGrenzsteuersatz.Value = 0m;
					return;
				}
				if (steuersatzKapital > 0.5m)
				{
					// For example, 0.62 shows the notice and the field becomes 0.5.
					new CustomMessageBox("Der Steuersatz bei Kapital darf 50% nicht übersteigen.", "Hinweis").ShowDialog();
					this.neGrenzsteuersatz.Value = 0.5m;
					return;
				}
				this.neGrenzsteuersatz.Value = steuersatzKapital;
			}
		}

		protected override void Dispose(bool disposing)
		{
			// components is disposed only on explicit disposal and only when it is not null.
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzBeiKapital));
			this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
			this.grpSteuersatz = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblBerechnet = new Infragistics.Win.Misc.UltraLabel();
			this.rdbNEIN = new System.Windows.Forms.RadioButton();
			this.rdbJA = new System.Windows.Forms.RadioButton();
			this.neGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
			this.lblGrenzsteuersatz = new Infragistics.Win.Misc.UltraLabel();
			this.pnlHeader.SuspendLayout();
			this.pnlCenter.SuspendLayout();
			this.grpSteuersatz.SuspendLayout();
			this.SuspendLayout();
			//pnlHeader
			
			this.pnlHeader.Size = new System.Drawing.Size(336, 32);
			this.pnlHeader.TabIndex = 1;
			//lblTitel
			
			this.lblTitel.Size = new System.Drawing.Size(219, 18);
			this.lblTitel.TabIndex = 0;
			this.lblTitel.Text = "Steuersatz Kapitalauszahlung";
			//btnAbbrechen

			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnAbbrechen.Location = new System.Drawing.Point(185, 163);
			this.btnAbbrechen.Size = new System.Drawing.Size(98, 25);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			//btnOk

			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
			this.btnOk.Location = new System.Drawing.Point(53, 163);
			this.btnOk.Size = new System.Drawing.Size(98, 25);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			//pnlCenter

			this.pnlCenter.ClientArea.Controls.Add(this.grpSteuersatz);
			this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlCenter.Location = new System.Drawing.Point(0, 0);
			this.pnlCenter.Name = "pnlCenter";
			this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
			this.pnlCenter.Size = new System.Drawing.Size(336, 195);
			this.pnlCenter.TabIndex = 0;
			//grpSteuersatz
			this.grpSteuersatz.Controls.Add(this.lblBerechnet);
			this.grpSteuersatz.Controls.Add(this.rdbNEIN);
			this.grpSteuersatz.Controls.Add(this.rdbJA);
			this.grpSteuersatz.Controls.Add(this.neGrenzsteuersatz);
			this.grpSteuersatz.Controls.Add(this.lblGrenzsteuersatz);
			this.grpSteuersatz.Location = new System.Drawing.Point(12, 44);
			this.grpSteuersatz.Name = "grpSteuersatz";
			this.grpSteuersatz.Size = new System.Drawing.Size(312, 99);
			this.grpSteuersatz.TabIndex = 0;
			this.grpSteuersatz.TabStop = false;
			//lblBerechnet
			
			this.lblBerechnet.AutoSize = true;
			this.lblBerechnet.Location = new System.Drawing.Point(7, 64);
			this.lblBerechnet.Name = "lblBerechnet";
			this.lblBerechnet.Size = new System.Drawing.Size(131, 15);
			this.lblBerechnet.TabIndex = 4;
			this.lblBerechnet.Text = "Steuersatz anpassen?";
			//rdbNEIN
			

			this.rdbNEIN.AutoSize = true;
			this.rdbNEIN.Location = new System.Drawing.Point(255, 62);
			this.rdbNEIN.Name = "rdbNEIN";
			this.rdbNEIN.Size = new System.Drawing.Size(49, 19);
			this.rdbNEIN.TabIndex = 3;
			this.rdbNEIN.TabStop = true;
			this.rdbNEIN.Text = "nein";
			this.rdbNEIN.CheckedChanged += new System.EventHandler(this.rdbNEIN_CheckedChanged);
			// rdbJA

			this.rdbJA.AutoSize = true;
			this.rdbJA.Location = new System.Drawing.Point(188, 62);
			this.rdbJA.Name = "rdbJA";
			this.rdbJA.Size = new System.Drawing.Size(35, 19);
			this.rdbJA.TabIndex = 2;
			this.rdbJA.TabStop = true;
			this.rdbJA.Text = "ja";
			this.rdbJA.CheckedChanged += new System.EventHandler(this.rdbJA_CheckedChanged);
			// neGrenzsteuersatz

			this.neGrenzsteuersatz.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.neGrenzsteuersatz.Location = new System.Drawing.Point(188, 20);
			this.neGrenzsteuersatz.Name = "neGrenzsteuersatz";
			this.neGrenzsteuersatz.Size = new System.Drawing.Size(112, 21);
			this.neGrenzsteuersatz.TabIndex = 1;
			this.neGrenzsteuersatz.Tag = null;
			this.neGrenzsteuersatz.Validated += new System.EventHandler(this.neGrenzsteuersatz_Validated);
			//lblGrenzsteuersatz

			this.lblGrenzsteuersatz.AutoSize = true;
			this.lblGrenzsteuersatz.Location = new System.Drawing.Point(7, 23);
			this.lblGrenzsteuersatz.Name = "lblGrenzsteuersatz";
			this.lblGrenzsteuersatz.Size = new System.Drawing.Size(128, 15);
			this.lblGrenzsteuersatz.TabIndex = 0;
			this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(336, 195);
			this.Controls.Add(this.pnlCenter);
			this.Name = "ErfassungGrenzsteuersatzBeiKapital";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Steuersatz Kapitalauszahlung";
			this.Titel = "Steuersatz Kapitalauszahlung";
			this.Controls.SetChildIndex(this.pnlCenter, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.pnlCenter.ResumeLayout(false);
			this.grpSteuersatz.ResumeLayout(false);
			this.grpSteuersatz.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}

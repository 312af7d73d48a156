/*
 * Lets the user choose between the calculated and an adjusted savings-phase tax rate, writing each
 * change straight into the client's tax data. The constructor snapshots the flag and the
 * individual rate, then fillGUI sets the radio buttons, the enabled state and the displayed value.
 * rdbJA_CheckedChanged stores the flag and refreshes the field, and neGrenzsteuersatz_Validated
 * clamps and stores the typed rate. OnFormClosing writes the snapshot back unless DialogResult is
 * OK, so btnOk_Click only has to close the form.
 */
using Infragistics.Win;
using System;
using System.Windows.Forms;

namespace Common_UI.ApplicationFrames
{
	/// <summary>
	/// Dialog for the savings-phase tax rate. Changes are written to the client's tax data as the
	/// user edits, so closing without OK restores the values captured at construction.
	/// </summary>
	public class ErfassungGrenzsteuersatzHeute : Common_UI.ApplicationImplementation.Base.UIDetailmasken
	{
		/// <summary>
		/// Checked only in neGrenzsteuersatz_Validated; rdbJA_CheckedChanged runs during fillGUI
		/// regardless and writes back the flag just read.
		/// </summary>
		private bool updating;

		/// <summary>
		/// Values read in the constructor and restored by OnFormClosing when the dialog ends
		/// without OK.
		/// </summary>
		private bool oldGrenzsteuersatzGesamtHeuteEingegeben;

		private decimal oldGrenzsteuersatz;

		private System.ComponentModel.IContainer components;

		private Infragistics.Win.Misc.UltraPanel pnlCenter;

		private Infragistics.Win.Misc.UltraGroupBox grpSteuersatz;

		private Common_UI.Components.Input.PercentageInput neGrenzsteuersatz;

		private Infragistics.Win.Misc.UltraLabel lblGrenzsteuersatz;

		private Infragistics.Win.Misc.UltraLabel lblBerechnet;

		private RadioButton rdbNEIN;

		private RadioButton rdbJA;

		public ErfassungGrenzsteuersatzHeute()
		{
			this.InitializeComponent();
			this.Text = "Steuersatz Ansparphase";
			this.registerKeyEventHandler(this);
			this.setVisualStyle();
			// Snapshot both values before fillGUI runs, because setting the radio buttons there
			// fires CheckedChanged, which writes to the client data.
			this.oldGrenzsteuersatzGesamtHeuteEingegeben = this.Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtHeuteEingegeben();
			this.oldGrenzsteuersatz = this.Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzGesamtHeuteIndividuell();
			this.fillGUI();
		}

		private void fillGUI()
		{
			// The guard stops CheckedChanged and Validated handlers fired by these assignments
			// from writing back or clamping while the form is being filled.
			if (!this.updating)
			{
				this.updating = true;
				this.rdbJA.Checked = this.Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtHeuteEingegeben();
				this.rdbNEIN.Checked = !this.rdbJA.Checked;
				// Enabled is set here as well, because a RadioButton raises CheckedChanged only
				// when its state actually changes.
				this.neGrenzsteuersatz.Enabled = this.rdbJA.Checked;
				this.setGrenzsteuersatz();
				this.updating = false;
			}
		}

		private void setGrenzsteuersatz()
		{
			if (this.rdbJA.Checked)
			{
				this.lblGrenzsteuersatz.Text = "angepasster Steuersatz";
			}
			else
			{
				this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
			}
			// The field shows the SteuerUtil result in both modes; the label alone tells the user
			// whether it is the calculated or the adjusted rate.
			this.neGrenzsteuersatz.Value =  Common_Core.Util.SteuerUtil.getGrenzsteuersatzGesamtHeute(this.Kunde);
		}

		private void rdbJA_CheckedChanged(object sender, EventArgs e)
		{
			// Only the ja button is wired, but it fires on both check and uncheck, so this also
			// covers switching to nein.
			this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtHeuteEingegeben(this.rdbJA.Checked);
			// The rate field is editable only while ja is checked.
			this.neGrenzsteuersatz.Enabled = this.rdbJA.Checked;
			this.setGrenzsteuersatz();
		}

		private void btnOk_Click(object sender, EventArgs e)
		{
			// No write is needed here: edits are already on the client, and setting OK makes
			// OnFormClosing keep them.
			base.DialogResult = System.Windows.Forms.DialogResult.OK;
			base.Close();
		}

		private void btnAbbrechen_Click(object sender, EventArgs e)
		{
			base.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			base.Close();
		}

		protected override void OnFormClosing(FormClosingEventArgs e)
		{
			// Anything other than OK, including closing via the window frame, rolls back to the
			// snapshot.
			if (base.DialogResult != System.Windows.Forms.DialogResult.OK)
			{
				// Both values are restored, since the ja/nein toggle writes the flag and Validated
				// writes the rate.
				this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtHeuteIndividuell(this.oldGrenzsteuersatz);
				this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtHeuteEingegeben(this.oldGrenzsteuersatzGesamtHeuteEingegeben);
			}
			base.OnFormClosing(e);
		}

		private void neGrenzsteuersatz_Validated(object sender, EventArgs e)
		{
			if (!this.updating)
			{
				// Values are fractions: 0.5 means 50%. Input of 0.62 is reset to 0.5 after the
				// notice; a negative input becomes 0.
				decimal steuersatzHeute = (decimal)this.neGrenzsteuersatz.Value;
				if (steuersatzHeute < 0m)
				{
					// A negative input is raised to 0 without a notice; only the upper limit shows
					// one.
					steuersatzHeute = 0m;
				}
				else if (steuersatzHeute > 0.5m)
				{
					new CustomMessageBox("Der Steuersatz heute darf 50% nicht übersteigen.", "Hinweis").ShowDialog();
					steuersatzHeute = 0.5m;
				}
				this.neGrenzsteuersatz.Value = steuersatzHeute;
				// The clamped value, not the raw input, is stored on the client.
				this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtHeuteIndividuell(steuersatzHeute);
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
			Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
			Common_UI.Components.Input.PercentageDataFilter editorDataFilter = new Common_UI.Components.Input.PercentageDataFilter();
			this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
			this.grpSteuersatz = new Infragistics.Win.Misc.UltraGroupBox();
			this.lblBerechnet = new Infragistics.Win.Misc.UltraLabel();
			this.rdbNEIN = new System.Windows.Forms.RadioButton();
			this.rdbJA = new System.Windows.Forms.RadioButton();
			this.neGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
			this.lblGrenzsteuersatz = new Infragistics.Win.Misc.UltraLabel();
			this.pnlHeader.ClientArea.SuspendLayout();
			this.pnlHeader.SuspendLayout();
			this.pnlCenter.ClientArea.SuspendLayout();
			this.pnlCenter.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpSteuersatz)).BeginInit();
			this.grpSteuersatz.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatz)).BeginInit();
			this.SuspendLayout();
			this.pnlHeader.Size = new System.Drawing.Size(336, 32);
			this.pnlHeader.TabIndex = 1;
			this.lblTitel.Size = new System.Drawing.Size(128, 14);
			this.lblTitel.TabIndex = 0;
			this.lblTitel.Text = "Steuersatz Ansparphase";
			this.btnAbbrechen.Location = new System.Drawing.Point(185, 163);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			this.btnOk.Location = new System.Drawing.Point(53, 163);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			this.pnlCenter.ClientArea.Controls.Add(this.grpSteuersatz);

			this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlCenter.Location = new System.Drawing.Point(0, 0);
			this.pnlCenter.Name = "pnlCenter";
			this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
			this.pnlCenter.Size = new System.Drawing.Size(336, 195);
			this.pnlCenter.TabIndex = 0;
			this.grpSteuersatz.Controls.Add(this.lblBerechnet);
			this.grpSteuersatz.Controls.Add(this.rdbNEIN);
			this.grpSteuersatz.Controls.Add(this.rdbJA);
			this.grpSteuersatz.Controls.Add(this.neGrenzsteuersatz);
			this.grpSteuersatz.Controls.Add(this.lblGrenzsteuersatz);
			this.grpSteuersatz.Location = new System.Drawing.Point(12, 44);
			this.grpSteuersatz.Name = "grpSteuersatz";
			this.grpSteuersatz.Size = new System.Drawing.Size(312, 99);
			this.grpSteuersatz.TabIndex = 0;

			this.lblBerechnet.AutoSize = true;
			this.lblBerechnet.Location = new System.Drawing.Point(7, 64);
			this.lblBerechnet.Name = "lblBerechnet";
			this.lblBerechnet.Size = new System.Drawing.Size(117, 14);
			this.lblBerechnet.TabIndex = 4;
			this.lblBerechnet.Text = "Steuersatz anpassen?";

			this.rdbNEIN.AutoSize = true;
			this.rdbNEIN.Location = new System.Drawing.Point(255, 62);
			this.rdbNEIN.Name = "rdbNEIN";
			this.rdbNEIN.Size = new System.Drawing.Size(45, 17);
			this.rdbNEIN.TabIndex = 3;
			this.rdbNEIN.TabStop = true;
			this.rdbNEIN.Text = "nein";

			this.rdbJA.AutoSize = true;
			this.rdbJA.Location = new System.Drawing.Point(188, 62);
			this.rdbJA.Name = "rdbJA";
			this.rdbJA.Size = new System.Drawing.Size(33, 17);
			this.rdbJA.TabIndex = 2;
			this.rdbJA.TabStop = true;
			this.rdbJA.Text = "ja";
			this.rdbJA.CheckedChanged += new System.EventHandler(this.rdbJA_CheckedChanged);
			this.neGrenzsteuersatz.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neGrenzsteuersatz.Appearance = appearance;
			this.neGrenzsteuersatz.AutoSize = false;
			this.neGrenzsteuersatz.DataFilter = editorDataFilter;
			this.neGrenzsteuersatz.Location = new System.Drawing.Point(188, 20);
			this.neGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0);
			this.neGrenzsteuersatz.MaskInput = "nnn.nn\\%";
			this.neGrenzsteuersatz.MaxValue = 100;
			this.neGrenzsteuersatz.Name = "neGrenzsteuersatz";
			this.neGrenzsteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
			this.neGrenzsteuersatz.PromptChar = ' ';
			this.neGrenzsteuersatz.Size = new System.Drawing.Size(112, 22);
			this.neGrenzsteuersatz.TabIndex = 1;
			this.neGrenzsteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neGrenzsteuersatz.Validated += new System.EventHandler(this.neGrenzsteuersatz_Validated);
			this.lblGrenzsteuersatz.AutoSize = true;
			this.lblGrenzsteuersatz.Location = new System.Drawing.Point(7, 23);
			this.lblGrenzsteuersatz.Name = "lblGrenzsteuersatz";
			this.lblGrenzsteuersatz.Size = new System.Drawing.Size(116, 14);
			this.lblGrenzsteuersatz.TabIndex = 0;
			this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
			
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(336, 195);
			this.Controls.Add(this.pnlCenter);
			this.Name = "ErfassungGrenzsteuersatzHeute";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Steuersatz Ansparphase";
			this.Titel = "Steuersatz Ansparphase";
			this.Controls.SetChildIndex(this.pnlCenter, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.pnlHeader.ClientArea.ResumeLayout(false);
			this.pnlHeader.ClientArea.PerformLayout();
			this.pnlHeader.ResumeLayout(false);
			this.pnlCenter.ClientArea.ResumeLayout(false);
			this.pnlCenter.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpSteuersatz)).EndInit();
			this.grpSteuersatz.ResumeLayout(false);
			this.grpSteuersatz.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatz)).EndInit();
			this.ResumeLayout(false);
		}
	}
}

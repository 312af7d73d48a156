namespace Common_UI.ApplicationFrames.EingabeVersorgungswege {
	partial class EingabeVersorgungswegKLV {
		private System.ComponentModel.IContainer components = null;

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		private void InitializeComponent() {
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			this.Bezeichnung = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.neKapital = new Common_UI.Components.Input.CurrencyInput();
			this.btnRechner = new Common_UI.ButtonControls.CalcButton();
			this.pnlZuordnung = new Infragistics.Win.Misc.UltraPanel();
			this.rbPartner = new System.Windows.Forms.RadioButton();
			this.lblZuordnung = new Infragistics.Win.Misc.UltraLabel();
			this.rbInteressent = new System.Windows.Forms.RadioButton();
			this.neRentenStartJahr = new Common_UI.Components.Input.IntegerInput();
			this.lblRenteProJahr = new Infragistics.Win.Misc.UltraLabel();
			this.lblFaellig = new Infragistics.Win.Misc.UltraLabel();
			this.lblBezeichnung = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.Zusatzangaben = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.pnlHeader.SuspendLayout();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
			this.pnlZuordnung.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentenStartJahr)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(445, 32);
			this.pnlHeader.TabIndex = 0;
			// 
			// lblTitel
			// 
			this.lblTitel.TabIndex = 0;
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnAbbrechen.Location = new System.Drawing.Point(238, 295);
			this.btnAbbrechen.TabIndex = 6;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
			this.btnOk.Location = new System.Drawing.Point(112, 295);
			this.btnOk.TabIndex = 5;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// Bezeichnung
			// 
			this.Bezeichnung.Location = new System.Drawing.Point(15, 52);
			this.Bezeichnung.MaxLength = 27;
			this.Bezeichnung.Name = "Bezeichnung";
			this.Bezeichnung.Size = new System.Drawing.Size(418, 20);
			this.Bezeichnung.TabIndex = 2;
			this.Bezeichnung.Validated += new System.EventHandler(this.Bezeichnung_Validated);
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.neKapital);
			this.groupBox1.Controls.Add(this.btnRechner);
			this.groupBox1.Controls.Add(this.pnlZuordnung);
			this.groupBox1.Controls.Add(this.neRentenStartJahr);
			this.groupBox1.Controls.Add(this.lblRenteProJahr);
			this.groupBox1.Controls.Add(this.lblFaellig);
			this.groupBox1.Location = new System.Drawing.Point(15, 168);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(418, 118);
			this.groupBox1.TabIndex = 4;
			this.groupBox1.TabStop = false;
			// 
			// neKapital
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neKapital.Appearance = appearance1;
			this.neKapital.AutoSize = false;
			this.neKapital.Location = new System.Drawing.Point(310, 86);
			this.neKapital.Name = "neKapital";
			this.neKapital.PromptChar = ' ';
			this.neKapital.Size = new System.Drawing.Size(95, 22);
			this.neKapital.TabIndex = 5;
			this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
			// 
			// btnRechner
			// 
			this.btnRechner.BackColor = System.Drawing.Color.Blue;
			this.btnRechner.ForeColor = System.Drawing.Color.Blue;
			this.btnRechner.Location = new System.Drawing.Point(280, 86);
			this.btnRechner.Name = "btnRechner";
			this.btnRechner.Size = new System.Drawing.Size(22, 22);
			this.btnRechner.TabIndex = 4;
			this.btnRechner.TabStop = false;
			this.btnRechner.Tag = "calcButton";
			this.btnRechner.Click += new System.EventHandler(this.btnRechner_Click);
			// 
			// pnlZuordnung
			// 
			this.pnlZuordnung.ClientArea.Controls.Add(this.rbPartner);
			this.pnlZuordnung.ClientArea.Controls.Add(this.lblZuordnung);
			this.pnlZuordnung.ClientArea.Controls.Add(this.rbInteressent);
			this.pnlZuordnung.Location = new System.Drawing.Point(6, 19);
			this.pnlZuordnung.Name = "pnlZuordnung";
			this.pnlZuordnung.Size = new System.Drawing.Size(319, 23);
			this.pnlZuordnung.TabIndex = 0;
			// 
			// rbPartner
			// 
			this.rbPartner.AutoSize = true;
			this.rbPartner.Location = new System.Drawing.Point(206, 1);
			this.rbPartner.Name = "rbPartner";
			this.rbPartner.Size = new System.Drawing.Size(59, 17);
			this.rbPartner.TabIndex = 2;
			this.rbPartner.TabStop = true;
			this.rbPartner.Text = "Partner";
			// 
			// lblZuordnung
			// 
			this.lblZuordnung.AutoSize = true;
			this.lblZuordnung.Location = new System.Drawing.Point(12, 4);
			this.lblZuordnung.Name = "lblZuordnung";
			this.lblZuordnung.Size = new System.Drawing.Size(62, 13);
			this.lblZuordnung.TabIndex = 0;
			this.lblZuordnung.Text = "Zuordnung:";
			// 
			// rbInteressent
			// 
			this.rbInteressent.AutoSize = true;
			this.rbInteressent.Location = new System.Drawing.Point(117, 1);
			this.rbInteressent.Name = "rbInteressent";
			this.rbInteressent.Size = new System.Drawing.Size(77, 17);
			this.rbInteressent.TabIndex = 1;
			this.rbInteressent.TabStop = true;
			this.rbInteressent.Text = "Interessent";
			this.rbInteressent.CheckedChanged += new System.EventHandler(this.rbInteressent_CheckedChanged);
			// 
			// neRentenStartJahr
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
			this.neRentenStartJahr.Appearance = appearance2;
			this.neRentenStartJahr.AutoSize = false;
			this.neRentenStartJahr.Location = new System.Drawing.Point(310, 59);
			this.neRentenStartJahr.Name = "neRentenStartJahr";
			this.neRentenStartJahr.PromptChar = ' ';
			this.neRentenStartJahr.Size = new System.Drawing.Size(95, 22);
			this.neRentenStartJahr.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.neRentenStartJahr.TabIndex = 2;
			this.neRentenStartJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neRentenStartJahr.Validated += new System.EventHandler(this.neRentenStartJahr_Validated);
			// 
			// lblRenteProJahr
			// 
			this.lblRenteProJahr.Location = new System.Drawing.Point(18, 86);
			this.lblRenteProJahr.Name = "lblRenteProJahr";
			this.lblRenteProJahr.Size = new System.Drawing.Size(164, 22);
			this.lblRenteProJahr.TabIndex = 3;
			this.lblRenteProJahr.Text = "Kapitalleistung nach Steuer:";
			// 
			// lblFaellig
			// 
			this.lblFaellig.Location = new System.Drawing.Point(18, 59);
			this.lblFaellig.Name = "lblFaellig";
			this.lblFaellig.Size = new System.Drawing.Size(164, 22);
			this.lblFaellig.TabIndex = 1;
			this.lblFaellig.Text = "Jahr der Auszahlung:";
			// 
			// lblBezeichnung
			// 
			this.lblBezeichnung.AutoSize = true;
			this.lblBezeichnung.Location = new System.Drawing.Point(12, 35);
			this.lblBezeichnung.Name = "lblBezeichnung";
			this.lblBezeichnung.Size = new System.Drawing.Size(72, 13);
			this.lblBezeichnung.TabIndex = 1;
			this.lblBezeichnung.Text = "Bezeichnung:";
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(12, 78);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(84, 13);
			this.label2.TabIndex = 13;
			this.label2.Text = "Zusatzangaben:";
			// 
			// Zusatzangaben
			// 
			this.Zusatzangaben.Location = new System.Drawing.Point(15, 96);
			this.Zusatzangaben.Multiline = true;
			this.Zusatzangaben.Name = "Zusatzangaben";
			this.Zusatzangaben.Scrollbars = System.Windows.Forms.ScrollBars.Vertical;
			this.Zusatzangaben.Size = new System.Drawing.Size(418, 63);
			this.Zusatzangaben.TabIndex = 3;
			this.Zusatzangaben.Validated += new System.EventHandler(this.Zusatzangaben_Validated);
			// 
			// EingabeVersorgungswegKLV
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(445, 324);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.Zusatzangaben);
			this.Controls.Add(this.Bezeichnung);
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.lblBezeichnung);
			this.Name = "EingabeVersorgungswegKLV";
			this.Text = "EingabeVersorgungswegKLV";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EingabeVersorgungswegKLV_FormClosing);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.lblBezeichnung, 0);
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.Bezeichnung, 0);
			this.Controls.SetChildIndex(this.Zusatzangaben, 0);
			this.Controls.SetChildIndex(this.label2, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.groupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
			this.pnlZuordnung.ResumeLayout(false);
			this.pnlZuordnung.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.neRentenStartJahr)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion

		private Infragistics.Win.UltraWinEditors.UltraTextEditor Bezeichnung;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		protected Common_UI.Components.Input.CurrencyInput neKapital;
		internal Common_UI.ButtonControls.CalcButton btnRechner;
		private Infragistics.Win.Misc.UltraPanel pnlZuordnung;
		private System.Windows.Forms.RadioButton rbPartner;
		private Infragistics.Win.Misc.UltraLabel lblZuordnung;
		private System.Windows.Forms.RadioButton rbInteressent;
		internal Common_UI.Components.Input.IntegerInput neRentenStartJahr;
		private Infragistics.Win.Misc.UltraLabel lblRenteProJahr;
		private Infragistics.Win.Misc.UltraLabel lblFaellig;
		private Infragistics.Win.Misc.UltraLabel lblBezeichnung;
		protected Infragistics.Win.Misc.UltraLabel label2;
		protected Infragistics.Win.UltraWinEditors.UltraTextEditor Zusatzangaben;
	}
}

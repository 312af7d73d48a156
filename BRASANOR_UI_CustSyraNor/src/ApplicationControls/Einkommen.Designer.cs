namespace BRASANOR_UI_CustSyraNor.ApplicationControls
{
	partial class Einkommen 
	{
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		private Infragistics.Win.Misc.UltraLabel label3;
		private Common_UI.Components.Input.PercentageInput neSteuersatzFinanzierungsphase;
		private Infragistics.Win.Misc.UltraLabel label4;
		private Common_UI.Components.Input.PercentageInput neSteuersatzKapitalauszahlung;
		public Common_UI.ButtonControls.CalcButton btnRechnerSteuersatzBeiKapitalauszahlung;
		protected Common_UI.ButtonControls.InfoButton infoButtonSteuersatzKapitalauszahlung;
		protected Common_UI.ButtonControls.InfoButton infoButtonSteuersatzAnsparphase;

		private System.ComponentModel.IContainer components = null;		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() 
		{
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.infoButtonSteuersatzKapitalauszahlung = new Common_UI.ButtonControls.InfoButton();
			this.infoButtonSteuersatzAnsparphase = new Common_UI.ButtonControls.InfoButton();
			this.btnRechnerSteuersatzBeiKapitalauszahlung = new Common_UI.ButtonControls.CalcButton();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.neSteuersatzKapitalauszahlung = new Common_UI.Components.Input.PercentageInput();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.neSteuersatzFinanzierungsphase = new Common_UI.Components.Input.PercentageInput();
			this.grpEinkommenVI.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
			this.grpSozialversicherungVI.SuspendLayout();
			this.pnlPartner.SuspendLayout();
			this.grpSozialversicherungPartner.SuspendLayout();
			this.grpEinkommenPartner.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
			this.grpNettoeinkommen.SuspendLayout();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.infoButtonSteuersatzKapitalauszahlung);
			this.groupBox1.Controls.Add(this.infoButtonSteuersatzAnsparphase);
			this.groupBox1.Controls.Add(this.btnRechnerSteuersatzBeiKapitalauszahlung);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.neSteuersatzKapitalauszahlung);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.neSteuersatzFinanzierungsphase);
			this.groupBox1.Location = new System.Drawing.Point(9, 432);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(397, 90);
			this.groupBox1.TabIndex = 4;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Berechnungsvorgaben";
			// 
			// infoButtonSteuersatzKapitalauszahlung
			// 
			this.infoButtonSteuersatzKapitalauszahlung.BackColor = System.Drawing.Color.Red;
			this.infoButtonSteuersatzKapitalauszahlung.ForeColor = System.Drawing.Color.Red;
			this.infoButtonSteuersatzKapitalauszahlung.Location = new System.Drawing.Point(262, 46);
			this.infoButtonSteuersatzKapitalauszahlung.Margin = new System.Windows.Forms.Padding(0);
			this.infoButtonSteuersatzKapitalauszahlung.Name = "infoButtonSteuersatzKapitalauszahlung";
			this.infoButtonSteuersatzKapitalauszahlung.Size = new System.Drawing.Size(22, 22);
			this.infoButtonSteuersatzKapitalauszahlung.TabIndex = 300;
			this.infoButtonSteuersatzKapitalauszahlung.TabStop = false;
			this.infoButtonSteuersatzKapitalauszahlung.Tag = "infoButton";
			this.infoButtonSteuersatzKapitalauszahlung.Click += new System.EventHandler(this.infoButtonSteuersatzKapitalauszahlung_Click);
			// 
			// infoButtonSteuersatzAnsparphase
			// 
			this.infoButtonSteuersatzAnsparphase.BackColor = System.Drawing.Color.Red;
			this.infoButtonSteuersatzAnsparphase.ForeColor = System.Drawing.Color.Red;
			this.infoButtonSteuersatzAnsparphase.Location = new System.Drawing.Point(262, 17);
			this.infoButtonSteuersatzAnsparphase.Margin = new System.Windows.Forms.Padding(0);
			this.infoButtonSteuersatzAnsparphase.Name = "infoButtonSteuersatzAnsparphase";
			this.infoButtonSteuersatzAnsparphase.Size = new System.Drawing.Size(22, 22);
			this.infoButtonSteuersatzAnsparphase.TabIndex = 299;
			this.infoButtonSteuersatzAnsparphase.TabStop = false;
			this.infoButtonSteuersatzAnsparphase.Tag = "infoButton";
			this.infoButtonSteuersatzAnsparphase.Click += new System.EventHandler(this.infoButtonSteuersatzAnsparphase_Click);
			// 
			// btnRechnerSteuersatzBeiKapitalauszahlung
			// 
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Anchor = (System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.btnRechnerSteuersatzBeiKapitalauszahlung.BackColor = System.Drawing.Color.Blue;
			this.btnRechnerSteuersatzBeiKapitalauszahlung.ForeColor = System.Drawing.Color.Blue;
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Location = new System.Drawing.Point(240, 46);
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Name = "btnRechnerSteuersatzBeiKapitalauszahlung";
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Size = new System.Drawing.Size(22, 22);
			this.btnRechnerSteuersatzBeiKapitalauszahlung.TabIndex = 298;
			this.btnRechnerSteuersatzBeiKapitalauszahlung.TabStop = false;
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Tag = "calcButton";
			this.btnRechnerSteuersatzBeiKapitalauszahlung.Click += new System.EventHandler(this.btnRechnerSteuersatzBeiKapitalauszahlung_Click);
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.Location = new System.Drawing.Point(13, 51);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(163, 13);
			this.label4.TabIndex = 9;
			this.label4.Text = "Steuersatz bei Kapitalauszahlung";
			// 
			// neSteuersatzKapitalauszahlung
			// 
			this.neSteuersatzKapitalauszahlung.Location = new System.Drawing.Point(290, 48);
			this.neSteuersatzKapitalauszahlung.Margin = new System.Windows.Forms.Padding(0);
			this.neSteuersatzKapitalauszahlung.MaskInput = "nnn.nn\\%";
			this.neSteuersatzKapitalauszahlung.MaxValue = 100;
			this.neSteuersatzKapitalauszahlung.MinValue = -2147483648;
			this.neSteuersatzKapitalauszahlung.Name = "neSteuersatzKapitalauszahlung";
			this.neSteuersatzKapitalauszahlung.ReadOnly = true;
			this.neSteuersatzKapitalauszahlung.Size = new System.Drawing.Size(96, 22);
			this.neSteuersatzKapitalauszahlung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.neSteuersatzKapitalauszahlung.TabIndex = 8;
			this.neSteuersatzKapitalauszahlung.TabStop = false;
			this.neSteuersatzKapitalauszahlung.Value = 0M;
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Location = new System.Drawing.Point(13, 22);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(165, 13);
			this.label3.TabIndex = 7;
			this.label3.Text = "Steuersatz in Finanzierungsphase";
			// 
			// neSteuersatzFinanzierungsphase
			// 
			this.neSteuersatzFinanzierungsphase.Location = new System.Drawing.Point(290, 19);
			this.neSteuersatzFinanzierungsphase.Margin = new System.Windows.Forms.Padding(0);
			this.neSteuersatzFinanzierungsphase.MaskInput = "nnn.nn\\%";
			this.neSteuersatzFinanzierungsphase.MaxValue = 100;
			this.neSteuersatzFinanzierungsphase.MinValue = -2147483648;
			this.neSteuersatzFinanzierungsphase.Name = "neSteuersatzFinanzierungsphase";
			this.neSteuersatzFinanzierungsphase.ReadOnly = true;
			this.neSteuersatzFinanzierungsphase.Size = new System.Drawing.Size(96, 22);
			this.neSteuersatzFinanzierungsphase.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
			this.neSteuersatzFinanzierungsphase.TabIndex = 6;
			this.neSteuersatzFinanzierungsphase.TabStop = false;
			this.neSteuersatzFinanzierungsphase.Value = 0M;
			// 
			// Einkommen
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.groupBox1);
			this.Name = "Einkommen";
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.Controls.SetChildIndex(this.pnlPartner, 0);
			this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
			this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
			this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
			this.grpEinkommenVI.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
			this.grpSozialversicherungVI.ResumeLayout(false);
			this.pnlPartner.ResumeLayout(false);
			this.grpSozialversicherungPartner.ResumeLayout(false);
			this.grpEinkommenPartner.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
			this.grpNettoeinkommen.ResumeLayout(false);
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion

	}

}

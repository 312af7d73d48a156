namespace Tool_UI.RRP.ApplicationControls
{
	partial class Einkommen
	{
		

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose( bool disposing )
		{
			if( disposing && ( components != null ) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generierter Code

		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter dataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter dataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            this.btnRechnerSteuersatzLeistungsphase = new Common_UI.ButtonControls.CalcButton();
            this.btnSteuersatzAnsparphase = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoGrenzsteuerssatzAnsparphase = new Common_UI.ButtonControls.InfoButton();
            this.btnRentenbeginn = new Common_UI.ButtonControls.CalcButton();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.neGrenzsteuersatzLeistungsphase = new Common_UI.Components.Input.PercentageInput();
            this.neGrenzsteuersatzAnsparphase = new Common_UI.Components.Input.PercentageInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.grpEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            this.grpBerechnungsvorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzAnsparphase)).BeginInit();
            this.SuspendLayout();
            // 
            // detailmaskeSozialversicherung1
            // 
            this.detailmaskeSozialversicherung1.Location = new System.Drawing.Point(2, 18);
            this.detailmaskeSozialversicherung1.Size = new System.Drawing.Size(384, 89);
            // 
            // detailmaskeNettoEinkommen1
            // 
            this.detailmaskeNettoEinkommen1.Location = new System.Drawing.Point(3, 19);
            this.detailmaskeNettoEinkommen1.Size = new System.Drawing.Size(383, 155);
            // 
            // btnEinkommenDetailVI
            // 
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnEinkommenDetailPA
            // 
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            // 
            // btnRechnerSteuersatzLeistungsphase
            // 
            this.btnRechnerSteuersatzLeistungsphase.BackColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.Location = new System.Drawing.Point(265, 73);
            this.btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
            this.btnRechnerSteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnRechnerSteuersatzLeistungsphase.TabIndex = 294;
            this.btnRechnerSteuersatzLeistungsphase.TabStop = false;
            this.btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
            this.btnRechnerSteuersatzLeistungsphase.Click += new System.EventHandler(this.btnRechnerSteuersatzLeistungsphase_Click);
            // 
            // btnSteuersatzAnsparphase
            // 
            this.btnSteuersatzAnsparphase.BackColor = System.Drawing.Color.Blue;
            this.btnSteuersatzAnsparphase.ForeColor = System.Drawing.Color.Blue;
            this.btnSteuersatzAnsparphase.Location = new System.Drawing.Point(240, 47);
            this.btnSteuersatzAnsparphase.Name = "btnSteuersatzAnsparphase";
            this.btnSteuersatzAnsparphase.Size = new System.Drawing.Size(22, 22);
            this.btnSteuersatzAnsparphase.TabIndex = 296;
            this.btnSteuersatzAnsparphase.TabStop = false;
            this.btnSteuersatzAnsparphase.Tag = "calcButton";
            this.btnSteuersatzAnsparphase.Visible = false;
            this.btnSteuersatzAnsparphase.Click += new System.EventHandler(this.btnSteuersatzAnsparphase_Click);
            // 
            // btnInfoGrenzsteuerssatzAnsparphase
            // 
            this.btnInfoGrenzsteuerssatzAnsparphase.BackColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.Location = new System.Drawing.Point(265, 47);
            this.btnInfoGrenzsteuerssatzAnsparphase.Name = "btnInfoGrenzsteuerssatzAnsparphase";
            this.btnInfoGrenzsteuerssatzAnsparphase.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuerssatzAnsparphase.TabIndex = 301;
            this.btnInfoGrenzsteuerssatzAnsparphase.TabStop = false;
            this.btnInfoGrenzsteuerssatzAnsparphase.Tag = "infoButton";
            this.btnInfoGrenzsteuerssatzAnsparphase.Click += new System.EventHandler(this.btnInfoGrenzsteuerssatzAnsparphase_Click);
            // 
            // btnRentenbeginn
            // 
            this.btnRentenbeginn.BackColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.Location = new System.Drawing.Point(265, 21);
            this.btnRentenbeginn.Name = "btnRentenbeginn";
            this.btnRentenbeginn.Size = new System.Drawing.Size(22, 22);
            this.btnRentenbeginn.TabIndex = 302;
            this.btnRentenbeginn.TabStop = false;
            this.btnRentenbeginn.Tag = "calcButton";
            this.btnRentenbeginn.Click += new System.EventHandler(this.btnRentenbeginn_Click);
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(339, 21);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(49, 23);
            this.lblJahre.TabIndex = 2;
            this.lblJahre.Text = "Jahren";
            // 
            // lblBeginn
            // 
            this.lblBeginn.Location = new System.Drawing.Point(6, 21);
            this.lblBeginn.Name = "lblBeginn";
            this.lblBeginn.Size = new System.Drawing.Size(188, 23);
            this.lblBeginn.TabIndex = 1;
            this.lblBeginn.Text = "Beginn Leistungsphase mit";
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Location = new System.Drawing.Point(290, 21);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 8;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // grpBerechnungsvorgaben
            // 
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuerssatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnSteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRechnerSteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.label6);
            this.grpBerechnungsvorgaben.Controls.Add(this.label4);
            this.grpBerechnungsvorgaben.Controls.Add(this.cbRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblJahre);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblBeginn);
            this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(9, 428);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(397, 103);
            this.grpBerechnungsvorgaben.TabIndex = 7;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
            // 
            // neGrenzsteuersatzLeistungsphase
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGrenzsteuersatzLeistungsphase.Appearance = appearance4;
            this.neGrenzsteuersatzLeistungsphase.AutoSize = false;
            this.neGrenzsteuersatzLeistungsphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGrenzsteuersatzLeistungsphase.DataFilter = dataFilter1;
            this.neGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(290, 73);
            this.neGrenzsteuersatzLeistungsphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzLeistungsphase.Name = "neGrenzsteuersatzLeistungsphase";
            this.neGrenzsteuersatzLeistungsphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGrenzsteuersatzLeistungsphase.PromptChar = ' ';
            this.neGrenzsteuersatzLeistungsphase.ReadOnly = true;
            this.neGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzLeistungsphase.TabIndex = 293;
            this.neGrenzsteuersatzLeistungsphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neGrenzsteuersatzLeistungsphase.TabStop = false;
            // 
            // neGrenzsteuersatzAnsparphase
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neGrenzsteuersatzAnsparphase.Appearance = appearance7;
            this.neGrenzsteuersatzAnsparphase.AutoSize = false;
            this.neGrenzsteuersatzAnsparphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGrenzsteuersatzAnsparphase.DataFilter = dataFilter2;
            this.neGrenzsteuersatzAnsparphase.Location = new System.Drawing.Point(290, 47);
            this.neGrenzsteuersatzAnsparphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzAnsparphase.Name = "neGrenzsteuersatzAnsparphase";
            this.neGrenzsteuersatzAnsparphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neGrenzsteuersatzAnsparphase.PromptChar = ' ';
            this.neGrenzsteuersatzAnsparphase.ReadOnly = true;
            this.neGrenzsteuersatzAnsparphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzAnsparphase.TabIndex = 292;
            this.neGrenzsteuersatzAnsparphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            this.neGrenzsteuersatzAnsparphase.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 47);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(176, 25);
            this.label6.TabIndex = 291;
            this.label6.Text = "Steuersatz in Ansparphase";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 73);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(188, 22);
            this.label4.TabIndex = 290;
            this.label4.Text = "Steuersatz in Rentenphase";
            // 
            // Einkommen
            // 
            this.Controls.Add(this.grpBerechnungsvorgaben);
            this.Name = "Einkommen";
            this.Controls.SetChildIndex(this.pnlPartner, 0);
            this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex(this.grpBerechnungsvorgaben, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzAnsparphase)).EndInit();
            this.ResumeLayout(false);

        }

		#endregion

        protected Common_UI.ButtonControls.CalcButton btnRechnerSteuersatzLeistungsphase;
        protected Common_UI.ButtonControls.CalcButton btnSteuersatzAnsparphase;
        protected Common_UI.ButtonControls.InfoButton btnInfoGrenzsteuerssatzAnsparphase;
        protected Common_UI.ButtonControls.CalcButton btnRentenbeginn;
        protected Infragistics.Win.Misc.UltraLabel lblJahre;
        protected Infragistics.Win.Misc.UltraLabel lblBeginn;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        protected Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgaben;
        protected Common_UI.Components.Input.PercentageInput neGrenzsteuersatzLeistungsphase;
        protected Common_UI.Components.Input.PercentageInput neGrenzsteuersatzAnsparphase;
        protected Infragistics.Win.Misc.UltraLabel label6;
        protected Infragistics.Win.Misc.UltraLabel label4;
	}
}

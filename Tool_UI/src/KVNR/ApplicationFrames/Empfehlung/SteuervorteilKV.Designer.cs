namespace Tool_UI.KVNR.ApplicationFrames.Empfehlung
{
    partial class SteuervorteilKV
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.gbBerechnungSteuervorteil = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoAbzugsfaehigerKVPVBeitrag = new Common_UI.ButtonControls.InfoButton();
            this.naSteuervorteilproMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.naSteuervorteilproJahr = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.naGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.naAbzugsfaehigerKVPVBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naNichtAbzugsfaehigeKV = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.naGesamtbeitragKVPV = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbBerechnungSteuervorteil)).BeginInit();
            this.gbBerechnungSteuervorteil.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilproMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilproJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrenzsteuersatz)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigerKVPVBeitrag)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigeKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragKVPV)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(474, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(254, 14);
            this.lblTitel.Text = "Steuerersparnis gesetzliche Krankenversicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(371, 234);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(187, 234);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbBerechnungSteuervorteil
            // 
            this.gbBerechnungSteuervorteil.Controls.Add(this.infoAbzugsfaehigerKVPVBeitrag);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naSteuervorteilproMonat);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label7);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naSteuervorteilproJahr);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label6);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naGrenzsteuersatz);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label3);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naAbzugsfaehigerKVPVBeitrag);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label2);
            this.gbBerechnungSteuervorteil.Controls.Add(this.panel1);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naNichtAbzugsfaehigeKV);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label1);
            this.gbBerechnungSteuervorteil.Controls.Add(this.naGesamtbeitragKVPV);
            this.gbBerechnungSteuervorteil.Controls.Add(this.label8);
            this.gbBerechnungSteuervorteil.Location = new System.Drawing.Point(3, 38);
            this.gbBerechnungSteuervorteil.Name = "gbBerechnungSteuervorteil";
            this.gbBerechnungSteuervorteil.Size = new System.Drawing.Size(470, 187);
            this.gbBerechnungSteuervorteil.TabIndex = 35;
            this.gbBerechnungSteuervorteil.Text = "Berechnung des Steuervorteils mit aktuellen KV/PV-Beiträgen";
            // 
            // infoAbzugsfaehigerKVPVBeitrag
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoAbzugsfaehigerKVPVBeitrag.Appearance = appearance1;
            this.infoAbzugsfaehigerKVPVBeitrag.BackColorInternal = System.Drawing.Color.Red;
            this.infoAbzugsfaehigerKVPVBeitrag.ForeColor = System.Drawing.Color.Red;
            this.infoAbzugsfaehigerKVPVBeitrag.Location = new System.Drawing.Point(343, 78);
            this.infoAbzugsfaehigerKVPVBeitrag.Margin = new System.Windows.Forms.Padding(0);
            this.infoAbzugsfaehigerKVPVBeitrag.Name = "infoAbzugsfaehigerKVPVBeitrag";
            this.infoAbzugsfaehigerKVPVBeitrag.Size = new System.Drawing.Size(22, 22);
            this.infoAbzugsfaehigerKVPVBeitrag.TabIndex = 315;
            this.infoAbzugsfaehigerKVPVBeitrag.TabStop = false;
            this.infoAbzugsfaehigerKVPVBeitrag.Tag = "infoButton";
            this.infoAbzugsfaehigerKVPVBeitrag.Click += new System.EventHandler(this.infoAbzugsfaehigerKVPVBeitrag_Click);
            // 
            // naSteuervorteilproMonat
            // 
            this.naSteuervorteilproMonat.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuervorteilproMonat.Appearance = appearance2;
            this.naSteuervorteilproMonat.AutoSize = false;
            this.naSteuervorteilproMonat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuervorteilproMonat.Location = new System.Drawing.Point(368, 156);
            this.naSteuervorteilproMonat.MaskInput = "{currency:-9.2}";
            this.naSteuervorteilproMonat.Name = "naSteuervorteilproMonat";
            this.naSteuervorteilproMonat.PromptChar = ' ';
            this.naSteuervorteilproMonat.ReadOnly = true;
            this.naSteuervorteilproMonat.Size = new System.Drawing.Size(96, 22);
            this.naSteuervorteilproMonat.TabIndex = 313;
            this.naSteuervorteilproMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuervorteilproMonat.TabStop = false;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(9, 154);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(353, 22);
            this.label7.TabIndex = 312;
            this.label7.Text = "Steuervorteil mit aktuellen KV/PV-Beiträgen p.M.";
            // 
            // naSteuervorteilproJahr
            // 
            this.naSteuervorteilproJahr.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuervorteilproJahr.Appearance = appearance3;
            this.naSteuervorteilproJahr.AutoSize = false;
            this.naSteuervorteilproJahr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuervorteilproJahr.Location = new System.Drawing.Point(368, 130);
            this.naSteuervorteilproJahr.MaskInput = "{currency:-9.2}";
            this.naSteuervorteilproJahr.Name = "naSteuervorteilproJahr";
            this.naSteuervorteilproJahr.PromptChar = ' ';
            this.naSteuervorteilproJahr.ReadOnly = true;
            this.naSteuervorteilproJahr.Size = new System.Drawing.Size(96, 22);
            this.naSteuervorteilproJahr.TabIndex = 311;
            this.naSteuervorteilproJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuervorteilproJahr.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(9, 128);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(353, 22);
            this.label6.TabIndex = 310;
            this.label6.Text = "Steuervorteil mit aktuellen KV/PV-Beiträgen p.a.";
            // 
            // naGrenzsteuersatz
            // 
            this.naGrenzsteuersatz.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGrenzsteuersatz.Appearance = appearance4;
            this.naGrenzsteuersatz.AutoSize = false;
            this.naGrenzsteuersatz.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGrenzsteuersatz.DataFilter = percentageDataFilter1;
            this.naGrenzsteuersatz.Location = new System.Drawing.Point(368, 104);
            this.naGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.naGrenzsteuersatz.MaskInput = "nnn.nn\\%";
            this.naGrenzsteuersatz.MaxValue = 100;
            this.naGrenzsteuersatz.Name = "naGrenzsteuersatz";
            this.naGrenzsteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.naGrenzsteuersatz.PromptChar = ' ';
            this.naGrenzsteuersatz.ReadOnly = true;
            this.naGrenzsteuersatz.Size = new System.Drawing.Size(96, 22);
            this.naGrenzsteuersatz.TabIndex = 305;
            this.naGrenzsteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGrenzsteuersatz.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(9, 102);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(353, 22);
            this.label3.TabIndex = 304;
            this.label3.Text = "persönlicher Grenzsteuersatz";
            // 
            // naAbzugsfaehigerKVPVBeitrag
            // 
            this.naAbzugsfaehigerKVPVBeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAbzugsfaehigerKVPVBeitrag.Appearance = appearance5;
            this.naAbzugsfaehigerKVPVBeitrag.AutoSize = false;
            this.naAbzugsfaehigerKVPVBeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naAbzugsfaehigerKVPVBeitrag.Location = new System.Drawing.Point(368, 78);
            this.naAbzugsfaehigerKVPVBeitrag.MaskInput = "{currency:-9.2}";
            this.naAbzugsfaehigerKVPVBeitrag.Name = "naAbzugsfaehigerKVPVBeitrag";
            this.naAbzugsfaehigerKVPVBeitrag.PromptChar = ' ';
            this.naAbzugsfaehigerKVPVBeitrag.ReadOnly = true;
            this.naAbzugsfaehigerKVPVBeitrag.Size = new System.Drawing.Size(96, 22);
            this.naAbzugsfaehigerKVPVBeitrag.TabIndex = 303;
            this.naAbzugsfaehigerKVPVBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigerKVPVBeitrag.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(9, 76);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(353, 22);
            this.label2.TabIndex = 302;
            this.label2.Text = "= abzugsfähiger KV/PV-Beitrag p.a.";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(12, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(452, 1);
            this.panel1.TabIndex = 301;
            // 
            // naNichtAbzugsfaehigeKV
            // 
            this.naNichtAbzugsfaehigeKV.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNichtAbzugsfaehigeKV.Appearance = appearance6;
            this.naNichtAbzugsfaehigeKV.AutoSize = false;
            this.naNichtAbzugsfaehigeKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNichtAbzugsfaehigeKV.Location = new System.Drawing.Point(368, 45);
            this.naNichtAbzugsfaehigeKV.MaskInput = "{currency:-9.2}";
            this.naNichtAbzugsfaehigeKV.Name = "naNichtAbzugsfaehigeKV";
            this.naNichtAbzugsfaehigeKV.PromptChar = ' ';
            this.naNichtAbzugsfaehigeKV.ReadOnly = true;
            this.naNichtAbzugsfaehigeKV.Size = new System.Drawing.Size(96, 22);
            this.naNichtAbzugsfaehigeKV.TabIndex = 24;
            this.naNichtAbzugsfaehigeKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNichtAbzugsfaehigeKV.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(9, 43);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(353, 22);
            this.label1.TabIndex = 23;
            this.label1.Text = "abzgl. nicht abzugsfähige Krankenversicherung p.a.";
            // 
            // naGesamtbeitragKVPV
            // 
            this.naGesamtbeitragKVPV.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtbeitragKVPV.Appearance = appearance7;
            this.naGesamtbeitragKVPV.AutoSize = false;
            this.naGesamtbeitragKVPV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtbeitragKVPV.Location = new System.Drawing.Point(368, 19);
            this.naGesamtbeitragKVPV.MaskInput = "{currency:-9.2}";
            this.naGesamtbeitragKVPV.Name = "naGesamtbeitragKVPV";
            this.naGesamtbeitragKVPV.PromptChar = ' ';
            this.naGesamtbeitragKVPV.ReadOnly = true;
            this.naGesamtbeitragKVPV.Size = new System.Drawing.Size(96, 22);
            this.naGesamtbeitragKVPV.TabIndex = 22;
            this.naGesamtbeitragKVPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtbeitragKVPV.TabStop = false;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(9, 17);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(353, 22);
            this.label8.TabIndex = 21;
            this.label8.Text = "Beitrag zur Kranken-/Pflegeversicherung p.a.";
            // 
            // SteuervorteilKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(474, 263);
            this.Controls.Add(this.gbBerechnungSteuervorteil);
            this.Name = "SteuervorteilKV";
            this.Text = "SteuerersparnisPKV";
            this.Titel = "Steuerersparnis gesetzliche Krankenversicherung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbBerechnungSteuervorteil, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbBerechnungSteuervorteil)).EndInit();
            this.gbBerechnungSteuervorteil.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilproMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuervorteilproJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGrenzsteuersatz)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigerKVPVBeitrag)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNichtAbzugsfaehigeKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtbeitragKVPV)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox gbBerechnungSteuervorteil;
        protected Common_UI.Components.Input.CurrencyInput naGesamtbeitragKVPV;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Common_UI.Components.Input.CurrencyInput naNichtAbzugsfaehigeKV;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Common_UI.Components.Input.CurrencyInput naSteuervorteilproMonat;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput naSteuervorteilproJahr;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Common_UI.Components.Input.PercentageInput naGrenzsteuersatz;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.Components.Input.CurrencyInput naAbzugsfaehigerKVPVBeitrag;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel panel1;
        protected Common_UI.ButtonControls.InfoButton infoAbzugsfaehigerKVPVBeitrag;
    }
}

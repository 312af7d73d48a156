namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class Steuerersparnis_SER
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

        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.grpSteuerersparnisSER = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoVorsorgeaufwendungenAEG = new Common_UI.ButtonControls.InfoButton();
            this.infoVorsorgeaufwendungenAltesRecht = new Common_UI.ButtonControls.InfoButton();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.naSteuerersparnisAEGProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.naSteuerersparnisAEG = new Common_UI.Components.Input.CurrencyInput();
            this.naGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
            this.naSonstigeVorsorgeaufwenungenAEG = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungenAltesRecht = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungenAEG = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.grpSteuerersparnisSER.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAEGProMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAEG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwenungenAEG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAEG)).BeginInit();
            this.SuspendLayout();
            // 
            // grpSteuerersparnisSER
            // 
            this.grpSteuerersparnisSER.Controls.Add(this.infoVorsorgeaufwendungenAEG);
            this.grpSteuerersparnisSER.Controls.Add(this.infoVorsorgeaufwendungenAltesRecht);
            this.grpSteuerersparnisSER.Controls.Add(this.panel2);
            this.grpSteuerersparnisSER.Controls.Add(this.naSteuerersparnisAEGProMonat);
            this.grpSteuerersparnisSER.Controls.Add(this.naSteuerersparnisAEG);
            this.grpSteuerersparnisSER.Controls.Add(this.naGrenzsteuersatz);
            this.grpSteuerersparnisSER.Controls.Add(this.naSonstigeVorsorgeaufwenungenAEG);
            this.grpSteuerersparnisSER.Controls.Add(this.naVorsorgeaufwendungenAltesRecht);
            this.grpSteuerersparnisSER.Controls.Add(this.naVorsorgeaufwendungenAEG);
            this.grpSteuerersparnisSER.Controls.Add(this.label8);
            this.grpSteuerersparnisSER.Controls.Add(this.label7);
            this.grpSteuerersparnisSER.Controls.Add(this.label6);
            this.grpSteuerersparnisSER.Controls.Add(this.label5);
            this.grpSteuerersparnisSER.Controls.Add(this.label4);
            this.grpSteuerersparnisSER.Controls.Add(this.label3);
            this.grpSteuerersparnisSER.Location = new System.Drawing.Point(0, 0);
            this.grpSteuerersparnisSER.Name = "grpSteuerersparnisSER";
            this.grpSteuerersparnisSER.Size = new System.Drawing.Size(458, 184);
            this.grpSteuerersparnisSER.TabIndex = 13;
            this.grpSteuerersparnisSER.TabStop = false;
            this.grpSteuerersparnisSER.Text = "Steuerersparnis durch AltEinkG";
            // 
            // infoVorsorgeaufwendungenAEG
            // 
            this.infoVorsorgeaufwendungenAEG.BackColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAEG.ForeColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAEG.Location = new System.Drawing.Point(326, 19);
            this.infoVorsorgeaufwendungenAEG.Name = "infoVorsorgeaufwendungenAEG";
            this.infoVorsorgeaufwendungenAEG.Size = new System.Drawing.Size(22, 22);
            this.infoVorsorgeaufwendungenAEG.TabIndex = 55;
            this.infoVorsorgeaufwendungenAEG.TabStop = false;
            this.infoVorsorgeaufwendungenAEG.Tag = "infoButton";
            this.infoVorsorgeaufwendungenAEG.Text = "infoButton2";
            this.infoVorsorgeaufwendungenAEG.Click += new System.EventHandler(this.infoVorsorgeaufwendungenAEG_Click);
            // 
            // infoVorsorgeaufwendungenAltesRecht
            // 
            this.infoVorsorgeaufwendungenAltesRecht.BackColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAltesRecht.ForeColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(326, 45);
            this.infoVorsorgeaufwendungenAltesRecht.Name = "infoVorsorgeaufwendungenAltesRecht";
            this.infoVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(22, 22);
            this.infoVorsorgeaufwendungenAltesRecht.TabIndex = 54;
            this.infoVorsorgeaufwendungenAltesRecht.TabStop = false;
            this.infoVorsorgeaufwendungenAltesRecht.Tag = "infoButton";
            this.infoVorsorgeaufwendungenAltesRecht.Text = "infoButton1";
            this.infoVorsorgeaufwendungenAltesRecht.Click += new System.EventHandler(this.infoVorsorgeaufwendungenAltesRecht_Click);
            // 
            // panel2
            // 
            this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel2.Location = new System.Drawing.Point(5, 71);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(445, 1);
            this.panel2.TabIndex = 45;
            // 
            // naSteuerersparnisAEGProMonat
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerersparnisAEGProMonat.Appearance = appearance1;
            this.naSteuerersparnisAEGProMonat.AutoSize = false;
            this.naSteuerersparnisAEGProMonat.Location = new System.Drawing.Point(353, 156);
            this.naSteuerersparnisAEGProMonat.MaskInput = "{currency:9.0}";
            this.naSteuerersparnisAEGProMonat.Name = "naSteuerersparnisAEGProMonat";
            this.naSteuerersparnisAEGProMonat.PromptChar = ' ';
            this.naSteuerersparnisAEGProMonat.ReadOnly = true;
            this.naSteuerersparnisAEGProMonat.Size = new System.Drawing.Size(93, 22);
            this.naSteuerersparnisAEGProMonat.TabIndex = 51;
            this.naSteuerersparnisAEGProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerersparnisAEGProMonat.TabStop = false;
            // 
            // naSteuerersparnisAEG
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerersparnisAEG.Appearance = appearance2;
            this.naSteuerersparnisAEG.AutoSize = false;
            this.naSteuerersparnisAEG.Location = new System.Drawing.Point(353, 130);
            this.naSteuerersparnisAEG.MaskInput = "{currency:9.0}";
            this.naSteuerersparnisAEG.Name = "naSteuerersparnisAEG";
            this.naSteuerersparnisAEG.PromptChar = ' ';
            this.naSteuerersparnisAEG.ReadOnly = true;
            this.naSteuerersparnisAEG.Size = new System.Drawing.Size(93, 22);
            this.naSteuerersparnisAEG.TabIndex = 50;
            this.naSteuerersparnisAEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerersparnisAEG.TabStop = false;
            // 
            // naGrenzsteuersatz
            // 
            this.naGrenzsteuersatz.Location = new System.Drawing.Point(353, 104);
            this.naGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.naGrenzsteuersatz.MaskInput = "nnn.nn\\%";
            this.naGrenzsteuersatz.MaxValue = 100;
            this.naGrenzsteuersatz.MinValue = -2147483648;
            this.naGrenzsteuersatz.Name = "naGrenzsteuersatz";
            this.naGrenzsteuersatz.ReadOnly = true;
            this.naGrenzsteuersatz.Size = new System.Drawing.Size(93, 22);
            this.naGrenzsteuersatz.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.naGrenzsteuersatz.TabIndex = 49;
            this.naGrenzsteuersatz.TabStop = false;
            this.naGrenzsteuersatz.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            // 
            // naSonstigeVorsorgeaufwenungenAEG
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSonstigeVorsorgeaufwenungenAEG.Appearance = appearance3;
            this.naSonstigeVorsorgeaufwenungenAEG.AutoSize = false;
            this.naSonstigeVorsorgeaufwenungenAEG.Location = new System.Drawing.Point(353, 78);
            this.naSonstigeVorsorgeaufwenungenAEG.MaskInput = "{currency:9.0}";
            this.naSonstigeVorsorgeaufwenungenAEG.Name = "naSonstigeVorsorgeaufwenungenAEG";
            this.naSonstigeVorsorgeaufwenungenAEG.PromptChar = ' ';
            this.naSonstigeVorsorgeaufwenungenAEG.ReadOnly = true;
            this.naSonstigeVorsorgeaufwenungenAEG.Size = new System.Drawing.Size(93, 22);
            this.naSonstigeVorsorgeaufwenungenAEG.TabIndex = 48;
            this.naSonstigeVorsorgeaufwenungenAEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSonstigeVorsorgeaufwenungenAEG.TabStop = false;
            // 
            // naVorsorgeaufwendungenAltesRecht
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenAltesRecht.Appearance = appearance4;
            this.naVorsorgeaufwendungenAltesRecht.AutoSize = false;
            this.naVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(353, 45);
            this.naVorsorgeaufwendungenAltesRecht.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenAltesRecht.Name = "naVorsorgeaufwendungenAltesRecht";
            this.naVorsorgeaufwendungenAltesRecht.PromptChar = ' ';
            this.naVorsorgeaufwendungenAltesRecht.ReadOnly = true;
            this.naVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenAltesRecht.TabIndex = 47;
            this.naVorsorgeaufwendungenAltesRecht.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenAltesRecht.TabStop = false;
            // 
            // naVorsorgeaufwendungenAEG
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenAEG.Appearance = appearance5;
            this.naVorsorgeaufwendungenAEG.AutoSize = false;
            this.naVorsorgeaufwendungenAEG.Location = new System.Drawing.Point(353, 19);
            this.naVorsorgeaufwendungenAEG.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenAEG.Name = "naVorsorgeaufwendungenAEG";
            this.naVorsorgeaufwendungenAEG.PromptChar = ' ';
            this.naVorsorgeaufwendungenAEG.ReadOnly = true;
            this.naVorsorgeaufwendungenAEG.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenAEG.TabIndex = 46;
            this.naVorsorgeaufwendungenAEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenAEG.TabStop = false;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(8, 156);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(310, 22);
            this.label8.TabIndex = 44;
            this.label8.Text = "Steuerersparnis durch AltEinkG pro Monat";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 130);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(310, 22);
            this.label7.TabIndex = 42;
            this.label7.Text = "Steuerersparnis durch AltEinkG pro Jahr";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(8, 104);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(310, 22);
            this.label6.TabIndex = 41;
            this.label6.Text = "persönlicher Grenzsteuersatz";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 78);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(310, 22);
            this.label5.TabIndex = 40;
            this.label5.Text = "zusätzl. Vorsorgeaufwendungen durch AltEinkG";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 45);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(282, 22);
            this.label4.TabIndex = 39;
            this.label4.Text = "Vorsorgeaufwendungen nach Rechtslage 2004";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 19);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(282, 22);
            this.label3.TabIndex = 38;
            this.label3.Text = "Vorsorgeaufwendungen nach Rechtslage 2009";
            // 
            // Steuerersparnis_SER
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpSteuerersparnisSER);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "Steuerersparnis_SER";
            this.Size = new System.Drawing.Size(463, 189);
            this.Tag = "transparent";
            this.grpSteuerersparnisSER.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAEGProMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisAEG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeVorsorgeaufwenungenAEG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAEG)).EndInit();
            this.ResumeLayout(false);
        }

        private Infragistics.Win.Misc.UltraGroupBox grpSteuerersparnisSER;
        private Common_UI.ButtonControls.InfoButton infoVorsorgeaufwendungenAEG;
        private Common_UI.ButtonControls.InfoButton infoVorsorgeaufwendungenAltesRecht;
        private Infragistics.Win.Misc.UltraPanel panel2;
        private Common_UI.Components.Input.CurrencyInput naSteuerersparnisAEGProMonat;
        private Common_UI.Components.Input.CurrencyInput naSteuerersparnisAEG;
        private Common_UI.Components.Input.PercentageInput naGrenzsteuersatz;
        private Common_UI.Components.Input.CurrencyInput naSonstigeVorsorgeaufwenungenAEG;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenAltesRecht;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenAEG;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
    }
}

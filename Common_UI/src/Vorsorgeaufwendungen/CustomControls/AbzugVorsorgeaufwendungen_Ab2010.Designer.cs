namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AbzugVorsorgeaufwendungen_Ab2010
    {
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraLabel lblVorsorgeaufwendungenBEG;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenAltesRecht;
        private Common_UI.Components.Input.CurrencyInput naVorsorgeaufwendungenBEG;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput naAbzugsfaehigeVorsorgeaufwendungen;
        private Infragistics.Win.Misc.UltraLabel lblVorsorgeaufwendungenAltesRecht;
        private Infragistics.Win.Misc.UltraPanel panel1;
        private Common_UI.ButtonControls.InfoButton infoButtonBEG;
        private Common_UI.ButtonControls.InfoButton infoButtonAltesRecht;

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
            this.lblVorsorgeaufwendungenBEG = new Infragistics.Win.Misc.UltraLabel();
            this.naVorsorgeaufwendungenAltesRecht = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungenBEG = new Common_UI.Components.Input.CurrencyInput();
            this.lblVorsorgeaufwendungenAltesRecht = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoButtonBEG = new Common_UI.ButtonControls.InfoButton();
            this.infoButtonAltesRecht = new Common_UI.ButtonControls.InfoButton();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naAbzugsfaehigeVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenBEG)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).BeginInit();
            this.SuspendLayout();
            // 
            // lblVorsorgeaufwendungenBEG
            // 
            this.lblVorsorgeaufwendungenBEG.Location = new System.Drawing.Point(8, 19);
            this.lblVorsorgeaufwendungenBEG.Name = "lblVorsorgeaufwendungenBEG";
            this.lblVorsorgeaufwendungenBEG.Size = new System.Drawing.Size(313, 22);
            this.lblVorsorgeaufwendungenBEG.TabIndex = 12;
            this.lblVorsorgeaufwendungenBEG.Text = "Vorsorgeaufwendungen nach Rechtslage ab 2010";
            // 
            // naVorsorgeaufwendungenAltesRecht
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVorsorgeaufwendungenAltesRecht.Appearance = appearance1;
            this.naVorsorgeaufwendungenAltesRecht.AutoSize = false;
            this.naVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(353, 45);
            this.naVorsorgeaufwendungenAltesRecht.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenAltesRecht.Name = "naVorsorgeaufwendungenAltesRecht";
            this.naVorsorgeaufwendungenAltesRecht.PromptChar = ' ';
            this.naVorsorgeaufwendungenAltesRecht.ReadOnly = true;
            this.naVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenAltesRecht.TabIndex = 11;
            this.naVorsorgeaufwendungenAltesRecht.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenAltesRecht.TabStop = false;
            // 
            // naVorsorgeaufwendungenBEG
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naVorsorgeaufwendungenBEG.Appearance = appearance2;
            this.naVorsorgeaufwendungenBEG.AutoSize = false;
            this.naVorsorgeaufwendungenBEG.Location = new System.Drawing.Point(353, 19);
            this.naVorsorgeaufwendungenBEG.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenBEG.Name = "naVorsorgeaufwendungenBEG";
            this.naVorsorgeaufwendungenBEG.PromptChar = ' ';
            this.naVorsorgeaufwendungenBEG.ReadOnly = true;
            this.naVorsorgeaufwendungenBEG.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenBEG.TabIndex = 10;
            this.naVorsorgeaufwendungenBEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenBEG.TabStop = false;
            // 
            // lblVorsorgeaufwendungenAltesRecht
            // 
            this.lblVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(8, 45);
            this.lblVorsorgeaufwendungenAltesRecht.Name = "lblVorsorgeaufwendungenAltesRecht";
            this.lblVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(313, 22);
            this.lblVorsorgeaufwendungenAltesRecht.TabIndex = 8;
            this.lblVorsorgeaufwendungenAltesRecht.Text = "Vorsorgeaufwendungen nach Rechtslage 2004";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.infoButtonBEG);
            this.groupBox1.Controls.Add(this.infoButtonAltesRecht);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.naAbzugsfaehigeVorsorgeaufwendungen);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.lblVorsorgeaufwendungenBEG);
            this.groupBox1.Controls.Add(this.naVorsorgeaufwendungenBEG);
            this.groupBox1.Controls.Add(this.naVorsorgeaufwendungenAltesRecht);
            this.groupBox1.Controls.Add(this.lblVorsorgeaufwendungenAltesRecht);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(458, 105);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Abzugsfähige Vorsorgeaufwendungen";
            // 
            // infoButtonBEG
            // 
            this.infoButtonBEG.BackColor = System.Drawing.Color.Red;
            this.infoButtonBEG.ForeColor = System.Drawing.Color.Red;
            this.infoButtonBEG.Location = new System.Drawing.Point(326, 19);
            this.infoButtonBEG.Name = "infoButtonBEG";
            this.infoButtonBEG.Size = new System.Drawing.Size(22, 22);
            this.infoButtonBEG.TabIndex = 19;
            this.infoButtonBEG.TabStop = false;
            this.infoButtonBEG.Tag = "infoButton";
            this.infoButtonBEG.Text = "infoButton1";
            this.infoButtonBEG.Click += new System.EventHandler(this.infoButtonBEG_Click);
            // 
            // infoButtonAltesRecht
            // 
            this.infoButtonAltesRecht.BackColor = System.Drawing.Color.Red;
            this.infoButtonAltesRecht.ForeColor = System.Drawing.Color.Red;
            this.infoButtonAltesRecht.Location = new System.Drawing.Point(326, 45);
            this.infoButtonAltesRecht.Name = "infoButtonAltesRecht";
            this.infoButtonAltesRecht.Size = new System.Drawing.Size(22, 22);
            this.infoButtonAltesRecht.TabIndex = 20;
            this.infoButtonAltesRecht.TabStop = false;
            this.infoButtonAltesRecht.Tag = "infoButton";
            this.infoButtonAltesRecht.Text = "infoButton2";
            this.infoButtonAltesRecht.Click += new System.EventHandler(this.infoButtonAltesRecht_Click);
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(8, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(443, 1);
            this.panel1.TabIndex = 17;
            // 
            // naAbzugsfaehigeVorsorgeaufwendungen
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Appearance = appearance3;
            this.naAbzugsfaehigeVorsorgeaufwendungen.AutoSize = false;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Location = new System.Drawing.Point(353, 78);
            this.naAbzugsfaehigeVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigeVorsorgeaufwendungen.Name = "naAbzugsfaehigeVorsorgeaufwendungen";
            this.naAbzugsfaehigeVorsorgeaufwendungen.PromptChar = ' ';
            this.naAbzugsfaehigeVorsorgeaufwendungen.ReadOnly = true;
            this.naAbzugsfaehigeVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabIndex = 16;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigeVorsorgeaufwendungen.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 78);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(313, 22);
            this.label2.TabIndex = 14;
            this.label2.Text = "abzugsfähige Vorsorgeaufwendungen";
            // 
            // AbzugVorsorgeaufwendungen_Ab2010
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AbzugVorsorgeaufwendungen_Ab2010";
            this.Size = new System.Drawing.Size(463, 109);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenAltesRecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenBEG)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigeVorsorgeaufwendungen)).EndInit();
            this.ResumeLayout(false);
        }
    }
}

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AEG
    {
        private readonly System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private AbzugSonstigeVorsorgeaufwendungen abzugSonstigeVorsorgeaufwendungen_AltEinkG;
        private AnzusetzendeVorsorgeaufwendungen_AEG anzusetzendeVorsorgeaufwendungen_AltEinkG;
        private Common_UI.Components.Input.CurrencyInput naAbzugsfaehigGesamt_AltEinkG;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraPanel panel1;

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
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naAbzugsfaehigGesamt_AltEinkG = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG = new AbzugSonstigeVorsorgeaufwendungen();
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG = new AnzusetzendeVorsorgeaufwendungen_AEG();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_AltEinkG)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.naAbzugsfaehigGesamt_AltEinkG);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.abzugSonstigeVorsorgeaufwendungen_AltEinkG);
            this.groupBox1.Controls.Add(this.anzusetzendeVorsorgeaufwendungen_AltEinkG);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(536, 580);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Alterseinkünftegesetz";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(4, 526);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(522, 1);
            this.panel1.TabIndex = 22;
            // 
            // naAbzugsfaehigGesamt_AltEinkG
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAbzugsfaehigGesamt_AltEinkG.Appearance = appearance1;
            this.naAbzugsfaehigGesamt_AltEinkG.AutoSize = false;
            this.naAbzugsfaehigGesamt_AltEinkG.Location = new System.Drawing.Point(431, 531);
            this.naAbzugsfaehigGesamt_AltEinkG.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigGesamt_AltEinkG.Name = "naAbzugsfaehigGesamt_AltEinkG";
            this.naAbzugsfaehigGesamt_AltEinkG.PromptChar = ' ';
            this.naAbzugsfaehigGesamt_AltEinkG.ReadOnly = true;
            this.naAbzugsfaehigGesamt_AltEinkG.Size = new System.Drawing.Size(93, 22);
            this.naAbzugsfaehigGesamt_AltEinkG.TabIndex = 20;
            this.naAbzugsfaehigGesamt_AltEinkG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigGesamt_AltEinkG.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(14, 531);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(282, 22);
            this.label3.TabIndex = 19;
            this.label3.Text = "insgesamt abzugsfähig";
            // 
            // abzugSonstigeVorsorgeaufwendungen_AltEinkG
            // 
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Location = new System.Drawing.Point(6, 228);
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Margin = new System.Windows.Forms.Padding(0);
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Name = "abzugSonstigeVorsorgeaufwendungen_AltEinkG";
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Size = new System.Drawing.Size(527, 79);
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Style = null;
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.TabIndex = 5;
            this.abzugSonstigeVorsorgeaufwendungen_AltEinkG.Tag = "transparent";
            // 
            // anzusetzendeVorsorgeaufwendungen_AltEinkG
            // 
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Location = new System.Drawing.Point(6, 16);
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Margin = new System.Windows.Forms.Padding(0);
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Name = "anzusetzendeVorsorgeaufwendungen_AltEinkG";
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Size = new System.Drawing.Size(527, 212);
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Style = null;
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.TabIndex = 3;
            this.anzusetzendeVorsorgeaufwendungen_AltEinkG.Tag = "transparent";
            // 
            // AEG
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AEG";
            this.Size = new System.Drawing.Size(544, 583);
            this.Tag = "transparent";
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_AltEinkG)).EndInit();
            this.ResumeLayout(false);
        }
    }
}

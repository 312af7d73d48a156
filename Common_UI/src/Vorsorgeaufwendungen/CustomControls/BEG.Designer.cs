namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class BEG
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private readonly System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naAbzugsfaehigGesamt_BEG = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.abzugKVPBeitrage_BuergerEntlG = new Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugKVPBeitrage();
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG = new Common_UI.Vorsorgeaufwendungen.CustomControls.AnzusetzendeVorsorgeaufwendungen_BEG();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_BEG)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.naAbzugsfaehigGesamt_BEG);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.abzugKVPBeitrage_BuergerEntlG);
            this.groupBox1.Controls.Add(this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(536, 580);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Recht ab 2010";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(4, 526);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(522, 1);
            this.panel1.TabIndex = 23;
            // 
            // naAbzugsfaehigGesamt_BEG
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naAbzugsfaehigGesamt_BEG.Appearance = appearance1;
            this.naAbzugsfaehigGesamt_BEG.AutoSize = false;
            this.naAbzugsfaehigGesamt_BEG.Location = new System.Drawing.Point(431, 531);
            this.naAbzugsfaehigGesamt_BEG.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigGesamt_BEG.Name = "naAbzugsfaehigGesamt_BEG";
            this.naAbzugsfaehigGesamt_BEG.PromptChar = ' ';
            this.naAbzugsfaehigGesamt_BEG.ReadOnly = true;
            this.naAbzugsfaehigGesamt_BEG.Size = new System.Drawing.Size(93, 21);
            this.naAbzugsfaehigGesamt_BEG.TabIndex = 18;
            this.naAbzugsfaehigGesamt_BEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigGesamt_BEG.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(14, 531);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(282, 22);
            this.label2.TabIndex = 17;
            this.label2.Text = "insgesamt abzugsfähig";
            // 
            // abzugKVPBeitrage_BuergerEntlG
            // 
            this.abzugKVPBeitrage_BuergerEntlG.Location = new System.Drawing.Point(6, 228);
            this.abzugKVPBeitrage_BuergerEntlG.Margin = new System.Windows.Forms.Padding(0);
            this.abzugKVPBeitrage_BuergerEntlG.Name = "abzugKVPBeitrage_BuergerEntlG";
            this.abzugKVPBeitrage_BuergerEntlG.Size = new System.Drawing.Size(527, 199);
            this.abzugKVPBeitrage_BuergerEntlG.Style = null;
            this.abzugKVPBeitrage_BuergerEntlG.TabIndex = 3;
            this.abzugKVPBeitrage_BuergerEntlG.Tag = "transparent";
            // 
            // anzusetzendeVorsorgeaufwendungen_BuergerEntlG
            // 
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Location = new System.Drawing.Point(6, 16);
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Margin = new System.Windows.Forms.Padding(0);
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Name = "anzusetzendeVorsorgeaufwendungen_BuergerEntlG";
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Size = new System.Drawing.Size(527, 212);
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Style = null;
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.TabIndex = 1;
            this.anzusetzendeVorsorgeaufwendungen_BuergerEntlG.Tag = "transparent";
            // 
            // BEG
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "BEG";
            this.Size = new System.Drawing.Size(544, 583);
            this.Tag = "transparent";
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_BEG)).EndInit();
            this.ResumeLayout(false);

        }



        #endregion

        #region Private Felder

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private AnzusetzendeVorsorgeaufwendungen_BEG anzusetzendeVorsorgeaufwendungen_BuergerEntlG;
        private AbzugKVPBeitrage abzugKVPBeitrage_BuergerEntlG;
        private Components.Input.CurrencyInput naAbzugsfaehigGesamt_BEG;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraPanel panel1;

        #endregion
    }
}

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    partial class AltesRecht
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null)){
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
            this.naAbzugsfaehigGesamt_AltesRecht = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.erhoehungsbetragBasisrente_AltesRecht = new Common_UI.Vorsorgeaufwendungen.CustomControls.ErhoehungsbetragBasisrente();
            this.abzugAltersVorsorgeaufwendungen_AltesRecht = new Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugAltersVorsorgeaufwendungen_AltesRecht();
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht = new Common_UI.Vorsorgeaufwendungen.CustomControls.AnzusetzendeVorsorgeaufwendungen_AltesRecht();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_AltesRecht)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Controls.Add(this.naAbzugsfaehigGesamt_AltesRecht);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.erhoehungsbetragBasisrente_AltesRecht);
            this.groupBox1.Controls.Add(this.abzugAltersVorsorgeaufwendungen_AltesRecht);
            this.groupBox1.Controls.Add(this.anzusetzendeVorsorgeaufwendungen_AltesRecht);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(536, 580);
            this.groupBox1.TabIndex = 13;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Recht bis 2004";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(4, 526);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(522, 1);
            this.panel1.TabIndex = 23;
            // 
            // naAbzugsfaehigGesamt_AltesRecht
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naAbzugsfaehigGesamt_AltesRecht.Appearance = appearance1;
            this.naAbzugsfaehigGesamt_AltesRecht.AutoSize = false;
            this.naAbzugsfaehigGesamt_AltesRecht.Location = new System.Drawing.Point(431, 531);
            this.naAbzugsfaehigGesamt_AltesRecht.MaskInput = "{currency:9.0}";
            this.naAbzugsfaehigGesamt_AltesRecht.Name = "naAbzugsfaehigGesamt_AltesRecht";
            this.naAbzugsfaehigGesamt_AltesRecht.PromptChar = ' ';
            this.naAbzugsfaehigGesamt_AltesRecht.ReadOnly = true;
            this.naAbzugsfaehigGesamt_AltesRecht.Size = new System.Drawing.Size(93, 22);
            this.naAbzugsfaehigGesamt_AltesRecht.TabIndex = 20;
            this.naAbzugsfaehigGesamt_AltesRecht.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naAbzugsfaehigGesamt_AltesRecht.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(14, 531);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(282, 22);
            this.label4.TabIndex = 19;
            this.label4.Text = "insgesamt abzugsfähig";
            // 
            // erhoehungsbetragBasisrente_AltesRecht
            // 
            this.erhoehungsbetragBasisrente_AltesRecht.Location = new System.Drawing.Point(6, 407);
            this.erhoehungsbetragBasisrente_AltesRecht.Margin = new System.Windows.Forms.Padding(0);
            this.erhoehungsbetragBasisrente_AltesRecht.Name = "erhoehungsbetragBasisrente_AltesRecht";
            this.erhoehungsbetragBasisrente_AltesRecht.Size = new System.Drawing.Size(527, 81);
            this.erhoehungsbetragBasisrente_AltesRecht.Style = null;
            this.erhoehungsbetragBasisrente_AltesRecht.TabIndex = 5;
            this.erhoehungsbetragBasisrente_AltesRecht.Tag = "transparent";
            // 
            // abzugAltersVorsorgeaufwendungen_AltesRecht
            // 
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Location = new System.Drawing.Point(6, 174);
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Margin = new System.Windows.Forms.Padding(0);
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Name = "abzugAltersVorsorgeaufwendungen_AltesRecht";
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Size = new System.Drawing.Size(527, 229);
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Style = null;
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.TabIndex = 4;
            this.abzugAltersVorsorgeaufwendungen_AltesRecht.Tag = "transparent";
            // 
            // anzusetzendeVorsorgeaufwendungen_AltesRecht
            // 
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Location = new System.Drawing.Point(6, 16);
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Margin = new System.Windows.Forms.Padding(0);
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Name = "anzusetzendeVorsorgeaufwendungen_AltesRecht";
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Size = new System.Drawing.Size(527, 155);
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Style = null;
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.TabIndex = 3;
            this.anzusetzendeVorsorgeaufwendungen_AltesRecht.Tag = "transparent";
            // 
            // AltesRecht
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox1);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "AltesRecht";
            this.Size = new System.Drawing.Size(544, 583);
            this.Tag = "transparent";
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naAbzugsfaehigGesamt_AltesRecht)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private ErhoehungsbetragBasisrente erhoehungsbetragBasisrente_AltesRecht;
        private AbzugAltersVorsorgeaufwendungen_AltesRecht abzugAltersVorsorgeaufwendungen_AltesRecht;
        private AnzusetzendeVorsorgeaufwendungen_AltesRecht anzusetzendeVorsorgeaufwendungen_AltesRecht;
        private Components.Input.CurrencyInput naAbzugsfaehigGesamt_AltesRecht;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraPanel panel1;
    }
}

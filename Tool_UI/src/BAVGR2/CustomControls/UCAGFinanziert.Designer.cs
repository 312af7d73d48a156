 namespace Tool_UI.BAVGR2.CustomControls
{
    partial class UCAGFinanziert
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
            if (disposing)
            {
                bindingAuswahlDurchfuehrungsweg.Dispose();
                if (components != null)
                {
                    components.Dispose();
                }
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBAVWeg = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingAuswahlDurchfuehrungsweg = new System.Windows.Forms.BindingSource(this.components);
            this.grpNeueBAV = new Infragistics.Win.Misc.UltraGroupBox();
            this.ucEntgeldtumwandlungErgebnis1 = new Tool_UI.BAVGR2.CustomControls.UCEntgeldtumwandlungErgebnis();
            this.panelAGBeitrag = new Infragistics.Win.Misc.UltraPanel();
            this.neFixerArbeitgeberZuschussVorgabe = new Common_UI.Components.Input.CurrencyInput();
            this.infoAGZuschuss = new Common_UI.ButtonControls.InfoButton();
            this.labelErstbezugVL = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).BeginInit();
            this.grpNeueBAV.SuspendLayout();
            this.panelAGBeitrag.ClientArea.SuspendLayout();
            this.panelAGBeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).BeginInit();
            this.SuspendLayout();
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(6, 21);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(127, 23);
            this.label3.TabIndex = 12;
            this.label3.Text = "bAV-Weg";
            // 
            // cbBAVWeg
            // 
            this.cbBAVWeg.DataSource = this.bindingAuswahlDurchfuehrungsweg;
            this.cbBAVWeg.DisplayMember = "Value";
            this.cbBAVWeg.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBAVWeg.Location = new System.Drawing.Point(139, 21);
            this.cbBAVWeg.Name = "cbBAVWeg";
            this.cbBAVWeg.Size = new System.Drawing.Size(170, 21);
            this.cbBAVWeg.TabIndex = 1;
            this.cbBAVWeg.ValueMember = "Key";
            this.cbBAVWeg.ValueChanged += new System.EventHandler(this.cbBAVWeg_SelectedIndexChanged);
            // 
            // bindingAuswahlDurchfuehrungsweg
            // 
            this.bindingAuswahlDurchfuehrungsweg.DataSource = typeof(System.Collections.Generic.KeyValuePair<System.Enum, string>);
            // 
            // grpNeueBAV
            // 
            this.grpNeueBAV.Controls.Add(this.cbBAVWeg);
            this.grpNeueBAV.Controls.Add(this.label3);
            this.grpNeueBAV.Location = new System.Drawing.Point(0, 10);
            this.grpNeueBAV.Name = "grpNeueBAV";
            this.grpNeueBAV.Size = new System.Drawing.Size(318, 83);
            this.grpNeueBAV.TabIndex = 0;
            this.grpNeueBAV.Text = "Allgemeine Vorgaben";
            // 
            // ucEntgeldtumwandlungErgebnis1
            // 
            this.ucEntgeldtumwandlungErgebnis1.Location = new System.Drawing.Point(325, 5);
            this.ucEntgeldtumwandlungErgebnis1.Margin = new System.Windows.Forms.Padding(0);
            this.ucEntgeldtumwandlungErgebnis1.Name = "ucEntgeldtumwandlungErgebnis1";
            this.ucEntgeldtumwandlungErgebnis1.Size = new System.Drawing.Size(464, 532);
            this.ucEntgeldtumwandlungErgebnis1.Style = null;
            this.ucEntgeldtumwandlungErgebnis1.TabIndex = 4;
            this.ucEntgeldtumwandlungErgebnis1.Tag = "transparent";
            // 
            // panelAGBeitrag
            // 
            // 
            // panelAGBeitrag.ClientArea
            // 
            this.panelAGBeitrag.ClientArea.Controls.Add(this.neFixerArbeitgeberZuschussVorgabe);
            this.panelAGBeitrag.ClientArea.Controls.Add(this.infoAGZuschuss);
            this.panelAGBeitrag.ClientArea.Controls.Add(this.labelErstbezugVL);
            this.panelAGBeitrag.Location = new System.Drawing.Point(6, 60);
            this.panelAGBeitrag.Name = "panelAGBeitrag";
            this.panelAGBeitrag.Size = new System.Drawing.Size(308, 22);
            this.panelAGBeitrag.TabIndex = 6;
            // 
            // neFixerArbeitgeberZuschussVorgabe
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neFixerArbeitgeberZuschussVorgabe.Appearance = appearance2;
            this.neFixerArbeitgeberZuschussVorgabe.AutoSize = false;
            this.neFixerArbeitgeberZuschussVorgabe.Location = new System.Drawing.Point(223, 0);
            this.neFixerArbeitgeberZuschussVorgabe.Name = "neFixerArbeitgeberZuschussVorgabe";
            this.neFixerArbeitgeberZuschussVorgabe.PromptChar = ' ';
            this.neFixerArbeitgeberZuschussVorgabe.Size = new System.Drawing.Size(80, 22);
            this.neFixerArbeitgeberZuschussVorgabe.TabIndex = 326;
            this.neFixerArbeitgeberZuschussVorgabe.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFixerArbeitgeberZuschussVorgabe.ValueChanged += new System.EventHandler(this.neVLErstbezug_ValueChanged);
            // 
            // infoAGZuschuss
            // 
            appearance3.BackColor = System.Drawing.Color.Red;
            appearance3.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss.Appearance = appearance3;
            this.infoAGZuschuss.BackColorInternal = System.Drawing.Color.Red;
            this.infoAGZuschuss.ForeColor = System.Drawing.Color.Red;
            this.infoAGZuschuss.Location = new System.Drawing.Point(194, 0);
            this.infoAGZuschuss.Name = "infoAGZuschuss";
            this.infoAGZuschuss.Size = new System.Drawing.Size(22, 22);
            this.infoAGZuschuss.TabIndex = 325;
            this.infoAGZuschuss.TabStop = false;
            this.infoAGZuschuss.Tag = "infoButton";
            this.infoAGZuschuss.Click += new System.EventHandler(this.infoErstbezug_Click);
            // 
            // labelErstbezugVL
            // 
            this.labelErstbezugVL.Location = new System.Drawing.Point(0, 0);
            this.labelErstbezugVL.Name = "labelErstbezugVL";
            this.labelErstbezugVL.Size = new System.Drawing.Size(187, 22);
            this.labelErstbezugVL.TabIndex = 324;
            this.labelErstbezugVL.Text = "Arbeitgeberbeitrag";
            // 
            // UCAGFinanziert
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panelAGBeitrag);
            this.Controls.Add(this.ucEntgeldtumwandlungErgebnis1);
            this.Controls.Add(this.grpNeueBAV);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCAGFinanziert";
            this.Size = new System.Drawing.Size(793, 539);
            this.Tag = "transparent";
            ((System.ComponentModel.ISupportInitialize)(this.cbBAVWeg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingAuswahlDurchfuehrungsweg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpNeueBAV)).EndInit();
            this.grpNeueBAV.ResumeLayout(false);
            this.grpNeueBAV.PerformLayout();
            this.panelAGBeitrag.ClientArea.ResumeLayout(false);
            this.panelAGBeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFixerArbeitgeberZuschussVorgabe)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBAVWeg;
        private Infragistics.Win.Misc.UltraGroupBox grpNeueBAV;
        protected System.Windows.Forms.BindingSource bindingAuswahlDurchfuehrungsweg;
        private UCEntgeldtumwandlungErgebnis ucEntgeldtumwandlungErgebnis1;
        private Infragistics.Win.Misc.UltraPanel panelAGBeitrag;
        private Common_UI.ButtonControls.InfoButton infoAGZuschuss;
        private Infragistics.Win.Misc.UltraLabel labelErstbezugVL;
        private Common_UI.Components.Input.CurrencyInput neFixerArbeitgeberZuschussVorgabe;
    }
}

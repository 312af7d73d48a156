using Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen;
namespace Tool_UI.KVNR.CustomControls.Einkommen
{
    partial class ErfassungKV
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAnzahlVorschlaege;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private SituationKV situationKV1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private SituationKV situationKV2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private SituationKV situationKV3;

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
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbAnzahlVorschlaege = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.situationKV1 = new Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen.SituationKV();
            this.situationKV2 = new Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen.SituationKV();
            this.situationKV3 = new Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen.SituationKV();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.situationKV1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(391, 170);
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.situationKV2);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(391, 170);
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.situationKV3);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(391, 170);
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Location = new System.Drawing.Point(3, 3);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(395, 196);
            this.ultraTabControl1.TabIndex = 0;
            ultraTab1.Key = "0";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "KV/PV aktuell - {0}";
            ultraTab1.Visible = false;
            ultraTab2.Key = "1";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Vorschlag 1";
            ultraTab2.Visible = false;
            ultraTab3.Key = "2";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Vorschlag 2";
            ultraTab3.Visible = false;
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(391, 170);
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.label2.Location = new System.Drawing.Point(3, 200);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(245, 23);
            this.label2.TabIndex = 6;
            this.label2.Text = "KV/PV-Vorschläge hinzufügen?";
            // 
            // cbAnzahlVorschlaege
            // 
            this.cbAnzahlVorschlaege.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cbAnzahlVorschlaege.DisplayMember = "Value";
            this.cbAnzahlVorschlaege.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbAnzahlVorschlaege.Location = new System.Drawing.Point(276, 200);
            this.cbAnzahlVorschlaege.Name = "cbAnzahlVorschlaege";
            this.cbAnzahlVorschlaege.Size = new System.Drawing.Size(121, 21);
            this.cbAnzahlVorschlaege.TabIndex = 7;
            this.cbAnzahlVorschlaege.ValueMember = "Key";
            this.cbAnzahlVorschlaege.ValueChanged += new System.EventHandler(this.cbAnzahlVorschlaege_SelectedValueChanged);
            // 
            // situationKV1
            // 
            this.situationKV1.Location = new System.Drawing.Point(3, 3);
            this.situationKV1.Name = "situationKV1";
            this.situationKV1.Size = new System.Drawing.Size(385, 166);
            this.situationKV1.TabIndex = 0;
            // 
            // situationKV2
            // 
            this.situationKV2.Location = new System.Drawing.Point(3, 3);
            this.situationKV2.Name = "situationKV2";
            this.situationKV2.Size = new System.Drawing.Size(385, 166);
            this.situationKV2.TabIndex = 1;
            // 
            // situationKV3
            // 
            this.situationKV3.Location = new System.Drawing.Point(3, 3);
            this.situationKV3.Name = "situationKV3";
            this.situationKV3.Size = new System.Drawing.Size(385, 166);
            this.situationKV3.TabIndex = 1;
            // 
            // ErfassungKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.cbAnzahlVorschlaege);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.ultraTabControl1);
            this.Name = "ErfassungKV";
            this.Size = new System.Drawing.Size(397, 225);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}

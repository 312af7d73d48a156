using Common_Base.Config.Entities.Interfaces;

namespace DrateMex.BOPT.ApplicationControls
{
    partial class Optimierer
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
            var appearance4 = new Infragistics.Win.Appearance();
            btnInfo = new Common_UI.ButtonControls.InfoButton();
            label3 = new Infragistics.Win.Misc.UltraLabel();
            rbProzent = new System.Windows.Forms.RadioButton();
            rbBeitrag = new System.Windows.Forms.RadioButton();
            label2 = new Infragistics.Win.Misc.UltraLabel();
            neVerfuegbarerBeitrag = new Common_UI.Components.Input.CurrencyInput();
            beitragsOptimum1 = new DrateMex.BIO.CustomControls.Beitragsoptimierer.BeitragsOptimum();
            ((System.ComponentModel.ISupportInitialize)(neVerfuegbarerBeitrag)).BeginInit();
            SuspendLayout();
            // 
            // btnInfo
            // 
            btnInfo.BackColor = System.Drawing.Color.Red;
            btnInfo.ForeColor = System.Drawing.Color.Red;
            btnInfo.Location = new System.Drawing.Point(118, 8);
            btnInfo.Name = "btnInfo";
            btnInfo.Size = new System.Drawing.Size(22, 22);
            btnInfo.TabIndex = 321;
            btnInfo.TabStop = false;
            btnInfo.Tag = "infoButton";
            btnInfo.Click += new System.EventHandler(btnInfo_Click);
            // 
            // label3
            // 
            label3.Location = new System.Drawing.Point(248, 8);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(405, 22);
            label3.TabIndex = 320;
            label3.Text = "Verteilung des Gesamtbeitrags auf einzelne Vorsorgebausteine:";
            // 
            // rbProzent
            // 
            rbProzent.Location = new System.Drawing.Point(726, 8);
            rbProzent.Name = "rbProzent";
            rbProzent.Size = new System.Drawing.Size(80, 22);
            rbProzent.TabIndex = 319;
            rbProzent.Text = "in %";
            rbProzent.CheckedChanged += rbBeitrag_CheckedChanged;
            // 
            // rbBeitrag
            // 
            rbBeitrag.Checked = true;
            rbBeitrag.Location = new System.Drawing.Point(658, 8);
            rbBeitrag.Name = "rbBeitrag";
            rbBeitrag.Size = new System.Drawing.Size(62, 22);
            rbBeitrag.TabIndex = 318;
            rbBeitrag.TabStop = true;
            rbBeitrag.Text = "in €";
            rbBeitrag.CheckedChanged += rbBeitrag_CheckedChanged;
            // 
            // label2
            // 
            label2.Location = new System.Drawing.Point(9, 8);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(103, 22);
            label2.TabIndex = 317;
            label2.Tag = "labelBold";
            label2.Text = "Gesamtbeitrag:";
            // 
            // neVerfuegbarerBeitrag
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            neVerfuegbarerBeitrag.Appearance = appearance4;
            neVerfuegbarerBeitrag.AutoSize = false;
            neVerfuegbarerBeitrag.Location = new System.Drawing.Point(146, 8);
            neVerfuegbarerBeitrag.Name = "neVerfuegbarerBeitrag";
            neVerfuegbarerBeitrag.PromptChar = ' ';
            neVerfuegbarerBeitrag.Size = new System.Drawing.Size(96, 22);
            neVerfuegbarerBeitrag.TabIndex = 316;
            neVerfuegbarerBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neVerfuegbarerBeitrag.Validated += new System.EventHandler(neVerfuegbarerBeitrag_Validated);
            // 
            // beitragsOptimum1
            // 
            beitragsOptimum1.BackColor = System.Drawing.Color.White;
            beitragsOptimum1.Location = new System.Drawing.Point(9, 34);
            beitragsOptimum1.MaxValue = 1000;
            beitragsOptimum1.MinValue = 0;
            beitragsOptimum1.Name = "beitragsOptimum1";
            beitragsOptimum1.Size = new System.Drawing.Size(786, 477);
            beitragsOptimum1.Style = (IUIStyle)null;
            beitragsOptimum1.TabIndex = 315;
            beitragsOptimum1.Tag = "Ignore";
            // 
            // Optimierer
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(btnInfo);
            Controls.Add(label3);
            Controls.Add(rbProzent);
            Controls.Add(rbBeitrag);
            Controls.Add(label2);
            Controls.Add(neVerfuegbarerBeitrag);
            Controls.Add(beitragsOptimum1);
            Name = "Optimierer";
            Size = new System.Drawing.Size(820, 573);
            ((System.ComponentModel.ISupportInitialize)(neVerfuegbarerBeitrag)).EndInit();
            ResumeLayout(false);
        }
        #endregion

        protected Common_UI.ButtonControls.InfoButton btnInfo;
        private Infragistics.Win.Misc.UltraLabel label3;
        private System.Windows.Forms.RadioButton rbProzent;
        private System.Windows.Forms.RadioButton rbBeitrag;
        private Infragistics.Win.Misc.UltraLabel label2;
        protected Common_UI.Components.Input.CurrencyInput neVerfuegbarerBeitrag;
        internal BIO.CustomControls.Beitragsoptimierer.BeitragsOptimum beitragsOptimum1;
    }
}

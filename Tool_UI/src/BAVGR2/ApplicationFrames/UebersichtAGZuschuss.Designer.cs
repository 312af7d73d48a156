namespace Tool_UI.BAVGR2.ApplicationFrames
{
    partial class UebersichtAGZuschuss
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
            this.lblProzentualerAGZuschuss = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.ucagZuschuss1 = new Tool_UI.BAVGR2.CustomControls.UCAGZuschuss();
            this.ucagZuschuss2 = new Tool_UI.BAVGR2.CustomControls.UCAGZuschuss();
            this.ucagZuschuss3 = new Tool_UI.BAVGR2.CustomControls.UCAGZuschuss();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(699, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(110, 13);
            this.lblTitel.Text = "Arbeitgeber-Zuschuss";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(589, 228);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(317, 228);
            this.btnOk.TabIndex = 7;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // lblProzentualerAGZuschuss
            // 
            this.lblProzentualerAGZuschuss.Location = new System.Drawing.Point(12, 130);
            this.lblProzentualerAGZuschuss.Name = "lblProzentualerAGZuschuss";
            this.lblProzentualerAGZuschuss.Size = new System.Drawing.Size(362, 22);
            this.lblProzentualerAGZuschuss.TabIndex = 303;
            this.lblProzentualerAGZuschuss.Text = "umgewandelter VL-Arbeitgeberbeitrag p.M.";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(12, 78);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(362, 22);
            this.label1.TabIndex = 305;
            this.label1.Text = "prozentualer Arbeitgeber-Zuschuss in € p.M.";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(12, 156);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(362, 22);
            this.label2.TabIndex = 306;
            this.label2.Text = "Sozialabgabenersparnis des Arbeitgebers als Zuschuss p.M.";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(12, 104);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(362, 22);
            this.label3.TabIndex = 307;
            this.label3.Text = "fixer Arbeitgeber-Zuschuss p.M.";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(12, 182);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(362, 22);
            this.label4.TabIndex = 308;
            this.label4.Tag = "labelBold";
            this.label4.Text = "Summe Arbeitgeber-Zuschuss p.M.";
            // 
            // ucagZuschuss1
            // 
            this.ucagZuschuss1.Location = new System.Drawing.Point(377, 52);
            this.ucagZuschuss1.Margin = new System.Windows.Forms.Padding(0);
            this.ucagZuschuss1.Name = "ucagZuschuss1";
            this.ucagZuschuss1.Size = new System.Drawing.Size(88, 157);
            this.ucagZuschuss1.TabIndex = 309;
            this.ucagZuschuss1.Tag = "transparent";
            // 
            // ucagZuschuss2
            // 
            this.ucagZuschuss2.Location = new System.Drawing.Point(488, 52);
            this.ucagZuschuss2.Margin = new System.Windows.Forms.Padding(0);
            this.ucagZuschuss2.Name = "ucagZuschuss2";
            this.ucagZuschuss2.Size = new System.Drawing.Size(88, 157);
            this.ucagZuschuss2.TabIndex = 310;
            this.ucagZuschuss2.Tag = "transparent";
            // 
            // ucagZuschuss3
            // 
            this.ucagZuschuss3.Location = new System.Drawing.Point(599, 52);
            this.ucagZuschuss3.Margin = new System.Windows.Forms.Padding(0);
            this.ucagZuschuss3.Name = "ucagZuschuss3";
            this.ucagZuschuss3.Size = new System.Drawing.Size(88, 157);
            this.ucagZuschuss3.TabIndex = 311;
            this.ucagZuschuss3.Tag = "transparent";
            // 
            // UebersichtAGZuschuss
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(699, 265);
            this.Controls.Add(this.ucagZuschuss3);
            this.Controls.Add(this.ucagZuschuss2);
            this.Controls.Add(this.ucagZuschuss1);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.lblProzentualerAGZuschuss);
            this.Name = "UebersichtAGZuschuss";
            this.Titel = "Arbeitgeber-Zuschuss";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblProzentualerAGZuschuss, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.label3, 0);
            this.Controls.SetChildIndex(this.label4, 0);
            this.Controls.SetChildIndex(this.ucagZuschuss1, 0);
            this.Controls.SetChildIndex(this.ucagZuschuss2, 0);
            this.Controls.SetChildIndex(this.ucagZuschuss3, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }


        #endregion

        private Infragistics.Win.Misc.UltraLabel lblProzentualerAGZuschuss;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private CustomControls.UCAGZuschuss ucagZuschuss1;
        private CustomControls.UCAGZuschuss ucagZuschuss2;
        private CustomControls.UCAGZuschuss ucagZuschuss3;


    }
}

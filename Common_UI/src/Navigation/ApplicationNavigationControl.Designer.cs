using System;

namespace Common_UI.Navigation
{
    partial class ApplicationNavigationControl
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.pnlButtons = new Infragistics.Win.Misc.UltraPanel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.btnZurueck = new Infragistics.Win.Misc.UltraButton();
            this.btnWeiter = new Infragistics.Win.Misc.UltraButton();
            this.leftSmallColor = new Infragistics.Win.Misc.UltraPanel();
            this.rightSmallColor = new Infragistics.Win.Misc.UltraPanel();
            this.pnlButtons.ClientArea.SuspendLayout();
            this.pnlButtons.SuspendLayout();
            this.leftSmallColor.SuspendLayout();
            this.rightSmallColor.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlButtons
            // 
            this.pnlButtons.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.pnlButtons.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(154)))), ((int)(((byte)(189)))));
            // 
            // pnlButtons.ClientArea
            // 
            this.pnlButtons.ClientArea.Controls.Add(this.lblHinweis);
            this.pnlButtons.ClientArea.Controls.Add(this.btnZurueck);
            this.pnlButtons.ClientArea.Controls.Add(this.btnWeiter);
            this.pnlButtons.Location = new System.Drawing.Point(0, 611);
            this.pnlButtons.Margin = new System.Windows.Forms.Padding(0);
            this.pnlButtons.Name = "pnlButtons";
            this.pnlButtons.Size = new System.Drawing.Size(697, 28);
            this.pnlButtons.TabIndex = 32;
            this.pnlButtons.Tag = "dekoPanel3";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.lblHinweis.AutoSize = true;
            this.lblHinweis.BackColorInternal = System.Drawing.Color.White;
            this.lblHinweis.ForeColor = System.Drawing.Color.Red;
            this.lblHinweis.Location = new System.Drawing.Point(5, 5);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(238, 14);
            this.lblHinweis.TabIndex = 33;
            this.lblHinweis.Tag = "labelBold2";
            this.lblHinweis.Text = "Bitte füllen Sie alle blau markierten Felder aus!";
            // 
            // btnZurueck
            // 
            this.btnZurueck.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BorderColor = System.Drawing.Color.Black;
            this.btnZurueck.Appearance = appearance1;
            this.btnZurueck.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnZurueck.ForeColor = System.Drawing.Color.Black;
            this.btnZurueck.Location = new System.Drawing.Point(499, 2);
            this.btnZurueck.Name = "btnZurueck";
            this.btnZurueck.Size = new System.Drawing.Size(95, 25);
            this.btnZurueck.TabIndex = 31;
            this.btnZurueck.Text = "Zurück";
            this.btnZurueck.Click += new System.EventHandler(this.btnZurueck_Click);
            // 
            // btnWeiter
            // 
            this.btnWeiter.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.BorderColor = System.Drawing.Color.Black;
            appearance2.ImageHAlign = Infragistics.Win.HAlign.Right;
            this.btnWeiter.Appearance = appearance2;
            this.btnWeiter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnWeiter.ForeColor = System.Drawing.Color.Black;
            this.btnWeiter.Location = new System.Drawing.Point(597, 2);
            this.btnWeiter.Margin = new System.Windows.Forms.Padding(3, 3, 10, 3);
            this.btnWeiter.Name = "btnWeiter";
            this.btnWeiter.Size = new System.Drawing.Size(95, 25);
            this.btnWeiter.TabIndex = 30;
            this.btnWeiter.Text = "Weiter";
            this.btnWeiter.Click += new System.EventHandler(this.btnWeiter_Click);
            // 
            // leftSmallColor
            // 
            this.leftSmallColor.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(154)))), ((int)(((byte)(189)))));
            this.leftSmallColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.leftSmallColor.Dock = System.Windows.Forms.DockStyle.Left;
            this.leftSmallColor.Location = new System.Drawing.Point(0, 0);
            this.leftSmallColor.Name = "leftSmallColor";
            this.leftSmallColor.Size = new System.Drawing.Size(5, 639);
            this.leftSmallColor.TabIndex = 34;
            this.leftSmallColor.Tag = "dekoPanel3";
            // 
            // rightSmallColor
            // 
            this.rightSmallColor.BackColorInternal = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(154)))), ((int)(((byte)(189)))));
            this.rightSmallColor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.rightSmallColor.Dock = System.Windows.Forms.DockStyle.Right;
            this.rightSmallColor.Location = new System.Drawing.Point(692, 0);
            this.rightSmallColor.Name = "rightSmallColor";
            this.rightSmallColor.Size = new System.Drawing.Size(5, 639);
            this.rightSmallColor.TabIndex = 35;
            this.rightSmallColor.Tag = "dekoPanel7";
            // 
            // ApplicationNavigationControl
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.rightSmallColor);
            this.Controls.Add(this.leftSmallColor);
            this.Controls.Add(this.pnlButtons);
            this.Name = "ApplicationNavigationControl";
            this.Size = new System.Drawing.Size(697, 639);
            this.pnlButtons.ClientArea.ResumeLayout(false);
            this.pnlButtons.ClientArea.PerformLayout();
            this.pnlButtons.ResumeLayout(false);
            this.leftSmallColor.ResumeLayout(false);
            this.rightSmallColor.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        public Infragistics.Win.Misc.UltraButton btnZurueck;
        public Infragistics.Win.Misc.UltraButton btnWeiter;
        protected Infragistics.Win.Misc.UltraPanel pnlButtons;
        protected Infragistics.Win.Misc.UltraPanel leftSmallColor;
        public Infragistics.Win.Misc.UltraLabel lblHinweis;
        public Infragistics.Win.Misc.UltraPanel rightSmallColor;
    }
}

namespace Common_UI.Navigation
{
    partial class ButtonNavigation
    {
        /// <summary>
        /// Verwendete Komponenten ("Designervariablen").
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Die Komponenten des Benutzersteuerelements freigeben.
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
            this.centerPanel = new Infragistics.Win.Misc.UltraPanel();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.ultraPictureBox1 = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.centerPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.SuspendLayout();
            // 
            // centerPanel
            // 
            this.centerPanel.AutoSize = true;
            this.centerPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.centerPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.centerPanel.Location = new System.Drawing.Point(0, 0);
            this.centerPanel.Name = "centerPanel";
            this.centerPanel.Size = new System.Drawing.Size(184, 0);
            this.centerPanel.TabIndex = 0;
            this.centerPanel.Tag = "dekoPanel3";
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2;
            this.splitContainer1.Location = new System.Drawing.Point(0, 210);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.ultraPictureBox1);
            this.splitContainer1.Panel1.Tag = "dekoPanel3";
            this.splitContainer1.Panel1MinSize = 142;
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Tag = "dekoPanel3";
            this.splitContainer1.Panel2MinSize = 60;
            this.splitContainer1.Size = new System.Drawing.Size(184, 206);
            this.splitContainer1.SplitterDistance = 142;
            this.splitContainer1.TabIndex = 3;
            this.splitContainer1.Tag = "dekoPanel3";
            // 
            // ultraPictureBox1
            // 
            appearance1.BackColor = System.Drawing.Color.Transparent;
            this.ultraPictureBox1.Appearance = appearance1;
            this.ultraPictureBox1.BorderShadowColor = System.Drawing.Color.Empty;
            this.ultraPictureBox1.Location = new System.Drawing.Point(34, 0);
            this.ultraPictureBox1.Name = "ultraPictureBox1";
            this.ultraPictureBox1.Size = new System.Drawing.Size(136, 136);
            this.ultraPictureBox1.TabIndex = 0;
            this.ultraPictureBox1.Tag = "ignore";
            // 
            // ButtonNavigation
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.centerPanel);
            this.MinimumSize = new System.Drawing.Size(184, 30);
            this.Name = "ButtonNavigation";
            this.Size = new System.Drawing.Size(184, 416);
            this.Tag = "dekoPanel3";
            this.centerPanel.ResumeLayout(false);
            this.centerPanel.PerformLayout();
            this.splitContainer1.Panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        protected Infragistics.Win.Misc.UltraPanel centerPanel;
        protected System.Windows.Forms.SplitContainer splitContainer1;
        protected Infragistics.Win.UltraWinEditors.UltraPictureBox ultraPictureBox1;


    }
}
